<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("AlvetraDataSet")>  _
Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableStatement As StatementDataTable
    
    Private tableStatementD As StatementDDataTable
    
    Private tableSaleRep As SaleRepDataTable
    
    Private tableDTGraphSale As DTGraphSaleDataTable
    
    Private tableDTGraphPurchase As DTGraphPurchaseDataTable
    
    Private tableDTGraphReturn As DTGraphReturnDataTable
    
    Private tableDTGraphDestruction As DTGraphDestructionDataTable
    
    Private tableReturnRep As ReturnRepDataTable
    
    Private tableReceiptRep As ReceiptRepDataTable
    
    Private tableDTMovTitle As DTMovTitleDataTable
    
    Private tableDTMovDetails As DTMovDetailsDataTable
    
    Private tableDTOrders As DTOrdersDataTable
    
    Private tableRepLabelTreat As RepLabelTreatDataTable
    
    Private tableComRep As ComRepDataTable
    
    Private tableRepPutAway As RepPutAwayDataTable
    
    Private tableRepBarcode As RepBarcodeDataTable
    
    Private tableDTBillSettl As DTBillSettlDataTable
    
    Private tableDTItemsList As DTItemsListDataTable
    
    Private tableDTListSaleDetails As DTListSaleDetailsDataTable
    
    Private tableDTListSaleTitle As DTListSaleTitleDataTable
    
    Private tableDTListSaleGroup As DTListSaleGroupDataTable
    
    Private tableDTProforma As DTProformaDataTable
    
    Private tableDTVatSummary As DTVatSummaryDataTable
    
    Private tableDTTransfer As DTTransferDataTable
    
    Private tableDTInvDiff As DTInvDiffDataTable
    
    Private tableDTSaleOrder As DTSaleOrderDataTable
    
    Private tableDTProjEst1 As DTProjEst1DataTable
    
    Private tableDTQtyHistory As DTQtyHistoryDataTable
    
    Private tableDTBankStat As DTBankStatDataTable
    
    Private tableDTPartnerExp As DTPartnerExpDataTable
    
    Private tableDTListCollPay As DTListCollPayDataTable
    
    Private tableDTListCollPaySettl As DTListCollPaySettlDataTable
    
    Private tableDTAccStat As DTAccStatDataTable
    
    Private tableJournalRep As JournalRepDataTable
    
    Private tableDTTrialBalance As DTTrialBalanceDataTable
    
    Private tableDTDynamic As DTDynamicDataTable
    
    Private tableDTGraphProfitLoss As DTGraphProfitLossDataTable
    
    Private tableDTDelivery As DTDeliveryDataTable
    
    Private tableDTPayTerms As DTPayTermsDataTable
    
    Private tableDTListOfSalColExp As DTListOfSalColExpDataTable
    
    Private tableDTGeneralLedger As DTGeneralLedgerDataTable
    
    Private tableDTTest As DTTestDataTable
    
    Private tableDTOrdersAvailableMissing As DTOrdersAvailableMissingDataTable
    
    Private tableDTRemark As DTRemarkDataTable
    
    Private tableDTInv As DTInvDataTable
    
    Private tableDTLogs As DTLogsDataTable
    
    Private tableDTCompareOrder As DTCompareOrderDataTable
    
    Private tableDTDestruction As DTDestructionDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Statement")) Is Nothing) Then
                MyBase.Tables.Add(New StatementDataTable(ds.Tables("Statement")))
            End If
            If (Not (ds.Tables("StatementD")) Is Nothing) Then
                MyBase.Tables.Add(New StatementDDataTable(ds.Tables("StatementD")))
            End If
            If (Not (ds.Tables("SaleRep")) Is Nothing) Then
                MyBase.Tables.Add(New SaleRepDataTable(ds.Tables("SaleRep")))
            End If
            If (Not (ds.Tables("DTGraphSale")) Is Nothing) Then
                MyBase.Tables.Add(New DTGraphSaleDataTable(ds.Tables("DTGraphSale")))
            End If
            If (Not (ds.Tables("DTGraphPurchase")) Is Nothing) Then
                MyBase.Tables.Add(New DTGraphPurchaseDataTable(ds.Tables("DTGraphPurchase")))
            End If
            If (Not (ds.Tables("DTGraphReturn")) Is Nothing) Then
                MyBase.Tables.Add(New DTGraphReturnDataTable(ds.Tables("DTGraphReturn")))
            End If
            If (Not (ds.Tables("DTGraphDestruction")) Is Nothing) Then
                MyBase.Tables.Add(New DTGraphDestructionDataTable(ds.Tables("DTGraphDestruction")))
            End If
            If (Not (ds.Tables("ReturnRep")) Is Nothing) Then
                MyBase.Tables.Add(New ReturnRepDataTable(ds.Tables("ReturnRep")))
            End If
            If (Not (ds.Tables("ReceiptRep")) Is Nothing) Then
                MyBase.Tables.Add(New ReceiptRepDataTable(ds.Tables("ReceiptRep")))
            End If
            If (Not (ds.Tables("DTMovTitle")) Is Nothing) Then
                MyBase.Tables.Add(New DTMovTitleDataTable(ds.Tables("DTMovTitle")))
            End If
            If (Not (ds.Tables("DTMovDetails")) Is Nothing) Then
                MyBase.Tables.Add(New DTMovDetailsDataTable(ds.Tables("DTMovDetails")))
            End If
            If (Not (ds.Tables("DTOrders")) Is Nothing) Then
                MyBase.Tables.Add(New DTOrdersDataTable(ds.Tables("DTOrders")))
            End If
            If (Not (ds.Tables("RepLabelTreat")) Is Nothing) Then
                MyBase.Tables.Add(New RepLabelTreatDataTable(ds.Tables("RepLabelTreat")))
            End If
            If (Not (ds.Tables("ComRep")) Is Nothing) Then
                MyBase.Tables.Add(New ComRepDataTable(ds.Tables("ComRep")))
            End If
            If (Not (ds.Tables("RepPutAway")) Is Nothing) Then
                MyBase.Tables.Add(New RepPutAwayDataTable(ds.Tables("RepPutAway")))
            End If
            If (Not (ds.Tables("RepBarcode")) Is Nothing) Then
                MyBase.Tables.Add(New RepBarcodeDataTable(ds.Tables("RepBarcode")))
            End If
            If (Not (ds.Tables("DTBillSettl")) Is Nothing) Then
                MyBase.Tables.Add(New DTBillSettlDataTable(ds.Tables("DTBillSettl")))
            End If
            If (Not (ds.Tables("DTItemsList")) Is Nothing) Then
                MyBase.Tables.Add(New DTItemsListDataTable(ds.Tables("DTItemsList")))
            End If
            If (Not (ds.Tables("DTListSaleDetails")) Is Nothing) Then
                MyBase.Tables.Add(New DTListSaleDetailsDataTable(ds.Tables("DTListSaleDetails")))
            End If
            If (Not (ds.Tables("DTListSaleTitle")) Is Nothing) Then
                MyBase.Tables.Add(New DTListSaleTitleDataTable(ds.Tables("DTListSaleTitle")))
            End If
            If (Not (ds.Tables("DTListSaleGroup")) Is Nothing) Then
                MyBase.Tables.Add(New DTListSaleGroupDataTable(ds.Tables("DTListSaleGroup")))
            End If
            If (Not (ds.Tables("DTProforma")) Is Nothing) Then
                MyBase.Tables.Add(New DTProformaDataTable(ds.Tables("DTProforma")))
            End If
            If (Not (ds.Tables("DTVatSummary")) Is Nothing) Then
                MyBase.Tables.Add(New DTVatSummaryDataTable(ds.Tables("DTVatSummary")))
            End If
            If (Not (ds.Tables("DTTransfer")) Is Nothing) Then
                MyBase.Tables.Add(New DTTransferDataTable(ds.Tables("DTTransfer")))
            End If
            If (Not (ds.Tables("DTInvDiff")) Is Nothing) Then
                MyBase.Tables.Add(New DTInvDiffDataTable(ds.Tables("DTInvDiff")))
            End If
            If (Not (ds.Tables("DTSaleOrder")) Is Nothing) Then
                MyBase.Tables.Add(New DTSaleOrderDataTable(ds.Tables("DTSaleOrder")))
            End If
            If (Not (ds.Tables("DTProjEst1")) Is Nothing) Then
                MyBase.Tables.Add(New DTProjEst1DataTable(ds.Tables("DTProjEst1")))
            End If
            If (Not (ds.Tables("DTQtyHistory")) Is Nothing) Then
                MyBase.Tables.Add(New DTQtyHistoryDataTable(ds.Tables("DTQtyHistory")))
            End If
            If (Not (ds.Tables("DTBankStat")) Is Nothing) Then
                MyBase.Tables.Add(New DTBankStatDataTable(ds.Tables("DTBankStat")))
            End If
            If (Not (ds.Tables("DTPartnerExp")) Is Nothing) Then
                MyBase.Tables.Add(New DTPartnerExpDataTable(ds.Tables("DTPartnerExp")))
            End If
            If (Not (ds.Tables("DTListCollPay")) Is Nothing) Then
                MyBase.Tables.Add(New DTListCollPayDataTable(ds.Tables("DTListCollPay")))
            End If
            If (Not (ds.Tables("DTListCollPaySettl")) Is Nothing) Then
                MyBase.Tables.Add(New DTListCollPaySettlDataTable(ds.Tables("DTListCollPaySettl")))
            End If
            If (Not (ds.Tables("DTAccStat")) Is Nothing) Then
                MyBase.Tables.Add(New DTAccStatDataTable(ds.Tables("DTAccStat")))
            End If
            If (Not (ds.Tables("JournalRep")) Is Nothing) Then
                MyBase.Tables.Add(New JournalRepDataTable(ds.Tables("JournalRep")))
            End If
            If (Not (ds.Tables("DTTrialBalance")) Is Nothing) Then
                MyBase.Tables.Add(New DTTrialBalanceDataTable(ds.Tables("DTTrialBalance")))
            End If
            If (Not (ds.Tables("DTDynamic")) Is Nothing) Then
                MyBase.Tables.Add(New DTDynamicDataTable(ds.Tables("DTDynamic")))
            End If
            If (Not (ds.Tables("DTGraphProfitLoss")) Is Nothing) Then
                MyBase.Tables.Add(New DTGraphProfitLossDataTable(ds.Tables("DTGraphProfitLoss")))
            End If
            If (Not (ds.Tables("DTDelivery")) Is Nothing) Then
                MyBase.Tables.Add(New DTDeliveryDataTable(ds.Tables("DTDelivery")))
            End If
            If (Not (ds.Tables("DTPayTerms")) Is Nothing) Then
                MyBase.Tables.Add(New DTPayTermsDataTable(ds.Tables("DTPayTerms")))
            End If
            If (Not (ds.Tables("DTListOfSalColExp")) Is Nothing) Then
                MyBase.Tables.Add(New DTListOfSalColExpDataTable(ds.Tables("DTListOfSalColExp")))
            End If
            If (Not (ds.Tables("DTGeneralLedger")) Is Nothing) Then
                MyBase.Tables.Add(New DTGeneralLedgerDataTable(ds.Tables("DTGeneralLedger")))
            End If
            If (Not (ds.Tables("DTTest")) Is Nothing) Then
                MyBase.Tables.Add(New DTTestDataTable(ds.Tables("DTTest")))
            End If
            If (Not (ds.Tables("DTOrdersAvailableMissing")) Is Nothing) Then
                MyBase.Tables.Add(New DTOrdersAvailableMissingDataTable(ds.Tables("DTOrdersAvailableMissing")))
            End If
            If (Not (ds.Tables("DTRemark")) Is Nothing) Then
                MyBase.Tables.Add(New DTRemarkDataTable(ds.Tables("DTRemark")))
            End If
            If (Not (ds.Tables("DTInv")) Is Nothing) Then
                MyBase.Tables.Add(New DTInvDataTable(ds.Tables("DTInv")))
            End If
            If (Not (ds.Tables("DTLogs")) Is Nothing) Then
                MyBase.Tables.Add(New DTLogsDataTable(ds.Tables("DTLogs")))
            End If
            If (Not (ds.Tables("DTCompareOrder")) Is Nothing) Then
                MyBase.Tables.Add(New DTCompareOrderDataTable(ds.Tables("DTCompareOrder")))
            End If
            If (Not (ds.Tables("DTDestruction")) Is Nothing) Then
                MyBase.Tables.Add(New DTDestructionDataTable(ds.Tables("DTDestruction")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Statement() As StatementDataTable
        Get
            Return Me.tableStatement
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property StatementD() As StatementDDataTable
        Get
            Return Me.tableStatementD
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SaleRep() As SaleRepDataTable
        Get
            Return Me.tableSaleRep
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTGraphSale() As DTGraphSaleDataTable
        Get
            Return Me.tableDTGraphSale
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTGraphPurchase() As DTGraphPurchaseDataTable
        Get
            Return Me.tableDTGraphPurchase
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTGraphReturn() As DTGraphReturnDataTable
        Get
            Return Me.tableDTGraphReturn
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTGraphDestruction() As DTGraphDestructionDataTable
        Get
            Return Me.tableDTGraphDestruction
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ReturnRep() As ReturnRepDataTable
        Get
            Return Me.tableReturnRep
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ReceiptRep() As ReceiptRepDataTable
        Get
            Return Me.tableReceiptRep
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTMovTitle() As DTMovTitleDataTable
        Get
            Return Me.tableDTMovTitle
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTMovDetails() As DTMovDetailsDataTable
        Get
            Return Me.tableDTMovDetails
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTOrders() As DTOrdersDataTable
        Get
            Return Me.tableDTOrders
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RepLabelTreat() As RepLabelTreatDataTable
        Get
            Return Me.tableRepLabelTreat
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ComRep() As ComRepDataTable
        Get
            Return Me.tableComRep
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RepPutAway() As RepPutAwayDataTable
        Get
            Return Me.tableRepPutAway
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RepBarcode() As RepBarcodeDataTable
        Get
            Return Me.tableRepBarcode
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTBillSettl() As DTBillSettlDataTable
        Get
            Return Me.tableDTBillSettl
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTItemsList() As DTItemsListDataTable
        Get
            Return Me.tableDTItemsList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTListSaleDetails() As DTListSaleDetailsDataTable
        Get
            Return Me.tableDTListSaleDetails
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTListSaleTitle() As DTListSaleTitleDataTable
        Get
            Return Me.tableDTListSaleTitle
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTListSaleGroup() As DTListSaleGroupDataTable
        Get
            Return Me.tableDTListSaleGroup
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTProforma() As DTProformaDataTable
        Get
            Return Me.tableDTProforma
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTVatSummary() As DTVatSummaryDataTable
        Get
            Return Me.tableDTVatSummary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTTransfer() As DTTransferDataTable
        Get
            Return Me.tableDTTransfer
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTInvDiff() As DTInvDiffDataTable
        Get
            Return Me.tableDTInvDiff
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTSaleOrder() As DTSaleOrderDataTable
        Get
            Return Me.tableDTSaleOrder
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTProjEst1() As DTProjEst1DataTable
        Get
            Return Me.tableDTProjEst1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTQtyHistory() As DTQtyHistoryDataTable
        Get
            Return Me.tableDTQtyHistory
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTBankStat() As DTBankStatDataTable
        Get
            Return Me.tableDTBankStat
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTPartnerExp() As DTPartnerExpDataTable
        Get
            Return Me.tableDTPartnerExp
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTListCollPay() As DTListCollPayDataTable
        Get
            Return Me.tableDTListCollPay
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTListCollPaySettl() As DTListCollPaySettlDataTable
        Get
            Return Me.tableDTListCollPaySettl
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTAccStat() As DTAccStatDataTable
        Get
            Return Me.tableDTAccStat
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property JournalRep() As JournalRepDataTable
        Get
            Return Me.tableJournalRep
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTTrialBalance() As DTTrialBalanceDataTable
        Get
            Return Me.tableDTTrialBalance
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTDynamic() As DTDynamicDataTable
        Get
            Return Me.tableDTDynamic
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTGraphProfitLoss() As DTGraphProfitLossDataTable
        Get
            Return Me.tableDTGraphProfitLoss
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTDelivery() As DTDeliveryDataTable
        Get
            Return Me.tableDTDelivery
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DTPayTerms() As DTPayTermsDataTable
        Get
            Return Me.tableDTPayTerms
        End Get
    End Property
    
End Class
