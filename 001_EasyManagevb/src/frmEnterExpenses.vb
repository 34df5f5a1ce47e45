Option Explicit On
Imports System.Data.OleDb

Public Class frmEnterExpenses
    Inherits System.Windows.Forms.Form

    Private Const conTableName As String = "XXX"
    ''' <summary>
    ''' Declared but not referenced anywhere in this form; inserts and deletes go through DbCmd
    ''' instead.
    ''' </summary>
    Private da As New OleDbDataAdapter
    ''' <summary>
    ''' The table takes the constant as its name so that the grid style below, mapped by the same
    ''' name, applies to it.
    ''' </summary>
    Private dt As New DataTable(conTableName)
    Private ds As New DataSet
    Private flgDelete As Boolean = False
    ''' <summary>
    ''' Grid row picked by the last click on a cell, or -1 before any pick; Modify, Repeat and
    ''' Delete all read the row at this index.
    ''' </summary>
    Private SelectedIdx As Integer = -1
    Private ts As New DataGridTableStyle

    Private Sub frmEnterExpenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnEnter.Top = btnExit.Top

        ' The table's columns must exist before the table is added to the set and the grid is
        ' bound to it.
        MakeTableExpensesOut(dt, ts, False)
        ds.Tables.Add(dt)

        ts.MappingName = conTableName
        DataGrid1.TableStyles.Add(ts)
        DataGrid1.DataSource = ds.Tables(0)

        ' The connection opened here stays open for the life of the form and is closed in the
        ' Closing handler.
        OleDbOpen()
        LoadProperties(cmboProperty, False)
        LoadCategories(cmboCategory, False)

        NewExpense()

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")
        ToolTip1.SetToolTip(btnDelete, "Click to Delete")
        ToolTip1.SetToolTip(btnModify, "Click to Modify")
        ToolTip1.SetToolTip(DataGrid1, "Click a row to select it for Modify or Delete")
    End Sub
    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' A click on this button moves focus to the next control, as the Tab key would.
        SendKeys.Send("{tab}")
    End Sub
    Private Sub NewExpense()
        ucExpenseDate.strDate = Now.ToShortDateString
        txtPaidTo.Text = ""
        txtForWhat.Text = ""
        txtAmount.Text = ""
        txtCheckNr.Text = ""

        ' Both buttons stay hidden until data is saved or all required fields are filled.
        btnClear.Visible = False
        btnSave.Visible = False
    End Sub
    Private Sub txt_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles ucExpenseDate.DateChange, _
   cmboCategory.SelectedIndexChanged, cmboProperty.SelectedIndexChanged, _
   txtAmount.TextChanged, txtPaidTo.TextChanged, txtForWhat.TextChanged, txtCheckNr.TextChanged

        ' The check number is the only optional input, and both lists must hold at least one item.
        ' And evaluates every test, but each one only reads a length or count.
        btnSave.Visible = ucExpenseDate.strDate.Length > 0 And _
                          txtPaidTo.Text.Length > 0 And _
                          txtForWhat.Text.Length > 0 And _
                          txtAmount.Text.Length > 0 And _
                          cmboProperty.Items.Count > 0 And _
                          cmboCategory.Items.Count > 0
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub
    Private Sub DoSave()
        Dim strSQL As String
        Dim r As DataRow
        Dim id As Integer
        Dim SelectMaxID As New clsTableBuilderSelect

        ' Each check shows its own message and returns True on failure, so nothing is written to
        ' the database or the grid.
        If SpecialTryAgainDate(ucExpenseDate) Then Exit Sub
        If TryAgainAmount(False, txtAmount) Then Exit Sub

        btnSave.Visible = False
        Cursor = Cursors.WaitCursor

        ' After Modify the old row is removed first, so an edit becomes a delete plus an insert
        ' and the record gets a new ID.
        If flgDelete Then Delete()

        ' Only the first two characters of the category text are stored, and the grid row below
        ' keeps the same two characters.
        strSQL = tblLedgerInsert(txtAmount.Text, cmboProperty.Text, _
                                  txtPaidTo.Text, ucExpenseDate.strDate, _
                                  cmboCategory.Text.Substring(0, 2), _
                                  txtForWhat.Text, _
                                  txtCheckNr.Text)
        DbCmd.CommandText = strSQL
        DbCmd.ExecuteNonQuery()

        'get Key
        SelectMaxID.AddField("max(ID)")
        strSQL = SelectMaxID.ToString("tblLedger")
        DbCmd.CommandText = strSQL
        id = CInt(DbCmd.ExecuteScalar)

        pnlEditRepeatDelete.Visible = False

        ' Columns 0 to 7 hold date, property, paid to, for what, category, amount, check number
        ' and ID; LoadFromRow and Delete read them by these positions.
        r = dt.NewRow
        r.Item(0) = ucExpenseDate.strDate
        r.Item(1) = cmboProperty.Text
        r.Item(2) = txtPaidTo.Text
        r.Item(3) = txtForWhat.Text
        r.Item(4) = cmboCategory.Text.Substring(0, 2)
        r.Item(5) = txtAmount.Text
        r.Item(6) = txtCheckNr.Text
        r.Item(7) = id    'ID
        dt.Rows.Add(r)
        ' Mono's read-only DataGrid shows no rows that come after its binding, so it is bound anew.
        DataGrid1.DataSource = Nothing
        DataGrid1.DataSource = ds.Tables(0)

        btnClear.Visible = True
        lblModifyDelete.Visible = True
        btnExit.Focus()

        Cursor = Cursors.Default

    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        NewExpense()
        txtPaidTo.Focus()
        pnlEditRepeatDelete.Visible = False
        flgDelete = False
    End Sub
    Private Sub frmEnterExpenses_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        OleDbClose()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub
    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        ' Click is raised before MouseUp, so the panel is hidden here and shown again by MouseUp
        ' only when a cell was hit.
        pnlEditRepeatDelete.Visible = False
    End Sub
    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Dim hti As DataGrid.HitTestInfo = DataGrid1.HitTest(e.X, e.Y)

        If hti.Type <> DataGrid.HitTestType.Cell Then Exit Sub

        SelectedIdx = hti.Row
        If SelectedIdx > -1 Then DataGrid1.Select(SelectedIdx)

        pnlEditRepeatDelete.Visible = True
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If Not AreYouSureDelete("Expense") Then Exit Sub

        Delete()

        ' The label inviting Modify or Delete is hidden once the grid has no rows left.
        If dt.Rows.Count < 1 Then lblModifyDelete.Visible = False
    End Sub
    Private Sub Delete()
        Dim strSQL As String
        Dim id As Integer
        Dim r As DataRow

        ' The grid row index is turned into an ID through the table's default view, which is what
        ' the grid displays.
        id = CInt(dt.DefaultView(SelectedIdx).Item(7))
        strSQL = "Delete from tblLedger where ID=" & id
        r = dt.Rows.Find(id)
        r.Delete()
        ' AcceptChanges takes the deleted row out of the table completely, so the row indices of
        ' later rows shift down by one.
        dt.AcceptChanges()

        DbCmd.CommandText = strSQL
        DbCmd.ExecuteNonQuery()
        pnlEditRepeatDelete.Visible = False
        flgDelete = False
    End Sub
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        LoadFromRow()
        ' Set after the inputs are filled, so the next save deletes the chosen row before it
        ' inserts the edited one.
        flgDelete = True
    End Sub
    Private Sub LoadFromRow()
        Dim i As Short

        With DataGrid1
            txtAmount.Text = CStr(.Item(SelectedIdx, 5))
            txtForWhat.Text = CStr(.Item(SelectedIdx, 3))
            txtPaidTo.Text = CStr(.Item(SelectedIdx, 2))
            ucExpenseDate.strDate = CStr(.Item(SelectedIdx, 0))
            txtCheckNr.Text = CStr(.Item(SelectedIdx, 6))

            i = cmboProperty.FindStringExact(CStr(.Item(SelectedIdx, 1)))
            cmboProperty.SelectedIndex = i
            ' A prefix search is used because the row stores only the two-character category,
            ' while the list holds the longer entries. If nothing matches, the index is -1 and the
            ' selection is cleared.
            i = cmboCategory.FindString(CStr(.Item(SelectedIdx, 4)))
            cmboCategory.SelectedIndex = i

        End With

        pnlEditRepeatDelete.Visible = False
    End Sub

    ''' <summary>
    ''' Repeat uses the chosen row as a template for a new expense and leaves the original row in
    ''' place. Filling the inputs raises the change events, so Save is hidden again until the user
    ''' edits a field.
    ''' </summary>
    Private Sub btnRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepeat.Click
        LoadFromRow()
        btnSave.Visible = False
        pnlEditRepeatDelete.Visible = False
        DataGrid1.UnSelect(SelectedIdx)
        flgDelete = False
    End Sub

    Private Sub frmEnterExpenses_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F5 saves only while the Save button is visible, which means the required fields are
        ' already filled.
        If e.KeyCode = Keys.F5 And btnSave.Visible Then
            btnSave.Focus()
            DoSave()
        End If

        If e.KeyCode = Keys.F1 Then
            DoF1(2, 0)
        End If
    End Sub
    Private Sub txtAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Enter
        txtAmount.Text = FmtNumber(txtAmount.Text)
    End Sub
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        LeaveSingle(txtAmount.Text)
    End Sub
    Public Function SpecialTryAgainDate(ByVal ucDate As ucDateGetter.ucDateGetter) As Boolean
        Dim sMessage As String
        Dim f As Boolean = False

        ' DateDiff counts calendar days, so a date 30 days ahead gives 30 and passes, while one 31
        ' days ahead gives 31 and is rejected. Past dates are always allowed.
        If Not IsDate(ucDate.strDate) Then
            sMessage = "Not a valid date"
            f = True
        ElseIf DateDiff(DateInterval.Day, Now, CDate(ucDate.strDate)) > 30 Then
            sMessage = "Date cannot be greater than 30 days in the future"
            f = True
        End If

        If f Then
            ' The entered date is used as the title of the message box.
            MsgBox("Error: " & sMessage & ". Try again.", MsgBoxStyle.Critical, ucDate.strDate)
            ucDate.Refocus()
        End If

        Return f
    End Function

    Private Sub ucExpenseDate_DateChange( _
        ByVal sender As Object, ByVal e As System.EventArgs) Handles ucExpenseDate.DateChange

        ' This is only a warning and does not block the save. The check fires when today plus 12
        ' months is earlier than the entered date.
        If DateTime.Compare( _
            DateAdd(DateInterval.Month, 12, Now), CDate(ucExpenseDate.strDate)) < 0 Then
            MsgBox("Warning: Exp. Date is more than 12 months in the future", MsgBoxStyle.Exclamation, ucExpenseDate.strDate)
        End If
    End Sub
End Class
