Namespace My

    Partial Friend Class MyApplication

        '''<summary>
        '''  Names frmMain, through its default instance, as the form the application starts with.
        '''</summary>
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Pilot_Reasons.frmMain
        End Sub
    End Class
End Namespace
