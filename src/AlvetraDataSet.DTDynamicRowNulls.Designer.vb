Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTDynamicRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn26Null()
            Me(Me.tableDTDynamic.Column26Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn27Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column27Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn27Null()
            Me(Me.tableDTDynamic.Column27Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn28Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column28Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn28Null()
            Me(Me.tableDTDynamic.Column28Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn29Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column29Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn29Null()
            Me(Me.tableDTDynamic.Column29Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn30Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column30Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn30Null()
            Me(Me.tableDTDynamic.Column30Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn31Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column31Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn31Null()
            Me(Me.tableDTDynamic.Column31Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn32Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column32Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn32Null()
            Me(Me.tableDTDynamic.Column32Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn33Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column33Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn33Null()
            Me(Me.tableDTDynamic.Column33Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn34Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column34Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn34Null()
            Me(Me.tableDTDynamic.Column34Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn35Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column35Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn35Null()
            Me(Me.tableDTDynamic.Column35Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn36Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column36Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn36Null()
            Me(Me.tableDTDynamic.Column36Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn37Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column37Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn37Null()
            Me(Me.tableDTDynamic.Column37Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn38Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column38Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn38Null()
            Me(Me.tableDTDynamic.Column38Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn39Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column39Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn39Null()
            Me(Me.tableDTDynamic.Column39Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn40Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column40Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn40Null()
            Me(Me.tableDTDynamic.Column40Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn41Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column41Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn41Null()
            Me(Me.tableDTDynamic.Column41Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn42Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column42Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn42Null()
            Me(Me.tableDTDynamic.Column42Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn43Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column43Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn43Null()
            Me(Me.tableDTDynamic.Column43Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn44Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column44Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn44Null()
            Me(Me.tableDTDynamic.Column44Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn45Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column45Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn45Null()
            Me(Me.tableDTDynamic.Column45Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn46Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column46Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn46Null()
            Me(Me.tableDTDynamic.Column46Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn47Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column47Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn47Null()
            Me(Me.tableDTDynamic.Column47Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn48Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column48Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn48Null()
            Me(Me.tableDTDynamic.Column48Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn49Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column49Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn49Null()
            Me(Me.tableDTDynamic.Column49Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn50Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column50Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn50Null()
            Me(Me.tableDTDynamic.Column50Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn51Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column51Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn51Null()
            Me(Me.tableDTDynamic.Column51Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn52Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column52Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn52Null()
            Me(Me.tableDTDynamic.Column52Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn53Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column53Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn53Null()
            Me(Me.tableDTDynamic.Column53Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn54Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column54Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn54Null()
            Me(Me.tableDTDynamic.Column54Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn55Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column55Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn55Null()
            Me(Me.tableDTDynamic.Column55Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn56Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column56Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn56Null()
            Me(Me.tableDTDynamic.Column56Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn57Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column57Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn57Null()
            Me(Me.tableDTDynamic.Column57Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn58Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column58Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn58Null()
            Me(Me.tableDTDynamic.Column58Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn59Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column59Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn59Null()
            Me(Me.tableDTDynamic.Column59Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn60Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column60Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn60Null()
            Me(Me.tableDTDynamic.Column60Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn61Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column61Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn61Null()
            Me(Me.tableDTDynamic.Column61Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn62Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column62Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn62Null()
            Me(Me.tableDTDynamic.Column62Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn63Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column63Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn63Null()
            Me(Me.tableDTDynamic.Column63Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn64Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column64Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn64Null()
            Me(Me.tableDTDynamic.Column64Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn65Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column65Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn65Null()
            Me(Me.tableDTDynamic.Column65Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn66Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column66Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn66Null()
            Me(Me.tableDTDynamic.Column66Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn67Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column67Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn67Null()
            Me(Me.tableDTDynamic.Column67Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn68Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column68Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn68Null()
            Me(Me.tableDTDynamic.Column68Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn69Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column69Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn69Null()
            Me(Me.tableDTDynamic.Column69Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn70Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column70Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn70Null()
            Me(Me.tableDTDynamic.Column70Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn71Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column71Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn71Null()
            Me(Me.tableDTDynamic.Column71Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn72Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column72Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn72Null()
            Me(Me.tableDTDynamic.Column72Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn73Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column73Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn73Null()
            Me(Me.tableDTDynamic.Column73Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn74Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column74Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn74Null()
            Me(Me.tableDTDynamic.Column74Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn75Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column75Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn75Null()
            Me(Me.tableDTDynamic.Column75Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn76Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column76Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn76Null()
            Me(Me.tableDTDynamic.Column76Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn77Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column77Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn77Null()
            Me(Me.tableDTDynamic.Column77Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn78Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column78Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn78Null()
            Me(Me.tableDTDynamic.Column78Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn79Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column79Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn79Null()
            Me(Me.tableDTDynamic.Column79Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn80Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column80Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn80Null()
            Me(Me.tableDTDynamic.Column80Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn81Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column81Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn81Null()
            Me(Me.tableDTDynamic.Column81Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn82Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column82Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn82Null()
            Me(Me.tableDTDynamic.Column82Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn83Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column83Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn83Null()
            Me(Me.tableDTDynamic.Column83Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn84Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column84Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn84Null()
            Me(Me.tableDTDynamic.Column84Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn85Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column85Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn85Null()
            Me(Me.tableDTDynamic.Column85Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn86Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column86Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn86Null()
            Me(Me.tableDTDynamic.Column86Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn87Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column87Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn87Null()
            Me(Me.tableDTDynamic.Column87Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn88Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column88Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn88Null()
            Me(Me.tableDTDynamic.Column88Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn89Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column89Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn89Null()
            Me(Me.tableDTDynamic.Column89Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn90Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column90Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn90Null()
            Me(Me.tableDTDynamic.Column90Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn91Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column91Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn91Null()
            Me(Me.tableDTDynamic.Column91Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn92Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column92Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn92Null()
            Me(Me.tableDTDynamic.Column92Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn93Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column93Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn93Null()
            Me(Me.tableDTDynamic.Column93Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn94Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column94Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn94Null()
            Me(Me.tableDTDynamic.Column94Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn95Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column95Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn95Null()
            Me(Me.tableDTDynamic.Column95Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn96Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column96Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn96Null()
            Me(Me.tableDTDynamic.Column96Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn97Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column97Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn97Null()
            Me(Me.tableDTDynamic.Column97Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn98Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column98Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn98Null()
            Me(Me.tableDTDynamic.Column98Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn99Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column99Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn99Null()
            Me(Me.tableDTDynamic.Column99Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn100Null() As Boolean
            Return Me.IsNull(Me.tableDTDynamic.Column100Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn100Null()
            Me(Me.tableDTDynamic.Column100Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DTGraphProfitLossRow
        Inherits Global.System.Data.DataRow
        
        Private tableDTGraphProfitLoss As DTGraphProfitLossDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDTGraphProfitLoss = CType(Me.Table,DTGraphProfitLossDataTable)
        End Sub
        
    End Class
    
End Class
