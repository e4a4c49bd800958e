' Computes fatigue damage as Miner sums, and the service year in which a damage limit is reached,
' for design points, grid nodes and the traffic of a single aircraft. Each of the three year-loop
' Subs builds up cumulative traffic year by year and calls a matching Minersumme function for
' every point or node. It caps the damage at 10 and fills temp_RDO_Erg with yearly rows plus a
' summary row 0 that holds the limit year. The Minersumme functions pick the material row and add
' one damage value per time step. That value comes from a per-step function chosen by layer type,
' which divides the applied repetitions by allowable repetitions taken from the fatigue, stiffness
' and cold tables. In the design-point and grid-node chains a negative step value becomes
' temp_error = 1, every Sub exits on a positive temp_error with only the rows written so far, and
' the shared ERM_Progress field is updated along the way.
Imports AD_1.Func_1

Partial Public Class QUADAVAN_Erm

#Region "CSX Sub's/Functions abh. Berechnungstypen (Strecken, Flugfelder, .u.a.)"

    ''' <summary>
    ''' Projects yearly traffic for 100 years and records Miner damage per design point in
    ''' temp_RDO_Erg. Row (year, point, 1..5) holds the year, that year's load, the cumulative load,
    ''' the Miner sum capped at 10, and the same sum in percent. The summary row holds the number of
    ''' stored years at (0, 0, 0), the limit count from QUADAVAN_AUE_berechnen at (0, p, 2), and the
    ''' possibly fractional year the limit is reached at (0, p, 1). An error leaves the Sub with
    ''' only the rows written so far.
    ''' </summary>
    Public Shared Sub QUADAVAN_NZ_berechnen(ByVal temp_Daten_Ber(,,) As Object, ByVal temp_Daten_Ber_Extra(,,) As Object, ByVal temp_Daten_Ber_HGT(,,) As Object, ByVal temp_DTV_variabel(,) As Object, ByVal temp_Para_VB() As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_BerPunkte(,) As Object, ByRef temp_RDO_Erg(,,) As Double, ByRef temp_Error As Integer)

        ' Loop counter over the design points, declared as Object. It is converted with CInt
        ' wherever it indexes temp_RDO_Erg, and QUADAVAN_AUE_berechnen receives it through an
        ' Integer parameter.
        Dim ij As Object
        ' Second design-point counter, used inside the year loop. It indexes temp_RDO_Erg directly
        ' and is passed to QUADAVAN_Minersumme as the point number.
        Dim temp_BemAbsch As Object

        '* V100 START
        Dim DTV_Flugbewegungen(100) As Double
        ' Running total of the yearly loads from year 1 up to the current year. Every Miner sum in
        ' the loop is evaluated for this cumulative value, so the stored damage is cumulative and
        ' not per year.
        Dim zaehler As Double
        Dim DTV_Nutzungsdauer As Double
        ' Copy of the running total that is passed to QUADAVAN_Minersumme as its load value.
        Dim zaehler_2 As Double
        ' Base traffic per year, filled in slots 1 to 100 by the year loop. Slot 0 is not written,
        ' and both growth modes compound from the previous year's slot.
        Dim Flugbewegungen(100) As Double '* V100 ENDE
        '** Variablen für Initialisierung ****
        Dim Para_VB_DTV As Double
        Dim Para_VB_akt_Ber As Double
        Dim Para_VB_DG As Double
        Dim Para_VB_zul_DG As Double
        Dim Para_VB_i_akt_Ber As Double
        Dim Para_VB_i_ALK As Double
        Dim temp_Minersumme As Double
        Dim Para_VB_Anzahl_Zeitpunkte As Integer
        Dim temp_Sollabzuege_Fakt As Double

        ' temp_Para_RDO_RSO(7) is a damage limit in percent. Zero or negative values fall back to
        ' 100, which makes the limit a Miner sum of 1.
        If temp_Para_RDO_RSO(7) > 0 Then
            temp_Sollabzuege_Fakt = CDbl(temp_Para_RDO_RSO(7)) '* V H92 ENDE
        Else
            temp_Sollabzuege_Fakt = 100 '* V H92
        End If

        ' Limit as a Miner sum: 80 percent gives 0.8, and the default of 100 gives 1.0.
        ' QUADAVAN_AUE_berechnen derives the same value, so the limit count it returns and the
        ' yearly test below refer to one threshold.
        Dim temp_Flug_NZ_grenz As Double = temp_Sollabzuege_Fakt / 100  '* V H92

        '** Laden der Optimierungsparameter  ****
        Para_VB_DTV = temp_Para_VB(2) 'DTV
        ' These values serve the two constant-traffic modes. The variable mode overwrites the four
        ' factors every year from its table.
        Para_VB_akt_Ber = temp_Para_VB(3)
        Para_VB_DG = temp_Para_VB(4)
        Para_VB_zul_DG = temp_Para_VB(5)
        Para_VB_i_akt_Ber = temp_Para_VB(6) 'Verkehrszuwachs
        Para_VB_i_ALK = temp_Para_VB(1)
        ' Number of years that get a stored row. The year loop itself always runs 100 years, so a
        ' limit year beyond this count can still be found.
        Para_VB_Anzahl_Zeitpunkte = temp_Para_RDO_RSO(6)

        ' ReDim without Preserve gives a fresh all-zero array. The first index is the year, with 0
        ' as the summary row; the second is the design point, counted in temp_BerPunkte(0, 0); the
        ' third holds columns 0 to 5. For 30 years and 4 points that is 31 x 5 x 6 values. The
        ' zeros matter, because a 0 in (0, p, 1) marks a point whose limit year is not yet known.
        ReDim temp_RDO_Erg(Para_VB_Anzahl_Zeitpunkte, CInt(temp_BerPunkte(0, 0)), 5)
        temp_RDO_Erg(0, 0, 0) = Para_VB_Anzahl_Zeitpunkte

        '*** Berechnung der Aussage-Überschreich-Erfüllung für alle bemessungsabschnitte
        For ij = 1 To temp_BerPunkte(0, 0) Step 1
            ' The limit count is computed for every point before any year is processed, because
            ' the fractional-year step reads (0, p, 2) and compares it with the cap value
            ' 1000000001.
            temp_RDO_Erg(0, CInt(ij), 2) = QUADAVAN_AUE_berechnen(ij, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_H_ALK, temp_H_T_ncT, temp_H_T_RDO, temp_Para_RDO_RSO, temp_Para_BerOpt, temp_BerPunkte, temp_Daten_Ber, temp_Daten_Ber_HGT, temp_Daten_Ber_Extra, temp_Error)
            ' An error here leaves only the summary count and the limit counts computed before the
            ' failing point.
            If temp_Error > 0 Then
                Exit Sub
            End If
        Next

        ' Years are counted as a Double from 1 to 100 and converted with CInt wherever they index
        ' the arrays.
        zaehler = 0
        DTV_Nutzungsdauer = 1
        Do Until DTV_Nutzungsdauer > 100

            '** Zunächst Bestimmung der Verkehrsmenge und des Verkehrszuwachses. Dies gent auf drei Wegen:
            '** 1) Variabler DTV
            '**   --- In diesem Fall werden die Daten aus dem 2-dim Array "temp_DTV_variabel" entnommen
            If temp_DTV_variabel(0, 0) > 0 Then
                ' Variable traffic: temp_DTV_variabel(0, 0) holds the number of table rows, and
                ' row y holds the base traffic and four factors for year y. Years past the last
                ' row reuse the last row, so with 20 rows, years 21 to 100 all take row 20.
                If DTV_Nutzungsdauer <= temp_DTV_variabel(0, 0) Then
                    Flugbewegungen(CInt(DTV_Nutzungsdauer)) = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 1)
                    Para_VB_DTV = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 2)
                    Para_VB_akt_Ber = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 3)
                    Para_VB_DG = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 4)
                    Para_VB_zul_DG = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 5)
                Else
                    Flugbewegungen(CInt(DTV_Nutzungsdauer)) = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 1)
                    Para_VB_DTV = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 2)
                    Para_VB_akt_Ber = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 3)
                    Para_VB_DG = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 4)
                    Para_VB_zul_DG = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 5)
                End If
                ' The yearly load is the base traffic times the four factors times 365 days. With
                ' base 1, DTV 100 and the other factors at 1, the year gets 36500.
                DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer)) * Para_VB_DTV * Para_VB_akt_Ber * Para_VB_DG * Para_VB_zul_DG * 365

            Else
                '** 2) Konstanter DTV
                If temp_Para_VB(7) = 1 Then
                    ' With temp_Para_VB(7) = 1 the growth rate already applies in year 1: a start
                    ' of 1 and a rate of 0.02 give 1.02 in year 1 and 1.0404 in year 2.
                    If DTV_Nutzungsdauer = 1 Then
                        'Startbedingung
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Para_VB_i_ALK * (1 + Para_VB_i_akt_Ber)
                    Else
                        ' Compounds from the previous year's slot, which the loop filled one pass
                        ' earlier.
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer - 1)) * (1 + Para_VB_i_akt_Ber)
                    End If
                Else
                    '** 3) konst. DTV mit Verkehrszuwachs
                    If DTV_Nutzungsdauer > 1 Then
                        ' In the other constant mode, year 1 takes the start value unchanged and
                        ' growth begins in year 2: a start of 1 and a rate of 0.02 give 1, then
                        ' 1.02, then 1.0404.
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer - 1)) * (1 + Para_VB_i_akt_Ber)
                    Else
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Para_VB_i_ALK
                    End If
                End If
                ' Same product as in the variable mode, but the factors keep the values loaded
                ' from temp_Para_VB before the loop.
                DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer)) * Para_VB_DTV * Para_VB_akt_Ber * Para_VB_DG * Para_VB_zul_DG * 365

            End If

            zaehler = zaehler + DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)) 'Akkumulierte Flugbewegungen
            zaehler_2 = zaehler

            ' Every design point is evaluated for the same cumulative load of this year.
            For temp_BemAbsch = 1 To temp_BerPunkte(0, 0) Step 1

                ' The Miner sum is recomputed from scratch for the total load so far, rather than
                ' by adding this year's share.
                temp_Minersumme = QUADAVAN_Minersumme(zaehler_2, temp_BemAbsch, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_H_ALK, temp_H_T_ncT, temp_H_T_RDO, temp_Para_RDO_RSO, temp_Para_BerOpt, temp_BerPunkte, temp_Daten_Ber, temp_Daten_Ber_HGT, temp_Daten_Ber_Extra, temp_Error)

                ' The cap keeps the stored damage at 10 at most, so column 5 holds at most 1000
                ' percent.
                If temp_Minersumme > 10 Then
                    temp_Minersumme = 10
                End If

                ' An error stops the whole Sub in the middle of a year. Points before the failing
                ' one keep this year's row; later points do not.
                If temp_Error > 0 Then
                    Exit Sub
                End If

                '*** Eintragen der Ergebnisse für Anzahl der Flugbewegungen (Nutzungsdauer=Höchstlebensdauer) *****
                If DTV_Nutzungsdauer <= Para_VB_Anzahl_Zeitpunkte Then
                    temp_RDO_Erg(CInt(DTV_Nutzungsdauer), temp_BemAbsch, 1) = DTV_Nutzungsdauer
                    'DTV
                    temp_RDO_Erg(CInt(DTV_Nutzungsdauer), temp_BemAbsch, 2) = DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer))
                    'Summe Flugbewegungen
                    temp_RDO_Erg(CInt(DTV_Nutzungsdauer), temp_BemAbsch, 3) = zaehler
                    temp_RDO_Erg(CInt(DTV_Nutzungsdauer), temp_BemAbsch, 4) = temp_Minersumme
                    temp_RDO_Erg(CInt(DTV_Nutzungsdauer), temp_BemAbsch, 5) = temp_Minersumme * 100
                End If

                '***** Eintragen der Ergebnisse für ein Sollindikator (Nutzungsdauer=Höchstlebensdauer) *****************************************
                If temp_Minersumme >= temp_Flug_NZ_grenz AndAlso temp_RDO_Erg(0, temp_BemAbsch, 1) = 0 Then

                    ' The limit year is set only once per point, in the first year the damage
                    ' reaches the limit, because a nonzero (0, p, 1) blocks later years. Year 1 is
                    ' stored as 1. Otherwise the fraction is the part of this year's load still
                    ' needed to reach the limit count: a limit count of 250000, a load of 200000
                    ' before year 5 and a year-5 load of 100000 give 4 + 50000 / 100000 = 4.5.
                    If DTV_Nutzungsdauer = 1 Then
                        temp_RDO_Erg(0, temp_BemAbsch, 1) = 1
                    ElseIf temp_RDO_Erg(0, temp_BemAbsch, 2) = 1000000001 Then
                        ' The limit search hit its cap for this point, so there is no load count
                        ' to interpolate with, and the whole year is taken.
                        temp_RDO_Erg(0, temp_BemAbsch, 1) = DTV_Nutzungsdauer
                    Else
                        'Wenn die Erreichung eines Sollindikators (=1) nicht genau zum Ende des Jahres statt findet, werden die Nachkommastellen noch berechnet.
                        temp_RDO_Erg(0, temp_BemAbsch, 1) = DTV_Nutzungsdauer - 1 + ((temp_RDO_Erg(0, temp_BemAbsch, 2) - (zaehler - DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)))) / DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)))
                    End If

                End If

                ' A point that never reaches the limit within 100 years gets 100. This test runs
                ' after the limit check, so a point that reaches the limit in year 100 keeps its
                ' interpolated value.
                If DTV_Nutzungsdauer = 100 AndAlso temp_RDO_Erg(0, temp_BemAbsch, 1) = 0 Then 'V H92
                    temp_RDO_Erg(0, temp_BemAbsch, 1) = DTV_Nutzungsdauer
                End If

            Next temp_BemAbsch

            DTV_Nutzungsdauer += 1

        Loop

    End Sub

    ''' <summary>
    ''' Searches for the number of load repetitions at which the Miner sum of point temp_NP reaches
    ''' the limit fraction. A coarse pass steps by 10^7; then seven refining passes step by 10^6
    ''' down to 1, each starting from the largest count found so far that stays below the limit. The
    ''' result is therefore the last count below the limit. It returns 0 on error, and 1000000001
    ''' when the damage is zero or the search goes past that value.
    ''' </summary>
    Public Shared Function QUADAVAN_AUE_berechnen(ByVal temp_NP As Integer, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_BerPunkte(,) As Object, ByVal temp_Daten_Ber(,,) As Object, ByVal temp_Daten_Ber_HGT(,,) As Object, ByVal temp_Daten_Ber_Extra(,,) As Object, ByRef temp_error As Integer) As Long
        Dim Schrittweite As Long
        Dim Inkrement As Double
        Dim Schritt_BZ As Integer
        ' Largest tested count whose Miner sum stayed below the limit. Each refining pass restarts
        ' from it.
        Dim Flugbewegungen As Long = 0
        Dim MIT_1 As Double = 0
        Dim temp_Sollabzuege_Fakt As Double

        Inkrement = 0

        If temp_Para_RDO_RSO(7) > 0 Then
            temp_Sollabzuege_Fakt = CDbl(temp_Para_RDO_RSO(7)) '* V H92 ENDE
        Else
            temp_Sollabzuege_Fakt = 100 '* V H92
        End If

        ' Derived exactly as in QUADAVAN_NZ_berechnen.
        Dim temp_Flug_NZ_grenz As Double = temp_Sollabzuege_Fakt / 100  '* V H92

        '*** Umrechnung der Verkehrsmengen auf die Nutzungsdauer *************************************
        Schritt_BZ = 1
        ' Coarse pass: for a limit reached between 33 and 34 million repetitions, it tests 10, 20
        ' and 30 million, stores each as still below, and stops at 40 million with 30 million kept
        ' as the base.
        Do While MIT_1 < temp_Flug_NZ_grenz
            Inkrement = Inkrement + 10 ^ 7
            ' Each trial recomputes the full Miner sum, so every step of the search costs one
            ' QUADAVAN_Minersumme call.
            MIT_1 = QUADAVAN_Minersumme(Inkrement, temp_NP, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_H_ALK, temp_H_T_ncT, temp_H_T_RDO, temp_Para_RDO_RSO, temp_Para_BerOpt, temp_BerPunkte, temp_Daten_Ber, temp_Daten_Ber_HGT, temp_Daten_Ber_Extra, temp_error)
            If temp_error > 0 Then
                Flugbewegungen = 0
                Return Flugbewegungen
            End If
            ' Only a positive damage below the limit moves the base. If the first trial of 10^7
            ' already reaches the limit, the base stays 0 and refinement starts from 0.
            If MIT_1 < temp_Flug_NZ_grenz And MIT_1 > 0 Then '* V H92
                Flugbewegungen = Inkrement
            End If
            ' A Miner sum of exactly 0 is taken as a point that accumulates no damage, and the cap
            ' value is returned at once.
            If MIT_1 = 0 Then
                Flugbewegungen = 1000000001
                Return Flugbewegungen
            End If

            ' After 100 coarse steps the base is 10^9, still below the cap. A 101st below-limit
            ' step makes it 1.01 x 10^9, and the cap value is returned without refining.
            If Flugbewegungen > 1000000001 Then
                Flugbewegungen = 1000000001
                Return Flugbewegungen
            End If

            ' The coarse pass reports a fixed progress of 14.
            ERM_Progress = 14
        Loop

        ' Each pass refines by one decade. Continuing the example, 31, 32 and 33 million stay
        ' below and 34 million reaches the limit, so the base becomes 33 million; the 10^5 pass
        ' then works between 33 and 34 million, and so on down to steps of 1.
        For Schritt_BZ = 1 To 7 Step 1

            Select Case Schritt_BZ
                Case 1
                    Schrittweite = 1000000
                Case 2
                    Schrittweite = 100000
                Case 3
                    Schrittweite = 10000
                Case 4
                    Schrittweite = 1000
                Case 5
                    Schrittweite = 100
                Case 6
                    Schrittweite = 10
                Case 7
                    Schrittweite = 1
            End Select

            ' Starts at the current base. If the Miner sum grows with the count, each pass needs
            ' at most ten steps, because the previous pass already reached the limit one coarser
            ' step above the base.
            Inkrement = Flugbewegungen
            ' Reset so the Do While runs at least once for the new step size.
            MIT_1 = 0
            Do While MIT_1 < temp_Flug_NZ_grenz '* V H92
                Inkrement = Inkrement + Schrittweite
                MIT_1 = QUADAVAN_Minersumme(Inkrement, temp_NP, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_H_ALK, temp_H_T_ncT, temp_H_T_RDO, temp_Para_RDO_RSO, temp_Para_BerOpt, temp_BerPunkte, temp_Daten_Ber, temp_Daten_Ber_HGT, temp_Daten_Ber_Extra, temp_error)
                If temp_error > 0 Then
                    Flugbewegungen = 0
                    Return Flugbewegungen
                End If
                If MIT_1 < temp_Flug_NZ_grenz Then '* V H92
                    MIT_1 = 0
                    Flugbewegungen = Inkrement
                End If
                ' Progress rises in sevenths. Pass 3 gives 300 / 7, which is stored in the Integer
                ' field as 43.
                ERM_Progress = (Schritt_BZ / 7) * 100
            Loop

        Next
        ' For a limit first reached at exactly 34,000,000, the step-1 pass stops there and
        ' 33,999,999 is returned.
        Return Flugbewegungen

    End Function

    ''' <summary>
    ''' Miner sum of design point temp_NP for the load temp_AUE. The damage of each time step from 1
    ''' to temp_Daten_Ber(0, 0, 0) is computed in parallel into its own slot of temp_Schaden, and
    ''' the slots are then added in step order. The point type in temp_BerPunkte(temp_NP, 5) picks
    ''' the step function: "ASP", "SoB" or "Planum", or "HGT"; any other type returns 0. A negative
    ''' step value sets temp_error to 1 and returns 0.
    ''' </summary>
    Public Shared Function QUADAVAN_Minersumme(ByVal temp_AUE As Double, ByVal temp_NP As Integer, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_BerPunkte(,) As Object, ByVal temp_Daten_Ber(,,) As Object, ByVal temp_Daten_Ber_HGT(,,) As Object, ByVal temp_Daten_Ber_Extra(,,) As Object, ByRef temp_error As Integer) As Double
        Dim Schritt_BZ As Object
        Dim temp_Minersumme As Double = 0
        Dim temp_Schaden(1) As Double
        Dim Zaehler As Long
        ' Stays 0 if no stiffness row matches the point's material. The match loop has no Exit
        ' For, so with duplicate keys the last matching row wins.
        Dim mat_aktuell As Integer = 0

        '*** Bestimmung des aktuellen Materials *********
        For Schritt_BZ = 1 To temp_MDB_Daten_Steif(0, 0) Step 1
            ' The material key comes from time step 1 of the point and is used for every step.
            If temp_MDB_Daten_Steif(Schritt_BZ, 1) = temp_Daten_Ber(1, temp_NP, 7) Then
                mat_aktuell = Schritt_BZ
            End If
        Next

        temp_Minersumme = 0

        ' Number of time steps, read from the header cell of temp_Daten_Ber.
        Zaehler = CLng(temp_Daten_Ber(0, 0, 0))
        ' Slot 0 is unused. Each parallel iteration writes only slot i, so no two iterations write
        ' the same element.
        ReDim temp_Schaden(Zaehler)
        ' Count of finished steps, shared by the parallel iterations and increased with
        ' Interlocked.Increment.
        Dim temp_complete As Long = 0
        ' Error flag set to 1 by any iteration that gets a negative step value. It is read only
        ' after Parallel.For returns.
        Dim temp_Fehler As Integer = 0

        '*** Minersummen-Berechnung *******************************
        If temp_BerPunkte(temp_NP, 5) = "ASP" Then

            ' Parallel.For excludes its upper bound, so Zaehler + 1 runs steps 1 to Zaehler. With
            ' Zaehler = 0 no iteration runs and the sum stays 0.
            Parallel.For(1, Zaehler + 1, Sub(i As Long)

                                             temp_Schaden(i) = QUADAVAN_Miner_ASP(i, mat_aktuell, temp_AUE,
                               temp_NP, temp_MDB_Daten_Steif,
                               temp_MDB_Daten_Ermued,
                               temp_MDB_Daten_Kaelte,
                               temp_H_ALK, temp_H_T_ncT,
                               temp_H_T_RDO, temp_Para_RDO_RSO,
                               temp_Para_BerOpt, temp_BerPunkte,
                               temp_Daten_Ber,
                               temp_Daten_Ber_Extra)

                                             ' QUADAVAN_Miner_ASP returns -1 when its cold-case
                                             ' allowable count is not positive.
                                             If temp_Schaden(i) < 0 Then
                                                 temp_Fehler = 1
                                                 i = Zaehler + 1
                                             Else
                                                 ' Progress is the share of finished steps: 50 of 200
                                                 ' steps gives 25.
                                                 System.Threading.Interlocked.Increment(temp_complete)
                                                 ERM_Progress = (temp_complete / Zaehler) * 100
                                             End If

                                         End Sub)

            ' Checked after Parallel.For has returned. A failure is reported as temp_error = 1 and
            ' the partial damage is discarded.
            If temp_Fehler > 0 Then
                temp_error = temp_Fehler
                temp_Minersumme = 0
                Return temp_Minersumme
            End If

            ' The sum runs sequentially in step order, so the floating-point result does not
            ' depend on which thread finished first.
            For Schritt_k As Long = 1 To Zaehler
                temp_Minersumme = temp_Minersumme + temp_Schaden(Schritt_k)
            Next
        End If

        '*** Minersummen-Berechnung *******************************
        '* datenherkunft Soll- oder Ist-Profil????
        If temp_BerPunkte(temp_NP, 5) = "SoB" Or temp_BerPunkte(temp_NP, 5) = "Planum" Then

            ' Same scheme for SoB and Planum points. QUADAVAN_Miner_SoB does not receive the
            ' temp_Daten_Ber_Extra table.
            Parallel.For(1, Zaehler + 1, Sub(i As Long)
                                             temp_Schaden(i) = QUADAVAN_Miner_SoB(i, mat_aktuell, temp_AUE,
                              temp_NP, temp_MDB_Daten_Steif,
                              temp_MDB_Daten_Ermued,
                              temp_MDB_Daten_Kaelte,
                              temp_H_ALK, temp_H_T_ncT,
                              temp_H_T_RDO, temp_Para_RDO_RSO,
                              temp_Para_BerOpt, temp_BerPunkte,
                              temp_Daten_Ber)

                                             If temp_Schaden(i) < 0 Then
                                                 temp_Fehler = 1
                                                 i = Zaehler + 1
                                             Else
                                                 System.Threading.Interlocked.Increment(temp_complete)
                                                 ERM_Progress = (temp_complete / Zaehler) * 100
                                             End If
                                         End Sub)


            ' A failing step returns 0 and sets temp_error to 1, as in the asphalt branch.
            If temp_Fehler > 0 Then
                temp_error = temp_Fehler
                temp_Minersumme = 0
                Return temp_Minersumme
            End If

            For Schritt_k As Long = 1 To Zaehler
                temp_Minersumme = temp_Minersumme + temp_Schaden(Schritt_k)
            Next

        End If

        '*** Minersummen-Berechnung Höhengeometrie *******************************
        If temp_BerPunkte(temp_NP, 5) = "HGT" Then

            ' Same scheme for HGT points, using QUADAVAN_Miner_HGT, which also reads
            ' temp_Daten_Ber_HGT.
            Parallel.For(1, Zaehler + 1, Sub(i As Long)

                                             temp_Schaden(i) = QUADAVAN_Miner_HGT(i, mat_aktuell, temp_AUE,
                              temp_NP, temp_MDB_Daten_Steif,
                              temp_MDB_Daten_Ermued,
                              temp_MDB_Daten_Kaelte, temp_H_ALK,
                              temp_H_T_ncT, temp_H_T_RDO,
                              temp_Para_RDO_RSO, temp_Para_BerOpt,
                              temp_BerPunkte, temp_Daten_Ber,
                              temp_Daten_Ber_HGT)

                                             If temp_Schaden(i) < 0 Then
                                                 temp_Fehler = 1
                                                 i = Zaehler + 1
                                             Else
                                                 System.Threading.Interlocked.Increment(temp_complete)
                                                 ERM_Progress = (temp_complete / Zaehler) * 100
                                             End If

                                         End Sub)

            ' Unlike the other branches, this one does not return early. It falls through to the
            ' common Return, with 0 on error.
            If temp_Fehler > 0 Then
                temp_error = temp_Fehler
                temp_Minersumme = 0
            Else
                For Schritt_k As Long = 1 To Zaehler
                    temp_Minersumme = temp_Minersumme + temp_Schaden(Schritt_k)
                Next
            End If

        End If

        ' Stays 0 for point types that match none of the branches.
        Return temp_Minersumme
    End Function

    ''' <summary>
    ''' Damage of one time step at an asphalt design point. Two allowable repetition counts are
    ''' formed from the strain value, one without and one with a cold add-on, and the applied
    ''' repetitions count half against each. It returns 0 when the strain is not positive and -1
    ''' when the cold-case count is not positive.
    ''' </summary>
    Public Shared Function QUADAVAN_Miner_ASP(ByVal temp_BZ As Int64, ByVal mat_aktuell As Integer, ByVal temp_AUE As Double, ByVal temp_NP As Integer, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_BerPunkte(,) As Object, ByVal temp_Daten_Ber(,,) As Object, ByVal temp_Daten_Ber_Extra(,,) As Object) As Double
        Dim temp_AUE_Bemessung As Double
        Dim Para_VB_E_Modul_Typ_0 As Double
        Dim Para_VB_E_Modul_Typ_20 As Double
        Dim temp_Minersumme_2(2) As Double
        Dim Para_VB_Wdhlg_EP As Integer
        Dim Para_VB_Nummer_Wdhlg_EP As Integer
        Dim Para_VB_akt_Ber_1 As Double
        Dim Para_VB_akt_Ber_2_70 As Integer
        Dim Para_VB_Temperatur As Double
        Dim Vorhaltemass As Double
        Dim Kaelte_Produkt As Double
        Dim temp_Minersumme As Double
        Dim para_VB_Erm_k As Double
        Dim temp_Kaelte_Faktoren As Integer
        Dim temp_Kalte(5) As Double
        Dim Schritt_BZ As Integer
        Dim temp_Erm_Para(2) As Double

        '****** Bestimmung der Parameter *******
        Para_VB_Wdhlg_EP = temp_Daten_Ber(temp_BZ, temp_NP, 2)
        Para_VB_Nummer_Wdhlg_EP = temp_Daten_Ber(temp_BZ, temp_NP, 2)
        ' Column 3 is a key that is looked up in row 0 of the ncT table to find the row index for
        ' the factor.
        Para_VB_akt_Ber_1 = temp_Daten_Ber(temp_BZ, temp_NP, 3)
        ' Column 4 selects the row of temp_H_ALK whose column 2 scales the repetitions.
        Para_VB_akt_Ber_2_70 = temp_Daten_Ber(temp_BZ, temp_NP, 4)
        ' Column 8 is the temperature used by the stiffness functions and by the cold check.
        Para_VB_Temperatur = temp_Daten_Ber(temp_BZ, temp_NP, 8)

        Vorhaltemass = 0
        temp_Minersumme = 0
        ' temp_Para_BerOpt(8) is passed on to E_Modul_Typ1 and E_Modul_Typ3.
        para_VB_Erm_k = temp_Para_BerOpt(8)

        '*** Bestimmung Ermüdungsparameter ***
        If temp_MDB_Daten_Ermued(mat_aktuell, 3) < 0 Then
            ' The fatigue coefficients come in two layouts. If column 3 is negative, it is the
            ' exponent and column 4 is the base-10 logarithm of the coefficient; otherwise column
            ' 3 is the coefficient and column 4 the exponent. For example, columns (-4, 12) give a
            ' coefficient of 10^12 and an exponent of -4.
            temp_Erm_Para(1) = 10 ^ temp_MDB_Daten_Ermued(mat_aktuell, 4)
            temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
        Else
            temp_Erm_Para(1) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
            temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 4)
        End If

        '*** Bestimmung Belastung ***
        If temp_BerPunkte(0, 1) = 0 Then
            ' temp_BerPunkte(0, 1) chooses the strain source: 0 uses column 18, 1 uses column 20,
            ' and 2 uses the largest of Extra columns 17, 19 and 21. Any other value leaves the
            ' strain at 0, and the step does no damage.
            Vorhaltemass = temp_Daten_Ber(temp_BZ, temp_NP, 18)
        End If
        If temp_BerPunkte(0, 1) = 1 Then
            Vorhaltemass = temp_Daten_Ber(temp_BZ, temp_NP, 20)
        End If
        If temp_BerPunkte(0, 1) = 2 Then
            Dim temp_VH_max As Double = temp_Daten_Ber_Extra(temp_BZ, temp_NP, 17)
            If temp_VH_max < temp_Daten_Ber_Extra(temp_BZ, temp_NP, 19) Then
                temp_VH_max = temp_Daten_Ber_Extra(temp_BZ, temp_NP, 19)
            End If
            If temp_VH_max < temp_Daten_Ber_Extra(temp_BZ, temp_NP, 21) Then
                temp_VH_max = temp_Daten_Ber_Extra(temp_BZ, temp_NP, 21)
            End If

            Vorhaltemass = temp_VH_max
        End If

        '*** Bestimmung Variablen nach Steifigkeit ausgewählten E-Modul Berechnungsart ***

        If temp_MDB_Daten_Steif(0, 1) = 1 Then
            ' temp_MDB_Daten_Steif(0, 1) selects the stiffness model: 1, 2, or 3 and 4 treated
            ' alike. Each model is evaluated at the step temperature and at -20, and the -20 value
            ' feeds only Sigma_kryo. Any other value leaves both moduli at 0.
            Para_VB_E_Modul_Typ_0 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), Para_VB_Temperatur, para_VB_Erm_k, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
            Para_VB_E_Modul_Typ_20 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), -20, para_VB_Erm_k, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
        End If
        If temp_MDB_Daten_Steif(0, 1) = 2 Then
            Para_VB_E_Modul_Typ_0 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), Para_VB_Temperatur)
            Para_VB_E_Modul_Typ_20 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), -20)
        End If
        If temp_MDB_Daten_Steif(0, 1) = 4 Or temp_MDB_Daten_Steif(0, 1) = 3 Then
            Para_VB_E_Modul_Typ_0 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k, Para_VB_Temperatur)
            Para_VB_E_Modul_Typ_20 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k, -20)
        End If

        '*** Bestimmung der Kälteparameter *************************************
        If Para_VB_Temperatur < 5 Then

            ' The cold add-on applies only below 5 degrees and only when temp_Para_BerOpt(10) is
            ' 0. The five cold coefficients are summed in an Integer, so every partial sum is
            ' rounded; a total of 5 selects Sigma_kryo, and any other total selects the quartic
            ' polynomial in the temperature.
            If temp_Para_BerOpt(10) = 0 Then
                temp_Kaelte_Faktoren = 0
                For Schritt_i As Integer = 1 To 5 Step 1
                    temp_Kalte(Schritt_i) = temp_MDB_Daten_Kaelte(mat_aktuell, Schritt_i + 2)
                    temp_Kaelte_Faktoren = temp_Kaelte_Faktoren + temp_Kalte(Schritt_i)
                Next
                If temp_Kaelte_Faktoren = 5 Then
                    Kaelte_Produkt = Sigma_kryo(Para_VB_E_Modul_Typ_20, Para_VB_Temperatur) / Para_VB_E_Modul_Typ_0 * 1000
                Else
                    ' Polynomial branch: columns 3 to 7 are the coefficients of T^4 down to the
                    ' constant term. The result is divided by the step modulus and multiplied by
                    ' 1000. For T = -10, the powers used are 10000, -1000, 100 and -10.
                    Kaelte_Produkt = CDbl(temp_MDB_Daten_Kaelte(mat_aktuell, 3) * Para_VB_Temperatur ^ 4 + temp_MDB_Daten_Kaelte(mat_aktuell, 4) * Para_VB_Temperatur ^ 3 + temp_MDB_Daten_Kaelte(mat_aktuell, 5) * Para_VB_Temperatur ^ 2 + temp_MDB_Daten_Kaelte(mat_aktuell, 6) * Para_VB_Temperatur + temp_MDB_Daten_Kaelte(mat_aktuell, 7)) / Para_VB_E_Modul_Typ_0 * 1000
                End If
            Else
                Kaelte_Produkt = 0
            End If

        Else
            Kaelte_Produkt = 0
        End If

        '*** Berechnung der maximalen ertragbaren Achslast **********
        If Vorhaltemass > 0 Then

            '*** Wurzelexponentenfunktion ********************
            If temp_Para_BerOpt(15) = 0 Then
                ' Power-law form: N = (temp_Para_RDO_RSO(2) / temp_Para_RDO_RSO(1)) x coefficient
                ' x strain^exponent, and the second count adds the cold product to the strain.
                ' With a ratio of 1, a coefficient of 10^12, an exponent of -4 and a strain of
                ' 100, this gives 10^12 x 10^-8 = 10^4.
                temp_Minersumme_2(1) = (temp_Para_RDO_RSO(2) / temp_Para_RDO_RSO(1)) * temp_Erm_Para(1) * Vorhaltemass ^ temp_Erm_Para(2)
                temp_Minersumme_2(2) = (temp_Para_RDO_RSO(2) / temp_Para_RDO_RSO(1)) * temp_Erm_Para(1) * (Vorhaltemass + Kaelte_Produkt) ^ temp_Erm_Para(2)
            End If

            '*** Erm-Gruppen-Funktion **************************
            If temp_Para_BerOpt(15) = 1 Then
                'Schaden in Abhängigkeit von der maximal ertragbaren Achslast [1]
                Dim y_Erm As Double
                Dim temp_TMean As Double = 20 'Temperatur mit der gerechnet werden soll
                ' Group form at a fixed 20 degrees: y = -3.147899 x log10(strain) + 0.26359 and N
                ' = ratio x 10^y, so a strain of 100 gives y = -6.032. If temp_Para_BerOpt(15) is
                ' neither 0 nor 1, both counts stay 0 and the step returns -1 below.
                y_Erm = 0.074555 * Math.Log10(Vorhaltemass) * temp_TMean - 4.638999 * Math.Log10(Vorhaltemass) + 0.053913 * temp_TMean - 0.81467
                temp_Minersumme_2(1) = (temp_Para_RDO_RSO(2) / temp_Para_RDO_RSO(1)) * 10 ^ (y_Erm)
                y_Erm = 0.074555 * Math.Log10(Vorhaltemass + Kaelte_Produkt) * temp_TMean - 4.638999 * Math.Log10(Vorhaltemass + Kaelte_Produkt) + 0.053913 * temp_TMean - 0.81467
                temp_Minersumme_2(2) = (temp_Para_RDO_RSO(2) / temp_Para_RDO_RSO(1)) * 10 ^ (y_Erm)
            End If
        Else
            ' No positive strain means no damage. This return comes before the cold-case check, so
            ' such steps do not report an error.
            temp_Minersumme = 0
            Return temp_Minersumme
        End If
        ' Only N2 is checked. The -1 is turned into an error by QUADAVAN_Minersumme.
        If temp_Minersumme_2(2) <= 0 Then
            Return -1
        End If

        '*** Berechnung der tatsächlichen Achslast **********
        If temp_Para_BerOpt(2) = 1 Then
            ' ncT mode: the row index is found by scanning row 0 for the key from column 3. The
            ' scan has no upper bound, so the key must be present.
            Schritt_BZ = 1
            Do While Para_VB_akt_Ber_1 <> temp_H_T_ncT(temp_Para_BerOpt(4), 0, Schritt_BZ)
                Schritt_BZ = Schritt_BZ + 1
            Loop
            ' Applied repetitions are the load times the column-2 factor of temp_H_ALK times the
            ' ncT factor. If temp_Para_BerOpt(2) is neither 1 nor 2, they stay 0 and the step does
            ' no damage.
            temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Para_VB_akt_Ber_2_70, 2) * temp_H_T_ncT(temp_Para_BerOpt(4), Para_VB_Wdhlg_EP, Schritt_BZ)
        End If
        If temp_Para_BerOpt(2) = 2 Then
            temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Para_VB_akt_Ber_2_70, 2) * temp_H_T_RDO(temp_Para_BerOpt(4), Para_VB_Nummer_Wdhlg_EP)
        End If

        ' Each count takes half of the applied repetitions: 5000 applied against N1 = 10^4 and N2
        ' = 5000 gives 0.25 + 0.5 = 0.75.
        temp_Minersumme = 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(1) + 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(2)

        Return temp_Minersumme
    End Function

    ''' <summary>
    ''' Damage of one time step at an SoB or Planum point. The applied repetitions are built as for
    ''' asphalt, and the allowable count is 10 raised to (0.00875 x stiffness / (value x Q) - 1) /
    ''' 0.7, capped at 10^300.
    ''' </summary>
    Public Shared Function QUADAVAN_Miner_SoB(ByVal temp_BZ As Int64, ByVal mat_aktuell As Integer, ByVal temp_AUE As Double, ByVal temp_NP As Integer, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_BerPunkte(,) As Object, ByVal temp_Daten_Ber(,,) As Object) As Double
        Dim temp_Belastung_2 As Double
        Dim temp_Achslast_2 As Double
        Dim bezugsknot_1 As Double
        Dim bezugsknot_2 As Double
        Dim Para_VB_akt_Ber_1 As Double
        Dim Para_VB_akt_Ber_2_70 As Double
        Dim Zaehler As Integer
        Dim temp_Fkt_Variable As Double
        Dim temp_d_VH As Double
        Dim temp_sigma_RK_2 As Double
        ' Stiffness from column 3 of the material's stiffness row.
        Dim temp_Steifigkeit As Double = CDbl(temp_MDB_Daten_Steif(mat_aktuell, 3))

        Dim temp_Q_Faktor As Double
        ' The Q factor is temp_Para_RDO_RSO(3) for SoB and temp_Para_RDO_RSO(5) for Planum.
        If temp_BerPunkte(temp_NP, 5) = "SoB" Then
            temp_Q_Faktor = temp_Para_RDO_RSO(3)
        End If
        If temp_BerPunkte(temp_NP, 5) = "Planum" Then
            temp_Q_Faktor = temp_Para_RDO_RSO(5)
        End If

        bezugsknot_1 = temp_Daten_Ber(temp_BZ, temp_NP, 2)
        bezugsknot_2 = temp_Daten_Ber(temp_BZ, temp_NP, 2)
        Para_VB_akt_Ber_1 = temp_Daten_Ber(temp_BZ, temp_NP, 3)
        Para_VB_akt_Ber_2_70 = temp_Daten_Ber(temp_BZ, temp_NP, 4)
        ' Column 14 enters with its sign flipped. This value is the divisor inside the exponent
        ' below.
        temp_d_VH = -temp_Daten_Ber(temp_BZ, temp_NP, 14)

        ' Same load calculation as for asphalt: the key scan needs a matching entry in row 0 of
        ' the ncT table, and the indexes are converted with CInt.
        If temp_Para_BerOpt(2) = 1 Then
            Zaehler = 1
            Do While Para_VB_akt_Ber_1 <> temp_H_T_ncT(temp_Para_BerOpt(4), 0, Zaehler)
                Zaehler = Zaehler + 1
            Loop
            temp_Belastung_2 = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), CInt(Para_VB_akt_Ber_2_70), 2) * temp_H_T_ncT(temp_Para_BerOpt(4), CInt(bezugsknot_1), Zaehler)
        End If
        If temp_Para_BerOpt(2) = 2 Then
            temp_Belastung_2 = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), CInt(Para_VB_akt_Ber_2_70), 2) * temp_H_T_RDO(temp_Para_BerOpt(4), CInt(bezugsknot_2))
        End If

        ' Zero load gives zero damage.
        If temp_Belastung_2 = 0 Then
            temp_Fkt_Variable = 0
        Else
            temp_sigma_RK_2 = 0.00875 * temp_Steifigkeit / ((1 + 0.7 * Math.Log(temp_Belastung_2)) * temp_Q_Faktor)
            ' 1.4285714285714286 is 1 / 0.7. Exponents above 300 are replaced by 10^300 so that
            ' 10^x does not overflow. Example: a stiffness of 200, a value of 0.1 and Q = 1 give
            ' 0.00875 x 200 / 0.1 = 17.5, an exponent of 16.5 / 0.7 = 23.57, and N of about 3.7 x
            ' 10^23.
            If 1.4285714285714286 * (0.00875 * temp_Steifigkeit / (temp_d_VH * temp_Q_Faktor) - 1) > 300 Then
                temp_Achslast_2 = 1.0 * 10 ^ 300
            Else
                temp_Achslast_2 = 10 ^ (1.4285714285714286 * (0.00875 * temp_Steifigkeit / (temp_d_VH * temp_Q_Faktor) - 1))
            End If
            ' Damage is the load divided by the allowable count. At the 10^300 cap it is
            ' practically 0.
            temp_Fkt_Variable = temp_Belastung_2 / temp_Achslast_2
        End If

        Return temp_Fkt_Variable

    End Function

    ''' <summary>
    ''' Damage of one time step at an HGT point. The value in column 12 of temp_Daten_Ber_HGT sets
    ''' the allowable count through one of two formulas chosen by temp_Para_RDO_RSO(9), and the
    ''' applied repetitions are built as for asphalt. A negative value gives no damage.
    ''' </summary>
    Public Shared Function QUADAVAN_Miner_HGT(ByVal temp_BZ As Int64, ByVal mat_aktuell As Integer, ByVal temp_AUE As Double, ByVal temp_NP As Integer, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_BerPunkte(,) As Object, ByVal temp_Daten_Ber(,,) As Object, ByVal temp_Daten_Ber_HGT(,,) As Object) As Double
        Dim Belastung_temporaer As Double
        Dim Achslast_temporaer As Double
        Dim bezugsknot_1 As Double
        Dim bezugsknot_2 As Double
        Dim Para_VB_akt_Ber_1 As Double
        Dim Para_VB_akt_Ber_2_70 As Double
        Dim Schritt_BZ_temp As Integer
        Dim Schaden_temporaer As Double = 0
        Dim p_punkt_temporaer As Double
        Dim X_Wert_Exp As Double

        ' temp_Para_RDO_RSO(4) enters both formulas: as a multiplier of the value in mode 1, and
        ' as the divisor of 30000 in mode 2.
        Dim Ermued_Exp_max As Double = CDbl(temp_Para_RDO_RSO(4)) '*** Exponent des größten Exponential-Bereiches ermitteln

        ' Fixed divisor of the value in both formulas.
        X_Wert_Exp = 1.25

        bezugsknot_1 = temp_Daten_Ber(temp_BZ, temp_NP, 2)
        bezugsknot_2 = temp_Daten_Ber(temp_BZ, temp_NP, 2)
        Para_VB_akt_Ber_1 = temp_Daten_Ber(temp_BZ, temp_NP, 3)
        Para_VB_akt_Ber_2_70 = temp_Daten_Ber(temp_BZ, temp_NP, 4)

        p_punkt_temporaer = CDbl(temp_Daten_Ber_HGT(temp_BZ, temp_NP, 12))

        ' Negative values are treated as no damage.
        If p_punkt_temporaer < 0 Then
            p_punkt_temporaer = 0
            Schaden_temporaer = 0
        Else
            If temp_Para_BerOpt(2) = 1 Then

                Schritt_BZ_temp = 1
                Do While Para_VB_akt_Ber_1 <> temp_H_T_ncT(temp_Para_BerOpt(4), 0, Schritt_BZ_temp)
                    Schritt_BZ_temp = Schritt_BZ_temp + 1
                Loop
                Belastung_temporaer = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), CInt(Para_VB_akt_Ber_2_70), 2) * temp_H_T_ncT(temp_Para_BerOpt(4), CInt(bezugsknot_1), Schritt_BZ_temp)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                Belastung_temporaer = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), CInt(Para_VB_akt_Ber_2_70), 2) * temp_H_T_RDO(temp_Para_BerOpt(4), CInt(bezugsknot_2))
            End If

            '*** Parameter gesucht ***
            If temp_Para_RDO_RSO(9) = 0 Then
                ' A mode of 0 is written back as 2 into temp_Para_RDO_RSO. The array object is
                ' shared with the caller, so the caller and every later call see mode 2.
                temp_Para_RDO_RSO(9) = 2
            End If

            Dim t_Minersum_Temp As Double

            If temp_Para_RDO_RSO(9) = 1 Then

                ' Mode 1: N = 10^(0.2 x (84 - 100 x exponent x value / 1.25)). An exponent of 1
                ' and a value of 0.5 give 0.2 x 44 = 8.8, so N is about 6.3 x 10^8.
                t_Minersum_Temp = 0.2 * (84 - 100 * Ermued_Exp_max * p_punkt_temporaer / X_Wert_Exp)
                If t_Minersum_Temp > 300 Then
                    Achslast_temporaer = 1.0 * 10 ^ 300
                Else
                    Achslast_temporaer = 10 ^ t_Minersum_Temp
                End If

            End If
            ' Mode 2: N = (30000 / exponent) x (10^(0.2 x (84 - 100 x value / 1.25)) + 1). A value
            ' of 0.5 and an exponent of 1 give 30000 x (6.3 x 10^8 + 1), about 1.9 x 10^13.
            If temp_Para_RDO_RSO(9) = 2 Then

                t_Minersum_Temp = 0.2 * (84 - 100 * p_punkt_temporaer / X_Wert_Exp)
                If t_Minersum_Temp > 300 Then
                    Achslast_temporaer = 1.0 * 10 ^ 300
                Else
                    Achslast_temporaer = (30000 / Ermued_Exp_max) * (10 ^ t_Minersum_Temp + 1)
                End If

            End If

            '*** Auswertung
            Schaden_temporaer = Belastung_temporaer / Achslast_temporaer
        End If

        Return Schaden_temporaer

    End Function

    ''' <summary>
    ''' Grid-node variant of the yearly damage. It runs only the stored years 1 to
    ''' temp_Para_RDO_RSO(6), evaluates QUADAVAN_Q_Minersumme at every node of temp_KoordKn, and
    ''' keeps just the year and the capped damage in percent. The limit is a fixed Miner sum of 1.
    ''' No limit-count search is done; the limit year is interpolated from the damage of the
    ''' previous year.
    ''' </summary>
    Public Shared Sub QUADAVAN_Q_NZ_berechnen(ByVal temp_Q_Daten_Ber_10t(,,) As Object, ByVal temp_Daten_T(,) As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Aufbau(,) As Object, ByVal temp_DTV_variabel(,) As Object, ByVal temp_Para_VB() As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_Q_AF() As Integer, ByRef temp_RDO_Erg(,,) As Double, ByRef temp_Error As Integer)

        '*** Dim Datenvariable hinzunehmen
        Dim ij As Integer

        '* V30 START
        Dim DTV_Flugbewegungen(100) As Double
        Dim zaehler As Double
        Dim DTV_Nutzungsdauer As Double
        Dim zaehler_2 As Double
        Dim Flugbewegungen(100) As Double '* V30 ENDE
        '** Variablen für Initialisierung ****
        Dim Para_VB_DTV As Double
        Dim Para_VB_akt_Ber As Double
        Dim Para_VB_DG As Double
        Dim Para_VB_zul_DG As Double
        Dim Para_VB_i_akt_Ber As Double
        Dim Para_VB_i_ALK As Double
        Dim temp_Schaden As Double
        Dim Para_VB_Anzahl_Zeitpunkte As Integer

        '** Laden der Optimierungsparameter  ****
        Para_VB_DTV = temp_Para_VB(2) 'DTV
        Para_VB_akt_Ber = temp_Para_VB(3)
        Para_VB_DG = temp_Para_VB(4)
        Para_VB_zul_DG = temp_Para_VB(5)
        Para_VB_i_akt_Ber = temp_Para_VB(6) 'Verkehrszuwachs
        Para_VB_i_ALK = temp_Para_VB(1)
        ' The year count is both the loop bound and the number of result rows, so every year gets
        ' a row.
        Para_VB_Anzahl_Zeitpunkte = temp_Para_RDO_RSO(6)

        ' Fresh zero array: rows 0 to the year count, nodes 1 to temp_KoordKn(0, 0), and columns 0
        ' to 2.
        ReDim temp_RDO_Erg(Para_VB_Anzahl_Zeitpunkte, temp_KoordKn(0, 0), 2)

        temp_RDO_Erg(0, 0, 0) = Para_VB_Anzahl_Zeitpunkte

        zaehler = 0

        ' Traffic projection follows the same three modes as QUADAVAN_NZ_berechnen.
        For DTV_Nutzungsdauer = 1 To Para_VB_Anzahl_Zeitpunkte

            '** Zunächst Bestimmung der Verkehrsmenge und des Verkehrszuwachses. Dies gent auf drei Wegen:

            '** 1) Variabler DTV
            '**   --- In diesem Fall werden die Daten aus dem 2-dim Array "temp_DTV_variabel" entnommen
            If temp_DTV_variabel(0, 0) > 0 Then
                If DTV_Nutzungsdauer <= temp_DTV_variabel(0, 0) Then
                    Flugbewegungen(CInt(DTV_Nutzungsdauer)) = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 1)
                    Para_VB_DTV = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 2)
                    Para_VB_akt_Ber = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 3)
                    Para_VB_DG = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 4)
                    Para_VB_zul_DG = temp_DTV_variabel(CInt(DTV_Nutzungsdauer), 5)
                Else
                    Flugbewegungen(CInt(DTV_Nutzungsdauer)) = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 1)
                    Para_VB_DTV = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 2)
                    Para_VB_akt_Ber = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 3)
                    Para_VB_DG = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 4)
                    Para_VB_zul_DG = temp_DTV_variabel(CInt(temp_DTV_variabel(0, 0)), 5)
                End If
                DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer)) * Para_VB_DTV * Para_VB_akt_Ber * Para_VB_DG * Para_VB_zul_DG * 365

            Else
                '** 2) Konstanter DTV
                If temp_Para_VB(7) = 1 Then
                    If DTV_Nutzungsdauer = 1 Then
                        'Startbedingung
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Para_VB_i_ALK * (1 + Para_VB_i_akt_Ber)
                    Else
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer - 1)) * (1 + Para_VB_i_akt_Ber)
                    End If
                Else
                    '** 3) konst. DTV mit Verkehrszuwachs
                    If DTV_Nutzungsdauer > 1 Then
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer - 1)) * (1 + Para_VB_i_akt_Ber)
                    Else
                        Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Para_VB_i_ALK
                    End If
                End If
                DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)) = Flugbewegungen(CInt(DTV_Nutzungsdauer)) * Para_VB_DTV * Para_VB_akt_Ber * Para_VB_DG * Para_VB_zul_DG * 365
            End If

            zaehler = zaehler + DTV_Flugbewegungen(CInt(DTV_Nutzungsdauer)) 'Akkumulierte Flugbewegungen
            zaehler_2 = zaehler

            ' temp_KoordKn(0, 0) holds the node count.
            For ij = 1 To temp_KoordKn(0, 0) Step 1

                ' Each node gets its own Miner sum for the same cumulative traffic.
                temp_Schaden = QUADAVAN_Q_Minersumme(zaehler_2, ij, temp_Q_Daten_Ber_10t, temp_Daten_T, temp_KoordKn, temp_Aufbau, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_H_ALK, temp_H_T_ncT, temp_H_T_RDO, temp_TOF_zuord, temp_Para_RDO_RSO, temp_Para_BerOpt, temp_Q_AF, temp_Error)
                ' Capped at 10 before it is stored and before the limit test.
                If temp_Schaden > 10 Then
                    temp_Schaden = 10
                End If
                ' An error stops the Sub. Nodes before the failing one keep this year's row.
                If temp_Error > 0 Then
                    Exit Sub
                End If

                '*** Eintragen der Ergebnisse für Anzahl der Flugbewegungen (Nutzungsdauer=Höchstlebensdauer) *****
                If DTV_Nutzungsdauer <= Para_VB_Anzahl_Zeitpunkte Then
                    ' Column 1 keeps the year and column 2 the damage in percent. The limit
                    ' interpolation of the following year reads column 2 back.
                    temp_RDO_Erg(CInt(DTV_Nutzungsdauer), ij, 1) = DTV_Nutzungsdauer
                    temp_RDO_Erg(CInt(DTV_Nutzungsdauer), ij, 2) = temp_Schaden * 100
                End If
                ' The limit year is set once per node, in the first year the damage reaches 1;
                ' nodes that never reach it keep 0. Damage is treated as linear between years: a
                ' previous damage of 0.8 and a current damage of 1.2 in year 7 give 6 + (1 - 0.8)
                ' / (1.2 - 0.8) = 6.5. The previous damage is read back from the percent column of
                ' row year - 1.
                If temp_Schaden >= 1 AndAlso temp_RDO_Erg(0, ij, 1) = 0 Then
                    '*** Eintragen der Ergebnisse für ein Sollindikator (Nutzungsdauer=Höchstlebensdauer) *****************************************
                    If DTV_Nutzungsdauer = 1 Then
                        temp_RDO_Erg(0, ij, 1) = 1
                    ElseIf temp_RDO_Erg(0, ij, 2) = 1000000001 Then
                        temp_RDO_Erg(0, ij, 1) = DTV_Nutzungsdauer
                    Else
                        'Wenn die Erreichung eines Sollindikators (=1) nicht genau zum Ende des Jahres statt findet, werden die Nachkommastellen noch berechnet.
                        temp_RDO_Erg(0, ij, 1) = DTV_Nutzungsdauer - 1 + ((1 - temp_RDO_Erg(CInt(DTV_Nutzungsdauer) - 1, ij, 2) / 100) / (temp_Schaden - temp_RDO_Erg(CInt(DTV_Nutzungsdauer) - 1, ij, 2) / 100))
                    End If
                End If
            Next

            '*** Prozentangabe
            ERM_Progress = (DTV_Nutzungsdauer / Para_VB_Anzahl_Zeitpunkte) * 100

        Next

    End Sub

    ''' <summary>
    ''' Miner sum of grid node temp_NP. The damage of time steps 1 to temp_TOF_zuord(0, 0) is
    ''' computed in parallel by QUADAVAN_Q_Miner_All and added in step order. A negative step value
    ''' sets temp_error to 1 and returns 0.
    ''' </summary>
    Public Shared Function QUADAVAN_Q_Minersumme(ByVal temp_AUE As Double, ByVal temp_NP As Integer, ByVal temp_Q_Daten_Ber_10t(,,) As Object, ByVal temp_Daten_T(,) As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Aufbau(,) As Object, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_Q_AF() As Integer, ByRef temp_error As Integer) As Double

        Dim temp_Minersumme As Double = 0
        Dim temp_Schaden(1) As Double
        Dim Zaehler As Long
        Dim AF_ID As Integer
        Dim MAT_ID_temp As Integer
        Dim temp_Fehler As Integer

        ' Number of time steps, from the header cell of the step mapping.
        Zaehler = CLng(temp_TOF_zuord(0, 0))

        '*** Bestimmung des aktuellen Materials *********
        MAT_ID_temp = temp_KoordKn(temp_NP, 3)
        AF_ID = 1
        ' Finds the stiffness row whose key in column 1 equals the key of the node's layer in
        ' column 2 of temp_Aufbau. The scan has no upper bound, so the key must exist. The row
        ' number becomes mat_aktuell in QUADAVAN_Q_Miner_All.
        Do While temp_Aufbau(MAT_ID_temp, 2) <> temp_MDB_Daten_Steif(AF_ID, 1)
            AF_ID = AF_ID + 1
        Loop

        temp_Minersumme = 0

        ' Slot 0 is unused. There is one slot per step, so parallel iterations never share an
        ' element.
        ReDim temp_Schaden(Zaehler)
        temp_Fehler = 0

        '*** Minersummen-Berechnung *******************************
        Parallel.For(1, Zaehler + 1, Sub(i As Long)
                                         ' Unlike QUADAVAN_Minersumme, this loop does not update
                                         ' ERM_Progress; QUADAVAN_Q_NZ_berechnen reports progress
                                         ' once per year.
                                         temp_Schaden(i) = QUADAVAN_Q_Miner_All(i, AF_ID, temp_AUE,
                          temp_NP, temp_MDB_Daten_Steif,
                          temp_MDB_Daten_Ermued,
                          temp_MDB_Daten_Kaelte, temp_H_ALK,
                          temp_H_T_ncT, temp_H_T_RDO, temp_TOF_zuord,
                          temp_Para_RDO_RSO, temp_Para_BerOpt,
                          temp_KoordKn,
                         temp_Q_Daten_Ber_10t, temp_Daten_T,
                          temp_Q_AF)

                                         ' A negative value comes from the -1 returns in the
                                         ' asphalt branch of QUADAVAN_Q_Miner_All.
                                         If temp_Schaden(i) < 0 Then
                                             temp_Fehler = 1
                                             i = Zaehler + 1
                                         End If
                                     End Sub)

        If temp_Fehler > 0 Then
            temp_error = temp_Fehler
            temp_Minersumme = 0
        Else
            ' Summed sequentially in step order, so the result does not depend on thread timing.
            For Schritt_k As Long = 1 To Zaehler
                temp_Minersumme = temp_Minersumme + temp_Schaden(Schritt_k)
            Next
        End If

        Return temp_Minersumme

    End Function

    ''' <summary>
    ''' Asphalt damage of one step at a grid node, computed the same way as the asphalt branch of
    ''' QUADAVAN_Q_Miner_All. "ADS", "ABS" and "ATS" select temp_Q_AF(1) to temp_Q_AF(3) as the
    ''' factor.
    ''' </summary>
    Public Shared Function QUADAVAN_Q_Miner_ASP(ByVal temp_BZ As Int64, ByVal mat_aktuell As Integer, ByVal temp_AUE As Double, ByVal temp_NP As Integer, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Q_Daten_Ber_10t(,,) As Object, ByVal temp_Daten_T(,) As Object, ByVal temp_Q_AF() As Integer) As Double
        Dim temp_AUE_Bemessung As Double
        Dim bezugsknoten_TOF As Integer
        Dim temp_Daten_T_Jahr As Integer
        Dim temp_p_punkt As Double
        Dim Para_VB_E_Modul_Typ_0 As Double
        Dim Para_VB_E_Modul_Typ_20 As Double
        Dim Q_zaehler As Integer
        Dim temp_Minersumme_2(2) As Double
        Dim Schritt_i As Integer
        Dim Belastungswert As Double
        Dim Kaelte_Produkt As Double
        Dim temp_last_sum As Double
        Dim temp_Minersumme As Double
        Dim para_VB_Erm_k_gew As Double
        Dim temp_Kaelte_Faktoren As Integer
        Dim temp_Kalte(5) As Double
        Dim temp_Erm_Para(2) As Double
        Dim step_wert_ALK As Integer
        Dim temp_ALK_Faktor As Double

        '****** Bestimmung der Parameter *******
        Select Case CStr(temp_MDB_Daten_Steif(mat_aktuell, 2))
            Case "ADS"
                Q_zaehler = 1
            Case "ABS"
                Q_zaehler = 2
            Case "ATS"
                Q_zaehler = 3
        End Select

        para_VB_Erm_k_gew = temp_Para_BerOpt(8)

        '*** Bestimmung Ermüdungsparameter ***
        If temp_MDB_Daten_Ermued(mat_aktuell, 3) < 0 Then
            temp_Erm_Para(1) = 10 ^ temp_MDB_Daten_Ermued(mat_aktuell, 4)
            temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
        Else
            temp_Erm_Para(1) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
            temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 4)
        End If
        ' Number of load classes, read from row 0, column 1 of the selected temp_H_ALK table.
        ' Class i has a factor in column 1 that scales the load and one in column 2 that scales
        ' the repetitions.
        step_wert_ALK = temp_H_ALK(temp_Para_BerOpt(6), 0, 1)

        ' In ncT mode the step maps through temp_TOF_zuord to a row index (column 1) and a column
        ' index (column 2) of the ncT table. In RDO mode the step number itself is the index into
        ' the RDO table.
        If temp_Para_BerOpt(2) = 1 Then
            bezugsknoten_TOF = temp_TOF_zuord(temp_BZ, 1)
            temp_Daten_T_Jahr = temp_TOF_zuord(temp_BZ, 2)
        End If
        If temp_Para_BerOpt(2) = 2 Then
            temp_Daten_T_Jahr = temp_BZ
        End If

        ' Value from temp_Daten_T for the node's layer row and this step. It is passed where the
        ' stiffness functions take the temperature, and it drives the below-5 cold check.
        Belastungswert = temp_Daten_T(temp_KoordKn(temp_NP, 3), temp_BZ)
        temp_Minersumme = 0

        For Schritt_i = 1 To step_wert_ALK Step 1

            temp_last_sum = 0
            temp_ALK_Faktor = temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 1)

            '*** Bestimmung Belastung ***
            If temp_Q_AF(0) = 2 Then
                ' temp_Q_AF(0) = 2 takes column 16 scaled by the class factor / 10, so a factor of
                ' 13 gives 1.3 times the column.
                temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 16) * (temp_ALK_Faktor / 10)
            End If

            ' temp_Q_AF(0) = 1 takes the largest of columns 10, 11 and 12, scaled the same way. On
            ' a tie, a later If assigns the same value again.
            If temp_Q_AF(0) = 1 Then
                'Belastung für das aktuelle Material
                If temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) And temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) Then
                    temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) * (temp_ALK_Faktor / 10)
                End If
                If temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) And temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) Then
                    temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) * (temp_ALK_Faktor / 10)
                End If
                If temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) And temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) Then
                    temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) * (temp_ALK_Faktor / 10)
                End If
            End If

            If temp_MDB_Daten_Steif(0, 1) = 1 Then
                Para_VB_E_Modul_Typ_0 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), Belastungswert, para_VB_Erm_k_gew, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
                Para_VB_E_Modul_Typ_20 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), -20, para_VB_Erm_k_gew, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
            End If
            If temp_MDB_Daten_Steif(0, 1) = 2 Then
                Para_VB_E_Modul_Typ_0 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), Belastungswert)
                Para_VB_E_Modul_Typ_20 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), -20)
            End If
            If temp_MDB_Daten_Steif(0, 1) = 4 Or temp_MDB_Daten_Steif(0, 1) = 3 Then
                Para_VB_E_Modul_Typ_0 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k_gew, Belastungswert)
                Para_VB_E_Modul_Typ_20 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k_gew, -20)
            End If

            '*** Bestimmung der Kälteparameter *************************************
            If Belastungswert < 5 Then

                If temp_Para_BerOpt(10) = 0 Then
                    temp_Kaelte_Faktoren = 0
                    For Schritt_k As Integer = 1 To 5 Step 1
                        temp_Kalte(Schritt_k) = temp_MDB_Daten_Kaelte(mat_aktuell, Schritt_k + 2)
                        temp_Kaelte_Faktoren = temp_Kaelte_Faktoren + temp_Kalte(Schritt_k)
                    Next
                    If temp_Kaelte_Faktoren = 5 Then
                        Kaelte_Produkt = Sigma_kryo(Para_VB_E_Modul_Typ_20, Belastungswert) / Para_VB_E_Modul_Typ_0 * 1000
                    Else
                        Kaelte_Produkt = CDbl(temp_MDB_Daten_Kaelte(mat_aktuell, 3) * Belastungswert ^ 4 +
                                          temp_MDB_Daten_Kaelte(mat_aktuell, 4) * Belastungswert ^ 3 +
                                          temp_MDB_Daten_Kaelte(mat_aktuell, 5) * Belastungswert ^ 2 +
                                          temp_MDB_Daten_Kaelte(mat_aktuell, 6) * Belastungswert +
                                          temp_MDB_Daten_Kaelte(mat_aktuell, 7)) / Para_VB_E_Modul_Typ_0 * 1000
                    End If
                Else
                    Kaelte_Produkt = 0
                End If

            Else
                Kaelte_Produkt = 0
            End If

            '*** Berechnung der maximalen ertragbaren Achslast **********
            If temp_p_punkt > 0 Then

                '*** Wurzelexponentenfunktion ********************
                If temp_Para_BerOpt(15) = 0 Then
                    ' Same power law as in QUADAVAN_Miner_ASP, with temp_Q_AF(Q_zaehler) in place
                    ' of the ratio of temp_Para_RDO_RSO(2) to temp_Para_RDO_RSO(1).
                    temp_Minersumme_2(1) = temp_Q_AF(Q_zaehler) * temp_Erm_Para(1) * temp_p_punkt ^ temp_Erm_Para(2)
                    temp_Minersumme_2(2) = temp_Q_AF(Q_zaehler) * temp_Erm_Para(1) * (temp_p_punkt + Kaelte_Produkt) ^ temp_Erm_Para(2)
                End If

                '*** Erm-Gruppen-Funktion **************************
                If temp_Para_BerOpt(15) = 1 Then
                    'Schaden in Abhängigkeit von der maximal ertragbaren Achslast [1]
                    Dim y_Erm As Double
                    Dim temp_TMean As Double = 20 'Temperatur mit der gerechnet werden soll
                    y_Erm = 0.074555 * Math.Log10(temp_p_punkt) * temp_TMean - 4.638999 * Math.Log10(temp_p_punkt) + 0.053913 * temp_TMean - 0.81467
                    temp_Minersumme_2(1) = temp_Q_AF(Q_zaehler) * 10 ^ (y_Erm)
                    y_Erm = 0.074555 * Math.Log10(temp_p_punkt + Kaelte_Produkt) * temp_TMean - 4.638999 * Math.Log10(temp_p_punkt + Kaelte_Produkt) + 0.053913 * temp_TMean - 0.81467
                    temp_Minersumme_2(2) = temp_Q_AF(Q_zaehler) * 10 ^ (y_Erm)
                End If
            Else
                ' Load classes with no positive load add nothing.
                temp_last_sum = 0
                Continue For
            End If
            ' A single class with a non-positive cold-case count abandons the whole step with -1,
            ' discarding the classes already summed.
            If temp_Minersumme_2(2) <= 0 Then
                Return -1
            End If

            '*** Berechnung der tatsächlichen Achslast **********
            If temp_Para_BerOpt(2) = 1 Then
                ' Applied repetitions for this class: the load times the class factor in column 2
                ' times the temperature factor.
                temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_ncT(temp_Para_BerOpt(4), bezugsknoten_TOF, temp_Daten_T_Jahr)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_RDO(temp_Para_BerOpt(4), temp_Daten_T_Jahr)
            End If

            ' Each class counts half its repetitions against each allowable count, and the classes
            ' are summed.
            temp_last_sum = 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(1) + 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(2)
            temp_Minersumme = temp_Minersumme + temp_last_sum

        Next

        Return temp_Minersumme
    End Function

    ''' <summary>
    ''' Damage of one time step at a grid node, for any layer type. Column 2 of the stiffness row
    ''' maps ADS, ABS and ATS to the asphalt branch, FSS, ToB and Boden to the base branch, and HGT
    ''' to its own branch; an unknown type returns 0. Each branch sums over the load classes of the
    ''' selected temp_H_ALK table and scales the stored loads by the class factor / 10.
    ''' </summary>
    Public Shared Function QUADAVAN_Q_Miner_All(ByVal temp_BZ As Int64, ByVal mat_aktuell As Integer, ByVal temp_AUE As Double, ByVal temp_NP As Integer, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_ALK(,,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_Para_RDO_RSO() As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Q_Daten_Ber_10t(,,) As Object, ByVal temp_Daten_T(,) As Object, ByVal temp_Q_AF() As Integer) As Double

        Dim temp_AUE_Bemessung As Double
        Dim bezugsknoten_TOF As Integer
        Dim temp_Daten_T_Jahr As Integer
        Dim temp_p_punkt As Double
        Dim temp_Minersumme As Double
        Dim Para_VB_E_Modul_Typ_0 As Double
        Dim Para_VB_E_Modul_Typ_20 As Double
        Dim Q_zaehler As Integer
        Dim temp_Q_Faktor As Double
        Dim temp_Minersumme_2(2) As Double
        Dim Schritt_i As Integer
        Dim Belastungswert As Double
        Dim Kaelte_Produkt As Double
        Dim temp_last_sum As Double
        Dim para_VB_Erm_k_gew As Double
        Dim temp_Kaelte_Faktoren As Integer
        Dim temp_Kalte(5) As Double
        Dim temp_Erm_Para(2) As Double
        Dim step_wert_ALK As Integer

        '****** Bestimmung der Parameter *******
        Select Case CStr(temp_MDB_Daten_Steif(mat_aktuell, 2))
            Case "ADS"
                Q_zaehler = 1
            Case "ABS"
                Q_zaehler = 2
            Case "ATS"
                Q_zaehler = 3
            ' FSS and ToB share index 4, so both use temp_Para_RDO_RSO(3) as the Q factor below.
            Case "FSS"
                Q_zaehler = 4
            Case "ToB"
                Q_zaehler = 4
            Case "HGT"
                Q_zaehler = 5
            ' Boden uses index 6, and with it temp_Para_RDO_RSO(5), in the base branch.
            Case "Boden"
                Q_zaehler = 6
        End Select

        Dim temp_ALK_Faktor As Double
        Dim t_Minersum_Temp As Double
        ' ende initialisierung ******************************************

        'Asphaltschichten
        If Q_zaehler = 1 Or Q_zaehler = 2 Or Q_zaehler = 3 Then

            para_VB_Erm_k_gew = temp_Para_BerOpt(8)

            '*** Bestimmung Ermüdungsparameter ***
            If temp_MDB_Daten_Ermued(mat_aktuell, 3) < 0 Then
                temp_Erm_Para(1) = 10 ^ temp_MDB_Daten_Ermued(mat_aktuell, 4)
                temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
            Else
                temp_Erm_Para(1) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
                temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 4)
            End If
            ' The load-class count and the mapping of the step to row and column follow
            ' QUADAVAN_Q_Miner_ASP.
            step_wert_ALK = temp_H_ALK(temp_Para_BerOpt(6), 0, 1)

            If temp_Para_BerOpt(2) = 1 Then
                bezugsknoten_TOF = temp_TOF_zuord(temp_BZ, 1)
                temp_Daten_T_Jahr = temp_TOF_zuord(temp_BZ, 2)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                temp_Daten_T_Jahr = temp_BZ
            End If

            ' Same temperature-like value as in QUADAVAN_Q_Miner_ASP. It stays fixed for the whole
            ' step.
            Belastungswert = temp_Daten_T(temp_KoordKn(temp_NP, 3), temp_BZ)
            temp_Minersumme = 0

            For Schritt_i = 1 To step_wert_ALK Step 1

                temp_last_sum = 0
                temp_ALK_Faktor = temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 1)

                '*** Bestimmung Belastung ***
                If temp_Q_AF(0) = 2 Then
                    temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 16) * (temp_ALK_Faktor / 10)
                End If

                If temp_Q_AF(0) = 1 Then
                    'Belastung für das aktuelle Material
                    If temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) And temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) Then
                        temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) * (temp_ALK_Faktor / 10)
                    End If
                    If temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) And temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) Then
                        temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) * (temp_ALK_Faktor / 10)
                    End If
                    If temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 10) And temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) >= temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 11) Then
                        temp_p_punkt = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 12) * (temp_ALK_Faktor / 10)
                    End If
                End If

                If temp_MDB_Daten_Steif(0, 1) = 1 Then
                    Para_VB_E_Modul_Typ_0 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), Belastungswert, para_VB_Erm_k_gew, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
                    Para_VB_E_Modul_Typ_20 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), -20, para_VB_Erm_k_gew, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
                End If
                If temp_MDB_Daten_Steif(0, 1) = 2 Then
                    Para_VB_E_Modul_Typ_0 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), Belastungswert)
                    Para_VB_E_Modul_Typ_20 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), -20)
                End If
                If temp_MDB_Daten_Steif(0, 1) = 4 Or temp_MDB_Daten_Steif(0, 1) = 3 Then
                    Para_VB_E_Modul_Typ_0 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k_gew, Belastungswert)
                    Para_VB_E_Modul_Typ_20 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k_gew, -20)
                End If

                '*** Bestimmung der Kälteparameter *************************************
                If Belastungswert < 5 Then

                    If temp_Para_BerOpt(10) = 0 Then
                        temp_Kaelte_Faktoren = 0
                        For Schritt_k As Integer = 1 To 5 Step 1
                            temp_Kalte(Schritt_k) = temp_MDB_Daten_Kaelte(mat_aktuell, Schritt_k + 2)
                            temp_Kaelte_Faktoren = temp_Kaelte_Faktoren + temp_Kalte(Schritt_k)
                        Next
                        If temp_Kaelte_Faktoren = 5 Then
                            Kaelte_Produkt = Sigma_kryo(Para_VB_E_Modul_Typ_20, Belastungswert) / Para_VB_E_Modul_Typ_0 * 1000
                        Else
                            Kaelte_Produkt = CDbl(temp_MDB_Daten_Kaelte(mat_aktuell, 3) * Belastungswert ^ 4 +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 4) * Belastungswert ^ 3 +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 5) * Belastungswert ^ 2 +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 6) * Belastungswert +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 7)) / Para_VB_E_Modul_Typ_0 * 1000
                        End If
                    Else
                        Kaelte_Produkt = 0
                    End If

                Else
                    Kaelte_Produkt = 0
                End If

                '*** Berechnung der maximalen ertragbaren Achslast **********
                If temp_p_punkt > 0 Then

                    '*** Wurzelexponentenfunktion ********************
                    If temp_Para_BerOpt(15) = 0 Then
                        ' Stiffness, cold add-on and allowable counts follow QUADAVAN_Miner_ASP,
                        ' with temp_Q_AF(Q_zaehler) as the scale factor.
                        temp_Minersumme_2(1) = temp_Q_AF(Q_zaehler) * temp_Erm_Para(1) * temp_p_punkt ^ temp_Erm_Para(2)
                        temp_Minersumme_2(2) = temp_Q_AF(Q_zaehler) * temp_Erm_Para(1) * (temp_p_punkt + Kaelte_Produkt) ^ temp_Erm_Para(2)
                    End If

                    '*** Erm-Gruppen-Funktion **************************
                    If temp_Para_BerOpt(15) = 1 Then
                        'Schaden in Abhängigkeit von der maximal ertragbaren Achslast [1]
                        Dim y_Erm As Double
                        Dim temp_TMean As Double = 20 'Temperatur mit der gerechnet werden soll
                        y_Erm = 0.074555 * Math.Log10(temp_p_punkt) * temp_TMean - 4.638999 * Math.Log10(temp_p_punkt) + 0.053913 * temp_TMean - 0.81467
                        temp_Minersumme_2(1) = temp_Q_AF(Q_zaehler) * 10 ^ (y_Erm)
                        y_Erm = 0.074555 * Math.Log10(temp_p_punkt + Kaelte_Produkt) * temp_TMean - 4.638999 * Math.Log10(temp_p_punkt + Kaelte_Produkt) + 0.053913 * temp_TMean - 0.81467
                        temp_Minersumme_2(2) = temp_Q_AF(Q_zaehler) * 10 ^ (y_Erm)
                    End If
                Else
                    temp_last_sum = 0
                    Continue For
                End If
                ' -1 abandons the whole step. QUADAVAN_Q_Minersumme then reports an error.
                If temp_Minersumme_2(2) <= 0 Then
                    Return -1
                End If

                '*** Berechnung der tatsächlichen Achslast **********
                If temp_Para_BerOpt(2) = 1 Then
                    temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_ncT(temp_Para_BerOpt(4), bezugsknoten_TOF, temp_Daten_T_Jahr)
                End If
                If temp_Para_BerOpt(2) = 2 Then
                    temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_RDO(temp_Para_BerOpt(4), temp_Daten_T_Jahr)
                End If

                temp_last_sum = 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(1) + 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(2)
                temp_Minersumme = temp_Minersumme + temp_last_sum
            Next
        End If

        'Traglastfaktoren und Belastung für Gründungen oder Untergrund
        If Q_zaehler = 4 Or Q_zaehler = 6 Then

            Dim temp_Steifigkeit As Double
            Dim temp_p_punkt_min_4 As Double
            Dim temp_sigma_RK_min_4 As Double

            ' Base branch: temp_Para_RDO_RSO(3) for FSS and ToB, temp_Para_RDO_RSO(5) for Boden.
            If Q_zaehler = 4 Then
                temp_Q_Faktor = temp_Para_RDO_RSO(3)
            End If
            If Q_zaehler = 6 Then
                temp_Q_Faktor = temp_Para_RDO_RSO(5)
            End If

            step_wert_ALK = temp_H_ALK(temp_Para_BerOpt(6), 0, 1)

            If temp_Para_BerOpt(2) = 1 Then
                bezugsknoten_TOF = temp_TOF_zuord(temp_BZ, 1)
                temp_Daten_T_Jahr = temp_TOF_zuord(temp_BZ, 2)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                temp_Daten_T_Jahr = temp_BZ
            End If

            Belastungswert = temp_Daten_T(temp_KoordKn(temp_NP, 3), temp_BZ)
            temp_Minersumme = 0

            For Schritt_i = 1 To step_wert_ALK Step 1

                temp_Steifigkeit = temp_MDB_Daten_Steif(mat_aktuell, 3)
                temp_ALK_Faktor = temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 1)
                ' Column 3 is scaled by the class factor / 10. Only negative values cause damage,
                ' and they are used by magnitude: -0.02 with a factor of 10 gives 0.02.
                temp_p_punkt_min_4 = temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 3) * (temp_ALK_Faktor / 10)
                If temp_p_punkt_min_4 >= 0 Then
                    temp_last_sum = 0
                Else
                    temp_p_punkt_min_4 = -temp_p_punkt_min_4
                    '*** Berechnung der tatsächlichen Achslast **********
                    If temp_Para_BerOpt(2) = 1 Then
                        temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_ncT(temp_Para_BerOpt(4), bezugsknoten_TOF, temp_Daten_T_Jahr)
                    End If
                    If temp_Para_BerOpt(2) = 2 Then
                        temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_RDO(temp_Para_BerOpt(4), temp_Daten_T_Jahr)
                    End If
                    ' Zero repetitions give no damage.
                    If temp_AUE_Bemessung = 0 Then
                        temp_last_sum = 0
                    Else
                        temp_sigma_RK_min_4 = 0.00875 * temp_Steifigkeit / ((1 + 0.7 * Math.Log(temp_AUE_Bemessung)) * temp_Q_Faktor)

                        'Exponent berechnung ersetzt für grenzfall überlauf
                        t_Minersum_Temp = 1.4285714285714286 * (0.00875 * temp_Steifigkeit / (temp_p_punkt_min_4 * temp_Q_Faktor) - 1)
                        ' Same capped exponent as in QUADAVAN_Miner_SoB, with the class value in
                        ' place of column 14.
                        If t_Minersum_Temp > 300 Then
                            temp_Minersumme_2(1) = 1.0 * 10 ^ 300
                        Else
                            temp_Minersumme_2(1) = 10 ^ (1.4285714285714286 * (0.00875 * temp_Steifigkeit / (temp_p_punkt_min_4 * temp_Q_Faktor) - 1))
                        End If

                        temp_last_sum = temp_AUE_Bemessung / temp_Minersumme_2(1)
                        temp_Minersumme = temp_Minersumme + temp_last_sum

                    End If

                End If
            Next
        End If

        ' HGT branch: it always uses the mode-2 formula of QUADAVAN_Miner_HGT, whatever
        ' temp_Para_RDO_RSO(9) holds, with temp_Para_RDO_RSO(4) as the divisor of 30000.
        If Q_zaehler = 5 Then
            Dim X_Wert_Exp As Double = 1.25
            Dim temp_p_punkt_5 As Double

            temp_Q_Faktor = temp_Para_RDO_RSO(4) '*** Exponent des größten Exponential-Bereiches ermitteln

            If temp_Para_BerOpt(2) = 1 Then
                bezugsknoten_TOF = temp_TOF_zuord(temp_BZ, 1)
                temp_Daten_T_Jahr = temp_TOF_zuord(temp_BZ, 2)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                temp_Daten_T_Jahr = temp_BZ
            End If

            step_wert_ALK = temp_H_ALK(temp_Para_BerOpt(6), 0, 1)
            temp_Minersumme = 0

            For Schritt_i = 1 To step_wert_ALK Step 1

                temp_ALK_Faktor = temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 1)
                ' Twice column 1, scaled by the class factor / 10: 0.3 with a factor of 10 gives
                ' 0.6.
                temp_p_punkt_5 = 2 * temp_Q_Daten_Ber_10t(temp_NP, temp_BZ, 1) * (temp_ALK_Faktor / 10)

                ' Negative values give no damage for the class.
                If temp_p_punkt_5 < 0 Then
                    temp_p_punkt_5 = 0
                    temp_last_sum = 0
                Else

                    '*** Berechnung der tatsächlichen Achslast **********
                    If temp_Para_BerOpt(2) = 1 Then
                        temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_ncT(temp_Para_BerOpt(4), bezugsknoten_TOF, temp_Daten_T_Jahr)
                    End If
                    If temp_Para_BerOpt(2) = 2 Then
                        temp_AUE_Bemessung = temp_AUE * temp_H_ALK(temp_Para_BerOpt(6), Schritt_i, 2) * temp_H_T_RDO(temp_Para_BerOpt(4), temp_Daten_T_Jahr)
                    End If

                    ' With 0.6 the exponent is 0.2 x (84 - 48) = 7.2, so N = (30000 / Q) x (1.58 x
                    ' 10^7 + 1).
                    t_Minersum_Temp = 0.2 * (84 - 100 * temp_p_punkt_5 / X_Wert_Exp)

                    If t_Minersum_Temp > 300 Then
                        temp_Minersumme_2(1) = 1.0 * 10 ^ 300
                    Else
                        ' A value of 84 x 1.25 / 100 = 1.05 makes the power 10^0, so N = 2 x 30000
                        ' / Q. Larger values make N smaller.
                        temp_Minersumme_2(1) = (30000 / temp_Q_Faktor) * (10 ^ t_Minersum_Temp + 1)
                    End If

                    temp_last_sum = temp_AUE_Bemessung / temp_Minersumme_2(1)
                    temp_Minersumme = temp_Minersumme + temp_last_sum

                End If

            Next

        End If

        ' Stays 0 for unknown layer types.
        Return temp_Minersumme

    End Function

#End Region

#Region "AirField Functions"

    ''' <summary>
    ''' Yearly damage per grid node for one aircraft. The aircraft named in
    ''' temp_AirField_AirCraft_Daten(0, 0, 0) is looked up in the traffic table, its yearly
    ''' movements are added unchanged each year, and QUADAVAN_AirField_Minersumme is evaluated for
    ''' the cumulative movements at every node. Results, cap, limit of 1 and interpolation match
    ''' QUADAVAN_Q_NZ_berechnen, but the year count comes from temp_Para_VB(8).
    ''' </summary>
    Public Shared Sub QUADAVAN_AirField_NZ_berechnen(ByVal temp_AirField_Daten_Ber_AirCraft(,,,) As Object, ByVal temp_AirField_AirCraft_Traffic(,) As Object, ByVal temp_AirField_AirCraft_Daten(,,) As Object, ByVal temp_Daten_T(,,) As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Aufbau(,) As Object, ByVal temp_Para_VB() As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_Q_AF() As Double, ByRef temp_RDO_Erg(,,) As Double, ByRef temp_Error As Integer)

        '*** Dim Datenvariable hinzunehmen
        Dim ij As Integer
        Dim i As Object
        Dim Air_Craft_i As Integer
        Dim temp_BZ As Double
        Dim DTV_Traffic_Bewegungen_akt_Ber As Double
        Dim temp_Minersumme As Double
        Dim Para_VB_Anzahl_Zeitpunkte As Integer
        Dim temp_Air_Craft_Name As String
        Dim temp_Flugbewegungen As Double

        '* V100 START
        Dim Flugbewegungen(100) As Double '* V100 ENDE
        ' The weighting factor is fixed at 1 here and scales the loads in
        ' QUADAVAN_AirField_Miner_ALL.
        Dim Q_Gewichtungs_Faktor As Double = 1

        ' Name of the aircraft being evaluated, from the header cell of the aircraft data.
        temp_Air_Craft_Name = temp_AirField_AirCraft_Daten(0, 0, 0)

        ' If no row matches, Air_Craft_i stays 0 and the movements are read from row 0.
        For i = 1 To temp_AirField_AirCraft_Traffic(0, 0)
            If temp_Air_Craft_Name = temp_AirField_AirCraft_Traffic(i, 1) Then
                Air_Craft_i = i
                Exit For
            End If
        Next

        ' Yearly movements from column 4 of the aircraft's traffic row. No growth is applied.
        DTV_Traffic_Bewegungen_akt_Ber = temp_AirField_AirCraft_Traffic(Air_Craft_i, 4)

        Para_VB_Anzahl_Zeitpunkte = temp_Para_VB(8)

        ' Fresh zero array with rows 0 to the year count, one slot per node and columns 0 to 2.
        ' Zeros in (0, node, 1) mark nodes without a limit year.
        ReDim temp_RDO_Erg(Para_VB_Anzahl_Zeitpunkte, temp_KoordKn(0, 0), 2)

        temp_RDO_Erg(0, 0, 0) = Para_VB_Anzahl_Zeitpunkte

        temp_Flugbewegungen = 0

        ' Flugbewegungen ends at index 100, so the year count must stay at or below 100.
        For temp_BZ = 1 To Para_VB_Anzahl_Zeitpunkte

            Flugbewegungen(CInt(temp_BZ)) = DTV_Traffic_Bewegungen_akt_Ber

            ' Cumulative movements grow linearly: 5000 per year gives 15000 in year 3.
            temp_Flugbewegungen = temp_Flugbewegungen + Flugbewegungen(CInt(temp_BZ))

            For ij = 1 To temp_KoordKn(0, 0)

                temp_Minersumme = QUADAVAN_AirField_Minersumme(temp_Flugbewegungen, ij, temp_AirField_Daten_Ber_AirCraft, temp_AirField_AirCraft_Traffic, temp_AirField_AirCraft_Daten, temp_Daten_T, temp_KoordKn, temp_Aufbau, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_H_T_ncT, temp_H_T_RDO, temp_TOF_zuord, temp_Para_BerOpt, temp_Q_AF, Q_Gewichtungs_Faktor, temp_Error)
                If temp_Minersumme > 10 Then
                    temp_Minersumme = 10
                End If
                If temp_Error > 0 Then
                    Exit Sub
                End If

                '*** Eintragen der Ergebnisse für Anzahl der Flugbewegungen (Nutzungsdauer=Höchstlebensdauer) *****
                If temp_BZ <= Para_VB_Anzahl_Zeitpunkte Then
                    temp_RDO_Erg(CInt(temp_BZ), ij, 1) = temp_BZ
                    temp_RDO_Erg(CInt(temp_BZ), ij, 2) = temp_Minersumme * 100
                End If
                ' Same once-only limit year and linear interpolation between years as in
                ' QUADAVAN_Q_NZ_berechnen.
                If temp_Minersumme >= 1 AndAlso temp_RDO_Erg(0, ij, 1) = 0 Then
                    '*** Eintragen der Ergebnisse für ein Sollindikator (Nutzungsdauer=Höchstlebensdauer) *****************************************
                    If temp_BZ = 1 Then
                        temp_RDO_Erg(0, ij, 1) = 1
                    ElseIf temp_RDO_Erg(0, ij, 2) = 1000000001 Then
                        temp_RDO_Erg(0, ij, 1) = temp_BZ
                    Else
                        'Wenn die Erreichung eines Sollindikators (=1) nicht genau zum Ende des Jahres statt findet, werden die Nachkommastellen noch berechnet.
                        temp_RDO_Erg(0, ij, 1) = temp_BZ - 1 + ((1 - temp_RDO_Erg(CInt(temp_BZ) - 1, ij, 2) / 100) / (temp_Minersumme - temp_RDO_Erg(CInt(temp_BZ) - 1, ij, 2) / 100))
                    End If
                End If

            Next

            '*** Prozentangabe
            ERM_Progress = (temp_BZ / Para_VB_Anzahl_Zeitpunkte) * 100

        Next

    End Sub

    ''' <summary>
    ''' Miner sum of one node for the aircraft's cumulative movements. It uses the same material
    ''' lookup as QUADAVAN_Q_Minersumme, then computes steps 1 to temp_TOF_zuord(0, 0) one after
    ''' another, without Parallel.For, and adds them in step order.
    ''' </summary>
    Public Shared Function QUADAVAN_AirField_Minersumme(ByVal temp_Flugbewegungen As Double, ByVal temp_NP As Integer, ByVal temp_AirField_Daten_Ber_AirCraft(,,,) As Object, ByVal temp_AirField_AirCraft_Traffic(,) As Object, ByVal temp_AirField_AirCraft_Daten(,,) As Object, ByVal temp_Daten_T(,,) As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Aufbau(,) As Object, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_Q_AF() As Double, ByVal temp_Gew_Faktor As Double, ByRef temp_error As Integer) As Double

        Dim temp_Minersumme As Double = 0
        Dim temp_Schaden(1) As Double
        Dim Zaehler As Long
        Dim MAT_id As Integer
        Dim MAT_ID_temp As Integer

        ' Number of time steps from temp_TOF_zuord(0, 0), as in QUADAVAN_Q_Minersumme.
        Zaehler = CLng(temp_TOF_zuord(0, 0))

        '*** Bestimmung des aktuellen Materials *********
        MAT_ID_temp = temp_KoordKn(temp_NP, 3)
        MAT_id = 1
        ' The scan has no upper bound, so the layer key must exist in column 1 of the stiffness
        ' table.
        Do While temp_Aufbau(MAT_ID_temp, 2) <> temp_MDB_Daten_Steif(MAT_id, 1)
            MAT_id = MAT_id + 1
        Loop

        temp_Minersumme = 0
        ReDim temp_Schaden(Zaehler)

        '*** Minersummen-Berechnung *******************************
        For Schritt_BZ As Long = 1 To Zaehler
            temp_Schaden(Schritt_BZ) = QUADAVAN_AirField_Miner_ALL(Schritt_BZ, MAT_id, temp_Flugbewegungen, temp_NP, temp_AirField_Daten_Ber_AirCraft, temp_AirField_AirCraft_Traffic, temp_AirField_AirCraft_Daten, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_H_T_ncT, temp_H_T_RDO, temp_TOF_zuord, temp_Para_BerOpt, temp_KoordKn, temp_Daten_T, temp_Q_AF, temp_Gew_Faktor)
        Next

        For Schritt_k As Long = 1 To Zaehler
            temp_Minersumme = temp_Minersumme + temp_Schaden(Schritt_k)
        Next

        Return temp_Minersumme

    End Function

    ''' <summary>
    ''' Damage of one time step at a node for the aircraft. The aircraft's load cases 1 to
    ''' temp_AirField_AirCraft_Daten(0, 0, 3) take the place of load classes; their loads are read
    ''' unscaled from temp_AirField_Daten_Ber_AirCraft and multiplied by temp_Gew_Faktor. Applied
    ''' repetitions are the cumulative movements times the case's repetitions from row (case, 0),
    ''' column 1, times the temperature factor. Layer types and formulas follow
    ''' QUADAVAN_Q_Miner_All, with temp_Q_AF as Double factors.
    ''' </summary>
    Public Shared Function QUADAVAN_AirField_Miner_ALL(ByVal temp_BZ As Int64, ByVal mat_aktuell As Integer, ByVal temp_Flugbewegungen As Double, ByVal temp_NP As Integer, ByVal temp_AirField_Daten_Ber_AirCraft(,,,) As Object, ByVal temp_AirField_AirCraft_Traffic(,) As Object, ByVal temp_AirField_AirCraft_Daten(,,) As Object, ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_MDB_Daten_Ermued(,) As Object, ByVal temp_MDB_Daten_Kaelte(,) As Object, ByVal temp_H_T_ncT(,,) As Object, ByVal temp_H_T_RDO(,) As Object, ByVal temp_TOF_zuord(,) As Object, ByVal temp_Para_BerOpt() As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Daten_T(,,) As Object, ByVal temp_Q_AF() As Double, ByVal temp_Gew_Faktor As Double) As Double

        Dim temp_AUE_Bemessung As Double
        Dim bezugsknoten_TOF As Integer
        Dim temp_Daten_T_Jahr As Integer
        Dim temp_p_punkt As Double
        Dim temp_Minersumme As Double
        Dim Para_VB_E_Modul_Typ_0 As Double
        Dim Para_VB_E_Modul_Typ_20 As Double
        Dim Q_zaehler As Integer
        Dim temp_Minersumme_2(2) As Double
        Dim Belastungswert As Double
        Dim Kaelte_Produkt As Double
        Dim temp_Schaden_Schritt As Double
        Dim para_VB_Erm_k As Double
        Dim temp_Kaelte_Faktoren As Integer
        Dim temp_Kalte(5) As Double
        Dim temp_Erm_Para(2) As Double
        Dim Air_Craft_i As Integer

        '****** Bestimmung der Parameter *******
        Select Case CStr(temp_MDB_Daten_Steif(mat_aktuell, 2))
            Case "ADS"
                Q_zaehler = 1
            Case "ABS"
                Q_zaehler = 2
            Case "ATS"
                Q_zaehler = 3
            Case "FSS"
                Q_zaehler = 4
            Case "ToB"
                Q_zaehler = 4
            Case "HGT"
                Q_zaehler = 5
            Case "Boden"
                Q_zaehler = 6
        End Select

        Dim Schritt_i As Integer
        Dim temp_Air_Craft_Name As String
        ' Declared as Integer, so the repetitions per movement read into it are rounded to whole
        ' numbers.
        Dim temp_Belastung_2 As Integer
        Dim temp_Q_zulauf As Double
        Dim t_Minersum_Temp As Double

        '-------------Berechnung Asphaltschichten---------------------------------
        If Q_zaehler = 1 Or Q_zaehler = 2 Or Q_zaehler = 3 Then

            para_VB_Erm_k = temp_Para_BerOpt(8)

            '*** Bestimmung Ermüdungsparameter ***
            If temp_MDB_Daten_Ermued(mat_aktuell, 3) < 0 Then
                temp_Erm_Para(1) = 10 ^ temp_MDB_Daten_Ermued(mat_aktuell, 4)
                temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
            Else
                temp_Erm_Para(1) = temp_MDB_Daten_Ermued(mat_aktuell, 3)
                temp_Erm_Para(2) = temp_MDB_Daten_Ermued(mat_aktuell, 4)
            End If

            temp_Air_Craft_Name = temp_AirField_AirCraft_Daten(0, 0, 0)

            For Air_Craft_Nr As Object = 1 To temp_AirField_AirCraft_Traffic(0, 0)
                If temp_Air_Craft_Name = temp_AirField_AirCraft_Traffic(Air_Craft_Nr, 1) Then
                    Air_Craft_i = Air_Craft_Nr
                    Exit For
                End If
            Next

            ' Number of load cases of the aircraft.
            Dim temp_Air_Craft_Akt_Ber As Integer = temp_AirField_AirCraft_Daten(0, 0, 3)

            If temp_Para_BerOpt(2) = 1 Then
                bezugsknoten_TOF = temp_TOF_zuord(temp_BZ, 1)
                temp_Daten_T_Jahr = temp_TOF_zuord(temp_BZ, 2)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                temp_Daten_T_Jahr = temp_BZ
            End If

            ' Value at index 1 of the third dimension of temp_Daten_T. It is used as in
            ' QUADAVAN_Q_Miner_All for stiffness and for the cold check.
            Belastungswert = temp_Daten_T(temp_KoordKn(temp_NP, 3), temp_BZ, 1)
            temp_Minersumme = 0

            For Schritt_i = 1 To temp_Air_Craft_Akt_Ber
                ' Same load selection as in QUADAVAN_Q_Miner_All, but without the class factor /
                ' 10 scaling.
                If temp_Q_AF(0) = 2 Then
                    temp_p_punkt = temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 16)
                End If
                If temp_Q_AF(0) = 1 Then
                    If temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 10) >= temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 11) And temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 10) >= temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 12) Then
                        temp_p_punkt = temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 10)
                    End If
                    If temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 11) >= temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 10) And temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 11) >= temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 12) Then
                        temp_p_punkt = temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 11)
                    End If
                    If temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 12) >= temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 10) And temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 12) >= temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 11) Then
                        temp_p_punkt = temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 12)
                    End If
                End If
                If temp_MDB_Daten_Steif(0, 1) = 1 Then
                    Para_VB_E_Modul_Typ_0 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), Belastungswert, para_VB_Erm_k, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
                    Para_VB_E_Modul_Typ_20 = E_Modul_Typ1(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), -20, para_VB_Erm_k, temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6))
                End If
                If temp_MDB_Daten_Steif(0, 1) = 2 Then
                    Para_VB_E_Modul_Typ_0 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), Belastungswert)
                    Para_VB_E_Modul_Typ_20 = E_Modul_polynom(temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), temp_MDB_Daten_Steif(mat_aktuell, 8), -20)
                End If
                If temp_MDB_Daten_Steif(0, 1) = 4 Or temp_MDB_Daten_Steif(0, 1) = 3 Then
                    Para_VB_E_Modul_Typ_0 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k, Belastungswert)
                    Para_VB_E_Modul_Typ_20 = E_Modul_Typ3(temp_MDB_Daten_Steif(mat_aktuell, 8), temp_MDB_Daten_Steif(mat_aktuell, 3), temp_MDB_Daten_Steif(mat_aktuell, 4), temp_MDB_Daten_Steif(mat_aktuell, 5), temp_MDB_Daten_Steif(mat_aktuell, 6), temp_MDB_Daten_Steif(mat_aktuell, 7), para_VB_Erm_k, -20)
                End If

                '*** Bestimmung der Kälteparameter *************************************
                If Belastungswert < 5 Then

                    If temp_Para_BerOpt(10) = 0 Then
                        temp_Kaelte_Faktoren = 0
                        For Schritt_k As Integer = 1 To 5 Step 1
                            temp_Kalte(Schritt_k) = temp_MDB_Daten_Kaelte(mat_aktuell, Schritt_k + 2)
                            temp_Kaelte_Faktoren = temp_Kaelte_Faktoren + temp_Kalte(Schritt_k)
                        Next
                        If temp_Kaelte_Faktoren = 5 Then
                            Kaelte_Produkt = Sigma_kryo(Para_VB_E_Modul_Typ_20, Belastungswert) / Para_VB_E_Modul_Typ_0 * 1000
                        Else
                            Kaelte_Produkt = CDbl(temp_MDB_Daten_Kaelte(mat_aktuell, 3) * Belastungswert ^ 4 +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 4) * Belastungswert ^ 3 +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 5) * Belastungswert ^ 2 +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 6) * Belastungswert +
                                              temp_MDB_Daten_Kaelte(mat_aktuell, 7)) / Para_VB_E_Modul_Typ_0 * 1000
                        End If
                    Else
                        Kaelte_Produkt = 0
                    End If

                Else
                    Kaelte_Produkt = 0
                End If

                ' The weighting is applied after the cold product is formed, so it scales only the
                ' load and not the cold add-on.
                temp_p_punkt = temp_p_punkt * temp_Gew_Faktor

                '*** Berechnung der maximalen ertragbaren Achslast **********
                If temp_p_punkt > 0 Then
                    '*** Wurzelexponentenfunktion ********************
                    temp_Minersumme_2(1) = temp_Q_AF(Q_zaehler) * temp_Erm_Para(1) * temp_p_punkt ^ temp_Erm_Para(2)
                    ' Only the power-law form is used here; temp_Para_BerOpt(15) is not read in
                    ' this function.
                    temp_Minersumme_2(2) = temp_Q_AF(Q_zaehler) * temp_Erm_Para(1) * (temp_p_punkt + Kaelte_Produkt) ^ temp_Erm_Para(2)
                Else
                    temp_Schaden_Schritt = 0
                    Continue For
                End If
                ' A non-positive cold-case count ends the step with -1.
                If temp_Minersumme_2(2) <= 0 Then
                    Return -1
                End If

                temp_Belastung_2 = temp_AirField_AirCraft_Daten(Schritt_i, 0, 1)

                '*** Berechnung der tatsächlichen Achslast **********
                If temp_Para_BerOpt(2) = 1 Then
                    ' Example: 15000 cumulative movements, 2 repetitions per movement and a factor
                    ' of 0.1 give 3000 applied repetitions.
                    temp_AUE_Bemessung = (temp_Flugbewegungen * temp_Belastung_2) * temp_H_T_ncT(temp_Para_BerOpt(4), bezugsknoten_TOF, temp_Daten_T_Jahr)
                End If
                If temp_Para_BerOpt(2) = 2 Then
                    temp_AUE_Bemessung = (temp_Flugbewegungen * temp_Belastung_2) * temp_H_T_RDO(temp_Para_BerOpt(4), temp_Daten_T_Jahr)
                End If

                temp_Schaden_Schritt = 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(1) + 0.5 * temp_AUE_Bemessung / temp_Minersumme_2(2)
                temp_Minersumme = temp_Minersumme + temp_Schaden_Schritt

            Next
        End If

        'Traglastfaktoren und Belastung für Gründungen oder Untergrund
        If Q_zaehler = 4 Or Q_zaehler = 6 Then

            Dim temp_Steifigkeit As Double
            Dim temp_p_punkt_min_4 As Double

            ' The Q factor comes from temp_Q_AF(4) or temp_Q_AF(6) rather than from
            ' temp_Para_RDO_RSO.
            temp_Q_zulauf = temp_Q_AF(Q_zaehler)

            temp_Air_Craft_Name = temp_AirField_AirCraft_Daten(0, 0, 0)

            For Air_Craft_Nr As Object = 1 To temp_AirField_AirCraft_Traffic(0, 0)
                If temp_Air_Craft_Name = temp_AirField_AirCraft_Traffic(Air_Craft_Nr, 1) Then
                    Air_Craft_i = Air_Craft_Nr
                    Exit For
                End If
            Next

            Dim temp_Air_Craft_Akt_Ber As Integer = temp_AirField_AirCraft_Daten(0, 0, 3)

            If temp_Para_BerOpt(2) = 1 Then
                bezugsknoten_TOF = temp_TOF_zuord(temp_BZ, 1)
                temp_Daten_T_Jahr = temp_TOF_zuord(temp_BZ, 2)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                temp_Daten_T_Jahr = temp_BZ
            End If

            Belastungswert = temp_Daten_T(temp_KoordKn(temp_NP, 3), temp_BZ, 1)
            temp_Minersumme = 0

            For Schritt_i = 1 To temp_Air_Craft_Akt_Ber

                temp_Steifigkeit = temp_MDB_Daten_Steif(mat_aktuell, 3)
                ' Column 3 of the aircraft's load case. As in the base branch of
                ' QUADAVAN_Q_Miner_All, only negative values do damage.
                temp_p_punkt_min_4 = temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 3)

                If temp_p_punkt_min_4 >= 0 Then
                    temp_Schaden_Schritt = 0
                Else
                    temp_p_punkt_min_4 = -temp_p_punkt_min_4
                    ' Magnitude of the negative value, weighted.
                    temp_p_punkt_min_4 = temp_p_punkt_min_4 * temp_Gew_Faktor

                    temp_Belastung_2 = temp_AirField_AirCraft_Daten(Schritt_i, 0, 1)

                    '*** Berechnung der tatsächlichen Achslast **********
                    If temp_Para_BerOpt(2) = 1 Then
                        temp_AUE_Bemessung = (temp_Flugbewegungen * temp_Belastung_2) * temp_H_T_ncT(temp_Para_BerOpt(4), bezugsknoten_TOF, temp_Daten_T_Jahr)
                    End If
                    If temp_Para_BerOpt(2) = 2 Then
                        temp_AUE_Bemessung = (temp_Flugbewegungen * temp_Belastung_2) * temp_H_T_RDO(temp_Para_BerOpt(4), temp_Daten_T_Jahr)
                    End If

                    ' Zero repetitions give no damage.
                    If temp_AUE_Bemessung = 0 Then
                        temp_Schaden_Schritt = 0
                    Else
                        Dim temp_sigma_RK_min_4 As Double = 0.00875 * temp_Steifigkeit / ((1 + 0.7 * Math.Log(temp_AUE_Bemessung)) * temp_Q_zulauf)

                        'Exponent berechnung ersetzt für grenzfall überlauf
                        t_Minersum_Temp = 1.4285714285714286 * (0.00875 * temp_Steifigkeit / (temp_p_punkt_min_4 * temp_Q_zulauf) - 1)
                        ' Same 10^300 cap as in the base branch of QUADAVAN_Q_Miner_All.
                        If t_Minersum_Temp > 300 Then
                            temp_Minersumme_2(1) = 1.0 * 10 ^ 300
                        Else
                            temp_Minersumme_2(1) = 10 ^ (1.4285714285714286 * (0.00875 * temp_Steifigkeit / (temp_p_punkt_min_4 * temp_Q_zulauf) - 1))
                        End If

                        temp_Schaden_Schritt = temp_AUE_Bemessung / temp_Minersumme_2(1)
                        temp_Minersumme = temp_Minersumme + temp_Schaden_Schritt
                    End If
                End If

            Next
        End If

        ' Ende 4 ********************************************************

        If Q_zaehler = 5 Then

            Dim X_Wert_Exp As Double = 1.25
            Dim temp_p_punkt_5 As Double

            temp_Q_zulauf = temp_Q_AF(Q_zaehler)

            temp_Air_Craft_Name = temp_AirField_AirCraft_Daten(0, 0, 0)

            For Air_Craft_Nr As Object = 1 To temp_AirField_AirCraft_Traffic(0, 0)
                If temp_Air_Craft_Name = temp_AirField_AirCraft_Traffic(Air_Craft_Nr, 1) Then
                    Air_Craft_i = Air_Craft_Nr
                    Exit For
                End If
            Next

            Dim temp_Air_Craft_Akt_Ber As Integer = temp_AirField_AirCraft_Daten(0, 0, 3)

            If temp_Para_BerOpt(2) = 1 Then
                bezugsknoten_TOF = temp_TOF_zuord(temp_BZ, 1)
                temp_Daten_T_Jahr = temp_TOF_zuord(temp_BZ, 2)
            End If
            If temp_Para_BerOpt(2) = 2 Then
                temp_Daten_T_Jahr = temp_BZ
            End If
            temp_Minersumme = 0

            For Schritt_i = 1 To temp_Air_Craft_Akt_Ber

                ' Twice column 1, without class scaling. Weighting follows only for non-negative
                ' values.
                temp_p_punkt_5 = 2 * temp_AirField_Daten_Ber_AirCraft(Schritt_i, temp_NP, temp_BZ, 1)

                If temp_p_punkt_5 < 0 Then
                    temp_p_punkt_5 = 0
                    temp_Schaden_Schritt = 0
                Else

                    ' The weighting is applied to the doubled value before the allowable count is
                    ' formed.
                    temp_p_punkt_5 = temp_p_punkt_5 * temp_Gew_Faktor

                    temp_Belastung_2 = temp_AirField_AirCraft_Daten(Schritt_i, 0, 1)

                    '*** Berechnung der tatsächlichen Achslast **********
                    If temp_Para_BerOpt(2) = 1 Then
                        temp_AUE_Bemessung = (temp_Flugbewegungen * temp_Belastung_2) * temp_H_T_ncT(temp_Para_BerOpt(4), bezugsknoten_TOF, temp_Daten_T_Jahr)
                    End If
                    If temp_Para_BerOpt(2) = 2 Then
                        temp_AUE_Bemessung = (temp_Flugbewegungen * temp_Belastung_2) * temp_H_T_RDO(temp_Para_BerOpt(4), temp_Daten_T_Jahr)
                    End If

                    t_Minersum_Temp = 0.2 * (84 - 100 * temp_p_punkt_5 / X_Wert_Exp)

                    If t_Minersum_Temp > 300 Then
                        temp_Minersumme_2(1) = 1.0 * 10 ^ 300
                    Else
                        ' Same allowable count as in the HGT branch of QUADAVAN_Q_Miner_All, with
                        ' temp_Q_AF(5) in place of temp_Para_RDO_RSO(4).
                        temp_Minersumme_2(1) = (30000 / temp_Q_zulauf) * (10 ^ t_Minersum_Temp + 1)
                    End If

                    temp_Schaden_Schritt = temp_AUE_Bemessung / temp_Minersumme_2(1)
                    temp_Minersumme = temp_Minersumme + temp_Schaden_Schritt

                End If

            Next

        End If

        ' Stays 0 for unknown layer types.
        Return temp_Minersumme

    End Function

#End Region

End Class
