Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTListOfSalColExp() As DTListOfSalColExpDataTable
        Get
            Return Me.tableDTListOfSalColExp
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTGeneralLedger() As DTGeneralLedgerDataTable
        Get
            Return Me.tableDTGeneralLedger
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTTest() As DTTestDataTable
        Get
            Return Me.tableDTTest
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTOrdersAvailableMissing() As DTOrdersAvailableMissingDataTable
        Get
            Return Me.tableDTOrdersAvailableMissing
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTRemark() As DTRemarkDataTable
        Get
            Return Me.tableDTRemark
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTInv() As DTInvDataTable
        Get
            Return Me.tableDTInv
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTLogs() As DTLogsDataTable
        Get
            Return Me.tableDTLogs
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTCompareOrder() As DTCompareOrderDataTable
        Get
            Return Me.tableDTCompareOrder
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property DTDestruction() As DTDestructionDataTable
        Get
            Return Me.tableDTDestruction
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As AlvetraDataSet = CType(MyBase.Clone,AlvetraDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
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
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableStatement = CType(MyBase.Tables("Statement"),StatementDataTable)
        If (initTable = true) Then
            If (Not (Me.tableStatement) Is Nothing) Then
                Me.tableStatement.InitVars
            End If
        End If
        Me.tableStatementD = CType(MyBase.Tables("StatementD"),StatementDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableStatementD) Is Nothing) Then
                Me.tableStatementD.InitVars
            End If
        End If
        Me.tableSaleRep = CType(MyBase.Tables("SaleRep"),SaleRepDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSaleRep) Is Nothing) Then
                Me.tableSaleRep.InitVars
            End If
        End If
        Me.tableDTGraphSale = CType(MyBase.Tables("DTGraphSale"),DTGraphSaleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTGraphSale) Is Nothing) Then
                Me.tableDTGraphSale.InitVars
            End If
        End If
        Me.tableDTGraphPurchase = CType(MyBase.Tables("DTGraphPurchase"),DTGraphPurchaseDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTGraphPurchase) Is Nothing) Then
                Me.tableDTGraphPurchase.InitVars
            End If
        End If
        Me.tableDTGraphReturn = CType(MyBase.Tables("DTGraphReturn"),DTGraphReturnDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTGraphReturn) Is Nothing) Then
                Me.tableDTGraphReturn.InitVars
            End If
        End If
        Me.tableDTGraphDestruction = CType(MyBase.Tables("DTGraphDestruction"),DTGraphDestructionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTGraphDestruction) Is Nothing) Then
                Me.tableDTGraphDestruction.InitVars
            End If
        End If
        Me.tableReturnRep = CType(MyBase.Tables("ReturnRep"),ReturnRepDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReturnRep) Is Nothing) Then
                Me.tableReturnRep.InitVars
            End If
        End If
        Me.tableReceiptRep = CType(MyBase.Tables("ReceiptRep"),ReceiptRepDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReceiptRep) Is Nothing) Then
                Me.tableReceiptRep.InitVars
            End If
        End If
        Me.tableDTMovTitle = CType(MyBase.Tables("DTMovTitle"),DTMovTitleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTMovTitle) Is Nothing) Then
                Me.tableDTMovTitle.InitVars
            End If
        End If
        Me.tableDTMovDetails = CType(MyBase.Tables("DTMovDetails"),DTMovDetailsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTMovDetails) Is Nothing) Then
                Me.tableDTMovDetails.InitVars
            End If
        End If
        Me.tableDTOrders = CType(MyBase.Tables("DTOrders"),DTOrdersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTOrders) Is Nothing) Then
                Me.tableDTOrders.InitVars
            End If
        End If
        Me.tableRepLabelTreat = CType(MyBase.Tables("RepLabelTreat"),RepLabelTreatDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRepLabelTreat) Is Nothing) Then
                Me.tableRepLabelTreat.InitVars
            End If
        End If
        Me.tableComRep = CType(MyBase.Tables("ComRep"),ComRepDataTable)
        If (initTable = true) Then
            If (Not (Me.tableComRep) Is Nothing) Then
                Me.tableComRep.InitVars
            End If
        End If
        Me.tableRepPutAway = CType(MyBase.Tables("RepPutAway"),RepPutAwayDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRepPutAway) Is Nothing) Then
                Me.tableRepPutAway.InitVars
            End If
        End If
        Me.tableRepBarcode = CType(MyBase.Tables("RepBarcode"),RepBarcodeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRepBarcode) Is Nothing) Then
                Me.tableRepBarcode.InitVars
            End If
        End If
        Me.tableDTBillSettl = CType(MyBase.Tables("DTBillSettl"),DTBillSettlDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTBillSettl) Is Nothing) Then
                Me.tableDTBillSettl.InitVars
            End If
        End If
        Me.tableDTItemsList = CType(MyBase.Tables("DTItemsList"),DTItemsListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTItemsList) Is Nothing) Then
                Me.tableDTItemsList.InitVars
            End If
        End If
        Me.tableDTListSaleDetails = CType(MyBase.Tables("DTListSaleDetails"),DTListSaleDetailsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTListSaleDetails) Is Nothing) Then
                Me.tableDTListSaleDetails.InitVars
            End If
        End If
        Me.tableDTListSaleTitle = CType(MyBase.Tables("DTListSaleTitle"),DTListSaleTitleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTListSaleTitle) Is Nothing) Then
                Me.tableDTListSaleTitle.InitVars
            End If
        End If
        Me.tableDTListSaleGroup = CType(MyBase.Tables("DTListSaleGroup"),DTListSaleGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTListSaleGroup) Is Nothing) Then
                Me.tableDTListSaleGroup.InitVars
            End If
        End If
        Me.tableDTProforma = CType(MyBase.Tables("DTProforma"),DTProformaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTProforma) Is Nothing) Then
                Me.tableDTProforma.InitVars
            End If
        End If
        Me.tableDTVatSummary = CType(MyBase.Tables("DTVatSummary"),DTVatSummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTVatSummary) Is Nothing) Then
                Me.tableDTVatSummary.InitVars
            End If
        End If
        Me.tableDTTransfer = CType(MyBase.Tables("DTTransfer"),DTTransferDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTTransfer) Is Nothing) Then
                Me.tableDTTransfer.InitVars
            End If
        End If
        Me.tableDTInvDiff = CType(MyBase.Tables("DTInvDiff"),DTInvDiffDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTInvDiff) Is Nothing) Then
                Me.tableDTInvDiff.InitVars
            End If
        End If
        Me.tableDTSaleOrder = CType(MyBase.Tables("DTSaleOrder"),DTSaleOrderDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTSaleOrder) Is Nothing) Then
                Me.tableDTSaleOrder.InitVars
            End If
        End If
        Me.tableDTProjEst1 = CType(MyBase.Tables("DTProjEst1"),DTProjEst1DataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTProjEst1) Is Nothing) Then
                Me.tableDTProjEst1.InitVars
            End If
        End If
        Me.tableDTQtyHistory = CType(MyBase.Tables("DTQtyHistory"),DTQtyHistoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTQtyHistory) Is Nothing) Then
                Me.tableDTQtyHistory.InitVars
            End If
        End If
        Me.tableDTBankStat = CType(MyBase.Tables("DTBankStat"),DTBankStatDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTBankStat) Is Nothing) Then
                Me.tableDTBankStat.InitVars
            End If
        End If
        Me.tableDTPartnerExp = CType(MyBase.Tables("DTPartnerExp"),DTPartnerExpDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTPartnerExp) Is Nothing) Then
                Me.tableDTPartnerExp.InitVars
            End If
        End If
        Me.tableDTListCollPay = CType(MyBase.Tables("DTListCollPay"),DTListCollPayDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTListCollPay) Is Nothing) Then
                Me.tableDTListCollPay.InitVars
            End If
        End If
        Me.tableDTListCollPaySettl = CType(MyBase.Tables("DTListCollPaySettl"),DTListCollPaySettlDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTListCollPaySettl) Is Nothing) Then
                Me.tableDTListCollPaySettl.InitVars
            End If
        End If
        Me.tableDTAccStat = CType(MyBase.Tables("DTAccStat"),DTAccStatDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTAccStat) Is Nothing) Then
                Me.tableDTAccStat.InitVars
            End If
        End If
        Me.tableJournalRep = CType(MyBase.Tables("JournalRep"),JournalRepDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJournalRep) Is Nothing) Then
                Me.tableJournalRep.InitVars
            End If
        End If
        Me.tableDTTrialBalance = CType(MyBase.Tables("DTTrialBalance"),DTTrialBalanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTTrialBalance) Is Nothing) Then
                Me.tableDTTrialBalance.InitVars
            End If
        End If
        Me.tableDTDynamic = CType(MyBase.Tables("DTDynamic"),DTDynamicDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTDynamic) Is Nothing) Then
                Me.tableDTDynamic.InitVars
            End If
        End If
        Me.tableDTGraphProfitLoss = CType(MyBase.Tables("DTGraphProfitLoss"),DTGraphProfitLossDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTGraphProfitLoss) Is Nothing) Then
                Me.tableDTGraphProfitLoss.InitVars
            End If
        End If
        Me.tableDTDelivery = CType(MyBase.Tables("DTDelivery"),DTDeliveryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTDelivery) Is Nothing) Then
                Me.tableDTDelivery.InitVars
            End If
        End If
        Me.tableDTPayTerms = CType(MyBase.Tables("DTPayTerms"),DTPayTermsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTPayTerms) Is Nothing) Then
                Me.tableDTPayTerms.InitVars
            End If
        End If
        Me.tableDTListOfSalColExp = CType(MyBase.Tables("DTListOfSalColExp"),DTListOfSalColExpDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTListOfSalColExp) Is Nothing) Then
                Me.tableDTListOfSalColExp.InitVars
            End If
        End If
        Me.tableDTGeneralLedger = CType(MyBase.Tables("DTGeneralLedger"),DTGeneralLedgerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTGeneralLedger) Is Nothing) Then
                Me.tableDTGeneralLedger.InitVars
            End If
        End If
        Me.tableDTTest = CType(MyBase.Tables("DTTest"),DTTestDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTTest) Is Nothing) Then
                Me.tableDTTest.InitVars
            End If
        End If
        Me.tableDTOrdersAvailableMissing = CType(MyBase.Tables("DTOrdersAvailableMissing"),DTOrdersAvailableMissingDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTOrdersAvailableMissing) Is Nothing) Then
                Me.tableDTOrdersAvailableMissing.InitVars
            End If
        End If
        Me.tableDTRemark = CType(MyBase.Tables("DTRemark"),DTRemarkDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTRemark) Is Nothing) Then
                Me.tableDTRemark.InitVars
            End If
        End If
        Me.tableDTInv = CType(MyBase.Tables("DTInv"),DTInvDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTInv) Is Nothing) Then
                Me.tableDTInv.InitVars
            End If
        End If
        Me.tableDTLogs = CType(MyBase.Tables("DTLogs"),DTLogsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTLogs) Is Nothing) Then
                Me.tableDTLogs.InitVars
            End If
        End If
        Me.tableDTCompareOrder = CType(MyBase.Tables("DTCompareOrder"),DTCompareOrderDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTCompareOrder) Is Nothing) Then
                Me.tableDTCompareOrder.InitVars
            End If
        End If
        Me.tableDTDestruction = CType(MyBase.Tables("DTDestruction"),DTDestructionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTDestruction) Is Nothing) Then
                Me.tableDTDestruction.InitVars
            End If
        End If
    End Sub
    
End Class
