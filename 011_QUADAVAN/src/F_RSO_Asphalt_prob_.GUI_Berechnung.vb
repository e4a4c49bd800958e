Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_Error.E_RDO_RSO

Partial Public Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

#Region "GUI"

    ''' <summary>
    ''' Texts, lists and user-mode rights of the window, then the empty start state.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_GUI_einrichten()

        PicBox_Modul.Image = Prog_Modul_Pic(8, 2)
        Main_label_Proj_akt.Text = "RSO Projektdatei:"
        Main_label_MDB.Text = "Materialdatenbank:"
        Main_label_BMod.Text = "Benutzermodus:"
        ' Only user modes 1 and 2 are handled here; any other value of Prog_Nutzer_Mod leaves the
        ' user-mode text and picture as they were.
        If Prog_Nutzer_Mod = 1 Then
            Main_txt_BMod.Text = "Standardanwender"
            Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
        End If
        If Prog_Nutzer_Mod = 2 Then
            Main_txt_BMod.Text = "Experte"
            Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
        End If

        Button1.Text = "Konstruktionsaufbau"
        Button2.Text = "Diskr. Schichtdicken"
        Button3.Text = "Diskr. Materialien"
        Button4.Text = "Nachweispunkte"
        Button5.Text = "Verkehrsbelastung"
        Button6.Text = "Temperaturzone"
        Button7.Text = "Nutzungsdauer"
        Button8.Text = "Anpassungsfaktoren"
        Button9.Text = "RSO Ergebnis"
        Button10.Text = "RSO Einzelergebnis"

        ' Result summary: five rows, caption in column 0, value in column 1.
        Prob_DataGrid_Erg_EDaten.RowCount = 5
        ' The five captions fix the row order that Erg_AusfallW_darstellen writes into column 1:
        ' service life, failure probability at its end, year the maximum is reached, then the
        ' temperature and ALK distributions (Prog_Para_BerOpt(3) and (5)). GUI_loeschen resets
        ' only column 1 to "-" and keeps these captions.
        Dim temp_Zeilen() As String = {"Nutzungsdauer (ND):", "Ausfallw. nach ND:", "ND bis max. Ausfallw.:", "Häufigkeitsverteilung Temp.:", "Häufigkeitsverteilung ALK:"}
        For i As Integer = 0 To 4
            Prob_DataGrid_Erg_EDaten.Rows(i).Cells(0).Value = temp_Zeilen(i)
            Prob_DataGrid_Erg_EDaten.Rows(i).Cells(0).ReadOnly = True
            Prob_DataGrid_Erg_EDaten.Rows(i).Cells(0).Style.BackColor = Color.LightGray
            Prob_DataGrid_Erg_EDaten.Rows(i).Cells(1).Value = "-"
        Next

        ' The selection is set to -1 before the items are cleared. The order of the six entries
        ' matters: GUI_fuellen tries indexes 0 to 4 when it looks up a stored factor and falls
        ' back to index 5, "nutzerdefiniert".
        Combo_ASP_Bauweise.SelectedIndex = -1
        Combo_ASP_Bauweise.Items.Clear()
        Combo_ASP_Bauweise.Items.AddRange({"Asphalttragschicht auf Frostschutzschicht", "Asphalttragschicht auf hydr.geb.Tragschicht und FSS",
                                          "Asphalttragschicht auf Verfestigung", "Asphalttragschicht auf Schotter- oder Kiestragschicht",
                                          "vollgebundener Oberbau", "nutzerdefiniert"})
        ' Each safety-factor combo gets the same four entries and starts on index 0. Because the
        ' change handler is wired to these combos, selecting index 0 also runs it with that
        ' combo's three level values. GUI_fuellen later tries indexes 0 to 2 and uses index 3 as
        ' the user-defined fallback.
        For Each temp_Combo As ComboBox In {Combo_SichBeiWert_SoB, Combo_SichBeiWert_HGT, Combo_SichBeiWert_Boden}
            temp_Combo.SelectedIndex = -1
            temp_Combo.Items.Clear()
            temp_Combo.Items.AddRange({"hoch", "mittel", "niedrig", "nutzerdefiniert"})
            temp_Combo.SelectedIndex = 0
        Next

        ' The ALK distribution must be read in before the loop. The loop uses H_ALK(0, 0, 0) as
        ' the entry count and H_ALK(j, 0, 0) for j = 1 to that count as the item texts. A count of
        ' 0 leaves the combo empty.
        AD_KuV.AD_KuV_main.KuV_Verteilung_ALK_einlesen()
        Combo_H_ALK.Items.Clear()
        For j = 1 To H_ALK(0, 0, 0)
            Combo_H_ALK.Items.Add(H_ALK(j, 0, 0))
        Next
        ' Combo_H_TOF is only emptied here. GUI_fuellen selects its item only after setting
        ' Combo_ncT_RDO, and the handler of Combo_ncT_RDO receives Combo_H_TOF.
        AD_KuV.AD_KuV_main.KuV_Verteilung_TOF_einlesen()
        Combo_ncT_RDO.Items.Clear()
        ' Index 0 stands for Prog_Para_RDO_RSO(9) = 1, and index 1 for any other value (see
        ' GUI_fuellen).
        Combo_ncT_RDO.Items.Add("RDO Asphalt 09")
        Combo_ncT_RDO.Items.Add("AP EDS-2 (ncT's)")
        Combo_H_TOF.SelectedIndex = -1
        Combo_H_TOF.Items.Clear()

        Label_NP_Sub_ADS_ABS.Visible = True
        CheckBox_NP_Sub_ADS_ABS.Visible = True
        ' The ADS+ABS sub-layer option is always visible but can be changed only in expert mode 2.
        ' Its state is passed to the point selection in Button_NP_bearbeiten_Click.
        Label_NP_Sub_ADS_ABS.Enabled = (Prog_Nutzer_Mod = 2)
        CheckBox_NP_Sub_ADS_ABS.Enabled = (Prog_Nutzer_Mod = 2)

        ' GUI_loeschen does not touch the combo items filled above, so the lists set up here
        ' survive every later reset.
        AD_RSO_Asphalt_prob_GUI_loeschen()
    End Sub

    ''' <summary>
    ''' Empty start state: no file, no build-up, no points, no results; the calculation options to
    ''' their defaults and all pages unchecked.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_GUI_loeschen()

        Main_txt_MDB.Text = ""
        Main_txt_Proj_akt.Text = ""
        ' While the name is empty, speichern stops with error 210, so nothing can be saved until
        ' Datei_neu sets a name.
        Prog_RDO_RSO_Name = ""

        For Each temp_Button As Button In {Button1, Button2, Button3, Button4, Button5, Button6, Button7, Button8, Button9, Button10}
            temp_Button.BackColor = Color.Gainsboro
            temp_Button.Image = Prog_Modul_Pic(0, 3)
        Next
        ' All eleven page panels are hidden, including the RStO minimum-thickness panel, so that
        ' only the start view remains visible.
        For Each temp_Panel As Panel In {Panel_1_KAufbau, Panel_2_Disk_SDicke, Panel_3_Disk_Mat, Panel_4_NP, Panel_5_Verkehr, Panel_6_Temperaturzone,
                                         Panel_7_Nutzungsdauer, Panel_8_Anpassungsfaktoren, Panel_9_ProbErg, Panel_10_ProbErgEinzel, Panel_RStO_MinDicke}
            temp_Panel.Visible = False
        Next
        Panel_0_Startansicht.Visible = True

        ' Only the options 1 and 7 to 15 are reset. Prog_Para_BerOpt(2) to (6) keep their values,
        ' including the temperature and ALK selections read by GUI_fuellen and shown in the result
        ' summary.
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

        ' ReDim without Preserve zeroes the whole array and leaves one layer row after header row
        ' 0. Prog_Aufbau(0, 0) is the layer count used by GUI_fuellen, and 0 blocks
        ' Button_NP_bearbeiten_Click.
        ReDim Prog_Aufbau(1, 7)
        Prog_Aufbau(0, 0) = 0
        Prog_Aufbau(0, 1) = 0
        DataGrid_KAufbau.RowCount = 0
        DataGrid_Schichtenverbund.RowCount = 0
        TextBox_Dicke_OBB.Text = "80"
        Picbox_Vorschau.Image = Nothing
        Prob_DataGrid_Material_Diskr.RowCount = 0
        Prob_DataGrid_SDicke_Diskr.RowCount = 0
        Prob_TextBox_DatSDicke.Text = ""

        ' Header row 0 also holds the ADS+ABS sub-layer flag (0, 3) read by NP_laden, which is 0
        ' after this ReDim.
        ReDim Prog_BerPunkte(1, 5)
        Prog_BerPunkte(0, 0) = 0
        DataGrid_NP.RowCount = 0
        Prog_Modell_Para_SubSchichten(0) = 0

        ' The loop runs over the rows that already exist. After GUI_einrichten these are the five
        ' summary rows; only their values are reset.
        For i As Integer = 0 To Prob_DataGrid_Erg_EDaten.RowCount - 1
            Prob_DataGrid_Erg_EDaten.Rows(i).Cells(1).Value = "-"
        Next
        Prob_DataGrid_Erg.Rows.Clear()
        Prob_Erg_DataGrid_MasterE.RowCount = 0
        Prob_Erg_DataGrid_Erm.RowCount = 0
        Prob_Erg_DataGrid_SDicke.RowCount = 0
        Prob_Chart_Erg.Series.Clear()
        Prob_Chart_Erg_einzel.Series.Clear()

        ' Prog_RDO_Pruef(1) to (10) correspond to the ten page buttons. Berechnung_starten sets
        ' (9) and (10) after a successful run.
        For i As Integer = 1 To 10
            Prog_RDO_Pruef(i) = 0
        Next
    End Sub

    ''' <summary>
    ''' Fills the pages from the loaded file: discretisation grids of materials and of the asphalt
    ''' thickness, traffic, temperature, service life, maximum failure probability and factors.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_GUI_fuellen()
        Dim wert As Double
        Dim Schicht_EBasis As Integer

        '--- Diskretisierung Materialien
        Prob_DataGrid_Material_Diskr.RowCount = Prog_Aufbau(0, 0)
        ' Layer rr goes to grid row rr - 1. Columns 1 and 2 of Prob_Mat_Diskr are copied from the
        ' build-up so that the discretisation rows line up with the layers. Columns 3 and 6 keep
        ' the values from the file.
        For rr = 1 To Prog_Aufbau(0, 0)
            Prob_Mat_Diskr(rr, 1) = Prog_Aufbau(rr, 1)
            Prob_Mat_Diskr(rr, 2) = Prog_Aufbau(rr, 2)
            With Prob_DataGrid_Material_Diskr.Rows(rr - 1)
                .Cells(0).Value = Prog_Aufbau(rr, 1)
                .Cells(1).Value = Prog_Aufbau(rr, 2)
                .Cells(2).Value = Prog_Aufbau(rr, 3)
                .Cells(2).Style.BackColor = Mat_Color(Prog_Aufbau(rr, 3))
                ' The last layer (rr = count) gets empty cells 3 and 4. With 4 layers, grid row 3
                ' shows "" there.
                .Cells(3).Value = If(rr < Prog_Aufbau(0, 0), Prog_Aufbau(rr, 4), "")
                .Cells(4).Value = If(rr < Prog_Aufbau(0, 0), Prog_Aufbau(rr, 5), "")
                For c = 0 To 4
                    .Cells(c).ReadOnly = True
                Next
                ' Cells 5 and 6 show build-up columns 7 and 6 in swapped order and are not made
                ' read-only here.
                .Cells(5).Value = Prog_Aufbau(rr, 7)
                .Cells(6).Value = Prog_Aufbau(rr, 6)
                ' A layer counts as discretised when column 3 or column 6 of Prob_Mat_Diskr is
                ' positive. Only then do cells 8 and 9 become editable and green. Otherwise they
                ' stay read-only and white with "NO".
                If Prob_Mat_Diskr(rr, 3) > 0 Or Prob_Mat_Diskr(rr, 6) > 0 Then
                    .Cells(7).Value = "YES"
                    .Cells(8).Value = "OK"
                    .Cells(8).ReadOnly = False
                    .Cells(8).Style.BackColor = Color.Green
                    .Cells(9).Value = "OK"
                    .Cells(9).ReadOnly = False
                    .Cells(9).Style.BackColor = Color.Green
                Else
                    .Cells(7).Value = "NO"
                    .Cells(8).Value = "NO"
                    .Cells(8).ReadOnly = True
                    .Cells(8).Style.BackColor = Color.White
                    .Cells(9).Value = "NO"
                    .Cells(9).ReadOnly = True
                    .Cells(9).Style.BackColor = Color.White
                End If
            End With
        Next

        '--- Diskretisierung der Dicke des Asphaltpakets: lowest ADS/ABS/ATS layer above the soil.
        For rr = 1 To Prog_Aufbau(0, 0) - 1
            ' The search runs upward from layer count - 1, so the first ADS/ABS/ATS hit is the
            ' lowest one. With 5 layers it checks 4, 3, 2, 1. If none matches, Schicht_EBasis
            ' stays 0 and header row 0 of Prog_Aufbau is read below.
            Dim temp_i As Integer = Prog_Aufbau(0, 0) - rr
            If Prog_Aufbau(temp_i, 3) = "ADS" Or Prog_Aufbau(temp_i, 3) = "ABS" Or Prog_Aufbau(temp_i, 3) = "ATS" Then
                Schicht_EBasis = temp_i
                Exit For
            End If
        Next rr
        Prob_DataGrid_SDicke_Diskr.RowCount = 1
        With Prob_DataGrid_SDicke_Diskr.Rows(0)
            .Cells(0).Value = "Asphaltpaket"
            ' The package counts as discretised only when Prob_SDicke_Diskr(1, 2) = 1 and (1, 6)
            ' is not 0. Prob_SDicke_Diskr(0, 1) chooses the source of cell 1: with 1 it is column
            ' 5 of the base layer, with 2 it is (1, 10) when positive and otherwise blank. Any
            ' other value leaves cell 1 untouched.
            If Prob_SDicke_Diskr(1, 2) = 1 And Prob_SDicke_Diskr(1, 6) <> 0 Then
                .Cells(4).Value = "YES"
                .Cells(5).Value = "OK"
                .Cells(5).Style.BackColor = Color.Green
                .Cells(6).Value = "OK"
                .Cells(6).Style.BackColor = Color.Green
                .Cells(2).Value = Prob_SDicke_Diskr(1, 6)
                .Cells(3).Value = Prob_SDicke_Diskr(1, 5)
                If Prob_SDicke_Diskr(0, 1) = 1 Then .Cells(1).Value = Prog_Aufbau(Schicht_EBasis, 5)
                If Prob_SDicke_Diskr(0, 1) = 2 Then .Cells(1).Value = If(Prob_SDicke_Diskr(1, 10) > 0, Prob_SDicke_Diskr(1, 10), "")
            Else
                ' "YES" still appears when (1, 2) = 1 but (1, 6) = 0; the status cells then stay
                ' "NO" and cell 3 shows 0.
                .Cells(4).Value = If(Prob_SDicke_Diskr(1, 2) = 1, "YES", "NO")
                .Cells(5).Value = "NO"
                .Cells(5).Style.BackColor = Color.White
                .Cells(6).Value = "NO"
                .Cells(6).Style.BackColor = Color.White
                .Cells(2).Value = Prog_Aufbau(Schicht_EBasis, 5)
                .Cells(3).Value = 0
            End If
            .Cells(2).ReadOnly = True
            .Cells(3).ReadOnly = True
        End With

        '--- Temperatur, Verkehr, Nutzungsdauer
        If Prog_Para_RDO_RSO(9) = 0 Then Prog_Para_RDO_RSO(9) = If(Prog_Para_BerOpt(2) = 2, 1, 2)
        ' A missing version (0) defaults to 1 when Prog_Para_BerOpt(2) = 2, and to 2 otherwise.
        ' Setting the index runs the ncT handler, which receives Combo_H_TOF, before the TOF item
        ' is selected on the next line.
        Combo_ncT_RDO.SelectedIndex = If(Prog_Para_RDO_RSO(9) = 1, 0, 1)
        ' A stored selection is restored only when the flag in index 4 or 6 is positive. The item
        ' is looked up by the text of index 3 or 5.
        If Prog_Para_BerOpt(4) > 0 Then Combo_H_TOF.SelectedItem = CStr(Prog_Para_BerOpt(3))
        If Prog_Para_BerOpt(6) > 0 Then Combo_H_ALK.SelectedItem = CStr(Prog_Para_BerOpt(5))

        Dim temp_Faktoren() As TextBox = {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz}
        ' Prog_Para_VB(1) = -1 marks variable traffic. The DTV and factor boxes are then emptied
        ' and disabled, and the service life comes read-only from Prog_DTV_variabel(0, 0).
        If Prog_Para_VB(1) = -1 Then
            TextBox_DTVSV.Text = ""
            TextBox_DTVSV.Enabled = False
            For Each temp_TextBox As TextBox In temp_Faktoren
                temp_TextBox.Text = ""
                temp_TextBox.Enabled = False
            Next
            TextBox_ND.Text = Prog_DTV_variabel(0, 0)
            TextBox_ND.ReadOnly = True
        Else
            TextBox_DTVSV.Enabled = True
            TextBox_DTVSV.Text = Prog_Para_VB(1)
            ' i = 0 to 4 maps Prog_Para_VB(2) to (6) onto fA, f1, f2, f3 and fz. These are the
            ' same indexes that the factor buttons pass to QUADAVAN_GUI_Faktor.
            For i As Integer = 0 To 4
                temp_Faktoren(i).Enabled = True
                temp_Faktoren(i).Text = Prog_Para_VB(i + 2)
            Next
            TextBox_ND.Text = Prog_Para_RDO_RSO(6)
            TextBox_ND.ReadOnly = False
        End If
        ' Prog_Para_VB(9) also labels the year rows of the result grid; when it is not set, the
        ' box is left empty.
        TextBox_JdVerkF.Text = If(Prog_Para_VB(9) <> Nothing, CStr(Prog_Para_VB(9)), Nothing)
        ' The value is written only when it is positive and not above Maximum. NumericUpDown
        ' rejects a Value beyond Maximum with an exception, and a value of 0 keeps the current
        ' setting.
        If Prog_Para_RDO_RSO(7) > 0 And Prog_Para_RDO_RSO(7) <= NumUpDown_AusfW.Maximum Then
            NumUpDown_AusfW.Value = Prog_Para_RDO_RSO(7)
        End If

        '--- Anpassungsfaktor und Sicherheitsbeiwerte (as in the RDO window)
        wert = Str2Val(Prog_Para_RDO_RSO(2))
        ' The stored factor is found by reverse lookup: each of the five constructions is selected
        ' in turn, and TextBox_ASP_AF is compared after each selection. This depends on the change
        ' handler writing that construction's factor into the box. If no construction matches, the
        ' box is cleared after every try, ends empty, and index 5 gets the raw value. A value of 0
        ' or less leaves the combo at -1.
        Combo_ASP_Bauweise.SelectedIndex = -1
        If wert > 0 Then
            TextBox_ASP_AF.Text = ""
            For i = 1 To 5
                Combo_ASP_Bauweise.SelectedIndex = i - 1
                If Str2Val(TextBox_ASP_AF.Text) = wert Then Exit For
                TextBox_ASP_AF.Text = ""
            Next
            If TextBox_ASP_AF.Text = "" Then
                Combo_ASP_Bauweise.SelectedIndex = 5
                TextBox_ASP_AF.Text = wert
            End If
        End If
        ' k = 0, 1 and 2 read Prog_Para_RDO_RSO(3), (4) and (5) for SoB, HGT and soil. If the
        ' handler writes the level value passed to it, a stored SoB value of 1.2 misses at index 0
        ' (1.5) and stops at index 1. A missing value (0 or less) selects index 0.
        Dim temp_Combos() As ComboBox = {Combo_SichBeiWert_SoB, Combo_SichBeiWert_HGT, Combo_SichBeiWert_Boden}
        Dim temp_Boxen() As TextBox = {TextBox_F_SoB, TextBox_F_HGT, TextBox_F_Boden}
        For k As Integer = 0 To 2
            wert = Str2Val(Prog_Para_RDO_RSO(k + 3))
            temp_Combos(k).SelectedIndex = -1
            If wert > 0 Then
                temp_Boxen(k).Text = ""
                For i = 1 To 3
                    temp_Combos(k).SelectedIndex = i - 1
                    If Str2Val(temp_Boxen(k).Text) = wert Then Exit For
                    temp_Boxen(k).Text = ""
                Next
                If temp_Boxen(k).Text = "" Then
                    temp_Combos(k).SelectedIndex = 3
                    temp_Boxen(k).Text = wert
                End If
            Else
                temp_Combos(k).SelectedIndex = 0
            End If
        Next

        Dim temp_Error As Integer
        ' Mode 1 reads the freshly filled controls back into the Prog_ arrays and refreshes the
        ' page marks. The returned error is not used here.
        AD_RSO_Asphalt_prob_Eingangsdaten(1, temp_Error)
    End Sub

    ''' <summary>
    ''' Points grid and the "Subschichten für ADS+ABS" option (Prog_BerPunkte(0, 3)).
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_NP_laden()
        ' The box is checked only when the flag is exactly 1.
        CheckBox_NP_Sub_ADS_ABS.Checked = (Prog_BerPunkte(0, 3) = 1)
        QUADAVAN_Asphalt_NP_Tabelle(DataGrid_NP)
    End Sub

    ''' <summary>
    ''' Takes the inputs into the Prog_ arrays (the maximum failure probability into
    ''' Prog_Para_RDO_RSO(7)) and marks the pages 1, 4-8; temp_Modus 2 checks them for a calculation.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Eingangsdaten(ByVal temp_Modus As Integer, ByRef temp_Error As Integer)
        temp_Error = 0
        QUADAVAN_Asphalt_Eingangsdaten_lesen(TextBox_DTVSV, TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz, TextBox_JdVerkF,
                                             TextBox_ND, NumUpDown_AusfW, TextBox_ASP_AF, TextBox_F_SoB, TextBox_F_HGT, TextBox_F_Boden)
        ' Mode 1 is used when filling and saving, where the error is ignored. Mode 2 is used at
        ' calculation start, which aborts on any error above 0.
        QUADAVAN_Asphalt_Eingangsdaten_pruefen(temp_Modus, temp_Error, {0, 1, 0, 4, 5, 6, 7, 8})
        AD_RSO_Asphalt_prob_GUI_Ansicht(-1)
    End Sub

#End Region

#Region "Datei"

    ''' <summary>
    ''' New probabilistic evaluation: name and material database from F_RDO_RSO_Datei_neu_, a fresh
    ''' RDO-P\name\ folder, then the empty window and the first save.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Datei_neu()
        Dim Temp_datei As String
        Dim Temp_MDB As String
        Dim Temp_Methode(2) As Integer
        Dim Temp_Pfad As String
        Dim Temp_Error As Integer
        Dim Temp_vorhanden As Integer = 0
        Dim F_Neu As New AD_DatVerw.F_RDO_RSO_Datei_neu_
        Dim Form_EingabeHinweis As New F_AD_Hinweis_

        ' The dialog reports through Prog_Abfrage. A value of 0 (left unchanged) or 2 ends without
        ' changes; any other value continues.
        Prog_Abfrage = 0
        F_Neu.ShowDialog()
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_Neu.Close()
            Exit Sub
        End If
        Temp_datei = F_Neu.TextBox_Name.Text
        Temp_MDB = CType(F_Neu.ComboBox_Mat.SelectedItem, String)
        ' The three method choices become 1-based. A combo with nothing selected (-1) gives 0.
        Temp_Methode(0) = F_Neu.ComboBox_Ber_nach.SelectedIndex + 1
        Temp_Methode(1) = F_Neu.ComboBox_Verf.SelectedIndex + 1
        Temp_Methode(2) = F_Neu.ComboBox_BerMethode.SelectedIndex + 1
        F_Neu.Close()

        Temp_Pfad = Prog_Projekt_Pfad & "RDO-P\"
        ' Every subfolder of RDO-P is searched, so a .PRB of the same name anywhere in it counts
        ' as existing. The last four characters are cut off, so "Test.PRB" compares as "Test".
        For Each temp_Ordner As String In Directory.GetDirectories(Temp_Pfad)
            For Each fi As FileInfo In New DirectoryInfo(temp_Ordner).GetFiles("*.PRB")
                If Mid(fi.Name, 1, Len(fi.Name) - 4) = Temp_datei Then Temp_vorhanden = 1
            Next
        Next
        If Temp_vorhanden = 1 Then
            Prog_Abfrage = 0
            ' Prog_SPN_index 2 selects the English text; any other value selects German. Only
            ' Prog_Abfrage = 1 from the notice continues.
            Select Case Prog_SPN_index
                Case 2
                    Form_EingabeHinweis.TextBox.Text = "The file " & Temp_datei & " already exists!" & vbNewLine & "With OK all data will be deleted!"
                Case Else
                    Form_EingabeHinweis.TextBox.Text = "Die Datei " & Temp_datei & " existiert bereits!" & vbNewLine & "Mit OK werden sämtliche Daten überschrieben!"
            End Select
            Form_EingabeHinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then Exit Sub
        End If

        Temp_Pfad = Prog_Projekt_Pfad & "RDO-P\" & Temp_datei & "\"
        ' The folder of this name is deleted recursively with all its files and then recreated
        ' empty. A same-named .PRB in another folder is not removed.
        If Directory.Exists(Temp_Pfad) Then Directory.Delete(Temp_Pfad, True)
        Directory.CreateDirectory(Temp_Pfad)

        ' GUI_loeschen empties Prog_RDO_RSO_Name, so the name is set again only afterwards. The
        ' methods and the emptied discretisation arrays are set after the reset as well.
        AD_RSO_Asphalt_prob_GUI_loeschen()
        Prog_Ber_Methode(0) = Temp_Methode(0)
        Prog_Ber_Methode(1) = Temp_Methode(1)
        Prog_Ber_Methode(2) = Temp_Methode(2)
        ReDim Prob_Mat_Diskr(1, 8)
        ReDim Prob_SDicke_Diskr(1, 10)

        ' After opening, MDB_Name is read back from Prog_Para_RDO_RSO(8), so the name shown and
        ' later saved is the one held there. Temp_Error from opening the database is not checked.
        MDB_Name = Temp_MDB
        Prog_Para_RDO_RSO(8) = MDB_Name
        AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, Temp_MDB, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Temp_Error)
        MDB_Name = Prog_Para_RDO_RSO(8)
        Prog_RDO_RSO_Name = Temp_datei
        Main_txt_MDB.Text = MDB_Name
        Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name
        ' Version 2 selects the second ncT entry when the page is filled.
        Prog_Para_RDO_RSO(9) = 2
        Main_TextBox_RDO_Version.Text = "E RSO Asphalt"

        ' Saving right away puts the files of the new evaluation into the freshly created folder
        ' before page 1 is shown.
        AD_RSO_Asphalt_prob_speichern()
        AD_RSO_Asphalt_prob_GUI_Ansicht(1)
    End Sub

    ''' <summary>
    ''' Writes the .PRB (inputs and discretisation), the .RGW and, with variable traffic, the .VFA.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_speichern()
        Dim i As Integer

        ' Without a name nothing is written; E_RDO_RSO_Error receives the language index.
        If Prog_RDO_RSO_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        ' The variable i first receives the error of Eingangsdaten, which is ignored and reset,
        ' and then the error of the .PRB write. A positive value there skips the .RGW and .VFA
        ' files and the status text.
        AD_RSO_Asphalt_prob_Eingangsdaten(1, i)
        i = 0
        AD_DatVerw.QUADAVAN_DV.RSO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt,
                                                   Prog_Para_VB, Prog_Para_RDO_RSO, Prob_Mat_Diskr, Prob_SDicke_Diskr, i)
        If i > 0 Then Exit Sub
        AD_DatVerw.QUADAVAN_DV.RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, i, Prog_Ber_Methode)
        ' The .VFA is written only when variable traffic has at least one entry. Errors from the
        ' .RGW and .VFA writes are not checked before the status message.
        If Prog_DTV_variabel(0, 0) > 0 Then
            AD_DatVerw.QUADAVAN_DV.RDO_A_txt_DTV_schreiben(Prog_RDO_RSO_Name, Prog_DTV_variabel, Prog_Ber_Methode, i)
        End If
        Statusbox.Text = "RSO Berechnung: " & Prog_RDO_RSO_Name & " angelegt!" & vbNewLine & vbNewLine
    End Sub

