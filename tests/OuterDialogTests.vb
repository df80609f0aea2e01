''' <summary>
''' Drives the 箱梁横断面 dialog against a temporary project: typing a section, then saving, listing,
''' reloading and deleting it, and rejecting bad input. Type fills all 21 grid rows with values that
''' differ by row, so a reload shows whether each value came back. Saves land in the B1 beam's
''' section folder, which the failure cases check stays empty. Message boxes are counted and
''' answered through Answering.
''' </summary>
Public Class OuterDialogTests
    Private Shared Function Cell(ByVal F As 箱梁横断面, ByVal Row As Integer, ByVal Col As Integer) As Object
        Return F.DataGridView4.Rows(Row).Cells(Col).Value
    End Function

    ''' <summary>
    ''' Fills rows 0 to 20, with column 1 set to row + 1 and column 2 set to row + 0.5, so no two
    ''' cells share a value.
    ''' </summary>
    Private Shared Sub Type(ByVal F As 箱梁横断面, ByVal Name As String, ByVal Slopes As String, ByVal Lengths As String)
        For Row As Integer = 0 To 20
            F.DataGridView4.Rows(Row).Cells(1).Value = CStr(Row + 1)
            F.DataGridView4.Rows(Row).Cells(2).Value = CStr(Row + 0.5)
        Next
        F.TopI.Text = Slopes
        F.TopIL.Text = Lengths
        F.OutFile.Text = Name
    End Sub

    <Fact>
    Public Sub SavedSectionIsListedShownAndDeleted()
        Using P As New Project(), F As New 箱梁横断面(P.ItemPath)
            F.Show()
            Assert.Equal("B1", F.ComboBoxDir.Text)
            Assert.Equal("悬臂总长度La", Cell(F, 1, 0))
            Assert.Equal("断水槽至悬臂端", Cell(F, 20, 0))
            Type(F, "S1", "0.02,-0.02", "6,6")
            F.ButtonSaveOutFile.PerformClick()
            Dim Saved As String = Path.Combine(P.Root, "共用", "梁", "B1_截面", "S1_oub.sec")
            Assert.True(File.Exists(Saved))

            ' Lookup rebuilds the list from disk; clearing the name first shows that selecting an
            ' entry refills it.
            F.OutFileLookUp.PerformClick()
            Assert.Equal(New Object() {"S1"}, F.ComboOutFile.Items.Cast(Of Object)().ToArray())
            F.OutFile.Text = ""
            F.ComboOutFile.SelectedIndex = 0
            Assert.Equal("S1", F.OutFile.Text)
            For Row As Integer = 0 To 20
                ' The saved left and right values come back; row 18 is the whole-number transition type.
                Assert.Equal(Row + 1.0, CDbl(Cell(F, Row, 1)))
                Assert.Equal(If(Row = 18, 18.0, Row + 0.5), CDbl(Cell(F, Row, 2)))
            Next
            Assert.Equal("0.02,-0.02", F.TopI.Text)
            Assert.Equal("6,6", F.TopIL.Text)

            ' Deleting asks exactly once, and answering Yes removes the file.
            Assert.Equal(1, Answering(Sub() F.ButtonDel1.PerformClick(), DialogResult.Yes))
            Assert.False(File.Exists(Saved))
        End Using
    End Sub

    <Fact>
    Public Sub OpeningCreatesTheSectionFolder()
        Dim Root As String = Path.Combine(Path.GetTempPath(), "bs" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Root)
        ' The root ends in a slash and holds no beam folders, so the section folder is created
        ' while the folder list stays empty.
        Using F As New 箱梁横断面(Root & "/")
            F.Show()
            Assert.True(Directory.Exists(Path.Combine(Root, "箱梁截面")))
            Assert.Equal(0, F.ComboBoxDir.Items.Count)
        End Using
        Directory.Delete(Root, True)
    End Sub

    ''' <summary>
    ''' Each row spoils one input: no name, one length for two slopes, a non-number slope, or a
    ''' width with a unit.
    ''' </summary>
    <Theory>
    <InlineData("", "0.02,-0.02", "6,6", "6")>
    <InlineData("S2", "0.02,-0.02", "6", "6")>
    <InlineData("S2", "0.02,x", "6,6", "6")>
    <InlineData("S2", "0.02,-0.02", "6,6", "6m")>
    Public Sub BadInputOnlyGivesItsMessage(ByVal Name As String, ByVal Slopes As String, ByVal Lengths As String, ByVal Width As String)
        Using P As New Project(), F As New 箱梁横断面(P.ItemPath)
            F.Show()
            Type(F, Name, Slopes, Lengths)
            F.DataGridView4.Rows(0).Cells(1).Value = Width
            Assert.Equal(1, Answering(Sub() F.ButtonSaveOutFile.PerformClick()))
            Assert.Empty(Directory.GetFiles(Path.Combine(P.Root, "共用", "梁", "B1_截面")))
        End Using
    End Sub
End Class
