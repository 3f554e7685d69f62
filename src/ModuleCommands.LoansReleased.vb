' Builds MySqlDataAdapter objects over the loan table, joined by LEFT JOIN to client, gl4 and
' doc_num (and, for the full loan record, to modepayment and users) so that codes and names appear
' beside the loan figures. Each factory creates a new adapter on the shared connection myConn and
' returns it without running it. The caller sets the select parameter values and calls Fill, and
' for the two editable adapters calls Update to write DataRow changes back. Parameters that carry
' a source column name let Update read each value from the matching column of the changed row, so
' the DataTable filled by the paired select must contain those columns. Several selects narrow to
' one project and one client and keep only released, posted, open and uncancelled loans.
Partial Module ModuleCommands

    Public Function CreateAdapterCommands_LoanPostedReleased_NetProceed() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' The IF takes the account's short name when it is neither NULL nor empty and otherwise
        ' falls back to the full name: short_name 'HL' gives 'HL', while short_name '' or NULL
        ' gives gl4_name. Because every join is a LEFT JOIN, a loan whose client, account or
        ' document row is absent still appears, with those columns NULL.
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT c.client_code, c.account_name, g.gl4_code, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, d.doc_num, l.idloan, l.idproject, l.iddoc_num, l.doc_date, l.idgl4, l.idclient, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled, l.addon, l.service_amortize, l.diminishing FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient ORDER BY l.date_granted DESC LIMIT 1000", myConn)
        sqlda.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.SelectCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        Return sqlda
    End Function

    ''' <summary>
    ''' Uses the same active-loan filter as the net-proceed query, but with no row limit and with
    ''' the document number first in the column order. It omits addon and service_amortize, and rows
    ''' come newest grant date first.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanPostedReleased_Billing() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT  d.doc_num, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, c.client_code, c.account_name, g.gl4_code, l.idloan, l.idproject, l.iddoc_num, l.doc_date, l.idgl4, l.idclient, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled, l.diminishing FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient ORDER BY l.date_granted DESC", myConn)
        sqlda.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.SelectCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        Return sqlda
    End Function

    Public Function CreateAdapterCommands_LoanPostedReleased_BillingEdit() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT c.client_code, c.account_name, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, d.doc_num, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee ,l.idloan, l.idgl4 FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idloan=@idloan ", myConn)
        sqlda.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        ' The client, account and document columns in the loaded row are for display only and are
        ' never sent back; loan_amount is read but not written by this adapter.
        sqlda.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE loan SET amortization=@amortization,principal=@principal,interest=@interest,service_fee=@service_fee WHERE idloan=@idloan", myConn)
        ' Each parameter's source column tells Update which DataRow column supplies its value.
        ' Renaming a column in the select without changing the matching name here breaks that
        ' mapping.
        sqlda.UpdateCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        sqlda.UpdateCommand.Parameters.Add("@amortization", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "amortization")
        sqlda.UpdateCommand.Parameters.Add("@principal", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "principal")
        sqlda.UpdateCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest")
        sqlda.UpdateCommand.Parameters.Add("@service_fee", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_fee")
        Return sqlda
    End Function

    ''' <summary>
    ''' Builds the billing select at call time by appending optional filters, and returns loans
    ''' oldest grant date first. Passing payroll=False does not limit the result to non-payroll
    ''' loans; it only drops the payroll condition. A modepayment of Nothing compares equal to an
    ''' empty string in Visual Basic, so Nothing also skips the mode filter.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanBilling(ByVal payroll As Boolean, ByVal modepayment As String) As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim condition_payroll As String = ""
        If payroll = True Then
            ' This is a fixed literal, not a parameter, so only loans stored with payroll '1'
            ' match when it is present.
            condition_payroll = "AND l.payroll='1' "
        End If

        Dim modepaymentquery As String = ""
        If modepayment <> "" Then
            ' Example: payroll=True and modepayment '3' give WHERE ... AND l.idclient=@idclient
            ' AND l.payroll='1' AND l.idmodepayment=@idmodepayment ORDER BY l.date_granted ASC.
            ' With payroll=False and modepayment '', the WHERE ends at @idclient.
            modepaymentquery = "AND l.idmodepayment=@idmodepayment "
        End If

        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' The fixed text before the fragments ends in a space, and each fragment ends in one too.
        ' That lets 'ORDER BY' follow directly whether zero, one or both fragments are present.
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT  d.doc_num, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, c.client_code, c.account_name, g.gl4_code, l.idloan, l.idproject, l.iddoc_num, l.doc_date, l.idgl4, l.idclient, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled, l.diminishing, l.interest_rate FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient " & condition_payroll & modepaymentquery & "ORDER BY l.date_granted ASC", myConn)
        sqlda.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.SelectCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        ' This must use the same test as the one that builds the placeholder, so the parameter
        ' exists exactly when @idmodepayment is in the text. Its value is bound here as the passed
        ' string instead of being left for the caller to set.
        If modepayment <> "" Then
            sqlda.SelectCommand.Parameters.AddWithValue("@idmodepayment", modepayment)
        End If
        Return sqlda
    End Function

    ''' <summary>
    ''' A variant of the billing select in which the payroll flag is a parameter rather than a
    ''' literal, so the caller chooses which payroll value to match. Ordering is newest first, and
    ''' diminishing and interest_rate are not returned.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanBilling2() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT  d.doc_num, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, c.client_code, c.account_name, g.gl4_code, l.idloan, l.idproject, l.iddoc_num, l.doc_date, l.idgl4, l.idclient, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient AND l.payroll=@payroll ORDER BY l.date_granted DESC", myConn)
        sqlda.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.SelectCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        ' This parameter is added with no source column or size, so its value must be set
        ' explicitly before Fill, like @idproject and @idclient.
        sqlda.SelectCommand.Parameters.Add("@payroll", MySql.Data.MySqlClient.MySqlDbType.LongText)
        Return sqlda
    End Function

    Public Function CreateAdapterCommands_LoanBalance() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' trandet_loan and tran are LEFT JOINed, but the conditions on tl.idloan, t.posted,
        ' t.cancelled and t.doc_date drop every detail line that lacks a matching row in those
        ' tables. In effect the joins act as inner joins.
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT (sum(debit) - sum(credit)) as balance FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' AND t.doc_date <=@doc_date", myConn)
        sqlda.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        sqlda.SelectCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        ' The cutoff is passed as a string and MySQL compares it with t.doc_date, so the caller
        ' must supply text that MySQL reads as a date for the comparison to be by date.
        sqlda.SelectCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.String, 20, "doc_date")
        Return sqlda
    End Function

    Public Function CreateAdapterCommands_LoanPostedReleased_Straight_Select() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' client_code, account_name and doc_num are unqualified in the WHERE and resolve to the
        ' joined client and doc_num tables. A loan with no client or document row cannot match on
        ' those fields, because LIKE against NULL is never true.
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT l.idclient, c.client_code, c.account_name, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, d.doc_num, l.idloan, l.iddoc_num, l.loan_amount, l.date_granted, l.diminishing FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idproject=@idproject AND (client_code like @client_code OR account_name like @client_code OR doc_num like @client_code) ORDER BY l.idloan DESC LIMIT 1000", myConn)
        sqlda.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.SelectCommand.Parameters.Add("@client_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "client_code")
        Return sqlda
    End Function

    Public Function CreateAdapterCommands_LoanPostedReleased_Housing(ByVal idgl4_housing As String) As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT l.idclient, c.client_code, c.account_name, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, d.doc_num, l.idloan, l.iddoc_num, l.loan_amount, l.date_granted, l.diminishing FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idproject=@idproject AND (client_code like @client_code OR account_name like @client_code OR doc_num like @client_code) AND l.idgl4 =@idgl4_housing ORDER BY l.idloan DESC LIMIT 1000", myConn)
        sqlda.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.SelectCommand.Parameters.Add("@client_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "client_code")
        ' If returns an empty string when idgl4_housing is Nothing, so AddWithValue always
        ' receives a string rather than Nothing.
        sqlda.SelectCommand.Parameters.AddWithValue("@idgl4_housing", If(idgl4_housing, ""))
        Return sqlda
    End Function

    ''' <summary>
    ''' A full read, insert, update and delete adapter for a single loan record. The select returns
    ''' every stored loan column plus the joined client, account, payment-mode, document and user
    ''' names. Insert and update write loan columns only, reading each value from the same-named
    ''' column of the DataRow, so the row must come from this select or carry matching columns.
    ''' </summary>
    Public Function CreateAdapterCommands_Loan() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' Here gl4_name is the full account name, without the short-name fallback the list queries
        ' use.
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT l.idloan,l.idproject,l.iddoc_num,l.doc_date,l.idgl4,l.idclient,l.idusers,l.idloan_charges_type,l.loan_amount,l.interest_rate,l.service_rate,l.amortization,l.numberpayment,l.idmodepayment,l.principal,l.interest,l.service_fee,l.service_amortize,l.service_add_on,l.service_amount,l.terms,l.date_granted,l.first_paydate,l.maturity,l.notes,l.released,l.restructured,l.litigation,l.closed,l.diminishing,l.addon,l.deducted,l.posted,l.cancelled,l.last_update,l.date_created,l.loan_status,l.loan_balance,l.interest_forward,c.client_code, c.account_name, g.gl4_code, g.gl4_name, m.modepayment, d.doc_num, u.user_name, l.declining, l.payroll, l.salary, l.payslip_deduction, l.total_loan_amount, l.idtran FROM loan l LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN modepayment m ON l.idmodepayment=m.idmodepayment LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN users u ON l.idusers=u.idusers WHERE l.idloan=@idloan", myConn)
        sqlda.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        'INSERT
        sqlda.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO loan SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,idusers=@idusers,idloan_charges_type=@idloan_charges_type,loan_amount=@loan_amount,interest_rate=@interest_rate,service_rate=@service_rate,amortization=@amortization,numberpayment=@numberpayment,idmodepayment=@idmodepayment,principal=@principal,interest=@interest,service_fee=@service_fee,service_amortize=@service_amortize,service_add_on=@service_add_on,service_amount=@service_amount,terms=@terms,date_granted=@date_granted,first_paydate=@first_paydate,maturity=@maturity,notes=@notes,released=@released,restructured=@restructured,litigation=@litigation,closed=@closed,diminishing=@diminishing,addon=@addon,deducted=@deducted,posted=@posted,cancelled=@cancelled,date_created=@date_created,loan_status=@loan_status,loan_balance=@loan_balance,declining=@declining,payroll=@payroll,salary=@salary,payslip_deduction=@payslip_deduction,total_loan_amount=@total_loan_amount,interest_forward=@interest_forward,idtran=@idtran", myConn)
        ' The INSERT text sets the stored loan columns but not idloan, so no key value is sent on
        ' insert. Parameters are matched by name, so their order in this list does not have to
        ' follow the SET clause.
        sqlda.InsertCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        sqlda.InsertCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.InsertCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        sqlda.InsertCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        sqlda.InsertCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        sqlda.InsertCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        sqlda.InsertCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        sqlda.InsertCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        sqlda.InsertCommand.Parameters.Add("@loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_amount")
        sqlda.InsertCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest_rate")
        sqlda.InsertCommand.Parameters.Add("@service_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_rate")
        sqlda.InsertCommand.Parameters.Add("@amortization", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "amortization")
        sqlda.InsertCommand.Parameters.Add("@numberpayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "numberpayment")
        sqlda.InsertCommand.Parameters.Add("@idmodepayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idmodepayment")
        sqlda.InsertCommand.Parameters.Add("@principal", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "principal")
        sqlda.InsertCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest")
        sqlda.InsertCommand.Parameters.Add("@service_fee", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_fee")
        sqlda.InsertCommand.Parameters.Add("@service_amortize", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_amortize")
        sqlda.InsertCommand.Parameters.Add("@service_add_on", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_add_on")
        sqlda.InsertCommand.Parameters.Add("@service_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_amount")
        sqlda.InsertCommand.Parameters.Add("@terms", MySql.Data.MySqlClient.MySqlDbType.Decimal, 10, "terms")
        sqlda.InsertCommand.Parameters.Add("@date_granted", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_granted")
        sqlda.InsertCommand.Parameters.Add("@first_paydate", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "first_paydate")
        sqlda.InsertCommand.Parameters.Add("@maturity", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "maturity")
        sqlda.InsertCommand.Parameters.Add("@notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "notes")
        ' The status flags go out as Bit values. The list queries compare them with '1' and '0',
        ' so a loan saved with released=1, posted=1, closed=0 and cancelled=0 is the kind the
        ' billing selects return, and one with released=0 and posted=1 is what the new-released
        ' search returns.
        sqlda.InsertCommand.Parameters.Add("@released", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "released")
        sqlda.InsertCommand.Parameters.Add("@restructured", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "restructured")
        sqlda.InsertCommand.Parameters.Add("@litigation", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "litigation")
        sqlda.InsertCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        sqlda.InsertCommand.Parameters.Add("@diminishing", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "diminishing")
        sqlda.InsertCommand.Parameters.Add("@addon", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "addon")
        sqlda.InsertCommand.Parameters.Add("@deducted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "deducted")
        sqlda.InsertCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        sqlda.InsertCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        sqlda.InsertCommand.Parameters.Add("@last_update", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "last_update")
        sqlda.InsertCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_created")
        sqlda.InsertCommand.Parameters.Add("@loan_status", MySql.Data.MySqlClient.MySqlDbType.Enum, 1, "loan_status")
        sqlda.InsertCommand.Parameters.Add("@loan_balance", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_balance")
        sqlda.InsertCommand.Parameters.Add("@interest_forward", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "interest_forward")
        sqlda.InsertCommand.Parameters.Add("@declining", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "declining")
        sqlda.InsertCommand.Parameters.Add("@payroll", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "payroll")
        sqlda.InsertCommand.Parameters.Add("@total_loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "total_loan_amount")
        sqlda.InsertCommand.Parameters.Add("@salary", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "salary")
        sqlda.InsertCommand.Parameters.Add("@payslip_deduction", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "payslip_deduction")
        sqlda.InsertCommand.Parameters.Add("@idtran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idtran")
        'UPDATE
        sqlda.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE loan SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,idusers=@idusers,idloan_charges_type=@idloan_charges_type,loan_amount=@loan_amount,interest_rate=@interest_rate,service_rate=@service_rate,amortization=@amortization,numberpayment=@numberpayment,idmodepayment=@idmodepayment,principal=@principal,interest=@interest,service_fee=@service_fee,service_amortize=@service_amortize,service_add_on=@service_add_on,service_amount=@service_amount,terms=@terms,date_granted=@date_granted,first_paydate=@first_paydate,maturity=@maturity,notes=@notes,released=@released,restructured=@restructured,litigation=@litigation,closed=@closed,diminishing=@diminishing,addon=@addon,deducted=@deducted,posted=@posted,cancelled=@cancelled,date_created=@date_created,loan_status=@loan_status,loan_balance=@loan_balance,declining=@declining,payroll=@payroll,salary=@salary,payslip_deduction=@payslip_deduction,total_loan_amount=@total_loan_amount,interest_forward=@interest_forward,idtran=@idtran WHERE idloan=@idloan", myConn)
        ' The UPDATE rewrites every column in its SET list from the row, keyed on the row's
        ' idloan, and not only the columns that were edited. The row must therefore hold current
        ' values for all mapped columns, or unchanged data gets overwritten.
        sqlda.UpdateCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        sqlda.UpdateCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.UpdateCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        sqlda.UpdateCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        sqlda.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        sqlda.UpdateCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        sqlda.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        sqlda.UpdateCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        sqlda.UpdateCommand.Parameters.Add("@loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_amount")
        sqlda.UpdateCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest_rate")
        sqlda.UpdateCommand.Parameters.Add("@service_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_rate")
        sqlda.UpdateCommand.Parameters.Add("@amortization", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "amortization")
        sqlda.UpdateCommand.Parameters.Add("@numberpayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "numberpayment")
        sqlda.UpdateCommand.Parameters.Add("@idmodepayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idmodepayment")
        sqlda.UpdateCommand.Parameters.Add("@principal", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "principal")
        sqlda.UpdateCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest")
        sqlda.UpdateCommand.Parameters.Add("@service_fee", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_fee")
        sqlda.UpdateCommand.Parameters.Add("@service_amortize", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_amortize")
        sqlda.UpdateCommand.Parameters.Add("@service_add_on", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_add_on")
        sqlda.UpdateCommand.Parameters.Add("@service_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_amount")
        sqlda.UpdateCommand.Parameters.Add("@terms", MySql.Data.MySqlClient.MySqlDbType.Decimal, 10, "terms")
        sqlda.UpdateCommand.Parameters.Add("@date_granted", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_granted")
        sqlda.UpdateCommand.Parameters.Add("@first_paydate", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "first_paydate")
        sqlda.UpdateCommand.Parameters.Add("@maturity", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "maturity")
        sqlda.UpdateCommand.Parameters.Add("@notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "notes")
        sqlda.UpdateCommand.Parameters.Add("@released", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "released")
        sqlda.UpdateCommand.Parameters.Add("@restructured", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "restructured")
        sqlda.UpdateCommand.Parameters.Add("@litigation", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "litigation")
        sqlda.UpdateCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        sqlda.UpdateCommand.Parameters.Add("@diminishing", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "diminishing")
        sqlda.UpdateCommand.Parameters.Add("@addon", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "addon")
        sqlda.UpdateCommand.Parameters.Add("@deducted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "deducted")
        sqlda.UpdateCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        sqlda.UpdateCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        sqlda.UpdateCommand.Parameters.Add("@last_update", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "last_update")
        sqlda.UpdateCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_created")
        sqlda.UpdateCommand.Parameters.Add("@loan_status", MySql.Data.MySqlClient.MySqlDbType.Enum, 1, "loan_status")
        sqlda.UpdateCommand.Parameters.Add("@loan_balance", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_balance")
        sqlda.UpdateCommand.Parameters.Add("@interest_forward", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "interest_forward")
        sqlda.UpdateCommand.Parameters.Add("@declining", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "declining")
        sqlda.UpdateCommand.Parameters.Add("@payroll", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "payroll")
        sqlda.UpdateCommand.Parameters.Add("@total_loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "total_loan_amount")
        sqlda.UpdateCommand.Parameters.Add("@salary", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "salary")
        sqlda.UpdateCommand.Parameters.Add("@payslip_deduction", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "payslip_deduction")
        sqlda.UpdateCommand.Parameters.Add("@idtran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idtran")
        'DELETE
        sqlda.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM loan WHERE idloan=@idloan", myConn)
        ' Deletes by the row's idloan alone; this command touches no other table that refers to
        ' the loan.
        sqlda.DeleteCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")

        Return sqlda
    End Function

    ''' <summary>
    ''' Lists posted loans that are not yet released (released='0') and are open and uncancelled. It
    ''' searches by client code, account name or document number in the same way as the other search
    ''' selects, and adds idloan_charges_type and terms. Unlike those searches it returns at most 20
    ''' rows, newest grant date first, so a broad pattern can hide older matches.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanNewReleased() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlda As New MySql.Data.MySqlClient.MySqlDataAdapter
        sqlda.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT c.client_code, c.account_name, g.gl4_code, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, d.doc_num, l.idloan, l.idproject, l.iddoc_num, l.doc_date, l.idgl4, l.idclient, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled, l.idloan_charges_type, l.terms FROM loan l LEFT JOIN client c on l.idclient=c.idclient LEFT JOIN gl4 g on l.idgl4=g.idgl4 LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num WHERE l.idproject=@idproject AND l.released='0' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND (client_code like @client_code OR account_name like @client_code OR doc_num like @client_code) ORDER BY l.date_granted DESC limit 20", myConn)
        sqlda.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        sqlda.SelectCommand.Parameters.Add("@client_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "client_code")

        Return sqlda
    End Function


End Module
