'------------------------------------------------------------------------------
' Strongly typed access to My/Resources/Resources.resx (the images the designers name).
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCode(),
     Global.System.Runtime.CompilerServices.CompilerGenerated(),
     Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Max_Backup_Devices.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property llogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("llogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sqlserverLOGO() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sqlserverLOGO"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
