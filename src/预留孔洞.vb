''' <summary>
''' 预留孔洞
''' </summary>
Public Class 预留孔洞

End Class
