<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExpenseReport
    Inherits ifReports

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucDateTo As ucDateGetter.ucDateGetter
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbSummary As System.Windows.Forms.RadioButton
    Friend WithEvents rbDetails As System.Windows.Forms.RadioButton
    Friend WithEvents txtPaidTo As System.Windows.Forms.TextBox
    Friend WithEvents cmboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmboProperty As System.Windows.Forms.ComboBox
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents ucDateFrom As ucDateGetter.ucDateGetter
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rbNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbYes As System.Windows.Forms.RadioButton
    Friend WithEvents pnlPages As System.Windows.Forms.Panel
    Friend WithEvents txtCheckNr As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExpenseReport))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ucDateTo = New ucDateGetter.ucDateGetter()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbSummary = New System.Windows.Forms.RadioButton()
        Me.rbDetails = New System.Windows.Forms.RadioButton()
        Me.txtPaidTo = New System.Windows.Forms.TextBox()
        Me.cmboCategory = New System.Windows.Forms.ComboBox()
        Me.cmboProperty = New System.Windows.Forms.ComboBox()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.rbNo = New System.Windows.Forms.RadioButton()
        Me.rbYes = New System.Windows.Forms.RadioButton()
        Me.txtCheckNr = New System.Windows.Forms.TextBox()
        Me.ucDateFrom = New ucDateGetter.ucDateGetter()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlPages = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.pnlPages.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(224, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 23)
        Me.Label4.TabIndex = 166
        Me.Label4.Text = "To"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucDateTo
        '
        Me.ucDateTo.Location = New System.Drawing.Point(248, 80)
        Me.ucDateTo.Name = "ucDateTo"
        Me.ucDateTo.RO = False
        Me.ucDateTo.Size = New System.Drawing.Size(152, 24)
        Me.ucDateTo.strDate = ""
        Me.ucDateTo.TabIndex = 156
        Me.ucDateTo.TurnOffLeaveCheck = False
        Me.ucDateTo.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'rbSummary
        '
        Me.rbSummary.Location = New System.Drawing.Point(256, 176)
        Me.rbSummary.Name = "rbSummary"
        Me.rbSummary.Size = New System.Drawing.Size(104, 24)
        Me.rbSummary.TabIndex = 160
        Me.rbSummary.Text = "&Summary"
        Me.ToolTip1.SetToolTip(Me.rbSummary, "Click for just the summary")
        '
        'rbDetails
        '
        Me.rbDetails.Checked = True
        Me.rbDetails.Location = New System.Drawing.Point(128, 176)
        Me.rbDetails.Name = "rbDetails"
        Me.rbDetails.Size = New System.Drawing.Size(80, 24)
        Me.rbDetails.TabIndex = 159
        Me.rbDetails.TabStop = True
        Me.rbDetails.Text = "&Details"
        Me.ToolTip1.SetToolTip(Me.rbDetails, "Click for Details")
        '
        'txtPaidTo
        '
        Me.txtPaidTo.Location = New System.Drawing.Point(88, 112)
        Me.txtPaidTo.Name = "txtPaidTo"
        Me.txtPaidTo.Size = New System.Drawing.Size(296, 22)
        Me.txtPaidTo.TabIndex = 157
        Me.ToolTip1.SetToolTip(Me.txtPaidTo, "Enter (all or part) to whom the expense was paid")
        '
        'cmboCategory
        '
        Me.cmboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboCategory.Location = New System.Drawing.Point(88, 48)
        Me.cmboCategory.Name = "cmboCategory"
        Me.cmboCategory.Size = New System.Drawing.Size(296, 24)
        Me.cmboCategory.TabIndex = 154
        Me.ToolTip1.SetToolTip(Me.cmboCategory, "Report on selected Category or ALL Categories")
        '
        'cmboProperty
        '
        Me.cmboProperty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboProperty.Location = New System.Drawing.Point(88, 16)
        Me.cmboProperty.Name = "cmboProperty"
        Me.cmboProperty.Size = New System.Drawing.Size(216, 24)
        Me.cmboProperty.TabIndex = 153
        Me.ToolTip1.SetToolTip(Me.cmboProperty, "Report on selected Property or ALL Properties")
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(416, 160)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(56, 24)
        Me.btnEnter.TabIndex = 169
        Me.btnEnter.Text = "Enter"
        Me.ToolTip1.SetToolTip(Me.btnEnter, "Click to Delete the selected item")
        '
        'rbNo
        '
        Me.rbNo.Checked = True
        Me.rbNo.Location = New System.Drawing.Point(224, 8)
        Me.rbNo.Name = "rbNo"
        Me.rbNo.Size = New System.Drawing.Size(56, 24)
        Me.rbNo.TabIndex = 170
        Me.rbNo.TabStop = True
        Me.rbNo.Text = "&No"
        Me.ToolTip1.SetToolTip(Me.rbNo, "Click for Details")
        '
        'rbYes
        '
        Me.rbYes.Location = New System.Drawing.Point(296, 8)
        Me.rbYes.Name = "rbYes"
        Me.rbYes.Size = New System.Drawing.Size(64, 24)
        Me.rbYes.TabIndex = 171
        Me.rbYes.Text = "&Yes"
        Me.ToolTip1.SetToolTip(Me.rbYes, "Click for just the summary")
        '
        'txtCheckNr
        '
        Me.txtCheckNr.Location = New System.Drawing.Point(88, 144)
        Me.txtCheckNr.MaxLength = 8
        Me.txtCheckNr.Name = "txtCheckNr"
        Me.txtCheckNr.Size = New System.Drawing.Size(128, 22)
        Me.txtCheckNr.TabIndex = 171
        Me.ToolTip1.SetToolTip(Me.txtCheckNr, "Enter (all or part) to whom the expense was paid")
        '
        'ucDateFrom
        '
        Me.ucDateFrom.Location = New System.Drawing.Point(80, 80)
        Me.ucDateFrom.Name = "ucDateFrom"
        Me.ucDateFrom.RO = False
        Me.ucDateFrom.Size = New System.Drawing.Size(152, 24)
        Me.ucDateFrom.strDate = ""
        Me.ucDateFrom.TabIndex = 155
        Me.ucDateFrom.TurnOffLeaveCheck = False
        Me.ucDateFrom.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(408, 176)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 162
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 23)
        Me.Label6.TabIndex = 168
        Me.Label6.Text = "Display"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 167
        Me.Label5.Text = "Paid To"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(8, 72)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 40)
        Me.btnPrint.TabIndex = 165
        Me.btnPrint.Text = "Print"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(8, 0)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 40)
        Me.btnPreview.TabIndex = 163
        Me.btnPreview.Text = "F8/ Preview"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "Category"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 158
        Me.Label2.Text = "Property"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPages
        '
        Me.pnlPages.Controls.Add(Me.rbYes)
        Me.pnlPages.Controls.Add(Me.rbNo)
        Me.pnlPages.Controls.Add(Me.Label7)
        Me.pnlPages.Location = New System.Drawing.Point(16, 200)
        Me.pnlPages.Name = "pnlPages"
        Me.pnlPages.Size = New System.Drawing.Size(368, 40)
        Me.pnlPages.TabIndex = 170
        Me.pnlPages.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 23)
        Me.Label7.TabIndex = 169
        Me.Label7.Text = "Separate Pages?"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 23)
        Me.Label8.TabIndex = 172
        Me.Label8.Text = "Check#"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnPrint)
        Me.pnlButtons.Controls.Add(Me.btnPreview)
        Me.pnlButtons.Location = New System.Drawing.Point(400, 16)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(88, 120)
        Me.pnlButtons.TabIndex = 173
        '
        'frmExpenseReport
        '
        Me.AcceptButton = Me.btnEnter
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(490, 248)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.txtCheckNr)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlPages)
        Me.Controls.Add(Me.ucDateTo)
        Me.Controls.Add(Me.rbSummary)
        Me.Controls.Add(Me.rbDetails)
        Me.Controls.Add(Me.txtPaidTo)
        Me.Controls.Add(Me.cmboCategory)
        Me.Controls.Add(Me.cmboProperty)
        Me.Controls.Add(Me.ucDateFrom)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnEnter)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExpenseReport"
        Me.pnlPages.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
