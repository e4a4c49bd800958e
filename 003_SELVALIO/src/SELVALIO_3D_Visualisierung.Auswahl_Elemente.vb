' Decides which finite elements appear in the 3D result view and opens a result dialog for a
' single element. SELVALIO_3D_Auswahl_Elemente_neu applies a chain of filters to a 0/1 flag per
' element: outer faces facing the viewer, or one chosen outer face; then a cut plane; then the
' selected layers. After that it turns the flags into the element list in ANA_Elemente_Darst. The
' filters run in a fixed order, and each later filter only looks at elements an earlier one left
' flagged. The mesh bounds written to temp_FEMNetz_Grenzen are shared by every stage.
' SELVALIO_3D_Element_Erg_darstellen picks an element, from the caller or from a mouse hit, and
' shows its results in a modal dialog.
Imports AD_0.Modul_Allgemein
Imports AD_0.Mod_6
Imports AD_1
Imports MELSADEX.Mod_1
Imports ZendeZa
Imports ZendeZa.Modul_GFX
Imports ZendeZa.CL_GFX_Point3D

Partial Module SELVALIO_3D_Visualisierung

    ''' <summary>
    ''' Both parameters are ByRef: temp_Auswahl_FE_Element is re-dimensioned here, so the caller
    ''' gets a new array. temp_FEMNetz_Grenzen must already hold indices 1 to 6. Only elements with
    ''' ElPar(ii, 1) = 22 can end up selected, and each element's eight node numbers are read from
    ''' ElPar columns 4 to 11.
    ''' </summary>
    Public Sub SELVALIO_3D_Auswahl_Elemente_neu(ByRef temp_FEMNetz_Grenzen() As Double, ByRef temp_Auswahl_FE_Element() As Integer)

        Dim ii, Anz_El, temp_EL_Index, temp_Index, temp_Schicht, temp_Index1 As Integer
        ' Indexed as (corner 1..8, coordinate 1..3 for x, y, z); row and column 0 are never used.
        Dim temp_D_Koord(8, 3) As Double
        Dim temp_GUW_Point3D(8) As GFX_Point3D
        Dim temp_3D_GFX_Point3D As GFX_Point3D
        ' Six faces of the bounding box, each given by four 0-based corner indices into
        ' temp_GUW_Point3D.
        Dim PD_Norm(6, 4) As Integer

        ' temp_KnAbst holds the mean depth of each face and temp_KnT the face number; they are
        ' sorted together.
        Dim temp_KnAbst(6), temp01 As Double
        Dim temp_KnT(6) As Integer

        Dim temp_M_PosX, temp_M_PosY, temp_M_PosZ, temp_D_Dist As Double
        Dim temp_P_PosX, temp_P_PosY As Integer
        Dim temp_K_Nr As Integer
        Dim temp_Index_Kn As Object
        Dim Anz_El_Darst As Long

        'Methode eingeschränkt --> egal ob Methode 1 oder Methode 2 betrachtet wird, beide Methoden werden immer ausgegeben (mit Matrix-Vektor und mit 3x3 Element)
        If ANA_Ber_Methode = 2 Then
            ' If ANA_Ber_Methode is neither 1 nor 2, Anz_El stays 0 and every element loop below
            ' is skipped.
            Anz_El = Pa(1)
        End If
        If ANA_Ber_Methode = 1 Then
            Anz_El = ElPar(0, 0)
        End If

        ' ReDim without Preserve zeroes every flag, so any element that no branch sets stays
        ' unselected; index 0 later receives the count.
        ReDim temp_Auswahl_FE_Element(Anz_El)

        ' Bounds layout: 1/4 = x min/max, 2/5 = y min/max, 3/6 = z min/max. x and y start at 0,
        ' and z runs from -ANA_Modell_Para(3) up to 0.
        temp_FEMNetz_Grenzen(1) = 0
        temp_FEMNetz_Grenzen(2) = 0
        temp_FEMNetz_Grenzen(3) = -ANA_Modell_Para(3)
        temp_FEMNetz_Grenzen(4) = ANA_Modell_Para(1)
        temp_FEMNetz_Grenzen(5) = ANA_Modell_Para(2)
        temp_FEMNetz_Grenzen(6) = 0

        If ANA_AOptionen(6) <= 1 Then
            ' With no layer selection active, or with a cut plane set, every type-22 element
            ' starts selected; the face test below is skipped.
            If (ANA_Auswahl_Schicht(0) = 0) Or (ANA_Schnitt_Optionen(1) <> 0) Then
                For ii = 1 To Anz_El
                    If ElPar(ii, 1) <> 22 Then
                        temp_Auswahl_FE_Element(ii) = 0
                    Else
                        temp_Auswahl_FE_Element(ii) = 1
                    End If
                Next ii
            Else

                'Maximale Abmessungen des Elementnetzes nach Einstellungen anpassen
                temp_D_Koord(1, 1) = temp_FEMNetz_Grenzen(1)
                temp_D_Koord(1, 2) = temp_FEMNetz_Grenzen(2)
                temp_D_Koord(1, 3) = temp_FEMNetz_Grenzen(3)

                ' Corners 1 to 4 lie on the z-min plane and corners 5 to 8 on the z-max plane, in
                ' the same x/y order, so corner k+4 sits above corner k.
                temp_D_Koord(2, 1) = temp_FEMNetz_Grenzen(1)
                temp_D_Koord(2, 2) = temp_FEMNetz_Grenzen(5)
                temp_D_Koord(2, 3) = temp_FEMNetz_Grenzen(3)

                temp_D_Koord(3, 1) = temp_FEMNetz_Grenzen(4)
                temp_D_Koord(3, 2) = temp_FEMNetz_Grenzen(5)
                temp_D_Koord(3, 3) = temp_FEMNetz_Grenzen(3)

                temp_D_Koord(4, 1) = temp_FEMNetz_Grenzen(4)
                temp_D_Koord(4, 2) = temp_FEMNetz_Grenzen(2)
                temp_D_Koord(4, 3) = temp_FEMNetz_Grenzen(3)

                temp_D_Koord(5, 1) = temp_FEMNetz_Grenzen(1)
                temp_D_Koord(5, 2) = temp_FEMNetz_Grenzen(2)
                temp_D_Koord(5, 3) = temp_FEMNetz_Grenzen(6)

                temp_D_Koord(6, 1) = temp_FEMNetz_Grenzen(1)
                temp_D_Koord(6, 2) = temp_FEMNetz_Grenzen(5)
                temp_D_Koord(6, 3) = temp_FEMNetz_Grenzen(6)

                temp_D_Koord(7, 1) = temp_FEMNetz_Grenzen(4)
                temp_D_Koord(7, 2) = temp_FEMNetz_Grenzen(5)
                temp_D_Koord(7, 3) = temp_FEMNetz_Grenzen(6)

                temp_D_Koord(8, 1) = temp_FEMNetz_Grenzen(4)
                temp_D_Koord(8, 2) = temp_FEMNetz_Grenzen(2)
                temp_D_Koord(8, 3) = temp_FEMNetz_Grenzen(6)

                ' The array literal replaces the 9-slot array with 8 points indexed 0 to 7, so box
                ' corner k is stored at index k-1.
                temp_GUW_Point3D = {New GFX_Point3D(temp_D_Koord(1, 1), temp_D_Koord(1, 2), temp_D_Koord(1, 3)),
                    New GFX_Point3D(temp_D_Koord(2, 1), temp_D_Koord(2, 2), temp_D_Koord(2, 3)),
                    New GFX_Point3D(temp_D_Koord(3, 1), temp_D_Koord(3, 2), temp_D_Koord(3, 3)),
                    New GFX_Point3D(temp_D_Koord(4, 1), temp_D_Koord(4, 2), temp_D_Koord(4, 3)),
                    New GFX_Point3D(temp_D_Koord(5, 1), temp_D_Koord(5, 2), temp_D_Koord(5, 3)),
                    New GFX_Point3D(temp_D_Koord(6, 1), temp_D_Koord(6, 2), temp_D_Koord(6, 3)),
                    New GFX_Point3D(temp_D_Koord(7, 1), temp_D_Koord(7, 2), temp_D_Koord(7, 3)),
                    New GFX_Point3D(temp_D_Koord(8, 1), temp_D_Koord(8, 2), temp_D_Koord(8, 3))}

                ' Faces by index: 0 = z min, 1 = x min, 2 = x max, 3 = y min, 4 = y max, 5 = z
                ' max. These numbers match the temp_Schicht cases used further down.
                PD_Norm = {{0, 1, 2, 3},
                    {0, 1, 5, 4},
                    {3, 2, 6, 7},
                    {0, 3, 7, 4},
                    {1, 2, 6, 5},
                    {4, 5, 6, 7}}

                'Berechne Koordinaten-Lage und Orientierung des Objektraums
                For ii = 0 To 7
                    temp_3D_GFX_Point3D = temp_GUW_Point3D(ii)

                    ' The rotations are applied X, then Y, then Z; changing this order changes the
                    ' resulting orientation.
                    temp_GUW_Point3D(ii) = temp_3D_GFX_Point3D.GFX_RotateX(ANA_AWinkel(1)).
                        GFX_RotateY(ANA_AWinkel(2)).
                        GFX_RotateZ(ANA_AWinkel(3))

                    'Koordinatenpunkte (getrimmt) in Zeichenfläche konvertieren
                    temp_GUW_Point3D(ii) = temp_GUW_Point3D(ii).GFX_Koord_Transform(temp_P_PosX, temp_P_PosY, ANA_AOptionen(1), ANA_AOptionen(2))
                Next ii

                ' Each face's depth is the mean Z of its four transformed corners, e.g. corner Z
                ' values 1, 3, 3, 5 give 3.
                For ii = 0 To 5
                    'Schwerpunkkoordinaten-Werte für die angezeigten Durchlauf-Ebenen berechnen
                    temp_KnAbst(ii) = (temp_GUW_Point3D(PD_Norm(ii, 0)).Z + temp_GUW_Point3D(PD_Norm(ii, 1)).Z + temp_GUW_Point3D(PD_Norm(ii, 2)).Z + temp_GUW_Point3D(PD_Norm(ii, 3)).Z) / 4
                    temp_KnT(ii) = ii
                Next ii

                'Die Schwerpunkt-Koordinatenwerte sortieren
                For ii = 0 To 4
                    ' Selection sort in descending order of mean Z; each swap also swaps the face
                    ' number in temp_KnT, so the two arrays stay paired.
                    temp_Index = ii
                    For temp_Index1 = ii + 1 To 5
                        If temp_KnAbst(temp_Index1) > temp_KnAbst(temp_Index) Then
                            temp_Index = temp_Index1
                        End If
                    Next
                    If temp_Index <> ii Then
                        temp01 = temp_KnAbst(ii)
                        temp_KnAbst(ii) = temp_KnAbst(temp_Index)
                        temp_KnAbst(temp_Index) = temp01

                        'Datenfelder mit 2d Werten sortieren
                        temp01 = temp_KnT(ii)
                        temp_KnT(ii) = temp_KnT(temp_Index)
                        ' temp01 is a Double, so the face number is converted back to Integer when
                        ' it is stored.
                        temp_KnT(temp_Index) = CType(temp01, Integer)
                    End If
                Next ii

                'Selektierte Schicht tiefe svorgaben (muss die äußeren Abmessungen getroffen werden, sehr langwierig)
                'Änderung nach Elementschwerpunktkoordinaten

                For ii = 1 To Anz_El

                    ' Elements of other types keep the 0 from the ReDim.
                    If ElPar(ii, 1) = 22 Then

                        For temp_EL_Index = 1 To 8
                            ' KnKLS(1, node, c) gives coordinate c of a node; the node number
                            ' comes from ElPar column 3 + corner.
                            temp_D_Koord(temp_EL_Index, 1) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 1)
                            temp_D_Koord(temp_EL_Index, 2) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 2)
                            temp_D_Koord(temp_EL_Index, 3) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 3)
                        Next

                        'muss eine äußere Abmessung getroffen werden
                        For temp_K_Nr = 3 To 5

                            ' After the descending sort, positions 3 to 5 hold the three faces
                            ' with the smallest mean Z. An element is selected if it touches any
                            ' one of them.
                            temp_Schicht = temp_KnT(temp_K_Nr)

                            'Sonderfall: Für die richtige Orientierung die beide äußersten Ebenen einzeln behandeln
                            If temp_Schicht = 0 Then
                                ' The comparison is exact, so only nodes whose coordinate equals
                                ' the bound exactly count as lying on the face.
                                If temp_D_Koord(1, 3) = temp_FEMNetz_Grenzen(3) Then
                                    temp_Auswahl_FE_Element(ii) = 1
                                    GoTo NextD
                                End If
                            ElseIf temp_Schicht = 1 Then
                                If temp_D_Koord(1, 1) = temp_FEMNetz_Grenzen(1) Then
                                    temp_Auswahl_FE_Element(ii) = 1
                                    GoTo NextD
                                End If
                            ElseIf temp_Schicht = 2 Then
                                ' For the x-max face, corner 4 is tested, because corners 1 and 4
                                ' differ in x (see the box layout above).
                                If temp_D_Koord(4, 1) = temp_FEMNetz_Grenzen(4) Then
                                    temp_Auswahl_FE_Element(ii) = 1
                                    GoTo NextD
                                End If
                            ElseIf temp_Schicht = 3 Then
                                If temp_D_Koord(1, 2) = temp_FEMNetz_Grenzen(2) Then
                                    temp_Auswahl_FE_Element(ii) = 1
                                    GoTo NextD
                                End If
                            ElseIf temp_Schicht = 4 Then
                                If temp_D_Koord(2, 2) = temp_FEMNetz_Grenzen(5) Then
                                    temp_Auswahl_FE_Element(ii) = 1
                                    GoTo NextD
                                End If
                            ElseIf temp_Schicht = 5 Then
                                If temp_D_Koord(5, 3) = temp_FEMNetz_Grenzen(6) Then
                                    temp_Auswahl_FE_Element(ii) = 1
                                    GoTo NextD
                                End If
                            End If
                        Next temp_K_Nr

                        ' Reached only when none of the three faces matched; a match jumps past
                        ' this line to NextD and keeps the 1.
                        temp_Auswahl_FE_Element(ii) = 0
