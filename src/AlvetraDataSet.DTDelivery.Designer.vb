Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTDeliveryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event DTDeliveryRowDeleted As DTDeliveryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDTDeliveryRow(ByVal row As DTDeliveryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDTDeliveryRow( _
                    ByVal DelDate As Date,  _
                    ByVal CurrSymb As String,  _
                    ByVal DelLowRate As Decimal,  _
                    ByVal DelReference As String,  _
                    ByVal EmpName1 As String,  _
                    ByVal EmpName2 As String,  _
                    ByVal Date1 As Date,  _
                    ByVal Date2 As Date,  _
                    ByVal PaidBy As String,  _
                    ByVal TotalTHT As Decimal,  _
                    ByVal TotalVAT As Decimal,  _
                    ByVal TotalTTC As Decimal,  _
                    ByVal Remarks As String,  _
                    ByVal ClientName1 As String,  _
                    ByVal Address1 As String,  _
                    ByVal Ph11 As String,  _
                    ByVal Ph12 As String,  _
                    ByVal Ph13 As String,  _
                    ByVal Email1 As String,  _
                    ByVal ClientName2 As String,  _
                    ByVal Address2 As String,  _
                    ByVal Ph21 As String,  _
                    ByVal Ph22 As String,  _
                    ByVal Ph23 As String,  _
                    ByVal Email2 As String,  _
                    ByVal Logo() As Byte,  _
                    ByVal InvNoYear As String,  _
                    ByVal InvBarcode As String,  _
                    ByVal TypeName1 As String,  _
                    ByVal TypeName2 As String,  _
                    ByVal TypeName3 As String) As DTDeliveryRow
            Dim rowDTDeliveryRow As DTDeliveryRow = CType(Me.NewRow,DTDeliveryRow)
            Dim columnValuesArray() As Object = New Object() {DelDate, CurrSymb, DelLowRate, DelReference, EmpName1, EmpName2, Date1, Date2, PaidBy, TotalTHT, TotalVAT, TotalTTC, Remarks, ClientName1, Address1, Ph11, Ph12, Ph13, Email1, ClientName2, Address2, Ph21, Ph22, Ph23, Email2, Logo, InvNoYear, InvBarcode, TypeName1, TypeName2, TypeName3}
            rowDTDeliveryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDTDeliveryRow)
            Return rowDTDeliveryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DTDeliveryDataTable = CType(MyBase.Clone,DTDeliveryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DTDeliveryDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDelDate = MyBase.Columns("DelDate")
            Me.columnCurrSymb = MyBase.Columns("CurrSymb")
            Me.columnDelLowRate = MyBase.Columns("DelLowRate")
            Me.columnDelReference = MyBase.Columns("DelReference")
            Me.columnEmpName1 = MyBase.Columns("EmpName1")
            Me.columnEmpName2 = MyBase.Columns("EmpName2")
            Me.columnDate1 = MyBase.Columns("Date1")
            Me.columnDate2 = MyBase.Columns("Date2")
            Me.columnPaidBy = MyBase.Columns("PaidBy")
            Me.columnTotalTHT = MyBase.Columns("TotalTHT")
            Me.columnTotalVAT = MyBase.Columns("TotalVAT")
            Me.columnTotalTTC = MyBase.Columns("TotalTTC")
            Me.columnRemarks = MyBase.Columns("Remarks")
            Me.columnClientName1 = MyBase.Columns("ClientName1")
            Me.columnAddress1 = MyBase.Columns("Address1")
            Me.columnPh11 = MyBase.Columns("Ph11")
            Me.columnPh12 = MyBase.Columns("Ph12")
            Me.columnPh13 = MyBase.Columns("Ph13")
            Me.columnEmail1 = MyBase.Columns("Email1")
            Me.columnClientName2 = MyBase.Columns("ClientName2")
            Me.columnAddress2 = MyBase.Columns("Address2")
            Me.columnPh21 = MyBase.Columns("Ph21")
            Me.columnPh22 = MyBase.Columns("Ph22")
            Me.columnPh23 = MyBase.Columns("Ph23")
            Me.columnEmail2 = MyBase.Columns("Email2")
            Me.columnLogo = MyBase.Columns("Logo")
            Me.columnInvNoYear = MyBase.Columns("InvNoYear")
            Me.columnInvBarcode = MyBase.Columns("InvBarcode")
            Me.columnTypeName1 = MyBase.Columns("TypeName1")
            Me.columnTypeName2 = MyBase.Columns("TypeName2")
            Me.columnTypeName3 = MyBase.Columns("TypeName3")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDelDate = New Global.System.Data.DataColumn("DelDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelDate)
            Me.columnCurrSymb = New Global.System.Data.DataColumn("CurrSymb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrSymb)
            Me.columnDelLowRate = New Global.System.Data.DataColumn("DelLowRate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelLowRate)
            Me.columnDelReference = New Global.System.Data.DataColumn("DelReference", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelReference)
            Me.columnEmpName1 = New Global.System.Data.DataColumn("EmpName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmpName1)
            Me.columnEmpName2 = New Global.System.Data.DataColumn("EmpName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmpName2)
            Me.columnDate1 = New Global.System.Data.DataColumn("Date1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDate1)
            Me.columnDate2 = New Global.System.Data.DataColumn("Date2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDate2)
            Me.columnPaidBy = New Global.System.Data.DataColumn("PaidBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaidBy)
            Me.columnTotalTHT = New Global.System.Data.DataColumn("TotalTHT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalTHT)
            Me.columnTotalVAT = New Global.System.Data.DataColumn("TotalVAT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalVAT)
            Me.columnTotalTTC = New Global.System.Data.DataColumn("TotalTTC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalTTC)
            Me.columnRemarks = New Global.System.Data.DataColumn("Remarks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRemarks)
            Me.columnClientName1 = New Global.System.Data.DataColumn("ClientName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientName1)
            Me.columnAddress1 = New Global.System.Data.DataColumn("Address1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddress1)
            Me.columnPh11 = New Global.System.Data.DataColumn("Ph11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPh11)
            Me.columnPh12 = New Global.System.Data.DataColumn("Ph12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPh12)
            Me.columnPh13 = New Global.System.Data.DataColumn("Ph13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPh13)
            Me.columnEmail1 = New Global.System.Data.DataColumn("Email1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmail1)
            Me.columnClientName2 = New Global.System.Data.DataColumn("ClientName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientName2)
            Me.columnAddress2 = New Global.System.Data.DataColumn("Address2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddress2)
            Me.columnPh21 = New Global.System.Data.DataColumn("Ph21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPh21)
            Me.columnPh22 = New Global.System.Data.DataColumn("Ph22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPh22)
            Me.columnPh23 = New Global.System.Data.DataColumn("Ph23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPh23)
            Me.columnEmail2 = New Global.System.Data.DataColumn("Email2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmail2)
            Me.columnLogo = New Global.System.Data.DataColumn("Logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogo)
            Me.columnInvNoYear = New Global.System.Data.DataColumn("InvNoYear", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvNoYear)
            Me.columnInvBarcode = New Global.System.Data.DataColumn("InvBarcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvBarcode)
            Me.columnTypeName1 = New Global.System.Data.DataColumn("TypeName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeName1)
            Me.columnTypeName2 = New Global.System.Data.DataColumn("TypeName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeName2)
            Me.columnTypeName3 = New Global.System.Data.DataColumn("TypeName3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeName3)
            Me.columnDelDate.ReadOnly = true
            Me.columnCurrSymb.ReadOnly = true
            Me.columnCurrSymb.MaxLength = 1
            Me.columnDelLowRate.ReadOnly = true
            Me.columnDelReference.ReadOnly = true
            Me.columnDelReference.MaxLength = 1
            Me.columnEmpName1.ReadOnly = true
            Me.columnEmpName1.MaxLength = 1
            Me.columnEmpName2.ReadOnly = true
            Me.columnEmpName2.MaxLength = 1
            Me.columnDate1.ReadOnly = true
            Me.columnDate2.ReadOnly = true
            Me.columnPaidBy.ReadOnly = true
            Me.columnPaidBy.MaxLength = 1
            Me.columnTotalTHT.ReadOnly = true
            Me.columnTotalVAT.ReadOnly = true
            Me.columnTotalTTC.ReadOnly = true
            Me.columnRemarks.ReadOnly = true
            Me.columnRemarks.MaxLength = 1
            Me.columnClientName1.ReadOnly = true
            Me.columnClientName1.MaxLength = 1
            Me.columnAddress1.ReadOnly = true
            Me.columnAddress1.MaxLength = 1
            Me.columnPh11.ReadOnly = true
            Me.columnPh11.MaxLength = 1
            Me.columnPh12.ReadOnly = true
            Me.columnPh12.MaxLength = 1
            Me.columnPh13.ReadOnly = true
            Me.columnPh13.MaxLength = 1
            Me.columnEmail1.ReadOnly = true
            Me.columnEmail1.MaxLength = 1
            Me.columnClientName2.ReadOnly = true
            Me.columnClientName2.MaxLength = 1
            Me.columnAddress2.ReadOnly = true
            Me.columnAddress2.MaxLength = 1
            Me.columnPh21.ReadOnly = true
            Me.columnPh21.MaxLength = 1
            Me.columnPh22.ReadOnly = true
            Me.columnPh22.MaxLength = 1
            Me.columnPh23.ReadOnly = true
            Me.columnPh23.MaxLength = 1
            Me.columnEmail2.ReadOnly = true
            Me.columnEmail2.MaxLength = 1
            Me.columnLogo.ReadOnly = true
            Me.columnInvNoYear.ReadOnly = true
            Me.columnInvNoYear.MaxLength = 1
            Me.columnInvBarcode.ReadOnly = true
            Me.columnInvBarcode.MaxLength = 1
            Me.columnTypeName1.ReadOnly = true
            Me.columnTypeName1.MaxLength = 1
            Me.columnTypeName2.ReadOnly = true
            Me.columnTypeName2.MaxLength = 1
            Me.columnTypeName3.ReadOnly = true
            Me.columnTypeName3.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDTDeliveryRow() As DTDeliveryRow
            Return CType(Me.NewRow,DTDeliveryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTDeliveryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTDeliveryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DTDeliveryRowChangedEvent) Is Nothing) Then
                RaiseEvent DTDeliveryRowChanged(Me, New DTDeliveryRowChangeEvent(CType(e.Row,DTDeliveryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DTDeliveryRowChangingEvent) Is Nothing) Then
                RaiseEvent DTDeliveryRowChanging(Me, New DTDeliveryRowChangeEvent(CType(e.Row,DTDeliveryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DTDeliveryRowDeletedEvent) Is Nothing) Then
                RaiseEvent DTDeliveryRowDeleted(Me, New DTDeliveryRowChangeEvent(CType(e.Row,DTDeliveryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DTDeliveryRowDeletingEvent) Is Nothing) Then
                RaiseEvent DTDeliveryRowDeleting(Me, New DTDeliveryRowChangeEvent(CType(e.Row,DTDeliveryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDTDeliveryRow(ByVal row As DTDeliveryRow)
            Me.Rows.Remove(row)
        End Sub
        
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
            attribute2.FixedValue = "DTDeliveryDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTPayTermsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDescription As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DTPayTerms"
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
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DTPayTermsRow
            Get
                Return CType(Me.Rows(index),DTPayTermsRow)
            End Get
        End Property
        
        Public Event DTPayTermsRowChanging As DTPayTermsRowChangeEventHandler
        
        Public Event DTPayTermsRowChanged As DTPayTermsRowChangeEventHandler
        
        Public Event DTPayTermsRowDeleting As DTPayTermsRowChangeEventHandler
        
        Public Event DTPayTermsRowDeleted As DTPayTermsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDTPayTermsRow(ByVal row As DTPayTermsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDTPayTermsRow(ByVal Description As String) As DTPayTermsRow
            Dim rowDTPayTermsRow As DTPayTermsRow = CType(Me.NewRow,DTPayTermsRow)
            Dim columnValuesArray() As Object = New Object() {Description}
            rowDTPayTermsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDTPayTermsRow)
            Return rowDTPayTermsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DTPayTermsDataTable = CType(MyBase.Clone,DTPayTermsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DTPayTermsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDescription = MyBase.Columns("Description")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnDescription.ReadOnly = true
            Me.columnDescription.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDTPayTermsRow() As DTPayTermsRow
            Return CType(Me.NewRow,DTPayTermsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTPayTermsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTPayTermsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DTPayTermsRowChangedEvent) Is Nothing) Then
                RaiseEvent DTPayTermsRowChanged(Me, New DTPayTermsRowChangeEvent(CType(e.Row,DTPayTermsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DTPayTermsRowChangingEvent) Is Nothing) Then
                RaiseEvent DTPayTermsRowChanging(Me, New DTPayTermsRowChangeEvent(CType(e.Row,DTPayTermsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DTPayTermsRowDeletedEvent) Is Nothing) Then
                RaiseEvent DTPayTermsRowDeleted(Me, New DTPayTermsRowChangeEvent(CType(e.Row,DTPayTermsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DTPayTermsRowDeletingEvent) Is Nothing) Then
                RaiseEvent DTPayTermsRowDeleting(Me, New DTPayTermsRowChangeEvent(CType(e.Row,DTPayTermsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDTPayTermsRow(ByVal row As DTPayTermsRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
