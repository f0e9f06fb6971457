Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class AddInTests

    Private ReadOnly host As Outlook.Application = OutlookWithAddIn
    Private ReadOnly outbox As Outlook.MAPIFolder = host.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)

    Public Sub New()
        PrepareTest()
    End Sub

    ' Sends the mail and answers the check dialog with the button.
    Private Shared Sub SendAnswering(ByVal mail As Outlook.MailItem, ByVal button As Func(Of CheckRecipientsDialog, Button))
        Using New ModalAnswers(("CheckRecipientsDialog", Sub(f) button(CType(f, CheckRecipientsDialog)).PerformClick()))
            mail.Send()
        End Using
    End Sub

    <Fact>
    Public Sub StartupAddsTheConfigButtonThatOpensTheSettings()
        Dim button As Microsoft.Office.Core.CommandBarButton = host.ActiveExplorer.CommandBars("Standard").Controls.Single()

        Using New ModalAnswers(("ConfigDialog", Sub(f) CType(f, ConfigDialog).Cancel_Button.PerformClick()))
            button.Execute()
        End Using
    End Sub

    <Fact>
    Public Sub SendIsCancelledDeferredOrImmediateAndOtherItemsPassUnchecked()
        Settings.UseDeferredDelivery = True
        Settings.DeferredDeliveryTime = 5

        Dim cancelled As Outlook.MailItem = NewMail(host, "Cancelled", "Hello")
        SendAnswering(cancelled, Function(dialog) dialog.Cancel_Button)
        Assert.DoesNotContain(cancelled, outbox.Items)

        Dim deferred As Outlook.MailItem = NewMail(host, "Deferred", "Hello")
        SendAnswering(deferred, Function(dialog) dialog.Send_Button)
        Assert.Contains(deferred, outbox.Items)
        Assert.InRange(deferred.DeferredDeliveryTime, Now.AddMinutes(5).AddSeconds(-10), Now.AddMinutes(5))

        Dim immediate As Outlook.MailItem = NewMail(host, "Immediate", "Hello")
        SendAnswering(immediate, Function(dialog) dialog.ImmediatelySend_Button)
        Assert.Contains(immediate, outbox.Items)
        Assert.InRange(immediate.DeferredDeliveryTime, Now.AddSeconds(-10), Now)

        ' No check dialog opens for an item that is not a mail.
        Using New ModalAnswers()
            Assert.False(host.OnItemSend(New Object))
        End Using
    End Sub

    ' Runs the message loop until the condition holds, at most the given seconds.
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    <Fact>
    Public Sub DeliveryNoticeShowsReopensTheMailAndClosesWhenTheMailMoves()
        Settings.UseDeferredDelivery = True
        Settings.DeferredDeliveryTime = 1
        Settings.NotifyBeforeMailSend = True

        ' Notices are told apart by the mails' creation times, to the second.
        Dim first As Outlook.MailItem = NewMail(host, "First notice", "Hello")
        SendAnswering(first, Function(dialog) dialog.Send_Button)
        ' Sent again, the mail gets a new notice in place of its first one.
        SendAnswering(first, Function(dialog) dialog.Send_Button)
        WaitFor(Function() Now.Second <> first.CreationTime.Second, 2)
        Dim second As Outlook.MailItem = NewMail(host, "Second notice", "Hello")
        SendAnswering(second, Function(dialog) dialog.Send_Button)

        ' Each notice shows itself 30 seconds before its mail's delivery.
        Dim notices As Func(Of NotifyForm()) = Function() Application.OpenForms.OfType(Of NotifyForm)().ToArray()
        Assert.Empty(notices())
        WaitFor(Function() notices().Length = 2, 45)
        Assert.InRange(first.DeferredDeliveryTime - Now, TimeSpan.FromSeconds(27), TimeSpan.FromSeconds(31))
        Assert.Equal({"First notice", "Second notice"}, notices().Select(Function(notice) notice.LabelSubject.Text))

        ' A meeting or task request in the Outbox is passed over.
        outbox.Items.Add(New Object)
        notices()(0).ReCheck_Button.PerformClick()
        outbox.Items.RemoveAt(outbox.Items.Count - 1)
        Assert.True(first.Displayed)
        Assert.False(second.Displayed)

        Dim secondNotice As NotifyForm = notices().Single()
        second.Move(host.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderSentMail))
        Assert.True(secondNotice.IsDisposed)
        Assert.Empty(notices())

        ' A notice with less than 30 seconds left shows itself on its first tick.
        Dim late As New NotifyForm
        late.SetNotifyInfo(Now, "Late notice", Now.AddSeconds(20))
        WaitFor(Function() late.Visible, 3)
        Assert.True(late.Visible)
        late.DeleteMail()
    End Sub

End Class
