' Sets up the cross-section asphalt form's interface in one pass: it resets the form, then sets
' every caption, menu text, grid header, chart axis title and fixed list entry in the language
' chosen by Mod_0.Prog_SPN_index. After the language switch, and for any language index, it reads
' the axle-load and temperature distributions through AD_KuV_main and fills the axle-load
' selection from the shared Mod_2.H_ALK array. Both language branches put items and rows in the
' same order, so code that reads selections by index sees the same meaning in either language. The
' call order matters: reset first, captions and lists next, distribution loading after that, and
' the Visualisierung menu enabled last.
Imports AD_0
Imports AD_KuV
Imports DALRODOR.DALRODOR_main
Imports AD_Error.AD_Error_main
Imports AD_Print.AD_Print_main
Imports ZendeZa.ZendeZa_main
Imports System.Drawing.Drawing2D

Partial Public Class F_RDO_Asphalt_Q_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called again later, for example after a language change: each list is deselected and
    ''' cleared before it is refilled, and the result grid's row count is set rather than added to,
    ''' so repeated calls do not pile up items or rows.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_GUI_einrichten()

        ' The reset runs before any text or list is filled, so whatever it clears is cleared first
        ' and cannot overwrite the values set below.
        QUADAVAN_Asphalt_Q_GUI_loeschen()

        ' Index 1 selects German and index 2 selects English. Any other value matches no Case, so
        ' every caption keeps its designer or earlier value, while the loading after End Select
        ' still runs.
        Select Case Mod_0.Prog_SPN_index
            Case 1
                ' Regelungen in Deutsch
                Me.Text = "ADtoPave - RDO Asphalt (Querschnitt)"
                ' The module picture index (7, 2) is the same in both branches, so the picture
                ' does not depend on the language.
                Me.PicBox_Modul.Image = Mod_0.Prog_Modul_Pic(7, 2)

                Me.Main_label_Proj_akt.Text = "RDO Projektdatei:"
                Me.Main_label_MDB.Text = "Materialdatenbank:"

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
                ' User mode 1 is the standard user and 2 is the expert. Any other value leaves
                ' both the mode text and its picture as they were. At most one of the two Ifs can
                ' match because they test different values.
                If Mod_0.Prog_Nutzer_Mod = 1 Then
                    Me.Main_txt_BMod.Text = "Standardanwender"
                    Me.Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 1)
                End If
                If Mod_0.Prog_Nutzer_Mod = 2 Then
                    Me.Main_txt_BMod.Text = "Experte"
                    Me.Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 2)
                End If

                Me.Button1.Text = "Konstruktionsaufbau"
                Me.Button2.Text = "Berechnungsmodell"
                Me.Button3.Text = "Verkehrsbelastung"
                Me.Button4.Text = "Querverteilung SV"
                Me.Button5.Text = "Temperaturzone"
                Me.Button6.Text = "Nutzungsdauer"
                Me.Button7.Text = "Anpassungsfaktoren"
                Me.Button8.Text = "Degradationsstatus"
                Me.Button9.Text = "Diagrammdarstellung"

                Me.GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                Me.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
                Me.Button_MDicke_RStO.Text = "Min.-Dicke nach RStO bestimmen"
                Me.Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
                ' These column indices assume the grid already has at least four columns, defined
                ' outside this method. A grid with fewer columns would throw
                ' ArgumentOutOfRangeException here.
                Me.DataGrid_KAufbau.Columns(0).HeaderText = "Schicht.-Nr."
                Me.DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-Zuord."
                Me.DataGrid_KAufbau.Columns(2).HeaderText = "Kennung"
                Me.DataGrid_KAufbau.Columns(3).HeaderText = "Dicke [mm]"
                Me.DataGrid_Schichtenverbund.Columns(0).HeaderText = "Schicht.-Verb."

                Me.GroupBox_Vorschau.Text = "Vorschau"
                Me.Button_SubBearbeiten.Text = "Berechnungsmodell bearbeiten"
                ' DataGrid_Subschichten needs at least seven columns, index 0 through 6, for these
                ' header assignments to succeed.
                Me.DataGrid_Subschichten.Columns(0).HeaderText = "Schicht.-Nr."
                Me.DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-Zuord."
                Me.DataGrid_Subschichten.Columns(2).HeaderText = "Kennung"
                Me.DataGrid_Subschichten.Columns(3).HeaderText = "Dicke [mm]"
                Me.DataGrid_Subschichten.Columns(4).HeaderText = "S Dicke [mm]"
                Me.DataGrid_Subschichten.Columns(5).HeaderText = "Verb.-Faktor"
                Me.DataGrid_Subschichten.Columns(6).HeaderText = "Querdehnz."

                Me.GroupBox_ALK.Text = "Achslastkollektive"
                Me.Label_ALK.Text = "Auswahl:"

                Me.GroupBox_VBel.Text = "Verkehrsbelastung"
                Me.Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe:"
                ' The traffic-year label and text box are made visible here. The English branch
                ' does not set their visibility, so there they keep whatever state they already
                ' had.
                Me.Label_JdVerkF.Visible = True
                Me.TextBox_JdVerkF.Visible = True


                Me.RDO_Q_Vorschau_label_Dia1.Text = "Verteilungsfunktion"
                Me.RDO_Q_Vorschau_label_Dia2.Text = "Klassenwahrscheinlichkeiten"
                Me.RDO_Q_Label_QV_AnzKl.Text = "Anzahl Klassen:"
                Me.RDO_Q_Label_QV_UnterWahr.Text = "Unter.-W.:"
                Me.RDO_Q_Label_QV_KlBreite.Text = "Klassenbreite:"
                Me.RDO_Q_Label_QV_StandAbw.Text = "Standardabweichung:"
                ' ChartAreas(0) requires each chart to have at least one chart area before this
                ' runs.
                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title = "Querverteilung [cm]"
                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title = "kum. Wahrscheinlichkeit"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"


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
                ' The selection is cleared before Items.Clear, so no stale index points into the
                ' emptied list. After the six entries are added, no SelectedIndex is set, so this
                ' combo stays unselected (-1), unlike the three safety-level combos below. Entry
                ' index 5 is the user-defined choice.
                Me.Combo_ASP_Bauweise.SelectedIndex = -1
                Me.Combo_ASP_Bauweise.Items.Clear()
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Frostschutzschicht")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf hydr.geb.Tragschicht und FSS")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Verfestigung")
                Me.Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Schotter- oder Kiestragschicht")
                Me.Combo_ASP_Bauweise.Items.Add("vollgebundener Oberbau")
                Me.Combo_ASP_Bauweise.Items.Add("nutzerdefiniert")
                ' The shift factor text box gets "1100" whatever the construction-type combo
                ' holds, and that combo is still unselected at this point.
                Me.TextBox_ASP_AF.Text = "1100"
                Me.Label_SB.Text = "Sicherheitsbeiwert"
                Me.Label_SBed.Text = "Sicherheitsbedürfnis"
                Me.Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
                ' The entries are always added in the order high, medium, low, user-defined, at
                ' indices 0 to 3. Code that reads SelectedIndex relies on this order, and the
                ' English branch keeps it.
                Me.Combo_SichBeiWert_SoB.SelectedIndex = -1
                Me.Combo_SichBeiWert_SoB.Items.Clear()
                Me.Combo_SichBeiWert_SoB.Items.Add("hoch")
                Me.Combo_SichBeiWert_SoB.Items.Add("mittel")
                Me.Combo_SichBeiWert_SoB.Items.Add("niedrig")
                Me.Combo_SichBeiWert_SoB.Items.Add("nutzerdefiniert")
                ' Setting SelectedIndex to 0 selects the first entry ("hoch") and raises
                ' SelectedIndexChanged. Any handler wired to that event therefore runs during
                ' setup, and the same happens for the HGT and Boden combos.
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

                Me.GroupBox_Erg.Text = "Ergebnis der Dimensionierungsberechnung"
                Me.Label_Erg_Ausgabe_NP.Text = "Ausgabe für Nachweispunkt:"
                Me.Label_Erg_Ermüdungsstatus.Text = "Ermüdungsstatus"

                ' Setting RowCount to 7 guarantees rows 0 to 6 exist before they are indexed,
                ' adding or trimming rows as needed. Because all seven rows exist at once, filling
                ' row 6 before rows 0 to 5 has no effect on the result.
                DataGrid_Erg_Eingangsdaten.RowCount = 7

                ' Each row gets the same pattern: column 0 holds a read-only, light-gray label and
                ' column 1 a read-only unit. Only these two columns are touched, so any further
                ' cells in the row keep their existing value and editability.
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Value = "Beanspr. B nach RStO 12"
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).ReadOnly = True

                ' Rows 0 to 6 keep fixed meanings in both languages: allowed axle passes, fatigue
                ' state, forecast service life, cost, temperature distribution, axle-load
                ' collective and load class.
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

                ' DataGrid_Erg needs at least four columns: year, axle passes, running total of
                ' passes and fatigue state.
                Me.DataGrid_Erg.Columns(0).HeaderText = "Nutz.-Jahr"
                Me.DataGrid_Erg.Columns(1).HeaderText = "Achsübergänge"
                Me.DataGrid_Erg.Columns(2).HeaderText = "Summe AÜ"
                Me.DataGrid_Erg.Columns(3).HeaderText = "Erm.-Status"
                Me.Chart_Erg.ChartAreas(0).AxisX.Title = "Nutzungszeitraum [Jahre]"
                Me.Chart_Erg.ChartAreas(0).AxisY.Title = "Ermüdungsstatus [%]"

            ' The English branch uses the same controls, indices, item order and row layout as the
            ' German one, so only the displayed strings differ.
            Case 2
                Me.Text = "ADtoPave - RDO Asphalt (cross-section)"
                Me.PicBox_Modul.Image = Mod_0.Prog_Modul_Pic(7, 2)

                Me.Main_label_Proj_akt.Text = "RDO project file:"
                Me.Main_label_MDB.Text = "Material database:"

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
                If Mod_0.Prog_Nutzer_Mod = 1 Then
                    Me.Main_txt_BMod.Text = "Standard User"
                    Me.Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 1)
                End If
                If Mod_0.Prog_Nutzer_Mod = 2 Then
                    Me.Main_txt_BMod.Text = "Expert"
                    Me.Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 2)
                End If

                Me.Button1.Text = "Construction design"
                Me.Button2.Text = "Calculation model"
                Me.Button3.Text = "Traffic load"
                Me.Button4.Text = "Distribution HV"
                Me.Button5.Text = "Temperature condition"
                Me.Button6.Text = "Service Life"
                Me.Button7.Text = "Safty factors"
                Me.Button8.Text = "Degradation state"
                Me.Button9.Text = "Diagram"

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

                Me.GroupBox_ALK.Text = "Distribution of axle load classes"
                Me.Label_ALK.Text = "Selection:"

                Me.GroupBox_VBel.Text = "Traffic loads"

                Me.RDO_Q_Vorschau_label_Dia1.Text = "Distribution function"
                Me.RDO_Q_Vorschau_label_Dia2.Text = "Class probabilities"
                Me.RDO_Q_Label_QV_AnzKl.Text = "Number classes:"
                Me.RDO_Q_Label_QV_UnterWahr.Text = "Lower DP:"
                Me.RDO_Q_Label_QV_KlBreite.Text = "class width:"
                Me.RDO_Q_Label_QV_StandAbw.Text = "Standard deviation:"
                ' Both branches give this axis the same title string.
                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title = "Querverteilung [cm]"
                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title = "cum. probability"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title = "Number classes"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"


                Me.GroupBox_TOF.Text = "Distribution of temperature gradients"
                Me.Label_Auswahl_TOF.Text = "Temperature gradients according to:"
                Me.Label_TOF.Text = "Selection:"

                ' GroupBox_ParaRDO_A.Text is assigned again further down in this branch, and the
                ' later value is the one shown.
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
                ' As in the German branch, this list is deselected, cleared and refilled with six
                ' entries in the same order and left unselected. The user-defined choice stays at
                ' index 5.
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
                ' The safety-level lists keep the German order: high, middle, low, user-defined at
                ' indices 0 to 3, with index 0 selected. A stored or compared index therefore
                ' means the same level in either language.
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

                ' Same seven-row layout as the German branch, so rows 0 to 6 carry the same
                ' quantities and only the labels change.
                DataGrid_Erg_Eingangsdaten.RowCount = 7

                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Value = "B according to RStO 12"
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).ReadOnly = True
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Style.BackColor = Color.LightGray
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).Value = "[-]"
                Me.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).ReadOnly = True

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

                ' Same four result columns as the German branch, so code that writes results by
                ' column index works in both languages.
                Me.DataGrid_Erg.Columns(0).HeaderText = "Year oU."
                Me.DataGrid_Erg.Columns(1).HeaderText = "Axle passes"
                Me.DataGrid_Erg.Columns(2).HeaderText = "Total AP"
                Me.DataGrid_Erg.Columns(3).HeaderText = "Fat.-State"
                Me.Chart_Erg.ChartAreas(0).AxisX.Title = "Life cycle [years]"
                Me.Chart_Erg.ChartAreas(0).AxisY.Title = "Fatigue state [%]"

        End Select


        ' This runs after the language switch for every language index, and before H_ALK is read
        ' below.
        AD_KuV_main.KuV_Verteilung_ALK_einlesen()
        Dim mat As Integer
        ' Element (0, 0, 0) of Mod_2.H_ALK holds the number of axle-load entries. CInt rounds a
        ' fractional value to the nearest even integer and throws on a value it cannot convert.
        mat = CInt(Mod_2.H_ALK(0, 0, 0))
        Me.Combo_H_ALK.Items.Clear()
        ' Entries sit at indices 1 to mat in the first dimension. If H_ALK(0, 0, 0) is 3, the loop
        ' adds H_ALK(1, 0, 0), H_ALK(2, 0, 0) and H_ALK(3, 0, 0). A count of 0 or less skips the
        ' loop and leaves the combo empty. The list is not sorted and no item is selected.
        For i = 1 To mat
            ' The array element is added as an object, so the combo shows whatever its ToString
            ' returns.
            Me.Combo_H_ALK.Items.Add(Mod_2.H_ALK(i, 0, 0))
        Next i

        ' The temperature distribution is read here, but Combo_H_TOF is only cleared below and not
        ' refilled in this method. It is left empty and unselected when the method returns.
        AD_KuV_main.KuV_Verteilung_TOF_einlesen()
        Me.Combo_ncT_RDO.Items.Clear()
        ' These two fixed entries are at index 0 and 1 in both languages, and no selection is set,
        ' so the combo starts at -1.
        Me.Combo_ncT_RDO.Items.Add("RDO Asphalt 09")
        Me.Combo_ncT_RDO.Items.Add("AP EDS-2 (ncT's)")
        ' Deselect before clearing, as with the other combos, so no index remains pointing into an
        ' emptied list.
        Me.Combo_H_TOF.SelectedIndex = -1
        Me.Combo_H_TOF.Items.Clear()

        ' The Visualisierung menu is enabled last, after every list and grid above has been set
        ' up.
        Me.VisualisierungToolStripMenuItem.Enabled = True


    End Sub

End Class
