<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterExpenses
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmboProperty As System.Windows.Forms.ComboBox
    Friend WithEvents txtPaidTo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtForWhat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnRepeat As System.Windows.Forms.Button
    Friend WithEvents txtCheckNr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlEditRepeatDelete As System.Windows.Forms.Panel
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblModifyDelete As System.Windows.Forms.Label
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents ucExpenseDate As ucDateGetter.ucDateGetter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnterExpenses))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmboProperty = New System.Windows.Forms.ComboBox
        Me.txtPaidTo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtForWhat = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmboCategory = New System.Windows.Forms.ComboBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnRepeat = New System.Windows.Forms.Button
        Me.txtCheckNr = New System.Windows.Forms.TextBox
        Me.btnEnter = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.ucExpenseDate = New ucDateGetter.ucDateGetter
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblModifyDelete = New System.Windows.Forms.Label
        Me.pnlEditRepeatDelete = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEditRepeatDelete.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Exp. Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Property"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboProperty
        '
        Me.cmboProperty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboProperty.Location = New System.Drawing.Point(96, 40)
        Me.cmboProperty.Name = "cmboProperty"
        Me.cmboProperty.Size = New System.Drawing.Size(184, 24)
        Me.cmboProperty.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmboProperty, "Property which Expense goes against")
        '
        'txtPaidTo
        '
        Me.txtPaidTo.Location = New System.Drawing.Point(96, 64)
        Me.txtPaidTo.MaxLength = 55
        Me.txtPaidTo.Name = "txtPaidTo"
        Me.txtPaidTo.Size = New System.Drawing.Size(456, 22)
        Me.txtPaidTo.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtPaidTo, "Expense check made out to")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 23)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Paid To"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtForWhat
        '
        Me.txtForWhat.Location = New System.Drawing.Point(96, 88)
        Me.txtForWhat.MaxLength = 55
        Me.txtForWhat.Name = "txtForWhat"
        Me.txtForWhat.Size = New System.Drawing.Size(456, 22)
        Me.txtForWhat.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtForWhat, "Specific Expense item")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "For What"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Category"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboCategory
        '
        Me.cmboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboCategory.Location = New System.Drawing.Point(96, 112)
        Me.cmboCategory.Name = "cmboCategory"
        Me.cmboCategory.Size = New System.Drawing.Size(320, 24)
        Me.cmboCategory.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmboCategory, "General Expense category")
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(96, 136)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(112, 22)
        Me.txtAmount.TabIndex = 6
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAmount, "Expense Amount")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 23)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Amount"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Location = New System.Drawing.Point(623, 16)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 40)
        Me.btnSave.TabIndex = 69
        Me.btnSave.Text = "F5/Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click to Save in the database")
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(623, 80)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(81, 40)
        Me.btnClear.TabIndex = 71
        Me.btnClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Click to start over again")
        Me.btnClear.Visible = False
        '
        'btnModify
        '
        Me.btnModify.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnModify.Location = New System.Drawing.Point(8, 0)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(72, 40)
        Me.btnModify.TabIndex = 74
        Me.btnModify.Text = "Modify"
        Me.ToolTip1.SetToolTip(Me.btnModify, "Click to Modify the selected row")
        Me.btnModify.UseVisualStyleBackColor = False
        '
        'btnRepeat
        '
        Me.btnRepeat.Location = New System.Drawing.Point(144, 0)
        Me.btnRepeat.Name = "btnRepeat"
        Me.btnRepeat.Size = New System.Drawing.Size(72, 40)
        Me.btnRepeat.TabIndex = 78
        Me.btnRepeat.Text = "Repeat"
        Me.ToolTip1.SetToolTip(Me.btnRepeat, "Click to load the selected item below")
        '
        'txtCheckNr
        '
        Me.txtCheckNr.Location = New System.Drawing.Point(96, 160)
        Me.txtCheckNr.MaxLength = 8
        Me.txtCheckNr.Name = "txtCheckNr"
        Me.txtCheckNr.Size = New System.Drawing.Size(112, 22)
        Me.txtCheckNr.TabIndex = 7
        Me.txtCheckNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCheckNr, "Check Number")
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(640, 184)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(56, 24)
        Me.btnEnter.TabIndex = 151
        Me.btnEnter.Text = "Enter"
        Me.ToolTip1.SetToolTip(Me.btnEnter, "Click to Delete the selected item")
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 216)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(712, 152)
        Me.DataGrid1.TabIndex = 72
        '
        'ucExpenseDate
        '
        Me.ucExpenseDate.Location = New System.Drawing.Point(88, 16)
        Me.ucExpenseDate.Name = "ucExpenseDate"
        Me.ucExpenseDate.RO = False
        Me.ucExpenseDate.Size = New System.Drawing.Size(152, 24)
        Me.ucExpenseDate.strDate = ""
        Me.ucExpenseDate.TabIndex = 152
        Me.ucExpenseDate.TurnOffLeaveCheck = False
        Me.ucExpenseDate.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnDelete.Location = New System.Drawing.Point(280, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 40)
        Me.btnDelete.TabIndex = 75
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(623, 144)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(81, 40)
        Me.btnExit.TabIndex = 76
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'lblModifyDelete
        '
        Me.lblModifyDelete.Location = New System.Drawing.Point(216, 192)
        Me.lblModifyDelete.Name = "lblModifyDelete"
        Me.lblModifyDelete.Size = New System.Drawing.Size(352, 16)
        Me.lblModifyDelete.TabIndex = 77
        Me.lblModifyDelete.Text = "Click the item below,  then Modify, Repeat or Delete"
        Me.lblModifyDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlEditRepeatDelete
        '
        Me.pnlEditRepeatDelete.Controls.Add(Me.btnRepeat)
        Me.pnlEditRepeatDelete.Controls.Add(Me.btnDelete)
        Me.pnlEditRepeatDelete.Controls.Add(Me.btnModify)
        Me.pnlEditRepeatDelete.Location = New System.Drawing.Point(216, 144)
        Me.pnlEditRepeatDelete.Name = "pnlEditRepeatDelete"
        Me.pnlEditRepeatDelete.Size = New System.Drawing.Size(352, 40)
        Me.pnlEditRepeatDelete.TabIndex = 78
        Me.pnlEditRepeatDelete.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 23)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "Check#"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmEnterExpenses
        '
        Me.AcceptButton = Me.btnEnter
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(730, 384)
        Me.Controls.Add(Me.ucExpenseDate)
        Me.Controls.Add(Me.txtCheckNr)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.txtForWhat)
        Me.Controls.Add(Me.txtPaidTo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.pnlEditRepeatDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmboCategory)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmboProperty)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblModifyDelete)
        Me.Controls.Add(Me.btnEnter)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmEnterExpenses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter Expenses"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEditRepeatDelete.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
