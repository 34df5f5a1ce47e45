<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportRent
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

    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents ucDateTo As ucDateGetter.ucDateGetter
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents ucDateFrom As ucDateGetter.ucDateGetter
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
        Me.lblTo = New System.Windows.Forms.Label
        Me.ucDateTo = New ucDateGetter.ucDateGetter
        Me.lblFrom = New System.Windows.Forms.Label
        Me.ucDateFrom = New ucDateGetter.ucDateGetter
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
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(224, 8)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(88, 23)
        Me.lblTo.TabIndex = 276
        Me.lblTo.Text = "To"
        Me.lblTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucDateTo
        '
        Me.ucDateTo.Location = New System.Drawing.Point(192, 32)
        Me.ucDateTo.Name = "ucDateTo"
        Me.ucDateTo.RO = False
        Me.ucDateTo.Size = New System.Drawing.Size(152, 24)
        Me.ucDateTo.strDate = ""
        Me.ucDateTo.TabIndex = 275
        Me.ucDateTo.TurnOffLeaveCheck = False
        Me.ucDateTo.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(64, 8)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(88, 23)
        Me.lblFrom.TabIndex = 274
        Me.lblFrom.Text = "From"
        Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucDateFrom
        '
        Me.ucDateFrom.Location = New System.Drawing.Point(32, 32)
        Me.ucDateFrom.Name = "ucDateFrom"
        Me.ucDateFrom.RO = False
        Me.ucDateFrom.Size = New System.Drawing.Size(152, 24)
        Me.ucDateFrom.strDate = ""
        Me.ucDateFrom.TabIndex = 273
        Me.ucDateFrom.TurnOffLeaveCheck = False
        Me.ucDateFrom.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 23)
        Me.Label2.TabIndex = 273
        Me.Label2.Text = "Properties (click to select)"
        '
        'chlstProperty
        '
        Me.chlstProperty.CheckOnClick = True
        Me.chlstProperty.Location = New System.Drawing.Point(32, 96)
        Me.chlstProperty.Name = "chlstProperty"
        Me.chlstProperty.Size = New System.Drawing.Size(296, 292)
        Me.chlstProperty.TabIndex = 272
        Me.ToolTip1.SetToolTip(Me.chlstProperty, "Click the checkbox to select this item for printing")
        '
        'pnlPP
        '
        Me.pnlPP.Controls.Add(Me.btnPreview)
        Me.pnlPP.Controls.Add(Me.btnPrint)
        Me.pnlPP.Location = New System.Drawing.Point(344, 88)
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
        Me.btnDeSelectAll.Location = New System.Drawing.Point(344, 352)
        Me.btnDeSelectAll.Name = "btnDeSelectAll"
        Me.btnDeSelectAll.Size = New System.Drawing.Size(80, 40)
        Me.btnDeSelectAll.TabIndex = 270
        Me.btnDeSelectAll.Text = "DeSelect ALL"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(344, 288)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(80, 40)
        Me.btnSelectAll.TabIndex = 269
        Me.btnSelectAll.Text = "Select ALL"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(344, 224)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 40)
        Me.btnExit.TabIndex = 268
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmReportRent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(442, 408)
        Me.Controls.Add(Me.ucDateFrom)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.ucDateTo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chlstProperty)
        Me.Controls.Add(Me.pnlPP)
        Me.Controls.Add(Me.btnDeSelectAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblTo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmReportRent"
        Me.pnlPP.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
