' Controls the main asphalt form's navigation and clears or fills its input controls from the
' shared Prog_ arrays. QUADAVAN_Asphalt_GUI_loeschen returns the form to the start view: neutral
' gray buttons, hidden panels, reset calculation options, empty grids and zeroed check states.
' QUADAVAN_Asphalt_GUI_fuellen copies stored parameters into combos and text boxes and ends by
' calling QUADAVAN_Asphalt_Eingangsdaten. QUADAVAN_Asphalt_GUI_Ansicht swaps the visible panel
' using the two-slot history in Prog_RDO_Panel_Ansicht and redraws the button images from
' Prog_RDO_Pruef. The button, picture-box and menu handlers route either to it or to the file,
' calculation and print routines.
Imports System.ComponentModel
Imports AD_0
Partial Public Class F_RDO_Asphalt_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves Panel_0_Startansicht as the visible view. Prog_RDO_Panel_Ansicht is not reset, so the
    ''' next QUADAVAN_Asphalt_GUI_Ansicht call hides the previously active panel again, which is
    ''' already hidden and therefore harmless.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_GUI_loeschen()
        'alle Formularwerte löschen 
        '------------------------
        '******************************************************************************************
        ' bestimmte Formularinhalte löschen
        'die Button enden werden auf grau und die PIC auf neutral geschaltet 
        Button1.Visible = True
        Button1.BackColor = Color.Gainsboro
        ' Prog_Modul_Pic(0, 3) is the image that QUADAVAN_Asphalt_GUI_Ansicht uses for check state
        ' 0, so these buttons look the same as after the Prog_RDO_Pruef reset below.
        Button1.Image = Prog_Modul_Pic(0, 3)
        Button2.Visible = True
        Button2.BackColor = Color.Gainsboro
        Button2.Image = Prog_Modul_Pic(0, 3)
        Button3.Visible = True
        Button3.BackColor = Color.Gainsboro
        Button3.Image = Prog_Modul_Pic(0, 3)
        Button4.Visible = True
        Button4.BackColor = Color.Gainsboro
        Button4.Image = Prog_Modul_Pic(0, 3)
        Button5.Visible = True
        Button5.BackColor = Color.Gainsboro
        Button5.Image = Prog_Modul_Pic(0, 3)
        Button6.Visible = True
        Button6.BackColor = Color.Gainsboro
        Button6.Image = Prog_Modul_Pic(0, 3)
        Button7.Visible = True
        Button7.BackColor = Color.Gainsboro
        Button7.Image = Prog_Modul_Pic(0, 3)
        Button8.Visible = True
        Button8.BackColor = Color.Gainsboro
        Button8.Image = Prog_Modul_Pic(0, 3)
        Button9.Visible = True
        Button9.BackColor = Color.Gainsboro
        Button9.Image = Prog_Modul_Pic(0, 3)

        '******************************************************************************************
        'alle Panels auf Unsichtbar 
        Panel_1_KAufbau.Visible = False
        Panel_2_BerModell.Visible = False
        Panel_3_NP.Visible = False
        Panel_4_Verkehr.Visible = False
        Panel_5_Temperaturzone.Visible = False
        Panel_6_Nutzungsdauer.Visible = False
        Panel_7_Anpassungsfaktoren.Visible = False
        Panel_8_DimErg.Visible = False
        ' Panel_5_RDO_Q_Erg is hidden here, but QUADAVAN_Asphalt_GUI_Ansicht never shows or hides
        ' it, because it is not one of that method's panel numbers.
        Panel_5_RDO_Q_Erg.Visible = False
        Panel_9_Spurrinne.Visible = False

        ' Panel_RStO_MinDicke is panel number 20 in QUADAVAN_Asphalt_GUI_Ansicht and shares
        ' Button1 with panel 1.
        Panel_RStO_MinDicke.Visible = False

        'Startansicht 
        Panel_0_Startansicht.Visible = True
        '******************************************************************************************
        'Berechnungsparameteroptionen rücksetzen
        Prog_Para_BerOpt(1) = 2                 'Schichtenmodell
        ' Only indices 1 and 7 to 15 are reset. Indices 2 to 6 keep their values, and
        ' QUADAVAN_Asphalt_GUI_fuellen reads them to choose the version and the TOF and ALK combo
        ' entries.
        Prog_Para_BerOpt(7) = 0     'Berechnungsmodell für Rissbildung +  keine Rissbildung
        Prog_Para_BerOpt(8) = 10    'Rissbreite 10 mm 
        Prog_Para_BerOpt(9) = 1             'Einbaudicken sind Mindestdicken
        Prog_Para_BerOpt(10) = 0            'Berechnungsmodell für Geogitter und Trennvlies  =0 (Bechnung aus)
        Prog_Para_BerOpt(11) = 0            'Berechnungsmodell für Schotterrasen  =0 (Bechnung aus)
        Prog_Para_BerOpt(12) = 9.81            'Fallbescheleunigung in m/sec2
        Prog_Para_BerOpt(13) = 1               ' Einheitenkordinatensystem m
        Prog_Para_BerOpt(14) = 0               ' keine Stützung
        Prog_Para_BerOpt(15) = 0               ' keine Stützung


        '******************************************************************************************
        'Material Datengrid  löschen
        DataGrid_KAufbau.RowCount = 0
        ' Setting RowCount to 0 removes every row from both grids.
        DataGrid_Schichtenverbund.RowCount = 0
        'löschen der dargestellten grafik
        Picbox_Vorschau.Image = Nothing

        '******************************************************************************************
        For i As Integer = 1 To 9
            ' State 0 is shown as image (0,3) by QUADAVAN_Asphalt_GUI_Ansicht, matching the neutral
            ' images set above. Index 0 of Prog_RDO_Pruef is not touched.
            Prog_RDO_Pruef(i) = 0
        Next i
        ' ReDim without Preserve discards the old contents and gives 2 by 8 elements, bounds 0..1
        ' and 0..7. Element (0, 0) is then written explicitly.
        ReDim Prog_Aufbau(1, 7)
        Prog_Aufbau(0, 0) = 0

    End Sub

    ''' <summary>
    ''' Writes stored parameters into the controls in a fixed order. The version in
    ''' Prog_Para_RDO_RSO(9) is settled first, because the asphalt block further down decides
    ''' between RSO(1) and RSO(2) from it. Several combos are cleared to -1 before being set, so
    ''' that setting an index always counts as a change.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_GUI_fuellen()

        ' Receives a numeric option value, so the combo match below compares against its string
        ' form. For example, 3 becomes "3", and a combo item must equal that text to be selected.
        Dim temp_Ber_Modell As String

        ' Reused in turn for the asphalt factor and the three safety factors SoB, HGT and Boden.
        Dim temp_Betrag As Double  ' in RSO wird absolut die Schichtdicken angegeben
        Dim temp_int As Integer
        ' Never assigned in this method, so it is passed to QUADAVAN_Asphalt_Eingangsdaten as 0,
        ' and it is not read again afterwards.
        Dim temp_DTV_variabel As Integer
        'Combo ICON welche Version
        'pruefen ob Prog_Para_RDO_RSO(9) nicht gesetzt ist und dann anpassen 
        If Prog_Para_RDO_RSO(9) = 0 Then
            ' A missing version is derived from Prog_Para_BerOpt(2): 1 gives 2 (09/24) and 2 gives
            ' 1 (09). Any other value leaves it at 0.
            Select Case Prog_Para_BerOpt(2)
                Case 1
                    Prog_Para_RDO_RSO(9) = 2
                Case 2
                    Prog_Para_RDO_RSO(9) = 1
                Case Else

            End Select
        End If

        ' With a version of 0, no case matches, so Combo_ncT_RDO and the version text keep
        ' whatever they showed before.
        Select Case Prog_Para_RDO_RSO(9)
            Case (1)
                Combo_ncT_RDO.SelectedIndex = 0
                Me.Main_TextBox_RDO_Version.Text = "RDO Asphalt 09"
            Case (2)
                Combo_ncT_RDO.SelectedIndex = 1
                Me.Main_TextBox_RDO_Version.Text = "RDO Asphalt 09/24"
            Case Else

        End Select

        ' Prog_Para_BerOpt(4) and (6) act as flags: only when they are greater than 0 are the
        ' stored models (3) and (5) pushed into their combos.
        If Prog_Para_BerOpt(4) > 0 Then
            temp_Ber_Modell = Prog_Para_BerOpt(3)
            Combo_H_TOF.SelectedItem = temp_Ber_Modell
        End If
        If Prog_Para_BerOpt(6) > 0 Then
            temp_Ber_Modell = Prog_Para_BerOpt(5)
            Combo_H_ALK.SelectedItem = temp_Ber_Modell
        End If

        ' A value of -1 in Prog_Para_VB(1) switches the constant traffic inputs off. ND is then
        ' shown read-only from Prog_DTV_variabel(0, 0) instead of from Prog_Para_RDO_RSO(6).
        If Prog_Para_VB(1) = -1 Then
            TextBox_DTVSV.Text = ""
            TextBox_DTVSV.Enabled = False
            TextBox_fA.Text = ""
            TextBox_fA.Enabled = False
            TextBox_f1.Text = ""
            TextBox_f1.Enabled = False
            TextBox_f2.Text = ""
            TextBox_f2.Enabled = False
            TextBox_f3.Text = ""
            TextBox_f3.Enabled = False
            TextBox_fz.Text = ""
            TextBox_fz.Enabled = False
            TextBox_ND.Text = Prog_DTV_variabel(0, 0)
            TextBox_ND.ReadOnly = True

        Else


            TextBox_DTVSV.Enabled = True
            TextBox_fA.Enabled = True
            TextBox_f1.Enabled = True
            TextBox_f2.Enabled = True
            TextBox_f3.Enabled = True
            TextBox_fz.Enabled = True
            ' The traffic fields are enabled before being filled, so they are editable whenever a
            ' real DTV value is present.
            TextBox_DTVSV.Text = Prog_Para_VB(1)
            TextBox_fA.Text = Prog_Para_VB(2)
            TextBox_f1.Text = Prog_Para_VB(3)
            TextBox_f2.Text = Prog_Para_VB(4)
            TextBox_f3.Text = Prog_Para_VB(5)
            TextBox_fz.Text = Prog_Para_VB(6)
            If Prog_Para_VB(7) = 1 Then
            End If
            TextBox_ND.Text = Prog_Para_RDO_RSO(6)
            TextBox_ND.ReadOnly = False
        End If
        'Verkehrs JdV Faktor
        If Prog_Para_VB(9) <> Nothing Then
            ' Nothing compares as the element type's default value, so for a numeric element a
            ' factor of exactly 0 takes the Else branch and leaves the box empty.
            TextBox_JdVerkF.Text = Prog_Para_VB(9)
        Else
            TextBox_JdVerkF.Text = Nothing 'Kp Verkehrslänge 
        End If
        'Erm Status
        If Prog_Para_RDO_RSO(7) > 0 Then
            ' NumericUpDown.Value throws ArgumentOutOfRangeException if the stored status lies
            ' outside the control's Minimum to Maximum range. Zero or negative stored values fall
            ' back to 100.
            NumUpDown_ErmStatus.Value = Prog_Para_RDO_RSO(7)
        Else
            NumUpDown_ErmStatus.Value = 100
        End If
        '*************************************************************************
        'Asphaltbauweise
        Combo_ASP_Bauweise.SelectedIndex = -1
        ' Only version 1 uses RSO(1) as Sicherheitsbeiwert. Every other value, including an unset
        ' 0, takes the 09/24 path with RSO(2) as Anpassungsfaktor.
        If Prog_Para_RDO_RSO(9) = 1 Then
            'RDO09

            Label_AF.Text = "Sicherheitsbeiwert"
            TextBox_ASP_AF.Text = Prog_Para_RDO_RSO(1)
            temp_Betrag = Prog_Para_RDO_RSO(1)

        Else
            'RDO 9/24

            Label_AF.Text = "Anpassungsfaktor"
            TextBox_ASP_AF.Text = Prog_Para_RDO_RSO(2)
            temp_Betrag = Prog_Para_RDO_RSO(2)

        End If
        ' The loop relies on a change of selection writing that entry's preset factor into
        ' TextBox_ASP_AF. It tries entries 0 to 4 and stops at the first whose Str2Val value
        ' equals temp_Betrag exactly. If none matches, entry 5 is chosen and the stored value is
        ' written in. For example, a stored factor that differs from every preset, even by
        ' rounding, ends on entry 5.
        If temp_Betrag > 0 Then
            TextBox_ASP_AF.Text = ""
            For i As Integer = 1 To 5
                Combo_ASP_Bauweise.SelectedIndex = i - 1
                If Str2Val(TextBox_ASP_AF.Text) = temp_Betrag Then
                    Exit For
                End If
                ' Clearing after each miss makes an empty text at the check below mean that no
                ' preset matched. It also prevents a leftover preset from being mistaken for a
                ' match.
                TextBox_ASP_AF.Text = ""
            Next
            If TextBox_ASP_AF.Text = "" Then
                Combo_ASP_Bauweise.SelectedIndex = 5

                TextBox_ASP_AF.Text = temp_Betrag
            End If
        Else
            ' A zero or negative factor leaves the construction type unselected.
            Combo_ASP_Bauweise.SelectedIndex = -1
        End If



        '*************************************************************************
        'Sicherheitsbeiwerte
        '1 SoB Schicht ohne Bindemittel 
        '2 HGT hydraulisch gebundene Tragschicht 
        '3 Boden 

        '1 SoB Schicht ohne Bindemittel 
        temp_Betrag = Prog_Para_RDO_RSO(3)    '1 SoB Schicht ohne Bindemittel 
        ' Clearing to -1 first means that even choosing index 0 counts as a change. This block has
        ' three presets and a fallback at index 3. Unlike the asphalt block, a zero or negative
        ' value selects entry 0 instead of leaving the combo empty.
        Combo_SichBeiWert_SoB.SelectedIndex = -1
        If temp_Betrag > 0 Then
            TextBox_F_SoB.Text = ""
            For i As Integer = 1 To 3
                Combo_SichBeiWert_SoB.SelectedIndex = i - 1
                If Str2Val(TextBox_F_SoB.Text) = temp_Betrag Then
                    Exit For
                End If
                TextBox_F_SoB.Text = ""
            Next
            If TextBox_F_SoB.Text = "" Then
                Combo_SichBeiWert_SoB.SelectedIndex = 3
                TextBox_F_SoB.Text = temp_Betrag
            End If
        Else
            Combo_SichBeiWert_SoB.SelectedIndex = 0
        End If


        '2 HGT hydraulisch gebundene Tragschicht 
        temp_Betrag = Prog_Para_RDO_RSO(4)     '2 HGT hydraulisch gebundene Tragschicht 
        ' Same matching scheme as for SoB: presets 0 to 2, fallback 3, and entry 0 when the stored
        ' HGT factor is not positive.
        Combo_SichBeiWert_HGT.SelectedIndex = -1
        If temp_Betrag > 0 Then
            TextBox_F_HGT.Text = ""
            For i As Integer = 1 To 3
                Combo_SichBeiWert_HGT.SelectedIndex = i - 1
                If Str2Val(TextBox_F_HGT.Text) = temp_Betrag Then
                    Exit For
                End If
                TextBox_F_HGT.Text = ""
            Next
            If TextBox_F_HGT.Text = "" Then
                Combo_SichBeiWert_HGT.SelectedIndex = 3
                TextBox_F_HGT.Text = temp_Betrag
            End If
        Else
            Combo_SichBeiWert_HGT.SelectedIndex = 0
        End If


        '3 Boden 
        temp_Betrag = Prog_Para_RDO_RSO(5)      '3 Boden
        ' Same matching scheme for the soil factor, with RSO(5) as the source.
        Combo_SichBeiWert_Boden.SelectedIndex = -1
        If temp_Betrag > 0 Then
            TextBox_F_Boden.Text = ""
            For i As Integer = 1 To 3
                Combo_SichBeiWert_Boden.SelectedIndex = i - 1
                If Str2Val(TextBox_F_Boden.Text) = temp_Betrag Then
                    Exit For
                End If
                TextBox_F_Boden.Text = ""
            Next
            If TextBox_F_Boden.Text = "" Then
                Combo_SichBeiWert_Boden.SelectedIndex = 3
                TextBox_F_Boden.Text = temp_Betrag
            End If
        Else

            Combo_SichBeiWert_Boden.SelectedIndex = 0
        End If

        '-----------------------------------
        '*************************************************************************
        'Berechnungspunkt NP
        Combo_NP.Items.Clear()
        ' Prog_BerPunkte(0, 0) holds the number of calculation points. The combo lists 1 to that
        ' number, and a count of 0 or less leaves it empty.
        temp_int = Prog_BerPunkte(0, 0)
        For i As Integer = 1 To temp_int 'und anzeigen als Listbox
            Combo_NP.Items.Add(i)
        Next
        ' No point is preselected after the list is rebuilt.
        Combo_NP.SelectedIndex = -1

        'alles OK -> deshalb Eingangsdaten prüfen und GUI formatieren
        '*************************************************************************
        Call QUADAVAN_Asphalt_Eingangsdaten(1, temp_DTV_variabel)

    End Sub

    ''' <summary>
    ''' Does nothing while Prog_RDO_RSO_Name is empty. Prog_RDO_Panel_Ansicht(1) holds the previous
    ''' panel and (2) holds the current one. A value of -1 skips the panel switch but still redraws
    ''' the button images. For example, with panel 3 showing, a call with 5 sets (1)=3 and (2)=5,
    ''' hides Panel_3 and grays Button3, then shows Panel_5 and turns Button5 green.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_GUI_Ansicht(ByVal temp_Panel_neu As Integer)
        'Parameter:
        'temp_Panel_neu

        'Definition von Panels 
        '0 Start

        '*********************************************************************************
        If Prog_RDO_RSO_Name <> ("") Then

            If temp_Panel_neu <> -1 Then

                ' Shifting the history before storing the new value is what lets the first Select
                ' hide the panel that was showing. Choosing the same panel again hides it and then
                ' shows it, so it stays visible.
                Prog_RDO_Panel_Ansicht(1) = Prog_RDO_Panel_Ansicht(2)
                Prog_RDO_Panel_Ansicht(2) = temp_Panel_neu

                ' These two panels are hidden on every switch because they have no fixed slot of
                ' their own, and any new view replaces the start view.
                Panel_RStO_MinDicke.Visible = False
                Panel_0_Startansicht.Visible = False

                'Alte Ansicht 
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
                    Case 9
                        Panel_9_Spurrinne.Visible = False
                        Button9.BackColor = Color.Gainsboro

                    ' Panel 20 uses Button1 for its highlight, so leaving it grays Button1 just as
                    ' leaving panel 1 does.
                    Case 20
                        Panel_RStO_MinDicke.Visible = False
                        Button1.BackColor = Color.Gainsboro

                End Select
                'neue Seite aufrufen 
                Select Case Prog_RDO_Panel_Ansicht(2)
                    ' Panel 0 shows the start view without highlighting any button.
                    Case 0

                        Panel_0_Startansicht.Visible = True

                    Case 1

                        Panel_1_KAufbau.Visible = True
                        Button1.BackColor = Color.LightGreen
                    Case 2
                        Panel_2_BerModell.Visible = True
                        Button2.BackColor = Color.LightGreen

                    Case 3
                        Panel_3_NP.Visible = True
                        Button3.BackColor = Color.LightGreen

                    Case 4
                        Panel_4_Verkehr.Visible = True
                        Button4.BackColor = Color.LightGreen

                    Case 5
                        Panel_5_Temperaturzone.Visible = True
                        Button5.BackColor = Color.LightGreen

                    Case 6
                        Panel_6_Nutzungsdauer.Visible = True
                        Button6.BackColor = Color.LightGreen

                    Case 7
                        Panel_7_Anpassungsfaktoren.Visible = True
                        Button7.BackColor = Color.LightGreen

                    Case 8
                        Panel_8_DimErg.Visible = True
                        Button8.BackColor = Color.LightGreen

                    Case 9
                        Panel_9_Spurrinne.Visible = True
                        Button9.BackColor = Color.LightGreen

                    Case 20

                        Panel_RStO_MinDicke.Visible = True
                        Button1.BackColor = Color.LightGreen

                    ' An unknown panel number shows nothing. The old panel has already been
                    ' hidden, so the view area stays blank until another valid number arrives.
                    Case Else

                End Select

            End If

            'Button Bilder anpassen 
            For i As Integer = 1 To 9 'Prog_RDO_Pruef

                ' Check state 0, 1 or 2 selects image (0, 3), (0, 4) or (0, 5). Any other state
                ' leaves that button's current image unchanged.
                Select Case i

                    Case 1
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button1.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button1.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button1.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 2
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button2.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button2.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button2.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 3
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button3.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button3.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button3.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 4
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button4.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button4.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button4.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 5
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button5.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button5.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button5.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 6
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button6.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button6.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button6.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 7
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button7.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button7.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button7.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 8
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button8.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button8.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button8.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case 9
                        Select Case Prog_RDO_Pruef(i)
                            Case 0

                                Button9.Image = Prog_Modul_Pic(0, 3)
                            Case 1

                                Button9.Image = Prog_Modul_Pic(0, 4)
                            Case 2

                                Button9.Image = Prog_Modul_Pic(0, 5)
                        End Select
                    Case Else

                End Select

            Next i
        End If

    End Sub


    ''' <summary>
    ''' Buttons 1 to 9 open panels 1 to 9. The check images are refreshed on every click as part of
    ''' the same call.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        QUADAVAN_Asphalt_GUI_Ansicht(1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        QUADAVAN_Asphalt_GUI_Ansicht(2)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        QUADAVAN_Asphalt_GUI_Ansicht(3)
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        QUADAVAN_Asphalt_GUI_Ansicht(4)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        QUADAVAN_Asphalt_GUI_Ansicht(5)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        QUADAVAN_Asphalt_GUI_Ansicht(6)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        QUADAVAN_Asphalt_GUI_Ansicht(7)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        QUADAVAN_Asphalt_GUI_Ansicht(8)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        QUADAVAN_Asphalt_GUI_Ansicht(9)
    End Sub


    ''' <summary>
    ''' Closing the form ends this window.
    ''' </summary>
    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The toolbar picture boxes and the menu items call the same routines, so each action behaves
    ''' the same whichever control starts it.
    ''' </summary>
    Private Sub PicBox_New_Click(sender As Object, e As EventArgs) Handles PicBox_New.Click
        Call QUADAVAN_Asphalt_Datei_neu()
    End Sub

    Private Sub PicBox_open_Click(sender As Object, e As EventArgs) Handles PicBox_open.Click
        ' Opening is always requested with argument 0 from both the toolbar and the menu.
        Call QUADAVAN_Asphalt_Datei_oeffnen(0)
    End Sub

    Private Sub PicBox_Save_Click(sender As Object, e As EventArgs) Handles PicBox_Save.Click
        Call QUADAVAN_Asphalt_speichern()
    End Sub

    Private Sub PicBox_Calc_Click(sender As Object, e As EventArgs) Handles PicBox_Calc.Click


        ' The calculation is started directly from the toolbar, without refreshing the view first.
        QUADAVAN_Asphalt_Berechnung_starten()


    End Sub


    Private Sub PicBox_Print_Click(sender As Object, e As EventArgs) Handles PicBox_Print.Click

        ' The form itself is passed to the print routine.
        QUADAVAN_Asphalt_Drucken(Me)

    End Sub
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Datei_neu()
    End Sub


    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Datei_oeffnen(0)
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Datei_speichern_unter()
    End Sub

    Private Sub BerechnungDurchführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Berechnung_starten()
    End Sub

    Private Sub BerichtDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerichtDruckenToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Drucken(Me)
    End Sub

    Private Sub BerechnungsparameterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsparameterToolStripMenuItem.Click
        ' The Using block disposes the parameter dialog once ShowDialog returns.
        Using Form_A = New F_RDO_Asphalt_Ber_Parameter_()
            Form_A.ShowDialog()
        End Using
    End Sub

    Private Sub VariantenvergleichToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VariantenvergleichToolStripMenuItem.Click
        ' ShowDialog is modal, so this handler waits until the comparison window is closed.
        Dim Form_A = New F_RDO_Asphalt_Variantenvergleich_()
        Form_A.ShowDialog()
    End Sub

End Class
