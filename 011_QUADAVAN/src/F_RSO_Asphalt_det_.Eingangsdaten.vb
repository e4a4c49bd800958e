Imports AD_0
Imports AD_Error.E_RDO_RSO

Partial Public Class F_RSO_Asphalt_det_
    Inherits System.Windows.Forms.Form

#Region "Eingangsdaten"

    ''' <summary>
    ''' As QUADAVAN_Asphalt_Eingangsdaten of the RDO window: temp_Modus 1 takes the inputs and
    ''' marks the pages 1-7, temp_Modus 2 also checks them before a calculation (temp_Error).
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_Eingangsdaten(ByVal temp_Modus As Integer, ByRef temp_Error As Integer)
        ' temp_Error is cleared first, so the caller sees only what this run's check reports.
        ' Berechnung_starten stops on any value above 0.
        temp_Error = 0
        ' The controls are passed in one fixed order. Reading runs before the check, which gets no
        ' controls of its own.
        QUADAVAN_Asphalt_Eingangsdaten_lesen(TextBox_DTVSV, TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz, TextBox_JdVerkF,
                                             TextBox_ND, NumUpDown_ErmStatus, TextBox_ASP_AF, TextBox_F_SoB, TextBox_F_HGT, TextBox_F_Boden)
        QUADAVAN_Asphalt_Eingangsdaten_pruefen(temp_Modus, temp_Error)
        ' Passing -1 keeps the current panel and only refreshes the button images, so the status
        ' marks set by the check become visible.
        AD_RSO_Asphalt_det_GUI_Ansicht(-1)
    End Sub

    ''' <summary>
    ''' The layer, bond and sublayer grids from Prog_Aufbau (as QUADAVAN_Asphalt_Aufbau_laden) and
    ''' the preview.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_Aufbau_laden()
        ' Slot (0, 0) is set to 0 when GUI_loeschen resets Prog_Aufbau, so with no structure
        ' loaded the grids and the preview are left as they are.
        If Prog_Aufbau(0, 0) = 0 Then Exit Sub
        QUADAVAN_Aufbau_Tabellen(DataGrid_KAufbau, DataGrid_Schichtenverbund, DataGrid_Subschichten, TextBox_Dicke_OBB)
        ' Mode 1 is used here, while the preview click handler calls the same routine with mode 2.
        AD_RSO_Asphalt_det_Bef_Aufbau_darstellen(1, Me)
    End Sub

    Public Sub AD_RSO_Asphalt_det_NP_laden()
        QUADAVAN_Asphalt_NP_Tabelle(DataGrid_NP)
    End Sub

#End Region

