' Prepares a finite element model for assembly: it rejects elements of unlisted types, counts
' nodes flagged by support tests, builds subdivision points with interpolated section values,
' builds a node adjacency graph, renumbers nodes to narrow the bandwidth, sorts elements by lowest
' node number, numbers nodes left out of the system, and measures the largest active front. The
' subs share arrays rather than arguments: Pa holds counters and results, ElPar keeps an element's
' type in column 1 and node numbers in columns 4 to 23, and KnPar keeps a node's element count in
' column 16 with the list running down from column 15. SNK carries node numbers from C04 through
' C05, C07 and C08, and SNE carries the element order from C06 into C06_1, C07 and C08. Each sub
' therefore needs the subs that fill the arrays it reads to have run first, and C01 accepts only
' the types whose ELis flags C09 sets.
Imports MELSADEX.Mod_1

Module Block_C


    '====================================================================================================
    '      Define data for specified types of elements
    '====================================================================================================
    Public Sub C01()
        'Local Sub Variables()
        Dim IE As Integer, I As Integer, [IN] As Integer, E0 As Integer, ISw3 As Integer

        ' Pa(1) restarts at zero because the loop rebuilds it as the count of accepted elements;
        ' Pa(64) to Pa(70) are cleared here as well.
        Pa(1) = 0
        Pa(64) = 0
        Pa(65) = 0
        Pa(66) = 0
        Pa(67) = 0
        Pa(68) = 0
        Pa(69) = 0
        Pa(70) = 0
        For IE = 1 To MaxElKn
            If SZo(IE) <> 0 Then

                'Update output list
                Pa(1) = Pa(1) + 1
                ' SZo(IE) becomes the element's running position among accepted elements, e.g. if
                ' elements 2 and 5 are the only active ones they get 1 and 2.
                SZo(IE) = Pa(1)

                ' Columns 1 to 23 are made non-negative, so sign flags left from earlier passes
                ' are cleared and the type and node numbers read as positive from here on.
                For I = 1 To 23
                    If ElPar(IE, I) < 0 Then
                        ElPar(IE, I) = Math.Abs(ElPar(IE, I))
                    End If
                Next
                E0 = Math.Abs(ElPar(IE, 1))
                ISw3 = 0

                '1) Is the element type defined
                If E0 <= 0 Or E0 > 100 Then
                    ' A type outside 1 to 100 is rejected without reading ELis; inside that range
                    ' the element's ELis flag decides.
                    ISw3 = 1
                ElseIf ELis(E0) = 0 Then
                    'Element type
                    ISw3 = 1
                End If

                ' Rejected element: the count is undone, SZo cleared so later subs skip it, and
                ' its type negated in column 1 as a marker.
                If ISw3 = 1 Then
                    'Error found
                    Pa(1) = Pa(1) - 1

                    'Update output list
                    SZo(IE) = 0
                    ElPar(IE, 1) = -ElPar(IE, 1)
                    ' The element is detached from every node number in range it references, so
                    ' KnPar element lists no longer point at it.
                    For I = 1 To 20
                        [IN] = ElPar(IE, 3 + I)
                        If [IN] > 0 And [IN] <= MaxElKn Then
                            Call C01_1(IE, [IN])
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes element ENr from node KNr's element list, compacting the survivors toward column 15
    ''' and zeroing the freed tail. Example: length 3 holding 5, 7, 9 in columns 15, 14, 13;
    ''' removing 7 keeps 5 in column 15, moves 9 to column 14, zeroes column 13 and sets the length
    ''' to 2. Every copy of ENr is removed, and a list without it is rewritten unchanged.
    ''' </summary>
    Public Sub C01_1(ByRef ENr As Integer, ByRef KNr As Integer)
        Dim I As Integer, K As Integer, KNumb As Integer

        K = 0
        KNumb = KnPar(KNr, 16)
        For I = 1 To KNumb
            If KnPar(KNr, 23 - (7 + I)) = ENr Then
                KnPar(KNr, 23 - (7 + I)) = 0
            Else
                K = K + 1
                ' K never passes I, so writing entry K never overwrites an entry that is still to
                ' be read.
                KnPar(KNr, 23 - (7 + K)) = KnPar(KNr, 23 - (7 + I))
            End If
        Next

        'Update link list
        For I = K + 1 To KNumb
            ' Clearing the tail stops stale copies from staying past the new length.
            KnPar(KNr, 23 - (7 + I)) = 0
        Next
        KnPar(KNr, 16) = K
    End Sub
    '====================================================================================================
    '      Adjust external support data for external element edges
    '====================================================================================================
    Public Sub C02()
        Dim [IN] As Integer, I As Integer, ISw As Integer

        ' Pa(8) counts nodes with attached elements where some degree of freedom passes a KnInf
        ' test, and Pa(9) counts such nodes with a positive SKf; nodes with a zero element count
        ' in KnPar column 16 are not counted.
        Pa(8) = 0
        Pa(9) = 0
        For [IN] = 1 To MaxElKn
            If SKn([IN]) <> 0 Then

                If KnPar([IN], 16) > 0 Then

                    ISw = 0
                    For I = 1 To ndofn
                        ' Each degree of freedom is tested twice: mode 4 when Pa(76) is 0 and
                        ' Pa(62) is at least 5, otherwise mode 2; then mode 4 when Pa(76) is 3 or
                        ' 4, otherwise mode 2. One passing test flags the node.
                        If (Pa(76) = 0 And Pa(62) >= 5) Then
                            If ADFEM_Func.KnInf([IN], I, 4) Then ISw = 1
                        Else
                            If ADFEM_Func.KnInf([IN], I, 2) Then ISw = 1
                        End If
                        If (Pa(76) = 3 Or Pa(76) = 4) Then
                            If ADFEM_Func.KnInf([IN], I, 4) Then ISw = 1
                        Else
                            If ADFEM_Func.KnInf([IN], I, 2) Then ISw = 1
                        End If
                    Next
                    ' ISw only records whether any test passed, so a node adds at most one to
                    ' Pa(8).
                    If ISw = 1 Then Pa(8) = Pa(8) + 1
                    If SKf([IN]) > 0 Then Pa(9) = Pa(9) + 1
                End If

            End If
        Next
    End Sub
    '====================================================================================================
    '      Change Plotting data
    '====================================================================================================
    Public Sub C03()
        'Local Sub Variables()
        Dim I As Integer, [IN] As Integer, N As Integer, DL As Double
        Dim DN As Double, NDiv As Integer, J As Integer
        Dim DL2 As Double

        ' Pa(10) becomes the number of subdivision points; N is the previous active section,
        ' starting at row 0 so NlPar(0, 7) is the start of the first gap.
        Pa(10) = 0
        N = 0
        DL = 0.0#
        For I = 1 To 999 Step 1
            If SZp(I) <> 0 Then

                'Initial data
                DN = (NlPar(I, 7) - NlPar(N, 7))
                ' Number of steps of size NlPar(I, 8) across the gap; the 0.1 absorbs rounding so
                ' a ratio like 3.9999999 still gives 4. Example: positions 0 and 10 with step 2.5
                ' give Int(0.1 + 4) = 4.
                NDiv = Int(0.1 + Math.Abs(DN) / Math.Abs(NlPar(I, 8)))
                ' The steps must land on this section's position within 1e-6, otherwise Stop is
                ' reached.
                If (Math.Abs(NlPar(N, 7) + NDiv * NlPar(I, 8) - NlPar(I, 7)) > 0.000001) Then
                    Stop
                Else
                    ' Each step appends a point whose column 9 holds the running distance DL
                    ' summed from zero; with the example above rows 1 to 4 get 2.5, 5, 7.5 and 10,
                    ' and DL carries on into the next section.
                    For J = 1 To NDiv
                        Pa(10) = Pa(10) + 1
                        DL = DL + Math.Abs(NlPar(I, 8))
                        NlPar(Pa(10), 9) = DL
                    Next J
                End If
                ' N moves only on active sections, so inactive rows between them are skipped when
                ' measuring the next gap.
                N = I

            End If
        Next

        'Influence of the Section-type data to the variable mesh control

        '1) Variable plate thickness
        For I = 1 To Pa(10)
            ' For each point, walks the active thickness rows with N as the previous one (row 0
            ' first) and interpolates column 2 linearly when the point's distance lies in
            ' (NlPar(N,1), NlPar(IN,1)]. Example: positions 0 and 4 with values 10 and 20 give
            ' 12.5 at distance 1. A point outside every interval keeps its old column 10, and
            ' where intervals overlap the last match wins.
            N = 0
            For [IN] = 1 To 999 Step 1
                If SZb([IN]) <> 0 Then
                    ' The strict lower bound with the upper one makes NlPar(IN,1) greater than
                    ' NlPar(N,1), so DN is positive whenever this branch runs.
                    If (NlPar(N, 1) < NlPar(I, 9) And NlPar([IN], 1) >= NlPar(I, 9)) Then
                        DN = NlPar([IN], 1) - NlPar(N, 1)
                        DL2 = NlPar([IN], 2) - NlPar(N, 2)
                        NlPar(I, 10) = NlPar(N, 2) + DL2 * (NlPar(I, 9) - NlPar(N, 1)) / DN
                    End If
                    N = [IN]
                End If
            Next
        Next I

        '2) Variable material type
        For I = 1 To Pa(10)
            ' Same interpolation for material: positions in column 3, values in column 4, result
            ' in column 11.
            N = 0
            For [IN] = 1 To 999 Step 1
                If SZt([IN]) <> 0 Then
                    If (NlPar(N, 3) < NlPar(I, 9) And NlPar([IN], 3) >= NlPar(I, 9)) Then
                        DN = NlPar([IN], 3) - NlPar(N, 3)
                        DL2 = NlPar([IN], 4) - NlPar(N, 4)
                        NlPar(I, 11) = NlPar(N, 4) + DL2 * (NlPar(I, 9) - NlPar(N, 3)) / DN
                    End If
                    N = [IN]
                End If
            Next
        Next I

        '3) Variable body forces
        For I = 1 To Pa(10)
            ' Body forces: positions in column 5, values in column 6, result in column 12.
            N = 0
            For [IN] = 1 To 999 Step 1
                If SZf([IN]) <> 0 Then
                    If (NlPar(N, 5) < NlPar(I, 9) And NlPar([IN], 5) >= NlPar(I, 9)) Then
                        DN = NlPar([IN], 5) - NlPar(N, 5)
                        DL2 = NlPar([IN], 6) - NlPar(N, 6)
                        NlPar(I, 12) = NlPar(N, 6) + DL2 * (NlPar(I, 9) - NlPar(N, 5)) / DN
                    End If
                    N = [IN]
                End If
            Next
        Next I

        '4) Variable boundary conditions
        For I = 1 To Pa(10)
            ' Boundary conditions: positions in column 13, values in column 14, result in column
            ' 15.
            N = 0
            For [IN] = 1 To 999 Step 1
                If SZw([IN]) <> 0 Then
                    If (NlPar(N, 13) < NlPar(I, 9) And NlPar([IN], 13) >= NlPar(I, 9)) Then
                        DN = NlPar([IN], 13) - NlPar(N, 13)
                        DL2 = NlPar([IN], 14) - NlPar(N, 14)
                        NlPar(I, 15) = NlPar(N, 14) + DL2 * (NlPar(I, 9) - NlPar(N, 13)) / DN
                    End If
                    N = [IN]
                End If
            Next
        Next I

    End Sub
    '====================================================================================================
    '      Find NODADJ: adjacent nodes through elements
    '====================================================================================================
    Public Sub C04()
        'Local Sub Variables()
        Dim I As Integer, N As Integer, J As Integer, INumb As Integer, Izb As Integer, JNumb As Integer
        Dim ListT(100) As Integer, ListN(100) As Integer, KZap As Integer, [IN] As Integer, IE As Integer, JN As Integer
        Dim NumAr(20) As Integer, KNumb As Integer
        ' A node's neighbour list keeps its first 20 entries in Neig(1..20, node) and up to 100
        ' more in ListG(node, 1..100), with the count in Numb; a zero entry marks the end of the
        ' used part.
        Dim LeaDim As Integer, Neig(20, 99999) As Integer, Numb(99999) As Integer
        Dim ListG(99999, 100) As Integer

        'Initial data
        Pa(2) = 0
        ' Pa(2) will count elements taken into the graph and Pa(5) the numbered nodes; Pa(31) is
        ' set by C04_1.
        Pa(5) = 0
        Pa(31) = 0
        For [IN] = 1 To 99999
            Numb([IN]) = 0
            For I = 1 To 20
                Neig(I, [IN]) = 0
            Next
        Next

        'Release memory space
        KZap = 0
        ' Every ListG entry starts at zero so each overflow list reads as empty.
        For [IN] = 1 To 99999
            For I = 1 To 100
                ListG([IN], I) = KZap
            Next
        Next

        'ListG release
        LeaDim = 20
        For [IN] = 1 To 99999
            Numb([IN]) = 0
            For I = 1 To LeaDim
                Neig(I, [IN]) = 0
            Next
        Next

        For IE = 1 To MaxElKn
            If SZo(IE) <> 0 Then

                'Only With & Without vertices finite elements are taken into the account
                If ElPar(IE, 1) <> 92 Then

                    ' Type 92 elements are left out of the graph and of the Pa(2) count.
                    Pa(2) = Pa(2) + 1

                    'Scan all combinations of active nodes (not suppressed)
                    JNumb = 0
                    ' JNumb counts the positive node entries among the first nknot; the pair loop
                    ' then reads NumAr(1..JNumb).
                    For I = 1 To nknot
                        NumAr(I) = ElPar(IE, 3 + I)
                        If NumAr(I) > 0 Then JNumb = JNumb + 1
                    Next

                    If JNumb <> 0 Then
                        ' For node IN and each later node JN of the element, the edge goes into
                        ' both lists unless IN's list already holds JN; because insertion is
                        ' always done on both sides, JN's list is not searched.
                        For I = 1 To JNumb - 1
                            [IN] = NumAr(I)
                            Izb = I + 1
                            N = 0
                            For J = Izb To JNumb
                                JN = NumAr(J)
                                If (JN <> [IN]) Then
                                    ' Positions 1 to 20 read Neig; at position 21 IN's overflow
                                    ' row is copied once into ListN (flag N), and positions 21 to
                                    ' 120 read the copy, so appends land there and are written
                                    ' back after the J loop.
                                    For INumb = 1 To LeaDim + 100
                                        If INumb <= 20 Then
                                            KNumb = Neig(INumb, [IN])
                                        ElseIf (INumb = 21 And N = 0) Then
                                            N = 1
                                            For KZap = 1 To 100
                                                ListN(KZap) = ListG([IN], KZap)
                                            Next
                                            KNumb = ListN(INumb - 20)
                                        Else
                                            KNumb = ListN(INumb - 20)
                                        End If

                                        'Looking for JN
                                        If KNumb = JN Then GoTo 60

                                        'Decide end of list
                                        If KNumb = 0 Then
                                            ' First empty slot: JN is stored there and counted for
                                            ' IN, then label 57 records IN in JN's list.
                                            KNumb = JN
                                            'First LeaDim pointers for Neig
                                            If INumb > LeaDim Then
                                                ListN(INumb - 20) = KNumb
                                            Else
                                                Neig(INumb, [IN]) = KNumb
                                            End If
                                            Numb([IN]) = Numb([IN]) + 1
                                            GoTo 57
                                        End If
                                    Next
                                    ' Leaving the search without a match or an empty slot means
                                    ' all 120 slots of IN are taken, and execution stops at label
                                    ' 65.
                                    GoTo 65

