''' <summary>
''' Edits the one tblCompanySettings row; after a save the main window's title shows the new name.
''' </summary>
Public Class frmCompanySettings

    ' Column names of tblCompanySettings, in the order GetPrintableCompanyInfo reads them.
    Private FieldNames(6) As String

    ''' <summary>
    ''' Box(i) shows and saves column FieldNames(i). This order must match the first seven columns
    ''' of conTableCompanySettings. Each call returns a new array.
    ''' </summary>
    Private Function Boxes() As TextBox()
        Return New TextBox() {txtCompanyName, txtAddress_1, txtAddress_2, txtCity, txtState, txtZip, txtPhone}
    End Function

    Private Sub frmCompanySettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Box() As TextBox = Boxes()
        Dim reader As OleDb.OleDbDataReader
        Dim iii As Int16

        OleDbOpen()
        DbCmd.CommandText = "Select * from " & conTableCompanySettings
        reader = DbCmd.ExecuteReader()
        ' The names come from the reader's schema before Read, so they are known even when the
        ' table has no row. Select * relies on the table having at least seven columns.
        For iii = 0 To 6
            FieldNames(iii) = reader.GetName(iii)
        Next
        ' With no row the boxes stay empty. Filling them fires txt_TextChanged, which shows
        ' btnSave, so the button is hidden again once loading is done.
        If reader.Read() Then
            For iii = 0 To 6
                Box(iii).Text = reader(iii).ToString
            Next
        End If
        reader.Close()
        OleDbClose()

        'btnSave is visible only when changes are made
        btnSave.Visible = False

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")
    End Sub

    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged, txtAddress_1.TextChanged, txtAddress_2.TextChanged, txtCity.TextChanged, txtState.TextChanged, txtZip.TextChanged, txtPhone.TextChanged
        btnSave.Visible = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub

    Private Sub DoSave()
        Dim Box() As TextBox = Boxes()
        Dim Fields As New clsCommaDelimited
        Dim iii As Int16

        OleDbOpen()
        ' Each column becomes Name=? and gets its parameter in the same order, because OleDb binds
        ' the parameters by position.
        For iii = 0 To 6
            Fields.AddField(FieldNames(iii) & "=?")
            AddParameter("p" & FieldNames(iii), Box(iii).Text)
        Next
        ' The Update has no Where, so it changes every row of the table, and the form keeps the
        ' table at its one row. With no row present, nothing is saved.
        DbCmd.CommandText = "Update " & conTableCompanySettings & " Set " & Fields.ToString
        DbCmd.ExecuteNonQuery()
        ' DbCmd is shared, so its parameters are cleared before the next command uses it.
        DbCmd.Parameters.Clear()
        OleDbClose()

        'the main window shows the new company name in its title
        flgReloadTitle = True
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If GotF5(e, btnSave) Then DoSave()
    End Sub
End Class
