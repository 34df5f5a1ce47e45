' Lets the user filter expense rows from the ledger table by property, category, payee, check
' number and an inclusive date range, and shows the matches in a grid. Load sets up the grid
' style, the filter controls and the adapter's command, then sets flgAllowLoad so that later
' filter changes may query. Every filter change calls LoadGrid, which builds the SQL and refills
' the one shared table. A cell click stores the row in SelectedIdx, and Modify copies that row
' into a modal dialog, reloading only if the dialog asks. The connection is opened in Load and
' closed in Closing.
Imports System.Data.OleDb

Public Class frmReviseExpenses
    Inherits System.Windows.Forms.Form

    Private Const conTableName As String = "tblLedger"

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region


    ''' <summary>
    ''' da, ds and dt are filled again on each LoadGrid; dt is the table named conTableName, which
    ''' the grid style and the adapter fill both use.
    ''' </summary>
    Private da As New OleDbDataAdapter
    Private ds As New DataSet
    Private dt As New DataTable(conTableName)

    ''' <summary>
    ''' Blocks LoadGrid until Load has set da.SelectCommand, because filling the combo boxes may
    ''' raise the change events that call LoadGrid.
    ''' </summary>
    Private flgAllowLoad As Boolean = False
    ''' <summary>
    ''' Holds the grid row last clicked; -1 means no row has been clicked yet.
    ''' </summary>
    Private SelectedIdx As Integer = -1

    Private ts As New DataGridTableStyle

    Private Sub frmReviseExpenses_Load _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ' Puts the Enter button level with Exit; its click only sends Tab, which moves focus to
        ' the next control.
        btnEnter.Top = btnExit.Top

        OleDbOpen()

        modMakeColumnTable.MakeTableExpensesIn(ts, False)
        ds.Tables.Add(dt)

        ts.MappingName = conTableName
        DataGrid1.TableStyles.Add(ts)
        DataGrid1.DataSource = ds.Tables(0)

        LoadProperties(cmboProperty, True)
        LoadCategories(cmboCategory, True)

        ' Both dates start as today, so the first load shows only today's expenses.
        ucDateTo.strDate = Now.ToShortDateString
        ucDateFrom.strDate = ucDateTo.strDate

        da.SelectCommand = DbCmd

        flgAllowLoad = True

        LoadGrid()

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnModify, "Click to Modify/Delete")
        ToolTip1.SetToolTip(DataGrid1, _
            "Click a row to select it for Modify or Delete")

    End Sub

    Private Sub btnExit_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub btnEnter_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnEnter.Click

        System.Windows.Forms.SendKeys.Send("{tab}")

    End Sub

    Private Sub LoadGrid()

        Dim strSQL As String
        Dim oTableBuilderOrderBy As New clsTableBuilderOrderBy
        Dim oTableBuilderSelect As New clsTableBuilderSelect
        Dim oTableBuilderWhere As New clsTableBuilderWhere

        ' ds.Clear runs before the date check, so if TryAgainDateBuf returns True the grid is left
        ' empty rather than stale.
        If flgAllowLoad = False Then Exit Sub
        ds.Clear()
        If TryAgainDateBuf _
            (False, ucDateFrom, ucDateTo) Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        If SelectedIdx <> -1 Then
            DataGrid1.CurrentRowIndex = 0
        End If

        ' SelectedIndex 0, or -1 when nothing is chosen, adds no condition, so only entries after
        ' the first narrow the rows.
        If cmboProperty.SelectedIndex > 0 Then
            oTableBuilderWhere.StringLiteral _
                ("Property", cmboProperty.Text, "=")
        End If

        If cmboCategory.SelectedIndex > 0 Then
            oTableBuilderWhere.StringLiteral _
                ("Category", GetCategoryFrom(cmboCategory.Text), "=")
        End If

        ' The text is passed through LikeWildBoth and compared with Like, so a partial payee or
        ' check number is enough.
        If txtPaidTo.Text.Length > 0 Then
            oTableBuilderWhere.StringLiteral _
                ("PaidTo", LikeWildBoth(txtPaidTo.Text), " Like ")
        End If

        If txtCheckNr.Text.Length > 0 Then
            oTableBuilderWhere.StringLiteral _
                ("CheckNr", LikeWildBoth(txtCheckNr.Text), " Like ")
        End If

        ' Both bounds are always applied and both include their own day, so From equal to To
        ' selects one day.
        oTableBuilderWhere.DateLiteral _
            ("ExpenseDate", ucDateFrom.strDate, ">=")
        oTableBuilderWhere.DateLiteral _
            ("ExpenseDate", ucDateTo.strDate, "<=")

        oTableBuilderOrderBy.AddField("Property")
        oTableBuilderOrderBy.AddField("PaidTo")

        oTableBuilderSelect.AddField("*")

        ' The query is the select part, then the where part, then ordering by Property and then
        ' PaidTo.
        strSQL = oTableBuilderSelect.ToString(conTableName) _
               & oTableBuilderWhere.ToString _
               & oTableBuilderOrderBy.ToString

        DbCmd.CommandText = strSQL

        da.Fill(ds, conTableName)
        ' Mono's read-only DataGrid shows no rows that come after its binding, so it is bound anew.
        DataGrid1.DataSource = Nothing
        DataGrid1.DataSource = ds.Tables(0)

        boxRecords.Text = CStr(dt.Rows.Count)

        ' Hides Modify after each reload, so an old SelectedIdx can't be used until a row is
        ' clicked again.
        btnModify.Visible = False
        lblModifyDelete.Visible = dt.Rows.Count > 0

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub DataGrid1_MouseUp _
        (ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles DataGrid1.MouseUp

        Dim hti As DataGrid.HitTestInfo
        hti = DataGrid1.HitTest(e.X, e.Y)

        ' Clicks on headers, borders or empty space don't change the selection.
        If hti.Type <> DataGrid.HitTestType.Cell Then Exit Sub
        SelectedIdx = hti.Row

        SelectRow()

        btnModify.Visible = True

    End Sub

    Private Sub frm_Closing _
       (ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing

        OleDbClose()
    End Sub

    Private Sub btnModify_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnModify.Click

        Dim frmTheModify As New frmModifyExpenses

        With DataGrid1

            ' Grid columns follow the table style: 0 date, 1 property, 2 payee, 3 purpose, 4
            ' category, 5 amount, 6 check number.
            frmTheModify.Amount _
                = CStr(.Item(SelectedIdx, 5))
            frmTheModify.Prop _
                = CStr(.Item(SelectedIdx, 1))

            ' PaidTo and CheckNr use ToString because CStr throws on a DBNull value, while
            ' ToString gives an empty string.
            frmTheModify.PaidTo _
                = .Item(SelectedIdx, 2).ToString
            frmTheModify.ExpenseDate _
                = FmtDate(CStr(.Item(SelectedIdx, 0)))
            frmTheModify.Category _
                = CStr(.Item(SelectedIdx, 4))
            frmTheModify.ForWhat _
                = CStr(.Item(SelectedIdx, 3))
            frmTheModify.CheckNr _
                = .Item(SelectedIdx, 6).ToString

            ' Id has no grid column, so it is read from the table's view, whose rows are in the
            ' order the grid shows them, also after a click on a column header sorts it.
            frmTheModify.Id _
                = CInt(ds.Tables(0).DefaultView(SelectedIdx).Item(7))

        End With

        frmTheModify.flgSkipDatabase = False
        frmTheModify.ShowDialog()

        ' The grid is queried again only when the dialog sets flgReloadGrid.
        If frmTheModify.flgReloadGrid Then
            LoadGrid()
        End If

    End Sub

    ''' <summary>
    ''' Every keystroke in either text box reloads the grid.
    ''' </summary>
    Private Sub cmbo_SelectedIndexChanged _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmboProperty.SelectedIndexChanged, _
                cmboCategory.SelectedIndexChanged, _
                txtPaidTo.TextChanged, _
                txtCheckNr.TextChanged

        LoadGrid()

    End Sub

    Private Sub uc_Leave _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ucDateFrom.Leave, ucDateTo.Leave

        LoadGrid()

    End Sub

    Private Sub SelectRow()
        If SelectedIdx > -1 Then
            DataGrid1.Select(SelectedIdx)
        End If
    End Sub

    Private Sub frmReviseExpenses_KeyDown _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles MyBase.KeyDown
        ' Only F1 is handled here.
        If e.KeyCode = Keys.F1 Then
            DoF1("2", 1)
        End If
    End Sub

End Class
