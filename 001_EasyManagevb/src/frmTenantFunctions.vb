Option Explicit On

Imports System.ComponentModel
Imports System.Data.OleDb

''' <summary>
''' Tenant Functions (flgTenantFunctions True): find a current tenant (tblTenants), edit and save the
''' details, enter/modify/repeat/delete rent payments. Moved Tenant Information (False): find a
''' moved-out tenant (tblMovedOut), details read-only, comments and note edited through
''' frmMovedOutCommentsNotes.
''' </summary>
Public Class frmTenantFunctions

    ''' <summary>
    ''' Must be set before the form loads: True for current tenants, False for moved-out tenants.
    ''' </summary>
    Public flgTenantFunctions As Boolean

    ''' <summary>
    ''' The one name serves as the table queried, the DataTable's name and the grid style's
    ''' MappingName, which is how the style finds its table.
    ''' </summary>
    Private Const conTableName As String = "tblRents"
    ''' <summary>
    ''' da reads through the shared DbCmd; LoadRents sets the command text and parameters just
    ''' before each Fill.
    ''' </summary>
    Private da As New OleDbDataAdapter
    Private dt As New DataTable(conTableName)
    Private ds As New DataSet
    Private ts As New DataGridTableStyle
    ''' <summary>
    ''' Set by Modify: DoSaveRent then deletes ModifyID before it inserts, so a modification is a
    ''' delete plus an insert.
    ''' </summary>
    Private flgDelete As Boolean = False
    ''' <summary>
    ''' SelectedIdx is the grid row clicked and SelectedID that row's rent ID, read from the grid's
    ''' ninth column; -1 means none.
    ''' </summary>
    Private SelectedIdx As Integer = -1
    Private SelectedID As Integer = -1
    ''' <summary>
    ''' The rent ID being modified, kept apart from SelectedID so that clicking another row before
    ''' saving does not change what is deleted.
    ''' </summary>
    Private ModifyID As Integer = -1

    ''' <summary>
    ''' Tenant ID of each lstDisplay item, in the same order.
    ''' </summary>
    Private IDs As New ArrayList
    ''' <summary>
    ''' The tenant shown (-1 none), as stored: tblTenantUpdate picks tblMovedOut when MovedOut is
    ''' not empty; rents are kept by Property/Unit from MovedIn on.
    ''' </summary>
    Private ID As Integer = -1
    ''' <summary>
    ''' Loaded by LoadTenant as stored, not from the boxes: LoadRents filters by them and DoSave
    ''' passes strMovedOut to tblTenantUpdate.
    ''' </summary>
    Private strProperty As String = ""
    Private strUnit As String = ""
    Private strMovedIn As String = ""
    Private strMovedOut As String = ""

    ''' <summary>
    ''' flgTenantFunctions must already be set here, since it decides which panels, grid binding and
    ''' table this form uses.
    ''' </summary>
    Private Sub frmTenantFunctions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClickedFunctionText
        btnEnter.Top = btnExit.Top

        OleDbOpen()

        If flgTenantFunctions Then
            ' DeleteRent and LoadFromRow use dt.Rows.Find, which works only if dt has a primary
            ' key; dt is given its columns here.
            MakeTableRentsOut(dt, ts)
            ds.Tables.Add(dt)

            ts.MappingName = conTableName
            DataGrid1.TableStyles.Add(ts)
            DataGrid1.DataSource = ds.Tables(0)
            da.SelectCommand = DbCmd

            lblMovedOut.Visible = False
            ucMovedOut.Visible = False
        Else
            'moved out: details as stored, only the comments and note are edited
            pnlRent.Visible = False
            ' Shrinks the form to end where the rent panel begins, since that panel is not used
            ' for moved-out tenants.
            ClientSize = New Size(ClientSize.Width, pnlRent.Top)
        End If

        ' With all search boxes empty, AddLike adds no conditions, so every tenant of the table is
        ' listed and the first one is loaded.
        LoadDisplay()

        ToolTip1.SetToolTip(btnExit, conTtExit)
        ToolTip1.SetToolTip(btnSave, conTtSave)
        ToolTip1.SetToolTip(btnIgnore, conTtIgnore)
        ToolTip1.SetToolTip(btnDelete, conTtDelete)
        ToolTip1.SetToolTip(btnModify, conTtModify)
        ToolTip1.SetToolTip(DataGrid1, conTtDatagrid)
        ucMovedIn.SetTT(conTtEnterDate)
        ucLeaseExpire.SetTT(conTtEnterDate)
        ucLastRaise.SetTT(conTtEnterDate)
        ucPaidDate.SetTT(conTtEnterDate)
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        OleDbClose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' The Enter button moves focus on to the next control by sending Tab.
        SendKeys.Send("{tab}")
    End Sub

    Private Sub frmTenantFunctions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on: the search keys work while a search box has focus.
        If txtTenant.Focused Or txtProperty.Focused Or txtUnit.Focused Then
            ' The arrow keys move through lstDisplay, and the page keys are handled with the three
            ' search boxes.
            SearchArrowKeys(e, lstDisplay)
            SearchPgKeys(e, txtTenant, txtProperty, txtUnit)
        End If

        ' F5 saves the rent when focus is inside the rent panel and the details otherwise; moving
        ' focus to the button first raises Leave on the box being edited, so its Leave handler
        ' runs before the save.
        If GotF5(e, btnSaveRent) AndAlso pnlRent.ContainsFocus Then
            btnSaveRent.Focus()
            DoSaveRent()
        ElseIf GotF5(e, btnSave) Then
            btnSave.Focus()
            DoSave()
        End If

        ' The help topic argument is 0 for current tenants and 2 for moved-out ones.
        If e.KeyCode = Keys.F1 Then DoF1("1", CShort(IIf(flgTenantFunctions, 0, 2)))
    End Sub

