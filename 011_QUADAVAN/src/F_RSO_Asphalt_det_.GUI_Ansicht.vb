' Drives the view of the asphalt design form: it resets the controls and shared parameter arrays
' to a blank state, copies already loaded parameter arrays back into the input controls, and
' switches between the numbered panels while keeping each navigation button's colour and status
' icon in step. Clicks on the toolbar pictures, menu items and the eight navigation buttons go to
' the file, calculation, print and view routines. AD_RSO_Asphalt_det_GUI_Ansicht keeps the
' previous and current panel numbers in Prog_RDO_Panel_Ansicht, so a switch only hides one panel
' and shows another. GUI_fuellen expects the parameter arrays to be filled first and ends by
' calling AD_RSO_Asphalt_det_Eingangsdaten.
Imports AD_0
Partial Public Class F_RSO_Asphalt_det_
    Inherits System.Windows.Forms.Form

    REM ##########################################################################################################
    REM ############ Subs zur grafischen Benutzeroberfläche
    REM ##########################################################################################################

    REM ##################################################################################################
    REM # Löschen der Benutzeroberfläche
    REM ##################################################################################################
    Public Sub AD_RSO_Asphalt_det_GUI_loeschen()

        REM # Button 1
        Button1.Visible = True
        ' Gainsboro is the neutral colour that GUI_Ansicht also gives a button when its panel is
        ' left, while the active one turns LightGreen. Image (0,3) is the standard icon, the same
        ' picture GUI_Ansicht shows for a check state of 0.
        Button1.BackColor = Color.Gainsboro
        Button1.Image = Prog_Modul_Pic(0, 3)

        REM # Button 2
        Button2.Visible = True
        Button2.BackColor = Color.Gainsboro
        Button2.Image = Prog_Modul_Pic(0, 3)

        REM # Button 3
        Button3.Visible = True
        Button3.BackColor = Color.Gainsboro
        Button3.Image = Prog_Modul_Pic(0, 3)

        REM # Button 4
        Button4.Visible = True
        Button4.BackColor = Color.Gainsboro
        Button4.Image = Prog_Modul_Pic(0, 3)

        REM # Button 5
        Button5.Visible = True
        Button5.BackColor = Color.Gainsboro
        Button5.Image = Prog_Modul_Pic(0, 3)

        REM # Button 6
        Button6.Visible = True
        Button6.BackColor = Color.Gainsboro
        Button6.Image = Prog_Modul_Pic(0, 3)

        REM # Button 7
        Button7.Visible = True
        Button7.BackColor = Color.Gainsboro
        Button7.Image = Prog_Modul_Pic(0, 3)

        REM # Button 8
        Button8.Visible = True
        Button8.BackColor = Color.Gainsboro
        Button8.Image = Prog_Modul_Pic(0, 3)

        ' All panels are hidden and only the start view is shown, which matches panel number 0 in
        ' GUI_Ansicht. Prog_RDO_Panel_Ansicht is not reset here, so the next switch hides the
        ' panel number it last recorded, which is already hidden.
        Panel_1_KAufbau.Visible = False
        Panel_2_BerModell.Visible = False
        Panel_3_NP.Visible = False
        Panel_4_Verkehr.Visible = False
        Panel_5_Temperaturzone.Visible = False
        Panel_6_Nutzungsdauer.Visible = False
        Panel_7_Anpassungsfaktoren.Visible = False
        Panel_8_DimErg.Visible = False
        Panel_RStO_MinDicke.Visible = False
        Panel_0_Startansicht.Visible = True

        ' Default calculation options are written on reset. Indices 2 to 6 are not set here, but
        ' GUI_fuellen reads them, so they keep whatever values they held before.
        Prog_Para_BerOpt(1) = 2
        Prog_Para_BerOpt(7) = 0
        Prog_Para_BerOpt(8) = 10
        Prog_Para_BerOpt(9) = 1
        Prog_Para_BerOpt(10) = 0
        Prog_Para_BerOpt(11) = 0
        Prog_Para_BerOpt(12) = 9.81
        Prog_Para_BerOpt(13) = 1
        Prog_Para_BerOpt(14) = 0
        Prog_Para_BerOpt(15) = 0

        ' Clears the check states 1 to 9. GUI_Ansicht maps states 1 to 8 to the button icons, so
        ' after the next refresh all eight buttons show the standard icon.
        For k = 1 To 9
            Prog_RDO_Pruef(k) = 0
        Next

        REM # Prog_Aufbau löschen
        Prog_Aufbau = New Object(1, 7) {}
        ' Prog_Aufbau is replaced by a new 2 by 8 Object array. Only cell (0,0) is set to 0, and
        ' every other cell stays Nothing.
        Prog_Aufbau(0, 0) = 0

    End Sub

    REM ##################################################################################################
    REM # Maske füllen bei Dateiöffnen
    REM ##################################################################################################
    Public Sub AD_RSO_Asphalt_det_GUI_fuellen()

        Dim temp_Val_String As String
        ' temp_Panel_neu is never assigned in this method, so it reaches the closing call to
        ' AD_RSO_Asphalt_det_Eingangsdaten with its default of 0.
        Dim temp_Panel_neu, Datsatz, minrowcount As Integer
        Dim temp_Val_Double As Double

        REM #########################################################
        REM # Eingabedaten importieren

        REM #####################################################
        REM # Berechnungsverfahren
        If Prog_Para_RDO_RSO(9) = 0 Then
            ' When no method is stored in Prog_Para_RDO_RSO(9), it is derived from
            ' Prog_Para_BerOpt(2) with the codes swapped: 1 gives 2 and 2 gives 1. Any other value
            ' leaves it at 0.
            Select Case Prog_Para_BerOpt(2)
                Case 1
                    Prog_Para_RDO_RSO(9) = 2
                Case 2
                    Prog_Para_RDO_RSO(9) = 1
            End Select
        End If

        REM ###########################################################################
        REM # Temperaturzone
        Select Case Prog_Para_RDO_RSO(9)

            ' Method 1 selects the first temperature-zone entry and method 2 the second, and both
            ' write the same version text. With 0, neither the combo box nor the version text box
            ' is changed.
            Case 1
                Combo_ncT_RDO.SelectedIndex = 0
                Main_TextBox_RDO_Version.Text = "E RSO Asphalt"

            Case 2
                Combo_ncT_RDO.SelectedIndex = 1
                Main_TextBox_RDO_Version.Text = "E RSO Asphalt"

        End Select

        REM # Jahresdurchschnittstemperatur
        If Prog_Para_BerOpt(4) > 0 Then
            ' The stored number is assigned to a String and set as SelectedItem, so the selection
            ' only changes if the combo box holds an item equal to that string. A value of 0 or
            ' less in index 4 leaves the box as it is.
            temp_Val_String = Prog_Para_BerOpt(3)
            Combo_H_TOF.SelectedItem = temp_Val_String
        End If

        REM # Jahreslufttiefstwert
        If Prog_Para_BerOpt(6) > 0 Then
            ' Same pattern as the block above, with index 6 as the gate and index 5 as the value.
            temp_Val_String = Prog_Para_BerOpt(5)
            Combo_H_ALK.SelectedItem = temp_Val_String
        End If

        REM #################################################################################################
        REM # VERKEHRSDATEN
        REM #################################################################################################
        REM # Berechnungsmethode Verkehrsdaten übergeben

        REM #####################################################
        REM # BSV / TGV 
        If Prog_Para_VB(1) = -1 Then

            ' A value of -1 in Prog_Para_VB(1) marks the alternative traffic input. Every factor
            ' box is cleared and disabled, and the service life is taken from
            ' Prog_DTV_variabel(0,0) and made read-only.
            TextBox_DTVSV.Text = ""
            TextBox_DTVSV.Enabled = False

            REM # fA
            TextBox_fA.Text = ""
            TextBox_fA.Enabled = False

            REM # f1
            TextBox_f1.Text = ""
            TextBox_f1.Enabled = False

            REM # f2
            TextBox_f2.Text = ""
            TextBox_f2.Enabled = False

            REM # f3
            TextBox_f3.Text = ""
            TextBox_f3.Enabled = False

            REM # fz
            TextBox_fz.Text = ""
            TextBox_fz.Enabled = False

            REM # Nutzungsdauer
            TextBox_ND.Text = Prog_DTV_variabel(0, 0)
            TextBox_ND.ReadOnly = True
        Else

            REM # DTVSV
            TextBox_DTVSV.Enabled = True
            ' Re-enabling is needed because an earlier call with -1 leaves these boxes disabled on
            ' the same form.
            TextBox_fA.Enabled = True
            TextBox_f1.Enabled = True
            TextBox_f2.Enabled = True
            TextBox_f3.Enabled = True
            TextBox_fz.Enabled = True

            TextBox_DTVSV.Text = Prog_Para_VB(1)
            TextBox_fA.Text = Prog_Para_VB(2)
            TextBox_f1.Text = Prog_Para_VB(3)
            TextBox_f2.Text = Prog_Para_VB(4)
            TextBox_f3.Text = Prog_Para_VB(5)
            TextBox_fz.Text = Prog_Para_VB(6)

            ' Both branches load the service life from Prog_Para_RDO_RSO(6) and make the box
            ' editable, so Prog_Para_VB(7) does not change the result. This also undoes the
            ' read-only state set by the -1 branch.
            Select Case Prog_Para_VB(7)

                Case 1
                    TextBox_ND.Text = Prog_Para_RDO_RSO(6)
                    TextBox_ND.ReadOnly = False

                Case Else
                    TextBox_ND.Text = Prog_Para_RDO_RSO(6)
                    TextBox_ND.ReadOnly = False
            End Select

        End If

        REM # Jahresdurchschnittliten Voll belasteter LKW Tag
        If Prog_Para_VB(9) <> Nothing Then

            ' When index 9 holds nothing, the box is cleared so that a value from an earlier load
            ' does not remain.
            TextBox_JdVerkF.Text = Prog_Para_VB(9)
        Else
            TextBox_JdVerkF.Text = Nothing
        End If

        REM #####################################################
        REM # Ermittlungsstatus
        If Prog_Para_RDO_RSO(7) > 0 Then
            ' A stored status above 0 is shown, and 0 or less falls back to 100.
            ' NumericUpDown.Value throws ArgumentOutOfRangeException outside the control's Minimum
            ' and Maximum, so the stored value must lie within that range.
            NumUpDown_ErmStatus.Value = Prog_Para_RDO_RSO(7)
        Else
            NumUpDown_ErmStatus.Value = 100
        End If

        REM #####################################################
        REM # Sicherheitsbeiwerte 
        Combo_ASP_Bauweise.SelectedIndex = -1

        REM # AF Label beschriften
        If Prog_Para_RDO_RSO(9) = 1 Then
            ' With method 1 the field is labelled as a safety factor and reads
            ' Prog_Para_RDO_RSO(1). Any other method labels it as an adaptation factor and reads
            ' index 2. temp_Val_Double keeps that number for the preset search below.
            Label_AF.Text = "Sicherheitsbeiwert"
            TextBox_ASP_AF.Text = Prog_Para_RDO_RSO(1)
            temp_Val_Double = Prog_Para_RDO_RSO(1)
        Else
            Label_AF.Text = "Anpassungsfaktor"
            TextBox_ASP_AF.Text = Prog_Para_RDO_RSO(2)
            temp_Val_Double = Prog_Para_RDO_RSO(2)
        End If

        ' Preset search: entries 0 to 4 are selected in turn, and each time the text box is
        ' compared with the stored number through Str2Val. A match is only possible if selecting
        ' an entry writes its value into the text box. On a match the loop exits with that entry
        ' still selected; otherwise the box is blanked before the next try.
        If temp_Val_Double > 0 Then

            REM # Textbox löschen
            TextBox_ASP_AF.Text = ""

            REM # Auflistung SB
            For i = 1 To 5
                Combo_ASP_Bauweise.SelectedIndex = i - 1
                If Str2Val(TextBox_ASP_AF.Text) = temp_Val_Double Then
                    Exit For
                Else
                    TextBox_ASP_AF.Text = ""
                End If
            Next

            REM # Jeweiligen Wert einsetzen
            If TextBox_ASP_AF.Text = "" Then
                ' No preset matched, so entry 5 is selected first and the stored number is then
                ' written over whatever the selection put into the box. For example, a stored 1.15
                ' that equals none of the five presets ends with entry 5 selected and the text
                ' "1.15".
                Combo_ASP_Bauweise.SelectedIndex = 5
                TextBox_ASP_AF.Text = temp_Val_Double
            End If
        Else
            ' A factor of 0 or less leaves no entry selected.
            Combo_ASP_Bauweise.SelectedIndex = -1
        End If

        REM # Sicherheitsbeiwert SoB
        temp_Val_Double = Prog_Para_RDO_RSO(3)
        ' The three blocks for indices 3, 4 and 5 use the same search, but over three presets
        ' (entries 0 to 2) with entry 3 for a custom value. Unlike the factor above, a stored
        ' value of 0 or less selects entry 0 instead of leaving the box empty.
        Combo_SichBeiWert_SoB.SelectedIndex = -1
        If temp_Val_Double > 0 Then

            REM # Textbox löschen
            TextBox_F_SoB.Text = ""

            REM # Auflistung SB
            For i = 1 To 3
                Combo_SichBeiWert_SoB.SelectedIndex = i - 1
                If Str2Val(TextBox_F_SoB.Text) = temp_Val_Double Then
                    Exit For
                Else
                    TextBox_F_SoB.Text = ""
                End If
            Next

            REM # Jeweiligen Wert einsetzen
            If TextBox_F_SoB.Text = "" Then
                Combo_SichBeiWert_SoB.SelectedIndex = 3
                TextBox_F_SoB.Text = temp_Val_Double
            End If
        Else
            Combo_SichBeiWert_SoB.SelectedIndex = 0
        End If

        REM # Sicherheitsbeiwert HGT
        temp_Val_Double = Prog_Para_RDO_RSO(4)
        ' Same procedure as the block above, reading Prog_Para_RDO_RSO(4).
        Combo_SichBeiWert_HGT.SelectedIndex = -1
        If temp_Val_Double > 0 Then

            REM # Textbox löschen
            TextBox_F_HGT.Text = ""

            REM # Auflistung SB
            For i = 1 To 3
                Combo_SichBeiWert_HGT.SelectedIndex = i - 1
                If Str2Val(TextBox_F_HGT.Text) = temp_Val_Double Then
                    Exit For
                Else
                    TextBox_F_HGT.Text = ""
                End If
            Next

            REM # Jeweiligen Wert einsetzen
            If TextBox_F_HGT.Text = "" Then
                Combo_SichBeiWert_HGT.SelectedIndex = 3
                TextBox_F_HGT.Text = temp_Val_Double
            End If
        Else
            Combo_SichBeiWert_HGT.SelectedIndex = 0
        End If

        REM # Baugrund
        temp_Val_Double = Prog_Para_RDO_RSO(5)
        ' Same procedure again, reading Prog_Para_RDO_RSO(5).
        Combo_SichBeiWert_Boden.SelectedIndex = -1
        If temp_Val_Double > 0 Then

            REM # Textbox löschen
            TextBox_F_Boden.Text = ""

            REM # Auflistung SB
            For i = 1 To 3
                Combo_SichBeiWert_Boden.SelectedIndex = i - 1
                If Str2Val(TextBox_F_Boden.Text) = temp_Val_Double Then
                    Exit For
                Else
                    TextBox_F_Boden.Text = ""
                End If
            Next

            REM # Jeweiligen Wert einsetzen
            If TextBox_F_Boden.Text = "" Then
                Combo_SichBeiWert_Boden.SelectedIndex = 3
                TextBox_F_Boden.Text = temp_Val_Double
            End If
        Else
            Combo_SichBeiWert_Boden.SelectedIndex = 0
        End If

        REM ##################################################################################
        REM # Berechnungsstellen / Berechnungsparameter eintragen

        REM # Combo_NP
        Combo_NP.Items.Clear()
        ' Prog_BerPunkte(0,0) is used as the count, so the list gets the entries 1 to that count.
        ' A count of 0 or less leaves it empty because the loop never runs.
        minrowcount = Prog_BerPunkte(0, 0)
        For Datsatz = 1 To minrowcount
            Combo_NP.Items.Add(Datsatz)
        Next
        ' No calculation point is preselected after the list is rebuilt.
        Combo_NP.SelectedIndex = -1

        REM ##################################################################################
        REM # Maske erstellen erster Aufruf

        AD_RSO_Asphalt_det_Eingangsdaten(1, temp_Panel_neu)

    End Sub

    REM ##################################################################################################
    REM # Aufbau anzeigen
    REM ##################################################################################################
    Public Sub AD_RSO_Asphalt_det_GUI_Ansicht(ByVal temp_Panel_neu As Integer)

        ' Without a stored name nothing changes here: there is no panel switch and no icon
        ' refresh.
        If Prog_RDO_RSO_Name <> "" Then

            ' -1 skips the panel switch and only refreshes the status icons. Any other number
            ' moves the current number into slot 1 as the previous one and becomes the new current
            ' number in slot 2.
            If temp_Panel_neu <> -1 Then
                Prog_RDO_Panel_Ansicht(1) = Prog_RDO_Panel_Ansicht(2)
                Prog_RDO_Panel_Ansicht(2) = temp_Panel_neu

                ' The start view and the minimum-thickness panel are hidden on every switch,
                ' whatever the previous number was.
                Panel_RStO_MinDicke.Visible = False
                Panel_0_Startansicht.Visible = False
                ' Only the previous panel is hidden and its button reset. For example, with panel
                ' 3 open and Button5 clicked, slot 1 becomes 3 and slot 2 becomes 5. Panel 3 is
                ' then hidden and Button3 turns grey, while panel 5 is shown and Button5 turns
                ' green. Clicking the same button twice hides and then shows the same panel again,
                ' so it stays visible.
                Select Case Prog_RDO_Panel_Ansicht(1)

                    Case 1
                        Panel_1_KAufbau.Visible = False
                        Button1.BackColor = Color.Gainsboro

                    Case 2
                        Panel_2_BerModell.Visible = False
                        Button2.BackColor = Color.Gainsboro

                    Case 3
                        Panel_3_NP.Visible = False
                        Button3.BackColor = Color.Gainsboro

                    Case 4
                        Panel_4_Verkehr.Visible = False
                        Button4.BackColor = Color.Gainsboro

                    Case 5
                        Panel_5_Temperaturzone.Visible = False
                        Button5.BackColor = Color.Gainsboro

                    Case 6
                        Panel_6_Nutzungsdauer.Visible = False
                        Button6.BackColor = Color.Gainsboro

                    Case 7
                        Panel_7_Anpassungsfaktoren.Visible = False
                        Button7.BackColor = Color.Gainsboro

                    Case 8
                        Panel_8_DimErg.Visible = False
                        Button8.BackColor = Color.Gainsboro

                    ' Panel 20 has no button of its own and uses Button1 for its highlight.
                    Case 20
                        Panel_RStO_MinDicke.Visible = False
                        Button1.BackColor = Color.Gainsboro

                End Select

                ' Number 0 shows the start view without highlighting any button. A number without
                ' a case leaves every panel hidden.
                Select Case Prog_RDO_Panel_Ansicht(2)

                    Case 0 REM # Startansicht
                        Panel_0_Startansicht.Visible = True

                    Case 1 REM # Kreuzungsaufbau
                        Panel_1_KAufbau.Visible = True
                        Button1.BackColor = Color.LightGreen

                    Case 2 REM # Berechnungsmodell
                        Panel_2_BerModell.Visible = True
                        Button2.BackColor = Color.LightGreen

                    Case 3 REM # Berechnungsstellen
                        Panel_3_NP.Visible = True
                        Button3.BackColor = Color.LightGreen

                    Case 4 REM # Verkehr
                        Panel_4_Verkehr.Visible = True
                        Button4.BackColor = Color.LightGreen

                    Case 5 REM # Temperaturzone
                        Panel_5_Temperaturzone.Visible = True
                        Button5.BackColor = Color.LightGreen

                    Case 6 REM # Nutzungsdauer
                        Panel_6_Nutzungsdauer.Visible = True
                        Button6.BackColor = Color.LightGreen

                    Case 7 REM # Sicherheiten
                        Panel_7_Anpassungsfaktoren.Visible = True
                        Button7.BackColor = Color.LightGreen

                    Case 8 REM # Dimensionierungsergebnisse
                        Panel_8_DimErg.Visible = True
                        Button8.BackColor = Color.LightGreen


                    ' Because panel 20 also colours Button1, switching between 1 and 20 first
                    ' greys Button1 and then turns it green again.
                    Case 20 REM # Mindestdicken RStO 2012
                        Panel_RStO_MinDicke.Visible = True
                        Button1.BackColor = Color.LightGreen

                End Select
            End If

            ' Each check state 0, 1 or 2 picks the standard, error or critical icon (image 3, 4 or
            ' 5) for the matching button. Other values leave the icon unchanged, and k = 9 has no
            ' case, so Prog_RDO_Pruef(9) is never shown.
            For k = 1 To 9 REM # Prüfung Eingabedaten

                Select Case k
                    Case 1 REM # KA
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button1.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button1.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button1.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 2 REM # BM
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button2.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button2.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button2.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 3 REM # NP
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button3.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button3.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button3.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 4 REM # Verkehr
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button4.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button4.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button4.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 5 REM # Klima Frost
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button5.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button5.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button5.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 6 REM # Nutzungsdauer
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button6.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button6.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button6.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 7 REM # SBW
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button7.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button7.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button7.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 8 REM # DimErg
                        Select Case Prog_RDO_Pruef(k)

                            Case 0 REM # Standard
                                Button8.Image = Prog_Modul_Pic(0, 3)

                            Case 1 REM # Fehler
                                Button8.Image = Prog_Modul_Pic(0, 4)

                            Case 2 REM # Kritisch
                                Button8.Image = Prog_Modul_Pic(0, 5)
                        End Select
                End Select
            Next

        End If

    End Sub

    Private Sub PicBox_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_Back.Click
        ' Closes this form, which fires the form's closing events.
        Me.Close()
    End Sub

    Private Sub PicBox_New_Click(sender As Object, e As EventArgs) Handles PicBox_New.Click
        ' The toolbar pictures and the menu items below call the same routines. A change to file,
        ' calculation or print behaviour therefore belongs in those routines, not in the handlers.
        AD_RSO_Asphalt_det_Datei_neu()
    End Sub

    Private Sub PicBox_open_Click(sender As Object, e As EventArgs) Handles PicBox_open.Click
        ' Opening always passes 0, the same argument the menu item uses.
        AD_RSO_Asphalt_det_Datei_oeffnen(0)
    End Sub

    Private Sub PicBox_Save_Click(sender As Object, e As EventArgs) Handles PicBox_Save.Click
        AD_RSO_Asphalt_det_speichern()
    End Sub

    Private Sub PicBox_Calc_Click(sender As Object, e As EventArgs) Handles PicBox_Calc.Click
        AD_RSO_Asphalt_det_Berechnung_starten()
    End Sub
    Private Sub PicBox_Print_Click(sender As Object, e As EventArgs) Handles PicBox_Print.Click
        ' Printing passes this form itself to the print routine.
        AD_RSO_Asphalt_det_Drucken(Me)
    End Sub

    REM ##############################################################################################################
    REM # Toolstrip MenuItems MenuItem_neu und MenuItem_oeffnen
    REM ##############################################################################################################
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        AD_RSO_Asphalt_det_Datei_neu()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        AD_RSO_Asphalt_det_Datei_oeffnen(0)
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click
        AD_RSO_Asphalt_det_speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Save-as is reached only through the menu among the handlers here.
        AD_RSO_Asphalt_det_Datei_speichern_unter()
    End Sub
    Private Sub BerechnungDurchführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click
        AD_RSO_Asphalt_det_Berechnung_starten()
    End Sub

    Private Sub BerichtDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerichtDruckenToolStripMenuItem.Click
        AD_RSO_Asphalt_det_Drucken(Me)
    End Sub

    Private Sub BerechnungsparameterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsparameterToolStripMenuItem.Click
        ' The parameter dialog is shown modally, so this handler waits until it closes. Dispose
        ' then releases it, because a form shown with ShowDialog is not disposed when it closes.
        Dim Dialog As New F_RDO_Asphalt_Ber_Parameter_
        Dialog.ShowDialog()
        Dialog.Dispose()
    End Sub

    REM #####################################################################################################################################
    REM ######## AD_RSO_Asphalt_det() End
    REM #####################################################################################################################################

    REM #####################################################################################################################################
    REM #### Buttons ####################
    REM # Ansicht 
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each navigation button passes its own number 1 to 8 as the panel number. The same
        ' numbering indexes the check states that pick the button icons.
        AD_RSO_Asphalt_det_GUI_Ansicht(1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AD_RSO_Asphalt_det_GUI_Ansicht(2)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AD_RSO_Asphalt_det_GUI_Ansicht(3)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        AD_RSO_Asphalt_det_GUI_Ansicht(4)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        AD_RSO_Asphalt_det_GUI_Ansicht(5)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        AD_RSO_Asphalt_det_GUI_Ansicht(6)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        AD_RSO_Asphalt_det_GUI_Ansicht(7)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' No navigation button passes 0, 20 or -1, so the start view, the minimum-thickness panel
        ' and a refresh alone are reached only through direct calls to GUI_Ansicht.
        AD_RSO_Asphalt_det_GUI_Ansicht(8)
    End Sub

End Class
