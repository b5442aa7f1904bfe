Namespace My
    Partial Friend Class MyApplication
        'Mono raises MainFrm's Load before its window handle is made, so the thread that Load starts could update
        'the window from its own thread and lock it: making the handle first keeps its Invoke on the window's thread.
        Private Sub MyApplication_Startup() Handles Me.Startup
            Dim handle As IntPtr = MainFrm.Handle
        End Sub
    End Class
End Namespace
