' Runs the utility menu actions: maintenance forms gated by admin login, settings forms, and file
' operations on the database folders. Save, restore and move go through CopyDatabaseAndNotices,
' which empties the target's database and notices subfolders and then copies the source's
' top-level files into them. The live folder is kept in the conKeyLocate setting and the last save
' folder in conKeySave.
Imports System.IO

Module modSubsUtilities

    ''' <summary>
    ''' As with the other admin items, the form is created first and shown only when LoggedInAdmin
    ''' returns True.
    ''' </summary>
    Public Sub utMaintainCategories()
        Dim MaintainCategories As New frmMaintainCategories

        If LoggedInAdmin() Then

            MaintainCategories.ShowDialog()

        End If

    End Sub

    Public Sub utMaintainPropertiesUnits()
        Dim MaintainProperties As New frmMaintainPropertiesUnits

        If LoggedInAdmin() Then

            MaintainProperties.ShowDialog()

        End If

    End Sub

    Public Sub utDeleteRecords()

        Dim DeleteRecords As New frmDeleteRecords

        If LoggedInAdmin() Then

            DeleteRecords.ShowDialog()

        End If


    End Sub

    Public Sub utSystemSettings()

        Dim Form As New frmSystemSettings

        Form.ShowDialog()

    End Sub

    Public Sub utCompanySettings()

        Dim Form As New frmCompanySettings

        Form.ShowDialog()

    End Sub

    Public Sub utExport()

        Dim Form As New frmExport

        Form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Copies the live database and notices folders into a folder the user picks, then stores that
    ''' folder and the time of the save.
    ''' </summary>
    Public Sub utSaveDatabase()

        Dim FileLocation As New FolderBrowserDialog
        Dim Filename As String


        FileLocation.SelectedPath = SettingGet(conKeySave)
        FileLocation.ShowNewFolderButton = True

        FileLocation.Description = "Select the base folder that the database will be saved to"

        If FileLocation.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then

            Exit Sub

        End If

        Filename = FileLocation.SelectedPath

        ' Adds a trailing separator so the subfolder names are appended inside the chosen folder,
        ' e.g. C:\Backup becomes C:\Backup\.
        If Not Filename.EndsWith("\") Then

            Filename = Filename & "\"

        End If

        ' Both paths are reduced to full form, so C:\Data\ and C:/Data/ compare equal. Saving onto
        ' the live folder would make RemoveMakeFolder delete its subfolders before anything was
        ' copied.
        If Path.GetFullPath(Filename.Replace("\", "/")) = Path.GetFullPath(SettingGet(conKeyLocate).Replace("\", "/")) Then

            MsgBox("Error: can't SAVE the database on top of itself. Select any other folder to save to.", MsgBoxStyle.Critical)

            Exit Sub

        End If

        CopyDatabaseAndNotices(SettingGet(conKeyLocate), Filename)

        SettingPut(conKeySave, Filename)
        SettingPut(conKeyDatabaseSaveDate, Now.ToString)

        MsgBox("The database has been saved in " & Filename)

    End Sub

    ''' <summary>
    ''' Copies the last saved folder back over the live folder after a Yes or No confirmation.
    ''' </summary>
    Public Sub utRestoreDatabase()

        Dim OldFolder As String = SettingGet(conKeySave)

        ' conKeySave is empty when utSaveDatabase has never stored a folder.
        If OldFolder.Length = 0 Then

            MsgBox("Error: this database cannot be restored because it was never saved. Nothing can be done.", MsgBoxStyle.Critical)

            Exit Sub

        End If

        Dim Response As MsgBoxResult = MsgBox("Are you sure you want to restore the database from the last saved location?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Restore Database?")

        If Response = MsgBoxResult.No Then Exit Sub

        ' Deletes the live database and notices subfolders and refills them from the save folder,
        ' so any change made since the last save is lost.
        CopyDatabaseAndNotices(SettingGet(conKeySave), SettingGet(conKeyLocate))

        MsgBox("The database has been Restored from the last Save", MsgBoxStyle.Information)

    End Sub


    Public Sub utCompactDatabase()


        CompactDatabase()

        MsgBox("Compression Complete")

    End Sub

    Public Sub utAttachToDatabase()

        MoveOrAttach(False)

    End Sub

    Public Sub utMultipleCompanies()

        Dim MultipleCompanies As New frmMultipleCompanies

        MultipleCompanies.CurrentCompany = SettingGet(conKeyCurrentCompany)

        MultipleCompanies.ShowDialog()

    End Sub


    ''' <summary>
    ''' Points the program at a database folder the user picks. With flgMove, the current data is
    ''' first copied there; otherwise the folder must already hold a database. Only an admin gets
    ''' past the first check.
    ''' </summary>
    Private Sub MoveOrAttach(ByVal flgMove As Boolean)

        Dim FileLocation As New FolderBrowserDialog
        Dim Filename, temp As String

        If Not LoggedInAdmin() Then Exit Sub

        ' Offers a new-folder button only when moving, because attaching needs a folder that
        ' already holds a database.
        FileLocation.ShowNewFolderButton = flgMove

        If flgMove Then

            temp = "will be moved to"

        Else

            temp = "already resides in"

        End If

        FileLocation.Description = "Select the base folder that the data structure " & temp

        If FileLocation.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then

            Exit Sub

        End If

        Filename = FileLocation.SelectedPath

        If Not Filename.EndsWith("\") Then

            Filename = Filename & "\"

        End If


        If flgMove Then

            If MsgBox("Do you want to delete all data records (tenants, rents, etc.) from the moved database?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                DeleteAllDataRecords()

            End If

            CopyDatabaseAndNotices(SettingGet(conKeyLocate), Filename)

        Else

            ' When the file named by DbName is not in the database subfolder, any other .mdb file
            ' there is still accepted, through the company picker.
            If File.Exists(Filename & conFolderDatabase & DbName) = False Then

                Dim di As New IO.DirectoryInfo(Filename & conFolderDatabase)

                ' A missing subfolder, or one with no .mdb file, ends the attach with nothing
                ' changed.
                If Not di.Exists OrElse di.GetFiles("*.mdb").Length = 0 Then

                    MsgBox("Error: can't find database in this folder. Nothing was done.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Filename)

                    Exit Sub

                End If

                '... we have multiple companies
                Dim CheckCompany As New frmMultipleCompanies
                Dim SaveDbPath As String = DbPath

                ' DbPath points at the new folder while frmMultipleCompanies is open. It is
                ' restored if the form leaves flgNewCompany False.
                DbPath = Filename & conFolderDatabase

                CheckCompany.ShowDialog()

                If Not CheckCompany.flgNewCompany Then

                    DbPath = SaveDbPath

                    MsgBox("Error: no database selected. Nothing was done.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

                    Exit Sub

                End If

            End If

        End If

        ' Both branches end here: the chosen folder becomes conKeyLocate, DbPath is set to its
        ' database subfolder, and then GetDbVersion is called.
        MsgBox("Using the database located at" & vbLf & vbLf & Filename)

        SettingPut(conKeyLocate, Filename)

        DbPath = Filename & conFolderDatabase

        GetDbVersion()


    End Sub


    ''' <summary>
    ''' Replaces the database and notices subfolders of strTo with copies of those under strFrom; in
    ''' every shown call, both arguments end with a separator.
    ''' </summary>
    Private Sub CopyDatabaseAndNotices(ByVal strFrom As String, ByVal strTo As String)

        RemoveMakeFolder(strTo & conFolderDatabase)
        RemoveMakeFolder(strTo & conFolderNotices)

        CopyFilesInFolder(strFrom & conFolderDatabase, strTo & conFolderDatabase)
        CopyFilesInFolder(strFrom & conFolderNotices, strTo & conFolderNotices)

    End Sub

    ''' <summary>
    ''' Deletes the folder and all its contents if it exists, then creates it empty, so the
    ''' File.Copy that follows never finds an existing file.
    ''' </summary>
    Private Sub RemoveMakeFolder(ByVal Folder As String)

        If Directory.Exists(Path.GetFullPath(Folder)) Then

            Directory.Delete(Path.GetFullPath(Folder), True)

        End If

        Directory.CreateDirectory(Path.GetFullPath(Folder))

    End Sub

    Private Sub CopyFilesInFolder(ByVal FromFolder As String, ByVal ToFolder As String)

        Dim strFullFrom As String
        Dim temp() As String

        ' Copies only the top-level files; subfolders of the source are not copied.
        For Each strFullFrom In Directory.GetFiles(Path.GetFullPath(FromFolder))

            ' The last piece after splitting on the separator is the file name, e.g.
            ' C:\Data\Db\a.mdb gives a.mdb.
            temp = Split(strFullFrom, Path.DirectorySeparatorChar)

            File.Copy(strFullFrom, ToFolder & temp(UBound(temp)))

        Next


    End Sub

End Module
