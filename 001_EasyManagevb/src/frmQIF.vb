Option Explicit On

''' <summary>
''' Imports the transactions of a QIF file (D date, T amount, P payee, M memo, N check number,
''' L category, ^ ends each) and saves the ones marked Save? Yes as Expenses in tblLedger.
''' </summary>
Public Class frmQIF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This name only ties dt to the grid's table style through MappingName, so both must carry the
    ''' same string.
    ''' </summary>
    Private Const conTableName As String = "XXX"
    Private Const conYes As String = "Yes"
    Private Const conNo As String = "No"
    Private dt As New DataTable(conTableName)
    Private ds As New DataSet
    ''' <summary>
    ''' Index of the grid row last clicked on a cell, -1 before any click. btnSaveYesNo and
    ''' btnModify read it, and their panel appears only after a cell click has set it.
    ''' </summary>
    Private SelectedIdx As Integer = -1
    Private ts As New DataGridTableStyle

    Private Sub frmQIF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With flgMissing the columns are Save?, ExpenseDate, Property, PaidTo, ForWhat, Category,
        ' Amount, CheckNr, and there is no ID.
        MakeTableExpensesOut(dt, ts, True)
        ds.Tables.Add(dt)

        ts.MappingName = conTableName
        DataGrid1.TableStyles.Add(ts)
        DataGrid1.DataSource = ds.Tables(0)

        ' The connection stays open while the form is shown, for the lists and for DoSave, and
        ' frmQIF_Closing closes it.
        OleDbOpen()
        LoadProperties(cmboProperty, False)
        LoadCategories(cmboCategory, False)

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(DataGrid1, "Click a row to select it for Modify or Save? (Yes/No)")
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim FileLocation As New OpenFileDialog

        FileLocation.InitialDirectory = SettingGet(conKeyQifFolder)
        FileLocation.Filter = "QIF files (*.qif)|*.qif;*.QIF|All files (*.*)|*.*"
        FileLocation.Title = "Select the QIF file to import"

        If FileLocation.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' The folder is remembered, so the next Browse opens there.
        SettingPut(conKeyQifFolder, System.IO.Path.GetDirectoryName(FileLocation.FileName))
        txtQifFile.Text = FileLocation.FileName

        LoadQif(FileLocation.FileName)
    End Sub

    ''' <summary>
    ''' A row is created at the first data line of a transaction, filled as its lines are read, and
    ''' added at "^". Property and category come from the combos as they stand when the file is
    ''' loaded. A transaction with no closing "^" is never added.
    ''' </summary>
    Private Sub LoadQif(ByVal FileName As String)
        Dim sr As System.IO.StreamReader
        Dim Buf As String
        Dim Amount As Single
        Dim Memo As String = ""
        Dim QifCategory As String = ""
        Dim r As DataRow = Nothing
        Dim Skipped As Integer = 0

        Cursor = Cursors.WaitCursor
        ' Rows of any file loaded before are dropped, whether they were saved or not.
        dt.Clear()
        pnlModifySave.Visible = False

        sr = System.IO.File.OpenText(FileName)
        Do While sr.Peek <> -1
            Buf = sr.ReadLine.Trim
            ' Header lines such as !Type:Bank start with "!".
            If Buf.Length = 0 OrElse Buf.StartsWith("!") Then Continue Do

            If r Is Nothing Then
                r = dt.NewRow
                r.Item(2) = cmboProperty.Text
                r.Item(3) = ""
                r.Item(5) = ChosenCategory()
                r.Item(7) = ""
                Memo = ""
                QifCategory = ""
            End If

            ' Only the first character picks the field; a line with any other code leaves the row
            ' unchanged.
            Select Case Buf.Substring(0, 1)
                Case "D"
                    ' 1/15/2024, 1/15'24 and 1/ 5/24 are all written.
                    Buf = Buf.Substring(1).Replace("'", "/").Replace(" ", "")
                    ' Example: "D1/15'24" becomes "1/15/24", and "D1/ 5/24" becomes "1/5/24".
                    ' IsDate then decides by the current culture; a date it rejects leaves the row
                    ' without a date.
                    If IsDate(Buf) Then r.Item(1) = CDate(Buf)
                Case "T"
                    Buf = Buf.Substring(1).Replace(",", "")
                    ' A payment is negative in the file and becomes a positive Expense.
                    If IsNumeric(Buf) Then
                        ' Example: "T-1,234.56" becomes "-1234.56", which gives an Amount of
                        ' 1234.56 with Save? set to Yes. A deposit of "T500.00" gives -500 with
                        ' Save? set to No, and so does an amount of zero.
                        Amount = -CSng(Buf)
                        r.Item(6) = Amount
                        r.Item(0) = IIf(Amount > 0, conYes, conNo)
                    End If
                Case "P"
                    r.Item(3) = StringLimit(Buf.Substring(1), 55)
                Case "M"
                    Memo = Buf.Substring(1)
                Case "L"
                    QifCategory = Buf.Substring(1)
                Case "N"
                    r.Item(7) = StringLimit(Buf.Substring(1), 8)
                Case "^"
                    ' For What is the memo, else the file's own category, else the payee.
                    If Memo.Length = 0 Then Memo = QifCategory
                    ' Example: with no M line and "LRepairs", For What is "Repairs"; with neither
                    ' line, it is the payee text.
                    If Memo.Length = 0 Then Memo = r.Item(3).ToString
                    r.Item(4) = StringLimit(Memo, 55)
                    ' A row missing a date or an amount is counted in Skipped and not added.
                    ' Setting r to Nothing below makes the next line start a new row either way.
                    If IsDBNull(r.Item(1)) Or IsDBNull(r.Item(6)) Then
                        Skipped += 1
                    Else
                        dt.Rows.Add(r)
                    End If
                    r = Nothing
            End Select
        Loop
        sr.Close()

        ' A file with no transactions shows only the first warning; the count of skipped
        ' transactions is reported only when some rows were loaded.
        lblModifySave.Visible = dt.Rows.Count > 0
        SetSaveVisible()
        Cursor = Cursors.Default

        If dt.Rows.Count = 0 Then
            MsgBox("Warning: no transactions found in this file.", MsgBoxStyle.Exclamation, FileName)
        ElseIf Skipped > 0 Then
            MsgBox("Warning: " & Skipped & " transaction(s) without a valid date or amount were skipped.", MsgBoxStyle.Exclamation, FileName)
        End If
    End Sub

    Private Function ChosenCategory() As String
        ' An empty category list gives "", so the rows then have no category.
        If cmboCategory.Items.Count = 0 Then Return ""
        Return GetCategoryFrom(cmboCategory.Text)
    End Function

    Private Sub SetSaveVisible()
        ' Save needs rows to save, and also properties and categories to choose from.
        btnSave.Visible = dt.Rows.Count > 0 And _
                          cmboProperty.Items.Count > 0 And _
                          cmboCategory.Items.Count > 0
    End Sub

    Private Sub btnSetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetAll.Click
        Dim r As DataRow

        ' Overwrites the property and category of every row, including values changed by Modify.
        For Each r In dt.Rows
            r.Item(2) = cmboProperty.Text
            r.Item(5) = ChosenCategory()
        Next
        DataGrid1.Refresh()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub

    ''' <summary>
    ''' Each Yes row is inserted with its own command and then deleted from the list, so a second
    ''' Save cannot insert it again. Rows marked No stay for a later change or Save.
    ''' </summary>
    Private Sub DoSave()
        Dim strSQL As String
        Dim r As DataRow
        Dim Saved As Integer = 0

        btnSave.Visible = False
        Cursor = Cursors.WaitCursor

        ' Select hands back the rows in file order as an array of their own, so saved rows can be
        ' deleted on the way.
        For Each r In dt.Select()
            If r.Item(0).ToString = conYes Then
                ' The arguments go in this order: amount, property, paid to, date (as a short date
                ' string), category, for what, check number.
                strSQL = tblLedgerInsert(CStr(r.Item(6)), r.Item(2).ToString, _
                                          r.Item(3).ToString, CDate(r.Item(1)).ToShortDateString, _
                                          r.Item(5).ToString, _
                                          r.Item(4).ToString, _
                                          r.Item(7).ToString)
                DbCmd.CommandText = strSQL
                DbCmd.ExecuteNonQuery()
                r.Delete()
                Saved += 1
            End If
        Next
        ' Removes the rows deleted above from dt.Rows, so the Count checks below see only the rows
        ' left.
        dt.AcceptChanges()

        pnlModifySave.Visible = False
        lblModifySave.Visible = dt.Rows.Count > 0
        SetSaveVisible()
        Cursor = Cursors.Default

        MsgBox(Saved & " Expense(s) saved.", MsgBoxStyle.Information, txtQifFile.Text)
        btnExit.Focus()
    End Sub

    Private Sub frmQIF_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        OleDbClose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' WinForms raises Click before MouseUp, so this hides the panel and DataGrid1_MouseUp shows it
    ''' again only when the click landed on a cell.
    ''' </summary>
    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        pnlModifySave.Visible = False
    End Sub

    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Dim hti As DataGrid.HitTestInfo = DataGrid1.HitTest(e.X, e.Y)

        If hti.Type <> DataGrid.HitTestType.Cell Then Exit Sub

        ' The grid row number is used directly as an index into dt.Rows by btnSaveYesNo and
        ' btnModify.
        SelectedIdx = hti.Row
        If SelectedIdx > -1 Then DataGrid1.Select(SelectedIdx)

        pnlModifySave.Visible = True
    End Sub

    Private Sub btnSaveYesNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveYesNo.Click
        Dim r As DataRow = dt.Rows(SelectedIdx)

        ' Toggles the row between Yes and No; any other text becomes Yes.
        r.Item(0) = IIf(r.Item(0).ToString = conYes, conNo, conYes)
        DataGrid1.Refresh()
        pnlModifySave.Visible = False
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Dim frmTheModify As New frmModifyExpenses
        Dim r As DataRow = dt.Rows(SelectedIdx)

        frmTheModify.ExpenseDate = FmtDate(CStr(r.Item(1)))
        frmTheModify.Prop = r.Item(2).ToString
        frmTheModify.PaidTo = r.Item(3).ToString
        frmTheModify.ForWhat = r.Item(4).ToString
        frmTheModify.Category = r.Item(5).ToString
        frmTheModify.Amount = CStr(r.Item(6))
        frmTheModify.CheckNr = r.Item(7).ToString

        ' The row is saved to tblLedger only by Save; Modify and Delete change the list.
        frmTheModify.flgSkipDatabase = True
        ' The dialog reports its outcome through flgDelete and flgReloadGrid; with neither set,
        ' the row stays as it was.
        frmTheModify.ShowDialog()

        If frmTheModify.flgDelete Then
            r.Delete()
            dt.AcceptChanges()
            lblModifySave.Visible = dt.Rows.Count > 0
            SetSaveVisible()
        ElseIf frmTheModify.flgReloadGrid Then
            ' The edited date and amount come back as text and are converted to the column types
            ' with CDate and CSng.
            r.Item(1) = CDate(frmTheModify.ExpenseDate)
            r.Item(2) = frmTheModify.Prop
            r.Item(3) = frmTheModify.PaidTo
            r.Item(4) = frmTheModify.ForWhat
            r.Item(5) = frmTheModify.Category
            r.Item(6) = CSng(frmTheModify.Amount)
            r.Item(7) = frmTheModify.CheckNr
        End If

        pnlModifySave.Visible = False
    End Sub

    Private Sub frmQIF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F5 works only while Save is shown. The focus is moved to btnSave before saving.
        If e.KeyCode = Keys.F5 And btnSave.Visible Then
            btnSave.Focus()
            DoSave()
        End If
    End Sub
End Class
