' Computes per-element quantities for an incremental load step and runs a driver step that
' sequences other routines. D013_9 and D013_10 build an element load column from per-node stored
' vectors scaled by the step increment, obtain an element stiffness, and return their product in
' KLo. D013_11 integrates a 16×16 stiffness for an eight-node element with two degrees of freedom
' per node, and D013_9 calls it when Pa(81) is in 20–29. All routines read the module-wide arrays
' Pa, NlPar, ElPar and ndofn, so those must be filled before any of them is called.
Option Strict Off
Option Explicit On

Imports AD_MatLib1.MatLib
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_3

Partial Module Block_D

    ''' <summary>
    ''' Returns KLo = KT·KL for element ENr. Here KL mixes a quadratic term (H_KV_d_new) and a
    ''' linear term (H_K3_d_new) in the step increment. If Pa(81) is outside both 20–29 and 30–39,
    ''' KT stays all zero, so KLo is zero.
    ''' </summary>
    Public Sub D013_9(ENr As Int32, ByRef KLo As Double(,))

        Dim ex As Double
        Dim zae As Int32
        Dim ii As Int32, ie As Int32, sa As Int32, sb As Int32, j As Int32, s As Int32, t As Int32
        Dim ia1x As Int32, ie1 As Int32, ia2x As Int32
        Dim ia As Int32, ib As Int32, [is] As Int32, isz As Int32
        Dim KT As Double(,), KL As Double(,)
        Dim kd1 As Double(,), kd2 As Double(,), kd3 As Double(,), kd4 As Double(,)
        Dim k1 As Double(,)

        ' KL is a single column (column index 0) holding ndofn entries for each node; row 0 is left
        ' unused.
        ReDim KT(8 * ndofn, 8 * ndofn), KL(8 * ndofn, 0)
        ReDim k1(1, 1), kd1(1, 1), kd2(1, 1), kd3(1, 1), kd4(1, 1)

        If Pa(76) = 3 Then
            ReDim k1(4 * ndofn, 4 * ndofn), kd1(4 * ndofn, 4 * ndofn), kd2(4 * ndofn, 4 * ndofn), kd3(4 * ndofn, 4 * ndofn), kd4(4 * ndofn, 4 * ndofn)
        End If

        '       Einzel(Fremd) Element Kraft-Vector
        ex = NlPar(Pa(13), 9) - NlPar(Pa(13) - 1, 9)

        ' ie counts only the nonzero node slots among ElPar(ENr,4..23), so the nodes are packed
        ' densely. With ndofn = 2, the third nonzero node and t = 2 fill row 2 + 2·2 = 6.
        ie = 0
        For s = 1 To 20
            ii = Math.Abs(ElPar(ENr, 3 + s))
            If ii > 0 Then
                ie = ie + 1
                For t = 1 To ndofn
                    KL(t + ndofn * (ie - 1), 0) = 0.5 * ex * ex * H_KV_d_new(H_KV_j_new(ii), t) + _
                      ex * H_K3_d_new(H_K3_j_new(ii), t)
                Next t
            End If
        Next s

        ' With Pa(76) = 3 the stiffness goes into k1 instead, which is scattered into KT below
        ' together with the kd blocks.
        If Pa(81) >= 30 And Pa(81) <= 39 Then
            If Pa(76) <> 3 Then
                D013_4(ENr, KT)
            Else
                D013_4(ENr, k1)
            End If
        End If

        If Pa(81) >= 20 And Pa(81) <= 29 Then
            If Pa(76) <> 3 Then
                D013_11(ENr, KT)
            Else
                D013_11(ENr, k1)
            End If
        End If

        ' Scatters the 4·ndofn-square blocks into KT. For each node s, rows sa+1, sa+2 get k1+kd1
        ' and kd2, and rows sb+1, sb+2 get kd3 and kd4. With ndofn = 4 and s = 2: sa = 4, sb = 6,
        ' and block rows ie = 3, 4 go to KT rows 5, 6 and 7, 8.
        If Pa(76) = 3 Then
            Stop
            ie = 0
            For s = 1 To 2 * ndofn
                sa = ndofn * (s - 1)
                ' CInt rounds sa + ndofn/2 to the nearest integer, so an odd ndofn lands on a
                ' rounded offset.
                sb = CInt(sa + ndofn / 2.0)
                For j = 1 To 2
                    ie = ie + 1
                    ia1x = sa + j
                    ia2x = sb + j
                    ie1 = 0
                    For t = 1 To 2 * ndofn
                        ia = ndofn * (t - 1)
                        ib = CInt(ia + ndofn / 2.0)
                        For zae = 1 To 2
                            ie1 = ie1 + 1
                            [is] = ia + zae
                            isz = ib + zae
                            KT(ia1x, [is]) = k1(ie, ie1) + kd1(ie, ie1)
                            KT(ia1x, isz) = kd2(ie, ie1)
                            KT(ia2x, [is]) = kd3(ie, ie1)
                            KT(ia2x, isz) = kd4(ie, ie1)
                        Next
                    Next t
                Next j
            Next s
        End If

        KLo = Multiply(KT, KL)

        ' Shrinks the large work arrays right after the product, since KLo already holds the
        ' result.
        ReDim KT(1, 1)
        If Pa(76) = 3 Then
            ReDim k1(1, 1), kd1(1, 1), kd2(1, 1), kd3(1, 1), kd4(1, 1)
        End If

    End Sub

    ''' <summary>
    ''' Same structure as D013_9, but the load column is linear in the increment (ex times
    ''' H_KV_d_new only). The Pa(76) = 3 scatter uses k1 and three kd blocks, with k1 alone in the
    ''' upper-left position.
    ''' </summary>
    Public Sub D013_10(ENr As Int32, ByRef KLo As Double(,))

        Dim ex As Double
        Dim zae As Int32
        Dim ii As Int32, ie As Int32, sa As Int32, sb As Int32, j As Int32, s As Int32, t As Int32
        Dim ia1x As Int32, ie1 As Int32, ia2x As Int32
        Dim ia As Int32, ib As Int32, [is] As Int32, isz As Int32
        Dim KT As Double(,), KL As Double(,)
        Dim kd1 As Double(,), kd2 As Double(,), kd3 As Double(,)
        Dim k1 As Double(,)

        ' In this routine KL is a column (column index 0), as in D013_9.
        ReDim KT(8 * ndofn, 8 * ndofn), KL(8 * ndofn, 0)
        ReDim k1(1, 1), kd1(1, 1), kd2(1, 1), kd3(1, 1)

        If Pa(76) = 3 Then
            ReDim k1(4 * ndofn, 4 * ndofn), kd1(4 * ndofn, 4 * ndofn), kd2(4 * ndofn, 4 * ndofn), kd3(4 * ndofn, 4 * ndofn)
        End If

        '       Einzel(Fremd) Element Kraft-Vector
        ex = NlPar(Pa(13), 9) - NlPar(Pa(13) - 1, 9)

        ie = 0
        For s = 1 To 20
            ii = Math.Abs(ElPar(ENr, 3 + s))
            If ii > 0 Then
                ie = ie + 1
                For t = 1 To ndofn
                    KL(t + ndofn * (ie - 1), 0) = ex * H_KV_d_new(H_KV_j_new(ii), t)
                Next t
            End If
        Next s

        If Pa(81) >= 30 And Pa(81) <= 39 AndAlso Pa(76) <> 3 Then

            Stop

        End If

        If Pa(81) >= 20 And Pa(81) <= 29 AndAlso Pa(76) <> 3 Then

            Stop

        End If

        If Pa(76) = 3 Then
            Stop
            ie = 0
            For s = 1 To 2 * ndofn
                sa = ndofn * (s - 1)
                sb = CInt(sa + ndofn / 2.0)
                For j = 1 To 2
                    ie = ie + 1
                    ia1x = sa + j
                    ia2x = sb + j
                    ie1 = 0
                    For t = 1 To 2 * ndofn
                        ia = ndofn * (t - 1)
                        ib = CInt(ia + ndofn / 2.0)
                        For zae = 1 To 2
                            ie1 = ie1 + 1
                            [is] = ia + zae
                            isz = ib + zae
                            KT(ia1x, [is]) = k1(ie, ie1)
                            KT(ia1x, isz) = kd1(ie, ie1)
                            KT(ia2x, [is]) = kd2(ie, ie1)
                            KT(ia2x, isz) = kd3(ie, ie1)
                        Next
                    Next t
                Next j
            Next s
        End If

        KLo = Multiply(KT, KL)

    End Sub

    ''' <summary>
    ''' Accumulates into STF(1..16,1..16) the sum over 3×3 Gauss points of Bᵀ·C·B·wᵢ·wⱼ·DJ·|Jdet|.
    ''' D013_1, D013_3 and D013_3a supply the shape derivatives, the Jacobian data and the Jacobian
    ''' determinant at each point.
    ''' </summary>
    Public Sub D013_11(ENr As Int32, ByRef STF As Double(,))

        Dim RDKA As Double(), DJ As Double
        Dim i As Int32, i1 As Int32, i2 As Int32, i3 As Int32, i4 As Int32, j1 As Int32
        Dim k As Int32, IP As Int32
        Dim ksi As Double, eta As Double, dph As Double(,), dz As Double
        Dim j As Int32
        Dim dett As Double
        Dim ajik As Double, Jdet As Double
        Dim B(,) As Double, BT(,) As Double, Jd(,) As Double, QT(,) As Double
        Dim y(,) As Double, cmkv(,) As Double
        Dim NS As Int32
        Dim zaehler As Int32, e As Int32, ie As Int32, et As Int32
        Dim GauP As Double(), GauG As Double()
        Dim BB As Double(,), TTB As Double(,), StrainVec As Double()

        ReDim RDKA(16), cmkv(4, 4), Jd(2, 2), QT(2, 2), y(16, 16)
        ReDim GauP(10), GauG(10), dph(3, 8), B(4, 16), BT(16, 4)
        ReDim BB(0, 2), TTB(0, 2), StrainVec(1)

        '     Retrieving Material Parameter
        NS = 3

        k = 3

        ' RDKA holds the two KnKLS coordinates of the eight nodes in pairs. Nodes 1–4 come from
        ' ElPar(ENr,4..7) and nodes 5–8 from ElPar(ENr,12..15), so slots 8..11 are skipped.
        i = 1
        Do
            RDKA(1 + (i - 1) * 2) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 1)
            RDKA(2 + (i - 1) * 2) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 2)
            i = i + 1
        Loop While i <= 4

        i = 5
        Do
            RDKA(1 + (i - 1) * 2) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 1)
            RDKA(2 + (i - 1) * 2) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 2)
            i = i + 1
        Loop While i <= 8

        ' Pa(62) = 1 takes a fixed material matrix from D00_1E. For Pa(62) > 1, cmkv is refilled
        ' per integration point from StrainVec further down.
        If Pa(62) = 1 Then
            D00_1E(NS, ElPar(ENr, 3), 4, cmkv)
        End If

        If Pa(62) > 1 Then
            If Pa(63) = 1 Then
                Math.Abs(SZo(ENr))
            Else
                ' StrainVec holds 60·3^ndime values from this element's row of H_SP_d. Each
                ' integration point reads its own block of 60.
                ReDim StrainVec(CInt(60 * (3 ^ ndime)))
                For i = 1 To CInt(60 * (3 ^ ndime))
                    StrainVec(i) = H_SP_d(H_SP_j(ENr), i)
                Next i
            End If
        End If


        ADFEM_Func.GauKo(GauP, GauG, k)


        For i = 1 To k
            ' Maps the points and weights returned by GauKo onto [-1,1]. A point g becomes 2g − 1
            ' (0.5 → 0) and each weight is doubled, so the weights of one direction sum to 2
            ' instead of 1.
            GauP(i) = GauP(i) * 2.0 - 1.0 '.. !!!  ((g-1) ist notwendig!)
            GauG(i) = GauG(i) * 2.0 '..
        Next i
        i = 1
        Do
            j = 1
            Do
                STF(i, j) = 0.0
                j = j + 1
            Loop While j <= 8 * 2
            i = i + 1
        Loop While i <= 8 * 2 '..      Element_Kv Startwerte

        IP = 0

        For i1 = 1 To k
            ksi = GauP(i1)
            For i2 = 1 To k
                eta = GauP(i2)
                IP = IP + 1

                D013_1(dph, ksi, eta)


                D013_3(ksi, eta, DJ, Jd, dett, QT, RDKA)
                D013_3a(ksi, eta, Jdet, dz, RDKA)


                ajik = Math.Abs(Jdet)

                ' Clamps the determinant magnitude to at least 1e-6. This value both divides row 3
                ' of B and weights the integral, so a near-zero Jacobian cannot cause a division
                ' by zero.
                If ajik < 0.000001 Then
                    ajik = 0.000001
                End If

                ' Builds B column pair 2·i4−1, 2·i4 for node i4. Rows 1 and 2 take the
                ' QT-transformed derivatives, row 3 takes dph(1,i4)/ajik on the first DOF, and row
                ' 4 takes the cross term on both DOFs.
                For i4 = 1 To 8
                    BB(0, 1) = dph(2, i4)
                    BB(0, 2) = dph(3, i4)

                    TTB = Multiply(QT, BB)

                    B(1, 1 + 2 * (i4 - 1)) = TTB(0, 1)
                    B(2, 2 + 2 * (i4 - 1)) = TTB(0, 2)
                    B(3, 1 + 2 * (i4 - 1)) = dph(1, i4) / ajik
                    B(4, 1 + 2 * (i4 - 1)) = TTB(0, 2)
                    B(4, 2 + 2 * (i4 - 1)) = TTB(0, 1)
                Next i4
                For i4 = 1 To 16
                    For i3 = 1 To 4
                        BT(i4, i3) = B(i3, i4)
                    Next i3
                Next i4

                If Pa(62) > 1 Then
                    '                              Referenzformulierung
                    If Pa(17) = 1 Then
                        zaehler = 0
                    ElseIf Pa(17) = 2 Then
                        zaehler = 21
                    End If

                    ' Walks the 21 upper-triangle pairs of a 6×6 matrix. zaehler advances for each
                    ' pair, but only pairs with both indices ≤ 4 are stored, mirrored, into cmkv.
                    ' With Pa(17) = 1, pair (2,2) is the 7th, so at IP = 2 it reads StrainVec(67).
                    For i4 = 1 To 6 '.. cmkv(4,4) Array-Einteilung Ref-Formul., Bsp.:(i4,1) oder (1,4)
                        For e = i4 To 6

                            zaehler = zaehler + 1

                            ie = 0

                            et = 0

                            If i4 = 1 Then
                                ie = 1
                            ElseIf i4 = 2 Then
                                ie = 2
                            ElseIf i4 = 3 Then
                                ie = 3

                            ElseIf i4 = 4 Then
                                ie = 4
                            End If



                            If e = 1 Then
                                et = 1
                            ElseIf e = 2 Then
                                et = 2
                            ElseIf e = 3 Then
                                et = 3

                            ElseIf e = 4 Then
                                et = 4
                            End If

                            If ie > 0 And et > 0 Then
                                cmkv(ie, et) = StrainVec(60 * (IP - 1) + zaehler)
                                cmkv(et, ie) = StrainVec(60 * (IP - 1) + zaehler)
                            End If
                        Next e
                    Next i4

                End If

                y = Multiply(Multiply(BT, cmkv), B)


                For i4 = 1 To 16
                    For j1 = 1 To 16
                        STF(i4, j1) = STF(i4, j1) + y(i4, j1) * GauG(i1) * GauG(i2) * DJ * ajik
                    Next j1
                Next i4


            Next i2

        Next i1


    End Sub

    ''' <summary>
    ''' Marks Prozess(1) = 2 while running and −2 on exit. It picks the D021 variant and the
    ''' follow-up routines from Pa flags.
    ''' </summary>
    Public Sub D02()

        Prozess(1) = 2
        Prozess(2) = 1

        ReDim SNN(MaxElKn)

        ' And binds tighter than Or here, so the test is (Pa(76) = 0 and Pa(62) ≥ 5) or Pa(76) =
        ' 3. The same test also decides below whether D026 runs.
        If Pa(76) = 0 And Pa(62) >= 5 Or Pa(76) = 3 Then
            Stop
            D021_n()
        Else
            D021_par()
        End If

        If Pa(6) > 0 And Pa(62) = 1 Then
            Stop
            D022()
            D023()
        End If

        ' Pa(67) is reset to zero before D026, which runs only on the D021_par path.
        Pa(67) = 0

        If Pa(76) = 0 And Pa(62) >= 5 Or Pa(76) = 3 Then
            Stop
        Else
            D026()
        End If

        ' For Pa(62) > 1, D022 and D023 run only when both Pa(13) and Pa(15) equal 1.
        If Pa(6) > 0 And Pa(62) > 1 And Pa(13) = 1 And Pa(15) = 1 Then
            Stop

            D022()

            D023()

        End If

        Prozess(1) = -2

    End Sub

End Module
