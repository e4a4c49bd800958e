' Drives the main asphalt-design window: it resets and fills the input controls and switches
' between the nine step panels. The reset routine puts every step button back to grey with the
' unchecked icon, hides all step panels and shows the start view. The fill routine copies the
' stored parameter arrays into the controls. Where a factor has presets, it finds the stored value
' by trying each combo entry in turn. The view routine keeps a two-slot history (previous,
' current) in Prog_RDO_Panel_Ansicht: it hides the previous panel, shows the new one and redraws
' each button's icon from Prog_RDO_Pruef. The click handlers either route into that view routine
' or hand off to the file, save and calculation routines.
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Func_2
Imports System.Windows.Forms.DataVisualization.Charting
Imports QUADAVAN.QUADAVAN_Asphalt_Q_Ber

Partial Public Class F_RDO_Asphalt_Q_main_
    Inherits Form

    '-----------------------------------------------------------------------------------------------------------------------------------
    Sub QUADAVAN_Asphalt_Q_GUI_loeschen()
        ' Loop counter used only to clear the nine check states.
        Dim e As Integer

        '-----------------------------------------------------------------
        Button1.Visible = True
        ' Pic (0, 3) is the same icon the view routine shows for check state 0, so after a reset
        ' every button looks unchecked.
        Button1.BackColor = Color.Gainsboro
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


        '--------------------------------
        Panel_1_KAufbau.Visible = False
        ' All step panels are hidden here because the view routine only hides the panel recorded
        ' as previous. Prog_RDO_Panel_Ansicht is not touched, so the next switch hides the
        ' recorded panel again, which is already hidden.
        Panel_2_BerModell.Visible = False
        Panel_3_Verkehr.Visible = False
        Panel_4_Querverteilung_SV.Visible = False
        Panel_5_Temperaturzone.Visible = False
        Panel_6_Nutzungsdauer.Visible = False
        Panel_7_Anpassungsfaktoren.Visible = False
        Panel_8_Ergebnis_Querschnitt.Visible = False
        Panel_9_Ergebnis_Diagramm.Visible = False


        Panel_XX_DimErg.Visible = False
        Panel_RStO_MinDicke.Visible = False
        Panel_0_Startansicht.Visible = True


        ' Only these option slots are reset to defaults. Slots 2 to 6, which the fill routine
        ' reads for the version and the two arrow combos, keep their earlier values.
        Prog_Para_BerOpt(1) = 2
        Prog_Para_BerOpt(7) = 0         'Pfeiltyp TOF
        Prog_Para_BerOpt(8) = 10         'Pfeilanzahl TOF
        Prog_Para_BerOpt(9) = 1          'Pfeiltyp ALK
        Prog_Para_BerOpt(10) = 0        'Pfeilanzahl ALK
        Prog_Para_BerOpt(11) = 0
        Prog_Para_BerOpt(12) = 9.81     'Erdbeschleunigung
        Prog_Para_BerOpt(13) = 1 'Berechnungsmodell RDO Asphalt
        Prog_Para_BerOpt(14) = 0            'Abstand viertschlüssige Beläge für Ngr
        Prog_Para_BerOpt(15) = 0
        ' Setting the nine check states to 0 makes the next view refresh show the unchecked icon
        ' on every button.
        For e = 1 To 9
            Prog_RDO_Pruef(e) = 0
        Next
        ' The layer structure and its grids are cleared, as in the RDO window.
        DataGrid_KAufbau.RowCount = 0
        DataGrid_Schichtenverbund.RowCount = 0
        Picbox_Vorschau.Image = Nothing
        ' ReDim without Preserve discards the previous layer array and allocates a 2 x 8 one
        ' (indices 0..1, 0..7). Its first cell is then set to 0 explicitly.
        ReDim Prog_Aufbau(1, 7)
        Prog_Aufbau(0, 0) = 0

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Sub QUADAVAN_Asphalt_Q_GUI_fuellen()
        ' fehler is passed by reference to the cross-distribution calculation and to the
        ' entry-data routine, which report problems through it.
        Dim fehler As Integer
        Dim textstring As String
        Dim i As Integer
        Dim wert As Double

        '-------------------------------------------------------------------------
        If Prog_Para_RDO_RSO(9) = 0 Then
            Select Case Prog_Para_BerOpt(2)
                Case 1
                    Prog_Para_RDO_RSO(9) = 2
                Case 2
                    Prog_Para_RDO_RSO(9) = 1
            End Select
        End If

        '-------------------------------------------------------------------------
        Select Case Prog_Para_RDO_RSO(9)
            Case 1
                Combo_ncT_RDO.SelectedIndex = 0
                Main_TextBox_RDO_Version.Text = "RDO Asphalt 09"
            Case 2
                Combo_ncT_RDO.SelectedIndex = 1
                Main_TextBox_RDO_Version.Text = "RDO Asphalt 09/24"
        End Select

        '-------------------------------------------------------------------------
        If Prog_Para_BerOpt(4) > 0 Then
            textstring = Prog_Para_BerOpt(3)
            Combo_H_TOF.SelectedItem = textstring
        End If
        If Prog_Para_BerOpt(6) > 0 Then
            textstring = Prog_Para_BerOpt(5)
            Combo_H_ALK.SelectedItem = textstring
        End If

        '--------------------------DTV-------------------------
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

            'Sonderfall Standard-Berechnung
            TextBox_ND.Text = Prog_DTV_variabel(0, 0)
            TextBox_ND.ReadOnly = True

        Else
            TextBox_DTVSV.Enabled = True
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

            If Prog_Para_VB(7) = 1 Then
            End If

            TextBox_ND.Text = Prog_Para_RDO_RSO(6)
            TextBox_ND.ReadOnly = False
        End If

        '-------------------------------------------------------------------------
        If Prog_Para_VB(9) <> Nothing Then
            TextBox_JdVerkF.Text = Prog_Para_VB(9)      'Jährliche Verkehrszuwachsrate in Prozent
        Else
            TextBox_JdVerkF.Text = Nothing
        End If


        'Erm-Status
        If Prog_Para_RDO_RSO(7) > 0 Then
            NumUpDown_ErmStatus.Value = Prog_Para_RDO_RSO(7)
        Else
            NumUpDown_ErmStatus.Value = 100
        End If

        '------------------------------------------------------------------
        Combo_ASP_Bauweise.SelectedIndex = -1
        ' Version 1 labels the field as a safety factor and matches against RDO_RSO(1). Any other
        ' version labels it as an adjustment factor, shows RDO_RSO(2), but matches against
        ' RDO_Q_AF(3). When wert is not positive, the text written here stays and no preset is
        ' selected.
        If Prog_Para_RDO_RSO(9) = 1 Then
            Label_AF.Text = "Sicherheitsbeiwert"
            TextBox_ASP_AF.Text = Prog_Para_RDO_RSO(1)
            wert = Prog_Para_RDO_RSO(1)
        Else
            Label_AF.Text = "Anpassungsfaktor"
            TextBox_ASP_AF.Text = Prog_Para_RDO_RSO(2)
            wert = RDO_Q_AF(3)
        End If
        ' The search only finds a match if selecting an entry writes that entry's preset into the
        ' text box, and each miss empties the box again. Example: wert = 1.2 and the third entry's
        ' preset is 1.2. Indices 0 and 1 miss, index 2 matches, and the loop exits with that entry
        ' selected and its text kept.
        If wert > 0 Then
            TextBox_ASP_AF.Text = ""
            For i = 1 To 5
                Combo_ASP_Bauweise.SelectedIndex = i - 1
                If Str2Val(TextBox_ASP_AF.Text) = wert Then
                    Exit For
                Else
                    TextBox_ASP_AF.Text = ""
                End If
            Next i

            ' If none of the five presets matched, the sixth entry (index 5) is selected. The raw
            ' value is written after that selection, so it replaces whatever the entry put into
            ' the box.
            If TextBox_ASP_AF.Text = "" Then
                Combo_ASP_Bauweise.SelectedIndex = 5
                TextBox_ASP_AF.Text = wert
            End If
        Else
            Combo_ASP_Bauweise.SelectedIndex = -1
        End If

        ' The two other adjustment factors are shown directly, with no preset search.
        TextBox_ADS_AF.Text = RDO_Q_AF(1)

        TextBox_ABS_AF.Text = RDO_Q_AF(2)

        '------------------------------------------------------------------
        wert = Prog_Para_RDO_RSO(3)
        Combo_SichBeiWert_SoB.SelectedIndex = -1
        If wert > 0 Then
            TextBox_F_SoB.Text = ""
            For i = 1 To 3
                Combo_SichBeiWert_SoB.SelectedIndex = i - 1
                If Str2Val(TextBox_F_SoB.Text) = wert Then
                    Exit For
                Else
                    TextBox_F_SoB.Text = ""
                End If
            Next i

            If TextBox_F_SoB.Text = "" Then
                Combo_SichBeiWert_SoB.SelectedIndex = 3
                TextBox_F_SoB.Text = wert
            End If
        Else
            Combo_SichBeiWert_SoB.SelectedIndex = 0
        End If

        '------------------------------------------------------------------
        wert = Prog_Para_RDO_RSO(4)
        Combo_SichBeiWert_HGT.SelectedIndex = -1
        If wert > 0 Then
            TextBox_F_HGT.Text = ""
            For i = 1 To 3
                Combo_SichBeiWert_HGT.SelectedIndex = i - 1
                If Str2Val(TextBox_F_HGT.Text) = wert Then
                    Exit For
                Else
                    TextBox_F_HGT.Text = ""
                End If
            Next i

            If TextBox_F_HGT.Text = "" Then
                Combo_SichBeiWert_HGT.SelectedIndex = 3
                TextBox_F_HGT.Text = wert
            End If
        Else
            Combo_SichBeiWert_HGT.SelectedIndex = 0
        End If

        '------------------------------------------------------------------
        wert = Prog_Para_RDO_RSO(5)
        Combo_SichBeiWert_Boden.SelectedIndex = -1
        If wert > 0 Then
            TextBox_F_Boden.Text = ""
            For i = 1 To 3
                Combo_SichBeiWert_Boden.SelectedIndex = i - 1
                If Str2Val(TextBox_F_Boden.Text) = wert Then
                    Exit For
                Else
                    TextBox_F_Boden.Text = ""
                End If
            Next i

            If TextBox_F_Boden.Text = "" Then
                Combo_SichBeiWert_Boden.SelectedIndex = 3
                TextBox_F_Boden.Text = wert
            End If
        Else
            Combo_SichBeiWert_Boden.SelectedIndex = 0
        End If

        '--------------------------------------------------------------------------
        If RDO_Q_AF(0) = 0 Then RDO_Q_AF(0) = 2
        RDO_Q_ComboBox_Beanspr.SelectedIndex = RDO_Q_AF(0) - 1

        '----Einflussfaktor: Querverteilung der Fahrzeuge
        RDO_Q_QV_CheckBox_Auswahl.Checked = False
        Application.DoEvents()
        ' Any exception inside this block is caught and dropped, so filling still continues with
        ' the entry-data call.
        Try
            ' A flag of 0 in RDO_Q_Gen_QV(1, 0) uses the fixed defaults (1 and 15, no class
            ' count). Any other value restores the user's class width, probability, standard
            ' deviation and class count from row 0.
            Select Case RDO_Q_Gen_QV(1, 0)
                Case 0          '-Standardwerte
                    RDO_Q_QV_CheckBox_Auswahl.Checked = False
                    Application.DoEvents()
                    RDO_Q_QV_ComboBox_KlBreite.SelectedIndex = -1

                    'als Vorgabe Werte ermittelt für DTV=50.000 KfZ/24h
                    RDO_Q_TextBox_QV_UnterWahr.Text = 1
                    RDO_Q_TextBox_QV_StandAbw.Text = 15
                    RDO_Q_TextBox_QV_AnzKl.Text = Nothing
                Case Else
                    RDO_Q_QV_CheckBox_Auswahl.Checked = True
                    Application.DoEvents()
                    RDO_Q_QV_ComboBox_KlBreite.SelectedItem = RDO_Q_Gen_QV(0, 2)
                    ' The stored probability is a fraction and is shown multiplied by 100, so 0.05
                    ' appears as 5.
                    RDO_Q_TextBox_QV_UnterWahr.Text = RDO_Q_Gen_QV(0, 4) * 100
                    RDO_Q_TextBox_QV_StandAbw.Text = RDO_Q_Gen_QV(0, 3)
                    RDO_Q_TextBox_QV_AnzKl.Text = RDO_Q_Gen_QV(0, 0)

                    ' The distribution is recalculated from the restored values, and its preview
                    ' is drawn only if that calculation leaves fehler at 0.
                    fehler = 0
                    Call RDO_Asphalt_Q_QV_berechnen(Me, fehler)
                    If fehler = 0 Then Call RDO_Asphalt_Q_QV_Vorschau(Me)
            End Select
        Catch ex As Exception
        End Try

        '-------------------------------------------------------------------------
        Call QUADAVAN_Asphalt_Q_Eingangsdaten(1, fehler)

        Exit Sub

    End Sub

    '============================================================================================================================
    Sub QUADAVAN_Asphalt_Q_GUI_Ansicht(ByVal temp_Panel_neu As Integer)
        ' Nothing changes unless a name is stored in Prog_RDO_RSO_Name. Passing -1 skips the panel
        ' switch and only refreshes the button icons.
        Dim i As Integer
        Dim Auswahl As Integer

        '-------------------------------------------------------------------------
        If Prog_RDO_RSO_Name <> "" Then

            '-------------------------------------------------------------------------
            If temp_Panel_neu <> -1 Then

                '------------------------------------------------------
                Prog_RDO_Panel_Ansicht(1) = Prog_RDO_Panel_Ansicht(2)
                Prog_RDO_Panel_Ansicht(2) = temp_Panel_neu

                ' The start view and the minimum-thickness panel are hidden on every switch,
                ' because they may not be the recorded previous panel.
                Panel_RStO_MinDicke.Visible = False
                Panel_0_Startansicht.Visible = False

                ' The old panel is hidden before the new one is shown. Clicking the button of the
                ' current panel therefore hides it and shows it again, and it stays visible.
                Auswahl = Prog_RDO_Panel_Ansicht(1)
                Select Case Auswahl
                    Case 1
                        Panel_1_KAufbau.Visible = False
                        Button1.BackColor = Color.Gainsboro
                    Case 2
                        Panel_2_BerModell.Visible = False
                        Button2.BackColor = Color.Gainsboro
                    Case 3
                        Panel_3_Verkehr.Visible = False
                        Button3.BackColor = Color.Gainsboro
                    Case 4
                        Panel_4_Querverteilung_SV.Visible = False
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
                        Panel_8_Ergebnis_Querschnitt.Visible = False
                        Button8.BackColor = Color.Gainsboro
                    Case 9
                        Panel_9_Ergebnis_Diagramm.Visible = False
                        Button9.BackColor = Color.Gainsboro
                    Case 20
                        Panel_RStO_MinDicke.Visible = False
                        Button1.BackColor = Color.Gainsboro
                End Select

                Auswahl = Prog_RDO_Panel_Ansicht(2)
                Select Case Auswahl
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
                        Panel_3_Verkehr.Visible = True
                        Button3.BackColor = Color.LightGreen
                    Case 4
                        Panel_4_Querverteilung_SV.Visible = True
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
                        Panel_8_Ergebnis_Querschnitt.Visible = True
                        Button8.BackColor = Color.LightGreen
                    Case 9
                        Panel_9_Ergebnis_Diagramm.Visible = True
                        Button9.BackColor = Color.LightGreen
                    ' Panel 20 shares Button1 with the layer panel, so either one shows Button1
                    ' green.
                    Case 20
                        Panel_RStO_MinDicke.Visible = True
                        Button1.BackColor = Color.LightGreen
                End Select

            End If

            ' Icons are refreshed on every call, including -1. Check states 0, 1 and 2 map to pics
            ' (0, 3), (0, 4) and (0, 5). Any other state leaves that button's current icon
            ' unchanged.
            For i = 1 To 9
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
                End Select
            Next
        End If

    End Sub


    ''' <summary>
    ''' Each step button passes its own number as the panel to show.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(2)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(3)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(4)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(5)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(6)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(7)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(8)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(9)
    End Sub

    ''' <summary>
    ''' The back icon closes this window.
    ''' </summary>
    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click
        Call Close()
    End Sub

    Private Sub PicBox_New_Click(sender As Object, e As EventArgs) Handles PicBox_New.Click
        ' The toolbar icons and the menu items below call the same routines, so both paths behave
        ' identically.
        Call QUADAVAN_Asphalt_Q_Datei_neu()
    End Sub

    Private Sub PicBox_open_Click(sender As Object, e As EventArgs) Handles PicBox_open.Click
        ' Both open paths pass 0 as the argument.
        Call QUADAVAN_Asphalt_Q_Datei_oeffnen(0)
    End Sub

    Private Sub PicBox_Save_Click(sender As Object, e As EventArgs) Handles PicBox_Save.Click
        Call QUADAVAN_Asphalt_Q_speichern()
    End Sub

    Private Sub PicBox_Calc_Click(sender As Object, e As EventArgs) Handles PicBox_Calc.Click
        Call QUADAVAN_Asphalt_Q_Berechnung_starten()
    End Sub

    ''' <summary>
    ''' Same new-file routine as the toolbar icon.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Q_Datei_neu()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Q_Datei_oeffnen(0)
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Q_speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Save-as exists only in the menu, as there is no matching toolbar icon.
        Call QUADAVAN_Asphalt_Q_Datei_speichern_unter()
    End Sub

    Private Sub BerechnungDurchführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click
        Call QUADAVAN_Asphalt_Q_Berechnung_starten()
    End Sub

    Private Sub BerechnungsparameterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsparameterToolStripMenuItem.Click
        'Berechnungsparameter
        Dim frm As New F_RDO_Asphalt_Ber_Parameter_
        ' The dialog is modal, and a form shown with ShowDialog is not disposed when it closes.
        ' That is why it is disposed explicitly afterwards.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub BerechnungsmodellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsmodellToolStripMenuItem.Click
        ' When option 6 is set, it is cleared and the visualization is redrawn first. The menu
        ' item always ends on the cross-section result panel (8).
        If RDO_Q_Skala_Optionen(6) = 1 Then
            RDO_Q_Skala_Optionen(6) = 0

            Call QUADAVAN_Asphalt_Q_Visualisierung(Me)
        End If

        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(8)
    End Sub

End Class
