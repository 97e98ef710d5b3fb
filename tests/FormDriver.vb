Imports System.Threading
Imports DorvaDorStub

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs MainForm as the program does: shown on a UI thread that runs a message loop, with
''' SearchAddress.config removed before and after.
''' </summary>
Friend Module FormDriver

    Private stub_ As StubServer
    Private uiThreadControl_ As Control

    ''' <summary>
    ''' Mono's Windows Forms posts every synchronization-context call to the thread that first used
    ''' it, so all the forms of a run live on one UI thread.
    ''' </summary>
    Public Sub RunForm(ByVal body As Action(Of MainForm))
        If uiThreadControl_ Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim thread As New Thread(Sub()
                                         uiThreadControl_ = New Control()
                                         uiThreadControl_.CreateControl()
                                         ready.Set()
                                         Application.Run()
                                     End Sub) With {.IsBackground = True}
            thread.SetApartmentState(ApartmentState.STA)
            thread.Start()
            ready.WaitOne()
        End If

        Dim failure As Exception = Nothing
        uiThreadControl_.Invoke(New MethodInvoker(Sub()
                                                      Try
                                                          File.Delete(UserSettings.SettingFilePath)
                                                          Using form As New MainForm()
                                                              form.Show()
                                                              Application.DoEvents()
                                                              body(form)
                                                          End Using
                                                      Catch ex As Exception
                                                          failure = ex
                                                      Finally
                                                          File.Delete(UserSettings.SettingFilePath)
                                                      End Try
                                                  End Sub))
        If failure IsNot Nothing Then
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        End If
    End Sub

    Public Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Fill(ByVal form As Form, ByVal userId As String, ByVal password As String, ByVal inputPath As String, ByVal outputPath As String)
        Find(Of TextBox)(form, "textBoxUserId").Text = userId
        Find(Of TextBox)(form, "textBoxPassword").Text = password
        Find(Of TextBox)(form, "textBoxInputFilePath").Text = inputPath
        Find(Of TextBox)(form, "textBoxOutputFilePath").Text = outputPath
    End Sub

    ''' <summary>
    ''' Handles the form's events until the condition holds or the seconds are over.
    ''' </summary>
    Public Sub PumpUntil(ByVal condition As Func(Of Boolean), ByVal seconds As Double)
        Dim limit = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > limit
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Starts the stand-in admin and geocoding server on http://localhost/ once for the run.
    ''' </summary>
    Public Sub StartStub()
        If stub_ Is Nothing Then
            stub_ = New StubServer(AppDomain.CurrentDomain.BaseDirectory)
            stub_.Start()
        End If
    End Sub

    ''' <summary>
    ''' Writes the lines to a new Shift_JIS file and returns its path.
    ''' </summary>
    Public Function WriteInput(ParamArray lines As String()) As String
        Dim inputPath = NewCsvPath()
        File.WriteAllLines(inputPath, lines, Text.Encoding.GetEncoding("shift_jis"))
        Return inputPath
    End Function

    Public Function NewCsvPath() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
    End Function

End Module
