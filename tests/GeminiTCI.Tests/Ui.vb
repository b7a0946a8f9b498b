Imports System.Threading
Imports System.Windows.Forms
Imports GeminiTCI

''' <summary>
''' The program in this process: one UI thread with a message loop, on which Main1 (the form's
''' default instance, as the program itself uses it) lives for the whole test run.
''' </summary>
Public Module Ui
    Public Const AppName As String = "GeminiMultiControl"
    Private ctx As SynchronizationContext
    Private ReadOnly startLock As New Object

    Public Sub Start()
        SyncLock startLock
            If ctx IsNot Nothing Then Return
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                    ctx = SynchronizationContext.Current
                                    ready.Set()
                                    Application.Run()
                                End Sub) With {.IsBackground = True}
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ready.WaitOne()
            ClearSettings()
            SaveSetting(AppName, "General", "DisableCheckUpdates", "1")
            SaveSetting(AppName, "Radio", "Type", "None")
            SaveSetting(AppName, "Amplifier", "GeminiAddress", "127.0.0.1")
            SaveSetting(AppName, "Amplifier", "GeminiPort", CStr(StandIn.FreePort()))
            Post(Sub() M.Show())
            Assert.True(WaitFor(Function() M.Visible))
            ' The test runner's own argument must not be taken for a command.
            [Do](Sub() M.extCmdBuffer = "")
        End SyncLock
    End Sub

    ''' <summary>
    ''' Closes what is left open (a message box would keep Mono from exiting) and ends the UI thread.
    ''' </summary>
    Public Sub Finish()
        If ctx Is Nothing Then Return
        While Not NoMessageBox()
            Answer(DialogResult.Cancel)
        End While
        Post(Sub() Application.Exit())
    End Sub

    ''' <summary>
    ''' Main1's default instance; only on the UI thread.
    ''' </summary>
    Public ReadOnly Property M As Main1
        Get
            Return GeminiTCI.My.MyProject.Forms.Main1
        End Get
    End Property

    Public Function Run(Of T)(f As Func(Of T)) As T
        Dim result As T
        Dim failure As Exception = Nothing
        ctx.Send(Sub()
                     Try
                         result = f()
                     Catch ex As Exception
                         failure = ex
                     End Try
                 End Sub, Nothing)
        If failure IsNot Nothing Then Throw New Exception("on the UI thread: " & failure.Message, failure)
        Return result
    End Function

    Public Sub [Do](a As Action)
        Run(Function()
                a()
                Return True
            End Function)
    End Sub

    ''' <summary>
    ''' Queues an action and returns at once (for one that opens a modal dialog).
    ''' </summary>
    Public Sub Post(a As Action)
        ctx.Post(Sub() a(), Nothing)
    End Sub

    ''' <summary>
    ''' A click as the user gives it (Label and PictureBox have no PerformClick).
    ''' </summary>
    Public Sub Click(c As Control)
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Raises one of a form's private event handlers, as its control would (mouse, hover).
    ''' </summary>
    Public Sub Raise(target As Object, handler As String, sender As Object, e As EventArgs)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {sender, e})
    End Sub

    ''' <summary>
    ''' Waits until the condition holds (checked on the UI thread).
    ''' </summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Double = 15) As Boolean
        Return Until(Function() Run(cond), seconds)
    End Function

    ''' <summary>
    ''' Waits until the condition holds (checked on this thread).
    ''' </summary>
    Public Function Until(cond As Func(Of Boolean), Optional seconds As Double = 15) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do
            If cond() Then Return True
            Thread.Sleep(50)
        Loop While Now < deadline
        Return False
    End Function

    Public Sub ClearSettings()
        Try
            DeleteSetting(AppName)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the settings (section, key, value, ...) in place of all others and re-inits the
    ''' program as its Re-Init menu does.
    ''' </summary>
    Public Sub ReInit(ParamArray settings As String())
        Start()
        While Not NoMessageBox()
            Answer(DialogResult.Cancel)
        End While
        ' On the UI thread, where the program writes its own settings too.
        [Do](Sub()
                 ClearSettings()
                 SaveSetting(AppName, "General", "DisableCheckUpdates", "1")
                 For i = 0 To settings.Length - 1 Step 3
                     SaveSetting(AppName, settings(i), settings(i + 1), settings(i + 2))
                 Next
             End Sub)
        Dim done As Boolean = False
        Post(Async Sub()
                 Await M.CloseAllConnections()
                 M.ResetVariables()
                 M.initApp()
                 done = True
             End Sub)
        Assert.True(WaitFor(Function() done AndAlso Not M.TimerConnectDelay.Enabled), "Re-Init did not finish")
    End Sub

    ''' <summary>
    ''' Re-inits with no radio link and the amplifier's address at a port nothing listens on.
    ''' </summary>
    Public Sub NoAmplifier()
        ReInit("Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(StandIn.FreePort()))
    End Sub

    ''' <summary>
    ''' Re-inits with no radio link and the amplifier at the stand-in (and the extra settings), and
    ''' waits for the log-on and the amplifier's first state.
    ''' </summary>
    Public Sub Connect(amp As StandIn, ParamArray extra As String())
        ReInit({"Radio", "Type", "None", "Amplifier", "GeminiAddress", "127.0.0.1", "Amplifier", "GeminiPort", CStr(amp.Port)}.Concat(extra).ToArray())
        Assert.True(WaitFor(Function() M.Gemini.geminiAlive AndAlso M.lblGeminiState.Text = "Standby" AndAlso M.lblGeminiConnection.Text = "CONNECTED" AndAlso
                                M.btnRun.Enabled AndAlso M.InitLevelMeterFinished), "no log-on")
    End Sub

    ''' <summary>
    ''' The open message box (Mono's MessageBoxForm), or Nothing; only on the UI thread.
    ''' </summary>
    Private Function MessageBoxForm() As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
    End Function

    Private Function TextOf(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function

    ''' <summary>
    ''' Waits for a message box, answers it with the given result and returns its text.
    ''' </summary>
    Public Function Answer(Optional result As DialogResult = DialogResult.OK, Optional seconds As Double = 15) As String
        Assert.True(WaitFor(Function() MessageBoxForm() IsNot Nothing, seconds), "no message box")
        Return Run(Function()
                       Dim box As Form = MessageBoxForm()
                       box.DialogResult = result
                       Return TextOf(box)
                   End Function)
    End Function

    Public Function NoMessageBox() As Boolean
        Return Run(Function() MessageBoxForm() Is Nothing)
    End Function
End Module
