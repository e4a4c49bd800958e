' Runs the main window of a rutting-prediction module. Its captions and tooltips follow
' Mod_0.Prog_SPN_index: 1 gives the German texts and 2 the English ones. Six navigation buttons
' each bring up one of six content panels through SPP_GUI_Ansicht, which keeps the previous and
' the current page number in the shared array SPP_Panel_Ansicht. File, calculation and
' visualisation actions are passed on to routines defined elsewhere. The editing buttons copy grid
' rows into 1-based Object arrays, with the count kept in row 0, and hand them to external
' editors. The results are applied only when a shared flag (Prog_Abort or Prog_Abfrage) shows that
' the edit was accepted.
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_2
Imports AD_0.Mod_7
Imports AD_Error.E_RDO_RSO
Imports AD_KuV.AD_KuV_main
Imports AD_Modell.AD_Mod_Kaufbau_main


Partial Public Class F_SPP_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the seven hover handlers shows its tooltip through tt in the language picked by
    ''' Prog_SPN_index. Case Else repeats the German text, so any index other than 2 gives German
    ''' tooltips.
    ''' </summary>
    Private Sub PicBox_Back_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
            Case 2
                tt.Show("back to modul selection", PicBox_Back)
            Case Else
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select
    End Sub

    Private Sub PicBox_New_MOver(sender As Object, e As EventArgs) Handles PicBox_New.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("neue Berechnungsdatei", PicBox_New)
            Case 2
                tt.Show("new file for calculation", PicBox_New)
            Case Else
                tt.Show("neue Berechnungsdatei", PicBox_New)
        End Select
    End Sub

    Private Sub PicBox_Open_MOver(sender As Object, e As EventArgs) Handles PicBox_open.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Datei öffnen", PicBox_open)
            Case 2
                tt.Show("open file", PicBox_open)
            Case Else
                tt.Show("Datei öffnen", PicBox_open)
        End Select
    End Sub

    Private Sub PicBox_Save_MOver(sender As Object, e As EventArgs) Handles PicBox_Save.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Speichern", PicBox_Save)
            Case 2
                tt.Show("save", PicBox_Save)
            Case Else
                tt.Show("Speichern", PicBox_Save)
        End Select
    End Sub

    Private Sub PicBox_Calc_MOver(sender As Object, e As EventArgs) Handles PicBox_Calc.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Berechnung durchführen", PicBox_Calc)
            Case 2
                tt.Show("calculate", PicBox_Calc)
            Case Else
                tt.Show("Berechnung durchführen", PicBox_Calc)
        End Select
    End Sub

    Private Sub PicBox_Print_MOver(sender As Object, e As EventArgs) Handles PicBox_Print.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Bericht drucken", PicBox_Print)
            Case 2
                tt.Show("print report", PicBox_Print)
            Case Else
                tt.Show("Bericht drucken", PicBox_Print)
        End Select
    End Sub

    Private Sub PicBox_Help_MOver(sender As Object, e As EventArgs) Handles PicBox_Help.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Direkthilfe", PicBox_Help)
            Case 2
                tt.Show("Help", PicBox_Help)
            Case Else
                tt.Show("Direkthilfe", PicBox_Help)
        End Select
    End Sub

    ''' <summary>
    ''' Sets the window captions, fills the axle-load list and opens page 1. The order matters: all
    ''' panels are hidden and the page slots are reset before the first SPP_GUI_Ansicht call.
    ''' </summary>
    Private Sub F_SPP_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The module picture is read from cell (11, 2) of the shared picture table.
        PicBox_Modul.Image = Prog_Modul_Pic(11, 2)

        Main_txt_Proj_akt.Text = Prog_Projekt_Name
        VELLATO_GUI_loeschen()

        ' Only indexes 1 and 2 set captions here. Any other index leaves the designer texts
        ' unchanged, even though the tooltips fall back to German.
        Select Case Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "Prognose Spurrinnenbildung"
                ' label_Proj is assigned again two lines below, so the caption the user sees is
                ' the shorter "Projektdatei:".
                label_Proj.Text = "Prognose Projektdatei:"
                Main_label_MDB.Text = "Materialdatenbank:"
                label_Proj.Text = "Projektdatei:"

                ' Prog_Nutzer_Mod selects the user-mode text and picture column 1 or 2. Any other
                ' value leaves both unchanged.
                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standardanwender"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Experte"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
                Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
                DataGrid_KAufbau.Columns(0).HeaderText = "Schicht.-Nr."
                DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-Zuord."
                DataGrid_KAufbau.Columns(2).HeaderText = "Kennung"
                DataGrid_KAufbau.Columns(3).HeaderText = "Dicke [mm]"
                DataGrid_Schichtenverbund.Columns(0).HeaderText = "Schicht.-Verb."
                GroupBox_Vorschau.Text = "Vorschau"
                Button_SubBearbeiten.Text = "Subschichtenmodell bearbeiten"
                DataGrid_Subschichten.Columns(0).HeaderText = "Schicht.-Nr."
                DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-Zuord."
                DataGrid_Subschichten.Columns(2).HeaderText = "Kennung"
                DataGrid_Subschichten.Columns(3).HeaderText = "Dicke [mm]"
                DataGrid_Subschichten.Columns(4).HeaderText = "S Dicke [mm]"
                DataGrid_Subschichten.Columns(5).HeaderText = "Verb.-Faktor"
                DataGrid_Subschichten.Columns(6).HeaderText = "Querdehnz."
                GroupBox_ALK.Text = "Achslastkollektive"
                Label_ALK.Text = "Auswahl:"
                GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
                Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
                Label_TOF.Text = "Auswahl:"
                GroupBox_VBel.Text = "Verkehrsbelastung"
                ' Only the German branch makes the traffic-factor label and text box visible. The
                ' English branch does not touch their Visible state, so they keep their designer
                ' setting.
                Label_JdVerkF.Visible = True
                TextBox_JdVerkF.Visible = True
                GroupBox_ND.Text = "Nutzungsdauer"
                Label_ND_Jahre.Text = "[Jahre]"
                GroupBox_Beansp.Text = "maßgebende Beanspruchung"
                Label_Beansp.Text = "Auswahl:"
                Button1.Text = "Konstruktionsaufbau"
                Button2.Text = "Subschichtenmodell"
                Button3.Text = "Klima und Verkehr"
                Button4.Text = "Prognoseparameter"
                Button5.Text = "Ergebnis"
                Button6.Text = "Visualisierung"

            Case 2
                Me.Text = "Prediction rutting"
                label_Proj.Text = "Prediction project file:"
                Main_label_MDB.Text = "Material database:"
                label_Proj.Text = "Project file:"

                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standard User"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Expert"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                GroupBox_KAufbau.Text = "Construction design"
                Label_Dicke_OBB.Text = "Min. thickness of frost-resistant structure:"
                Button_KAufbau_Bearbeiten.Text = "Edit construction design"
                DataGrid_KAufbau.Columns(0).HeaderText = "Layer.-Nr."
                DataGrid_KAufbau.Columns(1).HeaderText = "Mat.-assign."
                DataGrid_KAufbau.Columns(2).HeaderText = "Type"
                DataGrid_KAufbau.Columns(3).HeaderText = "Thick. [mm]"
                DataGrid_Schichtenverbund.Columns(0).HeaderText = "Layer bond"
                GroupBox_Vorschau.Text = "Preview"
                Button_SubBearbeiten.Text = "Edit sublayer model"
                DataGrid_Subschichten.Columns(0).HeaderText = "Layer.-Nr."
                DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-assign."
                DataGrid_Subschichten.Columns(2).HeaderText = "Type"
                DataGrid_Subschichten.Columns(3).HeaderText = "Thick. [mm]"
                DataGrid_Subschichten.Columns(4).HeaderText = "S Thick. [mm]"
                DataGrid_Subschichten.Columns(5).HeaderText = "Bond factor"
                DataGrid_Subschichten.Columns(6).HeaderText = "Poi. ratio"
                GroupBox_ALK.Text = "Distribution of axle load classes"
                Label_ALK.Text = "Selection:"
                GroupBox_TOF.Text = "Distribution of temperature gradients"
                Label_Auswahl_TOF.Text = "Temperature gradients according to:"
                Label_TOF.Text = "Selection:"
                GroupBox_VBel.Text = "Traffic loads"
                GroupBox_ND.Text = "Life cycle"
                Label_ND_Jahre.Text = "[years]"
                GroupBox_Beansp.Text = "maßgebende Beanspruchung"
                Label_Beansp.Text = "Selection:"
                Button1.Text = "Construction design"
                Button2.Text = "Sublayer model"
                Button3.Text = "Climate and traffic"
                Button4.Text = "Prediction parameter"
                Button5.Text = "Result"
                Button6.Text = "Visualisation"

        End Select

        ' All six navigation buttons are shown and reset to Gainsboro, which marks an inactive
        ' page. SPP_GUI_Ansicht later paints only the active button LightGreen.
        Button1.Visible = True
        Button1.BackColor = Color.Gainsboro
        Button2.Visible = True
        Button2.BackColor = Color.Gainsboro
        Button3.Visible = True
        Button3.BackColor = Color.Gainsboro
        Button4.Visible = True
        Button4.BackColor = Color.Gainsboro
        Button5.Visible = True
        Button5.BackColor = Color.Gainsboro
        Button6.Visible = True
        Button6.BackColor = Color.Gainsboro

        ' Every panel starts hidden, so the SPP_GUI_Ansicht(1) call at the end leaves exactly one
        ' panel visible.
        Panel_1_KAufbau.Visible = False
        Panel_2_SubSModell.Visible = False
        Panel_3_KuV.Visible = False
        Panel_4_PrognosePara.Visible = False
        Panel_5_Ergebnis.Visible = False
        Panel_6_Visualisierung.Visible = False

        KuV_Verteilung_ALK_einlesen()
        ' H_ALK(0, 0, 0) serves as the number of axle-load collectives, and entry (i, 0, 0) holds
        ' the text listed for collective i. A count of 0 leaves the combo empty.
        Dim n_H As Integer = H_ALK(0, 0, 0)
        Combo_H_ALK.Items.Clear()
        For intr As Integer = 1 To n_H
            Combo_H_ALK.Items.Add(H_ALK(intr, 0, 0))
        Next

        ' The temperature data is read now, but Combo_H_TOF stays empty until a source is picked
        ' in Combo_ncT_RDO. The order of the two items added here sets the values 1 and 2 that its
        ' handler switches on.
        KuV_Verteilung_TOF_einlesen()
        Combo_ncT_RDO.Items.Clear()
        Combo_ncT_RDO.Items.Add("RDO Asphalt 09")
        Combo_ncT_RDO.Items.Add("RDO (ncT's)")

        Combo_H_TOF.SelectedIndex = -1
        Combo_H_TOF.Items.Clear()

        ' Both page slots are zeroed first. The call then moves 0 into the "previous" slot, which
        ' matches no Case and hides nothing, and stores 1 as the current page.
        Mod_7.SPP_Panel_Ansicht(2) = 0 : Mod_7.SPP_Panel_Ansicht(1) = 0
        SPP_GUI_Ansicht(1)
        Exit Sub


    End Sub

    ''' <summary>
    ''' Buttons 1 to 6 map directly to page numbers 1 to 6 of SPP_GUI_Ansicht.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SPP_GUI_Ansicht(1)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SPP_GUI_Ansicht(2)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SPP_GUI_Ansicht(3)
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        SPP_GUI_Ansicht(4)

    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SPP_GUI_Ansicht(5)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        SPP_GUI_Ansicht(6)
    End Sub

    '---Subprogramm---
    Public Sub SPP_GUI_Ansicht(ByVal temp_Panael_neu As Integer)

        'Varaiblen anpassen und Panel unsichtbar
        SPP_Panel_Ansicht(1) = SPP_Panel_Ansicht(2)
        ' Slot 1 receives the old current page and slot 2 the requested one. For example, on page
        ' 3 a click on Button5 gives slot 1 = 3 and slot 2 = 5, so panel 3 is hidden with Button3
        ' grey, and panel 5 is shown with Button5 green.
        SPP_Panel_Ansicht(2) = temp_Panael_neu


        ' Hiding the previous page happens before showing the new one. If the same page is
        ' requested again, it is hidden and then shown at once, so it stays visible; in the
        ' reverse order it would disappear.
        Select Case SPP_Panel_Ansicht(1)
            Case 1
                Panel_1_KAufbau.Visible = False
                Button1.BackColor = Color.Gainsboro
            Case 2
                Panel_2_SubSModell.Visible = False
                Button2.BackColor = Color.Gainsboro
            Case 3
                Panel_3_KuV.Visible = False
                Button3.BackColor = Color.Gainsboro
            Case 4
                Panel_4_PrognosePara.Visible = False
                Button4.BackColor = Color.Gainsboro
            Case 5
                Panel_5_Ergebnis.Visible = False
                Button5.BackColor = Color.Gainsboro
            Case 6
                Panel_6_Visualisierung.Visible = False
                Button6.BackColor = Color.Gainsboro

        End Select

        ' A value outside 1 to 6 matches no Case here. The old page is then hidden, nothing is
        ' shown, and the value is still stored as the current page.
        Select Case SPP_Panel_Ansicht(2)
            Case 1
                Panel_1_KAufbau.Visible = True
                Button1.BackColor = Color.LightGreen
            Case 2
                Panel_2_SubSModell.Visible = True
                Button2.BackColor = Color.LightGreen
            Case 3
                Panel_3_KuV.Visible = True
                Button3.BackColor = Color.LightGreen
            Case 4
                Panel_4_PrognosePara.Visible = True
                Button4.BackColor = Color.LightGreen
            Case 5
                Panel_5_Ergebnis.Visible = True
                Button5.BackColor = Color.LightGreen
            Case 6
                Panel_6_Visualisierung.Visible = True
                Button6.BackColor = Color.LightGreen


        End Select
    End Sub

    ' --------------------------- Menu ------------------------
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click

        ' After a new file is created, the view always returns to page 1, whatever page was open
        ' before.
        VELLATO_Datei_neu()
        SPP_GUI_Ansicht(1)

    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click

        VELLATO_Datei_oeffnen()
        SPP_GUI_Ansicht(1)

    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click

        ' Saving leaves the page on display unchanged.
        VELLATO_Datei_speichern()

    End Sub

    Private Sub BerechnungsparameterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsparameterToolStripMenuItem.Click

        ' ShowDialog is modal, so this handler waits until the parameter dialog is closed.
        Dim Fo As New F_SPP_BerParameter_
        Fo.ShowDialog()

    End Sub

    Private Sub KumPlastischeVertikaleDehnungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KumPlastischeVertikaleDehnungToolStripMenuItem.Click

        ' SPP_AOptionen(1) chooses the quantity to draw, with 1 to 4 used by the four strain menu
        ' items. It must be set, and the visualisation page shown, before VELLATO_Visualisierung
        ' runs.
        SPP_AOptionen(1) = 1
        SPP_GUI_Ansicht(6)
        VELLATO_Visualisierung(Me)
    End Sub

    Private Sub KumPlastischeHorizontaleDehnungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KumPlastischeHorizontaleDehnungToolStripMenuItem.Click

        SPP_AOptionen(1) = 2
        SPP_GUI_Ansicht(6)
        VELLATO_Visualisierung(Me)
    End Sub

    Private Sub ElastischeVertikaleDehnungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElastischeVertikaleDehnungToolStripMenuItem.Click

        SPP_AOptionen(1) = 3
        SPP_GUI_Ansicht(6)
        VELLATO_Visualisierung(Me)
    End Sub

    Private Sub HorizontaleElastischeDehnungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HorizontaleElastischeDehnungToolStripMenuItem.Click

        SPP_AOptionen(1) = 4
        SPP_GUI_Ansicht(6)
        VELLATO_Visualisierung(Me)
    End Sub

    ''' <summary>
    ''' A redraw happens only if Prog_Abfrage is non-zero after the dialog closes. It is cleared
    ''' before the dialog opens so that a value left by an earlier dialog cannot cause a redraw.
    ''' </summary>
    Private Sub PerspektiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PerspektiveToolStripMenuItem.Click
        Dim Fo As New F_SPP_Perspektive_
        Prog_Abfrage = 0
        ' A zero in SPP_AOptionen(3) or SPP_Skala_Optionen(4) is shown as an empty text box rather
        ' than "0". Non-zero values are converted to text implicitly.
        If SPP_AOptionen(3) = 0 Then
            Fo.SPP_txt_Skal.Text = ""
        Else
            Fo.SPP_txt_Skal.Text = SPP_AOptionen(3)
        End If
        If SPP_Skala_Optionen(4) = 0 Then
            Fo.SPP_txt_GrenzWLeg.Text = ""
        Else
            Fo.SPP_txt_GrenzWLeg.Text = SPP_Skala_Optionen(4)
        End If
        Fo.ShowDialog()
        If Prog_Abfrage <> 0 Then
            VELLATO_Visualisierung(Me)
        End If
    End Sub


    '----- BUTTONS ----------------
    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click

        ' Close ends only this form; what appears next depends on the code that opened it.
        Me.Close()
        Exit Sub


    End Sub



    ''' <summary>
    ''' The toolbar New, Open and Save pictures repeat the matching menu actions, including the
    ''' return to page 1 after New and Open.
    ''' </summary>
    Private Sub PicBox_New_Click(sender As Object, e As EventArgs) Handles PicBox_New.Click

        VELLATO_Datei_neu()
        SPP_GUI_Ansicht(1)
        Exit Sub


    End Sub


    Private Sub PicBox_open_Click(sender As Object, e As EventArgs) Handles PicBox_open.Click

        VELLATO_Datei_oeffnen()
        SPP_GUI_Ansicht(1)
        Exit Sub

    End Sub

    Private Sub PicBox_Save_Click(sender As Object, e As EventArgs) Handles PicBox_Save.Click
        VELLATO_Datei_speichern()
    End Sub

    Private Sub PicBox_Calc_Click(sender As Object, e As EventArgs) Handles PicBox_Calc.Click
        ' Fehler starts at 0, and the calculation runs only if it is still 0 after the input-data
        ' routine returns.
        Dim Fehler As Integer = 0
        VELLATO_Eingangsdaten(2, Fehler)
        If Fehler = 0 Then
            VELLATO_Berechnung(Me)
        End If


    End Sub


    Private Sub Combo_ncT_RDO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_ncT_RDO.SelectedIndexChanged
        Dim auswahl As Integer
        ' SelectedIndex is -1 when nothing is selected, so auswahl is 0 and the handler exits
        ' without clearing Combo_H_TOF. Example: picking "RDO (ncT's)" gives index 1, so auswahl
        ' is 2.
        auswahl = Combo_ncT_RDO.SelectedIndex + 1
        If auswahl = 0 Then Exit Sub

        ' The selection is dropped and the list emptied before refilling, so entries from the
        ' other source never pile up.
        Combo_H_TOF.SelectedIndex = -1
        Combo_H_TOF.Items.Clear()

        Select Case auswahl
            Case 1
                'RDO Asphalt
                Dim n_H As Integer = H_T_RDO(0, 0)
                ' H_T_RDO(0, 0) serves as the row count, and column 14 of each row supplies the
                ' listed text.
                For intr As Integer = 1 To n_H
                    Combo_H_TOF.Items.Add(H_T_RDO(intr, 14))
                Next
            Case 2
                'RDO n_3i
                Dim n_H As Integer = H_T_ncT(0, 0, 0)
                ' H_T_ncT uses the same layout as H_ALK: the count sits in (0, 0, 0) and each
                ' entry's text in (i, 0, 0).
                For intr As Integer = 1 To n_H
                    Combo_H_TOF.Items.Add(H_T_ncT(intr, 0, 0))
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Without a project name, error 210 is reported in the current language and nothing is edited.
    ''' </summary>
    Private Sub Button_KAufbau_Bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_KAufbau_Bearbeiten.Click
        Dim Temp_F_Aufbau(1, 5) As Object
        Dim AnzSch_B As Integer
        Dim n_Schi As Integer

        If SPP_Name <> "" Then
            ' Prog_Abort is cleared before the editor runs, and the result is applied only if it
            ' is still 0 afterwards.
            Prog_Abort = 0

            ' The layer count comes from SPP_Aufbau(0, 1), not from the grid, so DataGrid_KAufbau
            ' must hold at least that many rows. Temp_F_Aufbau(0, 1) carries the count, and rows 1
            ' to n take grid columns 0 to 3 in array columns 1 to 4.
            AnzSch_B = SPP_Aufbau(0, 1)
            ReDim Temp_F_Aufbau(AnzSch_B, 5)
            Temp_F_Aufbau(0, 1) = AnzSch_B
            For n_Schi = 1 To AnzSch_B
                Temp_F_Aufbau(n_Schi, 1) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(0).Value
                Temp_F_Aufbau(n_Schi, 2) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(1).Value
                Temp_F_Aufbau(n_Schi, 3) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(2).Value
                Temp_F_Aufbau(n_Schi, 4) = DataGrid_KAufbau.Rows(n_Schi - 1).Cells(3).Value
                ' Column 5 holds the bond to the next layer, which is read only for the first n -
                ' 1 layers. With three layers, rows 1 and 2 receive bond values and row 3 column 5
                ' stays Nothing.
                If n_Schi < AnzSch_B Then
                    Temp_F_Aufbau(n_Schi, 5) = DataGrid_Schichtenverbund.Rows(n_Schi - 1).Cells(0).Value
                End If
            Next

            ' The editor works on the same array, so its changes to elements are read back from
            ' Temp_F_Aufbau afterwards.
            AD_Mod_KAufbau_bearbeiten(Temp_F_Aufbau)

            If Prog_Abort = 0 Then

                VELLATO_Konstruktion_fertig(Temp_F_Aufbau, Me)

            End If
        Else
            E_RDO_RSO_Error(210, Prog_SPN_index)
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Without a project name, error 210 is shown. An empty sublayer grid makes the handler return
    ''' without any message.
    ''' </summary>
    Private Sub Button_SubBearbeiten_Click(sender As Object, e As EventArgs) Handles Button_SubBearbeiten.Click

        Dim Temp_SubS(1, 7) As Object
        Dim AnzSubS As Integer
        Dim n_Sub As Integer

        If SPP_Name <> "" Then
            ' Subschichten auslesen.
            AnzSubS = DataGrid_Subschichten.RowCount
            If AnzSubS = 0 Then
                Exit Sub
            End If
        Else
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If

        ' Temp_SubS(0, 0) holds the row count, and rows 1 to n take grid columns 1 to 6 in array
        ' columns 2 to 7. The layer number in grid column 0 is not copied because it is rewritten
        ' on return.
        ReDim Temp_SubS(AnzSubS, 7)

        Temp_SubS(0, 0) = AnzSubS
        For n_Sub = 1 To AnzSubS
            Temp_SubS(n_Sub, 2) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(1).Value
            Temp_SubS(n_Sub, 3) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(2).Value
            Temp_SubS(n_Sub, 4) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(3).Value
            Temp_SubS(n_Sub, 5) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(4).Value
            Temp_SubS(n_Sub, 6) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(5).Value
            Temp_SubS(n_Sub, 7) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(6).Value
        Next

        ' Here only the value 1 counts as acceptance, while the perspective dialog redraws on any
        ' non-zero value.
        Prog_Abfrage = 0
        AD_Mod_SubSModell_bearbeiten(Temp_SubS)

        If Prog_Abfrage = 1 Then
            ' The grid is resized to the count returned in Temp_SubS(0, 0), which may differ from
            ' the count sent in. The rows are then renumbered 1 to n in column 0.
            DataGrid_Subschichten.RowCount = Temp_SubS(0, 0)
            For n_Zeile As Object = 1 To Temp_SubS(0, 0)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(0).Value = n_Zeile
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(1).Value = Temp_SubS(n_Zeile, 2)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(2).Value = Temp_SubS(n_Zeile, 3)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(3).Value = Temp_SubS(n_Zeile, 4)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(4).Value = Temp_SubS(n_Zeile, 5)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(5).Value = Temp_SubS(n_Zeile, 6)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(6).Value = Temp_SubS(n_Zeile, 7)
            Next
            ' The hand-over routine is called only after the grid already holds the edited rows.
            VELLATO_SubSModell_uebernehmen(Me)
        End If
        Exit Sub

    End Sub
End Class
