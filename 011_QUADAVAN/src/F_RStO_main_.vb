' Toolbar picture boxes on this form show tooltips on hover, and the form runs its setup when it
' loads. Each MouseHover handler reads the shared Prog_SPN_index and passes either the German or
' the English text to the shared tooltip tt, anchored to the hovered control. The Load handler
' clears RStO_Name, runs AD_RStO_GUI_einrichten, zeroes two entries of Prog_RDO_Panel_Ansicht and
' then calls AD_RStO_GUI_Ansicht(0), in that order.
Imports AD_0


Partial Public Class F_RStO_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MouseHover fires only after the pointer rests over the picture box, so the tooltip appears
    ''' with a delay rather than on entry; passing PicBox_Back to tt.Show places the text next to
    ''' that control.
    ''' </summary>
    Private Sub PicBox_Back_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover

        ' Prog_SPN_index picks the language. 1 gives German, 2 gives English, and any other value,
        ' such as 0, falls back to German. Every handler below follows the same three-way pattern,
        ' so a new language needs a new Case in each one.
        Select Case Prog_SPN_index
            Case 1
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
            Case 2
                tt.Show("back to modul selection", PicBox_Back)
            Case Else
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select

    End Sub

    ''' <summary>
    ''' This follows the same language switch as the back button, applied to the new-file icon.
    ''' </summary>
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

    ''' <summary>
    ''' Only the verb is translated here; the DTV(SV) label stays the same in both languages.
    ''' </summary>
    Private Sub PicBox_DTV_MOver(sender As Object, e As EventArgs) Handles PicBox_DTV.MouseHover

        Select Case Prog_SPN_index
            Case 1
                tt.Show("DTV(SV) bearbeiten", PicBox_DTV)
            Case 2
                tt.Show("Edit DTV(SV)", PicBox_DTV)
            Case Else
                tt.Show("DTV(SV) bearbeiten", PicBox_DTV)
        End Select

    End Sub

    Private Sub PicBox_unten_ausfuellen_MOver(sender As Object, e As EventArgs) Handles PicBox_unten_ausfuellen.MouseHover

        Select Case Prog_SPN_index
            Case 1
                tt.Show("unten ausfüllen", PicBox_unten_ausfuellen)
            Case 2
                tt.Show("Copy down", PicBox_unten_ausfuellen)
            Case Else
                tt.Show("unten ausfüllen", PicBox_unten_ausfuellen)
        End Select

    End Sub


    Private Sub PicBox_PicBox_Auswahl_loeschen_MOver(sender As Object, e As EventArgs) Handles PicBox_Auswahl_loeschen.MouseHover

        Select Case Prog_SPN_index
            Case 1
                tt.Show("Auswahl löschen", PicBox_Auswahl_loeschen)
            Case 2
                tt.Show("Delete selection", PicBox_Auswahl_loeschen)
            Case Else
                tt.Show("Auswahl löschen", PicBox_Auswahl_loeschen)
        End Select

    End Sub

    ''' <summary>
    ''' In English the B-Zahl label is shown as B-Value, while the German branch keeps the original
    ''' term.
    ''' </summary>
    Private Sub PicBox_PicBox_Calc_BZahl_M1_MOver(sender As Object, e As EventArgs) Handles PicBox_Calc_BZahl_M1.MouseHover

        Select Case Prog_SPN_index
            Case 1
                tt.Show("B-Zahl aktualisieren", PicBox_Calc_BZahl_M1)
            Case 2
                tt.Show("B-Value refresh", PicBox_Calc_BZahl_M1)
            Case Else
                tt.Show("B-Zahl aktualisieren", PicBox_Calc_BZahl_M1)
        End Select

    End Sub


    Private Sub F_RStO_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The name is cleared before AD_RStO_GUI_einrichten runs, so setup never sees a name left
        ' over from an earlier use of the window.
        RStO_Name = ""
        AD_RStO_GUI_einrichten()

        ' Entries 2 and 1 are both reset to 0 before AD_RStO_GUI_Ansicht(0) runs, so that call
        ' starts from zeroed values for these two indices whatever an earlier run left in them.
        Prog_RDO_Panel_Ansicht(2) = 0
        Prog_RDO_Panel_Ansicht(1) = 0
        ' This is called last, after setup and the panel reset, with argument 0.
        AD_RStO_GUI_Ansicht(0)


    End Sub

End Class
