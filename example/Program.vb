' Plays Outlook's part for the add-in, with the stand-in host in stubs/: it loads ThisAddIn through
' IOfficeEntryPoint, then clicks the add-in's button (config) or sends one mail and delivers the
' Outbox (send MAILFILE), and shuts the add-in down.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.VisualStudio.Tools.Office
Imports Outlook = Microsoft.Office.Interop.Outlook

Module Program

    ''' <summary>
    ''' The one Application shared by Main, ReadMail and Send; the add-in is handed this instance,
    ''' and mails made by its CreateItem raise ItemSend on it when sent.
    ''' </summary>
    Private host As New Outlook.Application

    Function Main(ByVal args() As String) As Integer
        ' Only "config" alone, or "send" with one file name, is accepted; anything else, such as
        ' "send" alone, returns 2 before any add-in is created.
        If Not ((args.Length = 1 AndAlso args(0) = "config") OrElse (args.Length = 2 AndAlso args(0) = "send")) Then
            Console.Error.WriteLine("usage: Example.exe config | send MAILFILE")
            Return 2
        End If

        ' The start calls follow the entry point's order: Initialize hands over the host, then
        ' data bindings, then FinishInitialization, which in OutlookAddIn raises Startup; the
        ' click and the send below rely on a started add-in.
        Dim addIn As IOfficeEntryPoint = New CheckRecipientsAddIn2007.ThisAddIn
        addIn.Initialize(host)
        addIn.InitializeDataBindings()
        addIn.FinishInitialization()

        If args(0) = "config" Then
            ' Controls(0) throws when the bar has no button, so this needs startup to have added
            ' one.
            host.ActiveExplorer.CommandBars("Standard").Controls(0).Execute()
        Else
            Send(ReadMail(args(1)))
        End If

        addIn.OnShutdown()
        Return 0
    End Function

    ' Header lines, a blank line, then the body.
    Private Function ReadMail(ByVal path As String) As Outlook.MailItem
        Dim mail As Outlook.MailItem = CType(host.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
        Dim lines() As String = File.ReadAllLines(path)
        Dim i As Integer = 0

        ' Headers end at the first empty line or at the end of the file. A header line without ":"
        ' makes Substring(0, -1) throw; unknown names are skipped, and "Subject: Re: x" keeps "Re:
        ' x".
        Do While i < lines.Length AndAlso lines(i) <> ""
            Dim value As String = lines(i).Substring(lines(i).IndexOf(":") + 1).Trim()
            Select Case lines(i).Substring(0, lines(i).IndexOf(":"))
                Case "From"
                    mail.SendUsingAccount = New Outlook.Account With {.DisplayName = value}
                Case "To"
                    AddRecipients(mail.Recipients, value, Outlook.OlMailRecipientType.olTo)
                Case "Cc"
                    AddRecipients(mail.Recipients, value, Outlook.OlMailRecipientType.olCC)
                Case "Bcc"
                    AddRecipients(mail.Recipients, value, Outlook.OlMailRecipientType.olBCC)
                Case "Reply-To"
                    AddRecipients(mail.ReplyRecipients, value, Outlook.OlMailRecipientType.olTo)
                Case "Subject"
                    mail.Subject = value
                Case "Attachment"
                    mail.Attachments.Add(value)
            End Select
            i += 1
        Loop

        ' Skipping i + 1 lines drops the headers and the blank line; with no blank line the body
        ' is empty.
        mail.Body = String.Join(Environment.NewLine, lines.Skip(i + 1))
        Return mail
    End Function

    ' "Name <address>", several separated by ";".
    Private Sub AddRecipients(ByVal recipients As List(Of Outlook.Recipient), ByVal value As String, ByVal type As Outlook.OlMailRecipientType)
        ' For "Ann <a@x>; Bob <b@y>" this yields Ann with a@x and Bob with b@y once trimmed; an
        ' address without angle brackets is dropped.
        For Each m As Match In Regex.Matches(value, "([^;<]*)<([^>]*)>")
            recipients.Add(New Outlook.Recipient With {.Type = type, .Name = m.Groups(1).Value.Trim(), .Address = m.Groups(2).Value.Trim()})
        Next
    End Sub

    ' Sends the mail, then delivers the Outbox as Outlook does: each second, every mail whose
    ' deferred delivery time has come, or that has none, moves to Sent Items.
    Private Sub Send(ByVal mail As Outlook.MailItem)
        Dim outbox As Outlook.MAPIFolder = host.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)
        Dim sentItems As Outlook.MAPIFolder = host.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderSentMail)

        mail.Send()
        ' Send puts the mail in the Outbox only if no ItemSend handler cancelled it, so its
        ' absence means the send was cancelled.
        If Not outbox.Items.Contains(mail) Then
            Console.WriteLine("Send cancelled: " & mail.Subject)
            Return
        End If
        Console.WriteLine("In the Outbox: " & mail.Subject & ", deferred delivery time " & mail.DeferredDeliveryTime.ToString())

        ' A Windows Forms timer ticks only while this thread's message loop runs, which
        ' Application.Run starts below.
        Dim deliveryTimer As New System.Windows.Forms.Timer With {.Interval = 1000}
        AddHandler deliveryTimer.Tick,
            Sub()
                ' ToArray takes a snapshot of the Outbox because Move removes items from it inside
                ' the loop.
                For Each item As Outlook.MailItem In outbox.Items.ToArray()
                    ' A mail moves once it is due, or if it still holds the value a mail has
                    ' without deferral; a mail deferred five minutes waits about 300 ticks.
                    If item.DeferredDeliveryTime <= Now OrElse item.DeferredDeliveryTime = #1/1/4501# Then
                        item.Move(sentItems)
                        Console.WriteLine("Delivered: " & item.Subject)
                    End If
                Next
                ' Ending the loop once the Outbox is empty lets Run, and so Send, return.
                If outbox.Items.Count = 0 Then
                    System.Windows.Forms.Application.ExitThread()
                End If
            End Sub
        deliveryTimer.Start()
        System.Windows.Forms.Application.Run()
    End Sub

End Module
