<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigDialog))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportConfigMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportConfigMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportOldConfigMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.LoggingMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.VersionInfoMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabCheckBody = New System.Windows.Forms.TabPage
        Me.Delete_Button1 = New System.Windows.Forms.Button
        Me.Edit_Button1 = New System.Windows.Forms.Button
        Me.Add_Button1 = New System.Windows.Forms.Button
        Me.LabelCheckBody = New System.Windows.Forms.Label
        Me.ListCheckBodyWord = New System.Windows.Forms.ListBox
        Me.TabCheckAttachment = New System.Windows.Forms.TabPage
        Me.Delete_Button2 = New System.Windows.Forms.Button
        Me.Edit_Button2 = New System.Windows.Forms.Button
        Me.Add_Button2 = New System.Windows.Forms.Button
        Me.LabelCheckAttachment = New System.Windows.Forms.Label
        Me.ListCheckAttachmentWord = New System.Windows.Forms.ListBox
        Me.TabSafeRecipients = New System.Windows.Forms.TabPage
        Me.Delete_Button3 = New System.Windows.Forms.Button
        Me.Edit_Button3 = New System.Windows.Forms.Button
        Me.Add_Button3 = New System.Windows.Forms.Button
        Me.LabelSafeRecipients = New System.Windows.Forms.Label
        Me.ListSafeRecipients = New System.Windows.Forms.ListBox
        Me.TabDeferedDelivery = New System.Windows.Forms.TabPage
        Me.CheckNotify = New System.Windows.Forms.CheckBox
        Me.LabelDeferredDeliveryTime = New System.Windows.Forms.Label
        Me.UpDownDeferredDeliveryTime = New System.Windows.Forms.NumericUpDown
        Me.CheckDeferredDeliveryEnable = New System.Windows.Forms.CheckBox
        Me.LabelDeferredDelivery = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabCheckBody.SuspendLayout()
        Me.TabCheckAttachment.SuspendLayout()
        Me.TabSafeRecipients.SuspendLayout()
        Me.TabDeferedDelivery.SuspendLayout()
        CType(Me.UpDownDeferredDeliveryTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AccessibleDescription = Nothing
        Me.TableLayoutPanel1.AccessibleName = Nothing
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackgroundImage = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Font = Nothing
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        Me.OK_Button.AccessibleDescription = Nothing
        Me.OK_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.BackgroundImage = Nothing
        Me.OK_Button.Font = Nothing
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AccessibleDescription = Nothing
        Me.Cancel_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.BackgroundImage = Nothing
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = Nothing
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AccessibleDescription = Nothing
        Me.MenuStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.BackgroundImage = Nothing
        Me.MenuStrip1.Font = Nothing
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.HelpMenu})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileMenu
        '
        Me.FileMenu.AccessibleDescription = Nothing
        Me.FileMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.FileMenu, "FileMenu")
        Me.FileMenu.BackgroundImage = Nothing
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportConfigMenu, Me.ExportConfigMenu, Me.ToolStripSeparator3, Me.CloseMenu})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.ShortcutKeyDisplayString = Nothing
        '
        'ImportConfigMenu
        '
        Me.ImportConfigMenu.AccessibleDescription = Nothing
        Me.ImportConfigMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.ImportConfigMenu, "ImportConfigMenu")
        Me.ImportConfigMenu.BackgroundImage = Nothing
        Me.ImportConfigMenu.Name = "ImportConfigMenu"
        Me.ImportConfigMenu.ShortcutKeyDisplayString = Nothing
        '
        'ExportConfigMenu
        '
        Me.ExportConfigMenu.AccessibleDescription = Nothing
        Me.ExportConfigMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.ExportConfigMenu, "ExportConfigMenu")
        Me.ExportConfigMenu.BackgroundImage = Nothing
        Me.ExportConfigMenu.Name = "ExportConfigMenu"
        Me.ExportConfigMenu.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AccessibleDescription = Nothing
        Me.ToolStripSeparator3.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'CloseMenu
        '
        Me.CloseMenu.AccessibleDescription = Nothing
        Me.CloseMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.CloseMenu, "CloseMenu")
        Me.CloseMenu.BackgroundImage = Nothing
        Me.CloseMenu.Name = "CloseMenu"
        '
        'HelpMenu
        '
        Me.HelpMenu.AccessibleDescription = Nothing
        Me.HelpMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.HelpMenu, "HelpMenu")
        Me.HelpMenu.BackgroundImage = Nothing
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportOldConfigMenu, Me.ToolStripSeparator2, Me.LoggingMenu, Me.ToolStripSeparator1, Me.VersionInfoMenu})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.ShortcutKeyDisplayString = Nothing
        '
        'ImportOldConfigMenu
        '
        Me.ImportOldConfigMenu.AccessibleDescription = Nothing
        Me.ImportOldConfigMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.ImportOldConfigMenu, "ImportOldConfigMenu")
        Me.ImportOldConfigMenu.BackgroundImage = Nothing
        Me.ImportOldConfigMenu.Name = "ImportOldConfigMenu"
        Me.ImportOldConfigMenu.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AccessibleDescription = Nothing
        Me.ToolStripSeparator2.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'LoggingMenu
        '
        Me.LoggingMenu.AccessibleDescription = Nothing
        Me.LoggingMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.LoggingMenu, "LoggingMenu")
        Me.LoggingMenu.BackgroundImage = Nothing
        Me.LoggingMenu.Name = "LoggingMenu"
        Me.LoggingMenu.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AccessibleDescription = Nothing
        Me.ToolStripSeparator1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'VersionInfoMenu
        '
        Me.VersionInfoMenu.AccessibleDescription = Nothing
        Me.VersionInfoMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.VersionInfoMenu, "VersionInfoMenu")
        Me.VersionInfoMenu.BackgroundImage = Nothing
        Me.VersionInfoMenu.Name = "VersionInfoMenu"
        Me.VersionInfoMenu.ShortcutKeyDisplayString = Nothing
        '
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = Nothing
        Me.TabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.BackgroundImage = Nothing
        Me.TabControl1.Controls.Add(Me.TabCheckBody)
        Me.TabControl1.Controls.Add(Me.TabCheckAttachment)
        Me.TabControl1.Controls.Add(Me.TabSafeRecipients)
        Me.TabControl1.Controls.Add(Me.TabDeferedDelivery)
        Me.TabControl1.Font = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabCheckBody
        '
        Me.TabCheckBody.AccessibleDescription = Nothing
        Me.TabCheckBody.AccessibleName = Nothing
        resources.ApplyResources(Me.TabCheckBody, "TabCheckBody")
        Me.TabCheckBody.BackgroundImage = Nothing
        Me.TabCheckBody.Controls.Add(Me.Delete_Button1)
        Me.TabCheckBody.Controls.Add(Me.Edit_Button1)
        Me.TabCheckBody.Controls.Add(Me.Add_Button1)
        Me.TabCheckBody.Controls.Add(Me.LabelCheckBody)
        Me.TabCheckBody.Controls.Add(Me.ListCheckBodyWord)
        Me.TabCheckBody.Font = Nothing
        Me.TabCheckBody.Name = "TabCheckBody"
        Me.TabCheckBody.UseVisualStyleBackColor = True
        '
        'Delete_Button1
        '
        Me.Delete_Button1.AccessibleDescription = Nothing
        Me.Delete_Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Delete_Button1, "Delete_Button1")
        Me.Delete_Button1.BackgroundImage = Nothing
        Me.Delete_Button1.Font = Nothing
        Me.Delete_Button1.Name = "Delete_Button1"
        Me.Delete_Button1.Tag = My.Resources.Resources.LabelNull
        Me.Delete_Button1.UseVisualStyleBackColor = True
        '
        'Edit_Button1
        '
        Me.Edit_Button1.AccessibleDescription = Nothing
        Me.Edit_Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Edit_Button1, "Edit_Button1")
        Me.Edit_Button1.BackgroundImage = Nothing
        Me.Edit_Button1.Font = Nothing
        Me.Edit_Button1.Name = "Edit_Button1"
        Me.Edit_Button1.Tag = My.Resources.Resources.LabelNull
        Me.Edit_Button1.UseVisualStyleBackColor = True
        '
        'Add_Button1
        '
        Me.Add_Button1.AccessibleDescription = Nothing
        Me.Add_Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Add_Button1, "Add_Button1")
        Me.Add_Button1.BackgroundImage = Nothing
        Me.Add_Button1.Font = Nothing
        Me.Add_Button1.Name = "Add_Button1"
        Me.Add_Button1.Tag = My.Resources.Resources.LabelNull
        Me.Add_Button1.UseVisualStyleBackColor = True
        '
        'LabelCheckBody
        '
        Me.LabelCheckBody.AccessibleDescription = Nothing
        Me.LabelCheckBody.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelCheckBody, "LabelCheckBody")
        Me.LabelCheckBody.Font = Nothing
        Me.LabelCheckBody.Name = "LabelCheckBody"
        '
        'ListCheckBodyWord
        '
        Me.ListCheckBodyWord.AccessibleDescription = Nothing
        Me.ListCheckBodyWord.AccessibleName = Nothing
        resources.ApplyResources(Me.ListCheckBodyWord, "ListCheckBodyWord")
        Me.ListCheckBodyWord.BackgroundImage = Nothing
        Me.ListCheckBodyWord.Font = Nothing
        Me.ListCheckBodyWord.FormattingEnabled = True
        Me.ListCheckBodyWord.Name = "ListCheckBodyWord"
        Me.ListCheckBodyWord.Sorted = True
        Me.ListCheckBodyWord.Tag = My.Resources.Resources.LabelNull
        '
        'TabCheckAttachment
        '
        Me.TabCheckAttachment.AccessibleDescription = Nothing
        Me.TabCheckAttachment.AccessibleName = Nothing
        resources.ApplyResources(Me.TabCheckAttachment, "TabCheckAttachment")
        Me.TabCheckAttachment.BackgroundImage = Nothing
        Me.TabCheckAttachment.Controls.Add(Me.Delete_Button2)
        Me.TabCheckAttachment.Controls.Add(Me.Edit_Button2)
        Me.TabCheckAttachment.Controls.Add(Me.Add_Button2)
        Me.TabCheckAttachment.Controls.Add(Me.LabelCheckAttachment)
        Me.TabCheckAttachment.Controls.Add(Me.ListCheckAttachmentWord)
        Me.TabCheckAttachment.Font = Nothing
        Me.TabCheckAttachment.Name = "TabCheckAttachment"
        Me.TabCheckAttachment.UseVisualStyleBackColor = True
        '
        'Delete_Button2
        '
        Me.Delete_Button2.AccessibleDescription = Nothing
        Me.Delete_Button2.AccessibleName = Nothing
        resources.ApplyResources(Me.Delete_Button2, "Delete_Button2")
        Me.Delete_Button2.BackgroundImage = Nothing
        Me.Delete_Button2.Font = Nothing
        Me.Delete_Button2.Name = "Delete_Button2"
        Me.Delete_Button2.Tag = "CheckAttachment"
        Me.Delete_Button2.UseVisualStyleBackColor = True
        '
        'Edit_Button2
        '
        Me.Edit_Button2.AccessibleDescription = Nothing
        Me.Edit_Button2.AccessibleName = Nothing
        resources.ApplyResources(Me.Edit_Button2, "Edit_Button2")
        Me.Edit_Button2.BackgroundImage = Nothing
        Me.Edit_Button2.Font = Nothing
        Me.Edit_Button2.Name = "Edit_Button2"
        Me.Edit_Button2.Tag = My.Resources.Resources.LabelNull
        Me.Edit_Button2.UseVisualStyleBackColor = True
        '
        'Add_Button2
        '
        Me.Add_Button2.AccessibleDescription = Nothing
        Me.Add_Button2.AccessibleName = Nothing
        resources.ApplyResources(Me.Add_Button2, "Add_Button2")
        Me.Add_Button2.BackgroundImage = Nothing
        Me.Add_Button2.Font = Nothing
        Me.Add_Button2.Name = "Add_Button2"
        Me.Add_Button2.Tag = My.Resources.Resources.LabelNull
        Me.Add_Button2.UseVisualStyleBackColor = True
        '
        'LabelCheckAttachment
        '
        Me.LabelCheckAttachment.AccessibleDescription = Nothing
        Me.LabelCheckAttachment.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelCheckAttachment, "LabelCheckAttachment")
        Me.LabelCheckAttachment.Font = Nothing
        Me.LabelCheckAttachment.Name = "LabelCheckAttachment"
        '
        'ListCheckAttachmentWord
        '
        Me.ListCheckAttachmentWord.AccessibleDescription = Nothing
        Me.ListCheckAttachmentWord.AccessibleName = Nothing
        resources.ApplyResources(Me.ListCheckAttachmentWord, "ListCheckAttachmentWord")
        Me.ListCheckAttachmentWord.BackgroundImage = Nothing
        Me.ListCheckAttachmentWord.Font = Nothing
        Me.ListCheckAttachmentWord.FormattingEnabled = True
        Me.ListCheckAttachmentWord.Name = "ListCheckAttachmentWord"
        Me.ListCheckAttachmentWord.Sorted = True
        '
        'TabSafeRecipients
        '
        Me.TabSafeRecipients.AccessibleDescription = Nothing
        Me.TabSafeRecipients.AccessibleName = Nothing
        resources.ApplyResources(Me.TabSafeRecipients, "TabSafeRecipients")
        Me.TabSafeRecipients.BackgroundImage = Nothing
        Me.TabSafeRecipients.Controls.Add(Me.Delete_Button3)
        Me.TabSafeRecipients.Controls.Add(Me.Edit_Button3)
        Me.TabSafeRecipients.Controls.Add(Me.Add_Button3)
        Me.TabSafeRecipients.Controls.Add(Me.LabelSafeRecipients)
        Me.TabSafeRecipients.Controls.Add(Me.ListSafeRecipients)
        Me.TabSafeRecipients.Font = Nothing
        Me.TabSafeRecipients.Name = "TabSafeRecipients"
        Me.TabSafeRecipients.UseVisualStyleBackColor = True
        '
        'Delete_Button3
        '
        Me.Delete_Button3.AccessibleDescription = Nothing
        Me.Delete_Button3.AccessibleName = Nothing
        resources.ApplyResources(Me.Delete_Button3, "Delete_Button3")
        Me.Delete_Button3.BackgroundImage = Nothing
        Me.Delete_Button3.Font = Nothing
        Me.Delete_Button3.Name = "Delete_Button3"
        Me.Delete_Button3.UseVisualStyleBackColor = True
        '
        'Edit_Button3
        '
        Me.Edit_Button3.AccessibleDescription = Nothing
        Me.Edit_Button3.AccessibleName = Nothing
        resources.ApplyResources(Me.Edit_Button3, "Edit_Button3")
        Me.Edit_Button3.BackgroundImage = Nothing
        Me.Edit_Button3.Font = Nothing
        Me.Edit_Button3.Name = "Edit_Button3"
        Me.Edit_Button3.UseVisualStyleBackColor = True
        '
        'Add_Button3
        '
        Me.Add_Button3.AccessibleDescription = Nothing
        Me.Add_Button3.AccessibleName = Nothing
        resources.ApplyResources(Me.Add_Button3, "Add_Button3")
        Me.Add_Button3.BackgroundImage = Nothing
        Me.Add_Button3.Font = Nothing
        Me.Add_Button3.Name = "Add_Button3"
        Me.Add_Button3.UseVisualStyleBackColor = True
        '
        'LabelSafeRecipients
        '
        Me.LabelSafeRecipients.AccessibleDescription = Nothing
        Me.LabelSafeRecipients.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelSafeRecipients, "LabelSafeRecipients")
        Me.LabelSafeRecipients.Font = Nothing
        Me.LabelSafeRecipients.Name = "LabelSafeRecipients"
        '
        'ListSafeRecipients
        '
        Me.ListSafeRecipients.AccessibleDescription = Nothing
        Me.ListSafeRecipients.AccessibleName = Nothing
        resources.ApplyResources(Me.ListSafeRecipients, "ListSafeRecipients")
        Me.ListSafeRecipients.BackgroundImage = Nothing
        Me.ListSafeRecipients.Font = Nothing
        Me.ListSafeRecipients.FormattingEnabled = True
        Me.ListSafeRecipients.Name = "ListSafeRecipients"
        Me.ListSafeRecipients.Sorted = True
        '
        'TabDeferedDelivery
        '
        Me.TabDeferedDelivery.AccessibleDescription = Nothing
        Me.TabDeferedDelivery.AccessibleName = Nothing
        resources.ApplyResources(Me.TabDeferedDelivery, "TabDeferedDelivery")
        Me.TabDeferedDelivery.BackgroundImage = Nothing
        Me.TabDeferedDelivery.Controls.Add(Me.CheckNotify)
        Me.TabDeferedDelivery.Controls.Add(Me.LabelDeferredDeliveryTime)
        Me.TabDeferedDelivery.Controls.Add(Me.UpDownDeferredDeliveryTime)
        Me.TabDeferedDelivery.Controls.Add(Me.CheckDeferredDeliveryEnable)
        Me.TabDeferedDelivery.Controls.Add(Me.LabelDeferredDelivery)
        Me.TabDeferedDelivery.Font = Nothing
        Me.TabDeferedDelivery.Name = "TabDeferedDelivery"
        Me.TabDeferedDelivery.UseVisualStyleBackColor = True
        '
        'CheckNotify
        '
        Me.CheckNotify.AccessibleDescription = Nothing
        Me.CheckNotify.AccessibleName = Nothing
        resources.ApplyResources(Me.CheckNotify, "CheckNotify")
        Me.CheckNotify.BackgroundImage = Nothing
        Me.CheckNotify.Font = Nothing
        Me.CheckNotify.Name = "CheckNotify"
        Me.CheckNotify.UseVisualStyleBackColor = True
        '
        'LabelDeferredDeliveryTime
        '
        Me.LabelDeferredDeliveryTime.AccessibleDescription = Nothing
        Me.LabelDeferredDeliveryTime.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelDeferredDeliveryTime, "LabelDeferredDeliveryTime")
        Me.LabelDeferredDeliveryTime.Font = Nothing
        Me.LabelDeferredDeliveryTime.Name = "LabelDeferredDeliveryTime"
        '
        'UpDownDeferredDeliveryTime
        '
        Me.UpDownDeferredDeliveryTime.AccessibleDescription = Nothing
        Me.UpDownDeferredDeliveryTime.AccessibleName = Nothing
        resources.ApplyResources(Me.UpDownDeferredDeliveryTime, "UpDownDeferredDeliveryTime")
        Me.UpDownDeferredDeliveryTime.Font = Nothing
        Me.UpDownDeferredDeliveryTime.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.UpDownDeferredDeliveryTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDeferredDeliveryTime.Name = "UpDownDeferredDeliveryTime"
        Me.UpDownDeferredDeliveryTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckDeferredDeliveryEnable
        '
        Me.CheckDeferredDeliveryEnable.AccessibleDescription = Nothing
        Me.CheckDeferredDeliveryEnable.AccessibleName = Nothing
        resources.ApplyResources(Me.CheckDeferredDeliveryEnable, "CheckDeferredDeliveryEnable")
        Me.CheckDeferredDeliveryEnable.BackgroundImage = Nothing
        Me.CheckDeferredDeliveryEnable.Font = Nothing
        Me.CheckDeferredDeliveryEnable.Name = "CheckDeferredDeliveryEnable"
        Me.CheckDeferredDeliveryEnable.UseVisualStyleBackColor = True
        '
        'LabelDeferredDelivery
        '
        Me.LabelDeferredDelivery.AccessibleDescription = Nothing
        Me.LabelDeferredDelivery.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelDeferredDelivery, "LabelDeferredDelivery")
        Me.LabelDeferredDelivery.Font = Nothing
        Me.LabelDeferredDelivery.Name = "LabelDeferredDelivery"
        '
        'ConfigDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigDialog"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabCheckBody.ResumeLayout(False)
        Me.TabCheckBody.PerformLayout()
        Me.TabCheckAttachment.ResumeLayout(False)
        Me.TabCheckAttachment.PerformLayout()
        Me.TabSafeRecipients.ResumeLayout(False)
        Me.TabSafeRecipients.PerformLayout()
        Me.TabDeferedDelivery.ResumeLayout(False)
        Me.TabDeferedDelivery.PerformLayout()
        CType(Me.UpDownDeferredDeliveryTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabCheckBody As System.Windows.Forms.TabPage
    Friend WithEvents TabCheckAttachment As System.Windows.Forms.TabPage
    Friend WithEvents TabSafeRecipients As System.Windows.Forms.TabPage
    Friend WithEvents TabDeferedDelivery As System.Windows.Forms.TabPage
    Friend WithEvents LabelCheckBody As System.Windows.Forms.Label
    Friend WithEvents ListCheckBodyWord As System.Windows.Forms.ListBox
    Friend WithEvents Delete_Button1 As System.Windows.Forms.Button
    Friend WithEvents Edit_Button1 As System.Windows.Forms.Button
    Friend WithEvents Add_Button1 As System.Windows.Forms.Button
    Friend WithEvents Delete_Button2 As System.Windows.Forms.Button
    Friend WithEvents Edit_Button2 As System.Windows.Forms.Button
    Friend WithEvents Add_Button2 As System.Windows.Forms.Button
    Friend WithEvents LabelCheckAttachment As System.Windows.Forms.Label
    Friend WithEvents ListCheckAttachmentWord As System.Windows.Forms.ListBox
    Friend WithEvents LabelSafeRecipients As System.Windows.Forms.Label
    Friend WithEvents ListSafeRecipients As System.Windows.Forms.ListBox
    Friend WithEvents Delete_Button3 As System.Windows.Forms.Button
    Friend WithEvents Edit_Button3 As System.Windows.Forms.Button
    Friend WithEvents Add_Button3 As System.Windows.Forms.Button
    Friend WithEvents UpDownDeferredDeliveryTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckDeferredDeliveryEnable As System.Windows.Forms.CheckBox
    Friend WithEvents LabelDeferredDelivery As System.Windows.Forms.Label
    Friend WithEvents LabelDeferredDeliveryTime As System.Windows.Forms.Label
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoggingMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VersionInfoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportOldConfigMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckNotify As System.Windows.Forms.CheckBox
    Friend WithEvents ExportConfigMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportConfigMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

End Class
