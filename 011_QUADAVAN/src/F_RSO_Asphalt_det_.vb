' Supplies hover hints for the form's picture-box toolbar buttons (back, new, open, save,
' calculate), each handler picking German or English wording from Prog_SPN_index when the pointer
' rests on its control.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports AD_0.Mod_0
Partial Public Class F_RSO_Asphalt_det_
    Inherits System.Windows.Forms.Form

    Private Sub PicBox_Back_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Back.MouseHover
        ' The index is read on every hover, so a language change shows up on the next hint; 1
        ' gives German and 2 gives English.
        Select Case Prog_SPN_index
            Case 1 : tt.Show("zurück zur Modulauswahl", PicBox_Back)
            Case 2 : tt.Show("back to modul selection", PicBox_Back)
            ' Any other value, such as 0, falls back to the German text, the same as case 1.
            Case Else : tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select
    End Sub

    Private Sub PicBox_New_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_New.MouseHover
        ' Same three-way choice as the back button; keep the cases of all five handlers in step
        ' when adding a language.
        Select Case Prog_SPN_index
            Case 1 : tt.Show("neue Berechnungsdatei", PicBox_New)
            Case 2 : tt.Show("new file for calculation", PicBox_New)
            Case Else : tt.Show("neue Berechnungsdatei", PicBox_New)
        End Select
    End Sub

    Private Sub PicBox_Open_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_open.MouseHover
        Select Case Prog_SPN_index
            Case 1 : tt.Show("Datei öffnen", PicBox_open)
            Case 2 : tt.Show("open file", PicBox_open)
            Case Else : tt.Show("Datei öffnen", PicBox_open)
        End Select
    End Sub

    Private Sub PicBox_Save_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Save.MouseHover
        Select Case Prog_SPN_index
            Case 1 : tt.Show("Speichern", PicBox_Save)
            Case 2 : tt.Show("save", PicBox_Save)
            Case Else : tt.Show("Speichern", PicBox_Save)
        End Select
    End Sub

    Private Sub PicBox_Calc_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Calc.MouseHover
        ' The calculate hint follows the same pattern, including the German default.
        Select Case Prog_SPN_index
            Case 1 : tt.Show("Berechnung durchführen", PicBox_Calc)
            Case 2 : tt.Show("calculate", PicBox_Calc)
            Case Else : tt.Show("Berechnung durchführen", PicBox_Calc)
        End Select
    End Sub

End Class
