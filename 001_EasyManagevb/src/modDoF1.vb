Module modDoF1

    Sub DoF1(ByVal MenuName As String, ByVal MenuItem As Int16)
        'get the help text for this MenuItem and the appropriate MenuName
        'show the frmF1 ShowDialog box
        Dim ttt As New frmF1
        ttt.MenuName = MenuName
        ttt.MenuItem = MenuItem
        ttt.ShowDialog()
    End Sub

End Module
