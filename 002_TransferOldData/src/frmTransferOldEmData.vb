' Copies data from an old dBase data set into an Access database, after an optional admin-password
' check. On load, the form finds or sets up the Access file from a saved setting and asks for the
' password when tblAdmin holds one. It then offers a folder list, and the Do It button is enabled
' only for a folder that contains ctgy_fil.dbf. A click clears each Access target table and
' refills it row by row from the matching dBase file, then runs follow-up updates. DoIt and
' DoTenants share the reader dr, the recordset AccRs and open file number 1 with the error
' printers, so the printers must run while dr is still on the row that failed.
Option Explicit On

Imports System.IO
Imports System.Data.Odbc

Public Class frmTransferOldEmData
    ''' <summary>
    ''' The command gets its connection only in btnDoIt_Click, so it cannot run before a transfer
    ''' starts.
    ''' </summary>
    Private cmd As New Data.Odbc.OdbcCommand
    Private cn As New Data.Odbc.OdbcConnection
    Private AccDb As New ADODB.Connection
    Private AccRs As New ADODB.Recordset
    Private AccRsError As New ADODB.Recordset
    Private Const conSection As String = "General"  'section of the saved settings
    Private Const conExeName As String = "EasyManage6"
    Private Const conDbfTestFile As String = "\ctgy_fil.dbf"
    Private DbPath As String
    Private DbName As String = "EasyManage6.mdb"
    Private DbfPath As String
    ''' <summary>
    ''' The reader stays on the current dBase row, so PrintErrorHeader and PrintErrorLine can read
    ''' the schema and values of the row whose insert failed.
    ''' </summary>
    Private dr As Data.Odbc.OdbcDataReader
    Private Buf As String
    Private flgErrorsFound As Boolean
    ''' <summary>
    ''' Set while a transfer runs, so disabling the button does not also show the not-found label.
    ''' </summary>
    Private flgTransferInProgress As Boolean = False
    Private Idx As Short

Private Sub frmTransferOldEmData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim Path As String
    Dim Password As String
    Dim myForm As frmAdministratorLogin

    ' SettingGet returns an empty string when nothing is stored yet, which marks a first run.
    Buf = SettingGet("LocateFilename")
    'Do I have a stored location?
    If Buf.Length = 0 Then
        ' On a first run the current directory becomes the base folder, and the database is copied
        ' from it into its Database subfolder unless a copy is already there.
        Buf = CurDir() & "\"
        'Store this location
        '
        'Do the mdb file exist? If not, copy it there
        Path = Buf & "Database\" & DbName
        If File.Exists(Path) = False Then
            FileCopy(Buf & DbName, Path)
        End If
        SettingPut("LocateFilename", Buf)
    End If
    ' The base folder is stored with a trailing backslash, so appending "Database\" gives a valid
    ' path.
    DbPath = Buf & "Database\"

    ' Do we have a password?
    myForm = New frmAdministratorLogin
    OpenAccDb(DbPath & DbName, AccDb)
    Buf = "Select Admin from tblAdmin"
    OpenAccRS(Buf, AccRs, AccDb)
    ' The password is the first field of the first row in tblAdmin, and an empty value skips the
    ' login dialog entirely.
    Password = AccRs.Fields(0).Value.ToString
    AccRs.Close()
    AccDb.Close()
    If Password.Length > 0 Then
        ' Start the login screen
        myForm.strPasswordAdmin = Password
        myForm.ShowDialog()

        ' No login?
        If myForm.flgPasswordAdmin = False Then
            MsgBox("Error: admin password was incorrect or not entered - aborting", MsgBoxStyle.Critical)
            End
        End If
    End If
    LoadPath()
End Sub

''' <summary>
''' Picks the starting folder, C:\EM if it holds the old data and C:\ otherwise, and sets the button
''' and the not-found label to match that folder.
''' </summary>
Private Sub LoadPath()
    Dim DefaultPath As String = "C:\EM"

    'Does this exist?
    If Not HasOldData(DefaultPath) Then
        DefaultPath = "C:\"
    End If
    Me.DirListBox1.Path = DefaultPath
    If HasOldData(DefaultPath) Then
        Me.btnDoIt.Enabled = True
    Else
        Me.btnDoIt.Enabled = False
    End If
    Me.lblNotFound.Visible = Not Me.btnDoIt.Enabled
End Sub

' Whether Folder holds the old data, its files named in lower case or in DOS's upper case.
Private Function HasOldData(ByVal Folder As String) As Boolean
    Return Dir(Folder & conDbfTestFile).Length > 0 Or Dir(Folder & UCase(conDbfTestFile)).Length > 0
End Function

Private Sub DirListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DirListBox1.SelectedIndexChanged
    Dim Buf As String

    ' DirList at DirListIndex is the selected folder's path, and the label follows the button
    ' through btnDoIt_EnabledChanged.
    Buf = Me.DirListBox1.DirList(Me.DirListBox1.DirListIndex)
    If HasOldData(Buf) Then
        Me.btnDoIt.Enabled = True
    Else
        Me.btnDoIt.Enabled = False
    End If
End Sub

Private Sub btnDoIt_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btnDoIt.EnabledChanged
    If flgTransferInProgress = False Then
        Me.lblNotFound.Visible = Not Me.btnDoIt.Enabled
    End If
End Sub

Private Sub DirListBox1_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DirListBox1.EnabledChanged
    Me.lblFindOldData.Enabled = Me.DirListBox1.Enabled
End Sub

Private Sub btnDoIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoIt.Click
    ' MovedOut
    Dim tblMovedOut(20, 1) As Int16
    tblMovedOut(0, 0) = 0 : tblMovedOut(0, 1) = 0
    tblMovedOut(1, 0) = 1 : tblMovedOut(1, 1) = 1
    tblMovedOut(2, 0) = 10 : tblMovedOut(2, 1) = 6
    tblMovedOut(3, 0) = 11 : tblMovedOut(3, 1) = 7
    tblMovedOut(4, 0) = 12 : tblMovedOut(4, 1) = 18
    tblMovedOut(5, 0) = 13 : tblMovedOut(5, 1) = 19
    tblMovedOut(6, 0) = 14 : tblMovedOut(6, 1) = 20
    tblMovedOut(7, 0) = 15 : tblMovedOut(7, 1) = 8
    tblMovedOut(8, 0) = 16 : tblMovedOut(8, 1) = 9
    tblMovedOut(9, 0) = 17 : tblMovedOut(9, 1) = 10
    tblMovedOut(10, 0) = 18 : tblMovedOut(10, 1) = 11
    tblMovedOut(11, 0) = 19 : tblMovedOut(11, 1) = 12
    tblMovedOut(12, 0) = 20 : tblMovedOut(12, 1) = 13
    tblMovedOut(13, 0) = 21 : tblMovedOut(13, 1) = 14
    tblMovedOut(14, 0) = 22 : tblMovedOut(14, 1) = 15
    tblMovedOut(15, 0) = 23 : tblMovedOut(15, 1) = 17
    tblMovedOut(16, 0) = 25 : tblMovedOut(16, 1) = 21
    tblMovedOut(17, 0) = 26 : tblMovedOut(17, 1) = 16
    tblMovedOut(18, 0) = 27 : tblMovedOut(18, 1) = 22
    tblMovedOut(19, 0) = 28 : tblMovedOut(19, 1) = 23
    tblMovedOut(20, 0) = 29 : tblMovedOut(20, 1) = 24

    ' TENANTS
    Dim Tenants(21, 1) As Int16
    Tenants(0, 0) = 0 : Tenants(0, 1) = 0
    Tenants(1, 0) = 1 : Tenants(1, 1) = 1
    Tenants(2, 0) = 10 : Tenants(2, 1) = 6
    Tenants(3, 0) = 11 : Tenants(3, 1) = 7
    Tenants(4, 0) = 12 : Tenants(4, 1) = 19
    Tenants(5, 0) = 13 : Tenants(5, 1) = 20
    Tenants(6, 0) = 14 : Tenants(6, 1) = 21
    Tenants(7, 0) = 15 : Tenants(7, 1) = 8
    Tenants(8, 0) = 16 : Tenants(8, 1) = 9
    Tenants(9, 0) = 17 : Tenants(9, 1) = 10
    Tenants(10, 0) = 18 : Tenants(10, 1) = 11
    Tenants(11, 0) = 19 : Tenants(11, 1) = 12
    Tenants(12, 0) = 20 : Tenants(12, 1) = 13
    Tenants(13, 0) = 21 : Tenants(13, 1) = 14
    Tenants(14, 0) = 22 : Tenants(14, 1) = 15
    Tenants(15, 0) = 23 : Tenants(15, 1) = 17
    Tenants(16, 0) = 24 : Tenants(16, 1) = 18
    Tenants(17, 0) = 25 : Tenants(17, 1) = 22
    Tenants(18, 0) = 26 : Tenants(18, 1) = 16
    Tenants(19, 0) = 27 : Tenants(19, 1) = 23
    Tenants(20, 0) = 28 : Tenants(20, 1) = 24
    Tenants(21, 0) = 29 : Tenants(21, 1) = 25

    ' DefaultButton2 makes No the default answer, so pressing Enter cancels the wipe.
    If MsgBox("Warning - this operation will remove all existing database entries. Are you sure you want to do this?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
        Exit Sub
    End If
    Me.Cursor = Cursors.WaitCursor

    flgTransferInProgress = True
    Me.lblFindOldData.Visible = False
    Me.DirListBox1.Enabled = False
    Me.btnDoIt.Enabled = False
    Me.btnExit.Visible = False
    Me.Refresh()

    ' With the dBase driver, DefaultDir is the chosen folder and each .dbf file there is read as a
    ' table named after the file.
    Buf = "DRIVER=Microsoft dBase Driver (*.dbf);DefaultDir=" & Me.DirListBox1.DirList(Me.DirListBox1.DirListIndex) & ";Extended Properties=DBASE III"
    cn = New Data.Odbc.OdbcConnection(Buf)
    cmd.Connection = cn
    cn.Open()

    ' Open Access database
    Dim Path As String = DbPath & DbName
    OpenAccDb(Path, AccDb)

    ' Open error file
    FileOpen(1, "C:\CopyErrors.txt", OpenMode.Output)
    flgErrorsFound = False

    ' This is where it all happens
    ' ****************************
    DoTenants("TENANTS", "tblTenants", Tenants)
    DoTenants("MovedOut", "tblMovedOut", tblMovedOut)
    DoIt("prop_fil", "tblPropertyUnits")
    DoIt("ctgy_fil", "tblCategories")
    DoIt("ledger", "tblLedger")
    DoIt("rent_fil", "tblRents")

    UpdatePaidForDate("tblRents")
    ' Runs the saved Access query named upd99.
    AccDb.Execute("upd99")

    ' Update postdates so that all entries will get processed
    Buf = "Update tblPostDate set LastPostRentDate=#1/1/1900#, LastPostLateFeeDate=#1/1/1900#"
    AccDb.Execute(Buf)
    ' The error file is closed before flgErrorsFound decides whether to offer it for viewing.
    FileClose(1)
    cn.Close()
    AccDb.Close()

    If flgErrorsFound Then
        Me.lblCopyErrors.Visible = True
        Me.btnCopyErrors.Visible = True
    End If

    Me.lblAllDone.Visible = True
    Me.lblAllDone.Refresh()
    Me.lblAllDone.Text = "All Done"
    Me.btnExit.Visible = True
    Me.Cursor = Cursors.Default
End Sub

''' <summary>
''' Converts PaidFor, month digits followed by a four-digit year, into a date on the 1st of that
''' month. For example "121999" gives "12" &amp; "/1/" &amp; "1999" = 12/1/1999, and "31999" gives
''' 3/1/1999. Rows with a null or zero PaidFor, or one starting with "99", are left alone.
''' </summary>
Private Sub UpdatePaidForDate(ByVal Table As String)
    Dim Buf As String

    Buf = "UPDATE " & Table & " SET PaidForDate = cdate(Left(PaidFor,Len(paidfor)-4) & " & ChrW(34) & "/1/" & ChrW(34) & " & Right(paidfor,4))" & _
    "WHERE Left(PaidFor,2)<>" & ChrW(34) & "99" & ChrW(34) & " AND PaidFor is not null and PaidFor>0"
    AccDb.Execute(Buf)
