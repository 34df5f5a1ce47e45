Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb

Public Class frmSystemSettings

    ''' <summary>
    ''' Title comes from the caller; the login button is put in the change-password button's spot
    ''' because SetVisibleButton shows only one of the two.
    ''' </summary>
    Private Sub frmSystemSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SaveFolder As String

        Text = ClickedFunctionText

        btnLogin.Top = btnChangeAdminPassword.Top

        SetVisibleButton()

        ' Ensures a trailing backslash so dbPath & dbName forms a full path, e.g. "C:\Data"
        ' becomes "C:\Data\".
        If Mid$(dbPath, dbPath.Length) <> "\" Then
            dbPath = dbPath + "\"
        End If
        boxCurrentDatabase.Text = dbPath & dbName

        SaveFolder = SettingGet(conKeySave)

        ' The saved copy's path is shown only when a save folder has been stored; otherwise its
        ' box and size label stay empty.
        If SaveFolder.Length > 0 Then
            boxSavedDatabase.Text = SaveFolder & conFolderDatabase & dbName
        End If

        lblLocationSize.Text = GetSize(boxCurrentDatabase.Text)

        If boxSavedDatabase.Text.Length > 0 Then
            lblSaveSize.Text = GetSize(boxSavedDatabase.Text)
        End If

        lblLastSaved.Text = SettingGet(conKeyDatabaseSaveDate)

        GetPrinters()

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")

    End Sub

    ''' <summary>
    ''' Login and the admin-only buttons are mutually exclusive; this runs at load and again after
    ''' each login attempt.
    ''' </summary>
    Private Sub SetVisibleButton()
        btnChangeAdminPassword.Visible = flgLoggedInAdmin
        btnSetRentInput.Visible = flgLoggedInAdmin
        btnLogin.Visible = Not btnChangeAdminPassword.Visible
    End Sub

    ''' <summary>
    ''' Fills the combo with installed printers, listing the system default under the
    ''' conDefaultPrinter label instead of its own name, then selects the stored choice.
    ''' </summary>
    Private Sub GetPrinters()
        Dim PrinterName As String
        Dim DefaultPrinter As Short
        Dim DefaultIndex As Short

        Dim pd As New PrinterSettings
        Dim Printer As Short
        Dim p As PrinterSettings.StringCollection

        p = PrinterSettings.InstalledPrinters
        For Printer = 0 To p.Count - 1
            PrinterName = p.Item(Printer)
            ' If no installed printer matches the default name, DefaultPrinter stays 0 and the
            ' first entry becomes the fallback.
            If PrinterName = pd.PrinterName Then
                PrinterName = conDefaultPrinter
                DefaultPrinter = Printer
            End If
            cmboPrinters.Items.Add(PrinterName)
        Next Printer

        p = Nothing

        PrinterName = SettingGet(conKeyPrinter)
        If PrinterName.Length > 0 Then
            DefaultIndex = cmboPrinters.Items.IndexOf(PrinterName)
            ' A stored name that is no longer listed, such as a removed printer, falls back to the
            ' default entry.
            If DefaultIndex = -1 Then
                DefaultIndex = DefaultPrinter
            End If
        Else
            DefaultIndex = DefaultPrinter
        End If

        ' Setting SelectedIndex raises SelectedIndexChanged, so the selection is written back to
        ' settings each time the form opens.
        If cmboPrinters.Items.Count > 0 Then cmboPrinters.SelectedIndex = DefaultIndex
    End Sub

    ''' <summary>
    ''' Returns "" for a missing file; otherwise bytes in Kb with one decimal, e.g. 2,560,000 bytes
    ''' gives "2,500.0 Kb".
    ''' </summary>
    Private Function GetSize(ByRef sss As String) As String
        Dim fi As FileInfo

        fi = New FileInfo(Path.GetFullPath(sss))
        If Not fi.Exists Then Return ""
        GetSize = Format(fi.Length / 1024, "#,##0.0 Kb")

    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnChangeAdminPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeAdminPassword.Click
        Dim f As New frmChangeAdminPassword

        f.ShowDialog()

    End Sub

    Private Sub cmboPrinters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboPrinters.SelectedIndexChanged
        ' Stores the displayed text, which for the default printer is the conDefaultPrinter label,
        ' matching how GetPrinters looks it up.
        SettingPut(conKeyPrinter, cmboPrinters.Text)
    End Sub

    Private Sub frmSystemSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            OleDbOpen()
            DoF1("5", 3)
            OleDbClose()
        End If
    End Sub

    ''' <summary>
    ''' Column 0 of the first tblAdmin row holds the admin password and column 1 the power-user
    ''' password; the connection is closed before the dialog opens.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim f As New frmLogin
        Dim rs As OleDbDataReader

        OleDbOpen()
        DbCmd.CommandText = "Select * from tblAdmin"
        rs = DbCmd.ExecuteReader()
        If rs.Read Then
            f.strPasswordAdmin = rs.Item(0).ToString
            f.strPasswordPowerUser = rs.Item(1).ToString
        End If
        rs.Close()
        OleDbClose()
        f.ShowDialog()

        flgLoggedInAdmin = f.flgPasswordAdmin
        ' An admin login also counts as power user.
        flgLoggedInPowerUser = f.flgPasswordPowerUser Or f.flgPasswordAdmin

        SetVisibleButton()

    End Sub

    Private Sub btnSetRentInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRentInput.Click
        Dim f As New frmSetInputSecurity
        Dim rs As OleDbDataReader

        OleDbOpen()
        DbCmd.CommandText = "Select * from tblAdmin"
        rs = DbCmd.ExecuteReader()
        If rs.Read Then
            'Field 2 contains who can set rent security.  If the field is not null then load the check boxes accordingly
            On Error GoTo Default1
            If rs.Item(2).ToString = "everyone" Then
                f.rbEveryone.Checked = True
            End If
            If rs.Item(2).ToString = "admin" Then
                f.rbAdmin.Checked = True
            End If
            ' A value other than the three listed checks none of these buttons here.
            If rs.Item(2).ToString = "poweruser" Then
                f.rbPowerUser.Checked = True
            End If

            f.ShowDialog()
            rs.Close()
            OleDbClose()
        Else
            rs.Close()
            OleDbClose()
        End If

        ' Keeps the normal path from falling into the Default1 handler.
        Exit Sub

Default1:
        'Default everyone can change
        f.rbEveryone.Checked = True
        f.ShowDialog()
        rs.Close()
        OleDbClose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If boxCurrentDatabase.Text = "" Then
            MsgBox("Enter a valid path of an EasyManage database.")
            Exit Sub
        End If

        If Not File.Exists(Path.GetFullPath(boxCurrentDatabase.Text)) Then
            MsgBox("Path entered does not have a valid EasyManage database.")
            Exit Sub
        End If

        ' For "C:\A\Data\x.mdb", dbPath becomes "C:\A\Data\", while the stored location is the
        ' parent "C:\A\"; the file name itself is not stored or changed.
        dbPath = Path.GetDirectoryName(boxCurrentDatabase.Text)
        SettingPut(conKeyLocate, Path.GetDirectoryName(dbPath) & "\")
        dbPath = dbPath & "\"

        MsgBox("Changed location path")

    End Sub
End Class
