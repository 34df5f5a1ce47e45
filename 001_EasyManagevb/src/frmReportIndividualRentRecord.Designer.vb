<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportIndividualRentRecord
    Inherits ifReports

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ucDateTo As ucDateGetter.ucDateGetter
    Friend WithEvents lblDoubleClick As System.Windows.Forms.Label
    Friend WithEvents ucDateFrom As ucDateGetter.ucDateGetter
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NPU As NamePropertyUnit.NamePropertyUnit
    Friend WithEvents grpTenants As System.Windows.Forms.GroupBox
    Friend WithEvents rbMovedOut As System.Windows.Forms.RadioButton
    Friend WithEvents rbCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents rbCurrentAndMovedOut As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnEnter As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportIndividualRentRecord))
        Me.ucDateTo = New ucDateGetter.ucDateGetter
        Me.lblDoubleClick = New System.Windows.Forms.Label
        Me.ucDateFrom = New ucDateGetter.ucDateGetter
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.NPU = New NamePropertyUnit.NamePropertyUnit
        Me.grpTenants = New System.Windows.Forms.GroupBox
        Me.rbMovedOut = New System.Windows.Forms.RadioButton
        Me.rbCurrent = New System.Windows.Forms.RadioButton
        Me.rbCurrentAndMovedOut = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnEnter = New System.Windows.Forms.Button
        Me.grpTenants.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ucDateTo
        '
        Me.ucDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucDateTo.Location = New System.Drawing.Point(232, 368)
        Me.ucDateTo.Name = "ucDateTo"
        Me.ucDateTo.RO = False
        Me.ucDateTo.Size = New System.Drawing.Size(152, 24)
        Me.ucDateTo.strDate = ""
        Me.ucDateTo.TabIndex = 268
        Me.ucDateTo.TurnOffLeaveCheck = False
        Me.ucDateTo.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'lblDoubleClick
        '
        Me.lblDoubleClick.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoubleClick.Location = New System.Drawing.Point(16, 312)
        Me.lblDoubleClick.Name = "lblDoubleClick"
        Me.lblDoubleClick.Size = New System.Drawing.Size(392, 23)
        Me.lblDoubleClick.TabIndex = 275
        Me.lblDoubleClick.Text = "Double Click to show Tenant Name, Property && Unit"
        Me.lblDoubleClick.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDoubleClick.Visible = False
        '
        'ucDateFrom
        '
        Me.ucDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucDateFrom.Location = New System.Drawing.Point(40, 368)
        Me.ucDateFrom.Name = "ucDateFrom"
        Me.ucDateFrom.RO = False
        Me.ucDateFrom.Size = New System.Drawing.Size(152, 24)
        Me.ucDateFrom.strDate = ""
        Me.ucDateFrom.TabIndex = 267
        Me.ucDateFrom.TurnOffLeaveCheck = False
        Me.ucDateFrom.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(64, 344)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 272
        Me.Label2.Text = "From"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(256, 344)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 273
        Me.Label3.Text = "To"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NPU
        '
        Me.NPU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.NPU.Location = New System.Drawing.Point(0, 56)
        Me.NPU.Name = "NPU"
        Me.NPU.Size = New System.Drawing.Size(776, 112)
        Me.NPU.TabIndex = 266
        '
        'grpTenants
        '
        Me.grpTenants.Controls.Add(Me.rbMovedOut)
        Me.grpTenants.Controls.Add(Me.rbCurrent)
        Me.grpTenants.Controls.Add(Me.rbCurrentAndMovedOut)
        Me.grpTenants.Location = New System.Drawing.Point(8, 8)
        Me.grpTenants.Name = "grpTenants"
        Me.grpTenants.Size = New System.Drawing.Size(400, 48)
        Me.grpTenants.TabIndex = 271
        Me.grpTenants.TabStop = False
        Me.grpTenants.Text = "Tenants"
        '
        'rbMovedOut
        '
        Me.rbMovedOut.Location = New System.Drawing.Point(176, 16)
        Me.rbMovedOut.Name = "rbMovedOut"
        Me.rbMovedOut.Size = New System.Drawing.Size(104, 24)
        Me.rbMovedOut.TabIndex = 1
        Me.rbMovedOut.Tag = "1"
        Me.rbMovedOut.Text = "Moved Out"
        Me.ToolTip1.SetToolTip(Me.rbMovedOut, "Click for Moved Out tenants")
        '
        'rbCurrent
        '
        Me.rbCurrent.Checked = True
        Me.rbCurrent.Location = New System.Drawing.Point(48, 16)
        Me.rbCurrent.Name = "rbCurrent"
        Me.rbCurrent.Size = New System.Drawing.Size(80, 24)
        Me.rbCurrent.TabIndex = 0
        Me.rbCurrent.TabStop = True
        Me.rbCurrent.Tag = "0"
        Me.rbCurrent.Text = "Current"
        Me.ToolTip1.SetToolTip(Me.rbCurrent, "Click for Current tenants")
        '
        'rbCurrentAndMovedOut
        '
        Me.rbCurrentAndMovedOut.Location = New System.Drawing.Point(328, 16)
        Me.rbCurrentAndMovedOut.Name = "rbCurrentAndMovedOut"
        Me.rbCurrentAndMovedOut.Size = New System.Drawing.Size(64, 24)
        Me.rbCurrentAndMovedOut.TabIndex = 2
        Me.rbCurrentAndMovedOut.Tag = "2"
        Me.rbCurrentAndMovedOut.Text = "Both"
        Me.ToolTip1.SetToolTip(Me.rbCurrentAndMovedOut, "Click for both Current and Moved Out tenants")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Location = New System.Drawing.Point(16, 416)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 56)
        Me.Panel1.TabIndex = 270
        Me.Panel1.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(8, 8)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 40)
        Me.btnPreview.TabIndex = 0
        Me.btnPreview.Text = "F8/ Preview"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(136, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 40)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print"
        Me.ToolTip1.SetToolTip(Me.btnPrint, "click to Print")
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(320, 424)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 269
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click to Exit this form")
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(328, 288)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(56, 24)
        Me.btnEnter.TabIndex = 274
        Me.btnEnter.Text = "Enter"
        Me.ToolTip1.SetToolTip(Me.btnEnter, "Click to Delete the selected item")
        '
        'frmReportIndividualRentRecord
        '
        Me.AcceptButton = Me.btnEnter
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(910, 505)
        Me.Controls.Add(Me.lblDoubleClick)
        Me.Controls.Add(Me.ucDateFrom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NPU)
        Me.Controls.Add(Me.grpTenants)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.ucDateTo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReportIndividualRentRecord"
        Me.grpTenants.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
