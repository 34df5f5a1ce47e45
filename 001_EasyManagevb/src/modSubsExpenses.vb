''' <summary>
''' Opens the expense forms. Each sub creates a new form instance, shows it modally, and returns
''' only after the user closes it.
''' </summary>
Module modSubsExpenses

    Public Sub exEnterExpenses()

        Dim EnterExpenses As New frmEnterExpenses

        EnterExpenses.ShowDialog()


    End Sub

    Public Sub exReviseExpenses()

        Dim ReviseExpenses As New frmReviseExpenses

        ReviseExpenses.ShowDialog()

    End Sub

    Public Sub exExpenseReport()

        Dim ExpenseReport As New frmExpenseReport

        ExpenseReport.ShowDialog()

    End Sub


    Public Sub exExpenseQifImport()

        Dim QifImport As New frmQIF

        QifImport.ShowDialog()

    End Sub

End Module
