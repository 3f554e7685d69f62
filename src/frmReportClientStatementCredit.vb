Imports MySql.Data.MySqlClient

Public Class frmReportClientStatementCredit
    Inherits frmGridDialog
    Public idclient_pass As Integer
    Public client_code_pass As String
    Public account_name_pass As String

    ''' <summary>
    ''' Held for the form's life; its ClientStatement table is what the grid binds to.
    ''' </summary>
    Private dsStatement As New dsClientStatement
    Friend WithEvents LabelClient As New System.Windows.Forms.Label With {.Name = "LabelClient", .Dock = DockStyle.Top, .Size = New System.Drawing.Size(800, 30),
        .Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)}

    Public Sub New()
        Me.Text = "Client Statement - Credit"
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(LabelClient)
    End Sub

    ''' <summary>
    ''' Each credit (savings) account of the client gives its posted lines, with the balance
    ''' running credit minus debit from 0 at the account's first line, as the verification screen
    ''' shows it. The lines go into the ClientStatement table of dsClientStatement, which the grid
    ''' shows in place of a report.
    ''' </summary>
    Private Sub frmReportClientStatementCredit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myAdapterAccounts As MySqlDataAdapter
        Dim myAdapterDetails As MySqlDataAdapter
        Dim accounts As New DataTable
        Dim details As New DataTable
        Dim balance As Double

        LabelClient.Text = client_code_pass & "   " & account_name_pass
        ' Cleared first because the loop below appends a row per line. Without this, a second load
        ' would show every line twice.
        dsStatement.ClientStatement.Clear()
        Try
            myAdapterAccounts = CreateAdapterCommands_Verification_Accounts()
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = idclient_pass
            ' ProjectID limits the accounts to the current project.
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.Fill(accounts)

            ' One details adapter serves every account; only its @idaccount_register value changes
            ' per pass.
            myAdapterDetails = CreateAdapterCommands_Verification_AccountsDetails()
            For Each account As DataRow In accounts.Rows
                ' Fill appends to a table. Without Clear, the previous account's lines would be
                ' read again and added into this account's balance.
                details.Clear()
                myAdapterDetails.SelectCommand.Parameters("@idaccount_register").Value = account("idaccount_register")
                myAdapterDetails.Fill(details)
                ' Worked example: credits 1000, 0, 15, 500 against debits 0, 200, 0, 0 give
                ' balances 1,000.00, 800.00, 815.00, 1,315.00.
                balance = 0
                For Each line As DataRow In details.Rows
                    balance = balance + line("credit") - line("debit")
                    ' Nothing goes into the nature column, which is hidden below. The date, the
                    ' amounts and the balance are stored as already formatted strings.
                    dsStatement.ClientStatement.AddClientStatementRow(account("idaccount_register"), account("doc_num") & "", account("short_name") & "", Nothing, Format(line("doc_date"), "MM/dd/yyyy"), line("doc_type") & "", line("doc_num") & "", Format(line("debit"), "#,##0.00"), Format(line("credit"), "#,##0.00"), Format(balance, "#,##0.00"))
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The grid is bound even after a failed read, and then shows the lines added before the
        ' failure.
        DataGridView1.DataSource = dsStatement.ClientStatement
        DataGridView1.Columns("idaccount_register").Visible = False
        DataGridView1.Columns("nature").Visible = False
    End Sub
End Class
