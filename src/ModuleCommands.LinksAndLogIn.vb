' Builds the MySQL data adapters that a form uses to load and save several tables. Also runs
' one-off writes for link tables and document-number flags, and opens the shared connection at
' login. Every command here is bound to the module-level myConn. LogIn is the step that sets that
' connection's string and opens it, so the ExecuteNonQuery calls below only work after a
' successful LogIn. Errors in the Subs are shown in a message box and not rethrown, so callers
' carry on as if the write had happened.
Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

    ''' <summary>
    ''' Returns an adapter whose Update call writes back a DataTable filled from its SelectCommand.
    ''' Added rows run InsertCommand, modified rows run UpdateCommand and deleted rows run
    ''' DeleteCommand. Each parameter takes its value from the row column named as its source
    ''' column.
    ''' </summary>
    Function CreateAdapterCommands_GroupProduct() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' The LEFT JOIN keeps groups whose idusers has no matching user, with user_name coming
        ' back as DBNull. The joined user_name is read-only here because no write command sets it.
        da.SelectCommand = New MySqlCommand("SELECT gp.idgroup_product, gp.group_product, gp.date_entered, gp.last_updated, gp.item_closed, gp.date_closed, gp.idusers, u.user_name FROM group_product gp LEFT JOIN users u ON gp.idusers=u.idusers", myConn)
        ' The insert omits idgroup_product, so the database assigns the key; the new key is not
        ' read back into the DataTable row.
        da.InsertCommand = New MySqlCommand("INSERT INTO group_product SET group_product=@group_product, date_entered=@date_entered, date_closed=@date_closed, item_closed=@item_closed, idusers=@idusers", myConn)

        da.InsertCommand.Parameters.Add("@group_product", MySqlDbType.VarString, 45, "group_product")
        da.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        da.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        da.InsertCommand.Parameters.Add("@item_closed", MySqlDbType.Bit, 1, "item_closed")
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        ' last_updated is selected but never written by this update, so any change to it in the
        ' DataTable is not saved.
        da.UpdateCommand = New MySqlCommand("UPDATE group_product SET group_product=@group_product, date_entered=@date_entered, date_closed=@date_closed, item_closed=@item_closed, idusers=@idusers WHERE idgroup_product=@idgroup_product", myConn)
        ' MySQL parameters are matched by name, so the key being added before the SET values does
        ' not affect binding.
        da.UpdateCommand.Parameters.Add("@idgroup_product", MySqlDbType.Int16, 2, "idgroup_product")
        da.UpdateCommand.Parameters.Add("@group_product", MySqlDbType.VarString, 45, "group_product")
        da.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        da.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        da.UpdateCommand.Parameters.Add("@item_closed", MySqlDbType.Bit, 1, "item_closed")
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        da.DeleteCommand = New MySqlCommand("DELETE FROM group_product WHERE idgroup_product=@idgroup_product", myConn)
        da.DeleteCommand.Parameters.Add("@idgroup_product", MySqlDbType.Int16, 2, "idgroup_product")
        Return da
    End Function

    ''' <summary>
    ''' Same adapter pattern as the group-product adapter, for unit descriptions and their
    ''' abbreviations.
    ''' </summary>
    Function CreateAdapterCommands_UnitMeasure() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        da.SelectCommand = New MySqlCommand("SELECT idunit_measure, unit_description, unit_abbrev FROM unit_measure", myConn)
        da.InsertCommand = New MySqlCommand("INSERT INTO unit_measure SET unit_description=@unit_description, unit_abbrev=@unit_abbrev", myConn)

        da.InsertCommand.Parameters.Add("@unit_description", MySqlDbType.VarString, 45, "unit_description")
        ' The size of 3 matches a three-character abbreviation such as "pcs".
        da.InsertCommand.Parameters.Add("@unit_abbrev", MySqlDbType.VarString, 3, "unit_abbrev")

        da.UpdateCommand = New MySqlCommand("UPDATE unit_measure SET unit_description=@unit_description, unit_abbrev=@unit_abbrev WHERE idunit_measure=@idunit_measure", myConn)
        da.UpdateCommand.Parameters.Add("@idunit_measure", MySqlDbType.Int16, 2, "idunit_measure")
        da.UpdateCommand.Parameters.Add("@unit_description", MySqlDbType.VarString, 45, "unit_description")
        da.UpdateCommand.Parameters.Add("@unit_abbrev", MySqlDbType.VarString, 3, "unit_abbrev")

        da.DeleteCommand = New MySqlCommand("DELETE FROM unit_measure WHERE idunit_measure=@idunit_measure", myConn)
        da.DeleteCommand.Parameters.Add("@idunit_measure", MySqlDbType.Int16, 2, "idunit_measure")
        Return da
    End Function


    ''' <summary>
    ''' Only select and update are defined, so rows can be read and their values changed but not
    ''' added or removed. Per ADO.NET, calling Update on a table holding added or deleted rows
    ''' throws because no insert or delete command exists.
    ''' </summary>
    Function CreateAdapterCommands_Sys_Variable() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        da.SelectCommand = New MySqlCommand("SELECT variable_name, variable_values FROM sys_variable ", myConn)

        ' Rows are keyed by variable_name. Renaming a variable in the DataTable would look for the
        ' new name and leave the stored row unchanged.
        da.UpdateCommand = New MySqlCommand("UPDATE sys_variable SET variable_values=@variable_values WHERE variable_name=@variable_name", myConn)
        da.UpdateCommand.Parameters.Add("@variable_name", MySqlDbType.VarString, 45, "variable_name")
        da.UpdateCommand.Parameters.Add("@variable_values", MySqlDbType.VarString, 45, "variable_values")

        Return da
    End Function

    ''' <summary>
    ''' Read-only adapter listing only projects whose closed flag is '0'; it has no write commands,
    ''' so it serves lookups such as a project picker.
    ''' </summary>
    Function CreateAdapterCommands_SelectProject() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        da.SelectCommand = New MySqlCommand _
            ("SELECT idproject, project_name, forward_balance_date, forward_lock, date_entered, closed, date_closed, idusers FROM project WHERE closed='0'", myConn)

        Return da
    End Function

    ''' <summary>
    ''' Loads the report column layout for one project and journal type, and saves edits to it back
    ''' to column_interface.
    ''' </summary>
    Function CreateAdapterCommands_ReportColumnInterface() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' The IF picks a display name: when short_name is NULL or empty, the full gl4_name is
        ' used, else short_name. For example, short_name '' with gl4_name 'Cash on Hand' yields
        ' 'Cash on Hand'. Ordering by id keeps columns in the order they were created.
        da.SelectCommand = New MySqlCommand("SELECT ci.idcolumn_interface, ci.idjournal_type, ci.idproject, ci.idgl4, g.gl4_code, " _
        & "IF(isnull(g.short_name) or g.short_name='' ,g.gl4_name,g.short_name) as gl4_name, ci.debit, " _
        & "ci.check_num, ci.third_level, ci.idgl3, " _
        & "g3.gl3_code_level, g3.gl3_name, " _
        & "ci.loan, ci.heading " _
        & "FROM column_interface ci " _
        & "LEFT JOIN gl4 g ON ci.idgl4=g.idgl4 " _
        & "LEFT JOIN gl3 g3 ON ci.idgl3=g3.idgl3 " _
        & "WHERE ci.idproject=@idproject AND ci.idjournal_type=@idjournal_type " _
        & "ORDER BY idcolumn_interface", myConn)
        ' Source columns on select parameters play no part in Fill, so the caller must set Value
        ' on @idproject and @idjournal_type before filling.
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.SelectCommand.Parameters.Add("@idjournal_type", MySqlDbType.Int16, 2, "idjournal_type")


        ' Both idgl4 and idgl3 are written on every insert. A row may leave either one DBNull, and
        ' the LEFT JOINs in the select still return such a row.
        da.InsertCommand = New MySqlCommand("INSERT INTO column_interface SET idproject=@idproject, idjournal_type=@idjournal_type, idgl4=@idgl4, idgl3=@idgl3, debit=@debit, check_num=@check_num, third_level=@third_level, loan=@loan, heading=@heading", myConn)
        da.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.InsertCommand.Parameters.Add("@idjournal_type", MySqlDbType.Int16, 2, "idjournal_type")
        da.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        da.InsertCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        ' The four Bit flags are each one bit wide, so row values are expected to be 0/1 or
        ' Boolean.
        da.InsertCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")
        da.InsertCommand.Parameters.Add("@check_num", MySqlDbType.Bit, 1, "check_num")
        da.InsertCommand.Parameters.Add("@third_level", MySqlDbType.Bit, 1, "third_level")
        da.InsertCommand.Parameters.Add("@loan", MySqlDbType.Bit, 1, "loan")
        da.InsertCommand.Parameters.Add("@heading", MySqlDbType.String, 45, "heading")

        ' The computed gl4_name, gl4_code and gl3 name columns come from joins and are not written
        ' back. Only the columns in this SET list persist.
        da.UpdateCommand = New MySqlCommand("UPDATE column_interface SET idproject=@idproject, idjournal_type=@idjournal_type, idgl4=@idgl4, idgl3=@idgl3, debit=@debit, check_num=@check_num, third_level=@third_level, loan=@loan, heading=@heading WHERE idcolumn_interface=@idcolumn_interface", myConn)
        da.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@idcolumn_interface", MySqlDbType.Int16, 2, "idcolumn_interface")
        da.UpdateCommand.Parameters.Add("@idjournal_type", MySqlDbType.Int16, 2, "idjournal_type")
        da.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        da.UpdateCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        da.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")
        da.UpdateCommand.Parameters.Add("@check_num", MySqlDbType.Bit, 1, "check_num")
        da.UpdateCommand.Parameters.Add("@third_level", MySqlDbType.Bit, 1, "third_level")
        da.UpdateCommand.Parameters.Add("@loan", MySqlDbType.Bit, 1, "loan")
        da.UpdateCommand.Parameters.Add("@heading", MySqlDbType.String, 45, "heading")

        da.DeleteCommand = New MySqlCommand("DELETE FROM column_interface WHERE idcolumn_interface=@idcolumn_interface", myConn)
        da.DeleteCommand.Parameters.Add("@idcolumn_interface", MySqlDbType.Int16, 2, "idcolumn_interface")

        Return da
    End Function
    ''' <summary>
    ''' Same pattern as the detailed column layout but at the gl3 level, stored in
    ''' column_interface_sum with only a debit flag per column.
    ''' </summary>
    Function CreateAdapterCommands_ReportColumnInterfaceSummarized() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        da.SelectCommand = New MySqlCommand("SELECT ci.idcolumn_interface_sum, ci.idjournal_type, ci.idproject, ci.idgl3, " _
        & "g.gl3_code_level, g.gl3_name, " _
        & "ci.debit " _
        & "FROM column_interface_sum ci " _
        & "LEFT JOIN gl3 g ON ci.idgl3=g.idgl3 " _
        & "WHERE ci.idproject=@idproject AND ci.idjournal_type=@idjournal_type " _
        & "ORDER BY idcolumn_interface_sum", myConn)
        ' As with the detailed adapter, these parameter values must be set by the caller before
        ' Fill.
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.SelectCommand.Parameters.Add("@idjournal_type", MySqlDbType.Int16, 2, "idjournal_type")

        da.InsertCommand = New MySqlCommand("INSERT INTO column_interface_sum SET idproject=@idproject, idjournal_type=@idjournal_type, idgl3=@idgl3, debit=@debit ", myConn)
        da.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.InsertCommand.Parameters.Add("@idjournal_type", MySqlDbType.Int16, 2, "idjournal_type")
        da.InsertCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        da.InsertCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")

        ' The key @idcolumn_interface_sum limits the update to one row; idproject and
        ' idjournal_type are rewritten from the row as well.
        da.UpdateCommand = New MySqlCommand("UPDATE column_interface_sum SET idproject=@idproject, idjournal_type=@idjournal_type, idgl3=@idgl3, debit=@debit WHERE idcolumn_interface_sum=@idcolumn_interface_sum", myConn)
        da.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@idcolumn_interface_sum", MySqlDbType.Int16, 2, "idcolumn_interface_sum")
        da.UpdateCommand.Parameters.Add("@idjournal_type", MySqlDbType.Int16, 2, "idjournal_type")
        da.UpdateCommand.Parameters.Add("@idgl3", MySqlDbType.Int16, 2, "idgl3")
        da.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Bit, 1, "debit")

        da.DeleteCommand = New MySqlCommand("DELETE FROM column_interface_sum WHERE idcolumn_interface_sum=@idcolumn_interface_sum", myConn)
        da.DeleteCommand.Parameters.Add("@idcolumn_interface_sum", MySqlDbType.Int16, 2, "idcolumn_interface_sum")

        Return da
    End Function

    ''' <summary>
    ''' Adds one link row tying a transaction to a collector. It does not check for an existing
    ''' link, so calling it twice for the same pair inserts two rows unless a table constraint
    ''' rejects the second.
    ''' </summary>
    Sub TranCollectorAdd(ByVal idtran As String, ByVal idcollector As String)

        Dim cmd As New MySqlCommand

        Try
            With cmd
                .Connection = myConn
                .CommandText = "INSERT INTO tran_collector SET idtran=@idtran, idcollector=@idcollector"
                ' AddWithValue sends the strings as text parameters, and MySQL converts them when
                ' comparing or storing into the columns.
                .Parameters.AddWithValue("@idtran", idtran)
                .Parameters.AddWithValue("@idcollector", idcollector)

                .ExecuteNonQuery()
            End With
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Upserts the loan link for a transaction detail. It selects any existing row for idtrandet,
    ''' then updates that row's idloan or inserts a new row, so each detail holds at most one loan
    ''' link through this path.
    ''' </summary>
    Sub TrandetLoanAdd(ByVal idtrandet As String, ByVal idloan As String)

        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim sComp As String

        Try
            With cmd
                .Connection = myConn
                .CommandText = "SELECT idtrandet FROM trandet_loan WHERE idtrandet=@idtrandet"
                .Parameters.AddWithValue("@idtrandet", idtrandet)
                ' @idloan is unused by the SELECT but is added now because the same command
                ' object, with its parameters, is reused below for the UPDATE or INSERT.
                .Parameters.AddWithValue("@idloan", idloan)
                da.SelectCommand = cmd
                ' Fill opens and closes myConn itself if it is closed, but the ExecuteNonQuery
                ' calls that follow need it already open.
                da.Fill(dt)

                If dt.Rows.Count > 0 Then
                    ' The column value is converted to a string implicitly for the comparison with
                    ' the argument.
                    sComp = dt.Rows(0).Item("idtrandet")
                    ' The update runs only when the text forms match exactly. For example,
                    ' argument "42" against stored 42 updates, but "042" matches row 42 in SQL and
                    ' fails this string test, so nothing is written.
                    If sComp = idtrandet Then
                        .CommandText = "UPDATE trandet_loan SET idloan=@idloan WHERE idtrandet=@idtrandet"
                        .ExecuteNonQuery()
                    End If
                Else
                    ' No existing link was found, so a new row is created with both parameters
                    ' already on the command.
                    .CommandText = "INSERT INTO trandet_loan SET idtrandet=@idtrandet, idloan=@idloan"
                    .ExecuteNonQuery()
                End If

            End With
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same select-then-update-or-insert flow as TrandetLoanAdd, linking a transaction detail to an
    ''' account register entry instead of a loan.
    ''' </summary>
    Sub TrandetAccountAdd(ByVal idtrandet As String, ByVal idaccount_register As String)

        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim sComp As String


        Try
            With cmd
                .Connection = myConn
                .CommandText = "SELECT idtrandet FROM trandet_account WHERE idtrandet=@idtrandet"
                .Parameters.AddWithValue("@idtrandet", idtrandet)
                ' Added ahead of time so the reused command carries it into the UPDATE or INSERT
                ' below.
                .Parameters.AddWithValue("@idaccount_register", idaccount_register)

                da.SelectCommand = cmd
                da.Fill(dt)

                If dt.Rows.Count > 0 Then
                    sComp = dt.Rows(0).Item("idtrandet")
                    ' Exact string comparison, as in TrandetLoanAdd; a mismatch in text form skips
                    ' the update and also skips the insert.
                    If sComp = idtrandet Then
                        .CommandText = "UPDATE trandet_account SET idaccount_register=@idaccount_register WHERE idtrandet=@idtrandet"
                        .ExecuteNonQuery()
                    End If
                Else
                    .CommandText = "INSERT INTO trandet_account SET idtrandet=@idtrandet, idaccount_register=@idaccount_register"
                    .ExecuteNonQuery()
                End If

            End With
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Removes every account link for the given transaction detail. Deleting when none exists
    ''' affects zero rows and raises no error.
    ''' </summary>
    Sub TrandetAccountDelete(ByVal idtrandet As String)

        Dim cmd As New MySqlCommand
        Try
            With cmd
                .Connection = myConn
                .CommandText = "DELETE FROM trandet_account WHERE idtrandet=@idtrandet"
                .Parameters.AddWithValue("@idtrandet", idtrandet)
                .ExecuteNonQuery()
            End With
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Removes every loan link for the given transaction detail; zero matching rows is not an
    ''' error.
    ''' </summary>
    Sub TrandetLoanDelete(ByVal idtrandet As String)

        Dim cmd As New MySqlCommand
        Try
            With cmd
                .Connection = myConn
                .CommandText = "DELETE FROM trandet_loan WHERE idtrandet=@idtrandet"
                .Parameters.AddWithValue("@idtrandet", idtrandet)
                .ExecuteNonQuery()
            End With
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Clears the used flag on one document number so it can be offered again. Paired with
    ''' DocumentUsed, which sets the same flag to '1'.
    ''' </summary>
    Sub DocumentUnUsed(ByVal iddoc_num As String)

        Dim cmd As New MySqlCommand 'SQL QUERY EXECUTION
        Try
            With cmd
                .Connection = myConn
                .CommandText = "UPDATE doc_num SET used='0' WHERE iddoc_num=@iddoc_num"
                .Parameters.AddWithValue("@iddoc_num", iddoc_num)
                .ExecuteNonQuery()
            End With
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Marks one document number as used. If iddoc_num matches no row, nothing changes and no error
    ''' is shown.
    ''' </summary>
    Sub DocumentUsed(ByVal iddoc_num As String)

        Dim cmd As New MySqlCommand 'SQL QUERY EXECUTION
        Try
            With cmd
                .Connection = myConn
                .CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                .Parameters.AddWithValue("@iddoc_num", iddoc_num)
                .ExecuteNonQuery()
            End With
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the shared connection and then loads session data that depends on it. The order
    ''' matters: the user and customer lookups follow the Open call, so an Open failure skips them.
    ''' </summary>
    Sub LogIn()


        Try
            Dim sConn As String
            Dim da As New MySqlDataAdapter
            sConn = ""
            ' The password part of the connection string ends with the global gsPw, so LogIn must
            ' be called after gsPw is set.
            sConn = "server=localhost;User Id=admin;password=DB_PASSWORD_PLACEHOLDER" & gsPw & ";database=citrussldb"
            myConn.ConnectionString = sConn
            ' Open throws if myConn is already open, which lands in the Catch and shows the
            ' message.
            myConn.Open()


            ' The session takes the rights and user id of the user who logged in.
            GetUserInfo(gsUserLogin)
            ' The current project comes from saved application settings, not from the database.
            ProjectID = My.Settings.ProjectID
            gsCompanyName = GetCustomerInfo("company_name")


        Catch myerror As Exception
            MsgBox(myerror.Message)
            ' On any failure the method returns with ProjectID and gsCompanyName keeping whatever
            ' values they had before.
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Adapter for inventory transaction headers in itran, loading a single header chosen by
    ''' document type, project and document number, and writing header edits back.
    ''' </summary>
    Function CreateAdapterCommands_TranInventory() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' The joins add display columns (doc_num, doc_type, user_name, account_name), each DBNull
        ' when its foreign key has no match. These columns are read-only because no write command
        ' sets them.
        da.SelectCommand = New MySqlCommand("SELECT t.iditran, t.idproject, t.iddoc_num, d.doc_num, t.idusers, t.iddoc_type, t.doc_date, t.cancelled, t.posted, " _
        & "t.date_created, t.last_update, dt.doc_type, u.user_name, c.account_name, c.idclient, t.reference, t.tran_closed FROM itran t " _
        & "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " _
        & "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type " _
        & "LEFT JOIN users u ON t.idusers=u.idusers " _
        & "LEFT JOIN client c ON t.idclient=c.idclient " _
        & "WHERE t.iddoc_type=@iddoc_type AND t.idproject=@idproject AND t.iddoc_num=@iddoc_num", myConn)
        ' The three filter values must be assigned by the caller before Fill; a row is returned
        ' only when all three match.
        da.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")

        ' date_created comes from the DataTable row, so the caller must fill it before Update.
        ' last_update is not written here.
        da.InsertCommand = New MySqlCommand("INSERT INTO itran SET idproject=@idproject, iddoc_num=@iddoc_num ,idusers=@idusers ,iddoc_type=@iddoc_type ,doc_date=@doc_date ,cancelled=@cancelled ,posted=@posted ,idclient=@idclient ,reference=@reference,tran_closed=@tran_closed,date_created=@date_created", myConn)
        da.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.InsertCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        da.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        da.InsertCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        ' doc_date uses the Date type, so any time part of the row value is not kept.
        da.InsertCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 10, "doc_date")
        da.InsertCommand.Parameters.Add("@cancelled", MySqlDbType.Bit, 1, "cancelled")
        da.InsertCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        da.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        da.InsertCommand.Parameters.Add("@reference", MySqlDbType.VarString, 20, "reference")
        da.InsertCommand.Parameters.Add("@tran_closed", MySqlDbType.Bit, 1, "tran_closed")

        ' The update also rewrites date_created from the row, so a row whose date_created was
        ' changed or cleared in memory changes the stored creation date.
        da.UpdateCommand = New MySqlCommand("UPDATE itran SET idproject=@idproject, iddoc_num=@iddoc_num ,idusers=@idusers ,iddoc_type=@iddoc_type ,doc_date=@doc_date ,cancelled=@cancelled ,posted=@posted ,idclient=@idclient ,reference=@reference,tran_closed=@tran_closed,date_created=@date_created WHERE iditran=@iditran", myConn)
        da.UpdateCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")
        da.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        da.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        da.UpdateCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        da.UpdateCommand.Parameters.Add("@doc_date", MySqlDbType.Date, 10, "doc_date")
        da.UpdateCommand.Parameters.Add("@cancelled", MySqlDbType.Bit, 1, "cancelled")
        da.UpdateCommand.Parameters.Add("@posted", MySqlDbType.Bit, 1, "posted")
        da.UpdateCommand.Parameters.Add("@reference", MySqlDbType.VarString, 20, "reference")
        da.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        da.UpdateCommand.Parameters.Add("@tran_closed", MySqlDbType.Bit, 1, "tran_closed")

        ' Deletes only the header row by its key; related rows in other tables are not touched by
        ' this command.
        da.DeleteCommand = New MySqlCommand("DELETE FROM itran WHERE iditran=@iditran", myConn)
        da.DeleteCommand.Parameters.Add("@iditran", MySqlDbType.Int16, 2, "iditran")
        Return da
    End Function

End Module
