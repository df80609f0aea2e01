''' <summary>
''' Drives the 箱梁内腔 dialog against a temporary project: saving a section under a name, listing and
''' reloading it in a new dialog, refusing bad input, and editing the grid through its context menu.
''' The box count picked in ComboBoxNum sets how many grid rows exist, so it is chosen before any
''' cells are typed. Message boxes are answered and counted through Answering, and the menu actions
''' pass data through the shared clipboard.
''' </summary>
Public Class InnerDialogTests
    Private Shared Function Grid(ByVal F As 箱梁内腔) As Object(,)
        Dim G As DataGridView = F.DataGridView1
        Dim Values(G.Rows.Count - 1, G.ColumnCount - 1) As Object
        For r As Integer = 0 To G.Rows.Count - 1
            For c As Integer = 0 To G.ColumnCount - 1
                Values(r, c) = G.Rows(r).Cells(c).Value
            Next
        Next
        Return Values
    End Function

    <Fact>
    Public Sub SavedSectionIsListedOnOpeningAndLoadsBack()
        Using P As New Project()
            Using F As New 箱梁内腔(P.ItemPath)
                F.Show()
                ' Index 2 gives two rows, and after reloading the box count reads back as "2".
                F.ComboBoxNum.SelectedIndex = 2
                Assert.Equal(2, F.DataGridView1.Rows.Count)
                For r As Integer = 0 To 1
                    For c As Integer = 1 To 10
                        ' Each cell gets r × 10 + c, so row 1 column 8 holds 18 and row 0 column
                        ' 10 holds 10.
                        F.DataGridView1.Rows(r).Cells(c).Value = CStr(r * 10 + c)
                    Next
                Next
                F.TextBdx.Text = "0.3" : F.TextBdy.Text = "0.2" : F.TextBh.Text = "0.25"
                F.InFile.Text = "N1"
                F.ButtonSaveInFile.PerformClick()
                Assert.Equal(New Object() {"N1"}, F.ComboInFile.Items.Cast(Of Object)().ToArray())
            End Using
            ' A new dialog fills its file list from the files on disk, not from the first dialog's
            ' list.
            Using F As New 箱梁内腔(P.ItemPath)
                F.Show()
                Assert.Equal(New Object() {"N1"}, F.ComboInFile.Items.Cast(Of Object)().ToArray())
                F.ComboInFile.SelectedIndex = 0
                Assert.Equal("N1", F.InFile.Text)
                Assert.Equal("2", F.ComboBoxNum.Text)
                Assert.Equal("0.3", F.TextBdx.Text)
                Assert.Equal("0.2", F.TextBdy.Text)
                Assert.Equal("0.25", F.TextBh.Text)
                Assert.Equal(18.0, CDbl(F.DataGridView1.Rows(1).Cells(8).Value))
                Assert.Equal(10.0, CDbl(F.DataGridView1.Rows(0).Cells(10).Value))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Each row spoils one input: no name, no box count chosen, a typed count, a width with a unit,
    ''' or a non-number in the grid.
    ''' </summary>
    <Theory>
    <InlineData("", 1, Nothing, "0.3", "0.6")>
    <InlineData("N2", -1, Nothing, "0.3", "0.6")>
    <InlineData("N2", 2, "6", "0.3", "0.6")>
    <InlineData("N2", 2, Nothing, "0.3m", "0.6")>
    <InlineData("N2", 2, Nothing, "0.3", "x")>
    Public Sub BadInputOnlyGivesItsMessage(ByVal Name As String, ByVal Boxes As Integer, ByVal Typed As String, ByVal Bdx As String, ByVal Cell As String)
        Using P As New Project(), F As New 箱梁内腔(P.ItemPath)
            F.Show()
            F.ComboBoxNum.SelectedIndex = Boxes
            If Typed IsNot Nothing Then F.ComboBoxNum.Text = Typed
            F.TextBdx.Text = Bdx
            ' With no count chosen there may be no row to type into.
            If F.DataGridView1.Rows.Count > 0 Then F.DataGridView1.Rows(0).Cells(1).Value = Cell
            F.InFile.Text = Name
            ' Exactly one message must open, and nothing may be written to the beam's section
            ' folder.
            Assert.Equal(1, Answering(Sub() F.ButtonSaveInFile.PerformClick()))
            Assert.Empty(Directory.GetFiles(Path.Combine(P.Root, "共用", "梁", "B1_截面")))
        End Using
    End Sub

    <Fact>
    Public Sub GridMenuEditsTheGrid()
        Using P As New Project(), F As New 箱梁内腔(P.ItemPath)
            F.Show()
            Dim G As DataGridView = F.DataGridView1
            Assert.Same(F.ContextMenuStrip1, G.ContextMenuStrip)
            F.ComboBoxNum.SelectedIndex = 2
            G.Rows(0).Cells(1).Value = "a" : G.Rows(1).Cells(1).Value = "b" : G.Rows(1).Cells(2).Value = "c"
            ' Opening the menu as a right-click does lets its items find the grid as their source
            ' control.
            RightClick(G)
            Dim Click = Sub(Item As ToolStripMenuItem) Item.PerformClick()

            G.CurrentCell = G.Rows(0).Cells(1)
            ' Copy column 1 and then clear it; pasting at column 3 later writes both copied values
            ' there.
            Click(F.复制当前列ToolStripMenuItem)
            Click(F.清除当前列ToolStripMenuItem)
            Assert.Null(G.Rows(1).Cells(1).Value)
            G.CurrentCell = G.Rows(0).Cells(3)
            Click(F.粘贴当前列ToolStripMenuItem)
            Assert.Equal({"a", "b"}, {G.Rows(0).Cells(3).Value, G.Rows(1).Cells(3).Value})

            ' Cutting all empties the grid, and pasting at the first cell restores columns 2 and
            ' 3.
            Click(F.全部剪切ToolStripMenuItem)
            Assert.Null(G.Rows(1).Cells(3).Value)
            Assert.Equal("", Trim(CStr(G.Rows(1).Cells(2).Value)))
            G.CurrentCell = G.Rows(0).Cells(0)
            Click(F.粘贴ToolStripMenuItem)
            Assert.Equal("c", G.Rows(1).Cells(2).Value)
            Assert.Equal("b", G.Rows(1).Cells(3).Value)

            Clipboard.Clear()
            Click(F.全部复制ToolStripMenuItem)
            ' The copied second row starts with its label "2" in column 0, followed by the empty
            ' column 1.
            Assert.Contains("2" & vbTab & vbTab & "c" & vbTab & "b", Clipboard.GetText())
            Click(F.全部删除ToolStripMenuItem)
            Assert.Null(G.Rows(1).Cells(2).Value)
            ' Pasting puts the rows back so the row edits below have data to move.
            Click(F.粘贴ToolStripMenuItem)

            G.CurrentCell = G.Rows(1).Cells(1)
            ' Inserting at row 1 adds an empty row and pushes the filled row down to row 2;
            ' deleting the selected row brings it back.
            Click(F.插入一行ToolStripMenuItem)
            Assert.Equal(3, G.Rows.Count)
            Assert.Null(G.Rows(1).Cells(2).Value)
            Assert.Equal("c", G.Rows(2).Cells(2).Value)
            G.ClearSelection()
            G.Rows(1).Cells(1).Selected = True
            Click(F.删除ToolStripMenuItem)
            Assert.Equal(2, G.Rows.Count)
            Assert.Equal("c", G.Rows(1).Cells(2).Value)
        End Using
    End Sub
End Class
