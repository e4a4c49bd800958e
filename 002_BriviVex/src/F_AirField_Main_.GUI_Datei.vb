Imports System.IO
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Mod_8
Imports AD_0.Func_2
Imports AD_DatVerw.BriviVex_DatV
Imports AD_DatVerw.DALRODOR_DatV
Imports AD_Error.E_RDO_RSO
Imports AD_KuV.AD_KuV_main
Imports AD_Modell.AD_Mod_Kaufbau_main

''' <summary>
''' Oberfläche, Dateien und Eingangsdaten des AirField-Moduls, Routine für Routine wie im
''' Querschnittsmodul (QUADAVAN_Asphalt_Q_*) und in der Spurrinnenprognose (F_SPP_main_).
''' </summary>
Partial Public Class F_AirField_Main_

    ''' <summary>
    ''' Runs once when the form opens and fixes the setup order: module and user-mode pictures
    ''' first, then English captions when Prog_SPN_index is 2, then a cleared GUI, the method list,
    ''' and finally page 1. Any other Prog_SPN_index value keeps the German designer captions.
    ''' </summary>
    Private Sub F_AirField_Main__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PicBox_Modul.Image = Prog_Modul_Pic(23, 2)
        Main_txt_Proj_akt.Text = Prog_Projekt_Name
        ' Only Prog_Nutzer_Mod values 1 and 2 change the user-mode picture; any other value keeps
        ' the designer default.
        If Prog_Nutzer_Mod = 1 Then Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
        If Prog_Nutzer_Mod = 2 Then
            Main_txt_BMod.Text = IIf(Prog_SPN_index = 2, "Expert", "Experte")
            Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
        End If
        If Prog_SPN_index = 2 Then
            Me.Text = "ADtoPave - AirField"
            Button1.Text = "Construction design"
            Button2.Text = "Sublayer model"
            Button3.Text = "Climate"
            Button4.Text = "Air traffic"
            Button5.Text = "Visualisation"
            Button6.Text = "Result chart"
            Button7.Text = "Decisive point"
            Button8.Text = "ACR-PCR"
        End If

        ' Clearing comes before the method combo is filled. It also sets
        ' Combo_ncT_RDO.SelectedIndex to -1, which Combo_ncT_RDO_SelectedIndexChanged ignores.
        BriviVex_GUI_loeschen()

        ' Runs before any method can be chosen, because choosing one lists entries from H_T_RDO or
        ' H_T_ncT in Combo_H_TOF.
        KuV_Verteilung_TOF_einlesen()
        Combo_ncT_RDO.Items.Clear()
        ' Die Reihenfolge entscheidet in Combo_ncT_RDO_SelectedIndexChanged: 1 = RDO, 2 = ncT.
        Combo_ncT_RDO.Items.Add("RDO Asphalt 09")
        Combo_ncT_RDO.Items.Add("RDO (ncT's)")
        ' The selection is reset before the items are cleared, so no stale temperature choice
        ' survives into the next method selection.
        Combo_H_TOF.SelectedIndex = -1
        Combo_H_TOF.Items.Clear()

        ' Both page entries are set to 0, so the first AirField_GUI_Ansicht(1) sees no previous
        ' page. The range check then skips hiding and only shows page 1.
        AirField_Panel_Ansicht(2) = 0 : AirField_Panel_Ansicht(1) = 0
        AirField_GUI_Ansicht(1)
    End Sub

    '---Subprogramm---
    Public Sub AirField_GUI_Ansicht(ByVal temp_Panel_neu As Integer)
        ' (1) ist die zuvor gezeigte Seite, (2) die neue; die alte wird ausgeblendet, die neue gezeigt.
        Dim Panels() As Panel = {Nothing, Panel_1_KAufbau, Panel_2_SubSModell, Panel_3_Klima, Panel_4_AircraftTraffic, Panel_5_Visualisierung, Panel_6_ErgebnisDiagramm, Panel_7_ACR_NP, Panel_8_ACR_PCR}
        ' Slot 0 of both arrays is Nothing, so page numbers 1 to 8 index panel and button
        ' directly. Button n and Panel n always belong together.
        Dim Buttons() As Button = {Nothing, Button1, Button2, Button3, Button4, Button5, Button6, Button7, Button8}

        ' The last shown page moves to slot 1 before the new one is stored. For example, with page
        ' 3 shown, calling with 5 hides Panel_3 and greys Button3, then shows Panel_5 and turns
        ' Button5 light green.
        AirField_Panel_Ansicht(1) = AirField_Panel_Ansicht(2)
        AirField_Panel_Ansicht(2) = temp_Panel_neu

        ' A value outside 1..8 skips its step. Passing 0 therefore hides the current page and
        ' shows none. Passing the current page hides it and shows it again, so it stays visible.
        If AirField_Panel_Ansicht(1) >= 1 And AirField_Panel_Ansicht(1) <= 8 Then
            Panels(AirField_Panel_Ansicht(1)).Visible = False
            Buttons(AirField_Panel_Ansicht(1)).BackColor = Color.Gainsboro
        End If
        If AirField_Panel_Ansicht(2) >= 1 And AirField_Panel_Ansicht(2) <= 8 Then
            Panels(AirField_Panel_Ansicht(2)).Visible = True
            ' BringToFront matters because the panels can overlap; Visible alone does not
            ' guarantee the chosen panel is on top.
            Panels(AirField_Panel_Ansicht(2)).BringToFront()
            Buttons(AirField_Panel_Ansicht(2)).BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AirField_GUI_Ansicht(1)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AirField_GUI_Ansicht(2)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AirField_GUI_Ansicht(3)
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        AirField_GUI_Ansicht(4)
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        AirField_GUI_Ansicht(5)
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        AirField_GUI_Ansicht(6)
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        AirField_GUI_Ansicht(7)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        AirField_GUI_Ansicht(8)
    End Sub

    '--------------------------- Hinweise ------------------------
    Private Sub PicBox_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover, PicBox_New.MouseHover, PicBox_open.MouseHover, PicBox_Save.MouseHover, PicBox_Calc.MouseHover, PicBox_Print.MouseHover, PicBox_Help.MouseHover
        ' The first Case whose sender matches wins. PicBox_Help is the only handled control left,
        ' so it falls through to Case Else. The English text is used only when Prog_SPN_index is
        ' 2.
        Dim Text_D, Text_E As String
        Select Case True
            Case sender Is PicBox_Back : Text_D = "zurück zur Modulauswahl" : Text_E = "back to modul selection"
            Case sender Is PicBox_New : Text_D = "neue Berechnungsdatei" : Text_E = "new file for calculation"
            Case sender Is PicBox_open : Text_D = "Datei öffnen" : Text_E = "open file"
            Case sender Is PicBox_Save : Text_D = "Speichern" : Text_E = "save"
            Case sender Is PicBox_Calc : Text_D = "Berechnung durchführen" : Text_E = "calculate"
            Case sender Is PicBox_Print : Text_D = "Bericht drucken" : Text_E = "print report"
            Case Else : Text_D = "Direkthilfe" : Text_E = "Help"
        End Select
        If Prog_SPN_index = 2 Then
            tt.Show(Text_E, DirectCast(sender, Control))
        Else
            tt.Show(Text_D, DirectCast(sender, Control))
        End If
    End Sub

    '--------------------------- Menü und Schaltflächen ------------------------
    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click
        Me.Close()
    End Sub

    Private Sub PicBox_New_Click(sender As Object, e As EventArgs) Handles PicBox_New.Click, NeuToolStripMenuItem.Click
        ' New, open and save all end on page 1, so the layer structure is shown after the data
        ' changes. Save-as does not switch pages.
        BriviVex_Datei_neu()
        AirField_GUI_Ansicht(1)
    End Sub

    Private Sub PicBox_open_Click(sender As Object, e As EventArgs) Handles PicBox_open.Click, ÖffnenToolStripMenuItem.Click
        BriviVex_Datei_oeffnen()
        AirField_GUI_Ansicht(1)
    End Sub

    Private Sub PicBox_Save_Click(sender As Object, e As EventArgs) Handles PicBox_Save.Click, SpeichernToolStripMenuItem.Click
        BriviVex_Datei_speichern()
        AirField_GUI_Ansicht(1)
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        BriviVex_Datei_speichern_unter()
    End Sub

    Private Sub PicBox_Calc_Click(sender As Object, e As EventArgs) Handles PicBox_Calc.Click, BerechnungDurchführenToolStripMenuItem.Click
        ' Fehler must start at 0: BriviVex_Eingangsdaten only writes it when a check fails. Index
        ' 2 runs the full validation and builds AirField_TOF_zuord before the calculation uses
        ' them.
        Dim Fehler As Integer = 0
        BriviVex_Eingangsdaten(2, Fehler)
        If Fehler = 0 Then
            BriviVex_Berechnung(Me)
        End If
    End Sub

    Private Sub FlugzeugmusterBearbeitenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FlugzeugmusterBearbeitenToolStripMenuItem.Click
        ' Flugzeugmuster liegen je AirField-Projekt unter AirField\<Name>\AirCraft\.
        If AirField_Name = "" Then
            ' Without an open project name there is no folder to hold aircraft patterns, so the
            ' error is shown and the dialog never opens.
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        Dim F_AI_FM As New F_AirField_Flugzeugmuster_
        F_AI_FM.ShowDialog()
    End Sub

    Private Sub Combo_ncT_RDO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_ncT_RDO.SelectedIndexChanged
        ' Adding 1 maps the combo index to the method number and turns the cleared state (-1) into
        ' 0, which exits. The first entry (index 0) lists the count H_T_RDO(0,0) of names from
        ' column 14. The second entry lists the H_T_ncT(intr,0,0) entries. Every change empties
        ' Combo_H_TOF, so a new temperature option must be picked.
        Dim auswahl As Integer = Combo_ncT_RDO.SelectedIndex + 1
        If auswahl = 0 Then Exit Sub
        Combo_H_TOF.SelectedIndex = -1
        Combo_H_TOF.Items.Clear()
        Select Case auswahl
            Case 1
                For intr As Integer = 1 To H_T_RDO(0, 0)
                    Combo_H_TOF.Items.Add(H_T_RDO(intr, 14))
                Next
            Case 2
                For intr As Integer = 1 To H_T_ncT(0, 0, 0)
                    Combo_H_TOF.Items.Add(H_T_ncT(intr, 0, 0))
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Copies the construction from the grids into a temporary array, opens the editor on it, and
    ''' hands the result on only when the edit was not aborted.
    ''' </summary>
    Private Sub Button_KAufbau_Bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_KAufbau_Bearbeiten.Click
        Dim Temp_F_Aufbau(1, 5) As Object
        Dim AnzSch_B As Integer

        If AirField_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        ' Prog_Abort is reset first, so only an abort raised during this edit stops
        ' BriviVex_Konstruktion_fertig. Prog_Tool_Status gets the same value that
        ' Button_SubBearbeiten sets before its editor.
        Prog_Abort = 0
        Prog_Tool_Status = 23
        AnzSch_B = AirField_Aufbau(0, 1)
        ' Row 0 carries the layer count in column 1. Rows 1..AnzSch_B take grid columns 0 to 3
        ' into array columns 1 to 4. DataGrid_KAufbau is expected to have at least AnzSch_B rows.
        ReDim Temp_F_Aufbau(AnzSch_B, 5)
        Temp_F_Aufbau(0, 1) = AnzSch_B
        For n_Schi As Integer = 1 To AnzSch_B
            Temp_F_Aufbau(n_Schi, 1) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(0).Value
            Temp_F_Aufbau(n_Schi, 2) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(1).Value
            Temp_F_Aufbau(n_Schi, 3) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(2).Value
            Temp_F_Aufbau(n_Schi, 4) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(3).Value
            ' Bond values sit between layers, so there is one fewer than there are layers. With 3
            ' layers, rows 1 and 2 take bond rows 0 and 1, and row 3 has no column 5 value.
            If n_Schi < AnzSch_B Then
                Temp_F_Aufbau(n_Schi, 5) = DataGrid_Schichtenverbund.Rows(n_Schi - 1).Cells(0).Value
            End If
        Next

        AD_Mod_KAufbau_bearbeiten(Temp_F_Aufbau)

        If Prog_Abort = 0 Then
            BriviVex_Konstruktion_fertig(Temp_F_Aufbau, Me)
        End If
    End Sub

    ''' <summary>
    ''' Sends the subgrade layers to the model editor and writes them back only after confirmation.
    ''' </summary>
    Private Sub Button_SubBearbeiten_Click(sender As Object, e As EventArgs) Handles Button_SubBearbeiten.Click
        Dim Temp_SubS(1, 7) As Object
        Dim AnzSubS As Integer

        If AirField_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        ' An empty grid ends the method before any editor opens.
        AnzSubS = DataGrid_Subschichten.RowCount
        If AnzSubS = 0 Then Exit Sub

        ReDim Temp_SubS(AnzSubS, 7)
        Temp_SubS(0, 0) = AnzSubS
        For n_Sub As Integer = 1 To AnzSubS
            ' Grid column 0 is only the row number, so cells 1 to 6 go to array columns 2 to 7.
            For k As Integer = 2 To 7
                Temp_SubS(n_Sub, k) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(k - 1).Value
            Next
        Next

        ' Prog_Abfrage is set to 0 first, so only a confirmation (1) during the edit counts. A
        ' closed editor leaves the grid untouched.
        Prog_Abfrage = 0
        Prog_Tool_Status = 23
        AD_Mod_SubSModell_bearbeiten(Temp_SubS)

        If Prog_Abfrage = 1 Then
            ' The editor may have changed the number of layers, so the row count is taken from
            ' Temp_SubS(0,0). The rows are then renumbered from 1, and
            ' BriviVex_SubSModell_uebernehmen runs on the rewritten grid.
            DataGrid_Subschichten.RowCount = Temp_SubS(0, 0)
            For n_Zeile As Integer = 1 To Temp_SubS(0, 0)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(0).Value = n_Zeile
                For k As Integer = 2 To 7
                    DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(k - 1).Value = Temp_SubS(n_Zeile, k)
                Next
            Next
            BriviVex_SubSModell_uebernehmen(Me)
        End If
    End Sub

    ' Sicherheitsbeiwerte: SoB (AirField_AF(4)), HGT (5) und Boden/Planum (6), Auswahl in QUADAVAN_RSO_AF.
    Private Sub Button_F_SoB_Click(sender As Object, e As EventArgs) Handles Button_F_SoB.Click
        ' The value from the selection form is applied only when Prog_Abfrage is 1. Otherwise both
        ' AirField_AF and the text box keep their old values.
        Dim f As Double = QUADAVAN.QUADAVAN_RSO_AF.QUADAVAN_RSO_AF_SoB()
        If Prog_Abfrage = 1 Then
            AirField_AF(4) = f
            TextBox_F_SoB.Text = f
        End If
    End Sub

    Private Sub Button_F_HGT_Click(sender As Object, e As EventArgs) Handles Button_F_HGT.Click
        Dim f As Double = QUADAVAN.QUADAVAN_RSO_AF.QUADAVAN_RSO_AF_HGT()
        If Prog_Abfrage = 1 Then
            AirField_AF(5) = f
            TextBox_F_HGT.Text = f
        End If
    End Sub

    Private Sub Button_F_Boden_Click(sender As Object, e As EventArgs) Handles Button_F_Boden.Click
        Dim f As Double = QUADAVAN.QUADAVAN_RSO_AF.QUADAVAN_RSO_AF_Planum()
        If Prog_Abfrage = 1 Then
            AirField_AF(6) = f
            TextBox_F_Boden.Text = f
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub BriviVex_GUI_loeschen()
        ' Leert alle Felder und setzt die Parameter des Moduls auf ihre Vorgaben.
        DataGrid_KAufbau.RowCount = 0
        ' Every grid is emptied so that no rows from the previous project remain visible after new
        ' or open.
        DataGrid_Schichtenverbund.RowCount = 0
        DataGrid_Subschichten.RowCount = 0
        DataGrid_Aircraft_Traffic.RowCount = 0
        DataGridView_Erg_ErmStatus.RowCount = 0
        DataGridView_Erg_ErmStatus_Aircraft.RowCount = 0
        DataGrid_ACR_PCR.RowCount = 0
        TextBox_Dicke_OBB.Text = ""
        TextBox_SubCat.Text = ""
        TextBox_mgNP.Text = ""
        Picbox_Vorschau.Image = Nothing
        PicBox_AirField.Image = Nothing
        AirField_Chart_ErmStatus.Series.Clear()
        AirField_ComboBox_AuswSubS.Items.Clear()
        Combo_ncT_RDO.SelectedIndex = -1
        Combo_H_TOF.SelectedIndex = -1
        TextBox_ND.Text = ""
        TextBox_JdVerkF.Text = ""

        ' Each array is reduced to its smallest shape with count 0 in element (0,0). Loops from 1
        ' to that count, such as those in BriviVex_GUI_fuellen and BriviVex_Eingangsdaten, then
        ' run zero times.
        ReDim AirField_Aufbau(1, 7)
        AirField_Aufbau(0, 0) = 0
        ReDim AirField_AirCraft_Traffic(1, 5)
        AirField_AirCraft_Traffic(0, 0) = 0
        ReDim AirField_KoordKn(1, 3)
        ReDim AirField_ElNrZuord(1, 5)
        ReDim AirField_RDO_Erg_QV(1, 1, 5)
        AirField_Modell_Para_SubSchichten(0) = 0

        AirField_Ber_Methode = 1
        ' AirField_Para_BerOpt(2) = 0 and (4) = 0 mean that no method and no temperature option
        ' are chosen yet. The full check in BriviVex_Eingangsdaten rejects that state.
        AirField_Para_BerOpt(1) = 2
        AirField_Para_BerOpt(2) = 0
        AirField_Para_BerOpt(3) = ""
        AirField_Para_BerOpt(4) = 0
        AirField_Para_BerOpt(7) = 0         'Berechnungsfrequenz anpassen
        AirField_Para_BerOpt(8) = 10        'Berechnungsfrequenz
        AirField_Para_BerOpt(9) = 1         'Schichtmodul SoB über EV2
        AirField_Para_BerOpt(10) = 0        'kryogene Zugspannungen
        AirField_Para_BerOpt(11) = 0
        AirField_Para_BerOpt(12) = 9.81     'Erdbeschleunigung
        AirField_Para_BerOpt(14) = 1
        ' AirField_Para_VB(8) starts at 0 as well, which the full input check also rejects until a
        ' value of at least 1 is entered.
        For i As Integer = 1 To 9
            AirField_Para_VB(i) = 0
        Next
        ' Anpassungsfaktoren 1, Sicherheitsbeiwerte SoB 1,5, HGT 1,5, Boden 2; (0) = maßgebende Beanspruchung
        AirField_AF(0) = 1
        AirField_AF(1) = 1 : AirField_AF(2) = 1 : AirField_AF(3) = 1
        AirField_AF(4) = 1.5 : AirField_AF(5) = 1.5 : AirField_AF(6) = 2
        For i As Integer = 0 To 9
            AirField_Skala_Optionen(i) = 0
        Next
        ' Pushes the default factors just set into their controls, so the form and AirField_AF
        ' agree after clearing.
        BriviVex_AF_darstellen()
    End Sub

    Sub BriviVex_AF_darstellen()
        ' An AirField_AF(0) of 2 selects the second entry; any other value selects the first.
        ' BriviVex_Eingangsdaten maps this back as index + 1.
        Combo_Beansp.SelectedIndex = IIf(AirField_AF(0) = 2, 1, 0)
        RDO_TextBox_AF_ADS.Text = AirField_AF(1)
        RDO_TextBox_AF_ABS.Text = AirField_AF(2)
        RDO_TextBox_AF_ATS.Text = AirField_AF(3)
        TextBox_F_SoB.Text = AirField_AF(4)
        TextBox_F_HGT.Text = AirField_AF(5)
        TextBox_F_Boden.Text = AirField_AF(6)
    End Sub

    ''' <summary>
    ''' Restores the controls from the loaded parameters. It must run after the project arrays are
    ''' read, as in BriviVex_Datei_oeffnen.
    ''' </summary>
    Sub BriviVex_GUI_fuellen()
        Dim hintergr_farbe As Color
        ' AirField_Para_BerOpt(2) 1 selects the second combo entry and 2 the first, the inverse of
        ' BriviVex_Eingangsdaten. A value of 0 leaves the combo unselected.
        Select Case AirField_Para_BerOpt(2)
            Case 1
                Combo_ncT_RDO.SelectedIndex = 1
            Case 2
                Combo_ncT_RDO.SelectedIndex = 0
        End Select
        ' Setting the method above already refilled Combo_H_TOF through its SelectedIndexChanged
        ' handler. Only then can the stored entry text in AirField_Para_BerOpt(3) be selected by
        ' value.
        If AirField_Para_BerOpt(4) > 0 Then Combo_H_TOF.SelectedItem = CStr(AirField_Para_BerOpt(3))
        TextBox_ND.Text = AirField_Para_VB(8)
        TextBox_JdVerkF.Text = AirField_Para_VB(9)
        BriviVex_AF_darstellen()

        ' Row count, numbering and columns 1 to 5 come from AirField_AirCraft_Traffic, with the
        ' count in (0,0).
        DataGrid_Aircraft_Traffic.RowCount = AirField_AirCraft_Traffic(0, 0)
        For sp As Integer = 1 To AirField_AirCraft_Traffic(0, 0)
            DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(0).Value = sp
            For k As Integer = 1 To 5
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(k).Value = AirField_AirCraft_Traffic(sp, k)
            Next
            hintergr_farbe = Color.LightGray
            ' Only these three exact texts in column 2 get their own colour; any other text stays
            ' light grey.
            If AirField_AirCraft_Traffic(sp, 2) = "Heavy (H)" Then hintergr_farbe = Color.LightPink
            If AirField_AirCraft_Traffic(sp, 2) = "Medium (M)" Then hintergr_farbe = Color.LightCyan
            If AirField_AirCraft_Traffic(sp, 2) = "Light (L)" Then hintergr_farbe = Color.LimeGreen
            DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(2).Style.BackColor = hintergr_farbe
        Next
        ' The traffic grid is made read-only, so traffic changes cannot be typed into it here.
        DataGrid_Aircraft_Traffic.ReadOnly = True
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub BriviVex_Eingangsdaten(ByVal temp_index As Integer, ByRef temp_Fehler As Integer)
        ' temp_index 1: Eingaben der Oberfläche übernehmen (vor dem Speichern); 2: zusätzlich prüfen und
        ' AirField_TOF_zuord aufbauen (vor der Berechnung). temp_Fehler <> 0 meldet fehlende Eingaben.
        Dim n_TOF, k As Integer
        Dim temp_Daten(1, 1, 1) As Object
        Dim temp_err As Integer

        ' Reports error 210 and returns it through temp_Fehler, so callers such as
        ' PicBox_Calc_Click skip their next step.
        If AirField_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            temp_Fehler = 210
            Exit Sub
        End If

        ' Combo index 0 stores method 2 and index 1 stores method 1, matching
        ' BriviVex_GUI_fuellen. With no selection, the previous value stays.
        If Combo_ncT_RDO.SelectedIndex = 0 Then AirField_Para_BerOpt(2) = 2
        If Combo_ncT_RDO.SelectedIndex = 1 Then AirField_Para_BerOpt(2) = 1
        ' The entry text and its 1-based position are both kept. BriviVex_GUI_fuellen reselects by
        ' text, and the assignment below looks up H_T_ncT by position.
        If Combo_H_TOF.SelectedIndex >= 0 Then
            AirField_Para_BerOpt(3) = Combo_H_TOF.SelectedItem
            AirField_Para_BerOpt(4) = Combo_H_TOF.SelectedIndex + 1
        End If
        AirField_Para_VB(8) = Str2Val(TextBox_ND.Text)
        AirField_Para_VB(9) = Str2Val(TextBox_JdVerkF.Text)
        ' An unselected Combo_Beansp gives 0, which is raised to 1. So AirField_AF(0) is always 1
        ' or 2 after this step.
        AirField_AF(0) = Combo_Beansp.SelectedIndex + 1
        If AirField_AF(0) < 1 Then AirField_AF(0) = 1
        AirField_AF(1) = Str2Val(RDO_TextBox_AF_ADS.Text)
        AirField_AF(2) = Str2Val(RDO_TextBox_AF_ABS.Text)
        AirField_AF(3) = Str2Val(RDO_TextBox_AF_ATS.Text)
        AirField_AF(4) = Str2Val(TextBox_F_SoB.Text)
        AirField_AF(5) = Str2Val(TextBox_F_HGT.Text)
        AirField_AF(6) = Str2Val(TextBox_F_Boden.Text)

        ' Saving (index 1) stops here, so inputs are stored without any validation.
        If temp_index <> 2 Then Exit Sub

        ' At least two construction layers must exist before a calculation.
        If AirField_Aufbau(0, 0) < 2 Then
            E_RDO_RSO_Error(211, Prog_SPN_index)
            temp_Fehler = 211
            Exit Sub
        End If
        ' Method, temperature option, a value of at least 1 in AirField_Para_VB(8), and at least
        ' one traffic row are all required. Any gap gives error 201.
        If AirField_Para_BerOpt(2) = 0 Or AirField_Para_BerOpt(4) = 0 Or AirField_Para_VB(8) < 1 Or AirField_AirCraft_Traffic(0, 0) < 1 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            temp_Fehler = 201
            Exit Sub
        End If
        ' AirField_AF(0) is excluded because it holds the selection. Factors 1 to 6 must all be
        ' positive, so a 0 from an empty or unreadable text box fails here.
        For k = 1 To 6
            If AirField_AF(k) <= 0 Then
                E_RDO_RSO_Error(201, Prog_SPN_index)
                temp_Fehler = 201
                Exit Sub
            End If
        Next
        ' Jedes Flugzeug des Verkehrs braucht seine Flugzeugdaten und Bewegungen.
        For k = 1 To AirField_AirCraft_Traffic(0, 0)
            ' temp_Daten only receives the opened aircraft data for this check; the data is not
            ' kept. The first traffic row that cannot be opened, or whose column 4 is not
            ' positive, stops validation with error 201.
            temp_err = 0
            BriviVex_AirCraft_oeffnen(AirField_Name, AirField_AirCraft_Traffic(k, 1), temp_Daten, temp_err)
            If temp_err <> 0 Or Str2Val(AirField_AirCraft_Traffic(k, 4)) <= 0 Then
                E_RDO_RSO_Error(201, Prog_SPN_index)
                temp_Fehler = 201
                Exit Sub
            End If
        Next

        ' Zuordnung der Temperaturzustände wie in der Spurrinnenprognose
        If AirField_Para_BerOpt(2) = 1 Then
            ' For method 1, the number of states n_TOF comes from the chosen H_T_ncT entry. The
            ' table has 12 × n_TOF rows, with k = (i − 1) × n_TOF + j. For example, with n_TOF = 3
            ' there are 36 rows, and row 5 is i = 2, j = 2 with value H_T_ncT(selected, 0, 2).
            n_TOF = H_T_ncT(AirField_Para_BerOpt(4), 1, 0)
            ReDim AirField_TOF_zuord(12 * n_TOF, 3)
            AirField_TOF_zuord(0, 0) = 12 * n_TOF
            k = 0
            For i As Integer = 1 To 12
                For j As Integer = 1 To n_TOF
                    k = k + 1
                    AirField_TOF_zuord(k, 1) = i
                    AirField_TOF_zuord(k, 2) = j
                    AirField_TOF_zuord(k, 3) = H_T_ncT(AirField_Para_BerOpt(4), 0, j)
                Next
            Next
        Else
            ' Any other method uses a fixed 13-row table whose column 2 rises in steps of 5: i = 1
            ' gives −12.5, i = 2 gives −7.5, and i = 13 gives 47.5.
            ReDim AirField_TOF_zuord(13, 2)
            AirField_TOF_zuord(0, 0) = 13
            For i As Integer = 1 To 13
                AirField_TOF_zuord(i, 1) = i
                AirField_TOF_zuord(i, 2) = -12.5 + 5 * (i - 1)
            Next
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub BriviVex_Datei_neu()
        Dim temp_name, mat_name, temp_txt, Vorlage As String
        Dim temp_int As Integer
        Dim F_Hinweis As New F_AD_Hinweis_
        Dim F_neu_Datei As New AD_DatVerw.F_RDO_RSO_Datei_neu_

        ' Prog_Abfrage is cleared before the dialog, so both 0 (closed) and 2 count as cancel.
        ' Name and material are read before Close, which ends access to the dialog's controls.
        Prog_Abfrage = 0
        F_neu_Datei.ShowDialog()
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_neu_Datei.Close()
            Exit Sub
        End If
        temp_name = F_neu_Datei.TextBox_Name.Text
        mat_name = F_neu_Datei.ComboBox_Mat.SelectedItem
        F_neu_Datei.Close()
        If temp_name = "" Then Exit Sub

        temp_txt = Prog_Projekt_Pfad & "AirField\" & temp_name & "\"
        ' If the project file already exists, the overwrite warning must be confirmed with
        ' Prog_Abfrage = 1; anything else leaves the existing project untouched.
        If File.Exists(temp_txt & temp_name & ".ARF") Then
            Prog_Abfrage = 0
            Select Case Prog_SPN_index
                Case 1
                    F_Hinweis.TextBox.Text = "Die Datei " & temp_name & " existiert bereits!" & vbNewLine & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    F_Hinweis.TextBox.Text = "The file " & temp_name & " already exists!" & vbNewLine & "With OK all data will be deleted!"
            End Select
            F_Hinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then Exit Sub
        End If

        ' An existing project folder is deleted with all its contents, including results and
        ' aircraft patterns, and then rebuilt with the two empty subfolders.
        If Directory.Exists(temp_txt) Then Directory.Delete(temp_txt, True)
        Directory.CreateDirectory(temp_txt & "Ergebnisse\")
        Directory.CreateDirectory(temp_txt & "AirCraft\")
        ' Flugzeugmuster und ACR-Parameter der Vorlage in das neue Projekt übernehmen
        Vorlage = Application.StartupPath & "\Vorlageprojekt\AirField\AirCraft\"
        ' Template files overwrite any files of the same name. If the template folder is missing,
        ' the new project simply starts without aircraft patterns.
        If Directory.Exists(Vorlage) Then
            For Each temp_Datei As String In Directory.GetFiles(Vorlage)
                File.Copy(temp_Datei, temp_txt & "AirCraft\" & Path.GetFileName(temp_Datei), True)
            Next
        End If

        ' Clearing must come before AirField_Name is set, because clearing resets the defaults and
        ' grids that the first save writes.
        BriviVex_GUI_loeschen()
        AirField_Name = temp_name

        MDB_Name = mat_name
        ' The material name is stored in AirField_Para_BerOpt(15), so BriviVex_Datei_oeffnen can
        ' reload the same material data later.
        AirField_Para_BerOpt(15) = MDB_Name
        temp_int = 0
        MDB_oeffnen(1, MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_int)
        Main_txt_MDB.Text = MDB_Name
        Main_txt_Proj_akt.Text = AirField_Name

        ' Saving at once writes the new project to disk with default parameters.
        BriviVex_Datei_speichern()
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub BriviVex_Datei_oeffnen()
        Dim F_Auswahl As New F_AirField_AirCraft_Auswahl_
        Dim Datei_Auswahl(1, 2) As Object
        Dim dateiname As String
        Dim Hilf_index As Integer

        ' BriviVex_Auswahl returns the project count in (0,0), with names in column 1 and methods
        ' in column 2. A count of 0 ends the method before any form opens.
        BriviVex_Auswahl(Datei_Auswahl)
        If Datei_Auswahl(0, 0) = 0 Then Exit Sub

        ' Die Auswahlliste der Flugzeugtypen dient hier der Auswahl der AirField-Dateien.
        F_Auswahl.Text = IIf(Prog_SPN_index = 2, "AirField - open file", "AirField - Datei öffnen")
        F_Auswahl.DataGrid_AirCraft.Columns(0).HeaderText = "AirField"
        F_Auswahl.DataGrid_AirCraft.Columns(1).HeaderText = IIf(Prog_SPN_index = 2, "Method", "Methode")
        ' The aircraft selection form is reused. A click in column 2 of row r sets Prog_Abfrage =
        ' r + 1.
        F_Auswahl.DataGrid_AirCraft.RowCount = Datei_Auswahl(0, 0)
        For i As Integer = 1 To Datei_Auswahl(0, 0)
            F_Auswahl.DataGrid_AirCraft.Rows(i - 1).Cells(0).Value = Datei_Auswahl(i, 1)
            F_Auswahl.DataGrid_AirCraft.Rows(i - 1).Cells(1).Value = Datei_Auswahl(i, 2)
            F_Auswahl.DataGrid_AirCraft.Rows(i - 1).Cells(2).Value = IIf(Prog_SPN_index = 2, "open", "öffnen")
        Next
        Prog_Abfrage = 0
        F_Auswahl.ShowDialog()
        If Prog_Abfrage = 0 Then Exit Sub
        ' Row index is Prog_Abfrage − 1; a click in the third row gives 3 and reads Rows(2). The
        ' form is only hidden after a click, so its grid can still be read here.
        dateiname = F_Auswahl.DataGrid_AirCraft.Rows(Prog_Abfrage - 1).Cells(0).Value
        F_Auswahl.Close()
        If dateiname = "" Then Exit Sub

        ' The GUI is cleared before any data is loaded, so nothing from the previous project
        ' survives, even if loading fails later.
        BriviVex_GUI_loeschen()
        Statusbox.Text = "Datei wird geöffnet!" & vbNewLine & "Dateiname: " & dateiname & vbNewLine

        Hilf_index = 0
        BriviVex_oeffnen(dateiname, AirField_Aufbau, AirField_Ber_Methode, AirField_Para_BerOpt, AirField_Para_VB, AirField_AF, Hilf_index)
        ' A read failure shows error 201 and stops before AirField_Name changes, leaving a cleared
        ' GUI.
        If Hilf_index > 0 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            Exit Sub
        End If
        ' A stored 0 in AirField_AF(0) is raised to 1, the same lower bound that
        ' BriviVex_Eingangsdaten enforces.
        If AirField_AF(0) = 0 Then AirField_AF(0) = 1
        AirField_Name = dateiname
        Main_txt_Proj_akt.Text = AirField_Name
        Hilf_index = 0
        BriviVex_Traffic_einlesen(AirField_Name, AirField_AirCraft_Traffic, Hilf_index)

        ' The material name saved by BriviVex_Datei_neu or a save is trimmed and written back
        ' before the material data is opened.
        MDB_Name = Trim(AirField_Para_BerOpt(15))
        AirField_Para_BerOpt(15) = MDB_Name
        Hilf_index = 0
        MDB_oeffnen(1, MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Hilf_index)
        ' If the material data cannot be opened, the method stops before the grids are filled; the
        ' project name is already set by then.
        If Hilf_index > 0 Then Exit Sub
        Main_txt_MDB.Text = MDB_Name

        BriviVex_Aufbau_laden(Me)
        BriviVex_GUI_fuellen()

        ' Modell und Ergebnisse des Flugzeugkollektivs, soweit vorhanden
        Hilf_index = 0
        ' Node list, element list and results are read in a chain, and each step runs only if all
        ' earlier ones succeeded. Any failure empties AirField_KoordKn and reports that no results
        ' were found.
        BriviVex_Mod_KnotenListe_einlesen(AirField_Name, AirField_KoordKn, Hilf_index)
        If Hilf_index = 0 Then BriviVex_Mod_ElementListe_einlesen(AirField_Name, AirField_ElNrZuord, Hilf_index)
        If Hilf_index = 0 Then BriviVex_Erg_einlesen(AirField_Name, "", AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, AirField_RDO_Erg_QV, Hilf_index, 2)
        If Hilf_index = 0 Then
            ' Option 7 is reset before drawing, so visualisation and chart start from their
            ' default display.
            AirField_Skala_Optionen(7) = 0
            BriviVex_Visualisierung(Me)
            BriviVex_Diagramm_darstellen(Me, 1)
        Else
            ReDim AirField_KoordKn(1, 3)
            Statusbox.Text = Statusbox.Text & "Keine Ergebnisse gefunden!" & vbNewLine
        End If
        Statusbox.Text = Statusbox.Text & "AirField: " & AirField_Name & " geladen!" & vbNewLine
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub BriviVex_Datei_speichern()
        Dim temp_int As Integer
        ' Without an open project there is nothing to save; error 210 is shown.
        If AirField_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        temp_int = 0
        ' Index 1 only copies the control values into the parameter arrays, so incomplete inputs
        ' can still be saved.
        BriviVex_Eingangsdaten(1, temp_int)
        ' A count that is Nothing is stored as 0 before writing.
        If AirField_Aufbau(0, 0) = Nothing Then AirField_Aufbau(0, 0) = 0
        temp_int = 0
        BriviVex_speichern(AirField_Name, AirField_Aufbau, AirField_Ber_Methode, AirField_Para_BerOpt, AirField_Para_VB, AirField_AF, temp_int)
        BriviVex_Traffic_speichern(AirField_Name, AirField_AirCraft_Traffic, temp_int)
        ' The confirmation in the status box appears only when temp_int is not above 0 after both
        ' writes.
        If temp_int > 0 Then Exit Sub
        Statusbox.Text = "AirField: " & AirField_Name & " gespeichert!" & vbNewLine
    End Sub

    Public Sub BriviVex_Datei_speichern_unter()
        Dim temp_name_neu, Quell_Pfad, Ziel_Pfad As String
        Dim F_neu_Datei As New AD_DatVerw.F_RDO_RSO_Datei_neu_
        If AirField_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        Prog_Abfrage = 0
        F_neu_Datei.ShowDialog()
        ' Same cancel convention as in BriviVex_Datei_neu: 0 and 2 both abort.
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_neu_Datei.Close()
            Exit Sub
        End If
        temp_name_neu = F_neu_Datei.TextBox_Name.Text
        F_neu_Datei.Close()
        ' An empty name, or the current one, ends the method without copying anything.
        If temp_name_neu = "" Or temp_name_neu = AirField_Name Then Exit Sub

        ' Der Projektordner wird mit Flugzeugmustern und Ergebnissen kopiert; die Dateien des Projektes erhalten
        ' den neuen Namen.
        Quell_Pfad = Prog_Projekt_Pfad & "AirField\" & AirField_Name & "\"
        Ziel_Pfad = Prog_Projekt_Pfad & "AirField\" & temp_name_neu & "\"
        ' An existing target folder is removed completely, then the whole project folder,
        ' including subfolders, is copied into it.
        If Directory.Exists(Ziel_Pfad) Then Directory.Delete(Ziel_Pfad, True)
        My.Computer.FileSystem.CopyDirectory(Quell_Pfad, Ziel_Pfad, True)
        ' Only files directly in the target folder are renamed, by swapping the old name prefix
        ' for the new one. With old name Nord and new name Sued, Nord.ARF becomes Sued.ARF and
        ' Nord_1.txt becomes Sued_1.txt. Files in subfolders keep their names.
        For Each temp_Datei As String In Directory.GetFiles(Ziel_Pfad)
            If Path.GetFileName(temp_Datei).StartsWith(AirField_Name) Then
                File.Move(temp_Datei, Ziel_Pfad & temp_name_neu & Path.GetFileName(temp_Datei).Substring(Len(AirField_Name)))
            End If
        Next
        ' The form switches to the copy and saves, so the current inputs are written under the new
        ' name, and the source project keeps its last saved state.
        AirField_Name = temp_name_neu
        Main_txt_Proj_akt.Text = AirField_Name
        BriviVex_Datei_speichern()
    End Sub

End Class
