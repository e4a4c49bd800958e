' Opens the analysis form as a modal dialog with Prog_Tool_Status set to 9, then disposes the form
' once the dialog closes.
Imports AD_0

Public Class SELVALIO_main


    '-------------------------------------------------------------------------------------------------
    ' Unterprogramm: Start des Analyse-Moduls 
    '       Status: 9  
    Shared Sub ANA_Starten()
        Dim Inp_ANA_main As New F_ANA_main_                   ' Varriable für das Input-Formular festlegen

        ' Set before ShowDialog, so code that runs while the dialog is open sees status 9.
        Prog_Tool_Status = 9
        '----------------------------------------------------------------------------------------------------------------
        Inp_ANA_main.ShowDialog()
        ' A form closed after ShowDialog is not disposed automatically, so it is released here.
        Inp_ANA_main.Dispose()
        '----------------------------------------------------------------------------------------------------------------

    End Sub
End Class
