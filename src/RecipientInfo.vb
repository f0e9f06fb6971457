''' <summary>
''' Holds one mail participant's role, display name, address and color. SetRecipientInfo fills all
''' four through the individual setters. The role arrives as a numeric code, and SetType maps 1, 2,
''' 3 and 0 to TO, CC, BCC and Originator. The properties are read-only, so values change only
''' through the Set methods.
''' </summary>
Public Class RecipientInfo
    Private _type As String
    Private _name As String
    Private _address As String
    Private _color As Drawing.Color
    Private Const TYPE_TO As String = "TO"                   ' To
    Private Const TYPE_CC As String = "CC"                   ' Cc
    Private Const TYPE_BCC As String = "BCC"                 ' Bcc
    Private Const TYPE_ORIGINATOR As String = "Originator"   ' メール送信者はリスト外

    Public Sub SetRecipientInfo(ByVal type As String, ByVal name As String, ByVal address As String, ByVal color As System.Drawing.Color)
        ' The type argument is a String but SetType takes an Integer, so the text is converted to
        ' a number before it is mapped.
        SetType(type)
        SetName(name)
        SetAddress(address)
        SetColor(color)
    End Sub

    Public ReadOnly Property Type() As String
        Get
            Return _type
        End Get
    End Property

    Public Sub SetType(ByVal type As Integer)
        ' A code outside 0 to 3 matches no case and leaves _type as it was, which is Nothing if it
        ' was never set.
        Select Case type
            Case 1
                _type = TYPE_TO
            Case 2
                _type = TYPE_CC
            Case 3
                _type = TYPE_BCC
            Case 0 '# メール送信者のタイプは0（Originator）
                _type = TYPE_ORIGINATOR
        End Select
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

    Public Sub SetName(ByVal name As String)
        _name = name
    End Sub

    Public ReadOnly Property Address() As String
        Get
            Return _address
        End Get
    End Property

    Public Sub SetAddress(ByVal address As String)
        _address = address
    End Sub

    Public ReadOnly Property Color() As System.Drawing.Color
        Get
            Return _color
        End Get
    End Property

    Public Sub SetColor(ByVal color As System.Drawing.Color)
        _color = color
    End Sub
End Class
