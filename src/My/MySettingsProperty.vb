Option Strict On
Option Explicit On


Namespace My

    ' My.Settings: hands out MySettings.Default, as AutoSaveSettings in MySettings.Designer.vb expects.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        ''' <summary>
        ''' Each access returns MySettings.Default rather than a new object, so anything read or
        ''' changed through My.Settings lives in the one object that MyApplication saves on exit,
        ''' since SaveMySettingsOnExit is True.
        ''' </summary>
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.JpgMergeToPdf.My.MySettings
            Get
                Return Global.JpgMergeToPdf.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
