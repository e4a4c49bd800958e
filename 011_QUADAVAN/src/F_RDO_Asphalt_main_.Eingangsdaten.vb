Imports AD_0
Imports AD_Error.E_RDO_RSO

Partial Public Class F_RDO_Asphalt_main_
    Inherits System.Windows.Forms.Form

#Region "Eingangsdaten"

    ''' <summary>
    ''' temp_Modus 1 takes the inputs of the pages into the Prog_ arrays and marks each page in
    ''' Prog_RDO_Pruef (1 correct, 2 missing or wrong). temp_Modus 2 does the same and then checks
    ''' everything a calculation needs; temp_Error returns the first error code (0 = all right),
    ''' which is also shown.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Eingangsdaten(ByVal temp_Modus As Integer, ByRef temp_Error As Integer)
        ' The error code starts at 0 here, so a value the caller left in the ByRef variable cannot
        ' look like an error unless the check below sets one.
        temp_Error = 0
        ' The boxes are read before the check runs, so the check works on what the pages show now
        ' and not on values from an earlier read.
        QUADAVAN_Asphalt_Eingangsdaten_lesen(TextBox_DTVSV, TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz, TextBox_JdVerkF,
                                             TextBox_ND, NumUpDown_ErmStatus, TextBox_ASP_AF, TextBox_F_SoB, TextBox_F_HGT, TextBox_F_Boden)
        QUADAVAN_Asphalt_Eingangsdaten_pruefen(temp_Modus, temp_Error)
        ' Result and rutting pages keep the marks set when results were calculated or loaded.
        QUADAVAN_Asphalt_GUI_Ansicht(-1)
    End Sub

    ''' <summary>
    ''' Fills DataGrid_NP with the calculation points. The side "Oberseite" or "Unterseite" follows
    ''' from each point's depth.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_NP_laden()
        QUADAVAN_Asphalt_NP_Tabelle(DataGrid_NP)
    End Sub

#End Region

