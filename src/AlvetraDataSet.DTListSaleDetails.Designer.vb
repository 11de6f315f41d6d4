Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTItemsListDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCode = New Global.System.Data.DataColumn("Code", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCode)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnQty = New Global.System.Data.DataColumn("Qty", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQty)
            Me.columnExpiry = New Global.System.Data.DataColumn("Expiry", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpiry)
            Me.columnCost = New Global.System.Data.DataColumn("Cost", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCost)
            Me.columnCurrency = New Global.System.Data.DataColumn("Currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency)
            Me.columnCRate = New Global.System.Data.DataColumn("CRate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRate)
            Me.columnSale = New Global.System.Data.DataColumn("Sale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSale)
            Me.columnCurrenc = New Global.System.Data.DataColumn("Currenc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrenc)
            Me.columnSRate = New Global.System.Data.DataColumn("SRate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSRate)
            Me.columnVAT = New Global.System.Data.DataColumn("VAT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAT)
            Me.columnWarehouse = New Global.System.Data.DataColumn("Warehouse", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWarehouse)
            Me.columnSupplier = New Global.System.Data.DataColumn("Supplier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSupplier)
            Me.columnGeneric = New Global.System.Data.DataColumn("Generic", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeneric)
            Me.columnCode.ReadOnly = true
            Me.columnDescription.ReadOnly = true
            Me.columnDescription.MaxLength = 1
            Me.columnQty.ReadOnly = true
            Me.columnExpiry.ReadOnly = true
            Me.columnCost.ReadOnly = true
            Me.columnCurrency.ReadOnly = true
            Me.columnCurrency.MaxLength = 1
            Me.columnCRate.ReadOnly = true
            Me.columnSale.ReadOnly = true
            Me.columnCurrenc.ReadOnly = true
            Me.columnCurrenc.MaxLength = 1
            Me.columnSRate.ReadOnly = true
            Me.columnVAT.ReadOnly = true
            Me.columnWarehouse.ReadOnly = true
            Me.columnWarehouse.MaxLength = 1
            Me.columnSupplier.ReadOnly = true
            Me.columnSupplier.MaxLength = 1
            Me.columnGeneric.ReadOnly = true
            Me.columnGeneric.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDTItemsListRow() As DTItemsListRow
            Return CType(Me.NewRow,DTItemsListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTItemsListRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTItemsListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DTItemsListRowChanged(Me, New DTItemsListRowChangeEvent(CType(e.Row,DTItemsListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DTItemsListRowChanging(Me, New DTItemsListRowChangeEvent(CType(e.Row,DTItemsListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DTItemsListRowDeleted(Me, New DTItemsListRowChangeEvent(CType(e.Row,DTItemsListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DTItemsListRowDeleting(Me, New DTItemsListRowChangeEvent(CType(e.Row,DTItemsListRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDTItemsListRow(ByVal row As DTItemsListRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As AlvetraDataSet = New AlvetraDataSet()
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
            attribute2.FixedValue = "DTItemsListDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DTListSaleDetailsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCode As Global.System.Data.DataColumn
        
        Private columnType As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnSold_Qty As Global.System.Data.DataColumn
        
        Private columnStock As Global.System.Data.DataColumn
        
        Private columnQty_Min As Global.System.Data.DataColumn
        
        Private columnAvg_Sale As Global.System.Data.DataColumn
        
        Private columnTotal_Sale As Global.System.Data.DataColumn
        
        Private columnAvg_Cost As Global.System.Data.DataColumn
        
        Private columnTotal_Cost As Global.System.Data.DataColumn
        
        Private _columnSales_ As Global.System.Data.DataColumn
        
        Private _columnProfit_ As Global.System.Data.DataColumn
        
        Private _columnCumulative_ As Global.System.Data.DataColumn
        
        Private _columnAvg_Month As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DTListSaleDetails"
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
        Public ReadOnly Property CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sold_QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSold_Qty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Qty_MinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQty_Min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Avg_SaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvg_Sale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Total_SaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotal_Sale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Avg_CostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvg_Cost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Total_CostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotal_Cost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _Sales_Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnSales_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _Profit_Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnProfit_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _Cumulative_Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnCumulative_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _Avg_MonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me._columnAvg_Month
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DTListSaleDetailsRow
            Get
                Return CType(Me.Rows(index),DTListSaleDetailsRow)
            End Get
        End Property
        
        Public Event DTListSaleDetailsRowChanging As DTListSaleDetailsRowChangeEventHandler
        
        Public Event DTListSaleDetailsRowChanged As DTListSaleDetailsRowChangeEventHandler
        
        Public Event DTListSaleDetailsRowDeleting As DTListSaleDetailsRowChangeEventHandler
        
        Public Event DTListSaleDetailsRowDeleted As DTListSaleDetailsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDTListSaleDetailsRow(ByVal row As DTListSaleDetailsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDTListSaleDetailsRow( _
                    ByVal Code As Integer,  _
                    ByVal Type As String,  _
                    ByVal Description As String,  _
                    ByVal Sold_Qty As Decimal,  _
                    ByVal Stock As Decimal,  _
                    ByVal Qty_Min As Decimal,  _
                    ByVal Avg_Sale As Decimal,  _
                    ByVal Total_Sale As Decimal,  _
                    ByVal Avg_Cost As Decimal,  _
                    ByVal Total_Cost As Decimal,  _
                    ByVal _Sales_ As Decimal,  _
                    ByVal _Profit_ As Decimal,  _
                    ByVal _Cumulative_ As Decimal,  _
                    ByVal _Avg_Month As Decimal) As DTListSaleDetailsRow
            Dim rowDTListSaleDetailsRow As DTListSaleDetailsRow = CType(Me.NewRow,DTListSaleDetailsRow)
            Dim columnValuesArray() As Object = New Object() {Code, Type, Description, Sold_Qty, Stock, Qty_Min, Avg_Sale, Total_Sale, Avg_Cost, Total_Cost, _Sales_, _Profit_, _Cumulative_, _Avg_Month}
            rowDTListSaleDetailsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDTListSaleDetailsRow)
            Return rowDTListSaleDetailsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DTListSaleDetailsDataTable = CType(MyBase.Clone,DTListSaleDetailsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DTListSaleDetailsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCode = MyBase.Columns("Code")
            Me.columnType = MyBase.Columns("Type")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnSold_Qty = MyBase.Columns("Sold Qty")
            Me.columnStock = MyBase.Columns("Stock")
            Me.columnQty_Min = MyBase.Columns("Qty Min")
            Me.columnAvg_Sale = MyBase.Columns("Avg Sale")
            Me.columnTotal_Sale = MyBase.Columns("Total Sale")
            Me.columnAvg_Cost = MyBase.Columns("Avg Cost")
            Me.columnTotal_Cost = MyBase.Columns("Total Cost")
            Me._columnSales_ = MyBase.Columns("Sales%")
            Me._columnProfit_ = MyBase.Columns("Profit%")
            Me._columnCumulative_ = MyBase.Columns("Cumulative%")
            Me._columnAvg_Month = MyBase.Columns("Avg/Month")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCode = New Global.System.Data.DataColumn("Code", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCode)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnSold_Qty = New Global.System.Data.DataColumn("Sold Qty", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSold_Qty)
            Me.columnStock = New Global.System.Data.DataColumn("Stock", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStock)
            Me.columnQty_Min = New Global.System.Data.DataColumn("Qty Min", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQty_Min)
            Me.columnAvg_Sale = New Global.System.Data.DataColumn("Avg Sale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvg_Sale)
            Me.columnTotal_Sale = New Global.System.Data.DataColumn("Total Sale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal_Sale)
            Me.columnAvg_Cost = New Global.System.Data.DataColumn("Avg Cost", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvg_Cost)
            Me.columnTotal_Cost = New Global.System.Data.DataColumn("Total Cost", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal_Cost)
            Me._columnSales_ = New Global.System.Data.DataColumn("Sales%", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me._columnSales_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnSales_")
            Me._columnSales_.ExtendedProperties.Add("Generator_UserColumnName", "Sales%")
            MyBase.Columns.Add(Me._columnSales_)
            Me._columnProfit_ = New Global.System.Data.DataColumn("Profit%", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me._columnProfit_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnProfit_")
            Me._columnProfit_.ExtendedProperties.Add("Generator_UserColumnName", "Profit%")
            MyBase.Columns.Add(Me._columnProfit_)
            Me._columnCumulative_ = New Global.System.Data.DataColumn("Cumulative%", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me._columnCumulative_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnCumulative_")
            Me._columnCumulative_.ExtendedProperties.Add("Generator_UserColumnName", "Cumulative%")
            MyBase.Columns.Add(Me._columnCumulative_)
            Me._columnAvg_Month = New Global.System.Data.DataColumn("Avg/Month", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me._columnAvg_Month.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnAvg_Month")
            Me._columnAvg_Month.ExtendedProperties.Add("Generator_UserColumnName", "Avg/Month")
            MyBase.Columns.Add(Me._columnAvg_Month)
            Me.columnCode.ReadOnly = true
            Me.columnType.ReadOnly = true
            Me.columnType.MaxLength = 1
            Me.columnDescription.ReadOnly = true
            Me.columnDescription.MaxLength = 1
            Me.columnSold_Qty.ReadOnly = true
            Me.columnStock.ReadOnly = true
            Me.columnQty_Min.ReadOnly = true
            Me.columnAvg_Sale.ReadOnly = true
            Me.columnTotal_Sale.ReadOnly = true
            Me.columnAvg_Cost.ReadOnly = true
            Me.columnTotal_Cost.ReadOnly = true
            Me._columnSales_.ReadOnly = true
            Me._columnProfit_.ReadOnly = true
            Me._columnCumulative_.ReadOnly = true
            Me._columnAvg_Month.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDTListSaleDetailsRow() As DTListSaleDetailsRow
            Return CType(Me.NewRow,DTListSaleDetailsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTListSaleDetailsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTListSaleDetailsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DTListSaleDetailsRowChanged(Me, New DTListSaleDetailsRowChangeEvent(CType(e.Row,DTListSaleDetailsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DTListSaleDetailsRowChanging(Me, New DTListSaleDetailsRowChangeEvent(CType(e.Row,DTListSaleDetailsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DTListSaleDetailsRowDeleted(Me, New DTListSaleDetailsRowChangeEvent(CType(e.Row,DTListSaleDetailsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DTListSaleDetailsRowDeleting(Me, New DTListSaleDetailsRowChangeEvent(CType(e.Row,DTListSaleDetailsRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDTListSaleDetailsRow(ByVal row As DTListSaleDetailsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
