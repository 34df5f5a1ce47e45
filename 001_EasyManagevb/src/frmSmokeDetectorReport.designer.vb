<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmokeDetectorReport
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmokeDetectorReport))
        Me.lblHead_2 = New System.Windows.Forms.Label
        Me.txtDays = New System.Windows.Forms.TextBox
        Me.lblHead_1 = New System.Windows.Forms.Label
        Me.btnDeSelectAll = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rb90 = New System.Windows.Forms.RadioButton
        Me.rb60 = New System.Windows.Forms.RadioButton
        Me.rb30 = New System.Windows.Forms.RadioButton
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.chlstProperty = New System.Windows.Forms.CheckedListBox
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHead_2
        '
        Me.lblHead_2.Location = New System.Drawing.Point(232, 16)
        Me.lblHead_2.Name = "lblHead_2"
        Me.lblHead_2.Size = New System.Drawing.Size(48, 23)
        Me.lblHead_2.TabIndex = 261
        Me.lblHead_2.Text = " days"
        Me.lblHead_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDays
        '
        Me.txtDays.Location = New System.Drawing.Point(184, 16)
        Me.txtDays.Name = "txtDays"
        Me.txtDays.Size = New System.Drawing.Size(48, 22)
        Me.txtDays.TabIndex = 260
        Me.txtDays.Text = "30"
        Me.txtDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHead_1
        '
        Me.lblHead_1.Location = New System.Drawing.Point(40, 16)
        Me.lblHead_1.Name = "lblHead_1"
        Me.lblHead_1.Size = New System.Drawing.Size(136, 23)
        Me.lblHead_1.TabIndex = 259
        Me.lblHead_1.Text = "Will Be One Year in "
        Me.lblHead_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDeSelectAll
        '
        Me.btnDeSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeSelectAll.Location = New System.Drawing.Point(328, 344)
        Me.btnDeSelectAll.Name = "btnDeSelectAll"
        Me.btnDeSelectAll.Size = New System.Drawing.Size(80, 40)
        Me.btnDeSelectAll.TabIndex = 258
        Me.btnDeSelectAll.Text = "DeSelect ALL"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 424)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 257
        Me.Label1.Text = "Greater Than"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(328, 280)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(80, 40)
        Me.btnSelectAll.TabIndex = 253
        Me.btnSelectAll.Text = "Select ALL"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rb90)
        Me.Panel2.Controls.Add(Me.rb60)
        Me.Panel2.Controls.Add(Me.rb30)
        Me.Panel2.Location = New System.Drawing.Point(8, 432)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(296, 40)
        Me.Panel2.TabIndex = 255
        '
        'rb90
        '
        Me.rb90.Location = New System.Drawing.Point(208, 8)
        Me.rb90.Name = "rb90"
        Me.rb90.Size = New System.Drawing.Size(88, 24)
        Me.rb90.TabIndex = 2
        Me.rb90.Text = "90 Days"
        '
        'rb60
        '
        Me.rb60.Location = New System.Drawing.Point(112, 8)
        Me.rb60.Name = "rb60"
        Me.rb60.Size = New System.Drawing.Size(88, 24)
        Me.rb60.TabIndex = 1
        Me.rb60.Tag = ""
        Me.rb60.Text = "60 Days"
        '
        'rb30
        '
        Me.rb30.Checked = True
        Me.rb30.Location = New System.Drawing.Point(8, 8)
        Me.rb30.Name = "rb30"
        Me.rb30.Size = New System.Drawing.Size(88, 24)
        Me.rb30.TabIndex = 0
        Me.rb30.TabStop = True
        Me.rb30.Tag = ""
        Me.rb30.Text = "30 Days"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(328, 216)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 40)
        Me.btnExit.TabIndex = 252
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Location = New System.Drawing.Point(318, 80)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(98, 120)
        Me.Panel1.TabIndex = 254
        Me.Panel1.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(8, 72)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(82, 40)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "Print"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(8, 8)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 40)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "F8/ Preview"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 23)
        Me.Label2.TabIndex = 256
        Me.Label2.Text = "Properties (click to select)"
        '
        'chlstProperty
        '
        Me.chlstProperty.CheckOnClick = True
        Me.chlstProperty.Location = New System.Drawing.Point(8, 88)
        Me.chlstProperty.Name = "chlstProperty"
        Me.chlstProperty.Size = New System.Drawing.Size(304, 292)
        Me.chlstProperty.TabIndex = 251
        '
        'frmSmokeDetectorReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(426, 408)
        Me.Controls.Add(Me.txtDays)
        Me.Controls.Add(Me.lblHead_1)
        Me.Controls.Add(Me.btnDeSelectAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chlstProperty)
        Me.Controls.Add(Me.lblHead_2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSmokeDetectorReport"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHead_2 As System.Windows.Forms.Label
    Friend WithEvents txtDays As System.Windows.Forms.TextBox
    Friend WithEvents lblHead_1 As System.Windows.Forms.Label
    Friend WithEvents btnDeSelectAll As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rb90 As System.Windows.Forms.RadioButton
    Friend WithEvents rb60 As System.Windows.Forms.RadioButton
    Friend WithEvents rb30 As System.Windows.Forms.RadioButton
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chlstProperty As System.Windows.Forms.CheckedListBox
End Class
