' Writes three tab-separated text reports with the .DSK extension for one run, named by the string
' passed in: the generated layer build-up per class, and the discretisation data for two material
' functions per layer. Each routine fills a 1-based string buffer first, with every entry already
' ending in CR/LF, and counts the entries it uses. It then writes those entries, in order, to a
' file it creates or overwrites under the project path. The routines share no state and can be
' called in any order. They all rely on the same folder, which is built from
' AD_0.Mod_0.Prog_Projekt_Pfad, "RDO-P" and the run name.
Partial Public Class QUADAVAN_DV

#Region "I_RSO_RDO"

    ''' <summary>
    ''' Reports every class with its probability, its subschicht count and one row per subschicht.
    ''' Only element (1, 3) of temp_Prob_SDicke_Diskr is read, and it gives the class count.
    ''' temp_Prob_Gen_Aufbau holds class data in slot (class, 0, ·) and subschicht rows in (class,
    ''' subschicht, 1..7).
    ''' </summary>
    Public Shared Sub RSO_Gen_Konstruktion_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prob_SDicke_Diskr(,) As Object, ByVal temp_Prob_Gen_Aufbau(,,) As Object)

        Dim STR_Datei_RSO_Name_Pfad As String
        Dim STR_Datei_Objekt_Index As Integer
        Dim STR_Datei_DSK_Ze_max As Integer
        Dim STR_F_DSK_SDicke(1) As String

        Dim DSK_i_Klasse As Integer         ' Laufvariable Klasse
        Dim DSK_j_Subschicht As Object      ' Laufvariable Subschicht
        Dim DSK_k_Antw As Integer           ' Laufvariable Spalte

        Dim DSK_Zeile As Integer
        Dim NAF_Menge_KlassenAnz As Integer
        Dim NAF_Menge_Substufung_max As Integer

        Dim DSK_Strin As String

        ' The class count controls both the outer loop and the buffer size. If it is zero, the
        ' file holds only the seven header lines.
        NAF_Menge_KlassenAnz = temp_Prob_SDicke_Diskr(1, 3)
        ' The buffer size takes the subschicht count stored for the last class as the largest
        ' count of any class.
        NAF_Menge_Substufung_max = temp_Prob_Gen_Aufbau(NAF_Menge_KlassenAnz, 0, 1)
        ' Each class uses its subschicht count plus 7 lines: six header lines, its subschicht rows
        ' and one closing rule. The header adds 7 more lines, and 50 entries are extra room.
        ' Example: 3 classes with at most 4 subschichten gives an upper bound of 83.
        ReDim STR_F_DSK_SDicke(((NAF_Menge_Substufung_max + 7) * NAF_Menge_KlassenAnz) + 50)

        ' Entry 0 stays empty; both the fill and the write loops start at 1.
        STR_F_DSK_SDicke(1) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        STR_F_DSK_SDicke(2) = "Generierung des Konstruktionsaufbaus einschließlich Subschichten" + vbCrLf
        STR_F_DSK_SDicke(3) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        STR_F_DSK_SDicke(4) = "Dimensionierung RDO-P :" + temp_Prog_RDO_RSO_Name + vbCrLf
        STR_F_DSK_SDicke(5) = "Anzahl Klassen: " + CStr(NAF_Menge_KlassenAnz) + vbCrLf
        STR_F_DSK_SDicke(6) = ("max. Anzahl Subschichten: " & temp_Prob_Gen_Aufbau(NAF_Menge_KlassenAnz, 0, 1)) & vbCrLf
        STR_F_DSK_SDicke(7) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

        ' DSK_Zeile always holds the last buffer entry filled, so each block increments it before
        ' it writes.
        DSK_Zeile = 7
        For DSK_i_Klasse = 1 To NAF_Menge_KlassenAnz

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_SDicke(DSK_Zeile) = "Klasse Nr.: " & CStr(DSK_i_Klasse) & vbCrLf      'Index

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_SDicke(DSK_Zeile) = ("Klassenwahrscheinlichkeit: " & temp_Prob_Gen_Aufbau(DSK_i_Klasse, 0, 0)) & vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_SDicke(DSK_Zeile) = ("Anzahl Subschichten: " & temp_Prob_Gen_Aufbau(DSK_i_Klasse, 0, 1)) & vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_SDicke(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            ' The seven column titles match the seven values that each subschicht row writes
            ' below, from index 1 to index 7.
            STR_F_DSK_SDicke(DSK_Zeile) = "Schicht.-Nr." + vbTab + "Mat.-Zuord." + vbTab + "Kennung" + vbTab + "Dicke [mm]" + vbTab + "Gesamtdicke [mm]" + vbTab + "Querdehnzahl" + vbTab + "Verbund.-Faktor" + vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_SDicke(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

            ' The upper bound comes from an Object element, so the loop variable is an Object and
            ' is late bound. A count of zero skips the rows and leaves only the class header and
            ' the closing rule.
            For DSK_j_Subschicht = 1 To temp_Prob_Gen_Aufbau(DSK_i_Klasse, 0, 1)

                DSK_Zeile = DSK_Zeile + 1
                ' The first column is converted with CStr, and the others are joined with a tab
                ' and &. Example row: value1 TAB value2 … TAB value7 CR/LF.
                DSK_Strin = CStr(temp_Prob_Gen_Aufbau(DSK_i_Klasse, DSK_j_Subschicht, 1))
                For DSK_k_Antw = 2 To 6
                    DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Aufbau(DSK_i_Klasse, DSK_j_Subschicht, DSK_k_Antw)
                Next DSK_k_Antw
                ' Index 7 is added after the loop so that the CR/LF ends the row.
                DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Aufbau(DSK_i_Klasse, DSK_j_Subschicht, 7) & vbCrLf
                STR_F_DSK_SDicke(DSK_Zeile) = DSK_Strin

            Next DSK_j_Subschicht

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_SDicke(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

        Next DSK_i_Klasse

        ' The folder named after the run must already exist beneath the project path; FileOpen
        ' creates the file but not the folder.
        STR_Datei_RSO_Name_Pfad = AD_0.Mod_0.Prog_Projekt_Pfad + "RDO-P\" + temp_Prog_RDO_RSO_Name + "\" + temp_Prog_RDO_RSO_Name + "_SDicke" + ".DSK"
        ' FreeFile returns a file number not in use at the moment, so this routine does not
        ' conflict with other open legacy file handles.
        STR_Datei_Objekt_Index = FreeFile()
        ' OpenMode.Output replaces any earlier report with the same name.
        FileOpen(STR_Datei_Objekt_Index, STR_Datei_RSO_Name_Pfad, OpenMode.Output)
        STR_Datei_DSK_Ze_max = DSK_Zeile

        ' Print adds no line break of its own; the CR/LF stored in each entry separates the lines.
        ' Only entries 1 to DSK_Zeile are written, not the rest of the buffer.
        For DSK_i_Klasse = 1 To STR_Datei_DSK_Ze_max
            Print(STR_Datei_Objekt_Index, STR_F_DSK_SDicke(DSK_i_Klasse))     'Angabe welcher Datei eine Zeile übergeben werden soll
        Next DSK_i_Klasse

        ' The file number is released only here, so an exception while writing would leave it
        ' open.
        FileClose(STR_Datei_Objekt_Index)

    End Sub


    ''' <summary>
    ''' Writes the discretisation report for the master-curve data, one block per layer. The layer
    ''' count is in temp_Prog_Aufbau(0, 0). The material name and code for each layer are in columns
    ''' 2 and 3, and the per-layer data are in temp_Prob_Gen_Mat_MasterE(layer, 0..2, ·).
    ''' </summary>
    Public Shared Sub RSO_Gen_MasterE_ASP_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Aufbau(,) As Object, ByVal temp_Prob_Gen_Mat_MasterE(,,) As Object)

        Dim STR_Datei_Objekt_Index As Integer
        Dim STR_Datei_DSK_Ze_max As Integer
        Dim STR_Datei_Name_Objekt_Klasse As String
        Dim STR_F_DSK_ZW_Wert(1) As String

        Dim DSK_i_Schicht As Integer
        Dim DSK_j_Materialtyp As Object
        Dim DSK_k_weibull As Integer

        Dim DSK_Zeile As Integer

        Dim DSK_Strin As String

        ' Each layer block has 18 lines: 4 header lines, 2 table-head lines, 1 data row and 11
        ' lines for the two index/value tables. With 20 entries per layer and 50 extra, the buffer
        ' has room to spare. Example: 3 layers fill 5 + 54 = 59 entries of a buffer bounded at
        ' 110.
        ReDim STR_F_DSK_ZW_Wert((temp_Prog_Aufbau(0, 0) * 20) + 50)

        STR_F_DSK_ZW_Wert(1) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        STR_F_DSK_ZW_Wert(2) = "Generierung der Diskretisierungsdaten Masterkurve" + vbCrLf
        STR_F_DSK_ZW_Wert(3) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        STR_F_DSK_ZW_Wert(4) = "Dimensionierung RDO-P :" + temp_Prog_RDO_RSO_Name + vbCrLf
        STR_F_DSK_ZW_Wert(5) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

        ' The five header lines take entries 1 to 5.
        DSK_Zeile = 5
        ' The layer count comes from an Object element and is converted implicitly; a count of
        ' zero writes only the header.
        For DSK_i_Schicht = 1 To temp_Prog_Aufbau(0, 0)

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Schicht-Nr. " & CStr(DSK_i_Schicht) + vbCrLf      'Index

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = ("Materialbezeichung: " & temp_Prog_Aufbau(DSK_i_Schicht, 2)) & vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = ("Materialkennung: " & temp_Prog_Aufbau(DSK_i_Schicht, 3)) & vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            ' The five column titles line up with indexes 1 to 5 of row 0 in the data array. Index
            ' 2, under "Anzahl Klassen", is the class count n used by the tables below.
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Mat.-Zuord." + vbTab + "Anzahl Klassen" + vbTab + "Anzahl Datenpunkte (VD)" + vbTab + "Prob_x_mittel" + vbTab + "Prob_summe_xi_x_dach" + vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

            ' Indexes 1 to 5 of slot (layer, 0) form one tab-separated row; index 5 is added last,
            ' together with the line break.
            DSK_Strin = CStr(temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 1))
            For DSK_k_weibull = 2 To 4
                DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, DSK_k_weibull)
            Next DSK_k_weibull
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 5) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Klassenwahrscheinlichkeiten" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            ' The index row counts from 1 to n. The literal 1, the loop over 2 to n−1 and the
            ' final value n give, for n = 3, the row "1 TAB 2 TAB 3".
            DSK_Strin = CStr(1)
            ' The upper bound is an Object expression, so the loop variable is an Object and is
            ' late bound.
            For DSK_j_Materialtyp = 2 To temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & DSK_j_Materialtyp
            Next DSK_j_Materialtyp
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            ' The probability row reads slot (layer, 1, 1..n), so it lines up column by column
            ' with the index row above it.
            DSK_Strin = CStr(temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 1, 1))
            For DSK_j_Materialtyp = 2 To temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 1, DSK_j_Materialtyp)
            Next DSK_j_Materialtyp
            ' The last column index is read from the array itself, (layer, 0, 2), instead of from
            ' the loop variable.
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 1, temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2)) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Quantile der F-Verteilung" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            ' The quantile table starts at index 0, so its rows have n + 1 columns against n in
            ' the probability table. Example: for n = 3 the index row reads 0 TAB 1 TAB 2 TAB 3.
            DSK_Strin = CStr(0)
            For DSK_j_Materialtyp = 1 To temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & DSK_j_Materialtyp
            Next DSK_j_Materialtyp
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            ' Slot (layer, 2, 0..n) gives the quantile values; the value at index 0 opens the row.
            DSK_Strin = CStr(temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 2, 0))
            For DSK_j_Materialtyp = 1 To temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 2, DSK_j_Materialtyp)
            Next DSK_j_Materialtyp
            ' The value at index n closes the quantile row and receives the line break.
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 2, temp_Prob_Gen_Mat_MasterE(DSK_i_Schicht, 0, 2)) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

        Next DSK_i_Schicht

        ' The file goes to the same run folder as the construction report, with the suffix
        ' "_Mat_MasterE".
        STR_Datei_Name_Objekt_Klasse = AD_0.Mod_0.Prog_Projekt_Pfad + "RDO-P\" + temp_Prog_RDO_RSO_Name + "\" + temp_Prog_RDO_RSO_Name + "_Mat_MasterE" + ".DSK"
        STR_Datei_Objekt_Index = FreeFile()
        FileOpen(STR_Datei_Objekt_Index, STR_Datei_Name_Objekt_Klasse, OpenMode.Output)
        STR_Datei_DSK_Ze_max = DSK_Zeile

        For DSK_i_Schicht = 1 To STR_Datei_DSK_Ze_max
            Print(STR_Datei_Objekt_Index, STR_F_DSK_ZW_Wert(DSK_i_Schicht))     'Angabe welcher Datei eine Zeile übergeben werden soll
        Next DSK_i_Schicht

        FileClose(STR_Datei_Objekt_Index)

    End Sub


    ''' <summary>
    ''' Builds the same layout as the master-curve report, line by line, but from
    ''' temp_Prob_Gen_Mat_Erm and with a different title. Both arrays must therefore use the same
    ''' slot layout: row 0 for summary data, row 1 for probabilities and row 2 for quantiles.
    ''' </summary>
    Public Shared Sub RSO_Gen_Erm_ASP_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Aufbau(,) As Object, ByVal temp_Prob_Gen_Mat_Erm(,,) As Object)

        Dim STR_Datei_Objekt_Index As Integer
        Dim STR_Datei_DSK_Ze_max As Integer
        Dim STR_Datei_Name_Objekt_Klasse As String
        Dim STR_F_DSK_ZW_Wert(1) As String

        Dim DSK_i_Schicht As Integer
        Dim DSK_j_Materialtyp As Object
        Dim DSK_k_weibull As Integer

        Dim DSK_Zeile As Integer

        Dim DSK_Strin As String

        ' The size of 20 entries per layer plus 50 rests on the same count of 18 lines per layer
        ' block.
        ReDim STR_F_DSK_ZW_Wert((temp_Prog_Aufbau(0, 0) * 20) + 50)

        STR_F_DSK_ZW_Wert(1) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        STR_F_DSK_ZW_Wert(2) = "Generierung der Diskretisierungsdaten Ermüdungsfunktion" + vbCrLf
        STR_F_DSK_ZW_Wert(3) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        STR_F_DSK_ZW_Wert(4) = "Dimensionierung RDO-P :" + temp_Prog_RDO_RSO_Name + vbCrLf
        STR_F_DSK_ZW_Wert(5) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

        DSK_Zeile = 5
        ' Layer numbers run from 1 to temp_Prog_Aufbau(0, 0); row 0 of temp_Prog_Aufbau holds the
        ' count, not a layer.
        For DSK_i_Schicht = 1 To temp_Prog_Aufbau(0, 0)

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Schicht-Nr. " & CStr(DSK_i_Schicht) + vbCrLf      'Index

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = ("Materialbezeichung: " & temp_Prog_Aufbau(DSK_i_Schicht, 2)) & vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = ("Materialkennung: " & temp_Prog_Aufbau(DSK_i_Schicht, 3)) & vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Mat.-Zuord." + vbTab + "Anzahl Klassen" + vbTab + "Anzahl Datenpunkte (VD)" + vbTab + "Prob_x_mittel" + vbTab + "Prob_summe_xi_x_dach" + vbCrLf

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

            ' The summary row here also takes indexes 1 to 5 of row 0, to match the five-column
            ' head.
            DSK_Strin = CStr(temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 1))
            For DSK_k_weibull = 2 To 4
                DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, DSK_k_weibull)
            Next DSK_k_weibull
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 5) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Klassenwahrscheinlichkeiten" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            ' As in the master-curve report, (layer, 0, 2) gives the number of probability columns
            ' n.
            DSK_Strin = CStr(1)
            For DSK_j_Materialtyp = 2 To temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & DSK_j_Materialtyp
            Next DSK_j_Materialtyp
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            DSK_Strin = CStr(temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 1, 1))
            For DSK_j_Materialtyp = 2 To temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 1, DSK_j_Materialtyp)
            Next DSK_j_Materialtyp
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 1, temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2)) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "Quantile der F-Verteilung" + vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
            ' The quantile index row again begins at 0 and ends at n.
            DSK_Strin = CStr(0)
            For DSK_j_Materialtyp = 1 To temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & DSK_j_Materialtyp
            Next DSK_j_Materialtyp
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            ' Row 2 gives the quantile values, starting with index 0.
            DSK_Strin = CStr(temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 2, 0))
            For DSK_j_Materialtyp = 1 To temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2) - 1
                DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 2, DSK_j_Materialtyp)
            Next DSK_j_Materialtyp
            DSK_Strin = DSK_Strin + vbTab & temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 2, temp_Prob_Gen_Mat_Erm(DSK_i_Schicht, 0, 2)) & vbCrLf
            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = DSK_Strin

            DSK_Zeile = DSK_Zeile + 1
            STR_F_DSK_ZW_Wert(DSK_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf

        Next DSK_i_Schicht

        ' Only the suffix "_Mat_Erm" separates this file from the master-curve report in the same
        ' folder.
        STR_Datei_Name_Objekt_Klasse = AD_0.Mod_0.Prog_Projekt_Pfad + "RDO-P\" + temp_Prog_RDO_RSO_Name + "\" + temp_Prog_RDO_RSO_Name + "_Mat_Erm" + ".DSK"
        STR_Datei_Objekt_Index = FreeFile()
        FileOpen(STR_Datei_Objekt_Index, STR_Datei_Name_Objekt_Klasse, OpenMode.Output)
        STR_Datei_DSK_Ze_max = DSK_Zeile

        ' The loop variable for layers is reused here as the line counter, from 1 to the last
        ' entry filled.
        For DSK_i_Schicht = 1 To STR_Datei_DSK_Ze_max
            Print(STR_Datei_Objekt_Index, STR_F_DSK_ZW_Wert(DSK_i_Schicht))     'Angabe welcher Datei eine Zeile übergeben werden soll
        Next DSK_i_Schicht

        ' The file must be closed so that the file number is released and the buffered text is
        ' flushed to disk.
        FileClose(STR_Datei_Objekt_Index)

    End Sub

#End Region

End Class
