' Draws the model's quadrilateral surface cells into a PictureBox and can subdivide one chosen
' cell in place. The main routine maps model coordinates to pixels with one uniform scale and a
' flipped y axis. Depending on the mode, it picks the cell under the mouse, previews a subdivision
' pattern chosen by temp_Gen_Art, or commits that pattern by rebuilding the shared table
' ANA_Raster_Mod_Koord and then calling SELVALIO_Gen_Modell_Belastung. The pattern routines, such
' as T1 to T3, read one cell's corners and return the new cells through a ByRef array, with their
' count in a ByRef integer and in slot (1,0,0). temp_Raster_akt is ByRef: mode 1 writes the picked
' cell into it and modes 2 and 3 read it.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports AD_0
Partial Module SELVALIO_Gen_Modell_FEM3D

#Region "Public Sub / Funktion"


    ''' <summary>
    ''' Renders the whole cell table into a fresh bitmap and hands it to PicBox_OBF, after doing the
    ''' extra work chosen by temp_Gen_index. Mode 0 only draws. Mode 1 hit-tests the mouse point and
    ''' highlights the cell found. Mode 2 highlights temp_Raster_akt and overlays its refinement.
    ''' Mode 3 replaces that cell in ANA_Raster_Mod_Koord by its refinement. Model points map to
    ''' pixels as x*scale+offSetX and Height-y*scale-offSetY, so model y points up.
    ''' </summary>
    Sub SELVALIO_Gen_Modell_OBF_verfeinern(temp_Gen_index As Integer, temp_Gen_Art As Integer, ByRef temp_Raster_akt As Integer, temp_M_PosX As Integer, temp_M_PosY As Integer, ByRef PicBox_OBF As PictureBox)

        ' scale, offSetX and offSetY are Integers, so the pixels-per-unit factor and the centring
        ' margins are rounded to whole pixels when assigned.
        Dim i, j, k, scale, offSetX, offSetY As Integer
        Dim temp_Raster_Koord(1, 2) As Double
        Dim OBF_Koord_verf(,,) As Double
        Dim temp_Raster_anz_akt As Integer
        Dim anzrast As Integer

        ' Width and height of the model in model units; they fix the scale and the black outer
        ' border drawn at the end.
        Dim modell_Breite As Double = ANA_Modell_Para(1)
        Dim modell_Hoehe As Double = ANA_Modell_Para(2)

        ANA2_Gen_temp_PicBox.Width = PicBox_OBF.Width
        ANA2_Gen_temp_PicBox.Height = PicBox_OBF.Height
        ' bm is not disposed here because it becomes the PictureBox image at the end; g, the pens,
        ' the brushes and the font are disposed before that.
        Dim bm As Bitmap = New Bitmap(PicBox_OBF.Width, PicBox_OBF.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        Dim blackPen As New Pen(Color.Black)
        Dim graySPen As New Pen(Color.Gray)
        Dim blackPens2 As New Pen(Color.Black, 2)
        Dim greenBrush As New SolidBrush(Color.LightGreen)
        Dim pinkBrush As New SolidBrush(Color.LightPink)
        Dim redBrush As New SolidBrush(Color.Red)
        Dim myFont1 As New Font("Arial", 12)
        Dim blackBrush As New SolidBrush(Color.Black)
        Dim pointSrc As Point()

        ' The smaller of the two pixel-per-unit ratios is used so the model fits both ways, and 80
        ' percent of it leaves a margin; a tie goes to the Else branch. Example: box 500x400,
        ' model 10x8: both ratios round to 50, the Else branch runs and scale = 40.
        If CInt(PicBox_OBF.Width / modell_Breite) < CInt(PicBox_OBF.Height / modell_Hoehe) Then
            scale = 0.8 * (PicBox_OBF.Width / modell_Breite)
        Else
            scale = 0.8 * (PicBox_OBF.Height / modell_Hoehe)
        End If


        ' Centres the scaled model. With the example above, offSetX = (500-400)/2 = 50 and offSetY
        ' = (400-320)/2 = 40, so model point (2,3) lands at pixel (130, 240).
        offSetX = (PicBox_OBF.Width - (scale * modell_Breite)) / 2
        offSetY = (PicBox_OBF.Height - (scale * modell_Hoehe)) / 2

        If temp_Gen_index <> 0 Then
            ' ermittle temp_Raster_index
            If temp_Gen_index = 1 Then
                ' Header slot (0,0,1) of the cell table holds the number of cells. Cells are
                ' stored from index 1, with corners 1 to 4 and coordinate 1 = x, 2 = y.
                anzrast = ANA_Raster_Mod_Koord(0, 0, 1)
                ' Reset so that a miss returns 0, which skips the highlight and any refinement
                ' below.
                temp_Raster_akt = 0
                For i = 1 To anzrast
                    ' XL to YR give the cell's axis-aligned box: x comes from corners 1 and 4, y
                    ' from corners 1 and 2. Corner 1 is bottom-left, 2 top-left and 4
                    ' bottom-right. The hit itself is tested on the polygon of all four corners,
                    ' because the slanted pieces of T2 and T3 do not match this box.
                    Dim XL As Integer = CInt(ANA_Raster_Mod_Koord(i, 1, 1) * scale) + offSetX
                    Dim XR As Integer = CInt(ANA_Raster_Mod_Koord(i, 4, 1) * scale) + offSetX
                    Dim YL As Integer = PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * scale) - offSetY
                    Dim YR As Integer = PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * scale) - offSetY
                    Dim cellPts(3) As Point
                    For k = 1 To 4
                        cellPts(k - 1) = New Point(CInt(ANA_Raster_Mod_Koord(i, k, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(i, k, 2) * scale) - offSetY)
                    Next
                    Dim cellHit As Boolean
                    Using cellPath As New GraphicsPath()
                        cellPath.AddPolygon(cellPts)
                        ' The outline test with the 1-pixel gray pen also counts a click on a
                        ' shared edge. Exit For then keeps the first hit in table order, so an
                        ' edge click picks the lower-numbered neighbour.
                        cellHit = cellPath.IsVisible(temp_M_PosX, temp_M_PosY) OrElse cellPath.IsOutlineVisible(temp_M_PosX, temp_M_PosY, graySPen)
                    End Using
                    If cellHit Then
                        temp_Raster_akt = i
                        Exit For
                    End If
                Next
                ' temp_Raster_akt zurückgegeben
            End If

            ' In modes 2 and 3 temp_Raster_akt comes from the caller; 0 means no cell is chosen
            ' and skips everything up to the final drawing.
            If temp_Raster_akt <> 0 Then

                Dim p1 As New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 1, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 1, 2) * scale) - offSetY)
                Dim p2 As New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 2, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 2, 2) * scale) - offSetY)
                Dim p3 As New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 3, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 3, 2) * scale) - offSetY)
                Dim p4 As New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 4, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 4, 2) * scale) - offSetY)
                pointSrc = {p1, p2, p3, p4}
                ' The highlight is drawn before the grid so the outlines drawn later stay on top.
                ' Mode 3 skips it because this cell is removed from the table below.
                If temp_Gen_index <> 3 Then g.FillPolygon(greenBrush, pointSrc)
                ' 2 => aktuelles Raster wurde verfeinert ' 3 => jedes Raster wurde verfeinert
                If temp_Gen_index = 2 Or temp_Gen_index = 3 Then
                    ' Only corners 1 to 4 of the chosen cell are copied. The shown pattern
                    ' routines read just corner 1, the x of corner 4 and the y of corner 2.
                    ReDim temp_Raster_Koord(4, 2)
                    ' Placeholder size only: each pattern routine takes this array ByRef and
                    ' ReDims it to its own cell count, and the caller then sees that new array.
                    ReDim OBF_Koord_verf(1, 4, 2)
                    For i = 1 To 4
                        temp_Raster_Koord(i, 1) = ANA_Raster_Mod_Koord(temp_Raster_akt, i, 1)
                        temp_Raster_Koord(i, 2) = ANA_Raster_Mod_Koord(temp_Raster_akt, i, 2)
                    Next
                    ' For a temp_Gen_Art outside 1 to 9 no routine runs and temp_Raster_anz_akt
                    ' stays 0. Then nothing is overlaid and mode 3 leaves the table unchanged.
                    Select Case temp_Gen_Art
                        Case 1
                            SELVALIO_Gen_Modell_OBF_verfeinern_T1(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 2
                            SELVALIO_Gen_Modell_OBF_verfeinern_T2(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 3
                            SELVALIO_Gen_Modell_OBF_verfeinern_T3(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 4
                            SELVALIO_Gen_Modell_OBF_verfeinern_T4(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 5
                            SELVALIO_Gen_Modell_OBF_verfeinern_T5(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 6
                            SELVALIO_Gen_Modell_OBF_verfeinern_T6(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 7
                            SELVALIO_Gen_Modell_OBF_verfeinern_T7(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 8
                            SELVALIO_Gen_Modell_OBF_verfeinern_T8(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)
                        Case 9
                            SELVALIO_Gen_Modell_OBF_verfeinern_T9(OBF_Koord_verf, temp_Raster_Koord, temp_Raster_anz_akt)

                    End Select
                    ' OBF verfenert ' ############################################################
                    If temp_Gen_Art > 0 Then
                        ' Preview: each new sub-cell is outlined in gray over the green highlight,
                        ' using the same pixel mapping as the grid.
                        For i = 1 To temp_Raster_anz_akt

                            Dim p11 As New Point(CInt(OBF_Koord_verf(i, 1, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(OBF_Koord_verf(i, 1, 2) * scale) - offSetY)
                            Dim p22 As New Point(CInt(OBF_Koord_verf(i, 2, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(OBF_Koord_verf(i, 2, 2) * scale) - offSetY)
                            Dim p33 As New Point(CInt(OBF_Koord_verf(i, 3, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(OBF_Koord_verf(i, 3, 2) * scale) - offSetY)
                            Dim p44 As New Point(CInt(OBF_Koord_verf(i, 4, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(OBF_Koord_verf(i, 4, 2) * scale) - offSetY)
                            pointSrc = {p11, p22, p33, p44}
                            g.DrawPolygon(graySPen, pointSrc)  ' JEDES Viereck 
                        Next
                    End If

                    ' Commit: the chosen cell is removed and its sub-cells are appended at the
                    ' end. Example: with 10 cells, refining cell 4 with T1 (9 sub-cells) resizes
                    ' the table to 10+9-1 = 18. Cells 1 to 3 keep their numbers, 5 to 10 become 4
                    ' to 9, and the sub-cells take 10 to 18.
                    If temp_Gen_index = 3 AndAlso temp_Raster_anz_akt > 0 Then
                        anzrast = ANA_Raster_Mod_Koord(0, 0, 1)
                        Dim temp_offS_akt As Double = ANA_Raster_Mod_Koord(0, 0, 0)
                        ' A ReDim without Preserve cannot keep the old cells, so all of them are
                        ' copied here first.
                        Dim ANA_Raster_alt(anzrast, 4, 2) As Double
                        For i = 1 To anzrast
                            For k = 1 To 4
                                ANA_Raster_alt(i, k, 1) = ANA_Raster_Mod_Koord(i, k, 1)
                                ANA_Raster_alt(i, k, 2) = ANA_Raster_Mod_Koord(i, k, 2)
                            Next

                        Next

                        ReDim ANA_Raster_Mod_Koord(anzrast + temp_Raster_anz_akt - 1, 4, 2)

                        ' Reused as the write position in the rebuilt table. Skipping
                        ' temp_Raster_akt closes the gap while the remaining cells keep their
                        ' relative order.
                        temp_Raster_anz_akt = 0
                        ' Raster wird aufgelistet statt des Rasters das verfeinert wird
                        For i = 1 To anzrast
                            If i <> temp_Raster_akt Then
                                temp_Raster_anz_akt += 1
                                For k = 1 To 4
                                    ANA_Raster_Mod_Koord(temp_Raster_anz_akt, k, 1) = ANA_Raster_alt(i, k, 1)
                                    ANA_Raster_Mod_Koord(temp_Raster_anz_akt, k, 2) = ANA_Raster_alt(i, k, 2)
                                Next
                            End If
                        Next
                        ' neue OBF anhängen
                        For d As Double = 1 To OBF_Koord_verf(1, 0, 0)
                            ' The loop bound OBF_Koord_verf(1,0,0) is the count the pattern
                            ' routine stored, the same value it returned, so the resized table
                            ' ends exactly full.
                            temp_Raster_anz_akt += 1
                            For k = 1 To 4
                                ANA_Raster_Mod_Koord(temp_Raster_anz_akt, k, 1) = OBF_Koord_verf(d, k, 1)
                                ANA_Raster_Mod_Koord(temp_Raster_anz_akt, k, 2) = OBF_Koord_verf(d, k, 2)
                            Next

                        Next
                        ' The ReDim cleared the header, so the count and the offset/scale value
                        ' are written back here, before SELVALIO_Gen_Modell_Belastung is called.
                        ANA_Raster_Mod_Koord(0, 0, 1) = temp_Raster_anz_akt
                        ' Offset und Scale
                        ANA_Raster_Mod_Koord(0, 0, 0) = temp_offS_akt
                        ' Modellbeliastung wieder auf Maximum skalieren
                        SELVALIO_Gen_Modell_Belastung()


                    End If
                End If

            End If
        End If


        ' Read again after a possible commit, so mode 3 draws the rebuilt table and the other
        ' modes draw the unchanged one.
        anzrast = ANA_Raster_Mod_Koord(0, 0, 1)

        ' Modell zeichnen

        For i = 1 To anzrast
            Dim p3 As New Point(CInt(ANA_Raster_Mod_Koord(i, 1, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * scale) - offSetY)
            Dim p4 As New Point(CInt(ANA_Raster_Mod_Koord(i, 2, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * scale) - offSetY)
            Dim p5 As New Point(CInt(ANA_Raster_Mod_Koord(i, 3, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(i, 3, 2) * scale) - offSetY)
            Dim p6 As New Point(CInt(ANA_Raster_Mod_Koord(i, 4, 1) * scale) + offSetX, PicBox_OBF.Height - CInt(ANA_Raster_Mod_Koord(i, 4, 2) * scale) - offSetY)
            pointSrc = {p3, p4, p5, p6}
            ' randraster rot
            For j = 1 To ANA_Raster_Mod_Bel(0, 0)
                ' ANA_Raster_Mod_Bel(0,0) holds the entry count and column 0 of each entry a cell
                ' number. The pink fill comes before the gray outline so the outline stays
                ' visible. After a commit, cell numbers above the refined one have shifted down by
                ' one.
                If i = CInt(ANA_Raster_Mod_Bel(j, 0)) Then
                    g.FillPolygon(pinkBrush, pointSrc)
                End If
            Next

            g.DrawPolygon(graySPen, pointSrc)
        Next

        ' Black border of the full model area, from (0,0) to (width, height), drawn last so it
        ' lies over the cell outlines.
        Dim p1x As New Point(0 * scale + offSetX, PicBox_OBF.Height - 0 * scale - offSetY)
        Dim p2y As New Point(0 * scale + offSetX, PicBox_OBF.Height - CInt(modell_Hoehe * scale) - offSetY)
        Dim p3z As New Point(CInt(modell_Breite * scale) + offSetX, PicBox_OBF.Height - CInt(modell_Hoehe * scale) - offSetY)
        Dim p4a As New Point(CInt(modell_Breite * scale) + offSetX, PicBox_OBF.Height - 0 * scale - offSetY)
        Dim pointSrc1 As Point() = {p1x, p2y, p3z, p4a}
        g.DrawPolygon(blackPen, pointSrc1)

        g.Dispose()
        blackPen.Dispose() : graySPen.Dispose() : blackPens2.Dispose() : greenBrush.Dispose()
        pinkBrush.Dispose() : redBrush.Dispose() : myFont1.Dispose() : blackBrush.Dispose()
        ' Assigned after g is disposed, so the bitmap is complete when the PictureBox shows it.
        PicBox_OBF.Image = bm
    End Sub

    ''' <summary>
    ''' Splits the cell into a 3x3 grid of nine equal rectangles. The cell is treated as
    ''' axis-aligned: width is corner 4 x minus corner 1 x, height is corner 2 y minus corner 1 y,
    ''' and corner 3 is not read.
    ''' </summary>
    Sub SELVALIO_Gen_Modell_OBF_verfeinern_T1(ByRef temp_Raster_Koord_neu(,,) As Double, temp_Raster_Koord(,) As Double, ByRef temp_OBF_anz As Integer)

        Dim breite As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1)
        Dim hoehe As Double = temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)
        ReDim temp_Raster_Koord_neu(9, 4, 2)
        Dim dx As Double = breite / 3
        Dim dy As Double = hoehe / 3
        temp_OBF_anz = 0
        ' ix is the column and iy the row, with iy inner, so numbering runs up each column: cells
        ' 1 to 3 form the left column from bottom to top. Corners follow the source order 1
        ' bottom-left, 2 top-left, 3 top-right, 4 bottom-right. Example: a cell at (0,0), width 3,
        ' height 6 gives dx = 1, dy = 2; cell 6 (ix 2, iy 3) gets (1,4), (1,6), (2,6), (2,4).
        For ix As Integer = 1 To 3
            For iy As Integer = 1 To 3
                temp_OBF_anz += 1
                temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = (ix - 1) * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = (iy - 1) * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = (ix - 1) * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = iy * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = ix * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = iy * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = ix * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = (iy - 1) * dy + temp_Raster_Koord(1, 2)
            Next
        Next
        ' Slot (1,0,0) is corner slot 0 of cell 1, which the drawing and copy loops never read;
        ' the commit uses it as its append bound.
        temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz
    End Sub

    ''' <summary>
    ''' Seven-cell pattern that splits the top edge into three while the bottom edge stays one
    ''' piece. In dx/dy units from corner 1: cells 1 to 3 span y 2 to 3, cell 4 is the centre square
    ''' (1,1) to (2,2), and cells 5, 6 and 7 are the left, bottom and right pieces joining that
    ''' square to the original sides.
    ''' </summary>
    Sub SELVALIO_Gen_Modell_OBF_verfeinern_T2(ByRef temp_Raster_Koord_neu(,,) As Double, temp_Raster_Koord(,) As Double, ByRef temp_OBF_anz As Integer)

        Dim breite As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1)
        Dim hoehe As Double = temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)
        ReDim temp_Raster_Koord_neu(7, 4, 2)
        Dim dx As Double = breite / 3
        Dim dy As Double = hoehe / 3
        temp_OBF_anz = 0
        For ix As Integer = 1 To 3
            ' iy takes only the value 3, giving just the top row of the 3x3 grid.
            For iy As Integer = 3 To 3
                temp_OBF_anz += 1
                temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = (ix - 1) * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = (iy - 1) * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = (ix - 1) * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = iy * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = ix * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = iy * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = ix * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = (iy - 1) * dy + temp_Raster_Koord(1, 2)
            Next
        Next

        ' Centre square; its four edges are shared with top-row cell 2 and with cells 5, 6 and 7.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + dy
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + dy

        ' Left piece (0,0), (0,2), (1,2), (1,1); its left side meets the top row at y = 2.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + dy

        ' Bottom piece (0,0), (1,1), (2,1), (3,0); its bottom edge is the whole original bottom
        ' edge.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2)

        ' Right piece (2,1), (2,2), (3,2), (3,0), the mirror image of the left piece.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + dy
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2)

        ' Stores the count of 7 for the commit loop, as T1 does.
        temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz
    End Sub

    ''' <summary>
    ''' Mirror image of T2 about the horizontal centre line: the bottom edge is split into three and
    ''' the top edge stays one piece. It also gives seven cells with the same corner order.
    ''' </summary>
    Sub SELVALIO_Gen_Modell_OBF_verfeinern_T3(ByRef temp_Raster_Koord_neu(,,) As Double, temp_Raster_Koord(,) As Double, ByRef temp_OBF_anz As Integer)

        Dim breite As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1)
        Dim hoehe As Double = temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)
        ReDim temp_Raster_Koord_neu(7, 4, 2)
        Dim dx As Double = breite / 3
        Dim dy As Double = hoehe / 3
        temp_OBF_anz = 0
        For ix As Integer = 1 To 3
            ' iy takes only the value 1, giving just the bottom row.
            For iy As Integer = 1 To 1
                temp_OBF_anz += 1
                temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = (ix - 1) * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = (iy - 1) * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = (ix - 1) * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = iy * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = ix * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = iy * dy + temp_Raster_Koord(1, 2)
                temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = ix * dx + temp_Raster_Koord(1, 1)
                temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = (iy - 1) * dy + temp_Raster_Koord(1, 2)
            Next
        Next

        ' Centre square (1,1) to (2,2), as in T2.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + dy
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + dy

        ' Left piece (0,1), (0,3), (1,2), (1,1); its left side meets the bottom row at y = 1.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + dy
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + dy

        ' Top piece (1,2), (0,3), (3,3), (2,2); corners 2 and 3 are the original top corners, so
        ' its top edge is the whole original top edge.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + dx
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + dy * 2

        ' Right piece (2,1), (2,2), (3,3), (3,1), the mirror image of the left piece.
        temp_OBF_anz += 1
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + dy
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + dx * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + dy * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + dx * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + dy * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + dx * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + dy

        ' Count 7 in slot (1,0,0), the same convention as T1 and T2.
        temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz
    End Sub


#End Region

End Module
