' Sets shared tool status 19 and the module picture, then shows the asphalt PMS form modally.
Imports AD_0.Mod_0
Public Class AD_PMS_Asphalt_main
    Public Shared Sub PMS_Asphalt_Starten()
        Dim f As New F_PMS_Asphalt_main_
        Prog_Tool_Status = 19
        f.Text = "ADtoPave - PMS Asphalt"
        f.PicBox_Modul.Image = Prog_Modul_Pic(19, 2)
        f.ShowDialog()
        ' ShowDialog blocks until the form closes, and a modal form must be disposed explicitly.
        f.Dispose()

    End Sub
End Class
