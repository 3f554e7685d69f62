' Computes loan and savings-account balances from posted, uncancelled transaction detail lines in
' MySQL, checks a batch of entries for balances that would turn negative, closes fully paid loans,
' and looks up loan, document and ledger records. Every routine runs on the shared connection
' myConn and builds its own command, adapter and table, disposing them in Finally. Balances come
' from one aggregate SUM query over trandet joined to tran and either trandet_loan or
' trandet_account, filtered by loan or account register, ledger code, posting flags and usually a
' date cutoff. CheckNegativeBalance and LoanAppClosing walk the first table of a caller's DataSet
' row by row: each first calls Get_InterestService_FromLoan to skip interest and service lines,
' then calls the matching balance helper. Most routines show errors in a message box and return
' their default of zero, empty or False, so a caller cannot tell a failed query from an empty
' result; Get_ClientLoanBalance_Close rethrows instead.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Module ModuleFunctionLoan

    ''' <summary>
    ''' Returns debits minus credits posted to one ledger code for one loan, up to and including
    ''' doc_date, so for a debit-normal loan account a positive result is what is still owed.
    ''' Example: debits of 10000 and credits of 3000 on or before the date give 7000. The result is
    ''' not rounded, and 0 comes back both when nothing matches and when the query fails.
    ''' </summary>
    Public Function Get_ClientLoanBalance_Principal(idloan As String, idgl4 As String, doc_date As Date) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            ' Both joins are written LEFT, but the WHERE conditions on tl.idloan and t.posted drop
            ' any detail line without a loan link or a parent transaction, so only linked, posted,
            ' uncancelled lines are summed. Without GROUP BY the aggregate always returns one row,
            ' and that row holds NULL when no line matches.
            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            ' The date is passed as a yyyy-MM-dd string, so the comparison with t.doc_date does
            ' not depend on the client's regional date format.
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            ' Fill opens myConn if it is closed and closes it again afterwards, so this read works
            ' whether or not the caller has opened the connection.
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    ' NULL here means no matching lines, which leaves the balance at 0.
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = .Rows(0).Item("balance")
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Marks loans as closed once nothing remains unpaid on them. For each row of the first table
    ''' in myDataSet that carries an idloan, it skips interest and service lines and recomputes the
    ''' remaining amount with Get_ClientLoanBalance_Close. When that amount is zero or less, it
    ''' shows a notice and sets loan.closed to '1'. The row's own debit and credit are read but do
    ''' not enter the test, so only amounts already posted decide the outcome.
    ''' </summary>
    Public Sub LoanAppClosing(myDataSet As DataSet)
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand

        Try
            Dim serverDate As Date = GetServerDate()
            Dim idloan As String = ""
            Dim doc_num_loan As String = ""
            Dim gl4_name As String = ""

            Dim balance As Double = 0.0
            Dim debit As Double = 0.0
            Dim credit As Double = 0.0

            ' The UPDATE below goes through ExecuteNonQuery, which needs myConn to be open
            ' already; unlike the adapter reads, it does not open the connection itself.
            mycmd.Connection = myConn

            With myDataSet.Tables(0)
                For i As Integer = 0 To .Rows.Count - 1
                    ' Appending "" turns a DBNull idloan into an empty string, so rows without a
                    ' loan are skipped instead of throwing.
                    idloan = .Rows(i).Item("idloan") & ""
                    balance = 0.0
                    debit = 0.0
                    credit = 0.0

                    'get balance of the client account per idgl4
                    If idloan <> "" Then

                        Dim gl_info As New GL_INFO
                        Dim interest_code As String = ""
                        Dim service_code As String = ""
                        Dim idgl4_item As String = ""

                        ' The loan's ledger record supplies the interest and service account
                        ' codes; comparing each row's idgl4 with them lets only principal lines
                        ' through.
                        gl_info = Get_InterestService_FromLoan(idloan) 'Get the ID of the account from the loan
                        interest_code = gl_info.interest_code
                        service_code = gl_info.service_code

                        ' These direct assignments from the row throw on DBNull. The exception
                        ' ends the whole loop and is shown by the Catch below, so rows after it
                        ' are not processed.
                        doc_num_loan = .Rows(i).Item("doc_num_loan")
                        idgl4_item = .Rows(i).Item("idgl4")

                        ' VB string equality treats Nothing as an empty string, so when the lookup
                        ' found no ledger record, a row with an empty idgl4 is also skipped here.
                        If idgl4_item = interest_code Or idgl4_item = service_code Then
                            Continue For
                        End If

                        gl4_name = .Rows(i).Item("gl4_name")
                        debit = .Rows(i).Item("debit")
                        credit = .Rows(i).Item("credit")
                        ' The closing test uses the loan amount minus the credits posted to the
                        ' loan's own account, with no date cutoff. If no credit has been posted,
                        ' Get_ClientLoanBalance_Close returns the whole loan amount.
                        balance = Get_ClientLoanBalance_Close(idloan)

                        ' Zero counts as paid. A loan amount of 5000 with 5000 credited gives 0
                        ' and is closed, and an overpaid loan with a negative result is closed
                        ' too; one with 4999.99 credited gives 0.01 and stays open.
                        If balance <= 0 Then
                            MsgBox("[ LOAN WILL BE CLOSED ]" & vbNewLine & _
                                "Loan reference: ".PadRight(50) & doc_num_loan.Trim & vbNewLine & _
                                "Loan type: ".PadRight(50) & gl4_name.Trim & vbNewLine & _
                                "Loan balance: ".PadRight(50) & balance.ToString.Trim, MsgBoxStyle.Exclamation)
                            mycmd.CommandText = "UPDATE loan SET closed='1' WHERE idloan=@idloan"
                            ' Clearing before adding keeps a single @idloan parameter when several
                            ' loans in the batch are closed with the same command object.
                            mycmd.Parameters.Clear()
                            mycmd.Parameters.AddWithValue("@idloan", idloan)
                            mycmd.ExecuteNonQuery()
                        ElseIf balance > 0 Then
                            'No need to show anything
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns False if any row of the batch would leave a loan or a savings account with a
    ''' negative balance, or if any error occurs. Every row is examined, with one message box per
    ''' negative result, so the user sees all problems in one pass. Rows with interest or service
    ''' codes, ordinary or diminishing, are skipped entirely. A row may carry both an idloan and an
    ''' idaccount_register; both tests then run on the same debit and credit.
    ''' </summary>
    Public Function CheckNegativeBalance(myDataSet As DataSet) As Boolean
        Dim flagBalanced As Boolean = True
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim has_error As Boolean = False

        Dim idloan As String = ""
        Dim idaccount_register As String = ""
        Dim idgl4 As String = ""
        Dim gl4_name As String = ""
        Dim doc_num_loan As String = ""

        Dim balance As Double = 0.0
        Dim debit As Double = 0.0
        Dim credit As Double = 0.0
        Dim idclient_register As String = ""
        Dim client_name As String = ""

        Try
            mycmd.Connection = myConn

            With myDataSet.Tables(0)
                For row As Integer = 0 To .Rows.Count - 1
                    ' The & "" appends turn DBNull into empty strings; these two fields decide
                    ' which of the two balance tests below apply.
                    idloan = .Rows(row).Item("idloan") & ""
                    idaccount_register = .Rows(row).Item("idaccount_register") & ""
                    Dim gl_info As New GL_INFO
                    Dim interest_code As String = ""
                    Dim service_code As String = ""
                    Dim interest_code_dim As String = ""
                    Dim service_code_dim As String = ""

                    ' One ledger lookup runs per row, even when consecutive rows share a loan.
                    gl_info = Get_InterestService_FromLoan(idloan) 'Get the ID of the account from the loan
                    interest_code = gl_info.interest_code
                    service_code = gl_info.service_code
                    interest_code_dim = gl_info.interest_code_dim
                    service_code_dim = gl_info.service_code_dim
                    balance = 0.0
                    debit = 0.0
                    credit = 0.0
                    ' Assigning a DBNull idgl4 to a String throws; the Catch then shows the error
                    ' and the function returns False.
                    idgl4 = .Rows(row).Item("idgl4")

                    ' Both the plain and the diminishing interest and service codes are excluded,
                    ' so only principal and account lines are tested.
                    If idgl4 = interest_code Or idgl4 = service_code Then
                        Continue For
                    ElseIf idgl4 = interest_code_dim Or idgl4 = service_code_dim Then
                        Continue For
                    End If

                    gl4_name = .Rows(row).Item("gl4_name")

                    'get participant/depositor information
                    idclient_register = .Rows(row).Item("client_code") & ""
                    client_name = .Rows(row).Item("account_name") & ""

                    ' These are read as numbers, so a DBNull debit or credit throws and makes the
                    ' whole check fail.
                    debit = .Rows(row).Item("debit")
                    credit = .Rows(row).Item("credit")

                    'if membership is loan
                    If idloan <> "" Then
                        doc_num_loan = .Rows(row).Item("doc_num_loan")
                        ' The current balance has no date cutoff: it is the loan amount minus
                        ' every posted, uncancelled credit to this loan and code. Example: a 10000
                        ' loan with 9500 already credited gives 500.
                        balance = Get_ClientLoanBalance_Check(idloan, idgl4) 'get current balance

                        'compute the resulting balance between current balance and the active amount
                        balance += debit - credit
                        ' Rounding to cents keeps floating-point residue such as -0.0000001 from
                        ' being reported as a negative balance.
                        balance = Math.Round(balance, 2)
                        ' Continuing the example: a row crediting 600 gives 500 - 600 = -100 and
                        ' is flagged, while a row crediting exactly 500 gives 0 and passes.
                        If balance < 0 Then
                            has_error = True
                            MsgBox("[ NEGATIVE BALANCE DETECTED ]" & vbNewLine & _
                                   "Item:".PadRight(50) & (row + 1).ToString & vbNewLine & _
                                   "Loan Ref:".PadRight(50) & doc_num_loan.Trim & vbNewLine & _
                                   "Code:".PadRight(50) & idclient_register.Trim & vbNewLine & _
                                   "Name:".PadRight(50) & client_name.Trim & vbNewLine & _
                                   "Loan:".PadRight(50) & gl4_name.Trim & vbNewLine & _
                                   "Resulting Balance:".PadRight(50) & balance.ToString.Trim, _
                                   MsgBoxStyle.Exclamation, _
                                   "Check Negative Balance")
                        End If
                    End If

                    'if membership is participant/depositor
                    If idaccount_register <> "" Then
                        ' The account reference reuses doc_num_loan for the message below; if the
                        ' row also had a loan, the loan reference is overwritten here.
                        doc_num_loan = .Rows(row).Item("doc_num_ar")
                        ' Account balances are credit-normal: the helper returns all posted
                        ' credits minus debits with no date cutoff, so the row's credit adds to
                        ' the balance and its debit draws it down.
                        balance = Get_Client_Account_Balance_Check(idaccount_register) 'get current balance

                        'compute the resulting balance between current balance and the active amount
                        balance += credit - debit
                        balance = Math.Round(balance, 2)
                        ' Example: 1000 credited and 200 debited give 800; a row debiting 900
                        ' gives -100 and is flagged, while a row debiting 800 leaves 0 and passes.
                        If balance < 0 Then
                            has_error = True
                            MsgBox("[ Negative balance detected ]" & vbNewLine & _
                                    "Item:     " & (row + 1).ToString & vbNewLine & _
                                    "Acct Ref: " & doc_num_loan & vbNewLine & _
                                    "Code:     " & idclient_register & vbNewLine & _
                                    "Name:     " & Trim(client_name) & vbNewLine & _
                                    "Account:  " & gl4_name & vbNewLine & _
                                    "Resulting Balance: " & balance.ToString, _
                                    MsgBoxStyle.Exclamation, _
                                    "Check Negative Balance")
                        End If
                    End If

                Next
            End With

            ' This is reached only when the loop finishes.
            If has_error Then
                ' Either test can set has_error and nothing resets it, so a single negative row
                ' among many makes the whole batch fail.
                flagBalanced = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Any exception, including one from a malformed row, counts as not balanced, so the
            ' caller does not act on a partial check.
            flagBalanced = False
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return flagBalanced
    End Function

    ''' <summary>
    ''' Adds the loan's principal, interest and service balances up to doc_date, each as debits
    ''' minus credits. It returns as soon as the running total drops below zero. The interest and
    ''' service codes come from GetGLCodeName on the principal code. Example: principal 5000,
    ''' interest 200 and service 100 give 5300; a principal of -50 is returned at once without
    ''' reading the other two.
    ''' </summary>
    Public Function Get_ClientLoanBalance(idloan As String, idgl4 As String, doc_date As Date) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            'STEP #1: Get balance of the loan account
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            ' The same command and table serve all three queries, so parameters and rows are
            ' cleared before each one to avoid duplicate parameter names and leftover rows.
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = .Rows(0).Item("balance")
                        If balance < 0 Then
                            Return balance
                        End If
                    End If
                End If
            End With

            'STEP #2: Get balance of the interest account
            Dim gl_info As New GL_INFO
            Dim gl4_interest, gl4_service As String
            ' This lookup is keyed by the principal's ledger code, while the row-level checks use
            ' Get_InterestService_FromLoan, which is keyed by the loan.
            gl_info = GetGLCodeName(idgl4)
            gl4_interest = gl_info.interest_code
            gl4_service = gl_info.service_code
            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", gl4_interest)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        ' += keeps the principal from step 1; a NULL interest sum adds nothing.
                        balance += .Rows(0).Item("balance")
                        If balance < 0 Then
                            Return balance
                        End If
                    End If
                End If
            End With

            'STEP #3: Get balance of the service account
            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", gl4_service)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        ' Example: a running total of 120 and a service balance of -150 give -30,
                        ' which is returned.
                        balance += .Rows(0).Item("balance")
                        If balance < 0 Then
                            Return balance
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            ' After the message, whatever total had been accumulated before the failure is
            ' returned.
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Returns only the principal part that Get_ClientLoanBalance computes in its first step:
    ''' debits minus credits on idgl4 for the loan up to doc_date, unrounded, and the same value
    ''' whether it is negative or not.
    ''' </summary>
    Public Function Get_ClientLoanBalance_Diminishing(idloan As String, idgl4 As String, doc_date As Date) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            'STEP #1: Get balance of the loan account
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = .Rows(0).Item("balance")
                        If balance < 0 Then
                            Return balance
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Runs the same principal query as Get_ClientLoanBalance_Principal but rounds to two decimals,
    ''' so 1234.5649 becomes 1234.56.
    ''' </summary>
    Public Function Get_ClientLoanBalance2(idloan As String, idgl4 As String, doc_date As Date) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = Math.Round(.Rows(0).Item("balance"), 2)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' The debit flag picks the sign, so one routine serves both debit-normal and credit-normal
    ''' accounts. Example: debits of 1000 and credits of 400 up to doc_date give 600 when debit is
    ''' True and -600 when it is False. The result is not rounded.
    ''' </summary>
    Public Function Get_ClientLoanBalance3(idloan As String, idgl4 As String, doc_date As Date, debit As Boolean) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            If debit = True Then
                mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            Else
                mycmd.CommandText = "SELECT (sum(credit) - sum(debit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            End If
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))

            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = .Rows(0).Item("balance")
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Returns the remaining principal of a loan with no date cutoff: the loan amount from the loan
    ''' row minus the sum of every posted, uncancelled credit to idgl4 linked to the loan. Debits on
    ''' that code are ignored, so later disbursements do not raise the result. Example: a 10000 loan
    ''' with two credits of 2500 gives 5000.
    ''' </summary>
    Public Function Get_ClientLoanBalance_Check(idloan As String, idgl4 As String) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            Dim loan_amount As Double

            'compute the loan amount
            mycmd.CommandText = "SELECT l.addon, l.idgl4, l.loan_amount FROM loan l WHERE l.idloan=@idloan"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)
            ' A missing loan row or a NULL amount leaves 0 here, and the result then becomes the
            ' negative of whatever has been credited.
            loan_amount = 0.0
            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("loan_amount")) Then
                        loan_amount = .Rows(0).Item("loan_amount")
                    End If
                End If
            End With

            ' There is no doc_date filter, so credits dated after the entry being checked also
            ' count.
            mycmd.CommandText = "SELECT sum(credit) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' "
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)
            With myds
                If .Rows.Count > 0 Then
                    ' With no posted credits the sum is NULL, and the full loan amount is returned.
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        Dim paidAmount As Double = 0.0
                        paidAmount = .Rows(0).Item("balance")
                        loan_amount -= paidAmount
                    End If
                    ' The result is rounded to cents, so a fully paid loan compares as exactly 0.
                    balance = Math.Round(loan_amount, 2)
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Computes the remaining principal used for closing. It works like
    ''' Get_ClientLoanBalance_Check, but takes the ledger code from the loan row itself instead of
    ''' from the caller. Example: a loan of 8000 with 8000 credited on its own code returns 0.
    ''' </summary>
    Public Function Get_ClientLoanBalance_Close(idloan As String) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            Dim idgl4 As String = ""
            Dim addon As Boolean = False
            Dim loan_amount As Double

            mycmd.CommandText = "SELECT l.addon, l.idgl4, l.loan_amount FROM loan l WHERE l.idloan=@idloan"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)
            loan_amount = 0.0

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("addon")) Then
                        addon = .Rows(0).Item("addon")
                    End If
                    If Not IsDBNull(.Rows(0).Item("idgl4")) Then
                        idgl4 = .Rows(0).Item("idgl4")
                    End If
                    If Not IsDBNull(.Rows(0).Item("loan_amount")) Then
                        loan_amount = .Rows(0).Item("loan_amount")
                    End If
                End If
            End With

            mycmd.CommandText = "SELECT sum(credit) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' "
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)
            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        Dim paidAmount As Double = 0.0
                        paidAmount = .Rows(0).Item("balance")
                        loan_amount -= paidAmount
                    End If
                    ' Rounding to cents turns a residue such as 0.000001 into 0, which
                    ' LoanAppClosing treats as paid.
                    balance = Math.Round(loan_amount, 2)
                End If
            End With

        Catch ex As Exception
            ' The caller must not take a balance that could not be read as paid.
            Throw
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Returns the debit-minus-credit balance of one ledger code for a loan as of the date
    ''' GetForwardDate returns; the doc_date argument does not set the cutoff. A negative result is
    ''' reported as 0, so an overpaid -120 comes back as 0.
    ''' </summary>
    Public Function Get_ClientLoanBalanceForward(idloan As String, idgl4 As String, doc_date As Date) As Double
        Dim forwardDate As Date = GetForwardDate()
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            mycmd.Parameters.AddWithValue("@doc_date", Format(forwardDate, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = .Rows(0).Item("balance")
                        If balance < 0 Then
                            balance = 0
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Returns the credit-normal balance of one account register: credits minus debits up to and
    ''' including dateBalance. Example: 1500 credited and 400 debited give 1100. The dr and cr sums
    ''' are fetched separately, and each is checked for NULL on its own and counted as 0.
    ''' </summary>
    Public Function Get_Client_Account_Balance_PerDate(idaccount_register As String, dateBalance As Date) As Double
        Dim balance As Double = 0.0
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand

        Try
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT sum(td.debit) as dr, sum(td.credit) as cr " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
                                "WHERE (ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0') " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            mycmd.Parameters.AddWithValue("@doc_date", Format(dateBalance, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim debit, credit As Double
                    debit = 0.0
                    credit = 0.0
                    If Not IsDBNull(.Rows(0).Item("dr")) Then
                        debit = .Rows(0).Item("dr")
                    End If
                    If Not IsDBNull(.Rows(0).Item("cr")) Then
                        credit = .Rows(0).Item("cr")
                    End If
                    balance = credit - debit
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Runs the same query as Get_Client_Account_Balance_PerDate with the sign reversed, for
    ''' debit-normal accounts: 1500 debited and 400 credited give 1100.
    ''' </summary>
    Public Function Get_Client_Account_Balance_PerDate_Debit(idaccount_register As String, dateBalance As Date) As Double
        Dim balance As Double = 0.0
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand

        Try
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT sum(td.debit) as dr, sum(td.credit) as cr " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
                                "WHERE (ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0') " & _
                                "AND t.doc_date <=@doc_date"
            mycmd.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            mycmd.Parameters.AddWithValue("@doc_date", Format(dateBalance, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim debit, credit As Double
                    debit = 0.0
                    credit = 0.0
                    If Not IsDBNull(.Rows(0).Item("dr")) Then
                        debit = .Rows(0).Item("dr")
                    End If
                    If Not IsDBNull(.Rows(0).Item("cr")) Then
                        credit = .Rows(0).Item("cr")
                    End If
                    balance = debit - credit
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Returns the current credit-normal balance of an account register over all posted,
    ''' uncancelled lines, with no date cutoff; CheckNegativeBalance adds the pending entry to it.
    ''' </summary>
    Public Function Get_Client_Account_Balance_Check(idaccount_register As String) As Double
        Dim balance As Double = 0.0
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand

        Try
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT sum(td.debit) as dr, sum(td.credit) as cr " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
                                "WHERE (ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0') "
            mycmd.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim debit, credit As Double
                    debit = 0.0
                    credit = 0.0
                    If Not IsDBNull(.Rows(0).Item("dr")) Then
                        debit = .Rows(0).Item("dr")
                    End If
                    If Not IsDBNull(.Rows(0).Item("cr")) Then
                        credit = .Rows(0).Item("cr")
                    End If
                    balance = credit - debit
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Looks up a loan by its document number through doc_num and returns its idloan. It returns 0
    ''' when no loan matches, when the id is not positive, or when the query fails. If several loans
    ''' share the number, the first row returned wins.
    ''' </summary>
    Public Function Check_LoanNumber_Exist(loan_number As String) As Integer
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim idloan As Integer = 0

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT idloan " & _
                                "FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " & _
                                "WHERE d.doc_num=@doc_num"
            mycmd.Parameters.AddWithValue("@doc_num", loan_number)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim temp_idloan As Integer = 0
                    If Not IsDBNull(.Rows(0).Item("idloan")) Then
                        ' Assigning to an Integer converts the value; a value that cannot convert
                        ' throws, and the function then returns 0 through the Catch.
                        temp_idloan = .Rows(0).Item("idloan")
                    End If
                    If temp_idloan > 0 Then
                        idloan = temp_idloan
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return idloan
    End Function

    ''' <summary>
    ''' Fetches a loan by document number, together with its ledger record's name and its interest,
    ''' fines and service codes. When nothing matches or the query fails, the freshly created
    ''' LOAN_ITEMS is returned with whatever defaults its type gives.
    ''' </summary>
    Public Function Check_LoanItems(loan_number As String) As LOAN_ITEMS
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim loanitems As New LOAN_ITEMS
        Dim returns As LOAN_ITEMS = loanitems

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT l.idloan, l.idgl4, d.doc_num, g.interest, g.gl4_name, g.fines, l.diminishing, g.interest_dim, g.service, g.service_dim " & _
                                "FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " & _
                                "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " & _
                                "WHERE d.doc_num=@doc_num"
            mycmd.Parameters.AddWithValue("@doc_num", loan_number)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    ' ToString on a DBNull gives an empty string, so a loan whose ledger record is
                    ' missing through the LEFT JOIN yields empty codes instead of an exception.
                    loanitems.idloan = .Rows(0).Item("idloan").ToString
                    loanitems.idgl4 = .Rows(0).Item("idgl4").ToString
                    loanitems.doc_num = .Rows(0).Item("doc_num").ToString
                    loanitems.interest_code = .Rows(0).Item("interest").ToString
                    loanitems.loan_title = .Rows(0).Item("gl4_name").ToString
                    loanitems.fines_code = .Rows(0).Item("fines").ToString
                    loanitems.diminishing = .Rows(0).Item("diminishing").ToString
                    loanitems.interest_code_dim = .Rows(0).Item("interest_dim").ToString
                    loanitems.service_code = .Rows(0).Item("service").ToString
                    loanitems.service_code_dim = .Rows(0).Item("service_dim").ToString
                    returns = loanitems
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return returns
    End Function

    ''' <summary>
    ''' Checks only the doc_num table, so it finds a number already used by any document, not just
    ''' by a loan; it returns the iddoc_num, or 0.
    ''' </summary>
    Public Function Check_LoanNumber_Exist_Doc_Num(loan_number As String) As Integer
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim iddoc_num As Integer = 0

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT iddoc_num, doc_num " & _
                                "FROM doc_num " & _
                                "WHERE doc_num=@doc_num"
            mycmd.Parameters.AddWithValue("@doc_num", loan_number)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim temp_iddoc_num As Integer = 0
                    If Not IsDBNull(.Rows(0).Item("iddoc_num")) Then
                        temp_iddoc_num = .Rows(0).Item("iddoc_num")
                    End If
                    If temp_iddoc_num > 0 Then
                        iddoc_num = temp_iddoc_num
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return iddoc_num
    End Function

    ''' <summary>
    ''' Zeroes the stored loan_balance, interest_forward and service_forward columns on every loan
    ''' of the current ProjectID. Returns True once the update has executed, even if it matched no
    ''' rows, and False after a failure.
    ''' </summary>
    Public Function Reset_Loan_FWD_Balance() As Boolean
        Dim mycmd As New MySqlCommand
        Dim resetDone As Boolean = False

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "UPDATE loan SET loan_balance='0', interest_forward='0',service_forward='0' " & _
                                "WHERE idproject=@idproject"
            mycmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' ExecuteNonQuery needs myConn to be open already.
            mycmd.ExecuteNonQuery()
            resetDone = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mycmd.Dispose()
        End Try

        Return resetDone
    End Function

    ''' <summary>
    ''' After a Yes confirmation, marks every loan of the current project as posted, released and
    ''' not closed. It then posts all of the project's transactions of the cash-disbursement and
    ''' DM/CM document types. The three updates run one after another on the same command; if one
    ''' throws, the earlier ones stay applied and only the error message is shown. Setting closed to
    ''' '0' reopens loans that LoanAppClosing had closed.
    ''' </summary>
    Public Sub Post_All_Loans()
        Dim mycmd As New MySqlCommand
        Dim cv_id As String = ""
        Dim dmcm_id As String = ""

        Try
            If MsgBox("Post All Loans. Continue?", MsgBoxStyle.YesNo, "Post All Loans") = MsgBoxResult.Yes Then
                mycmd.Connection = myConn
                mycmd.CommandText = "UPDATE loan SET posted='1', released='1', closed='0' " & _
                                    "WHERE idproject=@idproject"
                mycmd.Parameters.Clear()
                mycmd.Parameters.AddWithValue("@idproject", ProjectID)
                mycmd.ExecuteNonQuery()

                ' Document-type ids are looked up by name, so these strings must match the names
                ' stored for those types.
                cv_id = GetDocTypeID("CASH DISBURSEMENT")
                dmcm_id = GetDocTypeID("DM/CM")

                ' Transactions of other document types keep their posted flag as it was.
                mycmd.CommandText = "UPDATE tran SET posted='1' WHERE idproject=@idproject AND iddoc_type=@iddoc_type"
                mycmd.Parameters.Clear()
                mycmd.Parameters.AddWithValue("@idproject", ProjectID)
                mycmd.Parameters.AddWithValue("@iddoc_type", cv_id)
                mycmd.ExecuteNonQuery()

                mycmd.CommandText = "UPDATE tran SET posted='1' WHERE idproject=@idproject AND iddoc_type=@iddoc_type"
                mycmd.Parameters.Clear()
                mycmd.Parameters.AddWithValue("@idproject", ProjectID)
                mycmd.Parameters.AddWithValue("@iddoc_type", dmcm_id)
                mycmd.ExecuteNonQuery()

                MsgBox("All Loans and CV/DM/CM posted successfully.", MsgBoxStyle.Information, "Posting All Loans")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mycmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the idcheck_out of the first check_out row for a check-number id. It returns 0 when
    ''' none exists, when the id is not positive, or when the query fails; errors are shown through
    ''' ErrorMessage.
    ''' </summary>
    Public Function Check_CheckOut_Exist_Doc_Num(idcheck_num As String) As Integer
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim idcheck_out As Integer = 0

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT idcheck_out " & _
                                "FROM check_out " & _
                                "WHERE idcheck_num=@idcheck_num"
            mycmd.Parameters.AddWithValue("@idcheck_num", idcheck_num)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim temp As Integer = 0
                    If Not IsDBNull(.Rows(0).Item("idcheck_out")) Then
                        temp = .Rows(0).Item("idcheck_out")
                    End If
                    If temp > 0 Then
                        idcheck_out = temp
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return idcheck_out
    End Function

    ''' <summary>
    ''' Returns the idtran of the first transaction that uses a document-number id, or 0, so callers
    ''' can test whether that number is already taken by a transaction.
    ''' </summary>
    Public Function Check_DocNum_Exist_Doc_Num(iddoc_num As String) As Integer
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim idtran As Integer = 0

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT idtran " & _
                                "FROM tran " & _
                                "WHERE iddoc_num=@iddoc_num"
            mycmd.Parameters.AddWithValue("@iddoc_num", iddoc_num)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim temp As Integer = 0
                    If Not IsDBNull(.Rows(0).Item("idtran")) Then
                        temp = .Rows(0).Item("idtran")
                    End If
                    If temp > 0 Then
                        idtran = temp
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return idtran
    End Function

    ''' <summary>
    ''' Sums the interest column of a loan's amortization schedule and rounds to two decimals. An
    ''' empty schedule, a zero or negative total, or a failure all return 0. Example: rows of
    ''' 100.125 and 50.333 sum to 150.458, and 150.46 is returned.
    ''' </summary>
    Public Function Get_TotalInterest_FromAmort(idloan As String) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim totalInterest As Double = 0.0

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT sum(interest) as totalinterest " & _
                                "FROM amort " & _
                                "WHERE idloan=@idloan"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim temp As Double = 0.0
                    If Not IsDBNull(.Rows(0).Item("totalinterest")) Then
                        temp = .Rows(0).Item("totalinterest")
                    End If
                    If temp > 0 Then
                        totalInterest = Math.Round(temp, 2)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return totalInterest
    End Function

    ''' <summary>
    ''' Works like Get_TotalInterest_FromAmort on the service column: schedule entries of 40 and
    ''' 35.5 return 75.5, and a non-positive total returns 0.
    ''' </summary>
    Public Function Get_TotalService_FromAmort(idloan As String) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim totalService As Double = 0.0

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT sum(service) as totalservice " & _
                                "FROM amort " & _
                                "WHERE idloan=@idloan"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    Dim temp As Double = 0.0
                    If Not IsDBNull(.Rows(0).Item("totalservice")) Then
                        temp = .Rows(0).Item("totalservice")
                    End If
                    If temp > 0 Then
                        totalService = Math.Round(temp, 2)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return totalService
    End Function

    ''' <summary>
    ''' Resolves a loan to its ledger record in two queries: first the loan's idgl4, then the gl4
    ''' row with its name, flags and related interest and service codes, plain and diminishing. If
    ''' the loan or ledger row is missing, the fields preset to Nothing stay that way. If a query
    ''' throws, err_result is returned after the message.
    ''' </summary>
    Public Function Get_InterestService_FromLoan(idloan As String) As GL_INFO
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim gl_info As New GL_INFO
        Dim idgl4 As String = ""

        ' Presetting every field gives callers a defined result when no ledger row is found; VB
        ' string comparisons then treat these fields as empty strings.
        gl_info.idgl4 = Nothing
        gl_info.gl4_code = Nothing
        gl_info.gl4_name = Nothing
        gl_info.debit = Nothing
        gl_info.subsidiary = Nothing
        gl_info.account = Nothing
        gl_info.interest_code = Nothing
        gl_info.service_code = Nothing
        gl_info.interest_code_dim = Nothing
        gl_info.service_code_dim = Nothing
        Dim err_result As GL_INFO = gl_info

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT idgl4 " & _
                                "FROM loan " & _
                                "WHERE idloan=@idloan"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    ' With no loan row, idgl4 stays "" and the second query looks for a ledger
                    ' record with an empty id.
                    idgl4 = .Rows(0).Item("idgl4").ToString
                End If
            End With

            mycmd.CommandText = "SELECT gl4_code, gl4_name, debit, subsidiary, account, interest, service, interest_dim, service_dim " & _
                                "FROM gl4 " & _
                                "WHERE idgl4=@idgl4"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    gl_info.idgl4 = idgl4
                    gl_info.gl4_code = .Rows(0).Item("gl4_code").ToString
                    gl_info.gl4_name = .Rows(0).Item("gl4_name").ToString
                    gl_info.debit = .Rows(0).Item("debit").ToString
                    gl_info.subsidiary = .Rows(0).Item("subsidiary").ToString
                    gl_info.account = .Rows(0).Item("account").ToString
                    ' These codes are what CheckNegativeBalance and LoanAppClosing compare with
                    ' each row's idgl4 to skip non-principal lines.
                    gl_info.interest_code = .Rows(0).Item("interest").ToString
                    gl_info.service_code = .Rows(0).Item("service").ToString
                    gl_info.interest_code_dim = .Rows(0).Item("interest_dim").ToString
                    gl_info.service_code_dim = .Rows(0).Item("service_dim").ToString
                End If
            End With
            ' Returning inside Try still runs the Finally block, so the command and adapter are
            ' disposed on success too.
            Return gl_info

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return err_result
    End Function

    ''' <summary>
    ''' Rounds to the nearest hundred, using Math.Round's default rule that sends halves to the even
    ''' value: 1249 gives 1200, 250 gives 200 and 350 gives 400. No return type is declared, so the
    ''' result is an Object holding a Double.
    ''' </summary>
    Public Function NearestHundred(ByVal num As Long)
        Return Math.Round(num / 100, 0) * 100
    End Function

    ''' <summary>
    ''' Age in whole years on curr_date: one less while that year's birthday is still ahead.
    ''' </summary>
    Public Function Get_Age(birthdate As Date, curr_date As Date) As Integer
        Dim born_month As Integer = 0
        Dim current_month As Integer = 0
        Dim diffs_year As Integer = 0

        ' Starts from the difference in calendar years and subtracts one while this year's
        ' birthday is still ahead. Example: for someone born on day 20 of month 5, the age on day
        ' 19 of month 5, twenty-four years later, is 23, and on day 20 it is 24.
        diffs_year = Year(curr_date) - Year(birthdate)
        born_month = Month(birthdate)
        current_month = Month(curr_date)
        If born_month = current_month Then
            ' A birthday on day 29 of month 2 counts in non-leap years only from the first day of
            ' month 3, since day 28 is still before day 29.
            If curr_date.Day < birthdate.Day Then diffs_year -= 1
        ElseIf current_month < born_month Then
            diffs_year -= 1
        End If
        Return diffs_year
    End Function

    Public Function AgeInMonths(ByVal birthDate As Date, current_date As Date) As Long
        ' DateDiff with Month counts month boundaries crossed and ignores the day of the month.
        ' The 31st of one month to the 1st of the next gives 1, and the 1st to the 31st of the
        ' same month gives 0. The week arguments have no effect for this interval.
        Return DateDiff(DateInterval.Month, birthDate, current_date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
    End Function

    ''' <summary>
    ''' Matches Get_ClientLoanBalance2, but the cutoff is strictly before doc_date, so lines dated
    ''' on doc_date itself are left out. Example: a payment of 500 dated doc_date is counted by
    ''' Get_ClientLoanBalance2 but not here.
    ''' </summary>
    Public Function Get_ClientLoanBalance2_Reloan(idloan As String, idgl4 As String, doc_date As Date) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <@doc_date"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = Math.Round(.Rows(0).Item("balance"), 2)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Chooses the sign from the debit flag as Get_ClientLoanBalance3 does, with the strict
    ''' before-doc_date cutoff of the Reloan variant; the result is not rounded.
    ''' </summary>
    Public Function Get_ClientLoanBalance3_Reloan(idloan As String, idgl4 As String, doc_date As Date, debit As Boolean) As Double
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim balance As Double = 0.0

        Try
            mycmd.Connection = myConn

            If debit = True Then
                mycmd.CommandText = "SELECT (sum(debit) - sum(credit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <@doc_date"
            Else
                mycmd.CommandText = "SELECT (sum(credit) - sum(debit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                                "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                                "AND t.doc_date <@doc_date"
            End If
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            mycmd.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))

            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("balance")) Then
                        balance = .Rows(0).Item("balance")
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return balance
    End Function

    ''' <summary>
    ''' Works like Check_LoanItems but is keyed by idloan instead of document number. It also
    ''' returns maturity, terms, principal, interest, amortization, payment mode and notes, all
    ''' converted to strings. A missing loan or a failure returns the default LOAN_INFO.
    ''' </summary>
    Public Function Check_Loan_INFO(idloan As String) As LOAN_INFO
        Dim myds As New DataTable
        Dim mydb As New MySqlDataAdapter
        Dim mycmd As New MySqlCommand
        Dim loaninfo As New LOAN_INFO
        Dim returns As LOAN_INFO = loaninfo

        Try
            mycmd.Connection = myConn

            ' l.interest is aliased interest_amort because g.interest is also selected, and both
            ' would otherwise come back under the same column name.
            mycmd.CommandText = "SELECT l.idloan, l.idgl4, d.doc_num, g.interest, g.gl4_name, g.fines, l.diminishing, g.interest_dim, g.service, g.service_dim, l.maturity, l.terms, l.principal, l.interest as interest_amort, l.amortization, m.modepayment, l.notes " & _
                                "FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " & _
                                "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " & _
                                "LEFT JOIN modepayment m ON l.idmodepayment=m.idmodepayment " & _
                                "WHERE l.idloan=@idloan"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            myds.Clear()
            mydb.SelectCommand = mycmd
            mydb.Fill(myds)

            With myds
                If .Rows.Count > 0 Then
                    loaninfo.idloan = .Rows(0).Item("idloan").ToString
                    loaninfo.idgl4 = .Rows(0).Item("idgl4").ToString
                    loaninfo.doc_num = .Rows(0).Item("doc_num").ToString
                    loaninfo.interest_code = .Rows(0).Item("interest").ToString
                    loaninfo.loan_title = .Rows(0).Item("gl4_name").ToString
                    loaninfo.fines_code = .Rows(0).Item("fines").ToString
                    loaninfo.diminishing = .Rows(0).Item("diminishing").ToString
                    loaninfo.interest_code_dim = .Rows(0).Item("interest_dim").ToString
                    loaninfo.service_code = .Rows(0).Item("service").ToString
                    loaninfo.service_code_dim = .Rows(0).Item("service_dim").ToString
                    loaninfo.loan_maturity = .Rows(0).Item("maturity").ToString
                    loaninfo.loan_terms = .Rows(0).Item("terms").ToString
                    loaninfo.loan_principal = .Rows(0).Item("principal").ToString
                    loaninfo.loan_interest = .Rows(0).Item("interest_amort").ToString
                    ' The payment mode comes through a LEFT JOIN, so a loan with no matching
                    ' modepayment row gives an empty string.
                    loaninfo.loan_mode = .Rows(0).Item("modepayment").ToString
                    loaninfo.loan_amortization = .Rows(0).Item("amortization").ToString
                    loaninfo.loan_notes = .Rows(0).Item("notes").ToString
                    returns = loaninfo
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myds.Dispose()
            mydb.Dispose()
            mycmd.Dispose()
        End Try

        Return returns
    End Function

End Module
