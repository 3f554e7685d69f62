''' <summary>
''' ModuleCommands.LogIn connects to localhost itself, so this test needs the default server (3306).
''' </summary>
Public Class ModuleCommandsLogInTests
    <Fact>
    Public Sub LogIn_OpensAsAdminAndSetsTheSessionOfTheUserWhoLoggedIn()
        Reset()
        Exec("UPDATE sys_variable SET variable_values='Rural Savings and Loans' WHERE variable_name='company_name'")
        Dim clerk = Exec("INSERT INTO users(user_login, user_name, admin) VALUES('clerk', 'Loans Clerk', 0)")
        RootSql("ALTER USER 'admin'@'%' IDENTIFIED BY 'DB_PASSWORD_PLACEHOLDER" & gsPw & "';")
        myConn.Close()
        gsUserLogin = "clerk"
        ProjectID = Nothing
        gsCompanyName = Nothing
        Assert.Empty(WithMsgBoxes(AddressOf LogIn))
        Assert.Equal(ConnectionState.Open, myConn.State)
        Assert.Equal("admin@%", Scalar("SELECT CURRENT_USER()"))
        Assert.Equal("citrussldb", myConn.Database)
        ' Reset left the administrator's values; the clerk has no admin rights.
        Assert.False(gbAdminStatus)
        Assert.Equal({clerk.ToString, DraraTro.My.MySettings.Default.ProjectID, "Rural Savings and Loans"}, {gsUserID, ProjectID, gsCompanyName})
    End Sub
End Class
