Imports MySql.Data.MySqlClient

Public Class frmCoMaker
    Inherits frmGridDialog
    ''' <summary>
    ''' The caller sets this before showing the dialog. Load reads it once, so changing it
    ''' afterwards doesn't refresh the list.
    ''' </summary>
    Public Loan_ID_pass As Integer

    Public Sub New()
        Me.Text = "Co-Makers"
        Me.ClientSize = New System.Drawing.Size(640, 300)
    End Sub

    ''' <summary>
    ''' The co-makers of the loan are read each time the dialog opens; the id columns are hidden.
    ''' </summary>
    Private Sub frmCoMaker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myAdapter As MySqlDataAdapter
        Dim myDataTable As New DataTable

        Try
            myAdapter = CreateAdapterCommands_Comaker()
            myAdapter.SelectCommand.Parameters("@idloan").Value = Loan_ID_pass
            myAdapter.Fill(myDataTable)
            DataGridView1.DataSource = myDataTable
            For Each column As DataGridViewColumn In DataGridView1.Columns
                ' StartsWith compares case-sensitively, so "idloan" is hidden but "IdLoan" would
                ' stay visible. Any name that begins with "id" is hidden.
                column.Visible = Not column.Name.StartsWith("id")
            Next
        Catch ex As Exception
            ' When the read fails, the grid is left with no rows and the dialog still opens.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