57:                                 Numb(JN) = Numb(JN) + 1
                                    ' JN's new count picks the store: above 120 stops, 21 to 120
                                    ' go to ListG slot count-20 through the ListT copy, 1 to 20 go
                                    ' straight into Neig. Example: a 21st neighbour lands in
                                    ' ListG(JN, 1).
                                    If Numb(JN) > LeaDim + 100 Then
                                        GoTo 65
                                    ElseIf Numb(JN) > 20 Then
                                        For KZap = 1 To 100
                                            ListT(KZap) = ListG(JN, KZap)
                                        Next
                                        ListT(Numb(JN) - 20) = [IN]
                                        For KZap = 1 To 100
                                            ListG(JN, KZap) = ListT(KZap)
                                        Next
                                    Else
                                        'First LeaDim pointers for Neig
                                        Neig(Numb(JN), JN) = [IN]
                                    End If
                                End If
60:
                            Next
                            ' The copy is written back only when it was loaded, so IN's overflow
                            ' row is otherwise left as it was.
                            If N = 1 Then
                                For KZap = 1 To 100
                                    ListG([IN], KZap) = ListN(KZap)
                                Next
                            End If
                        Next
                    End If

                End If
            End If

        Next

        ' Nodes with SKn set and at least one neighbour get numbers 1..Pa(5) in SNK in node order;
        ' every other node gets 0, which C05 and C07 read as unnumbered.
        Pa(5) = 0
        For [IN] = 1 To MaxElKn
            If (SKn([IN]) <> 0 And Numb([IN]) > 0) Then
                Pa(5) = Pa(5) + 1
                SNK([IN]) = Pa(5)
            Else
                SNK([IN]) = 0
            End If
        Next

        'Release memory space-1
        Call C04_1()

        ' Exit Sub keeps the normal path away from the Stop at label 65.
        Exit Sub

