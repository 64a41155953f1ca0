Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class rs_dll_files
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Setup_Wizard.rs_dll_files", GetType(rs_dll_files).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property BarcodeConfigurations() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("BarcodeConfigurations", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property CefSharp() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CefSharp", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property CefSharp_BrowserSubprocess_Core() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CefSharp_BrowserSubprocess_Core", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property CefSharp_Core() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CefSharp_Core", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property CefSharp_Core_Runtime() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CefSharp_Core_Runtime", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property CefSharp_WinForms() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("CefSharp_WinForms", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property DeviceInfo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DeviceInfo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property MelriLio() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MelriLio", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SelreFen() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelreFen", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorConsole() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorConsole", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorKitechPrinterServer() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorKitechPrinterServer", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorLog() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorLog", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorPrinting() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorPrinting", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorService() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorService", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorSmsConfigurations() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorSmsConfigurations", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorTaxManager() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorTaxManager", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorTreeViewList() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorTreeViewList", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property SolviLorZatca() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorZatca", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property GTkitchenPrintConfig() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("GTkitchenPrintConfig", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property Max_Backup_Devices() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Max_Backup_Devices", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property MaxBackupService() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxBackupService", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property MaxBarcode() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxBarcode", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property MaxCon() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxCon", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property maxmail() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("maxmail", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property MaxMaintainDatabase() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxMaintainDatabase", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property RenriMex() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RenriMex", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property MaxSecurity() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxSecurity", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property Microsoft_SqlServer_Express_Smo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Microsoft_SqlServer_Express_Smo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property Microsoft_Vbe_Interop() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Microsoft_Vbe_Interop", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property MPKCalendar() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MPKCalendar", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property Newtonsoft_Json() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Newtonsoft_Json", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property OFFICE() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("OFFICE", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property syslic() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("syslic", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property System_Buffers() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("System_Buffers", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property System_Net_Http_Primitives() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("System_Net_Http_Primitives", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property System_Net_WebSockets_Client_Managed() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("System_Net_WebSockets_Client_Managed", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property System_Numerics_Vectors() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("System_Numerics_Vectors", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property TreeListView() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("TreeListView", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property VoIPSDK() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("VoIPSDK", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property XPCommonControls() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("XPCommonControls", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property zxing() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("zxing", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend Shared ReadOnly Property zxing_presentation() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("zxing_presentation", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
    End Class
End Namespace
