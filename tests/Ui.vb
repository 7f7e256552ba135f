Imports System.Reflection
Imports System.Linq
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' steps on one thread that owns the program's forms, as the program's own thread
''' does, and answers the modal dialogs that the program shows.
''' </summary>
Public Module Ui
    Private ReadOnly pump As Form = StartPump()
    Private ReadOnly pendingReplies As New List(Of System.Windows.Forms.Timer)

    Private Function StartPump() As Form
        Dim ready As New ManualResetEvent(False)
        Dim owner As Form = Nothing
        Dim thread As New Thread(Sub()
                                     owner = New Form()
                                     owner.CreateControl()
                                     Dim handle As IntPtr = owner.Handle
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
        Return owner
    End Function

    ''' <summary>
    ''' Runs a step on the forms' thread; replies that were not used are dropped after it. A dialog
    ''' that no reply answers is cancelled after a minute, and the step fails.
    ''' </summary>
    Public Sub Run(ByVal steps As Action)
        Dim running As IAsyncResult = pump.BeginInvoke(steps)
        Dim unanswered As String = ""
        If Not running.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(60)) Then
            pump.Invoke(Sub()
                            For Each shown As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                If shown.Modal Then
                                    unanswered &= shown.GetType().Name & " """ & MessageText(shown) & """ "
                                    shown.DialogResult = DialogResult.Cancel
                                End If
                            Next
                        End Sub)
        End If
        Try
            pump.EndInvoke(running)
        Finally
            pump.Invoke(Sub()
                            For Each timer As System.Windows.Forms.Timer In pendingReplies
                                timer.Dispose()
                            Next
                            pendingReplies.Clear()
                        End Sub)
        End Try
        Assert.True(unanswered = "", "no reply answered " & unanswered)
    End Sub

    ''' <summary>Gives the program's default instance of Form1 as the program's code sees it.</summary>
    Public Function MainForm() As Global.HOF_Creator.Form1
        Return Global.HOF_Creator.My.MyProject.Forms.Form1
    End Function

    ''' <summary>Drops the default instance of Form1, so the next step starts with a new window.</summary>
    Public Sub NewMainForm()
        Global.HOF_Creator.My.MyProject.Forms.Form1 = Nothing
        MainForm().Show()
    End Sub

    ''' <summary>
    ''' Replies to the next visible form of type T that fits, once it is shown; to be called on the
    ''' forms' thread before the step that shows the form.
    ''' </summary>
    Public Sub Reply(Of T As Form)(ByVal fits As Func(Of T, Boolean), ByVal answer As Action(Of T))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each shown As Form In Application.OpenForms
                                       Dim dialog As T = TryCast(shown, T)
                                       If dialog IsNot Nothing AndAlso dialog.Visible AndAlso fits(dialog) Then
                                           timer.Stop()
                                           answer(dialog)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        pendingReplies.Add(timer)
        timer.Start()
    End Sub

    ''' <summary>Replies to the next message box whose caption or text holds the words; gives what it showed.</summary>
    Public Function ReplyMessage(ByVal words As String, ByVal button As DialogResult) As List(Of String)
        Dim shown As New List(Of String)
        Reply(Of Form)(Function(f) MessageText(f).Contains(words),
                       Sub(f)
                           shown.Add(MessageText(f))
                           f.DialogResult = button
                       End Sub)
        Return shown
    End Function

    ''' <summary>The caption and text of a message box (Mono draws the text, so it is no control).</summary>
    Public Function MessageText(ByVal box As Form) As String
        Dim textField As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If textField Is Nothing Then Return box.Text
        Return box.Text & ": " & CStr(textField.GetValue(box))
    End Function

    ''' <summary>Replies to the next file dialog with the path, as a user types it and accepts it.</summary>
    Public Sub ReplyFile(ByVal path As String)
        Reply(Of Form)(Function(f) TypeOf f.ActiveControl Is ComboBox AndAlso f.AcceptButton IsNot Nothing AndAlso f.GetType().Namespace = "System.Windows.Forms",
                       Sub(f)
                           f.ActiveControl.Text = path
                           f.AcceptButton.PerformClick()
                       End Sub)
    End Sub

    ''' <summary>Waits, while the forms' thread goes on, until the condition holds there.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        Dim holds As Boolean = False
        Do
            pump.Invoke(Sub() holds = condition())
            If holds OrElse DateTime.Now > deadline Then Exit Do
            Thread.Sleep(100)
        Loop
        Assert.True(holds, "the condition did not come true in time")
    End Sub

    ''' <summary>Opens the file through File > Open, as the user picks it.</summary>
    Public Sub OpenFile(ByVal hofFile As String)
        ReplyFile(hofFile)
        MainForm().OpenHOFToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>A new main window with a copy of tests/data/depot.hof open in it.</summary>
    Public Function OpenDepot() As Global.HOF_Creator.Form1
        NewMainForm()
        OpenFile(DataFile("depot.hof"))
        Return MainForm()
    End Function

    ''' <summary>A copy of a file of tests/data in a folder of its own, for a test to open and change.</summary>
    Public Function DataFile(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "hof-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim copy As String = Path.Combine(folder, name)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name), copy)
        Return copy
    End Function

    ''' <summary>Raises a control's event as Windows Forms raises it for the user's key, click or focus.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal args As EventArgs)
        target.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub
End Module
