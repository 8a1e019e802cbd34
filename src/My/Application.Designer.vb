Option Strict On
Option Explicit On


Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.SaveMySettingsOnExit = True
        End Sub

        ' The first command-line argument "Form7" opens Form7; otherwise Form6 opens.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            If Me.CommandLineArgs.Count > 0 AndAlso Me.CommandLineArgs(0) = "Form7" Then
                Me.MainForm = Global.norralor.Form7
            Else
                Me.MainForm = Global.norralor.Form6
            End If
        End Sub
    End Class
End Namespace
