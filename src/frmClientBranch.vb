Imports MySql.Data.MySqlClient

Public Class frmClientBranch

    Private myAdapter As MySqlDataAdapter
    Private myDataTable As DataTable
    Private myBindingSource As New BindingSource

    ''' <summary>
    ''' The rows are read anew each time the dialog opens; rows added or edited in the grid are
    ''' written by Save.
    ''' </summary>
    Private Sub frmClientBranch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            myAdapter = CreateAdapterCommands_ClientBranch()
            myAdapter.SelectCommand.Parameters("@client_branch").Value = "%"
            myDataTable = New DataTable
            myAdapter.Fill(myDataTable)
            myBindingSource.DataSource = myDataTable
            DataGridView1.DataSource = myBindingSource
            DataGridView1.Columns("idclient_branch").Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The new row is added through the binding source and typed into in the grid; the grid's own
    ''' new row loses what is typed into it under Mono.
    ''' </summary>
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        myBindingSource.AddNew()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            DataGridView1.EndEdit()
            myBindingSource.EndEdit()
            myAdapter.Update(myDataTable)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' The dialog stays open so that the rows can be corrected and saved again.
            MsgBox(ErrorMessage(ex))
        End Try
    End Sub
End Class
