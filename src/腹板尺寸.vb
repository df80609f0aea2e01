''' <summary>
''' Subscribes an empty handler to the base class's Load event, so loading runs no code of its own.
''' </summary>
Public Class 腹板尺寸
    Private Sub 腹板尺寸_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
