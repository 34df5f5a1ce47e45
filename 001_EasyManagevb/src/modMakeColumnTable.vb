''' <summary>
''' Defines the expense and rent grid layouts. The Out routines add typed DataColumns to a DataTable
''' and matching DataGridTableStyle column styles, while the In routines add only the styles, for a
''' table built elsewhere. Styles find their data through MappingName, so each style's name must
''' match a column name exactly. flgMissing must be passed the same way to both expense helpers so
''' that the optional Save? column lines up between table and grid.
''' </summary>
Module modMakeColumnTable
    Private Const conSystemBoolean As String = "System.Boolean"
    Private Const conSystemDate As String = "System.DateTime"
    Private Const conSystemInt32 As String = "System.Int32"
    Private Const conSystemSingle As String = "System.Single"
    Private Const conSystemString As String = "System.String"

    ''' <summary>
    ''' Name of the extra leading column that is added to both the expense table and its style when
    ''' flgMissing is set.
    ''' </summary>
    Private Const conExpenseSave As String = "Save?"

#Region "Expense Table"
    Public Sub MakeTableExpensesIn(ByRef ts As DataGridTableStyle, ByVal flgMissing As Boolean)
        ExpenseMakeColumnStyles(ts, flgMissing)
    End Sub

    Public Sub MakeTableExpensesOut(ByRef dt As DataTable, ByRef ts As DataGridTableStyle, ByVal flgMissing As Boolean)
        ExpenseMakeBaseColumns(dt, flgMissing)
        ExpenseMakeColumnStyles(ts, flgMissing)
    End Sub
#End Region


#Region "Rent Table"
    Public Sub MakeTableRentsIn(ByRef ts As DataGridTableStyle)
        RentMakeColumnStyles(ts)
    End Sub

    Public Sub MakeTableRentsOut(ByRef dt As DataTable, ByRef ts As DataGridTableStyle)
        RentMakeBaseColumns(dt)
        RentMakeColumnStyles(ts)
    End Sub
#End Region


#Region "Expense Table Methods"
    Private Sub ExpenseMakeBaseColumns(ByRef dt As DataTable, ByRef flgMissing As Boolean)
        Dim dpk(0) As DataColumn

        ' With flgMissing the table starts with a string Save? column and gets no ID key;
        ' otherwise ID is added last as an Int32 primary key.
        If flgMissing Then dt.Columns.Add(MakeColumnBase(conExpenseSave))
        dt.Columns.Add(MakeColumnBase("ExpenseDate", conSystemDate))
        dt.Columns.Add(MakeColumnBase("Property"))
        dt.Columns.Add(MakeColumnBase("PaidTo"))
        dt.Columns.Add(MakeColumnBase("ForWhat"))
        dt.Columns.Add(MakeColumnBase("Category"))
        dt.Columns.Add(MakeColumnBase("Amount", conSystemSingle))
        dt.Columns.Add(MakeColumnBase("CheckNr"))
        If Not flgMissing Then
            dpk(0) = MakeColumnBase("ID", conSystemInt32)
            dt.Columns.Add(dpk(0))
            ' PrimaryKey takes an array, so the single ID column is wrapped in the one-element
            ' dpk.
            dt.PrimaryKey = dpk
        End If
    End Sub

    ''' <summary>
    ''' Column order follows ExpenseMakeBaseColumns; ID gets no style here, so the grid does not
    ''' show it even when the table has it.
    ''' </summary>
    Private Sub ExpenseMakeColumnStyles(ByRef ts As DataGridTableStyle, ByRef flgMissing As Boolean)
        If flgMissing Then ts.GridColumnStyles.Add(MakeColumnStyle(conExpenseSave, 65, HorizontalAlignment.Center, ""))
        ts.GridColumnStyles.Add(MakeColumnStyle("ExpenseDate", 75, HorizontalAlignment.Center, ""))
        ts.GridColumnStyles.Add(MakeColumnStyle("Property", 100, HorizontalAlignment.Left, ""))
        ' PaidTo and CheckNr use NulTextBoxColumn so that DBNull cells show as blank.
        ts.GridColumnStyles.Add(MakeNulColumnStyle("PaidTo", 140, HorizontalAlignment.Left))
        ts.GridColumnStyles.Add(MakeColumnStyle("ForWhat", 140, HorizontalAlignment.Left, ""))
        ts.GridColumnStyles.Add(MakeColumnStyle("Category", 50, HorizontalAlignment.Center, ""))
        ' Amount is shown in strFmtSingle, so 1234.5 appears as 1,234.50, and because it is
        ' right-aligned its header gets a trailing dot.
        ts.GridColumnStyles.Add(MakeColumnStyle("Amount", 75, HorizontalAlignment.Right, strFmtSingle))
        ts.GridColumnStyles.Add(MakeNulColumnStyle("CheckNr", 75, HorizontalAlignment.Center))
    End Sub
#End Region


#Region "Rent Table Methods"
    Private Sub RentMakeBaseColumns(ByRef dt As DataTable)
        Dim dpk(0) As DataColumn

        dt.Columns.Add(MakeColumnBase("Property"))
        dt.Columns.Add(MakeColumnBase("Unit"))
        dt.Columns.Add(MakeColumnBase("Tenant"))
        dt.Columns.Add(MakeColumnBase("ByCheck", conSystemBoolean))
        dt.Columns.Add(MakeColumnBase("PaidDate", conSystemDate))
        dt.Columns.Add(MakeColumnBase("Amount", conSystemSingle))
        dt.Columns.Add(MakeColumnBase("PaidBy"))
        dt.Columns.Add(MakeColumnBase("PaidFor"))
        dpk(0) = MakeColumnBase("ID", conSystemInt32)
        dt.Columns.Add(dpk(0))
        ' This is the same single-column ID key as in the expense table, but rent tables always
        ' have it.
        dt.PrimaryKey = dpk
    End Sub

    Private Sub RentMakeColumnStyles(ByRef ts As DataGridTableStyle)
        ts.GridColumnStyles.Add(MakeColumnStyle("Property", 100, HorizontalAlignment.Left, ""))
        ts.GridColumnStyles.Add(MakeColumnStyle("Unit", 75, HorizontalAlignment.Left, ""))
        ts.GridColumnStyles.Add(MakeColumnStyle("Tenant", 140, HorizontalAlignment.Left, ""))
        ' ByCheck holds Boolean values shown as Check or Cash by BoolCashCheckColumn, while
        ' PaidFor text is split with a slash by PaidForTextBoxColumn.
        ts.GridColumnStyles.Add(MakeCashCheckColumnStyle("ByCheck", 50))
        ts.GridColumnStyles.Add(MakeColumnStyle("PaidDate", 75, HorizontalAlignment.Center, ""))
        ts.GridColumnStyles.Add(MakeColumnStyle("Amount", 60, HorizontalAlignment.Right, strFmtSingle))
        ts.GridColumnStyles.Add(MakeColumnStyle("PaidBy", 140, HorizontalAlignment.Left, ""))
        ts.GridColumnStyles.Add(MakePaidForColumnStyle("PaidFor", 70))
        ' Unlike the expense grid, the rent grid shows ID as a column.
        ts.GridColumnStyles.Add(MakeColumnStyle("ID", 50, HorizontalAlignment.Right, ""))
    End Sub
#End Region

#Region "Column Bases"
    ''' <summary>
    ''' Header and mapping are both the raw column name, and the NulTextBoxColumn class shows DBNull
    ''' as empty text.
    ''' </summary>
    Private Function MakeNulColumnStyle(ByVal ColumnName As String, ByVal Width As Short, ByVal Align As HorizontalAlignment) As DataGridTextBoxColumn
        Dim style As New NulTextBoxColumn
        style.HeaderText = ColumnName
        style.MappingName = ColumnName
        style.Width = Width
        style.Alignment = Align
        Return style
    End Function

    Private Function MakeCashCheckColumnStyle(ByVal ColumnName As String, ByVal Width As Short) As DataGridTextBoxColumn
        Dim style As New BoolCashCheckColumn
        style.HeaderText = ColumnName
        style.MappingName = ColumnName
        style.Width = Width
        style.Alignment = HorizontalAlignment.Center
        Return style
    End Function

    Private Function MakePaidForColumnStyle(ByVal ColumnName As String, ByVal Width As Short) As DataGridTextBoxColumn
        Dim style As New PaidForTextBoxColumn
        style.HeaderText = ColumnName
        style.MappingName = ColumnName
        style.Width = Width
        style.Alignment = HorizontalAlignment.Center
        Return style
    End Function

    Private Function MakeColumnStyle(ByVal ColumnName As String, ByVal Width As Short, ByVal Align As HorizontalAlignment, _
                                     ByVal Fmt As String) As DataGridTextBoxColumn
        Dim style As New DataGridTextBoxColumn
        style.MappingName = ColumnName
        ' Right-aligned headers get a dot appended, so "Amount" becomes "Amount."; MappingName was
        ' set first, so it keeps the real column name.
        If Align = HorizontalAlignment.Right Then ColumnName = ColumnName & "."
        style.HeaderText = ColumnName
        style.Width = Width
        style.Alignment = Align
        ' An empty Fmt leaves the column's default format in place.
        If Fmt.Length > 0 Then style.Format = Fmt
        Return style
    End Function

    Private Function MakeColumnBase(ByVal ColumnName As String, Optional ByVal DataType As String = conSystemString) As DataColumn
        Dim dc As New DataColumn
        dc.ColumnName = ColumnName
        ' DataType is resolved by name through Type.GetType, so the constants must be full names
        ' such as System.Int32; the default gives a string column.
        dc.DataType = System.Type.GetType(DataType)
        Return dc
    End Function
#End Region

End Module
