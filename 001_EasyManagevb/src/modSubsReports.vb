''' <summary>
''' Opens the report forms, each as a new modal dialog created on every call. The monthly and annual
''' profit and loss reports appear only when LoggedInAdmin returns True. The notices report opens
''' one of two forms, depending on flgWordFound.
''' </summary>
Module modSubsReports

    Public Sub rpTenantPhoneNumbers()

        Dim PhoneReport As New frmReportTenantPhoneNumbers

        PhoneReport.ShowDialog()


    End Sub

    Public Sub rpTenantLatePayment()

        Dim LatePayment As New frmReportLateRentPayments

        LatePayment.ShowDialog()


    End Sub

    Public Sub rpNotices()

        ' When flgWordFound is set, the notices selection form opens; otherwise the plain notices
        ' report form opens.
        If flgWordFound Then

            Dim NoticesSelect As New frmReportNoticesSelect

            NoticesSelect.ShowDialog()

        Else

            Dim Notices As New frmReportNotices

            Notices.ShowDialog()

        End If

    End Sub
    Public Sub rpLeaseExpiration()

        Dim LeaseExpiration As New frmReportLeaseExpiration

        LeaseExpiration.ShowDialog()


    End Sub

    Public Sub rpTenant()

        Dim TenantReport As New frmReportTenant

        TenantReport.ShowDialog()


    End Sub

    Public Sub rpMonthlyProfitLoss()

        Dim CashFlow As New frmReportMonthlyProfitLoss

        ' The form is created before the check but is shown only when LoggedInAdmin returns True;
        ' otherwise the call does nothing.
        If LoggedInAdmin() Then

            CashFlow.ShowDialog()

        End If


    End Sub

    Public Sub rpIndividualRentRecord()

        Dim ReportRent As New frmReportIndividualRentRecord

        ReportRent.ShowDialog()


    End Sub

    Public Sub rpRent()

        Dim RentReport As New frmReportRent

        RentReport.ShowDialog()


    End Sub

    Public Sub rpAnnualProfitLoss()

        Dim AnnualCashFlow As New frmReportAnnualProfitLoss

        ' Uses the same admin check as the monthly report.
        If LoggedInAdmin() Then

            AnnualCashFlow.ShowDialog()

        End If


    End Sub

    Public Sub rpVacancyList()

        Dim VacancyList As New frmReportVacancyList

        VacancyList.ShowDialog()


    End Sub

    Public Sub rpSecurityDeposit()

        Dim SecDepRept As New frmReportSecurityDeposit

        SecDepRept.ShowDialog()


    End Sub

End Module
