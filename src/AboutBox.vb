''' <summary>
''' Version box of the settings dialog's help menu; it shows what the assembly says of itself.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Me.Text = My.Application.Info.Title
        LabelTitle.Text = My.Application.Info.Title
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
        TextBoxDescription.Text = My.Application.Info.Description

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

End Class
