''' <summary>
''' Loads, saves and converts the cross-section of one beam section: a main SectionData and an
''' additional one, each kept in a header file plus one file per group element. The properties build
''' every file name from ItemPath, BeamIndex and SecID, so InputSec and WriteSec find group files by
''' position alone. GetSecPts turns any supported input form into corner-point sets. GetOut_InSecPts
''' splits those sets into solid and hollow ones, and GetOutLinePts reduces them to the largest
''' outline. GetSecBar loads the reinforcement named in the main header.
''' </summary>
Public Class SecData

    Public MainSec As SectionData
    Public AddSec As SectionData

    Public ItemPath As String
    Public BeamIndex As String

    Public SecID As String, X0 As Double

    Public OutPts() As Geometry.CornerPt, InPts() As Geometry.CornerPt   '  OutPts()-----断面外轮廓点集    InPts()-----断面内轮廓（孔）点集
    Public OutLinePts() As Geometry.CornerPt  'Added 2008.2.5  用于推定空心断面的外形点集

    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String, ByVal SecID As String)
        Me.ItemPath = ItemPath
        Me.SecID = SecID
        Me.BeamIndex = BeamIndex
    End Sub

    Public ReadOnly Property MainFileIndex() As String
        Get
            MainFileIndex = ItemPath & BeamIndex & "\" & SecID & "_sem.bin"
        End Get
    End Property

    Public ReadOnly Property AddFileIndex() As String
        Get
            AddFileIndex = ItemPath & BeamIndex & "\" & SecID & "_sea.bin"
        End Get
    End Property

    ''' <summary>
    ''' The ID is turned into text for the name; SecID "S1" with ID 2 and Main True gives ItemPath
    ''' &amp; BeamIndex &amp; "\S1_2_msc.bin".
    ''' </summary>
    Default Public ReadOnly Property SecFileIndex(ByVal ID As Integer, ByVal Main As Boolean) As String
        Get
            Dim sID As String = ID
            If Main Then
                SecFileIndex = ItemPath & BeamIndex & "\" & SecID & "_" & sID & "_msc.bin"
            Else
                SecFileIndex = ItemPath & BeamIndex & "\" & SecID & "_" & sID & "_asc.bin"
            End If
        End Get
    End Property

    Public Function GetFiles() As String()

        Dim FileAll() As String, File0() As String, File1() As String, FileDir$

        ' Both header names are listed whether or not the files exist, and the matched group files
        ' follow, main before additional.
        ReDim FileAll(1) : FileAll(0) = MainFileIndex : FileAll(1) = AddFileIndex

        ' These wildcards match this SecID's group files only, as SecFileIndex names them.
        FileDir = ItemPath & BeamIndex & "\" & SecID & "_*_msc.bin"
        File0 = Maths.Files.GetFiles(FileDir)

        FileDir = ItemPath & BeamIndex & "\" & SecID & "_*_asc.bin"
        File1 = Maths.Files.GetFiles(FileDir)

        FileAll = Maths.Array.AddArray(FileAll, File0)
        FileAll = Maths.Array.AddArray(FileAll, File1)

        GetFiles = FileAll

    End Function

    ''' <summary>
    ''' MainSec must already be loaded. Its ReinforceFile serves as the SecBar section name, so the
    ''' bar file is ReinforceFile &amp; "_bar.bin" in the same folder, and a missing file leaves
    ''' Count at 0.
    ''' </summary>
    Public Function GetSecBar() As SecBar

        GetSecBar = New SecBar(ItemPath, BeamIndex, MainSec.ReinforceFile)

        GetSecBar.Input()
    End Function

    Public Shared Sub GetOut_InSecPts(ByVal Secs() As Geometry.CornerPt, ByRef OutPts() As Geometry.CornerPt, _
                                      ByRef InPts() As Geometry.CornerPt)
        Dim j As Integer, k As Integer
        If Secs Is Nothing Then OutPts = Nothing : InPts = Nothing : Exit Sub

        ' Each buffer holds 1001 entries of its kind before trimming.
        ReDim OutPts(1000) : ReDim InPts(1000)

        For i As Integer = 0 To UBound(Secs)
            If Secs(i).Hollow = False Then
                OutPts(j) = Secs(i)
                j += 1
            Else
                InPts(k) = Secs(i)
                k += 1
            End If
        Next

        ' A kind with no entries comes back as Nothing, not as an empty array.
        If j > 0 Then ReDim Preserve OutPts(j - 1) Else OutPts = Nothing
        If k > 0 Then ReDim Preserve InPts(k - 1) Else InPts = Nothing

    End Sub


    Public Shared Function GetOutLinePts(ByVal OutPts() As Geometry.CornerPt) As Geometry.CornerPt

        Dim mnPt(2) As Double, mxPt(2) As Double, d#, D0#

        If OutPts Is Nothing Then Return Nothing

        Dim OutLine As Geometry.CornerPt = Nothing


        For j As Integer = 0 To UBound(OutPts)

            With OutPts(j)
                .GetBoundingBox(mnPt, mxPt, Nothing)

                d = Maths.Geometry.Distance(mnPt, mxPt)
                ' D0 starts at 0, so an entry is taken only if its bounding-box diagonal is
                ' positive, and a later equal diagonal does not replace it. Diagonals of 5 then 13
                ' return a copy of the second entry.
                If d > D0 Then
                    D0 = d
                    OutLine = OutPts(j).Copy
                End If
            End With

        Next

        Return OutLine

    End Function

    Public Sub Input()
        Call InputSec(MainSec, MainFileIndex, True)
        Call InputSec(AddSec, AddFileIndex, False)
    End Sub

    ''' <summary>
    ''' Data is replaced only when the file exists, so a missing file leaves the caller's value
    ''' untouched. File number 2 is also used by SecBar.Input, and each closes it before returning.
    ''' </summary>
    Private Sub InputSec(ByRef Data As SectionData, ByVal FileID As String, ByVal Main As Boolean)
        If (FileID Is Nothing OrElse FileID = "") Or System.IO.File.Exists(FileID) = False Then Exit Sub

        On Error Resume Next

        FileOpen(2, FileID, OpenMode.Binary) : Seek(2, 1)

        Data = New SectionData

        ' The header order is GroupNum, ReinforceFile, X0, MaterialID, SecType, and it must match
        ' WriteSec. A GroupNum of 0 leaves the other fields at their defaults.
        FileGetObject(2, Data.GroupNum)

        If Data.GroupNum > 0 Then

            FileGetObject(2, Data.ReinforceFile)
            FileGetObject(2, Data.X0)
            FileGetObject(2, Data.MaterialID)
            FileGetObject(2, Data.SecType)

            ' I形输入 has no branch here, so its group arrays stay Nothing although GroupNum is set.
            If Data.SecType = SectionType.图形输入 Then
                ReDim Data.SecPt(Data.GroupNum - 1)
                For i As Integer = 0 To Data.GroupNum - 1
                    Data.SecPt(i) = New Geometry.CornerPt

                    ' FileIndex has to be set before Input so that element i reads the i-th group
                    ' file.
                    Data.SecPt(i).FileIndex = SecFileIndex(i, Main)
                    Data.SecPt(i).Input()
                Next
            ElseIf Data.SecType = SectionType.矩形输入 Then
                ReDim Data.Rectangle(Data.GroupNum - 1)
                For i As Integer = 0 To Data.GroupNum - 1
                    Data.Rectangle(i) = New Geometry.Rectangle

                    Data.Rectangle(i).FileIndex = SecFileIndex(i, Main)
                    Data.Rectangle(i).Input()
                Next
            ElseIf Data.SecType = SectionType.梯形输入 Then
                ReDim Data.Trapezoid(Data.GroupNum - 1)
                For i As Integer = 0 To Data.GroupNum - 1
                    Data.Trapezoid(i) = New Geometry.Trapezoid

                    Data.Trapezoid(i).FileIndex = SecFileIndex(i, Main)
                    Data.Trapezoid(i).Input()
                Next
            End If

        End If
        FileClose(2)


    End Sub

    ''' <summary>
    ''' Returns Nothing when GroupNum is 0, for I形输入, or when the array for the type is missing.
    ''' </summary>
    Public Function GetSecPts(ByVal Sec As SectionData) As Geometry.CornerPt()
        Dim Pts() As Geometry.CornerPt = Nothing

        If Sec.GroupNum = 0 Then Return Nothing

        If Sec.SecType = SectionType.图形输入 And Sec.SecPt IsNot Nothing Then
            ' Array Clone is shallow, so the returned array holds the same CornerPt objects as
            ' Sec.SecPt.
            Pts = Sec.SecPt.Clone
        ElseIf Sec.SecType = SectionType.矩形输入 And Sec.Rectangle IsNot Nothing Then
            ReDim Pts(UBound(Sec.Rectangle))
            For i As Integer = 0 To UBound(Sec.Rectangle)
                Pts(i) = Sec.Rectangle(i).GetCornerPt
            Next
        ElseIf Sec.SecType = SectionType.梯形输入 And Sec.Trapezoid IsNot Nothing Then
            ReDim Pts(UBound(Sec.Trapezoid))
            For i As Integer = 0 To UBound(Sec.Trapezoid)
                Pts(i) = Sec.Trapezoid(i).GetCornerPt
            Next
        End If

        Return Pts
    End Function

    Public Sub WriteSec(ByRef Data As SectionData, ByVal Main As Boolean)

        ' Any error, such as a group element left Nothing, is passed over and writing goes on; a
        ' file that cannot be opened is reported.
        On Error Resume Next

        Dim FileId As String

        If Main Then
            FileId = MainFileIndex
        Else
            FileId = AddFileIndex
        End If

        FileOpen(13, FileId, OpenMode.Binary)
        If Err.Number <> 0 Then MsgBox(FileId & " 截面数据保存失败：" & Err.Description) : Exit Sub

        ' Same header order as InputSec reads.
        FilePutObject(13, Data.GroupNum)

        If Data.GroupNum > 0 Then

            FilePutObject(13, Data.ReinforceFile)
            FilePutObject(13, Data.X0)
            FilePutObject(13, Data.MaterialID)
            FilePutObject(13, Data.SecType)

            If Data.SecType = SectionType.图形输入 Then
                For i As Integer = 0 To Data.GroupNum - 1
                    ' The group file name comes from the element's current position, so reordered
                    ' groups are saved under their new indices.
                    Data.SecPt(i).FileIndex = SecFileIndex(i, Main)
                    Data.SecPt(i).Write()
                Next
            ElseIf Data.SecType = SectionType.矩形输入 Then
                For i As Integer = 0 To Data.GroupNum - 1
                    Data.Rectangle(i).FileIndex = SecFileIndex(i, Main)
                    Data.Rectangle(i).Write()
                Next
            ElseIf Data.SecType = SectionType.梯形输入 Then
                For i As Integer = 0 To Data.GroupNum - 1
                    Data.Trapezoid(i).FileIndex = SecFileIndex(i, Main)
                    Data.Trapezoid(i).Write()
                Next
            End If
        End If
        FileClose(13)


    End Sub
    ''' <summary>
    ''' As a structure, SectionData is copied on assignment, which is why InputSec takes it ByRef to
    ''' fill the caller's field.
    ''' </summary>
    Structure SectionData

        Dim X0 As Double  '断面偏移距离  当由树形图确定时有效


        Dim SecType As SectionType       '断面形状输入类型

        Dim ReinforceFile As String  '钢筋信息  文件名

        Dim MaterialID As String     '材料编号   每个断面点只能输入一种材料(C25或C30商混)  注：无钢筋混凝土

        ''' <summary>
        ''' The number of elements in whichever array SecType selects; WriteSec indexes 0 to
        ''' GroupNum - 1 of that array.
        ''' </summary>
        Dim GroupNum As Integer

        Dim SecPt() As Geometry.CornerPt      '  图形法  输入的点

        Dim Rectangle() As Geometry.Rectangle

        Dim Trapezoid() As Geometry.Trapezoid

    End Structure

    ''' <summary>
    ''' These numbers are what FilePutObject stores in the header, so they must stay fixed for saved
    ''' files to read back.
    ''' </summary>
    Enum SectionType
        图形输入 = 0
        矩形输入 = 1
        梯形输入 = 2
        I形输入 = 3
    End Enum


End Class
