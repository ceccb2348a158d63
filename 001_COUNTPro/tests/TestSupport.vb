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

End Module
