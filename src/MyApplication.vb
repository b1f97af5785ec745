Namespace My
    Partial Friend Class MyApplication
        ' gUtils.ShowProgressBar reaches the main form through its default instance, so the
        ' application starts that same instance.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.fMain
        End Sub
    End Class
End Namespace
