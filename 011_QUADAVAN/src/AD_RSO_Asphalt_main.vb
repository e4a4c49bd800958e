' Opens the RSO Asphalt calculation as a deterministic or probabilistic run. With index 0 a
' selection dialog decides through Prog_Abfrage; with index 1 the stored choice in
' Prog_Modul_Wechsel(3) decides without asking. Either path sets Prog_Tool_Status to 2 or 3 before
' showing the matching form, and the Nachweispunkte routine reads that status to pick how layer
' and point data are copied.
Imports AD_0

Public Class AD_RSO_Asphalt_main
    Public Shared Sub AD_RSO_Asphalt_Starten(ByVal temp_index As Integer)

        ' Deklarationen 
        Dim F_RSO_Auswahl_Verfahren As New F_RSO_Auswahl_Verfahren_

        If temp_index = 0 Then
            ' Reset to 0 first so that, unless the dialog sets a choice, the check below ends the
            ' call.
            Prog_Abfrage = 0
            F_RSO_Auswahl_Verfahren.ShowDialog()
            If Prog_Abfrage = 0 Then GoTo cancel
            If Prog_Abfrage = 1 Then
                ' RSO Asphalt deterministik
                Dim F_RSO_Asphalt_det As New F_RSO_Asphalt_det_
                ' Must be set before ShowDialog, since code run from the form reads it while the
                ' form is open.
                Prog_Tool_Status = 2
                F_RSO_Asphalt_det.Text = "ADtoPave - RSO Asphalt (Deterministik)"
                F_RSO_Asphalt_det.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)
                F_RSO_Asphalt_det.ShowDialog()
            ElseIf Prog_Abfrage = 2 Then
                ' RSO Asphalt prob
                Dim F_RSO_Asphalt_prob As New F_RSO_Asphalt_prob_
                Prog_Tool_Status = 3
                F_RSO_Asphalt_prob.Text = "ADtoPave - RSO Asphalt (Probabilistik)"
                F_RSO_Asphalt_prob.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)
                F_RSO_Asphalt_prob.ShowDialog()
            End If
        End If
        If temp_index = 1 Then
            ' Any value other than 1 or 2 opens no form.
            If Prog_Modul_Wechsel(3) = 1 Then
                ' RSO Asphalt deterministik
                Dim F_RSO_Asphalt_det As New F_RSO_Asphalt_det_
                Prog_Tool_Status = 2
                F_RSO_Asphalt_det.Text = "ADtoPave - RSO Asphalt (Deterministik)"
                F_RSO_Asphalt_det.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)
                F_RSO_Asphalt_det.ShowDialog()
            End If
            If Prog_Modul_Wechsel(3) = 2 Then
                ' RSO Asphalt prob
                Dim F_RSO_Asphalt_prob As New F_RSO_Asphalt_prob_
                Prog_Tool_Status = 3
                F_RSO_Asphalt_prob.Text = "ADtoPave - RSO Asphalt (Probabilistik)"
                F_RSO_Asphalt_prob.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)
                F_RSO_Asphalt_prob.ShowDialog()
            End If
        End If
cancel:
    End Sub


End Class
