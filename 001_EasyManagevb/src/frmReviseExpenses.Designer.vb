<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReviseExpenses

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReviseExpenses))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtPaidTo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmboCategory = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmboProperty = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblModifyDelete = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtCheckNr = New System.Windows.Forms.TextBox
        Me.btnEnter = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.boxRecords = New System.Windows.Forms.Label
        Me.ucDateFrom = New ucDateGetter.ucDateGetter
        Me.ucDateTo = New ucDateGetter.ucDateGetter
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 136)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(728, 248)
        Me.DataGrid1.TabIndex = 6
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(584, 40)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 77
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'txtPaidTo
        '
        Me.txtPaidTo.Location = New System.Drawing.Point(88, 80)
        Me.txtPaidTo.Name = "txtPaidTo"
        Me.txtPaidTo.Size = New System.Drawing.Size(288, 22)
        Me.txtPaidTo.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtPaidTo, "Enter (all or part) to whom the expense was paid")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Paid To"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(224, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 23)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "To"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboCategory
        '
        Me.cmboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboCategory.Location = New System.Drawing.Point(88, 32)
        Me.cmboCategory.Name = "cmboCategory"
        Me.cmboCategory.Size = New System.Drawing.Size(297, 24)
        Me.cmboCategory.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmboCategory, "Select a Category from the dropdown list")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Category"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboProperty
        '
        Me.cmboProperty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboProperty.Location = New System.Drawing.Point(88, 8)
        Me.cmboProperty.Name = "cmboProperty"
        Me.cmboProperty.Size = New System.Drawing.Size(227, 24)
        Me.cmboProperty.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmboProperty, "Select a Propertyfrom the dropdown list")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Property"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModifyDelete
        '
        Me.lblModifyDelete.Location = New System.Drawing.Point(440, 112)
        Me.lblModifyDelete.Name = "lblModifyDelete"
        Me.lblModifyDelete.Size = New System.Drawing.Size(240, 16)
        Me.lblModifyDelete.TabIndex = 77
        Me.lblModifyDelete.Text = "Click the item below,  then Modify"
        Me.lblModifyDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtCheckNr
        '
        Me.txtCheckNr.Location = New System.Drawing.Point(88, 104)
        Me.txtCheckNr.MaxLength = 8
        Me.txtCheckNr.Name = "txtCheckNr"
        Me.txtCheckNr.Size = New System.Drawing.Size(112, 22)
        Me.txtCheckNr.TabIndex = 5
        Me.txtCheckNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCheckNr, "Enter all or part of the check number, if any")
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(592, 8)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(56, 24)
        Me.btnEnter.TabIndex = 151
        Me.btnEnter.Text = "Enter"
        Me.ToolTip1.SetToolTip(Me.btnEnter, "Click to Delete the selected item")
        '
        'btnModify
        '
        Me.btnModify.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModify.Location = New System.Drawing.Point(464, 40)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(72, 40)
        Me.btnModify.TabIndex = 74
        Me.btnModify.Text = "Modify/ Delete"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 23)
        Me.Label7.TabIndex = 94
        Me.Label7.Text = "Check#"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(232, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 23)
        Me.Label8.TabIndex = 103
        Me.Label8.Text = "Records"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'boxRecords
        '
        Me.boxRecords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxRecords.Location = New System.Drawing.Point(304, 104)
        Me.boxRecords.Name = "boxRecords"
        Me.boxRecords.Size = New System.Drawing.Size(72, 23)
        Me.boxRecords.TabIndex = 104
        Me.boxRecords.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucDateFrom
        '
        Me.ucDateFrom.Location = New System.Drawing.Point(80, 56)
        Me.ucDateFrom.Name = "ucDateFrom"
        Me.ucDateFrom.RO = False
        Me.ucDateFrom.Size = New System.Drawing.Size(136, 24)
        Me.ucDateFrom.strDate = ""
        Me.ucDateFrom.TabIndex = 152
        Me.ucDateFrom.TurnOffLeaveCheck = True
        Me.ucDateFrom.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'ucDateTo
        '
        Me.ucDateTo.Location = New System.Drawing.Point(249, 56)
        Me.ucDateTo.Name = "ucDateTo"
        Me.ucDateTo.RO = False
        Me.ucDateTo.Size = New System.Drawing.Size(136, 24)
        Me.ucDateTo.strDate = ""
        Me.ucDateTo.TabIndex = 153
        Me.ucDateTo.TurnOffLeaveCheck = True
        Me.ucDateTo.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'frmReviseExpenses
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(746, 392)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ucDateTo)
        Me.Controls.Add(Me.ucDateFrom)
        Me.Controls.Add(Me.boxRecords)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtCheckNr)
        Me.Controls.Add(Me.txtPaidTo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmboCategory)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmboProperty)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.lblModifyDelete)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.btnModify)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmReviseExpenses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Revise Expenses"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents txtPaidTo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmboProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtCheckNr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents boxRecords As System.Windows.Forms.Label
    Friend WithEvents lblModifyDelete As System.Windows.Forms.Label
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents ucDateFrom As ucDateGetter.ucDateGetter
    Friend WithEvents ucDateTo As ucDateGetter.ucDateGetter
End Class
