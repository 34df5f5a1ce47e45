<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultipleCompanies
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
    Friend WithEvents lstCompanies As System.Windows.Forms.ListBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnUseSelected As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDeleteSelected As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCreateNew As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents boxCurrentCompany As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultipleCompanies))
        Me.lstCompanies = New System.Windows.Forms.ListBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnUseSelected = New System.Windows.Forms.Button()
        Me.btnCreateNew = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.boxCurrentCompany = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstCompanies
        '
        Me.lstCompanies.ItemHeight = 16
        Me.lstCompanies.Location = New System.Drawing.Point(24, 56)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.Size = New System.Drawing.Size(248, 164)
        Me.lstCompanies.Sorted = True
        Me.lstCompanies.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(291, 192)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(88, 40)
        Me.btnExit.TabIndex = 78
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnUseSelected
        '
        Me.btnUseSelected.Enabled = False
        Me.btnUseSelected.Location = New System.Drawing.Point(291, 142)
        Me.btnUseSelected.Name = "btnUseSelected"
        Me.btnUseSelected.Size = New System.Drawing.Size(88, 40)
        Me.btnUseSelected.TabIndex = 79
        Me.btnUseSelected.Text = "Use Selected"
        Me.ToolTip1.SetToolTip(Me.btnUseSelected, "Use the selected company")
        '
        'btnCreateNew
        '
        Me.btnCreateNew.Location = New System.Drawing.Point(3, 16)
        Me.btnCreateNew.Name = "btnCreateNew"
        Me.btnCreateNew.Size = New System.Drawing.Size(88, 40)
        Me.btnCreateNew.TabIndex = 80
        Me.btnCreateNew.Text = "Create New"
        Me.ToolTip1.SetToolTip(Me.btnCreateNew, "Create a NEW company")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDeleteSelected)
        Me.Panel1.Controls.Add(Me.btnCreateNew)
        Me.Panel1.Location = New System.Drawing.Point(288, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(104, 128)
        Me.Panel1.TabIndex = 81
        '
        'btnDeleteSelected
        '
        Me.btnDeleteSelected.Location = New System.Drawing.Point(3, 74)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(88, 40)
        Me.btnDeleteSelected.TabIndex = 81
        Me.btnDeleteSelected.Text = "Delete Selected"
        Me.ToolTip1.SetToolTip(Me.btnDeleteSelected, "Remove the selected company only if all properties have been removed")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 16)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Current Company"
        '
        'boxCurrentCompany
        '
        Me.boxCurrentCompany.Location = New System.Drawing.Point(24, 16)
        Me.boxCurrentCompany.Name = "boxCurrentCompany"
        Me.boxCurrentCompany.ReadOnly = True
        Me.boxCurrentCompany.Size = New System.Drawing.Size(248, 22)
        Me.boxCurrentCompany.TabIndex = 83
        '
        'frmMultipleCompanies
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(410, 256)
        Me.Controls.Add(Me.boxCurrentCompany)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnUseSelected)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lstCompanies)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMultipleCompanies"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
