' Loads lookup lists from MySQL into the client form's combo boxes, saves the client, beneficiary
' and image rows, and reacts to grid selections, search and lookup-dialog buttons. All queries run
' on the shared connection myConn, and each list goes into its own form-level DataSet, whose first
' table is bound to a combo. The loaded_data flag controls the selection handlers: they reload
' data only while it is True, and ButtonSearch_Click switches it off while it changes Client_ID.
' The cluster list depends on the selected group area. Saving writes the client row first so that
' Client_ID is known before new image rows reference it.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form

#Region "Fill Lookup Tables"
    ''' <summary>
    ''' Fills the category combo. The tables are cleared first because Fill on a DataSet that still
    ''' holds its table would add the rows to it again. The combo is bound only when rows come back,
    ''' so with zero rows its binding is left as it was. Any error is shown in a message box. The
    ''' adapter and command are disposed in Finally, but the shared myConn is not.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_category, client_category FROM client_category"
            myAdapter.SelectCommand = myCommand
            myDataSetClient_Category.Tables.Clear()
            myAdapter.Fill(myDataSetClient_Category)
            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the category list, for client types; ButtonType_Click calls it again after
    ''' the type dialog closes.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_type, client_type FROM client_type"
            myAdapter.SelectCommand = myCommand
            myDataSetClient_Type.Tables.Clear()
            myAdapter.Fill(myDataSetClient_Type)
            If myDataSetClient_Type.Tables(0).Rows.Count > 0 Then
                ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
                ComboBoxClientType.DisplayMember = "client_type"
                ComboBoxClientType.ValueMember = "idclient_type"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for branches; ButtonBranch_Click calls it again after the branch dialog closes.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"
            myAdapter.SelectCommand = myCommand
            myDataSetClientBranch.Tables.Clear()
            myAdapter.Fill(myDataSetClientBranch)
            If myDataSetClientBranch.Tables(0).Rows.Count > 0 Then
                ComboBoxBranch.DataSource = myDataSetClientBranch.Tables(0)
                ComboBoxBranch.DisplayMember = "client_branch"
                ComboBoxBranch.ValueMember = "idclient_branch"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills group areas into a table named "group_area", then loads the clusters for whichever
    ''' group area the combo selects after binding.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idgroup_area, group_area FROM group_area"
            myAdapter.SelectCommand = myCommand
            myDataSetGroup_Area.Tables.Clear()
            myAdapter.Fill(myDataSetGroup_Area, "group_area")
            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"
                ' Right after binding, SelectedValue is the idgroup_area of the row the combo
                ' selected, normally the first one.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads only the clusters whose idgroup_area matches the argument, so the cluster combo always
    ''' follows the selected group area.
    ''' </summary>
    Private Sub FillDataCluster(idgroup_area As String)
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            ' The value is bound as a parameter, not spliced into the SQL. It comes from
            ' SelectedValue, which can be Nothing when no group area is selected.
            myCommand.Parameters.AddWithValue("@idgroup_area", idgroup_area)
            myAdapter.SelectCommand = myCommand
            myDataSetCluster.Tables.Clear()
            myAdapter.Fill(myDataSetCluster, "cluster")
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
                ComboBoxCluster.DisplayMember = "cluster"
                ComboBoxCluster.ValueMember = "idcluster"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for ranks; ButtonRank_Click calls it again after the rank dialog closes.
    ''' </summary>
    Private Sub FillDataRank()
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idrank, rank FROM rank"
            myAdapter.SelectCommand = myCommand
            myDataSetRank.Tables.Clear()
            myAdapter.Fill(myDataSetRank, "rank")
            If myDataSetRank.Tables(0).Rows.Count > 0 Then
                ComboBoxRank.DataSource = myDataSetRank.Tables(0)
                ComboBoxRank.DisplayMember = "rank"
                ComboBoxRank.ValueMember = "idrank"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

