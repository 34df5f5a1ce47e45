''' <summary>
''' Entry point: CheckOneInstance runs first, then frmMain runs as the main form.
''' </summary>
Module modMain

    Public Sub Main()
        CheckOneInstance()
        Application.Run(New frmMain)
    End Sub

End Module
