' Filters tenant records by name, property, unit, amounts and dates, then exports the matching
' rows either to a CSV file in the application folder or, through ExportMdb, to a table. DoSave
' first validates the date and amount inputs. It then builds a WHERE clause with
' clsTableBuilderWhere, opens a reader through ExportMdbPrep, writes the rows, and shows the count
' and location. The OleDb connection is opened on Load and closed on Closing, so DoSave runs while
' it is open. The After/Before radio buttons set one comparison operator that every date filter
' shares.
Option Explicit On 

Imports System.Data.OleDb
Public Class frmExport
  Inherits System.Windows.Forms.Form
  ''' <summary>
  ''' Tooltip texts for the filter inputs.
  ''' </summary>
  Private Const conAmount As String = "Amount greater than or equal to entered"
  Private Const conEnterFirstPart As String = "Enter first part of "
  Private Const conTenant As String = "Enter first part of Name"
  Private Const conProperty As String = "Enter first part of Property"
  Private Const conUnit As String = "Enter first part of Unit"
  Private Const conDate As String = " Date entered"
  Private Const conDateAfter As String = "After Date entered"
  Private Const conDateBefore As String = "Before Date entered"

  Private Sub frmExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Puts btnEnter at the same height as btnExit.
    btnEnter.Top = btnExit.Top

    Me.Text = ClickedFunctionText

    OleDbOpen()

    ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
    ToolTip1.SetToolTip(btnSave, "Click to Save")
    ToolTip1.SetToolTip(txtTenantLast, conTenant)
    ToolTip1.SetToolTip(txtTenantFirst, conTenant)
    ToolTip1.SetToolTip(txtProperty, conProperty)
    ToolTip1.SetToolTip(txtUnit, conUnit)
    ToolTip1.SetToolTip(txtLateFee, conAmount)
    ToolTip1.SetToolTip(txtSecurityDeposit, conAmount)
    ToolTip1.SetToolTip(txtPastDue, conAmount)
    ToolTip1.SetToolTip(rbAfter, BeforeAfterTooltip(False))
    ToolTip1.SetToolTip(rbBefore, BeforeAfterTooltip(True))

  End Sub
  Private Function BeforeAfterTooltip(ByVal flgBefore As Boolean) As String
    ' IIf returns Object, hence the CStr. For example, True gives "Records returned for BEFORE
    ' date(s) entered below".
    Return CStr("Records returned for " & IIf(flgBefore, "BEFORE", "AFTER") & " date(s) entered below")
  End Function
  Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
    ' Acts like pressing Tab, moving focus to the next control.
    SendKeys.Send("{tab}")
  End Sub

  Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()
  End Sub

  Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    ' Closes the connection opened in frmExport_Load.
    OleDbClose()
  End Sub

  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
    DoSave()
  End Sub
  Private Sub DoSave()
    Dim tbWhere As New clsTableBuilderWhere
    Dim CsvPath As String
    Dim sValue As String
    Dim BofA As String
    Dim rdr As OleDbDataReader
    Dim CurrentRow As Short
    Dim Icols As Short
    ' Bound 4 gives five slots, indices 0 to 4, one per date getter.
    Dim ucDates(4) As ucDateGetter.ucDateGetter

    ucDates(0) = ucMovedIn
    ucDates(1) = ucMovedOut
    ucDates(2) = ucLeaseExpire
    ucDates(3) = ucLastRaise
    ucDates(4) = ucSmokeDate
    ' When either validation call returns True, nothing is exported and no filter is built.
    If TryAgainDateBuf(True, ucDates) Then
      Exit Sub
    End If
    If TryAgainAmountBuf(True, txtLateFee, txtSecurityDeposit, txtPastDue) Then
      Exit Sub
    End If

    ' A single operator is used for all five dates. It is inclusive: ">=" when After is checked,
    ' otherwise "<=".
    BofA = CStr(IIf(rbAfter.Checked, ">=", "<="))

    ' Each name box is tested against four tenant columns inside an OR group, so any one of them
    ' can match.
    If txtTenantLast.Text.Length > 0 Then
      AddItemOr(tbWhere, "Last", txtTenantLast.Text)
    End If
    If txtTenantFirst.Text.Length > 0 Then
      AddItemOr(tbWhere, "First", txtTenantFirst.Text)
    End If

    If txtProperty.Text.Length > 0 Then
      ' The text goes through LikeWildRight and is compared with Like.
      tbWhere.StringLiteral("Property", LikeWildRight(txtProperty.Text), " Like ")
    End If

    If txtUnit.Text.Length > 0 Then
      tbWhere.StringLiteral("Unit", LikeWildRight(txtUnit.Text), " Like ")
    End If

    If txtLateFee.Text.Length > 0 Then
      ' Amount filters keep rows whose value is at least the entered number.
      tbWhere.NumberLiteral("LateFee", txtLateFee.Text, ">=")
    End If
    If txtSecurityDeposit.Text.Length > 0 Then
      tbWhere.NumberLiteral("SecurityDeposit", txtSecurityDeposit.Text, ">=")
    End If
    If txtPastDue.Text.Length > 0 Then
      tbWhere.NumberLiteral("PastDue", txtPastDue.Text, ">=")
    End If

    If ucMovedIn.strDate.Length > 0 Then
      tbWhere.DateLiteral("MovedIn", ucMovedIn.strDate, BofA)
    End If
    If ucMovedOut.strDate.Length > 0 Then
      tbWhere.DateLiteral("MovedOut", ucMovedOut.strDate, BofA)
    End If

    If ucLeaseExpire.strDate.Length > 0 Then
      tbWhere.DateLiteral("LeaseExpire", ucLeaseExpire.strDate, BofA)
    End If
    If ucLastRaise.strDate.Length > 0 Then
      tbWhere.DateLiteral("LastRaise", ucLastRaise.strDate, BofA)
    End If
    If ucSmokeDate.strDate.Length > 0 Then
      tbWhere.DateLiteral("SmokeDate", ucSmokeDate.strDate, BofA)
    End If

    ' Set before the reader opens, so it is True even when no rows match.
    flgDidExport = True

    rdr = ExportMdbPrep(tbWhere.ToString)

    If rbCSV.Checked Then
      ' The file name is fixed, and OpenMode.Output replaces any earlier export on each save.
      CsvPath = System.AppDomain.CurrentDomain.BaseDirectory & "EMexport.csv"
      FileOpen(1, CsvPath, OpenMode.Output)
      While rdr.Read
        ' Column names go out only before the first data row, so a query with no matches leaves
        ' the file empty, without even a header.
        If CurrentRow = 0 Then
          For Icols = 0 To CShort(rdr.FieldCount - 1)
            If Icols <> 0 Then Print(1, ",")
            Print(1, rdr.GetName(Icols))
          Next
          PrintLine(1)
        End If
        For Icols = 0 To CShort(rdr.FieldCount - 1)
          If Icols <> 0 Then Print(1, ",")
          ' A value holding a comma, quote or line break is quoted, its quotes doubled.
          sValue = rdr.Item(Icols).ToString
          ' For example, a,b is written as "a,b", and He said "hi" is written as "He said ""hi""".
          If sValue.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then sValue = """" & sValue.Replace("""", """""") & """"
          Print(1, sValue)
        Next
        PrintLine(1)
        ' Counts data lines only; the header is not included.
        CurrentRow += 1S
      End While
      FileClose(1)
      boxLocation.Text = CsvPath

    Else
      boxTable.Text = "tblExport"
      ' ExportMdb receives the reader and the row counter, and its return value is shown as the
      ' location.
      boxLocation.Text = ExportMdb(rdr, CurrentRow)

    End If
    boxCount.Text = CStr(CurrentRow)
    ' The reader is closed after either export branch.
    rdr.Close()
    btnExit.Focus()
  End Sub
  Private Sub rbAcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAcess.Click
    SetBoxes("Rows Found", True)
  End Sub
  Private Sub rbCSV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCSV.Click
    SetBoxes("Lines Written", False)
  End Sub
  ''' <summary>
  ''' Switching format clears the last results. Panel2 is shown only for the table export, which is
  ''' the branch that fills boxTable.
  ''' </summary>
  Private Sub SetBoxes(ByVal CountLabel As String, ByVal PanelBool As Boolean)
    lblCount.Text = CountLabel
    Panel2.Visible = PanelBool
    boxCount.Text = ""
    boxTable.Text = ""
    boxLocation.Text = ""
  End Sub
  Private Sub frmExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    If e.KeyCode = Windows.Forms.Keys.F5 Then
      ' Moving focus first raises Leave on the box being edited, so its LeaveSingle handling runs
      ' before the save.
      btnSave.Focus()
      DoSave()
    End If
    If e.KeyCode = Keys.F1 Then
      DoF1("5", 5)
    End If
  End Sub
  ''' <summary>
  ''' For example, sss "Last" tests TenantLast_1 through TenantLast_4 in one OR group.
  ''' </summary>
  Private Sub AddItemOr(ByRef tbWhere As clsTableBuilderWhere, ByVal sss As String, ByVal txt As String)
    Dim LikeString As String
    LikeString = LikeWildRight(txt)
    Dim LikeCriteria As String = " Like "
    tbWhere.OrStart()
    tbWhere.StringLiteral(BuildItemName(sss, "1"), LikeString, LikeCriteria)
    tbWhere.StringLiteral(BuildItemName(sss, "2"), LikeString, LikeCriteria)
    tbWhere.StringLiteral(BuildItemName(sss, "3"), LikeString, LikeCriteria)
    tbWhere.StringLiteral(BuildItemName(sss, "4"), LikeString, LikeCriteria)
    tbWhere.OrEnd()
  End Sub
  Private Function BuildItemName(ByVal sss As String, ByVal Nr As String) As String
    Return "Tenant" & sss & "_" & Nr
  End Function

  Private Sub txtRent_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecurityDeposit.Enter, txtPastDue.Enter, txtLateFee.Enter
    Dim txtNumber As TextBox = CType(sender, TextBox)
    ' On entry, the box's text is reformatted with FmtNumber.
    txtNumber.Text = FmtNumber(txtNumber.Text)
  End Sub
  Private Sub txtRent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecurityDeposit.Leave, txtPastDue.Leave, txtLateFee.Leave
    ' sender is Object, so .Text is resolved late, at run time.
    LeaveSingle(sender.Text)
  End Sub

  Private Sub rbAfter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAfter.CheckedChanged
    Dim BA As Char
    Dim IsBeforeOrAfter As String
    ' Keeps the five date labels and their tooltips in step with the chosen direction.
    If rbAfter.Checked Then
      BA = ">"c
      IsBeforeOrAfter = conDateAfter
    Else
      BA = "<"c
      IsBeforeOrAfter = conDateBefore
    End If
    lblMovedIn.Text = "Moved IN " & BA
    lblMovedOut.Text = "Moved Out " & BA
    lblLeaseExpire.Text = "Lease Expire " & BA
    lblLastRaise.Text = "Last Raise " & BA
    lblSmokeDate.Text = "Smoke Date " & BA

    ucMovedIn.SetTT(IsBeforeOrAfter)
    ucMovedOut.SetTT(IsBeforeOrAfter)
    ucLeaseExpire.SetTT(IsBeforeOrAfter)
    ucLastRaise.SetTT(IsBeforeOrAfter)
    ucSmokeDate.SetTT(IsBeforeOrAfter)

  End Sub
End Class
