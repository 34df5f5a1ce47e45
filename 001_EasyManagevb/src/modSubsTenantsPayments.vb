''' <summary>
''' Opens the tenant and payment forms modally, setting a public field on each form before
''' ShowDialog. frmTenantFunctions handles both current and moved tenants, chosen by
''' flgTenantFunctions. frmMonthlyUpdate handles both the rent run and the late fee run, chosen by
''' UpdateType.
''' </summary>
Module modSubsTenantsPayments

    Public Sub tpTenantFunctions()

        Dim TenantFunctions As New frmTenantFunctions

        TenantFunctions.flgTenantFunctions = True

        TenantFunctions.ShowDialog()

    End Sub

    Public Sub tpTenantMoveInMoveOut()

        Dim TenantMoveInMoveOut As New frmTenantMoveInMoveOut

        TenantMoveInMoveOut.JustOne = False

        TenantMoveInMoveOut.ShowDialog()

    End Sub

    Public Sub tpMonthlyLateFeeUpdate()

        Dim MonthlyUpdate As New frmMonthlyUpdate

        MonthlyUpdate.UpdateType = "LateFee"

        ' The monthly update opens only when LoggedInPowerUser returns True; the rent update uses
        ' the same check.
        If LoggedInPowerUser() Then

            MonthlyUpdate.ShowDialog()

        End If

    End Sub

    Public Sub tpMonthlyRentUpdate()

        Dim MonthlyUpdate As New frmMonthlyUpdate

        MonthlyUpdate.UpdateType = "Rent"

        If LoggedInPowerUser() Then

            MonthlyUpdate.ShowDialog()

        End If

    End Sub

    Public Sub tpMovedTenantInformation()

        Dim TenantFunctions As New frmTenantFunctions

        TenantFunctions.flgTenantFunctions = False

        TenantFunctions.ShowDialog()

    End Sub

End Module
