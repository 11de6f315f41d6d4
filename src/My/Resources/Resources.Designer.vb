Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Alvetra.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _Next() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Next", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _Return() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Return", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _Stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property About1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("About1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Acc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Acc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property AD101Device() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("AD101Device", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property addbas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addbas", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property AllQtys() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AllQtys", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Alternative() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Alternative", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property AOL() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("AOL", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property ApendAllPharmaData() As String
            Get
                Return ResourceManager.GetString("ApendAllPharmaData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ArchvY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ArchvY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ASearch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ASearch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Attach() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Attach", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property AutoFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AutoFile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Back1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Back1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BACKU() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BACKU", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Basket() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Basket", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BKUpDisk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BKUpDisk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BReader() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BReader", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BringToFront() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BringToFront", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ByAgent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ByAgent", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property C39HrP24DhTt() As String
            Get
                Return ResourceManager.GetString("C39HrP24DhTt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cAdults() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAdults", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cAdults2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAdults2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property caiss() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("caiss", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cAlcohol() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAlcohol", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cAlcohol2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAlcohol2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Calculator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Calculator", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Calculator2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Calculator2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cAllergy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAllergy", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cAllergy2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAllergy2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cAnimal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAnimal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cAnimal2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cAnimal2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Card1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Card1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Card2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Card2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Card3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Card3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Card4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Card4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Card5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Card5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Card6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Card6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CardSwipe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CardSwipe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CASH2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CASH2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cBabies() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cBabies", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cBabies2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cBabies2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CCD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CCD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cChildren() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cChildren", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cChildren2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cChildren2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cCholest() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cCholest", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cCholest2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cCholest2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cDiabetes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cDiabetes", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cDiabetes2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cDiabetes2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cHeart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cHeart", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cHeart2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cHeart2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Check", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Check_in() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Check_in", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Check_out() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Check_out", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CheckPrint() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckPrint", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CheckRet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckRet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cInteract() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cInteract", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cInteract2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cInteract2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CleanupSoftpharmData() As String
            Get
                Return ResourceManager.GetString("CleanupSoftpharmData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Client() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Client", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Clients() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Clients", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CLOCK05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLOCK05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CLOCK06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLOCK06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Close2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Close2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CloseCash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CloseCash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CloseMini() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CloseMini", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CloseShift() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CloseShift", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cNursing() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cNursing", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cNursing2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cNursing2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CodeEAN13() As String
            Get
                Return ResourceManager.GetString("CodeEAN13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property colors32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("colors32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Comm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Comm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Confirm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Confirm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CopyP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CopyP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cOther() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cOther", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cOther2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cOther2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Country() As String
            Get
                Return ResourceManager.GetString("Country", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cPregnant() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cPregnant", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cPregnant2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cPregnant2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Create() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Create", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cSmokers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cSmokers", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cSmokers2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cSmokers2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cTension() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cTension", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cTension2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cTension2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Currency() As String
            Get
                Return ResourceManager.GetString("Currency", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cVaccines() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cVaccines", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cVaccines2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cVaccines2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property del() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("del", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Delete_all_Purchases___Returns_of_Supp_start_with() As String
            Get
                Return ResourceManager.GetString("Delete_all_Purchases___Returns_of_Supp_start_with", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Delivery() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delivery", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Deposit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Deposit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Disc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Disc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Diseases() As String
            Get
                Return ResourceManager.GetString("Diseases", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DLLMULTILIBRARY() As String
            Get
                Return ResourceManager.GetString("DLLMULTILIBRARY", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DLLMYSQL() As String
            Get
                Return ResourceManager.GetString("DLLMYSQL", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DLLNAME() As String
            Get
                Return ResourceManager.GetString("DLLNAME", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Doctor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Doctor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ean13() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("ean13", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property EDB() As String
            Get
                Return ResourceManager.GetString("EDB", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property empbas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("empbas", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Employee() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Employee", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property EventLayout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EventLayout", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property EventLayout2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EventLayout2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Ex() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ex", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ExitFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ExitFile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Export() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Export", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Exprt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Exprt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property EZ2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property Ez2000() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Ez2000", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property EZNT() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("EZNT", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property f77afdc7e908() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("f77afdc7e908", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Family() As String
            Get
                Return ResourceManager.GetString("Family", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Fest() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fest", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Fest2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fest2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Formula() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Formula", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GameTapLogo_256() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("GameTapLogo_256", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property Generic() As String
            Get
                Return ResourceManager.GetString("Generic", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Graph() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Graph", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HelpAccSettl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HelpAccSettl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HelpAccTrs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HelpAccTrs", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Hide() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hide", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Hold() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hold", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ImportAllSoftNewData() As String
            Get
                Return ResourceManager.GetString("ImportAllSoftNewData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Interaction() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Interaction", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property KEYS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KEYS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property lock1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lock1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MadeInLeb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MadeInLeb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Medical() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Medical", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Medicine() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Medicine", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MedInfos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MedInfos", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Minimize() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Minimize", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Modem() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Modem", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Modif() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Modif", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Movement() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Movement", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property MultiLibrary() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MultiLibrary", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property mysql_data() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("mysql_data", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property NetConn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NetConn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property NewFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewFile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property NewProd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewProd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property NSSF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NSSF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Organisation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Organisation", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Other() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Other", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PageE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PageE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PageU() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PageU", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Pause() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pause", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Paym() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Paym", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pharmacy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pharmacy", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PhJalnebexUpdateSuppliers() As String
            Get
                Return ResourceManager.GetString("PhJalnebexUpdateSuppliers", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Play", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Previous() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Previous", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PRINTBC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRINTBC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PrintFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintFile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Proj() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Proj", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Purch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Purch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property QtyMin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QtyMin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property QtyMiss() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QtyMiss", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Quit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Quit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property QuitF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QuitF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rates() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rates", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RECU() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RECU", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Rep() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rep", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RSTDisk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RSTDisk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Send() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Send", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SendToBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SendToBack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Servers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Servers", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property services() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("services", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Settings() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Settlement() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settlement", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Settlement1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settlement1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Softpharm_SQLQuery() As String
            Get
                Return ResourceManager.GetString("Softpharm_SQLQuery", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property software_services() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("software_services", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property softwares() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("softwares", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sss() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sss", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property STAVN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STAVN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property STOC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STOC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SUP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SUP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Supplier() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Supplier", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Synch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Synch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Table5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Table5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Trash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Trash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TT() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TT", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property Uncollect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Uncollect", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property unlink() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("unlink", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UpcBwrP36Tt() As String
            Get
                Return ResourceManager.GetString("UpcBwrP36Tt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property UpdateDatabase() As String
            Get
                Return ResourceManager.GetString("UpdateDatabase", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property V100001_() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("V100001_", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property V200003_() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("V200003_", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property vaiomedia() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("vaiomedia", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property VENTE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VENTE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property View() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("View", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property viewls() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("viewls", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ViewSettings() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ViewSettings", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WZNEW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WZNEW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property x() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("x", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _MOD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MOD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _NEW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NEW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _Exit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Exit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PRIN_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRIN_", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _Auto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Auto", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
