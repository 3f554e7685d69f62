Imports MySql.Data.MySqlClient

Public Class frmRank
    Inherits frmLookupList

    Public Sub New()
        Me.Text = "Rank"
    End Sub

    Protected Overrides Function CreateAdapter() As MySqlDataAdapter
        Dim da As MySqlDataAdapter = CreateAdapterCommands_Rank()
        da.SelectCommand.Parameters("@rank").Value = "%"
        Return da
    End Function

    Protected Overrides Sub PrepareGrid()
        ' closed is NOT NULL in the table, so a new row starts open.
        myDataTable.Columns("closed").DefaultValue = False
        DataGridView1.Columns("idusers").Visible = False
        DataGridView1.Columns("idrank").Visible = False
    End Sub
End Class
