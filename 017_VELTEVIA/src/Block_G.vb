' Generates, loads and joins structured meshes of 20-node brick elements, one mesh per numbered
' block, in shared node and element tables whose slots record an owner block. G00 sets up the
' per-block file extensions and tables and records which block files exist. G08 frees the current
' block's slots, maps a regular parameter grid through one of several shape formulas into node
' coordinates, wires the elements and fuses coincident nodes. G10, G11 and G12 turn face and
' single-entry inputs into nodal values, and G10_7, G11_1 and G12_1 undo them. G16 and G17 merge
' the blocks marked in Block into iBlock, by fusing nodes or by adding linking elements.
Imports MELSADEX
Imports AD_MatLib1

Module Block_G
    ''' <summary>
    ''' Sets up the per-block state: it fills the extension table, sizes and clears the slot tables
    ''' from MaxElKn and MaxBlock, leaves no block current and then scans the files.
    ''' </summary>
    Sub G00()
        Dim i As Integer

        ' D_ext maps slots 1 to 23 to the three-letter extensions of a block's files. G00_1 and
        ' G00_8 walk all 23 slots, so the slots holding XXX are probed and deleted like the
        ' others.
        D_ext(1) = "XXX"
        D_ext(2) = "GED"
        D_ext(3) = "ZOD"
        D_ext(4) = "FTD"
        D_ext(5) = "XXX"
        D_ext(6) = "XXX"
        D_ext(7) = "XXX"
        D_ext(8) = "FDD"
        D_ext(9) = "XXX"
        D_ext(10) = "KGD"
        D_ext(11) = "KLD"
        D_ext(12) = "XXX"
        D_ext(13) = "XXX"
        D_ext(14) = "TPD"
        D_ext(15) = "XXX"
        D_ext(16) = "VGD"
        D_ext(17) = "V1D"
        D_ext(18) = "A1D"
        D_ext(19) = "XXX"
        D_ext(20) = "XXX"
        D_ext(21) = "XXX"
        D_ext(22) = "ZUD"
        D_ext(23) = "XXX"

        ' Both slot tables keep the number within the block in column 1 and the owning block in
        ' column 2. A row with both zero is free, and G08_1 and G08_3 rely on that when they
        ' search.
        ReDim BZo(MaxElKn, 2)
        ReDim BKn(MaxElKn, 2)
        ' Column 0 of BListe is the mesh flag, set by G08, G16 and G17 and cleared by G00_7, G00_8
        ' and the merges. Columns 1 to 23 hold the file flags from G00_1.
        ReDim BListe(MaxBlock, 23)

        ' iBlock is the block that every allocator and release routine in this module stamps and
        ' filters by. It must therefore be set before G08, G10_7, G11_1, G12_1, G16 or G17 run.
        iBlock = 0

        ' G00_1 runs after these two calls and reads DFile as it stands then.
        A02(2)
        A01(1)

        G00_1()
    End Sub

    ''' <summary>
    ''' Fills BListe(i, j) for blocks 1 to 99 and extension slots 1 to 23. For each pair it rewrites
    ''' the block-number and extension characters at the end of DFile and tests whether that file
    ''' exists.
    ''' </summary>
    Sub G00_1()
        Dim i, j, k As Integer
        Dim AnzStr, AnzStr0 As Integer

        ' The name must end in two block digits, one further character and a three-letter
        ' extension, so six characters is the minimum. The calls address AnzStr-5 and AnzStr-4 for
        ' the block number and AnzStr-2 to AnzStr for the extension.
        AnzStr = Len(DFile)
        If AnzStr >= 6 Then
            ' Blocks 1 to 99 are probed whatever MaxBlock is, so BListe needs at least 99 rows;
            ' two digit positions cannot hold a larger number.
            For i = 1 To 99
                ' Numbers below 10 are zero-padded so the name keeps its length: block 7 writes 0
                ' and then 7, while block 12 spans both positions. AnzStr is read once, before the
                ' loop, so every position is computed from the original length.
                If i < 10 Then
                    DFile = str_replace(DFile, AnzStr - 5, AnzStr - 5, "0")
                    DFile = str_replace(DFile, AnzStr - 4, AnzStr - 4, i)
                Else
                    DFile = str_replace(DFile, AnzStr - 5, AnzStr - 4, i)
                End If

                ' DFile is rewritten in place for each block and extension. After the scan it
                ' names block 99 with extension slot 23.
                For j = 1 To 23
                    DFile = str_replace(DFile, AnzStr - 2, AnzStr, D_ext(j))

                    ' The flag is 1 exactly when that file exists at the moment of the scan.
                    If System.IO.File.Exists(DFile) = True Then
                        BListe(i, j) = 1
                    Else
                        BListe(i, j) = 0
                    End If
                Next j

            Next i
        Else
            ' A name too short to hold the block suffix leaves every block with no files and no
            ' mesh flag.
            ReDim BListe(MaxBlock, 23)
        End If
    End Sub

    ''' <summary>
    ''' Points DFile at block m using the same zero-padded two-digit scheme as G00_1, and makes m
    ''' the current block before A02(3) is called. It then clears m's mesh flag.
    ''' </summary>
    Sub G00_7(ByVal m As Integer)
        Dim i, AnzStr As Integer

        AnzStr = Len(DFile)
        If m < 10 Then
            DFile = str_replace(DFile, AnzStr - 5, AnzStr - 5, "0")
            DFile = str_replace(DFile, AnzStr - 4, AnzStr - 4, m)
        Else
            DFile = str_replace(DFile, AnzStr - 5, AnzStr - 4, m)
        End If

        iBlock = m

        A02(3)
        BListe(m, 0) = 0

    End Sub

    ''' <summary>
    ''' Deletes every file of block m under all 23 extensions, plus a variant of each name whose
    ''' last character is replaced by S. It then clears the whole BListe row of m so the table
    ''' matches the disk.
    ''' </summary>
    Sub G00_8(ByVal m As Integer)
        Dim i, AnzStr As Integer

        AnzStr = Len(DFile)
        If m < 10 Then
            DFile = str_replace(DFile, AnzStr - 5, AnzStr - 5, "0")
            DFile = str_replace(DFile, AnzStr - 4, AnzStr - 4, m)
        Else
            DFile = str_replace(DFile, AnzStr - 5, AnzStr - 4, m)
        End If

        For i = 1 To 23
            DFile = str_replace(DFile, AnzStr - 2, AnzStr, D_ext(i))
            If System.IO.File.Exists(DFile) = True Then System.IO.File.Delete(DFile)

            ' Only the final character is swapped for S. The next pass rewrites AnzStr-2 to AnzStr
            ' with the next extension, so the S never carries over; with GED, for example, the
            ' second name ends in GES.
            DFile = str_replace(DFile, AnzStr, AnzStr, "S")
            If System.IO.File.Exists(DFile) = True Then System.IO.File.Delete(DFile)

        Next i

        BListe(m, 0) = 0

        For i = 1 To 23
            BListe(m, i) = 0
        Next i

    End Sub

    ''' <summary>
    ''' Builds the mesh of block iBlock from BSka (the cell counts along xi, et and ze), iForm (the
    ''' shape formula) and BPar (its parameters). Node coordinates go into layer 1 of KnKLS and
    ''' element node lists into ElPar. Prozess(1) is -2 while it runs and 2 when done, and Status(1)
    ''' carries a percentage.
    ''' </summary>
    Sub G08()
        Dim MKnNr, MZoNr, FlagKn As Integer
        Dim xiPos, etPos, zePos, X, Y, Z As Double
        Dim d1, d2, d3, d4, d5, d6 As Integer

        Dim i1, i2, i3, i4, i5, i6, d7, d8 As Integer
        Dim j, k As Integer
        Dim FlagX As Integer
        Dim matProz As Double

        Prozess(1) = -2
        Status(1) = 0

        ' The block's previous node and element slots are released first, so a rerun replaces the
        ' old mesh instead of adding a second one beside it.
        G08_2()
        G08_4()

        ' Only KgNum is used below. It numbers this block's nodes in generation order and indexes
        ' BKi.
        KgNum = 0
        KlNum = 0
        FdNum = 0
        BgNum = 0
        VgNum = 0

        ' SNN, SNK and SNE hold the boundary-face bits per element slot that G10_4 sets and G10_5
        ' reads. Reallocating them clears the bits left from an earlier mesh.
        ReDim SNN(MaxElKn)
        ReDim SNK(MaxElKn)
        ReDim SNE(MaxElKn)

        Dim AnzZer As Double = 1
        Dim c4 As Integer

        Dim p As Integer
        ' FlagKn is G08_1's search cursor. It starts at 0 and keeps the last slot found, so each
        ' search resumes after it, and it drops back to 0 when the table is full. MKnNr receives
        ' the slot found.
        MKnNr = 1
        ReDim BKi(MaxElKn)
        FlagKn = 0

        ' c4 is the total number of progress steps: one per node of the full rows plus one per
        ' element. For example, BSka = 1, 1, 1 gives 2*2*3 + 1 = 13, so Status reaches Int(100 +
        ' 1.1) = 101 at the last element.
        c4 = (BSka(3) + 1) * (BSka(2) + 1) * (2 * BSka(1) + 1) + BSka(3) * BSka(2) * BSka(1)
        p = 0
        zePos = 0

        ' Nodes are generated in a fixed order that the element wiring below recomputes by
        ' arithmetic. Each ze level gets a full layer whose rows alternate between 2*BSka(1)+1
        ' nodes (corners and xi-midsides) and BSka(1)+1 nodes halfway along et. Between two levels
        ' comes a mid layer at the corner positions.
        For i3 = 1 To BSka(3) + 1
            etPos = 0
            For i2 = 1 To BSka(2) + 1
                xiPos = 0
                ' xiPos steps by half a cell so that corners and midsides alternate. Parameter
                ' positions run from 0 to 1 in every direction.
                For i1 = 1 To 2 * BSka(1) + 1
                    p = p + 1
                    Status(1) = Int(p / c4 * 100 + 1.1)
                    KgNum = KgNum + 1
                    G08_1(MKnNr, FlagKn)
                    ' A zero cursor means no free node slot was left.
                    If FlagKn = 0 Then GoTo CCC
                    ' BKi maps a local node number to its table slot. The element wiring below
                    ' works in local numbers and converts them through BKi.
                    BKi(KgNum) = MKnNr
                    ' X, Y and Z start as the raw parameters, so an iForm outside 1 to 6 leaves
                    ' the node at its unit-cube position.
                    X = xiPos
                    Y = etPos
                    Z = zePos
                    ' Dispatch by shape: 1 uses the eight-corner brick of G08_5, 2 uses G08_6, 3
                    ' uses G08_7, 4 uses G08_8, 5 uses G08_11 and 6 uses G08_10.
                    If iForm = 1 Then G08_5(xiPos, etPos, zePos, X, Y, Z, BPar)
                    If iForm = 2 Then G08_6(xiPos, etPos, zePos, X, Y, Z, BPar)
                    If iForm = 3 Then G08_7(xiPos, etPos, zePos, X, Y, Z, BPar)
                    If iForm = 4 Then G08_8(xiPos, etPos, zePos, X, Y, Z, BPar)
                    If iForm = 5 Then G08_11(xiPos, etPos, zePos, X, Y, Z, BPar)
                    If iForm = 6 Then G08_10(xiPos, etPos, zePos, X, Y, Z, BPar)
                    ' Layer 1 of KnKLS holds coordinates; the load routines fill the other layers.
                    KnKLS(1, MKnNr, 1) = X
                    KnKLS(1, MKnNr, 2) = Y
                    KnKLS(1, MKnNr, 3) = Z
                    xiPos = xiPos + 1 / (2 * BSka(1))
                Next i1

                xiPos = 0
                ' The et step is split into half a cell before the midside row and half a cell
                ' after it, so each i2 pass advances et by one cell. AnzZer is 1 here.
                etPos = etPos + AnzZer / (2 * BSka(2))

                ' The last corner row of a layer has no midside row after it, because no cell
                ' follows in et.
                If i2 <> BSka(2) + 1 Then
                    For i1 = 1 To BSka(1) + 1
                        KgNum = KgNum + 1
                        G08_1(MKnNr, FlagKn)
                        If FlagKn = 0 Then GoTo CCC
                        BKi(KgNum) = MKnNr

                        X = xiPos
                        Y = etPos
                        Z = zePos
                        If iForm = 1 Then G08_5(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 2 Then G08_6(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 3 Then G08_7(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 4 Then G08_8(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 5 Then G08_11(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 6 Then G08_10(xiPos, etPos, zePos, X, Y, Z, BPar)
                        KnKLS(1, MKnNr, 1) = X
                        KnKLS(1, MKnNr, 2) = Y
                        KnKLS(1, MKnNr, 3) = Z

                        ' Midside nodes along et sit only at corner xi positions, so xi steps a
                        ' whole cell here.
                        xiPos = xiPos + 1 / BSka(1)

                    Next i1
                End If

                etPos = etPos + 1 / (2 * BSka(2))

            Next i2
            etPos = 0
            ' As with et, ze rises half a cell before the mid layer and half a cell after it, so
            ' each i3 pass covers one cell.
            zePos = zePos + 1 / (2 * BSka(3))

            ' The mid layer holds only nodes on vertical edges, at corner xi and et positions, and
            ' exists only between two ze levels.
            If i3 <> BSka(3) + 1 Then
                For i2 = 1 To BSka(2) + 1
                    xiPos = 0
                    For i1 = 1 To BSka(1) + 1
                        KgNum = KgNum + 1
                        G08_1(MKnNr, FlagKn)
                        If FlagKn = 0 Then GoTo CCC
                        BKi(KgNum) = MKnNr

                        X = xiPos
                        Y = etPos
                        Z = zePos
                        If iForm = 1 Then G08_5(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 2 Then G08_6(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 3 Then G08_7(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 4 Then G08_8(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 5 Then G08_11(xiPos, etPos, zePos, X, Y, Z, BPar)
                        If iForm = 6 Then G08_10(xiPos, etPos, zePos, X, Y, Z, BPar)
                        KnKLS(1, MKnNr, 1) = X
                        KnKLS(1, MKnNr, 2) = Y
                        KnKLS(1, MKnNr, 3) = Z

                        xiPos = xiPos + 1 / BSka(1)
                    Next i1

                    etPos = etPos + 1 / BSka(2)

                Next i2
            End If

            zePos = zePos + 1 / (2 * BSka(3))

        Next i3

        ' Second pass: one element per cell, with node numbers recomputed from the generation
        ' order. L = (3*BSka(1)+2)*(BSka(2)+1) + (BSka(1)+1)*BSka(2) is the node count of one full
        ' layer plus one mid layer, and 3*BSka(1)+2 is the count of one corner row plus its
        ' halfway row.
        ZoNum = 0
        ZuNum = 0
        ReDim BEi(MaxElKn)

        Dim ElNr As Integer
        Dim l1, l2, l3, l4, l5, l6, l7, l8, l9 As Integer
        Dim FlagCO, FlagC1, FlagCZ As Integer
        FlagCO = 0
        FlagC1 = 0

        FlagCO = 0
        ' FlagCO applies when shape 4 has a near-zero inner radius. G08_8 then maps all nodes at
        ' xi = 0 in a layer to nearly the same X and Y. With BSka(2) even, the cells at i1 = 1 are
        ' taken two et rows at a time, each pair forming one element whose first corner lies on
        ' that collapsed line.
        If Math.Abs(BPar(1)) < 0.000001 And iForm = 4 _
            And BSka(2) Mod 2 = 0 Then FlagCO = 1

        For i3 = 1 To BSka(3)
            ' FlagC1 is the number of nodes before level i3, that is (i3 - 1) * L.
            FlagC1 = ((3 * BSka(1) + 2) _
                * (BSka(2) + 1) _
                + (BSka(1) + 1) * BSka(2)) _
                * (i3 - 1)

            For i2 = 1 To BSka(2)
                ' FlagCZ is the offset to row pair i2 inside the full layer.
                FlagCZ = (3 * BSka(1) + 2) * (i2 - 1)

                For i1 = 1 To BSka(1)
                    p = p + 1
                    Status(1) = Int(p / c4 * 100 + 1.1)

                    ' Even rows at i1 = 1 are already covered by the paired element started in the
                    ' row below.
                    If FlagCO = 1 And i2 Mod 2 = 0 And i1 = 1 Then GoTo BBB

                    i4 = 2 * (i1 - 1)

                    ' Without FlagCO, for BSka = 1, 1, 1, the bottom corners are d1 = 1, d6 = 1 +
                    ' 5 = 6, d3 = 8 and d2 = 3, at (xi, et) = (0,0), (0,1), (1,1), (1,0). With
                    ' FlagCO, d2, d3 and d6 are at xi index 2 in rows i2, i2+1 and i2+2.
                    If i1 = 1 And FlagCO = 1 Then
                        d1 = FlagC1 + FlagCZ + i4 + 1
                        d6 = d1 + (3 * BSka(1) + 2) * 2 + 2
                        d3 = d1 + (3 * BSka(1) + 2) + 2
                        d2 = d1 + 2
                    Else
                        d1 = FlagC1 + FlagCZ + i4 + 1
                        d6 = d1 + (3 * BSka(1) + 2)
                        d3 = d6 + 2
                        d2 = d1 + 2
                    End If

                    ' The top corners are the bottom ones shifted by L into level i3 + 1. In the
                    ' example L = 12, giving 13, 18, 20 and 15.
                    d4 = d1 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)
                    d5 = d6 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)
                    d7 = d3 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)
                    d8 = d2 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)

                    ' ZoNum numbers the elements within the block. FlagX is the element search
                    ' cursor and works like FlagKn.
                    ZoNum = ZoNum + 1
                    G08_3(ElNr, FlagX)

                    If FlagX = 0 Then GoTo AAA
                    BEi(ZoNum) = ElNr

                    ' A cell on the outer layer in some direction gets that face flagged. With a
                    ' single cell in a direction, both faces are set and the value becomes 3.
                    If i1 = 1 Then G10_4(ElNr, 1)
                    If i1 = BSka(1) Then G10_4(ElNr, 2)
                    If i2 = 1 Then G10_4(ElNr, 3)
                    If i2 = BSka(2) Then G10_4(ElNr, 4)
                    If i3 = 1 Then G10_4(ElNr, 5)
                    If i3 = BSka(3) Then G10_4(ElNr, 6)

                    ' Column 1 holds the element type code and column 3 the material, taken per ze
                    ' level from BMat. Columns 4 to 11 hold the slots of the eight corners and 12
                    ' to 23 the twelve midside nodes.
                    ElPar(ElNr, 1) = 22
                    ElPar(ElNr, 2) = 0
                    ElPar(ElNr, 3) = BMat(i3)
                    ElPar(ElNr, 4) = BKi(d1)
                    ElPar(ElNr, 5) = BKi(d6)
                    ElPar(ElNr, 6) = BKi(d3)
                    ElPar(ElNr, 7) = BKi(d2)
                    ElPar(ElNr, 8) = BKi(d4)
                    ElPar(ElNr, 9) = BKi(d5)
                    ElPar(ElNr, 10) = BKi(d7)
                    ElPar(ElNr, 11) = BKi(d8)

                    ' Midsides of the bottom edges. In the example l1 = 4 (d1 to d6), l2 = 7 (d6
                    ' to d3), l3 = 5 (d3 to d2) and l4 = 2 (d2 to d1). l1 lies in the halfway row
                    ' after row i2, 2*BSka(1) - i1 + 2 places after d1.
                    If i1 = 1 And FlagCO = 1 Then
                        l1 = d3 - 1
                        l2 = d3 + 2 * BSka(1)
                        l3 = d1 + 2 * BSka(1) + 2
                        l4 = d1 + 1

                    Else
                        l1 = d1 + 2 * BSka(1) - i1 + 2
                        l2 = d6 + 1
                        l3 = l1 + 1
                        l4 = d1 + 1

                    End If

                    ' The top-face midsides are the bottom ones shifted by L: 16, 19, 17 and 14 in
                    ' the example.
                    l5 = l1 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)
                    l6 = l2 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)
                    l7 = l3 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)
                    l8 = l4 + (3 * BSka(1) + 2) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)

                    ElPar(ElNr, 12) = BKi(l1)
                    ElPar(ElNr, 13) = BKi(l2)
                    ElPar(ElNr, 14) = BKi(l3)
                    ElPar(ElNr, 15) = BKi(l4)

                    ElPar(ElNr, 16) = BKi(l5)
                    ElPar(ElNr, 17) = BKi(l6)
                    ElPar(ElNr, 18) = BKi(l7)
                    ElPar(ElNr, 19) = BKi(l8)

                    Dim Fl, Fl1, Fl2, Fl3 As Integer
                    Dim m1, m2, m3, m4 As Integer
                    ' Vertical midsides lie in the mid layer after level i3's full layer. Fl is
                    ' the full-layer size, Fl1 the offset of d1 within its full layer, and Fl2 the
                    ' offset of the same position within the mid layer, so d1 + Fl3 is the node
                    ' directly above d1. In the example Fl = 8 and Fl1 = Fl2 = 0, giving m1 = 9,
                    ' m2 = 11, m3 = 12 and m4 = 10.
                    Fl = (2 * BSka(1) + 1) * (BSka(2) + 1) _
                        + (BSka(1) + 1) * BSka(2)
                    Fl1 = (2 * BSka(1) + 1) * (i2 - 1) _
                        + (BSka(1) + 1) * (i2 - 1) + 2 * (i1 - 1)
                    Fl2 = (BSka(1) + 1) * (i2 - 1) + i1 - 1
                    Fl3 = Fl - Fl1 + Fl2

                    ' With FlagCO, m2 and m3 take xi index 1 of the mid-layer rows two and one
                    ' rows on, matching d6 and d3.
                    If i1 = 1 And FlagCO = 1 Then
                        m1 = d1 + Fl3
                        m2 = m1 + (BSka(1) + 1) * 2 + 1
                        m3 = m1 + (BSka(1) + 1) + 1
                        m4 = m1 + 1
                    Else
                        m1 = d1 + Fl3
                        m2 = m1 + (BSka(1) + 1)
                        m3 = m2 + 1
                        m4 = m1 + 1
                    End If

                    ElPar(ElNr, 20) = BKi(m1)
                    ElPar(ElNr, 21) = BKi(m2)
                    ElPar(ElNr, 22) = BKi(m3)
                    ElPar(ElNr, 23) = BKi(m4)

BBB:
                Next i1
            Next i2
        Next i3

        ' The mesh flag is set once all elements are wired, before duplicate nodes are fused.
        BListe(iBlock, 0) = 1

        Dim e1, e2, e3, e4 As Integer
        Dim ZH1, ZH2, ZH3, ZH4 As Integer
        Dim X1, Y1, Z1 As Double

        ' Coincident nodes of this block are fused here. They arise where a shape folds onto
        ' itself: G08_6 with a 0 to 360 degree sweep puts xi = 0 and xi = 1 on the same points,
        ' and FlagCO collapses a line. Every pair is compared, so the cost grows with the square
        ' of KgNum.
        For i1 = 1 To KgNum
            ZH1 = BKi(i1)

            If ZH1 <> 0 Then
                X = KnKLS(1, ZH1, 1)
                Y = KnKLS(1, ZH1, 2)
                Z = KnKLS(1, ZH1, 3)

                For i2 = i1 + 1 To KgNum
                    ZH2 = BKi(i2)

                    If ZH2 <> 0 Then
                        X1 = KnKLS(1, ZH2, 1)
                        Y1 = KnKLS(1, ZH2, 2)
                        Z1 = KnKLS(1, ZH2, 3)

                        ' Coincidence means a summed absolute difference below 0.0001, not a
                        ' Euclidean distance.
                        If Math.Abs(X1 - X) + Math.Abs(Y1 - Y) _
                            + Math.Abs(Z1 - Z) < 0.0001 Then

                            ' Every reference to the later node in the block's elements (columns 4
                            ' to 23) is redirected to the earlier node before its slot is freed.
                            ' Setting BKi(i2) = 0 then keeps that node out of later comparisons.
                            For j = 1 To ZoNum
                                ElNr = BEi(j)

                                For k = 1 To 20
                                    If ElPar(ElNr, k + 3) = ZH2 _
                                        Then ElPar(ElNr, k + 3) = ZH1
                                Next k

                            Next j

                            G09_1(ZH2)
                            BKi(i2) = 0

                        End If
                    End If
                Next i2
            End If
        Next i1

        Prozess(1) = 2

        Exit Sub
AAA: 'Fehler aL Speicher voll
        Stop
        ' A failed element search enters at AAA, releases the block's elements and falls into CCC,
        ' which releases its nodes. A failed node search happens before any element exists, so
        ' releasing the nodes is enough.
        G08_4()
CCC: 'Fehler aL Speicher voll
        Stop
        G08_2()

        ' Clearing the mesh flag and Prozess(1) marks the block as not generated.
        BListe(iBlock, 0) = 0
        Prozess(1) = 0

    End Sub

    ''' <summary>
    ''' Finds the next free node slot after cursor j1, stamps it with the current KgNum and iBlock,
    ''' counts it in Pa(4) and returns it in KnPos. The cursor keeps the slot found, so repeated
    ''' calls hand out increasing slots without rescanning. Past MaxElKn the cursor is reset to 0,
    ''' which callers read as failure, and KnPos is left unchanged.
    ''' </summary>
    Sub G08_1(ByRef KnPos As Integer, ByRef j1 As Integer)
        Dim i As Integer = 0

        While i = 0

            j1 = j1 + 1

            If j1 > MaxElKn Then
                i = 1
                Stop
                j1 = 0
                Exit Sub
            End If

            ' A slot is free only when both its number and its owner are zero.
            If BKn(j1, 1) = 0 And BKn(j1, 2) = 0 Then
                i = 1
                Pa(4) = Pa(4) + 1
                BKn(j1, 1) = KgNum
                BKn(j1, 2) = iBlock
                KnPos = j1
            End If

        End While
    End Sub

    ''' <summary>
    ''' Releases every node slot owned by iBlock and clears its KnPar and the KnKLS columns 1 to
    ''' 12.
    ''' </summary>
    Sub G08_2()
        Dim j1, j2 As Integer

        For j1 = 1 To MaxElKn
            ' Both conditions are tested, so a free slot (owner 0) is never matched even when
            ' iBlock is 0.
            If BKn(j1, 1) <> 0 And BKn(j1, 2) = iBlock Then
                For j2 = 0 To 35
                    KnPar(j1, j2) = 0
                Next j2
                For j2 = 1 To 12
                    KnKLS(1, j1, j2) = 0
                    KnKLS(2, j1, j2) = 0
                    KnKLS(3, j1, j2) = 0
                    KnKLS(4, j1, j2) = 0
                    KnKLS(5, j1, j2) = 0
                    KnKLS(6, j1, j2) = 0
                Next j2

                ' Pa(4) is decremented here to match G08_1's increments, so it counts occupied
                ' node slots across all blocks.
                Pa(4) = Pa(4) - 1

                BKn(j1, 1) = 0
                BKn(j1, 2) = 0
            End If
        Next j1
    End Sub

    ''' <summary>
    ''' Element counterpart of G08_1 over BZo. It takes the next free slot after cursor i1, stamps
    ''' it with ZoNum and iBlock, counts it in Pa(1) and returns it in ElPos. The cursor falls to 0
    ''' when no slot is left.
    ''' </summary>
    Sub G08_3(ByRef ElPos As Integer, ByRef i1 As Integer)
        Dim i As Integer = 0

        While i = 0

            i1 = i1 + 1

            If i1 > MaxElKn Then
                i = 1
                i1 = 0
                Exit Sub
            End If

            If BZo(i1, 1) = 0 And BZo(i1, 2) = 0 Then
                i = 1
                Pa(1) = Pa(1) + 1
                BZo(i1, 1) = ZoNum
                BZo(i1, 2) = iBlock
                ElPos = i1
            End If
        End While
    End Sub

    ''' <summary>
    ''' Releases every element slot owned by iBlock, zeroing ElPar columns 1 to 23 and decrementing
    ''' Pa(1) for each; this is the inverse of G08_3. Nodes stay in place, since G08_2 releases
    ''' those.
    ''' </summary>
    Sub G08_4()
        Dim j1, j2 As Integer
        For j1 = 1 To MaxElKn
            If BZo(j1, 1) <> 0 And BZo(j1, 2) = iBlock Then
                For j2 = 1 To 23
                    ElPar(j1, j2) = 0
                Next j2
                Pa(1) = Pa(1) - 1
                BZo(j1, 1) = 0
                BZo(j1, 2) = 0
            End If
        Next j1
    End Sub

    ''' <summary>
    ''' Maps a parameter point into a brick given by eight corners, corner i in para(3i-2) to
    ''' para(3i). It then rotates by para(25), para(26) and para(27) degrees about X, Y and Z in
    ''' that order and translates by para(28) to para(30). Finally it adds offsets that vary
    ''' linearly along xi, et and ze, from para(31) to para(48).
    ''' </summary>
    Sub G08_5(ByVal xi As Double, ByVal et As Double, ByVal ze As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByVal para() As Double)

        Dim i As Integer
        Dim KKo(3, 0) As Double
        Dim KK(3, 0) As Double
        Dim DI(3, 3) As Double
        Dim FF(8) As Double

        ' Trilinear weights: corner 1 is (xi, et, ze) = (0,0,0), 2 is (0,1,0), 3 is (1,1,0) and 4
        ' is (1,0,0), and 5 to 8 repeat these at ze = 1. The weights sum to 1, so a parameter
        ' corner returns exactly that corner point.
        FF(1) = (1 - xi) * (1 - et) * (1 - ze)
        FF(2) = (1 - xi) * et * (1 - ze)
        FF(3) = xi * et * (1 - ze)
        FF(4) = xi * (1 - et) * (1 - ze)
        FF(5) = (1 - xi) * (1 - et) * ze
        FF(6) = (1 - xi) * et * ze
        FF(7) = xi * et * ze
        FF(8) = xi * (1 - et) * ze

        X = 0
        Y = 0
        Z = 0

        For i = 1 To 8
            X += FF(i) * para(1 + 3 * (i - 1))
            Y += FF(i) * para(2 + 3 * (i - 1))
            Z += FF(i) * para(3 + 3 * (i - 1))
        Next i

        ' DI and KKo are used from index 1; their row and column 0 are never set and stay zero.
        KKo(1, 0) = X
        KKo(2, 0) = Y
        KKo(3, 0) = Z

        ' Rotation about X by para(25) degrees; only Y and Z change.
        DI(1, 1) = 1
        DI(1, 2) = 0
        DI(1, 3) = 0
        DI(2, 1) = 0
        DI(2, 2) = Math.Cos(para(25) * 3.141592654 / 180.0)
        DI(2, 3) = Math.Sin(para(25) * 3.141592654 / 180.0)
        DI(3, 1) = 0
        DI(3, 2) = -Math.Sin(para(25) * 3.141592654 / 180.0)
        DI(3, 3) = Math.Cos(para(25) * 3.141592654 / 180.0)

        KK = MatLib.Multiply(DI, KKo)

        X = KK(1, 0)
        Y = KK(2, 0)
        Z = KK(3, 0)

        KKo(1, 0) = X
        KKo(2, 0) = Y
        KKo(3, 0) = Z
        ' Rotation about Y by para(26) degrees; only X and Z change.
        DI(1, 1) = Math.Cos(para(26) * 3.141592654 / 180.0)
        DI(1, 2) = 0
        DI(1, 3) = -Math.Sin(para(26) * 3.141592654 / 180.0)
        DI(2, 1) = 0
        DI(2, 2) = 1
        DI(2, 3) = 0
        DI(3, 1) = Math.Sin(para(26) * 3.141592654 / 180.0)
        DI(3, 2) = 0
        DI(3, 3) = Math.Cos(para(26) * 3.141592654 / 180.0)

        KK = MatLib.Multiply(DI, KKo)

        X = KK(1, 0)
        Y = KK(2, 0)
        Z = KK(3, 0)

        KKo(1, 0) = X
        KKo(2, 0) = Y
        KKo(3, 0) = Z
        ' Rotation about Z by para(27) degrees. For example, para(27) = 90 gives X' = Y and Y' =
        ' -X up to rounding, so (1, 0, 0) becomes (0, -1, 0).
        DI(1, 1) = Math.Cos(para(27) * 3.141592654 / 180.0)
        DI(1, 2) = Math.Sin(para(27) * 3.141592654 / 180.0)
        DI(1, 3) = 0
        DI(2, 1) = -Math.Sin(para(27) * 3.141592654 / 180.0)
        DI(2, 2) = Math.Cos(para(27) * 3.141592654 / 180.0)
        DI(2, 3) = 0
        DI(3, 1) = 0
        DI(3, 2) = 0
        DI(3, 3) = 1

        KK = MatLib.Multiply(DI, KKo)

        X = KK(1, 0)
        Y = KK(2, 0)
        Z = KK(3, 0)

        ' The translation comes after all three rotations, so it is not itself rotated.
        X = X + para(28)
        Y = Y + para(29)
        Z = Z + para(30)

        ' Each offset pair blends linearly along one parameter; for X, para(31) applies at xi = 0
        ' and para(32) at xi = 1. Unlike the translation, this shifts points by different amounts
        ' across the block.
        X = X + para(31) * (1 - xi) + para(32) * xi
        Y = Y + para(33) * (1 - xi) + para(34) * xi
        Z = Z + para(35) * (1 - xi) + para(36) * xi

        X = X + para(37) * (1 - et) + para(38) * et
        Y = Y + para(39) * (1 - et) + para(40) * et
        Z = Z + para(41) * (1 - et) + para(42) * et

        X = X + para(43) * (1 - ze) + para(44) * ze
        Y = Y + para(45) * (1 - ze) + para(46) * ze
        Z = Z + para(47) * (1 - ze) + para(48) * ze

    End Sub

    ''' <summary>
    ''' Curved shell in the X-Z plane: the angle runs from para(3) to para(4) degrees along xi, the
    ''' radius from para(1) to para(2) along ze, and Z takes the negative sine. Y is para(5) times
    ''' et, and para(6) to para(8) translate. For example, with para(1) = 1, para(2) = 2, para(3) =
    ''' 0 and para(4) = 90, the point xi = 1, ze = 0 gives X near 0 and Z = -1.
    ''' </summary>
    Sub G08_6(ByVal xi As Double, ByVal et As Double, ByVal ze As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByVal para() As Double)
        X = Math.Cos((para(3) + (para(4) - para(3)) * xi) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * ze)
        Y = para(5) * et
        Z = -Math.Sin((para(3) + (para(4) - para(3)) * xi) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * ze)

        X = X + para(6)
        Y = Y + para(7)
        Z = Z + para(8)
    End Sub

    ''' <summary>
    ''' Spherical form: angle a runs from para(3) to para(4) along xi, angle b from para(5) to
    ''' para(6) along et, and the radius r from para(1) to para(2) along ze. X = r cos a cos b, Y =
    ''' r cos a sin b and Z = -r sin a, then para(7) to para(9) translate. At a = b = 0 the point
    ''' lies on the X axis at distance r.
    ''' </summary>
    Sub G08_7(ByVal xi As Double, ByVal et As Double, ByVal ze As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByVal para() As Double)
        X = Math.Cos((para(3) + (para(4) - para(3)) * xi) * 3.141592654 / 180.0) * Math.Cos((para(5) + (para(6) - para(5)) * et) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * ze)
        Y = Math.Cos((para(3) + (para(4) - para(3)) * xi) * 3.141592654 / 180.0) * Math.Sin((para(5) + (para(6) - para(5)) * et) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * ze)
        Z = -Math.Sin((para(3) + (para(4) - para(3)) * xi) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * ze)

        X = X + para(7)
        Y = Y + para(8)
        Z = Z + para(9)
    End Sub

    ''' <summary>
    ''' Ring sector about the Z axis: the radius runs from para(1) to para(2) along xi, the angle
    ''' from para(4) to para(5) degrees along et, and the height is para(3) times ze; para(6) to
    ''' para(8) translate. With para(1) = 0, all points at xi = 0 fall on the axis, the case G08
    ''' handles with FlagCO.
    ''' </summary>
    Sub G08_8(ByVal xi As Double, ByVal et As Double, ByVal ze As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByVal para() As Double)
        X = Math.Cos((para(4) + (para(5) - para(4)) * et) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * xi)
        Y = Math.Sin((para(4) + (para(5) - para(4)) * et) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * xi)
        Z = para(3) * ze

        X = X + para(6)
        Y = Y + para(7)
        Z = Z + para(8)
    End Sub

    ''' <summary>
    ''' Sector in the X-Y plane: the radius is para(1) + (para(2) - para(1)) ze + (para(3) -
    ''' para(1)) xi, the angle runs from para(5) to para(6) along et, and Y takes the negative sine.
    ''' Z is para(4) times xi, and para(7) to para(9) translate.
    ''' </summary>
    Sub G08_9(ByVal xi As Double, ByVal et As Double, ByVal ze As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByVal para() As Double)
        X = Math.Cos((para(5) + (para(6) - para(5)) * et) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * ze + (para(3) - para(1)) * xi)
        Y = -Math.Sin((para(5) + (para(6) - para(5)) * et) * 3.141592654 / 180.0) * (para(1) + (para(2) - para(1)) * ze + (para(3) - para(1)) * xi)
        Z = para(4) * xi

        X = X + para(7)
        Y = Y + para(8)
        Z = Z + para(9)
    End Sub

    ''' <summary>
    ''' Blends along et from a square of half-width para(5) with softened corners (et = 0) to a
    ''' circle of radius para(4) (et = 1), sweeping the angle from para(6) to para(7) degrees along
    ''' xi. Z is -para(9) times ze. X gets an extra shift proportional to et, interpolated from
    ''' para(10) to para(11) along ze, and para(1) to para(3) translate.
    ''' </summary>
    Sub G08_10(ByVal xi As Double, ByVal et As Double, ByVal ze As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByVal para() As Double)
        Dim wi As Double
        Dim ra As Double
        Dim ra0 As Double
        Dim winw As Double

        wi = para(6) + (para(7) - para(6)) * xi

        ' Only angles above 360 are wrapped; the sector tests below assume 0 to 360.
        While wi > 360
            wi = wi - 360
        End While

        ' para(8) is the half-width, in degrees, of the corner band around 45, 135, 225 and 315. A
        ' ByVal array parameter still shares its elements with the caller, so the clamp to 0..45
        ' is written back into the caller's BPar.
        If para(8) > 45 Then para(8) = 45
        If para(8) < 0 Then para(8) = 0

        ra0 = 1
        ra = para(5)

        ' Base radius: the distance from the centre to the square along direction wi, dividing
        ' para(5) by |cos| near the X axis and by |sin| near the Y axis. For example, wi = 30
        ' gives para(5) / 0.866 = 1.155 para(5).
        If (wi >= 315 And wi < 360) _
            Or (wi >= 0 And wi < 45) _
            Or (wi >= 135 And wi < 225) Then
            ra = para(5) / Math.Abs(Math.Cos(wi * 3.141592654 / 180.0))
        ElseIf (wi >= 45 And wi < 135) Or
            (wi >= 225 And wi < 315) Then
            ra = para(5) / Math.Abs(Math.Sin(wi * 3.141592654 / 180.0))
        End If

        ' Outside the corner bands the square radius is kept. Inside a band it is lowered by a
        ' sine bump that is zero at the band edges and largest at the diagonal. For para(8) = 15
        ' and wi = 45, the base is 1.414 para(5) and the bump is 0.4142 * (1 - tan 30) = 0.175
        ' para(5), leaving 1.239 para(5).
        If (wi >= 315 + para(8) And wi <= 360) _
            Or (wi >= 0 And wi <= 45 - para(8)) _
            Or (wi >= 135 + para(8) And wi <= 225 - para(8)) Then

            ra = para(5) / Math.Abs(Math.Cos(wi * 3.141592654 / 180.0))
            winw = ra

        ElseIf (wi >= 45 + para(8) And wi <= 135 - para(8)) Or
            (wi >= 225 + para(8) And wi <= 315 - para(8)) Then

            ra = para(5) / Math.Abs(Math.Sin(wi * 3.141592654 / 180.0))
            winw = ra
        Else
            If wi > 315 - para(8) Then
                ra = ra - Math.Sin((wi - (315 - para(8))) / (2 * para(8)) * 3.141592654) * 0.4142135624 * para(5) * (1 - Math.Tan((45 - para(8)) * 3.141592654 / 180.0))
            ElseIf wi > 225 - para(8) Then
                ra = ra - Math.Sin((wi - (225 - para(8))) / (2 * para(8)) * 3.141592654) * 0.4142135624 * para(5) * (1 - Math.Tan((45 - para(8)) * 3.141592654 / 180.0))
            ElseIf wi > 135 - para(8) Then
                ra = ra - Math.Sin((wi - (135 - para(8))) / (2 * para(8)) * 3.141592654) * 0.4142135624 * para(5) * (1 - Math.Tan((45 - para(8)) * 3.141592654 / 180.0))
            ElseIf wi > 45 - para(8) Then
                ra = ra - Math.Sin((wi - (45 - para(8))) / (2 * para(8)) * 3.141592654) * 0.4142135624 * para(5) * (1 - Math.Tan((45 - para(8)) * 3.141592654 / 180.0))
            End If
        End If

        ' Linear blend along et: et = 0 keeps the square-based radius, and et = 1 gives para(4), a
        ' circle.
        ra = para(4) * et + ra * (1 - et)

        ' The X shift scales with et, so the et = 0 outline stays in place.
        X = Math.Cos(wi * 3.141592654 / 180.0) * ra + et * ((1 - ze) * para(10) + ze * para(11))
        Y = -Math.Sin(wi * 3.141592654 / 180.0) * ra
        Z = -ze * para(9)

        X = X + para(1)
        Y = Y + para(2)
        Z = Z + para(3)
    End Sub

    ''' <summary>
    ''' Maps the parameter square into the X-Y plane at radius para(1). The edge et = 0 runs along X
    ''' to para(1), the edge xi = 0 runs along Y to para(1), and xi = et = 1 lands on (para(1)/√2,
    ''' para(1)/√2). Interior points come from a construction of circle centres and distances. Z is
    ''' para(2) times ze, followed by G08_5's rotations and translation with para(25) to para(30).
    ''' </summary>
    Sub G08_11(ByVal xi As Double, ByVal et As Double, ByVal ze As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByVal para() As Double)
        Dim X1, Y1, X2, X3, X4, Y2, Y3, Y4 As Double
        Dim n1, n2, n3 As Double
        Dim p1, p2, p3 As Double
        Dim a1, a2, a3, a7 As Double
        Dim C1, C2, C3 As Double

        Dim KKo(3, 0) As Double
        Dim KK(3, 0) As Double
        Dim DI(3, 3) As Double

        X1 = 0
        X2 = para(1) * et
        X3 = para(1) * xi
        Y1 = 0
        Y2 = para(1) * Math.Cos(et * 3.141592654 / 4.0)
        Y3 = para(1) * Math.Sin(et * 3.141592654 / 4.0)
        X4 = para(1) * Math.Sin(xi * 3.141592654 / 4.0)
        Y4 = para(1) * Math.Cos(xi * 3.141592654 / 4.0)

        ' The general construction runs only away from the two axis edges; the corner xi = et = 1
        ' is set directly.
        If et > 0.0001 And xi > 0.0001 Then
            If et > 0.9999 And xi > 0.9999 Then
                X = para(1) / Math.Sqrt(2.0)
                Y = para(1) / Math.Sqrt(2.0)
            Else
                a3 = (Y3 * Y3 - X2 * X2 + Y2 * Y2 - X1 * X1) / (2.0 * (X2 - Y3))
                a1 = Math.Sqrt(X1 * X1 + (X2 + a3) * (X2 + a3))
                a2 = (Y4 * Y4 - Y1 * Y1 + X4 * X4 - X3 * X3) / (2.0 * (X3 - X4))
                a7 = Math.Sqrt(Y1 * Y1 + (X3 + a2) * (X3 + a2))
                C3 = Math.Sqrt(a2 * a2 + a3 * a3)
                C2 = (a7 * a7 - a1 * a1 + C3 * C3) / (2.0 * C3)
                n1 = C3 - C2
                n2 = Math.Sqrt(a1 * a1 - n1 * n1)
                Y = a3 * n1 / C3 + a2 * n2 / C3 - a3
                X = a3 * n2 / C3 - a2 * n1 / C3
            End If
        End If

        ' These edge cases come after the general branch and override it. An et near 0 puts the
        ' point on the X axis at para(1) times xi, an xi near 0 puts it on the Y axis at para(1)
        ' times et, and both near 0 give the origin.
        If et <= 0.0001 Then
            Y = 0
            X = para(1) * xi
        End If

        If xi <= 0.0001 Then
            Y = para(1) * et
            X = 0
        End If

        If et <= 0.0001 And xi <= 0.0001 Then
            Y = 0
            X = 0
        End If

        Z = para(2) * ze

        KKo(1, 0) = X
        KKo(2, 0) = Y
        KKo(3, 0) = Z
        DI(1, 1) = 1
        DI(1, 2) = 0
        DI(1, 3) = 0
        DI(2, 1) = 0
        DI(2, 2) = Math.Cos(para(25) * 3.141592654 / 180.0)
        DI(2, 3) = Math.Sin(para(25) * 3.141592654 / 180.0)
        DI(3, 1) = 0
        DI(3, 2) = -Math.Sin(para(25) * 3.141592654 / 180.0)
        DI(3, 3) = Math.Cos(para(25) * 3.141592654 / 180.0)

        KK = MatLib.Multiply(DI, KKo)

        X = KK(1, 0)
        Y = KK(2, 0)
        Z = KK(3, 0)

        KKo(1, 0) = X
        KKo(2, 0) = Y
        KKo(3, 0) = Z
        DI(1, 1) = Math.Cos(para(26) * 3.141592654 / 180.0)
        DI(1, 2) = 0
        DI(1, 3) = -Math.Sin(para(26) * 3.141592654 / 180.0)
        DI(2, 1) = 0
        DI(2, 2) = 1
        DI(2, 3) = 0
        DI(3, 1) = Math.Sin(para(26) * 3.141592654 / 180.0)
        DI(3, 2) = 0
        DI(3, 3) = Math.Cos(para(26) * 3.141592654 / 180.0)

        KK = MatLib.Multiply(DI, KKo)

        X = KK(1, 0)
        Y = KK(2, 0)
        Z = KK(3, 0)

        KKo(1, 0) = X
        KKo(2, 0) = Y
        KKo(3, 0) = Z

        DI(1, 1) = Math.Cos(para(27) * 3.141592654 / 180.0)
        DI(1, 2) = Math.Sin(para(27) * 3.141592654 / 180.0)
        DI(1, 3) = 0
        DI(2, 1) = -Math.Sin(para(27) * 3.141592654 / 180.0)
        DI(2, 2) = Math.Cos(para(27) * 3.141592654 / 180.0)
        DI(2, 3) = 0
        DI(3, 1) = 0
        DI(3, 2) = 0
        DI(3, 3) = 1

        KK = MatLib.Multiply(DI, KKo)

        X = KK(1, 0)
        Y = KK(2, 0)
        Z = KK(3, 0)

        X = X + para(28)
        Y = Y + para(29)
        Z = Z + para(30)

    End Sub

    ''' <summary>
    ''' Frees one node slot regardless of owner. It clears KnPar columns 0 to 35, KnKLS columns 1 to
    ''' 12 in all six layers and the BKn entry, and decrements Pa(4). Callers must redirect element
    ''' references first, as G08 and G16 do.
    ''' </summary>
    Sub G09_1(ByVal KnPos As Integer)
        Dim i1, i2 As Integer

        i1 = KnPos
        For i2 = -23 To 12
            KnPar(i1, i2 + 23) = 0
        Next
        For i2 = 1 To 12
            KnKLS(1, i1, i2) = 0
            KnKLS(2, i1, i2) = 0
            KnKLS(3, i1, i2) = 0
            KnKLS(4, i1, i2) = 0
            KnKLS(5, i1, i2) = 0
            KnKLS(6, i1, i2) = 0
        Next
        Pa(4) = Pa(4) - 1
        BKn(i1, 1) = 0
        BKn(i1, 2) = 0
    End Sub

    ''' <summary>
    ''' Turns distributed load input into nodal values in layer 2 of KnKLS for the current block.
    ''' With BL1, each flagged boundary face k gets the vector BLL(k, 1 to 3). With BL2, up to 500
    ''' BLE rows name an element, a face and a load row. Each face load is integrated over the
    ''' curved eight-node face by G10_0 and added, scaled by 1000, to that face's nodes.
    ''' </summary>
    Sub G10()
        Dim i, i1, j1, j2, k4, k, j5, k5, FlagA, ZoCO As Integer
        Dim ElNr, il, ig, KnoNr, FlagE As Integer
        Dim ll(3), km(8, 3), cx(8, 3) As Double
        Dim fl(6, 8) As Integer
        Dim Px, Py, Pz, ax, ay, az, bx, by, bz, cd As Double
        Dim ZaehlerZo As Integer

        Prozess(1) = -5
        Status(1) = 0
        ' fl(face, 1 to 8) lists each face's local nodes: four corners in order around the face,
        ' then the midsides between corners 1-2, 2-3, 3-4 and 4-1, as G10_1 expects. A local
        ' number is the ElPar column minus 3. Faces 1 to 6 are xi = 0, xi = 1, et = 0, et = 1, ze
        ' = 0 and ze = 1, matching G10_4.
        fl(1, 1) = 5 : fl(1, 2) = 6 : fl(1, 3) = 2 : fl(1, 4) = 1
        fl(2, 1) = 4 : fl(2, 2) = 3 : fl(2, 3) = 7 : fl(2, 4) = 8
        fl(3, 1) = 5 : fl(3, 2) = 1 : fl(3, 3) = 4 : fl(3, 4) = 8
        fl(4, 1) = 2 : fl(4, 2) = 6 : fl(4, 3) = 7 : fl(4, 4) = 3
        fl(5, 1) = 1 : fl(5, 2) = 2 : fl(5, 3) = 3 : fl(5, 4) = 4
        fl(6, 1) = 6 : fl(6, 2) = 5 : fl(6, 3) = 8 : fl(6, 4) = 7
        fl(1, 5) = 13 : fl(1, 6) = 18 : fl(1, 7) = 9 : fl(1, 8) = 17
        fl(2, 5) = 11 : fl(2, 6) = 19 : fl(2, 7) = 15 : fl(2, 8) = 20
        fl(3, 5) = 17 : fl(3, 6) = 12 : fl(3, 7) = 20 : fl(3, 8) = 16
        fl(4, 5) = 18 : fl(4, 6) = 14 : fl(4, 7) = 19 : fl(4, 8) = 10
        fl(5, 5) = 9 : fl(5, 6) = 10 : fl(5, 7) = 11 : fl(5, 8) = 12
        fl(6, 5) = 13 : fl(6, 6) = 16 : fl(6, 7) = 15 : fl(6, 8) = 14
        ' 
        ' Ermittlung der Anzahl Lasten
        ' 
        ZaehlerZo = 0
        ' ZaehlerZo only serves as the progress denominator: ZoNum steps for the face loads plus
        ' 500 for the single loads. When both flags are off no loop runs, so the zero is never
        ' divided by.
        If BL1 = 1 Then
            ZaehlerZo = ZoNum
        End If
        If BL2 = 1 Then
            ZaehlerZo = ZaehlerZo + 500
        End If
        ' 
        ' Elementlasten
        ' 
        FlagA = 0
        If BL1 = 1 Then
            For i = 1 To ZoNum
                FlagA = FlagA + 1
                Status(1) = Int(FlagA / ZaehlerZo * 100 + 1.1)
                ElNr = BEi(i)

                ' Only faces flagged on the block boundary receive the face load.
                For k4 = 1 To 6
                    Call G10_5(ElNr, k4, ZoCO)
                    If ZoCO = 1 Then
                        For k = 1 To 8
                            ' km collects the eight face nodes' coordinates in fl order, the order
                            ' G10_0 integrates in.
                            km(k, 1) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, k)), 1)
                            km(k, 2) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, k)), 2)
                            km(k, 3) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, k)), 3)
                        Next k
                        ll(1) = BLL(k4, 1)
                        ll(2) = BLL(k4, 2)
                        ll(3) = BLL(k4, 3)
                        Call G10_0(km, ll, cx)

                        For k = 1 To 8
                            For j1 = 1 To 3
                                ' Components whose scaled magnitude is 1E-6 or less are dropped
                                ' instead of added.
                                If Math.Abs(cx(k, j1) * 1000) > 0.000001 Then
                                    KnKLS(2, ElPar(ElNr, 3 + fl(k4, k)), j1) = KnKLS(2, ElPar(ElNr, 3 + fl(k4, k)), j1) + (cx(k, j1) * 1000)
                                    ' Each added component raises the node's KnPar code in column
                                    ' j1 + 23 by 10, unless KnInf already reports category 1 for
                                    ' it. G10_7 takes the 10 back off.
                                    If KnInf(ElPar(ElNr, 3 + fl(k4, k)), j1, 1) = False Then
                                        KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) + 10
                                    End If
                                End If
                                ' A set BLZ flag raises the code for that face and direction even
                                ' when the integrated value was dropped.
                                If BL1 = 1 Then
                                    If BLZ(k4, j1) = 1 Then
                                        If KnInf(ElPar(ElNr, 3 + fl(k4, k)), j1, 1) = False Then
                                            KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) + 10
                                        End If
                                    End If
                                End If
                            Next j1
                        Next k
                    End If
                Next k4
            Next i
        End If
        ' 
        ' Knotenlasten
        ' 
        If BL2 = 1 Then
            For i = 1 To 500
                FlagA = FlagA + 1
                Status(1) = Int(FlagA / ZaehlerZo * 100 + 1.1)
                ' BLE columns: 1 is the element number within the block (1 to ZoNum, turned into a
                ' slot through BEi), 2 is the face and 3 the load row. The load row is read from
                ' BLL at k5 + 6, because rows 1 to 6 hold the per-face loads.
                KnoNr = BLE(i, 1)
                If KnoNr > 0 And KnoNr <= ZoNum Then
                    ElNr = BEi(KnoNr)
                    k4 = BLE(i, 2)
                    If Math.Abs(k4) <= 6 Then
                        Call G10_5(ElNr, k4, ZoCO)
                        ' A negative face number skips the boundary test, so interior faces can be
                        ' loaded; its sign is dropped before fl is indexed.
                        If ZoCO = 1 Or k4 <= 0 Then
                            If k4 < 0 Then k4 = -k4
                            k5 = BLE(i, 3)
                            If k5 > 0 And k5 <= 500 Then
                                For k = 1 To 8
                                    km(k, 1) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, k)), 1)
                                    km(k, 2) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, k)), 2)
                                    km(k, 3) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, k)), 3)
                                Next k
                                ll(1) = BLL(k5 + 6, 1)
                                ll(2) = BLL(k5 + 6, 2)
                                ll(3) = BLL(k5 + 6, 3)
                                Call G10_0(km, ll, cx)

                                For k = 1 To 8
                                    For j1 = 1 To 3
                                        If Math.Abs(cx(k, j1) * 1000) > 0.000001 Then
                                            KnKLS(2, ElPar(ElNr, 3 + fl(k4, k)), j1) = KnKLS(2, ElPar(ElNr, 3 + fl(k4, k)), j1) + cx(k, j1) * 1000
                                            If KnInf(ElPar(ElNr, 3 + fl(k4, k)), j1, 1) = False Then
                                                KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) + 10
                                            End If
                                        End If

                                        ' The BLZ flag for single entries is honoured only when
                                        ' BL1 is also set.
                                        If BL1 = 1 And BLZ(6 + k5, j1) = 1 Then
                                            If KnInf(ElPar(ElNr, 3 + fl(k4, k)), j1, 1) = False Then
                                                KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, k)), j1 + 23) + 10
                                            End If
                                        End If

                                    Next j1
                                Next k
                            End If
                        End If
                    End If
                End If
            Next i
        End If

        Prozess(1) = 5
    End Sub

    ''' <summary>
    ''' Consistent nodal loads for a constant vector FedBel on an eight-node curved face. Last(j, i)
    ''' is the integral of shape function j times component i, using 4 by 4 Gauss-Legendre points on
    ''' [-1, 1] squared. Each point is weighted by gw, by G10_3's surface factor and, when Pa(81) is
    ''' 20 to 29, by |X| at the point. With that factor at 1, the shape functions sum to 1, so each
    ''' component's eight rows total load times face area.
    ''' </summary>
    Sub G10_0(ByVal ko(,) As Double, ByVal FedBel() As Double, ByRef Last(,) As Double)
        '* Ermittlung der Lasten *'
        Dim x, y As Double
        Dim i, j, j2 As Integer
        Dim xx(4), gw(4), fi, Jac As Double
        Dim KKo(24) As Double
        Dim Pk(3) As Double
        Dim tum(3, 8) As Double
        Dim vol1, vol2, vol3 As Double
        Dim tfa, tfb, tfc, ckga As Double
        Dim bc1, bc2, bc3, ets As Double
        Dim Port, sPort, por, por2 As Integer

        ' KKo is the flat layout the helpers expect, with node i at KKo(3i-2) to KKo(3i).
        For i = 1 To 8
            KKo(1 + (i - 1) * 3) = ko(i, 1)
            KKo(2 + (i - 1) * 3) = ko(i, 2)
            KKo(3 + (i - 1) * 3) = ko(i, 3)
        Next i

        ' Four-point Gauss-Legendre abscissas and weights; the weights sum to 2. For a flat unit
        ' square, the surface factor is 1/4, so 2 * 2 * 1/4 gives area 1.
        xx(1) = -0.861136311594054
        xx(2) = -0.33998104358485604
        xx(3) = 0.33998104358485604
        xx(4) = 0.861136311594052

        gw(1) = 0.347854845137454
        gw(2) = 0.652145154862546
        gw(3) = gw(2)
        gw(4) = gw(1)

        Port = 4
        ' Last is cleared here, so it is output only and fully rewritten on each call.
        For j = 1 To 8
            For i = 1 To 3
                Last(j, i) = 0
            Next i
        Next j

        For i = 1 To Port
            x = xx(i)
            For sPort = 1 To Port
                y = xx(sPort)
                Call G10_1(tum, x, y)
                Call G10_3(x, y, Jac, KKo, Pk)

                fi = 1

                If (Pa(81) >= 20 And Pa(81) <= 29) Then
                    Call G10_3a(x, y, tfa, tfb, tfc, KKo)
                    fi = Math.Abs(tfa)
                End If

                For j = 1 To 8
                    For j2 = 1 To 3
                        ' Only F(1, j), the shape value, enters the sum; the derivatives serve
                        ' G10_3's surface factor.
                        Last(j, j2) = Last(j, j2) + tum(1, j) * FedBel(j2) * gw(i) * gw(sPort) * Jac * fi

                    Next j2
                Next j
            Next
        Next i
    End Sub

    ''' <summary>
    ''' Shape functions of the eight-node serendipity quadrilateral at (x, y) in [-1, 1] squared:
    ''' F(1, i) is the value, and F(2, i) and F(3, i) are its derivatives by x and y. mij places
    ''' corners 1 to 4 at (1,1), (-1,1), (-1,-1), (1,-1) and midsides 5 to 8 at (0,1), (-1,0),
    ''' (0,-1), (1,0). At (1, 1), corner 1 gives 2 * 2 * 1 / 4 = 1 and every other function gives 0.
    ''' </summary>
    Sub G10_1(ByRef F(,) As Double, ByVal x As Double, ByVal y As Double)

        'Ermittlung der Ansatzfunktionen F und ableitungen nach x1 und x2 #
        'Faktoren für F
        Dim i, j As Integer
        Dim mij(8, 2) As Double

        mij(1, 1) = 1
        mij(1, 2) = 1
        mij(2, 1) = -1
        mij(2, 2) = 1
        mij(3, 1) = -1
        mij(3, 2) = -1
        mij(4, 1) = 1
        mij(4, 2) = -1
        mij(5, 1) = 0
        mij(5, 2) = 1
        mij(6, 1) = -1
        mij(6, 2) = 0
        mij(7, 1) = 0
        mij(7, 2) = -1
        mij(8, 1) = 1
        mij(8, 2) = 0

        For i = 1 To 4
            F(1, i) = (1 + mij(i, 1) * x) * (1 + mij(i, 2) * y) * (mij(i, 1) * x + mij(i, 2) * y - 1) / 4
            F(2, i) = mij(i, 1) * (1 + mij(i, 2) * y) * (2 * mij(i, 1) * x + mij(i, 2) * y) / 4
            F(3, i) = mij(i, 2) * (1 + mij(i, 1) * x) * (2 * mij(i, 2) * y + mij(i, 1) * x) / 4
        Next i

        ' For midside nodes one mij entry is 0, so the factor 1 - x^2 or 1 - y^2 vanishes at the
        ' corners along that direction.
        For i = 5 To 8
            F(1, i) = (1 + mij(i, 1) * x) * (1 + mij(i, 2) * y) * (1 _
                + (mij(i, 1) * mij(i, 1) - 1) * x * x _
                + (mij(i, 2) * mij(i, 2) - 1) * y * y) / 2

            F(2, i) = (mij(i, 1) * (1 + mij(i, 2) * y) _
                * (1 + (mij(i, 1) * mij(i, 1) - 1) * x * x _
                + (mij(i, 2) * mij(i, 2) - 1) * y * y) _
                + (1 + mij(i, 1) * x) * (1 + mij(i, 2) * y) _
                * 2 * (mij(i, 1) * mij(i, 1) - 1) * x) / 2

            F(3, i) = (mij(i, 2) * (1 + mij(i, 1) * x) _
                * (1 + (mij(i, 1) * mij(i, 1) - 1) * x * x _
                + (mij(i, 2) * mij(i, 2) - 1) * y * y) _
                + (1 + mij(i, 1) * x) * (1 + mij(i, 2) * y) _
                * 2 * (mij(i, 2) * mij(i, 2) - 1) * y) / 2

        Next i

    End Sub

    ''' <summary>
    ''' Point on the face at (x, y): the shape-function-weighted sum of the eight node coordinates
    ''' in KKo.
    ''' </summary>
    Sub G10_2(ByVal x As Double, ByVal y As Double, ByRef XX As Double, ByRef YY As Double, ByRef ZZ As Double, ByVal KKo() As Double)

        Dim i As Integer

        Dim tum(3, 8) As Double

        Call G10_1(tum, x, y)

        XX = 0 : YY = 0 : ZZ = 0

        For i = 1 To 8
            XX = XX + tum(1, i) * KKo(1 + 3 * (i - 1))
            YY = YY + tum(1, i) * KKo(2 + 3 * (i - 1))
            ZZ = ZZ + tum(1, i) * KKo(3 + 3 * (i - 1))
        Next i
    End Sub

    ''' <summary>
    ''' Surface factor of the face map at (x, y). t1 and t2 are the derivatives of position by x and
    ''' y, and their cross product n is a normal whose length is the area scale. Jac is that length;
    ''' n is returned unnormalised.
    ''' </summary>
    Sub G10_3(ByVal x As Double, ByVal y As Double, ByRef Jac As Double, ByVal KKo() As Double, ByRef n() As Double)

        'Gebietstransformationselement
        Dim i, j As Integer

        Dim tm(3, 8) As Double
        Dim t1(3), t2(3) As Double

        Call G10_1(tm, x, y)
        For j = 1 To 3
            n(j) = 0
            t1(j) = 0
            t2(j) = 0
        Next
        For i = 1 To 8
            t1(1) = t1(1) + tm(2, i) * KKo(1 + 3 * (i - 1))
            t1(2) = t1(2) + tm(2, i) * KKo(2 + 3 * (i - 1))
            t1(3) = t1(3) + tm(2, i) * KKo(3 + 3 * (i - 1))
            t2(1) = t2(1) + tm(3, i) * KKo(1 + 3 * (i - 1))
            t2(2) = t2(2) + tm(3, i) * KKo(2 + 3 * (i - 1))
            t2(3) = t2(3) + tm(3, i) * KKo(3 + 3 * (i - 1))

        Next i

        n(1) = t1(2) * t2(3) - t1(3) * t2(2)
        n(2) = t1(3) * t2(1) - t1(1) * t2(3)
        n(3) = t1(1) * t2(2) - t1(2) * t2(1)

        Jac = Math.Sqrt(n(1) * n(1) + n(2) * n(2) + n(3) * n(3))

    End Sub

    ''' <summary>
    ''' Same interpolation as G10_2; G10_0 uses only the X result, for its Pa(81) weighting.
    ''' </summary>
    Sub G10_3a(ByVal x As Double, ByVal y As Double, ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByVal KKo() As Double)

        'Gebietskoordinate
        Dim i As Integer

        Dim tum(3, 8) As Double

        Call G10_1(tum, x, y)

        x1 = 0 : y1 = 0 : z1 = 0

        For i = 1 To 8
            x1 = x1 + tum(1, i) * KKo(1 + 3 * (i - 1))
            y1 = y1 + tum(1, i) * KKo(2 + 3 * (i - 1))
            z1 = z1 + tum(1, i) * KKo(3 + 3 * (i - 1))
        Next i

    End Sub

    ''' <summary>
    ''' Records that element slot ElNr lies on block face j by adding a bit. The bit is 1 for the
    ''' low end and 2 for the high end of xi (SNN), et (SNK) or ze (SNE). Each face must be added
    ''' once per mesh, or the value leaves the range 0 to 3.
    ''' </summary>
    Sub G10_4(ByVal ElNr As Integer, ByVal j As Integer)
        If j = 1 Then SNN(ElNr) = SNN(ElNr) + 1
        If j = 2 Then SNN(ElNr) = SNN(ElNr) + 2
        If j = 3 Then SNK(ElNr) = SNK(ElNr) + 1
        If j = 4 Then SNK(ElNr) = SNK(ElNr) + 2
        If j = 5 Then SNE(ElNr) = SNE(ElNr) + 1
        If j = 6 Then SNE(ElNr) = SNE(ElNr) + 2
    End Sub

    ''' <summary>
    ''' Sets k to 1 when face j of element slot ElNr carries its boundary bit, and to 0 otherwise;
    ''' any j outside 1 to 6 gives 0. For example, SNK = 3 makes both face 3 and face 4 report 1.
    ''' </summary>
    Sub G10_5(ByVal ElNr As Integer, ByVal j As Integer, ByRef k As Integer)
        k = 0
        If (SNN(ElNr) = 1 Or SNN(ElNr) = 3) And j = 1 Then k = 1
        If (SNN(ElNr) = 2 Or SNN(ElNr) = 3) And j = 2 Then k = 1
        If (SNK(ElNr) = 1 Or SNK(ElNr) = 3) And j = 3 Then k = 1
        If (SNK(ElNr) = 2 Or SNK(ElNr) = 3) And j = 4 Then k = 1
        If (SNE(ElNr) = 1 Or SNE(ElNr) = 3) And j = 5 Then k = 1
        If (SNE(ElNr) = 2 Or SNE(ElNr) = 3) And j = 6 Then k = 1
    End Sub

    ''' <summary>
    ''' Clears the bit of face j, only if it is set, so calling it for an unflagged face changes
    ''' nothing.
    ''' </summary>
    Sub G10_6(ByVal ElNr As Integer, ByVal j As Integer)
        If (SNN(ElNr) = 1 Or SNN(ElNr) = 3) And j = 1 Then SNN(ElNr) = SNN(ElNr) - 1
        If (SNN(ElNr) = 2 Or SNN(ElNr) = 3) And j = 2 Then SNN(ElNr) = SNN(ElNr) - 2
        If (SNK(ElNr) = 1 Or SNK(ElNr) = 3) And j = 3 Then SNK(ElNr) = SNK(ElNr) - 1
        If (SNK(ElNr) = 2 Or SNK(ElNr) = 3) And j = 4 Then SNK(ElNr) = SNK(ElNr) - 2
        If (SNE(ElNr) = 1 Or SNE(ElNr) = 3) And j = 5 Then SNE(ElNr) = SNE(ElNr) - 1
        If (SNE(ElNr) = 2 Or SNE(ElNr) = 3) And j = 6 Then SNE(ElNr) = SNE(ElNr) - 2
    End Sub

    ''' <summary>
    ''' Reverses G10 for all nodes of iBlock. It zeroes layer 2 of KnKLS and takes 10 off the KnPar
    ''' code of each direction where KnInf reports category 1.
    ''' </summary>
    Sub G10_7()
        Dim i, j As Integer

        For i = 1 To MaxElKn
            If BKn(i, 1) <> 0 And BKn(i, 2) = iBlock Then
                For j = 1 To 3
                    If KnInf(i, j, 1) = True Then
                        KnPar(i, j + 23) = KnPar(i, j + 23) - 10
                    End If

                Next j

                For j = 1 To 3
                    KnKLS(2, i, j) = 0
                Next j
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Prescribed values per face node. With BV1, every node of each flagged boundary face gets
    ''' BVL(face, dir) / 1000 in layer 3 of KnKLS. With BV2, up to 150 BVE rows name an element, a
    ''' face and a row j5, read from BVL at j5 + 6. Values are assigned without integration or
    ''' summing, so a node on several faces keeps the last value written.
    ''' </summary>
    Sub G11()
        Dim i, k4, j3, j5, j2, FlagA As Integer
        Dim ElNr As Integer, il As Integer, ig As Integer, ZoCO As Integer, KnoNr As Integer
        Dim fl(6, 8) As Integer
        Dim ZaehlerZo As Integer

        Prozess(1) = -6
        Status(1) = 0

        fl(1, 1) = 5 : fl(1, 2) = 6 : fl(1, 3) = 2 : fl(1, 4) = 1
        fl(2, 1) = 4 : fl(2, 2) = 3 : fl(2, 3) = 7 : fl(2, 4) = 8
        fl(3, 1) = 5 : fl(3, 2) = 1 : fl(3, 3) = 4 : fl(3, 4) = 8
        fl(4, 1) = 2 : fl(4, 2) = 6 : fl(4, 3) = 7 : fl(4, 4) = 3
        fl(5, 1) = 1 : fl(5, 2) = 2 : fl(5, 3) = 3 : fl(5, 4) = 4
        fl(6, 1) = 6 : fl(6, 2) = 5 : fl(6, 3) = 8 : fl(6, 4) = 7
        fl(1, 5) = 13 : fl(1, 6) = 18 : fl(1, 7) = 9 : fl(1, 8) = 17
        fl(2, 5) = 11 : fl(2, 6) = 19 : fl(2, 7) = 15 : fl(2, 8) = 20
        fl(3, 5) = 17 : fl(3, 6) = 12 : fl(3, 7) = 20 : fl(3, 8) = 16
        fl(4, 5) = 18 : fl(4, 6) = 14 : fl(4, 7) = 19 : fl(4, 8) = 10
        fl(5, 5) = 9 : fl(5, 6) = 10 : fl(5, 7) = 11 : fl(5, 8) = 12
        fl(6, 5) = 13 : fl(6, 6) = 16 : fl(6, 7) = 15 : fl(6, 8) = 14

        ' 
        ' Ermittlung der Anzahl Lasten
        ' 
        ZaehlerZo = 0
        If BV1 = 1 Then ZaehlerZo = ZoNum
        If BV2 = 1 Then
            ZaehlerZo = ZaehlerZo + 150
        End If
        ' 
        ' Elementlasten
        ' 
        FlagA = 0
        If BV1 = 1 Then
            For i = 1 To ZoNum
                FlagA = FlagA + 1
                Status(1) = Int(FlagA / ZaehlerZo * 100 + 1.1)

                ElNr = BEi(i)
                For k4 = 1 To 6
                    Call G10_5(ElNr, k4, ZoCO)
                    If ZoCO = 1 Then
                        For j3 = 1 To 8
                            For j2 = 1 To 3
                                If Math.Abs(BVL(k4, j2) / 1000) > 0.000001 Then
                                    KnKLS(3, ElPar(ElNr, 3 + fl(k4, j3)), j2) = BVL(k4, j2) / 1000
                                    If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 2) = False Then
                                        ' Setting a value lowers the node's KnPar code by 2 unless
                                        ' KnInf reports category 2; G11_1 adds it back.
                                        KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) - 2
                                    End If
                                End If
                                If BV1 = 1 Then
                                    ' A set BVZ flag also lowers the code and forces the stored
                                    ' value to 0, overriding the value just written.
                                    If BVZ(k4, j2) = 1 Then
                                        If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 2) = False Then
                                            KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) - 2
                                        End If
                                        KnKLS(3, ElPar(ElNr, 3 + fl(k4, j3)), j2) = 0
                                    End If
                                End If
                            Next j2
                        Next j3
                    End If
                Next k4
            Next i
        End If
        ' 
        ' Knotenlasten
        ' 
        If BV2 = 1 Then
            For i = 1 To 150
                FlagA = FlagA + 1
                Status(1) = Int(FlagA / ZaehlerZo * 100 + 1.1)

                KnoNr = BVE(i, 1)
                If KnoNr > 0 And KnoNr <= ZoNum Then
                    ElNr = BEi(KnoNr)
                    k4 = BVE(i, 2)

                    If Math.Abs(k4) <= 6 Then
                        Call G10_5(ElNr, k4, ZoCO)
                        If ZoCO = 1 Or k4 <= 0 Then
                            If k4 < 0 Then k4 = -k4
                            j5 = BVE(i, 3)
                            If j5 > 0 And j5 <= 150 Then
                                For j3 = 1 To 8
                                    For j2 = 1 To 3
                                        If Math.Abs(BVL(6 + j5, j2) / 1000) > 0.000001 Then
                                            KnKLS(3, ElPar(ElNr, 3 + fl(k4, j3)), j2) = BVL(6 + j5, j2) / 1000
                                            If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 2) = False Then
                                                KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) - 2
                                            End If
                                        End If
                                        If BV1 = 1 Then
                                            ' Same override as for face entries, using the
                                            ' single-entry row 6 + j5 of BVZ.
                                            If BVZ(6 + j5, j2) = 1 Then
                                                If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 2) = False Then
                                                    KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) - 2
                                                End If
                                                KnKLS(3, ElPar(ElNr, 3 + fl(k4, j3)), j2) = 0
                                            End If
                                        End If
                                    Next j2
                                Next j3
                            End If
                        End If
                    End If
                End If
            Next i
        End If

        Prozess(1) = 6
    End Sub

    ''' <summary>
    ''' Reverses G11 for iBlock's nodes. It adds 2 back where KnInf reports category 2 and clears
    ''' layer 3 of KnKLS.
    ''' </summary>
    Sub G11_1()
        Dim i, j As Integer

        For i = 1 To MaxElKn
            If BKn(i, 1) <> 0 And BKn(i, 2) = iBlock Then

                For j = 1 To 3
                    If KnInf(i, j, 2) = True Then
                        KnPar(i, j + 23) = KnPar(i, j + 23) + 2
                    End If

                Next j
                For j = 1 To 3
                    KnKLS(3, i, j) = 0
                Next j
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Same scheme as G10 using BF1/BF2, BFL, BFZ and BFE, with 150 single rows. Loads are
    ''' integrated by G10_0, scaled by 1000000 and summed into layer 6 of KnKLS. Each addition
    ''' raises the KnPar code by 100, guarded by KnInf category 5.
    ''' </summary>
    Sub G12()
        Dim i, k3, k4, j3, j5, j2, FlagA, ZoCO As Integer
        Dim ElNr, il, ig As Integer
        Dim fl(6, 8) As Integer
        Dim KK(3) As Double
        Dim km(8, 3) As Double
        Dim cx(8, 3) As Double
        Dim ZaehlerZo As Integer

        Prozess(1) = -7
        Status(1) = 0

        fl(1, 1) = 5 : fl(1, 2) = 6 : fl(1, 3) = 2 : fl(1, 4) = 1
        fl(2, 1) = 4 : fl(2, 2) = 3 : fl(2, 3) = 7 : fl(2, 4) = 8
        fl(3, 1) = 5 : fl(3, 2) = 1 : fl(3, 3) = 4 : fl(3, 4) = 8
        fl(4, 1) = 2 : fl(4, 2) = 6 : fl(4, 3) = 7 : fl(4, 4) = 3
        fl(5, 1) = 1 : fl(5, 2) = 2 : fl(5, 3) = 3 : fl(5, 4) = 4
        fl(6, 1) = 6 : fl(6, 2) = 5 : fl(6, 3) = 8 : fl(6, 4) = 7
        fl(1, 5) = 13 : fl(1, 6) = 18 : fl(1, 7) = 9 : fl(1, 8) = 17
        fl(2, 5) = 11 : fl(2, 6) = 19 : fl(2, 7) = 15 : fl(2, 8) = 20
        fl(3, 5) = 17 : fl(3, 6) = 12 : fl(3, 7) = 20 : fl(3, 8) = 16
        fl(4, 5) = 18 : fl(4, 6) = 14 : fl(4, 7) = 19 : fl(4, 8) = 10
        fl(5, 5) = 9 : fl(5, 6) = 10 : fl(5, 7) = 11 : fl(5, 8) = 12
        fl(6, 5) = 13 : fl(6, 6) = 16 : fl(6, 7) = 15 : fl(6, 8) = 14

        '* Ermittlung der Anzahl Lasten *'
        ZaehlerZo = 0
        If BF1 = 1 Then ZaehlerZo = ZoNum
        If BF2 = 1 Then ZaehlerZo = ZaehlerZo + 150
        FlagA = 0
        If BF1 = 1 Then
            For i = 1 To ZoNum
                FlagA = FlagA + 1
                Status(1) = Int(FlagA / ZaehlerZo * 100 + 1.1)
                ElNr = BEi(i)
                For k4 = 1 To 6
                    Call G10_5(ElNr, k4, ZoCO)
                    If ZoCO = 1 Then
                        For j3 = 1 To 8
                            km(j3, 1) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, j3)), 1)
                            km(j3, 2) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, j3)), 2)
                            km(j3, 3) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, j3)), 3)
                        Next j3
                        KK(1) = BFL(k4, 1)
                        KK(2) = BFL(k4, 2)
                        KK(3) = BFL(k4, 3)
                        Call G10_0(km, KK, cx)

                        For j3 = 1 To 8
                            For j2 = 1 To 3
                                ' The 1E-6 threshold applies after scaling by 1000000, so raw
                                ' integrals above 1E-12 are kept.
                                If Math.Abs(cx(j3, j2) * 1000000) > 0.000001 Then
                                    KnKLS(6, ElPar(ElNr, 3 + fl(k4, j3)), j2) = KnKLS(6, ElPar(ElNr, 3 + fl(k4, j3)), j2) + cx(j3, j2) * 1000000
                                    If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 5) = False Then
                                        KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) + 100
                                    End If
                                End If
                                If BF1 = 1 And BFZ(k4, j2) = 1 Then
                                    If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 5) = False Then
                                        KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) + 100
                                    End If
                                End If
                            Next j2
                        Next j3
                    End If
                Next k4
            Next i
        End If
        If BF2 = 1 Then
            For i = 1 To 150
                FlagA = FlagA + 1
                Status(1) = Int(FlagA / ZaehlerZo * 100 + 1.1)
                Dim KnoNr As Integer = BFE(i, 1)
                If KnoNr > 0 And KnoNr <= ZoNum Then
                    ElNr = BEi(KnoNr)
                    k4 = BFE(i, 2)
                    If Math.Abs(k4) <= 6 Then
                        Call G10_5(ElNr, k4, ZoCO)
                        If ZoCO = 1 Or k4 <= 0 Then
                            If k4 < 0 Then k4 = -k4
                            j5 = BFE(i, 3)
                            If j5 > 0 And j5 <= 150 Then
                                For j3 = 1 To 8
                                    km(j3, 1) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, j3)), 1)
                                    km(j3, 2) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, j3)), 2)
                                    km(j3, 3) = KnKLS(1, ElPar(ElNr, 3 + fl(k4, j3)), 3)
                                Next j3
                                KK(1) = BFL(6 + j5, 1)
                                KK(2) = BFL(6 + j5, 2)
                                KK(3) = BFL(6 + j5, 3)
                                Call G10_0(km, KK, cx)

                                For j3 = 1 To 8
                                    For j2 = 1 To 3
                                        If Math.Abs(cx(j3, j2) * 1000000) > 0.000001 Then
                                            KnKLS(6, ElPar(ElNr, 3 + fl(k4, j3)), j2) = KnKLS(6, ElPar(ElNr, 3 + fl(k4, j3)), j2) + cx(j3, j2) * 1000000
                                            If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 5) = False Then
                                                KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) + 100
                                            End If
                                        End If
                                        If BF1 = 1 And BFZ(6 + j5, j2) = 1 Then
                                            If KnInf(ElPar(ElNr, 3 + fl(k4, j3)), j2, 5) = False Then
                                                KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) = KnPar(ElPar(ElNr, 3 + fl(k4, j3)), j2 + 23) + 100
                                            End If
                                        End If
                                    Next j2
                                Next j3
                            End If
                        End If
                    End If
                End If
            Next i
        End If

        Prozess(1) = 7
    End Sub

    ''' <summary>
    ''' Reverses G12 for iBlock's nodes. It takes 100 off the KnPar code where KnInf reports
    ''' category 5 and clears layer 6 of KnKLS.
    ''' </summary>
    Sub G12_1()
        Dim i, j As Integer

        For i = 1 To MaxElKn
            If BKn(i, 1) <> 0 And BKn(i, 2) = iBlock Then

                For j = 1 To 3
                    If KnInf(i, j, 5) = True Then
                        KnPar(i, j + 23) = KnPar(i, j + 23) - 100
                    End If
                Next j

                For j = 1 To 3
                    KnKLS(6, i, j) = 0
                Next j
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Merges all blocks marked in Block into iBlock. Each node slot of a marked block is
    ''' renumbered consecutively and handed to iBlock, and absorbs any coinciding later node of a
    ''' different marked block. Elements of marked blocks are then renumbered and handed over.
    ''' Finally the marked blocks lose their mesh flag, the marks are cleared, and iBlock's mesh
    ''' flag is set.
    ''' </summary>
    Sub G16()
        Dim i, j, k4, j1 As Integer
        Dim KaNr, ggLN, il As Integer
        Dim BlNum, i3, FlagK, FlagPosi As Integer
        Dim KnoNr, KnoNr1, KnoPos As Integer
        Dim BlNr As Integer
        Dim AnzKni As Integer

        BlNr = iBlock

        Status(1) = 0

        ' AnzKni only scales the progress percentage.
        AnzKni = 99999
        ggLN = 0
        FlagPosi = 0

        For i = 1 To MaxElKn
            ggLN = ggLN + 1
            Status(1) = Int(ggLN / AnzKni * 100 + 1.1)

            ' KnoNr is the original owner, read before the slot is handed to BlNr, so the
            ' comparison with KnoNr1 below still sees the original owners.
            KnoNr = BKn(i, 2)

            If KnoNr <> 0 Then
                If Block(KnoNr) <> 0 Then
                    FlagPosi = FlagPosi + 1
                    BKn(i, 1) = FlagPosi
                    BKn(i, 2) = BlNr

                    For j = i + 1 To MaxElKn
                        KnoNr1 = BKn(j, 2)
                        If KnoNr1 <> 0 Then
                            ' Nodes of the same original block are not compared; G08 fuses those
                            ' when it builds a block.
                            If KnoNr <> KnoNr1 Then
                                If Block(KnoNr1) <> 0 Then

                                    If Math.Abs(KnKLS(1, i, 1) _
                                        - KnKLS(1, j, 1)) + Math.Abs(KnKLS(1, i, 2) _
                                        - KnKLS(1, j, 2)) + Math.Abs(KnKLS(1, i, 3) _
                                        - KnKLS(1, j, 3)) < 0.0001 Then
                                        ' Per direction, layers 2 and 6 (summed loads) are added,
                                        ' while layers 3, 4 and 5 keep the value of larger
                                        ' magnitude. The KnPar code gets the matching +10, -2, -3,
                                        ' -4 or +100 when KnInf shows the surviving node lacks
                                        ' that category.
                                        For j1 = 1 To 3
                                            KnKLS(2, i, j1) = KnKLS(2, i, j1) + KnKLS(2, j, j1)
                                            If Math.Abs(KnKLS(3, j, j1)) > Math.Abs(KnKLS(3, i, j1)) Then
                                                KnKLS(3, i, j1) = KnKLS(3, j, j1)
                                            End If
                                            If Math.Abs(KnKLS(4, j, j1)) > Math.Abs(KnKLS(4, i, j1)) Then
                                                KnKLS(4, i, j1) = KnKLS(4, j, j1)
                                            End If
                                            If Math.Abs(KnKLS(5, j, j1)) > Math.Abs(KnKLS(5, i, j1)) Then
                                                KnKLS(5, i, j1) = KnKLS(5, j, j1)
                                            End If

                                            KnKLS(6, i, j1) = KnKLS(6, i, j1) + KnKLS(6, j, j1)
                                            If Math.Abs(KnKLS(2, i, j1)) > 0.0001 Then
                                                If KnInf(i, j1, 1) = False Then
                                                    KnPar(i, j1 + 23) = KnPar(i, j1 + 23) + 10
                                                End If
                                            End If
                                            If KnInf(j, j1, 2) = True Then
                                                If KnInf(i, j1, 2) = False Then
                                                    KnPar(i, j1 + 23) = KnPar(i, j1 + 23) - 2
                                                End If
                                            End If
                                            If KnInf(j, j1, 3) = True Then
                                                If KnInf(i, j1, 3) = False Then
                                                    KnPar(i, j1 + 23) = KnPar(i, j1 + 23) - 3
                                                End If
                                            End If

                                            If KnInf(j, j1, 4) = True Then
                                                If KnInf(i, j1, 4) = False Then
                                                    KnPar(i, j1 + 23) = KnPar(i, j1 + 23) - 4
                                                End If
                                            End If

                                            If Math.Abs(KnKLS(6, i, j1)) > 0.0001 Then
                                                If KnInf(i, j1, 5) = False Then
                                                    KnPar(i, j1 + 23) = KnPar(i, j1 + 23) + 100
                                                End If
                                            End If

                                        Next j1

                                        ' The absorbed slot is released before element references
                                        ' are moved, so later passes of the outer loop skip it.
                                        BKn(j, 1) = 0
                                        BKn(j, 2) = 0

                                        ' The elements touching node j come from KnPar: the count
                                        ' from column 16 and the element slots from column 15
                                        ' downward, one per k4. Their node lists, columns 4 to 23,
                                        ' are pointed at slot i.
                                        For k4 = 1 To KnPar(j, 16)
                                            il = KnPar(j, -(7 + k4) + 23)
                                            For i3 = 1 To 20
                                                If ElPar(il, 3 + i3) = j Then ElPar(il, 3 + i3) = i
                                            Next i3
                                        Next k4

                                        ' G09_1 zeroes the freed slot's remaining data and
                                        ' decrements Pa(4) once for it.
                                        G09_1(j)

                                    End If
                                End If
                            End If
                        End If
                    Next j

                End If
            End If
        Next i

        'Hier Zonen

        BlNum = 0
        ' Elements are not fused; they are only renumbered 1, 2, ... in slot order and handed to
        ' BlNr.
        For i = 1 To MaxElKn
            KnoNr = BZo(i, 2)
            If KnoNr <> 0 Then
                If Block(KnoNr) <> 0 Then
                    BlNum = BlNum + 1
                    BZo(i, 1) = BlNum
                    BZo(i, 2) = BlNr

                End If
            End If
        Next i

        For i = 1 To MaxBlock
            If Block(i) <> 0 Then BListe(i, 0) = 0
        Next i

        ' ReDim without Preserve clears every mark, so the next merge starts with none.
        ReDim Block(MaxBlock)

        ' This is set after the loop above, so it holds even when iBlock was itself marked.
        BListe(BlNr, 0) = 1

        Prozess(1) = 10

    End Sub

    ''' <summary>
    ''' Joins marked blocks with linking elements instead of fusing nodes. It takes each pair of
    ''' marked blocks i &lt; j, each pair of their elements and each pair of faces, and checks
    ''' whether the faces coincide node for node. On a full match it allocates a type-64 element in
    ''' iBlock whose corners and midsides are the two faces' nodes, paired point to point.
    ''' Afterwards elements and nodes of marked blocks are renumbered into iBlock and the marks are
    ''' cleared, as in G16.
    ''' </summary>
    Sub G17()
        Dim i, BlNum, i1, i2, i3 As Integer
        Dim j1, j3, jj, jj1, j, j2 As Integer
        Dim FL3(6, 8) As Integer
        Dim BlNr As Integer
        Dim ix(1) As Integer
        Dim h, h1, h2, h3, h4, h5, h6, h7, h8 As Integer
        Dim k1, k2, k3, k4, k5, k6, k7, k8 As Integer
        Dim Fl6 As Integer
        Dim AnzKni As Integer

        BlNr = iBlock

        Status(1) = 0
        ' FL3 is the same face table as fl in G10: four corners, then four midsides.
        FL3(1, 1) = 5 : FL3(1, 2) = 6 : FL3(1, 3) = 2 : FL3(1, 4) = 1
        FL3(2, 1) = 4 : FL3(2, 2) = 3 : FL3(2, 3) = 7 : FL3(2, 4) = 8
        FL3(3, 1) = 5 : FL3(3, 2) = 1 : FL3(3, 3) = 4 : FL3(3, 4) = 8
        FL3(4, 1) = 2 : FL3(4, 2) = 6 : FL3(4, 3) = 7 : FL3(4, 4) = 3
        FL3(5, 1) = 1 : FL3(5, 2) = 2 : FL3(5, 3) = 3 : FL3(5, 4) = 4
        FL3(6, 1) = 6 : FL3(6, 2) = 5 : FL3(6, 3) = 8 : FL3(6, 4) = 7

        FL3(1, 5) = 13 : FL3(1, 6) = 18 : FL3(1, 7) = 9 : FL3(1, 8) = 17
        FL3(2, 5) = 11 : FL3(2, 6) = 19 : FL3(2, 7) = 15 : FL3(2, 8) = 20
        FL3(3, 5) = 17 : FL3(3, 6) = 12 : FL3(3, 7) = 20 : FL3(3, 8) = 16
        FL3(4, 5) = 18 : FL3(4, 6) = 14 : FL3(4, 7) = 19 : FL3(4, 8) = 10
        FL3(5, 5) = 9 : FL3(5, 6) = 10 : FL3(5, 7) = 11 : FL3(5, 8) = 12
        FL3(6, 5) = 13 : FL3(6, 6) = 16 : FL3(6, 7) = 15 : FL3(6, 8) = 14

        Dim s1(8) As Integer
        Dim FlagM As Integer
        Dim ix0, ix1, ix2, ix3 As Integer

        Dim AnzBl As Integer

        ' AnzBl first counts the marked blocks to size the progress denominator, then is reused as
        ' the progress counter.
        For i = 1 To MaxBlock
            If Block(i) <> 0 Then
                AnzBl = AnzBl + 1
            End If
        Next i

        AnzKni = 99999

        AnzKni = AnzKni * AnzBl

        AnzBl = 0

        For i = 1 To MaxBlock

            If Block(i) <> 0 Then

                For i1 = 1 To MaxElKn
                    AnzBl = AnzBl + 1
                    Status(1) = Int(AnzBl / AnzKni * 100 + 1.1)

                    ' Elements of type 64 are skipped on both sides, so linking elements created
                    ' during this pass, which iBlock owns, are never matched again.
                    If BZo(i1, 2) = i And ElPar(i1, 1) <> 64 Then
                        For j = i + 1 To MaxBlock

                            If Block(j) <> 0 Then

                                For i2 = 1 To MaxElKn

                                    If BZo(i2, 2) = j And ElPar(i2, 1) <> 64 Then
                                        For j2 = 1 To 6
                                            For j3 = 1 To 6

                                                k1 = ElPar(i1, 3 + FL3(j2, 1))
                                                k2 = ElPar(i1, 3 + FL3(j2, 2))
                                                k3 = ElPar(i1, 3 + FL3(j2, 3))
                                                k4 = ElPar(i1, 3 + FL3(j2, 4))
                                                k5 = ElPar(i1, 3 + FL3(j2, 5))
                                                k6 = ElPar(i1, 3 + FL3(j2, 6))
                                                k7 = ElPar(i1, 3 + FL3(j2, 7))
                                                k8 = ElPar(i1, 3 + FL3(j2, 8))

                                                h1 = ElPar(i2, 3 + FL3(j3, 1))
                                                h2 = ElPar(i2, 3 + FL3(j3, 2))
                                                h3 = ElPar(i2, 3 + FL3(j3, 3))
                                                h4 = ElPar(i2, 3 + FL3(j3, 4))
                                                h5 = ElPar(i2, 3 + FL3(j3, 5))
                                                h6 = ElPar(i2, 3 + FL3(j3, 6))
                                                h7 = ElPar(i2, 3 + FL3(j3, 7))
                                                h8 = ElPar(i2, 3 + FL3(j3, 8))

                                                ' s1(n) records which position of the other face
                                                ' coincides with position n of this face; it is
                                                ' reset for every face pair.
                                                ReDim s1(8)

                                                FlagM = 0

                                                ' Corner 1 is compared with all four corners of the
                                                ' other face, and FlagM counts the hits. Exactly one
                                                ' hit is required before the next corner is tried,
                                                ' so a corner coinciding with two points ends the
                                                ' test.
                                                If Math.Abs(KnKLS(1, k1, 1) _
                                                    - KnKLS(1, h1, 1)) + Math.Abs(KnKLS(1, k1, 2) _
                                                    - KnKLS(1, h1, 2)) + Math.Abs(KnKLS(1, k1, 3) _
                                                    - KnKLS(1, h1, 3)) < 0.0001 Then
                                                    FlagM = FlagM + 1
                                                    s1(1) = 1
                                                End If

                                                If Math.Abs(KnKLS(1, k1, 1) _
                                                    - KnKLS(1, h2, 1)) + Math.Abs(KnKLS(1, k1, 2) _
                                                    - KnKLS(1, h2, 2)) + Math.Abs(KnKLS(1, k1, 3) _
                                                    - KnKLS(1, h2, 3)) < 0.0001 Then
                                                    FlagM = FlagM + 1
                                                    s1(1) = 2
                                                End If

                                                If Math.Abs(KnKLS(1, k1, 1) _
                                                    - KnKLS(1, h3, 1)) + Math.Abs(KnKLS(1, k1, 2) _
                                                    - KnKLS(1, h3, 2)) + Math.Abs(KnKLS(1, k1, 3) _
                                                    - KnKLS(1, h3, 3)) < 0.0001 Then
                                                    FlagM = FlagM + 1
                                                    s1(1) = 3
                                                End If

                                                If Math.Abs(KnKLS(1, k1, 1) _
                                                    - KnKLS(1, h4, 1)) + Math.Abs(KnKLS(1, k1, 2) _
                                                    - KnKLS(1, h4, 2)) + Math.Abs(KnKLS(1, k1, 3) _
                                                    - KnKLS(1, h4, 3)) < 0.0001 Then
                                                    FlagM = FlagM + 1
                                                    s1(1) = 4
                                                End If

                                                If FlagM = 1 Then

                                                    If Math.Abs(KnKLS(1, k2, 1) _
                                                        - KnKLS(1, h1, 1)) + Math.Abs(KnKLS(1, k2, 2) _
                                                        - KnKLS(1, h1, 2)) + Math.Abs(KnKLS(1, k2, 3) _
                                                        - KnKLS(1, h1, 3)) < 0.0001 Then
                                                        FlagM = FlagM + 1
                                                        s1(2) = 1
                                                    End If

                                                    If Math.Abs(KnKLS(1, k2, 1) _
                                                        - KnKLS(1, h2, 1)) + Math.Abs(KnKLS(1, k2, 2) _
                                                        - KnKLS(1, h2, 2)) + Math.Abs(KnKLS(1, k2, 3) _
                                                        - KnKLS(1, h2, 3)) < 0.0001 Then
                                                        FlagM = FlagM + 1
                                                        s1(2) = 2
                                                    End If

                                                    If Math.Abs(KnKLS(1, k2, 1) _
                                                        - KnKLS(1, h3, 1)) + Math.Abs(KnKLS(1, k2, 2) _
                                                        - KnKLS(1, h3, 2)) + Math.Abs(KnKLS(1, k2, 3) _
                                                        - KnKLS(1, h3, 3)) < 0.0001 Then
                                                        FlagM = FlagM + 1
                                                        s1(2) = 3
                                                    End If

                                                    If Math.Abs(KnKLS(1, k2, 1) _
                                                        - KnKLS(1, h4, 1)) + Math.Abs(KnKLS(1, k2, 2) _
                                                        - KnKLS(1, h4, 2)) + Math.Abs(KnKLS(1, k2, 3) _
                                                        - KnKLS(1, h4, 3)) < 0.0001 Then
                                                        FlagM = FlagM + 1
                                                        s1(2) = 4
                                                    End If

                                                    If FlagM = 2 Then

                                                        If Math.Abs(KnKLS(1, k3, 1) _
                                                            - KnKLS(1, h1, 1)) + Math.Abs(KnKLS(1, k3, 2) _
                                                            - KnKLS(1, h1, 2)) + Math.Abs(KnKLS(1, k3, 3) _
                                                            - KnKLS(1, h1, 3)) < 0.0001 Then
                                                            FlagM = FlagM + 1
                                                            s1(3) = 1
                                                        End If

                                                        If Math.Abs(KnKLS(1, k3, 1) _
                                                            - KnKLS(1, h2, 1)) + Math.Abs(KnKLS(1, k3, 2) _
                                                            - KnKLS(1, h2, 2)) + Math.Abs(KnKLS(1, k3, 3) _
                                                            - KnKLS(1, h2, 3)) < 0.0001 Then
                                                            FlagM = FlagM + 1
                                                            s1(3) = 2
                                                        End If

                                                        If Math.Abs(KnKLS(1, k3, 1) _
                                                            - KnKLS(1, h3, 1)) + Math.Abs(KnKLS(1, k3, 2) _
                                                            - KnKLS(1, h3, 2)) + Math.Abs(KnKLS(1, k3, 3) _
                                                            - KnKLS(1, h3, 3)) < 0.0001 Then
                                                            FlagM = FlagM + 1
                                                            s1(3) = 3
                                                        End If

                                                        If Math.Abs(KnKLS(1, k3, 1) _
                                                            - KnKLS(1, h4, 1)) + Math.Abs(KnKLS(1, k3, 2) _
                                                            - KnKLS(1, h4, 2)) + Math.Abs(KnKLS(1, k3, 3) _
                                                            - KnKLS(1, h4, 3)) < 0.0001 Then
                                                            FlagM = FlagM + 1
                                                            s1(3) = 4
                                                        End If

                                                        If FlagM = 3 Then

                                                            If Math.Abs(KnKLS(1, k4, 1) _
                                                                - KnKLS(1, h1, 1)) + Math.Abs(KnKLS(1, k4, 2) _
                                                                - KnKLS(1, h1, 2)) + Math.Abs(KnKLS(1, k4, 3) _
                                                                - KnKLS(1, h1, 3)) < 0.0001 Then
                                                                FlagM = FlagM + 1
                                                                s1(4) = 1
                                                            End If

                                                            If Math.Abs(KnKLS(1, k4, 1) _
                                                                - KnKLS(1, h2, 1)) + Math.Abs(KnKLS(1, k4, 2) _
                                                                - KnKLS(1, h2, 2)) + Math.Abs(KnKLS(1, k4, 3) _
                                                                - KnKLS(1, h2, 3)) < 0.0001 Then
                                                                FlagM = FlagM + 1
                                                                s1(4) = 2
                                                            End If

                                                            If Math.Abs(KnKLS(1, k4, 1) _
                                                                - KnKLS(1, h3, 1)) + Math.Abs(KnKLS(1, k4, 2) _
                                                                - KnKLS(1, h3, 2)) + Math.Abs(KnKLS(1, k4, 3) _
                                                                - KnKLS(1, h3, 3)) < 0.0001 Then
                                                                FlagM = FlagM + 1
                                                                s1(4) = 3
                                                            End If

                                                            If Math.Abs(KnKLS(1, k4, 1) _
                                                                - KnKLS(1, h4, 1)) + Math.Abs(KnKLS(1, k4, 2) _
                                                                - KnKLS(1, h4, 2)) + Math.Abs(KnKLS(1, k4, 3) _
                                                                - KnKLS(1, h4, 3)) < 0.0001 Then
                                                                FlagM = FlagM + 1
                                                                s1(4) = 4
                                                            End If

                                                            If FlagM = 4 Then

                                                                ' Midsides are matched only against the other face's
                                                                ' midsides, positions 5 to 8, independently of how
                                                                ' the corners paired.
                                                                If Math.Abs(KnKLS(1, k5, 1) _
                                                                    - KnKLS(1, h5, 1)) + Math.Abs(KnKLS(1, k5, 2) _
                                                                    - KnKLS(1, h5, 2)) + Math.Abs(KnKLS(1, k5, 3) _
                                                                    - KnKLS(1, h5, 3)) < 0.0001 Then
                                                                    FlagM = FlagM + 1
                                                                    s1(5) = 5
                                                                End If

                                                                If Math.Abs(KnKLS(1, k5, 1) _
                                                                    - KnKLS(1, h6, 1)) + Math.Abs(KnKLS(1, k5, 2) _
                                                                    - KnKLS(1, h6, 2)) + Math.Abs(KnKLS(1, k5, 3) _
                                                                    - KnKLS(1, h6, 3)) < 0.0001 Then
                                                                    FlagM = FlagM + 1
                                                                    s1(5) = 6
                                                                End If

                                                                If Math.Abs(KnKLS(1, k5, 1) _
                                                                    - KnKLS(1, h7, 1)) + Math.Abs(KnKLS(1, k5, 2) _
                                                                    - KnKLS(1, h7, 2)) + Math.Abs(KnKLS(1, k5, 3) _
                                                                    - KnKLS(1, h7, 3)) < 0.0001 Then
                                                                    FlagM = FlagM + 1
                                                                    s1(5) = 7
                                                                End If

                                                                If Math.Abs(KnKLS(1, k5, 1) _
                                                                    - KnKLS(1, h8, 1)) + Math.Abs(KnKLS(1, k5, 2) _
                                                                    - KnKLS(1, h8, 2)) + Math.Abs(KnKLS(1, k5, 3) _
                                                                    - KnKLS(1, h8, 3)) < 0.0001 Then
                                                                    FlagM = FlagM + 1
                                                                    s1(5) = 8
                                                                End If

                                                                If FlagM = 5 Then

                                                                    If Math.Abs(KnKLS(1, k6, 1) _
                                                                        - KnKLS(1, h5, 1)) + Math.Abs(KnKLS(1, k6, 2) _
                                                                        - KnKLS(1, h5, 2)) + Math.Abs(KnKLS(1, k6, 3) _
                                                                        - KnKLS(1, h5, 3)) < 0.0001 Then
                                                                        FlagM = FlagM + 1
                                                                        s1(6) = 5
                                                                    End If

                                                                    If Math.Abs(KnKLS(1, k6, 1) _
                                                                        - KnKLS(1, h6, 1)) + Math.Abs(KnKLS(1, k6, 2) _
                                                                        - KnKLS(1, h6, 2)) + Math.Abs(KnKLS(1, k6, 3) _
                                                                        - KnKLS(1, h6, 3)) < 0.0001 Then
                                                                        FlagM = FlagM + 1
                                                                        s1(6) = 6
                                                                    End If

                                                                    If Math.Abs(KnKLS(1, k6, 1) _
                                                                        - KnKLS(1, h7, 1)) + Math.Abs(KnKLS(1, k6, 2) _
                                                                        - KnKLS(1, h7, 2)) + Math.Abs(KnKLS(1, k6, 3) _
                                                                        - KnKLS(1, h7, 3)) < 0.0001 Then
                                                                        FlagM = FlagM + 1
                                                                        s1(6) = 7
                                                                    End If

                                                                    If Math.Abs(KnKLS(1, k6, 1) _
                                                                        - KnKLS(1, h8, 1)) + Math.Abs(KnKLS(1, k6, 2) _
                                                                        - KnKLS(1, h8, 2)) + Math.Abs(KnKLS(1, k6, 3) _
                                                                        - KnKLS(1, h8, 3)) < 0.0001 Then
                                                                        FlagM = FlagM + 1
                                                                        s1(6) = 8
                                                                    End If

                                                                    If FlagM = 6 Then

                                                                        If Math.Abs(KnKLS(1, k7, 1) _
                                                                            - KnKLS(1, h5, 1)) + Math.Abs(KnKLS(1, k7, 2) _
                                                                            - KnKLS(1, h5, 2)) + Math.Abs(KnKLS(1, k7, 3) _
                                                                            - KnKLS(1, h5, 3)) < 0.0001 Then
                                                                            FlagM = FlagM + 1
                                                                            s1(7) = 5
                                                                        End If

                                                                        If Math.Abs(KnKLS(1, k7, 1) _
                                                                            - KnKLS(1, h6, 1)) + Math.Abs(KnKLS(1, k7, 2) _
                                                                            - KnKLS(1, h6, 2)) + Math.Abs(KnKLS(1, k7, 3) _
                                                                            - KnKLS(1, h6, 3)) < 0.0001 Then
                                                                            FlagM = FlagM + 1
                                                                            s1(7) = 6
                                                                        End If

                                                                        If Math.Abs(KnKLS(1, k7, 1) _
                                                                            - KnKLS(1, h7, 1)) + Math.Abs(KnKLS(1, k7, 2) _
                                                                            - KnKLS(1, h7, 2)) + Math.Abs(KnKLS(1, k7, 3) _
                                                                            - KnKLS(1, h7, 3)) < 0.0001 Then
                                                                            FlagM = FlagM + 1
                                                                            s1(7) = 7
                                                                        End If

                                                                        If Math.Abs(KnKLS(1, k7, 1) _
                                                                            - KnKLS(1, h8, 1)) + Math.Abs(KnKLS(1, k7, 2) _
                                                                            - KnKLS(1, h8, 2)) + Math.Abs(KnKLS(1, k7, 3) _
                                                                            - KnKLS(1, h8, 3)) < 0.0001 Then
                                                                            FlagM = FlagM + 1
                                                                            s1(7) = 8
                                                                        End If

                                                                        If FlagM = 7 Then

                                                                            If Math.Abs(KnKLS(1, k8, 1) _
                                                                                - KnKLS(1, h5, 1)) + Math.Abs(KnKLS(1, k8, 2) _
                                                                                - KnKLS(1, h5, 2)) + Math.Abs(KnKLS(1, k8, 3) _
                                                                                - KnKLS(1, h5, 3)) < 0.0001 Then
                                                                                FlagM = FlagM + 1
                                                                                s1(8) = 5
                                                                            End If

                                                                            If Math.Abs(KnKLS(1, k8, 1) _
                                                                                - KnKLS(1, h6, 1)) + Math.Abs(KnKLS(1, k8, 2) _
                                                                                - KnKLS(1, h6, 2)) + Math.Abs(KnKLS(1, k8, 3) _
                                                                                - KnKLS(1, h6, 3)) < 0.0001 Then
                                                                                FlagM = FlagM + 1
                                                                                s1(8) = 6
                                                                            End If

                                                                            If Math.Abs(KnKLS(1, k8, 1) _
                                                                                - KnKLS(1, h7, 1)) + Math.Abs(KnKLS(1, k8, 2) _
                                                                                - KnKLS(1, h7, 2)) + Math.Abs(KnKLS(1, k8, 3) _
                                                                                - KnKLS(1, h7, 3)) < 0.0001 Then
                                                                                FlagM = FlagM + 1
                                                                                s1(8) = 7
                                                                            End If

                                                                            If Math.Abs(KnKLS(1, k8, 1) _
                                                                                - KnKLS(1, h8, 1)) + Math.Abs(KnKLS(1, k8, 2) _
                                                                                - KnKLS(1, h8, 2)) + Math.Abs(KnKLS(1, k8, 3) _
                                                                                - KnKLS(1, h8, 3)) < 0.0001 Then
                                                                                FlagM = FlagM + 1
                                                                                s1(8) = 8
                                                                            End If

                                                                            ' Eight hits in sequence mean every corner and
                                                                            ' midside found exactly one partner, so the faces
                                                                            ' coincide.
                                                                            If FlagM = 8 Then
                                                                                ZoNum = ZoNum + 1

                                                                                ' ix1 is G08_3's search cursor, kept across matches
                                                                                ' so slots are handed out in order; 0 means the
                                                                                ' table is full.
                                                                                Call G08_3(ix0, ix1)
                                                                                If ix1 = 0 Then GoTo M1
                                                                                ElPar(ix0, 1) = 64
                                                                                ElPar(ix0, 2) = 0
                                                                                ' Column 3 takes the material BKMNr. Columns 4 to 7
                                                                                ' hold this face's corners and 8 to 11 the partner
                                                                                ' corners in the same order via s1; columns 12 to 15
                                                                                ' and 16 to 19 hold the midsides likewise, and 20 to
                                                                                ' 23 are set to 0.
                                                                                ElPar(ix0, 3) = BKMNr

                                                                                ElPar(ix0, 4) = ElPar(i1, 3 + FL3(j2, 1))
                                                                                ElPar(ix0, 5) = ElPar(i1, 3 + FL3(j2, 2))
                                                                                ElPar(ix0, 6) = ElPar(i1, 3 + FL3(j2, 3))
                                                                                ElPar(ix0, 7) = ElPar(i1, 3 + FL3(j2, 4))

                                                                                ElPar(ix0, 8) = ElPar(i2, 3 + FL3(j3, s1(1)))
                                                                                ElPar(ix0, 9) = ElPar(i2, 3 + FL3(j3, s1(2)))
                                                                                ElPar(ix0, 10) = ElPar(i2, 3 + FL3(j3, s1(3)))
                                                                                ElPar(ix0, 11) = ElPar(i2, 3 + FL3(j3, s1(4)))

                                                                                ElPar(ix0, 12) = ElPar(i1, 3 + FL3(j2, 5))
                                                                                ElPar(ix0, 13) = ElPar(i1, 3 + FL3(j2, 6))
                                                                                ElPar(ix0, 14) = ElPar(i1, 3 + FL3(j2, 7))
                                                                                ElPar(ix0, 15) = ElPar(i1, 3 + FL3(j2, 8))

                                                                                ElPar(ix0, 16) = ElPar(i2, 3 + FL3(j3, s1(5)))
                                                                                ElPar(ix0, 17) = ElPar(i2, 3 + FL3(j3, s1(6)))
                                                                                ElPar(ix0, 18) = ElPar(i2, 3 + FL3(j3, s1(7)))
                                                                                ElPar(ix0, 19) = ElPar(i2, 3 + FL3(j3, s1(8)))

                                                                                ElPar(ix0, 20) = 0
                                                                                ElPar(ix0, 21) = 0
                                                                                ElPar(ix0, 22) = 0
                                                                                ElPar(ix0, 23) = 0


                                                                                ' After one linking element the search moves on to
                                                                                ' the next element of block j, so each element pair
                                                                                ' yields at most one.
                                                                                GoTo Loop1

                                                                            End If

                                                                        End If

                                                                    End If

                                                                End If

                                                            End If

                                                        End If

                                                    End If

                                                End If
                                            Next j3
                                        Next j2
                                    End If
