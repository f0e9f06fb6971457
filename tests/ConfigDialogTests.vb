Imports System.Configuration
Imports System.IO
Imports AddIn = CheckRecipientsAddIn2007

''' <summary>
''' Each test runs on a new instance, so the constructor's PrepareTest gives every test the default
''' settings and a log with no file listener before it opens any dialog.
''' </summary>
Public Class ConfigDialogTests

    Public Sub New()
        PrepareTest()
    End Sub

    ' Types the text into the edit dialog and presses OK.
    Private Shared Function Edit(ByVal text As String) As (String, Action(Of Form))
        ' The first item must equal the modal form's type name exactly, because ModalAnswers
        ' compares it with GetType().Name before running the action on that form.
        Return ("ConfigEditDialog", Sub(f)
                                        CType(f, ConfigEditDialog).TextItemEdit.Text = text
                                        CType(f, ConfigEditDialog).OK_Button.PerformClick()
                                    End Sub)
    End Function

    ''' <summary>
    ''' Setting DialogResult closes a modal message box as if OK were pressed.
    ''' </summary>
    Private Shared ReadOnly PressOK As (String, Action(Of Form)) = ("MessageBoxForm", Sub(f) f.DialogResult = DialogResult.OK)

    ''' <summary>
    ''' Answers must be listed in the order their modal windows appear, since ModalAnswers queues
    ''' them; disposing it fails the test if one is left unused or a modal window got no answer.
    ''' CallByName lets buttons and menu items both be passed as Object.
    ''' </summary>
    Private Shared Sub Click(ByVal item As Object, ByVal ParamArray answers() As (String, Action(Of Form)))
        Using New ModalAnswers(answers)
            CallByName(item, "PerformClick", CallType.Method)
        End Using
    End Sub

    <Fact>
    Public Sub AddEditAndDeleteWorkOnEachListThroughTheEditDialog()
        Using dialog As New ConfigDialog
            dialog.Show()
            Dim lists() As ListBox = {dialog.ListCheckBodyWord, dialog.ListCheckAttachmentWord, dialog.ListSafeRecipients}
            Dim adds() As Button = {dialog.Add_Button1, dialog.Add_Button2, dialog.Add_Button3}
            Dim edits() As Button = {dialog.Edit_Button1, dialog.Edit_Button2, dialog.Edit_Button3}
            Dim deletes() As Button = {dialog.Delete_Button1, dialog.Delete_Button2, dialog.Delete_Button3}

            ' Index i picks the tab and the list and buttons that belong to it, so the same checks
            ' run on all three lists.
            For i As Integer = 0 To 2
                dialog.TabControl1.SelectedIndex = i
                ' With nothing selected, edit and delete must start disabled.
                Assert.False(edits(i).Enabled Or deletes(i).Enabled)

                Click(adds(i), Edit("one"))
                Click(adds(i), Edit("zero"))
                ' Repeating "one" brings up a message box after the edit dialog, answered with OK,
                ' and the list still holds only two items.
                Click(adds(i), Edit("one"), PressOK)
                Assert.Equal({"one", "zero"}, lists(i).Items.Cast(Of String)())

                lists(i).SelectedItem = "one"
                Dim shown As String = Nothing
                ' The answer records the edit dialog's title and its prefilled text before typing
                ' "two", so the test can check that the dialog opened on the selected item.
                Click(edits(i), ("ConfigEditDialog", Sub(f)
                                                         shown = f.Text & ": " & CType(f, ConfigEditDialog).TextItemEdit.Text
                                                         Edit("two").Item2(f)
                                                     End Sub))
                Assert.Equal(CStr(edits(i).Tag) & ": one", shown)
                ' The edited value takes the old item's place at index 0 rather than being
                ' appended.
                Assert.Equal({"two", "zero"}, lists(i).Items.Cast(Of String)())

                lists(i).SelectedItem = "two"
                ' Deleting asks for confirmation: OK removes "two" here, and Cancel keeps "zero"
                ' below.
                Click(deletes(i), PressOK)
                lists(i).SelectedItem = "zero"
                Click(deletes(i), ("MessageBoxForm", Sub(f) f.DialogResult = DialogResult.Cancel))
                Assert.Equal({"zero"}, lists(i).Items.Cast(Of String)())
            Next
            ' The Tags are the edit dialog titles checked inside the loop.
            Assert.Equal({"Edit a body check word", "Edit an attachment check word", "Edit a safe recipient"}, edits.Select(Function(b) CStr(b.Tag)))
        End Using
    End Sub

    <Fact>
    Public Sub OkSavesTheDialogAndSetsTheLogLevelAndCancelDiscards()
        Dim log As TraceSource = AddIn.My.MyProject.Application.Log.TraceSource

        Using dialog As New ConfigDialog
            dialog.Show()
            dialog.ListCheckBodyWord.Items.Add("secret")
            dialog.ListCheckAttachmentWord.Items.Add("attached")
            dialog.ListSafeRecipients.Items.Add("@example\.com$")
            dialog.CheckDeferredDeliveryEnable.Checked = True
            dialog.UpDownDeferredDeliveryTime.Value = 7
            dialog.CheckNotify.Checked = True
            ' Each click flips the logging state the dialog loaded, so Debug turns on here and off
            ' again in the second dialog.
            dialog.LoggingMenu.PerformClick()
            dialog.OK_Button.PerformClick()
        End Using
        ' Reload rereads what OK saved, so the asserts test the stored values and not the ones in
        ' memory.
        Settings.Reload()
        Assert.Equal({"secret", "attached", "@example\.com$"}, {Settings.CheckBodyWords(0), Settings.CheckAtattchmentWords(0), Settings.CheckRecipients(0)})
        Assert.Equal("True 7 True True", String.Join(" ", Settings.UseDeferredDelivery, Settings.DeferredDeliveryTime, Settings.NotifyBeforeMailSend, Settings.Debug))
        Assert.Equal(SourceLevels.All, log.Switch.Level)

        ' Without deferral there is no notice.
        Using dialog As New ConfigDialog
            dialog.Show()
            ' A new dialog starts from the values the previous OK saved.
            Assert.Equal(7D, dialog.UpDownDeferredDeliveryTime.Value)
            dialog.CheckDeferredDeliveryEnable.Checked = False
            dialog.LoggingMenu.PerformClick()
            dialog.OK_Button.PerformClick()
        End Using
        Settings.Reload()
        Assert.Equal("False False False", String.Join(" ", Settings.UseDeferredDelivery, Settings.NotifyBeforeMailSend, Settings.Debug))
        Assert.Equal(SourceLevels.Off, log.Switch.Level)

        Using dialog As New ConfigDialog
            dialog.Show()
            dialog.ListCheckBodyWord.Items.Clear()
            dialog.CheckDeferredDeliveryEnable.Checked = True
            ' Cancel must discard both changes, leaving the saved body word and the deferral
            ' turned off in the second dialog.
            dialog.Cancel_Button.PerformClick()
        End Using
        Settings.Reload()
        Assert.Equal({"secret"}, Settings.CheckBodyWords.Cast(Of String)())
        Assert.False(Settings.UseDeferredDelivery)
    End Sub

    <Fact>
    Public Sub ImportOldConfigFillsTheDialogOrShowsTheErrorForAFileItCannotRead()
        ' Both imports use one temp file, rewritten before each click.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "config.xml")
        ' OpenFile answers the file dialog by typing this path and pressing Open.
        Dim openFile As (String, Action(Of Form)) = ("DialogForm", Sub(f) TestHost.OpenFile(f, path))

        Using dialog As New ConfigDialog
            dialog.Show()
            File.WriteAllText(path, "<config><body-check><word>secret</word></body-check><attachment-check><word>attached</word></attachment-check>" & _
                                    "<recipient-check><word>@example\.com$</word></recipient-check><deferred-delivery use=""true"">3</deferred-delivery></config>")
            ' The file gives each list one entry and turns deferral on with a time of 3.
            Click(dialog.ImportOldConfigMenu, openFile)

            Assert.Equal({"secret", "attached", "@example\.com$"}, {dialog.ListCheckBodyWord.Items(0), dialog.ListCheckAttachmentWord.Items(0), dialog.ListSafeRecipients.Items(0)})
            Assert.True(dialog.CheckDeferredDeliveryEnable.Checked)
            Assert.Equal(3D, dialog.UpDownDeferredDeliveryTime.Value)

            ' A deferred-delivery element without its "use" attribute cannot be read.
            File.WriteAllText(path, "<config><body-check><word>other</word></body-check><deferred-delivery>3</deferred-delivery></config>")
            ' The unreadable file brings up an error box, answered with OK, and the lists keep the
            ' earlier import without "other".
            Click(dialog.ImportOldConfigMenu, openFile, PressOK)

            Assert.Equal({"secret"}, dialog.ListCheckBodyWord.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ImportSettingsCopiesTheFileWhenNoSettingsWereSavedYet()
        ' Mono names the calling assembly in the path, so the add-in's file is the test's under the add-in's name.
        Dim target As String = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal).FilePath.Replace(
            GetType(ConfigDialogTests).Assembly.GetName().Name, GetType(ConfigDialog).Assembly.GetName().Name)
        ' Removing the add-in's user settings directory means no settings are saved yet, the case
        ' in which the import copies the file as it is.
        If Directory.Exists(Path.GetDirectoryName(target)) Then Directory.Delete(Path.GetDirectoryName(target), True)
        Dim source As String = Path.Combine(Path.GetTempPath(), "user.config")
        File.WriteAllText(source, "<configuration />")

        Using dialog As New ConfigDialog
            dialog.Show()
            ' The copy is followed by a message box, confirmed with OK.
            Click(dialog.ImportConfigMenu, ("DialogForm", Sub(f) TestHost.OpenFile(f, source)), PressOK)
        End Using
        ' The saved settings file must hold exactly the source text.
        Assert.Equal("<configuration />", File.ReadAllText(target))
    End Sub

    <Fact>
    Public Sub VersionMenuOpensTheVersionBox()
        Dim version As String = Nothing
        Using dialog As New ConfigDialog
            dialog.Show()
            ' The answer reads the version label and then closes the box itself, so the modal
            ' window ends.
            Click(dialog.VersionInfoMenu, ("AboutBox", Sub(f)
                                                           version = CType(f, AboutBox).LabelVersion.Text
                                                           f.Close()
                                                       End Sub))
        End Using
        ' The label reads "Version " followed by the add-in assembly's version.
        Assert.Equal("Version " & AddIn.My.MyProject.Application.Info.Version.ToString, version)
    End Sub

End Class
