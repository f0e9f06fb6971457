Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop.Outlook

''' <summary>
''' Checks a mail before it is sent and works out when it is delivered.
''' </summary>
Public Class CheckHandler

    ' メールをチェックし、結果を返す
    Public Function CheckMail(ByVal Mail As MailItem) As CheckResult

        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        Dim CheckResult As New CheckResult

        ' Recipients and reply recipients go to separate lists, each entry built and coloured by
        ' GetRecipientInfo.
        For Each Recipient As Recipient In Mail.Recipients
            CheckResult.AddRecipientInfo(GetRecipientInfo(Recipient))
        Next

        For Each Recipient As Recipient In Mail.ReplyRecipients
            CheckResult.AddReplyRecipientInfo(GetRecipientInfo(Recipient))
        Next

        ' Trim makes a subject of only spaces, such as "   ", an error as well as an empty one.
        CheckResult.SetSubjectError(Trim(Mail.Subject) = "")
        ' Any listed word anywhere in the body sets the body error; an empty word list never does.
        CheckResult.SetBodyError(ContainsWord(Mail.Body, My.Settings.CheckBodyWords))
        ' 添付ファイルに触れているのに添付がない
        CheckResult.SetAttachmentError(ContainsWord(Mail.Body, My.Settings.CheckAtattchmentWords) And _
                                       Mail.Attachments.Count = 0)

        ' Without a sending account, the account name is left unset.
        If Mail.SendUsingAccount IsNot Nothing Then
            CheckResult.SetUsingAccountName(Mail.SendUsingAccount.DisplayName)
        End If

        ' Logs only when the trace switch lets everything through.
        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end. " & CheckResult.ToString, _
                                               TraceEventType.Verbose)
        End If

        Return CheckResult

    End Function

    ' 配信時刻を決める
    Public Function GetDeferredDeliveryTime(ByVal Mail As MailItem, ByVal isImmediatelySend As Boolean) As Date

        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        Dim DeferredDeliveryTime As Date

        ' Immediate sending wins over the deferral setting; with deferral on, a setting of 5 at
        ' 10:00 gives 10:05.
        If isImmediatelySend Then
            DeferredDeliveryTime = Now
        ElseIf My.Settings.UseDeferredDelivery Then
            DeferredDeliveryTime = Now.AddMinutes(My.Settings.DeferredDeliveryTime)
        Else
            ' Without deferral the mail keeps the time it already has.
            DeferredDeliveryTime = Mail.DeferredDeliveryTime
        End If

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end. isImmediatelySend = " & isImmediatelySend.ToString, _
                                               TraceEventType.Verbose)
        End If

        Return DeferredDeliveryTime

    End Function

    ' 宛先情報を作る。安全リストのどれかに合うアドレスは黒、それ以外は赤
    Private Function GetRecipientInfo(ByVal Recipient As Recipient) As RecipientInfo

        Dim RecipientInfo As New RecipientInfo
        Dim RecipientColor As Color = Color.Red

        ' Each safe list entry is a regular expression, as the check dialog's safe list treats it.
        For Each safeMailAddress As String In My.Settings.CheckRecipients
            If Regex.IsMatch(Recipient.Address, safeMailAddress) Then
                RecipientColor = Color.Black
            End If
        Next

        ' The type goes on as its number in text, for example "1" for To.
        RecipientInfo.SetRecipientInfo(CStr(Recipient.Type), Recipient.Name, Recipient.Address, RecipientColor)
        Return RecipientInfo

    End Function

    ' 本文にリストの語が含まれるか
    Private Function ContainsWord(ByVal Body As String, ByVal Words As System.Collections.Specialized.StringCollection) As Boolean

        ' Stops at the first word found; an empty word in the list matches every non-empty body,
        ' as InStr finds an empty string at position 1.
        For Each Word As String In Words
            If InStr(Body, Word) > 0 Then
                Return True
            End If
        Next
        Return False

    End Function

End Class
