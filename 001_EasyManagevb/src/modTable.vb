''' <summary>
''' Builds SQL statement text for the ledger, property unit, tenant, rent and unlock tables; the
''' text is returned, not run, and the caller executes it. Each function passes column names and
''' values to a builder object, using StringLiteral, NumberLiteral, DateLiteral or NoLiteral for
''' each column, and returns the builder's ToString for the target table. Updates that match
''' particular rows append the text of a clsTableBuilderWhere. Tenant statements go to tblTenants or
''' tblMovedOut, depending on whether a moved-out value is given.
''' </summary>
Module modTable


    ''' <summary>
    ''' Sets the two registration columns of tblUnlock; this function adds no row condition.
    ''' </summary>
    Public Function UpdateUnlock(ByVal rKey As String, ByVal rDate As String) As String

        Dim Sql As New clsTableBuilderUpdate

        Sql.StringLiteral("RegisterDate", rDate)

        Sql.StringLiteral("RegisterKey", rKey)

        Return Sql.ToString("tblUnlock")

    End Function

    Public Function tblLedgerInsert(ByRef Amount As String,
                                    ByRef PropertyName As String,
                                    ByRef PaidTo As String,
                                    ByRef ExpenseDate As String,
                                    ByRef Category As String,
                                    ByRef ForWhat As String,
                                    ByRef CheckNr As String) As String

        Dim Sql As New clsTableBuilderInsert


        ' Amount is written as a number and ExpenseDate as a date literal; the other five columns
        ' are written as quoted strings.
        Sql.NumberLiteral("Amount", Amount)

        Sql.StringLiteral("Property", PropertyName)

        Sql.StringLiteral("PaidTo", PaidTo)

        Sql.DateLiteral("ExpenseDate", ExpenseDate)

        Sql.StringLiteral("Category", Category)

        Sql.StringLiteral("ForWhat", ForWhat)

        Sql.StringLiteral("CheckNr", CheckNr)

        Return Sql.ToString("tblLedger")

    End Function

    ''' <summary>
    ''' Writes the same seven columns, with the same literal kinds, as tblLedgerInsert, but renders
    ''' them as an update of tblLedger.
    ''' </summary>
    Public Function tblLedgerUpdate(ByVal Amount As String, ByVal PropertyName As String, ByVal PaidTo As String, ByVal ExpenseDate As String, ByVal Category As String, ByVal ForWhat As String, ByVal CheckNr As String) As String

        Dim Sql As New clsTableBuilderUpdate

        Sql.NumberLiteral("Amount", Amount)

        Sql.StringLiteral("Property", PropertyName)

        Sql.StringLiteral("PaidTo", PaidTo)

        Sql.DateLiteral("ExpenseDate", ExpenseDate)

        Sql.StringLiteral("Category", Category)

        Sql.StringLiteral("ForWhat", ForWhat)

        Sql.StringLiteral("CheckNr", CheckNr)


        Return Sql.ToString("tblLedger")

    End Function

    Public Function tblPropertyUnitsInsert(ByRef PropertyName As String, ByRef UnitName As String) As String

        Dim Sql As New clsTableBuilderInsert

        Sql.StringLiteral("Property", PropertyName)

        Sql.StringLiteral("Unit", UnitName)

        Return Sql.ToString("tblPropertyUnits")

    End Function


    ''' <summary>
    ''' PropertyName and Unit only pick the row through the WHERE text; they are not in the SET
    ''' list, so this update never renames a unit.
    ''' </summary>
    Public Function tblPropertyUnitsUpdate(ByRef PropertyName As String,
                                           ByRef Unit As String,
                                           ByRef SmokeDate As String,
                                           ByRef Address As String,
                                           ByRef City As String,
                                           ByRef State As String,
                                           ByRef Zip As String,
                                           ByRef Misc As String) As String

        Dim SqlUpdate As New clsTableBuilderUpdate
        Dim SqlWhere As New clsTableBuilderWhere


        SqlUpdate.DateLiteral("SmokeDate", SmokeDate)

        SqlUpdate.StringLiteral("Address", Address)

        SqlUpdate.StringLiteral("City", City)

        SqlUpdate.StringLiteral("State", State)

        SqlUpdate.StringLiteral("Zip", Zip)

        SqlUpdate.StringLiteral("Misc", Misc)

        SqlWhere.StringLiteral("Property", PropertyName, "=")

        SqlWhere.StringLiteral("Unit", Unit, "=")

        Return SqlUpdate.ToString("tblPropertyUnits") & SqlWhere.ToString

    End Function

    ''' <summary>
    ''' Any non-empty MovedOut, even a single space, selects tblMovedOut; only an empty string
    ''' selects tblTenants. Because Length is read, MovedOut cannot be Nothing.
    ''' </summary>
    Public Function GetTenantOrMovedOutTable(ByRef MovedOut As String) As String

        If MovedOut.Length > 0 Then Return "tblMovedOut"

        Return "tblTenants"

    End Function

    ''' <summary>
    ''' Inserts a new tenant row with only Property, Unit and MovedIn set; MovedOut picks the table
    ''' but is not written as a column.
    ''' </summary>
    Public Function tblTenantInsert(ByRef strProperty As String,
                                    ByRef strUnit As String,
                                    ByVal MovedIn As String,
                                    ByVal MovedOut As String) As String

        Dim Sql As New clsTableBuilderInsert

        Sql.StringLiteral("Property", strProperty)

        Sql.StringLiteral("Unit", strUnit)

        Sql.DateLiteral("MovedIn", MovedIn)

        Return Sql.ToString(GetTenantOrMovedOutTable(MovedOut))

    End Function


    ''' <summary>
    ''' Rewrites every editable column of one tenant row, matched by ID. The table comes from
    ''' MovedOut, so the value passed must put the update in the table that holds the row; otherwise
    ''' the ID is matched in the other table.
    ''' </summary>
    Public Function tblTenantUpdate(ByVal ID As Integer,
                                   ByVal TenantLast_1 As String,
                                   ByVal TenantFirst_1 As String,
                                   ByVal TenantLast_2 As String,
                                   ByVal TenantFirst_2 As String,
                                   ByVal TenantLast_3 As String,
                                   ByVal TenantFirst_3 As String,
                                   ByVal TenantLast_4 As String,
                                   ByVal TenantFirst_4 As String,
                                   ByVal HomePhone_1 As String,
                                   ByVal WorkPhone_1 As String,
                                   ByVal HomePhone_2 As String,
                                   ByVal WorkPhone_2 As String,
                                   ByVal EmergencyPhone As String,
                                   ByVal Rent As String,
                                   ByVal LateFee As String,
                                   ByVal MovedIn As String,
                                   ByVal LeaseExpire As String,
                                   ByVal Employer As String,
                                   ByVal LastRaise As String,
                                   ByVal Parking As String,
                                   ByVal SecurityDeposit As String,
                                   ByVal PastDue As String,
                                   ByVal Appliance As String,
                                   ByVal Comment_1 As String,
                                   ByVal Comment_2 As String,
                                   ByVal Comment_3 As String,
                                   ByVal Note As String,
                                   ByVal MovedOut As String,
                                   ByVal Email_1 As String, ByVal Email_2 As String, ByVal Email_3 As String, ByVal Email_4 As String) As String

        Dim SqlUpdate As New clsTableBuilderUpdate
        Dim SqlWhere As New clsTableBuilderWhere


        SqlUpdate.StringLiteral("TenantLast_1", TenantLast_1)

        SqlUpdate.StringLiteral("TenantFirst_1", TenantFirst_1)

        SqlUpdate.StringLiteral("TenantLast_2", TenantLast_2)

        SqlUpdate.StringLiteral("TenantFirst_2", TenantFirst_2)

        SqlUpdate.StringLiteral("TenantLast_3", TenantLast_3)

        SqlUpdate.StringLiteral("TenantFirst_3", TenantFirst_3)

        SqlUpdate.StringLiteral("TenantLast_4", TenantLast_4)

        SqlUpdate.StringLiteral("TenantFirst_4", TenantFirst_4)


        SqlUpdate.StringLiteral("HomePhone_1", HomePhone_1)

        SqlUpdate.StringLiteral("WorkPhone_1", WorkPhone_1)

        SqlUpdate.StringLiteral("HomePhone_2", HomePhone_2)

        SqlUpdate.StringLiteral("WorkPhone_2", WorkPhone_2)

        SqlUpdate.StringLiteral("EmergencyPhone", EmergencyPhone)


        ' Money columns are written as numbers, not quoted strings.
        SqlUpdate.NumberLiteral("Rent", Rent)

        SqlUpdate.NumberLiteral("LateFee", LateFee)


        SqlUpdate.DateLiteral("MovedIn", MovedIn)

        SqlUpdate.DateLiteral("MovedOut", MovedOut)

        SqlUpdate.DateLiteral("LeaseExpire", LeaseExpire)


        SqlUpdate.StringLiteral("Employer", Employer)

        SqlUpdate.DateLiteral("LastRaise", LastRaise)

        SqlUpdate.StringLiteral("Parking", Parking)


        SqlUpdate.NumberLiteral("SecurityDeposit", SecurityDeposit)

        SqlUpdate.NumberLiteral("PastDue", PastDue)

        SqlUpdate.StringLiteral("Appliance", Appliance)


        SqlUpdate.StringLiteral("Comment_1", Comment_1)

        SqlUpdate.StringLiteral("Comment_2", Comment_2)

        SqlUpdate.StringLiteral("Comment_3", Comment_3)


        ' The Note argument is stored in the Misc column.
        SqlUpdate.StringLiteral("Misc", Note)


        SqlUpdate.StringLiteral("Email_1", Email_1)

        SqlUpdate.StringLiteral("Email_2", Email_2)

        SqlUpdate.StringLiteral("Email_3", Email_3)

        SqlUpdate.StringLiteral("Email_4", Email_4)


        ' ID is matched through NoLiteral, so it is written without quotes.
        SqlWhere.NoLiteral("ID", ID, "=")

        ' MovedOut both fills its own date column and selects the table the update targets.
        Return SqlUpdate.ToString(GetTenantOrMovedOutTable(MovedOut)) & SqlWhere.ToString

    End Function

    ''' <summary>
    ''' Records one rent payment in tblRents; UnitName, ByCheck and Amount have no ByRef and so are
    ''' passed by value.
    ''' </summary>
    Public Function tblRentsInsert(ByRef PropertyName As String,
                                   UnitName As String,
                                   ByRef Tenant As String,
                                   ByCheck As Short,
                                   ByRef PaidDate As String,
                                   Amount As String,
                                   ByRef PaidBy As String,
                                   ByRef PaidFor As String,
                                   ByRef PaidForDate As String) As String

        Dim Sql As New clsTableBuilderInsert


        Sql.StringLiteral("Property", PropertyName)

        Sql.StringLiteral("Unit", UnitName)

        Sql.StringLiteral("Tenant", Tenant)

        Sql.NumberLiteral("ByCheck", ByCheck)

        Sql.DateLiteral("PaidDate", PaidDate)

        Sql.NumberLiteral("Amount", Amount)

        ' An empty PaidBy leaves that column out of the insert, rather than writing an empty
        ' string.
        If PaidBy.Length > 0 Then

            Sql.StringLiteral("PaidBy", PaidBy)

        End If

        ' PaidFor arrives as a string but is written as a number.
        Sql.NumberLiteral("PaidFor", PaidFor)

        Sql.DateLiteral("PaidForDate", PaidForDate)

        Return Sql.ToString("tblRents")

    End Function

    ''' <summary>
    ''' Returns one assignment for a SET list, with a trailing comma before the next item, e.g. Name
    ''' LeaseExpire with a Value of only spaces gives LeaseExpire=Null,.
    ''' </summary>
    Public Function DateOrNull(ByRef Name As String, ByRef Value As String) As String

        Dim strValue As String = Value.Trim

        ' IIf evaluates both of its branches, so MakeDbDateLiteral is called even when the trimmed
        ' value is empty; only the choice of result depends on the length.
        Return Name & "=" & IIf(strValue.Length = 0, "Null", MakeDbDateLiteral(strValue)) & ","

    End Function

End Module
