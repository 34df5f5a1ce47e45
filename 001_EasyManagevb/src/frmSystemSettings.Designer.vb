<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnChangeAdminPassword As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblSaveSize As System.Windows.Forms.Label
    Friend WithEvents lblLocationSize As System.Windows.Forms.Label
    Friend WithEvents lblLastSaved As System.Windows.Forms.Label
    Friend WithEvents cmboPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents boxCurrentDatabase As System.Windows.Forms.TextBox
    Friend WithEvents boxSavedDatabase As System.Windows.Forms.TextBox
    Friend WithEvents btnSetRentInput As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystemSettings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnChangeAdminPassword = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.cmboPrinters = New System.Windows.Forms.ComboBox()
        Me.btnSetRentInput = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblSaveSize = New System.Windows.Forms.Label()
        Me.lblLocationSize = New System.Windows.Forms.Label()
        Me.lblLastSaved = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.boxCurrentDatabase = New System.Windows.Forms.TextBox()
        Me.boxSavedDatabase = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Database Location"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Database Saved"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(344, 160)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 79
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 23)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Last Saved"
        '
        'btnChangeAdminPassword
        '
        Me.btnChangeAdminPassword.Location = New System.Drawing.Point(627, 98)
        Me.btnChangeAdminPassword.Name = "btnChangeAdminPassword"
        Me.btnChangeAdminPassword.Size = New System.Drawing.Size(109, 48)
        Me.btnChangeAdminPassword.TabIndex = 84
        Me.btnChangeAdminPassword.Text = "Change Passwords"
        Me.ToolTip1.SetToolTip(Me.btnChangeAdminPassword, "Click to change passwords")
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(630, 152)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(106, 48)
        Me.btnLogin.TabIndex = 92
        Me.btnLogin.Text = "Login"
        Me.ToolTip1.SetToolTip(Me.btnLogin, "Click to Log in as Admin or Power User")
        '
        'cmboPrinters
        '
        Me.cmboPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboPrinters.Location = New System.Drawing.Point(144, 112)
        Me.cmboPrinters.Name = "cmboPrinters"
        Me.cmboPrinters.Size = New System.Drawing.Size(362, 24)
        Me.cmboPrinters.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.cmboPrinters, "Select a printer to use")
        '
        'btnSetRentInput
        '
        Me.btnSetRentInput.Location = New System.Drawing.Point(627, 152)
        Me.btnSetRentInput.Name = "btnSetRentInput"
        Me.btnSetRentInput.Size = New System.Drawing.Size(109, 48)
        Me.btnSetRentInput.TabIndex = 93
        Me.btnSetRentInput.Text = "Set Rent Input Security"
        Me.ToolTip1.SetToolTip(Me.btnSetRentInput, "Click to set rent input security")
        Me.btnSetRentInput.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(512, 98)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 48)
        Me.Button1.TabIndex = 94
        Me.Button1.Text = "Save Database"
        Me.ToolTip1.SetToolTip(Me.Button1, "Click to change passwords")
        '
        'lblSaveSize
        '
        Me.lblSaveSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSaveSize.Location = New System.Drawing.Point(656, 48)
        Me.lblSaveSize.Name = "lblSaveSize"
        Me.lblSaveSize.Size = New System.Drawing.Size(88, 23)
        Me.lblSaveSize.TabIndex = 85
        Me.lblSaveSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLocationSize
        '
        Me.lblLocationSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLocationSize.Location = New System.Drawing.Point(656, 16)
        Me.lblLocationSize.Name = "lblLocationSize"
        Me.lblLocationSize.Size = New System.Drawing.Size(88, 23)
        Me.lblLocationSize.TabIndex = 86
        Me.lblLocationSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLastSaved
        '
        Me.lblLastSaved.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLastSaved.Location = New System.Drawing.Point(144, 80)
        Me.lblLastSaved.Name = "lblLastSaved"
        Me.lblLastSaved.Size = New System.Drawing.Size(176, 23)
        Me.lblLastSaved.TabIndex = 87
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 23)
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "Printer"
        '
        'boxCurrentDatabase
        '
        Me.boxCurrentDatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxCurrentDatabase.Location = New System.Drawing.Point(144, 16)
        Me.boxCurrentDatabase.Name = "boxCurrentDatabase"
        Me.boxCurrentDatabase.Size = New System.Drawing.Size(496, 22)
        Me.boxCurrentDatabase.TabIndex = 90
        '
        'boxSavedDatabase
        '
        Me.boxSavedDatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxSavedDatabase.Location = New System.Drawing.Point(144, 48)
        Me.boxSavedDatabase.Name = "boxSavedDatabase"
        Me.boxSavedDatabase.ReadOnly = True
        Me.boxSavedDatabase.Size = New System.Drawing.Size(496, 22)
        Me.boxSavedDatabase.TabIndex = 91
        '
        'frmSystemSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(754, 208)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSetRentInput)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.boxSavedDatabase)
        Me.Controls.Add(Me.boxCurrentDatabase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmboPrinters)
        Me.Controls.Add(Me.lblLastSaved)
        Me.Controls.Add(Me.lblLocationSize)
        Me.Controls.Add(Me.lblSaveSize)
        Me.Controls.Add(Me.btnChangeAdminPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSystemSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
