' Shows tooltips for the toolbar picture boxes in a language chosen by Prog_SPN_index, and
' prepares the form when it loads. Each hover handler uses English text only when the index is 2,
' and German text for 1 or any other value. On load the form sets up its controls and enables the
' sub-edit button depending on Prog_Nutzer_Mod. It also resets two panel view entries and opens a
' handed-over file when Prog_Modul_Wechsel(0) is 1.
Imports System.IO
Imports AD_0.Glob_Funktionen
Imports AD_0.Mod_0
Imports AD_0.Mod_1


Partial Public Class F_RDO_Asphalt_main_
    Inherits System.Windows.Forms.Form

#Region "GUI"


    Private Sub PicBox_Back_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover
        ' The Case Else branch repeats the German text, so an unset or unexpected index such as 0
        ' still gets a tooltip.
        Select Case Prog_SPN_index
            Case 1
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
            Case 2
                tt.Show("back to modul selection", PicBox_Back)
            Case Else
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select
    End Sub

    Private Sub PicBox_New_MOver(sender As Object, e As EventArgs) Handles PicBox_New.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("neue Berechnungsdatei", PicBox_New)
            Case 2
                tt.Show("new file for calculation", PicBox_New)
            Case Else
                tt.Show("neue Berechnungsdatei", PicBox_New)
        End Select
    End Sub
    Private Sub PicBox_Open_MOver(sender As Object, e As EventArgs) Handles PicBox_open.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Datei öffnen", PicBox_open)
            Case 2
                tt.Show("open file", PicBox_open)
            Case Else
                tt.Show("Datei öffnen", PicBox_open)
        End Select
    End Sub
    Private Sub PicBox_Save_MOver(sender As Object, e As EventArgs) Handles PicBox_Save.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Speichern", PicBox_Save)
            Case 2
                tt.Show("save", PicBox_Save)
            Case Else
                tt.Show("Speichern", PicBox_Save)
        End Select

    End Sub
    Private Sub PicBox_Calc_MOver(sender As Object, e As EventArgs) Handles PicBox_Calc.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Berechnung durchführen", PicBox_Calc)
            Case 2
                tt.Show("calculate", PicBox_Calc)
            Case Else
                tt.Show("Berechnung durchführen", PicBox_Calc)
        End Select
    End Sub
    Private Sub PicBox_Print_MOver(sender As Object, e As EventArgs) Handles PicBox_Print.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Bericht drucken", PicBox_Print)
            Case 2
                tt.Show("print report", PicBox_Print)
            Case Else
                tt.Show("Bericht drucken", PicBox_Print)
        End Select
    End Sub
    ''' <summary>
    ''' As in the other handlers, only the text and the control the tooltip is anchored to differ
    ''' between cases.
    ''' </summary>
    Private Sub PicBox_Help_MOver(sender As Object, e As EventArgs) Handles PicBox_Help.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Direkthilfe", PicBox_Help)
            Case 2
                tt.Show("Help", PicBox_Help)
            Case Else
                tt.Show("Direkthilfe", PicBox_Help)

        End Select
    End Sub
    Private Sub F_RDO_Asphalt_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        QUADAVAN_Asphalt_GUI_einrichten()
        ' Only the value 2 enables the button; any other value, including 0, leaves it disabled.
        If Prog_Nutzer_Mod = 2 Then
            Button_SubBearbeiten.Enabled = True
        Else
            Button_SubBearbeiten.Enabled = False
        End If

        ' Entries 1 and 2 are set to 0 before the view call below; entry 0 is not touched here.
        Prog_RDO_Panel_Ansicht(2) = 0
        Prog_RDO_Panel_Ansicht(1) = 0
        QUADAVAN_Asphalt_GUI_Ansicht(0)
        If Prog_Modul_Wechsel(0) = 1 Then
            ' The flag is cleared before the file is opened, so a later load of this form opens
            ' nothing unless the flag is set to 1 again.
            Prog_Modul_Wechsel(0) = 0
            ' Element 1 is copied into Prog_RDO_RSO_Name before the open call below runs with
            ' argument 1.
            Prog_RDO_RSO_Name = Prog_Modul_Wechsel(1)
            QUADAVAN_Asphalt_Datei_oeffnen(1)
        End If
    End Sub
#End Region
End Class
