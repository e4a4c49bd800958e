' Builds element matrices and element load vectors for a 20-node solid element and a 16-node
' layered shell element, and applies them to nodal vectors. The solid routines all follow the same
' path: they copy node coordinates from the shared KnKLS table, map a 3-point Gauss rule onto
' [-1,1], and at each of the 27 points call D011_1 for the FI rows and D011_3 for DetJac. D011_9
' and D011_10 build a nodal vector from the time step read from NlPar and multiply it by the 60×60
' matrix that D011_4 or D011_5 returns. D012 uses D012_1 and D012_3 to integrate a 48×48 shell
' matrix over a 4×4 grid. It then writes that matrix to a file or stores it in H_ST_d, depending
' on Pa(63).
Imports System.IO
Imports AD_MatLib1.MatLib
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_2
Imports MELSADEX.Mod_3
Partial Module Block_D
    ''' <summary>
    ''' Sums BTᵀ·Cp·BT·weights·DetJac over the 27 points, so the result is only as good as the
    ''' DetJac that D011_3 returns at each point.
    ''' </summary>
    Public Sub D011_5(ByVal ENr As Integer, ByRef DAE(,) As Double) ' Elementsteifigkeit TT Soeret 
        Dim K As Integer, L As Integer, M As Integer, N As Integer, O As Integer, P As Integer
        Dim KKo(60) As Double
        Dim X1 As Double, X2 As Double
        Dim E11(3, 3) As Double, E12(3, 3) As Double
        Dim Gx(10) As Double, Wx(10) As Double
        Dim X_re As Double
        Dim FI(4, 20) As Double, DetJac As Double
        Dim Cp(3, 3) As Double
        Dim BT(3, 60) As Double, BS(60, 3) As Double, BS1(60, 3) As Double, FIA(60, 60) As Double
        Dim Ko As Double
        ' P is the number of Gauss points per direction, so the triple loop below visits 27
        ' points.
        P = 3
        For K = 1 To 20
            ' KKo holds the x, y, z coordinates of node K in slots 3K−2..3K. For example, K=2
            ' reads the node number in ElPar column 5 and fills slots 4, 5 and 6. Negative node
            ' numbers are used through their absolute value.
            KKo(1 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 1)
            KKo(2 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 2)
            KKo(3 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 3)
        Next K
        GauKo(Gx, Wx, P)
        For K = 1 To P
            ' This maps a rule given on [0,1] to [-1,1]: a point moves to 2x−1 and its weight
            ' doubles, so the weights of the three points add up to 2 instead of 1.
            Gx(K) = Gx(K) * 2 - 1 : Wx(K) = Wx(K) * 2
        Next
        ' DAE is zeroed because the loop below only adds to it.
        For K = 1 To 60
            For L = 1 To 60 : DAE(K, L) = 0 : Next L
        Next K
        ' Cp is c times the 3×3 identity, with c = MaPar9 / MaPar10 · MaPar11² for the element's
        ' material. For example, the values 2, 4 and 3 give 2/4·3·3 = 4.5.
        Cp(1, 1) = MaPar(ElPar(ENr, 3), 9) / MaPar(ElPar(ENr, 3), 10) * MaPar(ElPar(ENr, 3), 11) * MaPar(ElPar(ENr, 3), 11)
        Cp(2, 2) = MaPar(ElPar(ENr, 3), 9) / MaPar(ElPar(ENr, 3), 10) * MaPar(ElPar(ENr, 3), 11) * MaPar(ElPar(ENr, 3), 11)
        Cp(3, 3) = MaPar(ElPar(ENr, 3), 9) / MaPar(ElPar(ENr, 3), 10) * MaPar(ElPar(ENr, 3), 11) * MaPar(ElPar(ENr, 3), 11)
        For K = 1 To P
            X1 = Gx(K)
            For L = 1 To P
                X2 = Gx(L)
                For M = 1 To P
                    X_re = Gx(M)
                    ' D011_1 fills FI at the current point, and D011_3 supplies DetJac; the other
                    ' arguments of D011_3 are not read here.
                    D011_1(FI, X1, X2, X_re)
                    D011_3(X1, X2, X_re, DetJac, E11, Ko, E12, KKo)
                    For N = 1 To 20
                        ' Row i of BT holds shape value N of row 1 of FI in column i+3(N−1), so BT
                        ' times the 60 nodal values gives the interpolated x, y, z components. BT
                        ' is not cleared between points because only these positions are ever
                        ' written.
                        BT(1, 1 + 3 * (N - 1)) = FI(1, N) : BT(1 + 1, 1 + 1 + 3 * (N - 1)) = FI(1, N)
                        BT(1 + 2, 1 + 2 + 3 * (N - 1)) = FI(1, N)
                    Next N
                    For N = 1 To 60
                        For O = 1 To 3
                            BS(N, O) = BT(O, N)
                        Next O
                    Next N
                    ' Because Cp is diagonal, entry (3(a−1)+i, 3(b−1)+j) of FIA is c·Na·Nb when
                    ' i=j and zero otherwise.
                    FIA = Multiply(Multiply(BS, Cp), BT)
                    For N = 1 To 60
                        For O = 1 To 60
                            ' The weight product is Wx(K)·Wx(L)·Wx(M), taken from the three loop
                            ' indices.
                            DAE(N, O) = DAE(N, O) + FIA(N, O) * Wx(K) * Wx(L) * Wx(M) * DetJac
                        Next O
                    Next N
                Next M
            Next L
        Next K
    End Sub
    ''' <summary>
    ''' Integrates the shape values times a constant vector A over the element to give a 60-entry
    ''' nodal load.
    ''' </summary>
    Public Sub D011_7(ByVal ENr As Integer, ByRef KLo() As Double) ' FreimachungsBelastung Tempertaturausdehnung
        Dim K As Integer, L As Integer, M As Integer, N As Integer
        Dim GaussKn(10) As Double, GaussWi(10) As Double
        Dim BT(60) As Double, KKo(60) As Double
        Dim X As Double, Y As Double, Z As Double
        Dim FI(4, 20) As Double
        Dim AX As Double, AY As Double, AZ As Double, Ko As Double
        Dim P_Jac As Double, DetJac As Double
        Dim Kij(3, 3) As Double, KS(3, 3) As Double, EPS(3) As Double, SIG(3) As Double
        ' The same [0,1]→[-1,1] mapping of a 3-point rule as in D011_5.
        GauKo(GaussKn, GaussWi, 3)
        For K = 1 To 3
            GaussKn(K) = GaussKn(K) * 2 - 1 : GaussWi(K) = GaussWi(K) * 2
        Next K
        For K = 1 To 20
            KKo(1 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 1)
            KKo(2 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 2)
            KKo(3 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 3)
        Next K
        ' Ko is the length of the direction stored in KnTE(1..3).
        Ko = Math.Sqrt(KnTE(1) * KnTE(1) + KnTE(2) * KnTE(2) + KnTE(3) * KnTE(3))
        ' When the direction is shorter than 1e-6 or |KnTE(4)| is at most 1e-6, nothing below
        ' runs, and KLo keeps the values the caller passed in, without being zeroed.
        If Ko > 0.000001 And Math.Abs(KnTE(4)) > 0.000001 Then
            ' A is MaPar8 times the unit direction times KnTE(4). For example, KnTE = (0, 0, 2, 5)
            ' and MaPar8 = 3 give Ko = 2, AX = AY = 0 and AZ = 3·2/2·5 = 15.
            AX = MaPar(ElPar(ENr, 3), 8) * KnTE(1) / Ko * KnTE(4)
            AY = MaPar(ElPar(ENr, 3), 8) * KnTE(2) / Ko * KnTE(4)
            AZ = MaPar(ElPar(ENr, 3), 8) * KnTE(3) / Ko * KnTE(4)
            ' Zeroing happens only here, inside the guard, before the sum over the points.
            For K = 1 To 60 : KLo(K) = 0 : Next K
            For K = 1 To 3
                X = GaussKn(K)
                For L = 1 To 3
                    Y = GaussKn(L)
                    For M = 1 To 3
                        Z = GaussKn(M)
                        D011_1(FI, X, Y, Z)
                        D011_3(X, Y, Z, DetJac, Kij, P_Jac, KS, KKo)
                        For N = 1 To 20
                            ' Each node gets N·AX, N·AY and N·AZ in its three slots, which gives
                            ' the load density per degree of freedom at this point.
                            BT(1 + 3 * (N - 1)) = FI(1, N) * AX : BT(1 + 1 + 3 * (N - 1)) = FI(1, N) * AY
                            BT(1 + 2 + 3 * (N - 1)) = FI(1, N) * AZ
                        Next N
                        For N = 1 To 60
                            ' KLo(N) gathers Σ N·A·w·DetJac over the 27 points.
                            KLo(N) = KLo(N) + BT(N) * GaussWi(K) * GaussWi(L) * GaussWi(M) * DetJac
                        Next N
                    Next M
                Next L
            Next K
        End If
    End Sub
    ''' <summary>
    ''' Integrates BLᵀ·BLA, where BL is built from KS times the derivative rows of FI, and BLA is a
    ''' 6-entry vector made from ALFA, Q and Rx.
    ''' </summary>
    Public Sub D011_8(ByVal Enr As Integer, ByRef KLo() As Double)  'FreimachBel. ĹBohrarbeiten
        Dim J As Integer, K As Integer, L As Integer, M As Integer, N As Integer, O As Integer, Cour As Integer, EQ As Integer
        Dim GaussKn(10) As Double, GaussWi(10) As Double
        Dim Rx As Double, ALFA(6, 6) As Double, BL1(6, 60) As Double
        Dim BL(60, 6) As Double, BLA(6, 0) As Double, RL(60) As Double, RLN(60, 0) As Double
        Dim Q As Double
        Dim X As Double, Y As Double, Z As Double
        Dim FI(4, 20) As Double, PJac As Double, DetJac As Double
        Dim Kij(3, 3) As Double, KS(3, 3) As Double, EPS(3, 0) As Double, SIG(3, 0) As Double
        ' TR holds 60 values per integration point, that is 3^ndime blocks; when ndime is 3 this
        ' gives 1620 entries for the 27 points.
        Dim TR(CInt(60 * 3 ^ ndime)) As Double
        GauKo(GaussKn, GaussWi, 3)
        For K = 1 To 3
            GaussKn(K) = GaussKn(K) * 2 - 1 : GaussWi(K) = GaussWi(K) * 2
        Next K
        For K = 1 To 20
            ' RL holds the node coordinates in the same 3-per-node layout as KKo elsewhere, and is
            ' passed to D011_3.
            RL(1 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(Enr, 3 + K)), 1)
            RL(2 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(Enr, 3 + K)), 2)
            RL(3 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(Enr, 3 + K)), 3)
        Next K ' Trennwie GLEICHF? Hei?rohr
        ' With Pa(62)=1, D00_1E fills ALFA once for the material, and that ALFA is used at every
        ' point. When Pa(62) is below 1 and not reached by either branch, ALFA stays all zero, so
        ' BLA, and with it KLo, become zero.
        If Pa(62) = 1 Then D00_1E(1, ElPar(Enr, 3), 6, ALFA)
        If Pa(62) > 1 Then  ' Einheitsmatrizen setzen  
            ' With Pa(62)>1, the row of H_SP_d_new selected by H_SP_j_new(Enr) is copied into TR,
            ' and a separate ALFA is read from it for each point.
            For K = 1 To CInt(60 * 3 ^ ndime) : TR(K) = H_SP_d_new(H_SP_j_new(Enr), K) : Next K
        End If
        ' If |MaPar7| is at most 1e-7, the block is skipped and KLo keeps the caller's values.
        Rx = MaPar(ElPar(Enr, 3), 7) : If Math.Abs(Rx) > 1.0E-7 Then
            For K = 1 To 60 : KLo(K) = 0 : Next K : EQ = 0
            For N = 1 To 3
                X = GaussKn(N)
                For L = 1 To 3
                    Y = GaussKn(L)
                    For M = 1 To 3
                        ' EQ counts the points in loop order 1..27 and selects the 60-value block
                        ' of TR for the current point.
                        Z = GaussKn(M) : EQ = EQ + 1
                        If (Pa(62) > 1) Then '' Lesen Einheitsmatrizen
                            ' O picks where the 21-value upper triangle of ALFA starts inside the
                            ' block: at offset 0 for Pa(17)=1 and at offset 21 for Pa(17)=2. For
                            ' example, EQ=2 and Pa(17)=2 read TR(82) through TR(102).
                            If (Pa(17) = 1) Then O = 0
                            If (Pa(17) = 2) Then O = 21
                            For J = 1 To 6
                                ' Each upper-triangle value is mirrored into ALFA(K,J), so ALFA is
                                ' symmetric.
                                For K = J To 6 : O = O + 1 : ALFA(J, K) = TR(60 * (EQ - 1) + O) : ALFA(K, J) = TR(60 * (EQ - 1) + O) : Next K
                            Next J
                        End If
                        D011_1(FI, X, Y, Z)
                        D011_3(X, Y, Z, DetJac, Kij, PJac, KS, RL) 'Berechnung der Funktionaldeterminante
                        ' Q ends up as KnTE(5) times the sum of the 20 shape values at this point.
                        Q = 0 : For J = 1 To 20 : Cour = Math.Abs(ElPar(Enr, 3 + J)) : Q = Q + FI(1, J) * KnTE(5)
                            ' FI rows 2 to 4 of node J are used as a 3-vector, and KS from D011_3
                            ' is applied to it.
                            EPS(1, 0) = FI(1 + 1, J) : EPS(2, 0) = FI(1 + 2, J) : EPS(3, 0) = FI(1 + 3, J)
                            SIG = Multiply(KS, EPS)
                            ' Rows 1 to 3 of BL1 put each transformed component on its own x, y or
                            ' z degree of freedom.
                            BL1(1, 1 + 3 * (J - 1)) = SIG(1, 0)
                            BL1(1 + 1, 1 + 1 + 3 * (J - 1)) = SIG(1 + 1, 0)
                            BL1(1 + 2, 1 + 2 + 3 * (J - 1)) = SIG(1 + 2, 0)
                            ' Rows 4 to 6 pair the components (x,y), (x,z) and (y,z), the usual
                            ' engineering shear layout for a 6-entry strain vector.
                            BL1(3 + 1, 1 + 3 * (J - 1)) = SIG(1 + 1, 0) : BL1(3 + 1, 1 + 1 + 3 * (J - 1)) = SIG(1, 0)
                            BL1(3 + 2, 1 + 3 * (J - 1)) = SIG(1 + 2, 0) : BL1(3 + 2, 1 + 2 + 3 * (J - 1)) = SIG(1, 0)
                            BL1(3 + 3, 1 + 1 + 3 * (J - 1)) = SIG(1 + 2, 0) : BL1(3 + 3, 1 + 2 + 3 * (J - 1)) = SIG(1 + 1, 0)
                        Next J
                        For J = 1 To 60 : For K = 1 To 6
                                BL(J, K) = BL1(K, J)
                            Next K
                        Next J
                        ' BLA(i) for i = 1..3 is the sum of the first three entries in row i of
                        ' ALFA, times Q·Rx. For example, a row of (10, 4, 4), Q = 0.5 and Rx = 2
                        ' give 18. The shear entries are zero.
                        BLA(1, 0) = (ALFA(1, 1) + ALFA(1, 2) + ALFA(1, 3)) * Q * Rx : BLA(2, 0) = (ALFA(2, 1) + ALFA(2, 2) + ALFA(2, 3)) * Q * Rx
                        BLA(3, 0) = (ALFA(3, 1) + ALFA(3, 2) + ALFA(3, 3)) * Q * Rx : BLA(4, 0) = 0 : BLA(5, 0) = 0 : BLA(6, 0) = 0
                        ' BL is 60×6 and BLA is 6×1, so RLN is the 60-entry load of this point
                        ' before weighting.
                        RLN = Multiply(BL, BLA)
                        For J = 1 To 60 : KLo(J) = KLo(J) + RLN(J, 0) * GaussWi(N) * GaussWi(L) * GaussWi(M) * DetJac : Next J
                    Next M
                Next L
            Next N

        End If
    End Sub
    ''' <summary>
    ''' Forms a nodal vector from the values in H_KV_d_new and H_K3_d_new and multiplies it by the
    ''' matrix that D011_4 returns.
    ''' </summary>
    Public Sub D011_9(ByVal ENr As Integer, ByRef KLo(,) As Double)
        Dim K As Integer, L As Integer, M As Integer, N As Integer
        Dim R2(60, 0) As Double, R1(60, 60) As Double
        Dim DTm As Double
        ' DTm is the difference between column 9 of NlPar at row Pa(13) and at the row before. For
        ' example, 0.3 and 0.1 give DTm = 0.2.
        DTm = NlPar(Pa(13), 9) - NlPar(Pa(13) - 1, 9)
        M = 0
        For K = 1 To 20
            ' Zero node entries are skipped, and the following nodes move up. For example, nodes
            ' (5, 0, 7, …) put node 7 into slots 4 to 6 of R2.
            L = Math.Abs(ElPar(ENr, 3 + K)) : If (L > 0) Then
                M = M + 1
                For N = 1 To 3
                    ' Each component is ½·DTm²·(value from H_KV_d_new) + DTm·(value from
                    ' H_K3_d_new). With DTm = 0.2 this is 0.02·v + 0.2·w.
                    R2(N + 3 * (M - 1), 0) = 0.5 * DTm * DTm * H_KV_d_new(H_KV_j_new(L), N) + DTm * H_K3_d_new(H_K3_j_new(L), N)
                Next N
            End If
        Next K
        ' R1 must be the 60×60 matrix of the same element, because R2 is built in the same node
        ' order.
        D011_4(ENr, R1)
        KLo = Multiply(R1, R2)
    End Sub
    ''' <summary>
    ''' Works like D011_9, but uses only the H_KV_d_new term times DTm and takes its matrix from
    ''' D011_5.
    ''' </summary>
    Public Sub D011_10(ByVal ENr As Integer, ByRef KLo(,) As Double)
        Dim K As Integer, L As Integer, M As Integer, N As Integer
        Dim R2(60, 0) As Double, R1(60, 60) As Double
        Dim DTm As Double
        DTm = NlPar(Pa(13), 9) - NlPar(Pa(13) - 1, 9)
        M = 0
        For K = 1 To 20
            L = Math.Abs(ElPar(ENr, 3 + K)) : If (L > 0) Then
                M = M + 1
                For N = 1 To 3
                    ' With DTm = 0.2, a value v becomes 0.2·v in each of the node's three slots.
                    R2(N + 3 * (M - 1), 0) = DTm * H_KV_d_new(H_KV_j_new(L), N)
                Next N
            End If
        Next K
        D011_5(ENr, R1)
        ' KLo is the product of the D011_5 matrix (Σ c·N·N over the points) and this vector.
        KLo = Multiply(R1, R2)
    End Sub
    ''' <summary>
    ''' Integrates a 48×48 matrix that links the displacement differences between paired nodes
    ''' through a rotated diagonal material tensor. It either writes the matrix to a record file or
    ''' stores its upper triangle in H_ST_d at slot Pa_64.
    ''' </summary>
    Sub D012(ByVal ENr As Integer, ByVal Pa_64 As Integer)
        Dim SHSh1(48, 48) As Double, SHOm(3, 3) As Double, FIT_1(3, 8) As Double
        Dim GOH9(3, 3) As Double
        Dim K As Integer, L As Integer, M As Double, N As Double
        Dim GLKn(10) As Double, GLWi(10) As Double ' Gau? Konstantn, Gewichte
        Dim G As Double
        Dim WI As Double, WIP As Double, KoVe(48) As Double, KOL(48, 3) As Double, WIK As Double
        Dim NoVe1(3, 48) As Double, NoVe2(48, 3) As Double, SHSh2(48, 48) As Double
        Dim XA(3) As Double, MatV(3, 3) As Double
        Dim Vek1(3) As Double, Vek2(3) As Double, Vek3(3) As Double, VekN As Double
        Dim RM9(3, 3) As Double, TrMa(3, 3) As Double
        Dim I As Integer, J As Integer, OI As Integer, OJ As Integer
        Dim EQN As Integer
        For K = 1 To 16
            ' KoVe takes 16 nodes with 3 coordinates each, in the same layout as KKo in the solid
            ' routines.
            KoVe(1 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 1) '100
            KoVe(2 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 2) '10
            KoVe(3 + 3 * (K - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + K)), 3) '1
        Next
        For K = 1 To 3 : For L = 1 To 3 : SHOm(K, L) = 0 : Next L : Next K
        ' GOH9 is diagonal, with ItPar entries 2, 3 and 1 in the order (1,1), (2,2), (3,3).
        G = ItPar(ElPar(ENr, 3), 1) 'Drehtraegheitsmomente!
        M = ItPar(ElPar(ENr, 3), 2)
        N = ItPar(ElPar(ENr, 3), 3)
        GOH9(1, 1) = M
        GOH9(2, 2) = N
        GOH9(3, 3) = G
        Dim EQ As Integer '. Anzahl der Integrationspunkte 
        EQ = 4
        ' EQ = 4 gives a 4×4 grid of 16 points on [-1,1]², after the same [0,1] mapping as above.
        GauKo(GLKn, GLWi, EQ)
        For K = 1 To EQ
            GLKn(K) = GLKn(K) * 2 - 1
            GLWi(K) = GLWi(K) * 2
        Next K
        For K = 1 To 48
            For L = 1 To 48 : SHSh1(K, L) = 0 : Next L
        Next K
        '  Ersetzung der Trafo Routine
        '   ACHTUNG! Sicher Reihenfolge X,Y Knoten richtig ?
        '   in der Routine SHELL1 bezueglich Drehung!
        '  Ersetzung der Trafo Routine (Ende)

        For OI = 1 To EQ
            WI = GLKn(OI)
            For OJ = 1 To EQ
                WIK = GLKn(OJ)
                ' D012_1 fills the values and derivatives of the 8 shape functions, and D012_3
                ' returns WIP, the area scale of the averaged surface. XA is overwritten below.
                D012_1(FIT_1, WI, WIK)
                D012_3(WI, WIK, WIP, KoVe, XA)
                '================ Rotationen ===============================
                Vek1(1) = 0 : Vek2(1) = 0 : Vek3(1) = 0
                Vek1(2) = 0 : Vek2(2) = 0 : Vek3(2) = 0
                Vek1(3) = 0 : Vek2(3) = 0 : Vek3(3) = 0
                ' Vek1 and Vek2 are reset first because both add up terms over the eight shape
                ' functions.
                For K = 1 To 4 ' N
                    ' NoVe1 gives +N for node K and −N for node K+4, so NoVe1 times the
                    ' displacements gives the interpolated difference between paired nodes.
                    NoVe1(1, 1 + 3 * (K - 1)) = FIT_1(1, K) ' Nx 
                    NoVe1(2, 2 + 3 * (K - 1)) = FIT_1(1, K) ' Ny
                    NoVe1(3, 3 + 3 * (K - 1)) = FIT_1(1, K) ' Nz
                    NoVe1(1, 13 + 3 * (K - 1)) = -FIT_1(1, K) ' Nx 
                    NoVe1(2, 14 + 3 * (K - 1)) = -FIT_1(1, K) ' Ny
                    NoVe1(3, 15 + 3 * (K - 1)) = -FIT_1(1, K) ' Nz
                    ' The tangents in x and y are taken from the coordinates of nodes 1 to 4 here
                    ' and of nodes 9 to 12 below.
                    Vek1(1) = Vek1(1) + FIT_1(2, K) * KoVe(1 + 3 * (K - 1)) ' N,X * X  Dx
                    Vek1(2) = Vek1(2) + FIT_1(2, K) * KoVe(2 + 3 * (K - 1)) ' N,X * Y  Dy
                    Vek1(3) = Vek1(3) + FIT_1(2, K) * KoVe(3 + 3 * (K - 1)) '   N,X * Z dZ
                    'Drehwinkel Z Y 1 3 
                    Vek2(1) = Vek2(1) + FIT_1(3, K) * KoVe(1 + 3 * (K - 1)) ' N,Y *X Dx
                    Vek2(2) = Vek2(2) + FIT_1(3, K) * KoVe(2 + 3 * (K - 1)) ' N,Y *Y Dy
                    Vek2(3) = Vek2(3) + FIT_1(3, K) * KoVe(3 + 3 * (K - 1)) '   N,Y *Z dZ
                Next K

                ' For the midside functions 5 to 8, +N goes to nodes 9 to 12 (columns 25..36) and
                ' −N to nodes 13 to 16 (columns 37..48).
                For K = 5 To 8
                    NoVe1(1, 25 + 3 * (K - 5)) = FIT_1(1, K)
                    NoVe1(2, 26 + 3 * (K - 5)) = FIT_1(1, K)
                    NoVe1(3, 27 + 3 * (K - 5)) = FIT_1(1, K)
                    NoVe1(1, 37 + 3 * (K - 5)) = -FIT_1(1, K)
                    NoVe1(2, 38 + 3 * (K - 5)) = -FIT_1(1, K)
                    NoVe1(3, 39 + 3 * (K - 5)) = -FIT_1(1, K)
                    Vek1(1) = Vek1(1) + FIT_1(2, K) * KoVe(13 + 3 * (K - 1))
                    Vek1(2) = Vek1(2) + FIT_1(2, K) * KoVe(14 + 3 * (K - 1))
                    Vek1(3) = Vek1(3) + FIT_1(2, K) * KoVe(15 + 3 * (K - 1))
                    Vek2(1) = Vek2(1) + FIT_1(3, K) * KoVe(13 + 3 * (K - 1))
                    Vek2(2) = Vek2(2) + FIT_1(3, K) * KoVe(14 + 3 * (K - 1))
                    Vek2(3) = Vek2(3) + FIT_1(3, K) * KoVe(15 + 3 * (K - 1))
                Next K
                ' Each tangent is scaled to unit length. A tangent of zero length makes the
                ' division below produce NaN or infinity.
                XA(1) = Math.Sqrt((Vek1(1) * Vek1(1) + Vek1(2) * Vek1(2) + Vek1(3) * Vek1(3)))
                XA(2) = Math.Sqrt((Vek2(1) * Vek2(1) + Vek2(2) * Vek2(2) + Vek2(3) * Vek2(3)))
                Vek1(1) = Vek1(1) / XA(1)
                Vek1(2) = Vek1(2) / XA(1)
                Vek1(3) = Vek1(3) / XA(1)
                Vek2(1) = Vek2(1) / XA(2)
                Vek2(2) = Vek2(2) / XA(2)
                Vek2(3) = Vek2(3) / XA(2)
                ' Vek3 is the cross product of the two unit tangents, scaled to unit length. Vek1
                ' and Vek2 are not made orthogonal, so RM9 is orthonormal only when they already
                ' are.
                Vek3(1) = Vek1(2) * Vek2(3) - Vek1(3) * Vek2(2)
                Vek3(2) = Vek1(3) * Vek2(1) - Vek1(1) * Vek2(3)
                Vek3(3) = Vek1(1) * Vek2(2) - Vek1(2) * Vek2(1)
                VekN = Math.Sqrt((Vek3(1) * Vek3(1) + Vek3(2) * Vek3(2) + Vek3(3) * Vek3(3)))
                Vek3(1) = Vek3(1) / VekN
                Vek3(2) = Vek3(2) / VekN
                Vek3(3) = Vek3(3) / VekN
                ' The columns of RM9 are Vek1, Vek2 and Vek3, and TrMa is its transpose.
                RM9(1, 1) = Vek1(1)
                RM9(1, 2) = Vek2(1)
                RM9(1, 3) = Vek3(1)
                RM9(2, 1) = Vek1(2)
                RM9(2, 2) = Vek2(2)
                RM9(2, 3) = Vek3(2)
                RM9(3, 1) = Vek1(3)
                RM9(3, 2) = Vek2(3)
                RM9(3, 3) = Vek3(3)
                For I = 1 To 3
                    For J = 1 To 3
                        TrMa(J, I) = RM9(I, J)
                    Next J
                Next I
                ' SHOm = RM9·GOH9·RM9ᵀ expresses the diagonal (M, N, G) in global x, y, z
                ' components.
                SHOm = Multiply(Multiply(RM9, GOH9), TrMa)
                For I = 1 To 3 : For J = 1 To 48
                        NoVe2(J, I) = NoVe1(I, J)
                    Next J
                Next I
                ' NoVe1ᵀ·SHOm·NoVe1 is the 48×48 matrix at this point, with the pattern +/−
                ' between paired nodes.
                SHSh2 = Multiply(Multiply(NoVe2, SHOm), NoVe1)
                For I = 1 To 48
                    For J = 1 To 48
                        ' Each of the 16 points adds with weight GLWi(OI)·GLWi(OJ)·WIP.
                        SHSh1(I, J) = SHSh1(I, J) + SHSh2(I, J) * GLWi(OI) * GLWi(OJ) * WIP
                    Next J
                Next I
            Next OJ
        Next OI
        ' Pa(63)=1 writes the whole matrix row by row as 2304 doubles, or 18432 bytes. For other
        ' Pa(63) values besides 2 and 3 the matrix is neither written nor stored.
        If Pa(63) = 1 Then
            Dim Datei2 As New FileStream(Dat_Log(1), FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim binwriter2 As New BinaryWriter(Datei2)
            Dim SatzNr As Integer = Math.Abs(SZo(ENr))
            ' The record number comes from |SZo(ENr)|, and Dat_Log_Len(1) must be at least 18432
            ' bytes, or this record runs into the next one.
            Datei2.Position = (SatzNr - 1) * Dat_Log_Len(1)
            For I = 1 To 48
                For J = 1 To 48 : binwriter2.Write(SHSh1(I, J)) : Next J
            Next I
            Datei2.Close() : binwriter2.Close()
        End If
        ' Only the upper triangle, including the diagonal, is kept: 48·49/2 = 1176 values in the
        ' order (1,1)→1, (1,48)→48, (2,2)→49.
        If (Pa(63) = 2) Or (Pa(63) = 3) Then
            H_ST_i(Pa_64) = ENr
            EQN = 0
            For I = 1 To 48
                For J = I To 48
                    EQN = EQN + 1
                    ' H_ST_i(Pa_64) records which element owns row Pa_64 of H_ST_d.
                    H_ST_d(Pa_64, EQN) = SHSh1(I, J)
                Next J
            Next I
        End If
    End Sub
    ''' <summary>
    ''' Fills the 8-node quadratic shape functions on [-1,1]²: row 1 holds the value, row 2 the x
    ''' derivative and row 3 the y derivative.
    ''' </summary>
    Public Sub D012_1(ByRef F(,) As Double, ByVal x As Double, ByVal y As Double)
        ' XI lists the natural coordinates: corners 1 to 4 counterclockwise from (1,1), and
        ' midsides 5 to 8 at (0,1), (−1,0), (0,−1), (1,0).
        Dim XI(8, 2) As Double
        XI(1, 1) = 1 : XI(1, 2) = 1
        XI(2, 1) = -1 : XI(2, 2) = 1
        XI(3, 1) = -1 : XI(3, 2) = -1
        XI(4, 1) = 1 : XI(4, 2) = -1
        XI(5, 1) = 0 : XI(5, 2) = 1
        XI(6, 1) = -1 : XI(6, 2) = 0
        XI(7, 1) = 0 : XI(7, 2) = -1
        XI(8, 1) = 1 : XI(8, 2) = 0
        Dim K As Integer
        For K = 1 To 4
            ' Corner function (1+ξᵢx)(1+ηᵢy)(ξᵢx+ηᵢy−1)/4. At node 1, (1,1), this gives 2·2·1/4 =
            ' 1; at node 2, (−1,1), it gives 0.
            F(1, K) = (1 + XI(K, 1) * x) * (1 + XI(K, 2) * y) * (XI(K, 1) * x + XI(K, 2) * y - 1) / 4
            F(2, K) = XI(K, 1) * (1 + XI(K, 2) * y) * (2 * XI(K, 1) * x + XI(K, 2) * y) / 4
            F(3, K) = XI(K, 2) * (1 + XI(K, 1) * x) * (2 * XI(K, 2) * y + XI(K, 1) * x) / 4
        Next K
        ' For midside nodes one of ξᵢ or ηᵢ is zero, so one quadratic term in the bracket stays
        ' and the other cancels.
        For K = 5 To 8
            ' For node 5 this reduces to (1+y)(1−x²)/2, which is 2·1/2 = 1 at (0,1).
            F(1, K) = (1 + XI(K, 1) * x) * (1 + XI(K, 2) * y) * (1 + (XI(K, 1) * XI(K, 1) - 1) * x * x + (XI(K, 2) * XI(K, 2) - 1) * y * y) / 2
            F(2, K) = (XI(K, 1) * (1 + XI(K, 2) * y) * (1 + (XI(K, 1) * XI(K, 1) - 1) * x * x + (XI(K, 2) * XI(K, 2) - 1) * y * y) +
                (1 + XI(K, 1) * x) * (1 + XI(K, 2) * y) * 2 * (XI(K, 1) * XI(K, 1) - 1) * x) / 2
            F(3, K) = (XI(K, 2) * (1 + XI(K, 1) * x) * (1 + (XI(K, 1) * XI(K, 1) - 1) * x * x + (XI(K, 2) * XI(K, 2) - 1) * y * y) +
                (1 + XI(K, 1) * x) * (1 + XI(K, 2) * y) * 2 * (XI(K, 2) * XI(K, 2) - 1) * y) / 2
        Next K
    End Sub
    ''' <summary>
    ''' Interpolates a point at (x,y) on the surface halfway between each pair of nodes, using the
    ''' same pairing as D012.
    ''' </summary>
    Public Sub D012_2(ByVal x As Double, ByVal y As Double, ByRef XX As Double, ByRef YY As Double, ByRef ZZ As Double, ByVal KKo() As Double)
        Dim FI(3, 8) As Double
        Dim K As Integer
        D012_1(FI, x, y)
        XX = 0 : YY = 0 : ZZ = 0
        ' Corner K uses the mean of nodes K and K+4. The midside loop below uses nodes K+4 and
        ' K+8, so nodes 9 to 12 are paired with 13 to 16.
        For K = 1 To 4
            XX = XX + FI(1, K) * (KKo(1 + 3 * (K - 1)) + KKo(13 + 3 * (K - 1))) / 2
            YY = YY + FI(1, K) * (KKo(2 + 3 * (K - 1)) + KKo(14 + 3 * (K - 1))) / 2
            ZZ = ZZ + FI(1, K) * (KKo(3 + 3 * (K - 1)) + KKo(15 + 3 * (K - 1))) / 2
        Next K
        ' K runs from 5 to 8 here, so 13+3(K−1) addresses nodes 9 to 12 and 25+3(K−1) addresses
        ' nodes 13 to 16.
        For K = 5 To 8
            XX = XX + FI(1, K) * (KKo(13 + 3 * (K - 1)) + KKo(25 + 3 * (K - 1))) / 2
            YY = YY + FI(1, K) * (KKo(14 + 3 * (K - 1)) + KKo(26 + 3 * (K - 1))) / 2
            ZZ = ZZ + FI(1, K) * (KKo(15 + 3 * (K - 1)) + KKo(27 + 3 * (K - 1))) / 2
        Next K
    End Sub
    ''' <summary>
    ''' Forms the x and y tangents of the averaged surface from the derivative rows of FI and
    ''' returns their cross product in n.
    ''' </summary>
    Public Sub D012_3(ByVal x As Double, ByVal y As Double, ByRef Jac As Double, ByVal KKo() As Double, ByRef n() As Double)
        Dim FI(3, 8) As Double
        Dim Vek1(3) As Double, Vek2(3) As Double
        Dim K As Integer
        D012_1(FI, x, y)
        ' Vek1 and Vek2 start at zero because they are fresh local arrays on each call.
        For K = 1 To 4
            Vek1(1) = Vek1(1) + FI(2, K) * (KKo(1 + 3 * (K - 1)) + KKo(13 + 3 * (K - 1))) / 2
            Vek1(2) = Vek1(2) + FI(2, K) * (KKo(2 + 3 * (K - 1)) + KKo(14 + 3 * (K - 1))) / 2
            Vek1(3) = Vek1(3) + FI(2, K) * (KKo(3 + 3 * (K - 1)) + KKo(15 + 3 * (K - 1))) / 2
            Vek2(1) = Vek2(1) + FI(3, K) * (KKo(1 + 3 * (K - 1)) + KKo(13 + 3 * (K - 1))) / 2
            Vek2(2) = Vek2(2) + FI(3, K) * (KKo(2 + 3 * (K - 1)) + KKo(14 + 3 * (K - 1))) / 2
            Vek2(3) = Vek2(3) + FI(3, K) * (KKo(3 + 3 * (K - 1)) + KKo(15 + 3 * (K - 1))) / 2
        Next K
        For K = 5 To 8
            Vek1(1) = Vek1(1) + FI(2, K) * (KKo(13 + 3 * (K - 1)) + KKo(25 + 3 * (K - 1))) / 2
            Vek1(2) = Vek1(2) + FI(2, K) * (KKo(14 + 3 * (K - 1)) + KKo(26 + 3 * (K - 1))) / 2
            Vek1(3) = Vek1(3) + FI(2, K) * (KKo(15 + 3 * (K - 1)) + KKo(27 + 3 * (K - 1))) / 2
            Vek2(1) = Vek2(1) + FI(3, K) * (KKo(13 + 3 * (K - 1)) + KKo(25 + 3 * (K - 1))) / 2
            Vek2(2) = Vek2(2) + FI(3, K) * (KKo(14 + 3 * (K - 1)) + KKo(26 + 3 * (K - 1))) / 2
            Vek2(3) = Vek2(3) + FI(3, K) * (KKo(15 + 3 * (K - 1)) + KKo(27 + 3 * (K - 1))) / 2
        Next K
        ' n is the cross product before scaling, so its length is the local ratio of surface area
        ' to the area in (x,y).
        n(1) = Vek1(2) * Vek2(3) - Vek1(3) * Vek2(2)
        n(2) = Vek1(3) * Vek2(1) - Vek1(1) * Vek2(3)
        n(3) = Vek1(1) * Vek2(2) - Vek1(2) * Vek2(1)
        ' Jac = |n| serves as the area weight WIP in D012.
        Jac = Math.Sqrt(n(1) * n(1) + n(2) * n(2) + n(3) * n(3))
    End Sub

End Module
