' Turns an F8 key press on this control into an evF8 event for listeners.
Option Explicit On

Imports EasyManage.vb.modEnums

Public Class ifReports
  Public Event evF8()

  Private Sub ifReports_KeyDown(ByVal sender As Object, _
                                ByVal e As KeyEventArgs) _
                           Handles MyBase.KeyDown
    ' Other keys are ignored here.
    If e.KeyCode = Keys.F8 Then RaiseEvent evF8()
  End Sub
  '================================================================================================================
End Class
