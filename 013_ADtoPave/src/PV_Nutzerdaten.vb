''' <summary>
''' Shows the F_PV_Nutzerdaten form modally, so the caller waits until it closes.
''' </summary>
Module PV_Nutzerdaten
    Public Sub PV_Nutzerdaten_Form_laden()

        F_PV_Nutzerdaten.ShowDialog()

    End Sub
End Module
