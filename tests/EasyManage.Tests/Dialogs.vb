Imports System.Reflection

' Drives the program's modal windows from a test: answers each message box with the next given
' button text (the first button when none is left), and hands each other window that opens to the
' next given action, so that a job runs as a user would run it.
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answers As New Queue(Of String)
    Private ReadOnly Actions As New Queue(Of Action(Of Form))
    Private ReadOnly Seen As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 40}
    Private Failure As Exception

    Public Sub New(ParamArray Answer() As String)
        For Each Text As String In Answer
            Answers.Enqueue(Text)
        Next
        For Each Open As Form In Application.OpenForms
            Seen.Add(Open)
        Next
        Ticker.Start()
    End Sub

    ' The next window that opens (other than a message box) is handed to Act.
    Public Function OnForm(ByVal Act As Action(Of Form)) As Dialogs
        Actions.Enqueue(Act)
        Return Me
    End Function

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        ' Only the window on top: the one that the user would see and answer.
        Dim Open As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
        If Open Is Nothing OrElse Seen.Contains(Open) Then Exit Sub
        Seen.Add(Open)
        If Open.GetType.Name = "MessageBoxForm" Then
            Dim Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            Messages.Add(CStr(Open.GetType.GetField("msgbox_text", Flags).GetValue(Open)))
            Dim Buttons() As Button = CType(Open.GetType.GetField("buttons", Flags).GetValue(Open), Button())
            Dim Pick As Button = Buttons(0)
            If Answers.Count > 0 Then
                Dim Wanted As String = Answers.Dequeue
                Pick = Buttons.First(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = Wanted)
            End If
            Open.BeginInvoke(New Action(AddressOf Pick.PerformClick))
        ElseIf Actions.Count > 0 Then
            ' Posted, not run here: a timer does not tick again while its own Tick runs, and the
            ' action may open windows of its own.
            ' A failing action closes its window, so the test goes on, and fails when it ends.
            Dim Act As Action(Of Form) = Actions.Dequeue
            Open.BeginInvoke(New Action(Sub()
                                            Try
                                                Act(Open)
                                            Catch ex As Exception
                                                If Failure Is Nothing Then Failure = ex
                                                Open.Close()
                                            End Try
                                        End Sub))
        End If
    End Sub

    ' Finds a control of a form by its name, wherever it sits.
    Public Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
        If Failure IsNot Nothing Then Throw New Exception("A window's action failed", Failure)
    End Sub

End Class
