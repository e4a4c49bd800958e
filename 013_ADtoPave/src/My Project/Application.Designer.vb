Namespace My
    ''' <summary>
    ''' Start of ADtoPave: the default instance of F_AD_Main is the main form, because PV_Main
    ''' writes to F_AD_Main.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            AD_0.Mod_Dialoge.Dialoge_freigeben_einrichten()
            Me.MainForm = Global.ADtoPave.F_AD_Main
        End Sub
    End Class
End Namespace
