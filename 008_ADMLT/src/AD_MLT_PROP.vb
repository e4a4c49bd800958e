' Runs a layered-structure calculation for every combination of discretised layer variants and
' generated structure variant, and collects the results per combination. AD_MLT_prob decodes each
' combination index into one variant number per layer and builds a row table of ALK step ×
' MLT_TOF_zuord row. It then passes every combination to AD_MLT_KAufb_calc on a Parallel.For. That
' function copies the chosen structure variant, resolves the evaluation points and runs
' AD_MLT_prob_calc once per MLT_TOF_zuord row. AD_MLT_prob_10t_lin then moves those local results
' into the shared arrays, where each worker writes only under its own combination index.
Imports AD_1.Func_1
Imports AD_1.Func_4

Public Class AD_MLT_PROP
    ''' <summary>
    ''' Percentage of combinations finished by the parallel loop. Workers write it only on every
    ''' tenth completion, so it moves in steps and ends below 100 when the total is not a multiple
    ''' of 10.
    ''' </summary>
    Public Shared MLT_Prob_Progress As Integer
    ''' <summary>
    ''' Row 0 of the input tables holds counts: MLT_Aufbau(0,0) is the layer count and
    ''' MLT_TOF_zuord(0,0) the row count. MLT_ID and MLT_ID_KAufbau are always returned.
    ''' temp_Prob_Daten_Ber, _10t and _TuE are replaced only when no combination reported an error;
    ''' otherwise temp_Prob_Error receives a code.
    ''' </summary>
    Public Shared Sub AD_MLT_prob(ByVal MLT_Aufbau As Object(,), ByVal MLT_Para_KontaktSp As Object(), ByVal MLT_BerPunkte As Object(,), ByVal MLT_SModul_MDB As Double(),
                                  ByVal MLT_Para_BerOpt As Object(), ByVal MLT_MDB_Daten_Steif As Object(,),
                                  ByVal MLT_Para_ncT_TG As Double(,), ByVal MLT_Para_RDO09_TG As Double(), ByVal MLT_H_ALK As Object(,,),
                                  ByVal MLT_H_T_ncT As Object(,,), ByVal MLT_H_T_RDO As Object(,), ByVal MLT_TOF_zuord As Object(,),
                                  ByVal MLT_Prob_Mat_Diskr As Object(,), ByVal MLT_Prob_SDicke_Diskr As Object(,), ByVal MLT_Prob_Gen_Aufbau As Object(,,), ByVal MLT_Prob_Gen_Mat_MasterE As Object(,,),
                                  ByRef MLT_ID As Object(,), ByRef MLT_ID_KAufbau As Integer(,), ByRef temp_Prob_Daten_Ber_10t As Object(,,), ByRef temp_Prob_Daten_Ber As Object(,,),
                                  ByRef temp_Prob_Daten_Ber_Extra As Object(,,), ByRef temp_Prob_Daten_Ber_TuE As Object(,,,), ByRef temp_Prob_Error As Integer)
        Dim MLT_Prob_Daten_Ber As Object(,,) = New Object(1, 1, 1) {}
        Dim MLT_Prob_Daten_Ber_Extra As Object(,,) = New Object(1, 1, 1) {}
        Dim MLT_Prob_Daten_Ber_10t As Object(,,) = New Object(1, 1, 1) {}
        Dim MLT_Prob_Daten_Ber_TuE As Object(,,,) = New Object(1, 1, 1, 1) {}
        Dim MLT_Mat_Komb As Object(,)
        Dim MLT_Prob_SDicke_Imp As Integer
        Dim MLT_Prob_KAufbau_Anzahl As Integer
        'SpaltenIndizes der Def. der Aufbaukomb
        Dim max_MLT_KAufbau(CType(MLT_Aufbau(0, 0), Integer), 2) As Integer
        Dim MLT_ID_MLT2_Tiefe As Integer
        '***** Feststellen im Kombi-Array welche Spalten variierende Aufbauten, Materialien, Baustoffdicken, etc. abbilden
        If MLT_Prob_SDicke_Diskr(1, 2) = 0 Then
            MLT_Prob_SDicke_Imp = 1
        Else
            MLT_Prob_SDicke_Imp = MLT_Prob_SDicke_Diskr(1, 3)
        End If
        MLT_Prob_KAufbau_Anzahl = MLT_Prob_SDicke_Imp
        For z_MLT As Object = 1 To MLT_Aufbau(0, 0) - 1
            ' Only layers flagged 1 in column 3 vary, each with its column 4 count; all other
            ' layers count as one variant. Example: two flagged layers with 2 and 3 variants and 2
            ' structure variants give 2·3·2 = 12 combinations.
            If MLT_Prob_Mat_Diskr(z_MLT, 3) = 1 Then
                MLT_Prob_KAufbau_Anzahl *= MLT_Prob_Mat_Diskr(z_MLT, 4)
                max_MLT_KAufbau(z_MLT, 1) = MLT_Prob_Mat_Diskr(z_MLT, 4)
            Else
                max_MLT_KAufbau(z_MLT, 1) = 1
            End If
        Next
        max_MLT_KAufbau(CType(MLT_Aufbau(0, 0), Integer), 1) = MLT_Prob_SDicke_Imp
        ' Strides are built upwards from the last row, and each stride is the product of the
        ' counts of all rows below it. With counts 2, 3, 2 the first two rows get strides 6 and 2.
        For z_MLT As Object = MLT_Aufbau(0, 0) To 1 Step -1
            If z_MLT = MLT_Aufbau(0, 0) Then
                max_MLT_KAufbau(z_MLT, 2) = max_MLT_KAufbau(z_MLT, 1)
            ElseIf z_MLT = MLT_Aufbau(0, 0) - 1 Then
                max_MLT_KAufbau(z_MLT, 2) = max_MLT_KAufbau(z_MLT + 1, 1)
            Else
                max_MLT_KAufbau(z_MLT, 2) = max_MLT_KAufbau(z_MLT + 1, 1) * max_MLT_KAufbau(z_MLT + 1, 2)
            End If
        Next
        ReDim MLT_ID_KAufbau(MLT_Prob_KAufbau_Anzahl, CType(MLT_Aufbau(0, 0), Integer))
        Dim MLT_Prob_Aufbau_Anzahl_Index As Integer(,)
        Dim MLT_Prob_Matrix_anzahl As Long
        Dim Para_TuE_Anzahl_Ber As Long
        ReDim MLT_Prob_Aufbau_Anzahl_Index(MLT_Prob_KAufbau_Anzahl, CType(MLT_Aufbau(0, 0), Integer))
        ' Row 0 is a header: column 0 holds the combination total, and columns 1 and 2 later
        ' receive the row counts. Combination k therefore lives in row k.
        MLT_ID_KAufbau(0, 0) = MLT_Prob_KAufbau_Anzahl
        MLT_Prob_Aufbau_Anzahl_Index(0, 0) = MLT_Prob_KAufbau_Anzahl
        For z_MLTA As Integer = 1 To MLT_Prob_KAufbau_Anzahl
            For z_MLTB As Object = 1 To MLT_Aufbau(0, 0) - 1
                ' Mixed-radix decoding into a 1-based variant per layer; in VB, \ binds tighter
                ' than Mod. With strides 6, 2 and counts 2, 3, k = 8 gives (7\6) Mod 2 + 1 = 2 for
                ' layer 1 and (7\2) Mod 3 + 1 = 1 for layer 2.
                MLT_ID_KAufbau(z_MLTA, z_MLTB) = (z_MLTA - 1) \ max_MLT_KAufbau(z_MLTB, 2) Mod max_MLT_KAufbau(z_MLTB, 1) + 1
                MLT_Prob_Aufbau_Anzahl_Index(z_MLTA, z_MLTB) = (z_MLTA - 1) \ max_MLT_KAufbau(z_MLTB, 2) Mod max_MLT_KAufbau(z_MLTB, 1) + 1
            Next
            ' The last column needs no stride because it cycles fastest. With 2 structure
            ' variants, k = 8 gives 7 Mod 2 + 1 = 2.
            MLT_ID_KAufbau(z_MLTA, CType(MLT_Aufbau(0, 0), Integer)) = (z_MLTA - 1) Mod max_MLT_KAufbau(CType(MLT_Aufbau(0, 0), Integer), 1) + 1
            MLT_Prob_Aufbau_Anzahl_Index(z_MLTA, CType(MLT_Aufbau(0, 0), Integer)) = (z_MLTA - 1) Mod max_MLT_KAufbau(CType(MLT_Aufbau(0, 0), Integer), 1) + 1
        Next
        ReDim MLT_Mat_Komb(1, 1)
        ' Number of ALK steps, read from row 0 of the MLT_H_ALK block selected by
        ' MLT_Para_BerOpt(6).
        Dim ALK_Anzahl_MLT = CType(MLT_H_ALK(MLT_Para_BerOpt(6), 0, 1), Integer)
        ' Both modes size the tables alike: one row per ALK step and MLT_TOF_zuord row, plus the
        ' MLT_TOF_zuord row count on its own. Any other mode leaves both counts at 0.
        If MLT_Para_BerOpt(2) = 1 Then
            MLT_Prob_Matrix_anzahl = CType(MLT_TOF_zuord(0, 0) * ALK_Anzahl_MLT, Long)
            Para_TuE_Anzahl_Ber = CType(MLT_TOF_zuord(0, 0), Long)
        End If
        If MLT_Para_BerOpt(2) = 2 Then
            MLT_Prob_Matrix_anzahl = CType(MLT_TOF_zuord(0, 0) * ALK_Anzahl_MLT, Long)
            Para_TuE_Anzahl_Ber = CType(MLT_TOF_zuord(0, 0), Long)
        End If
        MLT_ID_KAufbau(0, 1) = MLT_Prob_Matrix_anzahl
        MLT_ID_KAufbau(0, 2) = Para_TuE_Anzahl_Ber
        MLT_Prob_Aufbau_Anzahl_Index(0, 1) = MLT_Prob_Matrix_anzahl
        MLT_Prob_Aufbau_Anzahl_Index(0, 2) = Para_TuE_Anzahl_Ber
        ' Row count of the generated structure whose index equals the structure variant count. It
        ' becomes the layer dimension of the TuE array.
        Dim MLT_Prob_S8Var_Anzahl As Integer = MLT_Prob_Gen_Aufbau(MLT_Prob_SDicke_Imp, 0, 1)
        ReDim MLT_Prob_Daten_Ber(MLT_Prob_KAufbau_Anzahl, CType(MLT_Prob_Matrix_anzahl, Integer), 1)
        MLT_Prob_Daten_Ber(0, 0, 0) = MLT_Prob_Matrix_anzahl
        MLT_Prob_Daten_Ber(0, 0, 1) = MLT_Prob_KAufbau_Anzahl
        ReDim MLT_Prob_Daten_Ber_10t(MLT_Prob_KAufbau_Anzahl, CType(Para_TuE_Anzahl_Ber, Integer), 20)
        ' TuE results exist only when MLT_Para_BerOpt(14) is 0, and the writers further down check
        ' the same flag.
        If MLT_Para_BerOpt(14) = 0 Then
            ReDim MLT_Prob_Daten_Ber_TuE(MLT_Prob_KAufbau_Anzahl, CType(Para_TuE_Anzahl_Ber, Integer), MLT_Prob_S8Var_Anzahl, 2)
            MLT_Prob_Daten_Ber_TuE(0, 0, 0, 0) = MLT_Prob_S8Var_Anzahl
            MLT_Prob_Daten_Ber_TuE(0, 0, 0, 1) = MLT_Prob_KAufbau_Anzahl
            MLT_Prob_Daten_Ber_TuE(0, 0, 0, 2) = Para_TuE_Anzahl_Ber
        End If
        MLT_ID_MLT2_Tiefe = 0
        ' Mode 1 keeps a fourth column with the MLT_TOF_zuord row index, which AD_MLT_prob_calc
        ' uses to find its row again.
        If MLT_Para_BerOpt(2) = 1 Then
            ReDim MLT_ID(MLT_Prob_Matrix_anzahl, 4)
            ReDim MLT_Mat_Komb(MLT_Prob_Matrix_anzahl, 4)
        End If
        If MLT_Para_BerOpt(2) = 2 Then
            ReDim MLT_ID(MLT_Prob_Matrix_anzahl, 3)
            ReDim MLT_Mat_Komb(MLT_Prob_Matrix_anzahl, 3)
        End If
        ' Rows are ALK-major: row (a−1)·n + d belongs to ALK step a and MLT_TOF_zuord row d, where
        ' n is the MLT_TOF_zuord row count. AD_MLT_prob_10t_lin walks the same order and reads the
        ' ALK step from column 1.
        For z_ALK As Integer = 1 To ALK_Anzahl_MLT
            If MLT_Para_BerOpt(2) = 1 Then
                For z_DD As Object = 1 To MLT_TOF_zuord(0, 0)
                    MLT_ID_MLT2_Tiefe += 1
                    MLT_ID(MLT_ID_MLT2_Tiefe, 1) = z_ALK
                    MLT_ID(MLT_ID_MLT2_Tiefe, 2) = MLT_TOF_zuord(z_DD, 1)
                    MLT_ID(MLT_ID_MLT2_Tiefe, 3) = MLT_TOF_zuord(z_DD, 3)
                    MLT_ID(MLT_ID_MLT2_Tiefe, 4) = z_DD
                    MLT_Mat_Komb(MLT_ID_MLT2_Tiefe, 1) = z_ALK
                    MLT_Mat_Komb(MLT_ID_MLT2_Tiefe, 2) = MLT_TOF_zuord(z_DD, 1)
                    MLT_Mat_Komb(MLT_ID_MLT2_Tiefe, 3) = MLT_TOF_zuord(z_DD, 3)
                    MLT_Mat_Komb(MLT_ID_MLT2_Tiefe, 4) = z_DD
                Next
            End If
            If MLT_Para_BerOpt(2) = 2 Then
                For z_DD As Object = 1 To MLT_TOF_zuord(0, 0)
                    MLT_ID_MLT2_Tiefe += 1
                    MLT_ID(MLT_ID_MLT2_Tiefe, 1) = z_ALK
                    MLT_ID(MLT_ID_MLT2_Tiefe, 2) = MLT_TOF_zuord(z_DD, 1)
                    ' Mode 2 takes column 2 of the MLT_TOF_zuord row where mode 1 takes column 3.
                    MLT_ID(MLT_ID_MLT2_Tiefe, 3) = MLT_TOF_zuord(z_DD, 2)
                    MLT_Mat_Komb(MLT_ID_MLT2_Tiefe, 1) = z_ALK
                    MLT_Mat_Komb(MLT_ID_MLT2_Tiefe, 2) = MLT_TOF_zuord(z_DD, 1)
                    MLT_Mat_Komb(MLT_ID_MLT2_Tiefe, 3) = MLT_TOF_zuord(z_DD, 2)
                Next
            End If
        Next
        MLT_ID(0, 0) = MLT_ID_MLT2_Tiefe
        Dim MLT_Prob_Fehler As Integer
        Dim MLT_Prob_Zaehler As Integer = 0
        ' The upper bound is exclusive, so combinations 1 to the total run in parallel. Workers
        ' receive MLT_Mat_Komb as their row table, which holds the same values as MLT_ID.
        Parallel.For(1, MLT_Prob_KAufbau_Anzahl + 1,
                     Sub(z_IDAufbMLT As Integer, loopState As System.Threading.Tasks.ParallelLoopState)
                         Dim temp_Fehler As Integer = AD_MLT_KAufb_calc(z_IDAufbMLT, MLT_Prob_Aufbau_Anzahl_Index, MLT_Aufbau, MLT_Para_KontaktSp, MLT_BerPunkte, MLT_SModul_MDB, MLT_Para_BerOpt,
                                                      MLT_MDB_Daten_Steif, MLT_Prob_Mat_Diskr, MLT_Prob_Gen_Mat_MasterE, MLT_Para_ncT_TG, MLT_Para_RDO09_TG, MLT_H_ALK, MLT_H_T_ncT, MLT_H_T_RDO, MLT_TOF_zuord, MLT_Mat_Komb,
                                                      MLT_Prob_Gen_Aufbau, MLT_Prob_Daten_Ber_TuE, MLT_Prob_Daten_Ber_10t, MLT_Prob_Daten_Ber, MLT_Prob_Daten_Ber_Extra)
                         ' A non-zero code from any worker is recorded; when several fail, the
                         ' last one written survives.
                         If temp_Fehler > 0 Then
                             MLT_Prob_Fehler = temp_Fehler
                         End If
                         ' Interlocked.Increment gives each finishing worker a distinct count, so
                         ' exactly one worker sees each multiple of 10. Example: the 30th of 120
                         ' sets the progress to 25.
                         Dim temp_Zaehler As Integer = System.Threading.Interlocked.Increment(MLT_Prob_Zaehler)
                         If temp_Zaehler Mod 10 = 0 Then
                             MLT_Prob_Progress = temp_Zaehler / MLT_Prob_KAufbau_Anzahl * 100
                         End If
                         ' Stop keeps the loop from starting further combinations; those already
                         ' running still finish.
                         If MLT_Prob_Fehler > 0 Then
                             z_IDAufbMLT = MLT_Prob_KAufbau_Anzahl + 1
                             loopState.Stop()
                         End If
                     End Sub)
        If MLT_Prob_Fehler > 0 Then
            temp_Prob_Error = MLT_Prob_Fehler
            Exit Sub
        End If
        temp_Prob_Daten_Ber = MLT_Prob_Daten_Ber
        temp_Prob_Daten_Ber_10t = MLT_Prob_Daten_Ber_10t
        temp_Prob_Daten_Ber_TuE = MLT_Prob_Daten_Ber_TuE
    End Sub

    ''' <summary>
    ''' Computes one combination, where temp_ID_KAufbau is its row in the decoded variant table. It
    ''' returns 1 at once if an evaluation point is rejected. Otherwise it returns the first
    ''' non-zero row code or 0, and the shared slices are filled in either case.
    ''' </summary>
    Public Shared Function AD_MLT_KAufb_calc(ByVal temp_ID_KAufbau As Integer, ByVal MLT_ID_KAufbau As Integer(,), ByVal MLT_Aufbau As Object(,), ByVal MLT_Para_KontaktSp As Object(), ByVal MLT_BerPunkte As Object(,), ByVal MLT_SModul_MDB As Double(),
                                             ByVal MLT_Para_BerOpt As Object(), ByVal MLT_MDB_Daten_Steif As Object(,), ByVal MLT_Prob_Mat_Diskr As Object(,), ByVal MLT_Prob_Gen_Mat_MasterE As Object(,,),
                                             ByVal MLT_Para_ncT_TG As Double(,), ByVal MLT_Para_RDO09_TG As Double(), ByVal MLT_H_ALK As Object(,,),
                                             ByVal MLT_H_T_ncT As Object(,,), ByVal MLT_H_T_RDO As Object(,), ByVal MLT_TOF_zuord As Object(,), ByVal MLT_ID As Object(,),
                                             ByVal MLT_Prob_Gen_Aufbau As Object(,,), ByRef MLT_Prob_Daten_Ber_TuE As Object(,,,), ByRef MLT_Prob_Daten_Ber_10t As Object(,,), ByRef MLT_Prob_Daten_Ber As Object(,,), ByRef MLT_Prob_Daten_Ber_Extra As Object(,,)) As Integer
        Dim temp_Prob_Error As Integer
        Dim temp_Prob_TofVar_Anzahl As Integer
        Dim temp_Prob_Aufbau As Object(,) = New Object(1, 1) {}
        Dim temp_ID_Aufbau As Integer
        Dim temp_DD_Anzahl As Integer
        Dim z_MLT_Aufbau As Integer
        Dim temp_Aufb_Kante_Thermo As Double
        Dim temp_Aufb_ID_kante As Integer
        Dim temp_Aufb_Kante_Mat As String
        Dim temp_Prob_Daten_Ber As Object(,,) = New Object(1, 1, 1) {}
        Dim temp_Prob_Daten_Ber_Extra As Object(,,) = New Object(1, 1, 1) {}
        Dim temp_Prob_Daten_Ber_TuE As Object(,,) = New Object(1, 1, 2) {}
        Dim MLT_Prob_Nachw_punkte As Object(,)

        temp_Prob_Error = 0

        ' The last column of the combination is the structure variant, which selects the generated
        ' structure copied here with its seven columns.
        temp_ID_Aufbau = MLT_ID_KAufbau(temp_ID_KAufbau, MLT_Aufbau(0, 0))
        temp_Prob_TofVar_Anzahl = MLT_Prob_Gen_Aufbau(temp_ID_Aufbau, 0, 1)
        ReDim temp_Prob_Aufbau(temp_Prob_TofVar_Anzahl, 7)
        temp_Prob_Aufbau(0, 0) = temp_Prob_TofVar_Anzahl
        For z_MLT_Aufbau = 1 To temp_Prob_TofVar_Anzahl
            For z_Aufbau_B As Integer = 1 To 7
                temp_Prob_Aufbau(z_MLT_Aufbau, z_Aufbau_B) = MLT_Prob_Gen_Aufbau(temp_ID_Aufbau, z_MLT_Aufbau, z_Aufbau_B)
            Next
        Next

        ' Same layout as MLT_BerPunkte, but column 1 indexes a row of the copied variant, and
        ' column 4 may hold that row's column 5 value.
        ReDim MLT_Prob_Nachw_punkte(MLT_BerPunkte(0, 0), 5)
        For z_Punkte As Object = 1 To MLT_BerPunkte(0, 0)
            ' In mode 0 the point names a layer of the base structure. Its material is then
            ' searched from the bottom layer upwards in the variant, so the deepest layer with
            ' that material wins and its column 5 becomes the point value. Without a match the
            ' base layer index and the point's own column 4 value are kept.
            If MLT_BerPunkte(0, 3) = 0 Then
                'Aufbau_Kante = 1, da spaltenweise Aufbaukant manipulierten
                temp_Aufb_ID_kante = MLT_BerPunkte(z_Punkte, 1)
                temp_Aufb_Kante_Mat = MLT_Aufbau(temp_Aufb_ID_kante, 2)
                ' Every point must carry "ASP" in column 5; any other entry fails the whole
                ' combination with code 1.
                If MLT_BerPunkte(z_Punkte, 5) = "ASP" Then
                    temp_Aufb_Kante_Thermo = MLT_BerPunkte(z_Punkte, 4)
                    For z_MLT_konv As Integer = temp_Prob_TofVar_Anzahl To 1 Step -1
                        If temp_Aufb_Kante_Mat = temp_Prob_Aufbau(z_MLT_konv, 2) Then
                            temp_Aufb_Kante_Thermo = temp_Prob_Aufbau(z_MLT_konv, 5)
                            temp_Aufb_ID_kante = z_MLT_konv
                            Exit For
                        End If
                    Next
                Else
                    temp_Prob_Error = 1
                    Return temp_Prob_Error
                End If
            End If
            ' In mode 1, column 1 already indexes the variant, so only the material is read there
            ' and the point's column 4 is kept.
            If MLT_BerPunkte(0, 3) = 1 Then
                'Aufbau_Kante = 1, da spaltenweise Aufbaukant manipulierten
                If MLT_BerPunkte(z_Punkte, 5) = "ASP" Then
                    temp_Aufb_ID_kante = MLT_BerPunkte(z_Punkte, 1)
                    temp_Aufb_Kante_Mat = temp_Prob_Aufbau(temp_Aufb_ID_kante, 2)
                    temp_Aufb_Kante_Thermo = MLT_BerPunkte(z_Punkte, 4)
                Else
                    temp_Prob_Error = 1
                    Return temp_Prob_Error
                End If
            End If
            MLT_Prob_Nachw_punkte(0, 0) = MLT_BerPunkte(0, 0)
            MLT_Prob_Nachw_punkte(0, 1) = MLT_BerPunkte(0, 1)
            MLT_Prob_Nachw_punkte(0, 2) = MLT_BerPunkte(0, 2)
            MLT_Prob_Nachw_punkte(0, 3) = MLT_BerPunkte(0, 3)
            MLT_Prob_Nachw_punkte(z_Punkte, 1) = temp_Aufb_ID_kante
            MLT_Prob_Nachw_punkte(z_Punkte, 2) = MLT_BerPunkte(z_Punkte, 2)
            MLT_Prob_Nachw_punkte(z_Punkte, 3) = MLT_BerPunkte(z_Punkte, 3)
            MLT_Prob_Nachw_punkte(z_Punkte, 4) = temp_Aufb_Kante_Thermo
            MLT_Prob_Nachw_punkte(z_Punkte, 5) = MLT_BerPunkte(z_Punkte, 5)
        Next

        ' One local row per MLT_TOF_zuord row, using the count AD_MLT_prob stored in header column
        ' 2.
        temp_DD_Anzahl = MLT_ID_KAufbau(0, 2)
        'Bestimmung der Temperaturverläufe für die einzelnen Tiefe-Partner-Kombinationen
        ReDim temp_Prob_Daten_Ber(temp_DD_Anzahl, MLT_BerPunkte(0, 0), 20)
        ReDim temp_Prob_Daten_Ber_Extra(temp_DD_Anzahl, MLT_BerPunkte(0, 0), 21)
        If MLT_Para_BerOpt(14) = 0 Then
            ReDim temp_Prob_Daten_Ber_TuE(temp_DD_Anzahl, temp_Prob_TofVar_Anzahl, 2)
            ' The header holds the layer count of the variant and the layer index resolved for the
            ' last evaluation point.
            temp_Prob_Daten_Ber_TuE(0, 0, 0) = temp_Prob_TofVar_Anzahl
            temp_Prob_Daten_Ber_TuE(0, 0, 1) = temp_Aufb_ID_kante
        End If


        ' Only the first n rows of the row table are calculated, and these are the rows of ALK
        ' step 1. The other steps are derived by scaling in AD_MLT_prob_10t_lin.
        For z_DD As Integer = 1 To temp_DD_Anzahl
            '*****alle Aufbauvariationen erstellen
            Dim temp_DD_Error As Integer = AD_MLT_prob_calc(temp_Prob_Aufbau, MLT_Para_KontaktSp, MLT_Prob_Nachw_punkte, MLT_SModul_MDB, MLT_Para_BerOpt,
                                         MLT_MDB_Daten_Steif, MLT_Prob_Mat_Diskr, MLT_Prob_Gen_Mat_MasterE, MLT_Aufbau, MLT_Para_ncT_TG, MLT_Para_RDO09_TG, MLT_H_ALK, MLT_H_T_ncT, MLT_H_T_RDO, MLT_TOF_zuord, MLT_ID,
                                         z_DD, MLT_ID_KAufbau, temp_ID_KAufbau, temp_Prob_Daten_Ber, temp_Prob_Daten_Ber_Extra, temp_Prob_Daten_Ber_TuE)
            ' The first failing row's code is kept, but the remaining rows are still calculated.
            If temp_DD_Error <> 0 And temp_Prob_Error = 0 Then
                temp_Prob_Error = temp_DD_Error
            End If
        Next
        'Bestimmung der Temperaturen in 10er Tiefen
        AD_MLT_prob_10t_lin(MLT_Prob_Nachw_punkte, MLT_Para_BerOpt, MLT_H_ALK, MLT_TOF_zuord, MLT_ID, temp_Prob_Daten_Ber, temp_Prob_Daten_Ber_Extra, temp_ID_KAufbau, temp_Prob_Daten_Ber_TuE, MLT_Prob_Daten_Ber_TuE, MLT_Prob_Daten_Ber_10t, MLT_Prob_Daten_Ber, MLT_Prob_Daten_Ber_Extra)
        Return temp_Prob_Error
    End Function


    ''' <summary>
    ''' Calculates one row of the row table for one variant. It derives a temperature per layer,
    ''' turns it into a stiffness and a second layer value, then runs AD_MLT_Main.AD_MLT_calc and
    ''' writes report row MLT_act_ID. MLT_Aufbau_Sub is the copied variant and temp_Aufbau the base
    ''' structure. Returns 230 or 231 for an invalid layer value, 1 if AD_MLT_calc fails, else 0; on
    ''' error the report row stays unwritten.
    ''' </summary>
    Public Shared Function AD_MLT_prob_calc(ByVal MLT_Aufbau_Sub As Object(,), ByVal MLT_Para_KontaktSp As Object(), ByVal MLT_BerPunkte As Object(,), ByVal MLT_SModul_MDB As Double(),
                                            ByVal MLT_Para_BerOpt As Object(), ByVal MLT_MDB_Daten_Steif As Object(,), ByVal MLT_Prob_Mat_Diskr As Object(,), ByVal MLT_Prob_Gen_Mat_MasterE As Object(,,), ByVal temp_Aufbau As Object(,),
                                            ByVal MLT_Para_ncT_TG As Double(,), ByVal MLT_Para_RDO09_TG As Double(), ByVal MLT_H_ALK As Object(,,),
                                            ByVal MLT_H_T_ncT As Object(,,), ByVal MLT_H_T_RDO As Object(,), ByVal MLT_TOF_zuord As Object(,), ByVal MLT_ID As Object(,), ByVal MLT_act_ID As Long, ByVal MLT_ID_KAufbau As Integer(,), ByVal temp_ID_KAufbau As Integer,
                                            ByRef temp_Ber_Erg As Object(,,), ByRef temp_Ber_Erg_Extra As Object(,,), ByRef temp_Daten_Ber_TuE As Object(,,)) As Integer
        Dim temp_Prob_Error As Integer = 0
        Dim MLT_Material As Double(,) = New Double(CType(MLT_Aufbau_Sub(0, 0), Integer), 5) {}
        Dim MaterialKorelation As Double(,) = New Double(1, 7) {}
        Dim MLT_Temp_Bepkt As Double(,,) = New Double(CType(MLT_BerPunkte(0, 0), Integer), 1, 15) {}
        Dim MLT_Unsicherheiten As Object(,) = New Object(CType(MLT_BerPunkte(0, 0), Integer), 21) {}
        Dim MLT_BerPunkt_Para As Double(,) = New Double(CType(MLT_BerPunkte(0, 0), Integer), 5) {}
        ' Point mode 2 asks AD_MLT_calc, through this flag, for the extra values in
        ' MLT_Unsicherheiten.
        If MLT_BerPunkte(0, 1) = 2 Then
            MLT_Unsicherheiten(0, 0) = 1
        Else
            MLT_Unsicherheiten(0, 0) = 0
        End If
        Dim z_MLT As Integer
        Dim MLT_Temp_x(CType(MLT_Aufbau_Sub(0, 0), Integer)) As Double
        Dim MLT_S_kr(CType(MLT_Aufbau_Sub(0, 0), Integer)) As Double
        Dim Durchmesser_MG As Double
        Dim MLT_Temp_Jahr_Effekt As Double = 0
        Dim MLT_DatenEnd As Integer
        Dim temp_End_MLT_A As Double
        Dim index_mat_id As Integer
        Dim temp_Prob_Para As Integer
        Dim id_MDB As Integer

        Dim MLT_ID_ALK_par_aus As Integer
        Dim MLT_TOF_par As Integer

        Dim ALK_para_sup As Double
        Dim temp_Prob_kont_betrag As Double

        Dim MLT_Nachw_ohne_Balk_Temp As Double()
        ReDim MLT_Nachw_ohne_Balk_Temp(CType(MLT_Aufbau_Sub(0, 0), Integer))

        ' In mode 1, column 4 leads back to the MLT_TOF_zuord row. That row's column 1 selects the
        ' temperature parameters, and its column 3 becomes the base temperature in slot 0.
        If MLT_Para_BerOpt(2) = 1 Then
            MLT_ID_ALK_par_aus = CType(MLT_ID(MLT_act_ID, 4), Integer)
            MLT_TOF_par = CType(MLT_TOF_zuord(MLT_ID_ALK_par_aus, 1), Integer)
            MLT_Nachw_ohne_Balk_Temp(0) = MLT_TOF_zuord(MLT_ID_ALK_par_aus, 3)
            ' A zero MLT_H_T_ncT entry skips the layer loop and AD_MLT_calc. The report is still
            ' written, but from the still-zero temperature and result arrays, and no TuE values
            ' are written.
            If MLT_Para_BerOpt(13) = 1 Then
                If MLT_H_T_ncT(MLT_Para_BerOpt(4), MLT_TOF_par, CType(MLT_TOF_zuord(MLT_ID_ALK_par_aus, 2), Integer)) = 0 Then
                    GoTo temp_Marke_TuE
                End If
            End If
        End If

        If MLT_Para_BerOpt(2) = 2 Then
            ' In mode 2, the row's column 2 value (MLT_TOF_zuord column 1) serves as a row index
            ' into MLT_TOF_zuord, and that row's column 2 is the base temperature.
            ALK_para_sup = CType(MLT_ID(MLT_act_ID, 2), Double)
            MLT_Nachw_ohne_Balk_Temp(0) = MLT_TOF_zuord(ALK_para_sup, 2)
        End If

        For z_MLT = 1 To MLT_Aufbau_Sub(0, 0)
            If MLT_Para_BerOpt(2) = 1 Then
                ' The mode 1 depth, divided by 10, is half the layer's column 4 value, plus the
                ' column 5 value of the layer above for inner layers. Example: 40 on layer 1 gives
                ' 2, and layer 2 with 80 under 40 gives 8. The last layer matches neither case and
                ' reuses the previous depth.
                If z_MLT = 1 Then
                    MLT_Temp_Jahr_Effekt = (MLT_Aufbau_Sub(z_MLT, 4) / 2) / 10
                End If
                If z_MLT > 1 And z_MLT < MLT_Aufbau_Sub(0, 0) Then
                    MLT_Temp_Jahr_Effekt = (MLT_Aufbau_Sub(z_MLT - 1, 5) + MLT_Aufbau_Sub(z_MLT, 4) / 2) / 10
                End If
                ' Depths from 35 upwards are passed as 35, and the resulting temperature is
                ' floored at −20.
                If MLT_Temp_Jahr_Effekt >= 35 Then
                    MLT_Nachw_ohne_Balk_Temp(z_MLT) = Func_T_ncT(MLT_TOF_par, MLT_Nachw_ohne_Balk_Temp(0), 35, MLT_Para_ncT_TG)
                Else
                    MLT_Nachw_ohne_Balk_Temp(z_MLT) = Func_T_ncT(MLT_TOF_par, MLT_Nachw_ohne_Balk_Temp(0), MLT_Temp_Jahr_Effekt, MLT_Para_ncT_TG)
                End If
                If MLT_Nachw_ohne_Balk_Temp(z_MLT) < -20 Then
                    MLT_Nachw_ohne_Balk_Temp(z_MLT) = -20
                End If
            End If

            If MLT_Para_BerOpt(2) = 2 Then
                ' Mode 2 uses the same depth rule without the division by 10, the cap or the
                ' floor. Func_T_RDO takes its parameter from MLT_Para_RDO09_TG at column 1 of the
                ' MLT_TOF_zuord row.
                If z_MLT = 1 Then
                    MLT_Temp_Jahr_Effekt = (MLT_Aufbau_Sub(z_MLT, 4) / 2)
                End If
                If z_MLT > 1 And z_MLT < MLT_Aufbau_Sub(0, 0) Then
                    MLT_Temp_Jahr_Effekt = (MLT_Aufbau_Sub(z_MLT - 1, 5) + MLT_Aufbau_Sub(z_MLT, 4) / 2)
                End If
                MLT_Nachw_ohne_Balk_Temp(z_MLT) = Func_T_RDO(MLT_Para_RDO09_TG(CType(MLT_TOF_zuord(ALK_para_sup, 1), Integer)), MLT_Nachw_ohne_Balk_Temp(0), MLT_Temp_Jahr_Effekt)
            End If

            '*****Ermittlung der MDB-Eigenschaften zugehörig zu Z_MLT
            id_MDB = 1
            ' The layer's material must exist in MLT_MDB_Daten_Steif, since this search has no
            ' upper bound.
            Do Until MLT_MDB_Daten_Steif(id_MDB, 1) = MLT_Aufbau_Sub(z_MLT, 2)
                id_MDB = id_MDB + 1
            Loop

            ' For these types the stiffness depends on temperature and on the variant chosen for
            ' the matching base layer. The last matching base layer wins, because the search does
            ' not stop early.
            If MLT_MDB_Daten_Steif(id_MDB, 2) = "ADS" Or MLT_MDB_Daten_Steif(id_MDB, 2) = "ABS" Or MLT_MDB_Daten_Steif(id_MDB, 2) = "ATS" Then
                Dim temp_Mat_ID As String = MLT_MDB_Daten_Steif(id_MDB, 1)
                Dim temp_Mat_IDA As Integer
                Dim z_MatA As Object
                For z_MatA = 1 To temp_Aufbau(0, 0)
                    If temp_Mat_ID = temp_Aufbau(z_MatA, 2) Then
                        temp_Mat_IDA = z_MatA
                    End If
                Next
                temp_Prob_Para = MLT_ID_KAufbau(temp_ID_KAufbau, temp_Mat_IDA)
                MLT_S_kr(z_MLT) = E_Modul_ASP_prob(temp_Mat_IDA, MLT_Nachw_ohne_Balk_Temp(z_MLT), MLT_Para_BerOpt(8), temp_Prob_Para, id_MDB, MLT_MDB_Daten_Steif, MLT_Prob_Mat_Diskr, MLT_Prob_Gen_Mat_MasterE)
            Else
                ' Other types use column 3 of the MDB row, except "FSS" and "ToB", which use
                ' MLT_SModul_MDB at the same row.
                MLT_S_kr(z_MLT) = MLT_MDB_Daten_Steif(id_MDB, 3)
                If MLT_MDB_Daten_Steif(id_MDB, 2) = "FSS" Then
                    MLT_S_kr(z_MLT) = MLT_SModul_MDB(id_MDB)
                End If
                If MLT_MDB_Daten_Steif(id_MDB, 2) = "ToB" Then
                    MLT_S_kr(z_MLT) = MLT_SModul_MDB(id_MDB)
                End If
                If MLT_MDB_Daten_Steif(id_MDB, 2) = "Boden" Then
                    MLT_S_kr(z_MLT) = MLT_MDB_Daten_Steif(id_MDB, 3)
                End If
            End If
            ' A non-positive stiffness aborts the row with code 230 before AD_MLT_calc runs.
            If MLT_S_kr(z_MLT) <= 0 Then
                temp_Prob_Error = 230
                GoTo temp_Marke_MLT_K
            End If
            ' With MDB column 8 set, option 1 uses a logistic curve between 0.15 and 0.5; example:
            ' at 20 it gives 0.15 + 0.35/(1 + e^0.306) ≈ 0.298. Option 2 and layers with column 8
            ' at 0 take column 7. Any other option leaves 0, which triggers code 231.
            If MLT_MDB_Daten_Steif(id_MDB, 8) <> 0 Then
                'MLT_Nachw_ohne_Balk_Temp ermittelt Temperatur in Tiefe darunter (Relative Tiefe z_MLT) ohne Effekt Balken
                If MLT_Para_BerOpt(1) = 1 Then
                    MLT_Temp_x(z_MLT) = 0.15 + 0.35 / (1 + Math.Exp(3.1849 - 0.04233 * ((1.8 * MLT_Nachw_ohne_Balk_Temp(z_MLT)) + 32)))
                End If
                If MLT_Para_BerOpt(1) = 2 Then
                    MLT_Temp_x(z_MLT) = MLT_Aufbau_Sub(z_MLT, 7)
                End If
            Else
                MLT_Temp_x(z_MLT) = MLT_Aufbau_Sub(z_MLT, 7)
            End If
            If MLT_Temp_x(z_MLT) <= 0 Then
                temp_Prob_Error = 231
                GoTo temp_Marke_MLT_K
            End If

            If MLT_Para_BerOpt(14) = 0 Then
                ' TuE row MLT_act_ID, layer z: the temperature is rounded to 4 decimals and the
                ' stiffness to an integer.
                temp_Daten_Ber_TuE(MLT_act_ID, z_MLT, 1) = Math.Round(MLT_Nachw_ohne_Balk_Temp(z_MLT), 4)
                temp_Daten_Ber_TuE(MLT_act_ID, z_MLT, 2) = Math.Round(MLT_S_kr(z_MLT))
            End If

        Next

        'Materialdaten nachtrag
        MLT_Material(0, 0) = MLT_Aufbau_Sub(0, 0)
        For index_mat_id = 1 To MLT_Aufbau_Sub(0, 0)
            ' Column 0 holds the number of data columns (5) per layer row.
            MLT_Material(index_mat_id, 0) = 5
            MLT_Material(index_mat_id, 1) = index_mat_id
            MLT_Material(index_mat_id, 2) = MLT_Aufbau_Sub(index_mat_id, 4)
            MLT_Material(index_mat_id, 3) = Math.Round(MLT_S_kr(index_mat_id))
            MLT_Material(index_mat_id, 4) = MLT_Temp_x(index_mat_id)
            MLT_Material(index_mat_id, 5) = MLT_Aufbau_Sub(index_mat_id, 6)

        Next

        MLT_DatenEnd = CType(MLT_ID(MLT_act_ID, 1), Integer)
        '*****Ermittlung der KontaktspannungsParameter
        If MLT_Para_KontaktSp(1) = 1 Then
            ''Berechnung eines äquivalenten , kreisrunden Kontaktspannungshalbmessers
            Durchmesser_MG = MLT_Para_KontaktSp(2)
            ' Option 1 divides 10·1000·BerOpt(12)/2 by π times the square of KontaktSp(2).
            ' Example: 50 and 150 give 250000/70686 ≈ 3.54.
            temp_End_MLT_A = Math.PI * (Durchmesser_MG ^ 2)
            temp_Prob_kont_betrag = CType((10 * (1000 * MLT_Para_BerOpt(12))) / 2, Double) / temp_End_MLT_A
        End If
        If MLT_Para_KontaktSp(1) = 2 Then
            ''bzw. die Bahnbreite mit Länge 1m definiert
            temp_Prob_kont_betrag = MLT_Para_KontaktSp(3)
            Durchmesser_MG = System.Math.Sqrt(CType((10 * (1000 * MLT_Para_BerOpt(12))) / 2, Double) / (temp_Prob_kont_betrag * Math.PI))
        End If

        ' A single load entry with seven columns: id 1, the value per area, the rounded size and
        ' four zeros.
        MaterialKorelation(0, 0) = 1
        MaterialKorelation(1, 0) = 7
        MaterialKorelation(1, 1) = 1
        MaterialKorelation(1, 2) = temp_Prob_kont_betrag
        MaterialKorelation(1, 3) = Math.Round(Durchmesser_MG)
        MaterialKorelation(1, 4) = 0
        MaterialKorelation(1, 5) = 0
        MaterialKorelation(1, 6) = 0
        MaterialKorelation(1, 7) = 0

        MLT_BerPunkt_Para(0, 0) = MLT_BerPunkte(0, 0)
        For index_mat_id = 1 To MLT_BerPunkte(0, 0)
            MLT_BerPunkt_Para(index_mat_id, 0) = 5
            MLT_BerPunkt_Para(index_mat_id, 1) = MLT_BerPunkte(index_mat_id, 1)
            MLT_BerPunkt_Para(index_mat_id, 2) = MLT_BerPunkte(index_mat_id, 2)
            MLT_BerPunkt_Para(index_mat_id, 3) = MLT_BerPunkte(index_mat_id, 3)
            MLT_BerPunkt_Para(index_mat_id, 4) = MLT_BerPunkte(index_mat_id, 4)
            MLT_BerPunkt_Para(index_mat_id, 5) = 0
        Next

        MLT_DatenEnd = 0
        ' AD_MLT_calc fills MLT_Temp_Bepkt and, in point mode 2, MLT_Unsicherheiten. A non-zero
        ' return aborts the row with code 1.
        If AD_MLT_Main.AD_MLT_calc(MLT_Temp_Bepkt, MLT_Material, MaterialKorelation, MLT_BerPunkt_Para, MLT_DatenEnd, MLT_Unsicherheiten) <> 0 Then
            temp_Prob_Error = 1
            GoTo MarkeErrorPoint
        End If
        '*****Bericht zusammenstellen
temp_Marke_TuE:
        ' Each point gets 20 report columns. Columns 12–20 are AD_MLT_calc results, and 18–20 are
        ' multiplied by 1000.
        For z_BerPkt As Object = 1 To MLT_BerPunkte(0, 0)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 1) = MLT_act_ID
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 2) = MLT_ID(MLT_act_ID, 2)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 3) = MLT_ID(MLT_act_ID, 3)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 4) = MLT_ID(MLT_act_ID, 1)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 5) = MLT_BerPunkte(z_BerPkt, 1)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 6) = MLT_Aufbau_Sub(MLT_BerPunkte(z_BerPkt, 1), 4)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 7) = MLT_Aufbau_Sub(MLT_BerPunkte(z_BerPkt, 1), 2)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 8) = Math.Round(MLT_Nachw_ohne_Balk_Temp(MLT_BerPunkte(z_BerPkt, 1)), 8)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 9) = MLT_BerPunkte(z_BerPkt, 2)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 10) = MLT_BerPunkte(z_BerPkt, 3)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 11) = MLT_BerPunkte(z_BerPkt, 4)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 12) = MLT_Temp_Bepkt(z_BerPkt, 1, 4)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 13) = MLT_Temp_Bepkt(z_BerPkt, 1, 5)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 14) = MLT_Temp_Bepkt(z_BerPkt, 1, 6)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 15) = MLT_Temp_Bepkt(z_BerPkt, 1, 1)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 16) = MLT_Temp_Bepkt(z_BerPkt, 1, 2)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 17) = MLT_Temp_Bepkt(z_BerPkt, 1, 3)
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 18) = MLT_Temp_Bepkt(z_BerPkt, 1, 10) * 1000
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 19) = MLT_Temp_Bepkt(z_BerPkt, 1, 11) * 1000
            temp_Ber_Erg(MLT_act_ID, z_BerPkt, 20) = MLT_Temp_Bepkt(z_BerPkt, 1, 12) * 1000
            If MLT_BerPunkte(0, 1) = 2 Then
                ' Columns 4 and 6, and 10 and 12, are swapped relative to MLT_Unsicherheiten, so
                ' that 4, 5, 6 hold the (1,2), (1,3), (2,3) entries used below.
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 1) = MLT_Unsicherheiten(z_BerPkt, 1)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 2) = MLT_Unsicherheiten(z_BerPkt, 2)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 3) = MLT_Unsicherheiten(z_BerPkt, 3)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 6) = MLT_Unsicherheiten(z_BerPkt, 4)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 5) = MLT_Unsicherheiten(z_BerPkt, 5)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 4) = MLT_Unsicherheiten(z_BerPkt, 6)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 7) = MLT_Unsicherheiten(z_BerPkt, 7) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 8) = MLT_Unsicherheiten(z_BerPkt, 8) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 9) = MLT_Unsicherheiten(z_BerPkt, 9) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 12) = MLT_Unsicherheiten(z_BerPkt, 10) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 11) = MLT_Unsicherheiten(z_BerPkt, 11) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 10) = MLT_Unsicherheiten(z_BerPkt, 12) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 13) = MLT_Unsicherheiten(z_BerPkt, 13)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 14) = MLT_Unsicherheiten(z_BerPkt, 14)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 15) = MLT_Unsicherheiten(z_BerPkt, 15)
                Dim mittel_sub(3, 3) As Double
                Dim varianz_sub(3, 3) As Double
                Dim vec_sub(3) As Double
                Dim vec_sub_mittel(3) As Double
                ' Only the diagonal and upper triangle are filled before AD_math_HauptSp returns
                ' three values; index 0 stays unused.
                varianz_sub(1, 1) = CType(temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 1), Double)
                varianz_sub(2, 2) = CType(temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 2), Double)
                varianz_sub(3, 3) = CType(temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 3), Double)
                varianz_sub(1, 2) = CType(temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 4), Double)
                varianz_sub(1, 3) = CType(temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 5), Double)
                varianz_sub(2, 3) = CType(temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 6), Double)
                Call AD_math_HauptSp(varianz_sub, vec_sub_mittel)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 16) = vec_sub_mittel(1)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 18) = vec_sub_mittel(2)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 20) = vec_sub_mittel(3)

                ' This matrix uses unscaled values, so its results are multiplied by 1000 to match
                ' columns 7–12.
                mittel_sub(1, 1) = CType(MLT_Unsicherheiten(z_BerPkt, 7), Double)
                mittel_sub(2, 2) = CType(MLT_Unsicherheiten(z_BerPkt, 8), Double)
                mittel_sub(3, 3) = CType(MLT_Unsicherheiten(z_BerPkt, 9), Double)
                mittel_sub(1, 2) = CType(MLT_Unsicherheiten(z_BerPkt, 12), Double)
                mittel_sub(1, 3) = CType(MLT_Unsicherheiten(z_BerPkt, 11), Double)
                mittel_sub(2, 3) = CType(MLT_Unsicherheiten(z_BerPkt, 10), Double)
                Call AD_math_HauptSp(mittel_sub, vec_sub)
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 17) = vec_sub(1) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 19) = vec_sub(2) * 1000
                temp_Ber_Erg_Extra(MLT_act_ID, z_BerPkt, 21) = vec_sub(3) * 1000
            End If
        Next
' Both error jumps land here and return the code set so far.
temp_Marke_MLT_K:
MarkeErrorPoint:
        Return temp_Prob_Error
    End Function

    ''' <summary>
    ''' Moves one combination's local results into the shared arrays at temp_ID_KAufbau. It also
    ''' derives one value per row of the full ALK-major row table from the ALK step 1 results.
    ''' </summary>
    Public Shared Sub AD_MLT_prob_10t_lin(ByVal MLT_BerPunkte As Object(,), ByVal MLT_Para_BerOpt As Object(), ByVal MLT_H_ALK As Object(,,),
                              ByVal MLT_TOF_zuord As Object(,), ByRef MLT_ID As Object(,), ByVal temp_Daten_Ber_10t As Object(,,), ByVal temp_Daten_Ber_10t_Extra As Object(,,),
                              ByVal temp_ID_KAufbau As Integer, ByRef temp_Daten_Ber_TuE As Object(,,), ByRef MLT_Prob_Daten_Ber_TuE As Object(,,,),
                              ByRef MLT_Prob_Daten_Ber_10t As Object(,,), ByRef MLT_Prob_Daten_Ber As Object(,,), ByRef MLT_Prob_Daten_Ber_Extra As Object(,,))
        Dim z_MLT_TuE As Long
        Dim temp_ALK_row_MLT As Double
        Dim ALK_Dikret_MLT As Integer
        Dim fact_mat_MLT As Double
        Dim z_DataC_MLT_TOF As Object
        Dim z_DataC_MLT_ALK As Integer
        Dim z_DataC_MLT_ID_ALK As Object
        z_MLT_TuE = 0
        ALK_Dikret_MLT = CType(MLT_H_ALK(MLT_Para_BerOpt(6), 0, 1), Integer)
        ' Only evaluation point 1 is copied, with all 20 report columns, for each MLT_TOF_zuord
        ' row.
        For z_DataC_MLT_ID_ALK = 1 To MLT_TOF_zuord(0, 0)
            For z_MLT_Data As Integer = 1 To 20
                MLT_Prob_Daten_Ber_10t(temp_ID_KAufbau, z_DataC_MLT_ID_ALK, z_MLT_Data) = temp_Daten_Ber_10t(z_DataC_MLT_ID_ALK, 1, z_MLT_Data)
            Next
            If MLT_Para_BerOpt(14) = 0 Then
                For z_DataC_MLT_TOF = 1 To temp_Daten_Ber_TuE(0, 0, 0)
                    MLT_Prob_Daten_Ber_TuE(temp_ID_KAufbau, z_DataC_MLT_ID_ALK, z_DataC_MLT_TOF, 1) = temp_Daten_Ber_TuE(z_DataC_MLT_ID_ALK, z_DataC_MLT_TOF, 1)
                    MLT_Prob_Daten_Ber_TuE(temp_ID_KAufbau, z_DataC_MLT_ID_ALK, z_DataC_MLT_TOF, 2) = temp_Daten_Ber_TuE(z_DataC_MLT_ID_ALK, z_DataC_MLT_TOF, 2)
                Next
                MLT_Prob_Daten_Ber_TuE(temp_ID_KAufbau, 0, 0, 0) = temp_Daten_Ber_TuE(0, 0, 0)
                MLT_Prob_Daten_Ber_TuE(temp_ID_KAufbau, 0, 0, 1) = temp_Daten_Ber_TuE(0, 0, 1)
            End If
        Next
        ' z_MLT_TuE follows the row table order, so row (a−1)·n + d reuses the result of
        ' MLT_TOF_zuord row d, scaled by one tenth of the MLT_H_ALK entry of step a. Example: with
        ' n = 3, row 4 is step 2 applied to row 1.
        For z_DataC_MLT_ALK = 1 To ALK_Dikret_MLT
            For z_DataC_MLT_TOF = 1 To MLT_TOF_zuord(0, 0)
                z_MLT_TuE = z_MLT_TuE + 1
                For z_MLT As Integer = 1 To 1
                    temp_ALK_row_MLT = CType(MLT_ID(z_MLT_TuE, 1), Double)
                    fact_mat_MLT = CType(MLT_H_ALK(MLT_Para_BerOpt(6), temp_ALK_row_MLT, 1), Double) / 10
                    ' The point mode picks the source: 0 takes report column 18, 1 takes column
                    ' 20, and 2 the largest of extra columns 17, 19 and 21.
                    If MLT_BerPunkte(0, 1) = 0 Then
                        MLT_Prob_Daten_Ber(temp_ID_KAufbau, z_MLT_TuE, 1) = temp_Daten_Ber_10t(z_DataC_MLT_TOF, 1, 18) * fact_mat_MLT
                    End If
                    If MLT_BerPunkte(0, 1) = 1 Then
                        MLT_Prob_Daten_Ber(temp_ID_KAufbau, z_MLT_TuE, 1) = temp_Daten_Ber_10t(z_DataC_MLT_TOF, 1, 20) * fact_mat_MLT
                    End If
                    If MLT_BerPunkte(0, 1) = 2 Then
                        Dim Varianz As Double = temp_Daten_Ber_10t_Extra(z_DataC_MLT_TOF, 1, 17)
                        If Varianz < temp_Daten_Ber_10t_Extra(z_DataC_MLT_TOF, 1, 19) Then
                            Varianz = temp_Daten_Ber_10t_Extra(z_DataC_MLT_TOF, 1, 19)
                        End If
                        If Varianz < temp_Daten_Ber_10t_Extra(z_DataC_MLT_TOF, 1, 21) Then
                            Varianz = temp_Daten_Ber_10t_Extra(z_DataC_MLT_TOF, 1, 21)
                        End If
                        MLT_Prob_Daten_Ber(temp_ID_KAufbau, z_MLT_TuE, 1) = Varianz * fact_mat_MLT
                    End If
                Next
            Next
        Next
    End Sub

End Class
