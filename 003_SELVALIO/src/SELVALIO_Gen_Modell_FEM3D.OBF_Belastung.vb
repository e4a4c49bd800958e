' Draws the plate model with its placed and generated loads into a PictureBox, and edits the
' shared load and element arrays from mouse input, mesh refinement and load generation. All
' routines work on module-level arrays: ANA_Raster_Mod_Koord holds the four corners of each
' element, with row 0 carrying the element count and the raster size; ANA_Mod_Bel holds placed
' load positions; ANA_Raster_Mod_Bel holds point loads tied to element indices; ANA_Raster_Bel
' holds load size, step and per-handle values. SELVALIO_Gen_Modell_OBF picks, moves or adds a
' placed load for modes 3 to 5 and then repaints. SELVALIO_Gen_Modell_OBF_vernetzen_Bel refines
' the mesh under the first placed load, and SELVALIO_Gen_Modell_Belastung turns placed loads into
' point loads and then empties the placed list. Point loads refer to elements by index, so the
' remesh routine must renumber them whenever it rebuilds the element list.
Option Strict Off
Option Explicit On
Imports System.Drawing
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Reflection.Emit
Imports AD_0
Partial Module SELVALIO_Gen_Modell_FEM3D

    '##############################################################################################################

    'Zeichnen des aktuellen Modells

    '##############################################################################################################

    Sub SELVALIO_Gen_Modell_OBF(ByVal temp_Gen_index As Integer, _
                              ByVal temp_M_PosX As Integer, ByVal temp_M_PosY As Integer, _
                              ByRef PicBox_OBF As PictureBox)

        ' Offset of the placed load from the hit element's lower-left corner; it stays 0 in modes
        ' 3 and 5, so there the highlight sits exactly on the corner.
        Dim X_M_Bel, Y_M_Bel As Double

        Dim x, y, maxpix, x_rand, y_rand As Integer

        Dim Dx, Dy As Double

        Dim polypoints() As Point

        Dim i, j, kk, i_Ecke_1 As Integer

        ' Scratch copy used by mode 5 to carry the existing ANA_Mod_Bel rows across a ReDim, which
        ' would otherwise zero them.
        Dim M_Modell_Bel(1, 2) As Double

        ' Model extent in model units; it sets both the pixel scale and the outer frame drawn
        ' further down.
        Dx = ANA_Modell_Para(1)
        Dy = ANA_Modell_Para(2)

        x = PicBox_OBF.Width
        y = PicBox_OBF.Height
        ANA2_Gen_temp_PicBox.Width = x
        ANA2_Gen_temp_PicBox.Height = y

        Dim dDx, dDy As Double

        Dim BitMap1 As Bitmap
        BitMap1 = New Bitmap(x, y)

        Dim Grafik As Graphics
        Grafik = Graphics.FromImage(BitMap1)

        Dim Rahmen_Pen As New Pen(Color.Black)
        Dim Pen_Grau As New Pen(Color.Gray)
        Dim Pfeil_Pen As New Pen(Color.Black, 2)

        Dim BrushNeu As New SolidBrush(Color.LightGreen)
        Dim BrushBel As New SolidBrush(Color.Green)
        Dim BrushPUF As New SolidBrush(Color.LightPink)

        Dim beschriftungs_Font As New Font("Arial", 12)
        Dim beschriftungs_Brush As New SolidBrush(Color.Black)

        ' maxpix is pixels per model unit, 80% of the tighter axis ratio so a margin remains; the
        ' comparison uses CInt-rounded ratios, so nearly equal ratios may pick either axis.
        If (CInt(x / Dx) < CInt(y / Dy)) Then
            maxpix = 0.8 * (x / Dx)
        Else
            maxpix = 0.8 * (y / Dy)
        End If

        ' Margins centre the model. Example: 500x400 box, Dx=10, Dy=5 gives ratios 50 and 80,
        ' maxpix=40, x_rand=(500-400)/2=50, y_rand=(400-200)/2=100.
        x_rand = (x - maxpix * Dx) / 2
        y_rand = (y - maxpix * Dy) / 2


        Dim gefundene_Ecke As Integer
        Dim x_links, x_rechts, y_unten, y_oben As Integer

        ' Only modes 3, 4 and 5 react to the mouse; any other index just repaints the current
        ' state.
        If ((temp_Gen_index = 3) Or (temp_Gen_index = 4) Or (temp_Gen_index = 5)) Then

            ' Hit test per element: x runs from corner 1 to corner 4, y from corner 1 to corner 2;
            ' screen y is flipped, so y_oben is the smaller pixel value. The first element hit
            ' wins because of the Exit For below.
            For i = 1 To ANA_Raster_Mod_Koord(0, 0, 1)

                x_links = CInt(ANA_Raster_Mod_Koord(i, 1, 1) * maxpix) + x_rand
                x_rechts = CInt(ANA_Raster_Mod_Koord(i, 4, 1) * maxpix) + x_rand
                y_unten = y - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * maxpix) - y_rand
                y_oben = y - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * maxpix) - y_rand

                If ((temp_M_PosX >= x_links And temp_M_PosX <= x_rechts) AndAlso (temp_M_PosY >= y_oben And temp_M_PosY <= y_unten)) Then
                    gefundene_Ecke = i

                    ' Mode 3 discards all placed loads and keeps a single one at the hit element's
                    ' lower-left corner.
                    If (temp_Gen_index = 3) Then

                        X_M_Bel = 0
                        Y_M_Bel = 0

                        kk = 1
                        ReDim ANA_Mod_Bel(kk, 2)
                        ANA_Mod_Bel(0, 0) = kk
                        ANA_Mod_Bel(kk, 0) = 1
                        ANA_Mod_Bel(kk, 1) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1) + X_M_Bel
                        ANA_Mod_Bel(kk, 2) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2) + Y_M_Bel

                    End If

                    ' Mode 4 nudges the single placed load; each of the four ANA_Mod_Move_index
                    ' values is multiplied by the step ANA_Raster_Bel(0,4), with 1 and 3 acting on
                    ' x and 2 and 4 on y. The start value is row 1 of the previous placement,
                    ' while clamping uses the element now under the mouse.
                    If (temp_Gen_index = 4) Then

                        'Position mit Maus ver?ndern:
                        Dim M_X_Bel_Pos_alt As Double = ANA_Mod_Bel(1, 1)
                        Dim M_Y_Bel_Pos_alt As Double = ANA_Mod_Bel(1, 2)

                        Dim M_Bel_Griff_Schritt As Double = ANA_Raster_Bel(0, 4)

                        M_X_Bel_Pos_alt += M_Bel_Griff_Schritt * ANA_Mod_Move_index(1)
                        M_Y_Bel_Pos_alt += M_Bel_Griff_Schritt * ANA_Mod_Move_index(2)
                        M_X_Bel_Pos_alt -= M_Bel_Griff_Schritt * ANA_Mod_Move_index(3)
                        M_Y_Bel_Pos_alt -= M_Bel_Griff_Schritt * ANA_Mod_Move_index(4)

                        'Pr?fung auf ?berschreitung der ?u?erste Kante
                        If (M_X_Bel_Pos_alt < ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1)) Then

                            M_X_Bel_Pos_alt = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1)
                        End If

                        If (M_Y_Bel_Pos_alt < ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2)) Then

                            M_Y_Bel_Pos_alt = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2)

                        End If

                        ' Past the right edge (or top edge below) one step is undone and the lower
                        ' bound is checked again. Example: element x from 2 to 4, step 0.5, load
                        ' at 4 moved right to 4.5 goes back to 4.0.
                        If (M_X_Bel_Pos_alt > ANA_Raster_Mod_Koord(gefundene_Ecke, 4, 1)) Then

                            'Ecke gefunden

                            M_X_Bel_Pos_alt -= M_Bel_Griff_Schritt
                            If (M_X_Bel_Pos_alt < ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1)) Then


                                M_X_Bel_Pos_alt = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1)
                            End If

                        End If

                        If (M_Y_Bel_Pos_alt > ANA_Raster_Mod_Koord(gefundene_Ecke, 2, 2)) Then

                            'Ecke gefunden

                            M_Y_Bel_Pos_alt -= M_Bel_Griff_Schritt
                            If (M_Y_Bel_Pos_alt < ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2)) Then


                                M_Y_Bel_Pos_alt = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2)
                            End If

                        End If


                        ' The offset is stored relative to the corner so the highlight below can
                        ' be drawn at corner plus offset; row 1 ends up holding the clamped
                        ' position.
                        X_M_Bel = M_X_Bel_Pos_alt - ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1)
                        Y_M_Bel = M_Y_Bel_Pos_alt - ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2)

                        kk = 1
                        ReDim ANA_Mod_Bel(kk, 2)
                        ANA_Mod_Bel(0, 0) = kk
                        ANA_Mod_Bel(kk, 0) = 1
                        ANA_Mod_Bel(kk, 1) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1) + X_M_Bel
                        ANA_Mod_Bel(kk, 2) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2) + Y_M_Bel

                    End If

                    ' Mode 5 appends the hit element's corner as another placed load; a load
                    ' already sitting exactly there (Double equality) jumps to weiter1, which also
                    ' skips the highlight.
                    If (temp_Gen_index = 5) Then

                        kk = ANA_Mod_Bel(0, 0)
                        If (kk > 0) Then
                            For j = 1 To kk
                                If (ANA_Mod_Bel(j, 1) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1) And ANA_Mod_Bel(j, 2) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2)) Then
                                    GoTo weiter1
                                End If
                            Next
                            ' ReDim without Preserve clears the array, so existing rows are copied
                            ' out first; with kk=0 there is nothing to copy and the new load
                            ' becomes row 1.
                            ReDim M_Modell_Bel(kk, 2)
                            For j = 1 To kk
                                M_Modell_Bel(j, 0) = ANA_Mod_Bel(j, 0)
                                M_Modell_Bel(j, 1) = ANA_Mod_Bel(j, 1)
                                M_Modell_Bel(j, 2) = ANA_Mod_Bel(j, 2)
                            Next

                        End If

                        kk = kk + 1
                        ReDim ANA_Mod_Bel(kk, 2)

                        If (kk > 1) Then
                            For j = 1 To kk - 1
                                ANA_Mod_Bel(j, 0) = M_Modell_Bel(j, 0)
                                ANA_Mod_Bel(j, 1) = M_Modell_Bel(j, 1)
                                ANA_Mod_Bel(j, 2) = M_Modell_Bel(j, 2)
                            Next
                        End If

                        ' Row 0 column 0 is the load count that both the drawing loop and the
                        ' other routines read.
                        ANA_Mod_Bel(0, 0) = kk
                        ANA_Mod_Bel(kk, 0) = 1

                        ANA_Mod_Bel(kk, 1) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1)
                        ANA_Mod_Bel(kk, 2) = ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2)

                    End If

                    Exit For

                End If
            Next i
            ' The hovered load is highlighted as a rectangle of load size dDx by dDy; when no
            ' element was hit, gefundene_Ecke stays 0 and nothing is highlighted.
            If (gefundene_Ecke <> 0) Then

                dDx = ANA_Raster_Bel(0, 2)
                dDy = ANA_Raster_Bel(0, 3)

                ReDim polypoints(3)

                'Zeichenfl?che

                polypoints(0) = New Point(CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1) + X_M_Bel) * maxpix) + x_rand, y - CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2) + Y_M_Bel) * maxpix) - y_rand)
                polypoints(1) = New Point(CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1) + X_M_Bel) * maxpix) + x_rand, y - CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2) + Y_M_Bel + dDy) * maxpix) - y_rand)
                polypoints(2) = New Point(CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1) + X_M_Bel + dDx) * maxpix) + x_rand, y - CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2) + Y_M_Bel + dDy) * maxpix) - y_rand)
                polypoints(3) = New Point(CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 1) + X_M_Bel + dDx) * maxpix) + x_rand, y - CInt((ANA_Raster_Mod_Koord(gefundene_Ecke, 1, 2) + Y_M_Bel) * maxpix) - y_rand)

                Grafik.FillPolygon(BrushNeu, polypoints)


            End If
        End If

