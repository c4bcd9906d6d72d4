<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window once for all tests, on its own STA thread with a message loop,
''' as the program runs it; tests hand their work to that thread through Ui. A timer of the window's
''' thread takes the work from a queue, so no other thread calls into the X11 driver (Mono's
''' Control.Invoke across threads can hang).
''' </summary>
Module TestApp

    Private main As Form1
    Private ready As New Threading.ManualResetEvent(False)
    Private queue As New Concurrent.ConcurrentQueue(Of Action)

    Function MainForm() As Form1
        SyncLock ready
            If main Is Nothing Then
                Dim t As New Threading.Thread(
                    Sub()
                        main = New Form1
                        'the work waits for the window to show (or a second, should Shown not come)
                        Dim shown As Boolean = False
                        Dim ticks As Integer = 0
                        AddHandler main.Shown, Sub() shown = True
                        Dim pump As New Timer With {.Interval = 5}
                        AddHandler pump.Tick,
                            Sub()
                                ticks += 1
                                If Not shown And ticks < 200 Then Exit Sub
                                ready.Set()
                                Dim work As Action = Nothing
                                Do While queue.TryDequeue(work)
                                    work()
                                Loop
                            End Sub
                        pump.Start()
                        Application.Run(main)
                    End Sub)
                t.SetApartmentState(Threading.ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Return main
    End Function

    Sub Ui(ByVal work As Action)
        MainForm()
        Dim done As New Threading.ManualResetEvent(False)
        Dim failure As Exception = Nothing
        queue.Enqueue(Sub()
                          Try
                              work()
                          Catch ex As Exception
                              failure = ex
                          End Try
                          done.Set()
                      End Sub)
        done.WaitOne()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Calls a Private or Protected member, such as an event handler or OnKeyDown, as the event would.
    ''' </summary>
    Sub CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Sends PictureBox2 a left-button mouse event ("Down", "Move", "Up") at display pixel x, y.
    ''' </summary>
    Sub Mouse(ByVal f As Form1, ByVal what As String, ByVal x As Integer, ByVal y As Integer)
        CallPrivate(f, "PictureBox2_Mouse" & what, f.PictureBox2, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' Answers the next MessageBox that the UI thread shows with result; the timer stays enabled
    ''' until one is answered.
    ''' </summary>
    Function AnswerNextMessage(ByVal result As DialogResult) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each box As Form In Application.OpenForms
                                   If box.GetType().Name.Contains("MessageBox") Then
                                       t.Dispose()
                                       box.DialogResult = result
                                       Exit Sub
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' A 24 bpp bitmap of the given size, white, with the given dpi.
    ''' </summary>
    Function WhiteBitmap(ByVal w As Integer, ByVal h As Integer, Optional ByVal dpi As Single = 100) As Bitmap
        Dim b As New Bitmap(w, h, PixelFormat.Format24bppRgb)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
        End Using
        b.SetResolution(dpi, dpi)
        Return b
    End Function

    ''' <summary>
    ''' A new empty folder for a test's files.
    ''' </summary>
    Function TestFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "zalberel-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

End Module
