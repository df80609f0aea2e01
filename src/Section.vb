' Loads the cross-section description of one beam from a project path and beam index. A Data
' object reads the sizes first. Outer-section, inner-section and grid site objects are then built
' from it, and each fills itself through GetDatas. A Holes object reads the hole file, and the
' inner webs are finally split into groups by box number, each with its own X list. Holes reads
' and writes its fields in one fixed binary order, so Input and WriteData must change together.
Imports Maths.Array
Imports System.Math
Public Class Section
    ''' <summary>
    ''' One run of consecutive webs that share a BoxNum. GetInSectionGroup fills StartX, EndX,
    ''' BoxNum, CenterX and WebDatas, but it leaves PierNum and ToPierCenterX unset.
    ''' </summary>
    Public Structure InSectionGroup
        Dim StartX As Double '起始坐标
        Dim EndX As Double   '结束坐标
        Dim PierNum() As Integer '墩号
        Dim ToPierCenterX() As Double '相对于墩中心的坐标
        Dim CenterX() As Double '直接坐标
        Dim BoxNum As Integer
        Dim WebDatas() As WebData
    End Structure

    Public Size As Data

    Public OutSection As OutSectionSite

    '内部截面(腹板的坐标，但不包含腹板的厚度信息)
    Public InSection As InSectionSite
    '格劳数据
    Public Grids As GridSite
    '开洞
    Public Holes As Holes

    Public WebGroup() As InSectionGroup
    Public ItemPath, BeamIndex As String
    '初始化数据
    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String)
        Me.ItemPath = ItemPath
        Me.BeamIndex = BeamIndex

        Size = New Data(ItemPath, BeamIndex)
        Size.Input()
        ' When Data reports no beam, construction stops here and OutSection, InSection, Grids,
        ' Holes and WebGroup stay Nothing, so callers must check Size.NoBeam first.
        If Size.NoBeam = True Then Exit Sub


        OutSection = New OutSectionSite(Size)
        OutSection.GetDatas()


        InSection = New InSectionSite(Size)
        InSection.GetDatas()

        Grids = New GridSite(Size)
        Grids.GetDatas()

        Holes = New Holes(ItemPath, BeamIndex)
        Holes.Input()

        ' Grouping must come last because it reads InSection.WebDatas, which InSection.GetDatas
        ' filled above.
        WebGroup = GetInSectionGroup()
    End Sub
    '将数据分组
    Public Function GetInSectionGroup() As InSectionGroup()
        Dim Web() As WebData = InSection.WebDatas
        If Web Is Nothing Then Return Nothing
        ' A new group starts whenever a web's BoxNum differs from the previous web's, so BoxNum
        ' 1,1,2,1 gives three groups of 2, 1 and 1 webs. The buffers hold at most 101 groups of
        ' 1001 webs each before they are trimmed.
        Dim Group(100) As InSectionGroup
        Dim GroupCount As Integer = 0, j As Integer, Count As Integer
        ReDim Group(0).WebDatas(1000)
        For i% = 0 To UBound(Web)
            If i > 0 AndAlso Web(i - 1).BoxNum <> Web(i).BoxNum Then
                ' Trims the finished group to the Count webs actually stored before the next group
                ' begins.
                ReDim Preserve Group(GroupCount).WebDatas(Count - 1)
                GroupCount += 1
                ReDim Group(GroupCount).WebDatas(1000)
                Count = 0
            End If
            Group(GroupCount).WebDatas(Count) = Web(i)
            Count += 1
        Next
        ' The last group is never closed inside the loop, so the group array and its web list are
        ' trimmed here.
        ReDim Preserve Group(GroupCount)
        ReDim Preserve Group(GroupCount).WebDatas(Count - 1)
        Dim CC% = 0
        For i% = 0 To UBound(Group)
            Group(i).StartX = Group(i).WebDatas(0).X0
            Group(i).EndX = Group(i).WebDatas(UBound(Group(i).WebDatas)).X0
            Group(i).BoxNum = Group(i).WebDatas(0).BoxNum
            Dim X#()
            ' The buffer has room for StartX, EndX and up to 299 web positions.
            ReDim X(300)
            CC = 0
            X(CC) = Group(i).StartX
            CC = CC + 1
            For j = 0 To UBound(Group(i).WebDatas)
                X(CC) = Group(i).WebDatas(j).X0
                CC = CC + 1
            Next
            X(CC) = Group(i).EndX
            CC = CC + 1
            ReDim Preserve X(CC - 1)
            ' X holds StartX, every web X0 and then EndX, so the end values appear twice; for webs
            ' at 0, 2.5 and 5 the list is 0,0,2.5,5,5 before RejectSame (tolerance 0.001) and
            ' MintoMax produce CenterX.
            X = RejectSame(X, 0.001)
            MintoMax(X)
            Group(i).CenterX = X.Clone
        Next
        Return Group

    End Function

