<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQIF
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
    Friend WithEvents txtQifFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmboProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents btnSetAll As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents pnlModifySave As System.Windows.Forms.Panel
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnSaveYesNo As System.Windows.Forms.Button
    Friend WithEvents lblModifySave As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtQifFile = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmboProperty = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmboCategory = New System.Windows.Forms.ComboBox
        Me.btnSetAll = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.pnlModifySave = New System.Windows.Forms.Panel
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnSaveYesNo = New System.Windows.Forms.Button
        Me.lblModifySave = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlModifySave.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "QIF File"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQifFile
        '
        Me.txtQifFile.Location = New System.Drawing.Point(96, 16)
        Me.txtQifFile.Name = "txtQifFile"
        Me.txtQifFile.ReadOnly = True
        Me.txtQifFile.Size = New System.Drawing.Size(408, 22)
        Me.txtQifFile.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtQifFile, "QIF file exported by the bank or money program")
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(512, 12)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(81, 30)
        Me.btnBrowse.TabIndex = 0
        Me.btnBrowse.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnBrowse, "Click to select the QIF file to import")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Property"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboProperty
        '
        Me.cmboProperty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboProperty.Location = New System.Drawing.Point(96, 48)
        Me.cmboProperty.Name = "cmboProperty"
        Me.cmboProperty.Size = New System.Drawing.Size(184, 24)
        Me.cmboProperty.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmboProperty, "Property which the imported Expenses go against")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Category"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboCategory
        '
        Me.cmboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboCategory.Location = New System.Drawing.Point(96, 80)
        Me.cmboCategory.Name = "cmboCategory"
        Me.cmboCategory.Size = New System.Drawing.Size(320, 24)
        Me.cmboCategory.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmboCategory, "General Expense category")
        '
        'btnSetAll
        '
        Me.btnSetAll.Location = New System.Drawing.Point(424, 64)
        Me.btnSetAll.Name = "btnSetAll"
        Me.btnSetAll.Size = New System.Drawing.Size(81, 40)
        Me.btnSetAll.TabIndex = 7
        Me.btnSetAll.Text = "Set All"
        Me.ToolTip1.SetToolTip(Me.btnSetAll, "Click to give every transaction below this Property and Category")
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Location = New System.Drawing.Point(623, 16)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 40)
        Me.btnSave.TabIndex = 69
        Me.btnSave.Text = "F5/Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click to Save the transactions marked Yes as Expenses")
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(623, 112)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(81, 40)
        Me.btnExit.TabIndex = 76
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 184)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(776, 232)
        Me.DataGrid1.TabIndex = 72
        '
        'btnModify
        '
        Me.btnModify.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnModify.Location = New System.Drawing.Point(8, 0)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(72, 40)
        Me.btnModify.TabIndex = 74
        Me.btnModify.Text = "Modify"
        Me.ToolTip1.SetToolTip(Me.btnModify, "Click to change the Property, Category or any item of the selected row")
        Me.btnModify.UseVisualStyleBackColor = False
        '
        'btnSaveYesNo
        '
        Me.btnSaveYesNo.Location = New System.Drawing.Point(144, 0)
        Me.btnSaveYesNo.Name = "btnSaveYesNo"
        Me.btnSaveYesNo.Size = New System.Drawing.Size(72, 40)
        Me.btnSaveYesNo.TabIndex = 75
        Me.btnSaveYesNo.Text = "Save?"
        Me.ToolTip1.SetToolTip(Me.btnSaveYesNo, "Click to switch Save? of the selected row between Yes and No")
        '
        'pnlModifySave
        '
        Me.pnlModifySave.Controls.Add(Me.btnSaveYesNo)
        Me.pnlModifySave.Controls.Add(Me.btnModify)
        Me.pnlModifySave.Location = New System.Drawing.Point(216, 112)
        Me.pnlModifySave.Name = "pnlModifySave"
        Me.pnlModifySave.Size = New System.Drawing.Size(224, 40)
        Me.pnlModifySave.TabIndex = 78
        Me.pnlModifySave.Visible = False
        '
        'lblModifySave
        '
        Me.lblModifySave.Location = New System.Drawing.Point(144, 160)
        Me.lblModifySave.Name = "lblModifySave"
        Me.lblModifySave.Size = New System.Drawing.Size(368, 16)
        Me.lblModifySave.TabIndex = 77
        Me.lblModifySave.Text = "Click the item below,  then Modify or Save? (Yes/No)"
        Me.lblModifySave.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblModifySave.Visible = False
        '
        'frmQIF
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 424)
        Me.Controls.Add(Me.lblModifySave)
        Me.Controls.Add(Me.pnlModifySave)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnSetAll)
        Me.Controls.Add(Me.cmboCategory)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmboProperty)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtQifFile)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmQIF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Expense QIF Import"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlModifySave.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
