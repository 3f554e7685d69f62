Imports MySql.Data.MySqlClient

Public Class frmImageLargeDisplay
    Public idclient_pass As Integer

    ''' <summary>
    ''' The client's photo and signature are read each time the dialog opens; a missing image
    ''' leaves its box empty.
    ''' </summary>
    Private Sub frmImageLargeDisplay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myAdapter As MySqlDataAdapter
        Dim myDataTable As New DataTable

        ' Cleared before reading, so a client with no image row or a null column shows an empty
        ' box rather than an image left from an earlier showing of this form.
        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing
        Try
            myAdapter = CreateAdapterCommands_ClientImage()
            myAdapter.SelectCommand.Parameters("@idclient").Value = idclient_pass
            myAdapter.Fill(myDataTable)
            ' Only the first row is used; with no row both boxes stay empty.
            If myDataTable.Rows.Count > 0 Then
                If Not IsDBNull(myDataTable.Rows(0).Item("client_image")) Then
                    ' The MemoryStream isn't disposed because Image.FromStream needs its stream
                    ' open for the image's lifetime. Bytes that aren't an image throw, and the
                    ' catch then skips the signature as well.
                    PictureBoxClient.Image = Image.FromStream(New IO.MemoryStream(CType(myDataTable.Rows(0).Item("client_image"), Byte())))
                End If
                If Not IsDBNull(myDataTable.Rows(0).Item("signature")) Then
                    PictureBoxSignature.Image = Image.FromStream(New IO.MemoryStream(CType(myDataTable.Rows(0).Item("signature"), Byte())))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
