''' <summary>
''' ModuleFunctionLoan on a loan account, its interest and service accounts and a savings account,
''' with posted, unposted and cancelled entries on several dates.
''' </summary>
Public Class ModuleFunctionLoanTests
    ' gl4 ids: the loan account P with its interest I, service S and diminishing ID/SD accounts,
    ' and the savings account SV; L1 (10000, partly paid) and L2 (1000, overpaid); A an account.
    Private P, I, S, ID, SD, SV, L1, L2 As String
    ''' <summary>
    ''' Seed inserts no account_register row; account entries are linked to this id as it stands.
    ''' </summary>
    Private Const A As String = "7"

    ''' <summary>
    ''' Each test starts from a fresh database. The interest and service accounts are inserted
    ''' before P because P's row stores their ids.
    ''' </summary>
    Private Sub Seed()
        Reset()
        I = Exec("INSERT INTO gl4(gl4_code, gl4_name) VALUES('4-01', 'Interest Income')")
        S = Exec("INSERT INTO gl4(gl4_code, gl4_name) VALUES('4-02', 'Service Fee')")
        ID = Exec("INSERT INTO gl4(gl4_code, gl4_name) VALUES('4-03', 'Interest Diminishing')")
        SD = Exec("INSERT INTO gl4(gl4_code, gl4_name) VALUES('4-04', 'Service Diminishing')")
        ' Check_LoanItems and Get_InterestService_FromLoan later return these four ids from P's
        ' row.
        P = Exec("INSERT INTO gl4(gl4_code, gl4_name, interest, service, interest_dim, service_dim) VALUES('1-20', 'Regular Loan', @p0, @p1, @p2, @p3)", I, S, ID, SD)
        SV = Exec("INSERT INTO gl4(gl4_code, gl4_name) VALUES('2-10', 'Savings Deposit')")
        L1 = Loan("LN-001", 10000)
        Entry(L1, P, "2024-01-10", 10000, 0)
        Entry(L1, P, "2024-02-10", 0, 2000)
        ' Cancelled, so every balance must leave the 777 out.
        Entry(L1, P, "2024-02-20", 0, 777, cancelled:=1)
        Entry(L1, P, "2024-03-10", 0, 1500)
        ' Unposted, on the same day as a counted credit, so only the posted flag keeps the 999
        ' out.
        Entry(L1, P, "2024-03-10", 0, 999, posted:=0)
        ' Later than the date the balances are read at, so only the date-free checks count this
        ' 500.
        Entry(L1, P, "2024-05-01", 0, 500)
        Entry(L1, I, "2024-01-10", 600, 0)
        Entry(L1, I, "2024-02-10", 0, 200)
        Entry(L1, S, "2024-01-10", 300, 0)
        Entry(L1, S, "2024-03-10", 0, 100)
        L2 = Loan("LN-002", 1000)
        Entry(L2, P, "2024-01-10", 1000, 0)
        ' The credit exceeds the 1000 debit, so L2's principal is -200.
        Entry(L2, P, "2024-02-10", 0, 1200)
        Entry(L2, I, "2024-01-10", 500, 0)
        Entry(A, SV, "2024-01-15", 0, 1000, link:="account")
        Entry(A, SV, "2024-02-15", 300, 0, link:="account")
        ' The 5000 unposted debit and the 9999 cancelled credit below must both stay out of the
        ' account balances.
        Entry(A, SV, "2024-02-16", 5000, 0, posted:=0, link:="account")
        Entry(A, SV, "2024-02-17", 0, 9999, cancelled:=1, link:="account")
        Entry(A, SV, "2024-03-15", 0, 50, link:="account")
    End Sub

    ''' <summary>
    ''' Inserts the document number first because the loan row refers to it. Every loan is on
    ''' account P, and the new loan's id comes back as text.
    ''' </summary>
    Private Function Loan(ByVal doc_num As String, ByVal amount As Decimal, Optional ByVal idproject As Integer = 1) As String
        Dim iddoc_num = Exec("INSERT INTO doc_num(doc_num) VALUES(@p0)", doc_num)
        Return Exec("INSERT INTO loan(idproject, iddoc_num, idgl4, loan_amount) VALUES(@p0, @p1, @p2, @p3)", idproject, iddoc_num, P, amount)
    End Function

    ''' <summary>One entry of a loan (or, with link "account", of an account) in its own transaction.</summary>
    Private Shared Sub Entry(ByVal id As String, ByVal idgl4 As String, ByVal doc_date As String, ByVal debit As Decimal, ByVal credit As Decimal,
                             Optional ByVal posted As Integer = 1, Optional ByVal cancelled As Integer = 0, Optional ByVal link As String = "loan")
        ' A separate tran per entry lets each entry carry its own date and its own posted and
        ' cancelled flags.
        Dim idtran = Exec("INSERT INTO tran(idproject, doc_date, posted, cancelled) VALUES(1, @p0, @p1, @p2)", doc_date, posted, cancelled)
        Dim idtrandet = Exec("INSERT INTO trandet(idtran, idgl4, debit, credit) VALUES(@p0, @p1, @p2, @p3)", idtran, idgl4, debit, credit)
        ' The link picks both the table and its id column: trandet_loan with idloan, or
        ' trandet_account with idaccount_register.
        Exec("INSERT INTO trandet_" & link & "(idtrandet, id" & If(link = "loan", "loan", "account_register") & ") VALUES(@p0, @p1)", idtrandet, id)
    End Sub

    ''' <summary>
    ''' The first table of a data set, as LoanAppClosing and CheckNegativeBalance read it; each row is
    ''' idloan, doc_num_loan, idgl4, debit, credit and, for an account, idaccount_register, doc_num_ar.
    ''' </summary>
    Private Shared Function Lines(ByVal ParamArray rows As Object()()) As DataSet
        Dim ds As New DataSet
        Dim t = ds.Tables.Add()
        ' Columns are typed Object so that rows can mix Nothing, ids and amounts.
        For Each c In {"idloan", "doc_num_loan", "idgl4", "debit", "credit", "idaccount_register", "doc_num_ar", "gl4_name", "client_code", "account_name"}
            t.Columns.Add(c, GetType(Object))
        Next
        For Each r In rows
            ' Pads each row to seven values with Nothing, then adds the three fixed names. For
            ' example, {paid, "LN-003", P, 0, 600} gets two Nothing values for idaccount_register
            ' and doc_num_ar.
            Dim values = r.Concat(Enumerable.Repeat(Of Object)(Nothing, 7 - r.Length)).Concat({"Regular Loan", "C-0001", "Dela Cruz, Juan"})
            t.Rows.Add(values.ToArray())
        Next
        Return ds
    End Function

    <Fact>
    Public Sub Balances_SumPostedUncancelledEntries()
        Seed()
        ' With the forward date set at the 2000 credit, the Forward result can be compared with
        ' the reloan results.
        Exec("UPDATE project SET forward_balance_date='2024-02-10' WHERE idproject=1")
        Dim d = #3/10/2024#
        ' Loan L1 on 2024-03-10: principal 10000 - 2000 - 1500, interest 600 - 200, service 300 - 100.
        Assert.Equal(6500.0, Get_ClientLoanBalance_Principal(L1, P, d))
        Assert.Equal(6500.0, Get_ClientLoanBalance_Diminishing(L1, P, d))
        Assert.Equal(6500.0, Get_ClientLoanBalance2(L1, P, d))
        Assert.Equal(6500.0, Get_ClientLoanBalance3(L1, P, d, True))
        Assert.Equal(-6500.0, Get_ClientLoanBalance3(L1, P, d, False))
        ' 7100 is the principal 6500 plus interest 400 and service 200.
        Assert.Equal(7100.0, Get_ClientLoanBalance(L1, P, d))
        ' Strictly before the date; Forward up to the project's forward date whatever the date given.
        Assert.Equal(8000.0, Get_ClientLoanBalance2_Reloan(L1, P, d))
        Assert.Equal(8000.0, Get_ClientLoanBalance3_Reloan(L1, P, d, True))
        Assert.Equal(-8000.0, Get_ClientLoanBalance3_Reloan(L1, P, d, False))
        Assert.Equal(8000.0, Get_ClientLoanBalanceForward(L1, P, d))
        ' Loan amount less every credit, whatever its date.
        Assert.Equal(6000.0, Get_ClientLoanBalance_Check(L1, P))
        Assert.Equal(6000.0, Get_ClientLoanBalance_Close(L1))
        ' Account A: credit minus debit up to the date, or over every date.
        Assert.Equal(700.0, Get_Client_Account_Balance_PerDate(A, #2/15/2024#))
        Assert.Equal(-700.0, Get_Client_Account_Balance_PerDate_Debit(A, #2/15/2024#))
        Assert.Equal(750.0, Get_Client_Account_Balance_Check(A))
    End Sub

    <Fact>
    Public Sub Balances_OfAnOverpaidLoan()
        Seed()
        Exec("UPDATE project SET forward_balance_date='2024-03-10' WHERE idproject=1")
        ' The principal of -200 is returned before L2's interest of 500 is added.
        Assert.Equal(-200.0, Get_ClientLoanBalance(L2, P, #3/10/2024#))
        Assert.Equal(-200.0, Get_ClientLoanBalance_Diminishing(L2, P, #3/10/2024#))
        ' Forward gives 0 here, not the -200 that the other two return.
        Assert.Equal(0.0, Get_ClientLoanBalanceForward(L2, P, #3/10/2024#))
    End Sub

    <Fact>
    Public Sub LoanAppClosing_ClosesOnlyAPaidLoan()
        Seed()
        Dim paid = Loan("LN-003", 1000)
        Entry(paid, P, "2024-01-10", 1000, 0)
        Entry(paid, P, "2024-02-10", 0, 400)
        Entry(paid, P, "2024-03-10", 0, 600)
        ' This loan has a row but no entries at all, not even its principal debit.
        Dim unpaid = Loan("LN-004", 2000) ' no posted payment yet
        ' The rows are: an empty row, the paid loan on P and on the interest account, the unpaid
        ' loan, and L1 with 6000 still open. Only one message may come.
        Dim texts = WithMsgBoxes(Sub() LoanAppClosing(Lines({Nothing}, {paid, "LN-003", P, 0, 600}, {paid, "LN-003", I, 0, 50},
                                                            {unpaid, "LN-004", P, 0, 0}, {L1, "LN-001", P, 0, 1500})))
        Assert.Equal(1, texts.Count)
        Assert.Contains("LN-003", texts(0))
        ' GROUP_CONCAT lists every closed loan, so any id besides paid would show that another
        ' loan was closed.
        Assert.Equal(paid, Scalar("SELECT GROUP_CONCAT(idloan) FROM loan WHERE closed=1").ToString)
        ' A balance that cannot be read closes nothing.
        Exec("RENAME TABLE trandet_loan TO trandet_loan_gone")
        texts = WithMsgBoxes(Sub() LoanAppClosing(Lines({unpaid, "LN-004", P, 0, 0})))
        Assert.Contains("trandet_loan", texts.Single())
        Assert.Equal(paid, Scalar("SELECT GROUP_CONCAT(idloan) FROM loan WHERE closed=1").ToString)
    End Sub

    <Fact>
    Public Sub CheckNegativeBalance_FalseOnlyForRowsBelowZero()
        Seed()
        ' With no payments, this loan's check balance is its whole amount, 4321.09.
        Dim unpaid = Loan("LN-004", 4321.09) ' no posted payment yet
        ' Paying L1 off, a first payment, rows on the interest accounts and emptying the account.
        Dim texts = WithMsgBoxes(Sub() Assert.True(CheckNegativeBalance(Lines({L1, "LN-001", P, 0, 6000}, {unpaid, "LN-004", P, 0, 1000},
            {L1, "LN-001", I, 0, 99999}, {L1, "LN-001", ID, 0, 99999}, {Nothing, Nothing, SV, 750, 0, A, "AR-001"}))))
        Assert.Empty(texts)
        ' Each row goes 0.01 below zero: 6000.01, 4321.1 against 4321.09, and 750.01. One message
        ' is shown per row, in row order.
        texts = WithMsgBoxes(Sub() Assert.False(CheckNegativeBalance(Lines({L1, "LN-001", P, 0, 6000.01}, {unpaid, "LN-004", P, 0, 4321.1},
            {Nothing, Nothing, SV, 750.01, 0, A, "AR-001"}))))
        Assert.Equal(3, texts.Count)
        Assert.Contains("-0.01", texts(0))
        Assert.Contains("LN-004", texts(1))
        Assert.Contains("AR-001", texts(2))
        ' A row that cannot be read is not taken as balanced.
        texts = WithMsgBoxes(Sub() Assert.False(CheckNegativeBalance(Lines({L1, "LN-001", P, Nothing, 100}))))
        Assert.Single(texts)
    End Sub

    <Fact>
    Public Sub ResetAndPostAll_ChangeOnlyTheCurrentProject()
        Seed()
        Loan("LN-201", 100, idproject:=2)
        ' Before the reset, project 1's two loans read 0:... only after it; here project 2's
        ' single loan gives 5+6+7 = 18 and a flag total of 1.
        Exec("UPDATE loan SET loan_balance=5, interest_forward=6, service_forward=7, posted=0, released=0, closed=1")
        ' The blank script must hold both document types for the posting below to have anything to
        ' post.
        Dim cv = GetDocTypeID("CASH DISBURSEMENT"), dm = GetDocTypeID("DM/CM")
        Assert.NotEqual("", cv)
        Assert.NotEqual("", dm)
        Exec("INSERT INTO tran(idproject, iddoc_type, doc_date, posted, cancelled) VALUES(1, @p0, '2024-04-01', 0, 0), (1, @p1, '2024-04-01', 0, 0), " &
             "(1, 999, '2024-04-01', 0, 0), (2, @p0, '2024-04-01', 0, 0), (2, @p1, '2024-04-01', 0, 0)", cv, dm)
        ' Lists the posted flags of the five trans inserted below, in id order; they share one
        ' doc_date.
        Dim posted = Function() Scalar("SELECT GROUP_CONCAT(posted ORDER BY idtran) FROM tran WHERE doc_date='2024-04-01'").ToString
        ' Gives "balances:flags" for a project: the three balance columns summed as a whole
        ' number, then posted, released and closed summed.
        Dim loans = Function(project As Integer) Scalar("SELECT CONCAT(CAST(SUM(loan_balance + interest_forward + service_forward) AS SIGNED), ':', SUM(posted + released + closed)) FROM loan WHERE idproject=@p0", project).ToString

        Assert.True(Reset_Loan_FWD_Balance())
        ' Project 1's balances go to 0 and its flag total stays 2; project 2 is untouched.
        Assert.Equal({"0:2", "18:1"}, {loans(1), loans(2)})
        ' Answering No shows only the question and posts nothing.
        Assert.Equal({"Post All Loans. Continue?"}, WithMsgBoxes(AddressOf Post_All_Loans, "No"))
        Assert.Equal("0,0,0,0,0", posted())
        Assert.Equal(2, WithMsgBoxes(AddressOf Post_All_Loans, "Yes").Count)
        Assert.Equal({"0:4", "18:1"}, {loans(1), loans(2)})
        ' Only project 1's two trans of the looked-up types are posted. The third, whose doc type
        ' is neither of the two, stays unposted, and so do project 2's.
        Assert.Equal("1,1,0,0,0", posted())
    End Sub

    <Fact>
    Public Sub LookUps_FindWhatExists()
        Seed()
        Dim iddoc_num = Scalar("SELECT iddoc_num FROM doc_num WHERE doc_num='LN-001'").ToString
        Dim idmode = Exec("INSERT INTO modepayment(modepayment) VALUES('MONTHLY')")
        ' Fills the loan columns that Check_Loan_INFO reads back.
        Exec("UPDATE loan SET maturity='2025-01-10', terms=12, principal=10000, interest=1200, amortization=933.33, idmodepayment=@p0, notes='Salary loan' WHERE idloan=@p1", idmode, L1)
        Dim idtran = Exec("INSERT INTO tran(idproject, iddoc_num, doc_date) VALUES(1, @p0, '2024-01-10')", iddoc_num)
        Dim idcheck_out = Exec("INSERT INTO check_out(idcheck_num) VALUES(55)")
        ' Interest totals 100.25 + 99.75 = 200 and service totals 20 + 20.5 = 40.5.
        Exec("INSERT INTO amort(idloan, interest, service) VALUES(@p0, 100.25, 20), (@p0, 99.75, 20.5)", L1)

        ' Each look-up gives the id of the row it finds by number. The checkout is found by its
        ' check number, 55.
        Assert.Equal({CInt(L1), CInt(iddoc_num), CInt(idcheck_out), CInt(idtran)},
                     {Check_LoanNumber_Exist("LN-001"), Check_LoanNumber_Exist_Doc_Num("LN-001"), Check_CheckOut_Exist_Doc_Num("55"), Check_DocNum_Exist_Doc_Num(iddoc_num)})
        Assert.Equal({0, 0, 0, 0}, {Check_LoanNumber_Exist("LN-999"), Check_LoanNumber_Exist_Doc_Num("LN-999"), Check_CheckOut_Exist_Doc_Num("56"), Check_DocNum_Exist_Doc_Num("999")})
        Dim items = Check_LoanItems("LN-001")
        Assert.Equal({L1, P, "LN-001", "Regular Loan", I, S, ID, SD},
                     {items.idloan, items.idgl4, items.doc_num, items.loan_title, items.interest_code, items.service_code, items.interest_code_dim, items.service_code_dim})
        Assert.Equal(New LOAN_ITEMS, Check_LoanItems("LN-999"))
        Dim info = Check_Loan_INFO(L1)
        ' Terms come back as text with two decimals, so 12 reads "12.00".
        Assert.Equal({L1, "LN-001", "Regular Loan", I, "12.00", "MONTHLY", "Salary loan"},
                     {info.idloan, info.doc_num, info.loan_title, info.interest_code, info.loan_terms, info.loan_mode, info.loan_notes})
        Assert.Equal(#1/10/2025#, info.loan_maturity)
        Assert.Equal({10000.0, 1200.0, 933.33}, {CDbl(info.loan_principal), CDbl(info.loan_interest), CDbl(info.loan_amortization)})
        Assert.Equal(New LOAN_INFO, Check_Loan_INFO("999"))
        Dim gl = Get_InterestService_FromLoan(L1)
        Assert.Equal({P, "1-20", "Regular Loan", I, S, ID, SD}, {gl.idgl4, gl.gl4_code, gl.gl4_name, gl.interest_code, gl.service_code, gl.interest_code_dim, gl.service_code_dim})
        Assert.Equal(New GL_INFO, Get_InterestService_FromLoan("999"))
        ' Amortization totals; a loan without rows gives 0.
        Assert.Equal({200.0, 40.5, 0.0, 0.0}, {Get_TotalInterest_FromAmort(L1), Get_TotalService_FromAmort(L1), Get_TotalInterest_FromAmort(L2), Get_TotalService_FromAmort(L2)})
    End Sub

    <Fact>
    Public Sub NearestHundred_RoundsHalfToEven_AgeInMonths_CountsMonthBoundaries()
        ' Halves go to the even hundred: 250 goes down to 200 and 350 goes up to 400; 1249 is
        ' below the half and goes to 1200.
        Assert.Equal({1200.0, 200.0, 400.0}, {CDbl(NearestHundred(1249)), CDbl(NearestHundred(250)), CDbl(NearestHundred(350))})
        ' Only a month boundary counts: from the last day of one month to the first of the next is
        ' 1, while the first to the last day of the same month is 0.
        Assert.Equal({1L, 0L}, {AgeInMonths(#1/31/2024#, #2/1/2024#), AgeInMonths(#1/1/2024#, #1/31/2024#)})
    End Sub

    <Theory>
    <InlineData("2024-06-14", 33)>
    <InlineData("2024-06-15", 34)>
    <InlineData("2024-05-20", 33)>
    <InlineData("2024-07-01", 34)>
    Public Sub GetAge_CountsWholeYearsOnTheDate(ByVal curr_date As String, ByVal age As Integer)
        ' The day before the birthday still gives the lower age, and the birthday itself gives the
        ' higher one.
        Assert.Equal(age, Get_Age(#6/15/1990#, Date.Parse(curr_date)))
    End Sub
End Class
