' Sets up the main form, shows language-dependent hover texts for its picture-box buttons, and
' prepares the form on load. Each hover handler passes the hovered picture box to tt.Show with a
' text chosen by Mod_0.Prog_SPN_index. On load, the GUI is set up and cleared, then the view is
' built. The form also reads Mod_0.Prog_Nutzer_Mod and state shared in Mod_1. If Mod_1 carries a
' module-switch request, a file is opened last.
Imports AD_0

Partial Public Class F_RDO_Asphalt_Q_main_
    Inherits System.Windows.Forms.Form

    Private Sub PicBox_Back_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover
        ' Index 1 gives the German text and 2 the English one. Any other value, such as 0, falls
        ' back to German, so a label is still shown when no language has been chosen.
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
            Case 2
                tt.Show("back to modul selection", PicBox_Back)
            Case Else
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select
    End Sub

    Private Sub PicBox_New_MOver(sender As Object, e As EventArgs) Handles PicBox_New.MouseHover
        ' Uses the same language rule as the back button, with German as the fallback text.
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("neue Berechnungsdatei", PicBox_New)
            Case 2
                tt.Show("new file for calculation", PicBox_New)
            Case Else
                tt.Show("neue Berechnungsdatei", PicBox_New)
        End Select
    End Sub

    Private Sub PicBox_Open_MOver(sender As Object, e As EventArgs) Handles PicBox_open.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Datei öffnen", PicBox_open)
            Case 2
                tt.Show("open file", PicBox_open)
            Case Else
                tt.Show("Datei öffnen", PicBox_open)
        End Select
    End Sub

    Private Sub PicBox_Save_MOver(sender As Object, e As EventArgs) Handles PicBox_Save.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Speichern", PicBox_Save)
            Case 2
                tt.Show("save", PicBox_Save)
            Case Else
                tt.Show("Speichern", PicBox_Save)
        End Select
    End Sub

    Private Sub PicBox_Calc_MOver(sender As Object, e As EventArgs) Handles PicBox_Calc.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Berechnung durchführen", PicBox_Calc)
            Case 2
                tt.Show("calculate", PicBox_Calc)
            Case Else
                tt.Show("Berechnung durchführen", PicBox_Calc)
        End Select
    End Sub

    Private Sub PicBox_Print_MOver(sender As Object, e As EventArgs) Handles PicBox_Print.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Bericht drucken", PicBox_Print)
            Case 2
                tt.Show("print report", PicBox_Print)
            Case Else
                tt.Show("Bericht drucken", PicBox_Print)
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same language rule, with the German help text shown for any index other than 2.
    ''' </summary>
    Private Sub PicBox_Help_MOver(sender As Object, e As EventArgs) Handles PicBox_Help.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Direkthilfe", PicBox_Help)
            Case 2
                tt.Show("Help", PicBox_Help)
            Case Else
                tt.Show("Direkthilfe", PicBox_Help)
        End Select
    End Sub

    Private Sub F_RDO_Asphalt_Q_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Setup and clearing run before the view is built and before the module-switch branch
        ' below can open a file.
        QUADAVAN_Asphalt_Q_GUI_einrichten()
        QUADAVAN_Asphalt_Q_GUI_loeschen()
        ' Only user mode 2 enables Button_SubBearbeiten. Every other value, including 0, leaves it
        ' disabled.
        If Mod_0.Prog_Nutzer_Mod = 2 Then
            Button_SubBearbeiten.Enabled = True
        Else
            Button_SubBearbeiten.Enabled = False
        End If
        ' Both panel view states are reset to 0 before QUADAVAN_Asphalt_Q_GUI_Ansicht(0) builds the
        ' view, so each load starts from the same layout.
        Mod_1.Prog_RDO_Panel_Ansicht(2) = 0
        Mod_1.Prog_RDO_Panel_Ansicht(1) = 0
        QUADAVAN_Asphalt_Q_GUI_Ansicht(0)
        ' Prog_Modul_Wechsel(0) = 1 works as a one-shot request. It is reset to 0 first, so a
        ' later load does not repeat the open.
        If Mod_1.Prog_Modul_Wechsel(0) = 1 Then
            Mod_1.Prog_Modul_Wechsel(0) = 0
            ' The name held in element 1 is converted with CStr and stored in Prog_RDO_RSO_Name
            ' before the open call runs.
            Mod_1.Prog_RDO_RSO_Name = CStr(Mod_1.Prog_Modul_Wechsel(1))
            QUADAVAN_Asphalt_Q_Datei_oeffnen(1)
        End If
    End Sub
End Class
