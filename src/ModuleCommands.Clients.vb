Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

    ''' <summary>
    ''' Each source column named in the parameters must exist in the DataTable that the select
    ''' fills. Keep the select list, the insert and update SET lists and the parameter lists in step
    ''' when adding a field.
    ''' </summary>
    Public Function CreateAdapterCommands_Client_ALL() As MySqlDataAdapter
        ' Read-write adapter for the clients of one project. All four commands share myConn.
        ' @idproject in the select gets no value here, so the caller must set it before Fill. The
        ' LEFT JOIN keeps clients with no matching user, and their user_name comes back null.
        Dim da As New MySqlDataAdapter

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT c.idclient,c.idproject,c.client_code,c.account_name,c.client_category,c.head_account,c.employee_id,c.atm_number,c.lastname,c.firstname,c.midname,c.birthdate,c.gender,c.civilstatus,c.spousename,c.education,c.occupation,c.street,c.town,c.city,c.country,c.zipcode,c.businessname,c.businesstype,c.businessstreet,c.businesstown,c.businesscity,c.businesscountry,c.businesszipcode,c.businesstelephone,c.businessfax,c.telephonehome,c.mobilephone,c.email,c.withvehicle,c.exclude,c.idgroup_area,c.idcluster,c.idrank,c.idusers,c.membership,c.closed,c.date_created,c.last_update,c.idclient_category,c.idcivil_status,c.idgender,c.supplier, u.user_name, c.idclient_type,c.idclient_branch FROM client c LEFT JOIN users u ON c.idusers=u.idusers WHERE idproject=@idproject", myConn)
        ' Only clients of the project held in @idproject reach the DataTable. The WHERE clause
        ' names idproject with no table prefix, which MySQL resolves to c.idproject only while the
        ' joined users table has no column of that name. Adding one there would make the column
        ' ambiguous and the select would fail.
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        ' Define InsertCommand.
        da.InsertCommand = New MySqlCommand("INSERT INTO client SET idproject=@idproject,client_code=@client_code,account_name=@account_name,head_account=@head_account,employee_id=@employee_id,atm_number=@atm_number,lastname=@lastname,firstname=@firstname,midname=@midname,birthdate=@birthdate,spousename=@spousename,education=@education,occupation=@occupation,street=@street,town=@town,city=@city,country=@country,zipcode=@zipcode,businessname=@businessname,businesstype=@businesstype,businessstreet=@businessstreet,businesstown=@businesstown,businesscity=@businesscity,businesscountry=@businesscountry,businesszipcode=@businesszipcode,businesstelephone=@businesstelephone,businessfax=@businessfax,telephonehome=@telephonehome,mobilephone=@mobilephone,email=@email,withvehicle=@withvehicle,exclude=@exclude,idgroup_area=@idgroup_area,idcluster=@idcluster,idrank=@idrank,idusers=@idusers,membership=@membership,closed=@closed,date_created=@date_created,idclient_category=@idclient_category,idcivil_status=@idcivil_status,idgender=@idgender,supplier=@supplier,idclient_type=@idclient_type,idclient_branch=@idclient_branch", myConn)
        ' The insert leaves out idclient, so the key is left to the database and not taken from
        ' the row. client_category, last_update and user_name are read by the select but written
        ' by no command here.
        da.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        ' client_code is declared with size 10 and account_name with 60 in both the insert and the
        ' update list. These sizes are repeated rather than shared, so a change made in one list
        ' is not seen by the other.
        da.InsertCommand.Parameters.Add("@client_code", MySqlDbType.VarString, 10, "client_code")
        da.InsertCommand.Parameters.Add("@account_name", MySqlDbType.VarString, 60, "account_name")
        ' head_account is bound as a small integer, the same type as the id columns, so the row
        ' must hold a number or DBNull there and not text.
        da.InsertCommand.Parameters.Add("@head_account", MySqlDbType.Int16, 2, "head_account")
        da.InsertCommand.Parameters.Add("@employee_id", MySqlDbType.VarString, 20, "employee_id")
        da.InsertCommand.Parameters.Add("@atm_number", MySqlDbType.VarString, 16, "atm_number")
        da.InsertCommand.Parameters.Add("@lastname", MySqlDbType.VarString, 30, "lastname")
        da.InsertCommand.Parameters.Add("@firstname", MySqlDbType.VarString, 30, "firstname")
        da.InsertCommand.Parameters.Add("@midname", MySqlDbType.VarString, 30, "midname")
        ' birthdate and membership use the Date type, while date_created further down uses
        ' Datetime. A DBNull in any of them goes to the table as NULL.
        da.InsertCommand.Parameters.Add("@birthdate", MySqlDbType.Date, 20, "birthdate")
        da.InsertCommand.Parameters.Add("@spousename", MySqlDbType.VarString, 45, "spousename")
        da.InsertCommand.Parameters.Add("@education", MySqlDbType.VarString, 30, "education")
        da.InsertCommand.Parameters.Add("@occupation", MySqlDbType.VarString, 30, "occupation")
        da.InsertCommand.Parameters.Add("@street", MySqlDbType.VarString, 30, "street")
        da.InsertCommand.Parameters.Add("@town", MySqlDbType.VarString, 30, "town")
        da.InsertCommand.Parameters.Add("@city", MySqlDbType.VarString, 30, "city")
        da.InsertCommand.Parameters.Add("@country", MySqlDbType.VarString, 30, "country")
        da.InsertCommand.Parameters.Add("@zipcode", MySqlDbType.VarString, 30, "zipcode")
        da.InsertCommand.Parameters.Add("@businessname", MySqlDbType.VarString, 30, "businessname")
        da.InsertCommand.Parameters.Add("@businesstype", MySqlDbType.VarString, 30, "businesstype")
        da.InsertCommand.Parameters.Add("@businessstreet", MySqlDbType.VarString, 30, "businessstreet")
        da.InsertCommand.Parameters.Add("@businesstown", MySqlDbType.VarString, 30, "businesstown")
        da.InsertCommand.Parameters.Add("@businesscity", MySqlDbType.VarString, 30, "businesscity")
        da.InsertCommand.Parameters.Add("@businesscountry", MySqlDbType.VarString, 30, "businesscountry")
        da.InsertCommand.Parameters.Add("@businesszipcode", MySqlDbType.VarString, 10, "businesszipcode")
        da.InsertCommand.Parameters.Add("@businesstelephone", MySqlDbType.VarString, 30, "businesstelephone")
        da.InsertCommand.Parameters.Add("@businessfax", MySqlDbType.VarString, 30, "businessfax")
        da.InsertCommand.Parameters.Add("@telephonehome", MySqlDbType.VarString, 30, "telephonehome")
        da.InsertCommand.Parameters.Add("@mobilephone", MySqlDbType.VarString, 30, "mobilephone")
        da.InsertCommand.Parameters.Add("@email", MySqlDbType.VarString, 30, "email")
        ' withvehicle, exclude, closed and supplier are single bits taken from the row. A DBNull
        ' in one of them is sent as NULL rather than as false.
        da.InsertCommand.Parameters.Add("@withvehicle", MySqlDbType.Bit, 1, "withvehicle")
        da.InsertCommand.Parameters.Add("@exclude", MySqlDbType.Bit, 1, "exclude")
        da.InsertCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")
        da.InsertCommand.Parameters.Add("@idcluster", MySqlDbType.Int16, 2, "idcluster")
        da.InsertCommand.Parameters.Add("@idrank", MySqlDbType.Int16, 2, "idrank")
        ' Only idusers is stored. The user_name shown by the select comes from the users join and
        ' is never written.
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        da.InsertCommand.Parameters.Add("@membership", MySqlDbType.Date, 20, "membership")
        da.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        ' date_created is taken from the row as it stands. Nothing in this adapter stamps the
        ' current time, so the code that adds a client row must set it before Update.
        da.InsertCommand.Parameters.Add("@date_created", MySqlDbType.Datetime, 20, "date_created")
        da.InsertCommand.Parameters.Add("@idclient_category", MySqlDbType.Int16, 2, "idclient_category")
        ' The select reads gender and civilstatus, but only idcivil_status and idgender are saved.
        ' Editing the text columns in a row therefore has no effect on the table.
        da.InsertCommand.Parameters.Add("@idcivil_status", MySqlDbType.Int16, 2, "idcivil_status")
        da.InsertCommand.Parameters.Add("@idgender", MySqlDbType.Int16, 2, "idgender")
        da.InsertCommand.Parameters.Add("@supplier", MySqlDbType.Bit, 1, "supplier")
        da.InsertCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")
        da.InsertCommand.Parameters.Add("@idclient_branch", MySqlDbType.Int16, 2, "idclient_branch")


        ' Define UpdateCommand.
        da.UpdateCommand = New MySqlCommand("UPDATE client SET idproject=@idproject,client_code=@client_code,account_name=@account_name,head_account=@head_account,employee_id=@employee_id,atm_number=@atm_number,lastname=@lastname,firstname=@firstname,midname=@midname,birthdate=@birthdate,spousename=@spousename,education=@education,occupation=@occupation,street=@street,town=@town,city=@city,country=@country,zipcode=@zipcode,businessname=@businessname,businesstype=@businesstype,businessstreet=@businessstreet,businesstown=@businesstown,businesscity=@businesscity,businesscountry=@businesscountry,businesszipcode=@businesszipcode,businesstelephone=@businesstelephone,businessfax=@businessfax,telephonehome=@telephonehome,mobilephone=@mobilephone,email=@email,withvehicle=@withvehicle,exclude=@exclude,idgroup_area=@idgroup_area,idcluster=@idcluster,idrank=@idrank,idusers=@idusers,membership=@membership,closed=@closed,date_created=@date_created,idclient_category=@idclient_category,idcivil_status=@idcivil_status,idgender=@idgender,supplier=@supplier, idclient_type=@idclient_type,idclient_branch=@idclient_branch WHERE idclient=@idclient", myConn)
        ' Rows are matched on idclient alone, and every other listed column is written from the
        ' row as it stands, including idproject and date_created. Connector/NET binds parameters
        ' by name, so @idclient coming first does not matter. When no row matches, ADO.NET raises
        ' a DBConcurrencyException for that row. The same applies to the delete below.
        da.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        ' Because idproject is written back, changing it in a loaded row moves the client to
        ' another project. The client then drops out of the next Fill for the old project.
        da.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.UpdateCommand.Parameters.Add("@client_code", MySqlDbType.VarString, 10, "client_code")
        da.UpdateCommand.Parameters.Add("@account_name", MySqlDbType.VarString, 60, "account_name")
        da.UpdateCommand.Parameters.Add("@head_account", MySqlDbType.Int16, 2, "head_account")
        da.UpdateCommand.Parameters.Add("@employee_id", MySqlDbType.VarString, 20, "employee_id")
        da.UpdateCommand.Parameters.Add("@atm_number", MySqlDbType.VarString, 16, "atm_number")
        da.UpdateCommand.Parameters.Add("@lastname", MySqlDbType.VarString, 30, "lastname")
        da.UpdateCommand.Parameters.Add("@firstname", MySqlDbType.VarString, 30, "firstname")
        da.UpdateCommand.Parameters.Add("@midname", MySqlDbType.VarString, 30, "midname")
        da.UpdateCommand.Parameters.Add("@birthdate", MySqlDbType.Date, 20, "birthdate")
        da.UpdateCommand.Parameters.Add("@spousename", MySqlDbType.VarString, 45, "spousename")
        da.UpdateCommand.Parameters.Add("@education", MySqlDbType.VarString, 30, "education")
        da.UpdateCommand.Parameters.Add("@occupation", MySqlDbType.VarString, 30, "occupation")
        da.UpdateCommand.Parameters.Add("@street", MySqlDbType.VarString, 30, "street")
        da.UpdateCommand.Parameters.Add("@town", MySqlDbType.VarString, 30, "town")
        da.UpdateCommand.Parameters.Add("@city", MySqlDbType.VarString, 30, "city")
        da.UpdateCommand.Parameters.Add("@country", MySqlDbType.VarString, 30, "country")
        da.UpdateCommand.Parameters.Add("@zipcode", MySqlDbType.VarString, 30, "zipcode")
        da.UpdateCommand.Parameters.Add("@businessname", MySqlDbType.VarString, 30, "businessname")
        da.UpdateCommand.Parameters.Add("@businesstype", MySqlDbType.VarString, 30, "businesstype")
        da.UpdateCommand.Parameters.Add("@businessstreet", MySqlDbType.VarString, 30, "businessstreet")
        da.UpdateCommand.Parameters.Add("@businesstown", MySqlDbType.VarString, 30, "businesstown")
        da.UpdateCommand.Parameters.Add("@businesscity", MySqlDbType.VarString, 30, "businesscity")
        da.UpdateCommand.Parameters.Add("@businesscountry", MySqlDbType.VarString, 30, "businesscountry")
        da.UpdateCommand.Parameters.Add("@businesszipcode", MySqlDbType.VarString, 10, "businesszipcode")
        da.UpdateCommand.Parameters.Add("@businesstelephone", MySqlDbType.VarString, 30, "businesstelephone")
        da.UpdateCommand.Parameters.Add("@businessfax", MySqlDbType.VarString, 30, "businessfax")
        da.UpdateCommand.Parameters.Add("@telephonehome", MySqlDbType.VarString, 30, "telephonehome")
        da.UpdateCommand.Parameters.Add("@mobilephone", MySqlDbType.VarString, 30, "mobilephone")
        da.UpdateCommand.Parameters.Add("@email", MySqlDbType.VarString, 30, "email")
        da.UpdateCommand.Parameters.Add("@withvehicle", MySqlDbType.Bit, 1, "withvehicle")
        da.UpdateCommand.Parameters.Add("@exclude", MySqlDbType.Bit, 1, "exclude")
        da.UpdateCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")
        da.UpdateCommand.Parameters.Add("@idcluster", MySqlDbType.Int16, 2, "idcluster")
        da.UpdateCommand.Parameters.Add("@idrank", MySqlDbType.Int16, 2, "idrank")
        ' Saving a new idusers does not refresh user_name in the DataTable. That column keeps the
        ' old name until the table is filled again.
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        da.UpdateCommand.Parameters.Add("@membership", MySqlDbType.Date, 20, "membership")
        da.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.Datetime, 20, "date_created")
        da.UpdateCommand.Parameters.Add("@idclient_category", MySqlDbType.Int16, 2, "idclient_category")
        da.UpdateCommand.Parameters.Add("@idcivil_status", MySqlDbType.Int16, 2, "idcivil_status")
        da.UpdateCommand.Parameters.Add("@idgender", MySqlDbType.Int16, 2, "idgender")
        da.UpdateCommand.Parameters.Add("@supplier", MySqlDbType.Bit, 1, "supplier")
        da.UpdateCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")
        da.UpdateCommand.Parameters.Add("@idclient_branch", MySqlDbType.Int16, 2, "idclient_branch")

        ' Define DeleteCommand.
        da.DeleteCommand = New MySqlCommand("DELETE FROM client WHERE idclient=@idclient", myConn)
        ' Only the key is compared, so a client row is deleted whatever its other columns now
        ' hold.
        da.DeleteCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")


        ' The adapter is returned with no table mappings, so Fill into a DataSet names the table
        ' "Table" unless the caller passes a name.
        Return da
    End Function
    ''' <summary>
    ''' Read-only list of a project's clients for picking one. The caller sets @idproject and
    ''' @client_code before Fill; @client_code is one LIKE pattern tested against both the code and
    ''' the name.
    ''' </summary>
    Public Function CreateAdapterCommands_ClientSelect() As MySqlDataAdapter
        ' Only a SelectCommand is set on this adapter, and it reads just three columns, so it
        ' serves for lookup and cannot save changes.
        Dim da As New MySqlDataAdapter

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT c.idclient,c.client_code,c.account_name FROM client c WHERE c.idproject=@idproject AND (c.client_code like @client_code OR c.account_name like @client_code) ORDER BY c.account_name", myConn)
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        ' Example: with @client_code set to "A%", rows whose code or account name starts with A
        ' are returned, sorted by account name. A value with no wildcard, such as "A100", matches
        ' only a code or name exactly equal to it. A client with both columns NULL never matches.
        da.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarString, 60, "client_code")

        Return da
    End Function
    Public Function CreateAdapterCommands_Client_BillingList(ByVal sort_by_code As Boolean, ByVal group_area_id As String, ByVal client_type_id As String, ByVal test_only As Boolean, ByVal test_client_code As String) As MySqlDataAdapter
        Dim da As New MySqlDataAdapter
        Dim condition_client_type As String
        ' Starts empty so that a skipped area filter adds nothing to the SQL text.
        Dim condition_group_area As String = ""
        ' VB compares a String with Nothing as if Nothing were "", so both Nothing and an empty
        ' string skip the group area filter. The same holds for client_type_id further down.
        If group_area_id <> Nothing Then
            ' The trailing space keeps this fragment apart from whatever follows it, such as the
            ' client type filter or ORDER BY.
            condition_group_area = "AND c.idgroup_area=@filter_group_area "
        End If
        Dim order_by As String = ""
        ' Exactly one of the two orderings is chosen. Both sort ascending, by code when
        ' sort_by_code is True and by account name otherwise.
        If sort_by_code Then
            order_by = "ORDER BY c.client_code ASC"
        Else
            order_by = "ORDER BY c.account_name ASC"
        End If
        ' Stays empty unless a client type is given, in the same way as the area filter above.
        condition_client_type = ""
        If client_type_id <> Nothing Then
            condition_client_type = "AND c.idclient_type=@filter_client_type "
        End If
        ' Stays empty unless test_only is set, so a normal run lists every client of the project
        ' that passes the other filters.
        Dim condition_test_client As String = ""
        ' With test_only set, only rows whose client_code equals test_client_code are listed, on
        ' top of any area and type filters.
        If test_only Then
            ' client_code has no prefix here. With only the client table in FROM, it can mean only
            ' c.client_code.
            condition_test_client = "AND client_code=@filter_client_code "
        End If

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT c.idclient,c.idproject,c.client_code,c.account_name, c.employee_id FROM client c WHERE idproject=@idproject " & condition_test_client & condition_group_area & condition_client_type & order_by, myConn)
        ' @idproject gets no value here, so the caller sets it before Fill. The filter parameters
        ' below already carry their values.
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        ' These three tests must stay the same as the ones that built the SQL text. A parameter
        ' named in the text but not added here makes the query fail.
        If test_only Then
            ' test_client_code is compared with = and not with LIKE, so a % or _ in it is matched
            ' as a plain character.
            da.SelectCommand.Parameters.AddWithValue("@filter_client_code", test_client_code)
        End If
        If group_area_id <> Nothing Then
            ' AddWithValue takes its type from the .NET value, so group_area_id and client_type_id
            ' go to the server as strings. MySQL converts them when comparing with the numeric id
            ' columns, so "3" selects idgroup_area 3.
            da.SelectCommand.Parameters.AddWithValue("@filter_group_area", group_area_id)
        End If
        If client_type_id <> Nothing Then
            da.SelectCommand.Parameters.AddWithValue("@filter_client_type", client_type_id)
        End If

        ' Only a SelectCommand is set, so calling Update with changed rows raises an error for
        ' lack of an insert, update or delete command.
        Return da
    End Function
    Public Function CreateAdapterCommands_ClientType() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT idclient_type, client_type FROM client_type WHERE client_type like @client_type ", myConn)
        da.SelectCommand.Parameters.Add("@client_type", MySqlDbType.VarString, 20, "client_type")

        ' Define InsertCommand.
        da.InsertCommand = New MySqlCommand("INSERT INTO client_type SET client_type=@client_type", myConn)
        da.InsertCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")
        ' Only the name is written on insert. The new row's idclient_type is left to the table
        ' definition.
        da.InsertCommand.Parameters.Add("@client_type", MySqlDbType.VarString, 20, "client_type")

        ' Define UpdateCommand.
        da.UpdateCommand = New MySqlCommand("UPDATE client_type SET client_type=@client_type WHERE idclient_type=@idclient_type", myConn)
        ' Update writes only the name, matched on idclient_type. When no row matches, a
        ' DBConcurrencyException is raised.
        da.UpdateCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")
        ' Both update parameters read the row: the key picks the table row, and the name is
        ' replaced by the row's current text.
        da.UpdateCommand.Parameters.Add("@client_type", MySqlDbType.VarString, 20, "client_type")

        ' Define DeleteCommand.
        da.DeleteCommand = New MySqlCommand("DELETE FROM client_type WHERE idclient_type=@idclient_type", myConn)
        ' Deleting a type removes only the client_type row. Client rows that still hold its
        ' idclient_type are not changed by this command.
        da.DeleteCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")

        Return da
    End Function
    ''' <summary>
    ''' Adapter for the client category lookup, built the same way as the client type one but with
    ''' ORDER BY client_category, so the list comes back ordered by name.
    ''' </summary>
    Public Function CreateAdapterCommands_ClientCategory() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT idclient_category, client_category FROM client_category WHERE client_category like @client_category ORDER BY client_category", myConn)
        da.SelectCommand.Parameters.Add("@client_category", MySqlDbType.VarString, 20, "client_category")

        ' Define InsertCommand.
        da.InsertCommand = New MySqlCommand("INSERT INTO client_category SET client_category=@client_category", myConn)
        da.InsertCommand.Parameters.Add("@idclient_category", MySqlDbType.Int16, 2, "idclient_category")
        ' The key of a new category comes from the table definition, and only client_category is
        ' written.
        da.InsertCommand.Parameters.Add("@client_category", MySqlDbType.VarString, 20, "client_category")

        ' Define UpdateCommand.
        da.UpdateCommand = New MySqlCommand("UPDATE client_category SET client_category=@client_category WHERE idclient_category=@idclient_category", myConn)
        ' The key only locates the row and is never changed by this command.
        da.UpdateCommand.Parameters.Add("@idclient_category", MySqlDbType.Int16, 2, "idclient_category")
        da.UpdateCommand.Parameters.Add("@client_category", MySqlDbType.VarString, 20, "client_category")

        ' Define DeleteCommand.
        da.DeleteCommand = New MySqlCommand("DELETE FROM client_category WHERE idclient_category=@idclient_category", myConn)
        ' Client rows that point at a deleted category keep their idclient_category, because this
        ' command touches only the category table.
        da.DeleteCommand.Parameters.Add("@idclient_category", MySqlDbType.Int16, 2, "idclient_category")

        Return da
    End Function
    ''' <summary>
    ''' Adapter for the client branch lookup table, shaped like the type one. It has a LIKE filter
    ''' on client_branch and no ORDER BY, and its insert, update and delete write only the name and
    ''' match on idclient_branch.
    ''' </summary>
    Public Function CreateAdapterCommands_ClientBranch() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT idclient_branch, client_branch FROM client_branch WHERE client_branch like @client_branch ", myConn)
        da.SelectCommand.Parameters.Add("@client_branch", MySqlDbType.VarString, 20, "client_branch")

        ' Define InsertCommand.
        da.InsertCommand = New MySqlCommand("INSERT INTO client_branch SET client_branch=@client_branch", myConn)
        da.InsertCommand.Parameters.Add("@idclient_branch", MySqlDbType.Int16, 2, "idclient_branch")
        ' The name is the only value written. The idclient_branch of a new row is left to the
        ' table.
        da.InsertCommand.Parameters.Add("@client_branch", MySqlDbType.VarString, 20, "client_branch")

        ' Define UpdateCommand.
        da.UpdateCommand = New MySqlCommand("UPDATE client_branch SET client_branch=@client_branch WHERE idclient_branch=@idclient_branch", myConn)
        da.UpdateCommand.Parameters.Add("@idclient_branch", MySqlDbType.Int16, 2, "idclient_branch")
        da.UpdateCommand.Parameters.Add("@client_branch", MySqlDbType.VarString, 20, "client_branch")

        ' Define DeleteCommand.
        da.DeleteCommand = New MySqlCommand("DELETE FROM client_branch WHERE idclient_branch=@idclient_branch", myConn)
        ' Removes the branch row only. Clients that still carry its idclient_branch are not
        ' changed here.
        da.DeleteCommand.Parameters.Add("@idclient_branch", MySqlDbType.Int16, 2, "idclient_branch")

        Return da
    End Function
    Public Function CreateAdapterCommands_GroupArea() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT idgroup_area,group_area,date_entered,closed,date_closed,idusers FROM group_area WHERE group_area like @group_area", myConn)
        da.SelectCommand.Parameters.Add("@group_area", MySqlDbType.VarString, 25, "group_area")

        ' Define InsertCommand.
        da.InsertCommand = New MySqlCommand("INSERT INTO group_area SET group_area=@group_area,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers", myConn)
        da.InsertCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")
        da.InsertCommand.Parameters.Add("@group_area", MySqlDbType.VarString, 25, "group_area")
        ' date_entered, closed, date_closed and idusers are all taken from the row. Nothing here
        ' records who made the change or when, so the caller fills them in before Update.
        da.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        da.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        ' Define UpdateCommand.
        da.UpdateCommand = New MySqlCommand("UPDATE group_area SET group_area=@group_area,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers WHERE idgroup_area=@idgroup_area", myConn)
        ' Update writes the name, date_entered, closed, date_closed and idusers from the row each
        ' time, so clearing one of them in the row clears it in the table.
        da.UpdateCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")
        da.UpdateCommand.Parameters.Add("@group_area", MySqlDbType.VarString, 25, "group_area")
        da.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        da.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        ' Define DeleteCommand.
        da.DeleteCommand = New MySqlCommand("DELETE FROM group_area WHERE idgroup_area=@idgroup_area", myConn)
        ' Only the group_area row is removed. Clients whose idgroup_area points at it are not
        ' touched by this command.
        da.DeleteCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")

        Return da
    End Function
    ''' <summary>
    ''' Adapter for ranks, laid out like the area group adapter. It has a LIKE filter on the rank
    ''' name that the caller sets before Fill, returns closed ranks too, and keys insert, update and
    ''' delete on idrank.
    ''' </summary>
    Public Function CreateAdapterCommands_Rank() As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' Define SelectCommand.
        da.SelectCommand = New MySqlCommand("SELECT idrank,rank,date_entered,closed,date_closed,idusers FROM rank WHERE rank like @rank", myConn)
        da.SelectCommand.Parameters.Add("@rank", MySqlDbType.VarString, 25, "rank")

        ' Define InsertCommand.
        da.InsertCommand = New MySqlCommand("INSERT INTO rank SET rank=@rank,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers", myConn)
        da.InsertCommand.Parameters.Add("@idrank", MySqlDbType.Int16, 2, "idrank")
        ' The idrank of a new row is left to the table, and the other five columns come from the
        ' row.
        da.InsertCommand.Parameters.Add("@rank", MySqlDbType.VarString, 25, "rank")
        da.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        da.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        da.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        ' Define UpdateCommand.
        da.UpdateCommand = New MySqlCommand("UPDATE rank SET rank=@rank,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers WHERE idrank=@idrank", myConn)
        ' As with area groups, update writes all five columns from the row and matches on idrank
        ' alone.
        da.UpdateCommand.Parameters.Add("@idrank", MySqlDbType.Int16, 2, "idrank")
        da.UpdateCommand.Parameters.Add("@rank", MySqlDbType.VarString, 25, "rank")
        da.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        da.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        da.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        da.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")



        ' Define DeleteCommand.
        da.DeleteCommand = New MySqlCommand("DELETE FROM rank WHERE idrank=@idrank", myConn)
        ' Removes the rank only. Clients still holding its idrank are not changed here.
        da.DeleteCommand.Parameters.Add("@idrank", MySqlDbType.Int16, 2, "idrank")

        Return da
    End Function

    ''' <summary>
    ''' One client by @idclient, with the columns of CreateAdapterCommands_Client_ALL, written through
    ''' its insert, update and delete commands.
    ''' </summary>
    Public Function CreateAdapterCommands_Client() As MySqlDataAdapter
        ' Starts from the full client adapter, so the insert, update and delete commands, with all
        ' their parameters, are shared. Only the select is replaced below, and the select built by
        ' CreateAdapterCommands_Client_ALL is dropped.
        Dim da As MySqlDataAdapter = CreateAdapterCommands_Client_ALL()

        ' This column list has to stay identical to the one in CreateAdapterCommands_Client_ALL.
        ' Rows filled here are saved through that method's commands, and every parameter there
        ' needs its source column in the table.
        da.SelectCommand = New MySqlCommand("SELECT c.idclient,c.idproject,c.client_code,c.account_name,c.client_category,c.head_account,c.employee_id,c.atm_number,c.lastname,c.firstname,c.midname,c.birthdate,c.gender,c.civilstatus,c.spousename,c.education,c.occupation,c.street,c.town,c.city,c.country,c.zipcode,c.businessname,c.businesstype,c.businessstreet,c.businesstown,c.businesscity,c.businesscountry,c.businesszipcode,c.businesstelephone,c.businessfax,c.telephonehome,c.mobilephone,c.email,c.withvehicle,c.exclude,c.idgroup_area,c.idcluster,c.idrank,c.idusers,c.membership,c.closed,c.date_created,c.last_update,c.idclient_category,c.idcivil_status,c.idgender,c.supplier, u.user_name, c.idclient_type,c.idclient_branch FROM client c LEFT JOIN users u ON c.idusers=u.idusers WHERE c.idclient=@idclient", myConn)
        ' The caller sets @idclient before Fill. Unlike CreateAdapterCommands_Client_ALL, no
        ' project filter applies, so the client is found by idclient whatever project it belongs
        ' to.
        da.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")

        Return da
    End Function

End Module
