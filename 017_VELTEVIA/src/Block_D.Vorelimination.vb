' Assembles element stiffness matrices and nodal loads into a packed symmetric front and
' eliminates each degree of freedom once its node is flagged as finished, in the manner of a
' frontal solver. D021_par walks the elements in SNE order. For each one it loads the element
' matrix, adds spring stiffness, maps element dofs to front slots and hands the parallel work to
' D021_p1 (loads, support flags), D021_p2 (signed global dof numbers), D021_p3 (scatter into the
' front) and D021_p4 (update of the remaining front). Every eliminated equation is kept as a
' fixed-length record, so a pass with Pa(16) other than -1 reuses the stored coefficients and
' rewrites only the right-hand sides. The shared arrays irbtot, merknf and SNN and the parameter
' vector Pa carry state between these routines.
Imports MELSADEX

Partial Module Block_D

#Region "2.11_Programm: ADFEM_FEM-Kern - 3.1- Vorelimination der FE-Steifigkeitsanteile"
    ''' <summary>
    ''' Pa(16) = -1 selects a full pass that assembles and eliminates stiffness. Any other value
    ''' runs a load-only pass that reads back the coefficient rows saved by an earlier full pass, in
    ''' the same element order.
    ''' </summary>
    Public Sub D021_par()

        'Beschreibung:
        'Dieses Unterprogramm führt die Vorelimination der finiten Steifigkeitsanteile durch.
        'Das Ergebnis ist die vorgespannte Steifigkeitsmatrix KK' und der Lastanteil L' aus FEM

        'Modul: 3_Systemgleichungen
        '      Teil 3.1 : (040) Vorelimination der FE-Steifigkeitsanteile 

        'Definieren der lokalen Variablen
        Dim LM(20) As Integer ' Knotenbelegung des Elements
        ' The element work arrays are indexed from 1 up to ineq = ielmat * ndofn, which must stay
        ' within 60.
        Dim eload(60) As Double ' Ersatzlasten des Elements
        Dim EQMat(60, 60) As Double ' lokale Element-Steifigkeitsmatrix 
        Dim locel(60) As Integer ' Freiheitsgradzuordnung des Elements
        Dim NEQMat(60) As Integer ' Positionen in der Front

        ' ALN holds the upper triangle of the front matrix packed column by column, gload the
        ' front right-hand side, equat the row being eliminated and grvkno the prescribed
        ' displacements of the current node.
        Dim ALN(), gload(), equat(), grvkno(), ARFKNO() As Double
        Dim ELDEST(,) As Integer
        Dim NALN() As Integer
        Dim i, j, k, kn, n, nn, m, ll, icon, locno, ifron, ifail, inode, ngash, jfron, idof, nfront, ievab, nfrodi, nlen As Integer
        Dim nfron, ielmat, ineq, ku, idofn, janerv As Integer
        Dim f, det_anf, eqrhs, pivot, SNOAH As Double
        Dim KnPosH As Long

        ' Element matrices are read from fixed-length records, with record r starting at byte (r -
        ' 1) * Dat_Log_Len(1).
        Dim Dat04 As New System.IO.FileStream(Dat_Log(1),
                                       System.IO.FileMode.OpenOrCreate,
                                       System.IO.FileAccess.ReadWrite)
        Dim binDat04r As New System.IO.BinaryReader(Dat04)

        ' Each external spring record holds one Int32 followed by 2 * ndofn doubles.
        Dim Dat14 As New System.IO.FileStream(Dat_Log(13),
                                       System.IO.FileMode.OpenOrCreate,
                                       System.IO.FileAccess.ReadWrite)

        Dim binDat14r As New System.IO.BinaryReader(Dat14)

        ' Equation records are written here in a full pass and read back and rewritten in a later
        ' load-only pass, so the stream carries both a reader and a writer.
        Dim Dat15 As New System.IO.FileStream(Dat_Log(2),
                                   System.IO.FileMode.OpenOrCreate,
                                System.IO.FileAccess.ReadWrite)
        Dim binDat15w As New System.IO.BinaryWriter(Dat15)
        Dim binDat15r As New System.IO.BinaryReader(Dat15)

        Dim Dat17 As New System.IO.FileStream(Dat_Log(5),
                                   System.IO.FileMode.OpenOrCreate,
                               System.IO.FileAccess.ReadWrite)
        Dim binDat17w As New System.IO.BinaryWriter(Dat17)

        'Prozessstatus
        Prozess(2) = 1
        Status(2) = 0
        'Deklaration -> Problemtype: Pa(22) = ikont
        Pa(22) = 0
        ' nfron is the highest occupied front slot, and it grows and shrinks as dofs enter and
        ' leave the front.
        nfron = 0

        nfront = Pa(21)

        ' Array-Deklaration 
        nlen = CInt(nfront * ((nfront + 1) / 2))
        ' Diagonal entries with magnitude at or below this threshold are treated as unusable
        ' pivots, and their elimination is deferred.
        det_anf = 1.0E-20
        ReDim ALN(nlen)
        ReDim gload(nfront)
        ReDim equat(nfront)
        ReDim NALN(nfront)

        ReDim ELDEST(99999, ndofn)
        ReDim grvkno(ndofn)
        ReDim ARFKNO(2 * ndofn)

        ' merknf is cleared only in a full pass, because a load-only pass needs the front widths
        ' stored there. irbtot starts at 1 for every dof until D021_p1 clears it for supported
        ' dofs.
        For i = 1 To 299997
            If Pa(16) = -1 Then merknf(i) = 0
            irbtot(i) = 1		' Auflagerrandbedingung (ABB 38)
        Next i

        For i = 1 To nlen
            ALN(i) = 0.0
        Next i

        For i = 1 To nfront
            NALN(i) = 0
            gload(i) = 0.0
            equat(i) = 0.0
        Next i

        For i = 1 To 99999 'NEDIMA
            For j = 1 To ndofn
                ELDEST(i, j) = 0
            Next j
        Next i

        For j = 1 To ndofn
            grvkno(j) = 0.0
        Next j

        ' The determinant is kept as a mantissa det in [1, 10) together with a decimal exponent
        ' iexp, which keeps it from overflowing over many pivots.
        det = 1
        iexp = 0
        n = 0 ' Konstruktionszähler
        ' nfrodi counts the external point springs, whose node numbers are listed in SNN.
        nfrodi = 0 ' Auflagerverschiebung
        ADFEM_txt_statusbox += "3.1- Assemblierung und Vorelimination der FE-Steifigkeitsanteile" & vbCrLf

        'Anfang i-Schleife: Anzahl der Elemente
        For i = 1 To Pa(1)
            ' Progress is pushed to the UI only on every 100th element.
            f = i / Pa(1) * 100
            Status(2) = Int(f)
            If i Mod 100 = 0 Then
                VELTEVIA.ADFEM_Progress = Status(2)
            End If

            j = SNE(i)

            ' The element type in ElPar(j, 1) fixes the number of nodes icon, and from that the
            ' element matrix size.
            If Math.Abs(ElPar(j, 1)) = 12 Then
                icon = 8
            End If

            If Math.Abs(ElPar(j, 1)) = 54 Then
                icon = 6
            End If

            'weitere Plattenelemente FEAP (Elementtyp 82 wird nicht berücksichtigt)
            If Math.Abs(ElPar(j, 1)) <> 82 Then

                If Math.Abs(ElPar(j, 1)) = 22 Then
                    icon = 20
                End If

                If Math.Abs(ElPar(j, 1)) = 64 Then
                    icon = 16
                End If

                If Math.Abs(ElPar(j, 1)) <> 92 Then

                    ' Worked example: a type-12 element has 8 nodes, so with ndofn = 6 this gives
                    ' ineq = 48.
                    ielmat = icon

                    ineq = ielmat * ndofn ' Größe der Elementmatrix

                    'Elementsteifigkeitsmatrix   4-Eck, 8-Eck Schalenelemente
                    If Pa(16) = -1 Then
                        ' n counts only the elements processed in a full pass and is the row used
                        ' in H_ST_d, so that array must follow the same element order.
                        n = n + 1
                        If Pa(63) = 1 Then
                            'Auslesen: Elementnummer KnPosH = SZo(j)
                            KnPosH = Math.Abs(SZo(j))
                            ' SZo(j) gives the element's record number, and the full ineq by ineq
                            ' matrix is read row by row.
                            Dat04.Position = CLng(KnPosH - 1) * Dat_Log_Len(1)
                            'Gesamte Elementsteifigkeit (Lokal-Global)
                            For ku = 1 To ineq
                                For kn = 1 To ineq
                                    EQMat(ku, kn) = binDat04r.ReadDouble
                                Next kn
                            Next ku
                        End If

                        'mit Felddateien
                        If (Pa(63) = 2 Or Pa(63) = 3) Then
                            ' H_ST_d stores the upper triangle row by row and is mirrored into
                            ' both halves. With ineq = 3, ll = 1..6 maps to
                            ' (1,1),(1,2),(1,3),(2,2),(2,3),(3,3).
                            ll = 0
                            For nn = 1 To ineq
                                For m = nn To ineq
                                    ll = ll + 1
                                    EQMat(nn, m) = H_ST_d(n, ll)
                                    EQMat(m, nn) = H_ST_d(n, ll)
                                Next m
                            Next nn

                        End If

                    End If

                    'Knotenbelegung des Elements
                    kn = 0
                    ' Nonzero node entries in ElPar columns 4 to 23 are packed into LM with their
                    ' signs kept. A negative node number marks the element after which that node's
                    ' dofs are eliminated.
                    For ku = 1 To 20
                        If (Math.Abs(ElPar(j, 3 + ku)) > 0) Then
                            kn = kn + 1
                            LM(kn) = ElPar(j, 3 + ku)
                        End If
                    Next ku

                    'Steifigkeitsanteile aus Feder-Parametern
                    For ku = 1 To ielmat
                        ' Feder-Steifigkeiten
                        If LM(ku) < 0 Then
                            ' Springs are added only where the node carries its negative mark, so
                            ' each node's spring enters the system once. kn is the offset of that
                            ' node's dofs in the element matrix.
                            kn = (ku - 1) * ndofn

                            If SKf(Math.Abs(LM(ku))) > 0 Then
                                'Steifigkeiten aus Feder-Parametern 
                                Pa(67) = Pa(67) + 1
                                ' D021_1 is called before the stiffness is added to the diagonal.
                                If Pa(62) > 1 Then
                                    If Pa(13) = 1 And Pa(15) = 1 Then
                                        Call D021_1(1, Math.Abs(LM(ku)))
                                    End If
                                End If

                                For k = 1 To ndofn
                                    EQMat(kn + k, kn + k) =
                                        EQMat(kn + k, kn + k) +
                                        KnKLS(6, Math.Abs(LM(ku)), k)
                                Next k
                            End If

                            If SKf(Math.Abs(LM(ku))) = -1 Then
                                'Parameter ist eine Steifigkeitsmatrix aus externer Punktfeder
                                Pa(67) = Pa(67) + 1

                                ' The node of every external point spring is recorded in SNN in
                                ' the order the springs are met.
                                nfrodi = nfrodi + 1
                                SNN(nfrodi) = Math.Abs(LM(ku))
                                If Pa(13) = 1 And Pa(15) = 1 Then
                                    Call D021_1(2, Math.Abs(LM(ku)))
                                End If
                                If Pa(63) = 1 Then
                                    'Auslesen: Elementnummer KnPosH = SKn(LM(ku))
                                    KnPosH = Math.Abs(SKn(Math.Abs(LM(ku))))
                                    Dat14.Position = CLng(KnPosH - 1) * Dat_Log_Len(13)
                                    ' The leading Int32 is read only to move the stream to the 2 *
                                    ' ndofn spring values.
                                    SNOAH = binDat14r.ReadInt32
                                    For k = 1 To 2 * ndofn
                                        ARFKNO(k) = binDat14r.ReadDouble
                                    Next k
                                End If
                                'Parameter sind aus Feldern 
                                If Pa(63) = 2 Or Pa(63) = 3 Then
                                    For k = 1 To 2 * ndofn
                                        ARFKNO(k) = H_SF_d(H_SF_j(Math.Abs(LM(ku))), k)
                                    Next k
                                End If

                                'klassisch
                                For k = 1 To ndofn
                                    ' Only the second half of ARFKNO, entries ndofn + 1 to 2 *
                                    ' ndofn, is added to the diagonal.
                                    EQMat(kn + k, kn + k) =
                                        EQMat(kn + k, kn + k) +
                                        ARFKNO(ndofn + k)
                                Next k
                            End If
                        End If
                    Next ku

                    ' Ersatzlasten des Elements zurücksetzen
                    For ku = 1 To ineq
                        eload(ku) = 0.0
                    Next ku

                    'Ersatzlasten des Elements, überlagerte Verschiebungs-RB 
                    Parallel.For(1, ielmat + 1, Sub(lnod) D021_p1(lnod, LM, eload))

                    ' After this point D021_p1 has filled eload and irbtot for the nodes flagged
                    ' negative in this element. ifail becomes 1 when a pivot is too small and its
                    ' elimination is put off.
                    ifail = 0

                    ' locel and NEQMat are cleared so that D021_p2 can fill locel with signed
                    ' global dof numbers and ELDEST with their absolute values.
                    For ku = 1 To ineq
                        locel(ku) = 0
                        NEQMat(ku) = 0
                    Next ku

                    'Freiheitsgradzuordnung des Elements
                    Parallel.For(1, ielmat + 1, Sub(inod) D021_p2(inod, ielmat, 0, 0, LM, locel, ELDEST))

                    'Positionen in der Front bestimmen
                    For ievab = 1 To ineq
                        ' A dof already in the front reuses its slot. Otherwise it takes the
                        ' lowest free slot, and nfron is raised if that slot lies above it.
                        locno = Math.Abs(locel(ievab))
                        For ifron = 1 To nfron
                            If locno = NALN(ifron) Then
                                NEQMat(ievab) = ifron
                                GoTo 130
                            End If
                        Next ifron
                        For ifron = 1 To nfront
                            If NALN(ifron) = 0 Then
                                NALN(ifron) = locno
                                NEQMat(ievab) = ifron
                                If ifron > nfron Then
                                    nfron = ifron
                                End If
                                GoTo 130
                            End If
                        Next ifron
                        ' This is reached only when every one of the nfront slots is occupied,
                        ' meaning the front width Pa(21) is too small for this mesh.
                        Debugger.Break()
130:
                    Next ievab

                    'Elementsteifigkeit und Ersatzlasten in die Systemmatrix einarbeiten
                    Parallel.For(1, ineq + 1, Sub(iev) D021_p3(iev, ineq, 0, NEQMat, gload, eload, 0, 0, 0, ALN, EQMat))

                    '<<<Vorelimination>>>
300:
                    ' Only dofs whose locel is negative are eliminated here. The loop restarts
                    ' from label 300 after a deferred pivot, which lets that dof be tried again
                    ' once other dofs have been eliminated.
                    For ievab = 1 To ineq
                        locno = -locel(ievab)
                        If locno > 0 Then
                            ' Recovers node and local dof from the global dof number. For example,
                            ' locno = 15 with ndofn = 6 gives inode = Int(14/6 + 1) = 3 and idofn
                            ' = 15 - 12 = 3.
                            inode = CInt(Int((locno - 1) / ndofn + 1))
                            idofn = locno - ndofn * (inode - 1)
                            ' The prescribed displacements of the whole node are gathered when its
                            ' first dof is met. janerv and grvkno then keep those values while the
                            ' node's remaining dofs are eliminated.
                            If idofn = 1 Then
                                janerv = 0
                            End If
                            If idofn = 1 Then
                                If Pa(62) = 1 Then
                                    For idof = 1 To ndofn
                                        If ADFEM_Func.KnInf(inode, idof, 2) Then
                                            If Math.Abs(KnKLS(3, inode, idof)) > 0.000001 Then
                                                janerv = 1
                                                grvkno(idof) = KnKLS(3, inode, idof)
                                            Else
                                                grvkno(idof) = 0.0
                                            End If
                                        Else
                                            grvkno(idof) = 0.0
                                        End If
                                    Next idof
                                End If
                                If Pa(62) > 1 Then
                                    If Pa(15) = 1 Then
                                        For idof = 1 To ndofn
                                            If ADFEM_Func.KnInf(inode, idof, 2) Then
                                                If Math.Abs(H_VV_d_new(H_VV_j_new(inode), idof)) > 0.000001 Then
                                                    janerv = 1
                                                    grvkno(idof) = H_VV_d_new(H_VV_j_new(inode), idof)
                                                Else
                                                    grvkno(idof) = 0.0
                                                End If
                                            Else
                                                grvkno(idof) = 0.0
                                            End If
                                        Next idof
                                    Else
                                        For idof = 1 To ndofn
                                            grvkno(idof) = 0.0
                                        Next idof
                                    End If
                                End If
                            End If

                            ' Finds the front slot holding this dof, which must already exist
                            ' because the slot loop above placed every element dof.
                            For ifron = 1 To nfron
                                If NALN(ifron) = locno Then
                                    Exit For
                                End If
                            Next ifron

                            If Pa(16) = -1 Then
                                ngash = ADFEM_Func.nfunc(ifron, ifron)
                                ' A near-zero diagonal sends control to label 320, which defers
                                ' this dof and leaves the front unchanged.
                                If Math.Abs(ALN(ngash)) <= det_anf Then
                                    GoTo 320
                                End If
                                ' Copies the dof's full row of the symmetric front into equat,
                                ' taking (min, max) index pairs into the packed triangle, and
                                ' clears it from ALN.
                                For jfron = 1 To nfron
                                    If ifron < jfron Then
                                        ngash = ADFEM_Func.nfunc(ifron, jfron)
                                    End If
                                    If ifron >= jfron Then
                                        ngash = ADFEM_Func.nfunc(jfron, ifron)
                                    End If
                                    equat(jfron) = ALN(ngash)
                                    ALN(ngash) = 0.0
                                Next jfron
                            End If

                            eqrhs = gload(ifron)
                            gload(ifron) = 0.0
                            Pa(22) = Pa(22) + 1

                            If Pa(16) = -1 Then
                                ' Record layout: nfront coefficients (the ones past nfron are
                                ' zero), then the right-hand side, the front slot and the global
                                ' dof number.
                                If Pa(63) = 1 Or Pa(63) = 3 Then
                                    KnPosH = Pa(22)
                                    Dat15.Position = CLng(KnPosH - 1) * Dat_Log_Len(2)
                                    For icon = 1 To nfron
                                        binDat15w.Write(equat(icon))
                                    Next icon
                                    For icon = 1 + nfron To nfront
                                        binDat15w.Write(0.0)
                                    Next icon
                                    binDat15w.Write(eqrhs)
                                    binDat15w.Write(ifron)
                                    binDat15w.Write(locno)
                                End If
                                If Pa(63) = 2 Then
                                    For icon = 1 To nfron
                                        H_FE_d(Pa(22), icon) = equat(icon)
                                    Next icon
                                    For icon = 1 + nfron To nfront
                                        H_FE_d(Pa(22), icon) = 0.0
                                    Next icon
                                    H_FE_d(Pa(22), nfront + 1) = eqrhs
                                    H_FE_i(Pa(22), 1) = ifron
                                    H_FE_i(Pa(22), 2) = locno
                                End If
                                ' The front width at this elimination is saved so that the
                                ' load-only pass can restore it.
                                merknf(Pa(22)) = nfron
                            Else
                                ' In a load-only pass the coefficient row, slot and dof come from
                                ' the stored record, and only the right-hand side is replaced by
                                ' the newly assembled value.
                                nfron = merknf(Pa(22))
                                If Pa(63) = 1 Or Pa(63) = 3 Then
                                    KnPosH = Pa(22)
                                    Dat15.Position = CLng(KnPosH - 1) * Dat_Log_Len(2)
                                    For icon = 1 To nfront
                                        equat(icon) = binDat15r.ReadDouble
                                    Next icon
                                    ' The old right-hand side is read and discarded.
                                    binDat15r.ReadDouble()
                                    ifron = binDat15r.ReadInt32
                                    locno = binDat15r.ReadInt32
                                    KnPosH = Pa(22)
                                    Dat15.Position = CLng(KnPosH - 1) * Dat_Log_Len(2)
                                    For icon = 1 To nfron
                                        binDat15w.Write(equat(icon))
                                    Next icon
                                    For icon = 1 + nfron To nfront
                                        binDat15w.Write(0.0)
                                    Next icon
                                    binDat15w.Write(eqrhs)
                                    binDat15w.Write(ifron)
                                    binDat15w.Write(locno)
                                End If
                                If Pa(63) = 2 Then
                                    For icon = 1 To nfron
                                        equat(icon) = H_FE_d(Pa(22), icon)
                                    Next icon
                                    For icon = 1 + nfron To nfront
                                        equat(icon) = 0.0
                                    Next icon
                                    ifron = H_FE_i(Pa(22), 1)
                                    locno = H_FE_i(Pa(22), 2)
                                    H_FE_d(Pa(22), nfront + 1) = eqrhs
                                End If
                            End If

                            ' The pivot is taken out of equat so that D021_p4 updates only the
                            ' other front entries, and it is put back afterwards.
                            pivot = equat(ifron)
                            equat(ifron) = 0.0

                            ' When irbtot is 0 (a support with zero prescribed displacement), the
                            ' determinant and the rest of the front are left unchanged, which
                            ' amounts to dropping the row and column.
                            If irbtot(locno) <> 0 Then
                                ' Example: det = 1 and pivot = 2500 give det = 2500, which the
                                ' loop scales to 2.5 while raising iexp by 3.
                                det = det * pivot
                                Do
                                    If Math.Abs(det) >= 10 Then
                                        det = det / 10
                                        iexp = iexp + 1
                                    ElseIf Math.Abs(det) < 1 Then
                                        det = det * 10
                                        iexp = iexp - 1
                                    ElseIf Math.Abs(det) < 10 And Math.Abs(det) >= 1 Then
                                        Exit Do
                                    End If
                                Loop

                                ' D021_p4 condenses this equation out of every remaining front
                                ' slot 1 to nfron.
                                Parallel.For(1, nfron + 1, Sub(jfr) D021_p4(jfr, nfron, janerv, gload, grvkno, idofn, equat, eqrhs, pivot, ALN))
                            End If

                            equat(ifron) = pivot
                            ' Frees the slot and lowers nfron past any trailing empty slots, so a
                            ' later element can reuse them.
                            NALN(ifron) = 0
                            Do
                                If NALN(nfron) <> 0 Then
                                    Exit Do
                                End If
                                nfron = nfron - 1
                            Loop While nfron > 0
                            ' The eliminated dof is cleared from locel, so a restart at 300 skips it.
                            locel(ievab) = 0

                            ' After a successful elimination with a deferred pivot pending, the
                            ' flag is cleared and the loop starts over so the deferred dof is
                            ' retried.
                            If ifail = 0 Then Continue For
                            ifail = 0
                            GoTo 300
320:
                            ifail = 1
                        End If
                    Next ievab

                    ' A pivot that is still deferred after the element's last retry pauses the
                    ' program in an attached debugger.
                    If ifail <> 0 Then
                        Debugger.Break()
                    End If

                End If
            End If
        Next i

        ' Restfront (Knotenfedern) sichern
        If Pa(62) = 1 Then
            ' Front entries that were never eliminated are saved row by row, compressed to the
            ' occupied slots only: i numbers the saved rows and j counts the columns kept.
            If Pa(7) > 0 Then
                i = 0
                ku = 0

                For ifron = 1 To nfron
                    If NALN(ifron) <> 0 Then
                        i = i + 1
                        j = 0
                        locno = NALN(ifron)

                        For jfron = 1 To nfron
                            If NALN(jfron) <> 0 Then
                                j = j + 1
                                If ifron < jfron Then
                                    ngash = ADFEM_Func.nfunc(ifron, jfron)
                                End If
                                If ifron >= jfron Then
                                    ngash = ADFEM_Func.nfunc(jfron, ifron)
                                End If
                                equat(j) = ALN(ngash)
                            End If
                        Next jfron

                        eqrhs = gload(ifron)

                        ' Each saved row holds j coefficients, then the right-hand side, the front
                        ' slot and the global dof.
                        If Pa(63) = 1 Then
                            KnPosH = i
                            Dat17.Position = CLng(KnPosH - 1) * Dat_Log_Len(5)
                            For icon = 1 To j
                                binDat17w.Write(equat(icon))
                            Next icon
                            binDat17w.Write(eqrhs)
                            binDat17w.Write(ifron)
                            binDat17w.Write(locno)
                        End If
                        If Pa(63) = 2 Or Pa(63) = 3 Then
                            For icon = 1 To j
                                H_KF_d(i, icon) = equat(icon)
                            Next icon
                            H_KF_d(i, j + 1) = eqrhs
                            H_KF_i(i, 1) = ifron
                            H_KF_i(i, 2) = locno
                        End If

                        ' fhgPos maps each saved row to its front slot.
                        fhgPos(i) = ifron
                        ' Groups the saved rows into blocks of ndofn. With ndofn = 6, i = 6 gives
                        ' 1 + Int(0.99) = 1 and i = 7 gives 1 + Int(1.157) = 2. For each new
                        ' block, SNN receives the node of its first dof.
                        icon = CInt(1 + Int(i / ndofn - 0.01))
                        If icon <> ku Then
                            ku = icon
                            SNN(icon) = CInt(1 + Int(locno / ndofn - 0.01))
                        End If
                    End If
                Next ifron
            End If
        End If

        ku = Pa(7)

        ' Prozess(2) = -1 marks the stage as finished.
        Prozess(2) = -1

        Dat04.Close()
        binDat04r.Close()
        Dat14.Close()
        binDat14r.Close()

        Dat15.Close()
        binDat15w.Close()
        binDat15r.Close()

        Dat17.Close()
        binDat17w.Close()
    End Sub

    ''' <summary>
    ''' For one element node l, acts only when the node carries its negative mark, so each node's
    ''' loads and support flags are set once. The offsets use the global node for irbtot and the
    ''' element-local position for eload.
    ''' </summary>
    Public Sub D021_p1(l As Integer, nelnod() As Integer, ByRef eload() As Double)
        Dim ipos As Integer

        If nelnod(l) < 0 Then
            ipos = (Math.Abs(nelnod(l)) - 1) * ndofn
            For idof As Integer = 1 To ndofn
                irbtot(ipos + idof) = 1
                ' A dof flagged by KnInf(..., 2) whose prescribed value is at most 1e-6 counts as
                ' a fixed support, and its elimination leaves the front untouched.
                If ADFEM_Func.KnInf(Math.Abs(nelnod(l)), idof, 2) AndAlso Math.Abs(KnKLS(3, Math.Abs(nelnod(l)), idof)) <= 0.000001 Then
                    irbtot(ipos + idof) = 0
                End If
            Next idof

            ipos = (l - 1) * ndofn
            For jdof As Integer = 1 To ndofn
                If Pa(62) = 1 Then
                    If ADFEM_Func.KnInf(Math.Abs(nelnod(l)), jdof, 1) Then
                        ' With Pa(62) = 1 the load starts from KnKLS(2) and has the H_TE_d parts
                        ' added when Pa(72) or Pa(82) is positive. With Pa(62) > 1 it is replaced
                        ' by the H_KK_d_new value.
                        eload(ipos + jdof) = KnKLS(2, Math.Abs(nelnod(l)), jdof)
                    End If
                    If Pa(72) > 0 Then
                        eload(ipos + jdof) = eload(ipos + jdof) + H_TE_d(H_TE_j(Math.Abs(nelnod(l))), jdof)
                    End If
                    If Pa(82) > 0 Then
                        eload(ipos + jdof) = eload(ipos + jdof) + H_TE_d(H_TE_j(Math.Abs(nelnod(l))), ndofn + jdof)
                    End If
                End If
                If Pa(62) > 1 Then
                    eload(ipos + jdof) = H_KK_d_new(H_KK_j_new(Math.Abs(nelnod(l))), jdof)
                End If
            Next jdof
        End If
    End Sub

    ''' <summary>
    ''' The nposi and locno parameters are overwritten inside, so the values passed in are not used.
    ''' </summary>
    Public Sub D021_p2(inode As Integer, nnode As Integer, nposi As Integer, locno As Integer, nelnod() As Integer, ByRef locel() As Integer, ByRef KnPos(,) As Integer)
        For idof As Integer = 1 To ndofn
            nposi = (inode - 1) * ndofn + idof
            locno = nelnod(inode)
            If locno > 0 Then
                locel(nposi) = (locno - 1) * ndofn + idof
            End If
            If locno < 0 Then
                ' A negative node gives a negative dof number with the same magnitude. For
                ' example, locno = -5 with ndofn = 6 and idof = 2 gives -4 * 6 - 2 = -26, and (5 -
                ' 1) * 6 + 2 = 26.
                locel(nposi) = (locno + 1) * ndofn - idof
            End If
            ' ELDEST records the global dof number for each node and local dof.
            KnPos(Math.Abs(locno), idof) = Math.Abs(locel(nposi))
        Next idof
    End Sub

    ''' <summary>
    ''' Adds element row ievab into the front: its load goes into gload, and in a full pass its
    ''' lower-triangle stiffness entries go into the packed triangle gstif.
    ''' </summary>
    Public Sub D021_p3(ievab As Integer, nevab As Integer, idest As Integer, ndest() As Integer, ByRef gload() As Double, eload() As Double, jdest As Integer, ngash As Integer, ngish As Integer, ByRef gstif() As Double, Steif(,) As Double)
        idest = ndest(ievab)
        gload(idest) = gload(idest) + eload(ievab)

        If Pa(16) = -1 Then
            For jevab As Integer = 1 To ievab
                jdest = ndest(jevab)
                ngash = ADFEM_Func.nfunc(idest, jdest)
                ngish = ADFEM_Func.nfunc(jdest, idest)
                ' The smaller front index is always passed first to nfunc, so that both halves of
                ' the symmetric matrix land in the one stored triangle.
                If jdest >= idest Then
                    gstif(ngash) = gstif(ngash) + Steif(ievab, jevab)
                Else
                    gstif(ngish) = gstif(ngish) + Steif(ievab, jevab)
                End If
            Next jevab
        End If
    End Sub

    ''' <summary>
    ''' Condenses the pivot equation out of front slot jfron, changing its right-hand side and, in a
    ''' full pass, column jfron of the packed triangle.
    ''' </summary>
    Public Sub D021_p4(jfron As Integer, nfron As Integer, janerv As Integer, ByRef gload() As Double, grvkno() As Double, idofn As Integer, equat() As Double, eqrhs As Double, pivot As Double, ByRef gstif() As Double)
        Dim kk, ngash, ifest As Integer

        ' For a nonzero prescribed displacement, the known value times the coupling is moved to
        ' the right-hand side when Pa(15) = 1, and the stiffness is not condensed.
        If janerv = 1 And Math.Abs(grvkno(idofn)) > 0.000001 Then
            If Pa(15) = 1 Then
                gload(jfron) = gload(jfron) - grvkno(idofn) * equat(jfron)
            End If
            ifest = 1
        Else
            ' Standard Gauss step on the load: b(j) -= K(j,p) * b(p) / K(p,p).
            gload(jfron) = gload(jfron) - equat(jfron) * eqrhs / pivot
        End If

        If ifest <> 1 AndAlso Pa(16) = -1 AndAlso equat(jfron) <> 0 Then
            ' Column jfron starts after jfron * (jfron - 1) / 2 packed entries. For example, jfron
            ' = 3 and jj = 2 address entry 3 + 2 = 5.
            kk = CInt((jfron * jfron - jfron) / 2)
            For jj As Integer = 1 To jfron
                ngash = jj + kk
                gstif(ngash) = gstif(ngash) - equat(jfron) * equat(jj) / pivot
            Next jj
        End If
    End Sub

    ''' <summary>
    ''' Writes node i into SNN at position l + 1 when it has attached elements (KnPar(i, 16) &gt; 0)
    ''' and none of them is of type 22, 64, 12 or 54.
    ''' </summary>
    Public Sub D021_p5(i As Integer, l As Integer)
        Dim ifound As Integer = 0

        For jj As Integer = 1 To KnPar(i, 16)
            ' The attached elements are read from KnPar columns 16 - jj, that is 15, 14 and so on
            ' downward.
            If ElPar(KnPar(i, 23 - (7 + jj)), 1) = 22 Or ElPar(KnPar(i, 23 - (7 + jj)), 1) = 64 Or ElPar(KnPar(i, 23 - (7 + jj)), 1) = 12 Or ElPar(KnPar(i, 23 - (7 + jj)), 1) = 54 Then
                ifound = 1
            End If
        Next jj

        If KnPar(i, 16) > 0 And ifound = 0 Then
            l = l + 1
            SNN(l) = i
        End If
    End Sub
#End Region

End Module