65:     Stop
    End Sub
    '====================================================================================================
    '      Release memory space-1 for NODADJ
    '====================================================================================================
    Public Sub C04_1()
        'Local Sub Variables
        Dim ListG1(99999) As Integer, ListG2(99999) As Integer, IkZap As Integer, I As Integer, IE As Integer
        ' ListG1 and ListG2 are indexed by SNK number, so only entries 1..Pa(5) take part in the
        ' result.
        Dim DualB As Integer

        'Initial data
        For I = 1 To 99999
            ListG1(I) = 0
            ListG2(I) = 0
        Next

        'Release 'list of elements'
        IkZap = 0
        ' The forward pass numbers active elements 1, 2, ... in IkZap (type 92 included, unlike in
        ' C04); each numbered node ends with the position of the last element that uses it.
        For IE = 1 To MaxElKn
            If SZo(IE) <> 0 Then

                IkZap = IkZap + 1
                For I = 1 To 20
                    If (ElPar(IE, 3 + I) > 0 And SNK(ElPar(IE, 3 + I)) > 0) Then
                        ListG1(SNK(ElPar(IE, 3 + I))) = IkZap
                    End If
                Next

            End If
        Next

        'Adjust 'pointer: low-left'
        IkZap = IkZap + 1
        ' The backward pass, counting down from the last position, leaves each node with the position of its
        ' first element.
        For IE = MaxElKn To 1 Step -1
            If SZo(IE) <> 0 Then

                ' IkZap is lowered before use, so the last element gets the same position as in
                ' the forward pass.
                IkZap = IkZap - 1
                For I = 1 To 20
                    If (ElPar(IE, 3 + I) > 0 And SNK(ElPar(IE, 3 + I)) > 0) Then
                        ListG2(SNK(ElPar(IE, 3 + I))) = IkZap
                    End If
                Next
            End If
        Next

        'Find dual-semi-bandwidth
        DualB = 0
        ' The widest spread between a node's last and first element positions goes to Pa(31).
        ' Example: a node used by the 3rd and 7th elements contributes 4.
        For I = 1 To Pa(5)
            If (ListG1(I) - ListG2(I)) > DualB Then DualB = ListG1(I) - ListG2(I)
        Next I
        Pa(31) = DualB

    End Sub
    '====================================================================================================
    '       Operations for optimalisation of the filling in the MATRIX stiffness P(32) & P(34)
    '====================================================================================================
    Public Sub C05()
        'Local Sub Variables
        Dim I As Integer, [IN] As Integer, J As Integer, K As Integer, IE As Integer, NumNN As Integer, KNumb As Integer
        Dim CrbGra As Integer, CrbAdj As Integer, NFpSiz As Integer, Left As Integer, LeaDim As Integer, Space As Integer
        Dim NPeri As Integer, NReg As Integer, NGraf As Integer, IComp As Integer, NumRed As Integer, KZap As Integer
        Dim Ibfs As Integer, Newdeg As Integer, KC01 As Integer, IMin As Integer
        Dim MaxBan As Integer, JDual As Integer, KD As Integer, NewKD As Integer, IROOT As Integer, DBand As Integer
        Dim INEQ(100) As Integer, NumAr(nknot) As Integer, IStart(10) As Integer, ListT(100) As Integer, ListK(100) As Integer
        Dim GRADS(99999) As Integer, JGRADS(99999) As Integer

        ' With no graph elements counted by C04 there is nothing to order, so both bandwidth
        ' results are zero.
        If Pa(2) = 0 Then
            Pa(32) = 0
            Pa(34) = 0
            Exit Sub
        End If

        Dim CH(20, 99999) As Integer, DEGREE(99999) As Integer, LISTN(99999) As Integer, LISTRD(99999) As Integer
        Dim IPERM(99999) As Integer, Mask(99999) As Boolean, List(99999, 100) As Integer

        'Initial data
        Pa(32) = 0
        Pa(34) = 0
        For I = 1 To 99999
            DEGREE(I) = 0
            LISTN(I) = 0
            LISTRD(I) = 0
            IPERM(I) = 0
            For J = 1 To 20
                CH(J, I) = 0
            Next
        Next

        'Release memory space-1
        KZap = 0
        For I = 1 To 99999
            For J = 1 To 100
                List(I, J) = KZap
            Next
        Next
        NPeri = -10
        ' NPeri is the negated number of start candidates: 10 by default, 2 + Int(Pa(5)/12) below
        ' 100 nodes. Example: 50 nodes give -2 - 4 = -6, six candidates; 99 nodes give 10, which
        ' fits IStart(10).
        If Pa(5) < 100 Then NPeri = -2 - Int(Pa(5) / 12)

        'Release memory space-2
        NumNN = Pa(5)
        LeaDim = 20
        If NumNN > 0 Then
            For I = 1 To NumNN
                DEGREE(I) = 0
                For J = 1 To LeaDim
                    CH(J, I) = 0
                Next
            Next
        End If

        'STUPID chart creation
        For IE = 1 To MaxElKn
            ' Same pair-insertion scheme as C04 but on SNK numbers: the first 20 neighbours in
            ' CH(slot, node), overflow in List(node, 1..100), count in DEGREE.
            If (SZo(IE) <> 0 AndAlso ElPar(IE, 1) <> 92) Then

                'Scan all combinations of active nodes (not suppressed)
                NFpSiz = 0
                For I = 1 To nknot
                    ' NFpSiz counts the element's nodes with a positive SNK number; the pair loop
                    ' reads NumAr(1..NFpSiz).
                    If SNK(ElPar(IE, 3 + I)) > 0 Then
                        NumAr(I) = SNK(ElPar(IE, 3 + I))
                        If NumAr(I) > 0 Then NFpSiz = NFpSiz + 1
                    End If
                Next

                If NFpSiz <> 0 Then
                    For I = 1 To NFpSiz - 1
                        [IN] = NumAr(I)
                        Left = I + 1
                        CrbGra = 0
                        For J = Left To NFpSiz
                            K = NumAr(J)
                            If (K <> [IN]) Then
                                For KNumb = 1 To LeaDim + 100
                                    If KNumb <= 20 Then
                                        Space = CH(KNumb, [IN])
                                    ElseIf (KNumb = 21 And CrbGra = 0) Then
                                        CrbGra = 1
                                        For KZap = 1 To 100
                                            ListT(KZap) = List([IN], KZap)
                                        Next
                                        Space = ListT(KNumb - 20)
                                    Else
                                        Space = ListT(KNumb - 20)
                                    End If

                                    'Looking for K
                                    If Space = K Then GoTo 85

                                    'Decide end of list
                                    If Space = 0 Then
                                        Space = K
                                        If KNumb > LeaDim Then
                                            ListT(KNumb - 20) = Space
                                        Else
                                            CH(KNumb, [IN]) = Space
                                        End If
                                        DEGREE([IN]) = DEGREE([IN]) + 1
                                        GoTo 82
                                    End If
                                Next
                                ' All 120 slots of IN are full, so execution stops at label 99.
                                GoTo 99

