' Builds the ADO.NET data adapters for the setup screens, one factory function per table or
' filtered view. Each function returns a new MySqlDataAdapter whose commands are all bound to the
' shared connection myConn. The caller sets any Select parameter values, calls Fill, edits the
' DataTable and calls Update. Update then runs the Insert, Update or Delete command for each
' changed row and fills each parameter from the row column named as its source column. The gl4
' adapters set only Select and Update commands and the gl1 adapter only Select, so those views can
' save edits to existing rows but have no command for saving added or deleted rows.
Partial Module ModuleCommands

#Region "SQL STATEMENTS"

    ''' <summary>
    ''' Returns the adapter for the charge lines of one charge type, with full insert, update and
    ''' delete support. Rows are keyed by idloan_charges. Before Fill, the caller must give the
    ''' Select parameter its idloan_charges_type value.
    ''' </summary>
    Function CreateAdapterCommands_LoanCharges() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' The LEFT JOIN keeps charges whose idgl4 has no gl4 row; those rows come back with null
        ' gl4_code and gl4_name. The IF picks short_name unless it is null or empty, so short_name
        ' "Svc" shows "Svc" and an empty short_name falls back to the full gl4_name. Both joined
        ' columns are for display only, because no write command below sends them back.
        Dim mySelectQuery As String = "SELECT g.gl4_code, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, l.debit, l.net_proceed, l.interest_rate, l.days_divisor, l.idloan_charges, l.idloan_charges_type, l.idgl4, l.percentage, l.percent, l.amount, l.date_entered, l.closed, l.date_closed, l.idusers FROM loan_charges l LEFT JOIN gl4 g ON l.idgl4=g.idgl4 WHERE l.idloan_charges_type=@idloan_charges_type"
        ' Uses MySQL's INSERT ... SET form. idloan_charges is not supplied, so the key of a new
        ' row is not taken from the DataRow.
        Dim myInsertQuery As String = "INSERT INTO loan_charges SET idloan_charges_type=@idloan_charges_type, idgl4=@idgl4, percentage=@percentage, percent=@percent, amount=@amount, date_entered=@date_entered, closed=@closed, date_closed=@date_closed, debit=@debit, interest_rate=@interest_rate, net_proceed=@net_proceed, days_divisor=@days_divisor, idusers=@idusers"
        Dim myUpdateQuery As String = "UPDATE loan_charges SET idloan_charges_type=@idloan_charges_type, idgl4=@idgl4, percentage=@percentage, percent=@percent, amount=@amount, date_entered=@date_entered, closed=@closed, date_closed=@date_closed, debit=@debit, interest_rate=@interest_rate, net_proceed=@net_proceed, days_divisor=@days_divisor, idusers=@idusers WHERE idloan_charges=@idloan_charges"
        Dim myDeleteQuery As String = "DELETE FROM loan_charges WHERE idloan_charges=@idloan_charges"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        ' The source column name on a Select parameter has no effect on Fill. Its Value must be
        ' set directly before filling, or the WHERE compares against an unset parameter.
        myCommands.SelectCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")

        ' Insert parameters are matched by name to the @ placeholders, not by position, so the
        ' order of Add calls here does not have to follow the SQL text.
        myCommands.InsertCommand() = New MySql.Data.MySqlClient.MySqlCommand(myInsertQuery, myConn)
        myCommands.InsertCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        myCommands.InsertCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        ' percentage, closed, debit, interest_rate and net_proceed are all sent as single-bit
        ' flags. The DataTable columns must therefore hold values that convert to 0 or 1.
        myCommands.InsertCommand.Parameters.Add("@percentage", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "percentage")
        ' percent and amount go out as Decimal, so fractional values such as 2.5 are kept rather
        ' than rounded as they would be by an integer type.
        myCommands.InsertCommand.Parameters.Add("@percent", MySql.Data.MySqlClient.MySqlDbType.Decimal, 10, "percent")
        myCommands.InsertCommand.Parameters.Add("@amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 10, "amount")
        ' date_entered and date_closed are typed DateTime, so the time of day is sent along with
        ' the date.
        myCommands.InsertCommand.Parameters.Add("@date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_entered")
        myCommands.InsertCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        myCommands.InsertCommand.Parameters.Add("@date_closed", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_closed")
        myCommands.InsertCommand.Parameters.Add("@debit", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "debit")
        myCommands.InsertCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "interest_rate")
        myCommands.InsertCommand.Parameters.Add("@net_proceed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "net_proceed")
        ' Int16 parameters carry values only in the range -32768 to 32767. This applies to idusers
        ' here and to every id parameter in this module.
        myCommands.InsertCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        ' days_divisor is a plain Int16 taken from the row. It is written as whatever value the
        ' row holds, with no check here.
        myCommands.InsertCommand.Parameters.Add("@days_divisor", MySql.Data.MySqlClient.MySqlDbType.Int16, 3, "days_divisor")

        ' Every column is rewritten from the row's current values, not just the changed ones. The
        ' WHERE matches only on the key, so the stored row is overwritten regardless of what it
        ' held.
        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        ' The key parameter reads the row's current idloan_charges. If that value were edited in
        ' the DataTable, the update would target the row with the new key.
        myCommands.UpdateCommand.Parameters.Add("@idloan_charges", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges")
        myCommands.UpdateCommand.Parameters.Add("@idloan_charges_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges_type")
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@percentage", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "percentage")
        myCommands.UpdateCommand.Parameters.Add("@percent", MySql.Data.MySqlClient.MySqlDbType.Decimal, 10, "percent")
        myCommands.UpdateCommand.Parameters.Add("@amount", MySql.Data.MySqlClient.MySqlDbType.Decimal, 10, "amount")
        myCommands.UpdateCommand.Parameters.Add("@date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_entered")
        myCommands.UpdateCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        myCommands.UpdateCommand.Parameters.Add("@date_closed", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_closed")
        myCommands.UpdateCommand.Parameters.Add("@debit", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "debit")
        myCommands.UpdateCommand.Parameters.Add("@interest_rate", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "interest_rate")
        myCommands.UpdateCommand.Parameters.Add("@net_proceed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "net_proceed")
        myCommands.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        myCommands.UpdateCommand.Parameters.Add("@days_divisor", MySql.Data.MySqlClient.MySqlDbType.Int16, 3, "days_divisor")

        ' The Delete command needs only the key. Removing a row from the DataTable deletes exactly
        ' one stored charge line when Update runs.
        myCommands.DeleteCommand() = New MySql.Data.MySqlClient.MySqlCommand(myDeleteQuery, myConn)
        myCommands.DeleteCommand.Parameters.Add("@idloan_charges", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan_charges")

        Return myCommands
    End Function

    ''' <summary>
    ''' Returns the adapter for the full list of fiscal years, with insert, update and delete keyed
    ''' by idfiscal_year.
    ''' </summary>
    Function CreateAdapterCommands_Fiscal_Year() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' There is no WHERE clause, so Fill loads every year. ORDER BY fiscal_year sorts by the
        ' stored year label, not by the key.
        Dim mySelectQuery As String = "SELECT idfiscal_year, fiscal_year, date_entered, idusers FROM fiscal_year ORDER BY fiscal_year "
        Dim myInsertQuery As String = "INSERT INTO fiscal_year SET fiscal_year=@fiscal_year, date_entered=@date_entered, idusers=@idusers"
        Dim myUpdateQuery As String = "UPDATE fiscal_year SET fiscal_year=@fiscal_year, date_entered=@date_entered, idusers=@idusers WHERE idfiscal_year=@idfiscal_year"
        Dim myDeleteQuery As String = "DELETE FROM fiscal_year WHERE idfiscal_year=@idfiscal_year"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' The Select has no parameters, so this adapter can be filled without any setup.
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)

        myCommands.InsertCommand() = New MySql.Data.MySqlClient.MySqlCommand(myInsertQuery, myConn)
        ' The year label is sent as text of up to 25 characters, not as a number.
        myCommands.InsertCommand.Parameters.Add("@fiscal_year", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "fiscal_year")
        myCommands.InsertCommand.Parameters.Add("@date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_entered")
        myCommands.InsertCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")

        ' As with the other full-row updates in this module, every column is rewritten from the
        ' DataRow, matched on idfiscal_year alone.
        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idfiscal_year", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idfiscal_year")
        myCommands.UpdateCommand.Parameters.Add("@fiscal_year", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "fiscal_year")
        myCommands.UpdateCommand.Parameters.Add("@date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_entered")
        myCommands.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")

        ' Deleting a year removes only the fiscal_year row. Nothing here touches fiscal_month rows
        ' that carry the same idfiscal_year.
        myCommands.DeleteCommand() = New MySql.Data.MySqlClient.MySqlCommand(myDeleteQuery, myConn)
        myCommands.DeleteCommand.Parameters.Add("@idfiscal_year", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idfiscal_year")
        Return myCommands
    End Function

    ''' <summary>
    ''' Returns the adapter for the months belonging to one fiscal year. The year id is both the
    ''' Select filter and a column written by the Insert and Update commands.
    ''' </summary>
    Function CreateAdapterCommands_Fiscal_Month() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' There is no ORDER BY, so month rows arrive in whatever order the server returns them.
        ' Callers that need calendar order must sort the DataTable themselves.
        Dim mySelectQuery As String = "SELECT idfiscal_month, idfiscal_year, fiscal_month, month_beg, month_end, date_entered, idusers FROM fiscal_month WHERE idfiscal_year=@idfiscal_year"
        Dim myInsertQuery As String = "INSERT INTO fiscal_month SET idfiscal_year=@idfiscal_year, fiscal_month=@fiscal_month, month_beg=@month_beg, month_end=@month_end, date_entered=@date_entered, idusers=@idusers"
        Dim myUpdateQuery As String = "UPDATE fiscal_month SET idfiscal_year=@idfiscal_year, fiscal_month=@fiscal_month, month_beg=@month_beg, month_end=@month_end, date_entered=@date_entered, idusers=@idusers WHERE idfiscal_month=@idfiscal_month"
        Dim myDeleteQuery As String = "DELETE FROM fiscal_month WHERE idfiscal_month=@idfiscal_month"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        ' Set this value to the chosen year before Fill. Filling again with a different value
        ' loads that year's months instead.
        myCommands.SelectCommand.Parameters.Add("@idfiscal_year", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idfiscal_year")

        myCommands.InsertCommand() = New MySql.Data.MySqlClient.MySqlCommand(myInsertQuery, myConn)
        ' Each new month row must carry its own idfiscal_year. The Select filter value is not
        ' copied into added rows automatically.
        myCommands.InsertCommand.Parameters.Add("@idfiscal_year", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idfiscal_year")
        myCommands.InsertCommand.Parameters.Add("@fiscal_month", MySql.Data.MySqlClient.MySqlDbType.VarChar, 20, "fiscal_month")
        ' month_beg and month_end are typed Date, unlike date_entered, which is DateTime. They
        ' describe the calendar span of the fiscal month.
        myCommands.InsertCommand.Parameters.Add("@month_beg", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "month_beg")
        myCommands.InsertCommand.Parameters.Add("@month_end", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "month_end")
        myCommands.InsertCommand.Parameters.Add("@date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_entered")
        myCommands.InsertCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        ' Updates are matched on idfiscal_month. A row may also be moved to another year by
        ' changing its idfiscal_year, because that column is rewritten too.
        myCommands.UpdateCommand.Parameters.Add("@idfiscal_month", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idfiscal_month")
        myCommands.UpdateCommand.Parameters.Add("@idfiscal_year", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idfiscal_year")
        myCommands.UpdateCommand.Parameters.Add("@fiscal_month", MySql.Data.MySqlClient.MySqlDbType.VarChar, 20, "fiscal_month")
        myCommands.UpdateCommand.Parameters.Add("@month_beg", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "month_beg")
        myCommands.UpdateCommand.Parameters.Add("@month_end", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "month_end")
        myCommands.UpdateCommand.Parameters.Add("@date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_entered")
        myCommands.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")

        ' Delete is keyed only on idfiscal_month, so it removes a single month regardless of which
        ' year is currently loaded.
        myCommands.DeleteCommand() = New MySql.Data.MySqlClient.MySqlCommand(myDeleteQuery, myConn)
        myCommands.DeleteCommand.Parameters.Add("@idfiscal_month", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idfiscal_month")

        Return myCommands
    End Function

    ''' <summary>
    ''' Returns a read-only lookup over gl4 for picking a loan account. Without Insert, Update or
    ''' Delete commands, the adapter can only Fill.
    ''' </summary>
    Function CreateAdapterCommands_SelectLoanType() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' The single @gl4_code value is tested with LIKE against code, full name and short name. A
        ' value of "%cash%" matches any of the three containing "cash", while a value without
        ' wildcards matches only an exact value. Results are further limited to the project and to
        ' accounts with debit and subsidiary both '1', and are sorted by name.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name FROM gl4 WHERE idproject=@idproject AND (gl4_code like @gl4_code OR gl4_name like @gl4_code OR short_name like @gl4_code) AND debit='1' AND subsidiary='1' ORDER BY gl4_name"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        ' Both @idproject and @gl4_code must be given values before Fill. The caller supplies any
        ' % wildcards as part of the search text.
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        myCommands.SelectCommand.Parameters.Add("@gl4_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "gl4_code")

        Return myCommands
    End Function

    ''' <summary>
    ''' Returns the adapter for configuring loan products. These are gl4 accounts of the project
    ''' that are debit and subsidiary but have account set to '0'.
    ''' </summary>
    Function CreateAdapterCommands_LoanSetup() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' The Select returns gl4_code and gl4_name but the Update never writes them. Edits to
        ' those two columns in the DataTable are not saved.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, interest, service, fines, fines_rate, fines_rate_after, subsidiary, interest_dim, service_dim, trans_code FROM gl4 WHERE idproject=@idproject AND debit='1' AND subsidiary='1' AND account='0' ORDER BY gl4_code"
        ' Only the loan settings columns and short_name are written back, matched by idgl4. debit
        ' and account are never changed through this adapter.
        Dim myUpdateQuery As String = "UPDATE gl4 SET interest=@interest, short_name=@short_name, subsidiary=@subsidiary, service=@service, fines=@fines, fines_rate=@fines_rate, fines_rate_after=@fines_rate_after, interest_dim=@interest_dim, service_dim=@service_dim, trans_code=@trans_code WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        ' Clearing subsidiary saves normally, but the row then fails the subsidiary='1' filter and
        ' is absent after the next Fill.
        myCommands.UpdateCommand.Parameters.Add("@subsidiary", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "subsidiary")
        myCommands.UpdateCommand.Parameters.Add("@short_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 15, "short_name")
        ' interest, service, fines, interest_dim and service_dim are sent as Int16 values taken
        ' from the row.
        myCommands.UpdateCommand.Parameters.Add("@interest", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "interest")
        myCommands.UpdateCommand.Parameters.Add("@interest_dim", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "interest_dim")
        myCommands.UpdateCommand.Parameters.Add("@service", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "service")
        myCommands.UpdateCommand.Parameters.Add("@service_dim", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "service_dim")
        myCommands.UpdateCommand.Parameters.Add("@fines", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "fines")
        ' fines_rate and fines_rate_after are Decimal, so fractional rates survive the round trip
        ' to the database.
        myCommands.UpdateCommand.Parameters.Add("@fines_rate", MySql.Data.MySqlClient.MySqlDbType.Decimal, 5, "fines_rate")
        myCommands.UpdateCommand.Parameters.Add("@fines_rate_after", MySql.Data.MySqlClient.MySqlDbType.Decimal, 5, "fines_rate_after")
        ' trans_code is text of up to 10 characters and is written for each updated row.
        myCommands.UpdateCommand.Parameters.Add("@trans_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "trans_code")

        Return myCommands
    End Function

    ''' <summary>
    ''' Returns the adapter listing the project's credit-side subsidiary accounts already flagged
    ''' for withdrawal. Only that flag can be saved.
    ''' </summary>
    Function CreateAdapterCommands_WithdrawalSetup() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' The Select keeps only rows whose withdrawal flag is '1'. If a user clears the flag and
        ' saves, the account disappears from the list on the next Fill.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, subsidiary, account, withdrawal FROM gl4 WHERE idproject=@idproject AND debit='0' AND subsidiary='1' AND account='1' AND withdrawal='1' ORDER BY gl4_code"
        ' The Update touches withdrawal alone, so edits to names or codes made in this view are
        ' discarded.
        Dim myUpdateQuery As String = "UPDATE gl4 SET withdrawal=@withdrawal WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@withdrawal", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "withdrawal")

        Return myCommands
    End Function

    ''' <summary>
    ''' Same pattern as the withdrawal setup, but applied to the share flag of credit-side
    ''' subsidiary accounts.
    ''' </summary>
    Function CreateAdapterCommands_ShareSetup() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' Only accounts with share='1' are listed. Saving share as 0 removes the account from
        ' later Fills of this view.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, subsidiary, account, share FROM gl4 WHERE idproject=@idproject AND debit='0' AND subsidiary='1' AND account='1' AND share='1' ORDER BY gl4_code"
        ' The share flag is the only column written back, matched by idgl4.
        Dim myUpdateQuery As String = "UPDATE gl4 SET share=@share WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@share", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "share")

        Return myCommands
    End Function

    ''' <summary>
    ''' Same pattern as the withdrawal setup, applied to the savings flag.
    ''' </summary>
    Function CreateAdapterCommands_SavingsSetup() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' Only accounts with savings='1' are listed. Clearing and saving the flag drops the
        ' account from later loads.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, subsidiary, account, savings FROM gl4 WHERE idproject=@idproject AND debit='0' AND subsidiary='1' AND account='1' AND savings='1' ORDER BY gl4_code"
        ' The savings flag is the only column written back, matched by idgl4.
        Dim myUpdateQuery As String = "UPDATE gl4 SET savings=@savings WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@savings", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "savings")

        Return myCommands
    End Function

    ''' <summary>
    ''' Same pattern as the withdrawal setup, applied to the timedep flag.
    ''' </summary>
    Function CreateAdapterCommands_TimeDepSetup() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' Only accounts with timedep='1' are listed. Clearing and saving the flag drops the
        ' account from later loads.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, subsidiary, account, timedep FROM gl4 WHERE idproject=@idproject AND debit='0' AND subsidiary='1' AND account='1' AND timedep='1' ORDER BY gl4_code"
        ' The timedep flag is the only column written back, matched by idgl4.
        Dim myUpdateQuery As String = "UPDATE gl4 SET timedep=@timedep WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@timedep", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "timedep")

        Return myCommands
    End Function

    ''' <summary>
    ''' Lists every subsidiary account of the project on both the debit and the credit side, since
    ''' this Select has no debit filter.
    ''' </summary>
    Function CreateAdapterCommands_AccountSetup_All() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' Rows need both subsidiary and account at '1' to appear. Saving either one as 0 makes the
        ' account vanish from the next Fill.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, subsidiary, account FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' ORDER BY gl4_code"
        ' Only the two flags and short_name are saved. trans_code is neither selected nor written
        ' here, unlike the two AccountSetup variants below.
        Dim myUpdateQuery As String = "UPDATE gl4 SET subsidiary=@subsidiary, account=@account, short_name=@short_name WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        ' The key parameter reads idgl4 from each modified row, so one gl4 row is updated per
        ' edited DataRow.
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@subsidiary", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "subsidiary")
        myCommands.UpdateCommand.Parameters.Add("@account", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "account")
        ' short_name is sent as VarChar with size 15. It is the same value that the loan-charges
        ' Select prefers over gl4_name when it is non-empty.
        myCommands.UpdateCommand.Parameters.Add("@short_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 15, "short_name")

        Return myCommands
    End Function

    ''' <summary>
    ''' The credit-side account setup: debit='0' accounts, with trans_code added to what can be
    ''' edited.
    ''' </summary>
    Function CreateAdapterCommands_AccountSetup() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' This is identical to the Debit variant below except for the debit filter, so a
        ' maintainer changing one query will usually need to change the other as well.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, subsidiary, account, trans_code FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' AND debit='0' ORDER BY gl4_code"
        ' The same Update text as the Debit variant. The debit column itself is never written, so
        ' an account cannot move between the two lists through these adapters.
        Dim myUpdateQuery As String = "UPDATE gl4 SET subsidiary=@subsidiary, account=@account, short_name=@short_name, trans_code=@trans_code WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@subsidiary", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "subsidiary")
        myCommands.UpdateCommand.Parameters.Add("@account", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "account")
        myCommands.UpdateCommand.Parameters.Add("@short_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 15, "short_name")
        ' trans_code is text of up to 10 characters, matching the trans_code parameter in the loan
        ' setup adapter.
        myCommands.UpdateCommand.Parameters.Add("@trans_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "trans_code")

        Return myCommands
    End Function

    ''' <summary>
    ''' The debit-side counterpart of CreateAdapterCommands_AccountSetup, listing accounts with
    ''' debit='1'.
    ''' </summary>
    Function CreateAdapterCommands_AccountSetup_Debit() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' Differs from the credit-side Select only in debit='1'.
        Dim mySelectQuery As String = "SELECT idgl4, gl4_code, gl4_name, short_name, subsidiary, account, trans_code FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' AND debit='1' ORDER BY gl4_code"
        Dim myUpdateQuery As String = "UPDATE gl4 SET subsidiary=@subsidiary, account=@account, short_name=@short_name, trans_code=@trans_code WHERE idgl4=@idgl4"

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
        myCommands.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")

        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        ' The Update parameters match the credit-side variant one for one, so both views save the
        ' same four columns.
        myCommands.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        myCommands.UpdateCommand.Parameters.Add("@subsidiary", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "subsidiary")
        myCommands.UpdateCommand.Parameters.Add("@account", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "account")
        myCommands.UpdateCommand.Parameters.Add("@short_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 15, "short_name")
        myCommands.UpdateCommand.Parameters.Add("@trans_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "trans_code")

        Return myCommands
    End Function

    ''' <summary>
    ''' Returns the adapter for the installation table, with full insert, update and delete keyed by
    ''' idinstallation.
    ''' </summary>
    Function CreateAdapterCommands_Installation() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' Loads every installation row with no filter and no ORDER BY. last_updated is read, but
        ' no command here writes it.
        Dim mySelectQuery As String = "SELECT idinstallation, selected, computerid, computer_name, product_code, product_name, valid_date, activation, user_number, date_created, last_updated, activation_test FROM installation "
        ' idinstallation and last_updated are left out of the INSERT, so neither is taken from the
        ' DataRow when a row is added.
        Dim myInsertQuery As String = "INSERT INTO installation SET computerid=@computerid, computer_name=@computer_name, product_code=@product_code, product_name=@product_name, valid_date=@valid_date, activation=@activation, user_number=@user_number, activation_test=@activation_test, date_created=@date_created, selected=@selected"
        Dim myUpdateQuery As String = "UPDATE installation SET computerid=@computerid, computer_name=@computer_name, product_code=@product_code, product_name=@product_name, valid_date=@valid_date, activation=@activation, user_number=@user_number, activation_test=@activation_test, date_created=@date_created, selected=@selected WHERE idinstallation=@idinstallation"
        Dim myDeleteQuery As String = "DELETE FROM installation WHERE idinstallation=@idinstallation"
        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)

        myCommands.InsertCommand() = New MySql.Data.MySqlClient.MySqlCommand(myInsertQuery, myConn)
        myCommands.InsertCommand.Parameters.Add("@computerid", MySql.Data.MySqlClient.MySqlDbType.VarChar, 50, "computerid")
        myCommands.InsertCommand.Parameters.Add("@computer_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 50, "computer_name")
        myCommands.InsertCommand.Parameters.Add("@product_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 20, "product_code")
        myCommands.InsertCommand.Parameters.Add("@product_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100, "product_name")
        ' valid_date and date_created are DateTime, so their time parts are stored as well.
        myCommands.InsertCommand.Parameters.Add("@valid_date", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "valid_date")
        myCommands.InsertCommand.Parameters.Add("@activation", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100, "activation")
        myCommands.InsertCommand.Parameters.Add("@user_number", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "user_number")
        myCommands.InsertCommand.Parameters.Add("@activation_test", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100, "activation_test")
        myCommands.InsertCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_created")
        ' selected is a single-bit flag written on both insert and update. Nothing here keeps it
        ' set on only one row.
        myCommands.InsertCommand.Parameters.Add("@selected", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "selected")

        ' The Update rewrites every stored column from the row except last_updated, matched on
        ' idinstallation.
        myCommands.UpdateCommand() = New MySql.Data.MySqlClient.MySqlCommand(myUpdateQuery, myConn)
        myCommands.UpdateCommand.Parameters.Add("@idinstallation", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idinstallation")
        myCommands.UpdateCommand.Parameters.Add("@computerid", MySql.Data.MySqlClient.MySqlDbType.VarChar, 50, "computerid")
        myCommands.UpdateCommand.Parameters.Add("@computer_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 50, "computer_name")
        myCommands.UpdateCommand.Parameters.Add("@product_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 20, "product_code")
        myCommands.UpdateCommand.Parameters.Add("@product_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100, "product_name")
        myCommands.UpdateCommand.Parameters.Add("@valid_date", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "valid_date")
        myCommands.UpdateCommand.Parameters.Add("@activation", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100, "activation")
        myCommands.UpdateCommand.Parameters.Add("@user_number", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "user_number")
        myCommands.UpdateCommand.Parameters.Add("@activation_test", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100, "activation_test")
        myCommands.UpdateCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_created")
        myCommands.UpdateCommand.Parameters.Add("@selected", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "selected")

        ' The Delete removes one installation row by its key.
        myCommands.DeleteCommand() = New MySql.Data.MySqlClient.MySqlCommand(myDeleteQuery, myConn)
        myCommands.DeleteCommand.Parameters.Add("@idinstallation", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idinstallation")

        Return myCommands
    End Function

    ''' <summary>
    ''' Returns a read-only adapter over gl1 with no filter, no ordering and no write commands,
    ''' intended for Fill only.
    ''' </summary>
    Function CreateAdapterCommands_GL1() As MySql.Data.MySqlClient.MySqlDataAdapter
        ' Only the id, name and debit columns are loaded, which is enough to list the gl1 entries
        ' and their debit flag.
        Dim mySelectQuery As String = "SELECT idgl1, gl1_name, debit FROM gl1 "

        Dim myCommands As New MySql.Data.MySqlClient.MySqlDataAdapter
        myCommands.SelectCommand() = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)

        Return myCommands
    End Function


#End Region


End Module
