''' <summary>
''' Moves a highlight over the Label controls of a panel used as a menu, picking each label by its
''' position in pnl.Controls. The caller keeps the current index in Idx, which is passed by
''' reference. Each move clears the old label, updates Idx and paints the new label yellow on dark
''' green.
''' </summary>
Module modMenuColors
    Public Sub KeysUpDown(ByRef e As System.Windows.Forms.KeyEventArgs, _
                          ByRef pnl As Panel, ByRef Idx As Short, ByVal IdxMax As Short)
        Dim ctl As Label
        ' Digit keys pick entries from index 0: key 1 gives index 0, key 3 gives index 2. Only
        ' indexes below IdxMax are reachable this way.
        Dim Test As Integer = CInt(e.KeyCode) - Keys.D1
        If Test >= 0 And Test < IdxMax Then
            ctl = pnl.Controls(Idx)
            ColorClear(ctl)
            Idx = Test
            ctl = pnl.Controls(Idx)
            ColorSet(ctl)
            ' Marking the key handled keeps it from being processed further once the bar has
            ' moved.
            e.Handled = True
        End If

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                ctl = pnl.Controls(Idx)
                ColorClear(ctl)
                Idx -= 1
                ' The arrow keys wrap over 0 through IdxMax inclusive: Up from 0 goes to IdxMax,
                ' and Down from IdxMax goes to 0.
                If Idx < 0 Then Idx = IdxMax
                ctl = pnl.Controls(Idx)
                ColorSet(ctl)
                e.Handled = True
            Case System.Windows.Forms.Keys.Down
                ctl = pnl.Controls(Idx)
                ColorClear(ctl)
                Idx += 1
                If Idx > IdxMax Then Idx = 0
                ctl = pnl.Controls(Idx)
                ColorSet(ctl)
                e.Handled = True
        End Select
    End Sub

    Public Sub MenuColorInitial(ByRef pnl As Panel)
        Dim ctl As Label

        ctl = pnl.Controls(0)
        ColorSet(ctl)
    End Sub

    Public Sub MoveColorBar(ByRef Idx As Short, ByVal Buf As String, ByRef pnl As Panel)
        Dim ctl As Label = pnl.Controls(Idx)
        ColorClear(ctl)
        ' "0" only clears the bar and leaves Idx unchanged; "A" selects index 9, and a digit n
        ' selects index n - 1, so "3" gives 2.
        If Buf <> "0" Then
            If Buf = "A" Then
                Idx = 9
            Else
                Idx = CInt(Buf) - 1
            End If
            ctl = pnl.Controls(Idx)
            ColorSet(ctl)
        End If
    End Sub

    Public Sub ColorClear(ByRef lbl As Label)
        lbl.BackColor = SystemColors.Control
        lbl.ForeColor = SystemColors.ControlText
    End Sub

    Public Sub ColorSet(ByRef lbl As Label)
        lbl.BackColor = Color.DarkGreen
        lbl.ForeColor = Color.Yellow
    End Sub

End Module
