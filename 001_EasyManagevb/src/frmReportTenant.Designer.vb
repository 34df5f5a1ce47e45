Partial Public Class frmReportTenant
	Inherits EasyManage.vb.ifReports

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
	Friend WithEvents btnSelectAll As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents btnPreview As System.Windows.Forms.Button
	Friend WithEvents btnPrint As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents rbYes As System.Windows.Forms.RadioButton
	Friend WithEvents rbNo As System.Windows.Forms.RadioButton
	Friend WithEvents chlstProperty As System.Windows.Forms.CheckedListBox
	Friend WithEvents Label1 As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.btnDeSelectAll = New System.Windows.Forms.Button
		Me.btnSelectAll = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.btnExit = New System.Windows.Forms.Button
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.btnPreview = New System.Windows.Forms.Button
		Me.btnPrint = New System.Windows.Forms.Button
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.rbYes = New System.Windows.Forms.RadioButton
		Me.rbNo = New System.Windows.Forms.RadioButton
		Me.chlstProperty = New System.Windows.Forms.CheckedListBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnDeSelectAll
		'
		Me.btnDeSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDeSelectAll.Location = New System.Drawing.Point(336, 286)
		Me.btnDeSelectAll.Name = "btnDeSelectAll"
		Me.btnDeSelectAll.Size = New System.Drawing.Size(80, 40)
		Me.btnDeSelectAll.TabIndex = 236
		Me.btnDeSelectAll.Text = "DeSelect ALL"
		'
		'btnSelectAll
		'
		Me.btnSelectAll.Location = New System.Drawing.Point(336, 224)
		Me.btnSelectAll.Name = "btnSelectAll"
		Me.btnSelectAll.Size = New System.Drawing.Size(80, 40)
		Me.btnSelectAll.TabIndex = 235
		Me.btnSelectAll.Text = "Select ALL"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(24, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(200, 23)
		Me.Label2.TabIndex = 234
		Me.Label2.Text = "Properties (click to select)"
		'
		'btnExit
		'
		Me.btnExit.BackColor = System.Drawing.Color.Cyan
		Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnExit.Location = New System.Drawing.Point(336, 160)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(80, 40)
		Me.btnExit.TabIndex = 228
		Me.btnExit.Text = "Exit"
		Me.btnExit.UseVisualStyleBackColor = False
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.btnPreview)
		Me.Panel1.Controls.Add(Me.btnPrint)
		Me.Panel1.Location = New System.Drawing.Point(326, 24)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(98, 120)
		Me.Panel1.TabIndex = 233
		Me.Panel1.Visible = False
		'
		'btnPreview
		'
		Me.btnPreview.Location = New System.Drawing.Point(10, 8)
		Me.btnPreview.Name = "btnPreview"
		Me.btnPreview.Size = New System.Drawing.Size(80, 40)
		Me.btnPreview.TabIndex = 217
		Me.btnPreview.Text = "F8/ Preview"
		'
		'btnPrint
		'
		Me.btnPrint.Location = New System.Drawing.Point(10, 65)
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.Size = New System.Drawing.Size(80, 40)
		Me.btnPrint.TabIndex = 218
		Me.btnPrint.Text = "Print"
		'
		'rbYes
		'
		Me.rbYes.Location = New System.Drawing.Point(257, 304)
		Me.rbYes.Name = "rbYes"
		Me.rbYes.Size = New System.Drawing.Size(63, 32)
		Me.rbYes.TabIndex = 231
		Me.rbYes.Text = "Yes"
		Me.ToolTip1.SetToolTip(Me.rbYes, "Click to print each property on a separate page")
		'
		'rbNo
		'
		Me.rbNo.Checked = True
		Me.rbNo.Location = New System.Drawing.Point(176, 304)
		Me.rbNo.Name = "rbNo"
		Me.rbNo.Size = New System.Drawing.Size(48, 32)
		Me.rbNo.TabIndex = 230
		Me.rbNo.TabStop = True
		Me.rbNo.Text = "No"
		Me.ToolTip1.SetToolTip(Me.rbNo, "Click to combine all properties onto a single report")
		'
		'chlstProperty
		'
		Me.chlstProperty.Location = New System.Drawing.Point(24, 32)
		Me.chlstProperty.Name = "chlstProperty"
		Me.chlstProperty.Size = New System.Drawing.Size(296, 242)
		Me.chlstProperty.TabIndex = 232
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 304)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(140, 32)
		Me.Label1.TabIndex = 229
		Me.Label1.Text = "Each Property on a separate page"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmReportTenant
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
		Me.CancelButton = Me.btnExit
		Me.ClientSize = New System.Drawing.Size(442, 360)
		Me.Controls.Add(Me.btnSelectAll)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.rbYes)
		Me.Controls.Add(Me.rbNo)
		Me.Controls.Add(Me.chlstProperty)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.btnDeSelectAll)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "frmReportTenant"
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