#End Region

#Region "Berechnung"

    ''' <summary>
    ''' Checks the inputs, saves, runs the probabilistic evaluation (discretisation, stresses,
    ''' fatigue state, failure probability) and shows the failure probabilities.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Berechnung_starten()
        Dim temp_Error As Integer

        ' The mode-2 check runs before anything is saved, so invalid input leaves the files
        ' unchanged.
        AD_RSO_Asphalt_prob_Eingangsdaten(2, temp_Error)
        If temp_Error > 0 Then Exit Sub
        AD_RSO_Asphalt_prob_speichern()
        QUADAVAN_Asphalt_TOF_Zuordnung()

        AD_RSO_Asphalt_prob_Berechnung(Me, temp_Error)
        ' Success needs the local error plus the global Prog_Error and Prog_Abort all at 0. Only
        ' then are pages 9 and 10 marked and the result page opened. Otherwise the view is
        ' refreshed and earlier result grids stay as they were.
        If temp_Error = 0 And Prog_Error = 0 And Prog_Abort = 0 Then
            AD_RSO_Asphalt_prob_Erg_AusfallW_darstellen()
            Prog_RDO_Pruef(9) = 1
            AD_RSO_Asphalt_prob_Erg_Einzel_Auswahl_laden()
            Prog_RDO_Pruef(10) = 1
            AD_RSO_Asphalt_prob_GUI_Ansicht(9)
        Else
            AD_RSO_Asphalt_prob_GUI_Ansicht(-1)
        End If
    End Sub

    ''' <summary>
    ''' Failure probability per year (grid and chart, Prob_AusfWGes) with the allowed maximum and
    ''' the year it is reached.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Erg_AusfallW_darstellen()
        ' Prob_AusfWGes(1 to ND) holds fractions, while Prog_Para_RDO_RSO(7) is a percentage, so
        ' every comparison multiplies by 100. For example, 0.125 becomes 12.5, which is above a
        ' limit of 10, so the row turns pink.
        Dim ND As Integer = Prog_Para_RDO_RSO(6)
        Dim ZerstToleranzGrenze As Integer = 0

        ' If no maximum is stored, the current spinner value becomes the limit.
        If Prog_Para_RDO_RSO(7) = 0 Then Prog_Para_RDO_RSO(7) = CInt(NumUpDown_AusfW.Value)

        Prob_DataGrid_Erg.RowCount = ND
        For i = 1 To ND
            ' With a first traffic year Y in Prog_Para_VB(9), the rows read Y, Y + 1, and so on;
            ' without it they read 1 to ND. The chart always uses 1 to ND.
            Prob_DataGrid_Erg.Rows(i - 1).Cells(0).Value = If(Prog_Para_VB(9) > 0, Prog_Para_VB(9) + (i - 1), i)
            Prob_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Prob_AusfWGes(i).ToString("n4")
            Dim temp_Farbe As Color = If(Prob_AusfWGes(i) * 100 > Prog_Para_RDO_RSO(7), Color.LightPink, Color.White)
            Prob_DataGrid_Erg.Rows(i - 1).Cells(0).Style.BackColor = temp_Farbe
            Prob_DataGrid_Erg.Rows(i - 1).Cells(1).Style.BackColor = temp_Farbe
        Next i

        Prob_Chart_Erg.Series.Clear()
        Prob_Chart_Erg.Series.Add(CStr(0))
        Prob_Chart_Erg.Series(0).ChartType = SeriesChartType.Line
        Prob_Chart_Erg.Series(0).BorderWidth = 4
        Prob_Chart_Erg.Series(0).Color = Color.Blue
        Prob_Chart_Erg.Series(0).Name = "AusfallW"
        ' The curve starts at year 0 with 0 %.
        Prob_Chart_Erg.Series(0).Points.AddXY(0, 0)
        For i = 1 To ND
            Prob_Chart_Erg.Series(0).Points.AddXY(i, Prob_AusfWGes(i) * 100)
        Next
        Prob_Chart_Erg.ChartAreas(0).AxisX.Minimum = 0
        Prob_Chart_Erg.ChartAreas(0).AxisX.Maximum = ND

        ' The limit lines are drawn only when the final year exceeds the limit. The search uses >=
        ' and stops at the first year reaching it, and year ND always satisfies it. With a limit
        ' of 10 and values of 4, 8, 11 and 15 % over 4 years, the result is year 3.
        If Prob_AusfWGes(ND) * 100 > Prog_Para_RDO_RSO(7) Then
            For i = 1 To ND
                If Prob_AusfWGes(i) * 100 >= Prog_Para_RDO_RSO(7) Then
                    ZerstToleranzGrenze = i
                    Exit For
                End If
            Next
            Prob_Chart_Erg.Series.Add(CStr(1))
            Prob_Chart_Erg.Series(1).Name = "max. AusfallW"
            Prob_Chart_Erg.Series(1).Color = Color.Red
            Prob_Chart_Erg.Series(1).BorderWidth = 2
            Prob_Chart_Erg.Series(1).ChartType = SeriesChartType.Line
            Prob_Chart_Erg.Series(1).BorderDashStyle = ChartDashStyle.Dash
            Prob_Chart_Erg.Series(1).Points.AddXY(0, Prog_Para_RDO_RSO(7))
            Prob_Chart_Erg.Series(1).Points.AddXY(ND, Prog_Para_RDO_RSO(7))
            Prob_Chart_Erg.Series.Add(CStr(2))
            Prob_Chart_Erg.Series(2).Name = "ND für AusfallW"
            Prob_Chart_Erg.Series(2).Color = Color.Red
            Prob_Chart_Erg.Series(2).BorderWidth = 2
            Prob_Chart_Erg.Series(2).ChartType = SeriesChartType.Line
            Prob_Chart_Erg.Series(2).BorderDashStyle = ChartDashStyle.Dash
            ' The second red line runs vertically from (year, 0) up to (year, limit).
            Prob_Chart_Erg.Series(2).Points.AddXY(CDbl(ZerstToleranzGrenze), 0)
            Prob_Chart_Erg.Series(2).Points.AddXY(ZerstToleranzGrenze, Prog_Para_RDO_RSO(7))
        End If

        Prob_DataGrid_Erg_EDaten.Rows(0).Cells(1).Value = ND & " [Jahre]"
        Prob_DataGrid_Erg_EDaten.Rows(1).Cells(1).Value = (Prob_AusfWGes(ND) * 100).ToString("n2") & " [%]"
        ' ZerstToleranzGrenze stays 0 when the limit is not exceeded in the final year, and "-" is
        ' shown then.
        Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = If(ZerstToleranzGrenze <> 0, ZerstToleranzGrenze & " [Jahre]", " - [Jahre]")
        Prob_DataGrid_Erg_EDaten.Rows(3).Cells(1).Value = Prog_Para_BerOpt(3)
        Prob_DataGrid_Erg_EDaten.Rows(4).Cells(1).Value = Prog_Para_BerOpt(5)
    End Sub

#End Region

#Region "Handler"

    Private Sub Button_DTV_Click(sender As Object, e As EventArgs) Handles Button_DTV.Click
        ' Both traffic buttons work on the same DTV, factor and service-life boxes that
        ' GUI_fuellen fills and disables.
        QUADAVAN_GUI_DTV(TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz}, TextBox_ND)
    End Sub

    Private Sub Button_DTV_variabel_Click(sender As Object, e As EventArgs) Handles Button_DTV_variabel.Click
        QUADAVAN_GUI_DTV_variabel(TextBox_JdVerkF, TextBox_ND, TextBox_DTVSV, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz})
    End Sub

    Private Sub Button_fa_Click(sender As Object, e As EventArgs) Handles Button_fa.Click
        ' The first argument matches the Prog_Para_VB index whose value GUI_fuellen writes into
        ' this box (2 to 6 for fA to fz).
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

    Private Sub Button_NP_bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_NP_bearbeiten.Click
        ' Points can be edited only once a build-up exists. Prog_Abort is reset first, so a
        ' cancelled selection leaves the grid and view unchanged. The checkbox is passed as 1 or
        ' 0.
        If Prog_Aufbau(0, 0) > 0 Then
            Prog_Abort = 0
            AD_RSO_Asphalt_Auswahl_Nachweispunkte(If(CheckBox_NP_Sub_ADS_ABS.Checked, 1, 0))
            If Prog_Abort <> 0 Then Exit Sub
            AD_RSO_Asphalt_prob_NP_laden()
            AD_RSO_Asphalt_prob_GUI_Ansicht(-1)
        End If
    End Sub

    Private Sub Chart_Click(sender As Object, e As EventArgs) Handles Chart_H_ALK.Click, Chart_H_TOF.Click
        ' One handler serves both distribution charts; the clicked chart is passed on as sender.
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

    Private Sub Combo_SichBeiWert_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_SichBeiWert_SoB.SelectedIndexChanged,
        Combo_SichBeiWert_HGT.SelectedIndexChanged, Combo_SichBeiWert_Boden.SelectedIndexChanged
        ' Each combo passes its own three level values, in the order of its first three items, to
        ' the shared helper.
        If sender Is Combo_SichBeiWert_SoB Then QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_SoB, TextBox_F_SoB, 1.5, 1.2, 1.0)
        If sender Is Combo_SichBeiWert_HGT Then QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_HGT, TextBox_F_HGT, 2.5, 1.5, 1.0)
        If sender Is Combo_SichBeiWert_Boden Then QUADAVAN_GUI_SichBeiWert(Combo_SichBeiWert_Boden, TextBox_F_Boden, 2.5, 2.0, 1.5)
    End Sub

    Private Sub Button_MDicke_RStO_Click(sender As Object, e As EventArgs) Handles Button_MDicke_RStO.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(20)
    End Sub

    Private Sub RStO_Button_MDuebernehmen_Click(sender As Object, e As EventArgs) Handles RStO_Button_MDuebernehmen.Click
        ' CInt rounds half to even, so a minimum thickness of 12.5 becomes 12 and 13.5 becomes 14.
        ' Afterwards the view returns to page 1.
        TextBox_Dicke_OBB.Text = CInt(Str2Val(RStO_txt_MinDicke.Text))
        AD_RSO_Asphalt_prob_GUI_Ansicht(1)
    End Sub

    Private Sub RStO_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_BKL.SelectedIndexChanged, RStO_Combo_FEK.SelectedIndexChanged,
        RStO_Combo_FZone.SelectedIndexChanged, RStO_Combo_KlimaU.SelectedIndexChanged, RStO_Combo_Wasser.SelectedIndexChanged, RStO_Combo_Grad.SelectedIndexChanged,
        RStO_Combo_Rand.SelectedIndexChanged
        ' Each additional-thickness combo gets its own value list in item order, for example 0, 5
        ' and 15 for the frost zone. The total is recomputed on any of the seven combos, including
        ' BKL and FEK, which only trigger that recomputation.
        If sender Is RStO_Combo_FZone Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_FZone, RStO_txt_FZone_Wert, {0, 5, 15})
        If sender Is RStO_Combo_KlimaU Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_KlimaU, RStO_txt_KlimaU_Wert, {5, 0, -5})
        If sender Is RStO_Combo_Wasser Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Wasser, RStO_txt_Wasser_Wert, {0, 5})
        If sender Is RStO_Combo_Grad Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Grad, RStO_txt_Grad_Wert, {5, 0, -5})
        If sender Is RStO_Combo_Rand Then QUADAVAN_GUI_RStO_Mehrdicke(RStO_Combo_Rand, RStO_txt_Rand_Wert, {0, -5})
        QUADAVAN_GUI_RStO_MDicke(RStO_Combo_BKL, RStO_Combo_FEK, RStO_txt_ADicke,
                                 {RStO_txt_FZone_Wert, RStO_txt_Grad_Wert, RStO_txt_Rand_Wert, RStO_txt_Wasser_Wert, RStO_txt_KlimaU_Wert}, RStO_txt_MinDicke)
    End Sub

#End Region

End Class
