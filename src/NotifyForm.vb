''' <summary>
''' Counts down to one message's deferred delivery time and lets the user recheck it or let it go.
''' SetNotifyInfo stores the creation time, subject and delivery time, then starts the timer whose
''' ticks run CountDown; the form stays hidden until 30 or fewer seconds remain. The form can end
''' four ways, each stopping the timer and then closing and disposing it: the ReCheck button raises
''' ReCheck, the Ignore button or reaching zero raises Ignore, and DeleteMail raises neither. Both
''' events carry the creation time so listeners can tell which message the answer belongs to.
''' </summary>
Public Class NotifyForm
    Public Event ReCheck(ByVal creationTime As Date)
    Public Event Ignore(ByVal creationTime As Date)

    Private Sub ReCheck_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReCheck_Button.Click
        ' The method and its type are captured up front so the trace entry at the end can still
        ' name this handler after the form is disposed.
        Dim method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim declaringType As System.Type = method.DeclaringType
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        ' The timer stops before the event is raised, so a later tick cannot also raise Ignore for
        ' the same message.
        CountDownTimer.Stop()
        RaiseEvent ReCheck(_CreationTime)
        Me.Close()
        Me.Dispose()
        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(declaringType.Name & "." & method.Name & " end. FormCreateTime = " & _formCreateTime.ToString("yyyy/MM/dd HH:mm:ss"), TraceEventType.Verbose)
        End If
    End Sub

    Private Sub Ignore_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ignore_Button.Click
        Dim method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim declaringType As System.Type = method.DeclaringType
        CountDownTimer.Stop()
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
        RaiseEvent Ignore(_CreationTime)
        Me.Close()
        Me.Dispose()
        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(declaringType.Name & "." & method.Name & " end. FormCreateTime = " & _formCreateTime.ToString("yyyy/MM/dd HH:mm:ss"), TraceEventType.Verbose)
        End If
    End Sub

    Private Sub SetIcon(ByRef icon As Icon)
        ' The icon is drawn into a 32x32 bitmap. Using disposes only the Graphics; the bitmap
        ' stays alive because the picture box keeps showing it.
        Dim bitmap As New Bitmap(32, 32)
        Using g As Graphics = Graphics.FromImage(bitmap)
            g.DrawIcon(icon, 0, 0)
            Me.PictureBoxIcon.Image = bitmap
        End Using
    End Sub

    Private _CreationTime As Date
    Private _DeferredDeliveryTime As Date
    Public Sub SetNotifyInfo(ByVal creationTime As Date, ByVal subject As String, ByVal deferredDeliveryTime As Date)
        Dim method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim declaringType As System.Type = method.DeclaringType
        _CreationTime = creationTime
        Me.LabelSubject.Text = subject
        _DeferredDeliveryTime = deferredDeliveryTime
        ' CountDown takes no parameters, and Visual Basic's relaxed delegate conversion lets it
        ' handle Tick. The timer starts only here, once the delivery time is known.
        AddHandler CountDownTimer.Tick, AddressOf CountDown
        CountDownTimer.Start()
        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(declaringType.Name & "." & method.Name & " end. CountDown Start. FormCreateTime = " & _formCreateTime.ToString("yyyy/MM/dd HH:mm:ss"), TraceEventType.Verbose)
        End If
    End Sub

    '## Countdown表示
    Private Sub CountDown()
        Dim method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim declaringType As System.Type = method.DeclaringType
        ' The difference is in whole seconds and turns zero or negative once the delivery time
        ' passes. For example, with 45 seconds left only the label changes and the form stays
        ' hidden.
        Dim count As Long = DateDiff(DateInterval.Second, Now, _DeferredDeliveryTime)
        Me.LabelCountDown.Text = String.Format(My.Resources.LabelCountDown, count)
        ' The form is shown on the first tick with 30 seconds or fewer left, and its bar starts
        ' where the ticks from 30 would have left it.
        If 0 < count And count <= 30 And Not Me.Visible Then
            Me.CountDownProgressBar.Value = 30 - count
            Me.Show()
            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteEntry(declaringType.Name & "." & method.Name & " end. NotifyForm.Show() FormCreateTime = " & _formCreateTime.ToString("yyyy/MM/dd HH:mm:ss"), TraceEventType.Information)
            End If
        End If
        ' This also runs on the tick that shows the form. If 20 seconds are left on that tick, the
        ' bar is set to 10 and then 11, and each later tick adds one.
        If 0 < count And count <= 30 Then
            Me.CountDownProgressBar.Value = Me.CountDownProgressBar.Value + 1
        End If
        ' Running out of time counts as Ignore, but DialogResult is left unset.
        If count <= 0 Then
            CountDownTimer.Stop()
            RaiseEvent Ignore(_CreationTime)
            Me.Close()
            Me.Dispose()
            If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
                My.Application.Log.WriteEntry(declaringType.Name & "." & method.Name & " end. NotifyForm.Ignore FormCreateTime = " & _formCreateTime.ToString("yyyy/MM/dd HH:mm:ss"), TraceEventType.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the countdown without raising ReCheck or Ignore, so listeners receive no answer for
    ''' this message.
    ''' </summary>
    Public Sub DeleteMail()
        Dim method As System.Reflection.MethodInfo = System.Reflection.MethodBase.GetCurrentMethod
        Dim declaringType As System.Type = method.DeclaringType
        CountDownTimer.Stop()
        Me.Close()
        Me.Dispose()
        If My.Application.Log.TraceSource.Switch.Level >= SourceLevels.All Then
            My.Application.Log.WriteEntry(declaringType.Name & "." & method.Name & " end. FormCreateTime = " & _formCreateTime.ToString("yyyy/MM/dd HH:mm:ss"), TraceEventType.Verbose)
        End If
    End Sub

    ''' <summary>
    ''' Set once when the instance is created and used only in trace entries to tell forms apart.
    ''' </summary>
    Private _formCreateTime As Date = Now
    '-----------------------------------------------------------------------------
    ' NotifyForm
    '-----------------------------------------------------------------------------
    Public Sub New()
        InitializeComponent() ' この呼び出しは、このコード ファイルを除き、デザイナで必須です。
        ' InitializeComponent() の呼び出しの後で初期化を追加します。
        SetIcon(SystemIcons.Information)
    End Sub

End Class
