Module modCommon

    Sub LoadNotices(ByRef NoticesPath As String, ByRef lst As ListBox, ByVal Extension As String)
        'read the Notices folder for files with the specified extension and load them into the listbox

        Dim File As String

        If Dir(NoticesPath, FileAttribute.Directory) = "" Then
            MsgBox("Serious Error: missing Notices folder." & vbCrLf & vbCrLf & _
                "Cannot run this function.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'first call to DIR must specify the pattern to find
        File = Dir(NoticesPath & "*." & Extension, 0)

        Do Until File = ""
            lst.Items.Add(File)
            File = Dir()
        Loop

        If lst.Items.Count = 0 Then
            MsgBox("Serious Error: no " & Extension & " files found in Notices folder. " & _
                   "Cannot run this function.", MsgBoxStyle.Critical)
        Else
            lst.SelectedIndex = 0
        End If


    End Sub

    Function GetYearFromPaidFor(ByVal sss As String) As String
        'given PaidFor, return the YEAR

        If sss.Length <= 4 Then Return ""
        Return sss.Substring(sss.Length - 4)

    End Function

    Function GetMonthFromPaidFor(ByVal sss As String) As String
        'given PaidFor, return the MONTH

        If sss.Length <= 4 Then Return ""
        Return sss.Substring(0, sss.Length - 4)

    End Function

    Function GetRegistrationDate(ByVal RegistrationDate As String) As Date
        'given the date string (DDYYMM) in tblUnlock, return the date
        If RegistrationDate.Length <> 6 Then Return Nothing

        Return CDate(RegistrationDate.Substring(4, 2) & "/" & RegistrationDate.Substring(0, 2) & "/20" & RegistrationDate.Substring(2, 2))

    End Function

    Sub AddParameter(ByRef Name As String, ByVal Value As String)
        Dim ccc As New OleDb.OleDbParameter
        ccc.ParameterName = Name
        ccc.Value = Value
        DbCmd.Parameters.Add(ccc)
    End Sub

    Sub FixMonthYear(ByRef txtMonth As TextBox, ByRef txtYear As TextBox)
        'fix the month and year text boxes to default to the current month/year
        txtMonth.Text = Now.Month
        txtYear.Text = Now.Year
    End Sub

    Function GetDateFromDays(ByVal Days As Double) As String
        Return DateAdd(DateInterval.Day, Days, Now).ToShortDateString
    End Function

    Function GetCategoryFrom(ByVal CategoryDescription As String) As String
        'given "fann - floo", return the fann category
        Return CategoryDescription.Substring(0, 2).TrimEnd
    End Function

    Function GetFirstname(ByVal FullName As String) As String
        'given "Zerber, John" returns "John"
        Dim iCommaLocation As Int16

        GetFirstname = FullName
        iCommaLocation = FullName.IndexOf(",")
        If iCommaLocation = -1 Then Exit Function
        GetFirstname = FullName.Substring(iCommaLocation + 2)

    End Function

    Function GetLastname(ByVal FullName As String) As String
        'given "Zerber, John" returns "Zerber"
        Dim iCommaLocation As Int16

        GetLastname = ""
        iCommaLocation = FullName.IndexOf(",")
        If iCommaLocation = -1 Then Exit Function
        GetLastname = FullName.Substring(0, iCommaLocation)
    End Function


    Function GetFullNameComma(ByVal LastName As String, ByVal FirstName As String) As String
        GetFullNameComma = LastName
        If LastName.Length > 0 Then GetFullNameComma &= ", " & FirstName
    End Function

    Function GetFullNameSpace(ByVal LastName As String, ByVal FirstName As String) As String
        GetFullNameSpace = LastName
        If LastName.Length > 0 Then GetFullNameSpace = FirstName & " " & LastName
    End Function

    Function RegistrationKeyGet(ByVal Key As String) As String
        ' returns the 'real' registration key from the Key string, returns "" if NOT valid

        Dim Deciphered As String
        Dim Straight As String

        'decipher the KEY
        Deciphered = DeCrypt(Trim(Key))
        Straight = Deciphered.Replace("@", "")
        If Deciphered.Length - Straight.Length = 3 And IsNumeric(Straight) Then
            'VALID key returned
            Return Straight
        Else
            'NOT valid
            Return ""
        End If

    End Function

    Sub GetRegistrationInfo(ByRef rKey As String, ByRef rDate As String)
        'returns the Registration Key and the Registration Date as a string (ddyymm)

        Dim ccc As New clsTableBuilderSelect
        Dim reader As OleDb.OleDbDataReader

        ccc.AddField(conDbAll)
        DbCmd.CommandText = ccc.ToString(conTableUnlock)

        reader = DbCmd.ExecuteReader()
        If reader.Read Then
            rKey = reader(0).ToString
            rDate = reader(1).ToString
        End If
        reader.Close()

    End Sub

    Sub GetPrintableCompanyInfo()
        'get info for printing multiple lines

        On Error GoTo L0

        DbCmd.CommandText = "Select * from tblCompanySettings"
        Dim reader As OleDb.OleDbDataReader = DbCmd.ExecuteReader()

        If reader.Read() Then
            PrintCompanyName = reader(0).ToString
            PrintCompanyAddress_1 = reader(1).ToString
            PrintCompanyAddress_2 = reader(2).ToString
            PrintCompanyCSZ = reader(3).ToString & " ," & reader(4).ToString & " " & reader(5).ToString
            printCompanyPhone = reader(6).ToString
        End If

        reader.Close()
L0:
    End Sub

    Sub DeleteAllDataRecords()

        Dim ttt As New clsTableBuilderUpdate
        OleDbOpen()

        DeleteFromTable(conTableLedger, "")
        DeleteFromTable(conTableMovedOut, "")
        DeleteFromTable(conTablePropertyUnits, "")
        DeleteFromTable(conTableRents, "")
        DeleteFromTable(conTableTenants, "")

        ttt.DateLiteral(conFieldLastPostRentDate, #1/1/1900#)
        ttt.DateLiteral(conFieldLastPostLateFeeDate, #1/1/1900#)

        DbCmd.CommandText = ttt.ToString(conTablePostDate)
        DbCmd.ExecuteNonQuery()

        OleDbClose()
    End Sub

    Sub DeleteFromTable(ByVal Table As String, ByVal strProperty As String)
        Dim ccc As New clsTableBuilderDelete
        Dim wwhere As New clsTableBuilderWhere

        ccc.AddField(conDbAll)
        If strProperty.Length > 0 Then
            wwhere.StringLiteral(conFieldProperty, strProperty, conConditionEqual)
        End If
        DbCmd.CommandText = ccc.ToString(Table) & wwhere.ToString
        DbCmd.ExecuteNonQuery()
    End Sub


    Function ChklstInString(ByRef chlst As CheckedListBox, ByRef ExceptItem As String) As String
        'return the checklist items as a text string
        'suitable for using in an SQL statement: "('Orange','Apple')"
        'ONLY for SELECTED items
        'don't include the ExceptItem

        Dim iii As Int16
        Dim Ccc As New clsCommaDelimited
        Dim sss As String

        For iii = 0 To chlst.CheckedItems.Count - 1
            sss = chlst.Items(chlst.CheckedIndices(iii))
            If sss <> ExceptItem Then Ccc.AddField(sss)
        Next

        Return Ccc.ToString

    End Function

    Function ChklstInOp(ByRef chlst As CheckedListBox) As String
        'return the checklist items as a text string suitable for using in an
        'SQL statement for SELECTED items:  " In('Apples','Oranges')"

        Dim iii As Int16
        Dim In1 As New clsTableBuilderIn

        With chlst
            For iii = 0 To .CheckedItems.Count - 1
                In1.AddField(.Items(.CheckedIndices(iii)))
            Next
        End With

        Return In1.ToString

    End Function

    Function ChklstInParam(ByRef chlst As CheckedListBox) As String
        'as ChklstInOp, but each SELECTED item goes to DbCmd as a parameter
        'and the text returned holds only the markers: "(?,?)"

        Dim iii As Int16
        Dim Ccc As New clsCommaDelimited

        With chlst
            For iii = 0 To .CheckedItems.Count - 1
                Ccc.AddField("?")
                AddParameter(conParamProperty & iii, .Items(.CheckedIndices(iii)))
            Next
        End With

        Return "(" & Ccc.ToString & ")"

    End Function

    Sub SetClearChecks(ByVal bool As Boolean, ByRef chklst As CheckedListBox, ByRef pnl As Panel)

        Dim iii As Int16

        'set or clear each item in the checklistbox
        With chklst
            For iii = 0 To .Items.Count - 1
                .SetItemChecked(iii, bool)
            Next
        End With

        If chklst.Items.Count > 0 Then pnl.Visible = bool

    End Sub

    Function WherePropertyUnit(ByVal PropertyName As String, ByVal UnitName As String) As String
        ' PropertyName -> "Property"
        ' UnitName -> "Unit"

        Dim www As New clsTableBuilderWhere

        www.StringLiteral(conFieldProperty, PropertyName, conConditionEqual)
        www.StringLiteral(conFieldUnit, UnitName, conConditionEqual)
        Return www.ToString

    End Function

    Function PropertyUnitOrderBy() As String
        'returns the Property/Unit 'ORDER BY' statement

        Dim oob As New clsTableBuilderOrderBy

        oob.AddField(conFieldProperty)
        oob.AddField(conFieldUnit)
        Return oob.ToString

    End Function

    Sub BuildDbLeft(ByRef FieldName As String, ByVal sss As String, ByRef tbWhere As clsTableBuilderWhere)
        'append sql LEFT onto the end of the tbWhere statement

        tbWhere.StringLiteral("Left(" & FieldName & "," & sss.Length & ")", sss, conConditionEqual)
    End Sub

    Sub SearchArrowKeys(ByVal e As KeyEventArgs, ByRef lstDisplay As ListBox)
        'check for Arrow up/down - event handlers in forms
        ' frmSearchLedger, frmSearchTenants

        If e.KeyCode = Keys.Up Then
            If lstDisplay.SelectedIndex > 0 Then lstDisplay.SelectedIndex -= 1
            e.Handled = True
        End If

        If e.KeyCode = Keys.Down Then
            If lstDisplay.SelectedIndex < lstDisplay.Items.Count - 1 Then lstDisplay.SelectedIndex += 1
            e.Handled = True
        End If
    End Sub

    Sub SearchPgKeys(ByVal e As KeyEventArgs, ByRef txtTenant As TextBox, ByRef txtProperty As TextBox, ByRef txtUnit As TextBox)
        'check for Page Up/Down keys

        If e.KeyCode = Keys.PageUp Then
            'focus on the PREVIOUS possible item
            If txtProperty.Focused Then txtTenant.Focus()
            If txtUnit.Focused Then txtProperty.Focus()
            e.Handled = True
        End If

        If e.KeyCode = Keys.PageDown Then
            'focus on the NEXT possible item
            If txtProperty.Focused Then txtUnit.Focus()
            If txtTenant.Focused Then txtProperty.Focus()
            e.Handled = True
        End If
    End Sub

    Sub CompactDatabase()
        'compact the database

        Dim ccc As New JRO.JetEngine
        Dim sourceDB As String = DbPath & modSettings.DbName
        Dim destDB As String = DbPath & "Compact.mdb"

        If Dir(destDB) <> "" Then Kill(destDB)
        Try
            ccc.CompactDatabase(OpenAccConnStr(sourceDB), OpenAccConnStr(destDB) & ";" & "Jet OLEDB:Engine Type=5")
        Catch ex As Exception
            MsgBox("Warning: unable to compact database. Is it locked by someone else (check for an .LDB file in the same folder)?", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        Kill(sourceDB)
        Rename(destDB, sourceDB)
    End Sub

    Function NumberOfDaysBad(ByRef sss As String) As Boolean
        'check the general NUMBER OF DAYS field
        'return TRUE if bad (not a number)

        If Not IsNumeric(sss) Then
            MsgBox("Error: Number Of Days is not a valid number.", MsgBoxStyle.Critical)
            Return True
        End If

    End Function

    Function StringLimit(ByVal sss As String, ByVal www As Int16) As String
        'return the sss string limited to the length of www

        If sss.Length < www Then Return sss
        Return sss.Substring(0, www)
    End Function

    Function LikeWildBoth(ByVal sss As String) As String
        'make this String a "%like" for a SQL like %FIND%

        Return conDbLikeWildchar & sss & conDbLikeWildchar

    End Function

    Function LikeWildLeft(ByVal sss As String) As String
        'make this String a "%like" for a SQL like %FIND

        Return conDbLikeWildchar & sss
    End Function

    Function LikeWildRight(ByVal sss As String) As String
        'make this String a "%like" for a SQL like FIND%

        Return sss & conDbLikeWildchar
    End Function

    Function AreYouSureDelete(ByVal Item As String, ByVal ParamArray Additional() As String) As Boolean
        'display the "WARNING: are you sure?" message before deleting something
        'return TRUE if yes
        Dim ttt As String
        If Additional.Length > 0 Then
            ttt = Additional(0) & vbLf & vbLf
        Else
            ttt = ""
        End If
        AreYouSureDelete = MsgBox("Warning: are you sure you want to remove the selected " & Item & "?" & vbLf & vbLf & ttt & "(Hint: if you can't see the selected item, click on the title bar of this box and drag it out of the way.)", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = vbYes
    End Function

    Function HintSaveBeforeDelete() As String
        'returns the string for "(Hint: do you need to save this before deleting it?)

        Return vbLf & vbLf & "(Hint: before doing this Delete you might want to click " & "'No'" & " and SAVE the database so that if you are making a mistake, you can RESTORE to a good version later.)" & vbLf & vbLf
    End Function

    Function TestNumberInRange(ByRef txt As TextBox, ByVal Lower As Int16, ByVal Upper As Int16, ByVal Buf As String) As Boolean
        'check for input in limits
        Dim www As Int16
        Try
            www = CInt(txt.Text)
        Catch
            'anything that is not a number ends up in an ERROR
            MsgBox("Error: not a number. Try again.", MsgBoxStyle.Critical)
            txt.Focus()
            Return False
        End Try
        If www < Lower Then
            MsgBox("Error: " & Buf & " is too low. Try again.", MsgBoxStyle.Critical)
            txt.Focus()
            Return False
        ElseIf www > Upper Then
            MsgBox("Error: " & Buf & " is too HIGH. Try again.", MsgBoxStyle.Critical)
            txt.Focus()
            Return False
        End If
        Return True     'everything is ok

    End Function

    Function TestMonthYearInRange(ByRef txtMonth As TextBox, ByRef txtYear As TextBox) As Boolean
        'check for Month, Year input in valid range

        If TestNumberInRange(txtMonth, 1, 12, "Month") AndAlso _
            TestNumberInRange(txtYear, 2000, 2050, "Year") Then
            Return True
        End If

    End Function

    Function LeaveSingle(ByRef sss As String) As Boolean
        'used with MONEY fields
        'if null, return FALSE
        'if not a number, return FALSE
        'put in 2 decimal places
        'return TRUE if ok
        If sss.Length = 0 Then Return False
        If Not IsNumeric(sss) Then
            MsgBox("Warning: above NOT a valid NUMBER.", MsgBoxStyle.Exclamation, sss)
            Return False
        End If
        sss = FmtDollar(sss)
        Return True
    End Function

    Function GetNumberFromString(ByVal sss As String) As Double
        'return the number contained in the STRING
        'if null return 0

        If sss.Length = 0 Then Return 0D
        Return CDbl(sss)
    End Function

    Function GetCityStateZip(ByVal City As String, ByVal State As String, ByVal Zip As String) As String
        'return a string of concantenated values

        GetCityStateZip = City & " " & State & " " & Zip

    End Function

    Function GetFromTo(ByVal strFrom As String, ByVal strTo As String) As String
        'used for headings in reports "from Feb 2007 to Mar 2008"
        GetFromTo = "from " & strFrom & " to " & strTo

    End Function

    Function GetFirstDayOfMonthYear(ByVal ddd As Date) As Date
        'given a DATE, replace the DAY with a 1 and return the date
        GetFirstDayOfMonthYear = DateSerial(Year(ddd), Month(ddd), 1)

    End Function

    Function GetRegistrationKey(ByRef txt As TextBox) As String
        'get the registration key and test validity

        Dim str As String
        Dim Straight As String

        Try
            str = DeCrypt(txt.Text)
        Catch
            str = ""
        End Try

        'see if there are 3 @'s in it
        Straight = str.Replace("@", "")
        If str.Length - Straight.Length = 3 And IsNumeric(Straight) Then
            'VALID key returned
            Return Straight
        Else
            'NOT valid
            MsgBox("Error: INVALID registration key. Try again or Exit.", MsgBoxStyle.Critical)
            txt.Focus()
        End If

    End Function

    Function GotF5(ByVal e As KeyEventArgs, ByVal btn As Button) As Boolean
        'return TRUE if F5 was pressed and the button is visible

        If e.KeyCode = Keys.F5 And btn.Visible Then GotF5 = True

    End Function

    Function LoggedInAdmin() As Boolean
        'return TRUE if the Admin is logged in, else warn

        If flgLoggedInAdmin Then Return True
        LoggedInWarning("Admin")
        Return False

    End Function

    Function LoggedInPowerUser() As Boolean
        'return TRUE if a PowerUser (or Admin) is logged in, else warn

        If flgLoggedInPowerUser Or flgLoggedInAdmin Then Return True
        LoggedInWarning("PowerUser or Admin")
        Return False

    End Function

    Private Sub LoggedInWarning(ByVal sss As String)
        MsgBox("Warning: " & sss & " is NOT logged in. This function is not available.", MsgBoxStyle.Information, ClickedFunctionText)
    End Sub

    Sub SetClickedFunctionText(ByRef lbl As Label)
        'remember the text of the clicked function (without the leading characters)
        ClickedFunctionText = lbl.Text.Substring(3).Replace("&&", "&")
    End Sub

    Function TryAgainDate(ByVal flgEmptyOK As Boolean, ByVal ucDate As ucDateGetter.ucDateGetter) As Boolean
        'check the date of a date control: empty only if flgEmptyOK
        'return TRUE if bad (the user was told and the focus is back on the date)
        Dim sMessage As String = ""

        If ucDate.strDate.Length = 0 Then
            If flgEmptyOK Then Return False
            sMessage = "Date is missing"
        ElseIf Not IsDate(ucDate.strDate) Then
            sMessage = "Not a valid date"
        End If

        If sMessage.Length = 0 Then Return False
        MsgBox("Error: " & sMessage & ". Try again.", MsgBoxStyle.Critical, ucDate.strDate)
        ucDate.Refocus()
        Return True
    End Function

    Function TryAgainDateBuf(ByVal flgEmptyOK As Boolean, ByVal ParamArray ucDates() As ucDateGetter.ucDateGetter) As Boolean
        'check each date control in turn, stop at the first bad one
        'return TRUE if bad

        For Each ucDate As ucDateGetter.ucDateGetter In ucDates
            If TryAgainDate(flgEmptyOK, ucDate) Then Return True
        Next
        Return False
    End Function

    Function TryAgainAmount(ByVal flgEmptyOK As Boolean, ByVal txt As TextBox) As Boolean
        'check the amount in a text box: empty only if flgEmptyOK
        'return TRUE if bad (the user was told and the focus is back on the amount)
        Dim sMessage As String = ""

        If txt.Text.Length = 0 Then
            If flgEmptyOK Then Return False
            sMessage = "Amount is missing"
        ElseIf Not IsNumeric(txt.Text) Then
            sMessage = "Not a valid amount"
        End If

        If sMessage.Length = 0 Then Return False
        MsgBox("Error: " & sMessage & ". Try again.", MsgBoxStyle.Critical, txt.Text)
        txt.SelectionStart = 0
        txt.SelectionLength = txt.Text.Length
        txt.Focus()
        Return True
    End Function

    Function TryAgainAmountBuf(ByVal flgEmptyOK As Boolean, ByVal ParamArray txts() As TextBox) As Boolean
        'check each amount text box in turn, stop at the first bad one
        'return TRUE if bad

        For Each txt As TextBox In txts
            If TryAgainAmount(flgEmptyOK, txt) Then Return True
        Next
        Return False
    End Function

    Sub Upperize(ByVal e As KeyPressEventArgs)
        'make the typed character a capital (KeyPress handlers)
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

End Module
