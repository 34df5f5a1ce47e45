<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbCSV = New System.Windows.Forms.RadioButton
        Me.rbAcess = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.boxCount = New System.Windows.Forms.Label
        Me.boxLocation = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.boxTable = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ucSmokeDate = New ucDateGetter.ucDateGetter
        Me.ucLastRaise = New ucDateGetter.ucDateGetter
        Me.ucLeaseExpire = New ucDateGetter.ucDateGetter
        Me.ucMovedOut = New ucDateGetter.ucDateGetter
        Me.ucMovedIn = New ucDateGetter.ucDateGetter
        Me.txtTenantFirst = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblSmokeDate = New System.Windows.Forms.Label
        Me.txtPastDue = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSecurityDeposit = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblLastRaise = New System.Windows.Forms.Label
        Me.lblLeaseExpire = New System.Windows.Forms.Label
        Me.lblMovedOut = New System.Windows.Forms.Label
        Me.lblMovedIn = New System.Windows.Forms.Label
        Me.txtLateFee = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTenantLast = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtProperty = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnEnter = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.rbBefore = New System.Windows.Forms.RadioButton
        Me.rbAfter = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(312, 384)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 79
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Lime
        Me.btnSave.Location = New System.Drawing.Point(134, 384)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 40)
        Me.btnSave.TabIndex = 80
        Me.btnSave.Text = "F5/Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbCSV)
        Me.Panel1.Controls.Add(Me.rbAcess)
        Me.Panel1.Location = New System.Drawing.Point(184, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 24)
        Me.Panel1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Panel1, "Causes either an Access database file or CSV file to be created")
        '
        'rbCSV
        '
        Me.rbCSV.Location = New System.Drawing.Point(184, 0)
        Me.rbCSV.Name = "rbCSV"
        Me.rbCSV.Size = New System.Drawing.Size(88, 24)
        Me.rbCSV.TabIndex = 1
        Me.rbCSV.Text = "CSV File"
        Me.ToolTip1.SetToolTip(Me.rbCSV, "Click to create a CSV (Excel) file")
        '
        'rbAcess
        '
        Me.rbAcess.Checked = True
        Me.rbAcess.Location = New System.Drawing.Point(8, 0)
        Me.rbAcess.Name = "rbAcess"
        Me.rbAcess.Size = New System.Drawing.Size(120, 24)
        Me.rbAcess.TabIndex = 0
        Me.rbAcess.TabStop = True
        Me.rbAcess.Text = "Access Table"
        Me.ToolTip1.SetToolTip(Me.rbAcess, "Click to create an Access table")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(112, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Create"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(168, 264)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(128, 23)
        Me.lblCount.TabIndex = 83
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'boxCount
        '
        Me.boxCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxCount.Location = New System.Drawing.Point(304, 264)
        Me.boxCount.Name = "boxCount"
        Me.boxCount.Size = New System.Drawing.Size(64, 23)
        Me.boxCount.TabIndex = 84
        Me.boxCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.boxCount, "Number of rows returned (Access) or lines written (CSV)")
        '
        'boxLocation
        '
        Me.boxLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxLocation.Location = New System.Drawing.Point(48, 328)
        Me.boxLocation.Name = "boxLocation"
        Me.boxLocation.Size = New System.Drawing.Size(176, 32)
        Me.boxLocation.TabIndex = 86
        Me.boxLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.boxLocation, "Location of the Access database or CSV file on this PC")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(48, 304)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 23)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "File Location"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.boxTable)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(304, 320)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(216, 40)
        Me.Panel2.TabIndex = 87
        '
        'boxTable
        '
        Me.boxTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxTable.Location = New System.Drawing.Point(72, 8)
        Me.boxTable.Name = "boxTable"
        Me.boxTable.Size = New System.Drawing.Size(129, 23)
        Me.boxTable.TabIndex = 86
        Me.boxTable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.boxTable, "Name of table in Access database")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 23)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Table"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.ucSmokeDate)
        Me.Panel3.Controls.Add(Me.ucLastRaise)
        Me.Panel3.Controls.Add(Me.ucLeaseExpire)
        Me.Panel3.Controls.Add(Me.ucMovedOut)
        Me.Panel3.Controls.Add(Me.ucMovedIn)
        Me.Panel3.Controls.Add(Me.txtTenantFirst)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.lblSmokeDate)
        Me.Panel3.Controls.Add(Me.txtPastDue)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.txtSecurityDeposit)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.lblLastRaise)
        Me.Panel3.Controls.Add(Me.lblLeaseExpire)
        Me.Panel3.Controls.Add(Me.lblMovedOut)
        Me.Panel3.Controls.Add(Me.lblMovedIn)
        Me.Panel3.Controls.Add(Me.txtLateFee)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.txtUnit)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.txtTenantLast)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.txtProperty)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(8, 96)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(512, 160)
        Me.Panel3.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Panel3, "Filter current tenants by whatever fields are entered ")
        '
        'ucSmokeDate
        '
        Me.ucSmokeDate.Location = New System.Drawing.Point(360, 128)
        Me.ucSmokeDate.Name = "ucSmokeDate"
        Me.ucSmokeDate.RO = False
        Me.ucSmokeDate.Size = New System.Drawing.Size(136, 24)
        Me.ucSmokeDate.strDate = ""
        Me.ucSmokeDate.TabIndex = 11
        Me.ucSmokeDate.TurnOffLeaveCheck = False
        Me.ucSmokeDate.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'ucLastRaise
        '
        Me.ucLastRaise.Location = New System.Drawing.Point(360, 104)
        Me.ucLastRaise.Name = "ucLastRaise"
        Me.ucLastRaise.RO = False
        Me.ucLastRaise.Size = New System.Drawing.Size(136, 24)
        Me.ucLastRaise.strDate = ""
        Me.ucLastRaise.TabIndex = 10
        Me.ucLastRaise.TurnOffLeaveCheck = False
        Me.ucLastRaise.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'ucLeaseExpire
        '
        Me.ucLeaseExpire.Location = New System.Drawing.Point(360, 80)
        Me.ucLeaseExpire.Name = "ucLeaseExpire"
        Me.ucLeaseExpire.RO = False
        Me.ucLeaseExpire.Size = New System.Drawing.Size(136, 24)
        Me.ucLeaseExpire.strDate = ""
        Me.ucLeaseExpire.TabIndex = 9
        Me.ucLeaseExpire.TurnOffLeaveCheck = False
        Me.ucLeaseExpire.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'ucMovedOut
        '
        Me.ucMovedOut.Location = New System.Drawing.Point(360, 56)
        Me.ucMovedOut.Name = "ucMovedOut"
        Me.ucMovedOut.RO = False
        Me.ucMovedOut.Size = New System.Drawing.Size(136, 24)
        Me.ucMovedOut.strDate = ""
        Me.ucMovedOut.TabIndex = 8
        Me.ucMovedOut.TurnOffLeaveCheck = False
        Me.ucMovedOut.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'ucMovedIn
        '
        Me.ucMovedIn.Location = New System.Drawing.Point(360, 32)
        Me.ucMovedIn.Name = "ucMovedIn"
        Me.ucMovedIn.RO = False
        Me.ucMovedIn.Size = New System.Drawing.Size(136, 24)
        Me.ucMovedIn.strDate = ""
        Me.ucMovedIn.TabIndex = 7
        Me.ucMovedIn.TurnOffLeaveCheck = False
        Me.ucMovedIn.TxtBackcolor = System.Drawing.SystemColors.Window
        '
        'txtTenantFirst
        '
        Me.txtTenantFirst.Location = New System.Drawing.Point(368, 8)
        Me.txtTenantFirst.Name = "txtTenantFirst"
        Me.txtTenantFirst.Size = New System.Drawing.Size(128, 22)
        Me.txtTenantFirst.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(264, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 23)
        Me.Label16.TabIndex = 142
        Me.Label16.Text = "Tenant First"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSmokeDate
        '
        Me.lblSmokeDate.Location = New System.Drawing.Point(256, 128)
        Me.lblSmokeDate.Name = "lblSmokeDate"
        Me.lblSmokeDate.Size = New System.Drawing.Size(104, 23)
        Me.lblSmokeDate.TabIndex = 135
        Me.lblSmokeDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPastDue
        '
        Me.txtPastDue.Location = New System.Drawing.Point(104, 128)
        Me.txtPastDue.Name = "txtPastDue"
        Me.txtPastDue.Size = New System.Drawing.Size(128, 22)
        Me.txtPastDue.TabIndex = 5
        Me.txtPastDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(11, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 23)
        Me.Label13.TabIndex = 133
        Me.Label13.Text = "Past Due>"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecurityDeposit
        '
        Me.txtSecurityDeposit.Location = New System.Drawing.Point(104, 104)
        Me.txtSecurityDeposit.Name = "txtSecurityDeposit"
        Me.txtSecurityDeposit.Size = New System.Drawing.Size(128, 22)
        Me.txtSecurityDeposit.TabIndex = 4
        Me.txtSecurityDeposit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(24, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 23)
        Me.Label12.TabIndex = 131
        Me.Label12.Text = "Security>"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLastRaise
        '
        Me.lblLastRaise.Location = New System.Drawing.Point(256, 104)
        Me.lblLastRaise.Name = "lblLastRaise"
        Me.lblLastRaise.Size = New System.Drawing.Size(104, 23)
        Me.lblLastRaise.TabIndex = 129
        Me.lblLastRaise.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeaseExpire
        '
        Me.lblLeaseExpire.Location = New System.Drawing.Point(256, 80)
        Me.lblLeaseExpire.Name = "lblLeaseExpire"
        Me.lblLeaseExpire.Size = New System.Drawing.Size(104, 23)
        Me.lblLeaseExpire.TabIndex = 127
        Me.lblLeaseExpire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMovedOut
        '
        Me.lblMovedOut.Location = New System.Drawing.Point(256, 56)
        Me.lblMovedOut.Name = "lblMovedOut"
        Me.lblMovedOut.Size = New System.Drawing.Size(104, 23)
        Me.lblMovedOut.TabIndex = 125
        Me.lblMovedOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMovedIn
        '
        Me.lblMovedIn.Location = New System.Drawing.Point(256, 32)
        Me.lblMovedIn.Name = "lblMovedIn"
        Me.lblMovedIn.Size = New System.Drawing.Size(104, 23)
        Me.lblMovedIn.TabIndex = 123
        Me.lblMovedIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLateFee
        '
        Me.txtLateFee.Location = New System.Drawing.Point(104, 80)
        Me.txtLateFee.Name = "txtLateFee"
        Me.txtLateFee.Size = New System.Drawing.Size(128, 22)
        Me.txtLateFee.TabIndex = 3
        Me.txtLateFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 23)
        Me.Label7.TabIndex = 121
        Me.Label7.Text = "Late Fee>"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUnit
        '
        Me.txtUnit.Location = New System.Drawing.Point(104, 56)
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(128, 22)
        Me.txtUnit.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtUnit, ">= Amount entered")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(11, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 23)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Unit"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenantLast
        '
        Me.txtTenantLast.Location = New System.Drawing.Point(104, 8)
        Me.txtTenantLast.Name = "txtTenantLast"
        Me.txtTenantLast.Size = New System.Drawing.Size(128, 22)
        Me.txtTenantLast.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 117
        Me.Label5.Text = "Tenant Last"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtProperty
        '
        Me.txtProperty.Location = New System.Drawing.Point(104, 32)
        Me.txtProperty.Name = "txtProperty"
        Me.txtProperty.Size = New System.Drawing.Size(128, 22)
        Me.txtProperty.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtProperty, conProperty)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Property"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 23)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "Filter By"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEnter
        '
        Me.btnEnter.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEnter.Location = New System.Drawing.Point(320, 360)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(56, 24)
        Me.btnEnter.TabIndex = 153
        Me.btnEnter.Text = "Enter"
        Me.ToolTip1.SetToolTip(Me.btnEnter, "Click to Delete the selected item")
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.rbBefore)
        Me.Panel4.Controls.Add(Me.rbAfter)
        Me.Panel4.Location = New System.Drawing.Point(184, 40)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(336, 24)
        Me.Panel4.TabIndex = 154
        Me.ToolTip1.SetToolTip(Me.Panel4, "Causes either an Access database file or CSV file to be created")
        '
        'rbBefore
        '
        Me.rbBefore.Location = New System.Drawing.Point(184, 0)
        Me.rbBefore.Name = "rbBefore"
        Me.rbBefore.Size = New System.Drawing.Size(88, 24)
        Me.rbBefore.TabIndex = 1
        Me.rbBefore.Text = "Before"
        '
        'rbAfter
        '
        Me.rbAfter.Checked = True
        Me.rbAfter.Location = New System.Drawing.Point(8, 0)
        Me.rbAfter.Name = "rbAfter"
        Me.rbAfter.Size = New System.Drawing.Size(120, 24)
        Me.rbAfter.TabIndex = 0
        Me.rbAfter.TabStop = True
        Me.rbAfter.Text = "After"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(168, 23)
        Me.Label17.TabIndex = 155
        Me.Label17.Text = "Dates, records returned"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmExport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnEnter
        Me.ClientSize = New System.Drawing.Size(538, 440)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.boxLocation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.boxCount)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnEnter)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbAcess As System.Windows.Forms.RadioButton
    Friend WithEvents rbCSV As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents boxCount As System.Windows.Forms.Label
    Friend WithEvents boxLocation As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents boxTable As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtPastDue As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSecurityDeposit As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtLateFee As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtProperty As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTenantLast As System.Windows.Forms.TextBox
    Friend WithEvents txtTenantFirst As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents ucMovedIn As ucDateGetter.ucDateGetter
    Friend WithEvents ucMovedOut As ucDateGetter.ucDateGetter
    Friend WithEvents ucLeaseExpire As ucDateGetter.ucDateGetter
    Friend WithEvents ucLastRaise As ucDateGetter.ucDateGetter
    Friend WithEvents ucSmokeDate As ucDateGetter.ucDateGetter
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblSmokeDate As System.Windows.Forms.Label
    Friend WithEvents lblLastRaise As System.Windows.Forms.Label
    Friend WithEvents lblLeaseExpire As System.Windows.Forms.Label
    Friend WithEvents lblMovedOut As System.Windows.Forms.Label
    Friend WithEvents lblMovedIn As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rbBefore As System.Windows.Forms.RadioButton
    Friend WithEvents rbAfter As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