End Class
''' <summary>
''' Grid entries placed along the beam; this class reuses OutSectionSite's site reading but supplies
''' its own file names.
''' </summary>
Public Class GridSite
    Inherits OutSectionSite

    Public Datas() As GridData

    Public Sub New(ByVal Size As Data)
        MyBase.New(Size)

    End Sub
    Default Public Overrides ReadOnly Property SectionFileName(ByVal FileIndex As String) As String
        Get
            Return ItemPath & "共用\梁\" & BeamIndex & "_截面\" & FileIndex & "_bem.grd"
        End Get
    End Property
    Public Overrides ReadOnly Property DataFileName() As String
        Get
            Return ItemPath & "共用\梁\" & BeamIndex & "_grd.sit"
        End Get
    End Property
    Public Overrides Sub GetDatas()
        ' A failing statement is skipped and the loop goes on, so a missing grid file leaves that
        ' entry with whatever GridData.Input left in it.
        On Error Resume Next

        Input()
        If Site.Count = 0 Then
            Exit Sub
        End If
        ' One GridData is created per site entry, and Site.FileIndex(i) selects the file that
        ' Datas(i).Input reads.
        ReDim Datas(UBound(Site.Xi))
        For i% = 0 To UBound(Datas)
            Datas(i) = New GridData(ItemPath, BeamIndex, Site.FileIndex(i))
            Datas(i).Input()
            Datas(i).X0 = Site.Xi(i)
            Datas(i).Angle = Site.Angle(i)

            '如果焊接点在截面中以外，则修改其距离。测试用
            If Datas(i).X0 < Datas(i).Thickness / 2 Then Datas(i).X0 = Datas(i).Thickness / 2
            With Datas(i)
                .LeftTDx = .tDx : .LeftBDx = .bDx : .LeftWDx = .wDx
                .rightTDx = .tDx : .rightBDx = .bDx : .rightWDx = .wDx

                ' Together with the check above, this clamps X0 into Thickness/2 to SumL -
                ' Thickness/2, so the grid's whole thickness lies on the beam.
                If .X0 > Size.SumL - .Thickness / 2 Then .X0 = Size.SumL - .Thickness / 2

                ' Each left extent shrinks to the room between the grid's left face and 0; for
                ' example, X0 = 50, Thickness = 20 and wDx = 100 give LeftWDx = 40. The right
                ' extents likewise stop at SumL.
                If .X0 - .Thickness / 2 - .wDx < 0 Then .LeftWDx = .X0 - .Thickness / 2
                If .X0 - .Thickness / 2 - .tDx < 0 Then .LeftTDx = .X0 - .Thickness / 2
                If .X0 - .Thickness / 2 - .bDx < 0 Then .LeftBDx = .X0 - .Thickness / 2

                If .X0 + .Thickness / 2 + .wDx > Size.SumL Then .rightWDx = Size.SumL - .X0 - .Thickness / 2
                If .X0 + .Thickness / 2 + .tDx > Size.SumL Then .rightTDx = Size.SumL - .X0 - .Thickness / 2
                If .X0 + .Thickness / 2 + .bDx > Size.SumL Then .rightBDx = Size.SumL - .X0 - .Thickness / 2

                ' The first entry is StartSide and the last is EndSide; when there is only one
                ' entry, it is StartSide.
                If i = 0 Then
                    .Site = GridData.GridSite.StartSide
                ElseIf i = UBound(Datas) Then
                    .Site = GridData.GridSite.EndSide
                Else
                    .Site = GridData.GridSite.Middle
                End If

                ' An extent can go negative when the grid's face sits past a beam end, so every
                ' extent is floored at 0.
                If .LeftTDx < 0 Then .LeftTDx = 0
                If .LeftBDx < 0 Then .LeftBDx = 0
                If .LeftWDx < 0 Then .LeftWDx = 0

                If .rightTDx < 0 Then .rightTDx = 0
                If .rightBDx < 0 Then .rightBDx = 0
                If .rightWDx < 0 Then .rightWDx = 0

                '计算网格
                .AtPierCenter = False
                ' A grid counts as at a pier centre only when its X0 lies within 0.0001 of some
                ' PierCenterX and its Angle is within 0.001 of zero.
                For j As Int32 = 0 To UBound(Size.PierCenterX)
                    If Abs(.X0 - Size.PierCenterX(j)) < 0.0001 And Abs(.Angle) < 0.001 Then
                        .AtPierCenter = True
                    End If
                Next
            End With
        Next

    End Sub

    ''' <summary>
    ''' Returns the X0 of every non-Nothing entry, ordered by MintoMax, or Nothing when there are no
    ''' entries.
    ''' </summary>
    Public Function GetGridCenterX() As Double()
        If Datas Is Nothing Then Return Nothing
        Dim X#(UBound(Datas)), Count%
        Count = 0
        If Datas IsNot Nothing Then
            For i As Int32 = 0 To UBound(Datas)
                If Datas(i) IsNot Nothing Then
                    X(Count) = Datas(i).X0
                    Count += 1
                End If
            Next
        End If
        If Count > 0 Then
            ReDim Preserve X(Count - 1)
            MintoMax(X)
        Else
            X = Nothing
        End If

        Return X

    End Function

