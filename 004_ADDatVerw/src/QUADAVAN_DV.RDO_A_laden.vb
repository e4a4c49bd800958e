' Loads the tab-separated text files that a calculation run leaves in the project's RDO folder
' under the run's name, and hands their contents back through ByRef arrays. Each of the three
' routines builds its file path from AD_0.Mod_0.Prog_Projekt_Pfad, reads the file into a line
' array through AD_0.Func_2.OpenFileFI, and takes a row count from fixed columns of a header line.
' It then resizes the output array, stores that count at index zero and splits each data line
' field by field at tab characters. When a file cannot be opened, the output array is shrunk to a
' minimal shape with a count of 0 and the error code is returned to the caller.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' Fills temp_Prog_Daten_Ber from the _BE.BER file, and temp_Prog_Daten_Ber_HGT from the
    ''' _BE_HGT.BER file when temp_Prog_BerPunkte(0, 2) is 1; temp_Prog_BerPunkte(0, 0) gives the
    ''' number of points per group and sets the second dimension of both arrays.
    ''' </summary>
    Public Shared Sub RDO_A_Berechnung_laden(ByVal temp_Dat_Name As String, ByRef temp_Prog_Daten_Ber As Object(,,), ByRef temp_Prog_Daten_Ber_HGT As Object(,,), ByVal temp_Prog_BerPunkte As Object(,), ByRef temp_Prog_Para_BerOpt() As Object, ByRef temp_Error As Integer)

        Dim temp_FileArray(1) As String
        ' For a run named "X" this resolves to <project path>RDO\X\X_BE.BER.
        Dim temp_Pfad As String = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & "_BE.BER"
        Dim temp_Fi As Long

        Dim temp_Puffer As String
        Dim temp_Spaltenzaehler As Long
        Dim temp_i As Long
        Dim temp_j As Long
        Dim temp_k As Long
        Dim temp_1 As Long
        Dim temp_SpG_Anz As Long
        Dim temp_Pos_von As Long
        Dim temp_Pos_bis As Long

        temp_Error = 0
        ' OpenFileFI loads the file's lines into temp_FileArray and reports failure as a
        ' temp_Error above zero; every fixed line index used below assumes its line numbering.
        AD_0.Func_2.OpenFileFI(temp_Pfad, temp_Fi, temp_FileArray, temp_Error)
        If temp_Error > 0 Then
            ' On failure the caller still gets a valid array whose count cell (0, 0, 0) is 0, so a
            ' loop from 1 to that count does nothing.
            ReDim temp_Prog_Daten_Ber(1, 1, 20)
            temp_Prog_Daten_Ber(0, 0, 0) = 0
        Else

            temp_SpG_Anz = AD_0.Func_2.Str2Val(Mid(temp_FileArray(3), 12, 10))

            ' Index 0 in the first two dimensions is not filled by the loops; it is kept for the
            ' count in (0, 0, 0), so data sits at 1..groups, 1..points, 1..20.
            ReDim temp_Prog_Daten_Ber(temp_SpG_Anz, temp_Prog_BerPunkte(0, 0), 20)
            temp_Prog_Daten_Ber(0, 0, 0) = temp_SpG_Anz

            temp_Puffer = Mid(temp_FileArray(6), 4, 3)
            temp_Spaltenzaehler = 8
            For temp_i = 1 To temp_SpG_Anz
                For temp_j = 1 To temp_Prog_BerPunkte(0, 0)
                    temp_Spaltenzaehler = temp_Spaltenzaehler + 1
                    temp_Puffer = ""
                    temp_Pos_von = 1
                    ' Reads one character at a time until the tab is found; afterwards
                    ' temp_Pos_von points one past the tab, e.g. for "12.5<tab>..." the tab is at
                    ' 5 and temp_Pos_von ends at 6.
                    Do While temp_Puffer <> vbTab
                        temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                        temp_Pos_von = temp_Pos_von + 1
                    Loop
                    ' The first field runs from character 1 with length temp_Pos_von - 2, which
                    ' gives 4 characters ("12.5") in the example above.
                    temp_Prog_Daten_Ber(temp_i, temp_j, 1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), 1, temp_Pos_von - 2))
                    For temp_1 = 2 To 6
                        temp_Pos_bis = temp_Pos_von
                        temp_Puffer = ""
                        Do While temp_Puffer <> vbTab
                            temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                            temp_Pos_von = temp_Pos_von + 1
                        Loop
                        ' Each later field starts where the previous scan stopped (temp_Pos_bis)
                        ' and has length temp_Pos_von - temp_Pos_bis - 1, which leaves out its
                        ' closing tab.
                        temp_Prog_Daten_Ber(temp_i, temp_j, temp_1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
                    Next

                    '//////////////////////////////////////////////

                    temp_Pos_bis = temp_Pos_von
                    temp_Puffer = ""
                    Do While temp_Puffer <> vbTab
                        temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                        temp_Pos_von = temp_Pos_von + 1
                    Loop
                    ' Field 7 is stored as raw text without Str2Val, unlike the numeric fields
                    ' around it.
                    temp_Prog_Daten_Ber(temp_i, temp_j, 7) = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1)
                    For temp_1 = 8 To 19
                        temp_Pos_bis = temp_Pos_von
                        temp_Puffer = ""
                        Do While temp_Puffer <> vbTab
                            temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                            temp_Pos_von = temp_Pos_von + 1
                        Loop
                        temp_Prog_Daten_Ber(temp_i, temp_j, temp_1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
                    Next
                    ' Field 20 is whatever follows the 19th tab, up to 50 characters, so it needs
                    ' no closing tab.
                    temp_Prog_Daten_Ber(temp_i, temp_j, 20) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 50))
                Next
            Next
        End If

        '//////////////////////////////////////////////
        If temp_Prog_BerPunkte(0, 2) = 1 Then

            ' The second file is read whenever the flag is set, even if the first file failed.
            temp_Pfad = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & "_BE_HGT.BER"

            ' The status of the first file is kept and handed back once this second file has
            ' opened.
            Dim temp_Error_BE As Integer = temp_Error
            temp_Error = 0
            AD_0.Func_2.OpenFileFI(temp_Pfad, temp_Fi, temp_FileArray, temp_Error)
            If temp_Error > 0 Then
                ReDim temp_Prog_Daten_Ber_HGT(1, 1, 20)
                temp_Prog_Daten_Ber_HGT(0, 0, 0) = 0

                ' Leaving here returns the second file's error code; temp_Prog_Daten_Ber has
                ' already been filled from the first file.
                Exit Sub
            End If
            ' Restoring the first file's status means a failed _BE.BER is still reported even when
            ' _BE_HGT.BER loaded.
            temp_Error = temp_Error_BE

            temp_SpG_Anz = AD_0.Func_2.Str2Val(Mid(temp_FileArray(3), 12, 10))
            ' The HGT file has the same header and line layout as the first file, so it is sized
            ' and indexed the same way.
            ReDim temp_Prog_Daten_Ber_HGT(temp_SpG_Anz, temp_Prog_BerPunkte(0, 0), 20)
            temp_Prog_Daten_Ber_HGT(0, 0, 0) = temp_SpG_Anz

            temp_Puffer = Mid(temp_FileArray(6), 4, 3)
            temp_Spaltenzaehler = 8
            ' This parsing block repeats the one above line for line; a layout change has to be
            ' made in both.
            For temp_i = 1 To temp_SpG_Anz
                For temp_j = 1 To temp_Prog_BerPunkte(0, 0)
                    temp_Spaltenzaehler = temp_Spaltenzaehler + 1
                    temp_Puffer = ""
                    temp_Pos_von = 1
                    Do While temp_Puffer <> vbTab
                        temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                        temp_Pos_von = temp_Pos_von + 1
                    Loop
                    temp_Prog_Daten_Ber_HGT(temp_i, temp_j, 1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), 1, temp_Pos_von - 2))
                    For temp_1 = 2 To 6
                        temp_Pos_bis = temp_Pos_von
                        temp_Puffer = ""
                        Do While temp_Puffer <> vbTab
                            temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                            temp_Pos_von = temp_Pos_von + 1
                        Loop
                        temp_Prog_Daten_Ber_HGT(temp_i, temp_j, temp_1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
                    Next

                    '//////////////////////////////////////////////

                    temp_Pos_bis = temp_Pos_von
                    temp_Puffer = ""
                    Do While temp_Puffer <> vbTab
                        temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                        temp_Pos_von = temp_Pos_von + 1
                    Loop
                    temp_Prog_Daten_Ber_HGT(temp_i, temp_j, 7) = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1)
                    For temp_1 = 8 To 19
                        temp_Pos_bis = temp_Pos_von
                        temp_Puffer = ""
                        Do While temp_Puffer <> vbTab
                            temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                            temp_Pos_von = temp_Pos_von + 1
                        Loop
                        temp_Prog_Daten_Ber_HGT(temp_i, temp_j, temp_1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
                    Next
                    temp_Prog_Daten_Ber_HGT(temp_i, temp_j, 20) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 50))
                Next
            Next
        End If ' ende temp_Prog_BerPunkte(0, 2) = 1

    End Sub

    ''' <summary>
    ''' Reads one _DE_NP_&lt;n&gt;.BER file for each point n from 1 to temp_Prog_BerPunkte(0, 0)
    ''' into temp_Prog_RDO_Erg, using the point as the second index.
    ''' </summary>
    Public Shared Sub RDO_A_Ergebnis_laden(ByVal temp_Dat_Name As String, ByRef temp_Prog_RDO_Erg(,,) As Double, ByVal temp_Prog_BerPunkte(,) As Object, ByRef temp_Error As Integer)
        Dim temp_FileArray(1) As String
        Dim temp_Pfad As String
        Dim temp_Fi As Long

        Dim temp_Puffer As String
        Dim temp_Spaltenzaehler As Long

        Dim temp_Pos_von As Long
        Dim temp_Pos_bis As Long

        Dim temp_i As Long 'Speicherpunktlaeufer
        Dim temp_j As Integer 'NP_Laeufer
        Dim temp_k As Integer 'Speicherpunkt_Anz pro NP

        ' The first dimension is fixed at 100, so each point holds up to 100 rows, and the row
        ' count read from every file has to stay within that.
        ReDim temp_Prog_RDO_Erg(100, temp_Prog_BerPunkte(0, 0), 5)

        For temp_j = 1 To temp_Prog_BerPunkte(0, 0)
            ' The point number is appended as text, e.g. point 3 of run "X" gives X_DE_NP_3.BER.
            temp_Pfad = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & "_DE_NP_" & temp_j & ".BER"

            temp_Error = 0
            AD_0.Func_2.OpenFileFI(temp_Pfad, temp_Fi, temp_FileArray, temp_Error)
            If temp_Error > 0 Then
                ' A failure on any point throws away the points already read, because the whole
                ' array is reallocated to the minimal shape.
                ReDim temp_Prog_RDO_Erg(1, 1, 5)
                temp_Prog_RDO_Erg(0, 0, 0) = 0

                Exit Sub
            End If

            temp_k = AD_0.Func_2.Str2Val(Mid(temp_FileArray(7), 25, 3))
            temp_Prog_RDO_Erg(0, temp_j, 1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(8), 19, 20))
            temp_Prog_RDO_Erg(0, temp_j, 2) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(9), 26, 20))
            temp_Prog_RDO_Erg(0, temp_j, 3) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(10), 20, 20))
            ' This cell is overwritten for every point, so after the loop it holds the row count
            ' of the last file only.
            temp_Prog_RDO_Erg(0, 0, 0) = temp_k

            ' Data rows start at line index 14, one row per line.
            temp_Spaltenzaehler = 13
            For temp_i = 1 To temp_k
                temp_Spaltenzaehler = temp_Spaltenzaehler + 1
                temp_Puffer = ""
                temp_Pos_von = 1
                Do While temp_Puffer <> vbTab
                    temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                    temp_Pos_von = temp_Pos_von + 1
                Loop
                temp_Prog_RDO_Erg(temp_i, temp_j, 1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), 1, temp_Pos_von - 2))
                temp_Pos_bis = temp_Pos_von
                temp_Puffer = ""
                Do While temp_Puffer <> vbTab
                    temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                    temp_Pos_von = temp_Pos_von + 1
                Loop
                temp_Prog_RDO_Erg(temp_i, temp_j, 2) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
                temp_Pos_bis = temp_Pos_von
                temp_Puffer = ""
                Do While temp_Puffer <> vbTab
                    temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                    temp_Pos_von = temp_Pos_von + 1
                Loop
                temp_Prog_RDO_Erg(temp_i, temp_j, 3) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
                temp_Pos_bis = temp_Pos_von
                temp_Puffer = ""
                Do While temp_Puffer <> vbTab
                    temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                    temp_Pos_von = temp_Pos_von + 1
                Loop
                temp_Prog_RDO_Erg(temp_i, temp_j, 4) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
                ' Each row has four tab-terminated fields followed by a fifth, untagged field of
                ' up to 20 characters after the last tab.
                temp_Prog_RDO_Erg(temp_i, temp_j, 5) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 20))
            Next

        Next

    End Sub

    ''' <summary>
    ''' Reads the run's .SPG file into temp_Prog_SpG_Erg (one row per group, 8 columns) and returns
    ''' two single values from the header through temp_T_Grad and temp_TOF.
    ''' </summary>
    Public Shared Sub RDO_A_SpG_Erg_laden(ByVal temp_Dat_Name As String, ByRef temp_Prog_SpG_Erg(,) As Object, ByRef temp_T_Grad As Integer, ByRef temp_TOF As Double, ByRef temp_Error As Integer)

        Dim temp_FileArray(1) As String
        Dim temp_Pfad As String = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & ".SPG"
        Dim temp_Fi As Long

        Dim temp_Puffer As String
        Dim temp_Spaltenzaehler As Long
        Dim temp_i As Long
        Dim temp_Pos_von As Long
        Dim temp_Pos_bis As Long
        Dim temp_SpG_Anz As Long

        temp_Error = 0
        AD_0.Func_2.OpenFileFI(temp_Pfad, temp_Fi, temp_FileArray, temp_Error)
        ' On failure, temp_T_Grad and temp_TOF are not assigned and keep whatever the caller
        ' passed in.
        If temp_Error > 0 Then
            ReDim temp_Prog_SpG_Erg(1, 8)
            temp_Prog_SpG_Erg(0, 0) = 0
            Exit Sub
        End If

        temp_SpG_Anz = AD_0.Func_2.Str2Val(Mid(temp_FileArray(5), 14, 10))
        ReDim temp_Prog_SpG_Erg(temp_SpG_Anz, 8)
        temp_Prog_SpG_Erg(0, 0) = temp_SpG_Anz

        temp_T_Grad = AD_0.Func_2.Str2Val(Mid(temp_FileArray(3), 21, 10))
        temp_TOF = AD_0.Func_2.Str2Val(Mid(temp_FileArray(4), 11, 10))

        ' Group rows start at line index 9.
        temp_Spaltenzaehler = 8
        For temp_i = 1 To temp_SpG_Anz
            temp_Puffer = ""
            temp_Spaltenzaehler = temp_Spaltenzaehler + 1
            temp_Pos_von = 1
            Do While temp_Puffer <> vbTab
                temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                temp_Pos_von = temp_Pos_von + 1
            Loop

            temp_Prog_SpG_Erg(temp_i, 1) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), 1, temp_Pos_von - 2))
            temp_Pos_bis = temp_Pos_von
            temp_Puffer = ""
            Do While temp_Puffer <> vbTab
                temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                temp_Pos_von = temp_Pos_von + 1
            Loop
            ' Columns 2 and 3 are kept as raw text; the others go through Str2Val.
            temp_Prog_SpG_Erg(temp_i, 2) = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1)
            temp_Pos_bis = temp_Pos_von
            temp_Puffer = ""
            Do While temp_Puffer <> vbTab
                temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                temp_Pos_von = temp_Pos_von + 1
            Loop
            temp_Prog_SpG_Erg(temp_i, 3) = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1)
            temp_Pos_bis = temp_Pos_von
            temp_Puffer = ""
            Do While temp_Puffer <> vbTab
                temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                temp_Pos_von = temp_Pos_von + 1
            Loop
            temp_Prog_SpG_Erg(temp_i, 4) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis - 1))
            temp_Pos_bis = temp_Pos_von
            temp_Puffer = ""
            Do While temp_Puffer <> vbTab
                temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                temp_Pos_von = temp_Pos_von + 1
            Loop
            ' For columns 5 to 7 the slice length is temp_Pos_von - temp_Pos_bis without the minus
            ' one, so the text passed to Str2Val includes the closing tab.
            temp_Prog_SpG_Erg(temp_i, 5) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis))
            temp_Pos_bis = temp_Pos_von
            temp_Puffer = ""
            Do While temp_Puffer <> vbTab
                temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                temp_Pos_von = temp_Pos_von + 1
            Loop
            temp_Prog_SpG_Erg(temp_i, 6) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis))
            temp_Pos_bis = temp_Pos_von
            temp_Puffer = ""
            Do While temp_Puffer <> vbTab
                temp_Puffer = Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 1)
                temp_Pos_von = temp_Pos_von + 1
            Loop
            temp_Prog_SpG_Erg(temp_i, 7) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_bis, temp_Pos_von - temp_Pos_bis))
            ' Column 8 is the text after the seventh tab, up to 10 characters.
            temp_Prog_SpG_Erg(temp_i, 8) = AD_0.Func_2.Str2Val(Mid(temp_FileArray(temp_Spaltenzaehler), temp_Pos_von, 10))
        Next

    End Sub

End Class
