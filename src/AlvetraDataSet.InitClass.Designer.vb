Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "AlvetraDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/AlvetraDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableStatement = New StatementDataTable()
        MyBase.Tables.Add(Me.tableStatement)
        Me.tableStatementD = New StatementDDataTable()
        MyBase.Tables.Add(Me.tableStatementD)
        Me.tableSaleRep = New SaleRepDataTable()
        MyBase.Tables.Add(Me.tableSaleRep)
        Me.tableDTGraphSale = New DTGraphSaleDataTable()
        MyBase.Tables.Add(Me.tableDTGraphSale)
        Me.tableDTGraphPurchase = New DTGraphPurchaseDataTable()
        MyBase.Tables.Add(Me.tableDTGraphPurchase)
        Me.tableDTGraphReturn = New DTGraphReturnDataTable()
        MyBase.Tables.Add(Me.tableDTGraphReturn)
        Me.tableDTGraphDestruction = New DTGraphDestructionDataTable()
        MyBase.Tables.Add(Me.tableDTGraphDestruction)
        Me.tableReturnRep = New ReturnRepDataTable()
        MyBase.Tables.Add(Me.tableReturnRep)
        Me.tableReceiptRep = New ReceiptRepDataTable()
        MyBase.Tables.Add(Me.tableReceiptRep)
        Me.tableDTMovTitle = New DTMovTitleDataTable()
        MyBase.Tables.Add(Me.tableDTMovTitle)
        Me.tableDTMovDetails = New DTMovDetailsDataTable()
        MyBase.Tables.Add(Me.tableDTMovDetails)
        Me.tableDTOrders = New DTOrdersDataTable()
        MyBase.Tables.Add(Me.tableDTOrders)
        Me.tableRepLabelTreat = New RepLabelTreatDataTable()
        MyBase.Tables.Add(Me.tableRepLabelTreat)
        Me.tableComRep = New ComRepDataTable()
        MyBase.Tables.Add(Me.tableComRep)
        Me.tableRepPutAway = New RepPutAwayDataTable()
        MyBase.Tables.Add(Me.tableRepPutAway)
        Me.tableRepBarcode = New RepBarcodeDataTable()
        MyBase.Tables.Add(Me.tableRepBarcode)
        Me.tableDTBillSettl = New DTBillSettlDataTable()
        MyBase.Tables.Add(Me.tableDTBillSettl)
        Me.tableDTItemsList = New DTItemsListDataTable()
        MyBase.Tables.Add(Me.tableDTItemsList)
        Me.tableDTListSaleDetails = New DTListSaleDetailsDataTable()
        MyBase.Tables.Add(Me.tableDTListSaleDetails)
        Me.tableDTListSaleTitle = New DTListSaleTitleDataTable()
        MyBase.Tables.Add(Me.tableDTListSaleTitle)
        Me.tableDTListSaleGroup = New DTListSaleGroupDataTable()
        MyBase.Tables.Add(Me.tableDTListSaleGroup)
        Me.tableDTProforma = New DTProformaDataTable()
        MyBase.Tables.Add(Me.tableDTProforma)
        Me.tableDTVatSummary = New DTVatSummaryDataTable()
        MyBase.Tables.Add(Me.tableDTVatSummary)
        Me.tableDTTransfer = New DTTransferDataTable()
        MyBase.Tables.Add(Me.tableDTTransfer)
        Me.tableDTInvDiff = New DTInvDiffDataTable()
        MyBase.Tables.Add(Me.tableDTInvDiff)
        Me.tableDTSaleOrder = New DTSaleOrderDataTable()
        MyBase.Tables.Add(Me.tableDTSaleOrder)
        Me.tableDTProjEst1 = New DTProjEst1DataTable()
        MyBase.Tables.Add(Me.tableDTProjEst1)
        Me.tableDTQtyHistory = New DTQtyHistoryDataTable()
        MyBase.Tables.Add(Me.tableDTQtyHistory)
        Me.tableDTBankStat = New DTBankStatDataTable()
        MyBase.Tables.Add(Me.tableDTBankStat)
        Me.tableDTPartnerExp = New DTPartnerExpDataTable()
        MyBase.Tables.Add(Me.tableDTPartnerExp)
        Me.tableDTListCollPay = New DTListCollPayDataTable()
        MyBase.Tables.Add(Me.tableDTListCollPay)
        Me.tableDTListCollPaySettl = New DTListCollPaySettlDataTable()
        MyBase.Tables.Add(Me.tableDTListCollPaySettl)
        Me.tableDTAccStat = New DTAccStatDataTable()
        MyBase.Tables.Add(Me.tableDTAccStat)
        Me.tableJournalRep = New JournalRepDataTable()
        MyBase.Tables.Add(Me.tableJournalRep)
        Me.tableDTTrialBalance = New DTTrialBalanceDataTable()
        MyBase.Tables.Add(Me.tableDTTrialBalance)
        Me.tableDTDynamic = New DTDynamicDataTable()
        MyBase.Tables.Add(Me.tableDTDynamic)
        Me.tableDTGraphProfitLoss = New DTGraphProfitLossDataTable()
        MyBase.Tables.Add(Me.tableDTGraphProfitLoss)
        Me.tableDTDelivery = New DTDeliveryDataTable()
        MyBase.Tables.Add(Me.tableDTDelivery)
        Me.tableDTPayTerms = New DTPayTermsDataTable()
        MyBase.Tables.Add(Me.tableDTPayTerms)
        Me.tableDTListOfSalColExp = New DTListOfSalColExpDataTable()
        MyBase.Tables.Add(Me.tableDTListOfSalColExp)
        Me.tableDTGeneralLedger = New DTGeneralLedgerDataTable()
        MyBase.Tables.Add(Me.tableDTGeneralLedger)
        Me.tableDTTest = New DTTestDataTable()
        MyBase.Tables.Add(Me.tableDTTest)
        Me.tableDTOrdersAvailableMissing = New DTOrdersAvailableMissingDataTable()
        MyBase.Tables.Add(Me.tableDTOrdersAvailableMissing)
        Me.tableDTRemark = New DTRemarkDataTable()
        MyBase.Tables.Add(Me.tableDTRemark)
        Me.tableDTInv = New DTInvDataTable()
        MyBase.Tables.Add(Me.tableDTInv)
        Me.tableDTLogs = New DTLogsDataTable()
        MyBase.Tables.Add(Me.tableDTLogs)
        Me.tableDTCompareOrder = New DTCompareOrderDataTable()
        MyBase.Tables.Add(Me.tableDTCompareOrder)
        Me.tableDTDestruction = New DTDestructionDataTable()
        MyBase.Tables.Add(Me.tableDTDestruction)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeStatement() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeStatementD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSaleRep() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTGraphSale() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTGraphPurchase() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTGraphReturn() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTGraphDestruction() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeReturnRep() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeReceiptRep() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTMovTitle() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTMovDetails() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTOrders() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRepLabelTreat() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeComRep() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRepPutAway() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRepBarcode() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTBillSettl() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTItemsList() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTListSaleDetails() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTListSaleTitle() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTListSaleGroup() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTProforma() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTVatSummary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTTransfer() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTInvDiff() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTSaleOrder() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTProjEst1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTQtyHistory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTBankStat() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTPartnerExp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTListCollPay() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTListCollPaySettl() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTAccStat() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeJournalRep() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTTrialBalance() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTDynamic() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTGraphProfitLoss() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTDelivery() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTPayTerms() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTListOfSalColExp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTGeneralLedger() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTTest() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTOrdersAvailableMissing() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTRemark() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTInv() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTLogs() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTCompareOrder() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDTDestruction() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As AlvetraDataSet = New AlvetraDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class StatementDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDate As Global.System.Data.DataColumn
        
        Private columnDebit As Global.System.Data.DataColumn
        
        Private columnCredit As Global.System.Data.DataColumn
        
        Private columnType As Global.System.Data.DataColumn
        
        Private columnCurrency As Global.System.Data.DataColumn
        
        Private columnBalance As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Statement"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DebitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CreditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCredit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CurrencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BalanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBalance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As StatementRow
            Get
                Return CType(Me.Rows(index),StatementRow)
            End Get
        End Property
        
        Public Event StatementRowChanging As StatementRowChangeEventHandler
        
        Public Event StatementRowChanged As StatementRowChangeEventHandler
        
        Public Event StatementRowDeleting As StatementRowChangeEventHandler
        
        Public Event StatementRowDeleted As StatementRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddStatementRow(ByVal row As StatementRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddStatementRow(ByVal _Date As Date, ByVal Debit As Decimal, ByVal Credit As Decimal, ByVal Type As String, ByVal Currency As String, ByVal Balance As Decimal) As StatementRow
            Dim rowStatementRow As StatementRow = CType(Me.NewRow,StatementRow)
            Dim columnValuesArray() As Object = New Object() {_Date, Debit, Credit, Type, Currency, Balance}
            rowStatementRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowStatementRow)
            Return rowStatementRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As StatementDataTable = CType(MyBase.Clone,StatementDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New StatementDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDate = MyBase.Columns("Date")
            Me.columnDebit = MyBase.Columns("Debit")
            Me.columnCredit = MyBase.Columns("Credit")
            Me.columnType = MyBase.Columns("Type")
            Me.columnCurrency = MyBase.Columns("Currency")
            Me.columnBalance = MyBase.Columns("Balance")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDate = New Global.System.Data.DataColumn("Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDate.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DateColumn")
            Me.columnDate.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDate")
            Me.columnDate.ExtendedProperties.Add("Generator_UserColumnName", "Date")
            MyBase.Columns.Add(Me.columnDate)
            Me.columnDebit = New Global.System.Data.DataColumn("Debit", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebit)
            Me.columnCredit = New Global.System.Data.DataColumn("Credit", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCredit)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnCurrency = New Global.System.Data.DataColumn("Currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency)
            Me.columnBalance = New Global.System.Data.DataColumn("Balance", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBalance)
            Me.columnDate.AllowDBNull = false
            Me.columnDebit.AllowDBNull = false
            Me.columnCredit.AllowDBNull = false
            Me.columnType.AllowDBNull = false
            Me.columnType.MaxLength = 50
            Me.columnCurrency.MaxLength = 50
            Me.columnBalance.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewStatementRow() As StatementRow
            Return CType(Me.NewRow,StatementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New StatementRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(StatementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.StatementRowChangedEvent) Is Nothing) Then
                RaiseEvent StatementRowChanged(Me, New StatementRowChangeEvent(CType(e.Row,StatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.StatementRowChangingEvent) Is Nothing) Then
                RaiseEvent StatementRowChanging(Me, New StatementRowChangeEvent(CType(e.Row,StatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.StatementRowDeletedEvent) Is Nothing) Then
                RaiseEvent StatementRowDeleted(Me, New StatementRowChangeEvent(CType(e.Row,StatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.StatementRowDeletingEvent) Is Nothing) Then
                RaiseEvent StatementRowDeleting(Me, New StatementRowChangeEvent(CType(e.Row,StatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveStatementRow(ByVal row As StatementRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
