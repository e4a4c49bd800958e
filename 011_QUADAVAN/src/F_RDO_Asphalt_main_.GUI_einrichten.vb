' Localizes the RDO Asphalt main form and resets its selection lists.
' QUADAVAN_Asphalt_GUI_einrichten first calls QUADAVAN_Asphalt_GUI_loeschen. It then picks a
' German or English block of captions, column headers, combo entries and result-grid rows based on
' Prog_SPN_index. After that it runs steps common to both languages: it loads axle load and
' temperature distributions through AD_KuV.AD_KuV_main and fills or clears the related combo
' boxes. It also enables or disables controls by user mode. The method depends on Prog_SPN_index,
' Prog_Nutzer_Mod, Prog_Modul_Pic and H_ALK, none of which are declared here, so they must be set
' before it runs.
Imports AD_0

Partial Class F_RDO_Asphalt_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called again to switch languages at runtime, because every list it fills is cleared
    ''' before items are added. Each call also overwrites user-entered defaults such as
    ''' TextBox_ASP_AF and the safety-factor selections.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_GUI_einrichten()

        ' The clearing routine runs before any text is set. The language blocks below therefore
        ' build on whatever state it leaves, and any control they do not touch keeps that state.
        QUADAVAN_Asphalt_GUI_loeschen()

        ' Prog_SPN_index 1 is German and 2 is English. Any other value matches no Case, so all
        ' texts stay as QUADAVAN_Asphalt_GUI_loeschen left them, while the list loading after End
        ' Select still runs.
        Select Case Prog_SPN_index
            ' The German block also sets Label_JdVerkF's text and makes Label_JdVerkF and
            ' TextBox_JdVerkF visible. The English block sets neither, so in English their
            ' visibility is whatever it was before this method ran.
            Case 1 'deutsch

                Me.Text = "ADtoPave - RDO Asphalt"
                ' Both language blocks pick the same Prog_Modul_Pic entry, so the module image
                ' does not change with the language. Prog_Modul_Pic must already hold an image at
                ' these indices, or the assignment shows nothing or fails.
                PicBox_Modul.Image = Prog_Modul_Pic(7, 2)

                Main_label_Proj_akt.Text = "RDO Projektdatei:"
                Main_label_MDB.Text = "Materialdatenbank:"

                DateiToolStripMenuItem.Text = "Datei"
                NeuToolStripMenuItem.Text = "Neu"
                ÖffnenToolStripMenuItem.Text = "Öffnen"
                SpeichernToolStripMenuItem.Text = "Speichern"
                SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
                BerechnungToolStripMenuItem.Text = "Berechnung"
                BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
                ApassungSchichtdickeATSToolStripMenuItem.Text = "Anpassung Schichtdicke ATS"
                BerechnungsparameterToolStripMenuItem.Text = "Berechnungsparamter"
                AusgabeToolStripMenuItem.Text = "Ausgabe"
                BerichtDruckenToolStripMenuItem.Text = "Bericht drucken"
                VariantenvergleichToolStripMenuItem.Text = "Variantenvergleich"


                Main_label_BMod.Text = "Benutzermodus:"
                ' Prog_Nutzer_Mod is tested separately for 1 and 2. For any other value, neither
                ' branch runs, and the user-mode text and image stay as they were before this
                ' block.
                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standardanwender"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Experte"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                ' Button1 through Button9 get only new captions here. Their order and behaviour
                ' are defined elsewhere, so a translation must keep each text on the same numbered
                ' button.
                Button1.Text = "Konstruktionsaufbau"
                Button2.Text = "Berechnungsmodell"
                Button3.Text = "Nachweispunkte"

                Button4.Text = "Verkehrsbelastung"
                Button5.Text = "Temperaturzone"
                Button6.Text = "Nutzungsdauer"
                Button7.Text = "Anpassungsfaktoren"
                Button8.Text = "RDO Ergebnis"
                Button9.Text = "Spurrinnengefährdung"

                GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
                Button_MDicke_RStO.Text = "Min.-Dicke nach RStO bestimmen"
                Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"

                ' Column indices are fixed positions. DataGrid_KAufbau needs at least four
                ' columns, or the indexer throws ArgumentOutOfRangeException. The same holds for
                ' the seven Subschichten columns and the nine NP columns below.
                DataGrid_KAufbau.Columns(0).HeaderText = "Schicht.-Nr."
                DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-Zuord."
                DataGrid_KAufbau.Columns(2).HeaderText = "Kennung"
                DataGrid_KAufbau.Columns(3).HeaderText = "Dicke [mm]"

                DataGrid_Schichtenverbund.Columns(0).HeaderText = "Schicht.-Verb."
                GroupBox_Vorschau.Text = "Vorschau"

                Button_SubBearbeiten.Text = "Berechnungsmodell bearbeiten"

                DataGrid_Subschichten.Columns(0).HeaderText = "Schicht.-Nr."
                DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-Zuord."
                DataGrid_Subschichten.Columns(2).HeaderText = "Kennung"
                DataGrid_Subschichten.Columns(3).HeaderText = "Dicke [mm]"
                DataGrid_Subschichten.Columns(4).HeaderText = "S Dicke [mm]"
                DataGrid_Subschichten.Columns(5).HeaderText = "Verb.-Faktor"
                DataGrid_Subschichten.Columns(6).HeaderText = "Querdehnz."

                Button_NP_bearbeiten.Text = "Nachweispunkte bearbeiten"

                DataGrid_NP.Columns(0).HeaderText = "NP-Nr."
                DataGrid_NP.Columns(1).HeaderText = "Schicht.-Nr."
                DataGrid_NP.Columns(2).HeaderText = "Mat.-Zuord."
                DataGrid_NP.Columns(3).HeaderText = "Kennung"
                DataGrid_NP.Columns(4).HeaderText = "Ber.-Schicht"
                DataGrid_NP.Columns(5).HeaderText = "x-Koord."
                DataGrid_NP.Columns(6).HeaderText = "y-Koord."
                DataGrid_NP.Columns(7).HeaderText = "z-Koord."
                DataGrid_NP.Columns(8).HeaderText = "Nachweis"

                GroupBox_ALK.Text = "Achslastkollektive"
                Label_ALK.Text = "Auswahl:"

                GroupBox_VBel.Text = "Verkehrsbelastung"
                Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe:"
                ' Only this German branch sets Visible to True. If the clearing routine hides
                ' these controls, they stay hidden whenever English is chosen.
                Label_JdVerkF.Visible = True
                TextBox_JdVerkF.Visible = True

                GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
                Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
                Label_TOF.Text = "Auswahl:"


                GroupBox_ND.Text = "rechnerische Nutzungsdauer"
                Label_ND_Jahre.Text = "[Jahre]"

                GroupBox_maxErmStatus.Text = "max. zul. Ermüdungsstatus"
                Label_maxErmStatus.Text = "max. Erm.-Status :"

                GroupBox_ParaRDO_A.Text = "Anpassungsfaktoren und Sicherheitsbeiwerte"

                Label_Nachweis.Text = "Nachweis für ..."
                Label_AF.Text = "Anpassungsfaktor"
                Label_Bauweise.Text = "Bauweise"
                Label_F_ASP1.Text = "Asphalttragschicht:"
                ' The selection is reset to -1 before the items are cleared, so no stale index
                ' points into the list while it is rebuilt. Unlike the three safety-factor combos
                ' below, this one is never given a selection, so after setup no construction type
                ' is chosen.
                Combo_ASP_Bauweise.SelectedIndex = -1
                Combo_ASP_Bauweise.Items.Clear()
                ' The six entries sit at indices 0 to 5 in the same order in both languages. Any
                ' code that reads SelectedIndex therefore means the same construction type
                ' whatever the language, and reordering them here would change that meaning.
                Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Frostschutzschicht")
                Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf hydr.geb.Tragschicht und FSS")
                Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Verfestigung")
                Combo_ASP_Bauweise.Items.Add("Asphalttragschicht auf Schotter- oder Kiestragschicht")
                Combo_ASP_Bauweise.Items.Add("vollgebundener Oberbau")
                Combo_ASP_Bauweise.Items.Add("nutzerdefiniert")
                ' The same default goes into the text box in both languages. It is set as text, so
                ' any numeric use must parse it, and it replaces whatever the user typed before
                ' each call.
                TextBox_ASP_AF.Text = "1100"
                Label_SB.Text = "Sicherheitsbeiwert"
                Label_SBed.Text = "Sicherheitsbedürfnis"
                Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
                Combo_SichBeiWert_SoB.SelectedIndex = -1
                Combo_SichBeiWert_SoB.Items.Clear()
                ' The level entries keep one order in both languages: index 0 is the first level
                ' and index 3 is the user-defined option. Code that maps the selection to a factor
                ' depends on this order.
                Combo_SichBeiWert_SoB.Items.Add("hoch")
                Combo_SichBeiWert_SoB.Items.Add("mittel")
                Combo_SichBeiWert_SoB.Items.Add("niedrig")
                Combo_SichBeiWert_SoB.Items.Add("nutzerdefiniert")
                ' Setting SelectedIndex to 0 can raise SelectedIndexChanged. Any handler attached
                ' to this combo therefore already runs during setup, while later controls are
                ' still unlocalized.
                Combo_SichBeiWert_SoB.SelectedIndex = 0
                Label_F_HGT1.Text = "HGT / Verfestigung:"
                Combo_SichBeiWert_HGT.SelectedIndex = -1
                Combo_SichBeiWert_HGT.Items.Clear()
                Combo_SichBeiWert_HGT.Items.Add("hoch")
                Combo_SichBeiWert_HGT.Items.Add("mittel")
                Combo_SichBeiWert_HGT.Items.Add("niedrig")
                Combo_SichBeiWert_HGT.Items.Add("nutzerdefiniert")
                Combo_SichBeiWert_HGT.SelectedIndex = 0
                Label_F_Boden1.Text = "Boden / Planum:"
                Combo_SichBeiWert_Boden.SelectedIndex = -1
                Combo_SichBeiWert_Boden.Items.Clear()
                Combo_SichBeiWert_Boden.Items.Add("hoch")
                Combo_SichBeiWert_Boden.Items.Add("mittel")
                Combo_SichBeiWert_Boden.Items.Add("niedrig")
                Combo_SichBeiWert_Boden.Items.Add("nutzerdefiniert")
                Combo_SichBeiWert_Boden.SelectedIndex = 0

                GroupBox_Erg.Text = "Ergebnis der Dimensionierungsberechnung"
                Label_Erg_Ausgabe_NP.Text = "Ausgabe für Nachweispunkt:"
                Label_Erg_Ermüdungsstatus.Text = "Ermüdungsstatus"

                ' Setting RowCount to 7 creates rows 0 to 6, which the following lines fill,
                ' starting with row 6. The grid needs at least two columns: column 0 holds a
                ' read-only grey caption and column 1 a read-only unit. The English block repeats
                ' exactly this layout with translated captions.
                DataGrid_Erg_Eingangsdaten.RowCount = 7
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Value = "Beanspr. B nach RStO 12"
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Value = "max. zul. Achsübergänge:"
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Value = "Ermüdungsstatus nach ND:"
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Value = "[%]"
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Value = "Prognose ND bis 100% Erm.:"
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Value = "[Jahre]"
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Value = "geschätzte Kosten:"
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).Value = "[€/m²]"
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Value = "Häufigkeitsverteilung TOF:"
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Value = "Achslastkollektiv"
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).ReadOnly = True

                ' Only the four header texts change here; the year rows themselves are filled
                ' elsewhere.
                DataGrid_Erg.Columns(0).HeaderText = "Nutz.-Jahr"
                DataGrid_Erg.Columns(1).HeaderText = "Achsübergänge"
                DataGrid_Erg.Columns(2).HeaderText = "Summe AÜ"
                DataGrid_Erg.Columns(3).HeaderText = "Erm.-Status"





                ' ChartAreas(0) must already exist on Chart_Erg, as the indexer throws otherwise.
                ' Only the axis titles are localized; scales and series are untouched.
                Chart_Erg.ChartAreas(0).AxisX.Title = "Nutzungszeitraum [Jahre]"
                Chart_Erg.ChartAreas(0).AxisY.Title = "Ermüdungsstatus [%]"


                Label_RDO_SR_TVerlauf.Text = "Temp.-Verlauf :"
                Label_RDO_SR_TOF.Text = "für TOF :"
                Label_RDO_SR_AL.Text = "Achslast :"


            ' The English block sets mostly the same controls as the German one, in a slightly
            ' different order, plus a few differences. Label_JdVerkF and TextBox_JdVerkF are not
            ' touched. Some texts, such as Label_Nachweis and a few combo and label entries, are
            ' assigned German wording here as well.
            Case 2 'englisch
                Me.Text = "ADtoPave - RDO Asphalt"
                PicBox_Modul.Image = Prog_Modul_Pic(7, 2)

                Main_label_Proj_akt.Text = "RDO project file:"
                Main_label_MDB.Text = "Material database:"

                DateiToolStripMenuItem.Text = "File"
                NeuToolStripMenuItem.Text = "New"
                ÖffnenToolStripMenuItem.Text = "Open"
                SpeichernToolStripMenuItem.Text = "Save"
                SpeichernUnterToolStripMenuItem.Text = "Save as"
                BerechnungToolStripMenuItem.Text = "Calculation"
                BerechnungDurchführenToolStripMenuItem.Text = "Execute calculation"
                ' Menu texts change only, not menu structure or handlers, so every item keeps
                ' working in both languages.
                ApassungSchichtdickeATSToolStripMenuItem.Text = "Adjustment of asphalt layer thickness"
                BerechnungsparameterToolStripMenuItem.Text = "Calculation parameters"
                AusgabeToolStripMenuItem.Text = "Report"
                BerichtDruckenToolStripMenuItem.Text = "Print report"
                VariantenvergleichToolStripMenuItem.Text = "Comparision of design variants"

                Main_label_BMod.Text = "User mode:"
                ' The mode check matches the German block, so the user-mode picture depends only
                ' on Prog_Nutzer_Mod and the text only on the language.
                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standard User"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Expert"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                Button1.Text = "Construction design"
                Button2.Text = "Calculation model"
                Button3.Text = "Response points"
                Button4.Text = "Traffic load"
                Button5.Text = "Temperature condition"
                Button6.Text = "Service Life"
                Button7.Text = "Safty factors"
                Button8.Text = "RDO Results"
                Button9.Text = "Rutting"

                GroupBox_KAufbau.Text = "Construction design"
                Label_Dicke_OBB.Text = "Min. thickness of frost-resistant structure:"
                Button_MDicke_RStO.Text = "Min.-thickness according to RStO"
                Button_KAufbau_Bearbeiten.Text = "Edit construction design"

                ' The English header set must keep the same column count per grid as the German
                ' one. Otherwise switching language would hit a missing column index here rather
                ' than in the German block.
                DataGrid_KAufbau.Columns(0).HeaderText = "Layer.-Nr."
                DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-assign."
                DataGrid_KAufbau.Columns(2).HeaderText = "Type"
                DataGrid_KAufbau.Columns(3).HeaderText = "Thick. [mm]"

                DataGrid_Schichtenverbund.Columns(0).HeaderText = "Layer bond"
                GroupBox_Vorschau.Text = "Preview"

                Button_SubBearbeiten.Text = "Edit calculation model"

                DataGrid_Subschichten.Columns(0).HeaderText = "Layer.-Nr."
                DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-assign."
                DataGrid_Subschichten.Columns(2).HeaderText = "Type"
                DataGrid_Subschichten.Columns(3).HeaderText = "Thick. [mm]"
                DataGrid_Subschichten.Columns(4).HeaderText = "S Thick. [mm]"
                DataGrid_Subschichten.Columns(5).HeaderText = "Bond factor"
                DataGrid_Subschichten.Columns(6).HeaderText = "Poi. ratio"

                Button_NP_bearbeiten.Text = "Edit response points"

                DataGrid_NP.Columns(0).HeaderText = "RP-Nr."
                DataGrid_NP.Columns(1).HeaderText = "Layer.-Nr."
                DataGrid_NP.Columns(2).HeaderText = "Mat.-assign."
                DataGrid_NP.Columns(3).HeaderText = "Type"
                DataGrid_NP.Columns(4).HeaderText = "Cal.-Layer"
                DataGrid_NP.Columns(5).HeaderText = "x-Koord."
                DataGrid_NP.Columns(6).HeaderText = "y-Koord."
                DataGrid_NP.Columns(7).HeaderText = "z-Koord."
                DataGrid_NP.Columns(8).HeaderText = "Proof"

                GroupBox_ALK.Text = "Distribution of axle load classes"
                Label_ALK.Text = "Selection:"

                GroupBox_TOF.Text = "Distribution of temperature gradients"
                Label_Auswahl_TOF.Text = "Temperature gradients according to:"
                Label_TOF.Text = "Selection:"

                GroupBox_VBel.Text = "Traffic loads"
                ' GroupBox_ParaRDO_A.Text is assigned again further down. Because the later
                ' assignment runs after this one, that later text is what the English form shows.
                GroupBox_ParaRDO_A.Text = "Parameters of RDO"
                GroupBox_ND.Text = "Life cycle"
                Label_ND_Jahre.Text = "[years]"
                GroupBox_maxErmStatus.Text = "max. allow. fatigue state"
                Label_maxErmStatus.Text = "max. fatigue state :"
                GroupBox_Erg.Text = "Result of dimensioning"
                Label_Erg_Ausgabe_NP.Text = "Report for response point:"
                Label_Erg_Ermüdungsstatus.Text = "Fatigue state"

                ' This replaces the text set a few lines earlier for the same group box. Removing
                ' either line changes which caption appears.
                GroupBox_ParaRDO_A.Text = "Safty factors"

                Label_Nachweis.Text = "Nachweis für ..."
                Label_AF.Text = "Shiftfactor"
                Label_Bauweise.Text = "Type of design"
                Label_F_ASP1.Text = "Asphalt base course:"
                ' As in the German block, the construction-type list is rebuilt without selecting
                ' anything afterwards. Its six entries occupy the same indices as the German ones.
                Combo_ASP_Bauweise.SelectedIndex = -1
                Combo_ASP_Bauweise.Items.Clear()
                Combo_ASP_Bauweise.Items.Add("Asphalt base course on frost protection layer")
                Combo_ASP_Bauweise.Items.Add("Asphalt base course on hydr. bonded layer")
                Combo_ASP_Bauweise.Items.Add("Asphalt base course on Verfestigung")
                Combo_ASP_Bauweise.Items.Add("Asphalt base course on crushed stone layer")
                Combo_ASP_Bauweise.Items.Add("vollgebundener Oberbau")
                Combo_ASP_Bauweise.Items.Add("userdefined")
                TextBox_ASP_AF.Text = "1100"
                Label_SB.Text = "Safty factor"
                Label_SBed.Text = "Safty level"
                Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
                Combo_SichBeiWert_SoB.SelectedIndex = -1
                Combo_SichBeiWert_SoB.Items.Clear()
                ' The English level entries keep the German order, so index 0 here corresponds to
                ' index 0 there. A selection stored as an index survives a language switch with
                ' the same meaning.
                Combo_SichBeiWert_SoB.Items.Add("high")
                Combo_SichBeiWert_SoB.Items.Add("middle")
                Combo_SichBeiWert_SoB.Items.Add("low")
                Combo_SichBeiWert_SoB.Items.Add("userdefined")
                Combo_SichBeiWert_SoB.SelectedIndex = 0
                Label_F_HGT1.Text = "HGT / Verfestigung:"
                Combo_SichBeiWert_HGT.SelectedIndex = -1
                Combo_SichBeiWert_HGT.Items.Clear()
                Combo_SichBeiWert_HGT.Items.Add("high")
                Combo_SichBeiWert_HGT.Items.Add("middle")
                Combo_SichBeiWert_HGT.Items.Add("low")
                Combo_SichBeiWert_HGT.Items.Add("userdefined")
                Combo_SichBeiWert_HGT.SelectedIndex = 0
                Label_F_Boden1.Text = "Subgrade:"
                Combo_SichBeiWert_Boden.SelectedIndex = -1
                Combo_SichBeiWert_Boden.Items.Clear()
                Combo_SichBeiWert_Boden.Items.Add("high")
                Combo_SichBeiWert_Boden.Items.Add("middle")
                Combo_SichBeiWert_Boden.Items.Add("low")
                Combo_SichBeiWert_Boden.Items.Add("userdefined")
                Combo_SichBeiWert_Boden.SelectedIndex = 0

                ' The row layout matches the German block exactly. Rows 0 to 6 each get a
                ' read-only caption with grey background and a read-only unit cell, so result code
                ' can write into column 1 by the same row indices in both languages.
                DataGrid_Erg_Eingangsdaten.RowCount = 7
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Value = "B according to RStO 12"
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Value = "max. allowed axle passes:"
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Value = "Fatigue state after LC:"
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Value = "[%]"
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Value = "Forecast of LC to 100% FS:"
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Value = "[years]"
                DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Value = "Estimated cost:"
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).Value = "[€/m²]"
                DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Value = "Distribution of TG:"
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Value = "Distribution of ALC:"
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).ReadOnly = True
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).Value = "[-]"
                DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).ReadOnly = True

                DataGrid_Erg.Columns(0).HeaderText = "Year oU."
                DataGrid_Erg.Columns(1).HeaderText = "Axle passes"
                DataGrid_Erg.Columns(2).HeaderText = "Total AP"
                DataGrid_Erg.Columns(3).HeaderText = "Fat.-State"

                ' The chart needs the same ChartAreas(0) as in the German block; only the title
                ' strings differ.
                Chart_Erg.ChartAreas(0).AxisX.Title = "Life cycle [years]"
                Chart_Erg.ChartAreas(0).AxisY.Title = "Fatigue state [%]"

                Label_RDO_SR_TVerlauf.Text = "Temp.-Grad :"
                Label_RDO_SR_TOF.Text = "for ST  :"
                Label_RDO_SR_AL.Text = "Axle load:"

        End Select

        ' Runs after the language block in every case, even for an unmatched Prog_SPN_index. H_ALK
        ' is read on the very next lines, so this call must stay ahead of the combo filling.
        Call AD_KuV.AD_KuV_main.KuV_Verteilung_ALK_einlesen()

        ' Slot (0,0,0) of H_ALK is used as an entry count, and entries 1 to k are read at (j,0,0).
        ' For example, k = 3 adds H_ALK(1,0,0), H_ALK(2,0,0) and H_ALK(3,0,0) in that order. If k
        ' is 0 or negative, the loop body never runs and the combo stays empty. An item's combo
        ' index is j − 1.
        Dim k As Integer = H_ALK(0, 0, 0)
        ' Clearing first keeps repeated calls from appending duplicate entries. It also drops any
        ' previous selection in this combo.
        Combo_H_ALK.Items.Clear()
        For j = 1 To k
            Combo_H_ALK.Items.Add(H_ALK(j, 0, 0))
        Next

        ' The distribution is loaded here, but Combo_H_TOF is only emptied below and not filled in
        ' this method. The two fixed entries that follow are language-independent and always sit
        ' at indices 0 and 1.
        Call AD_KuV.AD_KuV_main.KuV_Verteilung_TOF_einlesen()
        Combo_ncT_RDO.Items.Clear()
        Combo_ncT_RDO.Items.Add("RDO Asphalt 09")
        Combo_ncT_RDO.Items.Add("AP EDS-2 (ncT's)")

        'Temperaturverlauf 
        Combo_H_TOF.SelectedIndex = -1
        ' The selection is reset before clearing, as with the other combos, and the list is left
        ' empty. Nothing in this method picks a temperature distribution.
        Combo_H_TOF.Items.Clear()

        ' Both lists are emptied on every call. Their Enabled state is then set from the user
        ' mode, independently of their being empty.
        RDO_Combo_SpG_TV.Items.Clear()
        RDO_Combo_SpG_TOF.Items.Clear()

        ' The button starts disabled each time setup runs. Nothing in this method enables it
        ' again, so it stays off until other code changes it.
        RDO_Button_SpG_Ber.Enabled = False

        ' Mode 1 disables both combos and mode 2 enables them. For any other Prog_Nutzer_Mod
        ' value, neither branch runs and their Enabled state is left as it was.
        If Prog_Nutzer_Mod = 1 Then
            RDO_Combo_SpG_TV.Enabled = False
            RDO_Combo_SpG_TOF.Enabled = False
        End If
        If Prog_Nutzer_Mod = 2 Then
            RDO_Combo_SpG_TV.Enabled = True
            RDO_Combo_SpG_TOF.Enabled = True
        End If

        ' The menu item is disabled at the end of every setup, whatever the language or user mode.
        VisualisierungToolStripMenuItem.Enabled = False

    End Sub
End Class
