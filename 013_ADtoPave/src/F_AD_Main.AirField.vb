Partial Public Class F_AD_Main

    Private Sub Main_AirField_starten()
        Dim fm_AirField As New BriviVex.F_AirField_Main_
        Prog_Tool_Status = 23
        fm_AirField.ShowDialog()
    End Sub

End Class
