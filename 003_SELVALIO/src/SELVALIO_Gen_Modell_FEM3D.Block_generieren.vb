' Builds the finite-element blocks of a layered 3D model and keeps the shared node and element
' slot tables in step. The layer routine claims a free block number from 1 to 99 and writes it
' into DFile. It then creates 20 nodes and one element per raster cell, merges coincident nodes,
' renumbers the nodes, and hands the element slots on to the boundary and load routines. G08_1 and
' G08_3 claim free slots in BKn and BZo and stamp them with KgNum/ZoNum and iBlock, so iBlock and
' the counters must be set first. G09_1 undoes G08_1. The coupling routine opens a new block and
' drops the flags of blocks that no sublayer uses any more.
Imports System.Math
Imports AD_0
Imports MELSADEX
Imports VELTEVIA

Partial Module SELVALIO_Gen_Modell_FEM3D
    ''' <summary>
    ''' Generates one block for sublayer temp_SubSchicht_act with one 20-node element per raster
    ''' cell in ANA_Raster_Mod_Koord. Any failed slot allocation rolls the block back.
    ''' </summary>
    Public Sub SELVALIO_Gen_3D_Modell_Schicht_Block_generieren(ByRef temp_EL_Block() As Integer, ByVal temp_SubSchicht_act As Integer)
        Dim j1 As Integer
        Dim jb As Integer
        Dim i As Integer
        Dim ii As Object
        Dim j As Integer
        Dim jj As Integer
        Dim k As Integer
        Dim kn1x As Double
        Dim kn1y As Double
        Dim kn1z As Double
        Dim kn2x As Double
        Dim kn2y As Double
        Dim kn2z As Double
        Dim AnzEl As Integer
        Dim ElNr As Integer
        Dim Ebene As Integer
        Dim NoNeu As Integer
        Dim KnLi(1, 20) As Integer
        Dim x(2), y(2), z(2) As Double
        Dim kn(1) As Integer
        Dim Vorg As Integer
        Dim Massstab As Integer
        Dim Par_Block As Integer
        Dim Par_Block_Anz As Integer


        ' A block number is free only when BListe(j, 0..23) are all zero and no sublayer from 1 to
        ' ANA_Aufbau(0, 0) - 1 points to it in ANA_Modell_3D_BlockNr. The first such j wins.
        j = 1
        Do
            jj = 0
            If BListe(j, 0) <> 0 Then jj = jj + 1
            For i = 1 To 23
                If BListe(j, i) <> 0 Then jj = jj + 1
            Next i
            For ii = 1 To ANA_Aufbau(0, 0) - 1
                If ANA_Modell_3D_BlockNr(ii) = j Then jj = jj + 1
            Next ii
            ' Claiming the number marks it in temp_EL_Block and ties it to the sublayer, so a
            ' later search skips it.
            If jj = 0 Then iBlock = j : temp_EL_Block(j) = 1 : ANA_Modell_3D_BlockNr(temp_SubSchicht_act) = iBlock : Exit Do
            j = j + 1
        Loop Until j > 99
        ' After the Loop Until, j is above 99 only when all 99 numbers were taken, and then
        ' nothing is generated.
        If j > 99 Then Exit Sub

        Par_Block = 1
        Par_Block_Anz = Len(DFile)
        ' The block number fills the two characters five and four places from the end of DFile,
        ' with a leading zero below 10: block 7 becomes "0" then "7", block 12 replaces both
        ' places with "12".
        If iBlock < 10 Then
            DFile = ADFEM_Func.str_replace(DFile, Par_Block_Anz - 5, Par_Block_Anz - 5, "0")
            DFile = ADFEM_Func.str_replace(DFile, Par_Block_Anz - 4, Par_Block_Anz - 4, iBlock)
        Else
            DFile = ADFEM_Func.str_replace(DFile, Par_Block_Anz - 5, Par_Block_Anz - 4, iBlock)
        End If
        ' Par_Block is set to 1 just above, so this call always runs.
        If Par_Block = 1 Then ADFEM_3D_Gen("A01", 4)
        Prozess(1) = -2 : Status(1) = 0 : ADFEM_3D_Gen("G08_2", 0) : ADFEM_3D_Gen("G08_4", 0)

        KgNum = 0 : KlNum = 0 : FdNum = 0 : BgNum = 0 : VgNum = 0
        ' SNN, SNK, SNE and BKi are emptied to MaxElKn entries; BKi maps the running node count
        ' KgNum to the BKn slot given to that node.
        ReDim SNN(MaxElKn) : ReDim SNK(MaxElKn) : ReDim SNE(MaxElKn)
        NoNeu = 1
        ReDim BKi(MaxElKn)
        ' ElNr is the search cursor G08_1 carries between calls, so each search resumes after the
        ' last slot found. G08_1 returns it as 0 when no slot is left.
        ElNr = 0
        ' Cell count is held in ANA_Raster_Mod_Koord(0, 0, 1); KnLi keeps the 20 node slots of
        ' each cell and kn the element slots.
        AnzEl = ANA_Raster_Mod_Koord(0, 0, 1)
        ReDim KnLi(AnzEl, 20)
        ReDim kn(AnzEl)
        For Ebene = 1 To AnzEl
            Call SELVALIO_Gen_3D_Modell_Blockparameter(Ebene, temp_SubSchicht_act)
            ' Corner coordinates are read from BPar after the Blockparameter call for this cell:
            ' corner j uses BPar(3j-2) to BPar(3j), so corner 3 reads BPar(7), BPar(8), BPar(9).
            For j = 1 To 8
                KgNum = KgNum + 1
                Call G08_1(NoNeu, ElNr)
                If ElNr = 0 Then GoTo G08_Error_1
                BKi(KgNum) = NoNeu
                KnKLS(1, NoNeu, 1) = BPar(1 + (j - 1) * 3)
                KnKLS(1, NoNeu, 2) = BPar(2 + (j - 1) * 3)
                KnKLS(1, NoNeu, 3) = BPar(3 + (j - 1) * 3)
                KnLi(Ebene, j) = NoNeu
            Next j
            ' Nodes 9, 10 and 11 are midpoints of corner pairs 1-2, 2-3 and 3-4; each takes the
            ' average of the two corners' coordinates.
            For j = 9 To 11
                NoNeu = KnLi(Ebene, j - 8) : x(1) = KnKLS(1, NoNeu, 1) : y(1) = KnKLS(1, NoNeu, 2) : z(1) = KnKLS(1, NoNeu, 3)
                NoNeu = KnLi(Ebene, j - 7) : x(2) = KnKLS(1, NoNeu, 1) : y(2) = KnKLS(1, NoNeu, 2) : z(2) = KnKLS(1, NoNeu, 3)
                KgNum = KgNum + 1 : Call G08_1(NoNeu, ElNr)
                If ElNr = 0 Then GoTo G08_Error_1
                BKi(KgNum) = NoNeu : KnKLS(1, NoNeu, 1) = (x(1) + x(2)) / 2 : KnKLS(1, NoNeu, 2) = (y(1) + y(2)) / 2 : KnKLS(1, NoNeu, 3) = (z(1) + z(2)) / 2
                KnLi(Ebene, j) = NoNeu
            Next j
            ' Node 12 closes the first face, midway between corners 1 and 4.
            NoNeu = KnLi(Ebene, 1) : x(1) = KnKLS(1, NoNeu, 1) : y(1) = KnKLS(1, NoNeu, 2) : z(1) = KnKLS(1, NoNeu, 3)
            NoNeu = KnLi(Ebene, 4) : x(2) = KnKLS(1, NoNeu, 1) : y(2) = KnKLS(1, NoNeu, 2) : z(2) = KnKLS(1, NoNeu, 3)
            KgNum = KgNum + 1 : Call G08_1(NoNeu, ElNr)
            If ElNr = 0 Then GoTo G08_Error_1
            BKi(KgNum) = NoNeu : KnKLS(1, NoNeu, 1) = (x(1) + x(2)) / 2 : KnKLS(1, NoNeu, 2) = (y(1) + y(2)) / 2 : KnKLS(1, NoNeu, 3) = (z(1) + z(2)) / 2
            KnLi(Ebene, 12) = NoNeu
            ' Nodes 13 to 15 are midpoints of 5-6, 6-7 and 7-8; node 16 (below) closes that face
            ' between 5 and 8.
            For j = 13 To 15
                NoNeu = KnLi(Ebene, j - 8) : x(1) = KnKLS(1, NoNeu, 1) : y(1) = KnKLS(1, NoNeu, 2) : z(1) = KnKLS(1, NoNeu, 3)
                NoNeu = KnLi(Ebene, j - 7) : x(2) = KnKLS(1, NoNeu, 1) : y(2) = KnKLS(1, NoNeu, 2) : z(2) = KnKLS(1, NoNeu, 3)
                KgNum = KgNum + 1 : Call G08_1(NoNeu, ElNr)
                If ElNr = 0 Then GoTo G08_Error_1
                BKi(KgNum) = NoNeu : KnKLS(1, NoNeu, 1) = (x(1) + x(2)) / 2 : KnKLS(1, NoNeu, 2) = (y(1) + y(2)) / 2 : KnKLS(1, NoNeu, 3) = (z(1) + z(2)) / 2
                KnLi(Ebene, j) = NoNeu
            Next j

            NoNeu = KnLi(Ebene, 5) : x(1) = KnKLS(1, NoNeu, 1) : y(1) = KnKLS(1, NoNeu, 2) : z(1) = KnKLS(1, NoNeu, 3)
            NoNeu = KnLi(Ebene, 8) : x(2) = KnKLS(1, NoNeu, 1) : y(2) = KnKLS(1, NoNeu, 2) : z(2) = KnKLS(1, NoNeu, 3)
            KgNum = KgNum + 1 : Call G08_1(NoNeu, ElNr)
            If ElNr = 0 Then GoTo G08_Error_1
            BKi(KgNum) = NoNeu : KnKLS(1, NoNeu, 1) = (x(1) + x(2)) / 2 : KnKLS(1, NoNeu, 2) = (y(1) + y(2)) / 2 : KnKLS(1, NoNeu, 3) = (z(1) + z(2)) / 2
            KnLi(Ebene, 16) = NoNeu
            ' Nodes 17 to 20 sit on the edges linking the two faces: j - 16 and j - 12 give pairs
            ' 1-5, 2-6, 3-7 and 4-8.
            For j = 17 To 20
                NoNeu = KnLi(Ebene, j - 16) : x(1) = KnKLS(1, NoNeu, 1) : y(1) = KnKLS(1, NoNeu, 2) : z(1) = KnKLS(1, NoNeu, 3)
                NoNeu = KnLi(Ebene, j - 12) : x(2) = KnKLS(1, NoNeu, 1) : y(2) = KnKLS(1, NoNeu, 2) : z(2) = KnKLS(1, NoNeu, 3)
                KgNum = KgNum + 1 : Call G08_1(NoNeu, ElNr)
                If ElNr = 0 Then GoTo G08_Error_1
                BKi(KgNum) = NoNeu : KnKLS(1, NoNeu, 1) = (x(1) + x(2)) / 2 : KnKLS(1, NoNeu, 2) = (y(1) + y(2)) / 2 : KnKLS(1, NoNeu, 3) = (z(1) + z(2)) / 2
                KnLi(Ebene, j) = NoNeu
            Next j
        Next Ebene

        ' j1 is the element-slot cursor for G08_3, working the same way as ElNr does for nodes.
        ZoNum = 0 : ZuNum = 0 : ReDim BEi(MaxElKn)
        j1 = 0
        For Ebene = 1 To AnzEl
            ZoNum = ZoNum + 1
            Call G08_3(jb, j1)
            If j1 = 0 Then GoTo G08_Error_3
            BEi(ZoNum) = jb : kn(ZoNum) = jb
            ' G10_4 gets a code from 1 to 6 when a cell coordinate equals 0 or the model extent
            ' ANA_Modell_Para(1)/(2), or when the sublayer is the first or the last.
            If ANA_Raster_Mod_Koord(Ebene, 1, 1) = 0 Then Call G10_4(jb, 1)
            If ANA_Raster_Mod_Koord(Ebene, 3, 1) = ANA_Modell_Para(1) Then Call G10_4(jb, 2)
            If ANA_Raster_Mod_Koord(Ebene, 1, 2) = 0 Then Call G10_4(jb, 3)
            If ANA_Raster_Mod_Koord(Ebene, 2, 2) = ANA_Modell_Para(2) Then Call G10_4(jb, 4)
            If temp_SubSchicht_act = ANA_Aufbau(0, 0) - 1 Then Call G10_4(jb, 5)
            If temp_SubSchicht_act = 1 Then Call G10_4(jb, 6)
            ' ElPar row layout: type 22, 0, sublayer, then the 20 node slots in columns 4 to 23 in
            ' KnLi order.
            ElPar(jb, 1) = 22 : ElPar(jb, 2) = 0 : ElPar(jb, 3) = temp_SubSchicht_act
            ElPar(jb, 4) = KnLi(Ebene, 1) : ElPar(jb, 5) = KnLi(Ebene, 2) : ElPar(jb, 6) = KnLi(Ebene, 3) : ElPar(jb, 7) = KnLi(Ebene, 4)
            ElPar(jb, 8) = KnLi(Ebene, 5) : ElPar(jb, 9) = KnLi(Ebene, 6) : ElPar(jb, 10) = KnLi(Ebene, 7) : ElPar(jb, 11) = KnLi(Ebene, 8)
            ElPar(jb, 12) = KnLi(Ebene, 9) : ElPar(jb, 13) = KnLi(Ebene, 10) : ElPar(jb, 14) = KnLi(Ebene, 11) : ElPar(jb, 15) = KnLi(Ebene, 12)
            ElPar(jb, 16) = KnLi(Ebene, 13) : ElPar(jb, 17) = KnLi(Ebene, 14) : ElPar(jb, 18) = KnLi(Ebene, 15) : ElPar(jb, 19) = KnLi(Ebene, 16)
            ElPar(jb, 20) = KnLi(Ebene, 17) : ElPar(jb, 21) = KnLi(Ebene, 18) : ElPar(jb, 22) = KnLi(Ebene, 19) : ElPar(jb, 23) = KnLi(Ebene, 20)
        Next Ebene

        ' BListe(iBlock, 0) = 1 makes the number count as taken in later free-block searches.
        BListe(iBlock, 0) = 1
        ' Neighbouring cells create their own copies of shared nodes; each later duplicate is
        ' folded into the first. For example, if node 3 and node 25 have equal coordinates, all
        ' ElPar references to slot BKi(25) become BKi(3), that slot is freed and BKi(25) becomes
        ' 0, so it is skipped as j later.
        For j = 1 To KgNum
            Vorg = BKi(j)
            If Vorg <> 0 Then
                kn1x = KnKLS(1, Vorg, 1) : kn1y = KnKLS(1, Vorg, 2) : kn1z = KnKLS(1, Vorg, 3)
                For i = j + 1 To KgNum
                    Massstab = BKi(i)
                    If Massstab <> 0 Then
                        kn2x = KnKLS(1, Massstab, 1) : kn2y = KnKLS(1, Massstab, 2) : kn2z = KnKLS(1, Massstab, 3)
                        ' Coordinates count as equal when the sum of the absolute x, y and z
                        ' differences is below 0.0001.
                        If Abs(kn2x - kn1x) + Abs(kn2y - kn1y) + Abs(kn2z - kn1z) < 0.0001 Then
                            For jj = 1 To ZoNum
                                jb = BEi(jj)
                                For k = 1 To 20
                                    If ElPar(jb, 3 + k) = Massstab Then ElPar(jb, 3 + k) = Vorg
                                Next k
                            Next jj
                            ' The slot is released only after no element of this block refers to
                            ' it any more.
                            Call G09_1(Massstab)
                            BKi(i) = 0
                        End If
                    End If
                Next i
            End If
        Next j

        ' Renumbering runs after the merge, so the gaps left by freed slots are closed.
        Call SELVALIO_Gen_3D_Knoten_Num()
        Prozess(1) = 2 : GoTo G08_Zaehler_End
