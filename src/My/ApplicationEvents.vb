Namespace My

    Partial Friend Class MyApplication

        ' Form1 disposes itself in its constructor when the service check fails; the program then ends
        ' instead of running a disposed form.
        Protected Overrides Sub OnRun()
            OnCreateMainForm()
            If Not MainForm.IsDisposed Then MyBase.OnRun()
        End Sub
    End Class
End Namespace
