' Builds one MySqlDataAdapter per table for the check_out, pdc, explanation, trandet_explanation,
' tran and dividend tables, each with select, insert, update and delete commands on the shared
' connection myConn. Each select takes its filter values from parameters that the caller must set
' before Fill. The other three commands give every parameter a source column, so adapter.Update
' copies each changed row's values into them. Rows to be updated or deleted must therefore still
' carry the primary key the select returned, while every insert leaves that key for the table to
' supply.
Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

    ''' <summary>
    ''' Returns an adapter over the check_out records of one idtran. The columns taken from the
    ''' joined client, bank_our, gl4 and check_num tables (bankname, check_number, idgl4) are
    ''' read-only lookups, and no write command sends them back.
    ''' </summary>
    Function CreateAdapterCommands_Check_Out() As MySqlDataAdapter


        ' The adapter starts with no commands. Each command below is created on myConn and
        ' attached to it, and Fill and Update open myConn themselves if it is closed and close it
        ' again when they finish.
        Dim adapter As New MySqlDataAdapter
        Dim sqlCommand As String
        Dim par As MySqlParameter

        'Select Command
        sqlCommand = "SELECT g.gl4_name as bankname, ci.idcheck_out, ci.idtran, ci.idcheck_num, ci.check_date, ci.check_amount, ci.idbank_our, ci.idclient, ci.maker, ci.date_deposited, ci.deposited,ci.cleared, IFNULL(ci.payee, c.account_name) as payee, ckn.check_num as check_number, g.idgl4 FROM check_out ci LEFT JOIN client c ON ci.idclient=c.idclient LEFT JOIN bank_our b ON ci.idbank_our=b.idbank_our LEFT JOIN gl4 g ON b.idgl4=g.idgl4 LEFT JOIN check_num ckn ON ci.idcheck_num=ckn.idcheck_num WHERE idtran=@idtran"

        ' Every join is a LEFT JOIN, so a cheque with no matching client, bank_our, gl4 or
        ' check_num record still comes back, with those lookup columns NULL.
        adapter.SelectCommand = New MySqlCommand(sqlCommand, myConn)
        ' The source column on a select parameter is not used by Fill, so the caller must set this
        ' parameter's Value to the wanted idtran first. Fill then returns one row for each
        ' check_out record of that transaction.
        par = adapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")

        'Insert Command
        sqlCommand = "INSERT INTO check_out SET idtran=@idtran, idcheck_num=@idcheck_num, check_date=@check_date, check_amount=@check_amount, idbank_our=@idbank_our, idclient=@idclient, maker=@maker, payee=@payee, date_deposited=@date_deposited, deposited=@deposited, cleared=@cleared "
        ' This uses MySQL's INSERT ... SET form and leaves out idcheck_out, so the table supplies
        ' the new record's key. It also leaves out the joined lookup columns, which have no place
        ' in check_out.
        adapter.InsertCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.InsertCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")
        par = adapter.InsertCommand.Parameters.Add("@idcheck_num", MySqlDbType.Int16, 2, "idcheck_num")
        par = adapter.InsertCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        par = adapter.InsertCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")
        par = adapter.InsertCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        par = adapter.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        par = adapter.InsertCommand.Parameters.Add("@maker", MySqlDbType.VarChar, 30, "maker")
        ' This takes the row's payee column. The select fills that column from check_out.payee,
        ' or from client.account_name when the cheque has none.
        par = adapter.InsertCommand.Parameters.Add("@payee", MySqlDbType.VarChar, 60, "payee")
        par = adapter.InsertCommand.Parameters.Add("@date_deposited", MySqlDbType.Date, 10, "date_deposited")
        ' deposited and cleared, like the two date columns above, come straight from the row's
        ' columns of the same names. The select returns them unchanged, so a round trip keeps them
        ' as loaded.
        par = adapter.InsertCommand.Parameters.Add("@deposited", MySqlDbType.Bit, 1, "deposited")
        par = adapter.InsertCommand.Parameters.Add("@cleared", MySqlDbType.Bit, 1, "cleared")

        'Update Command
        sqlCommand = "UPDATE check_out SET idtran=@idtran, idcheck_num=@idcheck_num, check_date=@check_date, check_amount=@check_amount, idbank_our=@idbank_our, idclient=@idclient, maker=@maker, payee=@payee, date_deposited=@date_deposited, deposited=@deposited, cleared=@cleared WHERE idcheck_out=@idcheck_out"
        ' The update rewrites every editable column, idtran included, and finds the record only by
        ' idcheck_out. Changing a row's idtran therefore moves that cheque to another transaction
        ' when Update runs.
        adapter.UpdateCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.UpdateCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")
        par = adapter.UpdateCommand.Parameters.Add("@idcheck_num", MySqlDbType.Int16, 2, "idcheck_num")
        par = adapter.UpdateCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        par = adapter.UpdateCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")
        par = adapter.UpdateCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        par = adapter.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        par = adapter.UpdateCommand.Parameters.Add("@maker", MySqlDbType.VarChar, 30, "maker")
        ' The payee column may hold the client's account_name fallback from the select. Updating a
        ' row whose check_out.payee was NULL therefore stores that name in check_out.payee.
        par = adapter.UpdateCommand.Parameters.Add("@payee", MySqlDbType.VarChar, 60, "payee")
        par = adapter.UpdateCommand.Parameters.Add("@date_deposited", MySqlDbType.Date, 10, "date_deposited")
        par = adapter.UpdateCommand.Parameters.Add("@deposited", MySqlDbType.Bit, 1, "deposited")
        par = adapter.UpdateCommand.Parameters.Add("@cleared", MySqlDbType.Bit, 1, "cleared")
        ' MySqlClient binds parameters by name, so adding the key last still fills the WHERE
        ' clause correctly.
        par = adapter.UpdateCommand.Parameters.Add("@idcheck_out", MySqlDbType.Int16, 2, "idcheck_out")

        'Delete Command
        sqlCommand = "DELETE FROM check_out WHERE idcheck_out=@idcheck_out"
        ' Deletes exactly one check_out record by its key. A row that was added and then removed
        ' before any Update becomes detached and never reaches this command.
        adapter.DeleteCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.DeleteCommand.Parameters.Add("@idcheck_out", MySqlDbType.Int16, 2, "idcheck_out")

        ' The adapter is returned unfilled. The caller sets @idtran and runs Fill, then later
        ' passes the changed table to Update, all through myConn.
        Return adapter

    End Function

    ''' <summary>
    ''' Returns an adapter over the pdc records of one idloan. bankname is looked up from the bank
    ''' table and is left out of every write command.
    ''' </summary>
    Function CreateAdapterCommands_PDC() As MySqlDataAdapter


        Dim adapter As New MySqlDataAdapter
        Dim sqlCommand As String
        Dim par As MySqlParameter

        'Select Command
        sqlCommand = "SELECT p.idloan, p.idpdc, p.idbank, p.pay_no, b.bankname, p.bank_account, p.check_date, p.check_number, p.check_amount, p.principal, p.interest, p.service_fee FROM pdc p LEFT JOIN bank b ON p.idbank=b.idbank WHERE idloan=@idloan"
        ' The LEFT JOIN keeps a pdc record whose idbank has no bank record and returns NULL for
        ' its bankname.
        adapter.SelectCommand = New MySqlCommand(sqlCommand, myConn)
        ' As with the other selects, the caller sets this value to the wanted idloan before
        ' calling Fill.
        par = adapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")

        'Insert Command
        sqlCommand = "INSERT INTO pdc SET idloan=@idloan, idbank=@idbank, pay_no=@pay_no, bank_account=@bank_account, check_date=@check_date, check_number=@check_number, principal=@principal, interest=@interest, service_fee=@service_fee, check_amount=@check_amount "
        ' principal, interest, service_fee and check_amount are each stored as the row holds them.
        ' Nothing here derives one amount from the others, so the calling code decides how they
        ' relate. idpdc is omitted, so the table supplies it.
        adapter.InsertCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.InsertCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        par = adapter.InsertCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        par = adapter.InsertCommand.Parameters.Add("@pay_no", MySqlDbType.Int16, 2, "pay_no")
        par = adapter.InsertCommand.Parameters.Add("@bank_account", MySqlDbType.VarChar, 45, "bank_account")
        par = adapter.InsertCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        par = adapter.InsertCommand.Parameters.Add("@check_number", MySqlDbType.VarChar, 45, "check_number")
        par = adapter.InsertCommand.Parameters.Add("@principal", MySqlDbType.Decimal, 14, "principal")
        par = adapter.InsertCommand.Parameters.Add("@interest", MySqlDbType.Decimal, 14, "interest")
        par = adapter.InsertCommand.Parameters.Add("@service_fee", MySqlDbType.Decimal, 14, "service_fee")
        par = adapter.InsertCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")

        'Update Command
        sqlCommand = "UPDATE pdc SET idloan=@idloan, idbank=@idbank, pay_no=@pay_no, bank_account=@bank_account, check_date=@check_date, check_number=@check_number, principal=@principal, interest=@interest, service_fee=@service_fee, check_amount=@check_amount WHERE idpdc=@idpdc"
        adapter.UpdateCommand = New MySqlCommand(sqlCommand, myConn)
        ' The key is added first here, unlike in the check_out update. Because parameters bind by
        ' name, its position in the collection does not change which record the WHERE clause
        ' matches.
        par = adapter.UpdateCommand.Parameters.Add("@idpdc", MySqlDbType.Int16, 2, "idpdc")
        par = adapter.UpdateCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        par = adapter.UpdateCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        par = adapter.UpdateCommand.Parameters.Add("@pay_no", MySqlDbType.Int16, 2, "pay_no")
        par = adapter.UpdateCommand.Parameters.Add("@bank_account", MySqlDbType.VarChar, 45, "bank_account")
        par = adapter.UpdateCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        par = adapter.UpdateCommand.Parameters.Add("@check_number", MySqlDbType.VarChar, 45, "check_number")
        par = adapter.UpdateCommand.Parameters.Add("@principal", MySqlDbType.Decimal, 14, "principal")
        par = adapter.UpdateCommand.Parameters.Add("@interest", MySqlDbType.Decimal, 14, "interest")
        par = adapter.UpdateCommand.Parameters.Add("@service_fee", MySqlDbType.Decimal, 14, "service_fee")
        par = adapter.UpdateCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")

        'Delete Command
        sqlCommand = "DELETE FROM pdc WHERE idpdc=@idpdc"
        ' Deletes one pdc record by idpdc. A deleted row must have been loaded by the select,
        ' which returns idpdc, so that the key is present.
        adapter.DeleteCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.DeleteCommand.Parameters.Add("@idpdc", MySqlDbType.Int16, 2, "idpdc")

        ' The same Fill-then-Update order applies: rows load by idloan and are written back by
        ' idpdc.
        Return adapter

    End Function

    ''' <summary>
    ''' Returns an adapter for the explanation records of one idtran, loaded by idtran and written
    ''' back by idexplanation.
    ''' </summary>
    Function CreateAdapterCommands_Explanation() As MySqlDataAdapter


        Dim adapter As New MySqlDataAdapter
        Dim sqlCommand As String
        Dim par As MySqlParameter

        'Select Command
        sqlCommand = "SELECT idexplanation, idtran, explanation FROM explanation WHERE idtran=@idtran"
        ' Unlike the joined selects, this one reads a single table, so every returned column
        ' except idexplanation is also sent by the writes.
        adapter.SelectCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")

        'Insert Command
        sqlCommand = "INSERT INTO explanation SET idtran=@idtran, explanation=@explanation "
        ' Only idtran and the text are inserted; the table supplies idexplanation.
        adapter.InsertCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.InsertCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")
        par = adapter.InsertCommand.Parameters.Add("@explanation", MySqlDbType.VarChar, 100, "explanation")

        'Update Command
        sqlCommand = "UPDATE explanation SET idtran=@idtran, explanation=@explanation WHERE idexplanation=@idexplanation"
        ' This update also rewrites idtran, unlike the trandet_explanation update below. Changing
        ' a row's idtran moves that explanation to another transaction.
        adapter.UpdateCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.UpdateCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")
        par = adapter.UpdateCommand.Parameters.Add("@explanation", MySqlDbType.VarChar, 100, "explanation")
        par = adapter.UpdateCommand.Parameters.Add("@idexplanation", MySqlDbType.Int16, 2, "idexplanation")

        'Delete Command
        sqlCommand = "DELETE FROM explanation WHERE idexplanation=@idexplanation"
        ' Removes one explanation by its key; other explanations of the same idtran are left
        ' alone.
        adapter.DeleteCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.DeleteCommand.Parameters.Add("@idexplanation", MySqlDbType.Int16, 2, "idexplanation")

        Return adapter

    End Function

    ''' <summary>
    ''' Returns an adapter for the trandet_explanation records of one idtrandet, keyed by
    ''' idtrandet_explanation for updates and deletes.
    ''' </summary>
    Function CreateAdapterCommands_Item_Explanation() As MySqlDataAdapter


        Dim adapter As New MySqlDataAdapter
        Dim sqlCommand As String
        Dim par As MySqlParameter

        'Select Command
        sqlCommand = "SELECT idtrandet_explanation, idtrandet, explanation FROM trandet_explanation WHERE idtrandet=@idtrandet"
        ' The caller sets @idtrandet before Fill; only explanations of that one line are returned.
        adapter.SelectCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.SelectCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")

        'Insert Command
        sqlCommand = "INSERT INTO trandet_explanation SET idtrandet=@idtrandet, explanation=@explanation "
        ' New rows take their idtrandet from the row, so the row must carry the line's key before
        ' Update. The table supplies idtrandet_explanation.
        adapter.InsertCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.InsertCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")
        par = adapter.InsertCommand.Parameters.Add("@explanation", MySqlDbType.VarChar, 100, "explanation")

        'Update Command
        sqlCommand = "UPDATE trandet_explanation SET explanation=@explanation WHERE idtrandet_explanation=@idtrandet_explanation"
        ' The update sets only explanation. A changed idtrandet in the row is ignored, and the
        ' text stays attached to the line it was loaded with.
        adapter.UpdateCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.UpdateCommand.Parameters.Add("@idtrandet_explanation", MySqlDbType.Int16, 2, "idtrandet_explanation")
        par = adapter.UpdateCommand.Parameters.Add("@explanation", MySqlDbType.VarChar, 100, "explanation")

        'Delete Command
        sqlCommand = "DELETE FROM trandet_explanation WHERE idtrandet_explanation=@idtrandet_explanation"
        ' Deletes one explanation by idtrandet_explanation.
        adapter.DeleteCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.DeleteCommand.Parameters.Add("@idtrandet_explanation", MySqlDbType.Int16, 2, "idtrandet_explanation")

        Return adapter

    End Function

    ''' <summary>
    ''' Returns an adapter over the tran records that match a document type, a project and a
    ''' document number together. Lookup names are joined in from doc_num, doc_type, the collector
    ''' and users.
    ''' </summary>
    Function CreateAdapterCommands_Tran() As MySqlDataAdapter


        Dim adapter As New MySqlDataAdapter
        Dim sqlCommand As String
        Dim par As MySqlParameter

        'Select Command
        sqlCommand = "SELECT t.idtran, t.idproject, t.iddoc_num, d.doc_num, t.idusers, t.iddoc_type, t.doc_date, t.cancelled, t.posted, t.date_created, t.last_update, t.update_tag, CONCAT(surname,', ',firstname) as col_name  , dt.doc_type, u.user_name, t.iditran, t.inv_doc_num, t.summary FROM tran t LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN tran_collector tc ON t.idtran=tc.idtran LEFT JOIN collector co ON tc.idcollector=co.idcollector LEFT JOIN users u ON t.idusers=u.idusers WHERE t.iddoc_type=@iddoc_type AND t.idproject=@idproject AND t.iddoc_num=@iddoc_num"
        ' col_name is CONCAT(surname, ', ', firstname) from the collector reached through
        ' tran_collector. A surname of "A" and a firstname of "B" give "A, B", and a tran with no
        ' collector gives NULL, because CONCAT returns NULL when any part is NULL. A tran linked
        ' to two tran_collector records comes back as two rows.
        adapter.SelectCommand = New MySqlCommand(sqlCommand, myConn)
        ' All three values must be set before Fill. Because of the AND filter, a row returns only
        ' when iddoc_type, idproject and iddoc_num all match.
        par = adapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        par = adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        par = adapter.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")

        'Insert Command
        sqlCommand = "INSERT INTO tran SET idproject=@idproject, iddoc_num=@iddoc_num ,idusers=@idusers ,iddoc_type=@iddoc_type ,doc_date=@doc_date ,cancelled=@cancelled ,posted=@posted ,summary=@summary ,date_created=@date_created,iditran=@iditran,inv_doc_num=@inv_doc_num,update_tag=@update_tag"
        ' The insert omits idtran and last_update, so the table supplies them. doc_num, doc_type,
        ' user_name and col_name are display columns only and are never sent.
        adapter.InsertCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        par = adapter.InsertCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        par = adapter.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        par = adapter.InsertCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        par = adapter.InsertCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 10, "doc_date")
        par = adapter.InsertCommand.Parameters.Add("@cancelled", MySqlDbType.Bit, 1, "cancelled")
        par = adapter.InsertCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        ' summary is sent as a one-bit value, the same way as cancelled, posted and update_tag.
        par = adapter.InsertCommand.Parameters.Add("@summary", MySqlDbType.Bit, 1, "summary")
        par = adapter.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        par = adapter.InsertCommand.Parameters.Add("@update_tag", MySqlDbType.Bit, 1, "update_tag")
        par = adapter.InsertCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")
        par = adapter.InsertCommand.Parameters.Add("@inv_doc_num", MySqlDbType.VarChar, 10, "inv_doc_num")

        'Update Command
        sqlCommand = "UPDATE tran SET idproject=@idproject, iddoc_num=@iddoc_num ,idusers=@idusers ,iddoc_type=@iddoc_type ,doc_date=@doc_date ,cancelled=@cancelled ,posted=@posted ,summary=@summary ,date_created=@date_created,iditran=@iditran,inv_doc_num=@inv_doc_num,update_tag=@update_tag WHERE idtran=@idtran"
        ' Every editable column is rewritten by idtran, including date_created and update_tag. A
        ' row must therefore keep its loaded values in any column that is not meant to change.
        adapter.UpdateCommand = New MySqlCommand(sqlCommand, myConn)
        ' The key parameter comes first, but binding is by name, so its position has no effect.
        par = adapter.UpdateCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")
        par = adapter.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        par = adapter.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        par = adapter.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        par = adapter.UpdateCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        par = adapter.UpdateCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 10, "doc_date")
        par = adapter.UpdateCommand.Parameters.Add("@cancelled", MySqlDbType.Bit, 1, "cancelled")
        par = adapter.UpdateCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        par = adapter.UpdateCommand.Parameters.Add("@summary", MySqlDbType.Bit, 1, "summary")
        par = adapter.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        par = adapter.UpdateCommand.Parameters.Add("@update_tag", MySqlDbType.Bit, 1, "update_tag")
        par = adapter.UpdateCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")
        par = adapter.UpdateCommand.Parameters.Add("@inv_doc_num", MySqlDbType.VarChar, 10, "inv_doc_num")

        'Delete Command
        sqlCommand = "DELETE FROM tran WHERE idtran=@idtran"
        ' This removes only the tran record; explanation, check_out and the other records linked
        ' by idtran are not touched by this command.
        adapter.DeleteCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.DeleteCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")

        Return adapter

    End Function

    ''' <summary>
    ''' Returns an adapter over the dividend records chosen by document type, project and document
    ''' number. It is shaped like the tran adapter but is keyed by iddividend and carries
    ''' firstmonth, exclude_closed, exclude_dlq, allocated_income, dividend_factor, number_months
    ''' and idgl4.
    ''' </summary>
    Function CreateAdapterCommands_Tran_Dividend() As MySqlDataAdapter


        Dim adapter As New MySqlDataAdapter
        Dim sqlCommand As String
        Dim par As MySqlParameter

        'Select Command
        sqlCommand = "SELECT dv.iddividend, dv.idproject, dv.iddoc_num, d.doc_num, dv.idusers, dv.iddoc_type, dv.doc_date, dv.cancelled, dv.posted, dv.date_created, dv.last_update, dv.update_tag, dt.doc_type, u.user_name, dv.firstmonth, dv.exclude_closed, dv.exclude_dlq, dv.allocated_income, dv.dividend_factor, dv.number_months, dv.idgl4 FROM dividend dv LEFT JOIN doc_num d ON dv.iddoc_num=d.iddoc_num LEFT JOIN doc_type dt ON dv.iddoc_type=dt.iddoc_type LEFT JOIN users u ON dv.idusers=u.idusers WHERE dv.iddoc_type=@iddoc_type AND dv.idproject=@idproject AND dv.iddoc_num=@iddoc_num"
        ' No collector join is made here, so the rows have no col_name. doc_num, doc_type and
        ' user_name are lookups that no write command sends.
        adapter.SelectCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        par = adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        par = adapter.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")

        'Insert Command
        sqlCommand = "INSERT INTO dividend SET idproject=@idproject, iddoc_num=@iddoc_num ,idusers=@idusers ,iddoc_type=@iddoc_type ,doc_date=@doc_date ,cancelled=@cancelled ,posted=@posted ,date_created=@date_created,update_tag=@update_tag,firstmonth=@firstmonth,exclude_closed=@exclude_closed,exclude_dlq=@exclude_dlq,allocated_income=@allocated_income,dividend_factor=@dividend_factor,number_months=@number_months,idgl4=@idgl4"
        ' iddividend and last_update are left out, so the table supplies them on insert.
        adapter.InsertCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        par = adapter.InsertCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        par = adapter.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        par = adapter.InsertCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        par = adapter.InsertCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 10, "doc_date")
        par = adapter.InsertCommand.Parameters.Add("@cancelled", MySqlDbType.Bit, 1, "cancelled")
        par = adapter.InsertCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        par = adapter.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        par = adapter.InsertCommand.Parameters.Add("@update_tag", MySqlDbType.Bit, 1, "update_tag")
        par = adapter.InsertCommand.Parameters.Add("@firstmonth", MySqlDbType.Date, 10, "firstmonth")
        par = adapter.InsertCommand.Parameters.Add("@exclude_closed", MySqlDbType.Bit, 1, "exclude_closed")
        par = adapter.InsertCommand.Parameters.Add("@exclude_dlq", MySqlDbType.Bit, 1, "exclude_dlq")
        ' allocated_income and dividend_factor are declared with size 20, where the other decimal
        ' parameters in this module use 14.
        par = adapter.InsertCommand.Parameters.Add("@allocated_income", MySqlDbType.Decimal, 20, "allocated_income")
        par = adapter.InsertCommand.Parameters.Add("@dividend_factor", MySqlDbType.Decimal, 20, "dividend_factor")
        par = adapter.InsertCommand.Parameters.Add("@number_months", MySqlDbType.Int16, 2, "number_months")
        par = adapter.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        'Update Command
        sqlCommand = "UPDATE dividend SET idproject=@idproject, iddoc_num=@iddoc_num ,idusers=@idusers ,iddoc_type=@iddoc_type ,doc_date=@doc_date ,cancelled=@cancelled ,posted=@posted ,date_created=@date_created,update_tag=@update_tag, firstmonth=@firstmonth,exclude_closed=@exclude_closed,exclude_dlq=@exclude_dlq,allocated_income=@allocated_income,dividend_factor=@dividend_factor,number_months=@number_months,idgl4=@idgl4 WHERE iddividend=@iddividend"
        ' The WHERE clause matches on iddividend only, so every column listed in SET is
        ' overwritten with the row's current values.
        adapter.UpdateCommand = New MySqlCommand(sqlCommand, myConn)
        ' As in the other updates, the key is bound by name, so adding it first does not affect
        ' the WHERE match.
        par = adapter.UpdateCommand.Parameters.Add("@iddividend", MySqlDbType.Int16, 2, "iddividend")
        par = adapter.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        par = adapter.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        par = adapter.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        par = adapter.UpdateCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        par = adapter.UpdateCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 10, "doc_date")
        par = adapter.UpdateCommand.Parameters.Add("@cancelled", MySqlDbType.Bit, 1, "cancelled")
        par = adapter.UpdateCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        par = adapter.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        par = adapter.UpdateCommand.Parameters.Add("@update_tag", MySqlDbType.Bit, 1, "update_tag")
        par = adapter.UpdateCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")
        par = adapter.UpdateCommand.Parameters.Add("@inv_doc_num", MySqlDbType.VarChar, 10, "inv_doc_num")
        par = adapter.UpdateCommand.Parameters.Add("@firstmonth", MySqlDbType.Date, 10, "firstmonth")
        par = adapter.UpdateCommand.Parameters.Add("@exclude_closed", MySqlDbType.Bit, 1, "exclude_closed")
        par = adapter.UpdateCommand.Parameters.Add("@exclude_dlq", MySqlDbType.Bit, 1, "exclude_dlq")
        par = adapter.UpdateCommand.Parameters.Add("@allocated_income", MySqlDbType.Decimal, 20, "allocated_income")
        par = adapter.UpdateCommand.Parameters.Add("@dividend_factor", MySqlDbType.Decimal, 20, "dividend_factor")
        par = adapter.UpdateCommand.Parameters.Add("@number_months", MySqlDbType.Int16, 2, "number_months")
        par = adapter.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        'Delete Command
        sqlCommand = "DELETE FROM dividend WHERE iddividend=@iddividend"
        ' Deletes one dividend record by iddividend. A row must come from the select, which
        ' returns that key, for this to match.
        adapter.DeleteCommand = New MySqlCommand(sqlCommand, myConn)
        par = adapter.DeleteCommand.Parameters.Add("@iddividend", MySqlDbType.Int16, 2, "iddividend")

        ' The caller sets the three select values and runs Fill, then passes the changed rows to
        ' Update on the same adapter.
        Return adapter

    End Function


End Module
