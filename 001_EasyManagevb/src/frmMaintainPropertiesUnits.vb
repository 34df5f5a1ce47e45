''' <summary>
''' A form for keeping property and unit records, with a tree on the left and a detail panel of text
''' boxes on the right. The tree holds properties as top-level nodes and their units as child nodes.
''' Selecting a node loads one record through LoadTextboxes. Add and Edit unlock the fields, and
''' DoSave writes through the shared DbCmd, which OleDbOpen opens on load and OleDbClose closes when
''' the form closes. ParentNode, flgParentClicked and ChildNodes are refreshed on each selection or
''' expansion, and the delete handler reads them to choose between removing a whole property and
''' removing a single unit.
''' </summary>
Public Class frmMaintainPropertiesUnits
    ''' <summary>
    ''' In Add mode DoSave inserts a key row first and then runs the shared update. In Edit mode it
    ''' runs only the update.
    ''' </summary>
    Const conSaveModeAdd As Integer = 0
    Const conSaveModeEdit As Integer = 1

    ''' <summary>
    ''' Holds the number of units under the property last passed to SaveChildNodes. A value of 1
    ''' makes a delete remove the whole property.
    ''' </summary>
    Private ChildNodes As Int16

    Private flgMemo As Boolean = False
    Private flgParentClicked As Boolean
    ''' <summary>
    ''' Stays True while ReloadTreeview rebuilds the tree, so the selection events raised during the
    ''' rebuild do not reload the panel.
    ''' </summary>
    Private flgSkipTreeviewClick As Boolean

    ''' <summary>
    ''' OldProperty and OldUnit are captured when Add or Edit starts, so that Ignore can reload the
    ''' record that was showing.
    ''' </summary>
    Private OldProperty As String
    Private OldUnit As String
    ''' <summary>
    ''' Property name of the last selected node. It is used for property-level deletes and as the
    ''' fallback in ExpandProperty.
    ''' </summary>
    Private ParentNode As String
    Private SaveMode As Byte

    Private Sub frmMaintainPropertiesUnits_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = ClickedFunctionText
        btnSaveAgain.Text = "F8/Save" & vbNewLine & "Again"
        OleDbOpen()
        ' Stacks the edit-mode buttons on top of the browse-mode buttons; ResetButtons shows only
        ' one of the two sets at a time.
        btnEnter.Top = btnExit.Top
        btnSave.Top = btnAdd.Top
        btnSaveAgain.Top = btnEdit.Top
        btnIgnore.Top = btnDelete.Top
        modTreeview.LoadTreeview(TreeView1)

        If TreeView1.GetNodeCount(False) > 0 Then
            ' Nodes(0).Nodes(0) needs the first property to have at least one unit node.
            LoadTextboxes(TreeView1.Nodes(0).Text, TreeView1.Nodes(0).Nodes(0).Text)
            TreeView1.Nodes(0).Expand()
            SaveChildNodes(TreeView1.Nodes(0))
            ResetButtons(True)
        End If

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")
        ToolTip1.SetToolTip(btnSaveAgain, "Click to Save (and then Save Again)")
        ToolTip1.SetToolTip(btnEdit, "Click to Modify")
        ToolTip1.SetToolTip(btnDelete, "Click to Delete")
        ToolTip1.SetToolTip(btnIgnore, "Click to Ignore")
        ToolTip1.SetToolTip(btnAdd, "Click to Add")
        ToolTip1.SetToolTip(TreeView1, "Double Click Property to show Units, Click Unit to show details")
    End Sub


    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' Makes the Enter button act like Tab, moving focus to the next control.
        SendKeys.Send("{tab}")
    End Sub

    Private Sub LoadTextboxes(ByVal PropertyName As String, ByVal UnitName As String)
        Dim MyReader As OleDb.OleDbDataReader
        Dim Sql As String
        Dim MySqlSelect As New clsTableBuilderSelect
        With MySqlSelect
            .AddField("*")
        End With
        ' Builds a select-all query limited to the given property and unit. The columns are read
        ' by position 0 to 7 below, so the table's column order matters.
        Sql = MySqlSelect.ToString("tblPropertyUnits") & WherePropertyUnit(PropertyName, UnitName)

        DbCmd.CommandText = Sql
        MyReader = DbCmd.ExecuteReader()
        ' If several rows match, the last one read fills the boxes. If none match, the boxes keep
        ' their previous values.
        While MyReader.Read
            txtProperty.Text = MyReader.Item(0).ToString
            txtUnit.Text = MyReader.Item(1).ToString
            ucSmokeDate.strDate = FmtDate(MyReader.Item(2).ToString)
            txtAddress.Text = MyReader.Item(3).ToString
            txtCity.Text = MyReader.Item(4).ToString
            txtState.Text = MyReader.Item(5).ToString
            txtZip.Text = MyReader.Item(6).ToString
            txtMemo.Text = MyReader.Item(7).ToString
        End While
        MyReader.Close()

        btnSave.Visible = False

        SetTextboxesReadonly(True)

        ' With an empty tree there is no record to edit or delete.
        If TreeView1.Nodes.Count = 0 Then
            btnEdit.Visible = False
            btnDelete.Visible = False
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        OldProperty = txtProperty.Text
        OldUnit = txtUnit.Text

        SetTextboxesEmpty()

        SetTextboxesReadonly(False)
        txtProperty.Focus()
        ResetButtons(False)
        SaveMode = conSaveModeAdd
    End Sub

    ''' <summary>
    ''' True gives browse mode, with the tree, Add, Edit and Delete available. False gives edit
    ''' mode: the tree is locked, Ignore is shown, and Save is enabled but stays hidden until
    ''' txt_TextChanged finds the required fields filled.
    ''' </summary>
    Private Sub ResetButtons(ByVal bbb As Boolean)
        btnSave.Enabled = Not bbb
        btnSave.Visible = False
        btnSaveAgain.Visible = False
        btnIgnore.Visible = Not bbb
        btnAdd.Visible = bbb
        TreeView1.Enabled = bbb
        btnDelete.Visible = bbb
        btnEdit.Visible = bbb
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProperty.TextChanged, txtAddress.TextChanged, txtCity.TextChanged, txtState.TextChanged, txtZip.TextChanged, txtUnit.TextChanged, txtMemo.TextChanged, ucSmokeDate.DateChange
        ' In browse mode btnSave is disabled, so the text changes made by LoadTextboxes never
        ' bring Save into view.
        If btnSave.Enabled = False Then Return
        ' Memo and the date are optional; all six other fields must be non-empty. Save Again
        ' always matches Save's visibility.
        btnSave.Visible = txtProperty.Text.Length > 0 And txtUnit.Text.Length > 0 And txtAddress.Text.Length > 0 And txtCity.Text.Length > 0 And txtState.Text.Length > 0 And txtZip.Text.Length > 0
        btnSaveAgain.Visible = btnSave.Visible
    End Sub

    Private Sub btnIgnore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIgnore.Click
        ResetButtons(True)
        LoadTextboxes(OldProperty, OldUnit)
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Compares names without regard to case. Only the first matching property is searched:
    ''' "elm"/"2B" against node "ELM" with units "1A" and "2b" returns True, while "ELM"/"3C"
    ''' returns False.
    ''' </summary>
    Private Function PropertyUnitExists(ByVal Propty As String, ByVal Unit As String) As Boolean
        For Each mynode As TreeNode In TreeView1.Nodes
            If UCase(mynode.Text) = UCase(Propty) Then
                For Each UnitNode As TreeNode In mynode.Nodes
                    If UCase(UnitNode.Text) = UCase(Unit) Then
                        Return True
                    End If
                Next
                Return False
            End If
        Next
        Return False
    End Function

    Private Sub frmMaintainPropertiesUnits_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 and F8 act only while the matching button is visible, so the keys cannot save outside
        ' edit mode or with required fields empty.
        If e.KeyCode = Keys.F5 And btnSave.Visible Then
            btnSave.Focus()
            DoSave(False)
        End If
        If e.KeyCode = Keys.F8 And btnSaveAgain.Visible Then
            btnSaveAgain.Focus()
            DoSave(True)
        End If
        If e.KeyCode = Keys.F1 Then
            DoF1(5, 1)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave(False)
    End Sub

    Private Sub btnSaveAgain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAgain.Click
        DoSave(True)
        ' Leaves the form in Add mode, so the next save inserts another unit under the same
        ' property.
        SaveMode = conSaveModeAdd
    End Sub

    Private Sub DoSave(ByVal flgSaveAgain As Boolean)
        ' The save stops when TryAgainDate returns True for the date control.
        If TryAgainDate(True, ucSmokeDate) Then Return

        If SaveMode = conSaveModeAdd Then
            If PropertyUnitExists(txtProperty.Text, txtUnit.Text) Then
                MsgBox("Error: Cannot ADD a Property/Unit that already exists.", MsgBoxStyle.Exclamation)
                Return
            End If
            ' The insert writes only the key pair; the update below then fills in the remaining
            ' columns, so both modes share one update statement.
            DbCmd.CommandText = tblPropertyUnitsInsert(txtProperty.Text, txtUnit.Text)
            DbCmd.ExecuteNonQuery()
        End If

        DbCmd.CommandText = tblPropertyUnitsUpdate(txtProperty.Text, txtUnit.Text, ucSmokeDate.strDate, txtAddress.Text, txtCity.Text, txtState.Text, txtZip.Text, txtMemo.Text)
        DbCmd.ExecuteNonQuery()

        ' Save Again keeps the property locked and clears the unit, ready for the next unit of
        ' that property.
        If flgSaveAgain Then
            txtProperty.ReadOnly = True
            txtUnit.Text = ""
            txtUnit.ReadOnly = False
            txtUnit.Focus()
        Else
            ResetButtons(True)
            SetTextboxesReadonly(True)
        End If

        SaveMode = conSaveModeAdd

        ' Rebuilds the tree so it shows the change, then re-expands the current property, which
        ' also refreshes ChildNodes.
        ReloadTreeview()
        ExpandProperty()
    End Sub


    ''' <summary>
    ''' Returns True when the user answers No, so callers return on True. The property wording
    ''' mentions expenses because that path also clears tblLedger.
    ''' </summary>
    Private Function AskAreYouSure(ByVal flgPropertyOnly As Boolean, ByVal TitleBuf As String) As Boolean
        Dim Area1 As String, Area2 As String

        If flgPropertyOnly Then
            Area1 = ""
            Area2 = " / Expenses"
        Else
            Area1 = " / Unit"
            Area2 = ""
        End If

        Return MsgBox("Are you sure you want to delete the above Property" & Area1 & ControlChars.CrLf & ControlChars.CrLf & "Note ALL Tenants / Rents" & Area2 & " tied to the above WILL BE DELETED TOO!" & HintSaveBeforeDelete() & "Delete this Property" & Area1 & "?", MsgBoxStyle.YesNo, TitleBuf) = MsgBoxResult.No
    End Function

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim TitleBuf As String = ""
        btnDelete.Visible = False
        btnEdit.Visible = False

        ' Clicking a property node, or deleting its only unit, removes the whole property from all
        ' five tables. A unit-only delete leaves tblLedger untouched.
        If flgParentClicked Or ChildNodes = 1 Then
            If AskAreYouSure(True, ParentNode) Then
                Return
            End If

            DeleteFromTable("tblPropertyUnits", ParentNode)
            DeleteFromTable("tblRents", ParentNode)
            DeleteFromTable("tblTenants", ParentNode)
            DeleteFromTable("tblMovedOut", ParentNode)
            DeleteFromTable("tblLedger", ParentNode)
        Else
            If AskAreYouSure(False, txtProperty.Text & " / " & txtUnit.Text) Then
                Return
            End If

            DeletePropertyUnitRecordsFromTable("tblPropertyUnits")
            DeletePropertyUnitRecordsFromTable("tblRents")
            DeletePropertyUnitRecordsFromTable("tblTenants")
            DeletePropertyUnitRecordsFromTable("tblMovedOut")

            ' Keeps ParentNode on the property of the deleted unit for later ExpandProperty calls.
            ParentNode = txtProperty.Text
        End If

        ReloadTreeview()

        ' ChildNodes still holds the count from before the delete, so a value above 1 means the
        ' property still has units to show.
        If ChildNodes > 1 Then
            ExpandProperty()
        Else
            ' Otherwise the panel shows the first remaining property and its first unit, as on
            ' load.
            If TreeView1.Nodes.Count > 0 Then
                LoadTextboxes(TreeView1.Nodes(0).Text, TreeView1.Nodes(0).Nodes(0).Text)
                SaveChildNodes(TreeView1.Nodes(0))
            End If
        End If

        SetTextboxesEmpty()
    End Sub

    Private Sub ReloadTreeview()
        ' Suppresses the AfterSelect handling that the rebuild triggers.
        flgSkipTreeviewClick = True
        modTreeview.LoadTreeview(TreeView1)
        flgSkipTreeviewClick = False
    End Sub

    Private Sub DeletePropertyUnitRecordsFromTable(ByVal Table As String)
        Dim Sql As String
        Dim MySqlDelete As New clsTableBuilderDelete
        With MySqlDelete
            .AddField("*")
        End With
        ' Deletes rows matching the property and unit currently in the text boxes, so it must run
        ' before the boxes are cleared.
        Sql = MySqlDelete.ToString(Table) & WherePropertyUnit(txtProperty.Text, txtUnit.Text)

        DbCmd.CommandText = Sql
        DbCmd.ExecuteNonQuery()
    End Sub

    Private Sub SetTextboxesReadonly(ByVal bbb As Boolean)
        txtProperty.ReadOnly = bbb
        txtUnit.ReadOnly = bbb
        ucSmokeDate.RO = bbb
        txtAddress.ReadOnly = bbb
        txtCity.ReadOnly = bbb
        txtState.ReadOnly = bbb
        txtZip.ReadOnly = bbb
        txtMemo.ReadOnly = bbb
    End Sub

    Private Sub SetTextboxesEmpty()
        txtProperty.Text = ""
        txtUnit.Text = ""
        ucSmokeDate.strDate = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtZip.Text = ""
        txtMemo.Text = ""
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        OldProperty = txtProperty.Text
        OldUnit = txtUnit.Text
        SetTextboxesReadonly(False)
        txtProperty.ReadOnly = True
        ResetButtons(False)
        ' Edit on a property node turns into adding a new unit under that property.
        If flgParentClicked Then
            SaveMode = conSaveModeAdd
            ExpandProperty()
            txtUnit.Text = ""
            txtUnit.Focus()
        Else
            ' Editing a unit locks both key fields, so only its details can change. Focus goes to
            ' the date control.
            SaveMode = conSaveModeEdit
            txtUnit.ReadOnly = True
            ucSmokeDate.Refocus()
        End If
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closes the connection that was opened in the Load handler.
        OleDbClose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub txtMemo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMemo.Enter
        flgMemo = True
    End Sub

    Private Sub txtMemo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMemo.Leave
        flgMemo = False
    End Sub

    ''' <summary>
    ''' Collapses the tree, then expands the node whose text exactly matches txtProperty, or
    ''' ParentNode when that box is empty. The match is case-sensitive, and nothing is expanded when
    ''' no node matches.
    ''' </summary>
    Private Sub ExpandProperty()
        TreeView1.CollapseAll()
        Dim PropertyName As String = txtProperty.Text
        If PropertyName.Length = 0 Then PropertyName = ParentNode
        For Each mynode As TreeNode In TreeView1.Nodes()
            If mynode.Text = PropertyName Then
                mynode.Expand()
                SaveChildNodes(mynode)
                Return
            End If
        Next
    End Sub

    Private Sub SaveChildNodes(ByVal Node As TreeNode)
        ' The last child's index plus one gives the child count; for example, units at indexes 0
        ' to 2 give 3. The node must have at least one child.
        ChildNodes = Node.LastNode.Index + 1
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If flgSkipTreeviewClick Then Return

        btnDelete.Visible = True
        btnEdit.Visible = True
        ' A top-level node is a property, so its first unit's record is shown.
        If e.Node.Parent Is Nothing Then
            ParentNode = e.Node.Text
            flgParentClicked = True
            LoadTextboxes(e.Node.Text, e.Node.Nodes(0).Text)
        Else
            ParentNode = e.Node.Parent.Text
            flgParentClicked = False
            LoadTextboxes(e.Node.Parent.Text, e.Node.Text)

            ' Records the unit count of the owning property for the delete decision.
            SaveChildNodes(e.Node.Parent)

        End If
    End Sub

End Class
