' Three finite-element routines sit in this part of Block_D, all working through module-level
' arrays such as Pa, ElPar, KnKLS, Prozess and Status. D023_1 builds, for each node of the element
' block, a strip of coupling rows. It does this by integrating shape-function products over
' quadrilateral elements and multiplying them into Gn. D026 replays the Pa(22) reduction rows
' already held in Dat_Log(2) or H_FE_d, from last to first, and recovers displacements, residual
' forces and spring forces node by node. It stores each result to a file record or to index-mapped
' arrays, chosen by Pa(63) and Pa(62). D03 walks the element list by type code, dispatches fluid
' elements and reports progress through Status and VELTEVIA.ADFEM_Progress.
Imports System
Imports System.IO
Imports MELSADEX
Partial Module Block_D


    ' definieren der Formfunktionen zu den Verschiebungsansätzen
    ' Hex-elemente mit quadratischem Ansatz, indirekte Interpolation
    '
    ' at the moment not optimized, therefore obsolete
    '
    Sub D023_1(ByVal tis As Integer, ByVal ko() As Double, ByVal wi() As Double)
        ' tis               zahl der Integrations stellen
        ' wi() ko()         Integrations stellen und Gewichte()
        ' local
        Dim i, j, k, l, m, n, rlage(), nummer, rfpos As Integer
        Dim i3, h3, v1, nz, zi, ndf1, ndf2, ndf3 As Integer
        Dim etha, ni, a(,), det, fo() As Double, pz() As Double
        Dim GnWM(,) As Double
        Dim pl(24) As Double, rp(,) As Double
        Dim nsum(8) As Double
        Dim len_rp(,) As Double
        'allocations
        ReDim rp(2, 3)
        ReDim a(3, 8)
        ReDim pz(3)
        ReDim fo(3)
        ' len_rp is one ndofn-row strip spanning all Pa(6)*ndofn block columns, rebuilt from zero
        ' for every node of the block.
        ReDim len_rp(ndofn, Pa(6) * ndofn)
        ' rlage maps a global node number to its 1-based position in the block, so node numbers
        ' must stay within 99999; nodes outside the block keep position 0.
        ReDim rlage(99999)

        ' FPN
        m = Pa(6) ' number of nodes per elementblock

        'reduced FPN
        l = Pa(6) * ndofn

        For j = 1 To m
            ' Non-positive SNN entries are skipped and remain unmapped.
            If (SNN(j) > 0) Then rlage(SNN(j)) = j
        Next

        ' element integration 

        For i = 1 To m
            nummer = SNN(i)
            ' rfpos is this node's row offset; e.g. with ndofn = 3 the third node gets rfpos = 6
            ' and fills rows 7..9 of H_KR_d.
            rfpos = (i - 1) * ndofn
            '
            For j = 1 To ndofn
                For k = 1 To l
                    len_rp(j, k) = 0.0#
                Next
            Next
            ' Elemente over AG
            For n = 1 To KnPar(nummer, 16)
                ' -7 + -n + 23 equals 16 - n, so the attached elements are read backward from
                ' column 15, with column 16 holding their count.
                k = KnPar(nummer, -7 + -n + 23)
                'Quadrilateral element
                'quadrilateral
                If (ElPar(k, 1) = 92) Then
                    '
                    'get actual coordinates x(3,8)
                    Dim tel As Integer

                    ' tel records which of the eight element nodes is the current node, for the
                    ' a(1, tel) factor in the quadrature.
                    tel = 0
                    ' Corner nodes 1..4 come from ElPar columns 4..7 and midside nodes 5..8 from
                    ' columns 12..15; pl packs x, y, z three per node, so node j occupies
                    ' pl(3j-2..3j).
                    For j = 1 To 4
                        '
                        pl(1 + 3 * (j - 1)) = KnKLS(1, Math.Abs(ElPar(k, 3 + j)), 1)
                        pl(2 + 3 * (j - 1)) = KnKLS(1, Math.Abs(ElPar(k, 3 + j)), 2)
                        pl(3 + 3 * (j - 1)) = KnKLS(1, Math.Abs(ElPar(k, 3 + j)), 3)
                        If (Math.Abs(ElPar(k, 3 + j)) = nummer) Then tel = j
                    Next

                    '
                    For j = 5 To 8
                        '
                        pl(1 + 3 * (j - 1)) = KnKLS(1, Math.Abs(ElPar(k, 7 + j)), 1)
                        pl(2 + 3 * (j - 1)) = KnKLS(1, Math.Abs(ElPar(k, 7 + j)), 2)
                        pl(3 + 3 * (j - 1)) = KnKLS(1, Math.Abs(ElPar(k, 7 + j)), 3)
                        If (Math.Abs(ElPar(k, 7 + j)) = nummer) Then tel = j
                    Next

                    '
                    For j = 1 To 8
                        ' nsum is cleared per element so one element's integrals do not carry into
                        ' the next.
                        nsum(j) = 0.0#
                    Next
                    '
                    For i3 = 1 To tis
                        etha = ko(i3)
                        For h3 = 1 To tis
                            ni = ko(h3)
                            ' get shape function and derivative values
                            D022_3(a, etha, ni)
                            ' calculate jacobian and derivative values
                            D022_5(etha, ni, rp, pl, det, pz, fo)
                            '
                            For v1 = 1 To 8
                                ' Tensor-product quadrature over tis by tis points: each point
                                ' adds shape value v1 times the current node's shape value, times
                                ' both weights and the Jacobian determinant, approximating the
                                ' integral of N_v1·N_tel; D022_3 fills a before D022_5 is called
                                ' at the same point.
                                nsum(v1) = nsum(v1) + a(1, v1) * a(1, tel) * wi(i3) * wi(h3) * det
                            Next
                        Next
                    Next


                    ' v1 switches to 4 from j = 5, so ElPar(k, 3 + v1 + j) follows the same column
                    ' mapping as the coordinate loops.
                    v1 = 0
                    '
                    For j = 1 To 8
                        If (j > 4) Then v1 = 4
                        ' Boundary element node
                        nz = (rlage(Math.Abs(ElPar(k, 3 + v1 + j))) - 1) * ndofn
                        For i3 = 1 To m
                            zi = (i3 - 1) * ndofn
                            For ndf1 = 1 To ndofn
                                For ndf2 = 1 To ndofn
                                    ' Only matching ndf1 and ndf2 contribute, so strip row ndf1
                                    ' gains nsum(j) times Gn row nz + ndf1 across every block
                                    ' column.
                                    If (ndf1 = ndf2) Then
                                        For ndf3 = 1 To ndofn
                                            len_rp(ndf1, zi + ndf3) = len_rp(ndf1, zi + ndf3) + nsum(j) * Gn(nz + ndf2, zi + ndf3)
                                        Next
                                    End If
                                Next
                            Next
                        Next
                        '
                    Next
                    '
                End If
                '
            Next

            ' Speicherung der FE-Steifigkeit H_KR   
            If Pa(63) = 1 Then
                For ndf1 = 1 To ndofn
                Next
            End If

            ' Speicherung der FE-Steifigkeit H_KR
            If Pa(63) = 2 Then
                For ndf1 = 1 To ndofn
                    For ndf3 = 1 To l
                        ' With Pa(63) = 2 the strip lands in rows rfpos+1..rfpos+ndofn of H_KR_d;
                        ' other Pa(63) values store nothing here.
                        H_KR_d(rfpos + ndf1, ndf3) = len_rp(ndf1, ndf3)
                    Next
                Next
            End If

        Next i


    End Sub


    ''' <summary>
    ''' Replays the stored reduction rows from last to first, solving each inner degree of freedom
    ''' from values already in d, and gathers per-node displacement, residual-force and spring-force
    ''' vectors.
    ''' </summary>
    Sub D026() ' Rucksubstitution 
        '
        ' arguments
        ' Pa() 

        ' local
        Dim MBw, i2, q, i, j, k, l, knr, kwert, mkzi, kanz, kpos, ende As Integer
        Dim ndof, sp, ind, ngzl, ngzs, neqn, nip, nil, ndfa, j4 As Integer
        Dim KG, jAI, pa2, zv, iz, irandn, ang, ienk As Integer
        Dim Kid, kd, kstart, istriang, nitpos As Integer
        Dim l3, j1, ig As Integer

        Dim ri() As Double
        Dim d() As Double
        Dim kf() As Double
        Dim kb() As Double
        Dim sf() As Double
        Dim bet() As Double
        Dim db() As Double

        Dim fg, fpos, irbn As Double

        Dim fPart As FileStream
        Dim BPart As BinaryWriter ' BinaryWriter
        Dim BPartR As BinaryReader ' BinaryReader


        ' starten eines Prozesses
        Prozess(2) = 6

        '   Initialisierung
        zv = 0
        '
        ' Speichern des Reduzieren labels 
        i = 0
        '
        ang = 0


        ' Present analyses status
        Status(7) = 0
        ienk = 0

        ' Anlegen Speicher 
        ReDim ri(Pa(21))
        ' d holds the solved value of each of the Pa(21) short-labelled degrees of freedom;
        ' starting at zero keeps unsolved entries out of the substitution sums.
        ReDim d(Pa(21))
        ReDim sf(2 * ndofn)
        ReDim kf(ndofn)
        ReDim kb(ndofn)
        ' bet, kb and kf each collect one node's ndofn values as its rows pass and are written out
        ' when ndof reaches 1.
        ReDim bet(ndofn)
        ReDim db(ndofn)

        ' Initialisierung
        '
        For i = 1 To Pa(21)
            d(i) = 0.0#
        Next
        '
        For l3 = 1 To ndofn
            kb(l3) = 0.0#
            bet(l3) = 0.0#
        Next

        ADFEM_txt_statusbox = ADFEM_txt_statusbox + "3.2- Rücksubstitution der FE-Steifigkeitsanteile" + vbNewLine

        ' Running rows opposite to their storage order means every unknown a row refers to has
        ' been solved before that row is used.
        For j = Pa(22) To 1 Step -1
            ang = ang + 1

            ' prozentualen Fortschritt berechnen
            Dim iter As Double
            ' Progress climbs from 1/Pa(22) to 100 percent; e.g. Pa(22) = 200 gives 0.5 at j = 200
            ' and 100 at j = 1.
            iter = (((Pa(22) - j) + 1) / Pa(22)) * 100

            Status(7) = iter
            VELTEVIA.ADFEM_Progress = Status(7)
            '
            ' ri initialisieren

            For i = 1 To Pa(21)
                ri(i) = 0.0#
            Next

            kstart = merknf(j)

            ' Laden des Knotens
            If (Pa(63) = 1 Or Pa(63) = 3) Then

                fPart = New FileStream(Dat_Log(2), FileMode.OpenOrCreate, FileAccess.ReadWrite)
                BPartR = New BinaryReader(fPart)
                ' A record is Pa(21) row doubles, one double right-hand side and two Int32 labels
                ' at offset (j - 1) * Dat_Log_Len(2); the file is reopened and closed for every
                ' row.
                fPart.Position = (j - 1) * Dat_Log_Len(2)

                For j1 = 1 To Pa(21)
                    ri(j1) = BPartR.ReadDouble
                Next

                fg = BPartR.ReadDouble
                kid = BPartR.ReadInt32
                kd = BPartR.ReadInt32
                fPart.Close()
                BPartR.Close()

            End If

            If (Pa(63) = 2) Then
                For j1 = 1 To Pa(21)
                    ' With Pa(63) = 2 the row, its right-hand side in column Pa(21) + 1 and both
                    ' labels come from H_FE_d and H_FE_i instead.
                    ri(j1) = H_FE_d(j, j1)
                Next

                fg = H_FE_d(j, Pa(21) + 1)
                kid = H_FE_i(j, 1)
                kd = H_FE_i(j, 2)


            End If


            ' Anzahl der Knoten
            KG = CInt(Int(((kd - 1) / ndofn) + 1))

            ' Anzahl der ungebundenen Freiheitsgraden
            ndof = kd - (ndofn * KG) + ndofn
            '
            If (ndof = ndofn) Then sp = 0
            '
            If (ndof = ndofn) Then
                ' KG = Int((kd - 1)/ndofn) + 1 is the node and ndof its local degree of freedom;
                ' e.g. ndofn = 3, kd = 8 gives KG = 3, ndof = 2. Since rows run backward, ndof =
                ' ndofn is a node's first row, so db and sp set here hold for its remaining rows.
                For ig = 1 To ndofn
                    db(ig) = 0.0#
                    ' Pa(62) = 1 takes prescribed values from KnKLS(3, ...), larger Pa(62) from
                    ' H_VV_d_new through H_VV_j_new; a value counts only when KnInf flags it and
                    ' its size exceeds 1e-6.
                    If ((Pa(62) = 1) AndAlso (ADFEM_Func.KnInf(KG, ig, 2) And (Math.Abs(KnKLS(3, KG, ig))) > 0.000001)) Then
                        sp = 1
                        db(ig) = KnKLS(3, KG, ig)
                    End If
                    If ((Pa(62) > 1) AndAlso ADFEM_Func.KnInf(KG, ig, 2) AndAlso (Math.Abs(H_VV_d_new(H_VV_j_new(KG), ig))) > 0.000001) Then
                        sp = 1
                        db(ig) = H_VV_d_new(H_VV_j_new(KG), ig)
                    End If
                Next
            End If

            '
            fpos = ri(kid)
            ' fpos keeps the diagonal coefficient before ri(kid) may be zeroed; irbn decides
            ' whether the row is solved (nonzero) or kept as a residual force (zero).
            irbn = irbtot(kd)

            '
            ' Initialisierung
            istriang = 0
            '
            If (sp = 0) Then
                If (irbn = 0) Then
                    ' With d(kid) at zero its own term drops out, so the sum leaves the force
                    ' remaining on that degree of freedom.
                    d(kid) = 0.0#

                Else
                    ' Zeroing ri(kid) keeps the unknown's own stale d(kid) out of the sum, while
                    ' fpos still holds the divisor.
                    ri(kid) = 0.0#
                    kb(ndof) = 0.0#
                End If
            End If

            '
            '
            ' Ausmittigkeiten und bekannte Formulierien
            '      g(ndof)     System equations ahead
            '      fpn(ndof)   Sought Displacement values
            '      fg          temporary store of right hand side value Bj
            '      irbn        Short label outer node
            '      fpos        short label inner node KI
            '         kd          Long label outer node
            '      icel        Short label outer node
            '      kid         short label inner node
            '      kz          number of outer node
            '
            If (sp = 1) Then
                If (Math.Abs(db(ndof)) > 0.000001) Then
                    If (Pa(15) = 1) Then
                        ' The prescribed value is imposed only when Pa(15) = 1; either way
                        ' istriang routes the row to the residual branch instead of solving it.
                        d(kid) = db(ndof)
                        '
                    Else
                        d(kid) = 0.0#
                    End If
                    '
                    istriang = 1
                    '
                ElseIf (Math.Abs(db(ndof)) <= 0.000001) Then
                    If (irbn = 0) Then
                        d(kid) = 0.0#

                    Else
                        ri(kid) = 0.0#
                        kb(ndof) = 0.0#
                    End If
                End If
                '
                If (istriang = 1 And irbn = 0) Then
                    Stop
                End If
                '
            End If

            ' Enthebungsvariablen
            '
            ' Enthebungsvariablen
            '
            For i = 1 To Pa(21)
                ' fg becomes the right-hand side minus all known contributions; e.g. fg = 10, ri =
                ' (2, 4), d = (1, 0) leaves 8, and a solved row then sets d(kid) = 8 / fpos.
                fg = fg - (ri(i) * d(i))
            Next
            '
            If (irbn <> 0 And istriang = 0) Then
                ' ungebundener Freiheitsgrad der inneren Knoten
                d(kid) = fg / fpos
            Else
                ' An unsolved row stores the negated remainder as this degree of freedom's
                ' residual force, and zv marks that the node has one to write.
                kb(ndof) = -fg
                zv = 1
            End If

            '
            ' Kontrolarra
            bet(ndof) = d(kid)


            ' Veranderlichen des Systemmatrize

            If (ndof = 1) Then
                ' ndof = 1 is a node's last row, so bet is complete; ienk selects the file record,
                ' while the running count Pa(65) numbers the stored vectors.
                ienk = Math.Abs(SKn(KG))
                ' bei ndof=1 eine neue Systemkn¢ten
                Pa(65) = Pa(65) + 1

                '
                If (Pa(62) = 1) Then
                    If (Pa(63) = 1) Then
                        fPart = New FileStream(Dat_Log(9), FileMode.OpenOrCreate, FileAccess.ReadWrite)
                        BPart = New BinaryWriter(fPart)

                        fPart.Position = (ienk - 1) * Dat_Log_Len(9)
                        ' The record is the count followed by ndofn doubles at offset (ienk - 1) *
                        ' Dat_Log_Len(9); only Pa(63) = 1 writes the file, while 2 or 3 fill the
                        ' H_KV arrays.
                        BPart.Write(Pa(65))

                        For k = 1 To ndofn
                            BPart.Write(bet(k))
                        Next

                        fPart.Close()
                        BPart.Close()
                    End If

                    If (Pa(63) = 2 Or Pa(63) = 3) Then
                        ' H_KV_i maps count to node and H_KV_j node to count, so each can be
                        ' looked up from the other.
                        H_KV_i(Pa(65)) = KG
                        H_KV_j(KG) = Pa(65)
                        For k = 1 To ndofn
                            H_KV_d(Pa(65), k) = bet(k)

                        Next
                    End If

                End If
                '--------------------------------------------------------

                If (Pa(62) > 1) Then
                    H_KV_i_new(Pa(65)) = KG
                    H_KV_j_new(KG) = Pa(65)
                    For k = 1 To ndofn
                        ' For Pa(62) > 1 values are added onto what H_KV_d_new already holds
                        ' rather than replacing it.
                        H_KV_d_new(Pa(65), k) = H_KV_d_new(Pa(65), k) + bet(k)

                    Next
                End If
                '--------------------------------------------------------


            End If
            ' alternative end
            '--------------------------------------------------------
            If (ndof = 1 And zv = 1) Then
                ' Pa(66) counts nodes with at least one residual force; kb is stored with the same
                ' file-or-array choice, and zv is cleared for the next node.
                Pa(66) = Pa(66) + 1

                If (Pa(62) = 1) Then
                    ienk = Math.Abs(SKn(KG))
                    If (Pa(63) = 1) Then

                        fPart = New FileStream(Dat_Log(12), FileMode.OpenOrCreate, FileAccess.ReadWrite)
                        BPart = New BinaryWriter(fPart)

                        fPart.Position = (ienk - 1) * Dat_Log_Len(12)
                        BPart.Write(Pa(66))

                        For k = 1 To ndofn
                            BPart.Write(kb(k))
                        Next

                        fPart.Close()
                        BPart.Close()
                    End If
                    If (Pa(63) = 2 Or Pa(63) = 3) Then
                        H_SK_i(Pa(66)) = KG
                        H_SK_j(KG) = Pa(66)
                        For k = 1 To ndofn
                            H_SK_d(Pa(66), k) = kb(k)

                        Next
                    End If

                End If
                '--------------------------------------------------------

                If (Pa(62) > 1) Then
                    H_SK_i_new(Pa(66)) = KG
                    H_SK_j_new(KG) = Pa(66)
                    For k = 1 To ndofn
                        H_SK_d_new(Pa(66), k) = H_SK_d_new(Pa(66), k) + kb(k)

                    Next
                End If
                '--------------------------------------------------------
                zv = 0

            End If
            '

            ' alternative start
            '--------------------------------------------------------

            If (SKf(KG) <> 0) Then
                ' Reaktions krafte

                If (Pa(62) = 1) Then
                    ' The spring force is a per-degree-of-freedom factor times the solved value,
                    ' from KnKLS(6, ...) when Pa(62) = 1; e.g. factor 1000 and d(kid) = 0.002 give
                    ' 2.
                    kf(ndof) = KnKLS(6, KG, ndof) * d(kid)
                End If
                '--------------------------------------------------------
                If (Pa(62) > 1) Then
                    ' Identifizieren der letzte Spur der Kn¢te
                    iz = H_SF_j_new(KG)

                    ' Lesen der relevante Spur der Kn¢te
                    For k = 1 To 2 * ndofn
                        ' For Pa(62) > 1 the factor is the second half of node KG's 2*ndofn row iz
                        ' in H_SF_d_new, and the same row receives the forces below.
                        sf(k) = H_SF_d_new(iz, k)
                    Next
                    kf(ndof) = sf(ndofn + ndof) * d(kid)
                End If
                '--------------------------------------------------------

                If (ndof = 1) Then
                    ' bei ndof=1 ne neue Systemkn¢ten
                    Pa(67) = Pa(67) + 1

                    If (Pa(62) = 1) Then
                        ienk = Math.Abs(SKn(KG))
                        If (Pa(63) = 1) Then

                            fPart = New FileStream(Dat_Log(13), FileMode.OpenOrCreate, FileAccess.ReadWrite)
                            BPart = New BinaryWriter(fPart)
                            fPart.Position = (ienk - 1) * Dat_Log_Len(13)
                            BPart.Write(Pa(67))
                            For k = 1 To ndofn
                                BPart.Write(kf(k))
                            Next

                            fPart.Close()
                            BPart.Close()
                        End If
                        '
                        If (Pa(63) = 2 Or Pa(63) = 3) Then
                            H_SF_i(Pa(67)) = KG
                            H_SF_j(KG) = Pa(67)
                            For k = 1 To ndofn
                                H_SF_d(Pa(67), k) = kf(k)

                            Next
                        End If

                    End If
                    '--------------------------------------------------------
                    If (Pa(62) > 1) Then
                        H_SF_j_new(KG) = iz
                        H_SF_i_new(iz) = KG
                        If (SKf(KG) > 0) Then
                            For k = 1 To ndofn
                                ' Only positive SKf accumulates into the first ndofn columns;
                                ' negative SKf still computes kf but adds nothing here.
                                H_SF_d_new(iz, k) = H_SF_d_new(iz, k) + kf(k)

                            Next
                        End If
                    End If
                    '--------------------------------------------------------

                    ' Loschen der Kraftkn¢ten
                    For k = 1 To ndof
                        kf(k) = 0.0#
                    Next

                End If

            End If


        Next


        ' With the row count reset, a later call replays nothing until new rows are stored.
        Pa(22) = 0
        If (Pa(62) = 1 And Pa(63) = 2) Then


        End If

        ' The negative code marks the end of the step that was opened with 6.
        Prozess(2) = -6


        '

    End Sub

    ''' <summary>
    ''' Loops over Pa(1) elements in SNE order: with Pa(5) &gt; 0, types 22 and 64 go to D031 and
    ''' D032, and with Pa(6) &gt; 0 a second pass updates progress and stops execution on its type
    ''' codes.
    ''' </summary>
    Sub D03()


        Dim j As Integer


        Dim ee As Integer
        Dim h As Double
        Dim ne As Integer


        ' Berechnung komprimierbarer Fl steifigkeit

        Prozess(1) = 3
        ' FPN
        ' Statementkontrol Erlaubt DVGR veranderlichen

        ne = Pa(62) ' Obsolete

        ' Schleifen  Elemente 
        'Status branch 8 fluid element
        Prozess(2) = 1


        Status(8) = 0

        If (Pa(5) > 0) Then
            For j = 1 To Pa(1)
                ' Fluid progress is j/Pa(1) as a percentage; e.g. 25 of 100 elements gives 25.
                h = (j / Pa(1)) * 100
                Status(8) = h
                VELTEVIA.ADFEM_Progress = Status(8)
                ee = SNE(j)
                ' Column 1 of ElPar holds the type code, compared by absolute value so its sign
                ' does not change dispatch.
                If (Math.Abs(ElPar(ee, 1)) = 22) Then D031(ee)
                If (Math.Abs(ElPar(ee, 1)) = 64) Then D032(ee)
                If (Math.Abs(ElPar(ee, 1)) = 12) Then
                    Stop
                End If
                If (Math.Abs(ElPar(ee, 1)) = 54) Then
                    Stop
                End If
            Next
        End If


        'Status branch 9 structural element
        Prozess(2) = 2

        Status(9) = 0


#Region "solid structural elements"

        If (Pa(6) > 0) Then
            If (Pa(62) > 1) Then
                Stop
            End If
            For j = 1 To Pa(1)
                ' Structural progress is offset by Pa(7); e.g. Pa(1) = 50 and Pa(7) = 50 give 51
                ' at j = 1 and 100 at j = 50.
                h = ((j + Pa(7)) / (Pa(1) + Pa(7))) * 100
                Status(9) = h
                VELTEVIA.ADFEM_Progress = Status(9)
                ee = SNE(j)
                If (Math.Abs(ElPar(ee, 1)) = 92) Then
                    Stop
                End If
                If (Math.Abs(ElPar(ee, 1)) = 82) Then
                    Stop
                End If
            Next
        End If

#End Region ' "solid structural elements"


        ' Negative codes mark that the structural pass and step 3 as a whole have ended.
        Prozess(2) = -2
        Prozess(1) = -3

    End Sub

End Module
