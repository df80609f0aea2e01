''' <summary>
''' Declares a public class that has no members, state or behaviour.
''' </summary>
Public Class 横隔板输入

End Class
