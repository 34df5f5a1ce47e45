Module modTreeview

    Sub LoadTreeview(ByVal tv As TreeView)
        'load the treeview: each Property a node, its Units beneath it
        'the nodes are collapsed: double click a Property to show its Units (conTtTreeview)

        Dim dr As OleDb.OleDbDataReader
        Dim SelectFrom As New clsTableBuilderSelect
        Dim PropertyNode As TreeNode = Nothing

        tv.BeginUpdate()
        tv.Nodes.Clear()

        SelectFrom.AddField(conFieldProperty)
        SelectFrom.AddField(conFieldUnit)
        DbCmd.CommandText = SelectFrom.ToString(conTablePropertyUnits) & PropertyUnitOrderBy()
        dr = DbCmd.ExecuteReader
        Do While dr.Read
            If PropertyNode Is Nothing OrElse PropertyNode.Text <> dr(0).ToString Then
                PropertyNode = tv.Nodes.Add(dr(0).ToString)
            End If
            PropertyNode.Nodes.Add(dr(1).ToString)
        Loop
        dr.Close()

        tv.EndUpdate()

    End Sub

End Module
