Imports AD_0
Imports AD_KuV.Mod_KuV

''' <summary>
''' Starts the SPP module as a modal window.
''' </summary>
Public Class VELLATO_main
    ' ##############################################################################
    ' Starten Sie das Sprachparameter Programm
    ' ##############################################################################
    Public Shared Sub SPP_Starten()
        ' Generieren einer Klasse für SPP
        Dim F_SPP As New F_SPP_main_

        ' Status is set before ShowDialog, because ShowDialog blocks until the window closes.
        Prog_Tool_Status = enumPtool_Status.SPP_CAM

        F_SPP.ShowDialog()
        F_SPP.Dispose()
    End Sub

End Class