#Region "Berechnung"

    ''' <summary>
    ''' Checks the inputs, saves the file, adapts the moduli of the unbound layers, calculates the
    ''' stresses and the fatigue state and shows the result page.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Berechnung_starten()
        Dim temp_Error As Integer

        ' Mode 2 runs the full check. Any code above 0 leaves at once, before the status box
        ' changes, so nothing is calculated or marked.
        QUADAVAN_Asphalt_Eingangsdaten(2, temp_Error)
        If temp_Error > 0 Then Exit Sub

        ' Refresh repaints the status box right away, so the name and the colour show before the
        ' calculation keeps the form busy.
        Statusbox.Text = "Berechnung: " & Prog_RDO_RSO_Name & vbNewLine
        Statusbox.BackColor = Color.PeachPuff
        Statusbox.Refresh()

        ' Only a return value of 0 counts as success. Any other value takes the failure branch.
        If QUADAVAN_Asphalt_Berechnung() = 0 Then
            ' Page 8 gets state 1 (image (0,4) in GUI_Ansicht). The rutting page goes back to
            ' state 0 (the neutral image (0,3)).
            Prog_RDO_Pruef(8) = 1
            Prog_RDO_Pruef(9) = 0
            ' The point list is filled before page 8 is shown, so the result page opens on point
            ' 1.
            QUADAVAN_Asphalt_Erg_laden()
            Statusbox.Text = Statusbox.Text & "Berechnung abgeschlossen!" & vbNewLine
            QUADAVAN_Asphalt_GUI_Ansicht(8)
        Else
            ' On failure page 8 gets state 2 (image (0,5)). Passing -1 only refreshes the images,
            ' so the visible page stays.
            Prog_RDO_Pruef(8) = 2
            QUADAVAN_Asphalt_GUI_Ansicht(-1)
        End If
        ' The colour and the progress bar are reset in both branches. An early exit from the check
        ' never changed them.
        Statusbox.BackColor = Color.WhiteSmoke
        ProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Result list of the points (Combo_NP) and the first point's result.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Erg_laden()
        Combo_NP.Items.Clear()
        ' Prog_BerPunkte(0,0) is the point count. With 0 or less the loop adds nothing and no
        ' selection is made.
        For i As Integer = 1 To Prog_BerPunkte(0, 0)
            Combo_NP.Items.Add(i)
        Next
        If Prog_BerPunkte(0, 0) > 0 Then
            ' Going through -1 makes the change to 0 a real change. The SelectedIndexChanged
            ' handler then draws point 1 even if index 0 was selected before.
            Combo_NP.SelectedIndex = -1
            Combo_NP.SelectedIndex = 0
        End If
    End Sub

#End Region

#Region "Handler"

    Private Sub ApassungSchichtdickeATSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApassungSchichtdickeATSToolStripMenuItem.Click
        ' Without a file name, error 210 is reported and the layer structure is left untouched.
        If Prog_RDO_RSO_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        ' After the manual adaptation, the structure, points and results are reloaded in this
        ' order before the result page is shown.
        QUADAVAN_Asphalt_Schichtdickenanpassung_manuell()
        QUADAVAN_Asphalt_Aufbau_laden(Me)
        QUADAVAN_Asphalt_NP_laden()
        QUADAVAN_Asphalt_Erg_laden()
        QUADAVAN_Asphalt_GUI_Ansicht(8)
    End Sub

    Private Sub Button_DTV_Click(sender As Object, e As EventArgs) Handles Button_DTV.Click
        ' The five factor boxes are passed as one array, in the order fA, f1, f2, f3, fz.
        QUADAVAN_GUI_DTV(TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz}, TextBox_ND)
    End Sub

    Private Sub Button_DTV_variabel_Click(sender As Object, e As EventArgs) Handles Button_DTV_variabel.Click
        QUADAVAN_GUI_DTV_variabel(TextBox_JdVerkF, TextBox_ND, TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz})
    End Sub

    Private Sub Button_fa_Click(sender As Object, e As EventArgs) Handles Button_fa.Click
        ' The first argument numbers the factor: 2 for fA up to 6 for fz in the handlers below.
        QUADAVAN_GUI_Faktor(2, TextBox_fA)
    End Sub

    Private Sub Button_f1_Click(sender As Object, e As EventArgs) Handles Button_f1.Click
        QUADAVAN_GUI_Faktor(3, TextBox_f1)
    End Sub

    Private Sub Button_f2_Click(sender As Object, e As EventArgs) Handles Button_f2.Click
        QUADAVAN_GUI_Faktor(4, TextBox_f2)
    End Sub

    Private Sub Button_f3_Click(sender As Object, e As EventArgs) Handles Button_f3.Click
        QUADAVAN_GUI_Faktor(5, TextBox_f3)
    End Sub

    Private Sub Button_fz_Click(sender As Object, e As EventArgs) Handles Button_fz.Click
        QUADAVAN_GUI_Faktor(6, TextBox_fz)
    End Sub

    Private Sub Button_KAufbau_Bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_KAufbau_Bearbeiten.Click
        ' The array is 2 by 6 (indices 0 to 1 and 0 to 5). It is only used to finish the
        ' construction when the edit routine returns True.
        Dim KAufbau(1, 5) As Object
        If QUADAVAN_GUI_KAufbau_bearbeiten(DataGrid_KAufbau, DataGrid_Schichtenverbund, KAufbau) Then
            QUADAVAN_Asphalt_Konstruktion_fertig(KAufbau, Me)
        End If
        ' The images are refreshed whether or not the edit was taken over.
        QUADAVAN_Asphalt_GUI_Ansicht(-1)
    End Sub

    Private Sub Button_SubBearbeiten_Click(sender As Object, e As EventArgs) Handles Button_SubBearbeiten.Click
        If QUADAVAN_GUI_SubSModell_bearbeiten(DataGrid_Subschichten) Then
            QUADAVAN_Asphalt_SubSModell_uebernehmen(Me)
        End If
    End Sub

    Private Sub Button_NP_bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_NP_bearbeiten.Click
        ' Points can only be chosen once a layer structure exists. GUI_loeschen sets
        ' Prog_Aufbau(0,0) to 0.
        If Prog_Aufbau(0, 0) > 0 Then
            ' Prog_Abort is cleared first so that a value left from earlier cannot cancel this
            ' run. A nonzero value afterwards leaves the grid and the view as they were.
            Prog_Abort = 0
            QUADAVAN_Asphalt_Auswahl_Nachweispunkte()
            If Prog_Abort <> 0 Then Exit Sub
            QUADAVAN_Asphalt_NP_laden()
            QUADAVAN_Asphalt_GUI_Ansicht(-1)
        End If
    End Sub

    Private Sub Button_MDicke_RStO_Click(sender As Object, e As EventArgs) Handles Button_MDicke_RStO.Click
        QUADAVAN_Asphalt_GUI_Ansicht(20)
    End Sub

    Private Sub RStO_Button_MDuebernehmen_Click(sender As Object, e As EventArgs) Handles RStO_Button_MDuebernehmen.Click
        ' CInt rounds to the nearest even number on .5, so 12.5 becomes 12 and 13.5 becomes 14.
        TextBox_Dicke_OBB.Text = CInt(Str2Val(RStO_txt_MinDicke.Text))
        QUADAVAN_Asphalt_GUI_Ansicht(1)
    End Sub

    Private Sub Picbox_Vorschau_Click(sender As Object, e As EventArgs) Handles Picbox_Vorschau.Click
        QUADAVAN_Asphalt_Bef_Aufbau_darstellen(2, Me)
    End Sub

    ''' <summary>
    ''' One handler serves all three charts. The sender tells which chart was clicked.
    ''' </summary>
    Private Sub Chart_Click(sender As Object, e As EventArgs) Handles Chart_Erg.Click, Chart_H_ALK.Click, Chart_H_TOF.Click
        QUADAVAN_GUI_Chart_zeigen(sender)
    End Sub

    Private Sub Combo_ncT_RDO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_ncT_RDO.SelectedIndexChanged
        Dim TEXT As String

        ' This call runs before the -1 test, so it also runs when the selection is cleared.
        QUADAVAN_GUI_ncT_RDO(Combo_ncT_RDO, Combo_H_TOF, Main_TextBox_RDO_Version)
        If Combo_ncT_RDO.SelectedIndex = -1 Then Exit Sub

        ' Rutting check: temperature course RDO_1…13 or ncT_1…12, surface temperature -12.5…47.5.
        RDO_Combo_SpG_TV.SelectedIndex = -1
        ' The selection is cleared before the items, so no stale item stays selected while the
        ' lists are rebuilt.
        RDO_Combo_SpG_TV.Items.Clear()
        RDO_Combo_SpG_TOF.SelectedIndex = -1
        RDO_Combo_SpG_TOF.Items.Clear()
        For i As Integer = 1 To If(Combo_ncT_RDO.SelectedIndex = 0, 13, 12)
            TEXT = If(Combo_ncT_RDO.SelectedIndex = 0, "RDO_", "ncT_") & i
            RDO_Combo_SpG_TV.Items.Add(TEXT)
        Next i
        For i As Integer = 1 To 13
            ' The Double is turned into text with the current culture. For example i = 4 gives
            ' 2.5, which may show as "2,5".
            TEXT = -12.5 + ((i - 1) * 5)
            RDO_Combo_SpG_TOF.Items.Add(TEXT)
        Next i
        ' The last entries are preselected, for example RDO_13 and 47.5 when index 0 is chosen.
        RDO_Combo_SpG_TV.SelectedIndex = RDO_Combo_SpG_TV.Items.Count - 1
        RDO_Combo_SpG_TOF.SelectedIndex = RDO_Combo_SpG_TOF.Items.Count - 1
        ' The button is only enabled after both lists hold entries.
        RDO_Button_SpG_Ber.Enabled = True
    End Sub

    Private Sub Combo_H_ALK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_H_ALK.SelectedIndexChanged
        QUADAVAN_GUI_H_ALK(Combo_H_ALK, Chart_H_ALK)
    End Sub

    Private Sub Combo_H_TOF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_H_TOF.SelectedIndexChanged
        QUADAVAN_GUI_H_TOF(Combo_ncT_RDO, Combo_H_TOF, Chart_H_TOF)
    End Sub

    Private Sub Combo_ASP_Bauweise_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_ASP_Bauweise.SelectedIndexChanged
        QUADAVAN_GUI_ASP_Bauweise(Combo_ASP_Bauweise, TextBox_ASP_AF)
    End Sub

    Private Sub Combo_SichBeiWert_SoB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_SoB.SelectedIndexChanged
        ' The three numbers are the presets for indices 0 to 2. GUI_fuellen finds a stored factor
        ' by selecting each index and reading the text box back, with index 3 as the free entry.
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_SoB, TextBox_F_SoB, 1.5, 1.2, 1.0)
    End Sub

    Private Sub Combo_SichBeiWert_HGT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_HGT.SelectedIndexChanged
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_HGT, TextBox_F_HGT, 2.5, 1.5, 1.0)
    End Sub

    Private Sub Combo_SichBeiWert_Boden_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_Boden.SelectedIndexChanged
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_Boden, TextBox_F_Boden, 2.5, 2.0, 1.5)
    End Sub

    Private Sub Combo_NP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_NP.SelectedIndexChanged
        ' SelectedIndex is zero-based, so index 0 gives point 1. When nothing is selected, -1
        ' gives 0.
        QUADAVAN_Asphalt_Erg_darstellen(Combo_NP.SelectedIndex + 1, DataGrid_Erg, DataGrid_Erg_Eingangsdaten, Chart_Erg, TextBox_AW_NP)
    End Sub

    Private Sub RStO_Combo_BKL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_BKL.SelectedIndexChanged, RStO_Combo_FEK.SelectedIndexChanged
        ' One handler serves both combos, so a change to either one recalculates the minimum
        ' thickness.
        QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    Private Sub RStO_Combo_FZone_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_FZone.SelectedIndexChanged
        ' Each of the handlers below first passes its combo, its value box and its own list of
        ' values, then recalculates. The minimum thickness therefore follows every change.
        QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_FZone, RStO_txt_FZone_Wert, {0, 5, 15})
        QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    Private Sub RStO_Combo_KlimaU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_KlimaU.SelectedIndexChanged
        QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_KlimaU, RStO_txt_KlimaU_Wert, {5, 0, -5})
        QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    Private Sub RStO_Combo_Wasser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_Wasser.SelectedIndexChanged
        QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Wasser, RStO_txt_Wasser_Wert, {0, 5})
        QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    Private Sub RStO_Combo_Grad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_Grad.SelectedIndexChanged
        QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Grad, RStO_txt_Grad_Wert, {5, 0, -5})
        QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    Private Sub RStO_Combo_Rand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_Rand.SelectedIndexChanged
        QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Rand, RStO_txt_Rand_Wert, {0, -5})
        QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

#End Region

End Class
