' Reads and writes a material database stored as tab-separated text files under Prog_Projekt_Pfad
' & "Material\<set>\". Each set has a main .MDB file with four blocks (stiffness, fatigue, cold
' behaviour, cost), an optional .MDP probability file, and one optional _IMK.MAP parameter file
' per material. MDB_Auswahl_Erstellen scans the folders to list the sets. MDB_oeffnen parses a
' .MDB into four 2-D Object arrays and then calls MDB_Prob_einlesen for types 1, 3 and 4;
' MDB_speichern writes the same arrays back and then calls MDB_Prob_speichern. MDB_SPP_einlesen
' and MDB_SPP_speichern need the stiffness array loaded first, because they take the material
' count from its cell (0, 0) and the names from its column 1. Every array keeps header values in
' row 0 and one material per row from 1, and the readers find fields by fixed line numbers and
' character offsets that match the layout the writers produce.
Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_0.Func_2
Imports AD_Error

''' <summary>
''' All members are Shared and the class has no fields, so results travel only through the ByRef
''' arrays and the temp_Error codes.
''' </summary>
Public Class DALRODOR_DatV

    ''' <summary>
    ''' Lists the material sets: one row per .MDB file in the subfolders of Material, with column 1
    ''' the name without extension, column 2 the record count and column 3 the type. Row 0, column 0
    ''' holds the larger of the number of folders and the number of files found.
    ''' </summary>
    Public Shared Sub MDB_Auswahl_Erstellen(ByRef temp_MDB_Dat As Object(,), ByRef temp_Error As Integer)
        ' Für die Eingabe Ermüdung Studienabfrage 
        Dim MDB_Temp_Name As String
        Dim MDB_temp_Name_laenge As Integer
        Dim anz As Integer
        Dim MDB_temp_Feldnamen(1) As String

        Dim dir_MDB As String
        Dim Materialdat_Liste_gefunden As String()
        Dim FILE_NAME_MDB_Temp As String
        Dim Directory_Info_MDB As DirectoryInfo
        Dim FI As Long

        'Materialdatenliste auslesen und zählen 
        Materialdat_Liste_gefunden = System.IO.Directory.GetDirectories(Prog_Projekt_Pfad & "Material\")
        ' anz first holds the folder count; it is reset to 0 further down and reused as the
        ' running row index.
        anz = Materialdat_Liste_gefunden.Count ' Array Feldanzahl
        ' Rows are sized by the larger of folder count and .MDB file count.
        Dim anz_MDB As Integer = 0
        ' Counting the files first lets the array be sized once, e.g. 2 folders holding 2 and 3
        ' .MDB files give anz 2, anz_MDB 5 and ReDim(5, 3).
        For Each dir_MDB In Materialdat_Liste_gefunden
            anz_MDB = anz_MDB + New DirectoryInfo(dir_MDB).GetFiles("*.MDB").Length
        Next
        ' ReDim replaces whatever the caller passed in; when folders outnumber files, e.g. 3
        ' folders with a single file between them, rows 2 and 3 stay Nothing.
        ReDim temp_MDB_Dat(Math.Max(anz, anz_MDB), 3)
        temp_MDB_Dat(0, 0) = Math.Max(anz, anz_MDB)


        ' From here anz counts files and gives each file its 1-based row.
        anz = 0
        For Each dir_MDB In Materialdat_Liste_gefunden
            Directory_Info_MDB = New DirectoryInfo(dir_MDB)
            For Each FieInfo_File_MDB As FileInfo In Directory_Info_MDB.GetFiles("*.MDB")
                anz = anz + 1
                MDB_temp_Name_laenge = Len(FieInfo_File_MDB.Name)
                ' Cuts off the four characters of ".MDB": "Asphalt.MDB" has 11 characters, so
                ' Mid(1, 7) gives "Asphalt".
                MDB_Temp_Name = Mid(FieInfo_File_MDB.Name, 1, MDB_temp_Name_laenge - 4)

                temp_MDB_Dat(anz, 1) = MDB_Temp_Name

                'Kopfdaten einlesen und speichern 
                FILE_NAME_MDB_Temp = Prog_Projekt_Pfad & "Material\" & MDB_Temp_Name & "\" & MDB_Temp_Name & ".MDB"
                ' The path is rebuilt from the file name, so it names the file just found only
                ' when folder and file carry the same name; temp_Error is reset for each file, so
                ' after the loops it reflects the last file only.
                temp_Error = 0
                ' OpenFileFI fills MDB_temp_Feldnamen with the file's lines; indexes 3 and 4 below
                ' are the count and type lines that MDB_speichern writes as datSpeicher(3) and
                ' (4).
                OpenFileFI(FILE_NAME_MDB_Temp, FI, MDB_temp_Feldnamen, temp_Error)
                If temp_Error = 0 Then
                    ' "Anzahl Materialdaten :" is 22 characters, so the count starts at position
                    ' 23 and up to 10 characters are taken.
                    temp_MDB_Dat(anz, 2) = Str2Val(Mid(MDB_temp_Feldnamen(3), 23, 10))
                    ' "MDB-Typ :" is 9 characters, so the type is the two characters from position
                    ' 10; on a failed open, columns 2 and 3 stay empty but the name in column 1 is
                    ' kept.
                    temp_MDB_Dat(anz, 3) = Str2Val(Mid(MDB_temp_Feldnamen(4), 10, 2))
                End If

            Next
        Next

    End Sub

    Public Shared Sub MDB_oeffnen(ByVal temp_index As Integer, ByVal temp_MDB_Name As String, ByRef temp_MDB_Daten_Steif As Object(,), ByRef temp_MDB_Daten_Ermued As Object(,), ByRef temp_MDB_Daten_Kaelte As Object(,), ByRef temp_MDB_Daten_Kosten As Object(,), ByRef temp_MDB_Daten_prob As Object(,), ByRef temp_Error As Integer)
        Dim FI As Long
        Dim i As Integer
        Dim MDB_Daten As String
        Dim Laenge As Double
        Dim index_tab As Double
        Dim FILE_NAME_MDB As String
        Dim MDB_temp_Feldnamen(1) As String
        Dim Laenge_feld As Integer
        Dim i_L As Integer


        If temp_index = 1 Then
            FILE_NAME_MDB = Prog_Projekt_Pfad & "Material\" & temp_MDB_Name & "\" & temp_MDB_Name & ".MDB"
            temp_Error = 0
            OpenFileFI(FILE_NAME_MDB, FI, MDB_temp_Feldnamen, temp_Error)
            If temp_Error > 0 Then
                GoTo fertig   'Wenn ein fehler geöffnet wird
            End If
        End If

        If temp_index = 2 Then
            FILE_NAME_MDB = temp_MDB_Name & ".MDB"
            temp_Error = 0
            OpenFileFI(FILE_NAME_MDB, FI, MDB_temp_Feldnamen, temp_Error)
            If temp_Error > 0 Then
                GoTo fertig   'Wenn ein fehler geöffnet wird
            End If
        End If

        'Datensatzanzahl bestimmen STEIFIGKEIT
        MDB_Daten = MDB_temp_Feldnamen(3)

        Dim MDB_Daten_Anzahl As Integer
        ' Same offset rule as in MDB_Auswahl_Erstellen; CInt throws if that text is not a number,
        ' and this method has no On Error handler, so such an exception reaches the caller.
        MDB_Daten_Anzahl = CInt(Mid$(MDB_Daten, 23, 10))
        ' ReDim replaces the caller's array; row 0 carries count and type, and rows 1 to n hold
        ' one material each.
        ReDim temp_MDB_Daten_Steif(MDB_Daten_Anzahl, 8)
        temp_MDB_Daten_Steif(0, 0) = MDB_Daten_Anzahl

        'Bestimmung des Materialtyps 
        MDB_Daten = MDB_temp_Feldnamen(4)
        ' Kept as the raw text from the type line; the later comparisons with 1, 3 and 4 convert
        ' it when they run.
        temp_MDB_Daten_Steif(0, 1) = Mid$(MDB_Daten, 10, 2)


        Laenge = 9 ' Startzeile
        For i = 1 To MDB_Daten_Anzahl
            MDB_Daten = ""
            Laenge = Laenge + 1
            index_tab = 1
            ' Scans one character at a time, and when the loop stops index_tab points one past the
            ' tab; for "Kies<TAB>K1<TAB>..." the tab is at 5, index_tab ends at 6, and Mid(1, 6 -
            ' 2) gives "Kies".
            Do Until (MDB_Daten = vbTab)
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
                ' Only this first scan is bounded: the jump fires once index_tab reaches 1000, so
                ' the first tab must lie within the first 998 characters of the row.
                If index_tab = 1000 Then ' kennung 1000 Zeichen 
                    GoTo fehler_auftreten
                End If
            Loop
            temp_MDB_Daten_Steif(i, 1) = Mid$(MDB_temp_Feldnamen(Laenge), 1, index_tab - 2)
            ' Laenge_feld marks where the next field starts, one past the tab just found.
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung der Materialtyps 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            ' Text fields drop their tab with length index_tab - Laenge_feld - 1; "K1" starting at
            ' 6 with its tab at 8 leaves index_tab at 9, and Mid(6, 9 - 6 - 1) gives "K1".
            temp_MDB_Daten_Steif(i, 2) = Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1)
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung des E_min 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            ' Numeric fields take index_tab - Laenge_feld characters, which includes the closing
            ' tab, and leave the conversion to Str2Val.
            temp_MDB_Daten_Steif(i, 3) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung des E_max 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Steif(i, 4) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung des b3 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Steif(i, 5) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung des b4
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Steif(i, 6) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung des TR
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            ' Column 7 is the last field that ends in a tab; column 8 follows without one and is
            ' read as up to 10 characters from index_tab.
            temp_MDB_Daten_Steif(i, 7) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))

            'Bestimmung des m
            temp_MDB_Daten_Steif(i, 8) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 10))


        Next i


        'Bereich Ermüdung
        '-----------------------------------------------------------
        Laenge = Laenge + 5
        ReDim temp_MDB_Daten_Ermued(MDB_Daten_Anzahl, 4)
        temp_MDB_Daten_Ermued(0, 0) = MDB_Daten_Anzahl

        ' Fatigue rows hold the name and code as text, column 3 as a number ending in a tab, and
        ' column 4 as the rest of the line, up to 15 characters.
        For i = 1 To MDB_Daten_Anzahl
            MDB_Daten = ""
            Laenge = Laenge + 1
            index_tab = 1
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Ermued(i, 1) = Mid$(MDB_temp_Feldnamen(Laenge), 1, index_tab - 2)
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung der Materialtyps 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Ermued(i, 2) = Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1)
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung der Steifigkeit 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Ermued(i, 3) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))

            'Bestimmung Querdehnzahl 
            temp_MDB_Daten_Ermued(i, 4) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 15))
        Next i

        '-----------------------------------------------------------
        'Bereich Kälte
        Laenge = Laenge + 5
        ReDim temp_MDB_Daten_Kaelte(MDB_Daten_Anzahl, 7)
        temp_MDB_Daten_Kaelte(0, 0) = MDB_Daten_Anzahl


        ' Cold rows hold the name and code as text, columns 3 to 6 as numbers ending in tabs, and
        ' column 7 as the rest of the line, up to 15 characters.
        For i = 1 To MDB_Daten_Anzahl
            MDB_Daten = ""
            Laenge = Laenge + 1
            index_tab = 1
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kaelte(i, 1) = Mid$(MDB_temp_Feldnamen(Laenge), 1, index_tab - 2)
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung der Materialtyps 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kaelte(i, 2) = Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1)
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung der Dehnung 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kaelte(i, 3) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kaelte(i, 4) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kaelte(i, 5) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kaelte(i, 6) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))

            temp_MDB_Daten_Kaelte(i, 7) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 15))

        Next i

        '-----------------------------------------------------------
        'Bereich Kosten
        Laenge = Laenge + 5
        ReDim temp_MDB_Daten_Kosten(MDB_Daten_Anzahl, 5)
        temp_MDB_Daten_Kosten(0, 0) = MDB_Daten_Anzahl


        ' Cost rows hold the name and code as text, columns 3 and 4 as numbers ending in tabs, and
        ' column 5 as the rest of the line, up to 15 characters.
        For i = 1 To MDB_Daten_Anzahl
            MDB_Daten = ""
            Laenge = Laenge + 1
            i_L = Len(MDB_temp_Feldnamen(Laenge))
            index_tab = 1
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kosten(i, 1) = Mid$(MDB_temp_Feldnamen(Laenge), 1, index_tab - 2)
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung der Materialtyps 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kosten(i, 2) = Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1)
            Laenge_feld = index_tab
            MDB_Daten = ""

            'Bestimmung der Dehnung 
            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kosten(i, 3) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))
            Laenge_feld = index_tab
            MDB_Daten = ""

            Do Until MDB_Daten = vbTab
                MDB_Daten = Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 1)
                index_tab = index_tab + 1
            Loop
            temp_MDB_Daten_Kosten(i, 4) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld))

            temp_MDB_Daten_Kosten(i, 5) = Str2Val(Mid$(MDB_temp_Feldnamen(Laenge), index_tab, 15))

        Next i

        '-----------------------------------------------------------
        'Einlesen der MDP Daten 
        'Bereich Probabilistik 
        If temp_MDB_Daten_Steif(0, 1) = 3 Then
            ' Types 3, 1 and 4 all go to MDB_Prob_einlesen, which picks one of the two .MDP
            ' layouts from the same type cell; any other type, e.g. 2, leaves temp_MDB_Daten_prob
            ' as the caller passed it. The call also overwrites temp_Error.
            MDB_Prob_einlesen(temp_index, temp_MDB_Name, temp_MDB_Daten_Steif, temp_MDB_Daten_prob, temp_Error)
        End If
        If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then
            MDB_Prob_einlesen(temp_index, temp_MDB_Name, temp_MDB_Daten_Steif, temp_MDB_Daten_prob, temp_Error)
        End If

        ' Keeps a successful read from falling into the error labels below.
        Exit Sub


fehler_auftreten:

        ' Code 4 marks a stiffness row whose first tab was not found in time; control then falls
        ' through to fertig, and the arrays keep whatever was filled up to that row.
        temp_Error = 4
        E_MDB.E_MDB_Error(203, Prog_SPN_index)

fertig:
    End Sub

    Public Shared Sub MDB_Prob_einlesen(ByVal temp_index As Integer, ByVal temp_MDB_Name As String, ByVal temp_MDB_Daten_Steif As Object(,), ByRef temp_MDB_Daten_prob As Object(,), ByRef temp_Error As Integer)
        Dim i As Integer
        Dim MDB_Daten As String
        Dim Laenge As Double
        Dim index_tab As Double
        Dim FILE_NAME_MDB As String
        Dim MDP_temp_Feldnamen(1) As String
        Dim Laenge_feld As Integer
        Dim j As Integer

        '-----------------------------------------
        On Error GoTo fehler_auftreten
        '-----------------------------------------
        If temp_index = 1 Then
            FILE_NAME_MDB = Prog_Projekt_Pfad & "Material\" & temp_MDB_Name & "\" & temp_MDB_Name & ".MDP"
            temp_Error = 0
            ' Laenge doubles as OpenFileFI's second argument; the value it receives is not used,
            ' because each layout resets Laenge to 9 before reading.
            OpenFileFI(FILE_NAME_MDB, Laenge, MDP_temp_Feldnamen, temp_Error)
            If temp_Error > 0 Then
                Exit Sub   'Wenn ein fehler geöffnet wird
            End If
        End If
        If temp_index = 2 Then
            FILE_NAME_MDB = temp_MDB_Name & ".MDP"
            temp_Error = 0
            OpenFileFI(FILE_NAME_MDB, Laenge, MDP_temp_Feldnamen, temp_Error)
            If temp_Error > 0 Then
                Exit Sub   'Wenn ein fehler geöffnet wird
            End If
        End If

        'Datensatzanzahl bestimmen STEIFIGKEIT
        MDB_Daten = MDP_temp_Feldnamen(3)

        Dim MDB_Daten_Anzahl As Integer
        MDB_Daten_Anzahl = CInt(Mid$(MDB_Daten, 23, 10))
        ReDim temp_MDB_Daten_prob(MDB_Daten_Anzahl, 8)
        temp_MDB_Daten_prob(0, 0) = MDB_Daten_Anzahl

        'Bereich Probabilistik 
        If temp_MDB_Daten_Steif(0, 1) = 3 Then
            Laenge = 9
            For i = 1 To MDB_Daten_Anzahl
                MDB_Daten = ""
                Laenge = Laenge + 1
                index_tab = 1
                Do Until MDB_Daten = vbTab
                    MDB_Daten = Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 1)
                    index_tab = index_tab + 1
                Loop
                temp_MDB_Daten_prob(i, 1) = Str2Val(Mid$(MDP_temp_Feldnamen(Laenge), 1, index_tab - 2))
                Laenge_feld = index_tab
                MDB_Daten = ""
                ' Columns 2 to 7 each end in a tab and are cut without it; column 8 is the rest of
                ' the line, up to 20 characters.
                For j = 2 To 7
                    Do Until MDB_Daten = vbTab
                        MDB_Daten = Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 1)
                        index_tab = index_tab + 1
                    Loop
                    temp_MDB_Daten_prob(i, j) = Str2Val(Mid$(MDP_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1))
                    Laenge_feld = index_tab
                    MDB_Daten = ""
                Next j
                temp_MDB_Daten_prob(i, 8) = Str2Val(Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 20))
            Next i
        End If

        'Bereich Probabilistik - Messwertzuordnung 
        If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then
            ' Types 1 and 4: name, stiffness index, measurement file, fatigue index and
            ' measurement file, matching the column header MDB_Prob_speichern writes; columns 1, 3
            ' and 5 stay text.
            Laenge = 9
            For i = 1 To MDB_Daten_Anzahl
                MDB_Daten = ""
                Laenge = Laenge + 1
                index_tab = 1
                Do Until MDB_Daten = vbTab
                    MDB_Daten = Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 1)
                    index_tab = index_tab + 1
                Loop
                temp_MDB_Daten_prob(i, 1) = Mid$(MDP_temp_Feldnamen(Laenge), 1, index_tab - 2)
                Laenge_feld = index_tab
                ' Daten für A 
                MDB_Daten = ""
                Do Until MDB_Daten = vbTab
                    MDB_Daten = Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 1)
                    index_tab = index_tab + 1
                Loop
                temp_MDB_Daten_prob(i, 2) = Str2Val(Mid$(MDP_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1))
                Laenge_feld = index_tab
                ' Daten für b 
                MDB_Daten = ""
                Do Until MDB_Daten = vbTab
                    MDB_Daten = Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 1)
                    index_tab = index_tab + 1
                Loop
                temp_MDB_Daten_prob(i, 3) = Mid$(MDP_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1)
                Laenge_feld = index_tab
                ' Daten für Mittelwert
                MDB_Daten = ""
                Do Until MDB_Daten = vbTab
                    MDB_Daten = Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 1)
                    index_tab = index_tab + 1
                Loop
                temp_MDB_Daten_prob(i, 4) = Str2Val(Mid$(MDP_temp_Feldnamen(Laenge), Laenge_feld, index_tab - Laenge_feld - 1))

                ' Column 5 is the rest of the line, up to 50 characters, and columns 6 to 8 stay
                ' empty in this layout.
                temp_MDB_Daten_prob(i, 5) = Mid$(MDP_temp_Feldnamen(Laenge), index_tab, 50)
            Next i
        End If

        Exit Sub

fehler_auftreten:

        ' Any runtime error after On Error lands here, e.g. CInt failing on a non-numeric count;
        ' temp_MDB_Daten_prob may then be partly filled.
        temp_Error = 4
        E_MDB.E_MDB_Error(203, Prog_SPN_index)
        '-----------------------------------------
    End Sub


    ''' <summary>
    ''' Writes the four arrays as the .MDB of set temp_MDB_Name and creates Material\&lt;name&gt;\
    ''' if needed, then writes the .MDP. The layout is what MDB_oeffnen parses: nine header lines, n
    ''' stiffness rows, then three blocks each made of five lines plus n rows. temp_MDB_Typ changes
    ''' only the stiffness column header; the rows are written the same way for every type.
    ''' </summary>
    Public Shared Sub MDB_speichern(ByVal temp_MDB_Name As String, ByVal temp_MDB_Typ As Integer, ByVal temp_MDB_Daten_Anzahl As Integer, ByVal temp_MDB_Daten_Steif As Object(,), ByVal temp_MDB_Daten_Ermued As Object(,), ByVal temp_MDB_Daten_Kaelte As Object(,), ByVal temp_MDB_Daten_Kosten As Object(,), ByVal temp_MDB_Daten_prob As Object(,))
        Dim i As Integer
        Dim j As Integer
        Dim temp_Speichername As String
        Dim temp_Datenfile As Integer

        Dim MDB_Datensatz As String
        Dim datSpeicher(1) As String
        Dim Laenge_index As Integer

        'Bereich Steifigkeit
        '-----------------------------------------------------------
        Laenge_index = 24 + 4 * temp_MDB_Daten_Anzahl
        ReDim datSpeicher(Laenge_index)
        ' Each element ends in vbNewLine because Print, used below, adds no line break of its own.
        datSpeicher(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(2) = "Materialdatenbank :" & temp_MDB_Name & vbNewLine
        ' These labels fix the reader offsets: "Anzahl Materialdaten :" is 22 characters and
        ' "MDB-Typ :" is 9.
        datSpeicher(3) = "Anzahl Materialdaten :" & CStr(temp_MDB_Daten_Anzahl) & vbNewLine
        datSpeicher(4) = "MDB-Typ :" & CStr(temp_MDB_Typ) & vbNewLine
        datSpeicher(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(6) = "Steifigkeit" & vbNewLine
        datSpeicher(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        If temp_MDB_Typ = 1 Then
            datSpeicher(8) = "Materialname" & vbTab _
                & "Kennung" & vbTab _
                & "E_min" & vbTab _
                & "E_max" & vbTab _
                & "b3" & vbTab _
                & "b4" & vbTab _
                & "TR" & vbTab _
                & "m" & vbNewLine
        End If
        If temp_MDB_Typ = 2 Or temp_MDB_Typ = 3 Then
            datSpeicher(8) = "Materialname" & vbTab _
                & "Kennung" & vbTab _
                & "a1" & vbTab _
                & "a2" & vbTab _
                & "a3" & vbTab _
                & "a4" & vbTab _
                & "a5" & vbTab _
                & "a6" & vbNewLine
        End If

        If temp_MDB_Typ = 4 Then
            datSpeicher(8) = "Materialname" & vbTab _
                & "Kennung" & vbTab _
                & "E_min" & vbTab _
                & "E_max" & vbTab _
                & "A1" & vbTab _
                & "A2" & vbTab _
                & "B" & vbTab _
                & "Tr" & vbNewLine
        End If

        datSpeicher(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        Laenge_index = 9
        For i = 1 To temp_MDB_Daten_Anzahl

            MDB_Datensatz = ""
            MDB_Datensatz = temp_MDB_Daten_Steif(i, 1)
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Steif(i, 2)
            ' Columns 3 to 8 pass through Val, so text that does not start with a number is
            ' written as 0; name and code are written unchanged.
            MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_Steif(i, 3))
            MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_Steif(i, 4))
            MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_Steif(i, 5))
            MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_Steif(i, 6))
            MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_Steif(i, 7))
            MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_Steif(i, 8)) & vbNewLine

            Laenge_index = Laenge_index + 1
            datSpeicher(Laenge_index) = MDB_Datensatz
        Next
        datSpeicher(Laenge_index + 1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(Laenge_index + 2) = "Ermüdung" & vbNewLine
        datSpeicher(Laenge_index + 3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(Laenge_index + 4) = "Materialname" & vbTab _
            & "Kennung" & vbTab _
            & "b1" & vbTab _
            & "b2" & vbNewLine

        datSpeicher(Laenge_index + 5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' These five lines are the ones MDB_oeffnen skips with Laenge + 5 before reading the next
        ' block.
        Laenge_index = Laenge_index + 5
        For i = 1 To temp_MDB_Daten_Anzahl

            MDB_Datensatz = ""
            MDB_Datensatz = temp_MDB_Daten_Ermued(i, 1)
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Ermued(i, 2)
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Ermued(i, 3)
            ' Fatigue columns 3 and 4 are written as stored, without Val.
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Ermued(i, 4) & vbNewLine


            Laenge_index = Laenge_index + 1
            datSpeicher(Laenge_index) = MDB_Datensatz
        Next

        '-----------------------------------------------------------
        'Bereich Kälte

        datSpeicher(Laenge_index + 1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(Laenge_index + 2) = "Kälteverhalten" & vbNewLine
        datSpeicher(Laenge_index + 3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(Laenge_index + 4) = "Materialname" & vbTab _
            & "Kennung" & vbTab _
            & "b1" & vbTab _
            & "b2" & vbTab _
            & "b3" & vbTab _
            & "b4" & vbTab _
            & "b5" & vbNewLine

        datSpeicher(Laenge_index + 5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Laenge_index = Laenge_index + 5
        For i = 1 To temp_MDB_Daten_Anzahl

            MDB_Datensatz = ""
            MDB_Datensatz = temp_MDB_Daten_Kaelte(i, 1)
            ' j = 1 to 5 writes columns 2 to 6, and column 7 follows, giving the seven columns
            ' named in the header.
            For j = 1 To 5
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Kaelte(i, j + 1)
            Next j
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Kaelte(i, 7) & vbNewLine

            Laenge_index = Laenge_index + 1
            datSpeicher(Laenge_index) = MDB_Datensatz
        Next

        '-----------------------------------------------------------
        'Bereich Kosten
        datSpeicher(Laenge_index + 1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(Laenge_index + 2) = "Kostenparameter" & vbNewLine
        datSpeicher(Laenge_index + 3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        datSpeicher(Laenge_index + 4) = "Materialname" & vbTab _
            & "Kennung" & vbTab _
            & "Raumdichte" & vbTab _
            & "Kosten" & vbTab _
            & "Mindesteinbaudicke" & vbNewLine

        datSpeicher(Laenge_index + 5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Laenge_index = Laenge_index + 5
        For i = 1 To temp_MDB_Daten_Anzahl

            MDB_Datensatz = ""
            MDB_Datensatz = temp_MDB_Daten_Kosten(i, 1)
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Kosten(i, 2)
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Kosten(i, 3)
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Kosten(i, 4)
            MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_Kosten(i, 5) & vbNewLine

            Laenge_index = Laenge_index + 1
            datSpeicher(Laenge_index) = MDB_Datensatz
        Next


        '-----------------------------------------------------------
        'Schreiben der Steifigkeitsdaten
        temp_Speichername = Prog_Projekt_Pfad & "Material\" & temp_MDB_Name & "\"
        ' MDB_Prob_speichern, called at the end, does not create the folder itself.
        If Not Directory.Exists(temp_Speichername) Then
            Directory.CreateDirectory(temp_Speichername)
        End If


        temp_Datenfile = FreeFile()
        ' OpenMode.Output creates the file or empties an existing one, so every save rewrites the
        ' whole set.
        FileOpen(temp_Datenfile, temp_Speichername & temp_MDB_Name & ".MDB", OpenMode.Output)

        ' At this point Laenge_index equals 24 + 4n, the last filled line.
        For i = 1 To Laenge_index
            Print(temp_Datenfile, datSpeicher(i))
        Next
        FileClose(temp_Datenfile)


        'Bereich Probabilistik - Messwertübergabe
        If MDB_Daten_Steif(0, 1) = 3 Then
            ' The condition reads MDB_Daten_Steif, a different name from the temp_MDB_Daten_Steif
            ' parameter, so it uses that array's type cell; MDB_Prob_speichern then picks its
            ' layout from temp_MDB_Typ.
            MDB_Prob_speichern(temp_MDB_Name, temp_MDB_Typ, temp_MDB_Daten_Anzahl, temp_MDB_Daten_prob)
        End If
        If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then ' Probarbilistik unter Umständen über Liste 
            MDB_Prob_speichern(temp_MDB_Name, temp_MDB_Typ, temp_MDB_Daten_Anzahl, temp_MDB_Daten_prob)
        End If
    End Sub

    Public Shared Sub MDB_Prob_speichern(ByVal temp_MDB_Name As String, ByVal temp_MDB_Typ As Integer, ByVal temp_MDB_Daten_Anzahl As Integer, ByVal temp_MDB_Daten_prob As Object(,))
        Dim i As Integer
        Dim Laenge_index As Integer
        Dim Laenge_index_startzeile As Integer

        Dim MDB_Datensatz As String
        Dim datSpeicher(1) As String
        '-----------------------------------------------------------
        'Bereich Steifigkeit
        If temp_MDB_Typ = 3 Then
            Laenge_index_startzeile = 10
            ' The bound is 10 + n while the last row lands on 9 + n, so one slot stays unused.
            Laenge_index = Laenge_index_startzeile + temp_MDB_Daten_Anzahl
            ReDim datSpeicher(Laenge_index)
            datSpeicher(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            datSpeicher(2) = "Materialdatenbank :" & temp_MDB_Name & vbNewLine
            datSpeicher(3) = "Anzahl Materialdaten :" & CStr(temp_MDB_Daten_Anzahl) & vbNewLine
            datSpeicher(4) = "MDB-Typ :" & CStr(temp_MDB_Typ) & vbNewLine
            datSpeicher(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            datSpeicher(6) = "Probabilistik - Parameter" & vbNewLine
            datSpeicher(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            datSpeicher(8) = "n" & vbTab _
                & "sig_R_Dach" & vbTab _
                & "x_Strich" & vbTab _
                & "summe_xi_x_Strich" & vbTab _
                & "n" & vbTab _
                & "sig_R_Dach" & vbTab _
                & "x_Strich" & vbTab _
                & "summe_xi_x_Strich" & vbNewLine
            datSpeicher(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            Laenge_index = 9

            For i = 1 To temp_MDB_Daten_Anzahl

                MDB_Datensatz = ""
                MDB_Datensatz = temp_MDB_Daten_prob(i, 1)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_prob(i, 2)
                ' Columns 3 to 8 go through Val as in the .MDB stiffness rows; columns 1 and 2 are
                ' written as stored.
                MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_prob(i, 3))
                MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_prob(i, 4))
                MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_prob(i, 5))
                MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_prob(i, 6))
                MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_prob(i, 7))
                MDB_Datensatz = MDB_Datensatz & vbTab & Val(temp_MDB_Daten_prob(i, 8)) & vbNewLine

                Laenge_index = Laenge_index + 1
                datSpeicher(Laenge_index) = MDB_Datensatz
            Next i

        End If

        '-----------------------------------------------------------
        'Bereich Steifigkeit
        If temp_MDB_Typ = 1 Or temp_MDB_Typ = 4 Then
            ' Probarbilistik - MDP _Datei
            Laenge_index_startzeile = 10
            Laenge_index = Laenge_index_startzeile + temp_MDB_Daten_Anzahl
            ReDim datSpeicher(Laenge_index)
            datSpeicher(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            datSpeicher(2) = "Materialdatenbank :" & temp_MDB_Name & vbNewLine
            datSpeicher(3) = "Anzahl Materialdaten :" & CStr(temp_MDB_Daten_Anzahl) & vbNewLine
            datSpeicher(4) = "MDB-Typ :" & CStr(temp_MDB_Typ) & vbNewLine
            datSpeicher(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            datSpeicher(6) = "Probabilistik - zuordnung Messwertdatei" & vbNewLine
            datSpeicher(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            datSpeicher(8) = "Materialname" & vbTab _
                & "Index für Steifigkeitsdaten" & vbTab _
                & "Messwertdatei" & vbTab _
                & "Index für Ermüdungssdaten" & vbTab _
                & "Messwertdatei" & vbNewLine
            datSpeicher(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            Laenge_index = 9
            For i = 1 To temp_MDB_Daten_Anzahl
                ' No Val in this layout, so the measurement file names in columns 3 and 5 are
                ' written as text.
                MDB_Datensatz = temp_MDB_Daten_prob(i, 1)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_prob(i, 2)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_prob(i, 3)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_prob(i, 4)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_prob(i, 5) & vbNewLine
                Laenge_index = Laenge_index + 1
                datSpeicher(Laenge_index) = MDB_Datensatz
            Next
        End If

        '-----------------------------------------------------------
        'Schreiben der Probabilistikdaten
        Dim temp_Datenfile As Integer
        Dim temp_Speichername As String

        ' The folder is expected to exist already, because MDB_speichern creates it before calling
        ' here.
        temp_Speichername = Prog_Projekt_Pfad & "\Material\" & temp_MDB_Name & "\"
        temp_Datenfile = FreeFile()
        ' Output mode empties any earlier .MDP of this set.
        FileOpen(temp_Datenfile, temp_Speichername & temp_MDB_Name & ".MDP", OpenMode.Output)


        For i = 1 To Laenge_index
            Print(temp_Datenfile, datSpeicher(i))
        Next
        FileClose(temp_Datenfile)

    End Sub

    '----------------------------------------------------------------------------------
    'Dateistrukturen und Einlesen der SPP-Daten Materialdatenbank 
    '----------------------------------------------------------------------------------
    Public Shared Sub MDB_SPP_speichern(ByVal temp_MDB_name As String, ByVal temp_MDB_Daten_Steif As Object(,), ByVal temp_MDB_Daten_SPP As Object(,))
        ' For each of the n materials counted in temp_MDB_Daten_Steif(0, 0), column 3 of
        ' temp_MDB_Daten_SPP decides: 1 writes Material\<set>\<material>_IMK.MAP with the values
        ' of columns 4 to 7, and any other value deletes that file if it exists. Rows of both
        ' arrays must belong to the same materials, because the name comes from one array and the
        ' values from the other.
        Dim MDB_SPP_Anzahl As Integer
        Dim datSpeicher(9) As String
        Dim i As Integer
        Dim j As Integer

        Dim temp_Speichername As String
        Dim temp_Datenfile As Integer
        Dim MDB_Datensatz As String
        Dim MDB_Datenname As String

        ' With a count of 0 the loop does not run, so nothing is written or deleted.
        MDB_SPP_Anzahl = CInt(temp_MDB_Daten_Steif(0, 0))
        For i = 1 To MDB_SPP_Anzahl
            MDB_Datenname = temp_MDB_Daten_Steif(i, 1)

            If temp_MDB_Daten_SPP(i, 3) = 1 Then

                ' The nine lines are rebuilt for each material; index 0 is unused.
                ReDim datSpeicher(9) ' Datensatzdimension
                datSpeicher(1) = "###################################################################################" & vbNewLine
                datSpeicher(2) = "Materialbezeichnung: " & MDB_Datenname & vbNewLine
                ' "MDB-Typ :" is 9 characters, so the flag lands at position 10, where
                ' MDB_SPP_einlesen reads it back.
                datSpeicher(3) = "MDB-Typ :" & temp_MDB_Daten_SPP(i, 3) & vbNewLine
                datSpeicher(4) = "###################################################################################" & vbNewLine
                datSpeicher(5) = "Parameter" & vbNewLine
                datSpeicher(6) = "A" & vbTab & "a2" & vbTab & "B" & vbTab & "b2" & vbNewLine
                datSpeicher(7) = "###################################################################################" & vbNewLine
                MDB_Datensatz = ""
                MDB_Datensatz = temp_MDB_Daten_SPP(i, 4)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_SPP(i, 5)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_SPP(i, 6)
                MDB_Datensatz = MDB_Datensatz & vbTab & temp_MDB_Daten_SPP(i, 7) & vbNewLine
                datSpeicher(8) = MDB_Datensatz
                datSpeicher(9) = "###################################################################################" & vbNewLine

                ' The file name comes from the material name, so two materials with the same name
                ' share one file.
                temp_Speichername = Prog_Projekt_Pfad & "Material\" & temp_MDB_name & "\" & MDB_Datenname & "_IMK.MAP"
                temp_Datenfile = FreeFile()
                FileOpen(temp_Datenfile, temp_Speichername, OpenMode.Output)

                For j = 1 To 9
                    Print(temp_Datenfile, datSpeicher(j))
                Next
                FileClose(temp_Datenfile)

            Else
                ' Removing the file means the next MDB_SPP_einlesen finds none and gives this
                ' material the defaults again.
                temp_Speichername = Prog_Projekt_Pfad & "Material\" & temp_MDB_name & "\" & MDB_Datenname & "_IMK.MAP"
                If System.IO.File.Exists(temp_Speichername) Then
                    System.IO.File.Delete(temp_Speichername)
                End If

            End If


        Next i


    End Sub

    ''' <summary>
    ''' Builds temp_MDB_Daten_SPP (n, 8) from the stiffness array: columns 1 and 2 copy name and
    ''' code, and columns 3 to 7 come from the material's _IMK.MAP file or from defaults. A missing
    ''' or unreadable file gives 0, 0, 0, 1, 0 in columns 3 to 7, so column 3 is 0 and a following
    ''' MDB_SPP_speichern deletes rather than writes that file. Column 8 is never filled.
    ''' </summary>
    Public Shared Sub MDB_SPP_einlesen(ByVal temp_MDB_name As String, ByVal temp_MDB_Daten_Steif As Object(,), ByRef temp_MDB_Daten_SPP As Object(,))
        Dim MDB_SPP_Anzahl As Integer
        Dim temp_Speichername As String
        Dim MDB_Datenname As String
        Dim temp_Error As Integer
        Dim MDP_temp_Feldnamen(1) As String
        Dim datfile As Integer
        Dim i As Integer
        Dim stelle As String
        Dim Laenge_wort As Integer
        Dim Laenge_text As Integer
        Dim ij As Integer


        MDB_SPP_Anzahl = CInt(temp_MDB_Daten_Steif(0, 0))
        ReDim temp_MDB_Daten_SPP(MDB_SPP_Anzahl, 8)
        temp_MDB_Daten_SPP(0, 0) = MDB_SPP_Anzahl

        For i = 1 To MDB_SPP_Anzahl
            MDB_Datenname = temp_MDB_Daten_Steif(i, 1)
            temp_MDB_Daten_SPP(i, 1) = temp_MDB_Daten_Steif(i, 1)
            temp_MDB_Daten_SPP(i, 2) = temp_MDB_Daten_Steif(i, 2)

            temp_Speichername = Prog_Projekt_Pfad & "Material\" & temp_MDB_name & "\" & MDB_Datenname & "_IMK.MAP"
            If System.IO.File.Exists(temp_Speichername) Then
                temp_Error = 0
                ' datfile is first OpenFileFI's second argument and is then reused as the line
                ' index 8 of the value row.
                OpenFileFI(temp_Speichername, datfile, MDP_temp_Feldnamen, temp_Error)
                If temp_Error > 0 Then ' beseitigen 
                    temp_MDB_Daten_SPP(i, 3) = 0
                    temp_MDB_Daten_SPP(i, 4) = 0
                    temp_MDB_Daten_SPP(i, 5) = 0
                    temp_MDB_Daten_SPP(i, 6) = 1
                    temp_MDB_Daten_SPP(i, 7) = 0
                Else

                'Für Bereich Steifigkeit oder Typ IMK
                temp_MDB_Daten_SPP(i, 3) = CInt(Mid$(MDP_temp_Feldnamen(3), 10, 1)) ' Typ IMK einlesen 

                stelle = "" 'Daten einlesen
                datfile = 8
                Laenge_wort = 1
                Do Until stelle = vbTab
                    stelle = Mid$(MDP_temp_Feldnamen(datfile), Laenge_wort, 1)
                    Laenge_wort = Laenge_wort + 1
                Loop
                temp_MDB_Daten_SPP(i, 4) = Str2Val(Mid$(MDP_temp_Feldnamen(datfile), 1, Laenge_wort - 2))
                ' Each pass cuts the next field without its tab: from 5 the tab at 8 gives
                ' Laenge_wort 9 and Mid(5, 3) = "1.2", then Mid(9, 1) = "3"; column 7 is the rest
                ' from 11, "4", up to 50 characters.
                For ij = 1 To 2
                    Laenge_text = Laenge_wort
                    stelle = ""
                    Do Until stelle = vbTab
                        stelle = Mid$(MDP_temp_Feldnamen(datfile), Laenge_wort, 1)
                        Laenge_wort = Laenge_wort + 1
                    Loop
                    temp_MDB_Daten_SPP(i, 4 + ij) = Str2Val(Mid$(MDP_temp_Feldnamen(datfile), Laenge_text, Laenge_wort - Laenge_text - 1))
                Next
                temp_MDB_Daten_SPP(i, 7) = Str2Val(Mid$(MDP_temp_Feldnamen(datfile), Laenge_wort, 50))
                End If

            Else
                ' Without a file the material gets the same defaults as after a failed open.
                temp_MDB_Daten_SPP(i, 3) = 0
                temp_MDB_Daten_SPP(i, 4) = 0
                temp_MDB_Daten_SPP(i, 5) = 0
                temp_MDB_Daten_SPP(i, 6) = 1
                temp_MDB_Daten_SPP(i, 7) = 0
            End If

        Next i
    End Sub


End Class
