''' <summary>
''' Edits one list entry of ConfigDialog. The caller sets Tag to the tag string, which is shown as
''' the title, and reads TextItemEdit when the dialog returns OK.
''' </summary>
Public Class ConfigEditDialog

    Private Sub ConfigEditDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Me.Text = CStr(Me.Tag)

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

End Class
