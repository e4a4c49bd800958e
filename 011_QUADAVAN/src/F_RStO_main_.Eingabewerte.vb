' Gathers the design inputs of the main form and manages its per-year traffic grid DataGrid_B. It
' copies the open project folder under a new name, reads text boxes, combo boxes and grids into
' the caller's parameter arrays, and offers grid tools that work on the current cell selection.
' Small dialogs are opened modally and report their outcome through the shared Prog_Abfrage flag,
' which each caller presets before ShowDialog and reads afterwards; values chosen in them come
' back through Prog_Para_VB. A change of Num_ND rebuilds the grid's year column, and each
' location-factor combo writes its correction value to a text box before handing the form to
' AD_RStO_MDicke_fsOB_berechnen.
Imports System.IO
Imports AD_0
Imports AD_0.Func_2
Imports AD_DatVerw.AD_RStO_Dat
Imports ZendeZa
Imports AD_Grafik.Mod_Texte
Imports AD_Grafik
Imports DALRODOR.Func
Imports System.Math
Imports AD_DatVerw
Imports AD_1.Mod_Allg
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_MLT.Func_Trans
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_Modell
Imports AD_Print

Partial Public Class F_RStO_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the folder of the open project to a folder named by the user, renames the copied
    ''' files to the new prefix, switches the form to the new project and saves it. Nothing happens
    ''' unless a project is open, that is, RStO_Name is not empty.
    ''' </summary>
    Public Sub AD_RStO_Datei_speichern_unter()
        Dim Abfrage As String
        Dim neu_Name As String
        Dim alt_Name As String
        Dim Name_Rest As String
        Dim neue_Datei As String
        Dim alte_Datei As String
        Dim Name_Len As Integer
        Dim Name_str As Integer
        Dim Pos As Integer

        Dim Hinweis As New F_AD_Hinweis_
        Dim frmNeu As New F_RStO_Datei_neu_
        '--------------------------------------------------------
        If RStO_Name = "" Then
            MessageBox.Show("Bitte neue Datei anlegen!")
            Exit Sub
        End If
        ' The dialog sets Prog_Abfrage itself: only OK (1) confirms a name. Cancel (2) and the
        ' close box, which leaves the preset 10, end here.
        Prog_Abfrage = 10 'kein Schließen, kein ganz Schließen wenn Cancle Button gedrückt wird
        frmNeu.ShowDialog()
        If Prog_Abfrage <> 1 Then
            frmNeu.Close()
            Exit Sub
        End If
        Abfrage = ""
        neu_Name = frmNeu.TextBox_Name.Text
        Pos = 0
        frmNeu.Close()
        'Existiert die angegebene RST-Datei bereits?-------------------
        alte_Datei = Prog_Projekt_Pfad & "RStO\"
        ' Each subfolder of the RStO folder is searched for .RST files; the loop below sets Pos to
        ' 1 when any of them, without its extension, equals the new name.
        Dim Dir() As String = Directory.GetDirectories(alte_Datei) 'Ordner jeder Berechnung
        Dim Dir_info As New DirectoryInfo(alte_Datei)
        Dim fileInfo() As IO.FileInfo = Dir_info.GetFiles("*.RST")  'Ordner in Programm
        '------Existing Files: Schleife durchlaufen---------------------------
        For Each folder In Dir 'gesamte Baumstruktur
            Dim di As New IO.DirectoryInfo(folder)
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.RST")
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                Name_Len = Len(fi.Name)
                ' Dropping the last four characters removes ".RST", so "Strasse1.RST" gives
                ' "Strasse1" for the comparison.
                Abfrage = Mid(fi.Name, 1, Name_Len - 4)
                If Abfrage = neu_Name Then
                    Pos = 1
                End If
            Next
        Next
        If Pos = 1 Then
            ' Choosing the current name again jumps to the end, so nothing is copied or saved,
            ' since source and target folder would be the same.
            If neu_Name = RStO_Name Then GoTo Raus
            ' The flag is cleared so that only OK in the warning dialog, which leaves 1, lets the
            ' overwrite go on.
            Prog_Abfrage = 0 'für ganz Schließen
            '               Für SN Sprache: sn = 1
            '               Für ENG Sprache: sn = 2
            Select Case Prog_SPN_index
                Case 1
                    Hinweis.TextBox.Text = "Die Datei " & neu_Name & " existiert bereits!" & vbCrLf
                    Hinweis.TextBox.Text = Hinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    Hinweis.TextBox.Text = "The file " & neu_Name & " already exists!" & vbCrLf
                    Hinweis.TextBox.Text = Hinweis.TextBox.Text & "With OK all data will be deleted!"
            End Select
            Hinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then GoTo Raus
        End If
        '----------------------------------------------------------
        neue_Datei = Prog_Projekt_Pfad & "RStO\" & neu_Name & "\"
        alte_Datei = Prog_Projekt_Pfad & "RStO\" & RStO_Name & "\"
        ' alte Datei löschen (und Schreibrechte holen------------
        If IO.Directory.Exists(neue_Datei) = True Then
            System.IO.Directory.Delete(neue_Datei, True)
        End If
        System.IO.Directory.CreateDirectory(neue_Datei)
        'alte Datei kopieren-------------------------------------
        My.Computer.FileSystem.CopyDirectory(alte_Datei, neue_Datei, True)
        '------ Namen zuordnen-------------------------------------
        Name_str = Len(RStO_Name)
        ' Each file is renamed by swapping its first Len(RStO_Name) characters for the new name,
        ' keeping at most 100 following characters: with old name "A1" and new "B7", "A1.RST"
        ' becomes "B7.RST" and "A1_Erg.txt" becomes "B7_Erg.txt". GetFiles() lists only files
        ' directly in the folder, so subfolders keep their names.
        For Each file In New DirectoryInfo(neue_Datei).GetFiles()
            alt_Name = file.Name
            Name_Rest = Mid(alt_Name, Name_str + 1, 100)
            My.Computer.FileSystem.RenameFile(neue_Datei & alt_Name, neu_Name & Name_Rest)
        Next
        'Projektname ändern
        RStO_Name = neu_Name
        Main_txt_Proj_akt.Text = RStO_Name
        AD_RStO_Datei_speichern()
Raus:
    End Sub
    ''' <summary>
    ''' Fills the caller's arrays from the form controls into slots from 1 upwards; slot 0 of the
    ''' one-dimensional arrays is not written. Most entries are the raw Text strings, so conversion
    ''' is left to whoever reads them.
    ''' </summary>
    Public Sub AD_RStO_Eingabewerte_abfragen(ByRef temp_RStO_Para_M12() As Object, ByRef temp_RStO_Para_M22() As Object, ByRef temp_RStO_EDTA(,) As Object, ByRef temp_RStO_MinDicke() As Object, ByRef temp_RStO_KAufbau() As Object)
        '-----Berechnungsmethode----------------------------------------
        If ComboBox_Faktoren.SelectedIndex = -1 Then
            ComboBox_Faktoren.SelectedIndex = 0
        End If
        '----------------------------------
        If ComboBox_Faktoren.SelectedIndex = 0 Then
            temp_RStO_Para_M12(1) = TextBox_DTVSV.Text
            temp_RStO_Para_M12(2) = TextBox_fA.Text
            temp_RStO_Para_M12(3) = TextBox_qbm.Text
            temp_RStO_Para_M12(4) = TextBox_f1.Text
            temp_RStO_Para_M12(5) = TextBox_f2.Text
            temp_RStO_Para_M12(6) = TextBox_f3.Text
            temp_RStO_Para_M12(7) = TextBox_fz.Text
            temp_RStO_Para_M12(8) = Prog_Para_VB(7)
        Else
            ' With per-year values the single factors are set to -1, qbm is still read from its
            ' box, and slot 8 is not written in this branch.
            temp_RStO_Para_M12(1) = -1
            temp_RStO_Para_M12(2) = -1
            temp_RStO_Para_M12(3) = TextBox_qbm.Text
            temp_RStO_Para_M12(4) = -1
            temp_RStO_Para_M12(5) = -1
            temp_RStO_Para_M12(6) = -1
            temp_RStO_Para_M12(7) = -1
        End If
        temp_RStO_Para_M12(9) = Num_ND.Value
        temp_RStO_Para_M12(10) = Main_txt_ErgB.Text
        temp_RStO_Para_M12(11) = Main_txt_ErgBk.Text
        ' The release year is stored in Prog_Para_VB(9) as well, so the global copy matches slot
        ' 12 handed to the caller.
        Prog_Para_VB(9) = TextBox_JdVerkF.Text 'Jahr der Verkehrsfreigabe
        temp_RStO_Para_M12(12) = Prog_Para_VB(9)
        'Main > M22-------------------------------------
        'Methode bis nzul Trassierung festlegen-------------
        temp_RStO_Para_M22(1) = 2 'ALK, selection grade from catalogue
        '                         Berechnungsmethoden: DTV ALK  DTV manuell
        If RStO_Button_DTA_ALK.BackColor = Color.LightGreen Then temp_RStO_Para_M22(1) = 2
        If RStO_Button_DTA_manuell.BackColor = Color.LightGreen Then temp_RStO_Para_M22(1) = 1
        temp_RStO_Para_M22(2) = RStO_txt_DTVSV_DTA.Text
        temp_RStO_Para_M22(3) = RStO_ComboBox_EDTA_ALK.SelectedItem
        temp_RStO_Para_M22(4) = RStO_txt_fA_DTA.Text
        ' Column 0 of the EDTA grid is not read; columns 1 to maxR become array rows 1 to maxR,
        ' with their count in (0,0). A grid of 6 columns gives maxR 5 and an array of 6 by 5;
        ' ReDim discards whatever the caller passed in, and grid row 0 is skipped.
        Dim maxR As Integer = RStO_DataGrid_EDTA.ColumnCount - 1

        ReDim temp_RStO_EDTA(maxR, 4)
        temp_RStO_EDTA(0, 0) = maxR
        For i = 1 To maxR
            temp_RStO_EDTA(i, 1) = i
            temp_RStO_EDTA(i, 2) = RStO_DataGrid_EDTA.Rows(1).Cells(i).Value 'i
            temp_RStO_EDTA(i, 3) = RStO_DataGrid_EDTA.Rows(2).Cells(i).Value 'navg
            temp_RStO_EDTA(i, 4) = RStO_DataGrid_EDTA.Rows(3).Cells(i).Value 'MSW
        Next
        'Berechnungsmethoden bis nZul Trassierung abfragen----
        temp_RStO_Para_M22(5) = RStO_TextBox_f1_M22.Text
        temp_RStO_Para_M22(6) = RStO_TextBox_f2_M22.Text
        temp_RStO_Para_M22(7) = RStO_TextBox_f3_M22.Text
        temp_RStO_Para_M22(8) = RStO_TextBox_fz_M22.Text
        temp_RStO_Para_M22(9) = Prog_Para_VB(7) 'Quantile
        temp_RStO_Para_M22(10) = RStO_TextBox_ND_M22.Text
        temp_RStO_Para_M22(11) = RStO_TextBox_BZahl_M22.Text 'Bemessungszahl
        temp_RStO_Para_M22(12) = RStO_TextBox_BK_M22.Text
        temp_RStO_Para_M22(13) = RStO_txt_JdVF_M22.Text 'Jahr der Verkehrsfreigabe nach M22
        '-----Mindestdicke---------------------------------------
        temp_RStO_MinDicke(1) = RStO_Combo_BKL.SelectedItem
        temp_RStO_MinDicke(2) = RStO_Combo_FEK.SelectedItem
        temp_RStO_MinDicke(3) = RStO_txt_ADicke.Text
        temp_RStO_MinDicke(4) = RStO_Combo_FZone.Text
        temp_RStO_MinDicke(5) = RStO_txt_FZone_Wert.Text
        temp_RStO_MinDicke(6) = RStO_Combo_KlimaU.Text
        temp_RStO_MinDicke(7) = RStO_txt_KlimaU_Wert.Text
        temp_RStO_MinDicke(8) = RStO_Combo_Wasser.Text
        temp_RStO_MinDicke(9) = RStO_txt_Wasser_Wert.Text
        temp_RStO_MinDicke(10) = RStO_Combo_Grad.Text
        temp_RStO_MinDicke(11) = RStO_txt_Grad_Wert.Text
        temp_RStO_MinDicke(12) = RStO_Combo_Rand.Text
        temp_RStO_MinDicke(13) = RStO_txt_Rand_Wert.Text
        temp_RStO_MinDicke(14) = RStO_txt_MinDicke_FSO.Text
        '----Kammerbau------------------------------------------
        temp_RStO_KAufbau(1) = RSTO_Combo_Auswahl_BW.SelectedItem
        temp_RStO_KAufbau(2) = RSTO_Combo_Auswahl_BK.SelectedItem
        temp_RStO_KAufbau(3) = RSTO_Combo_Auswahl_wKS.SelectedItem 'weitere Kammerbauweise
        temp_RStO_KAufbau(4) = RSTO_txt_Dicke_Oberbau.Text

    End Sub
    ''' <summary>
    ''' Builds the per-year traffic table from DataGrid_B: array row i comes from grid row i-1, and
    ''' row 0 holds the count in (0,0) and the release year in (0,1).
    ''' </summary>
    Public Sub AD_RStO_variable_Faktoren_abfragen(ByRef temp_Prog_DTV_variabel(,) As Object)
        Dim Blatt_ND As Integer
        'Varialbe Belastungswerte---------------------------------
        Blatt_ND = Num_ND.Value 'Anzahl of ND
        ReDim temp_Prog_DTV_variabel(Blatt_ND, 6)
        ' The array is only filled when the grid has one row per year (ND rows). Otherwise it
        ' stays freshly ReDim'd with every entry empty, including (0, 0).
        If DataGrid_B.RowCount = Blatt_ND Then
            For i = 1 To Blatt_ND
                ' Grid columns used: 2 DTVSV, 3 DTS, 6 fA, 7 PV, 8 LV and 5 lane width; columns 0,
                ' 1 and 4 are not read here.
                temp_Prog_DTV_variabel(i, 1) = Str2Val(DataGrid_B.Rows(i - 1).Cells(2).Value) ' initial average daily vehicle DTVSV
                temp_Prog_DTV_variabel(i, 2) = Str2Val(DataGrid_B.Rows(i - 1).Cells(3).Value) ' DTS
                temp_Prog_DTV_variabel(i, 3) = Str2Val(DataGrid_B.Rows(i - 1).Cells(6).Value) ' Fahrstreifenanteil fA
                temp_Prog_DTV_variabel(i, 4) = Str2Val(DataGrid_B.Rows(i - 1).Cells(7).Value) ' PV
                temp_Prog_DTV_variabel(i, 5) = Str2Val(DataGrid_B.Rows(i - 1).Cells(8).Value) ' LV
                temp_Prog_DTV_variabel(i, 6) = Str2Val(DataGrid_B.Rows(i - 1).Cells(5).Value) 'Spurbreite aj
            Next
            temp_Prog_DTV_variabel(0, 0) = Blatt_ND
            temp_Prog_DTV_variabel(0, 1) = Str2Val(TextBox_JdVerkF.Text) 'Jahr der Verkehrsfreigabe
        End If
    End Sub

    'Mouse_click and selection index changed
    Private Sub ComboBox_Faktoren_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Faktoren.SelectedIndexChanged
        ' Adding 1 makes case 1 the fixed-value method and case 2 the per-year grid; index -1 maps
        ' to 0 and changes nothing.
        Select Case ComboBox_Faktoren.SelectedIndex + 1
            Case 1 'vorgebene Werte
                PicBox_Auswahl_loeschen.Enabled = False
                PicBox_unten_ausfuellen.Enabled = False
                PicBox_DTV.Enabled = False
                PicBox_Auswahl_loeschen.Visible = False
                PicBox_unten_ausfuellen.Visible = False
                PicBox_DTV.Visible = False
                TextBox_DTVSV.Enabled = True
                Button_DTV.Enabled = True
                TextBox_fA.Enabled = True
                Button_fa.Enabled = True
                TextBox_qbm.Enabled = True
                Button_qbm.Enabled = True
                TextBox_f1.Enabled = True
                Button_f1.Enabled = True
                TextBox_f2.Enabled = True
                Button_f2.Enabled = True
                TextBox_f3.Enabled = True
                Button_f3.Enabled = True
                TextBox_fz.Enabled = True
                Button_fz.Enabled = True
            ' Switching to per-year values empties the single-value boxes as well as disabling
            ' them, so values typed earlier are gone when switching back.
            Case 2 'variable Werte
                PicBox_Auswahl_loeschen.Enabled = True
                PicBox_unten_ausfuellen.Enabled = True
                PicBox_DTV.Enabled = True
                PicBox_Auswahl_loeschen.Visible = True
                PicBox_unten_ausfuellen.Visible = True
                PicBox_DTV.Visible = True
                TextBox_DTVSV.Text = ""
                TextBox_DTVSV.Enabled = False
                Button_DTV.Enabled = False
                TextBox_fA.Text = ""
                TextBox_fA.Enabled = False
                Button_fa.Enabled = False
                TextBox_qbm.Text = ""
                TextBox_qbm.Enabled = False
                Button_qbm.Enabled = False
                TextBox_f1.Text = ""
                TextBox_f1.Enabled = False
                Button_f1.Enabled = False
                TextBox_f2.Text = ""
                TextBox_f2.Enabled = False
                Button_f2.Enabled = False
                TextBox_f3.Text = ""
                TextBox_f3.Enabled = False
                Button_f3.Enabled = False
                TextBox_fz.Text = ""
                TextBox_fz.Enabled = False
                Button_fz.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Each factor button follows one pattern: preset Prog_Abfrage to 0, show the dialog, and only
    ''' when it leaves 1 copy the chosen value from its Prog_Para_VB slot (DTV 1, fA 2, f1 3, f2 4,
    ''' f3 5, fz 6, qbm 8).
    ''' </summary>
    Private Sub Button_DTV_Click(sender As Object, e As EventArgs) Handles Button_DTV.Click
        Dim frm_DTV As New F_RStO_DTV_
        Prog_Abfrage = 0 'Wert für DTVSV prüfen
        frm_DTV.ShowDialog()
        If Prog_Abfrage = 1 Then
            ' Taking a single start value also sets the count slot of Prog_DTV_variabel to 0.
            Prog_DTV_variabel(0, 0) = 0
            TextBox_DTVSV.Text = Prog_Para_VB(1)
        End If
    End Sub
    Private Sub Button_fa_Click(sender As Object, e As EventArgs) Handles Button_fa.Click
        Dim frm_fa As New F_RStO_fA_
        Prog_Abfrage = 0 'Wert für fa prüfen
        frm_fa.ShowDialog()
        If Prog_Abfrage = 1 Then
            ' A zero fA returned by the dialog leaves the box as it was.
            If Prog_Para_VB(2) <> 0 Then TextBox_fA.Text = Prog_Para_VB(2)
        End If
    End Sub
    Private Sub Button_qbm_Click(sender As Object, e As EventArgs) Handles Button_qbm.Click
        Dim frm_qbm As New F_RStO_qBM_
        Prog_Abfrage = 0 'Wert für qbm prüfen
        frm_qbm.ShowDialog()
        If Prog_Abfrage = 1 Then
            TextBox_qbm.Text = Prog_Para_VB(8)
        End If
    End Sub
    Private Sub Button_f1_Click(sender As Object, e As EventArgs) Handles Button_f1.Click
        Dim frm_f1 As New F_RStO_f1_
        Prog_Abfrage = 0
        frm_f1.ShowDialog()
        If Prog_Abfrage = 1 Then
            TextBox_f1.Text = Prog_Para_VB(3)
        End If
    End Sub
    Private Sub Button_f2_Click(sender As Object, e As EventArgs) Handles Button_f2.Click
        Dim frm_f2 As New F_RStO_f2_
        Prog_Abfrage = 0
        frm_f2.ShowDialog()
        If Prog_Abfrage = 1 Then
            TextBox_f2.Text = Prog_Para_VB(4)
        End If
    End Sub
    Private Sub Button_f3_Click(sender As Object, e As EventArgs) Handles Button_f3.Click
        Dim frm_f3 As New F_RStO_f3_
        Prog_Abfrage = 0
        frm_f3.ShowDialog()
        If Prog_Abfrage = 1 Then
            TextBox_f3.Text = Prog_Para_VB(5)
        End If
    End Sub
    Private Sub Button_fz_Click(sender As Object, e As EventArgs) Handles Button_fz.Click
        Dim frm_fz As New F_RStO_p_
        Prog_Abfrage = 0
        frm_fz.ShowDialog()
        If Prog_Abfrage = 1 Then
            TextBox_fz.Text = Prog_Para_VB(6)
        End If
    End Sub
    ''' <summary>
    ''' Fills the DTVSV column (2) with values grown by a yearly percentage. The years are rebuilt
    ''' first; at least two selected cells in column 2 are needed, and the dialog returns 1 for
    ''' growth from the first selected row, 2 for growth between two years, or 0 for nothing.
    ''' </summary>
    Private Sub PicBox_DTV_Click(sender As Object, e As EventArgs) Handles PicBox_DTV.Click
        Dim Abfrage(2) As Integer
        Dim Anz_ND As Integer 'Anzahl of ND
        'Methode: 1->Startwert vorgeben
        '         2->Startwert 1 und Startwert 2 vorgeben (Steigerung interpoliert)
        Dim DTV(1) As Double 'Startwert-> Wert des ersten Jahres Methode1
        Dim DTVx As Double
        Dim Zuwachs As Integer
        Dim Value As Integer
        Dim x_y(2) As Integer
        '------------------------------
        AD_DataGrid_B_Jahre_anpassen()
        Dim Frm As New F_RStO_DTV_variabel_bearbeiten_
        Anz_ND = DataGrid_B.RowCount
        Abfrage(0) = 0
        ' Abfrage(0) counts selected DTVSV cells and Abfrage(1) keeps the 1-based row of the
        ' first; rows are later written consecutively from there, so a selection with gaps still
        ' fills a block of that many rows.
        For i = 1 To Anz_ND
            If DataGrid_B.Rows(i - 1).Cells(2).Selected = True Then
                If Abfrage(0) = 0 Then
                    Abfrage(1) = i
                End If
                Abfrage(0) = Abfrage(0) + 1
            End If
        Next
        If Abfrage(0) > 1 Then
            ' ReDim without Preserve clears DTV, which is why the start value is read again here;
            ' DTV(0) holds the rate in percent and DTV(1) onward the yearly values.
            ReDim DTV(Abfrage(0))
            DTV(1) = Str2Val(DataGrid_B.Rows(Abfrage(1) - 1).Cells(2).Value)
            DTV(1) = Round(DTV(1), 0)
            ' The first selected value is offered as the start only when it is positive.
            If DTV(1) > 0 Then Frm.TextBox_DTV_Start.Text = DTV(1)
            Prog_Abfrage = 0
            Frm.ShowDialog()
            If Prog_Abfrage <> 0 Then
                If Prog_Abfrage = 1 Then
                    DTV(1) = Str2Val(Frm.TextBox_DTV_Start.Text)
                    DTV(1) = Round(DTV(1), 0)
                    DTV(0) = Str2Val(Frm.TextBox_DTV_Zuwachs.Text)
                    DTV(0) = Round(DTV(0), 3)
                    If Frm.CheckBox_Zuwachs_Jahr1.Checked = True Then
                        Zuwachs = 1
                    Else
                        Zuwachs = 0
                    End If
                    Frm.Close()
                    ' Mode 1 compounds each value from the previous one times (1 + rate/100).
                    ' Start 1000, rate 2 and three rows give 1000, 1020, 1040; with the first-year
                    ' box checked the start grows too, giving 1020, 1040, 1061. Only the written
                    ' cell is rounded, and Math.Round takes halves to even, so 1040.5 would give
                    ' 1040.
                    For i = 1 To Abfrage(0)
                        If i = 1 Then
                            If Zuwachs = 1 Then
                                DTV(1) = DTV(1) * (1 + (DTV(0) / 100))
                            End If
                        Else ' wird jetzt multipliziert
                            DTV(i) = DTV(i - 1) * (1 + (DTV(0) / 100))
                        End If
                        DataGrid_B.Rows.Item(Abfrage(1) - 1 + (i - 1)).Cells(2).Value = Round(DTV(i), 0)
                    Next
                End If
                If Prog_Abfrage = 2 Then
                    x_y(1) = Str2Val(Frm.TextBox_Jahr_X.Text)
                    x_y(2) = Str2Val(Frm.TextBox_Jahr_Y.Text)
                    DTV(1) = Str2Val(Frm.TextBox_DTV_Jahr_X.Text) 'Startwert Zuwachsberechnung ->Jahr X
                    DTV(1) = Round(DTV(1), 0)
                    DTV(0) = Str2Val(Frm.TextBox_DTV_Steigerung_Prognose.Text) 'Steigerung von X nach Y
                    Frm.Close()
                    ' Value is the year in the second grid row, and year i goes to row i - Value +
                    ' 1, which places Value in row 1. Years before Value or past the last row are
                    ' compounded but not written, and row 0 is never written. With rows 2018 to
                    ' 2027, X 2020, Y 2030, start 5000 and rate 2, rows 2, 3, 4 get 5000, 5100,
                    ' 5202, and 2028 to 2030 are dropped.
                    Value = Str2Val(DataGrid_B.Rows(1).Cells(0).Value) ' = 2019
                    For i = x_y(1) To x_y(2)
                        If i = x_y(1) Then
                            DTVx = DTV(1)
                        Else
                            DTVx = DTVx * (1 + (DTV(0) / 100))
                        End If
                        If i >= Value Then ' Datenblatt ab 20.. beginnen
                            If i - Value + 1 <= Anz_ND - 1 Then
                                DataGrid_B.Rows(i - Value + 1).Cells(2).Value = Round(DTVx, 0)
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the values of the first selected row down into the following selected rows, across a
    ''' block of adjacent columns.
    ''' </summary>
    Private Sub PicBox_unten_ausfuellen_Click(sender As Object, e As EventArgs) Handles PicBox_unten_ausfuellen.Click
        Dim Abfrage1(2) As Integer
        Dim Anz_ND As Integer
        Dim Selec_Spannen(2) As Integer
        Dim temp(1) As Object
        Dim Auswahl As Boolean
        Dim i As Integer
        Anz_ND = DataGrid_B.RowCount 'Anzahl of ND
        Abfrage1(0) = 0
        Selec_Spannen(0) = 0
        ' First pass: only the first grid row holding a selected cell in columns 1 to 9 is
        ' counted; Abfrage1(1) is its leftmost selected column and Abfrage1(0) the number selected
        ' there, used as the block width from that column.
        For i = 1 To Anz_ND ' Kopfzeile abfragen ob Verkehrswerte/Jahr ausgewählt wurd
            If Abfrage1(0) = 0 Then
                For j = 1 To 9
                    Auswahl = DataGrid_B.Rows(i - 1).Cells(j).Selected
                    If Auswahl = True Then
                        If Abfrage1(0) = 0 Then
                            Abfrage1(1) = j 'Auswahl_Reihe
                        End If
                        Abfrage1(0) = Abfrage1(0) + 1
                    End If
                Next
            End If
        Next
        If Abfrage1(0) <> 0 Then
            ' Second pass scans the leftmost column from the second grid row on; Selec_Spannen(1)
            ' is the first selected 1-based row and Selec_Spannen(0) the count. Since the first
            ' grid row is skipped here, a selection that starts there copies from the second row.
            For i = 2 To Anz_ND 'kopfzeile
                Auswahl = DataGrid_B.Rows(i - 1).Cells(Abfrage1(1)).Selected
                If Auswahl = True Then
                    If Selec_Spannen(0) = 0 Then Selec_Spannen(1) = i
                    Selec_Spannen(0) = Selec_Spannen(0) + 1
                End If
            Next
            If Selec_Spannen(0) > 1 Then '1 bedeutet nur der Anfangswert ist eingetragen
                ReDim temp(Abfrage1(0))
                ' Selecting columns 2 and 3 in grid rows 3 to 6, counted from 1, gives width 2,
                ' start 3 and count 4; row 3's two values are written into rows 4, 5 and 6, which
                ' are consecutive regardless of gaps in the selection.
                For i = 1 To Selec_Spannen(0)
                    If i = 1 Then
                        For j = 1 To Abfrage1(0)
                            temp(j) = DataGrid_B.Rows.Item(Selec_Spannen(1) - 1 + (i - 1)).Cells(Abfrage1(1) + (j - 1)).Value
                        Next
                    Else
                        For j = 1 To Abfrage1(0)
                            DataGrid_B.Rows.Item(Selec_Spannen(1) - 1 + (i - 1)).Cells(Abfrage1(1) + (j - 1)).Value = temp(j)
                        Next
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every selected cell except those in column 0, the read-only year column.
    ''' </summary>
    Private Sub PicBox_Auswahl_loeschen_Click(sender As Object, e As EventArgs) Handles PicBox_Auswahl_loeschen.Click
        Dim Rows As Integer
        Dim Columns As Integer
        Rows = DataGrid_B.RowCount
        Columns = DataGrid_B.ColumnCount
        For i = 1 To Rows
            For j = 1 To Columns - 1
                If DataGrid_B.Rows(i - 1).Cells(j).Selected = True Then
                    DataGrid_B.Rows(i - 1).Cells(j).Value = Nothing
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets the grid to Num_ND rows and writes the year column: release year 2020 and ND 3 give
    ''' 2020, 2021, 2022, no year gives 1, 2, 3. The year is also kept in Prog_DTV_variabel(0,1) and
    ''' RStO_Para_M12(12), with 0 there when missing.
    ''' </summary>
    Private Sub AD_DataGrid_B_Jahre_anpassen()
        Dim Anz_ND As Integer
        Dim Value As Integer 'Wert ist das Ergänzungsjahr
        Anz_ND = Num_ND.Value 'Number of analisis periods
        ' Lowering RowCount drops the last rows with their values; raising it appends empty rows.
        DataGrid_B.RowCount = Anz_ND
        'Verkehrsfreigabe anpassen-----------------------
        If TextBox_JdVerkF.Text <> Nothing Then
            Value = CInt(TextBox_JdVerkF.Text)
            Prog_DTV_variabel(0, 1) = Value
            RStO_Para_M12(12) = Value ' im Hauptfenster
        Else
            Prog_DTV_variabel(0, 1) = Nothing
            RStO_Para_M12(12) = 0
        End If

        For i = 1 To Anz_ND
            If Prog_DTV_variabel(0, 1) <> Nothing Then
                DataGrid_B.Rows(i - 1).Cells(0).Value = Prog_DTV_variabel(0, 1) + (i - 1)
            Else
                DataGrid_B.Rows(i - 1).Cells(0).Value = i
            End If
            DataGrid_B.Rows(i - 1).Cells(0).ReadOnly = True
            DataGrid_B.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
        Next
    End Sub

    ''' <summary>
    ''' Every change of ND rebuilds rows and years, the same step PicBox_DTV_Click runs before its
    ''' own work.
    ''' </summary>
    Private Sub Num_ND_ValueChanged(sender As Object, e As EventArgs) Handles Num_ND.ValueChanged
        AD_DataGrid_B_Jahre_anpassen()
    End Sub
    ''' <summary>
    ''' Class and frost category changes only trigger the recomputation; the handlers below first
    ''' set their value box.
    ''' </summary>
    Private Sub RStO_Combo_BKL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_BKL.SelectedIndexChanged
        AD_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    Private Sub RStO_Combo_FEK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_FEK.SelectedIndexChanged
        AD_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    ''' <summary>
    ''' SelectedIndex + 1 turns the no-selection index -1 into case 0, which blanks the box. Numeric
    ''' literals reach Text by implicit conversion, so 5.0 shows as "5" and 15.0 as "15", and the
    ''' box is written before the form is handed to AD_RStO_MDicke_fsOB_berechnen.
    ''' </summary>
    Private Sub RStO_Combo_FZone_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_FZone.SelectedIndexChanged
        Select Case RStO_Combo_FZone.SelectedIndex + 1
            Case 0 'leer
                RStO_txt_FZone_Wert.Text = ""
            Case 1
                RStO_txt_FZone_Wert.Text = 0
            Case 2
                RStO_txt_FZone_Wert.Text = 5.0
            Case 3
                RStO_txt_FZone_Wert.Text = 15.0
        End Select
        AD_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    ''' <summary>
    ''' Climate entries map in list order to 5, 0 and -5.
    ''' </summary>
    Private Sub RStO_Combo_KlimaU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_KlimaU.SelectedIndexChanged
        Select Case RStO_Combo_KlimaU.SelectedIndex + 1
            Case 0 'leer
                RStO_txt_KlimaU_Wert.Text = ""
            Case 1
                RStO_txt_KlimaU_Wert.Text = 5.0
            Case 2
                RStO_txt_KlimaU_Wert.Text = 0.0
            Case 3
                RStO_txt_KlimaU_Wert.Text = -5.0
        End Select
        AD_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    ''' <summary>
    ''' Water entries map to 0 and 5; an index past these cases leaves the box as it was before the
    ''' recomputation.
    ''' </summary>
    Private Sub RStO_Combo_Wasser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_Wasser.SelectedIndexChanged
        Select Case RStO_Combo_Wasser.SelectedIndex + 1
            Case 0 'leer
                RStO_txt_Wasser_Wert.Text = ""
            Case 1
                RStO_txt_Wasser_Wert.Text = 0.0
            Case 2
                RStO_txt_Wasser_Wert.Text = 5.0
        End Select
        AD_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    ''' <summary>
    ''' Gradient entries map in list order to 5, 0 and -5, as for climate.
    ''' </summary>
    Private Sub RStO_Combo_Grad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_Grad.SelectedIndexChanged
        Select Case RStO_Combo_Grad.SelectedIndex + 1
            Case 0 'leer
                RStO_txt_Grad_Wert.Text = ""
            Case 1
                RStO_txt_Grad_Wert.Text = 5.0
            Case 2
                RStO_txt_Grad_Wert.Text = 0.0
            Case 3
                RStO_txt_Grad_Wert.Text = -5.0
        End Select
        AD_RStO_MDicke_fsOB_berechnen(Me)
    End Sub

    ''' <summary>
    ''' Edge entries map to 0 and -5; any other index keeps the previous value in the box.
    ''' </summary>
    Private Sub RStO_Combo_Rand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_Rand.SelectedIndexChanged
        Select Case RStO_Combo_Rand.SelectedIndex + 1
            Case 0 'leer
                RStO_txt_Rand_Wert.Text = ""
            Case 1
                RStO_txt_Rand_Wert.Text = 0.0
            Case 2
                RStO_txt_Rand_Wert.Text = -5.0
        End Select
        AD_RStO_MDicke_fsOB_berechnen(Me)
    End Sub
End Class
