Option Explicit On

Public Class TableOfContentsEntry
    Public EntryText As String, Indent As Byte, PageNumber As Integer

    Public Overrides Function ToString() As String
        ' Indent is clamped to 1-10; level 3 gives 10 spaces.
        Dim sIndent As String = Space(5 * (System.Math.Min(System.Math.Max(1, CInt(Indent)), 10) - 1)) '  limits to 10 levels (indent in steps of 5, none at level 1)
        Return sIndent + Me.EntryText
    End Function

End Class
