' Grows a chain of element numbers kept in column 0 of the diagram form's grid. It starts from the
' elements in rows 0 and 1 and repeatedly finds an element whose node at position 1 sits exactly
' on a chosen node of the current chain end. Row 0 column 1 (VNR, 0 to 5) and the DEbene combo
' pick which node positions are paired and which coordinate axis shows that the walk has reached
' the row-1 element; the AW1 combo only gates the work to its first two entries. Node numbers come
' from ElPar(element, 3 + position) and coordinates from KnKLS(1, node, axis), both declared
' outside this Sub, as are Pa and ANA_Ber_Methode, which bound the search. Each branch first swaps
' rows 0 and 1 so the start element is the lower one on the chosen axis. It then loops through a
' label and GoTo, inserting each found element just above the last grid row, until the axis
' coordinates match or a scan finds nothing.
Option Strict Off
Option Explicit On
Imports System.Math
Imports AD_0
Imports MELSADEX
Partial Module SELVALIO_3D_Visualisierung
    ''' <summary>
    ''' The grid is both input and output: rows 0 and 1 must already exist with element numbers in
    ''' column 0, because Rows(1) on a shorter grid throws, and the added chain members end up in
    ''' the rows between them.
    ''' </summary>
    Sub SELVALIO_3D_Diagramm_T3_Elemente_ergaenzen(ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)
        Dim Vr(3) As Double
        ' ElNr is the current chain end, GNR the target element, KP1 and KP2 hold three
        ' coordinates at indices 1 to 3, P1 is a local node position, t keeps a walk alive, KSys
        ' marks a successful scan and ANz mirrors the grid row count.
        Dim ElNr, t, KSys, KNr, DEbene, ANr, GNR, VNR, P1, ENr, Ko, ANz, ANZ_EL As Integer
        Dim KP1(3), KP2(3) As Double
        ' SelectedIndex is -1 with nothing selected, which gives DEbene 0 and matches no branch,
        ' so only the combo state changes in that case.
        DEbene = F_ANA_3D_Diagramm.ANA2_Combo_DEbene.SelectedIndex + 1
        ' KNr is only tested for 1 or 2; any other entry of AW1 skips every branch below.
        KNr = F_ANA_3D_Diagramm.ANA2_Combo_AW1.SelectedIndex + 1
        ' AW1 and DEbene are locked once the chain has been built for the current selection, while
        ' the component combo is opened for the next step.
        F_ANA_3D_Diagramm.ANA2_Combo_AW1.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Enabled = False
        ' With Option Strict Off the Object cell value converts implicitly to Integer; a VNR
        ' outside 0 to 5 matches no branch and leaves the grid untouched.
        VNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(1).Value
        F_ANA_3D_Diagramm.ANA2_Combo_Kompo.Enabled = True
        ' ANZ_EL is the upper bound of every element scan; if ANA_Ber_Methode is neither 1 nor 2
        ' it stays 0, each scan runs zero times and no element is ever added.
        If ANA_Ber_Methode = 2 Then ANZ_EL = Pa(1)
        If ANA_Ber_Methode = 1 Then ANZ_EL = ElPar(0, 0)
        ' ANz starts at the current row count and grows by one per inserted element, so ANz - 1
        ' always addresses the last row.
        ANz = F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount
        ' ElNr is the element the walk starts from and moves on; GNR, read next, is the element
        ' the walk must reach.
        ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
        GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value

        ' VNR 0 pairs node position 4 with 1 on axis 1, or position 2 with 1 on axis 2, and
        ' accepts a candidate on the node-1 coincidence alone.
        If VNR = 0 Then
            ' For DEbene 1, axis 1 decides both the ordering swap and the end of the walk.
            If DEbene = 1 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 1
                ' KP1 receives the three coordinates of the node at position 1 of the start
                ' element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 4
                ' KP2 receives the node at position 4 of the target element, to compare with KP1
                ' on axis 1.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element that is lower on axis 1 first, e.g. KP1(1) = 5 and KP2(1) = 2
                ' swaps rows 0 and 1; equal values keep the order.
                If KP1(1) > KP2(1) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ' ElNr and GNR are re-read from the grid so the walk below uses the swapped
                    ' order.
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' t = 1 lets the block after label Rep8 run; the GoTo below returns here after
                ' each scan.
                t = 1
Rep8:
                If t = 1 Then

                    P1 = 4
                    ' KP1 becomes the node at position 4 of the current chain end, recomputed each
                    ' pass because ElNr changes after every insertion.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 1
                    ' KP2 becomes the node at position 1 of the target, so the walk stops once the
                    ' chain end's node 4 shares axis 1 with it.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-1 values end the walk without a scan; otherwise the scan looks
                    ' for the next element.
                    If KP1(1) <> KP2(1) Then
                        ' KSys is cleared before each scan so a previous pass's success cannot
                        ' carry over.
                        KSys = 0
                        ' Elements are scanned from 1 upward and the first hit wins, so among
                        ' several matching elements the lowest number is chained.
                        For ANr = 1 To ANZ_EL
                            ' Only elements whose ElPar column 1 holds 22 are candidates; all
                            ' others are passed over.
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    ' KP2 is reused for the candidate's node at position 1,
                                    ' overwriting the target's coordinates, which the next pass
                                    ' reads again.
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Exact Double equality on all three coordinates: a candidate node
                                ' that differs by any rounding amount is not taken.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden

                                    ANz = ANz + 1
                                    ' Example: rows [5, 9] with ANz 2 and ANr 7 give ANz 3, the 9
                                    ' moves to row 2 and 7 goes into row 1, so [5, 7, 9]; a next
                                    ' hit 12 gives [5, 7, 12, 9], keeping the target last.
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                    ' The new element becomes the chain end, so the next pass
                                    ' starts from its node 4.
                                    ElNr = ANr
                                    KSys = 1
                                    Exit For
                                Else
                                    ' Clears t only when the last element is a non-matching
                                    ' candidate; the check after the loop also covers a last
                                    ' element that is not a candidate.
                                    If ANr = ANZ_EL And KSys = 0 Then

                                        t = 0
                                    End If
                                End If
                            End If
                        Next ANr
                        ' A scan without a hit clears t, so the GoTo lands on a false If and the
                        ' walk ends with the chain as it stands.
                        If KSys = 0 Then t = 0
                        ' With t still 1 this repeats the pass from the new chain end.
                        GoTo Rep8
                    End If
                End If
            End If
            ' DEbene 2 under VNR 0 follows axis 2, pairing node position 2 of the chain end with
            ' position 1 of the target.
            If DEbene = 2 AndAlso (KNr = 1 Or KNr = 2) Then

                P1 = 1
                ' KP1 is the node at position 1 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 2
                ' KP2 is the node at position 2 of the target, compared with KP1 on axis 2.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 2 into row 0 and re-reads both numbers from the
                ' grid.
                If KP1(2) > KP2(2) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep18: each pass compares node 2 of the chain end with node 1 of the
                ' target.
                t = 1
Rep18:
                If t = 1 Then

                    P1 = 2
                    ' KP1 is the node at position 2 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 1
                    ' KP2 is the node at position 1 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-2 values mean the chain end meets the target and the walk stops.
                    If KP1(2) <> KP2(2) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            ' Candidates are the elements with 22 in ElPar column 1, scanned from
                            ' 1 to ANZ_EL.
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' A candidate whose node 1 sits exactly on node 2 of the chain end
                                ' is taken with no further test.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden

                                    ANz = ANz + 1
                                    ' Grows the grid by one row, moves the last entry down and
                                    ' puts the found element in the freed row, so the target stays
                                    ' last.
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                    ' Continues the walk from the found element.
                                    ElNr = ANr
                                    KSys = 1
                                    Exit For
                                Else
                                    If ANr = ANZ_EL And KSys = 0 Then

                                        t = 0
                                    End If
                                End If
                            End If
                        Next ANr
                        ' No hit clears t so the next GoTo ends the walk.
                        If KSys = 0 Then t = 0
                        GoTo Rep18
                    End If
                End If
            End If
        End If

        ' VNR 1 pairs position 2 with 1 on axis 2, or position 5 with 1 on axis 3. A candidate
        ' also needs the node at that position to share axis 1 with its own node 1.
        If VNR = 1 Then
            ' For DEbene 1, axis 2 orders the two start elements and ends the walk.
            If DEbene = 1 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 1
                ' KP1 is the node at position 1 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 2
                ' KP2 is the node at position 2 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 2 into row 0 and re-reads ElNr and GNR.
                If KP1(2) > KP2(2) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep28: each pass compares node 2 of the chain end with node 1 of the
                ' target on axis 2.
                t = 1
Rep28:
                If t = 1 Then

                    P1 = 2
                    ' KP1 is the node at position 2 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 1
                    ' KP2 is the node at position 1 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' The walk stops once both nodes share axis 2.
                    If KP1(2) <> KP2(2) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Node 1 of the candidate must match node 2 of the chain end
                                ' exactly in all three coordinates.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 2
                                    ' KP2(1) now equals the candidate's node-1 axis-1 value, so
                                    ' this asks that the candidate's node 2 also lie at that
                                    ' axis-1 value. A candidate that fails is skipped and the scan
                                    ' goes on.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 1) = KP2(1) Then
                                        ' Inserts the candidate just above the last grid row,
                                        ' keeping the target at the end.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' The found element becomes the chain end for the next
                                        ' pass.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                ' With no Else here, this check runs for every candidate,
                                ' including one whose node 1 matched but failed the axis-1 test.
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk ends.
                        If KSys = 0 Then t = 0
                        GoTo Rep28
                    End If
                End If
            End If
            ' DEbene 2 under VNR 1 follows axis 3, pairing node position 5 of the chain end with
            ' position 1 of the target.
            If DEbene = 2 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 1
                ' KP1 is the node at position 1 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 5
                ' KP2 is the node at position 5 of the target, compared on axis 3.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 3 into row 0 and re-reads both numbers.
                If KP1(3) > KP2(3) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep38: each pass compares node 5 of the chain end with node 1 of the
                ' target.
                t = 1
Rep38:
                If t = 1 Then

                    P1 = 5
                    ' KP1 is the node at position 5 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 1
                    ' KP2 is the node at position 1 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-3 values end the walk.
                    If KP1(3) <> KP2(3) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 must coincide with node 5 of the chain end.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 5
                                    ' The candidate's node 5 must also share axis 1 with its node
                                    ' 1; otherwise the scan continues.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 1) = KP2(1) Then
                                        ' Inserts the candidate before the last row, as in the
                                        ' other branches.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' Moves the chain end to the found element.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t so the GoTo ends the walk.
                        If KSys = 0 Then t = 0
                        GoTo Rep38
                    End If
                End If
            End If
        End If

        ' VNR 2 pairs position 3 of the chain end with 4 of the target on axis 2, or 8 with 4 on
        ' axis 3. The candidate test checks axis 1 of its node at that position.
        If VNR = 2 Then
            ' For DEbene 1 the ordering compares node 4 of the start element with node 3 of the
            ' target on axis 2.
            If DEbene = 1 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 4
                ' KP1 is the node at position 4 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 3
                ' KP2 is the node at position 3 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 2 into row 0 and re-reads both numbers.
                If KP1(2) > KP2(2) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep48: each pass compares node 3 of the chain end with node 4 of the
                ' target.
                t = 1
Rep48:
                If t = 1 Then

                    P1 = 3
                    ' KP1 is the node at position 3 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 4
                    ' KP2 is the node at position 4 of the target, unlike the position-1 target
                    ' node used by VNR 0 and 1.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-2 values end the walk.
                    If KP1(2) <> KP2(2) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 must coincide with node 3 of the chain end.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 3
                                    ' The candidate's node 3 must share axis 1 with its node 1
                                    ' before it is chained.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 1) = KP2(1) Then
                                        ' Inserts the candidate before the last row so the target
                                        ' remains last.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' The found element becomes the chain end.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk stops.
                        If KSys = 0 Then t = 0
                        GoTo Rep48
                    End If
                End If
            End If
            ' DEbene 2 under VNR 2 follows axis 3, pairing node 8 of the chain end with node 4 of
            ' the target.
            If DEbene = 2 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 4
                ' KP1 is the node at position 4 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 8
                ' KP2 is the node at position 8 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 3 into row 0 and re-reads both numbers.
                If KP1(3) > KP2(3) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep58: each pass compares node 8 of the chain end with node 4 of the
                ' target.
                t = 1
Rep58:
                If t = 1 Then

                    P1 = 8
                    ' KP1 is the node at position 8 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 4
                    ' KP2 is the node at position 4 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-3 values end the walk.
                    If KP1(3) <> KP2(3) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 must coincide with node 8 of the chain end.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 8
                                    ' The candidate's node 8 must share axis 1 with its node 1.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 1) = KP2(1) Then
                                        ' Inserts the candidate before the last row.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' Continues from the found element.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk ends.
                        If KSys = 0 Then t = 0
                        GoTo Rep58
                    End If
                End If
            End If
        End If

        ' VNR 3 uses the same node positions as VNR 0 and 1, but its candidate test compares axis
        ' 2 rather than axis 1.
        If VNR = 3 Then
            ' For DEbene 1 axis 1 orders the start elements, pairing node 1 of the start with node
            ' 4 of the target.
            If DEbene = 1 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 1
                ' KP1 is the node at position 1 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 4
                ' KP2 is the node at position 4 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 1 into row 0 and re-reads both numbers.
                If KP1(1) > KP2(1) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep68: each pass compares node 4 of the chain end with node 1 of the
                ' target.
                t = 1
Rep68:
                If t = 1 Then

                    P1 = 4
                    ' KP1 is the node at position 4 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 1
                    ' KP2 is the node at position 1 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-1 values end the walk.
                    If KP1(1) <> KP2(1) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 must coincide with node 4 of the chain end.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 4
                                    ' The candidate's node 4 must share axis 2 with its node 1,
                                    ' since KP2(2) now holds that node-1 value.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 2) = KP2(2) Then
                                        ' Inserts the candidate before the last row.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' The found element becomes the chain end.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk ends.
                        If KSys = 0 Then t = 0
                        GoTo Rep68
                    End If
                End If
            End If
            ' DEbene 2 under VNR 3 follows axis 3, pairing node 5 of the chain end with node 1 of
            ' the target.
            If DEbene = 2 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 1
                ' KP1 is the node at position 1 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 5
                ' KP2 is the node at position 5 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 3 into row 0 and re-reads both numbers.
                If KP1(3) > KP2(3) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep78: each pass compares node 5 of the chain end with node 1 of the
                ' target.
                t = 1
Rep78:
                If t = 1 Then

                    P1 = 5
                    ' KP1 is the node at position 5 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 1
                    ' KP2 is the node at position 1 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-3 values end the walk.
                    If KP1(3) <> KP2(3) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 must coincide with node 5 of the chain end.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 5
                                    ' The candidate's node 5 must share axis 2 with its node 1.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 2) = KP2(2) Then
                                        ' Inserts the candidate before the last row.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' Continues from the found element.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk ends.
                        If KSys = 0 Then t = 0
                        GoTo Rep78
                    End If
                End If
            End If
        End If

        ' VNR 4 pairs position 3 of the chain end with 2 of the target on axis 1, or 6 with 2 on
        ' axis 3. The candidate test compares axis 2.
        If VNR = 4 Then
            ' For DEbene 1 the ordering compares node 2 of the start element with node 3 of the
            ' target on axis 1.
            If DEbene = 1 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 2
                ' KP1 is the node at position 2 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 3
                ' KP2 is the node at position 3 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 1 into row 0 and re-reads both numbers.
                If KP1(1) > KP2(1) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep88: each pass compares node 3 of the chain end with node 2 of the
                ' target.
                t = 1
Rep88:
                If t = 1 Then

                    P1 = 3
                    ' KP1 is the node at position 3 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 2
                    ' KP2 is the node at position 2 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-1 values end the walk.
                    If KP1(1) <> KP2(1) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 must coincide with node 3 of the chain end.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 3
                                    ' The candidate's node 3 must share axis 2 with its node 1.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 2) = KP2(2) Then
                                        ' Inserts the candidate before the last row.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' The found element becomes the chain end.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk ends.
                        If KSys = 0 Then t = 0
                        GoTo Rep88
                    End If
                End If
            End If
            ' DEbene 2 under VNR 4 follows axis 3, pairing node 6 of the chain end with node 2 of
            ' the target.
            If DEbene = 2 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 2
                ' KP1 is the node at position 2 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 6
                ' KP2 is the node at position 6 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 3 into row 0 and re-reads both numbers.
                If KP1(3) > KP2(3) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep98: each pass compares node 6 of the chain end with node 2 of the
                ' target.
                t = 1
Rep98:
                If t = 1 Then

                    P1 = 6
                    ' KP1 is the node at position 6 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 2
                    ' KP2 is the node at position 2 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-3 values end the walk.
                    If KP1(3) <> KP2(3) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 must coincide with node 6 of the chain end.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden
                                    P1 = 6
                                    ' The candidate's node 6 must share axis 2 with its node 1.
                                    If KnKLS(1, ElPar(ANr, 3 + P1), 2) = KP2(2) Then
                                        ' Inserts the candidate before the last row.
                                        ANz = ANz + 1
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                        ' Continues from the found element.
                                        ElNr = ANr
                                        KSys = 1
                                        Exit For
                                    End If
                                End If
                                If ANr = ANZ_EL And KSys = 0 Then

                                    t = 0
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk ends.
                        If KSys = 0 Then t = 0
                        GoTo Rep98
                    End If
                End If
            End If
        End If

        ' VNR 5 pairs position 8 with 5 on axis 1, or 6 with 5 on axis 2. Like VNR 0, it accepts a
        ' candidate on node-1 coincidence alone.
        If VNR = 5 Then
            ' For DEbene 1 the ordering compares node 5 of the start element with node 8 of the
            ' target on axis 1.
            If DEbene = 1 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 5
                ' KP1 is the node at position 5 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 8
                ' KP2 is the node at position 8 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 1 into row 0 and re-reads both numbers.
                If KP1(1) > KP2(1) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep108: each pass compares node 8 of the chain end with node 5 of the
                ' target.
                t = 1
Rep108:
                If t = 1 Then

                    P1 = 8
                    ' KP1 is the node at position 8 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 5
                    ' KP2 is the node at position 5 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-1 values end the walk.
                    If KP1(1) <> KP2(1) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 coinciding with node 8 of the chain end is
                                ' enough here.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden

                                    ANz = ANz + 1
                                    ' Inserts the candidate before the last row.
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                    ' The found element becomes the chain end.
                                    ElNr = ANr
                                    KSys = 1
                                    Exit For
                                Else
                                    If ANr = ANZ_EL And KSys = 0 Then

                                        t = 0
                                    End If
                                End If
                            End If
                        Next ANr
                        ' No hit clears t and the walk ends.
                        If KSys = 0 Then t = 0
                        GoTo Rep108
                    End If
                End If
            End If
            ' DEbene 2 under VNR 5 follows axis 2, pairing node 6 of the chain end with node 5 of
            ' the target.
            If DEbene = 2 AndAlso (KNr = 1 Or KNr = 2) Then
                'Überprüfen, welcher Knoten, welchen zugehörigen Knoten im 2. Element Links bzw unten hast
                P1 = 5
                ' KP1 is the node at position 5 of the start element.
                ENr = ElNr
                For Ko = 1 To 3
                    KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko

                P1 = 6
                ' KP2 is the node at position 6 of the target.
                ENr = GNR
                For Ko = 1 To 3
                    KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                Next Ko
                ' Puts the element lower on axis 2 into row 0 and re-reads both numbers.
                If KP1(2) > KP2(2) Then
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value = GNR
                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value = ElNr
                    ElNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value
                    GNR = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(1).Cells(0).Value
                End If
                ' Loop head Rep118: each pass compares node 6 of the chain end with node 5 of the
                ' target.
                t = 1
Rep118:
                If t = 1 Then

                    P1 = 6
                    ' KP1 is the node at position 6 of the current chain end.
                    ENr = ElNr
                    For Ko = 1 To 3
                        KP1(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko

                    P1 = 5
                    ' KP2 is the node at position 5 of the target.
                    ENr = GNR
                    For Ko = 1 To 3
                        KP2(Ko) = KnKLS(1, ElPar(ENr, 3 + P1), Ko)
                    Next Ko
                    ' Equal axis-2 values end the walk.
                    If KP1(2) <> KP2(2) Then
                        KSys = 0
                        For ANr = 1 To ANZ_EL
                            If ElPar(ANr, 1) = 22 Then
                                P1 = 1
                                For Ko = 1 To 3
                                    KP2(Ko) = KnKLS(1, ElPar(ANr, 3 + P1), Ko)
                                Next Ko
                                ' Candidate node 1 coinciding with node 6 of the chain end is
                                ' enough here.
                                If KP1(1) = KP2(1) And KP1(2) = KP2(2) And KP1(3) = KP2(3) Then
                                    'Befindet sich im selben KS, der obere Knoten ist mit dem unteren Verbunden == Gefunden

                                    ANz = ANz + 1
                                    ' Inserts the candidate before the last row, keeping the
                                    ' target at the end.
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ANz
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 1).Cells(0).Value = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value
                                    F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ANz - 2).Cells(0).Value = ANr

                                    ' Continues from the found element.
                                    ElNr = ANr
                                    KSys = 1
                                    Exit For
                                Else
                                    If ANr = ANZ_EL And KSys = 0 Then

                                        t = 0
                                    End If
                                End If
                            End If
                        Next ANr
                        ' No hit clears t, so the GoTo falls past the If and the Sub finishes.
                        If KSys = 0 Then t = 0
                        GoTo Rep118
                    End If
                End If
            End If
        End If

    End Sub
End Module
