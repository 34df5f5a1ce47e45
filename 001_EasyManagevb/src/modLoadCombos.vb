''' <summary>
''' Fills late-bound list controls, meaning anything with Items and SelectedIndex, from the
''' database. Each Load routine clears the box, optionally puts conAll first, builds a select with
''' the table builder classes and hands it to LoadBox. LoadBox runs the select on the shared DbCmd,
''' appends the first column of every row as text and closes its reader.
''' </summary>
Module modLoadCombos
    Public Sub LoadCategories(ByRef box As Object, ByVal flgAll As Boolean)
        Dim slctCat As New clsTableBuilderSelect

        box.items.clear()
        If flgAll = True Then box.Items.Add(conAll)
        slctCat.AddField("*")
        LoadBox(box, slctCat.ToString("qryCategories"))
    End Sub

    Public Sub LoadProperties(ByRef box As Object, ByVal flgAll As Boolean)
        Dim Order As New clsTableBuilderOrderBy
        Dim SelectFrom As New clsTableBuilderSelect

        box.items.clear()
        If flgAll = True Then box.Items.Add(conAll)
        SelectFrom.AddField("Distinct Property")
        Order.AddField("Property")
        LoadBox(box, SelectFrom.ToString("tblPropertyUnits") & Order.ToString)
    End Sub

    Public Sub LoadUnits(ByRef box As Object, ByVal flgAll As Boolean)
        Dim Order As New clsTableBuilderOrderBy
        Dim SelectFrom As New clsTableBuilderSelect

        box.items.clear()
        If flgAll = True Then box.Items.Add(conAll)
        SelectFrom.AddField("Distinct Unit")
        Order.AddField("Unit")
        LoadBox(box, SelectFrom.ToString("tblPropertyUnits") & Order.ToString)
    End Sub

    Public Sub LoadUnitsBasedOnProperty(ByRef box As Object, ByVal strProperty As String, ByVal flgAll As Boolean)
        Dim Order As New clsTableBuilderOrderBy
        Dim SelectFrom As New clsTableBuilderSelect
        Dim Where As New clsTableBuilderWhere

        box.items.clear()
        If flgAll = True Then box.Items.Add(conAll)
        ' When the property is conAll no units are queried, so the box keeps only the optional All
        ' entry.
        If strProperty = conAll Then
            box.SelectedIndex = 0
            Exit Sub
        End If
        ' There is no Distinct here, unlike LoadUnits, so a unit stored twice under one property
        ' is listed twice.
        SelectFrom.AddField("Unit")
        Where.StringLiteral("Property", strProperty, "=")
        Order.AddField("Unit")
        LoadBox(box, SelectFrom.ToString("tblPropertyUnits") & Where.ToString & Order.ToString)
    End Sub

    Public Sub LoadBox(ByRef box As Object, ByVal SelectStr As String)
        Dim dr As OleDb.OleDbDataReader

        DbCmd.CommandText = SelectStr
        dr = DbCmd.ExecuteReader
        Do While dr.Read
            box.Items.Add(dr(0).ToString)
        Loop
        ' The first item is selected only when something was added; with flgAll set, that first
        ' item is conAll.
        If box.items.count > 0 Then
            box.SelectedIndex = 0
        End If
        dr.Close()
    End Sub
End Module
