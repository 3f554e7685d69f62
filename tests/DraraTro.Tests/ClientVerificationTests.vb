''' <summary>
''' The client verification screen, opened from the main window's menu after an admin login and
''' used as a user uses it: a search answered in frmSelectClient, then its tabs, keys and buttons.
''' </summary>
Public Class ClientVerificationTests
    ' gl4 ids: the loan account P with its interest I, service S, diminishing ID/SM and fines F.
    Private P, I, S, ID, SM, F As Long
    ' Juan, the client with everything, his loans (addon L1, diminishing L2, closed L3) and area.
    Private Juan, L1, L2, L3, Area2 As Long

    ''' <summary>
    ''' Builds a solid-colour PNG of the given size. The tests check only the decoded sizes: 40×30
    ''' for the photo and 60×20 for the signature.
    ''' </summary>
    Private Shared Function Png(ByVal width As Integer, ByVal height As Integer, ByVal color As Drawing.Color) As Byte()
        ' ToArray copies the bytes out before Using disposes the stream, the graphics and the
        ' bitmap.
        Using bitmap As New Drawing.Bitmap(width, height), g = Drawing.Graphics.FromImage(bitmap), stream As New IO.MemoryStream
            g.Clear(color)
            bitmap.Save(stream, Drawing.Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>One line of a document on a date; link is "loan" or "account" with its id.</summary>
    Private Shared Sub Line(ByVal link As String, ByVal linkId As Long, ByVal docType As String, ByVal docNum As String, ByVal day As String,
                            ByVal idgl4 As Long, ByVal debit As Decimal, ByVal credit As Decimal, Optional ByVal posted As Integer = 1, Optional ByVal cancelled As Integer = 0)
        ' Lines of one document share a tran found by its number. Only the first call creates the
        ' doc_type if new, the doc_num, and the tran with its date, posted and cancelled flags.
        ' Later calls ignore those, which is why they pass "" as the day.
        Dim tran = Scalar("SELECT t.idtran FROM tran t JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE d.doc_num=@p0", docNum)
        If tran Is Nothing Then
            Dim type = Scalar("SELECT iddoc_type FROM doc_type WHERE doc_type=@p0", docType)
            If type Is Nothing Then type = Exec("INSERT INTO doc_type SET doc_type=@p0", docType)
            tran = Exec("INSERT INTO tran SET idproject=1, doc_date=@p0, iddoc_type=@p1, iddoc_num=@p2, posted=@p3, cancelled=@p4",
                        day, type, Exec("INSERT INTO doc_num SET doc_num=@p0", docNum), posted, cancelled)
        End If
        ' Every call adds one trandet line; the next statement links it in trandet_loan or
        ' trandet_account. For example, link "account" writes idaccount_register.
        Dim det = Exec("INSERT INTO trandet SET idtran=@p0, idgl4=@p1, debit=@p2, credit=@p3", tran, idgl4, debit, credit)
        Exec("INSERT INTO trandet_" & link & " SET idtrandet=@p0, id" & If(link = "loan", "loan", "account_register") & "=@p1", det, linkId)
    End Sub

    ''' <summary>
    ''' Reads Juan, so Seed must set him first. The flags text is appended as SET assignments, such
    ''' as "addon=1, service_add_on=1". amount goes into both loan_amount and total_loan_amount.
    ''' Each interest becomes an amort row numbered from 1, so {480, 480, 480} gives pay_order 1 to
    ''' 3.
    ''' </summary>
    Private Function Loan(ByVal docNum As String, ByVal amount As Decimal, ByVal granted As String, ByVal maturity As String, ByVal flags As String,
                          ByVal rate As Decimal, ByVal interests As Decimal()) As Long
        Dim idloan = Exec("INSERT INTO loan SET idproject=1, idclient=@p0, iddoc_num=@p1, idgl4=@p2, loan_amount=@p3, total_loan_amount=@p3, date_granted=@p4, maturity=@p5, " &
                          "terms=12, principal=1000, interest=100, service_fee=30, amortization=1000, service_rate=@p6, released=1, posted=1, " & flags,
                          Juan, Exec("INSERT INTO doc_num SET doc_num=@p0", docNum), P, amount, granted, maturity, rate)
        For n = 0 To interests.Length - 1
            Exec("INSERT INTO amort SET idloan=@p0, pay_order=@p1, interest=@p2", idloan, n + 1, interests(n))
        Next
        Return idloan
    End Function

    ''' <summary>
    ''' Juan with his look-ups, images, beneficiaries, savings, time deposit and receivable
    ''' accounts, an addon loan past maturity, a diminishing loan and a closed loan; Ana with none.
    ''' </summary>
    Private Sub Seed()
        Reset()
        ' Juan's ids of 2 are expected in Job1 as the second value of each list: ASSOCIATE, GROUP,
        ' NORTH, OFFICER.
        Exec("INSERT INTO client_category(client_category) VALUES('REGULAR'), ('ASSOCIATE')")
        Exec("INSERT INTO client_type(client_type) VALUES('INDIVIDUAL'), ('GROUP')")
        Exec("INSERT INTO client_branch(client_branch) VALUES('MAIN'), ('NORTH')")
        ' rank is quoted with backticks, as MySQL reserves the word.
        Exec("INSERT INTO `rank`(`rank`) VALUES('MEMBER'), ('OFFICER')")
        Dim area1 = Exec("INSERT INTO group_area SET group_area='AREA 1'")
        Area2 = Exec("INSERT INTO group_area SET group_area='AREA 2'")
        ' AREA 1 gets one cluster and AREA 2 two. Job1 expects only C2-A and C2-B in the cluster
        ' list of Juan's area, and Job6 adds C2-C to it.
        Exec("INSERT INTO cluster SET idgroup_area=@p0, cluster='C1-A'", area1)
        Exec("INSERT INTO cluster SET idgroup_area=@p0, cluster='C2-A'", Area2)
        Dim cluster2B = Exec("INSERT INTO cluster SET idgroup_area=@p0, cluster='C2-B'", Area2)
        Juan = Exec("INSERT INTO client SET idproject=1, client_code='C-001', account_name='DELA CRUZ, JUAN M.', lastname='DELA CRUZ', firstname='JUAN', midname='MATEO', " &
                    "idclient_category=2, idclient_type=2, idclient_branch=2, idgroup_area=@p0, idcluster=@p1, idrank=2, membership='2019-03-15', employee_id='E-778'", Area2, cluster2B)
        ' Ana is closed, has no cluster, and gets no accounts, loans, images or beneficiaries;
        ' Job8 checks the screen for her.
        Exec("INSERT INTO client SET idproject=1, client_code='C-002', account_name='REYES, ANA', idclient_category=1, idclient_type=1, idclient_branch=1, " &
                   "idgroup_area=@p0, idrank=1, employee_id='E-100', closed=1", area1)
        Exec("INSERT INTO client_image SET idclient=@p0, client_image=@p1, signature=@p2", Juan, Png(40, 30, Drawing.Color.SteelBlue), Png(60, 20, Drawing.Color.DarkRed))
        Exec("INSERT INTO beneficiary(idclient, name, relation, date_entered, idusers) VALUES(@p0, 'MARIA DELA CRUZ', 'SPOUSE', '2020-01-02', 1), (@p0, 'PEDRO DELA CRUZ', 'SON', '2020-01-02', 1)", Juan)

        ' The debit flag marks debit-nature accounts. The receivable (1) is listed under debit
        ' accounts in Job3; savings and time deposit (0) are listed under accounts in Job2.
        Dim Gl = Function(code As String, name As String, debit As Integer) Exec("INSERT INTO gl4 SET idproject=1, gl4_code=@p0, gl4_name=@p1, short_name=@p1, debit=@p2", code, name, debit)
        I = Gl("4-01", "INTEREST", 0) : S = Gl("4-02", "SERVICE", 0) : ID = Gl("4-03", "INTEREST DIM", 0) : SM = Gl("4-04", "SERVICE DIM", 0) : F = Gl("4-05", "FINES", 0)
        P = Gl("1-20", "REG LOAN", 1)
        ' The loan account P points to the accounts that its interest, service, diminishing and
        ' fines lines post to.
        Exec("UPDATE gl4 SET interest=@p0, service=@p1, interest_dim=@p2, service_dim=@p3, fines=@p4 WHERE idgl4=@p5", I, S, ID, SM, F, P)
        ' Opens an account of Juan on a gl4, with its own document number.
        Dim Register = Function(gl4 As Long, num As String) Exec("INSERT INTO account_register SET idproject=1, idclient=@p0, idgl4=@p1, iddoc_num=@p2", Juan, gl4, Exec("INSERT INTO doc_num SET doc_num=@p0", num))
        Dim sd = Gl("2-01", "SAVINGS", 0), td = Gl("2-02", "TIME DEP", 0), ar = Gl("1-05", "RECEIVABLE", 1)
        Dim savings = Register(sd, "SD-0001"), time = Register(td, "TD-0001"), receivable = Register(ar, "AR-0001")
        Line("account", savings, "OR", "OR-0001", "2024-01-05", sd, 0, 1000)
        Line("account", savings, "WD", "WD-0001", "2024-01-20", sd, 200, 0)
        ' Neither the unposted line nor the cancelled one is among Job2's expected lines, so
        ' neither counts in the balance.
        Line("account", savings, "OR", "OR-0009", "2024-01-25", sd, 0, 999, posted:=0)
        Line("account", savings, "OR", "OR-0008", "2024-01-26", sd, 0, 888, cancelled:=1)
        ' An IN line is expected in the interest column with 0.00 credit, yet it still counts in
        ' the balance: 1,000 − 200 + 15 + 500 = 1,315.
        Line("account", savings, "IN", "IN-0001", "2024-01-31", sd, 0, 15)
        Line("account", savings, "OR", "OR-0002", "2024-02-05", sd, 0, 500)
        Line("account", time, "OR", "OR-0003", "2024-01-06", td, 0, 5000)
        Line("account", time, "IN", "IN-0002", "2024-02-06", td, 0, 50)
        ' The receivable is debited 500, then credited 120, so a debit-minus-credit balance gives
        ' 500.00 and then 380.00.
        Line("account", receivable, "JV", "JV-0001", "2024-01-07", ar, 500, 0)
        Line("account", receivable, "OR", "OR-0004", "2024-02-07", ar, 0, 120)

        ' Matured in 2023, so Job4 expects its row in crimson; rate 3 shows as "3.00".
        L1 = Loan("LN-0001", 12000, "2023-01-10", "2023-12-10", "addon=1, service_add_on=1", 3, {480, 480, 480})
        ' The release posts principal, interest and service as debits under one document, LR-0001.
        Line("loan", L1, "LR", "LR-0001", "2023-01-10", P, 12000, 0)
        Line("loan", L1, "LR", "LR-0001", "", I, 1440, 0)
        Line("loan", L1, "LR", "LR-0001", "", S, 360, 0)
        ' Job4's balances follow from these payments: principal 12,000 − 2,000 = 10,000, interest
        ' 1,440 − 240 = 1,200, service 360 − 60 = 300. With its fines, OR-1002 totals 1,175.
        For Each pay In {"OR-1001", "OR-1002"}
            Line("loan", L1, "OR", pay, If(pay = "OR-1001", "2023-02-10", "2023-03-10"), P, 0, 1000)
            Line("loan", L1, "OR", pay, "", I, 0, 120)
            Line("loan", L1, "OR", pay, "", S, 0, 30)
        Next
        Line("loan", L1, "OR", "OR-1002", "", F, 0, 25)
        ' Matures in 2099, so its row stays black. Job4 expects 210.00 interest on its release
        ' row, the sum of these amortization interests, 120 + 90.
        L2 = Loan("LN-0002", 6000, "2024-01-15", "2099-01-15", "diminishing=1", 2, {120, 90})
        Line("loan", L2, "LR", "LR-0002", "2024-01-15", P, 6000, 0)
        Line("loan", L2, "OR", "OR-2001", "2024-02-15", P, 0, 1000)
        ' Posted on the _dim accounts: the interest balance becomes 210 − 60 = 150 and the service
        ' balance 120 − 20 = 100.
        Line("loan", L2, "OR", "OR-2001", "", ID, 0, 60)
        Line("loan", L2, "OR", "OR-2001", "", SM, 0, 20)
        Line("loan", L2, "OR", "OR-2001", "", I, 0, 999)
        ' Closed, so it appears only in the loan history (Job5). Its payment totals 3,000 + 150 +
        ' 60 = 3,210, leaving interest at 180 − 150 = 30 and service at 0.
        L3 = Loan("LN-0003", 3000, "2022-01-10", "2022-07-10", "addon=1, service_add_on=1, closed=1", 2, {180})
        Line("loan", L3, "LR", "LR-0003", "2022-01-10", P, 3000, 0)
        Line("loan", L3, "LR", "LR-0003", "", I, 180, 0)
        Line("loan", L3, "LR", "LR-0003", "", S, 60, 0)
        Line("loan", L3, "OR", "OR-3001", "2022-07-10", P, 0, 3000)
        Line("loan", L3, "OR", "OR-3001", "", I, 0, 150)
        Line("loan", L3, "OR", "OR-3001", "", S, 0, 60)
    End Sub

    ''' <summary>
    ''' The main window after an admin login through frmLogin, and the screen that its menu opens.
    ''' </summary>
    Private Function OpenScreen() As frmClientVerification3
        Dim main = LoginToMainWindow()
        ' The click opens the screen; Pump lets it load before it is looked up.
        main.ClientVerificationToolStripMenuItem.PerformClick()
        Pump(500)
        ' Single fails unless exactly one screen of this type is open.
        Return main.MdiChildren.OfType(Of frmClientVerification3).Single()
    End Function

    ''' <summary>
    ''' Runs the steps on the screen opened from the menu on the seeded data (and more), fails on any
    ''' message box, and closes the main window.
    ''' </summary>
    Private Sub OnScreen(ByVal steps As Action(Of frmClientVerification3), Optional ByVal more As Action = Nothing)
        Seed()
        ' more runs after Seed, so it can use Juan, L1, L2 and P.
        If more IsNot Nothing Then more()
        Dim screen = OpenScreen()
        Try
            Assert.Empty(WithMsgBoxes(Sub() steps(screen)))
        Finally
            ' Reverse closes later-opened forms first and the main window last. ToList takes a
            ' copy because closing changes OpenForms during the loop.
            For Each open In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                open.Close()
            Next
        End Try
    End Sub

    ''' <summary>
    ''' A search with the button, or with a key pressed in the header, that picks the client of
    ''' that code in frmSelectClient (Nothing cancels it).
    ''' </summary>
    Private Shared Sub Search(ByVal screen As frmClientVerification3, ByVal code As String, Optional ByVal key As String = Nothing)
        ' The handler is set before the click because frmSelectClient is modal and the click
        ' returns only after it closes. Setting the text refills the list, so OK returns its first
        ' row, the one match for these codes.
        OnNextForm(Of frmSelectClient)(Sub(f)
                                           f.TextBoxSearch.Text = code
                                           If code Is Nothing Then f.Cancel_Button.PerformClick() Else f.OK_Button.PerformClick()
                                       End Sub)
        If key Is Nothing Then
            screen.ButtonSearch.PerformClick()
        Else
            ' With a key, the search is started by pressing it in the header's name box instead of
            ' clicking the button.
            Press(key, screen.TextBoxClientNameHead)
        End If
        Pump(300)
    End Sub

    ''' <summary>Real key presses into the display, named as xdotool names them, in the control given.</summary>
    Private Shared Sub Press(ByVal keys As String, Optional ByVal target As Control = Nothing)
        If target IsNot Nothing Then target.Focus()
        ' xdotool sends real X key events to the focused window, 30 ms apart. WaitForExit and Pump
        ' let the form handle them before the next step.
        Diagnostics.Process.Start("xdotool", "key --delay 30 " & keys).WaitForExit()
        Pump(300)
    End Sub

    Private Shared Sub Show(ByVal screen As frmClientVerification3, ByVal page As TabPage)
        screen.TabControl1.SelectedTab = page
        Pump(200)
    End Sub

    Private Shared Function Count(ByVal grid As DataGridView) As Integer
        ' Leaves out the grid's new-row placeholder, so an empty grid counts 0.
        Return grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
    End Function

    Private Shared Sub Choose(ByVal grid As DataGridView, ByVal row As Integer)
        ' Changing the current cell moves the current row, which the screen follows; the grid
        ' needs a doc_num column.
        grid.CurrentCell = grid.Rows(row).Cells("doc_num")
        Pump(200)
    End Sub

    Private Shared Function Texts(ByVal ParamArray controls() As Control) As String()
        Return controls.Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub Job1_SearchByEnterAndKeypadSlash_ShowsTheDetailsImagesAndBeneficiaries()
        OnScreen(Sub(screen)
                     ' "Return" and "KP_Divide" (the keypad slash) are the two keys tried in the
                     ' header.
                     Search(screen, "C-002", "Return")
                     Assert.Equal({"C-002", "REYES, ANA"}, Texts(screen.TextBoxClientCodeHead, screen.TextBoxClientNameHead))
                     Search(screen, "C-001", "KP_Divide")
                     Assert.Equal({"C-001", "DELA CRUZ, JUAN M."}, Texts(screen.TextBoxClientCodeHead, screen.TextBoxClientNameHead))
                     Show(screen, screen.TabPageGeneral)
                     Assert.Equal({"C-001", "DELA CRUZ, JUAN M.", "DELA CRUZ", "JUAN", "MATEO", "E-778", "ASSOCIATE", "GROUP", "NORTH", "AREA 2", "C2-B", "OFFICER"},
                                  Texts(screen.TextBoxClientCode, screen.TextBoxAccountName, screen.TextBoxLastName, screen.TextBoxFirstName, screen.TextBoxMidName, screen.TextBoxEmployee_Id,
                                        screen.ComboBoxClient_Category, screen.ComboBoxClientType, screen.ComboBoxBranch, screen.ComboBoxGroup_Area, screen.ComboBoxCluster, screen.ComboBoxRank))
                     Assert.Equal({"C2-A", "C2-B"}, screen.ComboBoxCluster.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("cluster"))))
                     Assert.Equal(#3/15/2019#, screen.DateTimePickerMembership.Value.Date)
                     Assert.False(screen.CheckBoxClosed.Checked)
                     ' The photo stays empty until ButtonShowImages is pressed.
                     Assert.Null(screen.PictureBoxClient.Image)
                     screen.ButtonShowImages.PerformClick()
                     Assert.Equal({New Drawing.Size(40, 30), New Drawing.Size(60, 20)}, {screen.PictureBoxClient.Image.Size, screen.PictureBoxSignature.Image.Size})
                     Show(screen, screen.TabPageBeneficiary)
                     Assert.Equal({"MARIA DELA CRUZ", "PEDRO DELA CRUZ"}, Col(screen.DataGridViewBeneficiary, "name"))
                     Assert.Equal({"SPOUSE", "SON"}, Col(screen.DataGridViewBeneficiary, "relation"))
                     ' Both rows show administrator, the user of idusers 1 in the seed.
                     Assert.Equal({"administrator", "administrator"}, Col(screen.DataGridViewBeneficiary, "user_name"))
                     Assert.Equal("of 2", screen.BindingNavigatorCountItem.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Job2_SavingsAccounts_RunningBalance_InLinesInTheInterestColumn_AnotherAccountRefreshes()
        OnScreen(Sub(screen)
                     Search(screen, "C-001")
                     Show(screen, screen.TabPageAccounts)
                     Dim lines = screen.DataGridViewAccountsDetails
                     Assert.Equal({"SD-0001", "TD-0001"}, Col(screen.DataGridViewAccounts, "doc_num"))
                     Assert.Equal({"OR-0001", "WD-0001", "IN-0001", "OR-0002"}, Col(lines, "doc_num"))
                     Assert.Equal({"0.00", "200.00", "0.00", "0.00"}, Col(lines, "debit"))
                     Assert.Equal({"1,000.00", "0.00", "0.00", "500.00"}, Col(lines, "credit"))
                     Assert.Equal({"0.00", "0.00", "15.00", "0.00"}, Col(lines, "interest"))
                     Assert.Equal({"1,000.00", "800.00", "815.00", "1,315.00"}, Col(lines, "balance"))
                     ' Picking TD-0001 reloads the lines: 5,000, then the IN-0002 interest of 50,
                     ' for a balance of 5,050.
                     Choose(screen.DataGridViewAccounts, 1)
                     Assert.Equal({"OR-0003", "IN-0002"}, Col(lines, "doc_num"))
                     Assert.Equal({"0.00", "50.00"}, Col(lines, "interest"))
                     Assert.Equal({"5,000.00", "5,050.00"}, Col(lines, "balance"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Job3_DebitAccounts_BalanceRunsDebitMinusCredit_ACancelledSearchKeepsThem()
        OnScreen(Sub(screen)
                     Search(screen, "C-001")
                     Show(screen, screen.TabPageDebitAccounts)
                     Assert.Equal({"AR-0001"}, Col(screen.DataGridViewDebitAccounts, "reference"))
                     Assert.Equal({"JV-0001", "OR-0004"}, Col(screen.DataGridViewDebitAccountsDetails, "doc_num"))
                     ' A 500 debit, then 500 − 120 = 380.
                     Assert.Equal({"500.00", "380.00"}, Col(screen.DataGridViewDebitAccountsDetails, "balance"))
                     ' Nothing cancels frmSelectClient, and the client and lines shown must stay.
                     Search(screen, Nothing)
                     Assert.Equal("C-001", screen.TextBoxClientCodeHead.Text)
                     Assert.Equal({"500.00", "380.00"}, Col(screen.DataGridViewDebitAccountsDetails, "balance"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Job4_CurrentLoans_PastMaturityInCrimson_LinesAndBalances_AnotherLoanRefreshes()
        OnScreen(Sub(screen)
                     Search(screen, "C-001")
                     Show(screen, screen.TabPageLoanCurrent)
                     Dim loans = screen.DataGridViewLoans, lines = screen.DataGridViewLoansDetails
                     Assert.Equal({"LN-0001", "LN-0002"}, Col(loans, "doc_num"))
                     Assert.Equal({Drawing.Color.Crimson, Drawing.Color.Black}, loans.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.ForeColor))
                     Assert.Equal({"3.00", "2.00"}, Col(loans, "service_rate"))
                     ' The addon loan: the release, then two payments of 1,000 + 120 + 30, the second with 25 fines.
                     Assert.Equal({"0", "1", "2"}, Col(lines, "item_no"))
                     Assert.Equal({"12,000.00", "11,000.00", "10,000.00"}, Col(lines, "balance"))
                     ' The release shows its principal as positive and the payments in
                     ' parentheses; the balance drops by 1,000 with each payment.
                     Assert.Equal({"12,000.00", "(1,000.00)", "(1,000.00)"}, Col(lines, "principal"))
                     Assert.Equal({"1,440.00", "(120.00)", "(120.00)"}, Col(lines, "interest"))
                     Assert.Equal({"360.00", "(30.00)", "(30.00)"}, Col(lines, "service"))
                     ' Rows with no fines line show an empty cell, not 0.00.
                     Assert.Equal({"", "", "25.00"}, Col(lines, "fines"))
                     Assert.Equal({"0.00", "1,150.00", "1,175.00"}, Col(lines, "payment"))
                     Assert.Equal({"10,000.00", "1,200.00", "300.00"}, Texts(screen.TextBoxPrincipalBalance, screen.TextBoxInterestBalance, screen.TextBoxServiceBalance))
                     ' The diminishing loan: its interest and service lines on the _dim accounts.
                     Choose(loans, 1)
                     Assert.Equal({"LR-0002", "OR-2001"}, Col(lines, "doc_num"))
                     Assert.Equal({"6,000.00", "5,000.00"}, Col(lines, "balance"))
                     Assert.Equal({"210.00", "(60.00)"}, Col(lines, "interest"))
                     Assert.Equal({"120.00", "(20.00)"}, Col(lines, "service"))
                     ' The boxes show 6,000 − 1,000 principal, 210 − 60 interest and 120 − 20
                     ' service.
                     Assert.Equal({"5,000.00", "150.00", "100.00"}, Texts(screen.TextBoxPrincipalBalance, screen.TextBoxInterestBalance, screen.TextBoxServiceBalance))
                 End Sub)
    End Sub

    <Fact>
    Public Sub Job5_LoanHistory_TheClosedLoanWithTheSecondBalanceBoxes()
        OnScreen(Sub(screen)
                     Search(screen, "C-001")
                     Show(screen, screen.TabPageLoanHistory)
                     Dim lines = screen.DataGridViewLoanHistoryDetail
                     Assert.Equal({"LN-0003"}, Col(screen.DataGridViewLoanHistory, "doc_num"))
                     Assert.Equal({"0", "1"}, Col(lines, "item_no"))
                     Assert.Equal({"3,000.00", ".00"}, Col(lines, "balance"))
                     Assert.Equal({"180.00", "(150.00)"}, Col(lines, "interest"))
                     Assert.Equal({"60.00", "(60.00)"}, Col(lines, "service"))
                     Assert.Equal({"", "3,210.00"}, Col(lines, "payment"))
                     ' The second set of boxes holds the history's balances: principal 0, interest
                     ' 180 − 150 = 30, service 0.
                     Assert.Equal({"0.00", "30.00", "0.00"}, Texts(screen.TextBoxPrincipalBalance2, screen.TextBoxInterestBalance2, screen.TextBoxServiceBalance2))
                 End Sub)
    End Sub

    ''' <summary>Clicks the button and, in the list dialog it opens, adds a row with that value and saves.</summary>
    Private Shared Sub AddVia(Of T As Form)(ByVal button As Button, ByVal column As String, Optional ByVal value As String = "ADDED")
        ' Set up before the click because the dialog is modal. Its controls are found by name,
        ' since T is known only as a Form.
        OnNextForm(Of T)(Sub(dialog)
                             CType(dialog.Controls.Find("ButtonAdd", True)(0), Button).PerformClick()
                             Dim grid = CType(dialog.Controls.Find("DataGridView1", True)(0), DataGridView)
                             ' The last row is taken as the one ButtonAdd just added.
                             grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(column)
                             ' The value is typed into the editing control and the cell marked
                             ' dirty, so the EndEdit calls in OK_Button_Click commit it before the
                             ' update.
                             grid.BeginEdit(True)
                             grid.EditingControl.Text = value
                             grid.NotifyCurrentCellDirty(True)
                             CType(dialog.Controls.Find("OK_Button", True)(0), Button).PerformClick()
                         End Sub)
        button.PerformClick()
    End Sub

    ''' <summary>Clicks, and notes what read makes of the dialog of type T that opens, then closes it.</summary>
    Private Shared Sub Note(Of T As Form)(ByVal shown As List(Of String), ByVal click As Action, ByVal read As Func(Of T, String))
        ' The dialog is read and closed inside the handler, so click returns only after it has
        ' closed.
        OnNextForm(Of T)(Sub(f)
                             shown.Add(read(f))
                             f.Close()
                         End Sub)
        click()
    End Sub

    Private Shared Function Items(ByVal combo As ComboBox) As String()
        Return combo.Items.Cast(Of DataRowView).Select(Function(r) CStr(r(combo.DisplayMember))).ToArray()
    End Function

    <Fact>
    Public Sub Job6_DialogButtons_OpenWithTheClientOrLoan_ListsHoldWhatWasAdded()
        OnScreen(Sub(screen)
                     Search(screen, "C-001")
                     Show(screen, screen.TabPageGeneral)
                     ' The cluster dialog works on the area shown, here the client's.
                     AddVia(Of frmCluster)(screen.ButtonCluster, "cluster", "C2-C")
                     ' The new cluster belongs to Juan's area because frmCluster's new rows
                     ' default to the area it was given.
                     Assert.Equal(Area2, CLng(Scalar("SELECT idgroup_area FROM cluster WHERE cluster='C2-C'")))
                     ' The combo is reloaded after the dialog and now lists C2-C after Juan's
                     ' other clusters.
                     Assert.Equal({"C2-A", "C2-B", "C2-C"}, Items(screen.ComboBoxCluster))
                     AddVia(Of frmClientType)(screen.ButtonType, "client_type")
                     AddVia(Of frmClientBranch)(screen.ButtonBranch, "client_branch")
                     AddVia(Of frmGroupArea)(screen.ButtonGroup, "group_area")
                     AddVia(Of frmRank)(screen.ButtonRank, "rank")
                     ' Each list ends with the added value.
                     Assert.All({screen.ComboBoxClientType, screen.ComboBoxBranch, screen.ComboBoxGroup_Area, screen.ComboBoxRank}, Sub(c) Assert.Equal("ADDED", Items(c).Last()))

                     Dim shown As New List(Of String)
                     Dim Image = Function(f As frmImageLargeDisplay) f.idclient_pass & ":" & f.PictureBoxClient.Image.Size.ToString
                     Note(shown, Sub() screen.ButtonViewImage.PerformClick(), Image)
                     ' Ctrl+V in the client code box opens the same image dialog as the button.
                     Note(shown, Sub() Press("ctrl+v", screen.TextBoxClientCode), Image)
                     Show(screen, screen.TabPageLoanCurrent)
                     ' Selecting row 1 makes L2 the loan passed to the three loan dialogs.
                     Choose(screen.DataGridViewLoans, 1)
                     ' L2's amortization interests come back as 120.00 and 90.00, as seeded.
                     Note(Of frmAmortization)(shown, AddressOf screen.ButtonAmortization.PerformClick, Function(f) "amort " & f.Loan_ID_pass & ":" & String.Join(",", Col(f.DataGridView1, "interest")))
                     Note(Of frmCoMaker)(shown, AddressOf screen.ButtonCoMaker.PerformClick, Function(f) "comaker " & f.Loan_ID_pass)
                     Note(Of frmNotes)(shown, AddressOf screen.ButtonNotes.PerformClick, Function(f) "notes " & f.Loan_ID_pass)
                     Show(screen, screen.TabPageAccounts)
                     Dim Statement = Function(f As frmReportClientStatementCredit) f.idclient_pass & " " & f.LabelClient.Text & " " & f.DataGridView1.Rows.Count
                     Note(shown, AddressOf screen.ButtonCreditStatement.PerformClick, Statement)
                     ' The refresh button opens the same statement.
                     Note(shown, AddressOf screen.ButtonRefreshClient.PerformClick, Statement)
                     Dim photo = Juan & ":" & New Drawing.Size(40, 30).ToString
                     ' The statement has six rows, four posted savings lines and two time-deposit
                     ' lines. The label joins code and name with three spaces.
                     Assert.Equal({photo, photo, "amort " & L2 & ":120.00,90.00", "comaker " & L2, "notes " & L2,
                                   Juan & " C-001   DELA CRUZ, JUAN M. 6", Juan & " C-001   DELA CRUZ, JUAN M. 6"}, shown)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Job7_LAndCtrlL_GoToTheLineNumberBoxOfTheTabShown_TheBoxesTakeDigitsAndOneDot()
        OnScreen(Sub(screen)
                     Search(screen, "C-001")
                     Show(screen, screen.TabPageAccounts)
                     ' "l" in the accounts grid moves the focus to the line number box.
                     Press("l", screen.DataGridViewAccounts)
                     Assert.True(screen.TextBoxLineNumber.Focused)
                     ' The result means the box held "1": End, then 2 gives "12", the first period
                     ' "12.", 5 "12.5". The second period and "a" are refused, and 3 gives
                     ' "12.53".
                     Press("End 2 period 5 period a 3")
                     Assert.Equal("12.53", screen.TextBoxLineNumber.Text)
                     Press("ctrl+l", screen.DataGridViewAccountsDetails)
                     Assert.True(screen.TextBoxLineNumber.Focused)
                     Show(screen, screen.TabPageLoanCurrent)
                     ' On the loan tab the keys lead to the loans' own line number box.
                     Press("ctrl+l", screen.DataGridViewLoans)
                     Assert.True(screen.TextBoxLineNumberLoans.Focused)
                     ' Likewise "1" becomes "17", then "17."; the second period and x are refused,
                     ' then 5 gives "17.5".
                     Press("End 7 period period x 5")
                     Assert.Equal("17.5", screen.TextBoxLineNumberLoans.Text)
                     Press("l", screen.DataGridViewLoansDetails)
                     Assert.True(screen.TextBoxLineNumberLoans.Focused)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Job8_AClientWithNothing_EmptyGridsAndZeroBalances_ACancelledSearchKeepsTheScreen()
        OnScreen(Sub(screen)
                     Search(screen, "C-002")
                     ' Every grid of the screen, each expected empty for Ana.
                     Dim grids = {screen.DataGridViewAccounts, screen.DataGridViewAccountsDetails, screen.DataGridViewDebitAccounts, screen.DataGridViewDebitAccountsDetails, screen.DataGridViewLoans,
                                  screen.DataGridViewLoansDetails, screen.DataGridViewLoanHistory, screen.DataGridViewLoanHistoryDetail, screen.DataGridViewBeneficiary}
                     ' Both sets of balance boxes, each expected at 0.00.
                     Dim boxes = {screen.TextBoxPrincipalBalance, screen.TextBoxInterestBalance, screen.TextBoxServiceBalance, screen.TextBoxPrincipalBalance2, screen.TextBoxInterestBalance2, screen.TextBoxServiceBalance2}
                     Dim Check = Sub()
                                     Assert.Equal({"C-002", "REYES, ANA", "C-002", "E-100"}, Texts(screen.TextBoxClientCodeHead, screen.TextBoxClientNameHead, screen.TextBoxClientCode, screen.TextBoxEmployee_Id))
                                     Assert.True(screen.CheckBoxClosed.Checked)
                                     Assert.All(grids, Sub(g) Assert.Equal(0, Count(g)))
                                     Assert.All(boxes, Sub(b) Assert.Equal("0.00", b.Text))
                                 End Sub
                     Check()
                     ' A cancelled search must leave Ana shown as before.
                     Search(screen, Nothing)
                     Check()
                     ' After a client with accounts and loans, the grids empty again without an error box.
                     Search(screen, "C-001")
                     ' Choosing Juan's second account and second loan fills the detail grids
                     ' before Ana is searched again.
                     Choose(screen.DataGridViewAccounts, 1)
                     Choose(screen.DataGridViewLoans, 1)
                     Search(screen, "C-002")
                     Assert.All(grids, Sub(g) Assert.Equal(0, Count(g)))
                     Assert.All(boxes, Sub(b) Assert.Equal("0.00", b.Text))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ViewInterest_AddonCodesBringInterestOnlyDocuments_DiminishingUsesItsCodes_FLSeedsNothing()
        OnScreen(Sub(screen)
                     Search(screen, "C-001")
                     Show(screen, screen.TabPageLoanCurrent)
                     Dim lines = screen.DataGridViewLoansDetails
                     ' The addon loan lists a document with interest lines only; its interest counts.
                     Assert.Equal({"LR-0001", "OR-1001", "OR-1002", "OR-1003"}, Col(lines, "doc_num"))
                     Assert.Equal({"12,000.00", "11,000.00", "10,000.00", "10,000.00"}, Col(lines, "balance"))
                     Assert.Equal("(120.00)", Col(lines, "interest").Last())
                     Assert.Equal({"10,000.00", "1,080.00", "300.00"}, Texts(screen.TextBoxPrincipalBalance, screen.TextBoxInterestBalance, screen.TextBoxServiceBalance))
                     ' Without addon, a document with no principal line has no row, so its interest is left out.
                     Choose(screen.DataGridViewLoans, 1)
                     ' OR-2002, with 30 on the _dim interest account, is absent, and the interest
                     ' balance stays 150.
                     Assert.Equal({"LR-0002", "OR-2001"}, Col(lines, "doc_num"))
                     Assert.Equal({"5,000.00", "150.00", "100.00"}, Texts(screen.TextBoxPrincipalBalance, screen.TextBoxInterestBalance, screen.TextBoxServiceBalance))
                     ' A loan whose first document is FL starts from its lines: no amortization interest, no service fee.
                     Choose(screen.DataGridViewLoans, 2)
                     ' The FL loan is third in the list. Its principal is 4,000 rather than the
                     ' loan_amount of 5,000, and its interest 300 rather than the amortization's
                     ' 100. The boxes then show 4,000 − 500 = 3,500 and 300 − 50 = 250.
                     Assert.Equal({"FL-0001", "OR-4001"}, Col(lines, "doc_num"))
                     Assert.Equal({"4,000.00", "(500.00)"}, Col(lines, "principal"))
                     Assert.Equal({"300.00", "(50.00)"}, Col(lines, "interest"))
                     Assert.Equal({"3,500.00", "250.00", "0.00"}, Texts(screen.TextBoxPrincipalBalance, screen.TextBoxInterestBalance, screen.TextBoxServiceBalance))
                 End Sub, Sub()
                              Line("loan", L1, "OR", "OR-1003", "2023-04-10", I, 0, 120)
                              Line("loan", L2, "OR", "OR-2002", "2024-03-15", ID, 0, 30)
                              ' With addon=0 and maturity in 2099, it is a current loan listed
                              ' after L1 and L2.
                              Dim fl = Loan("LN-0004", 5000, "2024-05-01", "2099-05-01", "addon=0", 2, {100})
                              Line("loan", fl, "FL", "FL-0001", "2024-05-01", P, 4000, 0)
                              Line("loan", fl, "FL", "FL-0001", "", I, 300, 0)
                              Line("loan", fl, "OR", "OR-4001", "2024-06-01", P, 0, 500)
                              Line("loan", fl, "OR", "OR-4001", "", I, 0, 50)
                          End Sub)
    End Sub
End Class