#End Region

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs)
        ' Ignored while loaded_data is False, so selection changes caused by rebinding or by a
        ' search in progress do not trigger a full reload.
        If loaded_data = False Then Exit Sub

        RefreshClient()
    End Sub

    ''' <summary>
    ''' Returns Nothing for a null array or for any bytes that cannot be decoded, because the
    ''' decoding exception is swallowed. An empty array still throws, since the first two bytes are
    ''' read before the Try.
    ''' </summary>
    Private Function GetImageFromByteArray(picData() As Byte) As System.Drawing.Image
        If picData Is Nothing Then Return Nothing

        Dim offset As Integer
        ' When the first two bytes match this fixed header, a fixed number of leading bytes is
        ' skipped before decoding.
        If picData(0) = &H15 AndAlso picData(1) = &H1C Then
            offset = 1
        Else
            offset = 0
        End If

        ' IIf treats offset 1 as True and 0 as False. For a 1000-byte array with the header,
        ' decoding starts at byte 78 (&H4E) and reads 922 bytes; without the header it reads all
        ' 1000.
        Dim CorruptionOffset As Integer = CInt(IIf(offset, &H4E, 0))
        Dim ms As MemoryStream
        Dim img As System.Drawing.Image = Nothing

        Try
            ' The stream is not closed here, because GDI+ needs the stream that an image came from
            ' to stay open for the life of that image.
            ms = New MemoryStream(picData, CorruptionOffset, picData.Length - CorruptionOffset)
            img = System.Drawing.Image.FromStream(ms)
        Catch
        End Try

        Return img
    End Function
    ''' <summary>
    ''' Shows the photo and signature from the first row of the image table. Both boxes are blanked
    ''' first, so a null column, a missing row or a decode failure leaves that box empty.
    ''' </summary>
    Private Sub LoadPicture()

        Try
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                If IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("client_image")) = False Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If
                If IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("signature")) = False Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Function SaveDataTable() As Boolean
        ' Returns True only when every step below succeeds; any exception leaves the result False.
        SaveDataTable = False

        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Validate and EndEdit push pending edits from bound controls into the DataSets;
            ' without them, HasChanges would miss a field still being edited.
            Validate()
            myBindingSourceClient.EndEdit()
            myBindingSourceBeneficiary.EndEdit()

            If myDataSetClient.HasChanges() Then
                ' In add mode, the ID from GetLastID is stored in Client_ID and written into the
                ' first client row, so image rows created below get the right idclient.
                myAdapterClient.Update(myDataSetClient.Tables(0))
                If Add_Mode Then
                    Client_ID = GetLastID()
                    myDataSetClient.Tables(0).Rows(0).Item("idclient") = Client_ID
                End If
            End If

            If myDataSetBeneficiary.HasChanges() Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If

            ' With no picture, the column is nulled only if an image row exists; with no row and
            ' no picture, nothing is written.
            If PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = DBNull.Value
                End If
            Else
                Dim myData As Byte() = Nothing
                Dim ms As New System.IO.MemoryStream()
                ' RawFormat saves the image in the format it was loaded in, so a JPEG loaded from
                ' a file is stored back as JPEG.
                PictureBoxClient.Image.Save(ms, PictureBoxClient.Image.RawFormat)
                myData = ms.ToArray()
                ms.Close()
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = myData
                Else
                    ' If no image row exists and both pictures are set, this block adds the row
                    ' and the signature block below finds Rows.Count > 0 and fills the same row,
                    ' so only one row per client is created.
                    Dim NewRow As DataRow = myDataSetClientImage.Tables(0).NewRow
                    NewRow.Item("idclient") = Client_ID
                    NewRow.Item("client_image") = myData
                    myDataSetClientImage.Tables(0).Rows.Add(NewRow)
                End If
            End If

            If PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = DBNull.Value
                End If
            Else
                Dim myData As Byte() = Nothing
                Dim ms As New System.IO.MemoryStream()
                PictureBoxSignature.Image.Save(ms, PictureBoxSignature.Image.RawFormat)
                myData = ms.ToArray()
                ms.Close()
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = myData
                Else
                    Dim NewRow As DataRow = myDataSetClientImage.Tables(0).NewRow
                    NewRow.Item("idclient") = Client_ID
                    NewRow.Item("signature") = myData
                    myDataSetClientImage.Tables(0).Rows.Add(NewRow)
                End If
            End If

            ' Update runs every time. With no pending row changes it sends nothing.
            myBindingSourceClientImage.EndEdit()
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))

            SaveDataTable = True
        Catch ex As Exception
            ' The patterns are substring matches on the exception text, checked in order, so a
            ' message containing both "Column" and "Duplicate" gets the column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Packets*" Then
                MsgBox("Image size is too large. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
            ' Leaves with the False result set at the top; Finally still restores the cursor.
            Exit Function
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ToolStripButtonAddBeneficiary_Click(sender As Object, e As EventArgs)
        AddNewRecord_Beneficiary()
    End Sub
    ''' <summary>
    ''' Needs admin status or AddRight. The pending data is saved first and the add is abandoned if
    ''' that fails, so the new row gets a committed Client_ID.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()

        Try
            If (gbAdminStatus = False) And (AddRight = False) Then Exit Sub

            If SaveDataTable() = False Then Exit Sub

            ' The filter is cleared so that the new row is visible to the binding source that
            ' MoveLast moves through.
            myBindingSourceBeneficiary.Filter = ""
            Dim NewRow As DataRow = myDataSetBeneficiary.Tables(0).NewRow()
            NewRow.Item("idclient") = Client_ID
            NewRow.Item("name") = DBNull.Value
            NewRow.Item("relation") = DBNull.Value
            ' The entry date comes from GetServerDate and the user from gsUserID, not from values
            ' typed on the form.
            NewRow.Item("date_entered") = GetServerDate()
            NewRow.Item("idusers") = gsUserID
            myDataSetBeneficiary.Tables(0).Rows.Add(NewRow)
            myBindingSourceBeneficiary.MoveLast()
            DataGridViewBeneficiary.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonTrandetDelete_Click(sender As Object, e As EventArgs)
        Try
            ' Admin only. DefaultButton2 makes No the default answer for Enter.
            If gbAdminStatus = False Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation, Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the row deleted, and Update sends that delete to the
                ' database at once rather than at the next SaveDataTable.
                myBindingSourceBeneficiary.RemoveCurrent()
                myBindingSourceBeneficiary.EndEdit()
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonType_Click(sender As Object, e As EventArgs) Handles ButtonType.Click
        ' The lookup dialogs are modal; each list is reloaded after its dialog closes so entries
        ' added or edited there show up.
        fClientType.ShowDialog()
        FillDataClient_Client_Type()
    End Sub

    Private Sub ButtonBranch_Click(sender As Object, e As EventArgs) Handles ButtonBranch.Click
        fClientBranch.ShowDialog()
        FillDataClient_Client_Branch()
    End Sub

    Private Sub ButtonGroup_Click(sender As Object, e As EventArgs) Handles ButtonGroup.Click
        fGroupArea.ShowDialog()
        FillDataGroup_Area()
    End Sub

    Private Sub ButtonCluster_Click(sender As Object, e As EventArgs) Handles ButtonCluster.Click
        ' The dialog receives the current group area, and afterwards the clusters for that same
        ' area are reloaded.
        fCluster.idgroup_area_pass = ComboBoxGroup_Area.SelectedValue
        fCluster.ShowDialog()
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        ' Guarded by loaded_data, like the grid selection handlers, so rebinding during a load
        ' does not refill clusters.
        If loaded_data = False Then Exit Sub

        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    Private Sub ButtonRank_Click(sender As Object, e As EventArgs) Handles ButtonRank.Click
        fRank.ShowDialog()
        FillDataRank()
    End Sub

    ''' <summary>
    ''' Reloads everything shown for the current Client_ID in a fixed order: totals, client, images,
    ''' beneficiaries, accounts, debit accounts, loans, then loan history. Each detail fill follows
    ''' its master fill, and each interest view follows its loan details.
    ''' </summary>
    Private Sub RefreshClient()

        Application.DoEvents()

        RefreshTotals()

        FillDataClient()

        Application.DoEvents()

        myDataSetClientImage.Tables.Clear()
        ' Rebinds the image table with @idclient set to 0 rather than Client_ID and blanks both
        ' picture boxes, so no picture from the previous client remains. The parameter must
        ' already exist on the SelectCommand, or this lookup throws.
        myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
        myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
        myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing

        FillDataBeneficiary()

        FillDataAccounts()
        FillDataAccountsDetails()

        FillDataDebitAccounts()
        FillDataDebitAccountsDetails()

        FillDataLoans()
        FillDataLoansDetails()
        FillDataLoansDetails2()
        ViewInterest()

        FillDataLoanHistory()
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()
    End Sub

    Private Sub ButtonViewImage_Click(sender As Object, e As EventArgs) Handles ButtonViewImage.Click
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            ' loaded_data is switched off while the ID and header text change, so selection events
            ' fired meanwhile do nothing. It is switched back on before the single explicit
            ' RefreshClient.
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return
            loaded_data = True

            RefreshClient()
        End If
    End Sub

    Private Sub DataGridViewAccounts_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewAccounts.SelectionChanged
        If loaded_data = False Then Exit Sub
        FillDataAccountsDetails()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click

    End Sub
    Private Sub TextBoxLineNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        ' Accepts digits, backspace (8) and '.' (46). Any other key becomes Chr(0), which the
        ' TextBox ignores. Char.IsNumber also lets through non-ASCII numeric characters.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        'Only 1 dot
        If Asc(e.KeyChar) = 46 Then
            ' A second '.' is dropped when the existing text already holds one, so "1.5" cannot
            ' become "1.5.".
            If InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub
    Private Sub ButtonPrintingSetup_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBoxLineNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        ' Keeps focus in the box until the text is a non-zero number: "0.0" is cancelled because
        ' CDbl gives 0, while "2.5" passes.
        If Not IsNumeric(TextBoxLineNumber.Text) OrElse CDbl(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ButtonPrintName_Click(sender As Object, e As EventArgs) Handles ButtonPrintName.Click

    End Sub

    ''' <summary>
    ''' Colours the whole loan row, not just the cell, crimson when its maturity is before the
    ''' server date and black otherwise. GetServerDate is called for every formatted maturity cell.
    ''' </summary>
    Private Sub DataGridViewLoans_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridViewLoans.CellFormatting
        Dim sColumnHeader As String
        sColumnHeader = DataGridViewLoans.Columns(e.ColumnIndex).Name

        Select Case sColumnHeader
            Case "maturity"
                If e.Value < GetServerDate() Then
                    DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
                Else
                    DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                End If
        End Select
    End Sub
    Private Sub DataGridViewLoans_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewLoans.SelectionChanged
        ' A new loan selection reloads both detail grids and then the interest view, which comes
        ' after the details.
        If loaded_data = False Then Exit Sub
        FillDataLoansDetails()
        FillDataLoansDetails2()
        ViewInterest()
    End Sub

    Private Sub TextBoxLineNumberLoans_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxLineNumberLoans.KeyPress
        ' Same key filter as TextBoxLineNumber: digits, backspace and at most one dot.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        'Only 1 dot
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub ButtonPrintLoan_Click(sender As Object, e As EventArgs) Handles ButtonPrintLoan.Click

    End Sub

    Private Sub ButtonStatement_Click(sender As Object, e As EventArgs) Handles ButtonStatement.Click

    End Sub
    Private Sub DataGridViewLoanHistory_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        ' Same sequence as the loans grid, using the loan-history detail and interest methods.
        If loaded_data = False Then Exit Sub
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()
    End Sub


    Private Sub TabControl1_TabIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.TabIndexChanged
        ' Sets loaded_data to False, which stops the selection-driven reloads until a search sets
        ' it True again.
        loaded_data = False
    End Sub

End Class
