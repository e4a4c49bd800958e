Imports AD_0
Imports AD_Error.E_RDO_RSO

Partial Public Class F_RDO_Asphalt_Q_main_
    Inherits System.Windows.Forms.Form

#Region "Eingangsdaten"

    ''' <summary>
    ''' Takes the inputs (as the RDO window) and the cross-section inputs: governing stress
    ''' (RDO_Q_AF(0)) and the factors of ADS, ABS and ATS (RDO_Q_AF(1..3)). Pages: 1 build-up, 2
    ''' model, 3 traffic, 4 lateral distribution, 5 temperature, 6 service life, 7 factors.
    ''' temp_Modus 2 also checks them before a calculation and computes the lateral distribution
    ''' when none is set (standard values: one class, no lateral wander).
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_Eingangsdaten(ByVal temp_Modus As Integer, ByRef temp_Error As Integer)
        ' Cleared first, so the caller sees 0 unless the lateral distribution or the check sets an
        ' error.
        temp_Error = 0
        ' The shared reader takes the traffic, factor and safety boxes; the cross-section values
        ' follow and go into RDO_Q_AF.
        QUADAVAN_Asphalt_Eingangsdaten_lesen(TextBox_DTVSV, TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz, TextBox_JdVerkF,
                                             TextBox_ND, NumUpDown_ErmStatus, TextBox_ASP_AF, TextBox_F_SoB, TextBox_F_HGT, TextBox_F_Boden)
        ' SelectedIndex is 0-based and the stored value 1-based, so the second item stores 2 and
        ' no selection (-1) stores 0.
        RDO_Q_AF(0) = RDO_Q_ComboBox_Beanspr.SelectedIndex + 1
        ' CInt rounds to the nearest whole number with halves going to the even one, so 1100.5
        ' stores 1100 and 1101.5 stores 1102.
        RDO_Q_AF(1) = CInt(Str2Val(TextBox_ADS_AF.Text))
        RDO_Q_AF(2) = CInt(Str2Val(TextBox_ABS_AF.Text))
        ' In version 1 the ATS factor is not read, so RDO_Q_AF(3) keeps whatever value it held
        ' before.
        If Prog_Para_RDO_RSO(9) <> 1 Then RDO_Q_AF(3) = CInt(Str2Val(TextBox_ASP_AF.Text))

        ' The lateral distribution is computed only in mode 2 and only when its first entry is 0;
        ' an error there ends the method before the check and the view refresh.
        If temp_Modus = 2 And RDO_Q_Gen_QV(0, 0) = 0 Then
            RDO_Asphalt_Q_QV_berechnen(Me, temp_Error)
            If temp_Error > 0 Then Exit Sub
        End If
        ' Check flag 4 is 1 when a distribution exists and 2 when none does; it is set in both
        ' modes.
        Prog_RDO_Pruef(4) = If(RDO_Q_Gen_QV(0, 0) > 0, 1, 2)

        ' In mode 1, QUADAVAN_Asphalt_Q_speichern resets its error variable to 0 right after this
        ' call, so a failed check does not stop the save.
        QUADAVAN_Asphalt_Eingangsdaten_pruefen(temp_Modus, temp_Error, {0, 1, 2, 0, 3, 5, 6, 7})
        QUADAVAN_Asphalt_Q_GUI_Ansicht(-1)
    End Sub

#End Region

