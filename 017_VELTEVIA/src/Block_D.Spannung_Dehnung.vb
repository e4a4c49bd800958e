' Computes, for one 16-node element, a three-component relative displacement and the matching
' stress at each of 3×3 integration points, then stores both in record files or in shared
' in-memory tables. Node coordinates come from KnKLS, and the nodal displacements come from a
' record file or the H_KV tables, chosen by Pa(62) and Pa(63). The element's material row in ItPar
' supplies a diagonal stiffness. At each point, two direction vectors and their normal build a
' local frame. The stiffness is rotated through that frame and applied to the difference between
' two interpolated displacement fields. Pa(68) is a running counter that each call advances, so
' successive element calls get consecutive table rows.
Imports MELSADEX
Imports AD_MatLib1

Partial Module Block_D

    ''' <summary>
    ''' ENr selects the element row of ElPar. Column 3 is the material row in ItPar, and columns 4
    ''' to 19 hold the 16 node numbers, whose sign is dropped with Math.Abs.
    ''' </summary>
    Sub D032(ByVal ENr As Int32) 'Stress SigmaStrain

        Dim i, j, k, ih, ie, jh As Int32
        Dim pom1, dx, dy, dz As Double
        Dim a(3, 0) As Double
        Dim La(3, 0) As Double
        Dim x As Double
        Dim r As Double
        ' Coordinates of the 16 nodes, three per node: node n occupies indices 3n-2 to 3n, so node
        ' 16 ends at 48 and index 0 stays unused.
        Dim Dij(48) As Double
        Dim Ddx(3, 3) As Double
        Dim Dlx, Dly, Dlz As Double
        ' Nodal displacements in the same three-per-node layout as Dij; they stay zero when Pa(62)
        ' is below 1.
        Dim Uij(48) As Double
        Dim BetaM(3, 8) As Double
        Dim SupTau(10) As Double
        Dim SupPla(10) As Double
        Dim Theta As Double
        Dim Txyz(3) As Double
        Dim Toxyz1(3, 3) As Double
        Dim TDT1(3, 3) As Double
        Dim CosV(3) As Double
        Dim CosR(3) As Double
        Dim VecB(3) As Double
        Dim Lam(3, 3) As Double
        Dim LamTem(3, 3) As Double
        Dim Ex, Ey, Ez As Double
        Dim Ux, Uy, Uz As Double
        ' Each integration point owns a block of nine entries in these buffers, and only the first
        ' three get values; with ndime = 2 the size is 9 × 9 = 81.
        Dim Drd_all(9 * 3 ^ Mod_1.ndime) As Double
        Dim Drd_all_r(9 * 3 ^ Mod_1.ndime) As Double
        Dim d(Mod_1.ndofn) As Double

        'Clear Stress/Strain variables:

        Dim nne As Int32 = 9 * 3 ^ Mod_1.ndime

        ' Zeroing matters because the six unfilled entries of every block are still written out at
        ' the end.
        For i = 1 To nne
            Drd_all(i) = 0
            Drd_all_r(i) = 0
        Next i

        'Values of basis function derivatives:
        For ie = 1 To 16
            Dij(1 + 3 * (ie - 1)) = Mod_1.KnKLS(1, Math.Abs(Mod_1.ElPar(ENr, 3 + ie)), 1)
            Dij(2 + 3 * (ie - 1)) = Mod_1.KnKLS(1, Math.Abs(Mod_1.ElPar(ENr, 3 + ie)), 2)
            Dij(3 + 3 * (ie - 1)) = Mod_1.KnKLS(1, Math.Abs(Mod_1.ElPar(ENr, 3 + ie)), 3)
        Next ie

        'Values of derivatives of global coordinates:

        For i = 1 To 3
            For j = 1 To 3 'cij
                Lam(i, j) = 0.0#
            Next j
        Next i

        Ex = Mod_1.ItPar(Mod_1.ElPar(ENr, 3), 1)
        Ey = Mod_1.ItPar(Mod_1.ElPar(ENr, 3), 2)
        Ez = Mod_1.ItPar(Mod_1.ElPar(ENr, 3), 3)

        ' The three material values form a diagonal local stiffness, placed along the diagonal in
        ' the order Ey, Ez, Ex.
        Ddx(1, 1) = Ey
        Ddx(2, 2) = Ez
        Ddx(3, 3) = Ex

        For ie = 1 To 16
            If Mod_1.Pa(62) = 1 Then

                j = Math.Abs(Mod_1.ElPar(ENr, 3 + ie)) 'Pom for BoCo on MP

                If Mod_1.Pa(63) = 1 Then
                    k = Math.Abs(Mod_1.SKn(j))  'Pom for serial comp
                    ' In serial mode, the node's displacements are read from file Dat_Log(9) at
                    ' record |SKn(j)|, skipping a leading Int32 before the ndofn doubles; for
                    ' example, k = 3 starts at byte 2 × Dat_Log_Len(9).
                    Dim FS As New System.IO.FileStream(Dat_Log(9), System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)
                    Dim SR As New IO.BinaryReader(FS)
                    FS.Position = (k - 1) * Dat_Log_Len(9)
                    x = SR.ReadInt32
                    For i = 1 To Mod_1.ndofn
                        d(i) = SR.ReadDouble
                    Next i
                    FS.Close()
                    SR.Close()

                End If

                ' Parallel modes take the same values from the H_KV_d table, with H_KV_j mapping
                ' the node number to its row.
                If Mod_1.Pa(63) = 2 Or Mod_1.Pa(63) = 3 Then
                    For i = 1 To Mod_1.ndofn 'Pom for parallel comp
                        d(i) = H_KV_d(H_KV_j(j), i)
                    Next i
                End If


                For i = 1 To Mod_1.ndofn
                    Uij(i + 3 * (ie - 1)) = d(i)
                Next i
            End If

            ' When Pa(62) exceeds 1, the displacements come from the H_KV_d_new table instead,
            ' whatever Pa(63) is.
            If Mod_1.Pa(62) > 1 Then ' NEW-PREMIESTNI
                j = Math.Abs(Mod_1.ElPar(ENr, 3 + ie)) 'Pom for BoCo on MP
                For i = 1 To Mod_1.ndofn 'Pom for parallel comp
                    d(i) = H_KV_d_new(H_KV_j_new(j), i)
                Next i
                For i = 1 To Mod_1.ndofn
                    Uij(i + 3 * (ie - 1)) = d(i)
                Next i
            End If
        Next ie

        'Value of integration coordinates and weigts:

        GauKo(SupTau, SupPla, 3)
        ' GauKo's three points and weights are mapped onto -1 to 1: a point t becomes 2t-1, so 0.5
        ' becomes 0, and each weight doubles to match the doubled interval length.
        For i = 1 To 3
            SupTau(i) = 2 * SupTau(i) - 1
            SupPla(i) = 2 * SupPla(i)
        Next i

        ' cc1 numbers the integration points 1 to 9 with ih outermost; for example, ih = 2 and jh
        ' = 1 give cc1 = 4 and result slots 28 to 30.
        Dim cc1 As Int32 = 0

        For ih = 1 To 3
            'Integration along ksi axis:

            r = SupTau(ih)

            'Integration along eta axis:

            For jh = 1 To 3
                Dim s As Double = SupTau(jh)
                cc1 = cc1 + 1

                'Values of local derivatives (DetJ, Di, Dx, Dxz, x):

                D012_1(BetaM, r, s)

                ' PROVISIONAL:
                ' THEY SHOULD BE DETERMINED AS THE RESULTS OF THE ANALYSIS
                ' IN THE PRE-PROCESSOR, BASED ON THE VALUES
                ' OF THE DEFINED POINTS ON THE BODY, NOT HERE IN A SOLVER!!!

                D012_3(r, s, Theta, Dij, Txyz)

                CosV(1) = 0
                CosR(1) = 0
                VecB(1) = 0
                CosV(2) = 0
                CosR(2) = 0
                VecB(2) = 0
                CosV(3) = 0
                CosR(3) = 0
                VecB(3) = 0

                dx = 0
                Ux = 0
                dy = 0
                Uy = 0
                dz = 0
                Uz = 0

                'Values of derivatives and variables:

                For i = 1 To 4
                    ' Row 1 of BetaM interpolates two displacement fields: d from nodes 1-4 and
                    ' 9-12, and U from nodes 5-8 and 13-16. Rows 2 and 3 combine the coordinates
                    ' of nodes 1-4 and 9-12 into two direction vectors.
                    dx = dx + BetaM(1, i) * Uij(1 + 3 * (i - 1))
                    dy = dy + BetaM(1, i) * Uij(2 + 3 * (i - 1))
                    dz = dz + BetaM(1, i) * Uij(3 + 3 * (i - 1))
                    Ux = Ux + BetaM(1, i) * Uij(13 + 3 * (i - 1))
                    Uy = Uy + BetaM(1, i) * Uij(14 + 3 * (i - 1))
                    Uz = Uz + BetaM(1, i) * Uij(15 + 3 * (i - 1))
                    CosV(1) = CosV(1) + BetaM(2, i) * Dij(1 + 3 * (i - 1))
                    CosV(2) = CosV(2) + BetaM(2, i) * Dij(2 + 3 * (i - 1))
                    CosV(3) = CosV(3) + BetaM(2, i) * Dij(3 + 3 * (i - 1))
                    CosR(1) = CosR(1) + BetaM(3, i) * Dij(1 + 3 * (i - 1))
                    CosR(2) = CosR(2) + BetaM(3, i) * Dij(2 + 3 * (i - 1))
                    CosR(3) = CosR(3) + BetaM(3, i) * Dij(3 + 3 * (i - 1))
                Next i

                For i = 5 To 8
                    ' This is the second half of each pairing. For i = 5, index 25 is node 9 for d
                    ' and index 37 is node 13 for U, and Dij(13 + 3(i-1)) likewise starts at node
                    ' 9.
                    dx = dx + BetaM(1, i) * Uij(25 + 3 * (i - 5))
                    dy = dy + BetaM(1, i) * Uij(26 + 3 * (i - 5))
                    dz = dz + BetaM(1, i) * Uij(27 + 3 * (i - 5))
                    Ux = Ux + BetaM(1, i) * Uij(37 + 3 * (i - 5))
                    Uy = Uy + BetaM(1, i) * Uij(38 + 3 * (i - 5))
                    Uz = Uz + BetaM(1, i) * Uij(39 + 3 * (i - 5))
                    CosV(1) = CosV(1) + BetaM(2, i) * Dij(13 + 3 * (i - 1))
                    CosV(2) = CosV(2) + BetaM(2, i) * Dij(14 + 3 * (i - 1))
                    CosV(3) = CosV(3) + BetaM(2, i) * Dij(15 + 3 * (i - 1))
                    CosR(1) = CosR(1) + BetaM(3, i) * Dij(13 + 3 * (i - 1))
                    CosR(2) = CosR(2) + BetaM(3, i) * Dij(14 + 3 * (i - 1))
                    CosR(3) = CosR(3) + BetaM(3, i) * Dij(15 + 3 * (i - 1))
                Next i

                'Norming the basis vectors:

                Dlx = Math.Sqrt(CosV(1) * CosV(1) + CosV(2) * CosV(2) + CosV(3) * CosV(3))
                Dly = Math.Sqrt(CosR(1) * CosR(1) + CosR(2) * CosR(2) + CosR(3) * CosR(3))

                ' A zero-length direction makes Dlx or Dly equal 0, and Double division then
                ' yields NaN or Infinity rather than raising an error.
                CosV(1) = CosV(1) / Dlx
                CosV(2) = CosV(2) / Dlx
                CosV(3) = CosV(3) / Dlx

                CosR(1) = CosR(1) / Dly
                CosR(2) = CosR(2) / Dly
                CosR(3) = CosR(3) / Dly

                'Cross product of this two vectors, norming the result:

                VecB(1) = CosV(2) * CosR(3) - CosV(3) * CosR(2)
                VecB(2) = CosV(3) * CosR(1) - CosV(1) * CosR(3)
                VecB(3) = CosV(1) * CosR(2) - CosV(2) * CosR(1)

                ' VecB is normal to both unit directions, and its length Dlz is the sine of the
                ' angle between them, so it drops to 0 as they become parallel.
                Dlz = Math.Sqrt(VecB(1) * VecB(1) + VecB(2) * VecB(2) + VecB(3) * VecB(3))

                VecB(1) = VecB(1) / Dlz
                VecB(2) = VecB(2) / Dlz
                VecB(3) = VecB(3) / Dlz

                'Fitting factor (signs check):

                pom1 = 1
                ' The normal decides the sign of the relative displacement: components summing
                ' above zero flip it. For example, (0,0,1) gives pom1 = -1, while (0,0,-1) keeps
                ' 1.
                If (VecB(1) + VecB(2) + VecB(3)) > 0 Then pom1 = -1

                'Transformation coordinates:

                Toxyz1(1, 1) = CosV(1)
                ' The columns of Toxyz1 are the two unit directions and the unit normal. CosV and
                ' CosR are not orthogonalised, so Toxyz1 is a pure rotation only when they are
                ' perpendicular.
                Toxyz1(1, 2) = CosR(1)
                Toxyz1(1, 3) = VecB(1)
                Toxyz1(2, 1) = CosV(2)
                Toxyz1(2, 2) = CosR(2)
                Toxyz1(2, 3) = VecB(2)
                Toxyz1(3, 1) = CosV(3)
                Toxyz1(3, 2) = CosR(3)
                Toxyz1(3, 3) = VecB(3)

                For i = 1 To 3
                    For j = 1 To 3
                        ' TDT1 is the transpose, so Lam = Toxyz1 · Ddx · TDT1 carries the diagonal
                        ' stiffness into global axes.
                        TDT1(j, i) = Toxyz1(i, j)
                    Next j
                Next i

                'Transformation matrix using rotations:

                Lam = MatLib.Multiply(MatLib.Multiply(Toxyz1, Ddx), TDT1) 'Pom for NEW-PREMIESTNI

                'Total strain.

                La(1, 0) = (dx - Ux) * pom1
                La(2, 0) = (dy - Uy) * pom1
                La(3, 0) = (dz - Uz) * pom1

                Drd_all_r(1 + 9 * (cc1 - 1)) = La(1, 0)
                Drd_all_r(2 + 9 * (cc1 - 1)) = La(2, 0)
                Drd_all_r(3 + 9 * (cc1 - 1)) = La(3, 0)
                'Total stress.

                a = MatLib.Multiply(Lam, La)
                '------------------------------------------------------------------------

                Drd_all(1 + 9 * (cc1 - 1)) = a(1, 0)
                Drd_all(2 + 9 * (cc1 - 1)) = a(2, 0)
                Drd_all(3 + 9 * (cc1 - 1)) = a(3, 0)

            Next jh
        Next ih

        ' Pa(68) keeps its value between calls and becomes this element's row in the H_SP and H_DE
        ' tables, so rows follow the order in which elements are processed.
        Mod_1.Pa(68) = Mod_1.Pa(68) + 1 'Pom for NEW-PREMIESTNI

        If Mod_1.Pa(63) = 1 Then
            ' Serial mode writes stresses to Dat_Log(14) and strains to Dat_Log(15), each at
            ' record |SZo(ENr)|. Each record holds 9·3^ndime doubles, for example 81 × 8 = 648
            ' bytes when ndime = 2.
            k = Math.Abs(Mod_1.SZo(ENr))
            Dim FS As New System.IO.FileStream(Dat_Log(14), System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)
            Dim SW As New IO.BinaryWriter(FS)
            FS.Position = (k - 1) * Dat_Log_Len(14)
            For i = 1 To 9 * 3 ^ Mod_1.ndime
                SW.Write(Drd_all(i)) 'Pom for serial comp
            Next i
            FS.Close()
            SW.Close()

            FS = New System.IO.FileStream(Dat_Log(15), System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite) 'Pom for serial comp
            SW = New IO.BinaryWriter(FS) 'Pom for serial comp
            FS.Position = (k - 1) * Dat_Log_Len(15) 'Pom for serial comp
            For i = 1 To 9 * 3 ^ Mod_1.ndime
                SW.Write(Drd_all_r(i)) 'Pom for serial comp
            Next i
            FS.Close()
            SW.Close()
        End If

        If Mod_1.Pa(63) = 2 Or Mod_1.Pa(63) = 3 Then
            For i = 1 To 9 * 3 ^ Mod_1.ndime
                H_SP_d(Mod_1.Pa(68), i) = Drd_all(i) 'Pom for parallel comp
                H_DE_d(Mod_1.Pa(68), i) = Drd_all_r(i) 'Pom for parallel comp
            Next i
            ' Element and row are linked both ways: H_SP_i maps row to element and H_SP_j maps
            ' element to row, while H_DE keeps the same pair for the strains.
            H_SP_i(Mod_1.Pa(68)) = ENr
            H_SP_j(ENr) = Mod_1.Pa(68)

            H_DE_i(Mod_1.Pa(68)) = ENr
            H_DE_j(ENr) = Mod_1.Pa(68)
        End If

    End Sub

End Module
