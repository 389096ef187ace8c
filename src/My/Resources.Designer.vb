Option Strict On
Option Explicit On


Namespace My.Resources

    ''' <summary>
    ''' The program's own resources, read from the same file as LocalizedResources.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                Return Global.LocalizedResources.GetResourceManager()
            End Get
        End Property

        Friend ReadOnly Property Help_Message_AttachCheck() As String
            Get
                Return ResourceManager.GetString("Help_Message_AttachCheck", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property Help_Message_AttachCheck_Title() As String
            Get
                Return ResourceManager.GetString("Help_Message_AttachCheck_Title", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property Help_Message_RequiredFields() As String
            Get
                Return ResourceManager.GetString("Help_Message_RequiredFields", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property Help_Message_Subject() As String
            Get
                Return ResourceManager.GetString("Help_Message_Subject", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property MoreTransparancyOptions_FormCaption() As String
            Get
                Return ResourceManager.GetString("MoreTransparancyOptions_FormCaption", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property MoreTransparancyOptions_TransparentColor() As String
            Get
                Return ResourceManager.GetString("MoreTransparancyOptions_TransparentColor", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property MoreTransparancyOptions_UseWatermarkSliderTransparancy() As String
            Get
                Return ResourceManager.GetString("MoreTransparancyOptions_UseWatermarkSliderTransparancy", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property MoreTransparancyOptions_WatermarkImageTransparent() As String
            Get
                Return ResourceManager.GetString("MoreTransparancyOptions_WatermarkImageTransparent", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property Special_Offers_screen2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Special_Offers_screen2", Global.LocalizedResources.GetCulture()), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stringMsgBox_InputError() As String
            Get
                Return ResourceManager.GetString("stringMsgBox_InputError", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property stringMsgBox_StandardError() As String
            Get
                Return ResourceManager.GetString("stringMsgBox_StandardError", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property stringRegistry_KeyWatermark() As String
            Get
                Return ResourceManager.GetString("stringRegistry_KeyWatermark", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property stringRegistry_KeyWatermark_Email() As String
            Get
                Return ResourceManager.GetString("stringRegistry_KeyWatermark_Email", Global.LocalizedResources.GetCulture())
            End Get
        End Property

        Friend ReadOnly Property stringRegistry_KeyWatermark_SettingsText() As String
            Get
                Return ResourceManager.GetString("stringRegistry_KeyWatermark_SettingsText", Global.LocalizedResources.GetCulture())
            End Get
        End Property
    End Module
End Namespace
