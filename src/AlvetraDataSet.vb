' Defines two strongly typed tables nested inside a DataSet. The first holds 26 columns of bill,
' product and header values and is keyed by the ProdName column. The second holds only Date and
' Total columns. InitClass builds each table's columns, InitVars binds the column fields again by
' name after cloning or deserialization, and NewRowFromBuilder makes NewRow and the Add helpers
' return typed rows. Each row change is raised again as a typed event after the base event. Both
' tables publish their XML shape through GetTypedTableSchema, which adds the enclosing DataSet's
' schema to the caller's schema set unless a matching copy is already there.
Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SaleRepDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Builds a row from 26 values and appends it. The values are placed by position, so the
        ''' argument order must match the column order set in InitClass. Assigning them to ItemArray
        ''' before the row is attached lets the read-only columns take their first value. Rows.Add
        ''' then enforces the constraints: a null or duplicate ProdName, or a string longer than its
        ''' column's MaxLength, makes the add throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSaleRepRow(ByVal InvNo As String, ByVal ClientName As String, ByVal CurrSymb As String, ByVal BillTotal As Decimal, ByVal BillTotalVat As Decimal, ByVal BillTotalTtc As Decimal, ByVal ProdName As String, ByVal Expiry As String, ByVal Discount As Decimal, ByVal Vat As Decimal, ByVal Sale As Decimal, ByVal FormName As String, ByVal BillGlobalDisc As Decimal, ByVal Quantity As Decimal, ByVal ProdNumber As Integer, ByVal Treatment As String, ByVal Address As String, ByVal Phone As String, ByVal _Date As Date, ByVal Total As Decimal, ByVal NetTotal As Decimal, ByVal Logo() As Byte, ByVal BillProd As String, ByVal TotalDisc As Decimal, ByVal TotalVatNoDisc As Decimal, ByVal FinancialNo As String) As SaleRepRow
            ' NewRow goes through NewRowFromBuilder, so the object is already a SaleRepRow and
            ' this cast cannot fail on type.
            Dim rowSaleRepRow As SaleRepRow = CType(Me.NewRow,SaleRepRow)
            ' Element 14 (ProdNumber) is an Integer and Logo is a byte array. All the others are
            ' strings, Decimals or the Date, so each lands in a column of the matching type from
            ' InitClass.
            Dim columnValuesArray() As Object = New Object() {InvNo, ClientName, CurrSymb, BillTotal, BillTotalVat, BillTotalTtc, ProdName, Expiry, Discount, Vat, Sale, FormName, BillGlobalDisc, Quantity, ProdNumber, Treatment, Address, Phone, _Date, Total, NetTotal, Logo, BillProd, TotalDisc, TotalVatNoDisc, FinancialNo}
            rowSaleRepRow.ItemArray = columnValuesArray
            ' Adding is the step that checks the unique ProdName key. A second row with the same
            ' product name raises a constraint exception here, and the row is not added.
            Me.Rows.Add(rowSaleRepRow)
            Return rowSaleRepRow
        End Function
        
        ''' <summary>
        ''' Looks up a row by its primary key value. This works only because InitClass registers the
        ''' ProdName unique constraint as the primary key. Returns Nothing when no row has that
        ''' name. With CaseSensitive left False, "Abc" and "ABC" count as the same key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByProdName(ByVal ProdName As String) As SaleRepRow
            Return CType(Me.Rows.Find(New Object() {ProdName}),SaleRepRow)
        End Function
        
        ''' <summary>
        ''' Lets a For Each over the table walk its rows directly. The items come back typed as
        ''' DataRow objects and can be cast to SaleRepRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the schema into an instance from CreateInstance. InitVars then
        ''' binds the typed column fields to the clone's own columns, so the clone's accessors never
        ''' point at the source table's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SaleRepDataTable = CType(MyBase.Clone,SaleRepDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base DataTable calls this when it needs a fresh instance, as in Clone, so copies
        ''' keep the typed class instead of a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SaleRepDataTable
        End Function
        
        ''' <summary>
        ''' Binds each column field to the column of that name already present in the collection. It
        ''' is used after Clone and after deserialization, when the columns exist but the fields are
        ''' unset. A column missing by name leaves its field as Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnInvNo = MyBase.Columns("InvNo")
            Me.columnClientName = MyBase.Columns("ClientName")
            Me.columnCurrSymb = MyBase.Columns("CurrSymb")
            Me.columnBillTotal = MyBase.Columns("BillTotal")
            Me.columnBillTotalVat = MyBase.Columns("BillTotalVat")
            Me.columnBillTotalTtc = MyBase.Columns("BillTotalTtc")
            Me.columnProdName = MyBase.Columns("ProdName")
            Me.columnExpiry = MyBase.Columns("Expiry")
            Me.columnDiscount = MyBase.Columns("Discount")
            Me.columnVat = MyBase.Columns("Vat")
            Me.columnSale = MyBase.Columns("Sale")
            Me.columnFormName = MyBase.Columns("FormName")
            Me.columnBillGlobalDisc = MyBase.Columns("BillGlobalDisc")
            Me.columnQuantity = MyBase.Columns("Quantity")
            Me.columnProdNumber = MyBase.Columns("ProdNumber")
            Me.columnTreatment = MyBase.Columns("Treatment")
            Me.columnAddress = MyBase.Columns("Address")
            Me.columnPhone = MyBase.Columns("Phone")
            Me.columnDate = MyBase.Columns("Date")
            Me.columnTotal = MyBase.Columns("Total")
            Me.columnNetTotal = MyBase.Columns("NetTotal")
            Me.columnLogo = MyBase.Columns("Logo")
            Me.columnBillProd = MyBase.Columns("BillProd")
            Me.columnTotalDisc = MyBase.Columns("TotalDisc")
            Me.columnTotalVatNoDisc = MyBase.Columns("TotalVatNoDisc")
            Me.columnFinancialNo = MyBase.Columns("FinancialNo")
        End Sub
        
        ''' <summary>
        ''' Creates all 26 columns in the fixed order that AddSaleRepRow's value array relies on,
        ''' then adds the key constraint and the per-column limits. Inserting or reordering a column
        ''' here means changing the value array to match.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnInvNo = New Global.System.Data.DataColumn("InvNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvNo)
            Me.columnClientName = New Global.System.Data.DataColumn("ClientName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientName)
            Me.columnCurrSymb = New Global.System.Data.DataColumn("CurrSymb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrSymb)
            Me.columnBillTotal = New Global.System.Data.DataColumn("BillTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillTotal)
            Me.columnBillTotalVat = New Global.System.Data.DataColumn("BillTotalVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillTotalVat)
            Me.columnBillTotalTtc = New Global.System.Data.DataColumn("BillTotalTtc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillTotalTtc)
            Me.columnProdName = New Global.System.Data.DataColumn("ProdName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProdName)
            Me.columnExpiry = New Global.System.Data.DataColumn("Expiry", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpiry)
            Me.columnDiscount = New Global.System.Data.DataColumn("Discount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiscount)
            Me.columnVat = New Global.System.Data.DataColumn("Vat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVat)
            Me.columnSale = New Global.System.Data.DataColumn("Sale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSale)
            Me.columnFormName = New Global.System.Data.DataColumn("FormName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFormName)
            Me.columnBillGlobalDisc = New Global.System.Data.DataColumn("BillGlobalDisc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillGlobalDisc)
            Me.columnQuantity = New Global.System.Data.DataColumn("Quantity", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantity)
            Me.columnProdNumber = New Global.System.Data.DataColumn("ProdNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProdNumber)
            Me.columnTreatment = New Global.System.Data.DataColumn("Treatment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTreatment)
            Me.columnAddress = New Global.System.Data.DataColumn("Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddress)
            Me.columnPhone = New Global.System.Data.DataColumn("Phone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhone)
            ' The column is named Date, while the row value is passed as _Date because Date is a
            ' Visual Basic keyword. The extended properties below record the property and field
            ' names tied to this column, and they travel with the column's schema.
            Me.columnDate = New Global.System.Data.DataColumn("Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDate.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DateColumn")
            Me.columnDate.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDate")
            Me.columnDate.ExtendedProperties.Add("Generator_UserColumnName", "Date")
            MyBase.Columns.Add(Me.columnDate)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnNetTotal = New Global.System.Data.DataColumn("NetTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetTotal)
            Me.columnLogo = New Global.System.Data.DataColumn("Logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogo)
            Me.columnBillProd = New Global.System.Data.DataColumn("BillProd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBillProd)
            Me.columnTotalDisc = New Global.System.Data.DataColumn("TotalDisc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalDisc)
            Me.columnTotalVatNoDisc = New Global.System.Data.DataColumn("TotalVatNoDisc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalVatNoDisc)
            Me.columnFinancialNo = New Global.System.Data.DataColumn("FinancialNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinancialNo)
            ' The last argument marks this unique constraint as the primary key. That makes
            ' ProdName the key used by Rows.Find in FindByProdName and rejects duplicate product
            ' names in the table.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnProdName}, true))
            ' A ReadOnly column accepts its value while the row is detached, as in AddSaleRepRow,
            ' but any change after the row is in the table throws. MaxLength limits the string
            ' length: InvNo, for example, accepts at most 21 characters.
            Me.columnInvNo.ReadOnly = true
            Me.columnInvNo.MaxLength = 21
            Me.columnClientName.MaxLength = 50
            Me.columnCurrSymb.MaxLength = 50
            ' ProdName must be present on every row because it is the key. Leaving it null makes
            ' Rows.Add throw rather than store a row that Find could never locate.
            Me.columnProdName.AllowDBNull = false
            Me.columnProdName.Unique = true
            Me.columnProdName.MaxLength = 250
            Me.columnExpiry.ReadOnly = true
            Me.columnExpiry.MaxLength = 7
            Me.columnFormName.ReadOnly = true
            Me.columnFormName.MaxLength = 56
            Me.columnQuantity.ReadOnly = true
            Me.columnTreatment.MaxLength = 250
            Me.columnAddress.ReadOnly = true
            Me.columnAddress.MaxLength = 1
            Me.columnPhone.ReadOnly = true
            Me.columnPhone.MaxLength = 1
            Me.columnDate.ReadOnly = true
            Me.columnTotal.ReadOnly = true
            Me.columnNetTotal.ReadOnly = true
            Me.columnLogo.ReadOnly = true
            Me.columnBillProd.ReadOnly = true
            Me.columnBillProd.MaxLength = 1
            Me.columnTotalDisc.ReadOnly = true
            Me.columnTotalVatNoDisc.ReadOnly = true
            Me.columnFinancialNo.ReadOnly = true
            Me.columnFinancialNo.MaxLength = 1
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row. The caller fills it and adds it through the Rows
        ''' collection. Until then its ReadOnly columns can still be set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSaleRepRow() As SaleRepRow
            Return CType(Me.NewRow,SaleRepRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this, which is why every row this table creates, including those
        ''' from AddSaleRepRow, is a SaleRepRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SaleRepRow(builder)
        End Function
        
        ''' <summary>
        ''' Gives the base class the row type, so typed row arrays it builds, such as results of
        ''' Select, hold SaleRepRow objects.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SaleRepRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, so plain RowChanged subscribers hear of the change before
        ''' the typed SaleRepRowChanged event, which carries the same row and action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SaleRepRowChanged(Me, New SaleRepRowChangeEvent(CType(e.Row,SaleRepRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' If a RowChanging handler on the base event throws, the exception leaves here before the
        ''' typed event is raised, and the pending change is abandoned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SaleRepRowChanging(Me, New SaleRepRowChangeEvent(CType(e.Row,SaleRepRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised after a row is deleted. The row in the event is the same object, now in the
        ''' deleted state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SaleRepRowDeleted(Me, New SaleRepRowChangeEvent(CType(e.Row,SaleRepRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before deletion completes. A handler can still read the row's current values at
        ''' this point.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SaleRepRowDeleting(Me, New SaleRepRowChangeEvent(CType(e.Row,SaleRepRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove deletes the row and accepts that change at once, so the row leaves the
        ''' collection rather than waiting as a pending deletion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSaleRepRow(ByVal row As SaleRepRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XML schema type for this table. The type is an open sequence: any number of
        ''' elements from the XML Schema namespace, then at least one element from the DiffGram
        ''' namespace, both validated laxly. Two fixed attributes name the DataSet namespace and
        ''' this table type. As a side effect, the DataSet's schema is registered in the caller's
        ''' set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' A throwaway DataSet instance is built only to read its namespace and its
            ' serializable schema.
            Dim ds As AlvetraDataSet = New AlvetraDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SaleRepDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' This is the schema registered in xs, either by the early return below when a
            ' matching copy exists or by the Add at the end.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' When the namespace is absent there is nothing to compare, so control skips straight
            ' to the Add.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The DataSet's schema is written once into s1. Each candidate schema with the
                    ' same target namespace is written into s2 and compared to it byte by byte.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write clears any bytes left over from an
                        ' earlier, longer candidate.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Different lengths cannot match, so the byte scan runs only for
                        ' candidates of equal serialized size.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Advances both streams together and stops after the first pair of
                            ' unequal bytes or at the end of s1. For example, with two 5-byte
                            ' streams that differ at index 2, the scan stops with Position 3.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match, so the type is returned
                            ' without adding the schema a second time. The Finally block still
                            ' closes both streams.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on every exit from the Try, including the early Return, so both memory
                    ' streams are always closed.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no candidate in the set matched, or when the namespace was absent.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DTGraphSaleDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Field behind DateColumn, assigned by InitClass on construction or by InitVars after
        ''' cloning or deserialization.
        ''' </summary>
        Private columnDate As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Field behind TotalColumn, kept in step with columnDate by the same two methods.
        ''' </summary>
        Private columnTotal As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' BeginInit and EndInit bracket the column setup, so the table finishes initializing only
        ''' after both columns exist.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DTGraphSale"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies a source table's name, prefix and capacity. Case sensitivity, locale and
        ''' namespace are copied only where the source differs from its DataSet, so matching
        ''' settings stay inherited. The source must belong to a DataSet, because its DataSet
        ''' properties are read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their string names, so two objects for the same culture
            ' count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the columns and rows from the serialized data. InitVars
        ''' then binds the typed column fields to those restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Exposes the column object, for use in expressions, sorting or binding, rather than any
        ''' row's value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotal
            End Get
        End Property
        
        ''' <summary>
        ''' Hidden from property browsers. It is the same value as Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the row at a zero-based position as a typed row. An out-of-range index throws
        ''' from the underlying row collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DTGraphSaleRow
            Get
                Return CType(Me.Rows(index),DTGraphSaleRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the base row events, raised by the OnRow overrides below after the
        ''' base events.
        ''' </summary>
        Public Event DTGraphSaleRowChanging As DTGraphSaleRowChangeEventHandler
        
        Public Event DTGraphSaleRowChanged As DTGraphSaleRowChangeEventHandler
        
        Public Event DTGraphSaleRowDeleting As DTGraphSaleRowChangeEventHandler
        
        Public Event DTGraphSaleRowDeleted As DTGraphSaleRowChangeEventHandler
        
        ''' <summary>
        ''' Appends a row the caller built, normally from NewDTGraphSaleRow. A row already in a
        ''' table, or one created by another table, is rejected by Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDTGraphSaleRow(ByVal row As DTGraphSaleRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Values go in column order: Date first, then Total. Total is read-only, so its value must
        ''' be supplied here. For example, passing 150.50 stores Total 150.50, and any later attempt
        ''' to change it on the attached row throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDTGraphSaleRow(ByVal _Date As Date, ByVal Total As Decimal) As DTGraphSaleRow
            Dim rowDTGraphSaleRow As DTGraphSaleRow = CType(Me.NewRow,DTGraphSaleRow)
            Dim columnValuesArray() As Object = New Object() {_Date, Total}
            rowDTGraphSaleRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDTGraphSaleRow)
            Return rowDTGraphSaleRow
        End Function
        
        ''' <summary>
        ''' Enumerates the rows as DataRow objects, which can be cast to DTGraphSaleRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the schema into an instance from CreateInstance, and InitVars then
        ''' points the typed fields at the clone's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DTGraphSaleDataTable = CType(MyBase.Clone,DTGraphSaleDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Keeps clones and other base-created copies of this table as DTGraphSaleDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DTGraphSaleDataTable
        End Function
        
        ''' <summary>
        ''' Binds the two fields by column name. A missing name leaves that field as Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDate = MyBase.Columns("Date")
            Me.columnTotal = MyBase.Columns("Total")
        End Sub
        
        ''' <summary>
        ''' Creates Date, then Total, matching the value order in AddDTGraphSaleRow. Total becomes
        ''' read-only once a row is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDate = New Global.System.Data.DataColumn("Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            ' Records the property and field names tied to the Date column. The column itself is
            ' named Date, while parameters use _Date because Date is a keyword.
            Me.columnDate.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DateColumn")
            Me.columnDate.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDate")
            Me.columnDate.ExtendedProperties.Add("Generator_UserColumnName", "Date")
            MyBase.Columns.Add(Me.columnDate)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnTotal.ReadOnly = true
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row to fill before adding it with AddDTGraphSaleRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDTGraphSaleRow() As DTGraphSaleRow
            Return CType(Me.NewRow,DTGraphSaleRow)
        End Function
        
        ''' <summary>
        ''' Called by the base NewRow, so every row this table makes is a DTGraphSaleRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTGraphSaleRow(builder)
        End Function
        
        ''' <summary>
        ''' Lets the base class build typed arrays of DTGraphSaleRow when it returns row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTGraphSaleRow)
        End Function
        
        ''' <summary>
        ''' Base subscribers are notified first, then the typed event with the same row and action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DTGraphSaleRowChanged(Me, New DTGraphSaleRowChangeEvent(CType(e.Row,DTGraphSaleRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' An exception from a base RowChanging handler stops the change before the typed event
        ''' fires.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DTGraphSaleRowChanging(Me, New DTGraphSaleRowChangeEvent(CType(e.Row,DTGraphSaleRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised after deletion, with the row already in its deleted state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DTGraphSaleRowDeleted(Me, New DTGraphSaleRowChangeEvent(CType(e.Row,DTGraphSaleRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before deletion completes, while the row's values can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DTGraphSaleRowDeleting(Me, New DTGraphSaleRowChangeEvent(CType(e.Row,DTGraphSaleRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Removes the row outright by deleting it and accepting the change at once, so it is not
        ''' kept as a pending deletion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDTGraphSaleRow(ByVal row As DTGraphSaleRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema logic as the other table, but the fixed type name attribute is
        ''' DTGraphSaleDataTable. The DataSet's schema is added to xs unless a candidate with the
        ''' same target namespace scans as equal.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As AlvetraDataSet = New AlvetraDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DTGraphSaleDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' Registered in xs at the end unless a candidate below matches.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' Serialized once into s1. Each candidate is serialized into s2 for
                    ' comparison.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Clears s2 so a shorter candidate is not compared against leftover bytes.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Only candidates whose serialized length matches are scanned byte by
                        ' byte.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Steps both streams in lockstep and stops after the first unequal
                            ' pair or at the end of s1.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end counts as a match, so the method returns without
                            ' adding a duplicate schema.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on every exit from the Try, including the early Return, and closes both
                    ' streams.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no candidate matched or when xs held no schema for that namespace.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
