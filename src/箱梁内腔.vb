Imports System.Windows.Forms
Imports Maths
Imports FormDll

Public Class 箱梁内腔
    Dim DatagridViewOne As DataGridView '复制粘贴实现
    Dim ItemPath As String
    Dim fName As String
    Dim OpenFileDialog1 As New OpenFileDialog()
    Dim OpenFileDialog2 As New OpenFileDialog()
    Dim OpenFileDialog3 As New OpenFileDialog()
    ''' <summary>
    ''' This is the room count the grid rows were last sized to. Only
    ''' ComboBoxNum_SelectedIndexChanged sets it, and saving refuses to proceed when the count box
    ''' text differs from it.
    ''' </summary>
    Dim BoxNum As Integer '箱室数
    ''' <summary>
    ''' This is replaced by a fresh DeckData on every load and every save, so no values carry over
    ''' between files.
    ''' </summary>
    Private InSection As DeckData
    Public Sub New(ByVal Path As String)
        ' ItemPath is joined to folder names by plain string concatenation in GetFileDir and
        ' getInSecFile.
        ItemPath = Path
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        InSection = New DeckData()
    End Sub
    ''' <summary>
    ''' This is the chosen subfolder name. It feeds the search pattern in getInSecFile and every
    ''' DeckData constructor call.
    ''' </summary>
    Public ReadOnly Property FileDir() As String
        Get
            Return ComboBoxDir.Text
        End Get
    End Property
    Private Sub 箱梁内腔_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The rich text box stays hidden because it serves only as a buffer: the paste handlers
        ' paste the clipboard into it and read back its plain text.
        RichTextBox1.Visible = False
        OpenFileDialog1 = New OpenFileDialog()
        ' Each filter string is a pair of description and pattern separated by "|". Each of the
        ' three dialogs allows several files to be picked at once.
        OpenFileDialog1.Filter = "箱梁外轮廓 (*_inb.sec)|*_inb.sec|All files (*.*)|*.*"
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Title = "查找箱梁外轮廓截面文件"
        OpenFileDialog2 = New OpenFileDialog()
        OpenFileDialog2.Filter = "箱梁内截面 (*_oub.sec)|*_oub.sec|All files (*.*)|*.*"
        OpenFileDialog2.Multiselect = True
        OpenFileDialog2.Title = "查找箱梁内截面文件"
        OpenFileDialog3 = New OpenFileDialog()
        OpenFileDialog3.Filter = "箱梁隔板 (*_bem.grd)|*_bem.grd|All files (*.*)|*.*"
        OpenFileDialog3.Multiselect = True
        OpenFileDialog3.Title = "查找箱梁隔板文件"
        ' The counts 0 to 5 match the six rows prepared below, so any listed count fits within the
        ' rows set up at load.
        ComboBoxNum.Items.Add("0")
        ComboBoxNum.Items.Add("1")
        ComboBoxNum.Items.Add("2")
        ComboBoxNum.Items.Add("3")
        ComboBoxNum.Items.Add("4")
        ComboBoxNum.Items.Add("5")
        InFile.BringToFront()
        ' Six rows are made up front and coloured once. Choosing a count later sets RowCount to
        ' that count.
        DataGridView1.RowCount = 6

        Dim I As Integer
        For I = 0 To 5
            With DataGridView1.Rows(I)
                .Height = 21
            End With
            ' Column 0 holds the room number. Columns 1–5 (green-yellow) map to the LTop arrays
            ' and columns 6–10 (light green) to the RTop arrays, in the same order in save and
            ' display.
            DataGridView1.Rows(I).Cells(1).Style.BackColor = Color.GreenYellow
            DataGridView1.Rows(I).Cells(2).Style.BackColor = Color.GreenYellow
            DataGridView1.Rows(I).Cells(3).Style.BackColor = Color.GreenYellow
            DataGridView1.Rows(I).Cells(4).Style.BackColor = Color.GreenYellow
            DataGridView1.Rows(I).Cells(5).Style.BackColor = Color.GreenYellow
            DataGridView1.Rows(I).Cells(6).Style.BackColor = Color.LightGreen
            DataGridView1.Rows(I).Cells(7).Style.BackColor = Color.LightGreen
            DataGridView1.Rows(I).Cells(8).Style.BackColor = Color.LightGreen
            DataGridView1.Rows(I).Cells(9).Style.BackColor = Color.LightGreen
            DataGridView1.Rows(I).Cells(10).Style.BackColor = Color.LightGreen
        Next
        ' Blocking user-added rows means rows come only from the count selection and from the
        ' context menu commands.
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToResizeRows = False
        DataGridView1.AllowUserToResizeColumns = False
        '定位到 [模型] 所在的目录
        GetFileDir()
        getInSecFile(False)

    End Sub
    
    Private mMsg As FormDll.Message
    Public Property Msg() As FormDll.Message
        Get
            Return mMsg
        End Get
        Set(ByVal Value As FormDll.Message)
            mMsg = Value
        End Set
    End Property

    ''' <summary>
    ''' 取箱梁内截面编号
    ''' </summary>
    Public ReadOnly Property InSecID() As String
        Get
            ' This is the section id handed to DeckData for both reading and writing.
            Return InFile.Text
        End Get
    End Property
    ''' <summary>
    ''' 定位到 [模型] 所在的目录
    ''' </summary>
    Public Sub GetFileDir()
        Dim StrF As String
        StrF = ItemPath & "\箱梁截面\"
        If System.IO.Directory.Exists(StrF) = False Then
            MkDir(StrF)
        End If
        Dim FileDirPath() As String = Files.GetDirString(StrF)
        ComboBoxDir.Items.Clear()
        If FileDirPath IsNot Nothing Then
            Dim I As Integer
            For I = 0 To UBound(FileDirPath)
                ComboBoxDir.Items.Add(FileDirPath(I))
            Next
            ComboBoxDir.Text = ComboBoxDir.Items(0)
        End If
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close() '退出窗口
    End Sub
    ''' <summary>
    ''' 清除相关控件
    ''' </summary>
    Public Sub ClearAll()
        FormDll.Edit.Clear(DataGridView1)
        ComboBoxNum.Text = ""
        TextBh.Text = ""
        TextBdx.Text = ""
        TextBdy.Text = ""
        InFile.Text = ""
    End Sub
    ''' <summary>
    ''' 查找箱梁截面外＿内文件名
    ''' </summary>
    Public Sub getInSecFile(ByVal ShowFirst As Boolean)
        Dim Str As String
        Str = ItemPath & "共用\梁\" & FileDir & "_截面\*_inb.sec"
        ComboInFile.Items.Clear()
        FormDll.Controls.FilesToComboBox(Str, ComboInFile, ShowFirst, 8)
    End Sub
    ''' <summary>
    ''' 显示箱梁内轮廓数据
    ''' </summary>
    Private Sub ComboInFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboInFile.SelectedIndexChanged
        Dim I As Integer, J As Integer
        If BoxNum > 0 Then
            DataGridView1.RowCount = BoxNum
            For I = 0 To BoxNum - 1
                For J = 0 To 8
                    DataGridView1.Rows(I).Cells(J).Value = ""
                Next
            Next
        End If
        If ComboInFile.Text = "" Then Exit Sub
        InFile.Text = ComboInFile.Text
        ' The DeckData is built from the current FileDir, so changing the directory without
        ' reselecting a file reads from the new folder.
        InSection = New DeckData(ItemPath, FileDir, InSecID)
        InSection.Input()
        showINSecData()
    End Sub

    Private Sub ButtonSaveInFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveInFile.Click
        '保存箱梁内截面文件
        If InFile.Text = Nothing Or InFile.Text = "" Or InFile.Text = " " Or InFile.Text = "  " Or InFile.Text = "   " Or InFile.Text = "    " Then
            MsgBox("截面文件名无效，截面文件没有保存！")
            Return
        End If
        ' From here a failing assignment is skipped and the next line runs, so Write is still
        ' reached. Blank boxes and cells are saved as 0; any other text must be a number, and the
        ' count must be the one the grid rows were made for.
        On Error Resume Next
        If ComboBoxNum.Text = "" Then
            MsgBox("箱梁室数未输入！") : Exit Sub
        End If
        ' For example, count text "3" while BoxNum is 2 (the grid was sized for 2 rooms) stops
        ' here before anything is written.
        If ComboBoxNum.Text <> CStr(BoxNum) Then
            MsgBox("箱梁室数与表格行数不符，截面文件没有保存！") : Exit Sub
        End If
        ' An empty box is allowed. Any non-blank text that IsNumeric rejects aborts the save.
        For Each Box As TextBox In New TextBox() {TextBdx, TextBdy, TextBh}
            If Trim(Box.Text) <> "" And Not IsNumeric(Box.Text) Then
                MsgBox("底板尺寸输入错误，截面文件没有保存！") : Exit Sub
            End If
        Next
        For Each Row As DataGridViewRow In DataGridView1.Rows
            For Each Cell As DataGridViewCell In Row.Cells
                ' Column 0 is skipped because it holds the room number. Appending "" turns a
                ' Nothing value into "" before Trim. The message counts rooms from 1, so row index
                ' 2 reports 第3室.
                If Cell.ColumnIndex > 0 And Trim(Cell.Value & "") <> "" And Not IsNumeric(Cell.Value) Then
                    MsgBox("第" & Row.Index + 1 & "室数据输入错误，截面文件没有保存！") : Exit Sub
                End If
            Next
        Next
        ' A fresh object is used so that arrays from a previously loaded file cannot leak into the
        ' saved one.
        InSection = New DeckData(ItemPath, FileDir, InSecID)

        With InSection
            .BoxNum = ComboBoxNum.Text
            .BottomDx = TextBdx.Text
            .BottomDy = TextBdy.Text
            .BottomH = TextBh.Text
            Dim I As Integer, J As Integer
            ' Each array is sized to BoxNum elements, indices 0 to BoxNum−1. For example, 3 rooms
            ' give upper bound 2, and a count of 0 gives ReDim(-1), an empty array.
            J = BoxNum
            ReDim .LTopDX(J - 1)
            ReDim .LTopDY(J - 1)
            ReDim .LTopDX2(J - 1)
            ReDim .LTopDY2(J - 1)
            ReDim .LTopH(J - 1)
            ReDim .RTopDX(J - 1)
            ReDim .RTopDY(J - 1)
            ReDim .RTopDX2(J - 1)
            ReDim .RTopDY2(J - 1)
            ReDim .RTopH(J - 1)
            ' .BoxNum equals BoxNum here because of the earlier count check, so the loop reads
            ' exactly the rows the arrays were sized for.
            If .BoxNum > 0 Then
                For I = 0 To .BoxNum - 1
                    .LTopDX(I) = DataGridView1.Rows(I).Cells(1).Value
                    .LTopDY(I) = DataGridView1.Rows(I).Cells(2).Value
                    .LTopDX2(I) = DataGridView1.Rows(I).Cells(3).Value
                    .LTopDY2(I) = DataGridView1.Rows(I).Cells(4).Value
                    .LTopH(I) = DataGridView1.Rows(I).Cells(5).Value
                    .RTopDX(I) = DataGridView1.Rows(I).Cells(6).Value
                    .RTopDY(I) = DataGridView1.Rows(I).Cells(7).Value
                    .RTopDX2(I) = DataGridView1.Rows(I).Cells(8).Value
                    .RTopDY2(I) = DataGridView1.Rows(I).Cells(9).Value
                    .RTopH(I) = DataGridView1.Rows(I).Cells(10).Value
                Next
            End If
        End With

        '将空腔截面数据写到文件中
        InSection.Write()
        ' The file list is refreshed so a newly saved *_inb.sec name appears in ComboInFile.
        getInSecFile(False)
    End Sub
    ''' <summary>
    ''' 显示空腔截面文件grd
    ''' </summary>
    Private Sub showINSecData()
        With InSection
            ComboBoxNum.Text = .BoxNum
            TextBdx.Text = .BottomDx
            TextBdy.Text = .BottomDy
            TextBh.Text = .BottomH
            Dim I As Integer
            If .BoxNum > 0 Then
                For I = 0 To .BoxNum - 1
                    DataGridView1.Rows(I).Cells(0).Value = I + 1
                    DataGridView1.Rows(I).Cells(1).Value = .LTopDX(I)
                    DataGridView1.Rows(I).Cells(2).Value = .LTopDY(I)
                    DataGridView1.Rows(I).Cells(3).Value = .LTopDX2(I)
                    DataGridView1.Rows(I).Cells(4).Value = .LTopDY2(I)
                    DataGridView1.Rows(I).Cells(5).Value = .LTopH(I)
                    DataGridView1.Rows(I).Cells(6).Value = .RTopDX(I)
                    DataGridView1.Rows(I).Cells(7).Value = .RTopDY(I)
                    DataGridView1.Rows(I).Cells(8).Value = .RTopDX2(I)
                    DataGridView1.Rows(I).Cells(9).Value = .RTopDY2(I)
                    DataGridView1.Rows(I).Cells(10).Value = .RTopH(I)
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' 显示箱梁内轮廓数据
    ''' </summary>
    Private Sub ComboBoxNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxNum.SelectedIndexChanged
        Dim I As Integer
        BoxNum = ComboBoxNum.Text
        DataGridView1.RowCount = BoxNum
        For I = 0 To BoxNum - 1
            DataGridView1.Rows(I).Cells(0).Value = I + 1
        Next
    End Sub
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        On Error Resume Next
        Dim ColumnIndex As Integer, RowIndex As Integer
        ColumnIndex = DataGridView1.SelectedCells(0).ColumnIndex
        RowIndex = DataGridView1.SelectedCells(0).RowIndex
        Dim Value As String
        Value = DataGridView1.Rows(RowIndex).Cells(ColumnIndex).Value
        If ColumnIndex > 0 And ColumnIndex < 6 Then
            DataGridView1.Rows(RowIndex).Cells(ColumnIndex + 4).Value = Value
        End If
    End Sub

    ''' <summary>
    ''' SourceControl is the control the context menu was opened on. CType throws if that control is
    ''' not a DataGridView.
    ''' </summary>
    Private Sub 粘贴ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem.Click
        RichTextBox1.Text = ""
        RichTextBox1.Paste()
        Dim Str As String = RichTextBox1.Text
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.DataGridViewPaste(CurrentDgv, Str, Nothing)
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem.Click
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.DeleteSelectedRows(CurrentDgv)
    End Sub

    ''' <summary>
    ''' Inserting or deleting rows changes the grid without changing BoxNum. Saving still reads rows
    ''' 0 to BoxNum−1.
    ''' </summary>
    Private Sub 插入一行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 插入一行ToolStripMenuItem.Click
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.InsertOneRow(CurrentDgv, Nothing)
    End Sub

    Private Sub 全部复制ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部复制ToolStripMenuItem.Click
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.DataGridViewCopy(CurrentDgv, True)
    End Sub

    Private Sub 全部删除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部删除ToolStripMenuItem.Click
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.Clear(CurrentDgv)
    End Sub

    ''' <summary>
    ''' Copy runs before Clear so that the grid's content is on the clipboard before it is emptied.
    ''' </summary>
    Private Sub 全部剪切ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部剪切ToolStripMenuItem.Click
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.DataGridViewCopy(CurrentDgv, True)
        FormDll.Edit.Clear(CurrentDgv)
    End Sub

    Private Sub 清除当前列ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清除当前列ToolStripMenuItem.Click
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.ClearThisColumn(CurrentDgv)
    End Sub

    Private Sub 复制当前列ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制当前列ToolStripMenuItem.Click
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.CopyThisColumn(CurrentDgv, False)
    End Sub

    Private Sub 粘贴当前列ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴当前列ToolStripMenuItem.Click
        ' Any failure while pasting the column is passed over silently, leaving the grid as far as
        ' the paste got.
        On Error Resume Next
        RichTextBox1.Text = ""
        RichTextBox1.Paste()
        Dim Str As String = RichTextBox1.Text
        Dim CurrentDgv As DataGridView = CType(ContextMenuStrip1.SourceControl, DataGridView)
        FormDll.Edit.PasteThisColumn(CurrentDgv, Str)
    End Sub
End Class
