' Shows axle-load class distributions and surface-temperature (TOF) frequency distributions as
' charts and tables, and finds a KIST zone from Gauß-Krüger coordinates typed by the user. Loading
' the form sets the language, reads all distributions through AD_KuV_main, fills the ALK combo box
' from H_ALK and shows the ALK panel. Selections cascade through SelectedIndexChanged handlers:
' the source combo rebuilds the TOF list from H_T_RDO or H_T_ncT, the TOF list redraws chart and
' grid, and the ncT picker fills the grid. Edit, add, delete and copy go through AD_KuV_bearbeiten
' and then refresh by re-triggering these handlers. KuV_Abfrage marks unsaved changes and is
' checked when the form is left through the back picture box.
Imports AD_0
Imports AD_Grafik

''' <summary>
''' Reads and writes module-level state from Mod_0 (language index, user mode, pictures, project
''' name, prompt answer) and Mod_2 (panel history, change flag), so what the form shows depends on
''' values set before it opens.
''' </summary>
Public Class F_KuV_main_
    ''' <summary>
    ''' One ToolTip instance is shared by every MouseHover handler below, each passing its own text
    ''' and target control to Show.
    ''' </summary>
    Dim tt As New System.Windows.Forms.ToolTip
    ''' Formular F_KuV_Main:
    ''' Hauptformular des Fomulares Klima und Verkehr

    Private Sub F_KuV_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ''' Initialisierungsprozedur beim Laden des Formulares ''' 
        'UI Sprache (SPN_index): 1 = Deutsch; 2 = Englisch
        '---------------------------------------------------------------------------------------------------
        'Squenzinitialisierung 
        '----------------------------------------------------------------------------------------------------
        ' Neue Instanzen

        Dim KuV_KIST_Karte As New AD_KuV.F_KuV_KIST_Karte_

        '----------------------------------------------------------------------------------------------------
        'Laden der Bitmaps
        PicBox_Modul.Image = Mod_0.Prog_Modul_Pic(4, 2)
        Main_txt_Proj_akt.Text = Mod_0.Prog_Projekt_Name

        ' A KIST map form is created here only to borrow the image of its picture box for the
        ' thumbnail; this method never shows it, and PictureBox1_Click opens its own instance when
        ' the thumbnail is clicked.
        PicBox_KIST.Image = KuV_KIST_Karte.PicBox_KIST.Image
        '----------------------------------------------------------------------------------------------------
        ' Sprache einstellen
        '--------------------------------------------------------------------------------------------------------
        Select Case Mod_0.Prog_SPN_index
            ' Prog_SPN_index selects the UI language: 1 sets German texts and 2 English; any other
            ' value leaves the designer texts in place, as there is no Case Else.
            Case 1 'Deutsch
                Me.Text = "Klima und Verkehr - Häufigkeitsverteilungen"
                DateiToolStripMenuItem.Text = "Datei"
                VerteilungenSpeichernToolStripMenuItem.Text = "Verteilungen speichern"
                Button1.Text = "Achslastkollektive"
                Button2.Text = "TOF Verteilungen"
                Button3.Text = "KIST-Zonen-Karte"
                label_Proj.Text = "Projektdatei:"

                ' The user mode chooses the role label and its picture from row 0 of
                ' Prog_Modul_Pic: mode 1 uses column 1 and mode 2 column 2; any other mode leaves
                ' both unchanged.
                If Mod_0.Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standardanwender"
                    Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 1)
                End If
                If Mod_0.Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Experte"
                    Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 2)
                End If

                Label_HVert.Text = "Achslastkollektive"
                Label_AuswALK.Text = "Auswahl:"
                Label_HVert_Dia_ALK.Text = "Häufigkeitsverteilung:"
                ' Tab page 0 holds the chart and tab page 1 the table, so these indices must
                ' follow the designer order of TabControl_ALK.
                TabControl_ALK.TabPages(0).Text = "Diagramm"
                TabControl_ALK.TabPages(1).Text = "Tabelle"
                KuV_Chart_H_ALK.ChartAreas(0).AxisX.Title = "Achslastklasse [-]"
                KuV_Chart_H_ALK.ChartAreas(0).AxisY.Title = "Häufigkeit [%]"
                ' Columns 0 to 2 follow the order in which KuV_ALK_aktualisieren writes its cells:
                ' class number, axle load, frequency in percent.
                KuV_DataGrid_H_ALK.Columns(0).HeaderText = "ALK"
                KuV_DataGrid_H_ALK.Columns(1).HeaderText = "Achslast [t]"
                KuV_DataGrid_H_ALK.Columns(2).HeaderText = "Einzelhäufigkeit [%]"
                Label_HTOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen (TOF)"
                Label_RDO_ncT.Text = "Temperaturgradiente nach:"
                Label_AuswahlTOF.Text = "Auswahl:"
                Label_HTOF_Dia.Text = "Häufigkeitsverteilung:"
                TabControl_TOF.TabPages(0).Text = "Diagramm"
                TabControl_TOF.TabPages(1).Text = "Tabelle"
                Label_Auswahl_ncT.Text = "Auswahl ncT:"
                Label_Datagrid_H_TOF.Text = "Einzelhäufigkeiten:"
                ' Only columns 1 and 2 get a header here; column 0 carries the row numbers that
                ' the TOF handlers write on a grey background.
                KuV_DataGrid_H_TOF.Columns(1).HeaderText = "TOF [°C]"
                KuV_DataGrid_H_TOF.Columns(2).HeaderText = "Einzelhäufigkeit [%]"
                KuV_Chart_H_TOF.ChartAreas(0).AxisX.Title = "TOF [°C]"
                KuV_Chart_H_TOF.ChartAreas(0).AxisY.Title = "Häufigkeit [%]"

                Label_KIST.Text = "KIST-Zonen-Karte Deutschland"
            ' The English branch sets the same controls as the German one, so a control given a
            ' text in one branch needs it in the other as well.
            Case 2 'Englisch
                Me.Text = "Climate and Traffic - Frequency distributions"
                DateiToolStripMenuItem.Text = "File"
                VerteilungenSpeichernToolStripMenuItem.Text = "Save distribution"

                Button1.Text = "Axle load distributions"
                Button2.Text = "SFT distributions"
                Button3.Text = "KIST-Zone-Map"
                label_Proj.Text = "Project file:"
                If Mod_0.Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standard User"
                    Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 1)
                End If
                If Mod_0.Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Expert"
                    Main_PicBox_BMod.Image = Mod_0.Prog_Modul_Pic(0, 2)
                End If
                Label_HVert.Text = "Axle load distributions"
                Label_AuswALK.Text = "Selection:"
                Label_HVert_Dia_ALK.Text = "Frequency distribution:"
                TabControl_ALK.TabPages(0).Text = "Chart"
                TabControl_ALK.TabPages(1).Text = "Table"
                KuV_Chart_H_ALK.ChartAreas(0).AxisX.Title = "Axle load class [-]"
                KuV_Chart_H_ALK.ChartAreas(0).AxisY.Title = "Frequency [%]"
                KuV_DataGrid_H_ALK.Columns(0).HeaderText = "ALC"
                KuV_DataGrid_H_ALK.Columns(1).HeaderText = "Axle load [t]"
                KuV_DataGrid_H_ALK.Columns(2).HeaderText = "Frequency [%]"
                Label_HTOF.Text = "Frequency distributions of surface temperatures (SFT)"
                Label_RDO_ncT.Text = "Temp. gradient accord. to:"
                Label_AuswahlTOF.Text = "Selection:"
                Label_HTOF_Dia.Text = "Frequency distribution:"
                TabControl_TOF.TabPages(0).Text = "Chart"
                TabControl_TOF.TabPages(1).Text = "Table"
                Label_Auswahl_ncT.Text = "Select ncT:"
                Label_Datagrid_H_TOF.Text = "Frequencies:"
                KuV_DataGrid_H_TOF.Columns(1).HeaderText = "SFT [°C]"
                KuV_DataGrid_H_TOF.Columns(2).HeaderText = "Frequency [%]"
                KuV_Chart_H_TOF.ChartAreas(0).AxisX.Title = "Surface temperature (SFT) [°C]"
                KuV_Chart_H_TOF.ChartAreas(0).AxisY.Title = "Frequency [%]"

                Label_KIST.Text = "KIST-Zone-Map Germany"
        End Select
        '--------------------------------------------------------------------------------------------------------
        'Panels ausblenden
        '---------------------------------------------------------------------------------------
        Panel_ALK.Visible = False
        ' All three panels start hidden so that KuV_GUI_Ansicht can show exactly one of them and
        ' mark its button.
        Panel_TOF.Visible = False
        Panel_KIST.Visible = False
        'Letzte Ansicht initialisieren
        Mod_2.KuV_Panel_Ansicht(2) = 0
        ' Both history slots are zeroed before the first KuV_GUI_Ansicht call; a previous value of
        ' 0 matches no Case in its hide step, so no panel is hidden and no button colour reset.
        Mod_2.KuV_Panel_Ansicht(1) = 0
        'Bildschirm einrichten
        KuV_GUI_Ansicht(1) 'Ansicht ALK Panel anzeigen
        'Verteilungen einlesen
        KuV_Verteilungen_laden()
        ' The distributions are read before the combo is filled, since argument 1 makes
        ' KuV_Form_fuellen rebuild the ALK list from H_ALK; no entry is selected afterwards, so
        ' chart and grid stay empty until the user picks one.
        KuV_Form_fuellen(1, 1)
        ' The change flag is cleared last, so the form opens with nothing pending for
        ' KuV_Aenderungsabfrage to offer for saving.
        Mod_2.KuV_Abfrage = 0
    End Sub
    ''' <summary>
    ''' Switches the visible panel: slot 2 of Mod_2.KuV_Panel_Ansicht holds the panel now shown and
    ''' slot 1 the one before it, with 1 = ALK, 2 = TOF, 3 = KIST map. The old panel is hidden and
    ''' its button set back to Gainsboro, then the new panel is shown with a LightGreen button.
    ''' Example: with slots (0, 1), calling with 2 gives (1, 2), hides Panel_ALK and shows
    ''' Panel_TOF. A number outside 1 to 3 hides the old panel and shows nothing.
    ''' </summary>
    Public Sub KuV_GUI_Ansicht(temp_Panael_neu As Integer)
        ''' Prozedur zur Steuerung der Ansicht
        'Letzten Panel merken
        Mod_2.KuV_Panel_Ansicht(1) = Mod_2.KuV_Panel_Ansicht(2)
        ' The current number moves into slot 1 before slot 2 takes the new one; swapping these two
        ' assignments would lose the panel that has to be hidden.
        Mod_2.KuV_Panel_Ansicht(2) = temp_Panael_neu

        'alten Panel einfahren
        Select Case Mod_2.KuV_Panel_Ansicht(1)
            Case 1
                Panel_ALK.Visible = False
                Button1.BackColor = Color.Gainsboro
            Case 2
                Panel_TOF.Visible = False
                Button2.BackColor = Color.Gainsboro
            Case 3
                Panel_KIST.Visible = False
                Button3.BackColor = Color.Gainsboro
        End Select

        'Neue Ansicht anzeigen
        Select Case Mod_2.KuV_Panel_Ansicht(2)
            Case 1
                Panel_ALK.Visible = True
                Button1.BackColor = Color.LightGreen
            Case 2
                Panel_TOF.Visible = True
                Button2.BackColor = Color.LightGreen
            Case 3
                Panel_KIST.Visible = True
                Button3.BackColor = Color.LightGreen
        End Select

    End Sub
    ''' <summary>
    ''' Language 2 gives the English hint; index 1 and every other index get the German text through
    ''' Case Else.
    ''' </summary>
    Private Sub PicBox_Back_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("zurück zur Modulauswahl", Me.PicBox_Back)
            Case 2
                tt.Show("bach to modul selection", Me.PicBox_Back)
            Case Else
                tt.Show("zurück zur Modulauswahl", Me.PicBox_Back)
        End Select
    End Sub
    ''' <summary>
    ''' Same language pattern as the back hint: an unknown index falls back to German.
    ''' </summary>
    Private Sub PicBox_KuVSave_Mover(sender As Object, e As EventArgs) Handles PicBox_KuVSave.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Verteilungen speichern", Me.PicBox_KuVSave)
            Case 2
                tt.Show("Save distributions", Me.PicBox_KuVSave)
            Case Else
                tt.Show("Verteilungen speichern", Me.PicBox_KuVSave)
        End Select
    End Sub

    ''' <summary>
    ''' The four ALK tool hints name the ALK in their text, while the TOF tool hints further down
    ''' use plain verbs.
    ''' </summary>
    Private Sub PicBox_ALKEdit_Mover(sender As Object, e As EventArgs) Handles PicBox_ALKEdit.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("ALK bearbeiten", Me.PicBox_ALKEdit)
            Case 2
                tt.Show("Edit ALC", Me.PicBox_ALKEdit)
            Case Else
                tt.Show("ALK bearbeiten", Me.PicBox_ALKEdit)
        End Select
    End Sub
    Private Sub PicBox_ALKNew_Mover(sender As Object, e As EventArgs) Handles PicBox_ALKNew.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("ALK hinzufügen", Me.PicBox_ALKNew)
            Case 2
                tt.Show("Add ALC", Me.PicBox_ALKNew)
            Case Else
                tt.Show("ALK hinzufügen", Me.PicBox_ALKNew)
        End Select
    End Sub
    Private Sub PicBox_ALKDelete_Mover(sender As Object, e As EventArgs) Handles PicBox_ALKDelete.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("ALK löschen", Me.PicBox_ALKDelete)
            Case 2
                tt.Show("Delete ALC", Me.PicBox_ALKDelete)
            Case Else
                tt.Show("ALK löschen", Me.PicBox_ALKDelete)
        End Select
    End Sub
    Private Sub PicBox_ALKCopy_Mover(sender As Object, e As EventArgs) Handles PicBox_ALKCopy.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("ALK kopieren", Me.PicBox_ALKCopy)
            Case 2
                tt.Show("Copy ALC", Me.PicBox_ALKCopy)
            Case Else
                tt.Show("ALK kopieren", Me.PicBox_ALKCopy)
        End Select
    End Sub

    Private Sub PicBox_TOFEdit_Mover(sender As Object, e As EventArgs) Handles PicBox_TOFEdit.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("beabeiten", Me.PicBox_TOFEdit)
            Case 2
                tt.Show("Edit", Me.PicBox_TOFEdit)
            Case Else
                tt.Show("beabeiten", Me.PicBox_TOFEdit)
        End Select
    End Sub
    Private Sub PicBox_TOFnew_Mover(sender As Object, e As EventArgs) Handles PicBox_TOFNew.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("hinzufügen", Me.PicBox_TOFNew)
            Case 2
                tt.Show("Add", Me.PicBox_TOFNew)
            Case Else
                tt.Show("hinzufügen", Me.PicBox_TOFNew)
        End Select
    End Sub
    Private Sub PicBox_TOFDelete_Mover(sender As Object, e As EventArgs) Handles PicBox_TOFDelete.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("löschen", Me.PicBox_TOFDelete)
            Case 2
                tt.Show("Delete", Me.PicBox_TOFDelete)
            Case Else
                tt.Show("löschen", Me.PicBox_TOFDelete)
        End Select
    End Sub
    Private Sub PicBox_TOFCopy_Mover(sender As Object, e As EventArgs) Handles PicBox_TOFCopy.MouseHover
        ''' Picturebox - Mouseover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("kopieren", Me.PicBox_TOFCopy)
            Case 2
                tt.Show("Copy", Me.PicBox_TOFCopy)
            Case Else
                tt.Show("kopieren", Me.PicBox_TOFCopy)
        End Select
    End Sub

    ''' <summary>
    ''' Writes both distribution sets through AD_KuV_main, axle loads first and then temperature
    ''' distributions; the same pair of calls backs the save picture box and the save prompt on
    ''' leaving.
    ''' </summary>
    Private Sub VerteilungenSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerteilungenSpeichernToolStripMenuItem.Click
        ''' MenuStrip - verteilungen Speichern
        AD_KuV_main.KuV_Verteilung_ALK_speichern()
        AD_KuV_main.KuV_Verteilung_TOF_speichern()
    End Sub

    ''' <summary>
    ''' Hands the temperature-gradient parameters to AD_KuV_bearbeiten; nothing on this form is
    ''' redrawn afterwards.
    ''' </summary>
    Private Sub ParameterFürTemperaturgradienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParameterFürTemperaturgradienteToolStripMenuItem.Click
        ''' MenuStrip - Optionen - Parameter für Temperaturgradient
        AD_KuV_bearbeiten.KuV_TOF_TG()
    End Sub

    ''' <summary>
    ''' Each of the three buttons shows one panel by its number in KuV_GUI_Ansicht: 1 ALK, 2 TOF, 3
    ''' KIST map.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ''' Button - KuV_GUI_Ansicht(1)
        KuV_GUI_Ansicht(1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ''' Button - KuV_GUI_Ansicht(2)
        KuV_GUI_Ansicht(2)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ''' Button - KuV_GUI_Ansicht(3)
        KuV_GUI_Ansicht(3)
    End Sub

    ''' <summary>
    ''' KuV_Aenderungsabfrage runs first so pending changes can be offered for saving; Me.Close
    ''' follows in every case, as the prompt returns nothing to this handler.
    ''' </summary>
    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click
        ''' KlickEvent PicBox_Back. Soll wieder zum Hauptmenü führen
        KuV_Aenderungsabfrage()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Same two save calls as the menu entry, so both controls write the ALK and the TOF
    ''' distributions together.
    ''' </summary>
    Private Sub PicBox_KuVSave_Click(sender As Object, e As EventArgs) Handles PicBox_KuVSave.Click
        ''' KlickEvent PicBox_KuVSave. Soll zum Schreiben der Verteilungsdateien führen
        AD_KuV_main.KuV_Verteilung_ALK_speichern()
        AD_KuV_main.KuV_Verteilung_TOF_speichern()
    End Sub

    '---------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------
    'ACHSLASTKLASSEN PANEL
    '---------------------------------------------------------------------------------------------------

    Private Sub PicBox_ALKEdit_Click(sender As Object, e As EventArgs) Handles PicBox_ALKEdit.Click
        ''' Name:   PicBox_ALKEdit_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klickereignis der Picturebox. 
        ''' Löst Eigenschaftenbearbeitungsform aus
        Dim temp_Verteilung_Bez As String
        Dim temp_Status As Integer
        ' Without a selected entry there is nothing to edit and the click does nothing. The
        ' selected name goes to KuV_ALK_bearbeiten, which reports through temp_Status; only 0
        ' counts as success and redraws chart and grid for that name from H_ALK.
        If KuV_Combo_ALK.SelectedIndex >= 0 Then
            temp_Verteilung_Bez = KuV_Combo_ALK.SelectedItem

            AD_KuV_bearbeiten.KuV_ALK_bearbeiten(temp_Verteilung_Bez, temp_Status)
            If temp_Status = 0 Then
                'Ausgewählte ALK aktualisieren
                KuV_ALK_aktualisieren(temp_Verteilung_Bez)
            End If
        End If
    End Sub

    Private Sub PicBox_ALKNew_Click(sender As Object, e As EventArgs) Handles PicBox_ALKNew.Click
        ''' Name:   PicBox_ALKNew_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klickereignis der Picturebox. 
        ''' Löst Eigenschaftenbearbeitungsform von Eigenschaftenform aus
        Dim temp_Status As Integer
        ' The name starts empty and is passed to KuV_ALK_hinzufuegen; on status 0 the combo is
        ' rebuilt from H_ALK and the value now in temp_Verteilung_Bez is selected, which raises
        ' SelectedIndexChanged and draws that distribution.
        Dim temp_Verteilung_Bez As String = ""
        AD_KuV_bearbeiten.KuV_ALK_hinzufuegen(temp_Verteilung_Bez, temp_Status)
        If temp_Status = 0 Then
            ' Werte ind en Combo koplett neu Einlesen
            KuV_Form_fuellen(1, 0)
            ' Aktuelle ALK als aktuelle einstellen
            KuV_Combo_ALK.SelectedItem = temp_Verteilung_Bez

        End If
    End Sub

    Private Sub PicBox_ALKDelete_Click(sender As Object, e As EventArgs) Handles PicBox_ALKDelete.Click
        ''' Name:   PicBox_ALKDelete_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klickereignis der Picturebox. 
        ''' Löst Eigenschaftenbearbeitungsform von Eigenschaftenform aus
        Dim temp_Verteilung_Bez As String
        Dim temp_status As Integer

        ' Delete needs a selection. On status 0 the list is rebuilt from H_ALK with nothing
        ' selected, so chart and grid are cleared by passing an empty name, which
        ' KuV_ALK_aktualisieren treats as not found.
        If KuV_Combo_ALK.SelectedIndex >= 0 Then
            temp_Verteilung_Bez = KuV_Combo_ALK.SelectedItem
            AD_KuV_bearbeiten.KuV_ALK_löschen(temp_Verteilung_Bez, temp_status)
            If temp_status = 0 Then
                'Neuladen der ofrm
                KuV_Form_fuellen(1, 0)
                KuV_ALK_aktualisieren("")
            End If
        End If
    End Sub

    Private Sub PicBox_ALKCopy_Click(sender As Object, e As EventArgs) Handles PicBox_ALKCopy.Click
        ''' Name:   PicBox_ALKCopy_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klicksprozedur auf die PicBox. Führt zum Kopieren der ausgewählten ALK
        Dim temp_Status As Integer
        Dim temp_ALK_Name As String
        ' On status 0 the combo is cleared and refilled, which drops the selection, so the entry
        ' named by temp_ALK_Name after the copy call is selected again and drawn.
        If KuV_Combo_ALK.SelectedIndex >= 0 Then
            'Variablen belegen
            temp_ALK_Name = KuV_Combo_ALK.SelectedItem
            AD_KuV_bearbeiten.KuV_ALK_kopieren(temp_ALK_Name, temp_Status)
            If temp_Status = 0 Then
                ' Werte ind en Combo koplett neu Einlesen
                KuV_Form_fuellen(1, 0)
                'kopierte ALK-Verteilung als aktuelle Verteilung einstellen
                KuV_Combo_ALK.SelectedItem = temp_ALK_Name

            End If
        End If

    End Sub

    '---------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------
    'TOF-VERTEILUNGEN PANEL
    '---------------------------------------------------------------------------------------------------

    Private Sub PicBox_TOFEdit_Click(sender As Object, e As EventArgs) Handles PicBox_TOFEdit.Click
        ''' Name:   PicBox_TOFEdit_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klickereignis der Picturebox. 
        ''' Löst Eigenschaftenbearbeitungsform aus
        'Verteilungsnamen abrufen
        Dim temp_Verteilung_Bez As String
        Dim temp_Status As Integer
        ' Only the ncT source, index 1 of KuV_Combo_RDO_ncT, can be edited; with index 0 or none
        ' the click does nothing.
        If KuV_Combo_RDO_ncT.SelectedIndex = 1 Then 'Nur bei ncT-Verteilungen besteht Bearbeitungsmöglichkeit
            'Variablen belegen
            temp_Verteilung_Bez = ""
            'über eigenschaftsform ändern
            If KuV_Combo_TOF.SelectedIndex <> -1 Then
                temp_Verteilung_Bez = KuV_Combo_TOF.SelectedItem
                AD_KuV_bearbeiten.KuV_TOF_bearbeiten(temp_Verteilung_Bez, temp_Status)
                ' On status 0 the source combo goes to -1 and back to 1: a ComboBox raises
                ' SelectedIndexChanged only when the index really changes, so this detour makes
                ' KuV_Combo_RDO_ncT_SelectedIndexChanged rebuild the TOF list from H_T_ncT.
                ' Selecting the name afterwards fires the TOF handler, which redraws the edited
                ' distribution.
                If temp_Status = 0 Then
                    'Aktuelle TOF-Verteilung aktualisieren
                    KuV_Combo_RDO_ncT.SelectedIndex = -1  'Combo RDOncT wieder auf Anfang stellen
                    KuV_Combo_RDO_ncT.SelectedIndex = 1
                    KuV_Combo_TOF.SelectedItem = temp_Verteilung_Bez
                End If
            End If
        End If
    End Sub

    Private Sub PicBox_TOFNew_Click(sender As Object, e As EventArgs) Handles PicBox_TOFNew.Click
        ''' Name:   PicBox_TOFNew_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klickereignis der Picturebox. 
        ''' Löst Eigenschaftenbearbeitungsform von Eigenschaftenform aus
        Dim temp_Verteilung_Bez As String
        Dim temp_status As Integer

        If KuV_Combo_RDO_ncT.SelectedIndex = 1 Then 'Nur bei ncT-Verteilungen besteht Bearbeitungsmöglichkeit
            temp_Verteilung_Bez = ""
            'Hinzufügen über eigenschaftsform ändern
            AD_KuV_bearbeiten.KuV_TOF_hinzufuegen(temp_Verteilung_Bez, temp_status)
            If temp_status = 0 Then
                ' The same -1 and 1 detour as in the edit handler rebuilds the TOF list, so the
                ' distribution named by temp_Verteilung_Bez after the call appears in it and can
                ' be selected.
                KuV_Combo_RDO_ncT.SelectedIndex = -1  'Combo RDOncT wieder auf Anfang stellen
                KuV_Combo_RDO_ncT.SelectedIndex = 1
                KuV_Combo_TOF.SelectedItem = temp_Verteilung_Bez
            End If
        End If
    End Sub

    Private Sub PicBox_TOFDelete_Click(sender As Object, e As EventArgs) Handles PicBox_TOFDelete.Click
        ''' Name:   PicBox_TOFDelete_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klickereignis der Picturebox. 
        ''' Löst Eigenschaftenbearbeitungsform von Eigenschaftenform aus
        Dim temp_Verteilung_Bez As String
        Dim temp_status As Integer
        If KuV_Combo_RDO_ncT.SelectedIndex = 1 Then 'Nur bei ncT-Verteilungen besteht Bearbeitungsmöglichkeit
            temp_Verteilung_Bez = ""

            'Verteilung löschen um über eigenschaftsform ändern
            If KuV_Combo_TOF.SelectedIndex <> -1 Then
                temp_Verteilung_Bez = KuV_Combo_TOF.SelectedItem
                AD_KuV_bearbeiten.KuV_TOF_loeschen(temp_Verteilung_Bez, temp_status)
                If temp_status = 0 Then
                    ' The rebuild sets the TOF selection to -1, which makes the TOF handler empty
                    ' chart and grid; the explicit -1 below keeps the list without a selection.
                    KuV_Combo_RDO_ncT.SelectedIndex = -1  'Combo RDOncT wieder auf Anfang stellen
                    KuV_Combo_RDO_ncT.SelectedIndex = 1
                    KuV_Combo_TOF.SelectedIndex = -1
                End If
            End If
        End If
    End Sub

    Private Sub PicBox_TOFCopy_Click(sender As Object, e As EventArgs) Handles PicBox_TOFCopy.Click
        ''' Name:   PicBox_TOFCopy_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klicksprozedur auf die PicBox. Führt zum Kopieren der ausgewählten TOF-Verteilung
        Dim temp_Status As Integer
        Dim temp_TOF_Name As String
        ' Copy follows the edit pattern: only for source 1 and a selected entry, and on status 0
        ' the list is rebuilt and the name left in temp_TOF_Name is selected and drawn.
        If KuV_Combo_RDO_ncT.SelectedIndex = 1 Then 'Nur bei ncT-Verteilungen besteht Bearbeitungsmöglichkeit
            If KuV_Combo_TOF.SelectedIndex <> -1 Then
                temp_TOF_Name = KuV_Combo_TOF.SelectedItem
                AD_KuV_bearbeiten.KuV_TOF_kopieren(temp_TOF_Name, temp_Status)
                If temp_Status = 0 Then
                    KuV_Combo_RDO_ncT.SelectedIndex = -1  'Combo RDOncT wieder auf Anfang stellen
                    KuV_Combo_RDO_ncT.SelectedIndex = 1
                    KuV_Combo_TOF.SelectedItem = temp_TOF_Name
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the ALK and then the TOF distributions through AD_KuV_main; the display methods of
    ''' this form read H_ALK, H_T_RDO and H_T_ncT, so this call comes before KuV_Form_fuellen in the
    ''' load sequence.
    ''' </summary>
    Public Sub KuV_Verteilungen_laden()
        ''' Name: KuV_Verteilungen_laden
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Unterprog. zum Einlesen der Verteilungen bei Ladeinit.
        'Einlesen der verteilungen
        AD_KuV_main.KuV_Verteilung_ALK_einlesen()
        AD_KuV_main.KuV_Verteilung_TOF_einlesen()
    End Sub
    ''' <summary>
    ''' With temp_ALK_index = 1 the ALK combo is cleared and refilled from H_ALK, whose element (0,
    ''' 0, 0) holds the number of distributions and (i, 0, 0) the name of distribution i. Example:
    ''' with H_ALK(0, 0, 0) = 3 the names of entries 1 to 3 are added in that order; a count of 0
    ''' leaves the list empty. Clearing the items drops the selection, so callers select an entry
    ''' afterwards when one should stay shown.
    ''' </summary>
    Public Sub KuV_Form_fuellen(ByVal temp_ALK_index As Integer, ByVal temp_TOF_index As Integer)
        ''' Name: KuV_Form_fuellen
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' temp_ALK_index = 0 -> keine Aktion
        ''' temp_ALK_index = 1 -> Comboboxen neu einlesen
        ''' temp_TOF_index = 0 -> keine Aktion
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Unterprog. zum Ausfüllen und neuausfüllen der Formularelemente.
        Dim temp_n_ALK As Integer
        'Combolisten prüfen und auffüllen
        If temp_ALK_index = 1 Then
            temp_n_ALK = H_ALK(0, 0, 0)
            KuV_Combo_ALK.Items.Clear()
            For i = 1 To temp_n_ALK
                KuV_Combo_ALK.Items.Add(H_ALK(i, 0, 0))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills the TOF list for the chosen source: index 0 lists the names in column 14 of H_T_RDO,
    ''' with the count in H_T_RDO(0, 0); index 1 lists the names in H_T_ncT(i, 0, 0), with the count
    ''' in H_T_ncT(0, 0, 0). Index -1 matches no Case and leaves the list as it is, which the -1 and
    ''' 1 detour of the edit handlers depends on.
    ''' </summary>
    Private Sub KuV_Combo_RDO_ncT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KuV_Combo_RDO_ncT.SelectedIndexChanged
        ''' Name:KuV_Combo_RDO_ncT_SelectedIndexChanged
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Unterprog. zum Eintragen der TOF-Verteilungen
        Dim temp_RDO_Index As Integer
        temp_RDO_Index = KuV_Combo_RDO_ncT.SelectedIndex + 1
        Dim i As Object
        Select Case temp_RDO_Index
            ' For either source the TOF selection is set to -1 before the list is cleared, which
            ' lets the TOF handler empty chart and grid, and the list is then rebuilt from
            ' scratch.
            Case 1 'RDO Asphalt 09
                'Sender Combo
                KuV_Combo_TOF.SelectedIndex = -1
                KuV_Combo_TOF.Items.Clear()
                'Combo einlesen
                For i = 1 To H_T_RDO(0, 0) Step 1
                    ' Column 14 of each H_T_RDO row holds the name; columns 1 to 13 hold the
                    ' frequencies that the TOF handler draws.
                    KuV_Combo_TOF.Items.Add(H_T_RDO(i, 14))
                Next i

            Case 2 'AP EDS-2 (ncT's) 
                'Sender Combo
                KuV_Combo_TOF.SelectedIndex = -1
                KuV_Combo_TOF.Items.Clear()
                'Combo einlesen
                For i = 1 To H_T_ncT(0, 0, 0) Step 1
                    ' H_T_ncT(i, 0, 0) holds the name of distribution i; the TOF handler reads its
                    ' temperatures from (i, 0, k) and its twelve ncT rows from (i, 1..12, k).
                    KuV_Combo_TOF.Items.Add(H_T_ncT(i, 0, 0))
                Next i
        End Select
    End Sub

    ''' <summary>
    ''' Acts only when KuV_Abfrage is 1: it shows F_KuV_Hinweis_ modally in the current language,
    ''' saves both distribution sets if Prog_Abfrage is 1 after the dialog, and then clears
    ''' KuV_Abfrage whatever the answer. Any other flag value does nothing, and a language index
    ''' other than 1 or 2 leaves the dialog texts as designed.
    ''' </summary>
    Public Sub KuV_Aenderungsabfrage()
        ''' Name: KuV_Aenderungsabfrage
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Abfrage, ob vorgenommene Änderungen gespeichert werden sollen
        If KuV_Abfrage = 1 Then 'Änderungen vorgenommen
            Dim Hinweis_Form As New F_KuV_Hinweis_
            'Sprache setzen
            Select Case Prog_SPN_index
                Case 1
                    Hinweis_Form.Text = "Hinweis"
                    Hinweis_Form.TextBox.Text = "Es wurden Änderungen am Achslastkollektiv bzw. der Häufigkeitsverteilung der TOF vorgenommen. "
                    Hinweis_Form.TextBox.Text += "Sollen diese gespeichert werden ?"
                    Hinweis_Form.Button_Abbrechen.Text = "Abbrechen"
                Case 2
                    Hinweis_Form.Text = "Notice"
                    Hinweis_Form.TextBox.Text = "You have made changes on the axle load distributions or the surface temperature distributions. "
                    Hinweis_Form.TextBox.Text += "You want to save this changes ?"
                    Hinweis_Form.Button_Abbrechen.Text = "Cancel"
            End Select
            ' Prog_Abfrage is reset before ShowDialog so that only a 1 set during this dialog
            ' leads to saving, not one left from an earlier query.
            Prog_Abfrage = 0
            Hinweis_Form.ShowDialog()
            ' Dispose follows ShowDialog because a form shown modally is hidden, not disposed,
            ' when it closes.
            Hinweis_Form.Dispose()
            'Abfragewert verarbeiten
            If Prog_Abfrage = 1 Then
                'Verteilungen neu speichern
                AD_KuV_main.KuV_Verteilung_ALK_speichern()
                AD_KuV_main.KuV_Verteilung_TOF_speichern()
            End If
            'Änderungsabfrage zurück setzen
            KuV_Abfrage = 0
        End If
    End Sub

    Private Sub KuV_Combo_ALK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KuV_Combo_ALK.SelectedIndexChanged
        ''' Name: KuV_Combo_ALK_SelctedIndexChanged
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Ereignisprozedurauf Änderung des Indexes der Combobox. 
        ''' Angewählte Verteilung wird im Formular ausgewählt
        Dim temp_ALK_Bez As String
        ' Index -1, as after the list is cleared, passes an empty name, which clears chart and
        ' grid; otherwise the selected name is drawn.
        If KuV_Combo_ALK.SelectedIndex = -1 Then
            temp_ALK_Bez = ""
        Else
            temp_ALK_Bez = KuV_Combo_ALK.SelectedItem
        End If
        KuV_ALK_aktualisieren(temp_ALK_Bez)
    End Sub
    ''' <summary>
    ''' Finds the distribution whose name in H_ALK(i, 0, 0) equals temp_ALK_Bez; with duplicate
    ''' names the last match wins, and no match or an empty name clears chart and grid. For a match,
    ''' H_ALK(i, 0, 1) gives the class count n, H_ALK(i, k, 1) the axle load of class k in tonnes
    ''' and H_ALK(i, k, 2) its frequency as a fraction, shown times 100. Example: n = 3 with
    ''' fractions 0.2, 0.5, 0.3 gives points (1, 20), (2, 50), (3, 30) on an X axis from 0 to 4.
    ''' </summary>
    Public Sub KuV_ALK_aktualisieren(ByVal temp_ALK_Bez As String)
        ''' Name: KuV_ALK_aktualisieren
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' temp_ALK_Bez
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Anzeige der ausgewählten ALK-Verteilung in Diagramm und Tabelle
        Dim temp_i_ALK As Integer
        Dim temp_ALK_index As Integer = 0
        Dim n_Klassen As Integer
        Dim temp_ymax As Double
        Dim temp_ymin As Double
        'Suche nach Bezeichnung
        For temp_i_ALK = 1 To H_ALK(0, 0, 0)
            If temp_ALK_Bez = H_ALK(temp_i_ALK, 0, 0) Then temp_ALK_index = temp_i_ALK
        Next temp_i_ALK
        If temp_ALK_index > 0 Then
            'n_Klassen
            n_Klassen = H_ALK(temp_ALK_index, 0, 1)
            'Min, max der Achlasten 
            temp_ymax = H_ALK(temp_ALK_index, 1, 1)
            temp_ymin = H_ALK(temp_ALK_index, 1, 1)
            For temp_i_ALK = 1 To n_Klassen
                If H_ALK(temp_ALK_index, temp_i_ALK, 1) < temp_ymax Then temp_ymax = H_ALK(temp_ALK_index, temp_i_ALK, 1)
                If H_ALK(temp_ALK_index, temp_i_ALK, 1) > temp_ymin Then temp_ymin = H_ALK(temp_ALK_index, temp_i_ALK, 1)
            Next temp_i_ALK
            temp_ymin = Math.Round(temp_ymin) + 1

            'Diagram aktualisieren
            'Serie löschen und wieder einrichten
            KuV_Chart_H_ALK.Series(0).Points.Clear()
            ' The series takes the distribution name, which the export in KuV_Chart_H_ALK_Click
            ' passes on as the series name.
            KuV_Chart_H_ALK.Series(0).Name = H_ALK(temp_ALK_index, 0, 0)
            'ChartArea
            KuV_Chart_H_ALK.ChartAreas(0).AxisX.Maximum = n_Klassen + 1
            KuV_Chart_H_ALK.ChartAreas(0).AxisX.Minimum = 0
            KuV_Chart_H_ALK.ChartAreas(0).AxisX.Interval = 1
            'Serie belegen
            For temp_i_ALK = 1 To n_Klassen
                KuV_Chart_H_ALK.Series(0).Points.AddXY(temp_i_ALK, H_ALK(temp_ALK_index, temp_i_ALK, 2) * 100)
            Next temp_i_ALK

            'Datagrid aktualisieren
            KuV_DataGrid_H_ALK.RowCount = n_Klassen
            For temp_i_ALK = 1 To n_Klassen
                KuV_DataGrid_H_ALK.Rows(temp_i_ALK - 1).Cells(0).Value = temp_i_ALK
                KuV_DataGrid_H_ALK.Rows(temp_i_ALK - 1).Cells(1).Value = H_ALK(temp_ALK_index, temp_i_ALK, 1)
                KuV_DataGrid_H_ALK.Rows(temp_i_ALK - 1).Cells(2).Value = H_ALK(temp_ALK_index, temp_i_ALK, 2) * 100
            Next temp_i_ALK
        Else
            'Diagramm, Datagrid löschen
            'Grafik Serie löschen
            KuV_Chart_H_ALK.Series(0).Points.Clear()
            KuV_Chart_H_ALK.Series(0).Name = ""
            'Datagrid löschen
            KuV_DataGrid_H_ALK.RowCount = 0
        End If
    End Sub


    '---------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------
    'TOF PANEL

    Private Sub KuV_Combo_TOF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KuV_Combo_TOF.SelectedIndexChanged
        ''' Name: KuV_Combo_TOF_SelectedIndexChanged
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Anzeigen der ausgewählen TOF-Verteilung
        Dim temp_RDO_Index As Integer
        Dim temp_TOF_Index As Integer
        temp_RDO_Index = KuV_Combo_RDO_ncT.SelectedIndex + 1
        Dim i, ii As Integer
        Dim k As Object


        ' With no source selected (index -1) nothing is touched. Otherwise all chart series and
        ' grid rows are removed and the ncT picker is hidden first, so a source-0 distribution
        ' never shows a leftover picker and an empty TOF selection ends with an empty display.
        If temp_RDO_Index <> 0 Then
            'Anzeige löschen
            KuV_Chart_H_TOF.Series.Clear()
            KuV_DataGrid_H_TOF.RowCount = 0
            'Comboauswahl vorbereiten
            KuV_Combo_Auswahl_ncT.SelectedIndex = -1
            KuV_Combo_Auswahl_ncT.Visible = False
            Label_Auswahl_ncT.Visible = False
            temp_TOF_Index = KuV_Combo_TOF.SelectedIndex + 1
            If temp_TOF_Index <> 0 Then
                'Verteilung darstellen
                If temp_RDO_Index = 1 Then
                    'Chart Serie anlegen
                    KuV_Chart_H_TOF.Series.Add(0)
                    ' The series added just above is renamed to the distribution name from column
                    ' 14 of H_T_RDO.
                    KuV_Chart_H_TOF.Series(0).Name = H_T_RDO(temp_TOF_Index, 14)

                    For ii = 1 To 13 Step 1
                        ' Source 0 has thirteen fixed classes: class ii sits at -12.5 + 5 * (ii -
                        ' 1) °C, so class 1 at -12.5, class 3 at -2.5 and class 13 at 47.5, with
                        ' the frequency from H_T_RDO column ii times 100.
                        KuV_Chart_H_TOF.Series(0).Points.AddXY(-12.5 + 5 * (ii - 1), H_T_RDO(temp_TOF_Index, ii) * 100)
                    Next ii

                    'Datagrid befüllen
                    KuV_DataGrid_H_TOF.RowCount = 13
                    ' Column 0 numbers the rows on a grey background; columns 1 and 2 repeat the
                    ' temperature and percent value of each class as drawn in the chart.
                    For ii = 1 To 13 Step 1
                        'Zeilen Nummerieren
                        KuV_DataGrid_H_TOF.Rows(ii - 1).Cells(0).Value = ii
                        KuV_DataGrid_H_TOF.Rows(ii - 1).Cells(0).Style.BackColor = Color.LightGray
                        'Einträge machen
                        KuV_DataGrid_H_TOF.Rows(ii - 1).Cells(1).Value = -12.5 + 5 * (ii - 1)
                        KuV_DataGrid_H_TOF.Rows(ii - 1).Cells(2).Value = H_T_RDO(temp_TOF_Index, ii) * 100
                    Next ii
                End If

                ' Source 1 holds twelve ncT collectives per distribution: all twelve are drawn as
                ' separate series, and the picker lets the grid show one of them at a time.
                If temp_RDO_Index = 2 Then
                    'Combo für die auswahl der ncT's vorbereiten
                    KuV_Combo_Auswahl_ncT.Visible = True
                    KuV_Combo_Auswahl_ncT.SelectedIndex = -1
                    KuV_Combo_Auswahl_ncT.Items.Clear()
                    ' The picker entries ncT_1 to ncT_12 match series 0 to 11 and rows 1 to 12 of
                    ' H_T_ncT, so picker index j selects row j + 1.
                    For i = 1 To 12
                        KuV_Combo_Auswahl_ncT.Items.Add("ncT_" & CStr(i))
                    Next i
                    'List belegen
                    Label_Auswahl_ncT.Visible = True
                    ' After this loop the picker is set to index 0, which fires its handler and
                    ' fills the grid with ncT_1 while the chart keeps all twelve series.
                    For i = 1 To 12
                        'ncT Serien anlegen
                        KuV_Chart_H_TOF.Series.Add(CStr(i - 1))
                        ' Each series is added with its index as text and renamed at once, so
                        ' series i - 1 is named ncT_i.
                        KuV_Chart_H_TOF.Series(i - 1).Name = "ncT_" & CStr(i)
                        'passende Werte als Serie einsetzen
                        For k = 1 To H_T_ncT(temp_TOF_Index, 1, 0)
                            ' Every series uses the point count stored in H_T_ncT(d, 1, 0), the
                            ' temperatures in H_T_ncT(d, 0, k) as X and the fractions of row i
                            ' times 100 as Y.
                            KuV_Chart_H_TOF.Series(i - 1).Points.AddXY(H_T_ncT(temp_TOF_Index, 0, k), H_T_ncT(temp_TOF_Index, i, k) * 100)
                        Next k
                    Next i
                    'Automatsiche Auswahl des ersten ncT Kollekltivs 
                    KuV_Combo_Auswahl_ncT.SelectedIndex = 0

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the grid for the picked ncT: picker index j reads row j + 1 of H_T_ncT for the
    ''' distribution selected in KuV_Combo_TOF, with the row count from H_T_ncT(d, 1, 0). Example:
    ''' picking ncT_3 with 10 points writes 10 rows whose percent column is H_T_ncT(d, 3, k) * 100.
    ''' Index -1, set while the TOF handler resets the picker, is skipped.
    ''' </summary>
    Private Sub KuV_Combo_Auswahl_ncT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KuV_Combo_Auswahl_ncT.SelectedIndexChanged
        ''' KuV_Combo_Auswahl_ncT  Combobox - Datagrid zum ausgewählten ncT füllen
        Dim temp_ncT As Integer
        Dim temp_TOF_index As Integer
        Dim i As Object
        temp_ncT = KuV_Combo_Auswahl_ncT.SelectedIndex + 1

        If temp_ncT <> 0 Then
            ' The distribution index comes from the TOF list, which holds source-1 entries while
            ' the picker is visible.
            temp_TOF_index = KuV_Combo_TOF.SelectedIndex + 1
            'Datagrid befüllen
            KuV_DataGrid_H_TOF.RowCount = H_T_ncT(temp_TOF_index, 1, 0)
            'DataGrid befüllen
            For i = 1 To H_T_ncT(temp_TOF_index, 1, 0) Step 1
                'Zeilen Nummerieren
                KuV_DataGrid_H_TOF.Rows(i - 1).Cells(0).Value = i
                KuV_DataGrid_H_TOF.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                'Einträge machen
                KuV_DataGrid_H_TOF.Rows(i - 1).Cells(1).Value = H_T_ncT(temp_TOF_index, 0, i)
                KuV_DataGrid_H_TOF.Rows(i - 1).Cells(2).Value = H_T_ncT(temp_TOF_index, temp_ncT, i) * 100
            Next i
        End If
    End Sub


    ''' <summary>
    ''' Determines the KIST zone for a Gauß-Krüger right value, high value and zone typed by the
    ''' user. Coordinates outside zone 3 are first converted into zone 3 with two calls to
    ''' AD_KuV_KIST_umgeo, and the text boxes are overwritten with the converted values before
    ''' AD_KuV_KIST_Zone_bestimmen runs. The zone number comes back in KIST_Output(1) and is shown
    ''' as Zone n.
    ''' </summary>
    Private Sub Button_KIST_Zone_Click(sender As Object, e As EventArgs) Handles Button_KIST_Zone.Click
        ''' Name:   Button_KIST_Zone_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' - 
        ''' Beschreibung:
        ''' Klickereignis von Button_KIST_Zone. 
        ''' Löst die Bestimmung der KIST-Zone für die eingegebenen GK-Koordinaten aus
        Dim KIST_Input_x(2) As Double
        Dim KIST_Output(4) As Integer
        Dim temp_RW, temp_HW As Double ' Gauß-Krüger-Koordinaten
        Dim temp_zone As Integer ' Gauß-Krüger-Zone
        Dim temp_Rad As Double
        Dim Indata_Zone3(3) As Double
        Dim Outdata_Zone3(3) As Double
        Dim temp_RW_Zone3, temp_HW_Zone3 As Double
        Dim Altitude_Change As Double
        Dim temp_Zone_Ziel As Integer
        Dim temp_status As Integer
        temp_Rad = Math.PI

        ' The coordinates are read independently of the current culture. A typed comma is turned
        ' into a dot so that both are read as the decimal separator. Unreadable input ends the click.
        If Not Double.TryParse(Replace(Me.TextBox_GK_RW.Text, ",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, temp_RW) _
            OrElse Not Double.TryParse(Replace(Me.TextBox_GK_HW.Text, ",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, temp_HW) _
            OrElse Not Integer.TryParse(Me.TextBox_GK_Zone.Text, temp_zone) Then
            Exit Sub
        End If

        ' A value of 0 or less in any of the three fields falls into the empty branch, so the
        ' click ends without a message or result.
        If temp_RW <= 0 Or temp_HW <= 0 Or temp_zone <= 0 Then ' Eingabe überprüfen
        Else
            ' Only input outside zone 3 is converted; zone 3 goes straight to the zone lookup.
            If temp_zone <> 3 Then
                ' Zone 3 bestimmen
                Indata_Zone3(0) = 2
                ' The zone times one million is taken off the right value before the first call,
                ' e.g. 4512345.6 in zone 4 becomes 512345.6; the converted result later gets 3
                ' times one million added back.
                Indata_Zone3(1) = temp_RW - temp_zone * 1000000
                Indata_Zone3(2) = temp_HW
                temp_Zone_Ziel = 3
                Altitude_Change = 0
                temp_status = 1
                ' Transformation auf Zone 3 durchführen
                If AD_KuV_KIST.AD_KuV_KIST_umgeo(Outdata_Zone3, Indata_Zone3, temp_zone, temp_status, Altitude_Change, temp_Zone_Ziel, temp_Rad) <> 0 Then
                    ' A nonzero return from either conversion call stops the click with a message;
                    ' the text boxes are still unchanged at that point.
                    MessageBox.Show("Fehler bei Transformation!")
                    Exit Sub
                End If
                ' In Gauß-Krüger-Zone 3 umrechnen
                Indata_Zone3(0) = 2
                ' The second call starts from zeroed slots 1 and 2 of Indata_Zone3 and, with
                ' temp_zone now 3, its results are taken from those same slots.
                Indata_Zone3(1) = 0
                Indata_Zone3(2) = 0
                temp_Zone_Ziel = 1
                temp_zone = 3
                If AD_KuV_KIST.AD_KuV_KIST_umgeo(Outdata_Zone3, Indata_Zone3, temp_zone, temp_status, Altitude_Change, temp_Zone_Ziel, temp_Rad) <> 0 Then
                    MessageBox.Show("Fehler bei Transformation!")
                    Exit Sub
                End If
                ' Adding temp_zone, now 3, times one million restores the leading zone digit of
                ' the right value.
                temp_RW_Zone3 = Indata_Zone3(1) + temp_zone * 1000000
                temp_HW_Zone3 = Indata_Zone3(2)
                ' The converted coordinates replace the typed input, so a further click works
                ' directly in zone 3 and skips the conversion.
                Me.TextBox_GK_Zone.Text = "3"
                Me.TextBox_GK_HW.Text = temp_HW_Zone3
                Me.TextBox_GK_RW.Text = temp_RW_Zone3
                MessageBox.Show("Koordinatentransformation in Gauß-Krüger-Zone 3!")
                temp_RW = temp_RW_Zone3
                temp_HW = temp_HW_Zone3
            End If
            ' Slot 0 of KIST_Input_x stays at 0; the lookup gets the right value in slot 1 and the
            ' high value in slot 2.
            KIST_Input_x(1) = temp_RW
            KIST_Input_x(2) = temp_HW
            ' temp_status is reset from the 1 used for the conversions, so a nonzero value
            ' afterwards comes from AD_KuV_KIST_Zone_bestimmen.
            temp_status = 0

            'KIST-Zone bestimmen
            AD_KuV_KIST.AD_KuV_KIST_Zone_bestimmen(KIST_Input_x, KIST_Output, temp_status)

            If temp_status <> 0 Then
                MessageBox.Show("Fehler bei Bestimmung KIST Zone!")
                Exit Sub
            End If
            ' Only KIST_Output(1) is shown to the user.
            Me.TextBox_KIST_Zone.Text = "Zone " & CStr(KIST_Output(1))
        End If
    End Sub
    ''' <summary>
    ''' Copies the ALK chart into the two arrays that AD_Chart_darstellen takes. In gr_XY_Werte, (0,
    ''' 0, 0) holds the series count, (s, 0, 0) the point count of series s, and (s, p, 1) and (s,
    ''' p, 2) the X and Y of point p, all counted from 1. Row 0 of gr_Sonst_Werte holds title,
    ''' minimum, maximum, interval and a 1/0 logarithmic flag for X in slots 1 to 5 and for Y in 6
    ''' to 10; row s holds name, chart type, colour, border width and dash style of series s.
    ''' </summary>
    Private Sub KuV_Chart_H_ALK_Click(sender As Object, e As EventArgs) Handles KuV_Chart_H_ALK.Click
        ''' KuV_Chart_H_ALK Click - Export in Tabelle
        Dim gr_n_Serien As Integer
        Dim gr_n_Punkte As Integer
        Dim gr_XY_Werte(1, 1, 2) As Double
        Dim gr_Sonst_Werte(1, 10) As Object
        gr_n_Serien = KuV_Chart_H_ALK.Series.Count
        If gr_n_Serien <> 0 Then
            'Maximale Punkte suchen
            gr_n_Punkte = 0
            ' The longest series sets the second array bound; with one series of 8 points the
            ' array becomes gr_XY_Werte(1, 8, 2).
            For i = 1 To gr_n_Serien Step 1
                If gr_n_Punkte < KuV_Chart_H_ALK.Series(i - 1).Points.Count Then
                    gr_n_Punkte = KuV_Chart_H_ALK.Series(i - 1).Points.Count
                End If
            Next i

            'Variablen redim
            ReDim gr_XY_Werte(gr_n_Serien, gr_n_Punkte, 2)
            ' ReDim without Preserve replaces the placeholder arrays declared above, so every slot
            ' starts at 0 or Nothing until filled.
            ReDim gr_Sonst_Werte(gr_n_Serien, 10)
            'Chart Übergabe vorbereiten
            'x.in sheet
            gr_XY_Werte(0, 0, 0) = gr_n_Serien
            gr_Sonst_Werte(0, 1) = KuV_Chart_H_ALK.ChartAreas(0).AxisX.Title
            gr_Sonst_Werte(0, 2) = KuV_Chart_H_ALK.ChartAreas(0).AxisX.Minimum
            gr_Sonst_Werte(0, 3) = KuV_Chart_H_ALK.ChartAreas(0).AxisX.Maximum
            gr_Sonst_Werte(0, 4) = KuV_Chart_H_ALK.ChartAreas(0).AxisX.Interval
            ' Logarithmic axes are passed as 1, linear ones as 0.
            If KuV_Chart_H_ALK.ChartAreas(0).AxisX.IsLogarithmic Then
                gr_Sonst_Werte(0, 5) = 1
            Else : gr_Sonst_Werte(0, 5) = 0
            End If
            gr_Sonst_Werte(0, 6) = KuV_Chart_H_ALK.ChartAreas(0).AxisY.Title
            gr_Sonst_Werte(0, 7) = KuV_Chart_H_ALK.ChartAreas(0).AxisY.Minimum
            gr_Sonst_Werte(0, 8) = KuV_Chart_H_ALK.ChartAreas(0).AxisY.Maximum
            gr_Sonst_Werte(0, 9) = KuV_Chart_H_ALK.ChartAreas(0).AxisY.Interval
            If KuV_Chart_H_ALK.ChartAreas(0).AxisY.IsLogarithmic Then
                gr_Sonst_Werte(0, 10) = 1
            Else : gr_Sonst_Werte(0, 10) = 0
            End If

            For i1 = 1 To gr_n_Serien Step 1
                gr_n_Punkte = KuV_Chart_H_ALK.Series(i1 - 1).Points.Count
                ' Each series stores its own point count in slot 0, so a shorter series leaves the
                ' rest of its row at 0.
                gr_XY_Werte(i1, 0, 0) = gr_n_Punkte
                gr_Sonst_Werte(i1, 1) = KuV_Chart_H_ALK.Series(i1 - 1).Name
                gr_Sonst_Werte(i1, 2) = KuV_Chart_H_ALK.Series(i1 - 1).ChartType
                gr_Sonst_Werte(i1, 3) = KuV_Chart_H_ALK.Series(i1 - 1).Color
                gr_Sonst_Werte(i1, 4) = KuV_Chart_H_ALK.Series(i1 - 1).BorderWidth
                gr_Sonst_Werte(i1, 5) = KuV_Chart_H_ALK.Series(i1 - 1).BorderDashStyle
                For i2 = 1 To gr_n_Punkte Step 1
                    gr_XY_Werte(i1, i2, 1) = KuV_Chart_H_ALK.Series(i1 - 1).Points(i2 - 1).XValue
                    gr_XY_Werte(i1, i2, 2) = KuV_Chart_H_ALK.Series(i1 - 1).Points(i2 - 1).YValues(0)
                Next i2
            Next i1
            Call AD_Chart_main.AD_Chart_darstellen(gr_XY_Werte, gr_Sonst_Werte)
        End If
    End Sub
    ''' <summary>
    ''' Same export as the ALK chart click, applied to the TOF chart; with source 1 shown it passes
    ''' all twelve ncT series at once.
    ''' </summary>
    Private Sub KuV_Chart_H_TOF_Click(sender As Object, e As EventArgs) Handles KuV_Chart_H_TOF.Click
        ''' KuV_Chart_H_TOF Click - Export in Tabelle
        Dim gr_n_Serien As Integer
        Dim gr_n_Punkte As Integer
        Dim gr_XY_Werte(1, 1, 2) As Double
        Dim gr_Sonst_Werte(1, 10) As Object
        gr_n_Serien = KuV_Chart_H_TOF.Series.Count
        If gr_n_Serien <> 0 Then
            'Maximale Punkte suchen
            gr_n_Punkte = 0
            For i = 1 To gr_n_Serien Step 1
                If gr_n_Punkte < KuV_Chart_H_TOF.Series(i - 1).Points.Count Then
                    gr_n_Punkte = KuV_Chart_H_TOF.Series(i - 1).Points.Count
                End If
            Next i

            'Variablen redim
            ReDim gr_XY_Werte(gr_n_Serien, gr_n_Punkte, 2)
            ' With twelve ncT series of 14 points each, the arrays become gr_XY_Werte(12, 14, 2)
            ' and gr_Sonst_Werte(12, 10).
            ReDim gr_Sonst_Werte(gr_n_Serien, 10)
            'Chart Übergabe vorbereiten
            'x.in sheet
            gr_XY_Werte(0, 0, 0) = gr_n_Serien
            gr_Sonst_Werte(0, 1) = KuV_Chart_H_TOF.ChartAreas(0).AxisX.Title
            gr_Sonst_Werte(0, 2) = KuV_Chart_H_TOF.ChartAreas(0).AxisX.Minimum
            gr_Sonst_Werte(0, 3) = KuV_Chart_H_TOF.ChartAreas(0).AxisX.Maximum
            gr_Sonst_Werte(0, 4) = KuV_Chart_H_TOF.ChartAreas(0).AxisX.Interval
            If KuV_Chart_H_TOF.ChartAreas(0).AxisX.IsLogarithmic Then
                gr_Sonst_Werte(0, 5) = 1
            Else : gr_Sonst_Werte(0, 5) = 0
            End If
            gr_Sonst_Werte(0, 6) = KuV_Chart_H_TOF.ChartAreas(0).AxisY.Title
            gr_Sonst_Werte(0, 7) = KuV_Chart_H_TOF.ChartAreas(0).AxisY.Minimum
            gr_Sonst_Werte(0, 8) = KuV_Chart_H_TOF.ChartAreas(0).AxisY.Maximum
            gr_Sonst_Werte(0, 9) = KuV_Chart_H_TOF.ChartAreas(0).AxisY.Interval
            If KuV_Chart_H_TOF.ChartAreas(0).AxisY.IsLogarithmic Then
                gr_Sonst_Werte(0, 10) = 1
            Else : gr_Sonst_Werte(0, 10) = 0
            End If

            For i1 = 1 To gr_n_Serien Step 1
                gr_n_Punkte = KuV_Chart_H_TOF.Series(i1 - 1).Points.Count
                gr_XY_Werte(i1, 0, 0) = gr_n_Punkte
                gr_Sonst_Werte(i1, 1) = KuV_Chart_H_TOF.Series(i1 - 1).Name
                gr_Sonst_Werte(i1, 2) = KuV_Chart_H_TOF.Series(i1 - 1).ChartType
                gr_Sonst_Werte(i1, 3) = KuV_Chart_H_TOF.Series(i1 - 1).Color
                gr_Sonst_Werte(i1, 4) = KuV_Chart_H_TOF.Series(i1 - 1).BorderWidth
                gr_Sonst_Werte(i1, 5) = KuV_Chart_H_TOF.Series(i1 - 1).BorderDashStyle
                For i2 = 1 To gr_n_Punkte Step 1
                    gr_XY_Werte(i1, i2, 1) = KuV_Chart_H_TOF.Series(i1 - 1).Points(i2 - 1).XValue
                    gr_XY_Werte(i1, i2, 2) = KuV_Chart_H_TOF.Series(i1 - 1).Points(i2 - 1).YValues(0)
                Next i2
            Next i1
            Call AD_Chart_main.AD_Chart_darstellen(gr_XY_Werte, gr_Sonst_Werte)
        End If
    End Sub

    ''' <summary>
    ''' Opens a new KIST map form modally when the thumbnail is clicked and disposes it when the
    ''' dialog closes, since ShowDialog leaves the form undisposed.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PicBox_KIST.Click
        ''' Name: PictureBox1_Click
        ''' Parameterkopf:
        ''' Eingabeparameter
        ''' -
        ''' Ausgabeparameter
        ''' -
        ''' Beschreibung:
        ''' Klickereignis der Picturebox. 
        ''' Öffnet die KIST-Zonen-Karte
        Dim KuV_KIST_Karte As New F_KuV_KIST_Karte_
        KuV_KIST_Karte.ShowDialog()
        KuV_KIST_Karte.Dispose()
    End Sub

End Class
