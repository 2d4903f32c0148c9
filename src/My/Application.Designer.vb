Namespace My

    'Starts the program with frmMain as its main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Whitenoir.frmMain
        End Sub

    End Class

End Namespace