End Class
''' <summary>
''' Hole layout of one beam. The arm, wind, water and worker hole fields are stored in the _hol.bin
''' file, but the Any* arrays and WindHoleY1/WindHoleY2 are not written to it.
''' </summary>
Public Class Holes
    Public LeftArmHoleX#
    Public RightArmHoleX#
    Public ArmHoleDiameter#

    '风洞
    Public WindHoleSite$  '上或下、上下
    Public WindHoleYSTR$  '如果上下，则表示为（外下，内上）
    Public WindHoleSpace#
    Public WindHoleDiameter#

    '游水洞
    Public WaterHoleX#
    Public WaterHoleY#
    Public WaterHoleDiameter#

    '工人洞
    Public WorkerHoleLeftX#
    Public WorkerHoleRightX#
    Public WorkerHoleY#
    Public WorkerHoleDiameter#

    Public AnyName$()
    Public AnyWidth#()
    Public AnyHeight#()
    Public AnyHoleCount As Integer
    Public AnyX#()
    Public AnyY#()
    Public AnyNum%()
    Public AnySpaceX() As Double
    Public AnySpaceY() As Double

    Public WindHoleY1 As Double
    Public WindHoleY2 As Double


    Public ItemPath, BeamIndex As String
    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String)
        Me.ItemPath = ItemPath
        Me.BeamIndex = BeamIndex
    End Sub
    Public ReadOnly Property FileName() As String
        Get
            Return ItemPath & "共用\梁\" & BeamIndex & "_hol.bin"
        End Get
    End Property
    '读取数据
    Public Sub Input()
        On Error Resume Next
        ' Fields are read in exactly the order WriteData writes them. Errors are skipped silently,
        ' so a missing file leaves the fields unchanged.
        FileOpen(21, FileName, OpenMode.Binary)
        Seek(21, 1)
        FileGetObject(21, LeftArmHoleX) : FileGetObject(21, RightArmHoleX) : FileGetObject(21, ArmHoleDiameter)
        FileGetObject(21, WindHoleSite) : FileGetObject(21, WindHoleYSTR) : FileGetObject(21, WindHoleSpace)
        FileGetObject(21, WindHoleDiameter)
        FileGetObject(21, WaterHoleX) : FileGetObject(21, WaterHoleY) : FileGetObject(21, WaterHoleDiameter)
        FileGetObject(21, WorkerHoleLeftX)
        FileGetObject(21, WorkerHoleRightX) : FileGetObject(21, WorkerHoleY) : FileGetObject(21, WorkerHoleDiameter)
        ' WindHoleY1 and WindHoleY2 come from the first two parts that ApartString returns for
        ' WindHoleYSTR; with fewer parts the error is skipped and the earlier values stay.
        Dim Arr() As String = ApartString(WindHoleYSTR)
        WindHoleY1 = Arr(0) : WindHoleY2 = Arr(1)
        FileClose(21)
    End Sub
    '写入数据
    Public Sub WriteData()
        On Error Resume Next
        FileOpen(11, FileName, OpenMode.Binary)
        FilePutObject(11, LeftArmHoleX) : FilePutObject(11, RightArmHoleX) : FilePutObject(11, ArmHoleDiameter)
        FilePutObject(11, WindHoleSite) : FilePutObject(11, WindHoleYSTR) : FilePutObject(11, WindHoleSpace)
        FilePutObject(11, WindHoleDiameter)
        FilePutObject(11, WaterHoleX) : FilePutObject(11, WaterHoleY) : FilePutObject(11, WaterHoleDiameter)
        FilePutObject(11, WorkerHoleLeftX)
        FilePutObject(11, WorkerHoleRightX) : FilePutObject(11, WorkerHoleY) : FilePutObject(11, WorkerHoleDiameter)
        FileClose(11)
        ' Because of On Error Resume Next, a write failure does not stop the method; it is
        ' reported once here through MsgBox with the last error's description.
        If Err.Number <> 0 Then MsgBox(FileName & " 孔洞数据保存失败：" & Err.Description)
    End Sub
End Class
