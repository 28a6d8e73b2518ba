Option Strict On
Option Explicit On


Namespace My

    ' The start: the compiler's Sub Main runs My.Application, which opens frmMain.
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.SaveMySettingsOnExit = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.JpgMergeToPdf.My.Forms.frmMain
        End Sub
    End Class
End Namespace
