' Renders the 3D result view of hexahedral elements (ElPar column 1 equal to 22) into the picture
' box of F_ANA_3D_ErgVisual_, with helpers for depth ordering and fitting the view.
' SELVALIO_3D_Darstellung_start is the entry: it starts a progress form on a background thread,
' sets the view angles and scale options, loads results for the current calculation method, and
' composes the mesh image, axis cross and legend into one bitmap before setting Prog_Abort so the
' progress thread ends. The routines share module-level state. ANA_AWinkel(1..3) holds rotations
' applied about X, then Y, then Z. ANA_AOptionen(1) and (2) go to GFX_Koord_Transform, (3) and (4)
' are offsets written by SELVALIO_3D_Bildmitte, and (5) scales the displacement ANA_V_XYZ added to
' the node coordinates in KnKLS. SELVALIO_3D_Bildmitte measures projected corners with the current
' angles and options, so its result fits only a view drawn with those same settings.
Imports System.Threading
Imports AD_0
Imports MELSADEX
Imports VELTEVIA
Imports ZendeZa

Partial Module SELVALIO_3D_Visualisierung

    ''' <summary>
    ''' Draws a 100 x 100 axis cross, rotated like the scene, into the shared bitmap ANA_temp_b and
    ''' returns that same bitmap.
    ''' </summary>
    Public Function SELVALIO_Koord_Kreuz_darstellen() As Bitmap

        Dim temp_x, temp_y As Integer          'Schlüsselwort Dim bei Deklaration nicht vergessen!!
        temp_x = 100
        temp_y = 100

        ' The previous ANA_temp_b is disposed before it is replaced, so a bitmap returned by an
        ' earlier call is unusable after this one.
        If ANA_temp_b IsNot Nothing Then ANA_temp_b.Dispose()
        ANA_temp_b = New Bitmap(temp_x, temp_y)

        Dim g As Graphics = Graphics.FromImage(ANA_temp_b)
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit


        Dim textFont As Font = New Font("Arial", 11)

        Dim temp_Pen As Pen = New Pen(Color.Black, 2)
        Dim temp_Point4 As Point
        Dim temp_Point2, temp_Point3, temp_Point1 As Point
        Dim SolidBrush As New SolidBrush(Color.Black)
        Dim temp_points(0 To 9) As GFX_Point3D
        Dim temp_points_origin(0 To 10) As GFX_Point3D
        Dim i As Integer

        temp_Point1 = New Point(0, 0)

        ' Index 0 is the origin and 1 to 3 are the axis tips at 35 units. Indices 4 to 9 are
        ' arrowhead barbs in pairs at 28 units along each axis, offset by 5 to either side; for
        ' example, the x tip (35,0,0) is flanked by (28,0,-5) and (28,0,5).
        temp_points_origin = {New GFX_Point3D(0, 0, 0), New GFX_Point3D(35, 0, 0), New GFX_Point3D(0, 35, 0), New GFX_Point3D(0, 0, 35), New GFX_Point3D(28, 0, -5), New GFX_Point3D(28, 0, 5), New GFX_Point3D(0, 28, 5), New GFX_Point3D(0, 28, -5), New GFX_Point3D(5, 0, 28), New GFX_Point3D(-5, 0, 28)}

        For i = 0 To 9
            temp_points(i) = temp_points_origin(i).GFX_RotateX(ANA_AWinkel(1)).GFX_RotateY(ANA_AWinkel(2)).GFX_RotateZ(ANA_AWinkel(3))
            ' The fixed arguments 1 and 2 replace the scene values ANA_AOptionen(1) and (2), so
            ' the cross keeps its size whatever the zoom.
            temp_points(i) = temp_points(i).GFX_Koord_Transform(temp_x, temp_y, 1, 2)
        Next

        temp_Point1 = New Point(temp_points(0).X, temp_points(0).Y)

        temp_Point2 = New Point(temp_points(1).X, temp_points(1).Y)
        ' Each axis gets a shaft from the origin to the tip, a label at the tip and two barb lines
        ' meeting at the tip, which form the arrowhead.
        g.DrawLine(temp_Pen, temp_Point1, temp_Point2)
        g.DrawString("x", textFont, SolidBrush, temp_Point2)
        temp_Point3 = New Point(temp_points(4).X, temp_points(4).Y)
        g.DrawLine(temp_Pen, temp_Point3, temp_Point2)
        temp_Point4 = New Point(temp_points(5).X, temp_points(5).Y)
        g.DrawLine(temp_Pen, temp_Point4, temp_Point2)
        temp_Point2 = New Point(temp_points(2).X, temp_points(2).Y)
        g.DrawLine(temp_Pen, temp_Point1, temp_Point2)
        g.DrawString("y", textFont, SolidBrush, temp_Point2)
        temp_Point3 = New Point(temp_points(6).X, temp_points(6).Y)
        g.DrawLine(temp_Pen, temp_Point3, temp_Point2)
        temp_Point4 = New Point(temp_points(7).X, temp_points(7).Y)
        g.DrawLine(temp_Pen, temp_Point4, temp_Point2)
        temp_Point2 = New Point(temp_points(3).X, temp_points(3).Y)
        g.DrawLine(temp_Pen, temp_Point1, temp_Point2)
        g.DrawString("z", textFont, SolidBrush, temp_Point2)
        temp_Point3 = New Point(temp_points(8).X, temp_points(8).Y)
        g.DrawLine(temp_Pen, temp_Point3, temp_Point2)
        temp_Point4 = New Point(temp_points(9).X, temp_points(9).Y)
        g.DrawLine(temp_Pen, temp_Point4, temp_Point2)

        ' Only the drawing tools are released; ANA_temp_b stays alive because it is returned and
        ' drawn later by the caller.
        g.Dispose()
        textFont.Dispose()
        temp_Pen.Dispose()
        SolidBrush.Dispose()

        Return ANA_temp_b


    End Function


    ''' <summary>
    ''' Fills temp_El_sort(1..n), where n = ANA_Elemente_Darst(0), with visible positions in
    ''' descending key order; positions of elements that are not type 22 end up as 0 at the tail.
    ''' Example with n = 3, all type 22: output 3, 2, 1. If position 2 is not type 22: output 3, 1,
    ''' 0.
    ''' </summary>
    Public Sub SELVALIO_3D_Reihenfolge_sortieren_neu(ByRef temp_El_sort() As Integer, ByVal temp_x As Integer, ByVal temp_y As Integer)

        Dim temp_St, temp_wert As Double
        Dim temp_Min As Integer
        Dim listbox_reihenfolge As Integer        'Schlüsselwort Dim bei Deklaration nicht vergessen!!
        Dim Elemente_reihenfolge(0 To 1) As Integer
        Dim temp_arr(0 To 1) As Double
        Dim Items_Reihenfolge As New SortedList           'Sorlist: values (Z) must be unique
        listbox_reihenfolge = 0

        '    ----------------- List sort--------

        Dim temp_Anz_El As Long = ANA_Elemente_Darst(0)

        ReDim Elemente_reihenfolge(0 To temp_Anz_El)
        ReDim temp_arr(0 To temp_Anz_El)

        ' Parallel.For excludes its upper bound, so positions 1 to n are covered. Each iteration
        ' writes only its own index, so no locking is needed. Positions that are not type 22 keep
        ' key 0 and order 0.
        Parallel.For(1, (temp_Anz_El + 1),
            Sub(i)
                If ElPar(ANA_Elemente_Darst(i), 1) = 22 Then
                    ' The key grows with the position by 0.000001 per step, so keys stay distinct
                    ' and a higher position sorts first; position 3 gets 100.000003.
                    temp_arr(i) = 100 + i * 0.000001
                    Elemente_reihenfolge(i) = i
                End If
            End Sub)



        ' Selection sort, largest first, moving the order entries along with the keys. Because the
        ' comparison is >=, ties go to the later index: with keys 100.000001, 0, 100.000003 the
        ' first pass picks index 3, and the second pass moves 100.000001 ahead of the 0.
        For i = 1 To temp_Anz_El
            temp_Min = i
            For temp_i_Wert = i + 1 To temp_Anz_El
                If temp_arr(temp_i_Wert) >= temp_arr(temp_Min) Then temp_Min = temp_i_Wert
            Next
            If temp_Min <> i Then
                temp_St = temp_arr(i)
                temp_arr(i) = temp_arr(temp_Min)
                temp_arr(temp_Min) = temp_St
                temp_St = Elemente_reihenfolge(i)
                Elemente_reihenfolge(i) = Elemente_reihenfolge(temp_Min)
                Elemente_reihenfolge(temp_Min) = temp_St
            End If
        Next

        ' temp_El_sort must have at least n+1 slots; index 0 is left untouched.
        For temp_i_Wert = 1 To temp_Anz_El
            temp_El_sort(temp_i_Wert) = Elemente_reihenfolge(temp_i_Wert)
        Next

    End Sub

    ''' <summary>
    ''' For one visible position, computes the element's mean projected depth into avgZ_El and its
    ''' element number into order. Both are written only for type-22 elements; other positions keep
    ''' their previous values.
    ''' </summary>
    Public Sub SELVALIO_3D_ZWert(ByVal temp_El_Nr_sichtbar As Integer, ByRef order() As Integer, ByRef avgZ_El() As Double, ByVal temp_x As Integer, ByVal temp_y As Integer)

        Dim temp_Z_Mitel(0 To 6) As Double
        Dim temp_Sum_Z_Mitel As Double
        Dim temp_Mit_XYZ(0 To 8, 0 To 3) As Double
        Dim temp_points(0 To 8) As GFX_Point3D
        Dim temp_points_origin(0 To 8) As GFX_Point3D
        Dim temp_Mit(0 To 4) As Integer
        Dim temp_ecken(0 To 6, 0 To 4) As Integer
        Dim i, j, temp_El_Nr, temp_Schicht As Integer

        temp_El_Nr = ANA_Elemente_Darst(temp_El_Nr_sichtbar)

        If ElPar(temp_El_Nr, 1) = 22 Then

            If ANA_AOptionen(5) = 0 Then        'normale Grafik
                For i = 1 To 8
                    ' ElPar columns 4 to 11 hold the eight corner node numbers, and KnKLS(1, node,
                    ' 1..3) supplies their x, y and z.
                    temp_Mit_XYZ(i, 1) = KnKLS(1, ElPar(temp_El_Nr, 3 + i), 1)
                    temp_Mit_XYZ(i, 2) = KnKLS(1, ElPar(temp_El_Nr, 3 + i), 2)
                    temp_Mit_XYZ(i, 3) = KnKLS(1, ElPar(temp_El_Nr, 3 + i), 3)
                Next
            End If

            If ANA_AOptionen(5) <> 0 Then        'ÜBERHÖHUNG besondere Grafik
                For i = 1 To 8
                    ' The absolute node number indexes ANA_V_XYZ. The displacement is multiplied
                    ' by the exaggeration factor; for example, factor 10 and a displacement of
                    ' 0.002 move a coordinate by 0.02.
                    temp_Schicht = Math.Abs(ElPar(temp_El_Nr, 3 + i))
                    temp_Mit_XYZ(i, 1) = KnKLS(1, ElPar(temp_El_Nr, 3 + i), 1) + ANA_V_XYZ(temp_Schicht, 1) * ANA_AOptionen(5)
                    temp_Mit_XYZ(i, 2) = KnKLS(1, ElPar(temp_El_Nr, 3 + i), 2) + ANA_V_XYZ(temp_Schicht, 2) * ANA_AOptionen(5)
                    temp_Mit_XYZ(i, 3) = KnKLS(1, ElPar(temp_El_Nr, 3 + i), 3) + ANA_V_XYZ(temp_Schicht, 3) * ANA_AOptionen(5)
                Next
            End If

            temp_points_origin = {New GFX_Point3D(temp_Mit_XYZ(1, 1), temp_Mit_XYZ(1, 2), temp_Mit_XYZ(1, 3)), New GFX_Point3D(temp_Mit_XYZ(2, 1), temp_Mit_XYZ(2, 2), temp_Mit_XYZ(2, 3)), New GFX_Point3D(temp_Mit_XYZ(3, 1), temp_Mit_XYZ(3, 2), temp_Mit_XYZ(3, 3)), New GFX_Point3D(temp_Mit_XYZ(4, 1), temp_Mit_XYZ(4, 2), temp_Mit_XYZ(4, 3)), New GFX_Point3D(temp_Mit_XYZ(5, 1), temp_Mit_XYZ(5, 2), temp_Mit_XYZ(5, 3)), New GFX_Point3D(temp_Mit_XYZ(6, 1), temp_Mit_XYZ(6, 2), temp_Mit_XYZ(6, 3)), New GFX_Point3D(temp_Mit_XYZ(7, 1), temp_Mit_XYZ(7, 2), temp_Mit_XYZ(7, 3)), New GFX_Point3D(temp_Mit_XYZ(8, 1), temp_Mit_XYZ(8, 2), temp_Mit_XYZ(8, 3))}

            ' Six faces, each given by four indices into the eight corner points.
            temp_ecken = {{0, 1, 2, 3}, {0, 4, 5, 1}, {3, 2, 6, 7}, {0, 4, 7, 3}, {1, 5, 6, 2}, {4, 5, 6, 7}}

            For i = 0 To 7
                temp_points(i) = temp_points_origin(i).GFX_RotateX(ANA_AWinkel(1)).GFX_RotateY(ANA_AWinkel(2)).GFX_RotateZ(ANA_AWinkel(3))
                ' Uses the scene scale ANA_AOptionen(1) and (2), so depths match the drawn view.
                temp_points(i) = temp_points(i).GFX_Koord_Transform(temp_x, temp_y, ANA_AOptionen(1), ANA_AOptionen(2))
            Next

            temp_Sum_Z_Mitel = 0
            For i = 0 To 5
                ' Each corner belongs to exactly three of the six faces, so the mean of the six
                ' face means equals the mean z of the eight corners. For example, four corners at
                ' z = 0 and four at z = 8 give 4.
                temp_Z_Mitel(i) = ((temp_points(temp_ecken(i, 0)).Z + temp_points(temp_ecken(i, 1)).Z + temp_points(temp_ecken(i, 2)).Z + temp_points(temp_ecken(i, 3)).Z) / 4)
                temp_Sum_Z_Mitel = temp_Sum_Z_Mitel + temp_Z_Mitel(i)
            Next
            avgZ_El(temp_El_Nr_sichtbar) = temp_Sum_Z_Mitel / 6

            order(temp_El_Nr_sichtbar) = temp_El_Nr

        End If

    End Sub
    ''' <summary>
    ''' Computes the screen bounding box of all type-22 elements under the current view. With
    ''' temp_Dar_Opt &gt; 0 it stores offsets that centre the box; with temp_Dar_Opt &gt; 1 it also
    ''' rescales so the larger extent fills 80% of the canvas.
    ''' </summary>
    Public Sub SELVALIO_3D_Bildmitte(ByVal temp_x As Integer, ByVal temp_y As Integer, ByVal temp_Dar_Opt As Integer)

        Dim temp_El_Nr_max, temp_El As Integer
        Dim temp_points_origin(0 To 8) As GFX_Point3D
        Dim temp_Mit_XYZ(0 To 8, 0 To 3) As Double
        Dim temp_points(0 To 8) As GFX_Point3D
        Dim temp_ecken(0 To 6, 0 To 4) As Integer
        Dim temp_Mit(0 To 1) As Integer
        Dim i, j, temp_index, max_x, temp_Schicht, min_x, max_y, min_y As Integer
        Dim temp_dif_x, temp_dif_y As Integer

        ' Sentinel start values; the first projected corner replaces them.
        min_x = 1000000                 'Schlüsselwort Dim bei Deklaration nicht vergessen!!
        min_y = 1000000
        max_x = -1000000
        max_y = -1000000

        ' Element count depends on the method: Pa(1) for method 2, ElPar(0,0) for method 1. Any
        ' other method leaves the count at 0 and the loop does not run.
        If ANA_Ber_Methode = 2 Then
            temp_El_Nr_max = Pa(1)
        End If
        If ANA_Ber_Methode = 1 Then
            temp_El_Nr_max = ElPar(0, 0)
        End If


        ' Scans every element up to the count, not only the visible list ANA_Elemente_Darst.
        For temp_El = 1 To temp_El_Nr_max
            If ElPar(temp_El, 1) = 22 Then

                If ANA_AOptionen(5) = 0 Then        'normale Grafik
                    For i = 1 To 8
                        temp_Mit_XYZ(i, 1) = KnKLS(1, ElPar(temp_El, 3 + i), 1)
                        temp_Mit_XYZ(i, 2) = KnKLS(1, ElPar(temp_El, 3 + i), 2)
                        temp_Mit_XYZ(i, 3) = KnKLS(1, ElPar(temp_El, 3 + i), 3)
                    Next
                End If

                If ANA_AOptionen(5) <> 0 Then        'ÜBERHÖHUNG besondere Grafik
                    For i = 1 To 8
                        temp_Schicht = Math.Abs(ElPar(temp_El, 3 + i))
                        temp_Mit_XYZ(i, 1) = KnKLS(1, ElPar(temp_El, 3 + i), 1) + ANA_V_XYZ(temp_Schicht, 1) * ANA_AOptionen(5)
                        temp_Mit_XYZ(i, 2) = KnKLS(1, ElPar(temp_El, 3 + i), 2) + ANA_V_XYZ(temp_Schicht, 2) * ANA_AOptionen(5)
                        temp_Mit_XYZ(i, 3) = KnKLS(1, ElPar(temp_El, 3 + i), 3) + ANA_V_XYZ(temp_Schicht, 3) * ANA_AOptionen(5)
                    Next
                End If

                temp_points_origin = {New GFX_Point3D(temp_Mit_XYZ(1, 1), temp_Mit_XYZ(1, 2), temp_Mit_XYZ(1, 3)), New GFX_Point3D(temp_Mit_XYZ(2, 1), temp_Mit_XYZ(2, 2), temp_Mit_XYZ(2, 3)), New GFX_Point3D(temp_Mit_XYZ(3, 1), temp_Mit_XYZ(3, 2), temp_Mit_XYZ(3, 3)), New GFX_Point3D(temp_Mit_XYZ(4, 1), temp_Mit_XYZ(4, 2), temp_Mit_XYZ(4, 3)), New GFX_Point3D(temp_Mit_XYZ(5, 1), temp_Mit_XYZ(5, 2), temp_Mit_XYZ(5, 3)), New GFX_Point3D(temp_Mit_XYZ(6, 1), temp_Mit_XYZ(6, 2), temp_Mit_XYZ(6, 3)), New GFX_Point3D(temp_Mit_XYZ(7, 1), temp_Mit_XYZ(7, 2), temp_Mit_XYZ(7, 3)), New GFX_Point3D(temp_Mit_XYZ(8, 1), temp_Mit_XYZ(8, 2), temp_Mit_XYZ(8, 3))}

                ' Only the corner positions are read here, so the face winding does not affect the
                ' bounding box.
                temp_ecken = {{0, 1, 2, 3}, {0, 1, 5, 4}, {3, 2, 6, 7}, {0, 3, 7, 4}, {1, 2, 6, 5}, {4, 5, 6, 7}}

                For i = 0 To 7
                    temp_points(i) = temp_points_origin(i).GFX_RotateX(ANA_AWinkel(1)).GFX_RotateY(ANA_AWinkel(2)).GFX_RotateZ(ANA_AWinkel(3))
                    temp_points(i) = temp_points(i).GFX_Koord_Transform(temp_x, temp_y, ANA_AOptionen(1), ANA_AOptionen(2))
                Next

                ' A corner appears in three faces and is checked three times; repeats cannot
                ' change a minimum or maximum.
                For i = 0 To 5
                    Dim point() As Point = {New Point(temp_points(temp_ecken(i, 0)).X, temp_points(temp_ecken(i, 0)).Y), New Point(temp_points(temp_ecken(i, 1)).X, temp_points(temp_ecken(i, 1)).Y), New Point(temp_points(temp_ecken(i, 2)).X, temp_points(temp_ecken(i, 2)).Y), New Point(temp_points(temp_ecken(i, 3)).X, temp_points(temp_ecken(i, 3)).Y)}
                    For j = 0 To 3
                        If point(j).X > max_x Then max_x = point(j).X
                        If point(j).X < min_x Then min_x = point(j).X
                        If point(j).Y > max_y Then max_y = point(j).Y
                        If point(j).Y < min_y Then min_y = point(j).Y
                    Next
                Next

            End If
        Next

        ' Moves the box centre to the canvas centre. For example, min_x = 100, max_x = 300 and
        ' temp_x = 600 give -(200 - 300) = 100.
        If temp_Dar_Opt > 0 Then ANA_AOptionen(3) = -((max_x + min_x) / 2 - temp_x / 2)
        If temp_Dar_Opt > 0 Then ANA_AOptionen(4) = -((max_y + min_y) / 2 - temp_y / 2)

        If temp_Dar_Opt > 1 Then

            ' Example: a box 1200 wide on a 600-wide canvas gives skal_x = 2. If that is the
            ' larger ratio, scale 500 becomes 0.8 * 500 / 2 = 200, and both offsets are scaled by
            ' the same factor.
            temp_dif_x = max_x - min_x
            temp_dif_y = max_y - min_y
            temp_index = 1
            Dim skal_x As Double = 1
            Dim skal_y As Double = 1


            skal_x = temp_dif_x / temp_x
            skal_y = temp_dif_y / temp_y

            ' Exactly one branch runs; equal ratios take the x branch.
            If skal_x >= skal_y Then
                ANA_AOptionen(1) = 0.8 * (ANA_AOptionen(1) / skal_x)
                ANA_AOptionen(3) = 0.8 * (ANA_AOptionen(3) / skal_x)
                ANA_AOptionen(4) = 0.8 * (ANA_AOptionen(4) / skal_x)
            End If
            If skal_y > skal_x Then
                ANA_AOptionen(1) = 0.8 * (ANA_AOptionen(1) / skal_y)
                ANA_AOptionen(3) = 0.8 * (ANA_AOptionen(3) / skal_y)
                ANA_AOptionen(4) = 0.8 * (ANA_AOptionen(4) / skal_y)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Entry point of the view: it resets the view settings, loads or re-reads results, draws
    ''' everything into a new bitmap and hands it to the picture box.
    ''' </summary>
    Public Sub SELVALIO_3D_Darstellung_start(ByRef F_ANA_3D_ErgVisual As F_ANA_3D_ErgVisual_)

        '       0 Element aussortieren
        '       1 Elemente sortieren 
        '       2 Element in Reihenfolge darstellen

        Dim temp_knKO As Integer
        Dim temp_kp_x, temp_kp_y, temp_kp_z, temp_kl_x, temp_kl_y, temp_kl_z As Double
        Dim temp_kp(0 To 3), temp_kl(0 To 3) As Double
        Dim temp_x, temp_y As Integer
        Dim temp_b As Bitmap
        Dim g As Graphics
        Dim temp_b_REF As Bitmap
        Dim g_red As Graphics
        Dim temp_txt As String
        Dim temp_KompoNr As Integer
        Dim Lafall As Integer
        Dim Resultat_AD_ErgebnisZiff As Integer
        Dim thread_ARU As Thread


        'starte Animation
        Prog_Abort = 0
        ' Prog_Abort is cleared before the thread starts, so its polling loop runs until this
        ' routine sets it to 1.
        thread_ARU = New Thread(AddressOf SELVALIO_3D_Status)
        thread_ARU.IsBackground = True
        thread_ARU.Start()

        '-------------------------- 3D_Definition-------------------------------

        Select Case ANA_AOptionen(6)

            ' Preset angles per view mode; any other value of ANA_AOptionen(6) keeps the current
            ' angles and label.
            Case 1      ' 3D 
                F_ANA_3D_ErgVisual.ANA2_txt_DEbene.Text = "3D-Darstellung"

                ANA_AWinkel(1) = 110
                ANA_AWinkel(2) = 340
                ANA_AWinkel(3) = 355
            Case 2      'Ansicht x-z-Ebene
                F_ANA_3D_ErgVisual.ANA2_txt_DEbene.Text = "2D x-z-Achse"

                ANA_AWinkel(1) = 90
                ANA_AWinkel(2) = 0
                ANA_AWinkel(3) = 0
            Case 3      'Ansicht y-z-Ebene
                F_ANA_3D_ErgVisual.ANA2_txt_DEbene.Text = "2D y-z-Achse"

                ANA_AWinkel(1) = 90
                ANA_AWinkel(2) = 90
                ANA_AWinkel(3) = 0
            Case 4      ' Ansicht x-y-Ebene
                F_ANA_3D_ErgVisual.ANA2_txt_DEbene.Text = "2D x-y-Achse"

                ANA_AWinkel(1) = 180
                ANA_AWinkel(2) = 0
                ANA_AWinkel(3) = 0
        End Select

        ' Scale, offsets and exaggeration are reset on every call, so earlier zoom or centring is
        ' discarded.
        ANA_AOptionen(1) = 500
        ANA_AOptionen(2) = 10
        ANA_AOptionen(3) = 0
        ANA_AOptionen(4) = 0
        ANA_AOptionen(5) = 0


        ANA_Skala_Optionen(1) = 2          'Ziffer (1=0 / 2=1 / usw..)
        ANA_Skala_Optionen(2) = 2          'Ziffer (1=0 / 2=1 / usw..)
        ANA_Skala_Optionen(3) = 2          'Ziffer (1=0 / 2=1 / usw..)
        ANA_Skala_Optionen(4) = 0          'Ziffer (1=0 / 2=1 / usw..)


        ' The canvas size comes from the picture box and is passed on to the mesh renderer.
        temp_x = F_ANA_3D_ErgVisual.PicBox.Width
        temp_y = F_ANA_3D_ErgVisual.PicBox.Height
        temp_b = New Bitmap(temp_x, temp_y)
        g = Graphics.FromImage(temp_b)
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality


        ' Before the first load, every layer from 0 to ANA_Aufbau(0,0)-1 is marked as selected.
        If ANA_Daten_laden = 0 Then
            ReDim ANA_Auswahl_Schicht(0 To ANA_Aufbau(0, 0) - 1)
            For i = 1 To ANA_Aufbau(0, 0) - 1
                ANA_Auswahl_Schicht(i) = 1
            Next
            ANA_Auswahl_Schicht(0) = 1
        End If

        If ANA_Ber_Methode = 2 Then       'FEM3D
            If ANA_Daten_laden = 0 Then
                ' -101 is passed as the component number on first load, and ANA_Kompo(0) stores
                ' whatever temp_KompoNr holds after the call.
                temp_KompoNr = -101
                temp_KnKo = 0
                SELVALIO_FEM3D.ANA_FEM3D_oeffnen(temp_KnKo, temp_KompoNr, temp_kp, temp_kl)
                ANA_Kompo(0) = temp_KompoNr
                ' The flag routes later calls to the re-read branch using the stored component.
                ANA_Daten_laden = 1
            Else
                temp_KompoNr = ANA_Kompo(0)
                VELTEVIA_BE_Einlesen(temp_KnKo, temp_KompoNr, temp_kp, temp_kl, 1)
                SELVALIO_3D_Kompo_Auswahl(temp_KnKo, temp_KompoNr, temp_kp, temp_kl)
            End If
        End If

        If ANA_Ber_Methode = 1 Then     'Meshless
            If ANA_Daten_laden = 0 Then
                temp_KompoNr = -101
                AD_MLT.AD_MLT_ANA.SELVALIO_MLT_Ergebnisse_einlesen(0, temp_KompoNr, temp_kp, temp_kl, Resultat_AD_ErgebnisZiff)
                ' A nonzero result code jumps to Ende. The picture box then keeps its old image
                ' and the text fields are not updated, but g is still released and the progress
                ' thread still stopped.
                If Resultat_AD_ErgebnisZiff <> 0 Then GoTo Ende
                temp_KnKo = 0
                SELVALIO_3D_Kompo_Auswahl(temp_KnKo, temp_KompoNr, temp_kp, temp_kl)
            Else
                temp_KompoNr = ANA_Kompo(0)
                AD_MLT.AD_MLT_ANA.SELVALIO_MLT_Ergebnisse_einlesen(1, temp_KompoNr, temp_kp, temp_kl, Resultat_AD_ErgebnisZiff)
                If Resultat_AD_ErgebnisZiff <> 0 Then GoTo Ende
                SELVALIO_3D_Kompo_Auswahl(temp_KnKo, temp_KompoNr, temp_kp, temp_kl)
            End If
        End If

        ' The mesh is rendered into its own canvas-sized bitmap and copied in at (1,1).
        temp_b_REF = SELVALIO_Gen_FEM3D_Darstellung_FENetz(temp_x, temp_y, temp_kp, temp_kl, temp_KompoNr, 2, 1)

        g.DrawImage(temp_b_REF, 1, 1)
        ' The return value is not used; the cross is drawn from the shared ANA_temp_b, 100 pixels
        ' above the bottom edge.
        SELVALIO_Koord_Kreuz_darstellen()
        g.DrawImage(ANA_temp_b, 200, temp_y - 100)

        SELVALIO_Legende_darstellen()

        ' ANA_temp_b is drawn a second time at x = 350, showing whatever
        ' SELVALIO_Legende_darstellen left in the shared bitmap.
        g.DrawImage(ANA_temp_b, 350, temp_y - 100)

        '   Bitmap bilden
        F_ANA_3D_ErgVisual.PicBox.Image = temp_b
        '   textanzeige aktualiseren
        F_ANA_3D_ErgVisual.ANA2_txt_Datei.Text = ANA_Name
        ' Numeric values are assigned to Text through implicit conversion.
        F_ANA_3D_ErgVisual.ANA2_txt_DrehX.Text = ANA_AWinkel(1)
        F_ANA_3D_ErgVisual.ANA2_txt_DrehY.Text = ANA_AWinkel(2)
        F_ANA_3D_ErgVisual.ANA2_txt_DrehZ.Text = ANA_AWinkel(3)
        F_ANA_3D_ErgVisual.ANA2_txt_Ueberh.Text = ANA_AOptionen(5)
        F_ANA_3D_ErgVisual.ANA2_txt_Kompo.Text = ANA_Kompo(3)

        '---------------------- Ende Programm-------------------------

