''' <summary>
''' Drives the effective-width form on a fresh Project. The form loads the two default tables into
''' DataGridView1 and DataGridView2 and saves and renews them through ValidWidth. It also prints a
''' drawing as LINE and PLINE text to the console and copies columns between the grids through its
''' menu.
''' </summary>
Public Class WidthDialogTests
    Private Shared Function Points(ByVal G As DataGridView) As Integer
        ' Counts filled rows only: the new-row placeholder and rows without a value in column 1
        ' are left out.
        Return G.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow AndAlso r.Cells(1).Value IsNot Nothing)
    End Function

    <Fact>
    Public Sub ShowsSavesAndRenewsTheTables()
        Using P As New Project(), F As New 有效宽度曲线图(P.ItemPath)
            F.Show()
            ' The fresh tables hold 21 points in the first grid and 25 in the second, and row 20
            ' is the last of the first.
            Assert.Equal(21, Points(F.DataGridView1))
            Assert.Equal(25, Points(F.DataGridView2))
            Assert.Equal(0.247, CDbl(F.DataGridView1.Rows(20).Cells(2).Value))
            F.DataGridView1.Rows(20).Cells(2).Value = "0.25"
            F.ButtonSave.PerformClick()
            Dim Stored As New ValidWidth(P.ItemPath)
            Stored.Input()
            Assert.Equal(21, Stored.Pf.Count)
            Assert.Equal(0.25, Stored.Pf.P(20))
            Assert.Equal(0.148, Stored.Ps.P(24))

            ' Renew puts 0.247 back in both the grid and the stored file, undoing the saved 0.25.
            F.ButtonRenew.PerformClick()
            Assert.Equal(0.247, CDbl(F.DataGridView1.Rows(20).Cells(2).Value))
            Stored.Input()
            Assert.Equal(0.247, Stored.Pf.P(20))
        End Using
    End Sub

    <Fact>
    Public Sub DrawingPrintsTheGridAndBothCurves()
        Using P As New Project(), F As New 有效宽度曲线图(P.ItemPath), Out As New StringWriter()
            F.Show()
            Dim Before As TextWriter = Console.Out
            Console.SetOut(Out)
            Try
                F.ButtonDwg.PerformClick()
            Finally
                Console.SetOut(Before)
            End Try
            ' The console output is read back in lines: 36 LINE commands and one PLINE per table,
            ' named WideLine with its point count, the first starting at 1.000,0.050.
            Dim Lines() As String = Out.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(36, Lines.Count(Function(l) l.StartsWith("LINE ")))
            Assert.Equal({"PLINE WideLine 21", "PLINE WideLine 25"},
                         Lines.Where(Function(l) l.StartsWith("PLINE")).Select(Function(l) String.Join(" ", l.Split(" "c).Take(3))))
            Assert.Contains("PLINE WideLine 21 1.000,0.050 ", Lines.First(Function(l) l.StartsWith("PLINE")))
        End Using
    End Sub

    <Fact>
    Public Sub GridMenuServesBothGrids()
        Using P As New Project(), F As New 有效宽度曲线图(P.ItemPath)
            F.Show()
            ' Copying column 2 of the 25-row second grid and pasting it at the top of the first
            ' makes the first grid 25 rows long, with 0.148 now in its row 24.
            RightClick(F.DataGridView2)
            F.DataGridView2.CurrentCell = F.DataGridView2.Rows(0).Cells(2)
            F.复制当前列ToolStripMenuItem.PerformClick()
            RightClick(F.DataGridView1)
            F.DataGridView1.CurrentCell = F.DataGridView1.Rows(0).Cells(2)
            F.粘贴当前列ToolStripMenuItem.PerformClick()
            Assert.Equal("0.148", F.DataGridView1.Rows(24).Cells(2).Value)
            Assert.Equal(25, FormDll.Edit.GetEffectiveRowCount(F.DataGridView1))
        End Using
    End Sub
End Class
