Imports System.ComponentModel
Imports System.Data.OleDb

''' <summary>
''' Moves a tenant into an empty unit (a new tblTenants row whose details are then entered in
''' Tenant Functions) or the tenant of a let unit out (the row goes to tblMovedOut with the date).
''' </summary>
Public Class frmTenantMoveInMoveOut

    ''' <summary>
    ''' Set by the caller: True closes the form after one move, False serves several moves.
    ''' </summary>
    Public JustOne As Boolean

    ''' <summary>
    ''' True while a combo box is being filled; both SelectedIndexChanged handlers then do nothing,
    ''' and LoadUnits calls ShowUnit itself once the fill is over.
    ''' </summary>
    Private flgLoading As Boolean
    Private TenantID As Object      'tblTenants ID of the unit's tenant, Nothing when the unit is empty

    Private Sub frmTenantMoveInMoveOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = ClickedFunctionText
        OleDbOpen()
        btnEnter.Top = btnExit.Top
        ' LoadBox selects the first item while its reader is still open, so the handlers wait
        ' until each load is done.
        flgLoading = True
        LoadProperties(cboProperty, False)
        flgLoading = False
        ' Runs after the flag is cleared, so the first property's units are loaded and ShowUnit
        ' runs once for the unit then selected.
        LoadUnits()

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")
        ToolTip1.SetToolTip(cboProperty, "Select a Property from the dropdown")
        ToolTip1.SetToolTip(cboUnit, "Select a Unit from the dropdown")
        ucDate.SetTT("Enter a Date")
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        OleDbClose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' Moves the focus on to the next control, as the Tab key would.
        SendKeys.Send("{tab}")
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If GotF5(e, btnSave) Then DoSave()
        ' F1 asks DoF1 for the help of menu "1" (Tenant Payments), item 1, following the keys
        ' described in modEnums.
        If e.KeyCode = Keys.F1 Then DoF1("1", 1)
    End Sub

    Private Sub cboProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProperty.SelectedIndexChanged
        If flgLoading Then Exit Sub
        LoadUnits()
    End Sub

    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged
        If flgLoading Then Exit Sub
        ShowUnit()
    End Sub

    Private Sub LoadUnits()
        flgLoading = True
        LoadUnitsBasedOnProperty(cboUnit, cboProperty.Text, False)
        flgLoading = False
        ShowUnit()
    End Sub

    ''' <summary>
    ''' Shows the address and the tenants of the selected unit and whether it is a move in or out.
    ''' </summary>
    Private Sub ShowUnit()
        Dim dr As OleDbDataReader
        Dim SelectFrom As New clsTableBuilderSelect

        ' Every call starts from a blank display with Save hidden; Save comes back only when
        ' ucDate raises DateChange.
        lblAddress.Text = ""
        lblTenants.Text = ""
        ucDate.strDate = ""
        btnSave.Visible = False
        ' With no unit selected (an empty list gives SelectedIndex -1), the panel stays hidden and
        ' nothing is queried.
        pnlMove.Visible = cboUnit.SelectedIndex >= 0
        If Not pnlMove.Visible Then Exit Sub

        SelectFrom.AddField(conDbAll)
        ' WhereParamPropertyUnit adds its two parameters to DbCmd each time it is called, so each
        ' query below clears them before the next call adds its own pair.
        DbCmd.CommandText = SelectFrom.ToString(conQueryRentsAddress) & WhereParamPropertyUnit()
        dr = DbCmd.ExecuteReader
        If dr.Read Then
            lblAddress.Text = dr(conFieldAddress).ToString & conSeparator & GetCityStateZip(dr(conFieldCity).ToString, dr(conFieldState).ToString, dr(conFieldZip).ToString)
        End If
        dr.Close()
        DbCmd.Parameters.Clear()

        ' Column order: notes, ID, four last/first name pairs, smoke date.
        DbCmd.CommandText = SelectFrom.ToString(conQueryUnitTenants) & WhereParamPropertyUnit()
        dr = DbCmd.ExecuteReader
        Do While dr.Read
            ' Columns 2 to 9 hold the four name pairs, so iii takes 2, 4, 6 and 8 for the last
            ' name and iii + 1 gives the first name. A pair with an empty last name adds no line,
            ' and every matching row is added.
            For iii As Integer = 2 To 8 Step 2
                If dr(iii).ToString.Length > 0 Then
                    lblTenants.Text &= GetFullNameSpace(dr(iii).ToString, dr(iii + 1).ToString) & vbCrLf
                End If
            Next
        Loop
        dr.Close()
        DbCmd.Parameters.Clear()

        ' A fresh builder, so only the ID field is selected this time.
        SelectFrom = New clsTableBuilderSelect
        SelectFrom.AddField(conFieldID)
        DbCmd.CommandText = SelectFrom.ToString(conTableTenants) & WhereParamPropertyUnit()
        ' ExecuteScalar gives Nothing when no tblTenants row has this property and unit, which
        ' marks the unit as empty.
        TenantID = DbCmd.ExecuteScalar
        DbCmd.Parameters.Clear()

        If TenantID Is Nothing Then
            lblTenants.Text = "VACANT"
            lblDate.Text = "Moved In"
            btnSave.Text = "F5/Move In"
        Else
            lblDate.Text = "Moved Out"
            btnSave.Text = "F5/Move Out"
        End If
    End Sub

    Private Function WhereParamPropertyUnit() As String
        Dim Where As New clsTableBuilderWhere

        ' OleDb binds the two ? placeholders by position, so the parameters must be added in the
        ' same order: property first, then unit.
        Where.NoLiteral(conFieldProperty, "?", conConditionEqual)
        Where.NoLiteral(conFieldUnit, "?", conConditionEqual)
        AddParameter("pProperty", cboProperty.Text)
        AddParameter("pUnit", cboUnit.Text)
        Return Where.ToString
    End Function

    Private Sub ucDate_DateChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucDate.DateChange
        ' Save is offered only after a date has been entered.
        btnSave.Visible = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub

    Private Sub DoSave()
        ' When TryAgainDate returns True, nothing is saved and the form stays as it is.
        If TryAgainDate(False, ucDate) Then Exit Sub

        ' TenantID is the value read by the last ShowUnit, so the direction follows what the form
        ' currently shows.
        If TenantID Is Nothing Then
            DbCmd.CommandText = tblTenantInsert(cboProperty.Text, cboUnit.Text, ucDate.strDate, "")
            DbCmd.ExecuteNonQuery()
            MsgBox("Tenant moved in to " & cboProperty.Text & ": " & cboUnit.Text & "." & vbCrLf & vbCrLf & _
                   "Enter the new tenant's details in Tenant Functions.", MsgBoxStyle.Information, Text)
        Else
            MoveOut(ucDate.strDate)
        End If

        If JustOne Then
            Close()
        Else
            ' Re-reading the unit refreshes TenantID, so the same unit now offers the opposite
            ' move.
            ShowUnit()
            cboUnit.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies the tenant's row to tblMovedOut with the moved-out date, then removes it from
    ''' tblTenants.
    ''' </summary>
    Private Sub MoveOut(ByVal MovedOut As String)
        Dim dr As OleDbDataReader
        Dim SelectFrom As New clsTableBuilderSelect
        Dim Where As New clsTableBuilderWhere
        Dim Delete As New clsTableBuilderDelete
        Dim Sql As String
        Dim NewID As Integer

        ' The new tblMovedOut row gets every field, MovedIn included, from the update below.
        DbCmd.CommandText = tblTenantInsert(cboProperty.Text, cboUnit.Text, "", MovedOut)
        DbCmd.ExecuteNonQuery()
        ' The row just inserted is taken to be the one with the highest ID in the moved-out table.
        SelectFrom.AddField("Max(" & conFieldID & ")")
        DbCmd.CommandText = SelectFrom.ToString(conTableMovedOut)
        NewID = CInt(DbCmd.ExecuteScalar)

        SelectFrom = New clsTableBuilderSelect
        SelectFrom.AddField(conDbAll)
        Where.NoLiteral(conFieldID, "?", conConditionEqual)
        ' The same Where is used again for the delete below; it holds a single ? for the tenant's
        ' ID.
        AddParameter("pID", TenantID.ToString)
        DbCmd.CommandText = SelectFrom.ToString(conTableTenants) & Where.ToString
        dr = DbCmd.ExecuteReader
        dr.Read()
        ' F turns each column into text. The moved-in, lease-expire and last-raise dates also go
        ' through FmtDate, and MovedOut fills the moved-out field.
        Sql = tblTenantUpdate(NewID, _
            F(dr, "TenantLast_1"), F(dr, "TenantFirst_1"), F(dr, "TenantLast_2"), F(dr, "TenantFirst_2"), _
            F(dr, "TenantLast_3"), F(dr, "TenantFirst_3"), F(dr, "TenantLast_4"), F(dr, "TenantFirst_4"), _
            F(dr, "HomePhone_1"), F(dr, "WorkPhone_1"), F(dr, "HomePhone_2"), F(dr, "WorkPhone_2"), F(dr, "EmergencyPhone"), _
            F(dr, conFieldRent), F(dr, conFieldLateFee), FmtDate(F(dr, conFieldMovedIn)), FmtDate(F(dr, conFieldLeaseExpire)), _
            F(dr, "Employer"), FmtDate(F(dr, conFieldLastRaise)), F(dr, "Parking"), F(dr, conFieldSecurityDeposit), F(dr, conFieldPastDue), _
            F(dr, "Appliance"), F(dr, conFieldComment_1), F(dr, conFieldComment_2), F(dr, conFieldComment_3), F(dr, conFieldMisc), _
            MovedOut, F(dr, "Email_1"), F(dr, "Email_2"), F(dr, "Email_3"), F(dr, "Email_4"))
        ' The reader is closed and its parameter cleared before DbCmd runs the update, because the
        ' shared command cannot run another statement while its reader is open.
        dr.Close()
        DbCmd.Parameters.Clear()
        DbCmd.CommandText = Sql
        DbCmd.ExecuteNonQuery()

        Delete.AddField(conDbAll)
        ' The tenant is deleted only after the copy has been filled in. The ID parameter is added
        ' again because it was cleared above.
        DbCmd.CommandText = Delete.ToString(conTableTenants) & Where.ToString
        AddParameter("pID", TenantID.ToString)
        DbCmd.ExecuteNonQuery()
        DbCmd.Parameters.Clear()
    End Sub

    Private Function F(ByVal dr As OleDbDataReader, ByVal Name As String) As String
        ' A DBNull column gives an empty string through ToString.
        Return dr(Name).ToString
    End Function

End Class
