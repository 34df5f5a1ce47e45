''' <summary>
''' Keeps program-wide state that the forms and helpers share. It also reads, writes and removes
''' named values in the per-user registry store behind Visual Basic's GetSetting functions, all
''' under the application name conExeName and the section General.
''' </summary>
Module modSettings

    Private Const conSection As String = "General"

    Public DbName As String = "EasyManage6.mdb"
    ''' <summary>
    ''' OleDbOpen appends DbName straight to this value, so it has to end with a path separator.
    ''' </summary>
    Public DbPath As String
    Public RegistrationKey As String
    Public RegistrationDate As String
    Public PrintCompanyName As String
    Public PrintCompanyAddress_1 As String
    Public PrintCompanyAddress_2 As String
    Public PrintCompanyCSZ As String
    Public printCompanyPhone As String

    Public flgReloadTitle As Boolean = True
    Public flgLoggedInAdmin As Boolean = False
    Public flgLoggedInPowerUser As Boolean = False
    Public flgDidExport As Boolean = False
    Public ClickedFunctionText As String

    ''' <summary>
    ''' Read by rpNotices to decide which notices form it opens.
    ''' </summary>
    Public flgWordFound As Boolean = False

    ''' <summary>
    ''' Returns an empty string when the key is missing; utRestoreDatabase relies on this.
    ''' </summary>
    Public Function SettingGet(ByVal Key As String) As String

        Return GetSetting(conExeName, conSection, Key, "")

    End Function

    Public Sub SettingPut(ByVal Key As String, ByVal Setting As String)

        SaveSetting(conExeName, conSection, Key, Setting)


    End Sub

    Public Sub SettingRemove(ByVal Key As String)

        DeleteSetting(conExeName, conSection, Key)

    End Sub


End Module
