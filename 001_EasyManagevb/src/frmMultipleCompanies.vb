''' <summary>
''' Lists and manages the company databases kept under DbPath, whose names are stored one per line
''' in the conFileMultipleCompanies text file, falling back to DbName alone when that file is
''' absent. Creating a company copies the current database file under a name from
''' frmMultipleCompaniesCreate, appends it to the list and clears its data. Using or deleting a
''' company works on the list's selection. The caller sets CurrentCompany before showing the form
''' and can read flgNewCompany after it closes to learn a switch was made.
''' </summary>
Public Class frmMultipleCompanies
    Public CurrentCompany As String
    Public flgNewCompany As Boolean = False
    Private Sub frmMultipleCompanies_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClickedFunctionText
        Me.Panel1.Enabled = flgLoggedInAdmin
        Me.boxCurrentCompany.Text = CurrentCompany
        ' The admin panel is hidden altogether when the caller did not set CurrentCompany.
        Me.Panel1.Visible = CurrentCompany IsNot Nothing
        Me.LoadListbox()
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click to Exit this form")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub LoadListbox()
        With Me.lstCompanies
            .Items.Clear()
            If System.IO.File.Exists(System.IO.Path.GetFullPath(DbPath & conFileMultipleCompanies)) Then
                Dim file As System.IO.StreamReader = System.IO.File.OpenText(DbPath & conFileMultipleCompanies)
                Dim FromFile As String = file.ReadLine
                While FromFile IsNot Nothing
                    .Items.Add(FromFile)
                    FromFile = file.ReadLine
                End While
                file.Close()
            Else
                .Items.Add(DbName)
            End If
            ' Switching only makes sense when there is more than one company to choose from.
            Me.btnUseSelected.Visible = .Items.Count > 1

            ' Setting the index raises SelectedIndexChanged, which sets the Use and Delete buttons
            ' for the first entry.
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub btnCreateNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNew.Click
        Dim ObjNew As New frmMultipleCompaniesCreate
        ObjNew.ShowDialog()
        ' NewName stays Nothing when the dialog was closed without saving.
        If ObjNew.NewName Is Nothing Then GoTo EndThisSub
        ' Both sides are compared in lower case, so "Acme.mdb" and "ACME.MDB" count as the same
        ' company.
        If Me.NameAlreadyInListbox(ObjNew.NewName.ToLower) Then
            MsgBox("Error: company name just entered already exists. Nothing was done.", MsgBoxStyle.Critical, ObjNew.NewName)
            GoTo EndThisSub
        End If
        Dim OrigName As String = DbPath & DbName
        Dim NewName As String = DbPath & ObjNew.NewName
        ' File.Copy without overwrite throws if the target exists, so any leftover file of that
        ' name is removed first.
        If System.IO.File.Exists(System.IO.Path.GetFullPath(NewName)) Then System.IO.File.Delete(System.IO.Path.GetFullPath(NewName))
        System.IO.File.Copy(OrigName, NewName)
        ' Checked before the append-mode StreamWriter below creates the file, so that on first use
        ' the original database is written as the first entry and made the current company.
        Dim FlgFileExists As Boolean = System.IO.File.Exists(System.IO.Path.GetFullPath(DbPath & conFileMultipleCompanies))

        Dim objOutput As New System.IO.StreamWriter(DbPath & conFileMultipleCompanies, True)
        If Not FlgFileExists Then
            Call objOutput.WriteLine(DbName)
            Call SettingPut(conKeyCurrentCompany, DbName)
            Me.CurrentCompany = DbName
        End If
        objOutput.WriteLine(ObjNew.NewName)
        objOutput.Close()
        Call Me.FixupNewMdb(ObjNew.NewName)
        Me.LoadListbox()
        MsgBox("You have " & 7 & " days to change company settings", MsgBoxStyle.Information)
