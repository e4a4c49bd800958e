' Drives the material-database window. The Load handler sets every caption in German
' (Prog_SPN_index 1) or English (Prog_SPN_index 2), hides all three panels and then shows the
' overview panel through MDB_GUI_Ansicht. Menu items, picture boxes and the three panel buttons
' only forward to MDB_neu_anlegen_Form, MDB_oeffnen_Form, MDB_speichern_Form or MDB_GUI_Ansicht.
' These share module-level state: MDB_Name, the MDB_Daten_* arrays (MDB_Daten_Steif(0, 1) holds
' the database type), the two-slot MDB_Panel_Ansicht history, and MDB_Abfrage, which is reset to 0
' after each new, open and save. Material comparison, asphalt tools and saving do nothing until
' MDB_Name is non-empty.
Imports AD_0
Imports AD_DatVerw._PROG_Variablen_Übergabe
Imports AD_DatVerw.DALRODOR_DatV
Imports AD_DatVerw.AD_Projekt
Imports AD_Error.err_handling
Imports AD_Grafik
Imports AD_MLT
Imports SELMEVO


Partial Public Class F_MDB_Main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls for the sixth tab page. The Load handler sets their header texts and label in both
    ''' languages. WithEvents lets event handlers attach to them with Handles clauses.
    ''' </summary>
    Public WithEvents MDB_MWD_txt_ImKK As TextBox
    Public WithEvents MDB_MWD_label_ImKK As Label
    Public WithEvents MDB_DataGrid_ImKK As DataGridView