Ende:   '-------------------------- Programm beenden-----------------------

        ' Only g is disposed; temp_b now belongs to the picture box as its Image.
        g.Dispose()

        Try
            ' Setting the flag lets SELVALIO_3D_Status leave its loop and close its form.
            Prog_Abort = 1
            ' The wait matches the 50 ms polling period of SELVALIO_3D_Status, so the progress
            ' thread can usually close its form and end before Abort is reached.
            Threading.Thread.Sleep(50)
            ' The empty Catch discards any exception from Abort, so shutting down the progress
            ' thread never reaches the caller.
            If thread_ARU.IsAlive Then thread_ARU.Abort()
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Runs on the background thread, showing a marquee progress form until Prog_Abort becomes
    ''' nonzero.
    ''' </summary>
    Public Sub SELVALIO_3D_Status()

        Dim Auswahl As New F_AD_ProgressBar_

        Auswahl.Label_ProgBar.Text = "Bildverarbeitung läuft!"
        Auswahl.ProgBar.Style = ProgressBarStyle.Marquee
        Auswahl.Show()
        Auswahl.Refresh()


        ' This thread runs no message loop, so the explicit Refresh calls are what repaint the
        ' progress bar every 50 ms.
        While Prog_Abort = 0
            System.Threading.Thread.Sleep(50)
            Auswahl.ProgBar.Refresh()
        End While

        ' The form is closed on the same thread that created and showed it.
        Auswahl.Close()


    End Sub

End Module
