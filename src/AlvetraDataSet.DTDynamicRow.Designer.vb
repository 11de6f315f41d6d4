Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTDynamicRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column22() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column22' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column23() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column23' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column24() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column24' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column25() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column25' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column26() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column26' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column27() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column27' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column28() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column28' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column29() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column29' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column30() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column30' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column31() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column31' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column32() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column32' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column33() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column33' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column34() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column34' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column35() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column35' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column35Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column36() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column36' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column36Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column37() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column37' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column37Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column38() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column38' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column38Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column39() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column39' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column39Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column40() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column40' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column40Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column41() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column41Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column41' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column41Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column42() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column42Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column42' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column42Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column43() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column43Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column43' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column43Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column44() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column44Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column44' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column44Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column45() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column45Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column45' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column45Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column46() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column46Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column46' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column46Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column47() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column47Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column47' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column47Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column48() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column48Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column48' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column48Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column49() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column49Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column49' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column49Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column50() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column50Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column50' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column50Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column51() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column51Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column51' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column51Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column52() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column52Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column52' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column52Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column53() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column53Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column53' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column53Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column54() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column54Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column54' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column54Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column55() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column55Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column55' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column55Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column56() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column56Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column56' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column56Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column57() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column57Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column57' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column57Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column58() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column58Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column58' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column58Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column59() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column59Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column59' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column59Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column60() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column60Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column60' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column60Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column61() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column61Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column61' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column61Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column62() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column62Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column62' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column62Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column63() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column63Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column63' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column63Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column64() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column64Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column64' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column64Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column65() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column65Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column65' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column65Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column66() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column66Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column66' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column66Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column67() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column67Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column67' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column67Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Column68() As String
            Get
                Try 
                    Return CType(Me(Me.tableDTDynamic.Column68Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Column68' in table 'DTDynamic' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDTDynamic.Column68Column) = value
            End Set
        End Property
        
    End Class
    
End Class
