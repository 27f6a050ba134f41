''' <summary>
''' Declares an empty class that has no members or behavior.
''' </summary>
Public Class test
End Class
