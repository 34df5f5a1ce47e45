' Posts a monthly rent or late-fee charge to current tenants. On load it reads the last posted
' month for the chosen UpdateType from tblPostDate and proposes the following month, or asks for a
' starting month when none was posted. Saving refuses the same, an earlier or a future month, then
' records the new month, adds the charge to each matching tenant's PastDue and inserts a negative
' charge row in tblRents. A successful post marks the database to be compacted when the form
' closes, after the connection is closed. UpdateType must be set before the form loads, since the
' queries build column names from it.
Option Strict On
Option Explicit On

Public Class frmMonthlyUpdate

    ''' <summary>
    ''' "Rent" or "LateFee", set by the caller: which update this is.
    ''' </summary>
    Public UpdateType As String
    ''' <summary>
    ''' Used both to display months and, in DoSave, to compare the proposed month with the last one
    ''' as text, so two dates in the same month match.
    ''' </summary>
    Const conMonthYear As String = "MMM yyy"
    Dim flgAbort As Boolean = False
    ''' <summary>
    ''' Set only after a successful post; the closing handler compacts the database only then.
    ''' </summary>
    Dim flgCompactDatabase As Boolean = False


    Private Sub frmMonthlyUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Me.Text = ClickedFunctionText
        ' Opened before FillLastThis, which runs its query on DbCmd during load.
        OleDbOpen()
        FillLastThis()
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click to Exit this form")

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing
        OleDbClose()
        If flgCompactDatabase Then
            Me.lblCompacting.Visible = True
            ' Refresh paints the label at once, since the compaction runs on this thread before
            ' the form goes away.
            Me.lblCompacting.Refresh()
            CompactDatabase()
        End If
    End Sub

    Private Sub frmMonthlyUpdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 saves only while the save button is visible, the same gate the button itself has.
        If e.KeyCode = Keys.F5 And btnSave.Visible Then
            btnSave.Focus()
            DoSave()
        End If
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the help topic matching the update type.
            DoF1("1", CShort(IIf(UpdateType = "Rent", F1TenantPayments.MonthlyRentUpdate, _
            F1TenantPayments.MonthlyLateFeeUpdate)))

        End If
    End Sub

    Private Sub FillLastThis()
        Dim ddd As Date
        Dim sCmdText As String
        Dim this_update As Date
        'INITIAL POPUP FORM
        Dim MonthYearForm As New frmMonthYear()
        'GET LAST UPDATE
        sCmdText = "Select LastPost" & UpdateType & "Date from tblPostDate"
        ' The column read is LastPostRentDate or LastPostLateFeeDate, chosen by UpdateType.
        DbCmd.CommandText = sCmdText
        ddd = CType(DbCmd.ExecuteScalar.ToString, Date)

        ' 1/1/1900 marks a type never posted: the user picks the first month, txtLastUpdate stays
        ' empty and no future-month check runs here.
        If ddd = #1/1/1900# Then
            ddd = Now
            MonthYearForm.txtMonth.Text = ddd.Date.Month.ToString
            MonthYearForm.txtYear.Text = ddd.Date.Year.ToString
            MonthYearForm.Text = Me.Text
            MonthYearForm.ShowDialog()
            ' A midnight-only date means no month was chosen. The posted click reaches btnExit, the
            ' CancelButton, once the form shows, and closes it (a queued Esc finds no window under Mono).
            If MonthYearForm.MonthYear = #12:00:00 AM# Then
                BeginInvoke(New MethodInvoker(AddressOf btnExit.PerformClick))
                Exit Sub
            End If
            this_update = MonthYearForm.MonthYear
            Me.txtThisUpdate.Text = Format(this_update, conMonthYear)
            Exit Sub
        End If
        Me.txtLastUpdate.Text = Format(ddd, conMonthYear)
        ' The proposed month is one after the last; a last post in December rolls to January of
        ' the next year.
        this_update = DateAdd(DateInterval.Month, 1, ddd)
        Me.txtThisUpdate.Text = Format(this_update, conMonthYear)
        ' The form is put on screen during load so any future-month error box shows over it.
        Show()
        FutureMonth(this_update)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub

    Private Sub FutureMonth(ByVal ddd As Date)
        If ddd > Now Then UpdateNotAllowed("Future")
    End Sub

    Private Sub UpdateNotAllowed(ByVal Buf As String)
        ShowSaveError("Cannot UPDATE for a " & Buf & " month")
    End Sub

    Private Sub ShowSaveError(ByVal sss As String)
        MsgBox("Error: " & sss & ". Update not allowed.", MsgBoxStyle.Critical)
        btnSave.Visible = False
    End Sub

    Private Sub DoSave()
        If Not IsDate(txtThisUpdate.Text) Then
            ShowSaveError("Not a valid date")
            Exit Sub
        End If
        Dim sCmdText As String
        Dim lCount As Integer
        Dim Builder As clsTableBuilderUpdate
        Dim conditions As clsTableBuilderWhere
        Dim ddd As Date = CType(txtThisUpdate.Text, Date)
        sCmdText = Format(ddd, conMonthYear)
        ' A repeat of the last month, or a month before it, is not posted again.
        If sCmdText = txtLastUpdate.Text Then
            UpdateNotAllowed("THIS")
            Exit Sub
        End If
        ' AndAlso skips the date conversion when no month was posted before.
        If txtLastUpdate.Text.Length > 0 AndAlso ddd < CType(txtLastUpdate.Text, Date) Then
            UpdateNotAllowed("Prior")
            Exit Sub
        End If
        FutureMonth(ddd)
        'NO SAVE NECESSARY
        If btnSave.Visible = False Then Exit Sub
        Builder = New clsTableBuilderUpdate
        ' The post date is written before any tenant balance changes.
        Builder.DateLiteral("LastPost" & UpdateType & "Date", Me.txtThisUpdate.Text)
        DbCmd.CommandText = Builder.ToString("tblPostDate")
        Builder = Nothing
        DbCmd.ExecuteNonQuery()
        If UpdateType = "Rent" Then
            'Update tenant records
            Builder = New clsTableBuilderUpdate
            conditions = New clsTableBuilderWhere
            ' Rent is added for every tenant not moved out and with a last name.
            Builder.NoLiteral("PastDue", "PastDue+Rent")
            conditions.NoLiteral("MovedOut", "Null", " is ")
            conditions.NoLiteral("TenantLast_1", "Null", " is not ")
            sCmdText = Builder.ToString("tblTenants") & conditions.ToString
            Builder = Nothing
            conditions = Nothing
        Else
            'LATE FEE POSTING
            Builder = New clsTableBuilderUpdate
            conditions = New clsTableBuilderWhere

            Builder.NoLiteral("PastDue", "PastDue+LateFee")
            ' Late fees go only to current tenants already owing money who have a LateFee set.
            conditions.NumberLiteral("PastDue", "0", ">")
            conditions.NoLiteral("LateFee", "Null", " is not ")
            conditions.NoLiteral("MovedOut", "Null", " is ")
            conditions.NoLiteral("TenantLast_1", "Null", " is not ")
            sCmdText = Builder.ToString("tblTenants") & conditions.ToString
            Builder = Nothing
            conditions = Nothing
        End If

        DbCmd.CommandText = sCmdText
        ' The returned count of changed tenant rows is shown in lblCount.
        lCount = DbCmd.ExecuteNonQuery

        lblCount.Text = lCount.ToString
        btnSave.Visible = False

        'MAKE RENT TRANSACTIONS
        If UpdateType = "Rent" Then
            sCmdText = CreateUpdateString("AUTO-RENT UPDATE", "")
        Else
            ' This runs after balances change, so PastDue>0 here also matches the updated
            ' balances; tenants with no late fee got none.
            sCmdText = CreateUpdateString("Late Fee", " and PastDue>0 and LateFee is not null")
        End If
        DbCmd.CommandText = sCmdText
        DbCmd.ExecuteNonQuery()

        ' Only reached after both the balance update and the tblRents insert have run.
        flgCompactDatabase = True
    End Sub

    Private Function CreateUpdateString(ByVal PaidBy As String, ByVal WhereSuffix As String) As String
        ' Each matching tenant gets one tblRents row dated today, not by check, with the negated
        ' Rent or LateFee column as Amount, so a Rent of 500 is stored as -500; WhereSuffix must
        ' begin with " and ".
        Return "Insert into tblRents (Property,Unit,Tenant,ByCheck,PaidDate,Amount,PaidBy) " & _
        "select Property,Unit,TenantLast_1+' '+TenantFirst_1,0," & MakeDbDateLiteral(Now.ToShortDateString()) & _
        ",-" & UpdateType & "," & MakeDbStringLiteral(PaidBy) & _
        " From tblTenants Where MovedOut is null and TenantLast_1 is not null" & WhereSuffix
    End Function

    Private Sub txtThisUpdate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThisUpdate.TextChanged
        ' Any non-empty month text shows the save button again; empty text hides it.
        btnSave.Visible = (Me.txtThisUpdate.Text.Length > 0)
    End Sub
End Class
