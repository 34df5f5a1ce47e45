' Lets the user permanently delete rows dated before a chosen date from one of three tables,
' picked by radio button. Load asks for confirmation, then calls OleDbOpen and checks rbLedger,
' whose CheckedChanged handler calls SetFormTitle to fill the table, date-column and help fields.
' btnDelete_Click reads those fields to count, confirm, delete and report, all through the shared
' DbCmd. Closing the form calls OleDbClose.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Public Class frmDeleteRecords
    ''' <summary>
    ''' DateName, TableName and F1Enum always change together in SetFormTitle, so they describe
    ''' whichever radio button was last checked.
    ''' </summary>
    Dim DateName As String
    Dim F1Enum As modEnums.F1Utilities
    Dim TableName As String
    Private Sub frmDeleteRecords_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Response As MsgBoxResult
        Response = MsgBox("Warning: Deleting records PERMANENTLY removes these records. If you're unsure about removing some of " & _
                            "these records, you can (in Utilities) SAVE DATABASE first, DELETE RECORDS and then RESTORE " & _
                            "DATABASE at a later date (when you discover you removed too many records)." & vbCrLf & vbCrLf & _
                            "Are you sure you want to continue with deleting these records?", _
                             MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete Records")
        If Response = MsgBoxResult.No Then
            Me.Close()
            Exit Sub
        End If

        OleDbOpen()
        ' Checking rbLedger gives the fields their starting values through
        ' rbLedger_CheckedChanged.
        rbLedger.Checked = True
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnDelete, "Click to Delete")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        OleDbClose()
    End Sub
    Private Sub btnDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.Click
        Dim rowsbefore As Integer
        Dim records As Integer
        Dim rowsafter As Integer
        Dim sql As String
        Dim sqlWhere As String
        Dim td As New clsTableBuilderSelect
        Dim tdWhere As New clsTableBuilderWhere
        td.AddField("count(*)")
        ' The where-less count query is kept in sql, so the same text can count all rows before
        ' and after the delete.
        sql = td.ToString(TableName)

        ' The comparison is strictly less than, so rows dated exactly on the entered date are
        ' kept.
        tdWhere.DateLiteral(DateName, ucDate.strDate, "<")
        sqlWhere = tdWhere.ToString

        ' This counts only the rows the delete will remove.
        DbCmd.CommandText = sql & sqlWhere
        records = CInt(DbCmd.ExecuteScalar())
        If records = 0 Then
            MsgBox("Warning: zero records will be deleted using the date you entered.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Warning: " & records & " record(s) will be deleted. Continue with Delete?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' sql still has no where clause, so this is the table's full row count.
        DbCmd.CommandText = sql
        rowsbefore = CInt(DbCmd.ExecuteScalar())

        ' The delete reuses sqlWhere, so it removes the same rows that were counted and confirmed.
        DbCmd.CommandText = "Delete * from " & TableName & sqlWhere

        ' ExecuteNonQuery returns the number of rows removed.
        records = DbCmd.ExecuteNonQuery

        DbCmd.CommandText = sql
        rowsafter = CInt(DbCmd.ExecuteScalar())

        ' The pad widths offset the label lengths so the numbers line up: 19+10, 17+12 and 16+13
        ' all give 29 characters.
        MsgBox("Beginning records -" & rowsbefore.ToString.PadLeft(10) _
                    & vbLf & vbLf & "Deleted records -" & records.ToString.PadLeft(12) _
                    & vbLf & vbLf & "Ending records -" & rowsafter.ToString.PadLeft(13))

    End Sub
    Private Sub ucDate_DateChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucDate.DateChange
        ' With no date entered the button is hidden, so the delete cannot run without a cutoff.
        btnDelete.Visible = ucDate.strDate.Length > 0
    End Sub

    Private Sub frmDeleteRecords_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1Enum is converted to Short for the call to DoF1.
            DoF1("5", CType(F1Enum, Short))
        End If
    End Sub

    Private Sub rbLedger_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLedger.CheckedChanged
        If rbLedger.Checked Then
            SetFormTitle(CType(sender, RadioButton), "ExpenseDate", "tblLedger", F1Utilities.DeleteRecords)
        End If
    End Sub

    Private Sub rbRent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRent.CheckedChanged
        If rbRent.Checked Then
            SetFormTitle(CType(sender, RadioButton), "PaidDate", "tblRents", F1Utilities.DeleteRecords)
        End If
    End Sub

    Private Sub rbTenant_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTenant.CheckedChanged
        If rbTenant.Checked Then
            SetFormTitle(CType(sender, RadioButton), "MovedOut", "tblMovedOut", F1Utilities.DeleteRecords)
        End If
    End Sub
    ''' <summary>
    ''' Sets the title from the button's caption and stores the table, date column and help value
    ''' used later.
    ''' </summary>
    Private Sub SetFormTitle(ByVal rb As RadioButton, ByVal FieldName As String, ByVal tblName As String, ByVal DeleteEnum As modEnums.F1Utilities)
        Me.Text = "Delete " & rb.Text & " Records"
        DateName = FieldName
        TableName = tblName
        F1Enum = DeleteEnum
    End Sub

End Class