EndThisSub:
    End Sub
    ''' <summary>
    ''' Swaps the shared DbName to the new file so that the helper routines act on the copy rather
    ''' than the open company, then restores it.
    ''' </summary>
    Private Sub FixupNewMdb(ByVal NewName As String)
        Dim objCompanyName As New clsTableBuilderUpdate
        Dim objUpdate As New clsTableBuilderUpdate
        Dim SaveCompany As String = DbName
        DbName = NewName

        Call DeleteAllDataRecords()
        Call CompactDatabase()
        Call OleDbOpen() 'open new companies mdb
        With objUpdate
            .StringLiteral("RegisterDate", Format(Now, "ddyyMM"))
            DbCmd.CommandText = .ToString("tblUnlock")
            DbCmd.ExecuteNonQuery()
        End With
        With objCompanyName
            ' Drops the four-character ".mdb" suffix added by the create dialog, so "Acme.mdb" is
            ' stored as "Acme".
            .StringLiteral("Name", NewName.Substring(0, NewName.Length - 4))
            DbCmd.CommandText = .ToString("tblCompanySettings")
            DbCmd.ExecuteNonQuery()
        End With
        Call OleDbClose()
        DbName = SaveCompany
    End Sub
    ''' <summary>
    ''' Expects NewName already in lower case; each item is lowered before the comparison.
    ''' </summary>
    Private Function NameAlreadyInListbox(ByVal NewName As String) As Boolean
        For Each lbItem As Object In Me.lstCompanies.Items
            Dim strCompany As String = CStr(lbItem)
            If strCompany.ToLower = NewName Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub lstCompanies_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCompanies.SelectedIndexChanged
        ' The company already in use can be neither reselected nor deleted.
        Me.btnUseSelected.Enabled = Me.lstCompanies.SelectedItem IsNot Nothing AndAlso (Me.lstCompanies.SelectedItem <> Me.CurrentCompany)
        Me.btnDeleteSelected.Enabled = Me.btnUseSelected.Enabled
    End Sub

    Private Sub btnUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseSelected.Click
        DbName = CStr(Me.lstCompanies.SelectedItem)
        Call SettingPut(conKeyCurrentCompany, DbName)
        ' The save settings are cleared when the company changes.
        Call SettingPut(conKeySave, "")
        Call SettingPut(conKeyDatabaseSaveDate, "")
        flgReloadTitle = True
        flgNewCompany = True
        Me.Close()
    End Sub

    Private Sub btnDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSelected.Click
        Dim Cmd As String
        Dim cntProperties As Int16
        Dim SaveDbName As String = DbName
        ' Opens the selected database, not the current one, just to count its property units;
        ' DbName is put back before any return.
        DbName = CStr(Me.lstCompanies.SelectedItem)
        Call OleDbOpen()
        Cmd = "Select count(*) from tblPropertyUnits"
        DbCmd.CommandText = Cmd
        cntProperties = CShort(DbCmd.ExecuteScalar)
        Call OleDbClose()
        DbName = SaveDbName
        If cntProperties <> 0 Then
            Call MsgBox("Error: cannot delete a database that has any Properties still defined. Remove all properties before trying to delete.", MsgBoxStyle.Critical, Me.lstCompanies.SelectedItem)
            Exit Sub
        End If

        System.IO.File.Delete(System.IO.Path.GetFullPath(DbPath & Me.lstCompanies.SelectedItem))
        Me.lstCompanies.Items.RemoveAt(lstCompanies.SelectedIndex)
        ' Without the append flag the list file is rewritten from the remaining items.
        Dim objOutput As New System.IO.StreamWriter(DbPath & conFileMultipleCompanies)
        For Each CompanyName As String In Me.lstCompanies.Items
            objOutput.WriteLine(CompanyName)
        Next
        objOutput.Close()
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode <> Keys.F1 Then Exit Sub
        Call OleDbOpen()
        Call DoF1("5", 10)
        Call OleDbClose()
    End Sub
End Class
