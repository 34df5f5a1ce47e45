Option Explicit On

Imports ucDateGetter
Imports System.Data.OleDb

Public Class frmModifyExpenses
    ''' <summary>
    ''' The caller fills these public fields before showing the form; after a save they hold the
    ''' edited values, with Category passed through GetCategoryFrom.
    ''' </summary>
    Public Amount As String
    Public ExpenseDate As String
    Public Prop As String
    Public Category As String
    Public PaidTo As String
    Public ForWhat As String
    Public CheckNr As String

    Public Id As Integer
    Public flgReloadGrid As Boolean
    Public flgDelete As Boolean = False
    ''' <summary>
    ''' When set, save and delete only update the fields and flags and issue no SQL, leaving
    ''' persistence to the caller.
    ''' </summary>
    Public flgSkipDatabase As Boolean

    ''' <summary>
    ''' Stays False while Load fills the controls, so the change events raised during loading do not
    ''' recompute the save button's visibility.
    ''' </summary>
    Private flgAllowSave As Boolean = False

    Private Sub frmModifyExpenses_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        flgReloadGrid = False
        btnEnter.Top = btnExit.Top
        Call LoadProperties(cmboProperty, False)
        Call LoadCategories(cmboCategory, False)

        txtAmount.Text = FmtNumber(Amount)
        txtCheckNr.Text = CheckNr
        txtForWhat.Text = ForWhat
        txtPaidTo.Text = PaidTo
        ucExpenseDate.strDate = ExpenseDate
        cmboProperty.SelectedIndex = cmboProperty.FindStringExact(Prop)
        Dim pos As Short = CShort(cmboCategory.FindString(Category, -1))
        ' An empty Category forces no selection (-1), whatever FindString returned.
        cmboCategory.SelectedIndex = CInt(IIf(Category.Length > 0, pos, -1))
        ' Prop is cleared after use, so a caller reading it after the form closes without saving
        ' gets an empty string.
        Prop = ""

        flgAllowSave = True ' turn saving buttons back on
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")
        ToolTip1.SetToolTip(btnDelete, "Click to Delete")
    End Sub

    Private Sub btnEnter_Click(sender As System.Object, _
                               e As System.EventArgs) Handles btnEnter.Click
        ' Sending Tab makes the Enter button move focus to the next field.
        SendKeys.Send("{tab}")
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub txt_Changed(sender As Object, e As System.EventArgs) Handles txtAmount.TextChanged, txtCheckNr.TextChanged, txtForWhat.TextChanged, ucExpenseDate.DateChange, txtPaidTo.TextChanged, cmboProperty.SelectedIndexChanged, cmboCategory.SelectedIndexChanged
        If Not flgAllowSave Then Return
        ' Save appears only when date, paid-to, for-what, amount, category and property are all
        ' non-empty; the check number is optional.
        btnSave.Visible = (ucExpenseDate.strDate.Length > 0 And txtPaidTo.Text.Length > 0 And _
                           txtForWhat.Text.Length > 0 And txtAmount.Text.Length > 0 And _
                           cmboCategory.Text.Length > 0 And cmboProperty.Text.Length > 0)

    End Sub

    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub

    Private Sub DoSave()
        Dim sql As String
        ' If the date check returns True, the save stops here and the form stays open.
        If TryAgainDate(False, ucExpenseDate) Then Exit Sub

        ExpenseDate = ucExpenseDate.strDate
        Prop = cmboProperty.Text
        PaidTo = txtPaidTo.Text
        ForWhat = txtForWhat.Text
        Category = GetCategoryFrom(cmboCategory.Text)
        Amount = txtAmount.Text
        CheckNr = txtCheckNr.Text

        If Not flgSkipDatabase Then
            ' The update is limited to this record by appending the ID clause to the statement
            ' from tblLedgerUpdate.
            sql = tblLedgerUpdate(txtAmount.Text, cmboProperty.Text, txtPaidTo.Text, _
                    ucExpenseDate.strDate, GetCategoryFrom(cmboCategory.Text), txtForWhat.Text, txtCheckNr.Text) & _
                    " where ID=" & Id
            DbCmd.CommandText = sql
            DbCmd.ExecuteNonQuery()
        End If
        ' Tells the caller the record changed and its grid needs reloading.
        flgReloadGrid = True
        Me.Close()
    End Sub

    Private Sub txtAmount_Leave(sender As Object, e As System.EventArgs) Handles txtAmount.Leave
        Dim tb As TextBox = txtAmount
        LeaveSingle(tb.Text)
    End Sub
    Private Sub frmModifyExpenses_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 acts as a save shortcut only while the save button is visible, so it keeps the same
        ' required-field rule.
        If e.KeyCode = Keys.F5 And btnSave.Visible = True Then
            btnSave.Focus()
            DoSave()
        End If
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Dim sql As String
        Dim tbl As New clsTableBuilderDelete
        Dim whr As New clsTableBuilderWhere

        If Not AreYouSureDelete("Expense") Then Exit Sub
        If Not flgSkipDatabase Then
            tbl.AddField("*")
            whr.NoLiteral("ID", Id, "=")
            sql = tbl.ToString("tblLedger") & whr.ToString
            DbCmd.CommandText = sql
            DbCmd.ExecuteNonQuery()
        End If
        ' Both flags are set, so the caller can tell a deletion apart from an edit.
        flgReloadGrid = True : flgDelete = True
        Me.Close()
    End Sub
End Class
