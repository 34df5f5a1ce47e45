''' <summary>
''' Builds the Jet OLE DB connection string for the given database file, with the password taken
''' from DeCrypt.
''' </summary>
Module modOpenAccConnStr

    Public Function OpenAccConnStr(ByRef Catalog As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;" & _
               "Data Source=" & Catalog & ";" & _
               "Jet OLEDB:database password=" & DeCrypt("")


    End Function

End Module
