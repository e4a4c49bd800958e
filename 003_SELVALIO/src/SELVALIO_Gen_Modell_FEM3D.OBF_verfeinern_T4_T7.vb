Partial Module SELVALIO_Gen_Modell_FEM3D

   ''' <summary>
   ''' '''Routine zum Generieren von OBF-Flächen für das Vierknoterverfahren (SELVALIO_3D_4k)
   '''Übertrag der OBF Koordinaten erfolgt mit Hilfe eines dreidimensionalen Feldes <para/>
   ''' OBF-Neunterteilung: <para/>
   ''' Zuerst die 3 Teilbereiche der rechten Spalte danach die verschmolzenen Bereiche: <para/>
   ''' <para/>
   ''' 1 2 etc.   (ermöglicht die Bereichsteilung wie bei dreiknoter)
   ''' 
   ''' "x" "x" "x"
   ''' "x" " " "x"
   ''' "x" "x" "x"
   ''' <para/>
   ''' Feldaufbau für die OBF-Koordinaten:<para/>
   '''  x-Richtung Sprung zur Kennung des einzelnen Vierecksbereiches (7 Teilbereiche und alle als Summe<para/>
   ''' In jedem Vierecksbereich nun 4 Koordinatenpaare zur Beschreibung des Vierecks<para/>
   ''' Im Prinzip kann dieses Dreidimensionales Feld mit anderen etwas größeren als Vierknoterflächen beschrieben werden<para/>
   ''' </summary>
   ''' <param name="temp_Raster_Koord_neu">Dreid Vierknotrfläche, welche Zuweisungen beinhaltet</param>
   ''' <param name="temp_Raster_Koord">Zweidimensional Koordinatenfeld mit den 4 Bereichskoordinaten</param>
   ''' <param name="temp_OBF_anz">Anzahl der generierten Vierknoterflächen</param>
   Sub SELVALIO_Gen_Modell_OBF_verfeinern_T4(ByRef temp_Raster_Koord_neu(,,) As Double, ByVal temp_Raster_Koord(,) As Double, ByRef temp_OBF_anz As Integer)

      ' Only three input values are read: corner 1 gives the origin, corner 4 the x extent and
      ' corner 2 the y extent. The area is therefore treated as an axis-aligned rectangle with
      ' corner 1 at lower left. A zero extent gives collapsed patches rather than an error, and a
      ' negative one mirrors the grid.
      Dim maxX As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1), maxY As Double =  temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)

      ' ReDim replaces the caller's array. The first index runs to 7 for the seven patches, the
      ' second to 4 corners, and the third to x (1) and y (2). Index 0 holds no coordinates.
      ReDim temp_Raster_Koord_neu(7, 4, 2)

      ' Grid step. Example: origin (10, 20), corner 4 x = 16 and corner 2 y = 29 give steps 2 and
      ' 3, with grid lines at x 10, 12, 14, 16 and y 20, 23, 26, 29.
      Dim temp_div_maxX As Double = maxX / 3
      Dim temp_div_maxY As Double = maxY / 3

      temp_OBF_anz = 0

      ' The column is fixed to 3, so patches 1 to 3 are the right column's cells from bottom (j =
      ' 1) to top.
      For i As Integer = 3 To 3
         For j As Integer = 1 To 3
            ' The counter doubles as the patch index, so patches fill slots from 1 upward with no
            ' gap. Every patch stores its corners as lower left, upper left, upper right, lower
            ' right, a clockwise walk with y pointing up. The trapezoids below keep that order
            ' too.
            temp_OBF_anz = temp_OBF_anz + 1
            'Kopieren links unten
            temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = (i - 1) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = (j - 1) * temp_div_maxY + temp_Raster_Koord(1, 2)
            'Kopieren links oben
            temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = (i - 1) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = (j + 0) * temp_div_maxY + temp_Raster_Koord(1, 2)
            'Kopieren rechts oben
            temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = (i + 0) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = (j + 0) * temp_div_maxY + temp_Raster_Koord(1, 2)
            'Kopieren rechts unten
            temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = (i + 0) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = (j - 1) * temp_div_maxY + temp_Raster_Koord(1, 2)
         Next
      Next

      ' Patch 4 is the centre cell, from grid point (1, 1) to (2, 2) in step units.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patches 5 to 7 are trapezoids covering the left column and the middle cells above and
      ' below the centre. Patch 5 runs along the top, with its lower left corner at (1, 2) and its
      ' upper left at (0, 3).
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 6 spans the full left edge and narrows to the centre's left side. Its edges (0,
      ' 0)-(1, 1) and (0, 3)-(1, 2) are shared with patches 7 and 5, so moving one of those points
      ' means moving it in both patches.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 7 closes the bottom. With patches 5 and 6 it covers the left and middle columns
      ' outside the centre without overlap.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' The count is also written into slot (1, 0, 0), stored as a Double. No coordinate uses that
      ' slot, because corner and axis indices start at 1.
      temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz

   End Sub


   ''' <summary>
   ''' Routine zum Generieren von 7 OBF-Flächen für das Vierknoterverfahren (SELVALIO_3D_4k)
   ''' Übertrag der OBF Koordinaten erfolgt mit Hilfe eines dreidimensionalen Feldes
   ''' OBF-Neunterteilung:
   ''' Von links unten starten und nach 7 OBF-Flächenteilungen auf der rechten Seite enden
   '''
   ''' 1 2 3 etc.   (ermöglicht die Bereichsteilung wie bei dreiknoter)
   ''' 
   ''' "x" "x" "x"
   ''' "x" " " "x"
   ''' "x" "x" "x"
   ''' 
   ''' "x" "" ""
   ''' "x" " " ""
   ''' "x" "" ""
   ''' 
   ''' "" "x" ""
   ''' "" " " ""
   ''' "" "" ""
   '''
   ''' "" "x" "x"
   ''' "" " " "x"
   ''' "" "x" "x"
   ''' 
   ''' Feldaufbau für die OBF-Koordinaten:
   '''  x-Richtung Sprung zur Kennung des einzelnen Vierecksbereiches (7 Teilbereiche und alle als Summe
   ''' In jedem Vierecksbereich nun 4 Koordinatenpaare zur Beschreibung des Vierecks
   ''' Im Prinzip kann dieses Dreidimensionales Feld mit anderen etwas größeren als Vierknoterflächen beschrieben werden
   ''' </summary>
   ''' <param name="temp_Raster_Koord_neu">Dreid Vierknotrfläche, welche Zuweisungen beinhaltet</param>
   ''' <param name="temp_Raster_Koord">Zweidimensional Koordinatenfeld mit den 4 Bereichskoordinaten</param>
   ''' <param name="temp_OBF_anz">Anzahl der generierten Vierknoterflächen</param>
   Sub SELVALIO_Gen_Modell_OBF_verfeinern_T5(ByRef temp_Raster_Koord_neu(,,) As Double, ByVal temp_Raster_Koord(,) As Double, ByRef temp_OBF_anz As Integer)

      ' Same input rule as T4: only corner 1, corner 4's x and corner 2's y are read.
      Dim maxX As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1), maxY As Double = temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)

      ' Seven slots, for three single cells, the centre and three trapezoids.
      ReDim temp_Raster_Koord_neu(7, 4, 2)

      Dim temp_div_maxX As Double = maxX / 3
      Dim temp_div_maxY As Double = maxY / 3

      temp_OBF_anz = 0

      ' The column is fixed to 1, so patches 1 to 3 are the left column's cells from bottom to
      ' top.
      For i As Integer = 1 To 1
         For j As Integer = 1 To 3
            temp_OBF_anz = temp_OBF_anz + 1
            'Kopieren links unten
            temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = (i - 1) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = (j - 1) * temp_div_maxY + temp_Raster_Koord(1, 2)
            'Kopieren links oben
            temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = (i - 1) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = (j + 0) * temp_div_maxY + temp_Raster_Koord(1, 2)
            'Kopieren rechts oben
            temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = (i + 0) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = (j + 0) * temp_div_maxY + temp_Raster_Koord(1, 2)
            'Kopieren rechts unten
            temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = (i + 0) * temp_div_maxX + temp_Raster_Koord(1, 1)
            temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = (j - 1) * temp_div_maxY + temp_Raster_Koord(1, 2)
         Next
      Next

      ' Patch 4 is the centre cell.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patches 5 to 7 mirror the T4 trapezoids onto the right side. Patch 5 runs along the
      ' bottom, with its lower right corner at (3, 0).
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 6 spans the full right edge and narrows to the centre's right side. Its diagonals
      ' (2, 1)-(3, 0) and (2, 2)-(3, 3) are shared with patches 5 and 7.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 7 closes the top. With patches 5 and 6 it covers the middle and right columns
      ' outside the centre without overlap.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' The count is also stored in slot (1, 0, 0), which no coordinate uses.
      temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz

   End Sub


   ''' <summary>
   ''' Routine zum Generieren von 6 OBF-Flächen für das Vierknoterverfahren (SELVALIO_3D_4k)
   ''' Übertrag der OBF Koordinaten erfolgt mit Hilfe eines dreidimensionalen Feldes
   ''' OBF-Neunterteilung:
   ''' Von links unten starten und nach 6 OBF-Flächenteilungen auf der rechten Seite enden
   '''
   '''  x-Richtung Sprung zur Kennung des einzelnen Vierecksbereiches (6 Teilbereiche und alle als Summe
   ''' In jedem Vierecksbereich nun 4 Koordinatenpaare zur Beschreibung des Vierecks
   ''' Im Prinzip kann dieses Dreidimensionales Feld mit anderen etwas größeren als Vierknoterflächen beschrieben werden
   ''' 
   ''' </summary>
   ''' <param name="temp_Raster_Koord_neu">Dreid Vierknotrfläche, welche Zuweisungen beinhaltet</param>
   ''' <param name="temp_Raster_Koord">Zweidimensional Koordinatenfeld mit den 4 Bereichskoordinaten</param>
   ''' <param name="temp_OBF_anz">Anzahl der generierten Vierknoterflächen</param>
   Sub SELVALIO_Gen_Modell_OBF_verfeinern_T6(ByRef temp_Raster_Koord_neu(,,) As Double, ByVal temp_Raster_Koord(,) As Double, ByRef temp_OBF_anz As Integer)

      ' Same input rule: only corner 1, corner 4's x and corner 2's y are read.
      Dim maxX As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1), maxY As Double =  temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)

      ' Six slots only. This layout merges more cells, so index 7 does not exist, and writing a
      ' seventh patch would throw IndexOutOfRangeException.
      ReDim temp_Raster_Koord_neu(6, 4, 2)

      Dim temp_div_maxX As Double = maxX / 3
      Dim temp_div_maxY As Double = maxY / 3

      temp_OBF_anz = 0

      ' Patch 1 is the only single corner cell, the top left one.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 2 is the centre cell.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 3 covers the left column below patch 1. It narrows to the centre's lower left corner
      ' along the diagonal (0, 0)-(1, 1).
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 4 spans the whole bottom edge. It shares the diagonal (0, 0)-(1, 1) with patch 3 and
      ' (2, 1)-(3, 0) with patch 5.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 5 spans the whole right edge and narrows to the centre's right side.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)


      ' Patch 6 covers the top middle and top right cells. It meets patch 1 along x = 1 step and
      ' patch 5 along (2, 2)-(3, 3).
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' The count is also stored in slot (1, 0, 0), which no coordinate uses.
      temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz

   End Sub


   ''' <summary>
   ''' Routine zum Generieren von 6 OBF-Flächen für das Vierknoterverfahren (SELVALIO_3D_4k)
   ''' Übertrag der OBF Koordinaten erfolgt mit Hilfe eines dreidimensionalen Feldes
   ''' OBF-Neunterteilung:
   ''' Von rechts unten starten und nach 6 OBF-Flächenteilungen auf der linken Seite enden
   '''
   '''  x-Richtung Sprung zur Kennung des einzelnen Vierecksbereiches (6 Teilbereiche und alle als Summe
   ''' In jedem Vierecksbereich nun 4 Koordinatenpaare zur Beschreibung des Vierecks
   ''' Im Prinzip kann dieses Dreidimensionales Feld mit anderen etwas größeren als Vierknoterflächen beschrieben werden
   ''' 
   ''' </summary>
   ''' <param name="temp_Raster_Koord_neu">Dreid Vierknotrfläche, welche Zuweisungen beinhaltet</param>
   ''' <param name="temp_Raster_Koord">Zweidimensional Koordinatenfeld mit den 4 Bereichskoordinaten</param>
   ''' <param name="temp_OBF_anz">Anzahl der generierten Vierknoterflächen</param>
   Sub SELVALIO_Gen_Modell_OBF_verfeinern_T7(ByRef temp_Raster_Koord_neu(,,) As Double, ByVal temp_Raster_Koord(,) As Double, ByRef temp_OBF_anz As Integer)

      ' Same input rule: only corner 1, corner 4's x and corner 2's y are read.
      Dim maxX As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1), maxY As Double =  temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)

      ' Six slots, matching the six patches below. A seventh would be out of range.
      ReDim Temp_Raster_Koord_neu(6, 4, 2)

      Dim temp_div_maxX As Double = maxX / 3
      Dim temp_div_maxY As Double = maxY / 3

      temp_OBF_anz = 0

      ' Patch 1 is the only single corner cell, the bottom right one. This mirrors T6, which
      ' starts at the top left.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 2 is the centre cell.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 3 covers the right column above patch 1. It narrows to the centre's upper right
      ' corner along the diagonal (2, 2)-(3, 3).
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 4 spans the whole top edge. It shares (2, 2)-(3, 3) with patch 3 and (0, 3)-(1, 2)
      ' with patch 5.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 3 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 5 spans the whole left edge and narrows to the centre's left side.
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 3 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 2 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' Patch 6 covers the bottom left and bottom middle cells. It meets patch 1 along x = 2 steps
      ' and patch 5 along (0, 0)-(1, 1).
      temp_OBF_anz = temp_OBF_anz + 1
      'Kopieren links unten
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = 0 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren links oben
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = 1 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts oben
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = 1 * temp_div_maxY + temp_Raster_Koord(1, 2)
      'Kopieren rechts unten
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = 2 * temp_div_maxX + temp_Raster_Koord(1, 1)
      temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = 0 * temp_div_maxY + temp_Raster_Koord(1, 2)

      ' The count is also stored in slot (1, 0, 0), which no coordinate uses.
      temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz

   End Sub


End Module
