Imports MySql.Data.MySqlClient

Public Class frmClientType
    Inherits frmLookupList

    Public Sub New()
        Me.Text = "Client Type"
    End Sub

    Protected Overrides Function CreateAdapter() As MySqlDataAdapter
        Dim da As MySqlDataAdapter = CreateAdapterCommands_ClientType()
        ' The select parameter is given its value before the adapter is returned.
        da.SelectCommand.Parameters("@client_type").Value = "%"
        Return da
    End Function

    Protected Overrides Sub PrepareGrid()
        ' The key column is hidden, not removed; this lookup throws if the name is absent.
        DataGridView1.Columns("idclient_type").Visible = False
    End Sub
End Class
