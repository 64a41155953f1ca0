Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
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
        
        Friend Shared ReadOnly Property AD101Device() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("AD101Device", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property BarcodeConfigurations() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("BarcodeConfigurations", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property DeviceInfo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DeviceInfo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property FlashControlV71() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("FlashControlV71", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Grapes_Barcode_Printing() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Grapes_Barcode_Printing", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property GrapesBarcode() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("GrapesBarcode", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property SelreFen() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SelreFen", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property SolviLorPrinting() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SolviLorPrinting", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property GTkitchenPrintConfig() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("GTkitchenPrintConfig", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Interop_Scripting() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Interop_Scripting", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Interop_WIA() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Interop_WIA", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Max_Backup_Devices() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Max_Backup_Devices", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Max_Backup_Service() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Max_Backup_Service", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property MaxCon() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxCon", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property MaxLogViewer() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxLogViewer", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property maxmail() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("maxmail", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property MaxMaintainDatabase() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxMaintainDatabase", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property RenriMex() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RenriMex", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property MaxSecurity() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxSecurity", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property MaxTP() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MaxTP", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Microsoft_Office_Interop_Excel() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Microsoft_Office_Interop_Excel", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Microsoft_ReportViewer_Common() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Microsoft_ReportViewer_Common", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Microsoft_ReportViewer_WinForms() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Microsoft_ReportViewer_WinForms", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property Newtonsoft_Json() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Newtonsoft_Json", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property ShockwaveFlashObjects() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("ShockwaveFlashObjects", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property stdole() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("stdole", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property syslic() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("syslic", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property System_Net_Http_Extensions() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("System_Net_Http_Extensions", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property System_Net_Http_Primitives() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("System_Net_Http_Primitives", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property VoIPSDK() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("VoIPSDK", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property zxing() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("zxing", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend Shared ReadOnly Property zxing_presentation() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("zxing_presentation", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
    End Class
End Namespace
