<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnit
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

    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnIgnore As System.Windows.Forms.Button
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents lblTenant_1 As System.Windows.Forms.Label
    Friend WithEvents lblTenant_2 As System.Windows.Forms.Label
    Friend WithEvents lblTenant_3 As System.Windows.Forms.Label
    Friend WithEvents lblTenant_4 As System.Windows.Forms.Label
    Friend WithEvents pnlNames As System.Windows.Forms.Panel
    Friend WithEvents pnlSmoke As System.Windows.Forms.Panel
    Friend WithEvents pnlNotes As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblSmokeDate As System.Windows.Forms.Label
    Friend WithEvents ucSmokeDate As ucDateGetter.ucDateGetter
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnit))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnIgnore = New System.Windows.Forms.Button
        Me.lblTenant_1 = New System.Windows.Forms.Label
        Me.lblTenant_2 = New System.Windows.Forms.Label
        Me.lblTenant_3 = New System.Windows.Forms.Label
        Me.lblTenant_4 = New System.Windows.Forms.Label
        Me.pnlNames = New System.Windows.Forms.Panel
        Me.pnlNotes = New System.Windows.Forms.Panel
        Me.pnlSmoke = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.ucSmokeDate = New ucDateGetter.ucDateGetter
        Me.lblSmokeDate = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlNames.SuspendLayout()
        Me.pnlNotes.SuspendLayout()
        Me.pnlSmoke.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(488, 40)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(200, 352)
        Me.TreeView1.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(496, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 24)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Property: Unit"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(552, 416)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 31
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'txtMemo
        '
        Me.txtMemo.Enabled = False
        Me.txtMemo.Location = New System.Drawing.Point(8, 24)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(456, 256)
        Me.txtMemo.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.txtMemo, "Type to enter text; click Save to save changes, otherwise click Ignore")
        '
        'lblMemo
        '
        Me.lblMemo.Location = New System.Drawing.Point(16, 8)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(451, 16)
        Me.lblMemo.TabIndex = 32
        Me.lblMemo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Location = New System.Drawing.Point(304, 416)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 40)
        Me.btnSave.TabIndex = 34
        Me.btnSave.Text = "F5/Save"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnIgnore
        '
        Me.btnIgnore.Location = New System.Drawing.Point(112, 416)
        Me.btnIgnore.Name = "btnIgnore"
        Me.btnIgnore.Size = New System.Drawing.Size(72, 40)
        Me.btnIgnore.TabIndex = 35
        Me.btnIgnore.Text = "Ignore"
        Me.btnIgnore.Visible = False
        '
        'lblTenant_1
        '
        Me.lblTenant_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenant_1.Location = New System.Drawing.Point(8, 8)
        Me.lblTenant_1.Name = "lblTenant_1"
        Me.lblTenant_1.Size = New System.Drawing.Size(451, 24)
        Me.lblTenant_1.TabIndex = 36
        Me.lblTenant_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenant_2
        '
        Me.lblTenant_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenant_2.Location = New System.Drawing.Point(8, 32)
        Me.lblTenant_2.Name = "lblTenant_2"
        Me.lblTenant_2.Size = New System.Drawing.Size(451, 24)
        Me.lblTenant_2.TabIndex = 37
        Me.lblTenant_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenant_3
        '
        Me.lblTenant_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenant_3.Location = New System.Drawing.Point(8, 56)
        Me.lblTenant_3.Name = "lblTenant_3"
        Me.lblTenant_3.Size = New System.Drawing.Size(451, 24)
        Me.lblTenant_3.TabIndex = 38
        Me.lblTenant_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenant_4
        '
        Me.lblTenant_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenant_4.Location = New System.Drawing.Point(8, 80)
        Me.lblTenant_4.Name = "lblTenant_4"
        Me.lblTenant_4.Size = New System.Drawing.Size(451, 24)
        Me.lblTenant_4.TabIndex = 39
        Me.lblTenant_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlNames
        '
        Me.pnlNames.Controls.Add(Me.lblTenant_1)
        Me.pnlNames.Controls.Add(Me.lblTenant_4)
        Me.pnlNames.Controls.Add(Me.lblTenant_2)
        Me.pnlNames.Controls.Add(Me.lblTenant_3)
        Me.pnlNames.Location = New System.Drawing.Point(8, 0)
        Me.pnlNames.Name = "pnlNames"
        Me.pnlNames.Size = New System.Drawing.Size(464, 112)
        Me.pnlNames.TabIndex = 40
        '
        'pnlNotes
        '
        Me.pnlNotes.Controls.Add(Me.lblMemo)
        Me.pnlNotes.Controls.Add(Me.txtMemo)
        Me.pnlNotes.Location = New System.Drawing.Point(8, 112)
        Me.pnlNotes.Name = "pnlNotes"
        Me.pnlNotes.Size = New System.Drawing.Size(464, 288)
        Me.pnlNotes.TabIndex = 41
        '
        'pnlSmoke
        '
        Me.pnlSmoke.Controls.Add(Me.Label1)
        Me.pnlSmoke.Controls.Add(Me.ucSmokeDate)
        Me.pnlSmoke.Controls.Add(Me.lblSmokeDate)
        Me.pnlSmoke.Location = New System.Drawing.Point(8, 464)
        Me.pnlSmoke.Name = "pnlSmoke"
        Me.pnlSmoke.Size = New System.Drawing.Size(472, 80)
        Me.pnlSmoke.TabIndex = 42
        Me.pnlSmoke.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(456, 24)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Last Smoke Detector Date for"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucSmokeDate
        '
        Me.ucSmokeDate.Location = New System.Drawing.Point(160, 56)
        Me.ucSmokeDate.Name = "ucSmokeDate"
        Me.ucSmokeDate.RO = False
        Me.ucSmokeDate.Size = New System.Drawing.Size(184, 24)
        Me.ucSmokeDate.strDate = ""
        Me.ucSmokeDate.TabIndex = 101
        Me.ucSmokeDate.TurnOffLeaveCheck = False
        Me.ucSmokeDate.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'lblSmokeDate
        '
        Me.lblSmokeDate.Location = New System.Drawing.Point(8, 24)
        Me.lblSmokeDate.Name = "lblSmokeDate"
        Me.lblSmokeDate.Size = New System.Drawing.Size(456, 24)
        Me.lblSmokeDate.TabIndex = 26
        Me.lblSmokeDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmUnit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(698, 460)
        Me.Controls.Add(Me.pnlSmoke)
        Me.Controls.Add(Me.pnlNotes)
        Me.Controls.Add(Me.pnlNames)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnIgnore)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlNames.ResumeLayout(False)
        Me.pnlNotes.ResumeLayout(False)
        Me.pnlNotes.PerformLayout()
        Me.pnlSmoke.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
