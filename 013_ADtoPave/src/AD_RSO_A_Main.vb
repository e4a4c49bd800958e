' Prepares the RSO asphalt main form for use. It first resets the form through
' QUADAVAN_RSO_main.RDO_Form_reset, then writes either German (Prog_SPN_index = 1) or English
' (Prog_SPN_index = 2) captions, menu texts and grid headers, and afterwards applies factor
' defaults and user-mode rules that are the same for both. Next it loads the axle-load and
' temperature distributions through AD_KuV, refills the selection combos from the shared H_ALK
' array and from fixed entries, zeroes Prog_RDO_Panel_Ansicht and switches to view 1. The
' temp_index argument decides whether the GUI is cleared and the form is shown modally.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Partial Module AD_RSO_A_Main
    ''' <summary>
    ''' temp_index = 0 clears the GUI contents through RSO_A_GUI_loeschen and ends by opening
    ''' F_RDO_Main with ShowDialog. Any other value runs the same caption, default and list setup
    ''' but neither clears nor shows the form, so the sub returns as soon as the setup is done.
    ''' </summary>
    Public Sub RSO_A_Start(ByVal temp_index As Integer)

        ' The reset runs before anything else so that every caption, default and list entry
        ' written below is applied to the form after the reset and is not undone by it.
        QUADAVAN_RSO_main.RDO_Form_reset()

        ' Only the values 1 and 2 are handled; for any other Prog_SPN_index no caption is written
        ' here, and the form keeps the texts it has after the reset. The code after End Select
        ' still runs in every case.
        Select Case Prog_SPN_index

            Case 1
                'Hauptmaske einstellen

                F_RDO_Main.Text = "ADtoPave - RSO Asphalt"
                ' Both branches use the same image pair Prog_Modul_Pic(8, 2) and the same window
                ' title; the two branches differ only in the texts they assign.
                F_RDO_Main.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)

                'Main
                F_RDO_Main.Main_label_Proj_akt.Text = "RDO Projektdatei:"
                F_RDO_Main.Main_label_MDB.Text = "Materialdatenbank:"

                'Menü-Main
                F_RDO_Main.DateiToolStripMenuItem.Text = "Datei"
                F_RDO_Main.NeuToolStripMenuItem.Text = "Neu"
                F_RDO_Main.ÖffnenToolStripMenuItem.Text = "Öffnen"
                F_RDO_Main.SpeichernToolStripMenuItem.Text = "Speichern"
                F_RDO_Main.SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
                F_RDO_Main.BerechnungToolStripMenuItem.Text = "Berechnung"
                F_RDO_Main.BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
                F_RDO_Main.ApassungSchichtdickeATSToolStripMenuItem.Text = "Anpassung Schichtdicke ATS"
                F_RDO_Main.VariantenvergleichToolStripMenuItem.Text = "Variantenvergleich"
                ' The ATS layer-thickness adjustment menu entry is disabled here in both branches,
                ' whatever project is loaded, so the user cannot reach it from this menu right
                ' after start.
                F_RDO_Main.ApassungSchichtdickeATSToolStripMenuItem.Enabled = False

                F_RDO_Main.BerechnungsparameterToolStripMenuItem.Text = "Berechnungsparamter"
                F_RDO_Main.AusgabeToolStripMenuItem.Text = "Ausgabe"
                F_RDO_Main.BerichtDruckenToolStripMenuItem.Text = "Bericht drucken"

                'Nutzermodus
                F_RDO_Main.Main_label_BMod.Text = "Benutzermodus:"

                ' Prog_Nutzer_Mod 1 and 2 each set both the mode text and the matching picture
                ' Prog_Modul_Pic(0, mode). For any other value both checks fail and the mode text
                ' and image stay as they were after the reset.
                If Prog_Nutzer_Mod = 1 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Standardanwender"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Experte"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                'Hauptmaske und Modul RSO
                F_RDO_Main.Button1.Text = "Konstruktionsaufbau"
                F_RDO_Main.Button2.Text = "Probabilistikparameter"
                F_RDO_Main.Button3.Text = "Nachweispunkte"
                F_RDO_Main.Button4.Text = "Prognoseparameter"
                F_RDO_Main.Button5.Text = "RSO Ergebnis"
                F_RDO_Main.Button6.Text = "RSO Einzelergebnis"


                'Konstruktionsaufbau
                F_RDO_Main.GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                F_RDO_Main.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
                F_RDO_Main.Button_MDicke_RStO.Text = "Min.-Dicke nach RStO bestimmen"
                F_RDO_Main.Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
                ' Header texts are set by column index, so DataGrid_KAufbau must already have at
                ' least four columns from the form design. DataGridView.Columns(i) throws
                ' ArgumentOutOfRangeException for an index that does not exist, and the same
                ' applies to every indexed header below.
                F_RDO_Main.DataGrid_KAufbau.Columns(0).HeaderText = "Schicht.-Nr."
                F_RDO_Main.DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-Zuord."
                F_RDO_Main.DataGrid_KAufbau.Columns(2).HeaderText = "Kennung"
                F_RDO_Main.DataGrid_KAufbau.Columns(3).HeaderText = "Dicke [mm]"
                F_RDO_Main.DataGrid_Schichtenverbund.Columns(0).HeaderText = "Schicht.-Verb."
                F_RDO_Main.GroupBox_Vorschau.Text = "Vorschau"

                'Probabilistikparameter
                'Materialeigenschaften
                F_RDO_Main.Prob_GroupBox_DiskrMat.Text = "Diskretisierung der Materialeigenschaften"
                ' This grid is addressed up to Columns(9), so it needs ten columns. The English
                ' branch writes the same ten indices, which keeps the two branches in step.
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(0).HeaderText = "S.-Nr."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(1).HeaderText = "Mat.-Zuord."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(2).HeaderText = "Kennung"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(3).HeaderText = "Dicke [mm]"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(4).HeaderText = "Ges.-Dicke [mm]"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(5).HeaderText = "QDZ"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(6).HeaderText = "Verb.-Fak."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(7).HeaderText = "Diskr."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(8).HeaderText = "Parameter"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(9).HeaderText = "Vorschau"

                'Schichtdicken
                F_RDO_Main.Prob_GroupBox_DiskrSDicke.Text = "Diskretisierung der Schichtdicken"
                ' The thickness discretization grid is addressed from Columns(0) to Columns(6), so
                ' it needs seven columns; the English branch uses the same indices.
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(0).HeaderText = "Schicht.-Bez."
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(1).HeaderText = "Min.-Dicke [mm]"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(2).HeaderText = "Mittelwert [mm]"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(3).HeaderText = "Stand.-Abw."
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(4).HeaderText = "Diskr."
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(5).HeaderText = "Parameter"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(6).HeaderText = "Vorschau"

                'Nachweispunkte
                F_RDO_Main.Button_NP_bearbeiten.Text = "Nachweispunkte bearbeiten"
                ' DataGrid_NP is addressed up to Columns(8), so it needs nine columns, one per
                ' header written here in either language.
                F_RDO_Main.DataGrid_NP.Columns(0).HeaderText = "NP-Nr."
                F_RDO_Main.DataGrid_NP.Columns(1).HeaderText = "Schicht.-Nr."
                F_RDO_Main.DataGrid_NP.Columns(2).HeaderText = "Mat.-Zuord."
                F_RDO_Main.DataGrid_NP.Columns(3).HeaderText = "Kennung"
                F_RDO_Main.DataGrid_NP.Columns(4).HeaderText = "Ber.-Schicht"
                F_RDO_Main.DataGrid_NP.Columns(5).HeaderText = "x-Koord."
                F_RDO_Main.DataGrid_NP.Columns(6).HeaderText = "y-Koord."
                F_RDO_Main.DataGrid_NP.Columns(7).HeaderText = "z-Koord."
                F_RDO_Main.DataGrid_NP.Columns(8).HeaderText = "Nachweis"
                F_RDO_Main.Label_NP_Sub_ADS_ABS.Text = "Option für Auswahl Nachweispunkte:"
                F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Text = "Subschichten für ADS+ABS"


                'Belastung: Achslastkollektiv und Oberflächentemperaturen
                F_RDO_Main.GroupBox_ALK.Text = "Achslastkollektive"
                F_RDO_Main.Label_ALK.Text = "Auswahl:"
                F_RDO_Main.GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"

                F_RDO_Main.Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
                F_RDO_Main.Label_TOF.Text = "Auswahl:"
                F_RDO_Main.GroupBox_VBel.Text = "Verkehrsbelastung"

                'RSO Parameter
                F_RDO_Main.GroupBox_ParaRDO_A.Text = "Parameter der RSO"
                F_RDO_Main.GroupBox_ND.Text = "Nutzungsdauer"
                F_RDO_Main.Label_ND_Jahre.Text = "[Jahre]"

                'Probabilistische Berechnung
                F_RDO_Main.Prob_GroupBox_maxAusW.Enabled = True
                F_RDO_Main.Prob_GroupBox_maxAusW.Text = "max. zul. Ausfallwahrscheinlichkeit"
                F_RDO_Main.Prob_Label_maxAusW.Text = "max. zul. Ausf.-Wahr.:"
                ' Only this branch writes the caption of Label_JdVerkF and makes it and
                ' TextBox_JdVerkF visible; the English branch does not touch these two controls,
                ' so there they keep their state after the reset.
                F_RDO_Main.Label_JdVerkF.Text = "Jahr der Substanzbewertung:"
                F_RDO_Main.Label_JdVerkF.Visible = True
                F_RDO_Main.TextBox_JdVerkF.Visible = True

                F_RDO_Main.Prob_GroupBox_ErgProb.Text = "Ergebnis der Prognoserechnung"
                F_RDO_Main.Prob_DataGrid_Erg.Columns(0).HeaderText = "Nutzungsjahr"
                F_RDO_Main.Prob_DataGrid_Erg.Columns(1).HeaderText = "Ausfallwahrscheinlichkeit"


                F_RDO_Main.Prob_Label_AusfW.Text = "Ausfallwahrscheinlichkeit"
                F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisX.Title = "Nutzungszeitraum [Jahre]"
                F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisY.Title = "Ausfallwahrscheinlichkeit [%]"

                ' Setting RowCount to 5 makes the summary grid hold exactly rows 0 to 4 before
                ' they are filled. Each row then gets a description in column 0 that is made
                ' read-only and grey, while column 1 receives a placeholder text for the value.
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.RowCount = 5
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(0).Value = "Nutzungsdauer (ND):"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(1).Value = "-"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(0).Value = "Ausfallw. nach ND:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                ' In this branch column 1 holds unit hints: "[%]" for the failure probability
                ' after the service life and "[Jahre]" for the years until the maximum. The
                ' English branch puts "-" in all five rows instead.
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(1).Value = "[%]"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(0).Value = "ND bis max. Ausfallw.:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = "[Jahre]"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(0).Value = "Häufigkeitsverteilung Temp.:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(1).Value = "-"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(0).Value = "Häufigkeitsverteilung ALK:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(1).Value = "-"

                ' Each of the three selection grids below (stiffness, fatigue function, layer
                ' thickness) gets headers by index. The first two use columns 0 to 4, and the
                ' layer-thickness grid uses only columns 0 to 2.
                F_RDO_Main.Prob_GroupBox_AusDSteif.Text = "Auswahl Diskretisierung der Steifigkeiten"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(0).HeaderText = "S.-Nr."
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(1).HeaderText = "Mat.-Zuord."
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(2).HeaderText = "Kennung"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(3).HeaderText = "Klasse"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(4).HeaderText = "Kl.-Wahr."

                F_RDO_Main.Prob_GroupBox_AusDErm.Text = "Auswahl Diskretisierung der Ermüdungsfunktion"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(0).HeaderText = "S.-Nr."
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(1).HeaderText = "Mat.-Zuord."
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(2).HeaderText = "Kennung"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(3).HeaderText = "Klasse"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(4).HeaderText = "Kl.-Wahr."

                F_RDO_Main.Prob_GroupBoxAusDSDicke.Text = "Auswahl Diskretisierung der Schichtdicken"
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Columns(0).HeaderText = "Schicht.-Bez."
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Columns(1).HeaderText = "Klasse"
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Columns(2).HeaderText = "Kl.-Wahr."


                ' The single-result chart is addressed through ChartAreas(0), so the chart must
                ' have at least one chart area from the form design; the same holds for
                ' Prob_Chart_Erg above.
                F_RDO_Main.Prob_Label_ErmStatus.Text = "Ermüdungsstatus"
                F_RDO_Main.Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Title = "Nutzungszeitraum [Jahre]"
                F_RDO_Main.Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Title = "Ermüdungsstatus [%]"
                F_RDO_Main.Prob_Button_EinzAW_aktualisieren.Text = "aktualisieren"
                F_RDO_Main.Prob_Label_IDKAufbau.Text = "ID K.-Aufbau"

            ' Sets the same controls, column indices and chart titles as case 1 with English
            ' texts, so a control added to one branch has to be added to the other to keep both
            ' languages complete.
            Case 2


                'Hauptmaske einstellen
                F_RDO_Main.Text = "ADtoPave - RSO Asphalt"
                F_RDO_Main.PicBox_Modul.Image = Prog_Modul_Pic(8, 2)

                'Main
                F_RDO_Main.Main_label_Proj_akt.Text = "RDO project file:"
                F_RDO_Main.Main_label_MDB.Text = "Material database:"

                'Menü-Main
                F_RDO_Main.DateiToolStripMenuItem.Text = "File"
                F_RDO_Main.NeuToolStripMenuItem.Text = "New"
                F_RDO_Main.ÖffnenToolStripMenuItem.Text = "Open"
                F_RDO_Main.SpeichernToolStripMenuItem.Text = "Save"
                F_RDO_Main.SpeichernUnterToolStripMenuItem.Text = "Save as"
                F_RDO_Main.BerechnungToolStripMenuItem.Text = "Calculation"
                F_RDO_Main.BerechnungDurchführenToolStripMenuItem.Text = "Execute calculation"
                F_RDO_Main.ApassungSchichtdickeATSToolStripMenuItem.Text = "Adjustment of asphalt layer thickness"
                ' As in the German branch, the ATS layer-thickness adjustment menu entry is
                ' disabled regardless of project state. Here the Variantenvergleich caption is
                ' written a few lines later, after the report menu texts.
                F_RDO_Main.ApassungSchichtdickeATSToolStripMenuItem.Enabled = False
                F_RDO_Main.BerechnungsparameterToolStripMenuItem.Text = "Calculation parameters"
                F_RDO_Main.AusgabeToolStripMenuItem.Text = "Report"
                F_RDO_Main.BerichtDruckenToolStripMenuItem.Text = "Print report"
                F_RDO_Main.VariantenvergleichToolStripMenuItem.Text = "Comparision of design variants"

                'Nutzermodus
                F_RDO_Main.Main_label_BMod.Text = "User mode:"

                ' Same user-mode check as in the German branch: 1 and 2 set text and picture, and
                ' any other value leaves both unchanged.
                If Prog_Nutzer_Mod = 1 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Standard User"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Expert"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                'Hauptmaske und Modul RSO
                F_RDO_Main.Button1.Text = "Construction design"
                F_RDO_Main.Button2.Text = "Probabilistic parameters"
                F_RDO_Main.Button3.Text = "Response points"
                F_RDO_Main.Button4.Text = "Prediction parameters"
                F_RDO_Main.Button5.Text = "RSO results"
                F_RDO_Main.Button6.Text = "RSO single results"


                'Konstruktionsaufbau
                F_RDO_Main.GroupBox_KAufbau.Text = "Construction design"
                F_RDO_Main.Label_Dicke_OBB.Text = "Min. thickness of frost-resistant structure:"
                F_RDO_Main.Button_MDicke_RStO.Text = "Min.-thickness according to RStO"
                F_RDO_Main.Button_KAufbau_Bearbeiten.Text = "Edit construction design"
                ' Same column indices as DataGrid_KAufbau in the German branch, so both languages
                ' need the same four-column grid.
                F_RDO_Main.DataGrid_KAufbau.Columns(0).HeaderText = "Layer.-Nr."
                F_RDO_Main.DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-assign."
                F_RDO_Main.DataGrid_KAufbau.Columns(2).HeaderText = "Type"
                F_RDO_Main.DataGrid_KAufbau.Columns(3).HeaderText = "Thick. [mm]"
                F_RDO_Main.DataGrid_Schichtenverbund.Columns(0).HeaderText = "Layer bond"
                F_RDO_Main.GroupBox_Vorschau.Text = "Preview"

                'Probabilistikparameter
                'Materialeigenschaften
                F_RDO_Main.Prob_GroupBox_DiskrMat.Text = "Discretization of material properties"
                ' Ten columns, indices 0 to 9, matching the German branch one to one.
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(0).HeaderText = "L.-Nr."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(1).HeaderText = "Mat.-assign."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(2).HeaderText = "Type"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(3).HeaderText = "Thick [mm]"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(4).HeaderText = "S. Thick [mm]"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(5).HeaderText = "P.ratio"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(6).HeaderText = "Bond.-Fac."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(7).HeaderText = "Discr."
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(8).HeaderText = "Parameter"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Columns(9).HeaderText = "Preview"

                'Schichtdicken
                F_RDO_Main.Prob_GroupBox_DiskrSDicke.Text = "Discretization of layer thicknesses"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(0).HeaderText = "Layer name"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(1).HeaderText = "Min.-Thick. [mm]"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(2).HeaderText = "Average v. [mm]"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(3).HeaderText = "Stand.-dev."
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(4).HeaderText = "Discr."
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(5).HeaderText = "Parameter"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Columns(6).HeaderText = "Preview"

                'Nachweispunkte
                F_RDO_Main.Button_NP_bearbeiten.Text = "Edit response points"
                ' Nine headers, indices 0 to 8, in the same order as the German branch.
                F_RDO_Main.DataGrid_NP.Columns(0).HeaderText = "RP-Nr."
                F_RDO_Main.DataGrid_NP.Columns(1).HeaderText = "Layer.-Nr."
                F_RDO_Main.DataGrid_NP.Columns(2).HeaderText = "Mat.-assign."
                F_RDO_Main.DataGrid_NP.Columns(3).HeaderText = "Type"
                F_RDO_Main.DataGrid_NP.Columns(4).HeaderText = "Cal.-Layer"
                F_RDO_Main.DataGrid_NP.Columns(5).HeaderText = "x-Koord."
                F_RDO_Main.DataGrid_NP.Columns(6).HeaderText = "y-Koord."
                F_RDO_Main.DataGrid_NP.Columns(7).HeaderText = "z-Koord."
                F_RDO_Main.DataGrid_NP.Columns(8).HeaderText = "Proof"
                F_RDO_Main.Label_NP_Sub_ADS_ABS.Text = "Option for selection of response points:"
                F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Text = "Sublayers for surface and binder layer"

                'Belastung: Achslastkollektiv und Oberflächentemperaturen
                F_RDO_Main.GroupBox_ALK.Text = "Distribution of axle load classes"
                F_RDO_Main.Label_ALK.Text = "Selection:"
                F_RDO_Main.GroupBox_TOF.Text = "Distribution of temperature gradients"

                F_RDO_Main.Label_Auswahl_TOF.Text = "Temperature gradients according to:"
                F_RDO_Main.Label_TOF.Text = "Selection:"
                F_RDO_Main.GroupBox_VBel.Text = "Traffic loads"

                'RSO Parameter
                F_RDO_Main.GroupBox_ParaRDO_A.Text = "Parameters of RSO"
                F_RDO_Main.GroupBox_ND.Text = "Life cycle"
                F_RDO_Main.Label_ND_Jahre.Text = "[years]"
                ' As in the German branch, the group for the maximum allowed probability is
                ' enabled. Here the fields for the assessment year are not handled.
                F_RDO_Main.Prob_GroupBox_maxAusW.Enabled = True
                F_RDO_Main.Prob_GroupBox_maxAusW.Text = "max. allow. probability of default"
                F_RDO_Main.Prob_Label_maxAusW.Text = "max. allow. prob.:"

                F_RDO_Main.Prob_GroupBox_ErgProb.Text = "Results of forecast"
                F_RDO_Main.Prob_DataGrid_Erg.Columns(0).HeaderText = "Year of use"
                F_RDO_Main.Prob_DataGrid_Erg.Columns(1).HeaderText = "Probability of default"

                F_RDO_Main.Prob_Label_AusfW.Text = "Probability of default"
                F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisX.Title = "Life cycle [Years]"
                F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisY.Title = "Probability of default [%]"

                ' Builds the same five-row summary grid as the German branch: read-only grey
                ' descriptions in column 0 and the placeholder "-" in column 1 of every row.
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.RowCount = 5
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(0).Value = "Life Cycle (LC):"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(1).Value = "-"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(0).Value = "Prob.o.Def. after LC:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(1).Value = "-"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(0).Value = "LC to max. Prob.o.Def.:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = "-"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(0).Value = "Distribution of TG:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(1).Value = "-"

                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(0).Value = "Distribution of ALC:"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(0).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(1).Value = "-"

                ' Same three selection grids and column indices as the German branch: columns 0 to
                ' 4 for stiffness and fatigue, columns 0 to 2 for layer thickness.
                F_RDO_Main.Prob_GroupBox_AusDSteif.Text = "Selection Discretization of stiffnesses"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(0).HeaderText = "L.-Nr."
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(1).HeaderText = "Mat.-assign."
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(2).HeaderText = "Type"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(3).HeaderText = "class"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Columns(4).HeaderText = "Cl.-prob."

                F_RDO_Main.Prob_GroupBox_AusDErm.Text = "Selection Discretization of fatigue function"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(0).HeaderText = "L.-Nr."
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(1).HeaderText = "Mat.-assign."
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(2).HeaderText = "Type"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(3).HeaderText = "class"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Columns(4).HeaderText = "Cl.-prob."

                F_RDO_Main.Prob_GroupBoxAusDSDicke.Text = "Selection Discretization of Layer thicknesses"
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Columns(0).HeaderText = "Layer name"
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Columns(1).HeaderText = "class"
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Columns(2).HeaderText = "Cl.-prob."

                F_RDO_Main.Prob_Label_ErmStatus.Text = "Fatigue state"
                F_RDO_Main.Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Title = "Life cycle [Yeras]"
                F_RDO_Main.Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Title = "Fatigue state [%]"
                F_RDO_Main.Prob_Button_EinzAW_aktualisieren.Text = "refresh"
                F_RDO_Main.Prob_Label_IDKAufbau.Text = "ID C.-Design"

        End Select

        'Axiale Druckkraft
        F_RDO_Main.Label_F_ASP1.Text = "---"
        F_RDO_Main.Label_F_ASP2.Text = ""
        F_RDO_Main.Label_Shiftfaktor.Text = "AF :"
        F_RDO_Main.TextBox_Shiftfaktor.Text = "1500"
        F_RDO_Main.TextBox_Shiftfaktor.Enabled = True
        F_RDO_Main.Button_F_ASP.Enabled = False
        F_RDO_Main.Button_Shiftfaktor.Enabled = True
        F_RDO_Main.TextBox_F_ASP.Enabled = False
        F_RDO_Main.TextBox_F_ASP.Text = "1"

        ' The SoB, HGT and Boden factors follow one pattern: both labels, the text box and the
        ' button are disabled, and the box holds 1. Together with ASP this leaves the shift factor
        ' as the only factor that can be edited from these controls after start.
        F_RDO_Main.Label_F_SoB1.Enabled = False
        F_RDO_Main.Label_F_SoB2.Enabled = False
        F_RDO_Main.TextBox_F_SoB.Text = "1"
        F_RDO_Main.TextBox_F_SoB.Enabled = False
        F_RDO_Main.Button_F_SoB.Enabled = False

        F_RDO_Main.Label_F_HGT1.Enabled = False
        F_RDO_Main.Label_F_HGT2.Enabled = False
        F_RDO_Main.TextBox_F_HGT.Text = "1"
        F_RDO_Main.TextBox_F_HGT.Enabled = False
        F_RDO_Main.Button_F_HGT.Enabled = False

        F_RDO_Main.Label_F_Boden1.Enabled = False
        F_RDO_Main.Label_F_Boden2.Enabled = False
        F_RDO_Main.TextBox_F_Boden.Text = "1"
        F_RDO_Main.TextBox_F_Boden.Enabled = False
        F_RDO_Main.Button_F_Boden.Enabled = False

        'Sichtbarkeit für Parameter zur Nutzung der Option "Subschichten für ADS+ABS"
        F_RDO_Main.Label_NP_Sub_ADS_ABS.Visible = True
        F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Visible = True

        If Prog_Nutzer_Mod = 1 Then
            F_RDO_Main.Label_NP_Sub_ADS_ABS.Enabled = False
            F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Enabled = False
        End If

        If Prog_Nutzer_Mod = 2 Then
            F_RDO_Main.Label_NP_Sub_ADS_ABS.Enabled = True
            F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Enabled = True
        End If

        ' Clearing happens after the captions and defaults but before the distributions are loaded
        ' and the combos are refilled, so the lists filled below are not affected by this call.
        If temp_index = 0 Then
            RSO_A_GUI_loeschen()
        End If

        'Einlesen ALK
        AD_KuV.AD_KuV_main.KuV_Verteilung_ALK_einlesen()
        ' H_ALK(0, 0, 0) holds the entry count and H_ALK(i, 0, 0) holds entry i. For example, a
        ' count of 3 adds H_ALK(1, 0, 0), H_ALK(2, 0, 0) and H_ALK(3, 0, 0) in that order, so
        ' combo index 0 matches array entry 1. A count of 0 or less skips the loop and leaves the
        ' combo empty.
        Dim anz_ALK As Integer = H_ALK(0, 0, 0)

        'Datagrid ALK
        F_RDO_Main.Combo_H_ALK.Items.Clear()

        For i = 1 To anz_ALK
            F_RDO_Main.Combo_H_ALK.Items.Add(H_ALK(i, 0, 0))
        Next

        ' The temperature distributions are read here, but this sub does not fill Combo_H_TOF;
        ' that combo is only deselected and emptied below.
        AD_KuV.AD_KuV_main.KuV_Verteilung_TOF_einlesen()

        'Auswahl ncT
        F_RDO_Main.Combo_ncT_RDO.Items.Clear()
        F_RDO_Main.Combo_ncT_RDO.Items.Add("RDO Asphalt 09")
        F_RDO_Main.Combo_ncT_RDO.Items.Add("RDO (ncT's)")

        'Datagrid TOF
        F_RDO_Main.Combo_H_TOF.SelectedIndex = -1
        F_RDO_Main.Combo_H_TOF.Items.Clear()

        'Panels Ansicht_0 setzen
        Prog_RDO_Panel_Ansicht(2) = 0
        Prog_RDO_Panel_Ansicht(1) = 0

        RSO_A_GUI_Ansicht(1)

        ' ShowDialog opens the form modally and returns only when the form is closed, so for
        ' temp_index = 0 this sub ends after the user leaves the form. For other values the form
        ' is not shown here.
        If temp_index = 0 Then
            F_RDO_Main.ShowDialog()
        End If


    End Sub


End Module