End Sub

''' <summary>
''' Copies by position: dBase column i goes into Access field i, so the Access table needs at least
''' as many fields, in the same order. A row that fails to save is cancelled, logged and skipped,
''' and the loop goes on, so one bad row never stops the copy.
''' </summary>
Private Sub DoIt(ByRef DbfFile As String, ByRef AccessTable As String)
    Dim cnt As Integer = 0
    Dim flgHasSchemaTable As Boolean = False

    Me.lblTable.Text = AccessTable
    Me.lblTable.Refresh()
    cmd.CommandText = "Select * from " & DbfFile
    dr = cmd.ExecuteReader()

    ' Get rid of the old database entries
    AccDb.Execute("delete * from " & AccessTable)
    ' Open the recordset
    OpenAccRS(AccessTable, AccRs, AccDb)

    Do While dr.Read()
        cnt += 1
        Me.lblCount.Text = CStr(cnt)
        Me.lblCount.Refresh()

        AccRs.AddNew()

        For Idx = 0 To dr.FieldCount - 1
            AccRs.Fields(Idx).Value = dr(Idx)
        Next
        Try
            AccRs.Update()
        Catch ex As Exception
            AccRs.CancelUpdate()
            ' flgHasSchemaTable is local, so the column header is printed once per table, before
            ' the table's first failed row.
            PrintErrorHeader(flgHasSchemaTable, DbfFile)
            PrintErrorLine()
            flgErrorsFound = True
        End Try
    Loop

    dr.Close()
    AccRs.Close()
End Sub

''' <summary>
''' Flg is ByRef, so setting it here stops the caller from printing the header again for the same
''' table.
''' </summary>
Private Sub PrintErrorHeader(ByRef flg As Boolean, ByRef Table As String)
    ' Print the schema table if its the first time through
    Dim myRow As DataRow
    If flg = False Then
        flg = True
        Dim schemaTable As Data.DataTable = dr.GetSchemaTable()
        Print(1, Table.PadRight(20))

        For Each myRow In schemaTable.Rows
            ' Column 0 of a schema-table row is the column name, and each name is padded to a
            ' 20-character column to line up with PrintErrorLine.
            Print(1, myRow(0).ToString.PadRight(20))
        Next
        ' Two PrintLines end the header line and leave a blank line under it.
        PrintLine(1)
        PrintLine(1)
    End If
End Sub
Private Sub PrintErrorLine()
    Dim myValue As String = ""
    Dim myIndice As Short

    ' The blank 20-character lead sits under the table name from the header, so values line up
    ' with their column names.
    Print(1, myValue.PadRight(20))

    For myIndice = 0 To dr.FieldCount - 1
        myValue = dr(myIndice).ToString

        ' Long values are cut to 17 characters plus "..", 19 in all, so at least one space always
        ' separates the padded columns.
        If myValue.Length > 17 Then
            myValue = myValue.Substring(0, 17) & ".."
        End If

        Print(1, myValue.PadRight(20))
    Next
    PrintLine(1)
End Sub

Private Function GetFirst(ByRef Tenant As Object) As Object
    Dim Space As Int16

    ' Check for nulls
    If IsDBNull(Tenant) Then
        Return Nothing
    End If

    ' The value is split at its first space, so "Smith John" gives last "Smith" and first "John".
    ' A single word, "Cher", is all last name with no first; a blank value, or one with a space at
    ' the very start, gives Nothing for both.
    Space = Tenant.IndexOf(" ")
    If Space > 0 Then
        Return Tenant.Substring(Space + 1)
    End If
    Return Nothing
End Function

Private Function GetLast(ByRef Tenant As Object) As Object
    Dim Space As Int16

    ' Check for nulls
    If IsDBNull(Tenant) Then
        Return Nothing
    End If

    Space = Tenant.IndexOf(" ")
    ' No space: the whole word is the last name.
    If Space < 0 Then Space = Tenant.Length
    If Space > 0 Then
        Return Tenant.Substring(0, Space)
    End If
    Return Nothing
End Function
''' <summary>
''' FromTo lists pairs of (Access field index, dBase column index). Row 2 of the MovedOut table, for
''' example, copies dBase column 6 into Access field 10. Access fields 2 to 9 are filled apart from
''' the pairs, as last and first names split from dBase columns 2 to 5.
''' </summary>
Private Sub DoTenants(ByRef DbfFile As String, ByRef AccessTable As String, ByRef FromTo(,) As Short)
    Dim cnt As Integer = 0
    Dim flgHasSchemaTable As Boolean = False
    Dim AccessIndice As Short
    Dim dBaseIndice As Short
    Dim Row As Short

    Me.lblTable.Text = AccessTable
    Me.lblTable.Refresh()
    cmd.CommandText = "Select * from " & DbfFile
    dr = cmd.ExecuteReader()
    Dim schemaTable As Data.DataTable = dr.GetSchemaTable()

    ' Get rid of the old database entries
    AccDb.Execute("delete * from " & AccessTable)
    ' Open the recordset
    OpenAccRS(AccessTable, AccRs, AccDb)

    Do While dr.Read()
        cnt += 1
        Me.lblCount.Text = CStr(cnt)
        Me.lblCount.Refresh()

        AccRs.AddNew()

        ' Tenant1
        AccRs.Fields(2).Value = GetLast(dr(2))
        AccRs.Fields(3).Value = GetFirst(dr(2))

        AccRs.Fields(4).Value = GetLast(dr(3))
        AccRs.Fields(5).Value = GetFirst(dr(3))

        AccRs.Fields(6).Value = GetLast(dr(4))
        AccRs.Fields(7).Value = GetFirst(dr(4))

        AccRs.Fields(8).Value = GetLast(dr(5))
        AccRs.Fields(9).Value = GetFirst(dr(5))

        ' UBound gives the first dimension's upper bound, so 21 pairs are used for MovedOut and 22
        ' for Tenants.
        For Row = 0 To UBound(FromTo)
            AccessIndice = FromTo(Row, 0)
            dBaseIndice = FromTo(Row, 1)
            AccRs.Fields(AccessIndice).Value = dr(dBaseIndice)
        Next
        Try
            AccRs.Update()
        Catch ex As Exception
            AccRs.CancelUpdate()
            PrintErrorHeader(flgHasSchemaTable, DbfFile)
            PrintErrorLine()
            flgErrorsFound = True
        End Try
    Loop

    dr.Close()
    AccRs.Close()