#Region "GUI"

    ''' <summary>
    ''' Order matters here: captions are set first, then every panel is hidden before the overview
    ''' is shown, and only then is a remembered database reopened, so the reopen fills controls that
    ''' already carry their final texts.
    ''' </summary>
    Private Sub F_MDB_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PicBox_Modul.Image = Prog_Modul_Pic(2, 2)

        'Texte setzen
        Select Case Prog_SPN_index
            Case 1

                Me.Text = "ADtoPave - Materialdatenbank"
                Main_label_MDB.Text = "Materialdatenbank:"
                Main_label_MDBTyp.Text = "Materialdatenbanktyp:"
                DateiToolStripMenuItem.Text = "Datei"
                NeuToolStripMenuItem.Text = "MDB Neu"
                ÖffnenToolStripMenuItem.Text = "MDB Öffnen"
                SpeichernToolStripMenuItem.Text = "MDB Speichern"
                SpeichernUnterToolStripMenuItem.Text = "MDB Speichern unter"
                ToolsToolStripMenuItem.Text = "Tools"
                ToolsFürAsphaltToolStripMenuItem.Text = "Tools für Asphalt"
                MaterialvergleichToolStripMenuItem.Text = "Materialvergleich"

                'Panel 1

                Label_Uebersicht.Text = "Materialübersicht"
                ' Column and tab indexes assume the designer order of the grids and TabControl1.
                ' Removing or reordering a column or tab page throws or mislabels here, and the
                ' same change is needed in the English branch.
                MDB_DataGrid.Columns(0).HeaderText = "Mat.-Nr."
                MDB_DataGrid.Columns(1).HeaderText = "Bezeichnung"
                MDB_DataGrid.Columns(2).HeaderText = "Kennung"
                MDB_DataGrid.Columns(3).HeaderText = "Stichprobe"
                MDB_DataGrid.Columns(4).HeaderText = "Vorschau"

                'Panel 2
                Label_MatAusw.Text = "Bezeichnung für Material:"
                Label_Kennung.Text = "Kennung:"
                TabControl1.TabPages(0).Text = "Steifigkeitsdaten"
                TabControl1.TabPages(1).Text = "Ermüdungsdaten"
                TabControl1.TabPages(2).Text = "Kälteverhalten"
                TabControl1.TabPages(3).Text = "Kostenparameter"
                ' The six tab pages are addressed by position 0 to 5, so the ImKK page must remain
                ' the sixth page.
                TabControl1.TabPages(4).Text = "Prob.-Para."
                TabControl1.TabPages(5).Text = "ImKK Modell"

                'MWDaten Steif
                Label_SteifD.Text = "Steifigkeitsparameter:"
                MDB_DataGrid_Steif.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Steif.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Steif.Columns(2).HeaderText = "Einheit"
                MDB_MWD_label_Steif.Text = "Versuchsdaten:"

                'MWDaten Erm.
                Label_ErmD.Text = "Ermüdungsparameter:"

                MDB_DataGrid_Erm.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Erm.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Erm.Columns(2).HeaderText = "Einheit"
                MDB_MWD_label_Erm.Text = "Versuchsdaten:"

                'MWDaten Kälte
                Label_KaelteD.Text = "Kälteverhalten:"

                MDB_DataGrid_Kaelte.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Kaelte.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Kaelte.Columns(2).HeaderText = "Einheit"
                ' Only the text of the checkbox is set here. Its checked state is left as it is.
                MDB_check_Kaelte.Text = "kryogene Spannung berechnen (Alternativlösung bei fehlenden Versuchsdaten)"
                MDB_txt_Kaelte.Text = "kryogene Spannungen in Abhängigkeit des E-Moduls bei T=-20°C berechnen"

                'MWDaten Kosten
                Label_KostenP.Text = "Kostenparameter:"
                MDB_DataGrid_Kosten.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Kosten.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Kosten.Columns(2).HeaderText = "Einheit"

                'MWDaten Prob
                Label_Prob.Text = "Statistische Kenngrößen:"
                Label_ProbSteif.Text = "linearisierte Hauptkurve:"
                Label_ProbErm.Text = "linearisierte Ermüdungsfunktion:"

                MDB_DataGrid_ProbSteif.Columns(0).HeaderText = "Bez."
                MDB_DataGrid_ProbSteif.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_ProbSteif.Columns(2).HeaderText = "Einheit"

                MDB_DataGrid_ProbErm.Columns(0).HeaderText = "Bez."
                MDB_DataGrid_ProbErm.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_ProbErm.Columns(2).HeaderText = "Einheit"

                'ImKK Modell
                Label_ImKK_Modell.Text = "Modellparameter zum Verformungsverhalten:"
                MDB_DataGrid_ImKK.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_ImKK.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_ImKK.Columns(2).HeaderText = "Einheit"
                MDB_MWD_label_ImKK.Text = "Versuchsdaten:"

                'Panel 3
                Label_RREV2.Text = "Bestimmung des Schichtmoduls über Rückrechnung des EV2-Wertes von ungebundenen Schichten"
                Label_RREV2AnzS.Text = "Anzahl Schichten:"

                MDB_Button_Ber_SModul.Text = "Schichtmodul berechnen"
                MDB_DataGrid_SModul.Columns(0).HeaderText = "Schicht-Nr."
                MDB_DataGrid_SModul.Columns(1).HeaderText = "Bezeichnung"
                MDB_DataGrid_SModul.Columns(2).HeaderText = "Kennung"
                MDB_DataGrid_SModul.Columns(3).HeaderText = "EV2-Wert [N/mm²]"
                MDB_DataGrid_SModul.Columns(4).HeaderText = "Schichtdicke [mm]"
                MDB_DataGrid_SModul.Columns(5).HeaderText = "Schichtmodul [N/mm²]"
                MDB_DataGrid_SModul.Columns(6).HeaderText = "Querdehnzahl"
                MDB_DataGrid_SModul.Columns(7).HeaderText = "Schichten- verbund"

                ' Prog_Nutzer_Mod 1 and 2 each select a caption and the matching picture from
                ' column 1 or 2 of Prog_Modul_Pic. Any other value leaves both unchanged.
                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standardanwender"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Experte"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                Button1.Text = "Materialübersicht"
                Button2.Text = "MDB bearbeiten"
                Button3.Text = "Schichtmodul"

            ' Mirrors the German branch line for line, so any control added to one branch must
            ' also be added to the other.
            Case 2

                Me.Text = "ADtoPave - Material database"
                Main_label_MDB.Text = "Material database:"
                Main_label_MDBTyp.Text = "Material database type:"
                DateiToolStripMenuItem.Text = "File"
                NeuToolStripMenuItem.Text = "New MDB"
                ÖffnenToolStripMenuItem.Text = "Open MDB"
                SpeichernToolStripMenuItem.Text = "Save MDB"
                SpeichernUnterToolStripMenuItem.Text = "Save as MDB"
                ToolsToolStripMenuItem.Text = "Tools"
                ToolsFürAsphaltToolStripMenuItem.Text = "Tools for asphalt"
                MaterialvergleichToolStripMenuItem.Text = "Compare materials"

                'Panel 1

                Label_Uebersicht.Text = "Material overview"
                MDB_DataGrid.Columns(0).HeaderText = "Mat.-Nr."
                MDB_DataGrid.Columns(1).HeaderText = "Name"
                MDB_DataGrid.Columns(2).HeaderText = "Type"
                MDB_DataGrid.Columns(3).HeaderText = "Sample"
                MDB_DataGrid.Columns(4).HeaderText = "Preview"

                'Panel 2
                Label_MatAusw.Text = "Material name:"
                Label_Kennung.Text = "Type:"
                TabControl1.TabPages(0).Text = "Stiffness para."
                TabControl1.TabPages(1).Text = "Fatigue para."
                TabControl1.TabPages(2).Text = "Behaviour at low T."
                TabControl1.TabPages(3).Text = "Cost para."
                TabControl1.TabPages(4).Text = "Prob.-para."
                TabControl1.TabPages(5).Text = "ImKK model"

                'MWDaten Steif
                Label_SteifD.Text = "Stiffness parameters:"
                MDB_DataGrid_Steif.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Steif.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Steif.Columns(2).HeaderText = "Unit"
                MDB_MWD_label_Steif.Text = "Test results:"

                'MWDaten Erm.
                Label_ErmD.Text = "Fatigue parameters:"

                MDB_DataGrid_Erm.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Erm.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Erm.Columns(2).HeaderText = "Unit"
                MDB_MWD_label_Erm.Text = "Test results:"

                'MWDaten Kälte
                Label_KaelteD.Text = "Behaviour at low temperature:"

                MDB_DataGrid_Kaelte.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Kaelte.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Kaelte.Columns(2).HeaderText = "Unit"
                MDB_check_Kaelte.Text = "Calc. cryogenic stress (alternative solution for missing test data)"
                MDB_txt_Kaelte.Text = "calc. cryogenic stresses in dependency on stiffness at T=-20°C"

                'MWDaten Kosten
                Label_KostenP.Text = "Cost parameters:"
                MDB_DataGrid_Kosten.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Kosten.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Kosten.Columns(2).HeaderText = "Unit"

                'MWDaten Prob
                Label_Prob.Text = "Statistical parameters:"
                Label_ProbSteif.Text = "linearised Mastercurve:"
                Label_ProbErm.Text = "linearised fatigue fanction:"

                MDB_DataGrid_ProbSteif.Columns(0).HeaderText = "Name"
                MDB_DataGrid_ProbSteif.Columns(1).HeaderText = "Value"
                MDB_DataGrid_ProbSteif.Columns(2).HeaderText = "Unit"

                MDB_DataGrid_ProbErm.Columns(0).HeaderText = "Name"
                MDB_DataGrid_ProbErm.Columns(1).HeaderText = "Value"
                MDB_DataGrid_ProbErm.Columns(2).HeaderText = "Unit"

                'ImKK Modell
                Label_ImKK_Modell.Text = "Model parameters for deformation behaviour:"
                MDB_DataGrid_ImKK.Columns(0).HeaderText = "Name"
                MDB_DataGrid_ImKK.Columns(1).HeaderText = "Value"
                MDB_DataGrid_ImKK.Columns(2).HeaderText = "Unit"
                MDB_MWD_label_ImKK.Text = "Test results:"

                'Panel 3
                Label_RREV2.Text = "Backcalculation of layer modulus based on EV2 value for unbound layers"
                Label_RREV2AnzS.Text = "Number layers:"

                MDB_Button_Ber_SModul.Text = "Calc. layer modulus"
                MDB_DataGrid_SModul.Columns(0).HeaderText = "Layer-Nr."
                MDB_DataGrid_SModul.Columns(1).HeaderText = "Name"
                MDB_DataGrid_SModul.Columns(2).HeaderText = "Type"
                MDB_DataGrid_SModul.Columns(3).HeaderText = "EV2-value [N/mm²]"
                MDB_DataGrid_SModul.Columns(4).HeaderText = "Layer thick [mm]"
                MDB_DataGrid_SModul.Columns(5).HeaderText = "Layer modulus [N/mm²]"
                MDB_DataGrid_SModul.Columns(6).HeaderText = "Pois. ratio"
                MDB_DataGrid_SModul.Columns(7).HeaderText = "Layer bond"

                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standard User"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Expert"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                Button1.Text = "Material overview"
                Button2.Text = "Edit MDB"
                Button3.Text = "Layer modulus"

        End Select


        ' All panels are hidden explicitly because MDB_GUI_Ansicht only hides the panel it
        ' recorded as previous, and at startup there is none.
        Panel_2.Visible = False
        Panel_1.Visible = False
        Panel_3.Visible = False
        ' Both history slots are cleared so that MDB_GUI_Ansicht(1) shifts a 0 into the previous
        ' slot. No Case matches 0, so nothing is hidden and only panel 1 is shown and marked
        ' green.
        MDB_Panel_Ansicht(2) = 0
        MDB_Panel_Ansicht(1) = 0
        Call MDB_GUI_Ansicht(1)

        ' A non-empty MDB_Name left from an earlier session of this window is reopened
        ' automatically with index 1, which skips the file dialog.
        If MDB_Name <> "" Then
            Call MDB_oeffnen_Form(1)
        End If
        ' Cleared last, so the automatic reopen and the caption setup count as the starting state.
        MDB_Abfrage = 0
    End Sub

    ''' <summary>
    ''' Keeps a two-slot history in MDB_Panel_Ansicht: slot 1 is the panel shown before, and slot 2
    ''' is the panel to show now. Example: with panel 1 showing, a call with 3 gives slot 1 = 1 and
    ''' slot 2 = 3, so Panel_1 is hidden and Button1 turns grey, then Panel_3 is shown and Button3
    ''' turns green. Calling again with the current panel hides it and shows it again, so it stays
    ''' visible.
    ''' </summary>
    Sub MDB_GUI_Ansicht(temp_Panael_neu As Integer)

        ' The shift must come before the assignment, otherwise the previous panel would be lost
        ' and stay visible next to the new one.
        MDB_Panel_Ansicht(1) = MDB_Panel_Ansicht(2)
        MDB_Panel_Ansicht(2) = temp_Panael_neu


        Select Case MDB_Panel_Ansicht(1)
            Case 1
                ' The Integer is converted to Boolean, so 0 means False and 1 means True.
                Panel_1.Visible = 0
                Button1.BackColor = Color.Gainsboro
            Case 2
                Panel_2.Visible = 0
                Button2.BackColor = Color.Gainsboro
            Case 3
                Panel_3.Visible = 0
                Button3.BackColor = Color.Gainsboro
        End Select

        ' Values other than 1 to 3 show no panel but are still stored as current, so the next call
        ' hides nothing.
        Select Case MDB_Panel_Ansicht(2)
            Case 1
                Panel_1.Visible = 1
                Button1.BackColor = Color.LightGreen
            Case 2
                Panel_2.Visible = 1
                Button2.BackColor = Color.LightGreen
            Case 3
                Panel_3.Visible = 1
                Button3.BackColor = Color.LightGreen
        End Select

    End Sub

