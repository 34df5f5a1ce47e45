' Lets the user pick a property and unit from a tree, then edit either that unit's notes or its
' smoke detector date. The flgNotes field picks the mode. Load opens the database connection and
' passes the tree to LoadTreeview. Selecting a unit node calls LoadMemo, which reads the unit's
' row and tenant names and records its ID. Any edit shows Save and Ignore. DoSave writes only the
' current mode's column back to tblPropertyUnits by that ID, and RevertStuff then disables
' editing. The connection stays open until the form closes.
Option Explicit On

Imports System.ComponentModel
Imports System.Data.OleDb
Imports EasyManage.vb.modEnums
Imports EasyManage.vb.modMain

Public Class frmUnit
  ''' <summary>
  ''' Must be set before the form loads: True edits the Misc notes column and False edits SmokeDate.
  ''' It also picks the F1 help topic.
  ''' </summary>
  Public flgNotes As Boolean
  ''' <summary>
  ''' Row ID of the loaded unit, used as the WHERE key in DoSave; 0 when no row was found.
  ''' </summary>
  Private ID As Integer
  '================================================================================================================
  Private Sub frmUnit_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles MyBase.Load

    ' Locate and open the Access database.

    OleDbOpen()
    Dim strNote As String = "Notes"
    ' In smoke date mode the notes panel is hidden and the names and smoke panels move up into its
    ' place. For example, a tree Top of 10 and a label Top of 4 give pnlNames.Top 6, and
    ' pnlSmoke.Top 206.
    If Not flgNotes Then
      pnlNotes.Visible = False
      pnlNames.Top = TreeView1.Top - lblTenant_1.Top
      pnlSmoke.Top = pnlNames.Top + 200
      pnlSmoke.Visible = True
      strNote = "Smoke Detector Date"
      ucSmokeDate.TurnOffLeaveCheck = True
    End If
    Me.Text = "Property / Unit " & strNote
    LoadTreeview(TreeView1)
    ' This runs after the mode branch: in smoke date mode pnlSmoke is hidden when the tree has no
    ' nodes, and in notes mode it stays hidden.
    pnlSmoke.Visible = Not flgNotes AndAlso TreeView1.Nodes.Count > 0
    ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
    ToolTip1.SetToolTip(btnSave, "Click to Save")
    ToolTip1.SetToolTip(btnIgnore, "Click to Ignore")
    ToolTip1.SetToolTip(TreeView1, "Double Click Property to show Units, Click Unit to show details")
    ToolTip1.SetToolTip(lblTenant_1, "Shows Tenant names in selected Property &&& Unit")
    ToolTip1.SetToolTip(lblTenant_2, "Shows Tenant names in selected Property &&& Unit")
    ToolTip1.SetToolTip(lblTenant_3, "Shows Tenant names in selected Property &&& Unit")
    ToolTip1.SetToolTip(lblTenant_4, "Shows Tenant names in selected Property &&& Unit")
  End Sub
  '================================================================================================================
  Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) _
                                                                Handles Me.Closing
    ' Closes the connection opened in Load, whether the form is closed by btnExit or otherwise.
    OleDbClose()
  End Sub
  '================================================================================================================
  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                       Handles btnExit.Click
    Me.Close()
  End Sub
  '================================================================================================================
  Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) _
                                               Handles TreeView1.AfterSelect
    ' A node with no parent is a property, so editing is disabled and the boxes are cleared. A
    ' child node is a unit, and its parent's text names the property.
    If e.Node.Parent Is Nothing Then
      txtMemo.Enabled = False
      pnlSmoke.Enabled = False
      ClearBoxes()
    Else
      LoadMemo(e.Node.Parent.Text, e.Node.Text)
    End If
    ' Hidden after LoadMemo because setting txtMemo.Text there raises TextChanged, which shows
    ' these buttons.
    btnSave.Visible = False
    btnIgnore.Visible = False
  End Sub
  '================================================================================================================
  Private Sub LoadMemo(ByVal strProperty As String, ByVal strUnit As String)
    ' Create SQL query.
    Dim strSql As String

    Dim DTSelect As New clsTableBuilderSelect
    DTSelect.AddField("*")
    ' Selects every column of qryUnitTenants for this property and unit. The reads below depend on
    ' its column order: memo, ID, four pairs of name parts, then the smoke date.
    strSql = DTSelect.ToString("qryUnitTenants") _
           & WherePropertyUnit(strProperty, strUnit)
    DbCmd.CommandText = strSql

    ' Execute the query and check the records coming back as data.
    Dim DbDReader As OleDbDataReader = DbCmd.ExecuteReader()
    ' Cleared first, so a unit with no matching row shows empty fields and keeps ID at 0. Only the
    ' first row returned is read.
    ClearBoxes()
    ID = 0
    If DbDReader.Read Then
      txtMemo.Text = DbDReader(0).ToString
      ID = CInt(DbDReader(1).ToString)
      lblTenant_1.Text = GetFullNameSpace(DbDReader(2).ToString, DbDReader(3).ToString)
      lblTenant_2.Text = GetFullNameSpace(DbDReader(4).ToString, DbDReader(5).ToString)
      lblTenant_3.Text = GetFullNameSpace(DbDReader(6).ToString, DbDReader(7).ToString)
      lblTenant_4.Text = GetFullNameSpace(DbDReader(8).ToString, DbDReader(9).ToString)
      strSql = FmtDate(DbDReader(10).ToString)
      ucSmokeDate.strDate = strSql
    End If
    ' The reader is closed before DbCmd is reused for another command, such as the update in
    ' DoSave.
    DbDReader.Close()
    ' Editing is enabled even when no row was found.
    txtMemo.Enabled = True
    pnlSmoke.Enabled = True
    ' Reuses strSql as the caption text, so property "P1" and unit "U3" give "Notes for P1: U3".
    strSql = strProperty & ": " & strUnit
    lblMemo.Text = "Notes for " & strSql
    lblSmokeDate.Text = strSql
    ucSmokeDate.RO = False
  End Sub
  '================================================================================================================
  Private Sub txtMemo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                Handles txtMemo.TextChanged
    ' Any text change marks the record as edited, including changes made by LoadMemo and
    ' ClearBoxes.
    btnSave.Visible = True
    btnIgnore.Visible = True
  End Sub
  '================================================================================================================
  Private Sub btnIgnore_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                 Handles btnIgnore.Click

    RevertStuff()
  End Sub
  '================================================================================================================
  Private Sub RevertStuff()
    ' Does not restore the old values, so unsaved text stays on screen until another node is
    ' selected and LoadMemo reloads it.
    btnSave.Visible = False
    btnIgnore.Visible = False
    txtMemo.Enabled = False
    pnlSmoke.Enabled = False
  End Sub
  '================================================================================================================
  Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                 Handles btnSave.Click
    DoSave()
  End Sub
  '================================================================================================================
  Private Sub DoSave()
    Dim strSql As String
    Dim DTUpdate As New clsTableBuilderUpdate
    Dim DTWhere As New clsTableBuilderWhere

    ' Only the column for the current mode is updated.
    If flgNotes Then
      DTUpdate.StringLiteral("Misc", txtMemo.Text)
    Else
      ' When TryAgainDate returns True the save is abandoned, and Save and Ignore stay visible.
      If TryAgainDate(True, ucSmokeDate) Then Exit Sub
      DTUpdate.DateLiteral("SmokeDate", ucSmokeDate.strDate)
    End If

    ' The row is found by the ID recorded in LoadMemo, not by the selected node's text.
    DTWhere.NumberLiteral("ID", ID, "=")
    strSql = DTUpdate.ToString("tblPropertyUnits") _
           & DTWhere.ToString
    DbCmd.CommandText = strSql
    DbCmd.ExecuteNonQuery()
    RevertStuff()
    TreeView1.Focus()
  End Sub
  '================================================================================================================
  Private Sub frmUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                                                         Handles MyBase.KeyDown
    ' GotF5 decides, from the key and the Save button, whether F5 triggers a save.
    If GotF5(e, btnSave) Then DoSave()

    ' Help group "4" is used, with the notes topic or the smoke date topic chosen by flgNotes.
    If e.KeyCode = Keys.F1 Then DoF1("4", CShort(IIf(flgNotes, F1UnitDetails.UnitPropertyNotes, _
                                                        F1UnitDetails.UpdateSmokeDate)))
  End Sub
  '================================================================================================================
  Private Sub ClearBoxes()
    ' Resets every display field. It runs on property selection and before each LoadMemo read.
    lblTenant_1.Text = ""
    lblTenant_2.Text = ""
    lblTenant_3.Text = ""
    lblTenant_4.Text = ""
    txtMemo.Text = ""
    lblMemo.Text = ""
    ucSmokeDate.strDate = ""
    lblSmokeDate.Text = ""
    ucSmokeDate.RO = True
  End Sub
  '================================================================================================================
  Private Sub ucSmokeDate_DateChange(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                   Handles ucSmokeDate.DateChange
    ' Date edits mark the record as edited in the same way text edits do.
    btnSave.Visible = True
    btnIgnore.Visible = True
  End Sub
  '================================================================================================================
End Class
