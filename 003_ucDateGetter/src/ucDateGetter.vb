''' <summary>
''' A user control for entering a date, either typed into a text box or picked from a frmCalendar
''' dialog opened by a button. When focus leaves the box, typed text is checked: a valid date is
''' rewritten in short date form and invalid text brings up a warning box. The check is skipped if
''' TurnOffLeaveCheck is set or the box is empty. DateChange fires on each text change that parses
''' as a date, whether typed, picked or set through strDate. RO, TxtBackcolor and the enabled
''' handler all set the box's back colour, so whichever runs last wins.
''' </summary>
Public Class ucDateGetter

    Event DateChange(ByVal sender As Object, ByVal e As System.EventArgs)

    Private flgTurnOffLeaveCheck As Boolean = False

    Property RO() As Boolean
        Get
            Return txtDate.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            txtDate.ReadOnly = Value
            txtDate.BackColor = IIf(Value, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Window)
            btnCal.Enabled = Not Value
        End Set
    End Property

    Property strDate() As String
        Get
            Return txtDate.Text
        End Get
        Set(ByVal Value As String)
            txtDate.Text = Value
        End Set
    End Property

    Property TurnOffLeaveCheck() As Boolean
        Get
            Return Me.flgTurnOffLeaveCheck
        End Get
        Set(ByVal Value As Boolean)
            flgTurnOffLeaveCheck = Value
        End Set
    End Property

    Property TxtBackcolor() As Color
        Get
            Return txtDate.BackColor
        End Get
        Set(ByVal Value As Color)
            txtDate.BackColor = Value
        End Set
    End Property

    Sub Refocus()
        txtDate.SelectionStart = 0
        txtDate.SelectionLength = txtDate.Text.Length
        txtDate.Focus()
    End Sub

    Sub SetTT(ByVal Buf As String)
        ToolTip1.SetToolTip(txtDate, Buf)
    End Sub

    Private Sub txtDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtDate.Leave
        If flgTurnOffLeaveCheck Then
            Exit Sub
        End If
        If txtDate.Text.Length = 0 Then
            Exit Sub
        End If
        ' ParentForm is used here, so the control must sit on a form.
        Me.ParentForm.Cursor = Cursors.WaitCursor
        If Not IsDate(txtDate.Text) Then
            MsgBox("Warning: above NOT a valid DATE.", MsgBoxStyle.Exclamation, txtDate.Text)
        Else
            ' Rewriting the text raises TextChanged again, so a valid entry fires DateChange a
            ' second time.
            txtDate.Text = CDate(txtDate.Text).ToShortDateString
        End If
        Me.ParentForm.Cursor = Cursors.Default
    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtDate.TextChanged
        If IsDate(txtDate.Text) Then
            ' The sender passed is the inner text box, not this control.
            RaiseEvent DateChange(txtDate, New System.EventArgs)
        End If
    End Sub

    Private Sub btnCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCal.Click
        Dim frm As New frmCalendar
        frm.SetLeftTop(Me.ParentForm, Me)
        frm.ShowDialog()
        ' A length of zero counts as False, meaning no date was picked, so the text is left as it
        ' was.
        If frm.SelectedDate.Length Then
            txtDate.Text = frm.SelectedDate
        End If
        frm.Dispose()
        txtDate.Focus()
    End Sub

    Private Sub ucDateGetter_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.EnabledChanged
        ' Disabling greys the box the same way read-only mode does; enabling again leaves a read-only
        ' box grey.
        If sender.enabled And Not txtDate.ReadOnly Then
            txtDate.BackColor = Drawing.SystemColors.Window
        Else
            txtDate.BackColor = Drawing.SystemColors.Control
        End If
    End Sub

End Class
