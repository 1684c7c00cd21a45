Namespace My
    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            WindowsFormsSynchronizationContext.AutoInstall = False
            Threading.SynchronizationContext.SetSynchronizationContext(New UiContext(New WindowsFormsSynchronizationContext()))
        End Sub

        ' Mono's HTTP client awaits without ConfigureAwait(False). When the program calls the service synchronously on its
        ' UI thread, a continuation is now and then posted to that thread, behind the blocked call, which then waits until
        ' it times out. The program itself awaits nothing, so the await continuations posted to its thread run on the pool.
        Private Class UiContext
            Inherits Threading.SynchronizationContext
            Private ReadOnly Inner As Threading.SynchronizationContext

            Public Sub New(ByVal inner As Threading.SynchronizationContext)
                Me.Inner = inner
            End Sub

            Public Overrides Sub Post(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
                If d.Method.DeclaringType.Name = "SynchronizationContextAwaitTaskContinuation" Then
                    Threading.ThreadPool.QueueUserWorkItem(Sub(s) d(s), state)
                Else
                    Inner.Post(d, state)
                End If
            End Sub

            Public Overrides Sub Send(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
                Inner.Send(d, state)
            End Sub

            Public Overrides Function CreateCopy() As Threading.SynchronizationContext
                Return Me
            End Function
        End Class
    End Class
End Namespace