Loop1:
                                Next i2
                            End If
                        Next j

                    End If
                Next i1

            End If
        Next i

        ' Every element of a marked block is handed to BlNr before renumbering, so the numbering
        ' below covers the merged and linking elements in slot order.
        For i = 1 To MaxBlock
            If Block(i) <> 0 Then
                For j1 = 1 To MaxElKn
                    If BZo(j1, 2) = i Then BZo(j1, 2) = BlNr
                Next j1
            End If
        Next i

        'Hier Zonen
        BlNum = 0
        For i = 1 To MaxElKn
            If BZo(i, 2) = BlNr Then
                BlNum = BlNum + 1
                BZo(i, 1) = BlNum
            End If
        Next i

        BlNum = 0
        ' Nodes are renumbered block by block in Block order, not in plain slot order; no nodes
        ' are fused here.
        For i = 1 To MaxBlock
            If Block(i) <> 0 Then
                For i3 = 1 To MaxElKn
                    If BKn(i3, 2) = i Then
                        BlNum = BlNum + 1
                        BKn(i3, 1) = BlNum
                        BKn(i3, 2) = BlNr
                    End If
                Next i3
            End If
        Next i
        GoTo aa
M1:
        ' When no element slot is left, all elements owned by iBlock are released and the
        ' renumbering is skipped; the marks are still cleared below.
        G08_4()
aa:
        For i = 1 To MaxBlock
            If Block(i) <> 0 Then BListe(i, 0) = 0
        Next i

        ReDim Block(MaxBlock)

        BListe(BlNr, 0) = 1

        Prozess(1) = 10

    End Sub

End Module
