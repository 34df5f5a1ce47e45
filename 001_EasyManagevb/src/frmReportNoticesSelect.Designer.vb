Option Strict Off
Option Explicit On
Partial Class frmReportNoticesSelect
    Inherits ifBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents btnYes As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.btnExit = New System.Windows.Forms.Button()
            Me.btnNo = New System.Windows.Forms.Button()
            Me.btnYes = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'btnExit
            '
            Me.btnExit.BackColor = System.Drawing.Color.Cyan
            Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnExit.Location = New System.Drawing.Point(240, 32)
            Me.btnExit.Name = "btnExit"
            Me.btnExit.Size = New System.Drawing.Size(72, 40)
            Me.btnExit.TabIndex = 163
            Me.btnExit.Text = "Exit"
            Me.btnExit.UseVisualStyleBackColor = False
            '
            'btnNo
            '
            Me.btnNo.BackColor = System.Drawing.SystemColors.Control
            Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnNo.Location = New System.Drawing.Point(16, 32)
            Me.btnNo.Name = "btnNo"
            Me.btnNo.Size = New System.Drawing.Size(72, 40)
            Me.btnNo.TabIndex = 164
            Me.btnNo.Text = "NO"
            Me.btnNo.UseVisualStyleBackColor = False
            '
            'btnYes
            '
            Me.btnYes.BackColor = System.Drawing.SystemColors.Control
            Me.btnYes.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnYes.Location = New System.Drawing.Point(128, 32)
            Me.btnYes.Name = "btnYes"
            Me.btnYes.Size = New System.Drawing.Size(72, 40)
            Me.btnYes.TabIndex = 165
            Me.btnYes.Text = "YES"
            Me.btnYes.UseVisualStyleBackColor = False
            '
            'frmReportNoticesSelect
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
            Me.CancelButton = Me.btnExit
            Me.ClientSize = New System.Drawing.Size(330, 96)
            Me.ControlBox = False
            Me.Controls.Add(Me.btnYes)
            Me.Controls.Add(Me.btnNo)
            Me.Controls.Add(Me.btnExit)
            Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Name = "frmReportNoticesSelect"
            Me.Text = "Print Notices using WORD?"
            Me.ResumeLayout(False)

        End Sub

#End Region
End Class
