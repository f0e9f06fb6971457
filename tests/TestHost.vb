Imports Microsoft.VisualStudio.Tools.Office
Imports Outlook = Microsoft.Office.Interop.Outlook

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the add-in's settings, and one add-in loaded by the stand-in Outlook, since
''' Globals.ThisAddIn can be set only once in a run.
''' </summary>
Friend Module TestHost

    Private _outlook As Outlook.Application

    ' Each test starts from the default settings. It also gets its own My.Application, and so its own
    ' log; Mono's FileLogTraceListener cannot share the log file with another, so tests log to none.
    Friend Sub PrepareTest()
        Settings.Reset()
        Global.CheckRecipientsAddIn2007.My.MyProject.Application.Log.TraceSource.Listeners.Remove("FileLog")
    End Sub

    Friend ReadOnly Property Settings() As Global.CheckRecipientsAddIn2007.My.MySettings
        Get
            Return Global.CheckRecipientsAddIn2007.My.MySettings.Default
        End Get
    End Property

    ' Loads the add-in as Outlook does, on first use.
    Friend ReadOnly Property OutlookWithAddIn() As Outlook.Application
        Get
            If _outlook Is Nothing Then
                _outlook = New Outlook.Application
                Dim addIn As IOfficeEntryPoint = New ThisAddIn
                addIn.Initialize(_outlook)
                addIn.InitializeDataBindings()
                addIn.FinishInitialization()
            End If
            Return _outlook
        End Get
    End Property

    Friend Function NewMail(ByVal host As Outlook.Application, ByVal subject As String, ByVal body As String) As Outlook.MailItem
        Dim mail As Outlook.MailItem = CType(host.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
        mail.Subject = subject
        mail.Body = body
        Return mail
    End Function

    Friend Function NewRecipientInfo(ByVal type As String, ByVal name As String, ByVal address As String, ByVal color As Color) As RecipientInfo
        Dim info As New RecipientInfo
        info.SetRecipientInfo(type, name, address, color)
        Return info
    End Function

    ' Each row as "type name address colour".
    Friend Function RowTexts(ByVal grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(row) String.Join(" ", row.Cells(0).Value, row.Cells(1).Value, row.Cells(2).Value, row.DefaultCellStyle.ForeColor.Name)).ToArray()
    End Function

    ' Answers Mono's file dialog with a path, as typing it and pressing Open does.
    Friend Sub OpenFile(ByVal dialog As Form, ByVal path As String)
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
    End Sub

End Module

''' <summary>
''' Answers modal windows as a user would: a WinForms timer on the test's thread waits until the
''' topmost modal form is of the next answer's type and runs the answer on it. A modal window that
''' no answer fits is closed after five seconds and reported when this is disposed, as are answers
''' never used, so that a test fails instead of hanging.
''' </summary>
Friend NotInheritable Class ModalAnswers
    Implements IDisposable

    Private ReadOnly _answers As New Queue(Of (FormType As String, Act As Action(Of Form)))
    Private ReadOnly _unanswered As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 50}
    Private _answered As Form
    Private _waitingSince As Date = Now

    Public Sub New(ByVal ParamArray answers() As (FormType As String, Act As Action(Of Form)))
        For Each answer In answers
            _answers.Enqueue(answer)
        Next
        AddHandler _timer.Tick, AddressOf AnswerTopmost
        _timer.Start()
    End Sub

    Private Sub AnswerTopmost(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
        If top Is Nothing Then
            _waitingSince = Now
        ElseIf top IsNot _answered AndAlso _answers.Count > 0 AndAlso top.GetType().Name = _answers.Peek().FormType Then
            _answered = top
            _waitingSince = Now
            top.BeginInvoke(_answers.Dequeue().Act, top)
        ElseIf Now > _waitingSince.AddSeconds(5) Then
            _unanswered.Add(top.GetType().Name)
            _waitingSince = Now
            top.DialogResult = DialogResult.Abort
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
        Assert.Empty(_unanswered)
        Assert.Empty(_answers.Select(Function(answer) answer.FormType))
    End Sub

End Class
