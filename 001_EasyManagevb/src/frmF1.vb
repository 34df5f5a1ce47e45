''' <summary>
''' Shows help text for one menu entry: the caller sets MenuName and MenuItem before the form loads,
''' and Load reads MenuText from tblMenuHelp where both match.
''' </summary>
Public Class frmF1
    Public MenuName As String
    Public MenuItem As Short

    Private Sub frmF1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim firstReader As OleDb.OleDbDataReader
        Dim selectClause As New clsTableBuilderSelect
        Dim whereClause As New clsTableBuilderWhere

        whereClause.StringLiteral("MenuName", MenuName, "=")
        whereClause.NumberLiteral("MenuItem", MenuItem, "=")
        selectClause.AddField("MenuText")
        DbCmd.CommandText = selectClause.ToString("tblMenuHelp") & whereClause.ToString
        firstReader = DbCmd.ExecuteReader

        ' The placeholder is set before reading, so it stays when no row matches; if several rows
        ' match, only the first is shown.
        txtMenuHelp.Text = "<<<NO HELP FOUND>>>"
        If firstReader.Read Then
            txtMenuHelp.Text = firstReader.Item(0).ToString
        End If
        firstReader.Close()
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
