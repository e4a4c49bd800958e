' Sets tool status 6 and the module picture, shows the RStO main form modally, then disposes it.
Imports AD_0

Public Class AD_RStO_main

    Public Shared Sub RStO_Starten()

        Dim frm_F_RStO_main As New F_RStO_main_

        Prog_Tool_Status = 6
        frm_F_RStO_main.Text = "ADtoPave - RStO"
        frm_F_RStO_main.PicBox_Modul.Image = Prog_Modul_Pic(6, 2)

        frm_F_RStO_main.ShowDialog()
        frm_F_RStO_main.Dispose()

    End Sub
End Class