End Sub

Private Sub btnCopyErrors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopyErrors.Click
    ' Opens the same file the transfer wrote, since Windows paths ignore case.
    Shell("notepad c:\copyerrors.txt", AppWinStyle.NormalFocus)
End Sub


Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()
End Sub

Private Function SettingGet(ByVal Key As String) As String
    Return GetSetting(conExeName, conSection, Key, "")
End Function
Private Sub SettingPut(ByVal Key As String, ByVal Setting As String)
    SaveSetting(conExeName, conSection, Key, Setting)
End Sub
''' <summary>
''' Compacts the Access file into Compact.mdb in the same folder and then puts the result in place
''' of the original. If the compact fails, the method warns and returns with the original untouched.
''' The original is deleted and replaced only after a successful compact.
''' </summary>
Private Sub CompactDatabase()
    Dim strCompactDb As String
    Dim strCurrentDb As String
    Dim jetCmd As JRO.JetEngine = New JRO.JetEngineClass


    ' Obtain name of current database.
    strCurrentDb = DbPath & DbName
    strCompactDb = DbPath & "Compact.mdb"

    ' Delete existing compacted database
    ' if one already exists.
    If Dir(strCompactDb) <> "" Then Kill(strCompactDb)

    ' Compact database.
    ' Note: Destination database must end in *.mdb.
    Try
        jetCmd.CompactDatabase(OpenAccConnStr(strCurrentDb), _
        OpenAccConnStr(strCompactDb) & _
        ";Jet OLEDB:Engine Type=5")
    Catch ex As Exception
        MsgBox("Warning: unable to compact database. Is it locked by someone else (check for an .LDB file in the same folder)?", MsgBoxStyle.Exclamation)
        Exit Sub
    End Try

    ' Replace current database with new compacted one.
    Kill(strCurrentDb)
    Rename(strCompactDb, strCurrentDb)

End Sub

End Class
