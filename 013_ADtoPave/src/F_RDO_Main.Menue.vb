' Routes the main form's toolbar icons, menu items and view buttons to processing routines chosen
' by the shared Prog_Tool_Status value, and for saving and calculating also by Prog_Ber_Methode.
' Statuses 1 and 2 lead to the RDO_A routines, 3 to RSO_A, 6 to RStO and 13 to the Querschnitt
' routines, though menu items and icons do not accept the same set of statuses. Tooltips pick
' German or English text from Prog_SPN_index. The options in RDO_Q_Skala_Optionen are changed here
' and then redrawn through RDO_A_Q_Visualisierung.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Partial Public Class F_RDO_Main
    Inherits System.Windows.Forms.Form

    'Hauptmaske_____________________________________________________
    '_______________________________________________________________

    '■■■Formular-Ereignisse (Hauptformular)■■■
    '_______________________________________________________________
    Private Sub F_RDO_Main_Close(sender As Object, e As EventArgs)
        ' Resets the shared Prog_RDO_RSO_Name to Nothing whenever this handler runs.
        Prog_RDO_RSO_Name = Nothing
    End Sub

    'Icon-Sonstiges_________________________________________________
    '_______________________________________________________________

#Region "Anzeige Tooltips"

    ''' <summary>
    ''' Every tooltip handler in this region follows one pattern: index 2 shows English text, while
    ''' 1 and any other value, such as 0, show German.
    ''' </summary>
    Private Sub PicBox_Back_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover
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

