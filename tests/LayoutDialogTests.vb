''' <summary>
''' Opens each of four layout dialogs without a project and checks that it shows with controls,
''' disposing each one in turn.
''' </summary>
Public Class LayoutDialogTests
    <Fact>
    Public Sub LayoutScreensOpen()
        For Each F As Form In {CType(New 箱梁纵向(), Form), New 腹板尺寸(), New 预留孔洞(), New 横隔板输入()}
            Using F
                F.Show()
                Assert.True(F.Visible)
                Assert.NotEmpty(F.Controls)
            End Using
        Next
    End Sub
End Class
