' Derives the file names and table layouts for numbered input data blocks (element descriptions,
' node coordinates, loads, boundary conditions, material data, time functions, training data) and
' reads a block's sort file. DName turns a block number into a two-letter code and a D or S marker
' written near the end of a base file name. It also picks a Fortran-style record format and two
' header lines, with the layout chosen by the global flag Pa(73). FOpen calls DName twice on one
' base name to get a data-file and a sort-file name, then reads the sort file, if it exists, into
' the Sort array. Both file reads use VB file number 1, so that number must not be held open
' elsewhere during FOpen.
Imports AD_0
Imports AD_1.ADFEM_Func
Imports MELSADEX.Mod_1

Module Block_Z

    ''' <summary>
    ''' Only NFile, NForm, NMa_1 and NMa_2 are written back; Nr picks the block and i picks the D (i
    ''' = 1) or S (any other value) variant of the name.
    ''' </summary>
    Public Sub DName(ByRef NFile As String, ByRef NForm As String, ByRef NMa_1 As String, ByRef NMa_2 As String, Nr As Integer, i As Integer, j As Integer)

        Dim z3, z4 As Integer

        ' NForm starts empty on every call, but NMa_1 and NMa_2 are not reset. When no branch
        ' assigns them (for example Nr = 3, or Pa(73) = 0 for most blocks), they keep the caller's
        ' text.
        NForm = ""
        z3 = Len(NFile)
        ' z4 and z4 + 1 are the two positions just before the final one (z3), so each name has
        ' room for a two-letter block code and a one-letter D/S marker at its end.
        z4 = z3 - 2

        If Nr = 1 Then
            ' Every block-code branch writes its code into the same two positions, so for one Nr
            ' at most one code lands in the name.
            NFile = str_replace(NFile, z4, z4 + 1, "ZO")
            ' Pa(73) = 1 selects the five-digit layout. Only blocks 8, 31 to 33 and 9 also define
            ' a layout for Pa(73) = 0, and block 26 ignores the flag.
            If Pa(73) = 1 Then
                ' Fortran edit descriptors: nx skips n columns, iw is an integer w wide, fw.d a
                ' real w wide with d decimals, and 8(i5,1x) repeats a five-digit node number eight
                ' times.
                NForm = "(2x,i5,3x,i2,3x,i5,3x,i5,3x,8(i5,1x))"
                NMa_1 = "| EleNr | TP | Geome | Mater | Knotennummern (Eckknoten)                       |"
                NMa_2 = "|-Elementbeschreibung|-------|-------------------------------------------------|"
            End If
        End If


        If Nr = 2 Then
            If Pa(73) = 1 Then
                NFile = str_replace(NFile, z4, z4 + 1, "Zu")
                NForm = "(2x,i5,3x,i2,3x,8(i5,1x),2x,i5)"
                NMa_1 = "| Zeile | AZ | Knotennummern (Mittelknoten)                    | FZeil |        "
                NMa_2 = "|-Elementzusatzdatei-------------------------------------------|-------|        "
            End If
        End If


        ' Blocks 3 to 6 only rename the file. They reuse the codes ZB, ZP, ZT and ZF of blocks 22,
        ' 25, 23 and 24, which also set a format, so both numbers name the same file.
        If Nr = 3 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZB")
        End If


        If Nr = 4 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZP")
        End If


        If Nr = 5 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZT")
        End If


        If Nr = 6 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZF")
        End If

        If Nr = 7 Then
            NFile = str_replace(NFile, z4, z4 + 1, "KG")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,8x,f10.4,11x,f10.4,11x,f10.4)"
                NMa_1 = "| Zeile |   Koordinate X1    |   Koordinate X2    |   Koordinate X3    |        "
                NMa_2 = "|-Knotenkoordinaten----------------------------------------------------|        "
            End If
        End If


        ' One layout serves four blocks that differ only by file code and by which degrees of
        ' freedom the header names (1 to 3, 4 to 6, 7 to 9, 10 to 12).
        If Nr = 8 Or Nr = 31 Or Nr = 32 Or Nr = 33 Then
            If Nr = 8 Then NFile = str_replace(NFile, z4, z4 + 1, "KL")
            If Nr = 31 Then NFile = str_replace(NFile, z4, z4 + 1, "L2")
            If Nr = 32 Then NFile = str_replace(NFile, z4, z4 + 1, "L3")
            If Nr = 33 Then NFile = str_replace(NFile, z4, z4 + 1, "L4")
            If Pa(73) = 0 Then
                ' The Pa(73) = 0 layout uses four-digit row and node numbers, two-digit fields for
                ' the LF and Art columns, and f11.4 loads.
                NForm = "(3x,i4,2x,i4,2x,i4,3x,i2,2x,i2,3x,f11.4,3x,f11.4,3x,f11.4)"
                NMa_1 = "| Zeile | AKn | EKn | LF |Art|   Last X1   |   Last X2   |   Last X3   |        "
                If Nr = 8 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 1 bis 3 -------------|-------------|        "
                If Nr = 31 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 4 bis 6 -------------|-------------|        "
                If Nr = 32 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 7 bis 9 -------------|-------------|        "
                If Nr = 33 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 10 bis 12 -----------|-------------|        "
            End If
            If Pa(73) = 1 Then
                ' Record width traced: 2+5 + 3+5 + 3+5 = 23 columns for the row and node range,
                ' plus three times 3+13 for the loads, gives 71 columns.
                NForm = "(2x,i5,3x,i5,3x,i5,3x,f13.6,3x,f13.6,3x,f13.6)"
                NMa_1 = "| Zeile | AnfKn | EndKn |    Last X1    |    Last X2    |    Last X3    |       "
                If Nr = 8 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 1 bis 3 ------------|---------------|       "
                If Nr = 31 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 4 bis 6 ------------|---------------|       "
                If Nr = 32 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 7 bis 9 ------------|---------------|       "
                If Nr = 33 Then NMa_2 = "|-vorgeschriebene Knotenlasten-Fhg. 10 bis 12 ----------|---------------|       "
            End If
        End If


        If Nr = 9 Then
            NFile = str_replace(NFile, z4, z4 + 1, "GT")
            If Pa(73) = 0 Then
                NForm = "(3x,i4,3x,f11.4,3x,f11.4,3x,f11.4,3x,f11.4,3x,f11.4)"
                NMa_1 = "| Zeile | x1-Achse GV | x2-Achse GV | x3-Achse GV | Fallbeschl. | Temperatur  | "
                NMa_2 = "|-Gravitationsvektor-und-Temperatur-|-------------|-------------|-------------| "
            End If
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,f11.4,3x,f11.4,3x,f11.4,3x,f11.4,3x,f11.4)"
                NMa_1 = "| Zeile | x1-Achse GV | x2-Achse GV | x3-Achse GV | Fallbeschl. | Temperatur  | "
                NMa_2 = "|-Gravitationsvektor-und-Temperatur-|-------------|-------------|-------------| "
            End If
        End If


        ' Twelve block numbers share one layout: displacements (11, 41 to 43), velocities (10, 51
        ' to 53) and accelerations (28, 61 to 63), each group split over the four
        ' degree-of-freedom ranges.
        If Nr = 11 Or Nr = 41 Or Nr = 42 Or Nr = 43 Or Nr = 10 Or Nr = 51 Or Nr = 52 Or Nr = 53 Or Nr = 28 Or Nr = 61 Or Nr = 62 Or Nr = 63 Then
            If Nr = 11 Then NFile = str_replace(NFile, z4, z4 + 1, "VG")
            If Nr = 41 Then NFile = str_replace(NFile, z4, z4 + 1, "D2")
            If Nr = 42 Then NFile = str_replace(NFile, z4, z4 + 1, "D3")
            If Nr = 43 Then NFile = str_replace(NFile, z4, z4 + 1, "D4")
            If Nr = 10 Then NFile = str_replace(NFile, z4, z4 + 1, "V1")
            If Nr = 51 Then NFile = str_replace(NFile, z4, z4 + 1, "V2")
            If Nr = 52 Then NFile = str_replace(NFile, z4, z4 + 1, "V3")
            If Nr = 53 Then NFile = str_replace(NFile, z4, z4 + 1, "V4")
            If Nr = 28 Then NFile = str_replace(NFile, z4, z4 + 1, "A1")
            If Nr = 61 Then NFile = str_replace(NFile, z4, z4 + 1, "A2")
            If Nr = 62 Then NFile = str_replace(NFile, z4, z4 + 1, "A3")
            If Nr = 63 Then NFile = str_replace(NFile, z4, z4 + 1, "A4")

            If Pa(73) = 1 Then
                ' The three value columns are a13 text fields, so the prescribed values are
                ' carried as 13-character strings rather than as formatted reals.
                NForm = "(2x,i5,3x,i5,3x,i5,3x,a13,3x,a13,3x,a13)"
                NMa_1 = "| Zeile | AnfKn | EndKn |               |               |               |       "
                If Nr = 11 Then NMa_2 = "|-vorgeschriebene Knotenverschiebungen-Fhg. 1 bis 3 ----|---------------|       "
                If Nr = 41 Then NMa_2 = "|-vorgeschriebene Knotenverschiebungen-Fhg. 4 bis 6 ----|---------------|       "
                If Nr = 42 Then NMa_2 = "|-vorgeschriebene Knotenverschiebungen-Fhg. 7 bis 9 ----|---------------|       "
                If Nr = 43 Then NMa_2 = "|-vorgeschriebene Knotenverschiebungen-Fhg. 10 bis 12---|---------------|       "
                If Nr = 10 Then NMa_2 = "|-vorgeschriebene Knotengeschwindigkeiten-Fhg. 1 bis 3 -|---------------|       "
                If Nr = 51 Then NMa_2 = "|-vorgeschriebene Knotengeschwindigkeiten-Fhg. 4 bis 6 -|---------------|       "
                If Nr = 52 Then NMa_2 = "|-vorgeschriebene Knotengeschwindigkeiten-Fhg. 7 bis 9 -|---------------|       "
                If Nr = 53 Then NMa_2 = "|-vorgeschriebene Knotengeschwindigkeiten-Fhg. 10 bis 12 ---------------|       "
                If Nr = 28 Then NMa_2 = "|-vorgeschriebene Knotenbeschleunigungen-Fhg. 1 bis 3 --|---------------|       "
                If Nr = 61 Then NMa_2 = "|-vorgeschriebene Knotenbeschleunigungen-Fhg. 4 bis 6 --|---------------|       "
                If Nr = 62 Then NMa_2 = "|-vorgeschriebene Knotenbeschleunigungen-Fhg. 7 bis 9 --|---------------|       "
                If Nr = 63 Then NMa_2 = "|-vorgeschriebene Knotenbeschleunigungen-Fhg. 10 bis 12 |---------------|       "
            End If
        End If


        If Nr = 12 Then
            NFile = str_replace(NFile, z4, z4 + 1, "BG")
            If Pa(73) = 1 Then
                ' The three condition columns are two-character text fields, one per direction.
                NForm = "(2x,i5,3x,i5,3x,i5,3x,a2,3x,a2,3x,a2)"
                NMa_1 = "| Zeile | AnfKn | EndKn |    |    |    |                                        "
                NMa_2 = "|-Randbedingungen-------|----|----|----|                                        "
            End If
        End If


        If Nr = 13 Or Nr = 71 Or Nr = 72 Or Nr = 73 Then
            If Nr = 13 Then NFile = str_replace(NFile, z4, z4 + 1, "FD")
            If Nr = 71 Then NFile = str_replace(NFile, z4, z4 + 1, "S2")
            If Nr = 72 Then NFile = str_replace(NFile, z4, z4 + 1, "S3")
            If Nr = 73 Then NFile = str_replace(NFile, z4, z4 + 1, "S4")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,i5,3x,i5,3x,f13.3,3x,f13.3,3x,f13.3)"
                NMa_1 = "| Zeile | AnfKn | EndKn |   Feder  X1   |   Feder  X2   |   Feder  X3   |       "
                If Nr = 13 Then NMa_2 = "|-Steifigkeiten der Knotenfedern-Fhg. 1 bis 3 ----------|---------------|       "
                If Nr = 71 Then NMa_2 = "|-Steifigkeiten der Knotenfedern-Fhg. 4 bis 6 ----------|---------------|       "
                If Nr = 72 Then NMa_2 = "|-Steifigkeiten der Knotenfedern-Fhg. 7 bis 9 ----------|---------------|       "
                If Nr = 73 Then NMa_2 = "|-Steifigkeiten der Knotenfedern-Fhg. 10 bis 12 --------|---------------|       "
            End If
        End If


        If Nr = 14 Then
            NFile = str_replace(NFile, z4, z4 + 1, "MK")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,f15.2,3x,f10.5,3x,f11.8,3x,f14.6)"
                NMa_1 = "| Zeile | Emodul          | Querdehn.  |  Temp. Koe. |    Dichte      |         "
                NMa_2 = "|-Materialdaten-(linear)--|------------|-------------|----------------|         "
            End If
        End If


        If Nr = 15 Then
            NFile = str_replace(NFile, z4, z4 + 1, "IM")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,f15.2,3x,F15.2,3x,F15.2)"
                NMa_1 = "| Zeile | Emodul 3        |    Schubmodul 1 |    Schubmodul 2 |                 "
                NMa_2 = "|-Materialdaten-(linear)--|-----------------|-----------------|                 "
            End If
        End If


        If Nr = 81 Then
            NFile = str_replace(NFile, z4, z4 + 1, "M2")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,f15.2,3x,f10.5,3x,f15.2,3x,f10.5)"
                NMa_1 = "| Zeile | Emodul X2       | Querde. X2 | Emodul X3       | Querde. X3 |         "
                NMa_2 = "|-Materialdaten-(linear, anisotrop)----|-----------------|------------|         "
            End If
        End If


        If Nr = 82 Or Nr = 83 Then
            If Nr = 82 Then NFile = str_replace(NFile, z4, z4 + 1, "M4")
            If Nr = 83 Then NFile = str_replace(NFile, z4, z4 + 1, "M5")
            If Pa(73) = 1 Then
                ' e9.3 writes each parameter in exponent form, 9 columns wide with 3 decimals.
                ' Blocks 82 and 83 split twelve parameters six per file.
                NForm = "(2x,i5,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3)"
                If Nr = 82 Then NMa_1 = "| Zeile | Param.  1 | Param.  2 | Param.  3 | Param.  4 | Param.  5 | Param.  6|"
                If Nr = 83 Then NMa_1 = "| Zeile | Param.  7 | Param.  8 | Param.  9 | Param. 10 | Param. 11 | Param. 12|"
                NMa_2 = "|-Materialdaten-(linear, instationär)-------|-----------|-----------|----------|"
            End If
        End If

        If Nr = 16 Then
            NFile = str_replace(NFile, z4, z4 + 1, "EL")
            If Pa(73) = 1 Then
                ' The five e9.3 columns hold five parameters per row and the trailing i5 is the
                ' FZeil column, matching the P1/6/11/16 header.
                NForm = "(2x,i5,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,i5)"
                NMa_1 = "| Zeile | P1/6/11/16| P2/7/12/17| P3/8/13/18| P4/9/14/19|P5/10/15/20| FZeil |   "
                NMa_2 = "|-elastische Parameter-(nichtlinear)--------|-----------|-----------|-------|   "
            End If
        End If


        If Nr = 17 Then
            NFile = str_replace(NFile, z4, z4 + 1, "PL")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,i5)"
                NMa_1 = "| Zeile | P1/6/11/16| P2/7/12/17| P3/8/13/18| P4/9/14/19|P5/10/15/20| FZeil |   "
                NMa_2 = "|-plastische Parameter-(nichtlinear)--------|-----------|-----------|-------|   "
            End If
        End If


        If Nr = 18 Then
            NFile = str_replace(NFile, z4, z4 + 1, "VE")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,i5)"
                NMa_1 = "| Zeile | P1/6/11/16| P2/7/12/17| P3/8/13/18| P4/9/14/19|P5/10/15/20| FZeil |   "
                NMa_2 = "|-visko-elastische Parameter-(nichtlinear)--|-----------|-----------|-------|   "
            End If
        End If


        If Nr = 19 Then
            NFile = str_replace(NFile, z4, z4 + 1, "VP")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,e9.3,3x,i5)"
                NMa_1 = "| Zeile | P1/6/11/16| P2/7/12/17| P3/8/13/18| P4/9/14/19|P5/10/15/20| FZeil |   "
                NMa_2 = "|-visko-plastische Parameter-(nichtlinear)--|-----------|-----------|-------|   "
            End If
        End If


        ' Same file code ZB as block 3; only this number supplies a format and headers.
        If Nr = 22 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZB")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,16x,f10.4,12x,f10.4)"
                NMa_1 = "| Zeile |             Zeitpunkt      |         Lastfaktor    |                  "
                NMa_2 = "|-Last-Zeit-Funktion-(nichtlinear)---|-----------------------|                  "
            End If
        End If


        If (Nr = 23) Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZT")
            If (Pa(73) = 1) Then
                NForm = "(2x,i5,16x,f10.4,12x,f10.4)"
                NMa_1 = "| Zeile |             Zeitpunkt      |   Temperaturfaktor    |                  "
                NMa_2 = "|-Temperaturfaktor-Zeit-Funktion-(nichtlinear)---------------|                  "
            End If
        End If


        If Nr = 24 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZF")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,16x,f10.4,12x,f10.4)"
                NMa_1 = "| Zeile |             Zeitpunkt      |         Feuchte       |                  "
                NMa_2 = "|-Feuchte-Zeit-Funktion-(nichtlinear)|-----------------------|                  "
            End If
        End If


        If Nr = 25 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZP")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,14x,f10.4,12x,f10.4)"
                NMa_1 = "| Zeile |             Festpunkt      |     Schrittweite     |                   "
                NMa_2 = "|-Inkrementierung-(nichtlinear)------|----------------------|                   "
            End If
        End If


        If Nr = 26 Then
            NFile = str_replace(NFile, z4, z4 + 1, "PA")
            ' The parameter-file layout is set whatever Pa(73) holds: two name/value pairs per
            ' row, each an a27 name and an i7 value.
            NForm = "(2x,a27,2x,i7,4x,a27,2x,i7)"
            NMa_1 = "| Parameter                   | Wert   || Parameter                   | Wert   |"
            NMa_2 = "|-Parameterdatei-(nicht verändern!)----||-----------------------------|--------|"
        End If

        If Nr = 27 Then
            NFile = str_replace(NFile, z4, z4 + 1, "ZW")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,16x,f10.4,12x,f10.4)"
                NMa_1 = "| Zeile |             Zeitpunkt      |         Wichtefaktor  |                  "
                NMa_2 = "|-Wichtefaktor-Zeit-Funktion-(nichtlinear)-------------------|                  "
            End If
        End If


        If Nr = 29 Then
            NFile = str_replace(NFile, z4, z4 + 1, "GE")
            If Pa(73) = 1 Then
                ' The leading i1,i3,i3 are packed with no gap, so the Zuordn. column holds three
                ' integers in seven columns, followed by one text character, four integers and
                ' four reals.
                NForm = "(2x,i1,i3,i3,3x,a1,3x,4(i5,1x),3x,4(f8.4,1x))"
                NMa_1 = "| Zuordn. | A |     4 Integer Werte     |           4 Real Werte              | "
                NMa_2 = "|-Generierungsdatei---------------------|-------------------------------------| "
            End If
        End If


        If Nr = 91 Then
            NFile = str_replace(NFile, z4, z4 + 1, "TI")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,1x,7(1x,a9))"
                NMa_1 = "| Zeile | I-Neu.1 | I-Neu.2 | I-Neu.3 | I-Neu.4 | I-Neu.5 | I-Neu.6 | I-Neu.7 | "
                NMa_2 = "|-Trainingsdaten der Input-Neuronen---|---------|---------|---------|---------| "
            End If
        End If


        If Nr = 92 Then
            NFile = str_replace(NFile, z4, z4 + 1, "TO")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,1x,7(1x,a9))"
                NMa_1 = "| Zeile | O-Neu.1 | O-Neu.2 | O-Neu.3 | O-Neu.4 | O-Neu.5 | O-Neu.6 | O-Neu.7 | "
                NMa_2 = "|-Trainingsdaten der Output-Neuronen--|---------|---------|---------|---------| "
            End If
        End If


        If Nr = 93 Then
            NFile = str_replace(NFile, z4, z4 + 1, "NN")
            If Pa(73) = 1 Then
                NForm = "(2x,i5,3x,i6,3x,e15.8)"
                NMa_1 = "| Zeile | I-Val. | R-Val.          |                                            "
                NMa_2 = "|-Netzparameter--|-----------------|                                            "
            End If
        End If

        ' The marker goes in the last position (z3). The D variant keeps the block format chosen
        ' above.
        If i = 1 Then
            NFile = str_replace(NFile, z3, z3, "D")
        Else
            NFile = str_replace(NFile, z3, z3, "S")
            ' For an S name, a block format is replaced by a two-integer layout, four or five
            ' digits wide by Pa(73). For other Pa(73) values NForm keeps whatever the block branch
            ' set, which is empty for most blocks.
            If Pa(73) = 0 Then NForm = "(i4,i4)"
            If Pa(73) = 1 Then NForm = "(i5,i5)"
        End If

        ' Position 82 is handed to str_replace for both header lines, so the line break ends every
        ' header at the same column.
        NMa_1 = str_replace(NMa_1, 82, 82, vbNewLine)
        NMa_2 = str_replace(NMa_2, 82, 82, vbNewLine)

    End Sub

    ''' <summary>
    ''' Fills DFile and SFile, DForm and the headers, and Sort, from one base name passed in DFile.
    ''' Sort is rebuilt with indices 0 to j.
    ''' </summary>
    Public Sub FOpen(ByRef DFile As String, Nr As Integer, i As Integer, j As Integer, ByRef SFile As String, ByRef DForm As String, ByRef DMa_1 As String,
                            ByRef DMa_2 As String, ByRef Sort() As Integer, LNrD As Integer)

        Dim SatzTmp(0 To 1) As String
        Dim SNr, ENr As Integer
        Dim DExist, SExist As Boolean
        Dim NForm_ As String

        ' SFile must be copied before DName changes DFile, because both names derive from the same
        ' base name.
        SFile = DFile
        NForm_ = ""

        ' The D call sets DForm and the headers. The FOpen argument i is passed in DName's j slot,
        ' and DName's i is fixed at 1 here and 0 below.
        DName(DFile, DForm, DMa_1, DMa_2, Nr, 1, i)
        ' The S call's format goes to the local NForm_ and is not returned. The headers pass
        ' through DName again, and any branch that sets them produces the same text for this Nr.
        DName(SFile, NForm_, DMa_1, DMa_2, Nr, 0, i)

        If IO.File.Exists(DFile) Then
            DExist = True
        Else
            DExist = False
        End If

        If IO.File.Exists(SFile) Then
            SExist = True
        Else
            SExist = False
        End If

        ' ReDim without Preserve gives a fresh zero-filled array, so rows the sort file does not
        ' cover read as 0.
        ReDim Sort(0 To j)


        If DExist Then LNrD = 0


        If SExist Then
            Dim fi As IO.FileInfo
            fi = New IO.FileInfo(SFile)
            ' The read-only flag is cleared only when it is the sole attribute. A file with
            ' ReadOnly plus another flag fails the equality and stays unchanged.
            If fi.Attributes = IO.FileAttributes.ReadOnly Then fi.Attributes = fi.Attributes Xor IO.FileAttributes.ReadOnly
            Dim DWert As String

            ' First pass only counts lines so SatzTmp can be sized. SNr starts at 1 and rises once
            ' per line.
            SNr = 1
            FileOpen(1, SFile, OpenMode.Input)
            Do While Not EOF(1)
                DWert = LineInput(1) : SNr = SNr + 1
            Loop
            FileClose(1)
            ' A 3-line file leaves SNr at 4 after the loop, and subtracting 1 gives 3. An empty
            ' file gives 0.
            SNr = SNr - 1
            ENr = SNr
            ' Index 0 stays unused, and lines are stored at 1 to SNr to match the counting.
            ReDim SatzTmp(0 To SNr)

            'Datei einlesen(Dateigröße unbekannt -> Redim)
            FileOpen(1, SFile, OpenMode.Input)
            ' i is a by-value parameter, so using it as the loop counter does not change the
            ' caller's variable.
            For i = 1 To SNr
                SatzTmp(i) = LineInput(1)
            Next
            FileClose(1)


            Dim Weiter As Boolean
            Dim Num1, Num2, Num3 As Integer

            ' With ENr = 0 the loop never runs and Sort stays all zeros. SNr is reset to act as
            ' the line cursor.
            Weiter = ENr > 0 : Num3 = 0 : SNr = 0

            Do While Weiter
                SNr = SNr + 1
                ' Columns 1 to 5 give the element number and columns 6 to 10 the second value, the
                ' same widths as the (i5,i5) layout DName sets for S files when Pa(73) = 1.
                Num2 = Str2Val(Mid(SatzTmp(SNr), 1, 5)) 'Elemente
                Num1 = Str2Val(Mid(SatzTmp(SNr), 6, 5))

                'Anzahl der Element bzw. Zeilen
                Num3 = Num3 + 1

                If Num2 <= j And Num2 > 0 Then
                    ' Example: if a line yields 7 and 12, then Sort(7) becomes 10. A duplicate
                    ' element number overwrites the earlier entry.
                    Sort(Num2) = Num1 - 2
                Else
                    ' An element number outside 1 to j stops reading at that line, and later lines
                    ' are ignored. It breaks into an attached debugger and otherwise continues
                    ' silently.
                    If Debugger.IsAttached Then Debugger.Break()
                    Weiter = False
                End If

                ' Reading also stops after the last stored line, so the loop never indexes past
                ' SatzTmp.
                If SNr = ENr Then Weiter = False

            Loop
        End If

    End Sub

End Module
