' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), which only Outlook itself
' provides. Mails, folders and the send event live in memory so that the add-in can run here.
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderOutbox
        olFolderSentMail
    End Enum

    Public Enum OlMailRecipientType
        olOriginator = 0
        olTo = 1
        olCC = 2
        olBCC = 3
    End Enum

    Public Enum OlItemType
        olMailItem
    End Enum

    Public Class Application
        Public Event ItemSend(ByVal Item As Object, ByRef Cancel As Boolean)

        Private ReadOnly _session As New [NameSpace]
        Private ReadOnly _explorer As New Explorer

        Public ReadOnly Property Name() As String
            Get
                Return "Outlook"
            End Get
        End Property

        Public ReadOnly Property Version() As String
            Get
                Return "12.0"
            End Get
        End Property

        Public ReadOnly Property Session() As [NameSpace]
            Get
                Return _session
            End Get
        End Property

        Public Function ActiveExplorer() As Explorer
            Return _explorer
        End Function

        ' Only mail items are made here.
        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            Return New MailItem(Me)
        End Function

        ' Raises ItemSend as a send does and tells whether a handler cancelled it.
        Friend Function OnItemSend(ByVal Item As Object) As Boolean
            Dim cancel As Boolean = False
            RaiseEvent ItemSend(Item, cancel)
            Return cancel
        End Function
    End Class

    Public Class [NameSpace]
        Private ReadOnly _folders As New Dictionary(Of OlDefaultFolders, MAPIFolder)

        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            If Not _folders.ContainsKey(FolderType) Then
                _folders.Add(FolderType, New Folder)
            End If
            Return _folders(FolderType)
        End Function
    End Class

    Public Class MAPIFolder
        Public Event BeforeItemMove(ByVal Item As Object, ByVal MoveTo As MAPIFolder, ByRef Cancel As Boolean)

        Private ReadOnly _items As New List(Of Object)

        Public ReadOnly Property Items() As List(Of Object)
            Get
                Return _items
            End Get
        End Property

        ' Raises BeforeItemMove and tells whether a handler cancelled the move.
        Friend Function OnBeforeItemMove(ByVal Item As Object, ByVal MoveTo As MAPIFolder) As Boolean
            Dim cancel As Boolean = False
            RaiseEvent BeforeItemMove(Item, MoveTo, cancel)
            Return cancel
        End Function
    End Class

    Public Class Folder
        Inherits MAPIFolder
    End Class

    Public Class MailItem
        Private ReadOnly _application As Application
        Private ReadOnly _creationTime As Date = Now
        Private ReadOnly _recipients As New List(Of Recipient)
        Private ReadOnly _replyRecipients As New List(Of Recipient)
        Private ReadOnly _attachments As New List(Of String)
        Private _folder As MAPIFolder
        Private _displayed As Boolean

        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property SendUsingAccount As Account
        ' Outlook's value for a mail with no deferred delivery.
        Public Property DeferredDeliveryTime As Date = #1/1/4501#

        Friend Sub New(ByVal application As Application)
            _application = application
        End Sub

        Public ReadOnly Property CreationTime() As Date
            Get
                Return _creationTime
            End Get
        End Property

        Public ReadOnly Property Recipients() As List(Of Recipient)
            Get
                Return _recipients
            End Get
        End Property

        Public ReadOnly Property ReplyRecipients() As List(Of Recipient)
            Get
                Return _replyRecipients
            End Get
        End Property

        ' The attachments' file names.
        Public ReadOnly Property Attachments() As List(Of String)
            Get
                Return _attachments
            End Get
        End Property

        ' Whether Display opened the mail.
        Public ReadOnly Property Displayed() As Boolean
            Get
                Return _displayed
            End Get
        End Property

        ' The mail lives in memory, so there is nothing to write.
        Public Sub Save()
        End Sub

        ' There is no inspector window here: the opened mail is shown as a console line.
        Public Sub Display()
            _displayed = True
            Console.WriteLine("Opened: " & Subject)
        End Sub

        ' A send that no ItemSend handler cancels puts the mail into the Outbox.
        Public Sub Send()
            If Not _application.OnItemSend(Me) Then
                _folder = _application.Session.GetDefaultFolder(OlDefaultFolders.olFolderOutbox)
                _folder.Items.Add(Me)
            End If
        End Sub

        Public Function Move(ByVal DestFldr As MAPIFolder) As Object
            If _folder IsNot Nothing Then
                If _folder.OnBeforeItemMove(Me, DestFldr) Then
                    Return Me
                End If
                _folder.Items.Remove(Me)
            End If
            _folder = DestFldr
            _folder.Items.Add(Me)
            Return Me
        End Function
    End Class

    Public Class Recipient
        ' An OlMailRecipientType value.
        Public Property Type As Integer
        Public Property Name As String
        Public Property Address As String
    End Class

    Public Class Account
        Public Property DisplayName As String
    End Class

    Public Class Explorer
        Private ReadOnly _commandBars As New Microsoft.Office.Core.CommandBars

        Public ReadOnly Property CommandBars() As Microsoft.Office.Core.CommandBars
            Get
                Return _commandBars
            End Get
        End Property
    End Class

    Public Class Inspector
    End Class

End Namespace
