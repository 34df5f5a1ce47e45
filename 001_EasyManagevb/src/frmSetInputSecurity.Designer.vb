Partial Class frmSetInputSecurity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents rbAdmin As System.Windows.Forms.RadioButton
    Friend WithEvents rbPowerUser As System.Windows.Forms.RadioButton
    Friend WithEvents rbEveryone As System.Windows.Forms.RadioButton
    Friend WithEvents btnIgnore As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetInputSecurity))
        Me.btnSave = New System.Windows.Forms.Button
        Me.rbAdmin = New System.Windows.Forms.RadioButton
        Me.rbPowerUser = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbEveryone = New System.Windows.Forms.RadioButton
        Me.btnIgnore = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(53, 138)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 40)
        Me.btnSave.TabIndex = 41
        Me.btnSave.Text = "F5/Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'rbAdmin
        '
        Me.rbAdmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAdmin.Location = New System.Drawing.Point(31, 78)
        Me.rbAdmin.Name = "rbAdmin"
        Me.rbAdmin.Size = New System.Drawing.Size(104, 24)
        Me.rbAdmin.TabIndex = 155
        Me.rbAdmin.Text = "Admin"
        '
        'rbPowerUser
        '
        Me.rbPowerUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPowerUser.Location = New System.Drawing.Point(31, 48)
        Me.rbPowerUser.Name = "rbPowerUser"
        Me.rbPowerUser.Size = New System.Drawing.Size(132, 24)
        Me.rbPowerUser.TabIndex = 156
        Me.rbPowerUser.Text = "Power User"
        '
        'rbEveryone
        '
        Me.rbEveryone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbEveryone.Location = New System.Drawing.Point(31, 18)
        Me.rbEveryone.Name = "rbEveryone"
        Me.rbEveryone.Size = New System.Drawing.Size(132, 24)
        Me.rbEveryone.TabIndex = 157
        Me.rbEveryone.Text = "Everyone"
        '
        'btnIgnore
        '
        Me.btnIgnore.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnIgnore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnore.Location = New System.Drawing.Point(157, 138)
        Me.btnIgnore.Name = "btnIgnore"
        Me.btnIgnore.Size = New System.Drawing.Size(72, 40)
        Me.btnIgnore.TabIndex = 158
        Me.btnIgnore.Text = "Ignore"
        '
        'frmSetInputSecurity
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(241, 190)
        Me.Controls.Add(Me.btnIgnore)
        Me.Controls.Add(Me.rbEveryone)
        Me.Controls.Add(Me.rbPowerUser)
        Me.Controls.Add(Me.rbAdmin)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSetInputSecurity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rent Input Security"
        Me.ResumeLayout(False)

    End Sub

End Class