' After a failed allocation the element and node slots taken so far are freed, BListe(iBlock, 0)
' and Prozess(1) are reset to 0, and no supports, springs or loads are generated.
G08_Error_3: Debugger.Break()
        For jj = 1 To ZoNum
            If BEi(jj) <> 0 Then BZo(BEi(jj), 1) = 0 : BZo(BEi(jj), 2) = 0 : Pa(1) = Pa(1) - 1
        Next jj
        ZoNum = 0
' Reached by GoTo when a node slot runs out, and by falling through from the element cleanup
' above.
G08_Error_1: Debugger.Break()
        For jj = 1 To KgNum
            If BKi(jj) <> 0 Then Call G09_1(BKi(jj))
        Next jj
        KgNum = 0
        BListe(iBlock, 0) = 0 : Prozess(1) = 0
        ADFEM_3D_Gen("A02", 3) : ADFEM_3D_Gen("A01", 3)
        Exit Sub
' Boundary and load routines run only on success and get kn, the element slots in cell order.
G08_Zaehler_End:
        Call SELVALIO_Gen_3D_Modell_Rand_V_Schicht(temp_SubSchicht_act)
        Call SELVALIO_Gen_3D_Modell_Rand_F_Schicht(temp_SubSchicht_act)
        Call ANA2_Gen_3D_Modell_Lasten_Schicht(kn, temp_SubSchicht_act)
        ADFEM_3D_Gen("A02", 3) : ADFEM_3D_Gen("A01", 3)
    End Sub
    ''' <summary>
    ''' Generates one block for the raster cell temp_Raster_Nr through the generic "G08" generator
    ''' instead of building nodes here, followed by loads and the two boundary routines.
    ''' </summary>
    Sub SELVALIO_Gen_3D_Modell_Block_generieren(ByVal temp_Raster_Nr As Integer, ByRef temp_EL_Block() As Integer, ByVal temp_SubSchicht_act As Integer)
        Dim j As Integer
        Dim Par_Block As Integer
        Dim Par_Block_Anz As Integer
        Dim ii As Object
        Dim jj As Integer
        Dim i As Integer


        j = 1
        Do
            jj = 0
            If BListe(j, 0) <> 0 Then jj = jj + 1
            For i = 1 To 23
                If BListe(j, i) <> 0 Then jj = jj + 1
            Next i
            For ii = 1 To ANA_Aufbau(0, 0) - 1
                If ANA_Modell_3D_BlockNr(ii) = j Then jj = jj + 1
            Next ii
            ' Unlike the layer routine, this claim does not store the number in
            ' ANA_Modell_3D_BlockNr.
            If jj = 0 Then iBlock = j : temp_EL_Block(j) = 1 : Exit Do
            j = j + 1
        Loop Until j > 99

        Par_Block = 1
        Par_Block_Anz = Len(DFile)
        If iBlock < 10 Then
            DFile = ADFEM_Func.str_replace(DFile, Par_Block_Anz - 5, Par_Block_Anz - 5, "0")
            DFile = ADFEM_Func.str_replace(DFile, Par_Block_Anz - 4, Par_Block_Anz - 4, iBlock)
        Else
            DFile = ADFEM_Func.str_replace(DFile, Par_Block_Anz - 5, Par_Block_Anz - 4, iBlock)
        End If
        If Par_Block = 1 Then ADFEM_3D_Gen("A01", 4)
        Call SELVALIO_Gen_3D_Modell_Blockparameter(temp_Raster_Nr, temp_SubSchicht_act)
        ADFEM_3D_Gen("G08", 0)
        Call SELVALIO_Gen_3D_Modell_Lasten(temp_Raster_Nr, temp_SubSchicht_act)
        Call SELVALIO_Gen_3D_Modell_Rand_V(temp_Raster_Nr, temp_SubSchicht_act)
        Call SELVALIO_Gen_3D_Modell_Rand_F(temp_Raster_Nr, temp_SubSchicht_act)
        ADFEM_3D_Gen("A02", 5) : ADFEM_3D_Gen("A02", 3) : ADFEM_3D_Gen("A01", 3)
    End Sub
    ''' <summary>
    ''' Opens a new coupling block and stores its number in temp_EL_Block(0). Then, except for that
    ''' new block, it removes every flagged block that no sublayer refers to.
    ''' </summary>
    Sub SELVALIO_Gen_3D_Modell_Block_koppeln(ByRef temp_EL_Block() As Integer, ByVal temp_Koppel_Index As Integer, ByVal temp_Koppel_Mat As Integer)
        Dim jj As Integer
        Dim jb As Integer
        Dim j As Integer
        Dim i As Integer
        Dim jk As Object

        ' Block receives the flags as they stand on entry; below it is cleared together with
        ' temp_EL_Block.
        For jj = 1 To 99 : Block(jj) = temp_EL_Block(jj) : Next jj

        For j = 1 To 99
            jj = 0
            If BListe(j, 0) <> 0 Then jj = jj + 1
            For i = 1 To 23
                If BListe(j, i) <> 0 Then jj = jj + 1
            Next i
            For jk = 1 To ANA_Aufbau(0, 0) - 1
                If ANA_Modell_3D_BlockNr(jk) = j Then jj = jj + 1
            Next jk
            If jj = 0 Then iBlock = j : Exit For
        Next j
        ' If no free number is found, iBlock keeps its previous value.
        temp_EL_Block(0) = iBlock : temp_EL_Block(iBlock) = 1

        ' Only index 1 or 2 runs a generator; index 2 also passes the material in BKMNr, and any
        ' other index runs neither.
        If temp_Koppel_Index = 1 Then
            BStFe = 1
            ADFEM_3D_Gen("G16", 0)
        End If
        If temp_Koppel_Index = 2 Then
            BStFe = 2 : BKMNr = temp_Koppel_Mat
            ADFEM_3D_Gen("G17", 0)
        End If

        jb = Len(DFile)
        If iBlock < 10 Then
            DFile = ADFEM_Func.str_replace(DFile, jb - 5, jb - 5, "0")
            DFile = ADFEM_Func.str_replace(DFile, jb - 4, jb - 4, iBlock)
        Else
            DFile = ADFEM_Func.str_replace(DFile, jb - 5, jb - 4, iBlock)
        End If
        ADFEM_3D_Gen("A02", 3) : ADFEM_3D_Gen("A01", 3)

        ' A flagged block survives when some sublayer from 1 to ANA_Aufbau(0, 0) still points to
        ' it. Otherwise G00_7 and G00_8 are called for it and its flags are cleared.
        For j = 1 To 99
            If temp_EL_Block(j) = 1 Then
                For jk = 1 To ANA_Aufbau(0, 0)
                    If ANA_Modell_3D_BlockNr(jk) = j Then GoTo Koppeln_Weiter
                Next jk
                If temp_EL_Block(0) <> j Then
                    ADFEM_3D_Gen("G00_7", j) : ADFEM_3D_Gen("G00_8", j) : temp_EL_Block(j) = 0 : Block(j) = 0
                End If
            End If
