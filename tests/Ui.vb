Imports System.Reflection
Imports System.Threading
Imports Blade_Runner_NGI.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's steps on the program's UI thread, which all tests share, and answers the dialogs
''' that the steps raise.
''' </summary>
Friend Module Ui

    Private ReadOnly Answers As New Dictionary(Of String, String)
    Private ReadOnly Shown As New List(Of String)

    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread
    Private Watcher As Timer

    ''' <summary>
    ''' Runs body on the one UI thread that every test shares (Mono posts a BackgroundWorker's
    ''' completion to the first thread that made a form), then closes the forms it left open.
    ''' </summary>
    Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            Watcher = New Timer(AddressOf Answer, Nothing, 100, 100)
            UiThread = New Thread(Sub()
                                      For Each item In Work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        SyncLock Shown
            Shown.Clear()
            Answers.Clear()
        End SyncLock
        Dim failure As Exception = Nothing
        Using finished As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             Try
                                 ' A failed test lets its install finish, so that no dialog of it outlives the test.
                                 If failure IsNot Nothing Then Pump(Function() Not MyProject.Forms.GUI.Wizard.IsBusy)
                                 MyProject.Computer.Audio.Stop()
                                 MyProject.Forms.Init = Nothing
                                 MyProject.Forms.GUI = Nothing
                             Catch ex As TimeoutException
                             Finally
                                 finished.Set()
                             End Try
                         End Try
                     End Sub)
            finished.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The button (OK, Cancel, Yes, No) to click in a dialog whose text starts with start; OK by default.</summary>
    Sub Reply(ByVal start As String, ByVal button As String)
        SyncLock Shown
            Answers(start) = button
        End SyncLock
    End Sub

    Function Saw(ByVal start As String) As Boolean
        Return Times(start) > 0
    End Function

    ''' <summary>How many of the dialogs answered so far had a text that starts with start.</summary>
    Function Times(ByVal start As String) As Integer
        SyncLock Shown
            Return Shown.Where(Function(text) text.StartsWith(start)).Count()
        End SyncLock
    End Function

    Private ReadOnly Answered As New HashSet(Of Form)

    Private Sub Answer(ByVal state As Object)
        If Not Monitor.TryEnter(Answered) Then Return
        Try
            For Each form In Application.OpenForms.Cast(Of Form).ToList()
                If Not form.Modal OrElse Not form.Visible OrElse Answered.Contains(form) Then Continue For
                Dim text = form.Text
                If form.GetType().Name = "MessageBoxForm" Then text = CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
                Dim button = "OK"
                SyncLock Shown
                    For Each pair In Answers
                        If text.StartsWith(pair.Key) Then button = pair.Value
                    Next
                End SyncLock
                If CBool(form.Invoke(Function() Click(form, text, button))) Then Answered.Add(form)
            Next
        Catch ex As Exception
            ' A dialog that closes or changes while it is looked at is looked at again on the next tick.
        Finally
            Monitor.Exit(Answered)
        End Try
    End Sub

    Private Function Click(ByVal form As Form, ByVal text As String, ByVal name As String) As Boolean
        Dim button = form.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = name)
        If button Is Nothing OrElse Not button.CanSelect Then Return False
        SyncLock Shown
            Shown.Add(text)
        End SyncLock
        button.PerformClick()
        Return True
    End Function

    ''' <summary>Starts the program as it starts itself: the splash, then the main window once it has faded in.</summary>
    Function Start() As GUI
        MyProject.Forms.Init.Show()
        Dim gui = MyProject.Forms.GUI
        Pump(Function() gui.Visible AndAlso Not gui.styOpacitySrt.Enabled)
        Return gui
    End Function

    ''' <summary>Lets the UI thread's timers and messages run until done is True.</summary>
    Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until done()
            If Date.Now > deadline Then
                SyncLock Shown
                    Throw New TimeoutException("Waited " & seconds & " s in vain; message boxes seen: " & String.Join(" | ", Shown))
                End SyncLock
            End If
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Raises one of a control's protected On... methods, as a click or a mouse move does.</summary>
    Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

End Module
