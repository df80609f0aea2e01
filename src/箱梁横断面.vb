' Edits the outer cross-section of a box girder as 21 left/right parameter pairs in DataGridView4,
' plus top-slope text in TopI and TopIL. Load labels the grid and fills the folder combo through
' GetFileDir. OutFileLookUp lists the saved sections of the chosen folder into ComboOutFile, and
' picking one loads it through OutSectionData.Input and shows it with showOutSecData. Save checks
' the grid and writes it back through OutSectionData.Write, and ButtonDel1 removes a section file.
' Every file is addressed by the same three values: ItemPath from the constructor, ComboBoxDir's
' text as FileDir, and OutFile's text as OutSecID.
Option Strict Off
Option Explicit On
Imports FormDll
Imports Maths
Public Class 箱梁横断面
    Dim DatagridViewOne As DataGridView
    ''' <summary>
    ''' ItemPath is the project root given to the constructor, and every folder and file path on
    ''' this form begins with it; fName keeps the path last chosen for deletion in ButtonDel1.
    ''' </summary>
    Private ItemPath As String, ItemName As String, fName As String
    Dim OpenFileDialog1 As New OpenFileDialog      '外轮廓对话框
    Dim OpenFileDialog2 As New OpenFileDialog      '内截面对话框
    Dim OpenFileDialog3 As New OpenFileDialog      '隔板文件对话框
    Dim BoxNum As Integer

    Private Sub 箱梁横断面_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    '''  类的默认构造函数的参数化函数
    ''' </summary>
    ''' <param name="Path"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Path As String)
        ' 该调用是 Windows 窗体设计器所必需的。
        ItemPath = Path
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 截面文件所在的目录
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FileDir() As String
        Get
            ' This returns the combo's text, so a folder name typed into ComboBoxDir counts the
            ' same as one picked from its list.
            FileDir = ComboBoxDir.Text
        End Get
    End Property

    Private mMsg As FormDll.Message
    Public Property Msg() As FormDll.Message
        Get
            Msg = mMsg
        End Get
        Set(ByVal Value As FormDll.Message)
            mMsg = Value
        End Set
    End Property

    ''' <summary>
    ''' The name is returned exactly as typed, spaces included; Save is where blank names are
    ''' refused.
    ''' </summary>
    Public ReadOnly Property OutSecID() As String
        Get
            '函数注释：截面ID号=截面名，不要后缀名
            '函数参数：
            OutSecID = OutFile.Text
        End Get
    End Property
    ''' <summary>
    ''' Runs when the form loads: the grid rows are laid out and labelled first, and the folder list
    ''' is filled last.
    ''' </summary>
    Private Sub 箱梁输入_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '函数功能，在对话框创建时，对本地数据进行初始化
        '函数参数：

        '打开箱梁外轮廓文件
        OpenFileDialog1 = New OpenFileDialog
        OpenFileDialog1.Filter = "箱梁外轮廓 (*_inb.sec)|*_inb.sec|All files (*.*)|*.*"
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Title = "查找箱梁外轮廓截面文件"

        '打开箱梁内截面文件
        OpenFileDialog2 = New OpenFileDialog
        OpenFileDialog2.Filter = "箱梁内截面 (*_oub.sec)|*_oub.sec|All files (*.*)|*.*"
        OpenFileDialog2.Multiselect = True
        OpenFileDialog2.Title = "查找箱梁内截面文件"

        '打开箱梁隔板文件
        OpenFileDialog3 = New OpenFileDialog
        OpenFileDialog3.Filter = "箱梁隔板 (*_bem.grd)|*_bem.grd|All files (*.*)|*.*"
        OpenFileDialog3.Multiselect = True
        OpenFileDialog3.Title = "查找箱梁隔板文件"

        ' Puts OutFile at the top of the z-order, so it is drawn over any control that overlaps
        ' it.
        OutFile.BringToFront()

        Dim thisRow As DataGridViewRow
        Dim I As Integer

        ' Each row gets a fixed height of 21, and row resizing is turned off below, so the height
        ' holds.
        DataGridView4.RowCount = 22
        For I = 0 To DataGridView4.RowCount - 1
            thisRow = DataGridView4.Rows(I)
            thisRow.Height = 21
        Next

        ' This row order fixes the meaning of each row. Save and showOutSecData treat column 1 of
        ' row i as the left-side value and column 2 as the right-side value, so inserting or
        ' moving a row means changing all three places.
        DataGridView4.Rows(0).Cells(0).Value = "一侧顶板宽L"
        DataGridView4.Rows(1).Cells(0).Value = "悬臂总长度La"
        DataGridView4.Rows(2).Cells(0).Value = "悬臂第一段长L1"
        DataGridView4.Rows(3).Cells(0).Value = "悬臂端后浇段长L0"
        DataGridView4.Rows(4).Cells(0).Value = "悬臂端部厚h1"
        DataGridView4.Rows(5).Cells(0).Value = "悬臂中部厚h2"
        DataGridView4.Rows(6).Cells(0).Value = "悬臂根部厚h3"
        DataGridView4.Rows(7).Cells(0).Value = "悬臂端部倒角dx0"
        DataGridView4.Rows(8).Cells(0).Value = "悬臂端部倒角dy0"
        DataGridView4.Rows(9).Cells(0).Value = "悬臂根部倒角dx1"
        DataGridView4.Rows(10).Cells(0).Value = "悬臂根部倒角dy1"
        DataGridView4.Rows(11).Cells(0).Value = "梁底倒角dx2"
        DataGridView4.Rows(12).Cells(0).Value = "梁底倒角dy2"
        DataGridView4.Rows(13).Cells(0).Value = "外腹板斜度i1"
        DataGridView4.Rows(14).Cells(0).Value = "梁底横坡i2"
        DataGridView4.Rows(15).Cells(0).Value = "梁底马蹄高度"
        DataGridView4.Rows(16).Cells(0).Value = "梁底马蹄倒角Dx"
        DataGridView4.Rows(17).Cells(0).Value = "梁底马蹄倒角Dy"
        DataGridView4.Rows(18).Cells(0).Value = "顶板边缘过渡方式"
        DataGridView4.Rows(19).Cells(0).Value = "断水槽直径"
        DataGridView4.Rows(20).Cells(0).Value = "断水槽至悬臂端"
        DataGridView4.AllowUserToAddRows = False
        DataGridView4.AllowUserToDeleteRows = False

        ' Column 0 holds only the labels; locking it leaves columns 1 and 2 as the only editable
        ' cells.
        DataGridView4.Columns(0).ReadOnly = True

        DataGridView4.AllowUserToAddRows = False
        DataGridView4.AllowUserToResizeRows = False
        DataGridView4.AllowUserToResizeColumns = False

        GetFileDir()                                '输出窗口初始化

    End Sub

    ''' <summary>
    ''' Rebuilds ComboBoxDir from the sub-folders of the project's section folder and keeps the
    ''' current folder chosen when it still exists.
    ''' </summary>
    Sub GetFileDir()
        '得到当前工作目录下所有的相同类型，目录名前面的文件列表(如所有以"20"开头的文件或文件夹名列表)，放在一个一维数组中
        Dim i As Integer
        Dim DirStr() As String
        ' The current choice is read before the list is cleared, so the last step can put it back.
        Dim Dir As String = FileDir
        Dim secDir As String = ItemPath & "\箱梁截面\"
        ' Creates the section folder on first use, so the listing below always has a folder to
        ' read.
        If Not FileIO.FileSystem.DirectoryExists(secDir) Then
            MkDir(secDir)
        End If
        DirStr = Files.GetDirString(secDir)
        ComboBoxDir.Items.Clear()
        ' If no list comes back, the combo is left empty and FileDir keeps its old text; otherwise
        ' the chosen folder stays chosen, and the first folder is selected when it is not listed.
        If DirStr Is Nothing Then Exit Sub
        For i = 0 To UBound(DirStr)
            ComboBoxDir.Items.Add(DirStr(i))
        Next
        ComboBoxDir.Text = If(ComboBoxDir.Items.Contains(Dir), Dir, ComboBoxDir.Items(0))
    End Sub

    Private Sub Button7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the form without calling Save, so unsaved grid edits are dropped.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Sub ClearAll()   '清空输出窗口所有数据 

        Dim lRow As Integer
        For lRow = 0 To 20   '初始化为空
            DataGridView4.Rows(lRow).Cells(1).Value = ""
            DataGridView4.Rows(lRow).Cells(2).Value = ""
        Next lRow

        TopI.Text = ""
        TopIL.Text = ""

    End Sub

    ''' <summary>
    ''' Save does all the checking and writing; this handler only starts it.
    ''' </summary>
    Private Sub ButtonSaveOutFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveOutFile.Click
        Call Save()

    End Sub


    ''' <summary>
    ''' Steps run in a fixed order: name check, cell check, copying the grid into a new
    ''' OutSectionData, slope parsing, then Write. A failure at any check ends the save with a
    ''' message before anything is written.
    ''' </summary>
    Private Sub Save()
        '将数据表中的数据保存到文件中
        Dim OutSection As OutSectionData
        Dim SlopeErr As Boolean
        ' Only an exact match is refused here: an empty name, or one made of one to four spaces.
        ' For example, "   " stops the save, while "A1" goes on to the cell check.
        If OutFile.Text = Nothing Or OutFile.Text = "" Or OutFile.Text = " " _
            Or OutFile.Text = "  " Or OutFile.Text = "   " Or OutFile.Text = "    " Then    '外轮廓文件名不能为空
            MsgBox("截面文件名无效，截面文件没有保存！")
            Exit Sub
        End If
        ' A blank cell is saved as 0; any other text must be a number.
        Dim lRow, lCol As Integer
        For lRow = 0 To 20
            For lCol = 1 To 2
                ' Appending "" turns a never-edited Nothing cell into "", so Trim works on it. The
                ' scan goes row by row, left column before right, and stops at the first bad cell.
                ' For example, " 12.5 " passes, while "12a" stops the save with that row's label
                ' in the message.
                If Trim(DataGridView4.Rows(lRow).Cells(lCol).Value & "") <> "" And Not IsNumeric(DataGridView4.Rows(lRow).Cells(lCol).Value) Then
                    MsgBox(DataGridView4.Rows(lRow).Cells(0).Value & "输入错误，截面文件没有保存！")
                    Exit Sub
                End If
            Next
        Next
        ' From here a failing step does not stop Save; Write reports its own failure.
        On Error Resume Next
        ' The object is keyed by ItemPath, FileDir and OutSecID, the same three values
        ' ComboOutFile's handler and ButtonDel1 use, so all of them address one file.
        OutSection = New OutSectionData(ItemPath, FileDir, OutSecID)
        With OutSection
            ' With Option Strict Off, each cell's value is converted to the property's type on
            ' assignment; the cell check above has already limited each cell to blank or numeric
            ' text.
            .LeftL = DataGridView4.Rows(0).Cells(1).Value
            .RightL = DataGridView4.Rows(0).Cells(2).Value
            .LeftD1 = DataGridView4.Rows(1).Cells(1).Value
            .RightD1 = DataGridView4.Rows(1).Cells(2).Value
            .LeftD2 = DataGridView4.Rows(2).Cells(1).Value
            .RightD2 = DataGridView4.Rows(2).Cells(2).Value
            .LeftD0 = DataGridView4.Rows(3).Cells(1).Value
            .RightD0 = DataGridView4.Rows(3).Cells(2).Value
            .LeftH1 = DataGridView4.Rows(4).Cells(1).Value
            .RightH1 = DataGridView4.Rows(4).Cells(2).Value
            .LeftH2 = DataGridView4.Rows(5).Cells(1).Value
            .RightH2 = DataGridView4.Rows(5).Cells(2).Value
            .LeftH3 = DataGridView4.Rows(6).Cells(1).Value
            .RightH3 = DataGridView4.Rows(6).Cells(2).Value
            .LeftSideDx = DataGridView4.Rows(7).Cells(1).Value
            .RightsideDx = DataGridView4.Rows(7).Cells(2).Value
            .LeftSideDy = DataGridView4.Rows(8).Cells(1).Value
            .RightsideDy = DataGridView4.Rows(8).Cells(2).Value
            .LeftDx1 = DataGridView4.Rows(9).Cells(1).Value
            .RightDx1 = DataGridView4.Rows(9).Cells(2).Value
            .LeftDy1 = DataGridView4.Rows(10).Cells(1).Value
            .RightDy1 = DataGridView4.Rows(10).Cells(2).Value
            .LeftDx2 = DataGridView4.Rows(11).Cells(1).Value
            .RightDx2 = DataGridView4.Rows(11).Cells(2).Value
            .LeftDy2 = DataGridView4.Rows(12).Cells(1).Value
            .RightDy2 = DataGridView4.Rows(12).Cells(2).Value
            .Lefti1 = DataGridView4.Rows(13).Cells(1).Value
            .Righti1 = DataGridView4.Rows(13).Cells(2).Value
            .Lefti2 = DataGridView4.Rows(14).Cells(1).Value
            .Righti2 = DataGridView4.Rows(14).Cells(2).Value
            .lHoofH = DataGridView4.Rows(15).Cells(1).Value
            .rHoofH = DataGridView4.Rows(15).Cells(2).Value
            .lHoofDx = DataGridView4.Rows(16).Cells(1).Value
            .rHoofDx = DataGridView4.Rows(16).Cells(2).Value
            .lHoofDy = DataGridView4.Rows(17).Cells(1).Value
            .rHoofDy = DataGridView4.Rows(17).Cells(2).Value
            .LeftSideTransition = DataGridView4.Rows(18).Cells(1).Value
            .RightSideTransition = DataGridView4.Rows(18).Cells(2).Value
            .LeftHalfHoleDiameter = DataGridView4.Rows(19).Cells(1).Value
            .RightHalfHoleDiameter = DataGridView4.Rows(19).Cells(2).Value
            .LeftHalfHoleToSideX = DataGridView4.Rows(20).Cells(1).Value
            .RightHalfHoleToSideX = DataGridView4.Rows(20).Cells(2).Value

            ' The slope text is kept exactly as typed, so showOutSecData can put it back unchanged
            ' when the section is loaded again.
            .iInputed = TopI.Text
            .ixInputed = TopIL.Text
            ' GetTopi parses the raw slope text into Topi and TopXi; SlopeErr comes back True on bad
            ' input, and the save stops before Write.
            OutSectionData.GetTopi(.iInputed, .ixInputed, .Topi, .TopXi, SlopeErr)
            If SlopeErr Then
                MsgBox("顶板横坡或横坡长度输入错误！，截面文件没有保存")
                Exit Sub
            End If
        End With
        ' Reached only when the name, every cell and both slope texts have passed their checks.
        OutSection.Write()
        ' This reloads the folder list; the folder just written to stays chosen.
        GetFileDir()

    End Sub

    ''' <summary>
    ''' The grid and slope boxes are cleared first, so an empty selection leaves a blank form
    ''' instead of the previous section's values.
    ''' </summary>
    Private Sub ComboOutFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboOutFile.SelectedIndexChanged
        Dim lRow As Integer
        For lRow = 0 To 20   '初始化为空
            DataGridView4.Rows(lRow).Cells(1).Value = ""
            DataGridView4.Rows(lRow).Cells(2).Value = ""
        Next lRow

        TopI.Text = ""
        TopIL.Text = ""

        If ComboOutFile.Text = "" Then Exit Sub
        ' OutFile has to be set before the object below is built, because OutSecID reads its text.
        OutFile.Text = ComboOutFile.Text


        Dim OutSection As New OutSectionData(ItemPath, FileDir, OutSecID)
        ' Input fills the object's properties from the file named by ItemPath, FileDir and
        ' OutSecID.
        OutSection.Input()


        showOutSecData(OutSection)
    End Sub

    Private Sub OutFileLookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutFileLookUp.Click
        ' Lists the chosen folder's saved outer sections, the files Save writes, without "_oub.sec".
        ComboOutFile.Items.Clear()
        ' The search pattern is built from ItemPath, FileDir and a fixed folder suffix, so
        ' changing the folder combo changes which files are listed.
        FormDll.Controls.FilesToComboBox(ItemPath & "共用\梁\" & FileDir & "_截面\*_oub.sec", ComboOutFile, False, 8)
    End Sub

    ''' <summary>
    ''' Copies a loaded OutSectionData into the grid and the slope boxes, the reverse of Save's
    ''' copying.
    ''' </summary>
    Private Sub showOutSecData(ByVal OutSection As OutSectionData)
        Dim I As Integer, S As String, X As String
        Dim thisRow As DataGridViewRow
        S = ""
        X = ""
        ' The row and column counts are set again here, so the grid ends up with exactly 21 rows
        ' and one label column plus two value columns, whatever its state was before.
        DataGridView4.RowCount = 21
        For I = 0 To DataGridView4.RowCount - 1
            thisRow = DataGridView4.Rows(I)
            thisRow.Height = 21
        Next

        DataGridView4.AllowUserToAddRows = False
        DataGridView4.AllowUserToDeleteRows = False
        DataGridView4.ColumnCount = 3

        DataGridView4.Rows(0).Cells(0).Value = "一侧顶板宽L"
        DataGridView4.Rows(1).Cells(0).Value = "悬臂总长度La"
        DataGridView4.Rows(2).Cells(0).Value = "悬臂第一段长L1"
        DataGridView4.Rows(3).Cells(0).Value = "悬臂端后浇段长L0"
        DataGridView4.Rows(4).Cells(0).Value = "悬臂端部厚h1"
        DataGridView4.Rows(5).Cells(0).Value = "悬臂中部厚h2"
        DataGridView4.Rows(6).Cells(0).Value = "悬臂根部厚h3"
        DataGridView4.Rows(7).Cells(0).Value = "悬臂端部倒角dx0"
        DataGridView4.Rows(8).Cells(0).Value = "悬臂端部倒角dy0"
        DataGridView4.Rows(9).Cells(0).Value = "悬臂根部倒角dx1"
        DataGridView4.Rows(10).Cells(0).Value = "悬臂根部倒角dy1"
        DataGridView4.Rows(11).Cells(0).Value = "梁底倒角dx2"
        DataGridView4.Rows(12).Cells(0).Value = "梁底倒角dy2"
        DataGridView4.Rows(13).Cells(0).Value = "外腹板斜度i1"
        DataGridView4.Rows(14).Cells(0).Value = "梁底横坡i2"
        DataGridView4.Rows(15).Cells(0).Value = "梁底马蹄高度"
        DataGridView4.Rows(16).Cells(0).Value = "梁底马蹄倒角Dx"
        DataGridView4.Rows(17).Cells(0).Value = "梁底马蹄倒角Dy"
        DataGridView4.Rows(18).Cells(0).Value = "顶板边缘过渡方式"
        DataGridView4.Rows(19).Cells(0).Value = "断水槽直径"
        DataGridView4.Rows(20).Cells(0).Value = "断水槽至悬臂端"

        DataGridView4.Columns(0).ReadOnly = True

        ' Uses the same row-to-property pairing as Save, so a value saved from row i comes back
        ' into row i on the same side.
        With OutSection
            DataGridView4.Rows(0).Cells(1).Value = .LeftL
            DataGridView4.Rows(0).Cells(2).Value = .RightL
            DataGridView4.Rows(1).Cells(1).Value = .LeftD1
            DataGridView4.Rows(1).Cells(2).Value = .RightD1
            DataGridView4.Rows(2).Cells(1).Value = .LeftD2
            DataGridView4.Rows(2).Cells(2).Value = .RightD2
            DataGridView4.Rows(3).Cells(1).Value = .LeftD0
            DataGridView4.Rows(3).Cells(2).Value = .RightD0
            DataGridView4.Rows(4).Cells(1).Value = .LeftH1
            DataGridView4.Rows(4).Cells(2).Value = .RightH1
            DataGridView4.Rows(5).Cells(1).Value = .LeftH2
            DataGridView4.Rows(5).Cells(2).Value = .RightH2
            DataGridView4.Rows(6).Cells(1).Value = .LeftH3
            DataGridView4.Rows(6).Cells(2).Value = .RightH3
            DataGridView4.Rows(7).Cells(1).Value = .LeftSideDx
            DataGridView4.Rows(7).Cells(2).Value = .RightsideDx
            DataGridView4.Rows(8).Cells(1).Value = .LeftSideDy
            DataGridView4.Rows(8).Cells(2).Value = .RightsideDy
            DataGridView4.Rows(9).Cells(1).Value = .LeftDx1
            DataGridView4.Rows(9).Cells(2).Value = .RightDx1
            DataGridView4.Rows(10).Cells(1).Value = .LeftDy1
            DataGridView4.Rows(10).Cells(2).Value = .RightDy1
            DataGridView4.Rows(11).Cells(1).Value = .LeftDx2
            DataGridView4.Rows(11).Cells(2).Value = .RightDx2
            DataGridView4.Rows(12).Cells(1).Value = .LeftDy2
            DataGridView4.Rows(12).Cells(2).Value = .RightDy2
            DataGridView4.Rows(13).Cells(1).Value = .Lefti1
            DataGridView4.Rows(13).Cells(2).Value = .Righti1
            DataGridView4.Rows(14).Cells(1).Value = .Lefti2
            DataGridView4.Rows(14).Cells(2).Value = .Righti2
            DataGridView4.Rows(15).Cells(1).Value = .lHoofH
            DataGridView4.Rows(15).Cells(2).Value = .rHoofH
            DataGridView4.Rows(16).Cells(1).Value = .lHoofDx
            DataGridView4.Rows(16).Cells(2).Value = .rHoofDx
            DataGridView4.Rows(17).Cells(1).Value = .lHoofDy
            DataGridView4.Rows(17).Cells(2).Value = .rHoofDy
            DataGridView4.Rows(18).Cells(1).Value = .LeftSideTransition
            DataGridView4.Rows(18).Cells(2).Value = .RightSideTransition
            DataGridView4.Rows(19).Cells(1).Value = .LeftHalfHoleDiameter
            DataGridView4.Rows(19).Cells(2).Value = .RightHalfHoleDiameter
            DataGridView4.Rows(20).Cells(1).Value = .LeftHalfHoleToSideX
            DataGridView4.Rows(20).Cells(2).Value = .RightHalfHoleToSideX
            ' The slope boxes get back the raw text Save stored, not the parsed Topi and TopXi
            ' values.
            TopI.Text = .iInputed
            TopIL.Text = .ixInputed
        End With
    End Sub

    ''' <summary>
    ''' Deletes the file that Save would write for the name now in OutFile, after the user confirms.
    ''' </summary>
    Private Sub ButtonDel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDel1.Click
        ' The file Save writes: the section named in OutFile, in the chosen section folder.
        fName = New OutSectionData(ItemPath, FileDir, OutSecID).FileName
        Dim Response As MsgBoxResult
        Dim Prompt As String
        Dim Style As Integer
        Dim Title As String
        Prompt = "是否确认删除桥墩数据文件: " & OutFile.Text
        ' DefaultButton2 makes No the default, so pressing Enter on the prompt cancels the delete.
        Style = MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2  ' Define buttons.
        Title = "删除梁的外轮廓截面文件"    ' Define title.
        Response = MsgBox(Prompt, Style, Title)
        If Response = MsgBoxResult.No Then    ' User chose No.
            Exit Sub
        Else
            ' A file that does not exist is skipped without a message, and the folder list is
            ' refreshed either way.
            If FileIO.FileSystem.FileExists(fName) Then
                FileIO.FileSystem.DeleteFile(fName)
            End If
            ' Only the folder list is reloaded; the grid still shows the deleted section's values
            ' until another section is picked.
            GetFileDir()
        End If
    End Sub

End Class
