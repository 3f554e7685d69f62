Imports MySql.Data.MySqlClient

Public Class frmClientBranch
    Inherits frmLookupList

    Public Sub New()
        Me.Text = "Client Branch"
    End Sub

    Protected Overrides Function CreateAdapter() As MySqlDataAdapter
        Dim da As MySqlDataAdapter = CreateAdapterCommands_ClientBranch()
        ' The parameter gets its value here, before any fill runs.
        da.SelectCommand.Parameters("@client_branch").Value = "%"
        Return da
    End Function

    Protected Overrides Sub PrepareGrid()
        ' The id stays in the data but is hidden; a missing column name throws here.
        DataGridView1.Columns("idclient_branch").Visible = False
    End Sub
End Class
