Option Strict Off
Option Explicit On

Partial Public Class AlvetraDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTDynamicDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnColumn1 = MyBase.Columns("Column1")
            Me.columnColumn2 = MyBase.Columns("Column2")
            Me.columnColumn3 = MyBase.Columns("Column3")
            Me.columnColumn4 = MyBase.Columns("Column4")
            Me.columnColumn5 = MyBase.Columns("Column5")
            Me.columnColumn6 = MyBase.Columns("Column6")
            Me.columnColumn7 = MyBase.Columns("Column7")
            Me.columnColumn8 = MyBase.Columns("Column8")
            Me.columnColumn9 = MyBase.Columns("Column9")
            Me.columnColumn10 = MyBase.Columns("Column10")
            Me.columnColumn11 = MyBase.Columns("Column11")
            Me.columnColumn12 = MyBase.Columns("Column12")
            Me.columnColumn13 = MyBase.Columns("Column13")
            Me.columnColumn14 = MyBase.Columns("Column14")
            Me.columnColumn15 = MyBase.Columns("Column15")
            Me.columnColumn16 = MyBase.Columns("Column16")
            Me.columnColumn17 = MyBase.Columns("Column17")
            Me.columnColumn18 = MyBase.Columns("Column18")
            Me.columnColumn19 = MyBase.Columns("Column19")
            Me.columnColumn20 = MyBase.Columns("Column20")
            Me.columnColumn21 = MyBase.Columns("Column21")
            Me.columnColumn22 = MyBase.Columns("Column22")
            Me.columnColumn23 = MyBase.Columns("Column23")
            Me.columnColumn24 = MyBase.Columns("Column24")
            Me.columnColumn25 = MyBase.Columns("Column25")
            Me.columnColumn26 = MyBase.Columns("Column26")
            Me.columnColumn27 = MyBase.Columns("Column27")
            Me.columnColumn28 = MyBase.Columns("Column28")
            Me.columnColumn29 = MyBase.Columns("Column29")
            Me.columnColumn30 = MyBase.Columns("Column30")
            Me.columnColumn31 = MyBase.Columns("Column31")
            Me.columnColumn32 = MyBase.Columns("Column32")
            Me.columnColumn33 = MyBase.Columns("Column33")
            Me.columnColumn34 = MyBase.Columns("Column34")
            Me.columnColumn35 = MyBase.Columns("Column35")
            Me.columnColumn36 = MyBase.Columns("Column36")
            Me.columnColumn37 = MyBase.Columns("Column37")
            Me.columnColumn38 = MyBase.Columns("Column38")
            Me.columnColumn39 = MyBase.Columns("Column39")
            Me.columnColumn40 = MyBase.Columns("Column40")
            Me.columnColumn41 = MyBase.Columns("Column41")
            Me.columnColumn42 = MyBase.Columns("Column42")
            Me.columnColumn43 = MyBase.Columns("Column43")
            Me.columnColumn44 = MyBase.Columns("Column44")
            Me.columnColumn45 = MyBase.Columns("Column45")
            Me.columnColumn46 = MyBase.Columns("Column46")
            Me.columnColumn47 = MyBase.Columns("Column47")
            Me.columnColumn48 = MyBase.Columns("Column48")
            Me.columnColumn49 = MyBase.Columns("Column49")
            Me.columnColumn50 = MyBase.Columns("Column50")
            Me.columnColumn51 = MyBase.Columns("Column51")
            Me.columnColumn52 = MyBase.Columns("Column52")
            Me.columnColumn53 = MyBase.Columns("Column53")
            Me.columnColumn54 = MyBase.Columns("Column54")
            Me.columnColumn55 = MyBase.Columns("Column55")
            Me.columnColumn56 = MyBase.Columns("Column56")
            Me.columnColumn57 = MyBase.Columns("Column57")
            Me.columnColumn58 = MyBase.Columns("Column58")
            Me.columnColumn59 = MyBase.Columns("Column59")
            Me.columnColumn60 = MyBase.Columns("Column60")
            Me.columnColumn61 = MyBase.Columns("Column61")
            Me.columnColumn62 = MyBase.Columns("Column62")
            Me.columnColumn63 = MyBase.Columns("Column63")
            Me.columnColumn64 = MyBase.Columns("Column64")
            Me.columnColumn65 = MyBase.Columns("Column65")
            Me.columnColumn66 = MyBase.Columns("Column66")
            Me.columnColumn67 = MyBase.Columns("Column67")
            Me.columnColumn68 = MyBase.Columns("Column68")
            Me.columnColumn69 = MyBase.Columns("Column69")
            Me.columnColumn70 = MyBase.Columns("Column70")
            Me.columnColumn71 = MyBase.Columns("Column71")
            Me.columnColumn72 = MyBase.Columns("Column72")
            Me.columnColumn73 = MyBase.Columns("Column73")
            Me.columnColumn74 = MyBase.Columns("Column74")
            Me.columnColumn75 = MyBase.Columns("Column75")
            Me.columnColumn76 = MyBase.Columns("Column76")
            Me.columnColumn77 = MyBase.Columns("Column77")
            Me.columnColumn78 = MyBase.Columns("Column78")
            Me.columnColumn79 = MyBase.Columns("Column79")
            Me.columnColumn80 = MyBase.Columns("Column80")
            Me.columnColumn81 = MyBase.Columns("Column81")
            Me.columnColumn82 = MyBase.Columns("Column82")
            Me.columnColumn83 = MyBase.Columns("Column83")
            Me.columnColumn84 = MyBase.Columns("Column84")
            Me.columnColumn85 = MyBase.Columns("Column85")
            Me.columnColumn86 = MyBase.Columns("Column86")
            Me.columnColumn87 = MyBase.Columns("Column87")
            Me.columnColumn88 = MyBase.Columns("Column88")
            Me.columnColumn89 = MyBase.Columns("Column89")
            Me.columnColumn90 = MyBase.Columns("Column90")
            Me.columnColumn91 = MyBase.Columns("Column91")
            Me.columnColumn92 = MyBase.Columns("Column92")
            Me.columnColumn93 = MyBase.Columns("Column93")
            Me.columnColumn94 = MyBase.Columns("Column94")
            Me.columnColumn95 = MyBase.Columns("Column95")
            Me.columnColumn96 = MyBase.Columns("Column96")
            Me.columnColumn97 = MyBase.Columns("Column97")
            Me.columnColumn98 = MyBase.Columns("Column98")
            Me.columnColumn99 = MyBase.Columns("Column99")
            Me.columnColumn100 = MyBase.Columns("Column100")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnColumn1 = New Global.System.Data.DataColumn("Column1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1)
            Me.columnColumn2 = New Global.System.Data.DataColumn("Column2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn2)
            Me.columnColumn3 = New Global.System.Data.DataColumn("Column3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn3)
            Me.columnColumn4 = New Global.System.Data.DataColumn("Column4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn4)
            Me.columnColumn5 = New Global.System.Data.DataColumn("Column5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn5)
            Me.columnColumn6 = New Global.System.Data.DataColumn("Column6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn6)
            Me.columnColumn7 = New Global.System.Data.DataColumn("Column7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn7)
            Me.columnColumn8 = New Global.System.Data.DataColumn("Column8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn8)
            Me.columnColumn9 = New Global.System.Data.DataColumn("Column9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn9)
            Me.columnColumn10 = New Global.System.Data.DataColumn("Column10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn10)
            Me.columnColumn11 = New Global.System.Data.DataColumn("Column11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn11)
            Me.columnColumn12 = New Global.System.Data.DataColumn("Column12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn12)
            Me.columnColumn13 = New Global.System.Data.DataColumn("Column13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn13)
            Me.columnColumn14 = New Global.System.Data.DataColumn("Column14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn14)
            Me.columnColumn15 = New Global.System.Data.DataColumn("Column15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn15)
            Me.columnColumn16 = New Global.System.Data.DataColumn("Column16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn16)
            Me.columnColumn17 = New Global.System.Data.DataColumn("Column17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn17)
            Me.columnColumn18 = New Global.System.Data.DataColumn("Column18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn18)
            Me.columnColumn19 = New Global.System.Data.DataColumn("Column19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn19)
            Me.columnColumn20 = New Global.System.Data.DataColumn("Column20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn20)
            Me.columnColumn21 = New Global.System.Data.DataColumn("Column21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn21)
            Me.columnColumn22 = New Global.System.Data.DataColumn("Column22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn22)
            Me.columnColumn23 = New Global.System.Data.DataColumn("Column23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn23)
            Me.columnColumn24 = New Global.System.Data.DataColumn("Column24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn24)
            Me.columnColumn25 = New Global.System.Data.DataColumn("Column25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn25)
            Me.columnColumn26 = New Global.System.Data.DataColumn("Column26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn26)
            Me.columnColumn27 = New Global.System.Data.DataColumn("Column27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn27)
            Me.columnColumn28 = New Global.System.Data.DataColumn("Column28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn28)
            Me.columnColumn29 = New Global.System.Data.DataColumn("Column29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn29)
            Me.columnColumn30 = New Global.System.Data.DataColumn("Column30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn30)
            Me.columnColumn31 = New Global.System.Data.DataColumn("Column31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn31)
            Me.columnColumn32 = New Global.System.Data.DataColumn("Column32", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn32)
            Me.columnColumn33 = New Global.System.Data.DataColumn("Column33", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn33)
            Me.columnColumn34 = New Global.System.Data.DataColumn("Column34", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn34)
            Me.columnColumn35 = New Global.System.Data.DataColumn("Column35", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn35)
            Me.columnColumn36 = New Global.System.Data.DataColumn("Column36", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn36)
            Me.columnColumn37 = New Global.System.Data.DataColumn("Column37", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn37)
            Me.columnColumn38 = New Global.System.Data.DataColumn("Column38", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn38)
            Me.columnColumn39 = New Global.System.Data.DataColumn("Column39", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn39)
            Me.columnColumn40 = New Global.System.Data.DataColumn("Column40", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn40)
            Me.columnColumn41 = New Global.System.Data.DataColumn("Column41", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn41)
            Me.columnColumn42 = New Global.System.Data.DataColumn("Column42", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn42)
            Me.columnColumn43 = New Global.System.Data.DataColumn("Column43", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn43)
            Me.columnColumn44 = New Global.System.Data.DataColumn("Column44", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn44)
            Me.columnColumn45 = New Global.System.Data.DataColumn("Column45", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn45)
            Me.columnColumn46 = New Global.System.Data.DataColumn("Column46", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn46)
            Me.columnColumn47 = New Global.System.Data.DataColumn("Column47", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn47)
            Me.columnColumn48 = New Global.System.Data.DataColumn("Column48", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn48)
            Me.columnColumn49 = New Global.System.Data.DataColumn("Column49", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn49)
            Me.columnColumn50 = New Global.System.Data.DataColumn("Column50", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn50)
            Me.columnColumn51 = New Global.System.Data.DataColumn("Column51", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn51)
            Me.columnColumn52 = New Global.System.Data.DataColumn("Column52", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn52)
            Me.columnColumn53 = New Global.System.Data.DataColumn("Column53", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn53)
            Me.columnColumn54 = New Global.System.Data.DataColumn("Column54", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn54)
            Me.columnColumn55 = New Global.System.Data.DataColumn("Column55", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn55)
            Me.columnColumn56 = New Global.System.Data.DataColumn("Column56", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn56)
            Me.columnColumn57 = New Global.System.Data.DataColumn("Column57", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn57)
            Me.columnColumn58 = New Global.System.Data.DataColumn("Column58", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn58)
            Me.columnColumn59 = New Global.System.Data.DataColumn("Column59", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn59)
            Me.columnColumn60 = New Global.System.Data.DataColumn("Column60", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn60)
            Me.columnColumn61 = New Global.System.Data.DataColumn("Column61", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn61)
            Me.columnColumn62 = New Global.System.Data.DataColumn("Column62", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn62)
            Me.columnColumn63 = New Global.System.Data.DataColumn("Column63", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn63)
            Me.columnColumn64 = New Global.System.Data.DataColumn("Column64", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn64)
            Me.columnColumn65 = New Global.System.Data.DataColumn("Column65", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn65)
            Me.columnColumn66 = New Global.System.Data.DataColumn("Column66", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn66)
            Me.columnColumn67 = New Global.System.Data.DataColumn("Column67", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn67)
            Me.columnColumn68 = New Global.System.Data.DataColumn("Column68", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn68)
            Me.columnColumn69 = New Global.System.Data.DataColumn("Column69", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn69)
            Me.columnColumn70 = New Global.System.Data.DataColumn("Column70", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn70)
            Me.columnColumn71 = New Global.System.Data.DataColumn("Column71", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn71)
            Me.columnColumn72 = New Global.System.Data.DataColumn("Column72", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn72)
            Me.columnColumn73 = New Global.System.Data.DataColumn("Column73", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn73)
            Me.columnColumn74 = New Global.System.Data.DataColumn("Column74", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn74)
            Me.columnColumn75 = New Global.System.Data.DataColumn("Column75", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn75)
            Me.columnColumn76 = New Global.System.Data.DataColumn("Column76", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn76)
            Me.columnColumn77 = New Global.System.Data.DataColumn("Column77", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn77)
            Me.columnColumn78 = New Global.System.Data.DataColumn("Column78", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn78)
            Me.columnColumn79 = New Global.System.Data.DataColumn("Column79", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn79)
            Me.columnColumn80 = New Global.System.Data.DataColumn("Column80", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn80)
            Me.columnColumn81 = New Global.System.Data.DataColumn("Column81", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn81)
            Me.columnColumn82 = New Global.System.Data.DataColumn("Column82", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn82)
            Me.columnColumn83 = New Global.System.Data.DataColumn("Column83", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn83)
            Me.columnColumn84 = New Global.System.Data.DataColumn("Column84", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn84)
            Me.columnColumn85 = New Global.System.Data.DataColumn("Column85", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn85)
            Me.columnColumn86 = New Global.System.Data.DataColumn("Column86", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn86)
            Me.columnColumn87 = New Global.System.Data.DataColumn("Column87", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn87)
            Me.columnColumn88 = New Global.System.Data.DataColumn("Column88", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn88)
            Me.columnColumn89 = New Global.System.Data.DataColumn("Column89", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn89)
            Me.columnColumn90 = New Global.System.Data.DataColumn("Column90", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn90)
            Me.columnColumn91 = New Global.System.Data.DataColumn("Column91", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn91)
            Me.columnColumn92 = New Global.System.Data.DataColumn("Column92", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn92)
            Me.columnColumn93 = New Global.System.Data.DataColumn("Column93", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn93)
            Me.columnColumn94 = New Global.System.Data.DataColumn("Column94", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn94)
            Me.columnColumn95 = New Global.System.Data.DataColumn("Column95", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn95)
            Me.columnColumn96 = New Global.System.Data.DataColumn("Column96", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn96)
            Me.columnColumn97 = New Global.System.Data.DataColumn("Column97", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn97)
            Me.columnColumn98 = New Global.System.Data.DataColumn("Column98", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn98)
            Me.columnColumn99 = New Global.System.Data.DataColumn("Column99", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn99)
            Me.columnColumn100 = New Global.System.Data.DataColumn("Column100", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn100)
            Me.columnColumn1.ReadOnly = true
            Me.columnColumn1.MaxLength = 1
            Me.columnColumn2.ReadOnly = true
            Me.columnColumn2.MaxLength = 1
            Me.columnColumn3.ReadOnly = true
            Me.columnColumn3.MaxLength = 1
            Me.columnColumn4.ReadOnly = true
            Me.columnColumn4.MaxLength = 1
            Me.columnColumn5.ReadOnly = true
            Me.columnColumn5.MaxLength = 1
            Me.columnColumn6.ReadOnly = true
            Me.columnColumn6.MaxLength = 1
            Me.columnColumn7.ReadOnly = true
            Me.columnColumn7.MaxLength = 1
            Me.columnColumn8.ReadOnly = true
            Me.columnColumn8.MaxLength = 1
            Me.columnColumn9.ReadOnly = true
            Me.columnColumn9.MaxLength = 1
            Me.columnColumn10.ReadOnly = true
            Me.columnColumn10.MaxLength = 1
            Me.columnColumn11.ReadOnly = true
            Me.columnColumn11.MaxLength = 1
            Me.columnColumn12.ReadOnly = true
            Me.columnColumn12.MaxLength = 1
            Me.columnColumn13.ReadOnly = true
            Me.columnColumn13.MaxLength = 1
            Me.columnColumn14.ReadOnly = true
            Me.columnColumn14.MaxLength = 1
            Me.columnColumn15.ReadOnly = true
            Me.columnColumn15.MaxLength = 1
            Me.columnColumn16.ReadOnly = true
            Me.columnColumn16.MaxLength = 1
            Me.columnColumn17.ReadOnly = true
            Me.columnColumn17.MaxLength = 1
            Me.columnColumn18.ReadOnly = true
            Me.columnColumn18.MaxLength = 1
            Me.columnColumn19.ReadOnly = true
            Me.columnColumn19.MaxLength = 1
            Me.columnColumn20.ReadOnly = true
            Me.columnColumn20.MaxLength = 1
            Me.columnColumn21.ReadOnly = true
            Me.columnColumn21.MaxLength = 1
            Me.columnColumn22.ReadOnly = true
            Me.columnColumn22.MaxLength = 1
            Me.columnColumn23.ReadOnly = true
            Me.columnColumn23.MaxLength = 1
            Me.columnColumn24.ReadOnly = true
            Me.columnColumn24.MaxLength = 1
            Me.columnColumn25.ReadOnly = true
            Me.columnColumn25.MaxLength = 1
            Me.columnColumn26.ReadOnly = true
            Me.columnColumn26.MaxLength = 1
            Me.columnColumn27.ReadOnly = true
            Me.columnColumn27.MaxLength = 1
            Me.columnColumn28.ReadOnly = true
            Me.columnColumn28.MaxLength = 1
            Me.columnColumn29.ReadOnly = true
            Me.columnColumn29.MaxLength = 1
            Me.columnColumn30.ReadOnly = true
            Me.columnColumn30.MaxLength = 1
            Me.columnColumn31.ReadOnly = true
            Me.columnColumn31.MaxLength = 1
            Me.columnColumn32.ReadOnly = true
            Me.columnColumn32.MaxLength = 1
            Me.columnColumn33.ReadOnly = true
            Me.columnColumn33.MaxLength = 1
            Me.columnColumn34.ReadOnly = true
            Me.columnColumn34.MaxLength = 1
            Me.columnColumn35.ReadOnly = true
            Me.columnColumn35.MaxLength = 1
            Me.columnColumn36.ReadOnly = true
            Me.columnColumn36.MaxLength = 1
            Me.columnColumn37.ReadOnly = true
            Me.columnColumn37.MaxLength = 1
            Me.columnColumn38.ReadOnly = true
            Me.columnColumn38.MaxLength = 1
            Me.columnColumn39.ReadOnly = true
            Me.columnColumn39.MaxLength = 1
            Me.columnColumn40.ReadOnly = true
            Me.columnColumn40.MaxLength = 1
            Me.columnColumn41.ReadOnly = true
            Me.columnColumn41.MaxLength = 1
            Me.columnColumn42.ReadOnly = true
            Me.columnColumn42.MaxLength = 1
            Me.columnColumn43.ReadOnly = true
            Me.columnColumn43.MaxLength = 1
            Me.columnColumn44.ReadOnly = true
            Me.columnColumn44.MaxLength = 1
            Me.columnColumn45.ReadOnly = true
            Me.columnColumn45.MaxLength = 1
            Me.columnColumn46.ReadOnly = true
            Me.columnColumn46.MaxLength = 1
            Me.columnColumn47.ReadOnly = true
            Me.columnColumn47.MaxLength = 1
            Me.columnColumn48.ReadOnly = true
            Me.columnColumn48.MaxLength = 1
            Me.columnColumn49.ReadOnly = true
            Me.columnColumn49.MaxLength = 1
            Me.columnColumn50.ReadOnly = true
            Me.columnColumn50.MaxLength = 1
            Me.columnColumn51.ReadOnly = true
            Me.columnColumn51.MaxLength = 1
            Me.columnColumn52.ReadOnly = true
            Me.columnColumn52.MaxLength = 1
            Me.columnColumn53.ReadOnly = true
            Me.columnColumn53.MaxLength = 1
            Me.columnColumn54.ReadOnly = true
            Me.columnColumn54.MaxLength = 1
            Me.columnColumn55.ReadOnly = true
            Me.columnColumn55.MaxLength = 1
            Me.columnColumn56.ReadOnly = true
            Me.columnColumn56.MaxLength = 1
            Me.columnColumn57.ReadOnly = true
            Me.columnColumn57.MaxLength = 1
            Me.columnColumn58.ReadOnly = true
            Me.columnColumn58.MaxLength = 1
            Me.columnColumn59.ReadOnly = true
            Me.columnColumn59.MaxLength = 1
            Me.columnColumn60.ReadOnly = true
            Me.columnColumn60.MaxLength = 1
            Me.columnColumn61.ReadOnly = true
            Me.columnColumn61.MaxLength = 1
            Me.columnColumn62.ReadOnly = true
            Me.columnColumn62.MaxLength = 1
            Me.columnColumn63.ReadOnly = true
            Me.columnColumn63.MaxLength = 1
            Me.columnColumn64.ReadOnly = true
            Me.columnColumn64.MaxLength = 1
            Me.columnColumn65.ReadOnly = true
            Me.columnColumn65.MaxLength = 1
            Me.columnColumn66.ReadOnly = true
            Me.columnColumn66.MaxLength = 1
            Me.columnColumn67.ReadOnly = true
            Me.columnColumn67.MaxLength = 1
            Me.columnColumn68.ReadOnly = true
            Me.columnColumn68.MaxLength = 1
            Me.columnColumn69.ReadOnly = true
            Me.columnColumn69.MaxLength = 1
            Me.columnColumn70.ReadOnly = true
            Me.columnColumn70.MaxLength = 1
            Me.columnColumn71.ReadOnly = true
            Me.columnColumn71.MaxLength = 1
            Me.columnColumn72.ReadOnly = true
            Me.columnColumn72.MaxLength = 1
            Me.columnColumn73.ReadOnly = true
            Me.columnColumn73.MaxLength = 1
            Me.columnColumn74.ReadOnly = true
            Me.columnColumn74.MaxLength = 1
            Me.columnColumn75.ReadOnly = true
            Me.columnColumn75.MaxLength = 1
            Me.columnColumn76.ReadOnly = true
            Me.columnColumn76.MaxLength = 1
            Me.columnColumn77.ReadOnly = true
            Me.columnColumn77.MaxLength = 1
            Me.columnColumn78.ReadOnly = true
            Me.columnColumn78.MaxLength = 1
            Me.columnColumn79.ReadOnly = true
            Me.columnColumn79.MaxLength = 1
            Me.columnColumn80.ReadOnly = true
            Me.columnColumn80.MaxLength = 1
            Me.columnColumn81.ReadOnly = true
            Me.columnColumn81.MaxLength = 1
            Me.columnColumn82.ReadOnly = true
            Me.columnColumn82.MaxLength = 1
            Me.columnColumn83.ReadOnly = true
            Me.columnColumn83.MaxLength = 1
            Me.columnColumn84.ReadOnly = true
            Me.columnColumn84.MaxLength = 1
            Me.columnColumn85.ReadOnly = true
            Me.columnColumn85.MaxLength = 1
            Me.columnColumn86.ReadOnly = true
            Me.columnColumn86.MaxLength = 1
            Me.columnColumn87.ReadOnly = true
            Me.columnColumn87.MaxLength = 1
            Me.columnColumn88.ReadOnly = true
            Me.columnColumn88.MaxLength = 1
            Me.columnColumn89.ReadOnly = true
            Me.columnColumn89.MaxLength = 1
            Me.columnColumn90.ReadOnly = true
            Me.columnColumn90.MaxLength = 1
            Me.columnColumn91.ReadOnly = true
            Me.columnColumn91.MaxLength = 1
            Me.columnColumn92.ReadOnly = true
            Me.columnColumn92.MaxLength = 1
            Me.columnColumn93.ReadOnly = true
            Me.columnColumn93.MaxLength = 1
            Me.columnColumn94.ReadOnly = true
            Me.columnColumn94.MaxLength = 1
            Me.columnColumn95.ReadOnly = true
            Me.columnColumn95.MaxLength = 1
            Me.columnColumn96.ReadOnly = true
            Me.columnColumn96.MaxLength = 1
            Me.columnColumn97.ReadOnly = true
            Me.columnColumn97.MaxLength = 1
            Me.columnColumn98.ReadOnly = true
            Me.columnColumn98.MaxLength = 1
            Me.columnColumn99.ReadOnly = true
            Me.columnColumn99.MaxLength = 1
            Me.columnColumn100.ReadOnly = true
            Me.columnColumn100.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDTDynamicRow() As DTDynamicRow
            Return CType(Me.NewRow,DTDynamicRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overloads Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTDynamicRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTDynamicRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DTDynamicRowChanged(Me, New DTDynamicRowChangeEvent(CType(e.Row,DTDynamicRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DTDynamicRowChanging(Me, New DTDynamicRowChangeEvent(CType(e.Row,DTDynamicRow), e.Action))
        End Sub
        
    End Class
    
End Class
