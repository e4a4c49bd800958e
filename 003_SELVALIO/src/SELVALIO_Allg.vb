Imports AD_0.Const_0
Imports AD_0.Func_0
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Mod_5
Imports AD_0.Mod_6
Imports System.Runtime.CompilerServices

Imports AD_1.Mod_1
Imports AD_1.Func_0
Imports AD_1.Func_1

Imports AD_KuV.KuV0_1
Imports AD_KuV.KuV2_1
Imports AD_KuV.KuV3_1
Imports AD_KuV.KuV4_1
Imports AD_KuV.KuV5

Imports DALRODOR.DALRODOR_SModul

Imports SELVALIO.SELVALIO_Allg

Module SELVALIO_Allg

    '##################################################################################################################################################################################################

    Public Sub SELVALIO_GUI_Fuellen(ByRef F_ANA_Main As F_ANA_main_)
        'Unterprogramm nur, wenn ein Aufbau in der Datenbank steht
        If ANA_Aufbau(0, 0) <> 0 Then
            Dim i As Integer
            'Neues Array Aufbau_GUI wg Anzeigemöglichkeit Subschichten
            'zuerst größeres Array wg. Komponenten mit Nullmächtigkeit definieren. Danach neues array mit Del... reduzuieren
            Dim i_neu As Integer
            'Zwischenarray
            Dim Aufbau_neu(1, 7)
            Dim str_Dicke As String

            'vorher: Das kleinere Array wird wieder durch Nullelemente (Dateninhalt) erweitert
            'wg. Verwendung von GUI Eingabe in globalem Array in Modul 6
            i_neu = 1
            'vorher Aufbau_neu (0,0), wenn Summenzähler

            'Beginn Löschen
            'Bestimmung Anzahl gleichartiger Aufbauelemente
            Dim str_Mat, Dicke As String
            Dicke = ANA_Aufbau(1, 2)
            ' Runs of equal names in column 2 are counted by comparing each row with the one
            ' before. A, A, B, B, A gives 3 rows, because a name that comes back after another one
            ' starts a new row.
            For h = 2 To ANA_Aufbau(0, 0)
                If Dicke <> ANA_Aufbau(h, 2) Then
                    i_neu = i_neu + 1
                    Dicke = ANA_Aufbau(h, 2)
                End If
            Next
            'Bestimmung neue Größe Array
            'hier: Löschen aus Array Aufbau_neu
            '*****************************************************************************************
            'Neues Array (Aufbau_neu) "befüllen"
            ReDim Aufbau_neu(i_neu, 7)
            ' The counter restarts because row 1 is copied unchanged, including its column 1.
            i_neu = 1
            'Erste Zeile kopieren
            For k = 1 To 7
                Aufbau_neu(1, k) = ANA_Aufbau(1, k)
            Next
            ' Jetzt Rest
            For h = 2 To ANA_Aufbau(0, 0)
                '"Mächtigkeitenzähler (Aufbau_neu(...))
                If ANA_Aufbau(h, 2) = ANA_Aufbau(h - 1, 2) Then
                    ' Consecutive sub-layers with the same name are merged: their thicknesses in
                    ' column 4 add up, e.g. 40 + 40 = 80, and columns 6 and 7 take the values of
                    ' the lowest sub-layer in the run.
                    Aufbau_neu(i_neu, 4) = Aufbau_neu(i_neu, 4) + ANA_Aufbau(h, 4)
                    Aufbau_neu(i_neu, 6) = ANA_Aufbau(h, 6)
                    Aufbau_neu(i_neu, 7) = ANA_Aufbau(h, 7)
                Else     ' Sonst wird neue Zeile von Aufbau_neu befüllt
                    i_neu = i_neu + 1
                    Aufbau_neu(i_neu, 1) = i_neu
                    For j = 2 To 7
                        Aufbau_neu(i_neu, j) = ANA_Aufbau(h, j)
                    Next j
                    ' When a new run starts, the previous merged row gets column 5 of the last
                    ' sub-layer in its run.
                    Aufbau_neu(i_neu - 1, 5) = ANA_Aufbau(h - 1, 5)
                End If
            Next h
            'Aufbau_neu grösser als ANA_Aufbau. wegen vorl. Löschen. ANA_Aufbau ist verkleinert. ANA_Aufbau(0,0) = i_neu ist richtig
            ANA_Aufbau(0, 1) = i_neu

            'Anzeigen der Werte in der vorliegenden GUI
            'Löschen Bisherige Inhalte DataGrid_KAufbau und Schichtenverbund
            F_ANA_Main.DataGrid_KAufbau.RowCount = 0
            ' Setting RowCount to 0 first drops the rows of an earlier structure before the new
            ' count is set.
            F_ANA_Main.DataGrid_Schichtenverbund.RowCount = 0
            'Anzahl Zeilen
            F_ANA_Main.DataGrid_KAufbau.RowCount = i_neu
            'Bei Zweischichtenmodell, Beginn: Else wg. Emulieren ist Null
            If i_neu > 1 Then F_ANA_Main.DataGrid_Schichtenverbund.RowCount = i_neu - 1

            ' The bond grid has one row per interface, i_neu - 1. A single layer leaves it empty,
            ' and the check i < i_neu never writes to it.
            For i = 1 To i_neu   '(ANA_Aufbau (0,0))
                '1. Spalte
                F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = Aufbau_neu(i, 1)
                '2. Spalte
                F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = Aufbau_neu(i, 2)
                '3. Spalte
                F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = Aufbau_neu(i, 3)
                ' The material name is read back from the cell so the cell can be coloured with
                ' Mat_Color.
                str_Mat = F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
                F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor =
                    Mat_Color(str_Mat)
                '4. Spalte
                F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = Aufbau_neu(i, 4)
                '4. Spalte: nur wenn Wert ungleich 0
                If F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = 0 Then _
                    F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
                'Daten Frame_Schichtenverbund:  Abhängig von Zeile
                If i < i_neu Then
                    'Abhängig v. Spalte 7 (Schichtverbund
                    If Aufbau_neu(i, 6) = 0 Then
                        'Verbund 100%
                        str_Dicke = "100 %"
                        ' Bond codes in column 6 map as follows: 0 shows "100 %", 0.035 shows
                        ' "abgemindert" and 1000 shows "0 %". Any other value leaves the cell
                        ' empty.
                        F_ANA_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = str_Dicke
                    End If
                    '0.035 = Abminderung
                    If Aufbau_neu(i, 6) = 0.035 Then
                        str_Dicke = "abgemindert"
                        F_ANA_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = str_Dicke
                    End If
                    'Nullverbund
                    If Aufbau_neu(i, 6) = 1000 Then
                        str_Dicke = "0 %"
                        F_ANA_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = str_Dicke
                    End If
                End If
            Next i

            'Eingabesperre für GUI aufbau
            F_ANA_Main.DataGrid_KAufbau.Enabled = True
            ' All cells are read-only while the grid stays enabled, so rows can be viewed and
            ' scrolled but not edited.
            For i = 1 To F_ANA_Main.DataGrid_KAufbau.RowCount
                For j = 1 To F_ANA_Main.DataGrid_KAufbau.ColumnCount
                    F_ANA_Main.DataGrid_KAufbau.Rows(i - 1).Cells(j - 1).ReadOnly = True
                Next
            Next

            'Eingabesperre für GUI Schichtenverbund
            F_ANA_Main.DataGrid_Schichtenverbund.Enabled = True
            For i = 1 To F_ANA_Main.DataGrid_Schichtenverbund.RowCount
                F_ANA_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).ReadOnly = True
            Next

            'Sichtbarmachen Gesamtdicke OBB
            F_ANA_Main.TextBox_Dicke_OBB.Text =
                ANA_Aufbau(ANA_Aufbau(0, 0) - 1, 5) / 10

            'Bodenkörperschichtenanzeige
            Call SELVALIO_Bef_Aufbau_darstellen(1, F_ANA_Main)

            'Ehemals Subschichtenfestegung: hier komplette Übertragung ANA_Aufbau in DataGrid Subschichten
            'wenn i =0 (neuer Eintrag) wird DataGrid gelöscht
            F_ANA_Main.DataGrid_Subschichten.RowCount = 0
            ' The sub-layer grid shows every row of ANA_Aufbau unmerged. Cell j-1 holds column j,
            ' so column 4 lands in cell 3, which is blanked when it is 0.
            F_ANA_Main.DataGrid_Subschichten.RowCount = ANA_Aufbau(0, 0)
            For h = 1 To ANA_Aufbau(0, 0)
                F_ANA_Main.DataGrid_Subschichten.Rows(h - 1).Cells(0).Value = h
                'j=Spaltenzähler Datengrid
                'hier Sp4 um 1 kleiner, weil bei Tabelle ANA_Aufbau Konstanz Spalte 4 durch Spalte 1
                For j = 2 To 7
                    F_ANA_Main.DataGrid_Subschichten.Rows(h - 1).Cells(j - 1).Value = ANA_Aufbau(h, j)
                Next
                str_Mat = F_ANA_Main.DataGrid_Subschichten.Rows(h - 1).Cells(2).Value
                F_ANA_Main.DataGrid_Subschichten.Rows(h - 1).Cells(2).Style.BackColor = Mat_Color(str_Mat)
                'Sichtbarmachen Spalte 0, wenn vorher Null; später nur sichtbar in ParaSetup
                If F_ANA_Main.DataGrid_Subschichten.Rows(h - 1).Cells(3).Value = 0 Then
                    F_ANA_Main.DataGrid_Subschichten.Rows(h - 1).Cells(3).Value = ""
                End If
            Next

            'Eingabesperre für GUI aufbau
            F_ANA_Main.DataGrid_Subschichten.Enabled = True
            For i = 1 To F_ANA_Main.DataGrid_Subschichten.RowCount
                For j = 1 To F_ANA_Main.DataGrid_Subschichten.ColumnCount
                    F_ANA_Main.DataGrid_Subschichten.Rows(i - 1).Cells(j - 1).ReadOnly = True
                Next
            Next

            'Berechnung Startwert T in °C
            'Übernahme globaler Wert
            'gleich Temp. UK Modell
            ANA_Para_BerOpt(8) = 10

            'Belegung Combo Box_TProfil
            'Prüf, ob bisher gerechnet, im Modul 5
            If ANA_Para_BerOpt(2) <> 0 Then
                ' The stored values are 1-based and the combos are 0-based. Profile 3 has no
                ' selection in Combo_Auswahl_TProfil. ANA_Para_BerOpt(8), set just above, must
                ' already be in place, because SELVALIO_TProfil_berechnen passes it to E_Modul_Typ1
                ' and E_Modul_Typ3.
                F_ANA_Main.Combo_TProfil.SelectedIndex = ANA_Para_BerOpt(2) - 1
                F_ANA_Main.TextBox_TOF.Text = ANA_Para_BerOpt(4)
                'If: für die anderen 3 Komb. ist Combo_Auswahl_TProfl.SelectedIndex<>null
                If ANA_Para_BerOpt(2) <> 3 _
                Then F_ANA_Main.Combo_Auswahl_TProfil.SelectedIndex _
                        = ANA_Para_BerOpt(3) - 1

                'Alter Code durch Funktion redundanzfrei (gegenseitig) übertragen
                Call SELVALIO_TProfil_berechnen(F_ANA_Main)
            End If

            '*****************************************************************************************
            'Nach erstem Berechnung, Fehlerkontrolle und Aufruf Einbaufkt
            'Anzeige Raster, Zeilen: R E_Modul ges , W Gesamtwasseranteil,
            'äquiv E_Modul
            'Anzeige Modell :MLT


            'wenn MLT
            If ANA_Ber_Methode = 1 Then
                ' The model is only drawn when ANA_Raster_Mod_Koord(0, 0, 1) is positive. Method 1
                ' draws MLT, method 2 draws FEM3D, and any other value draws nothing.
                If ANA_Raster_Mod_Koord(0, 0, 1) > 0 Then
                    Call SELVALIO_Gen_Modell_OBF_MLT(2, 0, 0, F_ANA_Main.PicBox_OBF)
                    Call SELVALIO_Gen_Modell_MLT_Darstellung(F_ANA_Main.PicBox_FEM3D)
                End If
            End If

            'Wenn Methode FEM3D
            If ANA_Ber_Methode = 2 Then
                If ANA_Raster_Mod_Koord(0, 0, 1) > 0 Then
                    Call SELVALIO_Gen_Modell_OBF(2, 0, 0, F_ANA_Main.PicBox_OBF)
                    Call SELVALIO_Gen_Modell_FEM3D_Darstellung(F_ANA_Main.PicBox_FEM3D)
                End If
            End If

        End If

    End Sub
    '##################################################################################################################################################################################################

    Public Sub SELVALIO_GUI_Loeschen(ByRef F_ANA_Main As F_ANA_main_)

        'Löschen, z.B. für neue Eingaben. needed, wenn Erfolg der Eingabekontr.
        F_ANA_Main.DataGrid_KAufbau.RowCount = 0
        F_ANA_Main.DataGrid_Schichtenverbund.RowCount = 0
        F_ANA_Main.DataGrid_Subschichten.RowCount = 0
        ' With SelectedIndex at -1, SELVALIO_TProfil_berechnen stops before any calculation until a
        ' profile is chosen again.
        F_ANA_Main.Combo_TProfil.SelectedIndex = -1
        F_ANA_Main.ANA_DataGrid_TProfil.RowCount = 0
        F_ANA_Main.PicBox_OBF.Image = Nothing

    End Sub

    '##################################################################################################################################################################################################

    Public Sub SELVALIO_TProfil_berechnen(ByRef F_ANA_Main As F_ANA_main_)

        'Nur wenn ein Aufbau vorhanden
        If ANA_Aufbau(0, 0) <> 0 Then

            'Lokales Array zur Berechnung ZOF und Subschichten
            Dim Temp_ZOF() As Double
            Dim Temp_UOF() As Double
            Dim Profil_einbaufaehig As Integer
            'Neu 7.10.14: Index kontinuierlich
            Dim Index_Profilkomb As Integer
            Dim Para_Modulin_Abh(1) As Double
            Dim Kontrolle_Funktion_SModul As Integer
            'ZV T im OF
            Dim TOF As Double
            'Profil_Auswahl in eine Zahl umwandeln
            Profil_einbaufaehig = F_ANA_Main.Combo_TProfil.SelectedIndex + 1
            'Neu 14.3.16: erster zu übergebender Wert, wegen GUI-Einfach-Darstellung
            'effektiv nur ANA_berechnen, aber nicht berechnen in GUI
            If Profil_einbaufaehig = 0 Then GoTo Ende

            ' SelectedIndex -1 gives 0 and the method has already left; this is the state after
            ' SELVALIO_GUI_Loeschen. An empty TOF text also leaves everything unchanged.
            If F_ANA_Main.TextBox_TOF.Text <> "" Then
                'Konvertieren Textbox_TOF in Double
                TOF = Str2Val(F_ANA_Main.TextBox_TOF.Text)

                'Einbaufaehigkeit nur, wenn nicht CT verlangt wird; in dem Fall: Inhalte CT werden in lokalen Array übergeben Temp_ZOF
                ' in allen anderen Fällen: ZOF
                'Prüfung, ob im RDO_CT Eingabefehler
                If Profil_einbaufaehig <> 3 Then
                    ' Profiles 1 and 2 need a selection in Combo_Auswahl_TProfil. With none the
                    ' index is 0 and the method exits without storing anything.
                    Index_Profilkomb = F_ANA_Main.Combo_Auswahl_TProfil.SelectedIndex + 1
                    'Dnamit Indexnummern kontinuierlich
                    If Index_Profilkomb = 0 Then GoTo Ende
                End If

                '*****************************************************************
                'Bei sämtl. Fällen: Profilkomb und TOF in benötigter Form
                '****************************************************************
                'Übertragung der Ergebnisse global
                ANA_Para_BerOpt(2) = Profil_einbaufaehig
                ' These values are stored before MDB_SModul_anpassen is called, because it
                ' receives ANA_Para_BerOpt. For profile 3 the stored index is 0.
                ANA_Para_BerOpt(4) = TOF
                ANA_Para_BerOpt(3) = Index_Profilkomb

                'Jetzt Aufruf Einbaufkt., wenn alle Gestellungen gegeben
                'Hier: Es sind alle Gestellungen erfüllt; fehlt noch Subschicht into Einbaudicke Temp_Einbaudicke

                Call MDB_SModul_anpassen(Kontrolle_Funktion_SModul, ANA_Para_BerOpt, Para_Modulin_Abh,
                                         ANA_Aufbau)
                ' The profile and stiffnesses are only computed when MDB_SModul_anpassen reports
                ' 0. Otherwise the grid keeps its earlier content, although the choices in
                ' ANA_Para_BerOpt 2 to 4 are already stored.
                If Kontrolle_Funktion_SModul = 0 Then
                    '****************************************************************************************
                    'Abhängig von Profil_einbaufaehig aus der Combo_Box in der GUI wird die entspr. Funktion gestartet
                    'Equival_E_Profil, Eingabe Temp_UOF -> Temp_ZOF, Temp_einbaudicke ->TOF in 0.1°C
                    Dim str_Mat As String
                    Dim Profil_Index As Integer
                    ' Element 0 holds the surface temperature TOF, and element i holds the value
                    ' of sub-layer i, so both arrays are sized to the sub-layer count.
                    ReDim Temp_ZOF(ANA_Aufbau(0, 0))
                    Dim Einbaudicke As Double
                    Dim Index_in_MDB As Integer
                    ReDim Temp_UOF(ANA_Aufbau(0, 0))
                    Temp_ZOF(0) = TOF
                    'Idex_Profilkomb ist Vorwert
                    Profil_Index = Index_Profilkomb
                    For i = 1 To ANA_Aufbau(0, 0)
                        If Profil_einbaufaehig = 1 Then
                            ' For profile 1 the depth is the middle of the sub-layer divided by
                            ' 10. A first sub-layer 40 thick gives 40 / 2 / 10 = 2, and a second
                            ' one 80 thick under a bottom at 40 gives (40 + 80 / 2) / 10 = 8. The
                            ' depth is only set for sub-layers 1 to n-1, so the last sub-layer
                            ' reuses the depth of the one above.
                            If i = 1 Then Einbaudicke = ANA_Aufbau(i, 4) / 2 / 10
                            If i > 1 And i < ANA_Aufbau(0, 0) Then _
                                Einbaudicke = (ANA_Aufbau(i - 1, 5) + ANA_Aufbau(i, 4) / 2) / 10
                            ' Depths over 35 are passed as 35, and the next line floors the result
                            ' at -20, so all deeper sub-layers get the same temperature.
                            If Einbaudicke < 35 Then Temp_ZOF(i) = Func_T_ncT(Profil_Index,
                                                                               Temp_ZOF(0),
                                                                               Einbaudicke,
                                                                               Para_ncT_TG) _
                            Else Temp_ZOF(i) = Func_T_ncT(Profil_Index, Temp_ZOF(0), 35,
                                                          Para_ncT_TG)
                            If Temp_ZOF(i) < -20 Then Temp_ZOF(i) = -20

                        End If
                        If Profil_einbaufaehig = 2 Then
                            ' Profile 2 uses the same mid-depth without the division by 10, e.g.
                            ' 40 / 2 = 20, and the last sub-layer again keeps the depth of the one
                            ' above.
                            If i = 1 Then Einbaudicke = ANA_Aufbau(i, 4) / 2
                            If i > 1 And i < ANA_Aufbau(0, 0) Then _
                                Einbaudicke = (ANA_Aufbau(i - 1, 5) + ANA_Aufbau(i, 4) / 2)
                            'Hier + Einbaudicke, weil Funktion RDO Z für abws. Para
                            Temp_ZOF(i) = Func_T_RDO(Para_RDO09_TG(Index_Profilkomb), Temp_ZOF(0),
                                                     Einbaudicke)
                        End If
                        ' Profile 3 gives every sub-layer the surface temperature TOF.
                        If Profil_einbaufaehig = 3 Then Temp_ZOF(i) = Temp_ZOF(0)
                        'ZOF im Profil eingetragen, abhängig von Profil

                        'Auswahl Array-Element abhängig von Subschichtenbezeichnug
                        'neu 2.3.12: Für jedes Subschichtenelement gibt es 2 Elemente (HGT, ADS)
                        '..Neu 3.12.13: Index_in_MDB neben bodenphysik,-mech. Rückmeldung auch Auswahl Indexelement für
                        'bodenphys (HGT,ADS,...)
                        'Prob, was mit ADS äquiv
                        Index_in_MDB = 1
                        ' This is a linear search for the sub-layer name in column 1 of
                        ' MDB_Daten_Steif. The loop has no upper bound, so every name in column 2
                        ' of ANA_Aufbau must appear in the table.
                        Do Until ANA_Aufbau(i, 2) = MDB_Daten_Steif(Index_in_MDB, 1)

                            Index_in_MDB = Index_in_MDB + 1
                        Loop
                        ' Only these asphalt types get a temperature-dependent stiffness.
                        ' MDB_Daten_Steif(0, 1) selects the formula: 1 uses Typ1, 2 the
                        ' polynomial, and 3 or 4 use Typ3. Any other value leaves the stiffness at
                        ' 0.
                        If MDB_Daten_Steif(Index_in_MDB, 2) = "ADS" _
                        Or MDB_Daten_Steif(Index_in_MDB, 2) = "ABS" _
                        Or MDB_Daten_Steif(Index_in_MDB, 2) = "ATS" Then

                            If MDB_Daten_Steif(0, 1) = 1 Then Temp_UOF(i) = AD_1.Func_1.E_Modul_Typ1(
                                MDB_Daten_Steif(Index_in_MDB, 3),
                                MDB_Daten_Steif(Index_in_MDB, 4),
                                Temp_ZOF(i),
                                ANA_Para_BerOpt(8),
                                MDB_Daten_Steif(Index_in_MDB, 7),
                                MDB_Daten_Steif(Index_in_MDB, 8),
                                MDB_Daten_Steif(Index_in_MDB, 5),
                                MDB_Daten_Steif(Index_in_MDB, 6))
                            If MDB_Daten_Steif(0, 1) = 2 Then _
                                Temp_UOF(i) = E_Modul_polynom(
                                    MDB_Daten_Steif(Index_in_MDB, 3),
                                    MDB_Daten_Steif(Index_in_MDB, 4),
                                    MDB_Daten_Steif(Index_in_MDB, 5),
                                    MDB_Daten_Steif(Index_in_MDB, 6),
                                    MDB_Daten_Steif(Index_in_MDB, 7),
                                    MDB_Daten_Steif(Index_in_MDB, 8),
                                    Temp_ZOF(i))
                            If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then _
                                Temp_UOF(i) = E_Modul_Typ3(
                                    MDB_Daten_Steif(Index_in_MDB, 8),
                                    MDB_Daten_Steif(Index_in_MDB, 3),
                                    MDB_Daten_Steif(Index_in_MDB, 4),
                                    MDB_Daten_Steif(Index_in_MDB, 5),
                                    MDB_Daten_Steif(Index_in_MDB, 6),
                                    MDB_Daten_Steif(Index_in_MDB, 7),
                                    ANA_Para_BerOpt(8),
                                    Temp_ZOF(i))
                        Else
                            ' The other types get a constant stiffness: HGT from column 4, Boden
                            ' from column 3, and FSS and ToB from Para_Modulin_Abh as filled by
                            ' MDB_SModul_anpassen. A type not listed here keeps 0.
                            If MDB_Daten_Steif(Index_in_MDB, 2) = "HGT" Then _
                                Temp_UOF(i) = MDB_Daten_Steif(Index_in_MDB, 4)
                            If MDB_Daten_Steif(Index_in_MDB, 2) = "FSS" Then _
                                Temp_UOF(i) = Para_Modulin_Abh(Index_in_MDB)
                            If MDB_Daten_Steif(Index_in_MDB, 2) = "ToB" Then _
                                Temp_UOF(i) = Para_Modulin_Abh(Index_in_MDB)
                            If MDB_Daten_Steif(Index_in_MDB, 2) = "Boden" Then _
                                Temp_UOF(i) = MDB_Daten_Steif(Index_in_MDB, 3)
                        End If

                    Next

                    'Wenn Konversion Celsius in 1 Dezimalen negativ
                    'Einbaufaehigkeit gegeben, wenn nicht CT
                    'Berechnung im RDO_CT nur möglich, wenn Eingaben OK

                    'Übertragung TProfil-Eigenschaften ins OF
                    '*****************************************************************************************
                    'Neu 18.2.16: Unterfunktion komplett redundanzfrei (bidirektional)
                    'Codeverkürzung, Ausgabe TUOF in Oberfläche

                    'Array-Index:Subschichtenzähler
                    F_ANA_Main.ANA_DataGrid_TProfil.RowCount = ANA_Aufbau(0, 0)
                    For i = 1 To ANA_Aufbau(0, 0)
                        F_ANA_Main.ANA_DataGrid_TProfil.Rows(i - 1).Cells(0).Value = i
                        F_ANA_Main.ANA_DataGrid_TProfil.Rows(i - 1).Cells(1).Value =
                            ANA_Aufbau(i, 2)
                        F_ANA_Main.ANA_DataGrid_TProfil.Rows(i - 1).Cells(2).Value =
                            ANA_Aufbau(i, 3)
                        str_Mat = ANA_Aufbau(i, 3)

                        F_ANA_Main.ANA_DataGrid_TProfil.Rows(i - 1).Cells(2).Style.BackColor =
                            Mat_Color(str_Mat)
                        ' Rounding is for display only: temperatures to 3 decimals and stiffness
                        ' to whole numbers.
                        F_ANA_Main.ANA_DataGrid_TProfil.Rows(i - 1).Cells(3).Value =
                            System.Math.Round(Temp_ZOF(i), 3)
                        F_ANA_Main.ANA_DataGrid_TProfil.Rows(i - 1).Cells(4).Value =
                            System.Math.Round(Temp_UOF(i), 0)

                    Next
                End If
            End If
        End If

Ende:

    End Sub

    ''' <summary>
    ''' Kopie aus ANA_Hauptmodul, weil nicht in ANA-Modul gehörig
    ''' </summary>
    Public Sub SELVALIO_3D_ErgDarstellung_laden()
        'Neues Fenster öffnen

        Dim F_ANA_3D_Ergvisual As New F_ANA_3D_ErgVisual_

        ' ShowDialog is modal, so the call only returns after the 3D window is closed. Each call
        ' opens a new instance.
        F_ANA_3D_Ergvisual.ShowDialog()
        F_ANA_3D_Ergvisual.Dispose()
    End Sub

End Module
