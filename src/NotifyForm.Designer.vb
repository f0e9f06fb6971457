<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotifyForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NotifyForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ReCheck_Button = New System.Windows.Forms.Button()
        Me.Ignore_Button = New System.Windows.Forms.Button()
        Me.CountDownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LabelCountDown = New System.Windows.Forms.Label()
        Me.LabelSubjectTitle = New System.Windows.Forms.Label()
        Me.PictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.LabelSubject = New System.Windows.Forms.Label()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.CountDownProgressBar = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AccessibleDescription = Nothing
        Me.TableLayoutPanel1.AccessibleName = Nothing
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackgroundImage = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.ReCheck_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ignore_Button, 1, 0)
        Me.TableLayoutPanel1.Font = Nothing
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ReCheck_Button
        '
        Me.ReCheck_Button.AccessibleDescription = Nothing
        Me.ReCheck_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.ReCheck_Button, "ReCheck_Button")
        Me.ReCheck_Button.BackgroundImage = Nothing
        Me.ReCheck_Button.Font = Nothing
        Me.ReCheck_Button.Name = "ReCheck_Button"
        '
        'Ignore_Button
        '
        Me.Ignore_Button.AccessibleDescription = Nothing
        Me.Ignore_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Ignore_Button, "Ignore_Button")
        Me.Ignore_Button.BackgroundImage = Nothing
        Me.Ignore_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Ignore_Button.Font = Nothing
        Me.Ignore_Button.Name = "Ignore_Button"
        Me.Ignore_Button.UseVisualStyleBackColor = True
        '
        'CountDownTimer
        '
        Me.CountDownTimer.Interval = 1000
        '
        'LabelCountDown
        '
        Me.LabelCountDown.AccessibleDescription = Nothing
        Me.LabelCountDown.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelCountDown, "LabelCountDown")
        Me.LabelCountDown.ForeColor = System.Drawing.Color.Red
        Me.LabelCountDown.Name = "LabelCountDown"
        '
        'LabelSubjectTitle
        '
        Me.LabelSubjectTitle.AccessibleDescription = Nothing
        Me.LabelSubjectTitle.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelSubjectTitle, "LabelSubjectTitle")
        Me.LabelSubjectTitle.Font = Nothing
        Me.LabelSubjectTitle.Name = "LabelSubjectTitle"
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
        'LabelSubject
        '
        Me.LabelSubject.AccessibleDescription = Nothing
        Me.LabelSubject.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelSubject, "LabelSubject")
        Me.LabelSubject.Font = Nothing
        Me.LabelSubject.Name = "LabelSubject"
        '
        'LabelMessage
        '
        Me.LabelMessage.AccessibleDescription = Nothing
        Me.LabelMessage.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelMessage, "LabelMessage")
        Me.LabelMessage.Font = Nothing
        Me.LabelMessage.Name = "LabelMessage"
        '
        'CountDownProgressBar
        '
        Me.CountDownProgressBar.AccessibleDescription = Nothing
        Me.CountDownProgressBar.AccessibleName = Nothing
        resources.ApplyResources(Me.CountDownProgressBar, "CountDownProgressBar")
        Me.CountDownProgressBar.BackgroundImage = Nothing
        Me.CountDownProgressBar.Font = Nothing
        Me.CountDownProgressBar.Maximum = 30
        Me.CountDownProgressBar.Name = "CountDownProgressBar"
        '
        'NotifyForm
        '
        Me.AcceptButton = Me.ReCheck_Button
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.Ignore_Button
        Me.ControlBox = False
        Me.Controls.Add(Me.CountDownProgressBar)
        Me.Controls.Add(Me.LabelMessage)
        Me.Controls.Add(Me.LabelSubject)
        Me.Controls.Add(Me.PictureBoxIcon)
        Me.Controls.Add(Me.LabelSubjectTitle)
        Me.Controls.Add(Me.LabelCountDown)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NotifyForm"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ReCheck_Button As System.Windows.Forms.Button
    Friend WithEvents Ignore_Button As System.Windows.Forms.Button
    Friend WithEvents CountDownTimer As System.Windows.Forms.Timer
    Friend WithEvents LabelCountDown As System.Windows.Forms.Label
    Friend WithEvents LabelSubjectTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSubject As System.Windows.Forms.Label
    Friend WithEvents LabelMessage As System.Windows.Forms.Label
    Friend WithEvents CountDownProgressBar As System.Windows.Forms.ProgressBar
End Class
