' Sets up the Windows Forms application framework, so that each launch runs separately with visual
' styles and settings saved on exit, and makes Form1 the startup form.
Namespace My
    
    Partial Friend Class MyApplication
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            ' Because of the shutdown style set in the constructor, closing the form assigned here
            ' ends the application.
            Me.MainForm = My.Forms.Form1
        End Sub
    End Class
End Namespace
