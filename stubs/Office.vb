' Stand-in for Office's command bars (Microsoft.Office.Core), which only Office itself provides.
' A bar holds buttons, and Execute clicks one as a user does.
Namespace Microsoft.Office.Core

    Public Enum MsoControlType
        msoControlButton
    End Enum

    Public Enum MsoButtonStyle
        msoButtonCaption
    End Enum

    Public Class CommandBars
        Private ReadOnly _bars As New Dictionary(Of String, CommandBar)

        Default Public ReadOnly Property Item(ByVal Index As String) As CommandBar
            Get
                If Not _bars.ContainsKey(Index) Then
                    _bars.Add(Index, New CommandBar)
                End If
                Return _bars(Index)
            End Get
        End Property
    End Class

    Public Class CommandBar
        Private ReadOnly _controls As New CommandBarControls

        Public ReadOnly Property Controls() As CommandBarControls
            Get
                Return _controls
            End Get
        End Property
    End Class

    Public Class CommandBarControls
        Inherits List(Of CommandBarButton)

        ' Only buttons are made here.
        Public Overloads Function Add(ByVal Type As MsoControlType) As CommandBarButton
            Dim button As New CommandBarButton
            MyBase.Add(button)
            Return button
        End Function
    End Class

    Public Class CommandBarButton
        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Public Property Caption As String
        Public Property Style As MsoButtonStyle
        Public Property Tag As String

        ' Raises Click as a user's click on the button does.
        Public Sub Execute()
            Dim cancelDefault As Boolean = False
            RaiseEvent Click(Me, cancelDefault)
        End Sub
    End Class

End Namespace
