Option Strict Off
Option Explicit On
Imports ucDateGetter
Public Class frmReportNoticesWord
    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim NoticesPath As String
    Private Sub frmReportNoticesWord_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = ClickedFunctionText
        ' Templates are read from a Notices subfolder of the LocateFilename setting; the value is
        ' used as a folder prefix.
        NoticesPath = SettingGet(conKeyLocate) & conFolderNotices
        LoadNotices(NoticesPath, lstDocfiles, "DOC")
    End Sub

    Private Sub lstDocfiles_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDocfiles.SelectedIndexChanged
        ' Show is enabled only while an item is selected; the designer starts it disabled.
        btnShow.Enabled = (lstDocfiles.SelectedIndex <> -1)
    End Sub

    Private Sub btnShow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnShow.Click
        ShowWordDocument()
    End Sub
    Private Sub ShowWordDocument()
        Dim DocFile As String = NoticesPath & "\" & lstDocfiles.SelectedItem
        ' Opens the file in the application associated with its type; a missing or unassociated
        ' file raises an exception.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono's Process.Start tries to run a document itself and never hands it on to the
            ' opener (xdg-open), and maps no Windows path for it, so the opener gets the full path.
            Process.Start("xdg-open", """" & IO.Path.GetFullPath(DocFile.Replace("\", "/")) & """")
        Else
            Process.Start(DocFile)
        End If
    End Sub

    ''' <summary>
    ''' Double-click does the same as Show.
    ''' </summary>
    Private Sub lstDocfiles_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDocfiles.DoubleClick
        ShowWordDocument()
    End Sub
End Class
