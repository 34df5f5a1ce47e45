Partial Class ucDateGetter
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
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
    Friend WithEvents btnCal As System.Windows.Forms.Button
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ucDateGetter))
        Me.btnCal = New System.Windows.Forms.Button
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnCal
        '
        Me.btnCal.BackgroundImage = CType(resources.GetObject("btnCal.BackgroundImage"), System.Drawing.Image)
        Me.btnCal.Location = New System.Drawing.Point(112, 0)
        Me.btnCal.Name = "btnCal"
        Me.btnCal.Size = New System.Drawing.Size(24, 23)
        Me.btnCal.TabIndex = 100
        Me.btnCal.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnCal, "Click to select from a calendar")
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(8, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(104, 20)
        Me.txtDate.TabIndex = 99
        Me.txtDate.Text = ""
        Me.txtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDate, "Enter a date from the keyboard")
        '
        'ucDateGetter
        '
        Me.Controls.Add(Me.btnCal)
        Me.Controls.Add(Me.txtDate)
        Me.Name = "ucDateGetter"
        Me.Size = New System.Drawing.Size(136, 24)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
