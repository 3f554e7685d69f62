' Builds MySqlDataAdapter objects that move rows between a DataTable and the database for three
' row sets: every loan in one project, the posted and released loans in one project that are still
' open, and the whole events table. Each function creates a new adapter. Its select fills a table,
' and its insert, update and delete commands take parameter values from the DataTable's columns by
' SourceColumn, so the adapter's Update call writes back each added, modified or deleted row.
' Every command runs on the shared connection DraraTro.Module1.myConn, which must refer to a
' usable connection by the time Fill or Update runs. For the two loan adapters the caller sets the
' @idproject value before Fill. Joined columns such as client_code, gl4_name and user_name come
' back for display only, and no write command names them.
Partial Module ModuleCommands
    ''' <summary>
    ''' Builds a read-write adapter for every loan in one project, whatever its posted, released,
    ''' closed or cancelled flags. Each call makes a new adapter with new commands, so a change to
    ''' the command text or parameters of one returned adapter doesn't reach any other. The caller
    ''' owns the returned adapter.
    ''' </summary>
    Public Function CreateAdapterCommands_Loan_All() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' The LEFT JOINs keep a loan even when its idclient, idgl4, idmodepayment, iddoc_num or
        ' idusers matches no row; the joined columns then come back as DBNull. For example, a loan
        ' whose idclient is 0 with no client 0 still appears, with client_code and account_name
        ' empty. The only filter is l.idproject.
        da.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT l.idloan,l.idproject,l.iddoc_num,l.doc_date,l.idgl4,l.idclient,l.idusers,l.idloan_charges_type,l.loan_amount,l.interest_rate,l.service_rate,l.amortization,l.numberpayment,l.idmodepayment,l.principal,l.interest,l.service_fee,l.service_amortize,l.terms,l.date_granted,l.first_paydate,l.maturity,l.notes,l.released,l.restructured,l.litigation,l.closed,l.diminishing,l.addon,l.deducted,l.posted,l.cancelled,l.last_update,l.date_created,l.loan_status,l.loan_balance,l.interest_forward,c.client_code, c.account_name, g.gl4_code, g.gl4_name, m.modepayment, d.doc_num, u.user_name FROM loan l LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN modepayment m ON l.idmodepayment=m.idmodepayment LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN users u ON l.idusers=u.idusers WHERE l.idproject=@idproject", DraraTro.Module1.myConn)
        ' When the adapter fills, the source column name plays no part; the caller sets
        ' Parameters("@idproject").Value before Fill. Int16 gives this parameter a declared range
        ' of -32768 to 32767.
        da.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        ' MySQL's INSERT ... SET form pairs each column with its value, and MySqlCommand binds
        ' parameters by name, so the order of the Add calls below doesn't decide which column gets
        ' which value. The statement leaves idloan out and returns no row. Because of that, this
        ' command doesn't copy the new idloan into the added DataRow, and the row keeps whatever
        ' idloan the DataTable gave it until the table is filled again.
        da.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO loan SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,idusers=@idusers,idloan_charges_type=@idloan_charges_type,loan_amount=@loan_amount,interest_rate=@interest_rate,service_rate=@service_rate,amortization=@amortization,numberpayment=@numberpayment,idmodepayment=@idmodepayment,principal=@principal,interest=@interest,service_fee=@service_fee,service_amortize=@service_amortize,terms=@terms,date_granted=@date_granted,first_paydate=@first_paydate,maturity=@maturity,notes=@notes,released=@released,restructured=@restructured,litigation=@litigation,closed=@closed,diminishing=@diminishing,addon=@addon,deducted=@deducted,posted=@posted,cancelled=@cancelled,date_created=@date_created,loan_status=@loan_status,loan_balance=@loan_balance,interest_forward=@interest_forward", DraraTro.Module1.myConn)
        da.InsertCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        ' The fourth argument of each Add is the SourceColumn. During Update the adapter copies
        ' that column's value from the row being saved into the parameter, so renaming a column in
        ' the select or in the DataTable means renaming it here too, and in the update command.
        da.InsertCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        da.InsertCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        da.InsertCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        da.InsertCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        da.InsertCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        da.InsertCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        da.InsertCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        da.InsertCommand.Parameters.Add("@loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_amount")
        da.InsertCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest_rate")
        da.InsertCommand.Parameters.Add("@service_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_rate")
        da.InsertCommand.Parameters.Add("@amortization", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "amortization")
        da.InsertCommand.Parameters.Add("@numberpayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "numberpayment")
        da.InsertCommand.Parameters.Add("@idmodepayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idmodepayment")
        da.InsertCommand.Parameters.Add("@principal", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "principal")
        da.InsertCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest")
        da.InsertCommand.Parameters.Add("@service_fee", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_fee")
        da.InsertCommand.Parameters.Add("@service_amortize", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_amortize")
        da.InsertCommand.Parameters.Add("@terms", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "terms")
        da.InsertCommand.Parameters.Add("@date_granted", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_granted")
        da.InsertCommand.Parameters.Add("@first_paydate", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "first_paydate")
        da.InsertCommand.Parameters.Add("@maturity", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "maturity")
        da.InsertCommand.Parameters.Add("@notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "notes")
        ' The released, closed, posted and cancelled flags written here are the same columns that
        ' CreateAdapterCommands_Loan_All_Close filters on. For example, a loan saved with
        ' posted=1, released=1, closed=0 and cancelled=0 shows up in that list on its next fill.
        da.InsertCommand.Parameters.Add("@released", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "released")
        da.InsertCommand.Parameters.Add("@restructured", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "restructured")
        da.InsertCommand.Parameters.Add("@litigation", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "litigation")
        da.InsertCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        da.InsertCommand.Parameters.Add("@diminishing", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "diminishing")
        da.InsertCommand.Parameters.Add("@addon", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "addon")
        da.InsertCommand.Parameters.Add("@deducted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "deducted")
        da.InsertCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        da.InsertCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        da.InsertCommand.Parameters.Add("@last_update", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "last_update")
        da.InsertCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_created")
        da.InsertCommand.Parameters.Add("@loan_status", MySql.Data.MySqlClient.MySqlDbType.Enum, 1, "loan_status")
        da.InsertCommand.Parameters.Add("@loan_balance", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_balance")
        da.InsertCommand.Parameters.Add("@interest_forward", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "interest_forward")

        ' Every column in the SET list is rewritten from the row's current values, including
        ' unchanged ones and date_created. The target row is found only by idloan. If no stored
        ' loan has that idloan, the statement affects zero rows, and DbDataAdapter.Update then
        ' raises a DBConcurrencyException by default.
        da.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE loan SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,idusers=@idusers,idloan_charges_type=@idloan_charges_type,loan_amount=@loan_amount,interest_rate=@interest_rate,service_rate=@service_rate,amortization=@amortization,numberpayment=@numberpayment,idmodepayment=@idmodepayment,principal=@principal,interest=@interest,service_fee=@service_fee,service_amortize=@service_amortize,terms=@terms,date_granted=@date_granted,first_paydate=@first_paydate,maturity=@maturity,notes=@notes,released=@released,restructured=@restructured,litigation=@litigation,closed=@closed,diminishing=@diminishing,addon=@addon,deducted=@deducted,posted=@posted,cancelled=@cancelled,date_created=@date_created,loan_status=@loan_status,loan_balance=@loan_balance,interest_forward=@interest_forward WHERE idloan=@idloan", DraraTro.Module1.myConn)
        ' Supplies the WHERE key from the row's idloan column. Like the other id parameters, it is
        ' declared as Int16.
        da.UpdateCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        da.UpdateCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        da.UpdateCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        da.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        da.UpdateCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        da.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        da.UpdateCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        da.UpdateCommand.Parameters.Add("@loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_amount")
        da.UpdateCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest_rate")
        da.UpdateCommand.Parameters.Add("@service_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_rate")
        da.UpdateCommand.Parameters.Add("@amortization", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "amortization")
        da.UpdateCommand.Parameters.Add("@numberpayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "numberpayment")
        da.UpdateCommand.Parameters.Add("@idmodepayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idmodepayment")
        da.UpdateCommand.Parameters.Add("@principal", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "principal")
        da.UpdateCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest")
        da.UpdateCommand.Parameters.Add("@service_fee", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_fee")
        da.UpdateCommand.Parameters.Add("@service_amortize", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_amortize")
        da.UpdateCommand.Parameters.Add("@terms", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "terms")
        da.UpdateCommand.Parameters.Add("@date_granted", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_granted")
        da.UpdateCommand.Parameters.Add("@first_paydate", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "first_paydate")
        da.UpdateCommand.Parameters.Add("@maturity", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "maturity")
        da.UpdateCommand.Parameters.Add("@notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "notes")
        da.UpdateCommand.Parameters.Add("@released", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "released")
        da.UpdateCommand.Parameters.Add("@restructured", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "restructured")
        da.UpdateCommand.Parameters.Add("@litigation", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "litigation")
        da.UpdateCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        da.UpdateCommand.Parameters.Add("@diminishing", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "diminishing")
        da.UpdateCommand.Parameters.Add("@addon", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "addon")
        da.UpdateCommand.Parameters.Add("@deducted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "deducted")
        da.UpdateCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        da.UpdateCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        da.UpdateCommand.Parameters.Add("@last_update", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "last_update")
        da.UpdateCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_created")
        da.UpdateCommand.Parameters.Add("@loan_status", MySql.Data.MySqlClient.MySqlDbType.Enum, 1, "loan_status")
        da.UpdateCommand.Parameters.Add("@loan_balance", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_balance")
        da.UpdateCommand.Parameters.Add("@interest_forward", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "interest_forward")

        ' A delete matches on idloan alone, with no check of any other column. A loan that was
        ' changed in the database after Fill is therefore still removed, and a loan that is
        ' already gone affects zero rows, which raises the same DBConcurrencyException as an
        ' update.
        da.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM loan WHERE idloan=@idloan", DraraTro.Module1.myConn)
        da.DeleteCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")

        ' The adapter is returned without opening the connection. Fill and Update open myConn if
        ' it is closed and leave it in the state they found it.
        Return da
    End Function
    ''' <summary>
    ''' Builds the adapter for the list of active released loans in one project. Its insert and
    ''' delete commands are the same as those in CreateAdapterCommands_Loan_All. Its select returns
    ''' only part of the loan's columns (not principal, notes or loan_status, for example), so its
    ''' update writes only the columns the select returns and leaves the others as they are stored.
    ''' </summary>
    Public Function CreateAdapterCommands_Loan_All_Close() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' A loan is listed only when all four flags hold. For example, a loan with posted=1,
        ' released=1, cancelled=0 and closed=0 is shown. Saving it with closed=1 through this
        ' adapter's update keeps the row in the current DataTable, but drops it from the list on
        ' the next fill. The select includes l.idloan, l.idproject, l.iddoc_num, l.idgl4 and
        ' l.idclient so that the write commands have their key and foreign-key columns to read
        ' from.
        da.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT d.doc_num, l.posted,l.released,l.closed,l.cancelled,l.maturity,g.gl4_name, l.loan_amount,l.loan_balance,c.client_code, c.account_name, l.diminishing,m.modepayment, l.doc_date,l.amortization,l.terms,l.date_granted,l.idloan,l.idproject,l.iddoc_num,l.idgl4,g.gl4_code, l.idclient FROM loan l LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN modepayment m ON l.idmodepayment=m.idmodepayment LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN users u ON l.idusers=u.idusers WHERE l.idproject=@idproject AND l.posted='1' AND l.released='1' AND l.cancelled='0' AND l.closed='0'", DraraTro.Module1.myConn)
        ' Same binding as in the full loan adapter: set the Value before Fill, because the source
        ' column isn't used when filling.
        da.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        ' Uses the same INSERT text as CreateAdapterCommands_Loan_All. A row added to a table
        ' filled by this select has only the columns that select returned, so the other loan
        ' columns get their values from whatever the DataTable holds for them.
        da.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO loan SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,idusers=@idusers,idloan_charges_type=@idloan_charges_type,loan_amount=@loan_amount,interest_rate=@interest_rate,service_rate=@service_rate,amortization=@amortization,numberpayment=@numberpayment,idmodepayment=@idmodepayment,principal=@principal,interest=@interest,service_fee=@service_fee,service_amortize=@service_amortize,terms=@terms,date_granted=@date_granted,first_paydate=@first_paydate,maturity=@maturity,notes=@notes,released=@released,restructured=@restructured,litigation=@litigation,closed=@closed,diminishing=@diminishing,addon=@addon,deducted=@deducted,posted=@posted,cancelled=@cancelled,date_created=@date_created,loan_status=@loan_status,loan_balance=@loan_balance,interest_forward=@interest_forward", DraraTro.Module1.myConn)
        da.InsertCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        da.InsertCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        da.InsertCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        da.InsertCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        da.InsertCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        da.InsertCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        da.InsertCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        da.InsertCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        da.InsertCommand.Parameters.Add("@loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_amount")
        da.InsertCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest_rate")
        da.InsertCommand.Parameters.Add("@service_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_rate")
        da.InsertCommand.Parameters.Add("@amortization", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "amortization")
        da.InsertCommand.Parameters.Add("@numberpayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "numberpayment")
        da.InsertCommand.Parameters.Add("@idmodepayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idmodepayment")
        da.InsertCommand.Parameters.Add("@principal", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "principal")
        da.InsertCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest")
        da.InsertCommand.Parameters.Add("@service_fee", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_fee")
        da.InsertCommand.Parameters.Add("@service_amortize", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_amortize")
        da.InsertCommand.Parameters.Add("@terms", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "terms")
        da.InsertCommand.Parameters.Add("@date_granted", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_granted")
        da.InsertCommand.Parameters.Add("@first_paydate", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "first_paydate")
        da.InsertCommand.Parameters.Add("@maturity", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "maturity")
        da.InsertCommand.Parameters.Add("@notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "notes")
        da.InsertCommand.Parameters.Add("@released", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "released")
        da.InsertCommand.Parameters.Add("@restructured", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "restructured")
        da.InsertCommand.Parameters.Add("@litigation", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "litigation")
        da.InsertCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        da.InsertCommand.Parameters.Add("@diminishing", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "diminishing")
        da.InsertCommand.Parameters.Add("@addon", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "addon")
        da.InsertCommand.Parameters.Add("@deducted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "deducted")
        da.InsertCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        da.InsertCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        da.InsertCommand.Parameters.Add("@last_update", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "last_update")
        da.InsertCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_created")
        da.InsertCommand.Parameters.Add("@loan_status", MySql.Data.MySqlClient.MySqlDbType.Enum, 1, "loan_status")
        da.InsertCommand.Parameters.Add("@loan_balance", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_balance")
        da.InsertCommand.Parameters.Add("@interest_forward", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "interest_forward")

        ' The WHERE clause still matches on idloan, which this select returns, so each listed row
        ' maps to exactly one stored loan. For example, setting closed to 1 on a row and calling
        ' Update changes only closed (with the other listed columns rewritten as they are) for
        ' that idloan.
        da.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE loan SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,loan_amount=@loan_amount,amortization=@amortization,terms=@terms,date_granted=@date_granted,maturity=@maturity,released=@released,closed=@closed,diminishing=@diminishing,posted=@posted,cancelled=@cancelled,loan_balance=@loan_balance WHERE idloan=@idloan", DraraTro.Module1.myConn)
        ' MySqlCommand binds by name, so only the parameters named in the SET and WHERE text above
        ' reach the statement.
        da.UpdateCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        da.UpdateCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        da.UpdateCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        da.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        da.UpdateCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        da.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        da.UpdateCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        da.UpdateCommand.Parameters.Add("@loan_amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_amount")
        da.UpdateCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest_rate")
        da.UpdateCommand.Parameters.Add("@service_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_rate")
        da.UpdateCommand.Parameters.Add("@amortization", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "amortization")
        da.UpdateCommand.Parameters.Add("@numberpayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "numberpayment")
        da.UpdateCommand.Parameters.Add("@idmodepayment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idmodepayment")
        da.UpdateCommand.Parameters.Add("@principal", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "principal")
        da.UpdateCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "interest")
        da.UpdateCommand.Parameters.Add("@service_fee", MySql.Data.MySqlClient.MySqlDbType.Decimal, 14, "service_fee")
        da.UpdateCommand.Parameters.Add("@service_amortize", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "service_amortize")
        da.UpdateCommand.Parameters.Add("@terms", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "terms")
        da.UpdateCommand.Parameters.Add("@date_granted", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_granted")
        da.UpdateCommand.Parameters.Add("@first_paydate", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "first_paydate")
        da.UpdateCommand.Parameters.Add("@maturity", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "maturity")
        da.UpdateCommand.Parameters.Add("@notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "notes")
        da.UpdateCommand.Parameters.Add("@released", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "released")
        da.UpdateCommand.Parameters.Add("@restructured", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "restructured")
        da.UpdateCommand.Parameters.Add("@litigation", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "litigation")
        da.UpdateCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        da.UpdateCommand.Parameters.Add("@diminishing", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "diminishing")
        da.UpdateCommand.Parameters.Add("@addon", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "addon")
        da.UpdateCommand.Parameters.Add("@deducted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "deducted")
        da.UpdateCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        da.UpdateCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        da.UpdateCommand.Parameters.Add("@last_update", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "last_update")
        da.UpdateCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "date_created")
        da.UpdateCommand.Parameters.Add("@loan_status", MySql.Data.MySqlClient.MySqlDbType.Enum, 1, "loan_status")
        da.UpdateCommand.Parameters.Add("@loan_balance", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "loan_balance")
        da.UpdateCommand.Parameters.Add("@interest_forward", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "interest_forward")

        ' As with the full adapter, a delete matches on idloan only and ignores the flag filters
        ' of the select. The deletion therefore succeeds whether or not the stored loan still
        ' meets them.
        da.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM loan WHERE idloan=@idloan", DraraTro.Module1.myConn)
        da.DeleteCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")

        ' Returned unopened, with a new set of command objects that no other call shares.
        Return da
    End Function
    ''' <summary>
    ''' Builds an adapter over the events table with no project or other filter. Unlike the loan
    ''' adapters, it needs no parameter value before Fill.
    ''' </summary>
    Public Function CreateAdapterCommands_EventsRecord() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim da As MySql.Data.MySqlClient.MySqlDataAdapter
        da = New MySql.Data.MySqlClient.MySqlDataAdapter

        ' With no WHERE clause, Fill loads every row in events. With no ORDER BY, the row order is
        ' whatever the server returns.
        da.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT idevents,events_desc,events_date,events_notes FROM events ", DraraTro.Module1.myConn)

        ' idevents is left out of the SET list and the statement returns no row. A newly added
        ' event therefore keeps the DataTable's idevents value until the table is filled again.
        da.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO events SET events_desc=@events_desc,events_date=@events_date,events_notes=@events_notes", DraraTro.Module1.myConn)
        ' events_desc is declared with size 25 and events_notes with size 300, the same sizes the
        ' update parameters use. Keep the two sets matching when either changes.
        da.InsertCommand.Parameters.Add("@events_desc", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "events_desc")
        da.InsertCommand.Parameters.Add("@events_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "events_date")
        da.InsertCommand.Parameters.Add("@events_notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "events_notes")

        ' Rewrites all three data columns from the row's current values and finds the row by
        ' idevents. An idevents that matches no row affects zero rows and raises
        ' DBConcurrencyException from Update by default.
        da.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE events SET events_desc=@events_desc,events_date=@events_date,events_notes=@events_notes WHERE idevents=@idevents", DraraTro.Module1.myConn)
        da.UpdateCommand.Parameters.Add("@events_desc", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "events_desc")
        da.UpdateCommand.Parameters.Add("@events_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "events_date")
        da.UpdateCommand.Parameters.Add("@events_notes", MySql.Data.MySqlClient.MySqlDbType.VarChar, 300, "events_notes")
        ' @idevents is added after the SET parameters even though it appears last in the text. The
        ' order doesn't matter, because MySqlCommand binds parameters by name.
        da.UpdateCommand.Parameters.Add("@idevents", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idevents")

        ' A delete matches on idevents only, so the row is removed whatever its description, date
        ' or notes are at that moment.
        da.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM events WHERE idevents=@idevents", DraraTro.Module1.myConn)
        da.DeleteCommand.Parameters.Add("@idevents", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idevents")
        ' Returned unopened. Fill and Update open the shared connection when needed and restore
        ' its previous state.
        Return da
    End Function
End Module
