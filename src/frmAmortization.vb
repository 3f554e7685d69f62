Imports MySql.Data.MySqlClient

Public Class frmAmortization
    Inherits frmGridDialog
    Public Loan_ID_pass As Integer

    Public Sub New()
        Me.Text = "Amortization Schedule"
    End Sub

    ''' <summary>
    ''' The schedule of the loan is read each time the dialog opens, in pay_order.
    ''' </summary>
    Private Sub frmAmortization_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myAdapter As MySqlDataAdapter
        Dim myDataTable As New DataTable

        Try
            myAdapter = CreateAdapterCommands_Amortization()
            ' Loan_ID_pass is read only here, so the caller must set it before the dialog loads; a
            ' later change waits until it opens again.
            myAdapter.SelectCommand.Parameters("@idloan").Value = Loan_ID_pass
            myAdapter.Fill(myDataTable)
            ' A DataTable is shown through its DefaultView, so this sort orders the grid rows
            ' without reordering the table.
            myDataTable.DefaultView.Sort = "pay_order"
            DataGridView1.DataSource = myDataTable
            DataGridView1.Columns("idamort").Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
