' Turns a mouse click on the rendered 3D result picture into a picked hexahedral element and face,
' highlights that face, and uses the pick to set up the diagram form.
' SELVALIO_3D_Diagramm_El_Auswahl calls SELVALIO_3D_Element_suchen and appends the returned
' element and face numbers as a new row of ANA2_DataGrid. SELVALIO_3D_Diagramm_aufbereiten
' dispatches on the diagram type. T1 reads that grid's first row to offer two axes in
' ANA2_Combo_DEbene, and T2 turns the chosen axis into min/max section options in ANA2_Combo_AW1.
' The search and drawing depend on shared view state in Mod_6 (display list, rotation angles,
' offsets, deformation factor, selection mode), so they must match what was used to render the
' picture.
Option Explicit On
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports AD_0
Imports MELSADEX

Partial Module SELVALIO_3D_Visualisierung


#Region "Element anklicken und Auswählen (Auswerteebenen festlegen)"

    ''' <summary>
    ''' Liefert beim Klick der Mouse die Nummer des angeklickten Elementes 
    ''' und passt die rote Ellipse an die angeklickte Position an
    ''' </summary>
    ''' <param name="temp_M_PosX">X-POS des Mouseklicks</param>
    ''' <param name="temp_M_PosY">Y-POS des Mouseklicks</param>
    ''' <param name="temp_El_Nr">Das angeklickte Element</param>
    Public Sub SELVALIO_3D_Element_suchen(ByVal temp_M_PosX As Integer,
                                     ByVal temp_M_PosY As Integer,
                                     ByRef temp_El_Nr As Integer, ByRef Fl_index As Integer, ByRef PicBox_Erg3D As PictureBox)

        'Die Größe des Darastellungsfeldes
        Dim Dim_Dreh(6) As Double
        Dim Dim_x As Integer
        Dim Dim_y As Integer

        Dim X As Integer
        Dim Y As Integer
        Dim ZP As Integer

        Dim temp_k(8) As ZendeZa.GFX_Point3D
        Dim temp_p As ZendeZa.GFX_Point3D
        Dim temp_Ansicht(6, 4) As Integer

        Dim temp_Dim As Integer

        Dim Flaechen_ZP(6) As Double
        Dim Flaechen_l(6) As Integer
        Dim temp_z As Double
        Dim temp_z_min As Integer
        Dim E_Nr As Integer

        Dim X3D(8, 3) As Double

        Dim temp_Punkt As ZendeZa.GFX_Point3D
        Dim temp_Punkt_array(8) As ZendeZa.GFX_Point3D

        Dim x_y(2) As Integer

        Dim Kn_Nr As Integer

        Dim Flaeche_Z As Integer


        'Progressbar
        Dim F_ProgressBar As New F_AD_ProgressBar_
        ' The search runs synchronously on the calling thread, so Refresh is needed to paint the
        ' progress label before the element loop starts.
        F_ProgressBar.Label_ProgBar.Text = "Suche nach angeklicktem Element !"
        F_ProgressBar.ProgBar.Value = 0
        F_ProgressBar.Show()
        Threading.Thread.Sleep(200)
        F_ProgressBar.Refresh()

        ' Indices 1 and 2 hold X and Y, with index 0 unused, matching columns 1 and 2 of the
        ' corner array passed with it to FEM3D_Punkt_Polygon.
        x_y(1) = temp_M_PosX
        x_y(2) = temp_M_PosY


        ' The same image size is passed to GFX_Koord_Transform below, so projected corners land in
        ' the pixel space of the clicked picture.
        Dim bezug_X As Integer = ANA_temp_PicBox.Image.Width
        Dim bezug_Y As Integer = ANA_temp_PicBox.Image.Height

        Dim bezug_X_A As Integer = bezug_X
        Dim bezug_Y_A As Integer = bezug_Y

        ' This bitmap becomes the displayed image when an element is hit and is disposed when
        ' nothing is hit.
        Dim bm_flg As New Bitmap(bezug_X, bezug_Y)
        Dim gf_flg As Graphics = Graphics.FromImage(bm_flg)

        Dim Stift_4 As New Pen(Color.Red)
        Dim Stift_6 As New Pen(Color.LightCoral)
        Dim Pinsel_2 As New SolidBrush(Color.LightCoral)

        Stift_6.DashStyle = DashStyle.Dot


        'Das aktuelle Bild einlesen
        If Mod_6.ANA_Ele_Auswahl_index = 0 Then gf_flg.DrawImage(ANA_temp_PicBox.Image, 0, 0)
        ' With selection index 1 the copy starts from the second picture box, whose image is also
        ' replaced by the highlighted result below, so highlights of earlier picks stay visible.
        If Mod_6.ANA_Ele_Auswahl_index = 1 Then gf_flg.DrawImage(ANA_temp_PicBox_2.Image, 0, 0)


        Dim FEM3D_LLS_r As Double = MELSADEX.Mod_1.Pa(1)
        Dim FEM3D_QS_r As Double = MELSADEX.Mod_1.Pa(4)

        ' ANA_Elemente_Darst(0) holds the count and entries 1 to count hold element numbers; the
        ' first element in this order whose face contains the click wins, even if another listed
        ' element overlaps it.
        For i_El As Integer = 1 To Mod_6.ANA_Elemente_Darst(0)

            Dim temp_e = Mod_6.ANA_Elemente_Darst(i_El)

            ' Only elements whose first parameter equals 22 are tested; their eight node numbers
            ' sit in parameters 4 to 11 and are used as absolute values.
            Select Case MELSADEX.Mod_1.ElPar(temp_e, 1)
                Case 22

                    ' With a deformation factor of 0 the undeformed node coordinates from KnKLS
                    ' are used.
                    If Mod_6.ANA_AOptionen(5) = 0 Then
                        For i_temp = 1 To 8
                            X3D(i_temp, 1) = MELSADEX.Mod_1.KnKLS(1, Math.Abs(MELSADEX.Mod_1.ElPar(temp_e, 3 + i_temp)), 1)
                            X3D(i_temp, 2) = MELSADEX.Mod_1.KnKLS(1, Math.Abs(MELSADEX.Mod_1.ElPar(temp_e, 3 + i_temp)), 2)
                            X3D(i_temp, 3) = MELSADEX.Mod_1.KnKLS(1, Math.Abs(MELSADEX.Mod_1.ElPar(temp_e, 3 + i_temp)), 3)
                        Next
                    End If

                    ' Otherwise each coordinate is shifted by its node displacement times the
                    ' factor, e.g. x = 2.0, displacement 0.01, factor 100 gives 3.0, so the hit
                    ' test matches a deformed rendering.
                    If Mod_6.ANA_AOptionen(5) <> 0 Then
                        For i_temp = 1 To 8
                            Kn_Nr = Math.Abs(MELSADEX.Mod_1.ElPar(temp_e, 3 + i_temp))
                            X3D(i_temp, 1) = MELSADEX.Mod_1.KnKLS(1, Kn_Nr, 1) + Mod_6.ANA_V_XYZ(Kn_Nr, 1) * Mod_6.ANA_AOptionen(5)
                            X3D(i_temp, 2) = MELSADEX.Mod_1.KnKLS(1, Kn_Nr, 2) + Mod_6.ANA_V_XYZ(Kn_Nr, 2) * Mod_6.ANA_AOptionen(5)
                            X3D(i_temp, 3) = MELSADEX.Mod_1.KnKLS(1, Kn_Nr, 3) + Mod_6.ANA_V_XYZ(Kn_Nr, 3) * Mod_6.ANA_AOptionen(5)
                        Next
                    End If

                    ' Rows 1 to 8 of X3D become zero-based points 0 to 7, which is why the face
                    ' table below uses corner indices 0 to 7.
                    temp_Punkt_array = {New ZendeZa.GFX_Point3D(X3D(1, 1), X3D(1, 2), X3D(1, 3)),
                                         New ZendeZa.GFX_Point3D(X3D(2, 1), X3D(2, 2), X3D(2, 3)),
                                         New ZendeZa.GFX_Point3D(X3D(3, 1), X3D(3, 2), X3D(3, 3)),
                                         New ZendeZa.GFX_Point3D(X3D(4, 1), X3D(4, 2), X3D(4, 3)),
                                         New ZendeZa.GFX_Point3D(X3D(5, 1), X3D(5, 2), X3D(5, 3)),
                                         New ZendeZa.GFX_Point3D(X3D(6, 1), X3D(6, 2), X3D(6, 3)),
                                         New ZendeZa.GFX_Point3D(X3D(7, 1), X3D(7, 2), X3D(7, 3)),
                                         New ZendeZa.GFX_Point3D(X3D(8, 1), X3D(8, 2), X3D(8, 3))}

                    ' Six faces given as four corner indices each: face 0 uses corners 0 to 3 and
                    ' face 5 uses corners 4 to 7. Faces 1 and 2 and faces 3 and 4 each use
                    ' opposite corner groups. These face numbers are returned through Fl_index and
                    ' paired in T1 and T2.
                    temp_Ansicht = New Integer(,) {{0, 1, 2, 3},
                                    {0, 4, 5, 1},
                                    {3, 2, 6, 7},
                                    {0, 4, 7, 3},
                                    {1, 5, 6, 2},
                                    {4, 5, 6, 7}}
                    ' Each corner is rotated about X, Y and Z in that order by ANA_AWinkel(1) to
                    ' (3), then mapped to image coordinates using the image size and
                    ' ANA_AOptionen(1) and (2).
                    For i = 0 To 7
                        temp_p = temp_Punkt_array(i)
                        temp_k(i) = (temp_p.GFX_RotateX(Mod_6.ANA_AWinkel(1)).GFX_RotateY(Mod_6.ANA_AWinkel(2)).GFX_RotateZ(Mod_6.ANA_AWinkel(3)))
                        temp_k(i) = temp_k(i).GFX_Koord_Transform(bezug_X, bezug_Y, Mod_6.ANA_AOptionen(1), Mod_6.ANA_AOptionen(2))
                    Next
                    ' A face's depth is the mean Z of its four projected corners; Flaechen_l
                    ' carries the face number through the sort.
                    For i = 0 To 5
                        Flaechen_ZP(i) = (temp_k(temp_Ansicht(i, 0)).Z + temp_k(temp_Ansicht(i, 1)).Z +
                                       temp_k(temp_Ansicht(i, 2)).Z + temp_k(temp_Ansicht(i, 3)).Z) / 4
                        Flaechen_l(i) = i
                    Next

                    ' Selection sort into descending mean Z, swapping depth and face number
                    ' together; e.g. means {3,1,5,2,4,0} for faces 0 to 5 give the order
                    ' 2,4,0,3,1,5.
                    For i = 0 To 4
                        temp_z_min = i
                        For i1 = (i + 1) To 5
                            If Flaechen_ZP(i1) > Flaechen_ZP(temp_z_min) Then temp_z_min = i1
                        Next i1

                        If temp_z_min <> i Then
                            temp_z = Flaechen_ZP(i)
                            Flaechen_ZP(i) = Flaechen_ZP(temp_z_min)
                            Flaechen_ZP(temp_z_min) = temp_z
                            temp_z = Flaechen_l(i)
                            Flaechen_l(i) = Flaechen_l(temp_z_min)
                            Flaechen_l(temp_z_min) = temp_z
                        End If
                    Next i

                    ' Only the three faces with the smallest mean Z are hit-tested, starting with
                    ' the smallest, so where their projections overlap the face with the lowest Z
                    ' is picked.
                    For i1 = 5 To 3 Step -1
                        Flaeche_Z = Flaechen_l(i1)
                        Dim temp_PktA(3, 2) As Integer
                        ' The pan offsets ANA_AOptionen(3) and (4) are added to each corner; rows
                        ' 0 to 3 hold the corners and columns 1 and 2 hold X and Y, as the
                        ' point-in-polygon test expects.
                        temp_PktA(0, 1) = temp_k(temp_Ansicht(Flaeche_Z, 0)).X + Mod_6.ANA_AOptionen(3)
                        temp_PktA(0, 2) = temp_k(temp_Ansicht(Flaeche_Z, 0)).Y + Mod_6.ANA_AOptionen(4)
                        temp_PktA(1, 1) = temp_k(temp_Ansicht(Flaeche_Z, 1)).X + Mod_6.ANA_AOptionen(3)
                        temp_PktA(1, 2) = temp_k(temp_Ansicht(Flaeche_Z, 1)).Y + Mod_6.ANA_AOptionen(4)
                        temp_PktA(2, 1) = temp_k(temp_Ansicht(Flaeche_Z, 2)).X + Mod_6.ANA_AOptionen(3)
                        temp_PktA(2, 2) = temp_k(temp_Ansicht(Flaeche_Z, 2)).Y + Mod_6.ANA_AOptionen(4)
                        temp_PktA(3, 1) = temp_k(temp_Ansicht(Flaeche_Z, 3)).X + Mod_6.ANA_AOptionen(3)
                        temp_PktA(3, 2) = temp_k(temp_Ansicht(Flaeche_Z, 3)).Y + Mod_6.ANA_AOptionen(4)

                        'Prüfen ob die angeklickte Position innerhalb der Fläche liegt
                        If ZendeZa.FEM_Transform3D.FEM3D_Punkt_Polygon(x_y, temp_PktA) = True Then

                            ' On the first hit the element number and face index are stored and
                            ' GoTo leaves both loops, so temp_k, Flaechen_l and temp_Ansicht still
                            ' hold the hit element's data for drawing.
                            temp_El_Nr = temp_e

                            ZP = Flaeche_Z

                            GoTo Aussprung
                        End If

                    Next i1

            End Select

        Next i_El

' Reached by the jump or after all elements. temp_El_Nr is not cleared on entry, so the hit check
' below relies on the caller passing 0, as SELVALIO_3D_Diagramm_El_Auswahl does with its new
' local.
Aussprung:

        'Das angekickte Element in der Grafik aufzeigen
        If temp_El_Nr > 0 Then

            ' In single-element mode all six faces of the hit element are outlined with the dotted
            ' light coral pen, in sorted depth order.
            If Mod_6.ANA_Ele_Auswahl_index = 0 Then
                For i As Integer = 0 To 5
                    Flaeche_Z = Flaechen_l(i)
                    Dim temp_PktA(3, 2) As Integer
                    temp_PktA(0, 1) = temp_k(temp_Ansicht(Flaeche_Z, 0)).X + Mod_6.ANA_AOptionen(3)
                    temp_PktA(0, 2) = temp_k(temp_Ansicht(Flaeche_Z, 0)).Y + Mod_6.ANA_AOptionen(4)
                    temp_PktA(1, 1) = temp_k(temp_Ansicht(Flaeche_Z, 1)).X + Mod_6.ANA_AOptionen(3)
                    temp_PktA(1, 2) = temp_k(temp_Ansicht(Flaeche_Z, 1)).Y + Mod_6.ANA_AOptionen(4)
                    temp_PktA(2, 1) = temp_k(temp_Ansicht(Flaeche_Z, 2)).X + Mod_6.ANA_AOptionen(3)
                    temp_PktA(2, 2) = temp_k(temp_Ansicht(Flaeche_Z, 2)).Y + Mod_6.ANA_AOptionen(4)
                    temp_PktA(3, 1) = temp_k(temp_Ansicht(Flaeche_Z, 3)).X + Mod_6.ANA_AOptionen(3)
                    temp_PktA(3, 2) = temp_k(temp_Ansicht(Flaeche_Z, 3)).Y + Mod_6.ANA_AOptionen(4)

                    Dim punktliste_ellipse_L2(3) As Point
                    punktliste_ellipse_L2(0).X = temp_PktA(0, 1)
                    punktliste_ellipse_L2(0).Y = temp_PktA(0, 2)
                    punktliste_ellipse_L2(1).X = temp_PktA(1, 1)
                    punktliste_ellipse_L2(1).Y = temp_PktA(1, 2)
                    punktliste_ellipse_L2(2).X = temp_PktA(2, 1)
                    punktliste_ellipse_L2(2).Y = temp_PktA(2, 2)
                    punktliste_ellipse_L2(3).X = temp_PktA(3, 1)
                    punktliste_ellipse_L2(3).Y = temp_PktA(3, 2)

                    gf_flg.DrawPolygon(Stift_6, punktliste_ellipse_L2)
                Next

            End If

            ' ZP holds the hit face index 0 to 5, which is also handed back to the caller through
            ' Fl_index.
            Flaeche_Z = ZP

            Fl_index = ZP


            ' The hit face is filled and then outlined in red after the dotted outlines, so it is
            ' drawn on top of them.
            Dim punktliste_ellipse(3) As Point
            punktliste_ellipse(0).X = temp_k(temp_Ansicht(Flaeche_Z, 0)).X + Mod_6.ANA_AOptionen(3)
            punktliste_ellipse(0).Y = temp_k(temp_Ansicht(Flaeche_Z, 0)).Y + Mod_6.ANA_AOptionen(4)
            punktliste_ellipse(1).X = temp_k(temp_Ansicht(Flaeche_Z, 1)).X + Mod_6.ANA_AOptionen(3)
            punktliste_ellipse(1).Y = temp_k(temp_Ansicht(Flaeche_Z, 1)).Y + Mod_6.ANA_AOptionen(4)
            punktliste_ellipse(2).X = temp_k(temp_Ansicht(Flaeche_Z, 2)).X + Mod_6.ANA_AOptionen(3)
            punktliste_ellipse(2).Y = temp_k(temp_Ansicht(Flaeche_Z, 2)).Y + Mod_6.ANA_AOptionen(4)
            punktliste_ellipse(3).X = temp_k(temp_Ansicht(Flaeche_Z, 3)).X + Mod_6.ANA_AOptionen(3)
            punktliste_ellipse(3).Y = temp_k(temp_Ansicht(Flaeche_Z, 3)).Y + Mod_6.ANA_AOptionen(4)

            gf_flg.FillPolygon(Pinsel_2, punktliste_ellipse)
            gf_flg.DrawPolygon(Stift_4, punktliste_ellipse)

            ' The bitmap is handed to the picture box (and in mode 1 also to ANA_temp_PicBox_2),
            ' so it is not disposed here.
            If Mod_6.ANA_Ele_Auswahl_index = 0 Then PicBox_Erg3D.Image = bm_flg
            If Mod_6.ANA_Ele_Auswahl_index = 1 Then
                PicBox_Erg3D.Image = bm_flg
                ANA_temp_PicBox_2.Image = bm_flg
            End If
        Else 'Falls was schief geht und nicht angeklickt werden kann !

            ' With no hit the unchanged base image is shown again and the unused bitmap is
            ' released.
            If Mod_6.ANA_Ele_Auswahl_index = 0 Then PicBox_Erg3D.Image = ANA_temp_PicBox.Image
            If Mod_6.ANA_Ele_Auswahl_index = 1 Then
                PicBox_Erg3D.Image = ANA_temp_PicBox_2.Image
            End If
            bm_flg.Dispose()

        End If

        ' The graphics object, pens and brush are released on both paths before the progress form
        ' closes.
        gf_flg.Dispose()
        Stift_4.Dispose()
        Stift_6.Dispose()
        Pinsel_2.Dispose()

        F_ProgressBar.Close()

        Exit Sub

    End Sub

#End Region

    'Auswahl von Elemente und Festlegung von den Richtungen bzw. Ebenne und der Snittlage
    Public Sub SELVALIO_3D_Diagramm_El_Auswahl(ByVal temp_M_PosX As Integer, ByVal temp_M_PosY As Integer, ByRef F_ANA_3D_ErgVisual As F_ANA_3D_ErgVisual_, ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)

        Dim X_Pos As Integer = temp_M_PosX
        Dim Y_Pos As Integer = temp_M_PosY

        ' El_Nr starts at 0, which the search requires to report "no hit" correctly.
        Dim El_Nr As Integer
        Dim El_FlNr As Integer
        Dim l_index As Integer = -1

        'Welches Element wurde angeklickt!
        SELVALIO_3D_Element_suchen(X_Pos, Y_Pos, El_Nr, El_FlNr, F_ANA_3D_ErgVisual.PicBox)

        ' The display update runs after the search whatever its result, with l_index still -1.
        SELVALIO_3D_Darstellung_akt(l_index, F_ANA_3D_ErgVisual)

        If El_Nr > 0 Then
            Dim A_index As Integer
            ' A row is appended by raising RowCount by one, so the new row's zero-based index is
            ' A_index - 1. Clicking the same element again adds a duplicate row.
            A_index = F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount
            A_index += 1
            F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = A_index

            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(A_index - 1).Cells(0).Value = El_Nr      'Elementnummer
            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(A_index - 1).Cells(1).Value = El_FlNr    'Fläche

        End If

    End Sub

    ''' <summary>
    ''' Die Festlegung, welche Größe des Diagramms und wie die Auswerteebene Festgelegt
    ''' </summary>
    Public Sub SELVALIO_3D_Diagramm_aufbereiten(ByVal temp_Dia_index As Integer, ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)

        'Diagrammtyp 1: Element mit verschiedenen Orientierungen
        If temp_Dia_index = 0 Then
            ' Indices 0 to 3 select a diagram type; any other value changes nothing. Index 3 runs
            ' T4 and then T5.
            SELVALIO_3D_Diagramm_T1(F_ANA_3D_Diagramm)
        End If
        'Diagrammtyp 2: Element in einer Schnittebene
        If temp_Dia_index = 1 Then
            SELVALIO_3D_Diagramm_T2(F_ANA_3D_Diagramm)
        End If
        'Diagrammtyp 3: Mehrere Elemente in einer Schnittebene
        If temp_Dia_index = 2 Then
            SELVALIO_3D_Diagramm_T3(F_ANA_3D_Diagramm)
        End If
        'Diagrammtyp 4: Zwei Elemente in einer Schnittebene mit Differenz
        If temp_Dia_index = 3 Then
            SELVALIO_3D_Diagramm_T4(F_ANA_3D_Diagramm)
            SELVALIO_3D_Diagramm_T5(F_ANA_3D_Diagramm)

        End If

    End Sub