#End Region

    ''' <summary>
    ''' Statuses up to 3 share one new-file routine and 6 has its own; status 13 does nothing here,
    ''' although the New icon handles it.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        If Prog_Tool_Status <= 3 Then
            RDO_RSO_Datei_neu()
        End If
        If Prog_Tool_Status = 6 Then
            RStO_neu()
        End If
    End Sub

    ''' <summary>
    ''' Same routing as New: statuses up to 3 use the shared open routine, 6 uses RStO_oeffnen and
    ''' 13 does nothing from the menu.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        If Prog_Tool_Status <= 3 Then
            RDO_RSO_Datei_Auswahl_oeffnen()
        End If
        If Prog_Tool_Status = 6 Then
            RStO_oeffnen()
        End If
    End Sub

    ''' <summary>
    ''' Saving needs both method codes: with Prog_Ber_Methode(1)=1, code (0) must be 1 or 2 for
    ''' RDO_A_speichern, and with (1)=2, code (0) must be 2 for RSO_A_speichern. So (1)=1 with (0)=3
    ''' saves nothing from this menu, while the Save icon does save that case.
    ''' </summary>
    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click
        If Prog_Tool_Status <= 3 Then
            If Prog_Ber_Methode(1) = 1 AndAlso (Prog_Ber_Methode(0) = 1 Or Prog_Ber_Methode(0) = 2) Then
                RDO_A_speichern()
            End If
            If Prog_Ber_Methode(1) = 2 AndAlso Prog_Ber_Methode(0) = 2 Then
                RSO_A_speichern()
            End If
        End If
        If Prog_Tool_Status = 6 Then
            RStO_speichern()
        End If
    End Sub

    ''' <summary>
    ''' Only statuses up to 3 have a save-as path; statuses 6 and 13 do nothing.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        If Prog_Tool_Status <= 3 Then
            RDO_RSO_Datei_speichern_unter()
        End If
    End Sub

    ''' <summary>
    ''' Statuses up to 2, including 0, calculate only when Prog_Ber_Methode(1) is 1; status 3 runs
    ''' RSO_A_Berechnung without checking the method code.
    ''' </summary>
    Private Sub BerechnungDurchführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click
        If Prog_Tool_Status <= 2 Then
            If Prog_Ber_Methode(1) = 1 Then
                RDO_A_Berechnung()
            End If
        End If
        If Prog_Tool_Status = 3 Then
            RSO_A_Berechnung()
        End If
    End Sub

    ''' <summary>
    ''' RDO_A_Schichtdickenanpassung_manuell runs only for status 1, not for 2.
    ''' </summary>
    Private Sub ApassungSchichtdickeATSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApassungSchichtdickeATSToolStripMenuItem.Click
        If Prog_Tool_Status = 1 Then
            RDO_A_Schichtdickenanpassung_manuell()
        End If
    End Sub

    ''' <summary>
    ''' The parameter dialog opens modally for statuses up to 3 and for 13.
    ''' </summary>
    Private Sub BerechnungsparameterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsparameterToolStripMenuItem.Click
        If Prog_Tool_Status <= 3 Or Prog_Tool_Status = 13 Then
            F_RDO_Ber_Parameter.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Print icon, this menu item does not print for status 6.
    ''' </summary>
    Private Sub BerichtDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerichtDruckenToolStripMenuItem.Click
        If Prog_Tool_Status <= 3 Then
            RDO_RSO_Drucken()
        End If
    End Sub

    ''' <summary>
    ''' Opens modally in every status, with no status check.
    ''' </summary>
    Private Sub VariantenvergleichToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VariantenvergleichToolStripMenuItem.Click
        F_RDO_A_Vergleich.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prog_Abfrage is set to 0 before the modal dialog, so a 1 left over from an earlier dialog
    ''' cannot trigger the update below.
    ''' </summary>
    Private Sub SkallierungLegendeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SkallierungLegendeToolStripMenuItem.Click
        Prog_Abfrage = 0
        ' The box is filled with the stored maximum only when option 4 is nonzero; with 0 this
        ' line does not fill it.
        If RDO_Q_Skala_Optionen(4) <> 0 Then F_RDO_Q_Visual_SkalaLegende.TextBox1.Text = CStr(RDO_Q_Skala_Optionen(4))
        F_RDO_Q_Visual_SkalaLegende.ShowDialog()

        If Prog_Abfrage = 1 Then
            ' Comparing a String with Nothing also matches the empty string, so a cleared box
            ' stores 0. Text that CDbl cannot read in the current culture is reported and leaves
            ' option 4 and the chart unchanged.
            If F_RDO_Q_Visual_SkalaLegende.TextBox1.Text <> Nothing Then
                Dim MaxSkala As Double
                Try
                    MaxSkala = CDbl(F_RDO_Q_Visual_SkalaLegende.TextBox1.Text)
                Catch ex As InvalidCastException
                    MessageBox.Show("Fehlerhafte Eingangsdaten!")
                    Exit Sub
                End Try
                ' Reached only after a successful conversion; for example, text 25 stores 25.0 as
                ' option 4.
                RDO_Q_Skala_Optionen(4) = MaxSkala
            Else
                RDO_Q_Skala_Optionen(4) = 0
            End If
            ' Redraws after either a new value or a reset to 0, but not when Prog_Abfrage stayed
            ' other than 1.
            RDO_A_Q_Visualisierung()
        End If
    End Sub

    ''' <summary>
    ''' Toggles option 5: 0 becomes 1, and 1 or any other nonzero value becomes 0; the chart is
    ''' redrawn every time.
    ''' </summary>
    Private Sub DarstellenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DarstellenToolStripMenuItem.Click
        If RDO_Q_Skala_Optionen(5) = 0 Then
            RDO_Q_Skala_Optionen(5) = 1
        Else
            RDO_Q_Skala_Optionen(5) = 0
        End If
        RDO_A_Q_Visualisierung()
    End Sub

    Private Sub InTabelleAusgebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InTabelleAusgebenToolStripMenuItem.Click
        ' Declared without a type, so it is an Object array with upper bounds 1 and 6 (2 by 7
        ' elements), created empty on each click and passed with the argument 2.
        Dim ErmStatus(1, 6)
        QUADAVAN_A_Q_maxErmStatus(2, ErmStatus)
    End Sub

    ''' <summary>
    ''' Option 6 is set to 0 and the chart redrawn only when it is exactly 1, so choosing the model
    ''' already shown causes no redraw.
    ''' </summary>
    Private Sub BerechnungsmodellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsmodellToolStripMenuItem.Click
        If RDO_Q_Skala_Optionen(6) = 1 Then
            RDO_Q_Skala_Optionen(6) = 0
            RDO_A_Q_Visualisierung()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the handler above: option 6 becomes 1 and the chart is redrawn only when it was
    ''' exactly 0.
    ''' </summary>
    Private Sub GespiegeltesModellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GespiegeltesModellToolStripMenuItem.Click
        If RDO_Q_Skala_Optionen(6) = 0 Then
            RDO_Q_Skala_Optionen(6) = 1
            RDO_A_Q_Visualisierung()
        End If
    End Sub

    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The icons accept status 13 as well, which the matching menu items skip; for 13 the shared
    ''' RDO_RSO routine runs.
    ''' </summary>
    Private Sub PicBox_New_Click(sender As Object, e As EventArgs) Handles PicBox_New.Click
        If Prog_Tool_Status <= 3 Or Prog_Tool_Status = 13 Then
            RDO_RSO_Datei_neu()
        End If
        If Prog_Tool_Status = 6 Then
            RStO_neu()
        End If
    End Sub

    Private Sub PicBox_open_Click(sender As Object, e As EventArgs) Handles PicBox_open.Click
        If Prog_Tool_Status <= 3 Or Prog_Tool_Status = 13 Then
            RDO_RSO_Datei_Auswahl_oeffnen()
        End If
        If Prog_Tool_Status = 6 Then
            RStO_oeffnen()
        End If
    End Sub

    ''' <summary>
    ''' Example: Prog_Ber_Methode(1)=1 with (0)=3 reaches the second check and calls
    ''' RDO_A_speichern, a case the menu item leaves unsaved; (1)=2 still needs (0)=2.
    ''' </summary>
    Private Sub PicBox_Save_Click(sender As Object, e As EventArgs) Handles PicBox_Save.Click
        If Prog_Tool_Status <= 3 Or Prog_Tool_Status = 13 Then
            If Prog_Ber_Methode(1) = 1 Then
                If Prog_Ber_Methode(0) = 1 Or Prog_Ber_Methode(0) = 2 Then
                    RDO_A_speichern()
                End If
                If Prog_Ber_Methode(0) = 3 Then
                    RDO_A_speichern()
                End If
            End If
            If Prog_Ber_Methode(1) = 2 AndAlso Prog_Ber_Methode(0) = 2 Then
                RSO_A_speichern()
            End If
        End If
        If Prog_Tool_Status = 6 Then
            RStO_speichern()
        End If
    End Sub

    ''' <summary>
    ''' Status 13 calculates through RDO_A_Querschnitt_Berechnung, which the menu item does not
    ''' offer.
    ''' </summary>
    Private Sub PicBox_Calc_Click(sender As Object, e As EventArgs) Handles PicBox_Calc.Click
        If Prog_Tool_Status <= 2 Then
            If Prog_Ber_Methode(1) = 1 Then
                RDO_A_Berechnung()
            End If
        End If
        If Prog_Tool_Status = 3 Then
            RSO_A_Berechnung()
        End If
        If Prog_Tool_Status = 13 Then
            RDO_A_Querschnitt_Berechnung()
        End If
    End Sub

    ''' <summary>
    ''' Prints for status 6 through RStO_drucken as well, unlike the menu item.
    ''' </summary>
    Private Sub PicBox_Print_Click(sender As Object, e As EventArgs) Handles PicBox_Print.Click
        If Prog_Tool_Status <= 3 Then
            RDO_RSO_Drucken()
        End If
        If Prog_Tool_Status = 6 Then
            RStO_drucken()
        End If
    End Sub