' Painting order matters because later fills cover earlier ones: placed loads in green, then
' elements carrying point loads in pink, then grey outlines and the black frame over everything.
weiter1:
        'Bohrungen M_VAR
        dDx = ANA_Raster_Bel(0, 2)
        dDy = ANA_Raster_Bel(0, 3)
        Dim num_Bel1 As Integer = ANA_Mod_Bel(0, 0)
        ' Each placed load is drawn from its stored lower-left position with width dDx and height
        ' dDy; a count of 0 draws none.
        For i = 1 To num_Bel1

            ReDim polypoints(3)

            polypoints(0) = New Point(CInt(ANA_Mod_Bel(i, 1) * maxpix) + x_rand, y - CInt(ANA_Mod_Bel(i, 2) * maxpix) - y_rand)
            polypoints(1) = New Point(CInt(ANA_Mod_Bel(i, 1) * maxpix) + x_rand, y - CInt((ANA_Mod_Bel(i, 2) + dDy) * maxpix) - y_rand)
            polypoints(2) = New Point(CInt((ANA_Mod_Bel(i, 1) + dDx) * maxpix) + x_rand, y - CInt((ANA_Mod_Bel(i, 2) + dDy) * maxpix) - y_rand)
            polypoints(3) = New Point(CInt((ANA_Mod_Bel(i, 1) + dDx) * maxpix) + x_rand, y - CInt(ANA_Mod_Bel(i, 2) * maxpix) - y_rand)

            Grafik.FillPolygon(BrushBel, polypoints)

        Next

        ' Element i is filled pink once for every point-load row whose column 0 equals i, so an
        ' element with several rows is simply filled again with the same colour.
        For i = 1 To ANA_Raster_Mod_Koord(0, 0, 1)
            For i5 As Double = 1 To ANA_Raster_Mod_Bel(0, 0)
                If (i = ANA_Raster_Mod_Bel(i5, 0)) Then
                    '##################################################################################################
                    ReDim polypoints(3)

                    'Zeichenfl?che

                    polypoints(0) = New Point(CInt(ANA_Raster_Mod_Koord(i, 1, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * maxpix) - y_rand)
                    polypoints(1) = New Point(CInt(ANA_Raster_Mod_Koord(i, 2, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * maxpix) - y_rand)
                    polypoints(2) = New Point(CInt(ANA_Raster_Mod_Koord(i, 3, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 3, 2) * maxpix) - y_rand)
                    polypoints(3) = New Point(CInt(ANA_Raster_Mod_Koord(i, 4, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 4, 2) * maxpix) - y_rand)

                    Grafik.FillPolygon(BrushPUF, polypoints)

                    '##################################################################################################
                End If
            Next
        Next

        For i = 1 To ANA_Raster_Mod_Koord(0, 0, 1)
            '##################################################################################################
            ReDim polypoints(3)

            'Zeichenfl?che

            polypoints(0) = New Point(CInt(ANA_Raster_Mod_Koord(i, 1, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * maxpix) - y_rand)
            polypoints(1) = New Point(CInt(ANA_Raster_Mod_Koord(i, 2, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * maxpix) - y_rand)
            polypoints(2) = New Point(CInt(ANA_Raster_Mod_Koord(i, 3, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 3, 2) * maxpix) - y_rand)
            polypoints(3) = New Point(CInt(ANA_Raster_Mod_Koord(i, 4, 1) * maxpix) + x_rand, y - CInt(ANA_Raster_Mod_Koord(i, 4, 2) * maxpix) - y_rand)

            ' Outlines go last among the element passes so fills never hide element borders.
            Grafik.DrawPolygon(Pen_Grau, polypoints)

            '##################################################################################################
        Next

        'Zeichenfl?che

        ReDim polypoints(3)

        ' Outer frame spans 0 to Dx and 0 to Dy in model units, mapped with the same scale and
        ' margins as the elements.
        polypoints(0) = New Point(0 * maxpix + x_rand, y - 0 * maxpix - y_rand)
        polypoints(1) = New Point(0 * maxpix + x_rand, y - CInt(Dy * maxpix) - y_rand)
        polypoints(2) = New Point(CInt(Dx * maxpix) + x_rand, y - CInt(Dy * maxpix) - y_rand)
        polypoints(3) = New Point(CInt(Dx * maxpix) + x_rand, y - 0 * maxpix - y_rand)

        Grafik.DrawPolygon(Rahmen_Pen, polypoints)


        Dim pXpos, pYpos As Integer

        ' The x-axis arrow starts 50 pixels below the model origin, is 100 pixels long, and its
        ' head lines reach 10 pixels back and 5 to each side.
        pXpos = 0 * maxpix + x_rand
        pYpos = y - 0 * maxpix - y_rand + 50

        Grafik.DrawLine(Pfeil_Pen, pXpos, pYpos, pXpos + 100, pYpos)
        Grafik.DrawLine(Pfeil_Pen, pXpos + 100, pYpos, pXpos + 90, pYpos - 5)
        Grafik.DrawLine(Pfeil_Pen, pXpos + 100, pYpos, pXpos + 90, pYpos + 5)
        Grafik.DrawLine(Pfeil_Pen, pXpos, pYpos - 5, pXpos, pYpos + 5)

        Grafik.DrawString("x", beschriftungs_Font, beschriftungs_Brush, pXpos - 0 + 80, pYpos + 7)

        ' The y-axis arrow starts 50 pixels left of the model origin and points upward with the
        ' same dimensions.
        pXpos = 0 * maxpix + x_rand - 50
        pYpos = y - 0 * maxpix - y_rand

        Grafik.DrawLine(Pfeil_Pen, pXpos, pYpos, pXpos, pYpos - 100)
        Grafik.DrawLine(Pfeil_Pen, pXpos, pYpos - 100, pXpos - 5, pYpos - 90)
        Grafik.DrawLine(Pfeil_Pen, pXpos, pYpos - 100, pXpos + 5, pYpos - 90)
        Grafik.DrawLine(Pfeil_Pen, pXpos - 5, pYpos, pXpos + 5, pYpos)

        Grafik.DrawString("y", beschriftungs_Font, beschriftungs_Brush, pXpos - 20, pYpos - 90)

        ' Clean up.
        Grafik.Dispose()
        Rahmen_Pen.Dispose()
        Pen_Grau.Dispose()
        Pfeil_Pen.Dispose()
        BrushNeu.Dispose()
        BrushBel.Dispose()
        BrushPUF.Dispose()
        beschriftungs_Font.Dispose()
        beschriftungs_Brush.Dispose()

        ' The old image is disposed only after the new bitmap is assigned, so the box never refers
        ' to a disposed image; from here the box holds BitMap1.
        Dim altes_Bild As Image = PicBox_OBF.Image
        PicBox_OBF.Image = BitMap1
        If (altes_Bild IsNot Nothing) Then altes_Bild.Dispose()

    End Sub

    'Neue U_Modul

    '##############################################################################################################

    'Eingeben der Belastung

    '##############################################################################################################

    Sub SELVALIO_Gen_Modell_OBF_Belastung_einfuegen_FEM3D()


        ' Opens the form modally; control returns here only after it closes.
        Dim frm As New F_ANA_Gen_OBF_Modell_FEM3D_

        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Replaces the elements under the first placed load with a grid of square cells of side
    ''' ANA_Raster_Bel(0,4), keeps every other element and re-attaches the saved point loads to the
    ''' new element numbers. Nothing beyond saving the loads happens when ANA_Modell_Para(4) is 1,
    ''' and the new grid is built only for values 2 and 3.
    ''' </summary>
    Sub SELVALIO_Gen_Modell_OBF_vernetzen_Bel()

        Dim temp_Vernetzung As Integer

        Dim ANA_Raster_Mod_Koord_alt(1, 4, 2) As Double

        Dim num_Ele As Integer

        Dim dDx, dDy, Raster_Mass, Vernetzung_Schritt As Double

        Dim num_y As Integer

        Dim Rest As Double

        Dim zusatz_x, zusatz_y, num_neu As Integer

        Dim Modell_Koord_neu(1, 4, 2) As Double

        Dim Mod_Dreieck_Koord_FixText(1, 7) As Double

        Dim Modell_Ecke_ix As Integer

        Dim x_Ecke, y_Ecke As Double

        Dim temp_Raster_Mod_Bel(1, 3) As Double

        Dim i, j, k, i_Bel As Integer

        Dim d_Bel As Double

        Dim x_bel, y_bel As Double

        'Bestehende Punktbelastung sichern

        Dim num_Mod_Bel As Integer = ANA_Raster_Mod_Bel(0, 0)
        temp_Raster_Mod_Bel(0, 1) = ANA_Raster_Mod_Bel(0, 1)

        ' Point loads are saved because their element indices must be rewritten; the ReDim below
        ' zeroes the rows, and count and column (0,1) are restored so the re-mapping loop knows
        ' how many saved rows to scan.
        If (num_Mod_Bel > 0) Then

            ReDim temp_Raster_Mod_Bel(num_Mod_Bel, 3)
            temp_Raster_Mod_Bel(0, 1) = ANA_Raster_Mod_Bel(0, 1)
            For i = 1 To num_Mod_Bel
                temp_Raster_Mod_Bel(i, 0) = ANA_Raster_Mod_Bel(i, 0)
                For k = 1 To 3
                    temp_Raster_Mod_Bel(i, k) = ANA_Raster_Mod_Bel(i, k)
                Next k
            Next i

            ReDim ANA_Raster_Mod_Bel(num_Mod_Bel, 3)
            ANA_Raster_Mod_Bel(0, 0) = num_Mod_Bel
            ANA_Raster_Mod_Bel(0, 1) = temp_Raster_Mod_Bel(0, 1)

        End If

        'Vernetzungsparameter

        temp_Vernetzung = ANA_Modell_Para(4)

        num_Ele = ANA_Raster_Mod_Koord(0, 0, 1)

        If (temp_Vernetzung <> 1) Then

            Dim dx_Bel, x_Bereich, y_Bereich As Double

            If ((temp_Vernetzung = 2) Or (temp_Vernetzung = 3)) Then

                'Alte Modell-Elemente speichern

                ReDim ANA_Raster_Mod_Koord_alt(num_Ele, 4, 2)
                ' The old elements are kept in _alt because the ReDim further down wipes
                ' ANA_Raster_Mod_Koord completely.
                ANA_Raster_Mod_Koord_alt(0, 0, 1) = ANA_Raster_Mod_Koord(0, 0, 1)
                ANA_Raster_Mod_Koord_alt(0, 0, 0) = ANA_Raster_Mod_Koord(0, 0, 0)
                For i = 1 To num_Ele
                    For k = 1 To 4
                        ANA_Raster_Mod_Koord_alt(i, k, 1) = ANA_Raster_Mod_Koord(i, k, 1)
                        ANA_Raster_Mod_Koord_alt(i, k, 2) = ANA_Raster_Mod_Koord(i, k, 2)
                    Next k
                Next i

                'Element mit der Belastung suchen

                For i = 1 To num_Ele
                    ' Containment uses half-open intervals, so a load exactly on an element's
                    ' right or top edge belongs to the neighbour; only row 1 of ANA_Mod_Bel is
                    ' tested, and with no match x_Ecke and y_Ecke stay 0.
                    If ((ANA_Mod_Bel(1, 1) >= ANA_Raster_Mod_Koord(i, 1, 1) And ANA_Mod_Bel(1, 1) < ANA_Raster_Mod_Koord(i, 4, 1)) AndAlso _
                        (ANA_Mod_Bel(1, 2) >= ANA_Raster_Mod_Koord(i, 1, 2) And ANA_Mod_Bel(1, 2) < ANA_Raster_Mod_Koord(i, 2, 2))) Then
                        Modell_Ecke_ix = i
                        x_Ecke = ANA_Raster_Mod_Koord(i, 1, 1)
                        y_Ecke = ANA_Raster_Mod_Koord(i, 1, 2)
                        Exit For
                    End If
                Next i

                x_bel = ANA_Mod_Bel(1, 1)
                y_bel = ANA_Mod_Bel(1, 2)

                dDx = ANA_Raster_Bel(0, 2)
                dDy = ANA_Raster_Bel(0, 3)
                Vernetzung_Schritt = ANA_Raster_Bel(0, 4)
                Raster_Mass = ANA_Raster_Mod_Koord(0, 0, 0)

                ' The covered range runs from the element corner to the far edge of the load;
                ' rounding to 4 decimals keeps float noise out of the Mod tests below.
                dx_Bel = ANA_Mod_Bel(1, 1) - ANA_Raster_Mod_Koord(Modell_Ecke_ix, 1, 1)
                Dim dy_Bel As Double = ANA_Mod_Bel(1, 2) - ANA_Raster_Mod_Koord(Modell_Ecke_ix, 1, 2)

                x_Bereich = Round(dx_Bel + dDx, 4)
                y_Bereich = Round(dy_Bel + dDy, 4)

                ' Assigning a Double to an Integer rounds to the nearest value, with ties to even,
                ' rather than truncating.
                Dim num_x As Integer = x_Bereich / Vernetzung_Schritt
                num_y = y_Bereich / Vernetzung_Schritt

                zusatz_x = 0
                zusatz_y = 0

                ' Extra cells extend the range to the next multiple of Raster_Mass. Example: step
                ' 0.5, Raster_Mass 2, offset 0.5, dDx 1 gives x_Bereich 1.5, num_x 3, Rest 1.5,
                ' zusatz_x 1, so 4 cells cover 2.0.
                If (x_Bereich Mod Raster_Mass <> 0) Then
                    Rest = x_Bereich Mod Raster_Mass
                    zusatz_x = (Raster_Mass - Rest) / Vernetzung_Schritt
                End If

                If (y_Bereich Mod Raster_Mass <> 0) Then
                    Rest = y_Bereich Mod Raster_Mass
                    zusatz_y = (Raster_Mass - Rest) / Vernetzung_Schritt
                End If

                'Neue Elemente erzeugen

                Dim num_Ele_neu As Integer = (num_x + zusatz_x) * (num_y + zusatz_y)

                ReDim Modell_Koord_neu(num_Ele_neu, 4, 2)
                ReDim Mod_Dreieck_Koord_FixText(num_Ele_neu, 7)

                ' Cells are built in local coordinates with origin at the element corner, y
                ' varying fastest, in the same corner order as existing elements. Example: step
                ' 0.5, i=2, j=1 gives (0.5,0), (0.5,0.5), (1,0.5), (1,0).
                num_neu = 0
                For i = 1 To num_x + zusatz_x
                    For j = 1 To num_y + zusatz_y
                        num_neu += 1
                        Modell_Koord_neu(num_neu, 1, 1) = Round((i - 1) * Vernetzung_Schritt, 4)
                        Modell_Koord_neu(num_neu, 1, 2) = Round((j - 1) * Vernetzung_Schritt, 4)
                        Modell_Koord_neu(num_neu, 2, 1) = Round((i - 1) * Vernetzung_Schritt, 4)
                        Modell_Koord_neu(num_neu, 2, 2) = Round(j * Vernetzung_Schritt, 4)
                        Modell_Koord_neu(num_neu, 3, 1) = Round(i * Vernetzung_Schritt, 4)
                        Modell_Koord_neu(num_neu, 3, 2) = Round(j * Vernetzung_Schritt, 4)
                        Modell_Koord_neu(num_neu, 4, 1) = Round(i * Vernetzung_Schritt, 4)
                        Modell_Koord_neu(num_neu, 4, 2) = Round((j - 1) * Vernetzung_Schritt, 4)
                    Next j
                Next i

            End If

            'Modell neu aufbauen

            Dim num_Bel_Mod As Integer = ANA_Mod_Bel(0, 0)
            ' Sized for old plus new elements; at most the old count is appended after the new
            ' cells, so all writes fit.
            num_Ele = ANA_Raster_Mod_Koord(0, 0, 1) + num_neu

            ReDim ANA_Raster_Mod_Koord(num_Ele, 4, 2)

            Dim zaehler As Integer = 0
            num_Ele = num_neu

            ' The outer loop runs once; new cells are shifted to the found corner and take indices
            ' 1 to num_neu.
            For i_Bel = 1 To 1
                For i = 1 To num_neu
                    zaehler += 1
                    For k = 1 To 4
                        ANA_Raster_Mod_Koord(zaehler, k, 1) = Round(Modell_Koord_neu(i, k, 1) + x_Ecke, 4)
                        ANA_Raster_Mod_Koord(zaehler, k, 2) = Round(Modell_Koord_neu(i, k, 2) + y_Ecke, 4)
                    Next k
                Next i
            Next i_Bel

            'Alte Elemente uebernehmen, die nicht ersetzt wurden

            Dim num_Ele_alt As Integer = ANA_Raster_Mod_Koord_alt(0, 0, 1)
            zaehler = num_Ele
            Dim vorhanden As Integer = 0
            num_Mod_Bel = 0

            ' An old element is dropped when its lower-left corner, rounded to 4 decimals, equals
            ' that of a new cell, and vorhanden then holds the last matching new index; otherwise
            ' it is appended and vorhanden holds its new position.
            For i = 1 To num_Ele_alt
                vorhanden = 0
                For j = 1 To num_Ele
                    If (Round(ANA_Raster_Mod_Koord_alt(i, 1, 1), 4) = Round(ANA_Raster_Mod_Koord(j, 1, 1), 4) AndAlso _
                        Round(ANA_Raster_Mod_Koord_alt(i, 1, 2), 4) = Round(ANA_Raster_Mod_Koord(j, 1, 2), 4)) Then
                        vorhanden = j
                    End If
                Next j

                If (vorhanden = 0) Then
                    zaehler += 1
                    For k = 1 To 4
                        ANA_Raster_Mod_Koord(zaehler, k, 1) = Round(ANA_Raster_Mod_Koord_alt(i, k, 1), 4)
                        ANA_Raster_Mod_Koord(zaehler, k, 2) = Round(ANA_Raster_Mod_Koord_alt(i, k, 2), 4)
                    Next k
                    vorhanden = zaehler
                End If

                    'Punktbelastung auf das Element uebertragen

                    If (ANA_Raster_Mod_Bel(0, 0) > 0) Then
                        For d_Bel = 1 To ANA_Raster_Mod_Bel(0, 0)
                            If (temp_Raster_Mod_Bel(d_Bel, 0) = i) Then
                                num_Mod_Bel += 1
                                ANA_Raster_Mod_Bel(num_Mod_Bel, 0) = vorhanden
                                For k = 1 To 3
                                    ANA_Raster_Mod_Bel(num_Mod_Bel, k) = temp_Raster_Mod_Bel(d_Bel, k)
                                Next k
                            End If
                        Next d_Bel
                    End If
            Next i

            ' Headers are written last: the new element count, the point-load count and the raster
            ' size read earlier.
            ANA_Raster_Mod_Bel(0, 0) = num_Mod_Bel
            ANA_Raster_Mod_Koord(0, 0, 1) = zaehler
            ANA_Raster_Mod_Koord(0, 0, 0) = Raster_Mass

        End If

    End Sub
    ''' <summary>
    ''' Converts placed loads into point loads: for each placed load and each handle k with
    ''' ANA_Raster_Bel(k,0) &gt; 0, load position plus handle offset is matched at 5 decimals
    ''' against every element's lower-left corner, and each match adds a row holding the element
    ''' index and three components. Components are scaled by ANA_Raster_Bel(0,7) when
    ''' ANA_Raster_Bel(0,6) is 1, and existing point-load rows stay ahead of the new ones.
    ''' </summary>
    Sub SELVALIO_Gen_Modell_Belastung()
        'Eckenbelastungengenerieren
        Dim i, j, k As Integer

        Dim x_k, y_k, z_k, x_M_k, y_M_k, z_M_k, Dx_neu, dx_Mod, Dy_neu, dy_Mod As Double

        Dim Dz_neu, Dz_Mod As Double

        Dim temp_ANA_Raster_Mod_Bel(1, 3) As Double

        Dim num_Bel, num_Bel_Griff, Bel_Modell_Typ As Integer

        Dim Mod_Pkt_Bel_index, max_Eckenpunkte As Integer

        num_Bel = ANA_Mod_Bel(0, 0)
        num_Bel_Griff = ANA_Raster_Bel(0, 1)
        Bel_Modell_Typ = ANA_Raster_Bel(0, 5)

        max_Eckenpunkte = ANA_Raster_Mod_Koord(0, 0, 1)

        ' Sized for one match per placed-load and handle pair.
        ReDim temp_ANA_Raster_Mod_Bel(num_Bel * num_Bel_Griff, 3)

        Mod_Pkt_Bel_index = 0

        Dim x_bel, y_bel As Double

        For j = 1 To num_Bel
            x_bel = ANA_Mod_Bel(j, 1)
            y_bel = ANA_Mod_Bel(j, 2)

            For k = 1 To num_Bel_Griff

                If (ANA_Raster_Bel(k, 0) > 0) Then

                    For i = 1 To max_Eckenpunkte

                        ' Example: load at (2,1) with handle offset (0.5,0) gives (2.5,1), which
                        ' matches the element whose corner 1 is (2.5,1); a point that is no
                        ' element's lower-left corner adds no row.
                        Dim Pkt_x As Double = Round(ANA_Raster_Bel_Koord(k, 1, 1) + x_bel, 5)
                        Dim Pkt_y As Double = Round(ANA_Raster_Bel_Koord(k, 1, 2) + y_bel, 5)

                        Dim Mod_Bel_Pkt_x As Double = Round(ANA_Raster_Mod_Koord(i, 1, 1), 5)
                        Dim Mod_Bel_Pkt_y As Double = Round(ANA_Raster_Mod_Koord(i, 1, 2), 5)

                        If (Pkt_x = Mod_Bel_Pkt_x And Pkt_y = Mod_Bel_Pkt_y) Then

                            Mod_Pkt_Bel_index += 1

                            ' Example: component 10 with factor 1.5 is stored as 15.
                            If (ANA_Raster_Bel(0, 6) = 1) Then

                                temp_ANA_Raster_Mod_Bel(Mod_Pkt_Bel_index, 1) = ANA_Raster_Bel(k, 1) * ANA_Raster_Bel(0, 7)
                                temp_ANA_Raster_Mod_Bel(Mod_Pkt_Bel_index, 2) = ANA_Raster_Bel(k, 2) * ANA_Raster_Bel(0, 7)
                                temp_ANA_Raster_Mod_Bel(Mod_Pkt_Bel_index, 3) = ANA_Raster_Bel(k, 3) * ANA_Raster_Bel(0, 7)

                            Else

                                temp_ANA_Raster_Mod_Bel(Mod_Pkt_Bel_index, 1) = ANA_Raster_Bel(k, 1)
                                temp_ANA_Raster_Mod_Bel(Mod_Pkt_Bel_index, 2) = ANA_Raster_Bel(k, 2)
                                temp_ANA_Raster_Mod_Bel(Mod_Pkt_Bel_index, 3) = ANA_Raster_Bel(k, 3)

                            End If

                            temp_ANA_Raster_Mod_Bel(Mod_Pkt_Bel_index, 0) = i

                        End If

                    Next i

                End If

            Next k

        Next j

        Dim num_Bel_temp As Integer = 0

        Dim temp_temp_ANA_Raster_Mod_Bel(num_Bel_temp, 3) As Double

        ' Existing rows are copied out because the ReDim below zeroes ANA_Raster_Mod_Bel.
        If (ANA_Raster_Mod_Bel(0, 0) > 0) Then

            'Wenn bestehende Punktbelastung, dann diese mitnehmen

            num_Bel_temp = ANA_Raster_Mod_Bel(0, 0)

            ReDim temp_temp_ANA_Raster_Mod_Bel(num_Bel_temp, 3)

            For i = 1 To num_Bel_temp
                temp_temp_ANA_Raster_Mod_Bel(i, 0) = ANA_Raster_Mod_Bel(i, 0)
                For j = 1 To 3

                    temp_temp_ANA_Raster_Mod_Bel(i, j) = ANA_Raster_Mod_Bel(i, j)

                Next
            Next i

        End If

        ' New size is old rows plus matches; the old rows go back first and the new ones follow
        ' from index num_Bel_temp+1.
        ReDim ANA_Raster_Mod_Bel(num_Bel_temp + Mod_Pkt_Bel_index, 3)

        If (num_Bel_temp > 0) Then

            For i = 1 To num_Bel_temp
                ANA_Raster_Mod_Bel(i, 0) = temp_temp_ANA_Raster_Mod_Bel(i, 0)
                For j = 1 To 3

                    ANA_Raster_Mod_Bel(i, j) = temp_temp_ANA_Raster_Mod_Bel(i, j)
                Next
            Next i

        End If

        For i = 1 To Mod_Pkt_Bel_index
            ANA_Raster_Mod_Bel(i + num_Bel_temp, 0) = temp_ANA_Raster_Mod_Bel(i, 0)
            For j = 1 To 3
                ANA_Raster_Mod_Bel(i + num_Bel_temp, j) = temp_ANA_Raster_Mod_Bel(i, j)
            Next
        Next i

        ANA_Raster_Mod_Bel(0, 0) = Mod_Pkt_Bel_index + num_Bel_temp

        ' Header column 1 takes ANA_Raster_Bel(0,5); afterwards the placed-load count is set to 0,
        ' so the drawing routine shows no placed loads although their rows remain.
        ANA_Raster_Mod_Bel(0, 1) = ANA_Raster_Bel(0, 5)

        'Loeschen der Belastungszeichnungen

        ANA_Mod_Bel(0, 0) = 0

    End Sub

    'neue U_Modul

    '##############################################################################################################

    'Netzvernetzung eingeben

    '##############################################################################################################

    Sub SELVALIO_Gen_Modell_OBF_Vernetzung_laden_FEM3D()

        ' Opens the same form as the load entry routine, modally.
        Dim frm As New F_ANA_Gen_OBF_Modell_FEM3D_

        frm.ShowDialog()

    End Sub

End Module
