Namespace Global.NamePropertyUnit

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class NamePropertyUnit
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
        Friend WithEvents lblTenant As System.Windows.Forms.Label
        Friend WithEvents lblProperty As System.Windows.Forms.Label
        Friend WithEvents lblUnit As System.Windows.Forms.Label
        Friend WithEvents txtTenant As System.Windows.Forms.TextBox
        Friend WithEvents txtProperty As System.Windows.Forms.TextBox
        Friend WithEvents txtUnit As System.Windows.Forms.TextBox
        Friend WithEvents lstDisplay As System.Windows.Forms.ListBox
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.lblTenant = New System.Windows.Forms.Label
            Me.lblProperty = New System.Windows.Forms.Label
            Me.lblUnit = New System.Windows.Forms.Label
            Me.txtTenant = New System.Windows.Forms.TextBox
            Me.txtProperty = New System.Windows.Forms.TextBox
            Me.txtUnit = New System.Windows.Forms.TextBox
            Me.lstDisplay = New System.Windows.Forms.ListBox
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
            Me.SuspendLayout()
            '
            'lblTenant
            '
            Me.lblTenant.Location = New System.Drawing.Point(8, 0)
            Me.lblTenant.Name = "lblTenant"
            Me.lblTenant.Size = New System.Drawing.Size(248, 20)
            Me.lblTenant.TabIndex = 3
            Me.lblTenant.Text = "Tenant Name"
            Me.lblTenant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lblProperty
            '
            Me.lblProperty.Location = New System.Drawing.Point(264, 0)
            Me.lblProperty.Name = "lblProperty"
            Me.lblProperty.Size = New System.Drawing.Size(248, 20)
            Me.lblProperty.TabIndex = 4
            Me.lblProperty.Text = "Property"
            Me.lblProperty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lblUnit
            '
            Me.lblUnit.Location = New System.Drawing.Point(520, 0)
            Me.lblUnit.Name = "lblUnit"
            Me.lblUnit.Size = New System.Drawing.Size(248, 20)
            Me.lblUnit.TabIndex = 5
            Me.lblUnit.Text = "Unit"
            Me.lblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txtTenant
            '
            Me.txtTenant.Location = New System.Drawing.Point(8, 20)
            Me.txtTenant.Name = "txtTenant"
            Me.txtTenant.Size = New System.Drawing.Size(248, 21)
            Me.txtTenant.TabIndex = 0
            Me.ToolTip1.SetToolTip(Me.txtTenant, "Enter part of the Tenant's last name (PgDn/PgUp to move, Up/Down to pick)")
            '
            'txtProperty
            '
            Me.txtProperty.Location = New System.Drawing.Point(264, 20)
            Me.txtProperty.Name = "txtProperty"
            Me.txtProperty.Size = New System.Drawing.Size(248, 21)
            Me.txtProperty.TabIndex = 1
            Me.ToolTip1.SetToolTip(Me.txtProperty, "Enter the start of the Property")
            '
            'txtUnit
            '
            Me.txtUnit.Location = New System.Drawing.Point(520, 20)
            Me.txtUnit.Name = "txtUnit"
            Me.txtUnit.Size = New System.Drawing.Size(248, 21)
            Me.txtUnit.TabIndex = 2
            Me.ToolTip1.SetToolTip(Me.txtUnit, "Enter the start of the Unit")
            '
            'lstDisplay
            '
            Me.lstDisplay.IntegralHeight = False
            Me.lstDisplay.Location = New System.Drawing.Point(8, 48)
            Me.lstDisplay.Name = "lstDisplay"
            Me.lstDisplay.Size = New System.Drawing.Size(760, 196)
            Me.lstDisplay.TabIndex = 6
            Me.lstDisplay.TabStop = False
            '
            'NamePropertyUnit
            '
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
            Me.Controls.Add(Me.lstDisplay)
            Me.Controls.Add(Me.txtUnit)
            Me.Controls.Add(Me.txtProperty)
            Me.Controls.Add(Me.txtTenant)
            Me.Controls.Add(Me.lblUnit)
            Me.Controls.Add(Me.lblProperty)
            Me.Controls.Add(Me.lblTenant)
            Me.Name = "NamePropertyUnit"
            Me.Size = New System.Drawing.Size(776, 248)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class

End Namespace
