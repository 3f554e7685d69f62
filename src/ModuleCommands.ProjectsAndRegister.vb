' Builds a MySqlDataAdapter for each table the program edits, each with a parameterized SELECT
' and, where present, INSERT, UPDATE and DELETE statements, all bound to the shared myConn
' connection. A caller takes the returned adapter, sets the Value of any select parameters, calls
' Fill to load a DataTable, edits the rows, then calls Update. Update runs the insert, update or
' delete command for each added, modified or deleted row, and fills each parameter from the row
' column named as its source column. Columns that come from LEFT JOINs are only for display, and
' no command writes them back. Some adapters lack one or more commands, so Update on those works
' only for the row states they cover.
Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

#Region "TranDetInventoryCommand"
    ''' <summary>
    ''' Adapter for the detail lines of one transaction. Every line of the chosen iditran is loaded
    ''' with its client, product and unit labels, and the lines can be inserted, changed and
    ''' deleted.
    ''' </summary>
    Function CreateAdapterCommands_TranDetInventory() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        ' The unit abbreviation is reached through the product, not the line, so a line whose
        ' product is missing or has no unit gets a null unit_abbrev. The same happens to the
        ' client and product labels when their ids do not match.
        da.SelectCommand = New MySqlCommand("SELECT c.client_code, c.account_name, p.product_code, p.product, td.cost_per_unit, td.price_per_unit, td.quantity_in, td.quantity_out, td.amount, td.iditrandet, td.iditran, td.idclient, td.idproduct, u.unit_abbrev FROM itrandet td LEFT JOIN client c ON td.idclient=c.idclient LEFT JOIN product p ON td.idproduct=p.idproduct LEFT JOIN unit_measure u ON p.idunit_measure=u.idunit_measure WHERE iditran=@iditran", myConn)
        ' The fourth argument, the source column, is used only when Update runs. Before Fill, the
        ' caller must set this parameter's Value to the transaction id to load.
        da.SelectCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")

        ' No iditrandet is written, so the database must create the key for new lines. Only the
        ' base-table columns are sent, never the joined label columns.
        da.InsertCommand = New MySqlCommand("INSERT INTO itrandet SET iditran=@iditran, idclient=@idclient, idproduct=@idproduct, cost_per_unit=@cost_per_unit, price_per_unit=@price_per_unit, quantity_in=@quantity_in, quantity_out=@quantity_out, amount=@amount ", myConn)
        da.InsertCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")
        da.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.InsertCommand.Parameters.Add("@idproduct", MySqlDbType.Int16, 2, "idproduct")
        da.InsertCommand.Parameters.Add("@cost_per_unit", MySqlDbType.Decimal, 14, "cost_per_unit")
        da.InsertCommand.Parameters.Add("@price_per_unit", MySqlDbType.Decimal, 14, "price_per_unit")
        da.InsertCommand.Parameters.Add("@quantity_in", MySqlDbType.Decimal, 14, "quantity_in")
        da.InsertCommand.Parameters.Add("@quantity_out", MySqlDbType.Decimal, 14, "quantity_out")
        da.InsertCommand.Parameters.Add("@amount", MySqlDbType.Decimal, 14, "amount")

        ' iditran is in the SET list, so changing that column in the DataTable moves the line to
        ' another transaction when Update runs. The WHERE clause finds the row by iditrandet
        ' alone.
        da.UpdateCommand = New MySqlCommand("UPDATE itrandet SET iditran=@iditran, idclient=@idclient, idproduct=@idproduct, cost_per_unit=@cost_per_unit, price_per_unit=@price_per_unit, quantity_in=@quantity_in, quantity_out=@quantity_out, amount=@amount WHERE iditrandet=@iditrandet", myConn)
        da.UpdateCommand.Parameters.Add("@iditrandet", MySqlDbType.Int16, 2, "iditrandet")
        da.UpdateCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")
        da.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.UpdateCommand.Parameters.Add("@idproduct", MySqlDbType.Int16, 2, "idproduct")
        da.UpdateCommand.Parameters.Add("@cost_per_unit", MySqlDbType.Decimal, 14, "cost_per_unit")
        da.UpdateCommand.Parameters.Add("@price_per_unit", MySqlDbType.Decimal, 14, "price_per_unit")
        da.UpdateCommand.Parameters.Add("@quantity_in", MySqlDbType.Decimal, 14, "quantity_in")
        da.UpdateCommand.Parameters.Add("@quantity_out", MySqlDbType.Decimal, 14, "quantity_out")
        da.UpdateCommand.Parameters.Add("@amount", MySqlDbType.Decimal, 14, "amount")

        ' Only the line key is needed. Deleting a row in the DataTable and calling Update removes
        ' exactly one itrandet record.
        da.DeleteCommand = New MySqlCommand("DELETE FROM itrandet WHERE iditrandet=@iditrandet", myConn)
        da.DeleteCommand.Parameters.Add("@iditrandet", MySqlDbType.Int16, 2, "iditrandet")

        Return da
    End Function
#End Region

#Region "ProjectCommand"
    ''' <summary>
    ''' Adapter for the project list with the name of the user who entered each project. The SELECT
    ''' has no filter, so Fill loads every project.
    ''' </summary>
    Function CreateAdapterCommands_Project() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        ' The LEFT JOIN keeps projects whose idusers has no matching user, and user_name is then
        ' null. user_name is not written by either write command.
        da.SelectCommand = New MySqlCommand("SELECT p.idproject,p.project_name,p.forward_balance_date,p.forward_lock,p.date_entered,p.closed,p.date_closed,p.idusers, p.initial_mode, u.user_name FROM project p LEFT JOIN users u ON p.idusers=u.idusers", myConn)
        ' idproject is left out, so the database must create it. The flag columns forward_lock,
        ' closed and initial_mode are bound as single bits.
        da.InsertCommand = New MySqlCommand("INSERT INTO project SET project_name=@project_name,forward_balance_date=@forward_balance_date,forward_lock=@forward_lock,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers,initial_mode=@initial_mode", myConn)
        da.InsertCommand.Parameters.Add("@project_name", MySqlDbType.VarChar, 30, "project_name")
        da.InsertCommand.Parameters.Add("@forward_balance_date", MySqlDbType.Date, 20, "forward_balance_date")
        da.InsertCommand.Parameters.Add("@forward_lock", MySqlDbType.Bit, 1, "forward_lock")
        da.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        da.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 20, "date_closed")
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        da.InsertCommand.Parameters.Add("@initial_mode", MySqlDbType.Bit, 1, "initial_mode")

        da.UpdateCommand = New MySqlCommand("UPDATE project SET project_name=@project_name,forward_balance_date=@forward_balance_date,forward_lock=@forward_lock,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers,initial_mode=@initial_mode WHERE idproject=@idproject", myConn)
        da.UpdateCommand.Parameters.Add("@project_name", MySqlDbType.VarChar, 30, "project_name")
        da.UpdateCommand.Parameters.Add("@forward_balance_date", MySqlDbType.Date, 20, "forward_balance_date")
        da.UpdateCommand.Parameters.Add("@forward_lock", MySqlDbType.Bit, 1, "forward_lock")
        da.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        da.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 20, "date_closed")
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        ' Connector/NET matches parameters by name, not by position. Adding @idproject among the
        ' others still binds it to the WHERE clause.
        da.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@initial_mode", MySqlDbType.Bit, 1, "initial_mode")

        da.DeleteCommand = New MySqlCommand("DELETE FROM project WHERE idproject=@idproject", myConn)
        da.DeleteCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        Return da
    End Function

    ''' <summary>
    ''' Adapter for the per-project settings row. Each of the four value columns besides idproject
    ''' is bound as a 16-bit integer.
    ''' </summary>
    Function CreateAdapterCommands_Project_Var() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        ' There is no WHERE clause, so Fill loads the rows of all projects. Callers must select
        ' the project's row themselves.
        da.SelectCommand = New MySqlCommand("SELECT p.idproject,p.cash_on_hand,p.cash_withdrawal,p.billing_income_code,p.retained_earnings FROM project_var p ", myConn)

        ' Unlike the project insert, this one writes idproject from the row. The caller must set
        ' it to an existing project id before Update.
        da.InsertCommand = New MySqlCommand("INSERT INTO project_var SET idproject=@idproject,cash_on_hand=@cash_on_hand,cash_withdrawal=@cash_withdrawal,billing_income_code=@billing_income_code,retained_earnings=@retained_earnings", myConn)
        da.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.InsertCommand.Parameters.Add("@cash_on_hand", MySqlDbType.Int16, 2, "cash_on_hand")
        da.InsertCommand.Parameters.Add("@cash_withdrawal", MySqlDbType.Int16, 2, "cash_withdrawal")
        da.InsertCommand.Parameters.Add("@billing_income_code", MySqlDbType.Int16, 2, "billing_income_code")
        da.InsertCommand.Parameters.Add("@retained_earnings", MySqlDbType.Int16, 2, "retained_earnings")

        ' The same @idproject value is used in SET and WHERE, so this command cannot change a
        ' row's project. It only rewrites the value columns of the row found by the row's current
        ' idproject.
        da.UpdateCommand = New MySqlCommand("UPDATE project_var SET idproject=@idproject,cash_on_hand=@cash_on_hand,cash_withdrawal=@cash_withdrawal,billing_income_code=@billing_income_code,retained_earnings=@retained_earnings WHERE idproject=@idproject", myConn)
        da.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@cash_on_hand", MySqlDbType.Int16, 2, "cash_on_hand")
        da.UpdateCommand.Parameters.Add("@cash_withdrawal", MySqlDbType.Int16, 2, "cash_withdrawal")
        da.UpdateCommand.Parameters.Add("@billing_income_code", MySqlDbType.Int16, 2, "billing_income_code")
        da.UpdateCommand.Parameters.Add("@retained_earnings", MySqlDbType.Int16, 2, "retained_earnings")

        ' The delete matches on idproject rather than a row key. If several project_var rows share
        ' a project, all of them are removed.
        da.DeleteCommand = New MySqlCommand("DELETE FROM project_var WHERE idproject=@idproject", myConn)
        da.DeleteCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        Return da
    End Function
#End Region

#Region "AccountRegisterCommand"
    ''' <summary>
    ''' Adapter for the account register of one project, filtered by client and capped at 1000 rows
    ''' ordered by client code. Rows can be inserted, changed and deleted by idaccount_register.
    ''' </summary>
    Function CreateAdapterCommands_AccountRegister() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        ' The label uses the gl4 short_name when one exists and falls back to gl4_name otherwise.
        ' For example, a short_name of NULL gives gl4_name. A register row with no matching client
        ' has null client_code and account_name, so both LIKE tests yield NULL and the row is left
        ' out whatever pattern is given.
        da.SelectCommand = New MySqlCommand("SELECT a.idaccount_register,a.idproject,a.iddoc_num,a.doc_date,a.idgl4,a.idclient,a.idusers,a.sched_payment,a.idmodepayment,a.forwarded,a.closed,a.posted,a.last_update,a.date_created,a.forward_balance,d.doc_num,c.client_code,c.account_name,IF(isnull(short_name),g.gl4_name,g.short_name) as gl4_name, m.modepayment FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN client c ON a.idclient=c.idclient LEFT JOIN gl4 g ON a.idgl4=g.idgl4 LEFT JOIN modepayment m ON a.idmodepayment=m.idmodepayment WHERE a.idproject=@idproject AND (client_code like @client_code OR account_name like @client_code) ORDER BY c.client_code LIMIT 1000", myConn)
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        ' The caller sets this parameter to a LIKE pattern that is tried against both the client
        ' code and the account name. For example, "%" matches every row that has a client, and
        ' "AB%" matches codes or names that start with AB.
        da.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar, 10, "client_code")

        ' last_update is loaded but not written here. Its value is left to the database.
        da.InsertCommand = New MySqlCommand("INSERT INTO account_register SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,idusers=@idusers,sched_payment=@sched_payment,idmodepayment=@idmodepayment,forwarded=@forwarded,closed=@closed,posted=@posted,date_created=@date_created,forward_balance=@forward_balance", myConn)
        da.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.InsertCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        da.InsertCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 20, "doc_date")
        da.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        da.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        da.InsertCommand.Parameters.Add("@sched_payment", MySqlDbType.Decimal, 20, "sched_payment")
        da.InsertCommand.Parameters.Add("@idmodepayment", MySqlDbType.Int16, 2, "idmodepayment")
        da.InsertCommand.Parameters.Add("@forwarded", MySqlDbType.Bit, 1, "forwarded")
        da.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.InsertCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        da.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        da.InsertCommand.Parameters.Add("@forward_balance", MySqlDbType.Decimal, 20, "forward_balance")

        ' All stored columns, including idproject and idclient, are rewritten from the DataRow.
        ' Any edit to them moves the register entry, and the key idaccount_register is used only
        ' in WHERE.
        da.UpdateCommand = New MySqlCommand("UPDATE account_register SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient,idusers=@idusers,sched_payment=@sched_payment,idmodepayment=@idmodepayment,forwarded=@forwarded,closed=@closed,posted=@posted,date_created=@date_created,forward_balance=@forward_balance WHERE idaccount_register=@idaccount_register", myConn)
        da.UpdateCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        da.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        da.UpdateCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 20, "doc_date")
        da.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        da.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        da.UpdateCommand.Parameters.Add("@sched_payment", MySqlDbType.Decimal, 20, "sched_payment")
        da.UpdateCommand.Parameters.Add("@idmodepayment", MySqlDbType.Int16, 2, "idmodepayment")
        da.UpdateCommand.Parameters.Add("@forwarded", MySqlDbType.Bit, 1, "forwarded")
        da.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.UpdateCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        da.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        da.UpdateCommand.Parameters.Add("@forward_balance", MySqlDbType.Decimal, 20, "forward_balance")

        da.DeleteCommand = New MySqlCommand("DELETE FROM account_register WHERE idaccount_register=@idaccount_register", myConn)
        da.DeleteCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return da
    End Function
#End Region

#Region "AccountBillingCommand"
    ''' <summary>
    ''' Adapter that only reads. Calling Update on it with changed rows fails, because it has no
    ''' insert, update or delete command.
    ''' </summary>
    Function CreateAdapterCommands_AccountBilling() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        ' All three ids must match exactly, with no wildcard. It returns every register entry of
        ' one client under one gl4 account in one project, and has no ORDER BY or row limit.
        da.SelectCommand = New MySqlCommand("SELECT a.idaccount_register,a.idproject,a.iddoc_num,a.doc_date,a.idgl4,a.idclient,a.idusers,a.sched_payment,a.idmodepayment,a.forwarded,a.closed,a.posted,a.last_update,a.date_created,a.forward_balance,d.doc_num,c.client_code,c.account_name,IF(isnull(short_name),g.gl4_name,g.short_name) as gl4_name, m.modepayment FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN client c ON a.idclient=c.idclient LEFT JOIN gl4 g ON a.idgl4=g.idgl4 LEFT JOIN modepayment m ON a.idmodepayment=m.idmodepayment WHERE (a.idproject=@idproject AND a.idclient=@idclient AND a.idgl4=@idgl4) ", myConn)
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        ' The caller must set the Value of all three parameters before Fill. A register row whose
        ' idclient or idgl4 is null never matches.
        da.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int64, 10, "idclient")
        da.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 10, "idgl4")
        Return da
    End Function
#End Region

#Region "AccountRegisterSetSchedCommand"
    ''' <summary>
    ''' Adapter for setting the sched_payment amount on the register entries of one project. It has
    ''' no insert command, so Update on rows added to its table fails.
    ''' </summary>
    Function CreateAdapterCommands_AccountRegister_SetSched() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        ' Only the key and sched_payment are loaded. The DataTable therefore carries nothing else
        ' that could be written back.
        da.SelectCommand = New MySqlCommand("SELECT a.idaccount_register,a.sched_payment FROM account_register a WHERE a.idproject=@idproject", myConn)
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        ' Only sched_payment is written. Other account_register columns stay as they are in the
        ' database, whatever else the caller changes.
        da.UpdateCommand = New MySqlCommand("UPDATE account_register SET sched_payment=@sched_payment WHERE idaccount_register=@idaccount_register", myConn)
        da.UpdateCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        da.UpdateCommand.Parameters.Add("@sched_payment", MySqlDbType.Decimal, 20, "sched_payment")
        ' Deleting a row here removes the whole account_register record, not just its scheduled
        ' amount.
        da.DeleteCommand = New MySqlCommand("DELETE FROM account_register WHERE idaccount_register=@idaccount_register", myConn)
        da.DeleteCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return da

    End Function
#End Region

#Region "PriorityTableLoanCommand"
    ''' <summary>
    ''' Adapter for the priority_loan table, joined to gl4 for display. Fill loads every row, since
    ''' the SELECT has no filter.
    ''' </summary>
    Function CreateAdapterCommands_PriorityTableLoan() As MySqlDataAdapter

        Dim da As New MySqlDataAdapter
        ' gl4_code and gl4_name come from the join and are never written. If idgl4 matches no gl4
        ' row, all three gl4 columns are null, including the idgl4 that the write commands read.
        da.SelectCommand = New MySqlCommand("SELECT p.idpriority_loan, p.value, g.idgl4, g.gl4_code, g.gl4_name FROM priority_loan p LEFT JOIN gl4 g ON  p.idgl4=g.idgl4", myConn)
        da.InsertCommand = New MySqlCommand("INSERT INTO priority_loan SET value=@value, idgl4=@idgl4 ", myConn)
        ' value is sent as text of up to 20 characters.
        da.InsertCommand.Parameters.Add("@value", MySqlDbType.VarChar, 20, "value")
        da.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        da.UpdateCommand = New MySqlCommand("UPDATE priority_loan SET value=@value, idgl4=@idgl4 WHERE idpriority_loan=@idpriority_loan", myConn)
        da.UpdateCommand.Parameters.Add("@idpriority_loan", MySqlDbType.Int16, 2, "idpriority_loan")
        da.UpdateCommand.Parameters.Add("@value", MySqlDbType.VarChar, 20, "value")
        da.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        da.DeleteCommand = New MySqlCommand("DELETE FROM priority_loan WHERE idpriority_loan=@idpriority_loan", myConn)
        da.DeleteCommand.Parameters.Add("@idpriority_loan", MySqlDbType.Int16, 2, "idpriority_loan")

        Return da
    End Function
#End Region

#Region "BeneficiaryCommand"
    ''' <summary>
    ''' Adapter for the beneficiaries of one client, with the name of the user who entered each one.
    ''' Rows are written and deleted by idbeneficiary.
    ''' </summary>
    Function CreateAdapterCommands_Beneficiary() As MySqlDataAdapter

        Dim da As New MySqlDataAdapter
        ' The caller sets @idclient before Fill. The joined user_name is only for display, and it
        ' is null when idusers has no match.
        da.SelectCommand = New MySqlCommand("SELECT b.idbeneficiary,b.idclient,b.name,b.relation,b.date_entered,b.idusers, u.user_name FROM beneficiary b LEFT JOIN users u ON b.idusers=u.idusers WHERE b.idclient=@idclient", myConn)
        da.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        ' idbeneficiary is left out, so the database creates the key. A new row must carry the
        ' owning idclient, because nothing fills it in.
        da.InsertCommand = New MySqlCommand("INSERT INTO beneficiary SET idclient=@idclient,name=@name,relation=@relation,date_entered=@date_entered,idusers=@idusers", myConn)
        da.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.InsertCommand.Parameters.Add("@name", MySqlDbType.VarChar, 50, "name")
        da.InsertCommand.Parameters.Add("@relation", MySqlDbType.VarChar, 25, "relation")
        da.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        da.UpdateCommand = New MySqlCommand("UPDATE beneficiary SET idclient=@idclient,name=@name,relation=@relation,date_entered=@date_entered,idusers=@idusers WHERE idbeneficiary=@idbeneficiary", myConn)
        da.UpdateCommand.Parameters.Add("@idbeneficiary", MySqlDbType.Int16, 2, "idbeneficiary")
        da.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.UpdateCommand.Parameters.Add("@name", MySqlDbType.VarChar, 50, "name")
        da.UpdateCommand.Parameters.Add("@relation", MySqlDbType.VarChar, 25, "relation")
        da.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        da.DeleteCommand = New MySqlCommand("DELETE FROM beneficiary WHERE idbeneficiary=@idbeneficiary", myConn)
        da.DeleteCommand.Parameters.Add("@idbeneficiary", MySqlDbType.Int16, 2, "idbeneficiary")

        Return da
    End Function
#End Region


#Region "AmortizationsCommand"
    ''' <summary>
    ''' Adapter for the payment schedule of one loan. It has only SELECT and UPDATE, so Update fails
    ''' on rows that are added or deleted in its table.
    ''' </summary>
    Function CreateAdapterCommands_Amortization() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        ' idloan is used only as a filter and is not among the loaded columns. The loaded rows
        ' cannot say which loan they belong to.
        da.SelectCommand = New MySqlCommand("SELECT pay_order, date_payment, principal, interest, amount, balance, service, service_balance, total_amort, loan_balance, idamort FROM amort WHERE idloan=@idloan", myConn)
        da.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")

        ' Every schedule column is rewritten from the row and matched by idamort. idloan is not in
        ' SET, so an update cannot move a payment line to another loan.
        da.UpdateCommand = New MySqlCommand("UPDATE amort SET pay_order=@pay_order,date_payment=@date_payment,principal=@principal,interest=@interest,amount=@amount,balance=@balance,service=@service,service_balance=@service_balance,total_amort=@total_amort,loan_balance=@loan_balance WHERE idamort=@idamort", myConn)
        da.UpdateCommand.Parameters.Add("@idamort", MySqlDbType.Int16, 2, "idamort")
        da.UpdateCommand.Parameters.Add("@pay_order", MySqlDbType.Int16, 2, "pay_order")
        da.UpdateCommand.Parameters.Add("@date_payment", MySqlDbType.DateTime, 20, "date_payment")
        da.UpdateCommand.Parameters.Add("@principal", MySqlDbType.Decimal, 20, "principal")
        da.UpdateCommand.Parameters.Add("@interest", MySqlDbType.Decimal, 20, "interest")
        da.UpdateCommand.Parameters.Add("@amount", MySqlDbType.Decimal, 20, "amount")
        da.UpdateCommand.Parameters.Add("@balance", MySqlDbType.Decimal, 20, "balance")
        da.UpdateCommand.Parameters.Add("@service", MySqlDbType.Decimal, 20, "service")
        da.UpdateCommand.Parameters.Add("@service_balance", MySqlDbType.Decimal, 20, "service_balance")
        da.UpdateCommand.Parameters.Add("@total_amort", MySqlDbType.Decimal, 20, "total_amort")
        da.UpdateCommand.Parameters.Add("@loan_balance", MySqlDbType.Decimal, 20, "loan_balance")

        Return da
    End Function
#End Region

End Module
