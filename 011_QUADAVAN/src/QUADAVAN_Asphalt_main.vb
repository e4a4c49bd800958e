' Sets the shared tool status to 1, then opens the RDO Asphalt main form modally with its title
' and module image.
Imports System.Windows.Forms
Imports AD_0

Public Class QUADAVAN_Asphalt_main
    Public Shared Sub RDO_Asphalt_Starten()
        Dim myForm As New F_RDO_Asphalt_main_
        Prog_Tool_Status = 1
        myForm.Text = "ADtoPave - RDO Asphalt"
        ' Form Icon and ProgramName
        myForm.PicBox_Modul.Image = Prog_Modul_Pic(7, 2)
        myForm.ShowDialog()
    End Sub
End Class
