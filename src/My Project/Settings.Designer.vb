Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Debug() As Boolean
            Get
                Return CType(Me("Debug"), Boolean)
            End Get
            Set
                Me("Debug") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpdateRequired() As Boolean
            Get
                Return CType(Me("UpdateRequired"), Boolean)
            End Get
            Set
                Me("UpdateRequired") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseDeferredDelivery() As Boolean
            Get
                Return CType(Me("UseDeferredDelivery"), Boolean)
            End Get
            Set
                Me("UseDeferredDelivery") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property DeferredDeliveryTime() As Decimal
            Get
                Return CType(Me("DeferredDeliveryTime"), Decimal)
            End Get
            Set
                Me("DeferredDeliveryTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NotifyBeforeMailSend() As Boolean
            Get
                Return CType(Me("NotifyBeforeMailSend"), Boolean)
            End Get
            Set
                Me("NotifyBeforeMailSend") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<ArrayOfString />")>  _
        Public Property CheckBodyWords() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("CheckBodyWords"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("CheckBodyWords") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<ArrayOfString />")>  _
        Public Property CheckAtattchmentWords() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("CheckAtattchmentWords"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("CheckAtattchmentWords") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<ArrayOfString />")>  _
        Public Property CheckRecipients() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("CheckRecipients"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("CheckRecipients") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.CheckRecipientsAddIn2007.My.MySettings
            Get
                Return Global.CheckRecipientsAddIn2007.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
