''' <summary>
''' Error messages of the lab test evaluation (VA, codes 3xx).
''' </summary>
Public Module E_VA

    ''' <summary>
    ''' Shows a VA error in F_AD_Error. temp_SPN 1 = German, 2 = English.
    ''' </summary>
    Public Sub E_VA_Error(ByVal temp_Code As Integer, ByVal temp_SPN As Integer)

        Dim txt_D As String
        Dim txt_E As String

        ' These are the codes of the test evaluation. Any unlisted code, such as 305, shows the
        ' unknown-evaluation text but keeps its own number in the code field.
        Select Case temp_Code
            Case 301
                txt_D = "Die Konfigurationsdatei der Auswertung konnte nicht gelesen werden."
                txt_E = "The configuration file of the evaluation could not be read."
            Case 310
                ' 310 is worded as a warning, yet it goes through the same modal error form as the
                ' real errors, so the caller waits until the user dismisses it.
                txt_D = "Warnung: Der E-Modul eines Versuchs liegt außerhalb der Grenzmoduli Emin und Emax. Bitte die markierten Werte oder die Grenzmoduli prüfen."
                txt_E = "Warning: The modulus of a test lies outside the limit moduli Emin and Emax. Please check the marked values or the limit moduli."
            Case 311
                ' The limit 0,7 appears only in the message text; this routine makes no comparison
                ' of its own.
                txt_D = "Das Bestimmtheitsmaß der Regression ist zu gering (R² <= 0,7). Bitte die Versuchsdaten prüfen."
                txt_E = "The coefficient of determination of the regression is too low (R² <= 0.7). Please check the test data."
            Case 312
                txt_D = "Bei der Auswertung oder beim Drucken ist ein Fehler aufgetreten."
                txt_E = "An error occurred during the evaluation or while printing."
            Case 320
                txt_D = "Es ist keine passende Materialdatenbank vorhanden bzw. ausgewählt."
                txt_E = "No suitable material database exists or is selected."
            Case Else
                txt_D = "Unbekannter Fehler in der Versuchsauswertung."
                txt_E = "Unknown error in the test evaluation."
        End Select

        ' temp_SPN = 2 selects the English text; any other value selects the German one.
        F_AD_Error_zeigen(temp_Code, temp_SPN, txt_D, txt_E)

    End Sub

End Module
