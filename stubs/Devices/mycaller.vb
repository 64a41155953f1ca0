' STAND-IN: replacement for the wrapper of the USB caller-ID box (AD101Device.dll, a Windows
' driver that can't be had here). It offers the members the POS screen calls. No box is attached
' to this machine, so Init reports the box as not connected, and no number ever arrives.
Namespace Global
    Public Class mycaller
        Public Event GetNo(ByVal number As String)
        Public Event Connected(ByVal connected As Boolean)
        Public Event Status(ByVal text As String)

        Private Shared _window As IntPtr = IntPtr.Zero

        ''' <summary>Opens the box for the given window: none is attached, so it stays disconnected.</summary>
        Public Sub Init(ByVal hwnd As IntPtr)
            _window = hwnd
            RaiseEvent Status("No caller-ID device found")
            RaiseEvent Connected(False)
        End Sub

        ''' <summary>Window message from the box's driver; no driver runs here, so none carries a line event.</summary>
        Public Sub OnDeviceMsg(ByVal wParam As IntPtr, ByVal lParam As IntPtr)
        End Sub

        ''' <summary>Releases the box.</summary>
        Public Shared Sub AD101_FreeDevice()
            _window = IntPtr.Zero
        End Sub
    End Class
End Namespace
