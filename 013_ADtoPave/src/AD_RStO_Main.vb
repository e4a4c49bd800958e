' Runs the RStO module window: it localizes and resets the form, switches between four input
' panels and saves or reopens projects through AD_RStO_DV. The load figure B comes either from
' traffic factors (method 1) or from a load class grid (method 2). Each method hands slot arrays
' to AD_RStO_BZahl_M12 or AD_RStO_BZahl_M22 and maps the result to a BK class by fixed limits. The
' minimum frost-resistant thickness, the construction preview and the report all read the same
' form controls. Module-wide globals such as RStO_Name, Prog_Para_VB, Prog_DTV_variabel and the
' ZALDETEC_ arrays carry state between these routines.
Imports System.Math
Imports System.IO
Imports System.Drawing
Imports AD_0
Imports QUADAVAN
Imports AD_KuV
Imports AD_Grafik

''' <summary>
''' Every routine reads and writes controls of F_RDO_Main and its dialogs, so they expect the form
''' to be prepared by RStO_Start. Button colors double as state: LightGreen marks the open panel and
''' the active ALK or manual entry mode, and save and print read the mode back from those colors.
''' </summary>
Module AD_RStO_Main

    ''' <summary>
    ''' Entry point of the module. It resets the form, applies the texts for the chosen language,
    ''' fills the axle load class list, opens panel 1 and then shows the window modally.
    ''' </summary>
    Public Sub RStO_Start()

        ' The project name is emptied before anything else, because an empty RStO_Name is what
        ' RStO_speichern takes as an unnamed project and answers with the name dialog.
        Prog_Tool_Status = 6
        RStO_Name = ""

        RDO_Form_reset()

        '*** Sprachanpassung
        Select Case Prog_SPN_index

            ' Index 1 selects German and 2 English. Any other value matches no Case, so the texts
            ' left by the form designer and the reset stay in place.
            Case 1  ' Deutsch
                F_RDO_Main.Text = "ADtoPave - RStO 12"
                F_RDO_Main.PicBox_Modul.Image = Prog_Modul_Pic(6, 2)

                F_RDO_Main.Main_label_Proj_akt.Text = "RStO Projektdatei:"
                F_RDO_Main.Main_label_MDB.Text = "Materialdatenbank:"
                ' The project and database boxes are blanked so no name from an earlier project
                ' stays visible.
                F_RDO_Main.Main_txt_MDB.Text = ""

                F_RDO_Main.Main_txt_Proj_akt.Text = ""

                F_RDO_Main.DateiToolStripMenuItem.Text = "Datei"
                F_RDO_Main.NeuToolStripMenuItem.Text = "Neu"
                F_RDO_Main.ÖffnenToolStripMenuItem.Text = "Öffnen"
                F_RDO_Main.SpeichernToolStripMenuItem.Text = "Speichern"
                F_RDO_Main.SpeichernUnterToolStripMenuItem.Text = "Speichern unter"


                F_RDO_Main.BerechnungToolStripMenuItem.Text = "Berechnung"
                F_RDO_Main.BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
                F_RDO_Main.BerechnungsparameterToolStripMenuItem.Text = "Berechnungsparamter"


                F_RDO_Main.AusgabeToolStripMenuItem.Text = "Ausgabe"
                F_RDO_Main.BerichtDruckenToolStripMenuItem.Text = "Bericht drucken"


                F_RDO_Main.Main_label_BMod.Text = "Benutzermodus:"
                ' User modes 1 and 2 each set a text and an icon; any other value leaves both
                ' unchanged.
                If Prog_Nutzer_Mod = 1 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Standardanwender"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If

                If Prog_Nutzer_Mod = 2 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Experte"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                ' Button1 to Button4 are the buttons RStO_GUI_Ansicht colors together with
                ' Panel_RStO_1 to Panel_RStO_4. Button5 and Button6 are hidden in both languages.
                F_RDO_Main.Button1.Text = "Beansp. B nach Methode 1"
                F_RDO_Main.Button2.Text = "Beansp. B nach Methode 2"
                F_RDO_Main.Button3.Text = "Mindestdicke des fsOb"
                F_RDO_Main.Button4.Text = "Konstruktionsaufbau"
                F_RDO_Main.Button5.Visible = False
                F_RDO_Main.Button6.Visible = False

                '*** Beanspruchung B - Berechnung Methode 1
                F_RDO_Main.RStO_Label_Meth12.Text = "Bestimmung der dim.-rel. Beanspr. B nach Methode 1"
                F_RDO_Main.RStO_Label_ND.Text = "Nutzungsdauer [Jahre] :"
                F_RDO_Main.RStO_Label_BZahl.Text = "Beansp. B :"
                F_RDO_Main.RStO_Label_zuBKL.Text = "zugehörige Belastungsklasse :"

                F_RDO_Main.RSTO_button_BZahl_berechnen.Text = "berechnen"
                F_RDO_Main.RStO_Button_DTV_variabel.Text = "DTV(SV) variabel"

                '*** Beanspruchung B - Berechnung Methode 2
                F_RDO_Main.RStO_Label_Meth22.Text = "Bestimmung der dim.-rel. Beanspr. B nach Methode 2"
                F_RDO_Main.RStO_Label_Anz_LK.Text = "Anzahl Lastklassen :"
                F_RDO_Main.RStO_Label_ND_M22.Text = "Nutzungsdauer [Jahre] :"
                F_RDO_Main.RStO_Label_BZahl_M22.Text = "Beansp. B :"
                F_RDO_Main.RStO_Label_zuBKL_M22.Text = "zugehörige Belastungsklasse"

                F_RDO_Main.RStO_Button_ber_M22.Text = "berechnen"

                '*** Mindestdicke des frostsicheren Oberbaus.
                F_RDO_Main.RStO_Label_Mindestdicke.Text = "Bestimmung der Mindestdicke des frostsicheren Oberbaus"

                F_RDO_Main.RStO_GroupBox_ADicke.Text = "Ausgangswerte für die Bestimmung der Mindestdicke"
                F_RDO_Main.RStO_Label_BKL.Text = "Belastungsklasse :"
                F_RDO_Main.RStO_Label_FEK.Text = "Frostempfindlichkeitsklasse :"
                F_RDO_Main.RStO_Label_ADicke.Text = "Ausgangsdicke entsprechend Belastungsklasse :"

                F_RDO_Main.RStO_GroupBox_MMDicken.Text = "Mehr- oder Minderdicken infolge örtlicher Verhältnisse"
                F_RDO_Main.RStO_Label_Zeile.Text = "Zeile"
                F_RDO_Main.RStO_Label_MMDicke.Text = "Mehr- oder Minderdicken"
                F_RDO_Main.RStO_Label_FZone.Text = "Frosteinwirkung :"
                F_RDO_Main.RStO_Label_KlimaU.Text = "Klimaunterschiede :"
                F_RDO_Main.RStO_Label_Wasser.Text = "Wasserverhältnisse :"
                F_RDO_Main.RStO_Label_Grad.Text = "Lage der Gradiente :"
                F_RDO_Main.RStO_Label_Rand.Text = "Ausführung der Randbereiche :"

                F_RDO_Main.RStO_GroupBox_MDicke.Text = "Mindestdicke des frostsicheren Oberbaus"
                F_RDO_Main.RStO_Label_MinDicke.Text = "Mindestdicke :"
                F_RDO_Main.RStO_Button_MDuebernehmen.Text = "übernehmen"


                '*** Konstruktionsaufbau
                F_RDO_Main.RStO_GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                F_RDO_Main.RStO_Label_Bauweise.Text = "Bauweise :"
                F_RDO_Main.RStO_Label_BKL_KAufbau.Text = "Belastungsklasse :"
                F_RDO_Main.RStO_Label_MDicke_KAufbau.Text = "Mindestdicke Oberbau :"


                F_RDO_Main.RStO_GroupBox_Vorschau.Text = "Vorschau"


            ' Mirrors the German branch control for control, so a control added to one branch
            ' needs its text in the other as well.
            Case 2  ' Englisch
                F_RDO_Main.Text = "ADtoPave - RStO 12"
                F_RDO_Main.PicBox_Modul.Image = Prog_Modul_Pic(6, 2)

                F_RDO_Main.Main_label_Proj_akt.Text = "RStO project file:"
                F_RDO_Main.Main_label_MDB.Text = "Material database"
                F_RDO_Main.Main_txt_MDB.Text = ""

                F_RDO_Main.Main_txt_Proj_akt.Text = ""

                F_RDO_Main.DateiToolStripMenuItem.Text = "File"
                F_RDO_Main.NeuToolStripMenuItem.Text = "New"
                F_RDO_Main.ÖffnenToolStripMenuItem.Text = "Open"
                F_RDO_Main.SpeichernToolStripMenuItem.Text = "Save"
                F_RDO_Main.SpeichernUnterToolStripMenuItem.Text = "Save as"


                F_RDO_Main.BerechnungToolStripMenuItem.Text = "Calculation"
                F_RDO_Main.BerechnungDurchführenToolStripMenuItem.Text = "Execute calculation"
                F_RDO_Main.BerechnungsparameterToolStripMenuItem.Text = "Calculation parameters"


                F_RDO_Main.AusgabeToolStripMenuItem.Text = "Report"
                F_RDO_Main.BerichtDruckenToolStripMenuItem.Text = "Print report"


                F_RDO_Main.Main_label_BMod.Text = "User mode:"
                If Prog_Nutzer_Mod = 1 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Standard User"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If

                If Prog_Nutzer_Mod = 2 Then
                    F_RDO_Main.Main_txt_BMod.Text = "Expert"
                    F_RDO_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                F_RDO_Main.Button1.Text = "B according to Meth. 1"
                F_RDO_Main.Button2.Text = "B according to Meth. 2"
                F_RDO_Main.Button3.Text = "Min. Thickness"
                F_RDO_Main.Button4.Text = "Construction design"
                F_RDO_Main.Button5.Visible = False
                F_RDO_Main.Button6.Visible = False

                '*** Beanspruchung B - Berechnung Methode 1
                F_RDO_Main.RStO_Label_Meth12.Text = "Determination of B according to Method 1"
                F_RDO_Main.RStO_Label_ND.Text = "Life cycle [Years] :"
                F_RDO_Main.RStO_Label_BZahl.Text = "B :"
                F_RDO_Main.RStO_Label_zuBKL.Text = "related load class :"

                F_RDO_Main.RSTO_button_BZahl_berechnen.Text = "calculate"
                F_RDO_Main.RStO_Button_DTV_variabel.Text = "DTV(SV) variable"

                '*** Beanspruchung B - Berechnung Methode 2
                F_RDO_Main.RStO_Label_Meth22.Text = "Determination of B according to Method 2.2"
                F_RDO_Main.RStO_Label_Anz_LK.Text = "Number of axle load classes :"
                F_RDO_Main.RStO_Label_ND_M22.Text = "Life cycle [Years] :"
                F_RDO_Main.RStO_Label_BZahl_M22.Text = "B :"
                F_RDO_Main.RStO_Label_zuBKL_M22.Text = "related load class :"

                F_RDO_Main.RStO_Button_ber_M22.Text = "calculate"

                '*** Mindestdicke des frostsicheren Oberbaus.
                F_RDO_Main.RStO_Label_Mindestdicke.Text = "Determination of minimum thickness of the frostresistent structure"

                F_RDO_Main.RStO_GroupBox_ADicke.Text = "Initial values for the determination of the minimum thickness"
                F_RDO_Main.RStO_Label_BKL.Text = "Load class :"
                F_RDO_Main.RStO_Label_FEK.Text = "Frost effect class :"
                F_RDO_Main.RStO_Label_ADicke.Text = "Initial thickness based on load class :"

                F_RDO_Main.RStO_GroupBox_MMDicken.Text = "More or less thickness based on local conditions"
                F_RDO_Main.RStO_Label_Zeile.Text = "Line"
                F_RDO_Main.RStO_Label_MMDicke.Text = "More or less thickness"
                F_RDO_Main.RStO_Label_FZone.Text = "Frost effect :"
                F_RDO_Main.RStO_Label_KlimaU.Text = "Climate conditions :"
                F_RDO_Main.RStO_Label_Wasser.Text = "Water conditions :"
                F_RDO_Main.RStO_Label_Grad.Text = "Position of gradient :"
                F_RDO_Main.RStO_Label_Rand.Text = "Design of border area :"

                F_RDO_Main.RStO_GroupBox_MDicke.Text = "Minimum thickness of frostresistant structure"
                F_RDO_Main.RStO_Label_MinDicke.Text = "Min. thickness :"
                F_RDO_Main.RStO_Button_MDuebernehmen.Text = "apply"


                '*** Konstruktionsaufbau
                F_RDO_Main.RStO_GroupBox_KAufbau.Text = "Construction design"
                F_RDO_Main.RStO_Label_Bauweise.Text = "Construction style :"
                F_RDO_Main.RStO_Label_BKL_KAufbau.Text = "Load class :"
                F_RDO_Main.RStO_Label_MDicke_KAufbau.Text = "Min. thickness of structure :"


                F_RDO_Main.RStO_GroupBox_Vorschau.Text = "Preview"

        End Select

        '*** Menuestruktur anpassen
        F_RDO_Main.BerechnungToolStripMenuItem.Enabled = False

        ' The preview starts empty. RStO_KAufbau_darstellen fills it only once construction type,
        ' load class, layer set and thickness are all given.
        F_RDO_Main.RStO_PicBox_Vorschau.Image = Nothing

        ' As read here, H_ALK(0, 0, 0) holds the number of ALK entries and H_ALK(i, 0, 0) the name
        ' shown for entry i.
        Call KuV_Verteilung_ALK_einlesen()

        Dim ZeilenAnz As Integer = H_ALK(0, 0, 0)

        F_RDO_Main.RStO_ComboBox_EDTA_ALK.Items.Clear()

        ' Combo position k (zero-based) corresponds to H_ALK entry k + 1.
        ' RStO_BZahl_M22_Anz_LK_ALK relies on this when it adds 1 to SelectedIndex. With a count
        ' of 0 the list stays empty.
        For i = 1 To ZeilenAnz

            F_RDO_Main.RStO_ComboBox_EDTA_ALK.Items.Add(H_ALK(i, 0, 0))

        Next

        ' Both panel slots are zeroed so the call below has no previous panel to collapse. Slot 1
        ' becomes 0, which matches no Case, and slot 2 becomes 1, so only Panel_RStO_1 is shown
        ' and Button1 turns green.
        Prog_RDO_Panel_Ansicht(2) = 0
        Prog_RDO_Panel_Ansicht(1) = 0

        Call RStO_GUI_Ansicht(1)

        ' ALK entry is the default mode: its panel is visible and its button green. Save and print
        ' detect the mode only by these colors, so color and panel must always be changed
        ' together.
        F_RDO_Main.RStO_Panel_EDTA_ALK.Visible = True
        F_RDO_Main.RStO_Panel_EDTA_Manuell.Visible = False

        F_RDO_Main.RStO_Button_DTA_ALK.BackColor = Color.LightGreen
        F_RDO_Main.RStO_Button_DTA_manuell.BackColor = Color.Gainsboro


        'Anzahl LK
        F_RDO_Main.RStO_Num_LK.Value = 3

        ' The window is modal, so RStO_Start returns only after it is closed.
        F_RDO_Main.ShowDialog()

    End Sub

    ''' <summary>
    ''' Accordion-style panel switch. Prog_RDO_Panel_Ansicht(2) holds the open panel and (1) the one
    ''' before it. The old panel is hidden and its button greyed, then the requested panel is shown
    ''' and its button made green. Example: with panel 2 open, a call with 3 hides Panel_RStO_2 and
    ''' shows Panel_RStO_3. A call with the panel already open hides and re-shows it, so it stays
    ''' visible. Values outside 1 to 4 hide the old panel and show none.
    ''' </summary>
    Public Sub RStO_GUI_Ansicht(ByVal temp_Panael_neu As Integer)

        ' Order matters: the current value must move to slot 1 before slot 2 is overwritten, or
        ' the panel to hide would be lost.
        Prog_RDO_Panel_Ansicht(1) = Prog_RDO_Panel_Ansicht(2)
        Prog_RDO_Panel_Ansicht(2) = temp_Panael_neu

        'Aktuelles Panel einklappen
        Select Case Prog_RDO_Panel_Ansicht(1)

            Case 1
                F_RDO_Main.Panel_RStO_1.Visible = False
                F_RDO_Main.Button1.BackColor = Color.Gainsboro

            Case 2
                F_RDO_Main.Panel_RStO_2.Visible = False
                F_RDO_Main.Button2.BackColor = Color.Gainsboro

            Case 3
                F_RDO_Main.Panel_RStO_3.Visible = False
                F_RDO_Main.Button3.BackColor = Color.Gainsboro

            Case 4
                F_RDO_Main.Panel_RStO_4.Visible = False
                F_RDO_Main.Button4.BackColor = Color.Gainsboro

        End Select


        'gewünschtes Panel ausklappen
        Select Case Prog_RDO_Panel_Ansicht(2)

            Case 1
                F_RDO_Main.Panel_RStO_1.Visible = True
                F_RDO_Main.Button1.BackColor = Color.LightGreen

            Case 2
                F_RDO_Main.Panel_RStO_2.Visible = True
                F_RDO_Main.Button2.BackColor = Color.LightGreen

            Case 3
                F_RDO_Main.Panel_RStO_3.Visible = True
                F_RDO_Main.Button3.BackColor = Color.LightGreen

            Case 4
                F_RDO_Main.Panel_RStO_4.Visible = True
                F_RDO_Main.Button4.BackColor = Color.LightGreen

        End Select

    End Sub

    ''' <summary>
    ''' Returns every input of the four panels to an empty state for a new project and clears the
    ''' project name, so the next save asks for a name. The lifetime fields of both methods restart
    ''' at 30, and the method-1 inputs become enabled and editable again. RStO_oeffnen calls this
    ''' before writing loaded values, so any field a file does not set ends up empty.
    ''' </summary>
    Public Sub RStO_neu()

        RStO_Name = ""
        F_RDO_Main.Main_txt_Proj_akt.Text = RStO_Name


        '*** Beanspruchung B - Berechnung Methode 1
        F_RDO_Main.RStO_txt_DTVSV.Enabled = True
        F_RDO_Main.RStO_txt_DTVSV.Text = Nothing
        F_RDO_Main.RStO_txt_fa.Enabled = True
        F_RDO_Main.RStO_txt_fa.Text = Nothing
        F_RDO_Main.RStO_txt_qbm.Enabled = True
        F_RDO_Main.RStO_txt_qbm.Text = Nothing
        F_RDO_Main.RStO_txt_f1.Enabled = True
        F_RDO_Main.RStO_txt_f1.Text = Nothing
        F_RDO_Main.RStO_txt_f2.Enabled = True
        F_RDO_Main.RStO_txt_f2.Text = Nothing
        F_RDO_Main.RStO_txt_f3.Enabled = True
        F_RDO_Main.RStO_txt_f3.Text = Nothing
        F_RDO_Main.RStO_txt_fz.Enabled = True
        F_RDO_Main.RStO_txt_fz.Text = Nothing
        ' Prog_Para_VB(7) is saved with both methods' factors (method-1 slot 8, method-2 slot 9),
        ' so this reset affects both.
        Prog_Para_VB(7) = CInt(0)
        F_RDO_Main.RStO_txt_ND.ReadOnly = False
        F_RDO_Main.RStO_txt_ND.Text = CStr(30)
        F_RDO_Main.RStO_txt_BZahl.Text = Nothing
        F_RDO_Main.RStO_txt_BKL.Text = Nothing

        F_RDO_Main.RStO_txt_JdVF.Text = Nothing

        ' The entry mode returns to ALK as in RStO_Start. Button color and panel visibility are
        ' set together because save and print read the mode from the color.
        F_RDO_Main.RStO_Button_DTA_ALK.BackColor = Color.LightGreen
        F_RDO_Main.RStO_Button_DTA_manuell.BackColor = Color.Gainsboro

        F_RDO_Main.RStO_Panel_EDTA_ALK.Visible = True
        F_RDO_Main.RStO_Panel_EDTA_Manuell.Visible = False

        F_RDO_Main.RStO_txt_DTVSV_DTA.Text = Nothing
        ' With SelectedIndex -1, RStO_BZahl_M22_Anz_LK_ALK sees no choice, because -1 + 1 = 0
        ' makes it exit.
        F_RDO_Main.RStO_ComboBox_EDTA_ALK.SelectedIndex = -1
        F_RDO_Main.RStO_txt_fA_DTA.Text = Nothing
        F_RDO_Main.RStO_Num_LK.Value = 0

        '*** Beanspruchung B - Berechnung Methode 2
        F_RDO_Main.RStO_TextBox_f1_M22.Text = Nothing
        F_RDO_Main.RStO_TextBox_f2_M22.Text = Nothing
        F_RDO_Main.RStO_TextBox_f3_M22.Text = Nothing
        F_RDO_Main.RStO_TextBox_fz_M22.Text = Nothing
        F_RDO_Main.RStO_TextBox_ND_M22.Text = CStr(30)
        F_RDO_Main.RStO_TextBox_BZahl_M22.Text = Nothing
        F_RDO_Main.RStO_TextBox_BK_M22.Text = Nothing

        F_RDO_Main.RStO_txt_JdVF_M22.Text = Nothing


        '*** Mindestdicke des frostsicheren Oberbaus.
        F_RDO_Main.RStO_Combo_BKL.SelectedIndex = -1
        F_RDO_Main.RStO_Combo_FEK.SelectedIndex = -1
        F_RDO_Main.RStO_txt_ADicke.Text = Nothing

        F_RDO_Main.RStO_txt_FZone.Text = Nothing
        F_RDO_Main.RStO_txt_FZone_Wert.Text = Nothing

        F_RDO_Main.RStO_txt_KlimaU.Text = Nothing
        F_RDO_Main.RStO_txt_KlimaU_Wert.Text = Nothing

        F_RDO_Main.RStO_txt_Wasser.Text = Nothing
        F_RDO_Main.RStO_txt_Wasser_Wert.Text = Nothing

        F_RDO_Main.RStO_txt_Grad.Text = Nothing
        F_RDO_Main.RStO_txt_Grad_Wert.Text = Nothing

        F_RDO_Main.RStO_txt_Rand.Text = Nothing
        F_RDO_Main.RStO_txt_Rand_Wert.Text = Nothing

        F_RDO_Main.RStO_txt_MinDicke.Text = Nothing


        '*** Konstruktionsaufbau
        F_RDO_Main.RSTO_Combo_Auswahl_BW.SelectedIndex = -1
        F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedIndex = -1
        F_RDO_Main.RSTO_Combo_Auswahl_wKS.SelectedIndex = -1
        F_RDO_Main.RSTO_txt_Dicke_FSO.Text = Nothing


    End Sub

    ''' <summary>
    ''' Saves the current form under RStO_Name, asking for a name first if there is none. The data
    ''' goes to AD_RStO_DV.RStO_txt_speichern as five Object arrays: method-1 values, method-2
    ''' scalars, the load class grid, minimum-thickness data and construction data. RStO_oeffnen
    ''' reads them back by the same indices, so slot numbers on both sides must stay in step. Slot 0
    ''' of the one-dimensional arrays is not written. In the variable-DTV case a second call also
    ''' writes Prog_DTV_variabel.
    ''' </summary>
    Public Sub RStO_speichern()

        Dim temp_DTV_variabel As Integer

        Dim Para_BZahl(12), Para_mMF(13) As Object
        Dim Para_DataGrid_BZahl_M22(1, 4) As Object
        Dim Para_Daten_mDicke(14) As Object
        Dim Para_Daten_KAufbau(4) As Object

        Dim temp_Part As String

        Dim temp_Pfad As String

        Dim F_AD_Hinweis As New F_AD_Hinweis_

        '*** Projekt noch nicht benannt.

        If RStO_Name = "" Then

            ' Prog_Abfrage is a shared reply code set by the dialogs and cleared before each one.
            ' Here 0 (left unchanged) or 2 ends the save with nothing written; any other value
            ' continues with the entered name.
            Prog_Abfrage = 0
            F_RDO_RSO_Datei_neu.ShowDialog()
            If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then

                F_RDO_RSO_Datei_neu.Close()
                Exit Sub

            Else

                temp_Part = F_RDO_RSO_Datei_neu.TextBox_Name.Text
                ' Project files live in the RStO subfolder of Prog_Projekt_Pfad. The folder must
                ' exist, since DirectoryInfo.GetFiles throws on a missing folder.
                temp_Pfad = Prog_Projekt_Pfad & "RStO\"

                Dim Ordner As DirectoryInfo = New DirectoryInfo(temp_Pfad)
                Dim Dateien As FileInfo() = Ordner.GetFiles("*.RST")
                Dim AnzDateien As Integer = 0
                Dim Startpunkt As Integer

                For Each Datei As FileInfo In Dateien
                    ' The name without extension is the first Len - 4 characters, which drops
                    ' ".RST". Example: "Strasse1.RST" has 12 characters, so Mid keeps the first 8,
                    ' "Strasse1", and compares that with the entered name.
                    Startpunkt = Len(Datei.Name)

                    If Mid(Datei.Name, 1, Startpunkt - 4) = temp_Part Then
                        ' Datei existiert bereits
                        AnzDateien = 1

                    End If
                Next

                ' On a name clash the user must confirm overwriting. Only Prog_Abfrage = 1
                ' continues; anything else returns with nothing saved and RStO_Name still empty.
                If AnzDateien = 1 Then


                    Prog_Abfrage = 0

                    Select Case Prog_SPN_index
                        Case 1
                            F_AD_Hinweis.TextBox.Text = "Die Datei " & temp_Part & " existiert bereits!" & vbNewLine
                            F_AD_Hinweis.TextBox.Text = F_AD_Hinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                        Case 2
                            F_AD_Hinweis.TextBox.Text = "The file " & temp_Part & " already exists!" & vbNewLine
                            F_AD_Hinweis.TextBox.Text = F_AD_Hinweis.TextBox.Text & "With OK all data will be deleted!"
                    End Select

                    F_AD_Hinweis.ShowDialog()
                    If Not Prog_Abfrage = 1 Then Exit Sub

                End If

                ' The name is taken over only after all checks, so a cancelled dialog leaves the
                ' project unnamed.
                RStO_Name = temp_Part

            End If

        End If

        '*** Berechnung Beanspruchung B.
        If F_RDO_Main.RStO_txt_DTVSV.Enabled = True Then
            ' With a fixed DTV, the seven method-1 inputs and Prog_Para_VB(7) fill slots 1 to 8.
            Para_BZahl(1) = F_RDO_Main.RStO_txt_DTVSV.Text
            Para_BZahl(2) = F_RDO_Main.RStO_txt_fa.Text
            Para_BZahl(3) = F_RDO_Main.RStO_txt_qbm.Text
            Para_BZahl(4) = F_RDO_Main.RStO_txt_f1.Text
            Para_BZahl(5) = F_RDO_Main.RStO_txt_f2.Text
            Para_BZahl(6) = F_RDO_Main.RStO_txt_f3.Text
            Para_BZahl(7) = F_RDO_Main.RStO_txt_fz.Text
            Para_BZahl(8) = Prog_Para_VB(7)
        Else
            ' A disabled DTV(SV) box means variable DTV. Slots 1, 2 and 4 to 7 get -1, qbm is kept
            ' as entered and slot 8 stays empty. RStO_oeffnen uses Para_BZahl(1) = -1 as its
            ' signal to reload the DTV table and lock the fields.
            Para_BZahl(1) = -1
            Para_BZahl(2) = -1
            Para_BZahl(3) = F_RDO_Main.RStO_txt_qbm.Text
            Para_BZahl(4) = -1
            Para_BZahl(5) = -1
            Para_BZahl(6) = -1
            Para_BZahl(7) = -1

        End If


        ' Lifetime, B and class are stored as displayed text. B carries the N0 group separators,
        ' which RStO_oeffnen converts back through a Double.
        Para_BZahl(9) = F_RDO_Main.RStO_txt_ND.Text
        Para_BZahl(10) = F_RDO_Main.RStO_txt_BZahl.Text
        Para_BZahl(11) = F_RDO_Main.RStO_txt_BKL.Text

        ' Saving also leaves the JdVF text in the global Prog_Para_VB(9).
        Prog_Para_VB(9) = F_RDO_Main.RStO_txt_JdVF.Text
        Para_BZahl(12) = Prog_Para_VB(9)

        '*** Auswahl Anfangsdatei
        Para_mMF(1) = 2
        ' Mode 2 (ALK) is the default, and a green manual button overrides it with 1. Only these
        ' two values are ever written.
        If F_RDO_Main.RStO_Button_DTA_ALK.BackColor = Color.LightGreen Then Para_mMF(1) = 2
        If F_RDO_Main.RStO_Button_DTA_manuell.BackColor = Color.LightGreen Then Para_mMF(1) = 1

        Para_mMF(2) = F_RDO_Main.RStO_txt_DTVSV_DTA.Text
        ' SelectedItem is Nothing when no ALK entry is chosen; on reopening, an empty value leads
        ' to SelectedIndex -1.
        Para_mMF(3) = F_RDO_Main.RStO_ComboBox_EDTA_ALK.SelectedItem
        Para_mMF(4) = F_RDO_Main.RStO_txt_fA_DTA.Text

        ' Column 0 holds the row labels, so the number of data columns is ColumnCount - 1.
        ' Example: with 3 load classes the grid has 4 columns and 3 are stored.
        Dim SpaltenAnzahl As Integer = F_RDO_Main.RStO_DataGrid_EDTA.ColumnCount - 1

        ' One array row per load class. Row 0 carries only the count at (0, 0), which RStO_oeffnen
        ' uses to rebuild the grid.
        ReDim Para_DataGrid_BZahl_M22(SpaltenAnzahl, 4)

        Para_DataGrid_BZahl_M22(0, 0) = SpaltenAnzahl

        ' Only rows 1 to 3 (axle load, DTA, EDTA) are read. Row 0's numbering is stored as the
        ' column index, which equals what the grid setup writes there. The grid must have at least
        ' four rows, as the setup routines create.
        For Spalte = 1 To SpaltenAnzahl

            Para_DataGrid_BZahl_M22(Spalte, 1) = Spalte
            Para_DataGrid_BZahl_M22(Spalte, 2) = F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(Spalte).Value
            Para_DataGrid_BZahl_M22(Spalte, 3) = F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(Spalte).Value
            Para_DataGrid_BZahl_M22(Spalte, 4) = F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(Spalte).Value

        Next


        ' Slots 5 to 13 of Para_mMF hold the same kinds of value as method-1 slots 4 to 12:
        ' factors, Prog_Para_VB(7), lifetime, B, class and JdVF.
        Para_mMF(5) = F_RDO_Main.RStO_TextBox_f1_M22.Text
        Para_mMF(6) = F_RDO_Main.RStO_TextBox_f2_M22.Text
        Para_mMF(7) = F_RDO_Main.RStO_TextBox_f3_M22.Text
        Para_mMF(8) = F_RDO_Main.RStO_TextBox_fz_M22.Text
        Para_mMF(9) = Prog_Para_VB(7)
        Para_mMF(10) = F_RDO_Main.RStO_TextBox_ND_M22.Text
        Para_mMF(11) = F_RDO_Main.RStO_TextBox_BZahl_M22.Text
        Para_mMF(12) = F_RDO_Main.RStO_TextBox_BK_M22.Text

        Para_mMF(13) = F_RDO_Main.RStO_txt_JdVF_M22.Text

        '*** Mindestdicke des FSOb.
        Para_Daten_mDicke(1) = F_RDO_Main.RStO_Combo_BKL.SelectedItem
        Para_Daten_mDicke(2) = F_RDO_Main.RStO_Combo_FEK.SelectedItem
        Para_Daten_mDicke(3) = F_RDO_Main.RStO_txt_ADicke.Text
        Para_Daten_mDicke(4) = F_RDO_Main.RStO_txt_FZone.Text
        Para_Daten_mDicke(5) = F_RDO_Main.RStO_txt_FZone_Wert.Text
        Para_Daten_mDicke(6) = F_RDO_Main.RStO_txt_KlimaU.Text
        Para_Daten_mDicke(7) = F_RDO_Main.RStO_txt_KlimaU_Wert.Text
        Para_Daten_mDicke(8) = F_RDO_Main.RStO_txt_Wasser.Text
        Para_Daten_mDicke(9) = F_RDO_Main.RStO_txt_Wasser_Wert.Text
        Para_Daten_mDicke(10) = F_RDO_Main.RStO_txt_Grad.Text
        Para_Daten_mDicke(11) = F_RDO_Main.RStO_txt_Grad_Wert.Text
        Para_Daten_mDicke(12) = F_RDO_Main.RStO_txt_Rand.Text
        Para_Daten_mDicke(13) = F_RDO_Main.RStO_txt_Rand_Wert.Text
        Para_Daten_mDicke(14) = F_RDO_Main.RStO_txt_MinDicke.Text

        '*** Konstruktionsaufbau
        Para_Daten_KAufbau(1) = F_RDO_Main.RSTO_Combo_Auswahl_BW.SelectedItem
        Para_Daten_KAufbau(2) = F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedItem
        Para_Daten_KAufbau(3) = F_RDO_Main.RSTO_Combo_Auswahl_wKS.SelectedItem
        Para_Daten_KAufbau(4) = F_RDO_Main.RSTO_txt_Dicke_FSO.Text


        ' The project name label is updated only after both writes return.
        AD_RStO_DV.RStO_txt_speichern(RStO_Name, Para_BZahl, Para_mMF, Para_DataGrid_BZahl_M22, Para_Daten_mDicke, Para_Daten_KAufbau)

        ' Variable DTV values are kept outside the five arrays, so they need this separate write
        ' whenever the DTV(SV) box is disabled.
        If Not F_RDO_Main.RStO_txt_DTVSV.Enabled = True Then

            Call AD_RStO_DV.RStO_txt_DTV_schreiben(RStO_Name, Prog_DTV_variabel, temp_DTV_variabel)

        End If


        F_RDO_Main.Main_txt_Proj_akt.Text = RStO_Name

    End Sub

    ''' <summary>
    ''' Lists stored projects, lets the user pick one and loads its five arrays back into the form.
    ''' The form is cleared with RStO_neu only after a read without error, so a failed read leaves
    ''' the current data in place. Slot indices must match those written by RStO_speichern.
    ''' </summary>
    Public Sub RStO_oeffnen()


        '*** temp Felder
        Dim Für_DGV(1) As Object
        Dim Para_BZahl(12) As Object
        Dim Para_FSO(13) As Object
        Dim Para_DataGrid_BZahl_M22(1, 4) As Object
        Dim Para_mFSO(14) As Object
        Dim Para_Daten_KAufbau(4) As Object


        ' Auslesen aller vorhandenen Rechnungsvorgänge
        Call AD_RStO_DV.RStO_Uebersicht(Für_DGV)

        ' neu definieren der ComboBox
        F_RStO_Datei_oeffnen.ComboBox1.SelectedIndex = -1
        ' The list is rebuilt on every call. Für_DGV(0) holds the number of entries and slots 1 to
        ' n hold the names.
        F_RStO_Datei_oeffnen.ComboBox1.Items.Clear()

        ' schreiben aller Einträge in die ComboBox
        For i = 1 To Für_DGV(0)
            F_RStO_Datei_oeffnen.ComboBox1.Items.Add(Für_DGV(i))
        Next


        ' Abfrage ob ein Eintrag ausgesucht wird
        Prog_Abfrage = 0
        ' Only Prog_Abfrage = 1 counts as a choice. The value is cleared first, so a dialog closed
        ' without setting it opens nothing.
        F_RStO_Datei_oeffnen.ShowDialog()

        ' Wenn ein Eintrag ausgewählt wurde, dann soll dieser geöffnet werden
        If Prog_Abfrage = 1 Then


            '*** Öffnen der gewünschten Datei.
            Dim temp_RStO_Name As String = CType(F_RStO_Datei_oeffnen.ComboBox1.SelectedItem, String)
            ' Fehler is filled by the reader; any value other than 0 skips all updates.
            Dim Fehler As Integer = 0

            Call AD_RStO_DV.RStO_txt_oeffnen(temp_RStO_Name, Para_BZahl, Para_FSO, Para_DataGrid_BZahl_M22, Para_mFSO, Para_Daten_KAufbau, Fehler)

            If Fehler = 0 Then

                '*** Neue Daten
                Call RStO_neu()

                ' Beanspruchung B
                If Para_BZahl(1) = -1 Then
                    ' -1 in slot 1 is the variable-DTV marker written by RStO_speichern. The DTV
                    ' table is read into Prog_DTV_variabel, the method-1 inputs are emptied and
                    ' disabled, and the lifetime becomes read-only, matching the state in which
                    ' the file was saved.
                    Call AD_RStO_DV.RStO_txt_DTV_variabel_öffnen(temp_RStO_Name, Prog_DTV_variabel, Fehler)

                    F_RDO_Main.RStO_txt_DTVSV.Text = ""
                    F_RDO_Main.RStO_txt_DTVSV.Enabled = False
                    F_RDO_Main.RStO_txt_fa.Text = ""
                    F_RDO_Main.RStO_txt_fa.Enabled = False
                    F_RDO_Main.RStO_txt_f1.Text = ""
                    F_RDO_Main.RStO_txt_f1.Enabled = False
                    F_RDO_Main.RStO_txt_f2.Text = ""
                    F_RDO_Main.RStO_txt_f2.Enabled = False
                    F_RDO_Main.RStO_txt_f3.Text = ""
                    F_RDO_Main.RStO_txt_f3.Enabled = False
                    F_RDO_Main.RStO_txt_fz.Text = ""
                    F_RDO_Main.RStO_txt_fz.Enabled = False
                    F_RDO_Main.RStO_txt_qbm.Text = ""
                    F_RDO_Main.RStO_txt_qbm.Enabled = False
                    F_RDO_Main.RStO_txt_ND.ReadOnly = True

                Else
                    ' Fixed-DTV case: the fields are re-enabled and Prog_DTV_variabel(0, 0) is set
                    ' to 0. RStO_BZahl_M1_anzeigen and RStO_drucken read that 0 as "no variable
                    ' DTV".
                    F_RDO_Main.RStO_txt_DTVSV.Enabled = True
                    F_RDO_Main.RStO_txt_fa.Enabled = True
                    F_RDO_Main.RStO_txt_f1.Enabled = True
                    F_RDO_Main.RStO_txt_f2.Enabled = True
                    F_RDO_Main.RStO_txt_f3.Enabled = True
                    F_RDO_Main.RStO_txt_fz.Enabled = True
                    F_RDO_Main.RStO_txt_qbm.Enabled = True
                    F_RDO_Main.RStO_txt_ND.ReadOnly = False
                    Prog_DTV_variabel(0, 0) = 0

                    F_RDO_Main.RStO_txt_DTVSV.Text = Para_BZahl(1)
                    F_RDO_Main.RStO_txt_fa.Text = Para_BZahl(2)
                    F_RDO_Main.RStO_txt_qbm.Text = Para_BZahl(3)
                    F_RDO_Main.RStO_txt_f1.Text = Para_BZahl(4)
                    F_RDO_Main.RStO_txt_f2.Text = Para_BZahl(5)
                    F_RDO_Main.RStO_txt_f3.Text = Para_BZahl(6)
                    F_RDO_Main.RStO_txt_fz.Text = Para_BZahl(7)
                    Prog_Para_VB(7) = Para_BZahl(8)

                End If

                Dim temp_value As Double

                ' The stored B text is converted to a Double and formatted as N0 again, so it
                ' reappears with group separators and without decimals. Both steps use the current
                ' culture.
                F_RDO_Main.RStO_txt_ND.Text = CStr(Para_BZahl(9))
                temp_value = Para_BZahl(10)
                F_RDO_Main.RStO_txt_BZahl.Text = temp_value.ToString("N0")
                F_RDO_Main.RStO_txt_BKL.Text = Para_BZahl(11)

                F_RDO_Main.RStO_txt_JdVF.Text = Para_BZahl(12)

                ' A mode of 0 is read as 2 (ALK). After that, one of the two blocks below sets the
                ' panels and button colors.
                If Para_FSO(1) = 0 Then Para_FSO(1) = 2

                If Para_FSO(1) = 1 Then
                    F_RDO_Main.RStO_Panel_EDTA_ALK.Visible = False
                    F_RDO_Main.RStO_Panel_EDTA_Manuell.Visible = True

                    F_RDO_Main.RStO_Button_DTA_ALK.BackColor = Color.Gainsboro
                    F_RDO_Main.RStO_Button_DTA_manuell.BackColor = Color.LightGreen
                End If
                If Para_FSO(1) = 2 Then
                    F_RDO_Main.RStO_Panel_EDTA_ALK.Visible = True
                    F_RDO_Main.RStO_Panel_EDTA_Manuell.Visible = False

                    F_RDO_Main.RStO_Button_DTA_ALK.BackColor = Color.LightGreen
                    F_RDO_Main.RStO_Button_DTA_manuell.BackColor = Color.Gainsboro
                End If


                F_RDO_Main.RStO_txt_DTVSV_DTA.Text = Para_FSO(2)
                ' An empty stored name leaves the combo unselected; otherwise the text must equal
                ' an item loaded in RStO_Start to be selected.
                If Not Para_FSO(3) = "" Then
                    F_RDO_Main.RStO_ComboBox_EDTA_ALK.SelectedItem = Para_FSO(3)
                Else
                    F_RDO_Main.RStO_ComboBox_EDTA_ALK.SelectedIndex = -1
                End If

                F_RDO_Main.RStO_txt_fA_DTA.Text = Para_FSO(4)

                ' The count at (0, 0) sets the load class number, then the column count (plus one
                ' for the label column). The loop fills rows 0 to 3 of each data column, so the
                ' grid needs four rows at this point.
                F_RDO_Main.RStO_Num_LK.Value = Para_DataGrid_BZahl_M22(0, 0)
                F_RDO_Main.RStO_DataGrid_EDTA.ColumnCount = Para_DataGrid_BZahl_M22(0, 0) + 1


                For Spalte = 1 To Para_DataGrid_BZahl_M22(0, 0)

                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(Spalte).Value = Para_DataGrid_BZahl_M22(Spalte, 1)
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(Spalte).Value = Para_DataGrid_BZahl_M22(Spalte, 2)
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(Spalte).Value = Para_DataGrid_BZahl_M22(Spalte, 3)
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(Spalte).Value = Para_DataGrid_BZahl_M22(Spalte, 4)

                Next


                F_RDO_Main.RStO_TextBox_f1_M22.Text = Para_FSO(5)
                F_RDO_Main.RStO_TextBox_f2_M22.Text = Para_FSO(6)
                F_RDO_Main.RStO_TextBox_f3_M22.Text = Para_FSO(7)
                F_RDO_Main.RStO_TextBox_fz_M22.Text = Para_FSO(8)

                ' Prog_Para_VB(7) is loaded twice, first from method-1 slot 8 and here from
                ' method-2 slot 9; the method-2 value is the one that remains.
                Prog_Para_VB(7) = Para_FSO(9)

                F_RDO_Main.RStO_TextBox_ND_M22.Text = Para_FSO(10)
                temp_value = Para_FSO(11)
                F_RDO_Main.RStO_TextBox_BZahl_M22.Text = temp_value.ToString("N0")
                F_RDO_Main.RStO_TextBox_BK_M22.Text = Para_FSO(12)

                F_RDO_Main.RStO_txt_JdVF_M22.Text = Para_FSO(13)


                ' Combo selections are restored only from non-empty stored text and cleared
                ' otherwise. The construction combos below use the same pattern.
                If Not Para_mFSO(1) = "" Then
                    F_RDO_Main.RStO_Combo_BKL.SelectedItem = Para_mFSO(1)
                Else
                    F_RDO_Main.RStO_Combo_BKL.SelectedIndex = -1
                End If

                If Not Para_mFSO(2) = "" Then
                    F_RDO_Main.RStO_Combo_FEK.SelectedItem = Para_mFSO(2)
                Else
                    F_RDO_Main.RStO_Combo_FEK.SelectedIndex = -1
                End If


                F_RDO_Main.RStO_txt_ADicke.Text = Para_mFSO(3)

                F_RDO_Main.RStO_txt_FZone.Text = Para_mFSO(4)
                F_RDO_Main.RStO_txt_FZone_Wert.Text = Para_mFSO(5)

                F_RDO_Main.RStO_txt_KlimaU.Text = Para_mFSO(6)
                F_RDO_Main.RStO_txt_KlimaU_Wert.Text = Para_mFSO(7)

                F_RDO_Main.RStO_txt_Wasser.Text = Para_mFSO(8)
                F_RDO_Main.RStO_txt_Wasser_Wert.Text = Para_mFSO(9)

                F_RDO_Main.RStO_txt_Grad.Text = Para_mFSO(10)
                F_RDO_Main.RStO_txt_Grad_Wert.Text = Para_mFSO(11)

                F_RDO_Main.RStO_txt_Rand.Text = Para_mFSO(12)
                F_RDO_Main.RStO_txt_Rand_Wert.Text = Para_mFSO(13)

                F_RDO_Main.RStO_txt_MinDicke.Text = Para_mFSO(14)


                '*** Konstruktionsaufbau
                F_RDO_Main.RSTO_txt_Dicke_FSO.Text = Para_Daten_KAufbau(4)

                ' Construction type is restored before load class and layer set. RStO_wKS_setzen
                ' fills the layer set list by construction type, and the stored layer set text can
                ' only be selected if that list already holds it.
                If Not Para_Daten_KAufbau(1) = "" Then
                    F_RDO_Main.RSTO_Combo_Auswahl_BW.SelectedItem = Para_Daten_KAufbau(1)
                Else
                    F_RDO_Main.RSTO_Combo_Auswahl_BW.SelectedIndex = -1
                End If

                If Not Para_Daten_KAufbau(2) = "" Then
                    F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedItem = Para_Daten_KAufbau(2)
                Else
                    F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedIndex = -1
                End If

                If Not Para_Daten_KAufbau(3) = "" Then
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.SelectedItem = Para_Daten_KAufbau(3)
                Else
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.SelectedIndex = -1
                End If


                ' The name is taken over last, so RStO_speichern writes to the opened project from
                ' then on.
                RStO_Name = temp_RStO_Name
                F_RDO_Main.Main_txt_Proj_akt.Text = RStO_Name

            End If


        End If

    End Sub


    ''' <summary>
    ''' Method 1. It reads the traffic inputs and lifetime into a slot array laid out like
    ''' Para_BZahl in RStO_speichern (1 DTV(SV), 2 fA, 3 qBM, 4 to 7 f1, f2, f3, fz, 9 lifetime).
    ''' AD_RStO_BZahl_M12 computes B into Para_BZahl(0, 0), which is shown in N0 format and mapped
    ''' to a load class. Slot 8 is not filled here.
    ''' </summary>
    Public Sub RStO_BZahl_M1_Ber()


        Dim Para_RStO_BZahl(12) As Object

        Dim BZahl As Double
        Dim temp_ND As Double
        Dim Para_BZahl(1, 1) As Object

        Para_RStO_BZahl(2) = Str2Val(F_RDO_Main.RStO_txt_fa.Text)
        Para_RStO_BZahl(4) = Str2Val(F_RDO_Main.RStO_txt_f1.Text)
        Para_RStO_BZahl(5) = Str2Val(F_RDO_Main.RStO_txt_f2.Text)
        Para_RStO_BZahl(6) = Str2Val(F_RDO_Main.RStO_txt_f3.Text)
        Para_RStO_BZahl(7) = Str2Val(F_RDO_Main.RStO_txt_fz.Text)
        Para_RStO_BZahl(3) = Str2Val(F_RDO_Main.RStO_txt_qbm.Text)
        Para_RStO_BZahl(1) = Str2Val(F_RDO_Main.RStO_txt_DTVSV.Text)


        temp_ND = Str2Val(F_RDO_Main.RStO_txt_ND.Text)
        Para_RStO_BZahl(9) = temp_ND

        ' B comes back in element (0, 0). RStO_BZahl_M1_anzeigen uses the same call with a fuller
        ' array to get the yearly table.
        Call AD_RStO_BZahl_M12(Para_RStO_BZahl, Para_BZahl)
        BZahl = Para_BZahl(0, 0)
        F_RDO_Main.RStO_txt_BZahl.Text = BZahl.ToString("N0")

        '*** Bestimmung der zugehörigen Belastungsklasse.
        If BZahl > 32000000 Then
            ' Class limits: above 32 million BK100, above 10 million BK32, above 3.2 million BK10,
            ' above 1.8 million BK3,2, above 1 million BK1,8, above 300 000 BK1,0, and up to 300
            ' 000 BK0,3. The ranges do not overlap, so exactly one branch sets the text. Example:
            ' B = 2 500 000 lies above 1 800 000 and at most 3 200 000, giving BK3,2.
            F_RDO_Main.RStO_txt_BKL.Text = "BK100"
        End If
        If BZahl > 10000000 And BZahl <= 32000000 Then
            F_RDO_Main.RStO_txt_BKL.Text = "BK32"
        End If
        If BZahl > 3200000 And BZahl <= 10000000 Then
            F_RDO_Main.RStO_txt_BKL.Text = "BK10"
        End If
        If BZahl > 1800000 And BZahl <= 3200000 Then
            F_RDO_Main.RStO_txt_BKL.Text = "BK3,2"
        End If
        If BZahl > 1000000 And BZahl <= 1800000 Then
            F_RDO_Main.RStO_txt_BKL.Text = "BK1,8"
        End If
        If BZahl > 300000 And BZahl <= 1000000 Then
            F_RDO_Main.RStO_txt_BKL.Text = "BK1,0"
        End If
        If BZahl <= 300000 Then
            F_RDO_Main.RStO_txt_BKL.Text = "BK0,3"
        End If

    End Sub

    ''' <summary>
    ''' Shows the year-by-year breakdown of method 1 in F_RStO_B_anzeigen. It fills
    ''' ZALDETEC_RStO_BZahl from the form in the same slot order RStO_drucken uses for method 1. It
    ''' then recomputes with AD_RStO_BZahl_M12 and copies the result table into the grid.
    ''' </summary>
    Public Sub RStO_BZahl_M1_anzeigen()

        Dim temp_int As Integer
        Dim temp_double As Double
        Dim temp_Str As String

        '*** Prüfen ob Berechnung schon durchgeführt wurde
        If Not F_RDO_Main.RStO_txt_BZahl.Text = Nothing Then

            ' Runs only while a B value is displayed; an empty text box compares equal to Nothing.
            ' Slot 0 = 1 marks method 1, the same code RStO_drucken uses.
            ZALDETEC_RStO_BZahl(0) = 1


            ' With a variable DTV table loaded, the single-value inputs are replaced by the word
            ' variabel and slots 7 and 8 stay empty.
            If Prog_DTV_variabel(0, 0) > 0 Then
                ZALDETEC_RStO_BZahl(1) = "variabel"
                ZALDETEC_RStO_BZahl(2) = "variabel"
                ZALDETEC_RStO_BZahl(3) = "variabel"
                ZALDETEC_RStO_BZahl(4) = "variabel"
                ZALDETEC_RStO_BZahl(5) = "variabel"
                ZALDETEC_RStO_BZahl(6) = "variabel"
                ZALDETEC_RStO_BZahl(7) = Nothing
                ZALDETEC_RStO_BZahl(8) = Nothing
            Else
                ' These implicit conversions from text to Integer and Double follow the current
                ' culture; a non-numeric entry raises a conversion error.
                temp_int = F_RDO_Main.RStO_txt_DTVSV.Text
                ZALDETEC_RStO_BZahl(1) = temp_int
                temp_double = F_RDO_Main.RStO_txt_fa.Text
                ZALDETEC_RStO_BZahl(2) = temp_double
                temp_double = F_RDO_Main.RStO_txt_qbm.Text
                ZALDETEC_RStO_BZahl(3) = temp_double
                temp_double = F_RDO_Main.RStO_txt_f1.Text
                ZALDETEC_RStO_BZahl(4) = temp_double
                temp_double = F_RDO_Main.RStO_txt_f2.Text
                ZALDETEC_RStO_BZahl(5) = temp_double
                temp_double = F_RDO_Main.RStO_txt_f3.Text
                ZALDETEC_RStO_BZahl(6) = temp_double
                temp_double = F_RDO_Main.RStO_txt_fz.Text
                ZALDETEC_RStO_BZahl(7) = temp_double
                temp_int = Prog_Para_VB(7)
                ZALDETEC_RStO_BZahl(8) = temp_int
            End If


            temp_int = F_RDO_Main.RStO_txt_ND.Text
            ZALDETEC_RStO_BZahl(9) = temp_int

            ' B is parsed back from its N0 text and formatted again, so slot 10 holds the same
            ' grouped text as the form.
            temp_double = F_RDO_Main.RStO_txt_BZahl.Text
            ZALDETEC_RStO_BZahl(10) = temp_double.ToString("N0")

            temp_Str = F_RDO_Main.RStO_txt_BKL.Text
            ZALDETEC_RStO_BZahl(11) = temp_Str

            ' An empty JdVF becomes 0 so the computation always gets a number.
            If F_RDO_Main.RStO_txt_JdVF.Text = Nothing Then
                ZALDETEC_RStO_BZahl(12) = 0
            Else
                ZALDETEC_RStO_BZahl(12) = F_RDO_Main.RStO_txt_JdVF.Text
            End If


            ' B is recomputed from the display data. ZALDETEC_BZahl receives one row per year in
            ' columns 1 to 11 and the total in millions at (0, 1).
            Call AD_RStO_BZahl_M12(ZALDETEC_RStO_BZahl, ZALDETEC_BZahl)

            ' Row 0 carries the labels in place of the hidden column headers. The grid must
            ' already have at least 11 columns, since cells 0 to 10 are addressed.
            F_RStO_B_anzeigen.DataGrid_B.ColumnHeadersVisible = False
            F_RStO_B_anzeigen.DataGrid_B.RowCount = 1
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(0).Value = "Nutzungsjahr"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(0).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(0).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(1).Value = "1+pz"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(1).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(1).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(2).Value = "DTV(SV)"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(2).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(2).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(3).Value = "fA"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(3).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(3).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(4).Value = "DTA(SV)"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(4).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(4).Style.BackColor = Color.LightGray

            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(5).Value = "qBM"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(5).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(5).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(6).Value = "f1"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(6).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(6).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(7).Value = "f2"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(7).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(7).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(8).Value = "f3"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(8).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(8).Style.BackColor = Color.LightGray
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(9).Value = "Tage/Jahr"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(9).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(9).Style.BackColor = Color.LightGray

            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(10).Value = "B"
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(10).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(0).Cells(10).Style.BackColor = Color.LightGray


            ' One label row, one row per year and a sum row. Example: a 30-year lifetime gives
            ' RowCount 32, with years in rows 1 to 30 and the sum in row 31.
            F_RStO_B_anzeigen.DataGrid_B.RowCount = ZALDETEC_RStO_BZahl(9) + 2
            For i = 1 To ZALDETEC_RStO_BZahl(9)

                For j = 1 To 11

                    ' ZALDETEC_BZahl columns 1 to 11 map to grid cells 0 to 10.
                    F_RStO_B_anzeigen.DataGrid_B.Rows(i).Cells(j - 1).Value = ZALDETEC_BZahl(i, j)
                    F_RStO_B_anzeigen.DataGrid_B.Rows(i).Cells(j - 1).ReadOnly = True

                    ' The year in source column 1 and the yearly B in source column 11 are shaded
                    ' like the label row.
                    If j = 1 Or j = 11 Then
                        F_RStO_B_anzeigen.DataGrid_B.Rows(i).Cells(j - 1).Style.BackColor = Color.LightGray
                    End If

                Next

            Next

            F_RStO_B_anzeigen.DataGrid_B.Rows(ZALDETEC_RStO_BZahl(9) + 1).Cells(9).Value = "∑ B"
            F_RStO_B_anzeigen.DataGrid_B.Rows(ZALDETEC_RStO_BZahl(9) + 1).Cells(9).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(ZALDETEC_RStO_BZahl(9) + 1).Cells(9).Style.BackColor = Color.LightGray

            ' The total is shown with the suffix Mio, exactly as the callee delivers it and
            ' without further formatting.
            F_RStO_B_anzeigen.DataGrid_B.Rows(ZALDETEC_RStO_BZahl(9) + 1).Cells(10).Value = ZALDETEC_BZahl(0, 1) & " Mio"
            F_RStO_B_anzeigen.DataGrid_B.Rows(ZALDETEC_RStO_BZahl(9) + 1).Cells(10).ReadOnly = True
            F_RStO_B_anzeigen.DataGrid_B.Rows(ZALDETEC_RStO_BZahl(9) + 1).Cells(10).Style.BackColor = Color.LightGray


            F_RStO_B_anzeigen.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Method 2. It takes the factors and lifetime from the method-2 boxes and builds a
    ''' per-load-class table from the grid, where EDTA = DTA × (AL / 10)^4, rounded to three
    ''' decimals. EDTA values are written back to grid row 3 and summed into (0, 1).
    ''' AD_RStO_BZahl_M22 then computes B into Para_BZahl(0, 0), and the method-1 class limits give
    ''' the class. Slots 1 to 3 of Para_RStO_BZahl stay empty here.
    ''' </summary>
    Public Sub RStO_BZahl_M2_Ber()


        Dim BZahl As Double
        Dim temp_ND As Double
        Dim Para_BZahl(1, 1) As Object

        Dim SpaltenAnzahl As Integer
        Dim Para_RStO_BZahl(9), Para_ZALDETEC_RStO_EDTA(1, 3) As Object

        Para_RStO_BZahl(4) = Str2Val(F_RDO_Main.RStO_TextBox_f1_M22.Text)
        Para_RStO_BZahl(5) = Str2Val(F_RDO_Main.RStO_TextBox_f2_M22.Text)
        Para_RStO_BZahl(6) = Str2Val(F_RDO_Main.RStO_TextBox_f3_M22.Text)
        Para_RStO_BZahl(7) = Str2Val(F_RDO_Main.RStO_TextBox_fz_M22.Text)

        temp_ND = Str2Val(F_RDO_Main.RStO_TextBox_ND_M22.Text)
        Para_RStO_BZahl(9) = temp_ND

        SpaltenAnzahl = F_RDO_Main.RStO_DataGrid_EDTA.ColumnCount - 1

        ' Without data columns there is nothing to compute; the B and class boxes keep their
        ' previous text.
        If SpaltenAnzahl < 1 Then Exit Sub


        ' The ReDim replaces the declared shape with one row per load class and columns 1 to 4.
        ' Row 0 only holds the EDTA sum at (0, 1), which starts empty and grows by each column's
        ' EDTA.
        ReDim Para_ZALDETEC_RStO_EDTA(SpaltenAnzahl, 4)


        For Spalte = 1 To SpaltenAnzahl

            Para_ZALDETEC_RStO_EDTA(Spalte, 1) = Spalte
            Para_ZALDETEC_RStO_EDTA(Spalte, 2) = Str2Val(F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(Spalte).Value)
            Para_ZALDETEC_RStO_EDTA(Spalte, 3) = Str2Val(F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(Spalte).Value)

            ' Example: AL = 11.5 t and DTA = 100 give (11.5 / 10)^4 = 1.74900625; times 100 this
            ' is 174.900625, rounded to 174.901. An axle load of 10 t leaves DTA unchanged.
            Para_ZALDETEC_RStO_EDTA(Spalte, 4) = Math.Round(Para_ZALDETEC_RStO_EDTA(Spalte, 3) * ((Para_ZALDETEC_RStO_EDTA(Spalte, 2) / 10) ^ 4), 3)

            ' Row 3 is overwritten with the computed EDTA, so that row is output, not input.
            F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(Spalte).Value = Para_ZALDETEC_RStO_EDTA(Spalte, 4)

            Para_ZALDETEC_RStO_EDTA(0, 1) = Para_ZALDETEC_RStO_EDTA(0, 1) + Para_ZALDETEC_RStO_EDTA(Spalte, 4)

        Next


        Call AD_RStO_BZahl_M22(Para_RStO_BZahl, Para_ZALDETEC_RStO_EDTA, Para_BZahl)
        BZahl = Para_BZahl(0, 0)
        F_RDO_Main.RStO_TextBox_BZahl_M22.Text = BZahl.ToString("N0")


        '*** Bestimmung der zugehörigen Belastungsklasse.
        If BZahl > 32000000 Then
            ' Same limits as in RStO_BZahl_M1_Ber. RStO_drucken compares this text with the
            ' method-1 class and the selected construction class item, so spellings such as BK3,2
            ' with a comma must match that item.
            F_RDO_Main.RStO_TextBox_BK_M22.Text = "BK100"
        End If
        If BZahl > 10000000 And BZahl <= 32000000 Then
            F_RDO_Main.RStO_TextBox_BK_M22.Text = "BK32"
        End If
        If BZahl > 3200000 And BZahl <= 10000000 Then
            F_RDO_Main.RStO_TextBox_BK_M22.Text = "BK10"
        End If
        If BZahl > 1800000 And BZahl <= 3200000 Then
            F_RDO_Main.RStO_TextBox_BK_M22.Text = "BK3,2"
        End If
        If BZahl > 1000000 And BZahl <= 1800000 Then
            F_RDO_Main.RStO_TextBox_BK_M22.Text = "BK1,8"
        End If
        If BZahl > 300000 And BZahl <= 1000000 Then
            F_RDO_Main.RStO_TextBox_BK_M22.Text = "BK1,0"
        End If
        If BZahl <= 300000 Then
            F_RDO_Main.RStO_TextBox_BK_M22.Text = "BK0,3"
        End If


    End Sub

    ''' <summary>
    ''' Lays out the manual load class grid for the count in RStO_Num_LK. It has four rows (number,
    ''' axle load AL, DTA, EDTA) and a label column plus one column per load class. Row 0 and column
    ''' 0 are read-only and grey; column 0 is 50 wide and the data columns 60. Example: a count of 3
    ''' gives 4 columns, numbered 1 to 3 in row 0. Cells in rows 1 to 3 of the data columns are not
    ''' written here.
    ''' </summary>
    Public Sub RStO_BZahl_M22_Anz_LK()

        ' Variablendeklaration
        Dim Spalte As Int32 = Convert.ToInt32(F_RDO_Main.RStO_Num_LK.Value)

        ' Anzahl Zeilen 4

        F_RDO_Main.RStO_DataGrid_EDTA.RowCount = 4
        ' RowCount is set first so rows 1 to 3 exist before their label cells are written; a count
        ' of 0 leaves only the label column.
        F_RDO_Main.RStO_DataGrid_EDTA.ColumnCount = Spalte + 1


        ' Spaltenbreite LK festlegen auf 50
        F_RDO_Main.RStO_DataGrid_EDTA.Columns(0).Width = 50
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(0).Value = "LK"
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(0).ReadOnly = True
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(0).Style.BackColor = Color.LightGray

        ' Zeilenbeschriftung festlegen
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(0).Value = "AL [t]"
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(0).ReadOnly = True
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(0).Style.BackColor = Color.LightGray

        F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(0).Value = "DTA"
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(0).ReadOnly = True
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(0).Style.BackColor = Color.LightGray

        F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(0).Value = "EDTA"
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(0).ReadOnly = True
        F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(0).Style.BackColor = Color.LightGray


        For i = 1 To Spalte

            F_RDO_Main.RStO_DataGrid_EDTA.Columns(i).Width = 60
            F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(i).Value = i
            F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(i).ReadOnly = True
            F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(i).Style.BackColor = Color.LightGray

        Next

    End Sub

    ''' <summary>
    ''' Fills the grid from the chosen ALK entry k (combo index plus 1). H_ALK(k, 0, 1) gives the
    ''' number of load classes, (k, i, 1) the axle load of class i and (k, i, 2) a factor for DTA.
    ''' It runs only with an entry selected, a DTV(SV) text present and a non-zero fA; otherwise the
    ''' grid is left as it is.
    ''' </summary>
    Public Sub RStO_BZahl_M22_Anz_LK_ALK()

        Dim SpaltenAnzahl As Integer = F_RDO_Main.RStO_ComboBox_EDTA_ALK.SelectedIndex + 1


        If SpaltenAnzahl = 0 Then Exit Sub

        Dim temp_DTV As Int64 = 0

        If Not F_RDO_Main.RStO_txt_DTVSV_DTA.Text = Nothing Then
            ' The DTV text is converted to Int64 implicitly, so a non-numeric entry fails here.
            temp_DTV = F_RDO_Main.RStO_txt_DTVSV_DTA.Text

            Dim SpaltenAnz As Integer
            Dim DTA_0, EDTA_0 As Double
            Dim Summe_fA As Double = 0.0

            If Not F_RDO_Main.RStO_txt_fA_DTA.Text = Nothing Then
                Summe_fA = F_RDO_Main.RStO_txt_fA_DTA.Text
                If Not Summe_fA = 0 Then
                    ' Example: if the chosen entry's count is 5, the grid gets 6 columns, the
                    ' label column plus load classes 1 to 5.
                    SpaltenAnz = H_ALK(SpaltenAnzahl, 0, 1)

                    F_RDO_Main.RStO_DataGrid_EDTA.RowCount = 4
                    F_RDO_Main.RStO_DataGrid_EDTA.ColumnCount = SpaltenAnz + 1

                    ' Spaltenbreite LK festlegen auf 50
                    F_RDO_Main.RStO_DataGrid_EDTA.Columns(0).Width = 50
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(0).Value = "LK"
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(0).ReadOnly = True
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(0).Style.BackColor = Color.LightGray

                    ' Zeilenbeschriftung festlegen
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(0).Value = "AL [t]"
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(0).ReadOnly = True
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(0).Style.BackColor = Color.LightGray

                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(0).Value = "DTA"
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(0).ReadOnly = True
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(0).Style.BackColor = Color.LightGray

                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(0).Value = "EDTA"
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(0).ReadOnly = True
                    F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(0).Style.BackColor = Color.LightGray


                    For i = 1 To SpaltenAnz

                        F_RDO_Main.RStO_DataGrid_EDTA.Columns(i).Width = 60
                        F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(i).Value = i
                        F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(i).ReadOnly = True
                        F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(i).Style.BackColor = Color.LightGray


                        ' Row 1 takes the axle load straight from H_ALK; rows 2 and 3 are filled
                        ' only for a positive DTV.
                        F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(i).Value = H_ALK(SpaltenAnzahl, i, 1)

                        If temp_DTV > 0 Then

                            ' DTA = factor × DTV(SV) × fA, rounded to three decimals. Example:
                            ' factor 0.2, DTV(SV) 1000 and fA 4.5 give 900. With AL = 11.5 t, EDTA
                            ' = 1.74900625 × 900 = 1574.105625, rounded to 1574.106.
                            DTA_0 = Math.Round(H_ALK(SpaltenAnzahl, i, 2) * temp_DTV * Summe_fA, 3)
                            F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(i).Value = DTA_0

                            ' Same fourth-power rule as RStO_BZahl_M2_Ber, so manual and ALK
                            ' filling produce row 3 on the same basis.
                            EDTA_0 = Math.Round((H_ALK(SpaltenAnzahl, i, 1) / 10) ^ 4 * DTA_0, 3)
                            F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(i).Value = EDTA_0

                        Else

                            ' A DTV of 0 or less clears DTA and EDTA, so no values remain from an
                            ' earlier fill.
                            F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(i).Value = Nothing
                            F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(i).Value = Nothing

                        End If

                    Next

                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Minimum thickness of the frost-resistant structure: an initial thickness from load class and
    ''' frost class, plus the sum of five local additions or reductions. Both results go to the
    ''' form. F2 gives 55, 50 or 40 and F3 gives 65, 60 or 50, for BK100 to BK10, BK3,2 to BK1,0 and
    ''' BK0,3 respectively. Any other frost class or a missing choice leaves 0.
    ''' </summary>
    Public Sub RStO_MDicke_fsOB_berechnen()

        Dim BKL As String = ""
        If Not F_RDO_Main.RStO_Combo_BKL.SelectedIndex = -1 Then
            BKL = F_RDO_Main.RStO_Combo_BKL.SelectedItem
        End If
        Dim FEK As String = ""
        If Not F_RDO_Main.RStO_Combo_FEK.SelectedIndex = -1 Then
            FEK = F_RDO_Main.RStO_Combo_FEK.SelectedItem
        End If

        Dim ADicke As Integer = 0
        Dim Dicke_FSO As Integer = 0

        ' Both combos must be chosen; if either is missing, the result is 0 plus the additions.
        If Not BKL = "" And Not FEK = "" Then

            '*** Bestimmung der Ausgangsdicke.
            If FEK = "F2" Then
                If BKL = "BK100" Or BKL = "BK32" Or BKL = "BK10" Then ADicke = 55
                If BKL = "BK3,2" Or BKL = "BK1,8" Or BKL = "BK1,0" Then ADicke = 50
                If BKL = "BK0,3" Then ADicke = 40
            End If
            If FEK = "F3" Then
                If BKL = "BK100" Or BKL = "BK32" Or BKL = "BK10" Then ADicke = 65
                If BKL = "BK3,2" Or BKL = "BK1,8" Or BKL = "BK1,0" Then ADicke = 60
                If BKL = "BK0,3" Then ADicke = 50
            End If
        End If

        ' The Integer is shown through implicit conversion to text. RStO_drucken refuses to print
        ' while this value is 0.
        F_RDO_Main.RStO_txt_ADicke.Text = ADicke


        '*** Bestimmung der Mehr und Minderdicken.
        '*** Umwandlung aller Eingabewerte in Integer Werte.
        Dim Para_mMF(5) As Integer
        ' The five values go into an Integer array, so a fractional result would be rounded on
        ' assignment. Their order differs from the panel order, which has no effect since only the
        ' sum is used.
        Para_mMF(1) = Str2Val(F_RDO_Main.RStO_txt_FZone_Wert.Text)
        Para_mMF(2) = Str2Val(F_RDO_Main.RStO_txt_Grad_Wert.Text)
        Para_mMF(3) = Str2Val(F_RDO_Main.RStO_txt_Rand_Wert.Text)
        Para_mMF(4) = Str2Val(F_RDO_Main.RStO_txt_Wasser_Wert.Text)
        Para_mMF(5) = Str2Val(F_RDO_Main.RStO_txt_KlimaU_Wert.Text)

        Para_mMF(0) = 0

        ' Slot 0 collects the sum. Example: F3 with BK1,8 gives 60; additions of +5, -5, 0, +5 and
        ' 0 sum to 5, so the minimum thickness is 65.
        For i = 1 To 5
            Para_mMF(0) = Para_mMF(0) + Para_mMF(i)
        Next

        '*** Bestimmung der Mindestdicke des FS Ob.
        Dicke_FSO = ADicke + Para_mMF(0)

        F_RDO_Main.RStO_txt_MinDicke.Text = Dicke_FSO

    End Sub

    ''' <summary>
    ''' Draws the construction preview when construction type, load class, layer set and a positive
    ''' thickness are all given. AD_RStO_KAufbau_gen fills Para_Grafik_KAufbau from these four
    ''' numbers, and AD_Grafik_Bef_Aufbau turns the table into a bitmap for the preview box.
    ''' temp_index 2 selects drawing mode 2; any other value selects mode 1. If any check fails, the
    ''' preview keeps its previous image.
    ''' </summary>
    Public Sub RStO_KAufbau_darstellen(ByVal temp_index As Integer)

        Dim Bauweise, BKL, wKS As Integer

        Dim Para_Grafik_KAufbau(1, 7) As Object
        Dim tempDicke_FSO As Integer

        Dim Bild_Vorschau As New Bitmap(550, 550)
        Dim Bild_temp_Vorschau As New Bitmap(550, 550)

        Dim Zeicheneinheit As Graphics
        Zeicheneinheit = Graphics.FromImage(Bild_Vorschau)
        ' Bild_leer_Vorschau keeps a reference to the first bitmap because Bild_Vorschau is later
        ' replaced by the drawn image that the preview box keeps. Disposing through this reference
        ' at the end frees the first bitmap without touching the shown one.
        Dim Bild_leer_Vorschau As Bitmap = Bild_Vorschau


        ' Combo indices are passed on plus one, so -1 (nothing chosen) becomes 0 and stops here.
        ' The numeric codes therefore depend on the item order in each combo.
        Bauweise = F_RDO_Main.RSTO_Combo_Auswahl_BW.SelectedIndex + 1
        If Bauweise > 0 Then

            BKL = F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedIndex + 1
            If BKL > 0 Then

                wKS = F_RDO_Main.RSTO_Combo_Auswahl_wKS.SelectedIndex + 1
                If wKS > 0 Then

                    ' The entered thickness is multiplied by 10 before it is passed on, as
                    ' RStO_drucken also does. Example: 65 becomes 650.
                    tempDicke_FSO = Str2Val(F_RDO_Main.RSTO_txt_Dicke_FSO.Text) * 10
                    If tempDicke_FSO > 0 Then

                        Call AD_RStO_KAufbau_gen(Bauweise, wKS, BKL, tempDicke_FSO, Para_Grafik_KAufbau)

                        ' A count of 0 in (0, 0) means nothing was generated, so the preview is
                        ' cleared.
                        If Para_Grafik_KAufbau(0, 0) = 0 Then
                            F_RDO_Main.RStO_PicBox_Vorschau.Image = Nothing
                        Else
                            ' Copies column 5 of row (0, 0) - 1 into (0, 4) before drawing.
                            ' Example: with (0, 0) = 5, the value comes from row 4.
                            Para_Grafik_KAufbau(0, 4) = Para_Grafik_KAufbau(Para_Grafik_KAufbau(0, 0) - 1, 5)

                            If temp_index = 2 Then
                                ' text
                                Bild_Vorschau = AD_Grafik_Bef_Aufbau(Para_Grafik_KAufbau, 2)

                            Else
                                'KBZahlen
                                Bild_Vorschau = AD_Grafik_Bef_Aufbau(Para_Grafik_KAufbau, 1)

                            End If

                            F_RDO_Main.RStO_PicBox_Vorschau.Image = Bild_Vorschau

                        End If

                    End If

                End If

            End If

        End If

        ' The Graphics object drew on the first bitmap and is released before it; the image
        ' assigned to the preview box stays alive.
        Zeicheneinheit.Dispose()
        Bild_leer_Vorschau.Dispose()
        Bild_temp_Vorschau.Dispose()

    End Sub

    ''' <summary>
    ''' Refills the layer set combo for the chosen construction type (combo index plus one, codes 1
    ''' to 7). Each item's position, plus one, becomes the code that RStO_KAufbau_darstellen and
    ''' RStO_drucken pass on, so reordering items changes which build-up is generated. Nothing
    ''' happens while no construction type is chosen.
    ''' </summary>
    Public Sub RStO_wKS_setzen()

        Dim Bauweise As Integer
        Bauweise = F_RDO_Main.RSTO_Combo_Auswahl_BW.SelectedIndex + 1

        If Bauweise > 0 Then

            ' The list is cleared first so entries of the previous type never mix with the new
            ' ones; any earlier layer set selection is lost.
            F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Clear()
            F_RDO_Main.RSTO_Combo_Auswahl_wKS.SelectedItem = -1

            ' Types 1 to 3 offer four entries each, types 4 to 6 seven each and type 7 two.
            Select Case Bauweise

                Case 1 '"Asphaltdecke auf ungebundener Tragschicht"
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("nach (Tafel 1, Zeile 1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT (Tafel 1, Zeile 2.1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 1, Zeile 3)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS (Tafel 1, Zeile 4)")

                Case 2 '"Betondecke auf ungebundener Tragschicht"
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT (Tafel 2, Zeile 1.1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf ATS (Tafel 2, Zeile 2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 2, Zeile 3.2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("nach (Tafel 2, Zeile 4)")

                Case 3 '"Asphaltdecke auf Tragschicht mit hyd. Bindemittel"
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 3, Zeile 1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS (Tafel 3, Zeile 2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf wasserd. ATS (Tafel 3, Zeile 4)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf Dränbeton (Tafel 3, Zeile 7)")

                Case 4 '"Pflaster auf ungebundener Tragschicht"
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf Frostschutzschicht (Tafel 1, Zeile 1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT und FSS (Tafel 1, Zeile 2.1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 1, Zeile 2.2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 1, Zeile 2.3)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS und FSS (Tafel 1, Zeile 3)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS und FSS (Tafel 1, Zeile 4)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS oder KTS (Tafel 1, Zeile 5)")

                Case 5 '"Pflaster auf ungebundener Tragschicht mit Frostschutzschicht"
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT und FSS (Tafel 2, Zeile 1.1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 2, Zeile 1.2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 2, Zeile 1.3)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf ATS und FSS (Tafel 2, Zeile 2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 2, Zeile 3.1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS und FSS (Tafel 2, Zeile 3.2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf FSS (Tafel 2, Zeile 4)")

                Case 6 '"Pflaster auf Tragschicht mit hydraulischem Bindemittel"
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS und FSS (Tafel 3, Zeile 1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS und FSS (Tafel 3, Zeile 2)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS oder KTS (Tafel 3, Zeile 3)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf wasserd. ATS und FSS (Tafel 3, Zeile 4)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf wd. ATS und STS/FSS (Tafel 3, Zeile 5)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf wd. ATS und KTS/FSS (Tafel 3, Zeile 6)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("auf Dränbeton und FSS (Tafel 3, Zeile 7)")

                Case 7 '"Zweilagige Decke aus Asphalt über Betondecke"
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("Asphaltdecke auf ATS (Tafel 4, Zeile 1)")
                    F_RDO_Main.RSTO_Combo_Auswahl_wKS.Items.Add("Betondecke auf HGT (Tafel 4, Zeile 2)")

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Collects the construction, load and thickness data into the ZALDETEC_ arrays and prints the
    ''' report only when every part is filled. The arrays are filled step by step, so after an
    ''' incomplete run the earlier slots keep the new values. The ReDim at the start clears the
    ''' construction slots on every call.
    ''' </summary>
    Public Sub RStO_drucken()

        '*** Zusammenstellung der Daten.
        ReDim ZALDETEC_RStO_KAufbau(4)

        '*** Bauweise.
        Dim Bauweise As Integer = F_RDO_Main.RSTO_Combo_Auswahl_BW.SelectedIndex + 1
        ' Construction type, load class, layer set and thickness are checked and stored in this
        ' order. The first missing value falls through the nested blocks to the error message at
        ' the end.
        If Bauweise > 0 Then
            ZALDETEC_RStO_KAufbau(1) = Bauweise

            '*** BKL
            Dim BKL As Integer = F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedIndex + 1
            If BKL > 0 Then
                ZALDETEC_RStO_KAufbau(2) = BKL

                '*** wKS
                Dim wKS As Integer = F_RDO_Main.RSTO_Combo_Auswahl_wKS.SelectedIndex + 1
                If wKS > 0 Then
                    ZALDETEC_RStO_KAufbau(3) = wKS

                    ' Thickness is scaled by 10 as in RStO_KAufbau_darstellen; 0 or less counts as
                    ' missing.
                    Dim Dicke_FSO As Integer = Str2Val(F_RDO_Main.RSTO_txt_Dicke_FSO.Text) * 10
                    If Dicke_FSO > 0 Then
                        ZALDETEC_RStO_KAufbau(4) = Dicke_FSO

                        Dim temp_Methode As Integer
                        Dim temp_Int As Integer
                        Dim temp_double As Double
                        Dim temp_Str As String


                        Dim temp_BZahl, temp_M22 As String


                        ' The load classes from method 1 and method 2 are compared with the
                        ' construction class to decide which method's data goes into the report.
                        temp_BZahl = F_RDO_Main.RStO_txt_BKL.Text
                        temp_M22 = F_RDO_Main.RStO_TextBox_BK_M22.Text

                        Dim temp_BKL As String

                        ' With neither method computed, the empty branch skips all report data and
                        ' the run ends at the error message.
                        If temp_BZahl = "" And temp_M22 = "" Then

                        Else


                            ' Both methods gave the same class. It must equal the construction
                            ' class, and then a dialog lets the user pick the method, preset to
                            ' method 1. Any reply other than Prog_Abfrage = 1 ends the print
                            ' without a message.
                            If temp_BZahl = temp_M22 Then
                                ' die gleiche Belastungsklasse aus Methode 1 und 2
                                temp_BKL = CType(F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedItem, String)

                                If Not temp_BKL = temp_BZahl Then
                                    '*** falscher Aufbau

                                    GoTo weiter

                                Else

                                    F_RStO_ZALDETEC_BZahl.RadioButton1.Checked = True
                                    F_RStO_ZALDETEC_BZahl.RadioButton2.Checked = False
                                    Prog_Abfrage = 0
                                    F_RStO_ZALDETEC_BZahl.ShowDialog()
                                    If Not Prog_Abfrage = 1 Then Exit Sub

                                    If F_RStO_ZALDETEC_BZahl.RadioButton1.Checked Then temp_Methode = 1
                                    If F_RStO_ZALDETEC_BZahl.RadioButton2.Checked Then temp_Methode = 2
                                    F_RStO_ZALDETEC_BZahl.Close()

                                End If
                            Else
                                ' Different classes: the method whose class equals the
                                ' construction class is used. Example: method 1 BK10, method 2
                                ' BK32 and construction BK32 give method 2. A construction class
                                ' matching neither jumps to the error message.
                                temp_BKL = CType(F_RDO_Main.RSTO_Combo_Auswahl_BK.SelectedItem, String)

                                If temp_BKL = temp_BZahl Then temp_Methode = 1
                                If temp_BKL = temp_M22 Then temp_Methode = 2
                                If temp_BKL <> temp_BZahl And temp_BKL <> temp_M22 Then '*** falscher Aufbau
                                    GoTo weiter
                                End If
                            End If


                            ' Method-1 data is gathered as in RStO_BZahl_M1_anzeigen, then
                            ' AD_RStO_BZahl_M12 refills ZALDETEC_BZahl for the report.
                            If temp_Methode = 1 Then

                                ZALDETEC_RStO_BZahl(0) = 1
                                If Prog_DTV_variabel(0, 0) > 0 Then
                                    ZALDETEC_RStO_BZahl(1) = "variabel"
                                    ZALDETEC_RStO_BZahl(2) = "variabel"
                                    ZALDETEC_RStO_BZahl(3) = "variabel"
                                    ZALDETEC_RStO_BZahl(4) = "variabel"
                                    ZALDETEC_RStO_BZahl(5) = "variabel"
                                    ZALDETEC_RStO_BZahl(6) = "variabel"
                                    ZALDETEC_RStO_BZahl(7) = Nothing
                                    ZALDETEC_RStO_BZahl(8) = Nothing

                                Else
                                    temp_Int = F_RDO_Main.RStO_txt_DTVSV.Text
                                    ZALDETEC_RStO_BZahl(1) = temp_Int
                                    temp_double = F_RDO_Main.RStO_txt_fa.Text
                                    ZALDETEC_RStO_BZahl(2) = temp_double
                                    temp_double = F_RDO_Main.RStO_txt_qbm.Text
                                    ZALDETEC_RStO_BZahl(3) = temp_double
                                    temp_double = F_RDO_Main.RStO_txt_f1.Text
                                    ZALDETEC_RStO_BZahl(4) = temp_double
                                    temp_double = F_RDO_Main.RStO_txt_f2.Text
                                    ZALDETEC_RStO_BZahl(5) = temp_double
                                    temp_double = F_RDO_Main.RStO_txt_f3.Text
                                    ZALDETEC_RStO_BZahl(6) = temp_double
                                    temp_double = F_RDO_Main.RStO_txt_fz.Text
                                    ZALDETEC_RStO_BZahl(7) = temp_double
                                    temp_Int = Prog_Para_VB(7)
                                    ZALDETEC_RStO_BZahl(8) = temp_Int
                                End If


                                ' These implicit conversions expect numeric text; the lifetime
                                ' becomes an Integer and B is reformatted to N0.
                                temp_Int = F_RDO_Main.RStO_txt_ND.Text
                                ZALDETEC_RStO_BZahl(9) = temp_Int
                                temp_double = F_RDO_Main.RStO_txt_BZahl.Text
                                ZALDETEC_RStO_BZahl(10) = temp_double.ToString("N0")
                                temp_Str = F_RDO_Main.RStO_txt_BKL.Text
                                ZALDETEC_RStO_BZahl(11) = temp_Str
                                ZALDETEC_RStO_BZahl(12) = F_RDO_Main.RStO_txt_JdVF.Text
                                Call AD_RStO_BZahl_M12(ZALDETEC_RStO_BZahl, ZALDETEC_BZahl)


                            End If

                            ' Slot 0 encodes the entry mode from the button colors: 21 for manual,
                            ' 22 for ALK. Only ALK mode fills slots 1 to 3 with DTV(SV), fA and
                            ' the ALK name.
                            If temp_Methode = 2 Then
                                If F_RDO_Main.RStO_Button_DTA_manuell.BackColor = Color.LightGreen Then
                                    ZALDETEC_RStO_BZahl(0) = 21
                                End If
                                If F_RDO_Main.RStO_Button_DTA_ALK.BackColor = Color.LightGreen Then
                                    ZALDETEC_RStO_BZahl(0) = 22

                                    temp_Int = F_RDO_Main.RStO_txt_DTVSV_DTA.Text
                                    ZALDETEC_RStO_BZahl(1) = temp_Int
                                    temp_double = F_RDO_Main.RStO_txt_fA_DTA.Text
                                    ZALDETEC_RStO_BZahl(2) = temp_double
                                    temp_Str = F_RDO_Main.RStO_ComboBox_EDTA_ALK.SelectedItem
                                    ZALDETEC_RStO_BZahl(3) = temp_Str

                                End If

                                Dim SpaltenAnzahl As Integer = F_RDO_Main.RStO_DataGrid_EDTA.ColumnCount - 1

                                ' The grid table gets the data column count in (0, 0) and the EDTA
                                ' sum in (0, 1), the same shape RStO_BZahl_M2_Ber passes to
                                ' AD_RStO_BZahl_M22. Empty cells convert to 0.
                                ReDim ZALDETEC_RStO_EDTA(SpaltenAnzahl, 4)

                                ZALDETEC_RStO_EDTA(0, 0) = SpaltenAnzahl

                                For Spalte = 1 To ZALDETEC_RStO_EDTA(0, 0)

                                    temp_Int = F_RDO_Main.RStO_DataGrid_EDTA.Rows(0).Cells(Spalte).Value

                                    ZALDETEC_RStO_EDTA(Spalte, 1) = temp_Int

                                    temp_double = F_RDO_Main.RStO_DataGrid_EDTA.Rows(1).Cells(Spalte).Value

                                    ZALDETEC_RStO_EDTA(Spalte, 2) = temp_double

                                    temp_double = F_RDO_Main.RStO_DataGrid_EDTA.Rows(2).Cells(Spalte).Value

                                    ZALDETEC_RStO_EDTA(Spalte, 3) = temp_double

                                    temp_double = F_RDO_Main.RStO_DataGrid_EDTA.Rows(3).Cells(Spalte).Value

                                    ZALDETEC_RStO_EDTA(Spalte, 4) = temp_double

                                    ZALDETEC_RStO_EDTA(0, 1) = ZALDETEC_RStO_EDTA(0, 1) + ZALDETEC_RStO_EDTA(Spalte, 4)

                                Next

                                ' Slots 4 to 12 are overwritten with method-2 values, so no
                                ' method-1 value from an earlier fill remains in them.
                                temp_double = F_RDO_Main.RStO_TextBox_f1_M22.Text
                                ZALDETEC_RStO_BZahl(4) = temp_double
                                temp_double = F_RDO_Main.RStO_TextBox_f2_M22.Text
                                ZALDETEC_RStO_BZahl(5) = temp_double
                                temp_double = F_RDO_Main.RStO_TextBox_f3_M22.Text
                                ZALDETEC_RStO_BZahl(6) = temp_double
                                temp_double = F_RDO_Main.RStO_TextBox_fz_M22.Text
                                ZALDETEC_RStO_BZahl(7) = temp_double
                                temp_Int = Prog_Para_VB(7)
                                ZALDETEC_RStO_BZahl(8) = temp_Int


                                temp_Int = F_RDO_Main.RStO_TextBox_ND_M22.Text
                                ZALDETEC_RStO_BZahl(9) = temp_Int
                                temp_double = F_RDO_Main.RStO_TextBox_BZahl_M22.Text
                                ZALDETEC_RStO_BZahl(10) = temp_double.ToString("N0")
                                temp_Str = F_RDO_Main.RStO_TextBox_BK_M22.Text
                                ZALDETEC_RStO_BZahl(11) = temp_Str
                                ZALDETEC_RStO_BZahl(12) = F_RDO_Main.RStO_txt_JdVF_M22.Text
                                Call AD_RStO_BZahl_M22(ZALDETEC_RStO_BZahl, ZALDETEC_RStO_EDTA, ZALDETEC_BZahl)


                            End If

                            ' Each text must be non-empty. Initial and minimum thickness must be
                            ' non-zero, because an Integer compared with Nothing tests for 0. The
                            ' five addition values may be 0.
                            temp_Str = ""
                            temp_Str = F_RDO_Main.RStO_Combo_BKL.SelectedItem
                            If Not temp_Str = "" Then
                                ZALDETEC_RStO_MinDicke(1) = temp_Str

                                temp_Str = F_RDO_Main.RStO_Combo_FEK.SelectedItem
                                If Not temp_Str = "" Then
                                    ZALDETEC_RStO_MinDicke(2) = temp_Str

                                    ' An initial thickness of 0, as left for an unsupported frost
                                    ' class, blocks printing here.
                                    temp_Int = F_RDO_Main.RStO_txt_ADicke.Text
                                    If Not temp_Int = Nothing Then
                                        ZALDETEC_RStO_MinDicke(3) = temp_Int

                                        temp_Str = F_RDO_Main.RStO_txt_FZone.Text
                                        If Not temp_Str = "" Then
                                            ZALDETEC_RStO_MinDicke(4) = temp_Str

                                            temp_Int = F_RDO_Main.RStO_txt_FZone_Wert.Text
                                            ZALDETEC_RStO_MinDicke(5) = temp_Int

                                            temp_Str = F_RDO_Main.RStO_txt_KlimaU.Text
                                            If Not temp_Str = "" Then
                                                ZALDETEC_RStO_MinDicke(6) = temp_Str

                                                temp_Int = F_RDO_Main.RStO_txt_KlimaU_Wert.Text
                                                ZALDETEC_RStO_MinDicke(7) = temp_Int

                                                temp_Str = F_RDO_Main.RStO_txt_Wasser.Text
                                                If Not temp_Str = "" Then
                                                    ZALDETEC_RStO_MinDicke(8) = temp_Str

                                                    temp_Int = F_RDO_Main.RStO_txt_Wasser_Wert.Text
                                                    ZALDETEC_RStO_MinDicke(9) = temp_Int

                                                    temp_Str = F_RDO_Main.RStO_txt_Grad.Text
                                                    If Not temp_Str = "" Then
                                                        ZALDETEC_RStO_MinDicke(10) = temp_Str

                                                        temp_Int = F_RDO_Main.RStO_txt_Grad_Wert.Text
                                                        ZALDETEC_RStO_MinDicke(11) = temp_Int

                                                        temp_Str = F_RDO_Main.RStO_txt_Rand.Text
                                                        If Not temp_Str = "" Then
                                                            ZALDETEC_RStO_MinDicke(12) = temp_Str

                                                            temp_Int = F_RDO_Main.RStO_txt_Rand_Wert.Text
                                                            ZALDETEC_RStO_MinDicke(13) = temp_Int

                                                            temp_Int = F_RDO_Main.RStO_txt_MinDicke.Text
                                                            If Not temp_Int = Nothing Then
                                                                ZALDETEC_RStO_MinDicke(14) = temp_Int

                                                                '*** Alle Daten voll
                                                                AD_Print.P_Dok_Print.Dok_Print_RStO()

                                                                ' Printing happens only on this path, and returning
                                                                ' here skips the error message below.
                                                                Exit Sub

                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If


                        End If

                    End If

                End If

            End If

        End If

' Reached from both GoTo jumps and from every incomplete path that falls through the nested
' checks. The message is always in German, whatever the language setting.
weiter:

        MessageBox.Show("Unvollständige Eingabedaten!")

    End Sub

End Module
