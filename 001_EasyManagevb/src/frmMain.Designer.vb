Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents btnUnitDetails As System.Windows.Forms.Button
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnExpenses As System.Windows.Forms.Button
    Friend WithEvents btnTenantsPayments As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents btnUtilities As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnQuit = New System.Windows.Forms.Button
        Me.btnUtilities = New System.Windows.Forms.Button
        Me.btnUnitDetails = New System.Windows.Forms.Button
        Me.btnReports = New System.Windows.Forms.Button
        Me.btnExpenses = New System.Windows.Forms.Button
        Me.btnTenantsPayments = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl5 = New System.Windows.Forms.Label
        Me.lbl6 = New System.Windows.Forms.Label
        Me.lbl7 = New System.Windows.Forms.Label
        Me.lbl8 = New System.Windows.Forms.Label
        Me.lbl9 = New System.Windows.Forms.Label
        Me.lbl10 = New System.Windows.Forms.Label
        Me.lbl11 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnQuit
        '
        Me.btnQuit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnQuit.Image = CType(resources.GetObject("btnQuit.Image"), System.Drawing.Image)
        Me.btnQuit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnQuit.Location = New System.Drawing.Point(8, 384)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(112, 56)
        Me.btnQuit.TabIndex = 6
        Me.btnQuit.Text = "Quit"
        Me.btnQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnUtilities
        '
        Me.btnUtilities.Image = CType(resources.GetObject("btnUtilities.Image"), System.Drawing.Image)
        Me.btnUtilities.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUtilities.Location = New System.Drawing.Point(8, 312)
        Me.btnUtilities.Name = "btnUtilities"
        Me.btnUtilities.Size = New System.Drawing.Size(112, 56)
        Me.btnUtilities.TabIndex = 5
        Me.btnUtilities.Text = "Utilities"
        Me.btnUtilities.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnUnitDetails
        '
        Me.btnUnitDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnitDetails.Image = CType(resources.GetObject("btnUnitDetails.Image"), System.Drawing.Image)
        Me.btnUnitDetails.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUnitDetails.Location = New System.Drawing.Point(8, 240)
        Me.btnUnitDetails.Name = "btnUnitDetails"
        Me.btnUnitDetails.Size = New System.Drawing.Size(112, 56)
        Me.btnUnitDetails.TabIndex = 3
        Me.btnUnitDetails.Text = "Unit Details"
        Me.btnUnitDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnReports
        '
        Me.btnReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReports.Image = CType(resources.GetObject("btnReports.Image"), System.Drawing.Image)
        Me.btnReports.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReports.Location = New System.Drawing.Point(8, 168)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(112, 56)
        Me.btnReports.TabIndex = 2
        Me.btnReports.Text = "Reports"
        Me.btnReports.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnExpenses
        '
        Me.btnExpenses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExpenses.Image = CType(resources.GetObject("btnExpenses.Image"), System.Drawing.Image)
        Me.btnExpenses.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExpenses.Location = New System.Drawing.Point(8, 96)
        Me.btnExpenses.Name = "btnExpenses"
        Me.btnExpenses.Size = New System.Drawing.Size(112, 56)
        Me.btnExpenses.TabIndex = 1
        Me.btnExpenses.Text = "Expenses"
        Me.btnExpenses.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnTenantsPayments
        '
        Me.btnTenantsPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTenantsPayments.Image = CType(resources.GetObject("btnTenantsPayments.Image"), System.Drawing.Image)
        Me.btnTenantsPayments.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTenantsPayments.Location = New System.Drawing.Point(8, 16)
        Me.btnTenantsPayments.Name = "btnTenantsPayments"
        Me.btnTenantsPayments.Size = New System.Drawing.Size(112, 64)
        Me.btnTenantsPayments.TabIndex = 0
        Me.btnTenantsPayments.Text = "Tenants / Payments"
        Me.btnTenantsPayments.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl1)
        Me.Panel1.Controls.Add(Me.lbl2)
        Me.Panel1.Controls.Add(Me.lbl3)
        Me.Panel1.Controls.Add(Me.lbl4)
        Me.Panel1.Controls.Add(Me.lbl5)
        Me.Panel1.Controls.Add(Me.lbl6)
        Me.Panel1.Controls.Add(Me.lbl7)
        Me.Panel1.Controls.Add(Me.lbl8)
        Me.Panel1.Controls.Add(Me.lbl9)
        Me.Panel1.Controls.Add(Me.lbl10)
        Me.Panel1.Controls.Add(Me.lbl11)
        Me.Panel1.Location = New System.Drawing.Point(163, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(512, 440)
        Me.Panel1.TabIndex = 23
        '
        'lbl1
        '
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl1.Location = New System.Drawing.Point(0, 8)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(499, 24)
        Me.lbl1.TabIndex = 0
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl2
        '
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl2.Location = New System.Drawing.Point(0, 48)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(499, 24)
        Me.lbl2.TabIndex = 1
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl3
        '
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl3.Location = New System.Drawing.Point(0, 88)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(499, 24)
        Me.lbl3.TabIndex = 2
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl4
        '
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl4.Location = New System.Drawing.Point(0, 128)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(499, 24)
        Me.lbl4.TabIndex = 3
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl5
        '
        Me.lbl5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl5.Location = New System.Drawing.Point(0, 168)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(499, 24)
        Me.lbl5.TabIndex = 4
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl6
        '
        Me.lbl6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl6.Location = New System.Drawing.Point(0, 208)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(499, 24)
        Me.lbl6.TabIndex = 5
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl7
        '
        Me.lbl7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl7.Location = New System.Drawing.Point(0, 248)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(499, 24)
        Me.lbl7.TabIndex = 6
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl8
        '
        Me.lbl8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl8.Location = New System.Drawing.Point(0, 288)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(499, 24)
        Me.lbl8.TabIndex = 7
        Me.lbl8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl9
        '
        Me.lbl9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl9.Location = New System.Drawing.Point(0, 328)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(499, 24)
        Me.lbl9.TabIndex = 8
        Me.lbl9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl10
        '
        Me.lbl10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl10.Location = New System.Drawing.Point(0, 368)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(499, 24)
        Me.lbl10.TabIndex = 9
        Me.lbl10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl11
        '
        Me.lbl11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl11.Location = New System.Drawing.Point(0, 408)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(499, 24)
        Me.lbl11.TabIndex = 10
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnQuit
        Me.ClientSize = New System.Drawing.Size(695, 477)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnTenantsPayments)
        Me.Controls.Add(Me.btnExpenses)
        Me.Controls.Add(Me.btnReports)
        Me.Controls.Add(Me.btnUnitDetails)
        Me.Controls.Add(Me.btnUtilities)
        Me.Controls.Add(Me.btnQuit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
