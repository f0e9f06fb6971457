''' <summary>
''' Collects the outcome of a mail check: three independent error flags for subject, body and
''' attachment, two lists of recipient details, and the name of the account used. Callers fill it
''' through the Set and Add methods and read it back through the read-only properties. HasCheckError
''' combines the three flags into one verdict. Recipient and account data are stored as given, with
''' no checks of their own.
''' </summary>
Public Class CheckResult

    Private _hasSubjectError As Boolean
    Private _hasBodyError As Boolean
    Private _hasAttachmentError As Boolean
    ''' <summary>
    ''' Both lists start empty, not Nothing, so the Add methods work on a fresh instance without any
    ''' prior Set call.
    ''' </summary>
    Private _recipientInfos As New ArrayList()
    Private _replyRecipientInfos As New ArrayList()
    Private _usingAccountName As String

    Public ReadOnly Property HasSubjectError() As Boolean
        Get
            Return _hasSubjectError
        End Get
    End Property

    Public Sub SetSubjectError(ByVal isError As Boolean)
        _hasSubjectError = isError
    End Sub

    Public ReadOnly Property HasBodyError() As Boolean
        Get
            Return _hasBodyError
        End Get
    End Property

    Public Sub SetBodyError(ByVal isError As Boolean)
        _hasBodyError = isError
    End Sub

    Public ReadOnly Property HasAttachmentError() As Boolean
        Get
            Return _hasAttachmentError
        End Get
    End Property

    Public Sub SetAttachmentError(ByVal isError As Boolean)
        _hasAttachmentError = isError
    End Sub

    Public ReadOnly Property HasCheckError() As Boolean
        Get
            ' True when any flag is set; for example, only a body error still yields True.
            Return (HasAttachmentError Or _
                   HasSubjectError Or _
                   HasBodyError)
        End Get
    End Property

    Public Sub AddRecipientInfo(ByVal recipient As RecipientInfo)
        _recipientInfos.Add(recipient)
    End Sub

    Public Sub AddReplyRecipientInfo(ByVal recipient As RecipientInfo)
        _replyRecipientInfos.Add(recipient)
    End Sub

    ''' <summary>
    ''' Returns the stored list itself, so a caller's changes to it alter this result.
    ''' </summary>
    Public ReadOnly Property RecipientInfos() As ArrayList
        Get
            Return _recipientInfos
        End Get
    End Property

    ''' <summary>
    ''' Replaces the list reference, so later AddRecipientInfo calls go into the passed list.
    ''' </summary>
    Public Sub SetRecipientInfos(ByVal recipientInfos As ArrayList)
        _recipientInfos = recipientInfos
    End Sub

    Public ReadOnly Property ReplyRecipientInfos() As ArrayList
        Get
            Return _replyRecipientInfos
        End Get
    End Property

    Public Sub SetReplyRecipientInfos(ByVal recipientInfos As ArrayList)
        _replyRecipientInfos = recipientInfos
    End Sub

    Public ReadOnly Property UsingAccountName() As String
        Get
            Return _usingAccountName
        End Get
    End Property

    Public Sub SetUsingAccountName(ByVal usingAccountName As String)
        _usingAccountName = usingAccountName
    End Sub

    ''' <summary>
    ''' Because this shadows rather than overrides, only calls through a CheckResult-typed reference
    ''' reach it. It reports the three flags only.
    ''' </summary>
    Public Shadows Function ToString() As String
        Dim result As String = ""

        result &= "hasSubjectError = " & _hasSubjectError.ToString() & " "
        result &= "hasBodyError = " & _hasBodyError.ToString() & " "
        result &= "hsaAttachmentError = " & _hasAttachmentError.ToString()

        Return result
    End Function

End Class
