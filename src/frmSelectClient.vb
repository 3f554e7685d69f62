Imports MySql.Data.MySqlClient

Public Class frmSelectClient
    ''' <summary>
    ''' The caller reads these three after the dialog closes with OK.
    ''' </summary>
    Public Idclient_return As Integer
    Public client_code_return As String
    Public client_name_return As String

    Private Sub frmSelectClient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillData()
    End Sub

    ''' <summary>
    ''' Each change of the search text lists the project's clients whose code or name holds it.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    ''' <summary>
    ''' Each call builds a new adapter and table, so each keystroke runs a fresh query and replaces
    ''' the grid's rows.
    ''' </summary>
    Private Sub FillData()
        Dim myAdapter As MySqlDataAdapter
        Dim myDataTable As New DataTable

        Try
            myAdapter = CreateAdapterCommands_ClientSelect()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The text is wrapped in % on both sides: "C-00" is sent as "%C-00%", and an empty box
            ' sends "%%".
            myAdapter.SelectCommand.Parameters("@client_code").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataTable)
            ' Binding to a new table moves the current row to the first result, which OK returns
            ' unless another row is picked.
            DataGridView1.DataSource = myDataTable
            DataGridView1.Columns("idclient").Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With no client listed there is nothing to return, and the dialog stays open.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub

        ' Only the current row counts, not a multi-row selection. & "" turns a null code or name
        ' into an empty string.
        Idclient_return = DataGridView1.CurrentRow.Cells("idclient").Value
        client_code_return = DataGridView1.CurrentRow.Cells("client_code").Value & ""
        client_name_return = DataGridView1.CurrentRow.Cells("account_name").Value & ""
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
