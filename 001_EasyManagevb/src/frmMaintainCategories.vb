Option Explicit On

Imports System.ComponentModel

''' <summary>
''' Lists category codes with their descriptions, adds codes without duplicates, edits descriptions,
''' and deletes a category or only its ledger rows.
''' </summary>
Public Class frmMaintainCategories

    '================
    '  Class variables
    '================

    Const conPad As Integer = 4 'Used to pad the Category field

    'The following class variables are used to assist the event processors.
    '   May add to these as needed.

    Private flgAdd As Boolean 'True if Add, False is a Modify

    '============================================================================
    '======================= C o d e    S t a r t s    H e r e ==================
    '============================================================================

    '======================= S U B   f r m M a i n t a i n C a t e g o r i e s _ L o a d  ======
    '
    '  Purpose:  Set up the form when it is loaded.
    '============================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub frmMaintainCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        '*** Changing the form caption and adjusting some settings ***
        Me.Text = ClickedFunctionText
        ' Lines up the Enter button with Exit.
        btnEnter.Top = btnExit.Top

        '*** Open the database ***
        OleDbOpen()

        'Load the Listbox
        LoadListbox(0) '0 means load from start of Categories list

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")
        ToolTip1.SetToolTip(btnEdit, "Click to Modify")
        ToolTip1.SetToolTip(btnDeleteCategory, "Click to Delete")
        ToolTip1.SetToolTip(btnDeleteRecords, "Click to Delete")
        ToolTip1.SetToolTip(btnIgnore, "Click to Ignore")
        ToolTip1.SetToolTip(btnAdd, "Click to Add")

    End Sub
    '========================== S U B   b t n E n t e r _ C l i c k  ======
    '
    ' Purpose : Routine to fool form into accepting data when the enter key is pressed,
    '             send a tab key press
    '----------------------------------------------------------------------
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' AcceptButton is this button, so pressing Enter moves focus to the next control instead
        ' of submitting.
        SendKeys.Send("{tab}")
    End Sub
    '======================== S U B    f r m _ C l o s i n g  ============
    '
    '  Purpose:  Clean up the Database objects.
    '===========================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closes the connection opened in Load, however the form is closed.
        OleDbClose()
    End Sub

    '======================= S U B   b t n E x i t _ C l i c k   ===========================
    '
    '  Purpose:  Exit the form.
    '==================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    '======================= S U B   L o a d L i s t b o x ==========
    '
    '  Purpose: loads the listbox with the categories
    '
    ''''' vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub LoadListbox(ByVal StartIdx As Short)
        'Input: Index to start highlighting
        '

        Dim strsql As String
        Dim readr As OleDb.OleDbDataReader
        Dim OrderBy As New clsTableBuilderOrderBy
        Dim Table As New clsTableBuilderSelect

        'We will sort the listbox by Category
        OrderBy.AddField("Category")
        Table.AddField("*")

        ' SELECT * relies on the table's column order: Item(0) must be the code and Item(1) the
        ' description.
        strsql = Table.ToString("tblCategories") & OrderBy.ToString

        DbCmd.CommandText = strsql
        readr = DbCmd.ExecuteReader

        'Loop thru each entry in tblCategories and put into listbox
        ListBox1.Items.Clear()
        Do While readr.Read
            ' The code is padded to conPad columns so the description always starts at column 4,
            ' e.g. "AB" becomes "AB  Groceries"; btnEdit_Click cuts the description out there.
            ListBox1.Items.Add(readr.Item(0).padright(conPad) & _
                                readr.Item(1))
        Loop

        ' If StartIdx is past the end, for example after the last row was deleted, nothing is
        ' selected. A value of -1 also leaves the list unselected.
        If StartIdx < ListBox1.Items.Count Then ListBox1.SelectedIndex = StartIdx 'load from this idx and going up

        ' The reader must be closed before DbCmd runs another command, because an OLE DB
        ' connection allows only one open reader at a time.
        readr.Close() 'Close the reader

        ' Every reload ends back on the button panel, so a finished save or delete leaves edit
        ' mode.
        Revert()
    End Sub

    '=========================== S U B   b t n A D D _ C l i c k  ==========================
    '
    '  Purpose:  User wishes to ADD a category
    '===============================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        PrepForAddEdit("", "")   '"" Entries mean we are going to Add data
        ' Must be set on every Add, because Edit clears it and DoSave branches on it.
        flgAdd = True   'Mark the flag to tell the savedata module that
        'we are adding (rather than modifying)
        txtCategory.Focus()
    End Sub

    ' Purpose : Prepare to the form to Add or Edit a category
    '--------------------------------------------------------------------------------
    ' Inputs  : Category to pre-load
    '           Description to pre-load
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub PrepForAddEdit(ByVal Category As String, _
            ByVal Description As String)

        Panel1.Visible = True 'Make the modify/delete visible
        Panel2.Visible = False
        ' Save stays hidden until both boxes hold text. Setting the text below fires TextChanged
        ' only if the value changes, so an Edit with filled values shows Save at once, while a
        ' repeat Add with empty boxes keeps it hidden.
        btnSave.Visible = False

        txtCategory.Text = Category
        txtDescription.Text = Description
    End Sub

    '=============================== S U B   t x t _ T e x t C h a n g e d =======================
    '
    '  Purpose:  Mark that data has been changed
    '=============================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCategory.TextChanged, txtDescription.TextChanged
        '
        ' Display the save button (save button can't be displayed unless there is valid data
        btnSave.Visible = (txtCategory.Text.Length > 0 And txtDescription.Text.Length > 0)
    End Sub
    '========================== S U B  t x t C a t e g o r y _ K e y P r e s s =======================
    '
    ' Purpose : Whenever the user presses a character, send it to the upperize function.
    '---------------------------------------------------------------------------------------------
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub txtCategory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCategory.KeyPress
        Upperize(e)
    End Sub

    '============================  F u n c t i o n    c a t e g o r y I n L i s t b o x  ===========================
    '
    '  Purpose:  Determine if a new category is already in the listbox.  We don't want to add dulicates.
    '====================================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Function CategoryInListbox() As Boolean
        Dim I As Short
        ' Output : True if it is already in the listbox
        For I = 0 To ListBox1.Items.Count - 1
            ' The whole code of each list item is compared, case-sensitively, so "F" is no
            ' duplicate of "FO  Food". Every item is padded to at least 4 characters, so
            ' GetCategoryFrom's Substring never runs past the end.
            If txtCategory.Text = GetCategoryFrom(ListBox1.Items.Item(I)) Then
                CategoryInListbox = True
                Exit Function
            End If
        Next
        CategoryInListbox = False
    End Function
    '============================  S U B   f r m E n t e r R e n t _ K e y D o w n  =============================
    '
    '  Purpose:  This procedure is automatically invoked when ANY CONTROL IS TYPED,
    '            if we don't handle the event explicitly in the KeyDown procedure,
    '            VB will let the built in routine take over.
    '=======================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub frmMaintainCategories_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F5 saves only while Save is visible, i.e. both fields are filled. KeyPreview lets the
        ' form see the key before the focused box does.
        If e.KeyCode = Keys.F5 _
        And btnSave.Visible Then
            '
            btnSave.Focus()
            DoSave()
        End If

        If e.KeyCode = Keys.F1 Then
            DoF1("5", 0)  'this routine will call the appropriate F1 processing routine
        End If
    End Sub

    '====================================== S U B   b t n S a v e _ C l i c k  ====================================
    '
    '  Purpose:   Save the entered information
    '=======================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Purpose : Routine to do validity checks on the data and save it.
        DoSave()
    End Sub

    Private Sub DoSave()
        Dim Insert As New clsTableBuilderInsert
        Dim Update As New clsTableBuilderUpdate
        Dim Where As New clsTableBuilderWhere

        If flgAdd Then  'are we adding?

            ' Duplicates are checked against the list box, not the table. This holds only because
            ' the list is reloaded after every save and delete.
            If CategoryInListbox() Then MsgBox("Error: The new category you just entered cannot be saved because it already exists. Either change the new category or Edit the existing category.", MsgBoxStyle.Critical) : Exit Sub

            'not already in the table so let's add it
            Insert.StringLiteral("Category", txtCategory.Text)
            Insert.StringLiteral("Description", txtDescription.Text)
            DbCmd.CommandText = Insert.ToString("tblCategories")
            DbCmd.ExecuteNonQuery()

        Else 'we must be modifying
            'Input:  argment for Category changed as its key, can't modify it

            Update.StringLiteral("Description", txtDescription.Text)

            ' In edit mode the code box is read-only, so this still matches the row that was
            ' loaded.
            Where.StringLiteral("Category", txtCategory.Text, "=")

            DbCmd.CommandText = Update.ToString("tblCategories") & _
                                Where.ToString
            DbCmd.ExecuteNonQuery()

        End If

        'Reload the listbox
        LoadListbox(CShort(ListBox1.SelectedIndex))

    End Sub

    '================================== S U B   b t n I g n o r e _ C l i c k  ===================================
    '
    '  Purpose:   User gave up on data  changes
    '=========================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnore.Click
        Revert()
    End Sub

    '===================================== S U B   R e v e r t  ===============================
    '
    '  Purpose:  Set screen back to intial state.
    '============================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub Revert()
        Panel1.Visible = False
        Panel2.Visible = True
        btnAdd.Visible = True
        ' Undoes the read-only code box set by Edit, so a later Add can type a code.
        txtCategory.ReadOnly = False
        txtCategory.TabStop = True
    End Sub
    '=============================== S U B   D e l e t e L e d g e r R e c o r d s ============================
    '
    '  Purpose:  Delete the Ledger records of the selected category.
    '==============================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub DeleteLedgerRecords()


        Dim Delete As New clsTableBuilderDelete


        Delete.AddField("*")
        DbCmd.CommandText = Delete.ToString("tblLedger") _
                                 & WhereClause()

        DbCmd.ExecuteNonQuery()
    End Sub
    '===================================== S U B   b t n D e l e t e R e c o r d s _ C l i c k  ======================================
    '
    '  Purpose:   Respond to the click
    '=====================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnDeleteRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRecords.Click
        If Not (AreYouSureDelete( _
                    "Ledger records for this Category")) Then
            Exit Sub
        Else
            ' The category list itself is unchanged here, so no reload is needed.
            DeleteLedgerRecords()
        End If
    End Sub
    '===================================== S U B   b t n D e l e t e C a t e g o r y _ C l i c k  ======================================
    '
    '  Purpose:   Delete this category
    '=====================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnDeleteCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCategory.Click

        Dim idx As Short
        Dim Delete As New clsTableBuilderDelete

        If Not (AreYouSureDelete( _
                    "Category", _
                    "Note any Ledger records with this Category will also be deleted at this time.")) Then Exit Sub

        ' Ledger rows go first so none are left filed under a code that no longer exists. Both
        ' deletes build their condition from the selected list item, so the selection must not
        ' change between them.
        DeleteLedgerRecords()

        Delete.AddField("*")

        DbCmd.CommandText = Delete.ToString("tblCategories") _
                                 & WhereClause()

        DbCmd.ExecuteNonQuery()

        ' The index is read before LoadListbox, because reloading clears the list.
        idx = CShort(ListBox1.SelectedIndex)
        ' After a delete the previous item is selected. Index 0 stays 0 and -1 stays -1.
        If idx > 0 Then idx -= 1 'Don't allow underrange
        LoadListbox(idx)

    End Sub

    '=========================== S U B   b t n E d i t _ C l i c k  ==========================
    '
    '  Purpose:  User wishes to EDIT a category
    '===============================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim strOneItem As String

        ' Edit needs a selected item. Without one nothing happens.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        'Get the line form the listbox
        strOneItem = CStr(ListBox1.Items(ListBox1.SelectedIndex))

        'Edit the selected item
        PrepForAddEdit(GetCategoryFrom(strOneItem), strOneItem.Substring(conPad))
        'Mark the flag to tell the savedata module that
        'we are modifying (rather than adding)
        flgAdd = False

        'Since this is an edit, don't allow them to change the key
        txtCategory.ReadOnly = True
        ' Tabbing skips the read-only code and goes straight to the description.
        txtCategory.TabStop = False

        txtDescription.Focus()
    End Sub
    '====================================  F u n c t i o n    W h e r e C l a u s e ===================================
    '
    '  Purpose:    Common routine to build Where Clause.
    '=========================================================================================================
    'vvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvvv
    Private Function WhereClause() As String
        Dim Where As New clsTableBuilderWhere

        ' Uses the code from the selected list item, not from the text box, so both delete
        ' handlers act on the highlighted row.
        Where.StringLiteral("Category", GetCategoryFrom(CStr(ListBox1.SelectedItem)), "=")

        WhereClause = Where.ToString
    End Function
End Class
