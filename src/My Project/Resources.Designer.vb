Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CheckRecipientsAddIn2007.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property LabelNull() As String
            Get
                Return ResourceManager.GetString("LabelNull")
            End Get
        End Property

        Friend ReadOnly Property LabelCountDown() As String
            Get
                Return ResourceManager.GetString("LabelCountDown")
            End Get
        End Property

        Friend ReadOnly Property LinkAmazonAffiliate() As String
            Get
                Return ResourceManager.GetString("LinkAmazonAffiliate")
            End Get
        End Property

        Friend ReadOnly Property MessageAddSafeList() As String
            Get
                Return ResourceManager.GetString("MessageAddSafeList")
            End Get
        End Property

        Friend ReadOnly Property MessageItemAlreadyAdded() As String
            Get
                Return ResourceManager.GetString("MessageItemAlreadyAdded")
            End Get
        End Property

        Friend ReadOnly Property MessageItemDelete() As String
            Get
                Return ResourceManager.GetString("MessageItemDelete")
            End Get
        End Property

        Friend ReadOnly Property MessageOverwriteConfig() As String
            Get
                Return ResourceManager.GetString("MessageOverwriteConfig")
            End Get
        End Property

        Friend ReadOnly Property MessageExceptionOldConfigLoad() As String
            Get
                Return ResourceManager.GetString("MessageExceptionOldConfigLoad")
            End Get
        End Property

        Friend ReadOnly Property TitleImportOldConfig() As String
            Get
                Return ResourceManager.GetString("TitleImportOldConfig")
            End Get
        End Property

        Friend ReadOnly Property TitleExportConfig() As String
            Get
                Return ResourceManager.GetString("TitleExportConfig")
            End Get
        End Property

        Friend ReadOnly Property TitleImportConfig() As String
            Get
                Return ResourceManager.GetString("TitleImportConfig")
            End Get
        End Property

        Friend ReadOnly Property TagAddCheckBodyWord() As String
            Get
                Return ResourceManager.GetString("TagAddCheckBodyWord")
            End Get
        End Property

        Friend ReadOnly Property TagEditCheckBodyWord() As String
            Get
                Return ResourceManager.GetString("TagEditCheckBodyWord")
            End Get
        End Property

        Friend ReadOnly Property TagDeleteCheckBodyWord() As String
            Get
                Return ResourceManager.GetString("TagDeleteCheckBodyWord")
            End Get
        End Property

        Friend ReadOnly Property TagAddCheckAttachmentWord() As String
            Get
                Return ResourceManager.GetString("TagAddCheckAttachmentWord")
            End Get
        End Property

        Friend ReadOnly Property TagEditCheckAttachmentWord() As String
            Get
                Return ResourceManager.GetString("TagEditCheckAttachmentWord")
            End Get
        End Property

        Friend ReadOnly Property TagDeleteCheckAttachmentWord() As String
            Get
                Return ResourceManager.GetString("TagDeleteCheckAttachmentWord")
            End Get
        End Property

        Friend ReadOnly Property TagAddSafeRecipient() As String
            Get
                Return ResourceManager.GetString("TagAddSafeRecipient")
            End Get
        End Property

        Friend ReadOnly Property TagEditSafeRecipient() As String
            Get
                Return ResourceManager.GetString("TagEditSafeRecipient")
            End Get
        End Property

        Friend ReadOnly Property TagDeleteSafeRecipient() As String
            Get
                Return ResourceManager.GetString("TagDeleteSafeRecipient")
            End Get
        End Property
    End Module
End Namespace
