''' <summary>
''' Edits two point tables of a ValidWidth object for the item at ItemPath: Pf in DataGridView1 and
''' Ps in DataGridView2, each row holding a row number, a bi_Li value and a P value. On load,
''' PutData reads the stored tables, substitutes the defaults from NewPf or NewPs for any empty one,
''' and fills the grids. Save builds a fresh ValidWidth from the grid rows and writes it. Drawing
''' saves first and reloads before calling Drawing, while renew writes defaults and then refills the
''' grids. The context menu hands grid editing to FormDll.Edit for whichever grid opened it, with a
''' hidden RichTextBox serving as the paste buffer.
''' </summary>
Public Class 有效宽度曲线图

    ''' <summary>
    ''' Every ValidWidth built in this form uses this path, so load, save, draw and renew all
    ''' address the same stored data.
    ''' </summary>
    Dim ItemPath As String
    Public Sub New(ByVal ItemPath As String)
        Me.ItemPath = ItemPath
        InitializeComponent()
    End Sub
    Private Sub 截面有效宽度_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The RichTextBox only buffers clipboard text for the paste menu items, so it never needs
        ' to be seen.
        RichTextBox1.Visible = False
        PutData()
    End Sub
    Sub PutData()
        Dim ValiWidth As New ValidWidth(ItemPath)
        Dim i As Integer
        ValiWidth.Input()
        ' Defaults created here are only shown in the grids; they are stored only when Save or
        ' renew writes them.
        If ValiWidth.Pf.Count = 0 Then
            ValiWidth.NewPf()
        End If
        If ValiWidth.Ps.Count = 0 Then
            ValiWidth.NewPs()
        End If

        '图角度曲线
        FormDll.Edit.Clear(DataGridView1)
        With ValiWidth
            If .Pf.Count > 0 Then
                ' RowCount counts the new-record row, so it takes one more than the points.
                DataGridView1.RowCount = .Pf.Count + 1
                For i = 0 To .Pf.Count - 1
                    ' Column 0 holds a 1-based number, so point index 0 shows as 1; Save reads
                    ' only columns 1 and 2.
                    DataGridView1.Rows(i).Cells(0).Value = i + 1
                    DataGridView1.Rows(i).Cells(1).Value = .Pf.bi_Li(i)
                    DataGridView1.Rows(i).Cells(2).Value = .Pf.P(i)
                Next
            End If
        End With
        With ValiWidth
            If .Ps.Count > 0 Then
                DataGridView2.RowCount = .Ps.Count + 1
                For i = 0 To .Ps.Count - 1
                    DataGridView2.Rows(i).Cells(0).Value = i + 1
                    DataGridView2.Rows(i).Cells(1).Value = .Ps.bi_Li(i)
                    DataGridView2.Rows(i).Cells(2).Value = .Ps.P(i)
                Next
            End If
        End With
    End Sub
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Save()
    End Sub
    Private Sub Save()
        Dim ValiWidth As New ValidWidth(ItemPath)
        Dim i As Integer
        With ValiWidth
            ' The arrays are sized from this count, so with three counted rows, indices 0 to 2 are
            ' filled from rows 0 to 2.
            .Pf.Count = FormDll.Edit.GetEffectiveRowCount(DataGridView1)
            If .Pf.Count > 0 Then
                ' ReDim without Preserve starts empty arrays of exactly Count entries, so no
                ' earlier values carry over.
                ReDim .Pf.bi_Li(.Pf.Count - 1)
                ReDim .Pf.P(.Pf.Count - 1)
                For i = 0 To .Pf.Count - 1
                    .Pf.bi_Li(i) = DataGridView1.Rows.Item(i).Cells(1).Value
                    .Pf.P(i) = DataGridView1.Rows.Item(i).Cells(2).Value
                Next
            End If
        End With
        With ValiWidth
            .Ps.Count = FormDll.Edit.GetEffectiveRowCount(DataGridView2)
            If .Ps.Count > 0 Then
                ReDim .Ps.bi_Li(.Ps.Count - 1)
                ReDim .Ps.P(.Ps.Count - 1)
                For i = 0 To .Ps.Count - 1
                    .Ps.bi_Li(i) = DataGridView2.Rows.Item(i).Cells(1).Value
                    .Ps.P(i) = DataGridView2.Rows.Item(i).Cells(2).Value
                Next
            End If
        End With
        ' Both tables are written in one call, so Pf and Ps are always stored together.
        ValiWidth.Write()
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

    Private Sub ButtonDwg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDwg.Click
        ' Save runs first so that Input on a new object reads back exactly what the grids held
        ' before Drawing.
        Save()
        Dim width As New ValidWidth(ItemPath)
        width.Input()
        width.Drawing()
    End Sub

    Private Sub ButtonRenew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRenew.Click
        ' No Input is called, so the stored tables are replaced by defaults outright; PutData then
        ' shows what was written.
        Dim validWidth As New ValidWidth(ItemPath)
        validWidth.NewPf()
        validWidth.NewPs()
        validWidth.Write()
        PutData()
    End Sub

    Private Sub 粘贴ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem.Click
        ' The buffer is emptied first so that only the clipboard text reaches the paste routine.
        RichTextBox1.Text = ""
        RichTextBox1.Paste()
        FormDll.Edit.DataGridViewPaste(ContextMenuStrip1.SourceControl, RichTextBox1.Text, Nothing)
    End Sub

    Private Sub 删除ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem.Click
        FormDll.Edit.DeleteSelectedRows(ContextMenuStrip1.SourceControl)
    End Sub

    Private Sub 插入一行ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 插入一行ToolStripMenuItem.Click
        FormDll.Edit.InsertOneRow(ContextMenuStrip1.SourceControl, Nothing)
    End Sub

    Private Sub 全部删除ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部删除ToolStripMenuItem.Click
        FormDll.Edit.Clear(ContextMenuStrip1.SourceControl)
    End Sub

    Private Sub 全部复制ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部复制ToolStripMenuItem.Click
        FormDll.Edit.DataGridViewCopy(ContextMenuStrip1.SourceControl, True)
    End Sub

    Private Sub 全部剪切ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部剪切ToolStripMenuItem.Click
        ' Cut is a copy of all rows followed by clearing the same grid.
        FormDll.Edit.DataGridViewCopy(ContextMenuStrip1.SourceControl, True)
        FormDll.Edit.Clear(ContextMenuStrip1.SourceControl)
    End Sub

    Private Sub 清除当前列ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清除当前列ToolStripMenuItem.Click
        FormDll.Edit.ClearThisColumn(ContextMenuStrip1.SourceControl)
    End Sub

    Private Sub 复制当前列ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制当前列ToolStripMenuItem.Click
        FormDll.Edit.CopyThisColumn(ContextMenuStrip1.SourceControl, False)
    End Sub

    Private Sub 粘贴当前列ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴当前列ToolStripMenuItem.Click
        ' Any error in these steps is skipped, so a failed paste leaves the column as far as it
        ' got, with no message.
        On Error Resume Next
        RichTextBox1.Text = ""
        RichTextBox1.Paste()
        FormDll.Edit.PasteThisColumn(ContextMenuStrip1.SourceControl, RichTextBox1.Text)
    End Sub
End Class
