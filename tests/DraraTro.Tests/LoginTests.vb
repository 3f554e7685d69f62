''' <summary>
''' The start, the root install and the user login, through the main window and frmLogin.
''' </summary>
Public Class LoginTests
    ''' <summary>
    ''' Root's password after an install, and the same literal LoginToMainWindow sets; tests that
    ''' change root's password set it back to this one.
    ''' </summary>
    Private Const InstalledRoot As String = "ROOT_PASSWORD"

    ''' <summary>
    ''' Shows the dialog modelessly so a test can fill it and click OK itself, with no OnNextForm
    ''' timer; the server field comes from TestDb.Server.
    ''' </summary>
    Private Shared Function NewLogin(ByVal user As String, ByVal password As String) As frmLogin
        ' Closing myConn first lets the tests below check that a failed login leaves it closed
        ' rather than still open from Reset.
        If myConn.State <> ConnectionState.Closed Then myConn.Close()
        Dim login As New frmLogin
        login.Show()
        login.txtServer.Text = Server
        login.UsernameTextBox.Text = user
        login.PasswordTextBox.Text = password
        Return login
    End Function

    ''' <summary>
    ''' Opens its own connection to citrussldb, so myConn is not touched. A refused login or a
    ''' missing database raises MySqlException and gives False; other exceptions are not caught.
    ''' </summary>
    Private Shared Function CanConnect(ByVal user As String, ByVal password As String) As Boolean
        Using conn As New MySqlConnection(ConnectionString(user, password, "citrussldb"))
            Try
                conn.Open()
                Return True
            Catch ex As MySqlException
                Return False
            End Try
        End Using
    End Function

    <Fact>
    Public Sub Start_ShowsLogin_CancelSavesServerAndEnds()
        Dim main = DraraTro.My.MyProject.Forms.MDIParent1
        Dim seen As frmLogin = Nothing
        ' The login dialog opens while main.Show runs, so this timer must be started first or
        ' nothing would fill the dialog and press Cancel.
        OnNextForm(Of frmLogin)(Sub(f)
                                    seen = f
                                    f.txtServer.Text = "server-typed"
                                    f.Cancel.PerformClick()
                                End Sub)
        main.Show()
        ' Gives the cancel time to close the main window before its disposal is checked.
        Pump(1500)
        Assert.NotNull(seen)
        Assert.True(main.IsDisposed)
        ' The server typed in the dialog is saved to settings even though the login was cancelled.
        Assert.Equal("server-typed", DraraTro.My.MySettings.Default.Server)
    End Sub

    <Fact>
    Public Sub Start_AdminLoginOpensMainWindowForTheProject()
        Reset()
        ' Clearing ProjectID makes the check below show that the login itself loaded it from
        ' settings.
        ProjectID = Nothing
        Dim main = LoginToMainWindow()
        Try
            Assert.True(main.Visible)
            Assert.Equal("Login successful...", main.StatusInitial.Text)
            Assert.Equal(DraraTro.My.MySettings.Default.ProjectID, ProjectID)
            Assert.Equal(Server, DraraTro.My.MySettings.Default.Server)
            ' Exactly one row on the database Reset just made, so the login wrote its audit entry
            ' once.
            Assert.Equal(1L, Scalar("SELECT count(*) FROM audit_trail WHERE action='LOGIN' AND idusers=1"))
        Finally
            ' Closing disposes the default instance, and the next use of MDIParent1 gets a new
            ' one.
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Install_RootLoginMakesDatabaseAccountsAndRootPassword()
        ' Root starts with a password other than the installed one and citrussldb is gone, so the
        ' root login takes the install path and the test can see the install change root's
        ' password.
        SetRootPassword("first-root")
        RootSql("DROP DATABASE IF EXISTS citrussldb;")
        Dim login = NewLogin("root", "first-root")
        Dim texts = WithMsgBoxes(Sub() login.OK.PerformClick())
        ' The install ends the program with Application.Exit; its quit message is taken here.
        Pump()
        Assert.StartsWith("Database creation was successful.", texts.Single())
        Assert.True(CanConnect("root", InstalledRoot))
        ' Database passwords are the user's name with gsPw appended, the form Reset also grants to
        ' admin.
        Assert.True(CanConnect("admin", "admin" & gsPw))
        Assert.True(CanConnect("citrussystem", "citrus" & gsPw))
        Using conn As New MySqlConnection(ConnectionString("admin", "admin" & gsPw, "citrussldb"))
            conn.Open()
            Assert.Equal(1L, New MySqlCommand("SELECT count(*) FROM users WHERE user_login='admin' AND admin=1", conn).ExecuteScalar())
            Assert.Equal(0L, New MySqlCommand("SELECT count(*) FROM sys_variable WHERE variable_values<>''", conn).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub Install_FailedRestoreDropsTheDatabase()
        SetRootPassword(InstalledRoot)
        Dim script = IO.Path.Combine(DraraTro.My.MyProject.Application.Info.DirectoryPath, "citrussldb_blank.sql")
        ' Without the blank script the restore fails. The Finally block moves it back even when an
        ' assertion fails.
        IO.File.Move(script, script & ".away")
        Try
            Dim login = NewLogin("root", InstalledRoot)
            Dim texts = WithMsgBoxes(Sub() login.OK.PerformClick())
            Assert.StartsWith("Database creation FAILED.", texts.Single())
            ' None means the dialog stays open after the failure.
            Assert.Equal(DialogResult.None, login.DialogResult)
            Assert.False(CanConnect("admin", "admin" & gsPw))
            login.Close()
        Finally
            IO.File.Move(script & ".away", script)
        End Try
    End Sub

    <Fact>
    Public Sub Login_WrongPasswordOrUnknownUserStaysOnTheDialog()
        Reset()
        SetRootPassword(InstalledRoot)
        ' citrussystem gets the password form the install gives it. The login with the bare
        ' "citrus" still fails, but with a different message from the wrong admin password.
        RootSql("GRANT ALL PRIVILEGES ON *.* TO 'citrussystem'@'%' IDENTIFIED BY 'citrus" & gsPw & "'; FLUSH PRIVILEGES;")
        Dim login = NewLogin("admin", "wrong")
        ' This text is the one ErrorMessage gives for an authentication failure.
        Assert.Equal({"Connection failed. Invalid Username/Password."}, WithMsgBoxes(Sub() login.OK.PerformClick()))
        Assert.Equal(DialogResult.None, login.DialogResult)
        login.UsernameTextBox.Text = "citrussystem"
        login.PasswordTextBox.Text = "citrus"
        Assert.Equal({"Invalid User/Password."}, WithMsgBoxes(Sub() login.OK.PerformClick()))
        Assert.Equal(DialogResult.None, login.DialogResult)
        Assert.Equal(ConnectionState.Closed, myConn.State)
        login.Close()
    End Sub

    <Fact>
    Public Sub Login_GoesNoFurtherWhenRootIsNotTheInstalledOne()
        Reset()
        SetRootPassword("changed-root")
        Try
            Dim login = NewLogin("admin", "admin")
            Try
                login.OK.PerformClick()
            Catch ex As Exception
                ' The integrity path's WMI query is not implemented under Mono.
            End Try
            ' OK is ruled out instead of expecting None, because the click may throw partway
            ' through.
            Assert.NotEqual(DialogResult.OK, login.DialogResult)
            Assert.Equal(ConnectionState.Closed, myConn.State)
            login.Close()
        Finally
            ' The later logins need the installed password, so it is set back even if the test
            ' fails.
            SetRootPassword(InstalledRoot)
        End Try
    End Sub
End Class
