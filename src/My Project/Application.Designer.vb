Namespace My
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MFS2020_Bing_Maps_Window.Main_Frm
        End Sub
    End Class
End Namespace
