Imports MySql.Data.MySqlClient

Public Class frmNotes
    Public Loan_ID_pass As Integer

    ''' <summary>
    ''' Kept as fields so OK_Button_Click writes back through the same adapter and the same row that
    ''' Load filled.
    ''' </summary>
    Private myAdapter As MySqlDataAdapter
    Private myDataTable As DataTable

    ''' <summary>
    ''' The loan row is read each time the dialog opens, and its notes column is shown.
    ''' </summary>
    Private Sub frmNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TextBoxNotes.Text = ""
            myAdapter = CreateAdapterCommands_Loan()
            myAdapter.SelectCommand.Parameters("@idloan").Value = Loan_ID_pass
            myDataTable = New DataTable
            myAdapter.Fill(myDataTable)
            ' Rows(0) throws when the loan id finds no row, and the box stays empty. & "" turns a
            ' null notes value into an empty string.
            TextBoxNotes.Text = myDataTable.Rows(0).Item("notes") & ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            myDataTable.Rows(0).Item("notes") = TextBoxNotes.Text
            ' Update writes the row changed above through the adapter's update command. If it
            ' throws, the dialog stays open with the text as typed.
            myAdapter.Update(myDataTable)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex))
        End Try
    End Sub
End Class
