''' <summary>
''' tStart records the current time, and tStop returns the ticks (100-nanosecond units) elapsed
''' since the last tStart.
''' </summary>
Public Class clsTimeEvent

    Private mNow As DateTime

    Public Sub tStart()
        mNow = Now()
    End Sub

    Public Function tStop() As Long
        Return DateTime.Now.Subtract(mNow).Ticks
    End Function
End Class
