Partial Public Class dsClientStatement
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientStatement2DataTable
        Inherits Global.System.Data.TypedTableBase(Of ClientStatement2Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsClientStatement = New dsClientStatement()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ClientStatement2DataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class ClientStatementRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientStatement As ClientStatementDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientStatement = CType(Me.Table,ClientStatementDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idaccount_register() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.idaccount_registerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idaccount_register' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.idaccount_registerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property acc_doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.acc_doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'acc_doc_num' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.acc_doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nature() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.natureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.natureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.doc_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_date' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.doc_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.doc_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_type' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.doc_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property debit() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.debitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debit' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.debitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property credit() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.creditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'credit' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.creditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isidaccount_registerNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.idaccount_registerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setidaccount_registerNull()
            Me(Me.tableClientStatement.idaccount_registerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isacc_doc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.acc_doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setacc_doc_numNull()
            Me(Me.tableClientStatement.acc_doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setgl4_nameNull()
            Me(Me.tableClientStatement.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnatureNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.natureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnatureNull()
            Me(Me.tableClientStatement.natureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_dateNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.doc_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_dateNull()
            Me(Me.tableClientStatement.doc_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_typeNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.doc_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_typeNull()
            Me(Me.tableClientStatement.doc_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_numNull()
            Me(Me.tableClientStatement.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdebitNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.debitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdebitNull()
            Me(Me.tableClientStatement.debitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscreditNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.creditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcreditNull()
            Me(Me.tableClientStatement.creditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsbalanceNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetbalanceNull()
            Me(Me.tableClientStatement.balanceColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class LoanStatementRow
        Inherits Global.System.Data.DataRow
        
        Private tableLoanStatement As LoanStatementDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLoanStatement = CType(Me.Table,LoanStatementDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idloan() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.idloanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idloan' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.idloanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property loan_doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.loan_doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_doc_num' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.loan_doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nature() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.natureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.natureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.doc_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_date' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.doc_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.doc_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_type' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.doc_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property debit() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.debitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debit' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.debitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property credit() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.creditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'credit' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.creditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatement.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatement.balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidloanNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.idloanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidloanNull()
            Me(Me.tableLoanStatement.idloanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isloan_doc_numNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.loan_doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setloan_doc_numNull()
            Me(Me.tableLoanStatement.loan_doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setgl4_nameNull()
            Me(Me.tableLoanStatement.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnatureNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.natureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnatureNull()
            Me(Me.tableLoanStatement.natureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_dateNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.doc_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_dateNull()
            Me(Me.tableLoanStatement.doc_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_typeNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.doc_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_typeNull()
            Me(Me.tableLoanStatement.doc_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_numNull()
            Me(Me.tableLoanStatement.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdebitNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.debitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdebitNull()
            Me(Me.tableLoanStatement.debitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscreditNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.creditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcreditNull()
            Me(Me.tableLoanStatement.creditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsbalanceNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetbalanceNull()
            Me(Me.tableLoanStatement.balanceColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class LoanCurrentRow
        Inherits Global.System.Data.DataRow
        
        Private tableLoanCurrent As LoanCurrentDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLoanCurrent = CType(Me.Table,LoanCurrentDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idloan() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.idloanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idloan' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.idloanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property date_granted() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.date_grantedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_granted' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.date_grantedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property maturity() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.maturityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'maturity' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.maturityColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
