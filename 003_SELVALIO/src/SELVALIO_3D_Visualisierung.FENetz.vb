' Renders the finite-element mesh of the selected hexahedral elements into a bitmap as a 3D view,
' and hands that one bitmap to two picture boxes and to the caller. Helper routines first fill the
' shared element selection, the drawing order and the value limits. For each selected element, the
' eight corner nodes are read, optionally shifted by scaled node displacements, rotated about X, Y
' and Z, and projected to screen coordinates. The faces are sorted by mean depth and drawn one
' after another, so later faces cover earlier ones. With temp_index set, faces are coloured pixel
' by pixel from nodal result values through FEM_Transform3D.FEM3D_Pixel_Element; otherwise they
' get a plain light-blue fill, and each drawn face gets a black outline.
Imports System.Math
Imports AD_0.Mod_6
Imports MELSADEX.Mod_1
Imports ZendeZa
Partial Module SELVALIO_3D_Visualisierung

    '##########################################################################################################################
    '# Funktionen zur 3D-Visualisierung(Analyse)
    '# - Generierung Bildtafel FENetz
    '##########################################################################################################################

#Region " "

    ''' <summary>
    ''' XSize and YSize give the picture box size, and the bitmap is 100 pixels shorter. Only the
    ''' absolute value of Kompo is used to pick the result quantity. A temp_Dar_Opt above zero
    ''' requests the centring step, and a nonzero temp_index switches from plain light-blue faces to
    ''' coloured result fill.
    ''' </summary>
    Public Function SELVALIO_Gen_FEM3D_Darstellung_FENetz(ByVal XSize As Integer, ByVal YSize As Integer, ByVal KpMin() As Double, ByVal KpMax() As Double, ByVal Kompo As Integer, ByVal temp_Dar_Opt As Integer, temp_index As Integer) As Bitmap

        '--- Vorbelegung ---

        Dim i, el As Integer

        ' Arrays sized with Ecken are indexed either 0 to 7 or 1 to 8, so one slot stays spare in
        ' each.
        Const Ecken As Integer = 8
        '___ Array deklarieren ___
        Dim Point(Ecken) As GFX_Point3D

        Dim ECI_Pa(4) As Integer 'Pationsanker bestimmen
        ' Rows 1 to 8 hold the corner x, y and z in columns 1 to 3; row 0 and column 0 are not
        ' used.
        Dim PoE(Ecken, 3) As Double 'propagierte Koordinaten der Ecken
        '_________________________

        Dim DFQ(6, 4) As Integer

        Dim Abst As Double

        Dim i_Min, i_search, i_sortz As Integer

        Dim form1, form2 As Integer

        ' PQ_No(0) holds the current element number, and PQ_No(1) holds the face index, 0 to 5,
        ' that is being drawn.
        Dim PQ_No(1) As Integer
        ' Rows 0 to 3 of FNo hold the screen x (column 1) and y (column 2) of the current face
        ' corners, with the offsets already added.
        Dim FNo(,) As Integer
        Dim CV(,) As Integer
        ' MPoint2D and CV are read back after the FEM3D_Pixel_Element call as pixel positions
        ' (columns 1 and 2) and RGB components (columns 1 to 3) for rows 1 to anzPixel.
        Dim MPoint2D(,) As Integer

        Dim anzPixel As Integer

        Dim StartX As Integer
        Dim StartY As Integer

        Dim ElArr(1) As Integer

        Dim leg_max As Double

        Dim CV_wert() As Double
        Dim CV_Knoten() As Integer
        Dim Kv1, Kv2, Kv3 As Integer

        '_______________________________________________________________________________ Initialisierung ____________________________________________________________________________________

        'Bildgröße festlegen
        StartX = XSize
        ' The bitmap is 100 pixels shorter than the picture boxes. The same YSize - 100 height is
        ' passed to the projection, so projected points and bitmap share one frame.
        StartY = YSize - 100


        ' The picture boxes get the full size, including the 100 pixels the bitmap lacks.
        ANA_temp_PicBox.Width = XSize
        ANA_temp_PicBox.Height = YSize

        ANA_temp_PicBox_2.Width = XSize
        ANA_temp_PicBox_2.Height = YSize


        'Bild initialisieren
        Dim Bild As New Bitmap(StartX, StartY)
        Dim Z_Buffer(6) As Double
        ' Gx draws the outlines and the plain fills, while result colours are written straight
        ' into Bild through SetPixel.
        Dim Gx As Graphics = Graphics.FromImage(Bild)
        Dim pe As New Pen(Color.Black)  'für die Konturlinie
        Dim br As New SolidBrush(Color.LightBlue)
        'Bikubische Interpolation des Originalbildes
        Gx.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        'Lineare Interpolation des Originalbildes
        Gx.CompositingQuality = Drawing2D.CompositingQuality.AssumeLinear
        'Repräsentation mit hoher Geschwindigkeit
        Gx.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        'Text geglättet mit Rasteranpassung
        Gx.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' leg_max is the larger magnitude of ANA_Kompo(1) and ANA_Kompo(2); for example, -40 and 25
        ' give 40. A nonzero ANA_Skala_Optionen(4) overrides it further down.
        If Abs(ANA_Kompo(2)) >= Abs(ANA_Kompo(1)) Then leg_max = Abs(ANA_Kompo(2))
        If Abs(ANA_Kompo(2)) < Abs(ANA_Kompo(1)) Then leg_max = Abs(ANA_Kompo(1))

        ' Kv1 sizes ANA_Elemente_Darst below. It comes from Pa(1) for method 2 and from ElPar(0,
        ' 0) for method 1; for any other method it keeps 0.
        If ANA_Ber_Methode = 2 Then
            Kv1 = Pa(1)
            Kv2 = Pa(4)
        End If
        If ANA_Ber_Methode = 1 Then
            Kv1 = ElPar(0, 0)
            Kv3 = CInt(KnKLS(0, 0, 0))
        End If

        '___Elemente bestimmen___

        ReDim ANA_Elemente_Darst(Kv1)

        ' ReDim without Preserve empties ANA_Elemente_Darst before the selection call. Slot 0 is
        ' then read as the element count, so this call must come before that read.
        SELVALIO_3D_Auswahl_Elemente_neu(Z_Buffer, ElArr)

        Dim DFQ_No() As Integer
        Dim anzElement As Integer

        anzElement = ANA_Elemente_Darst(0)


        'Daten-Matrix beladen
        ReDim DFQ_No(anzElement)

        'Sortierung der Reihenfolge
        Call SELVALIO_3D_Reihenfolge_sortieren_neu(DFQ_No, XSize, StartY)


        ' Only with ANA_Auswahl_Schicht(0) = 0 are the limits in ANA_Kompo, and with them leg_max,
        ' rebuilt from the shown elements; otherwise the earlier limits remain.
        If ANA_Auswahl_Schicht(0) = 0 Then
            ' The limits are computed over DFQ_No and ElArr, so this must follow both the
            ' selection and the sorting call.
            Call SELVALIO_3D_MinMax(Kompo, DFQ_No, ElArr, ANA_Kompo)

            If Abs(ANA_Kompo(2)) >= Abs(ANA_Kompo(1)) Then leg_max = Abs(ANA_Kompo(2))
            If Abs(ANA_Kompo(2)) < Abs(ANA_Kompo(1)) Then leg_max = Abs(ANA_Kompo(1))
        End If

        '_______________________

        If ANA_Skala_Optionen(4) <> 0 Then leg_max = ANA_Skala_Optionen(4)

        '___ Bild mittig verschieben ___

        If temp_Dar_Opt > 0 Then Call SELVALIO_3D_Bildmitte(StartX, StartY, temp_Dar_Opt)


        '_______________________________

        For el = 1 To anzElement

            ' Elements are visited in the order that the sort call placed in DFQ_No, which decides
            ' which element is drawn over which.
            PQ_No(0) = DFQ_No(el)

            ' Only elements of type 22 with a nonzero ElArr entry are drawn; all others are
            ' skipped completely, outline included.
            If ElPar(PQ_No(0), 1) = 22 AndAlso ElArr(PQ_No(0)) <> 0 Then ' in Sichtgröße eingremzt

                ' ElPar columns 4 to 11 hold the eight corner node numbers, and Abs strips their
                ' sign before they index KnKLS.
                If ANA_AOptionen(5) = 0 Then
                    For i_Min = 1 To 8

                        PoE(i_Min, 1) = KnKLS(1, Abs(ElPar(PQ_No(0), 3 + i_Min)), 1)
                        PoE(i_Min, 2) = KnKLS(1, Abs(ElPar(PQ_No(0), 3 + i_Min)), 2)
                        PoE(i_Min, 3) = KnKLS(1, Abs(ElPar(PQ_No(0), 3 + i_Min)), 3)
                    Next

                End If
                ' With a nonzero factor, each corner is moved by its displacement times the
                ' factor; for example, x = 100, displacement 0.5 and factor 20 give 110.
                If ANA_AOptionen(5) <> 0 Then
                    For i_Min = 1 To 8
                        Dim KNR As Integer
                        KNR = Abs(ElPar(PQ_No(0), 3 + i_Min))
                        PoE(i_Min, 1) = KnKLS(1, KNR, 1) + (ANA_V_XYZ(KNR, 1) * ANA_AOptionen(5))
                        PoE(i_Min, 2) = KnKLS(1, KNR, 2) + (ANA_V_XYZ(KNR, 2) * ANA_AOptionen(5))
                        PoE(i_Min, 3) = KnKLS(1, KNR, 3) + (ANA_V_XYZ(KNR, 3) * ANA_AOptionen(5))
                    Next

                End If

                'Überwerfen der Knotenpunktkoordinaten /V() ausgelagert und macht übersichtlicher/
                Dim V(8) As GFX_Point3D
                ' V(0) to V(7) come from PoE rows 1 to 8, so DFQ corner k is the node in ElPar
                ' column 4 + k.
                V = {New GFX_Point3D(PoE(1, 1), PoE(1, 2), PoE(1, 3)), New GFX_Point3D(PoE(2, 1), PoE(2, 2), PoE(2, 3)),
                New GFX_Point3D(PoE(3, 1), PoE(3, 2), PoE(3, 3)), New GFX_Point3D(PoE(4, 1), PoE(4, 2), PoE(4, 3)),
            New GFX_Point3D(PoE(5, 1), PoE(5, 2), PoE(5, 3)), New GFX_Point3D(PoE(6, 1), PoE(6, 2), PoE(6, 3)),
            New GFX_Point3D(PoE(7, 1), PoE(7, 2), PoE(7, 3)), New GFX_Point3D(PoE(8, 1), PoE(8, 2), PoE(8, 3))}

                '___  Segmentbestimmung ___

                'Namensgebung Hilfs-Segmentmatrix
                DFQ = {{0, 1, 2, 3}, {0, 4, 5, 1}, {3, 2, 6, 7}, {0, 4, 7, 3}, {1, 5, 6, 2}, {4, 5, 6, 7}}
                'Hilfsvariable definieren

                Dim Temp1 As GFX_Point3D

                'Rotation des Objektes um X-, Y- und Z-Achse und Transformation

                For i = 0 To 7

                    Temp1 = V(i)

                    ' Rotation is applied about X, then Y, then Z using ANA_AWinkel(1 to 3), and
                    ' the order matters because rotations do not commute. The rotated point is
                    ' then mapped into the image frame with ANA_AOptionen(1) and (2).
                    Point(i) = Temp1.GFX_RotateX(ANA_AWinkel(1)).GFX_RotateY(ANA_AWinkel(2)).GFX_RotateZ(ANA_AWinkel(3))
                    Point(i) = Point(i).GFX_Koord_Transform(XSize, YSize - 100, ANA_AOptionen(1), ANA_AOptionen(2))

                Next i
                Dim TempZ(6) As Double
                Dim TempD(6) As Integer
                'Bestimmung der (Z-Wert, Segment) unsortiert
                For i = 0 To 5
                    ' Each DFQ row lists the four corners of one face: row 0 is corners 0 to 3,
                    ' row 5 is corners 4 to 7, and rows 1 to 4 are the side faces. TempZ is the
                    ' mean z of the four projected corners.
                    TempZ(i) = (Point(DFQ(i, 0)).Z + Point(DFQ(i, 1)).Z + Point(DFQ(i, 2)).Z + Point(DFQ(i, 3)).Z) / 4
                    TempD(i) = i
                Next i

                'Sortierung nach z-Wert der Segmente
                For i_search = 0 To 4
                    ' Selection sort in descending TempZ, with the face index in TempD moved
                    ' along. For example, mean z values 3, 7 and 1 for faces 0, 1 and 2 put face 1
                    ' first, then face 0, then face 2.
                    i_Min = i_search
                    For i_sortz = i_search + 1 To 5

                        If TempZ(i_sortz) > TempZ(i_Min) Then i_Min = i_sortz
                    Next
                    If i_Min <> i_search Then

                        Abst = TempZ(i_search)
                        TempZ(i_search) = TempZ(i_Min)
                        TempZ(i_Min) = Abst


                        Abst = TempD(i_search)
                        TempD(i_search) = TempD(i_Min)
                        ' Abst is a Double reused as swap space, so the face index needs CInt when
                        ' it goes back into TempD.
                        TempD(i_Min) = CInt(Abst)

                    End If
                Next
                'Bestimmung der Fläche
                form1 = 2
                ' By default only sorted positions 2 to 5 are drawn, which are the four faces with
                ' the smallest mean z; the two faces with the largest mean z are skipped.
                form2 = 5

                ' Options 2, 3 and 4 draw a single face instead: position 2 is loaded with face 3,
                ' 1 or 5 respectively, and the loop runs only from 2 to 2.
                If ANA_AOptionen(6) = 2 Then
                    For i = 0 To 5
                        TempD(i) = 0
                    Next
                    TempD(2) = 3

                    form1 = 2
                    form2 = 2
                End If
                If ANA_AOptionen(6) = 3 Then
                    For i = 0 To 5
                        TempD(i) = 0
                    Next
                    TempD(2) = 1

                    form1 = 2
                    form2 = 2
                End If
                If ANA_AOptionen(6) = 4 Then
                    For i = 0 To 5
                        TempD(i) = 0
                    Next
                    TempD(2) = 5
                    form1 = 2
                    form2 = 2
                End If

                ' hier erster Durchlauf
                For form1 = form1 To form2

                    ' voreinstellung
                    PQ_No(1) = TempD(form1)
                    'Quadratnummer undden CV-Werten aufgelegten Werten
                    ReDim CV_wert(7)
                    ' These arrays are recreated for every face, so CV_wert starts at zero, and
                    ' any node skipped below keeps the value 0.
                    ReDim MPoint2D(1, 2) 'Pixel bestimmen
                    ReDim CV_Knoten(7)
                    ReDim CV(1, 3)
                    ReDim FNo(3, 2)


                    '___ Aufrufung der Temperaturinterpolation für die einzelnen Elemente ___

                    If temp_index <> 0 Then

                        ' For each face, CV_Knoten first gets the four corner nodes in the same
                        ' order as that face's DFQ row, then four more node numbers from ElPar
                        ' columns 12 to 23. For example, face 1 (corners 0, 4, 5, 1) uses columns
                        ' 4, 8, 9 and 5.
                        If PQ_No(1) = 0 Then
                            CV_Knoten(0) = Abs(ElPar(PQ_No(0), 4))
                            CV_Knoten(1) = Abs(ElPar(PQ_No(0), 5))
                            CV_Knoten(2) = Abs(ElPar(PQ_No(0), 6))
                            CV_Knoten(3) = Abs(ElPar(PQ_No(0), 7))
                            CV_Knoten(4) = Abs(ElPar(PQ_No(0), 12))
                            CV_Knoten(5) = Abs(ElPar(PQ_No(0), 13))
                            CV_Knoten(6) = Abs(ElPar(PQ_No(0), 14))
                            CV_Knoten(7) = Abs(ElPar(PQ_No(0), 15))
                        End If
                        If PQ_No(1) = 1 Then
                            CV_Knoten(0) = Abs(ElPar(PQ_No(0), 4))
                            CV_Knoten(1) = Abs(ElPar(PQ_No(0), 8))
                            CV_Knoten(2) = Abs(ElPar(PQ_No(0), 9))
                            CV_Knoten(3) = Abs(ElPar(PQ_No(0), 5))
                            CV_Knoten(4) = Abs(ElPar(PQ_No(0), 20))
                            CV_Knoten(5) = Abs(ElPar(PQ_No(0), 16))
                            CV_Knoten(6) = Abs(ElPar(PQ_No(0), 21))
                            CV_Knoten(7) = Abs(ElPar(PQ_No(0), 12))
                        End If
                        If PQ_No(1) = 2 Then
                            CV_Knoten(0) = Abs(ElPar(PQ_No(0), 7))
                            CV_Knoten(1) = Abs(ElPar(PQ_No(0), 6))
                            CV_Knoten(2) = Abs(ElPar(PQ_No(0), 10))
                            CV_Knoten(3) = Abs(ElPar(PQ_No(0), 11))
                            CV_Knoten(4) = Abs(ElPar(PQ_No(0), 14))
                            CV_Knoten(5) = Abs(ElPar(PQ_No(0), 22))
                            CV_Knoten(6) = Abs(ElPar(PQ_No(0), 18))
                            CV_Knoten(7) = Abs(ElPar(PQ_No(0), 23))
                        End If
                        If PQ_No(1) = 3 Then
                            CV_Knoten(0) = Abs(ElPar(PQ_No(0), 4))
                            CV_Knoten(1) = Abs(ElPar(PQ_No(0), 8))
                            CV_Knoten(2) = Abs(ElPar(PQ_No(0), 11))
                            CV_Knoten(3) = Abs(ElPar(PQ_No(0), 7))
                            CV_Knoten(4) = Abs(ElPar(PQ_No(0), 20))
                            CV_Knoten(5) = Abs(ElPar(PQ_No(0), 19))
                            CV_Knoten(6) = Abs(ElPar(PQ_No(0), 23))
                            CV_Knoten(7) = Abs(ElPar(PQ_No(0), 15))
                        End If
                        If PQ_No(1) = 4 Then
                            CV_Knoten(0) = Abs(ElPar(PQ_No(0), 5))
                            CV_Knoten(1) = Abs(ElPar(PQ_No(0), 9))
                            CV_Knoten(2) = Abs(ElPar(PQ_No(0), 10))
                            CV_Knoten(3) = Abs(ElPar(PQ_No(0), 6))
                            CV_Knoten(4) = Abs(ElPar(PQ_No(0), 21))
                            CV_Knoten(5) = Abs(ElPar(PQ_No(0), 17))
                            CV_Knoten(6) = Abs(ElPar(PQ_No(0), 22))
                            CV_Knoten(7) = Abs(ElPar(PQ_No(0), 13))
                        End If
                        If PQ_No(1) = 5 Then
                            CV_Knoten(0) = Abs(ElPar(PQ_No(0), 8))
                            CV_Knoten(1) = Abs(ElPar(PQ_No(0), 9))
                            CV_Knoten(2) = Abs(ElPar(PQ_No(0), 10))
                            CV_Knoten(3) = Abs(ElPar(PQ_No(0), 11))
                            CV_Knoten(4) = Abs(ElPar(PQ_No(0), 16))
                            CV_Knoten(5) = Abs(ElPar(PQ_No(0), 17))
                            CV_Knoten(6) = Abs(ElPar(PQ_No(0), 18))
                            CV_Knoten(7) = Abs(ElPar(PQ_No(0), 19))
                        End If

                        ' The projected corners are rounded to integer pixels and shifted by
                        ' ANA_AOptionen(3) and (4).
                        FNo(0, 1) = CInt(Point(DFQ(PQ_No(1), 0)).X) + ANA_AOptionen(3)
                        FNo(0, 2) = CInt(Point(DFQ(PQ_No(1), 0)).Y) + ANA_AOptionen(4)
                        FNo(1, 1) = CInt(Point(DFQ(PQ_No(1), 1)).X) + ANA_AOptionen(3)
                        FNo(1, 2) = CInt(Point(DFQ(PQ_No(1), 1)).Y) + ANA_AOptionen(4)

                        FNo(2, 1) = CInt(Point(DFQ(PQ_No(1), 2)).X) + ANA_AOptionen(3)
                        FNo(2, 2) = CInt(Point(DFQ(PQ_No(1), 2)).Y) + ANA_AOptionen(4)
                        FNo(3, 1) = CInt(Point(DFQ(PQ_No(1), 3)).X) + ANA_AOptionen(3)
                        FNo(3, 2) = CInt(Point(DFQ(PQ_No(1), 3)).Y) + ANA_AOptionen(4)

                        ' für 4 eckendreiecke
                        For i = 0 To 3
                            ' If any corner lies outside the bitmap (at or below 0, or beyond
                            ' StartX or StartY), the colour fill is skipped for the whole face,
                            ' but the jump still reaches the outline code.
                            If FNo(i, 1) <= 0 OrElse FNo(i, 1) > StartX OrElse FNo(i, 2) <= 0 OrElse FNo(i, 2) > StartY Then
                                GoTo NotThisEle
                            End If
                        Next

                        Dim P As Integer
                        Dim speicherx As Integer
                        Dim minx, maxx, miny, maxy As Integer
                        ' kleinster rahmen um die elemente #pz-wert bestimmung
                        minx = 10000
                        miny = 10000
                        maxx = -10000
                        maxy = -10000
                        For i = 0 To 3
                            If minx > FNo(i, 1) Then minx = FNo(i, 1)
                            If maxx < FNo(i, 1) Then maxx = FNo(i, 1)
                            If miny > FNo(i, 2) Then miny = FNo(i, 2)
                            If maxy < FNo(i, 2) Then maxy = FNo(i, 2)
                        Next
                        ' A face that has collapsed to a single pixel is skipped with Continue
                        ' For, so it gets no outline either.
                        If minx = maxx And miny = maxy Then Continue For
                        ' The colour fill needs the bounding box to span more than one pixel in
                        ' both directions; for example, minx 10 with maxx 11 gets only the
                        ' outline.
                        If minx < maxx - 1 AndAlso miny < maxy - 1 Then
                            ' Agabe des cvwertes #pz-wert vielleicht im feldformat prüfung auf variable da unterschiede
                            If ANA_Ber_Methode = 1 Then
                                ' Method 1 reads nodal values by Abs(Kompo): 1 to 9 from MLT_Sp,
                                ' 51 to 59 from MLT_De with 50 removed and the result times 1000,
                                ' and 101 to 103 from MLT_KV. So Kompo -53 gives MLT_De(node, 3) *
                                ' 1000, and any other value leaves CV_wert at zero.
                                If Abs(Kompo) >= 1 And Abs(Kompo) <= 9 Then
                                    For i = 0 To 7 'da er von 0zä lt #pz-wert
                                        CV_wert(i) = MLT_Sp(CV_Knoten(i), Abs(Kompo))
                                    Next i
                                End If

                                If Abs(Kompo) >= 51 And Abs(Kompo) <= 59 Then
                                    For i = 0 To 7 'da er von 0zä lt #pz-wert
                                        CV_wert(i) = MLT_De(CV_Knoten(i), Abs(Kompo) - 50) * 1000
                                    Next i
                                End If

                                If Abs(Kompo) >= 101 And Abs(Kompo) <= 103 Then
                                    For i = 0 To 7 'da er von 0zä lt #pz-wert
                                        CV_wert(i) = MLT_KV(CV_Knoten(i), Abs(Kompo) - 100)
                                    Next i
                                End If

                            End If
                            If ANA_Ber_Methode = 2 Then ' Nicht die Variable mitcvkoordinate zu schon ausgelesenen 
                                If Abs(Kompo) >= 1 And Abs(Kompo) <= 9 Then
                                    ' Method 2 maps Abs(Kompo) through UK to an offset P and reads
                                    ' KnVKo column 3 + P. Values for 1 to 9 are divided by 1000,
                                    ' and the other ranges are multiplied by 1000. Nodes with SKn
                                    ' = 0 are skipped and stay 0.
                                    P = UK(Abs(Kompo), 1)
                                    For i = 0 To 7  'da er von 0zä lt #pz-wert
                                        If SKn(CV_Knoten(i)) = 0 Then Continue For ' dieser Punkt ist nicht definiert
                                        CV_wert(i) = KnVKo(CV_Knoten(i), 3 + P) / 1000
                                    Next i
                                End If
                                If Abs(Kompo) >= 51 And Abs(Kompo) <= 59 Then
                                    P = UK(Abs(Kompo), 1)
                                    For i = 0 To 7      'da er von 0zä lt #pz-wert
                                        If SKn(CV_Knoten(i)) = 0 Then Continue For
                                        CV_wert(i) = KnVKo(CV_Knoten(i), 3 + P) * 1000
                                    Next i
                                End If
                                If Abs(Kompo) >= 101 And Abs(Kompo) <= 103 Then
                                    P = UK(Abs(Kompo), 1)
                                    For i = 0 To 7      'da er von 0zä lt #pz-wert
                                        If SKn(CV_Knoten(i)) = 0 Then Continue For
                                        CV_wert(i) = KnVKo(CV_Knoten(i), 3 + P) * 1000
                                    Next i
                                End If

                            End If
                            '____________________________
                            speicherx = 0
                            ' speicherx is reset for each face, and if it is 1 after the call no
                            ' pixels are written. The call receives the face corners, the eight
                            ' values, leg_max and the scale options.
                            Call FEM_Transform3D.FEM3D_Pixel_Element(ANA_Skala_Optionen(1), ANA_Skala_Optionen(2), anzPixel, FNo, MPoint2D, CV_wert, CV, leg_max, speicherx, ANA_Skala_Optionen(3))
                            If speicherx <> 1 Then
                                'Positionblesen auf dem Bildschirm ausgeben
                                For i = 1 To anzPixel
                                    ' The strict bounds keep SetPixel inside the StartX by StartY
                                    ' bitmap, so a coordinate equal to the size is rejected.
                                    If (MPoint2D(i, 1) > 0 And MPoint2D(i, 1) < StartX) AndAlso
                                        (MPoint2D(i, 2) > 0 And MPoint2D(i, 2) < StartY) Then
                                        Bild.SetPixel(MPoint2D(i, 1), MPoint2D(i, 2), Color.FromArgb(CV(i, 1), CV(i, 2), CV(i, 3)))
                                    End If

                                Next i
                            End If
                        End If
                    End If
