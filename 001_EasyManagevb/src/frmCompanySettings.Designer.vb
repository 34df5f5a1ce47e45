<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanySettings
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

    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress_1 As System.Windows.Forms.Label
    Friend WithEvents txtAddress_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress_2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress_2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.lblAddress_1 = New System.Windows.Forms.Label()
        Me.txtAddress_1 = New System.Windows.Forms.TextBox()
        Me.lblAddress_2 = New System.Windows.Forms.Label()
        Me.txtAddress_2 = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Location = New System.Drawing.Point(16, 16)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(128, 23)
        Me.lblCompanyName.TabIndex = 100
        Me.lblCompanyName.Text = "Company Name"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(152, 16)
        Me.txtCompanyName.MaxLength = 50
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(256, 22)
        Me.txtCompanyName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCompanyName, "Enter the company name")
        '
        'lblAddress_1
        '
        Me.lblAddress_1.Location = New System.Drawing.Point(16, 48)
        Me.lblAddress_1.Name = "lblAddress_1"
        Me.lblAddress_1.Size = New System.Drawing.Size(128, 23)
        Me.lblAddress_1.TabIndex = 101
        Me.lblAddress_1.Text = "Address 1"
        Me.lblAddress_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddress_1
        '
        Me.txtAddress_1.Location = New System.Drawing.Point(152, 48)
        Me.txtAddress_1.MaxLength = 50
        Me.txtAddress_1.Name = "txtAddress_1"
        Me.txtAddress_1.Size = New System.Drawing.Size(256, 22)
        Me.txtAddress_1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtAddress_1, "Enter the first address line")
        '
        'lblAddress_2
        '
        Me.lblAddress_2.Location = New System.Drawing.Point(16, 80)
        Me.lblAddress_2.Name = "lblAddress_2"
        Me.lblAddress_2.Size = New System.Drawing.Size(128, 23)
        Me.lblAddress_2.TabIndex = 102
        Me.lblAddress_2.Text = "Address 2"
        Me.lblAddress_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddress_2
        '
        Me.txtAddress_2.Location = New System.Drawing.Point(152, 80)
        Me.txtAddress_2.MaxLength = 50
        Me.txtAddress_2.Name = "txtAddress_2"
        Me.txtAddress_2.Size = New System.Drawing.Size(256, 22)
        Me.txtAddress_2.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtAddress_2, "Enter the second address line")
        '
        'lblCity
        '
        Me.lblCity.Location = New System.Drawing.Point(16, 112)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(128, 23)
        Me.lblCity.TabIndex = 103
        Me.lblCity.Text = "City"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(152, 112)
        Me.txtCity.MaxLength = 25
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(160, 22)
        Me.txtCity.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtCity, "Enter the city")
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(16, 144)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(128, 23)
        Me.lblState.TabIndex = 104
        Me.lblState.Text = "State"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(152, 144)
        Me.txtState.MaxLength = 2
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(48, 22)
        Me.txtState.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtState, "Enter the state")
        '
        'lblZip
        '
        Me.lblZip.Location = New System.Drawing.Point(16, 176)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(128, 23)
        Me.lblZip.TabIndex = 105
        Me.lblZip.Text = "Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(152, 176)
        Me.txtZip.MaxLength = 10
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(96, 22)
        Me.txtZip.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtZip, "Enter the zip code")
        '
        'lblPhone
        '
        Me.lblPhone.Location = New System.Drawing.Point(16, 208)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(128, 23)
        Me.lblPhone.TabIndex = 106
        Me.lblPhone.Text = "Phone"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(152, 208)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(160, 22)
        Me.txtPhone.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtPhone, "Enter the phone number")
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Location = New System.Drawing.Point(152, 248)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 40)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "F5/Save"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(336, 248)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmCompanySettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(426, 304)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.txtAddress_1)
        Me.Controls.Add(Me.lblAddress_1)
        Me.Controls.Add(Me.txtAddress_2)
        Me.Controls.Add(Me.lblAddress_2)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompanySettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
