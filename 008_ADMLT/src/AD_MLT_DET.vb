' Computes, for every pair of load step and MLT_TOF_zuord row, a temperature and a stiffness for
' each layer of a layered structure, passes each case to AD_MLT_Main.AD_MLT_calc and stores the
' results per evaluation point in the Shared arrays. AD_MLT_det sizes those arrays and builds the
' MLT_ID case table. It then runs AD_MLT_det_calc for each case in parallel and reports the first
' nonzero return code through MLT_Error. When MLT_Para_BerOpt(13) is 1, only one case per
' TOF_zuord row is computed, with the factor 10 in place of the step's MLT_H_ALK value, into the
' _10t arrays; AD_MLT_det_10t_lin then scales those results to every load step in MLT_Daten_Ber.
' All state shared by these methods lives in Shared fields, so AD_MLT_det must run first, and two
' overlapping calls of AD_MLT_det would overwrite each other's arrays.
Imports AD_1

Public Class AD_MLT_DET
    ''' <summary>
    ''' Main results, indexed as (case, evaluation point, column 1..20). Columns 1..11 hold case and
    ''' point data and columns 12..20 hold values from AD_MLT_calc. Element (0, 0, 0) holds the case
    ''' count set in AD_MLT_det.
    ''' </summary>
    Public Shared MLT_Daten_Ber As Object(,,)
    ''' <summary>
    ''' Holds 21 additional columns per case and point, filled only when MLT_BerPunkte(0, 1) is 2.
    ''' They are the components from AD_MLT_calc, partly scaled by 1000, and the principal values in
    ''' columns 16..21.
    ''' </summary>
    Public Shared MLT_Daten_Ber_extra As Object(,,)

    ''' <summary>
    ''' Same layouts as the two arrays above, but indexed by TOF_zuord row instead of by case. They
    ''' are filled only when MLT_Para_BerOpt(13) is 1 and are emptied again by AD_MLT_det_10t_lin
    ''' after scaling.
    ''' </summary>
    Public Shared MLT_Daten_Ber_10t As Object(,,)
    Public Shared MLT_Daten_Ber_extra_10t As Object(,,)

    ''' <summary>
    ''' Written from the worker threads as the number of finished cases over the total, times 100.
    ''' </summary>
    Public Shared MLT_Progress As Integer
    ''' <summary>
    ''' 0 after a successful run. Otherwise it holds the return code of the lowest-numbered failing
    ''' case (1, 230 or 231 from AD_MLT_det_calc).
    ''' </summary>
    Public Shared MLT_Error As Integer
    ''' <summary>
    ''' Holds per case and layer the temperature (last index 1) and the rounded stiffness (last
    ''' index 2). Only first index 1 is written, and only when MLT_Para_BerOpt(14) is 0.
    ''' </summary>
    Public Shared MLT_Daten_Ber_TuE As Object(,,,)
    ''' <summary>
    ''' Derives the case count, allocates the Shared arrays, fills MLT_ID and runs the per-case
    ''' computation in parallel; in reference-load mode it also expands the results. MLT_ID is ByRef
    ''' so the caller receives the case table, and MLT_ID(0, 0) holds the number of filled rows.
    ''' </summary>
    Public Shared Sub AD_MLT_det(MLT_Aufbau As Object(,), MLT_Para_KontaktSp As Object(), MLT_BerPunkte As Object(,), MLT_SModul_MDB As Double(), MLT_HGT As Integer,
                                     MLT_Para_BerOpt As Object(), MLT_MDB_Daten_Steif As Object(,), MLT_Para_ncT_TG As Double(,), MLT_Para_RDO09_TG As Double(),
                                     MLT_H_ALK As Object(,,), MLT_H_T_ncT As Object(,,), MLT_H_T_RDO As Object(,), MLT_TOF_zuord As Object(,),
                                     ByRef MLT_ID As Object(,))
        Dim MLT_ges_Termine As Long
        Dim MLT_act_ID As Long

        ' Copy of the case table handed to the workers, because Visual Basic does not allow a
        ' ByRef parameter such as MLT_ID inside a lambda.
        Dim MLT_ID_Kopie(1, 1) As Object
        MLT_Error = 0

        Dim MLT_Anz_Zeiten As Integer

        ' The number of load steps is stored in MLT_H_ALK at (selected set, 0, 1). Each case pairs
        ' one step with one TOF_zuord row, and the row count is at MLT_TOF_zuord(0, 0). Example: 4
        ' steps and 3 rows give 12 cases.
        MLT_Anz_Zeiten = MLT_H_ALK(MLT_Para_BerOpt(6), 0, 1)

        ' Both calculation modes size the run the same way. If MLT_Para_BerOpt(2) is neither 1 nor
        ' 2, the case count stays 0 and no case is computed.
        If MLT_Para_BerOpt(2) = 1 Then
            MLT_ges_Termine = MLT_TOF_zuord(0, 0) * MLT_Anz_Zeiten
            If MLT_Para_BerOpt(13) = 1 Then
                ' In reference-load mode only one case per TOF_zuord row is computed, so the
                ' number of computed cases equals the row count.
                MLT_act_ID = MLT_TOF_zuord(0, 0)
            End If
        End If

        If MLT_Para_BerOpt(2) = 2 Then
            MLT_ges_Termine = MLT_TOF_zuord(0, 0) * MLT_Anz_Zeiten
            If MLT_Para_BerOpt(13) = 1 Then
                MLT_act_ID = MLT_TOF_zuord(0, 0)
            End If
        End If

        ' The second dimension runs to the number of evaluation points in MLT_BerPunkte(0, 0).
        ' Cases and points are used from index 1; only (0, 0, 0) is used at index 0.
        ReDim MLT_Daten_Ber(MLT_ges_Termine, CInt(MLT_BerPunkte(0, 0)), 20)
        ReDim MLT_Daten_Ber_extra(MLT_ges_Termine, CInt(MLT_BerPunkte(0, 0)), 21)

        MLT_Daten_Ber(0, 0, 0) = MLT_ges_Termine

        ' The _10t arrays are sized by TOF_zuord row, while MLT_Daten_Ber keeps the full case size
        ' because AD_MLT_det_10t_lin fills it later.
        If MLT_Para_BerOpt(13) = 1 Then
            ReDim MLT_Daten_Ber_10t(CInt(MLT_act_ID), CInt(MLT_BerPunkte(0, 0)), 20)
            ReDim MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), CInt(MLT_BerPunkte(0, 0)), 21)
            If MLT_Para_BerOpt(14) = 0 Then
                ' MLT_Daten_Ber_TuE is allocated only when MLT_Para_BerOpt(14) is 0, the same
                ' condition under which AD_MLT_det_calc writes to it.
                ReDim MLT_Daten_Ber_TuE(1, MLT_act_ID, CInt(MLT_Aufbau(0, 0)), 2)
            End If
        Else
            If MLT_Para_BerOpt(14) = 0 Then
                ReDim MLT_Daten_Ber_TuE(1, MLT_ges_Termine, CInt(MLT_Aufbau(0, 0)), 2)
            End If
        End If


        Dim MLT_Index As Integer = 0

        ' Mode 1 keeps a fourth column with the TOF_zuord row number, which AD_MLT_det_calc reads
        ' in that mode; mode 2 needs only three columns.
        If MLT_Para_BerOpt(2) = 1 Then
            ReDim MLT_ID(MLT_ges_Termine, 4)
            ReDim MLT_ID_Kopie(MLT_ges_Termine, 4)
        End If
        If MLT_Para_BerOpt(2) = 2 Then
            ReDim MLT_ID(MLT_ges_Termine, 3)
            ReDim MLT_ID_Kopie(MLT_ges_Termine, 3)
        End If

        ' Cases are numbered step by step: index = (step - 1) * row count + row. Example: with 3
        ' rows, step 2 and row 1 give index 4. AD_MLT_det_10t_lin relies on the same order.
        For MLT_IDa = 1 To MLT_Anz_Zeiten

            If MLT_Para_BerOpt(2) = 1 Then
                For MLT_TOF = 1 To MLT_TOF_zuord(0, 0)
                    MLT_Index = MLT_Index + 1
                    ' Column 1 holds the load step, columns 2 and 3 copy TOF_zuord columns 1 and
                    ' 3, and column 4 holds the row number.
                    MLT_ID(MLT_Index, 1) = MLT_IDa
                    MLT_ID(MLT_Index, 2) = MLT_TOF_zuord(MLT_TOF, 1)
                    MLT_ID(MLT_Index, 3) = MLT_TOF_zuord(MLT_TOF, 3)
                    MLT_ID(MLT_Index, 4) = MLT_TOF

                    MLT_ID_Kopie(MLT_Index, 1) = MLT_IDa
                    MLT_ID_Kopie(MLT_Index, 2) = MLT_TOF_zuord(MLT_TOF, 1)
                    MLT_ID_Kopie(MLT_Index, 3) = MLT_TOF_zuord(MLT_TOF, 3)
                    MLT_ID_Kopie(MLT_Index, 4) = MLT_TOF
                Next
            End If

            If MLT_Para_BerOpt(2) = 2 Then
                For MLT_RDO = 1 To MLT_TOF_zuord(0, 0)
                    MLT_Index = MLT_Index + 1
                    ' In mode 2, column 3 copies TOF_zuord column 2 instead of column 3.
                    MLT_ID(MLT_Index, 1) = MLT_IDa
                    MLT_ID(MLT_Index, 2) = MLT_TOF_zuord(MLT_RDO, 1)
                    MLT_ID(MLT_Index, 3) = MLT_TOF_zuord(MLT_RDO, 2)

                    MLT_ID_Kopie(MLT_Index, 1) = MLT_IDa
                    MLT_ID_Kopie(MLT_Index, 2) = MLT_TOF_zuord(MLT_RDO, 1)
                    MLT_ID_Kopie(MLT_Index, 3) = MLT_TOF_zuord(MLT_RDO, 2)
                Next
            End If
        Next
        ' Stores the row count of the case table for the caller; the copy keeps 0 here.
        MLT_ID(0, 0) = MLT_Index


        Dim pCount As Integer = 0
        ' One slot per case collects the return code of AD_MLT_det_calc. Each worker writes only
        ' its own slot, so these slots need no locking.
        Dim pProgress(1) As Integer                    'calc progress

        If MLT_Para_BerOpt(13) = 0 Then
            ReDim pProgress(MLT_ges_Termine)

            ' The upper bound of Parallel.For is exclusive, hence the + 1 to include the last
            ' case. Each call receives its case index i and writes results only at that first
            ' index, so workers do not overlap in the Shared arrays.
            Parallel.For(1, MLT_ges_Termine + 1,
                        Sub(i As Long)
                            pProgress(i) = AD_MLT_det_calc(MLT_Aufbau, MLT_Para_KontaktSp, MLT_BerPunkte, MLT_SModul_MDB, MLT_HGT,
                                                                      MLT_Para_BerOpt, MLT_MDB_Daten_Steif, MLT_Para_ncT_TG, MLT_Para_RDO09_TG,
                                                                      MLT_H_ALK, MLT_H_T_ncT, MLT_H_T_RDO, MLT_TOF_zuord,
                                                                      MLT_ID_Kopie, i)
                            ' Interlocked keeps the shared counter exact across threads. Example:
                            ' after 3 of 12 cases, CInt(3 / 12 * 100) gives 25.
                            System.Threading.Interlocked.Increment(pCount)
                            MLT_Progress = CInt(pCount / MLT_ges_Termine * 100)

                            If pProgress(i) > 0 Then i = MLT_ges_Termine + 1
                        End Sub)
            ' Scanning in case order reports the error of the lowest failing index, not the first
            ' one to fail in time; results of other cases may already be stored.
            For MLT_ges = 1 To MLT_ges_Termine
                If pProgress(MLT_ges) > 0 Then
                    MLT_Error = pProgress(MLT_ges)
                    Exit Sub
                End If
            Next
        End If

        ' Reference-load mode: cases 1 up to the TOF_zuord row count are exactly the step-1 rows
        ' of the case table, one per row, and they are computed with the factor 10 instead of a
        ' step's load value.
        If MLT_Para_BerOpt(13) = 1 Then

            ReDim pProgress(CInt(MLT_act_ID))
            Parallel.For(1, MLT_act_ID + 1,
                        Sub(i As Long)
                            pProgress(i) = AD_MLT_det_calc(MLT_Aufbau, MLT_Para_KontaktSp, MLT_BerPunkte, MLT_SModul_MDB, MLT_HGT,
                                                                      MLT_Para_BerOpt, MLT_MDB_Daten_Steif, MLT_Para_ncT_TG, MLT_Para_RDO09_TG,
                                                                      MLT_H_ALK, MLT_H_T_ncT, MLT_H_T_RDO, MLT_TOF_zuord,
                                                                      MLT_ID_Kopie, i)
                            System.Threading.Interlocked.Increment(pCount)
                            MLT_Progress = CInt(pCount / MLT_act_ID * 100)

                            If pProgress(i) > 0 Then i = MLT_act_ID + 1
                        End Sub)
            For MLT_ges = 1 To MLT_act_ID
                If pProgress(MLT_ges) > 0 Then
                    MLT_Error = pProgress(MLT_ges)
                    Exit Sub
                End If
            Next

            ' Reached only when every reference case returned 0. It scales the per-row results to
            ' every load step and writes them into MLT_Daten_Ber.
            AD_MLT_det_10t_lin(MLT_Aufbau, MLT_BerPunkte, MLT_Para_BerOpt, MLT_H_ALK, MLT_TOF_zuord, MLT_Error, MLT_ID)

        End If
    End Sub

    ''' <summary>
    ''' Computes one case: a temperature and a stiffness per layer, then the input arrays for
    ''' AD_MLT_Main.AD_MLT_calc, whose results it stores under index MLT_act_ID. Returns 0 on
    ''' success or early exit, 230 for a non-positive stiffness, 231 for a non-positive layer value,
    ''' and 1 when AD_MLT_calc fails or any exception occurs.
    ''' </summary>
    Public Shared Function AD_MLT_det_calc(MLT_Aufbau As Object(,), MLT_Para_KontaktSp As Object(), MLT_BerPunkte As Object(,), MLT_SModul_MDB As Double(), MLT_HGT As Integer,
                                     MLT_Para_BerOpt As Object(), MLT_MDB_Daten_Steif As Object(,), MLT_Para_ncT_TG As Double(,), MLT_Para_RDO09_TG As Double(),
                                     MLT_H_ALK As Object(,,), MLT_H_T_ncT As Object(,,), MLT_H_T_RDO As Object(,), MLT_TOF_zuord As Object(,),
                                     MLT_ID As Object(,), MLT_act_ID As Long) As Integer


        ' These local arrays are sized from the layer and point counts and belong to this call
        ' alone, which lets many cases run at the same time.
        Dim MLT_P_Aufbau(CInt(MLT_Aufbau(0, 0)), 5) As Double
        Dim MLT_P_KontaktSp(1, 7) As Double
        Dim MLT_P_Ergebnis(CInt(MLT_BerPunkte(0, 0)), 1, 15) As Double
        Dim MLT_P_Ergebnis_extra(CInt(MLT_BerPunkte(0, 0)), 21) As Object

        Dim MLT_P_BerPunkte(CInt(MLT_BerPunkte(0, 0)), 5) As Double

        Dim MLT_Z_Boden_MDB As Double
        Dim MLT_Kont_Spannung As Double

        Dim MLT_ReBo As Integer

        Dim MLT_TOF_Boden As Integer
        Dim MLT_DMS_Boden As Double
        Dim MLT_Uz_Boden As Double
        Dim MLT_RDO_FH_Boden As Double

        Dim MLT_TOF_Act As Double
        Dim MLT_ID_TOF As Integer


        Try


            ' The flag in element (0, 0) asks AD_MLT_calc for the extra output when
            ' MLT_BerPunkte(0, 1) is 2.
            If MLT_BerPunkte(0, 1) = 2 Then
                MLT_P_Ergebnis_extra(0, 0) = 1
            Else
                MLT_P_Ergebnis_extra(0, 0) = 0
            End If

            ' Index 0 of Z_T_FH_ncT holds the case's base value from TOF_zuord. Indices 1 up to
            ' the layer count receive the per-layer temperature, stiffness and second layer value.
            Dim Z_T_FH_ncT(CInt(MLT_Aufbau(0, 0))) As Double
            Dim Z_H_FH_ncT_MS(CInt(MLT_Aufbau(0, 0))) As Double
            Dim Zp_Emodul_MS(CInt(MLT_Aufbau(0, 0))) As Double

            ' Mode 1: the case's TOF_zuord row comes from column 4 of the case table. Column 1 of
            ' that row selects the curve passed to Func_T_ncT, and column 3 is the base value.
            If MLT_Para_BerOpt(2) = 1 Then                                      'if ID <> 0 exakter Zeitpunkt sonst Berechnung

                MLT_ID_TOF = MLT_ID(CInt(MLT_act_ID), 4)
                MLT_ReBo = MLT_TOF_zuord(MLT_ID_TOF, 1)
                Z_T_FH_ncT(0) = MLT_TOF_zuord(MLT_ID_TOF, 3)

                If MLT_Para_BerOpt(13) = 1 Then 'BerZeit
                    ' When the MLT_H_T_ncT entry for this row is 0, the reference case gets its
                    ' identity data and zero results. The function then returns 0 without calling
                    ' AD_MLT_calc.
                    If MLT_H_T_ncT(MLT_Para_BerOpt(4), MLT_ReBo, MLT_TOF_zuord(MLT_ID_TOF, 2)) = 0 Then
                        For MLT_Termin = 1 To MLT_BerPunkte(0, 0)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 1) = MLT_act_ID
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 2) = MLT_ID(CInt(MLT_act_ID), 2)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 3) = MLT_ID(CInt(MLT_act_ID), 3)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 4) = MLT_ID(CInt(MLT_act_ID), 1)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 5) = MLT_BerPunkte(MLT_Termin, 1)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 6) = MLT_Aufbau(MLT_BerPunkte(MLT_Termin, 1), 4)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 7) = MLT_Aufbau(MLT_BerPunkte(MLT_Termin, 1), 2)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 8) = Math.Round(Z_T_FH_ncT(MLT_BerPunkte(MLT_Termin, 1)), 8)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 9) = MLT_BerPunkte(MLT_Termin, 2)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 10) = MLT_BerPunkte(MLT_Termin, 3)
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 11) = MLT_BerPunkte(MLT_Termin, 4)


                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 12) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 13) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 14) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 15) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 16) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 17) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 18) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 19) = 0
                            MLT_Daten_Ber_10t(CInt(MLT_act_ID), MLT_Termin, 20) = 0
                            If MLT_BerPunkte(0, 1) = 2 Then
                                For i = 1 To 21
                                    MLT_Daten_Ber_extra(CInt(MLT_act_ID), MLT_Termin, i) = 0
                                Next
                            End If

                        Next
                        Exit Function
                    End If
                End If


            End If


            ' Mode 2: column 2 of the case table is used as a TOF_zuord row index, and column 2 of
            ' that row becomes the base value.
            If MLT_Para_BerOpt(2) = 2 Then
                MLT_TOF_Act = MLT_ID(CInt(MLT_act_ID), 2)
                Z_T_FH_ncT(0) = MLT_TOF_zuord(CInt(MLT_TOF_Act), 2)

            End If

            ' Layer loop. Each layer's material key is MLT_Aufbau column 2, its thickness is
            ' column 4, and column 5 of the previous layer enters the depth.
            For mBerKont As Integer = 1 To MLT_Aufbau(0, 0)

                If MLT_Para_BerOpt(2) = 1 Then
                    ' Depth at the layer's middle is half the thickness for layer 1, and the
                    ' previous layer's column 5 plus half the thickness for inner layers, divided
                    ' by 10 in this mode. The last layer of a multi-layer structure matches
                    ' neither branch and reuses the previous depth. Example: thickness 40 gives 40
                    ' / 2 / 10 = 2; a previous column 5 of 40 and thickness 100 give (40 + 50) /
                    ' 10 = 9.
                    If mBerKont = 1 Then
                        MLT_Z_Boden_MDB = MLT_Aufbau(mBerKont, 4) / 2 / 10
                    End If
                    If (mBerKont > 1) And (mBerKont < MLT_Aufbau(0, 0)) Then
                        MLT_Z_Boden_MDB = (MLT_Aufbau(mBerKont - 1, 5) + (MLT_Aufbau(mBerKont, 4) / 2)) / 10
                    End If
                    ' Depths from 35 on are evaluated at 35, and results below -20 are raised to
                    ' -20.
                    If MLT_Z_Boden_MDB >= 35 Then
                        Z_T_FH_ncT(mBerKont) = Func_1.Func_T_ncT(MLT_ReBo, Z_T_FH_ncT(0), 35, MLT_Para_ncT_TG)
                    Else
                        Z_T_FH_ncT(mBerKont) = Func_1.Func_T_ncT(MLT_ReBo, Z_T_FH_ncT(0), MLT_Z_Boden_MDB, MLT_Para_ncT_TG)
                    End If
                    If Z_T_FH_ncT(mBerKont) < -20 Then
                        Z_T_FH_ncT(mBerKont) = -20
                    End If
                End If

                If MLT_Para_BerOpt(2) = 2 Then

                    ' Same depth rule as mode 1, but without the division by 10, the 35 cap and
                    ' the -20 floor.
                    If mBerKont = 1 Then
                        MLT_Z_Boden_MDB = MLT_Aufbau(mBerKont, 4) / 2
                    End If
                    If (mBerKont > 1) And (mBerKont < MLT_Aufbau(0, 0)) Then
                        MLT_Z_Boden_MDB = MLT_Aufbau(mBerKont - 1, 5) + MLT_Aufbau(mBerKont, 4) / 2
                    End If
                    ' The curve parameter is MLT_Para_RDO09_TG at the index taken from column 1 of
                    ' the case's TOF_zuord row.
                    Z_T_FH_ncT(mBerKont) = Func_1.Func_T_RDO(MLT_Para_RDO09_TG(MLT_TOF_zuord(CInt(MLT_TOF_Act), 1)), Z_T_FH_ncT(0), MLT_Z_Boden_MDB)

                End If


                Dim MLT_Z_MDB_value As Integer = 1

                ' Linear search from row 1 of the material table for the row whose column 1 equals
                ' the layer's material key.
                Do Until MLT_Aufbau(mBerKont, 2) = MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 1)
                    MLT_Z_MDB_value = MLT_Z_MDB_value + 1

                    'Abfrage ob Kontaktkörper nicht in Tabelle enthalten sind (ADS, ABS, ATS)

                Loop
                ' ADS, ABS and ATS get a temperature-dependent stiffness, and
                ' MLT_MDB_Daten_Steif(0, 1) selects the model: 1 for E_Modul_Typ1, 2 for
                ' E_Modul_polynom, 3 or 4 for E_Modul_Typ3. Any other model value leaves the
                ' stiffness at 0, which returns 230.
                If (MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 2) = "ADS") Or (MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 2) = "ABS") Or
                        (MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 2) = "ATS") Then
                    If MLT_MDB_Daten_Steif(0, 1) = 1 Then
                        Zp_Emodul_MS(mBerKont) = Func_1.E_Modul_Typ1(MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 3), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 4), Z_T_FH_ncT(mBerKont),
                                    MLT_Para_BerOpt(8), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 7), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 8),
                                    MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 5), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 6))
                    End If
                    If MLT_MDB_Daten_Steif(0, 1) = 2 Then
                        Zp_Emodul_MS(mBerKont) = Func_1.E_Modul_polynom(MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 3), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 4), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 5),
                                                                        MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 6), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 7), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 8),
                                                                        Z_T_FH_ncT(mBerKont))
                    End If

                    If (MLT_MDB_Daten_Steif(0, 1) = 4) Or (MLT_MDB_Daten_Steif(0, 1) = 3) Then
                        Zp_Emodul_MS(mBerKont) = Func_1.E_Modul_Typ3(MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 8), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 3), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 4),
                                                                     MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 5), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 6), MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 7),
                                                                     MLT_Para_BerOpt(8), Z_T_FH_ncT(mBerKont))
                    End If

                Else                                                    'Kontaktköper in Tabelle enthalten
                    ' HGT takes column 3 or 4 depending on whether MLT_HGT is 0 or 1. FSS and ToB
                    ' take MLT_SModul_MDB at the material row, and Boden takes column 3. Other
                    ' type names leave 0 and lead to 230.
                    If MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 2) = "HGT" Then
                        If MLT_HGT = 0 Then
                            Zp_Emodul_MS(mBerKont) = MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 3)
                        End If
                        If MLT_HGT = 1 Then
                            Zp_Emodul_MS(mBerKont) = MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 4)
                        End If
                    End If
                    If MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 2) = "FSS" Then
                        Zp_Emodul_MS(mBerKont) = MLT_SModul_MDB(MLT_Z_MDB_value)                              '"Steifemodul MDB HGT, Mittel, Fehler"
                    End If
                    If MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 2) = "ToB" Then
                        Zp_Emodul_MS(mBerKont) = MLT_SModul_MDB(MLT_Z_MDB_value)                              '"Steifemodul MDB HGT, Mittel, Fehler"
                    End If
                    If MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 2) = "Boden" Then
                        Zp_Emodul_MS(mBerKont) = MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 3)
                    End If

                End If

                If Zp_Emodul_MS(mBerKont) <= 0 Then
                    Return 230
                End If
                ' A nonzero column 8 in the material row enables the temperature formula when
                ' MLT_Para_BerOpt(1) is 1; otherwise the layer's own column 7 is used. If
                ' MLT_Para_BerOpt(1) is neither 1 nor 2, the value stays 0 and 231 is returned.
                If Not MLT_MDB_Daten_Steif(MLT_Z_MDB_value, 8) = 0 Then
                    If MLT_Para_BerOpt(1) = 1 Then
                        ' 1.8 * T + 32 converts the temperature to Fahrenheit, and the logistic
                        ' term keeps the result between 0.15 and 0.5. Example: T = 20 gives 68,
                        ' exponent 3.1849 - 2.8784 = 0.3065, exp 1.359, 0.35 / 2.359 = 0.148,
                        ' result 0.298.
                        Z_H_FH_ncT_MS(mBerKont) = 0.15 + 0.35 / (1 + Math.Exp(3.1849 - 0.04233 * (1.8 * Z_T_FH_ncT(mBerKont) + 32)))
                    End If
                    If MLT_Para_BerOpt(1) = 2 Then
                        Z_H_FH_ncT_MS(mBerKont) = MLT_Aufbau(mBerKont, 7)
                    End If
                Else
                    Z_H_FH_ncT_MS(mBerKont) = MLT_Aufbau(mBerKont, 7)
                End If
                If Z_H_FH_ncT_MS(mBerKont) <= 0 Then
                    Return 231
                End If

                '   #####Berechnung HGT und FSS

                If MLT_Para_BerOpt(14) = 0 Then
                    ' In reference-load mode every computed case is stored. Otherwise only cases
                    ' of load step 1 are stored, since temperature and stiffness here depend on
                    ' the TOF_zuord row, not on the step.
                    If MLT_Para_BerOpt(13) = 1 Then
                        MLT_Daten_Ber_TuE(1, MLT_act_ID, mBerKont, 1) = Math.Round(Z_T_FH_ncT(mBerKont), 4)
                        MLT_Daten_Ber_TuE(1, MLT_act_ID, mBerKont, 2) = Math.Round(Zp_Emodul_MS(mBerKont))
                    End If
                    If MLT_Para_BerOpt(13) = 0 Then
                        If MLT_ID(CInt(MLT_act_ID), 1) = 1 Then
                            MLT_Daten_Ber_TuE(1, MLT_act_ID, mBerKont, 1) = Math.Round(Z_T_FH_ncT(mBerKont), 4)
                            MLT_Daten_Ber_TuE(1, MLT_act_ID, mBerKont, 2) = Math.Round(Zp_Emodul_MS(mBerKont))
                        End If
                    End If
                End If

            Next                                                                                'Ende Einlesen Detektoren zum Zeitpunkt ID



            '   ###########
            '   #Werte für Berechnung übertragen und auf Dimensionierung Array achten

            MLT_P_Aufbau(0, 0) = MLT_Aufbau(0, 0)

            ' Column 0 of each row holds 5, the number of data columns that follow: layer number,
            ' thickness, rounded stiffness, the second layer value and MLT_Aufbau column 6.
            For aj As Integer = 1 To MLT_Aufbau(0, 0)
                MLT_P_Aufbau(aj, 0) = 5
                MLT_P_Aufbau(aj, 1) = aj
                MLT_P_Aufbau(aj, 2) = MLT_Aufbau(aj, 4)
                MLT_P_Aufbau(aj, 3) = Math.Round(Zp_Emodul_MS(aj))
                MLT_P_Aufbau(aj, 4) = Z_H_FH_ncT_MS(aj)
                MLT_P_Aufbau(aj, 5) = MLT_Aufbau(aj, 6)
            Next


            '   #Kontaktfläche
            MLT_TOF_Boden = MLT_ID(CInt(MLT_act_ID), 1)

            ' The case's load step (case-table column 1) selects the load value from MLT_H_ALK.
            ' Contact mode 1 takes the radius from MLT_Para_KontaktSp(2) and derives the stress as
            ' load over π r². Mode 2 takes the stress from MLT_Para_KontaktSp(3) and derives the
            ' radius. Any other mode leaves both at 0.
            If MLT_Para_KontaktSp(1) = 1 Then
                MLT_DMS_Boden = MLT_Para_KontaktSp(2)
                MLT_Uz_Boden = Math.PI * Math.Pow(MLT_DMS_Boden, 2)
                If MLT_Para_BerOpt(13) = 1 Then
                    ' Reference-load mode uses the factor 10 in place of the step's MLT_H_ALK
                    ' value; AD_MLT_det_10t_lin later divides each step value by 10 to scale the
                    ' results.
                    MLT_RDO_FH_Boden = 10 * (1000 * MLT_Para_BerOpt(12)) / 2
                Else
                    MLT_RDO_FH_Boden = MLT_H_ALK(MLT_Para_BerOpt(6), MLT_TOF_Boden, 1) * (1000 * MLT_Para_BerOpt(12)) / 2
                End If


                MLT_Kont_Spannung = MLT_RDO_FH_Boden / MLT_Uz_Boden

            End If

            If MLT_Para_KontaktSp(1) = 2 Then
                MLT_Kont_Spannung = MLT_Para_KontaktSp(3)
                If MLT_Para_BerOpt(13) = 1 Then
                    MLT_RDO_FH_Boden = 10 * (1000 * MLT_Para_BerOpt(12)) / 2          'Radhallendruck [MPa]*1000*Vorfaktor
                Else                                                                'Stempeldruck = (N/mm² zu kPa) * Beiwert * Stempelfläche / 2 Räder
                    MLT_RDO_FH_Boden = MLT_H_ALK(MLT_Para_BerOpt(6), MLT_TOF_Boden, 1) * (1000 * MLT_Para_BerOpt(12)) / 2
                End If

                ' Inverse of the area formula: r = sqrt(load / (stress * π)). Example: load factor
                ' 10 and MLT_Para_BerOpt(12) of 0.7 give 3500; with stress 0.7 the radius is
                ' sqrt(3500 / 2.199) ≈ 39.9.
                MLT_DMS_Boden = Math.Sqrt(MLT_RDO_FH_Boden / (MLT_Kont_Spannung * Math.PI))
            End If

            ' One contact area in row 1 with 7 columns: index 1, stress, radius rounded to a whole
            ' number, and four zeros.
            MLT_P_KontaktSp(0, 0) = 1
            MLT_P_KontaktSp(1, 0) = 7
            MLT_P_KontaktSp(1, 1) = 1
            MLT_P_KontaktSp(1, 2) = MLT_Kont_Spannung
            MLT_P_KontaktSp(1, 3) = Math.Round(MLT_DMS_Boden)
            MLT_P_KontaktSp(1, 4) = 0
            MLT_P_KontaktSp(1, 5) = 0
            MLT_P_KontaktSp(1, 6) = 0
            MLT_P_KontaktSp(1, 7) = 0


            '   ############
            '   Punkte Aufnehmen
            MLT_P_BerPunkte(0, 0) = MLT_BerPunkte(0, 0)
            ' Evaluation points are passed with 5 data columns: columns 1..4 are copied and column
            ' 5 is 0. Point column 1 also serves below as the layer index into MLT_Aufbau and
            ' Z_T_FH_ncT.
            For mBerP As Integer = 1 To MLT_BerPunkte(0, 0)
                MLT_P_BerPunkte(mBerP, 0) = 5
                MLT_P_BerPunkte(mBerP, 1) = MLT_BerPunkte(mBerP, 1)
                MLT_P_BerPunkte(mBerP, 2) = MLT_BerPunkte(mBerP, 2)
                MLT_P_BerPunkte(mBerP, 3) = MLT_BerPunkte(mBerP, 3)
                MLT_P_BerPunkte(mBerP, 4) = MLT_BerPunkte(mBerP, 4)
                MLT_P_BerPunkte(mBerP, 5) = 0
            Next


            Dim MLT_dummy_param As Integer = 0
            ' Any nonzero return from AD_MLT_calc becomes code 1. That call fills MLT_P_Ergebnis
            ' and MLT_P_Ergebnis_extra.
            If AD_MLT_Main.AD_MLT_calc(MLT_P_Ergebnis, MLT_P_Aufbau, MLT_P_KontaktSp, MLT_P_BerPunkte, MLT_dummy_param,
                                        MLT_P_Ergebnis_extra) <> 0 Then
                Return 1
            End If

            ' Columns 1..11 repeat the case and point data: case index, case-table columns 2, 3
            ' and 1, the point's layer, that layer's thickness and material key, its temperature,
            ' and point columns 2..4.
            For mBerP = 1 To MLT_BerPunkte(0, 0)
                If MLT_Para_BerOpt(13) = 1 Then
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 1) = MLT_act_ID
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 2) = MLT_ID(CInt(MLT_act_ID), 2)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 3) = MLT_ID(CInt(MLT_act_ID), 3)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 4) = MLT_ID(CInt(MLT_act_ID), 1)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 5) = MLT_BerPunkte(mBerP, 1)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 6) = MLT_Aufbau(MLT_BerPunkte(mBerP, 1), 4)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 7) = MLT_Aufbau(MLT_BerPunkte(mBerP, 1), 2)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 8) = Math.Round(Z_T_FH_ncT(MLT_BerPunkte(mBerP, 1)), 8)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 9) = MLT_BerPunkte(mBerP, 2)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 10) = MLT_BerPunkte(mBerP, 3)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 11) = MLT_BerPunkte(mBerP, 4)
                    ' Result columns: 12..14 take AD_MLT_calc columns 4..6, 15..17 take columns
                    ' 1..3, and 18..20 take columns 10..12 multiplied by 1000.
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 12) = MLT_P_Ergebnis(mBerP, 1, 4)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 13) = MLT_P_Ergebnis(mBerP, 1, 5)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 14) = MLT_P_Ergebnis(mBerP, 1, 6)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 15) = MLT_P_Ergebnis(mBerP, 1, 1)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 16) = MLT_P_Ergebnis(mBerP, 1, 2)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 17) = MLT_P_Ergebnis(mBerP, 1, 3)
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 18) = MLT_P_Ergebnis(mBerP, 1, 10) * 1000
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 19) = MLT_P_Ergebnis(mBerP, 1, 11) * 1000
                    MLT_Daten_Ber_10t(CInt(MLT_act_ID), mBerP, 20) = MLT_P_Ergebnis(mBerP, 1, 12) * 1000

                    If MLT_BerPunkte(0, 1) = 2 Then

                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 1) = MLT_P_Ergebnis_extra(mBerP, 1)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 2) = MLT_P_Ergebnis_extra(mBerP, 2)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 3) = MLT_P_Ergebnis_extra(mBerP, 3)
                        ' Columns 4..6 receive result columns 6, 5 and 4 in reverse order, and
                        ' 10..12 receive columns 12, 11 and 10 multiplied by 1000. Columns 7..9
                        ' are also scaled by 1000; the rest are copied.
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 6) = MLT_P_Ergebnis_extra(mBerP, 4)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 5) = MLT_P_Ergebnis_extra(mBerP, 5)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 4) = MLT_P_Ergebnis_extra(mBerP, 6)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 7) = MLT_P_Ergebnis_extra(mBerP, 7) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 8) = MLT_P_Ergebnis_extra(mBerP, 8) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 9) = MLT_P_Ergebnis_extra(mBerP, 9) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 12) = MLT_P_Ergebnis_extra(mBerP, 10) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 11) = MLT_P_Ergebnis_extra(mBerP, 11) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 10) = MLT_P_Ergebnis_extra(mBerP, 12) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 13) = MLT_P_Ergebnis_extra(mBerP, 13)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 14) = MLT_P_Ergebnis_extra(mBerP, 14)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 15) = MLT_P_Ergebnis_extra(mBerP, 15)

                        ' Two 3x3 matrices, 1-based, with only the diagonal and upper entries set.
                        ' Func_4.AD_math_HauptSp writes three principal values of each into the EW
                        ' arrays.
                        Dim HauptSp_Spa(3, 3) As Double
                        Dim HauptSp_Sp_ält(3, 3) As Double
                        Dim EW_HauptwSp_Spa(3) As Double
                        Dim EW_HauptwSp_Spa_ält(3) As Double
                        ' The first matrix uses the stored, unscaled components from columns 1..6,
                        ' so its principal values go into columns 16, 18 and 20 without scaling.
                        HauptSp_Sp_ält(1, 1) = MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 1)
                        HauptSp_Sp_ält(2, 2) = MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 2)
                        HauptSp_Sp_ält(3, 3) = MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 3)
                        HauptSp_Sp_ält(1, 2) = MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 4)
                        HauptSp_Sp_ält(1, 3) = MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 5)
                        HauptSp_Sp_ält(2, 3) = MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 6)

                        Func_4.AD_math_HauptSp(HauptSp_Sp_ält, EW_HauptwSp_Spa_ält)                       'für Spannungen eindeutig
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 16) = EW_HauptwSp_Spa_ält(1)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 18) = EW_HauptwSp_Spa_ält(2)
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 20) = EW_HauptwSp_Spa_ält(3)

                        ' The second matrix uses the raw result columns 7..12, so its principal
                        ' values are multiplied by 1000 afterwards to match stored columns 7..12;
                        ' they go to columns 17, 19 and 21.
                        HauptSp_Spa(1, 1) = MLT_P_Ergebnis_extra(mBerP, 7)
                        HauptSp_Spa(2, 2) = MLT_P_Ergebnis_extra(mBerP, 8)
                        HauptSp_Spa(3, 3) = MLT_P_Ergebnis_extra(mBerP, 9)
                        HauptSp_Spa(1, 2) = MLT_P_Ergebnis_extra(mBerP, 12)
                        HauptSp_Spa(1, 3) = MLT_P_Ergebnis_extra(mBerP, 11)
                        HauptSp_Spa(2, 3) = MLT_P_Ergebnis_extra(mBerP, 10)

                        Func_4.AD_math_HauptSp(HauptSp_Spa, EW_HauptwSp_Spa)                             'für Spannungsänderungen
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 17) = EW_HauptwSp_Spa(1) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 19) = EW_HauptwSp_Spa(2) * 1000
                        MLT_Daten_Ber_extra_10t(CInt(MLT_act_ID), mBerP, 21) = EW_HauptwSp_Spa(3) * 1000

                    End If

                Else
                    ' Normal mode writes the same layout into MLT_Daten_Ber and
                    ' MLT_Daten_Ber_extra at the case index.
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 1) = MLT_act_ID
                    MLT_Daten_Ber(MLT_act_ID, mBerP, 2) = MLT_ID(CInt(MLT_act_ID), 2)
                    MLT_Daten_Ber(MLT_act_ID, mBerP, 3) = MLT_ID(CInt(MLT_act_ID), 3)
                    MLT_Daten_Ber(MLT_act_ID, mBerP, 4) = MLT_ID(CInt(MLT_act_ID), 1)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 5) = MLT_BerPunkte(mBerP, 1)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 6) = MLT_Aufbau(MLT_BerPunkte(mBerP, 1), 4)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 7) = MLT_Aufbau(MLT_BerPunkte(mBerP, 1), 2)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 8) = Math.Round(Z_T_FH_ncT(MLT_BerPunkte(mBerP, 1)), 8)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 9) = MLT_BerPunkte(mBerP, 2)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 10) = MLT_BerPunkte(mBerP, 3)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 11) = MLT_BerPunkte(mBerP, 4)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 12) = MLT_P_Ergebnis(mBerP, 1, 4)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 13) = MLT_P_Ergebnis(mBerP, 1, 5)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 14) = MLT_P_Ergebnis(mBerP, 1, 6)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 15) = MLT_P_Ergebnis(mBerP, 1, 1)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 16) = MLT_P_Ergebnis(mBerP, 1, 2)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 17) = MLT_P_Ergebnis(mBerP, 1, 3)
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 18) = MLT_P_Ergebnis(mBerP, 1, 10) * 1000
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 19) = MLT_P_Ergebnis(mBerP, 1, 11) * 1000
                    MLT_Daten_Ber(CInt(MLT_act_ID), mBerP, 20) = MLT_P_Ergebnis(mBerP, 1, 12) * 1000


                    If MLT_BerPunkte(0, 1) = 2 Then

                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 1) = MLT_P_Ergebnis_extra(mBerP, 1)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 2) = MLT_P_Ergebnis_extra(mBerP, 2)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 3) = MLT_P_Ergebnis_extra(mBerP, 3)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 6) = MLT_P_Ergebnis_extra(mBerP, 4)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 5) = MLT_P_Ergebnis_extra(mBerP, 5)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 4) = MLT_P_Ergebnis_extra(mBerP, 6)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 7) = MLT_P_Ergebnis_extra(mBerP, 7) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 8) = MLT_P_Ergebnis_extra(mBerP, 8) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 9) = MLT_P_Ergebnis_extra(mBerP, 9) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 12) = MLT_P_Ergebnis_extra(mBerP, 10) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 11) = MLT_P_Ergebnis_extra(mBerP, 11) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 10) = MLT_P_Ergebnis_extra(mBerP, 12) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 13) = MLT_P_Ergebnis_extra(mBerP, 13)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 14) = MLT_P_Ergebnis_extra(mBerP, 14)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 15) = MLT_P_Ergebnis_extra(mBerP, 15)

                        Dim HauptSp_Spa(3, 3) As Double
                        Dim HauptSp_Sp_ält(3, 3) As Double
                        Dim EW_HauptwSp_Spa(3) As Double
                        Dim EW_HauptwSp_Spa_ält(3) As Double
                        HauptSp_Sp_ält(1, 1) = MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 1)
                        HauptSp_Sp_ält(2, 2) = MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 2)
                        HauptSp_Sp_ält(3, 3) = MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 3)
                        HauptSp_Sp_ält(1, 2) = MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 4)
                        HauptSp_Sp_ält(1, 3) = MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 5)
                        HauptSp_Sp_ält(2, 3) = MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 6)

                        Func_4.AD_math_HauptSp(HauptSp_Sp_ält, EW_HauptwSp_Spa_ält)                       'für Spannungen eindeutig
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 16) = EW_HauptwSp_Spa_ält(1)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 18) = EW_HauptwSp_Spa_ält(2)
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 20) = EW_HauptwSp_Spa_ält(3)

                        HauptSp_Spa(1, 1) = MLT_P_Ergebnis_extra(mBerP, 7)
                        HauptSp_Spa(2, 2) = MLT_P_Ergebnis_extra(mBerP, 8)
                        HauptSp_Spa(3, 3) = MLT_P_Ergebnis_extra(mBerP, 9)
                        HauptSp_Spa(1, 2) = MLT_P_Ergebnis_extra(mBerP, 12)
                        HauptSp_Spa(1, 3) = MLT_P_Ergebnis_extra(mBerP, 11)
                        HauptSp_Spa(2, 3) = MLT_P_Ergebnis_extra(mBerP, 10)

                        Func_4.AD_math_HauptSp(HauptSp_Spa, EW_HauptwSp_Spa)                             'für Spannungsänderungen
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 17) = EW_HauptwSp_Spa(1) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 19) = EW_HauptwSp_Spa(2) * 1000
                        MLT_Daten_Ber_extra(CInt(MLT_act_ID), mBerP, 21) = EW_HauptwSp_Spa(3) * 1000

                    End If

                End If

            Next


        Catch ex As Exception
            ' Any exception raised while computing the case, in lookups, helper calls or array
            ' access, returns code 1.
            Return 1
        End Try
    End Function
    ''' <summary>
    ''' Expands the reference-load results. For each load step and TOF_zuord row it rebuilds the
    ''' case index in the same order as AD_MLT_det, copies case and point data, and multiplies the
    ''' reference results by the step's load value divided by 10. Must run after the reference cases
    ''' have filled MLT_Daten_Ber_10t, and it empties the _10t arrays at the end. MLT_Error is
    ''' accepted but not changed.
    ''' </summary>
    Public Shared Sub AD_MLT_det_10t_lin(MLT_Aufbau As Object(,), MLT_BerPunkte As Object(,), MLT_Para_BerOpt As Object(), MLT_H_ALK As Object(,,), MLT_TOF_zuord As Object(,), ByRef MLT_Error As Integer,
                                         ByRef MLT_ID As Object(,))

        Dim MLT_Anz_Zeiten As Integer
        Dim MLT_TOF_Act As Double

        Dim MLT_Index As Long = 0
        Dim MLT_f_TOF As Double

        MLT_Anz_Zeiten = MLT_H_ALK(MLT_Para_BerOpt(6), 0, 1)

        For MLT_IDa = 1 To MLT_Anz_Zeiten
            For MLT_TOF = 1 To MLT_TOF_zuord(0, 0)
                MLT_Index = MLT_Index + 1
                For mBerP = 1 To MLT_BerPunkte(0, 0)
                    ' Columns 1..7 and 9..11 are rebuilt from the case table and the point data in
                    ' the same way AD_MLT_det_calc writes them.
                    MLT_Daten_Ber(MLT_Index, mBerP, 1) = MLT_Index
                    MLT_Daten_Ber(MLT_Index, mBerP, 2) = MLT_ID(MLT_Index, 2)
                    MLT_Daten_Ber(MLT_Index, mBerP, 3) = MLT_ID(MLT_Index, 3)
                    MLT_Daten_Ber(MLT_Index, mBerP, 4) = MLT_ID(MLT_Index, 1)
                    MLT_Daten_Ber(MLT_Index, mBerP, 5) = MLT_BerPunkte(mBerP, 1)
                    MLT_Daten_Ber(MLT_Index, mBerP, 6) = MLT_Aufbau(MLT_BerPunkte(mBerP, 1), 4)
                    MLT_Daten_Ber(MLT_Index, mBerP, 7) = MLT_Aufbau(MLT_BerPunkte(mBerP, 1), 2)
                    ' Temperature does not depend on the load step, so the row's reference value
                    ' is copied unscaled.
                    MLT_Daten_Ber(MLT_Index, mBerP, 8) = MLT_Daten_Ber_10t(MLT_TOF, mBerP, 8)
                    MLT_Daten_Ber(MLT_Index, mBerP, 9) = MLT_BerPunkte(mBerP, 2)
                    MLT_Daten_Ber(MLT_Index, mBerP, 10) = MLT_BerPunkte(mBerP, 3)
                    MLT_Daten_Ber(MLT_Index, mBerP, 11) = MLT_BerPunkte(mBerP, 4)

                    MLT_TOF_Act = MLT_ID(MLT_Index, 1)

                    ' The reference cases used 10 as the load value, so a step whose MLT_H_ALK
                    ' value is 25 gives the factor 2.5. That factor is applied to result columns
                    ' 12..20 and to all 21 extra columns.
                    MLT_f_TOF = MLT_H_ALK(MLT_Para_BerOpt(6), MLT_TOF_Act, 1) / 10     '10t Schritte Faktoren in Liniears.Math. durch 10

                    For value = 12 To 20
                        MLT_Daten_Ber(MLT_Index, mBerP, value) = MLT_Daten_Ber_10t(MLT_TOF, mBerP, value) * MLT_f_TOF
                    Next

                    If MLT_BerPunkte(0, 1) = 2 Then
                        ' All extra columns are multiplied, including the principal values in
                        ' 16..21, which are not recomputed here.
                        For value = 1 To 21
                            MLT_Daten_Ber_extra(MLT_Index, mBerP, value) = MLT_Daten_Ber_extra_10t(MLT_TOF, mBerP, value) * MLT_f_TOF
                        Next
                    End If

                Next

            Next

        Next

        ' The per-row arrays are replaced by one-element arrays holding 0; AD_MLT_det allocates
        ' them again on its next reference-load run.
        ReDim MLT_Daten_Ber_10t(0, 0, 0)
        MLT_Daten_Ber_10t(0, 0, 0) = 0
        ReDim MLT_Daten_Ber_extra_10t(0, 0, 0)
        MLT_Daten_Ber_extra_10t(0, 0, 0) = 0

    End Sub

End Class
