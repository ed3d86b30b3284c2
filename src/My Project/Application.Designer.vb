Namespace My

    Partial Friend Class MyApplication

        'Makes the main window the application's main form (its default instance).
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Galvavex.Certificates
        End Sub

    End Class

End Namespace
