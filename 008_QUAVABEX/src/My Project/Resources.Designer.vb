' Placeholder images: every name below is the same blank image (ico101 a blank icon), since the
' program ships no image files.
Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Oadbook.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property a1_addtomypb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_addtomypb", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_calendar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_calendar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_deletecontact() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_deletecontact", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_dial() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_dial", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_editcontact() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_editcontact", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_map() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_map", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_marketing() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_marketing", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_newcontact() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_newcontact", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_newusecontact() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_newusecontact", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_options() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_options", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_pasteaddress() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_pasteaddress", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_print() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_print", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_review() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_review", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_sendemail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_sendemail", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_switchscreen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_switchscreen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_today() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_today", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_touchscreen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_touchscreen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_wp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_wp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_zipcode() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_zipcode", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a1_zipdistance() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a1_zipdistance", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_check() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_check", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_checkall() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_checkall", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_fastsearchoff() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_fastsearchoff", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_fastsearchon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_fastsearchon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_foldershide() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_foldershide", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_foldersshow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_foldersshow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_groupcommon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_groupcommon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_mergeall() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_mergeall", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_removecommon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_removecommon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_savecat() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_savecat", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_searchlike() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_searchlike", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_srview() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_srview", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_uncheck() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_uncheck", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property a2_undo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a2_undo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_categories() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_categories", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_datasheet() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_datasheet", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_folders() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_folders", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_mailinglists() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_mailinglists", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_marketingfolders() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_marketingfolders", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_newaction() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_newaction", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_pasteaddress() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_pasteaddress", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_print() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_print", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_sendemail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_sendemail", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property d_sendemail2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("d_sendemail2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property datepicker() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("datepicker", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property edit_close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property edit_find() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_find", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property em_campaign() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("em_campaign", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property em_editdoc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("em_editdoc", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property em_email() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("em_email", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property em_sendemail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("em_sendemail", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property em_stats() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("em_stats", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property em_website() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("em_website", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ico101() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("ico101", resourceCulture), System.Drawing.Icon)
            End Get
        End Property
        Friend ReadOnly Property m_percent() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("m_percent", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property m_rotate() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("m_rotate", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property m_select() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("m_select", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property m_selectgroup() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("m_selectgroup", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property m_total() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("m_total", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property m_values() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("m_values", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property mm_alert() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mm_alert", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property mm_options() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mm_options", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property mmimport() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mmimport", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property oamobile() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("oamobile", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_Close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_Close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_Delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_Edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_Edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_New() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_New", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_NewCopy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_NewCopy", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_OK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_OK", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_Preview() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_Preview", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_Undelete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_Undelete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_clearsr() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_clearsr", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_group() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_group", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_owner() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_owner", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_properties() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_properties", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_refresh", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_sendemail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_sendemail", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_showinactive() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_showinactive", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property s_viewall() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("s_viewall", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property t_campaignsnapshot() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("t_campaignsnapshot", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property t_improveopenemail() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("t_improveopenemail", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property t_improvepositiveresponse() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("t_improvepositiveresponse", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property t_improvereferral() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("t_improvereferral", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property textsize7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("textsize7", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property toolbar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
