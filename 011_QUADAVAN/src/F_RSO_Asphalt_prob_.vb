' Shows German or English tooltips for this form's toolbar picture boxes and prepares the form
' when it loads. Each hover handler reads the shared language index Mod_0.Prog_SPN_index and shows
' its text through the tt tooltip, anchored to the hovered box. On load, the form sets up its GUI,
' enables an edit button according to the user mode and resets two panel-view slots before
' applying view 0. If another module has flagged a hand-over, the load then takes a file name from
' the shared Prog_Modul_Wechsel array and opens it.
Imports AD_0

Partial Public Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every hover handler uses the same choice: index 2 gives English, while 1 or any other value,
    ''' such as an unset 0, gives German.
    ''' </summary>
    Private Sub PicBox_Back_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Back.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1      'Deutsch
                tt.Show("zurück zur Modulauswahl", PicBox_Back)

            Case 2
                tt.Show("back to modul selection", PicBox_Back)
            Case Else   ' same behavior for default case.
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select

    End Sub

    ''' <summary>
    ''' Same language choice as the back button; only the text and the anchoring box differ.
    ''' </summary>
    Private Sub PicBox_New_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_New.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1      'Deutsch
                tt.Show("neue Berechnungsdatei", PicBox_New)

            Case 2
                tt.Show("new file for calculation", PicBox_New)
            Case Else   ' same behavior for default case.
                tt.Show("neue Berechnungsdatei", PicBox_New)
        End Select
    End Sub

    Private Sub PicBox_Open_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_open.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1      'Deutsch
                tt.Show("Datei öffnen", PicBox_open)

            Case 2
                tt.Show("open file", PicBox_open)
            Case Else   ' same behavior for default case.
                tt.Show("Datei öffnen", PicBox_open)
        End Select
    End Sub

    Private Sub PicBox_Save_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Save.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1      'Deutsch
                tt.Show("Speichern", PicBox_Save)

            Case 2
                tt.Show("save", PicBox_Save)
            Case Else   ' same behavior for default case.
                tt.Show("Speichern", PicBox_Save)
        End Select
    End Sub

    Private Sub PicBox_Calc_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Calc.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1      'Deutsch
                tt.Show("Berechnung durchführen", PicBox_Calc)

            Case 2
                tt.Show("calculate", PicBox_Calc)
            Case Else   ' same behavior for default case.
                tt.Show("Berechnung durchführen", PicBox_Calc)
        End Select
    End Sub

    Private Sub PicBox_Print_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Print.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1      'Deutsch
                tt.Show("Bericht drucken", PicBox_Print)

            Case 2
                tt.Show("print report", PicBox_Print)
            Case Else   ' same behavior for default case.
                tt.Show("Bericht drucken", PicBox_Print)
        End Select
    End Sub

    Private Sub PicBox_Help_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Help.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1      'Deutsch
                tt.Show("Direkthilfe", PicBox_Help)

            Case 2
                tt.Show("Help", PicBox_Help)
            Case Else   ' same behavior for default case.
                tt.Show("Direkthilfe", PicBox_Help)
        End Select
    End Sub

    ''' <summary>
    ''' The GUI setup runs first, so the button state and the view settings below apply to controls
    ''' that already exist.
    ''' </summary>
    Private Sub F_RSO_Asphalt_prob__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AD_RSO_Asphalt_prob_GUI_einrichten()

        ' Only a Prog_Nutzer_Mod of exactly 2 enables Button_SubBearbeiten; every other value, 0
        ' included, disables it.
        If Prog_Nutzer_Mod = 2 Then
            Button_SubBearbeiten.Enabled = True
        Else
            Button_SubBearbeiten.Enabled = False
        End If

        ' Both view slots are set to 0 before the view call, so view 0 does not inherit slot
        ' values left by an earlier use.
        Prog_RDO_Panel_Ansicht(2) = 0
        Prog_RDO_Panel_Ansicht(1) = 0
        AD_RSO_Asphalt_prob_GUI_Ansicht(0)

        ' The flag is cleared before the file is opened, so a later load of this form will not
        ' reopen the same file unless the flag is set again.
        If Prog_Modul_Wechsel(0) = 1 Then
            Prog_Modul_Wechsel(0) = 0                        ' löschen der Laufvariablen
            ' The hand-over keeps the name in element 1; CStr turns it into a string before the
            ' open call with argument 1.
            Prog_RDO_RSO_Name = CStr(Prog_Modul_Wechsel(1))      ' Dateiname (RSO Name + Datentyp)
            AD_RSO_Asphalt_prob_Datei_oeffnen(1)
        End If
    End Sub

End Class