#Region "Berechnung"

    ''' <summary>
    ''' Checks the inputs, writes the calculation files and runs the cross-section calculation
    ''' (model, stresses, fatigue state, lateral distribution); then the model picture.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_Berechnung_starten()
        Dim temp_Error As Integer

        ' Mode 2 reads the inputs, fills a missing lateral distribution and checks everything; any
        ' error stops here before a file is written.
        QUADAVAN_Asphalt_Q_Eingangsdaten(2, temp_Error)
        If temp_Error > 0 Then Exit Sub

        QUADAVAN_Asphalt_Datei_schreiben()
        QUADAVAN_Asphalt_TOF_Zuordnung()
        ' Unlike QUADAVAN_Asphalt_Q_speichern, these AF and QV saves are not wrapped in Try, so an
        ' exception leaves this method before the calculation.
        AD_DatVerw.QUADAVAN_DV.RDO_A_Q_AF_speichern(Prog_RDO_RSO_Name, RDO_Q_AF)
        RDO_A_Q_QV_speichern(Prog_RDO_RSO_Name, RDO_Q_Gen_QV)

        QUADAVAN_Asphalt_Q_Berechnung(Me, temp_Error)
        ' And evaluates both sides; view 8 with the menu enabled needs both no calculation error
        ' and check flag 8 equal to 1, and any other case shows view -1.
        If temp_Error = 0 And Prog_RDO_Pruef(8) = 1 Then
            VisualisierungToolStripMenuItem.Enabled = True
            QUADAVAN_Asphalt_Q_GUI_Ansicht(8)
        Else
            QUADAVAN_Asphalt_Q_GUI_Ansicht(-1)
        End If
    End Sub

#End Region

#Region "Handler"

    Private Sub Button_DTV_Click(sender As Object, e As EventArgs) Handles Button_DTV.Click
        QUADAVAN_GUI_DTV(TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz}, TextBox_ND)
    End Sub

    Private Sub Button_DTV_variabel_Click(sender As Object, e As EventArgs) Handles Button_DTV_variabel.Click
        QUADAVAN_GUI_DTV_variabel(TextBox_JdVerkF, TextBox_ND, TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz})
    End Sub

    ''' <summary>
    ''' Each factor button passes its own index, from 2 for fA up to 6 for fz, together with the box
    ''' that receives the value.
    ''' </summary>
    Private Sub Button_fa_Click(sender As Object, e As EventArgs) Handles Button_fa.Click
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
        ' KAufbau is 2 by 6 (indices 0..1 and 0..5); it is filled by the edit dialog and applied
        ' only when that returns True, while the view refresh runs either way.
        Dim KAufbau(1, 5) As Object
        If QUADAVAN_GUI_KAufbau_bearbeiten(DataGrid_KAufbau, DataGrid_Schichtenverbund, KAufbau) Then
            QUADAVAN_Asphalt_Q_Konstruktion_fertig(KAufbau, Me)
        End If
        QUADAVAN_Asphalt_Q_GUI_Ansicht(-1)
    End Sub

    Private Sub Button_SubBearbeiten_Click(sender As Object, e As EventArgs) Handles Button_SubBearbeiten.Click
        ' The sub-layer model is taken over only when the edit dialog returns True.
        If QUADAVAN_GUI_SubSModell_bearbeiten(DataGrid_Subschichten) Then
            QUADAVAN_Asphalt_Q_SubSModell_uebernehmen(Me)
        End If
    End Sub

    Private Sub Button_MDicke_RStO_Click(sender As Object, e As EventArgs) Handles Button_MDicke_RStO.Click
        QUADAVAN_Asphalt_Q_GUI_Ansicht(20)
    End Sub

    Private Sub RStO_Button_MDuebernehmen_Click(sender As Object, e As EventArgs) Handles RStO_Button_MDuebernehmen.Click
        ' CInt rounds the minimum thickness to a whole number, with halves going to the even one,
        ' so 12.5 becomes 12 and 13.5 becomes 14.
        TextBox_Dicke_OBB.Text = CInt(Str2Val(RStO_txt_MinDicke.Text))
        QUADAVAN_Asphalt_Q_GUI_Ansicht(1)
    End Sub

    Private Sub RStO_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_BKL.SelectedIndexChanged, RStO_Combo_FEK.SelectedIndexChanged,
        RStO_Combo_FZone.SelectedIndexChanged, RStO_Combo_KlimaU.SelectedIndexChanged, RStO_Combo_Wasser.SelectedIndexChanged, RStO_Combo_Grad.SelectedIndexChanged,
        RStO_Combo_Rand.SelectedIndexChanged
        ' Only the combo that fired updates its own extra-thickness box, using its own value
        ' table; for example, the third frost-zone item gives 15.
        If sender Is RStO_Combo_FZone Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_FZone, RStO_txt_FZone_Wert, {0, 5, 15})
        If sender Is RStO_Combo_KlimaU Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_KlimaU, RStO_txt_KlimaU_Wert, {5, 0, -5})
        If sender Is RStO_Combo_Wasser Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Wasser, RStO_txt_Wasser_Wert, {0, 5})
        If sender Is RStO_Combo_Grad Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Grad, RStO_txt_Grad_Wert, {5, 0, -5})
        If sender Is RStO_Combo_Rand Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Rand, RStO_txt_Rand_Wert, {0, -5})
        ' The minimum thickness is recomputed on every change of any of the seven combos,
        ' including BKL and FEK, which set no extra value of their own.
        QUADAVAN_GUI_RStO_MDicke(RStO_Combo_BKL, RStO_Combo_FEK, RStO_txt_ADicke,
                                 {RStO_txt_FZone_Wert, RStO_txt_Grad_Wert, RStO_txt_Rand_Wert, RStO_txt_Wasser_Wert, RStO_txt_KlimaU_Wert}, RStO_txt_MinDicke)
    End Sub

    Private Sub Picbox_Vorschau_Click(sender As Object, e As EventArgs) Handles Picbox_Vorschau.Click
        QUADAVAN_Asphalt_Q_Bef_Aufbau_darstellen(2, Me)
    End Sub

    Private Sub Chart_Click(sender As Object, e As EventArgs) Handles Chart_H_ALK.Click, Chart_H_TOF.Click, RDO_A_Q_Chart_ErmStatus.Click,
        RDO_Q_Vorschau_QV_chart_KlassenWahr.Click, RDO_Q_Vorschau_QV_chart_VertFunktion.Click
        ' All five charts share this handler, which passes on the chart that was clicked.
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
        ' Each safety combo passes its own three values to the same helper, which writes into the
        ' matching box.
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_SoB, TextBox_F_SoB, 1.5, 1.2, 1.0)
    End Sub

    Private Sub Combo_SichBeiWert_HGT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_HGT.SelectedIndexChanged
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_HGT, TextBox_F_HGT, 2.5, 1.5, 1.0)
    End Sub

    Private Sub Combo_SichBeiWert_Boden_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_Boden.SelectedIndexChanged
        QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_Boden, TextBox_F_Boden, 2.5, 2.0, 1.5)
    End Sub

    Private Sub RDO_A_Q_Button_ChartAktualisieren_Click(sender As Object, e As EventArgs) Handles RDO_A_Q_Button_ChartAktualisieren.Click
        ' Mode 2 redraws the diagram on request; loading a file draws it with mode 1.
        QUADAVAN_Asphalt_Q_Diagramm_darstellen(Me, 2)
    End Sub

    Private Sub RDO_Q_QV_Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles RDO_Q_QV_Button_uebernehmen.Click
        Dim temp_Error As Integer = 0
        ' Unlike mode 2 of QUADAVAN_Asphalt_Q_Eingangsdaten, this recomputes even when a
        ' distribution already exists; the preview and the refresh follow only when there is no
        ' error.
        RDO_Asphalt_Q_QV_berechnen(Me, temp_Error)
        If temp_Error = 0 Then
            RDO_Asphalt_Q_QV_Vorschau(Me)
            QUADAVAN_Asphalt_Q_GUI_Ansicht(-1)
        End If
    End Sub

    ''' <summary>
    ''' Unchecked: standard lateral distribution (1 %, 15 cm, no class width, boxes locked);
    ''' checked: the boxes are open for the user's values.
    ''' </summary>
    Private Sub RDO_Q_QV_CheckBox_Auswahl_CheckedChanged(sender As Object, e As EventArgs) Handles RDO_Q_QV_CheckBox_Auswahl.CheckedChanged
        Dim temp_frei As Boolean = RDO_Q_QV_CheckBox_Auswahl.Checked
        If Not temp_frei Then
            ' Setting -1 raises the width combo's SelectedIndexChanged when the index changes,
            ' which also clears the class count.
            RDO_Q_QV_ComboBox_KlBreite.SelectedIndex = -1
            RDO_Q_TextBox_QV_UnterWahr.Text = 1
            RDO_Q_TextBox_QV_StandAbw.Text = 15
            RDO_Q_TextBox_QV_AnzKl.Text = Nothing
        End If
        RDO_Q_QV_ComboBox_KlBreite.Enabled = temp_frei
        ' Only the probability and the standard-deviation boxes are locked; the class-count box
        ' keeps its ReadOnly state either way.
        RDO_Q_TextBox_QV_UnterWahr.ReadOnly = Not temp_frei
        RDO_Q_TextBox_QV_StandAbw.ReadOnly = Not temp_frei
    End Sub

    Private Sub RDO_Q_QV_ComboBox_KlBreite_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RDO_Q_QV_ComboBox_KlBreite.SelectedIndexChanged
        ' The class count follows from the new width on "übernehmen".
        RDO_Q_TextBox_QV_AnzKl.Text = Nothing
    End Sub

#End Region

End Class
