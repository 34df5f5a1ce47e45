' Holds one OleDb connection and command shared by the program. OleDbOpen builds the connection
' string from DbPath and DbName, opens the connection and binds DbCmd to it; DbCmd can be used
' only after that, and OleDbClose closes the connection again.
Imports System.Data.OleDb.OleDbConnection

Module modOpenClose

    Public DbCmd As New OleDb.OleDbCommand
    Private DbConn As New OleDb.OleDbConnection


    Public Sub OleDbOpen()

        On Error GoTo OleDbOpen_error

        DbConn.ConnectionString = OpenAccConnStr(DbPath & DbName)

        DbConn.Open()

        DbCmd.Connection = DbConn

        Exit Sub
' Rethrows the failure as a .NET exception, so an open error reaches whoever called OleDbOpen.
OleDbOpen_error:
        Throw Err.GetException()
    End Sub

    Public Sub OleDbClose()

        DbConn.Close()

    End Sub

End Module
