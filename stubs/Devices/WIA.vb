' STAND-IN: replacement for the WIA (Windows Image Acquisition) COM library that the image
' capture form uses for scanners, cameras and webcams. No such device is attached here: the
' device picker finds none, and acquiring an image fails as WIA does when no device answers.
Namespace Global.WIA
    Public Enum WiaDeviceType
        UnspecifiedDeviceType = 0
        ScannerDeviceType = 1
        CameraDeviceType = 2
        VideoDeviceType = 3
    End Enum
    Public Enum WiaImageIntent
        UnspecifiedIntent = 0
        ColorIntent = 1
        GrayscaleIntent = 2
        TextIntent = 4
    End Enum
    Public Enum WiaImageBias
        MinimizeSize = 65536
        MaximizeQuality = 131072
    End Enum

    Public Class [Property]
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class Device
        Public ReadOnly Property Properties As New System.Collections.Generic.List(Of [Property])
    End Class

    Public Class ImageFile
        Public Property FileExtension As String = ""
        Private ReadOnly _data As Byte() = New Byte() {}
        Public Sub SaveFile(ByVal path As String)
            System.IO.File.WriteAllBytes(path, _data)
        End Sub
    End Class

    <System.Runtime.InteropServices.ProgId("WIA.CommonDialog")>
    Public Class CommonDialog
        ''' <summary>No imaging device is attached: Nothing, or an error when cancelError is set.</summary>
        Public Function ShowSelectDevice(Optional ByVal deviceType As WiaDeviceType = WiaDeviceType.UnspecifiedDeviceType, Optional ByVal alwaysSelectDevice As Boolean = False, Optional ByVal cancelError As Boolean = False) As Device
            If cancelError Then Throw New InvalidOperationException("No WIA device of type " & deviceType.ToString() & " is available")
            Return Nothing
        End Function

        Public Function ShowAcquireImage(Optional ByVal deviceType As WiaDeviceType = WiaDeviceType.UnspecifiedDeviceType, Optional ByVal intent As WiaImageIntent = WiaImageIntent.UnspecifiedIntent, Optional ByVal bias As WiaImageBias = WiaImageBias.MaximizeQuality, Optional ByVal formatID As String = "", Optional ByVal alwaysSelectDevice As Boolean = False, Optional ByVal useCommonUI As Boolean = True, Optional ByVal cancelError As Boolean = False) As ImageFile
            Throw New InvalidOperationException("No WIA device of type " & deviceType.ToString() & " is available")
        End Function
    End Class
End Namespace