#Region "Find a tenant"
    Private Function TenantTable() As String
        If flgTenantFunctions Then Return conTableTenants
        Return conTableMovedOut
    End Function

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtTenant.TextChanged, txtProperty.TextChanged, txtUnit.TextChanged
        LoadDisplay()
    End Sub

    ''' <summary>
    ''' Lists the tenants whose last name, property and unit start with what is typed; "Last, First"
    ''' narrows by first name too.
    ''' </summary>
    Private Sub LoadDisplay()
        Dim dr As OleDbDataReader
        Dim strWhere As String = ""
        ' Example: "Smith, Jo" contains ", " and is split into last and first names; "Smith," has
        ' no space after the comma, so it searches the last name "Smith" only.
        Dim strLast As String = txtTenant.Text.Replace(",", "")
        Dim strFirst As String = ""
        Dim Buf As String

        If txtTenant.Text.IndexOf(", ") > -1 Then
            strLast = GetLastname(txtTenant.Text)
            strFirst = GetFirstname(txtTenant.Text)
        End If

        ' The list and IDs are cleared together so that index i in one still matches index i in
        ' the other.
        lstDisplay.Items.Clear()
        IDs.Clear()
        ' ClearBoxes sets ID to -1, so when nothing matches, no tenant stays shown.
        ClearBoxes()

        ' OleDb fills the ? markers by position; AddLike appends each condition and its parameter
        ' together, so they stay in the same order.
        DbCmd.Parameters.Clear()
        AddLike(strWhere, conFieldTenantLast_1, strLast)
        AddLike(strWhere, "TenantFirst_1", strFirst)
        AddLike(strWhere, conFieldProperty, txtProperty.Text)
        AddLike(strWhere, conFieldUnit, txtUnit.Text)
        ' MovedOut (column 5) is shown only for moved-out tenants, as a fourth part of each list
        ' line.
        DbCmd.CommandText = "Select ID, TenantLast_1, TenantFirst_1, Property, Unit, MovedOut From " & TenantTable() _
                          & strWhere & " Order By TenantLast_1, TenantFirst_1, Property, Unit"
        dr = DbCmd.ExecuteReader
        Do While dr.Read
            Buf = GetFullNameComma(dr(1).ToString, dr(2).ToString) & conSeparator & dr(3).ToString & conSeparator & dr(4).ToString
            If Not flgTenantFunctions Then Buf &= conSeparator & FmtDate(dr(5).ToString)
            lstDisplay.Items.Add(Buf)
            IDs.Add(CInt(dr(0)))
        Loop
        dr.Close()
        DbCmd.Parameters.Clear()

        ' After Clear, SelectedIndex is -1, so setting it to 0 raises SelectedIndexChanged and
        ' loads the first match.
        If lstDisplay.Items.Count > 0 Then lstDisplay.SelectedIndex = 0
    End Sub

    Private Sub AddLike(ByRef strWhere As String, ByVal Field As String, ByVal Value As String)
        ' Blank or whitespace-only input adds no condition at all, rather than a condition
        ' matching empty values.
        If Value.Trim.Length = 0 Then Exit Sub
        strWhere &= IIf(strWhere.Length = 0, " Where ", " And ") & Field & conDbLike & "?"
        ' The parameter is named after the field, but it is matched by its position.
        AddParameter("p" & Field, LikeWildRight(Value.Trim))
    End Sub

    Private Sub lstDisplay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDisplay.SelectedIndexChanged
        If lstDisplay.SelectedIndex < 0 Then Exit Sub
        ' The list index is used to look up the tenant ID in IDs.
        LoadTenant(CInt(IDs(lstDisplay.SelectedIndex)))
    End Sub
