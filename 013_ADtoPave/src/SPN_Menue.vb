Namespace Global.AD_SPN
    ''' <summary>
    ''' Texts of the main menu. Row 1 is the Programm menu, row 2 the Projekt menu, row 3 the Hilfe
    ''' menu; column 0 is the menu title, the further columns its items (see PV_SPN_Menue).
    ''' temp_spn 1 gives German, 2 English.
    ''' </summary>
    Public Module SPN_Menue
        ''' <summary>
        ''' Fills the caller's array in place and writes only the first indexes 1 to 3 and the
        ''' second indexes 0 to 9, so the array must be at least (3, 9). Any temp_spn other than 1
        ''' or 2 matches no Case and leaves every entry as it was.
        ''' </summary>
        Public Sub SPN_Main_Menue(temp_spn As Integer, ByRef temp_text(,) As String)
            Select Case temp_spn
                Case 1
                    temp_text(1, 0) = "Programm"
                    temp_text(1, 1) = "Einstellungen"
                    temp_text(1, 2) = "Sprache"
                    temp_text(1, 3) = "Benutzermodus"
                    temp_text(1, 4) = "Beenden"
                    temp_text(1, 5) = "Nutzerdaten"
                    ' Both language items keep their own spelling in either language, so each
                    ' language is always offered under its own name.
                    temp_text(1, 6) = "Deutsch"
                    temp_text(1, 7) = "English"
                    temp_text(1, 8) = "Standardanwender"
                    temp_text(1, 9) = "Experte"
                    temp_text(2, 0) = "Projekt"
                    temp_text(2, 1) = "Neu"
                    temp_text(2, 2) = "Öffnen"
                    temp_text(2, 3) = "Speichern"
                    temp_text(2, 4) = "Speichern unter"
                    temp_text(2, 5) = "Backup"
                    temp_text(2, 6) = "Öffnen (Import)"
                    temp_text(2, 7) = "Speichern (Export)"
                    temp_text(3, 0) = "Hilfe"
                    temp_text(3, 1) = "Info"
                    temp_text(3, 2) = "Nutzungsbedingungen"
                    temp_text(3, 3) = "Hilfe"
                Case 2
                    ' The English branch writes exactly the same indexes as the German one, so a
                    ' change of language overwrites every text set before and leaves none behind.
                    temp_text(1, 0) = "Program"
                    temp_text(1, 1) = "Settings"
                    temp_text(1, 2) = "Language"
                    temp_text(1, 3) = "User mode"
                    temp_text(1, 4) = "Exit"
                    temp_text(1, 5) = "User data"
                    temp_text(1, 6) = "Deutsch"
                    temp_text(1, 7) = "English"
                    temp_text(1, 8) = "Standard user"
                    temp_text(1, 9) = "Expert"
                    temp_text(2, 0) = "Project"
                    temp_text(2, 1) = "New"
                    temp_text(2, 2) = "Open"
                    temp_text(2, 3) = "Save"
                    temp_text(2, 4) = "Save as"
                    temp_text(2, 5) = "Backup"
                    temp_text(2, 6) = "Open (import)"
                    temp_text(2, 7) = "Save (export)"
                    temp_text(3, 0) = "Help"
                    temp_text(3, 1) = "Info"
                    temp_text(3, 2) = "Terms of use"
                    temp_text(3, 3) = "Help"
            End Select
        End Sub
    End Module
End Namespace
