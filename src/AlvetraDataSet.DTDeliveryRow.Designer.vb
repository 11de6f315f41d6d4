Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTGraphProfitLossRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property No() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTGraphProfitLoss.NoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No' in table 'DTGraphProfitLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGraphProfitLoss.NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Date() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTGraphProfitLoss.DateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date' in table 'DTGraphProfitLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGraphProfitLoss.DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTGraphProfitLoss.AmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount' in table 'DTGraphProfitLoss' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGraphProfitLoss.AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoNull() As Boolean
            Return Me.IsNull(Me.tableDTGraphProfitLoss.NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoNull()
            Me(Me.tableDTGraphProfitLoss.NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DateNull() As Boolean
            Return Me.IsNull(Me.tableDTGraphProfitLoss.DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DateNull()
            Me(Me.tableDTGraphProfitLoss.DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAmountNull() As Boolean
            Return Me.IsNull(Me.tableDTGraphProfitLoss.AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAmountNull()
            Me(Me.tableDTGraphProfitLoss.AmountColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTDeliveryRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTDelivery As DTDeliveryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTDelivery = CType(Me.Table,DTDeliveryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.DelDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelDate' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.DelDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CurrSymb() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.CurrSymbColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrSymb' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.CurrSymbColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelLowRate() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.DelLowRateColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelLowRate' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.DelLowRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelReference() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.DelReferenceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelReference' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.DelReferenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmpName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.EmpName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmpName1' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.EmpName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmpName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.EmpName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmpName2' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.EmpName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Date1() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Date1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date1' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Date1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Date2() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Date2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date2' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Date2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PaidBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.PaidByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PaidBy' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.PaidByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTHT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.TotalTHTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalTHT' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.TotalTHTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalVAT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.TotalVATColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalVAT' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.TotalVATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalTTC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.TotalTTCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalTTC' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.TotalTTCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.RemarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Remarks' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.RemarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClientName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.ClientName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientName1' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.ClientName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Address1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Address1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Address1' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Address1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ph11() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Ph11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ph11' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Ph11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ph12() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Ph12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ph12' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Ph12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ph13() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Ph13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ph13' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Ph13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Email1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Email1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Email1' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Email1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClientName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.ClientName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientName2' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.ClientName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Address2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Address2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Address2' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Address2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ph21() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Ph21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ph21' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Ph21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ph22() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Ph22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ph22' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Ph22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ph23() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Ph23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ph23' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Ph23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Email2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.Email2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Email2' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.Email2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Logo() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.LogoColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Logo' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.LogoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvNoYear() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.InvNoYearColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvNoYear' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.InvNoYearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvBarcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.InvBarcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvBarcode' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.InvBarcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TypeName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.TypeName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypeName1' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.TypeName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TypeName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.TypeName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypeName2' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.TypeName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TypeName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDelivery.TypeName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypeName3' in table 'DTDelivery' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDelivery.TypeName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelDateNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.DelDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelDateNull()
            Me(Me.tableDTDelivery.DelDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurrSymbNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.CurrSymbColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurrSymbNull()
            Me(Me.tableDTDelivery.CurrSymbColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelLowRateNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.DelLowRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelLowRateNull()
            Me(Me.tableDTDelivery.DelLowRateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelReferenceNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.DelReferenceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelReferenceNull()
            Me(Me.tableDTDelivery.DelReferenceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmpName1Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.EmpName1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmpName1Null()
            Me(Me.tableDTDelivery.EmpName1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmpName2Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.EmpName2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmpName2Null()
            Me(Me.tableDTDelivery.EmpName2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDate1Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Date1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDate1Null()
            Me(Me.tableDTDelivery.Date1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDate2Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Date2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDate2Null()
            Me(Me.tableDTDelivery.Date2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPaidByNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.PaidByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPaidByNull()
            Me(Me.tableDTDelivery.PaidByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalTHTNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.TotalTHTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalTHTNull()
            Me(Me.tableDTDelivery.TotalTHTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalVATNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.TotalVATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalVATNull()
            Me(Me.tableDTDelivery.TotalVATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalTTCNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.TotalTTCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalTTCNull()
            Me(Me.tableDTDelivery.TotalTTCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRemarksNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.RemarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRemarksNull()
            Me(Me.tableDTDelivery.RemarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClientName1Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.ClientName1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClientName1Null()
            Me(Me.tableDTDelivery.ClientName1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAddress1Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Address1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAddress1Null()
            Me(Me.tableDTDelivery.Address1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPh11Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Ph11Column)
        End Function
        
    End Class
    
End Class
