' Helpers for the tests: the program's globals are shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestSupport

    ''' <summary>
    ''' Runs action on this thread while a timer answers every modal window that opens (message
    ''' boxes and dialogs) with answer(form); the default answer closes it. Returns the captions
    ''' and texts of the windows answered.
    ''' </summary>
    Function Answering(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not f.Modal OrElse f.Tag Is "answered" Then Continue For
                                   Dim text = String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                                   seen.Add(f.Text & ": " & text)
                                   If answer Is Nothing OrElse answer(f) Then f.Tag = "answered" : f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>A fresh folder under the temp folder, ending in a separator as SYS paths do.</summary>
    Function NewFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "countpro-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d & Path.DirectorySeparatorChar
    End Function

    ''' <summary>Writes the headers of an AVI file of the given length (25 frames a second, no frames).</summary>
    Sub MakeAvi(file As String, seconds As Integer)
        Using w As New BinaryWriter(IO.File.Create(file))
            Dim ascii = Sub(t As String) w.Write(Text.Encoding.ASCII.GetBytes(t))
            ascii("RIFF") : w.Write(4 + 12 + 64 + 12) : ascii("AVI ")
            ascii("LIST") : w.Write(4 + 64) : ascii("hdrl")
            ascii("avih") : w.Write(56)
            For Each v In {40000, 0, 0, 0, seconds * 25, 0, 1, 0, 320, 240, 0, 0, 0, 0}
                w.Write(v)
            Next
            ascii("LIST") : w.Write(4) : ascii("movi")
        End Using
    End Sub

    ''' <summary>Lets the form's timers and events run for the given time.</summary>
    Sub Pump(milliseconds As Integer)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs the click from the message loop: a modal chain opened inside the answering timer's tick
    ''' would stop that timer (Mono runs no timer again while its tick is running).
    ''' </summary>
    Function Later(f As Form, click As Action) As Boolean
        f.Tag = "answered"
        f.BeginInvoke(click)
        Return False
    End Function

    ' The play clock of the video stand-in, in ms of wall time: the tests move it themselves.
    Friend ClockMs As Double

    Sub PumpUntil(cond As Func(Of Boolean), Optional ms As Integer = 8000)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do Until cond() OrElse Date.Now > until
            Pump(20)
        Loop
        Assert.True(cond(), "timed out")
    End Sub

    ''' <summary>Moves the play clock to the given second of the video and lets the form's timer see it.</summary>
    Sub PlayTo(seconds As Double)
        ClockMs = seconds * 1000
        Pump(400)
    End Sub

    ''' <summary>Types the keys into the form (its KeyPress, as the keyboard gives it).</summary>
    Sub Type(f As Form, keys As String)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        For Each ch In keys
            onKeyPress.Invoke(f, {New KeyPressEventArgs(ch)})
        Next
    End Sub

    ''' <summary>Closes the start screen that a closed study form opens, once its start-up checks have run.</summary>
    Function CloseStartScreen(d As Form) As Boolean
        Dim start = TryCast(d, frmStartupCP)
        If start Is Nothing Then Return True
        If Not start.Timer1.Enabled Then start.Close()
        Return False
    End Function

End Module
