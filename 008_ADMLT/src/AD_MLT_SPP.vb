''' <summary>
''' Computes, for one case index, the response of a layered structure at a set of nodes and keeps
''' the results in two shared arrays. Depending on temp_Para_BerOpt(2), each layer first gets a
''' temperature at its mid-depth, then a stiffness from the material table and a value for ASF.
''' Layer, load and node tables are then built and passed to AD_MLT_Main.AD_MLT_calc. The returned
''' per-node values are copied, rescaled and reduced to principal values. Both shared arrays are
''' never allocated here, so the caller must size them before the first call; each call writes only
''' the entries for its temp_act_ID.
''' </summary>
Public Class AD_MLT_SPP
    ''' <summary>
    ''' Per-node results, indexed (node, case, slot 1..18); slots 1 to 9 hold unscaled values and
    ''' slots 10 to 18 values multiplied by 1000.
    ''' </summary>
    Public Shared MLT_SPP_Daten_Ber_10t(,,) As Object
    ''' <summary>
    ''' Layer temperatures, indexed (layer, case), written once per layer on every full pass.
    ''' </summary>
    Public Shared MLT_SPP_Daten_T(,) As Object

    ''' <summary>
    ''' Returns 0 on success or when the case is skipped, 1 when the solver reports non-zero, 230
    ''' for a layer stiffness of zero or below, and 231 for an ASF of zero or below; no other value
    ''' is assigned.
    ''' </summary>
    Public Shared Function AD_MLT_SPP_BerBeanspruch(ByVal temp_act_ID As Integer, ByVal temp_Aufbau(,) As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Para_ncT_TG(,) As Double, ByVal temp_Para_RDO09_TG() As Double, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_SModul_MDB() As Double, ByVal temp_Para_KontaktSp() As Object) As Integer
        Dim i_ncT_TG As Integer
        Dim j_aufbau_sp As Integer
        Dim i As Integer

        Dim actual_BST As Double
        Dim sp_Dicke As Double
        Dim sp_Radius As Double
        Dim sp_ASF As Double
        Dim sp_T_sum As Double

        ' Row 0 of temp_Aufbau and temp_KoordKn holds the count of layers and of nodes, so every
        ' table is sized from those counts, with row 0 kept for headers.
        Dim Berechnung_FEM(0 To temp_Aufbau(0, 0), 0 To 5) As Double
        Dim Berechnung_Last(0 To 1, 0 To 7) As Double
        Dim Berechnung_Daten(0 To temp_KoordKn(0, 0), 0 To 1, 0 To 15) As Double
        Dim temp_ergebnis(0 To temp_KoordKn(0, 0), 0 To 21) As Object
        Dim Berechnung_Koord(0 To temp_KoordKn(0, 0), 0 To 5) As Double

        Dim j As Integer

        Dim solve_ergebnis As Double
        Dim Anz_Ber_Glied As Integer


        ' Index 0 holds the reference temperature the per-layer values are derived from; layers
        ' use 1 to n. If temp_Para_BerOpt(2) is neither 1 nor 2, every temperature stays 0.
        Dim AD_MLT_SPP_TGrad(temp_Aufbau(0, 0)) As Double
        Dim AD_MLT_SPP_ASF(temp_Aufbau(0, 0)) As Double
        Dim AD_MLT_SPP_sp_Ein_Steif0(temp_Aufbau(0, 0)) As Double


        If temp_Para_BerOpt(2) = 1 Then
            i_ncT_TG = temp_TOF_zuord(temp_act_ID, 1)
            AD_MLT_SPP_TGrad(0) = temp_TOF_zuord(temp_act_ID, 3)
            ' When the looked-up entry is 0, all 18 slots of this case are zeroed for every node,
            ' so readers of the shared array see zeros rather than values left by an earlier call.
            ' The function then returns 0 without solving.
            If temp_H_T_ncT(temp_Para_BerOpt(4), i_ncT_TG, temp_TOF_zuord(temp_act_ID, 2)) = 0 Then
                For i = 1 To temp_KoordKn(0, 0)
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 1) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 2) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 3) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 4) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 5) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 6) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 7) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 8) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 9) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 10) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 11) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 12) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 13) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 14) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 15) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 16) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 17) = 0
                    MLT_SPP_Daten_Ber_10t(i, temp_act_ID, 18) = 0
                Next i
                GoTo AD_MLT_SPP_BerBeanspruch_fin
            End If
        End If

        If temp_Para_BerOpt(2) = 2 Then
            ' The Double is converted back to Integer wherever it is used as an index.
            actual_BST = temp_act_ID
            AD_MLT_SPP_TGrad(0) = temp_TOF_zuord(actual_BST, 2)
        End If

        ' Ablauf Berechung der Spannung und Dehnung jeder einzelnen Schicht
        For j_aufbau_sp = 1 To temp_Aufbau(0, 0)
            If temp_Para_BerOpt(2) = 1 Then
                If j_aufbau_sp = 1 Then
                    ' Depth to the middle of the first layer, scaled by a tenth; a thickness of 80
                    ' gives 4.
                    sp_Dicke = temp_Aufbau(j_aufbau_sp, 4) / 2 / 10
                Else
                    ' Deeper layers add half their thickness to column 5 of the previous row. The
                    ' last layer (when there is more than one) matches neither branch, so it keeps
                    ' the depth of the layer above.
                    If j_aufbau_sp > 1 And j_aufbau_sp < temp_Aufbau(0, 0) Then
                        sp_Dicke = (temp_Aufbau(j_aufbau_sp - 1, 5) + (temp_Aufbau(j_aufbau_sp, 4) / 2)) / 10
                    End If
                End If

                ' Temperatur an der Mitte der Schichtdicke
                If sp_Dicke >= 35 Then
                    ' Depths of 35 and more are passed as 35, so all layers below that depth share
                    ' one temperature.
                    AD_MLT_SPP_TGrad(j_aufbau_sp) = AD_1.Func_1.Func_T_ncT(i_ncT_TG, AD_MLT_SPP_TGrad(0), 35, temp_Para_ncT_TG)
                Else
                    AD_MLT_SPP_TGrad(j_aufbau_sp) = AD_1.Func_1.Func_T_ncT(i_ncT_TG, AD_MLT_SPP_TGrad(0), sp_Dicke, temp_Para_ncT_TG)
                End If

                ' Mode 1 temperatures are clamped to at least -20; mode 2 has no clamp.
                If AD_MLT_SPP_TGrad(j_aufbau_sp) < -20 Then AD_MLT_SPP_TGrad(j_aufbau_sp) = -20
            End If

            If temp_Para_BerOpt(2) = 2 Then
                If j_aufbau_sp = 1 Then
                    ' Same mid-depth rule as mode 1, but without the division by 10.
                    sp_Dicke = temp_Aufbau(j_aufbau_sp, 4) / 2
                Else
                    If j_aufbau_sp > 1 And j_aufbau_sp < temp_Aufbau(0, 0) Then
                        sp_Dicke = temp_Aufbau(j_aufbau_sp - 1, 5) + (temp_Aufbau(j_aufbau_sp, 4) / 2)
                    End If
                End If

                AD_MLT_SPP_TGrad(j_aufbau_sp) = AD_1.Func_1.Func_T_RDO(temp_Para_RDO09_TG(temp_TOF_zuord(actual_BST, 1)), AD_MLT_SPP_TGrad(0), sp_Dicke)
            End If

            MLT_SPP_Daten_T(j_aufbau_sp, temp_act_ID) = AD_MLT_SPP_TGrad(j_aufbau_sp)

            ' Material der Schicht in der Steifigkeitsdatenbank suchen
            i = 1
            ' Linear search from row 1 for the layer's material. There is no bound, so a material
            ' that is absent runs past the table and the array access throws.
            Do Until temp_Aufbau(j_aufbau_sp, 2) = temp_MDB_Daten_Steif(i, 1)
                i = i + 1
            Loop

            ' feste Schicht ADS, ABS, ATS
            If temp_MDB_Daten_Steif(i, 2) = "ADS" Or temp_MDB_Daten_Steif(i, 2) = "ABS" Or temp_MDB_Daten_Steif(i, 2) = "ATS" Then
                ' Row 0, column 1 of the table selects the stiffness formula: 1, 2, or 3/4. Any
                ' other value leaves the stiffness at 0, which then returns 230.
                If temp_MDB_Daten_Steif(0, 1) = 1 Then
                    AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) = AD_1.Func_1.E_Modul_Typ1(temp_MDB_Daten_Steif(i, 3), temp_MDB_Daten_Steif(i, 4), AD_MLT_SPP_TGrad(j_aufbau_sp), temp_Para_BerOpt(8), temp_MDB_Daten_Steif(i, 7), temp_MDB_Daten_Steif(i, 8), temp_MDB_Daten_Steif(i, 5), temp_MDB_Daten_Steif(i, 6))
                End If

                If temp_MDB_Daten_Steif(0, 1) = 2 Then
                    AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) = AD_1.Func_1.E_Modul_polynom(temp_MDB_Daten_Steif(i, 3), temp_MDB_Daten_Steif(i, 4), temp_MDB_Daten_Steif(i, 5), temp_MDB_Daten_Steif(i, 6), temp_MDB_Daten_Steif(i, 7), temp_MDB_Daten_Steif(i, 8), AD_MLT_SPP_TGrad(j_aufbau_sp))
                End If

                If temp_MDB_Daten_Steif(0, 1) = 4 Or temp_MDB_Daten_Steif(0, 1) = 3 Then
                    AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) = AD_1.Func_1.E_Modul_Typ3(temp_MDB_Daten_Steif(i, 8), temp_MDB_Daten_Steif(i, 3), temp_MDB_Daten_Steif(i, 4), temp_MDB_Daten_Steif(i, 5), temp_MDB_Daten_Steif(i, 6), temp_MDB_Daten_Steif(i, 7), temp_Para_BerOpt(8), AD_MLT_SPP_TGrad(j_aufbau_sp))
                End If
            Else
                'FE-Deckschicht HGT
                If temp_MDB_Daten_Steif(i, 2) = "HGT" Then
                    ' HGT and Boden take column 3 directly, while FSS and ToB take temp_SModul_MDB
                    ' at the same row. A type matching none of the six names keeps 0 and ends with
                    ' 230.
                    AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) = temp_MDB_Daten_Steif(i, 3)
                End If
                If temp_MDB_Daten_Steif(i, 2) = "FSS" Then
                    AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) = temp_SModul_MDB(i)
                End If
                If temp_MDB_Daten_Steif(i, 2) = "ToB" Then
                    AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) = temp_SModul_MDB(i)
                End If
                If temp_MDB_Daten_Steif(i, 2) = "Boden" Then
                    AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) = temp_MDB_Daten_Steif(i, 3)
                End If
            End If

            If AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp) <= 0 Then
                AD_MLT_SPP_BerBeanspruch = 230
                GoTo AD_MLT_SPP_BerBeanspruch_fin
            End If

            If temp_MDB_Daten_Steif(i, 8) <> 0 Then
                If temp_Para_BerOpt(1) = 1 Then
                    ' Logistic in the temperature converted to Fahrenheit, bounded between 0.15
                    ' and 0.50; at 20 °C: 68 °F, exp(3.1849-2.8784)=1.359, 0.35/2.359=0.148,
                    ' giving about 0.298.
                    AD_MLT_SPP_ASF(j_aufbau_sp) = 0.15 + 0.35 / (1 + Math.Exp(3.1849 - 0.04233 * (1.8 * AD_MLT_SPP_TGrad(j_aufbau_sp) + 32)))
                End If
                If temp_Para_BerOpt(1) = 2 Then
                    AD_MLT_SPP_ASF(j_aufbau_sp) = temp_Aufbau(j_aufbau_sp, 7)
                End If
            Else
                AD_MLT_SPP_ASF(j_aufbau_sp) = temp_Aufbau(j_aufbau_sp, 7)
            End If

            ' A temp_Para_BerOpt(1) other than 1 or 2 with column 8 non-zero leaves ASF at 0 and
            ' also lands here.
            If AD_MLT_SPP_ASF(j_aufbau_sp) <= 0 Then
                AD_MLT_SPP_BerBeanspruch = 231
                GoTo AD_MLT_SPP_BerBeanspruch_fin
            End If

        Next j_aufbau_sp

        Berechnung_FEM(0, 0) = temp_Aufbau(0, 0)

        For j_aufbau_sp = 1 To temp_Aufbau(0, 0)
            ' One row per layer: constant 5, layer number, thickness, stiffness, ASF and column 6
            ' of the layer row.
            Berechnung_FEM(j_aufbau_sp, 0) = 5
            Berechnung_FEM(j_aufbau_sp, 1) = j_aufbau_sp
            Berechnung_FEM(j_aufbau_sp, 2) = temp_Aufbau(j_aufbau_sp, 4)

            ' The stiffness is rounded to a whole number before solving, while ASF is passed
            ' unrounded.
            Berechnung_FEM(j_aufbau_sp, 3) = Math.Round(AD_MLT_SPP_sp_Ein_Steif0(j_aufbau_sp))
            Berechnung_FEM(j_aufbau_sp, 4) = AD_MLT_SPP_ASF(j_aufbau_sp)
            Berechnung_FEM(j_aufbau_sp, 5) = temp_Aufbau(j_aufbau_sp, 6)
        Next j_aufbau_sp

        If temp_Para_KontaktSp(1) = 1 Then
            sp_Radius = temp_Para_KontaktSp(2)
            ' Radius given, pressure derived: half of 10·1000·temp_Para_BerOpt(12) over the circle
            ' area. For instance, 10 and radius 15 give 50000/706.86 ≈ 70.7.
            sp_ASF = Math.PI * sp_Radius ^ 2
            sp_T_sum = 10 * (1000 * temp_Para_BerOpt(12)) / 2 / sp_ASF
        End If

        If temp_Para_KontaktSp(1) = 2 Then
            sp_T_sum = temp_Para_KontaktSp(3)
            ' The same relation solved for the radius; a pressure of 70.7 with 10 returns about
            ' 15. If temp_Para_KontaktSp(1) is neither 1 nor 2, both stay 0.
            sp_Radius = Math.Sqrt(10 * (1000 * temp_Para_BerOpt(12)) / 2 / (sp_T_sum * Math.PI))
        End If

        ' A single load row. The pressure is stored unrounded, but the radius is rounded, so in
        ' mode 1 the pressure comes from the exact radius.
        Berechnung_Last(0, 0) = 1
        Berechnung_Last(1, 0) = 7
        Berechnung_Last(1, 1) = 1
        Berechnung_Last(1, 2) = sp_T_sum
        Berechnung_Last(1, 3) = Math.Round(sp_Radius)
        Berechnung_Last(1, 4) = 0
        Berechnung_Last(1, 5) = 0
        Berechnung_Last(1, 6) = 0
        Berechnung_Last(1, 7) = 0

        Berechnung_Koord(0, 0) = temp_KoordKn(0, 0)
        For j_aufbau_sp = 1 To temp_KoordKn(0, 0)
            ' Column 3 of each node goes first and column 1 second, and column 2 is stored negated
            ' in column 4.
            Berechnung_Koord(j_aufbau_sp, 0) = 5
            Berechnung_Koord(j_aufbau_sp, 1) = temp_KoordKn(j_aufbau_sp, 3)
            Berechnung_Koord(j_aufbau_sp, 2) = temp_KoordKn(j_aufbau_sp, 1)
            Berechnung_Koord(j_aufbau_sp, 3) = 0
            Berechnung_Koord(j_aufbau_sp, 4) = -temp_KoordKn(j_aufbau_sp, 2)
            Berechnung_Koord(j_aufbau_sp, 5) = 0
        Next

        Anz_Ber_Glied = 0
        temp_ergebnis(0, 0) = 1

        ' Berechnung_Daten is passed all zeros; only a zero return counts as success.
        solve_ergebnis = AD_MLT_Main.AD_MLT_calc(Berechnung_Daten, Berechnung_FEM, Berechnung_Last, Berechnung_Koord, Anz_Ber_Glied, temp_ergebnis)

        If solve_ergebnis <> 0 Then
            AD_MLT_SPP_BerBeanspruch = 1
        Else
            Dim df_F_Schubrechteck(0 To 3) As Double
            Dim df_F_Schubkreis(0 To 3) As Double

            For j = 1 To temp_KoordKn(0, 0)
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 1) = temp_ergebnis(j, 1)
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 2) = temp_ergebnis(j, 2)
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 3) = temp_ergebnis(j, 3)
                ' Solver columns 4 to 6 are stored in reverse, so slots 4, 5 and 6 hold the (1,2),
                ' (1,3) and (2,3) components used for the matrix below.
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 6) = temp_ergebnis(j, 4)
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 5) = temp_ergebnis(j, 5)
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 4) = temp_ergebnis(j, 6)

                ' Solver columns 7 to 12 are scaled by 1000; columns 10 to 12 are reversed into
                ' slots 15 to 13, like slots 4 to 6.
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 10) = temp_ergebnis(j, 7) * 1000 '(+/-)  sigmaM x.x    ** Nennnormalspannung [kN/m]
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 11) = temp_ergebnis(j, 8) * 1000 '(+/-)  sigmaM y.y    **
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 12) = temp_ergebnis(j, 9) * 1000 '(+/-)  sigmaM xy.y   **

                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 15) = temp_ergebnis(j, 10) * 1000 '(+/-)  sigm AO xz    **    Hauptspannung
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 14) = temp_ergebnis(j, 11) * 1000 '(+/-)  sigm AO yz    **
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 13) = temp_ergebnis(j, 12) * 1000 '(+/-)  sigm AO tau    **

                ' A Dim with bounds inside the loop allocates a new zeroed array on each pass, so
                ' no node sees another node's entries.
                Dim Berechnung_Spannung(0 To 3, 0 To 3) As Double
                Dim Berechnung_Hauptsp(0 To 3) As Double

                Berechnung_Spannung(1, 1) = temp_ergebnis(j, 1)
                Berechnung_Spannung(2, 2) = temp_ergebnis(j, 2)
                Berechnung_Spannung(3, 3) = temp_ergebnis(j, 3)

                ' Only the diagonal and the upper triangle are filled; the lower entries stay 0.
                Berechnung_Spannung(1, 2) = temp_ergebnis(j, 6)
                Berechnung_Spannung(1, 3) = temp_ergebnis(j, 5)
                Berechnung_Spannung(2, 3) = temp_ergebnis(j, 4)

                Call AD_1.Func_4.AD_math_HauptSp(Berechnung_Spannung, Berechnung_Hauptsp)

                ' The principal values of the unscaled components are stored without the factor of
                ' 1000.
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 7) = Berechnung_Hauptsp(1) '(+/-)  sigmaAO       **    Hauptspannung
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 8) = Berechnung_Hauptsp(2) '(+/-)  sigm AO      **
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 9) = Berechnung_Hauptsp(3) '(+/-)  taoAO        **

                Dim Berechnung_Spannung_dyn(0 To 3, 0 To 3) As Double
                Dim Berechnung_Hauptsp_dyn(0 To 3) As Double

                Berechnung_Spannung_dyn(1, 1) = temp_ergebnis(j, 7)
                Berechnung_Spannung_dyn(2, 2) = temp_ergebnis(j, 8)
                Berechnung_Spannung_dyn(3, 3) = temp_ergebnis(j, 9)

                Berechnung_Spannung_dyn(1, 2) = temp_ergebnis(j, 12)
                Berechnung_Spannung_dyn(1, 3) = temp_ergebnis(j, 11)
                Berechnung_Spannung_dyn(2, 3) = temp_ergebnis(j, 10)

                Call AD_1.Func_4.AD_math_HauptSp(Berechnung_Spannung_dyn, Berechnung_Hauptsp_dyn)
                ' Here the principal values are computed from the unscaled components first, then
                ' multiplied by 1000 on storing.
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 16) = Berechnung_Hauptsp_dyn(1) * 1000 '  sigmaAO       **    Hauptspannung
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 17) = Berechnung_Hauptsp_dyn(2) * 1000 '  sigm AO      **
                MLT_SPP_Daten_Ber_10t(j, temp_act_ID, 18) = Berechnung_Hauptsp_dyn(3) * 1000 '  taoAO        **

                'Zur Bewertung der statischen Beanspruchung unter Berücksichtigung der max. Dehnungen produzierbarer Schichten (=Anwendung des vorl. Merkblattes)  ==> Gefahr erhöhter Rissbildung       ** siehe Dok. für Def. von Schubspannungen
                df_F_Schubrechteck(1) = temp_ergebnis(j, 16) '(+/-) CALC S(1) L(MAX) **
                df_F_Schubkreis(1) = temp_ergebnis(j, 17) * 1000 '(+/-) CALC S(1) R(MAX) **
                df_F_Schubrechteck(2) = temp_ergebnis(j, 18) '(+/-) CALC S(2) L(yz)  **
                df_F_Schubkreis(2) = temp_ergebnis(j, 19) * 1000 '(+/-) CALC S(2) R(max) **
                df_F_Schubrechteck(3) = temp_ergebnis(j, 20) '(+/-) CALC S(3) L(max) **
                df_F_Schubkreis(3) = temp_ergebnis(j, 21) * 1000 '(+/-) CALC S(3) R(max) **

            Next j
        End If

' Every early exit jumps here, and the function returns whatever code was set, which is 0 if none
' was.
AD_MLT_SPP_BerBeanspruch_fin:
    End Function

End Class
