' Splash screen that closes itself on Escape, on a click of lblPressAny, or on the first Timer1
' tick, whichever comes first.
Partial Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The key character is compared with Escape's character code, so other keys leave the
        ' splash open.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub lblPressAny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPressAny.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Closing on the first tick caps how long the splash stays up at Timer1's interval.
        Me.Close()
    End Sub
End Class
