''' <summary>
''' Declares a public class named Site that has no members, fields or behavior.
''' </summary>
Public Class Site
End Class
