Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The start: the splash screen shows while frmMain is made, the program ends when frmMain
    ''' closes, and My.Settings is saved on the way out.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.fenreMex.frmMain
        End Sub

        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.fenreMex.frmSplashScreen
        End Sub
    End Class
End Namespace