NextD:
                    End If
                Next ii
            End If
        End If

        ' Values 2, 3 and 4 select a single outer face: y min, x min or z max. Any other value
        ' above 1 leaves temp_Schicht at its initial 0, so no element is selected.
        If ANA_AOptionen(6) > 1 Then

            'nur CList.Items der Ebene A, B, C abarbeiten
            If ANA_AOptionen(6) = 2 Then
                temp_Schicht = 3
            End If
            If ANA_AOptionen(6) = 3 Then
                temp_Schicht = 1
            End If
            If ANA_AOptionen(6) = 4 Then
                temp_Schicht = 5
            End If

            For ii = 1 To Anz_El

                If ElPar(ii, 1) = 22 Then

                    For temp_EL_Index = 1 To 8
                        temp_D_Koord(temp_EL_Index, 1) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 1)
                        temp_D_Koord(temp_EL_Index, 2) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 2)
                        temp_D_Koord(temp_EL_Index, 3) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 3)
                    Next

                    ' Each element is reset before the test, so only elements on the chosen face
                    ' end up flagged.
                    temp_Auswahl_FE_Element(ii) = 0

                    If temp_Schicht = 1 Then
                        If temp_D_Koord(1, 1) = temp_FEMNetz_Grenzen(1) Then
                            temp_Auswahl_FE_Element(ii) = 1
                        End If
                    ElseIf temp_Schicht = 3 Then
                        If temp_D_Koord(1, 2) = temp_FEMNetz_Grenzen(2) Then
                            temp_Auswahl_FE_Element(ii) = 1
                        End If
                    ElseIf temp_Schicht = 5 Then
                        If temp_D_Koord(5, 3) = temp_FEMNetz_Grenzen(6) Then
                            temp_Auswahl_FE_Element(ii) = 1
                        End If
                    End If
                End If
            Next ii
        End If

        'Nur wenn eine Schnittebene ausgewählt wurde
        For ii = 1 To Anz_El
            ' The cut plane only narrows the selection: elements already at 0 are never turned
            ' back on here.
            If temp_Auswahl_FE_Element(ii) <> 0 Then
                If ElPar(ii, 1) <> 22 Then
                    temp_Auswahl_FE_Element(ii) = 0

                ElseIf ANA_Schnitt_Optionen(1) = 0 Then

                    temp_Auswahl_FE_Element(ii) = 1

                Else

                    'x,y,z-Schnittebene
                    For temp_EL_Index = 1 To 8
                        temp_D_Koord(temp_EL_Index, 1) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 1)
                        temp_D_Koord(temp_EL_Index, 2) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 2)
                        temp_D_Koord(temp_EL_Index, 3) = KnKLS(1, ElPar(ii, 3 + temp_EL_Index), 3)
                    Next

                    If ANA_Schnitt_Optionen(1) = 1 Then
                        ' Example: ANA_Modell_Para(3) = 2 gives a z range of -2 to 0; a fraction
                        ' of 0.25 puts the cut at -2 + 2 * 0.25 = -1.5.
                        temp_M_PosZ = temp_FEMNetz_Grenzen(3) + (temp_FEMNetz_Grenzen(6) - temp_FEMNetz_Grenzen(3)) * ANA_Schnitt_Optionen(3)

                        ' Since z max is 0, a fraction of 1 also gives a position of 0; in either
                        ' case the whole mesh is kept.
                        If temp_M_PosZ = 0 Or ANA_Schnitt_Optionen(3) = 1 Then
                            temp_Auswahl_FE_Element(ii) = 1

                        ElseIf ANA_Schnitt_Optionen(2) = 1 Then
                            'vom Grenzwert an anzeigen
                            If temp_D_Koord(1, 3) < temp_M_PosZ Then
                                ' Mode 1 keeps an element only if none of its z-min corners (1 to
                                ' 4) lie below the cut. Mode 2 keeps it only if none of its z-max
                                ' corners (5 to 8) lie above the cut. Any other mode leaves the
                                ' flag as it is.
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(2, 3) < temp_M_PosZ Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(3, 3) < temp_M_PosZ Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(4, 3) < temp_M_PosZ Then
                                temp_Auswahl_FE_Element(ii) = 0
                            Else
                                temp_Auswahl_FE_Element(ii) = 1
                            End If

                        ElseIf ANA_Schnitt_Optionen(2) = 2 Then
                            'bis zum Grenzwert anzeigen
                            If temp_D_Koord(5, 3) > temp_M_PosZ Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(6, 3) > temp_M_PosZ Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(7, 3) > temp_M_PosZ Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(8, 3) > temp_M_PosZ Then
                                temp_Auswahl_FE_Element(ii) = 0
                            Else
                                temp_Auswahl_FE_Element(ii) = 1
                            End If
                        End If


                    ElseIf ANA_Schnitt_Optionen(1) = 2 Then
                        ' The y range starts at 0, so a fraction of 0 also gives position 0 and
                        ' keeps every element.
                        temp_M_PosY = temp_FEMNetz_Grenzen(2) + (temp_FEMNetz_Grenzen(5) - temp_FEMNetz_Grenzen(2)) * ANA_Schnitt_Optionen(3)

                        If temp_M_PosY = 0 Or ANA_Schnitt_Optionen(3) = 1 Then
                            temp_Auswahl_FE_Element(ii) = 1

                        ElseIf ANA_Schnitt_Optionen(2) = 1 Then
                            'vom Grenzwert an anzeigen
                            If temp_D_Koord(1, 2) < temp_M_PosY Then
                                ' Corners 1, 4, 8 and 5 form the y-min side of an element, and
                                ' corners 2, 3, 7 and 6 form the y-max side.
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(4, 2) < temp_M_PosY Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(8, 2) < temp_M_PosY Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(5, 2) < temp_M_PosY Then
                                temp_Auswahl_FE_Element(ii) = 0
                            Else
                                temp_Auswahl_FE_Element(ii) = 1
                            End If

                        ElseIf ANA_Schnitt_Optionen(2) = 2 Then
                            'bis zum Grenzwert anzeigen
                            If temp_D_Koord(2, 2) > temp_M_PosY Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(3, 2) > temp_M_PosY Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(7, 2) > temp_M_PosY Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(6, 2) > temp_M_PosY Then
                                temp_Auswahl_FE_Element(ii) = 0
                            Else
                                temp_Auswahl_FE_Element(ii) = 1
                            End If
                        End If


                    ElseIf ANA_Schnitt_Optionen(1) = 3 Then
                        ' Same scheme for x: corners 1, 2, 6 and 5 form the x-min side, and
                        ' corners 4, 3, 7 and 8 form the x-max side.
                        temp_M_PosX = temp_FEMNetz_Grenzen(1) + (temp_FEMNetz_Grenzen(4) - temp_FEMNetz_Grenzen(1)) * ANA_Schnitt_Optionen(3)

                        If temp_M_PosX = 0 Or ANA_Schnitt_Optionen(3) = 1 Then
                            temp_Auswahl_FE_Element(ii) = 1

                        ElseIf ANA_Schnitt_Optionen(2) = 1 Then
                            'vom Grenzwert an anzeigen
                            If temp_D_Koord(1, 1) < temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(2, 1) < temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(6, 1) < temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(5, 1) < temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            Else
                                temp_Auswahl_FE_Element(ii) = 1
                            End If

                        ElseIf ANA_Schnitt_Optionen(2) = 2 Then
                            'bis zum Grenzwert anzeigen
                            If temp_D_Koord(4, 1) > temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(3, 1) > temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(7, 1) > temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            ElseIf temp_D_Koord(8, 1) > temp_M_PosX Then
                                temp_Auswahl_FE_Element(ii) = 0
                            Else
                                temp_Auswahl_FE_Element(ii) = 1
                            End If

                        End If
                    End If

                End If
            End If
        Next ii


        ' Layer filter. Each selected element is matched to a row of Ana_Aufbau and dropped if
        ' that row is not ticked in ANA_Auswahl_Schicht.
        If ANA_Auswahl_Schicht(0) <> 1 Then
            'elementweise berechnen
            For ii = 1 To Anz_El

                If temp_Auswahl_FE_Element(ii) <> 0 Then
                    If ElPar(ii, 1) = 22 Then

                        ' The key is the negated z of node 1 times 1000, rounded. Example: z =
                        ' -0.12 gives 120, which must equal Ana_Aufbau(row, 5) exactly.
                        temp_M_PosZ = -Math.Round(KnKLS(1, ElPar(ii, 4), 3) * 1000)
                        temp_D_Dist = Math.Round(KnKLS(1, ElPar(ii, 8), 3) * 1000)

                        'Auswahl der Schichtdicken-Declarationen für den gewählten Bauteilpart herausfinden
                        For temp_Index_Kn = 1 To Ana_Aufbau(0, 0) - 1

                            ' Only rows 1 to Ana_Aufbau(0, 0) - 1 are searched. If no row matches,
                            ' the element stays selected.
                            If Ana_Aufbau(temp_Index_Kn, 5) = temp_M_PosZ Then
                                temp_Schicht = temp_Index_Kn
                                ' A ticked layer leaves the flag unchanged; only an unticked layer
                                ' clears it.
                                If ANA_Auswahl_Schicht(temp_Schicht) <> 0 Then

                                Else
                                    temp_Auswahl_FE_Element(ii) = 0
                                End If

                                ' The first matching row decides, and any later row with the same
                                ' key is never consulted.
                                Exit For

                            End If

                        Next temp_Index_Kn

                    End If

                End If

            Next ii
        End If

        '############ Berechnung neues elementweises Auswahlfeld sowie der angezeigten Elemente-Liste #####################
        Anz_El_Darst = 0

        ' First pass only counts the flags, so the list below can be sized exactly.
        For ii = 1 To Anz_El
            If temp_Auswahl_FE_Element(ii) = 1 Then
                Anz_El_Darst = Anz_El_Darst + 1
            End If
        Next ii
        ' The flag array now carries its own count at index 0, the same layout used for
        ' ANA_Elemente_Darst.
        temp_Auswahl_FE_Element(0) = Anz_El_Darst

        ' ReDim discards the previous list. Example: flags 1, 0, 1 for elements 1 to 3 give a
        ' count of 2 and the list (2, 1, 3).
        ReDim ANA_Elemente_Darst(Anz_El_Darst)

        Anz_El_Darst = 0

        For ii = 1 To Anz_El
            If temp_Auswahl_FE_Element(ii) = 1 Then
                Anz_El_Darst = Anz_El_Darst + 1
                ' Element numbers are stored in ascending order, starting at index 1.
                ANA_Elemente_Darst(Anz_El_Darst) = ii
            End If
        Next ii

        ANA_Elemente_Darst(0) = Anz_El_Darst
    End Sub

    ''' <summary>
    ''' A temp_ElNr of 0 means the element is taken from the mouse position temp_M_PosX/temp_M_PosY
    ''' in the picture box. Any other value is shown directly, without searching or redrawing.
    ''' </summary>
    Sub SELVALIO_3D_Element_Erg_darstellen(ByVal temp_ElNr As Integer, ByVal temp_M_PosX As Integer, ByVal temp_M_PosY As Integer, ByRef F_ANA_3D_ErgVisual As F_ANA_3D_ErgVisual_)
        Dim temp_Ind1 As Integer

        Dim F_ANA_3D_ErgAus As New F_ANA_3D_ErgAus_

        ' The search gets temp_ElNr and temp_Ind1 as arguments; only temp_ElNr is used after the
        ' call.
        If temp_ElNr = 0 Then
            'Mauszeiger in 3D-Punkt oder in Schicht-Punkt? (Schicht-Punkte falls 3D-Punkte nicht angezeigt oder vorhanden sind)
            'Schicht-Punkte falls 3D-Punkte nicht angezeigt oder vorhanden sind
            Call SELVALIO_3D_Element_suchen(temp_M_PosX, temp_M_PosY, temp_ElNr, temp_Ind1, F_ANA_3D_ErgVisual.PicBox)

            ' If the search leaves the number at 0, element 1 is shown instead, so the dialog
            ' never opens on element 0.
            If temp_ElNr = 0 Then
                temp_ElNr = 1
            End If

            ' The view is redrawn with -1 as the first argument only in the mouse-picking case.
            Call SELVALIO_3D_Darstellung_akt(-1, F_ANA_3D_ErgVisual)

        End If
        ' The Integer is converted implicitly to text for the dialog's element-number box.
        F_ANA_3D_ErgAus.TextBox_ElNr.Text = temp_ElNr
        F_ANA_3D_ErgAus.ShowDialog()
        ' ShowDialog is modal, so the form is disposed only after the user has closed it.
        F_ANA_3D_ErgAus.Dispose()
    End Sub

End Module
