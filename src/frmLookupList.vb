Imports MySql.Data.MySqlClient

''' <summary>
''' A list dialog of the client verification screen: the rows of one table in a grid, added and
''' edited there and saved through the table's adapter. Each list names its adapter and columns.
''' </summary>
Public Class frmLookupList

    Protected myAdapter As MySqlDataAdapter
    Protected myDataTable As DataTable
    Private myBindingSource As New BindingSource

    ''' <summary>
    ''' The table's adapter, its select parameters set.
    ''' </summary>
    Protected Overridable Function CreateAdapter() As MySqlDataAdapter
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs once the rows are shown: the new rows' defaults and the columns to hide.
    ''' </summary>
    Protected Overridable Sub PrepareGrid()
    End Sub

    ''' <summary>
    ''' The rows are read anew each time the dialog opens; rows added or edited in the grid are
    ''' written by Save.
    ''' </summary>
    Private Sub frmLookupList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            myAdapter = CreateAdapter()
            myDataTable = New DataTable
            myAdapter.Fill(myDataTable)
            myBindingSource.DataSource = myDataTable
            DataGridView1.DataSource = myBindingSource
            PrepareGrid()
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
