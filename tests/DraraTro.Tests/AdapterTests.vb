''' <summary>
''' Every data adapter of ModuleCommands against the blank database.
''' </summary>
Public Class AdapterTests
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
        For Each method In GetType(ModuleCommands).GetMethods().Where(Function(m) m.Name.StartsWith("CreateAdapterCommands_"))
            Dim args = method.GetParameters().Select(Function(p) If(p.ParameterType Is GetType(Boolean), CObj(False), CObj(""))).ToArray()
            Dim adapter = CType(method.Invoke(Nothing, args), MySqlDataAdapter)
            Dim commands = {("select", adapter.SelectCommand), ("insert", adapter.InsertCommand), ("update", adapter.UpdateCommand), ("delete", adapter.DeleteCommand)}
            count += 1
            For Each c In commands.Where(Function(x) x.Item2 IsNot Nothing)
                Dim tr = myConn.BeginTransaction()
                Try
                    c.Item2.Transaction = tr
                    For Each p As MySqlParameter In c.Item2.Parameters
                        p.Value = SampleValue(p.MySqlDbType)
                    Next
                    If c.Item1 = "select" Then adapter.Fill(New DataTable) Else c.Item2.ExecuteNonQuery()
                Catch ex As Exception
                    failures.Add(method.Name & " " & c.Item1 & ": " & ex.Message)
                Finally
                    tr.Rollback()
                End Try
            Next
        Next
        Assert.True(count > 100, count.ToString)
        Assert.Empty(failures)
    End Sub
End Class
