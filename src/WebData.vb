''' <summary>
''' Web thicknesses, centre distances and transitions of a box section, read from its own web file
''' beside the inner section file.
''' </summary>
Public Class WebData
    ''' <summary>
    ''' The web arrays are sized BoxNum + 1, holding entries 0 to BoxNum.
    ''' </summary>
    Public BoxNum As Short
    Public WebH() As Double
    Public WebCenterD() As Double
    Public WebLineTransition() As Double
    Public WebNo() As Short
    Public Angle As Double
    Public SecToCenter As Double    '上翼缘板与中腹板连接点对梁心的距离
    Public X0, Z0 As Double        '顶缘腹板的位置
    Private ItemPath As String
    Private BeamIndex As String
    Private SecID As String
    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String, _
             ByVal SecID As String)
        Me.ItemPath = ItemPath
        Me.BeamIndex = BeamIndex
        Me.SecID = SecID

    End Sub
    Public Sub New()

    End Sub
    Public ReadOnly Property FileName() As String
        Get
            ' The path sits under ItemPath, with a folder named from BeamIndex and a file named
            ' from SecID. ItemPath must already end in a separator.
            FileName = ItemPath & "共用\梁\" & BeamIndex & "_截面\" & SecID & "_web.sec"
        End Get
    End Property
    Public Sub Input()
        If Not IO.File.Exists(FileName) Then
            MsgBox("没有" & FileName & " 梁的内截面数据!")
            Exit Sub
        End If
        Dim I As Integer
        On Error Resume Next
        FileOpen(3, FileName, OpenMode.Binary)
        Seek(3, 1)
        ' The layout is a Short count, then the height, centre distance and transition as Doubles
        ' for each entry from 0 to BoxNum. A count of 0 or less leaves the arrays as they were.
        FileGetObject(3, BoxNum)
        If BoxNum > 0 Then
            ReDim WebH(BoxNum)
            ReDim WebCenterD(BoxNum)
            ReDim WebLineTransition(BoxNum)
            ReDim WebNo(BoxNum)
            For I = 0 To BoxNum
                FileGetObject(3, WebH(I))
                FileGetObject(3, WebCenterD(I))
                FileGetObject(3, WebLineTransition(I))
            Next
        End If
        FileClose(3)
        ' On Error Resume Next lets every later read and FileClose run after a failure. The
        ' message reports the error still held in Err.
        If Err.Number <> 0 Then MsgBox(FileName & " 梁的腹板数据读取失败：" & Err.Description)

    End Sub
    Public Sub Write()
        Dim I As Integer
        On Error Resume Next
        ' Uses file number 4 and the same layout that Input reads.
        FileOpen(4, FileName, OpenMode.Binary)
        FilePutObject(4, BoxNum)
        If BoxNum > 0 Then
            For I = 0 To BoxNum
                FilePutObject(4, WebH(I))
                FilePutObject(4, WebCenterD(I))
                FilePutObject(4, WebLineTransition(I))
            Next
        End If
        FileClose(4)
        If Err.Number <> 0 Then MsgBox(FileName & " 梁的腹板数据保存失败：" & Err.Description)
    End Sub
End Class
