''' <summary>
''' The dialogs that the client verification screen opens, each opened as the screen opens it: its
''' pass values set, then ShowDialog.
''' </summary>
Public Class DialogTests
    ''' <summary>
    ''' ShowDialog with act run on the dialog once it is shown. A dialog that act leaves open is
    ''' closed after it; a failure inside act is thrown here.
    ''' </summary>
    Private Shared Function ShowWith(Of T As Form)(ByVal dialog As T, ByVal act As Action(Of T)) As DialogResult
        ' ShowDialog blocks until the dialog closes, so an exception from act is held here and
        ' thrown only after the modal loop has ended and the callback registration is disposed.
        Dim failure As Exception = Nothing
        ' The callback must be registered before ShowDialog, which does not return until the form
        ' is gone; Using removes the registration even when ShowDialog throws.
        Using OnNextForm(Of T)(Sub(f)
                                   ' Mono keeps the result of the last showing until one is set.
                                   f.DialogResult = DialogResult.None
                                   ' Catching here keeps the close step below reachable, so a
                                   ' failing act cannot leave the modal dialog open and hang the
                                   ' test.
                                   Try
                                       act(f)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   ' Setting DialogResult on a modal form ends ShowDialog by
                                   ' itself, so only a form that act left at None needs Close;
                                   ' WinForms then reports Cancel for it.
                                   If f.DialogResult = DialogResult.None Then f.Close()
                               End Sub)
            ' Assigning the function name sets the return value, but the Throw below still wins
            ' when act failed.
            ShowWith = dialog.ShowDialog()
        End Using
        If failure IsNot Nothing Then Throw failure
    End Function

    ''' <summary>Adds a row with the dialog's Add button and types a value into it.</summary>
    Private Shared Sub TypeNewRow(ByVal dialog As Form, ByVal column As String, ByVal value As String)
        ' Find with True searches nested containers at any depth and takes the first match, while
        ' the grid is looked up only among the form's direct controls.
        CType(dialog.Controls.Find("ButtonAdd", True)(0), Button).PerformClick()
        Dim grid = CType(dialog.Controls("DataGridView1"), DataGridView)
        ' The row that ButtonAdd appended is taken to be the last one.
        grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(column)
        ' BeginEdit creates the EditingControl used on the next line; without it EditingControl is
        ' Nothing.
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        ' Marking the cell dirty makes the grid commit the typed text as the cell value when the
        ' edit ends, for example when OK takes focus.
        grid.NotifyCurrentCellDirty(True)
    End Sub

    ''' <summary>
    ''' Two project-1 clients and one project-2 client whose name also contains SANTOS; the expected
    ''' results require a case-insensitive match limited to project 1.
    ''' </summary>
    <Fact>
    Public Sub SelectClient_ListsMatchesByCodeOrName_OkReturnsTheClient_CancelReturnsNone()
        Reset()
        Dim ana = Exec("INSERT INTO client SET idproject=1, client_code='C-101', account_name='SANTOS, ANA'")
        Exec("INSERT INTO client SET idproject=1, client_code='C-102', account_name='REYES, BEN'")
        Exec("INSERT INTO client SET idproject=2, client_code='C-103', account_name='SANTOS, CRUZ'")
        Dim dialog As New frmSelectClient
        Dim byName As String() = Nothing, byCode As String() = Nothing
        Assert.Equal(DialogResult.OK, ShowWith(dialog, Sub(f)
                                                           f.TextBoxSearch.Text = "santos"
                                                           byName = Col(f.DataGridView1, "client_code")
                                                           ' "-10" matches C-101 and C-102 by code; the test
                                                           ' expects them ordered C-102, C-101.
                                                           f.TextBoxSearch.Text = "-10"
                                                           byCode = Col(f.DataGridView1, "client_code")
                                                           ' Given that order, Rows(1) is C-101, so OK must
                                                           ' return Ana's id, code and name.
                                                           f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells("client_code")
                                                           f.OK_Button.PerformClick()
                                                       End Sub))
        Assert.Equal({"C-101"}, byName)
        Assert.Equal({"C-102", "C-101"}, byCode)
        Assert.Equal(CInt(ana), dialog.Idclient_return)
        Assert.Equal("C-101", dialog.client_code_return)
        Assert.Equal("SANTOS, ANA", dialog.client_name_return)

        ' The same instance is shown again; ShowWith resets the DialogResult left by the earlier
        ' OK, so Cancel is what this showing sets.
        Assert.Equal(DialogResult.Cancel, ShowWith(dialog, Sub(f) f.Cancel_Button.PerformClick()))
    End Sub

    <Fact>
    Public Sub Lists_ShowTheRows_SaveAddedRows_ClusterKeepsToItsArea_RefusedSaveKeepsTheDialogOpen()
        Reset()
        ' Each tuple holds a list dialog, its column name (also its table name), and a query
        ' returning that table's values in id order.
        Dim lists As New List(Of (Form, String, String))
        lists.Add((New frmClientType, "client_type", "SELECT client_type FROM client_type ORDER BY idclient_type"))
        lists.Add((New frmClientBranch, "client_branch", "SELECT client_branch FROM client_branch ORDER BY idclient_branch"))
        lists.Add((New frmGroupArea, "group_area", "SELECT group_area FROM group_area ORDER BY idgroup_area"))
        lists.Add((New frmRank, "rank", "SELECT rank FROM rank ORDER BY idrank"))
        For Each item In lists
            Dim column = item.Item2
            ' One OLD row per table before opening, so the grid should list exactly {"OLD"}.
            Exec("INSERT INTO " & column & " SET " & column & "='OLD'")
            Dim listed As String() = Nothing
            Assert.Equal(DialogResult.OK, ShowWith(item.Item1, Sub(f)
                                                                    Dim grid = CType(f.Controls("DataGridView1"), DataGridView)
                                                                    listed = Col(grid, column)
                                                                    TypeNewRow(f, column, "NEW")
                                                                    CType(f.Controls.Find("OK_Button", True)(0), Button).PerformClick()
                                                                End Sub))
            Assert.Equal({"OLD"}, listed)
            ' Appending DESC LIMIT 1 to the id-ordered query yields the newest row, which must be
            ' the NEW value typed into the grid.
            Assert.Equal("NEW", Scalar(item.Item3 & " DESC LIMIT 1"))
        Next

        ' Two areas, each with one cluster; the dialog gets North's id as text and should show
        ' only N1.
        Dim north = Exec("INSERT INTO group_area SET group_area='NORTH'")
        Dim south = Exec("INSERT INTO group_area SET group_area='SOUTH'")
        Exec("INSERT INTO cluster SET idgroup_area=@p0, cluster='N1'", north)
        Exec("INSERT INTO cluster SET idgroup_area=@p0, cluster='S1'", south)
        Dim cluster As New frmCluster With {.idgroup_area_pass = CStr(north)}
        Dim clusters As String() = Nothing
        Assert.Equal(DialogResult.OK, ShowWith(cluster, Sub(f)
                                                            clusters = Col(f.DataGridView1, "cluster")
                                                            TypeNewRow(f, "cluster", "N2")
                                                            f.OK_Button.PerformClick()
                                                        End Sub))
        Assert.Equal({"N1"}, clusters)
        ' Both sides are converted to Long so Assert.Equal compares numbers rather than
        ' differently typed boxed values; N2 must be saved under North.
        Assert.Equal(CLng(north), CLng(Scalar("SELECT idgroup_area FROM cluster WHERE cluster='N2'")))

        Dim stayedOpen As Boolean
        ' A 200-character value is longer than the column accepts, so saving fails; the dialog
        ' must stay visible with DialogResult None, and ShowWith then closes it.
        Dim messages = WithMsgBoxes(Sub() ShowWith(New frmClientType, Sub(f)
                                                                          TypeNewRow(f, "client_type", New String("X"c, 200))
                                                                          f.OK_Button.PerformClick()
                                                                          stayedOpen = f.Visible AndAlso f.DialogResult = DialogResult.None
                                                                      End Sub))
        Assert.True(stayedOpen)
        ' The single message shown is expected to be ErrorMessage's text for the database's
        ' data-too-long error.
        Assert.Equal({ErrorMessage(New Exception("Data too long for column 'client_type' at row 1"))}, messages)
        ' Two rows, OLD and NEW from the loop above, so the refused row was not stored.
        Assert.Equal(2L, CLng(Scalar("SELECT count(*) FROM client_type")))
    End Sub

    ''' <summary>
    ''' Encodes a blank bitmap of the given size as PNG bytes; distinct sizes let each PictureBox be
    ''' matched to the column it was loaded from.
    ''' </summary>
    Private Shared Function Png(ByVal width As Integer, ByVal height As Integer) As Byte()
        Using bitmap As New Drawing.Bitmap(width, height), stream As New IO.MemoryStream
            bitmap.Save(stream, Drawing.Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub ImageLargeDisplay_ShowsThePhotoAndSignature_EmptyForAClientWithout()
        Reset()
        Dim withImages = Exec("INSERT INTO client SET idproject=1, client_code='C-1', account_name='A'")
        Dim without = Exec("INSERT INTO client SET idproject=1, client_code='C-2', account_name='B'")
        ' Only the first client gets an image row: a 40x30 photo and a 60x20 signature.
        Exec("INSERT INTO client_image SET idclient=@p0, client_image=@p1, signature=@p2", withImages, Png(40, 30), Png(60, 20))
        Dim dialog As New frmImageLargeDisplay
        Dim sizes As New List(Of Drawing.Size)
        dialog.idclient_pass = CInt(withImages)
        ShowWith(dialog, Sub(f) sizes.AddRange({f.PictureBoxClient.Image.Size, f.PictureBoxSignature.Image.Size}))
        Assert.Equal({New Drawing.Size(40, 30), New Drawing.Size(60, 20)}, sizes)

        ' The same dialog instance is reused, so the test also checks that the first client's
        ' images do not remain for a client without any.
        dialog.idclient_pass = CInt(without)
        Dim empty As Boolean
        ShowWith(dialog, Sub(f) empty = f.PictureBoxClient.Image Is Nothing AndAlso f.PictureBoxSignature.Image Is Nothing)
        Assert.True(empty)
    End Sub

    <Fact>
    Public Sub Loan_AmortizationInOrder_CoMakers_NotesEditedAndShownNextTime()
        Reset()
        Dim client = Exec("INSERT INTO client SET idproject=1, client_code='C-1', account_name='BORROWER'")
        Dim maker = Exec("INSERT INTO client SET idproject=1, client_code='C-2', account_name='MAKER, ONE'")
        Dim other = Exec("INSERT INTO client SET idproject=1, client_code='C-3', account_name='MAKER, OTHER'")
        Dim loan = Exec("INSERT INTO loan SET idproject=1, idclient=@p0, notes='first note'", client)
        Dim otherLoan = Exec("INSERT INTO loan SET idproject=1, idclient=@p0", client)
        ' Rows are inserted as 3, 1, 2, so the expected 1, 2, 3 can only come from ordering by
        ' pay_order, not by insertion.
        For Each order In {3, 1, 2}
            Exec("INSERT INTO amort SET idloan=@p0, pay_order=@p1, principal=@p2", loan, order, order * 100)
        Next
        ' The other loan's rows, pay order 4 and co-maker MAKER, OTHER, must not appear for this
        ' loan.
        Exec("INSERT INTO amort SET idloan=@p0, pay_order=4", otherLoan)
        Exec("INSERT INTO comaker SET idloan=@p0, idclient=@p1", loan, maker)
        Exec("INSERT INTO comaker SET idloan=@p0, idclient=@p1", otherLoan, other)

        Dim orders As String() = Nothing
        ShowWith(New frmAmortization With {.Loan_ID_pass = CInt(loan)}, Sub(f) orders = Col(f.DataGridView1, "pay_order"))
        Assert.Equal({"1", "2", "3"}, orders)

        Dim makers As String() = Nothing
        ShowWith(New frmCoMaker With {.Loan_ID_pass = CInt(loan)}, Sub(f) makers = Col(f.DataGridView1, "account_name"))
        Assert.Equal({"MAKER, ONE"}, makers)

        ' The same notes dialog is shown twice; the second showing must read the note saved by the
        ' first, which the database check confirms.
        Dim notes As New frmNotes With {.Loan_ID_pass = CInt(loan)}
        Dim shown As New List(Of String)
        Assert.Equal(DialogResult.OK, ShowWith(notes, Sub(f)
                                                          shown.Add(f.TextBoxNotes.Text)
                                                          f.TextBoxNotes.Text = "second note"
                                                          f.OK_Button.PerformClick()
                                                      End Sub))
        ShowWith(notes, Sub(f) shown.Add(f.TextBoxNotes.Text))
        Assert.Equal({"first note", "second note"}, shown)
        Assert.Equal("second note", Scalar("SELECT notes FROM loan WHERE idloan=@p0", loan))
    End Sub

    <Fact>
    Public Sub CreditStatement_SavingsLinesWithRunningBalance_EmptyForAClientWithoutSavings()
        Reset()
        Dim client = Exec("INSERT INTO client SET idproject=1, client_code='C-1', account_name='SAVER'")
        Dim none = Exec("INSERT INTO client SET idproject=1, client_code='C-2', account_name='NONE'")
        ' The savings account has debit=0 and the loans account debit=1; the expected balances
        ' below grow with credits and shrink with debits.
        Dim savings = Exec("INSERT INTO gl4 SET idproject=1, gl4_code='2-01', gl4_name='Savings Deposit', short_name='SD', debit=0")
        Dim loans = Exec("INSERT INTO gl4 SET idproject=1, gl4_code='1-01', gl4_name='Loans', short_name='LR', debit=1")
        Dim docType = Exec("INSERT INTO doc_type SET doc_type='OR'")
        ' Each register row links the client to a gl4 account under its own document number.
        Dim Register = Function(gl As Long, num As String) Exec("INSERT INTO account_register SET idproject=1, idclient=@p0, idgl4=@p1, iddoc_num=@p2", client, gl, Exec("INSERT INTO doc_num SET doc_num=@p0", num))
        Dim saving = Register(savings, "SD-1")
        Dim debitAccount = Register(loans, "LR-1")
        ' Each line is one transaction with one detail row, tied to an account register row;
        ' posted is 1 or 0.
        Dim Line = Sub(account As Long, day As Integer, debit As Decimal, credit As Decimal, posted As Integer)
                       Dim tran = Exec("INSERT INTO tran SET doc_date=@p0, iddoc_type=@p1, iddoc_num=@p2, posted=@p3, cancelled=0", New Date(2024, 1, day), docType, Exec("INSERT INTO doc_num SET doc_num=@p0", "OR-" & day), posted)
                       Dim det = Exec("INSERT INTO trandet SET idtran=@p0, debit=@p1, credit=@p2", tran, debit, credit)
                       Exec("INSERT INTO trandet_account SET idtrandet=@p0, idaccount_register=@p1", det, account)
                   End Sub
        ' Expected trace: day 5 credit 1000 gives 1,000.00, day 9 debit 200 gives 800.00, unposted
        ' day 10 is skipped, day 12 credit 50 gives 850.00; day 6 on the loans account is left
        ' out.
        Line(saving, 5, 0, 1000, 1)
        Line(saving, 9, 200, 0, 1)
        Line(saving, 10, 0, 999, 0)
        Line(saving, 12, 0, 50, 1)
        Line(debitAccount, 6, 500, 0, 1)

        Dim dialog As New frmReportClientStatementCredit With {.idclient_pass = CInt(client), .client_code_pass = "C-1", .account_name_pass = "SAVER"}
        Dim heading As String = Nothing
        Dim lines As String() = Nothing
        ShowWith(dialog, Sub(f)
                             heading = f.LabelClient.Text
                             ' Zip pairs each row's document number with its balance, giving
                             ' strings such as "OR-9 800.00".
                             lines = Col(f.DataGridView1, "doc_num").Zip(Col(f.DataGridView1, "balance"), Function(d, b) d & " " & b).ToArray()
                         End Sub)
        Assert.Contains("C-1", heading)
        Assert.Contains("SAVER", heading)
        Assert.Equal({"OR-5 1,000.00", "OR-9 800.00", "OR-12 850.00"}, lines)
        ' The gl4_name column is expected to show the short name SD, not Savings Deposit.
        Assert.Equal({"SD", "SD", "SD"}, Col(dialog.DataGridView1, "gl4_name"))

        dialog.idclient_pass = CInt(none)
        ' Starting at -1 makes the assertion fail if the callback never ran, instead of passing on
        ' a default 0.
        Dim count As Integer = -1
        ShowWith(dialog, Sub(f) count = f.DataGridView1.Rows.Count)
        Assert.Equal(0, count)
    End Sub
End Class
