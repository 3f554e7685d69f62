' Reads and writes per-document font settings in the printerset table, keyed by a document type
' and description pair, over the shared myConn connection. GetPrintingValues copies the first
' matching row into a PRINTING_SETUP_DATA. SetPrintingValues first checks whether the pair exists,
' then updates that row or inserts a new one, so the pair acts as a key. Both show any database
' error in a message box instead of raising it.
Imports System.Data
Imports System.Math
Imports MySql.Data.MySqlClient
Module ModulePrintingSetup
    ''' <summary>
    ''' Holds one printerset row as text. font_size stays a string, so callers must convert it
    ''' before using it as a number.
    ''' </summary>
    Structure PRINTING_SETUP_DATA 
        Dim document_type As String 
        Dim description As String 
        Dim font_name As String 
        Dim font_size As String 
    End Structure
    Public Function GetPrintingValues(ByVal print_doc_type As String, ByVal print_description As String) As PRINTING_SETUP_DATA

        ' Starts with all four fields set to Nothing. Callers get this when no row matches or the
        ' query fails.
        GetPrintingValues = New PRINTING_SETUP_DATA


        Dim objdataset As New DataTable
        Dim objadapter As New MySqlDataAdapter
        Dim objcmd As New MySqlCommand

        Try
            objcmd.Connection = myConn
            objcmd.CommandText = "SELECT doc_type, description, font, font_size FROM printerset WHERE doc_type=@doc_type AND description=@description "
            objcmd.Parameters.AddWithValue("@doc_type", print_doc_type)
            objcmd.Parameters.AddWithValue("@description", print_description)


            objdataset.Clear()
            objadapter.SelectCommand = objcmd
            objadapter.Fill(objdataset)
            With objdataset
                If .Rows.Count > 0 Then
                    ' Only the first row is read if several rows share the same pair.
                    GetPrintingValues.document_type = .Rows(0).Item("doc_type").ToString
                    GetPrintingValues.description = .Rows(0).Item("description").ToString
                    GetPrintingValues.font_name = .Rows(0).Item("font").ToString
                    GetPrintingValues.font_size = .Rows(0).Item("font_size").ToString
                End If
            End With

        Catch ex As Exception
            ' The error is shown to the user and swallowed. The returned structure keeps whatever
            ' fields were filled before the failure.
            MsgBox(ex.Message)
        Finally
            objdataset.Dispose()
            objadapter.Dispose()
            objcmd.Dispose()
        End Try


    End Function
    ''' <summary>
    ''' Returns True only after the update or insert has run without an exception. False covers any
    ''' database error.
    ''' </summary>
    Public Function SetPrintingValues(ByVal print_doc_type As String, ByVal print_description As String, _
                                      ByVal print_font_name As String, ByVal print_font_size As String) As Boolean
        SetPrintingValues = False


        Dim objdataset As New DataTable
        Dim objadapter As New MySqlDataAdapter
        Dim objcmd As New MySqlCommand
        Try
            objcmd.Connection = myConn
            objcmd.CommandText = "SELECT doc_type FROM printerset WHERE doc_type=@doc_type AND description=@description"
            objcmd.Parameters.AddWithValue("@doc_type", print_doc_type)
            objcmd.Parameters.AddWithValue("@description", print_description)
            objdataset.Clear()
            objadapter.SelectCommand = objcmd
            objadapter.Fill(objdataset)
            ' Bound after the SELECT so the same command, which still carries @doc_type and
            ' @description, can run the UPDATE or INSERT below. The SELECT itself does not use
            ' these two values.
            objcmd.Parameters.AddWithValue("@font", print_font_name)
            objcmd.Parameters.AddWithValue("@font_size", print_font_size)
            With objdataset
                ' A row found for the pair is updated in place, and otherwise a new one is
                ' inserted. A second call with the same pair therefore updates rather than
                ' inserting again.
                If .Rows.Count > 0 Then
                    objcmd.CommandText = "UPDATE printerset SET" & _
                                         " font=@font," & _
                                         " font_size=@font_size" & _
                                         " WHERE doc_type=@doc_type" & _
                                         " AND description=@description"
                    objcmd.ExecuteNonQuery()


                Else
                    objcmd.CommandText = "INSERT INTO printerset(doc_type, description, font, font_size)" & _
                     "VALUES(@doc_type," & _
                     "@description," & _
                     "@font," & _
                     "@font_size)"
                    objcmd.ExecuteNonQuery()
                End If
                SetPrintingValues = True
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
