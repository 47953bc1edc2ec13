Imports System.Net
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's windows on one UI thread (under Xvfb) with the stand-in web server, and
''' answers the modal dialogs it opens, in the order they appear.
''' </summary>
Public Module Ui
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private host As Control
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New HashSet(Of Form)

    Private Sub Start()
        If host IsNot Nothing Then Return
        Dim listener = WebServer.Server.Start(0)
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
        File.Delete(Path.Combine(Folder, "setting.xml"))
        Dim ready As New ManualResetEventSlim
        Dim thread As New Thread(
            Sub()
                Dim control As New Control
                Dim handle = control.Handle
                Dim timer As New Windows.Forms.Timer With {.Interval = 200}
                AddHandler timer.Tick, AddressOf Answer
                timer.Start()
                host = control
                ready.Set()
                Application.Run()
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.Wait()
        ' Ends the UI thread before the runtime aborts it in the middle of a paint (exit code 1).
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            host.Invoke(New Action(AddressOf Application.ExitThread))
                                                            thread.Join(5000)
                                                        End Sub
    End Sub

    ''' <summary>The newest modal window that shows gets the next answer.</summary>
    Private Sub Answer(sender As Object, e As EventArgs)
        If answers.Count = 0 Then Return
        For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If f.Visible AndAlso f.Modal AndAlso answered.Add(f) Then
                Dim action = answers.Dequeue()
                f.BeginInvoke(Sub()
                                  Try
                                      action(f)
                                  Catch ex As Exception
                                      Console.Error.WriteLine(ex)
                                  End Try
                              End Sub)
                Return
            End If
        Next
    End Sub

    ''' <summary>Runs work on the UI thread, answering the dialogs given; each must show.</summary>
    Public Function Run(Of T)(work As Func(Of T), ParamArray dialogs() As Action(Of Form)) As T
        Start()
        If Not host.InvokeRequired Then Return work()
        For Each d In dialogs
            answers.Enqueue(d)
        Next
        Dim result As T
        Dim failure As Exception = Nothing
        Dim done = host.BeginInvoke(Sub()
                                        Try
                                            result = work()
                                        Catch ex As Exception
                                            failure = ex
                                        End Try
                                    End Sub)
        Dim finished = done.AsyncWaitHandle.WaitOne(120000)
        Dim left = answers.Count
        answers.Clear()
        If Not finished Then Throw New TimeoutException("the window did not return")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
        Assert.True(left = 0, left & " expected dialog(s) did not show")
        Return result
    End Function

    Public Sub Run(work As Action, ParamArray dialogs() As Action(Of Form))
        Run(Function()
                work()
                Return True
            End Function, dialogs)
    End Sub

    ''' <summary>The program's main window (its default instance, as the program uses it).</summary>
    Public ReadOnly Property Main As Global.DB_Editor.DB_Editor
        Get
            Return Run(Function()
                           Dim form = Global.DB_Editor.My.MyProject.Forms.DB_Editor
                           If Not form.Visible Then form.Show()
                           Return form
                       End Function)
        End Get
    End Property

    Public Function Controls(root As Control) As IEnumerable(Of Control)
        Return root.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ''' <summary>Presses the button whose text is given (a message box's OK, Yes, No ...).</summary>
    Public Function Press(text As String) As Action(Of Form)
        Return Sub(f) Controls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ''' <summary>Writes the text in the dialog's editable box and accepts (file dialogs, InputBox).</summary>
    Public Function Enter(text As String) As Action(Of Form)
        Return Sub(f)
                   For Each box In Controls(f).Where(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
                       box.Text = text
                   Next
                   f.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>Calls a member the form keeps private (its event handlers).</summary>
    Public Sub Handler(target As Object, name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    ''' <summary>Runs work with the stand-in server serving the given folder.</summary>
    Public Sub Serving(root As String, work As Action)
        Dim kept = WebServer.Server.Root
        Try
            WebServer.Server.Root = root
            work()
        Finally
            WebServer.Server.Root = kept
        End Try
    End Sub

    Public Function Data(ParamArray parts() As String) As String
        Return Path.Combine({Folder, "data"}.Concat(parts).ToArray())
    End Function

    ''' <summary>File > Open of the sample database (saved by the program after a satellite import).</summary>
    Public Sub OpenSample()
        Run(Sub() Main.ApriStripMenuItem.PerformClick(), Enter(Data("sample.tar.gz")))
    End Sub
End Module
