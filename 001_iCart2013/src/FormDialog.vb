''' <summary>
''' Declares a class with no members, so it adds no behavior of its own.
''' </summary>
Public Class FormDialog

End Class
