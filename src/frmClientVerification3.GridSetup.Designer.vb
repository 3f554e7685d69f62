Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewBeneficiary, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewAccounts, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewAccountsDetails, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoans, 6, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoansDetails, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoanHistory, 6, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoanHistoryDetail, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewDebitAccounts, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewDebitAccountsDetails, 5, True, False)

        '
        'DataGridViewBeneficiary
        '
        With DataGridViewBeneficiary
            Dim idbeneficiary As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idclient As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim beneficiary_name As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim relation As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim date_entered As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idusers As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim user_name As New System.Windows.Forms.DataGridViewTextBoxColumn
            '
            'idbeneficiary
            '
            With idbeneficiary
                .DataPropertyName = "idbeneficiary"
                .HeaderText = "idbeneficiary"
                .Name = "idbeneficiary"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            '
            'idclient
            '
            With idclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            '
            'name
            '
            With beneficiary_name
                .DataPropertyName = "name"
                .HeaderText = "Name"
                .Name = "name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            End With
            '
            'relation
            '
            With relation
                .DataPropertyName = "relation"
                .HeaderText = "Relation"
                .Name = "relation"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            End With
            '
            'date_entered
            '
            With date_entered
                .DataPropertyName = "date_entered"
                .HeaderText = "Date Entered"
                .Name = "date_entered"
                .Width = 80
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "d"
                .ReadOnly = True
            End With
            '
            'user_name
            '
            With user_name
                .DataPropertyName = "user_name"
                .HeaderText = "Created by"
                .Name = "user_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            '
            'idusers
            '
            With idusers
                .DataPropertyName = "idusers"
                .HeaderText = "idusers"
                .Name = "idusers"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            .Columns.Add(idbeneficiary)
            .Columns.Add(idclient)
            .Columns.Add(beneficiary_name)
            .Columns.Add(relation)
            .Columns.Add(date_entered)
            .Columns.Add(idusers)
            .Columns.Add(user_name)
        End With
        '
        'DataGridViewAccounts
        '
        With DataGridViewAccounts
            Dim idaccount_register As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim doc_num As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim short_name As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim account_closed As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim gl4_code As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idgl4 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim debit As New System.Windows.Forms.DataGridViewTextBoxColumn
            '
            'idaccount_register
            '
            With idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            '
            'doc_num
            '
            With doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            '
            'short_name
            '
            With short_name
                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 150
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            '
            'gl4_code
            '
            With gl4_code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            '
            'idgl4
            '
            With idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
            '
            'closed
            '
            With account_closed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
                .ReadOnly = True
            End With
            '
            'debit
            '
            With debit
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
            .Columns.Add(idaccount_register)
            .Columns.Add(doc_num)
            .Columns.Add(short_name)
            .Columns.Add(gl4_code)
            .Columns.Add(idgl4)
            .Columns.Add(account_closed)
            .Columns.Add(debit)
        End With
        '
        'DataGridViewAccountsDetails
        '
        With DataGridViewAccountsDetails
            Dim idtrandet_ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim date__ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim doc_type As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim docnumber As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim debit__ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim credit__ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim interest__ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim balance As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim check_in As New System.Windows.Forms.DataGridViewTextBoxColumn
            '
            'idtrandet_
            '
            With idtrandet_
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            '
            'date__
            '
            With date__
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'doc_type
            '
            With doc_type
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'docnumber
            '
            With docnumber
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'debit__
            '
            With debit__
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'credit__
            '
            With credit__
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'interest__
            '
            With interest__
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'balance
            '
            With balance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'check_in
            '
            With check_in
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            .Columns.Add(idtrandet_)
            .Columns.Add(date__)
            .Columns.Add(doc_type)
            .Columns.Add(docnumber)
            .Columns.Add(debit__)
            .Columns.Add(credit__)
            .Columns.Add(interest__)
            .Columns.Add(balance)
            .Columns.Add(check_in)
        End With
        '
        'DataGridViewLoans
        '
        With DataGridViewLoans
            Dim idloan As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim loan_doc_num As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim loan_short_name As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim closed__ As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim amount_financed As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim principal As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim date_granted As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim maturity As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim amortization As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim terms As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim addon As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim idgl4l As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idclient_loan As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim principal_total As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim interest_total As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim service_fee As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim diminishing As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim service_add_on As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim service_amount As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim service_rate As New System.Windows.Forms.DataGridViewTextBoxColumn
            '
            'idloan
            '
            With idloan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            '
            'idgl4l
            '
            With idgl4l
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            '
            'idclient_loan
            '
            With idclient_loan
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            '
            'principal_total
            '
            With principal_total
                .DataPropertyName = "principal"
                .HeaderText = "principal"
                .Name = "principal"
                .Visible = False
            End With
            '
            'interest_total
            '
            With interest_total
                .DataPropertyName = "interest"
                .HeaderText = "interest"
                .Name = "interest"
                .Visible = False
            End With
            '
            'service_fee
            '
            With service_fee
                .DataPropertyName = "service_fee"
                .HeaderText = "service"
                .Name = "service"
                .Visible = False
            End With
            '
            'loan_doc_num
            '
            With loan_doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
            End With
            '
            'loan_short_name
            '
            With loan_short_name
                .DataPropertyName = "short_name"
                .HeaderText = "Loan"
                .Name = "short_name"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            End With
            '
            'closed__
            '
            With closed__
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .Visible = False
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'principal
            '
            With principal
                .DataPropertyName = "loan_amount"
                .HeaderText = "Loan Amount"
                .Name = "loan_amount"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'amount_financed
            '
            With amount_financed
                .DataPropertyName = "total_loan_amount"
                .HeaderText = "Total Loan Amount"
                .Name = "total_loan_amount"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'date_granted
            '
            With date_granted
                .DataPropertyName = "date_granted"
                .HeaderText = "Granted"
                .Name = "date_granted"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'amortization
            '
            With amortization
                .DataPropertyName = "amortization"
                .HeaderText = "Amort"
                .Name = "amortization"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'maturity
            '
            With maturity
                .DataPropertyName = "maturity"
                .HeaderText = "Maturity"
                .Name = "maturity"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'terms
            '
            With terms
                .DataPropertyName = "terms"
                .HeaderText = "Terms"
                .Name = "terms"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'addon
            '
            With addon
                .DataPropertyName = "addon"
                .HeaderText = "Add-on"
                .Name = "addon"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = True
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'diminishing
            '
            With diminishing
                .DataPropertyName = "diminishing"
                .HeaderText = "Dim"
                .Name = "diminishing"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = True
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'service_add_on
            '
            With service_add_on
                .DataPropertyName = "service_add_on"
                .HeaderText = "service_add_on"
                .Name = "service_add_on"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = False
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'service_amount
            '
            With service_amount
                .DataPropertyName = "service_amount"
                .HeaderText = "service_amount"
                .Name = "service_amount"
                .Width = 150
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            '
            'service_rate
            '
            With service_rate
                .DataPropertyName = "service_rate"
                .HeaderText = "Ssrvice Rate"
                .Name = "service_rate"
                .Width = 150
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Visible = True
            End With
            .Columns.Add(idloan)
            .Columns.Add(loan_doc_num)
            .Columns.Add(loan_short_name)
            .Columns.Add(closed__)
            .Columns.Add(amount_financed)
            .Columns.Add(principal)
            .Columns.Add(amortization)
            .Columns.Add(date_granted)
            .Columns.Add(maturity)
            .Columns.Add(terms)
            .Columns.Add(addon)
            .Columns.Add(idgl4l)
            .Columns.Add(idclient_loan)
            .Columns.Add(principal_total)
            .Columns.Add(interest_total)
            .Columns.Add(service_fee)
            .Columns.Add(diminishing)
            .Columns.Add(service_add_on)
            .Columns.Add(service_amount)
            .Columns.Add(service_rate)
        End With
        '
        'DataGridViewLoansDetails
        '
        With DataGridViewLoansDetails
            Dim idtrandet As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idtran As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim itemno___ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim date___ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim doc_type___ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim doc_num___ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim debit_loan_details As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim credit_loan_details As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim balance__loan_details As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim check As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim principal_ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim interest___ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim service___ As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim fines_loan_details As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idgl4_loan_details As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim payment_loan_details As New System.Windows.Forms.DataGridViewTextBoxColumn
            '
            'idtran
            '
            With idtran
                .DataPropertyName = "idtran"
                .HeaderText = "idtran"
                .Name = "idtran"
                .Visible = False
            End With
            '
            'idtrandet
            '
            With idtrandet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            '
            'idgl4_loan_details
            '
            With idgl4_loan_details
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            '
            'itemno___
            '
            With itemno___
                .DataPropertyName = "item_no"
                .HeaderText = "No"
                .Name = "item_no"
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'date___
            '
            With date___
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'doc_type___
            '
            With doc_type___
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            '
            'doc_num___
            '
            With doc_num___
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'debit_loan_details
            '
            With debit_loan_details
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'credit_loan_details
            '
            With credit_loan_details
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'balance__loan_details
            '
            With balance__loan_details
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'check
            '
            With check
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 30
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            '
            'principal_
            '
            With principal_
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'interest___
            '
            With interest___
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'service___
            '
            With service___
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 60
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'fines_loan_details
            '
            With fines_loan_details
                .DataPropertyName = "fines"
                .HeaderText = "Fines"
                .Name = "fines"
                .Width = 60
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'payment_loan_details
            '
            With payment_loan_details
                .DataPropertyName = "payment"
                .HeaderText = "Payment"
                .Name = "payment"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            .Columns.Add(idtrandet)
            .Columns.Add(idtran)
            .Columns.Add(itemno___)
            .Columns.Add(date___)
            .Columns.Add(doc_type___)
            .Columns.Add(doc_num___)
            .Columns.Add(debit_loan_details)
            .Columns.Add(credit_loan_details)
            .Columns.Add(balance__loan_details)
            .Columns.Add(principal_)
            .Columns.Add(interest___)
            .Columns.Add(service___)
            .Columns.Add(fines_loan_details)
            .Columns.Add(payment_loan_details)
            .Columns.Add(check)
            .Columns.Add(idgl4_loan_details)
        End With
        '
        'DataGridViewLoanHistory
        '
        With DataGridViewLoanHistory
            Dim idloan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim doc_num_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim short_name_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim closed_history As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim amount_financed_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim principal_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim date_granted_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim maturity_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim amortization_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim terms_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim addon_history As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim idgl4_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idclient_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim principal_total_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim interest_total_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim service_fee_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim diminishing_history As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim service_add_on_history As New System.Windows.Forms.DataGridViewCheckBoxColumn
            Dim service_amount_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim service_rate_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            '
            'idloan_history
            '
            With idloan_history
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            '
            'idgl4_history
            '
            With idgl4_history
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            '
            'idclient_history
            '
            With idclient_history
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            '
            'principal_total_history
            '
            With principal_total_history
                .DataPropertyName = "principal"
                .HeaderText = "principal"
                .Name = "principal"
                .Visible = False
            End With
            '
            'interest_total_history
            '
            With interest_total_history
                .DataPropertyName = "interest"
                .HeaderText = "interest"
                .Name = "interest"
                .Visible = False
            End With
            '
            'service_fee_history
            '
            With service_fee_history
                .DataPropertyName = "service_fee"
                .HeaderText = "service"
                .Name = "service"
                .Visible = False
            End With
            '
            'doc_num_history
            '
            With doc_num_history
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
            End With
            '
            'short_name_history
            '
            With short_name_history
                .DataPropertyName = "short_name"
                .HeaderText = "Loan"
                .Name = "short_name"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            End With
            '
            'closed_history
            '
            With closed_history
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .Visible = False
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'principal_history
            '
            With principal_history
                .DataPropertyName = "loan_amount"
                .HeaderText = "Loan Amount"
                .Name = "loan_amount"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'amount_financed_history
            '
            With amount_financed_history
                .DataPropertyName = "total_loan_amount"
                .HeaderText = "Total Loan Amount"
                .Name = "total_loan_amount"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'date_granted_history
            '
            With date_granted_history
                .DataPropertyName = "date_granted"
                .HeaderText = "Granted"
                .Name = "date_granted"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'amortization_history
            '
            With amortization_history
                .DataPropertyName = "amortization"
                .HeaderText = "Amort"
                .Name = "amortization"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'maturity_history
            '
            With maturity_history
                .DataPropertyName = "maturity"
                .HeaderText = "Maturity"
                .Name = "maturity"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'terms_history
            '
            With terms_history
                .DataPropertyName = "terms"
                .HeaderText = "Terms"
                .Name = "terms"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'addon_history
            '
            With addon_history
                .DataPropertyName = "addon"
                .HeaderText = "Add-on"
                .Name = "addon"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = True
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'diminishing_history
            '
            With diminishing_history
                .DataPropertyName = "diminishing"
                .HeaderText = "Dim"
                .Name = "diminishing"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = True
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'service_add_on_history
            '
            With service_add_on_history
                .DataPropertyName = "service_add_on"
                .HeaderText = "service_add_on"
                .Name = "service_add_on"
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = False
                .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            End With
            '
            'service_amount_history
            '
            With service_amount_history
                .DataPropertyName = "service_amount"
                .HeaderText = "service_amount"
                .Name = "service_amount"
                .Width = 150
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            '
            'service_rate_history
            '
            With service_rate_history
                .DataPropertyName = "service_rate"
                .HeaderText = "Service Rate"
                .Name = "service_rate"
                .Width = 150
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                .Visible = True
            End With
            .Columns.Add(idloan_history)
            .Columns.Add(doc_num_history)
            .Columns.Add(short_name_history)
            .Columns.Add(closed_history)
            .Columns.Add(amount_financed_history)
            .Columns.Add(principal_history)
            .Columns.Add(amortization_history)
            .Columns.Add(date_granted_history)
            .Columns.Add(maturity_history)
            .Columns.Add(terms_history)
            .Columns.Add(addon_history)
            .Columns.Add(idgl4_history)
            .Columns.Add(idclient_history)
            .Columns.Add(principal_total_history)
            .Columns.Add(interest_total_history)
            .Columns.Add(service_fee_history)
            .Columns.Add(diminishing_history)
            .Columns.Add(service_add_on_history)
            .Columns.Add(service_amount_history)
            .Columns.Add(service_rate_history)
        End With
        '
        'DataGridViewLoanHistoryDetail
        '
        With DataGridViewLoanHistoryDetail
            Dim idtrandet_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idtran_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim item_no_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim date_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim doc_type_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim doc_num_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim debit_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim credit_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim balance_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim check_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim principal_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim interest_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim service_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim fines_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim idgl4_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim payment_loan_history As New System.Windows.Forms.DataGridViewTextBoxColumn
            '
            'idtran_loan_history
            '
            With idtran_loan_history
                .DataPropertyName = "idtran"
                .HeaderText = "idtran"
                .Name = "idtran"
                .Visible = False
            End With
            '
            'idtrandet_loan_history
            '
            With idtrandet_loan_history
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            '
            'idgl4_loan_history
            '
            With idgl4_loan_history
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            '
            'item_no_loan_history
            '
            With item_no_loan_history
                .DataPropertyName = "item_no"
                .HeaderText = "No"
                .Name = "item_no"
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'date_loan_history
            '
            With date_loan_history
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 70
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'doc_type_loan_history
            '
            With doc_type_loan_history
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            '
            'doc_num_loan_history
            '
            With doc_num_loan_history
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'debit_loan_history
            '
            With debit_loan_history
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'credit_loan_history
            '
            With credit_loan_history
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'balance_loan_history
            '
            With balance_loan_history
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'check_loan_history
            '
            With check_loan_history
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 30
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            '
            'principal_loan_history
            '
            With principal_loan_history
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'interest_loan_history
            '
            With interest_loan_history
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'service_loan_history
            '
            With service_loan_history
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 60
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'fines_loan_history
            '
            With fines_loan_history
                .DataPropertyName = "fines"
                .HeaderText = "Fines"
                .Name = "fines"
                .Width = 60
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            '
            'payment_loan_history
            '
            With payment_loan_history
                .DataPropertyName = "payment"
                .HeaderText = "Payment"
                .Name = "payment"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            End With
            .Columns.Add(idtrandet_loan_history)
            .Columns.Add(idtran_loan_history)
            .Columns.Add(item_no_loan_history)
            .Columns.Add(date_loan_history)
            .Columns.Add(doc_type_loan_history)
            .Columns.Add(doc_num_loan_history)
            .Columns.Add(debit_loan_history)
            .Columns.Add(credit_loan_history)
            .Columns.Add(balance_loan_history)
            .Columns.Add(principal_loan_history)
            .Columns.Add(interest_loan_history)
            .Columns.Add(service_loan_history)
            .Columns.Add(fines_loan_history)
            .Columns.Add(payment_loan_history)
            .Columns.Add(check_loan_history)
            .Columns.Add(idgl4_loan_history)
        End With

    End Sub
    Private myAdapterClientSelect As New MySqlDataAdapter
    Private myDataSetClientSelect As New DataSet
    Private myBindingSourceClientSelect As New BindingSource
    Private myAdapterClient As New MySqlDataAdapter
    Private myDataSetClient As New DataSet
    Private myBindingSourceClient As New BindingSource
    Private myAdapterClientImage As New MySqlDataAdapter
    Private myDataSetClientImage As New DataSet
    Private myBindingSourceClientImage As New BindingSource
    Private myAdapterBeneficiary As New MySqlDataAdapter
    Private myDataSetBeneficiary As New DataSet
    Private myBindingSourceBeneficiary As New BindingSource
    Private myAdapterAccounts As New MySqlDataAdapter
    Private myDataSetAccounts As New DataSet
    Private myBindingSourceAccounts As New BindingSource
    Private myAdapterDebitAccounts As New MySqlDataAdapter
    Private myDataSetDebitAccounts As New DataSet
    Private myBindingSourceDebitAccounts As New BindingSource
    Private myAdapterAccountsDetails As New MySqlDataAdapter
    Private myDataSetAccountsDetails As New DataSet
    Private myBindingSourceAccountsDetails As New BindingSource
    Private myAdapterDebitAccountsDetails As New MySqlDataAdapter
    Private myDataSetDebitAccountsDetails As New DataSet
    Private myBindingSourceDebitAccountsDetails As New BindingSource
    Private myAdapterLoans As New MySqlDataAdapter
    Private myDataSetLoans As New DataSet
    Private myBindingSourceLoans As New BindingSource
    Private myAdapterLoansDetails As New MySqlDataAdapter
    Private myDataSetLoansDetails As New DataSet
    Private myBindingSourceLoansDetails As New BindingSource
    Private myAdapterLoansDetails2 As New MySqlDataAdapter
    Private myDataSetLoansDetails2 As New DataSet
    Private myBindingSourceLoansDetails2 As New BindingSource
    Private myAdapterLoanHistory As New MySqlDataAdapter
    Private myDataSetLoanHistory As New DataSet
    Private myBindingSourceLoanHistory As New BindingSource
    Private myAdapterLoanHistoryDetails As New MySqlDataAdapter
    Private myDataSetLoanHistoryDetails As New DataSet
    Private myBindingSourceLoanHistoryDetails As New BindingSource
    Private myAdapterLoanHistoryDetails2 As New MySqlDataAdapter
    Private myDataSetLoanHistoryDetails2 As New DataSet
    Private myDataSetClient_Category As New DataSet
    Private myDataSetClient_Type As New DataSet
    Private myDataSetGroup_Area As New DataSet
    Private myDataSetCluster As New DataSet
    Private myDataSetRank As New DataSet
    Private myDataSetGender As New DataSet
    Private myDataSetCivilStatus As New DataSet
    Private myDataSetClientBranch As New DataSet

    Private loaded_data As Boolean = False
    Private Add_Mode As Boolean = False
    Private AddRight As Boolean = False
    Private fClientType As New frmClientType
    Private fClientBranch As New frmClientBranch
    Private fGroupArea As New frmGroupArea
    Private fCluster As New frmCluster
    Private fRank As New frmRank
    Private fImageLargeDisplay As New frmImageLargeDisplay
    Private fReportClientStatementCredit As New frmReportClientStatementCredit
    Private fAmortization As New frmAmortization
    Private fCoMaker As New frmCoMaker
    Private fNotes As New frmNotes
    Private fSelectClient As New frmSelectClient
    Private interest_code As String = ""
End Class
