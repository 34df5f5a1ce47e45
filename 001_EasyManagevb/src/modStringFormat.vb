''' <summary>
''' Converts a value to text; when ToString fails, as it does on Nothing, it returns an empty
''' string.
''' </summary>
Module modStringFormat

    Public Function StringCheck(ByVal Value As String)

        On Error GoTo Error_StringCheck

        StringCheck = Value.ToString

        Exit Function
Error_StringCheck:

        StringCheck = ""

    End Function

End Module
