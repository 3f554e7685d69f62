Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

#Region "Command Generators"

    ''' <summary>
    ''' modepayment_str is appended as-is after the client test, so it must be empty or begin with
    ''' AND.
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSchedule(ByVal modepayment_str As String) As MySqlDataAdapter
        Dim da As New MySqlDataAdapter

        ' COUNT always yields one row; withaccount is 0 when no posted, open account matches.
        da.SelectCommand = New MySqlCommand(
        "SELECT count(idaccount_register) as withaccount FROM account_register a " &
        "WHERE a.idproject=@idproject AND a.posted='1' AND a.closed='0' AND a.sched_payment >= '0' AND a.idclient=@idclient " & modepayment_str, myConn)

        ' The caller sets both values before Fill; each must fit Int16.
        da.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        da.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        Return da
    End Function

#End Region


End Module
