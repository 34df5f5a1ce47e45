<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTenantFunctions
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

    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents pnlRent As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTenant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProperty As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents lstDisplay As System.Windows.Forms.ListBox
    Friend WithEvents lblPropertyUnit As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTenant_1 As System.Windows.Forms.Label
    Friend WithEvents txtTenantLast_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTenantFirst_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTenant_2 As System.Windows.Forms.Label
    Friend WithEvents txtTenantLast_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTenantFirst_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail_2 As System.Windows.Forms.TextBox
    Friend WithEvents lblTenant_3 As System.Windows.Forms.Label
    Friend WithEvents txtTenantLast_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTenantFirst_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail_3 As System.Windows.Forms.TextBox
    Friend WithEvents lblTenant_4 As System.Windows.Forms.Label
    Friend WithEvents txtTenantLast_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTenantFirst_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtHomePhone_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtWorkPhone_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHomePhone_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtWorkPhone_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmergencyPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmployer As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtParking As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtAppliance As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtComment_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtComment_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtComment_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRent As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtLateFee As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSecurityDeposit As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPastDue As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ucMovedIn As ucDateGetter.ucDateGetter
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ucLeaseExpire As ucDateGetter.ucDateGetter
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ucLastRaise As ucDateGetter.ucDateGetter
    Friend WithEvents lblMovedOut As System.Windows.Forms.Label
    Friend WithEvents ucMovedOut As ucDateGetter.ucDateGetter
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnIgnore As System.Windows.Forms.Button
    Friend WithEvents btnCommentsNotes As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents lblRentPayment As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ucPaidDate As ucDateGetter.ucDateGetter
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents pnlCashCheck As System.Windows.Forms.Panel
    Friend WithEvents rbCash As System.Windows.Forms.RadioButton
    Friend WithEvents rbCheck As System.Windows.Forms.RadioButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtPaidBy As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveRent As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblModifyDelete As System.Windows.Forms.Label
    Friend WithEvents pnlEditRepeatDelete As System.Windows.Forms.Panel
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnRepeat As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlDetails = New System.Windows.Forms.Panel
        Me.pnlRent = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTenant = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtProperty = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.lstDisplay = New System.Windows.Forms.ListBox
        Me.lblPropertyUnit = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblTenant_1 = New System.Windows.Forms.Label
        Me.txtTenantLast_1 = New System.Windows.Forms.TextBox
        Me.txtTenantFirst_1 = New System.Windows.Forms.TextBox
        Me.txtEmail_1 = New System.Windows.Forms.TextBox
        Me.lblTenant_2 = New System.Windows.Forms.Label
        Me.txtTenantLast_2 = New System.Windows.Forms.TextBox
        Me.txtTenantFirst_2 = New System.Windows.Forms.TextBox
        Me.txtEmail_2 = New System.Windows.Forms.TextBox
        Me.lblTenant_3 = New System.Windows.Forms.Label
        Me.txtTenantLast_3 = New System.Windows.Forms.TextBox
        Me.txtTenantFirst_3 = New System.Windows.Forms.TextBox
        Me.txtEmail_3 = New System.Windows.Forms.TextBox
        Me.lblTenant_4 = New System.Windows.Forms.Label
        Me.txtTenantLast_4 = New System.Windows.Forms.TextBox
        Me.txtTenantFirst_4 = New System.Windows.Forms.TextBox
        Me.txtEmail_4 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtHomePhone_1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtWorkPhone_1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtHomePhone_2 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtWorkPhone_2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtEmergencyPhone = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtEmployer = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtParking = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtAppliance = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtComment_1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtComment_2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtComment_3 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtRent = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtLateFee = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtSecurityDeposit = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtPastDue = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ucMovedIn = New ucDateGetter.ucDateGetter
        Me.Label23 = New System.Windows.Forms.Label
        Me.ucLeaseExpire = New ucDateGetter.ucDateGetter
        Me.Label24 = New System.Windows.Forms.Label
        Me.ucLastRaise = New ucDateGetter.ucDateGetter
        Me.lblMovedOut = New System.Windows.Forms.Label
        Me.ucMovedOut = New ucDateGetter.ucDateGetter
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnIgnore = New System.Windows.Forms.Button
        Me.btnCommentsNotes = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnEnter = New System.Windows.Forms.Button
        Me.lblRentPayment = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.ucPaidDate = New ucDateGetter.ucDateGetter
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.pnlCashCheck = New System.Windows.Forms.Panel
        Me.rbCash = New System.Windows.Forms.RadioButton
        Me.rbCheck = New System.Windows.Forms.RadioButton
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtPaidBy = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtMonth = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.btnSaveRent = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.lblModifyDelete = New System.Windows.Forms.Label
        Me.pnlEditRepeatDelete = New System.Windows.Forms.Panel
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnRepeat = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetails.SuspendLayout()
        Me.pnlRent.SuspendLayout()
        Me.pnlCashCheck.SuspendLayout()
        Me.pnlEditRepeatDelete.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDetails
        '
        Me.pnlDetails.Controls.Add(Me.Label4)
        Me.pnlDetails.Controls.Add(Me.Label5)
        Me.pnlDetails.Controls.Add(Me.Label6)
        Me.pnlDetails.Controls.Add(Me.lblTenant_1)
        Me.pnlDetails.Controls.Add(Me.txtTenantLast_1)
        Me.pnlDetails.Controls.Add(Me.txtTenantFirst_1)
        Me.pnlDetails.Controls.Add(Me.txtEmail_1)
        Me.pnlDetails.Controls.Add(Me.lblTenant_2)
        Me.pnlDetails.Controls.Add(Me.txtTenantLast_2)
        Me.pnlDetails.Controls.Add(Me.txtTenantFirst_2)
        Me.pnlDetails.Controls.Add(Me.txtEmail_2)
        Me.pnlDetails.Controls.Add(Me.lblTenant_3)
        Me.pnlDetails.Controls.Add(Me.txtTenantLast_3)
        Me.pnlDetails.Controls.Add(Me.txtTenantFirst_3)
        Me.pnlDetails.Controls.Add(Me.txtEmail_3)
        Me.pnlDetails.Controls.Add(Me.lblTenant_4)
        Me.pnlDetails.Controls.Add(Me.txtTenantLast_4)
        Me.pnlDetails.Controls.Add(Me.txtTenantFirst_4)
        Me.pnlDetails.Controls.Add(Me.txtEmail_4)
        Me.pnlDetails.Controls.Add(Me.Label7)
        Me.pnlDetails.Controls.Add(Me.txtHomePhone_1)
        Me.pnlDetails.Controls.Add(Me.Label8)
        Me.pnlDetails.Controls.Add(Me.txtWorkPhone_1)
        Me.pnlDetails.Controls.Add(Me.Label9)
        Me.pnlDetails.Controls.Add(Me.txtHomePhone_2)
        Me.pnlDetails.Controls.Add(Me.Label10)
        Me.pnlDetails.Controls.Add(Me.txtWorkPhone_2)
        Me.pnlDetails.Controls.Add(Me.Label11)
        Me.pnlDetails.Controls.Add(Me.txtEmergencyPhone)
        Me.pnlDetails.Controls.Add(Me.Label12)
        Me.pnlDetails.Controls.Add(Me.txtEmployer)
        Me.pnlDetails.Controls.Add(Me.Label13)
        Me.pnlDetails.Controls.Add(Me.txtParking)
        Me.pnlDetails.Controls.Add(Me.Label14)
        Me.pnlDetails.Controls.Add(Me.txtAppliance)
        Me.pnlDetails.Controls.Add(Me.Label15)
        Me.pnlDetails.Controls.Add(Me.txtComment_1)
        Me.pnlDetails.Controls.Add(Me.Label16)
        Me.pnlDetails.Controls.Add(Me.txtComment_2)
        Me.pnlDetails.Controls.Add(Me.Label17)
        Me.pnlDetails.Controls.Add(Me.txtComment_3)
        Me.pnlDetails.Controls.Add(Me.Label18)
        Me.pnlDetails.Controls.Add(Me.txtRent)
        Me.pnlDetails.Controls.Add(Me.Label19)
        Me.pnlDetails.Controls.Add(Me.txtLateFee)
        Me.pnlDetails.Controls.Add(Me.Label20)
        Me.pnlDetails.Controls.Add(Me.txtSecurityDeposit)
        Me.pnlDetails.Controls.Add(Me.Label21)
        Me.pnlDetails.Controls.Add(Me.txtPastDue)
        Me.pnlDetails.Controls.Add(Me.Label22)
        Me.pnlDetails.Controls.Add(Me.ucMovedIn)
        Me.pnlDetails.Controls.Add(Me.Label23)
        Me.pnlDetails.Controls.Add(Me.ucLeaseExpire)
        Me.pnlDetails.Controls.Add(Me.Label24)
        Me.pnlDetails.Controls.Add(Me.ucLastRaise)
        Me.pnlDetails.Controls.Add(Me.lblMovedOut)
        Me.pnlDetails.Controls.Add(Me.ucMovedOut)
        Me.pnlDetails.Controls.Add(Me.Label25)
        Me.pnlDetails.Controls.Add(Me.txtNote)
        Me.pnlDetails.Enabled = False
        Me.pnlDetails.Location = New System.Drawing.Point(8, 144)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(848, 316)
        Me.pnlDetails.TabIndex = 4
        '
        'pnlRent
        '
        Me.pnlRent.Controls.Add(Me.lblRentPayment)
        Me.pnlRent.Controls.Add(Me.Label26)
        Me.pnlRent.Controls.Add(Me.ucPaidDate)
        Me.pnlRent.Controls.Add(Me.Label27)
        Me.pnlRent.Controls.Add(Me.txtAmount)
        Me.pnlRent.Controls.Add(Me.pnlCashCheck)
        Me.pnlRent.Controls.Add(Me.Label28)
        Me.pnlRent.Controls.Add(Me.txtPaidBy)
        Me.pnlRent.Controls.Add(Me.Label29)
        Me.pnlRent.Controls.Add(Me.txtMonth)
        Me.pnlRent.Controls.Add(Me.Label30)
        Me.pnlRent.Controls.Add(Me.txtYear)
        Me.pnlRent.Controls.Add(Me.btnSaveRent)
        Me.pnlRent.Controls.Add(Me.btnClear)
        Me.pnlRent.Controls.Add(Me.lblModifyDelete)
        Me.pnlRent.Controls.Add(Me.pnlEditRepeatDelete)
        Me.pnlRent.Controls.Add(Me.DataGrid1)
        Me.pnlRent.Enabled = False
        Me.pnlRent.Location = New System.Drawing.Point(0, 464)
        Me.pnlRent.Name = "pnlRent"
        Me.pnlRent.Size = New System.Drawing.Size(944, 268)
        Me.pnlRent.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Tenant"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenant
        '
        Me.txtTenant.Location = New System.Drawing.Point(72, 8)
        Me.txtTenant.MaxLength = 40
        Me.txtTenant.Name = "txtTenant"
        Me.txtTenant.Size = New System.Drawing.Size(184, 22)
        Me.txtTenant.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtTenant, "Type the start of the Last Name (Last, First narrows by First Name)")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(256, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Property"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProperty
        '
        Me.txtProperty.Location = New System.Drawing.Point(328, 8)
        Me.txtProperty.MaxLength = 40
        Me.txtProperty.Name = "txtProperty"
        Me.txtProperty.Size = New System.Drawing.Size(152, 22)
        Me.txtProperty.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtProperty, "Type the start of the Property")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(480, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 23)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Unit"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUnit
        '
        Me.txtUnit.Location = New System.Drawing.Point(520, 8)
        Me.txtUnit.MaxLength = 20
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(96, 22)
        Me.txtUnit.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtUnit, "Type the start of the Unit")
        '
        'lstDisplay
        '
        Me.lstDisplay.ItemHeight = 16
        Me.lstDisplay.Location = New System.Drawing.Point(8, 36)
        Me.lstDisplay.Name = "lstDisplay"
        Me.lstDisplay.Size = New System.Drawing.Size(608, 100)
        Me.lstDisplay.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.lstDisplay, "Click a Tenant to show the details (Arrow keys move, PgUp/PgDn change the search box)")
        '
        'lblPropertyUnit
        '
        Me.lblPropertyUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropertyUnit.Location = New System.Drawing.Point(624, 104)
        Me.lblPropertyUnit.Name = "lblPropertyUnit"
        Me.lblPropertyUnit.Size = New System.Drawing.Size(216, 32)
        Me.lblPropertyUnit.TabIndex = 103
        Me.lblPropertyUnit.Text = ""
        Me.lblPropertyUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(88, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 18)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Last Name"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(222, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 18)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "First Name"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(344, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 18)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "E-mail"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblTenant_1
        '
        Me.lblTenant_1.Location = New System.Drawing.Point(0, 20)
        Me.lblTenant_1.Name = "lblTenant_1"
        Me.lblTenant_1.Size = New System.Drawing.Size(88, 23)
        Me.lblTenant_1.TabIndex = 107
        Me.lblTenant_1.Text = "Tenant 1"
        Me.lblTenant_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenantLast_1
        '
        Me.txtTenantLast_1.Location = New System.Drawing.Point(88, 20)
        Me.txtTenantLast_1.MaxLength = 25
        Me.txtTenantLast_1.Name = "txtTenantLast_1"
        Me.txtTenantLast_1.Size = New System.Drawing.Size(132, 22)
        Me.txtTenantLast_1.TabIndex = 4
        '
        'txtTenantFirst_1
        '
        Me.txtTenantFirst_1.Location = New System.Drawing.Point(222, 20)
        Me.txtTenantFirst_1.MaxLength = 25
        Me.txtTenantFirst_1.Name = "txtTenantFirst_1"
        Me.txtTenantFirst_1.Size = New System.Drawing.Size(120, 22)
        Me.txtTenantFirst_1.TabIndex = 5
        '
        'txtEmail_1
        '
        Me.txtEmail_1.Location = New System.Drawing.Point(344, 20)
        Me.txtEmail_1.MaxLength = 50
        Me.txtEmail_1.Name = "txtEmail_1"
        Me.txtEmail_1.Size = New System.Drawing.Size(184, 22)
        Me.txtEmail_1.TabIndex = 6
        '
        'lblTenant_2
        '
        Me.lblTenant_2.Location = New System.Drawing.Point(0, 44)
        Me.lblTenant_2.Name = "lblTenant_2"
        Me.lblTenant_2.Size = New System.Drawing.Size(88, 23)
        Me.lblTenant_2.TabIndex = 108
        Me.lblTenant_2.Text = "Tenant 2"
        Me.lblTenant_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenantLast_2
        '
        Me.txtTenantLast_2.Location = New System.Drawing.Point(88, 44)
        Me.txtTenantLast_2.MaxLength = 25
        Me.txtTenantLast_2.Name = "txtTenantLast_2"
        Me.txtTenantLast_2.Size = New System.Drawing.Size(132, 22)
        Me.txtTenantLast_2.TabIndex = 7
        '
        'txtTenantFirst_2
        '
        Me.txtTenantFirst_2.Location = New System.Drawing.Point(222, 44)
        Me.txtTenantFirst_2.MaxLength = 25
        Me.txtTenantFirst_2.Name = "txtTenantFirst_2"
        Me.txtTenantFirst_2.Size = New System.Drawing.Size(120, 22)
        Me.txtTenantFirst_2.TabIndex = 8
        '
        'txtEmail_2
        '
        Me.txtEmail_2.Location = New System.Drawing.Point(344, 44)
        Me.txtEmail_2.MaxLength = 50
        Me.txtEmail_2.Name = "txtEmail_2"
        Me.txtEmail_2.Size = New System.Drawing.Size(184, 22)
        Me.txtEmail_2.TabIndex = 9
        '
        'lblTenant_3
        '
        Me.lblTenant_3.Location = New System.Drawing.Point(0, 68)
        Me.lblTenant_3.Name = "lblTenant_3"
        Me.lblTenant_3.Size = New System.Drawing.Size(88, 23)
        Me.lblTenant_3.TabIndex = 109
        Me.lblTenant_3.Text = "Tenant 3"
        Me.lblTenant_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenantLast_3
        '
        Me.txtTenantLast_3.Location = New System.Drawing.Point(88, 68)
        Me.txtTenantLast_3.MaxLength = 25
        Me.txtTenantLast_3.Name = "txtTenantLast_3"
        Me.txtTenantLast_3.Size = New System.Drawing.Size(132, 22)
        Me.txtTenantLast_3.TabIndex = 10
        '
        'txtTenantFirst_3
        '
        Me.txtTenantFirst_3.Location = New System.Drawing.Point(222, 68)
        Me.txtTenantFirst_3.MaxLength = 25
        Me.txtTenantFirst_3.Name = "txtTenantFirst_3"
        Me.txtTenantFirst_3.Size = New System.Drawing.Size(120, 22)
        Me.txtTenantFirst_3.TabIndex = 11
        '
        'txtEmail_3
        '
        Me.txtEmail_3.Location = New System.Drawing.Point(344, 68)
        Me.txtEmail_3.MaxLength = 50
        Me.txtEmail_3.Name = "txtEmail_3"
        Me.txtEmail_3.Size = New System.Drawing.Size(184, 22)
        Me.txtEmail_3.TabIndex = 12
        '
        'lblTenant_4
        '
        Me.lblTenant_4.Location = New System.Drawing.Point(0, 92)
        Me.lblTenant_4.Name = "lblTenant_4"
        Me.lblTenant_4.Size = New System.Drawing.Size(88, 23)
        Me.lblTenant_4.TabIndex = 110
        Me.lblTenant_4.Text = "Tenant 4"
        Me.lblTenant_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenantLast_4
        '
        Me.txtTenantLast_4.Location = New System.Drawing.Point(88, 92)
        Me.txtTenantLast_4.MaxLength = 25
        Me.txtTenantLast_4.Name = "txtTenantLast_4"
        Me.txtTenantLast_4.Size = New System.Drawing.Size(132, 22)
        Me.txtTenantLast_4.TabIndex = 13
        '
        'txtTenantFirst_4
        '
        Me.txtTenantFirst_4.Location = New System.Drawing.Point(222, 92)
        Me.txtTenantFirst_4.MaxLength = 25
        Me.txtTenantFirst_4.Name = "txtTenantFirst_4"
        Me.txtTenantFirst_4.Size = New System.Drawing.Size(120, 22)
        Me.txtTenantFirst_4.TabIndex = 14
        '
        'txtEmail_4
        '
        Me.txtEmail_4.Location = New System.Drawing.Point(344, 92)
        Me.txtEmail_4.MaxLength = 50
        Me.txtEmail_4.Name = "txtEmail_4"
        Me.txtEmail_4.Size = New System.Drawing.Size(184, 22)
        Me.txtEmail_4.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(0, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 23)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "Home Ph 1"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHomePhone_1
        '
        Me.txtHomePhone_1.Location = New System.Drawing.Point(88, 120)
        Me.txtHomePhone_1.MaxLength = 20
        Me.txtHomePhone_1.Name = "txtHomePhone_1"
        Me.txtHomePhone_1.Size = New System.Drawing.Size(132, 22)
        Me.txtHomePhone_1.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(222, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 23)
        Me.Label8.TabIndex = 112
        Me.Label8.Text = "Work Ph 1"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWorkPhone_1
        '
        Me.txtWorkPhone_1.Location = New System.Drawing.Point(344, 120)
        Me.txtWorkPhone_1.MaxLength = 20
        Me.txtWorkPhone_1.Name = "txtWorkPhone_1"
        Me.txtWorkPhone_1.Size = New System.Drawing.Size(132, 22)
        Me.txtWorkPhone_1.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(0, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "Home Ph 2"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHomePhone_2
        '
        Me.txtHomePhone_2.Location = New System.Drawing.Point(88, 144)
        Me.txtHomePhone_2.MaxLength = 20
        Me.txtHomePhone_2.Name = "txtHomePhone_2"
        Me.txtHomePhone_2.Size = New System.Drawing.Size(132, 22)
        Me.txtHomePhone_2.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(222, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 23)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "Work Ph 2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWorkPhone_2
        '
        Me.txtWorkPhone_2.Location = New System.Drawing.Point(344, 144)
        Me.txtWorkPhone_2.MaxLength = 20
        Me.txtWorkPhone_2.Name = "txtWorkPhone_2"
        Me.txtWorkPhone_2.Size = New System.Drawing.Size(132, 22)
        Me.txtWorkPhone_2.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 23)
        Me.Label11.TabIndex = 115
        Me.Label11.Text = "Emergency"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmergencyPhone
        '
        Me.txtEmergencyPhone.Location = New System.Drawing.Point(88, 168)
        Me.txtEmergencyPhone.MaxLength = 20
        Me.txtEmergencyPhone.Name = "txtEmergencyPhone"
        Me.txtEmergencyPhone.Size = New System.Drawing.Size(132, 22)
        Me.txtEmergencyPhone.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtEmergencyPhone, "Emergency Phone")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 23)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "Employer"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmployer
        '
        Me.txtEmployer.Location = New System.Drawing.Point(88, 192)
        Me.txtEmployer.MaxLength = 50
        Me.txtEmployer.Name = "txtEmployer"
        Me.txtEmployer.Size = New System.Drawing.Size(440, 22)
        Me.txtEmployer.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(0, 216)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 23)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "Parking"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtParking
        '
        Me.txtParking.Location = New System.Drawing.Point(88, 216)
        Me.txtParking.MaxLength = 20
        Me.txtParking.Name = "txtParking"
        Me.txtParking.Size = New System.Drawing.Size(132, 22)
        Me.txtParking.TabIndex = 22
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(222, 216)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 23)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "Appliances"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAppliance
        '
        Me.txtAppliance.Location = New System.Drawing.Point(344, 216)
        Me.txtAppliance.MaxLength = 50
        Me.txtAppliance.Name = "txtAppliance"
        Me.txtAppliance.Size = New System.Drawing.Size(184, 22)
        Me.txtAppliance.TabIndex = 23
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(0, 240)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 23)
        Me.Label15.TabIndex = 119
        Me.Label15.Text = "Comment 1"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComment_1
        '
        Me.txtComment_1.Location = New System.Drawing.Point(88, 240)
        Me.txtComment_1.MaxLength = 60
        Me.txtComment_1.Name = "txtComment_1"
        Me.txtComment_1.Size = New System.Drawing.Size(440, 22)
        Me.txtComment_1.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(0, 264)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 23)
        Me.Label16.TabIndex = 120
        Me.Label16.Text = "Comment 2"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComment_2
        '
        Me.txtComment_2.Location = New System.Drawing.Point(88, 264)
        Me.txtComment_2.MaxLength = 60
        Me.txtComment_2.Name = "txtComment_2"
        Me.txtComment_2.Size = New System.Drawing.Size(440, 22)
        Me.txtComment_2.TabIndex = 25
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(0, 288)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 23)
        Me.Label17.TabIndex = 121
        Me.Label17.Text = "Comment 3"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComment_3
        '
        Me.txtComment_3.Location = New System.Drawing.Point(88, 288)
        Me.txtComment_3.MaxLength = 60
        Me.txtComment_3.Name = "txtComment_3"
        Me.txtComment_3.Size = New System.Drawing.Size(440, 22)
        Me.txtComment_3.TabIndex = 26
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(536, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 23)
        Me.Label18.TabIndex = 122
        Me.Label18.Text = "Rent"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRent
        '
        Me.txtRent.Location = New System.Drawing.Point(648, 20)
        Me.txtRent.Name = "txtRent"
        Me.txtRent.Size = New System.Drawing.Size(96, 22)
        Me.txtRent.TabIndex = 27
        Me.txtRent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtRent, "Monthly Rent")
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(536, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 23)
        Me.Label19.TabIndex = 123
        Me.Label19.Text = "Late Fee"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLateFee
        '
        Me.txtLateFee.Location = New System.Drawing.Point(648, 44)
        Me.txtLateFee.Name = "txtLateFee"
        Me.txtLateFee.Size = New System.Drawing.Size(96, 22)
        Me.txtLateFee.TabIndex = 28
        Me.txtLateFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtLateFee, "Late Fee")
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(536, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 23)
        Me.Label20.TabIndex = 124
        Me.Label20.Text = "Security Dep."
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecurityDeposit
        '
        Me.txtSecurityDeposit.Location = New System.Drawing.Point(648, 68)
        Me.txtSecurityDeposit.Name = "txtSecurityDeposit"
        Me.txtSecurityDeposit.Size = New System.Drawing.Size(96, 22)
        Me.txtSecurityDeposit.TabIndex = 29
        Me.txtSecurityDeposit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSecurityDeposit, "Security Deposit")
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(536, 92)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 23)
        Me.Label21.TabIndex = 125
        Me.Label21.Text = "Past Due"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPastDue
        '
        Me.txtPastDue.Location = New System.Drawing.Point(648, 92)
        Me.txtPastDue.Name = "txtPastDue"
        Me.txtPastDue.Size = New System.Drawing.Size(96, 22)
        Me.txtPastDue.TabIndex = 30
        Me.txtPastDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtPastDue, "Amount owed (rent payments entered below reduce it)")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(536, 118)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 23)
        Me.Label22.TabIndex = 126
        Me.Label22.Text = "Moved In"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucMovedIn
        '
        Me.ucMovedIn.Location = New System.Drawing.Point(640, 118)
        Me.ucMovedIn.Name = "ucMovedIn"
        Me.ucMovedIn.RO = False
        Me.ucMovedIn.Size = New System.Drawing.Size(152, 24)
        Me.ucMovedIn.strDate = ""
        Me.ucMovedIn.TabIndex = 31
        Me.ucMovedIn.TurnOffLeaveCheck = False
        Me.ucMovedIn.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(536, 144)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 23)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = "Lease Expire"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucLeaseExpire
        '
        Me.ucLeaseExpire.Location = New System.Drawing.Point(640, 144)
        Me.ucLeaseExpire.Name = "ucLeaseExpire"
        Me.ucLeaseExpire.RO = False
        Me.ucLeaseExpire.Size = New System.Drawing.Size(152, 24)
        Me.ucLeaseExpire.strDate = ""
        Me.ucLeaseExpire.TabIndex = 32
        Me.ucLeaseExpire.TurnOffLeaveCheck = False
        Me.ucLeaseExpire.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(536, 170)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 23)
        Me.Label24.TabIndex = 128
        Me.Label24.Text = "Last Raise"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucLastRaise
        '
        Me.ucLastRaise.Location = New System.Drawing.Point(640, 170)
        Me.ucLastRaise.Name = "ucLastRaise"
        Me.ucLastRaise.RO = False
        Me.ucLastRaise.Size = New System.Drawing.Size(152, 24)
        Me.ucLastRaise.strDate = ""
        Me.ucLastRaise.TabIndex = 33
        Me.ucLastRaise.TurnOffLeaveCheck = False
        Me.ucLastRaise.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'lblMovedOut
        '
        Me.lblMovedOut.Location = New System.Drawing.Point(536, 196)
        Me.lblMovedOut.Name = "lblMovedOut"
        Me.lblMovedOut.Size = New System.Drawing.Size(104, 23)
        Me.lblMovedOut.TabIndex = 129
        Me.lblMovedOut.Text = "Moved Out"
        Me.lblMovedOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucMovedOut
        '
        Me.ucMovedOut.Location = New System.Drawing.Point(640, 196)
        Me.ucMovedOut.Name = "ucMovedOut"
        Me.ucMovedOut.RO = False
        Me.ucMovedOut.Size = New System.Drawing.Size(152, 24)
        Me.ucMovedOut.strDate = ""
        Me.ucMovedOut.TabIndex = 34
        Me.ucMovedOut.TurnOffLeaveCheck = False
        Me.ucMovedOut.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(536, 220)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(112, 20)
        Me.Label25.TabIndex = 130
        Me.Label25.Text = "Note"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtNote
        '
        Me.txtNote.AcceptsReturn = True
        Me.txtNote.Location = New System.Drawing.Point(536, 240)
        Me.txtNote.MaxLength = 32000
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(304, 70)
        Me.txtNote.TabIndex = 35
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Location = New System.Drawing.Point(856, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 40)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "F5/Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click to Save")
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnIgnore
        '
        Me.btnIgnore.Location = New System.Drawing.Point(856, 56)
        Me.btnIgnore.Name = "btnIgnore"
        Me.btnIgnore.Size = New System.Drawing.Size(81, 40)
        Me.btnIgnore.TabIndex = 7
        Me.btnIgnore.Text = "Ignore"
        Me.ToolTip1.SetToolTip(Me.btnIgnore, "Click to Ignore")
        Me.btnIgnore.Visible = False
        '
        'btnCommentsNotes
        '
        Me.btnCommentsNotes.Location = New System.Drawing.Point(856, 56)
        Me.btnCommentsNotes.Name = "btnCommentsNotes"
        Me.btnCommentsNotes.Size = New System.Drawing.Size(81, 40)
        Me.btnCommentsNotes.TabIndex = 8
        Me.btnCommentsNotes.Text = "Comments" & vbCrLf & "Notes"
        Me.ToolTip1.SetToolTip(Me.btnCommentsNotes, "Click to edit the Comments and Note")
        Me.btnCommentsNotes.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(856, 104)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(81, 40)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click to Exit this form")
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(868, 112)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(56, 24)
        Me.btnEnter.TabIndex = 10
        Me.btnEnter.Text = "Enter"
        '
        'lblRentPayment
        '
        Me.lblRentPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRentPayment.Location = New System.Drawing.Point(8, 0)
        Me.lblRentPayment.Name = "lblRentPayment"
        Me.lblRentPayment.Size = New System.Drawing.Size(300, 20)
        Me.lblRentPayment.TabIndex = 131
        Me.lblRentPayment.Text = "Rent Payments"
        Me.lblRentPayment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(0, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 23)
        Me.Label26.TabIndex = 132
        Me.Label26.Text = "Paid Date"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucPaidDate
        '
        Me.ucPaidDate.Location = New System.Drawing.Point(80, 24)
        Me.ucPaidDate.Name = "ucPaidDate"
        Me.ucPaidDate.RO = False
        Me.ucPaidDate.Size = New System.Drawing.Size(152, 24)
        Me.ucPaidDate.strDate = ""
        Me.ucPaidDate.TabIndex = 41
        Me.ucPaidDate.TurnOffLeaveCheck = False
        Me.ucPaidDate.TxtBackcolor = System.Drawing.SystemColors.Window
        Me.ToolTip1.SetToolTip(Me.ucPaidDate, "Date the payment was received")
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(232, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 23)
        Me.Label27.TabIndex = 133
        Me.Label27.Text = "Amount"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(296, 24)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(88, 22)
        Me.txtAmount.TabIndex = 42
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAmount, "Amount paid")
        '
        'pnlCashCheck
        '
        Me.pnlCashCheck.Controls.Add(Me.rbCash)
        Me.pnlCashCheck.Controls.Add(Me.rbCheck)
        Me.pnlCashCheck.Location = New System.Drawing.Point(392, 22)
        Me.pnlCashCheck.Name = "pnlCashCheck"
        Me.pnlCashCheck.Size = New System.Drawing.Size(136, 28)
        Me.pnlCashCheck.TabIndex = 43
        '
        'rbCash
        '
        Me.rbCash.Location = New System.Drawing.Point(0, 2)
        Me.rbCash.Name = "rbCash"
        Me.rbCash.Size = New System.Drawing.Size(64, 24)
        Me.rbCash.TabIndex = 44
        Me.rbCash.Text = "Cash"
        Me.ToolTip1.SetToolTip(Me.rbCash, "Paid in cash")
        '
        'rbCheck
        '
        Me.rbCheck.Checked = True
        Me.rbCheck.Location = New System.Drawing.Point(64, 2)
        Me.rbCheck.Name = "rbCheck"
        Me.rbCheck.Size = New System.Drawing.Size(72, 24)
        Me.rbCheck.TabIndex = 45
        Me.rbCheck.Text = "Check"
        Me.ToolTip1.SetToolTip(Me.rbCheck, "Paid by check")
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(528, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 23)
        Me.Label28.TabIndex = 134
        Me.Label28.Text = "Paid By"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPaidBy
        '
        Me.txtPaidBy.Location = New System.Drawing.Point(592, 24)
        Me.txtPaidBy.MaxLength = 50
        Me.txtPaidBy.Name = "txtPaidBy"
        Me.txtPaidBy.Size = New System.Drawing.Size(160, 22)
        Me.txtPaidBy.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.txtPaidBy, "Who paid (if not the tenant)")
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(0, 52)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 23)
        Me.Label29.TabIndex = 135
        Me.Label29.Text = "Paid For"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMonth
        '
        Me.txtMonth.Location = New System.Drawing.Point(80, 52)
        Me.txtMonth.MaxLength = 2
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(32, 22)
        Me.txtMonth.TabIndex = 47
        Me.txtMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtMonth, "Enter a Month")
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(112, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(12, 23)
        Me.Label30.TabIndex = 136
        Me.Label30.Text = "/"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(124, 52)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(48, 22)
        Me.txtYear.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.txtYear, "Enter a Year")
        '
        'btnSaveRent
        '
        Me.btnSaveRent.BackColor = System.Drawing.Color.Lime
        Me.btnSaveRent.Location = New System.Drawing.Point(856, 16)
        Me.btnSaveRent.Name = "btnSaveRent"
        Me.btnSaveRent.Size = New System.Drawing.Size(81, 40)
        Me.btnSaveRent.TabIndex = 49
        Me.btnSaveRent.Text = "F5/Save" & vbCrLf & "Rent"
        Me.ToolTip1.SetToolTip(Me.btnSaveRent, "Click to Save the Rent Payment")
        Me.btnSaveRent.UseVisualStyleBackColor = False
        Me.btnSaveRent.Visible = False
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(856, 60)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(81, 32)
        Me.btnClear.TabIndex = 50
        Me.btnClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Click to start over again")
        Me.btnClear.Visible = False
        '
        'lblModifyDelete
        '
        Me.lblModifyDelete.Location = New System.Drawing.Point(184, 56)
        Me.lblModifyDelete.Name = "lblModifyDelete"
        Me.lblModifyDelete.Size = New System.Drawing.Size(352, 16)
        Me.lblModifyDelete.TabIndex = 137
        Me.lblModifyDelete.Text = "Click the item below,  then Modify, Repeat or Delete"
        Me.lblModifyDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblModifyDelete.Visible = False
        '
        'pnlEditRepeatDelete
        '
        Me.pnlEditRepeatDelete.Controls.Add(Me.btnModify)
        Me.pnlEditRepeatDelete.Controls.Add(Me.btnRepeat)
        Me.pnlEditRepeatDelete.Controls.Add(Me.btnDelete)
        Me.pnlEditRepeatDelete.Location = New System.Drawing.Point(544, 52)
        Me.pnlEditRepeatDelete.Name = "pnlEditRepeatDelete"
        Me.pnlEditRepeatDelete.Size = New System.Drawing.Size(304, 36)
        Me.pnlEditRepeatDelete.TabIndex = 51
        Me.pnlEditRepeatDelete.Visible = False
        '
        'btnModify
        '
        Me.btnModify.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnModify.Location = New System.Drawing.Point(0, 0)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(72, 34)
        Me.btnModify.TabIndex = 52
        Me.btnModify.Text = "Modify"
        Me.ToolTip1.SetToolTip(Me.btnModify, "Click to Modify the selected row")
        Me.btnModify.UseVisualStyleBackColor = False
        '
        'btnRepeat
        '
        Me.btnRepeat.Location = New System.Drawing.Point(112, 0)
        Me.btnRepeat.Name = "btnRepeat"
        Me.btnRepeat.Size = New System.Drawing.Size(72, 34)
        Me.btnRepeat.TabIndex = 53
        Me.btnRepeat.Text = "Repeat"
        Me.ToolTip1.SetToolTip(Me.btnRepeat, "Click to load the selected item above")
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnDelete.Location = New System.Drawing.Point(224, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 34)
        Me.btnDelete.TabIndex = 54
        Me.btnDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Click to Delete the selected row")
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 96)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(928, 164)
        Me.DataGrid1.TabIndex = 55
        '
        'frmTenantFunctions
        '
        Me.AcceptButton = Me.btnEnter
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(944, 732)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.pnlDetails)
        Me.Controls.Add(Me.pnlRent)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTenant)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtProperty)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUnit)
        Me.Controls.Add(Me.lstDisplay)
        Me.Controls.Add(Me.lblPropertyUnit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnIgnore)
        Me.Controls.Add(Me.btnCommentsNotes)
        Me.Controls.Add(Me.btnEnter)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmTenantFunctions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tenant Functions"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetails.ResumeLayout(False)
        Me.pnlDetails.PerformLayout()
        Me.pnlRent.ResumeLayout(False)
        Me.pnlRent.PerformLayout()
        Me.pnlCashCheck.ResumeLayout(False)
        Me.pnlEditRepeatDelete.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
