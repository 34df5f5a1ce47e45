<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferOldEmData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents DirListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents btnDoIt As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblAllDone As System.Windows.Forms.Label
    Friend WithEvents lblNotFound As System.Windows.Forms.Label
    Friend WithEvents lblFindOldData As System.Windows.Forms.Label
    Friend WithEvents lblCopyErrors As System.Windows.Forms.Label
    Friend WithEvents btnCopyErrors As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransferOldEmData))
        Me.btnDoIt = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTable = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.DirListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.lblFindOldData = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblAllDone = New System.Windows.Forms.Label
        Me.lblNotFound = New System.Windows.Forms.Label
        Me.lblCopyErrors = New System.Windows.Forms.Label
        Me.btnCopyErrors = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnDoIt
        '
        Me.btnDoIt.Location = New System.Drawing.Point(256, 48)
        Me.btnDoIt.Name = "btnDoIt"
        Me.btnDoIt.Size = New System.Drawing.Size(112, 23)
        Me.btnDoIt.TabIndex = 0
        Me.btnDoIt.Text = "Transfer"
        Me.ToolTip1.SetToolTip(Me.btnDoIt, "Click to actually transfer old data")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(246, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Copying Table"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTable
        '
        Me.lblTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTable.Location = New System.Drawing.Point(256, 112)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(112, 18)
        Me.lblTable.TabIndex = 7
        Me.lblTable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(256, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Record Count"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCount
        '
        Me.lblCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCount.Location = New System.Drawing.Point(256, 176)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(112, 23)
        Me.lblCount.TabIndex = 5
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DirListBox1
        '
        Me.DirListBox1.FormattingEnabled = True
        Me.DirListBox1.IntegralHeight = False
        Me.DirListBox1.Location = New System.Drawing.Point(8, 40)
        Me.DirListBox1.Name = "DirListBox1"
        Me.DirListBox1.Size = New System.Drawing.Size(232, 216)
        Me.DirListBox1.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.DirListBox1, "Double Click the folder to expandi it")
        '
        'lblFindOldData
        '
        Me.lblFindOldData.Location = New System.Drawing.Point(8, 16)
        Me.lblFindOldData.Name = "lblFindOldData"
        Me.lblFindOldData.Size = New System.Drawing.Size(232, 18)
        Me.lblFindOldData.TabIndex = 10
        Me.lblFindOldData.Text = "Find the Old Data folder"
        Me.lblFindOldData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAllDone
        '
        Me.lblAllDone.BackColor = System.Drawing.Color.Yellow
        Me.lblAllDone.Location = New System.Drawing.Point(256, 216)
        Me.lblAllDone.Name = "lblAllDone"
        Me.lblAllDone.Size = New System.Drawing.Size(112, 18)
        Me.lblAllDone.TabIndex = 11
        Me.lblAllDone.Text = "Compacting"
        Me.lblAllDone.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAllDone.Visible = False
        '
        'lblNotFound
        '
        Me.lblNotFound.Location = New System.Drawing.Point(256, 16)
        Me.lblNotFound.Name = "lblNotFound"
        Me.lblNotFound.Size = New System.Drawing.Size(104, 18)
        Me.lblNotFound.TabIndex = 12
        Me.lblNotFound.Text = "Not Found!"
        Me.lblNotFound.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNotFound.Visible = False
        '
        'lblCopyErrors
        '
        Me.lblCopyErrors.Location = New System.Drawing.Point(8, 272)
        Me.lblCopyErrors.Name = "lblCopyErrors"
        Me.lblCopyErrors.Size = New System.Drawing.Size(136, 23)
        Me.lblCopyErrors.TabIndex = 13
        Me.lblCopyErrors.Text = "Copy Errors Found"
        Me.lblCopyErrors.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCopyErrors.Visible = False
        '
        'btnCopyErrors
        '
        Me.btnCopyErrors.Location = New System.Drawing.Point(152, 272)
        Me.btnCopyErrors.Name = "btnCopyErrors"
        Me.btnCopyErrors.Size = New System.Drawing.Size(112, 23)
        Me.btnCopyErrors.TabIndex = 14
        Me.btnCopyErrors.Text = "Check Errors"
        Me.btnCopyErrors.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Cyan
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(296, 256)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 40)
        Me.btnExit.TabIndex = 92
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmTransferOldEmData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(378, 312)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnCopyErrors)
        Me.Controls.Add(Me.lblCopyErrors)
        Me.Controls.Add(Me.lblNotFound)
        Me.Controls.Add(Me.lblAllDone)
        Me.Controls.Add(Me.lblFindOldData)
        Me.Controls.Add(Me.DirListBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTable)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.btnDoIt)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransferOldEmData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer Old EasyManage Data"
        Me.ResumeLayout(False)

    End Sub

End Class
