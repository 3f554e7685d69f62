Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

    ''' <summary>
    ''' Builds the adapter for the comakers of one loan. Fill returns each comaker joined to its
    ''' client, GL and account register document number. Update writes added, changed and deleted
    ''' rows back to the comaker table. Only the comaker columns are written. doc_num, client_code,
    ''' account_name and gl4_name come from the joins and are for display, so editing them in the
    ''' DataTable changes nothing in the database. All four commands run on myConn.
    ''' </summary>
    Public Function CreateAdapterCommands_Comaker() As MySqlDataAdapter

        ' The caller sets SelectCommand.Parameters("@idloan").Value before Fill, because Fill runs
        ' the command with the parameter values as they stand and does not read a source column.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT cm.idcomaker,d.doc_num,c.client_code,c.account_name,g.gl4_name,cm.idloan,cm.idaccount_register,cm.idclient,cm.idgl4,cm.amount FROM comaker cm LEFT JOIN client c ON cm.idclient=c.idclient LEFT JOIN gl4 g ON cm.idgl4=g.idgl4 LEFT JOIN account_register ar ON cm.idaccount_register=ar.idaccount_register LEFT JOIN doc_num d ON ar.iddoc_num=d.iddoc_num WHERE cm.idloan=@idloan", myConn)
        ' Every id in this module is sent as Int16, so each must fit in -32768 to 32767.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")

        'INSERT
        myAdapterCommand.InsertCommand = New MySqlCommand("INSERT INTO comaker SET idloan=@idloan,idaccount_register=@idaccount_register,idclient=@idclient,idgl4=@idgl4,amount=@amount", myConn)
        myAdapterCommand.InsertCommand.Parameters.Add("@idcomaker", MySqlDbType.Int16, 2, "idcomaker")
        ' The fourth argument binds each insert and update parameter to a DataRow column. Update
        ' copies that row's current value into the parameter for every added or modified row. A
        ' DataTable lacking one of these columns makes Update fail.
        myAdapterCommand.InsertCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.InsertCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        myAdapterCommand.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapterCommand.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        ' The decimal parameters for amount, debit and credit read from the column of the same
        ' name in each changed DataRow when Update runs.
        myAdapterCommand.InsertCommand.Parameters.Add("@amount", MySqlDbType.Decimal, 20, "amount")

        'UPDATE
        myAdapterCommand.UpdateCommand = New MySqlCommand("UPDATE comaker SET idloan=@idloan,idaccount_register=@idaccount_register,idclient=@idclient,idgl4=@idgl4,amount=@amount WHERE idcomaker=@idcomaker", myConn)
        ' The WHERE uses the row's current idcomaker. The id loaded by Fill must stay unchanged
        ' for the update to reach the same comaker row; a changed id updates a different row or
        ' none.
        myAdapterCommand.UpdateCommand.Parameters.Add("@idcomaker", MySqlDbType.Int16, 2, "idcomaker")
        myAdapterCommand.UpdateCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.UpdateCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        myAdapterCommand.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapterCommand.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        myAdapterCommand.UpdateCommand.Parameters.Add("@amount", MySqlDbType.Decimal, 20, "amount")

        'DELETE
        myAdapterCommand.DeleteCommand = New MySqlCommand("DELETE FROM comaker WHERE idcomaker=@idcomaker", myConn)
        ' Delete needs only the key. Rows marked with Delete in the DataTable reach this command
        ' on Update, while rows taken out with Remove are never sent.
        myAdapterCommand.DeleteCommand.Parameters.Add("@idcomaker", MySqlDbType.Int16, 2, "idcomaker")

        ' The adapter is returned unfilled. Fill and Update open myConn themselves when it is
        ' closed and close it again afterwards.
        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Lists the client's accounts in one project whose GL account has debit = '0'. The filter on
    ''' g.debit in WHERE also drops any account with no matching gl4 row, despite the LEFT JOIN.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_Accounts() As MySqlDataAdapter

        ' The adapter has only a SelectCommand. It can fill a list of accounts, but Update on
        ' modified rows throws, since there is no update, insert or delete command.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT a.idaccount_register,d.doc_num,g.short_name,g.gl4_code,g.debit,a.idgl4,a.closed FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON a.idgl4=g.idgl4 WHERE a.idclient=@idclient AND a.idproject=@idproject AND g.debit='0' ORDER BY g.short_name", myConn)
        ' The caller must set both values before Fill. An account matches only when its register
        ' row carries this client and this project.
        myAdapterCommand.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapterCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        ' Each account row carries idaccount_register, which matches the parameter the account
        ' details adapters filter on.
        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Lists every posted, uncancelled line on one account register. The WHERE conditions on ta and
    ''' t exclude lines with no trandet_account or tran match. Ordering by doc_date and then idtran
    ''' keeps same-day entries in posting order.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_AccountsDetails() As MySqlDataAdapter

        ' Fill-only adapter. Rows come from trandet through trandet_account, so a transaction line
        ' appears only if it is linked to the requested register.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,t.doc_date,dt.doc_type,d.doc_num,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' ORDER BY t.doc_date,t.idtran", myConn)
        ' Set this value from the idaccount_register of an account row before each Fill. The same
        ' adapter can be refilled for another account by changing only this value.
        myAdapterCommand.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Same as the credit-side account list, but for GL accounts with debit = '1'. It also leaves
    ''' out the debit column.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_DebitAccounts() As MySqlDataAdapter

        ' Fill-only, like the other account list. It has no commands for saving changes.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT a.idaccount_register,d.doc_num,g.short_name,g.gl4_code,a.idgl4,a.closed FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON a.idgl4=g.idgl4 WHERE a.idclient=@idclient AND a.idproject=@idproject AND g.debit='1' ORDER BY g.short_name", myConn)
        ' Uses the same client and project filter as the credit-side list. An account whose gl4
        ' row has debit '1' shows up here and never in that list. One with any other debit value,
        ' or no gl4 row, shows up in neither.
        myAdapterCommand.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapterCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Builds the same query and parameter as the account details adapter, returning posted,
    ''' uncancelled lines of one register ordered by date and transaction. A change meant for both
    ''' kinds of account has to be made in both functions.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_DebitAccountsDetails() As MySqlDataAdapter

        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,t.doc_date,dt.doc_type,d.doc_num,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' ORDER BY t.doc_date,t.idtran", myConn)
        ' Takes the idaccount_register of a row from the debit account list, set before each Fill.
        myAdapterCommand.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Lists only loans that are open (closed = '0'), released and posted, oldest grant first.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_Loans() As MySqlDataAdapter

        ' The amortization column is derived. When diminishing is nonzero it is amortization plus
        ' service_fee, otherwise principal plus interest plus service_fee. For example diminishing
        ' 1, amortization 1000 and service_fee 50 gives 1050, while diminishing 0 with principal
        ' 800, interest 150 and service_fee 50 gives 1000. A NULL diminishing takes the second
        ' branch, and a NULL in any added column makes the result NULL.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT l.idloan,l.total_loan_amount,l.loan_amount,l.date_granted,l.maturity,l.terms,if(l.diminishing,(l.amortization+l.service_fee),(l.principal+l.interest+l.service_fee)) as amortization,l.addon,d.doc_num,g.short_name,l.idgl4,l.idclient,l.principal,l.interest,l.service_fee,l.diminishing,l.closed,l.service_add_on, l.service_amount,l.service_rate FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON l.idgl4=g.idgl4 WHERE l.idclient=@idclient AND l.idproject=@idproject AND l.closed='0' AND l.released='1' AND l.posted='1' ORDER BY l.date_granted ", myConn)
        ' Client and project must be set before Fill. A loan row's idloan then serves as the
        ' @idloan value of the loan details adapters.
        myAdapterCommand.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapterCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Builds a read-only adapter that returns one row per document for a loan. Posted, uncancelled
    ''' trandet lines linked through trandet_loan and posted to any of the three given GL ids are
    ''' summed by doc_type and doc_num. For example, a receipt with principal credit 500, interest
    ''' credit 100 and service credit 20 yields one row with credit 620. idtrandet, idtran, doc_date
    ''' and check_in in a row each come from just one of the summed lines, so idtrandet cannot serve
    ''' as a row key here.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetails(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter

        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(td.debit) as debit,sum(td.credit) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        ' The caller sets @idloan before each Fill. The three GL ids below are fixed when the
        ' adapter is built, so a different set of GL ids needs a new adapter.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        ' AddWithValue types each GL id parameter from its String argument, so the ids are sent as
        ' strings.
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Builds the same query and parameters as CreateAdapterCommands_Verification_LoansDetails, so
    ''' both return the same grouped per-document rows for the same inputs.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetails_ORIGINAL(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter

        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(td.debit) as debit,sum(td.credit) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        ' As with the other grouped adapters, @idloan changes per Fill and the GL ids are bound
        ' once here.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Also has the same query and parameters as the grouped per-document details adapter. Callers
    ''' get one summed row per doc_type and doc_num for the loan.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetails2(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter

        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(td.debit) as debit,sum(td.credit) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Same grouping as the three-id version, but interest lines are left out. Only principal and
    ''' service lines are summed.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetails2Dim(ByVal principal_id As String, ByVal service_id As String) As MySqlDataAdapter

        ' Fill-only. A document whose only matching loan lines are interest lines yields no row at
        ' all. A receipt with principal 500, interest 100 and service 20 gives credit 520 here.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(td.debit) as debit,sum(td.credit) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        ' The two GL ids are fixed for this adapter; only @idloan is meant to change between
        ' fills.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function

    Public Function CreateAdapterCommands_Verification_LoansDetails_Capcon(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter

        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT t.doc_date,if(tl.idloan=@idloan,sum(td.debit),0) as loan,if(tl.idloan=@idloan,sum(td.credit),0) as payment FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY t.doc_date,tl.idloan ORDER BY t.doc_date,t.idtran", myConn)
        ' The caller sets @idloan before Fill. The same value is read in the WHERE and in both IF
        ' tests.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Same per-date totals, counting only principal and service lines.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetails_Capcon_Dim(ByVal principal_id As String, ByVal service_id As String) As MySqlDataAdapter

        ' Fill-only. Lines on the interest GL id count in neither the loan nor the payment total,
        ' so a date with only interest lines has no row.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT t.doc_date,if(tl.idloan=@idloan,sum(td.debit),0) as loan,if(tl.idloan=@idloan,sum(td.credit),0) as payment FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@service_id) GROUP BY t.doc_date,tl.idloan ORDER BY t.doc_date,t.idtran", myConn)
        ' @idloan is read in the WHERE and in both IF tests, and must be set before Fill.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Builds per-date totals for one account register. Posted, uncancelled lines linked through
    ''' trandet_account are grouped by doc_date, with credits summed as capcon and debits as
    ''' withdrawal. For example, credits of 300 and 200 on one date and a 100 debit the same day
    ''' give capcon 500 and withdrawal 100 in one row. No GL filter applies, so every linked line
    ''' counts.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_Capcon_Capcon() As MySqlDataAdapter

        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT t.doc_date,if(ta.idaccount_register=@idaccount_register,sum(td.credit),0) as capcon, if(ta.idaccount_register=@idaccount_register,sum(td.debit),0) as withdrawal FROM trandet td LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' GROUP BY t.doc_date,ta.idaccount_register ORDER BY t.doc_date,t.idtran", myConn)
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        ' The register id must be set before Fill. It is read in the WHERE and in both IF tests.
        myAdapterCommand.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Same per-date totals as the capcon adapter, with the columns named savings and withdrawal1.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_SavingsDeposit() As MySqlDataAdapter

        ' The query matches the capcon adapter apart from the column names. A date with credits
        ' totalling 500 and debits totalling 100 yields savings 500 and withdrawal1 100.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT t.doc_date,if(ta.idaccount_register=@idaccount_register,sum(td.credit),0) as savings, if(ta.idaccount_register=@idaccount_register,sum(td.debit),0) as withdrawal1 FROM trandet td LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' GROUP BY t.doc_date,ta.idaccount_register ORDER BY t.doc_date,t.idtran", myConn)
        ' Only @idaccount_register is declared here, and it must be set before Fill.
        myAdapterCommand.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return myAdapterCommand
    End Function 'CreateAdapterCommands_Verification_SavingsDeposit

    ''' <summary>
    ''' Same per-date totals, with the columns named time_dep and withdrawal2.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_TimeDeposit() As MySqlDataAdapter

        ' A date with credits of 1000 and lines whose debit is 0 yields time_dep 1000 and
        ' withdrawal2 0. Dates without linked lines give no row.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT t.doc_date,if(ta.idaccount_register=@idaccount_register,sum(td.credit),0) as time_dep, if(ta.idaccount_register=@idaccount_register,sum(td.debit),0) as withdrawal2 FROM trandet td LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' GROUP BY t.doc_date,ta.idaccount_register ORDER BY t.doc_date,t.idtran", myConn)
        ' Set from the idaccount_register of the register being totalled before each Fill.
        myAdapterCommand.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return myAdapterCommand
    End Function 'CreateAdapterCommands_Verification_TimeDeposit

    ''' <summary>
    ''' Returns the loan's lines ungrouped, so each row carries the idtrandet that the UpdateCommand
    ''' keys on. Ordering by doc_date and then idtrandet keeps the row order stable between loads.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetailsEdit(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter

        ' This adapter also has an UpdateCommand, so edits to debit or credit in a filled
        ' DataTable can be saved with Update. The joined columns such as doc_type, short_name and
        ' gl4_code are for display only.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) ORDER BY t.doc_date,td.idtrandet", myConn)
        ' @idloan is set per Fill. The three GL ids are bound once below and decide which lines
        ' are loaded and so can be edited.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        'UPDATE
        myAdapterCommand.UpdateCommand = New MySqlCommand("UPDATE trandet SET debit=@debit,credit=@credit WHERE idtrandet=@idtrandet ", myConn)
        ' Each modified row is matched by its own idtrandet, which is why this query is not
        ' grouped. The update touches that single trandet line.
        myAdapterCommand.UpdateCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")
        ' Only debit and credit are written, taken from the row's current values. Changing idgl4,
        ' check_in or any joined column in the DataTable has no effect on the database. Rows added
        ' to or deleted from the table make Update throw, because the adapter has no insert or
        ' delete command.
        myAdapterCommand.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Decimal, 20, "debit")
        myAdapterCommand.UpdateCommand.Parameters.Add("@credit", MySqlDbType.Decimal, 20, "credit")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Editable per-line view like the three-id version, with interest lines excluded.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetailsEditDim(ByVal principal_id As String, ByVal service_id As String) As MySqlDataAdapter

        ' Fill and Update work as in the three-id edit adapter. Lines on the interest GL id are
        ' not loaded, so they cannot be edited through this adapter.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@service_id) ORDER BY t.doc_date,td.idtrandet", myConn)
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        'UPDATE
        myAdapterCommand.UpdateCommand = New MySqlCommand("UPDATE trandet SET debit=@debit,credit=@credit WHERE idtrandet=@idtrandet ", myConn)
        ' Each modified row updates the trandet line with its idtrandet. Debit and credit are the
        ' only columns written.
        myAdapterCommand.UpdateCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")
        myAdapterCommand.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Decimal, 20, "debit")
        myAdapterCommand.UpdateCommand.Parameters.Add("@credit", MySqlDbType.Decimal, 20, "credit")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Same columns as the open-loan list, minus service_amount, but only for closed loans (closed
    ''' = '1') that were released and posted.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistory() As MySqlDataAdapter

        ' The amortization column uses the same IF as the open-loan list; for example diminishing
        ' 0 with principal 800, interest 150 and service_fee 50 gives 1000. The adapter is
        ' Fill-only.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT l.idloan,l.total_loan_amount,l.loan_amount,l.date_granted,l.maturity,l.terms,if(l.diminishing,(l.amortization+l.service_fee),(l.principal+l.interest+l.service_fee)) as amortization,l.addon,d.doc_num,g.short_name,l.idgl4,l.idclient,l.principal,l.interest,l.service_fee,l.diminishing,l.closed,l.service_add_on,l.service_rate FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON l.idgl4=g.idgl4 WHERE l.idclient=@idclient AND l.idproject=@idproject AND l.closed='1' AND l.released='1' AND l.posted='1' ORDER BY l.date_granted ", myConn)
        ' Client and project must be set before Fill; only closed loans of that pair appear.
        myAdapterCommand.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapterCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Grouped per document like the open-loan details. td.idgl4 is not aggregated, so a row
    ''' covering several GL lines shows the id of only one of them.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter

        ' Fill-only. There is one row per doc_type and doc_num, with debit and credit summed over
        ' the matched principal, interest and service lines of that document.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(td.debit) as debit,sum(td.credit) as credit,td.idgl4,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        ' @idloan changes per Fill, while the GL ids stay fixed for the life of the adapter.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function

    ''' <summary>
    ''' Returns ungrouped per-line history with GL names and codes, ordered by doc_date and then
    ''' idtran. Lines within one transaction have no defined order.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails2(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter

        ' Fill-only. Each matched trandet line is its own row, so a receipt with principal 500,
        ' interest 100 and service 20 gives three rows. The grouped history gives one row with
        ' credit 620 for the same receipt.
        Dim myAdapterCommand As New MySqlDataAdapter

        'SELECT
        myAdapterCommand.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) ORDER BY t.doc_date,t.idtran", myConn)

        ' Set @idloan from a loan history row before Fill. The GL ids below limit the lines to
        ' those three accounts.
        myAdapterCommand.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterCommand.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapterCommand
    End Function


End Module