#End Region

#Region "Menübuttons"

    ''' <summary>
    ''' Menu items and the matching picture boxes call the same routines with the same arguments, so
    ''' both entry points behave alike.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        Call MDB_neu_anlegen_Form()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        ' Index 0 asks the user for a file, while the Load handler uses 1 to reopen MDB_Name
        ' without asking.
        Call MDB_oeffnen_Form(0)
    End Sub
    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click
        Call MDB_speichern_Form(1)
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Call MDB_speichern_Form(2)
    End Sub
    ''' <summary>
    ''' Both tools need a loaded or created database name and silently do nothing otherwise.
    ''' </summary>
    Private Sub MaterialvergleichToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaterialvergleichToolStripMenuItem.Click
        If MDB_Name <> "" Then
            Call MDB_Mat_Vergleich()
        End If
    End Sub
    Private Sub ToolsFürAsphaltToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolsFürAsphaltToolStripMenuItem.Click
        If MDB_Name <> "" Then
            Call MDB_Tools_ASP_laden()
        End If
    End Sub

#End Region

#Region "MouseHover"
    ''' <summary>
    ''' Each hover handler picks text by Prog_SPN_index and falls back to German for any value other
    ''' than 1 or 2, unlike the Load handler, which then leaves texts unchanged. All of them show
    ''' their text on the shared tooltip tt.
    ''' </summary>
    Private Sub PicBox_Back_MOver(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
            Case 2
                tt.Show("back to modul selection", PicBox_Back)
            Case Else
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select
    End Sub
    Private Sub PicBox_MDBNew_MOver(sender As Object, e As EventArgs) Handles PicBox_MDBNew.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("MDB neu", PicBox_MDBNew)
            Case 2
                tt.Show("New MDB", PicBox_MDBNew)
            Case Else
                tt.Show("MDB neu", PicBox_MDBNew)
        End Select
    End Sub
    Private Sub PicBox_MDBOpen_Mover(sender As Object, e As EventArgs) Handles PicBox_MDBopen.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("MDB öffnen", PicBox_MDBopen)
            Case 2
                tt.Show("Open MDB", PicBox_MDBopen)
            Case Else
                tt.Show("MDB öffnen", PicBox_MDBopen)
        End Select
    End Sub
    Private Sub PicBox_MDBSave_Mover(sender As Object, e As EventArgs) Handles PicBox_MDBSave.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("MDB speichern", PicBox_MDBSave)
            Case 2
                tt.Show("Save MDB", PicBox_MDBSave)
            Case Else
                tt.Show("MDB speichern", PicBox_MDBSave)
        End Select
    End Sub
    Private Sub PicBox_MatSort_Mover(sender As Object, e As EventArgs) Handles PicBox_MatSort.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Material sortieren", PicBox_MatSort)
            Case 2
                tt.Show("Sort material", PicBox_MatSort)
            Case Else
                tt.Show("Material sortieren", PicBox_MatSort)
        End Select
    End Sub
    Private Sub PicBox_MatImport_Mover(sender As Object, e As EventArgs) Handles PicBox_MatImport.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Material importieren", PicBox_MatImport)
            Case 2
                tt.Show("Import material", PicBox_MatImport)
            Case Else
                tt.Show("Material importieren", PicBox_MatImport)
        End Select
    End Sub
    Private Sub PicBox_MatEdit_Mover(sender As Object, e As EventArgs) Handles PicBox_MatEdit.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Material bearbeiten", PicBox_MatEdit)
            Case 2
                tt.Show("Edit material", PicBox_MatEdit)
            Case Else
                tt.Show("Material bearbeiten", PicBox_MatEdit)
        End Select
    End Sub
    Private Sub PicBox_MatNew_Mover(sender As Object, e As EventArgs) Handles PicBox_MatNew.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Material hinzufügen", PicBox_MatNew)
            Case 2
                tt.Show("Add material", PicBox_MatNew)
            Case Else
                tt.Show("Material hinzufügen", PicBox_MatNew)
        End Select
    End Sub
    Private Sub PicBox_MatDelete_Mover(sender As Object, e As EventArgs) Handles PicBox_MatDelete.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Material löschen", PicBox_MatDelete)
            Case 2
                tt.Show("Delete material", PicBox_MatDelete)
            Case Else
                tt.Show("Material löschen", PicBox_MatDelete)
        End Select
    End Sub
    Private Sub PicBox_MatCopy_Mover(sender As Object, e As EventArgs) Handles PicBox_MatCopy.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Material kopieren", PicBox_MatCopy)
            Case 2
                tt.Show("Copy material", PicBox_MatCopy)
            Case Else
                tt.Show("Material kopieren", PicBox_MatCopy)
        End Select
    End Sub

#End Region

#Region "Click"

    ''' <summary>
    ''' MDB_Aenderungsabfrage runs before Close so it can act while the form and its data are still
    ''' available.
    ''' </summary>
    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click

        Call MDB_Aenderungsabfrage()
        Me.Close()

    End Sub
    Private Sub PicBox_MDBNew_Click(sender As Object, e As EventArgs) Handles PicBox_MDBNew.Click
        Call MDB_neu_anlegen_Form()
    End Sub
    Private Sub PicBox_MDBopen_Click(sender As Object, e As EventArgs) Handles PicBox_MDBopen.Click
        Call MDB_oeffnen_Form(0)
    End Sub
    Private Sub PicBox_MDBSave_Click(sender As Object, e As EventArgs) Handles PicBox_MDBSave.Click
        Call MDB_speichern_Form(1)
    End Sub
    ''' <summary>
    ''' The three buttons each switch to their panel through the history kept in MDB_GUI_Ansicht,
    ''' which also recolours the buttons.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call MDB_GUI_Ansicht(1)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call MDB_GUI_Ansicht(2)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call MDB_GUI_Ansicht(3)
    End Sub

