''' <summary>
''' ModuleCommands.LogIn connects to localhost itself, so this test needs the default server (3306).
''' </summary>
Public Class ModuleCommandsLogInTests
    <Fact>
    Public Sub LogIn_OpensAsAdminAndSetsTheSession()
        Reset()
        Exec("UPDATE sys_variable SET variable_values='Rural Savings and Loans' WHERE variable_name='company_name'")
        RootSql("ALTER USER 'admin'@'%' IDENTIFIED BY 'DB_PASSWORD_PLACEHOLDER" & gsPw & "';")
        myConn.Close()
        gbAdminStatus = False
        gsUserID = Nothing
        ProjectID = Nothing
        gsCompanyName = Nothing
        Assert.Empty(WithMsgBoxes(AddressOf LogIn))
        Assert.Equal(ConnectionState.Open, myConn.State)
        Assert.Equal("admin@%", Scalar("SELECT CURRENT_USER()"))
        Assert.Equal("citrussldb", myConn.Database)
        Assert.True(gbAdminStatus)
        Assert.Equal({"1", DraraTro.My.MySettings.Default.ProjectID, "Rural Savings and Loans"}, {gsUserID, ProjectID, gsCompanyName})
    End Sub
End Class
