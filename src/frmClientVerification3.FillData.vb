
' Loads one client's verification data and shows it: the client record and picture, beneficiaries,
' accounts, debit accounts, current loans and loan history. Each set goes through its own data
' adapter into a DataSet, then through a BindingSource into a grid or bound controls. The Shown
' handler builds the fixed adapters, fills the master lists and then binds the client fields. The
' detail fills read the current row of a master grid and rebuild their adapter from GL codes
' looked up for that row. Each of these FillData methods returns early when Client_ID is 0 and
' shows errors in a message box.
Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps keyboard shortcuts to buttons and fields. The checks are separate Ifs, so one key press
    ''' can match more than one: Ctrl+L first passes the plain L check, which focuses the box for
    ''' the current tab, and then the Ctrl+L check moves focus to TextBoxLineNumber.
    ''' </summary>
    Private Sub frmClientVerification3_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.L Then
            ' Plain L picks the line-number box of the current tab: index 1 uses TextBoxLineNumber
            ' and index 2 uses TextBoxLineNumberLoans. On other tabs the key is ignored.
            If TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 2 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If


        ' The keypad divide key and Enter both run the same search as clicking ButtonSearch.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

        If e.KeyCode = Keys.Enter Then
            ButtonSearch.PerformClick()
        End If
        ' F8 prints according to the tab: index 3 clicks ButtonPrint and index 1 clicks
        ' ButtonPrintLoan. On any other tab F8 does nothing.
        If e.KeyCode = Keys.F8 Then
            If TabControl1.SelectedIndex = 3 Then
                ButtonPrint.PerformClick()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ButtonPrintLoan.PerformClick()
            End If

        End If

        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TextBoxLineNumber.Focus()
        End If

        ' Ctrl+P and Ctrl+V work on any tab. Modifiers must equal Control exactly, so Ctrl+Shift+P
        ' does not match.
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            ButtonPrint.PerformClick()
        End If

        If e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control Then
            ButtonViewImage.PerformClick()
        End If
    End Sub


    Private Sub frmClientVerification3_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' The add right for this screen is looked up for the current user on each load and kept in
        ' AddRight.
        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        ' force load of grids
        TabControl1.SelectedTab = TabPageLoanHistory
        ' Only the last selection decides what the user sees: TabPageLoanCurrent is selected last,
        ' so it is the tab showing when the form opens.
        TabControl1.SelectedTab = TabPageAccounts
        TabControl1.SelectedTab = TabPageGeneral
        TabControl1.SelectedTab = TabPageDebitAccounts
        TabControl1.SelectedTab = TabPageLoanCurrent

        ' Every master and detail grid fills its whole tab page.
        DataGridViewLoans.Dock = DockStyle.Fill
        DataGridViewLoansDetails.Dock = DockStyle.Fill
        DataGridViewLoanHistory.Dock = DockStyle.Fill
        DataGridViewLoanHistoryDetail.Dock = DockStyle.Fill
        DataGridViewAccounts.Dock = DockStyle.Fill
        DataGridViewAccountsDetails.Dock = DockStyle.Fill
        DataGridViewDebitAccounts.Dock = DockStyle.Fill
        DataGridViewDebitAccountsDetails.Dock = DockStyle.Fill

        ' vbCrLf puts each caption on two lines, with the statement kind under the word Statement.
        ButtonStatement.Text = "Statement" & vbCrLf & "Monthly"
        ButtonStatement2.Text = "Statement" & vbCrLf & "Period Range"
    End Sub

    ''' <summary>
    ''' Runs after the form is visible, so the wait cursor and DoEvents let the window paint before
    ''' the database work starts. Finally restores the default cursor even when a step throws.
    ''' </summary>
    Private Sub frmClientVerification3_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Adapters for the master lists are built once here. The loan and loan-history detail
            ' adapters are rebuilt in each detail fill instead, because their commands depend on
            ' the GL codes of the selected loan.
            myAdapterClientSelect = CreateAdapterCommands_ClientSelect()
            myAdapterClient = CreateAdapterCommands_Client()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()
            myAdapterBeneficiary = CreateAdapterCommands_Beneficiary()
            myAdapterAccounts = CreateAdapterCommands_Verification_Accounts()
            myAdapterAccountsDetails = CreateAdapterCommands_Verification_AccountsDetails()
            myAdapterDebitAccounts = CreateAdapterCommands_Verification_DebitAccounts()
            myAdapterDebitAccountsDetails = CreateAdapterCommands_Verification_DebitAccountsDetails()
            myAdapterLoans = CreateAdapterCommands_Verification_Loans()
            myAdapterLoanHistory = CreateAdapterCommands_Verification_LoanHistory()

            ' Each fill below needs its adapter from above. With Client_ID 0 the client-specific
            ' fills return at once and leave their datasets without tables.
            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()
            FillDataAccounts()
            FillDataDebitAccounts()
            FillDataLoans()
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()

            'client not loaded
            If myDataSetClient.Tables.Count <= 0 Then
                ' Reached when no client table was loaded, as happens with Client_ID 0. Filling
                ' with a DBNull client id and image id 0 still creates the client and image tables
                ' with their columns, so the bindings below have fields to attach to.
                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")

                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)


                myDataSetClientImage.Tables.Clear()
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")

                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

                LoadPicture()

            End If


            ' These bindings are added only after myBindingSourceClient points at a table with
            ' these columns. Shown occurs once per form, so each property is bound a single time.
            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceClient, "client_code")
            TextBoxAccountName.DataBindings.Add("Text", myBindingSourceClient, "account_name")
            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceClient, "closed")
            TextBoxLastName.DataBindings.Add("Text", myBindingSourceClient, "lastname")
            TextBoxFirstName.DataBindings.Add("Text", myBindingSourceClient, "firstname")
            TextBoxMidName.DataBindings.Add("Text", myBindingSourceClient, "midname")

            ' Combo boxes bind SelectedValue, so each one selects the item whose value matches the
            ' id column of the current client row. This depends on their lists being filled by the
            ' calls above.
            ComboBoxClient_Category.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_category")
            ComboBoxClientType.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_type")


            ComboBoxBranch.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_branch")
            ComboBoxGroup_Area.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgroup_area")
            ComboBoxCluster.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcluster")
            ComboBoxRank.DataBindings.Add("SelectedValue", myBindingSourceClient, "idrank")


            DateTimePickerMembership.DataBindings.Add("Text", myBindingSourceClient, "membership")

            TextBoxEmployee_Id.DataBindings.Add("Text", myBindingSourceClient, "employee_id")


            ' loaded_data is switched on only after all fills and bindings are in place.
            ' FillDataLoanHistory turns it off and back on around its own fill.
            loaded_data = True
            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()
                ' The cluster list is filled for the group area that the binding has just
                ' selected, so this call must come after ComboBoxGroup_Area is bound and
                ' RefreshClient has run.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Tables.Clear removes the table the binding source was bound to, so after refilling for
    ''' Client_ID the source is pointed at the new table.
    ''' </summary>
    Private Sub FillDataClient()
        Try

            If Client_ID = 0 Then Exit Sub
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")

            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The grid and its navigator share one binding source, so moving the position in either one
    ''' moves the other.
    ''' </summary>
    Private Sub FillDataBeneficiary()
        Try

            If Client_ID = 0 Then Exit Sub
            myDataSetBeneficiary.Tables.Clear()
            myAdapterBeneficiary.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterBeneficiary.Fill(myDataSetBeneficiary, "beneficiary")

            myBindingSourceBeneficiary.DataSource = myDataSetBeneficiary.Tables(0)


            DataGridViewBeneficiary.DataSource = myBindingSourceBeneficiary
            BindingNavigatorBeneficiary.BindingSource = myBindingSourceBeneficiary

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub FillDataAccounts()
        Try

            If Client_ID = 0 Then Exit Sub
            ' Clearing the details dataset and setting its id to DBNull keeps entries of a
            ' previously shown account out of view. This method does not refill the details;
            ' FillDataAccountsDetails does.
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value


            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")

            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)


            DataGridViewAccounts.DataSource = myBindingSourceAccounts

            ' MoveFirst makes the first account the current row, which FillDataAccountsDetails
            ' reads through DataGridViewAccounts.CurrentRow.
            myBindingSourceAccounts.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the entries of the account in the current row of DataGridViewAccounts and writes a
    ''' running balance into each row of the details grid.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Dim debitAccount As Boolean
        Try
            If Client_ID = 0 Then Exit Sub
            Dim id As Integer
            Dim credit, debit, balance As Double
            Dim i As Integer
            debitAccount = False


            ' When the account grid is empty, id stays 0 and the query runs for account register
            ' 0.
            If DataGridViewAccounts.Rows.Count > 0 Then
                id = CInt(DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value)
            End If

            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = id

            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")

            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)

            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails

            ' debitAccount stays False in this method, so the balance adds credits and subtracts
            ' debits. For example, credit 100, then debit 30, then credit 5 gives 100, 70 and 75.
            ' Grid row i is assumed to match table row i, which holds right after binding while
            ' the grid is unsorted.
            With myDataSetAccountsDetails.Tables(0)
                balance = 0
                debit = 0
                credit = 0

                For i = 0 To .Rows.Count - 1
                    ' A DBNull debit or credit fails the conversion to Double, and the method ends
                    ' in the Catch message box.
                    debit = .Rows(i).Item("debit")
                    credit = .Rows(i).Item("credit")

                    If debitAccount = True Then
                        balance = balance + debit - credit
                    Else
                        balance = balance + credit - debit
                    End If

                    DataGridViewAccountsDetails.Rows(i).Cells("balance").Value = balance

                    ' For doc_type IN the amount has already entered the balance as a credit. The
                    ' grid then moves it to the interest cell and shows 0 as the credit.
                    If .Rows(i).Item("doc_type") = "IN" Then
                        DataGridViewAccountsDetails.Rows(i).Cells("credit").Value = 0

                        DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = credit
                    Else
                        DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = 0
                    End If

                Next
            End With
            ' MoveLast makes the latest entry current; its balance cell holds the closing balance.
            myBindingSourceAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '===========================
    Private Sub FillDataDebitAccounts()
        Try

            If Client_ID = 0 Then Exit Sub
            ' As in FillDataAccounts, the details are cleared and their id reset to DBNull before
            ' the debit account list is reloaded. The list goes into a table also named accounts,
            ' but in its own dataset.
            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value

            myDataSetDebitAccounts.Tables.Clear()
            myAdapterDebitAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDebitAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterDebitAccounts.Fill(myDataSetDebitAccounts, "accounts")

            myBindingSourceDebitAccounts.DataSource = myDataSetDebitAccounts.Tables(0)


            DataGridViewDebitAccounts.DataSource = myBindingSourceDebitAccounts

            myBindingSourceDebitAccounts.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillDataDebitAccountsDetails()
        Try

            If Client_ID = 0 Then Exit Sub
            Dim id As Integer
            Dim balance As Double
            Dim debit, credit As Double

            ' Unlike the accounts version, this also skips a DBNull idaccount_register. In that
            ' case id stays 0 and CInt is never called on the null.
            If DataGridViewDebitAccounts.Rows.Count > 0 AndAlso IsDBNull(DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value) = False Then
                id = CInt(DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value)
            End If

            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = id

            myAdapterDebitAccountsDetails.Fill(myDataSetDebitAccountsDetails, "accountsdetails")

            myBindingSourceDebitAccountsDetails.DataSource = myDataSetDebitAccountsDetails.Tables(0)

            DataGridViewDebitAccountsDetails.DataSource = myBindingSourceDebitAccountsDetails

            With myDataSetDebitAccountsDetails.Tables(0)
                balance = 0
                debit = 0
                credit = 0

                For i As Integer = 0 To .Rows.Count - 1
                    debit = .Rows(i).Item("debit")
                    credit = .Rows(i).Item("credit")

                    ' Here debits always raise the balance and credits lower it. For example,
                    ' debit 500 then credit 200 gives balances of 500 and 300.
                    balance = balance + debit - credit
                    DataGridViewDebitAccountsDetails.Rows(i).Cells("balance").Value = balance

                Next
            End With
            myBindingSourceDebitAccountsDetails.MoveLast()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '===========================

    Private Sub FillDataLoans()
        Try

            If Client_ID = 0 Then Exit Sub
            ' Both the loan list and its details are cleared. No entries of the previous loan
            ' remain until FillDataLoansDetails runs for the new current row.
            myDataSetLoansDetails.Tables.Clear()
            myDataSetLoans.Tables.Clear()
            myAdapterLoans.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoans.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoans.Fill(myDataSetLoans, "loans")
            myBindingSourceLoans.DataSource = myDataSetLoans.Tables(0)

            DataGridViewLoans.DataSource = myBindingSourceLoans


            myBindingSourceLoans.MoveFirst()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub FillDataLoanHistory()
        Try

            If Client_ID = 0 Then Exit Sub

            ' The Client_ID check sits inside the Try, so even that early exit runs the Finally.
            ' loaded_data is therefore True again after every exit, whether the fill succeeded,
            ' failed or was skipped.
            loaded_data = False
            myDataSetLoanHistoryDetails.Tables.Clear()
            myDataSetLoanHistory.Tables.Clear()
            myAdapterLoanHistory.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoanHistory.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoanHistory.Fill(myDataSetLoanHistory, "loans")
            myBindingSourceLoanHistory.DataSource = myDataSetLoanHistory.Tables(0)

            DataGridViewLoanHistory.DataSource = myBindingSourceLoanHistory
            myBindingSourceLoanHistory.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            loaded_data = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the transactions of the loan in the current row of DataGridViewLoans. It writes a
    ''' running principal balance into each row and puts the final balance in
    ''' TextBoxPrincipalBalance.
    ''' </summary>
    Private Sub FillDataLoansDetails()
        Try

            If Client_ID = 0 Then Exit Sub
            Dim idloan As Integer
            Dim credit, debit, principal_balance As Double
            Dim i As Integer
            Dim service_add_on, addon As Boolean
            Dim gl As GL_INFO = Nothing
            'the interest, service
            Dim GLCode As String = ""
            Dim InterestCode As String = ""
            Dim ServiceCode As String = ""
            Dim FinesCode As String = ""
            addon = False
            service_add_on = False


            ' The GL codes come from the loan's idgl4 account. The interest code is used only for
            ' add-on loans and the service code only when service_add_on is set; otherwise they
            ' stay empty. The fines code is always taken. With no loan rows, idloan is 0 and every
            ' code is empty.
            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = CInt(DataGridViewLoans.CurrentRow.Cells("idloan").Value)
                GLCode = DataGridViewLoans.CurrentRow.Cells("idgl4").Value
                addon = CBool(DataGridViewLoans.CurrentRow.Cells("addon").Value)
                service_add_on = CBool(DataGridViewLoans.CurrentRow.Cells("service_add_on").Value)
                gl = GetGLCodeName(GLCode)
                If addon = True Then
                    InterestCode = gl.interest_code
                End If
                
                If service_add_on = True Then
                    ServiceCode = gl.service_code
                End If
                FinesCode = gl.fines_code


            End If

            myDataSetLoansDetails.Tables.Clear()
            ' The adapter is rebuilt for each loan because its command is built from these codes.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(GLCode, InterestCode, ServiceCode, FinesCode)
            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan

            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")

            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)

            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            With myDataSetLoansDetails.Tables(0)
                principal_balance = 0
                debit = 0
                credit = 0

                For i = 0 To .Rows.Count - 1
                    debit = .Rows(i).Item("debit")
                    credit = .Rows(i).Item("credit")

                    
                    ' Debits raise the principal and credits lower it. For example, debit 10000,
                    ' credit 2000 and credit 1500 give 10000, 8000 and 6500. item_no numbers the
                    ' rows 0, 1 and 2.
                    principal_balance = principal_balance + debit - credit
                    DataGridViewLoansDetails.Rows(i).Cells("balance").Value = principal_balance
                    DataGridViewLoansDetails.Rows(i).Cells("item_no").Value = i

                Next

            End With

            ' FormatNumber gives two decimals, a leading zero and parentheses for negatives: 0.5
            ' shows as 0.50 and -25 as (25.00). A loan with no rows shows 0.00.
            TextBoxPrincipalBalance.Text = FormatNumber(principal_balance, 2, TriState.True, TriState.True)

            myBindingSourceLoansDetails.MoveLast()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Fetches the current loan's detail rows through a second adapter into myDataSetLoansDetails2.
    ''' This method does not bind them to a grid or compute balances.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try

            If Client_ID = 0 Then Exit Sub

            Dim idloan As Integer
            Dim diminishing As Boolean
            Dim gl As GL_INFO = Nothing
            'the interest, service
            Dim GLCode As String = ""
            Dim InterestCode As String = ""
            Dim ServiceCode As String = ""
            Dim FinesCode As String = ""
            diminishing = False


            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = CInt(DataGridViewLoans.CurrentRow.Cells("idloan").Value)
                diminishing = CBool(DataGridViewLoans.CurrentRow.Cells("diminishing").Value)
                GLCode = DataGridViewLoans.CurrentRow.Cells("idgl4").Value
                gl = GetGLCodeName(GLCode)
                ' Here the codes are chosen by the diminishing flag, not by the add-on flags.
                ' Diminishing loans use the _dim interest and service codes and other loans use
                ' the plain ones, so both codes are set whenever a loan row exists.
                If diminishing = True Then
                    InterestCode = gl.interest_code_dim
                    ServiceCode = gl.service_code_dim

                Else
                    InterestCode = gl.interest_code
                    ServiceCode = gl.service_code

                End If

                FinesCode = gl.fines_code

            End If

            myDataSetLoansDetails2.Tables.Clear()

            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit_3(GLCode, InterestCode, ServiceCode, FinesCode)

            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = idloan

            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like FillDataLoansDetails, but for the loan selected in DataGridViewLoanHistory, and
    ''' writes the final principal to TextBoxPrincipalBalance2. No fines code is looked up or passed
    ''' to this adapter.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Dim addon, service_add_on As Boolean
        Try
            If Client_ID = 0 Then Exit Sub

            Dim idloan As Integer
            Dim credit, debit, principal_balance As Double
            Dim i As Integer
            Dim gl As GL_INFO = Nothing
            'the interest, service
            Dim GLCode As String = ""
            Dim InterestCode As String = ""
            Dim ServiceCode As String = ""
            addon = False
            service_add_on = False

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = CInt(DataGridViewLoanHistory.CurrentRow.Cells("idloan").Value)
                GLCode = DataGridViewLoanHistory.CurrentRow.Cells("idgl4").Value
                addon = CBool(DataGridViewLoanHistory.CurrentRow.Cells("addon").Value)
                service_add_on = CBool(DataGridViewLoanHistory.CurrentRow.Cells("service_add_on").Value)
                gl = GetGLCodeName(GLCode)
                If addon = True Then
                    InterestCode = gl.interest_code
                End If

                If service_add_on = True Then
                    ServiceCode = gl.service_code
                End If

            End If

            myDataSetLoanHistoryDetails.Tables.Clear()
            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails_3(GLCode, InterestCode, ServiceCode)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = idloan

            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")

            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)

            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails

            With myDataSetLoanHistoryDetails.Tables(0)
                principal_balance = 0
                debit = 0
                credit = 0

                For i = 0 To .Rows.Count - 1
                    debit = .Rows(i).Item("debit")
                    credit = .Rows(i).Item("credit")

                    ' This is the same running principal as in the current-loan details: each
                    ' row's balance is the previous balance plus debit minus credit, and item_no
                    ' is the zero-based row index.
                    principal_balance = principal_balance + debit - credit
                    DataGridViewLoanHistoryDetail.Rows(i).Cells("balance").Value = principal_balance
                    DataGridViewLoanHistoryDetail.Rows(i).Cells("item_no").Value = i
                Next

            End With

            TextBoxPrincipalBalance2.Text = FormatNumber(principal_balance, 2, TriState.True, TriState.True)

            myBindingSourceLoanHistoryDetails.MoveLast()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like FillDataLoansDetails2, but for the loan selected in the history grid, filling
    ''' myDataSetLoanHistoryDetails2 without binding it to a grid.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Try

            If Client_ID = 0 Then Exit Sub

            Dim idloan As Integer
            Dim diminishing As Boolean
            Dim gl As GL_INFO = Nothing
            'the interest, service
            Dim GLCode As String = ""
            Dim InterestCode As String = ""
            Dim ServiceCode As String = ""
            Dim FinesCode As String = ""
            diminishing = False


            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = CInt(DataGridViewLoanHistory.CurrentRow.Cells("idloan").Value)
                diminishing = CBool(DataGridViewLoanHistory.CurrentRow.Cells("diminishing").Value)
                GLCode = DataGridViewLoanHistory.CurrentRow.Cells("idgl4").Value
                gl = GetGLCodeName(GLCode)
                If diminishing = True Then
                    InterestCode = gl.interest_code_dim
                    ServiceCode = gl.service_code_dim

                Else
                    InterestCode = gl.interest_code
                    ServiceCode = gl.service_code

                End If

                FinesCode = gl.fines_code

            End If

            myDataSetLoanHistoryDetails2.Tables.Clear()

            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2_3(GLCode, InterestCode, ServiceCode, FinesCode)

            myAdapterLoanHistoryDetails2.SelectCommand.Parameters("@idloan").Value = idloan

            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the image rows for Client_ID. LoadPicture is called only after
    ''' myBindingSourceClientImage points at the newly filled table.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try

            If Client_ID = 0 Then Exit Sub
            myDataSetClientImage.Tables.Clear()
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")

            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            LoadPicture()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
