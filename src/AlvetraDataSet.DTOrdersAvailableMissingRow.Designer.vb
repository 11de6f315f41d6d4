Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTTestRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtyType() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.QtyTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QtyType' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.QtyTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OldQty() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.OldQtyColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OldQty' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.OldQtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OldQtyType() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.OldQtyTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OldQtyType' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.OldQtyTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OldDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.OldDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OldDate' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.OldDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NoteNo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.NoteNoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NoteNo' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.NoteNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QuantityTypeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.QuantityTypeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QuantityTypeName' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.QuantityTypeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvNoNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.InvNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvNoNull()
            Me(Me.tableDTTest.InvNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClientNoNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.ClientNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClientNoNull()
            Me(Me.tableDTTest.ClientNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClientNameNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.ClientNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClientNameNull()
            Me(Me.tableDTTest.ClientNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsManNameNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.ManNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetManNameNull()
            Me(Me.tableDTTest.ManNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DateNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DateNull()
            Me(Me.tableDTTest.DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdTypeNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.ProdTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdTypeNull()
            Me(Me.tableDTTest.ProdTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypeNameNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.TypeNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypeNameNull()
            Me(Me.tableDTTest.TypeNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableDTTest.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtyNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.QtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyNull()
            Me(Me.tableDTTest.QtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVolNameNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.VolNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVolNameNull()
            Me(Me.tableDTTest.VolNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFormNameNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.FormNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFormNameNull()
            Me(Me.tableDTTest.FormNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaleNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.SaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaleNull()
            Me(Me.tableDTTest.SaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableDTTest.TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtyTypeNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.QtyTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtyTypeNull()
            Me(Me.tableDTTest.QtyTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOldQtyNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.OldQtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOldQtyNull()
            Me(Me.tableDTTest.OldQtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOldQtyTypeNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.OldQtyTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOldQtyTypeNull()
            Me(Me.tableDTTest.OldQtyTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOldDateNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.OldDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOldDateNull()
            Me(Me.tableDTTest.OldDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoteNoNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.NoteNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoteNoNull()
            Me(Me.tableDTTest.NoteNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQuantityTypeNameNull() As Boolean
            Return Me.IsNull(Me.tableDTTest.QuantityTypeNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQuantityTypeNameNull()
            Me(Me.tableDTTest.QuantityTypeNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DTOrdersAvailableMissingRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTOrdersAvailableMissing As DTOrdersAvailableMissingDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTOrdersAvailableMissing = CType(Me.Table,DTOrdersAvailableMissingDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DTOrdersAvailableMissing' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Order() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.OrderColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Order' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Offer() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.OfferColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Offer' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.OfferColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stock() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.StockColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stock' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.StockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sold() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.SoldColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sold' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.SoldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Min() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.MinColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Min' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.MinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Avg() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.AvgColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Avg' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.AvgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Max() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.MaxColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Max' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.MaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Supplier() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.SupplierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Supplier' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.SupplierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProdNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.ProdNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProdNumber' in table 'DTOrdersAvailableMissing' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.ProdNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Availability() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.AvailabilityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Availability' in table 'DTOrdersAvailableMissing' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.AvailabilityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Missing() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTOrdersAvailableMissing.MissingColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Missing' in table 'DTOrdersAvailableMissing' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTOrdersAvailableMissing.MissingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableDTOrdersAvailableMissing.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOrderNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.OrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOrderNull()
            Me(Me.tableDTOrdersAvailableMissing.OrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOfferNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.OfferColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOfferNull()
            Me(Me.tableDTOrdersAvailableMissing.OfferColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStockNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.StockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStockNull()
            Me(Me.tableDTOrdersAvailableMissing.StockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSoldNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.SoldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSoldNull()
            Me(Me.tableDTOrdersAvailableMissing.SoldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMinNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.MinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMinNull()
            Me(Me.tableDTOrdersAvailableMissing.MinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAvgNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.AvgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAvgNull()
            Me(Me.tableDTOrdersAvailableMissing.AvgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMaxNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.MaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMaxNull()
            Me(Me.tableDTOrdersAvailableMissing.MaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSupplierNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.SupplierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSupplierNull()
            Me(Me.tableDTOrdersAvailableMissing.SupplierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdNumberNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.ProdNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdNumberNull()
            Me(Me.tableDTOrdersAvailableMissing.ProdNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAvailabilityNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.AvailabilityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAvailabilityNull()
            Me(Me.tableDTOrdersAvailableMissing.AvailabilityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMissingNull() As Boolean
            Return Me.IsNull(Me.tableDTOrdersAvailableMissing.MissingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMissingNull()
            Me(Me.tableDTOrdersAvailableMissing.MissingColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTRemarkRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTRemark As DTRemarkDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTRemark = CType(Me.Table,DTRemarkDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Details() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTRemark.DetailsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Details' in table 'DTRemark' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTRemark.DetailsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTRemark.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'DTRemark' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTRemark.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTRemark.DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date' in table 'DTRemark' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTRemark.DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClientName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTRemark.ClientNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientName' in table 'DTRemark' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTRemark.ClientNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Salesman() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTRemark.SalesmanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Salesman' in table 'DTRemark' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTRemark.SalesmanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FinancialNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTRemark.FinancialNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FinancialNo' in table 'DTRemark' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTRemark.FinancialNoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
