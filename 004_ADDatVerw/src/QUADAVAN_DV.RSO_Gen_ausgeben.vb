' Writes three tab-separated text reports for a named RDO-P run: the generated layer construction
' for each class, and the per-layer discretization data of the master curve and of the fatigue
' function. Each routine fills a 1-based string buffer whose entries already end in a line break,
' and advances i_ges to the last used slot. It then writes slots 1 through i_ges to a .DSK file in
' the run's folder under Mod_0.Prog_Projekt_Pfad. The routines share nothing but that path and can
' be called in any order. Each one replaces only its own file. Counts are read from row 0 of the
' untyped input arrays and converted implicitly wherever they are used as bounds or text.
Imports AD_0

Partial Public Class QUADAVAN_DV

    'RSO_Gen_Konstruktion_ausgeben()================================================================================
    Public Shared Sub RSO_Gen_Konstruktion_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prob_SDicke_Diskr(,) As Object, ByVal temp_Prob_Gen_Aufbau(,,) As Object)

        'Lokale Variablen Deklaration
        '----------------------------
        Dim i_ges As Integer 'Indexvariable

        ' Only a placeholder; the ReDim below sets the real size, and slot 0 is never filled or
        ' written.
        Dim temp_Programm(1) As String
        Dim max_Kl As Integer
        Dim max_SS As Integer

        ' The class count comes from the discretization table, not from temp_Prob_Gen_Aufbau, so
        ' both arrays must agree on it; class rows are then addressed 1 to max_Kl.
        max_Kl = temp_Prob_SDicke_Diskr(1, 3) 'Klassenanzahl
        ' Row 0 of each class holds its header data: column 0 the class probability and column 1
        ' the number of sub-layers, which is also the last row index used for that class.
        max_SS = temp_Prob_Gen_Aufbau(max_Kl, 0, 1) 'max. Subschichtanzahl-max. Klasse

        ' Each class needs 7 + its own sub-layer count lines, and the header needs 7, so the 50
        ' spare slots must absorb any class with more sub-layers than the last one. Example:
        ' max_Kl = 3, max_SS = 4 gives 3 * 11 + 50 = 83 slots, and 7 + 3 * 11 = 40 of them are
        ' used when every class has 4 sub-layers.
        ReDim temp_Programm(max_Kl * (max_SS + 7) + 50) 'Ausgabedimension max. Klasse und max. Subschichtein ermittelt
        'Programmausgabe initialisieren
        '------------------------------
        temp_Programm(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Programm(2) = "Generierung des Konstruktionsaufbaus einschließlich Subschichten" & vbNewLine
        temp_Programm(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Programm(4) = "Dimensionierung RDO-P :" + temp_Prog_RDO_RSO_Name + vbNewLine
        temp_Programm(5) = "Anzahl Klassen: " + CStr(max_Kl) & vbNewLine
        temp_Programm(6) = "max. Anzahl Subschichten: " & temp_Prob_Gen_Aufbau(max_Kl, 0, 1) & vbNewLine
        temp_Programm(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' From here on, i_ges always points at the last filled slot and is incremented before each
        ' write, which keeps the file loop below in step with the buffer.
        i_ges = 7
        '=========================================================================================================================================================

        Dim temp_Text As String
        Dim temp_Pfadname As String
        Dim File_Nr_SDicke As Integer
        Dim temp_Zähl_Kl As Integer
        ' Declared as Object, so the loop bound and the array indexes below are resolved at run
        ' time from whatever numeric value the array holds.
        Dim j As Object
        Dim k As Integer

        'Ausgabe Diskretisierung Schichtdicken
        '-------------------------------------
        For temp_Zähl_Kl = 1 To max_Kl

            'Ausgabeeinschub für Kopfzeilen
            '------------------------------
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Klasse Nr.: " & CStr(temp_Zähl_Kl) & vbNewLine

            i_ges = i_ges + 1
            ' The value is concatenated as stored, so its text form follows the current culture's
            ' number format.
            temp_Programm(i_ges) = "Klassenwahrscheinlichkeit: " & temp_Prob_Gen_Aufbau(temp_Zähl_Kl, 0, 0) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Anzahl Subschichten: " & temp_Prob_Gen_Aufbau(temp_Zähl_Kl, 0, 1) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Kennung" & vbTab & "Dicke [mm]" & vbTab & "Gesamtdicke [mm]" & vbTab & "Querdehnzahl" & vbTab & "Verbund.-Faktor" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            '-------------------------------------------------------------
            'Ausgabeeinschub für Datenzeilen
            '-------------------------------

            For j = 1 To temp_Prob_Gen_Aufbau(temp_Zähl_Kl, 0, 1) 'Anzahl Datensätze-Subschichten = Dimension

                i_ges = i_ges + 1

                ' Column 1 starts the row without a leading tab; column 0 of a sub-layer row is
                ' never printed.
                temp_Text = temp_Prob_Gen_Aufbau(temp_Zähl_Kl, j, 1)

                'Schleife Ausgabe Tabelle
                'Nichtausgabe klassenspezifische Schichtdicke ist erforderlich
                '-------------------------------------------------------------
                For k = 2 To 6
                    ' The + joins temp_Text and the tab first, and & then appends the cell, so the
                    ' whole expression stays string concatenation whatever type the cell holds.
                    temp_Text = temp_Text + vbTab & temp_Prob_Gen_Aufbau(temp_Zähl_Kl, j, k)
                Next

                ' Column 7 closes the row, giving seven values for the seven header titles.
                ' Example: a sub-layer row with columns 1 to 7 prints as value1, tab, value2, and
                ' so on, then a line break.
                temp_Text = temp_Text + vbTab & temp_Prob_Gen_Aufbau(temp_Zähl_Kl, j, 7) & vbNewLine
                temp_Programm(i_ges) = temp_Text

            Next

            ' The closing separator is the seventh fixed line of a class, after the six header
            ' lines written above.
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Next
        '---------------------------------------------------------------


        'Speicherung der Matrix in einer Datei
        '=====================================================================================
        'Pfadnamen generieren
        '--------------------
        temp_Pfadname = Mod_0.Prog_Projekt_Pfad + "RDO-P\" + temp_Prog_RDO_RSO_Name + "\" + temp_Prog_RDO_RSO_Name + "_SDicke.DSK"

        'Freie Filenummer generieren für Programm
        '----------------------------------------
        File_Nr_SDicke = FreeFile()

        ' OpenMode.Output creates the file or replaces an existing one. Nothing here creates the
        ' RDO-P\name folder, so it must already exist.
        FileOpen(File_Nr_SDicke, temp_Pfadname, OpenMode.Output) 'Datei wurde angelegt, Programmausschrieb

        ' The class counter is reused here as a plain line index running over the filled buffer
        ' slots.
        For temp_Zähl_Kl = 1 To i_ges

            ' Print adds no line break of its own; the breaks come only from the vbNewLine already
            ' at the end of each buffer entry.
            Print(File_Nr_SDicke, temp_Programm(temp_Zähl_Kl))

        Next

        ' Releases the number taken from FreeFile so later calls can reuse it.
        FileClose(File_Nr_SDicke) 'Datei wurde geschlossen

        'Datenausgabe Programm und Datei beendet
        '=====================================================================================
    End Sub


    'Prozedur: RSO_Gen_MasterE_ASP_ausgeben()================================================================================
    Public Shared Sub RSO_Gen_MasterE_ASP_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Aufbau(,) As Object, ByVal temp_Prob_Gen_Mat_MasterE(,,) As Object)

        'Lokale Variablen Deklaration
        '----------------------------
        Dim i_ges As Integer 'Indexvariable

        Dim temp_Programm(1) As String

        ' The layer count sits in temp_Prog_Aufbau(0, 0). Each layer writes 18 lines and the
        ' header 5, so 20 per layer plus 50 is enough. Example: 3 layers gives 110 slots, of which
        ' 5 + 3 * 18 = 59 are used.
        ReDim temp_Programm(temp_Prog_Aufbau(0, 0) * 20 + 50) 'Ausgabedimension gesamtheit Subschichten+Abstände+Kopf
        'Programmausgabe initialisieren
        '------------------------------
        temp_Programm(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Programm(2) = "Generierung der Diskretisierungsdaten Masterkurve" & vbNewLine
        temp_Programm(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Programm(4) = "Dimensionierung RDO-P :" + temp_Prog_RDO_RSO_Name + vbNewLine
        temp_Programm(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' The header uses slots 1 to 5, and each layer block is appended after the last used slot.
        i_ges = 5
        '=========================================================================================================================================================

        Dim temp_Pfadname As String
        Dim temp_Text As String
        Dim File_Nr_Mat As Integer
        Dim i As Integer
        Dim j As Object
        Dim k As Integer

        ' Layer i addresses row i of temp_Prog_Aufbau (column 2 name, column 3 identifier) and the
        ' first index of the master-curve array, so both arrays must be ordered by the same layer
        ' numbers.
        For i = 1 To temp_Prog_Aufbau(0, 0)

            'Datenausgabe Kopfdaten der aktuellem Schicht
            '---------------------------------------------
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Schicht-Nr. " + CStr(i) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Materialbezeichung: " & temp_Prog_Aufbau(i, 2) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Materialkennung: " & temp_Prog_Aufbau(i, 3) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Mat.-Zuord." & vbTab & "Anzahl Klassen" & vbTab & "Anzahl Datenpunkte (VD)" & vbTab & "Prob_x_mittel" & vbTab & "Prob_summe_xi_x_dach" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            '----------------------------------------------------------------------------------------------

            'Datenausgabe Matnummer, Untermatnummer = ungleich 0 , Anzahl Klassen, Anzahl Datenwerte, Prob_x_mittel, Prob_summe_xi_q_dach
            '-----------------------------------------------------------------------------------------------------------------------------
            temp_Text = temp_Prob_Gen_Mat_MasterE(i, 0, 1)

            ' Row 0 of a layer holds columns 1 to 5 in the order of the five header titles; column
            ' 2 is the class count K that sizes the two tables below.
            For k = 2 To 4

                temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_MasterE(i, 0, k)

            Next k

            ' Column 5 closes the summary line, so exactly one data row follows the title row.
            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_MasterE(i, 0, 5) & vbNewLine
            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            'Datenausgabe der Klassenwahrscheinlichkeiten
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Klassenwahrscheinlichkeiten" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            ' The integer 1 is converted to the string "1", so the row reads 1 to K as column
            ' titles. Example: K = 4 gives 1, 2, 3, 4 separated by tabs.
            temp_Text = 1
            ' For K = 1 this loop is empty, and the final append below repeats the only label and
            ' value, so the row holds two entries.
            For j = 2 To temp_Prob_Gen_Mat_MasterE(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & j

            Next j
            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_MasterE(i, 0, 2) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text


            ' Row 1 holds the class probabilities in columns 1 to K, aligned under the labels of
            ' the previous line.
            temp_Text = temp_Prob_Gen_Mat_MasterE(i, 1, 1)
            For j = 2 To temp_Prob_Gen_Mat_MasterE(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_MasterE(i, 1, j)

            Next j


            ' The last column index is K itself, read again from row 0, so row 1 must have at
            ' least K + 1 columns.
            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_MasterE(i, 1, temp_Prob_Gen_Mat_MasterE(i, 0, 2)) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            'Datenausgabe Quantile der F-Verteilung
            '--------------------------------------
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Quantile der F-Verteilung" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            'Quantilausgabe F(k,N-1)
            '-----------------------
            temp_Text = 0
            ' The quantile table starts at column 0, so its titles run 0 to K, one more than the
            ' probability table. Example: K = 3 gives 0, 1, 2, 3.
            For j = 1 To temp_Prob_Gen_Mat_MasterE(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & j

            Next j


            ' K is appended last, matching the final value written on the quantile row.
            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_MasterE(i, 0, 2) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            'Ausgabezeile F-Quantile
            '-----------------------=
            temp_Text = temp_Prob_Gen_Mat_MasterE(i, 2, 0)
            ' Row 2 holds K + 1 quantiles in columns 0 to K, aligned under the labels 0 to K of
            ' the previous line.
            For j = 1 To temp_Prob_Gen_Mat_MasterE(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_MasterE(i, 2, j)

            Next j


            ' & is used here instead of +, with the same string result as in the other appends.
            temp_Text = temp_Text & vbTab & temp_Prob_Gen_Mat_MasterE(i, 2, temp_Prob_Gen_Mat_MasterE(i, 0, 2)) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        Next


        'Speicherung der Matrix in einer Datei
        '=====================================================================================
        'Pfadnamen generieren
        '--------------------
        temp_Pfadname = Mod_0.Prog_Projekt_Pfad + "RDO-P\" + temp_Prog_RDO_RSO_Name + "\" + temp_Prog_RDO_RSO_Name + "_Mat_MasterE.DSK"

        'Freie Filenummer generieren für Programm
        '----------------------------------------
        File_Nr_Mat = FreeFile()

        ' Replaces any earlier _Mat_MasterE.DSK of the same run; the target folder is not created
        ' here.
        FileOpen(File_Nr_Mat, temp_Pfadname, OpenMode.Output) 'Datei wurde angelegt, Programmausschrieb

        ' Only slots up to i_ges are written, so the unused spare slots never reach the file.
        For i = 1 To i_ges

            ' Each entry carries its own vbNewLine, so one Print call produces exactly one line in
            ' the file.
            Print(File_Nr_Mat, temp_Programm(i))

        Next

        ' Closing the file flushes the written text before the routine returns.
        FileClose(File_Nr_Mat) 'Datei wurde geschlossen

        'Datenausgabe Programm und Datei beendet
        '=====================================================================================
    End Sub

    'Prozedur: RSO_Gen_Erm_ASP_ausgeben()================================================================================
    Public Shared Sub RSO_Gen_Erm_ASP_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Aufbau(,) As Object, ByVal temp_Prob_Gen_Mat_Erm(,,) As Object)

        'Lokale Variablen Deklaration
        '----------------------------
        Dim i_ges As Integer 'Indexvariable

        Dim temp_Programm(1) As String

        ' Sized as in the master-curve routine: 18 lines per layer plus 5 header lines, with 20
        ' per layer and 50 spare reserved.
        ReDim temp_Programm(temp_Prog_Aufbau(0, 0) * 20 + 50) 'Ausgabedimension gesamtheit Subschichten+Abstände+Kopf
        'Programmausgabe initialisieren
        '------------------------------
        temp_Programm(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Programm(2) = "Generierung der Diskretisierungsdaten Ermüdungsfunktion" & vbNewLine
        temp_Programm(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Programm(4) = "Dimensionierung RDO-P :" + temp_Prog_RDO_RSO_Name + vbNewLine
        temp_Programm(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        i_ges = 5
        '=========================================================================================================================================================

        Dim temp_Pfadname As String
        Dim temp_Text As String
        Dim File_Nr_Mat As Integer
        Dim i As Integer
        Dim j As Object
        Dim k As Integer

        ' Layer i indexes both temp_Prog_Aufbau and the fatigue array, so both must use the same
        ' layer order and count.
        For i = 1 To temp_Prog_Aufbau(0, 0)

            'Datenausgabe Kopfdaten der aktuellem Schicht
            '---------------------------------------------
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Schicht-Nr. " + CStr(i) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Materialbezeichung: " & temp_Prog_Aufbau(i, 2) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Materialkennung: " & temp_Prog_Aufbau(i, 3) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Mat.-Zuord." & vbTab & "Anzahl Klassen" & vbTab & "Anzahl Datenpunkte (VD)" & vbTab & "Prob_x_mittel" & vbTab & "Prob_summe_xi_x_dach" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            '----------------------------------------------------------------------------------------------

            'Datenausgabe Matnummer, Untermatnummer = ungleich 0 , Anzahl Klassen, Anzahl Datenwerte, Prob_x_mittel, Prob_summe_xi_q_dach
            '-----------------------------------------------------------------------------------------------------------------------------
            temp_Text = temp_Prob_Gen_Mat_Erm(i, 0, 1)

            ' Columns 2 to 4 of row 0 follow column 1, and column 5 ends the line below, giving
            ' the same five fields as the master-curve summary.
            For k = 2 To 4

                temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_Erm(i, 0, k)

            Next k

            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_Erm(i, 0, 5) & vbNewLine
            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            'Datenausgabe der Klassenwahrscheinlichkeiten
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Klassenwahrscheinlichkeiten" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            ' Builds the titles 1 to K, with K taken from column 2 of row 0, exactly as for the
            ' master curve.
            temp_Text = 1
            For j = 2 To temp_Prob_Gen_Mat_Erm(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & j

            Next j
            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_Erm(i, 0, 2) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text


            ' Row 1 of the fatigue data holds one probability per class in columns 1 to K.
            temp_Text = temp_Prob_Gen_Mat_Erm(i, 1, 1)
            For j = 2 To temp_Prob_Gen_Mat_Erm(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_Erm(i, 1, j)

            Next j


            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_Erm(i, 1, temp_Prob_Gen_Mat_Erm(i, 0, 2)) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            'Datenausgabe Quantile der F-Verteilung
            '--------------------------------------
            i_ges = i_ges + 1
            temp_Programm(i_ges) = "Quantile der F-Verteilung" & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            'Quantilausgabe F(k,N-1)
            '-----------------------
            temp_Text = 0
            ' Quantile titles start after the leading 0, so the line lists 0 to K.
            For j = 1 To temp_Prob_Gen_Mat_Erm(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & j

            Next j


            temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_Erm(i, 0, 2) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            'Ausgabezeile F-Quantile
            '-----------------------=
            temp_Text = temp_Prob_Gen_Mat_Erm(i, 2, 0)
            ' Quantiles are read from row 2, columns 0 to K, matching the K + 1 titles above.
            For j = 1 To temp_Prob_Gen_Mat_Erm(i, 0, 2) - 1

                temp_Text = temp_Text + vbTab & temp_Prob_Gen_Mat_Erm(i, 2, j)

            Next j


            ' The value at column K closes the row; the array must reach that column for every
            ' layer.
            temp_Text = temp_Text & vbTab & temp_Prob_Gen_Mat_Erm(i, 2, temp_Prob_Gen_Mat_Erm(i, 0, 2)) & vbNewLine

            i_ges = i_ges + 1
            temp_Programm(i_ges) = temp_Text

            i_ges = i_ges + 1
            temp_Programm(i_ges) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        Next


        'Speicherung der Matrix in einer Datei
        '=====================================================================================
        'Pfadnamen generieren
        '--------------------
        temp_Pfadname = Mod_0.Prog_Projekt_Pfad + "RDO-P\" + temp_Prog_RDO_RSO_Name + "\" + temp_Prog_RDO_RSO_Name + "_Mat_Erm.DSK"

        'Freie Filenummer generieren für Programm
        '----------------------------------------
        File_Nr_Mat = FreeFile()

        ' Output mode replaces any earlier _Mat_Erm.DSK of this run.
        FileOpen(File_Nr_Mat, temp_Pfadname, OpenMode.Output) 'Datei wurde angelegt, Programmausschrieb

        ' Writes slots 1 to i_ges in order, so the file has the same line order as the buffer.
        For i = 1 To i_ges

            Print(File_Nr_Mat, temp_Programm(i))

        Next

        ' Frees the file number after the last Print so the file is complete on disk.
        FileClose(File_Nr_Mat) 'Datei wurde geschlossen

        'Datenausgabe Programm und Datei beendet
        '=====================================================================================
    End Sub


End Class
