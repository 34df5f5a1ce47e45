<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportNotices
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportNotices))
        Me.rbPastDueOnly = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstTxtfiles = New System.Windows.Forms.ListBox
        Me.chklstTenants = New System.Windows.Forms.CheckedListBox
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.lblCount = New System.Windows.Forms.Label
        Me.btnDeSelectAll = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblRb = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbPastDueOnly
        '
        Me.rbPastDueOnly.Location = New System.Drawing.Point(232, 32)
        Me.rbPastDueOnly.Name = "rbPastDueOnly"
        Me.rbPastDueOnly.Size = New System.Drawing.Size(120, 24)
        Me.rbPastDueOnly.TabIndex = 244
        Me.rbPastDueOnly.Text = "Past Due only"
        '
        'lstTxtfiles
        '
        Me.lstTxtfiles.ItemHeight = 16
        Me.lstTxtfiles.Location = New System.Drawing.Point(8, 32)
        Me.lstTxtfiles.Name = "lstTxtfiles"
        Me.lstTxtfiles.Size = New System.Drawing.Size(168, 68)
        Me.lstTxtfiles.Sorted = True
        Me.lstTxtfiles.TabIndex = 236
        Me.ToolTip1.SetToolTip(Me.lstTxtfiles, "Select the template to be used")
        '
        'chklstTenants
        '
        Me.chklstTenants.Location = New System.Drawing.Point(8, 160)
        Me.chklstTenants.Name = "chklstTenants"
        Me.chklstTenants.Size = New System.Drawing.Size(496, 242)
        Me.chklstTenants.TabIndex = 235
        Me.ToolTip1.SetToolTip(Me.chklstTenants, "Click the checkbox to select this item for printing")
        '
        'rbAll
        '
        Me.rbAll.Location = New System.Drawing.Point(232, 8)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(112, 24)
        Me.rbAll.TabIndex = 243
        Me.rbAll.Text = "All Tenants"
        '
        'lblCount
        '
        Me.lblCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCount.Location = New System.Drawing.Point(424, 128)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(72, 23)
        Me.lblCount.TabIndex = 242
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDeSelectAll
        '
        Me.btnDeSelectAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDeSelectAll.Location = New System.Drawing.Point(320, 112)
        Me.btnDeSelectAll.Name = "btnDeSelectAll"
        Me.btnDeSelectAll.Size = New System.Drawing.Size(80, 40)
        Me.btnDeSelectAll.TabIndex = 241
        Me.btnDeSelectAll.Text = "DeSelect ALL"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(224, 112)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(72, 40)
        Me.btnSelectAll.TabIndex = 240
        Me.btnSelectAll.Text = "Select ALL"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Location = New System.Drawing.Point(216, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(190, 56)
        Me.Panel1.TabIndex = 239
        Me.Panel1.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(8, 8)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 40)
        Me.btnPreview.TabIndex = 217
        Me.btnPreview.Text = "F8/ Preview"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(104, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 40)
        Me.btnPrint.TabIndex = 218
        Me.btnPrint.Text = "Print"
        '
        'lblRb
        '
        Me.lblRb.Location = New System.Drawing.Point(8, 136)
        Me.lblRb.Name = "lblRb"
        Me.lblRb.Size = New System.Drawing.Size(168, 23)
        Me.lblRb.TabIndex = 238
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 23)
        Me.Label1.TabIndex = 237
        Me.Label1.Text = "Templates on file"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(424, 32)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 234
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmReportNotices
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(514, 432)
        Me.Controls.Add(Me.lstTxtfiles)
        Me.Controls.Add(Me.chklstTenants)
        Me.Controls.Add(Me.rbAll)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.btnDeSelectAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblRb)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.rbPastDueOnly)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReportNotices"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbPastDueOnly As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lstTxtfiles As System.Windows.Forms.ListBox
    Friend WithEvents chklstTenants As System.Windows.Forms.CheckedListBox
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblRb As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
