''' <summary>
''' Declares a public class that has no fields, properties or methods.
''' </summary>
Public Class 箱梁纵向


End Class
