' Computes strains and stresses at the 3×3×3 Gauss points of one 20-node volume element from its
' nodal displacements and stores them for later steps. When Pa(62) = 1 it builds the elasticity
' matrix with D00_1E, writes strains plus principal values to Vsp0 and stresses plus principal
' values to PHDI, and saves both either to the files Dat_Log(14)/(15) or to rows of H_SP_d/H_DE_d.
' When Pa(62) > 1 it reads stored stiffness and history, forms strain increments against the
' strains kept in H_DE_d_new, and updates the stress and strain blocks of H_SP_d_new/H_DE_d_new.
' It then integrates the gap between the stress increment from D times the strain increment and
' the stored stress increment into a 60-entry nodal vector, and adds that vector into H_KK_d_new.
' Pa(68) serves as the slot counter shared by all of these arrays.
Imports AD_1
Imports MELSADEX
Imports AD_MatLib1

Partial Module Block_D

    ''' <summary>
    ''' ENr selects the element: ElPar(ENr,3) is its material index and ElPar(ENr,4..23) are its 20
    ''' node numbers, always taken by absolute value.
    ''' </summary>
    Sub D031(ByVal ENr As Integer) 'Eigenspannung eines Volumenelements

        Dim i, j, k, i1, k1, m, n, L, Kn, knn, Start As Integer
        ' 60 = 20 nodes × 3 components; px (coordinates) and x (displacements) both use the stride
        ' 3*(node-1)+component.
        Dim Tb(60, 6), Tbt(6, 60), Rk(60), px(60), x(60), xi(10), wi(10) As Double
        ' As used here, row 1 of PolIntx weights a nodal scalar, and rows 2..4 hold the
        ' derivatives that BT later maps to global axes, for each of the 20 nodes.
        Dim PolIntx(4, 20), D(6, 6), bsp(6, 0), ESp(6, 0), Sdi(6, 0), RES(60, 0) As Double
        Dim kv(3, 0), kr(3, 0), be(3, 0) As Double
        Dim Rg, Sg, Tg As Double
        Dim besp(3, 0), besp_neu(3, 0), bEA(3, 0) As Double
        Dim det, a1 As Double
        Dim B(3, 3), BT(3, 3) As Double
        Dim epl(6) As Double
        Dim dx, dy, dz, dTe, eg, ate As Double
        Dim be0(3, 0), ESp0(3, 0) As Double
        ' Per-point arrays use blocks of 9: six Voigt components followed by three principal
        ' values. The Gauss loops reach m = 27, so 3^ndime must be at least 27.
        Dim PHSP(9 * 3 ^ ndime) As Double
        Dim FSP(9 * 3 ^ ndime) As Double
        Dim PHDI(9 * 3 ^ ndime) As Double
        Dim FDI(9 * 3 ^ ndime) As Double
        Dim Vsp0(9 * 3 ^ ndime) As Double
        Dim BSPe(9 * 3 ^ ndime) As Double
        Dim ISP(9 * 3 ^ ndime) As Double
        Dim WSP(9 * 3 ^ ndime) As Double
        Dim SSP(9 * 3 ^ ndime) As Double
        Dim F(9 * 3 ^ ndime) As Double
        Dim PSP(9 * 3 ^ ndime) As Double
        Dim PHST0(9 * 3 ^ ndime) As Double
        ' DSp holds 60 values per Gauss point: two packed 6×6 upper triangles at 1..21 and 22..42,
        ' stresses at 43..51 and a further block at 52..60. DEl holds 48 per point, with strains
        ' at 13..21.
        Dim DSp(60 * 3 ^ ndime) As Double
        Dim DEl(48 * 3 ^ ndime) As Double
        Dim VSP(12 * 3 ^ ndime) As Double
        Dim ph(3 ^ ndime) As Double

        Dim VeVb(ndofn) As Double

        Dim sfs As System.IO.FileStream
        Dim sfstr As System.IO.BinaryWriter
        Dim rfstr As System.IO.BinaryReader

        Dim b1(3, 3), w1(3), b2(3, 3), w2(3) As Double

        ' Incremented on entry, so each call takes the next row of the H_* arrays. Calling twice
        ' for the same element uses two rows.
        Pa(68) += 1

        ' The affine map turns points on [0,1] into [-1,1] and doubles the weights for the doubled
        ' interval length; e.g. a point at 0.5 becomes 0.0.
        ADFEM_Func.GauKo(xi, wi, 3)
        For i = 1 To 3
            xi(i) = xi(i) * 2 - 1.0
            wi(i) = wi(i) * 2.0
        Next i

        ' These are the increments of NlPar columns 10, 11, 12 and 15 between step Pa(13) and the
        ' previous step; e.g. column-15 values 20 and 15 give dTe = 5. For Pa(62) = 1 they stay 0.
        If Pa(62) > 1 Then
            dx = NlPar(Pa(13), 10) - NlPar(Pa(13) - 1, 10)
            dy = NlPar(Pa(13), 11) - NlPar(Pa(13) - 1, 11)
            dz = NlPar(Pa(13), 12) - NlPar(Pa(13) - 1, 12)
            dTe = NlPar(Pa(13), 15) - NlPar(Pa(13) - 1, 15)
        End If

        For i = 1 To 20
            px(1 + 3 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 1)
            px(2 + 3 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 2)
            px(3 + 3 * (i - 1)) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 3)
        Next i

        ' D starts at zero. D00_1E fills it for the first step; for later steps it is overwritten
        ' per Gauss point from DSp.
        For i1 = 1 To 6
            For m = 1 To 6
                D(i1, m) = 0.0
            Next m
        Next i1

        '
        '     lokale Steifigkeitsmatrix berechnen
        '

        If Pa(62) = 1 Then D00_1E(1, ElPar(ENr, 3), 6, D)
        If Pa(62) > 1 Then
            'Fall Speicherung
            If Pa(63) = 1 Then
                ' The record index ignores the sign of SZo. Start = 1 positions at byte 0, and
                ' each further record skips one Dat_Log_Len length.
                Start = Math.Abs(SZo(ENr))
                sfs = New System.IO.FileStream(Dat_Log(14), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
                rfstr = New System.IO.BinaryReader(sfs)
                sfs.Position = (Start - 1) * Dat_Log_Len(14)
                For i = 1 To 60 * 3 ^ ndime
                    DSp(i) = rfstr.ReadDouble()
                Next i
                sfs.Close()
                rfstr.Close()

                sfs = New System.IO.FileStream(Dat_Log(15), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
                rfstr = New System.IO.BinaryReader(sfs)
                sfs.Position = (Start - 1) * Dat_Log_Len(15)
                For i = 1 To 48 * 3 ^ ndime
                    DEl(i) = rfstr.ReadDouble()
                Next i
                sfs.Close()
                rfstr.Close()
            Else
                ' H_SP_j(ENr) / H_DE_j(ENr) give the row that a first-step call stored for this
                ' element.
                For k = 1 To 60 * 3 ^ ndime
                    DSp(k) = H_SP_d(H_SP_j(ENr), k)
                Next k
                For k = 1 To 48 * 3 ^ ndime
                    DEl(k) = H_DE_d(H_DE_j(ENr), k)
                Next k
            End If

            ' These blocks copy the 9-value groups out of the packed DSp/DEl layout, point by
            ' point in the same m order as the Gauss loops.
            For m = 1 To 3 ^ ndime
                For j = 1 To 9
                    FDI(9 * (m - 1) + j) = DSp(60 * (m - 1) + j + 42)
                    FSP(9 * (m - 1) + j) = DSp(60 * (m - 1) + j + 51)
                    BSPe(9 * (m - 1) + j) = DEl(48 * (m - 1) + j + 12)
                    ISP(9 * (m - 1) + j) = DEl(48 * (m - 1) + j + 21)
                    WSP(9 * (m - 1) + j) = DEl(48 * (m - 1) + j + 30)
                    SSP(9 * (m - 1) + j) = DEl(48 * (m - 1) + j + 39)
                Next j
                For j = 1 To 12
                    VSP(12 * (m - 1) + j) = DEl(48 * (m - 1) + j)
                Next j
            Next m
        End If

        ' Each node's displacement set is gathered into x. The source depends on the step (Pa(62))
        ' and the storage mode (Pa(63)).
        For i = 1 To 20
            '
            '  Verschiebungen der Elementknoten holen
            '
            L = Math.Abs(ElPar(ENr, 3 + i))
            If Pa(62) = 1 Then
                If Pa(63) = 1 Then
                    Start = Math.Abs(SKn(L))
                    sfs = New System.IO.FileStream(Dat_Log(9), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
                    rfstr = New System.IO.BinaryReader(sfs)
                    sfs.Position = (Start - 1) * Dat_Log_Len(9)
                    ' The Int32 at the start of each node record is read only to move the stream
                    ' past it to the ndofn doubles.
                    Dim knv_i As Double = rfstr.ReadInt32()
                    For j = 1 To ndofn
                        VeVb(j) = rfstr.ReadDouble()
                    Next j
                    sfs.Close()
                    rfstr.Close()
                End If
                If Pa(63) = 2 Or Pa(63) = 3 Then
                    For k = 1 To ndofn
                        VeVb(k) = H_KV_d(H_KV_j(L), k)
                    Next k
                End If
                ' Node i writes x(3i-2 … 3i-3+ndofn). Only with ndofn = 3 do the blocks line up
                ' with px, with Tbt's columns and with the Rk assembly at the end.
                For j = 1 To ndofn
                    x(j + 3 * (i - 1)) = VeVb(j)
                Next j
            End If
            'Fall Speicherung
            If Pa(62) > 1 Then
                ' Later steps always read displacements from the in-memory _new arrays, whatever
                ' the value of Pa(63).
                For k = 1 To ndofn
                    VeVb(k) = H_KV_d_new(H_KV_j_new(L), k)
                Next k
                For k = 1 To ndofn
                    x(k + 3 * (i - 1)) = VeVb(k)
                Next k
            End If
        Next i
        ' Material parameter 7 multiplies ph in every thermal correction. Values with magnitude up
        ' to 1e-6 switch those corrections off.
        eg = MaPar(ElPar(ENr, 3), 7)
        ' m numbers the Gauss points 1..27 in i, j, k order. Every later per-point loop uses the
        ' same order, so the blocks in Vsp0, PHSP, PSP and F refer to the same points.
        m = 0
        For i = 1 To 3
            Rg = xi(i)
            For j = 1 To 3
                Sg = xi(j)
                For k = 1 To 3
                    Tg = xi(k)
                    m = m + 1
                    ph(m) = 0.0
                    D011_1(PolIntx, Rg, Sg, Tg)
                    ' Returns the mapping BT and det at this point for the element coordinates px.
                    ' det later scales each point's integration weight.
                    D011_3(Rg, Sg, Tg, det, B, a1, BT, px)
                    For q As Integer = 1 To 3
                        kv(q, 0) = 0.0
                        kr(q, 0) = 0.0
                        be(q, 0) = 0.0
                    Next q
                    ' kv, kr and be accumulate the local-coordinate derivatives of displacement
                    ' components 1, 2 and 3.
                    For i1 = 1 To 20
                        Kn = Math.Abs(ElPar(ENr, 3 + i1))
                        kv(1, 0) = kv(1, 0) + PolIntx(2, i1) * x(1 + 3 * (i1 - 1))
                        kv(2, 0) = kv(2, 0) + PolIntx(3, i1) * x(1 + 3 * (i1 - 1))
                        kv(3, 0) = kv(3, 0) + PolIntx(4, i1) * x(1 + 3 * (i1 - 1))
                        kr(1, 0) = kr(1, 0) + PolIntx(2, i1) * x(2 + 3 * (i1 - 1))
                        kr(2, 0) = kr(2, 0) + PolIntx(3, i1) * x(2 + 3 * (i1 - 1))
                        kr(3, 0) = kr(3, 0) + PolIntx(4, i1) * x(2 + 3 * (i1 - 1))
                        be(1, 0) = be(1, 0) + PolIntx(2, i1) * x(3 + 3 * (i1 - 1))
                        be(2, 0) = be(2, 0) + PolIntx(3, i1) * x(3 + 3 * (i1 - 1))
                        be(3, 0) = be(3, 0) + PolIntx(4, i1) * x(3 + 3 * (i1 - 1))
                        '     Nichtlinearer Temperaturanteil
                        If Pa(82) > 0 Then
                            ' KnTE(5) does not depend on i1, so ph(m) ends up as KnTE(5) times the
                            ' sum of row 1 of PolIntx.
                            ph(m) = ph(m) + PolIntx(1, i1) * KnTE(5)
                        End If
                    Next i1
                    '  Verzerrungs-Tensor
                    besp = MatLib.Multiply(BT, kv)
                    ' After the multiplication by BT, besp, besp_neu and bEA are the global
                    ' gradients of components 1, 2 and 3.
                    besp_neu = MatLib.Multiply(BT, kr)
                    bEA = MatLib.Multiply(BT, be)

                    ' Voigt order is xx, yy, zz, xy, xz, yz, with shear as the sum of both cross
                    ' derivatives; e.g. du/dy = 0.001 and dv/dx = 0.002 give bsp(4) = 0.003.
                    bsp(1, 0) = besp(1, 0)
                    bsp(2, 0) = besp_neu(2, 0)
                    bsp(3, 0) = bEA(3, 0)
                    bsp(4, 0) = besp(2, 0) + besp_neu(1, 0)
                    bsp(5, 0) = besp(3, 0) + bEA(1, 0)
                    bsp(6, 0) = besp_neu(3, 0) + bEA(2, 0)
                    Vsp0(1 + 9 * (m - 1)) = bsp(1, 0)
                    Vsp0(2 + 9 * (m - 1)) = bsp(2, 0)
                    Vsp0(3 + 9 * (m - 1)) = bsp(3, 0)
                    Vsp0(4 + 9 * (m - 1)) = bsp(4, 0)
                    Vsp0(5 + 9 * (m - 1)) = bsp(5, 0)
                    Vsp0(6 + 9 * (m - 1)) = bsp(6, 0)
                    ' Only the diagonal and upper triangle of b2 are assigned; the lower part
                    ' stays at its zero initial value. The principal values returned in w2 fill
                    ' slots 7..9.
                    b2(1, 1) = bsp(1, 0)
                    b2(2, 2) = bsp(2, 0)
                    b2(3, 3) = bsp(3, 0)
                    b2(1, 2) = bsp(4, 0)
                    b2(1, 3) = bsp(5, 0)
                    b2(2, 3) = bsp(6, 0)
                    Func_4.AD_math_HauptSp(b2, w2)
                    Vsp0(7 + 9 * (m - 1)) = w2(1)
                    Vsp0(8 + 9 * (m - 1)) = w2(2)
                    Vsp0(9 + 9 * (m - 1)) = w2(3)
                    If Pa(62) > 1 Then
                        ' The per-material flag Pa(100 + material) chooses between the epl branch
                        ' and the stored-stiffness branch.
                        If Pa(100 + ElPar(ENr, 3)) > 0 Then
                            'Plastischer Spannungstensor
                            epl(1) = bsp(1, 0)
                            epl(2) = bsp(2, 0)
                            epl(3) = bsp(3, 0)
                            epl(4) = bsp(4, 0)
                            epl(5) = bsp(5, 0)
                            epl(6) = bsp(6, 0)
                            'Thermischer Anteil:
                            If Pa(15) > 1 And Math.Abs(eg) > 0.000001 And Pa(82) > 0 Then
                                ate = 0.0
                                If Pa(82) = 1 And Pa(13) = 1 And Pa(15) = 1 Then
                                    ate = 1.0
                                End If
                                If Pa(82) = 2 Then ate = dx
                                If Pa(82) = 3 Then ate = dy
                                If Pa(82) = 4 Then ate = dz
                                If Pa(82) = 5 Then ate = dTe
                                epl(1) = bsp(1, 0) - eg * ph(m) * ate
                                epl(2) = bsp(2, 0) - eg * ph(m) * ate
                                epl(3) = bsp(3, 0) - eg * ph(m) * ate
                            End If
                            Stop
                            PHSP(1 + 9 * (m - 1)) = epl(1)
                            PHSP(2 + 9 * (m - 1)) = epl(2)
                            PHSP(3 + 9 * (m - 1)) = epl(3)
                            PHSP(4 + 9 * (m - 1)) = epl(4)
                            PHSP(5 + 9 * (m - 1)) = epl(5)
                            PHSP(6 + 9 * (m - 1)) = epl(6)
                        Else
                            ' The starting offset picks the packed matrix: 0 reads DSp slots
                            ' 1..21, and 21 reads slots 22..42.
                            If Pa(17) = 1 Then
                                knn = 0
                            End If
                            If Pa(17) = 2 Then
                                knn = 21
                            End If
                            'Steifigkeitsmatrix einsetzen
                            For i1 = 1 To 6
                                ' The upper triangle is packed row by row; e.g. with knn starting
                                ' at 21, D(1,1) = slot 22, D(2,2) = slot 28 and D(6,6) = slot 42,
                                ' each mirrored to keep D symmetric.
                                For k1 = i1 To 6
                                    knn = knn + 1
                                    D(i1, k1) = DSp(60 * (m - 1) + knn)
                                    D(k1, i1) = DSp(60 * (m - 1) + knn)
                                Next k1
                            Next i1
                            'Einsetzen um nochmal zu speichern
                            knn = 0
                            ' The chosen matrix is written into both packed slots of the element's
                            ' _new row, so the next step finds it under either value of Pa(17).
                            For i1 = 1 To 6
                                For k1 = i1 To 6
                                    knn = knn + 1
                                    H_SP_d_new(H_SP_j_new(ENr), 60 * (m - 1) + knn) = D(i1, k1)
                                Next k1
                            Next i1
                            knn = 21
                            For i1 = 1 To 6
                                For k1 = i1 To 6
                                    knn = knn + 1
                                    H_SP_d_new(H_SP_j_new(ENr), 60 * (m - 1) + knn) = D(i1, k1)
                                Next k1
                            Next i1
                            ' Subtracting the strains stored at offsets 13..18 of row Pa(68) turns
                            ' bsp into the strain increment since the last stored state.
                            bsp(1, 0) = bsp(1, 0) - H_DE_d_new(Pa(68), 48 * (m - 1) + 1 + 12)
                            bsp(2, 0) = bsp(2, 0) - H_DE_d_new(Pa(68), 48 * (m - 1) + 2 + 12)
                            bsp(3, 0) = bsp(3, 0) - H_DE_d_new(Pa(68), 48 * (m - 1) + 3 + 12)
                            bsp(4, 0) = bsp(4, 0) - H_DE_d_new(Pa(68), 48 * (m - 1) + 4 + 12)
                            bsp(5, 0) = bsp(5, 0) - H_DE_d_new(Pa(68), 48 * (m - 1) + 5 + 12)
                            bsp(6, 0) = bsp(6, 0) - H_DE_d_new(Pa(68), 48 * (m - 1) + 6 + 12)
                            'Thermischer Anteil:
                            If Pa(15) = 1 And Math.Abs(eg) > 0.000001 And Pa(82) > 0 Then
                                ate = 0.0
                                ' ate scales the thermal strain: 1 only at the first step with
                                ' Pa(82) = 1; otherwise the step increment chosen by Pa(82) =
                                ' 2..5. E.g. dTe = 5, eg = 1e-5 and ph = 1 subtract 5e-5 from each
                                ' normal strain.
                                If Pa(82) = 1 And Pa(13) = 1 And Pa(15) = 1 Then
                                    ate = 1.0
                                End If
                                If Pa(82) = 2 Then ate = dx
                                If Pa(82) = 3 Then ate = dy
                                If Pa(82) = 4 Then ate = dz
                                If Pa(82) = 5 Then ate = dTe
                                bsp(1, 0) = bsp(1, 0) - eg * ph(m) * ate
                                bsp(2, 0) = bsp(2, 0) - eg * ph(m) * ate
                                bsp(3, 0) = bsp(3, 0) - eg * ph(m) * ate
                            End If
                            '
                            ESp = MatLib.Multiply(D, bsp)
                            '
                            ESp(1, 0) = ESp(1, 0) + H_SP_d_new(Pa(68), 60 * (m - 1) + 1 + 42)
                            ' Adding the stresses stored at offsets 43..48 makes ESp the total
                            ' stress: old stress plus D times the strain increment.
                            ESp(2, 0) = ESp(2, 0) + H_SP_d_new(Pa(68), 60 * (m - 1) + 2 + 42)
                            ESp(3, 0) = ESp(3, 0) + H_SP_d_new(Pa(68), 60 * (m - 1) + 3 + 42)
                            ESp(4, 0) = ESp(4, 0) + H_SP_d_new(Pa(68), 60 * (m - 1) + 4 + 42)
                            ESp(5, 0) = ESp(5, 0) + H_SP_d_new(Pa(68), 60 * (m - 1) + 5 + 42)
                            ESp(6, 0) = ESp(6, 0) + H_SP_d_new(Pa(68), 60 * (m - 1) + 6 + 42)

                            PHSP(1 + 9 * (m - 1)) = ESp(1, 0)
                            PHSP(2 + 9 * (m - 1)) = ESp(2, 0)
                            PHSP(3 + 9 * (m - 1)) = ESp(3, 0)
                            PHSP(4 + 9 * (m - 1)) = ESp(4, 0)
                            PHSP(5 + 9 * (m - 1)) = ESp(5, 0)
                            PHSP(6 + 9 * (m - 1)) = ESp(6, 0)
                        End If
                    End If
                Next k
            Next j
        Next i
        '
        '   Spannungen berechnen
        If Pa(62) = 1 Then
            ' For the first step, stresses come from the total strains at each point, using the
            ' single D from D00_1E.
            m = 0
            For i = 1 To 3
                Rg = xi(i)
                For j = 1 To 3
                    Sg = xi(j)
                    For k = 1 To 3
                        Tg = xi(k)
                        m = m + 1
                        bsp(1, 0) = Vsp0(1 + 9 * (m - 1))
                        bsp(2, 0) = Vsp0(2 + 9 * (m - 1))
                        bsp(3, 0) = Vsp0(3 + 9 * (m - 1))
                        bsp(4, 0) = Vsp0(4 + 9 * (m - 1))
                        bsp(5, 0) = Vsp0(5 + 9 * (m - 1))
                        bsp(6, 0) = Vsp0(6 + 9 * (m - 1))
                        'Thermischer Anteil:
                        If Math.Abs(eg) > 0.000001 And Pa(82) > 0 Then
                            ' Unlike the later-step branches, the thermal strain here is ph × eg
                            ' without an ate factor.
                            bsp(1, 0) = bsp(1, 0) - ph(m) * eg
                            bsp(2, 0) = bsp(2, 0) - ph(m) * eg
                            bsp(3, 0) = bsp(3, 0) - ph(m) * eg
                        End If
                        ESp = MatLib.Multiply(D, bsp)
                        PHDI(1 + 9 * (m - 1)) = ESp(1, 0)
                        PHDI(2 + 9 * (m - 1)) = ESp(2, 0)
                        PHDI(3 + 9 * (m - 1)) = ESp(3, 0)
                        PHDI(4 + 9 * (m - 1)) = ESp(4, 0)
                        PHDI(5 + 9 * (m - 1)) = ESp(5, 0)
                        PHDI(6 + 9 * (m - 1)) = ESp(6, 0)
                        '
                        b1(1, 1) = ESp(1, 0)
                        ' As with the strains, only the upper triangle is filled. The three
                        ' principal stresses go to PHDI slots 7..9.
                        b1(2, 2) = ESp(2, 0)
                        b1(3, 3) = ESp(3, 0)
                        b1(1, 2) = ESp(4, 0)
                        b1(1, 3) = ESp(5, 0)
                        b1(2, 3) = ESp(6, 0)
                        Func_4.AD_math_HauptSp(b1, w1)
                        PHDI(7 + 9 * (m - 1)) = w1(1)
                        PHDI(8 + 9 * (m - 1)) = w1(2)
                        PHDI(9 + 9 * (m - 1)) = w1(3)
                    Next k
                Next j
            Next i
        End If
        '
        '   Spannungen und Verzerrungen speichern
        '
        If Pa(62) = 1 Then
            If Pa(63) = 1 Then
                ' Both files use the same record index, so an element's stresses and strains sit
                ' at matching offsets.
                Start = Math.Abs(SZo(ENr))
                sfs = New System.IO.FileStream(Dat_Log(14), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
                sfstr = New System.IO.BinaryWriter(sfs)
                sfs.Position = (Start - 1) * Dat_Log_Len(14)
                ' Writes 9 doubles per Gauss point, 27 blocks in m order, starting at the
                ' element's record.
                For i = 1 To 9 * 3 ^ ndime
                    sfstr.Write(PHDI(i))
                Next i
                sfs.Close()
                sfstr.Close()

                sfs = New System.IO.FileStream(Dat_Log(15), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
                sfstr = New System.IO.BinaryWriter(sfs)
                sfs.Position = (Start - 1) * Dat_Log_Len(15)
                For i = 1 To 9 * 3 ^ ndime
                    sfstr.Write(Vsp0(i))
                Next i
                sfs.Close()
                sfstr.Close()
            End If
            If Pa(63) = 2 Or Pa(63) = 3 Then
                ' Row Pa(68) receives the 9-value blocks for all points.
                For i = 1 To 9 * 3 ^ ndime
                    H_SP_d(Pa(68), i) = PHDI(i)
                    H_DE_d(Pa(68), i) = Vsp0(i)
                Next i
                ' The forward (row → element) and reverse (element → row) maps let later steps
                ' find this element's row through H_SP_j / H_DE_j.
                H_SP_i(Pa(68)) = ENr
                H_SP_j(ENr) = Pa(68)
                H_DE_i(Pa(68)) = ENr
                H_DE_j(ENr) = Pa(68)
            End If
        End If
        'Fall Speicherung
        If Pa(62) > 1 Then
            ' Registers row Pa(68) for this element in the _new maps. The rows read earlier
            ' through H_SP_j_new(ENr) come from whatever that map held before this call.
            H_SP_i_new(Pa(68)) = ENr
            H_SP_j_new(ENr) = Pa(68)
            H_DE_i_new(Pa(68)) = ENr
            H_DE_j_new(ENr) = Pa(68)
            For m = 1 To 3 ^ ndime
                For j = 1 To 9
                    ' Each old value is read before it is overwritten, so F is the stress
                    ' increment and PHST0 the strain increment; e.g. a stored 100 and a new 120
                    ' give F = 20, and 120 is kept.
                    F(j + (m - 1) * 9) = PHSP(j + (m - 1) * 9) - H_SP_d_new(Pa(68), 60 * (m - 1) + j + 42)
                    H_SP_d_new(Pa(68), 60 * (m - 1) + j + 42) = PHSP(j + (m - 1) * 9)
                    PHST0(j + (m - 1) * 9) = Vsp0(j + (m - 1) * 9) - H_DE_d_new(Pa(68), 48 * (m - 1) + j + 12)
                    H_DE_d_new(Pa(68), 48 * (m - 1) + j + 12) = Vsp0(j + (m - 1) * 9)
                Next j
            Next m
            m = 0
            For i = 1 To 3
                Rg = xi(i)
                For j = 1 To 3
                    Sg = xi(j)
                    For k = 1 To 3
                        Tg = xi(k)
                        m = m + 1
                        ' The same Pa(17) offset as above selects the packed stiffness for the
                        ' elastic increment.
                        If Pa(17) = 1 Then
                            knn = 0
                        End If
                        If Pa(17) = 2 Then
                            knn = 21
                        End If
                        'Kollektiv Steifigkeitsmatrix
                        For i1 = 1 To 6
                            For k1 = i1 To 6
                                knn = knn + 1
                                D(i1, k1) = DSp(60 * (m - 1) + knn)
                                D(k1, i1) = DSp(60 * (m - 1) + knn)
                            Next k1
                        Next i1
                        '
                        bsp(1, 0) = PHST0(1 + 9 * (m - 1))
                        ' Only the first six components of the strain increment feed the stress;
                        ' slots 7..9 are not used.
                        bsp(2, 0) = PHST0(2 + 9 * (m - 1))
                        bsp(3, 0) = PHST0(3 + 9 * (m - 1))
                        bsp(4, 0) = PHST0(4 + 9 * (m - 1))
                        bsp(5, 0) = PHST0(5 + 9 * (m - 1))
                        bsp(6, 0) = PHST0(6 + 9 * (m - 1))
                        'Thermischer Anteil:
                        If Pa(15) = 1 And Math.Abs(eg) > 0.000001 And Pa(82) > 0 Then
                            ' Same thermal rule and ate choice as in the stored-stiffness branch
                            ' above. It is applied to the increment, so with ate = dTe only this
                            ' step's temperature change counts.
                            ate = 0.0
                            If Pa(82) = 1 And Pa(13) = 1 And Pa(15) = 1 Then
                                ate = 1.0
                            End If
                            If Pa(82) = 2 Then ate = dx
                            If Pa(82) = 3 Then ate = dy
                            If Pa(82) = 4 Then ate = dz
                            If Pa(82) = 5 Then ate = dTe
                            bsp(1, 0) = bsp(1, 0) - ph(m) * eg * ate
                            bsp(2, 0) = bsp(2, 0) - ph(m) * eg * ate
                            bsp(3, 0) = bsp(3, 0) - ph(m) * eg * ate
                        End If
                        '
                        ESp = MatLib.Multiply(D, bsp)
                        '
                        '       Lokale Zusatzkraefte Rk
                        '
                        PSP(1 + 9 * (m - 1)) = ESp(1, 0)
                        ' PSP holds D times the strain increment, to be compared with the stress
                        ' increment F.
                        PSP(2 + 9 * (m - 1)) = ESp(2, 0)
                        PSP(3 + 9 * (m - 1)) = ESp(3, 0)
                        PSP(4 + 9 * (m - 1)) = ESp(4, 0)
                        PSP(5 + 9 * (m - 1)) = ESp(5, 0)
                        PSP(6 + 9 * (m - 1)) = ESp(6, 0)
                    Next k
                Next j
            Next i
            ' Rk must start at zero because each Gauss point adds its weighted contribution.
            For q As Integer = 1 To 60
                Rk(q) = 0.0
            Next q
            ' Integration
            n = 0
            ' n numbers the points in the same order as m, so PSP and F blocks match the point
            ' being integrated.
            For i = 1 To 3
                Rg = xi(i)
                For j = 1 To 3
                    Sg = xi(j)
                    For k = 1 To 3
                        n = n + 1
                        Tg = xi(k)
                        D011_1(PolIntx, Rg, Sg, Tg)
                        D011_3(Rg, Sg, Tg, det, B, a1, BT, px)
                        For i1 = 1 To 20
                            ' be0 holds node i1's local shape-function derivatives; multiplied by
                            ' BT, it gives the global derivatives that fill the
                            ' strain-displacement columns.
                            be0(1, 0) = PolIntx(2, i1)
                            be0(2, 0) = PolIntx(3, i1)
                            be0(3, 0) = PolIntx(4, i1)
                            ESp0 = MatLib.Multiply(BT, be0)
                            ' The row layout matches bsp's Voigt order: rows 4..6 couple two
                            ' displacement components each. Entries never assigned stay zero, and
                            ' the assigned ones are overwritten at every point.
                            Tbt(1, 1 + 3 * (i1 - 1)) = ESp0(1, 0)
                            Tbt(2, 2 + 3 * (i1 - 1)) = ESp0(2, 0)
                            Tbt(3, 3 + 3 * (i1 - 1)) = ESp0(3, 0)
                            Tbt(4, 1 + 3 * (i1 - 1)) = ESp0(2, 0)
                            Tbt(4, 2 + 3 * (i1 - 1)) = ESp0(1, 0)
                            Tbt(5, 1 + 3 * (i1 - 1)) = ESp0(3, 0)
                            Tbt(5, 3 + 3 * (i1 - 1)) = ESp0(1, 0)
                            Tbt(6, 2 + 3 * (i1 - 1)) = ESp0(3, 0)
                            Tbt(6, 3 + 3 * (i1 - 1)) = ESp0(2, 0)
                        Next i1
                        ' Tb is the 60×6 transpose, so Tb times a 6-stress vector gives nodal
                        ' forces for the 60 degrees of freedom.
                        For i1 = 1 To 60
                            For m = 1 To 6
                                Tb(i1, m) = Tbt(m, i1)
                            Next m
                        Next i1
                        For i1 = 1 To 6
                            ' Sdi is the part of the elastic increment not present in the stored
                            ' stress increment.
                            Sdi(i1, 0) = PSP(i1 + 9 * (n - 1)) - F(i1 + 9 * (n - 1))
                        Next i1
                        RES = MatLib.Multiply(Tb, Sdi)
                        For k1 = 1 To 60
                            ' Gauss weights for the three directions times det give this point's
                            ' volume weight for the sum.
                            Rk(k1) = Rk(k1) + RES(k1, 0) * wi(i) * wi(j) * wi(k) * det
                        Next k1
                    Next k
                Next j
            Next i
            '
            For i = 1 To 20
                ' Each node's entries are added into its H_KK_d_new row, so contributions from
                ' several elements accumulate there.
                Kn = Math.Abs(ElPar(ENr, 3 + i))
                For k = 1 To ndofn
                    ' Rk is indexed with stride ndofn here; with ndofn = 3 this matches the
                    ' stride-3 layout of Tb.
                    H_KK_d_new(H_KK_j_new(Kn), k) = H_KK_d_new(H_KK_j_new(Kn), k) + Rk((i - 1) * ndofn + k)
                Next k
            Next i
        End If

    End Sub

End Module
