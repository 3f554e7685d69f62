' Builds MySqlDataAdapter objects whose SELECT, INSERT, UPDATE and DELETE commands map DataTable
' columns to MySQL tables: dividend details, transactions, collectors, users, document numbers,
' transaction-collector links and a lookup of open loans. Each function creates a new adapter on
' the module's shared myConn connection and adds named parameters whose SourceColumn ties each one
' to a DataTable column. It then returns the adapter without opening the connection or running any
' command. A caller sets the select parameters' Value and calls Fill. After editing rows, the
' caller calls Update, which runs InsertCommand, UpdateCommand or DeleteCommand by each row's
' state and reads every parameter from the column it names. Columns that come only from joins
' appear in the selects but in no write command, so they are never written back.
Partial Module ModuleCommands
    ''' <summary>
    ''' Builds the adapter for the div_det rows of one dividend. It joins client, gl4 and the
    ''' register's document number for display, but writes back only div_det's own columns.
    ''' </summary>
    Public Function CreateAdapterCommands_Tran_Dividend_Details() As MySql.Data.MySqlClient.MySqlDataAdapter
        'creates the adapter commands for div_det 
        Dim tempAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        'create the select command
        tempAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT d.doc_num, c.client_code, c.account_name, g.short_name, " & _
                                                                            " dv.excluded, dv.closed, dv.dlq, dv.dividend, dv.patref, dv.average, dv.mon1, dv.mon2, dv.mon3, dv.mon4, dv.mon5, dv.mon6, dv.mon7, dv.mon8, dv.mon9, dv.mon10, dv.mon11, dv.mon12, dv.iddiv_det, dv.iddividend, dv.idgl4, dv.idclient, dv.idaccount_register " & _
                                                                            "FROM div_det dv " & _
                                                                            "LEFT JOIN client c ON dv.idclient=c.idclient " & _
                                                                            "LEFT JOIN gl4 g ON dv.idgl4=g.idgl4 " & _
                                                                            "LEFT JOIN account_register a ON dv.idaccount_register=a.idaccount_register " & _
                                                                            "LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num " & _
                                                                            "WHERE dv.iddividend=@iddividend ", myConn)

        ' Fill needs this Value set by the caller first; the SourceColumn matters only during
        ' Update. Like every Int16 key here, the value must fit -32768 to 32767. Example: Value 5
        ' loads every detail line whose iddividend is 5. doc_num, client_code, account_name or
        ' short_name is null wherever a LEFT JOIN finds no match; account_register is joined only
        ' as the step needed to reach doc_num.
        tempAdapter.SelectCommand.Parameters.Add("@iddividend", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddividend")

        ' iddiv_det is not set, so the new row's key comes from the table itself. The joined
        ' display columns (doc_num, client_code, account_name, short_name) have no place in this
        ' statement, so they are dropped on insert.
        tempAdapter.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO div_det SET iddividend=@iddividend, " & _
                                                                            "idgl4=@idgl4 ," & _
                                                                            "idclient=@idclient ," & _
                                                                            "idaccount_register=@idaccount_register ," & _
                                                                            "excluded=@excluded ," & _
                                                                            "closed=@closed ," & _
                                                                            "dlq=@dlq ," & _
                                                                            "dividend=@dividend," & _
                                                                            "patref=@patref," & _
                                                                            "average=@average," & _
                                                                            "mon1=@mon1," & _
                                                                            "mon2=@mon2," & _
                                                                            "mon3=@mon3," & _
                                                                            "mon4=@mon4," & _
                                                                            "mon5=@mon5," & _
                                                                            "mon6=@mon6," & _
                                                                            "mon7=@mon7," & _
                                                                            "mon8=@mon8," & _
                                                                            "mon9=@mon9," & _
                                                                            "mon10=@mon10," & _
                                                                            "mon11=@mon11," & _
                                                                            "mon12=@mon12", myConn)

        ' Each SourceColumn must match a column name in the filled DataTable, because Update reads
        ' the row's current value from that column. Renaming a select column without changing the
        ' matching parameter breaks the mapping.
        tempAdapter.InsertCommand.Parameters.Add("@iddividend", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddividend")
        tempAdapter.InsertCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        tempAdapter.InsertCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        tempAdapter.InsertCommand.Parameters.Add("@idaccount_register", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idaccount_register")
        ' Bit parameters carry the row's boolean flags. The parameters are matched by name, so the
        ' order of these Add calls need not follow the SET list.
        tempAdapter.InsertCommand.Parameters.Add("@excluded", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "excluded")
        tempAdapter.InsertCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        tempAdapter.InsertCommand.Parameters.Add("@dlq", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "dlq")
        ' dividend, patref and average sit beside mon1 to mon12 in the row. This adapter only
        ' stores whatever amounts the caller computed; it derives none of them.
        tempAdapter.InsertCommand.Parameters.Add("@dividend", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "dividend")
        tempAdapter.InsertCommand.Parameters.Add("@patref", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "patref")
        tempAdapter.InsertCommand.Parameters.Add("@average", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "average")
        tempAdapter.InsertCommand.Parameters.Add("@mon1", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon1")
        tempAdapter.InsertCommand.Parameters.Add("@mon2", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon2")
        tempAdapter.InsertCommand.Parameters.Add("@mon3", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon3")
        tempAdapter.InsertCommand.Parameters.Add("@mon4", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon4")
        tempAdapter.InsertCommand.Parameters.Add("@mon5", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon5")
        tempAdapter.InsertCommand.Parameters.Add("@mon6", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon6")
        tempAdapter.InsertCommand.Parameters.Add("@mon7", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon7")
        tempAdapter.InsertCommand.Parameters.Add("@mon8", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon8")
        tempAdapter.InsertCommand.Parameters.Add("@mon9", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon9")
        tempAdapter.InsertCommand.Parameters.Add("@mon10", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon10")
        tempAdapter.InsertCommand.Parameters.Add("@mon11", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon11")
        ' Adding a month column means extending the SELECT, INSERT and UPDATE text and both
        ' parameter lists together. Otherwise the command fails on a placeholder that has no
        ' defined parameter.
        tempAdapter.InsertCommand.Parameters.Add("@mon12", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon12")


        ' Rows are matched by iddiv_det alone, and every other div_det column is overwritten with
        ' the row's current values. That includes iddividend, so editing iddividend moves a detail
        ' line to another dividend.
        tempAdapter.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE div_det SET iddividend=@iddividend, " & _
                                                                            "idgl4=@idgl4 ," & _
                                                                            "idclient=@idclient ," & _
                                                                            "idaccount_register=@idaccount_register ," & _
                                                                            "excluded=@excluded ," & _
                                                                            "closed=@closed ," & _
                                                                            "dlq=@dlq ," & _
                                                                            "dividend=@dividend," & _
                                                                            "patref=@patref," & _
                                                                            "average=@average," & _
                                                                            "mon1=@mon1," & _
                                                                            "mon2=@mon2," & _
                                                                            "mon3=@mon3," & _
                                                                            "mon4=@mon4," & _
                                                                            "mon5=@mon5," & _
                                                                            "mon6=@mon6," & _
                                                                            "mon7=@mon7," & _
                                                                            "mon8=@mon8," & _
                                                                            "mon9=@mon9," & _
                                                                            "mon10=@mon10," & _
                                                                            "mon11=@mon11," & _
                                                                            "mon12=@mon12 " & _
                                                                            "WHERE iddiv_det=@iddiv_det", myConn)

        ' The key takes the row's current version, so editing iddiv_det in the DataTable makes the
        ' WHERE look for the new key. If zero rows match, the adapter raises a concurrency error
        ' for that row instead of updating anything.
        tempAdapter.UpdateCommand.Parameters.Add("@iddiv_det", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddiv_det")
        tempAdapter.UpdateCommand.Parameters.Add("@iddividend", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddividend")
        tempAdapter.UpdateCommand.Parameters.Add("@idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idgl4")
        tempAdapter.UpdateCommand.Parameters.Add("@idclient", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idclient")
        tempAdapter.UpdateCommand.Parameters.Add("@idaccount_register", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idaccount_register")
        tempAdapter.UpdateCommand.Parameters.Add("@excluded", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "excluded")
        tempAdapter.UpdateCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        tempAdapter.UpdateCommand.Parameters.Add("@dlq", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "dlq")

        ' Amounts go through as the row's decimal values, with no rounding or recalculation
        ' applied by this adapter.
        tempAdapter.UpdateCommand.Parameters.Add("@dividend", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "dividend")
        tempAdapter.UpdateCommand.Parameters.Add("@patref", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "patref")
        tempAdapter.UpdateCommand.Parameters.Add("@average", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "average")
        tempAdapter.UpdateCommand.Parameters.Add("@mon1", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon1")
        tempAdapter.UpdateCommand.Parameters.Add("@mon2", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon2")
        tempAdapter.UpdateCommand.Parameters.Add("@mon3", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon3")
        tempAdapter.UpdateCommand.Parameters.Add("@mon4", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon4")
        tempAdapter.UpdateCommand.Parameters.Add("@mon5", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon5")
        tempAdapter.UpdateCommand.Parameters.Add("@mon6", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon6")
        tempAdapter.UpdateCommand.Parameters.Add("@mon7", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon7")
        tempAdapter.UpdateCommand.Parameters.Add("@mon8", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon8")
        tempAdapter.UpdateCommand.Parameters.Add("@mon9", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon9")
        tempAdapter.UpdateCommand.Parameters.Add("@mon10", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon10")
        tempAdapter.UpdateCommand.Parameters.Add("@mon11", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon11")
        tempAdapter.UpdateCommand.Parameters.Add("@mon12", MySql.Data.MySqlClient.MySqlDbType.Decimal, 20, "mon12")

        ' Deleting a DataTable row sends only iddiv_det. The parent dividend and the joined
        ' client, gl4 and register rows are not touched by this command.
        tempAdapter.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM div_det WHERE iddiv_det=@iddiv_det", myConn)
        ' For a deleted row the adapter reads iddiv_det from the row's original values, because
        ' that is the only version a deleted row keeps.
        tempAdapter.DeleteCommand.Parameters.Add("@iddiv_det", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddiv_det")

        ' The connection is neither opened nor closed here. Fill and Update open myConn themselves
        ' when it is closed, and return it to its earlier state afterward.
        Return tempAdapter
    End Function
    ''' <summary>
    ''' Builds the adapter for the tran header rows of one document. It joins doc_num, doc_type and
    ''' users so the grid can show the document number, the type name and the user name.
    ''' </summary>
    Public Function CreateAdapterCommands_Tran_Inventory() As MySql.Data.MySqlClient.MySqlDataAdapter
        'creates the adapter commands for tran 
        Dim tempAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        'create the select command
        tempAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT t.idtran, t.idproject, t.iddoc_num, d.doc_num, t.idusers, t.iddoc_type, t.doc_date, t.cancelled, t.posted, t.date_created, t.last_update, t.update_tag, dt.doc_type, u.user_name, t.iditran, t.inv_doc_num " & _
                                                                            "FROM tran t " & _
                                                                            "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                                                            "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type " & _
                                                                            "LEFT JOIN users u ON t.idusers=u.idusers " & _
                                                                            "WHERE t.iddoc_type=@iddoc_type AND t.idproject=@idproject AND t.iddoc_num=@iddoc_num", myConn)

        ' All three select values must be set before Fill, and a tran row comes back only when
        ' iddoc_type, idproject and iddoc_num all match. Example: type 2, project 1 and document
        ' id 40 load only the header rows for that document in that project.
        tempAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_type")
        tempAdapter.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        tempAdapter.SelectCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")

        ' idtran and last_update are not supplied here, so the table fills them itself. doc_num,
        ' doc_type and user_name come from the joins and are never written.
        tempAdapter.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO tran SET idproject=@idproject, " & _
                                                                            "iddoc_num=@iddoc_num ," & _
                                                                            "idusers=@idusers ," & _
                                                                            "iddoc_type=@iddoc_type ," & _
                                                                            "doc_date=@doc_date ," & _
                                                                            "cancelled=@cancelled ," & _
                                                                            "posted=@posted ," & _
                                                                            "date_created=@date_created," & _
                                                                            "iditran=@iditran," & _
                                                                            "inv_doc_num=@inv_doc_num," & _
                                                                            "update_tag=@update_tag", myConn)

        tempAdapter.InsertCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        tempAdapter.InsertCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        tempAdapter.InsertCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        tempAdapter.InsertCommand.Parameters.Add("@iddoc_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_type")
        tempAdapter.InsertCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        tempAdapter.InsertCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        tempAdapter.InsertCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        ' date_created is sent as a DateTime from the row. The select returns it, so the loaded
        ' value goes back unchanged on the next update.
        tempAdapter.InsertCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_created")
        ' update_tag is written from the row on both insert and update. This adapter never sets or
        ' toggles it itself.
        tempAdapter.InsertCommand.Parameters.Add("@update_tag", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "update_tag")
        tempAdapter.InsertCommand.Parameters.Add("@iditran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iditran")
        ' inv_doc_num is a text column, unlike iddoc_num, which is a key into doc_num. Both are
        ' stored exactly as given.
        tempAdapter.InsertCommand.Parameters.Add("@inv_doc_num", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "inv_doc_num")

        ' Matches on idtran and overwrites every listed column, including date_created. The row
        ' must therefore still carry its original creation time when it is updated.
        tempAdapter.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE tran SET idproject=@idproject, " & _
                                                                            "iddoc_num=@iddoc_num ," & _
                                                                            "idusers=@idusers ," & _
                                                                            "iddoc_type=@iddoc_type ," & _
                                                                            "doc_date=@doc_date ," & _
                                                                            "cancelled=@cancelled ," & _
                                                                            "posted=@posted ," & _
                                                                            "date_created=@date_created," & _
                                                                            "iditran=@iditran," & _
                                                                            "inv_doc_num=@inv_doc_num," & _
                                                                            "update_tag=@update_tag " & _
                                                                            "WHERE idtran=@idtran", myConn)

        ' Parameters are found by name, so adding @idtran and @iditran first does not have to
        ' follow the SQL order. The current value of idtran picks the row.
        tempAdapter.UpdateCommand.Parameters.Add("@idtran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idtran")
        tempAdapter.UpdateCommand.Parameters.Add("@iditran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iditran")
        tempAdapter.UpdateCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        tempAdapter.UpdateCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")
        tempAdapter.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")
        tempAdapter.UpdateCommand.Parameters.Add("@iddoc_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_type")
        tempAdapter.UpdateCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 10, "doc_date")
        tempAdapter.UpdateCommand.Parameters.Add("@cancelled", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "cancelled")
        tempAdapter.UpdateCommand.Parameters.Add("@posted", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "posted")
        tempAdapter.UpdateCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_created")
        tempAdapter.UpdateCommand.Parameters.Add("@update_tag", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "update_tag")
        tempAdapter.UpdateCommand.Parameters.Add("@inv_doc_num", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "inv_doc_num")

        ' Removes only the tran header. Rows elsewhere that hold the same idtran, such as
        ' tran_collector links, are not changed by this statement.
        tempAdapter.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM tran WHERE idtran=@idtran", myConn)
        tempAdapter.DeleteCommand.Parameters.Add("@idtran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idtran")

        ' Each call builds fresh command objects, so adapters from separate calls share only
        ' myConn.
        Return tempAdapter
    End Function
    ''' <summary>
    ''' Builds the adapter for the collector list. It loads every collector with no filter and
    ''' writes the name, closing and user fields back.
    ''' </summary>
    Public Function CreateAdapterCommands_Collector() As MySql.Data.MySqlClient.MySqlDataAdapter
        'creates the adapter commands for collector 
        Dim tempAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        'create the select command
        tempAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT idcollector, surname, midname, firstname, date_entered, closed, date_closed, idusers " & _
                                                                            "FROM collector ", myConn)

        ' idcollector is left to the table on insert. closed and date_closed are stored as given;
        ' nothing here checks that a closed collector has a closing date.
        tempAdapter.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO collector SET surname=@surname,firstname=@firstname,midname=@midname,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers", myConn)
        ' These names are added without the @ that the SQL text uses. Connector/NET matches a
        ' parameter to its placeholder whether or not the prefix is written.
        tempAdapter.InsertCommand.Parameters.Add("surname", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "surname")
        tempAdapter.InsertCommand.Parameters.Add("firstname", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "firstname")
        tempAdapter.InsertCommand.Parameters.Add("midname", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "midname")
        tempAdapter.InsertCommand.Parameters.Add("date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_entered")
        tempAdapter.InsertCommand.Parameters.Add("closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        tempAdapter.InsertCommand.Parameters.Add("date_closed", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_closed")
        ' idusers records the user attached to the collector row. The caller sets it in the
        ' DataTable, and this adapter takes it only from there.
        tempAdapter.InsertCommand.Parameters.Add("idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")


        ' Matches on idcollector and rewrites all seven data columns from the row, so blank names
        ' in the DataTable overwrite the stored ones.
        tempAdapter.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE collector SET surname=@surname,firstname=@firstname,midname=@midname,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers " & _
                                                                            "WHERE idcollector=@idcollector", myConn)
        ' If no collector has this id, zero rows change and the adapter raises a concurrency error
        ' for that row.
        tempAdapter.UpdateCommand.Parameters.Add("idcollector", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idcollector")
        tempAdapter.UpdateCommand.Parameters.Add("surname", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "surname")
        tempAdapter.UpdateCommand.Parameters.Add("firstname", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "firstname")
        tempAdapter.UpdateCommand.Parameters.Add("midname", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "midname")
        tempAdapter.UpdateCommand.Parameters.Add("date_entered", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_entered")
        tempAdapter.UpdateCommand.Parameters.Add("closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        tempAdapter.UpdateCommand.Parameters.Add("date_closed", MySql.Data.MySqlClient.MySqlDbType.DateTime, 20, "date_closed")
        tempAdapter.UpdateCommand.Parameters.Add("idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")


        ' Deletes one collector by id. users rows that hold this idcollector are not changed by
        ' this command.
        tempAdapter.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM collector WHERE idcollector=@idcollector", myConn)
        tempAdapter.DeleteCommand.Parameters.Add("@idcollector", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idcollector")

        Return tempAdapter
    End Function

    ''' <summary>
    ''' Builds the adapter for the users table. It loads every user with login, role flags, status
    ''' dates and image, and writes the same fields back.
    ''' </summary>
    Public Function CreateAdapterCommands_Users() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim tempAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        'create the select command
        tempAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT idusers, user_name, user_login, employee_id, initial, position,closed, admin, blocked,last_update, date_created, date_closed, date_reset, date_blocked, user_image, filesize, idcollector ,iddepartment " & _
                                                                            "FROM users ", myConn)

        ' last_update is read by the select but left out of this SET list, so its stored value is
        ' never taken from the DataTable. The row is matched by idusers.
        tempAdapter.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE users SET user_name=@user_name, user_login=@user_login, iddepartment=@iddepartment, closed=@closed, admin=@admin, blocked=@blocked, employee_id=@employee_id, initial=@initial, position=@position, date_created=@date_created, date_closed=@date_closed, date_reset=@date_reset, date_blocked=@date_blocked, user_image=@user_image, filesize=@filesize, idcollector=@idcollector " & _
                                                                            "WHERE idusers=@idusers", myConn)
        tempAdapter.UpdateCommand.Parameters.Add("@user_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 50, "user_name")
        tempAdapter.UpdateCommand.Parameters.Add("@user_login", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "user_login")
        tempAdapter.UpdateCommand.Parameters.Add("@iddepartment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddepartment")
        tempAdapter.UpdateCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        ' admin and blocked are written straight from the row. Any change to a user's rights or
        ' lock state saved through this adapter comes only from the caller's edits.
        tempAdapter.UpdateCommand.Parameters.Add("@admin", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "admin")
        tempAdapter.UpdateCommand.Parameters.Add("@blocked", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "blocked")
        tempAdapter.UpdateCommand.Parameters.Add("@employee_id", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "employee_id")
        tempAdapter.UpdateCommand.Parameters.Add("@initial", MySql.Data.MySqlClient.MySqlDbType.VarChar, 3, "initial")
        tempAdapter.UpdateCommand.Parameters.Add("@position", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "position")
        tempAdapter.UpdateCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_created")
        tempAdapter.UpdateCommand.Parameters.Add("@date_closed", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_closed")
        tempAdapter.UpdateCommand.Parameters.Add("@date_reset", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_reset")
        tempAdapter.UpdateCommand.Parameters.Add("@date_blocked", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_blocked")
        ' user_image goes as a Blob holding the row's bytes. filesize is written from its own
        ' column, because this adapter does not derive it from the image; the caller must keep the
        ' two consistent.
        tempAdapter.UpdateCommand.Parameters.Add("@user_image", MySql.Data.MySqlClient.MySqlDbType.Blob, 10, "user_image")
        tempAdapter.UpdateCommand.Parameters.Add("@filesize", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "filesize")
        ' idcollector holds a collector key of the kind loaded by the collector adapter above.
        tempAdapter.UpdateCommand.Parameters.Add("@idcollector", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "idcollector")
        ' Added last but bound by name to the WHERE clause; the current idusers value selects the
        ' row.
        tempAdapter.UpdateCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")

        ' Sets the same sixteen columns as the update and leaves idusers and last_update to the
        ' table.
        tempAdapter.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO users SET user_name=@user_name, user_login=@user_login, iddepartment=@iddepartment, closed=@closed, admin=@admin, blocked=@blocked, employee_id=@employee_id, initial=@initial, position=@position, date_created=@date_created, date_closed=@date_closed, date_reset=@date_reset, date_blocked=@date_blocked, user_image=@user_image, filesize=@filesize, idcollector=@idcollector", myConn)
        tempAdapter.InsertCommand.Parameters.Add("@user_name", MySql.Data.MySqlClient.MySqlDbType.VarChar, 50, "user_name")
        tempAdapter.InsertCommand.Parameters.Add("@user_login", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "user_login")
        tempAdapter.InsertCommand.Parameters.Add("@iddepartment", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddepartment")
        tempAdapter.InsertCommand.Parameters.Add("@closed", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "closed")
        tempAdapter.InsertCommand.Parameters.Add("@admin", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "admin")
        tempAdapter.InsertCommand.Parameters.Add("@blocked", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "blocked")
        tempAdapter.InsertCommand.Parameters.Add("@employee_id", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "employee_id")
        tempAdapter.InsertCommand.Parameters.Add("@initial", MySql.Data.MySqlClient.MySqlDbType.VarChar, 3, "initial")
        tempAdapter.InsertCommand.Parameters.Add("@position", MySql.Data.MySqlClient.MySqlDbType.VarChar, 25, "position")
        tempAdapter.InsertCommand.Parameters.Add("@date_created", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_created")
        tempAdapter.InsertCommand.Parameters.Add("@date_closed", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_closed")
        tempAdapter.InsertCommand.Parameters.Add("@date_reset", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_reset")
        tempAdapter.InsertCommand.Parameters.Add("@date_blocked", MySql.Data.MySqlClient.MySqlDbType.DateTime, 10, "date_blocked")
        tempAdapter.InsertCommand.Parameters.Add("@user_image", MySql.Data.MySqlClient.MySqlDbType.Blob, 10, "user_image")
        tempAdapter.InsertCommand.Parameters.Add("@filesize", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "filesize")
        tempAdapter.InsertCommand.Parameters.Add("@idcollector", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, "idcollector")

        ' Removes the user row outright. tran rows also store idusers, and they are not changed by
        ' this command.
        tempAdapter.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM users WHERE idusers=@idusers", myConn)
        tempAdapter.DeleteCommand.Parameters.Add("@idusers", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idusers")

        Return tempAdapter
    End Function
    ''' <summary>
    ''' Builds the adapter for the document numbers of one project and type, filtered by whether
    ''' each number is used.
    ''' </summary>
    Public Function CreateAdapterCommands_DocNum() As MySql.Data.MySqlClient.MySqlDataAdapter
        'creates the adapter commands for doc_num
        Dim tempAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        'create the select command
        tempAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT iddoc_num, idproject, iddoc_type, doc_num, used " & _
                                                                            "FROM doc_num " & _
                                                                            "WHERE idproject=@idproject AND iddoc_type=@iddoc_type AND used=@used ORDER BY iddoc_num ", myConn)

        ' Fill needs all three values: used 0 returns the free numbers and used 1 the taken ones.
        ' ORDER BY iddoc_num puts the lowest id first. Example: with project 1, type 3 and used 0,
        ' the first row is the free number with the smallest iddoc_num.
        tempAdapter.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        tempAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_type")
        tempAdapter.SelectCommand.Parameters.Add("@used", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "used")

        ' doc_num is sent as VarString. Nothing here stops two rows with the same number for one
        ' project and type.
        tempAdapter.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO doc_num SET idproject=@idproject, iddoc_type=@iddoc_type, doc_num=@doc_num,used=@used", myConn)
        tempAdapter.InsertCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        tempAdapter.InsertCommand.Parameters.Add("@iddoc_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_type")
        tempAdapter.InsertCommand.Parameters.Add("@doc_num", MySql.Data.MySqlClient.MySqlDbType.VarString, 10, "doc_num")
        tempAdapter.InsertCommand.Parameters.Add("@used", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "used")

        ' To mark a number as taken, edit used on its row and call Update. That rewrites all four
        ' columns for that iddoc_num.
        tempAdapter.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE doc_num SET idproject=@idproject, iddoc_type=@iddoc_type, doc_num=@doc_num,used=@used " & _
                                                                            "WHERE iddoc_num=@iddoc_num", myConn)
        tempAdapter.UpdateCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        tempAdapter.UpdateCommand.Parameters.Add("@iddoc_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_type")
        tempAdapter.UpdateCommand.Parameters.Add("@doc_num", MySql.Data.MySqlClient.MySqlDbType.VarString, 10, "doc_num")
        tempAdapter.UpdateCommand.Parameters.Add("@used", MySql.Data.MySqlClient.MySqlDbType.Bit, 1, "used")
        tempAdapter.UpdateCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")

        ' Deletes one number by id. tran and loan rows that hold this iddoc_num are not changed
        ' here.
        tempAdapter.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM doc_num WHERE iddoc_num=@iddoc_num", myConn)
        tempAdapter.DeleteCommand.Parameters.Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_num")

        Return tempAdapter
    End Function
    ''' <summary>
    ''' Builds the adapter for tran_collector, the rows that link a tran to a collector, loaded one
    ''' transaction at a time.
    ''' </summary>
    Public Function CreateAdapterCommands_TranCollector() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim tempAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        'create the select command
        tempAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT idtran, idcollector " & _
                                                                            "FROM tran_collector WHERE idtran=@idtran ", myConn)
        ' Set Value to the idtran before Fill. Every link row for that transaction comes back, and
        ' none comes back if it has no collector.
        tempAdapter.SelectCommand.Parameters.Add("@idtran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idtran")

        ' Inserts one link per added row. The same idtran and idcollector pair can be added twice,
        ' since nothing here checks for it.
        tempAdapter.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO tran_collector SET idtran=@idtran, idcollector=@idcollector", myConn)
        tempAdapter.InsertCommand.Parameters.Add("@idtran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idtran")
        tempAdapter.InsertCommand.Parameters.Add("@idcollector", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idcollector")

        ' The WHERE uses idtran only, so one modified row rewrites idcollector on every link of
        ' that transaction. Example: with two stored links for idtran 7, changing one DataTable
        ' row to collector 4 sets both stored rows to 4.
        tempAdapter.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand("UPDATE tran_collector SET idtran=@idtran, idcollector=@idcollector " & _
                                                                            "WHERE idtran=@idtran", myConn)
        ' Both parameters read current values. If idtran itself was edited, the WHERE looks for
        ' the new idtran, not the one that was loaded.
        tempAdapter.UpdateCommand.Parameters.Add("@idtran", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idtran")
        tempAdapter.UpdateCommand.Parameters.Add("@idcollector", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idcollector")
        ' No DeleteCommand is set, so calling Update on a table that holds deleted rows raises an
        ' error. Links can only be added and changed through this adapter.
        Return tempAdapter
    End Function
    ''' <summary>
    ''' Builds a lookup of loans in one project that are released and posted but neither closed nor
    ''' cancelled, searched by client code, account name or document number.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanPostedReleased() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim tempAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        ' Only a SelectCommand is assigned, so the adapter serves Fill, and Update fails on any
        ' pending change. The IF returns the full gl4_name when short_name is null or empty, and
        ' short_name otherwise. Example: a short name 'RL' shows as RL, while an empty short name
        ' shows the full gl4_name.
        tempAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT c.client_code, c.account_name, g.gl4_code, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, d.doc_num, l.idloan, l.idproject, l.iddoc_num, l.doc_date, l.idgl4, l.idclient, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, l.interest_rate, l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled, l.addon, l.service_amortize, l.diminishing " & _
                                                                            "FROM loan l " & _
                                                                            "LEFT JOIN client c on l.idclient=c.idclient " & _
                                                                            "LEFT JOIN gl4 g on l.idgl4=g.idgl4 " & _
                                                                            "LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num " & _
                                                                            "WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND (client_code like @client_code OR account_name like @client_code OR doc_num like @client_code) ORDER BY l.date_granted DESC LIMIT 1000", myConn)
        ' Rows qualify only with released 1, posted 1, closed 0 and cancelled 0. Results come
        ' newest date_granted first and stop at 1000 rows.
        tempAdapter.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        ' The single @client_code value feeds all three LIKE tests, so the caller supplies any
        ' wildcards. Example: 'AB%' matches a loan whose client code, account name or document
        ' number starts with AB, while 'AB' alone matches only exact values.
        tempAdapter.SelectCommand.Parameters.Add("@client_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 10, "client_code")

        ' The loan, client, gl4 and doc_num columns are display-only through this adapter, since
        ' it holds no command that writes.
        Return tempAdapter
    End Function
End Module
