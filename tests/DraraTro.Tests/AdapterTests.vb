''' <summary>
''' Every data adapter of ModuleCommands against the blank database.
''' </summary>
Public Class AdapterTests
    ''' <summary>
    ''' Gives one value per parameter type so that every command can run: text "7", dates today,
    ''' blobs a single byte, bits 1, and any other type the number 7.
    ''' </summary>
    Private Shared Function SampleValue(ByVal type As MySqlDbType) As Object
        Select Case type
            Case MySqlDbType.VarChar, MySqlDbType.VarString, MySqlDbType.String, MySqlDbType.Text, MySqlDbType.TinyText, MySqlDbType.MediumText, MySqlDbType.LongText
                Return "7"
            Case MySqlDbType.Date, MySqlDbType.DateTime, MySqlDbType.Timestamp, MySqlDbType.Newdate
                Return Date.Today
            Case MySqlDbType.Blob, MySqlDbType.TinyBlob, MySqlDbType.MediumBlob, MySqlDbType.LongBlob
                Return New Byte() {1}
            Case MySqlDbType.Bit
                Return 1
            Case Else
                Return 7
        End Select
    End Function

    <Fact>
    Public Sub Adapters_EveryCommandRunsOnTheBlankDatabase()
        Reset()
        Dim failures As New List(Of String)
        Dim count = 0
        ' Reflection finds every public factory with this prefix, so a new one is tested without
        ' changing this test.
        For Each method In GetType(ModuleCommands).GetMethods().Where(Function(m) m.Name.StartsWith("CreateAdapterCommands_"))
            ' Each Boolean parameter gets False and every other parameter an empty string.
            Dim args = method.GetParameters().Select(Function(p) If(p.ParameterType Is GetType(Boolean), CObj(False), CObj(""))).ToArray()
            Dim adapter = CType(method.Invoke(Nothing, args), MySqlDataAdapter)
            ' Pairs each command with a label for the failure message. Commands an adapter lacks
            ' are Nothing and are skipped below.
            Dim commands = {("select", adapter.SelectCommand), ("insert", adapter.InsertCommand), ("update", adapter.UpdateCommand), ("delete", adapter.DeleteCommand)}
            ' Counts adapters, not commands.
            count += 1
            For Each c In commands.Where(Function(x) x.Item2 IsNot Nothing)
                ' Each command runs in its own transaction, rolled back in Finally. So one
                ' command's inserts or deletes don't change what the next one sees, and a failing
                ' command doesn't end the loop.
                Dim tr = myConn.BeginTransaction()
                Try
                    ' The command carries the transaction so it runs inside it on the shared
                    ' connection.
                    c.Item2.Transaction = tr
                    For Each p As MySqlParameter In c.Item2.Parameters
                        p.Value = SampleValue(p.MySqlDbType)
                    Next
                    ' A select goes through Fill and the others through ExecuteNonQuery. Affecting
                    ' zero rows isn't a failure; only an exception is.
                    If c.Item1 = "select" Then adapter.Fill(New DataTable) Else c.Item2.ExecuteNonQuery()
                Catch ex As Exception
                    ' Failures are collected with the factory name and command label, so one run
                    ' reports all of them.
                    failures.Add(method.Name & " " & c.Item1 & ": " & ex.Message)
                Finally
                    tr.Rollback()
                End Try
            Next
        Next
        ' Guards the reflection filter: with no adapters found, the empty failure list below would
        ' pass on nothing.
        Assert.True(count > 100, count.ToString)
        Assert.Empty(failures)
    End Sub

    <Fact>
    Public Sub LoanAllClose_ClosingAListedLoanKeepsWhatTheListDoesNotShow()
        Reset()
        Dim idloan = Exec("INSERT INTO loan(idproject, loan_amount, principal, notes, loan_status, restructured, posted, released) VALUES(1, 5000, 4500, 'Salary loan', 'CURRENT', 1, 1, 1)")
        Dim adapter = CreateAdapterCommands_Loan_All_Close()
        adapter.SelectCommand.Parameters("@idproject").Value = 1
        Dim loans As New DataTable
        adapter.Fill(loans)
        ' Only closed changes; the assertion checks that principal, notes, loan_status and
        ' restructured come back as inserted.
        loans.Rows(0)("closed") = True
        adapter.Update(loans)
        Assert.Equal("1|4500.00|Salary loan|CURRENT|1", Scalar("SELECT CONCAT_WS('|', closed, principal, notes, loan_status, restructured) FROM loan WHERE idloan=@p0", idloan))
    End Sub

    <Fact>
    Public Sub TranDividendDetails_UpdatesAndDeletesRowsByTheirKey()
        Reset()
        Exec("INSERT INTO div_det(iddividend, dividend) VALUES(3, 100), (3, 200), (4, 300)")
        Dim adapter = CreateAdapterCommands_Tran_Dividend_Details()
        adapter.SelectCommand.Parameters("@iddividend").Value = 3
        Dim details As New DataTable
        ' The fill for dividend 3 holds its two rows, 100 and 200; the row of dividend 4 isn't
        ' loaded.
        adapter.Fill(details)
        details.Rows(0)("dividend") = 150
        details.Rows(1).Delete()
        ' Rows(0) goes from 100 to 150 and Rows(1), the 200, is deleted, leaving 150.00 and the
        ' untouched 300.00.
        adapter.Update(details)
        Assert.Equal("150.00,300.00", Scalar("SELECT GROUP_CONCAT(dividend ORDER BY iddiv_det) FROM div_det").ToString)
    End Sub

    <Fact>
    Public Sub CheckOut_SavingFetchedChequesKeepsTheirPayees()
        Reset()
        Dim idclient = Exec("INSERT INTO client(idproject, client_code, account_name) VALUES(1, 'C-0001', 'Dela Cruz, Juan')")
        ' Three cheques: a payee with a client, a payee with no client, and a client with no
        ' payee.
        Exec("INSERT INTO check_out(idtran, idclient, payee) VALUES(9, @p0, 'JDC Trading'), (9, NULL, 'City Water District'), (9, @p0, NULL)", idclient)
        Dim adapter = CreateAdapterCommands_Check_Out()
        adapter.SelectCommand.Parameters("@idtran").Value = 9
        Dim cheques As New DataTable
        adapter.Fill(cheques)
        For Each cheque As DataRow In cheques.Rows
            ' Only maker is changed, so any payee written by Update is the one the select
            ' returned.
            cheque("maker") = "Cashier"
        Next
        adapter.Update(cheques)
        ' A cheque with no payee of its own shows, and keeps, its client's name.
        Assert.Equal("JDC Trading|City Water District|Dela Cruz, Juan", Scalar("SELECT GROUP_CONCAT(payee ORDER BY idcheck_out SEPARATOR '|') FROM check_out").ToString)
    End Sub
End Class