#End Region

#Region "Tenant details"
    ''' <summary>
    ''' ID is set only when the row is found; if it is not, ID stays -1 from ClearBoxes and the
    ''' method returns with the panels still disabled.
    ''' </summary>
    Private Sub LoadTenant(ByVal TenantID As Integer)
        Dim dr As OleDbDataReader

        ClearBoxes()

        DbCmd.Parameters.Clear()
        DbCmd.CommandText = "Select * From " & TenantTable() & " Where ID=?"
        ' Sets the parameter for the ? in the command text above.
        AddParameter("pID", CStr(TenantID))
        dr = DbCmd.ExecuteReader
        If dr.Read Then
            ID = TenantID
            strProperty = dr(conFieldProperty).ToString
            strUnit = dr(conFieldUnit).ToString
            strMovedIn = FmtDate(dr(conFieldMovedIn).ToString)
            ' Kept formatted; LoadRents turns strMovedIn back into a date and DoSave compares it
            ' with the date control.
            strMovedOut = FmtDate(dr(conFieldMovedOut).ToString)

            txtTenantLast_1.Text = dr("TenantLast_1").ToString
            txtTenantFirst_1.Text = dr("TenantFirst_1").ToString
            txtTenantLast_2.Text = dr("TenantLast_2").ToString
            txtTenantFirst_2.Text = dr("TenantFirst_2").ToString
            txtTenantLast_3.Text = dr("TenantLast_3").ToString
            txtTenantFirst_3.Text = dr("TenantFirst_3").ToString
            txtTenantLast_4.Text = dr("TenantLast_4").ToString
            txtTenantFirst_4.Text = dr("TenantFirst_4").ToString
            txtEmail_1.Text = dr("Email_1").ToString
            txtEmail_2.Text = dr("Email_2").ToString
            txtEmail_3.Text = dr("Email_3").ToString
            txtEmail_4.Text = dr("Email_4").ToString

            txtHomePhone_1.Text = dr("HomePhone_1").ToString
            txtWorkPhone_1.Text = dr("WorkPhone_1").ToString
            txtHomePhone_2.Text = dr("HomePhone_2").ToString
            txtWorkPhone_2.Text = dr("WorkPhone_2").ToString
            txtEmergencyPhone.Text = dr("EmergencyPhone").ToString

            txtRent.Text = FmtDollar(dr(conFieldRent).ToString)
            txtLateFee.Text = FmtDollar(dr(conFieldLateFee).ToString)
            txtSecurityDeposit.Text = FmtDollar(dr(conFieldSecurityDeposit).ToString)
            txtPastDue.Text = FmtDollar(dr(conFieldPastDue).ToString)

            ucMovedIn.strDate = strMovedIn
            ucLeaseExpire.strDate = FmtDate(dr(conFieldLeaseExpire).ToString)
            ucLastRaise.strDate = FmtDate(dr(conFieldLastRaise).ToString)
            ucMovedOut.strDate = strMovedOut

            txtEmployer.Text = dr("Employer").ToString
            txtParking.Text = dr("Parking").ToString
            txtAppliance.Text = dr("Appliance").ToString
            txtComment_1.Text = dr(conFieldComment_1).ToString
            txtComment_2.Text = dr(conFieldComment_2).ToString
            txtComment_3.Text = dr(conFieldComment_3).ToString
            txtNote.Text = dr(conFieldMisc).ToString
        End If
        dr.Close()
        DbCmd.Parameters.Clear()

        If ID = -1 Then Exit Sub

        lblPropertyUnit.Text = strProperty & ": " & strUnit
        pnlDetails.Enabled = True
        ' After Enabled, which gives the date controls their editable colour back.
        If Not flgTenantFunctions Then SetReadOnly()
        ' Comments and notes are edited through their own dialog only for moved-out tenants.
        btnCommentsNotes.Visible = Not flgTenantFunctions

        If flgTenantFunctions Then
            pnlRent.Enabled = True
            ' Runs only for current tenants: the rent list is loaded first, then the entry boxes
            ' are reset to a blank payment.
            LoadRents()
            NewRent()
        End If

        ' Filling the boxes fired the change events; nothing is edited yet.
        btnSave.Visible = False
        ' Hidden last, after every change event raised by filling the boxes has run.
        btnIgnore.Visible = False
    End Sub

    ''' <summary>
    ''' ID is reset first, so emptying the boxes raises txt_Changed while ID is -1 and Save and
    ''' Ignore are not shown.
    ''' </summary>
    Private Sub ClearBoxes()
        Dim c As Control

        ID = -1
        strProperty = "" : strUnit = "" : strMovedIn = "" : strMovedOut = ""
        For Each c In pnlDetails.Controls
            If TypeOf c Is TextBox Then c.Text = ""
            If TypeOf c Is ucDateGetter.ucDateGetter Then CType(c, ucDateGetter.ucDateGetter).strDate = ""
        Next
        lblPropertyUnit.Text = ""
        pnlDetails.Enabled = False
        pnlRent.Enabled = False
        ' Empties dt, the table the rent grid shows, so no payments of the last tenant remain on
        ' screen.
        ds.Clear()
        lblModifyDelete.Visible = False
        pnlEditRepeatDelete.Visible = False
        btnSaveRent.Visible = False
        btnClear.Visible = False
        btnSave.Visible = False
        btnIgnore.Visible = False
        btnCommentsNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Used for moved-out tenants only; once the money boxes are read-only, txtMoney_Leave leaves
    ''' their text as stored.
    ''' </summary>
    Private Sub SetReadOnly()
        Dim c As Control

        For Each c In pnlDetails.Controls
            If TypeOf c Is TextBox Then CType(c, TextBox).ReadOnly = True
            If TypeOf c Is ucDateGetter.ucDateGetter Then CType(c, ucDateGetter.ucDateGetter).RO = True
        Next
    End Sub

    Private Sub txt_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtTenantLast_1.TextChanged, txtTenantFirst_1.TextChanged, txtTenantLast_2.TextChanged, txtTenantFirst_2.TextChanged, _
                txtTenantLast_3.TextChanged, txtTenantFirst_3.TextChanged, txtTenantLast_4.TextChanged, txtTenantFirst_4.TextChanged, _
                txtEmail_1.TextChanged, txtEmail_2.TextChanged, txtEmail_3.TextChanged, txtEmail_4.TextChanged, _
                txtHomePhone_1.TextChanged, txtWorkPhone_1.TextChanged, txtHomePhone_2.TextChanged, txtWorkPhone_2.TextChanged, _
                txtEmergencyPhone.TextChanged, txtRent.TextChanged, txtLateFee.TextChanged, txtSecurityDeposit.TextChanged, _
                txtPastDue.TextChanged, txtEmployer.TextChanged, txtParking.TextChanged, txtAppliance.TextChanged, _
                txtComment_1.TextChanged, txtComment_2.TextChanged, txtComment_3.TextChanged, txtNote.TextChanged, _
                ucMovedIn.DateChange, ucLeaseExpire.DateChange, ucLastRaise.DateChange

        ' Save and Ignore appear only for a loaded current tenant; moved-out details are saved
        ' only through btnCommentsNotes.
        If ID = -1 Or Not flgTenantFunctions Then Exit Sub
        btnSave.Visible = True
        btnIgnore.Visible = True
    End Sub

    Private Sub txtMoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtRent.Leave, txtLateFee.Leave, txtSecurityDeposit.Leave, txtPastDue.Leave
        Dim txt As TextBox = CType(sender, TextBox)

        ' Read-only boxes keep their stored text untouched.
        If txt.ReadOnly Then Exit Sub
        LeaveSingle(txt.Text)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub

    Private Sub btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnore.Click
        'drop the edits: show the tenant as stored
        If ID <> -1 Then LoadTenant(ID)
    End Sub

    ''' <summary>
    ''' Saves the details through tblTenantUpdate; strMovedOut picks the table (tblMovedOut for a
    ''' moved-out tenant, whose details are written back as stored).
    ''' </summary>
    Private Sub DoSave()
        ' Validation runs only for current tenants, and any failed check exits before anything is
        ' written.
        If ID = -1 Then Exit Sub

        If flgTenantFunctions Then
            If TryAgainDate(False, ucMovedIn) Then Exit Sub
            If TryAgainDateBuf(True, ucLeaseExpire, ucLastRaise) Then Exit Sub
            If TryAgainAmount(False, txtRent) Then Exit Sub
            If TryAgainAmountBuf(True, txtLateFee, txtSecurityDeposit, txtPastDue) Then Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' tblTenantUpdate builds the statement text from these values, so their order must match
        ' its parameter list.
        DbCmd.CommandText = tblTenantUpdate(ID, _
            txtTenantLast_1.Text, txtTenantFirst_1.Text, txtTenantLast_2.Text, txtTenantFirst_2.Text, _
            txtTenantLast_3.Text, txtTenantFirst_3.Text, txtTenantLast_4.Text, txtTenantFirst_4.Text, _
            txtHomePhone_1.Text, txtWorkPhone_1.Text, txtHomePhone_2.Text, txtWorkPhone_2.Text, txtEmergencyPhone.Text, _
            txtRent.Text, txtLateFee.Text, ucMovedIn.strDate, ucLeaseExpire.strDate, txtEmployer.Text, _
            ucLastRaise.strDate, txtParking.Text, txtSecurityDeposit.Text, txtPastDue.Text, txtAppliance.Text, _
            txtComment_1.Text, txtComment_2.Text, txtComment_3.Text, txtNote.Text, strMovedOut, _
            txtEmail_1.Text, txtEmail_2.Text, txtEmail_3.Text, txtEmail_4.Text)
        DbCmd.ExecuteNonQuery()

        ' LoadRents filters payments by PaidDate from strMovedIn on, so a changed move-in date
        ' reloads the list; moving it two months earlier brings those two months' payments into
        ' view.
        If flgTenantFunctions And ucMovedIn.strDate <> strMovedIn Then
            strMovedIn = ucMovedIn.strDate
            LoadRents()
        End If

        btnSave.Visible = False
        btnIgnore.Visible = False

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The text is copied into the dialog and copied back only when the dialog reports flgSave;
    ''' DoSave then writes every detail, with the others as stored.
    ''' </summary>
    Private Sub btnCommentsNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommentsNotes.Click
        Dim f As New frmMovedOutCommentsNotes

        f.ID = CStr(ID)
        f.txtComment_1.Text = txtComment_1.Text
        f.txtComment_2.Text = txtComment_2.Text
        f.txtComment_3.Text = txtComment_3.Text
        f.txtNote.Text = txtNote.Text
        f.ShowDialog()

        If Not f.flgSave Then Exit Sub

        txtComment_1.Text = f.txtComment_1.Text
        txtComment_2.Text = f.txtComment_2.Text
        txtComment_3.Text = f.txtComment_3.Text
        txtNote.Text = f.txtNote.Text
        DoSave()
    End Sub
#End Region

#Region "Rent payments"
    ''' <summary>
    ''' The tenant's payments: Property/Unit from the stored MovedIn date on, newest first.
    ''' </summary>
    Private Sub LoadRents()
        ' Reads the payments into dt through da and rebinds the grid, clearing any selection
        ' because the rows may have changed.
        Dim strSQL As String
        Dim pMovedIn As New OleDbParameter

        ds.Clear()
        DbCmd.Parameters.Clear()
        ' The grid depends on this column order: ByCheck is column 3 (read by LoadFromRow) and ID
        ' is column 8 (read by DataGrid1_MouseUp).
        strSQL = "Select Property, Unit, Tenant, ByCheck, PaidDate, Amount, PaidBy, PaidFor, ID From " & conTableName _
               & " Where Property=? And Unit=?"
        AddParameter("pProperty", strProperty)
        AddParameter("pUnit", strUnit)
        ' With no move-in date, every payment for the unit is listed.
        If strMovedIn.Length > 0 Then
            ' A date value, so that it compares as a date.
            strSQL &= " And PaidDate>=?"
            ' CDate parses the FmtDate text with the current culture's date settings.
            pMovedIn.ParameterName = "pMovedIn"
            pMovedIn.Value = CDate(strMovedIn)
            DbCmd.Parameters.Add(pMovedIn)
        End If
        DbCmd.CommandText = strSQL & " Order By PaidDate Desc, ID Desc"
        ' Fills the table named conTableName, which is dt, the table the grid is bound to.
        da.Fill(ds, conTableName)
        DbCmd.Parameters.Clear()
        ' Mono's read-only DataGrid shows no rows that come after its binding, so it is bound anew.
        DataGrid1.DataSource = Nothing
        DataGrid1.DataSource = ds.Tables(0)

        SelectedIdx = -1
        SelectedID = -1
        pnlEditRepeatDelete.Visible = False
        lblModifyDelete.Visible = dt.Rows.Count > 0
    End Sub

    ''' <summary>
    ''' Sets the defaults for a new payment; those changes raise rent_Changed, so the two buttons
    ''' are hidden afterwards.
    ''' </summary>
    Private Sub NewRent()
        ucPaidDate.strDate = Now.ToShortDateString
        txtAmount.Text = ""
        txtPaidBy.Text = ""
        rbCheck.Checked = True
        FixMonthYear(txtMonth, txtYear)
        flgDelete = False

        btnClear.Visible = False
        btnSaveRent.Visible = False
    End Sub

    Private Sub rent_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ucPaidDate.DateChange, txtAmount.TextChanged, txtPaidBy.TextChanged, txtMonth.TextChanged, txtYear.TextChanged, _
                rbCash.CheckedChanged, rbCheck.CheckedChanged

        ' This only checks that the inputs are filled in; DoSaveRent checks their values.
        btnSaveRent.Visible = ID <> -1 And _
                              ucPaidDate.strDate.Length > 0 And _
                              txtAmount.Text.Length > 0 And _
                              txtMonth.Text.Length > 0 And _
                              txtYear.Text.Length > 0
    End Sub

    Private Sub txtAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Enter
        ' On entering, the amount is shown as FmtNumber gives it; LeaveSingle handles it again on
        ' leaving.
        txtAmount.Text = FmtNumber(txtAmount.Text)
    End Sub

    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        LeaveSingle(txtAmount.Text)
    End Sub

    ''' <summary>
    ''' Who may enter rents: tblAdmin's RentInputSecurity ("everyone", "poweruser", "admin"); a
    ''' database without the column lets everyone.
    ''' </summary>
    Private Function RentInputAllowed() As Boolean
        ' Only the first row of tblAdmin is read, and its columns are found by name, so a database
        ' without RentInputSecurity leaves Security at "everyone".
        Dim rs As OleDbDataReader
        Dim Security As String = "everyone"
        Dim i As Integer

        DbCmd.CommandText = "Select * from tblAdmin"
        rs = DbCmd.ExecuteReader()
        If rs.Read Then
            For i = 0 To rs.FieldCount - 1
                If rs.GetName(i) = "RentInputSecurity" Then Security = rs.Item(i).ToString
            Next
        End If
        rs.Close()

        ' Any value other than "admin" or "poweruser", an empty one included, lets everyone enter
        ' rents.
        If Security = "admin" Then Return LoggedInAdmin()
        If Security = "poweruser" Then Return LoggedInPowerUser()
        Return True
    End Function

    Private Sub btnSaveRent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRent.Click
        DoSaveRent()
    End Sub

    ''' <summary>
    ''' Saves the payment through tblRentsInsert: PaidFor is the month then the four-digit year,
    ''' PaidForDate the first of that month. The payment comes off PastDue.
    ''' </summary>
    Private Sub DoSaveRent()
        Dim PaidFor As String
        Dim PaidForDate As String

        ' Each check exits before anything is written, so a failed one leaves the database and
        ' PastDue as they were.
        If Not RentInputAllowed() Then Exit Sub
        If TryAgainDate(False, ucPaidDate) Then Exit Sub
        If TryAgainAmount(False, txtAmount) Then Exit Sub
        If Not TestMonthYearInRange(txtMonth, txtYear) Then Exit Sub

        btnSaveRent.Visible = False
        Cursor = Cursors.WaitCursor

        ' Example of a modify: an old payment of 500 with PastDue 100 is deleted, putting PastDue
        ' to 600, then the new 550 is inserted and PastDue ends at 50.
        If flgDelete Then DeleteRent(ModifyID)

        ' CInt removes a leading zero: month "03" gives "3" followed by the year text, while "12"
        ' stays "12".
        PaidFor = CInt(txtMonth.Text).ToString & txtYear.Text
        ' DateSerial(year, month, 1) is the first of the month paid for, formatted with
        ' strFmtDate.
        PaidForDate = Format(DateSerial(CInt(txtYear.Text), CInt(txtMonth.Text), 1), strFmtDate)
        ' The tenant is stored as "Last First", trimmed so that an empty first name leaves no
        ' trailing space; CShort(True) is -1 and CShort(False) is 0.
        DbCmd.CommandText = tblRentsInsert(strProperty, strUnit, _
                                           (txtTenantLast_1.Text & " " & txtTenantFirst_1.Text).Trim, _
                                           CShort(rbCheck.Checked), ucPaidDate.strDate, txtAmount.Text, _
                                           txtPaidBy.Text, PaidFor, PaidForDate)
        DbCmd.ExecuteNonQuery()

        ' Negated, so the payment lowers PastDue.
        AdjustPastDue(-GetNumberFromString(MakeDbNoLiteral(txtAmount.Text)))
        LoadRents()

        btnClear.Visible = True
        btnExit.Focus()

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds Amount to the tenant's PastDue (a payment comes off, a deleted one goes back on).
    ''' </summary>
    Private Sub AdjustPastDue(ByVal Amount As Double)
        ' Setting txtPastDue raises txt_Changed, which would show Save and Ignore; because PastDue
        ' is written to the database here, the buttons are put back as they were.
        Dim flgSave As Boolean = btnSave.Visible

        txtPastDue.Text = FmtDollar(CStr(GetNumberFromString(MakeDbNoLiteral(txtPastDue.Text)) + Amount))

        DbCmd.Parameters.Clear()
        ' Only PastDue is written, straight to the tenants table, leaving any unsaved edits in the
        ' other boxes unwritten.
        DbCmd.CommandText = "Update " & conTableTenants & " Set PastDue=? Where ID=?"
        AddParameter("pPastDue", MakeDbNoLiteral(txtPastDue.Text))
        AddParameter("pID", CStr(ID))
        DbCmd.ExecuteNonQuery()
        DbCmd.Parameters.Clear()

        btnSave.Visible = flgSave
        btnIgnore.Visible = flgSave
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        NewRent()
        pnlEditRepeatDelete.Visible = False
        txtAmount.Focus()
    End Sub

    ''' <summary>
    ''' In WinForms, Click comes before MouseUp, so a click on a cell hides the panel and then shows
    ''' it again, while a click anywhere else leaves it hidden.
    ''' </summary>
    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        pnlEditRepeatDelete.Visible = False
    End Sub

    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Dim hti As DataGrid.HitTestInfo = DataGrid1.HitTest(e.X, e.Y)

        ' Only clicks on a cell select a payment; headers and blank areas are ignored.
        If hti.Type <> DataGrid.HitTestType.Cell Then Exit Sub

        SelectedIdx = hti.Row
        If SelectedIdx > -1 Then DataGrid1.Select(SelectedIdx)
        ' The grid may be sorted by a header click, so the row is found by its ID column.
        SelectedID = CInt(DataGrid1.Item(SelectedIdx, 8))

        pnlEditRepeatDelete.Visible = True
    End Sub

    ''' <summary>
    ''' Needs the same permission as entering a rent, then a confirmation, before the payment is
    ''' deleted and the list reloaded.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not RentInputAllowed() Then Exit Sub
        If Not AreYouSureDelete("Rent Payment") Then Exit Sub

        DeleteRent(SelectedID)
        LoadRents()
    End Sub

    Private Sub DeleteRent(ByVal RentID As Integer)
        ' The row is looked up before the delete, so its amount is known and can be added back to
        ' PastDue.
        Dim r As DataRow = dt.Rows.Find(RentID)

        DbCmd.Parameters.Clear()
        DbCmd.CommandText = "Delete from " & conTableName & " where ID=?"
        AddParameter("pID", CStr(RentID))
        DbCmd.ExecuteNonQuery()
        DbCmd.Parameters.Clear()

        ' The deleted payment's amount goes back onto PastDue.
        AdjustPastDue(GetNumberFromString(r(conFieldAmount).ToString))

        pnlEditRepeatDelete.Visible = False
        flgDelete = False
    End Sub

    ''' <summary>
    ''' Filling the inputs raises rent_Changed, which shows Save; saving then deletes ModifyID and
    ''' inserts the edited payment.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        LoadFromRow()
        ModifyID = SelectedID
        flgDelete = True
    End Sub

    ''' <summary>
    ''' Copies the payment without setting flgDelete, so a save adds a new payment; Save stays
    ''' hidden until an input is changed.
    ''' </summary>
    Private Sub btnRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepeat.Click
        LoadFromRow()
        btnSaveRent.Visible = False
        pnlEditRepeatDelete.Visible = False
        DataGrid1.UnSelect(SelectedIdx)
    End Sub

    ''' <summary>
    ''' Every value except ByCheck comes from dt found by SelectedID; ByCheck is read from the
    ''' grid's Check or Cash text at SelectedIdx.
    ''' </summary>
    Private Sub LoadFromRow()
        Dim r As DataRow = dt.Rows.Find(SelectedID)

        With DataGrid1
            ucPaidDate.strDate = FmtDate(r(conFieldPaidDate).ToString)
            txtAmount.Text = FmtDollar(r(conFieldAmount).ToString)
            txtPaidBy.Text = r(conFieldPaidBy).ToString
            ' BoolCashCheckColumn shows the stored ByCheck as Check or Cash.
            rbCheck.Checked = CStr(.Item(SelectedIdx, 3)) = "Check"
            rbCash.Checked = Not rbCheck.Checked
            ' The month and year are split back out of the PaidFor text that DoSaveRent built.
            txtMonth.Text = GetMonthFromPaidFor(r(conFieldPaidFor).ToString)
            txtYear.Text = GetYearFromPaidFor(r(conFieldPaidFor).ToString)
        End With

        pnlEditRepeatDelete.Visible = False
        btnClear.Visible = True
    End Sub
#End Region

End Class
