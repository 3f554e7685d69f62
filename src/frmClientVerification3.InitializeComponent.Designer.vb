Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        ' The grids' lists are replaced at each search and choice; see ResetSafeBindingSource.
        Me.myBindingSourceBeneficiary = New ResetSafeBindingSource()
        Me.myBindingSourceAccounts = New ResetSafeBindingSource()
        Me.myBindingSourceAccountsDetails = New ResetSafeBindingSource()
        Me.myBindingSourceDebitAccounts = New ResetSafeBindingSource()
        Me.myBindingSourceDebitAccountsDetails = New ResetSafeBindingSource()
        Me.myBindingSourceLoans = New ResetSafeBindingSource()
        Me.myBindingSourceLoansDetails = New ResetSafeBindingSource()
        Me.myBindingSourceLoanHistory = New ResetSafeBindingSource()
        Me.myBindingSourceLoanHistoryDetails = New ResetSafeBindingSource()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxClientCodeHead = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxClientNameHead = New System.Windows.Forms.TextBox()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonRefreshClient = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxAccountName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxLastName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxFirstName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxMidName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxEmployee_Id = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DateTimePickerMembership = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBoxClient_Category = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboBoxClientType = New System.Windows.Forms.ComboBox()
        Me.ButtonType = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBoxBranch = New System.Windows.Forms.ComboBox()
        Me.ButtonBranch = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBoxGroup_Area = New System.Windows.Forms.ComboBox()
        Me.ButtonGroup = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBoxCluster = New System.Windows.Forms.ComboBox()
        Me.ButtonCluster = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBoxRank = New System.Windows.Forms.ComboBox()
        Me.ButtonRank = New System.Windows.Forms.Button()
        Me.CheckBoxClosed = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBoxClient = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.PictureBoxSignature = New System.Windows.Forms.PictureBox()
        Me.ButtonShowImages = New System.Windows.Forms.Button()
        Me.ButtonViewImage = New System.Windows.Forms.Button()
        Me.DataGridViewAccounts = New System.Windows.Forms.DataGridView()
        Me.DataGridViewAccountsDetails = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxLineNumber = New System.Windows.Forms.TextBox()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ButtonPrintName = New System.Windows.Forms.Button()
        Me.ButtonPrintCustom = New System.Windows.Forms.Button()
        Me.ButtonPrintLedger = New System.Windows.Forms.Button()
        Me.ButtonStatement = New System.Windows.Forms.Button()
        Me.ButtonStatement2 = New System.Windows.Forms.Button()
        Me.ButtonCreditStatement = New System.Windows.Forms.Button()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelAccounts = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewLoans = New System.Windows.Forms.DataGridView()
        Me.DataGridViewLoansDetails = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxLineNumberLoans = New System.Windows.Forms.TextBox()
        Me.ButtonPrintLoan = New System.Windows.Forms.Button()
        Me.ButtonPassbookLoanCustom = New System.Windows.Forms.Button()
        Me.ButtonPrintLedgerLoan = New System.Windows.Forms.Button()
        Me.ButtonAmortization = New System.Windows.Forms.Button()
        Me.ButtonCoMaker = New System.Windows.Forms.Button()
        Me.ButtonNotes = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxPrincipalBalance = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxInterestBalance = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxServiceBalance = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelLoan = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewLoanHistory = New System.Windows.Forms.DataGridView()
        Me.DataGridViewLoanHistoryDetail = New System.Windows.Forms.DataGridView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxLineNumberLoanHistory = New System.Windows.Forms.TextBox()
        Me.ButtonPrintLoanHistory = New System.Windows.Forms.Button()
        Me.ButtonPassbookLoanCustom2 = New System.Windows.Forms.Button()
        Me.ButtonPrintLedgerLoan2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxPrincipalBalance2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBoxInterestBalance2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxServiceBalance2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.reference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idtrandet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_in = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewDebitAccounts = New System.Windows.Forms.DataGridView()
        Me.DataGridViewDebitAccountsDetails = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDebitAccounts = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigatorBeneficiary = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.DataGridViewBeneficiary = New System.Windows.Forms.DataGridView()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.TabPageAccounts = New System.Windows.Forms.TabPage()
        Me.TabPageLoanCurrent = New System.Windows.Forms.TabPage()
        Me.TabPageLoanHistory = New System.Windows.Forms.TabPage()
        Me.TabPageDebitAccounts = New System.Windows.Forms.TabPage()
        Me.TabPageBeneficiary = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDebitAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDebitAccountsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.TabPageAccounts.SuspendLayout()
        Me.TabPageLoanCurrent.SuspendLayout()
        Me.TabPageLoanHistory.SuspendLayout()
        Me.TabPageDebitAccounts.SuspendLayout()
        Me.TabPageBeneficiary.SuspendLayout()
        Me.TableLayoutPanelAccounts.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanelLoan.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanelDebitAccounts.SuspendLayout()
        Me.BindingNavigatorBeneficiary.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Client Code:"
        '
        'TextBoxClientCodeHead
        '
        Me.TextBoxClientCodeHead.Location = New System.Drawing.Point(88, 13)
        Me.TextBoxClientCodeHead.Name = "TextBoxClientCodeHead"
        Me.TextBoxClientCodeHead.ReadOnly = True
        Me.TextBoxClientCodeHead.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxClientCodeHead.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(224, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Client Name:"
        '
        'TextBoxClientNameHead
        '
        Me.TextBoxClientNameHead.Location = New System.Drawing.Point(300, 13)
        Me.TextBoxClientNameHead.Name = "TextBoxClientNameHead"
        Me.TextBoxClientNameHead.ReadOnly = True
        Me.TextBoxClientNameHead.Size = New System.Drawing.Size(320, 20)
        Me.TextBoxClientNameHead.TabIndex = 4
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(636, 10)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(90, 26)
        Me.ButtonSearch.TabIndex = 5
        Me.ButtonSearch.Text = "Search"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonRefreshClient
        '
        Me.ButtonRefreshClient.Location = New System.Drawing.Point(732, 10)
        Me.ButtonRefreshClient.Name = "ButtonRefreshClient"
        Me.ButtonRefreshClient.Size = New System.Drawing.Size(110, 26)
        Me.ButtonRefreshClient.TabIndex = 6
        Me.ButtonRefreshClient.Text = "Credit Statement"
        Me.ButtonRefreshClient.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(1082, 10)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Client Code:"
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.Location = New System.Drawing.Point(130, 18)
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxClientCode.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Account Name:"
        '
        'TextBoxAccountName
        '
        Me.TextBoxAccountName.Location = New System.Drawing.Point(130, 48)
        Me.TextBoxAccountName.Name = "TextBoxAccountName"
        Me.TextBoxAccountName.Size = New System.Drawing.Size(340, 20)
        Me.TextBoxAccountName.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Last Name:"
        '
        'TextBoxLastName
        '
        Me.TextBoxLastName.Location = New System.Drawing.Point(130, 78)
        Me.TextBoxLastName.Name = "TextBoxLastName"
        Me.TextBoxLastName.Size = New System.Drawing.Size(260, 20)
        Me.TextBoxLastName.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "First Name:"
        '
        'TextBoxFirstName
        '
        Me.TextBoxFirstName.Location = New System.Drawing.Point(130, 108)
        Me.TextBoxFirstName.Name = "TextBoxFirstName"
        Me.TextBoxFirstName.Size = New System.Drawing.Size(260, 20)
        Me.TextBoxFirstName.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Middle Name:"
        '
        'TextBoxMidName
        '
        Me.TextBoxMidName.Location = New System.Drawing.Point(130, 138)
        Me.TextBoxMidName.Name = "TextBoxMidName"
        Me.TextBoxMidName.Size = New System.Drawing.Size(260, 20)
        Me.TextBoxMidName.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Employee ID:"
        '
        'TextBoxEmployee_Id
        '
        Me.TextBoxEmployee_Id.Location = New System.Drawing.Point(130, 168)
        Me.TextBoxEmployee_Id.Name = "TextBoxEmployee_Id"
        Me.TextBoxEmployee_Id.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxEmployee_Id.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Membership Date:"
        '
        'DateTimePickerMembership
        '
        ' Under Mono the bound date comes to Text as DateTimeConverter writes it, yyyy-MM-dd in the
        ' invariant culture (the C locale) and the short date pattern in any other, and Text parses it
        ' in exactly the picker's format.
        Me.DateTimePickerMembership.CustomFormat = If(System.Globalization.CultureInfo.CurrentCulture Is System.Globalization.CultureInfo.InvariantCulture, "yyyy-MM-dd", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern)
        Me.DateTimePickerMembership.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerMembership.Location = New System.Drawing.Point(130, 198)
        Me.DateTimePickerMembership.Name = "DateTimePickerMembership"
        Me.DateTimePickerMembership.Size = New System.Drawing.Size(160, 20)
        Me.DateTimePickerMembership.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Category:"
        '
        'ComboBoxClient_Category
        '
        Me.ComboBoxClient_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClient_Category.FormattingEnabled = True
        Me.ComboBoxClient_Category.Location = New System.Drawing.Point(130, 228)
        Me.ComboBoxClient_Category.Name = "ComboBoxClient_Category"
        Me.ComboBoxClient_Category.Size = New System.Drawing.Size(260, 21)
        Me.ComboBoxClient_Category.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 261)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Client Type:"
        '
        'ComboBoxClientType
        '
        Me.ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClientType.FormattingEnabled = True
        Me.ComboBoxClientType.Location = New System.Drawing.Point(130, 258)
        Me.ComboBoxClientType.Name = "ComboBoxClientType"
        Me.ComboBoxClientType.Size = New System.Drawing.Size(260, 21)
        Me.ComboBoxClientType.TabIndex = 25
        '
        'ButtonType
        '
        Me.ButtonType.Location = New System.Drawing.Point(396, 257)
        Me.ButtonType.Name = "ButtonType"
        Me.ButtonType.Size = New System.Drawing.Size(30, 23)
        Me.ButtonType.TabIndex = 26
        Me.ButtonType.Text = "..."
        Me.ButtonType.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 291)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Branch:"
        '
        'ComboBoxBranch
        '
        Me.ComboBoxBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBranch.FormattingEnabled = True
        Me.ComboBoxBranch.Location = New System.Drawing.Point(130, 288)
        Me.ComboBoxBranch.Name = "ComboBoxBranch"
        Me.ComboBoxBranch.Size = New System.Drawing.Size(260, 21)
        Me.ComboBoxBranch.TabIndex = 28
        '
        'ButtonBranch
        '
        Me.ButtonBranch.Location = New System.Drawing.Point(396, 287)
        Me.ButtonBranch.Name = "ButtonBranch"
        Me.ButtonBranch.Size = New System.Drawing.Size(30, 23)
        Me.ButtonBranch.TabIndex = 29
        Me.ButtonBranch.Text = "..."
        Me.ButtonBranch.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 321)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Group / Area:"
        '
        'ComboBoxGroup_Area
        '
        Me.ComboBoxGroup_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroup_Area.FormattingEnabled = True
        Me.ComboBoxGroup_Area.Location = New System.Drawing.Point(130, 318)
        Me.ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        Me.ComboBoxGroup_Area.Size = New System.Drawing.Size(260, 21)
        Me.ComboBoxGroup_Area.TabIndex = 31
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Location = New System.Drawing.Point(396, 317)
        Me.ButtonGroup.Name = "ButtonGroup"
        Me.ButtonGroup.Size = New System.Drawing.Size(30, 23)
        Me.ButtonGroup.TabIndex = 32
        Me.ButtonGroup.Text = "..."
        Me.ButtonGroup.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 351)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Cluster:"
        '
        'ComboBoxCluster
        '
        Me.ComboBoxCluster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCluster.FormattingEnabled = True
        Me.ComboBoxCluster.Location = New System.Drawing.Point(130, 348)
        Me.ComboBoxCluster.Name = "ComboBoxCluster"
        Me.ComboBoxCluster.Size = New System.Drawing.Size(260, 21)
        Me.ComboBoxCluster.TabIndex = 34
        '
        'ButtonCluster
        '
        Me.ButtonCluster.Location = New System.Drawing.Point(396, 347)
        Me.ButtonCluster.Name = "ButtonCluster"
        Me.ButtonCluster.Size = New System.Drawing.Size(30, 23)
        Me.ButtonCluster.TabIndex = 35
        Me.ButtonCluster.Text = "..."
        Me.ButtonCluster.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 381)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Rank:"
        '
        'ComboBoxRank
        '
        Me.ComboBoxRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRank.FormattingEnabled = True
        Me.ComboBoxRank.Location = New System.Drawing.Point(130, 378)
        Me.ComboBoxRank.Name = "ComboBoxRank"
        Me.ComboBoxRank.Size = New System.Drawing.Size(260, 21)
        Me.ComboBoxRank.TabIndex = 37
        '
        'ButtonRank
        '
        Me.ButtonRank.Location = New System.Drawing.Point(396, 377)
        Me.ButtonRank.Name = "ButtonRank"
        Me.ButtonRank.Size = New System.Drawing.Size(30, 23)
        Me.ButtonRank.TabIndex = 38
        Me.ButtonRank.Text = "..."
        Me.ButtonRank.UseVisualStyleBackColor = True
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.Location = New System.Drawing.Point(130, 410)
        Me.CheckBoxClosed.Name = "CheckBoxClosed"
        Me.CheckBoxClosed.TabIndex = 39
        Me.CheckBoxClosed.Text = "Closed"
        Me.CheckBoxClosed.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(480, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Photo:"
        '
        'PictureBoxClient
        '
        Me.PictureBoxClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxClient.Location = New System.Drawing.Point(480, 40)
        Me.PictureBoxClient.Name = "PictureBoxClient"
        Me.PictureBoxClient.Size = New System.Drawing.Size(240, 240)
        Me.PictureBoxClient.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxClient.TabIndex = 41
        Me.PictureBoxClient.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(740, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Signature:"
        '
        'PictureBoxSignature
        '
        Me.PictureBoxSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxSignature.Location = New System.Drawing.Point(740, 40)
        Me.PictureBoxSignature.Name = "PictureBoxSignature"
        Me.PictureBoxSignature.Size = New System.Drawing.Size(240, 140)
        Me.PictureBoxSignature.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxSignature.TabIndex = 43
        Me.PictureBoxSignature.TabStop = False
        '
        'ButtonShowImages
        '
        Me.ButtonShowImages.Location = New System.Drawing.Point(480, 290)
        Me.ButtonShowImages.Name = "ButtonShowImages"
        Me.ButtonShowImages.Size = New System.Drawing.Size(110, 26)
        Me.ButtonShowImages.TabIndex = 44
        Me.ButtonShowImages.Text = "Show Images"
        Me.ButtonShowImages.UseVisualStyleBackColor = True
        '
        'ButtonViewImage
        '
        Me.ButtonViewImage.Location = New System.Drawing.Point(600, 290)
        Me.ButtonViewImage.Name = "ButtonViewImage"
        Me.ButtonViewImage.Size = New System.Drawing.Size(110, 26)
        Me.ButtonViewImage.TabIndex = 45
        Me.ButtonViewImage.Text = "View Image"
        Me.ButtonViewImage.UseVisualStyleBackColor = True
        '
        'DataGridViewAccounts
        '
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(1140, 220)
        Me.DataGridViewAccounts.TabIndex = 46
        '
        'DataGridViewAccountsDetails
        '
        Me.DataGridViewAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccountsDetails.Location = New System.Drawing.Point(3, 229)
        Me.DataGridViewAccountsDetails.Name = "DataGridViewAccountsDetails"
        Me.DataGridViewAccountsDetails.Size = New System.Drawing.Size(1140, 345)
        Me.DataGridViewAccountsDetails.TabIndex = 47
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Line No.:"
        '
        'TextBoxLineNumber
        '
        Me.TextBoxLineNumber.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxLineNumber.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxLineNumber.Name = "TextBoxLineNumber"
        Me.TextBoxLineNumber.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLineNumber.TabIndex = 49
        Me.TextBoxLineNumber.Text = "1"
        Me.TextBoxLineNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrint.TabIndex = 50
        Me.ButtonPrint.Text = "Print Passbook"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonPrintName
        '
        Me.ButtonPrintName.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrintName.Name = "ButtonPrintName"
        Me.ButtonPrintName.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrintName.TabIndex = 51
        Me.ButtonPrintName.Text = "Print Name"
        Me.ButtonPrintName.UseVisualStyleBackColor = True
        '
        'ButtonPrintCustom
        '
        Me.ButtonPrintCustom.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrintCustom.Name = "ButtonPrintCustom"
        Me.ButtonPrintCustom.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrintCustom.TabIndex = 52
        Me.ButtonPrintCustom.Text = "Print Custom"
        Me.ButtonPrintCustom.UseVisualStyleBackColor = True
        '
        'ButtonPrintLedger
        '
        Me.ButtonPrintLedger.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrintLedger.Name = "ButtonPrintLedger"
        Me.ButtonPrintLedger.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrintLedger.TabIndex = 53
        Me.ButtonPrintLedger.Text = "Print Ledger"
        Me.ButtonPrintLedger.UseVisualStyleBackColor = True
        '
        'ButtonStatement
        '
        Me.ButtonStatement.Location = New System.Drawing.Point(0, 0)
        Me.ButtonStatement.Name = "ButtonStatement"
        Me.ButtonStatement.Size = New System.Drawing.Size(110, 34)
        Me.ButtonStatement.TabIndex = 54
        Me.ButtonStatement.Text = "Statement Monthly"
        Me.ButtonStatement.UseVisualStyleBackColor = True
        '
        'ButtonStatement2
        '
        Me.ButtonStatement2.Location = New System.Drawing.Point(0, 0)
        Me.ButtonStatement2.Name = "ButtonStatement2"
        Me.ButtonStatement2.Size = New System.Drawing.Size(110, 34)
        Me.ButtonStatement2.TabIndex = 55
        Me.ButtonStatement2.Text = "Statement Period Range"
        Me.ButtonStatement2.UseVisualStyleBackColor = True
        '
        'ButtonCreditStatement
        '
        Me.ButtonCreditStatement.Location = New System.Drawing.Point(0, 0)
        Me.ButtonCreditStatement.Name = "ButtonCreditStatement"
        Me.ButtonCreditStatement.Size = New System.Drawing.Size(110, 34)
        Me.ButtonCreditStatement.TabIndex = 56
        Me.ButtonCreditStatement.Text = "Credit Statement"
        Me.ButtonCreditStatement.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 10
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxLineNumber, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrint, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintName, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintCustom, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintLedger, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonStatement, 6, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonStatement2, 7, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonCreditStatement, 8, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(1140, 40)
        Me.TableLayoutPanel9.TabIndex = 57
        '
        'TableLayoutPanelAccounts
        '
        Me.TableLayoutPanelAccounts.ColumnCount = 1
        Me.TableLayoutPanelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccounts, 0, 0)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccountsDetails, 0, 1)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.TableLayoutPanel9, 0, 2)
        Me.TableLayoutPanelAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelAccounts.Name = "TableLayoutPanelAccounts"
        Me.TableLayoutPanelAccounts.RowCount = 3
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelAccounts.Size = New System.Drawing.Size(1146, 623)
        Me.TableLayoutPanelAccounts.TabIndex = 58
        '
        'DataGridViewLoans
        '
        Me.DataGridViewLoans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoans.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoans.Name = "DataGridViewLoans"
        Me.DataGridViewLoans.Size = New System.Drawing.Size(1140, 190)
        Me.DataGridViewLoans.TabIndex = 59
        '
        'DataGridViewLoansDetails
        '
        Me.DataGridViewLoansDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoansDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoansDetails.Location = New System.Drawing.Point(3, 199)
        Me.DataGridViewLoansDetails.Name = "DataGridViewLoansDetails"
        Me.DataGridViewLoansDetails.Size = New System.Drawing.Size(1140, 340)
        Me.DataGridViewLoansDetails.TabIndex = 60
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Line No.:"
        '
        'TextBoxLineNumberLoans
        '
        Me.TextBoxLineNumberLoans.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxLineNumberLoans.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxLineNumberLoans.Name = "TextBoxLineNumberLoans"
        Me.TextBoxLineNumberLoans.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLineNumberLoans.TabIndex = 62
        Me.TextBoxLineNumberLoans.Text = "1"
        Me.TextBoxLineNumberLoans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPrintLoan
        '
        Me.ButtonPrintLoan.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrintLoan.Name = "ButtonPrintLoan"
        Me.ButtonPrintLoan.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrintLoan.TabIndex = 63
        Me.ButtonPrintLoan.Text = "Print Passbook"
        Me.ButtonPrintLoan.UseVisualStyleBackColor = True
        '
        'ButtonPassbookLoanCustom
        '
        Me.ButtonPassbookLoanCustom.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPassbookLoanCustom.Name = "ButtonPassbookLoanCustom"
        Me.ButtonPassbookLoanCustom.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPassbookLoanCustom.TabIndex = 64
        Me.ButtonPassbookLoanCustom.Text = "Passbook Custom"
        Me.ButtonPassbookLoanCustom.UseVisualStyleBackColor = True
        '
        'ButtonPrintLedgerLoan
        '
        Me.ButtonPrintLedgerLoan.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrintLedgerLoan.Name = "ButtonPrintLedgerLoan"
        Me.ButtonPrintLedgerLoan.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrintLedgerLoan.TabIndex = 65
        Me.ButtonPrintLedgerLoan.Text = "Print Ledger"
        Me.ButtonPrintLedgerLoan.UseVisualStyleBackColor = True
        '
        'ButtonAmortization
        '
        Me.ButtonAmortization.Location = New System.Drawing.Point(0, 0)
        Me.ButtonAmortization.Name = "ButtonAmortization"
        Me.ButtonAmortization.Size = New System.Drawing.Size(110, 34)
        Me.ButtonAmortization.TabIndex = 66
        Me.ButtonAmortization.Text = "Amortization"
        Me.ButtonAmortization.UseVisualStyleBackColor = True
        '
        'ButtonCoMaker
        '
        Me.ButtonCoMaker.Location = New System.Drawing.Point(0, 0)
        Me.ButtonCoMaker.Name = "ButtonCoMaker"
        Me.ButtonCoMaker.Size = New System.Drawing.Size(110, 34)
        Me.ButtonCoMaker.TabIndex = 67
        Me.ButtonCoMaker.Text = "Co-Maker"
        Me.ButtonCoMaker.UseVisualStyleBackColor = True
        '
        'ButtonNotes
        '
        Me.ButtonNotes.Location = New System.Drawing.Point(0, 0)
        Me.ButtonNotes.Name = "ButtonNotes"
        Me.ButtonNotes.Size = New System.Drawing.Size(110, 34)
        Me.ButtonNotes.TabIndex = 68
        Me.ButtonNotes.Text = "Notes"
        Me.ButtonNotes.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 9
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxLineNumberLoans, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPrintLoan, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPassbookLoanCustom, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPrintLedgerLoan, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonAmortization, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonCoMaker, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNotes, 7, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1140, 40)
        Me.TableLayoutPanel3.TabIndex = 69
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 70
        Me.Label21.Text = "Principal Balance:"
        '
        'TextBoxPrincipalBalance
        '
        Me.TextBoxPrincipalBalance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxPrincipalBalance.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxPrincipalBalance.Name = "TextBoxPrincipalBalance"
        Me.TextBoxPrincipalBalance.ReadOnly = True
        Me.TextBoxPrincipalBalance.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxPrincipalBalance.TabIndex = 71
        Me.TextBoxPrincipalBalance.Text = "0.00"
        Me.TextBoxPrincipalBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 72
        Me.Label22.Text = "Interest Balance:"
        '
        'TextBoxInterestBalance
        '
        Me.TextBoxInterestBalance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxInterestBalance.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxInterestBalance.Name = "TextBoxInterestBalance"
        Me.TextBoxInterestBalance.ReadOnly = True
        Me.TextBoxInterestBalance.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxInterestBalance.TabIndex = 73
        Me.TextBoxInterestBalance.Text = "0.00"
        Me.TextBoxInterestBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 74
        Me.Label23.Text = "Service Fee Balance:"
        '
        'TextBoxServiceBalance
        '
        Me.TextBoxServiceBalance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxServiceBalance.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxServiceBalance.Name = "TextBoxServiceBalance"
        Me.TextBoxServiceBalance.ReadOnly = True
        Me.TextBoxServiceBalance.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxServiceBalance.TabIndex = 75
        Me.TextBoxServiceBalance.Text = "0.00"
        Me.TextBoxServiceBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 7
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxPrincipalBalance, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label22, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxInterestBalance, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label23, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxServiceBalance, 5, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(1140, 40)
        Me.TableLayoutPanel8.TabIndex = 76
        '
        'TableLayoutPanelLoan
        '
        Me.TableLayoutPanelLoan.ColumnCount = 1
        Me.TableLayoutPanelLoan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoans, 0, 0)
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoansDetails, 0, 1)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel8, 0, 3)
        Me.TableLayoutPanelLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoan.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelLoan.Name = "TableLayoutPanelLoan"
        Me.TableLayoutPanelLoan.RowCount = 4
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelLoan.Size = New System.Drawing.Size(1146, 623)
        Me.TableLayoutPanelLoan.TabIndex = 77
        '
        'DataGridViewLoanHistory
        '
        Me.DataGridViewLoanHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistory.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoanHistory.Name = "DataGridViewLoanHistory"
        Me.DataGridViewLoanHistory.Size = New System.Drawing.Size(1140, 190)
        Me.DataGridViewLoanHistory.TabIndex = 78
        '
        'DataGridViewLoanHistoryDetail
        '
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistoryDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistoryDetail.Location = New System.Drawing.Point(3, 199)
        Me.DataGridViewLoanHistoryDetail.Name = "DataGridViewLoanHistoryDetail"
        Me.DataGridViewLoanHistoryDetail.Size = New System.Drawing.Size(1140, 340)
        Me.DataGridViewLoanHistoryDetail.TabIndex = 79
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 80
        Me.Label16.Text = "Line No.:"
        '
        'TextBoxLineNumberLoanHistory
        '
        Me.TextBoxLineNumberLoanHistory.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxLineNumberLoanHistory.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxLineNumberLoanHistory.Name = "TextBoxLineNumberLoanHistory"
        Me.TextBoxLineNumberLoanHistory.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLineNumberLoanHistory.TabIndex = 81
        Me.TextBoxLineNumberLoanHistory.Text = "1"
        Me.TextBoxLineNumberLoanHistory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPrintLoanHistory
        '
        Me.ButtonPrintLoanHistory.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrintLoanHistory.Name = "ButtonPrintLoanHistory"
        Me.ButtonPrintLoanHistory.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrintLoanHistory.TabIndex = 82
        Me.ButtonPrintLoanHistory.Text = "Print Passbook"
        Me.ButtonPrintLoanHistory.UseVisualStyleBackColor = True
        '
        'ButtonPassbookLoanCustom2
        '
        Me.ButtonPassbookLoanCustom2.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPassbookLoanCustom2.Name = "ButtonPassbookLoanCustom2"
        Me.ButtonPassbookLoanCustom2.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPassbookLoanCustom2.TabIndex = 83
        Me.ButtonPassbookLoanCustom2.Text = "Passbook Custom"
        Me.ButtonPassbookLoanCustom2.UseVisualStyleBackColor = True
        '
        'ButtonPrintLedgerLoan2
        '
        Me.ButtonPrintLedgerLoan2.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPrintLedgerLoan2.Name = "ButtonPrintLedgerLoan2"
        Me.ButtonPrintLedgerLoan2.Size = New System.Drawing.Size(110, 34)
        Me.ButtonPrintLedgerLoan2.TabIndex = 84
        Me.ButtonPrintLedgerLoan2.Text = "Print Ledger"
        Me.ButtonPrintLedgerLoan2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 6
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label16, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxLineNumberLoanHistory, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLoanHistory, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPassbookLoanCustom2, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLedgerLoan2, 4, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1140, 40)
        Me.TableLayoutPanel6.TabIndex = 85
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 86
        Me.Label24.Text = "Principal Balance:"
        '
        'TextBoxPrincipalBalance2
        '
        Me.TextBoxPrincipalBalance2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxPrincipalBalance2.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxPrincipalBalance2.Name = "TextBoxPrincipalBalance2"
        Me.TextBoxPrincipalBalance2.ReadOnly = True
        Me.TextBoxPrincipalBalance2.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxPrincipalBalance2.TabIndex = 87
        Me.TextBoxPrincipalBalance2.Text = "0.00"
        Me.TextBoxPrincipalBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 88
        Me.Label25.Text = "Interest Balance:"
        '
        'TextBoxInterestBalance2
        '
        Me.TextBoxInterestBalance2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxInterestBalance2.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxInterestBalance2.Name = "TextBoxInterestBalance2"
        Me.TextBoxInterestBalance2.ReadOnly = True
        Me.TextBoxInterestBalance2.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxInterestBalance2.TabIndex = 89
        Me.TextBoxInterestBalance2.Text = "0.00"
        Me.TextBoxInterestBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 90
        Me.Label26.Text = "Service Fee Balance:"
        '
        'TextBoxServiceBalance2
        '
        Me.TextBoxServiceBalance2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxServiceBalance2.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxServiceBalance2.Name = "TextBoxServiceBalance2"
        Me.TextBoxServiceBalance2.ReadOnly = True
        Me.TextBoxServiceBalance2.Size = New System.Drawing.Size(110, 20)
        Me.TextBoxServiceBalance2.TabIndex = 91
        Me.TextBoxServiceBalance2.Text = "0.00"
        Me.TextBoxServiceBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxPrincipalBalance2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxInterestBalance2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label26, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxServiceBalance2, 5, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1140, 40)
        Me.TableLayoutPanel4.TabIndex = 92
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistory, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistoryDetail, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1146, 623)
        Me.TableLayoutPanel5.TabIndex = 93
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.ReadOnly = True
        Me.idaccount_register.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idaccount_register.Visible = False
        Me.idaccount_register.Width = 100
        '
        'reference
        '
        Me.reference.DataPropertyName = "doc_num"
        Me.reference.HeaderText = "Reference"
        Me.reference.Name = "reference"
        Me.reference.ReadOnly = True
        Me.reference.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.reference.Width = 100
        '
        'account
        '
        Me.account.DataPropertyName = "short_name"
        Me.account.HeaderText = "Account"
        Me.account.Name = "account"
        Me.account.ReadOnly = True
        Me.account.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account.Width = 150
        '
        'gl4_code
        '
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl4_code.Width = 70
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.ReadOnly = True
        Me.idgl4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idgl4.Visible = False
        Me.idgl4.Width = 100
        '
        'closed1
        '
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.closed1.Width = 50
        '
        'idtrandet
        '
        Me.idtrandet.DataPropertyName = "idtrandet"
        Me.idtrandet.HeaderText = "idtrandet"
        Me.idtrandet.Name = "idtrandet"
        Me.idtrandet.ReadOnly = True
        Me.idtrandet.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idtrandet.Visible = False
        Me.idtrandet.Width = 100
        '
        'date_debit
        '
        Me.date_debit.DataPropertyName = "doc_date"
        Me.date_debit.DefaultCellStyle.Format = "MMM-dd-yy"
        Me.date_debit.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.date_debit.HeaderText = "Date"
        Me.date_debit.Name = "date_debit"
        Me.date_debit.ReadOnly = True
        Me.date_debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.date_debit.Width = 80
        '
        'doc_type
        '
        Me.doc_type.DataPropertyName = "doc_type"
        Me.doc_type.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_type.HeaderText = "Ref"
        Me.doc_type.Name = "doc_type"
        Me.doc_type.ReadOnly = True
        Me.doc_type.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_type.Width = 40
        '
        'doc_num
        '
        Me.doc_num.DataPropertyName = "doc_num"
        Me.doc_num.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num.HeaderText = "Number"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        Me.doc_num.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num.Width = 80
        '
        'debit
        '
        Me.debit.DataPropertyName = "debit"
        Me.debit.DefaultCellStyle.Format = "N2"
        Me.debit.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.ReadOnly = True
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.debit.Width = 100
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        Me.credit.DefaultCellStyle.Format = "N2"
        Me.credit.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.ReadOnly = True
        Me.credit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.credit.Width = 100
        '
        'balance
        '
        Me.balance.DataPropertyName = "balance"
        Me.balance.DefaultCellStyle.Format = "N2"
        Me.balance.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.balance.HeaderText = "Balance"
        Me.balance.Name = "balance"
        Me.balance.ReadOnly = True
        Me.balance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.balance.Width = 100
        '
        'check_in
        '
        Me.check_in.DataPropertyName = "check_in"
        Me.check_in.HeaderText = "Chk"
        Me.check_in.Name = "check_in"
        Me.check_in.ReadOnly = True
        Me.check_in.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.check_in.Width = 40
        '
        'DataGridViewDebitAccounts
        '
        Me.DataGridViewDebitAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idaccount_register, Me.reference, Me.account, Me.gl4_code, Me.idgl4, Me.closed1})
        Me.DataGridViewDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewDebitAccounts.Name = "DataGridViewDebitAccounts"
        Me.DataGridViewDebitAccounts.Size = New System.Drawing.Size(1140, 240)
        Me.DataGridViewDebitAccounts.TabIndex = 94
        '
        'DataGridViewDebitAccountsDetails
        '
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccountsDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idtrandet, Me.date_debit, Me.doc_type, Me.doc_num, Me.debit, Me.credit, Me.balance, Me.check_in})
        Me.DataGridViewDebitAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccountsDetails.Location = New System.Drawing.Point(3, 249)
        Me.DataGridViewDebitAccountsDetails.Name = "DataGridViewDebitAccountsDetails"
        Me.DataGridViewDebitAccountsDetails.Size = New System.Drawing.Size(1140, 370)
        Me.DataGridViewDebitAccountsDetails.TabIndex = 95
        '
        'TableLayoutPanelDebitAccounts
        '
        Me.TableLayoutPanelDebitAccounts.ColumnCount = 1
        Me.TableLayoutPanelDebitAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccounts, 0, 0)
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccountsDetails, 0, 1)
        Me.TableLayoutPanelDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDebitAccounts.Name = "TableLayoutPanelDebitAccounts"
        Me.TableLayoutPanelDebitAccounts.RowCount = 2
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanelDebitAccounts.Size = New System.Drawing.Size(1146, 623)
        Me.TableLayoutPanelDebitAccounts.TabIndex = 96
        '
        'BindingNavigatorBeneficiary
        '
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(3, 3)
        Me.BindingNavigatorBeneficiary.MoveFirstItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveLastItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveNextItem = Nothing
        Me.BindingNavigatorBeneficiary.MovePreviousItem = Nothing
        Me.BindingNavigatorBeneficiary.Name = "BindingNavigatorBeneficiary"
        Me.BindingNavigatorBeneficiary.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBeneficiary.Size = New System.Drawing.Size(1146, 25)
        Me.BindingNavigatorBeneficiary.TabIndex = 97
        Me.BindingNavigatorBeneficiary.Text = "BindingNavigatorBeneficiary"
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 25)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'DataGridViewBeneficiary
        '
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(3, 31)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(1000, 140)
        Me.DataGridViewBeneficiary.TabIndex = 98
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.Label1)
        Me.TabPageGeneral.Controls.Add(Me.TextBoxClientCode)
        Me.TabPageGeneral.Controls.Add(Me.Label2)
        Me.TabPageGeneral.Controls.Add(Me.TextBoxAccountName)
        Me.TabPageGeneral.Controls.Add(Me.Label3)
        Me.TabPageGeneral.Controls.Add(Me.TextBoxLastName)
        Me.TabPageGeneral.Controls.Add(Me.Label5)
        Me.TabPageGeneral.Controls.Add(Me.TextBoxFirstName)
        Me.TabPageGeneral.Controls.Add(Me.Label9)
        Me.TabPageGeneral.Controls.Add(Me.TextBoxMidName)
        Me.TabPageGeneral.Controls.Add(Me.Label10)
        Me.TabPageGeneral.Controls.Add(Me.TextBoxEmployee_Id)
        Me.TabPageGeneral.Controls.Add(Me.Label11)
        Me.TabPageGeneral.Controls.Add(Me.DateTimePickerMembership)
        Me.TabPageGeneral.Controls.Add(Me.Label12)
        Me.TabPageGeneral.Controls.Add(Me.ComboBoxClient_Category)
        Me.TabPageGeneral.Controls.Add(Me.Label13)
        Me.TabPageGeneral.Controls.Add(Me.ComboBoxClientType)
        Me.TabPageGeneral.Controls.Add(Me.ButtonType)
        Me.TabPageGeneral.Controls.Add(Me.Label15)
        Me.TabPageGeneral.Controls.Add(Me.ComboBoxBranch)
        Me.TabPageGeneral.Controls.Add(Me.ButtonBranch)
        Me.TabPageGeneral.Controls.Add(Me.Label8)
        Me.TabPageGeneral.Controls.Add(Me.ComboBoxGroup_Area)
        Me.TabPageGeneral.Controls.Add(Me.ButtonGroup)
        Me.TabPageGeneral.Controls.Add(Me.Label17)
        Me.TabPageGeneral.Controls.Add(Me.ComboBoxCluster)
        Me.TabPageGeneral.Controls.Add(Me.ButtonCluster)
        Me.TabPageGeneral.Controls.Add(Me.Label18)
        Me.TabPageGeneral.Controls.Add(Me.ComboBoxRank)
        Me.TabPageGeneral.Controls.Add(Me.ButtonRank)
        Me.TabPageGeneral.Controls.Add(Me.CheckBoxClosed)
        Me.TabPageGeneral.Controls.Add(Me.Label19)
        Me.TabPageGeneral.Controls.Add(Me.PictureBoxClient)
        Me.TabPageGeneral.Controls.Add(Me.Label20)
        Me.TabPageGeneral.Controls.Add(Me.PictureBoxSignature)
        Me.TabPageGeneral.Controls.Add(Me.ButtonShowImages)
        Me.TabPageGeneral.Controls.Add(Me.ButtonViewImage)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(1152, 629)
        Me.TabPageGeneral.TabIndex = 99
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'TabPageAccounts
        '
        Me.TabPageAccounts.Controls.Add(Me.TableLayoutPanelAccounts)
        Me.TabPageAccounts.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAccounts.Name = "TabPageAccounts"
        Me.TabPageAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounts.Size = New System.Drawing.Size(1152, 629)
        Me.TabPageAccounts.TabIndex = 100
        Me.TabPageAccounts.Text = "Savings Accounts"
        Me.TabPageAccounts.UseVisualStyleBackColor = True
        '
        'TabPageLoanCurrent
        '
        Me.TabPageLoanCurrent.Controls.Add(Me.TableLayoutPanelLoan)
        Me.TabPageLoanCurrent.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLoanCurrent.Name = "TabPageLoanCurrent"
        Me.TabPageLoanCurrent.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanCurrent.Size = New System.Drawing.Size(1152, 629)
        Me.TabPageLoanCurrent.TabIndex = 101
        Me.TabPageLoanCurrent.Text = "Current Loans"
        Me.TabPageLoanCurrent.UseVisualStyleBackColor = True
        '
        'TabPageLoanHistory
        '
        Me.TabPageLoanHistory.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageLoanHistory.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLoanHistory.Name = "TabPageLoanHistory"
        Me.TabPageLoanHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanHistory.Size = New System.Drawing.Size(1152, 629)
        Me.TabPageLoanHistory.TabIndex = 102
        Me.TabPageLoanHistory.Text = "Loan History"
        Me.TabPageLoanHistory.UseVisualStyleBackColor = True
        '
        'TabPageDebitAccounts
        '
        Me.TabPageDebitAccounts.Controls.Add(Me.TableLayoutPanelDebitAccounts)
        Me.TabPageDebitAccounts.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDebitAccounts.Name = "TabPageDebitAccounts"
        Me.TabPageDebitAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDebitAccounts.Size = New System.Drawing.Size(1152, 629)
        Me.TabPageDebitAccounts.TabIndex = 103
        Me.TabPageDebitAccounts.Text = "Debit Accounts"
        Me.TabPageDebitAccounts.UseVisualStyleBackColor = True
        '
        'TabPageBeneficiary
        '
        Me.TabPageBeneficiary.Controls.Add(Me.DataGridViewBeneficiary)
        Me.TabPageBeneficiary.Controls.Add(Me.BindingNavigatorBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(1152, 629)
        Me.TabPageBeneficiary.TabIndex = 104
        Me.TabPageBeneficiary.Text = "Beneficiaries"
        Me.TabPageBeneficiary.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageLoanCurrent)
        Me.TabControl1.Controls.Add(Me.TabPageLoanHistory)
        Me.TabControl1.Controls.Add(Me.TabPageDebitAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageBeneficiary)
        Me.TabControl1.Location = New System.Drawing.Point(12, 44)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1160, 655)
        Me.TabControl1.TabIndex = 105
        '
        'frmClientVerification3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 711)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ButtonRefreshClient)
        Me.Controls.Add(Me.ButtonSearch)
        Me.Controls.Add(Me.TextBoxClientNameHead)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxClientCodeHead)
        Me.Controls.Add(Me.Label14)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmClientVerification3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Verification"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        Me.TableLayoutPanelDebitAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDebitAccounts.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanelLoan.ResumeLayout(False)
        Me.TableLayoutPanelLoan.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.PerformLayout()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TabPageBeneficiary.PerformLayout()
        Me.TabPageDebitAccounts.ResumeLayout(False)
        Me.TabPageLoanHistory.ResumeLayout(False)
        Me.TabPageLoanCurrent.ResumeLayout(False)
        Me.TabPageAccounts.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
