Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTDeliveryRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPh11Null()
            Me(Me.tableDTDelivery.Ph11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPh12Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Ph12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPh12Null()
            Me(Me.tableDTDelivery.Ph12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPh13Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Ph13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPh13Null()
            Me(Me.tableDTDelivery.Ph13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmail1Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Email1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmail1Null()
            Me(Me.tableDTDelivery.Email1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClientName2Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.ClientName2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClientName2Null()
            Me(Me.tableDTDelivery.ClientName2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAddress2Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Address2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAddress2Null()
            Me(Me.tableDTDelivery.Address2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPh21Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Ph21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPh21Null()
            Me(Me.tableDTDelivery.Ph21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPh22Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Ph22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPh22Null()
            Me(Me.tableDTDelivery.Ph22Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPh23Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Ph23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPh23Null()
            Me(Me.tableDTDelivery.Ph23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmail2Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.Email2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmail2Null()
            Me(Me.tableDTDelivery.Email2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLogoNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.LogoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLogoNull()
            Me(Me.tableDTDelivery.LogoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvNoYearNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.InvNoYearColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvNoYearNull()
            Me(Me.tableDTDelivery.InvNoYearColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvBarcodeNull() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.InvBarcodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvBarcodeNull()
            Me(Me.tableDTDelivery.InvBarcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypeName1Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.TypeName1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypeName1Null()
            Me(Me.tableDTDelivery.TypeName1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypeName2Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.TypeName2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypeName2Null()
            Me(Me.tableDTDelivery.TypeName2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypeName3Null() As Boolean
            Return Me.IsNull(Me.tableDTDelivery.TypeName3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypeName3Null()
            Me(Me.tableDTDelivery.TypeName3Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DTPayTermsRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTPayTerms As DTPayTermsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTPayTerms = CType(Me.Table, DTPayTermsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTPayTerms.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DTPayTerms' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTPayTerms.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableDTPayTerms.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableDTPayTerms.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DTListOfSalColExpRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTListOfSalColExp As DTListOfSalColExpDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTListOfSalColExp = CType(Me.Table, DTListOfSalColExpDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sales() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListOfSalColExp.SalesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sales' in table 'DTListOfSalColExp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListOfSalColExp.SalesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Collections() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListOfSalColExp.CollectionsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Collections' in table 'DTListOfSalColExp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListOfSalColExp.CollectionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Expenses() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListOfSalColExp.ExpensesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Expenses' in table 'DTListOfSalColExp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListOfSalColExp.ExpensesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PayToPartners() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTListOfSalColExp.PayToPartnersColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PayToPartners' in table 'DTListOfSalColExp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListOfSalColExp.PayToPartnersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property YearMonth() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTListOfSalColExp.YearMonthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'YearMonth' in table 'DTListOfSalColExp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTListOfSalColExp.YearMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSalesNull() As Boolean
            Return Me.IsNull(Me.tableDTListOfSalColExp.SalesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSalesNull()
            Me(Me.tableDTListOfSalColExp.SalesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCollectionsNull() As Boolean
            Return Me.IsNull(Me.tableDTListOfSalColExp.CollectionsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCollectionsNull()
            Me(Me.tableDTListOfSalColExp.CollectionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpensesNull() As Boolean
            Return Me.IsNull(Me.tableDTListOfSalColExp.ExpensesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpensesNull()
            Me(Me.tableDTListOfSalColExp.ExpensesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPayToPartnersNull() As Boolean
            Return Me.IsNull(Me.tableDTListOfSalColExp.PayToPartnersColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPayToPartnersNull()
            Me(Me.tableDTListOfSalColExp.PayToPartnersColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsYearMonthNull() As Boolean
            Return Me.IsNull(Me.tableDTListOfSalColExp.YearMonthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetYearMonthNull()
            Me(Me.tableDTListOfSalColExp.YearMonthColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DTGeneralLedgerRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTGeneralLedger As DTGeneralLedgerDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTGeneralLedger = CType(Me.Table, DTGeneralLedgerDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property No() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTGeneralLedger.NoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No' in table 'DTGeneralLedger' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGeneralLedger.NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Type() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTGeneralLedger.TypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Type' in table 'DTGeneralLedger' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGeneralLedger.TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTGeneralLedger.DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date' in table 'DTGeneralLedger' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGeneralLedger.DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Account() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTGeneralLedger.AccountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Account' in table 'DTGeneralLedger' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGeneralLedger.AccountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _D_C() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTGeneralLedger._D_CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D\C' in table 'DTGeneralLedger' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGeneralLedger._D_CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTGeneralLedger.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DTGeneralLedger' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTGeneralLedger.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoNull() As Boolean
            Return Me.IsNull(Me.tableDTGeneralLedger.NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoNull()
            Me(Me.tableDTGeneralLedger.NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypeNull() As Boolean
            Return Me.IsNull(Me.tableDTGeneralLedger.TypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypeNull()
            Me(Me.tableDTGeneralLedger.TypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DateNull() As Boolean
            Return Me.IsNull(Me.tableDTGeneralLedger.DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DateNull()
            Me(Me.tableDTGeneralLedger.DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAccountNull() As Boolean
            Return Me.IsNull(Me.tableDTGeneralLedger.AccountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAccountNull()
            Me(Me.tableDTGeneralLedger.AccountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_D_CNull() As Boolean
            Return Me.IsNull(Me.tableDTGeneralLedger._D_CColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_D_CNull()
            Me(Me.tableDTGeneralLedger._D_CColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableDTGeneralLedger.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableDTGeneralLedger.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTTestRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTTest As DTTestDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTTest = CType(Me.Table, DTTestDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.InvNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvNo' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.InvNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClientNo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.ClientNoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientNo' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.ClientNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClientName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.ClientNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientName' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.ClientNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ManName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.ManNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ManName' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.ManNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Date' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProdType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.ProdTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProdType' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.ProdTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TypeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.TypeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TypeName' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.TypeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Qty() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.QtyColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qty' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.QtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VolName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.VolNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VolName' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.VolNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FormName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.FormNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FormName' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.FormNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sale() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.SaleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sale' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.SaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDTTest.TotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Total' in table 'DTTest' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTTest.TotalColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
