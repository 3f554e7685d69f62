Imports MySql.Data.MySqlClient
Imports System.Management

Public Class frmLogin

    ''' <summary>
    ''' Handles three paths: a "root" login rebuilds the database and exits the program; any other
    ''' login must first pass CheckRoot; then the user is checked with GetUserInfo. On every
    ''' failure, DialogResult is set to None so the dialog stays open for another try.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim sqlCmd As New MySqlCommand
        Dim conString As String = ""
        MDIParent1.StatusInitial.Text = "Preparing user..."
        ' For normal logins, gsPw is appended to the typed password. For example, a user who types
        ' "admin" connects with "admin" followed by gsPw, which matches the password granted to
        ' admin during setup.
        conString = BuildConnectionString(txtServer.Text, UsernameTextBox.Text, PasswordTextBox.Text & gsPw, "citrussldb")
        myConn.ConnectionString = conString
        Try
            If UsernameTextBox.Text.ToUpper = "root".ToUpper Then
                ' The root path uses the typed password without gsPw and no default database, so
                ' it can connect before citrussldb exists.
                conString = BuildConnectionString(txtServer.Text, UsernameTextBox.Text, PasswordTextBox.Text, "")
                myConn.ConnectionString = conString
                myConn.Open()
                Me.Cursor = Cursors.WaitCursor
                OK.Enabled = False
                Cancel.Enabled = False
                Application.DoEvents()
                sqlCmd.Connection = myConn
                ' Each GRANT ... IDENTIFIED BY creates the account or resets its password. FLUSH
                ' PRIVILEGES then reloads the grant tables before the database is rebuilt.
                sqlCmd.CommandText = "GRANT ALL PRIVILEGES ON *.* TO 'admin'@'%' IDENTIFIED BY 'admin" & gsPw & "' WITH GRANT OPTION"
                sqlCmd.ExecuteNonQuery()
                sqlCmd.CommandText = "GRANT ALL PRIVILEGES ON *.* TO 'root'@'%' IDENTIFIED BY 'ROOT_PASSWORD' WITH GRANT OPTION"
                sqlCmd.ExecuteNonQuery()
                sqlCmd.CommandText = "GRANT ALL PRIVILEGES ON *.* TO 'citrussystem'@'%' IDENTIFIED BY 'citrus" & gsPw & "' WITH GRANT OPTION"
                sqlCmd.ExecuteNonQuery()
                sqlCmd.CommandText = "FLUSH PRIVILEGES"
                sqlCmd.ExecuteNonQuery()

                MDIParent1.StatusInitial.Text = "Creating database..."
                Application.DoEvents()
                ' Dropping the database first means a repeated setup always starts from an empty
                ' citrussldb, even if an earlier attempt left one behind.
                sqlCmd.CommandText = "DROP DATABASE IF EXISTS `citrussldb`;CREATE DATABASE `citrussldb` "
                sqlCmd.ExecuteNonQuery()
                MDIParent1.StatusInitial.Text = "Creating backup location..."
                Application.DoEvents()
                ' Only a True result continues setup. A False result drops the partly built
                ' database again, so no half-restored database is left behind.
                If RestoreBlankDatabase() = True Then
                    MDIParent1.StatusInitial.Text = "Creating system variables..."
                    Application.DoEvents()

                    ' Blanks every system variable value and empties the installation table, so
                    ' the restored database carries no earlier values or installation rows.
                    sqlCmd.CommandText = "UPDATE citrussldb.sys_variable SET variable_values=''"
                    sqlCmd.ExecuteNonQuery()
                    sqlCmd.CommandText = "truncate citrussldb.installation"
                    sqlCmd.ExecuteNonQuery()
                    ' Fixes the root password for local and remote hosts to the value CheckRoot
                    ' connects with. Later non-root logins depend on that check passing.
                    sqlCmd.CommandText = "SET PASSWORD FOR 'root'@'localhost' = PASSWORD('ROOT_PASSWORD')"
                    sqlCmd.ExecuteNonQuery()
                    sqlCmd.CommandText = "SET PASSWORD FOR 'root'@'%' = PASSWORD('ROOT_PASSWORD')"
                    sqlCmd.ExecuteNonQuery()
                    MsgBox("Database creation was successful." & vbCrLf & "Program will terminate now." & vbCrLf & "User Login as 'admin'" & vbCrLf & "Password = 'admin'.", MsgBoxStyle.Information)
                    ' Ends the program after setup. The user must restart and log in as admin.
                    Application.Exit()
                    Exit Sub
                Else
                    sqlCmd.CommandText = "DROP DATABASE IF EXISTS `citrussldb`"
                    sqlCmd.ExecuteNonQuery()
                    myConn.Close()
                    Me.Cursor = Cursors.Default
                    Application.DoEvents()
                    MsgBox("Database creation FAILED." & vbCrLf & "Please try again.", MsgBoxStyle.Critical, "Database Installation")
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            MDIParent1.StatusInitial.Text = "Opening connection..."
            Application.DoEvents()
            ' A non-root login goes on only if CheckRoot can connect as root. Otherwise, machine
            ' and customer details are sent to a web page and the login stops.
            If CheckRoot() = False Then
                Dim moSearcher As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
                Dim moReturnDateTime As DateTime
                Dim sProductCode As String, sClientCode As String, sComputerName As String, sComputerID As String
                Dim sCompanyName As String
                ' If the query returns several objects, the last InstallDate is kept. If it
                ' returns none, the date stays at DateTime's default value.
                For Each mo As ManagementObject In moSearcher.Get
                    moReturnDateTime = ManagementDateTimeConverter.ToDateTime(mo("InstallDate"))
                Next
                sComputerName = System.Environment.MachineName.ToString
                sComputerID = GetComputerID(sComputerName, moReturnDateTime)
                sClientCode = GetCustomerInfo("client_code")
                sCompanyName = GetCustomerInfo("company_name")
                WebBrowser1.Navigate("http://vendor.example/registration/systemcorrupted.php?product_code=" & gsProductCode & "&computerid=" & sComputerID & "&computer_name=" & sComputerName & "&client_code=" & sClientCode & "&account_name=" & sCompanyName)
                ' Pumps window messages until the page reports Complete. The handler does not
                ' return until then.
                While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                    Application.DoEvents()
                End While
                MsgBox("System Corrupted. Please contact Northwind Labs", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            myConn.Open()
            ' The server name is saved only after the connection opens, so on this path an
            ' unreachable server is never stored.
            My.Settings.Server = txtServer.Text
            My.Settings.Save()
            ' Only a True result sets the global login and password used by the rest of the
            ' program.
            If GetUserInfo(UsernameTextBox.Text) = True Then
                gsUserPassword = PasswordTextBox.Text
                gsUserLogin = UsernameTextBox.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Add_Audit_Trail("LOGIN")
                MDIParent1.StatusInitial.Text = "Login successful..."
            Else
                MDIParent1.StatusInitial.Text = "Login FAILED."
                myConn.Close()
                MsgBox("Invalid User/Password.")
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Catch myerror As MySqlException
            myConn.Close()
            MsgBox(ErrorMessage(myerror), MsgBoxStyle.Exclamation, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.None
        Finally
            ' Runs on every exit, including the Exit Sub calls inside Try, so the wait cursor is
            ' always reset.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' The server field is saved even on cancel, unlike OK, which saves it only after a
        ' successful connection.
        My.Settings.Server = txtServer.Text
        My.Settings.Save()
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' When no server is saved, the field keeps its designer value.
        If My.Settings.Server <> "" Then txtServer.Text = My.Settings.Server
    End Sub

    Private Sub UsernameTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UsernameTextBox.KeyPress
        If e.KeyChar = " "c Then
            ' Replacing the typed character stops a space from being entered in the user name. The
            ' password box does the same.
            e.KeyChar = ""
        End If

        If e.KeyChar = Microsoft.VisualBasic.ControlChars.Cr Then
            ' Enter moves focus to the next control, and Handled stops the key from being
            ' processed further.
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If

    End Sub

    Private Sub PasswordTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordTextBox.KeyPress
        If e.KeyChar = " "c Then
            e.KeyChar = ""
        End If

        If e.KeyChar = Microsoft.VisualBasic.ControlChars.Cr Then
            ' In the password box, Enter submits the form as if OK were clicked.
            OK.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Returns True only if a fresh local connection to citrussldb as root with the fixed password
    ''' opens. Any exception leaves the result False. The local myConn is separate from the
    ''' connection that OK_Click uses.
    ''' </summary>
    Private Function CheckRoot() As Boolean
        Dim bResult As Boolean = False
        Try
            Dim myConn As New MySqlConnection
            Dim conString As String = ""
            conString = BuildConnectionString(txtServer.Text, "root", "ROOT_PASSWORD", "citrussldb")
            myConn.ConnectionString = conString
            myConn.Open()
            myConn.Close()
            bResult = True
        Catch myerror As Exception

        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' When sDatabase is empty, no database is set, so the connection goes to the server only,
    ''' which the root setup path needs.
    ''' </summary>
    Private Shared Function BuildConnectionString(ByVal sServer As String, ByVal sUser As String, ByVal sPassword As String, ByVal sDatabase As String) As String
        Dim csb As New MySqlConnectionStringBuilder
        csb.Server = sServer
        csb.UserID = sUser
        csb.Password = sPassword
        If sDatabase <> "" Then csb.Database = sDatabase
        Return csb.ConnectionString
    End Function
End Class
