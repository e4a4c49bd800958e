' Assembles the 3D elastic boundary-element influence matrices Hn (traction kernel) and Gn
' (displacement kernel) for 8-node quadrilateral elements of type 92. D022 loops over column
' nodes, their elements and every collocation node, and integrates the Kelvin kernels on a 10x10
' Gauss grid. When the collocation point is the node itself, D022_1 integrates the δ term of the
' displacement kernel on collapsed sub-triangles, and D022_2 integrates the (1−2ν) traction terms
' in polar coordinates with singularity subtraction; the remaining terms stay in D022. D022_3,
' D022_4 and D022_5 evaluate the shape functions, the global point, and the Jacobian and normal.
' D022_6 then supplies ZLL, which is added to the diagonal blocks.
Imports MELSADEX

Partial Module Block_D
    ''' <summary>
    ''' Column block pos belongs to node SNN(i) and row block pos2 to collocation node SNN(j). All
    ''' indices are 1-based, and the 3x3 block loops assume ndofn is 3.
    ''' </summary>
    Public Sub D022()
        'Berechnung der Einflußkoeffizienten U* und P*
        Dim NNn(8), EKnr, i, j, k, m, n, pos, g, r, elnr, KnG, ndofp, ndofel, ongs, tt, pos2 As Integer
        Dim KKo(24), FPot(3), wi(10), ko(10), Y(3, 8), xy(2, 3), NORMal(3), Bet(3), RR(3), Gh(3, 3), Hh(3, 3) As Double
        Dim e, nn, radq, cu, Dot, nbetr, Rx, Ry, Rz, Emodul, nu, prozent, KnA As Double

        '   Firstly, we will establish two zero-matrices for H(i,j) und G(i,j)

        Prozess(2) = 2
        Status(3) = 0

        ' With 8 nodes and ndofn = 3, ndofp is 24. ReDim allocates indices 0..ndofp, and index 0
        ' stays unused.
        ndofp = Pa(6) * ndofn
        ndofel = Pa(6)
        ReDim Hn(ndofp, ndofp)
        ReDim Gn(ndofp, ndofp)
        ' ZLL holds one 3-wide correction row per degree of freedom; D022_6 fills it after
        ' assembly.
        Dim ZLL(ndofp, ndofn) As Double

        For i = 1 To ndofp
            For j = 1 To ndofp
                Hn(i, j) = 0.0
                Gn(i, j) = 0.0
            Next j

            For j = 1 To 3
                ZLL(i, j) = 0
            Next j

        Next i

        '      Initializing at the matrix H(i,j), G(i,j) and the Z-coefficients of the right side is completed.

        ' So, we require the GAUSS-coordinates which are given by GauKo namely ko(k), and the corresponding weights
        ' wi(k) with k=1,2,...,ongs, where ongs indicates the number of Gauss-points:

        ongs = 10

        ' The loop applies x → 2x−1 with doubled weights, carrying a rule on [0,1] to the local
        ' range [-1,1]. For example, a point 0.5 with weight 0.2 becomes 0 with weight 0.4.
        GauKo(ko, wi, ongs)
        For k = 1 To ongs
            ko(k) = 2 * ko(k) - 1
            wi(k) = wi(k) * 2
        Next k

        For i = 1 To ndofel                                                            'Loop through the element nodes
            ' Progress is the share of nodes started; with 8 nodes, i = 2 gives 25.
            prozent = i / ndofel * 100
            Status(3) = Int(prozent)
            Status(1) = KnA
            VELTEVIA.ADFEM_Progress = Status(3)

            n = SNN(i)
            pos = (i - 1) * ndofn

            ' KnPar(n,16) counts the elements touching n. The element number is read from column
            ' 16−EKnr, so the first element is in column 15, the second in 14, and so on.
            For EKnr = 1 To KnPar(n, 16)                               ' Loop through all elements KnPar(n,16), at which the node n is involved.
                elnr = KnPar(n, -(7 + EKnr) + 23)                      ' Search the element number at which the node n is involved
                ' Elements of any other type code add nothing.
                If ElPar(elnr, 1) = 92 Then

                    ' Coordinates of the eight element nodes; tt is the local number of the node n in the element.

                    tt = 0
                    ' Corners come from ElPar columns 4–7 and midside nodes from columns 12–15.
                    ' Stored node numbers may be signed, so Abs is taken. Node k's x,y,z go to
                    ' KKo(3k−2..3k), and tt records which local slot holds n.
                    For k = 1 To 4
                        KKo(1 + 3 * (k - 1)) = KnKLS(1, Math.Abs(ElPar(elnr, 3 + k)), 1)
                        KKo(2 + 3 * (k - 1)) = KnKLS(1, Math.Abs(ElPar(elnr, 3 + k)), 2)
                        KKo(3 + 3 * (k - 1)) = KnKLS(1, Math.Abs(ElPar(elnr, 3 + k)), 3)
                        If (Math.Abs(ElPar(elnr, 3 + k)) = n) Then
                            tt = k
                        End If
                    Next k

                    For k = 5 To 8
                        KKo(1 + 3 * (k - 1)) = KnKLS(1, Math.Abs(ElPar(elnr, 7 + k)), 1)
                        KKo(2 + 3 * (k - 1)) = KnKLS(1, Math.Abs(ElPar(elnr, 7 + k)), 2)
                        KKo(3 + 3 * (k - 1)) = KnKLS(1, Math.Abs(ElPar(elnr, 7 + k)), 3)
                        If (Math.Abs(ElPar(elnr, 7 + k)) = n) Then
                            tt = k
                        End If
                    Next k

                    ' Emodul=E and Poisson's ratio=nu of the element material:

                    Emodul = MaPar(ElPar(elnr, 3), 1)
                    nu = MaPar(ElPar(elnr, 3), 4)

                    ' Each node is also used as the collocation point FPot, whose equations fill
                    ' row block pos2.
                    For j = 1 To ndofel
                        KnG = SNN(j)
                        pos2 = (j - 1) * ndofn
                        ' FPot(i) = coordinates of the node KnG

                        FPot(1) = KnKLS(1, KnG, 1)
                        FPot(2) = KnKLS(1, KnG, 2)
                        FPot(3) = KnKLS(1, KnG, 3)

                        ' Collocation at node n itself is singular. D022_1 and D022_2 cover only
                        ' the δ part of U* and the (1−2ν) part of T*, and the Else branch below
                        ' adds the rest.
                        If n = KnG Then
                            ' We will firstly det the H,G-matrix terms of the self integration.

                            D022_1(Emodul, nu, tt, ongs, KKo, FPot, ko, wi, Gh)       'We gain the terms Gh(i,j)

                            D022_2(nu, tt, ongs, KKo, FPot, ko, wi, Hh)         'We gain the terms Hh(i,j)

                            For g = 1 To 3
                                For r = 1 To 3
                                    Gn(pos2 + g, pos + r) = Gn(pos2 + g, pos + r) + Gh(g, r)                 ' Adding the two
                                    Hn(pos2 + g, pos + r) = Hn(pos2 + g, pos + r) + Hh(g, r)       ' elastic matrices H(i,j) and G(i,j)
                                Next r
                            Next g
                        End If

                        ' Now, we will consider the numerical integration over the element under consideration.

                        For k = 1 To ongs                                         ' k runs over the numerical integration points.
                            ' Each element and node pair is sampled at 10x10 = 100 points.
                            e = ko(k)

                            For m = 1 To ongs
                                nn = ko(m)

                                ' Y gets the shape functions and D022_4 the global point. By
                                ' D022_5's parameter order, NORMal receives the unit normal, Bet
                                ' the raw cross product, and nbetr its length (the area Jacobian).
                                D022_3(Y, e, nn)
                                D022_5(e, nn, xy, KKo, nbetr, NORMal, Bet)
                                D022_4(e, nn, Rx, Ry, Rz, KKo)

                                ' Distance between the source and the appropriate integration point.

                                radq = Math.Sqrt((Rx - FPot(1)) ^ 2 + (Ry - FPot(2)) ^ 2 + (Rz - FPot(3)) ^ 2)

                                ' Regular case: RR becomes the unit vector from the collocation
                                ' point, and the full kernels are used. Each sample is weighted by
                                ' node n's shape function Y(1,tt), both Gauss weights and nbetr.
                                If (n <> KnG) Then

                                    RR(1) = (Rx - FPot(1)) / radq
                                    RR(2) = (Ry - FPot(2)) / radq
                                    RR(3) = (Rz - FPot(3)) / radq

                                    For g = 1 To 3
                                        For r = 1 To 3

                                            ' cu is the Kronecker delta of the two components.
                                            If g = r Then
                                                cu = 1.0
                                            Else
                                                cu = 0.0
                                            End If

                                            ' Hh is the Kelvin traction kernel and Gh the
                                            ' displacement kernel, both using unit-vector
                                            ' components; Gh is the only one depending on Emodul.
                                            Hh(g, r) = -(1.0 / (8.0 * Math.PI * (1.0 - nu) * radq * radq) * (((1.0 - 2.0 * nu) * cu + 3.0 * RR(g) * RR(r)) * (RR(1) * NORMal(1) + RR(2) * NORMal(2) + RR(3) * NORMal(3)) +
                                                (1.0 - 2.0 * nu) * (RR(g) * NORMal(r) - RR(r) * NORMal(g))))
                                            Gh(g, r) = (1.0 + nu) / (8.0 * Math.PI * Emodul * (1.0 - nu) * radq) * ((3.0 - 4.0 * nu) * cu + RR(g) * RR(r))

                                            Hn(pos2 + g, pos + r) = Hn(pos2 + g, pos + r) + Hh(g, r) * Y(1, tt) * wi(k) * wi(m) * nbetr
                                            Gn(pos2 + g, pos + r) = Gn(pos2 + g, pos + r) + Gh(g, r) * Y(1, tt) * wi(k) * wi(m) * nbetr

                                        Next r
                                    Next g

                                Else

                                    ' The vector between the source point n and the appropriate integration point.

                                    RR(1) = Rx - FPot(1)
                                    RR(2) = Ry - FPot(2)
                                    RR(3) = Rz - FPot(3)

                                    Dot = 0.0
                                    For g = 1 To 3
                                        Dot = Dot + NORMal(g) * RR(g)
                                    Next g

                                    For g = 1 To 3
                                        For r = 1 To 3
                                            Gh(g, r) = (1.0 + nu) / (8.0 * Math.PI * Emodul * (1.0 - nu) * radq ^ 3) * RR(g) * RR(r)
                                            Hh(g, r) = (-3.0 / (8.0 * Math.PI * (1.0 - nu) * radq ^ 5)) * RR(g) * RR(r) * Dot
                                            Hn(pos2 + g, pos + r) = Hn(pos2 + g, pos + r) + Hh(g, r) * Y(1, tt) * wi(k) * wi(m) * nbetr
                                            Gn(pos2 + g, pos + r) = Gn(pos2 + g, pos + r) + Gh(g, r) * Y(1, tt) * wi(k) * wi(m) * nbetr
                                        Next r
                                    Next g
                                End If
                            Next m
                        Next k
                    Next j
                End If

            Next EKnr
        Next i

        ' ZLL depends only on the Gauss rule and module data, so it is filled once after all
        ' element loops.
        D022_6(ongs, ko, wi, ZLL)

        ' The diagonal blocks of H(i,j) are increased by the terms ZLL.

        For n = 1 To ndofel
            pos = (n - 1) * ndofn

            For g = 1 To 3
                For r = 1 To 3
                    Hn(pos + g, pos + r) = ZLL(pos + g, r) + Hn(pos + g, pos + r)
                Next r
            Next g

        Next n

        ' When Pa(63) is 1, both matrices are reallocated to 1x1, so the assembled values are
        ' discarded.
        If (Pa(63) = 1) Then
            For j = 1 To ndofp
            Next j

            ReDim Hn(1, 1)
            ReDim Gn(1, 1)
        End If

        Prozess(2) = -2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Integrates (1+ν)(3−4ν)δij/(8πE(1−ν)r) times local node EKnr's shape function over the
    ''' sub-triangles meeting at that node. EKnr is a local node number, and tis is the Gauss point
    ''' count. Off-diagonal entries stay zero because the r_i r_j part is handled in D022.
    ''' </summary>
    Public Sub D022_1(ByVal E As Double, ByVal mue As Double, ByVal EKnr As Integer, ByVal tis As Integer,
    ByVal KKo() As Double, ByVal QKo() As Double, ByVal ko() As Double,
    ByVal wi() As Double, ByRef Gh(,) As Double)
        Dim nbetr, xi, nn, Fakto, xl, yl, Rx, Ry, Rz, radq, cu As Double
        Dim NORMal(3), Bet(3), xy(2, 3), NENN(3, 8), Sc(8, 3, 3), FF(8, 3, 3), AM(2, 3), bx(3, 3) As Double
        Dim i, j, k, m, Hit, ttl As Integer

        'Definitions :

        'E   -  E-modulus
        'mue -  Poisson's ratio
        'D022_1 is the numerical integration of the U* terms of the self integration and receives Gh(i,j) (i,j=1,...,3).

        For i = 1 To ndofn
            For j = 1 To ndofn
                Gh(i, j) = 0.0
            Next j
        Next i

        ' By the mapping below, Sc holds sub-triangle vertex x-coordinates and FF y-coordinates in
        ' local space; AM supplies area factors.
        D022_8(Sc, FF, AM)

        ' Corner nodes are split into 2 sub-triangles and midside nodes into 3. An EKnr outside
        ' 1..8 leaves Hit at 0, and Gh stays zero.
        If (EKnr > 0 And EKnr < 5) Then Hit = 2
        If (EKnr > 4 And EKnr < 9) Then Hit = 3

        'Starting the numerical integration (see Sect.2.8 in GBM2D book)

        For ttl = 1 To Hit
            For k = 1 To tis

                xi = ko(k)

                For m = 1 To tis

                    nn = ko(m)

                    ' Collapsed square-to-triangle map: xi = −1 gives vertex 1 for any nn, while
                    ' xi = 1 gives vertex 2 (nn = −1) or vertex 3 (nn = 1).
                    xl = 0.5 * (1.0 - xi) * Sc(EKnr, ttl, 1) + 0.25 * (1.0 + xi) * (1.0 - nn) * Sc(EKnr, ttl, 2) + 0.25 * (1.0 + xi) * (1.0 + nn) * Sc(EKnr, ttl, 3)
                    yl = 0.5 * (1.0 - xi) * FF(EKnr, ttl, 1) + 0.25 * (1.0 + xi) * (1.0 - nn) * FF(EKnr, ttl, 2) + 0.25 * (1.0 + xi) * (1.0 + nn) * FF(EKnr, ttl, 3)
                    ' The (1+xi) factor of the map's Jacobian vanishes at vertex 1, which offsets
                    ' the 1/radq growth when that vertex is the source node. AM row 1 serves
                    ' corners and row 2 midside nodes.
                    Fakto = 0.125 * (1.0 + xi) * AM(Hit - 1, ttl)

                    D022_3(NENN, xl, yl)
                    D022_5(xl, yl, xy, KKo, nbetr, NORMal, Bet)
                    D022_4(xl, yl, Rx, Ry, Rz, KKo)

                    radq = Math.Sqrt((Rx - QKo(1)) ^ 2 + (Ry - QKo(2)) ^ 2 + (Rz - QKo(3)) ^ 2)

                    For i = 1 To 3
                        For j = 1 To 3

                            If i = j Then
                                cu = 1.0
                            Else
                                cu = 0.0
                            End If

                            bx(i, j) = (1.0 + mue) * (3.0 - 4.0 * mue) * cu / (8.0 * Math.PI * E * (1.0 - mue) * radq)
                            Gh(i, j) = Gh(i, j) + bx(i, j) * NENN(1, EKnr) * nbetr * Fakto * wi(k) * wi(m)

                        Next j
                    Next i

                Next m
            Next k
        Next ttl

    End Sub

    ''' <summary>
    ''' Integrates the (1−2ν) terms of the traction kernel, δ·(r·n) and r_g n_m − r_m n_g, around
    ''' local node EKnr in polar coordinates. For each sector, the leading 1/ρ part is subtracted
    ''' from the Gauss integrand and added back as a log term. Here D and jk hold the polar origin,
    ''' and Sc and FF hold D022_9's radial and angular data.
    ''' </summary>
    Public Sub D022_2(ByVal mue As Double, ByVal EKnr As Integer, ByVal tis As Integer, ByVal KKo() As Double, ByVal QKo() As Double, ByVal ko() As Double, ByVal wi() As Double, ByRef Hh(,) As Double)
        Dim d2, e, theta, Fakto, RPR, RLen, Rho, nbetr, FD, FB, FG, xl, yl, Rx, Ry, Rz, radq, Dot, upsi, cu As Double
        Dim NENN(3, 8), Sc(8, 3, 3), FF(8, 3, 3), D(8, 3, 3), jk(8, 3, 3), AM(2, 3), xy(2, 3), tvek(3), NORMAL(3), Bet(3), RR(3) As Double
        Dim HS1(3, 3), HS2(3, 3), HL1(3, 3), HL2(3, 3), HR1(3, 3), HR2(3, 3), HC1(3, 3), HC2(3, 3) As Double
        Dim Hit, c, i, j, k, n, g, m As Integer

        FB = 0.0
        FG = 0.0
        FD = 0.0

        For i = 1 To 3
            For j = 1 To 3
                Hh(i, j) = 0.0
                HS1(i, j) = 0.0
                HS2(i, j) = 0.0
                HL1(i, j) = 0.0
                HL2(i, j) = 0.0
                HR1(i, j) = 0.0
                HR2(i, j) = 0.0
                HC1(i, j) = 0.0
                HC2(i, j) = 0.0
            Next j
        Next i

        ' D022_9 gives three radial length samples in Sc and the angle limits in FF(…,1..2).
        ' D022_8 gives the sub-triangle vertices, whose first vertex (D, jk) is the polar origin.
        D022_9(Sc, FF)
        D022_8(D, jk, AM)

        If (EKnr > 0 And EKnr < 5) Then Hit = 2
        If (EKnr > 4 And EKnr < 9) Then Hit = 3

        ' Singular integration in polar coordinates around the source point (see Sect.2.8 in GBM2D book)

        For c = 1 To Hit
            ' Fakto is dθ/de for mapping e ∈ [-1,1] onto the sector's angles.
            Fakto = 0.5 * (FF(EKnr, c, 2) - FF(EKnr, c, 1))
            For i = 1 To tis
                e = ko(i)
                ' With limits 0 and π/2, e = 0 gives θ = π/4.
                theta = FF(EKnr, c, 1) + (FF(EKnr, c, 2) - FF(EKnr, c, 1)) * (e + 1.0) * 0.5
                ' Quadratic interpolation through Sc(...,1..3) at e = −1, 0, 1 gives the radius to
                ' the element edge; for example, e = 0 returns Sc(...,2).
                RLen = 0.5 * (e - 1.0) * e * Sc(EKnr, c, 1) + (1.0 - e * e) * Sc(EKnr, c, 2) + 0.5 * (1.0 + e) * e * Sc(EKnr, c, 3)
                ' RPR is the product of both Jacobians, (RLen/2)·(Δθ/2).
                RPR = 0.25 * RLen * (FF(EKnr, c, 2) - FF(EKnr, c, 1))

                ' Normal, nbetr and shape values are taken at the origin first, because the radial
                ' loop overwrites NENN, NORMAL and nbetr.
                D022_5(D(EKnr, c, 1), jk(EKnr, c, 1), xy, KKo, nbetr, NORMAL, Bet)
                D022_3(NENN, D(EKnr, c, 1), jk(EKnr, c, 1))

                ' tvek is the tangent in direction θ, so a point at radius ρ lies about ρ·tvek
                ' from the origin in global space.
                For k = 1 To 3
                    tvek(k) = xy(1, k) * Math.Cos(theta) + xy(2, k) * Math.Sin(theta)
                Next k

                ' FD accumulates the 1/ρ coefficient of the δ term, NENN·(tvek·n)·nbetr/|tvek|³.
                FD = 0.0
                For k = 1 To 3
                    FD += NENN(1, EKnr) * tvek(k) * NORMAL(k) * nbetr / (tvek(1) ^ 2 + tvek(2) ^ 2 + tvek(3) ^ 2) ^ 1.5
                Next k

                ' Integrating FD/ρ out to the edge leaves this finite log term, ln(RLen·|tvek|),
                ' scaled by the angular Jacobian.
                FB = FD * Math.Log(RLen * Math.Sqrt(tvek(1) ^ 2 + tvek(2) ^ 2 + tvek(3) ^ 2)) * Fakto

                For g = 1 To 3
                    For m = 1 To 3
                        ' HS1 and HS2 are the corresponding 1/ρ coefficients of the two
                        ' antisymmetric parts, and HL1 and HL2 are their log integrals.
                        HS1(g, m) = NENN(1, EKnr) * tvek(g) * NORMAL(m) * nbetr / (tvek(1) ^ 2 + tvek(2) ^ 2 + tvek(3) ^ 2) ^ 1.5
                        HS2(g, m) = NENN(1, EKnr) * tvek(m) * NORMAL(g) * nbetr / (tvek(1) ^ 2 + tvek(2) ^ 2 + tvek(3) ^ 2) ^ 1.5
                        HL1(g, m) = HS1(g, m) * Math.Log(RLen * Math.Sqrt(tvek(1) ^ 2 + tvek(2) ^ 2 + tvek(3) ^ 2)) * Fakto
                        HL2(g, m) = HS2(g, m) * Math.Log(RLen * Math.Sqrt(tvek(1) ^ 2 + tvek(2) ^ 2 + tvek(3) ^ 2)) * Fakto
                    Next m
                Next g

                ' upsi is 1 only for the first radial point, so each analytic term is added once
                ' per angle with weight wi(i) alone.
                upsi = 1.0

                For n = 1 To tis
                    d2 = ko(n)
                    ' Rho maps d2 ∈ [-1,1] onto [0, RLen] along the ray.
                    Rho = RLen * (d2 + 1.0) * 0.5
                    xl = Rho * Math.Cos(theta) + D(EKnr, c, 1)
                    yl = Rho * Math.Sin(theta) + jk(EKnr, c, 1)

                    D022_3(NENN, xl, yl)
                    D022_5(xl, yl, xy, KKo, nbetr, NORMAL, Bet)
                    D022_4(xl, yl, Rx, Ry, Rz, KKo)

                    radq = Math.Sqrt((Rx - QKo(1)) ^ 2 + (Ry - QKo(2)) ^ 2 + (Rz - QKo(3)) ^ 2)

                    RR(1) = Rx - QKo(1)
                    RR(2) = Ry - QKo(2)
                    RR(3) = Rz - QKo(3)

                    Dot = 0.0
                    For k = 1 To 3
                        Dot += NORMAL(k) * RR(k)
                    Next k

                    ' FG is the regular remainder: the kernel times ρ (the polar area factor)
                    ' minus the subtracted FD/ρ, scaled by RPR.
                    FG = (NENN(1, EKnr) * Dot / radq ^ 3 * nbetr * Rho - FD / Rho) * RPR

                    For g = 1 To 3
                        For m = 1 To 3
                            If g = m Then
                                cu = 1.0
                            Else
                                cu = 0.0
                            End If

                            HR1(g, m) = NENN(1, EKnr) * RR(g) * NORMAL(m) / radq ^ 3 * nbetr
                            HR2(g, m) = NENN(1, EKnr) * RR(m) * NORMAL(g) / radq ^ 3 * nbetr
                            ' The HC terms subtract the leading parts in the same way as FG.
                            HC1(g, m) = (HR1(g, m) * Rho - HS1(g, m) / Rho) * RPR
                            HC2(g, m) = (HR2(g, m) * Rho - HS2(g, m) / Rho) * RPR

                            ' The 1-part minus the 2-part gives r_g n_m − r_m n_g, and cu adds the
                            ' δ term, all with factor −(1−2ν)/(8π(1−ν)).
                            Hh(g, m) = Hh(g, m) - (1.0 - 2.0 * mue) / (8.0 * Math.PI * (1.0 - mue)) * (HC1(g, m) * wi(i) * wi(n) + HL1(g, m) * wi(i) * upsi - (HC2(g, m) * wi(i) * wi(n) + HL2(g, m) * wi(i) * upsi) + cu * (FG * wi(i) * wi(n) + FB * wi(i) * upsi))
                        Next m
                    Next g

                    upsi = 0.0
                Next n
            Next i
        Next c

    End Sub

    ''' <summary>
    ''' Fills the 8-node serendipity shape functions and their local derivatives; D022_7 supplies
    ''' node local coordinates in Xik(i,1..2). XiK and xik name the same array because VB ignores
    ''' case.
    ''' </summary>
    Public Sub D022_3(ByRef F(,) As Double, x As Double, y As Double)
        Dim Xik(8, 2) As Double
        Dim i As Integer

        D022_7(0, x, y, Xik)

        'Matrix F(I,J) : Shape functions of the element
        'F(1,I) = N(I)
        'F(2,I) = D/D(Ksi...X,I)
        'F(3,I) = D/D(Eta...Y,I)

        For i = 1 To 4                                              'corner point
            ' For a corner at (1,1), evaluating at (1,1) gives 2·2·1/4 = 1. In the derivative, the
            ' first factor reduces to 1+ηiη and the second to 2ξiξ+ηiη.
            F(1, i) = (1 + Xik(i, 1) * x) * (1 + Xik(i, 2) * y) * (Xik(i, 1) * x + Xik(i, 2) * y - 1) / 4
            F(2, i) = (1 + Xik(i, 1) * x + Xik(i, 2) * y - Xik(i, 1) * x) * (Xik(i, 1) * x + Xik(i, 2) * y + Xik(i, 1) * x) * Xik(i, 1) / 4
            F(3, i) = (1 + Xik(i, 1) * x + Xik(i, 2) * y - Xik(i, 2) * y) * (Xik(i, 1) * x + Xik(i, 2) * y + Xik(i, 2) * y) * Xik(i, 2) / 4
        Next i

        For i = 5 To 8           'midside point
            ' For a node at (0,−1), this reduces to (1−η)(1−ξ²)/2, which equals 1 at that node.
            F(1, i) = (1 + XiK(i, 1) * x) * (1 + XiK(i, 2) * y) * (1 + (XiK(i, 1) * XiK(i, 1) - 1) * x * x + (XiK(i, 2) * XiK(i, 2) - 1) * y * y) / 2
            F(2, i) = (1 + XiK(i, 1) * x + XiK(i, 2) * y - XiK(i, 1) * x) * (1 + (XiK(i, 1) * XiK(i, 1) - 1) * x * x + (XiK(i, 2) * XiK(i, 2) - 1) * y * y) * xik(i, 1) / 2 + (1 + XiK(i, 1) * x) * (1 + XiK(i, 2) * y) * (XiK(i, 1) * XiK(i, 1) - 1) * x
            F(3, i) = (1 + XiK(i, 1) * x + XiK(i, 2) * y - XiK(i, 2) * y) * (1 + (XiK(i, 1) * XiK(i, 1) - 1) * x * x + (XiK(i, 2) * XiK(i, 2) - 1) * y * y) * xik(i, 2) / 2 + (1 + XiK(i, 1) * x) * (1 + XiK(i, 2) * y) * (XiK(i, 2) * XiK(i, 2) - 1) * y
        Next i

    End Sub

    ''' <summary>
    ''' Returns the global point as the shape-function-weighted sum of the eight node coordinates in
    ''' KKo; for example, node 2 uses KKo(4..6).
    ''' </summary>
    Public Sub D022_4(ByVal x As Double, ByVal y As Double, ByRef Xgp As Double, ByRef Ygp As Double, ByRef Zgp As Double, ByVal KKo() As Double)

        Dim F(3, 8) As Double
        Dim k As Integer

        'The global cartesian coordinates of the point (x,y) will be calculated directly with
        'the help of the shape functions.

        D022_3(F, x, y)

        Xgp = 0
        Ygp = 0
        Zgp = 0

        For k = 1 To 8
            Xgp = Xgp + F(1, k) * KKo(1 + 3 * (k - 1))
            Ygp = Ygp + F(1, k) * KKo(2 + 3 * (k - 1))
            Zgp = Zgp + F(1, k) * KKo(3 + 3 * (k - 1))
        Next k

    End Sub

    ''' <summary>
    ''' Rows of xy are the local-direction tangents ∂X/∂x and ∂X/∂y. Their cross product is returned
    ''' raw in n, its length in nbetr (the surface area scale) and its unit form in nn.
    ''' </summary>
    Public Sub D022_5(ByVal x As Double, ByVal y As Double, ByRef xy As Double(,), ByVal KKo() As Double, ByRef nbetr As Double, ByRef nn As Double(), ByRef n As Double())
        Dim F3(3, 8), xvek(3), yvek(3) As Double
        Dim i, j As Integer

        'xy = J(i,j) is the jacobi matrix of the element surface at the point (x,y).

        D022_3(F3, x, y)

        For i = 1 To 2
            For j = 1 To 3
                xy(i, j) = 0.0
            Next j
        Next i

        For j = 1 To 8
            xy(1, 1) = xy(1, 1) + F3(2, j) * KKo(1 + 3 * (j - 1))
            xy(1, 2) = xy(1, 2) + F3(2, j) * KKo(2 + 3 * (j - 1))
            xy(1, 3) = xy(1, 3) + F3(2, j) * KKo(3 + 3 * (j - 1))
            xy(2, 1) = xy(2, 1) + F3(3, j) * KKo(1 + 3 * (j - 1))
            xy(2, 2) = xy(2, 2) + F3(3, j) * KKo(2 + 3 * (j - 1))
            xy(2, 3) = xy(2, 3) + F3(3, j) * KKo(3 + 3 * (j - 1))
        Next j

        'Next we will calculate the norm, normal vector of the surface of the element.

        xvek(1) = xy(1, 1)
        xvek(2) = xy(1, 2)
        xvek(3) = xy(1, 3)
        yvek(1) = xy(2, 1)
        yvek(2) = xy(2, 2)
        yvek(3) = xy(2, 3)

        n(1) = xvek(2) * yvek(3) - xvek(3) * yvek(2)
        n(2) = -xvek(1) * yvek(3) + xvek(3) * yvek(1)
        n(3) = xvek(1) * yvek(2) - xvek(2) * yvek(1)

        nbetr = Math.Sqrt(n(1) * n(1) + n(2) * n(2) + n(3) * n(3))
        ' If the tangents are parallel or zero, nbetr is 0 and these Double divisions give NaN or
        ' Infinity rather than raising an error.
        nn(1) = n(1) / nbetr
        nn(2) = n(2) / nbetr
        nn(3) = n(3) / nbetr

    End Sub
End Module
