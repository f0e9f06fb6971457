Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class CheckHandlerTests

    ''' <summary>
    ''' A bare Application with no add-in loaded, so CheckHandler is called directly and no ItemSend
    ''' handler runs.
    ''' </summary>
    Private ReadOnly host As New Outlook.Application

    Public Sub New()
        PrepareTest()
    End Sub

    <Fact>
    Public Sub CheckMailColoursRecipientsBySafePatternAndKeepsReplyRecipientsApart()
        Settings.CheckRecipients.Add("@example\.com$")
        Dim mail As Outlook.MailItem = NewMail(host, "Report", "Hello")
        mail.Recipients.Add(New Outlook.Recipient With {.Type = 1, .Name = "Alice", .Address = "alice@example.com"})
        mail.Recipients.Add(New Outlook.Recipient With {.Type = 2, .Name = "Bob", .Address = "bob@example.com.org"})
        mail.ReplyRecipients.Add(New Outlook.Recipient With {.Type = 1, .Name = "Desk", .Address = "desk@example.com"})
        mail.SendUsingAccount = New Outlook.Account With {.DisplayName = "Work"}

        Dim result As CheckResult = New CheckHandler().CheckMail(mail)

        ' Types "1" and "2" read back as TO and CC, and recipients keep the order they were added
        ' in.
        Assert.Equal({"TO Alice alice@example.com Black", "CC Bob bob@example.com.org Red"}, _
                     result.RecipientInfos.Cast(Of RecipientInfo)().Select(Function(r) String.Join(" ", r.Type, r.Name, r.Address, r.Color.Name)))
        ' The reply recipient appears only in its own list, not among the recipients above.
        Assert.Equal({"desk@example.com"}, result.ReplyRecipientInfos.Cast(Of RecipientInfo)().Select(Function(r) r.Address))
        Assert.Equal("Work", result.UsingAccountName)
        ' A red recipient alone does not set HasCheckError.
        Assert.False(result.HasCheckError)
    End Sub

    <Fact>
    Public Sub CheckMailFlagsBlankSubjectBodyWordAndMissingAttachment()
        Settings.CheckBodyWords.Add("secret")
        Settings.CheckAtattchmentWords.Add("attached")
        ' A blank subject, a listed body word and an attachment word with no attachment, so all
        ' three errors are expected.
        Dim mail As Outlook.MailItem = NewMail(host, "   ", "The secret plan is attached.")

        Dim result As CheckResult = New CheckHandler().CheckMail(mail)

        Assert.True(result.HasSubjectError)
        Assert.True(result.HasBodyError)
        Assert.True(result.HasAttachmentError)
        Assert.True(result.HasCheckError)

        ' An attachment answers the attachment word; the other checks are then passed too.
        mail.Subject = "Plan"
        mail.Body = "The plan is attached."
        mail.Attachments.Add("plan.pdf")
        result = New CheckHandler().CheckMail(mail)

        ' With "secret" gone and an attachment added, no error is left.
        Assert.False(result.HasSubjectError Or result.HasBodyError Or result.HasAttachmentError)
        Assert.False(result.HasCheckError)
    End Sub

    <Fact>
    Public Sub GetDeferredDeliveryTimeIsNowDeferredOrTheMailsOwn()
        Dim handler As New CheckHandler
        Dim mail As Outlook.MailItem = NewMail(host, "Report", "Hello")
        ' The mail's own time, returned only when neither immediate sending nor deferral applies.
        mail.DeferredDeliveryTime = #1/2/2030 10:00:00 AM#
        Settings.UseDeferredDelivery = True
        Settings.DeferredDeliveryTime = 5

        ' Immediate sending gives now, and deferral gives now plus 5 minutes; each window allows
        ' five seconds for the call.
        Assert.InRange(handler.GetDeferredDeliveryTime(mail, True), Now.AddSeconds(-5), Now)
        Assert.InRange(handler.GetDeferredDeliveryTime(mail, False), Now.AddMinutes(5).AddSeconds(-5), Now.AddMinutes(5))

        Settings.UseDeferredDelivery = False
        Assert.Equal(#1/2/2030 10:00:00 AM#, handler.GetDeferredDeliveryTime(mail, False))
    End Sub

    <Fact>
    Public Sub RecipientInfoMapsNumericTypesAndKeepsTheTypeForOthers()
        Dim info As RecipientInfo = NewRecipientInfo("3", "Dave", "dave@example.net", Color.Red)
        ' Type "3" reads as BCC.
        Assert.Equal("BCC", info.Type)

        info.SetType(0)
        Assert.Equal("Originator", info.Type)

        ' A number outside the known types, 7, reads as Originator, as 0 does.
        info.SetType(7)
        Assert.Equal("Originator", info.Type)
    End Sub

End Class
