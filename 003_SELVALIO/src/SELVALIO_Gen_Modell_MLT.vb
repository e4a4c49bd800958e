' Builds and displays a layered grid model and turns it into 20-node brick elements. Both drawing
' routines map model coordinates to PictureBox pixels with the same scale and margins. They also
' hit-test mouse positions against grid cells and edit the module-level grid
' (ANA_Raster_Mod_Koord) and load arrays (ANA_Mod_Bel, ANA_Raster_Mod_Bel).
' SELVALIO_Gen_MLT_Modell_erstellen runs the generator on a background thread and polls the shared
' Prog_Progress, Prog_txt_Statusbox and Prog_Abort values. The worker builds one element per grid
' cell and layer, merges coincident nodes, compacts the numbering and hands ElPar and KnKLS to the
' save routines.
Imports AD_0
Imports MELSADEX

Module SELVALIO_Gen_Modell_MLT
    ''' <summary>
    ''' Opens the parameter dialog and shows ANA_Name read-only. When a layer table exists, the
    ''' depth box is filled from the layers and locked; with no layers it is left empty for entry.
    ''' Only a confirmed dialog resets the load state and rebuilds the grid.
    ''' </summary>
    Public Sub SELVALIO_Mod_MLT_Parameter_bearbeiten()

        Dim F_Para As New F_ANA_Gen_Modell_Para_MLT_
        F_Para.ANA2_txt_OBFMod_Bez.Text = ANA_Name
        F_Para.ANA2_txt_OBFMod_Bez.ReadOnly = True
        ' ANA_Aufbau(0, 0) holds the layer count; zero or less means no layers are defined yet.
        If ANA_Aufbau(0, 0) > 0 Then
            Dim LastSchicht As Integer
            Dim LastSchichtZ As Double
            LastSchicht = ANA_Aufbau(0, 0)
            ' The count is one more than the last used row, matching the loop 1 To SchichtNum - 1
            ' in SELVALIO_Gen_MLT_Modell_erstellen_Thread. With a count of 3 the depth comes from
            ' row 2, column 5, and a stored 450 is shown as 450 / 1000 = 0.45.
            LastSchichtZ = ANA_Aufbau(LastSchicht - 1, 5)
            F_Para.ANA2_txt_zMass.Text = CStr(LastSchichtZ / 1000)
            F_Para.ANA2_txt_zMass.Enabled = False
        Else
            F_Para.ANA2_txt_zMass.Text = ""
            F_Para.ANA2_txt_zMass.Enabled = True
        End If

        ' Cleared before the modal dialog so that only a 1 written back during this dialog counts
        ' as confirmation. A value left over from an earlier dialog would otherwise trigger the
        ' reset.
        Prog_Abfrage = 0
        F_Para.ShowDialog()

        If Prog_Abfrage = 1 Then
            ' Confirmation drops any previous point load. ANA_Mod_Bel gets an empty row 1, which
            ' the mode 4 branch of SELVALIO_Gen_Modell_OBF_MLT reads as its starting position.
            ReDim ANA_Mod_Bel(1, 2)
            ReDim ANA_Raster_Mod_Bel(0, 0)
            ' ANA_Raster_Mod_Bel keeps row 0 for the pending circle plus one spare row. With its
            ' counter set to 0, the drawing routines draw no stored circles.
            ReDim ANA_Raster_Mod_Bel(1, 6)                                                 ' Belastungpunktadresse setzen
            ANA_Raster_Mod_Bel(0, 0) = 0
            ' The grid is rebuilt only after both load arrays are reset, so the next redraw starts
            ' with an empty load state.
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_Raster()
        End If

    End Sub

    ''' <summary>
    ''' Redraws the model view into a new bitmap. For temp_Gen_index 3, 4 or 5 it uses the mouse
    ''' position to pick the grid cell under it. Mode 4 stores a point load inside that cell, and
    ''' mode 5 appends the pending load circle to the stored list. In every mode with a hit, the
    ''' pending circle is drawn at the mouse and its model position is saved in row 0. Passing -1,
    ''' -1 as the position reuses the stored pending position instead.
    ''' </summary>
    Public Sub SELVALIO_Gen_Modell_OBF_MLT(ByVal temp_Gen_index As Integer, ByVal temp_M_PosX As Integer, ByVal temp_M_PosY As Integer, ByRef PicBox_OBF As PictureBox)

        Dim temp_PicBox_Rect As Rectangle = New Rectangle(0, 0, 100, 100)
        Dim Raster_x As Integer
        Dim Raster_y As Integer
        Dim Mod_Size_x As Double = ANA_Modell_Para(1)                                       ' gesamte Modellgröße in Meter
        Dim Mod_Size_y As Double = ANA_Modell_Para(2)                                       ' gesamte Modellgröße in Meter
        Dim temp_PicBox_width As Integer = PicBox_OBF.Width
        Dim temp_PicBox_height As Integer = PicBox_OBF.Height
        ANA2_Gen_temp_PicBox.Width = temp_PicBox_width                                      ' temporäre Picturebox an größe anpassen
        ANA2_Gen_temp_PicBox.Height = temp_PicBox_height                                    ' temporäre Picturebox an größe anpassen

        Dim temp_Bitmap As Bitmap                                                           ' temporäre Bitmap erstellen
        Dim temp_Graph As Graphics                                                          ' temporäre Graphics erstellen
        temp_Bitmap = New Bitmap(temp_PicBox_width, temp_PicBox_height)
        temp_Graph = Graphics.FromImage(temp_Bitmap)

        Dim myPen As Pen
        myPen = New Pen(Drawing.Color.Black)
        Dim myPen_thin As Pen
        myPen_thin = New Pen(Drawing.Color.Gray)
        Dim myPen_thick As Pen
        myPen_thick = New Pen(Drawing.Color.Black, 2)
        Dim myFillColor As SolidBrush
        myFillColor = New SolidBrush(Color.LightGreen)
        Dim myFillColor_aktu As SolidBrush
        myFillColor_aktu = New SolidBrush(Color.Green)
        Dim myFillColor_red As SolidBrush
        myFillColor_red = New SolidBrush(Color.LightPink)
        Dim myFont As Font
        myFont = New Font("Arial", 12)                                                      ' Schiftgröße definieren
        Dim myTextBrush As SolidBrush
        myTextBrush = New SolidBrush(Color.Black)
        Dim myPen_Green As Pen
        myPen_Green = New Pen(Color.LightGreen)
        Dim myFillColor_mlt As SolidBrush
        myFillColor_mlt = New SolidBrush(Color.LightGreen)
        Dim myFillColor_mlt_aktu As SolidBrush
        myFillColor_mlt_aktu = New SolidBrush(Color.Green)

        ' One pixel scale serves both axes. It is taken from the tighter of width/size and
        ' height/size and shrunk to 80 % to leave a border. Example: a 500 x 400 box and a 10 x 5
        ' model give 50 and 80, so Raster_x = CInt(0.8 * 50) = 40 pixels per model unit.
        If CInt(temp_PicBox_width / Mod_Size_x) < CInt(temp_PicBox_height / Mod_Size_y) Then
            Raster_x = CInt(0.8 * (temp_PicBox_width / Mod_Size_x))                                      ' Modell-Rastergröße
        Else
            Raster_x = CInt(0.8 * (temp_PicBox_height / Mod_Size_y))                                     ' Modell-Rastergröße
        End If
        Raster_y = Raster_x
        ' The margins centre the model. In the example they are (500 - 400) / 2 = 50 pixels left
        ' and right and (400 - 200) / 2 = 100 pixels top and bottom. A model x maps to x * 40 + 50
        ' and a model y to 400 - y * 40 - 100, because pixel y grows downward.
        Dim Verlust_x As Integer = CInt((temp_PicBox_width - Raster_x * Mod_Size_x) / 2)  ' rechter und linker Rand
        Dim Verlust_y As Integer = CInt((temp_PicBox_height - Raster_y * Mod_Size_y) / 2)  ' unterer und obere Rand

        ' Cell search and load editing run only in modes 3 to 5. In other modes only the stored
        ' circles, the grid and the outline are drawn.
        If temp_Gen_index = 3 Or temp_Gen_index = 4 Or temp_Gen_index = 5 Then '===================================================

            ' Raster anzeigen
            Dim NumRasterKnoten As Integer = CInt(ANA_Raster_Mod_Koord(0, 0, 1))
            ' Raster_Nr_act stays 0 when no cell contains the point, which skips the
            ' pending-circle drawing after the loop. The cell count is read from
            ' ANA_Raster_Mod_Koord(0, 0, 1).
            Dim Raster_Nr_act As Integer = 0
            For i = 1 To NumRasterKnoten
                ' Cell bounds come from corner 1 (minimum x and y), corner 4 (x maximum) and
                ' corner 2 (y maximum), so the test treats each cell as an axis-aligned rectangle.
                ' Because pixel y is flipped, the value named y_min is the larger pixel value.
                Dim temp_Raster_KnotenPos_x_min As Integer = CInt(ANA_Raster_Mod_Koord(i, 1, 1) * Raster_x) + Verlust_x
                Dim temp_Raster_KnotenPos_x_max As Integer = CInt(ANA_Raster_Mod_Koord(i, 4, 1) * Raster_x) + Verlust_x
                Dim temp_Raster_KnotenPos_y_min As Integer = temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * Raster_y) - Verlust_y
                Dim temp_Raster_KnotenPos_y_max As Integer = temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * Raster_y) - Verlust_y

                ' The -1, -1 sentinel is replaced by the pixel position of the pending load in row
                ' 0, columns 1 and 2. The replacement happens on the first pass through the loop,
                ' and every cell is then tested against that position.
                If temp_M_PosX = -1 And temp_M_PosY = -1 Then
                    temp_M_PosX = CInt(ANA_Raster_Mod_Bel(0, 1) * Raster_x) + Verlust_x
                    temp_M_PosY = temp_PicBox_height - CInt(ANA_Raster_Mod_Bel(0, 2) * Raster_y) - Verlust_y
                End If
                ' Edges count as inside. A point on a shared edge therefore goes to the
                ' lower-numbered cell, because the loop exits at the first hit.
                If temp_M_PosX >= temp_Raster_KnotenPos_x_min And temp_M_PosX <= temp_Raster_KnotenPos_x_max _
                    AndAlso (temp_M_PosY >= temp_Raster_KnotenPos_y_max And temp_M_PosY <= temp_Raster_KnotenPos_y_min) Then

                    Raster_Nr_act = i

                    If temp_Gen_index = 3 Then ' Knoten einfügen
                        'Verschiebung auf 0 setzen oder verschieben
                        Dim temp_Move_x As Double = 0
                        Dim temp_Move_y As Double = 0
                    End If
                    ' Mode 4 starts from the stored point load and moves it by the step
                    ' ANA_Raster_Bel(0, 4) in each direction flagged in ANA_Mod_Move_index. Flags
                    ' 1 and 2 add to x and y, and flags 3 and 4 subtract. The result is then kept
                    ' inside the hit cell.
                    If temp_Gen_index = 4 Then ' Belastungspunkt einfügen
                        ' Belastungspunkt einfügen
                        Dim temp_Move_x As Double = ANA_Mod_Bel(1, 1)
                        Dim temp_Move_y As Double = ANA_Mod_Bel(1, 2)
                        ' Belastungspunkt verschieben
                        Dim temp_Mod_Move As Double = ANA_Raster_Bel(0, 4)    ' Verschiebungswert
                        temp_Move_x = temp_Move_x + temp_Mod_Move * ANA_Mod_Move_index(1)
                        temp_Move_y = temp_Move_y + temp_Mod_Move * ANA_Mod_Move_index(2)
                        temp_Move_x = temp_Move_x - temp_Mod_Move * ANA_Mod_Move_index(3)
                        temp_Move_y = temp_Move_y - temp_Mod_Move * ANA_Mod_Move_index(4)
                        ' Below the cell minimum, the coordinate snaps to the cell edge.
                        If temp_Move_x < ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 1) Then
                            temp_Move_x = ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 1)
                        End If
                        If temp_Move_y < ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 2) Then
                            temp_Move_y = ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 2)
                        End If
                        ' Past the maximum, the step is taken back once and the result is clamped
                        ' again to the minimum. Example: x maximum 4, x = 3.9, step 0.2, flag 1
                        ' set: 4.1 exceeds 4 and falls back to 3.9.
                        If temp_Move_x > ANA_Raster_Mod_Koord(Raster_Nr_act, 4, 1) Then
                            temp_Move_x = temp_Move_x - temp_Mod_Move
                            If temp_Move_x < ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 1) Then
                                temp_Move_x = ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 1)
                            End If
                        End If
                        If temp_Move_y > ANA_Raster_Mod_Koord(Raster_Nr_act, 2, 2) Then
                            temp_Move_y = temp_Move_y - temp_Mod_Move
                            If temp_Move_y < ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 2) Then
                                temp_Move_y = ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 2)
                            End If
                        End If
                        ' The result becomes an offset from corner 1 and is added back when
                        ' stored, so the stored coordinate equals the clamped value.
                        temp_Move_x = temp_Move_x - ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 1)
                        temp_Move_y = temp_Move_y - ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 2)
                        Dim temp_Bel_li As Integer = 1
                        ' ReDim without Preserve clears ANA_Mod_Bel. This leaves a single point
                        ' load in row 1, with its counter in row 0.
                        ReDim ANA_Mod_Bel(temp_Bel_li, 2)                                                 ' Belastungsadresse setzen
                        ANA_Mod_Bel(0, 0) = temp_Bel_li                                    ' Modellbelastungzähler
                        ANA_Mod_Bel(temp_Bel_li, 0) = 1                            ' Belastungsart ist Einzellast
                        ANA_Mod_Bel(temp_Bel_li, 1) = ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 1) + temp_Move_x           ' Belastungspunker LK-x-Koordinate
                        ANA_Mod_Bel(temp_Bel_li, 2) = ANA_Raster_Mod_Koord(Raster_Nr_act, 1, 2) + temp_Move_y           ' Belastungspunker LK-y-Koordinate
                    End If
                    ' Mode 5 appends the pending load in row 0 as a new last row. The table is
                    ' copied first because ReDim without Preserve clears it.
                    If temp_Gen_index = 5 Then ' Belastungsradius einfügen
                        Dim temp_ANA_Raster_Mod_Bel(,) As Object
                        ' The copy covers rows 0 to the current counter and columns 0 to 6.
                        ReDim temp_ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 6)
                        For i2 = 0 To ANA_Raster_Mod_Bel(0, 0)
                            For j2 = 0 To 6
                                temp_ANA_Raster_Mod_Bel(i2, j2) = ANA_Raster_Mod_Bel(i2, j2)
                            Next
                        Next
                        ' After this ReDim row 0 is restored along with the stored rows, so the
                        ' pending load in columns 1 to 6 is kept and is also copied to the new
                        ' last row.
                        ReDim ANA_Raster_Mod_Bel(temp_ANA_Raster_Mod_Bel(0, 0) + 1, 6)                                                    ' Belastungspunktadresse setzen
                        For i2 = 0 To temp_ANA_Raster_Mod_Bel(0, 0)
                            For j2 = 0 To 6
                                ANA_Raster_Mod_Bel(i2, j2) = temp_ANA_Raster_Mod_Bel(i2, j2)
                            Next
                        Next
                        ' The counter grows by one. The new last row gets columns 1 to 6 of row 0
                        ' as they were on entry, before the hit block below writes the mouse
                        ' position into row 0. Example: counter 2 becomes 3, and row 3 receives
                        ' the pending coordinates, radius and columns 4 to 6.
                        ANA_Raster_Mod_Bel(0, 0) = temp_ANA_Raster_Mod_Bel(0, 0) + 1                          ' Modellbelastungzähler
                        ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 1) = temp_ANA_Raster_Mod_Bel(0, 1)
                        ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 2) = temp_ANA_Raster_Mod_Bel(0, 2)
                        ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 3) = temp_ANA_Raster_Mod_Bel(0, 3)
                        ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 4) = temp_ANA_Raster_Mod_Bel(0, 4)
                        ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 5) = temp_ANA_Raster_Mod_Bel(0, 5)
                        ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 6) = temp_ANA_Raster_Mod_Bel(0, 6)
                    End If
                    ' The search stops at the first containing cell.
                    Exit For
                End If
            Next
            ' With a hit, the pending circle is drawn light green at the mouse and row 0 takes the
            ' mouse position in model units. Without a hit, row 0 keeps its old position and no
            ' pending circle is drawn.
            If Raster_Nr_act <> 0 Then
                ' Belastungsradiuszeichen zuzeichnen
                Dim Bel_Radius As Double = ANA_Raster_Mod_Bel(0, 3) * 2 * Raster_x                                ' Radius der Anzeigerundung

                temp_PicBox_Rect = New Rectangle(temp_M_PosX - Bel_Radius / 2, _
                    temp_M_PosY - Bel_Radius / 2, CInt(Bel_Radius), CInt(Bel_Radius)) ' Rechteckberechnung
                temp_Graph.FillEllipse(myFillColor_mlt, temp_PicBox_Rect)
                ' These invert the pixel mapping and round to three decimals. In the example, a
                ' click at (250, 200) gives x = (250 - 50) / 40 = 5 and y = -(200 - 400 + 100) /
                ' 40 = 2.5.
                ANA_Raster_Mod_Bel(0, 1) = Math.Round((temp_M_PosX - Verlust_x) / Raster_x, 3)        ' neue x-Modellkoordinate des Belastungspunktes
                ANA_Raster_Mod_Bel(0, 2) = -Math.Round((temp_M_PosY - temp_PicBox_height + Verlust_y) / Raster_y, 3)     ' neue y-Modellkoordinate des Belastungspunktes
            End If
        End If

        ' The last stored circle, at index ANA_Raster_Mod_Bel(0, 0), is drawn dark green; the loop
        ' below draws the earlier ones pink. After a mode 5 append, this is the circle just added.
        ' temp_M_PosX and temp_M_PosY are reused here as scratch pixel positions.
        If ANA_Raster_Mod_Bel(0, 0) > 0 Then
            temp_M_PosX = CInt(ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 1) * Raster_x) + Verlust_x
            temp_M_PosY = temp_PicBox_height - CInt(ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 2) * Raster_y) - Verlust_y
            Dim Bel_Radius As Double = ANA_Raster_Mod_Bel(ANA_Raster_Mod_Bel(0, 0), 3) * 2 * Raster_x                                ' Radius der Anzeigerundung
            temp_PicBox_Rect = New Rectangle(temp_M_PosX - Bel_Radius / 2, _
                temp_M_PosY - Bel_Radius / 2, CInt(Bel_Radius), CInt(Bel_Radius)) ' Rechteckberechnung
            temp_Graph.FillEllipse(myFillColor_mlt_aktu, temp_PicBox_Rect)
        End If
        ' Rows 1 to counter - 1 are drawn. With a counter of 0 or 1 the loop does not run.
        For i0 = 1 To ANA_Raster_Mod_Bel(0, 0) - 1
            temp_M_PosX = CInt(ANA_Raster_Mod_Bel(i0, 1) * Raster_x) + Verlust_x
            temp_M_PosY = temp_PicBox_height - CInt(ANA_Raster_Mod_Bel(i0, 2) * Raster_y) - Verlust_y
            Dim Bel_Radius As Double = ANA_Raster_Mod_Bel(i0, 3) * 2 * Raster_x                                ' Radius der Anzeigerundung
            temp_PicBox_Rect = New Rectangle(temp_M_PosX - Bel_Radius / 2, _
                temp_M_PosY - Bel_Radius / 2, CInt(Bel_Radius), CInt(Bel_Radius)) ' Rechteckberechnung
            temp_Graph.FillEllipse(myFillColor_red, temp_PicBox_Rect)
        Next

        ' Grid cells are drawn after the circles, so their gray outlines lie on top of the fills.
        For i = 1 To CInt(ANA_Raster_Mod_Koord(0, 0, 1))
            Dim aPoints() As Point = New Point() {New Point(CInt(ANA_Raster_Mod_Koord(i, 1, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * Raster_y) - Verlust_y), _
                                                    New Point(CInt(ANA_Raster_Mod_Koord(i, 2, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * Raster_y) - Verlust_y), _
                                                    New Point(CInt(ANA_Raster_Mod_Koord(i, 3, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 3, 2) * Raster_y) - Verlust_y), _
                                                    New Point(CInt(ANA_Raster_Mod_Koord(i, 4, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 4, 2) * Raster_y) - Verlust_y)}
            ' Polygon zeichnen
            temp_Graph.DrawPolygon(myPen_thin, aPoints)
        Next
        ' The model outline runs from the origin to (Mod_Size_x, Mod_Size_y) and is drawn last in
        ' black.
        Dim aPoints_Modell() As Point = New Point() {New Point(0 * Raster_x + Verlust_x, temp_PicBox_height - 0 * Raster_y - Verlust_y), _
                                                    New Point(0 * Raster_x + Verlust_x, temp_PicBox_height - CInt(Mod_Size_y * Raster_y) - Verlust_y), _
                                                    New Point(CInt(Mod_Size_x * Raster_x) + Verlust_x, temp_PicBox_height - CInt(Mod_Size_y * Raster_y) - Verlust_y), _
                                                    New Point(CInt(Mod_Size_x * Raster_x) + Verlust_x, temp_PicBox_height - 0 * Raster_y - Verlust_y)}
        ' Modell zeichnen
        temp_Graph.DrawPolygon(myPen, aPoints_Modell)

        ' Modelleinheiten
        Dim xEinheit As Integer = 0 * Raster_x + Verlust_x
        ' The axis markers are a fixed 100 pixels long whatever the scale. The x arrow starts 50
        ' pixels below the model origin and the y arrow 50 pixels to its left. Each has a 10 pixel
        ' head spread 5 pixels to either side.
        Dim yEinheit As Integer = temp_PicBox_height - 0 * Raster_y - Verlust_y + 50
        temp_Graph.DrawLine(myPen_thick, xEinheit, yEinheit, xEinheit + 1 * 100, yEinheit)
        temp_Graph.DrawLine(myPen_thick, xEinheit + 1 * 100, yEinheit, xEinheit + 1 * 90, yEinheit - 5)
        temp_Graph.DrawLine(myPen_thick, xEinheit + 1 * 100, yEinheit, xEinheit + 1 * 90, yEinheit + 5)
        temp_Graph.DrawLine(myPen_thick, xEinheit, yEinheit - 5, xEinheit, yEinheit + 5)
        temp_Graph.DrawString("x", myFont, myTextBrush, xEinheit + 1 * 80, yEinheit + 7)
        xEinheit = 0 * Raster_x + Verlust_x - 50
        yEinheit = temp_PicBox_height - 0 * Raster_y - Verlust_y
        temp_Graph.DrawLine(myPen_thick, xEinheit, yEinheit, xEinheit, yEinheit - 1 * 100)
        temp_Graph.DrawLine(myPen_thick, xEinheit, yEinheit - 1 * 100, xEinheit - 5, yEinheit - 1 * 90)
        temp_Graph.DrawLine(myPen_thick, xEinheit, yEinheit - 1 * 100, xEinheit + 5, yEinheit - 1 * 90)
        temp_Graph.DrawLine(myPen_thick, xEinheit - 5, yEinheit, xEinheit + 5, yEinheit)
        temp_Graph.DrawString("y", myFont, myTextBrush, xEinheit - 20, yEinheit - 1 * 90)

        ' Every pen, brush and font and the Graphics made here are released before the bitmap is
        ' handed over.
        temp_Graph.Dispose()
        myPen.Dispose()
        myPen_thin.Dispose()
        myPen_thick.Dispose()
        myFillColor.Dispose()
        myFillColor_aktu.Dispose()
        myFillColor_red.Dispose()
        myFont.Dispose()
        myTextBrush.Dispose()
        myPen_Green.Dispose()
        myFillColor_mlt.Dispose()
        myFillColor_mlt_aktu.Dispose()

        ' The old image is disposed only after the new bitmap is assigned, so the PictureBox never
        ' shows a disposed image. From here on the PictureBox holds the new bitmap.
        Dim temp_Image_alt As Image = PicBox_OBF.Image
        PicBox_OBF.Image = temp_Bitmap
        If temp_Image_alt IsNot Nothing Then temp_Image_alt.Dispose()

    End Sub

    ''' <summary>
    ''' Shows the F_ANA_Gen_OBF_Modell_FEM3D_ dialog modally and returns when it closes.
    ''' </summary>
    Public Sub SELVALIO_Gen_Modell_OBF_Belastung_einfuegen_MLT()

        Dim F_OBF As New F_ANA_Gen_OBF_Modell_FEM3D_
        F_OBF.ShowDialog()

    End Sub
    ''' <summary>
    ''' Opens the same modal dialog as SELVALIO_Gen_Modell_OBF_Belastung_einfuegen_MLT.
    ''' </summary>
    Public Sub SELVALIO_Gen_Modell_OBF_Vernetzung_laden_MLT()

        Dim F_OBF As New F_ANA_Gen_OBF_Modell_FEM3D_
        F_OBF.ShowDialog()

    End Sub

    ''' <summary>
    ''' Redraws the view for grid refinement. Mode 1 finds the cell under the mouse and returns it
    ''' through temp_Raster_akt, or 0 when there is none. Mode 2 fills that cell and previews the
    ''' subdivision chosen by temp_Gen_Art, and mode 3 applies it by replacing the cell in
    ''' ANA_Raster_Mod_Koord. Modes 2 and 3 do no search and rely on the cell number the caller kept
    ''' from mode 1. Mode 0 only redraws.
    ''' </summary>
    Public Sub SELVALIO_Gen_Modell_OBF_verfeinern_MLT(ByVal temp_Gen_index As Integer, ByVal temp_Gen_Art As Integer, ByRef temp_Raster_akt As Integer, ByVal temp_M_PosX As Integer, ByVal temp_M_PosY As Integer, ByRef PicBox_OBF As PictureBox)


        Dim temp_Raster_Koord As Double(,) = New Double(1, 2) {}
        Dim temp_Knoten_New_index As Integer = 0
        Dim Raster_x As Integer
        Dim Raster_y As Integer
        Dim Mod_Size_x As Double = ANA_Modell_Para(1)                                       ' gesamte Modellgröße in Meter
        Dim Mod_Size_y As Double = ANA_Modell_Para(2)                                       ' gesamte Modellgröße in Meter
        Dim temp_PicBox_width As Integer = PicBox_OBF.Width
        Dim temp_PicBox_height As Integer = PicBox_OBF.Height
        ANA2_Gen_temp_PicBox.Width = temp_PicBox_width                                      ' temporäre Picturebox an größe anpassen
        ANA2_Gen_temp_PicBox.Height = temp_PicBox_height                                    ' temporäre Picturebox an größe anpassen

        Dim temp_Bitmap As Bitmap                                                           ' temporäre Bitmap erstellen
        Dim temp_Graph As Graphics                                                          ' temporäre Graphics erstellen
        temp_Bitmap = New Bitmap(temp_PicBox_width, temp_PicBox_height)
        temp_Graph = Graphics.FromImage(temp_Bitmap)

        Dim myPen As Pen
        myPen = New Pen(Drawing.Color.Black)
        Dim myPen_thin As Pen
        myPen_thin = New Pen(Drawing.Color.Gray)
        Dim myPen_thick As Pen
        myPen_thick = New Pen(Drawing.Color.Black, 2)
        Dim myFillColor As SolidBrush
        myFillColor = New SolidBrush(Color.LightGreen)
        Dim myFillColor_red As SolidBrush
        myFillColor_red = New SolidBrush(Color.LightPink)
        Dim myFillColor_act As SolidBrush
        myFillColor_act = New SolidBrush(Color.Red)
        Dim myFont As Font
        myFont = New Font("Arial", 12)                                                      ' Schiftgröße definieren
        Dim myTextBrush As SolidBrush
        myTextBrush = New SolidBrush(Color.Black)

        ' Same scale and margins as SELVALIO_Gen_Modell_OBF_MLT, so a click maps to the same cell
        ' in both views.
        If CInt(temp_PicBox_width / Mod_Size_x) < CInt(temp_PicBox_height / Mod_Size_y) Then
            Raster_x = CInt(0.8 * (temp_PicBox_width / Mod_Size_x))                                      ' Modell-Rastergröße
        Else
            Raster_x = CInt(0.8 * (temp_PicBox_height / Mod_Size_y))                                     ' Modell-Rastergröße
        End If
        Raster_y = Raster_x
        Dim Verlust_x As Integer = CInt((temp_PicBox_width - Raster_x * Mod_Size_x) / 2)  ' rechter und linker Rand
        Dim Verlust_y As Integer = CInt((temp_PicBox_height - Raster_y * Mod_Size_y) / 2)  ' unterer und obere Rand

        ' Belastungskreis anzeigen
        Dim temp_PicBox_Rect As Rectangle = New Rectangle(0, 0, 10, 10)
        Dim temp_Kreis_Rad As Integer
        ' All stored load circles, rows 1 to the counter, are drawn pink first so the grid lines
        ' drawn later lie on top. The pending circle in row 0 is not shown in this view.
        For i0 = 1 To ANA_Raster_Mod_Bel(0, 0)
            temp_Kreis_Rad = CInt(ANA_Raster_Mod_Bel(i0, 3) * 2 * Raster_x)
            temp_PicBox_Rect = New Rectangle(CInt(ANA_Raster_Mod_Bel(i0, 1) * Raster_x) + Verlust_x - temp_Kreis_Rad / 2, _
                temp_PicBox_height - CInt(ANA_Raster_Mod_Bel(i0, 2) * Raster_y) - Verlust_y - temp_Kreis_Rad / 2, temp_Kreis_Rad, temp_Kreis_Rad)
            temp_Graph.FillEllipse(myFillColor_red, temp_PicBox_Rect)
        Next

        If temp_Gen_index <> 0 Then
            If temp_Gen_index = 1 Then ' Vernetzungsrastersuche
                ' Raster anzeigen
                Dim NumRasterKnoten As Integer = CInt(ANA_Raster_Mod_Koord(0, 0, 1))
                ' Reset before the search so that a miss returns 0 to the caller instead of the
                ' previous cell.
                temp_Raster_akt = 0
                For i = 1 To NumRasterKnoten
                    Dim temp_Raster_KnotenPos_x_min As Integer = CInt(ANA_Raster_Mod_Koord(i, 1, 1) * Raster_x) + Verlust_x
                    Dim temp_Raster_KnotenPos_x_max As Integer = CInt(ANA_Raster_Mod_Koord(i, 4, 1) * Raster_x) + Verlust_x
                    Dim temp_Raster_KnotenPos_y_min As Integer = temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * Raster_y) - Verlust_y
                    Dim temp_Raster_KnotenPos_y_max As Integer = temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * Raster_y) - Verlust_y
                    ' Same inclusive rectangle test as in SELVALIO_Gen_Modell_OBF_MLT, built from
                    ' corners 1, 4 and 2.
                    If temp_M_PosX >= temp_Raster_KnotenPos_x_min And temp_M_PosX <= temp_Raster_KnotenPos_x_max _
                        AndAlso (temp_M_PosY >= temp_Raster_KnotenPos_y_max And temp_M_PosY <= temp_Raster_KnotenPos_y_min) Then
                        temp_Raster_akt = i
                        Exit For
                    End If
                Next
            End If
            If temp_Gen_index = 2 Or temp_Gen_index = 3 Then ' Vernetzungsrastersuche abgeschlossen

            End If

            ' Nothing is highlighted or changed when no cell is selected.
            If temp_Raster_akt <> 0 Then '####################################################################################################################################3
                ' Belastungsradiuszeichen zeichnen

                ' Raster anzeigen
                Dim aPoints() As Point = New Point() {New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 1, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 1, 2) * Raster_y) - Verlust_y), _
                                                        New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 2, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 2, 2) * Raster_y) - Verlust_y), _
                                                        New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 3, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 3, 2) * Raster_y) - Verlust_y), _
                                                        New Point(CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 4, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(temp_Raster_akt, 4, 2) * Raster_y) - Verlust_y)}
                ' The green fill marks the selection in modes 1 and 2. Mode 3 skips it because the
                ' cell is being replaced.
                If temp_Gen_index <> 3 Then
                    ' Polygon zeichnen
                    temp_Graph.FillPolygon(myFillColor, aPoints)
                End If
                If temp_Gen_index = 2 Or temp_Gen_index = 3 Then
                    ' Raster_Koord takes the four corners of the selected cell, indices 1 to 4
                    ' with component 1 for x and 2 for y, as input to the subdivision routine.
                    Dim Raster_Koord(4, 2) As Double
                    Dim Raster_Ver_Koord(1, 4, 2) As Double
                    Dim VerRasterZahl As Integer
                    For i0 = 1 To 4
                        Raster_Koord(i0, 1) = ANA_Raster_Mod_Koord(temp_Raster_akt, i0, 1)
                        Raster_Koord(i0, 2) = ANA_Raster_Mod_Koord(temp_Raster_akt, i0, 2)
                    Next

                    ' temp_Gen_Art picks one of nine subdivision routines. The code below reads
                    ' the new cells from Raster_Ver_Koord and their count from VerRasterZahl;
                    ' other values leave both untouched.
                    Select Case temp_Gen_Art
                        Case CInt(1)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T1(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(2)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T2(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(3)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T3(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(4)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T4(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(5)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T5(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(6)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T6(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(7)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T7(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(8)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T8(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                        Case CInt(9)
                            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern_T9(Raster_Ver_Koord, Raster_Koord, VerRasterZahl)
                    End Select
                    ' The sub-cells are drawn as a gray preview in both mode 2 and mode 3.
                    If temp_Gen_Art > CInt(0) Then
                        For i0 = 1 To VerRasterZahl
                            ' Raster anzeigen
                            Dim aPoints2() As Point = New Point() {New Point(CInt(Raster_Ver_Koord(i0, 1, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(Raster_Ver_Koord(i0, 1, 2) * Raster_y) - Verlust_y), _
                                                                    New Point(CInt(Raster_Ver_Koord(i0, 2, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(Raster_Ver_Koord(i0, 2, 2) * Raster_y) - Verlust_y), _
                                                                    New Point(CInt(Raster_Ver_Koord(i0, 3, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(Raster_Ver_Koord(i0, 3, 2) * Raster_y) - Verlust_y), _
                                                                    New Point(CInt(Raster_Ver_Koord(i0, 4, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(Raster_Ver_Koord(i0, 4, 2) * Raster_y) - Verlust_y)}
                            ' Polygon zeichnen
                            temp_Graph.DrawPolygon(myPen_thin, aPoints2)
                        Next
                    End If
                    ' Only mode 3 writes the subdivision into the grid; mode 2 stops at the
                    ' preview.
                    If temp_Gen_index = 3 Then ' Rasterverfeinerung

                        'OK Schritt 1: Anzahl der des Rasterfeldvektors um VerRasterZahl vergrößern
                        'OK Schritt 2: vernetztes Raster nach temp_Raster_Koord_vari (500000, 5, 3) zwischenspeichern 
                        'OK Schritt 3: alle Raster in temp_Raster_Koord_vari nach temp_Raster_Koord_vari kopieren 
                        '              mit Ausnahme des akuellen Rasterfeldes, 
                        '              neue Anzahl an Rasterfelder in temp_Knoten_New_index notieren
                        'Schritt 4: neue Anzahl an Rasterfelder in ANA_Raster_Mod_Koord(0, 0, 1) eintragen
                        'OK Schritt 5: vernetzte Raster in ANA_Raster_Mod_Koord kopieren (ab Zähleinstellungalt + letztem Rasterfeld)
                        '              ab aktueller Rasternummer --> neue Anzahl an Rasterfelder in temp_Knoten_New_index notieren


                        Dim temp_Raster_Maximum As Integer = CInt(ANA_Raster_Mod_Koord(0, 0, 1))                                               ' Anzahl der Rasterfelder
                        ' The ID in entry (0, 0, 0) is saved here and restored at the end. The
                        ' ReDim below, without Preserve, clears the whole array, including the
                        ' counter.
                        Dim temp_Raster_Koord_ID As Double = ANA_Raster_Mod_Koord(0, 0, 0)                                                    ' Rasterfeldverschiebung ID in z-Richtung
                        ' Only corners 1 to 4 with components 1 and 2 are copied; the index-0
                        ' entries of each cell are not kept.
                        Dim temp_Raster_Koord_vari(temp_Raster_Maximum, 4, 2) As Double                                         ' temporärer Rasterfeldadressvektor  
                        For i = 1 To temp_Raster_Maximum
                            For j0 = 1 To 4
                                temp_Raster_Koord_vari(i, j0, 1) = ANA_Raster_Mod_Koord(i, j0, 1)
                                temp_Raster_Koord_vari(i, j0, 2) = ANA_Raster_Mod_Koord(i, j0, 2)
                            Next
                        Next

                        ' One cell is removed and VerRasterZahl cells are added, so the upper
                        ' bound becomes old count + VerRasterZahl - 1. Example: 4 cells with cell
                        ' 2 split into 4 give a bound of 7.
                        ReDim ANA_Raster_Mod_Koord(temp_Raster_Maximum + VerRasterZahl - 1, 4, 2)
                        temp_Knoten_New_index = 0          ' neue Anzahl an Rasterfeldern unverändert beibehalten 
                        ' neue Anzahl an Rasterfeldern alle bis auf aktuelles Rasterfeld
                        For i = 1 To temp_Raster_Maximum
                            ' The other cells keep their order and close the gap. In the example,
                            ' cells 1, 3 and 4 become 1, 2 and 3.
                            If i <> temp_Raster_akt Then
                                temp_Knoten_New_index = temp_Knoten_New_index + 1
                                For j0 = 1 To 4
                                    ANA_Raster_Mod_Koord(temp_Knoten_New_index, j0, 1) = temp_Raster_Koord_vari(i, j0, 1)      ' neue x-Koordinaten
                                    ANA_Raster_Mod_Koord(temp_Knoten_New_index, j0, 2) = temp_Raster_Koord_vari(i, j0, 2)      ' neue y-Koordinaten
                                Next
                            End If
                        Next

                        ' The sub-cells are appended after the kept cells, as cells 4 to 7 in the
                        ' example. The loop bound is read from Raster_Ver_Koord(1, 0, 0), not from
                        ' VerRasterZahl.
                        For i = 1 To Raster_Ver_Koord(1, 0, 0)
                            temp_Knoten_New_index = temp_Knoten_New_index + 1
                            For j0 = 1 To 4
                                ANA_Raster_Mod_Koord(temp_Knoten_New_index, j0, 1) = Raster_Ver_Koord(i, j0, 1)
                                ANA_Raster_Mod_Koord(temp_Knoten_New_index, j0, 2) = Raster_Ver_Koord(i, j0, 2)
                            Next
                        Next

                        ' The counter is written after the copy because the ReDim reset it. The
                        ' drawing and generation code reads the cell count only from this entry.
                        ANA_Raster_Mod_Koord(0, 0, 1) = temp_Knoten_New_index                  ' neue Anzahl an Rasterfeldern
                        ANA_Raster_Mod_Koord(0, 0, 0) = temp_Raster_Koord_ID                  ' Rasterfeldverschiebung ID in z-Richtung

                    End If
                End If
            End If '####################################################################################################################################3
        End If

        ' Read again after a possible mode 3 change, so the redraw shows the updated grid.
        Dim NumRasterKnoten2 As Integer = CInt(ANA_Raster_Mod_Koord(0, 0, 1))

        For i = 1 To NumRasterKnoten2
            ' Raster anzeigen
            Dim aPoints() As Point = New Point() {New Point(CInt(ANA_Raster_Mod_Koord(i, 1, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 1, 2) * Raster_y) - Verlust_y), _
                                                    New Point(CInt(ANA_Raster_Mod_Koord(i, 2, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 2, 2) * Raster_y) - Verlust_y), _
                                                    New Point(CInt(ANA_Raster_Mod_Koord(i, 3, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 3, 2) * Raster_y) - Verlust_y), _
                                                    New Point(CInt(ANA_Raster_Mod_Koord(i, 4, 1) * Raster_x) + Verlust_x, temp_PicBox_height - CInt(ANA_Raster_Mod_Koord(i, 4, 2) * Raster_y) - Verlust_y)}
            ' Polygon zeichnen
            temp_Graph.DrawPolygon(myPen_thin, aPoints)
        Next
        Dim aPoints_Modell() As Point = New Point() {New Point(0 * Raster_x + Verlust_x, temp_PicBox_height - 0 * Raster_y - Verlust_y), _
                                                    New Point(0 * Raster_x + Verlust_x, temp_PicBox_height - CInt(Mod_Size_y * Raster_y) - Verlust_y), _
                                                    New Point(CInt(Mod_Size_x * Raster_x) + Verlust_x, temp_PicBox_height - CInt(Mod_Size_y * Raster_y) - Verlust_y), _
                                                    New Point(CInt(Mod_Size_x * Raster_x) + Verlust_x, temp_PicBox_height - 0 * Raster_y - Verlust_y)}
        ' Modell zeichnen
        temp_Graph.DrawPolygon(myPen, aPoints_Modell)
        temp_Graph.Dispose()
        myPen.Dispose()
        myPen_thin.Dispose()
        myPen_thick.Dispose()
        myFillColor.Dispose()
        myFillColor_red.Dispose()
        myFillColor_act.Dispose()
        myFont.Dispose()
        myTextBrush.Dispose()

        Dim temp_Image_alt As Image = PicBox_OBF.Image
        PicBox_OBF.Image = temp_Bitmap
        If temp_Image_alt IsNot Nothing Then temp_Image_alt.Dispose()

    End Sub

    ''' <summary>
    ''' Prepares the output folder and starts SELVALIO_Gen_MLT_Modell_erstellen_Thread in the
    ''' background. It then polls the worker from this thread every half second and shows progress
    ''' in a status form until the worker ends or Prog_Abort is set. The two threads exchange data
    ''' only through the module-level Prog_Progress, Prog_txt_Statusbox and Prog_Abort values.
    ''' </summary>
    Public Sub SELVALIO_Gen_MLT_Modell_erstellen(ByRef F_ANA_main As F_ANA_main_)
        Dim ECKRast(1) As Integer
        Dim Status As VELTEVIA.F_VELTEVIA_Status_ = New VELTEVIA.F_VELTEVIA_Status_
        ' Cleared before the worker starts, so an abort flag left from an earlier run does not
        ' stop this one at the first poll.
        Prog_Abort = 0
        ' On Error covers only this procedure. Failures here, such as deleting or creating files,
        ' jump to Error_, while exceptions on the worker thread do not reach it.
        On Error GoTo Error_
        ' The path is the project folder, then Analyse, then the model name, then a folder named
        ' after the model with the suffix _ADMLT3D.
        Dim Ordner_path = Prog_Projekt_Pfad & "Analyse\" & ANA_Name & "\" & ANA_Name & "_ADMLT3D"  ' Definiton des Pfades für die Projektname der FEM_Daten
        ' An existing folder is emptied file by file rather than deleted, so its subfolders stay.
        ' A missing folder is created.
        If System.IO.Directory.Exists(Ordner_path) Then
            For Each Datei In System.IO.Directory.GetFiles(Ordner_path) : System.IO.File.Delete(Datei) : Next
        Else
            System.IO.Directory.CreateDirectory(Ordner_path)                        ' Ordner erstellen
        End If

        Status.Text = "ADMLT3D"
        Prog_txt_Statusbox = "Berechnungmodell wird generiert!"

        ' Thread zur Projektaufbereitung starten
        Dim Modell_thr As New System.Threading.Thread(AddressOf SELVALIO_Gen_MLT_Modell_erstellen_Thread)
        Dim past As Date
        past = Now

        Status.Show()
        Status.TextBox1.Text = Prog_txt_Statusbox
        Dim temp_Statustext As String
        ' The last text shown is kept so that the text box is rewritten only when the worker
        ' changes Prog_txt_Statusbox.
        temp_Statustext = Prog_txt_Statusbox
        Status.Status.Text = 0
        Status.Refresh()
        ' As a background thread, the worker does not keep the process alive if the application
        ' exits while it runs.
        Modell_thr.IsBackground = True
        Modell_thr.Start() ' Threat starten


        Dim current As Date
        Do
            ' Prog_Progress goes straight into the progress bar, so the worker has to keep it
            ' within the bar's range.
            Status.ProgressBar1.Value = Prog_Progress
            Status.Status.Text = Prog_Progress
            If temp_Statustext <> Prog_txt_Statusbox Then
                Status.TextBox1.Text = Prog_txt_Statusbox
                temp_Statustext = Prog_txt_Statusbox
            End If

            current = Now
            ' Every 30 seconds the status form is hidden and shown again and the timer restarts.
            ' In all other polls the form is refreshed and activated.
            If DateDiff(DateInterval.Second, past, current) > 30 Then
                Status.Hide()
                past = Now
                current = Now
                Status.Show()
            Else
                Status.Refresh()
                Status.Activate()
                Status.ProgressBar1.Refresh()
            End If
            ' Prog_Abort above 0 stops the worker, and the loop ends at the next IsAlive check.
            If Prog_Abort > 0 Then
                Modell_thr.Abort()                ' Bei Fehlermeldung Thread abschießen
            End If
            If Modell_thr.IsAlive = False Then
                Exit Do ' Schleife beenden
            End If
            ' The half-second sleep sets the poll rate. The status form is repainted through the
            ' explicit Refresh calls in this loop.
            System.Threading.Thread.Sleep(500)                          ' 0,5 Sekunde Pause
        Loop
        ' The normal path jumps past the error handler, so the message box appears only on error.
        GoTo Show_end

Error_:
        ' The error path raises Prog_Abort as well. Both paths reset the bar and close the status
        ' form.
        Prog_Abort = 1
        Dim Fehlermeldung As MsgBoxResult
        Fehlermeldung = MessageBox.Show(("Fehler in Modellgenerierung!"))
Show_end:
        Status.ProgressBar1.Value = 0
        Status.Close()

    End Sub

    ''' <summary>
    ''' Worker body. It builds all layers into the shared KnKLS and ElPar arrays, compacts the
    ''' numbering, then saves element and node data. Progress reaches the polling loop through
    ''' Prog_Progress and Prog_txt_Statusbox.
    ''' </summary>
    Public Sub SELVALIO_Gen_MLT_Modell_erstellen_Thread()

        Dim ECKRast(1) As Integer
        Dim Ordner_path As String = Prog_Projekt_Pfad & "Analyse\" & ANA_Name & "\" & ANA_Name & "_ADMLT3D"  ' Definiton des Pfades für die Projektname der FEM_Daten
        Dim ModellVertNum As Integer = ANA_Raster_Mod_Koord(0, 0, 1)
        Dim SchichtNum As Integer = ANA_Aufbau(0, 0)

        ' 1. Parameter einfügen

        ' 2. Berechnungsmodell erstellen
        KgNum = 0                                          ' Knotenzahl auf 0 setzen
        ' KgNum and ZoNum count nodes and elements across all layers. They are reset only here, so
        ' each layer continues the numbering of the one before.
        ZoNum = 0                                          ' Elementzahl auf 0 setzen
        ' KnKLS holds node slots 0 to 999999, with x, y and z in components 1 to 3 under first
        ' index 1. Entry (0, 0, 0) later receives the node count. All layers together must stay
        ' within this bound.
        ReDim KnKLS(1, 999999, 3)
        ' ElPar rows are elements up to MaxElKn. Columns 1 to 3 hold type, material group and
        ' layer, columns 4 to 23 the 20 node numbers, and (0, 0) the element count.
        ReDim ElPar(MaxElKn, 23)                                   ' ElementParameter redimentsionieren
        ' Layers run over rows 1 to SchichtNum - 1 of ANA_Aufbau, with progress set after each
        ' one. With SchichtNum 3, progress reads 50 and then 100. A count of 1 or less builds no
        ' layer.
        For SubSchichtact = 1 To SchichtNum - 1
            SELVALIO_Gen_MLT_Modell_Schicht_generieren(SubSchichtact)                                                             ' Schicht generieren
            Prog_Progress = CInt(SubSchichtact / (SchichtNum - 1) * 100)
        Next
        ' Compaction runs before saving. It removes node numbers that merging left unreferenced
        ' and renumbers the rest, so the arrays passed to the save calls are dense.
        Prog_Progress = 95
        Prog_txt_Statusbox = Prog_txt_Statusbox & vbNewLine & "Knotennummern sortieren!"
        SELVALIO_Gen_MLT_EleDaten_sortieren()

        Prog_txt_Statusbox = Prog_txt_Statusbox & vbNewLine & "Speichern der Modelldaten!"

        ' 1. Speichern der Element-Eckknotendaten
        Prog_Progress = 0
        ' 3. Spreichern der Elementdaten
        AD_DatVerw.SELVALIO_DatV.SELVALIO_Mod_MLT_El_EckKnoten_speichern(ANA_Name, ElPar)
        ' 2. Speichern der Element-Mittelknotendaten UNDEFINIERT
        Prog_Progress = 20
        ' All save calls receive the compacted arrays, and progress values 20 and 50 mark the
        ' steps. The polling loop ends when this method returns.
        AD_DatVerw.SELVALIO_DatV.SELVALIO_Mod_MLT_El_Mittelknoten_speichern(ANA_Name, ElPar)
        ' 1. Spreichern der Knotenkoordinaten
        Prog_Progress = 50
        AD_DatVerw.SELVALIO_DatV.SELVALIO_Mod_MLT_El_Knotenkoord_speichern(ANA_Name, KnKLS)

    End Sub

    ''' <summary>
    ''' Adds one layer to the model: one 20-node element per grid cell, spanning the layer's two
    ''' depths. Each cell gets fresh nodes, so nodes on faces shared by neighbouring cells are
    ''' created twice and merged afterwards. Node and element numbers continue from KgNum and ZoNum.
    ''' The running totals are written to ElPar(0, 0) and KnKLS(0, 0, 0).
    ''' </summary>
    Public Sub SELVALIO_Gen_MLT_Modell_Schicht_generieren(ByVal temp_SubSchicht_act As Integer)

        Dim BuildElementKnoten_act As Integer
        Dim BuildElementKnoten_last As Long
        Dim BuildElementKnoten_Merke As Integer
        Dim BuildElement_act As Integer
        Dim temp_x_Skal As Double
        Dim temp_y_Skal As Double
        Dim temp_z_Skal As Double
        Dim temp_x_Bel As Double
        Dim temp_y_Bel As Double
        Dim temp_z_Bel As Double

        Dim Kg(1, 20) As Integer
        Dim temp_x(2) As Double
        Dim temp_y(2) As Double
        Dim temp_z(2) As Double
        Dim i As Integer

        ' This layer's nodes start after BuildElementKnoten_last. The merge pass compares only
        ' these, so nodes of earlier layers are never merged with this layer's nodes.
        BuildElementKnoten_last = KgNum        ' letzte Knotennummer im Modell vor Blockeinfügung
        BuildElementKnoten_act = KgNum         ' Knotenanzahl vor Blockeinfügung
        ' BKi maps each node number to itself while the node is live, and the merge pass sets
        ' duplicates to 0. It is cleared for every layer.
        ReDim BKi(999999)
        Dim NumRasterKnoten As Integer = CInt(ANA_Raster_Mod_Koord(0, 0, 1))                     ' Rasterknotennummernmenge setzen
        ' Kg has one row per cell; columns 1 to 20 hold that cell's node numbers in element order.
        ReDim Kg(NumRasterKnoten, 20)       ' Rasterinhaltadresse
        For Blocknum = 1 To NumRasterKnoten
            ' Fills BPar with the cell's eight corner coordinates for this layer before any node
            ' of the cell is made.
            Call SELVALIO_Gen_MLT_Modell_Blockparameter(Blocknum, temp_SubSchicht_act)
            ' Blockelement 20-Knoten erstellen

            ' Bodenknoten erstellen
            For i = 1 To 8
                ' Corner i reads x, y and z from BPar(3i - 2) to BPar(3i). Corners 1 to 4 lie at
                ' one depth and corners 5 to 8 at the other, in the same corner order.
                KgNum = KgNum + 1                                                                          ' neue Knoten erstellen
                BuildElementKnoten_act = KgNum                                                                  ' hinzugefügte Knotennummer bestimmen
                BKi(KgNum) = BuildElementKnoten_act
                KnKLS(1, BuildElementKnoten_act, 1) = BPar(1 + (i - 1) * 3)                                                                 ' x-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 2) = BPar(2 + (i - 1) * 3)                                                                 ' y-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 3) = BPar(3 + (i - 1) * 3)                                                                 ' z-Koordinate eintragen
                Kg(Blocknum, i) = BuildElementKnoten_act                                                                      ' Knoten notieren
            Next
            ' Mid-edge nodes 9, 10 and 11 sit halfway along edges 1-2, 2-3 and 3-4 of the first
            ' face.
            For i = 9 To 11
                BuildElementKnoten_act = Kg(Blocknum, i - 8)                                                               ' vorherige Knotennummer bestimmen
                ' neue Knoten erstellen
                temp_x(1) = KnKLS(1, BuildElementKnoten_act, 1)                                                  ' x-Koordinate lesen
                temp_y(1) = KnKLS(1, BuildElementKnoten_act, 2)                                                  ' y-Koordinate lesen
                temp_z(1) = KnKLS(1, BuildElementKnoten_act, 3)                                                  ' z-Koordinate lesen
                BuildElementKnoten_act = Kg(Blocknum, i - 7)                                                               ' vorherige Knotennummer bestimmen
                temp_x(2) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
                temp_y(2) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
                temp_z(2) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen
                KgNum = KgNum + 1                                                                          ' neue Knoten erstellen
                BuildElementKnoten_act = KgNum
                BKi(KgNum) = BuildElementKnoten_act
                KnKLS(1, BuildElementKnoten_act, 1) = (temp_x(1) + temp_x(2)) / 2                                               ' x-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 2) = (temp_y(1) + temp_y(2)) / 2                                               ' y-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 3) = (temp_z(1) + temp_z(2)) / 2                                               ' z-Koordinate eintragen
                Kg(Blocknum, i) = BuildElementKnoten_act                                                                      ' Knoten notieren
            Next
            ' die Ränder

            BuildElementKnoten_act = Kg(Blocknum, 1)                                                                          ' vorherige Knotennummer bestimmen
            ' neue Knoten erstellen
            temp_x(1) = KnKLS(1, BuildElementKnoten_act, 1)                                                                ' x-Koordinate lesen
            temp_y(1) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
            temp_z(1) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen

            BuildElementKnoten_act = Kg(Blocknum, 4)                                                                 ' vorherige Knotennummer bestimmen
            ' neue Knoten erstellen
            temp_x(2) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
            temp_y(2) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
            temp_z(2) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen

            ' Node 12 closes the first face at the middle of edge 4-1.
            KgNum = KgNum + 1                                                                          ' neue Knoten erstellen
            BuildElementKnoten_act = KgNum                                                                         ' hinzugefügte Knotennummer bestimmen
            BKi(KgNum) = BuildElementKnoten_act
            KnKLS(1, BuildElementKnoten_act, 1) = (temp_x(1) + temp_x(2)) / 2                                               ' x-Koordinate eintragen
            KnKLS(1, BuildElementKnoten_act, 2) = (temp_y(1) + temp_y(2)) / 2                                               ' y-Koordinate eintragen
            KnKLS(1, BuildElementKnoten_act, 3) = (temp_z(1) + temp_z(2)) / 2                                               ' z-Koordinate eintragen
            Kg(Blocknum, 12) = BuildElementKnoten_act                                                                            ' Knoten notieren

            ' Nodes 13 to 15 are the midpoints of edges 5-6, 6-7 and 7-8 of the second face.
            For i = 13 To 15
                ' für die Knoten im Block erstellen
                BuildElementKnoten_act = Kg(Blocknum, i - 8)                                                                 ' vorherige Knotennummer bestimmen
                ' neue Knoten erstellen
                temp_x(1) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
                temp_y(1) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
                temp_z(1) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen
                BuildElementKnoten_act = Kg(Blocknum, i - 7)                                                                 ' vorherige Knotennummer bestimmen
                ' neue Knoten erstellen
                temp_x(2) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
                temp_y(2) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
                temp_z(2) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen
                KgNum = KgNum + 1                                                                          ' neue Knoten erstellen
                BuildElementKnoten_act = KgNum                                                                         ' hinzugefügte Knotennummer bestimmen
                BKi(KgNum) = BuildElementKnoten_act
                KnKLS(1, BuildElementKnoten_act, 1) = (temp_x(1) + temp_x(2)) / 2                                               ' x-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 2) = (temp_y(1) + temp_y(2)) / 2                                               ' y-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 3) = (temp_z(1) + temp_z(2)) / 2                                               ' z-Koordinate eintragen
                Kg(Blocknum, i) = BuildElementKnoten_act
                ' Knoten notieren
            Next
            ' die letzte Spalte des Blocks
            BuildElementKnoten_act = Kg(Blocknum, 5)                                                                          ' vorherige Knotennummer bestimmen
            ' neue Knoten erstellen
            temp_x(1) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
            temp_y(1) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
            temp_z(1) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen
            BuildElementKnoten_act = Kg(Blocknum, 8)                                                                 ' vorherige Knotennummer bestimmen
            ' neue Knoten erstellen
            temp_x(2) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
            temp_y(2) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
            temp_z(2) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen

            ' Node 16 is the midpoint of edge 8-5.
            KgNum = KgNum + 1                                                                          ' neue Knoten erstellen
            BuildElementKnoten_act = KgNum                                                                         ' hinzugefügte Knotennummer bestimmen
            BKi(KgNum) = BuildElementKnoten_act
            KnKLS(1, BuildElementKnoten_act, 1) = (temp_x(1) + temp_x(2)) / 2                                               ' x-Koordinate eintragen
            KnKLS(1, BuildElementKnoten_act, 2) = (temp_y(1) + temp_y(2)) / 2                                               ' y-Koordinate eintragen
            KnKLS(1, BuildElementKnoten_act, 3) = (temp_z(1) + temp_z(2)) / 2                                               ' z-Koordinate eintragen
            Kg(Blocknum, 16) = BuildElementKnoten_act                                    ' Knoten notieren
            ' die Knoten im Block ab Spalte 2
            For i = 17 To 20
                ' Nodes 17 to 20 are the midpoints of the edges joining the faces (1-5, 2-6, 3-7
                ' and 4-8), which completes the 20-node set.
                BuildElementKnoten_act = Kg(Blocknum, i - 16)                                                                 ' vorherige Knotennummer bestimmen
                ' neue Knoten erstellen
                temp_x(1) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
                temp_y(1) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
                temp_z(1) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen
                BuildElementKnoten_act = Kg(Blocknum, i - 12)                                                                 ' vorherige Knotennummer bestimmen
                ' neue Knoten erstellen
                temp_x(2) = KnKLS(1, BuildElementKnoten_act, 1)                                                                 ' x-Koordinate lesen
                temp_y(2) = KnKLS(1, BuildElementKnoten_act, 2)                                                                 ' y-Koordinate lesen
                temp_z(2) = KnKLS(1, BuildElementKnoten_act, 3)                                                                 ' z-Koordinate lesen
                KgNum = KgNum + 1                                                                          ' neue Knoten erstellen
                BuildElementKnoten_act = KgNum                                                                         ' hinzugefügte Knotennummer bestimmen
                BKi(KgNum) = BuildElementKnoten_act
                KnKLS(1, BuildElementKnoten_act, 1) = (temp_x(1) + temp_x(2)) / 2                                               ' x-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 2) = (temp_y(1) + temp_y(2)) / 2                                               ' y-Koordinate eintragen
                KnKLS(1, BuildElementKnoten_act, 3) = (temp_z(1) + temp_z(2)) / 2                                               ' z-Koordinate eintragen
                Kg(Blocknum, i) = BuildElementKnoten_act                              ' Knoten notieren
            Next
        Next

        ' Bodendreieckselement-Blockzuweisung
        ReDim BEi(MaxElKn)
        ' One element is made per cell, numbered on from ZoNum. BEi records each element number
        ' made in this call at its own index.
        For Blocknum = 1 To NumRasterKnoten
            ' Ziegelelemente erstellen
            ZoNum = ZoNum + 1                                                  ' Elementanzahl erhöhen
            BuildElement_act = ZoNum
            BEi(ZoNum) = BuildElement_act                                                                ' hinzugefügte Elementnummer bestimmen
            ' Fülle Elementdaten
            ElPar(BuildElement_act, 1) = 22                       ' Elementtyp in ElPar(,1) notieren
            ' Fülle Angaben zur zugewiesenen Materialgruppe
            ElPar(BuildElement_act, 2) = 0                                                                    ' Materialgruppe 0
            ' Fülle Angaben zur zugewiesenen Schicht
            ElPar(BuildElement_act, 3) = temp_SubSchicht_act
            ' Columns 4 to 23 take the cell's nodes 1 to 20 in order, so column 3 + k holds node
            ' k. The merge pass and SELVALIO_Gen_MLT_EleDaten_sortieren scan exactly these
            ' columns.
            ElPar(BuildElement_act, 4) = Kg(Blocknum, 1)
            ElPar(BuildElement_act, 5) = Kg(Blocknum, 2)
            ElPar(BuildElement_act, 6) = Kg(Blocknum, 3)
            ElPar(BuildElement_act, 7) = Kg(Blocknum, 4)
            ElPar(BuildElement_act, 8) = Kg(Blocknum, 5)
            ElPar(BuildElement_act, 9) = Kg(Blocknum, 6)
            ElPar(BuildElement_act, 10) = Kg(Blocknum, 7)
            ElPar(BuildElement_act, 11) = Kg(Blocknum, 8)
            ElPar(BuildElement_act, 12) = Kg(Blocknum, 9)
            ElPar(BuildElement_act, 13) = Kg(Blocknum, 10)
            ElPar(BuildElement_act, 14) = Kg(Blocknum, 11)
            ElPar(BuildElement_act, 15) = Kg(Blocknum, 12)
            ElPar(BuildElement_act, 16) = Kg(Blocknum, 13)
            ElPar(BuildElement_act, 17) = Kg(Blocknum, 14)
            ElPar(BuildElement_act, 18) = Kg(Blocknum, 15)
            ElPar(BuildElement_act, 19) = Kg(Blocknum, 16)
            ElPar(BuildElement_act, 20) = Kg(Blocknum, 17)
            ElPar(BuildElement_act, 21) = Kg(Blocknum, 18)
            ElPar(BuildElement_act, 22) = Kg(Blocknum, 19)
            ElPar(BuildElement_act, 23) = Kg(Blocknum, 20)
        Next

        ' Each live node of this layer is compared with every later one. A pair counts as the same
        ' point when the summed absolute differences of x, y and z are below 0.0001. Two cells
        ' sharing a face give 8 such pairs (4 corners and 4 edge midpoints), so their 40 nodes
        ' reduce to 32 referenced ones.
        For Knotennum = CInt(BuildElementKnoten_last + 1) To KgNum
            BuildElementKnoten_act = BKi(Knotennum)
            If BuildElementKnoten_act <> 0 Then
                temp_x_Skal = KnKLS(1, BuildElementKnoten_act, 1)                                                                ' x-Koordinate lesen
                temp_y_Skal = KnKLS(1, BuildElementKnoten_act, 2)                                                                ' y-Koordinate lesen
                temp_z_Skal = KnKLS(1, BuildElementKnoten_act, 3)                                                                ' z-Koordinate lesen
                For Knotennum2 = Knotennum + 1 To KgNum
                    BuildElementKnoten_Merke = BKi(Knotennum2)
                    If BuildElementKnoten_Merke <> 0 Then
                        temp_x_Bel = KnKLS(1, BuildElementKnoten_Merke, 1)                                                                ' x-Koordinate lesen
                        temp_y_Bel = KnKLS(1, BuildElementKnoten_Merke, 2)                                                                ' y-Koordinate lesen
                        temp_z_Bel = KnKLS(1, BuildElementKnoten_Merke, 3)                                                                ' z-Koordinate lesen
                        If Math.Abs(temp_x_Bel - temp_x_Skal) + Math.Abs(temp_y_Bel - temp_y_Skal) + Math.Abs(temp_z_Bel - temp_z_Skal) < 0.0001 Then
                            ' Knotennummer zum temp_x_Skal gefunden
                            For Eleman_act = 1 To ZoNum
                                ' Every reference to the duplicate in the listed elements is
                                ' rewritten to the kept node. Each duplicate therefore costs a
                                ' scan of all elements.
                                BuildElement_act = BEi(Eleman_act)

                                For i = 1 To 20
                                    If ElPar(BuildElement_act, 3 + i) = BuildElementKnoten_Merke Then
                                        ElPar(BuildElement_act, 3 + i) = BuildElementKnoten_act
                                    End If
                                Next
                            Next
                            ' The lower-numbered node is kept. Setting BKi to 0 removes the
                            ' duplicate from all later comparisons, both as the node being checked
                            ' and as a candidate. Its coordinates stay in KnKLS until
                            ' SELVALIO_Gen_MLT_EleDaten_sortieren drops nodes that no element
                            ' references.
                            BKi(Knotennum2) = 0
                            BuildElementKnoten_Merke = 0
                        End If
                    End If
                Next Knotennum2
            End If
        Next Knotennum
        ' The totals are kept in row and element 0. SELVALIO_Gen_MLT_EleDaten_sortieren reads its
        ' node and element counts from these entries.
        ElPar(0, 0) = ZoNum                                                                    ' ElPar mit Elementmenge ergänzen
        KnKLS(0, 0, 0) = KgNum                                                                 ' KnKLS mit Knotenmenge ergänzen

    End Sub

    ''' <summary>
    ''' Fills BPar for one cell and layer. Entries 1 to 12 give corners 1 to 4 at z = -column 5 /
    ''' 1000 of the layer row, and entries 13 to 24 give the same x and y at z = -(column 5 - column
    ''' 4) / 1000. Example: column 5 = 450 and column 4 = 150 give z = -0.45 for the first face and
    ''' -0.30 for the second.
    ''' </summary>
    Public Sub SELVALIO_Gen_MLT_Modell_Blockparameter(ByVal temp_Raster_Nr As Integer, ByVal temp_SubSchicht_act As Integer)

        Dim temp_z_Skal As Double
        ' Blockparameter eintragen
        temp_z_Skal = ANA_Aufbau(temp_SubSchicht_act, 5) / 1000
        BPar(1) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 1))  ' x-Koordinate
        BPar(2) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 2))  ' y-Koordinate
        BPar(3) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000    ' -z-Koordinate
        BPar(4) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 1))  ' x-Koordinate
        BPar(5) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 2))  ' y-Koordinate
        BPar(6) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000    ' -z-Koordinate
        BPar(7) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 1))  ' x-Koordinate
        BPar(8) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 2))  ' y-Koordinate
        BPar(9) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000    ' -z-Koordinate
        BPar(10) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 1))  ' x-Koordinate
        BPar(11) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 2))  ' y-Koordinate
        BPar(12) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000    ' -z-Koordinate

        BPar(13) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 1))  ' x-Koordinate
        BPar(14) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 2))  ' y-Koordinate
        BPar(15) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 ' -z-Koordinate
        BPar(16) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 1))  ' x-Koordinate
        BPar(17) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 2))  ' y-Koordinate
        BPar(18) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 ' -z-Koordinate
        BPar(19) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 1))  ' x-Koordinate
        BPar(20) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 2))  ' y-Koordinate
        BPar(21) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 ' -z-Koordinate
        BPar(22) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 1))  ' x-Koordinate
        BPar(23) = (ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 2))  ' y-Koordinate
        BPar(24) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 ' -z-Koordinate

        ' Entries 25 to 48 are zeroed so that no values from the previous cell remain in the
        ' shared BPar.
        BPar(25) = CDbl(0)  ' Grenzbedingung 1
        BPar(26) = CDbl(0)  ' Grenzbedingung 1
        BPar(27) = CDbl(0)  ' Grenzbedingung 1
        BPar(28) = CDbl(0)  ' Grenzbedingung 1
        BPar(29) = CDbl(0)  ' Grenzbedingung 1
        BPar(30) = CDbl(0)  ' Grenzbedingung 1
        For i = 31 To 48
            BPar(i) = CDbl(0)
        Next
    End Sub

    ''' <summary>
    ''' Compacts the node numbering after all layers are built. A node counts as used when any
    ''' element lists it in columns 4 to 23. Used nodes get new numbers 1, 2, 3 and so on in their
    ''' old order, element references are rewritten to match, and unused nodes, such as those merged
    ''' away, are dropped. KgNum and ZoNum take the new totals at the end.
    ''' </summary>
    Public Sub SELVALIO_Gen_MLT_EleDaten_sortieren()

        ' KnE(n) = 1 marks node n as referenced. The array is sized from KgNum, which each layer
        ' also stores in KnKLS(0, 0, 0).
        Dim KnE(KgNum) As Integer
        Dim ElPar_vari As Integer
        Dim KnKLS_vari(,,) As Double = New Double(0, 0, 0) {}
        Dim ElPar_vari2(,) As Integer = New Integer(0, 0) {}
        Dim KnNumber_new As Long
        Dim ElNumber_vari As Integer
        Dim AnzahlKn_neu As Integer
        Dim i As Integer
        Dim Knummer As Integer
        Dim j As Integer

        ' alle Element-Knoten eines Rastersystems löschen

        For Eleman_act = 1 To KnKLS(0, 0, 0)
            ' Here Eleman_act runs over node numbers and Knotennum over elements. Every node is
            ' checked against all 20 node columns of every element.
            For Knotennum = 1 To ElPar(0, 0)
                For i = 4 To 23
                    If ElPar(Knotennum, i) = Eleman_act Then
                        KnE(Eleman_act) = 1
                    End If
                Next
            Next
        Next

        ' ElPar_vari counts the unreferenced nodes. Example: 40 nodes with 8 merged away give 8
        ' unused nodes and KnNumber_new = 32.
        For Knotennum = 1 To KnKLS(0, 0, 0)
            If KnE(Knotennum) = 0 Then
                ElPar_vari = ElPar_vari + 1
            End If
        Next
        KnNumber_new = KnKLS(0, 0, 0) - ElPar_vari
        ElNumber_vari = ElPar(0, 0)

        ' Daten in Hilfgröße kopieren
        KnKLS_vari = KnKLS
        ' These assignments copy array references. The ReDims below then give KnKLS and ElPar new
        ' arrays, so KnKLS_vari and ElPar_vari2 keep the old data for reading.
        ElPar_vari2 = ElPar
        ' KnKLS
        ReDim KnKLS(6, KnNumber_new, 12)
        ' ElPar is reallocated empty and refilled: node columns in the loop below, columns 1 to 3
        ' afterwards.
        ReDim ElPar(ElNumber_vari, 23)

        AnzahlKn_neu = 0
        ' Old numbers are scanned in ascending order, so the new numbers keep the relative order.
        ' Example: if old nodes 1 to 20 are used, 21 is merged away and 22 is used, then node 22
        ' becomes 21.
        For Knotennum = 1 To KnKLS_vari(0, 0, 0)
            If KnE(Knotennum) = 1 Then

                AnzahlKn_neu = AnzahlKn_neu + 1
                Knummer = Knotennum
                ' References are looked up in the old copy and written to the new ElPar, so a
                ' freshly written new number is never mistaken for an old one. Each kept node
                ' scans all elements.
                For Eleman_act = 1 To ElPar_vari2(0, 0)
                    For j = 4 To 23
                        If ElPar_vari2(Eleman_act, j) = Knummer Then
                            ElPar(Eleman_act, j) = AnzahlKn_neu
                        End If
                    Next
                Next
                KnKLS(1, AnzahlKn_neu, 1) = KnKLS_vari(1, Knummer, 1)
                KnKLS(1, AnzahlKn_neu, 2) = KnKLS_vari(1, Knummer, 2)
                KnKLS(1, AnzahlKn_neu, 3) = KnKLS_vari(1, Knummer, 3)

            End If
        Next

        ' Type, group and layer columns are copied unchanged, because the renumbering loop writes
        ' only columns 4 to 23.
        For Eleman_act = 1 To ElPar_vari2(0, 0)
            ElPar(Eleman_act, 1) = ElPar_vari2(Eleman_act, 1)             ' Elementtypnummer eintragen
            ElPar(Eleman_act, 2) = ElPar_vari2(Eleman_act, 2)             ' Elementgruppendummer eintragen
            ElPar(Eleman_act, 3) = ElPar_vari2(Eleman_act, 3)             ' Elementschichtdummer eintragen
        Next


        ' The counts go into the index-0 entries read by the save routines. KgNum and ZoNum take
        ' the compacted totals so that the module counters match the arrays.
        ElPar(0, 0) = ElPar_vari2(0, 0)                       ' Elementzahl eintragen
        KnKLS(0, 0, 0) = AnzahlKn_neu                          ' KnotenzahlmenNUM eintragen
        ZoNum = ElPar(0, 0)
        KgNum = KnKLS(0, 0, 0)

    End Sub

End Module
