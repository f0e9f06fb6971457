' Lets the user maintain three string lists (body words, attachment words and safe recipients)
' along with the deferred-delivery, notify and logging options kept in My.Settings. On Load the
' settings are copied into the controls. Edits then live only in the list boxes, check boxes and
' menu item until OK runs SaveConfig, which writes them back and calls My.Settings.Save; Cancel
' just closes. Shared handlers tell the three lists apart by the Tag strings that SetResources
' assigns, so SetResources has to run before any button or list is used. EnableControls is rerun
' after each change to keep the controls in step with the content, and menus import an older XML
' file or copy the whole user.config out or in.
Imports System.Configuration
Imports System.Xml
Imports System.IO

Public Class ConfigDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Each method captures its own MethodInfo so that the trace entry written at its end can
        ' name the type and method, for example "ConfigDialog.OK_Button_Click end".
        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        ' Settings are saved before the dialog closes, so a caller that sees DialogResult.OK can
        ' read the new values from My.Settings straight away.
        SaveConfig()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Also bound to CloseMenu. Nothing is written to My.Settings here, so every list or option
    ''' edit since Load is discarded. The exception is an import through ImportConfigMenu, which has
    ''' already replaced the file on disk.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click, CloseMenu.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    Private Sub VersionInfoMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionInfoMenu.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Using dlg As New AboutBox()
            dlg.ShowDialog()
        End Using

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Gives every control of one list a Tag string that names both the action and the list. The
    ''' shared Add, Edit and Delete handlers branch on that Tag alone, so the nine button tags and
    ''' the three list tags must stay distinct from each other.
    ''' </summary>
    Private Sub SetResources()

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        'タグ設定
        Add_Button1.Tag = My.Resources.TagAddCheckBodyWord
        Add_Button2.Tag = My.Resources.TagAddCheckAttachmentWord
        Add_Button3.Tag = My.Resources.TagAddSafeRecipient
        Edit_Button1.Tag = My.Resources.TagEditCheckBodyWord
        Edit_Button2.Tag = My.Resources.TagEditCheckAttachmentWord
        Edit_Button3.Tag = My.Resources.TagEditSafeRecipient
        Delete_Button1.Tag = My.Resources.TagDeleteCheckBodyWord
        Delete_Button2.Tag = My.Resources.TagDeleteCheckAttachmentWord
        Delete_Button3.Tag = My.Resources.TagDeleteSafeRecipient
        ' The lists carry the Edit tags, so a double-click on a list goes through
        ' Edit_Button_Click exactly as the matching Edit button would.
        ListCheckBodyWord.Tag = My.Resources.TagEditCheckBodyWord
        ListCheckAttachmentWord.Tag = My.Resources.TagEditCheckAttachmentWord
        ListSafeRecipients.Tag = My.Resources.TagEditSafeRecipient

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Serves all three Add buttons. The sender's Tag picks the target list, and the same Tag is
    ''' handed to ConfigEditDialog. The text is added only if the user confirms with OK.
    ''' </summary>
    Private Sub Add_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Button1.Click, Add_Button2.Click, Add_Button3.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Using dlg As New ConfigEditDialog
            Dim newItem As String
            Dim tag As String

            ' The Tag is read as a String. A control with no Tag matches none of the Case branches
            ' below, so the dialog still opens but nothing is added.
            tag = CType(sender, Control).Tag
            dlg.Tag = tag

            dlg.ShowDialog()
            If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
                newItem = dlg.TextItemEdit.Text
                Select Case tag
                    Case My.Resources.TagAddCheckBodyWord
                        AddItem(ListCheckBodyWord, newItem)
                    Case My.Resources.TagAddCheckAttachmentWord
                        AddItem(ListCheckAttachmentWord, newItem)
                    Case My.Resources.TagAddSafeRecipient
                        AddItem(ListSafeRecipients, newItem)
                End Select
            End If
        End Using
        ' Runs even when the edit dialog was cancelled; it is harmless then and enables Edit and
        ' Delete once a first item exists.
        EnableControls()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Serves the three Edit buttons and double-clicks on the three lists. The selected item is
    ''' shown for editing, and on OK EditItem swaps it for the new text.
    ''' </summary>
    Private Sub Edit_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit_Button1.Click, Edit_Button2.Click, Edit_Button3.Click, ListCheckBodyWord.DoubleClick, ListCheckAttachmentWord.DoubleClick, ListSafeRecipients.DoubleClick

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Using dlg As New ConfigEditDialog
            Dim newItem As String
            Dim tag As String

            tag = CType(sender, Control).Tag
            dlg.Tag = tag

            ' The edit box is pre-filled from the list's current selection before the dialog
            ' opens, so the user changes the existing text instead of retyping it.
            Select Case tag
                Case My.Resources.TagEditCheckBodyWord
                    dlg.TextItemEdit.Text = ListCheckBodyWord.SelectedItem()
                Case My.Resources.TagEditCheckAttachmentWord
                    dlg.TextItemEdit.Text = ListCheckAttachmentWord.SelectedItem()
                Case My.Resources.TagEditSafeRecipient
                    dlg.TextItemEdit.Text = ListSafeRecipients.SelectedItem()
            End Select

            dlg.ShowDialog()
            If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
                newItem = dlg.TextItemEdit.Text
                Select Case tag
                    Case My.Resources.TagEditCheckBodyWord
                        EditItem(ListCheckBodyWord, newItem)
                    Case My.Resources.TagEditCheckAttachmentWord
                        EditItem(ListCheckAttachmentWord, newItem)
                    Case My.Resources.TagEditSafeRecipient
                        EditItem(ListSafeRecipients, newItem)
                End Select
            End If
        End Using
        EnableControls()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    Private Sub Delete_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Button1.Click, Delete_Button2.Click, Delete_Button3.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        ' This handler casts the sender to Button, unlike the Add and Edit handlers, which cast to
        ' Control; it is bound only to the Delete buttons.
        Dim tag As String = CType(sender, Button).Tag
        Dim dr As DialogResult

        ' Button2 (Cancel) is the default button, so pressing Enter at the prompt does not delete
        ' anything.
        dr = MessageBox.Show(My.Resources.MessageItemDelete, My.Application.Info.Title, _
        MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If dr = Windows.Forms.DialogResult.OK Then
            Select Case tag
                Case My.Resources.TagDeleteCheckBodyWord
                    DeleteItem(ListCheckBodyWord)
                Case My.Resources.TagDeleteCheckAttachmentWord
                    DeleteItem(ListCheckAttachmentWord)
                Case My.Resources.TagDeleteSafeRecipient
                    DeleteItem(ListSafeRecipients)
            End Select
        End If
        EnableControls()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    Private Sub ConfigDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        ' The order matters. Tags must be set before any handler can run, and EnableControls has
        ' to follow LoadConfig because it looks at the item counts that LoadConfig fills in.
        SetResources()
        LoadConfig()
        EnableControls()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Copies My.Settings into the controls. Each list is cleared first, so a reload such as the
    ''' one after ImportConfigMenu replaces the contents rather than adding to them.
    ''' </summary>
    Private Sub LoadConfig()

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Dim CheckBodyWord As String
        Dim CheckAtattchmentWord As String
        Dim CheckRecipient As String

        ListCheckBodyWord.Items.Clear()
        ListCheckAttachmentWord.Items.Clear()
        ListSafeRecipients.Items.Clear()

        ' A StringCollection setting can be Nothing if it has never been saved, so each collection
        ' is checked before it is enumerated, and that list simply stays empty.
        If Not IsNothing(My.Settings.CheckBodyWords) Then
            For Each CheckBodyWord In My.Settings.CheckBodyWords
                ListCheckBodyWord.Items.Add(CheckBodyWord)
            Next
        End If

        If Not IsNothing(My.Settings.CheckAtattchmentWords) Then
            For Each CheckAtattchmentWord In My.Settings.CheckAtattchmentWords
                ListCheckAttachmentWord.Items.Add(CheckAtattchmentWord)
            Next
        End If

        If Not IsNothing(My.Settings.CheckRecipients) Then
            For Each CheckRecipient In My.Settings.CheckRecipients
                ListSafeRecipients.Items.Add(CheckRecipient)
            Next
        End If

        ' Setting Checked here raises CheckedChanged if the value differs, which calls
        ' EnableControls mid-load; ConfigDialog_Load runs it again once everything is in place.
        CheckDeferredDeliveryEnable.Checked = My.Settings.UseDeferredDelivery
        ' The stored time has to lie within the NumericUpDown's Minimum and Maximum, or the
        ' assignment throws.
        UpDownDeferredDeliveryTime.Value = My.Settings.DeferredDeliveryTime

        CheckNotify.Checked = My.Settings.NotifyBeforeMailSend

        LoggingMenu.Checked = My.Settings.Debug

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Reads the XML file of the older version into the controls only. Nothing reaches My.Settings
    ''' until the user presses OK, and Cancel discards the import.
    ''' </summary>
    Private Sub LoadOldConfig(ByVal path As String)

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Dim doc As XmlDocument = New XmlDocument()
        ' With no resolver, the document does not fetch external DTDs or entities named in the
        ' file while it loads.
        doc.XmlResolver = Nothing

        Try

            doc.Load(path)
            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteEntry("old version config.xml loding success", TraceEventType.Verbose)
            End If

            ' The "//" XPath matches elements at any depth, so the word elements are collected
            ' wherever body-check, attachment-check and recipient-check appear. A section that is
            ' missing gives an empty list, which empties that list box.
            Dim CheckBodyWord As XmlNodeList = doc.SelectNodes("//body-check/word")
            Dim CheckAtattchmentWord As XmlNodeList = doc.SelectNodes("//attachment-check/word")
            Dim CheckRecipient As XmlNodeList = doc.SelectNodes("//recipient-check/word")
            Dim DeferredDelivery As XmlNode = doc.SelectSingleNode("//deferred-delivery")
            Dim DeferredDeliveryTime As Decimal
            Dim UseDeferredDelivery As Boolean
            ' If deferred-delivery is present, its text must parse as a decimal in the current
            ' culture and its "use" attribute must exist and read "True" or "False",
            ' case-insensitively. Any other input throws and goes to the Catch block. If the
            ' element is absent, the values default to 5 and off.
            If Not IsNothing(DeferredDelivery) Then
                DeferredDeliveryTime = Convert.ToDecimal(DeferredDelivery.InnerText)
                UseDeferredDelivery = Convert.ToBoolean(DeferredDelivery.Attributes.GetNamedItem("use").InnerText)
            Else
                DeferredDeliveryTime = 5
                UseDeferredDelivery = False
            End If
            Dim debugNode As XmlNode = doc.SelectSingleNode("//debug")
            Dim Debug As Boolean
            If Not IsNothing(debugNode) Then
                Debug = Convert.ToBoolean(debugNode.InnerText)
            Else
                Debug = False
            End If

            ' Every value is parsed before any list is cleared, so a parse failure above leaves
            ' the current lists untouched. A failure from here on, such as a time outside the
            ' NumericUpDown range, leaves the lists already replaced.
            ListCheckBodyWord.Items.Clear()
            ListCheckAttachmentWord.Items.Clear()
            ListSafeRecipients.Items.Clear()

            For Each bodyword As XmlNode In CheckBodyWord
                ListCheckBodyWord.Items.Add(bodyword.InnerText)
            Next

            For Each attachmentword As XmlNode In CheckAtattchmentWord
                ListCheckAttachmentWord.Items.Add(attachmentword.InnerText)
            Next

            For Each recipientword As XmlNode In CheckRecipient
                ListSafeRecipients.Items.Add(recipientword.InnerText)
            Next

            CheckDeferredDeliveryEnable.Checked = UseDeferredDelivery
            UpDownDeferredDeliveryTime.Value = DeferredDeliveryTime

            ' The older file has no notify value, so notify is always turned off after an import.
            CheckNotify.Checked = False

            LoggingMenu.Checked = Debug

            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteEntry("old version config.xml setting success", TraceEventType.Verbose)
            End If

        Catch ex As Exception

            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteException(ex)
            End If

            MessageBox.Show(My.Resources.MessageExceptionOldConfigLoad, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            ' Runs on success and on failure, so the Edit and Delete buttons match whatever the
            ' lists hold after a full or partial import.
            EnableControls()

        End Try

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Copies the controls back into My.Settings and persists them. Each StringCollection is
    ''' recreated rather than cleared, so the saved lists are exactly the list box contents in their
    ''' current order.
    ''' </summary>
    Private Sub SaveConfig()

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Dim CheckBodyWord As String
        Dim CheckAtattchmentWord As String
        Dim CheckRecipient As String

        My.Settings.CheckBodyWords = New System.Collections.Specialized.StringCollection
        For Each CheckBodyWord In ListCheckBodyWord.Items
            My.Settings.CheckBodyWords.Add(CheckBodyWord)
        Next

        My.Settings.CheckAtattchmentWords = New System.Collections.Specialized.StringCollection
        For Each CheckAtattchmentWord In ListCheckAttachmentWord.Items
            My.Settings.CheckAtattchmentWords.Add(CheckAtattchmentWord)
        Next

        My.Settings.CheckRecipients = New System.Collections.Specialized.StringCollection
        For Each CheckRecipient In ListSafeRecipients.Items
            My.Settings.CheckRecipients.Add(CheckRecipient)
        Next

        My.Settings.UseDeferredDelivery = CheckDeferredDeliveryEnable.Checked
        My.Settings.DeferredDeliveryTime = UpDownDeferredDeliveryTime.Value

        ' Notify is stored only while deferred delivery is on. With deferred delivery off it is
        ' saved as False whatever the check box shows, matching EnableControls, which clears it in
        ' that case.
        If CheckDeferredDeliveryEnable.Checked Then
            My.Settings.NotifyBeforeMailSend = CheckNotify.Checked
        Else
            My.Settings.NotifyBeforeMailSend = False
        End If

        My.Settings.Debug = LoggingMenu.Checked

        ' The logging choice takes effect at once by switching the trace level for the rest of the
        ' session, as well as being saved for later runs.
        If My.Settings.Debug Then
            My.Application.Log.TraceSource.Switch.Level = SourceLevels.All
        Else
            My.Application.Log.TraceSource.Switch.Level = SourceLevels.Off
        End If

        My.Settings.Save()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Recomputes enabled states from the current content, and is called after every change. An
    ''' empty list disables its Edit and Delete buttons and the list itself, so neither a button nor
    ''' a double-click can act on a list with no selection to work on.
    ''' </summary>
    Private Sub EnableControls()

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        If ListCheckBodyWord.Items.Count = 0 Then
            Edit_Button1.Enabled = False
            Delete_Button1.Enabled = False
            ListCheckBodyWord.Enabled = False
        Else
            Edit_Button1.Enabled = True
            Delete_Button1.Enabled = True
            ListCheckBodyWord.Enabled = True
        End If

        If ListCheckAttachmentWord.Items.Count = 0 Then
            Edit_Button2.Enabled = False
            Delete_Button2.Enabled = False
            ListCheckAttachmentWord.Enabled = False
        Else
            Edit_Button2.Enabled = True
            Delete_Button2.Enabled = True
            ListCheckAttachmentWord.Enabled = True
        End If

        If ListSafeRecipients.Items.Count = 0 Then
            Edit_Button3.Enabled = False
            Delete_Button3.Enabled = False
            ListSafeRecipients.Enabled = False
        Else
            Edit_Button3.Enabled = True
            Delete_Button3.Enabled = True
            ListSafeRecipients.Enabled = True
        End If

        UpDownDeferredDeliveryTime.Enabled = CheckDeferredDeliveryEnable.Checked
        LabelDeferredDeliveryTime.Enabled = CheckDeferredDeliveryEnable.Checked
        CheckNotify.Enabled = CheckDeferredDeliveryEnable.Checked

        ' Turning deferred delivery off also clears notify, so turning it back on starts with
        ' notify unchecked.
        If Not CheckDeferredDeliveryEnable.Checked Then
            CheckNotify.Checked = False
        End If

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    Private Sub CheckDeferredDeliveryEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDeferredDeliveryEnable.CheckedChanged

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        EnableControls()

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Adds the text to the end of the list unless an equal string is already there. Items.Contains
    ''' compares strings by value and with case, so "Word" and "word" count as different entries.
    ''' </summary>
    Private Sub AddItem(ByVal sender As Object, ByVal item As String)

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Dim lb As ListBox = CType(sender, ListBox)

        If Not lb.Items.Contains(item) Then
            lb.Items.Add(item)
        Else
            MessageBox.Show(My.Resources.MessageItemAlreadyAdded, My.Application.Info.Title, _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected item and appends the new text, so an edited entry moves to the end:
    ''' editing b to x in [a, b, c] gives [a, c, x].
    ''' </summary>
    Private Sub EditItem(ByVal sender As Object, ByVal item As String)

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Dim lb As ListBox = CType(sender, ListBox)

        ' The duplicate check covers the item being edited too, so confirming with the text
        ' unchanged shows the already-added warning and leaves the list as it was.
        If Not lb.Items.Contains(item) Then
            lb.Items.Remove(lb.SelectedItem)
            lb.Items.Add(item)
        Else
            MessageBox.Show(My.Resources.MessageItemAlreadyAdded, My.Application.Info.Title, _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    Private Sub DeleteItem(ByVal sender As Object)

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Dim lb As ListBox = CType(sender, ListBox)

        ' Removes the first entry equal to the selected string. Since AddItem and EditItem refuse
        ' duplicates, that entry is the selected one.
        lb.Items.Remove(lb.SelectedItem)

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    Private Sub LoggingMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoggingMenu.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        ' Only the menu check mark changes here. Logging itself is switched when SaveConfig runs
        ' on OK.
        LoggingMenu.Checked = Not LoggingMenu.Checked

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    Private Sub ImportOldConfigMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportOldConfigMenu.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        ' The filter and default name both expect a file named config.xml. CheckFileExists means
        ' LoadOldConfig is only ever given a path that existed when the dialog closed.
        Using dlg As New OpenFileDialog
            dlg.FileName = "config.xml"
            dlg.Filter = "config.xml|config.xml"
            dlg.Title = My.Resources.TitleImportOldConfig
            dlg.CheckFileExists = True
            dlg.CheckPathExists = True
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadOldConfig(dlg.FileName)
            End If

        End Using

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Writes out the configuration as it is currently stored. Dialog edits not yet saved with OK
    ''' are not in it, because only SaveConfig copies them into My.Settings. Any I/O error is
    ''' reported with its own message rather than thrown.
    ''' </summary>
    Private Sub ExportConfigMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportConfigMenu.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Try

            ' PerUserRoamingAndLocal opens the merged configuration that includes the per-user
            ' local settings file, which is where My.Settings.Save writes.
            Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)

            Using dlg As New SaveFileDialog
                dlg.FileName = "user.config"
                dlg.Filter = "user.config|*.config"
                dlg.InitialDirectory = "C:\"
                dlg.Title = My.Resources.TitleExportConfig
                dlg.CheckPathExists = True
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    config.SaveAs(dlg.FileName)
                End If
            End Using

        Catch ex As Exception

            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteException(ex)
            End If

            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

    ''' <summary>
    ''' Replaces the user's settings file with a chosen .config file, after a confirmation whose
    ''' default button is Cancel, then reloads the controls from it.
    ''' </summary>
    Private Sub ImportConfigMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportConfigMenu.Click

        Dim mi As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim t As Type = mi.DeclaringType

        Using dlg As New OpenFileDialog
            dlg.FileName = "user.config"
            dlg.Filter = "user.config|*.config"
            dlg.Title = My.Resources.TitleImportConfig
            dlg.CheckFileExists = True
            dlg.CheckPathExists = True
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim dr As DialogResult
                dr = MessageBox.Show(My.Resources.MessageOverwriteConfig, My.Application.Info.Title, _
                MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If dr = Windows.Forms.DialogResult.OK Then

                    ' The user.config file is replaced at once, before OK is pressed. Cancel does
                    ' not undo an import. Each import overwrites the single ".backup" copy, and
                    ' the backup is taken before the overwrite so the previous file survives a
                    ' failed copy. Before the first save there is neither the file nor its
                    ' folder, and nothing to back up.
                    Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
                    Directory.CreateDirectory(Path.GetDirectoryName(config.FilePath))
                    If File.Exists(config.FilePath) Then
                        File.Copy(config.FilePath, config.FilePath & ".backup", True)
                    End If
                    File.Copy(dlg.FileName, config.FilePath, True)
                    ' Reload makes My.Settings discard its cached values and read the copied file,
                    ' so LoadConfig below shows the imported values instead of the old ones. Any
                    ' list edits made in this dialog before the import are overwritten.
                    My.Settings.Reload()

                    LoadConfig()

                    EnableControls()

                End If
            End If

        End Using

        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(t.Name & "." & mi.Name & " end", TraceEventType.Verbose)
        End If

    End Sub

End Class
