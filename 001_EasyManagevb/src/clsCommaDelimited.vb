''' <summary>
''' Joins added fields with commas, adding no comma before the first one; ToString returns the
''' joined text, or an empty string if nothing was added.
''' </summary>
Public Class clsCommaDelimited
    Private mDelim As String = ""
    Private sb As New System.Text.StringBuilder
    Public Sub AddField(ByVal sss As String)
        sb.Append(mDelim)
        sb.Append(sss)
        mDelim = ","
    End Sub
    Public Overrides Function ToString() As String
        Return sb.ToString()
    End Function
End Class