#Region "Diagrammtyp 1: Element mit verschiedenen Orientierungen"

    ''' <summary>
    ''' Elementauswahl festlegen
    ''' </summary>
    ''' <remarks>
    ''' Es kann nur ein Element ausgewählt werden, nur Schiebe- bzw. 
    ''' Längsspannungen drüfen ausgewählt werden
    ''' </remarks>
    Public Sub SELVALIO_3D_Diagramm_T1(ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)

        'Auswahl von nur einem Element
        ANA_Ele_Auswahl_index = 0
        ' In this mode only one element may be chosen, so the element-picking button is disabled
        ' and deleting stays possible.
        F_ANA_3D_Diagramm.ANA2_Button_ElA.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Button_loeschen.Enabled = True

        Dim anz_Zeilen As Integer

        Dim End_index As Integer
        End_index = F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount

        'Die beiden auswählbaren Ebenen
        Dim temp_el_Nr As Integer
        Dim temp_FlNr As Integer

        ' The axis list is rebuilt on each call. The loop runs once and reads only grid row 0, so
        ' at least one picked element must exist.
        F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Clear()

        For i As Integer = 1 To 1

            temp_el_Nr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(i - 1).Cells(0).Value
            'Nur für Quader-Elemente
            If Math.Abs(MELSADEX.Mod_1.ElPar(temp_el_Nr, 1)) = 22 Then

                temp_FlNr = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(i - 1).Cells(1).Value
                'x- und y-Achse
                F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Enabled = True
                ' Faces are taken in the pairs 0/5, 1/2 and 3/4, each pair offering two axes. The
                ' item order matters because T2 reads SelectedIndex + 1 as 1 for the first axis
                ' and 2 for the second.
                If temp_FlNr = 0 Or temp_FlNr = 5 Then    'Als eindeutige Auswahl können nur die Elemente verwendet werden!
                    F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Add("x-Achse")
                    F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Add("y-Achse")
                End If
                'y- und z-Achse
                If temp_FlNr = 1 Or temp_FlNr = 2 Then    'Als eindeutige Auswahl können nur die Elemente verwendet werden!
                    F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Add("y-Achse")
                    F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Add("z-Achse")
                End If
                'x- und z-Achse
                If temp_FlNr = 3 Or temp_FlNr = 4 Then    'Als eindeutige Auswahl können nur die Elemente verwendet werden!
                    F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Add("x-Achse")
                    F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Add("z-Achse")
                End If

            End If

        Next


    End Sub

    ''' <summary>
    ''' Die Richtungen werden festgelegt (X-, Y- und Z-Achse), der Schnittpunkt und die Schnittlage auf der Ebene 
    ''' </summary>
    Public Sub SELVALIO_3D_Diagramm_T2(ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)

        ' Only the first grid row is used, so the face number must come from an earlier click
        ' stored by SELVALIO_3D_Diagramm_El_Auswahl.
        Dim temp_el_Nr As Integer = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(0).Value   'Erstes Element aus der Liste!
        Dim temp_FlNr As Integer = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(1).Value    'Erste Fläche aus der Liste!
        ' A missing selection gives 0, so no options are added after the clear. E.g. face 3 with
        ' "z-Achse" selected (index 1) gives 2, label "z-Achse" and options x_min and x_max.
        Dim temp_AW_index As Integer = F_ANA_3D_Diagramm.ANA2_Combo_DEbene.SelectedIndex + 1

        ' Clearing before adding keeps repeated calls from stacking duplicate entries.
        F_ANA_3D_Diagramm.ANA2_Combo_AW1.Enabled = True
        F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Clear()
        'x- und y-Achse
        If temp_FlNr = 0 Or temp_FlNr = 5 Then    'Als eindeutige Auswahl können nur die Elemente verwendet werden!
            If temp_AW_index = 1 Then
                F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "x-Achse"
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("y_min")
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("y_max")
            End If
            If temp_AW_index = 2 Then
                F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "y-Achse"
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("x_min")
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("x_max")
            End If
        End If
        'y- und z-Achse
        If temp_FlNr = 1 Or temp_FlNr = 2 Then    'Als eindeutige Auswahl können nur die Elemente verwendet werden!
            If temp_AW_index = 1 Then
                F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "y-Achse"
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("z_min")
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("z_max")
            End If
            If temp_AW_index = 2 Then
                F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "z-Achse"
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("y_min")
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("y_max")
            End If
        End If
        'x- und z-Achse
        If temp_FlNr = 3 Or temp_FlNr = 4 Then    'Als eindeutige Auswahl können nur die Elemente verwendet werden!
            If temp_AW_index = 1 Then
                F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "x-Achse"
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("z_min")
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("z_max")
            End If
            If temp_AW_index = 2 Then
                F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "z-Achse"
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("x_min")
                F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Add("x_max")
            End If
        End If


    End Sub

#End Region


End Module