#Region "Button Ansicht"
    ''' <summary>
    ''' Each view button passes its own number, 1 to 5, to the view routine of the active status;
    ''' statuses 1 and 2 share RDO_A_GUI_Ansicht, and any status without a case leaves the view
    ''' unchanged.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Select Case Prog_Tool_Status
            Case 1
                RDO_A_GUI_Ansicht(1)
            Case 2
                RDO_A_GUI_Ansicht(1)
            Case 3
                RSO_A_GUI_Ansicht(1)
            Case 6
                RStO_GUI_Ansicht(1)
            Case 13
                RDO_A_Querschnitt_GUI_Ansicht(1)
        End Select

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Select Case Prog_Tool_Status
            Case 1
                RDO_A_GUI_Ansicht(2)
            Case 2
                RDO_A_GUI_Ansicht(2)
            Case 3
                RSO_A_GUI_Ansicht(2)
            Case 6
                RStO_GUI_Ansicht(2)
            Case 13
                RDO_A_Querschnitt_GUI_Ansicht(2)
        End Select
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Select Case Prog_Tool_Status
            Case 1
                RDO_A_GUI_Ansicht(3)
            Case 2
                RDO_A_GUI_Ansicht(3)
            Case 3
                RSO_A_GUI_Ansicht(3)
            Case 6
                RStO_GUI_Ansicht(3)
            Case 13
                RDO_A_Querschnitt_GUI_Ansicht(3)
        End Select
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Select Case Prog_Tool_Status
            Case 1
                RDO_A_GUI_Ansicht(4)
            Case 2
                RDO_A_GUI_Ansicht(4)
            Case 3
                RSO_A_GUI_Ansicht(4)
            Case 6
                RStO_GUI_Ansicht(4)
            Case 13
                RDO_A_Querschnitt_GUI_Ansicht(4)
        End Select
    End Sub
    ''' <summary>
    ''' Button 5 has no case for status 6, so it does nothing there; for status 13 it also calls
    ''' RDO_A_Q_Visualisierung after switching the view.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Select Case Prog_Tool_Status
            Case 1
                RDO_A_GUI_Ansicht(5)
            Case 2
                RDO_A_GUI_Ansicht(5)
            Case 3
                RSO_A_GUI_Ansicht(5)
            Case 13
                RDO_A_Querschnitt_GUI_Ansicht(5)
                RDO_A_Q_Visualisierung()
        End Select
    End Sub

#End Region

End Class
