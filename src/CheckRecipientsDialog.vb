' A confirmation dialog shown before a message is sent. The caller passes a CheckResult to
' SetCheckResult, which shows the matching warning labels and the account name, switches the icon
' to an exclamation when any check failed, and fills two grids: one with recipients and one with
' reply recipients. The Send, immediate-send and Cancel buttons each set DialogResult and
' isSendCancel, and the caller reads these flags after the dialog closes. Right-clicking a row in
' the recipients grid makes that row current, so the context-menu handler can add its address to
' the stored safe list as an anchored regex.
Imports System.Text.RegularExpressions

Public Class CheckRecipientsDialog
#Region "const"
    'DataGridViewRecipientsカラム位置
    Private Const TYPE_CELL As Integer = 0
    ''' <summary>
    ''' Column indexes in the order SetRecipients adds its three cells; they must match the grid's
    ''' column layout.
    ''' </summary>
    Private Const NAME_CELL As Integer = 1
    Private Const ADDRESS_CELL As Integer = 2
#End Region

#Region "field"
    ''' <summary>
    ''' Defaults to True so that closing the dialog without either send button, for example from the
    ''' title bar, counts as a cancel.
    ''' </summary>
    Private _isSendCancel As Boolean = True
    ''' <summary>
    ''' Only ImmediatelySend_Button_Click sets this to True.
    ''' </summary>
    Private _isImmediatelySend As Boolean = False
#End Region

#Region "Message Button Event"
    '送信ボタンクリック
    Private Sub Send_Button_Click( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Send_Button.Click

        isSendCancel = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    '即時送信ボタンクリック
    Private Sub ImmediatelySend_Button_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles ImmediatelySend_Button.Click

        ' Set before Close so that the caller sees the flag as soon as ShowDialog returns.
        SetImmediatelySend(True)
        isSendCancel = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    'キャンセルボタンクリック
    Private Sub Cancel_Button_Click( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Cancel_Button.Click

        isSendCancel = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Method"
    '初期設定
    Public Sub New()

        InitializeComponent()

        'LinkAmazonにリンク情報を設定
        LinkAmazon.Links.Add(0, LinkAmazon.Text.Length, My.Resources.LinkAmazonAffiliate)

        ' Immediate sending is only offered when deferred delivery is enabled in settings.
        If My.Settings.UseDeferredDelivery = False Then
            ImmediatelySend_Button.Enabled = False
        End If

        ' Starts with the question icon; SetCheckResult may replace it with the exclamation icon.
        SetIcon(SystemIcons.Question)
    End Sub

    'ダイアログのアイコンを置き換える
    Private Sub SetIcon(ByRef icon As Icon)
        ' Renders the icon onto a 32x32 bitmap for the PictureBox; Using disposes only the
        ' Graphics, and the bitmap stays in use as the image.
        Dim bmp As New Bitmap(32, 32)

        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawIcon(icon, 0, 0)
            Me.PictureBoxIcon.Image = bmp
        End Using
    End Sub

    '宛先をDataGridViewに設定する
    Private Sub SetRecipients(ByRef dataGridView As DataGridView, _
                              ByVal recipientInfos As ArrayList, _
                              ByVal isSetContextMenu As Boolean)
        Dim recipientInfo As RecipientInfo
        ' Each RecipientInfo becomes one row with type, name and address, drawn in the item's
        ' colour.
        For Each recipientInfo In recipientInfos
            Dim row As New DataGridViewRow
            row.Cells.Add(New DataGridViewTextBoxCell)
            row.Cells.Add(New DataGridViewTextBoxCell)
            row.Cells.Add(New DataGridViewTextBoxCell)
            row.Cells(TYPE_CELL).Value = recipientInfo.Type
            row.Cells(NAME_CELL).Value = recipientInfo.Name
            row.Cells(ADDRESS_CELL).Value = recipientInfo.Address
            row.DefaultCellStyle.ForeColor = recipientInfo.Color
            ' Only rows in the main recipients grid get the context menu, which is why the
            ' safe-list handler reads only that grid.
            If isSetContextMenu Then
                row.ContextMenuStrip = Me.RecipientsContextMenu
            End If
            dataGridView.Rows.Add(row)
        Next
    End Sub

    '送信を中止したか
    Public Property isSendCancel() As Boolean
        Get
            Return _isSendCancel
        End Get
        Set(ByVal value As Boolean)
            _isSendCancel = value
        End Set
    End Property

    '即時送信したか
    Public ReadOnly Property isImmediatelySend() As Boolean
        Get
            Return _isImmediatelySend
        End Get
    End Property

    '即時送信するか設定する
    Private Sub SetImmediatelySend(ByVal isImmediatelySend As Boolean)
        _isImmediatelySend = isImmediatelySend
    End Sub

    '宛先チェックの結果をダイアログに反映する
    Public Sub SetCheckResult(ByVal checkResult As CheckResult)
        LabelCheckSubject.Visible = checkResult.HasSubjectError
        LabelCheckAttachment.Visible = checkResult.HasAttachmentError
        LabelCheckBody.Visible = checkResult.HasBodyError
        LabelUsingAccount.Text = checkResult.UsingAccountName

        ' HasCheckError decides the icon on its own, separately from the three label flags above.
        If checkResult.HasCheckError Then
            SetIcon(SystemIcons.Exclamation)
        End If

        SetRecipients(Me.DataGridViewRecipients, checkResult.RecipientInfos, True)
        SetRecipients(Me.DataGridViewReplyRecipients, checkResult.ReplyRecipientInfos, False)

    End Sub

    'リンクをクリックした時
    Private Sub LinkAmazon_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAmazon.LinkClicked
        ' Opens the link data added in the constructor with the system's default handler.
        System.Diagnostics.Process.Start(LinkAmazon.Links.Item(0).LinkData.ToString())
    End Sub

    '安全リストに追加をクリック
    Private Sub AddToSafeRecipientToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToSafeRecipientToolStripMenuItem.Click

        Dim canAdd As Boolean = True
        Dim checkAddress As String = CStr(DataGridViewRecipients.CurrentRow.Cells(ADDRESS_CELL).Value)

        For Each safeMailAddress As String In My.Settings.CheckRecipients
            If Regex.IsMatch(checkAddress, safeMailAddress) Then
                canAdd = False
            End If
        Next

        If canAdd Then
            ' Escaped and anchored, the entry matches this address alone.
            My.Settings.CheckRecipients.Add("^" & Regex.Escape(checkAddress) & "$")
            My.Settings.Save()
            ' Turning the row black marks the address as now safe.
            DataGridViewRecipients.CurrentRow.DefaultCellStyle.ForeColor = Color.Black
            MessageBox.Show(String.Format(My.Resources.MessageAddSafeList, checkAddress), _
                            My.Application.Info.Title, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
        Else
            MessageBox.Show(My.Resources.MessageItemAlreadyAdded, _
                            My.Application.Info.Title, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
        End If
    End Sub

    'ダイアログが開いた時
    Private Sub CheckRecipientsDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Clears the initial current cell so that no row looks selected when the dialog opens.
        Me.DataGridViewRecipients.CurrentCell = Nothing
        Me.DataGridViewReplyRecipients.CurrentCell = Nothing
    End Sub

    '右クリックされた時、クリックされたセルを選択状態にする
    Private Sub DataGridViewRecipients_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewRecipients.CellMouseDown
        ' Negative indexes mean a header was clicked, and those clicks are ignored. Selecting the
        ' row before the menu opens makes CurrentRow the clicked row.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            'マウスの位置の行を選択する
            DataGridViewRecipients.ClearSelection()
            DataGridViewRecipients.Rows(e.RowIndex).Selected = True
            'マウスの位置のセルをアクティブにする
            DataGridViewRecipients.CurrentCell = DataGridViewRecipients(e.ColumnIndex, e.RowIndex)
        End If
    End Sub
#End Region

End Class
