Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DTDynamicDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnColumn1 As Global.System.Data.DataColumn
        
        Private columnColumn2 As Global.System.Data.DataColumn
        
        Private columnColumn3 As Global.System.Data.DataColumn
        
        Private columnColumn4 As Global.System.Data.DataColumn
        
        Private columnColumn5 As Global.System.Data.DataColumn
        
        Private columnColumn6 As Global.System.Data.DataColumn
        
        Private columnColumn7 As Global.System.Data.DataColumn
        
        Private columnColumn8 As Global.System.Data.DataColumn
        
        Private columnColumn9 As Global.System.Data.DataColumn
        
        Private columnColumn10 As Global.System.Data.DataColumn
        
        Private columnColumn11 As Global.System.Data.DataColumn
        
        Private columnColumn12 As Global.System.Data.DataColumn
        
        Private columnColumn13 As Global.System.Data.DataColumn
        
        Private columnColumn14 As Global.System.Data.DataColumn
        
        Private columnColumn15 As Global.System.Data.DataColumn
        
        Private columnColumn16 As Global.System.Data.DataColumn
        
        Private columnColumn17 As Global.System.Data.DataColumn
        
        Private columnColumn18 As Global.System.Data.DataColumn
        
        Private columnColumn19 As Global.System.Data.DataColumn
        
        Private columnColumn20 As Global.System.Data.DataColumn
        
        Private columnColumn21 As Global.System.Data.DataColumn
        
        Private columnColumn22 As Global.System.Data.DataColumn
        
        Private columnColumn23 As Global.System.Data.DataColumn
        
        Private columnColumn24 As Global.System.Data.DataColumn
        
        Private columnColumn25 As Global.System.Data.DataColumn
        
        Private columnColumn26 As Global.System.Data.DataColumn
        
        Private columnColumn27 As Global.System.Data.DataColumn
        
        Private columnColumn28 As Global.System.Data.DataColumn
        
        Private columnColumn29 As Global.System.Data.DataColumn
        
        Private columnColumn30 As Global.System.Data.DataColumn
        
        Private columnColumn31 As Global.System.Data.DataColumn
        
        Private columnColumn32 As Global.System.Data.DataColumn
        
        Private columnColumn33 As Global.System.Data.DataColumn
        
        Private columnColumn34 As Global.System.Data.DataColumn
        
        Private columnColumn35 As Global.System.Data.DataColumn
        
        Private columnColumn36 As Global.System.Data.DataColumn
        
        Private columnColumn37 As Global.System.Data.DataColumn
        
        Private columnColumn38 As Global.System.Data.DataColumn
        
        Private columnColumn39 As Global.System.Data.DataColumn
        
        Private columnColumn40 As Global.System.Data.DataColumn
        
        Private columnColumn41 As Global.System.Data.DataColumn
        
        Private columnColumn42 As Global.System.Data.DataColumn
        
        Private columnColumn43 As Global.System.Data.DataColumn
        
        Private columnColumn44 As Global.System.Data.DataColumn
        
        Private columnColumn45 As Global.System.Data.DataColumn
        
        Private columnColumn46 As Global.System.Data.DataColumn
        
        Private columnColumn47 As Global.System.Data.DataColumn
        
        Private columnColumn48 As Global.System.Data.DataColumn
        
        Private columnColumn49 As Global.System.Data.DataColumn
        
        Private columnColumn50 As Global.System.Data.DataColumn
        
        Private columnColumn51 As Global.System.Data.DataColumn
        
        Private columnColumn52 As Global.System.Data.DataColumn
        
        Private columnColumn53 As Global.System.Data.DataColumn
        
        Private columnColumn54 As Global.System.Data.DataColumn
        
        Private columnColumn55 As Global.System.Data.DataColumn
        
        Private columnColumn56 As Global.System.Data.DataColumn
        
        Private columnColumn57 As Global.System.Data.DataColumn
        
        Private columnColumn58 As Global.System.Data.DataColumn
        
        Private columnColumn59 As Global.System.Data.DataColumn
        
        Private columnColumn60 As Global.System.Data.DataColumn
        
        Private columnColumn61 As Global.System.Data.DataColumn
        
        Private columnColumn62 As Global.System.Data.DataColumn
        
        Private columnColumn63 As Global.System.Data.DataColumn
        
        Private columnColumn64 As Global.System.Data.DataColumn
        
        Private columnColumn65 As Global.System.Data.DataColumn
        
        Private columnColumn66 As Global.System.Data.DataColumn
        
        Private columnColumn67 As Global.System.Data.DataColumn
        
        Private columnColumn68 As Global.System.Data.DataColumn
        
        Private columnColumn69 As Global.System.Data.DataColumn
        
        Private columnColumn70 As Global.System.Data.DataColumn
        
        Private columnColumn71 As Global.System.Data.DataColumn
        
        Private columnColumn72 As Global.System.Data.DataColumn
        
        Private columnColumn73 As Global.System.Data.DataColumn
        
        Private columnColumn74 As Global.System.Data.DataColumn
        
        Private columnColumn75 As Global.System.Data.DataColumn
        
        Private columnColumn76 As Global.System.Data.DataColumn
        
        Private columnColumn77 As Global.System.Data.DataColumn
        
        Private columnColumn78 As Global.System.Data.DataColumn
        
        Private columnColumn79 As Global.System.Data.DataColumn
        
        Private columnColumn80 As Global.System.Data.DataColumn
        
        Private columnColumn81 As Global.System.Data.DataColumn
        
        Private columnColumn82 As Global.System.Data.DataColumn
        
        Private columnColumn83 As Global.System.Data.DataColumn
        
        Private columnColumn84 As Global.System.Data.DataColumn
        
        Private columnColumn85 As Global.System.Data.DataColumn
        
        Private columnColumn86 As Global.System.Data.DataColumn
        
        Private columnColumn87 As Global.System.Data.DataColumn
        
        Private columnColumn88 As Global.System.Data.DataColumn
        
        Private columnColumn89 As Global.System.Data.DataColumn
        
        Private columnColumn90 As Global.System.Data.DataColumn
        
        Private columnColumn91 As Global.System.Data.DataColumn
        
        Private columnColumn92 As Global.System.Data.DataColumn
        
        Private columnColumn93 As Global.System.Data.DataColumn
        
        Private columnColumn94 As Global.System.Data.DataColumn
        
        Private columnColumn95 As Global.System.Data.DataColumn
        
        Private columnColumn96 As Global.System.Data.DataColumn
        
        Private columnColumn97 As Global.System.Data.DataColumn
        
        Private columnColumn98 As Global.System.Data.DataColumn
        
        Private columnColumn99 As Global.System.Data.DataColumn
        
        Private columnColumn100 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DTDynamic"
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
        Public ReadOnly Property Column1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column49Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn49
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn50
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column51Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn51
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn52
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column53Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn53
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column54Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn54
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column55Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn55
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column56Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn56
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column57Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn57
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column58Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn58
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column59Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn59
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn60
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column61Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn61
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column62Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn62
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn63
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column64Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn64
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column65Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn65
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column66Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn66
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column67Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn67
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column68Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn68
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column69Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn69
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column70Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn70
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column71Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn71
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column72Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn72
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column73Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn73
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column74Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn74
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column75Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn75
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column76Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn76
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column77Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn77
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column78Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn78
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column79Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn79
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column80Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn80
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column81Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn81
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column82Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn82
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column83Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn83
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column84Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn84
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column85Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn85
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column86Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn86
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column87Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn87
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column88Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn88
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column89Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn89
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column90Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn90
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column91Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn91
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column92Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn92
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column93Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn93
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column94Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn94
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column95Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn95
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column96Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn96
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column97Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn97
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column98Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn98
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column99Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn99
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Column100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn100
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DTDynamicRow
            Get
                Return CType(Me.Rows(index),DTDynamicRow)
            End Get
        End Property
        
        Public Event DTDynamicRowChanging As DTDynamicRowChangeEventHandler
        
        Public Event DTDynamicRowChanged As DTDynamicRowChangeEventHandler
        
        Public Event DTDynamicRowDeleting As DTDynamicRowChangeEventHandler
        
        Public Event DTDynamicRowDeleted As DTDynamicRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDTDynamicRow(ByVal row As DTDynamicRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDTDynamicRow( _
                    ByVal Column1 As String,  _
                    ByVal Column2 As String,  _
                    ByVal Column3 As String,  _
                    ByVal Column4 As String,  _
                    ByVal Column5 As String,  _
                    ByVal Column6 As String,  _
                    ByVal Column7 As String,  _
                    ByVal Column8 As String,  _
                    ByVal Column9 As String,  _
                    ByVal Column10 As String,  _
                    ByVal Column11 As String,  _
                    ByVal Column12 As String,  _
                    ByVal Column13 As String,  _
                    ByVal Column14 As String,  _
                    ByVal Column15 As String,  _
                    ByVal Column16 As String,  _
                    ByVal Column17 As String,  _
                    ByVal Column18 As String,  _
                    ByVal Column19 As String,  _
                    ByVal Column20 As String,  _
                    ByVal Column21 As String,  _
                    ByVal Column22 As String,  _
                    ByVal Column23 As String,  _
                    ByVal Column24 As String,  _
                    ByVal Column25 As String,  _
                    ByVal Column26 As String,  _
                    ByVal Column27 As String,  _
                    ByVal Column28 As String,  _
                    ByVal Column29 As String,  _
                    ByVal Column30 As String,  _
                    ByVal Column31 As String,  _
                    ByVal Column32 As String,  _
                    ByVal Column33 As String,  _
                    ByVal Column34 As String,  _
                    ByVal Column35 As String,  _
                    ByVal Column36 As String,  _
                    ByVal Column37 As String,  _
                    ByVal Column38 As String,  _
                    ByVal Column39 As String,  _
                    ByVal Column40 As String,  _
                    ByVal Column41 As String,  _
                    ByVal Column42 As String,  _
                    ByVal Column43 As String,  _
                    ByVal Column44 As String,  _
                    ByVal Column45 As String,  _
                    ByVal Column46 As String,  _
                    ByVal Column47 As String,  _
                    ByVal Column48 As String,  _
                    ByVal Column49 As String,  _
                    ByVal Column50 As String,  _
                    ByVal Column51 As String,  _
                    ByVal Column52 As String,  _
                    ByVal Column53 As String,  _
                    ByVal Column54 As String,  _
                    ByVal Column55 As String,  _
                    ByVal Column56 As String,  _
                    ByVal Column57 As String,  _
                    ByVal Column58 As String,  _
                    ByVal Column59 As String,  _
                    ByVal Column60 As String,  _
                    ByVal Column61 As String,  _
                    ByVal Column62 As String,  _
                    ByVal Column63 As String,  _
                    ByVal Column64 As String,  _
                    ByVal Column65 As String,  _
                    ByVal Column66 As String,  _
                    ByVal Column67 As String,  _
                    ByVal Column68 As String,  _
                    ByVal Column69 As String,  _
                    ByVal Column70 As String,  _
                    ByVal Column71 As String,  _
                    ByVal Column72 As String,  _
                    ByVal Column73 As String,  _
                    ByVal Column74 As String,  _
                    ByVal Column75 As String,  _
                    ByVal Column76 As String,  _
                    ByVal Column77 As String,  _
                    ByVal Column78 As String,  _
                    ByVal Column79 As String,  _
                    ByVal Column80 As String,  _
                    ByVal Column81 As String,  _
                    ByVal Column82 As String,  _
                    ByVal Column83 As String,  _
                    ByVal Column84 As String,  _
                    ByVal Column85 As String,  _
                    ByVal Column86 As String,  _
                    ByVal Column87 As String,  _
                    ByVal Column88 As String,  _
                    ByVal Column89 As String,  _
                    ByVal Column90 As String,  _
                    ByVal Column91 As String,  _
                    ByVal Column92 As String,  _
                    ByVal Column93 As String,  _
                    ByVal Column94 As String,  _
                    ByVal Column95 As String,  _
                    ByVal Column96 As String,  _
                    ByVal Column97 As String,  _
                    ByVal Column98 As String,  _
                    ByVal Column99 As String,  _
                    ByVal Column100 As String) As DTDynamicRow
            Dim rowDTDynamicRow As DTDynamicRow = CType(Me.NewRow,DTDynamicRow)
            Dim columnValuesArray() As Object = New Object() {Column1, Column2, Column3, Column4, Column5, Column6, Column7, Column8, Column9, Column10, Column11, Column12, Column13, Column14, Column15, Column16, Column17, Column18, Column19, Column20, Column21, Column22, Column23, Column24, Column25, Column26, Column27, Column28, Column29, Column30, Column31, Column32, Column33, Column34, Column35, Column36, Column37, Column38, Column39, Column40, Column41, Column42, Column43, Column44, Column45, Column46, Column47, Column48, Column49, Column50, Column51, Column52, Column53, Column54, Column55, Column56, Column57, Column58, Column59, Column60, Column61, Column62, Column63, Column64, Column65, Column66, Column67, Column68, Column69, Column70, Column71, Column72, Column73, Column74, Column75, Column76, Column77, Column78, Column79, Column80, Column81, Column82, Column83, Column84, Column85, Column86, Column87, Column88, Column89, Column90, Column91, Column92, Column93, Column94, Column95, Column96, Column97, Column98, Column99, Column100}
            rowDTDynamicRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDTDynamicRow)
            Return rowDTDynamicRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DTDynamicDataTable = CType(MyBase.Clone,DTDynamicDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DTDynamicDataTable()
        End Function
        
    End Class
    
End Class
