' Event handlers and helpers for the RStO form, which localise and reset the controls, switch
' between three work panels and create or save an RStO project. AD_RStO_GUI_einrichten sets the
' captions and clears the inputs through AD_RStO_GUI_loeschen. The three buttons route through
' AD_RStO_GUI_Ansicht, which does nothing while RStO_Name is empty. A name is set only in
' AD_RStO_Datei_neu, which then saves and opens panel 1. Shared state lives in module-level
' arrays: Prog_RDO_Panel_Ansicht holds the previous and current panel, Prog_RDO_Pruef holds each
' button's check state, and RStO_Para_M12(0) holds the chosen calculation method.
Imports AD_0
Imports AD_DatVerw

Partial Public Class F_RStO_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears everything first, then writes the captions for the language in Prog_SPN_index: 1
    ''' gives German and 2 gives English. Any other value leaves the captions as they were, but the
    ''' clearing, the axle-load-class list and the panel reset below still run.
    ''' </summary>
    Sub AD_RStO_GUI_einrichten()
        'Textfelder löschen-----------------
        AD_RStO_GUI_loeschen()
        '---------------------------------

        'Begriffe übertragen
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "ADtoPave - RStO 12"
                ' The module picture and the user-mode pictures come from the shared
                ' two-dimensional Prog_Modul_Pic table, indexed as (row, column).
                PicBox_Modul.Image = Prog_Modul_Pic(6, 2)
                Main_label_Proj_akt.Text = "RStO Projektdatei:"
                Main_label_ErgB.Text = "Beanspruchung B:"
                Main_txt_ErgB.Text = ""
                Main_label_ErgBk.Text = "Belastungsklasse:"
                Main_txt_ErgBk.Text = ""
                Main_txt_Proj_akt.Text = ""
                Main_TextBox_RStO_Version.Text = "RStO 12/24"

                DateiToolStripMenuItem.Text = "Datei"
                NeuToolStripMenuItem.Text = "Neu"
                ÖffnenToolStripMenuItem.Text = "Öffnen"
                SpeichernToolStripMenuItem.Text = "Speichern"
                SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
                AusgabeToolStripMenuItem.Text = "Ausgabe"
                BerichtDruckenToolStripMenuItem.Text = "Bericht drucken"

                Main_label_BMod.Text = "Benutzermodus:"
                ' Only user modes 1 and 2 are handled. Main_txt_BMod is not cleared by
                ' AD_RStO_GUI_loeschen, so any other mode keeps whatever text was there before.
                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standardanwender"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Experte"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If


                Button1.Text = "Verkehrsbelastung"
                Button2.Text = "Mindestdicke des fsOb"
                Button3.Text = "Konstruktionsaufbau"
                RStO_Label_Meth22.Text = "Bestimmung der dim.-rel. Beanspr. B nach Methode 2"
                RStO_Label_Anz_LK.Text = "Anzahl Lastklassen :"
                RStO_Label_ND_M22.Text = "Nutzungsdauer [Jahre] :"
                RStO_Label_BZahl_M22.Text = "Beansp. B :"
                RStO_Label_zuBKL_M22.Text = "zugehörige Belastungsklasse"
                RStO_Button_ber_M22.Text = "berechnen"

                RStO_Label_Mindestdicke.Text = "Bestimmung der Mindestdicke des frostsicheren Oberbaus"
                RStO_GroupBox_ADicke.Text = "Ausgangswerte für die Bestimmung der Mindestdicke"
                RStO_Label_BKL.Text = "Belastungsklasse :"
                RStO_Label_FEK.Text = "Frostempfindlichkeitsklasse :"
                RStO_Label_ADicke.Text = "Ausgangsdicke entsprechend Belastungsklasse :"

                RStO_GroupBox_MMDicken.Text = "Mehr- oder Minderdicken infolge örtlicher Verhältnisse"
                RStO_Label_Zeile.Text = "Zeile"
                RStO_Label_MMDicke.Text = "Mehr- oder Minderdicken"
                RStO_Label_FZone.Text = "Frosteinwirkung :"
                RStO_Label_KlimaU.Text = "Klimaunterschiede :"
                RStO_Label_Wasser.Text = "Wasserverhältnisse :"
                RStO_Label_Grad.Text = "Lage der Gradiente :"
                RStO_Label_Rand.Text = "Ausführung der Randbereiche :"

                RStO_GroupBox_MDicke.Text = "Mindestdicke des frostsicheren Oberbaus"
                RStO_Label_MinDicke.Text = "Mindestdicke :"
                RStO_Button_MDuebernehmen.Text = "übernehmen"

                RStO_GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                RStO_Label_Bauweise.Text = "Bauweise :"
                RStO_Label_BKL_KAufbau.Text = "Belastungsklasse :"
                RStO_Label_MDicke_KAufbau.Text = "Mindestdicke Oberbau :"
                RStO_GroupBox_Vorschau.Text = "Vorschau"

            ' The English branch mirrors the German one, although the result labels for B and load
            ' class keep their German wording.
            Case 2
                Me.Text = "ADtoPave - RStO 12"
                PicBox_Modul.Image = Prog_Modul_Pic(6, 2)
                Main_label_Proj_akt.Text = "RStO project file:"
                Main_label_ErgB.Text = "Beanspruchung B:"
                Main_txt_ErgB.Text = ""
                Main_label_ErgBk.Text = "Belastungsklasse:"
                Main_txt_ErgBk.Text = ""
                Main_txt_Proj_akt.Text = ""
                Main_txt_Proj_akt.Text = ""
                Main_TextBox_RStO_Version.Text = "RStO 12/24"

                DateiToolStripMenuItem.Text = "File"
                NeuToolStripMenuItem.Text = "New"
                ÖffnenToolStripMenuItem.Text = "Open"
                SpeichernToolStripMenuItem.Text = "Save"
                SpeichernUnterToolStripMenuItem.Text = "Save as"
                AusgabeToolStripMenuItem.Text = "Report"
                BerichtDruckenToolStripMenuItem.Text = "Print report"

                Main_label_BMod.Text = "User mode:"
                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standard User"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Expert"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If


                Button1.Text = "Traffic loads"
                Button2.Text = "Min. Thickness"
                Button3.Text = "Construction design"
                RStO_Label_Meth22.Text = "Determination of B according to Method 2.2"
                RStO_Label_Anz_LK.Text = "Number of axle load classes :"
                RStO_Label_ND_M22.Text = "Life cycle [Years] :"
                RStO_Label_BZahl_M22.Text = "B :"
                RStO_Label_zuBKL_M22.Text = "related load class :"
                RStO_Button_ber_M22.Text = "calculate"

                RStO_Label_Mindestdicke.Text = "Determination of minimum thickness of the frostresistent structure"
                RStO_GroupBox_ADicke.Text = "Initial values for the determination of the minimum thickness"
                RStO_Label_BKL.Text = "Load class :"
                RStO_Label_FEK.Text = "Frost effect class :"
                RStO_Label_ADicke.Text = "Initial thickness based on load class :"

                RStO_GroupBox_MMDicken.Text = "More or less thickness based on local conditions"
                RStO_Label_Zeile.Text = "Line"
                RStO_Label_MMDicke.Text = "More or less thickness"
                RStO_Label_FZone.Text = "Frost effect :"
                RStO_Label_KlimaU.Text = "Climate conditions :"
                RStO_Label_Wasser.Text = "Water conditions :"
                RStO_Label_Grad.Text = "Position of gradient :"
                RStO_Label_Rand.Text = "Design of border area :"

                RStO_GroupBox_MDicke.Text = "Minimum thickness of frostresistant structure"
                RStO_Label_MinDicke.Text = "Min. thickness :"
                RStO_Button_MDuebernehmen.Text = "apply"

                RStO_GroupBox_KAufbau.Text = "Construction design"
                RStO_Label_Bauweise.Text = "Construction style :"
                RStO_Label_BKL_KAufbau.Text = "Load class :"
                RStO_Label_MDicke_KAufbau.Text = "Min. thickness of structure :"
                RStO_GroupBox_Vorschau.Text = "Preview"
        End Select
        '--------------------------------------


        '--------------------------------------------
        Call AD_KuV.AD_KuV_main.KuV_Verteilung_ALK_einlesen()

        'ALKs in der Kombobox eintragen (aus Vergleichsgründen zum AD_KuV nur einmalig)
        Dim temp_max As Integer = H_ALK(0, 0, 0)

        ' Clearing first stops a repeated setup from listing each class twice. H_ALK(0,0,0) holds
        ' the number of classes, and entries 1 to that count are added in order, so a count of 0
        ' leaves the list empty.
        RStO_ComboBox_EDTA_ALK.Items.Clear()
        For i As Integer = 1 To temp_max Step 1

            RStO_ComboBox_EDTA_ALK.Items.Add(H_ALK(i, 0, 0))

        Next i

        ' Both panel slots are set to 0 so that the next AD_RStO_GUI_Ansicht call treats the
        ' previous panel as 0. No old-panel case matches 0, so nothing is hidden on that first
        ' switch.
        Prog_RDO_Panel_Ansicht(2) = 0
        Prog_RDO_Panel_Ansicht(1) = 0

        ' The manual-entry panel starts hidden, and the green ALK button marks which of the two
        ' entry modes is active.
        RStO_Panel_EDTA_ALK.Visible = True
        RStO_Panel_EDTA_Manuell.Visible = False
        RStO_Button_DTA_ALK.BackColor = Color.LightGreen
        RStO_Button_DTA_manuell.BackColor = Color.Gainsboro
        '--------------------------------------


        RStO_Num_LK.Value = 3
    End Sub
    ''' <summary>
    ''' Returns the form to its empty start state. It shows only the start panel, sets all three
    ''' buttons to grey with the unchecked picture (0,3), and empties the project name. Because the
    ''' name is empty afterwards, panel switching is blocked until a new project sets a name again.
    ''' </summary>
    Sub AD_RStO_GUI_loeschen()
        Button1.Visible = True
        Button1.BackColor = Color.Gainsboro
        Button1.Image = Prog_Modul_Pic(0, 3)

        Button2.Visible = True
        Button2.BackColor = Color.Gainsboro
        Button2.Image = Prog_Modul_Pic(0, 3)
        Button3.Visible = True
        Button3.BackColor = Color.Gainsboro
        Button3.Image = Prog_Modul_Pic(0, 3)

        ' All four work panels are hidden here, so only Panel_0_Startansicht remains visible.
        Panel_1a_BZahl_Methode1.Visible = False
        Panel_1b_BZahl_Methode2.Visible = False
        Panel_2_RStO_MinDicke.Visible = False
        Panel_3_Konstruktionsaufbau.Visible = False
        Panel_0_Startansicht.Visible = True

        RStO_Name = ""
        Main_txt_Proj_akt.Text = RStO_Name

        '-----------------------------
        TextBox_DTVSV.Enabled = True
        TextBox_DTVSV.Text = Nothing
        TextBox_fA.Enabled = True
        TextBox_fA.Text = Nothing
        TextBox_qbm.Text = Nothing

        TextBox_f1.Enabled = True
        TextBox_f1.Text = Nothing
        TextBox_f2.Enabled = True
        TextBox_f2.Text = Nothing
        TextBox_f3.Enabled = True
        TextBox_f3.Text = Nothing
        TextBox_fz.Enabled = True
        TextBox_fz.Text = Nothing

        ' Prog_Para_VB(7) is reset together with the input fields.
        Prog_Para_VB(7) = 0

        ' The string "30" is converted implicitly to the control's numeric value, giving the
        ' 30-year default that RStO_TextBox_ND_M22 also receives below.
        Num_ND.Value = "30"

        Main_txt_ErgB.Text = Nothing
        Main_txt_ErgBk.Text = Nothing

        TextBox_JdVerkF.Text = Nothing

        'Panel EDTA auf Auswahl ALK zurück setzen
        RStO_Button_DTA_ALK.BackColor = Color.LightGreen
        RStO_Button_DTA_manuell.BackColor = Color.Gainsboro
        RStO_Panel_EDTA_ALK.Visible = True
        RStO_Panel_EDTA_Manuell.Visible = False

        RStO_txt_DTVSV_DTA.Text = Nothing
        ' SelectedIndex -1 removes the selection without touching the list items, so the entries
        ' stay available for the next project.
        RStO_ComboBox_EDTA_ALK.SelectedIndex = -1
        RStO_txt_fA_DTA.Text = Nothing

        ' This sets the count to 0 here, and AD_RStO_GUI_einrichten then raises it to 3 after
        ' calling this method.
        RStO_Num_LK.Value = 0
        RStO_TextBox_f1_M22.Text = Nothing
        RStO_TextBox_f2_M22.Text = Nothing
        RStO_TextBox_f3_M22.Text = Nothing
        RStO_TextBox_fz_M22.Text = Nothing
        RStO_TextBox_ND_M22.Text = "30"
        RStO_TextBox_BZahl_M22.Text = Nothing
        RStO_TextBox_BK_M22.Text = Nothing

        RStO_txt_JdVF_M22.Text = Nothing

        'Bestimmung Mindestdicke
        RStO_Combo_BKL.SelectedIndex = -1
        RStO_Combo_FEK.SelectedIndex = -1
        RStO_txt_ADicke.Text = Nothing

        RStO_Combo_FZone.SelectedIndex = -1
        RStO_txt_FZone_Wert.Text = Nothing

        RStO_Combo_KlimaU.SelectedIndex = -1
        RStO_txt_KlimaU_Wert.Text = Nothing

        RStO_Combo_Wasser.SelectedIndex = -1
        RStO_txt_Wasser_Wert.Text = Nothing

        RStO_Combo_Grad.SelectedIndex = -1
        RStO_txt_Grad_Wert.Text = Nothing

        RStO_Combo_Rand.SelectedIndex = -1
        RStO_txt_Rand_Wert.Text = Nothing

        RStO_txt_MinDicke_FSO.Text = Nothing

        '-----Aufbau'

        RSTO_Combo_Auswahl_BW.SelectedIndex = -1
        RSTO_Combo_Auswahl_BK.SelectedIndex = -1
        RSTO_Combo_Auswahl_wKS.SelectedIndex = -1

        RSTO_txt_Dicke_Oberbau.Text = Nothing

        ' Resetting check states 1 to 4 to 0 makes the next AD_RStO_GUI_Ansicht call show the
        ' unchecked picture (0,3) on each button.
        For i As Integer = 1 To 4 Step 1
            Prog_RDO_Pruef(i) = 0
        Next i
        '-----------------------------
    End Sub

    ''' <summary>
    ''' Switches the visible work panel and refreshes the button pictures. It leaves at once while
    ''' no project name is set. A value of -1 skips the switch and only redraws the pictures from
    ''' Prog_RDO_Pruef.
    ''' </summary>
    Sub AD_RStO_GUI_Ansicht(ByVal temp_Panel_neu As Integer)

        If RStO_Name = "" Then Exit Sub

        Dim temp_Panel_alt As Integer

        ' Slot 2 always holds the current panel, and its old value moves to slot 1, so only the
        ' panel shown last needs hiding. For example, with method 2, showing panel 2 after panel 1
        ' gives slot 1 = 1 and slot 2 = 2. Panel_1b is hidden and Panel_2_RStO_MinDicke is shown.
        If Not temp_Panel_neu = -1 Then
            '-------------------------------------------------
            Prog_RDO_Panel_Ansicht(1) = Prog_RDO_Panel_Ansicht(2)
            Prog_RDO_Panel_Ansicht(2) = temp_Panel_neu
            Panel_0_Startansicht.Visible = False

            '-------------------------------------------------------
            temp_Panel_alt = Prog_RDO_Panel_Ansicht(1)
            ' Panel 1 exists in two variants. Which one is hidden depends on RStO_Para_M12(0), the
            ' method chosen when the project was created. A method other than 1 or 2 hides nothing
            ' and shows nothing for panel 1.
            Select Case temp_Panel_alt
                Case 1
                    If RStO_Para_M12(0) = 1 Then
                        Panel_1a_BZahl_Methode1.Visible = False
                        Button1.BackColor = Color.Gainsboro
                    End If
                    If RStO_Para_M12(0) = 2 Then
                        Panel_1b_BZahl_Methode2.Visible = False
                        Button1.BackColor = Color.Gainsboro
                    End If
                Case 2
                    Panel_2_RStO_MinDicke.Visible = False
                    Button2.BackColor = Color.Gainsboro
                Case 3
                    Panel_3_Konstruktionsaufbau.Visible = False
                    Button3.BackColor = Color.Gainsboro
                ' Code 20 reuses the minimum-thickness panel but ties it to Button1 instead of
                ' Button2, so hiding and highlighting must both use Button1.
                Case 20
                    Panel_2_RStO_MinDicke.Visible = False
                    Button1.BackColor = Color.Gainsboro

            End Select
            '-------------------------------------------------------

            '-------------------------------------------------------
            Select Case Prog_RDO_Panel_Ansicht(2)
                ' Selecting the same panel twice first hides it in the block above and then shows
                ' it again here, so the net result is unchanged.
                Case 0
                    Panel_0_Startansicht.Visible = True
                Case 1

                    If RStO_Para_M12(0) = 1 Then
                        Panel_1a_BZahl_Methode1.Visible = True
                        Button1.BackColor = Color.LightGreen
                    End If
                    If RStO_Para_M12(0) = 2 Then
                        Panel_1b_BZahl_Methode2.Visible = True
                        Button1.BackColor = Color.LightGreen
                    End If
                Case 2
                    Panel_2_RStO_MinDicke.Visible = True
                    Button2.BackColor = Color.LightGreen
                Case 3
                    Panel_3_Konstruktionsaufbau.Visible = True
                    Button3.BackColor = Color.LightGreen

                Case 20
                    Panel_2_RStO_MinDicke.Visible = True
                    Button1.BackColor = Color.LightGreen

            End Select
            '-------------------------------------------------------

            '----------------------------------------------------------
        End If
        '-----------------------------------------

        '-------------------------------------------------------
        For temp_reg_index = 1 To 9 Step 1
            ' Only indices 1 to 3 have a button. Check state 0, 1 or 2 selects picture column 3, 4
            ' or 5, and any other state leaves the current picture.
            Select Case temp_reg_index
                Case 1
                    Select Case Prog_RDO_Pruef(temp_reg_index)
                        Case 0
                            Button1.Image = Prog_Modul_Pic(0, 3)
                        Case 1
                            Button1.Image = Prog_Modul_Pic(0, 4)
                        Case 2
                            Button1.Image = Prog_Modul_Pic(0, 5)
                    End Select

                Case 2
                    Select Case Prog_RDO_Pruef(temp_reg_index)
                        Case 0
                            Button2.Image = Prog_Modul_Pic(0, 3)
                        Case 1
                            Button2.Image = Prog_Modul_Pic(0, 4)
                        Case 2
                            Button2.Image = Prog_Modul_Pic(0, 5)
                    End Select
                Case 3
                    Select Case Prog_RDO_Pruef(temp_reg_index)
                        Case 0
                            Button3.Image = Prog_Modul_Pic(0, 3)
                        Case 1
                            Button3.Image = Prog_Modul_Pic(0, 4)
                        Case 2
                            Button3.Image = Prog_Modul_Pic(0, 5)
                    End Select
            End Select
        Next temp_reg_index
        '-------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Each button passes its panel number to AD_RStO_GUI_Ansicht. Before a project exists, the
    ''' click therefore has no effect.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        AD_RStO_GUI_Ansicht(1)

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        AD_RStO_GUI_Ansicht(2)

    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        AD_RStO_GUI_Ansicht(3)
    End Sub

    ''' <summary>
    ''' The picture-box handlers and the menu handlers below call the same file and print routines,
    ''' so toolbar and menu behave identically.
    ''' </summary>
    Private Sub PicBox_Back_Click(sender As System.Object, e As System.EventArgs) Handles PicBox_Back.Click
        Me.Close()
    End Sub
    Private Sub PicBox_New_Click(sender As System.Object, e As System.EventArgs) Handles PicBox_New.Click
        AD_RStO_Datei_neu()
    End Sub
    Private Sub PicBox_open_Click(sender As System.Object, e As System.EventArgs) Handles PicBox_open.Click
        AD_RStO_Datei_oeffnen()
    End Sub
    Private Sub PicBox_Save_Click(sender As System.Object, e As System.EventArgs) Handles PicBox_Save.Click
        AD_RStO_Datei_speichern()
    End Sub
    Private Sub PicBox_Calc_BZahl_M1_Click(sender As System.Object, e As System.EventArgs) Handles PicBox_Calc_BZahl_M1.Click

        AD_RStO_BZahl_M1_Ber()

    End Sub
    Private Sub PicBox_Print_Click(sender As System.Object, e As System.EventArgs) Handles PicBox_Print.Click
        AD_RStO_drucken()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        AD_RStO_Datei_neu()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        AD_RStO_Datei_oeffnen()
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SpeichernToolStripMenuItem.Click
        AD_RStO_Datei_speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        AD_RStO_Datei_speichern_unter()
    End Sub

    Private Sub BerichtDruckenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BerichtDruckenToolStripMenuItem.Click
        AD_RStO_drucken()
    End Sub
    ''' <summary>
    ''' Asks for a name and a calculation method, then checks for an existing file and asks before
    ''' overwriting. It then resets the form, sets the new name and method, saves once, and opens
    ''' panel 1.
    ''' </summary>
    Sub AD_RStO_Datei_neu()

        Dim temp_anz As Integer

        Dim temp_Name As String
        Dim temp_ber_Methode As Integer
        Dim temp_txt_Pfad As String
        Dim temp_txt_Datei() As String

        Dim temp_di As System.IO.DirectoryInfo
        Dim temp_fi() As System.IO.FileInfo
        Dim temp_len_name_alt As Integer


        '-----Vorbereitung zur Prüfabfrage besteht die Datei bereits----------------------------------
        '-----------------------------------------------------------------------------
        Dim F_abfr As New F_AD_Hinweis_
        Dim F_NeuDatei As New F_RStO_Datei_neu_

        ' The dialog reports its outcome through the shared Prog_Abfrage. It is set to 0
        ' beforehand so that closing the dialog without a choice counts as a cancel, just like the
        ' value 2.
        Prog_Abfrage = 0
        F_NeuDatei.ShowDialog()
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_NeuDatei.Close()
            F_NeuDatei.Dispose()
            F_abfr.Dispose()
            Exit Sub
        End If
        temp_Name = F_NeuDatei.TextBox_Name.Text
        ' The combo position is zero-based, while methods are numbered from 1, so the first entry
        ' gives method 1 and selects Panel_1a later.
        temp_ber_Methode = F_NeuDatei.ComboBox_BerMethode.SelectedIndex + 1
        F_NeuDatei.Dispose()
        '-------

        '-----------------------------
        temp_txt_Pfad = Prog_Projekt_Pfad & "RStO\"

        ' Only the direct subfolders of the RStO folder are searched for *.RST files. A file lying
        ' directly in the RStO folder is not compared.
        temp_txt_Datei = IO.Directory.GetDirectories(temp_txt_Pfad)

        '------------
        temp_di = New System.IO.DirectoryInfo(temp_txt_Pfad)
        temp_fi = temp_di.GetFiles("*.RST")

        For Each temp_dir As String In temp_txt_Datei
            Dim DI As New System.IO.DirectoryInfo(temp_dir)
            ' Iterate FileInfo (F)
            Dim FI() As System.IO.FileInfo = DI.GetFiles("*.RST")
            For Each F As System.IO.FileInfo In FI
                temp_len_name_alt = Len(F.Name)

                ' The last four characters (".RST") are cut off before comparing. For example,
                ' "Strasse_A.RST" has length 13, which leaves the first 9 characters "Strasse_A"
                ' to compare with the entered name.
                If Mid(F.Name, 1, temp_len_name_alt - 4) = temp_Name Then
                    temp_anz = 1
                End If
            Next F
        Next temp_dir
        '-----Datei bereits vorhanden--------------------------------------------------

        If temp_anz = 1 Then
            ' This reuses the shared flag. Only an explicit OK (value 1) in the warning dialog
            ' lets the new project replace the existing one.
            Prog_Abfrage = 0
            '-----Prüfabfrage---------------------------------------------------------------
            Select Case Prog_SPN_index
                Case 1
                    F_abfr.TextBox.Text = "Die Datei " & temp_Name & " existiert bereits!" & vbCrLf
                    F_abfr.TextBox.Text = F_abfr.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    F_abfr.TextBox.Text = "The file " & temp_Name & " already exists!" & vbCrLf
                    F_abfr.TextBox.Text = F_abfr.TextBox.Text & "With OK all data will be deleted!"
            End Select
            '-----Prüfabfrage---------------------------------------------------------------
            F_abfr.ShowDialog()
            If Prog_Abfrage <> 1 Then
                F_abfr.Dispose()
                Exit Sub
            End If        'Prog_Abfrage = 1 > OK
        End If
        F_abfr.Dispose()

        ' The reset must come before the next two assignments, because AD_RStO_GUI_loeschen
        ' empties RStO_Name.
        AD_RStO_GUI_loeschen()                  'neu wegen doppeltem STANDARD-Aufruf

        RStO_Name = temp_Name
        RStO_Para_M12(0) = temp_ber_Methode

        ' Saving right away writes the file for the new name, using the inputs that were just
        ' cleared.
        Call AD_RStO_Datei_speichern()

        ' This call is placed after the name is set, because AD_RStO_GUI_Ansicht would otherwise
        ' leave early. Panel 1 then appears in the variant of the chosen method.
        Call AD_RStO_GUI_Ansicht(1)

    End Sub
    ''' <summary>
    ''' Writes the current project. It refuses while no name is set, which is the case after
    ''' AD_RStO_GUI_loeschen and before a new project is created.
    ''' </summary>
    Sub AD_RStO_Datei_speichern()

        Dim F_abfr As New F_AD_Hinweis_

        If RStO_Name = "" Then
            MessageBox.Show("Bitte erst eine Datei anlegen!")
            Exit Sub
        End If

        ' The five parameter arrays first pass through AD_RStO_Eingabewerte_abfragen, and the same
        ' arrays then go to RStO_txt_speichern, so this order decides which form values reach the
        ' file.
        Call AD_RStO_Eingabewerte_abfragen(RStO_Para_M12, RStO_Para_M22, RStO_EDTA, RStO_MinDicke, RStO_KAufbau)

        Call AD_DatVerw.AD_RStO_DV.RStO_txt_speichern(RStO_Name, RStO_Para_M12, RStO_Para_M22, RStO_EDTA, RStO_MinDicke, RStO_KAufbau)

        '--------------------------------------------------Neu DTV speichern
        If ComboBox_Faktoren.SelectedIndex = 1 Then
            Call AD_RStO_variable_Faktoren_abfragen(Prog_DTV_variabel)

            Dim temp_index As Integer
            Call AD_DatVerw.AD_RStO_DV.RStO_txt_DTV_schreiben(RStO_Name, Prog_DTV_variabel, temp_index)

        End If


        ' After saving, the project field shows the saved name again, because a new project calls
        ' this method with a freshly cleared form.
        Main_txt_Proj_akt.Text = RStO_Name
        MessageBox.Show("Datei gespeichert!")

    End Sub
End Class
