Imports MySql.Data.MySqlClient

Partial Module ModuleCommands

#Region "Command Generators"

    Public Function CreateAdapterCommands_AccountSchedule(ByVal modepayment_str As String) As MySqlDataAdapter
        Dim x As New MySqlDataAdapter

        x.SelectCommand = New MySqlCommand(
        "SELECT count(idaccount_register) as withaccount FROM account_register a " &
        "WHERE a.idproject=@idproject AND a.posted='1' AND a.closed='0' AND a.sched_payment >= '0' AND a.idclient=@idclient " & modepayment_str, myConn)

        x.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        x.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        Return x
    End Function

#End Region


End Module
