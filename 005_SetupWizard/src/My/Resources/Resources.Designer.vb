'------------------------------------------------------------------------------
' Strongly typed access to My/Resources/Resources.resx: the images the wizard's designers name
' (blank placeholders) and the programs it installs by name (MelriLio, UNINSTALL).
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
                    resourceMan = New Global.System.Resources.ResourceManager("Setup_Wizard.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property loading() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property accounting() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("accounting"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MelriLio() As Byte()
            Get
                Return CType(ResourceManager.GetObject("MelriLio"), Byte())
            End Get
        End Property

        Friend ReadOnly Property UNINSTALL() As Byte()
            Get
                Return CType(ResourceManager.GetObject("UNINSTALL"), Byte())
            End Get
        End Property
    End Module
End Namespace
