''' <summary>
''' Declares no members, so it adds no behavior of its own.
''' </summary>
Public Class ifBase
End Class
