Module modEnums
    'F1 help keys: DoF1(MenuName, MenuItem) finds the tblMenuHelp row.
    'MenuName is the menu of frmMain ("1" Tenant Payments ... "5" Utilities, "0" the main menu),
    'MenuItem the 0-based place of the item in that menu's list.

    Enum enBatch
        Main = 0                        'the main menu itself, MenuItem = the selected menu button
    End Enum

    Enum F1TenantPayments               'menu "1"
        MonthlyRentUpdate = 3
        MonthlyLateFeeUpdate = 4
    End Enum

    Enum F1UnitDetails                  'menu "4"
        UnitPropertyNotes = 0
        UpdateSmokeDate = 1
    End Enum

    Enum F1Utilities                    'menu "5"
        DeleteRecords = 2
    End Enum

    'Lease Expiration Report: item 3 of the Reports menu, which is menu "3"
    Public Const Units As Int16 = 3

End Module

Public Class frmMenuInd

    Enum MenuItemIndexes                'MenuName of frmMain's menus
        Forms = 3                       'Reports
    End Enum

    Enum FormNames                      'MenuItem in the Reports menu
        ReportMonthlyProfitAndLoss = 5
    End Enum

End Class
