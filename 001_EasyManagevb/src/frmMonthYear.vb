' Asks for a month and year and hands it back through MonthYear, which the caller reads once the
' form closes. Both Save and F5 go through DoSave: it checks the text boxes, builds the first day
' of that month, and refuses any month after the current one. On a refusal the form stays open.
' Ignore closes the form with MonthYear cleared to Nothing.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic

Public Class frmMonthYear
    ''' <summary>
    ''' Holds the first day of the chosen month after a good save, and Nothing after Ignore or a
    ''' refused month.
    ''' </summary>
    Public MonthYear As Date
    Private Const conMonthYear As String = "MMM yyy"

    Private Sub frmMonthYear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Put tool tips
        ToolTip1.SetToolTip(btnSave, "Click to Save")
        ToolTip1.SetToolTip(btnIgnore, "Click to Ignore")

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()

    End Sub

    Private Sub frmMonthYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Pg 5.3 USERS GUIDE - if press [F5] - act like Save button clicked
        If e.KeyCode = Windows.Forms.Keys.F5 And btnSave.Visible = True Then
            ' Focus moves to Save first, as it would on a real click, before the same save path
            ' runs.
            btnSave.Focus()
            DoSave()

        End If

    End Sub

    Private Sub DoSave()
        'Call common data check module
        Dim NextMonth As Date
        'Test Date range
        If TestMonthYearInRange(txtMonth, txtYear) = False Then
            Exit Sub
        End If

        'Convert to Date
        MonthYear = GetFirstDayOfMonthYear(CDate(txtMonth.Text() & "/1/" & txtYear.Text))

        'Check month/year not GREATER than now
        NextMonth = DateAdd(DateInterval.Month, 1, Now)
        ' If the current month is M, the limit is the first day of M+1, so month M passes and
        ' month M+1 is refused.
        If MonthYear >= GetFirstDayOfMonthYear(NextMonth) Then
            MsgBox("Error: entered Month/Year CANNOT be AFTER this month. " & _
                    "Only THIS month or prior months allowed. Try again.", _
                    MsgBoxStyle.Critical, Format(MonthYear, conMonthYear))
            ' Clearing the value means a caller that closes this form later can't pick up the
            ' refused month.
            MonthYear = Nothing
            Exit Sub
        End If

        'Save ok
        Me.Close()

    End Sub

    Private Sub btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnore.Click
        MonthYear = Nothing
        Me.Close()

    End Sub

End Class
