' Builds per-transaction loan breakdowns in the detail grids from posted ledger lines, and shows
' the resulting interest and service balances in text boxes. ViewInterest works on the
' current-loan controls (DataGridViewLoans, myDataSetLoansDetails2, myBindingSourceLoansDetails),
' and ViewInterest2 runs the same steps on the loan-history controls. Both need the detail data
' set already filled and the detail grid rows in the same order as the binding source, because
' Find results are used as grid row indexes. The adapter builders map @idloan to a source column
' but give it no value, so a caller must set it before Fill. The remaining handlers open other
' forms with the client or the selected loan id.
Imports MySql.Data.MySqlClient

Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    '========================================================

    '===========================================================

    Private Sub ViewInterest()
        ' Any exception, such as converting a DBNull cell or naming a missing grid column, lands
        ' in the Catch and is shown in a message box; grid cells changed before the failure keep
        ' their new values.
        Try

            ' With no tables loaded there is nothing to show, and the balance text boxes keep
            ' whatever they held before.
            If myDataSetLoans.Tables.Count <= 0 Then Exit Sub
            If myDataSetLoansDetails2.Tables.Count <= 0 Then Exit Sub

            '===================================================

            Dim myTableTrandet As DataTable
            myTableTrandet = myDataSetLoansDetails2.Tables(0)

            ' With no ledger lines, neither the grid nor the balance text boxes are touched.
            If myTableTrandet.Rows.Count > 0 Then

                '===========================================================
                Dim grand_principal As Double = 0
                Dim grand_interest As Double = 0
                Dim grand_service As Double = 0
                Dim grand_fines As Double = 0

                Dim previous_principal As Double = 0
                Dim previous_interest As Double = 0
                Dim previous_service As Double = 0
                Dim previous_fines As Double = 0
                Dim fl As Boolean = False
                Dim doc_type_borrow As String = ""
                ' The doc type of the first ledger line sets the mode. When it is "FL", seeding
                ' row 0 with the opening principal, interest and service is skipped, and ledger
                ' lines that map to row 0 are added like any other row.
                doc_type_borrow = myDataSetLoansDetails2.Tables(0).Rows(0)("doc_type")
                If doc_type_borrow = "FL" Then fl = True
                '===========================================================
                'always first row

                For Each row As DataGridViewRow In DataGridViewLoansDetails.Rows
                    row.Cells("principal").Value = 0
                    row.Cells("interest").Value = 0
                    row.Cells("service").Value = 0
                    row.Cells("payment").Value = 0
                Next
                '===========================================================
                Dim glcodename As GL_INFO = Nothing
                Dim interest_code As String = ""
                Dim service_code As String = ""
                Dim fines_code As String = ""

                Dim diminishing As Boolean = False
                Dim idgl4 As String = ""
                Dim idloan As Integer = 0

                ' The selected loan supplies the loan id, its principal account idgl4 and the
                ' diminishing flag. If the grid has no rows, all the account codes stay empty
                ' strings.
                If DataGridViewLoans.Rows.Count > 0 Then
                    idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value

                    diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                    idgl4 = DataGridViewLoans.CurrentRow.Cells("idgl4").Value
                    ' GetGLCodeName maps the principal account to the related interest, service
                    ' and fines accounts that the Select Case below matches against.
                    glcodename = GetGLCodeName(idgl4)

                    ' Diminishing loans use the _dim interest and service accounts, so ledger
                    ' lines posted to the other pair would match no case.
                    If diminishing = True Then
                        interest_code = glcodename.interest_code_dim
                        service_code = glcodename.service_code_dim
                    Else
                        interest_code = glcodename.interest_code
                        service_code = glcodename.service_code

                    End If

                    fines_code = glcodename.fines_code
                End If


                '=======================================================================
                Dim total_interest As Double = 0
                '===============================================
                If fl = False Then
                    ' Outside FL mode, the opening interest is the amortization total for the
                    ' loan, written to row 0. A total of zero or less leaves grand_interest at 0
                    ' and row 0's interest at the 0 set above.
                    total_interest = Get_TotalInterest_FromAmort(idloan)
                    If total_interest > 0 Then
                        grand_interest = total_interest
                        DataGridViewLoansDetails.Rows(0).Cells("interest").Value = grand_interest
                    End If
                End If

                If fl = False Then
                    ' The service charge is loan_amount times service_rate percent, with the rate
                    ' fraction rounded to 4 places and the product to 2. For example, 50,000 at
                    ' 2.5 gives 0.025 and a service of 1,250.00. A DBNull rate leaves the service
                    ' at 0, which is still written to row 0.
                    If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                        grand_principal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        Dim total_service As Double = 0
                        total_service = Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                        grand_service = Math.Round((grand_principal * total_service), 2)

                    End If
                    DataGridViewLoansDetails.Rows(0).Cells("service").Value = grand_service
                End If

                If fl = False Then
                    ' The principal is set to loan_amount whether or not the service branch ran,
                    ' so the running principal starts at the full loan amount on row 0.
                    grand_principal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value

                    DataGridViewLoansDetails.Rows(0).Cells("principal").Value = grand_principal
                End If

                ' Each ledger line is added to the grid row of its transaction. The grand totals
                ' start from the opening figures above, so after the loop they hold the balances.
                For i As Integer = 0 To myTableTrandet.Rows.Count - 1

                    Dim idgl4_record As String = Nothing

                    Dim gl4_code As String = Nothing
                    Dim idtran As String = Nothing
                    Dim debitA As Double = 0
                    Dim creditA As Double = 0

                    ' When both debit and credit are null, idtran stays Nothing and the check
                    ' below skips the line.
                    If Not IsDBNull(myTableTrandet.Rows(i)("debit")) Or Not IsDBNull(myTableTrandet.Rows(i)("credit")) Then
                        debitA = myTableTrandet.Rows(i)("debit")
                        creditA = myTableTrandet.Rows(i)("credit")
                        idtran = myTableTrandet.Rows(i)("idtran")
                        idgl4_record = myTableTrandet.Rows(i)("idgl4")
                        gl4_code = myTableTrandet.Rows(i)("gl4_code")
                    End If

                    ' In VB, comparing a String to Nothing with = is true for Nothing and for "",
                    ' so lines without a transaction id are dropped.
                    If idtran = Nothing Then Continue For
                    ' Find returns the index of the first binding-source row with this idtran, or
                    ' -1 when there is none. That index is then used directly as a grid row index.
                    Dim row As Integer = myBindingSourceLoansDetails.Find("idtran", idtran)
                    ' Outside FL mode, row 0 already holds the seeded opening figures, so ledger
                    ' lines of the transaction on row 0 are not added on top of them.
                    If fl = False Then
                        If row = 0 Then Continue For
                    End If

                    If row < 0 Then Continue For
                    ' Cases are tested in order and only the first match runs, so if two codes are
                    ' equal the later case never fires. A line matching no code changes no totals,
                    ' but it still rewrites the payment cell below. Principal, interest and
                    ' service move by debit minus credit, so a payment credit lowers them; fines
                    ' use credit minus debit. For example, a 1,000 principal credit lowers both
                    ' the row principal and grand_principal by 1,000.
                    Select Case idgl4_record
                        Case idgl4
                            DataGridViewLoansDetails.Rows(row).Cells("principal").Value += debitA - creditA
                            grand_principal += debitA - creditA
                            ' The previous_ values keep the last credit seen for each bucket and
                            ' are never reset between transactions. For example, a transaction
                            ' crediting principal 1,000 and interest 200, followed by one
                            ' crediting only interest 150, gives the later row a payment of
                            ' 1,150.00.
                            previous_principal = creditA
                        Case interest_code
                            DataGridViewLoansDetails.Rows(row).Cells("interest").Value += debitA - creditA
                            grand_interest += debitA - creditA
                            previous_interest = creditA
                        Case service_code
                            DataGridViewLoansDetails.Rows(row).Cells("service").Value += debitA - creditA
                            grand_service += debitA - creditA
                            previous_service = creditA
                        Case fines_code
                            DataGridViewLoansDetails.Rows(row).Cells("fines").Value += creditA - debitA
                            grand_fines += creditA - debitA
                            previous_fines = creditA
                    End Select
                    ' Payment is overwritten on every matched line, so a row ends with the sum
                    ' computed at its last ledger line, rounded to 2 places.
                    DataGridViewLoansDetails.Rows(row).Cells("payment").Value = Math.Round((previous_principal + previous_interest + previous_service + previous_fines), 2)

                Next


                ' Only the interest and service boxes are set here. With both TriState.True
                ' options, a negative balance shows in parentheses with a leading zero, e.g. -0.5
                ' becomes (0.50).
                TextBoxInterestBalance.Text = FormatNumber(grand_interest, 2, TriState.True, TriState.True)
                TextBoxServiceBalance.Text = FormatNumber(grand_service, 2, TriState.True, TriState.True)
            End If

            myTableTrandet = Nothing
            Exit Sub

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation + vbOKOnly, Text)
        End Try
    End Sub

    Private Sub ViewInterest2()

        Try

            ' Same guards as ViewInterest, but against the history data sets; with no tables, the
            ' history balance boxes are left as they were.
            If myDataSetLoanHistory.Tables.Count <= 0 Then Exit Sub
            If myDataSetLoanHistoryDetails2.Tables.Count <= 0 Then Exit Sub

            '===================================================

            Dim myTableTrandet As DataTable
            myTableTrandet = myDataSetLoanHistoryDetails2.Tables(0)

            ' Runs the ViewInterest steps on the history grid. Unlike ViewInterest, it does not
            ' read gl4_code and does not zero payment cells, which are overwritten below rather
            ' than added to.
            If myTableTrandet.Rows.Count > 0 Then

                '===========================================================
                Dim grand_principal As Double = 0
                Dim grand_interest As Double = 0
                Dim grand_service As Double = 0
                Dim grand_fines As Double = 0

                Dim previous_principal As Double = 0
                Dim previous_interest As Double = 0
                Dim previous_service As Double = 0
                Dim previous_fines As Double = 0
                Dim fl As Boolean = False
                Dim doc_type_borrow As String = ""
                ' An "FL" doc type on the first history ledger line switches off the row 0
                ' seeding, as in ViewInterest.
                doc_type_borrow = myDataSetLoanHistoryDetails2.Tables(0).Rows(0)("doc_type")
                If doc_type_borrow = "FL" Then fl = True
                '===========================================================
                'always first row

                For Each row As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows
                    row.Cells("principal").Value = 0
                    row.Cells("interest").Value = 0
                    row.Cells("service").Value = 0
                Next
                '===========================================================
                Dim glcodename As GL_INFO = Nothing
                Dim interest_code As String = ""
                Dim service_code As String = ""

                Dim diminishing As Boolean = False
                Dim idgl4 As String = ""
                Dim fines_code As String = ""
                Dim idloan As Integer = 0

                ' Account codes and the loan id come from the selected DataGridViewLoanHistory
                ' row, so the history breakdown follows that grid's selection, not the
                ' current-loans grid.
                If DataGridViewLoanHistory.Rows.Count > 0 Then
                    idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan").Value

                    diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing").Value
                    idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4").Value
                    glcodename = GetGLCodeName(idgl4)


                    If diminishing = True Then
                        interest_code = glcodename.interest_code_dim
                        service_code = glcodename.service_code_dim
                    Else
                        interest_code = glcodename.interest_code
                        service_code = glcodename.service_code

                    End If

                    fines_code = glcodename.fines_code
                End If


                '=======================================================================
                Dim total_interest As Double = 0
                '===============================================
                If fl = False Then
                    ' The opening interest comes from the amortization total of the history loan,
                    ' and only a positive total replaces the zero in row 0.
                    total_interest = Get_TotalInterest_FromAmort(idloan)
                    If total_interest > 0 Then
                        grand_interest = total_interest
                        DataGridViewLoanHistoryDetail.Rows(0).Cells("interest").Value = grand_interest
                    End If
                End If

                If fl = False Then
                    ' Same service arithmetic as ViewInterest. For example, loan_amount 20,000
                    ' with service_rate 3 gives 0.03 and 600.00.
                    If Not IsDBNull(DataGridViewLoanHistory.CurrentRow.Cells("service_rate").Value) Then
                        grand_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount").Value
                        Dim total_service As Double = 0
                        total_service = Math.Round(DataGridViewLoanHistory.CurrentRow.Cells("service_rate").Value / 100, 4)
                        grand_service = Math.Round((grand_principal * total_service), 2)

                    End If
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("service").Value = grand_service
                End If

                If fl = False Then
                    grand_principal = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount").Value


                    DataGridViewLoanHistoryDetail.Rows(0).Cells("principal").Value = grand_principal
                End If

                For i As Integer = 0 To myTableTrandet.Rows.Count - 1

                    Dim idgl4_record As String = Nothing

                    Dim idtran As String = Nothing
                    Dim debitA As Double = 0
                    Dim creditA As Double = 0

                    If Not IsDBNull(myTableTrandet.Rows(i)("debit")) Or Not IsDBNull(myTableTrandet.Rows(i)("credit")) Then
                        debitA = myTableTrandet.Rows(i)("debit")
                        creditA = myTableTrandet.Rows(i)("credit")
                        idtran = myTableTrandet.Rows(i)("idtran")
                        idgl4_record = myTableTrandet.Rows(i)("idgl4")
                    End If

                    If idtran = Nothing Then Continue For
                    ' Uses the history binding source, whose row order must match
                    ' DataGridViewLoanHistoryDetail for the index to point at the right grid row.
                    Dim row As Integer = myBindingSourceLoanHistoryDetails.Find("idtran", idtran)
                    If fl = False Then
                        ' Skipping row 0 keeps the seeded loan amount, amortization interest and
                        ' service from having that transaction's ledger amounts added to them.
                        If row = 0 Then Continue For
                    End If

                    If row < 0 Then Continue For
                    ' Matching rules and signs are the same as in ViewInterest: principal,
                    ' interest and service by debit minus credit, fines by credit minus debit.
                    Select Case idgl4_record
                        Case idgl4
                            DataGridViewLoanHistoryDetail.Rows(row).Cells("principal").Value += debitA - creditA
                            grand_principal += debitA - creditA
                            previous_principal = creditA

                        Case interest_code
                            DataGridViewLoanHistoryDetail.Rows(row).Cells("interest").Value += debitA - creditA
                            grand_interest += debitA - creditA
                            previous_interest = creditA
                        Case service_code
                            DataGridViewLoanHistoryDetail.Rows(row).Cells("service").Value += debitA - creditA
                            grand_service += debitA - creditA
                            previous_service = creditA
                        Case fines_code
                            DataGridViewLoanHistoryDetail.Rows(row).Cells("fines").Value += creditA - debitA
                            grand_fines += creditA - debitA
                            previous_fines = creditA

                    End Select
                    ' Like ViewInterest, this sums the latest credits of all four buckets, which
                    ' can carry over from earlier transactions.
                    DataGridViewLoanHistoryDetail.Rows(row).Cells("payment").Value = Math.Round((previous_principal + previous_interest + previous_service + previous_fines), 2)

                Next


                ' Writes the history balances to the "2" text boxes, leaving the current-loan
                ' boxes as ViewInterest set them.
                TextBoxInterestBalance2.Text = FormatNumber(grand_interest, 2, TriState.True, TriState.True)
                TextBoxServiceBalance2.Text = FormatNumber(grand_service, 2, TriState.True, TriState.True)


            End If

            myTableTrandet = Nothing
            Exit Sub

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation + vbOKOnly, Text)
        End Try
    End Sub

    ''' <summary>
    ''' This resets both sets of balance boxes, the current loans' and the history's.
    ''' </summary>
    Private Sub RefreshTotals()

        ' The literal "0.00" matches what FormatNumber with 2 decimals gives for a zero balance,
        ' so a reset box looks like a computed zero.
        TextBoxPrincipalBalance.Text = "0.00"
        TextBoxInterestBalance.Text = "0.00"
        TextBoxServiceBalance.Text = "0.00"
        TextBoxPrincipalBalance2.Text = "0.00"
        TextBoxInterestBalance2.Text = "0.00"
        TextBoxServiceBalance2.Text = "0.00"


    End Sub


    Private Sub ButtonShowImages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub

    Private Sub ButtonPrintLoanHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintLoanHistory.Click

    End Sub

    Private Sub ButtonPrintCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintCustom.Click

    End Sub

    Private Sub ButtonCustomise_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ButtonPrintLedger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintLedger.Click

    End Sub

    Private Sub ButtonPassbookLoanCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPassbookLoanCustom.Click

    End Sub
    Private Sub ButtonPrintLedgerLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintLedgerLoan.Click

    End Sub
    Private Sub ButtonPrintLedgerLoan2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintLedgerLoan2.Click

    End Sub

    Private Sub ButtonPassbookLoanCustom2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPassbookLoanCustom2.Click

    End Sub

    Private Sub ButtonRefreshClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRefreshClient.Click
        ' Passes the same client id, code and name as ButtonCreditStatement_Click, taking the code
        ' and name from fSelectClient's return values, and then opens the credit statement
        ' modally.
        fReportClientStatementCredit.idclient_pass = Client_ID
        fReportClientStatementCredit.client_code_pass = fSelectClient.client_code_return
        fReportClientStatementCredit.account_name_pass = fSelectClient.client_name_return
        fReportClientStatementCredit.ShowDialog()

    End Sub
    Private Sub DataGridViewDebitAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewDebitAccounts.SelectionChanged
        ' SelectionChanged can also fire while the grid is being filled. The loaded_data flag
        ' stops detail loading until the form sets it.
        If loaded_data = False Then Exit Sub
        FillDataDebitAccountsDetails()
    End Sub

    Private Sub ButtonStatement2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStatement2.Click

    End Sub

    Private Sub ButtonCreditStatement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCreditStatement.Click
        ' ShowDialog blocks this form until the statement form closes, so the pass values are read
        ' by that form while it is open.
        fReportClientStatementCredit.idclient_pass = Client_ID
        fReportClientStatementCredit.client_code_pass = fSelectClient.client_code_return
        fReportClientStatementCredit.account_name_pass = fSelectClient.client_name_return
        fReportClientStatementCredit.ShowDialog()

    End Sub


    Private Function CreateAdapterCommands_Verification_LoansDetails_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySqlDataAdapter
        Dim myAdapterList As New MySqlDataAdapter
        ' Returns one row per document, grouped by doc type and number. Debit and credit sum only
        ' the principal account's lines; interest and service lines pass the WHERE but add 0, so a
        ' document with no principal line shows 0 and 0. Only posted, uncancelled transactions are
        ' included. Columns outside the aggregates, such as idtran and doc_date, come from one row
        ' of each group.
        myAdapterList.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapterList.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterList.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        Return myAdapterList
    End Function

    Private Function CreateAdapterCommands_Verification_LoansDetailsEdit_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySqlDataAdapter
        Dim myAdapterList As New MySqlDataAdapter
        ' Returns one row per ledger line on the principal, interest, service or fines account,
        ' with the account's short name and code, ordered by document date and then line id. These
        ' carry the idtran, idgl4, gl4_code, debit, credit and doc_type columns that ViewInterest
        ' reads.
        myAdapterList.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,td.idtrandet", myConn)
        myAdapterList.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterList.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        ' The update writes back only debit and credit, keyed by idtrandet, so after editing a
        ' filled table, Update saves amount changes and no other columns.
        myAdapterList.UpdateCommand = New MySqlCommand("UPDATE trandet SET debit=@debit,credit=@credit WHERE idtrandet=@idtrandet ", myConn)
        myAdapterList.UpdateCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")
        myAdapterList.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Decimal, 20, "debit")
        myAdapterList.UpdateCommand.Parameters.Add("@credit", MySqlDbType.Decimal, 20, "credit")
        Return myAdapterList
    End Function

    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails2_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySqlDataAdapter
        Dim myAdapterList As New MySqlDataAdapter
        ' Same per-line select as the edit adapter, but ordered by document date and then
        ' transaction id, with no update command. It yields the idtran, idgl4, debit, credit and
        ' doc_type columns that ViewInterest2 reads.
        myAdapterList.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,t.idtran", myConn)
        myAdapterList.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterList.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myAdapterList
    End Function

    Private Function CreateAdapterCommands_Verification_LoanHistoryDetails_3(principal_id As String, interest_id As String, service_id As String) As MySqlDataAdapter
        Dim myAdapterList As New MySqlDataAdapter
        ' A grouped per-document summary like the loans-details adapter, also returning td.idgl4
        ' from one row of each group. Sums count only principal lines, and the fines account is
        ' outside the filter.
        myAdapterList.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.idgl4,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapterList.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myAdapterList.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapterList.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        Return myAdapterList
    End Function

    Private Sub ButtonAmortization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAmortization.Click
        ' The loan id comes from the current row of DataGridViewLoans, and the dialog opens only
        ' when that grid has rows.
        If DataGridViewLoans.Rows.Count > 0 Then

            fAmortization.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value

            fAmortization.ShowDialog()

        End If
    End Sub

    Private Sub ButtonCoMaker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCoMaker.Click
        ' Hands the selected loan's id to fCoMaker before opening it modally; with no loan rows,
        ' nothing opens.
        If DataGridViewLoans.Rows.Count > 0 Then

            fCoMaker.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value

            fCoMaker.ShowDialog()

        End If
    End Sub
    Private Sub ButtonNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonNotes.Click
        ' Hands the selected loan's id to fNotes before showing it, the same way the amortization
        ' and co-maker buttons do.
        If DataGridViewLoans.Rows.Count > 0 Then


            fNotes.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value

            fNotes.ShowDialog()

        End If
    End Sub
End Class
