Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program itself does, and
''' answers its message boxes and file dialogs so that nothing blocks.
''' </summary>
Friend Module Ui

    ''' <summary>"Caption|Text" of every message box shown, in order.</summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>
    ''' Answers for the next dialogs: a DialogResult for a message box, a path for a file dialog.
    ''' A message box with no answer queued gets its first button (OK or Yes).
    ''' </summary>
    Public ReadOnly Answers As New Queue(Of Object)
    ''' <summary>The message boxes and file dialogs answered, for ProgramTest to dispose.</summary>
    Public ReadOnly Answered As New List(Of Form)

    Private ReadOnly Marshal As Control = StartThread()

    ''' <summary>The program's default form instances (its My.Forms).</summary>
    Friend ReadOnly Property Forms As Global.SEFA.My.MyProject.MyForms
        Get
            Return Global.SEFA.My.MyProject.Forms
        End Get
    End Property

    Private Function StartThread() As Control
        Dim ready As New ManualResetEvent(False)
        Dim target As Control = Nothing
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    target = New Control()
                                    target.CreateControl()
                                    Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                                    AddHandler timer.Tick, AddressOf AnswerDialogs
                                    timer.Start()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    ready.Set()
                                End Try
                                If failure Is Nothing Then Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        ' Without a display the thread can't make its control: every test fails now with that error.
        If failure IsNot Nothing Then Throw New Exception("The forms' thread can't start: " & failure.Message, failure)
        Return target
    End Function

    ''' <summary>Runs the action on the forms' thread; its exception is thrown here.</summary>
    Public Sub Run(action As Action)
        Dim failure As Exception = Nothing
        Marshal.Invoke(New Action(Sub()
                                      Try
                                          action()
                                      Catch ex As Exception
                                          failure = ex
                                      End Try
                                  End Sub))
        If failure IsNot Nothing Then Throw New Exception("On the forms' thread: " & failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Starts the action on the forms' thread without waiting, for one that opens a modal form
    ''' the test then works in. Finish waits for it.
    ''' </summary>
    Public Function Post(action As Action) As IAsyncResult
        Return Marshal.BeginInvoke(action)
    End Function

    Public Sub Finish(posted As IAsyncResult)
        Marshal.EndInvoke(posted)
    End Sub

    Public Function Run(Of T)(func As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = func())
        Return result
    End Function

    ''' <summary>Lets the forms' thread work until the condition holds, or fails after a while.</summary>
    Public Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until Run(condition)
            If Date.Now > deadline Then Throw New TimeoutException("Condition not met in " & seconds & " s")
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Texts of the message boxes shown since the index.</summary>
    Public Function ShownSince(index As Integer) As String
        SyncLock Shown
            Return String.Join(vbLf, Shown.Skip(index))
        End SyncLock
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Answered.Add(f)
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                SyncLock Shown
                    Shown.Add(f.Text & "|" & text)
                End SyncLock
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim wanted = If(Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is DialogResult, Answers.Dequeue(), buttons(0).DialogResult)
                buttons.First(Function(b) b.DialogResult = CType(wanted, DialogResult)).PerformClick()
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                Answered.Add(f)
                Dim fileName = f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                If Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is String Then
                    fileName.Text = CStr(Answers.Dequeue())
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                Else
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                End If
            End If
        Next
    End Sub

    ''' <summary>Raises a control's protected event method, as a key press or a mouse click does.</summary>
    Public Sub Raise(target As Control, method As String, args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

End Module