Koppeln_Weiter:
        Next j
    End Sub
    ''' <summary>
    ''' Searches BKn upward from j1 + 1 for a slot whose two columns are both 0, claims it for KgNum
    ''' and iBlock, and raises the node count Pa(4). The slot is returned in KnPos and also left in
    ''' j1 for the next search.
    ''' </summary>
    Sub G08_1(ByRef KnPos As Integer, ByRef j1 As Integer)
        Dim no As Integer
        no = 0
        Do While no = 0
            j1 = j1 + 1
            ' Running past MaxElKn leaves KnPos unchanged and resets j1 to 0, which callers test
            ' as the failure signal.
            If j1 > MaxElKn Then no = 1 : Debugger.Break() : j1 = 0 : Exit Sub
            If BKn(j1, 1) = 0 And BKn(j1, 2) = 0 Then
                no = 1
                Pa(4) = Pa(4) + 1 : BKn(j1, 1) = KgNum : BKn(j1, 2) = iBlock : KnPos = j1
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Element counterpart of G08_1: it claims a BZo slot for ZoNum and iBlock, raises Pa(1), and
    ''' returns i1 = 0 when the table is full.
    ''' </summary>
    Sub G08_3(ByRef ElPos As Integer, ByRef i1 As Integer)
        Dim no As Integer
        no = 0
        Do While no = 0
            i1 = i1 + 1
            If i1 > MaxElKn Then no = 1 : i1 = 0 : Exit Sub
            If BZo(i1, 1) = 0 And BZo(i1, 2) = 0 Then
                no = 1
                Pa(1) = Pa(1) + 1 : BZo(i1, 1) = ZoNum : BZo(i1, 2) = iBlock : ElPos = i1
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Releases a node slot. It clears KnPar columns 0 to 35, the first 12 entries of all six KnKLS
    ''' layers and both BKn columns, and lowers Pa(4).
    ''' </summary>
    Sub G09_1(ByVal KnPos As Integer)
        Dim j As Integer
        Dim i As Integer
        j = KnPos
        ' i + 23 maps the range -23..12 to columns 0..35.
        For i = -23 To +12 : KnPar(j, i + 23) = 0 : Next i
        For i = 1 To 12
            KnKLS(1, j, i) = 0 : KnKLS(2, j, i) = 0 : KnKLS(3, j, i) = 0 : KnKLS(4, j, i) = 0 : KnKLS(5, j, i) = 0 : KnKLS(6, j, i) = 0
        Next i
        Pa(4) = Pa(4) - 1
        BKn(j, 1) = 0 : BKn(j, 2) = 0
    End Sub
    ''' <summary>
    ''' Packs the occupied node slots into slots 1 to Knr in their old order and rewrites element
    ''' references to match. Example: with slots 3, 7 and 8 in use, slot 7's data moves to slot 2
    ''' and an element node 7 becomes 2.
    ''' </summary>
    Sub SELVALIO_Gen_3D_Knoten_Num()
        Dim NoList(99999) As Integer
        Dim Knr As Integer
        Dim NumN As Integer
        Dim kn1x As Double
        Dim kn1y As Double
        Dim kn1z As Double
        ' KnKL is sized by Pa(4), so Pa(4) has to match the number of occupied BKn slots.
        Dim KnKL(Pa(4), 3) As Double
        Dim KnPar1(99999, 35) As Integer
        Dim j0 As Integer
        Dim i0 As Integer
        Dim k1 As Integer
        Dim Elem As Integer
        Dim Knot As Integer
        Dim KLi As Integer

        Knr = 0
        For j0 = 1 To MaxElKn
            If BKn(j0, 1) <> 0 Then
                Knr = Knr + 1 : NoList(Knr) = j0
                kn1x = KnKLS(1, j0, 1) : kn1y = KnKLS(1, j0, 2) : kn1z = KnKLS(1, j0, 3)
                KnKL(Knr, 1) = kn1x : KnKL(Knr, 2) = kn1y : KnKL(Knr, 3) = kn1z
                For i0 = -23 To +12
                    KnPar1(Knr, i0 + 23) = KnPar(j0, i0 + 23)
                Next i0
            End If
        Next j0

        ' Elements are read as ElPar rows 1 to Pa(1). Each node reference is replaced by its
        ' position in NoList, found by linear search.
        For Elem = 1 To Pa(1)
            For KLi = 1 To 20
                Knot = ElPar(Elem, 3 + KLi)
                For k1 = 1 To Pa(4)
                    If NoList(k1) = Knot Then NumN = k1 : Exit For
                Next k1
                ElPar(Elem, 3 + KLi) = NumN
            Next KLi
        Next Elem

        ' Only KnKLS layer 1 (coordinates) and KnPar move with the node. Every packed slot is
        ' stamped with the current iBlock, and all slots above Knr are cleared.
        For j0 = 1 To MaxElKn
            If NoList(j0) <> 0 Then
                BKn(j0, 1) = j0 : BKn(j0, 2) = iBlock
                For i0 = 1 To 3
                    KnKLS(1, j0, i0) = KnKL(j0, i0)
                Next i0
                For i0 = -23 To +12
                    KnPar(j0, i0 + 23) = KnPar1(j0, i0 + 23)
                Next i0
            Else
                BKn(j0, 1) = 0 : BKn(j0, 2) = 0
                For i0 = 1 To 3
                    KnKLS(1, j0, i0) = 0
                Next i0
                For i0 = -23 To +12
                    KnPar(j0, i0 + 23) = 0
                Next i0
            End If
        Next j0
    End Sub
End Module
