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
                    resourceMan = New Global.System.Resources.ResourceManager("SelreFen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Databaselogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Databaselogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loading() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
