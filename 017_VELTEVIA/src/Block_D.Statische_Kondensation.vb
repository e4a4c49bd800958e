' Runs a frontal static condensation over all elements. Each element's stiffness is built from
' three stored matrix parts weighted by a step increment and added into a packed active matrix
' whose slots are reused as degrees of freedom leave. Every degree of freedom of a negatively
' marked node is removed by Gaussian elimination right after its element is assembled. Pa(16) = -1
' selects the full pass, which assembles, factorizes and saves each pivot row in H_FE_d, H_FE_i
' and merknf; other values replay those rows (with Pa(63) = 2) to reduce only the load vector Fi.
' The determinant is kept as mantissa det and decimal exponent iexp, and a final sweep lists in
' SNN the nodes none of whose attached elements has type code 22, 64, 12 or 54.
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_3
Imports ADFEM_Func

Partial Module Block_D
    ''' <summary>
    ''' Works on module-level state (kdofn, irbtot, merknf, H_FE_d, H_FE_i, det, iexp, SNN) and
    ''' rewrites kdofn columns 2 and 3 before using them, so any caller relying on the old contents
    ''' of those columns sees them changed.
    ''' </summary>
    Sub D021_n()
        '---------------------------------------------------
        ' Static condensation element stiffness matrices
        '---------------------------------------------------
        Dim i, j, k, l, m, n, p, q, s As Integer
        Dim DOFs_in_elmt, n1 As Integer
        Dim rk As Integer
        Dim x_t As Integer
        Dim ir As Integer
        Dim ie As Integer
        ' BC holds the current element's prescribed values by local dof 1..n1, where n1 = nodes ×
        ' ndofn; together with BC_prev_nodes and structure_KORD it limits an element to 60 local
        ' dofs.
        Dim BC(60) As Double

        'Calculate arrays needed for static condensation

        Const eps As Double = 0.000001

        ' Maps local dof k to its global equation number: positive for a node with a positive
        ' entry in the element list, negated for a negatively marked node, zero when FgInf marks
        ' the dof inactive; eliminated dofs are reset to zero.
        Dim BC_prev_nodes(60) As Integer

        ' Prozess(2) = 1 marks the condensation as running, and Status(2) later carries the
        ' percent done.
        Prozess(2) = 1
        Status(2) = 0

        ' Pa(22) counts eliminated equations and indexes the saved pivot rows and merknf, so the
        ' replay pass must eliminate in exactly the same order as the assembly pass.
        Pa(22) = 0

        Dim c As Integer
        ' KORD holds up to 20 signed node numbers of the current element; structure_KORD maps each
        ' local dof to its slot in the active front, zero if it has none.
        Dim KORD(20), structure_KORD(60) As Integer

        Dim s_total_k As Integer

        Dim trans_counter As Integer

        Dim k_counter As Integer

        Dim val As Double

        Dim i2, j2, j3, j4 As Integer
        Dim alfa_K_T As Double
        Dim alfa_K_mu As Double
        Dim eps_temperatur As Double
        Dim delta_T As Double
        Dim loop_int As Double
        Dim p_BC_max As Integer
        Dim from_here As Integer
        Dim k_small, rk_inc, ll, ll_1, xx, xx_1 As Integer
        Dim k_sc, dof_counter, aa, ss As Integer
        Dim s_counter, s_transfer, s_transfer_loop, ll_in, l_new As Integer
        Dim loc_fc As Integer
        Dim dummy, rk_mu As Double
        Dim flache_A21_verlust As Integer
        Dim nnfo As Integer

        k_counter = 0

        ' i2 = Pa(21) is the capacity of the active front; Ai_K_s stores one triangle packed with
        ' j2 = i2(i2+1)/2 entries, so i2 = 4 gives 10.
        i2 = Pa(21)
        j2 = i2 * (i2 + 1) / 2

        ' Pa(86) = 1 selects the unsymmetric case: the other strict triangle goes to Aij_K_f with
        ' (i2-1)i2/2 entries (6 for i2 = 4), and N_Cut_Vect then holds the second half of the
        ' pivot line.
        If Pa(86) = 1 Then
            j3 = (i2 - 1) * i2 / 2
            j4 = Pa(21)
        Else
            j3 = 0
            j4 = Pa(21)
        End If

        ' Pivot magnitude at or below this threshold defers elimination of a dof instead of
        ' dividing by it.
        eps_temperatur = 1.0E-20
        ' The assembled entry is (G3 + G2·0.6·ΔT + G1·0.605·ΔT²/2)·1e6, so ΔT = 2 gives weights 1,
        ' 1.2 and 1.21 on the three parts.
        alfa_K_T = 0.6
        alfa_K_mu = 0.605
        ' Difference of NlPar column 9 between step Pa(13) and the step before; when it is zero
        ' only H_G3_K contributes to the stiffness.
        delta_T = NlPar(Pa(13), 9) - NlPar(Pa(13) - 1, 9)

        Dim Ai_K_s(j2) As Double
        Dim Fi(i2) As Double
        Dim H_5K(i2) As Double
        Dim trans_KORD(i2) As Integer
        Dim Aij_K_f(j3) As Double 'Kopplungsmatrix K_sf
        Dim N_Cut_Vect(j4) As Double
        ' KVKSTC_II(node, dof) records the global equation number of each active node dof as
        ' elements are visited.
        Dim KVKSTC_II(99999, ndofn) As Integer
        Dim fszstufe(ndofn) As Double
        ' Full square copies of the current element's three matrix parts, unpacked from H_ST_d.
        Dim H_G1_K(20 * ndofn, 20 * ndofn) As Double
        Dim H_G2_K(20 * ndofn, 20 * ndofn) As Double
        Dim H_G3_K(20 * ndofn, 20 * ndofn) As Double

        i = 1
        ' Every irbtot flag starts at 1, so each pivot enters the determinant unless the restraint
        ' scan clears it; merknf is cleared only on the assembly pass because the replay pass
        ' reads it.
        Do
            If Pa(16) = -1 Then merknf(i) = 0 '3.12.2019
            irbtot(i) = 1                    ' 3.12.2019
            i = i + 1
        Loop Until i > 299997

        For i = 1 To j2
            Ai_K_s(i) = 0
        Next i
        For i = 1 To j3
            Aij_K_f(i) = 0
        Next i
        For i = 1 To i2
            trans_KORD(i) = 0
            Fi(i) = 0
            H_5K(i) = 0
        Next i
        For i = 1 To j4
            N_Cut_Vect(i) = 0
        Next i

        ' zeroing stiffness matrix array

        i = 1
        Do
            For j = 1 To ndofn
                KVKSTC_II(i, j) = 0
            Next j
            i = i + 1
        Loop Until i > 99999

        For j = 1 To ndofn
            fszstufe(j) = 0
        Next j

        ' initialize determinant scalar
        det = 1.0
        iexp = 0

        ' trans_counter counts processed elements and selects the H_ST_d row holding that
        ' element's matrices, so elements must be visited in the order their matrices were stored.
        trans_counter = 0

        're-defining kdofn(j + 1, 2), kdofn(j, 3)

        m = 0
        i = 1
        Do
            j = Math.Abs(SKn(i))
            If j > 0 Then
                If kdofn(j, 1) > 0 Then
                    m = m + kdofn(j, 1)
                    kdofn(j + 1, 2) = m
                    kdofn(j, 3) = i
                End If
            End If
            i = i + 1
        Loop Until i > MaxElKn

        For ie = 1 To Pa(1) 'Start DO LOOP for all elements
            ' Percent progress, e.g. element 5 of 20 gives 25.
            loop_int = ie / Pa(1) * 100
            Status(2) = Int(loop_int)

            ' SNE gives the element number to process at loop position ie.
            i = SNE(ie)                        ' actual element no.
            ' Node count follows the type code (12 → 8, 54 → 6, 22 → 20, 64 → 16); types 82 and 92
            ' are skipped entirely and do not advance trans_counter.
            If Math.Abs(ElPar(i, 1)) = 12 Then m = 8 ' * * CALCULATE NUMBER OF ELEMENT NODES
            If Math.Abs(ElPar(i, 1)) = 54 Then m = 6
            If Math.Abs(ElPar(i, 1)) <> 82 Then
                If Math.Abs(ElPar(i, 1)) = 22 Then m = 20
                If Math.Abs(ElPar(i, 1)) = 64 Then m = 16
                If Math.Abs(ElPar(i, 1)) <> 92 Then
                    DOFs_in_elmt = m
                    ' Local dof count, e.g. 8 nodes with 3 dofs each gives 24.
                    n1 = DOFs_in_elmt * ndofn                          ' classic degress of freedom

                    If Pa(16) = -1 Then '3.12.2019

                        trans_counter = trans_counter + 1
                        If Pa(63) = 1 Then
                            val = Math.Abs(SZo(i))
                        End If

                        If Pa(63) = 2 Then
                            'new static condensation
                            'new assembly of stiffness matrix
                            k = 0

                            ' With Pa(63) = 2 the three parts are read in sequence from row
                            ' trans_counter of H_ST_d: symmetric parts as upper triangles row by
                            ' row, mirrored, n1(n1+1)/2 values each; with Pa(86) = 1 as full rows
                            ' of n1² values each.
                            For q = 1 To n1
                                p = q
                                If Pa(86) = 1 Then p = 1
                                For s = p To n1
                                    k = k + 1
                                    If Pa(86) = 1 Then
                                        H_G1_K(q, s) = H_ST_d(trans_counter, k)
                                    Else
                                        H_G1_K(q, s) = H_ST_d(trans_counter, k)
                                        H_G1_K(s, q) = H_ST_d(trans_counter, k)
                                    End If
                                Next
                            Next

                            ' Second part starts after the first block: for n1 = 24 after 300
                            ' values symmetric or 576 unsymmetric.
                            k = (n1 + 1) * n1 / 2
                            If Pa(86) = 1 Then k = n1 * n1
                            For q = 1 To n1
                                p = q
                                If Pa(86) = 1 Then p = 1
                                For s = p To n1
                                    k = k + 1
                                    If Pa(86) = 1 Then
                                        H_G2_K(q, s) = H_ST_d(trans_counter, k)
                                    Else
                                        H_G2_K(q, s) = H_ST_d(trans_counter, k)
                                        H_G2_K(s, q) = H_ST_d(trans_counter, k)
                                    End If
                                Next
                            Next

                            ' Third part starts after two blocks: n1(n1+1) or 2n1² values, e.g.
                            ' 600 or 1152 for n1 = 24.
                            k = (n1 + 1) * n1
                            If Pa(86) = 1 Then k = n1 * n1 * 2
                            For q = 1 To n1
                                p = q
                                If Pa(86) = 1 Then p = 1
                                For s = p To n1
                                    k = k + 1
                                    If Pa(86) = 1 Then
                                        H_G3_K(q, s) = H_ST_d(trans_counter, k)
                                    Else
                                        H_G3_K(q, s) = H_ST_d(trans_counter, k)
                                        H_G3_K(s, q) = H_ST_d(trans_counter, k)
                                    End If
                                Next
                            Next
                            'new assembly of stiffness matrix vector end
                        End If
                    End If


                    ' Collects the nonzero node numbers from ElPar columns 4 to 23 in order; a
                    ' negative entry marks a node whose dofs get negative equation numbers and are
                    ' condensed below.
                    n = 0
                    For j = 1 To 20
                        If Math.Abs(ElPar(i, 3 + j)) > 0 Then
                            n = n + 1
                            KORD(n) = ElPar(i, 3 + j)
                        End If
                    Next

                    For k = 1 To n1
                        BC(k) = 0.0
                    Next k

                    ' For each negatively marked node its irbtot flags are set to 1 and cleared
                    ' where KnInf flag 4 is set and the KnKLS value 5 is within eps of zero, which
                    ' keeps those pivots out of the determinant and the elimination; BC receives
                    ' the node's H_KK values scaled by 1e6, the same factor as the stiffness.
                    For j = 1 To DOFs_in_elmt
                        If KORD(j) < 0 Then
                            n = kdofn(Math.Abs(SKn(Math.Abs(KORD(j)))), 2)               'fixed displacement d.o.f.
                            p_BC_max = kdofn(Math.Abs(SKn(Math.Abs(KORD(j)))), 1)

                            For k = 1 To p_BC_max
                                irbtot(n + k) = 1
                                If KnInf(Math.Abs(KORD(j)), k, 4) Then

                                    If Math.Abs(KnKLS(5, Math.Abs(KORD(j)), k)) <= eps Then irbtot(n + k) = 0

                                End If
                            Next
                            ' Local index of the node's first dof minus one, e.g. third node with
                            ' ndofn = 3 gives 6.
                            n = (j - 1) * ndofn
                            For k = 1 To ndofn
                                BC(n + k) = H_KK_d_new(H_KK_j_new(Math.Abs(KORD(j))), k) * 1000000.0
                            Next k
                        End If
                    Next j

                    ' assembly of reduced stiffness matrix
                    from_here = 0
                    For k = 1 To n1
                        BC_prev_nodes(k) = 0
                        structure_KORD(k) = 0
                    Next k

                    For k = 1 To DOFs_in_elmt                 ' all dof's

                        For l = 1 To ndofn                          ' of element
                            ' Local dof number, e.g. node 3, dof 2 with ndofn = 3 gives 8; its
                            ' global number is the node offset kdofn(position,2) plus l.
                            n = (k - 1) * ndofn + l                          ' k-th dof
                            j = KORD(k)
                            If FgInf(Math.Abs(j), l) Then
                                If j > 0 Then
                                    BC_prev_nodes(n) = kdofn(Math.Abs(SKn(j)), 2) + l
                                End If
                                If j < 0 Then
                                    BC_prev_nodes(n) = -kdofn(Math.Abs(SKn(-j)), 2) - l
                                End If
                                KVKSTC_II(Math.Abs(j), l) = Math.Abs(BC_prev_nodes(n))
                            End If
                        Next l
                    Next k

                    ' Gives each local dof with a global number a front slot: the existing slot if
                    ' that number is already active, else the first empty slot in 1..i2, possibly
                    ' one freed by an earlier elimination; k_counter rises only when the new slot
                    ' lies above it. When all i2 slots are taken Stop halts the program, so Pa(21)
                    ' must cover the widest front.
                    For k = 1 To n1
                        s_total_k = Math.Abs(BC_prev_nodes(k))
                        If s_total_k Then
                            For x_t = 1 To k_counter
                                If s_total_k = trans_KORD(x_t) Then
                                    structure_KORD(k) = x_t
                                    GoTo 100
                                End If
                            Next x_t
                            For x_t = 1 To i2
                                If trans_KORD(x_t) = 0 Then
                                    trans_KORD(x_t) = s_total_k
                                    structure_KORD(k) = x_t
                                    If x_t <= k_counter Then
                                        GoTo 100
                                    Else
                                        k_counter = x_t
                                        GoTo 100
                                    End If

                                End If
                            Next
                            Stop
                        End If
100:                Next

                    ' Adds BC into the slot loads and, on the assembly pass, adds the weighted
                    ' element matrix for each local pair with l ≤ k, so each unordered pair is
                    ' visited once; the packed Ai_K_s index is always formed with the smaller slot
                    ' first.
                    For k = 1 To n1
                        k_small = structure_KORD(k)
                        If k_small Then
                            Fi(k_small) = Fi(k_small) + BC(k)
                            If Pa(16) = -1 Then
                                For l = 1 To k
                                    rk_inc = structure_KORD(l)
                                    If rk_inc Then
                                        ll = nfunc(k_small, rk_inc)
                                        ll_1 = nfunc(rk_inc, k_small)

                                        If rk_inc >= k_small Then
                                            Ai_K_s(ll) = Ai_K_s(ll) + H_G3_K(k, l) * 1000000.0 + H_G2_K(k, l) * alfa_K_T * delta_T * 1000000.0 + H_G1_K(k, l) * alfa_K_mu * delta_T * delta_T * 0.5 * 1000000.0
                                        Else
                                            Ai_K_s(ll_1) = Ai_K_s(ll_1) + H_G3_K(k, l) * 1000000.0 + H_G2_K(k, l) * alfa_K_T * delta_T * 1000000.0 + H_G1_K(k, l) * alfa_K_mu * delta_T * delta_T * 0.5 * 1000000.0
                                        End If

                                        ' In the unsymmetric case the transposed element entry (l,
                                        ' k) of each off-diagonal pair goes to Aij_K_f at the
                                        ' index with the larger slot first; diagonal entries go
                                        ' only into Ai_K_s.
                                        If Pa(86) = 1 Then

                                            xx = xfunc(k_small, rk_inc)
                                            xx_1 = xfunc(rk_inc, k_small)
                                            If k_small > rk_inc Then
                                                Aij_K_f(xx) = Aij_K_f(xx) + H_G3_K(l, k) * 1000000.0 + H_G2_K(l, k) * alfa_K_T * delta_T * 1000000.0 + H_G1_K(l, k) * alfa_K_mu * delta_T * delta_T * 0.5 * 1000000.0
                                            End If
                                            If k_small < rk_inc Then
                                                Aij_K_f(xx_1) = Aij_K_f(xx_1) + H_G3_K(l, k) * 1000000.0 + H_G2_K(l, k) * alfa_K_T * delta_T * 1000000.0 + H_G1_K(l, k) * alfa_K_mu * delta_T * delta_T * 0.5 * 1000000.0
                                            End If

                                        End If
                                    End If
                                Next l
                            End If
                        End If
                    Next k
1:                  For k = 1 To n1                      ' side cut cond. 4.2.2010

                        ' Only local dofs with a negative global number (rk > 0 after negation)
                        ' are eliminated, one at a time in local order; label 1 lets a deferred
                        ' dof be retried from the first local dof.
                        rk = -BC_prev_nodes(k)

                        If rk > 0 Then

                            ' Finds the first position c with rk ≤ kdofn(c+1,2), the node whose
                            ' dof range holds rk; with offsets 3 and 6 at positions 2 and 3, rk =
                            ' 5 gives c = 2 and dof_counter = 2.
                            For c = 1 To Pa(4)                           ' match boud. disp. con.
                                If rk <= kdofn(c + 1, 2) Then Exit For
                            Next
                            'exit by finding first structure,where con. affects. on

                            k_sc = kdofn(c, 3)                     '1st affecting element
                            dof_counter = rk - kdofn(c, 2)

                            ' aa stays 1 only when FgInf marks no lower dof of the node active, so
                            ' ir and fszstufe are recomputed at the node's first active dof and
                            ' reused for its later dofs.
                            aa = 1
                            For ss = 1 To dof_counter - 1
                                If FgInf(k_sc, ss) Then
                                    aa = 0
                                End If
                            Next ss

                            If aa = 1 Then ir = 0 '20.8.2019

                            If aa = 1 Then ' can find before , warning restraint added
                                ' fszstufe(dof) takes the node's nonzero H_VV value where KnInf
                                ' flag 4 is set, and ir = 1 records that one exists; with Pa(15) ≠
                                ' 1 all are zero, and with Pa(62) ≤ 1 the earlier values stay.
                                If Pa(62) > 1 Then

                                    If Pa(15) = 1 Then
                                        For ss = 1 To ndofn
                                            If KnInf(k_sc, ss, 4) Then
                                                If Math.Abs(H_VV_d_new(H_VV_j_new(k_sc), ss)) > eps Then
                                                    ir = 1
                                                    fszstufe(ss) = H_VV_d_new(H_VV_j_new(k_sc), ss)

                                                Else
                                                    fszstufe(ss) = 0
                                                End If
                                            Else
                                                fszstufe(ss) = 0
                                            End If

                                        Next
                                    Else

                                        For ss = 1 To ndofn
                                            fszstufe(ss) = 0
                                        Next

                                    End If

                                End If
                            End If

                            ' searching for pos. in new k_small array

                            For s_counter = 1 To k_counter
                                ' Finds rk's slot s_counter in the front; the slot mapping above
                                ' gave rk one, and Exit For leaves s_counter on it.
                                If trans_KORD(s_counter) = rk Then Exit For
                            Next

                            If Pa(16) = -1 Then

                                ll = nfunc(s_counter, s_counter)
                                ' A pivot of magnitude at most 1e-20 is skipped: from_here = 1 and
                                ' control moves to the next local dof; the next successful
                                ' elimination restarts the scan at label 1, and if none follows
                                ' the Stop after the loop halts the program.
                                If Math.Abs(Ai_K_s(ll)) <= eps_temperatur Then
                                    from_here = 1
                                    GoTo 145
                                End If

                                ' Copies the pivot line out of the packed front, one half into
                                ' H_5K and, unsymmetric, the other into N_Cut_Vect, reading each
                                ' slot pair from whichever triangle stores it; the symmetric case
                                ' zeroes each entry at once, the unsymmetric case zeroes both
                                ' triangles in the next loop.
                                For s_transfer = 1 To k_counter

                                    If Pa(86) = 1 Then
                                        If s_counter > s_transfer Then
                                            ' calculation in upper part of symmetrical matrix
                                            xx = xfunc(s_counter, s_transfer)
                                            H_5K(s_transfer) = Aij_K_f(xx)

                                            ' calculation in lower part of symmetrical matrix
                                            ll = nfunc(s_transfer, s_counter)


                                            N_Cut_Vect(s_transfer) = Ai_K_s(ll)

                                        ElseIf s_counter < s_transfer Then
                                            ' calculation in upper part of symmetrical matrix
                                            ll = nfunc(s_counter, s_transfer)
                                            H_5K(s_transfer) = Ai_K_s(ll)

                                            ' calculation in lower part of symmetrical matrix
                                            xx = xfunc(s_transfer, s_counter)
                                            N_Cut_Vect(s_transfer) = Aij_K_f(xx)
                                        Else ' pivot element in main diagonal
                                            ll = nfunc(s_counter, s_transfer)
                                            H_5K(s_transfer) = Ai_K_s(ll)
                                            N_Cut_Vect(s_transfer) = Ai_K_s(ll)
                                        End If
                                    Else

                                        If s_counter < s_transfer Then
                                            'calculation in upper part only of symmetrical matrix
                                            ll = nfunc(s_counter, s_transfer)
                                        End If
                                        If s_counter >= s_transfer Then
                                            ' calculation in lower part only of symmetrical matrix
                                            ll = nfunc(s_transfer, s_counter)
                                        End If

                                        H_5K(s_transfer) = Ai_K_s(ll)

                                        Ai_K_s(ll) = 0

                                    End If

                                Next s_transfer


                                For s_transfer = 1 To k_counter

                                    If Pa(86) = 1 Then
                                        If s_counter > s_transfer Then
                                            xx = xfunc(s_counter, s_transfer)
                                            Aij_K_f(xx) = 0

                                            ll = nfunc(s_transfer, s_counter)
                                            Ai_K_s(ll) = 0

                                        ElseIf s_counter < s_transfer Then
                                            xx = xfunc(s_transfer, s_counter)
                                            Aij_K_f(xx) = 0

                                            ll = nfunc(s_counter, s_transfer)
                                            Ai_K_s(ll) = 0
                                        Else

                                            ll = nfunc(s_counter, s_transfer)
                                            Ai_K_s(ll) = 0
                                        End If
                                    End If

                                Next s_transfer

                            End If 'Pa(16)=-1

                            ' The pivot load is taken into dummy and its slot cleared so it takes
                            ' no update.
                            dummy = Fi(s_counter)
                            Fi(s_counter) = 0


                            'Save coef. and dummy

                            Pa(22) = Pa(22) + 1
                            ' The assembly pass saves under index Pa(22) the pivot line padded
                            ' with zeros up to i2, the load at i2+1, the slot and global number,
                            ' and the active size in merknf; the replay pass reads these back and
                            ' writes only the new load into i2+1.
                            If Pa(16) = -1 Then
                                loc_fc = Pa(63)
                                If Pa(63) = 2 Then
                                    For m = 1 To k_counter
                                        H_FE_d(Pa(22), m) = H_5K(m)
                                    Next m


                                    For m = 1 + k_counter To i2
                                        H_FE_d(Pa(22), m) = 0 '10.10.2019
                                    Next

                                    H_FE_d(Pa(22), i2 + 1) = dummy
                                    H_FE_i(Pa(22), 1) = s_counter
                                    H_FE_i(Pa(22), 2) = rk
                                End If
                                merknf(Pa(22)) = k_counter
                            Else
                                k_counter = merknf(Pa(22))
                                loc_fc = Pa(63)

                                If Pa(63) = 2 Then
                                    For m = 1 To k_counter
                                        H_5K(m) = H_FE_d(Pa(22), m)
                                    Next m

                                    For m = 1 + k_counter To i2
                                        H_5K(m) = 0 '10.10.2019
                                    Next

                                    s_counter = H_FE_i(Pa(22), 1)
                                    rk = H_FE_i(Pa(22), 2)
                                    H_FE_d(Pa(22), i2 + 1) = dummy
                                End If
                            End If

                            ' auxiliary value
                            rk_mu = H_5K(s_counter)
                            ' setting of pivot element to zero
                            H_5K(s_counter) = 0.0

                            ' scaling with pivot element in terms of mantissa and
                            ' exponent for avoiding overflow or underflow

                            If irbtot(rk) Then
                                ' Multiplies the pivot into det and shifts powers of ten into iexp
                                ' until 1 ≤ |det| < 10: det 3.2 times pivot 5e6 is 1.6e7, stored
                                ' as 1.6 with iexp raised by 7. A pivot whose irbtot flag is 0
                                ' skips both this and the elimination below.
                                det = det * rk_mu
                                Do
                                    If Math.Abs(det) >= 10.0 Then
                                        det = det / 10.0
                                        iexp = iexp + 1
                                    ElseIf Math.Abs(det) < 1.0 Then
                                        det = det * 10.0
                                        iexp = iexp - 1
                                    ElseIf Math.Abs(det) < 10.0 And Math.Abs(det) >= 1.0 Then
                                        Exit Do
                                    End If
                                Loop

                                ' The test on ir, fszstufe and dof_counter does not change inside
                                ' the loop, so either every slot takes the prescribed-value branch
                                ' or none does.
                                flache_A21_verlust = 0
                                ' procedure for eliminating pivot column and row in reduced stiffness matrix
                                For s_transfer = 1 To k_counter

                                    ' With a nonzero prescribed value each slot load drops by
                                    ' value times coupling (only when Pa(15) = 1) and the matrix
                                    ' stays unchanged; otherwise Fi(s) -= a(s)·F_pivot/pivot, and
                                    ' the pivot slot gets nothing because its H_5K entry was
                                    ' zeroed above.
                                    If ir = 1 And Math.Abs(fszstufe(dof_counter)) > eps Then
                                        If Pa(15) = 1 Then
                                            Fi(s_transfer) = Fi(s_transfer) - fszstufe(dof_counter) * H_5K(s_transfer)
                                        End If
                                        flache_A21_verlust = 1
                                    Else
                                        Fi(s_transfer) = Fi(s_transfer) - H_5K(s_transfer) * dummy / rk_mu
                                    End If
                                    If flache_A21_verlust <> 1 Then

                                        If Pa(16) = -1 Then

                                            If H_5K(s_transfer) <> 0 Then

                                                ' Rank-one update of column s: entry (t, s) with t ≤
                                                ' s sits at t + s(s-1)/2, e.g. s = 3, t = 2 gives 5,
                                                ' and drops by a(s)·a(t)/pivot, taking the partner
                                                ' factor from N_Cut_Vect in the unsymmetric case
                                                ' when the pivot slot is below t.
                                                ll_in = (s_transfer * s_transfer - s_transfer) / 2
                                                ll = (s_counter * s_counter - 3 * s_counter + 2) / 2

                                                For s_transfer_loop = 1 To s_transfer

                                                    l_new = s_transfer_loop + ll_in

                                                    If s_counter < s_transfer_loop And Pa(86) = 1 Then
                                                        Ai_K_s(l_new) = Ai_K_s(l_new) - H_5K(s_transfer) * N_Cut_Vect(s_transfer_loop) / rk_mu
                                                    Else
                                                        Ai_K_s(l_new) = Ai_K_s(l_new) - H_5K(s_transfer) * H_5K(s_transfer_loop) / rk_mu
                                                    End If
                                                Next

                                                ' The other triangle's entries (t, s) with t > s are
                                                ' updated in Aij_K_f the same way.
                                                If Pa(86) = 1 Then

                                                    For s_transfer_loop = s_transfer + 1 To k_counter
                                                        xx = xfunc(s_transfer_loop, s_transfer)
                                                        If s_counter < s_transfer_loop Then
                                                            Aij_K_f(xx) = Aij_K_f(xx) - H_5K(s_transfer) * N_Cut_Vect(s_transfer_loop) / rk_mu
                                                        Else
                                                            Aij_K_f(xx) = Aij_K_f(xx) - H_5K(s_transfer) * H_5K(s_transfer_loop) / rk_mu
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        End If
                                    End If
                                Next

                            End If
                            ' Restores the pivot value in H_5K, frees the slot, and zeroes
                            ' BC_prev_nodes(k) so a restart at label 1 passes over this dof.
                            H_5K(s_counter) = rk_mu
                            ' resetting of restraint flag to zero
                            trans_KORD(s_counter) = 0
                            BC_prev_nodes(k) = 0
                            ' re-setting of active dimension k_counter
                            Do
                                ' Drops k_counter to the highest occupied slot, e.g. slots 1 to 5
                                ' with 4 and 5 free leaves 3, so later loops stop at the live
                                ' front.
                                If trans_KORD(k_counter) Then Exit Do

                                k_counter = k_counter - 1

                            Loop Until k_counter <= 0


                            ' altered cut condition removal
                            If from_here = 1 Then

                                ' A pivot was deferred earlier; this elimination changed the
                                ' front, so the scan restarts from the first local dof to retry
                                ' it.
                                from_here = 0

                                GoTo 1
                            End If

                        End If

145:                Next k

                    ' end of assembly of reduced stiffness matrix

                    If from_here Then Stop

                End If
            End If
        Next    '  end of do loop for all elements

        ' Counts nodes with at least one attached element where none of those elements has type
        ' code 22, 64, 12 or 54 (compared here without Abs), and stores them in SNN in node order,
        ' nnfo ending as their number.
        nnfo = 0

        For i = 1 To MaxElKn
            n = 0
            For j = 1 To KnPar(i, 16)
                ' Attached element numbers are read from KnPar column 16 - j, i.e. column 15 for j
                ' = 1 and downward for KnPar(i,16) elements.
                If ElPar(KnPar(i, 0 - (7 + j) + 23), 1) = 22 Or ElPar(KnPar(i, 0 - (7 + j) + 23), 1) = 64 Or
                        ElPar(KnPar(i, 0 - (7 + j) + 23), 1) = 12 Or ElPar(KnPar(i, 0 - (7 + j) + 23), 1) = 54 Then
                    n = 1
                End If
            Next j
            If KnPar(i, 16) > 0 And n = 0 Then
                nnfo = nnfo + 1
                SNN(nnfo) = i

            End If
        Next i

        ' Prozess(2) = -1 marks the condensation as finished.
        Prozess(2) = -1

    End Sub

End Module
