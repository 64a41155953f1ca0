' The project's default resources (Resources.resx): button and background images, blank
' placeholders under the names the forms use; and tables_res, the table pictures of the floor plan.
Namespace My.Resources
    ''' <summary>
    ''' Callers can write My.Resources.add without naming the module. Because the module is Friend,
    ''' its members are visible only to this assembly and to the test assembly granted access
    ''' through InternalsVisibleTo.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        ''' <summary>
        ''' Stays Nothing until ResourceManager is first read, and is then reused by every property
        ''' of this module.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager
        ''' <summary>
        ''' Nothing by default, and then every lookup below uses the thread's CurrentUICulture. A
        ''' value set through Culture affects all properties of this module but not tables_res,
        ''' which has no culture of its own.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo
        ''' <summary>
        ''' Builds the manager on the first read and returns the same one afterwards. The base name
        ''' "MelriLio.Resources" must match the embedded resources of this assembly; otherwise the
        ''' first lookup throws MissingManifestResourceException instead of returning an image.
        ''' </summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("MelriLio.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property
        ''' <summary>
        ''' Changing Culture affects only lookups made after the change. Objects already returned by
        ''' the properties keep what they were loaded with.
        ''' </summary>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        ''' <summary>
        ''' Each image property below follows this pattern. It passes its key string and
        ''' resourceCulture to GetObject and casts the result. A key with no entry gives Nothing, so
        ''' the caller gets Nothing rather than an exception. An entry that is not a Bitmap makes
        ''' CType throw InvalidCastException. Keys are matched with case, because the manager keeps
        ''' its default IgnoreCase of False.
        ''' </summary>
        Friend ReadOnly Property Circle_Green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circle_Green", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The five Circle_ keys differ only in their last word. Adding another needs both an entry
        ''' in Resources.resx and a property here with the same key string.
        ''' </summary>
        Friend ReadOnly Property Circle_Grey() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circle_Grey", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Circle_Orange() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circle_Orange", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Circle_Red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circle_Red", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Circle_Yellow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circle_Yellow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The key "Deliver_GRN" must match the resx entry exactly, capitals included, or this
        ''' returns Nothing.
        ''' </summary>
        Friend ReadOnly Property Deliver_GRN() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Deliver_GRN", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Effect1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Effect1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Effect2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Effect2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Cast to Byte() rather than Bitmap, so the entry comes back as its raw stored bytes. If
        ''' the entry were stored as any other type, this cast would throw.
        ''' </summary>
        Friend ReadOnly Property Grapes_Menu_Items() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Grapes_Menu_Items", resourceCulture), Byte())
            End Get
        End Property
        Friend ReadOnly Property MaxLogoPNG() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MaxLogoPNG", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Save_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' This and Grapes_Menu_Items are the only two properties in the module that return Byte();
        ''' every other property returns a Bitmap.
        ''' </summary>
        Friend ReadOnly Property SetupGrapesPrintingService() As Byte()
            Get
                Return CType(ResourceManager.GetObject("SetupGrapesPrintingService", resourceCulture), Byte())
            End Get
        End Property
        ''' <summary>
        ''' The triple underscore is part of the key. Changing the property name alone leaves the
        ''' lookup working but breaks callers, while changing only the string breaks the lookup.
        ''' </summary>
        Friend ReadOnly Property SolviLor_Logo_Shap___Text_Background() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SolviLor_Logo_Shap___Text_Background", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' From here the keys start with lowercase letters. They are still exact, case-sensitive
        ''' matches, so "accept" and "Accept" would be two different entries.
        ''' </summary>
        Friend ReadOnly Property accept() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("accept", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' accept16 is its own entry, separate from accept. Lookups match the whole key, never a
        ''' prefix of it.
        ''' </summary>
        Friend ReadOnly Property accept16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("accept16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property add_record() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add_record", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property addmore() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addmore", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property agree32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("agree32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property alias32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("alias32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property android_logo2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("android_logo2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property attention() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("attention", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property backoffice() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("backoffice", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Read with resourceCulture like the rest, so a Culture set on this module applies here as
        ''' well.
        ''' </summary>
        Friend ReadOnly Property barcodeimg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("barcodeimg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property big_icon_store_epos() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("big_icon_store_epos", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property buttoneff75x60() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buttoneff75x60", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property calleridoff_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calleridoff_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property calleridon_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calleridon_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property clear_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The key keeps the spelling "clear_copmonents". Correcting it in the string without
        ''' renaming the resx entry makes this return Nothing.
        ''' </summary>
        Friend ReadOnly Property clear_copmonents() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear_copmonents", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property customer_history() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("customer_history", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property delete16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property delete32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property delete_record() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete_record", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property dollar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dollar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property edit32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The key is "exit_1" exactly. Callers that expect an image must handle Nothing if the
        ''' entry is ever removed.
        ''' </summary>
        Friend ReadOnly Property exit_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exit_1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property filefind() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("filefind", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property find16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property find_record() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find_record", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property groupbottun() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("groupbottun", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_Send_to_Printer_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_Send_to_Printer_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_binoculars_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_binoculars_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_broom_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_broom_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_call_list_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_call_list_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The key repeats the property name character for character, double underscores included.
        ''' Both must be renamed together, along with the resx entry, to keep the lookup and its
        ''' callers working.
        ''' </summary>
        Friend ReadOnly Property icons8_cancel_48__3_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_cancel_48__3_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_cash_in_hand_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_cash_in_hand_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_cut_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_cut_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_delete_document_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_delete_document_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_delete_file_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_delete_file_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_denied_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_denied_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_drop_down_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_drop_down_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_edit_file_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_edit_file_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_find_user_male_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_find_user_male_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_first_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_first_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_import_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_import_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_join_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_join_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_keyboard_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_keyboard_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_last_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_last_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_merge_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_merge_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_minimize_window_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_minimize_window_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_next_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_next_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_noneprint_96() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_noneprint_96", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_phone_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_phone_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' icons8_plus_28 and icons8_plus_32 are two separate entries; neither is derived from the
        ''' other.
        ''' </summary>
        Friend ReadOnly Property icons8_plus_28() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_plus_28", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_plus_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_plus_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_previous_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_previous_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Like icons8_cancel_48__3_, the underscores in "icons8_print_32__1_" belong to the key
        ''' and must stay as written.
        ''' </summary>
        Friend ReadOnly Property icons8_print_32__1_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_print_32__1_", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_print_96() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_print_96", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_purchase_order_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_purchase_order_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_right_arrow_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_right_arrow_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_right_button_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_right_button_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_save_as_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_save_as_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_search_property_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_search_property_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_split_vertical_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_split_vertical_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_toggle_off_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_toggle_off_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_toggle_on_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_toggle_on_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property icons8_transfer_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_transfer_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The key "import" is lowercase, while the property icons8_import_32 uses a different key.
        ''' The two are unrelated lookups.
        ''' </summary>
        Friend ReadOnly Property import() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("import", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property light() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("light", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property llogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("llogo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property load_document16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("load_document16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property loginuser() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loginuser", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property moneybag32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("moneybag32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property nextpagebutton() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nextpagebutton", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The object_ keys are individual names, not a numbered series read in a loop. Each is
        ''' fetched only through its own property.
        ''' </summary>
        Friend ReadOnly Property object_06() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("object_06", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property object_07() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("object_07", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property object_08() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("object_08", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property object_09() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("object_09", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property object_10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("object_10", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property object_13() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("object_13", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property post_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("post_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property print32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property save_record() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_record", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property sendmail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sendmail", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property thermal__printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("thermal__printer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property toolstrip_background() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolstrip_background", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' This is the last property of the module. A new resx entry is reachable through
        ''' My.Resources only once a property with its exact key is added to this module.
        ''' </summary>
        Friend ReadOnly Property yast_systemprotocol() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yast_systemprotocol", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module

    ''' <summary>
    ''' tables_res has its own manager over "MelriLio.tables_res", independent of the Resources
    ''' module and its Culture. It exposes no named properties, so callers fetch pictures by key
    ''' through ResourceManager.GetObject, where a wrong key gives Nothing. With no culture passed,
    ''' the lookup uses the thread's CurrentUICulture.
    ''' </summary>
    Friend Class tables_res
        ''' <summary>
        ''' Shared, so every use of tables_res goes through one manager. It is Nothing until
        ''' ResourceManager is first read.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Built on first use like the module's manager. The base name must match the
                ' embedded tables_res resources, or the first lookup throws
                ' MissingManifestResourceException.
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("MelriLio.tables_res", GetType(tables_res).Assembly)
                Return resourceMan
            End Get
        End Property
    End Class
End Namespace
