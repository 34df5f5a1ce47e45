Imports NamePropertyUnit
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Win32

Public Class frmMain
    Public SplashForm As Form


    Private Delegate Sub subDelegate()

    Private BtnIdx As Byte
    Private flgArrowLeft As Boolean = True
    Private LblIdx As Byte
    Private LblMax As Byte
    Private MenuIdx As Byte = 0

    Private Deleg_1 As subDelegate
    Private Deleg_2 As subDelegate
    Private Deleg_3 As subDelegate
    Private Deleg_4 As subDelegate
    Private Deleg_5 As subDelegate
    Private Deleg_6 As subDelegate
    Private Deleg_7 As subDelegate
    Private Deleg_8 As subDelegate
    Private Deleg_9 As subDelegate
    Private Deleg_A As subDelegate
    Private Deleg_B As subDelegate

    Public Enum enBtnIdx
        TenantPayments = 0
        Expenses = 1
        Reports = 2
        UnitDetails = 3
        EasymanageUtilities = 4
        DatabaseUtilities = 5
    End Enum

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim PasswordAdmin As String = ""
        Dim PasswordPowerUser As String = ""
        Dim rsTmp As OleDbDataReader
        Dim frmLogin As New frmLogin

        Dim Splash As New frmSplash
        ' ShowDialog blocks, so the splash screen must be closed before the main form gets its
        ' build title and is shown.
        Splash.ShowDialog()

        Text = "Easy Manage6 - build " & conBuildDate & ", DB Version=" & conDbVersion
        Me.Show()

        Dim SavedSetting As String
        Dim DbDir As String = ""

        ' The saved setting holds a base folder, and conFolderDatabase is appended to it to get
        ' the database folder. An empty setting, as on a first run, falls back to the fixed
        ' default folder.
        SavedSetting = SettingGet(conKeyLocate)
        If SavedSetting.Length = 0 Then
            DbDir = "C:\EasyManage\database\"
        Else
            DbDir = SavedSetting & conFolderDatabase
        End If
        DbPath = DbDir
        Dim flgDbDirExists As Boolean
        flgDbDirExists = Directory.Exists(Path.GetFullPath(DbDir))
        ' When the saved folder is gone, the registration key and date are read and then written
        ' back into the default database through UpdateUnlock. After this block, DbDir points at
        ' the default folder in every branch.
        If Not flgDbDirExists Then
            DbPath = "C:\EasyManage\database\"
            OleDbOpen()

            GetRegistrationInfo(RegistrationKey, RegistrationDate)
            ' A missing key (Nothing) and an empty key are handled the same way: key "d" and
            ' today's date as day, two-digit year, then month.
            If IsNothing(RegistrationKey) Then
                DbPath = "C:\EasyManage\database\"
                DbDir = DbPath
                OleDbOpen()
                RegistrationKey = "d"
                RegistrationDate = Format(Now, "ddyyMM")
                DbCmd.CommandText = UpdateUnlock(RegistrationKey, RegistrationDate)
                DbCmd.ExecuteNonQuery()
            ElseIf RegistrationKey.Length = 0 Then
                DbPath = "C:\EasyManage\database\"
                DbDir = DbPath
                OleDbOpen()
                RegistrationKey = "d"
                RegistrationDate = Format(Now, "ddyyMM")
                DbCmd.CommandText = UpdateUnlock(RegistrationKey, RegistrationDate)
                DbCmd.ExecuteNonQuery()
            Else
                DbPath = "C:\EasyManage\database\"
                DbDir = DbPath
                OleDbOpen()
                DbCmd.CommandText = UpdateUnlock(RegistrationKey, RegistrationDate)
                DbCmd.ExecuteNonQuery()
            End If

            OleDbClose()


        End If
        ' DbName still holds its value from before the current-company setting is read below, so
        ' only that database file is checked for and copied in from the default folder. The
        ' Substring drops as many trailing characters as conFolderDatabase has, which turns the
        ' database folder back into the base folder that SettingGet expects on the next start.
        If Not File.Exists(Path.GetFullPath(DbDir & DbName)) Then
            FileCopy("C:\EasyManage\database\" & DbName, DbDir & DbName)

            SettingPut(conKeyLocate, DbDir.Substring(0, DbDir.Length - conFolderDatabase.Length))


            DbPath = DbDir
        Else
            flgDbDirExists = Directory.Exists(Path.GetFullPath(DbDir))
            If Not flgDbDirExists Then
                DbPath = "C:\EasyManage\database\"
                DbDir = DbPath
            End If

            SettingPut(conKeyLocate, DbDir.Substring(0, DbDir.Length - conFolderDatabase.Length))
        End If

        ' The current-company setting names the database file. On a first run the default name is
        ' stored, so later starts read the same file.
        SavedSetting = SettingGet(conKeyCurrentCompany)
        If SavedSetting.Length > 0 Then
            DbName = SavedSetting
        Else
            SettingPut(conKeyCurrentCompany, DbName)
        End If

' This is the retry point: the open is tried again after each attach until it succeeds or the user
' answers No, and End then ends the application.
ReAttach:

        Try
            ' A missing database is looked for here; OleDbOpen throws the other errors of opening it.
            If Not File.Exists(Path.GetFullPath(DbPath & DbName)) Then Throw New FileNotFoundException(DbPath & DbName)
            OleDbOpen()
        Catch ex As Exception
            If MsgBox("Warning: the database file can no longer be found at" & vbCrLf & vbCrLf & DbPath & DbName & vbCrLf & vbCrLf & "Do you want to ATTACH to another database?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                End
            End If
            ' Admin rights are forced on only while utAttachToDatabase runs, so the attach works
            ' before anyone has logged in. The loop then retries with whatever DbPath and DbName
            ' the attach left.
            flgLoggedInAdmin = True
            utAttachToDatabase()
            flgLoggedInAdmin = False
            GoTo ReAttach
        End Try
        ' The connection opened here only proves that the file can be opened and is closed again
        ' before GetDbVersion.
        OleDbClose()

        GetDbVersion()

        OleDbOpen()

        ' Only the first row of tblAdmin is read: column 0 is the admin password and column 1 the
        ' power-user password. With no row, both stay empty and the user is logged in as admin
        ' without a prompt.
        DbCmd.CommandText = "Select * from tblAdmin"
        rsTmp = DbCmd.ExecuteReader()
        If rsTmp.Read Then
            PasswordAdmin = rsTmp.Item(0).ToString
            PasswordPowerUser = rsTmp.Item(1).ToString
        End If
        rsTmp.Close()
        ' The login dialog appears if either password is set. An admin login also counts as power
        ' user.
        If PasswordAdmin.Length > 0 Or PasswordPowerUser.Length > 0 Then
            frmLogin.strPasswordAdmin = PasswordAdmin
            frmLogin.strPasswordPowerUser = PasswordPowerUser
            frmLogin.ShowDialog()
            flgLoggedInAdmin = frmLogin.flgPasswordAdmin
            flgLoggedInPowerUser = frmLogin.flgPasswordPowerUser Or frmLogin.flgPasswordAdmin
        Else
            flgLoggedInAdmin = True
        End If

        ' Reminder to run Post for late rents
        PostReminder()

        OleDbClose()
        ReloadTitle()

        InitialMenu()
        CheckWord()
    End Sub


    ''' <summary>
    ''' Sets flgWordFound only when c:\export.mdb exists and the .doc extension in HKEY_CLASSES_ROOT
    ''' maps to a ProgID of the form Word.Document.N with N at least 8. For example,
    ''' "Word.Document.12" splits into three parts and 12 passes, while "Word.Document" has two
    ''' parts and exits.
    ''' </summary>
    Private Sub CheckWord()

        If Not File.Exists(Path.GetFullPath("c:\export.mdb")) Then
            Exit Sub
        End If

        Dim strWordVersion As String
        Dim RegVersion As RegistryKey
        Dim SubKeyNames() As String
        Dim intSubKey As Integer

        SubKeyNames = Registry.ClassesRoot.GetSubKeyNames
        ' BinarySearch needs a sorted array, and Sort and BinarySearch use the same default string
        ' comparer, so ".doc" is found by exact match. A negative result means the key is not
        ' there.
        Array.Sort(SubKeyNames)
        intSubKey = Array.BinarySearch(SubKeyNames, ".doc")
        If intSubKey < 0 Then
            Exit Sub
        End If
        RegVersion = Registry.ClassesRoot.OpenSubKey(SubKeyNames(intSubKey))
        ' GetValue(String.Empty) reads the key's unnamed default value, which holds the ProgID.
        strWordVersion = RegVersion.GetValue(String.Empty)
        RegVersion.Close()

        Dim VersionParts() As String
        VersionParts = Split(strWordVersion, ".")

        If VersionParts.Length <> 3 Then Exit Sub
        If VersionParts(0).ToLower <> "word" Then Exit Sub
        If VersionParts(1).ToLower <> "document" Then Exit Sub
        ' The third part is a string, and it is converted to a number for the comparison with 8.
        If VersionParts(2) < 8 Then Exit Sub
        flgWordFound = True

    End Sub


    ''' <summary>
    ''' Reads the last rent post date from column 0 of the first tblPostDate row. LastPost stays
    ''' Nothing, and no message appears, unless NeedPostReminder returns True.
    ''' </summary>
    Private Sub PostReminder()

        Dim rs As OleDbDataReader
        Dim LastPost As String

        'Prepare SQL statement -------------------------------------------------
        DbCmd.CommandText = "Select * from tblPostDate"
        rs = DbCmd.ExecuteReader()
        If rs.Read Then
            If NeedPostReminder(CDate(rs.Item(0))) Then
                LastPost = "Rent"
            End If
        End If
        rs.Close()
        If Not IsNothing(LastPost) Then
            MsgBox("Reminder: UPDATE for " + LastPost + " should be run by the 10th of the month.")
        End If

    End Sub

    ''' <summary>
    ''' Returns False by default, both when the year is 1900 and when the last post falls in the
    ''' current month. It returns True when the last post is older than the previous month, or when
    ''' it is in the previous month and today is past the 5th. For example, a last post in the
    ''' previous month gives False on the 3rd and True on the 6th, while a post two months back
    ''' gives True on any day.
    ''' </summary>
    Private Function NeedPostReminder(ByVal LastDate As Date) As Boolean

        If Year(LastDate) = 1900 Then Exit Function

        'if last post was in current month, no problem ------------------------
        Dim LastPostDateMonth As Date
        LastPostDateMonth = GetFirstDayOfMonthYear(LastDate)
        'get check months --------------------------------------------
        If Date.Compare(GetFirstDayOfMonthYear(Now), LastPostDateMonth) = 0 Then Exit Function

        'get prior month --------------------------------------------------
        If Date.Compare(LastPostDateMonth, GetFirstDayOfMonthYear(DateAdd(DateInterval.Month, -1, Now))) <> 0 Then
            Return (True)
        Else
            If Now.Day > 5 Then
                Return (True)
            End If
        End If

    End Function


    ''' <summary>
    ''' Keys 1 to 9 and A or B in either case select slots 1 to 11. Key n acts only when LblMax &gt;
    ''' n, meaning the current menu has at least n items, so keys past the end of the menu do
    ''' nothing.
    ''' </summary>
    Private Sub DoKey(ByVal sss As String)
        Select Case sss
            Case "1"
                If LblMax > 1 Then S1()
            Case "2"
                If LblMax > 2 Then S2()
            Case "3"
                If LblMax > 3 Then S3()
            Case "4"
                If LblMax > 4 Then S4()
            Case "5"
                If LblMax > 5 Then S5()
            Case "6"
                If LblMax > 6 Then S6()
            Case "7"
                If LblMax > 7 Then S7()
            Case "8"
                If LblMax > 8 Then S8()
            Case "9"
                If LblMax > 9 Then S9()
            Case "a", "A"
                If LblMax > 10 Then S10()
            Case "b", "B"
                If LblMax > 11 Then S11()
        End Select
    End Sub

    Private Sub S1()
        DoSelected(0, lbl1, Deleg_1)
    End Sub
    Private Sub S2()
        DoSelected(1, lbl2, Deleg_2)
    End Sub
    Private Sub S3()
        DoSelected(2, lbl3, Deleg_3)
    End Sub
    Private Sub S4()
        DoSelected(3, lbl4, Deleg_4)
    End Sub
    Private Sub S5()
        DoSelected(4, lbl5, Deleg_5)
    End Sub
    Private Sub S6()
        DoSelected(5, lbl6, Deleg_6)
    End Sub
    Private Sub S7()
        DoSelected(6, lbl7, Deleg_7)
    End Sub
    Private Sub S8()
        DoSelected(7, lbl8, Deleg_8)
    End Sub
    Private Sub S9()
        DoSelected(8, lbl9, Deleg_9)
    End Sub
    Private Sub S10()
        DoSelected(9, lbl10, Deleg_A)
    End Sub
    Private Sub S11()
        DoSelected(10, lbl11, Deleg_B)
    End Sub

    ''' <summary>
    ''' Idx is the 0-based position in Panel1.Controls and must match the label passed in.
    ''' ReloadTitle runs after the action so that any title refresh requested through flgReloadTitle
    ''' shows up at once.
    ''' </summary>
    Private Sub DoSelected(ByVal Idx As Byte, ByVal lbl As Label, ByVal Deleg As subDelegate)
        DoLabelColors(Idx)
        SetClickedFunctionText(lbl)
        Deleg.Invoke()
        ReloadTitle()
    End Sub

    ''' <summary>
    ''' On close, rent rows with an amount of zero are deleted, and an export runs unless
    ''' flgDidExport is set. Any error jumps to fred, which closes the connection and reports Err
    ''' before End stops the application.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        OleDbOpen()

        Dim StrSql As String
        Dim rowc As Short
        StrSql = "Delete * from tblRents where Amount=0"
        DbCmd.CommandText = StrSql
        On Error GoTo fred
        DbCmd.ExecuteNonQuery()
        If Not flgDidExport Then
            ExportMdb(ExportMdbPrep(""), rowc)

            OleDbClose()
        End If
fred:   OleDbClose()
        If Err.Number <> 0 Then MsgBox("Error: " & Err.Description, MsgBoxStyle.Critical)
        End

    End Sub

    ''' <summary>
    ''' The handler is wired to Enter, not Click, so the menu changes as soon as the button gets
    ''' focus, whether by mouse, Tab or arrow keys. The same holds for the other menu buttons.
    ''' </summary>
    Private Sub btnTenantsPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenantsPayments.Enter
        InitialMenu()

    End Sub

    ''' <summary>
    ''' Also called at load, so the tenant menu is the first one shown. Each menu handler pairs its
    ''' LoadPanel texts with Deleg_1 upward in the same order, so item n runs Deleg_n.
    ''' </summary>
    Private Sub InitialMenu()
        DoButtonLabels(btnTenantsPayments)
        BtnIdx = enBtnIdx.TenantPayments
        LoadPanel("1. Tenant Functions", "2. Move In/Move Out Tenants", "3. Moved Tenant Information", "4. Monthly Rent Update", "5. Monthly Late Fee Update")
        Deleg_1 = AddressOf tpTenantFunctions
        Deleg_2 = AddressOf tpTenantMoveInMoveOut
        Deleg_3 = AddressOf tpMovedTenantInformation
        Deleg_4 = AddressOf tpMonthlyRentUpdate
        Deleg_5 = AddressOf tpMonthlyLateFeeUpdate

    End Sub

    Private Sub IgotNothin()
        MsgBox(ClickedFunctionText)

    End Sub

    Private Sub btnExpenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpenses.Enter

        DoButtonLabels(btnExpenses)
        BtnIdx = enBtnIdx.Expenses
        LoadPanel("1. Enter Expenses", "2. Revise Expenses", "3. Expense Report", "4. Expense QIF Import")
        Deleg_1 = AddressOf exEnterExpenses
        Deleg_2 = AddressOf exReviseExpenses
        Deleg_3 = AddressOf exExpenseReport
        Deleg_4 = AddressOf exExpenseQifImport

    End Sub


    Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Enter

        DoButtonLabels(btnReports)
        BtnIdx = enBtnIdx.Reports
        ' This menu fills all eleven slots, so LblMax becomes 12 and keys 1 to 9, A and B are all
        ' live.
        LoadPanel("1. Tenant Phone Numbers Report", "2. Late Rent Payments Report", "3. Notices", "4. Lease Expiration Report", "5. Tenant Report", "6. Monthly Profit/Loss Report", "7. Individual Rent Record", "8. Rent Report", "9. Annual Profit/Loss Report", "A. Vacancy List Report", "B. Security Deposit Report")
        Deleg_1 = AddressOf rpTenantPhoneNumbers
        Deleg_2 = AddressOf rpTenantLatePayment
        Deleg_3 = AddressOf rpNotices
        Deleg_4 = AddressOf rpLeaseExpiration
        Deleg_5 = AddressOf rpTenant
        Deleg_6 = AddressOf rpMonthlyProfitLoss
        Deleg_7 = AddressOf rpIndividualRentRecord
        Deleg_8 = AddressOf rpRent
        Deleg_9 = AddressOf rpAnnualProfitLoss
        Deleg_A = AddressOf rpVacancyList
        Deleg_B = AddressOf rpSecurityDeposit

    End Sub

    Private Sub btnUnitDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnitDetails.Enter
        DoButtonLabels(btnUnitDetails)
        BtnIdx = enBtnIdx.UnitDetails
        LoadPanel("1. Unit / Property Notes", "2. Update Smoke Detector", "3. Smoke Detector Report")
        Deleg_1 = AddressOf udUnitPropertyNotes
        Deleg_2 = AddressOf udUpdateSmokeDate
        Deleg_3 = AddressOf udSmokeDetectorReport
    End Sub

    Private Sub btnEasyManageUtilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUtilities.Enter
        DoButtonLabels(btnUtilities)
        BtnIdx = enBtnIdx.EasymanageUtilities
        LoadPanel("1. Maintain Ledger Categories", "2. Maintain Properties && Units", "3. Delete Records", "4. System Settings", "5. Company Settings", "6. Export", "7. Save Database", "8. Restore Database", "9. Compress Data", "A. Attach to Moved Data Structure", "B. Multiple Companies")
        Deleg_1 = AddressOf utMaintainCategories
        Deleg_2 = AddressOf utMaintainPropertiesUnits
        Deleg_3 = AddressOf utDeleteRecords
        Deleg_4 = AddressOf utSystemSettings
        Deleg_5 = AddressOf utCompanySettings
        Deleg_6 = AddressOf utExport
        Deleg_7 = AddressOf utSaveDatabase
        Deleg_8 = AddressOf utRestoreDatabase
        Deleg_9 = AddressOf utCompactDatabase
        Deleg_A = AddressOf utAttachToDatabase
        Deleg_B = AddressOf utMultipleCompanies

    End Sub

    ''' <summary>
    ''' Writes each text into Panel1.Controls by position, so the panel's control order must match
    ''' lbl1 to lbl11, which DoLabelColors and the S methods also rely on. Labels past the last item
    ''' keep their old text but fall below the resized panel.
    ''' </summary>
    Private Sub LoadPanel(ByVal ParamArray Buf() As String)

        Dim LblIndex As Short
        Dim LastIndex As Short

        LastIndex = UBound(Buf)
        For LblIndex = 0 To LastIndex
            Panel1.Controls.Item(LblIndex).Text = Buf(LblIndex)
        Next
        ' From the last label's place, which Mono scales with the font, so the last item stays in view.
        Panel1.Height = Panel1.Controls.Item(LastIndex).Bottom + 16
        ' After the loop, LblIndex equals the item count. For example, four items give LastIndex
        ' 3, LblIndex 4 and LblMax 5, which lets DoKey accept keys 1 to 4.
        LblMax = LblIndex + 1

    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only buttons directly on the form are reset to the system colour. Every panel label loses
    ''' its highlight before the chosen button turns yellow.
    ''' </summary>
    Private Sub DoButtonLabels(ByVal btn As Button)

        Dim obj As Object

        For Each obj In Controls
            If TypeOf obj Is Button Then
                obj.backcolor = SystemColors.Control
            End If
        Next

        For Each obj In Panel1.Controls
            If TypeOf obj Is Label Then
                Dim lbl As Label = obj
                ColorClear(lbl)
                obj = lbl
            End If

        Next

        btn.BackColor = Color.Yellow

    End Sub

    ''' <summary>
    ''' Un-highlights the label at LblIdx, the previous selection, before highlighting Idx and
    ''' remembering it. LblIdx starts at 0, so the first call clears label 0.
    ''' </summary>
    Private Sub DoLabelColors(ByVal Idx As Byte)

        Dim lbl As Label = Panel1.Controls(LblIdx)
        ColorClear(lbl)
        lbl = Panel1.Controls(Idx)
        ColorSet(lbl)
        LblIdx = Idx

    End Sub

    Private Sub lbl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl1.Click
        S1()
    End Sub

    Private Sub lbl2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl2.Click
        S2()
    End Sub

    Private Sub lbl3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl3.Click
        S3()
    End Sub


    Private Sub lbl4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl4.Click
        S4()
    End Sub

    Private Sub lbl5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl5.Click
        S5()
    End Sub

    Private Sub lbl6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl6.Click
        S6()
    End Sub

    Private Sub lbl7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl7.Click
        S7()
    End Sub

    Private Sub lbl8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl8.Click
        S8()
    End Sub

    Private Sub lbl9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl9.Click
        S9()
    End Sub

    Private Sub lbl10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl10.Click
        S10()
    End Sub

    Private Sub lbl11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl11.Click
        S11()
    End Sub

    ''' <summary>
    ''' Collapsing the panel to 1 pixel hides the menu, and a LblMax of 0 makes DoKey ignore every
    ''' key while Quit has focus.
    ''' </summary>
    Private Sub btnQuit_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Enter
        DoButtonLabels(sender)
        Panel1.Height = 1
        LblMax = 0
    End Sub

    Private Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        DoKey(e.KeyChar)
    End Sub

    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        ' A 10-pixel black pen with diamond caps draws a vertical line at x = 140 from y = 16 to y
        ' = 440 on each paint. The pen is disposed each time because it is created anew for each
        ' call.
        Dim pen As New Pen(Color.Black, 10)
        pen.StartCap = Drawing2D.LineCap.DiamondAnchor
        pen.EndCap = Drawing2D.LineCap.DiamondAnchor
        g.DrawLine(pen, 140, 16, 140, 440)
        pen.Dispose()

    End Sub


    ''' <summary>
    ''' F1 opens the connection around DoF1 and passes BtnIdx, so the help call receives the menu
    ''' currently shown.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                OleDbOpen()
                DoF1(enBatch.Main, BtnIdx)
                OleDbClose()
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing unless flgReloadTitle is set, and the flag is cleared before the work. The
    ''' title gets " for " and the company name only when PrintCompanyName is non-empty.
    ''' </summary>
    Private Sub ReloadTitle()
        If Not flgReloadTitle Then Exit Sub
        flgReloadTitle = False
        OleDbOpen()
        GetPrintableCompanyInfo()
        Dim DisplayCompanyName As String = ""
        If Not IsNothing(PrintCompanyName) AndAlso PrintCompanyName.Length > 0 Then DisplayCompanyName = " for " + PrintCompanyName
        Text = "EasyManage6 - Main Menu" + DisplayCompanyName
        OleDbClose()

    End Sub

    Private Sub btnUtilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUtilities.Click

    End Sub
End Class
