''' <summary>
''' Copies the rows of the qryExport query into tblExport of a fresh Export.mdb. ExportMdbPrep runs
''' the select on the shared DbCmd and returns the open reader, which the caller then passes to
''' ExportMdb.
''' </summary>
Module modFinalExport

#Region "FinePrint Export"
    Public Function ExportMdbPrep(ByVal ToWhere As String) As OleDb.OleDbDataReader
        Dim Select1 As New clsTableBuilderSelect
        Select1.AddField("*")

        ' ToWhere is appended as it is, so it must be empty or a whole clause with its own leading
        ' space.
        DbCmd.CommandText = Select1.ToString("qryExport") & ToWhere
        Return DbCmd.ExecuteReader
    End Function

    Public Function ExportMdb(ByVal dr As OleDb.OleDbDataReader, ByRef Count As Short) As String
        Dim dc As Short
        Dim dbConn As New ADODB.Connection
        Dim dbRs As New ADODB.Recordset

        Dim SaveFolder As String = SettingGet(conKeyLocate)

        Dim BaseFilename As String = SaveFolder & "Export.mdb"
        Dim NewFilename As String = System.AppDomain.CurrentDomain.BaseDirectory & "Export.mdb"
        ' The template in the configured folder is copied into the program folder, and only that
        ' copy is written to and returned.
        FileCopy(BaseFilename, NewFilename)
        OpenAccDb(NewFilename, dbConn)
        OpenAccRS("tblExport", dbRs, dbConn)

        With dbRs
            Do While dr.Read
                .AddNew()
                For dc = 0 To (dr.FieldCount - 1)
                    ' Fields are matched by position, so the query's columns must follow
                    ' tblExport's order; empty values are skipped and the field is left unset.
                    If dr(dc).ToString.Length > 0 Then .Fields(dc).Value = dr(dc)
                Next
                .Update()
                ' Count is only added to here, so the caller sets its starting value.
                Count += 1
            Loop
        End With
        dbRs.Close()
        dbConn.Close()
        Return NewFilename
    End Function

#End Region

End Module
