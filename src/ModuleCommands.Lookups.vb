' Builds MySqlDataAdapter objects on the shared connection myConn, one per table or lookup, so
' screens can fill DataTables and write edits back. The lookup functions set only a SelectCommand.
' The cluster, client image, bank, bank branch and company bank functions also set Insert, Update
' and Delete commands. Those commands take their parameter values from DataRow columns of the same
' name when the adapter's Update runs. Most Select parameters are left without values, so a caller
' must set them, for example Parameters("@idproject").Value and a LIKE pattern, before calling
' Fill. The cash account id and ProjectID are the exceptions: they are bound once, when the
' adapter is built.
Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

    Public Function CreateAdapterCommands_Cluster() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        myCommand.SelectCommand = New MySqlCommand("SELECT idcluster,idgroup_area,cluster,date_entered,closed,date_closed,idusers FROM cluster WHERE idgroup_area=@idgroup_area AND cluster like @cluster", myConn)
        myCommand.SelectCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")
        myCommand.SelectCommand.Parameters.Add("@cluster", MySqlDbType.VarChar, 25, "cluster")

        ' The INSERT text doesn't set idcluster, so the database assigns the new row's key. Every
        ' column named in the SET list is read from the row's column of the same name during
        ' Update.
        myCommand.InsertCommand = New MySqlCommand("INSERT INTO cluster SET idgroup_area=@idgroup_area,cluster=@cluster,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers", myConn)
        myCommand.InsertCommand.Parameters.Add("@idcluster", MySqlDbType.Int16, 2, "idcluster")
        myCommand.InsertCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")
        myCommand.InsertCommand.Parameters.Add("@cluster", MySqlDbType.VarChar, 25, "cluster")
        myCommand.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        ' UPDATE and DELETE find the row by idcluster alone. The DataTable must therefore carry
        ' the idcluster returned by the Select for an edit or delete to reach the right record. No
        ' other column is compared, so the edited row's values replace whatever is stored.
        myCommand.UpdateCommand = New MySqlCommand("UPDATE cluster SET idgroup_area=@idgroup_area,cluster=@cluster,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers WHERE idcluster=@idcluster", myConn)
        myCommand.UpdateCommand.Parameters.Add("@idcluster", MySqlDbType.Int16, 2, "idcluster")
        myCommand.UpdateCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int16, 2, "idgroup_area")
        myCommand.UpdateCommand.Parameters.Add("@cluster", MySqlDbType.VarChar, 25, "cluster")
        myCommand.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        myCommand.DeleteCommand = New MySqlCommand("DELETE FROM cluster WHERE idcluster=@idcluster", myConn)
        myCommand.DeleteCommand.Parameters.Add("@idcluster", MySqlDbType.Int16, 2, "idcluster")

        Return myCommand
    End Function
    Public Function CreateAdapterCommands_ClientImage() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT c.idclient_image,c.idclient,c.client_image,c.signature FROM client_image c WHERE c.idclient=@idclient ", myConn)
        myCommand.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        ' CommandTimeout is counted in seconds, so this Select may run for up to 50000 seconds
        ' before it times out.
        myCommand.SelectCommand.CommandTimeout = 50000

        myCommand.InsertCommand = New MySqlCommand("INSERT INTO client_image SET idclient=@idclient,client_image=@client_image,signature=@signature", myConn)
        myCommand.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        ' Image and signature go as MEDIUMBLOB parameters sized at 1000000, filled from the byte
        ' data held in the row's client_image and signature columns.
        myCommand.InsertCommand.Parameters.Add("@client_image", MySqlDbType.MediumBlob, 1000000, "client_image")
        myCommand.InsertCommand.Parameters.Add("@signature", MySqlDbType.MediumBlob, 1000000, "signature")

        ' Rows are keyed by idclient_image, and idclient is in the SET list. An Update can
        ' therefore move an image row to another client.
        myCommand.UpdateCommand = New MySqlCommand("UPDATE client_image SET idclient=@idclient,client_image=@client_image,signature=@signature WHERE idclient_image=@idclient_image", myConn)
        myCommand.UpdateCommand.Parameters.Add("@idclient_image", MySqlDbType.Int16, 2, "idclient_image")
        myCommand.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myCommand.UpdateCommand.Parameters.Add("@client_image", MySqlDbType.MediumBlob, 1000000, "client_image")
        myCommand.UpdateCommand.Parameters.Add("@signature", MySqlDbType.MediumBlob, 1000000, "signature")

        myCommand.DeleteCommand = New MySqlCommand("DELETE FROM client_image WHERE idclient_image=@idclient_image", myConn)
        myCommand.DeleteCommand.Parameters.Add("@idclient_image", MySqlDbType.Int16, 2, "idclient_image")

        Return myCommand
    End Function
    Public Function CreateAdapterCommands_ProductSelect() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT p.idproduct, p.product_code, p.product, um.unit_abbrev, p.selling_price FROM product p LEFT JOIN unit_measure um ON p.idunit_measure=um.idunit_measure WHERE idproject=@idproject AND (product_code like @product_code OR product like @product_code) ORDER BY product limit 20 ", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@product_code", MySqlDbType.VarChar, 10, "product_code")

        ' Only a SelectCommand is set here, and in the other lookup-only adapters. They can fill
        ' tables, but ADO.NET raises an error if Update is called on them with changed rows.
        Return myCommand
    End Function
    ''' <summary>
    ''' Account picker over gl4 for one project that leaves out the cash on hand account returned by
    ''' GetCashOnHand.
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        Dim cashInfo As GL_INFO
        Dim idgl4 As String
        ' GetCashOnHand runs now, while the adapter is built, and its idgl4 is bound as a fixed
        ' value. If the cash account changes later, only a newly built adapter excludes the new
        ' one.
        cashInfo = GetCashOnHand()
        idgl4 = cashInfo.idgl4
        ' Callers set @idproject and @gl4_code, and the one pattern is tested against both code
        ' and name. For example, "%rent%" finds accounts with "rent" in either field. Results sort
        ' by name.
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject AND (gl4_code like @gl4_code OR gl4_name like @gl4_code) AND idgl4 <> @cash_idgl4 ORDER BY gl4_name", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 10, "gl4_code")
        myCommand.SelectCommand.Parameters.AddWithValue("@cash_idgl4", idgl4)
        Return myCommand
    End Function
    ''' <summary>
    ''' Lookup over the gl4 accounts of one project, matching code, name or short_name. It also
    ''' returns the debit flag and sorts by code.
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect_All() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name,debit FROM gl4 WHERE idproject=@idproject AND (gl4_code like @gl4_code OR gl4_name like @gl4_code OR short_name like @gl4_code) ORDER BY gl4_code", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 10, "gl4_code")
        Return myCommand
    End Function
    ''' <summary>
    ''' Same search as CreateAdapterCommands_GLSelect_All, kept to rows with debit='1'. The credit
    ''' variant takes debit='0', so an account whose debit holds neither value appears only in the
    ''' unfiltered list.
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect_All_Debit() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name,debit FROM gl4 WHERE idproject=@idproject AND debit='1' AND (gl4_code like @gl4_code OR gl4_name like @gl4_code OR short_name like @gl4_code) ORDER BY gl4_code", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 10, "gl4_code")
        Return myCommand
    End Function
    ''' <summary>
    ''' Mirror of the debit lookup using debit='0'. Its parameters are set up the same way, so
    ''' callers fill either adapter with the same values.
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect_All_Credit() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name,debit FROM gl4 WHERE idproject=@idproject AND debit='0' AND (gl4_code like @gl4_code OR gl4_name like @gl4_code OR short_name like @gl4_code) ORDER BY gl4_code", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 10, "gl4_code")
        Return myCommand
    End Function
    Public Function CreateAdapterCommands_GLSelect_All_Third_level() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl3, gl3_code_level, gl3_name FROM gl3 WHERE (gl3_code_level like @gl3_code OR gl3_name like @gl3_code ) ORDER BY gl3_code", myConn)
        myCommand.SelectCommand.Parameters.Add("@gl3_code", MySqlDbType.VarChar, 10, "gl3_code")
        Return myCommand
    End Function
    ''' <summary>
    ''' Gl4 accounts flagged both subsidiary='1' and account='1' for one project, matched by code,
    ''' name or short name and sorted by code.
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect_Account() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' AND (gl4_code like @gl4_code OR gl4_name like @gl4_code OR short_name like @gl4_code) ORDER BY gl4_code", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 10, "gl4_code")
        Return myCommand
    End Function
    Public Function CreateAdapterCommands_GLSelect_Summarized() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl3, gl3_code_level, gl3_name FROM gl3 WHERE (gl3_code_level like @gl4_code OR gl3_name like @gl4_code) ORDER BY gl3_name", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 10, "gl4_code")
        Return myCommand
    End Function
    ''' <summary>
    ''' Same filter as CreateAdapterCommands_GLSelect_Account, but it also returns short_name and
    ''' sorts by gl4_name instead of gl4_code.
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect_AccountSubsidiary() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter
        myCommand.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name, short_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' AND (gl4_code like @gl4_code OR gl4_name like @gl4_code OR short_name like @gl4_code) ORDER BY gl4_name", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar, 10, "gl4_code")
        Return myCommand
    End Function
    ''' <summary>
    ''' Returns every payment mode. The Select has no parameters, so Fill can run as soon as this
    ''' returns.
    ''' </summary>
    Public Function CreateAdapterCommands_SelectModePayment() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        myCommand.SelectCommand = New MySqlCommand("SELECT idmodepayment, modepayment FROM modepayment ", myConn)
        Return myCommand
    End Function
    ''' <summary>
    ''' Full adapter for the bank master list. The Select matches on bankname only and has no closed
    ''' condition, so closed banks are listed too. Insert leaves idbank to the database, while
    ''' Update and Delete find the row by idbank.
    ''' </summary>
    Public Function CreateAdapterCommands_Bank() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        myCommand.SelectCommand = New MySqlCommand("SELECT idbank, bankname, date_entered, closed, date_closed, idusers FROM bank WHERE bankname like @bankname ", myConn)
        myCommand.SelectCommand.Parameters.Add("@bankname", MySqlDbType.VarChar, 25, "bankname")

        myCommand.InsertCommand = New MySqlCommand("INSERT INTO bank SET bankname=@bankname,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers", myConn)
        myCommand.InsertCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myCommand.InsertCommand.Parameters.Add("@bankname", MySqlDbType.VarChar, 25, "bankname")
        myCommand.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        myCommand.UpdateCommand = New MySqlCommand("UPDATE bank SET bankname=@bankname,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers WHERE idbank=@idbank", myConn)
        myCommand.UpdateCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myCommand.UpdateCommand.Parameters.Add("@bankname", MySqlDbType.VarChar, 25, "bankname")
        myCommand.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        myCommand.DeleteCommand = New MySqlCommand("DELETE FROM bank WHERE idbank=@idbank", myConn)
        myCommand.DeleteCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")

        Return myCommand
    End Function
    ''' <summary>
    ''' Adapter for the branches of one bank. The Select keeps only rows with closed='0', so a
    ''' branch saved as closed stays in the table but drops out of the list on the next Fill.
    ''' </summary>
    Public Function CreateAdapterCommands_BankBranch() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        myCommand.SelectCommand = New MySqlCommand("SELECT idbank_branch, idbank, branch, clearing_days, check_type, date_entered, closed, date_closed, idusers FROM bank_branch WHERE idbank=@idbank AND closed='0' AND branch like @branch ORDER BY branch", myConn)
        myCommand.SelectCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myCommand.SelectCommand.Parameters.Add("@branch", MySqlDbType.VarChar, 25, "branch")

        myCommand.InsertCommand = New MySqlCommand("INSERT INTO bank_branch SET idbank=@idbank,branch=@branch,clearing_days=@clearing_days,check_type=@check_type,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers", myConn)
        myCommand.InsertCommand.Parameters.Add("@idbank_branch", MySqlDbType.Int16, 2, "idbank_branch")
        myCommand.InsertCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myCommand.InsertCommand.Parameters.Add("@branch", MySqlDbType.VarChar, 25, "branch")
        myCommand.InsertCommand.Parameters.Add("@clearing_days", MySqlDbType.Int16, 1, "clearing_days")
        ' check_type is sent as a MySQL ENUM value, so the row's value must match one of that
        ' column's allowed values.
        myCommand.InsertCommand.Parameters.Add("@check_type", MySqlDbType.Enum, 1, "check_type")
        myCommand.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        ' Update rewrites every listed column from the edited row, closed and date_closed
        ' included, and finds the row by idbank_branch.
        myCommand.UpdateCommand = New MySqlCommand("UPDATE bank_branch SET idbank=@idbank,branch=@branch,clearing_days=@clearing_days,check_type=@check_type,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers WHERE idbank_branch=@idbank_branch", myConn)
        myCommand.UpdateCommand.Parameters.Add("@idbank_branch", MySqlDbType.Int16, 2, "idbank_branch")
        myCommand.UpdateCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myCommand.UpdateCommand.Parameters.Add("@branch", MySqlDbType.VarChar, 25, "branch")
        myCommand.UpdateCommand.Parameters.Add("@clearing_days", MySqlDbType.Int16, 1, "clearing_days")
        myCommand.UpdateCommand.Parameters.Add("@check_type", MySqlDbType.Enum, 1, "check_type")
        myCommand.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")


        myCommand.DeleteCommand = New MySqlCommand("DELETE FROM bank_branch WHERE idbank_branch=@idbank_branch", myConn)
        myCommand.DeleteCommand.Parameters.Add("@idbank_branch", MySqlDbType.Int16, 2, "idbank_branch")

        Return myCommand
    End Function
    ''' <summary>
    ''' Company bank accounts. Each bank_our row points at a gl4 account, and the bankname shown is
    ''' that account's gl4_name rather than a stored bank_our column.
    ''' </summary>
    Public Function CreateAdapterCommands_BankCompany() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        ' The WHERE tests g.gl4_name and g.idproject. Because of that, bank_our rows with no
        ' matching gl4 row are not returned even though the join is a LEFT JOIN. Closed accounts
        ' are filtered out as well.
        myCommand.SelectCommand = New MySqlCommand("SELECT b.idbank_our, b.idgl4, g.gl4_name as bankname, b.date_entered, b.closed, b.date_closed, b.idusers FROM bank_our b LEFT JOIN gl4 g ON b.idgl4=g.idgl4 WHERE g.gl4_name like @bankname AND b.closed='0' AND g.idproject=@project_id ORDER BY bankname", myConn)
        myCommand.SelectCommand.Parameters.Add("@bankname", MySqlDbType.VarChar, 25, "bankname")
        ' ProjectID is read once here and bound as a fixed value, so the adapter stays tied to the
        ' project current when it was built. Only @bankname has to be set before Fill.
        myCommand.SelectCommand.Parameters.AddWithValue("@project_id", ProjectID)

        ' Insert and Update write only idgl4 and the status columns. Editing bankname in a filled
        ' table therefore changes nothing in the database; to change the name, point idgl4 at
        ' another account or change the gl4 row.
        myCommand.InsertCommand = New MySqlCommand("INSERT INTO bank_our SET idgl4=@idgl4,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers", myConn)
        myCommand.InsertCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        myCommand.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        myCommand.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        myCommand.UpdateCommand = New MySqlCommand("UPDATE bank_our SET idgl4=@idgl4,date_entered=@date_entered,closed=@closed,date_closed=@date_closed,idusers=@idusers WHERE idbank_our=@idbank_our", myConn)
        myCommand.UpdateCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        myCommand.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        myCommand.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.Date, 10, "date_entered")
        myCommand.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.Date, 10, "date_closed")
        myCommand.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        myCommand.DeleteCommand = New MySqlCommand("DELETE FROM bank_our WHERE idbank_our=@idbank_our", myConn)
        myCommand.DeleteCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        Return myCommand
    End Function
    Public Function CreateAdapterCommands_BankCompanyEdit() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        myCommand.SelectCommand = New MySqlCommand("SELECT g.gl4_code, g.gl4_name as bankname, b.idbank_our, b.idgl4, b.date_entered, b.closed, b.date_closed, b.idusers FROM bank_our b LEFT JOIN gl4 g ON b.idgl4=g.idgl4 WHERE idproject=@idproject ORDER BY bankname", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")


        myCommand.InsertCommand = New MySqlCommand("INSERT INTO bank_our SET idgl4=@idgl4, date_entered=@date_entered, closed=@closed, date_closed=@date_closed, idusers=@idusers ", myConn)
        myCommand.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        ' Dates go as DATETIME parameters here, unlike the DATE parameters in
        ' CreateAdapterCommands_BankCompany. Any time part held in date_entered or date_closed is
        ' therefore passed to the server.
        myCommand.InsertCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        myCommand.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        myCommand.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")


        ' Update and Delete match only on idbank_our, the key the Select returns with each row.
        myCommand.UpdateCommand = New MySqlCommand("UPDATE bank_our SET idgl4=@idgl4, date_entered=@date_entered, closed=@closed, date_closed=@date_closed, idusers=@idusers WHERE idbank_our=@idbank_our", myConn)
        myCommand.UpdateCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        myCommand.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        myCommand.UpdateCommand.Parameters.Add("@date_entered", MySqlDbType.DateTime, 20, "date_entered")
        myCommand.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myCommand.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 20, "date_closed")
        myCommand.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        myCommand.DeleteCommand = New MySqlCommand("DELETE FROM bank_our WHERE idbank_our=@idbank_our", myConn)
        myCommand.DeleteCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")

        Return myCommand
    End Function
    ''' <summary>
    ''' Lookup of account registers for one project that are posted and not closed. Each row is
    ''' joined to client, gl4 and doc_num for display, matched on client code or account name,
    ''' sorted by account name and capped at 1000 rows.
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSelect() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        ' The IF shows the account's short_name and falls back to gl4_name when short_name is null
        ' or empty. For example, short_name '' with gl4_name 'Loans Receivable' gives 'Loans
        ' Receivable'. Because the WHERE tests c.client_code and c.account_name, registers without
        ' a matching client row are not returned.
        myCommand.SelectCommand = New MySqlCommand("SELECT d.doc_num, c.client_code, c.account_name, g.gl4_code, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, ar.idaccount_register, ar.idproject, ar.iddoc_num, ar.idgl4, ar.idclient, ar.sched_payment, ar.closed, ar.posted FROM account_register ar LEFT JOIN client c ON ar.idclient=c.idclient LEFT JOIN gl4 g ON ar.idgl4=g.idgl4 LEFT JOIN doc_num d ON ar.iddoc_num=d.iddoc_num WHERE ar.idproject=@idproject AND ar.posted='1' AND ar.closed='0' AND (c.client_code like @client_code OR c.account_name like @client_code) ORDER BY c.account_name limit 1000", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        ' The caller sets both values before Fill. The pattern must carry its own wildcards,
        ' because none are added here.
        myCommand.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar, 10, "client_code")
        Return myCommand
    End Function
    ''' <summary>
    ''' Same query as CreateAdapterCommands_AccountSelect with one more condition, g.withdrawal='1',
    ''' and a cap of 20 rows instead of 1000. Since that condition is on g, registers with no
    ''' matching gl4 row are left out.
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSelect_Withdrawal() As MySqlDataAdapter
        Dim myCommand As New MySqlDataAdapter

        myCommand.SelectCommand = New MySqlCommand("SELECT d.doc_num, c.client_code, c.account_name, g.gl4_code, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, ar.idaccount_register, ar.idproject, ar.iddoc_num, ar.idgl4, ar.idclient, ar.sched_payment, ar.closed, ar.posted FROM account_register ar LEFT JOIN client c ON ar.idclient=c.idclient LEFT JOIN gl4 g ON ar.idgl4=g.idgl4 LEFT JOIN doc_num d ON ar.iddoc_num=d.iddoc_num WHERE ar.idproject=@idproject AND ar.posted='1' AND ar.closed='0' AND g.withdrawal='1' AND (c.client_code like @client_code OR c.account_name like @client_code) ORDER BY c.account_name limit 20", myConn)
        myCommand.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myCommand.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar, 10, "client_code")
        Return myCommand
    End Function
End Module
