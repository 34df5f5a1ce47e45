' Creates a new ADODB connection into conn and opens the given Jet database file with it.
Imports ADODB

Module modOpenAccDb

    Public Sub OpenAccDb(ByRef mdb As String, ByRef conn As Connection)

        conn = New Connection

        conn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mdb)

    End Sub


End Module
