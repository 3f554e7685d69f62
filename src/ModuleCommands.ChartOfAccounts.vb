' Builds MySqlDataAdapter objects for the gl2, gl3, gl4 and product tables, each holding
' parameterized SQL on the module's shared myConn connection. A caller takes a new adapter, sets
' the select parameter values, calls Fill into a DataTable, edits rows and then calls Update.
' Update runs InsertCommand, UpdateCommand or DeleteCommand for each added, changed or deleted
' row. Every write parameter names a source column, and the adapter copies that column's value
' from the row, so the DataTable must hold columns with exactly those names. Fill and Update open
' myConn if it is closed and close it again afterwards.
Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

    ''' <summary>
    ''' Returns a new adapter on each call, so select values set by one caller do not reach another;
    ''' nothing is executed here, and the SQL runs only when the caller invokes Fill or Update.
    ''' </summary>
    Public Function CreateAdapterCommands_GL2() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter()

        'SelectCommand
        adapter.SelectCommand = New MySqlCommand("SELECT idgl2, idgl1, gl2_code, gl2_name, nolevel FROM gl2 WHERE idgl1=@idgl1 ORDER BY gl2_code", myConn)
        ' Fill does not read a select parameter's source column, so the caller must set
        ' Parameters("@idgl1").Value before Fill. As an Int16 the value must lie between -32768
        ' and 32767. Rows come back ordered by gl2_code.
        adapter.SelectCommand.Parameters.Add("@idgl1", MySqlDbType.Int16, 2, "idgl1")

        'InsertCommand
        adapter.InsertCommand = New MySqlCommand("INSERT INTO gl2 SET idgl1=@idgl1, gl2_code=@gl2_code, gl2_name=@gl2_name, nolevel=@nolevel ", myConn)
        ' The INSERT names no idgl2, so the key of a new row is left to the database. MySQL's
        ' INSERT ... SET form pairs each column with its parameter by name.
        adapter.InsertCommand.Parameters.Add("@idgl1", MySqlDbType.Int16, 2, "idgl1")
        adapter.InsertCommand.Parameters.Add("@gl2_code", MySqlDbType.Int16, 2, "gl2_code")
        adapter.InsertCommand.Parameters.Add("@gl2_name", MySqlDbType.VarChar, 45, "gl2_name")
        ' MySqlDbType.Bit with size 1 carries the row's boolean nolevel value.
        adapter.InsertCommand.Parameters.Add("@nolevel", MySqlDbType.Bit, 1, "nolevel")


        'UpdateCommand
        adapter.UpdateCommand = New MySqlCommand("UPDATE gl2 SET idgl1=@idgl1, gl2_code=@gl2_code, gl2_name=@gl2_name, nolevel=@nolevel WHERE idgl2=@idgl2", myConn)
        ' The connector binds parameters by name, so @idgl2 can be added first even though it is
        ' last in the SQL text. With the default Current row version, editing idgl2 itself in a
        ' row makes the UPDATE target the new key value.
        adapter.UpdateCommand.Parameters.Add("@idgl2", MySqlDbType.Int16, 2, "idgl2")
        adapter.UpdateCommand.Parameters.Add("@idgl1", MySqlDbType.Int16, 2, "idgl1")
        adapter.UpdateCommand.Parameters.Add("@gl2_code", MySqlDbType.Int16, 2, "gl2_code")
        adapter.UpdateCommand.Parameters.Add("@gl2_name", MySqlDbType.VarChar, 45, "gl2_name")
        adapter.UpdateCommand.Parameters.Add("@nolevel", MySqlDbType.Bit, 1, "nolevel")


        'DeleteCommand
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM gl2 WHERE idgl2=@idgl2", myConn)
        ' Only the key is bound. If no row has that idgl2, zero rows are affected, and Update then
        ' raises DBConcurrencyException unless ContinueUpdateOnError is set; the same holds for
        ' the UPDATE above.
        adapter.DeleteCommand.Parameters.Add("@idgl2", MySqlDbType.Int16, 2, "idgl2")

        Return adapter
    End Function

    ''' <summary>
    ''' Follows the gl2 pattern one level down: rows are read per idgl2, and gl3_code_level travels
    ''' as a text column of declared length 10 in the select, insert and update.
    ''' </summary>
    Public Function CreateAdapterCommands_GL3() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter()

        'SelectCommand
        adapter.SelectCommand = New MySqlCommand("SELECT idgl3, idgl2, gl3_code, gl3_name, nolevel, gl3_code_level FROM gl3 WHERE idgl2=@idgl2 ORDER BY gl3_code", myConn)
        ' As with gl2, set Parameters("@idgl2").Value before Fill; results are ordered by
        ' gl3_code.
        adapter.SelectCommand.Parameters.Add("@idgl2", MySqlDbType.Int16, 2, "idgl2")

        'InsertCommand
        adapter.InsertCommand = New MySqlCommand("INSERT INTO gl3 SET idgl2=@idgl2, gl3_code=@gl3_code, gl3_name=@gl3_name, gl3_code_level=@gl3_code_level, nolevel=@nolevel ", myConn)
        adapter.InsertCommand.Parameters.Add("@idgl2", MySqlDbType.Int16, 2, "idgl2")
        adapter.InsertCommand.Parameters.Add("@gl3_code", MySqlDbType.Int16, 2, "gl3_code")
        adapter.InsertCommand.Parameters.Add("@gl3_name", MySqlDbType.VarChar, 45, "gl3_name")
        adapter.InsertCommand.Parameters.Add("@nolevel", MySqlDbType.Bit, 1, "nolevel")
        ' This is added after @nolevel although the SQL lists gl3_code_level before nolevel. Named
        ' binding makes the order irrelevant, but the parameter name must match its placeholder
        ' exactly or the statement fails.
        adapter.InsertCommand.Parameters.Add("@gl3_code_level", MySqlDbType.VarChar, 10, "gl3_code_level")


        'UpdateCommand
        adapter.UpdateCommand = New MySqlCommand("UPDATE gl3 SET idgl2=@idgl2, gl3_code=@gl3_code, gl3_name=@gl3_name, gl3_code_level=@gl3_code_level, nolevel=@nolevel WHERE idgl3=@idgl3", myConn)
        ' @idgl3 takes the row's current idgl3 and picks the single row to change. idgl2 is
        ' rewritten too, so changing it in the DataTable moves the row under a different idgl2.
        adapter.UpdateCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        adapter.UpdateCommand.Parameters.Add("@idgl2", MySqlDbType.Int16, 2, "idgl2")
        adapter.UpdateCommand.Parameters.Add("@gl3_code", MySqlDbType.Int16, 2, "gl3_code")
        adapter.UpdateCommand.Parameters.Add("@gl3_name", MySqlDbType.VarChar, 45, "gl3_name")
        adapter.UpdateCommand.Parameters.Add("@nolevel", MySqlDbType.Bit, 1, "nolevel")
        adapter.UpdateCommand.Parameters.Add("@gl3_code_level", MySqlDbType.VarChar, 10, "gl3_code_level")

        'DeleteCommand
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM gl3 WHERE idgl3=@idgl3", myConn)
        ' Deleting by idgl3 alone removes the gl3 row whatever its idgl2 is.
        adapter.DeleteCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")

        Return adapter
    End Function

    ''' <summary>
    ''' Reads gl4 rows for one project and one gl3 row, adding gl3_code_level and gl3_name from gl3;
    ''' the write commands touch only gl4 columns, so those two joined columns never reach the
    ''' database.
    ''' </summary>
    Public Function CreateAdapterCommands_GL4() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter()

        'SelectCommand
        adapter.SelectCommand = New MySqlCommand("SELECT g.idgl4, g.idproject, g.idgl3, g.gl4_code, g.gl4_name, g.short_name, g.debit, g.subsidiary, g.account, g.bank, g.not_deducted, g.interest, g.service, g.fines, g.rebate, g.fines_rate, g.fines_rate_after, g.closed, g.date_closed, g.date_created, g.last_update, g.idusers, g3.gl3_code_level, g3.gl3_name FROM gl4 g LEFT JOIN gl3 g3 ON g.idgl3=g3.idgl3 WHERE g.idproject=@idproject AND g3.idgl3=@idgl3", myConn)
        ' Both @idproject and @idgl3 must be set before Fill. Because the WHERE tests g3.idgl3,
        ' gl4 rows without a matching gl3 row drop out, so this LEFT JOIN returns the same rows an
        ' inner join would. No ORDER BY is given, so row order is whatever MySQL returns.
        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.SelectCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")


        'InsertCommand
        adapter.InsertCommand = New MySqlCommand("INSERT INTO gl4 SET idproject=@idproject, idgl3=@idgl3, gl4_code=@gl4_code, gl4_name=@gl4_name, short_name=@short_name, debit=@debit, subsidiary=@subsidiary, account=@account, bank=@bank, not_deducted=@not_deducted, interest=@interest, fines=@fines, rebate=@rebate, service=@service, fines_rate=@fines_rate, fines_rate_after=@fines_rate_after, closed=@closed, date_closed=@date_closed, date_created=@date_created, idusers=@idusers", myConn)
        ' The INSERT lists neither idgl4 nor last_update, so those columns take whatever the table
        ' supplies. The select's gl3_code_level and gl3_name are not written.
        adapter.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.InsertCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        ' gl4_code is sent as text of declared length 8, unlike the Int16 codes used for gl2 and
        ' gl3.
        adapter.InsertCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 8, "gl4_code")
        adapter.InsertCommand.Parameters.Add("@gl4_name", MySqlDbType.VarChar, 70, "gl4_name")
        adapter.InsertCommand.Parameters.Add("@short_name", MySqlDbType.VarChar, 10, "short_name")
        adapter.InsertCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")
        adapter.InsertCommand.Parameters.Add("@subsidiary", MySqlDbType.Bit, 1, "subsidiary")
        adapter.InsertCommand.Parameters.Add("@account", MySqlDbType.Bit, 1, "account")
        adapter.InsertCommand.Parameters.Add("@bank", MySqlDbType.Bit, 1, "bank")
        adapter.InsertCommand.Parameters.Add("@not_deducted", MySqlDbType.Bit, 1, "not_deducted")
        ' interest, fines, rebate and service go out as Int16, while fines_rate and
        ' fines_rate_after below go out as Decimal.
        adapter.InsertCommand.Parameters.Add("@interest", MySqlDbType.Int16, 2, "interest")
        adapter.InsertCommand.Parameters.Add("@fines", MySqlDbType.Int16, 2, "fines")
        adapter.InsertCommand.Parameters.Add("@rebate", MySqlDbType.Int16, 2, "rebate")
        adapter.InsertCommand.Parameters.Add("@service", MySqlDbType.Int16, 2, "service")
        adapter.InsertCommand.Parameters.Add("@fines_rate", MySqlDbType.Decimal, 20, "fines_rate")
        adapter.InsertCommand.Parameters.Add("@fines_rate_after", MySqlDbType.Decimal, 20, "fines_rate_after")
        adapter.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        ' A DBNull in the row's date_closed is sent as SQL NULL, so an empty date needs no special
        ' handling here.
        adapter.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        adapter.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        adapter.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        'UpdateCommand
        adapter.UpdateCommand = New MySqlCommand("UPDATE gl4 SET idproject=@idproject, idgl3=@idgl3, gl4_code=@gl4_code, gl4_name=@gl4_name, short_name=@short_name, debit=@debit, subsidiary=@subsidiary, account=@account, bank=@bank, not_deducted=@not_deducted, interest=@interest, fines=@fines, rebate=@rebate, service=@service, fines_rate=@fines_rate, fines_rate_after=@fines_rate_after, closed=@closed, date_closed=@date_closed, date_created=@date_created, idusers=@idusers WHERE idgl4=@idgl4", myConn)
        ' The UPDATE rewrites every listed gl4 column from the row, including date_created and
        ' idusers. Those values must stay intact in the DataTable between Fill and Update, or the
        ' stored ones are overwritten.
        adapter.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        adapter.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.UpdateCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        adapter.UpdateCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 8, "gl4_code")
        adapter.UpdateCommand.Parameters.Add("@gl4_name", MySqlDbType.VarChar, 70, "gl4_name")
        adapter.UpdateCommand.Parameters.Add("@short_name", MySqlDbType.VarChar, 10, "short_name")
        adapter.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")
        adapter.UpdateCommand.Parameters.Add("@subsidiary", MySqlDbType.Bit, 1, "subsidiary")
        adapter.UpdateCommand.Parameters.Add("@account", MySqlDbType.Bit, 1, "account")
        adapter.UpdateCommand.Parameters.Add("@bank", MySqlDbType.Bit, 1, "bank")
        adapter.UpdateCommand.Parameters.Add("@not_deducted", MySqlDbType.Bit, 1, "not_deducted")
        adapter.UpdateCommand.Parameters.Add("@interest", MySqlDbType.Int16, 2, "interest")
        adapter.UpdateCommand.Parameters.Add("@fines", MySqlDbType.Int16, 2, "fines")
        adapter.UpdateCommand.Parameters.Add("@rebate", MySqlDbType.Int16, 2, "rebate")
        adapter.UpdateCommand.Parameters.Add("@service", MySqlDbType.Int16, 2, "service")
        adapter.UpdateCommand.Parameters.Add("@fines_rate", MySqlDbType.Decimal, 20, "fines_rate")
        adapter.UpdateCommand.Parameters.Add("@fines_rate_after", MySqlDbType.Decimal, 20, "fines_rate_after")
        adapter.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        adapter.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        adapter.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        adapter.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")


        'DeleteCommand
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM gl4 WHERE idgl4=@idgl4", myConn)
        ' Deletes by idgl4 only; idproject and idgl3 play no part in choosing the row.
        adapter.DeleteCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        Return adapter
    End Function

    ''' <summary>
    ''' Has the same insert, update and delete commands as CreateAdapterCommands_GL4; only the
    ''' select differs, returning every gl4 row of one project across all gl3 rows, ordered by
    ''' gl4_code.
    ''' </summary>
    Public Function CreateAdapterCommands_GL4All() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter()

        'SelectCommand        
        adapter.SelectCommand = New MySqlCommand("SELECT g.idgl4, g.idproject, g.idgl3, g.gl4_code, g.gl4_name, g.short_name, g.debit, g.subsidiary, g.account, g.bank, g.not_deducted, g.interest, g.service, g.fines, g.rebate, g.fines_rate, g.fines_rate_after, g.closed, g.date_closed, g.date_created, g.last_update, g.idusers, g3.gl3_code_level, g3.gl3_name FROM gl4 g LEFT JOIN gl3 g3 ON g.idgl3=g3.idgl3 WHERE idproject=@idproject ORDER BY g.gl4_code", myConn)
        ' Only @idproject is needed. The WHERE does not test gl3 here, so the LEFT JOIN keeps gl4
        ' rows without a matching gl3 row, and their gl3_code_level and gl3_name come back NULL.
        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")


        'InsertCommand
        adapter.InsertCommand = New MySqlCommand("INSERT INTO gl4 SET idproject=@idproject, idgl3=@idgl3, gl4_code=@gl4_code, gl4_name=@gl4_name, short_name=@short_name, debit=@debit, subsidiary=@subsidiary, account=@account, bank=@bank, not_deducted=@not_deducted, interest=@interest, fines=@fines, rebate=@rebate, service=@service, fines_rate=@fines_rate, fines_rate_after=@fines_rate_after, closed=@closed, date_closed=@date_closed, date_created=@date_created, idusers=@idusers", myConn)
        ' The insert and update lists match the gl4 adapter above, so a new or renamed gl4 column
        ' has to be changed in both functions to keep them in step.
        adapter.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.InsertCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        adapter.InsertCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 8, "gl4_code")
        adapter.InsertCommand.Parameters.Add("@gl4_name", MySqlDbType.VarChar, 70, "gl4_name")
        adapter.InsertCommand.Parameters.Add("@short_name", MySqlDbType.VarChar, 10, "short_name")
        adapter.InsertCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")
        adapter.InsertCommand.Parameters.Add("@subsidiary", MySqlDbType.Bit, 1, "subsidiary")
        adapter.InsertCommand.Parameters.Add("@account", MySqlDbType.Bit, 1, "account")
        adapter.InsertCommand.Parameters.Add("@bank", MySqlDbType.Bit, 1, "bank")
        adapter.InsertCommand.Parameters.Add("@not_deducted", MySqlDbType.Bit, 1, "not_deducted")
        adapter.InsertCommand.Parameters.Add("@interest", MySqlDbType.Int16, 2, "interest")
        adapter.InsertCommand.Parameters.Add("@fines", MySqlDbType.Int16, 2, "fines")
        adapter.InsertCommand.Parameters.Add("@rebate", MySqlDbType.Int16, 2, "rebate")
        adapter.InsertCommand.Parameters.Add("@service", MySqlDbType.Int16, 2, "service")
        adapter.InsertCommand.Parameters.Add("@fines_rate", MySqlDbType.Decimal, 20, "fines_rate")
        adapter.InsertCommand.Parameters.Add("@fines_rate_after", MySqlDbType.Decimal, 20, "fines_rate_after")
        adapter.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        adapter.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        adapter.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        adapter.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        'UpdateCommand
        adapter.UpdateCommand = New MySqlCommand("UPDATE gl4 SET idproject=@idproject, idgl3=@idgl3, gl4_code=@gl4_code, gl4_name=@gl4_name, short_name=@short_name, debit=@debit, subsidiary=@subsidiary, account=@account, bank=@bank, not_deducted=@not_deducted, interest=@interest, fines=@fines, rebate=@rebate, service=@service, fines_rate=@fines_rate, fines_rate_after=@fines_rate_after, closed=@closed, date_closed=@date_closed, date_created=@date_created, idusers=@idusers WHERE idgl4=@idgl4", myConn)
        ' @idgl4 again comes from the row's current version, so a DataTable filled through either
        ' gl4 adapter writes back the same way.
        adapter.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        adapter.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.UpdateCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        adapter.UpdateCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 8, "gl4_code")
        adapter.UpdateCommand.Parameters.Add("@gl4_name", MySqlDbType.VarChar, 70, "gl4_name")
        adapter.UpdateCommand.Parameters.Add("@short_name", MySqlDbType.VarChar, 10, "short_name")
        adapter.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")
        adapter.UpdateCommand.Parameters.Add("@subsidiary", MySqlDbType.Bit, 1, "subsidiary")
        adapter.UpdateCommand.Parameters.Add("@account", MySqlDbType.Bit, 1, "account")
        adapter.UpdateCommand.Parameters.Add("@bank", MySqlDbType.Bit, 1, "bank")
        adapter.UpdateCommand.Parameters.Add("@not_deducted", MySqlDbType.Bit, 1, "not_deducted")
        adapter.UpdateCommand.Parameters.Add("@interest", MySqlDbType.Int16, 2, "interest")
        adapter.UpdateCommand.Parameters.Add("@fines", MySqlDbType.Int16, 2, "fines")
        adapter.UpdateCommand.Parameters.Add("@rebate", MySqlDbType.Int16, 2, "rebate")
        adapter.UpdateCommand.Parameters.Add("@service", MySqlDbType.Int16, 2, "service")
        adapter.UpdateCommand.Parameters.Add("@fines_rate", MySqlDbType.Decimal, 20, "fines_rate")
        adapter.UpdateCommand.Parameters.Add("@fines_rate_after", MySqlDbType.Decimal, 20, "fines_rate_after")
        adapter.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        adapter.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        adapter.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 20, "date_created")
        adapter.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        'DeleteCommand
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM gl4 WHERE idgl4=@idgl4", myConn)
        adapter.DeleteCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        Return adapter
    End Function

    ''' <summary>
    ''' This adapter only reads: it sets SelectCommand alone, so calling Update with added, changed
    ''' or deleted rows throws because the needed command is missing.
    ''' </summary>
    Public Function CreateAdapterCommands_SelectChart() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter()

        'SelectCommand        
        adapter.SelectCommand = New MySqlCommand("SELECT idgl4, idproject, idgl3, gl4_code, gl4_name, short_name, debit, subsidiary, account, bank, not_deducted, interest, service, fines, rebate, fines_rate, fines_rate_after, closed, date_closed, date_created, last_update, idusers FROM gl4 WHERE idproject=@idproject ", myConn)
        ' Returns the plain gl4 columns of one project with no join, so gl3_code_level and
        ' gl3_name are absent, and with no ORDER BY the row order is not fixed.
        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        Return adapter
    End Function
    ''' <summary>
    ''' Reads the products of one product group, joining users and unit_measure for user_name and
    ''' unit_abbrev, and writes product rows back keyed on idproduct.
    ''' </summary>
    Public Function CreateAdapterCommands_Product() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter()

        'SelectCommand        
        adapter.SelectCommand = New MySqlCommand("SELECT p.idproduct, p.product_code, p.product, p.selling_price, p.item_closed, p.date_entered, p.last_updated, p.date_closed, u.user_name, p.idusers, p.idproject, p.idgroup_product, um.unit_abbrev, p.idunit_measure, p.barcode FROM product p LEFT JOIN users u ON p.idusers=u.idusers LEFT JOIN unit_measure um ON p.idunit_measure=um.idunit_measure WHERE p.idgroup_product=@idgroup_product", myConn)
        ' Set @idgroup_product before Fill. The LEFT JOINs keep products whose idusers or
        ' idunit_measure has no match, with user_name or unit_abbrev returned as NULL.
        adapter.SelectCommand.Parameters.Add("@idgroup_product", MySqlDbType.Int16, 2, "idgroup_product")

        'InsertCommand
        adapter.InsertCommand = New MySqlCommand("INSERT INTO product SET idproject=@idproject, product_code=@product_code, product=@product, selling_price=@selling_price, date_entered=@date_entered, date_closed=@date_closed, item_closed=@item_closed, idusers=@idusers,idgroup_product=@idgroup_product,barcode=@barcode,idunit_measure=@idunit_measure", myConn)
        ' Neither idproduct nor last_updated is in the INSERT. The user_name and unit_abbrev
        ' columns from the joins are never written.
        adapter.InsertCommand.Parameters.Add("@idgroup_product", MySqlDbType.Int16, 2, "idgroup_product")
        adapter.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.InsertCommand.Parameters.Add("@product_code", MySqlDbType.VarChar, 45, "product_code")
        adapter.InsertCommand.Parameters.Add("@product", MySqlDbType.VarChar, 45, "product")
        ' selling_price goes out as Decimal, taken straight from the row's selling_price column.
        adapter.InsertCommand.Parameters.Add("@selling_price", MySqlDbType.Decimal, 20, "selling_price")
        adapter.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        adapter.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        adapter.InsertCommand.Parameters.Add("@item_closed", MySqlDbType.Bit, 1, "item_closed")
        adapter.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        adapter.InsertCommand.Parameters.Add("@idunit_measure", MySqlDbType.Int16, 2, "idunit_measure")
        adapter.InsertCommand.Parameters.Add("@barcode", MySqlDbType.VarChar, 45, "barcode")

        'UpdateCommand
        adapter.UpdateCommand = New MySqlCommand("UPDATE product SET idproject=@idproject, product_code=@product_code, product=@product, selling_price=@selling_price, date_entered=@date_entered, date_closed=@date_closed, item_closed=@item_closed, idusers=@idusers, idgroup_product=@idgroup_product, barcode=@barcode,idunit_measure=@idunit_measure WHERE idproduct=@idproduct", myConn)
        ' @idproduct is the WHERE key, and adding @idgroup_product before it makes no difference
        ' since binding is by name. Changing idgroup_product in a row moves the product to another
        ' group, so a later Fill for the old group no longer returns it.
        adapter.UpdateCommand.Parameters.Add("@idgroup_product", MySqlDbType.Int16, 2, "idgroup_product")
        adapter.UpdateCommand.Parameters.Add("@idproduct", MySqlDbType.Int16, 2, "idproduct")
        adapter.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.UpdateCommand.Parameters.Add("@product_code", MySqlDbType.VarChar, 45, "product_code")
        adapter.UpdateCommand.Parameters.Add("@product", MySqlDbType.VarChar, 45, "product")
        adapter.UpdateCommand.Parameters.Add("@selling_price", MySqlDbType.Decimal, 20, "selling_price")
        adapter.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        adapter.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        adapter.UpdateCommand.Parameters.Add("@item_closed", MySqlDbType.Bit, 1, "item_closed")
        adapter.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        adapter.UpdateCommand.Parameters.Add("@idunit_measure", MySqlDbType.Int16, 2, "idunit_measure")
        adapter.UpdateCommand.Parameters.Add("@barcode", MySqlDbType.VarChar, 45, "barcode")


        'DeleteCommand
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM product WHERE idproduct=@idproduct", myConn)
        ' Deletes one product by idproduct; an id with no row affects zero rows and Update reports
        ' it as a concurrency violation.
        adapter.DeleteCommand.Parameters.Add("@idproduct", MySqlDbType.Int16, 2, "idproduct")

        ' The caller owns the returned adapter; its commands keep using myConn, so that connection
        ' must stay usable for as long as the adapter is used.
        Return adapter
    End Function

End Module
