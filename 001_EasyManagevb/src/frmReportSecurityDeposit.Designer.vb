<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportSecurityDeposit
    Inherits ifReports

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

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chlstProperty As System.Windows.Forms.CheckedListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlPP As System.Windows.Forms.Panel
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label2 = New System.Windows.Forms.Label
        Me.chlstProperty = New System.Windows.Forms.CheckedListBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPP = New System.Windows.Forms.Panel
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnDeSelectAll = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.pnlPP.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 23)
        Me.Label2.TabIndex = 273
        Me.Label2.Text = "Properties (click to select)"
        '
        'chlstProperty
        '
        Me.chlstProperty.CheckOnClick = True
        Me.chlstProperty.Location = New System.Drawing.Point(32, 32)
        Me.chlstProperty.Name = "chlstProperty"
        Me.chlstProperty.Size = New System.Drawing.Size(296, 292)
        Me.chlstProperty.TabIndex = 272
        Me.ToolTip1.SetToolTip(Me.chlstProperty, "Click the checkbox to select this item for printing")
        '
        'pnlPP
        '
        Me.pnlPP.Controls.Add(Me.btnPreview)
        Me.pnlPP.Controls.Add(Me.btnPrint)
        Me.pnlPP.Location = New System.Drawing.Point(344, 24)
        Me.pnlPP.Name = "pnlPP"
        Me.pnlPP.Size = New System.Drawing.Size(88, 120)
        Me.pnlPP.TabIndex = 271
        Me.pnlPP.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(3, 8)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(77, 40)
        Me.btnPreview.TabIndex = 217
        Me.btnPreview.Text = "F8/ Preview"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(3, 72)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(77, 40)
        Me.btnPrint.TabIndex = 218
        Me.btnPrint.Text = "Print"
        '
        'btnDeSelectAll
        '
        Me.btnDeSelectAll.Location = New System.Drawing.Point(344, 288)
        Me.btnDeSelectAll.Name = "btnDeSelectAll"
        Me.btnDeSelectAll.Size = New System.Drawing.Size(80, 40)
        Me.btnDeSelectAll.TabIndex = 270
        Me.btnDeSelectAll.Text = "DeSelect ALL"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(344, 224)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(80, 40)
        Me.btnSelectAll.TabIndex = 269
        Me.btnSelectAll.Text = "Select ALL"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(344, 160)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 40)
        Me.btnExit.TabIndex = 268
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmReportSecurityDeposit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(442, 344)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chlstProperty)
        Me.Controls.Add(Me.pnlPP)
        Me.Controls.Add(Me.btnDeSelectAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmReportSecurityDeposit"
        Me.pnlPP.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
