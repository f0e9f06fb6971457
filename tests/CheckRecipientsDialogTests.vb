''' <summary>
''' Drives CheckRecipientsDialog on its own, with no Outlook. Each test fills a CheckResult, shows
''' the dialog modally, and gives ModalAnswers a form name and an action for each modal form it
''' expects, in order, to read or click while that form is up. The assertions then read the grids
''' and labels, and the flags ThisAddIn reads once the dialog closes. The safe-list test reloads the
''' settings to see what the dialog saved.
''' </summary>
Public Class CheckRecipientsDialogTests

    Public Sub New()
        PrepareTest()
    End Sub

    <Fact>
    Public Sub ShowsEachRecipientAndTheWarningsOfTheCheckResult()
        Dim result As New CheckResult
        result.AddRecipientInfo(NewRecipientInfo("1", "Alice", "alice@example.com", Color.Black))
        result.AddRecipientInfo(NewRecipientInfo("2", "Bob", "bob@example.org", Color.Red))
        result.AddReplyRecipientInfo(NewRecipientInfo("1", "Desk", "desk@example.org", Color.Red))
        ' Subject and attachment errors are set but not the body error, so two of the three
        ' warnings should show.
        result.SetSubjectError(True)
        result.SetAttachmentError(True)
        result.SetUsingAccountName("Work")
        Dim visibleWarnings As String = Nothing

        Using dialog As New CheckRecipientsDialog
            dialog.SetCheckResult(result)
            Using New ModalAnswers(("CheckRecipientsDialog", Sub(f)
                                                                 ' Read while the dialog is still open, before Cancel
                                                                 ' closes it.
                                                                 visibleWarnings = String.Join(" ", {"LabelCheckSubject", "LabelCheckBody", "LabelCheckAttachment"}.Where(Function(name) f.Controls(name).Visible))
                                                                 dialog.Cancel_Button.PerformClick()
                                                             End Sub))
                dialog.ShowDialog()
            End Using

            ' The grids are read after the dialog closes but before End Using disposes it.
            Assert.Equal({"TO Alice alice@example.com Black", "CC Bob bob@example.org Red"}, RowTexts(dialog.DataGridViewRecipients))
            Assert.Equal({"TO Desk desk@example.org Red"}, RowTexts(dialog.DataGridViewReplyRecipients))
            Assert.Equal("Work", dialog.LabelUsingAccount.Text)
        End Using
        Assert.Equal("LabelCheckSubject LabelCheckAttachment", visibleWarnings)
    End Sub

    ' What ThisAddIn reads after the dialog closes, as "DialogResult isSendCancel isImmediatelySend".
    Private Function Answer(ByVal button As Func(Of CheckRecipientsDialog, Button)) As String
        Using dialog As New CheckRecipientsDialog
            dialog.SetCheckResult(New CheckResult)
            Using New ModalAnswers(("CheckRecipientsDialog", Sub(f) button(dialog).PerformClick()))
                dialog.ShowDialog()
            End Using
            ' Read after ShowDialog returns, as ThisAddIn would, so the flags show what the
            ' clicked button left set.
            Return String.Join(" ", dialog.DialogResult, dialog.isSendCancel, dialog.isImmediatelySend)
        End Using
    End Function

    <Fact>
    Public Sub SendSendImmediatelyAndCancelGiveWhatThisAddInReads()
        Using dialog As New CheckRecipientsDialog
            ' Checked before this test turns deferral on.
            Assert.False(dialog.ImmediatelySend_Button.Enabled)
        End Using

        Settings.UseDeferredDelivery = True
        Assert.Equal("OK False False", Answer(Function(dialog) dialog.Send_Button))
        Assert.Equal("OK False True", Answer(Function(dialog) dialog.ImmediatelySend_Button))
        Assert.Equal("Cancel True False", Answer(Function(dialog) dialog.Cancel_Button))
    End Sub

    <Fact>
    Public Sub AddToSafeListSavesANewAddressAndRefusesOneAnEntryMatches()
        ' Assigned as the settings dialog saves it: Mono writes a list that is changed in place only
        ' after such an assignment.
        Settings.CheckRecipients = New System.Collections.Specialized.StringCollection From {"@example\.com$"}
        Dim result As New CheckResult
        ' Bob is red, as no pattern matches example.org; Alice is black already.
        result.AddRecipientInfo(NewRecipientInfo("1", "Bob", "bob+news@example.org", Color.Red))
        result.AddRecipientInfo(NewRecipientInfo("1", "Alice", "alice@example.com", Color.Black))

        Using dialog As New CheckRecipientsDialog
            dialog.SetCheckResult(result)
            ' The right-click makes the clicked cell current before the menu opens.
            Dim addRow As Action(Of Integer) = Sub(row)
                                                   ' Column 2 is the address column, the third field of
                                                   ' each row text.
                                                   dialog.DataGridViewRecipients.CurrentCell = dialog.DataGridViewRecipients(2, row)
                                                   dialog.AddToSafeRecipientToolStripMenuItem.PerformClick()
                                               End Sub
            Dim closeMessage As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK
            ' Bob is added, then Alice is refused because a pattern already matches her, then Bob
            ' is refused because his own new pattern matches; each message box is closed with OK,
            ' and Send ends the dialog.
            Using New ModalAnswers(("CheckRecipientsDialog", Sub(f) addRow(0)), ("MessageBoxForm", closeMessage),
                                   ("CheckRecipientsDialog", Sub(f) addRow(1)), ("MessageBoxForm", closeMessage),
                                   ("CheckRecipientsDialog", Sub(f) addRow(0)), ("MessageBoxForm", closeMessage),
                                   ("CheckRecipientsDialog", Sub(f) dialog.Send_Button.PerformClick()))
                dialog.ShowDialog()
            End Using

            ' Bob turns black once his address is saved.
            Assert.Equal({"TO Bob bob+news@example.org Black", "TO Alice alice@example.com Black"}, RowTexts(dialog.DataGridViewRecipients))
        End Using
        ' The address is saved as a pattern for itself alone, which then refuses it a second time.
        Settings.Reload()
        ' Only two entries are left: the saved pattern escapes "+" and "." and is anchored at both
        ' ends, and the refused adds saved nothing.
        Assert.Equal({"@example\.com$", "^bob\+news@example\.org$"}, Settings.CheckRecipients.Cast(Of String)())
    End Sub

End Class
