' Shows the database server's current date and time when the dialog loads, read through the shared
' connection myConn; OK and Cancel only set the dialog result and close.
Imports MySql.Data.MySqlClient

Public Class DialogServerTimeCheck

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogServerTimeCheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim pCmd As New MySqlCommand
        Dim pDataAdapter As New MySqlDataAdapter
        Dim pDS As New DataTable

        Try
            pCmd.Connection = myConn
            pCmd.CommandText = "SELECT now() as serverdate"
            pCmd.ExecuteNonQuery()
            pDataAdapter.SelectCommand = pCmd
            pDataAdapter.Fill(pDS)

            With pDS
                If .Rows.Count > 0 Then
                    ' hh is a 12-hour clock paired with tt, so a server time of 14:05 shows as
                    ' 02:05 PM after the weekday and date.
                    TextBoxServerDateTime.Text = Format(.Rows(0).Item("serverdate"), "dddd, dd MMMM yyyy hh:mm tt")
                End If
            End With

        Catch ex As Exception
            ' On any error the message is shown and the text box keeps its previous text.
            MsgBox(ex.Message)
        Finally
            ' Runs on success or failure; myConn itself is left as it was.
            pCmd.Dispose()

        End Try

    End Sub
End Class
