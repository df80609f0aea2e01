''' <summary>
''' 箱梁梁内截面数据
''' </summary>
''' <remarks></remarks>
Public Class DeckData
    ''' <summary>
    ''' X0, Z0 and Angle are not part of the record that Input reads and Write stores, and TheSame
    ''' does not compare them.
    ''' </summary>
    Public X0 As Double
    Public Z0 As Double
    Public Angle As Double
    ''' <summary>
    ''' Number of box cells; each per-cell array below is indexed 0 to BoxNum - 1, and the value is
    ''' stored as a 2-byte Short at the start of the file.
    ''' </summary>
    Public BoxNum As Short
    Public BottomDx As Double
    Public BottomDy As Double
    Public BottomH As Double '底板点到最低点的距离
    ''' <summary>
    ''' Ten parallel per-cell arrays: L* describe a cell's left top chamfer and R* its right one,
    ''' with DX/DY sizing the first segment and DX2/DY2 the second; ForInLine averages LTopH and
    ''' RTopH into the top-line offset.
    ''' </summary>
    Public LTopDX() As Double
    Public LTopDY() As Double
    Public LTopDX2() As Double
    Public LTopDY2() As Double
    Public LTopH() As Double
    Public RTopDX() As Double
    Public RTopDY() As Double
    Public RTopDX2() As Double
    Public RTopDY2() As Double
    Public RTopH() As Double
    Private ItemPath, BeamIndex, SecID As String
    Public ReadOnly Property FileName() As String
        Get
            ' Only the fixed separators are inserted, so ItemPath must end with a backslash; with
            ' BeamIndex "2" and SecID "5" the file is ItemPath followed by 共用\梁\2_截面\5_inb.sec.
            FileName = ItemPath & "共用\梁\" & BeamIndex & "_截面\" & SecID & "_inb.sec"
        End Get
    End Property
    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String, ByVal SecID As String)
        Me.ItemPath = ItemPath
        Me.BeamIndex = BeamIndex
        Me.SecID = SecID
    End Sub

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Record layout, shared with Write: Short BoxNum, Doubles BottomDx, BottomDy and BottomH, then
    ''' ten Doubles per cell in array order LTopDX through RTopH; with BoxNum = 2 that is 2 + 24 +
    ''' 160 = 186 bytes.
    ''' </summary>
    Public Sub Input()
        If IO.File.Exists(FileName) = False Then
            MsgBox("没有" & FileName & " 梁的内截面数据!")
            Exit Sub
        End If
        ' Errors do not stop the method: the remaining reads and FileClose still run, and Err is
        ' checked at the end.
        On Error Resume Next
        FileOpen(3, FileName, OpenMode.Binary)
        Seek(3, 1)
        Dim i, j As Integer
        FileGet(3, BoxNum)
        FileGet(3, BottomDx)
        FileGet(3, BottomDy)
        FileGet(3, BottomH)
        ' With BoxNum zero or negative the arrays are not resized, so whatever arrays were there
        ' before stay in place.
        If BoxNum > 0 Then
            j = BoxNum - 1
            ReDim LTopDX(j), LTopDY(j), LTopDX2(j), LTopDY2(j), LTopH(j), RTopDX(j), RTopDY(j), RTopDX2(j), RTopDY2(j), RTopH(j)
            For i = 0 To BoxNum - 1
                FileGet(3, LTopDX(i))
                FileGet(3, LTopDY(i))
                FileGet(3, LTopDX2(i))
                FileGet(3, LTopDY2(i))
                FileGet(3, LTopH(i))
                FileGet(3, RTopDX(i))
                FileGet(3, RTopDY(i))
                FileGet(3, RTopDX2(i))
                FileGet(3, RTopDY2(i))
                FileGet(3, RTopH(i))
            Next i
        End If
        FileClose(3)
        ' A truncated or unreadable file is reported; the fields read before the failure stay.
        If Err.Number <> 0 Then MsgBox(FileName & " 梁的内截面数据读取失败：" & Err.Description)
    End Sub


    ''' <summary>
    ''' Writes the layout Input reads; Binary mode does not truncate, so if the file was longer
    ''' before, its bytes past the new record remain.
    ''' </summary>
    Public Sub Write()
        On Error Resume Next
        FileOpen(4, FileName, OpenMode.Binary)
        FilePut(4, BoxNum)
        FilePut(4, BottomDx)
        FilePut(4, BottomDy)
        FilePut(4, BottomH)
        Dim I As Integer
        If BoxNum > 0 Then
            For I = 0 To BoxNum - 1
                FilePut(4, LTopDX(I))
                FilePut(4, LTopDY(I))
                FilePut(4, LTopDX2(I))
                FilePut(4, LTopDY2(I))
                FilePut(4, LTopH(I))
                FilePut(4, RTopDX(I))
                FilePut(4, RTopDY(I))
                FilePut(4, RTopDX2(I))
                FilePut(4, RTopDY2(I))
                FilePut(4, RTopH(I))
            Next I
        End If
        FileClose(4)
        If Err.Number <> 0 Then MsgBox(FileName & " 梁的内截面数据保存失败：" & Err.Description)
    End Sub

    '检验数据是否有
    Default Public ReadOnly Property TopCharmferExists(ByVal BoxID As Integer) As Boolean
        Get
            ' BoxID is clamped into 0..BoxNum - 1, e.g. BoxNum 3 with BoxID 7 reads cell 2 and
            ' BoxID -1 reads cell 0; only the left first segment decides, and both its DX and DY
            ' must reach 0.001.
            If BoxID > BoxNum - 1 Then BoxID = BoxNum - 1
            If BoxID < 0 Then BoxID = 0
            If LTopDX(BoxID) < 0.001 Or LTopDY(BoxID) < 0.001 Then
                TopCharmferExists = False
            Else
                TopCharmferExists = True
            End If

        End Get
    End Property
    Public ReadOnly Property LowCharmferExists() As Boolean
        Get
            ' A bottom chamfer counts only when both BottomDx and BottomDy are at least 0.001.
            If BottomDx < 0.001 Or BottomDy < 0.001 Then
                LowCharmferExists = False
            Else
                LowCharmferExists = True
            End If
        End Get
    End Property
    Public Shared Function TheSame(ByVal InSecI As DeckData, ByVal InSecJ As DeckData, ByVal WebI As WebData, ByVal WebJ As WebData) As Boolean
        Dim n As Integer
        ' Each comparison result goes into IsSame with n counting them; B cells give 4 + 11·B + (B
        ' + 1) results, e.g. 29 for B = 2, so the 1001-slot buffer holds up to B = 83.
        Dim IsSame(1000) As Boolean
        n = 0
        IsSame(n) = (InSecI.BoxNum = InSecJ.BoxNum)
        n = n + 1
        IsSame(n) = (Math.Abs(InSecI.BottomDx - InSecJ.BottomDx) < 0.001)
        n = n + 1
        IsSame(n) = (Math.Abs(InSecI.BottomDy - InSecJ.BottomDy) < 0.001)
        n = n + 1
        IsSame(n) = (Math.Abs(InSecI.BottomH - InSecJ.BottomH) < 0.001)
        n = n + 1
        ' Per-cell and web values are compared only when both cell counts are equal and positive;
        ' otherwise the four header comparisons alone decide.
        If InSecI.BoxNum > 0 And InSecJ.BoxNum > 0 And InSecI.BoxNum = InSecJ.BoxNum Then
            Dim i As Integer
            For i = 0 To InSecI.BoxNum - 1
                IsSame(n) = (Math.Abs(InSecI.LTopDX(i) - InSecJ.LTopDX(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.LTopDY(i) - InSecJ.LTopDY(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.LTopDX2(i) - InSecJ.LTopDX2(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.LTopDY2(i) - InSecJ.LTopDY2(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.LTopH(i) - InSecJ.LTopH(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.RTopDX(i) - InSecJ.RTopDX(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.RTopDY(i) - InSecJ.RTopDY(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.RTopDX2(i) - InSecJ.RTopDX2(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.RTopDY2(i) - InSecJ.RTopDY2(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.RTopH(i) - InSecJ.RTopH(i)) < 0.001)
                n = n + 1
                IsSame(n) = (Math.Abs(InSecI.RTopH(i) - InSecJ.RTopH(i)) < 0.001)
                n = n + 1
            Next i
            ' Webs run 0 to BoxNum, one more than cells, so both WebH arrays need BoxNum + 1
            ' entries.
            For i = 0 To InSecI.BoxNum
                IsSame(n) = (Math.Abs(WebI.WebH(i) - WebJ.WebH(i)) < 0.001)
                n = n + 1
            Next i
        End If
        ' Trims the buffer to the n filled results so the unused slots, which default to False,
        ' are not scanned.
        ReDim Preserve IsSame(n - 1)
        TheSame = True
        For i As Integer = 0 To UBound(IsSame)
            If IsSame(i) = False Then
                TheSame = False
                Exit Function
            End If
        Next
    End Function
End Class
