' Builds the matrices and load vectors for an eight-node two-dimensional continuum element with
' two displacement components per node, using 3x3 Gauss integration over the natural square -1..1.
' D013_1 supplies the quadratic serendipity shape functions and their natural derivatives. D013_3
' turns these into the Jacobian and its inverse from interleaved nodal coordinates, and D013_4,
' D013_7 and D013_8 build on both to integrate stiffness, a directional volume load and a load
' driven by KnTE(5). D013 picks the stiffness routine from Pa(81), can interleave sub-blocks, and
' when Pa(63) is 2 packs the result into row Pa(64) of the shared H_ST_d store. The material
' matrix comes either from D00_1E or, when Pa(62) exceeds 1, from 60 stored values per integration
' point in H_SP_d.
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_3

Partial Module Block_D

    ''' <summary>
    ''' Fills KK for element ENr, and for Pa(62) of 5 or more also stores KKN and KLN. All three are
    ''' sized 8*ndofn square with index 0 unused, so the 16x16 routine D013_4 needs ndofn of at
    ''' least 2.
    ''' </summary>
    Sub D013(ByVal ENr As Integer)

        Dim i As Integer, j As Integer, k As Integer, l As Integer, m As Integer, n As Integer, ii As Integer, jj As Integer
        Dim iie As Integer, jje As Integer, iif As Integer, jjf As Integer

        Dim KK(1, 1) As Double
        Dim KKe(1, 1) As Double
        Dim KKf(1, 1) As Double
        Dim KKh(1, 1) As Double
        Dim KKj(1, 1) As Double
        Dim KKl(1, 1) As Double

        Dim KKN(1, 1) As Double
        Dim KKNe(1, 1) As Double
        Dim KKNf(1, 1) As Double
        Dim KKNh(1, 1) As Double
        Dim KKNj(1, 1) As Double

        Dim KLN(1, 1) As Double
        Dim KLNe(1, 1) As Double
        Dim KLNf(1, 1) As Double
        Dim KLNh(1, 1) As Double
        Dim KLNj(1, 1) As Double

        ' Sub-blocks of 4*ndofn rows and columns are allocated only when Pa(76) is 3, because only
        ' then are they merged into the full matrices further down.
        If (Pa(76) = 3) Then
            ReDim KKe(4 * ndofn, 4 * ndofn)
            ReDim KKf(4 * ndofn, 4 * ndofn)
            ReDim KKh(4 * ndofn, 4 * ndofn)
            ReDim KKj(4 * ndofn, 4 * ndofn)
            ReDim KKl(4 * ndofn, 4 * ndofn)

            ReDim KKNe(4 * ndofn, 4 * ndofn)
            ReDim KKNf(4 * ndofn, 4 * ndofn)
            ReDim KKNh(4 * ndofn, 4 * ndofn)
            ReDim KKNj(4 * ndofn, 4 * ndofn)

            ReDim KLNe(4 * ndofn, 4 * ndofn)
            ReDim KLNf(4 * ndofn, 4 * ndofn)
            ReDim KLNh(4 * ndofn, 4 * ndofn)
            ReDim KLNj(4 * ndofn, 4 * ndofn)
        End If

        ReDim KK(8 * ndofn, 8 * ndofn)
        ReDim KKN(8 * ndofn, 8 * ndofn)
        ReDim KLN(8 * ndofn, 8 * ndofn)

        If (Pa(76) = 3) Then
            If (Pa(81) >= 30 And Pa(81) <= 39) Then
                Stop
            End If

            If (Pa(81) >= 20 And Pa(81) <= 29) Then
                Stop
            End If
        Else

            ' Pa(81) from 30 to 39 selects the eight-node plane stiffness of D013_4, and 20 to 29
            ' selects D013_11. Any other value leaves KK at zero, which is still stored below.
            If Pa(81) >= 30 And Pa(81) <= 39 Then
                D013_4(ENr, KK)
            End If

            If Pa(81) >= 20 And Pa(81) <= 29 Then
                D013_11(ENr, KK)
            End If

        End If

        ' Interleaves the sub-blocks: for each node j, the first two rows of the node take the
        ' e/f/h blocks and the next two take the j/l blocks, with columns split the same way. With
        ' ndofn 4, j=1 gives m=0 and n=2, so rows 1,2 and 3,4; j=2 gives rows 5,6 and 7,8.
        If (Pa(76) = 3) Then
            l = 0

            For j = 1 To 2 * ndofn
                m = ndofn * (j - 1)
                ' The / operator divides in floating point, and the quotient is rounded when
                ' assigned to the Integer n.
                n = m + ndofn / 2
                For jj = 1 To 2
                    l = l + 1

                    ii = 0

                    For iie = 1 To 2 * ndofn
                        iif = ndofn * (iie - 1)
                        jje = iif + ndofn / 2
                        For jjf = 1 To 2
                            ii = ii + 1

                            ' Only the upper-left part of KK adds two sub-blocks, KKe and KKf;
                            ' every other position copies a single block.
                            KK(m + jj, iif + jjf) = KKe(l, ii) + KKf(l, ii)
                            KK(m + jj, jje + jjf) = KKh(l, ii)
                            KK(n + jj, iif + jjf) = KKj(l, ii)
                            KK(n + jj, jje + jjf) = KKl(l, ii)
                            KKN(m + jj, iif + jjf) = KKNe(l, ii)
                            KKN(m + jj, jje + jjf) = KKNf(l, ii)
                            KKN(n + jj, iif + jjf) = KKNh(l, ii)
                            KKN(n + jj, jje + jjf) = KKNj(l, ii)
                            KLN(m + jj, iif + jjf) = KLNe(l, ii)
                            KLN(m + jj, jje + jjf) = KLNf(l, ii)
                            KLN(n + jj, iif + jjf) = KLNh(l, ii)
                            KLN(n + jj, jje + jjf) = KLNj(l, ii)
                        Next jjf
                    Next iie
                Next jj
            Next j
        End If

        ' Pa(64) counts calls and serves as the row of H_ST_i and H_ST_d for this element. It is
        ' advanced even when Pa(63) is not 2 and nothing is stored.
        Pa(64) = Pa(64) + 1
        If (Pa(63) = 1) Then
            If (Pa(62) < 5) Then
                Dim temp = Math.Abs(SZo(ENr))
            End If
            If (Pa(62) >= 5) Then
                Dim temp = Math.Abs(SZo(ENr))
            End If
        End If
        If (Pa(63) = 2) Then
            If (Pa(62) < 5) Then
                ' H_ST_i records which element owns row Pa(64), so a reader of H_ST_d can match
                ' the packed values back to ENr.
                H_ST_i(Pa(64)) = ENr
                l = 0
                ' Packs KK row by row, starting each row at the diagonal, which gives the upper
                ' triangle. When Pa(86) is 1 each row starts at column 1, which gives the full
                ' matrix. With ndofn 2 (16x16) that is 136 or 256 values.
                For i = 1 To 8 * ndofn
                    j = i
                    If (Pa(86) = 1) Then j = 1
                    For jj = j To 8 * ndofn
                        l = l + 1
                        H_ST_d(Pa(64), l) = KK(i, jj)
                    Next jj
                Next i
            End If

            If (Pa(62) >= 5) Then
                H_ST_i(Pa(64)) = ENr
                l = 0
                For i = 1 To 8 * ndofn
                    j = i
                    If (Pa(86) = 1) Then j = 1
                    For jj = j To 8 * ndofn
                        l = l + 1
                        H_ST_d(Pa(64), l) = KK(i, jj)
                    Next jj
                Next i
                ' KKN follows directly after KK in the same row. With ndofn 2 its values start at
                ' position 137 (triangle) or 257 (full).
                l = (8 * ndofn + 1) * (8 * ndofn) / 2
                If (Pa(86) = 1) Then l = 8 * ndofn * (8 * ndofn)
                For i = 1 To 8 * ndofn
                    j = i
                    If (Pa(86) = 1) Then j = 1
                    For jj = j To 8 * ndofn
                        l = l + 1
                        H_ST_d(Pa(64), l) = KKN(i, jj)
                    Next jj
                Next i
                ' KLN follows after two blocks of the chosen size. With ndofn 2 it starts at
                ' position 273 (triangle) or 513 (full).
                l = (8 * ndofn + 1) * (8 * ndofn)
                If (Pa(86) = 1) Then l = 8 * ndofn * (8 * ndofn) * 2
                For i = 1 To 8 * ndofn
                    j = i
                    If (Pa(86) = 1) Then j = 1
                    For jj = j To 8 * ndofn
                        l = l + 1
                        H_ST_d(Pa(64), l) = KLN(i, jj)
                    Next jj
                Next i
            End If
        End If

        If (Pa(76) = 3) Then
            ReDim KKe(1, 1)
            ReDim KKf(1, 1)
            ReDim KKh(1, 1)
            ReDim KKj(1, 1)
            ReDim KKl(1, 1)

            ReDim KKNe(1, 1)
            ReDim KKNf(1, 1)
            ReDim KKNh(1, 1)
            ReDim KKNj(1, 1)

            ReDim KLNe(1, 1)
            ReDim KLNf(1, 1)
            ReDim KLNh(1, 1)
            ReDim KLNj(1, 1)
        End If

        ' Shrinking the arrays back to 1x1 releases the element-sized storage before the next
        ' call.
        ReDim KK(1, 1)
        ReDim KKN(1, 1)
        ReDim KLN(1, 1)

    End Sub

    ''' <summary>
    ''' Evaluates at natural point (x,y) the eight shape functions in F(1,i), their derivatives
    ''' along x in F(2,i) and along y in F(3,i). F must accept indices up to (3,8).
    ''' </summary>
    Sub D013_1(ByRef F As Double(,), ByVal x As Double, ByVal y As Double)

        Dim xi(8, 2) As Double
        Dim i As Integer

        ' Node layout: nodes 1 to 4 are corners running counterclockwise from (1,1), and nodes 5
        ' to 8 are the midsides top, left, bottom and right. Callers must order coordinates the
        ' same way.
        xi(1, 1) = 1.0#
        xi(1, 2) = 1.0#
        xi(2, 1) = -1.0#
        xi(2, 2) = 1.0#
        xi(3, 1) = -1.0#
        xi(3, 2) = -1.0#
        xi(4, 1) = 1.0#
        xi(4, 2) = -1.0#
        xi(5, 1) = 0.0#
        xi(5, 2) = 1.0#
        xi(6, 1) = -1.0#
        xi(6, 2) = 0.0#
        xi(7, 1) = 0.0#
        xi(7, 2) = -1.0#
        xi(8, 1) = 1.0#
        xi(8, 2) = 0.0#

        For i = 1 To 4
            ' Corner function (1+xi x)(1+yi y)(xi x+yi y-1)/4. For node 1 at (1,1) this gives
            ' 2*2*1/4 = 1, and at node 2 (-1,1) the first factor is zero.
            F(1, i) = (1.0# + xi(i, 1) * x) * (1.0# + xi(i, 2) * y) * (xi(i, 1) * x + xi(i, 2) * y - 1.0#) / 4.0#
            F(2, i) = xi(i, 1) * (1.0# + xi(i, 2) * y) * (2.0# * xi(i, 1) * x + xi(i, 2) * y) / 4.0#
            F(3, i) = xi(i, 2) * (1.0# + xi(i, 1) * x) * (2.0# * xi(i, 2) * y + xi(i, 1) * x) / 4.0#
        Next i

        For i = 5 To 8
            ' For a midside node, the squared coordinate term minus one is -1 along the zero axis
            ' and 0 along the other. Node 5 therefore reduces to (1-x^2)(1+y)/2, which equals 1 at
            ' (0,1). At the centre each midside gives 1/2 and each corner -1/4, so the functions
            ' sum to 1.
            F(1, i) = (1.0# + xi(i, 1) * x) * (1.0# + xi(i, 2) * y) * (1.0# + (xi(i, 1) * xi(i, 1) - 1.0#) * x * x + (xi(i, 2) * xi(i, 2) - 1.0#) * y * y) / 2.0#
            F(2, i) = (xi(i, 1) * (1.0# + xi(i, 2) * y) * (1.0# + (xi(i, 1) * xi(i, 1) - 1.0#) * x * x + (xi(i, 2) * xi(i, 2) - 1.0#) * y * y) + (1.0# + xi(i, 1) * x) * (1.0# + xi(i, 2) * y) * 2.0# * (xi(i, 1) * xi(i, 1) - 1.0#) * x) / 2.0#
            F(3, i) = (xi(i, 2) * (1.0# + xi(i, 1) * x) * (1.0# + (xi(i, 1) * xi(i, 1) - 1.0#) * x * x + (xi(i, 2) * xi(i, 2) - 1.0#) * y * y) + (1.0# + xi(i, 1) * x) * (1.0# + xi(i, 2) * y) * 2.0# * (xi(i, 2) * xi(i, 2) - 1.0#) * y) / 2.0#
        Next i

    End Sub

    ''' <summary>
    ''' Maps natural (x,y) to global coordinates by interpolating KKo, which holds x at odd and y at
    ''' even positions for nodes 1 to 8 (indices 1 to 16).
    ''' </summary>
    Sub D013_2(ByVal x As Double, ByVal y As Double, ByRef XX As Double, ByRef YY As Double, ByVal KKo() As Double)

        Dim i As Integer
        Dim F(3, 8) As Double

        D013_1(F, x, y)

        XX = 0.0#
        YY = 0.0#
        For i = 1 To 8
            XX = XX + F(1, i) * KKo(1 + 2 * (i - 1))
            YY = YY + F(1, i) * KKo(2 + 2 * (i - 1))
        Next i

    End Sub

    ''' <summary>
    ''' Builds the Jacobian from the natural derivatives and nodal coordinates KKo. Row 1 of xy
    ''' holds the derivatives of global x and y along natural x, and row 2 holds them along natural
    ''' y. yx returns the inverse, and iJac its determinant, which equals 1/Jac.
    ''' </summary>
    Sub D013_3(ByVal x As Double, ByVal y As Double, ByRef Jac As Double, ByRef xy(,) As Double, ByRef iJac As Double, ByRef yx(,) As Double,
               ByVal KKo() As Double)

        Dim i As Integer, j As Integer
        Dim F(3, 8) As Double

        D013_1(F, x, y)

        For i = 1 To 2
            For j = 1 To 2
                xy(i, j) = 0.0#
            Next j
        Next i

        For j = 1 To 8
            xy(1, 1) = xy(1, 1) + F(2, j) * KKo(1 + 2 * (j - 1))
            xy(1, 2) = xy(1, 2) + F(2, j) * KKo(2 + 2 * (j - 1))
            xy(2, 1) = xy(2, 1) + F(3, j) * KKo(1 + 2 * (j - 1))
            xy(2, 2) = xy(2, 2) + F(3, j) * KKo(2 + 2 * (j - 1))
        Next j

        ' Jac scales the natural area element to the global one and multiplies every integration
        ' weight in the callers.
        Jac = xy(1, 1) * xy(2, 2) - xy(1, 2) * xy(2, 1)

        ' The inverse is formed by dividing by Jac. A zero Jac produces infinite or NaN entries
        ' through floating division rather than an exception.
        yx(1, 1) = xy(2, 2) / Jac
        yx(1, 2) = -xy(1, 2) / Jac
        yx(2, 1) = -xy(2, 1) / Jac
        yx(2, 2) = xy(1, 1) / Jac

        iJac = yx(1, 1) * yx(2, 2) - yx(1, 2) * yx(2, 1)

    End Sub

    ''' <summary>
    ''' Computes the same natural-to-global mapping as D013_2.
    ''' </summary>
    Sub D013_3a(ByVal x As Double, ByVal y As Double, ByRef x1 As Double, ByRef y1 As Double, ByVal KKo() As Double)

        Dim i As Integer
        Dim F(3, 8) As Double

        D013_1(F, x, y)

        x1 = 0.0#
        y1 = 0.0#
        For i = 1 To 8
            x1 = x1 + F(1, i) * KKo(1 + 2 * (i - 1))
            y1 = y1 + F(1, i) * KKo(2 + 2 * (i - 1))
        Next i

    End Sub

    ''' <summary>
    ''' Integrates the 16x16 stiffness BT*Con*B over 3x3 Gauss points into STF. Only rows and
    ''' columns 1 to 16 are cleared and written.
    ''' </summary>
    Sub D013_4(ByVal ENr As Integer, ByRef STF(,) As Double)

        Dim i As Integer, j As Integer, k As Integer, m As Integer
        Dim ConDi(16) As Double
        Dim Con(3, 3) As Double
        Dim i1 As Integer, i2 As Integer, ini As Integer
        Dim x As Double, y As Double, Dva As Double, Jac As Double, iJac As Double
        Dim xy(2, 2) As Double, yx(2, 2) As Double
        Dim T(16, 16) As Double
        Dim zb(10) As Double, zf(10) As Double
        Dim DerF(3, 8) As Double
        Dim B(3, 16) As Double
        Dim BT(16, 3) As Double
        Dim JR(16, 3) As Double
        Dim PoDer(1) As Double
        Dim VecOK(2, 0) As Double
        Dim VecNa(2, 0) As Double
        Dim iv As Integer, jv As Integer

        '%    This is a subroutine for evaluating stiffness matrix of 2D
        '%    continuum finite element ( 8 nodes), ENR

        For i = 1 To 4
            ' Corner node numbers come from ElPar columns 4 to 7 and midside node numbers from
            ' columns 12 to 15, with the sign dropped. Components 1 and 2 of KnKLS give the x and
            ' y coordinates.
            ConDi(1 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 1)
            ConDi(2 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 2)
        Next i

        For i = 5 To 8
            ConDi(1 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 1)
            ConDi(2 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 2)
        Next i

        ' The third KnKLS component of the node in ElPar column 4 multiplies every integration
        ' contribution as one constant factor.
        Dva = KnKLS(1, Math.Abs(ElPar(ENr, 4)), 3)

        ' With Pa(62) equal to 1, D00_1E fills Con once for material ElPar(ENr,3). With a larger
        ' Pa(62), Con is rebuilt at each point from PoDer.
        If Pa(62) = 1 Then
            D00_1E(2, ElPar(ENr, 3), 3, Con)
        End If
        If Pa(62) > 1 Then
            If Pa(63) = 1 Then
                'Das ist im Falle ein berechnetes Mat. Gesetz definiert.
                Dim temp = Math.Abs(SZo(ENr))
            Else
                ' Copies 60 values per integration point for 3^ndime points from row H_SP_j(ENr)
                ' of H_SP_d. With ndime 2 that is 540 values.
                ReDim PoDer(60 * (3 ^ ndime))
                For j = 1 To 60 * (3 ^ ndime)
                    PoDer(j) = H_SP_d(H_SP_j(ENr), j)
                Next j
            End If
        End If

        'Points and weights for the numerical integration
        ini = 3
        ' Rescales points from 0..1 to the natural -1..1 range and doubles the weights for the
        ' doubled length. For example, 0.5 becomes 0.
        ADFEM_Func.GauKo(zb, zf, ini)
        For i = 1 To ini
            zb(i) = zb(i) * 2.0# - 1.0#
            zf(i) = zf(i) * 2.0#
        Next i
        For i = 1 To 16
            For j = 1 To 16
                STF(i, j) = 0.0#
            Next j
        Next i
        ' k numbers the points 1 to 9 with x outer and y inner, and selects the 60-value block of
        ' PoDer for each point.
        k = 0
        For i1 = 1 To ini
            x = zb(i1)
            For i2 = 1 To ini
                y = zb(i2)
                k = k + 1
                ' Geometrical parameters
                D013_1(DerF, x, y)
                D013_3(x, y, Jac, xy, iJac, yx, ConDi)

                ' Assamble for matrix B
                For i = 1 To 8
                    ' Global derivatives are yx times the natural derivatives. B rows are then x
                    ' strain (u columns), y strain (v columns) and shear, which combines both.
                    VecOK(1, 0) = DerF(2, i)
                    VecOK(2, 0) = DerF(3, i)
                    VecNa = AD_MatLib1.MatLib.Multiply(yx, VecOK)
                    B(1, 1 + 2 * (i - 1)) = VecNa(1, 0)
                    B(2, 2 + 2 * (i - 1)) = VecNa(2, 0)
                    B(3, 1 + 2 * (i - 1)) = VecNa(2, 0)
                    B(3, 2 + 2 * (i - 1)) = VecNa(1, 0)
                Next i

                ''Normal Tranfos
                For i = 1 To 16
                    For j = 1 To 3
                        BT(i, j) = B(j, i)
                    Next j
                Next i

                If Pa(62) > 1 Then
                    ' Walks the 21-entry upper triangle of a 6x6 table. Pa(17) equal to 2 shifts
                    ' to the second 21 entries, and only the indices 1, 2 and 4 map onto Con rows
                    ' 1, 2 and 3. With Pa(17) equal to 1, entry (1,4) is m=4 and fills Con(1,3)
                    ' and Con(3,1), while (4,4) is m=16 and fills Con(3,3).
                    If Pa(17) = 1 Then m = 0
                    If Pa(17) = 2 Then m = 21
                    For i = 1 To 6
                        For j = i To 6
                            m = m + 1
                            iv = 0
                            jv = 0
                            If i = 1 Then iv = 1
                            If i = 2 Then iv = 2
                            If i = 4 Then iv = 3
                            If j = 1 Then jv = 1
                            If j = 2 Then jv = 2
                            If j = 4 Then jv = 3
                            If iv > 0 And jv > 0 Then
                                Con(iv, jv) = PoDer(60 * (k - 1) + m)
                                Con(jv, iv) = PoDer(60 * (k - 1) + m)
                            End If
                        Next j
                    Next i
                End If

                ''Multiply B, Con and BT
                T = AD_MatLib1.MatLib.Multiply(AD_MatLib1.MatLib.Multiply(BT, Con), B)

                ' Each point adds its product weighted by both Gauss weights, the Jacobian
                ' determinant and the constant factor Dva.
                For i = 1 To 16
                    For j = 1 To 16
                        STF(i, j) = STF(i, j) + T(i, j) * zf(i1) * zf(i2) * Jac * Dva
                    Next j
                Next i

            Next i2
        Next i1
    End Sub

    ''' <summary>
    ''' Builds a 16-entry nodal load vector for a uniform volume load. The direction comes from
    ''' KnTE(1) and KnTE(2), the magnitude from KnTE(4), and the scale from material column 8.
    ''' </summary>
    Sub D013_7(ByVal ENr As Integer, ByRef KLo() As Double)

        Dim i As Integer, j As Integer, l As Integer
        Dim zb(10) As Double, zf(10) As Double
        Dim zbx As Double, zfy As Double
        Dim F(3, 8) As Double
        Dim Dia As Double, Jac As Double, iJac As Double
        Dim xy(2, 2) As Double, yx(2, 2) As Double
        Dim PoDer(2) As Double, VecPoz(2) As Double, IntPo(16) As Double
        Dim ConDi(16) As Double

        'Locations and weights for the numerical integration
        ADFEM_Func.GauKo(zb, zf, 3)
        For i = 1 To 3
            zb(i) = zb(i) * 2.0# - 1.0#
            zf(i) = zf(i) * 2.0#
        Next i

        For i = 1 To 4
            ConDi(1 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 1)
            ConDi(2 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 2)
        Next i

        For i = 5 To 8
            ConDi(1 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 1)
            ConDi(2 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 2)
        Next i

        Dia = KnKLS(1, Math.Abs(ElPar(ENr, 4)), 3)

        ' If the direction length or KnTE(4) is at most 1e-6, KLo is neither cleared nor written
        ' and keeps its incoming values.
        Dim TEMP = Math.Sqrt(KnTE(1) * KnTE(1) + KnTE(2) * KnTE(2))
        If (TEMP > 0.000001 And Math.Abs(KnTE(4)) > 0.000001) Then
            ' The direction is normalised. With KnTE(1)=3 and KnTE(2)=4, TEMP is 5 and the x share
            ' is 0.6 times KnTE(4) times the material value.
            Dim QQ_X = MaPar(ElPar(ENr, 3), 8) * KnTE(1) / TEMP * KnTE(4)
            Dim QQ_Y = MaPar(ElPar(ENr, 3), 8) * KnTE(2) / TEMP * KnTE(4)
            For i = 1 To 16
                KLo(i) = 0.0#
            Next i
            For i = 1 To 3
                zbx = zb(i)
                For j = 1 To 3
                    zfy = zb(j)
                    D013_1(F, zbx, zfy)
                    ''Transformation of partial derivatives
                    D013_3(zbx, zfy, Jac, xy, iJac, yx, ConDi)
                    ''Multiplications at sampling points
                    For l = 1 To 8
                        ' Each node receives its shape function value times the load components,
                        ' so the load is spread consistently rather than lumped.
                        IntPo(1 + 2 * (l - 1)) = F(1, l) * QQ_X
                        IntPo(2 + 2 * (l - 1)) = F(1, l) * QQ_Y
                    Next l
                    For l = 1 To 16
                        KLo(l) = KLo(l) + IntPo(l) * zf(i) * zf(j) * Jac * Dia
                    Next l
                Next j
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Builds a 16-entry nodal load vector as the integral of BT times a stress from an equal
    ''' strain in x and y. The strain is KnTE(5) times material column 7.
    ''' </summary>
    Sub D013_8(ByVal ENr As Integer, ByRef KLo() As Double)

        Dim i As Integer, j As Integer, k As Integer, l As Integer, m As Integer
        Dim iv As Integer
        Dim jval1 As Integer, jval2 As Integer
        Dim zb(10), zf(10) As Double
        Dim zbx As Double, zfy As Double
        Dim Con(3, 3) As Double
        Dim B(3, 16) As Double
        Dim JT As Double, iJT As Double
        Dim BT(16, 3) As Double
        Dim Fit(3, 0) As Double
        Dim FN(16, 0) As Double
        Dim ConDi(16) As Double
        Dim DerF(3, 8) As Double
        Dim InterDeg As Double, Dva As Double, Th As Double
        Dim XJ(2, 2) As Double
        Dim Z(2, 2) As Double
        Dim Temp(2, 0) As Double, Temp1(2, 0) As Double
        ' PoDer is always sized for 60 values at each of the 3^ndime points, even when Con comes
        ' from D00_1E.
        Dim PoDer(60 * (3 ^ ndime)) As Double

        For i = 1 To 4
            ConDi(1 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 1)
            ConDi(2 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 2)
        Next i

        For i = 5 To 8
            ConDi(1 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 1)
            ConDi(2 + 2 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 7 + i)), 2)
        Next i

        Th = KnKLS(1, Math.Abs(ElPar(ENr, 4)), 3)

        If Pa(62) = 1 Then
            D00_1E(2, ElPar(ENr, 3), 3, Con)
        End If
        If Pa(62) > 1 Then
            If Pa(63) = 1 Then
                Math.Abs(SZo(ENr))
            Else
                For i = 1 To 60 * (3 ^ ndime)
                    PoDer(i) = H_SP_d(H_SP_j(ENr), i)
                Next i
            End If
        End If

        'Exactly 3x3 pts for the numerical integration
        ADFEM_Func.GauKo(zb, zf, 3)
        For i = 1 To 3
            zb(i) = zb(i) * 2.0# - 1.0#
            zf(i) = zf(i) * 2.0#
        Next i
        ' A material value of at most 1e-7 in size skips the whole integration and leaves KLo as
        ' passed in.
        Dva = MaPar(ElPar(ENr, 3), 7)
        If (Math.Abs(Dva) > 0.0000001) Then
            For i = 1 To 16
                KLo(i) = 0.0#
            Next i
            k = 0
            For i = 1 To 3
                zbx = zb(i)
                For j = 1 To 3
                    zfy = zb(j)
                    k = k + 1
                    'Geometrical parameters
                    D013_1(DerF, zbx, zfy)
                    '
                    'Transformation of partial derivatives
                    D013_3(zbx, zfy, JT, XJ, iJT, Z, ConDi)
                    ' Interpolates the uniform KnTE(5) with the shape functions. Because they sum
                    ' to one, the result equals KnTE(5) at every point.
                    InterDeg = 0.0#
                    'Assamble for matrix B
                    For l = 1 To 8
                        InterDeg = InterDeg + DerF(1, l) * KnTE(5)
                        Temp(1, 0) = DerF(2, l)
                        Temp(2, 0) = DerF(3, l)
                        Temp1 = AD_MatLib1.MatLib.Multiply(Z, Temp)
                        B(1, 1 + 2 * (l - 1)) = Temp1(1, 0)
                        B(2, 2 + 2 * (l - 1)) = Temp1(2, 0)
                        B(3, 1 + 2 * (l - 1)) = Temp1(2, 0)
                        B(3, 2 + 2 * (l - 1)) = Temp1(1, 0)
                    Next l
                    'Normal Tranfos
                    For l = 1 To 16
                        For m = 1 To 3
                            BT(l, m) = B(m, l)
                        Next m
                    Next l
                    If Pa(62) > 1 Then
                        If Pa(17) = 1 Then iv = 0
                        If Pa(17) = 2 Then iv = 21
                        For l = 1 To 6
                            For m = l To 6
                                iv = iv + 1
                                jval1 = 0
                                jval2 = 0
                                If l = 1 Then jval1 = 1
                                If l = 2 Then jval1 = 2
                                If l = 4 Then jval1 = 3
                                If m = 1 Then jval2 = 1
                                If m = 2 Then jval2 = 2
                                If m = 4 Then jval2 = 3
                                If jval1 > 0 And jval2 > 0 Then
                                    Con(jval1, jval2) = PoDer(60 * (k - 1) + iv)
                                    Con(jval2, jval1) = PoDer(60 * (k - 1) + iv)
                                End If
                            Next m
                        Next l
                    End If

                    ' Stress from the equal strain InterDeg*Dva in both directions: each normal
                    ' component is the sum of the first two columns of its Con row, and shear is
                    ' zero.
                    Fit(1, 0) = (Con(1, 1) + Con(1, 2)) * InterDeg * Dva
                    Fit(2, 0) = (Con(2, 1) + Con(2, 2)) * InterDeg * Dva
                    Fit(3, 0) = 0.0#

                    ' BT times the stress gives the nodal forces at this point, which are then
                    ' weighted by the Gauss weights, Jacobian determinant and Th.
                    FN = AD_MatLib1.MatLib.Multiply(BT, Fit)

                    For l = 1 To 16
                        KLo(l) = KLo(l) + FN(l, 0) * zf(i) * zf(j) * JT * Th
                    Next l
                Next j
            Next i
        End If
    End Sub

End Module
