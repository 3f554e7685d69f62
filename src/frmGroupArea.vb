Imports MySql.Data.MySqlClient

Public Class frmGroupArea
    Inherits frmLookupList

    Public Sub New()
        Me.Text = "Group Area"
    End Sub

    Protected Overrides Function CreateAdapter() As MySqlDataAdapter
        Dim da As MySqlDataAdapter = CreateAdapterCommands_GroupArea()
        da.SelectCommand.Parameters("@group_area").Value = "%"
        Return da
    End Function

    Protected Overrides Sub PrepareGrid()
        ' closed is NOT NULL in the table, so a new row starts open.
        myDataTable.Columns("closed").DefaultValue = False
        DataGridView1.Columns("idusers").Visible = False
        DataGridView1.Columns("idgroup_area").Visible = False
    End Sub
End Class
