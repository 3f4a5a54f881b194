' Exposes images embedded in the assembly as typed, read-only properties that the rest of the
' program reads by name. Every image property goes through the shared ResourceManager property.
' That property creates one manager for the "SPM.Resources" resource set on first use, keeps it in
' a module field, and then asks it for a single key under the culture held in the second field.
' The culture field starts as Nothing, so lookups follow the thread's current UI culture until
' something assigns Culture; from then on, every later lookup in the module uses the assigned
' culture. No call order is required, because the manager builds itself on demand and each
' property returns what the manager yields for its key, cast to the declared drawing type.
Imports System

Namespace My.Resources

    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Holds the single manager once it has been created and stays Nothing until the first read
        ''' of ResourceManager. Every getter reads through that property rather than this field, so
        ''' the lazy creation is never skipped.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Shared by every getter as the culture argument to GetObject. While it is Nothing, the
        ''' resource manager resolves lookups against the calling thread's CurrentUICulture.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Tests for the uncreated state by reference only, so the manager is built on the
                ' first read and the same instance is handed back on every later read.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the manifest name of the embedded resources, which
                    ' is formed from the root namespace and the resources file name. If the two
                    ' drift apart, construction still succeeds, but the first GetObject call
                    ' throws MissingManifestResourceException. Passing this module's own assembly
                    ' binds lookups to the assembly that carries the images.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SPM.Resources", GetType(Resources).Assembly)
                    ' The field is assigned only after the constructor has returned, so it never
                    ' exposes a partly built manager.
                    resourceMan = temp
                End If
                ' The manager caches the resource sets it loads for each culture, so repeated
                ' property reads do not reopen the embedded data every time.
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Returns the culture last assigned, or Nothing if none was assigned; in that
                ' case, lookups follow the thread culture.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' Changes lookups for the whole module, affecting every caller and every later
                ' property read, not only the code that sets it. Assigning Nothing brings back the
                ' thread-culture behaviour.
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' Every property below follows the same pattern: ask the manager for one literal key under
        ''' resourceCulture, then cast the result. The key here begins with an underscore and is
        ''' passed as written, so renaming this property does not rename the entry it reads.
        ''' </summary>
        Friend ReadOnly Property _new() As System.Drawing.Bitmap
            Get
                ' GetObject returns Nothing when the key is found neither in the requested culture
                ' nor in its fallbacks. The cast below passes Nothing through unchanged, so a
                ' missing image reaches the caller as Nothing rather than as an exception.
                Dim obj As Object = ResourceManager.GetObject("_new", resourceCulture)
                ' A CType from Object to a class type performs a runtime type check. If the stored
                ' entry is not a Bitmap, this line throws InvalidCastException instead of
                ' returning a value.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The manager compares keys case-sensitively unless IgnoreCase is set, and nothing in this
        ''' module sets it. The entry must therefore carry exactly this spelling and case.
        ''' </summary>
        Friend ReadOnly Property accounting_mail_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("accounting_mail_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The key is a bare word with no numeric suffix, unlike most entries here; it is still
        ''' looked up exactly as written.
        ''' </summary>
        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_redo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_redo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The key and the property spell this word the same way. Correcting the spelling in only
        ''' one place (the property name, the key string, or the resources file) would make
        ''' GetObject return Nothing here.
        ''' </summary>
        Friend ReadOnly Property atribute_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("atribute_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' As with the entry above, this spelling must match the resources file character for
        ''' character for the lookup to find anything.
        ''' </summary>
        Friend ReadOnly Property avalabity_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("avalabity_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bank_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bank_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bank_transaction_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bank_transaction_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property black_list_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("black_list_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The entries starting with bomb_ that follow are separate keys. Each getter fetches its
        ''' own entry, and none of them is derived from another at run time.
        ''' </summary>
        Friend ReadOnly Property bomb_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bomb_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bomb_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bomb_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The key contains a double underscore, and the property name repeats it unchanged, so
        ''' both must keep it for the lookup to succeed.
        ''' </summary>
        Friend ReadOnly Property bomb_small__copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bomb_small__copy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bomb_very_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bomb_very_small", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calendar_year_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar_year_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camera_128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera_128", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camera_add_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera_add_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' This entry and the cancel entry above are two distinct keys. Nothing here links them, so
        ''' replacing one image in the resources file leaves the other as it was.
        ''' </summary>
        Friend ReadOnly Property cancel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_2_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("close_2_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property coinstack_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("coinstack_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property costs_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("costs_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property credit_cards_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("credit_cards_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_1_zoom_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("database_1_zoom_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The key ends in "481" and names an entry of its own, distinct from database_1_zoom_48
        ''' above; the trailing digit is part of the literal key and is not computed.
        ''' </summary>
        Friend ReadOnly Property database_1_zoom_481() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("database_1_zoom_481", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The key contains parentheses and a space, which a Visual Basic identifier cannot hold,
        ''' so the property name swaps each of them for an underscore. For example,
        ''' "diagnostic_48(Annual analysis)" becomes diagnostic_48_Annual_analysis_: "(" becomes
        ''' "_", the space becomes "_", and the closing ")" leaves the trailing "_". A text search
        ''' for the key will not find this property.
        ''' </summary>
        Friend ReadOnly Property diagnostic_48_Annual_analysis_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diagnostic_48(Annual analysis)", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disk", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The key starts with a capital letter and is matched with case, so an entry stored as
        ''' lowercase "down" would not be found.
        ''' </summary>
        Friend ReadOnly Property Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The trailing underscore here belongs to the key itself, not to a substitution, since the
        ''' key string and the property name are identical.
        ''' </summary>
        Friend ReadOnly Property DROPSHIP_games_16_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DROPSHIP_games_16_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ecblogo_new_EN_4c() As System.Drawing.Bitmap
            Get
                ' The key contains a hyphen, which the property name replaces with an underscore,
                ' so the property name and the key text differ at that one character.
                Dim obj As Object = ResourceManager.GetObject("ecblogo-new_EN_4c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property electrical_engineer_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("electrical_engineer_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property excclient_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("excclient_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                ' Capitalized key; case-sensitive matching means the entry must keep its leading
                ' capital.
                Dim obj As Object = ResourceManager.GetObject("Excel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exclamation_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("exclamation_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property execute_config_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("execute_config_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property files_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("files_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filter_data_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filter_data_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_blue() As System.Drawing.Bitmap
            Get
                ' The entries starting with flag_ are independent keys with no parameterised
                ' lookup. Adding another one means adding another property with its own literal
                ' key.
                Dim obj As Object = ResourceManager.GetObject("flag_blue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_green", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_orange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_pink() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_pink", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_purple() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_purple", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_red", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_square_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_square_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flag_yellow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_down_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_down_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gear_1_back_128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gear_1_back_128", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gear_1_back_1281() As System.Drawing.Bitmap
            Get
                ' This key ends in "1281" and is separate from gear_1_back_128 above. Each getter
                ' reads only its own entry.
                Dim obj As Object = ResourceManager.GetObject("gear_1_back_1281", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gear_2_back_128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gear_2_back_128", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gear_2_write_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gear_2_write_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property guard_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("guard_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property guard_64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("guard_64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property house_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("house_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property house_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("house_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property internet_close_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("internet_close_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property inventory_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inventory_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property inventory_category_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inventory_category_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property keys_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("keys_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' This is the only property in the module typed as Icon; every other property returns a
        ''' Bitmap. The entry must therefore be stored as an icon, because a bitmap stored under
        ''' this key would make the cast below throw InvalidCastException.
        ''' </summary>
        Friend ReadOnly Property kit_48() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("kit_48", resourceCulture)
                ' CType to Icon applies the same runtime check as the Bitmap casts, and a missing
                ' entry still comes back as Nothing.
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property LEAD_TIME_PERF_time_frame_48_() As System.Drawing.Bitmap
            Get
                ' The key holds three spaces and a pair of parentheses, and each of these becomes
                ' an underscore in the property name. For example, "LEAD TIME PERF(time_frame_48)"
                ' becomes LEAD_TIME_PERF_time_frame_48_, where the spaces become single
                ' underscores, "(" becomes one underscore, and ")" becomes the final one.
                Dim obj As Object = ResourceManager.GetObject("LEAD TIME PERF(time_frame_48)", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lego_piece_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lego_piece_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lightning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightning", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lightningAOG() As System.Drawing.Bitmap
            Get
                ' This is a separate key from "lightning" above, not a variant derived from it;
                ' the two getters share nothing but the manager and the culture.
                Dim obj As Object = ResourceManager.GetObject("lightningAOG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property line_chart_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("line_chart_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property list_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("list_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property list_config_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("list_config_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property list_config_481() As System.Drawing.Bitmap
            Get
                ' The final "1" is part of the literal key, and this entry is distinct from
                ' list_config_48.
                Dim obj As Object = ResourceManager.GetObject("list_config_481", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property list_next_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("list_next_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_AMS_256() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_AMS_256", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loop_config_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("loop_config_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property machine_operator_72() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("machine_operator_72", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property magnifier_zoom_in() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("magnifier_zoom_in", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property objects_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("objects_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property offer_1_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offer_1_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ok_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("open", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("open_list", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_safetybox_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("open_safetybox_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property operator_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("operator_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property order_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("order_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property paperclip_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("paperclip_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PN_VIEW() As System.Drawing.Bitmap
            Get
                ' Uppercase key with an underscore, matched exactly as written.
                Dim obj As Object = ResourceManager.GetObject("PN_VIEW", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property policeman_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("policeman_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recepcionist_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("recepcionist_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh_big() As System.Drawing.Bitmap
            Get
                ' This key and the next one differ only after the underscore, and each getter
                ' reads its own entry.
                Dim obj As Object = ResourceManager.GetObject("Refresh_big", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Refresh_small", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property report_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ro_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ro_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rrq_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rrq_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property salesman_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("salesman_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property schedule_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("schedule_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send_box_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("send_box_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shuflle_48() As System.Drawing.Bitmap
            Get
                ' The key and the property carry the same spelling, and both must keep it for the
                ' lookup to find the entry.
                Dim obj As Object = ResourceManager.GetObject("shuflle_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sign_euro_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sign_euro_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property square_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("square_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property star_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("star_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property taxes_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("taxes_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property teachers_day_1_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("teachers_day_1_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property teachers_day_2_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("teachers_day_2_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property technology_64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("technology_64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property trophy_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("trophy_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Up() As System.Drawing.Bitmap
            Get
                ' Capitalized key, case-sensitive like the other keys that begin with a capital.
                Dim obj As Object = ResourceManager.GetObject("Up", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wap_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wap_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property web_mail_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("web_mail_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property weight_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("weight_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wihtdrawal_128() As System.Drawing.Bitmap
            Get
                ' The spelling of the key matches the property name, so the resources file must
                ' use this exact spelling.
                Dim obj As Object = ResourceManager.GetObject("wihtdrawal_128", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property write_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("write_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom_16() As System.Drawing.Bitmap
            Get
                ' The module keeps no per-image cache of its own, so each read of this property
                ' calls GetObject again. A caller that needs the image repeatedly can hold on to
                ' the returned reference.
                Dim obj As Object = ResourceManager.GetObject("zoom_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom_48() As System.Drawing.Bitmap
            Get
                ' This is the last of the Bitmap getters. Like the rest, it depends only on the
                ' shared manager and resourceCulture, so a change to Culture also changes what
                ' this property returns on its next read.
                Dim obj As Object = ResourceManager.GetObject("zoom_48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
