' Writes prescribed nodal displacements into twelve DAT/SET file pairs, one for each combination
' of iSpalte 1..3 and iRichtung 1..4, each opened through FOpen with its own code. For each pair,
' a qualifying node writes one line with three KnKLS values if at least one of its three
' components is flagged in KnInf. Nodes qualify by SKv, STp or SFt depending on iSpalte, or by the
' BKn block test when Typ = 3. For Typ = 3 with BSp = 0, the written values are then cleared in
' KnKLS and recorded in KnPar, so writing must precede clearing. merkl returns the record count of
' the first pair. DAT_VGD_FFD_speichern runs the same selection for the first pair only and
' derives per-component flags.
Imports System.IO
Imports AD_0
Imports MELSADEX

Module DAT_GEN_VGD

    '==================================================================================================================================
    'Speichern der Verschiebungsbedingungen in die DAT/SET-Files
    'BSp=0 ... Geometrie, BSp=1 ... Belastung
    '==================================================================================================================================
    Public Sub DAT_VGD_speichern(ByVal Typ As Integer, ByVal BSp As Integer, ByRef merkl As Integer)

        ' Aux_nsp counts the records of the current file pair and restarts at 0 for each of the
        ' twelve pairs; it serves both as record ID and as DAT line offset.
        Dim Aux_nsp As Integer
        Dim Aux_Msg(XMax) As Integer
        Dim iX As Integer
        Dim iErr As Integer
        Dim S As String = Nothing
        Dim S1 As String = Nothing
        Dim S2 As String = Nothing
        Dim S3 As String = Nothing
        Dim S4 As String = Nothing
        Dim S5 As String = Nothing
        Dim S6 As String = Nothing
        Dim S7(2) As String
        Dim ii As Integer
        Dim iZW As Integer

        ' All pairs reuse these arrays: slots 1 and 2 take the header, then one line follows per
        ' written node.
        Dim Aux_DAT(XMax) As String
        Dim Aux_IDX_DAT(XMax) As String

        Dim iNr As Integer
        Dim iColumn As Integer
        Dim iSpalte As Integer
        Dim iRichtung As Integer

        ' iSpalte is the outer loop and iRichtung the inner one, so the pair iSpalte = 1,
        ' iRichtung = 1 (code 11) is always processed first.
        For iSpalte = 1 To 3
            For iRichtung = 1 To 4

                iErr = 0
                S = ""
                S1 = ""
                S2 = ""

                ' Codes by iSpalte, in iRichtung order: 1 -> 11, 41, 42, 43; 2 -> 10, 51, 52, 53;
                ' 3 -> 28, 61, 62, 63. Exactly one of the twelve calls fires per pass.
                If iSpalte = 1 And iRichtung = 1 Then FOpen(DFile, 11, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 1 And iRichtung = 2 Then FOpen(DFile, 41, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 1 And iRichtung = 3 Then FOpen(DFile, 42, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 1 And iRichtung = 4 Then FOpen(DFile, 43, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)

                If iSpalte = 2 And iRichtung = 1 Then FOpen(DFile, 10, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 2 And iRichtung = 2 Then FOpen(DFile, 51, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 2 And iRichtung = 3 Then FOpen(DFile, 52, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 2 And iRichtung = 4 Then FOpen(DFile, 53, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)

                If iSpalte = 3 And iRichtung = 1 Then FOpen(DFile, 28, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 3 And iRichtung = 2 Then FOpen(DFile, 61, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 3 And iRichtung = 3 Then FOpen(DFile, 62, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)
                If iSpalte = 3 And iRichtung = 4 Then FOpen(DFile, 63, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)

                ' A reported error removes both files, but the pass continues and may write them
                ' again below.
                If iErr <> 0 Then
                    IO.File.Delete(DFile)
                    IO.File.Delete(SFile)
                End If

                ' The header must be stored here, before S1 and S2 are reused as value fields for
                ' the node lines.
                Aux_DAT(1) = S1
                Aux_DAT(2) = S2

                Aux_nsp = 0

                ' For Typ other than 3, the node test depends on iSpalte (SKv, STp or SFt); for
                ' Typ = 3 the same BKn block test applies to all three iSpalte values.
                For iX = 1 To XMax

                    'Randbedingungen auf die Punkte übertragen

                    If (Typ <> 3 And SKv(iX) > 0 And iSpalte = 1) Or
                       (Typ <> 3 And STp(iX) > 0 And iSpalte = 2) Or
                       (Typ <> 3 And SFt(iX) > 0 And iSpalte = 3) Or
                       (Typ = 3 And BKn(iX, 1) > 0 And BKn(iX, 2) = iBlock) Then

                        ' Only slots 1 and 2 of S7 are used; slot 2 holds first the DAT line and
                        ' later the line number for the index, after Aux_DAT has captured the
                        ' line.
                        ReDim S7(9)
                        '----------------------------------------------
                        'globale Nummerierung der Verschiebungsrechen
                        '----------------------------------------------
                        'z.B. 2.Belastungsschritt (BLT=2)
                        'Nr= 3*1+3    -> x-Richtung für 1.Spalte in BKn() enthalten
                        'Nr= 3*1+4    -> y-Richtung für 1.Spalte in BKn() enthalten
                        'Nr= 3*1+5    -> z-Richtung für 1.Spalte in BKn() enthalten

                        iNr = 3 * (iRichtung - 1)
                        'iNr für Spalte1 (iSpalte=1) ->  1,  2,  3
                        'iNr für Spalte2 (iSpalte=2) ->  4,  5,  6
                        'iNr für Spalte1 (iSpalte=3) ->  7,  8,  9
                        'iNr für Spalte1 (iSpalte=3) -> 10, 11, 12  (iX = 4)
                        iColumn = iSpalte + 2

                        '----------------------------------------------

                        '----------------------------------------------
                        'lokale Nummerierung der Zwangsverschiebungen
                        '----------------------------------------------
                        'z.B. KnKLS(iColumn, iNr, 4) -> Knoten-Zwangsverschiebung in x, y bzw. z-Richtung (1,2,3) für die iNr.Teilschnittgröße
                        'iColumn Spalte in KnKLS() enthalten (1 - 3)
                        'iNr ... siehe oben
                        '----------------------------------------------

                        If (KnInf(iX, 1 + iNr, iColumn - 1) Or KnInf(iX, 2 + iNr, iColumn - 1) Or KnInf(iX, 3 + iNr, iColumn - 1)) Then

                            ' Reaching this point means at least one of the three components is
                            ' flagged. Example: iSpalte = 2, iRichtung = 3 gives iNr = 6 and
                            ' iColumn = 4, so components 7, 8 and 9 are tested in KnInf(iX, ·, 3)
                            ' and read from KnKLS(4, iX, ·).
                            Aux_nsp = Aux_nsp + 1
                            iZW = iX

                            '------------------------------------------------------------------------------
                            'wenn iBlock >0 ist, entspricht iX = 1 im Block der Node=BKn(iX,1)
                            '------------------------------------------------------------------------------
                            If Typ = 3 Then iZW = BKn(iX, 1)
                            'bedingt durch die gleichzeitig generierten Steifigkeiten (MKS)

                            S1 = "             "
                            ' S1 to S6 default to 13 blanks, matching the 13-column value fields,
                            ' so an unflagged component leaves an empty field rather than a zero.
                            S2 = "             "
                            S3 = "             "
                            S4 = "             "
                            S5 = "             "
                            S6 = "             "

                            ' Flagged components are formatted with six decimals for the DAT line.
                            If KnInf(iX, 1 + iNr, iColumn - 1) Then S1 = Str2ValStr(KnKLS(iColumn, iX, 1 + iNr).ToString("f6"))
                            If KnInf(iX, 2 + iNr, iColumn - 1) Then S2 = Str2ValStr(KnKLS(iColumn, iX, 2 + iNr).ToString("f6"))
                            If KnInf(iX, 3 + iNr, iColumn - 1) Then S3 = Str2ValStr(KnKLS(iColumn, iX, 3 + iNr).ToString("f6"))

                            If KnInf(iX, 1 + iNr, iColumn - 1) Then S4 = Str2ValStr(KnKLS(iColumn, iX, 1 + iNr).ToString("f4"))
                            If KnInf(iX, 2 + iNr, iColumn - 1) Then S5 = Str2ValStr(KnKLS(iColumn, iX, 2 + iNr).ToString("f4"))
                            If KnInf(iX, 3 + iNr, iColumn - 1) Then S6 = Str2ValStr(KnKLS(iColumn, iX, 3 + iNr).ToString("f4"))

                            ' The DAT line for this node is built only when Pa(73) equals 1.
                            If Pa(73) = 1 Then
                                S7(2) = ""

                                For ii = 1 To 82
                                    S7(2) = S7(2) & " "
                                Next

                                ' Bars at 1, 9, 17, 25, 41, 57 and 73 frame the ID Aux_nsp (3-7),
                                ' the node number twice (11-15 and 19-23), and the x, y and z
                                ' values (27-39, 43-55 and 59-71).
                                S7(2) = str_replace(S7(2), 1, 1, "|")
                                S7(2) = str_replace(S7(2), 3, 7, Aux_nsp)          'ID
                                S7(2) = str_replace(S7(2), 9, 9, "|")
                                S7(2) = str_replace(S7(2), 11, 15, iZW)            'Node
                                S7(2) = str_replace(S7(2), 17, 17, "|")
                                S7(2) = str_replace(S7(2), 19, 23, iZW)            'Node
                                S7(2) = str_replace(S7(2), 25, 25, "|")
                                S7(2) = str_replace(S7(2), 27, 39, S1)             'x-Verschiebung
                                S7(2) = str_replace(S7(2), 41, 41, "|")
                                S7(2) = str_replace(S7(2), 43, 55, S2)             'y-Verschiebung
                                S7(2) = str_replace(S7(2), 57, 57, "|")
                                S7(2) = str_replace(S7(2), 59, 71, S3)             'z-Verschiebung
                                S7(2) = str_replace(S7(2), 73, 73, "|")
                                ' The line is cut to 80 columns and ends with vbCrLf because Print
                                ' writes no line break.
                                S7(2) = Mid(S7(2), 1, 80) & vbCrLf

                                Aux_DAT(Aux_nsp + 2) = S7(2)
                            End If


                            '------------------------------------------------------------------------------




                            If Pa(73) = 1 Then
                                S7(1) = Aux_nsp
                                S7(2) = Aux_nsp + 2

                                Aux_IDX_DAT(Aux_nsp) = "          "

                                Aux_IDX_DAT(Aux_nsp) = str_replace(Aux_IDX_DAT(Aux_nsp), 1, 5, S7(1))
                                Aux_IDX_DAT(Aux_nsp) = str_replace(Aux_IDX_DAT(Aux_nsp), 6, 10, S7(2))
                                Aux_IDX_DAT(Aux_nsp) = Aux_IDX_DAT(Aux_nsp) & vbCrLf
                            End If

                            '------------------------------------------------------------------------------
                            ' Aussteifungen speichern
                            '------------------------------------------------------------------------------
                            If Not (Pa(99) = 1 And iSpalte = 1 And iRichtung = 1) Then
                                ' The transfer is skipped for the first pair when Pa(99) equals 1.
                                ' Otherwise, for Typ = 3 and BSp = 0, this pair's three KnKLS
                                ' components are cleared only after they were formatted above, so
                                ' the current file still carries the values.
                                If Typ = 3 And BSp = 0 Then
                                    'Zwangsverschiebungen werden aus den Knoten gelöscht und auf die Aussteifungen übertragen
                                    KnKLS(iColumn, iX, 1 + iNr) = 0
                                    KnKLS(iColumn, iX, 2 + iNr) = 0
                                    KnKLS(iColumn, iX, 3 + iNr) = 0

                                    ' Each flagged component k adds iColumn - 1 (2, 3 or 4 for
                                    ' iSpalte 1, 2, 3) to KnPar(iX, k + 23); for example,
                                    ' component 5 with iSpalte = 2 adds 3 to KnPar(iX, 28).
                                    If KnInf(iX, 1 + iNr, iColumn - 1) Then KnPar(iX, 1 + iNr + 23) = KnPar(iX, 1 + iNr + 23) + (iColumn - 1)
                                    If KnInf(iX, 2 + iNr, iColumn - 1) Then KnPar(iX, 2 + iNr + 23) = KnPar(iX, 2 + iNr + 23) + (iColumn - 1)
                                    If KnInf(iX, 3 + iNr, iColumn - 1) Then KnPar(iX, 3 + iNr + 23) = KnPar(iX, 3 + iNr + 23) + (iColumn - 1)

                                End If
                            End If
                            '------------------------------------------------------------------------------


                        End If

                    End If

                Next

                ' With records, DFile gets the header plus Aux_nsp lines and SFile gets Aux_nsp
                ' index lines; with none, both are deleted if present. For the first pair, merkl
                ' then receives Aux_nsp, the record count of the code-11 file.
                If Aux_nsp > 0 Then
                    FileOpen(1, DFile, OpenMode.Output)

                    For iX = 1 To Aux_nsp + 2
                        Print(1, Aux_DAT(iX))
                    Next iX
                    FileClose(1)

                    FileOpen(1, SFile, OpenMode.Output)

                    For iX = 1 To Aux_nsp
                        Print(1, Aux_IDX_DAT(iX))

                    Next iX
                    FileClose(1)

                Else
                    If File.Exists(DFile) Then
                        IO.File.Delete(DFile)
                    End If

                    If File.Exists(SFile) Then
                        IO.File.Delete(SFile)
                    End If

                End If

                'merkt sich die laufende Nummer des letzten gespeicherten Elementes (Wirkungsrichtung z, 1.Spalte)
                If (iRichtung = 1) And (iSpalte = 1) Then merkl = Aux_nsp

            Next iRichtung

        Next iSpalte

    End Sub

    '==================================================================================================================================
    'Speichern der Verschiebungsbedingungen für den Ferndurchlaufdeich aus den Ergebnissen der Dauersickerlinie
    'BSp=0 ... Geometrie, BSp=1 ... Belastung
    'doppelte Verschiebungsbedingungen müssen jeweils gelöscht werden
    '==================================================================================================================================
    Public Sub DAT_VGD_FFD_speichern(ByVal Typ As Integer, ByVal BSp As Integer, ByRef merkl As Integer)

        Dim iX As Integer
        Dim iNr As Integer
        Dim Aux_nsp As Integer

        Dim i As Integer
        Dim iSpalte As Integer
        Dim iRichtung As Integer
        Dim iColumn As Integer

        Dim OHP As Boolean

        Dim Aux_bed(3) As Integer

        ' The method is fixed to the first pair, so iNr is 0, iColumn is 3, and components 1, 2
        ' and 3 are examined in KnInf(iX, ·, 2).
        iSpalte = 1
        iRichtung = 1

        Stop
        Stop

        OHP = (Pa(73) = 1)


        Aux_nsp = 0

        ' Uses the same node test and counting as DAT_VGD_speichern, but opens no file and writes
        ' nothing.
        For iX = 1 To XMax


            '*******************************************************************************
            'für überströmte Knoten
            If (Typ <> 3 And SKv(iX) > 0 And iSpalte = 1) Or
               (Typ <> 3 And STp(iX) > 0 And iSpalte = 2) Or
               (Typ <> 3 And SFt(iX) > 0 And iSpalte = 3) Or
               (Typ = 3 And BKn(iX, 1) > 0 And BKn(iX, 2) = iBlock) Then

                iNr = 3 * (iRichtung - 1)
                iColumn = iSpalte + 2


                If (KnInf(iX, 1 + iNr, iColumn - 1) Or KnInf(iX, 2 + iNr, iColumn - 1) Or KnInf(iX, 3 + iNr, iColumn - 1)) Then
                    Aux_nsp = Aux_nsp + 1
                    ' i takes the node number, or BKn(iX, 1) in the block case, as iZW does in the
                    ' writer.
                    i = iX

                    '------------------------------------------------------------------------------
                    'wenn iBlock >0 ist, entspricht iX = 1 im Block der Node=BKn(iX,1)
                    '------------------------------------------------------------------------------
                    If Typ = 3 Then i = BKn(iX, 1)
                    '------------------------------------------------------------------------------

                    '------------------------------------------------------------------------------
                    'wenn in z.B. x-Wirkungsrichtung eines Knotens ein Unter- und ein Überstrombedingung
                    'eingelesen wurden -> Aux_bed(1)=0
                    '------------------------------------------------------------------------------
                    Aux_bed(1) = 1
                    ' Each Aux_bed flag drops to 0 when its component is flagged and its KnKLS
                    ' value is below 1e-6 in magnitude; unflagged components keep 1.
                    If (KnInf(iX, 1 + iNr, iColumn - 1) AndAlso Math.Abs(KnKLS(iColumn, iX, 1 + iNr)) < 0.000001) Then Aux_bed(1) = 0
                    Aux_bed(2) = 1
                    If (KnInf(iX, 2 + iNr, iColumn - 1) AndAlso Math.Abs(KnKLS(iColumn, iX, 2 + iNr)) < 0.000001) Then Aux_bed(2) = 0
                    Aux_bed(3) = 1
                    If (KnInf(iX, 3 + iNr, iColumn - 1) AndAlso Math.Abs(KnKLS(iColumn, iX, 3 + iNr)) < 0.000001) Then Aux_bed(3) = 0
                    Stop

                    '------------------------------------------------------------------------------
                    ' Aussteifungen speichern
                    '------------------------------------------------------------------------------
                    If Typ = 3 And BSp = 0 Then
                        'Zwangsverschiebungen werden aus den Knoten gelöscht und auf die Aussteifungen übertragen
                        KnKLS(iColumn, iX, 1 + iNr) = 0
                        KnKLS(iColumn, iX, 2 + iNr) = 0
                        KnKLS(iColumn, iX, 3 + iNr) = 0

                        ' With iColumn = 3, each flagged component k adds 2 to KnPar(iX, k + 23);
                        ' unlike the writer, this transfer is not skipped when Pa(99) equals 1.
                        If KnInf(iX, 1 + iNr, iColumn - 1) Then KnPar(iX, 1 + iNr + 23) = KnPar(iX, 1 + iNr + 23) + (iColumn - 1)
                        If KnInf(iX, 2 + iNr, iColumn - 1) Then KnPar(iX, 2 + iNr + 23) = KnPar(iX, 2 + iNr + 23) + (iColumn - 1)
                        If KnInf(iX, 3 + iNr, iColumn - 1) Then KnPar(iX, 3 + iNr + 23) = KnPar(iX, 3 + iNr + 23) + (iColumn - 1)

                    End If
                    '------------------------------------------------------------------------------

                End If

            End If

        Next

        Stop


    End Sub

End Module
