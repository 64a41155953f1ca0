' STAND-IN: replacement for the Scripting COM library (FileSystemObject) that the image capture
' form uses to list the machine's drives; it reads them from System.IO.DriveInfo.
Namespace Global.Scripting
    Public Enum DriveTypeConst
        UnknownType = 0
        Removable = 1
        Fixed = 2
        Remote = 3
        CDRom = 4
        RamDisk = 5
    End Enum

    Public Class Drive
        Private ReadOnly _info As System.IO.DriveInfo
        Public Sub New(ByVal info As System.IO.DriveInfo)
            _info = info
        End Sub
        ''' <summary>The drive's root without a trailing separator ("C:" on Windows, "" for / here).</summary>
        Public ReadOnly Property Path As String
            Get
                Return _info.Name.TrimEnd("\"c, "/"c)
            End Get
        End Property
        Public ReadOnly Property IsReady As Boolean
            Get
                Return _info.IsReady
            End Get
        End Property
        Public ReadOnly Property DriveType As DriveTypeConst
            Get
                Select Case _info.DriveType
                    Case System.IO.DriveType.Removable : Return DriveTypeConst.Removable
                    Case System.IO.DriveType.Fixed : Return DriveTypeConst.Fixed
                    Case System.IO.DriveType.Network : Return DriveTypeConst.Remote
                    Case System.IO.DriveType.CDRom : Return DriveTypeConst.CDRom
                    Case System.IO.DriveType.Ram : Return DriveTypeConst.RamDisk
                    Case Else : Return DriveTypeConst.UnknownType
                End Select
            End Get
        End Property
    End Class

    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        ''' <summary>
        ''' This is a List indexed from 0, whereas the Scripting library's Drives collection is
        ''' keyed by drive letter. Each read builds a new list.
        ''' </summary>
        Public ReadOnly Property Drives As System.Collections.Generic.List(Of Drive)
            Get
                Return System.IO.DriveInfo.GetDrives().Select(Function(d) New Drive(d)).ToList()
            End Get
        End Property
    End Class
End Namespace
