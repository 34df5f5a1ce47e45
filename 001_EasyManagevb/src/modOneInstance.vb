''' <summary>
''' Stops a second running copy of the program. It takes this executable's name without its
''' extension and counts running processes with that name. That count includes this process, so it
''' ends the process when the count is more than one.
''' </summary>
Module modOneInstance

    Public Sub CheckOneInstance()
        Dim ModuleName, AppName As String
        Dim AppProcesses() As Process

        ModuleName = Diagnostics.Process.GetCurrentProcess.MainModule.ModuleName
        AppName = System.IO.Path.GetFileNameWithoutExtension(ModuleName)
        AppProcesses = Process.GetProcessesByName(AppName)
        If AppProcesses.Length > 1 Then

            MsgBox("ENDing 2nd instance of " & AppName)

            End

        End If


    End Sub


End Module
