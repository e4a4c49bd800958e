Imports AD_0
Imports AD_1
Imports MELSADEX
''' <summary>
''' Holds three routines that share module-level state instead of passing data between them. A01
''' fills arrays such as Pa, ElPar, KnPar, KnKLS, MaPar, ItPar and the B* block arrays, either from
''' data files or from the in-memory block arrays. A02 hands the same arrays to the DAT_GEN_*
''' writers. A02_1 supplies the text labels for pairs of Pa entries. For type 3, both A01 and A02
''' leave out the material, iteration and parameter files.
''' </summary>
Module Block_A

    ''' <summary>
    ''' Loads one calculation's input into the shared arrays. Typ1 selects the path. Type 1 reads
    ''' only the parameter file. Type 3 appends the current block iBlock to data already held, using
    ''' free slots. Type 4 runs only the GED block-definition read. Any other type clears everything
    ''' and loads mesh, conditions, materials and iteration data.
    ''' </summary>
    Public Sub A01(ByVal Typ1 As Integer)

        ' AG_Typ is the working copy of Typ1. Type 4 is rewritten to 3 in it, so the GED read at
        ' Lab_EBENE treats both alike. The index variables i1 to i6 are reused for unrelated
        ' purposes in successive sections, so a value left over from one section means nothing in
        ' the next.
        Dim AG_Typ, c, j, jj, k, ii, i1, i2, i3, i4, i5, i6 As Integer
        ' iK and iE hold the target row in KnKLS or ElPar for the node or element being copied.
        ' iFn is the running cursor of the free-slot searches, and iGef is the found flag that
        ' ends each search loop.
        Dim iK, iE, iZ, iR, iZr, iKn, iEl, iZo, iFn, iGef, ZoNN As Integer
        ' KnBlo and ZoBlo hold the entry-0 values of the block index arrays, which serve as loop
        ' bounds. iStat and iStat2 are passed to FOpen as its status arguments.
        Dim KnBlo, ZoBlo, iPa99, iStat, iStat2 As Integer
        ' These hold the fields of one GED record while it is dispatched at Lab_EBENE. XBB to TBB
        ' are its four integer fields, and NoSpaceSE and NoFunk its point and function indices.
        Dim iSE, NoSpaceSE, NoFunk, XBB, YBB, ZBB, TBB As Integer
        Dim Vi(3) As Integer
        ' The Name_* strings are blanked before every FOpen call and passed to it. SELK holds the
        ' one-letter record kind of a GED record.
        Dim Name_KG, Name_ZU, Name_ID, Name_HT, SELK As String
        ' HTREC receives the records of whichever file was opened last, so each DAT_*_oeffnen_txt
        ' call overwrites it. KnREC is kept apart because element reading needs the ZOD records in
        ' HTREC and the ZuD records in KnREC at the same time.
        Dim VxAlt(3), VxTxt(3), HTREC(1), KnREC(1) As String
        ' Wert1 to Wert4 hold the four decimal fields of a GED record. Vx holds the three
        ' component values of a KLD or FDD record, indexed 1 to 3.
        Dim Wert1, Wert2, Wert3, Wert4 As Double
        Dim Vx(3) As Double

        AG_Typ = Typ1

        ' The block arrays are cleared on every call, but only the GED read at Lab_EBENE refills
        ' them. After any type other than 3 or 4 they stay empty.
        ReDim BPar(50)
        ReDim BMat(50)
        ReDim BSka(3)
        ReDim BFei(150)
        ReDim BLoe(150)

        ' BAuf, BAnz and BAnzE are header counts set only by GED records of kinds B and L. Zeroing
        ' them here stops values from an earlier call from surviving a call that reads no GED
        ' data.
        BAuf = 0        'Initialisierung eigenes Formular Block
        BAnz = 0
        BAnzE = 0

        ' Each of the five groups L, V, F, T and W has three 156×3 arrays and five scalars. The
        ' GED read sets scalars 1, 2, 3 and 5 from the record fields. Scalar 4 of each group is
        ' set nowhere in this method, so after this reset it stays 0.
        ReDim BLL(156, 3) : ReDim BLE(156, 3) : ReDim BLZ(156, 3) : BL1 = 0 : BL2 = 0 : BL3 = 0 : BL4 = 0 : BL5 = 0
        ReDim BVL(156, 3) : ReDim BVE(156, 3) : ReDim BVZ(156, 3) : BV1 = 0 : BV2 = 0 : BV3 = 0 : BV4 = 0 : BV5 = 0
        ReDim BFL(156, 3) : ReDim BFE(156, 3) : ReDim BFZ(156, 3) : BF1 = 0 : BF2 = 0 : BF3 = 0 : BF4 = 0 : BF5 = 0
        ReDim BTL(156, 3) : ReDim BTE(156, 3) : ReDim BTZ(156, 3) : BT1 = 0 : BT2 = 0 : BT3 = 0 : BT4 = 0 : BT5 = 0
        ReDim BWL(156, 3) : ReDim BWE(156, 3) : ReDim BWZ(156, 3) : BW1 = 0 : BW2 = 0 : BW3 = 0 : BW4 = 0 : BW5 = 0

        ' Type 4 is handled as 3 but skips all loading. It runs only the GED block read at
        ' Lab_EBENE.
        If AG_Typ = 4 Then 'GEDRUCKT
            AG_Typ = 3
        Else
            If AG_Typ <> 3 Then
                ' Types 3 and 4 skip these ReDims, so ElPar, KnPar and KnKLS keep the contents of
                ' earlier calls. That is what lets type 3 add a block beside those already loaded.
                ReDim ElPar(MaxElKn, 23) : ReDim KnPar(MaxElKn, 35)
                ReDim KnKLS(6, MaxElKn, 12)
                ' KnTE, ErPar and NlPar are only reset here. Nothing else in this method writes
                ' them, so after a full or type 1 load they hold zeros.
                ReDim KnTE(5)
                ReDim ErPar(150006, 25) : ReDim NlPar(999, 15)

                ' Pa(99) is saved around the parameter read, so the value in the file cannot
                ' replace the current Pa(99). Pa(99) then chooses the file-read branches below.
                iPa99 = Pa(99)
                Name_KG = "" : Name_ID = "" : Name_HT = ""
                ' FOpen is given code 26 and a range of 5118 and fills SPa. The loop below treats
                ' each positive SPa entry as the position of a parameter record among the PAD
                ' records.
                FOpen(DFile, 26, 255, 5118, SFile, Name_KG, Name_ID, Name_HT, SPa, iStat)

                ' Loads the PAD records into HTREC. A position taken from SPa is offset by two
                ' when it indexes this array.
                DAT_PAD.DAT_PAD_oeffnen_txt(DFile, HTREC)

                ' The 5118 pairs cover Pa(1) to Pa(10236). Pair i1 always lands at indices 2·i1 −
                ' 1 and 2·i1, so the last pair fills Pa(10235) and Pa(10236).
                For i1 = 1 To 5118

                    ' A pair whose entry is 0 or negative is skipped and keeps the Pa values it
                    ' had before this call.
                    If SPa(i1) > 0 Then

                        i2 = SPa(i1) + 2

                        ' Each PAD record carries a pair of parameters. Entry i1 gives Pa(2·i1 -
                        ' 1) from columns 32 to 38 and Pa(2·i1) from columns 72 to 78. Example: i1
                        ' = 41 gives Pa(81) and Pa(82). The record sits two places past the
                        ' position stored in SPa(i1).
                        Pa(1 + (i1 - 1) * 2) = CInt(Str2Val(Mid(HTREC(i2), 32, 7)))
                        ' CInt rounds to the nearest integer and sends halves to the even
                        ' neighbour. A field holding 2.5 therefore stores 2, and one holding 3.5
                        ' stores 4. Any fractional part of a parameter is lost.
                        Pa(2 + (i1 - 1) * 2) = CInt(Str2Val(Mid(HTREC(i2), 72, 7)))

                        ' Overwriting the position with 1 means SPa no longer locates records once
                        ' the loop ends. Only a new FOpen would give positions again.
                        SPa(i1) = 1 'bereits eingelesen

                    End If

                Next i1
                Pa(99) = iPa99

                ' These counters restart here because the loops below add one per element (Pa(1))
                ' and per node (Pa(4)). Type 3 never passes this point, so its counts keep growing
                ' from block to block.
                Pa(1) = 0  'ANZAHL DER ELEMENTE
                Pa(4) = 0  'ANZAHL DER KNOTENPUNKTE
                ' Pa(61) restarts at 0 on each full or type 1 load, whatever value the parameter
                ' file held.
                Pa(61) = 0  'AKTUELLE ZEITSTUFE

                ' A zero in Pa(85) becomes 1. Any other value, negative ones included, is kept as
                ' read.
                If Pa(85) = 0 Then
                    Pa(85) = 1
                End If

                ' Pa(81) sets the per-node and per-element sizes. Values 0 to 9 give ndofn 3 and
                ' nknot 8. Values 10 to 20 and 22 to 39 give 2 and 4. Value 21 gives 4 and 4.
                ' Values 40 to 49 give 1 and 2. Any other value leaves ndofn and nknot as they
                ' were.
                If Pa(81) = 0 Then
                    ndofn = 3
                End If
                If Pa(81) = 0 Then
                    nknot = 8
                End If
                If Pa(81) = 1 Then
                    ndofn = 3
                End If
                If Pa(81) = 1 Then
                    nknot = 8
                End If
                If Pa(81) = 2 Then
                    ndofn = 3
                End If
                If Pa(81) = 2 Then
                    nknot = 8
                End If
                If Pa(81) = 3 Then
                    ndofn = 3
                End If
                If Pa(81) = 3 Then
                    nknot = 8
                End If
                If Pa(81) = 4 Then
                    ndofn = 3
                End If
                If Pa(81) = 4 Then
                    nknot = 8
                End If
                If Pa(81) = 5 Then
                    ndofn = 3
                End If
                If Pa(81) = 5 Then
                    nknot = 8
                End If
                If Pa(81) = 6 Then
                    ndofn = 3
                End If
                If Pa(81) = 6 Then
                    nknot = 8
                End If
                If Pa(81) = 7 Then
                    ndofn = 3
                End If
                If Pa(81) = 7 Then
                    nknot = 8
                End If
                If Pa(81) = 8 Then
                    ndofn = 3
                End If
                If Pa(81) = 8 Then
                    nknot = 8
                End If
                If Pa(81) = 9 Then
                    ndofn = 3
                End If
                If Pa(81) = 9 Then
                    nknot = 8
                End If
                If Pa(81) = 10 Then
                    ndofn = 2
                End If
                If Pa(81) = 10 Then
                    nknot = 4
                End If
                If Pa(81) = 11 Then
                    ndofn = 2
                End If
                If Pa(81) = 11 Then
                    nknot = 4
                End If
                If Pa(81) = 12 Then
                    ndofn = 2
                End If
                If Pa(81) = 12 Then
                    nknot = 4
                End If
                If Pa(81) = 13 Then
                    ndofn = 2
                End If
                If Pa(81) = 13 Then
                    nknot = 4
                End If
                If Pa(81) = 14 Then
                    ndofn = 2
                End If
                If Pa(81) = 14 Then
                    nknot = 4
                End If
                If Pa(81) = 15 Then
                    ndofn = 2
                End If
                If Pa(81) = 15 Then
                    nknot = 4
                End If
                If Pa(81) = 16 Then
                    ndofn = 2
                End If
                If Pa(81) = 16 Then
                    nknot = 4
                End If
                If Pa(81) = 17 Then
                    ndofn = 2
                End If
                If Pa(81) = 17 Then
                    nknot = 4
                End If
                If Pa(81) = 18 Then
                    ndofn = 2
                End If
                If Pa(81) = 18 Then
                    nknot = 4
                End If
                If Pa(81) = 19 Then
                    ndofn = 2
                End If
                If Pa(81) = 19 Then
                    nknot = 4
                End If
                If Pa(81) = 20 Then
                    ndofn = 2
                End If
                If Pa(81) = 20 Then
                    nknot = 4
                End If
                ' 21 is the only value from 10 to 39 that gives four per node. With the ndime
                ' assignment further down, Pa(81) = 21 ends with ndofn 4, nknot 4 and ndime 2.
                If Pa(81) = 21 Then
                    ndofn = 4
                End If
                If Pa(81) = 21 Then
                    nknot = 4
                End If
                If Pa(81) = 22 Then
                    ndofn = 2
                End If
                If Pa(81) = 22 Then
                    nknot = 4
                End If
                If Pa(81) = 23 Then
                    ndofn = 2
                End If
                If Pa(81) = 23 Then
                    nknot = 4
                End If
                If Pa(81) = 24 Then
                    ndofn = 2
                End If
                If Pa(81) = 24 Then
                    nknot = 4
                End If
                If Pa(81) = 25 Then
                    ndofn = 2
                End If
                If Pa(81) = 25 Then
                    nknot = 4
                End If
                If Pa(81) = 26 Then
                    ndofn = 2
                End If
                If Pa(81) = 26 Then
                    nknot = 4
                End If
                If Pa(81) = 27 Then
                    ndofn = 2
                End If
                If Pa(81) = 27 Then
                    nknot = 4
                End If
                If Pa(81) = 28 Then
                    ndofn = 2
                End If
                If Pa(81) = 28 Then
                    nknot = 4
                End If
                If Pa(81) = 29 Then
                    ndofn = 2
                End If
                If Pa(81) = 29 Then
                    nknot = 4
                End If
                If Pa(81) = 30 Then
                    ndofn = 2
                End If
                If Pa(81) = 30 Then
                    nknot = 4
                End If
                If Pa(81) = 31 Then
                    ndofn = 2
                End If
                If Pa(81) = 31 Then
                    nknot = 4
                End If
                If Pa(81) = 32 Then
                    ndofn = 2
                End If
                If Pa(81) = 32 Then
                    nknot = 4
                End If
                If Pa(81) = 33 Then
                    ndofn = 2
                End If
                If Pa(81) = 33 Then
                    nknot = 4
                End If
                If Pa(81) = 34 Then
                    ndofn = 2
                End If
                If Pa(81) = 34 Then
                    nknot = 4
                End If
                If Pa(81) = 35 Then
                    ndofn = 2
                End If
                If Pa(81) = 35 Then
                    nknot = 4
                End If
                If Pa(81) = 36 Then
                    ndofn = 2
                End If
                If Pa(81) = 36 Then
                    nknot = 4
                End If
                If Pa(81) = 37 Then
                    ndofn = 2
                End If
                If Pa(81) = 37 Then
                    nknot = 4
                End If
                If Pa(81) = 38 Then
                    ndofn = 2
                End If
                If Pa(81) = 38 Then
                    nknot = 4
                End If
                If Pa(81) = 39 Then
                    ndofn = 2
                End If
                If Pa(81) = 39 Then
                    nknot = 4
                End If
                ' Every value from 40 to 49 gives ndofn 1 and nknot 2, and ndime 1 below. Example:
                ' Pa(81) = 45 ends with 1, 2 and 1.
                If Pa(81) = 40 Then
                    ndofn = 1
                End If
                If Pa(81) = 40 Then
                    nknot = 2
                End If
                If Pa(81) = 41 Then
                    ndofn = 1
                End If
                If Pa(81) = 41 Then
                    nknot = 2
                End If
                If Pa(81) = 42 Then
                    ndofn = 1
                End If
                If Pa(81) = 42 Then
                    nknot = 2
                End If
                If Pa(81) = 43 Then
                    ndofn = 1
                End If
                If Pa(81) = 43 Then
                    nknot = 2
                End If
                If Pa(81) = 44 Then
                    ndofn = 1
                End If
                If Pa(81) = 44 Then
                    nknot = 2
                End If
                If Pa(81) = 45 Then
                    ndofn = 1
                End If
                If Pa(81) = 45 Then
                    nknot = 2
                End If
                If Pa(81) = 46 Then
                    ndofn = 1
                End If
                If Pa(81) = 46 Then
                    nknot = 2
                End If
                If Pa(81) = 47 Then
                    ndofn = 1
                End If
                If Pa(81) = 47 Then
                    nknot = 2
                End If
                If Pa(81) = 48 Then
                    ndofn = 1
                End If
                If Pa(81) = 48 Then
                    nknot = 2
                End If
                If Pa(81) = 49 Then
                    ndofn = 1
                End If
                If Pa(81) = 49 Then
                    nknot = 2
                End If

                ' ndime is 3 for Pa(81) 0 to 9, 2 for 10 to 39 and 1 for 40 to 49. Any other value
                ' leaves it unchanged.
                If Pa(81) = 0 Then
                    ndime = 3
                End If
                If Pa(81) = 1 Then
                    ndime = 3
                End If
                If Pa(81) = 2 Then
                    ndime = 3
                End If
                If Pa(81) = 3 Then
                    ndime = 3
                End If
                If Pa(81) = 4 Then
                    ndime = 3
                End If
                If Pa(81) = 5 Then
                    ndime = 3
                End If
                If Pa(81) = 6 Then
                    ndime = 3
                End If
                If Pa(81) = 7 Then
                    ndime = 3
                End If
                If Pa(81) = 8 Then
                    ndime = 3
                End If
                If Pa(81) = 9 Then
                    ndime = 3
                End If
                If Pa(81) = 10 Then
                    ndime = 2
                End If
                If Pa(81) = 11 Then
                    ndime = 2
                End If
                If Pa(81) = 12 Then
                    ndime = 2
                End If
                If Pa(81) = 13 Then
                    ndime = 2
                End If
                If Pa(81) = 14 Then
                    ndime = 2
                End If
                If Pa(81) = 15 Then
                    ndime = 2
                End If
                If Pa(81) = 16 Then
                    ndime = 2
                End If
                If Pa(81) = 17 Then
                    ndime = 2
                End If
                If Pa(81) = 18 Then
                    ndime = 2
                End If
                If Pa(81) = 19 Then
                    ndime = 2
                End If
                If Pa(81) = 20 Then
                    ndime = 2
                End If
                If Pa(81) = 21 Then
                    ndime = 2
                End If
                If Pa(81) = 22 Then
                    ndime = 2
                End If
                If Pa(81) = 23 Then
                    ndime = 2
                End If
                If Pa(81) = 24 Then
                    ndime = 2
                End If
                If Pa(81) = 25 Then
                    ndime = 2
                End If
                If Pa(81) = 26 Then
                    ndime = 2
                End If
                If Pa(81) = 27 Then
                    ndime = 2
                End If
                If Pa(81) = 28 Then
                    ndime = 2
                End If
                If Pa(81) = 29 Then
                    ndime = 2
                End If
                If Pa(81) = 30 Then
                    ndime = 2
                End If
                If Pa(81) = 31 Then
                    ndime = 2
                End If
                If Pa(81) = 32 Then
                    ndime = 2
                End If
                If Pa(81) = 33 Then
                    ndime = 2
                End If
                If Pa(81) = 34 Then
                    ndime = 2
                End If
                If Pa(81) = 35 Then
                    ndime = 2
                End If
                If Pa(81) = 36 Then
                    ndime = 2
                End If
                If Pa(81) = 37 Then
                    ndime = 2
                End If
                If Pa(81) = 38 Then
                    ndime = 2
                End If
                If Pa(81) = 39 Then
                    ndime = 2
                End If
                If Pa(81) = 40 Then
                    ndime = 1
                End If
                If Pa(81) = 41 Then
                    ndime = 1
                End If
                If Pa(81) = 42 Then
                    ndime = 1
                End If
                If Pa(81) = 43 Then
                    ndime = 1
                End If
                If Pa(81) = 44 Then
                    ndime = 1
                End If
                If Pa(81) = 45 Then
                    ndime = 1
                End If
                If Pa(81) = 46 Then
                    ndime = 1
                End If
                If Pa(81) = 47 Then
                    ndime = 1
                End If
                If Pa(81) = 48 Then
                    ndime = 1
                End If
                If Pa(81) = 49 Then
                    ndime = 1
                End If

                ' Inside this block AG_Typ is never 3. So only type 1 clears these index arrays
                ' and jumps to Lab_EBENE, where nothing happens for type 1. Type 1 therefore ends
                ' after the parameters.
                If AG_Typ = 1 Or AG_Typ = 3 Then   'von FE-Format
                    ' Sizes follow the kind of index: MaxElKn for per-node and per-element
                    ' indices, 396 for the SEl, SPl, SVe and SVp tables, and 999 for the SZ
                    ' tables. SGv keeps only index 1.
                    ReDim SZo(MaxElKn)   'FF-ZOD
                    ReDim SGe(MaxElKn)   'FF-GEO
                    ReDim SKn(MaxElKn)   'FF-KND
                    ReDim SEl(396)   'FF-ELD
                    ReDim SPl(396)   'FF-PLD
                    ReDim SVe(396)
                    ReDim SVp(396)
                    ReDim SKl(MaxElKn)   'FF-KLD
                    ReDim SKs(MaxElKn)   'FF-KSD
                    ReDim SKv(MaxElKn)    'FF-VGD
                    ReDim SKf(MaxElKn)   'FF-FDD
                    ReDim STp(MaxElKn)
                    ReDim SFt(MaxElKn)
                    ReDim SGv(1)
                    ReDim SZb(999) : ReDim SZt(999) : ReDim SZf(999)
                    ReDim SZp(999)
                    ' ReDim SPa discards the 1 markers set in the parameter loop and leaves every
                    ' entry 0.
                    ReDim SPa(5118)

                    ' SNN, SNK and SNE are cleared alongside. SNN is later reused as the index for
                    ' the ZuD, KLD, VGD and FDD files in turn.
                    ReDim SNN(MaxElKn) : ReDim SNK(MaxElKn) : ReDim SNE(MaxElKn)
                    If AG_Typ = 1 Then
                        GoTo Lab_EBENE
                    End If
                End If
            End If
            ' Discards the PAD records before the node file is read into HTREC. Type 3 and full
            ' loads both pass here. Types 1 and 4 have already left for Lab_EBENE.
            ReDim HTREC(1)

            ' BKi is rebuilt for each block. It maps file node numbers of this block only, and 0
            ' means not loaded.
            If AG_Typ = 3 Then   'von FEM-Zeitbereich
                ReDim BKi(MaxElKn)
                ' Starting the cursor at 0 makes each call search BKn from slot 1. Slots freed by
                ' the removal code are therefore reused before any higher ones.
                iFn = 0
            End If

            ' Pa(99) = 0 reads from the data files. Pa(63) = 2 takes nodes and elements from the
            ' in-memory block arrays instead, so no node file is read.
            If Pa(99) = 0 Then
                If Pa(63) = 2 Then  'Blocks
                Else
                    Name_KG = "" : Name_ID = "" : Name_HT = ""
                    ' FOpen with code 7 fills SKn, the node index. The file branch below treats
                    ' each positive entry as a record position, and the entry's own index as the
                    ' file node number.
                    FOpen(DFile, 7, 255, MaxElKn, SFile, Name_KG, Name_ID, Name_HT, SKn, iStat)
                    ' Loads the node records into HTREC, replacing what the previous read left
                    ' there.
                    DAT_KDG.DAT_KGD_oeffnen_txt(DFile, HTREC)
                End If
            Else
                Stop
            End If
            If Pa(63) = 2 Then  'Blocks
                ' Entry 0 holds the highest node number in the block. Positive entries locate rows
                ' in KnKLS_Block with the same two-place offset as the file records.
                KnBlo = SKn_Block(iBlock, 0)  ' Anzahl Maximal

                ' Entries from 1 up to KnBlo are scanned. An entry of 0 or less is a node number
                ' absent from the block and is skipped.
                For iEl = 1 To KnBlo
                    If SKn_Block(iBlock, iEl) > 0 Then

                        ' Pa(4) grows by one per loaded node. For type 3 it was not reset in this
                        ' call, so it becomes the total over all blocks loaded so far.
                        Pa(4) = Pa(4) + 1

                        ' Claims the first free slot in BKn (column 1 still 0), searching onward
                        ' from the last slot used. The slot stores the file node number and the
                        ' block. BKi maps the file number to the slot, so later references can be
                        ' translated. If no slot up to 99999 is free, the code jumps to
                        ' Knot_max_Erreicht.
                        If AG_Typ = 3 Then      'FEM-ZB
                            iGef = 0
                            ' iFn is not reset between nodes, so the nodes of one call take
                            ' increasing slots. Example: block 1 holds slots 1 to 3, and block 2
                            ' holds nodes 5 and 9. The search passes slots 1, 2 and 3 and gives
                            ' node 5 slot 4, with BKi(5) = 4. Node 9 then gets slot 5, with BKi(9)
                            ' = 5.
                            Do While iGef = 0
                                iFn = iFn + 1
                                ' Once the cursor passes MaxElKn no slot is left. iGef is set so
                                ' the loop ends, and control goes to the node removal label.
                                If iFn > MaxElKn Then
                                    iGef = 1
                                    GoTo Knot_max_Erreicht
                                End If
                                If BKn(iFn, 1) = 0 Then
                                    iGef = 1
                                    BKn(iFn, 1) = iEl
                                    BKn(iFn, 2) = iBlock
                                    BKi(iEl) = iFn
                                    iK = iFn
                                End If
                            Loop
                        Else

                            ' Without slot mapping, the slot is the file node number itself. A
                            ' repeated number overwrites the earlier coordinates, but Pa(4) still
                            ' counts it again.
                            iK = iEl
                        End If

                        ' The row in KnKLS_Block is the block's stored position plus two, the same
                        ' offset used for file records in HTREC.
                        i2 = SKn_Block(iBlock, iEl) + 2
                        ' Only components 1 to 3 of layer 1 are written. The other layers and
                        ' components of the row are not touched by this copy.
                        KnKLS(1, iK, 1) = KnKLS_Block(iBlock, i2, 1)
                        KnKLS(1, iK, 2) = KnKLS_Block(iBlock, i2, 2)
                        KnKLS(1, iK, 3) = KnKLS_Block(iBlock, i2, 3)

                    End If
                Next iEl

            Else

                ' Counting and slot claiming work as in the block branch. Here the file node
                ' number is the loop index i1, and the positions come from SKn.
                For i1 = 1 To MaxElKn
                    If SKn(i1) > 0 Then

                        Pa(4) = Pa(4) + 1

                        If AG_Typ = 3 Then      'FEM-ZB
                            iGef = 0
                            Do While iGef = 0
                                iFn = iFn + 1
                                If iFn > MaxElKn Then
                                    iGef = 1
                                    GoTo Knot_max_Erreicht
                                End If
                                If BKn(iFn, 1) = 0 Then
                                    iGef = 1
                                    BKn(iFn, 1) = i1
                                    BKn(iFn, 2) = iBlock
                                    BKi(i1) = iFn
                                    iK = iFn
                                End If
                            Loop
                        Else

                            iK = i1
                        End If
                        ' Example: a node whose SKn entry is 5 is read from HTREC(7).
                        i2 = SKn(i1) + 2
                        ' Node coordinates come from columns 10, 31 and 52, each 16 characters
                        ' wide, into KnKLS layer 1.
                        KnKLS(1, iK, 1) = Str2Val(Mid(HTREC(i2), 10, 16))
                        KnKLS(1, iK, 2) = Str2Val(Mid(HTREC(i2), 31, 16))
                        KnKLS(1, iK, 3) = Str2Val(Mid(HTREC(i2), 52, 16))
                    End If

                Next i1
            End If

            If Pa(99) = 0 Then
                If Pa(63) = 2 Then  'Blocks
                Else
                    Name_KG = "" : Name_ZU = "" : Name_ID = "" : Name_HT = ""
                    ' FOpen with code 1 fills SZo, the element index. Its records go to HTREC and
                    ' replace the node records just consumed.
                    FOpen(DFile, 1, 255, MaxElKn, SFile, Name_KG, Name_ID, Name_HT, SZo, iStat)
                    DAT_ZOD.DAT_ZOD_oeffnen_txt(DFile, HTREC)

                    ' The ZuD index goes into SNN and its records into KnREC. Only the file path
                    ' below uses them.
                    FOpen(DFile, 2, 255, MaxElKn, SFile, Name_ZU, Name_ID, Name_HT, SNN, iStat2)
                    DAT_ZuD.DAT_ZuD_oeffnen_txt(DFile, KnREC)
                End If
            Else
                Stop
            End If

            If AG_Typ = 3 Then
                ' Element slots are searched in BZo from the start, independently of the node
                ' slots just assigned in BKn.
                iFn = 0   'nur für FEM-Frontwiederholung gültig, AG_Typ = 3
            End If

            If Pa(63) = 2 Then  'Blocks
                ' Entry 0 of SZo_Block holds the highest element number of the block and serves as
                ' the loop bound.
                ZoBlo = SZo_Block(iBlock, 0)  ' Anzahl Maximal

                For iEl = 1 To ZoBlo

                    If SZo_Block(iBlock, iEl) > 0 Then

                        ' Pa(1) counts elements the same way Pa(4) counts nodes, and it also
                        ' accumulates across blocks for type 3.
                        Pa(1) = Pa(1) + 1
                        If AG_Typ = 3 Then  'FEM-ZB
                            iGef = 0
                            ' Elements claim slots in BZo exactly as nodes claim them in BKn. BZo
                            ' keeps the file element number and the block, but no reverse map like
                            ' BKi is built for elements.
                            Do While iGef = 0
                                iFn = iFn + 1
                                If iFn > MaxElKn Then
                                    iGef = 1
                                    ' When element slots run out, control jumps to the element
                                    ' removal label, which then falls into node removal.
                                    GoTo EL_max_Erreicht
                                End If
                                If BZo(iFn, 1) = 0 Then
                                    iGef = 1
                                    BZo(iFn, 1) = iEl
                                    BZo(iFn, 2) = iBlock
                                    iE = iFn
                                End If
                            Loop
                        Else

                            ' Without slot mapping, the element number in the block is used as the
                            ' ElPar row. A repeated number overwrites the earlier row, while Pa(1)
                            ' still counts it again.
                            iE = iEl
                        End If

                        i2 = SZo_Block(iBlock, iEl) + 2
                        ' In block mode all 23 element columns are copied as stored, including
                        ' node references and assignment fields.
                        For i3 = 1 To 23

                            ' ElPar_Block rows are addressed by position plus two, matching the
                            ' node rows in KnKLS_Block.
                            ElPar(iE, i3) = ElPar_Block(iBlock, i2, i3)
                        Next i3

                        ' Columns 4 to 23 are all treated as node references, including 12 to 23,
                        ' which are filled from the assignment records. For type 3, each reference
                        ' is rewritten to its slot through BKi. A node that was not loaded in this
                        ' call maps to 0, stays unlisted, and is not counted at any node.
                        For i4 = 4 To 23

                            ' iKn takes the number stored in column i4. Columns 1 to 3 are outside
                            ' this loop, so element type, material and averaging are never
                            ' translated or counted.
                            iKn = ElPar(iE, i4)

                            If AG_Typ = 3 Then
                                If iKn <> 0 Then

                                    iZ = BKi(iKn)   'iZ ist die umgesetzte Knotennummer
                                    ElPar(iE, i4) = iZ
                                Else

                                    iZ = 0

                                End If : iKn = iZ
                            End If
                            ' Without type 3, references of 0 or less are skipped, and any
                            ' positive number is used directly as a KnPar row.
                            If iKn > 0 Then

                                iR = KnPar(iKn, 16) + 1   'Zaehlt die angeschlossenen Elemente am Knoten
                                ' Each node stores at most 16 attached elements. A 17th is neither
                                ' stored nor counted. The list runs downward from column 15:
                                ' element number iR goes to column 16 - iR, so iR = 1 lands in
                                ' column 15 and iR = 16 in column 0. Column 16 holds the count.
                                If iR <= 16 Then

                                    KnPar(iKn, 16) = iR
                                    ' Example: a node already listing three elements has count 3.
                                    ' The fourth element gives iR = 4, is stored in column 12, and
                                    ' sets the count to 4.
                                    KnPar(iKn, -(7 + iR) + 23) = iE 'Zuordnen der angeschlossenen Elemente am Knoten
                                End If
                            End If

                        Next i4
                    End If
                Next iEl

            Else

                ' In the file branch, counting and slot claiming work as in the block branch. The
                ' element number is the SZo index position i1.
                For i1 = 1 To MaxElKn
                    If SZo(i1) > 0 Then

                        Pa(1) = Pa(1) + 1
                        If AG_Typ = 3 Then  'FEM-ZB
                            iGef = 0
                            Do While iGef = 0
                                iFn = iFn + 1
                                If iFn > MaxElKn Then
                                    iGef = 1
                                    GoTo EL_max_Erreicht
                                End If

                                If BZo(iFn, 1) = 0 Then
                                    iGef = 1
                                    BZo(iFn, 1) = i1
                                    BZo(iFn, 2) = iBlock
                                    iE = iFn
                                End If
                            Loop
                        Else
                            iE = i1
                        End If

                        ' Each element record is read from HTREC(SZo(i1) + 2). Example: an index
                        ' entry of 3 reads HTREC(5).
                        iZr = SZo(i1) + 2
                        ' Element type takes three columns from column 10, and every other field
                        ' is six wide. Node k of the eight is read from column 31 + 6·(k − 1), so
                        ' node 1 starts at 31 and node 8 at 73.
                        ElPar(iE, 1) = Str2Val(Mid(HTREC(iZr), 10, 3))    'ZOR  El-Typ
                        ElPar(iE, 2) = Str2Val(Mid(HTREC(iZr), 15, 6))    'ZOR  Matnumm
                        ElPar(iE, 3) = Str2Val(Mid(HTREC(iZr), 23, 6))    'ZOR  Averaging
                        ElPar(iE, 4) = Str2Val(Mid(HTREC(iZr), 31, 6))    'ZOR  Knoten1
                        ElPar(iE, 5) = Str2Val(Mid(HTREC(iZr), 37, 6))    'ZOR  Knoten2
                        ElPar(iE, 6) = Str2Val(Mid(HTREC(iZr), 43, 6))    'ZOR  Knoten3
                        ElPar(iE, 7) = Str2Val(Mid(HTREC(iZr), 49, 6))    'ZOR  Knoten4
                        ElPar(iE, 8) = Str2Val(Mid(HTREC(iZr), 55, 6))    'ZOR  Knoten5
                        ElPar(iE, 9) = Str2Val(Mid(HTREC(iZr), 61, 6))    'ZOR  Knoten6
                        ElPar(iE, 10) = Str2Val(Mid(HTREC(iZr), 67, 6))    'ZOR  Knoten7
                        ElPar(iE, 11) = Str2Val(Mid(HTREC(iZr), 73, 6))    'ZOR  Knoten8

                        ' SNN still holds the ZuD index from the FOpen at 654. The KLD read at 837
                        ' overwrites it, so this lookup must stay before that read. Field 2
                        ' selects the record. A zero index entry gives ZoNN = 2, which zeroes
                        ' fields 12 to 19.
                        ZoNN = SNN(ElPar(iE, 2))
                        ' Adding two turns the index entry into a KnREC row. A result above 2
                        ' means the entry was positive. A zero or negative entry takes the zeroing
                        ' branch.
                        ZoNN = ZoNN + 2
                        If ZoNN > 2 Then
                            ' Fields 12 to 19 come from eight six-wide fields starting at column
                            ' 15. Field 12 + m starts at column 15 + 6·m, so field 19 starts at
                            ' 57.
                            ElPar(iE, 12) = Str2Val(Mid(KnREC(ZoNN), 15, 6))
                            ElPar(iE, 13) = Str2Val(Mid(KnREC(ZoNN), 21, 6))
                            ElPar(iE, 14) = Str2Val(Mid(KnREC(ZoNN), 27, 6))
                            ElPar(iE, 15) = Str2Val(Mid(KnREC(ZoNN), 33, 6))
                            ElPar(iE, 16) = Str2Val(Mid(KnREC(ZoNN), 39, 6))
                            ElPar(iE, 17) = Str2Val(Mid(KnREC(ZoNN), 45, 6))
                            ElPar(iE, 18) = Str2Val(Mid(KnREC(ZoNN), 51, 6))
                            ElPar(iE, 19) = Str2Val(Mid(KnREC(ZoNN), 57, 6))
                            ' The record's last field, at columns 65 to 70, replaces ZoNN. Only
                            ' element type 22 uses it, as the entry to look up for fields 20 to
                            ' 23.
                            ZoNN = Str2Val(Mid(KnREC(ZoNN), 65, 6))
                        Else
                            For iZr = 12 To 19
                                ElPar(iE, iZr) = 0
                            Next iZr
                            ' −1 marks that no link was read. The type 22 step below maps it to 0
                            ' and zeroes fields 20 to 23 without an index lookup.
                            ZoNN = -1
                        End If
                        ' For other element types, fields 20 to 23 are not written here. After a
                        ' full load they hold the zeros left by the ReDim of ElPar.
                        If ElPar(iE, 1) = 22 Then
                            ' A link of 0 or more is itself used as an SNN index, so the second
                            ' ZuD record is found the same way as the first one was found from
                            ' field 2.
                            If ZoNN >= 0 Then ZoNN = SNN(ZoNN) Else ZoNN = 0
                            ZoNN = ZoNN + 2
                            If ZoNN > 2 Then
                                ' Only four fields are taken from the second record, at columns
                                ' 15, 21, 27 and 33.
                                ElPar(iE, 20) = Str2Val(Mid(KnREC(ZoNN), 15, 6))
                                ElPar(iE, 21) = Str2Val(Mid(KnREC(ZoNN), 21, 6))
                                ElPar(iE, 22) = Str2Val(Mid(KnREC(ZoNN), 27, 6))
                                ElPar(iE, 23) = Str2Val(Mid(KnREC(ZoNN), 33, 6))
                            Else
                                For iZr = 20 To 23
                                    ElPar(iE, iZr) = 0
                                Next iZr
                            End If
                        End If        'El Typ = 22

                        ' Translation and attachment counting work as in the block branch. In this
                        ' branch, fields 12 to 23 taken from the ZuD records are also counted as
                        ' node references.
                        For i4 = 4 To 23

                            iKn = ElPar(iE, i4)

                            If AG_Typ = 3 Then
                                If iKn <> 0 Then

                                    iZ = BKi(iKn)
                                    ElPar(iE, i4) = iZ
                                Else

                                    iZ = 0

                                End If : iKn = iZ
                            End If

                            If iKn > 0 Then

                                iR = KnPar(iKn, 16) + 1
                                If iR <= 16 Then

                                    KnPar(iKn, 16) = iR
                                    KnPar(iKn, -(7 + iR) + 23) = iE
                                End If
                            End If
                        Next i4

                    End If

                Next i1
            End If

            'Sichern Art der Vorgaben in zkl KVGD KFDD S
            ReDim SKl(MaxElKn)
            ' Only the first pass runs. i1 = 1 puts the three values in components 1 to 3.
            For i1 = 1 To 1
                If i1 = 1 Then
                    If Pa(99) = 0 Then
                        Name_KG = "" : Name_ID = "" : Name_HT = ""
                        ' FOpen with code 8 makes SNN the KLD index, replacing the ZuD index. From
                        ' here on every condition file is read through SNN in turn, so each file's
                        ' loop must finish before the next FOpen.
                        FOpen(DFile, 8, 255, MaxElKn, SFile, Name_KG, Name_ID, Name_HT, SNN, iStat)
                        ' KLD records replace the element records in HTREC.
                        DAT_KLD.DAT_KLD_oeffnen_txt(DFile, HTREC)
                    Else
                        Stop
                    End If
                End If
                If i1 = 2 Then
                    Stop
                End If
                If i1 = 3 Then
                    Stop
                End If
                If i1 = 4 Then
                    Stop
                End If
                ' Only the first index entry is tested. If it is 0, the whole file is treated as
                ' empty.
                If SNN(1) <> 0 Then
                    ' Every index position is scanned. The loop index serves only to look up SNN;
                    ' the record position stored there selects the record.
                    For i2 = 1 To MaxElKn
                        If SNN(i2) > 0 Then     'Anzahl
                            If Pa(99) = 2 And i1 = 1 Then
                                Stop
                            Else

                                ' Pa(73) = 1 is the five-digit layout, which A02 sets before every
                                ' save. It is the only layout parsed here.
                                If Pa(73) = 1 Then

                                    ' Fields: first node at column 10 and last node at 18, six
                                    ' wide each, then three 14-wide values at 26, 42 and 58.
                                    ' Example: first 12 and last 15 apply the values to nodes 12,
                                    ' 13, 14 and 15. If the first exceeds the last, no node is
                                    ' touched.
                                    i3 = SNN(i2) + 2
                                    i4 = Str2Val(Mid(HTREC(i3), 10, 6))
                                    i5 = Str2Val(Mid(HTREC(i3), 18, 6))
                                    Vx(1) = Str2Val(Mid(HTREC(i3), 26, 14))
                                    Vx(2) = Str2Val(Mid(HTREC(i3), 42, 14))
                                    Vx(3) = Str2Val(Mid(HTREC(i3), 58, 14))

                                End If
                                If Pa(73) = 0 Then
                                    Stop
                                End If
                            End If
                            ' Each record covers the node range i4 to i5 inclusive. With type 3,
                            ' numbers outside 1 to 99999 or not loaded in this call map to 0 and
                            ' are skipped.
                            For j = i4 To i5
                                ' For type 3, file node numbers are translated through BKi before
                                ' use, as element references are.
                                If AG_Typ = 3 Then
                                    If j > 0 And j <= MaxElKn Then
                                        jj = BKi(j)
                                    Else
                                        jj = 0
                                    End If
                                Else
                                    jj = j
                                End If
                                ' Without type 3, a node number outside 1 to MaxElKn is skipped
                                ' rather than stored.
                                If jj > 0 And jj <= MaxElKn Then
                                    For c = 1 To 3

                                        k = c + (i1 - 1) * 3   'Komponente
                                        ' Values within 1E-6 of zero count as not given. Such a
                                        ' component is not stored, not marked, and does not mark
                                        ' the node.
                                        If Math.Abs(Vx(c)) > 0.000001 Then

                                            ' KLD values go to KnKLS layer 2, component k. A
                                            ' second record covering the same node and component
                                            ' overwrites the stored value.
                                            KnKLS(2, jj, k) = Vx(c)
                                            If KnInf(jj, k, 1) = False Then
                                                ' Per component, KnPar column k + 23 sums markers:
                                                ' +10 for each KLD entry, -2 for each VGD entry and
                                                ' +100 for each FDD entry. Each is added only while
                                                ' KnInf for that layer is False. Example: a
                                                ' component named once in KLD and once in FDD ends
                                                ' at 110. A node covered by two KLD records gets +10
                                                ' twice.
                                                KnPar(jj, k + 23) = KnPar(jj, k + 23) + 10
                                            Else
                                                Stop
                                            End If
                                            ' SKl was cleared just before this loop. After it,
                                            ' SKl(jj) = 1 marks exactly the nodes with at least
                                            ' one component above the 1E-6 threshold.
                                            SKl(jj) = 1   'Knoten mit Vorgabe
                                        End If

                                    Next c

                                End If
                            Next j
                        End If
                    Next i2
                End If
            Next i1

            'Sichern Art der Vorgaben in zkl KVGD KFDD S
            ReDim SKv(MaxElKn)
            ' SKv, STp and SFt are cleared together before the VGD read.
            ReDim STp(MaxElKn)
            ReDim SFt(MaxElKn)
            For i1 = 1 To 1
                For i2 = 1 To 1
                    If i1 = 1 And i2 = 1 Then
                        If Pa(99) = 0 Then
                            Name_KG = "" : Name_ID = "" : Name_HT = ""
                            ' FOpen with code 11 makes SNN the VGD index, replacing the KLD index.
                            ' The VGD records go to HTREC.
                            FOpen(DFile, 11, 255, MaxElKn, SFile, Name_KG, Name_ID, Name_HT, SNN, iStat)
                            DAT_VGD.DAT_VGD_oeffnen_txt(DFile, HTREC)
                        Else
                            Stop
                        End If
                    End If
                    If i1 = 1 And i2 = 2 Then
                        Stop
                    End If
                    If i1 = 1 And i2 = 3 Then
                        Stop
                    End If
                    If i1 = 1 And i2 = 4 Then
                        Stop
                    End If
                    If i1 = 2 And i2 = 1 Then
                        Stop
                    End If
                    If i1 = 2 And i2 = 2 Then
                        Stop
                    End If
                    If i1 = 2 And i2 = 3 Then
                        Stop
                    End If
                    If i1 = 2 And i2 = 4 Then
                        Stop
                    End If
                    If i1 = 3 And i2 = 1 Then
                        Stop
                    End If
                    If i1 = 3 And i2 = 2 Then
                        Stop
                    End If
                    If i1 = 3 And i2 = 3 Then
                        Stop
                    End If
                    If i1 = 3 And i2 = 4 Then
                        Stop
                    End If
                    If SNN(1) <> 0 Then
                        For i3 = 1 To MaxElKn
                            If SNN(i3) > 0 Then     'Anzahl
                                If Pa(99) = 2 And i2 = 1 And i1 = 1 Then
                                    Stop
                                Else

                                    If Pa(73) = 1 Then

                                        ' VGD fields: the nodes sit at columns 10 and 18 as in
                                        ' KLD. The values are kept as 13-character text from
                                        ' columns 27, 43 and 59, one column later and one shorter
                                        ' than KLD's 14-wide numbers. That way a blank field can
                                        ' be told apart from a written value.
                                        i6 = SNN(i3) + 2
                                        i4 = Str2Val(Mid(HTREC(i6), 10, 6))
                                        i5 = Str2Val(Mid(HTREC(i6), 18, 6))
                                        VxTxt(1) = Mid(HTREC(i6), 27, 13)
                                        VxTxt(2) = Mid(HTREC(i6), 43, 13)
                                        VxTxt(3) = Mid(HTREC(i6), 59, 13)

                                    End If
                                    If Pa(73) = 0 Then
                                        Stop
                                    End If
                                End If
                                ' Uses the same inclusive node range and the same BKi translation
                                ' as the KLD loop.
                                For j = i4 To i5
                                    If AG_Typ = 3 Then
                                        If j > 0 And j <= MaxElKn Then
                                            jj = BKi(j)
                                        Else
                                            jj = 0
                                        End If
                                    Else
                                        jj = j
                                    End If
                                    If Pa(99) = 2 And i2 = 1 And i1 = 1 Then
                                        For c = 1 To 3

                                            k = c
                                            ii = 3
                                            If jj > 0 And jj <= MaxElKn Then

                                                If Vi(c) = 0 Then

                                                    KnKLS(ii, jj, k) = Vi(c)

                                                    If KnInf(jj, k, ii - 1) = False Then
                                                        KnPar(jj, k + 23) = KnPar(jj, k + 23) - (ii - 1)
                                                    End If

                                                End If


                                                If i1 = 1 Then
                                                    SKv(jj) = 1
                                                End If

                                            End If

                                        Next c
                                    Else
                                        ' Only the five-digit layout (Pa(73) = 1) is parsed,
                                        ' matching the format A02 writes.
                                        If Pa(73) = 1 Then

                                            For c = 1 To 3

                                                ' i1 and i2 are both 1, so k = c and ii = 3. VGD
                                                ' values therefore land in KnKLS layer 3, and each
                                                ' marked component subtracts 2.
                                                k = c + (i2 - 1) * 3
                                                ii = i1 + 2

                                                If jj > 0 And jj <= MaxElKn Then
                                                    ' Unlike KLD and FDD, a written zero here is stored
                                                    ' and marked. Only a field of exactly 13 spaces
                                                    ' counts as empty.
                                                    If VxTxt(c) <> "             " Then
                                                        KnKLS(ii, jj, k) = Str2Val(VxTxt(c))

                                                        If KnInf(jj, k, ii - 1) = False Then
                                                            ' Worked marker sums: a component named in KLD and
                                                            ' in VGD ends at 10 − 2 = 8. One named in KLD, VGD
                                                            ' and FDD ends at 10 − 2 + 100 = 108.
                                                            KnPar(jj, k + 23) = KnPar(jj, k + 23) - (ii - 1)
                                                        End If
                                                    End If

                                                    ' With i1 fixed at 1, only SKv is set here. STp and
                                                    ' SFt keep the zeros from the ReDim above. The node
                                                    ' is marked even when all three fields are blank.
                                                    If i1 = 1 Then
                                                        SKv(jj) = 1
                                                    End If
                                                    If i1 = 2 Then
                                                        STp(jj) = 1
                                                    End If
                                                    If i1 = 3 Then
                                                        SFt(jj) = 1
                                                    End If

                                                End If

                                            Next c
                                        End If
                                        If Pa(73) = 0 Then

                                            For c = 1 To 3

                                                k = c + (i2 - 1) * 3
                                                ii = i1 + 2

                                                If jj > 0 And jj <= MaxElKn Then
                                                    Stop
                                                    If VxAlt(c) <> "          " Then
                                                        Stop

                                                        If KnInf(jj, k, ii - 1) = False Then
                                                            KnPar(jj, k + 23) = KnPar(jj, k + 23) - (ii - 1)
                                                        End If
                                                    End If

                                                    If i1 = 1 Then
                                                        SKv(jj) = 1
                                                    End If
                                                    If i1 = 2 Then
                                                        STp(jj) = 1
                                                    End If
                                                    If i1 = 3 Then
                                                        SFt(jj) = 1
                                                    End If

                                                End If
                                            Next c
                                        End If
                                    End If
                                Next j
                            End If
                        Next i3
                    End If
                Next i2
            Next i1

            ' SKf is cleared before the FDD read. Afterwards it marks the nodes with at least one
            ' FDD component above the threshold.
            ReDim SKf(MaxElKn) 'Anzahl Vorg. Knot
            For i1 = 1 To 1
                If i1 = 1 Then
                    If Pa(99) = 0 Then
                        Name_KG = "" : Name_ID = "" : Name_HT = ""
                        ' FOpen with code 13 makes SNN the FDD index, and the FDD records replace
                        ' the VGD records in HTREC.
                        FOpen(DFile, 13, 255, MaxElKn, SFile, Name_KG, Name_ID, Name_HT, SNN, iStat)
                        DAT_FDD.DAT_FDD_oeffnen_txt(DFile, HTREC)
                    Else
                        Stop
                    End If
                End If
                If i1 = 2 Then
                    Stop
                End If
                If i1 = 3 Then
                    Stop
                End If
                If i1 = 4 Then
                    Stop
                End If
                If SNN(1) <> 0 Then
                    For i2 = 1 To MaxElKn
                        If SNN(i2) > 0 Then
                            If Pa(99) = 2 And i1 = 1 Then
                                Stop
                            Else

                                If Pa(73) = 1 Then

                                    ' FDD records use the KLD layout: nodes at columns 10 and 18,
                                    ' then three 14-wide values at 26, 42 and 58.
                                    i3 = SNN(i2) + 2
                                    i4 = Str2Val(Mid(HTREC(i3), 10, 6))
                                    i5 = Str2Val(Mid(HTREC(i3), 18, 6))
                                    Vx(1) = Str2Val(Mid(HTREC(i3), 26, 14))
                                    Vx(2) = Str2Val(Mid(HTREC(i3), 42, 14))
                                    Vx(3) = Str2Val(Mid(HTREC(i3), 58, 14))

                                End If
                                If Pa(73) = 0 Then
                                    Stop
                                End If
                            End If
                            ' Uses the same inclusive node range and the same BKi translation as
                            ' KLD and VGD.
                            For j = i4 To i5
                                If AG_Typ = 3 Then
                                    If j > 0 And j <= MaxElKn Then
                                        jj = BKi(j)
                                    Else
                                        jj = 0
                                    End If
                                Else
                                    jj = j
                                End If
                                If jj > 0 And jj <= MaxElKn Then
                                    For c = 1 To 3

                                        k = c + (i1 - 1) * 3
                                        ' The same 1E-6 rule as KLD applies. Values go to KnKLS
                                        ' layer 6, and KnInf layer 5 decides whether 100 is added.
                                        If Math.Abs(Vx(c)) > 0.000001 Then
                                            KnKLS(6, jj, k) = Vx(c)
                                            If KnInf(jj, k, 5) = False Then
                                                KnPar(jj, k + 23) = KnPar(jj, k + 23) + 100
                                            End If
                                            ' Only components above the threshold mark the node. A
                                            ' record whose three values all lie within 1E-6 of
                                            ' zero leaves SKf unset for its nodes.
                                            SKf(jj) = 1

                                        End If

                                    Next c

                                End If
                            Next j
                        End If
                    Next i2
                End If
            Next i1
            ' Type 3 ends loading here. It reads the GED block data at Lab_EBENE and keeps the
            ' material and iteration data already held.
            If AG_Typ = 3 Then GoTo Lab_EBENE

            ' Only full loads reach the material files. Types 1, 3 and 4 have already gone to
            ' Lab_EBENE.
            If Pa(99) = 0 Then
                Name_KG = "" : Name_ID = "" : Name_HT = ""
                ' FOpen with code 14 and a range of 99 fills SMa, so at most 99 material rows are
                ' read.
                FOpen(DFile, 14, 255, 99, SFile, Name_KG, Name_ID, Name_HT, SMa, iStat)
                DAT_MKD.DAT_MKD_oeffnen_txt(DFile, HTREC)
            Else
                Stop
            End If
            ' As with the condition files, only the first index entry is tested. If it is 0, no
            ' material row is read.
            If SMa(1) <> 0 Then

                ' Nothing in this method clears MaPar, so a row whose index entry is 0 keeps the
                ' values it held before.
                For i1 = 1 To 99
                    If SMa(i1) > 0 Then

                        ' The MaPar row is the position i1 in the index array.
                        i2 = SMa(i1) + 2

                        i3 = Str2Val(Mid(HTREC(i2), 2, 6))

                        ' MKD fills MaPar columns 1, 4, 7 and 8. M2D below fills columns 2, 5, 3
                        ' and 6.
                        MaPar(i1, 1) = Str2Val(Mid(HTREC(i2), 10, 16))
                        ' Field widths differ per column: 16 from column 10, then 11 from 28, 12
                        ' from 41 and 15 from 55.
                        MaPar(i1, 4) = Str2Val(Mid(HTREC(i2), 28, 11))
                        MaPar(i1, 7) = Str2Val(Mid(HTREC(i2), 41, 12))
                        MaPar(i1, 8) = Str2Val(Mid(HTREC(i2), 55, 15))
                    End If
                Next i1

            End If

            If Pa(99) = 0 Then
                Name_KG = "" : Name_ID = "" : Name_HT = ""
                ' FOpen with code 81 fills SM2. MKD and M2D values for position i1 share row i1 of
                ' MaPar.
                FOpen(DFile, 81, 255, 99, SFile, Name_KG, Name_ID, Name_HT, SM2, iStat)
                DAT_M2D.DAT_M2D_oeffnen_txt(DFile, HTREC)
            Else
                Stop
            End If
            If SM2(1) <> 0 Then

                For i1 = 1 To 99
                    If SM2(i1) > 0 Then
                        If Pa(99) = 2 Then
                            Stop
                        Else

                            i2 = SM2(i1) + 2

                            i3 = Str2Val(Mid(HTREC(i2), 2, 6))

                            ' M2D widths are 16 from column 10, 11 from 28, 16 from 41 and 11 from
                            ' 59. They go to MaPar columns in the order 2, 5, 3, 6.
                            MaPar(i1, 2) = Str2Val(Mid(HTREC(i2), 10, 16))
                            MaPar(i1, 5) = Str2Val(Mid(HTREC(i2), 28, 11))
                            MaPar(i1, 3) = Str2Val(Mid(HTREC(i2), 41, 16))
                            MaPar(i1, 6) = Str2Val(Mid(HTREC(i2), 59, 11))
                        End If
                    End If
                Next i1

            End If
            If Pa(99) = 0 Then
                Name_KG = "" : Name_ID = "" : Name_HT = ""
                ' FOpen with code 15 fills SMi, the index of the iteration file.
                FOpen(DFile, 15, 255, 99, SFile, Name_KG, Name_ID, Name_HT, SMi, iStat)
                DAT_IMD.DAT_IMD_oeffnen_txt(DFile, HTREC)
            Else
                Stop
            End If


            ' Uses the same first-entry test as the other files. ItPar is not cleared here either,
            ' so rows without a record keep their earlier values.
            If SMi(1) <> 0 Then

                For i1 = 1 To 99
                    If SMi(i1) > 0 Then

                        i2 = SMi(i1) + 2

                        i3 = Str2Val(Mid(HTREC(i2), 2, 6))

                        ' Three 16-wide fields at columns 10, 28 and 46 fill ItPar columns 1 to 3
                        ' of row i1.
                        ItPar(i1, 1) = Str2Val(Mid(HTREC(i2), 10, 16))
                        ItPar(i1, 2) = Str2Val(Mid(HTREC(i2), 28, 16))
                        ItPar(i1, 3) = Str2Val(Mid(HTREC(i2), 46, 16))
                    End If
                Next i1

            End If

            ' Skips the two removal labels, which are reached only from the slot searches.
            GoTo Lab_EBENE
' Removes every element of the current block: its ElPar row, its BZo entry and its share of Pa(1).
' Execution then falls through into Knot_max_Erreicht, so the block's nodes are removed as well.
EL_max_Erreicht:
            Stop
            'Elemente durchlaufen und die des Blocks rausnehmen
            If AG_Typ = 3 Then
                ' Every slot is scanned and matched on the block number in BZo column 2. Elements
                ' held from an earlier call with the same iBlock are removed as well.
                For iEl = 1 To MaxElKn

                    If BZo(iEl, 2) = iBlock Then
                        For iZo = 1 To 23
                            ElPar(iEl, iZo) = 0
                        Next iZo
                        BZo(iEl, 1) = 0
                        BZo(iEl, 2) = 0
                        ' Pa(1) drops by one per removed row, undoing the counts made for that
                        ' block.
                        Pa(1) = Pa(1) - 1
                    End If

                Next iEl
            End If
' Also reached directly when node slots run out. In that case no element of the block has been
' read.
Knot_max_Erreicht:
            Stop

            'Knoten durchlaufen und die des Blocks rausnehmen
            If AG_Typ = 3 Then
                ' Nodes are matched the same way, on BKn column 2. The KnPar rows cleared with
                ' them include the attachment entries made by the block's elements.
                For iKn = 1 To MaxElKn

                    If BKn(iKn, 2) = iBlock Then
                        ' Components 1 to 12 of all six KnKLS layers are zeroed for each removed
                        ' slot.
                        For iZo = 1 To 12
                            KnKLS(1, iKn, iZo) = 0
                            KnKLS(2, iKn, iZo) = 0
                            KnKLS(3, iKn, iZo) = 0
                            KnKLS(4, iKn, iZo) = 0
                            KnKLS(5, iKn, iZo) = 0
                            KnKLS(6, iKn, iZo) = 0
                        Next iZo
                        ' iZo + 23 runs from 0 to 35, covering every KnPar column. That clears the
                        ' element list, the count and the condition codes 24 to 35.
                        For iZo = -23 To 12
                            KnPar(iKn, iZo + 23) = 0
                        Next iZo
                        BKn(iKn, 1) = 0
                        BKn(iKn, 2) = 0
                        ' Pa(4) drops by one per removed node, and the slot becomes free for the
                        ' next search.
                        Pa(4) = Pa(4) - 1
                    End If

                Next iKn
            End If

        End If
Lab_EBENE:

        ' Types other than 3 and 4 pass through here with no effect. For type 1 this is the end of
        ' the call, and for a full load it is the end after the iteration data.
        If AG_Typ = 3 Then
            ' In block mode no GED file is read, and the block arrays stay as cleared at the top.
            If Pa(63) = 2 Then  'Blocks
            Else
                Name_KG = "" : Name_ID = "" : Name_HT = ""
                ' FOpen with code 29 fills SGe, and the GED records go to HTREC.
                FOpen(DFile, 29, 255, MaxElKn, SFile, Name_KG, Name_ID, Name_HT, SGe, iStat)
                DAT_GED.DAT_GED_oeffnen_txt(DFile, HTREC)

                ' Records are handled in index order. When two records set the same target, the
                ' one at the later index position wins.
                For i1 = 1 To MaxElKn
                    If SGe(i1) > 0 Then

                        i2 = SGe(i1) + 2
                        ' Layout: iSE at column 3, a 3-digit point index at 4 and a 3-digit
                        ' function index at 7. The record letter is at 13. Four integers follow at
                        ' 17, 23, 29 and 35, then four decimals at 44, 53, 62 and 71.
                        iSE = Str2Val(Mid(HTREC(i2), 3, 1))
                        NoSpaceSE = Str2Val(Mid(HTREC(i2), 4, 3))
                        NoFunk = Str2Val(Mid(HTREC(i2), 7, 3))
                        SELK = Mid(HTREC(i2), 13, 1)
                        XBB = Str2Val(Mid(HTREC(i2), 17, 5))
                        YBB = Str2Val(Mid(HTREC(i2), 23, 5))
                        ZBB = Str2Val(Mid(HTREC(i2), 29, 5))
                        TBB = Str2Val(Mid(HTREC(i2), 35, 5))
                        ' The four decimal fields are eight wide each, at columns 44, 53, 62 and
                        ' 71.
                        Wert1 = Str2Val(Mid(HTREC(i2), 44, 8))
                        Wert2 = Str2Val(Mid(HTREC(i2), 53, 8))
                        Wert3 = Str2Val(Mid(HTREC(i2), 62, 8))
                        Wert4 = Str2Val(Mid(HTREC(i2), 71, 8))

                        ' The letter in column 13 selects the target set, compared
                        ' case-sensitively. iSE 1 sets the header values, iSE 2 one point or one
                        ' function row, and iSE 3 a third coordinate set.
                        If SELK = "A" Then
                            If iSE = 1 Then
                                BSka(1) = XBB
                                BSka(2) = YBB
                                BSka(3) = ZBB
                                ' iForm and BPa are set only by a kind A record with iSE 1. They
                                ' are not cleared at the top of A01, so without such a record they
                                ' keep earlier values.
                                iForm = TBB
                                ' iForm is at least 1. A zero or negative value in the file
                                ' becomes 1.
                                If iForm <= 0 Then iForm = 1
                                ' Adding 0.1 before Int keeps a stored value just below a whole
                                ' number on that number. Example: 2.95 gives Int(3.05) = 3, while
                                ' 2.8 gives 2.
                                BPa = Int(Wert1 + 0.1)
                            End If
                            If iSE = 2 Then

                                ' Point and function indices can reach 999. BMat and BPar end at
                                ' 50, BFei and BLoe at 150, and the 156×3 arrays at 156. An index
                                ' above these bounds raises IndexOutOfRangeException.
                                If NoSpaceSE > 0 Then
                                    ' Example: an A record with iSE 2, point index 7 and function
                                    ' index 3 sets BMat(7) from the first integer and BPar(3) from
                                    ' the first decimal. An index of 0 leaves that array alone.
                                    BMat(NoSpaceSE) = XBB
                                End If
                                If NoFunk > 0 Then
                                    BPar(NoFunk) = Wert1
                                End If
                            End If
                        End If

                        If SELK = "B" Then
                            If iSE = 1 Then
                                ' For kind B, iSE 1 sets the counts BAnz and BAuf from the first
                                ' two integers, and iSE 2 fills BFei from the first integer. Kind
                                ' B has no iSE 3 case.
                                BAnz = XBB
                                BAuf = YBB
                            End If
                            If iSE = 2 Then
                                If NoSpaceSE > 0 Then
                                    BFei(NoSpaceSE) = XBB
                                End If
                            End If
                        End If

                        If SELK = "L" Then
                            If iSE = 1 Then
                                ' Kind L follows B with a single count, BAnzE, and the list BLoe.
                                BAnzE = XBB
                            End If
                            If iSE = 2 Then
                                If NoSpaceSE > 0 Then
                                    BLoe(NoSpaceSE) = XBB
                                End If
                            End If
                        End If

                        If SELK = "C" Then
                            If iSE = 1 Then
                                ' Kinds C to G share one layout. iSE 1 sets four scalars from XBB,
                                ' YBB, ZBB and TBB. iSE 2 stores the three integers as point
                                ' NoSpaceSE and the first three decimals as function row NoFunk.
                                ' iSE 3 stores the three integers in the Z array. Example: a C
                                ' record with iSE 2, point 4 and function 0 sets BLE(4, 1 to 3)
                                ' and leaves BLL unchanged.
                                BL1 = XBB
                                BL2 = YBB
                                BL3 = ZBB
                                BL5 = TBB
                            End If
                            If iSE = 2 Then

                                If NoSpaceSE > 0 Then
                                    BLE(NoSpaceSE, 1) = XBB   'Eingabe-Punkt
                                    BLE(NoSpaceSE, 2) = YBB
                                    BLE(NoSpaceSE, 3) = ZBB
                                End If
                                If NoFunk > 0 Then
                                    BLL(NoFunk, 1) = Wert1    'Kennwerte
                                    BLL(NoFunk, 2) = Wert2
                                    BLL(NoFunk, 3) = Wert3

                                End If
                            End If
                            If iSE = 3 Then
                                If NoSpaceSE > 0 Then
                                    BLZ(NoSpaceSE, 1) = XBB
                                    BLZ(NoSpaceSE, 2) = YBB
                                    BLZ(NoSpaceSE, 3) = ZBB
                                End If
                            End If
                        End If

                        '1) Verschiebungsrandbedingung
                        If SELK = "D" Then

                            If iSE = 1 Then
                                ' Kind D uses the layout of kind C and fills the BV scalars and
                                ' the BVE, BVL and BVZ arrays.
                                BV1 = XBB
                                BV2 = YBB
                                BV3 = ZBB
                                BV5 = TBB
                            End If
                            If iSE = 2 Then

                                If NoSpaceSE > 0 Then
                                    BVE(NoSpaceSE, 1) = XBB   'Eingabe-Punkt
                                    BVE(NoSpaceSE, 2) = YBB
                                    BVE(NoSpaceSE, 3) = ZBB
                                End If
                                If NoFunk > 0 Then
                                    BVL(NoFunk, 1) = Wert1    'Kennwerte
                                    BVL(NoFunk, 2) = Wert2
                                    BVL(NoFunk, 3) = Wert3

                                End If
                            End If
                            If iSE = 3 Then

                                If NoSpaceSE > 0 Then
                                    BVZ(NoSpaceSE, 1) = XBB
                                    BVZ(NoSpaceSE, 2) = YBB
                                    BVZ(NoSpaceSE, 3) = ZBB
                                End If
                            End If
                        End If

                        '2) Kraft-Vorgabe
                        If SELK = "E" Then
                            If iSE = 1 Then
                                ' Kind E uses the layout of kind C and fills the BF scalars and
                                ' the BFE, BFL and BFZ arrays.
                                BF1 = XBB
                                BF2 = YBB
                                BF3 = ZBB
                                BF5 = TBB
                            End If
                            If iSE = 2 Then

                                If NoSpaceSE > 0 Then
                                    BFE(NoSpaceSE, 1) = XBB   'Eingabe-Punkt
                                    BFE(NoSpaceSE, 2) = YBB
                                    BFE(NoSpaceSE, 3) = ZBB
                                End If
                                If NoFunk > 0 Then
                                    BFL(NoFunk, 1) = Wert1    'Kennwerte
                                    BFL(NoFunk, 2) = Wert2
                                    BFL(NoFunk, 3) = Wert3

                                End If
                            End If
                            If iSE = 3 Then

                                If NoSpaceSE > 0 Then
                                    BFZ(NoSpaceSE, 1) = XBB
                                    BFZ(NoSpaceSE, 2) = YBB
                                    BFZ(NoSpaceSE, 3) = ZBB
                                End If
                            End If
                        End If

                        '3) Zeit-Zuordnung
                        If SELK = "F" Then
                            If iSE = 1 Then
                                ' Kind F uses the layout of kind C and fills the BT scalars and
                                ' the BTE, BTL and BTZ arrays.
                                BT1 = XBB
                                BT2 = YBB
                                BT3 = ZBB
                                BT5 = TBB
                            End If
                            If iSE = 2 Then

                                If NoSpaceSE > 0 Then
                                    BTE(NoSpaceSE, 1) = XBB   'Eingabe-Punkt
                                    BTE(NoSpaceSE, 2) = YBB
                                    BTE(NoSpaceSE, 3) = ZBB
                                End If
                                If NoFunk > 0 Then
                                    BTL(NoFunk, 1) = Wert1    'Kennwerte
                                    BTL(NoFunk, 2) = Wert2
                                    BTL(NoFunk, 3) = Wert3

                                End If
                            End If
                            If iSE = 3 Then

                                If NoSpaceSE > 0 Then
                                    BTZ(NoSpaceSE, 1) = XBB
                                    BTZ(NoSpaceSE, 2) = YBB
                                    BTZ(NoSpaceSE, 3) = ZBB
                                End If
                            End If
                        End If

                        '4) Wärmemengenzufuhr
                        If SELK = "G" Then
                            If iSE = 1 Then
                                ' Kind G uses the layout of kind C and fills the BW scalars and
                                ' the BWE, BWL and BWZ arrays.
                                BW1 = XBB
                                BW2 = YBB
                                BW3 = ZBB
                                BW5 = TBB
                            End If
                            If iSE = 2 Then

                                If NoSpaceSE > 0 Then
                                    BWE(NoSpaceSE, 1) = XBB   'Eingabe-Punkt
                                    BWE(NoSpaceSE, 2) = YBB
                                    BWE(NoSpaceSE, 3) = ZBB
                                End If
                                If NoFunk > 0 Then
                                    BWL(NoFunk, 1) = Wert1    'Kennwerte
                                    BWL(NoFunk, 2) = Wert2
                                    BWL(NoFunk, 3) = Wert3

                                End If
                            End If
                            If iSE = 3 Then

                                If NoSpaceSE > 0 Then
                                    BWZ(NoSpaceSE, 1) = XBB
                                    BWZ(NoSpaceSE, 2) = YBB
                                    BWZ(NoSpaceSE, 3) = ZBB
                                End If
                            End If
                        End If

                    End If

                Next i1

            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the loaded data back to files. Type 5 writes only GED. Type 1 writes only PAD. Type 3
    ''' writes elements, conditions and nodes. Type 4 is treated as 3 with ProgType 1. Any other
    ''' type writes everything, then PAD.
    ''' </summary>
    Public Sub A02(ByVal Typ1 As Integer)
        Dim ZNN(99999) As Integer
        Dim ZNK(99999) As Integer
        Dim ZNP(3) As Integer
        Dim IZo2(2) As String
        Dim AG_TYP As Integer
        Dim ProgType As Integer
        ' AG_TYP is a working copy, so type 4 can become 3 while ProgType records that the call
        ' came in as type 4.
        AG_TYP = Typ1

        ProgType = 0
        ' Type 5 jumps past all writers to the end, where only GED is written.
        If AG_TYP = 5 Then GoTo Lab_Ende_A2
        If AG_TYP = 4 Then 'gedruckt
            ' ProgType 1 is passed to each writer below and is the only trace of type 4 after this
            ' point.
            ProgType = 1
            AG_TYP = 3
        End If

        ' Every file is written in the layout for Pa(73) = 1, labelled 5-digit in A02_1. That is
        ' also the only layout the readers in A01 parse without stopping.
        Pa(73) = 1 'SELBSTÄNDIG generierte Gitterknot Eingabedaten
        ' Type 1 goes straight to the PAD writer, matching A01, where type 1 reads only
        ' parameters.
        If AG_TYP = 1 Then GoTo Lab_PAD_A2
        ' Block mode (Pa(63) = 2) writes elements through the _Pa63 variant. This matches A01,
        ' which takes elements and nodes from the block arrays in that mode.
        If Pa(63) = 2 Then
            DAT_GEN_ZOD.DAT_ZOD_speichern_Pa63(AG_TYP, ProgType)
        Else
            DAT_GEN_ZOD.DAT_ZOD_speichern(AG_TYP, ProgType)
        End If
        If Pa(99) = 1 Then
            Stop
        End If


        ' Each writer receives 0 here, whatever the previous writer left in this variable.
        Dim maxXEinlesestufe As Integer = 0
        ' The condition writers run in the order KLD, VGD, FDD, the same order in which A01 reads
        ' them. Each receives the shared AG_TYP and ProgType.
        DAT_GEN_KLD.DAT_KLD_speichern(AG_TYP, ProgType, maxXEinlesestufe)
        If Pa(99) = 1 Then
            DAT_GEN_KLD.DAT_KLD_FFD_speichern(AG_TYP, ProgType, maxXEinlesestufe)
        End If
        maxXEinlesestufe = 0
        DAT_GEN_VGD.DAT_VGD_speichern(AG_TYP, ProgType, maxXEinlesestufe)
        If Pa(99) = 1 Then
            DAT_GEN_VGD.DAT_VGD_FFD_speichern(AG_TYP, ProgType, maxXEinlesestufe)
        End If
        maxXEinlesestufe = 0
        DAT_GEN_FDD.DAT_FDD_speichern(AG_TYP, ProgType, maxXEinlesestufe)
        If Pa(99) = 1 Then
            DAT_GEN_FDD.DAT_FDD_FFD_speichern(AG_TYP, ProgType, maxXEinlesestufe)
        End If
        ' Nodes are written through the PA63 variant in block mode, as elements are.
        If Pa(63) = 2 Then
            DAT_GEN_KDG.DAT_KGD_speichern_PA63(AG_TYP, ProgType)
        Else
            DAT_GEN_KDG.DAT_KGD_speichern(AG_TYP, ProgType)
        End If
        If Pa(99) = 1 Then
            DAT_GEN_KDG.DAT_KGD_FFD_speichern(AG_TYP, ProgType)
        End If
        ' Type 3 ends before the material, iteration and PAD files, matching A01, which does not
        ' reload them for type 3.
        If AG_TYP = 3 Then
            GoTo Lab_Ende_A2
        End If
        Dim mz, jj, k As Integer
        jj = 0
        If SGv(1) > 0 Then
            jj = jj + 1
            Stop
            For k = 1 To 81 + 1
            Next k
        End If
        If Pa(99) = 1 Then
            Stop
            If Pa(73) = 1 Then
            End If
            If Pa(73) = 0 Then
            End If
            jj = 0
            If SGv(1) > 0 Then
                jj = jj + 1

                Stop
            End If

        End If
        ' Full saves continue with the material (MKD, M2D) and iteration (IMD) files, the three
        ' files that A01 reads only for full loads.
        DAT_GEN_MKD.DAT_MKD_speichern(AG_TYP, ProgType)
        If Pa(99) = 1 Then
            Stop
            DAT_GEN_MKD.DAT_MKD_FFD_speichern(AG_TYP)
        End If
        DAT_GEN_M2D.DAT_M2D_speichern(AG_TYP, ProgType)
        If Pa(99) = 1 Then
            Stop
            DAT_GEN_M2D.DAT_M2D_FFD_speichern(AG_TYP, ProgType)
        End If
        DAT_GEN_IMD.DAT_IMD_speichern(AG_TYP, ProgType)
        If Pa(99) = 1 Then
            Stop
            DAT_GEN_IMD.DAT_IMD_FFD_speichern(AG_TYP)
        End If
        jj = 0
        For k = 1 To 99
            If SM4(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k
        jj = 0
        For k = 1 To 99
            If SM5(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k

        jj = 0
        For k = 1 To 999
            If SZb(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k
        jj = 0
        For k = 1 To 999
            If SZt(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k
        jj = 0
        For k = 1 To 999
            If SZf(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k
        jj = 0
        For k = 1 To 999
            If SZw(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k
        jj = 0
        For k = 1 To 999
            If SZp(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k

        jj = 0
        For k = 1 To 99
            If SEl(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
            End If
        Next k
        jj = 0
        For k = 1 To 99
            If SPl(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k
        jj = 0
        For k = 1 To 99
            If SVe(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k
        jj = 0
        For k = 1 To 99
            If SVp(k) > 0 Then
                jj = jj + 1
                Stop
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz
                jj = jj + 1
                For mz = 1 To 81 + 1
                Next mz

            End If
        Next k

' Type 1 enters here directly, and full saves reach this point after the material and iteration
' writers. Types 3, 4 and 5 jump over it, so the parameter file is not written for them.
Lab_PAD_A2:
        DAT_GEN_PAD.DAT_PAD_speichern(AG_TYP, ProgType)
Lab_Ende_A2:


        ' GED is written only for type 5, and not in block mode.
        If AG_TYP = 5 Then
            If Pa(63) <> 2 Then
                DAT_GEN_GED.DAT_GED_speichern(AG_TYP, ProgType)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the labels of parameter pair k0. IZoGr(1) receives the label of Pa(2·k0 - 1), and
    ''' IZoGr(2) that of Pa(2·k0). This matches how one PAD record holds two parameters. IZoGr needs
    ''' index 2.
    ''' </summary>
    Public Sub A02_1(ByVal k0 As Integer, ByRef IZoGr() As String)
        ' k1 is the offset that selects a label in the first range. k2 to k11 hold offsets within
        ' the later ranges.
        Dim k1 As Integer
        Dim k2 As Integer
        Dim k3 As Integer
        Dim k4 As Integer
        Dim k5 As Integer
        Dim k6 As Integer
        ' k0 up to 50 covers Pa(1) to Pa(100). Each of the 100 tests compares against a fixed
        ' number, so at most two of them match, one per output slot.
        If k0 <= 50 Then
            ' Only the two tests where k1 + 1 = 2·k0 - 1 and k1 + 2 = 2·k0 match. Example: k0 = 41
            ' gives k1 = 80, so the labels for 81 and 82 are set. For k0 below 1 nothing matches,
            ' and IZoGr is left unchanged.
            k1 = (k0 - 1) * 2

            ' Labels are 27 characters, with the parameter number right-aligned in the first
            ' three. Entries 74, 75, 83 to 86 and 90 to 98 carry only their number.
            If k1 + 1 = 1 Then IZoGr(1) = "  1 Anzahl der Elemente    "
            If k1 + 2 = 2 Then IZoGr(2) = "  2 Anzahl der finiten Ele."
            If k1 + 1 = 3 Then IZoGr(1) = "  3 Anzahl der Randelemente"
            If k1 + 2 = 4 Then IZoGr(2) = "  4 Anzahl der Knoten      "
            If k1 + 1 = 5 Then IZoGr(1) = "  5 Anzahl der FE-Knoten   "
            If k1 + 2 = 6 Then IZoGr(2) = "  6 Anzahl der RE-Knoten   "
            If k1 + 1 = 7 Then IZoGr(1) = "  7 Anzahl der Koppelknoten"
            If k1 + 2 = 8 Then IZoGr(2) = "  8 Anzahl St./vor.-Knoten "
            If k1 + 1 = 9 Then IZoGr(1) = "  9 Anzahl Feder-Knoten    "
            If k1 + 2 = 10 Then IZoGr(2) = " 10 Anzahl der Inkremente  "
            If k1 + 1 = 11 Then IZoGr(1) = " 11 Startinkrementnummer   "
            If k1 + 2 = 12 Then IZoGr(2) = " 12 Endinkrementnummer     "
            If k1 + 1 = 13 Then IZoGr(1) = " 13 aktuelle Inkrementnum. "
            If k1 + 2 = 14 Then IZoGr(2) = " 14 Höchstzahl der Iterat. "
            If k1 + 1 = 15 Then IZoGr(1) = " 15 aktuelle Iterat.num.   "
            If k1 + 2 = 16 Then IZoGr(2) = " 16 -1=neu Inkr, 1=neu Iter"
            If k1 + 1 = 17 Then IZoGr(1) = " 17 1=Last-, 2=Zeitinkrem. "
            If k1 + 2 = 18 Then IZoGr(2) = " 18 1=Tangenten-, 2=Bogenv."
            If k1 + 1 = 19 Then IZoGr(1) = " 19 1=RK 1.It., 2=größte RK"
            If k1 + 2 = 20 Then IZoGr(2) = " 20 proz. Abbruchgrenze    "
            If k1 + 1 = 21 Then IZoGr(1) = " 21 Frontbreite (Fhg-ori.) "
            If k1 + 2 = 22 Then IZoGr(2) = " 22 Anzahl rückzusub. FEFhg"
            If k1 + 1 = 23 Then IZoGr(1) = " 23 1=Zeit-, 2=Lastachse   "
            If k1 + 2 = 24 Then IZoGr(2) = " 24 DG Auswahl Kurven 1-9  "
            If k1 + 1 = 25 Then IZoGr(1) = " 25 DG hori. Verschiebung %"
            If k1 + 2 = 26 Then IZoGr(2) = " 26 DG vert. Verschiebung %"
            If k1 + 1 = 27 Then IZoGr(1) = " 27 DG Zoomfaktor         %"
            If k1 + 2 = 28 Then IZoGr(2) = " 28 DG Schrittweite Vers. %"
            If k1 + 1 = 29 Then IZoGr(1) = " 29 DG Schrittweite Zoom  %"
            If k1 + 2 = 30 Then IZoGr(2) = " 30 DG 1=vorg.0=freie Grnz."
            If k1 + 1 = 31 Then IZoGr(1) = " 31 Originalfrontbreite    "
            If k1 + 2 = 32 Then IZoGr(2) = " 32 Originalbandbreite     "
            If k1 + 1 = 33 Then IZoGr(1) = " 33 optimierte Frontbr.    "
            If k1 + 2 = 34 Then IZoGr(2) = " 34 optimierte Bandbr.     "
            If k1 + 1 = 35 Then IZoGr(1) = " 35 DG Exp. unt. Grnz.wert "
            If k1 + 2 = 36 Then IZoGr(2) = " 36 DG Man. unt. Grnz.wert "
            If k1 + 1 = 37 Then IZoGr(1) = " 37 DG Exp. obe. Grnz.wert "
            If k1 + 2 = 38 Then IZoGr(2) = " 38 DG Man. obe. Grnz.wert "
            If k1 + 1 = 39 Then IZoGr(1) = " 39 DG ausgew. Kompon. Ord."
            If k1 + 2 = 40 Then IZoGr(2) = " 40 DG ausgewähltes/r El/Kn"
            If k1 + 1 = 41 Then IZoGr(1) = " 41 SG vert. Verschiebung %"
            If k1 + 2 = 42 Then IZoGr(2) = " 42 SG hozi. Verschiebung %"
            If k1 + 1 = 43 Then IZoGr(1) = " 43 SG Winkel X      2pi/WX"
            If k1 + 2 = 44 Then IZoGr(2) = " 44 SG Winkel Y      2pi/WY"
            If k1 + 1 = 45 Then IZoGr(1) = " 45 SG Winkel Z      2pi/WZ"
            If k1 + 2 = 46 Then IZoGr(2) = " 46 SG Zoomfaktor         %"
            If k1 + 1 = 47 Then IZoGr(1) = " 47 SG Schrittweite Vers. %"
            If k1 + 2 = 48 Then IZoGr(2) = " 48 SG S.weite.Verdr.2pi/SW"
            If k1 + 1 = 49 Then IZoGr(1) = " 49 SG Schrittweite Zoom  %"
            If k1 + 2 = 50 Then IZoGr(2) = " 50 SG Anfangselement      "
            If k1 + 1 = 51 Then IZoGr(1) = " 51 SG Endelement          "
            If k1 + 2 = 52 Then IZoGr(2) = " 52 SG ausgewähltes Inkrem."
            If k1 + 1 = 53 Then IZoGr(1) = " 53 SG ausgewählte Kompon. "
            If k1 + 2 = 54 Then IZoGr(2) = " 54 SG 1=vorg.0=freie Grnz."
            If k1 + 1 = 55 Then IZoGr(1) = " 55 SG Exp. unt. Grnz.wert "
            If k1 + 2 = 56 Then IZoGr(2) = " 56 SG Man. unt. Grnz.wert "
            If k1 + 1 = 57 Then IZoGr(1) = " 57 SG Exp. obe. Grnz.wert "
            If k1 + 2 = 58 Then IZoGr(2) = " 58 SG Man. obe. Grnz.wert "
            If k1 + 1 = 59 Then IZoGr(1) = " 59 SG Exp. Überhöhungsfak."
            If k1 + 2 = 60 Then IZoGr(2) = " 60 SG Man. Überhöhungsfak."
            If k1 + 1 = 61 Then IZoGr(1) = " 61 Edit                   "
            If k1 + 2 = 62 Then IZoGr(2) = " 62 1=l,2=pnl,3=gnl,4=pgnl "
            If k1 + 1 = 63 Then IZoGr(1) = " 63 1=Fp.,- 2=Hsp. orient. "
            If k1 + 2 = 64 Then IZoGr(2) = " 64 0=kein,0<StRe.gang dgf."
            If k1 + 1 = 65 Then IZoGr(1) = " 65 0=kein,0<VeRe.gang dgf."
            If k1 + 2 = 66 Then IZoGr(2) = " 66 0=kein,0<SKRe.gang dgf."
            If k1 + 1 = 67 Then IZoGr(1) = " 67 0=kein,0<FKRe.gang dgf."
            If k1 + 2 = 68 Then IZoGr(2) = " 68 0=kein,0<SpRe.gang dgf."
            If k1 + 1 = 69 Then IZoGr(1) = " 69 0=kein,0<DeRe.gang dgf."
            If k1 + 2 = 70 Then IZoGr(2) = " 70 0=kein,0<ZKRe.gang dgf."
            If k1 + 1 = 71 Then IZoGr(1) = " 71 Anzahl der nl Material."
            If k1 + 2 = 72 Then IZoGr(2) = " 72 0>Eigenge. ein, 0=<aus "
            ' Label 73 names the two record layouts, 0 for four-digit and 1 for five-digit. A02
            ' sets Pa(73) to 1 before writing.
            If k1 + 1 = 73 Then IZoGr(1) = " 73 0=4-stell., 1=5-stell. "
            If k1 + 2 = 74 Then IZoGr(2) = " 74                        "
            If k1 + 1 = 75 Then IZoGr(1) = " 75                        "
            If k1 + 2 = 76 Then IZoGr(2) = " 76 0=mech.,1=therm.,2=hyd."
            If k1 + 1 = 77 Then IZoGr(1) = " 77 DG Anzahl El/Kn-Nr.    "
            If k1 + 2 = 78 Then IZoGr(2) = " 78 DG ausgew. Kompon. Abs."
            If k1 + 1 = 79 Then IZoGr(1) = " 79 DG ausgew. Inkrement-Nr"
            If k1 + 2 = 80 Then IZoGr(2) = " 80 DG Sort. 0=Nr., 1=Abst."
            If k1 + 1 = 81 Then IZoGr(1) = " 81 0=1D, 1=2D, 2=2DR, 3=3D"
            If k1 + 2 = 82 Then IZoGr(2) = " 82 0>Temper. ein, 0=<aus  "
            If k1 + 1 = 83 Then IZoGr(1) = " 83                        "
            If k1 + 2 = 84 Then IZoGr(2) = " 84                        "
            If k1 + 1 = 85 Then IZoGr(1) = " 85                        "
            If k1 + 2 = 86 Then IZoGr(2) = " 86                        "
            If k1 + 1 = 87 Then IZoGr(1) = " 87 NN ausgew. Netznummer  "
            If k1 + 2 = 88 Then IZoGr(2) = " 88 NN ausgew. Inputdaten  "
            If k1 + 1 = 89 Then IZoGr(1) = " 89 NN ausgew. Outputdaten "
            If k1 + 2 = 90 Then IZoGr(2) = " 90                        "
            If k1 + 1 = 91 Then IZoGr(1) = " 91                        "
            If k1 + 2 = 92 Then IZoGr(2) = " 92                        "
            If k1 + 1 = 93 Then IZoGr(1) = " 93                        "
            If k1 + 2 = 94 Then IZoGr(2) = " 94                        "
            If k1 + 1 = 95 Then IZoGr(1) = " 95                        "
            If k1 + 2 = 96 Then IZoGr(2) = " 96                        "
            If k1 + 1 = 97 Then IZoGr(1) = " 97                        "
            If k1 + 2 = 98 Then IZoGr(2) = " 98                        "
            If k1 + 1 = 99 Then IZoGr(1) = " 99 FF-Daten-Files         "
            If k1 + 2 = 100 Then IZoGr(2) = "100 Schieberegler Tabellen "
        ElseIf k0 <= 99.5 Then
            k2 = (k0 - 1) * 2 - 100
            ' In each later range, both labels are set to a fixed text that does not depend on the
            ' position inside the range.
            IZoGr(1) = "Stoffgesetz für Mat.       "
            IZoGr(2) = "Stoffgesetz für Mat.       "
            Stop

        ElseIf k0 <= 1098.5 Then
            k3 = k0 - 99.5
            IZoGr(1) = "Max RK-Man. Inkrem.       "
            IZoGr(2) = "Max RK-Exp. Inkrem.       "
            Stop
        ElseIf k0 <= 2097.5 Then
            k4 = k0 - 1098.5
            IZoGr(1) = "RK-Man.Abb. Inkrem.       "
            IZoGr(2) = "RK-Exp.Abb. Inkrem.       "
            Stop
        ElseIf k0 <= 3096.5 Then
            k5 = k0 - 2097.5
            IZoGr(1) = "Deter.-Man. Inkrem.       "
            IZoGr(2) = "Deter.-Exp. Inkrem.       "
            Stop
        ElseIf k0 <= 4095.5 Then
            k6 = k0 - 3096.5
            IZoGr(1) = "Iterationen Inkrem.       "
            IZoGr(2) = "DLast[10-3] Inkrem.       "
            Stop
        ElseIf k0 <= 5094.5 Then
            Dim k7 As Integer = k0 - 4095.5
            IZoGr(1) = "El/Kn-Nr. Abszisse        "
            IZoGr(2) = "El/Kn-Nr. Abszisse        "
            Stop
        ElseIf k0 <= 5100.5 Then
            Dim k8 As Integer = k0 - 5094.5
            IZoGr(1) = "Zuordnung des Fhgs L      "
            IZoGr(2) = "Zuordnung des Fhgs L      "
            Stop
        ElseIf k0 <= 5106.5 Then
            Dim k9 As Integer = k0 - 5100.5
            IZoGr(1) = "Zuordnung des Fhgs D      "
            IZoGr(2) = "Zuordnung des Fhgs D      "
            Stop
        ElseIf k0 <= 5112.5 Then
            Dim k10 As Integer = k0 - 5106.5
            IZoGr(1) = "Zuordnung des Fhgs V      "
            IZoGr(2) = "Zuordnung des Fhgs V      "
            Stop
        ElseIf k0 <= 5118.5 Then
            Dim k11 As Integer = k0 - 5112.5
            IZoGr(1) = "Zuordnung des Fhgs A      "
            IZoGr(2) = "Zuordnung des Fhgs A      "
            Stop
        End If
    End Sub

End Module
