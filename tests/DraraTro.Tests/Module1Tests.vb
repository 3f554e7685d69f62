''' <summary>
''' Module1's look-up of the current project's cash account, and the GL look-up that leaves it out.
''' </summary>
Public Class Module1Tests
    <Fact>
    Public Sub GetCashOnHand_ReadsProjectVar_GLSelectLeavesTheAccountOut()
        Reset()
        Dim named = Exec("INSERT INTO gl4(idproject, gl4_code, gl4_name) VALUES(1, '1-01', 'Cash on Hand')")
        Dim cash = Exec("INSERT INTO gl4(idproject, gl4_code, gl4_name) VALUES(1, '1-02', 'Cash in Vault')")
        ' No row for the project, then a row with no account set: the empty GL_INFO.
        Exec("INSERT INTO project_var(idproject, cash_on_hand) VALUES(2, @p0)", cash)
        Assert.Equal(New GL_INFO, GetCashOnHand())
        Exec("INSERT INTO project_var(idproject) VALUES(1)")
        Assert.Equal(New GL_INFO, GetCashOnHand())

        Exec("UPDATE project_var SET cash_on_hand=@p0 WHERE idproject=1", cash)
        Dim info = GetCashOnHand()
        Assert.Equal({cash.ToString, "1-02", "Cash in Vault"}, {info.idgl4, info.gl4_code, info.gl4_name})
        Dim adapter = CreateAdapterCommands_GLSelect()
        adapter.SelectCommand.Parameters("@idproject").Value = 1
        adapter.SelectCommand.Parameters("@gl4_code").Value = "%"
        Dim accounts As New DataTable
        adapter.Fill(accounts)
        Assert.Equal({named.ToString}, accounts.Rows.Cast(Of DataRow).Select(Function(r) r("idgl4").ToString))
    End Sub
End Class
