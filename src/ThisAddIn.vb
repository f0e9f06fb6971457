' Hooks Outlook's send step so that each outgoing mail is saved, checked by CheckHandler and shown
' in CheckRecipientsDialog, whose answer decides whether the send is cancelled and what
' DeferredDeliveryTime the mail gets. When a mail is accepted and notices are enabled, a
' NotifyForm is kept in notifyForms under the mail's creation time formatted to the second. That
' same key ties the form back to its mail when the form raises ReCheck or Ignore, or when the mail
' leaves the outbox. Startup must run first: it sets the trace switch, carries settings forward,
' adds the toolbar button and binds the outbox that the later handlers read and listen to.
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Core

Public Partial Class ThisAddIn

    ''' <summary>
    ''' Held in a field rather than a local so the button, and the Click handler attached to it in
    ''' AddConfigButton, stay reachable after that method returns.
    ''' </summary>
    Private configButton As CommandBarButton
    ''' <summary>
    ''' Keyed Collection of pending notices whose key is GetDateTimeFormat of the mail's
    ''' CreationTime, so every lookup must build its key through that same function to match; items
    ''' come back typed as Object.
    ''' </summary>
    Private notifyForms As New Collection

    ''' <summary>
    ''' The order of steps here matters: the switch level is set before any level check below, and
    ''' the outbox is bound at the end so its BeforeItemMove handler and the ReCheck search have a
    ''' folder to use.
    ''' </summary>
    Private Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup

        ' イベント開始
        ' 出力
        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        ' Program and Method only feed the log text, giving messages such as
        ' "ThisAddIn.ThisAddIn_Startup end".
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        ' イベント開始時だけTraceSource.Switch.Levelを強制設定する
        ' 設定ファイル未生成問題考慮
        If My.Settings.Debug Then
            My.Application.Log.TraceSource.Switch.Level = SourceLevels.All
        Else
            My.Application.Log.TraceSource.Switch.Level = SourceLevels.Off
        End If

        ' Writes the OS, Outlook and add-in versions so a log records the environment it came
        ' from.
        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            ' PC情報を出力 OS
            My.Application.Log.WriteEntry(My.Computer.Info.OSFullName & " " & My.Computer.Info.OSVersion, TraceEventType.Information)
            ' PC情報を出力 Outlook version
            My.Application.Log.WriteEntry(Application.Name & " " & Application.Version, TraceEventType.Information)
            ' アプリバージョンを出力
            My.Application.Log.WriteEntry(My.Application.Info.AssemblyName & _
                                          " version " & My.Application.Info.Version.ToString, TraceEventType.Information)
        End If

        ' 設定の引き継ぎ
        If My.Settings.UpdateRequired = True Then
            ' Upgrade is the standard My.Settings call that carries saved values forward; the flag
            ' is cleared and saved straight away so later starts skip this and do not overwrite
            ' newer values.
            My.Settings.Upgrade()
            My.Settings.UpdateRequired = False
            My.Settings.Save()
        End If

        ' 以下初期処理

        ' コマンドバーにボタンを追加
        AddConfigButton()

        ' 送信トレイアイテムの取得
        outbox = Application.Session.GetDefaultFolder(OlDefaultFolders.olFolderOutbox)

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end", TraceEventType.Information)
        End If

    End Sub

    ''' <summary>
    ''' Only logs the end of the run.
    ''' </summary>
    Private Sub ThisAddIn_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
        ' シャットダウン時の処理

        ' イベント開始
        ' 出力
        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end", TraceEventType.Information)
        End If

    End Sub

    ' コマンドバーに設定ボタンを追加する
    Private Sub AddConfigButton()

        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        ' Needs an explorer window at startup and a command bar named "Standard"; without either,
        ' this line throws and the rest of Startup does not run.
        Dim commandBar As CommandBar = Application.ActiveExplorer.CommandBars("Standard")

        configButton = commandBar.Controls.Add(MsoControlType.msoControlButton)
        configButton.Caption = My.Application.Info.Title
        ' msoButtonCaption shows the caption text only, here the assembly title, with no icon.
        configButton.Style = MsoButtonStyle.msoButtonCaption
        configButton.Tag = My.Application.Info.AssemblyName
        ' Attached in code because configButton is not declared WithEvents.
        AddHandler configButton.Click, AddressOf ConfigButton_Click

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ' コマンドバーのボタンがクリックされたとき
    Private Sub ConfigButton_Click(ByVal buttonControl As CommandBarButton, ByRef Cancel As Boolean)

        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        ' Using disposes the modal dialog once ShowDialog returns, whatever button closed it.
        Using configForm As New ConfigDialog
            configForm.ShowDialog()
        End Using

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ' メールの送信ボタンが押されたとき
    Private Sub Application_ItemSend(ByVal Item As Object, ByRef Cancel As Boolean) Handles Application.ItemSend

        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        ' Only MailItem sends are checked; any other item passes through with Cancel left as
        ' Outlook passed it in.
        If TypeOf Item Is Microsoft.Office.Interop.Outlook.MailItem Then

            Dim Mail As Microsoft.Office.Interop.Outlook.MailItem = CType(Item, Microsoft.Office.Interop.Outlook.MailItem)

            ' 遅延設定時に開いているインスペクターが更新されないので、アイテムのセーブを行う
            Mail.Save()

            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " MailItem was saved. Mail creationTime = " & GetDateTimeFormat(Mail.CreationTime), _
                                                   TraceEventType.Information)
            End If

            ' A new dialog and handler are created for every send, so no check state carries over
            ' between mails.
            Dim CheckRecipientsDialog As New CheckRecipientsDialog
            Dim CheckResult As CheckResult
            Dim CheckHandler As New CheckHandler

            ' チェック結果を取得
            CheckResult = CheckHandler.CheckMail(Mail)

            ' フォームにチェック結果を渡す
            CheckRecipientsDialog.SetCheckResult(CheckResult)

            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " MailItem was checked.", TraceEventType.Information)
            End If

            ' チェックフォーム起動
            CheckRecipientsDialog.ShowDialog()

            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " CheckRecipientsDialog was shown.", _
                                                   TraceEventType.Verbose)
            End If

            ' チェックフォームの結果
            If CheckRecipientsDialog.DialogResult = System.Windows.Forms.DialogResult.OK Then
                ' OK together with isSendCancel False is the only path that sets a delivery time
                ' and may create a notice; isImmediatelySend goes to GetDeferredDeliveryTime and
                ' also suppresses the notice below.
                If CheckRecipientsDialog.isSendCancel = False Then
                    ' 第二引数にTrue/False入れる
                    ' 遅延設定
                    Mail.DeferredDeliveryTime = CheckHandler.GetDeferredDeliveryTime(Mail, CheckRecipientsDialog.isImmediatelySend)

                    If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                        My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " MailItem set DeferredDeliveryTime = " & GetDateTimeFormat(Mail.DeferredDeliveryTime), _
                                                           TraceEventType.Verbose)
                    End If

                    ' 確認フォームの表示設定がONで、かつ「すぐに送信する」が押された場合は表示しない
                    If My.Settings.NotifyBeforeMailSend And _
                        CheckRecipientsDialog.isImmediatelySend = False Then

                        ' The notice receives the creation time; ReCheck and Ignore hand back a
                        ' DateTime, from which the handlers rebuild the collection key.
                        Dim NotifyForm As New NotifyForm
                        NotifyForm.SetNotifyInfo(Mail.CreationTime, _
                                                  Mail.Subject, _
                                                  Mail.DeferredDeliveryTime)

                        ' Both handlers are bound to this add-in so they can remove the notice
                        ' from notifyForms.
                        AddHandler NotifyForm.ReCheck, AddressOf notify_ReCheck
                        AddHandler NotifyForm.Ignore, AddressOf notify_Ignore

                        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " NotifyForm was created.", _
                                                               TraceEventType.Verbose)
                        End If

                        ' The key is the creation time to the whole second. Collection.Add throws
                        ' if a form with the same key is already held, so that notice (of the same
                        ' mail sent again) is closed and replaced first; only one notice per
                        ' creation-time second can be kept.
                        If notifyForms.Contains(GetDateTimeFormat(Mail.CreationTime)) Then
                            notifyForms.Item(GetDateTimeFormat(Mail.CreationTime)).DeleteMail()
                            notifyForms.Remove(GetDateTimeFormat(Mail.CreationTime))
                        End If
                        notifyForms.Add(NotifyForm, GetDateTimeFormat(Mail.CreationTime))

                        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " NotifyForms count = " & notifyForms.Count, _
                                                               TraceEventType.Verbose)
                        End If

                    End If

                End If
            Else
                ' Any result other than OK copies isSendCancel into Cancel, so closing the dialog
                ' without OK still lets the mail go unless that flag is True.
                Cancel = CheckRecipientsDialog.isSendCancel
            End If

            CheckResult = Nothing
            CheckHandler = Nothing
            ' Disposed explicitly because the dialog was not created in a Using block.
            CheckRecipientsDialog.Dispose()
        End If

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end. Cancel = " & Cancel.ToString, _
                                               TraceEventType.Information)
        End If

    End Sub

    ' 再チェックが押されたとき
    Private Sub notify_ReCheck(ByVal creationTime As DateTime)

        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        ' Collection.Remove throws when the key is absent, so this relies on the notice still
        ' being held under the same second.
        notifyForms.Remove(GetDateTimeFormat(creationTime))

        ' 送信トレイ内のメールを探し、作成時間が等しい場合インスペクターを表示する
        For Each Item As Object In outbox.Items
            ' This compares the full DateTime rather than the string key, so every outbox mail
            ' with exactly this creation time is opened. Items that are not mails (meeting or
            ' task requests) are passed over.
            Dim Mail As MailItem = TryCast(Item, MailItem)
            If Mail IsNot Nothing AndAlso Mail.CreationTime = creationTime Then
                Mail.Display()
            End If
        Next

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end. NotifyForms count = " & notifyForms.Count, _
                                               TraceEventType.Verbose)
        End If

    End Sub

    ' 無視が押されたとき
    Private Sub notify_Ignore(ByVal creationTime As DateTime)

        ' Ignore only drops the notice from the collection; the mail stays in the outbox with the
        ' delivery time already set.
        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        notifyForms.Remove(GetDateTimeFormat(creationTime))

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end. NotifyForms count = " & notifyForms.Count, _
                                               TraceEventType.Verbose)
        End If

    End Sub

    ' 送信トレイからアイテムが移動される時
    Private Sub outbox_BeforeItemMove(ByVal Item As Object, _
                                       ByVal MoveTo As Microsoft.Office.Interop.Outlook.MAPIFolder, _
                                       ByRef Cancel As Boolean) Handles outbox.BeforeItemMove

        Dim Program As System.Type = System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType
        Dim Method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod

        ' Runs whenever an outbox item is about to be moved; a held notice for that mail is told
        ' to delete, disposed and removed, so the notice cannot outlive the mail it refers to.
        If TypeOf Item Is Microsoft.Office.Interop.Outlook.MailItem Then

            Dim Mail As Microsoft.Office.Interop.Outlook.MailItem = CType(Item, Microsoft.Office.Interop.Outlook.MailItem)

            If notifyForms.Contains(GetDateTimeFormat(Mail.CreationTime)) Then
                ' Assigning the Object returned by Item to a NotifyForm variable needs late
                ' binding, so this line only compiles with Option Strict off.
                Dim NotifyForm As NotifyForm = notifyForms.Item(GetDateTimeFormat(Mail.CreationTime))
                NotifyForm.DeleteMail()
                NotifyForm.Dispose()
                notifyForms.Remove(GetDateTimeFormat(Mail.CreationTime))

                If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                    My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end. NotifyForms count = " & notifyForms.Count, _
                                                       TraceEventType.Verbose)
                End If
            End If

        End If

        ' Logs on every move, whether or not a notice was found.
        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(Program.Name & "." & Method.Name & " end. NotifyForms count = " & notifyForms.Count, _
                                               TraceEventType.Verbose)
        End If

    End Sub

    ' DateTimeから任意の形式のStringを作る
    Private Function GetDateTimeFormat(ByVal target As DateTime) As String
        ' Drops fractions of a second, so 14:03:09.750 and 14:03:09.200 on the same day give the
        ' same key; in a custom format, "/" and ":" become the current culture's separators, which
        ' only matters if keys are compared across cultures.
        Return target.ToString("yyyy/MM/dd HH:mm:ss")
    End Function

    ''' <summary>
    ''' WithEvents is what lets Handles outbox.BeforeItemMove bind; the handler starts receiving
    ''' events when Startup assigns the folder.
    ''' </summary>
    Private WithEvents outbox As Microsoft.Office.Interop.Outlook.Folder

End Class
