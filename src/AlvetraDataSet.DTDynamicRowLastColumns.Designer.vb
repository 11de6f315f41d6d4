Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTDynamicRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column69() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column69Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column69' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column69Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column70() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column70Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column70' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column70Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column71() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column71Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column71' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column71Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column72() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column72Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column72' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column72Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column73() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column73Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column73' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column73Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column74() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column74Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column74' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column74Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column75() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column75Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column75' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column75Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column76() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column76Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column76' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column76Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column77() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column77Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column77' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column77Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column78() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column78Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column78' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column78Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column79() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column79Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column79' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column79Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column80() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column80Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column80' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column80Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column81() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column81Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column81' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column81Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column82() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column82Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column82' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column82Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column83() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column83Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column83' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column83Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column84() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column84Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column84' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column84Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column85() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column85Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column85' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column85Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column86() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column86Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column86' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column86Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column87() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column87Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column87' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column87Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column88() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column88Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column88' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column88Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column89() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column89Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column89' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column89Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column90() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column90Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column90' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column90Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column91() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column91Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column91' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column91Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column92() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column92Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column92' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column92Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column93() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column93Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column93' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column93Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column94() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column94Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column94' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column94Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column95() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column95Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column95' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column95Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column96() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column96Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column96' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column96Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column97() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column97Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column97' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column97Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column98() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column98Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column98' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column98Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column99() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column99Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column99' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column99Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column100() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column100Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column100' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column100Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn1Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn1Null()
            Me(Me.tableDTDynamic.Column1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn2Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn2Null()
            Me(Me.tableDTDynamic.Column2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn3Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn3Null()
            Me(Me.tableDTDynamic.Column3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn4Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn4Null()
            Me(Me.tableDTDynamic.Column4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn5Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn5Null()
            Me(Me.tableDTDynamic.Column5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn6Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn6Null()
            Me(Me.tableDTDynamic.Column6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn7Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn7Null()
            Me(Me.tableDTDynamic.Column7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn8Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn8Null()
            Me(Me.tableDTDynamic.Column8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn9Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn9Null()
            Me(Me.tableDTDynamic.Column9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn10Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn10Null()
            Me(Me.tableDTDynamic.Column10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn11Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn11Null()
            Me(Me.tableDTDynamic.Column11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn12Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn12Null()
            Me(Me.tableDTDynamic.Column12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn13Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn13Null()
            Me(Me.tableDTDynamic.Column13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn14Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn14Null()
            Me(Me.tableDTDynamic.Column14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn15Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn15Null()
            Me(Me.tableDTDynamic.Column15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn16Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn16Null()
            Me(Me.tableDTDynamic.Column16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn17Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn17Null()
            Me(Me.tableDTDynamic.Column17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn18Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn18Null()
            Me(Me.tableDTDynamic.Column18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn19Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn19Null()
            Me(Me.tableDTDynamic.Column19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn20Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn20Null()
            Me(Me.tableDTDynamic.Column20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn21Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn21Null()
            Me(Me.tableDTDynamic.Column21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn22Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn22Null()
            Me(Me.tableDTDynamic.Column22Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn23Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn23Null()
            Me(Me.tableDTDynamic.Column23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn24Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column24Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn24Null()
            Me(Me.tableDTDynamic.Column24Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn25Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn25Null()
            Me(Me.tableDTDynamic.Column25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn26Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column26Column)
        End Function
        
    End Class
    
End Class
