Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTListSaleDetailsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Avg_Cost() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleDetails.Avg_CostColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Avg Cost' in table 'DTListSaleDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleDetails.Avg_CostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total_Cost() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleDetails.Total_CostColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Total Cost' in table 'DTListSaleDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleDetails.Total_CostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Sales_() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleDetails._Sales_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sales%' in table 'DTListSaleDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleDetails._Sales_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Profit_() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleDetails._Profit_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Profit%' in table 'DTListSaleDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleDetails._Profit_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Cumulative_() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleDetails._Cumulative_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cumulative%' in table 'DTListSaleDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleDetails._Cumulative_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Avg_Month() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleDetails._Avg_MonthColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Avg/Month' in table 'DTListSaleDetails' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleDetails._Avg_MonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodeNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodeNull()
            Me(Me.tableDTListSaleDetails.CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypeNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.TypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypeNull()
            Me(Me.tableDTListSaleDetails.TypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableDTListSaleDetails.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSold_QtyNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.Sold_QtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSold_QtyNull()
            Me(Me.tableDTListSaleDetails.Sold_QtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStockNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.StockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStockNull()
            Me(Me.tableDTListSaleDetails.StockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQty_MinNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.Qty_MinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQty_MinNull()
            Me(Me.tableDTListSaleDetails.Qty_MinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAvg_SaleNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.Avg_SaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAvg_SaleNull()
            Me(Me.tableDTListSaleDetails.Avg_SaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotal_SaleNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.Total_SaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotal_SaleNull()
            Me(Me.tableDTListSaleDetails.Total_SaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAvg_CostNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.Avg_CostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAvg_CostNull()
            Me(Me.tableDTListSaleDetails.Avg_CostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotal_CostNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails.Total_CostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotal_CostNull()
            Me(Me.tableDTListSaleDetails.Total_CostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_Sales_Null() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails._Sales_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_Sales_Null()
            Me(Me.tableDTListSaleDetails._Sales_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_Profit_Null() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails._Profit_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_Profit_Null()
            Me(Me.tableDTListSaleDetails._Profit_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_Cumulative_Null() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails._Cumulative_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_Cumulative_Null()
            Me(Me.tableDTListSaleDetails._Cumulative_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_Avg_MonthNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleDetails._Avg_MonthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_Avg_MonthNull()
            Me(Me.tableDTListSaleDetails._Avg_MonthColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTListSaleTitleRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTListSaleTitle As DTListSaleTitleDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTListSaleTitle = CType(Me.Table,DTListSaleTitleDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sale_Number() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleTitle.Sale_NumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sale Number' in table 'DTListSaleTitle' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleTitle.Sale_NumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Client() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleTitle.ClientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Client' in table 'DTListSaleTitle' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleTitle.ClientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Date_and_Time() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleTitle.Date_and_TimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date and Time' in table 'DTListSaleTitle' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleTitle.Date_and_TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleTitle.TotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Total' in table 'DTListSaleTitle' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleTitle.TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Currency() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleTitle.CurrencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currency' in table 'DTListSaleTitle' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleTitle.CurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Station() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleTitle.StationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Station' in table 'DTListSaleTitle' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleTitle.StationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSale_NumberNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleTitle.Sale_NumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSale_NumberNull()
            Me(Me.tableDTListSaleTitle.Sale_NumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClientNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleTitle.ClientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClientNull()
            Me(Me.tableDTListSaleTitle.ClientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDate_and_TimeNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleTitle.Date_and_TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDate_and_TimeNull()
            Me(Me.tableDTListSaleTitle.Date_and_TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleTitle.TotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalNull()
            Me(Me.tableDTListSaleTitle.TotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurrencyNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleTitle.CurrencyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurrencyNull()
            Me(Me.tableDTListSaleTitle.CurrencyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStationNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleTitle.StationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStationNull()
            Me(Me.tableDTListSaleTitle.StationColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTListSaleGroupRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTListSaleGroup As DTListSaleGroupDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTListSaleGroup = CType(Me.Table,DTListSaleGroupDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Month() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.MonthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Month' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.MonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Year() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.YearColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Year' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.YearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Item() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.ItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Item' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.ItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sold_Qty() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.Sold_QtyColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sold Qty' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.Sold_QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total_Cost() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.Total_CostColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Total Cost' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.Total_CostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total_Sale() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.Total_SaleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Total Sale' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.Total_SaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total_Profit() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.Total_ProfitColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Total Profit' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.Total_ProfitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Profit_() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup._Profit_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Profit%' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup._Profit_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property M() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup.MColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'M' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup.MColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Sales_() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListSaleGroup._Sales_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sales%' in table 'DTListSaleGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListSaleGroup._Sales_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DateNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DateNull()
            Me(Me.tableDTListSaleGroup.DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMonthNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.MonthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMonthNull()
            Me(Me.tableDTListSaleGroup.MonthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYearNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.YearColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYearNull()
            Me(Me.tableDTListSaleGroup.YearColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNameNull()
            Me(Me.tableDTListSaleGroup.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsItemNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.ItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetItemNull()
            Me(Me.tableDTListSaleGroup.ItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSold_QtyNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.Sold_QtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSold_QtyNull()
            Me(Me.tableDTListSaleGroup.Sold_QtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotal_CostNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.Total_CostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotal_CostNull()
            Me(Me.tableDTListSaleGroup.Total_CostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotal_SaleNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.Total_SaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotal_SaleNull()
            Me(Me.tableDTListSaleGroup.Total_SaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotal_ProfitNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.Total_ProfitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotal_ProfitNull()
            Me(Me.tableDTListSaleGroup.Total_ProfitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_Profit_Null() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup._Profit_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_Profit_Null()
            Me(Me.tableDTListSaleGroup._Profit_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMNull() As Boolean
            Return Me.IsNull(Me.tableDTListSaleGroup.MColumn)
        End Function
        
    End Class
    
End Class
