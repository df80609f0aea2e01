''' <summary>Runs code that may open modal message boxes and answers each one as it opens.</summary>
Public Module Messages
    ''' <summary>Returns how many message boxes opened while Action ran.</summary>
    Public Function Answering(ByVal Action As Action, Optional ByVal Reply As DialogResult = DialogResult.OK) As Integer
        Dim Handled As New HashSet(Of Form)
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick, Sub()
                                    For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If F.GetType().Name = "MessageBoxForm" AndAlso Handled.Add(F) Then F.DialogResult = Reply
                                    Next
                                End Sub
        Closer.Start()
        Try
            Action()
        Finally
            Closer.Dispose()
        End Try
        Return Handled.Count
    End Function

    ''' <summary>Opens a control's context menu as a right-click does (WM_CONTEXTMENU), so the menu knows its SourceControl.</summary>
    Public Sub RightClick(ByVal C As Control)
        Dim M As Message = Message.Create(C.Handle, &H7B, C.Handle, New IntPtr(-1))
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, New Object() {M})
    End Sub
End Module
