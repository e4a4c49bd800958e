' Sets up the form's user interface in one of two languages and prepares its initial state when
' the form loads. The load handler runs the full caption setup first, then enables or disables the
' calculation-model edit button by user mode and resets the shared panel view flags. It then
' selects the initial view and, if another module has left a pending switch request, opens the
' file that request names. The caption setup uses the shared language index Prog_SPN_index, where
' 1 is German and 2 is English. It also fills the axle-load and temperature selection lists from
' shared distribution data.
Imports AD_0

Partial Class F_RSO_Asphalt_det_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the print icon tooltip through the shared tooltip tt. Index 1 gives German text and 2
    ''' gives English, and any other value falls back to the German text. The caption setup below
    ''' has no such fallback.
    ''' </summary>
    Private Sub PicBox_Print_MOver(sender As System.Object, e As System.EventArgs) Handles PicBox_Print.MouseHover

        Select Case Prog_SPN_index
            Case 1 : tt.Show("Bericht drucken", PicBox_Print)
            Case 2 : tt.Show("print report", PicBox_Print)
            Case Else : tt.Show("Bericht drucken", PicBox_Print)
        End Select

    End Sub

    ''' <summary>
    ''' Help icon tooltip, with the same language rule as the print icon: 1 is German, 2 is English,
    ''' and any other value gets the German text.
    ''' </summary>
    Private Sub PicBox_Help_MOver(sender As System.Object, e As System.EventArgs) Handles PicBox_Help.MouseHover

        Select Case Prog_SPN_index
            Case 1 : tt.Show("Direkthilfe", PicBox_Help)
            Case 2 : tt.Show("Help", PicBox_Help)
            Case Else : tt.Show("Direkthilfe", PicBox_Help)
        End Select

    End Sub

    ''' <summary>
    ''' The order matters here. The caption setup runs first because it clears the form and rebuilds
    ''' captions and combo lists. Button enabling, the view choice and any pending file open then
    ''' work on the rebuilt controls. Opening a file before the setup would have its contents wiped
    ''' by the clear step.
    ''' </summary>
    Private Sub F_RSO_Asphalt_det__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call AD_RSO_Asphalt_det_GUI_einrichten()

        ' Only user mode 2 (shown as "Experte"/"Expert" in the setup) may edit the calculation
        ' model. Every other value, including 1, disables the button.
        If Prog_Nutzer_Mod = 2 Then
            Me.Button_SubBearbeiten.Enabled = True
        Else
            Me.Button_SubBearbeiten.Enabled = False
        End If
        ' Both entries of the shared panel view array are set to 0 before the initial view is
        ' chosen. A value left over from an earlier use of the form therefore does not carry into
        ' this load.
        Prog_RDO_Panel_Ansicht(2) = 0
        Prog_RDO_Panel_Ansicht(1) = 0

        ' Selects view 0 as the starting layout. This runs after the captions and lists exist, so
        ' the view works on the already labelled controls.
        Call AD_RSO_Asphalt_det_GUI_Ansicht(0)

        ' Handles a handoff from another module: element 0 equal to 1 means a switch is pending,
        ' and element 1 carries the project name. The flag is cleared before the file is opened,
        ' so a later load of this form does not reopen the same file. For example, element 0 = 1
        ' sets the flag back to 0, copies element 1 into Prog_RDO_RSO_Name, and then opens the
        ' file with argument 1.
        If Prog_Modul_Wechsel(0) = 1 Then
            Prog_Modul_Wechsel(0) = 0
            Prog_RDO_RSO_Name = Prog_Modul_Wechsel(1)

            Call AD_RSO_Asphalt_det_Datei_oeffnen(1)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds every caption, menu text, grid header and combo list for the current language. The
    ''' clear call runs first, so values from earlier work on the form do not survive. Only index
    ''' values 1 and 2 set texts; for any other value the Select does nothing, and the controls keep
    ''' whatever the clear step left. The list loading after the Select runs for every index value.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_GUI_einrichten()

        Call AD_RSO_Asphalt_det_GUI_loeschen()

        Select Case Prog_SPN_index
            Case 1

                Me.Text = "ADtoPave - RSO Asphalt (Deterministik)"

                ' Both language branches use the same module picture, element (8, 2). The
                ' user-mode picture is taken from row 0, in the column that equals the mode
                ' number.
                Me.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)

                Me.Main_label_Proj_akt.Text = "RSO Projektdatei:"
                Me.Main_label_MDB.Text = "Materialdatenbank:"
                Me.Main_Label_RDO_Version.Text = "RSO Version:"

                Me.DateiToolStripMenuItem.Text = "Datei"
                Me.NeuToolStripMenuItem.Text = "Neu"
                Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
                Me.SpeichernToolStripMenuItem.Text = "Speichern"
                Me.SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
                Me.BerechnungToolStripMenuItem.Text = "Berechnung"
                Me.BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
                Me.ApassungSchichtdickeATSToolStripMenuItem.Text = "Anpassung Schichtdicke ATS"

                Me.BerechnungsparameterToolStripMenuItem.Text = "Berechnungsparamter"

                Me.AusgabeToolStripMenuItem.Text = "Ausgabe"
                Me.BerichtDruckenToolStripMenuItem.Text = "Bericht drucken"
                Me.VariantenvergleichToolStripMenuItem.Text = "Variantenvergleich"

                Me.Main_label_BMod.Text = "Benutzermodus:"
                ' Only modes 1 and 2 set the mode text and picture. For any other mode value, both
                ' keep whatever state the clear step left.
                If Prog_Nutzer_Mod = 1 Then
                    Me.Main_txt_BMod.Text = "Standardanwender"
                    Me.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If

                If Prog_Nutzer_Mod = 2 Then
                    Me.Main_txt_BMod.Text = "Experte"
                    Me.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                Me.Button1.Text = "Konstruktionsaufbau"
                Me.Button2.Text = "Berechnungsmodell"
                Me.Button3.Text = "Nachweispunkte"
                Me.Button4.Text = "Verkehrsbelastung"
                Me.Button5.Text = "Temperaturzone"
                Me.Button6.Text = "Nutzungsdauer"
                Me.Button7.Text = "Anpassungsfaktoren"
                Me.Button8.Text = "RSO Ergebnis"

                Me.GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                Me.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
                Me.Button_MDicke_RStO.Text = "Min.-Dicke nach RStO bestimmen"
                Me.Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
                ' Grid headers are set by column position, so these grids must have at least the
                ' column counts used here. Otherwise the Columns index throws.
                Me.DataGrid_KAufbau.Columns(0).HeaderText = "Schicht.-Nr."
                Me.DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-Zuord."
                Me.DataGrid_KAufbau.Columns(2).HeaderText = "Kennung"
                Me.DataGrid_KAufbau.Columns(3).HeaderText = "Dicke [mm]"

                Me.DataGrid_Schichtenverbund.Columns(0).HeaderText = "Schicht.-Verb."

                Me.GroupBox_Vorschau.Text = "Vorschau"

                Me.Button_SubBearbeiten.Text = "Berechnungsmodell bearbeiten"
                Me.DataGrid_Subschichten.Columns(0).HeaderText = "Schicht.-Nr."
                Me.DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-Zuord."
                Me.DataGrid_Subschichten.Columns(2).HeaderText = "Kennung"
                Me.DataGrid_Subschichten.Columns(3).HeaderText = "Dicke [mm]"
                Me.DataGrid_Subschichten.Columns(4).HeaderText = "S Dicke [mm]"
                Me.DataGrid_Subschichten.Columns(5).HeaderText = "Verb.-Faktor"
                Me.DataGrid_Subschichten.Columns(6).HeaderText = "Querdehnz."

                Me.Button_NP_bearbeiten.Text = "Nachweispunkte bearbeiten"
                Me.DataGrid_NP.Columns(0).HeaderText = "NP-Nr."
                Me.DataGrid_NP.Columns(1).HeaderText = "Schicht.-Nr."
                Me.DataGrid_NP.Columns(2).HeaderText = "Mat.-Zuord."
                Me.DataGrid_NP.Columns(3).HeaderText = "Kennung"
                Me.DataGrid_NP.Columns(4).HeaderText = "Ber.-Schicht"
                Me.DataGrid_NP.Columns(5).HeaderText = "x-Koord."
                Me.DataGrid_NP.Columns(6).HeaderText = "y-Koord."
                Me.DataGrid_NP.Columns(7).HeaderText = "z-Koord."
                Me.DataGrid_NP.Columns(8).HeaderText = "Nachweis"

                Me.GroupBox_ALK.Text = "Achslastkollektive"
                Me.Label_ALK.Text = "Auswahl:"

                Me.GroupBox_VBel.Text = "Verkehrsbelastung"
                Me.Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe:"
                Me.Label_JdVerkF.Visible = True
                Me.TextBox_JdVerkF.Visible = True

                Me.GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
                Me.Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
                Me.Label_TOF.Text = "Auswahl:"

                Me.GroupBox_ND.Text = "rechnerische Nutzungsdauer"
                Me.Label_ND_Jahre.Text = "[Jahre]"

                Me.GroupBox_maxErmStatus.Text = "max. zul. Ermüdungsstatus"
                Me.Label_maxErmStatus.Text = "max. Erm.-Status :"

                Me.GroupBox_ParaRDO_A.Text = "Anpassungsfaktoren und Sicherheitsbeiwerte"
                Me.Label_Nachweis.Text = "Nachweis für ..."
                Me.Label_AF.Text = "Anpassungsfaktor"
                Me.Label_Bauweise.Text = "Bauweise"
                Me.Label_F_ASP1.Text = "Asphalttragschicht:"
                ' The selection is reset to -1 before the list is cleared and refilled, so no
                ' stale selection points into the rebuilt list. The six entries keep the same
                ' order in both language branches, so an index means the same construction type in
                ' either language. Unlike the three safety combos, this combo is left with no
                ' selection after refilling.
                Me.Combo_ASP_Bauweise.SelectedIndex = -1
                Me.Combo_ASP_Bauweise.Items.Clear()
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Frostschutzschicht")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf hydr.geb.Tragschicht und FSS")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Verfestigung")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Schotter- oder Kiestragschicht")
                Me.Combo_ASP_Bauweise.Items.Add("vollgebundener Oberbau")
                Me.Combo_ASP_Bauweise.Items.Add("nutzerdefiniert")
                ' The adjustment factor text is preset to 1100 in both languages. It does not
                ' depend on the construction type chosen in the combo above.
                Me.TextBox_ASP_AF.Text = "1100"
                Me.Label_SB.Text = "Sicherheitsbeiwert"
                Me.Label_SBed.Text = "Sicherheitsbedürfnis"
                Me.Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
                ' Each of the three safety-level combos is rebuilt the same way: deselect, clear,
                ' add four levels in fixed order, then select index 0. Every setup therefore
                ' starts on the first level, "hoch" in German or "high" in English. The last entry
                ' in each list is the user-defined option.
                Me.Combo_SichBeiWert_SoB.SelectedIndex = -1
                Me.Combo_SichBeiWert_SoB.Items.Clear()
                Me.Combo_SichBeiWert_SoB.Items.Add("hoch")
                Me.Combo_SichBeiWert_SoB.Items.Add("mittel")
                Me.Combo_SichBeiWert_SoB.Items.Add("niedrig")
                Me.Combo_SichBeiWert_SoB.Items.Add("nutzerdefiniert")
                Me.Combo_SichBeiWert_SoB.SelectedIndex = 0
                Me.Label_F_HGT1.Text = "HGT / Verfestigung:"
                Me.Combo_SichBeiWert_HGT.SelectedIndex = -1
                Me.Combo_SichBeiWert_HGT.Items.Clear()
                Me.Combo_SichBeiWert_HGT.Items.Add("hoch")
                Me.Combo_SichBeiWert_HGT.Items.Add("mittel")
                Me.Combo_SichBeiWert_HGT.Items.Add("niedrig")
                Me.Combo_SichBeiWert_HGT.Items.Add("nutzerdefiniert")
                Me.Combo_SichBeiWert_HGT.SelectedIndex = 0
                Me.Label_F_Boden1.Text = "Boden / Planum:"
                Me.Combo_SichBeiWert_Boden.SelectedIndex = -1
                Me.Combo_SichBeiWert_Boden.Items.Clear()
                Me.Combo_SichBeiWert_Boden.Items.Add("hoch")
                Me.Combo_SichBeiWert_Boden.Items.Add("mittel")
                Me.Combo_SichBeiWert_Boden.Items.Add("niedrig")
                Me.Combo_SichBeiWert_Boden.Items.Add("nutzerdefiniert")
                Me.Combo_SichBeiWert_Boden.SelectedIndex = 0

                Me.GroupBox_Erg.Text = "Ergebnis der Prognoserechnung"
                Me.Label_Erg_Ausgabe_NP.Text = "Ausgabe für Nachweispunkt:"
                Me.Label_Erg_Ermüdungsstatus.Text = "Ermüdungsstatus"
                ' The input summary grid gets exactly six fixed rows. Column 0 holds a read-only
                ' label shaded light grey, and column 1 holds its read-only unit. Row order: 0
                ' allowed axle passes, 1 fatigue state at the end of service life, 2 forecast
                ' years until 100 %, 3 estimated cost, 4 temperature distribution, 5 axle-load
                ' distribution. The English branch builds the same six rows in the same order, so
                ' code that reads rows by index works in both languages.
                Me.DataGrid_Erg_Eingangsdaten.RowCount = 6
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Value = "max. zul. Achsübergänge:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Value = "Ermüdungsstatus nach ND:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Value = "[%]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Value = "Prognose ND bis 100% Erm.:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Value = "[Jahre]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Value = "geschätzte Kosten:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).Value = "[€/m²]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Value = "Häufigkeitsverteilung TOF:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Value = "Achslastkollektiv"
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).ReadOnly = True
                ' Result grid columns, in order: service year, axle passes in that year,
                ' cumulative axle passes, and fatigue state.
                Me.DataGrid_Erg.Columns(0).HeaderText = "Nutz.-Jahr"
                Me.DataGrid_Erg.Columns(1).HeaderText = "Achsübergänge"
                Me.DataGrid_Erg.Columns(2).HeaderText = "Summe AÜ"
                Me.DataGrid_Erg.Columns(3).HeaderText = "Erm.-Status"
                ' Chart axes: service time in years on x, fatigue state in percent on y.
                Me.Chart_Erg.ChartAreas(0).AxisX.Title = "Nutzungszeitraum [Jahre]"
                Me.Chart_Erg.ChartAreas(0).AxisY.Title = "Ermüdungsstatus [%]"

            Case 2

                ' The English branch sets the same controls as the German one, with a few
                ' differences. It does not touch the traffic-release year label or its text box,
                ' so their text and visibility stay as the clear step left them.
                Me.Text = "ADtoPave - RSO Asphalt (Deterministic)"
                Me.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)
                Me.Main_label_Proj_akt.Text = "RSO project file:"
                Me.Main_label_MDB.Text = "Material database:"
                Me.Main_Label_RDO_Version.Text = "RSO version:"
                Me.DateiToolStripMenuItem.Text = "File"
                Me.NeuToolStripMenuItem.Text = "New"
                Me.ÖffnenToolStripMenuItem.Text = "Open"
                Me.SpeichernToolStripMenuItem.Text = "Save"
                Me.SpeichernUnterToolStripMenuItem.Text = "Save as"
                Me.BerechnungToolStripMenuItem.Text = "Calculation"
                Me.BerechnungDurchführenToolStripMenuItem.Text = "Execute calculation"
                Me.ApassungSchichtdickeATSToolStripMenuItem.Text = "Adjustment of asphalt layer thickness"
                Me.BerechnungsparameterToolStripMenuItem.Text = "Calculation parameters"
                Me.AusgabeToolStripMenuItem.Text = "Report"
                Me.BerichtDruckenToolStripMenuItem.Text = "Print report"
                Me.VariantenvergleichToolStripMenuItem.Text = "Comparision of design variants"

                Me.Main_label_BMod.Text = "User mode:"
                If Prog_Nutzer_Mod = 1 Then
                    Me.Main_txt_BMod.Text = "Standard User"
                    Me.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If

                If Prog_Nutzer_Mod = 2 Then
                    Me.Main_txt_BMod.Text = "Expert"
                    Me.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                Me.Button1.Text = "Construction design"
                Me.Button2.Text = "Calculation model"
                Me.Button3.Text = "Response points"
                Me.Button4.Text = "Traffic load"
                Me.Button5.Text = "Temperature condition"
                Me.Button6.Text = "Service Life"
                Me.Button7.Text = "Safty factors"
                Me.Button8.Text = "RSO Results"

                Me.GroupBox_KAufbau.Text = "Construction design"
                Me.Label_Dicke_OBB.Text = "Min. thickness of frost-resistant structure:"
                Me.Button_MDicke_RStO.Text = "Min.-thickness according to RStO"
                Me.Button_KAufbau_Bearbeiten.Text = "Edit construction design"
                Me.DataGrid_KAufbau.Columns(0).HeaderText = "Layer.-Nr."
                Me.DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-assign."
                Me.DataGrid_KAufbau.Columns(2).HeaderText = "Type"
                Me.DataGrid_KAufbau.Columns(3).HeaderText = "Thick. [mm]"

                Me.DataGrid_Schichtenverbund.Columns(0).HeaderText = "Layer bond"

                Me.GroupBox_Vorschau.Text = "Preview"

                Me.Button_SubBearbeiten.Text = "Edit calculation model"
                Me.DataGrid_Subschichten.Columns(0).HeaderText = "Layer.-Nr."
                Me.DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-assign."
                Me.DataGrid_Subschichten.Columns(2).HeaderText = "Type"
                Me.DataGrid_Subschichten.Columns(3).HeaderText = "Thick. [mm]"
                Me.DataGrid_Subschichten.Columns(4).HeaderText = "S Thick. [mm]"
                Me.DataGrid_Subschichten.Columns(5).HeaderText = "Bond factor"
                Me.DataGrid_Subschichten.Columns(6).HeaderText = "Poi. ratio"

                Me.Button_NP_bearbeiten.Text = "Edit response points"
                Me.DataGrid_NP.Columns(0).HeaderText = "RP-Nr."
                Me.DataGrid_NP.Columns(1).HeaderText = "Layer.-Nr."
                Me.DataGrid_NP.Columns(2).HeaderText = "Mat.-assign."
                Me.DataGrid_NP.Columns(3).HeaderText = "Type"
                Me.DataGrid_NP.Columns(4).HeaderText = "Cal.-Layer"
                Me.DataGrid_NP.Columns(5).HeaderText = "x-Koord."
                Me.DataGrid_NP.Columns(6).HeaderText = "y-Koord."
                Me.DataGrid_NP.Columns(7).HeaderText = "z-Koord."
                Me.DataGrid_NP.Columns(8).HeaderText = "Proof"

                ' The English branch sets the traffic group box before the safety group box.
                Me.GroupBox_ALK.Text = "Distribution of axle load classes"
                Me.Label_ALK.Text = "Selection:"

                Me.GroupBox_TOF.Text = "Distribution of temperature gradients"
                Me.Label_Auswahl_TOF.Text = "Temperature gradients according to:"
                Me.Label_TOF.Text = "Selection:"

                Me.GroupBox_VBel.Text = "Traffic loads"

                ' GroupBox_ParaRDO_A.Text is assigned twice in this branch. The later assignment,
                ' "Safty factors", is the one that is shown.
                Me.GroupBox_ParaRDO_A.Text = "Parameters of RDO"
                Me.GroupBox_ND.Text = "Life cycle"
                Me.Label_ND_Jahre.Text = "[years]"
                Me.GroupBox_maxErmStatus.Text = "max. allow. fatigue state"
                Me.Label_maxErmStatus.Text = "max. fatigue state :"
                Me.GroupBox_Erg.Text = "Result of dimensioning"

                Me.Label_Erg_Ausgabe_NP.Text = "Report for response point:"
                Me.Label_Erg_Ermüdungsstatus.Text = "Fatigue state"

                Me.GroupBox_ParaRDO_A.Text = "Safty factors"
                Me.Label_Nachweis.Text = "Nachweis für ..."
                Me.Label_AF.Text = "Shiftfactor"
                Me.Label_Bauweise.Text = "Type of design"
                Me.Label_F_ASP1.Text = "Asphalt base course:"
                ' Same deselect-clear-refill sequence as the German branch. The six entries keep
                ' their positions, so an index stored while in German picks the matching type in
                ' English.
                Me.Combo_ASP_Bauweise.SelectedIndex = -1
                Me.Combo_ASP_Bauweise.Items.Clear()
                Me.Combo_ASP_Bauweise.Items.Add("Asphalt base course on frost protection layer")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalt base course on hydr. bonded layer")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalt base course on Verfestigung")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalt base course on crushed stone layer")
                Me.Combo_ASP_Bauweise.Items.Add("vollgebundener Oberbau")
                Me.Combo_ASP_Bauweise.Items.Add("userdefined")
                Me.TextBox_ASP_AF.Text = "1100"
                Me.Label_SB.Text = "Safty factor"
                Me.Label_SBed.Text = "Safty level"
                Me.Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
                ' The English safety-level lists mirror the German ones entry for entry, and each
                ' again starts at index 0.
                Me.Combo_SichBeiWert_SoB.SelectedIndex = -1
                Me.Combo_SichBeiWert_SoB.Items.Clear()
                Me.Combo_SichBeiWert_SoB.Items.Add("high")
                Me.Combo_SichBeiWert_SoB.Items.Add("middle")
                Me.Combo_SichBeiWert_SoB.Items.Add("low")
                Me.Combo_SichBeiWert_SoB.Items.Add("userdefined")
                Me.Combo_SichBeiWert_SoB.SelectedIndex = 0
                Me.Label_F_HGT1.Text = "HGT / Verfestigung:"
                Me.Combo_SichBeiWert_HGT.SelectedIndex = -1
                Me.Combo_SichBeiWert_HGT.Items.Clear()
                Me.Combo_SichBeiWert_HGT.Items.Add("high")
                Me.Combo_SichBeiWert_HGT.Items.Add("middle")
                Me.Combo_SichBeiWert_HGT.Items.Add("low")
                Me.Combo_SichBeiWert_HGT.Items.Add("userdefined")
                Me.Combo_SichBeiWert_HGT.SelectedIndex = 0
                Me.Label_F_Boden1.Text = "Subgrade:"
                Me.Combo_SichBeiWert_Boden.SelectedIndex = -1
                Me.Combo_SichBeiWert_Boden.Items.Clear()
                Me.Combo_SichBeiWert_Boden.Items.Add("high")
                Me.Combo_SichBeiWert_Boden.Items.Add("middle")
                Me.Combo_SichBeiWert_Boden.Items.Add("low")
                Me.Combo_SichBeiWert_Boden.Items.Add("userdefined")
                Me.Combo_SichBeiWert_Boden.SelectedIndex = 0

                ' The same six-row layout as the German branch, with identical read-only flags and
                ' shading. Only the label and unit texts differ.
                Me.DataGrid_Erg_Eingangsdaten.RowCount = 6
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Value = "max. allowed axle passes:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Value = "Fatigue state after LC:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Value = "[%]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Value = "Forecast of LC to 100% FS:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Value = "[years]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Value = "Estimated cost:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).Value = "[€/m²]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Value = "Distribution of TG:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Value = "Distribution of ALC:"
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).ReadOnly = True
                Me.DataGrid_Erg.Columns(0).HeaderText = "Year oU."
                Me.DataGrid_Erg.Columns(1).HeaderText = "Axle passes"
                Me.DataGrid_Erg.Columns(2).HeaderText = "Total AP"
                Me.DataGrid_Erg.Columns(3).HeaderText = "Fat.-State"
                Me.Chart_Erg.ChartAreas(0).AxisX.Title = "Life cycle [years]"
                Me.Chart_Erg.ChartAreas(0).AxisY.Title = "Fatigue state [%]"

        End Select


        ' Everything from here runs for every language index. It reads the axle-load distributions
        ' into the shared array H_ALK before the combo is filled from it.
        Call AD_KuV.AD_KuV_main.KuV_Verteilung_ALK_einlesen()

        Dim o As Integer
        Dim end_vert As Integer

        ' Element (0, 0, 0) of H_ALK holds the number of distributions, and rows 1 to that number
        ' hold the display entries at (row, 0, 0). Combo position i therefore corresponds to H_ALK
        ' row i + 1. For example, a count of 3 adds rows 1, 2 and 3 at positions 0, 1 and 2. A
        ' count of 0 or less skips the loop and leaves the combo empty.
        end_vert = H_ALK(0, 0, 0)
        Combo_H_ALK.Items.Clear()
        For o = 1 To end_vert
            Combo_H_ALK.Items.Add(H_ALK(o, 0, 0))
        Next

        ' Reads the temperature distributions. The source combo gets two fixed entries that are
        ' the same in both languages.
        Call AD_KuV.AD_KuV_main.KuV_Verteilung_TOF_einlesen()
        Combo_ncT_RDO.Items.Clear()
        Combo_ncT_RDO.Items.Add("RDO Asphalt 09")
        Combo_ncT_RDO.Items.Add("AP EDS-2 (ncT's)")

        ' The temperature distribution combo is deselected and emptied rather than filled. After
        ' setup it holds no items and no selection.
        Combo_H_TOF.SelectedIndex = -1
        Combo_H_TOF.Items.Clear()
        ' The visualization menu entry is disabled on every setup, whatever the language index.
        VisualisierungToolStripMenuItem.Enabled = False

    End Sub

End Class