#End Region

#Region "MDB-Buttons"

    'MDB neu anlegen
    Sub MDB_neu_anlegen_Form()
        ' temp_Abfrage starts at 0. Only a returned 1 stops the new database from being set up.
        Dim temp_Abfrage As Integer
        Dim temp_MDB_Name As String = ""
        Dim temp_TR30 As Integer

        ' The three locals are passed in to receive the chosen name, the result code and the type
        ' value.
        Call MDB_neu_anlegen(temp_Abfrage, temp_MDB_Name, temp_TR30)

        If temp_Abfrage <> 1 Then

            ' Fresh arrays replace any data from the previously open database. Each has two rows
            ' (index 0 and 1). The second bound is the highest column index: for example, Steif
            ' has columns 0 to 8.
            MDB_Name = temp_MDB_Name
            MDB_Daten_Steif = New Object(1, 8) {}
            MDB_Daten_Ermued = New Object(1, 4) {}
            MDB_Daten_Kaelte = New Object(1, 7) {}
            MDB_Daten_Kosten = New Object(1, 5) {}
            MDB_Daten_prob = New Object(1, 8) {}

            'DatenTR30 setzen
            MDB_Daten_Steif(0, 0) = 0
            ' Row 0 of the stiffness array carries the database type: column 1 receives the chosen
            ' value and column 0 is set to 0. MDB_speichern_Form reads both cells back as
            ' temp_TR30 and temp_TR30_Text.
            MDB_Daten_Steif(0, 1) = temp_TR30

            Main_txt_MDB.Text = MDB_Name
            ' The Object cell is converted to text for display, so the type box shows the stored
            ' number.
            Main_txt_MDBTyp.Text = MDB_Daten_Steif(0, 1)

            ' The overview grid is reloaded before the selection list is filled, and MDB_Abfrage
            ' is then cleared so the empty database starts unchanged.
            Call MDB_Mat_Overview_load()

            Call MDB_Auswahl_fuellen()
            MDB_Abfrage = 0

        End If

    End Sub

    ''' <summary>
    ''' Opens a database into the shared arrays and refreshes the window. With index 0 the user
    ''' picks the file and a non-zero temp_Abfrage cancels. With index 1 the current MDB_Name is
    ''' reopened.
    ''' </summary>
    Public Sub MDB_oeffnen_Form(temp_index As Integer)
        'temp_index: 0 = Buttonclick ....1 = automatisch

        Dim temp_MDB_Name As String
        Dim temp_Abfrage As Integer


        If temp_index = 0 Then
            temp_MDB_Name = ""
            ' temp_Abfrage is reset before the dialog so that only the dialog's answer decides
            ' whether to cancel.
            temp_Abfrage = 0
            Call MDB_Auswahl_oeffnen(temp_MDB_Name, temp_Abfrage)
            If temp_Abfrage <> 0 Then Exit Sub
        End If

        ' On the automatic path temp_Abfrage is never set and keeps the Integer default 0.
        If temp_index = 1 Then temp_MDB_Name = MDB_Name

        ' All five data arrays are passed in to be filled from the file. MDB_Name is taken from
        ' temp_MDB_Name only after this call, so it ends up with the name the call leaves behind.
        Call MDB_oeffnen(1, temp_MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Abfrage)
        MDB_Name = temp_MDB_Name


        ' The extra data in MDB_Daten_SPP is read after the main arrays, because this call also
        ' receives MDB_Daten_Steif.
        Call MDB_SPP_einlesen(MDB_Name, MDB_Daten_Steif, MDB_Daten_SPP)

        Main_txt_MDB.Text = MDB_Name
        ' The type is read from MDB_Daten_Steif(0, 1), the same cell MDB_neu_anlegen_Form fills.
        Main_txt_MDBTyp.Text = MDB_Daten_Steif(0, 1)

        Call MDB_Mat_Overview_load()

        Call MDB_Auswahl_fuellen()
        ' Clearing MDB_Abfrage after the reload means freshly opened data counts as the starting
        ' state.
        MDB_Abfrage = 0

    End Sub

    'MDB speichern
    Public Sub MDB_speichern_Form(temp_index As Integer)

        ' Both values are read from row 0 of MDB_Daten_Steif: column 1 holds the type and column 0
        ' holds the value MDB_neu_anlegen_Form set to 0. Both are converted from Object to
        ' Integer.
        Dim temp_TR30 As Integer
        Dim temp_TR30_Text As Integer


        ' Without a database name nothing is written and MDB_Abfrage keeps its value.
        If MDB_Name <> "" Then

            ' With temp_index 1 the current MDB_Name is overwritten without asking for a new name.
            If temp_index = 1 Then

                temp_TR30 = MDB_Daten_Steif(0, 1)
                temp_TR30_Text = MDB_Daten_Steif(0, 0)

                ' The main arrays are written before the extra data, in the same order
                ' MDB_oeffnen_Form reads them back.
                Call MDB_speichern(MDB_Name, temp_TR30, temp_TR30_Text, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)
                Call MDB_SPP_speichern(MDB_Name, MDB_Daten_Steif, MDB_Daten_SPP)

                ' The status text follows the language index. For any other value the status box
                ' keeps its previous text, but MDB_Abfrage is still cleared.
                Select Case Prog_SPN_index
                    Case 1
                        Statusbox.Text = "Materialdatenbank: " & MDB_Name & " gespeichert!"
                    Case 2
                        Statusbox.Text = "Material database: " & MDB_Name & " saved!"
                End Select
                MDB_Abfrage = 0

            End If

        End If
    End Sub

#End Region

End Class
