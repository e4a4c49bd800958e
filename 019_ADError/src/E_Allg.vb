''' <summary>
''' General errors of the program (project administration) and the shared way every error module
''' fills and shows F_AD_Error.
''' </summary>
Public Module E_Allg

    ''' <summary>
    ''' Shows a general error. 9: the template or project files could not be copied.
    ''' temp_SPN 1 = German, 2 = English.
    ''' </summary>
    Public Sub E_Allg_Error(ByVal temp_Code As Integer, ByVal temp_SPN As Integer)

        Dim txt_D As String
        Dim txt_E As String

        Select Case temp_Code
            Case 9
                txt_D = "Die Dateien konnten nicht kopiert werden. Bitte prüfen, ob die Vorlagedateien vorhanden sind und der Zielordner beschreibbar ist."
                txt_E = "The files could not be copied. Please check that the template files exist and that the target folder is writable."
            Case Else
                txt_D = "Unbekannter Fehler."
                txt_E = "Unknown error."
        End Select

        F_AD_Error_zeigen(temp_Code, temp_SPN, txt_D, txt_E)

    End Sub

    ''' <summary>
    ''' Fills code and text of F_AD_Error in the chosen language (2 = English, otherwise German)
    ''' and shows it modally; its OK button hides it.
    ''' </summary>
    Friend Sub F_AD_Error_zeigen(ByVal temp_Code As Integer, ByVal temp_SPN As Integer, ByVal txt_D As String, ByVal txt_E As String)

        Dim F As F_AD_Error = My.Forms.F_AD_Error

        If temp_SPN = 2 Then
            F.Text = "Error message"
            F.Label1.Text = "Error code:"
            F.Label2.Text = "Description:"
            F.Fehlerbeschreibung_txt.Text = txt_E
        Else
            F.Text = "Fehlermeldung"
            F.Label1.Text = "Fehlercode: "
            F.Label2.Text = "Fehlerbeschreibung:"
            F.Fehlerbeschreibung_txt.Text = txt_D
        End If
        F.Fehlercode_txt.Text = CStr(temp_Code)

        ' Ein noch offenes Fenster zuerst schließen, ShowDialog verlangt ein unsichtbares
        If F.Visible Then F.Hide()
        F.ShowDialog()

    End Sub

End Module
