''' <summary>
''' Compile-time constants shared across the program with no logic of their own. They are SQL
''' fragments and comparison operators for building query text, the names of tables, saved queries
''' and fields in an .mdb database, file and folder names, registry value names, print labels and
''' tooltip texts. Queries are built by joining these strings together, so the spaces inside each
''' one decide whether the pieces join correctly. Table, query and field names must match the
''' database exactly. Renaming one here without changing the database breaks every query that uses
''' it.
''' </summary>
Module modConst

    Public Const conBuildDate As String = "2007/7/6"

    Public Const conDbVersion As Int32 = 60

    ''' <summary>
    ''' Symbol operators have no padding. The word operators Is and Is Not have a space on each
    ''' side, so they can sit between a field and a value without running words together. For
    ''' example, conFieldRent &amp; conConditionIs &amp; conDbNull gives "Rent is Null".
    ''' </summary>
    Public Const conConditionEqual As String = "="
    Public Const conConditionGreaterThan As String = ">"
    Public Const conConditionGreaterThanOrEqual As String = ">="
    Public Const conConditionIs As String = " is "
    Public Const conConditionIsNot As String = " is not "
    Public Const conConditionLessThan As String = "<"
    Public Const conConditionLessThanOrEqual As String = "<="
    Public Const conConditionNotEqual As String = "<>"

    ''' <summary>
    ''' Plain file names with no folder part, so the caller decides which directory they are
    ''' combined with.
    ''' </summary>
    Public Const conFileSavedDataStructure As String = "SavedDataStructure.txt"
    Public Const conFileMultipleCompanies As String = "MultipleCompanies.txt"

    Public Const conExeName As String = "EasyManage6"
    Public Const conMdbName As String = "EasyManage6.mdb"
    Public Const conFileDefaultMDB As String = "EasyManage6.mdb"
    ''' <summary>
    ''' Both folder names end in a backslash so a file name can be appended directly, e.g.
    ''' conFolderDatabase &amp; conMdbName gives "Database\" followed by the .mdb file name, with no
    ''' separator to add.
    ''' </summary>
    Public Const conFolderDatabase As String = "Database\"
    Public Const conFolderNotices As String = "Notices\"
    Public Const conCollection As String = "99"
    Public Const conFontName As String = "Microsoft Sans Serif"
    Public Const conParamProperty As String = "pProperty"
    Public Const conPrintTotal As String = "Total"
    Public Const conPrintGrandTotal As String = "Grand Total"
    Public Const conPrintSubTotal As String = "subTotal"
    Public Const conSeparator As String = ", "
    ''' <summary>
    ''' As a .NET custom date format, dd is the two-digit day, yy the two-digit year and MM the
    ''' two-digit month. Uppercase MM is needed because lowercase mm means minutes. The pattern
    ''' always yields six digits in day-year-month order, not the usual day-month-year.
    ''' </summary>
    Public Const conRegistrationDateString As String = "ddyyMM"     'used to translate the NUMBER stored in tblUnlock

    Public Const conRegDaysName As Int32 = 7    'for Unregistered version, only display name attributes for last 7 days
    Public Const conRegDaysDemo As Int32 = 90   'Unregistered version days demonstration time recharge

    'Registry Keys
    Public Const conKeySaveMonth As String = "SaveMonth"
    Public Const conKeySaveYear As String = "SaveYear"
    Public Const conKeyLocate As String = "LocateFilename"
    Public Const conKeySave As String = "SaveFilename"
    Public Const conKeyPrinter As String = "Printer"
    Public Const conKeyQifFolder As String = "QifFolder"
    Public Const conKeyCurrentCompany As String = "CurrentCompany"
    Public Const conKeyDatabaseSaveDate As String = "DatabaseSaveDate"

    ''' <summary>
    ''' Uppercase text, so any comparison against it must match that case unless it is made
    ''' case-insensitive.
    ''' </summary>
    Public Const conAll As String = "ALL"
    ''' <summary>
    ''' The vbCrLf splits the caption over two lines, giving "F8/Save" on the first line and "Again"
    ''' on the second.
    ''' </summary>
    Public Const conBtnSaveAgain As String = "F8/Save" & vbCrLf & "Again"

    ''' <summary>
    ''' Every conQuery name below begins with this prefix, just as every conTable name begins with
    ''' conTable. So a name's prefix tells whether it refers to a saved query or a table.
    ''' </summary>
    Public Const conQuery As String = "qry"
    Public Const conQueryCategories As String = "qryCategories"                        'Categories sorted by MenuItem
    Public Const conQueryExpenseReport As String = "qryExpenseReport"                  'Expense Report
    Public Const conQueryExport As String = "qryExport"                                'tblExport with translated Categories
    Public Const conQueryFirstAddress As String = "qryFirstAddress"                    'Rents sorted by First Address
    Public Const conQueryIndividualRent As String = "qryIndividualRent"                'Individual Rents (SELECTED property/unit) include past tenants
    Public Const conQueryIndividualRentBoth As String = "qryIndividualRentBoth"        'Individual Rents (Tenant & Property)
    Public Const conQueryIndividualRentIn As String = "qryIndividualRentIn"            'Individual Rents (SELECTED property/unit) include CURRENT tenants
    Public Const conQueryIndividualRentOut As String = "qryIndividualRentOut"          'Individual Rents (SELECTED property/unit) include MOVED OUT tenants
    Public Const conQueryRentsAddress As String = "qryRentsAddress"                    'used to create the STRING of 'address' for the tenant moving in
    Public Const conQueryTenantInfo As String = "qryTenantInfo"                        'find LATEST moved in date for a tenant
    Public Const conQueryTenantReport As String = "qryTenantReport"                    'Tenant Report
    Public Const conQueryUnitTenants As String = "qryUnitTenants"                      'find Tenant Name given Property & Unit

    Public Const conTable As String = "tbl"
    Public Const conTableAdmin As String = "tblAdmin"
    Public Const conTableCategories As String = "tblCategories"
    Public Const conTableCompanySettings As String = "tblCompanySettings"
    Public Const conTableExport As String = "tblExport"
    Public Const conTableLedger As String = "tblLedger"
    Public Const conTableMenuHelp As String = "tblMenuHelp"
    Public Const conTableMovedOut As String = "tblMovedOut"
    Public Const conTablePostDate As String = "tblPostDate"
    Public Const conTablePropertyUnits As String = "tblPropertyUnits"
    Public Const conTableRents As String = "tblRents"
    Public Const conTableTenants As String = "tblTenants"
    Public Const conTableUnlock As String = "tblUnlock"
    Public Const conTableVersion As String = "tblVersion"

    ''' <summary>
    ''' Column names used when building SQL and reading result columns. The _1, _2 and _3 suffixes
    ''' are part of the stored names and are not indexes added in code.
    ''' </summary>
    Public Const conFieldAddress As String = "Address"
    Public Const conFieldAddress_1 As String = "Address_1"
    Public Const conFieldAddress_2 As String = "Address_2"
    Public Const conFieldAmount As String = "Amount"
    Public Const conFieldByCheck As String = "ByCheck"
    Public Const conFieldCategory As String = "Category"
    Public Const conFieldCity As String = "City"
    Public Const conFieldComment_1 As String = "Comment_1"
    Public Const conFieldComment_2 As String = "Comment_2"
    Public Const conFieldComment_3 As String = "Comment_3"
    Public Const conFieldDescription As String = "Description"
    Public Const conFieldCheckNr As String = "CheckNr"
    Public Const conFieldExpenseDate As String = "ExpenseDate"
    Public Const conFieldFirstOfAddress As String = "FirstOfAddress"
    Public Const conFieldForWhat As String = "ForWhat"
    Public Const conFieldID As String = "ID"
    Public Const conFieldLastRaise As String = "LastRaise"
    Public Const conFieldLateFee As String = "LateFee"
    Public Const conFieldLastPostLateFeeDate As String = "LastPostLateFeeDate"
    Public Const conFieldLastPostRentDate As String = "LastPostRentDate"
    Public Const conFieldLeaseExpire As String = "LeaseExpire"
    Public Const conFieldMenuItem As String = "MenuItem"
    Public Const conFieldMenuName As String = "MenuName"
    Public Const conFieldMenuText As String = "MenuText"
    Public Const conFieldMisc As String = "Misc"
    Public Const conFieldMovedIn As String = "MovedIn"
    Public Const conFieldMovedOut As String = "MovedOut"
    Public Const conFieldName As String = "Name"
    Public Const conFieldPaidBy As String = "PaidBy"
    Public Const conFieldPaidDate As String = "PaidDate"
    Public Const conFieldPaidFor As String = "PaidFor"
    Public Const conFieldPaidForDate As String = "PaidForDate"
    Public Const conFieldPaidTo As String = "PaidTo"
    Public Const conFieldPassword As String = "Password"
    Public Const conFieldPastDue As String = "PastDue"
    Public Const conFieldProperty As String = "Property"
    Public Const conFieldRegisterDate As String = "RegisterDate"
    Public Const conFieldRegisterKey As String = "RegisterKey"
    Public Const conFieldRent As String = "Rent"
    Public Const conFieldSecurityDeposit As String = "SecurityDeposit"
    Public Const conFieldSecurityDepositDate As String = "SecurityDepositDate"
    Public Const conFieldSmokeDate As String = "SmokeDate"
    Public Const conFieldState As String = "State"
    Public Const conFieldTenant As String = "Tenant"
    Public Const conFieldTenantLast_1 As String = "TenantLast_1"
    Public Const conFieldUnit As String = "Unit"
    Public Const conFieldVersion As String = "Version"
    Public Const conFieldZip As String = "Zip"

    'DB
    Public Const conDbAll As String = "*"
    ''' <summary>
    ''' These two are data values compared with or written into column text, not SQL syntax. Their
    ''' exact case and spacing matter when matching stored rows.
    ''' </summary>
    Public Const conDbAutoRentUpdate As String = "AUTO-RENT UPDATE"
    ''' <summary>
    ''' The leading space lets this be appended straight after a column in an ORDER BY list, e.g.
    ''' conFieldMovedIn &amp; conDbDesc gives "MovedIn desc".
    ''' </summary>
    Public Const conDbDesc As String = " desc"
    ''' <summary>
    ''' The trailing space, and no leading one, makes this a prefix for a column list, e.g.
    ''' conDbDistinct &amp; conFieldProperty gives "Distinct Property".
    ''' </summary>
    Public Const conDbDistinct As String = "Distinct "
    ''' <summary>
    ''' There is a leading space but no trailing one, so whatever follows must begin with its own
    ''' space or parenthesis to form a valid list.
    ''' </summary>
    Public Const conDbIn As String = " In"
    Public Const conDbCount As String = "count(*)"
    Public Const conDbLateFee As String = "Late Fee"
    ''' <summary>
    ''' Padded on both sides like the word operators above. With the wildcard, conFieldName &amp;
    ''' conDbLike &amp; "'Sm" &amp; conDbLikeWildchar &amp; "'" gives "Name Like 'Sm%'".
    ''' </summary>
    Public Const conDbLike As String = " Like "
    Public Const conDbLikeWildchar As String = "%"
    ''' <summary>
    ''' Written unquoted into SQL, so it acts as the Null keyword rather than the text "Null". It
    ''' pairs with conConditionIs and conConditionIsNot.
    ''' </summary>
    Public Const conDbNull As String = "Null"

    'Printing
    Public Const conDefaultPrinter As String = "<Default Printer>"

    'Tooltips
    Public Const conTtAdd As String = "Click to Add"
    ''' <summary>
    ''' Tooltip texts only change what the user reads. Editing them does not affect queries or
    ''' stored data.
    ''' </summary>
    Public Const conTtChkListbox As String = "Click the checkbox to select an item for printing"
    Public Const conTtDatagrid As String = "Click a row to select it for Modify or Delete"
    Public Const conTtDdProperty As String = "Select a Property from the dropdown"
    Public Const conTtDdUnit As String = "Select a Unit from the dropdown"
    Public Const conTtDelete As String = "Click to Delete"
    Public Const conTtDeSelectAll As String = "Click to Deselect All items"
    Public Const conTtExit As String = "Click to Exit this form"
    Public Const conTtEnterDate As String = "Enter a Date"
    Public Const conTtIgnore As String = "Click to Ignore"
    Public Const conTtModify As String = "Click to Modify"
    Public Const conTtModifyDelete As String = "Click to Modify/Delete"
    Public Const conTtMonth As String = "Enter a Month"
    Public Const conTtPrint As String = "Click to send to the printer"
    Public Const conTtPreview As String = "Click to show on the screen"
    Public Const conTtSave As String = "Click to Save"
    ''' <summary>
    ''' Describes the same save-then-save-again action as the two-line conBtnSaveAgain caption, so
    ''' wording changes to one should be checked against the other.
    ''' </summary>
    Public Const conTtSaveAgain As String = "Click to Save (and then Save Again)"
    Public Const conTtSelectAll As String = "Click to Select All items"
    Public Const conTtTreeview As String = "Double Click Property to show Units, Click Unit to show details"
    Public Const conTtYear As String = "Enter a Year"

End Module
