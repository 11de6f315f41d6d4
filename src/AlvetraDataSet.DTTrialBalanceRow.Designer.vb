Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JournalRepRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJnvNoYearNull()
            Me(Me.tableJournalRep.JnvNoYearColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJnvDateNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.JnvDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJnvDateNull()
            Me(Me.tableJournalRep.JnvDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJnvTypeNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.JnvTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJnvTypeNull()
            Me(Me.tableJournalRep.JnvTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJnvReferenceNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.JnvReferenceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJnvReferenceNull()
            Me(Me.tableJournalRep.JnvReferenceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJnvRemarkNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.JnvRemarkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJnvRemarkNull()
            Me(Me.tableJournalRep.JnvRemarkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJnvCurrNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.JnvCurrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJnvCurrNull()
            Me(Me.tableJournalRep.JnvCurrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAccNameNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.AccNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAccNameNull()
            Me(Me.tableJournalRep.AccNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypeNoNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.TypeNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypeNoNull()
            Me(Me.tableJournalRep.TypeNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAccDescNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.AccDescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAccDescNull()
            Me(Me.tableJournalRep.AccDescColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAmountNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.AmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAmountNull()
            Me(Me.tableJournalRep.AmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurrSymbNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.CurrSymbColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurrSymbNull()
            Me(Me.tableJournalRep.CurrSymbColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExchangeNull() As Boolean
            Return Me.IsNull(Me.tableJournalRep.ExchangeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExchangeNull()
            Me(Me.tableJournalRep.ExchangeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DTTrialBalanceRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTTrialBalance As DTTrialBalanceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTTrialBalance = CType(Me.Table,DTTrialBalanceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AccId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.AccIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccId' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.AccIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Account() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.AccountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Account' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.AccountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Debit() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.DebitColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Debit' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.DebitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Credit() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.CreditColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Credit' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.CreditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Curr() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.CurrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Curr' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.CurrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Currency() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.CurrencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currency' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.CurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BDebit() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.BDebitColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BDebit' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.BDebitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BCredit() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.BCreditColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BCredit' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.BCreditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BDebitLL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.BDebitLLColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BDebitLL' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.BDebitLLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BCreditLL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTrialBalance.BCreditLLColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BCreditLL' in table 'DTTrialBalance' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTrialBalance.BCreditLLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAccIdNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.AccIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAccIdNull()
            Me(Me.tableDTTrialBalance.AccIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAccountNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.AccountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAccountNull()
            Me(Me.tableDTTrialBalance.AccountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDebitNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.DebitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDebitNull()
            Me(Me.tableDTTrialBalance.DebitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCreditNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.CreditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCreditNull()
            Me(Me.tableDTTrialBalance.CreditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurrNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.CurrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurrNull()
            Me(Me.tableDTTrialBalance.CurrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCurrencyNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.CurrencyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCurrencyNull()
            Me(Me.tableDTTrialBalance.CurrencyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBDebitNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.BDebitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBDebitNull()
            Me(Me.tableDTTrialBalance.BDebitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBCreditNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.BCreditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBCreditNull()
            Me(Me.tableDTTrialBalance.BCreditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBDebitLLNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.BDebitLLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBDebitLLNull()
            Me(Me.tableDTTrialBalance.BDebitLLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBCreditLLNull() As Boolean
            Return Me.IsNull(Me.tableDTTrialBalance.BCreditLLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBCreditLLNull()
            Me(Me.tableDTTrialBalance.BCreditLLColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTDynamicRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTDynamic As DTDynamicDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTDynamic = CType(Me.Table,DTDynamicDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column1' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column2' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column3' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column4' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column5() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column5' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column6() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column6' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column7() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column7' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column8() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column8' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column9() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column9' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column10() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column10' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column11() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column11' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column12() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column12' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column13() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column13' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column14() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column14' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column15() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column15' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column16() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column16' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column17() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column17' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column18() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column18' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column19() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column19' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column20() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column20' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column21() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column21' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column21Column) = value
            End Set
        End Property
        
    End Class
    
End Class
