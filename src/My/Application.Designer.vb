Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ''' <summary>
        ''' The DALI tool by default; the single argument "tft40" opens the TFT40 page editor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            If Me.CommandLineArgs.Count = 1 AndAlso Me.CommandLineArgs(0) = "tft40" Then
                Me.MainForm = Global.TFT40PageSetting.TFT40Frm
            Else
                Me.MainForm = Global.TFT40PageSetting.masterFrm
            End If
        End Sub
    End Class
End Namespace
