Imports System.Reflection

''' <summary>
''' The forms open one another with Me.Close(): Me.Dispose(): frmNext.ShowDialog(). Under Mono,
''' disposing a modal form posts a quit message that is meant to end that form's message loop, but
''' the next form's ShowDialog, started from the same handler, takes it and closes at once. This
''' filter takes that quit message off the queue when a modal form's window is destroyed, and posts
''' it again once the disposed form's own loop is the one running (the next message it sees there;
''' a closing form posts one, so that the loop below it wakes up). Installed by Main on Mono only.
''' </summary>
Friend Class clsModalChain
    Implements IMessageFilter

    Private Shared ReadOnly tMWFThread As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Application+MWFThread")
    Private Shared ReadOnly tXplatUI As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
    Private Shared ReadOnly tMsg As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Msg")
    Private Const WM_QUIT As Integer = &H12
    Private Const AnyMember As BindingFlags = BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private ReadOnly hooked As New HashSet(Of Form)
    Private ReadOnly owed As New Stack(Of Form)     ' disposed modal forms whose loops still wait for their quit message
    Private ReadOnly poster As New Control          ' a live window to post the quit and wake-up messages through

    Public Sub New()
        Dim h As IntPtr = poster.Handle     ' the window is made now, on the thread that runs the forms
    End Sub

    Private Sub WakeUp()
        poster.BeginInvoke(New MethodInvoker(Sub()
                                             End Sub))
    End Sub

    ' The form whose modal loop is running now.
    Private Function fnLoopForm() As Form
        Dim thread As Object = tMWFThread.GetProperty("Current", AnyMember).GetValue(Nothing)
        Dim context As ApplicationContext = CType(tMWFThread.GetProperty("Context", AnyMember).GetValue(thread), ApplicationContext)
        Return If(context Is Nothing, Nothing, context.MainForm)
    End Function

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If owed.Count > 0 AndAlso fnLoopForm() Is owed.Peek() Then
            owed.Pop()
            tXplatUI.GetMethod("PostMessage", AnyMember, Nothing, {GetType(IntPtr), tMsg, GetType(IntPtr), GetType(IntPtr)}, Nothing) _
                .Invoke(Nothing, {poster.Handle, [Enum].ToObject(tMsg, WM_QUIT), IntPtr.Zero, IntPtr.Zero})
            WakeUp()
        End If

        Dim c As Control = Control.FromHandle(m.HWnd)
        Dim f As Form = If(c Is Nothing, Nothing, c.FindForm())
        If f IsNot Nothing AndAlso hooked.Add(f) Then
            AddHandler f.FormClosed, Sub() WakeUp()
            AddHandler f.HandleDestroyed, Sub()
                                              hooked.Remove(f)
                                              If f.Modal Then
                                                  Application.DoEvents()
                                                  owed.Push(f)
                                              End If
                                          End Sub
        End If
        Return False
    End Function
End Class
