<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportAnnualProfitLoss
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

   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
   Friend WithEvents chlstProperty As System.Windows.Forms.CheckedListBox
   Friend WithEvents btnExit As System.Windows.Forms.Button
   Friend WithEvents Panel1 As System.Windows.Forms.Panel
   Friend WithEvents btnPreview As System.Windows.Forms.Button
   Friend WithEvents btnPrint As System.Windows.Forms.Button
   Friend WithEvents Panel2 As System.Windows.Forms.Panel
   Friend WithEvents rbPaidOn As System.Windows.Forms.RadioButton
   Friend WithEvents rbPaidFor As System.Windows.Forms.RadioButton
   Friend WithEvents txtYear As System.Windows.Forms.TextBox
   Friend WithEvents Label4 As System.Windows.Forms.Label
   Friend WithEvents btnSelectAll As System.Windows.Forms.Button
   Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportAnnualProfitLoss))
      Me.Label2 = New System.Windows.Forms.Label
      Me.btnDeSelectAll = New System.Windows.Forms.Button
      Me.chlstProperty = New System.Windows.Forms.CheckedListBox
      Me.btnExit = New System.Windows.Forms.Button
      Me.Panel1 = New System.Windows.Forms.Panel
      Me.btnPreview = New System.Windows.Forms.Button
      Me.btnPrint = New System.Windows.Forms.Button
      Me.Panel2 = New System.Windows.Forms.Panel
      Me.rbPaidOn = New System.Windows.Forms.RadioButton
      Me.rbPaidFor = New System.Windows.Forms.RadioButton
      Me.txtYear = New System.Windows.Forms.TextBox
      Me.Label4 = New System.Windows.Forms.Label
      Me.btnSelectAll = New System.Windows.Forms.Button
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.Panel1.SuspendLayout()
      Me.Panel2.SuspendLayout()
      Me.SuspendLayout()
      '
      'Label2
      '
      Me.Label2.Location = New System.Drawing.Point(48, 56)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(200, 24)
      Me.Label2.TabIndex = 251
      Me.Label2.Text = "Properties (click to select)"
      '
      'btnDeSelectAll
      '
      Me.btnDeSelectAll.Location = New System.Drawing.Point(368, 320)
      Me.btnDeSelectAll.Name = "btnDeSelectAll"
      Me.btnDeSelectAll.Size = New System.Drawing.Size(80, 40)
      Me.btnDeSelectAll.TabIndex = 253
      Me.btnDeSelectAll.Text = "DeSelect ALL"
      '
      'chlstProperty
      '
      Me.chlstProperty.Location = New System.Drawing.Point(40, 80)
      Me.chlstProperty.Name = "chlstProperty"
      Me.chlstProperty.Size = New System.Drawing.Size(296, 276)
      Me.chlstProperty.TabIndex = 250
      '
      'btnExit
      '
      Me.btnExit.BackColor = System.Drawing.Color.Cyan
      Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.btnExit.Location = New System.Drawing.Point(368, 192)
      Me.btnExit.Name = "btnExit"
      Me.btnExit.Size = New System.Drawing.Size(80, 40)
      Me.btnExit.TabIndex = 248
      Me.btnExit.Text = "Exit"
      Me.btnExit.UseVisualStyleBackColor = False
      '
      'Panel1
      '
      Me.Panel1.Controls.Add(Me.btnPreview)
      Me.Panel1.Controls.Add(Me.btnPrint)
      Me.Panel1.Location = New System.Drawing.Point(360, 56)
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(94, 120)
      Me.Panel1.TabIndex = 249
      Me.Panel1.Visible = False
      '
      'btnPreview
      '
      Me.btnPreview.Location = New System.Drawing.Point(8, 8)
      Me.btnPreview.Name = "btnPreview"
      Me.btnPreview.Size = New System.Drawing.Size(77, 40)
      Me.btnPreview.TabIndex = 217
      Me.btnPreview.Text = "F8/ Preview"
      '
      'btnPrint
      '
      Me.btnPrint.Location = New System.Drawing.Point(8, 72)
      Me.btnPrint.Name = "btnPrint"
      Me.btnPrint.Size = New System.Drawing.Size(80, 40)
      Me.btnPrint.TabIndex = 218
      Me.btnPrint.Text = "Print"
      '
      'Panel2
      '
      Me.Panel2.Controls.Add(Me.rbPaidOn)
      Me.Panel2.Controls.Add(Me.rbPaidFor)
      Me.Panel2.Location = New System.Drawing.Point(208, 0)
      Me.Panel2.Name = "Panel2"
      Me.Panel2.Size = New System.Drawing.Size(144, 48)
      Me.Panel2.TabIndex = 256
      '
      'rbPaidOn
      '
      Me.rbPaidOn.Location = New System.Drawing.Point(8, 0)
      Me.rbPaidOn.Name = "rbPaidOn"
      Me.rbPaidOn.Size = New System.Drawing.Size(128, 24)
      Me.rbPaidOn.TabIndex = 1
      Me.rbPaidOn.Text = "Paid ON Date"
      '
      'rbPaidFor
      '
      Me.rbPaidFor.Checked = True
      Me.rbPaidFor.Location = New System.Drawing.Point(8, 24)
      Me.rbPaidFor.Name = "rbPaidFor"
      Me.rbPaidFor.Size = New System.Drawing.Size(136, 24)
      Me.rbPaidFor.TabIndex = 0
      Me.rbPaidFor.TabStop = True
      Me.rbPaidFor.Text = "Paid FOR Date"
      '
      'txtYear
      '
      Me.txtYear.Location = New System.Drawing.Point(104, 16)
      Me.txtYear.Name = "txtYear"
      Me.txtYear.Size = New System.Drawing.Size(61, 22)
      Me.txtYear.TabIndex = 254
      Me.txtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
      '
      'Label4
      '
      Me.Label4.Location = New System.Drawing.Point(48, 16)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(48, 23)
      Me.Label4.TabIndex = 255
      Me.Label4.Text = "Year"
      Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'btnSelectAll
      '
      Me.btnSelectAll.Location = New System.Drawing.Point(368, 256)
      Me.btnSelectAll.Name = "btnSelectAll"
      Me.btnSelectAll.Size = New System.Drawing.Size(80, 40)
      Me.btnSelectAll.TabIndex = 252
      Me.btnSelectAll.Text = "Select ALL"
      '
      'frmReportAnnualProfitLoss
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
      Me.CancelButton = Me.btnExit
      Me.ClientSize = New System.Drawing.Size(466, 392)
      Me.Controls.Add(Me.btnDeSelectAll)
      Me.Controls.Add(Me.chlstProperty)
      Me.Controls.Add(Me.btnExit)
      Me.Controls.Add(Me.Panel1)
      Me.Controls.Add(Me.Panel2)
      Me.Controls.Add(Me.txtYear)
      Me.Controls.Add(Me.Label4)
      Me.Controls.Add(Me.btnSelectAll)
      Me.Controls.Add(Me.Label2)
      Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Name = "frmReportAnnualProfitLoss"
      Me.Panel1.ResumeLayout(False)
      Me.Panel2.ResumeLayout(False)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub

End Class
