' Opens the RDO Asphalt window modally, after setting the shared tool status, the window title and
' the module picture.
Imports System.Data.OleDb
Imports AD_0
Public Class QUADAVAN_Asphalt_Q_main

    Public Shared Sub RDO_Asphalt_Q_Starten()

        Dim f_RDO_Asphalt_Q_main As New F_RDO_Asphalt_Q_main_


        Mod_0.Prog_Tool_Status = 13         ' Arbeitsstatus 13
        f_RDO_Asphalt_Q_main.Text = "ADtoPave - RDO Asphalt (Querschnitt)"
        f_RDO_Asphalt_Q_main.PicBox_Modul.Image = Mod_0.Prog_Modul_Pic(13, 2)
        ' ShowDialog blocks until the window closes, so this sub returns only after that.
        f_RDO_Asphalt_Q_main.ShowDialog()

    End Sub

End Class
