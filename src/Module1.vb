Imports MySql.Data.MySqlClient

''' <summary>
''' The shared connection, the session values and the look-ups that the other modules call.
''' </summary>
Module Module1
    Public myConn As New MySqlConnection
    Public ProjectID As String
    Public gsPw As String = ""
    Public gsUserID As String
    Public gbAdminStatus As Boolean
    Public gsCompanyName As String
    Public gsProductCode As String = ""
    Public gsUserPassword As String
    Public gsUserLogin As String

    ''' <summary>
    ''' Runs the SQL and returns its table; on an error the message is shown and the table is
    ''' empty.
    ''' </summary>
    Private Function FillTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim objdataset As New DataTable
        Dim objcmd As New MySqlCommand(sql, myConn)
        Try
            For i As Integer = 0 To values.Length - 1 Step 2
                objcmd.Parameters.AddWithValue(values(i), values(i + 1))
            Next
            Using objadapter As New MySqlDataAdapter(objcmd)
                objadapter.Fill(objdataset)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objcmd.Dispose()
        End Try
        Return objdataset
    End Function

    ''' <summary>
    ''' Finds the user by login name and sets gsUserID and gbAdminStatus; False when none.
    ''' </summary>
    Public Function GetUserInfo(ByVal user_login As String) As Boolean
        With FillTable("SELECT idusers, admin FROM users WHERE user_login=@user_login", "@user_login", user_login)
            If .Rows.Count = 0 Then Return False
            gsUserID = .Rows(0).Item("idusers").ToString
            gbAdminStatus = CBool(.Rows(0).Item("admin"))
        End With
        Return True
    End Function

    ''' <summary>
    ''' Writes one audit row for the logged-in user on this computer.
    ''' </summary>
    Public Sub Add_Audit_Trail(ByVal action As String)
        Dim objcmd As New MySqlCommand("INSERT INTO audit_trail SET idusers=@idusers, action=@action, computer_name=@computer_name, date_created=now()", myConn)
        Try
            objcmd.Parameters.AddWithValue("@idusers", gsUserID)
            objcmd.Parameters.AddWithValue("@action", action)
            objcmd.Parameters.AddWithValue("@computer_name", System.Environment.MachineName)
            objcmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objcmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the blank database script that ships beside the program into citrussldb.
    ''' </summary>
    Public Function RestoreBlankDatabase() As Boolean
        Try
            myConn.ChangeDatabase("citrussldb")
            Dim script As New MySqlScript(myConn, System.IO.File.ReadAllText(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "citrussldb_blank.sql")))
            script.Execute()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The customer's own details are kept as system variables.
    ''' </summary>
    Public Function GetCustomerInfo(ByVal variable_name As String) As String
        Return GetVariableValues(variable_name)
    End Function

    Public Function GetComputerID(ByVal computer_name As String, ByVal install_date As Date) As String
        Return computer_name.ToUpper & Format(install_date, "yyyyMMddHHmmss")
    End Function

    Public Function GetServerDate() As Date
        Dim objcmd As New MySqlCommand("SELECT now()", myConn)
        Try
            Return objcmd.ExecuteScalar()
        Finally
            objcmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The gl4 row with its interest, service, fines and rebate codes; every field is Nothing
    ''' when no row is found.
    ''' </summary>
    Public Function GetGLCodeName(ByVal idgl4 As String) As GL_INFO
        Dim gl_info As New GL_INFO
        With FillTable("SELECT gl4_code, gl4_name, debit, subsidiary, account, interest, service, fines, rebate, interest_dim, service_dim FROM gl4 WHERE idgl4=@idgl4", "@idgl4", idgl4)
            If .Rows.Count > 0 Then
                gl_info.idgl4 = idgl4
                gl_info.gl4_code = .Rows(0).Item("gl4_code").ToString
                gl_info.gl4_name = .Rows(0).Item("gl4_name").ToString
                gl_info.debit = .Rows(0).Item("debit").ToString
                gl_info.subsidiary = .Rows(0).Item("subsidiary").ToString
                gl_info.account = .Rows(0).Item("account").ToString
                gl_info.interest_code = .Rows(0).Item("interest").ToString
                gl_info.service_code = .Rows(0).Item("service").ToString
                gl_info.fines_code = .Rows(0).Item("fines").ToString
                gl_info.rebate_code = .Rows(0).Item("rebate").ToString
                gl_info.interest_code_dim = .Rows(0).Item("interest_dim").ToString
                gl_info.service_code_dim = .Rows(0).Item("service_dim").ToString
            End If
        End With
        Return gl_info
    End Function

    ''' <summary>
    ''' True when the user has the add right on the named menu.
    ''' </summary>
    Public Function GetAddRight(ByVal idusers As String, ByVal menu_name As String) As Boolean
        With FillTable("SELECT add_right FROM users_rights WHERE idusers=@idusers AND menu_name=@menu_name", "@idusers", idusers, "@menu_name", menu_name)
            Return .Rows.Count > 0 AndAlso CBool(.Rows(0).Item("add_right"))
        End With
    End Function

    ''' <summary>
    ''' The id of the last row inserted on myConn.
    ''' </summary>
    Public Function GetLastID() As Integer
        Dim objcmd As New MySqlCommand("SELECT LAST_INSERT_ID()", myConn)
        Try
            Return CInt(objcmd.ExecuteScalar())
        Finally
            objcmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The id of the document type of that name, or "" when there is none.
    ''' </summary>
    Public Function GetDocTypeID(ByVal doc_type As String) As String
        With FillTable("SELECT iddoc_type FROM doc_type WHERE doc_type=@doc_type", "@doc_type", doc_type)
            If .Rows.Count > 0 Then Return .Rows(0).Item("iddoc_type").ToString
        End With
        Return ""
    End Function

    ''' <summary>
    ''' The current project's forward balance date.
    ''' </summary>
    Public Function GetForwardDate() As Date
        With FillTable("SELECT forward_balance_date FROM project WHERE idproject=@idproject", "@idproject", ProjectID)
            If .Rows.Count > 0 AndAlso Not IsDBNull(.Rows(0).Item("forward_balance_date")) Then Return .Rows(0).Item("forward_balance_date")
        End With
        Return Nothing
    End Function

    ''' <summary>
    ''' The current project's cash account, as its project_var row names it.
    ''' </summary>
    Public Function GetCashOnHand() As GL_INFO
        With FillTable("SELECT cash_on_hand FROM project_var WHERE idproject=@idproject AND cash_on_hand IS NOT NULL", "@idproject", ProjectID)
            If .Rows.Count > 0 Then Return GetGLCodeName(.Rows(0).Item("cash_on_hand").ToString)
        End With
        Return New GL_INFO
    End Function
End Module
