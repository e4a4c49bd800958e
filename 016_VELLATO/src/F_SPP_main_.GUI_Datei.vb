Imports System.IO
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Mod_7
Imports AD_0.Func_2
Imports AD_DatVerw
Imports AD_DatVerw.VELLATO_DatV
Imports AD_DatVerw.DALRODOR_DatV
Imports AD_Error.E_RDO_RSO

''' <summary>
''' Datei- und GUI-Routinen der Spurrinnenprognose, Routine für Routine wie im Querschnittsmodul
''' (QUADAVAN_Asphalt_Q_*): GUI löschen / füllen, Datei neu / öffnen / speichern (unter) und die
''' Übernahme und Prüfung der Eingangsdaten.
''' </summary>
Partial Public Class F_SPP_main_

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub VELLATO_GUI_loeschen()
        ' Leert alle Eingabe- und Ergebnisfelder und setzt die Berechnungsparameter auf ihre Vorgaben.
        Dim i, j As Integer

        ' Resets the form to an empty project. VELLATO_Datei_neu and VELLATO_Datei_oeffnen call
        ' this before they set SPP_Name, so nothing from the previous project stays in the grids,
        ' pictures or fields.
        DataGrid_KAufbau.RowCount = 0
        DataGrid_Schichtenverbund.RowCount = 0
        DataGrid_Subschichten.RowCount = 0
        TextBox_Dicke_OBB.Text = ""
        Picbox_Vorschau.Image = Nothing
        PicBox_SPP.Image = Nothing

        Combo_H_ALK.SelectedIndex = -1
        Combo_ncT_RDO.SelectedIndex = -1
        Combo_H_TOF.SelectedIndex = -1
        TextBox_DTVSV.Text = ""
        TextBox_fA.Text = ""
        TextBox_f1.Text = ""
        TextBox_f2.Text = ""
        TextBox_f3.Text = ""
        TextBox_fz.Text = ""
        TextBox_JdVerkF.Text = ""
        TextBox_ND.Text = ""

        Chart1.Series.Clear()
        Chart2.Series.Clear()
        Chart3.Series.Clear()
        Chart4.Series.Clear()
        Chart_maxSpR.Series.Clear()
        ' The result selectors are emptied before the result arrays are shrunk below, so no
        ' selected year is left that points past the new bounds.
        ComboBox_Erg1.Items.Clear()
        ComboBox_Erg2.Items.Clear()
        ComboBox_Erg_ND.Items.Clear()
        TextBox_Erg_ProgSpurrinne.Text = ""

        ' Modell- und Ergebnisdaten
        ReDim SPP_Aufbau(1, 7)
        ' ReDim leaves every element Nothing, so the layer count in (0, 0) is set to 0 explicitly.
        ' VELLATO_Eingangsdaten tests this count before a calculation and VELLATO_Datei_speichern
        ' writes it.
        SPP_Aufbau(0, 0) = 0
        ReDim SPP_KoordKn(1, 3)
        ReDim SPP_ElNrZuord(1, 5)
        ReDim SPP_Daten_Ber_10t(1, 1, 18)
        ReDim SPP_Daten_eps_plastisch_Kn(1, 1, 6)
        ReDim SPP_Daten_Verschiebung_plastisch_Kn(1, 1, 2)
        ReDim SPP_DTV_variabel(1, 6)
        ' A count of 0 in the variable traffic table means no table, so VELLATO_Eingangsdaten then
        ' requires a positive value in SPP_Para_VB(1).
        SPP_DTV_variabel(0, 0) = 0
        SPP_Modell_Para_SubSchichten(0) = 0

        ' Vorgaben der Berechnungsparameter
        SPP_Para_KontaktSp(1) = 1
        ' These defaults are what a new project is saved with, because VELLATO_Datei_neu calls
        ' this routine and then VELLATO_Datei_speichern.
        SPP_Para_KontaktSp(2) = 150
        SPP_Para_KontaktSp(3) = 0.8
        ' Indexes 2, 4 and 6 at 0 mean nothing is chosen. VELLATO_GUI_fuellen then leaves those
        ' combos empty, and VELLATO_Eingangsdaten refuses a calculation with error 201 while any
        ' of them is still 0.
        SPP_Para_BerOpt(1) = 2
        SPP_Para_BerOpt(2) = 0
        SPP_Para_BerOpt(3) = ""
        SPP_Para_BerOpt(4) = 0
        SPP_Para_BerOpt(5) = ""
        SPP_Para_BerOpt(6) = 0
        SPP_Para_BerOpt(7) = 0          'Berechnungsfrequenz anpassen
        SPP_Para_BerOpt(8) = 10         'Berechnungsfrequenz
        SPP_Para_BerOpt(9) = 1          'Schichtmodul SoB über EV2
        SPP_Para_BerOpt(10) = 0         'kryogene Zugspannungen
        SPP_Para_BerOpt(11) = 0
        SPP_Para_BerOpt(12) = 9.81      'Erdbeschleunigung
        SPP_Para_BerOpt(13) = 1
        SPP_Para_BerOpt(14) = 1         'maßgebende Dehnungen
        SPP_Para_BerOpt(16) = 10000     'maximale Paketgröße
        SPP_Para_BerOpt(17) = 0
        ' With all traffic values at 0, a calculation fails with error 201 until they are entered.
        ' Indexes 2 to 5 must be positive and 8 at least 1.
        For i = 1 To 9
            SPP_Para_VB(i) = 0
        Next
        ' The combo index is the stored value minus 1, so the default 1 selects the first entry.
        Combo_Beansp.SelectedIndex = SPP_Para_BerOpt(14) - 1
        TextBox_maxPaket.Text = SPP_Para_BerOpt(16)

        ' Jahreszeiten: jede Oberflächentemperatur zu gleichen Teilen auf die vier Klassen
        ReDim SPP_Temp_Jahreszeit(4, 13)
        ' Row 0 gets the surface temperatures -12.5, -7.5, … up to -12.5 + 5·12 = 47.5. Each of
        ' the four classes gets 25, so the shares of every temperature add up to 100.
        For j = 1 To 13
            SPP_Temp_Jahreszeit(0, j) = -12.5 + 5 * (j - 1)
            For i = 1 To 4
                SPP_Temp_Jahreszeit(i, j) = 25
            Next
        Next
        ' Called after the ReDim so the grid shows the defaults and not the values of the previous
        ' project.
        VELLATO_Jahreszeiten_darstellen()

        SPP_AOptionen(1) = 1
        SPP_AOptionen(2) = 0
        SPP_AOptionen(3) = 0
        SPP_AOptionen(4) = 1
        SPP_Skala_Optionen(4) = 0

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Sub VELLATO_Jahreszeiten_darstellen()
        ' Zeile 0 von SPP_Temp_Jahreszeit sind die Oberflächentemperaturen (Spaltenköpfe), Zeilen 1 bis 4 die
        ' Anteile [%] der Jahreszeitklassen I bis IV.
        Dim i, j As Integer
        ' The grid needs at least 14 columns: column 0 holds the class label and columns 1 to 13
        ' hold the 13 temperatures.
        DataGrid_Jahreszeiten.RowCount = 4
        For j = 1 To 13
            DataGrid_Jahreszeiten.Columns(j).HeaderText = SPP_Temp_Jahreszeit(0, j)
        Next
        For i = 1 To 4
            ' Choose turns 1 to 4 into Roman numerals. The label stays German whatever
            ' Prog_SPN_index says.
            DataGrid_Jahreszeiten.Rows(i - 1).Cells(0).Value = "Klasse " & Choose(i, "I", "II", "III", "IV")
            For j = 1 To 13
                DataGrid_Jahreszeiten.Rows(i - 1).Cells(j).Value = SPP_Temp_Jahreszeit(i, j)
            Next
        Next
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Sub VELLATO_GUI_fuellen()
        ' Schreibt die gespeicherten Parameter in die Eingabefelder.
        Dim fehler As Integer

        ' The load spectrum is restored by its stored text (index 5), not by its stored position
        ' (index 6). Index 6 only tells whether anything was chosen.
        If SPP_Para_BerOpt(6) > 0 Then
            Combo_H_ALK.SelectedItem = CStr(SPP_Para_BerOpt(5))
        End If

        ' 1 = ncT (zweiter Eintrag), 2 = RDO Asphalt 09 (erster Eintrag)
        Select Case SPP_Para_BerOpt(2)
            ' Any other stored value, including the default 0, matches no Case and leaves the
            ' current selection unchanged.
            Case 1
                Combo_ncT_RDO.SelectedIndex = 1
            Case 2
                Combo_ncT_RDO.SelectedIndex = 0
        End Select
        If SPP_Para_BerOpt(4) > 0 Then
            Combo_H_TOF.SelectedItem = CStr(SPP_Para_BerOpt(3))
        End If

        ' The stored numbers go into the text boxes through implicit conversion, so after a reset
        ' the fields show "0" and not an empty string. SPP_Para_VB(7) has no field in this file.
        TextBox_DTVSV.Text = SPP_Para_VB(1)
        TextBox_fA.Text = SPP_Para_VB(2)
        TextBox_f1.Text = SPP_Para_VB(3)
        TextBox_f2.Text = SPP_Para_VB(4)
        TextBox_f3.Text = SPP_Para_VB(5)
        TextBox_fz.Text = SPP_Para_VB(6)
        TextBox_ND.Text = SPP_Para_VB(8)
        TextBox_JdVerkF.Text = SPP_Para_VB(9)

        ' Only 1 and 2 are mapped to a selection (index 0 or 1). Any other stored value keeps the
        ' current selection.
        If SPP_Para_BerOpt(14) = 1 Or SPP_Para_BerOpt(14) = 2 Then
            Combo_Beansp.SelectedIndex = SPP_Para_BerOpt(14) - 1
        End If
        TextBox_maxPaket.Text = SPP_Para_BerOpt(16)

        VELLATO_Jahreszeiten_darstellen()

        fehler = 0
        ' Only the take-over part runs (index 1), so the values shown are read straight back into
        ' the parameters. No plausibility checks run, and only a missing SPP_Name can report an
        ' error.
        Call VELLATO_Eingangsdaten(1, fehler)

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub VELLATO_Eingangsdaten(ByVal temp_index As Integer, ByRef temp_Fehler As Integer)
        ' Übernimmt die Eingaben der Oberfläche in die Parameter (temp_index = 1, vor dem Speichern) und prüft sie
        ' zusätzlich vor der Berechnung (temp_index = 2); dabei wird SPP_TOF_zuord aufgebaut. temp_Fehler <> 0
        ' meldet fehlende oder ungültige Eingaben.
        Dim i, j, k As Integer
        Dim n_TOF As Integer

        ' temp_Fehler is written only on error, so callers set it to 0 beforehand. With no project
        ' open, nothing is taken over.
        If SPP_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            temp_Fehler = 210
            Exit Sub
        End If

        ' Achslastkollektiv
        If Combo_H_ALK.SelectedIndex >= 0 Then
            ' The chosen text and its 1-based position are stored together. With no selection (-1)
            ' the previous values stay, so 0 in index 6 keeps meaning "not chosen".
            SPP_Para_BerOpt(5) = Combo_H_ALK.SelectedItem
            SPP_Para_BerOpt(6) = Combo_H_ALK.SelectedIndex + 1
        End If

        ' Temperaturverteilung: erster Eintrag RDO Asphalt 09 (2), zweiter ncT (1)
        If Combo_ncT_RDO.SelectedIndex = 0 Then SPP_Para_BerOpt(2) = 2
        ' With no selection the stored method stays as it was.
        If Combo_ncT_RDO.SelectedIndex = 1 Then SPP_Para_BerOpt(2) = 1
        If Combo_H_TOF.SelectedIndex >= 0 Then
            SPP_Para_BerOpt(3) = Combo_H_TOF.SelectedItem
            SPP_Para_BerOpt(4) = Combo_H_TOF.SelectedIndex + 1
        End If

        ' Verkehr und Nutzungsdauer
        SPP_Para_VB(1) = Str2Val(TextBox_DTVSV.Text)
        ' SPP_Para_VB(7) is not taken from any field here, so it keeps whatever was loaded or
        ' reset.
        SPP_Para_VB(2) = Str2Val(TextBox_fA.Text)
        SPP_Para_VB(3) = Str2Val(TextBox_f1.Text)
        SPP_Para_VB(4) = Str2Val(TextBox_f2.Text)
        SPP_Para_VB(5) = Str2Val(TextBox_f3.Text)
        SPP_Para_VB(6) = Str2Val(TextBox_fz.Text)
        SPP_Para_VB(8) = Str2Val(TextBox_ND.Text)
        SPP_Para_VB(9) = Str2Val(TextBox_JdVerkF.Text)

        ' Prognoseparameter
        If Combo_Beansp.SelectedIndex >= 0 Then SPP_Para_BerOpt(14) = Combo_Beansp.SelectedIndex + 1
        ' Only rows 1 to 4 are read back from the grid. Row 0, the temperatures, comes from the
        ' reset or from the assignment of the temperature states below.
        SPP_Para_BerOpt(16) = Str2Val(TextBox_maxPaket.Text)
        For i = 1 To 4
            For j = 1 To 13
                SPP_Temp_Jahreszeit(i, j) = Str2Val(DataGrid_Jahreszeiten.Rows(i - 1).Cells(j).Value)
            Next
        Next

        ' With index 1 the routine ends here, so saving also works with incomplete inputs. Only
        ' index 2 runs the checks below.
        If temp_index <> 2 Then Exit Sub

        ' Prüfung vor der Berechnung
        If SPP_Aufbau(0, 0) < 2 Then
            ' The layer count sits in SPP_Aufbau(0, 0). Fewer than two layers stops the
            ' calculation with error 211.
            E_RDO_RSO_Error(211, Prog_SPN_index)
            temp_Fehler = 211
            Exit Sub
        End If
        ' 0 means the load spectrum, the temperature method or the temperature distribution was
        ' never chosen.
        If SPP_Para_BerOpt(6) = 0 Or SPP_Para_BerOpt(2) = 0 Or SPP_Para_BerOpt(4) = 0 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            temp_Fehler = 201
            Exit Sub
        End If
        ' With a traffic table (SPP_DTV_variabel(0, 0) > 0), SPP_Para_VB(1) may be 0. Indexes 6
        ' (fz) and 9 are not checked, and a service life of 0.5 fails because index 8 must be at
        ' least 1.
        If (SPP_Para_VB(1) <= 0 And SPP_DTV_variabel(0, 0) = 0) Or SPP_Para_VB(2) <= 0 Or SPP_Para_VB(3) <= 0 Or SPP_Para_VB(4) <= 0 Or SPP_Para_VB(5) <= 0 Or SPP_Para_VB(8) < 1 Or SPP_Para_BerOpt(16) <= 0 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            temp_Fehler = 201
            Exit Sub
        End If

        ' Zuordnung der Temperaturzustände
        If SPP_Para_BerOpt(2) = 1 Then
            ' ncT: je Klasse 1 bis 12 und Oberflächentemperatur eine Zeile (Klasse, TOF-Nr., TOF)
            n_TOF = H_T_ncT(SPP_Para_BerOpt(4), 1, 0)
            ' Row k = (i − 1)·n_TOF + j. For example, with n_TOF = 5 the table has 60 rows, and
            ' row 7 is class 2, temperature 2. Row (0, 0) holds the row count.
            ReDim SPP_TOF_zuord(12 * n_TOF, 3)
            SPP_TOF_zuord(0, 0) = 12 * n_TOF
            k = 0
            For i = 1 To 12
                For j = 1 To n_TOF
                    k = k + 1
                    SPP_TOF_zuord(k, 1) = i
                    SPP_TOF_zuord(k, 2) = j
                    SPP_TOF_zuord(k, 3) = H_T_ncT(SPP_Para_BerOpt(4), 0, j)
                Next
            Next
            For j = 1 To n_TOF
                ' Only the first 13 temperatures fit into the header row. If n_TOF is smaller than
                ' 13, the remaining headers keep their earlier values.
                If j <= 13 Then SPP_Temp_Jahreszeit(0, j) = H_T_ncT(SPP_Para_BerOpt(4), 0, j)
            Next
        Else
            ' RDO Asphalt 09: 13 Stufen der Oberflächentemperatur von -12,5 bis 47,5 °C
            ReDim SPP_TOF_zuord(13, 2)
            ' Here the class number equals the row, and the temperatures match the defaults set by
            ' VELLATO_GUI_loeschen. For example, i = 4 gives -12.5 + 15 = 2.5.
            SPP_TOF_zuord(0, 0) = 13
            For i = 1 To 13
                SPP_TOF_zuord(i, 1) = i
                SPP_TOF_zuord(i, 2) = -12.5 + 5 * (i - 1)
                SPP_Temp_Jahreszeit(0, i) = SPP_TOF_zuord(i, 2)
            Next
        End If

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub VELLATO_Datei_neu()
        Dim temp_name As String
        Dim mat_name As String
        Dim temp_txt As String
        Dim temp_int As Integer
        Dim F_Hinweis As New F_AD_Hinweis_
        Dim F_neu_Datei As New F_RDO_RSO_Datei_neu_

        ' Prog_Abfrage is the shared result code the dialogs set. It is reset to 0 first so a
        ' dialog closed without an answer counts as cancelled.
        Prog_Abfrage = 0
        F_neu_Datei.ShowDialog()
        ' 0 und 2: Dialog abgebrochen oder geschlossen, es wird keine Datei angelegt.
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_neu_Datei.Close()
            Exit Sub
        End If
        temp_name = F_neu_Datei.TextBox_Name.Text
        mat_name = F_neu_Datei.ComboBox_Mat.SelectedItem
        F_neu_Datei.Close()
        ' An empty name creates nothing.
        If temp_name = "" Then Exit Sub

        ' The project lives in its own folder, Spurrinne\<name>\, and the project file is
        ' <name>.SPP inside it. Prog_Projekt_Pfad has to end with a separator for this to form a
        ' valid path.
        temp_txt = Prog_Projekt_Pfad & "Spurrinne\" & temp_name & "\"
        If File.Exists(temp_txt & temp_name & ".SPP") Then
            Prog_Abfrage = 0
            Select Case Prog_SPN_index
                Case 1
                    F_Hinweis.TextBox.Text = "Die Datei " & temp_name & " existiert bereits!" & vbNewLine
                    F_Hinweis.TextBox.Text = F_Hinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    F_Hinweis.TextBox.Text = "The file " & temp_name & " already exists!" & vbNewLine
                    F_Hinweis.TextBox.Text = F_Hinweis.TextBox.Text & "With OK all data will be deleted!"
            End Select
            F_Hinweis.ShowDialog()
            ' Only 1 from the notice dialog continues. Any other value keeps the existing file.
            If Prog_Abfrage <> 1 Then Exit Sub
        End If

        ' Ein vorhandener Ordner gleichen Namens wird mit allen Dateien entfernt.
        If Directory.Exists(temp_txt) Then
            ' This runs without a prompt when the folder exists but holds no .SPP of that name.
            Directory.Delete(temp_txt, True)
        End If
        Directory.CreateDirectory(temp_txt)

        ' The GUI is cleared first, so the new project starts from the defaults and only then
        ' receives its name and method.
        VELLATO_GUI_loeschen()
        SPP_Name = temp_name
        SPP_Ber_Methode = 1

        MDB_Name = mat_name
        ' The material database name is kept in SPP_Para_BerOpt(15), which is saved with the
        ' project and read back by VELLATO_Datei_oeffnen.
        SPP_Para_BerOpt(15) = MDB_Name
        temp_int = 0
        ' MDB_oeffnen fills the MDB_Daten_* arrays, and MDB_SPP_einlesen then builds MDB_Daten_SPP
        ' from the stiffness data. The error value in temp_int is not evaluated here.
        MDB_oeffnen(1, MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_int)
        MDB_SPP_einlesen(MDB_Name, MDB_Daten_Steif, MDB_Daten_SPP)

        Main_txt_MDB.Text = MDB_Name
        Main_txt_Proj_akt.Text = SPP_Name

        ' Saving at once means the new folder always holds a .SPP file.
        VELLATO_Datei_speichern()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub VELLATO_Datei_oeffnen()
        Dim F_Auswahl As New F_SPP_Datei_oeffnen_
        Dim Datei_Auswahl(1, 2) As Object
        Dim dateiname As String
        Dim Hilf_index As Integer
        Dim i As Integer

        VELLATO_Auswahl(Datei_Auswahl)
        ' VELLATO_Auswahl puts the number of projects found in (0, 0) and name and method in each
        ' row. With no projects the dialog is not shown.
        If Datei_Auswahl(0, 0) = 0 Then Exit Sub

        F_Auswahl.DataGrid_Datei.RowCount = Datei_Auswahl(0, 0)
        For i = 1 To Datei_Auswahl(0, 0)
            F_Auswahl.DataGrid_Datei.Rows(i - 1).Cells(0).Value = Datei_Auswahl(i, 1)
            F_Auswahl.DataGrid_Datei.Rows(i - 1).Cells(1).Value = Datei_Auswahl(i, 2)
            F_Auswahl.DataGrid_Datei.Rows(i - 1).Cells(2).Value = IIf(Prog_SPN_index = 2, "open", "öffnen")
        Next

        Prog_Abfrage = 0
        F_Auswahl.ShowDialog()
        ' F_SPP_Datei_oeffnen_ sets Prog_Abfrage to row + 1 and only hides itself, so its grid can
        ' still be read here. If it is closed, Prog_Abfrage stays 0.
        If Prog_Abfrage = 0 Then Exit Sub
        dateiname = F_Auswahl.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value
        F_Auswahl.Close()
        If dateiname = "" Then Exit Sub

        VELLATO_GUI_loeschen()
        Statusbox.Text = "Datei wird geöffnet!" & vbNewLine & "Dateiname: " & dateiname & vbNewLine
        ' Refresh repaints the status box before loading, which may take a while.
        Statusbox.Refresh()

        Hilf_index = 0
        VELLATO_oeffnen(dateiname, SPP_Aufbau, SPP_Ber_Methode, SPP_Para_KontaktSp, SPP_Para_BerOpt, SPP_Para_VB, SPP_Temp_Jahreszeit, Hilf_index)
        ' On a read error the GUI is already cleared while SPP_Name still holds the previous
        ' project.
        If Hilf_index > 0 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            Exit Sub
        End If
        SPP_Name = dateiname
        Main_txt_Proj_akt.Text = SPP_Name

        ' Die Materialdatenbank steht in SPP_Para_BerOpt(15) der Projektdatei.
        MDB_Name = Trim(SPP_Para_BerOpt(15))
        ' The trimmed name is written back, so a later save stores it without padding.
        SPP_Para_BerOpt(15) = MDB_Name
        Hilf_index = 0
        MDB_oeffnen(1, MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Hilf_index)
        ' If the database fails to open, the routine returns before the structure and fields are
        ' loaded, although SPP_Name is already set.
        If Hilf_index > 0 Then Exit Sub
        MDB_SPP_einlesen(MDB_Name, MDB_Daten_Steif, MDB_Daten_SPP)
        Main_txt_MDB.Text = MDB_Name

        ' The structure is loaded before VELLATO_GUI_fuellen, which ends by reading the fields
        ' back into the parameters.
        VELLATO_Aufbau_laden(Me)
        VELLATO_GUI_fuellen()

        ' Modell und Ergebnisse, soweit vorhanden
        Hilf_index = 0
        ' Each file is read only if all earlier reads succeeded. The plastic strain and
        ' displacement reads rely on SPP_KoordKn and on the service life SPP_Para_VB(8) loaded
        ' above.
        VELLATO_Mod_KnotenListe_einlesen(SPP_Name, SPP_KoordKn, Hilf_index)
        If Hilf_index = 0 Then VELLATO_Mod_ElementListe_einlesen(SPP_Name, SPP_ElNrZuord, Hilf_index)
        If Hilf_index = 0 Then VELLATO_Beanspruch_10t_einlesen(SPP_Name, SPP_Daten_Ber_10t, Hilf_index)
        If Hilf_index = 0 Then VELLATO_EpsPlastisch_KnotenListe_einlesen(SPP_Name, SPP_KoordKn, SPP_Daten_eps_plastisch_Kn, SPP_Para_VB(8), Hilf_index)
        If Hilf_index = 0 Then VELLATO_VerschPlastisch_KnotenListe_einlesen(SPP_Name, SPP_KoordKn, SPP_Daten_Verschiebung_plastisch_Kn, SPP_Para_VB(8), Hilf_index)
        If Hilf_index = 0 Then
            VELLATO_Ergebnisse_darstellen(Me)
        Else
            ' On any failure only the node list is reset. Arrays that were already read keep their
            ' contents.
            ReDim SPP_KoordKn(1, 3)
            Statusbox.Text = Statusbox.Text & "Keine Ergebnisse gefunden!" & vbNewLine
        End If

        Statusbox.Text = Statusbox.Text & "Spurrinnenprognose: " & SPP_Name & " geladen!" & vbNewLine
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub VELLATO_Datei_speichern()
        Dim temp_int As Integer

        If SPP_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If

        temp_int = 0
        ' The fields are taken over first, so edits not yet copied into the parameters are saved
        ' too. The check result in temp_int is not used.
        VELLATO_Eingangsdaten(1, temp_int)
        ' Ohne Schichten wird ein leerer Aufbau geschrieben.
        If SPP_Aufbau(0, 0) = Nothing Then SPP_Aufbau(0, 0) = 0

        temp_int = 0
        VELLATO_speichern(SPP_Name, SPP_Aufbau, SPP_Ber_Methode, SPP_Para_KontaktSp, SPP_Para_BerOpt, SPP_Para_VB, SPP_Temp_Jahreszeit, temp_int)
        ' On a write error the status message is skipped.
        If temp_int > 0 Then Exit Sub

        Statusbox.Text = "Spurrinnenprognose: " & SPP_Name & " gespeichert!" & vbNewLine
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub VELLATO_Datei_speichern_unter()
        Dim temp_name_neu As String
        Dim Quell_Pfad, Ziel_Pfad, temp_name As String
        Dim F_neu_Datei As New F_RDO_RSO_Datei_neu_

        If SPP_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If

        Prog_Abfrage = 0
        F_neu_Datei.ShowDialog()
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_neu_Datei.Close()
            Exit Sub
        End If
        temp_name_neu = F_neu_Datei.TextBox_Name.Text
        F_neu_Datei.Close()
        ' An empty name, or the current name, copies nothing.
        If temp_name_neu = "" Or temp_name_neu = SPP_Name Then Exit Sub

        ' Der Projektordner wird kopiert und seine Dateien erhalten den neuen Namen.
        Quell_Pfad = Prog_Projekt_Pfad & "Spurrinne\" & SPP_Name & "\"
        Ziel_Pfad = Prog_Projekt_Pfad & "Spurrinne\" & temp_name_neu & "\"
        ' Unlike VELLATO_Datei_neu, an existing target folder is deleted without asking.
        If Directory.Exists(Ziel_Pfad) Then Directory.Delete(Ziel_Pfad, True)
        Directory.CreateDirectory(Ziel_Pfad)
        For Each temp_Datei As String In Directory.GetFiles(Quell_Pfad)
            temp_name = Path.GetFileName(temp_Datei)
            ' For example, with SPP_Name "A1" and new name "B2", the file "A1.SPP" becomes
            ' "B2.SPP". Files whose names do not start with the old name are copied unchanged.
            If temp_name.StartsWith(SPP_Name) Then temp_name = temp_name_neu & temp_name.Substring(Len(SPP_Name))
            File.Copy(temp_Datei, Ziel_Pfad & temp_name, True)
        Next

        SPP_Name = temp_name_neu
        Main_txt_Proj_akt.Text = SPP_Name
        ' Saving afterwards writes the current fields over the copied .SPP in the new folder. The
        ' old folder stays as it was.
        VELLATO_Datei_speichern()
    End Sub

    '--------------------------- Ereignisse ------------------------
    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        VELLATO_Datei_speichern_unter()
    End Sub

    Private Sub BerechnungDurchführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click
        ' The menu item runs the same calculation as a click on the calculation picture box.
        PicBox_Calc_Click(sender, e)
    End Sub

    Private Sub ComboBox_Erg1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Erg1.SelectedIndexChanged
        VELLATO_Diagramm_Dia1(Me)
    End Sub

    Private Sub ComboBox_Erg2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Erg2.SelectedIndexChanged
        VELLATO_Diagramm_Dia2(Me)
    End Sub

    Private Sub ComboBox_Erg_ND_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Erg_ND.SelectedIndexChanged
        ' Beide Diagramme und die Spurrinnentiefe gelten für das gewählte Jahr.
        VELLATO_Diagramm_Dia1(Me)
        VELLATO_Diagramm_Dia2(Me)
        If ComboBox_Erg_ND.SelectedIndex >= 0 Then
            ' The selected item is the year as text, and CInt makes it the second index. For
            ' example, item "20" reads element (0, 20, 2), rounded to two decimals.
            TextBox_Erg_ProgSpurrinne.Text = Math.Round(CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, CInt(ComboBox_Erg_ND.SelectedItem), 2)), 2)
        End If
    End Sub

    ''' <summary>
    ''' Wie Chart2_Click, für das Diagramm der Dehnungen und das der maximalen Spurrinnentiefe.
    ''' </summary>
    Private Sub Chart1_Click(sender As Object, e As EventArgs) Handles Chart1.Click, Chart_maxSpR.Click
        Dim i, h, anz_ax, length_ax As Integer
        Dim chart_val(1, 1, 2) As Double
        Dim chart0_val(1, 10) As Object
        ' The sender is cast to a Chart, so this one handler serves both charts.
        Dim temp_Chart As DataVisualization.Charting.Chart = DirectCast(sender, DataVisualization.Charting.Chart)
        Dim chart_área As DataVisualization.Charting.ChartArea
        anz_ax = temp_Chart.Series.Count

        ' A chart without series hands nothing over.
        If anz_ax <> 0 Then
            length_ax = 0
            ' chart_val is sized for the longest series. For example, series with 12 and 30 points
            ' give chart_val(2, 30, 2), and the shorter series leaves its upper rows at 0.
            For h = 1 To anz_ax
                If length_ax < temp_Chart.Series(h - 1).Points.Count Then
                    length_ax = temp_Chart.Series(h - 1).Points.Count
                End If
            Next h
            ReDim chart_val(anz_ax, length_ax, 2)
            ReDim chart0_val(anz_ax, 10)
            ' chart_val(0, 0, 0) holds the series count and chart_val(i, 0, 0) the point count of
            ' series i. Row 0 of chart0_val holds axis titles, limits, intervals and log flags (1
            ' or 0), and rows i hold each series' name, type, colour, width and dash style.
            chart_val(0, 0, 0) = anz_ax
            chart_área = temp_Chart.ChartAreas(0)
            chart0_val(0, 1) = chart_área.AxisX.Title
            chart0_val(0, 2) = chart_área.AxisX.Minimum
            chart0_val(0, 3) = chart_área.AxisX.Maximum
            chart0_val(0, 4) = chart_área.AxisX.Interval
            chart0_val(0, 5) = IIf(chart_área.AxisX.IsLogarithmic, 1, 0)
            chart0_val(0, 6) = chart_área.AxisY.Title
            chart0_val(0, 7) = chart_área.AxisY.Minimum
            chart0_val(0, 8) = chart_área.AxisY.Maximum
            chart0_val(0, 9) = chart_área.AxisY.Interval
            chart0_val(0, 10) = IIf(chart_área.AxisY.IsLogarithmic, 1, 0)

            For i = 1 To anz_ax
                length_ax = temp_Chart.Series(i - 1).Points.Count
                chart_val(i, 0, 0) = length_ax
                chart0_val(i, 1) = temp_Chart.Series(i - 1).Name
                chart0_val(i, 2) = temp_Chart.Series(i - 1).ChartType
                chart0_val(i, 3) = temp_Chart.Series(i - 1).Color
                chart0_val(i, 4) = temp_Chart.Series(i - 1).BorderWidth
                chart0_val(i, 5) = temp_Chart.Series(i - 1).BorderDashStyle
                For h = 1 To length_ax
                    chart_val(i, h, 1) = temp_Chart.Series(i - 1).Points(h - 1).XValue
                    ' Only the first Y value of each point is passed on.
                    chart_val(i, h, 2) = temp_Chart.Series(i - 1).Points(h - 1).YValues(0)
                Next h
            Next i

            ' AD_Chart_darstellen receives only these arrays, not the chart itself.
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(chart_val, chart0_val)
        End If
    End Sub

End Class
