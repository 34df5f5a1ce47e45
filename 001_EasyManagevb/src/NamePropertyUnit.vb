Imports System.Data.OleDb
Imports EasyManage.vb

Namespace Global.NamePropertyUnit

    ''' <summary>
    ''' Tenant, Property and Unit search boxes over a list of the matching tenants. Each line reads
    ''' "Property, Unit, Last, First, From, To", where From is the moved-in date and To the moved-out
    ''' date (today for a current tenant).
    ''' </summary>
    Public Class NamePropertyUnit

        ''' <summary>
        ''' Raised with the text of the selected line whenever the selection changes, and at the end
        ''' of each refresh with the first line, or with "" when nothing matches. Setting
        ''' SelectedIndex to 0 in RefreshDisplay also fires lstDisplay_SelectedIndexChanged, so a
        ''' refresh that finds lines raises this event twice with the same text.
        ''' </summary>
        Public Event DisplayChanged(ByVal item As String)

        ''' <summary>
        ''' Set only by Init, and RefreshDisplay does nothing while it is Nothing. Its Parameters
        ''' collection is filled by SelectTenants and emptied after each query, so every refresh
        ''' starts with no parameters.
        ''' </summary>
        Private Cmd As OleDbCommand
        ''' <summary>
        ''' Decides which tables RefreshDisplay joins: 0 reads only conTableTenants, 1 reads only
        ''' conTableMovedOut, and 2 reads both through Union All.
        ''' </summary>
        Private MovedStatus As Integer   '0 = current, 1 = moved out, 2 = both

        ''' <summary>
        ''' Setting this does not query again; the caller must call RefreshDisplay, or Init, for the
        ''' list to follow the new status.
        ''' </summary>
        Public WriteOnly Property SetMovedStatus() As Integer
            Set(ByVal Value As Integer)
                MovedStatus = Value
            End Set
        End Property

        ''' <summary>
        ''' A hidden box still filters. SelectTenants reads the text of all three boxes whatever
        ''' their visibility, and lstDisplay_DoubleClick fills all three.
        ''' </summary>
        Public Sub Init(ByVal DbCmd As OleDbCommand, ByVal flgTenant As Boolean, ByVal flgProperty As Boolean, ByVal flgUnit As Boolean)
            Cmd = DbCmd
            lblTenant.Visible = flgTenant : txtTenant.Visible = flgTenant
            lblProperty.Visible = flgProperty : txtProperty.Visible = flgProperty
            lblUnit.Visible = flgUnit : txtUnit.Visible = flgUnit
            RefreshDisplay()
        End Sub

        Public Sub RefreshDisplay()
            ' The radio buttons of the form set the status before Init hands over the command.
            If Cmd Is Nothing Then Exit Sub

            Dim sb As New System.Text.StringBuilder
            Dim Order As New clsTableBuilderOrderBy
            Dim dr As OleDbDataReader

            ' With status 2, SelectTenants runs twice and each run appends its own parameters. The
            ' collection then holds the set twice, in the order of the "?" markers of the first
            ' select and then the second.
            If MovedStatus <> 1 Then sb.Append(SelectTenants(conTableTenants))
            If MovedStatus = 2 Then sb.Append(" Union All ")
            If MovedStatus <> 0 Then sb.Append(SelectTenants(conTableMovedOut))
            ' The Order By goes after the last select, so with Union All it sorts the combined
            ' rows by property, unit and last name.
            Order.AddField(conFieldProperty)
            Order.AddField(conFieldUnit)
            Order.AddField(conFieldTenantLast_1)

            lstDisplay.Items.Clear()
            Cmd.CommandText = sb.ToString & Order.ToString
            dr = Cmd.ExecuteReader
            Do While dr.Read
                ' The six fields are joined with conSeparator in the order property, unit, last,
                ' first, from, to. lstDisplay_DoubleClick splits on the same separator and relies
                ' on this order.
                lstDisplay.Items.Add(dr(0).ToString & conSeparator & dr(1).ToString & conSeparator & _
                                     dr(2).ToString & conSeparator & dr(3).ToString & conSeparator & _
                                     FmtDate(dr(4).ToString) & conSeparator & _
                                     IIf(dr(5).ToString.Length > 0, FmtDate(dr(5).ToString), FmtDate(Now.ToShortDateString)))
            Loop
            ' The reader is closed before the parameters are cleared, and before the next refresh
            ' runs a command on the same Cmd.
            dr.Close()
            Cmd.Parameters.Clear()

            If lstDisplay.Items.Count > 0 Then
                lstDisplay.SelectedIndex = 0
                RaiseEvent DisplayChanged(lstDisplay.SelectedItem.ToString)
            Else
                RaiseEvent DisplayChanged("")
            End If
        End Sub

        ''' <summary>
        ''' Select of one table with the filled search boxes as parameters, added in the order of
        ''' their placeholders.
        ''' </summary>
        Private Function SelectTenants(ByVal Table As String) As String
            ' Besides returning the SQL text, this adds one parameter to Cmd for each box that
            ' holds text, so it must run in the same order as its text is placed in the command.
            Dim SelectFrom As New clsTableBuilderSelect
            Dim Where As New clsTableBuilderWhere

            SelectFrom.AddField(conFieldProperty)
            SelectFrom.AddField(conFieldUnit)
            SelectFrom.AddField(conFieldTenantLast_1)
            SelectFrom.AddField("TenantFirst_1")
            SelectFrom.AddField(conFieldMovedIn)
            SelectFrom.AddField(conFieldMovedOut)
            ' The text is trimmed, so a box holding only spaces adds no condition and no
            ' parameter.
            If txtTenant.Text.Trim.Length > 0 Then
                Where.NoLiteral(conFieldTenantLast_1, "?", conDbLike)
                AddParam("pTenant", LikeWildBoth(txtTenant.Text.Trim))
            End If
            If txtProperty.Text.Trim.Length > 0 Then
                Where.NoLiteral(conFieldProperty, "?", conDbLike)
                AddParam("pProperty", LikeWildRight(txtProperty.Text.Trim))
            End If
            If txtUnit.Text.Trim.Length > 0 Then
                Where.NoLiteral(conFieldUnit, "?", conDbLike)
                AddParam("pUnit", LikeWildRight(txtUnit.Text.Trim))
            End If
            Return SelectFrom.ToString(Table) & Where.ToString
        End Function

        ''' <summary>
        ''' OleDb matches parameters to "?" markers by position, not by name, so the order of these
        ''' calls is what counts.
        ''' </summary>
        Private Sub AddParam(ByVal Name As String, ByVal Value As String)
            Dim ccc As New OleDbParameter
            ccc.ParameterName = Name
            ccc.Value = Value
            Cmd.Parameters.Add(ccc)
        End Sub

        Public Sub SearchKeys(ByVal e As KeyEventArgs)
            SearchArrowKeys(e, lstDisplay)
            SearchPgKeys(e, txtTenant, txtProperty, txtUnit)
        End Sub

        ''' <summary>
        ''' True only when the tenant box holds text and at least one line matches it.
        ''' </summary>
        Public Function IfAnyTenantName() As Boolean
            Return txtTenant.Text.Trim.Length > 0 And lstDisplay.Items.Count > 0
        End Function

        ''' <summary>
        ''' Every keystroke in any of the three boxes runs a new query.
        ''' </summary>
        Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenant.TextChanged, txtProperty.TextChanged, txtUnit.TextChanged
            RefreshDisplay()
        End Sub

        Private Sub lstDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.SelectedIndexChanged
            If lstDisplay.SelectedIndex >= 0 Then RaiseEvent DisplayChanged(lstDisplay.SelectedItem.ToString)
        End Sub

        ''' <summary>
        ''' Setting the three boxes fires txt_TextChanged three times. Only the last refresh filters
        ''' on all three values, and the list then narrows to the lines of the same tenant, property
        ''' and unit.
        ''' </summary>
        Private Sub lstDisplay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.DoubleClick
            'show the Tenant Name, Property & Unit of the selected line in the search boxes
            If lstDisplay.SelectedIndex < 0 Then Exit Sub
            Dim Ch() As String = Split(lstDisplay.SelectedItem.ToString, conSeparator)
            txtTenant.Text = Ch(2)
            txtProperty.Text = Ch(0)
            txtUnit.Text = Ch(1)
        End Sub

    End Class

End Namespace
