''' <summary>
''' Groups the values the program passes around for loans, general-ledger accounts, collectors,
''' clients, company details, print layout, loan payments, register and document numbers, and
''' activation into named records. The module declares only structures, and each member is a public
''' field, since Dim inside a Structure means Public. Being value types, these records are copied
''' whole on assignment or when passed ByVal.
''' </summary>
Module ModuleStructures
    ''' <summary>
    ''' The first ten fields match LOAN_ITEMS in name and type; the rest add maturity, terms,
    ''' amounts, mode and notes.
    ''' </summary>
    Public Structure LOAN_INFO
        Dim idloan As String
        Dim idgl4 As String
        Dim doc_num As String
        Dim interest_code As String
        Dim loan_title As String
        Dim fines_code As String
        Dim diminishing As Boolean
        Dim interest_code_dim As String
        Dim service_code As String
        Dim service_code_dim As String
        ''' <summary>
        ''' An unset Date defaults to 1/1/0001 rather than Nothing.
        ''' </summary>
        Dim loan_maturity As Date
        Dim loan_terms As String
        ''' <summary>
        ''' Principal and interest are held as text, so any arithmetic must convert them first.
        ''' </summary>
        Dim loan_principal As String
        Dim loan_interest As String
        Dim loan_mode As String
        Dim loan_amortization As String
        Dim loan_notes As String
    End Structure
    ''' <summary>
    ''' Carries the same interest, service and fines code fields as LOAN_INFO, plus rebate_code.
    ''' </summary>
    Public Structure GL_INFO
        Dim idgl4 As String
        Dim gl4_code As String
        Dim gl4_name As String
        Dim debit As String
        Dim subsidiary As String
        Dim account As String
        Dim interest_code As String
        Dim service_code As String
        Dim fines_code As String
        Dim rebate_code As String
        Dim interest_code_dim As String
        Dim service_code_dim As String
    End Structure
    Public Structure COLLECTOR_INFO
        Dim idcollector As String
        Dim collector_name As String
    End Structure
    Public Structure CLIENT_INFO
        Dim idclient As String
        Dim client_code As String
        Dim client_name As String
    End Structure
    Public Structure COMPANY_INFO
        Dim company_name As String
        Dim address_street As String
        Dim address_town As String
        Dim address_city As String
    End Structure
    ''' <summary>
    ''' Margins, font size and starting line are all stored as strings rather than numbers.
    ''' </summary>
    Public Structure PRINTING_PARAMETERS
        Dim page_1 As String
        Dim page_2 As String
        Dim center_fold As String
        Dim printing_font As String
        Dim printing_font_size As String
        Dim starting_line As String
        Dim top_margin As String
        Dim left_margin As String
        Dim bottom_margin As String
        Dim right_margin As String
        Dim design As String
    End Structure
    ''' <summary>
    ''' Holds the same ten fields, with the same names and types, that open LOAN_INFO.
    ''' </summary>
    Public Structure LOAN_ITEMS
        Dim idloan As String
        Dim idgl4 As String
        Dim doc_num As String
        Dim interest_code As String
        Dim loan_title As String
        Dim fines_code As String
        Dim diminishing As Boolean
        Dim interest_code_dim As String
        Dim service_code As String
        Dim service_code_dim As String
    End Structure
    Public Structure LOAN_PAYMENTS_ITEMS
        ''' <summary>
        ''' Amounts are Double and start at 0.
        ''' </summary>
        Dim Principal As Double
        Dim Interest As Double
        Dim Service_Fee As Double
        Dim Interest_id As String
        Dim Interest_code As String
        Dim Interest_name As String
        Dim Service_Fee_id As String
        Dim Service_Fee_code As String
        Dim Service_Fee_name As String
        ''' <summary>
        ''' Add_On defaults to False.
        ''' </summary>
        Dim Add_On As Boolean
        Dim Interest_id_dim As String
        Dim Interest_code_dim As String
        Dim Interest_name_dim As String
        Dim Service_Fee_id_dim As String
        Dim Service_Fee_code_dim As String
        Dim Service_Fee_name_dim As String
        Dim fines_id As String
        Dim fines_code As String
        Dim fines_name As String
    End Structure
    Public Structure ACCOUNT_REGISTER_ITEMS
        Dim idaccount_register As String
        Dim doc_num As String
    End Structure
    Public Structure DOCUMENT_NUMBER_ITEMS
        Dim iddoc_num As String
        Dim doc_num As String
    End Structure
    Public Structure ACTIVATION_ITEMS
        ''' <summary>
        ''' An unset validdate is 1/1/0001, and user_number starts at 0.
        ''' </summary>
        Dim validdate As Date
        Dim user_number As Integer
    End Structure
End Module
