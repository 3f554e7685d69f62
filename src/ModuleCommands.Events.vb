' Builds the MySqlDataAdapter objects that the event, election, ballot, menu, post-dated check and
' loan screens use to read and write MySQL tables. Each function makes a new adapter on the shared
' connection myConn and fills in SELECT, and where the screen edits data, INSERT, UPDATE and
' DELETE commands. Parameters on the write commands are tied to source columns, so
' DataAdapter.Update takes each value from the DataRow it is saving. Parameters on the SELECT
' commands are also declared with source columns, but Fill does not read rows, so their Value must
' be set before Fill. The joined display columns, such as client_code, account_name and precinct,
' are read only; no write command sends them back.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Module ModuleCommands


    ''' <summary>
    ''' Attendance rows for one event at one precinct. The LEFT JOINs keep an attendance row even
    ''' when its client or precinct row is missing; those display columns then come back as NULL.
    ''' Writes touch only the three foreign keys, and updates and deletes find the row by
    ''' idevents_attendance.
    ''' </summary>
    Function CreateAdapterCommands_EventsAttendance() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Event from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT e.idevents_attendance,e.idevents,e.idevents_precinct,e.idclient, c.client_code, c.account_name, p.precinct FROM events_attendance e LEFT JOIN client c ON e.idclient=c.idclient LEFT JOIN events_precinct p ON e.idevents_precinct=p.idevents_precinct WHERE e.idevents=@idevents AND e.idevents_precinct=@idevents_precinct", myConn)
        ' Fill does not take these two values from any row, so both @idevents and
        ' @idevents_precinct must have a Value before Fill, or the WHERE clause compares against
        ' no value.
        myAdapter.SelectCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.SelectCommand.Parameters.Add("@idevents_precinct", MySqlDbType.Int16, 2, "idevents_precinct")

        ' Insert Event into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO events_attendance SET idevents=@idevents,idevents_precinct=@idevents_precinct,idclient=@idclient", myConn)
        myAdapter.InsertCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.InsertCommand.Parameters.Add("@idevents_precinct", MySqlDbType.Int16, 2, "idevents_precinct")
        myAdapter.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")

        ' Update Event in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE events_attendance SET idevents=@idevents,idevents_precinct=@idevents_precinct,idclient=@idclient WHERE idevents_attendance=@idevents_attendance", myConn)
        ' The connector binds parameters by name, so the key can come first here even though it is
        ' last in the SQL text.
        myAdapter.UpdateCommand.Parameters.Add("@idevents_attendance", MySqlDbType.Int16, 2, "idevents_attendance")
        myAdapter.UpdateCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_precinct", MySqlDbType.Int16, 2, "idevents_precinct")
        myAdapter.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")

        ' Delete Event from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM events_attendance WHERE idevents_attendance=@idevents_attendance", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idevents_attendance", MySqlDbType.Int16, 2, "idevents_attendance")

        Return myAdapter
    End Function

    Function CreateAdapterCommands_EventsRecord_Select() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Event from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents,events_desc,events_date FROM events WHERE events_desc LIKE @events_desc ORDER BY events_date DESC", myConn)
        myAdapter.SelectCommand.Parameters.Add("@events_desc", MySqlDbType.VarChar, 20, "events_desc")

        Return myAdapter
    End Function
    ''' <summary>
    ''' Precinct search for a picker, with the same LIKE rule as the event search, sorted by
    ''' precinct. It has only a SELECT command, so it can read rows but not save them.
    ''' </summary>
    Function CreateAdapterCommands_EventsPrecinct_Select() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Precinct from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents_precinct,precinct FROM events_precinct WHERE precinct LIKE @precinct ORDER BY precinct", myConn)
        myAdapter.SelectCommand.Parameters.Add("@precinct", MySqlDbType.VarChar, 20, "precinct")

        Return myAdapter
    End Function

    ''' <summary>
    ''' Candidate positions, editable as a whole table: the SELECT has no filter or order, so every
    ''' position is loaded. Updates and deletes find a row by idevents_candidate_position, and
    ''' inserts leave that key to the database.
    ''' </summary>
    Function CreateAdapterCommands_CandidatePosition() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Candidate Position from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents_candidate_position,candidate_position FROM events_candidate_position", myConn)

        ' Insert Candidate Position into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO events_candidate_position SET candidate_position=@candidate_position", myConn)
        myAdapter.InsertCommand.Parameters.Add("@candidate_position", MySqlDbType.VarChar, 45, "candidate_position")

        ' Update Candidate Position in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE events_candidate_position SET candidate_position=@candidate_position WHERE idevents_candidate_position=@idevents_candidate_position", myConn)
        myAdapter.UpdateCommand.Parameters.Add("@candidate_position", MySqlDbType.VarChar, 45, "candidate_position")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_candidate_position", MySqlDbType.Int16, 2, "idevents_candidate_position")

        ' Delete Candidate Position from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM events_candidate_position WHERE idevents_candidate_position=@idevents_candidate_position", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idevents_candidate_position", MySqlDbType.Int16, 2, "idevents_candidate_position")

        Return myAdapter
    End Function
    ''' <summary>
    ''' Candidates for one event, with client and position names joined in. Rows are sorted by
    ''' position name and then by client name, so candidates for the same position sit together.
    ''' Writes store only the event, client and position ids.
    ''' </summary>
    Function CreateAdapterCommands_Events_Election_Candidates() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Candidates from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT e.idevents_election_candidates,e.idevents,e.idclient, e.idevents_candidate_position, c.client_code, c.account_name, p.candidate_position FROM events_election_candidates e LEFT JOIN client c ON e.idclient=c.idclient LEFT JOIN events_candidate_position p ON e.idevents_candidate_position=p.idevents_candidate_position WHERE idevents=@idevents ORDER BY p.candidate_position, c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")

        ' Insert Candidate into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO events_election_candidates SET idevents=@idevents,idclient=@idclient,idevents_candidate_position=@idevents_candidate_position", myConn)
        myAdapter.InsertCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapter.InsertCommand.Parameters.Add("@idevents_candidate_position", MySqlDbType.Int16, 2, "idevents_candidate_position")

        ' Update Candidate in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE events_election_candidates SET idevents=@idevents,idclient=@idclient, idevents_candidate_position=@idevents_candidate_position WHERE idevents_election_candidates=@idevents_election_candidates", myConn)
        ' The WHERE key comes first here, but binding is by name, so the order of Add calls does
        ' not change which value goes where.
        myAdapter.UpdateCommand.Parameters.Add("@idevents_election_candidates", MySqlDbType.Int16, 2, "idevents_election_candidates")
        myAdapter.UpdateCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_candidate_position", MySqlDbType.Int16, 2, "idevents_candidate_position")

        ' Delete Candidate from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM events_election_candidates WHERE idevents_election_candidates=@idevents_election_candidates", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idevents_election_candidates", MySqlDbType.Int16, 2, "idevents_election_candidates")

        Return myAdapter
    End Function

    ''' <summary>
    ''' Builds exactly the same SELECT, INSERT, UPDATE and DELETE text and parameters as
    ''' CreateAdapterCommands_Events_Election_Candidates, but returns its own adapter object. A
    ''' change to one of the two functions does not carry over to the other.
    ''' </summary>
    Function CreateAdapterCommands_Events_Election_Ballot() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Candidates from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT e.idevents_election_candidates,e.idevents,e.idclient, e.idevents_candidate_position, c.client_code, c.account_name, p.candidate_position FROM events_election_candidates e LEFT JOIN client c ON e.idclient=c.idclient LEFT JOIN events_candidate_position p ON e.idevents_candidate_position=p.idevents_candidate_position WHERE idevents=@idevents ORDER BY p.candidate_position, c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")

        ' Insert Candidate into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO events_election_candidates SET idevents=@idevents,idclient=@idclient,idevents_candidate_position=@idevents_candidate_position", myConn)
        myAdapter.InsertCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapter.InsertCommand.Parameters.Add("@idevents_candidate_position", MySqlDbType.Int16, 2, "idevents_candidate_position")

        ' Update Candidate in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE events_election_candidates SET idevents=@idevents,idclient=@idclient, idevents_candidate_position=@idevents_candidate_position WHERE idevents_election_candidates=@idevents_election_candidates", myConn)
        myAdapter.UpdateCommand.Parameters.Add("@idevents_election_candidates", MySqlDbType.Int16, 2, "idevents_election_candidates")
        myAdapter.UpdateCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_candidate_position", MySqlDbType.Int16, 2, "idevents_candidate_position")

        ' Delete Candidate from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM events_election_candidates WHERE idevents_election_candidates=@idevents_election_candidates", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idevents_election_candidates", MySqlDbType.Int16, 2, "idevents_election_candidates")

        Return myAdapter
    End Function
    ''' <summary>
    ''' Precinct maintenance: loads every precinct with no filter or order and saves edits. The
    ''' precinct parameter here is declared with size 5, while the precinct search declares size 20.
    ''' </summary>
    Function CreateAdapterCommands_Precinct() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Precinct from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents_precinct,precinct FROM events_precinct", myConn)

        ' Insert Precinct into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO events_precinct SET precinct=@precinct", myConn)
        myAdapter.InsertCommand.Parameters.Add("@precinct", MySqlDbType.VarChar, 5, "precinct")

        ' Update Precinct in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE events_precinct SET precinct=@precinct WHERE idevents_precinct=@idevents_precinct", myConn)
        myAdapter.UpdateCommand.Parameters.Add("@precinct", MySqlDbType.VarChar, 5, "precinct")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_precinct", MySqlDbType.Int16, 2, "idevents_precinct")

        ' Delete Precinct from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM events_precinct WHERE idevents_precinct=@idevents_precinct", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idevents_precinct", MySqlDbType.Int16, 2, "idevents_precinct")


        Return myAdapter
    End Function
    Function CreateAdapterCommands_VotersSelect() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Attendance from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT e.idevents_attendance, c.client_code, c.account_name, p.precinct FROM events_attendance e LEFT JOIN client c ON e.idclient=c.idclient LEFT JOIN events_precinct p ON e.idevents_precinct=p.idevents_precinct WHERE (client_code like @client_code OR account_name like @client_code) ORDER BY account_name LIMIT 200", myConn)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar, 20, "client_code")

        Return myAdapter
    End Function
    ''' <summary>
    ''' One ballot header, found by idevents_ballot. Event details come from events, and the voter
    ''' is reached through the attendance row's idclient rather than from the ballot itself. The
    ''' document number comes from doc_num. Writes store only the three foreign keys on
    ''' events_ballot.
    ''' </summary>
    Function CreateAdapterCommands_Events_Ballot() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Ballot from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT b.idevents_ballot,b.idevents,b.idevents_attendance, b.iddoc_num, d.doc_num, e.events_desc, e.events_date, c.client_code, c.account_name FROM events_ballot b LEFT JOIN events e ON b.idevents=e.idevents LEFT JOIN events_attendance a ON b.idevents_attendance=a.idevents_attendance LEFT JOIN client c ON a.idclient=c.idclient LEFT JOIN doc_num d ON b.iddoc_num=d.iddoc_num WHERE b.idevents_ballot=@idevents_ballot", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int16, 2, "idevents_ballot")

        ' Insert Ballot into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO events_ballot SET idevents=@idevents,idevents_attendance=@idevents_attendance,iddoc_num=@iddoc_num", myConn)
        ' The ballot's own key is not inserted; it is assigned by the database, and
        ' CreateAdapterCommands_LastID can read it afterwards on the same connection.
        myAdapter.InsertCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.InsertCommand.Parameters.Add("@idevents_attendance", MySqlDbType.Int16, 2, "idevents_attendance")
        myAdapter.InsertCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")

        ' Update Ballot in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE events_ballot SET idevents=@idevents,idevents_attendance=@idevents_attendance, iddoc_num=@iddoc_num WHERE idevents_ballot=@idevents_ballot", myConn)
        myAdapter.UpdateCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int16, 2, "idevents_ballot")
        myAdapter.UpdateCommand.Parameters.Add("@idevents", MySqlDbType.Int16, 2, "idevents")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_attendance", MySqlDbType.Int16, 2, "idevents_attendance")
        myAdapter.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")

        ' Delete Ballot from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM events_ballot WHERE idevents_ballot=@idevents_ballot", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int16, 2, "idevents_ballot")

        Return myAdapter
    End Function
    ''' <summary>
    ''' The candidate lines of one ballot. Each detail row joins to its election candidate and,
    ''' through that, to the client and position names, sorted like the candidate list. Writes store
    ''' the ballot id, the candidate id and the vote flag.
    ''' </summary>
    Function CreateAdapterCommands_Events_Ballot_Details() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Ballot from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT e.idballot_details,e.idevents_ballot,e.idevents_election_candidates, e.vote, c.client_code, c.account_name, p.candidate_position FROM events_ballot_details e LEFT JOIN events_election_candidates d ON e.idevents_election_candidates=d.idevents_election_candidates LEFT JOIN client c ON d.idclient=c.idclient LEFT JOIN events_candidate_position p ON d.idevents_candidate_position=p.idevents_candidate_position WHERE idevents_ballot=@idevents_ballot ORDER BY p.candidate_position, c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int16, 2, "idevents_ballot")

        ' Insert Ballot Detail into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO events_ballot_details SET idevents_ballot=@idevents_ballot,idevents_election_candidates=@idevents_election_candidates,vote=@vote", myConn)
        myAdapter.InsertCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int16, 2, "idevents_ballot")
        myAdapter.InsertCommand.Parameters.Add("@idevents_election_candidates", MySqlDbType.Int16, 2, "idevents_election_candidates")
        ' The vote is sent as a one-bit value, so the bound DataRow column holds one true/false
        ' choice per candidate line.
        myAdapter.InsertCommand.Parameters.Add("@vote", MySqlDbType.Bit, 1, "vote")

        ' Update Ballot Detail in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE events_ballot_details SET idevents_ballot=@idevents_ballot,idevents_election_candidates=@idevents_election_candidates, vote=@vote WHERE idballot_details=@idballot_details", myConn)
        myAdapter.UpdateCommand.Parameters.Add("@idballot_details", MySqlDbType.Int16, 2, "idballot_details")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int16, 2, "idevents_ballot")
        myAdapter.UpdateCommand.Parameters.Add("@idevents_election_candidates", MySqlDbType.Int16, 2, "idevents_election_candidates")
        myAdapter.UpdateCommand.Parameters.Add("@vote", MySqlDbType.Bit, 1, "vote")

        ' Delete Ballot Detail from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM events_ballot_details WHERE idballot_details=@idballot_details", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idballot_details", MySqlDbType.Int16, 2, "idballot_details")

        Return myAdapter
    End Function
    ''' <summary>
    ''' Menu options with only an UpdateCommand, and it changes only accessibility. Calling Update
    ''' on added or deleted rows fails because the adapter has no InsertCommand or DeleteCommand, so
    ''' the table can only have existing rows switched on or off.
    ''' </summary>
    Function CreateAdapterCommands_MenuOptions() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        ' Pull Menu Options from DB
        myAdapter.SelectCommand = New MySqlCommand("SELECT idmenu_options, menu_name, description, accessibility FROM menu_options", myConn)

        ' Update Menu Options in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE menu_options SET accessibility=@accessibility WHERE idmenu_options=@idmenu_options", myConn)
        myAdapter.UpdateCommand.Parameters.Add("@idmenu_options", MySqlDbType.Int16, 2, "idmenu_options")
        myAdapter.UpdateCommand.Parameters.Add("@accessibility", MySqlDbType.Bit, 1, "accessibility")

        Return myAdapter
    End Function

    ''' <summary>
    ''' Post-dated checks of posted, open loans in the current project. Each all_ flag set to True
    ''' means "do not filter on that field". Each flag set to False adds an equality test on client
    ''' type, loan type (idgl4), bank or check date. The same adapter also carries INSERT, UPDATE
    ''' and DELETE commands for pdc rows.
    ''' </summary>
    Function CreateAdapterCommands_BatchPayment(all_client_type As Boolean, all_loan_type As Boolean, all_bank As Boolean, all_date As Boolean) As MySqlDataAdapter
        Dim client_type = ""
        Dim loan_type = ""
        Dim bank = ""
        Dim date_str = ""
        Dim all = False
        Dim where_st = ""

        ' With every flag True, no extra clause is built and the unfiltered SELECT is used; it is
        ' the only branch that returns the difference column.
        If all_client_type = True And all_loan_type = True And all_bank = True And all_date = True Then all = True
        If all_client_type = False Then
            client_type = "c.idclient_type=@idclient_type "
        End If
        If all_loan_type = False Then
            loan_type = "l.idgl4=@idgl4 "
        End If
        If all_bank = False Then
            bank = "p.idbank=@idbank "
        End If
        If all_date = False Then
            date_str = "p.check_date=@check_date"
        End If

        If Not all = True Then
            ' Each clause that is present is followed by "AND " only when its own flag is False.
            ' So a joiner never follows a missing clause, and two ANDs never end up next to each
            ' other. A trailing "AND " can only appear when the date clause is absent. Example:
            ' client False, loan True, bank False, date True gives " AND
            ' c.idclient_type=@idclient_type AND p.idbank=@idbank AND ".
            where_st = " AND " & client_type & IIf(all_client_type = True, "", "AND ") & loan_type & IIf(all_loan_type = True, "", "AND ") & bank & IIf(all_bank = True, "", "AND ") & date_str

            ' Trims that trailing "AND ". In the example above, cutting the last 4 characters
            ' leaves " AND c.idclient_type=@idclient_type AND p.idbank=@idbank ", which fits after
            ' the fixed WHERE conditions. When the date filter is on, the string ends with the
            ' date clause and is left as it is.
            Dim right_str = Right(where_st, 4)
            If right_str = "AND " Then
                where_st = Left(where_st, Len(where_st) - 4)
            End If
        End If

        Dim myAdapter As New MySqlDataAdapter
        If all = True Then
            ' Pull PDCs from DB
            myAdapter.SelectCommand = New MySqlCommand("SELECT p.idloan, p.idpdc, p.idbank, p.pay_no, c.client_code, c.account_name, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, b.bankname, p.bank_account, p.check_date, p.check_number, p.check_amount, c.idclient_type, c.idclient, g.idgl4, l.diminishing, d.doc_num, p.principal, p.interest, p.service_fee, (p.principal+p.interest+p.service_fee) as total_amount,(p.check_amount-(p.principal+p.interest+p.service_fee)) as difference FROM pdc p LEFT JOIN bank b ON p.idbank=b.idbank LEFT JOIN loan l ON p.idloan=l.idloan LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN client c ON l.idclient=c.idclient WHERE l.posted='1' and l.closed='0' and l.idproject=@idproject_filter", myConn)
            ' ProjectID is given as the value now, so Fill limits the rows to that project without
            ' any further setup. It is read when the adapter is built, not when Fill runs.
            myAdapter.SelectCommand.Parameters.AddWithValue("@idproject_filter", ProjectID)
        Else
            ' Pull PDCs from DB
            myAdapter.SelectCommand = New MySqlCommand("SELECT p.idloan, p.idpdc, p.idbank, p.pay_no, c.client_code, c.account_name, IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, b.bankname, p.bank_account, p.check_date, p.check_number, p.check_amount, c.idclient_type, c.idclient, g.idgl4, l.diminishing, d.doc_num, p.principal, p.interest, p.service_fee, (p.principal+p.interest+p.service_fee) as total_amount FROM pdc p LEFT JOIN bank b ON p.idbank=b.idbank LEFT JOIN loan l ON p.idloan=l.idloan LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN client c ON l.idclient=c.idclient WHERE l.posted='1' and l.closed='0' and l.idproject=@idproject_filter " & where_st, myConn)
            myAdapter.SelectCommand.Parameters.AddWithValue("@idproject_filter", ProjectID)
            ' All four filter parameters are added whatever the flags are, so some may not appear
            ' in the SQL text. Only those whose flag is False need a Value before Fill.
            myAdapter.SelectCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
            myAdapter.SelectCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
            myAdapter.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
            myAdapter.SelectCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")
        End If
        ' Insert PDC into DB
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO pdc SET idloan=@idloan, idbank=@idbank, pay_no=@pay_no, bank_account=@bank_account, check_date=@check_date, check_number=@check_number, principal=@principal, interest=@interest, service_fee=@service_fee, check_amount=@check_amount ", myConn)
        myAdapter.InsertCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapter.InsertCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myAdapter.InsertCommand.Parameters.Add("@pay_no", MySqlDbType.Int16, 2, "pay_no")
        myAdapter.InsertCommand.Parameters.Add("@bank_account", MySqlDbType.VarChar, 45, "bank_account")
        myAdapter.InsertCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        myAdapter.InsertCommand.Parameters.Add("@check_number", MySqlDbType.VarChar, 45, "check_number")
        myAdapter.InsertCommand.Parameters.Add("@principal", MySqlDbType.Decimal, 14, "principal")
        myAdapter.InsertCommand.Parameters.Add("@interest", MySqlDbType.Decimal, 14, "interest")
        myAdapter.InsertCommand.Parameters.Add("@service_fee", MySqlDbType.Decimal, 14, "service_fee")
        myAdapter.InsertCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")

        ' Update PDC in DB
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE pdc SET idloan=@idloan, idbank=@idbank, pay_no=@pay_no, bank_account=@bank_account, check_date=@check_date, check_number=@check_number, principal=@principal, interest=@interest, service_fee=@service_fee, check_amount=@check_amount WHERE idpdc=@idpdc", myConn)
        ' Updates and deletes find a check by idpdc. For a row added with the INSERT above, that
        ' value comes from the database, not from the DataRow.
        myAdapter.UpdateCommand.Parameters.Add("@idpdc", MySqlDbType.Int16, 2, "idpdc")
        myAdapter.UpdateCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapter.UpdateCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myAdapter.UpdateCommand.Parameters.Add("@pay_no", MySqlDbType.Int16, 2, "pay_no")
        myAdapter.UpdateCommand.Parameters.Add("@bank_account", MySqlDbType.VarChar, 45, "bank_account")
        myAdapter.UpdateCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        myAdapter.UpdateCommand.Parameters.Add("@check_number", MySqlDbType.VarChar, 45, "check_number")
        myAdapter.UpdateCommand.Parameters.Add("@principal", MySqlDbType.Decimal, 14, "principal")
        myAdapter.UpdateCommand.Parameters.Add("@interest", MySqlDbType.Decimal, 14, "interest")
        myAdapter.UpdateCommand.Parameters.Add("@service_fee", MySqlDbType.Decimal, 14, "service_fee")
        myAdapter.UpdateCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")

        ' Delete PDC from DB
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM pdc WHERE idpdc=@idpdc", myConn)
        myAdapter.DeleteCommand.Parameters.Add("@idpdc", MySqlDbType.Int16, 2, "idpdc")

        Return myAdapter
    End Function

    ''' <summary>
    ''' Reads MySQL's LAST_INSERT_ID(), which is kept per connection and holds the first
    ''' auto-increment value made by the most recent INSERT on that connection. It gives the wanted
    ''' id only when it runs on myConn after the insert, with no other insert on that connection in
    ''' between. The value comes back as column nID.
    ''' </summary>
    Function CreateAdapterCommands_LastID() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        myAdapter.SelectCommand = New MySqlCommand("SELECT LAST_INSERT_ID() AS nID", myConn)

        Return myAdapter
    End Function

    Function CreateAdapterCommands_LoanPaymentSchedule(payroll_str As String, modepayment_str As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        myAdapter.SelectCommand = New MySqlCommand("SELECT count(l.idloan) as withloan FROM loan l WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient AND l.first_paydate <= @date_granted AND l.amortization > 0 " & payroll_str & modepayment_str, myConn)

        ' None of the three values is taken from a row during Fill, so @idproject, @idclient and
        ' @date_granted each need a Value first. The declared size 20 on the date parameter does
        ' not limit a date value.
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapter.SelectCommand.Parameters.Add("@date_granted", MySqlDbType.Date, 20, "date_granted")

        Return myAdapter
    End Function

End Module