' The outline code is reached both after a normal fill and through the jump for a face with a
' corner outside the bitmap.
NotThisEle:
                    'Bilden Liniensegmente
                    Dim MPoint(3) As Point

                    ' The corners are computed again here because FNo is only filled when
                    ' temp_index is nonzero, while the plain fill and the outline also run when it
                    ' is 0.
                    MPoint = {New Point(CInt(Point(DFQ(PQ_No(1), 0)).X) + ANA_AOptionen(3), CInt(Point(DFQ(PQ_No(1), 0)).Y) + ANA_AOptionen(4)),
                    New Point(CInt(Point(DFQ(PQ_No(1), 1)).X) + ANA_AOptionen(3), CInt(Point(DFQ(PQ_No(1), 1)).Y) + ANA_AOptionen(4)),
                    New Point(CInt(Point(DFQ(PQ_No(1), 2)).X) + ANA_AOptionen(3), CInt(Point(DFQ(PQ_No(1), 2)).Y) + ANA_AOptionen(4)),
                    New Point(CInt(Point(DFQ(PQ_No(1), 3)).X) + ANA_AOptionen(3), CInt(Point(DFQ(PQ_No(1), 3)).Y) + ANA_AOptionen(4))}

                    ' Färben Vierecke
                    If temp_index = 0 Then Gx.FillPolygon(br, MPoint)
                    ' Färben der Liniegrenzen entsprechender Koordinaten
                    Gx.DrawPolygon(pe, MPoint)
                    '_________________________________________________________

                Next form1
            End If
        Next

        'Bild ausgeben____________________________________________________________________

        ANA_temp_PicBox.Image = Bild
        ' Both picture boxes and the return value share the same Bitmap object.
        ANA_temp_PicBox_2.Image = Bild
        ' The Graphics, pen and brush are disposed; the bitmap stays in use by the picture boxes.
        Gx.Dispose()
        pe.Dispose()
        br.Dispose()
        Return Bild

    End Function
#End Region

End Module
