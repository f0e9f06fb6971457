<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckRecipientsDialog
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckRecipientsDialog))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Send_Button = New System.Windows.Forms.Button
        Me.ImmediatelySend_Button = New System.Windows.Forms.Button
        Me.PictureBoxIcon = New System.Windows.Forms.PictureBox
        Me.LinkAmazon = New System.Windows.Forms.LinkLabel
        Me.LabelMessage1 = New System.Windows.Forms.Label
        Me.LabelCheckAttachment = New System.Windows.Forms.Label
        Me.LabelCheckSubject = New System.Windows.Forms.Label
        Me.DataGridViewRecipients = New System.Windows.Forms.DataGridView
        Me.RecipientType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RecipientName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RecipientAddress = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RecipientsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToSafeRecipientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridViewReplyRecipients = New System.Windows.Forms.DataGridView
        Me.ReplyRecipientType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ReplyRecipientName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ReplyRecipientAddress = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LabelRecipients = New System.Windows.Forms.Label
        Me.LabelReplyRecipients = New System.Windows.Forms.Label
        Me.LabelCheckBody = New System.Windows.Forms.Label
        Me.LabelMessage2 = New System.Windows.Forms.Label
        Me.LabelAccount = New System.Windows.Forms.Label
        Me.LabelUsingAccount = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecipientsContextMenu.SuspendLayout()
        CType(Me.DataGridViewReplyRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AccessibleDescription = Nothing
        Me.TableLayoutPanel1.AccessibleName = Nothing
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackgroundImage = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Send_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ImmediatelySend_Button, 0, 0)
        Me.TableLayoutPanel1.Font = Nothing
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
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
        'Send_Button
        '
        Me.Send_Button.AccessibleDescription = Nothing
        Me.Send_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Send_Button, "Send_Button")
        Me.Send_Button.BackgroundImage = Nothing
        Me.Send_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Send_Button.Font = Nothing
        Me.Send_Button.Name = "Send_Button"
        '
        'ImmediatelySend_Button
        '
        Me.ImmediatelySend_Button.AccessibleDescription = Nothing
        Me.ImmediatelySend_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.ImmediatelySend_Button, "ImmediatelySend_Button")
        Me.ImmediatelySend_Button.BackgroundImage = Nothing
        Me.ImmediatelySend_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ImmediatelySend_Button.Font = Nothing
        Me.ImmediatelySend_Button.Name = "ImmediatelySend_Button"
        Me.ImmediatelySend_Button.UseVisualStyleBackColor = True
        '
        'PictureBoxIcon
        '
        Me.PictureBoxIcon.AccessibleDescription = Nothing
        Me.PictureBoxIcon.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBoxIcon, "PictureBoxIcon")
        Me.PictureBoxIcon.BackgroundImage = Nothing
        Me.PictureBoxIcon.Font = Nothing
        Me.PictureBoxIcon.ImageLocation = Nothing
        Me.PictureBoxIcon.Name = "PictureBoxIcon"
        Me.PictureBoxIcon.TabStop = False
        '
        'LinkAmazon
        '
        Me.LinkAmazon.AccessibleDescription = Nothing
        Me.LinkAmazon.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkAmazon, "LinkAmazon")
        Me.LinkAmazon.Font = Nothing
        Me.LinkAmazon.Name = "LinkAmazon"
        Me.LinkAmazon.TabStop = True
        '
        'LabelMessage1
        '
        Me.LabelMessage1.AccessibleDescription = Nothing
        Me.LabelMessage1.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelMessage1, "LabelMessage1")
        Me.LabelMessage1.Font = Nothing
        Me.LabelMessage1.Name = "LabelMessage1"
        '
        'LabelCheckAttachment
        '
        Me.LabelCheckAttachment.AccessibleDescription = Nothing
        Me.LabelCheckAttachment.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelCheckAttachment, "LabelCheckAttachment")
        Me.LabelCheckAttachment.ForeColor = System.Drawing.Color.Red
        Me.LabelCheckAttachment.Name = "LabelCheckAttachment"
        '
        'LabelCheckSubject
        '
        Me.LabelCheckSubject.AccessibleDescription = Nothing
        Me.LabelCheckSubject.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelCheckSubject, "LabelCheckSubject")
        Me.LabelCheckSubject.ForeColor = System.Drawing.Color.Red
        Me.LabelCheckSubject.Name = "LabelCheckSubject"
        '
        'DataGridViewRecipients
        '
        Me.DataGridViewRecipients.AccessibleDescription = Nothing
        Me.DataGridViewRecipients.AccessibleName = Nothing
        Me.DataGridViewRecipients.AllowUserToAddRows = False
        Me.DataGridViewRecipients.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridViewRecipients, "DataGridViewRecipients")
        Me.DataGridViewRecipients.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridViewRecipients.BackgroundImage = Nothing
        Me.DataGridViewRecipients.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridViewRecipients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRecipients.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RecipientType, Me.RecipientName, Me.RecipientAddress})
        Me.DataGridViewRecipients.Font = Nothing
        Me.DataGridViewRecipients.MultiSelect = False
        Me.DataGridViewRecipients.Name = "DataGridViewRecipients"
        Me.DataGridViewRecipients.ReadOnly = True
        Me.DataGridViewRecipients.RowHeadersVisible = False
        Me.DataGridViewRecipients.RowTemplate.Height = 21
        Me.DataGridViewRecipients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'RecipientType
        '
        Me.RecipientType.Frozen = True
        resources.ApplyResources(Me.RecipientType, "RecipientType")
        Me.RecipientType.Name = "RecipientType"
        Me.RecipientType.ReadOnly = True
        '
        'RecipientName
        '
        Me.RecipientName.Frozen = True
        resources.ApplyResources(Me.RecipientName, "RecipientName")
        Me.RecipientName.Name = "RecipientName"
        Me.RecipientName.ReadOnly = True
        '
        'RecipientAddress
        '
        Me.RecipientAddress.Frozen = True
        resources.ApplyResources(Me.RecipientAddress, "RecipientAddress")
        Me.RecipientAddress.Name = "RecipientAddress"
        Me.RecipientAddress.ReadOnly = True
        '
        'RecipientsContextMenu
        '
        Me.RecipientsContextMenu.AccessibleDescription = Nothing
        Me.RecipientsContextMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.RecipientsContextMenu, "RecipientsContextMenu")
        Me.RecipientsContextMenu.BackgroundImage = Nothing
        Me.RecipientsContextMenu.Font = Nothing
        Me.RecipientsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToSafeRecipientToolStripMenuItem})
        Me.RecipientsContextMenu.Name = "RecipientsContextMenu"
        Me.RecipientsContextMenu.ShowImageMargin = False
        '
        'AddToSafeRecipientToolStripMenuItem
        '
        Me.AddToSafeRecipientToolStripMenuItem.AccessibleDescription = Nothing
        Me.AddToSafeRecipientToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.AddToSafeRecipientToolStripMenuItem, "AddToSafeRecipientToolStripMenuItem")
        Me.AddToSafeRecipientToolStripMenuItem.BackgroundImage = Nothing
        Me.AddToSafeRecipientToolStripMenuItem.Name = "AddToSafeRecipientToolStripMenuItem"
        Me.AddToSafeRecipientToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'DataGridViewReplyRecipients
        '
        Me.DataGridViewReplyRecipients.AccessibleDescription = Nothing
        Me.DataGridViewReplyRecipients.AccessibleName = Nothing
        Me.DataGridViewReplyRecipients.AllowUserToAddRows = False
        Me.DataGridViewReplyRecipients.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridViewReplyRecipients, "DataGridViewReplyRecipients")
        Me.DataGridViewReplyRecipients.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridViewReplyRecipients.BackgroundImage = Nothing
        Me.DataGridViewReplyRecipients.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridViewReplyRecipients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewReplyRecipients.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ReplyRecipientType, Me.ReplyRecipientName, Me.ReplyRecipientAddress})
        Me.DataGridViewReplyRecipients.Font = Nothing
        Me.DataGridViewReplyRecipients.MultiSelect = False
        Me.DataGridViewReplyRecipients.Name = "DataGridViewReplyRecipients"
        Me.DataGridViewReplyRecipients.ReadOnly = True
        Me.DataGridViewReplyRecipients.RowHeadersVisible = False
        Me.DataGridViewReplyRecipients.RowTemplate.Height = 21
        Me.DataGridViewReplyRecipients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ReplyRecipientType
        '
        Me.ReplyRecipientType.Frozen = True
        resources.ApplyResources(Me.ReplyRecipientType, "ReplyRecipientType")
        Me.ReplyRecipientType.Name = "ReplyRecipientType"
        Me.ReplyRecipientType.ReadOnly = True
        '
        'ReplyRecipientName
        '
        Me.ReplyRecipientName.Frozen = True
        resources.ApplyResources(Me.ReplyRecipientName, "ReplyRecipientName")
        Me.ReplyRecipientName.Name = "ReplyRecipientName"
        Me.ReplyRecipientName.ReadOnly = True
        '
        'ReplyRecipientAddress
        '
        Me.ReplyRecipientAddress.Frozen = True
        resources.ApplyResources(Me.ReplyRecipientAddress, "ReplyRecipientAddress")
        Me.ReplyRecipientAddress.Name = "ReplyRecipientAddress"
        Me.ReplyRecipientAddress.ReadOnly = True
        '
        'LabelRecipients
        '
        Me.LabelRecipients.AccessibleDescription = Nothing
        Me.LabelRecipients.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelRecipients, "LabelRecipients")
        Me.LabelRecipients.Font = Nothing
        Me.LabelRecipients.Name = "LabelRecipients"
        '
        'LabelReplyRecipients
        '
        Me.LabelReplyRecipients.AccessibleDescription = Nothing
        Me.LabelReplyRecipients.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelReplyRecipients, "LabelReplyRecipients")
        Me.LabelReplyRecipients.Font = Nothing
        Me.LabelReplyRecipients.Name = "LabelReplyRecipients"
        '
        'LabelCheckBody
        '
        Me.LabelCheckBody.AccessibleDescription = Nothing
        Me.LabelCheckBody.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelCheckBody, "LabelCheckBody")
        Me.LabelCheckBody.ForeColor = System.Drawing.Color.Red
        Me.LabelCheckBody.Name = "LabelCheckBody"
        '
        'LabelMessage2
        '
        Me.LabelMessage2.AccessibleDescription = Nothing
        Me.LabelMessage2.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelMessage2, "LabelMessage2")
        Me.LabelMessage2.Font = Nothing
        Me.LabelMessage2.Name = "LabelMessage2"
        '
        'LabelAccount
        '
        Me.LabelAccount.AccessibleDescription = Nothing
        Me.LabelAccount.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelAccount, "LabelAccount")
        Me.LabelAccount.Font = Nothing
        Me.LabelAccount.Name = "LabelAccount"
        '
        'LabelUsingAccount
        '
        Me.LabelUsingAccount.AccessibleDescription = Nothing
        Me.LabelUsingAccount.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelUsingAccount, "LabelUsingAccount")
        Me.LabelUsingAccount.Name = "LabelUsingAccount"
        '
        'CheckRecipientsDialog
        '
        Me.AcceptButton = Me.Send_Button
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.LabelUsingAccount)
        Me.Controls.Add(Me.LabelAccount)
        Me.Controls.Add(Me.LabelMessage2)
        Me.Controls.Add(Me.LabelCheckBody)
        Me.Controls.Add(Me.LabelRecipients)
        Me.Controls.Add(Me.LabelReplyRecipients)
        Me.Controls.Add(Me.DataGridViewReplyRecipients)
        Me.Controls.Add(Me.DataGridViewRecipients)
        Me.Controls.Add(Me.LabelCheckSubject)
        Me.Controls.Add(Me.LabelCheckAttachment)
        Me.Controls.Add(Me.LabelMessage1)
        Me.Controls.Add(Me.PictureBoxIcon)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.LinkAmazon)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckRecipientsDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecipientsContextMenu.ResumeLayout(False)
        CType(Me.DataGridViewReplyRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Send_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents PictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents LinkAmazon As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelMessage1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewRecipients As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewReplyRecipients As System.Windows.Forms.DataGridView
    Friend WithEvents LabelRecipients As System.Windows.Forms.Label
    Friend WithEvents LabelReplyRecipients As System.Windows.Forms.Label
    Private WithEvents LabelCheckAttachment As System.Windows.Forms.Label
    Private WithEvents LabelCheckSubject As System.Windows.Forms.Label
    Private WithEvents LabelCheckBody As System.Windows.Forms.Label
    Friend WithEvents RecipientsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToSafeRecipientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmediatelySend_Button As System.Windows.Forms.Button
    Friend WithEvents LabelMessage2 As System.Windows.Forms.Label
    Friend WithEvents RecipientType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecipientAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReplyRecipientType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReplyRecipientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReplyRecipientAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelAccount As System.Windows.Forms.Label
    Friend WithEvents LabelUsingAccount As System.Windows.Forms.Label

End Class
