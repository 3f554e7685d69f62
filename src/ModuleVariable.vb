' Stores named settings as name/value text pairs in the sys_variable table, using the shared
' myConn connection. GetVariableValues returns the value stored for a name. SetVariableValues
' updates the row for that name if a lookup finds one and inserts it otherwise. Errors from either
' are shown in a message box and not raised.
Imports System.Data
Imports System.Math
Imports MySql.Data.MySqlClient
Module ModuleVariable
    ''' <summary>
    ''' The parameter is untyped, so whatever object is passed becomes the query value. The result
    ''' is Nothing when the name has no row or the query fails. A stored database NULL comes back as
    ''' an empty string through ToString.
    ''' </summary>
    Public Function GetVariableValues(ByVal variable_name) As String
        GetVariableValues = Nothing
        Dim objdataset As New DataTable
        Dim objadapter As New MySqlDataAdapter
        Dim objcmd As New MySqlCommand
        Try
            objcmd.Connection = myConn
            objcmd.CommandText = "SELECT variable_values FROM citrussldb.sys_variable WHERE variable_name=@variable_name"
            objcmd.Parameters.AddWithValue("@variable_name", variable_name)
            objdataset.Clear()
            objadapter.SelectCommand = objcmd
            objadapter.Fill(objdataset)
            With objdataset
                If .Rows.Count > 0 Then
                    GetVariableValues = .Rows(0).Item("variable_values").ToString
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objdataset.Dispose()
            objadapter.Dispose()
            objcmd.Dispose()
        End Try

    End Function
    Public Function SetVariableValues(ByVal variable_name, ByVal variable_values) As Boolean


        SetVariableValues = False


        Dim objdataset As New DataTable
        Dim objadapter As New MySqlDataAdapter
        Dim objcmd As New MySqlCommand
        Try
            objcmd.Connection = myConn
            ' This lookup names sys_variable without the citrussldb prefix used by
            ' GetVariableValues, so it resolves against the connection's current database.
            objcmd.CommandText = "SELECT variable_values FROM sys_variable WHERE variable_name=@variable_name"
            objcmd.Parameters.AddWithValue("@variable_name", variable_name)
            objdataset.Clear()
            objadapter.SelectCommand = objcmd
            objadapter.Fill(objdataset)
            ' Bound after the lookup so the same command, still holding @variable_name, can run
            ' the UPDATE or INSERT.
            objcmd.Parameters.AddWithValue("@variable_values", variable_values)
            With objdataset
                If .Rows.Count > 0 Then
                    objcmd.CommandText = "UPDATE sys_variable SET variable_values=@variable_values " & _
                                         "WHERE variable_name=@variable_name"
                    objcmd.ExecuteNonQuery()
                Else
                    objcmd.CommandText = "INSERT INTO sys_variable(variable_name,variable_values)" & _
                                         "VALUES(@variable_name,@variable_values)"
                    objcmd.ExecuteNonQuery()
                End If
                ' True means the write statement ran without an exception. It does not check how
                ' many rows changed.
                SetVariableValues = True
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objdataset.Dispose()
            objadapter.Dispose()
            objcmd.Dispose()
        End Try

    End Function
End Module
