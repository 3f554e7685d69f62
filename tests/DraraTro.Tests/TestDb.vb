''' <summary>
''' The test database: citrussldb made anew from the blank script, myConn open on it as admin, and
''' the message boxes that the program shows read and closed.
''' </summary>
Module TestDb
    ''' <summary>The server and port of the MariaDB that the tests use.</summary>
    Public ReadOnly Server As String = If(Environment.GetEnvironmentVariable("DRARATRO_TEST_SERVER"), "127.0.0.1")
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("DRARATRO_TEST_PORT"), "3306")

    ''' <summary>Runs SQL as root through the mysql client over the server's unix socket.</summary>
    Public Sub RootSql(ByVal sql As String)
        Dim psi As New Diagnostics.ProcessStartInfo("mysql", If(Environment.GetEnvironmentVariable("DRARATRO_TEST_MYSQL_ARGS"), "") & " -uroot") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardError = True}
        Using p = Diagnostics.Process.Start(psi)
            p.StandardInput.Write(sql)
            p.StandardInput.Close()
            Dim err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception("mysql: " & err)
        End Using
    End Sub

    Public Function BlankScript() As String
        Return IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "citrussldb_blank.sql"))
    End Function

    ''' <summary>
    ''' citrussldb from the blank script, admin granted as the root login grants it, and myConn
    ''' open on it as admin with the session values of a login.
    ''' </summary>
    Public Sub Reset()
        If myConn.State <> ConnectionState.Closed Then myConn.Close()
        RootSql("DROP DATABASE IF EXISTS citrussldb; CREATE DATABASE citrussldb; USE citrussldb;" & BlankScript() &
                ";GRANT ALL PRIVILEGES ON *.* TO 'admin'@'%' IDENTIFIED BY 'admin" & gsPw & "' WITH GRANT OPTION; FLUSH PRIVILEGES;")
        myConn.ConnectionString = ConnectionString("admin", "admin" & gsPw, "citrussldb")
        myConn.Open()
        ProjectID = "1"
        gsUserID = "1"
        gbAdminStatus = True
    End Sub

    Public Function ConnectionString(ByVal user As String, ByVal password As String, ByVal database As String) As String
        Return "server=" & Server & ";port=" & Port & ";user id=" & user & ";password=" & password & If(database = "", "", ";database=" & database)
    End Function

    ''' <summary>Root's password for TCP logins; pooled connections made with the old one go.</summary>
    Public Sub SetRootPassword(ByVal password As String)
        RootSql("ALTER USER root@localhost IDENTIFIED VIA mysql_native_password USING PASSWORD('" & password & "') OR unix_socket; FLUSH PRIVILEGES;")
        MySqlConnection.ClearAllPools()
    End Sub

    ''' <summary>
    ''' The main window shown and logged in to as admin through its login dialog, with root's
    ''' password the installed one that the login checks.
    ''' </summary>
    Public Function LoginToMainWindow() As MDIParent1
        SetRootPassword("ROOT_PASSWORD")
        myConn.Close()
        Dim main = DraraTro.My.MyProject.Forms.MDIParent1
        OnNextForm(Of frmLogin)(Sub(f)
                                    f.txtServer.Text = Server
                                    f.UsernameTextBox.Text = "admin"
                                    f.PasswordTextBox.Text = "admin"
                                    f.OK.PerformClick()
                                End Sub)
        main.Show()
        Do While Application.OpenForms.OfType(Of frmLogin).Any(Function(f) f.Visible) OrElse Not main.Visible
            Pump(100)
        Loop
        Return main
    End Function

    ''' <summary>Runs SQL on myConn and returns the last insert id.</summary>
    Public Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As Long
        Using cmd As New MySqlCommand(sql, myConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
            Return cmd.LastInsertedId
        End Using
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cmd As New MySqlCommand(sql, myConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs the action while a timer reads each message box that opens, answers it with the button
    ''' whose text (without its &amp;) is answer, or closes it, and returns the texts read.
    ''' </summary>
    Public Function WithMsgBoxes(ByVal action As Action, Optional ByVal answer As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
                                       Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       texts.Add(CStr(field.GetValue(f)))
                                       Dim button = If(answer Is Nothing, Nothing, f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer))
                                       If button IsNot Nothing Then button.PerformClick() Else f.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' Starts a timer that waits for a shown form of type T, then runs act on it once; a form that is
    ''' shown with ShowDialog is handled this way.
    ''' </summary>
    Public Function OnNextForm(Of T As Form)(ByVal act As Action(Of T)) As Timer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                   If f Is Nothing Then Exit Sub
                                   timer.Stop()
                                   act(f)
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>The cells of a column as the grid shows them.</summary>
    Public Function Col(ByVal grid As DataGridView, ByVal column As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(column).FormattedValue)).ToArray()
    End Function

    ''' <summary>Lets the forms that are shown handle their pending messages.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub
End Module