#Region "Berechnung"

    ''' <summary>
    ''' Deterministic substance evaluation: the same engine as the RDO design, with the files in
    ''' RDO\; then the result page.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_Berechnung_starten()
        Dim temp_Error As Integer

        ' Mode 2 runs the checks. Any error above 0 returns before the status box is touched, so
        ' nothing is calculated.
        AD_RSO_Asphalt_det_Eingangsdaten(2, temp_Error)
        If temp_Error > 0 Then Exit Sub

        Statusbox.Text = "Berechnung: " & Prog_RDO_RSO_Name & vbNewLine
        Statusbox.BackColor = Color.PeachPuff
        ' Refresh repaints the box at once, because the calculation below runs on this same thread
        ' before the form can repaint on its own.
        Statusbox.Refresh()

        ' A return of 0 counts as success. Check slot 8 then gets status 1 and the result page
        ' opens. Any other return sets status 2 and keeps the current panel, refreshing only the
        ' images.
        If QUADAVAN_Asphalt_Berechnung() = 0 Then
            Prog_RDO_Pruef(8) = 1
            Combo_NP.Items.Clear()
            ' Points are listed as 1..n from Prog_BerPunkte(0, 0). Selecting index 0 raises
            ' Combo_NP's handler, which shows the results of point 1. With 0 points nothing is
            ' selected.
            For i As Integer = 1 To Prog_BerPunkte(0, 0)
                Combo_NP.Items.Add(i)
            Next
            If Prog_BerPunkte(0, 0) > 0 Then Combo_NP.SelectedIndex = 0
            Statusbox.Text = Statusbox.Text & "Berechnung abgeschlossen!" & vbNewLine
            AD_RSO_Asphalt_det_GUI_Ansicht(8)
        Else
            Prog_RDO_Pruef(8) = 2
            AD_RSO_Asphalt_det_GUI_Ansicht(-1)
        End If
        ' Colour and progress bar are reset after both branches.
        Statusbox.BackColor = Color.WhiteSmoke
        ProgressBar1.Value = 0
    End Sub

#End Region

#Region "Handler"

    Private Sub Button_DTV_Click(sender As Object, e As EventArgs) Handles Button_DTV.Click
        QUADAVAN_GUI_DTV(TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz}, TextBox_ND)
    End Sub

    Private Sub Button_DTV_variabel_Click(sender As Object, e As EventArgs) Handles Button_DTV_variabel.Click
        QUADAVAN_GUI_DTV_variabel(TextBox_JdVerkF, TextBox_ND, TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz})
    End Sub

    Private Sub Button_fa_Click(sender As Object, e As EventArgs) Handles Button_fa.Click
        ' Each factor button passes its own number, from 2 for fA to 6 for fz, together with the
        ' matching box.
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
        ' The edit routine fills KAufbau. The structure is finished only when the edit returns
        ' True.
        Dim KAufbau(1, 5) As Object
        If QUADAVAN_GUI_KAufbau_bearbeiten(DataGrid_KAufbau, DataGrid_Schichtenverbund, KAufbau) Then
            AD_RSO_Asphalt_det_Konstruktion_fertig(KAufbau, Me)
        End If
        ' The images are refreshed whether or not the edit was accepted.
        AD_RSO_Asphalt_det_GUI_Ansicht(-1)
    End Sub

    Private Sub Button_SubBearbeiten_Click(sender As Object, e As EventArgs) Handles Button_SubBearbeiten.Click
        If QUADAVAN_GUI_SubSModell_bearbeiten(DataGrid_Subschichten) Then
            AD_RSO_Asphalt_det_SubSModell_uebernehmen(Me)
        End If
    End Sub

    Private Sub Button_NP_bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_NP_bearbeiten.Click
        ' Point selection needs a loaded structure (slot (0, 0) above 0). Otherwise the click does
        ' nothing.
        If Prog_Aufbau(0, 0) > 0 Then
            ' Prog_Abort is cleared first, so only an abort raised during this selection skips the
            ' reload.
            Prog_Abort = 0
            AD_RSO_Asphalt_Auswahl_Nachweispunkte(0)
            If Prog_Abort <> 0 Then Exit Sub
            AD_RSO_Asphalt_det_NP_laden()
            AD_RSO_Asphalt_det_GUI_Ansicht(-1)
        End If
    End Sub

    Private Sub Button_MDicke_RStO_Click(sender As Object, e As EventArgs) Handles Button_MDicke_RStO.Click
        AD_RSO_Asphalt_det_GUI_Ansicht(20)
    End Sub

    Private Sub RStO_Button_MDuebernehmen_Click(sender As Object, e As EventArgs) Handles RStO_Button_MDuebernehmen.Click
        ' CInt rounds the parsed value to a whole number before it is written, and panel 1 then
        ' replaces panel 20.
        TextBox_Dicke_OBB.Text = CInt(Str2Val(RStO_txt_MinDicke.Text))
        AD_RSO_Asphalt_det_GUI_Ansicht(1)
    End Sub

    Private Sub RStO_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_BKL.SelectedIndexChanged, RStO_Combo_FEK.SelectedIndexChanged,
        RStO_Combo_FZone.SelectedIndexChanged, RStO_Combo_KlimaU.SelectedIndexChanged, RStO_Combo_Wasser.SelectedIndexChanged, RStO_Combo_Grad.SelectedIndexChanged,
        RStO_Combo_Rand.SelectedIndexChanged
        ' Only the combo that raised the event passes its own value list to its own value box. BKL
        ' and FEK have no list and only cause the recompute below.
        If sender Is RStO_Combo_FZone Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_FZone, RStO_txt_FZone_Wert, {0, 5, 15})
        If sender Is RStO_Combo_KlimaU Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_KlimaU, RStO_txt_KlimaU_Wert, {5, 0, -5})
        If sender Is RStO_Combo_Wasser Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Wasser, RStO_txt_Wasser_Wert, {0, 5})
        If sender Is RStO_Combo_Grad Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Grad, RStO_txt_Grad_Wert, {5, 0, -5})
        If sender Is RStO_Combo_Rand Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Rand, RStO_txt_Rand_Wert, {0, -5})
        ' This runs for all seven combos, so the minimum thickness is rebuilt from BKL, FEK and
        ' all five value boxes after every change.
        QUADAVAN_GUI_RStO_MDicke(RStO_Combo_BKL, RStO_Combo_FEK, RStO_txt_ADicke,
                                 {RStO_txt_FZone_Wert, RStO_txt_Grad_Wert, RStO_txt_Rand_Wert, RStO_txt_Wasser_Wert, RStO_txt_KlimaU_Wert}, RStO_txt_MinDicke)
    End Sub

    Private Sub Picbox_Vorschau_Click(sender As Object, e As EventArgs) Handles Picbox_Vorschau.Click
        AD_RSO_Asphalt_det_Bef_Aufbau_darstellen(2, Me)
    End Sub

    Private Sub Chart_Click(sender As Object, e As EventArgs) Handles Chart_Erg.Click, Chart_H_ALK.Click, Chart_H_TOF.Click
        QUADAVAN_GUI_Chart_zeigen(sender)
    End Sub

    Private Sub Combo_ncT_RDO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_ncT_RDO.SelectedIndexChanged
        QUADAVAN_GUI_ncT_RDO(Combo_ncT_RDO, Combo_H_TOF, Main_TextBox_RDO_Version)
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
        ' Each safety combo passes three values. GUI_fuellen tries indices 0 to 2 as presets and
        ' selects index 3 for any other positive value.
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_SoB, TextBox_F_SoB, 1.5, 1.2, 1.0)
    End Sub

    Private Sub Combo_SichBeiWert_HGT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_HGT.SelectedIndexChanged
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_HGT, TextBox_F_HGT, 2.5, 1.5, 1.0)
    End Sub

    Private Sub Combo_SichBeiWert_Boden_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_Boden.SelectedIndexChanged
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_Boden, TextBox_F_Boden, 2.5, 2.0, 1.5)
    End Sub

    Private Sub Combo_NP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_NP.SelectedIndexChanged
        ' SelectedIndex is zero-based and point numbers start at 1. A selection of -1 therefore
        ' passes 0.
        QUADAVAN_Asphalt_Erg_darstellen(Combo_NP.SelectedIndex + 1, DataGrid_Erg, DataGrid_Erg_Eingangsdaten, Chart_Erg, TextBox_AW_NP)
    End Sub

    ''' <summary>
    ''' Layer thickness from core data (.SDA): the evaluated thickness goes to the chosen layer; the
    ''' layers above keep theirs. Tool status 2 takes SDicke_Wert(5).
    ''' </summary>
    Private Sub Prob_Button_SDicke_Click(sender As Object, e As EventArgs) Handles Prob_Button_SDicke.Click
        ' SDicke_Wert holds indices 0 to 6, and only index 5 is read below.
        Dim SDicke_Wert(6) As Object
        Dim Prob_Index As Integer
        Dim KAufbau(1, 5) As Object
        Dim Ind_SDicke_neu As Integer
        Dim Akt_Dicke As Double
        Dim AD_SDicke As New F_RSO_SDicke_Zuord_

        ' Slot (0, 1) holds the layer count. With no layers there is nothing to assign.
        If Prog_Aufbau(0, 1) = 0 Then Exit Sub

        AD_RSO_SDicke_Auswertung(Prog_RDO_RSO_Name, SDicke_Wert, Prob_Index)
        ' Any nonzero Prob_Index from the evaluation stops the click before the dialog opens.
        If Prob_Index <> 0 Then Exit Sub

        AD_SDicke.ComboBox1.Items.Clear()
        For i = 1 To Prog_Aufbau(0, 1)
            AD_SDicke.ComboBox1.Items.Add(i)
        Next
        ' Prog_Abfrage is cleared so that only the dialog's confirmation, value 1, lets the
        ' assignment go on.
        Prog_Abfrage = 0
        AD_SDicke.ShowDialog()
        If Prog_Abfrage <> 1 Then Exit Sub
        ' The selection is read before Close, because the dialog is disposed afterwards.
        Ind_SDicke_neu = AD_SDicke.ComboBox1.SelectedIndex + 1
        AD_SDicke.Close()

        ' ReDim without Preserve replaces the 2 by 6 array. Row 0 keeps the layer count in column
        ' 1, and rows 1..n keep the layers.
        ReDim KAufbau(Prog_Aufbau(0, 1), 5)
        KAufbau(0, 1) = Prog_Aufbau(0, 1)
        For Z = 1 To Prog_Aufbau(0, 1)
            KAufbau(Z, 1) = DataGrid_KAufbau.Rows(Z - 1).Cells(0).Value
            KAufbau(Z, 2) = DataGrid_KAufbau.Rows(Z - 1).Cells(1).Value
            KAufbau(Z, 3) = DataGrid_KAufbau.Rows(Z - 1).Cells(2).Value
            KAufbau(Z, 4) = DataGrid_KAufbau.Rows(Z - 1).Cells(3).Value
            ' Only layers 1 to n-1 read a bond value, so the bond grid needs at least n-1 rows and
            ' the last layer gets none.
            If Z < Prog_Aufbau(0, 1) Then
                KAufbau(Z, 5) = DataGrid_Schichtenverbund.Rows(Z - 1).Cells(0).Value
            End If
        Next
        Akt_Dicke = 0
        ' Example: thicknesses 4, 8 and 10, with layer 3 chosen and SDicke_Wert(5) of 20, give
        ' Akt_Dicke = 12, so layer 3 becomes 8. Layers below the chosen one keep their values.
        For ii = 1 To Ind_SDicke_neu - 1
            Akt_Dicke += KAufbau(ii, 4)
        Next
        KAufbau(Ind_SDicke_neu, 4) = SDicke_Wert(5) - Akt_Dicke

        ' Prog_Abort is cleared before the edit. A nonzero value afterwards marks check slot 1 as
        ' status 2 and skips finishing the structure.
        Prog_Abort = 0
        AD_Modell.AD_Mod_Kaufbau_main.AD_Mod_KAufbau_bearbeiten(KAufbau)
        If Prog_Abort <> 0 Then
            Prog_RDO_Pruef(1) = 2
        Else
            AD_RSO_Asphalt_det_Konstruktion_fertig(KAufbau, Me)
            Prog_RDO_Pruef(1) = 1
        End If
        ' Panel 1 is shown, then the images are refreshed for the new status in slot 1.
        AD_RSO_Asphalt_det_GUI_Ansicht(1)
        AD_RSO_Asphalt_det_GUI_Ansicht(-1)
    End Sub

#End Region

End Class
