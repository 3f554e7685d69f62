' Builds preconfigured MySqlDataAdapter objects over the shared connection myConn, one per screen
' or report, so callers can Fill a DataTable and later push edits back with Update. Each parameter
' added with a source column name takes its value from the matching DataRow column when Update
' runs. Select parameters added that way start with no value, so the caller must set them before
' Fill. Parameters built with AddWithValue copy ProjectID when the adapter is created, so a later
' change of project needs a new adapter. Some adapters are read-only summaries used to find
' unbalanced postings per date and then per document.
Imports MySql.Data.MySqlClient

Module ModuleCommands

    Function CreateAdapterCommands_PrintingSetup() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        dCom.SelectCommand = New MySqlCommand("SELECT idprinterset,doc_type,description,font,font_size,page1,page2,centerfold, starting_line, top_margin, left_margin, bottom_margin, right_margin, design FROM printerset WHERE doc_type=@doc_type", myConn)
        dCom.SelectCommand.Parameters.Add("@doc_type", MySqlDbType.VarChar, 45, "doc_type")

        ' The insert leaves idprinterset out of the column list, so the database must supply the
        ' key for new rows.
        dCom.InsertCommand = New MySqlCommand("INSERT INTO printerset SET doc_type=@doc_type,description=@description,font=@font,font_size=@font_size,page1=@page1,page2=@page2,centerfold=@centerfold, starting_line=@starting_line,top_margin=@top_margin,left_margin=@left_margin,bottom_margin=@bottom_margin,right_margin=@right_margin,design=@design", myConn)
        dCom.InsertCommand.Parameters.Add("@idprinterset", MySqlDbType.Int16, 2, "idprinterset")
        dCom.InsertCommand.Parameters.Add("@doc_type", MySqlDbType.VarChar, 45, "doc_type")
        dCom.InsertCommand.Parameters.Add("@description", MySqlDbType.VarChar, 45, "description")
        dCom.InsertCommand.Parameters.Add("@font", MySqlDbType.VarChar, 45, "font")
        dCom.InsertCommand.Parameters.Add("@font_size", MySqlDbType.VarChar, 10, "font_size")
        dCom.InsertCommand.Parameters.Add("@page1", MySqlDbType.Int16, 2, "page1")
        dCom.InsertCommand.Parameters.Add("@page2", MySqlDbType.Int16, 2, "page2")
        dCom.InsertCommand.Parameters.Add("@centerfold", MySqlDbType.Int16, 2, "centerfold")
        dCom.InsertCommand.Parameters.Add("@starting_line", MySqlDbType.Int16, 2, "starting_line")
        dCom.InsertCommand.Parameters.Add("@top_margin", MySqlDbType.Decimal, 5, "top_margin")
        dCom.InsertCommand.Parameters.Add("@left_margin", MySqlDbType.Decimal, 5, "left_margin")
        dCom.InsertCommand.Parameters.Add("@bottom_margin", MySqlDbType.Decimal, 5, "bottom_margin")
        dCom.InsertCommand.Parameters.Add("@right_margin", MySqlDbType.Decimal, 5, "right_margin")
        dCom.InsertCommand.Parameters.Add("@design", MySqlDbType.Int16, 2, "design")

        ' Rows are matched on idprinterset, which comes from the DataRow, so a row must keep the
        ' key it was loaded with. Every other column is overwritten with the row's current values,
        ' including doc_type.
        dCom.UpdateCommand = New MySqlCommand("UPDATE printerset SET doc_type=@doc_type,description=@description,font=@font,font_size=@font_size,page1=@page1,page2=@page2,centerfold=@centerfold, starting_line=@starting_line, top_margin=@top_margin,left_margin=@left_margin,bottom_margin=@bottom_margin,right_margin=@right_margin,design=@design WHERE idprinterset=@idprinterset", myConn)
        dCom.UpdateCommand.Parameters.Add("@idprinterset", MySqlDbType.Int16, 2, "idprinterset")
        dCom.UpdateCommand.Parameters.Add("@doc_type", MySqlDbType.VarChar, 45, "doc_type")
        dCom.UpdateCommand.Parameters.Add("@description", MySqlDbType.VarChar, 45, "description")
        dCom.UpdateCommand.Parameters.Add("@font", MySqlDbType.VarChar, 45, "font")
        dCom.UpdateCommand.Parameters.Add("@font_size", MySqlDbType.VarChar, 10, "font_size")
        dCom.UpdateCommand.Parameters.Add("@page1", MySqlDbType.Int16, 2, "page1")
        dCom.UpdateCommand.Parameters.Add("@page2", MySqlDbType.Int16, 2, "page2")
        dCom.UpdateCommand.Parameters.Add("@centerfold", MySqlDbType.Int16, 2, "centerfold")
        dCom.UpdateCommand.Parameters.Add("@starting_line", MySqlDbType.Int16, 2, "starting_line")
        dCom.UpdateCommand.Parameters.Add("@top_margin", MySqlDbType.Decimal, 5, "top_margin")
        dCom.UpdateCommand.Parameters.Add("@left_margin", MySqlDbType.Decimal, 5, "left_margin")
        dCom.UpdateCommand.Parameters.Add("@bottom_margin", MySqlDbType.Decimal, 5, "bottom_margin")
        dCom.UpdateCommand.Parameters.Add("@right_margin", MySqlDbType.Decimal, 5, "right_margin")
        dCom.UpdateCommand.Parameters.Add("@design", MySqlDbType.Int16, 2, "design")

        ' Deletes a single layout by key.
        dCom.DeleteCommand = New MySqlCommand("DELETE FROM printerset WHERE idprinterset=@idprinterset", myConn)
        dCom.DeleteCommand.Parameters.Add("@idprinterset", MySqlDbType.Int16, 2, "idprinterset")

        Return dCom
    End Function

    ''' <summary>
    ''' Returns a read-only adapter that totals debits and credits per document date for the current
    ''' project. A non-zero difference marks a date whose postings do not balance. For example,
    ''' debits of 1500 and credits of 1200 on one date give a difference of 300. Document types FB
    ''' and FL are left out of the totals.
    ''' </summary>
    Function CreateAdapterCommands_TransactionCheck() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        ' The filters on t.posted and t.cancelled test columns of the left-joined tran table, so
        ' detail lines with no matching tran give NULL there and are dropped. The result then
        ' behaves like an inner join on tran.
        dCom.SelectCommand = New MySqlCommand("SELECT t.doc_date,sum(td.debit)as debit,sum(td.credit) as credit, sum(td.debit)-sum(td.credit) as difference FROM trandet td " & _
                                              " LEFT join tran t on t.idtran=td.idtran LEFT join gl4 g on g.idgl4=td.idgl4" & _
                                              " LEFT join doc_type d on d.iddoc_type=t.iddoc_type " & _
                                              "WHERE t.posted='1' and t.cancelled='0' and d.doc_type <> 'FB' and d.doc_type <> 'FL' and t.idproject =@idproject GROUP by t.doc_date ", myConn)
        ' The project id is copied now, when the adapter is created, not when Fill runs.
        dCom.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

        Return dCom
    End Function

    ''' <summary>
    ''' Returns the drill-down for the summary above: one row per document number on a chosen date,
    ''' with the same posted, cancelled, project and FB/FL filters. A date with a non-zero
    ''' difference in the summary can be traced here to the documents whose debits and credits
    ''' differ. The totals per document on that date add up to that date's summary row.
    ''' </summary>
    Function CreateAdapterCommands_TransactionCheckDetailed() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        dCom.SelectCommand = New MySqlCommand("select d.doc_type,t.doc_date,dn.doc_num,sum(td.debit)as debit,sum(td.credit) as credit, " & _
                                              "sum(td.debit)-sum(td.credit) as difference from trandet td  left join tran t on" & _
                                              " t.idtran=td.idtran left join gl4 g on g.idgl4=td.idgl4 left join doc_type d" & _
                                              " on d.iddoc_type=t.iddoc_type left join doc_num dn on dn.iddoc_num=t.iddoc_num" & _
                                              " where t.posted='1' and t.cancelled='0' and t.doc_date=@doc_date and t.idproject =@idproject and d.doc_type <> 'FB' and d.doc_type <> 'FL' group by dn.doc_num ", myConn)
        ' Has no value until the caller sets it, usually to the doc_date of the summary row being
        ' examined. A Fill before that gives a NULL date, which matches no rows.
        dCom.SelectCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 20, "doc_date")
        dCom.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)


        Return dCom
    End Function

    ''' <summary>
    ''' Returns the adapter for the import_payment staging rows. The select has no WHERE clause and
    ''' reads the whole table.
    ''' </summary>
    Function CreateAdapterCommands_Import_Payment() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        dCom.SelectCommand = New MySqlCommand("SELECT idimport_payment,code,clientname,transcode,payment,short_name FROM import_payment ", myConn)

        ' Only insert and delete are defined. DataAdapter.Update throws if a table holds modified
        ' rows, so edits to these rows must be made by deleting and re-adding them.
        dCom.InsertCommand = New MySqlCommand("INSERT INTO import_payment SET code=@code,clientname=@clientname,transcode=@transcode,payment=@payment,short_name=@short_name", myConn)
        dCom.InsertCommand.Parameters.Add("@code", MySqlDbType.VarChar, 10, "code")
        dCom.InsertCommand.Parameters.Add("@clientname", MySqlDbType.VarChar, 45, "clientname")
        dCom.InsertCommand.Parameters.Add("@transcode", MySqlDbType.VarChar, 10, "transcode")
        ' Payments are sent as decimal. The source column name must match the DataTable column
        ' exactly, or Update cannot find the value.
        dCom.InsertCommand.Parameters.Add("@payment", MySqlDbType.Decimal, 15, "payment")
        dCom.InsertCommand.Parameters.Add("@short_name", MySqlDbType.VarChar, 45, "short_name")

        ' Deletes by the key read in the select, so rows to be removed must come from a Fill.
        dCom.DeleteCommand = New MySqlCommand("DELETE FROM import_payment WHERE idimport_payment=@idimport_payment", myConn)
        dCom.DeleteCommand.Parameters.Add("@idimport_payment", MySqlDbType.Int16, 2, "idimport_payment")

        Return dCom
    End Function

    ''' <summary>
    ''' Returns a read-only adapter that lists the trandet_not_found rows of one transaction. It is
    ''' read-only because it has no insert, update or delete command. The left join to gl4 adds the
    ''' account's short_name and leaves it NULL when idgl4 has no match.
    ''' </summary>
    Function CreateAdapterCommands_BillingNotFound() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        dCom.SelectCommand = New MySqlCommand("SELECT t.code, t.lastname, t.firstname, t.midname, t.payment, t.idtrandet_not_found," & _
                                              " t.idtran, t.idgl4, t.transcode, t.added, g.short_name " & _
                                              " FROM trandet_not_found t LEFT JOIN gl4 g ON t.idgl4=g.idgl4" & _
                                              " WHERE idtran=@idtran ", myConn)
        ' The caller sets the transaction id before Fill. The unqualified idtran in the WHERE
        ' clause resolves to trandet_not_found, the only joined table that has that column here.
        dCom.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int16, 2, "idtran")

        Return dCom
    End Function

    ''' <summary>
    ''' Returns the full account register for one project, with the document number, client code,
    ''' client name, account name and payment mode joined in for display. Only the account_register
    ''' columns are written back, so the joined display columns can be changed in the DataTable
    ''' without being saved.
    ''' </summary>
    Function CreateAdapterCommands_AccountRegister_All() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        ' gl4_name prefers the account's short_name and falls back to the full gl4_name when
        ' short_name is NULL or empty. With a short_name of 'SAV' the column shows SAV. With NULL
        ' or '' it shows the full name.
        dCom.SelectCommand = New MySqlCommand("SELECT a.idaccount_register,a.idproject,a.iddoc_num,a.doc_date,a.idgl4,a.idclient,a.idusers,a.sched_payment," & _
                                              "a.idmodepayment,a.forwarded,a.closed,a.posted,a.last_update,a.date_created,a.forward_balance,d.doc_num,c.client_code," & _
                                              "c.account_name,IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name," & _
                                              " m.modepayment FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN client c " & _
                                              "ON a.idclient=c.idclient LEFT JOIN gl4 g ON a.idgl4=g.idgl4 LEFT JOIN modepayment m ON a.idmodepayment=m.idmodepayment" & _
                                              " WHERE a.idproject=@idproject ", myConn)
        ' Not filled from a row during Fill, so the caller must assign the project id before
        ' calling Fill.
        dCom.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        ' idaccount_register and last_update are not written. The key of a new row and the value
        ' of last_update are therefore left to the database.
        dCom.InsertCommand = New MySqlCommand("INSERT INTO account_register SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient," & _
                                              "idusers=@idusers,sched_payment=@sched_payment,idmodepayment=@idmodepayment,forwarded=@forwarded,closed=@closed,posted=@posted," & _
                                              "date_created=@date_created,forward_balance=@forward_balance", myConn)
        dCom.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        dCom.InsertCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        dCom.InsertCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 20, "doc_date")
        dCom.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        dCom.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        dCom.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        dCom.InsertCommand.Parameters.Add("@sched_payment", MySqlDbType.Decimal, 20, "sched_payment")
        dCom.InsertCommand.Parameters.Add("@idmodepayment", MySqlDbType.Int16, 2, "idmodepayment")
        ' forwarded, closed and posted are sent as single bits, so the DataTable columns should
        ' hold boolean or 0/1 values.
        dCom.InsertCommand.Parameters.Add("@forwarded", MySqlDbType.Bit, 1, "forwarded")
        dCom.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        dCom.InsertCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        dCom.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        dCom.InsertCommand.Parameters.Add("@forward_balance", MySqlDbType.Decimal, 20, "forward_balance")

        ' The update rewrites every stored column, date_created included, from the DataRow. A row
        ' must therefore carry its original date_created, or the stored value is lost.
        dCom.UpdateCommand = New MySqlCommand("UPDATE account_register SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient," & _
                                              "idusers=@idusers,sched_payment=@sched_payment,idmodepayment=@idmodepayment,forwarded=@forwarded,closed=@closed,posted=@posted," & _
                                              "date_created=@date_created,forward_balance=@forward_balance WHERE idaccount_register=@idaccount_register", myConn)
        ' MySqlClient binds parameters by name, so the key can be listed first even though it
        ' appears last in the SQL.
        dCom.UpdateCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        dCom.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        dCom.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        dCom.UpdateCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 20, "doc_date")
        dCom.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        dCom.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        dCom.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        dCom.UpdateCommand.Parameters.Add("@sched_payment", MySqlDbType.Decimal, 20, "sched_payment")
        dCom.UpdateCommand.Parameters.Add("@idmodepayment", MySqlDbType.Int16, 2, "idmodepayment")
        dCom.UpdateCommand.Parameters.Add("@forwarded", MySqlDbType.Bit, 1, "forwarded")
        dCom.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        dCom.UpdateCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        dCom.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        dCom.UpdateCommand.Parameters.Add("@forward_balance", MySqlDbType.Decimal, 20, "forward_balance")

        ' Removes one register entry by its key.
        dCom.DeleteCommand = New MySqlCommand("DELETE FROM account_register WHERE idaccount_register=@idaccount_register", myConn)
        dCom.DeleteCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return dCom
    End Function

    ''' <summary>
    ''' Same register as the project-wide adapter, narrowed to a single account through an extra
    ''' idgl4 filter. The insert, update and delete commands are identical, so rows from either
    ''' adapter are saved the same way.
    ''' </summary>
    Function CreateAdapterCommands_AccountRegister_PerAccount() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        dCom.SelectCommand = New MySqlCommand("SELECT a.idaccount_register,a.idproject,a.iddoc_num,a.doc_date,a.idgl4,a.idclient,a.idusers,a.sched_payment," & _
                                              "a.idmodepayment,a.forwarded,a.closed,a.posted,a.last_update,a.date_created,a.forward_balance,d.doc_num,c.client_code," & _
                                              "c.account_name,IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name," & _
                                              " m.modepayment FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN client c " & _
                                              "ON a.idclient=c.idclient LEFT JOIN gl4 g ON a.idgl4=g.idgl4 LEFT JOIN modepayment m ON a.idmodepayment=m.idmodepayment" & _
                                              " WHERE a.idproject=@idproject AND a.idgl4=@idgl4", myConn)
        ' Both the project and the account parameter must be set before Fill. If either is left
        ' unset, no rows are returned.
        dCom.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        dCom.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        ' Inserting through this adapter does not force idgl4 to the filtered account. A new row
        ' must carry the account id itself, or it will not appear in a later refill of this view.
        dCom.InsertCommand = New MySqlCommand("INSERT INTO account_register SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient," & _
                                              "idusers=@idusers,sched_payment=@sched_payment,idmodepayment=@idmodepayment,forwarded=@forwarded,closed=@closed,posted=@posted," & _
                                              "date_created=@date_created,forward_balance=@forward_balance", myConn)
        dCom.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        dCom.InsertCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        dCom.InsertCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 20, "doc_date")
        dCom.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        dCom.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        dCom.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        dCom.InsertCommand.Parameters.Add("@sched_payment", MySqlDbType.Decimal, 20, "sched_payment")
        dCom.InsertCommand.Parameters.Add("@idmodepayment", MySqlDbType.Int16, 2, "idmodepayment")
        dCom.InsertCommand.Parameters.Add("@forwarded", MySqlDbType.Bit, 1, "forwarded")
        dCom.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        dCom.InsertCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        dCom.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        dCom.InsertCommand.Parameters.Add("@forward_balance", MySqlDbType.Decimal, 20, "forward_balance")

        ' Same full-row update as the project-wide adapter, keyed on idaccount_register.
        dCom.UpdateCommand = New MySqlCommand("UPDATE account_register SET idproject=@idproject,iddoc_num=@iddoc_num,doc_date=@doc_date,idgl4=@idgl4,idclient=@idclient," & _
                                              "idusers=@idusers,sched_payment=@sched_payment,idmodepayment=@idmodepayment,forwarded=@forwarded,closed=@closed,posted=@posted," & _
                                              "date_created=@date_created,forward_balance=@forward_balance WHERE idaccount_register=@idaccount_register", myConn)
        dCom.UpdateCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")
        dCom.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        dCom.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        dCom.UpdateCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 20, "doc_date")
        dCom.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        dCom.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        dCom.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        dCom.UpdateCommand.Parameters.Add("@sched_payment", MySqlDbType.Decimal, 20, "sched_payment")
        dCom.UpdateCommand.Parameters.Add("@idmodepayment", MySqlDbType.Int16, 2, "idmodepayment")
        dCom.UpdateCommand.Parameters.Add("@forwarded", MySqlDbType.Bit, 1, "forwarded")
        dCom.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        dCom.UpdateCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        dCom.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        dCom.UpdateCommand.Parameters.Add("@forward_balance", MySqlDbType.Decimal, 20, "forward_balance")

        ' Deletion is by key only, regardless of the project or account filter in use.
        dCom.DeleteCommand = New MySqlCommand("DELETE FROM account_register WHERE idaccount_register=@idaccount_register", myConn)
        dCom.DeleteCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int16, 2, "idaccount_register")

        Return dCom
    End Function

    ''' <summary>
    ''' Returns a read-only list of loans for one project and account, showing the loan balance and
    ''' the forwarded interest and service amounts. It resolves the account name with the same
    ''' short_name fallback as the register, and sorts by client account name.
    ''' </summary>
    Function CreateAdapterCommands_LoanFB_PerAccount() As MySqlDataAdapter
        Dim dCom As New MySqlDataAdapter
        dCom.SelectCommand = New MySqlCommand("SELECT l.idloan,d.doc_num,c.client_code,c.account_name,IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name," & _
                                              " l.loan_balance,l.interest_forward,l.service_forward FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN client c " & _
                                              "ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 WHERE l.idproject=@idproject AND l.idgl4=@idgl4 ORDER BY c.account_name", myConn)
        ' The caller sets the project and account ids before Fill. Neither parameter is read from
        ' a row.
        dCom.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        dCom.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        Return dCom
    End Function
End Module
