Imports MySql.Data.MySqlClient

Public Class frmCluster
    Inherits frmLookupList
    Public idgroup_area_pass As String

    Public Sub New()
        Me.Text = "Cluster"
    End Sub

    Protected Overrides Function CreateAdapter() As MySqlDataAdapter
        Dim da As MySqlDataAdapter = CreateAdapterCommands_Cluster()
        da.SelectCommand.Parameters("@cluster").Value = "%"
        da.SelectCommand.Parameters("@idgroup_area").Value = idgroup_area_pass
        Return da
    End Function

    Protected Overrides Sub PrepareGrid()
        ' closed is NOT NULL in the table, so a new row starts open.
        myDataTable.Columns("closed").DefaultValue = False
        myDataTable.Columns("idgroup_area").DefaultValue = idgroup_area_pass
        DataGridView1.Columns("idcluster").Visible = False
        DataGridView1.Columns("idusers").Visible = False
        DataGridView1.Columns("idgroup_area").Visible = False
        ' Without a group area there is none for a new cluster to belong to.
        ButtonAdd.Enabled = idgroup_area_pass <> ""
    End Sub
End Class
