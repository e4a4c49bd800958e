Namespace My
    ''' <summary>
    ''' Start of the installer: the default instance of F_ADtoPave_Installer is the main form, because
    ''' AD_Installation_Start drives its pages through that instance.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ADtoPave_Installer.F_ADtoPave_Installer
        End Sub
    End Class
End Namespace
