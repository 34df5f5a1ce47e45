' Lets the user choose who may enter rents (admin, power user or everyone) and stores that choice
' in the admin table. Saving is done by the Save button or by F5, both through DoSave. DoSave
' first tries to add the RentInputSecurity text column to tbladmin. It then writes the selected
' keyword using the SQL text built by clsTableBuilderUpdate. Every statement goes through the
' shared DbCmd, and the connection is opened and closed around each step with OleDbOpen and
' OleDbClose.
Partial Public Class frmSetInputSecurity
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmSetInputSecurity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(btnIgnore, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")
    End Sub
    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Sends a Tab keystroke, so focus moves to the next control as if the user had pressed
        ' Tab.
        SendKeys.Send("{tab}")
    End Sub
    Private Sub frmSetInputSecurity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F5 works as a save shortcut: focus goes to the Save button, then the same DoSave used by
        ' the button runs.
        If e.KeyCode = Keys.F5 Then
            btnSave.Focus()
            Call DoSave()
        End If
    End Sub

    Private Sub btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub
    Private Sub DoSave()
        Dim Builder As New clsTableBuilderUpdate
        ' Closing before opening gives the ALTER a fresh connection even if one was left open.
        OleDbClose()
        OleDbOpen()
        DbCmd.CommandText = "Alter table tbladmin ADD column RentInputSecurity text(10)"
        ' the next statement fails, and the error is ignored, if the column already exists
        On Error Resume Next
        DbCmd.ExecuteNonQuery()
        On Error GoTo 0
        OleDbClose()

        ' The column change and the value update each run on their own newly opened connection.
        OleDbOpen()
        ' The checked option decides which lowercase keyword is given to the builder for
        ' RentInputSecurity.
        If rbAdmin.Checked = True Then
            Builder.StringLiteral("RentInputSecurity", "admin")
        End If
        If rbPowerUser.Checked = True Then
            Builder.StringLiteral("RentInputSecurity", "poweruser")
        End If
        If rbEveryone.Checked = True Then
            Builder.StringLiteral("RentInputSecurity", "everyone")
        End If
        ' The builder turns the collected field value into the SQL text for tblAdmin.
        DbCmd.CommandText = Builder.ToString("tblAdmin")
        DbCmd.ExecuteNonQuery()
        OleDbClose()
        MsgBox("Rent Input Security set")
        Me.Close()
    End Sub

End Class
