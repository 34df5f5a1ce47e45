<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteRecords
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Public bytType As Byte

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ucDate As ucDateGetter.ucDateGetter
    Friend WithEvents rbRent As System.Windows.Forms.RadioButton
    Friend WithEvents rbTenant As System.Windows.Forms.RadioButton
    Friend WithEvents rbLedger As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeleteRecords))
        Me.btnExit = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ucDate = New ucDateGetter.ucDateGetter
        Me.rbRent = New System.Windows.Forms.RadioButton
        Me.rbTenant = New System.Windows.Forms.RadioButton
        Me.rbLedger = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(176, 192)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 23)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Delete Before"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnDelete.Location = New System.Drawing.Point(56, 192)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 40)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'ucDate
        '
        Me.ucDate.Location = New System.Drawing.Point(128, 128)
        Me.ucDate.Name = "ucDate"
        Me.ucDate.RO = False
        Me.ucDate.Size = New System.Drawing.Size(152, 24)
        Me.ucDate.strDate = ""
        Me.ucDate.TabIndex = 0
        Me.ucDate.TurnOffLeaveCheck = False
        Me.ucDate.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'rbRent
        '
        Me.rbRent.Location = New System.Drawing.Point(32, 48)
        Me.rbRent.Name = "rbRent"
        Me.rbRent.Size = New System.Drawing.Size(104, 24)
        Me.rbRent.TabIndex = 99
        Me.rbRent.Text = "Rent"
        '
        'rbTenant
        '
        Me.rbTenant.Location = New System.Drawing.Point(32, 80)
        Me.rbTenant.Name = "rbTenant"
        Me.rbTenant.Size = New System.Drawing.Size(104, 24)
        Me.rbTenant.TabIndex = 100
        Me.rbTenant.Text = "Tenant"
        '
        'rbLedger
        '
        Me.rbLedger.Location = New System.Drawing.Point(32, 16)
        Me.rbLedger.Name = "rbLedger"
        Me.rbLedger.Size = New System.Drawing.Size(104, 24)
        Me.rbLedger.TabIndex = 101
        Me.rbLedger.Text = "Ledger"
        '
        'frmDeleteRecords
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(292, 256)
        Me.Controls.Add(Me.rbLedger)
        Me.Controls.Add(Me.rbTenant)
        Me.Controls.Add(Me.rbRent)
        Me.Controls.Add(Me.ucDate)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmDeleteRecords"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
End Class