82:                             DEGREE(K) = DEGREE(K) + 1
                                ' K's count above 120 stops execution; 21 to 120 go into List(K,
                                ' DEGREE-20).
                                If DEGREE(K) > LeaDim + 100 Then
                                    GoTo 99
                                ElseIf DEGREE(K) > 20 Then
                                    For KZap = 1 To 100
                                        ListK(KZap) = List(K, KZap)
                                    Next
                                    ListK(DEGREE(K) - 20) = [IN]
                                    For KZap = 1 To 100
                                        List(K, KZap) = ListK(KZap)
                                    Next
                                Else
                                    CH(DEGREE(K), K) = [IN]
                                End If
                            End If
85:
                        Next
                        If CrbGra = 1 Then
                            For KZap = 1 To 100
                                List([IN], KZap) = ListT(KZap)
                            Next
                        End If
                    Next
                End If
            End If
        Next
        ' MaxBan ends as the smallest positive degree below node 1's degree, or node 1's own
        ' degree if none is lower; it seeds the start search.
        MaxBan = DEGREE(1)
        For I = 2 To NumNN
            If (DEGREE(I) > 0 And DEGREE(I) < MaxBan) Then
                MaxBan = DEGREE(I)
            End If
        Next I
        ' KD is the current bandwidth, the largest |I - neighbour| over all stored edges; an edge
        ' between nodes 3 and 10 gives 7. It goes to Pa(32), and DBand keeps it for the final
        ' comparison.
        KD = 0
        For I = 1 To NumNN
            For J = 1 To DEGREE(I)
                If J <= 20 Then
                    Space = CH(J, I)
                ElseIf (J = 21) Then
                    For KZap = 1 To 100
                        ListT(KZap) = List(I, KZap)
                    Next
                    Space = ListT(J - 20)
                Else
                    Space = ListT(J - 20)
                End If
                If Math.Abs(I - Space) > KD Then KD = Math.Abs(I - Space)
            Next
        Next I
        Pa(32) = KD
        DBand = KD

        '**** Find an appropriate starting node ****
        If NPeri < 0 Then
            ' Collects NPeri candidates: nodes of degree MaxBan in node order, then of degree
            ' MaxBan+1, and so on, leaving at label 90 once NPeri are found.
            NPeri = -NPeri
            KNumb = 1

            Do
                For I = 1 To NumNN
                    If DEGREE(I) = MaxBan Then
                        IStart(KNumb) = I
                        If (KNumb = NPeri Or KNumb > NumNN) Then
                            GoTo 90
                        Else
                            KNumb = KNumb + 1
                        End If

                    End If
                Next I
                MaxBan = MaxBan + 1

            Loop While (True)
        End If

90:
        For KNumb = 1 To NPeri
            IROOT = IStart(KNumb)
            ' For each candidate root, C05_1 fills GRADS with every node's level (root = 1); a
            ' later candidate of the same degree with the lowest level becomes the far end JDual.
            IMin = 99999
            JDual = 0

            '**** Search of George and Liu was implemented
            Call C05_1(NumNN, IROOT, GRADS, CH, DEGREE, List)
            For I = KNumb + 1 To NPeri
                If (GRADS(IStart(I)) < IMin And DEGREE(IStart(I)) = DEGREE(IROOT)) Then
                    JDual = IStart(I)
                    IMin = GRADS(JDual)
                End If
            Next I
            If JDual <> 0 Then
                '**** JDual was found for STUPID ****
                NReg = GRADS(JDual) - 1
                CrbAdj = NReg + 2
                'Distances from JDual (using JGRADS)
                Call C05_1(NumNN, JDual, JGRADS, CH, DEGREE, List)
                For I = 1 To 99999
                    LISTN(I) = 0
                    LISTRD(I) = 0
                Next
                ' LISTN maps new position to node and LISTRD node to position; Mask marks placed
                ' nodes. INEQ(k) holds the size of the k-th group, INEQ(2) covering the root and
                ' the path added next.
                LISTN(1) = IROOT
                LISTRD(IROOT) = 1
                For I = 1 To NumNN
                    Mask(I) = False
                Next
                Mask(IROOT) = True
                INEQ(1) = 1
                INEQ(2) = 1
                NGraf = 1
                IComp = 1
                NumRed = 2
                Ibfs = 1
                ' Follows the path: from each placed node it appends the unmarked shortest-path
                ' neighbour of lowest degree, the last one scanned winning ties.
                For I = 1 To NReg
                    [IN] = LISTN(I)
                    IMin = LeaDim + 100
                    Newdeg = 0
                    For J = 1 To DEGREE([IN])
                        If J <= 20 Then
                            K = CH(J, [IN])
                        ElseIf J = 21 Then
                            For KZap = 1 To 100
                                ListT(KZap) = List([IN], KZap)
                            Next
                            K = ListT(J - 20)
                        Else
                            K = ListT(J - 20)
                        End If
                        If (GRADS(K) + JGRADS(K) = CrbAdj) Then
                            If (DEGREE(K) <= IMin And Mask(K) = False) Then
                                Newdeg = K
                                IMin = DEGREE(K)
                            End If
                        End If
                    Next
                    If Newdeg <> 0 Then
                        Ibfs = Ibfs + 1
                        IComp = IComp + 1
                        INEQ(2) = INEQ(2) + 1
                        LISTN(Ibfs) = Newdeg
                        LISTRD(Newdeg) = Ibfs
                        Mask(Newdeg) = True
                    End If
                Next

                ' Cuthill-McKee-style sweep: for each node of the current group NGraf..IComp,
                ' unmarked neighbours are appended one at a time, always the one of lowest degree,
                ' so they enter in rising degree order.
                Do
                    For I = NGraf To IComp
                        [IN] = LISTN(I)
                        KC01 = DEGREE([IN])
                        Do
                            IMin = LeaDim + 100
                            Newdeg = 0
                            For J = 1 To KC01
                                If J <= 20 Then
                                    K = CH(J, [IN])
                                ElseIf J = 21 Then
                                    For KZap = 1 To 100
                                        ListT(KZap) = List([IN], KZap)
                                    Next
                                    K = ListT(J - 20)
                                Else
                                    K = ListT(J - 20)
                                End If
                                If (DEGREE(K) <= IMin And Mask(K) = False) Then
                                    IMin = DEGREE(K)
                                    Newdeg = K
                                End If
                            Next

                            If Newdeg = 0 Then Exit Do
                            Ibfs = Ibfs + 1
                            LISTN(Ibfs) = Newdeg
                            LISTRD(Newdeg) = Ibfs
                            Mask(Newdeg) = True
                        Loop While (True)
                    Next
                    ' Moves to the next group: NGraf skips the group just done and INEQ gets the
                    ' number appended, e.g. group 1..6 followed by 4 new nodes gives NGraf 7 and
                    ' IComp 10. The sweep ends once all nodes are placed or a group adds none.
                    NGraf = NGraf + INEQ(NumRed)
                    NumRed = NumRed + 1
                    INEQ(NumRed) = Ibfs - NGraf + 1
                    IComp = IComp + INEQ(NumRed)
                Loop While (IComp < NumNN And INEQ(NumRed) > 0)

                'Check new bandwidths
                NewKD = 0
                ' New bandwidth: the largest position difference across any edge under the new
                ' order; nodes never placed have position 0.
                For I = 1 To NumNN
                    [IN] = LISTRD(I)
                    KC01 = DEGREE(I)
                    For J = 1 To KC01
                        If (J <= 20) Then
                            K = CH(J, I)
                        ElseIf J = 21 Then
                            For KZap = 1 To 100
                                ListT(KZap) = List(I, KZap)
                            Next
                            K = ListT(J - 20)
                        Else
                            K = ListT(J - 20)
                        End If
                        Newdeg = LISTRD(K)
                        If (Math.Abs(Newdeg - [IN]) > NewKD) Then
                            NewKD = Math.Abs(Newdeg - [IN])
                        End If
                    Next
                Next

                'Compare old & new bandwidth
                If (NewKD < KD And Ibfs = NumNN) Then
                    ' The order is kept only if it is narrower than the best so far and places
                    ' every node; IPERM then maps old SNK number to new position.
                    Pa(34) = NewKD
                    KD = NewKD
                    For I = 1 To 99999
                        IPERM(I) = 0
                    Next
                    For I = 1 To NumNN
                        If (Mask(I) = True) Then IPERM(I) = LISTRD(I)
                    Next
                End If
            End If
        Next KNumb
        ' When no candidate beat the original bandwidth, SNK stays as C04 left it.
        If (KD >= DBand) Then GoTo 95
        ' IPERM(0) = 0 keeps nodes with SNK 0 at 0 through the remapping.
        IPERM(0) = 0
        For I = 1 To MaxElKn
            SNK(I) = IPERM(SNK(I))
        Next I
        Exit Sub

99:     Stop

95:     'TENTATIVE - STUPID not used
    End Sub
    '====================================================================================================
    '      GEORGE/LIU level structure algorithm
    '====================================================================================================
    Public Sub C05_1(ByVal n As Integer, ByVal start As Integer, ByRef str As Integer(), ByVal graph As Integer(,), ByVal grad As Integer(), _
        ByVal bin_graph As Integer(,))


        ' Breadth-first level structure from start over n nodes: str(node) gets its level (start =
        ' 1, unreached nodes 0), labels lists nodes in visit order, NPb..NPe is the current
        ' level's range and NIc its size. Slots 1 to 20 come from graph(i, node), the rest from
        ' bin_graph(node, 1..100), copied into Listbit at slot 21.
        Dim i, neig, temp_N, check As Integer
        Dim Listbit(100), I1, NIc, NPb, NPe, NC01, JMod As Integer
        Dim labels(99999) As Integer

        'Initialization of the rooted level structure
        For i = 1 To n
            ' str is cleared over 1..n, so levels from an earlier call on the same array don't
            ' carry over.
            str(i) = 0
            labels(i) = 0
        Next i

        NIc = 1
        NPb = 1
        NPe = 1
        NC01 = 2

        'Generate the rooted level structure
        str(start) = 1
        JMod = 1
        labels(1) = start

        Do

            For I1 = NPb To NPe
                temp_N = labels(I1)
                For i = 1 To grad(temp_N)

                    If i <= 20 Then
                        neig = graph(i, temp_N)
                    ElseIf i = 21 Then
                        For check = 1 To 100
                            Listbit(check) = bin_graph(temp_N, check)
                        Next
                        neig = Listbit(i - 20)
                    Else
                        neig = Listbit(i - 20)
                    End If

                    'Find an empty entry in str and record in situ
                    If str(neig) = 0 Then
                        ' A zero level means unvisited; the neighbour gets the next level NC01 and
                        ' is added to the end of labels.
                        JMod = JMod + 1
                        str(neig) = NC01
                        labels(JMod) = neig
                    End If
                Next
            Next I1
            ' After a level, NPb moves to the first node found in it, NC01 to the following level,
            ' NIc to the count of new nodes and NPe to their last position. Example: a root with 3
            ' neighbours gives NPb 2, NIc 3, NPe 4. It stops once n nodes are labelled or a level
            ' adds none.
            NPb = NPb + NIc
            NC01 = NC01 + 1
            NIc = JMod - NPb + 1
            NPe = NPe + NIc
        Loop While (NPe < n And NIc > 0)
    End Sub

    '====================================================================================================
    '      Reversed Cuthill-McKee algorithm-1
    '====================================================================================================
    Public Sub C06()
        'Local Sub Variables
        Dim I As Integer, J As Integer, IE As Integer, ITemp As Integer, LCsum As Integer, NLcHlf As Integer
        Dim Izb As Integer, Dsum As Integer, NumPar As Integer
        Dim Neld(99999) As Integer, Nel As Integer, Nodadr As Integer

        ' Pa(33) is recomputed by C06_1; SNE is cleared over all slots before being filled with
        ' element numbers.
        Pa(33) = 0
        For IE = 1 To 99999
            Neld(IE) = 0
            SNE(IE) = 0
        Next

        '1.List elements with their lowest node numbers
        Nel = 0
        For IE = 1 To MaxElKn
            If SZo(IE) <> 0 Then
                ' Nodes read per type: 8 for 22 and 64, 4 for 12 and 54, 0 for 92 and 82, which
                ' are left out of the list.
                If ElPar(IE, 1) = 22 Then NumPar = 8
                If ElPar(IE, 1) = 64 Then NumPar = 8
                If ElPar(IE, 1) = 92 Then NumPar = 0
                If ElPar(IE, 1) = 12 Then NumPar = 4
                If ElPar(IE, 1) = 54 Then NumPar = 4
                If ElPar(IE, 1) = 82 Then NumPar = 0
                If NumPar > 0 Then
                    Nel = Nel + 1
                    SNE(Nel) = IE
                    ' Neld gets the smallest SNK number among the element's nodes, starting from
                    ' 99999 as the upper bound.
                    Neld(Nel) = 99999
                    For I = 1 To NumPar
                        Nodadr = SNK(ElPar(IE, 3 + I))
                        If Nodadr < Neld(Nel) Then Neld(Nel) = Nodadr
                    Next
                End If
            End If
        Next

        '2.Sorting elements in increasing magnitude of NELD by shell sort
        ITemp = Nel

10:     ITemp = Int(ITemp / 2)

        ' Shell sort with gaps halving from Nel: Nel = 10 gives gaps 5, 2, 1, and a zero gap reads
        ' as False and ends the sort. SNE is swapped with Neld so element numbers follow their
        ' keys.
        If ITemp Then
            LCsum = Nel - ITemp
            For IE = 1 To LCsum
                J = IE

20:             NLcHlf = J + ITemp
                ' An out-of-order pair is swapped and the index steps back by the gap, so the
                ' moved entry keeps sinking as in insertion sort.
                If Neld(J) > Neld(NLcHlf) Then
                    Izb = SNE(J)
                    SNE(J) = SNE(NLcHlf)
                    SNE(NLcHlf) = Izb
                    Dsum = Neld(J)
                    Neld(J) = Neld(NLcHlf)
                    Neld(NLcHlf) = Dsum
                    J = J - ITemp
                    If J >= 1 Then GoTo 20
                End If
            Next
            GoTo 10
        End If
        C06_1()
    End Sub
    '====================================================================================================
    '      Release memory space-1 for RCMs
    '====================================================================================================
    Public Sub C06_1()
        'Local Sub Variables
        Dim I As Integer, N As Integer, lj As Integer, Izb As Integer, K1 As Integer, DSin As Integer

        ' Same dual semi-bandwidth as C04_1, but over the sorted order SNE(1..Pa(2)) and stored in
        ' Pa(33), so it measures the element order C06 produced.
        Dim ListG1(99999) As Integer, ListG2(99999) As Integer

        'Initial data
        For N = 1 To 99999
            ListG1(N) = 0
            ListG2(N) = 0
        Next

        'Find the 'list of elements'
        For lj = 1 To Pa(2)
            ' Forward pass: each node ends with its last position in the sorted order.
            Izb = SNE(lj)
            For I = 1 To nknot
                If SNK(ElPar(Izb, 3 + I)) > 0 Then ListG1(SNK(ElPar(Izb, 3 + I))) = lj
            Next
        Next

        'Adjust 'pointer: low-left'
        For K1 = Pa(2) To 1 Step -1
            ' Backward pass: each node ends with its first position; positions 2 and 5 give a
            ' spread of 3.
            Izb = SNE(K1)
            For I = 1 To nknot
                If SNK(ElPar(Izb, 3 + I)) > 0 Then ListG2(SNK(ElPar(Izb, 3 + I))) = K1
            Next
        Next

        'Find Dual Semi-bandwidth
        DSin = 0
        For N = 1 To Pa(5)
            If (ListG1(N) - ListG2(N)) > DSin Then DSin = ListG1(N) - ListG2(N)
        Next N
        Pa(33) = DSin
    End Sub
    '====================================================================================================
    '       Change Program Control data
    '====================================================================================================
    Public Sub C07()
        'Local Sub Variables
        Dim [IN] As Integer, I As Integer, IE As Integer, NC0A1 As Integer

        ' Pa(3) will count bar elements, Pa(6) nodes added after the numbered ones, Pa(7)
        ' bar-linked nodes among those, and Pa(4) the final count.
        Pa(3) = 0
        Pa(4) = 0
        Pa(6) = 0
        Pa(7) = 0

        'Reduce the problem size due to suppressed nodes (Cex)
        [IN] = 1

        Do
            ' A node with elements but no SNK number still gets the next positive number if any
            ' attached element is of type 12, 54, 22 or 64.
            If (KnPar([IN], 16) > 0 And SNK([IN]) = 0) Then

                'Do assembly
                NC0A1 = 0
                For I = 1 To KnPar([IN], 16)
                    If (KnPar([IN], 23 - (7 + I)) > 0) Then
                        If (ElPar(KnPar([IN], 23 - (7 + I)), 1) = 12 Or ElPar(KnPar([IN], 23 - (7 + I)), 1) = 54 _
                            Or ElPar(KnPar([IN], 23 - (7 + I)), 1) = 22 Or ElPar(KnPar([IN], 23 - (7 + I)), 1) = 64) Then
                            NC0A1 = 1
                        End If
                    End If
                Next

                If NC0A1 = 1 Then
                    Pa(5) = Pa(5) + 1
                    SNK([IN]) = Pa(5)
                End If
            End If
            [IN] = [IN] + 1
        Loop Until [IN] > MaxElKn

        'Add suppressed nodes at the end of solution vector (DOF = Npoin-Ncon)
        For [IN] = 1 To MaxElKn
            ' Still-unnumbered nodes get negative numbers after Pa(5), e.g. -41 for the first when
            ' Pa(5) = 40; Pa(6) also counts bar-linked nodes met earlier in this loop, so the
            ' magnitude follows their total.
            If (KnPar([IN], 16) > 0 And SNK([IN]) = 0) Then

                'Do condensation
                Pa(6) = Pa(6) + 1
                SNK([IN]) = -(Pa(5) + Pa(6))

            ElseIf (KnPar([IN], 16) > 0 And SNK([IN]) <> 0) Then

                NC0A1 = 0
                For I = 1 To KnPar([IN], 16)
                    ' NC0A1 flags a numbered node attached to a type 92 or 82 element.
                    If KnPar([IN], 23 - (7 + I)) > 0 Then

                        'Prevent condensation of bar (Cex)
                        If ElPar(KnPar([IN], 23 - (7 + I)), 1) = 92 Then NC0A1 = 1
                        If ElPar(KnPar([IN], 23 - (7 + I)), 1) = 82 Then NC0A1 = 1
                    End If
                Next

                'Reduce the problem size-2 due to suppressed nodes (Cex)
                If NC0A1 = 1 Then
                    ' With Pa(62) = 1 the node's number is made negative and SKf cleared; with
                    ' Pa(62) above 1 the number stays and SKf is set to -1. Either way it adds to
                    ' Pa(6) and Pa(7).
                    If Pa(62) = 1 Then SNK([IN]) = -(Math.Abs(SNK([IN])))
                    If Pa(62) > 1 Then SKf([IN]) = -1
                    If Pa(62) = 1 Then SKf([IN]) = 0
                    Pa(6) = Pa(6) + 1
                    Pa(7) = Pa(7) + 1
                End If
            End If
        Next

        'List active bar elements (Cex)
        For IE = 1 To MaxElKn
            ' Types 92 and 82 are appended to SNE after the Pa(2) entries, so SNE(Pa(2)+1 ..)
            ' lists the bar elements.
            If (ElPar(IE, 1) = 92 Or ElPar(IE, 1) = 82) Then
                Pa(3) = Pa(3) + 1
                SNE(Pa(2) + Pa(3)) = IE
            End If
        Next

        ' Pa(7) is taken back out because bar-linked nodes were counted in Pa(6) without a new
        ' number. Example: Pa(5) = 40, three unnumbered and two bar-linked nodes give Pa(6) = 5,
        ' Pa(7) = 2, Pa(4) = 43.
        Pa(4) = Pa(5) + Pa(6) - Pa(7)

    End Sub
    '====================================================================================================
    '      Generate the ELNODs adjacency structure
    '====================================================================================================
    Public Sub C08()
        Dim I As Integer, J As Integer, Izb As Integer, Izb1 As Integer, [IN] As Integer

        ' Walking the sorted elements backward, a node's entry is negated in the last element that
        ' uses it, and its SNK negated so earlier elements leave it unflagged; nodes with zero or
        ' negative SNK are not flagged.
        For I = Pa(2) To 1 Step -1

            Izb = SNE(I)
            For J = 1 To 20
                [IN] = ElPar(Izb, 3 + J)
                If ([IN] > 0 And SNK([IN]) > 0) Then
                    ElPar(Izb, 3 + J) = -[IN]
                    SNK([IN]) = -SNK([IN])
                End If
            Next

        Next

        'Define maximum element capacity for any beginning of the parallel loop
        Pa(21) = 0
        Izb1 = 0
        For I = 1 To Pa(2)

            Izb = SNE(I)
            For J = 1 To 20
                [IN] = ElPar(Izb, 3 + J)
                ' Forward pass: any node whose SNK is negative when first met, including ones
                ' negated by C07, adds ndofn to the running front Izb1 and its SNK is made
                ' positive again, whether its entry here is flagged or not.
                If ([IN] < 0 And (SNK(Math.Abs([IN])) < 0)) Then

                    Izb1 = Izb1 + ndofn
                    SNK(Math.Abs([IN])) = -SNK(Math.Abs([IN]))
                End If
                If [IN] > 0 Then
                    If SNK([IN]) < 0 Then
                        Izb1 = Izb1 + ndofn
                        SNK([IN]) = -SNK([IN])
                    End If
                End If
            Next

            ' Pa(21) is the largest front, in degrees of freedom, seen right after an element's
            ' new nodes enter.
            If Izb1 > Pa(21) Then
                Pa(21) = Izb1
            End If

            ' Nodes flagged as last used in this element leave the front; with ndofn = 2, a first
            ' element with 4 nodes adds 8, and if two of them are not used again the front drops
            ' to 4. The flags stay negative in ElPar afterwards.
            For J = 1 To 20
                [IN] = ElPar(Izb, 3 + J)
                If [IN] < 0 Then
                    Izb1 = Izb1 - ndofn
                End If
            Next
        Next

    End Sub
    '====================================================================================================
    '      Define the input data tracing section for elements
    '====================================================================================================
    Public Sub C09()

        ' Pa(81) selects the problem class in blocks of ten, and each block sets the ELis flags
        ' for the types C01 accepts: 22 and 64 for 0 to 9, 12 and 54 for 10 to 39. Flags are only
        ' ever set here, never cleared.
        If ((Pa(81) >= 0) And (Pa(81) <= 9)) Then
            ELis(22) = 1
            ELis(64) = 1
            ' Bar type 92 is enabled only when Pa(76) is at most 2 and Pa(62) below 5, the same
            ' test used for type 82 below.
            If (Pa(76) <= 2 And Pa(62) < 5) Then
                ELis(92) = 1
            End If
        End If
        If (Pa(81) >= 10 And Pa(81) <= 19) Then

            'Bar elements-plane structures
            ELis(12) = 1
            ELis(54) = 1
            ' The three blocks from 10 to 39 set identical flags.
            If (Pa(76) <= 2 And Pa(62) < 5) Then
                ELis(82) = 1
            End If
        End If
        If (Pa(81) >= 20 And Pa(81) <= 29) Then

            'Plate elements
            ELis(12) = 1
            ELis(54) = 1
            If (Pa(76) <= 2 And Pa(62) < 5) Then
                ELis(82) = 1
            End If
        End If
        If (Pa(81) >= 30 And Pa(81) <= 39) Then

            'Axisymmetric elements
            ELis(12) = 1
            ELis(54) = 1
            If (Pa(76) <= 2 And Pa(62) < 5) Then
                ELis(82) = 1
            End If
        End If

    End Sub

End Module
