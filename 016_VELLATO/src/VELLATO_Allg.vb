' Builds a layered grid of quadrilaterals 2000 units wide, runs a unit-load calculation in
' parallel for each state row of SPP_TOF_zuord, predicts cumulative plastic strain and
' displacement at every node year by year, and draws the results. The steps share module-level
' arrays and must run in order: mesh generation fills SPP_KoordKn and SPP_ElNrZuord, the unit-load
' step fills SPP_Daten_Ber_10t, the prediction fills SPP_Daten_eps_plastisch_Kn, and the
' displacement step fills SPP_Daten_Verschiebung_plastisch_Kn. Across these arrays, cell (0, 0) or
' row 0 holds counts or state rather than payload, and payload indices start at 1. Long steps
' report a percentage through Prog_Progress. The picture, legend and chart routines only read the
' filled arrays.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_1
Imports ZendeZa
Imports AD_MLT

Module VELLATO_Allg

#Region "Netzwerkgenerierung der Spurrinne"

    ''' <summary>
    ''' Generates the mesh. For every build-up row from 1 to p it places 65 quadrilaterals, each one
    ''' layer tall, side by side from x = 0 to 2000, giving 65·p elements. Nodes get numbers in
    ''' creation order and store x, y (0 at the top, negative downward) and the layer. Each element
    ''' row lists corners 1 top-left, 2 top-right, 3 bottom-left and 4 bottom-right, plus the layer
    ''' in column 5. Neighbouring elements within a layer share nodes, but layers do not, so every
    ''' interface holds two node numbers at the same coordinates.
    ''' </summary>
    Public Sub VELLATO_Modell_generieren_Thread()

        '**********************************************************************
        '*     Numerisches Modell
        '*
        '* 	Netzgenerierung je Schicht (ADS / ABS / ATS)
        '*				- 65 Elemente je Schicht
        '*				- 4 Knoten je Element
        '*
        '**********************************************************************

        '***** Variablendeklaration

        Dim p As Integer
        Dim i As Integer
        Dim Anz_Elemente As Integer
        Dim Anz_K As Integer
        Dim Linke_Ua, Rechte_Ua As Integer
        Dim K_akt_x, K_akt_y As Integer
        Dim Kn_x, Kn_y As Integer

        ' Maps node number to x for every node created in the current layer. It is cleared at the
        ' start of each layer, so the corner search never matches a node of another layer, and
        ' that is why interfaces get twin nodes.
        Dim SP_Nr_alt As New SortedList
        Dim ALG_Nr_alt As New SortedList

        ' Scratch node table (node; 1 = x, 2 = y, 3 = layer), resized below to an upper bound of 4
        ' nodes per element and later copied into SPP_KoordKn at its exact size. It is Integer, so
        ' coordinates are stored as whole numbers.
        Dim SPP_KoordKn_DV(1, 3) As Integer

        Dim Anz_ElNrZuord As Long
        Dim Aufbau_Nr As Object

        '***** Ermittlung des letzten vorhandenen Elementes ADS / ABS /ATS

        For Aufbau_Nr = SPP_Aufbau(0, 0) To 1 Step -1

            ' The scan runs from the last build-up row backward, so p is the highest row number
            ' whose type is one of the three listed. Every row from 1 to p is meshed whatever its
            ' type, and rows after p are not. If no row matches, p stays 0, no element is built
            ' and both counts end at 0.
            If SPP_Aufbau(Aufbau_Nr, 3) = "ADS" Or SPP_Aufbau(Aufbau_Nr, 3) = "ABS" Or SPP_Aufbau(Aufbau_Nr, 3) = "ATS" Then

                p = Aufbau_Nr
                Exit For

            End If

        Next

        '***** Array Dimensionierung - Vorbelegung

        Anz_ElNrZuord = 65 * p
        ' Row 0 is reserved for the element count written at the end. Rows 1 to 65·p hold the
        ' corner node numbers in columns 1–4 and the layer in column 5.
        ReDim SPP_ElNrZuord(Anz_ElNrZuord, 5)

        ' Four nodes per element is only an upper bound. Because nodes are shared, each layer
        ' really needs 132: 4 for its first element, then 2 new ones for each of the other 64.
        ReDim SPP_KoordKn_DV(Anz_ElNrZuord * 4, 3)

        i = 0
        Anz_K = 0

        ' j is the build-up row. i counts elements and Anz_K counts nodes, both across all layers,
        ' so the numbering continues from one layer to the next.
        For j = 1 To p

            '***** Zurücksetzen der Hilfslisten

            SP_Nr_alt.Clear()
            ALG_Nr_alt.Clear()

            '***** Festlegung der Elemente je Schicht

            For ND = 1 To 65

                i = i + 1

                '***** Ermittlung der Elementgrenzen

                If ND >= 1 And ND <= 20 Then
                    Linke_Ua = (ND - 1) * 10
                    Rechte_Ua = (ND) * 10
                End If

                If ND >= 21 And ND <= 35 Then
                    Linke_Ua = 200 + (ND - 20 - 1) * 20
                    Rechte_Ua = 200 + (ND - 20) * 20
                End If

                If ND >= 36 And ND <= 65 Then
                    Linke_Ua = 500 + (ND - 35 - 1) * 50
                    Rechte_Ua = 500 + (ND - 35) * 50
                End If

                ' Despite the names, K_akt_x is the y of the element's top edge and K_akt_y the y
                ' of its bottom edge. Layer 1 starts at y = 0. A later layer starts at minus
                ' column 5 of the row above and reaches a further column 4 of its own row lower.
                ' Example: column 5 of row 1 = 40 and column 4 of row 2 = 80 give top −40 and
                ' bottom −120.
                If j = 1 Then

                    K_akt_x = 0
                    K_akt_y = -SPP_Aufbau(j, 4)

                Else

                    K_akt_x = -SPP_Aufbau(j - 1, 5)
                    K_akt_y = -SPP_Aufbau(j - 1, 5) - SPP_Aufbau(j, 4)

                End If

                ' Only the very first element of the whole model takes this branch, because
                ' nothing exists yet to share. Its four corners become nodes 1 to 4 directly.
                ' Every later element, including the first element of each further layer, goes
                ' through the search branch, where an emptied list simply yields four new nodes.
                If Anz_K = 0 Then

                    '***** Aufbau des ersten Elementes

                    Anz_Elemente = 1
                    SPP_KoordKn_DV(Anz_Elemente, 1) = Linke_Ua
                    SPP_KoordKn_DV(Anz_Elemente, 2) = K_akt_x
                    SPP_KoordKn_DV(Anz_Elemente, 3) = j
                    SP_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 1))
                    ALG_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 2))

                    SPP_ElNrZuord(i, 1) = Anz_Elemente

                    Anz_Elemente = 2
                    SPP_KoordKn_DV(Anz_Elemente, 1) = Rechte_Ua
                    SPP_KoordKn_DV(Anz_Elemente, 2) = K_akt_x
                    SPP_KoordKn_DV(Anz_Elemente, 3) = j
                    SP_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 1))
                    ALG_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 2))

                    SPP_ElNrZuord(i, 2) = Anz_Elemente

                    Anz_Elemente = 3
                    SPP_KoordKn_DV(Anz_Elemente, 1) = Linke_Ua
                    SPP_KoordKn_DV(Anz_Elemente, 2) = K_akt_y
                    SPP_KoordKn_DV(Anz_Elemente, 3) = j
                    SP_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 1))
                    ALG_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 2))

                    SPP_ElNrZuord(i, 3) = Anz_Elemente

                    Anz_Elemente = 4
                    SPP_KoordKn_DV(Anz_Elemente, 1) = Rechte_Ua
                    SPP_KoordKn_DV(Anz_Elemente, 2) = K_akt_y
                    SPP_KoordKn_DV(Anz_Elemente, 3) = j
                    SP_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 1))
                    ALG_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 2))

                    SPP_ElNrZuord(i, 4) = Anz_Elemente

                    ' Anz_K becomes 4 here and from then on is never 0 again, so this branch
                    ' cannot run twice.
                    Anz_K = Anz_Elemente
                    SPP_ElNrZuord(i, 5) = j

                Else

                    '***** Knotenvergleich aller Knoten eines Elementes

                    For ND_K = 1 To 4

                        If ND_K = 1 Then
                            Kn_x = Linke_Ua
                            Kn_y = K_akt_x
                        End If

                        If ND_K = 2 Then
                            Kn_x = Rechte_Ua
                            Kn_y = K_akt_x
                        End If

                        If ND_K = 3 Then
                            Kn_x = Linke_Ua
                            Kn_y = K_akt_y
                        End If

                        If ND_K = 4 Then
                            Kn_x = Rechte_Ua
                            Kn_y = K_akt_y
                        End If

                        Anz_Elemente = 0

                        ' ContainsValue is a quick filter on x alone. The scan then checks both
                        ' coordinates against the node table, because nodes on the top and bottom
                        ' edges share x values. Anz_Elemente holds a node number here, and it is
                        ' reset to 0 after each failed candidate so that 0 after the scan means no
                        ' match.
                        If SP_Nr_alt.ContainsValue(Kn_x) Then

                            For ND_S = 1 To SP_Nr_alt.Count

                                Anz_Elemente = SP_Nr_alt.GetKey(ND_S - 1)

                                If SPP_KoordKn_DV(Anz_Elemente, 1) = Kn_x And SPP_KoordKn_DV(Anz_Elemente, 2) = Kn_y Then

                                    Exit For

                                End If

                                Anz_Elemente = 0

                            Next

                        End If

                        ' No match, so a new node is appended and registered in the lists, where
                        ' later corners of this layer can find it.
                        If Anz_Elemente = 0 Then

                            Anz_Elemente = Anz_K + 1
                            SPP_KoordKn_DV(Anz_Elemente, 1) = Kn_x
                            SPP_KoordKn_DV(Anz_Elemente, 2) = Kn_y
                            SPP_KoordKn_DV(Anz_Elemente, 3) = j
                            SP_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 1))
                            ALG_Nr_alt.Add(Anz_Elemente, SPP_KoordKn_DV(Anz_Elemente, 2))

                            Anz_K = Anz_Elemente

                        End If

                        ' The column for this corner receives the node number whether it was found
                        ' or created.
                        SPP_ElNrZuord(i, ND_K) = Anz_Elemente

                    Next

                    SPP_ElNrZuord(i, 5) = j

                End If

            Next

            ' Progress rises once per finished layer; for example, layer 2 of 4 gives 50.
            Prog_Progress = CInt(j / p * 100)
        Next

        '***** zurückgeben der Feldparameter 

        ReDim SPP_KoordKn(Anz_K, 3)
        ' Only the Anz_K rows in use are copied into SPP_KoordKn, which is sized exactly to the
        ' node count. Every other routine loops from 1 to SPP_KoordKn(0, 0).
        For j = 1 To Anz_K

            SPP_KoordKn(j, 1) = SPP_KoordKn_DV(j, 1)
            SPP_KoordKn(j, 2) = SPP_KoordKn_DV(j, 2)
            SPP_KoordKn(j, 3) = SPP_KoordKn_DV(j, 3)

        Next

        ' These two counts in cell (0, 0) are the loop bounds every other routine in the module
        ' reads.
        SPP_KoordKn(0, 0) = Anz_K
        SPP_ElNrZuord(0, 0) = i

    End Sub

#End Region

#Region "Berechnung Unit Load"

    ''' <summary>
    ''' Runs AD_MLT_SPP.AD_MLT_SPP_BerBeanspruch once for each state row of SPP_TOF_zuord, in
    ''' parallel, and then publishes the shared result buffer as SPP_Daten_Ber_10t (node, state,
    ''' value column), but only if no call reported an error. The mesh must exist first, because
    ''' SPP_KoordKn(0, 0) sizes the node dimension. SPP_Para_BerOpt(2) selects the column layout of
    ''' SPP_TOF_zuord. Any value other than 1 or 2 leaves zero states, so no calculation runs.
    ''' </summary>
    Public Sub VELLATO_Ber_Beanspruchungen_Thread()

        Dim Fehler As Integer
        Dim DimZeile As Integer
        Dim Zaehler As Integer

        Dim MLT_TOF_zu_t(1, 2) As Object

        '*********************************************************************************************
        '*
        '*   Multi-Threading Bereich
        '*
        '*		- Werte in Abhängigkeit t gespeichert
        '*
        '*********************************************************************************************

        DimZeile = 0

        ' Both options copy column 1 and one more column per state: column 3 for option 1, column
        ' 2 for option 2. In both cases DimZeile ends equal to SPP_TOF_zuord(0, 0).
        If SPP_Para_BerOpt(2) = 1 Then

            ReDim MLT_TOF_zu_t(SPP_TOF_zuord(0, 0), 2)

            For i = 1 To SPP_TOF_zuord(0, 0)
                DimZeile = DimZeile + 1
                MLT_TOF_zu_t(DimZeile, 1) = SPP_TOF_zuord(i, 1)
                MLT_TOF_zu_t(DimZeile, 2) = SPP_TOF_zuord(i, 3)
            Next

        End If

        If SPP_Para_BerOpt(2) = 2 Then

            ReDim MLT_TOF_zu_t(SPP_TOF_zuord(0, 0), 2)

            For i = 1 To SPP_TOF_zuord(0, 0)
                DimZeile = DimZeile + 1
                MLT_TOF_zu_t(DimZeile, 1) = SPP_TOF_zuord(i, 1)
                MLT_TOF_zu_t(DimZeile, 2) = SPP_TOF_zuord(i, 2)
            Next

        End If

        '**********************************************
        '*** Einheits-Verschiebungen
        '**********************************************

        ReDim AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(SPP_KoordKn(0, 0), DimZeile, 18) '*(K, t_m, Ber_Wert)
        ' The header follows the SPP_KoordKn(0, 0) convention: (0, 0, 0) holds the node count and
        ' (0, 0, 1) the state count. The prediction and picture routines read value columns 10,
        ' 12, 14 and 16 to 18.
        AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(0, 0, 0) = SPP_KoordKn(0, 0) '*(K)
        AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(0, 0, 1) = DimZeile '*(t)

        '**********************************************
        '*** Temperaturfeldverteilung
        '**********************************************

        ReDim AD_MLT_SPP.MLT_SPP_Daten_T(SPP_Aufbau(0, 0), DimZeile)

        '**********************************************
        '*** Parallelisierung
        '**********************************************

        Zaehler = 0

        ' Parallel.For excludes its upper bound, so t_Nr runs from 1 to DimZeile. With DimZeile =
        ' 0 no iteration runs, Fehler stays 0 and the empty buffer is published. The call returns
        ' only after all iterations have finished or the loop has been stopped.
        Parallel.For(1, DimZeile + 1,
            Sub(t_Nr As Integer, Zustand As ParallelLoopState)

                ' Every iteration receives the same shared input arrays and differs only in t_Nr.
                Dim Fehler_t As Integer = AD_MLT_SPP.AD_MLT_SPP_BerBeanspruch(t_Nr, SPP_Aufbau, SPP_Para_BerOpt, SPP_TOF_zuord, H_T_ncT, H_T_RDO, SPP_KoordKn, Para_ncT_TG, Para_RDO09_TG, MDB_Daten_Steif, SPP_SModul_MDB, SPP_Para_KontaktSp)

                If Fehler_t <> 0 Then
                    ' CompareExchange writes Fehler_t only while Fehler is still 0, so the first
                    ' error reported by any thread is kept and later ones are dropped. Stop
                    ' prevents new iterations from starting, while iterations already running
                    ' finish.
                    System.Threading.Interlocked.CompareExchange(Fehler, Fehler_t, 0)
                    Zustand.Stop()
                End If

                ' Interlocked.Increment gives each finished iteration a distinct count, so no
                ' update is lost even though iterations finish out of order; for example, 3 of 12
                ' done gives 25.
                Prog_Progress = CInt(System.Threading.Interlocked.Increment(Zaehler) / DimZeile * 100)

            End Sub)

        '***** Zurückgeben der berechneten Werte aus Parallel.For

        ' VELLATO_Berechnung reads the code from Prog_Error and stops on a nonzero one.
        Prog_Error = Fehler
        ' Only on success does SPP_Daten_Ber_10t take the filled buffer; after an error it keeps
        ' its earlier contents.
        If Fehler = 0 Then
            SPP_Daten_Ber_10t = AD_MLT_SPP.MLT_SPP_Daten_Ber_10t
        End If

        ' ReDim without Preserve allocates a new small array for the module field. The array now
        ' referenced by SPP_Daten_Ber_10t therefore keeps its values, while AD_MLT_SPP no longer
        ' holds the large buffer.
        ReDim AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(1, 1, 18)

    End Sub


#End Region

#Region "Berechnung numerische Spurtiefe"

    ''' <summary>
    ''' Predicts plastic strain at every node for each year. It first derives one load total per
    ''' year, either from the per-year table SPP_DTV_variabel or from a growth forecast. Each year's
    ''' total is split by load class, state row of SPP_TOF_zuord and the four rows of
    ''' SPP_Temp_Jahreszeit into packets of at most SPP_Para_BerOpt(16) repetitions. The packets of
    ''' each row are applied in random order, and each packet is applied to all elements in
    ''' parallel. At year end the state columns carry into the next year and the cumulative columns
    ''' 1 and 2 are formed.
    ''' </summary>
    Public Sub VELLATO_Prognose_Spurrinne_Thread()

        '******************************************************************************************
        '*
        '* 	Berechnung Verschleiß und plastisches Materialverhalten je Nutzungsjahr
        '*
        '******************************************************************************************

        '*** Variablen-Deklaration ***

        Dim NDZ As Double

        Dim R_Anz_RL1 As Integer
        Dim R_Anz_RL2 As Integer
        Dim R_Anz_RL3 As Integer
        Dim R_Anz_RL4 As Integer
        Dim Temp_Spalte As Integer
        Dim Summe_Randomizer As Integer

        Dim Abtrag_Erd(1) As Double
        Dim Erg_Kumuliert As Double
        Dim Abtrag_NZ As Double
        Dim Verschleiß_Temp(1) As Double

        ' These per-year factors start from SPP_Para_VB and are replaced row by row when the
        ' per-year table is used. SPP_Para_VB(6) is the rate compounded each year, (1) the start
        ' value and (8) the number of years.
        Dim Para_VB2 As Double = SPP_Para_VB(2)
        Dim Para_VB3 As Double = SPP_Para_VB(3)
        Dim Para_VB4 As Double = SPP_Para_VB(4)
        Dim Para_VB5 As Double = SPP_Para_VB(5)
        Dim Prog_Zuw_Kum_PA As Double = SPP_Para_VB(6)
        Dim Eingang As Double = SPP_Para_VB(1)
        Dim Anz_NZ As Integer = SPP_Para_VB(8)

        ReDim Abtrag_Erd(Anz_NZ)
        ReDim Verschleiß_Temp(Anz_NZ)

        Erg_Kumuliert = 0

        For NDZ = 1 To Anz_NZ

            ' A non-empty SPP_DTV_variabel, with its row count in (0, 0), overrides the forecast.
            ' Year n uses row n, and years past the last row repeat the last row; for example, 3
            ' rows over 5 years use rows 1, 2, 3, 3, 3.
            If SPP_DTV_variabel(0, 0) > 0 Then

                '********************************
                '*** Eingegebener Verschleiß
                '********************************

                If NDZ <= SPP_DTV_variabel(0, 0) Then
                    Verschleiß_Temp(NDZ) = SPP_DTV_variabel(NDZ, 1)
                    Para_VB2 = SPP_DTV_variabel(NDZ, 2)
                    Para_VB3 = SPP_DTV_variabel(NDZ, 3)
                    Para_VB4 = SPP_DTV_variabel(NDZ, 4)
                    Para_VB5 = SPP_DTV_variabel(NDZ, 5)
                Else
                    Verschleiß_Temp(NDZ) = SPP_DTV_variabel(SPP_DTV_variabel(0, 0), 1)
                    Para_VB2 = SPP_DTV_variabel(SPP_DTV_variabel(0, 0), 2)
                    Para_VB3 = SPP_DTV_variabel(SPP_DTV_variabel(0, 0), 3)
                    Para_VB4 = SPP_DTV_variabel(SPP_DTV_variabel(0, 0), 4)
                    Para_VB5 = SPP_DTV_variabel(SPP_DTV_variabel(0, 0), 5)
                End If

                ' The yearly total is the value times four factors times 365; for example, 2000 ×
                ' 0.5 × 1 × 1 × 1 × 365 = 365000.
                Abtrag_Erd(NDZ) = Verschleiß_Temp(NDZ) * Para_VB2 * Para_VB3 * Para_VB4 * Para_VB5 * 365

            Else

                '********************************
                '*** Berechnung der Prognose
                '********************************

                If SPP_Para_VB(7) = 1 Then

                    If NDZ = 1 Then

                        Verschleiß_Temp(NDZ) = Eingang * (1 + Prog_Zuw_Kum_PA)

                    Else

                        Verschleiß_Temp(NDZ) = Verschleiß_Temp(NDZ - 1) * (1 + Prog_Zuw_Kum_PA)

                    End If

                Else

                    If NDZ > 1 Then

                        Verschleiß_Temp(NDZ) = Verschleiß_Temp(NDZ - 1) * (1 + Prog_Zuw_Kum_PA)

                    Else

                        Verschleiß_Temp(NDZ) = Eingang

                    End If

                End If

                ' The forecast path keeps the factors from SPP_Para_VB(2) to (5) for every year.
                Abtrag_Erd(NDZ) = Verschleiß_Temp(NDZ) * Para_VB2 * Para_VB3 * Para_VB4 * Para_VB5 * 365

            End If

            Erg_Kumuliert = Erg_Kumuliert + Abtrag_Erd(NDZ)

        Next

        '******************************************************************************************
        '*** Dimensionierung Ergebnisarray
        '******************************************************************************************

        Dim temp_maxPaket As Integer
        Dim R_Anz_Max As Integer
        Dim DOF_ND As Integer

        ' The largest packet size; any share above it is split into several packets.
        temp_maxPaket = SPP_Para_BerOpt(16)

        ' Layout (node, year, column): 1 and 2 are the horizontal and vertical cumulative values
        ' formed at year end, 3 and 5 the current strain of each track, and 4 and 6 the values
        ' carried across direction changes. Year index 0 is not a year: cells (node, 0, 3) and
        ' (node, 0, 5) hold each track's last load direction (0 none, 1 positive, 2 negative) over
        ' all years. ReDim starts every cell at 0.
        ReDim SPP_Daten_eps_plastisch_Kn(SPP_KoordKn(0, 0), Anz_NZ, 6) '*(Kn_Nr, NZ, Erg_eps_pl_Kn)

        For ND = 1 To SPP_KoordKn(0, 0)

            For NZ = 1 To Anz_NZ

                SPP_Daten_eps_plastisch_Kn(ND, NZ, 1) = 0
                SPP_Daten_eps_plastisch_Kn(ND, NZ, 2) = 0
                SPP_Daten_eps_plastisch_Kn(ND, NZ, 3) = 0
                SPP_Daten_eps_plastisch_Kn(ND, NZ, 4) = 0

            Next

        Next

        '******************************************************************************************
        '*** Multicore Berechnung
        '******************************************************************************************

        R_Anz_Max = H_ALK(SPP_Para_BerOpt(6), 0, 1) 'Anzahl der Achslastklassen

        DOF_ND = SPP_TOF_zuord(0, 0) * R_Anz_Max

        ' Year loop. Packets, their order and the end-of-year carry-over are all worked out inside
        ' one year.
        For NDZ = 1 To Anz_NZ

            Dim AUE_Paket As Double
            Dim TOF_t As Object
            Dim Temp_Zeile As Integer
            Dim Anteil As Double
            Dim Rest As Double
            Dim R_RL1(,), R_RL2(,), R_RL3(,), R_RL4(,) As Object

            Abtrag_NZ = Abtrag_Erd(NDZ)

            '*** Anzahl der Lastpakete je Jahreszeit ermitteln

            For ALK_Nr = 1 To R_Anz_Max

                ' This first pass only counts packets per SPP_Temp_Jahreszeit row so the packet
                ' arrays can be sized. Its splitting must match the second pass step for step,
                ' because the second pass writes one array row per counted packet.
                For TOF_Nr = 1 To SPP_TOF_zuord(0, 0)

                    ' With option 1 the state's share is H_T_ncT at the row and column given by
                    ' SPP_TOF_zuord columns 1 and 2. With option 2 the share is H_T_RDO by state
                    ' number, and the column comes from SPP_TOF_zuord column 1. Packet total =
                    ' year total × class share H_ALK(…, class, 2) × state share; for example,
                    ' 365000 × 0.1 × 0.05 = 1825.
                    If SPP_Para_BerOpt(2) = 1 Then
                        TOF_t = SPP_TOF_zuord(TOF_Nr, 3)
                        Temp_Zeile = SPP_TOF_zuord(TOF_Nr, 1)
                        Temp_Spalte = SPP_TOF_zuord(TOF_Nr, 2)
                        AUE_Paket = Abtrag_NZ * H_ALK(SPP_Para_BerOpt(6), ALK_Nr, 2) * H_T_ncT(SPP_Para_BerOpt(4), Temp_Zeile, Temp_Spalte)
                    End If

                    If SPP_Para_BerOpt(2) = 2 Then
                        TOF_t = SPP_TOF_zuord(TOF_Nr, 2)
                        Temp_Spalte = SPP_TOF_zuord(TOF_Nr, 1)
                        AUE_Paket = Abtrag_NZ * H_ALK(SPP_Para_BerOpt(6), ALK_Nr, 2) * H_T_RDO(SPP_Para_BerOpt(4), TOF_Nr)
                    End If

                    ' Each row of SPP_Temp_Jahreszeit gives a percentage for this column; for
                    ' example, 1825 × 40 / 100 = 730. A percentage of zero or below adds no
                    ' packet.
                    If SPP_Temp_Jahreszeit(1, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(1, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            ' The count matches the split: with a maximum of 1000, a share of 2500
                            ' counts 3 packets and 2000.5 counts 2, because a remainder below 1 is
                            ' folded into the last packet.
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL1 = R_Anz_RL1 + 1
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL1 = R_Anz_RL1 + 1
                                            Rest = 0
                                        Else
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL1 = R_Anz_RL1 + 1
                            End If
                        End If
                    End If

                    If SPP_Temp_Jahreszeit(2, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(2, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL2 = R_Anz_RL2 + 1
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL2 = R_Anz_RL2 + 1
                                            Rest = 0
                                        Else
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL2 = R_Anz_RL2 + 1
                            End If
                        End If
                    End If

                    If SPP_Temp_Jahreszeit(3, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(3, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL3 = R_Anz_RL3 + 1
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL3 = R_Anz_RL3 + 1
                                            Rest = 0
                                        Else
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL3 = R_Anz_RL3 + 1
                            End If
                        End If
                    End If

                    If SPP_Temp_Jahreszeit(4, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(4, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL4 = R_Anz_RL4 + 1
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL4 = R_Anz_RL4 + 1
                                            Rest = 0
                                        Else
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL4 = R_Anz_RL4 + 1
                            End If
                        End If
                    End If

                Next

            Next

            ' The arrays are sized from the counts. Row 0 later holds the number of packets
            ' actually written, which is what the draw loop uses.
            ReDim R_RL1(R_Anz_RL1, 3)
            ReDim R_RL2(R_Anz_RL2, 3)
            ReDim R_RL3(R_Anz_RL3, 3)
            ReDim R_RL4(R_Anz_RL4, 3)

            ' The counters restart at 0 so the second pass can use them as write positions.
            R_Anz_RL1 = 0
            R_Anz_RL2 = 0
            R_Anz_RL3 = 0
            R_Anz_RL4 = 0

            '*** Lastpakete je Jahreszeit ablegen

            For ALK_Nr = 1 To R_Anz_Max

                ' The second pass repeats the same share calculation and stores each packet as
                ' (load class, state number, repetitions).
                For TOF_Nr = 1 To SPP_TOF_zuord(0, 0)

                    If SPP_Para_BerOpt(2) = 1 Then
                        TOF_t = SPP_TOF_zuord(TOF_Nr, 3)
                        Temp_Zeile = SPP_TOF_zuord(TOF_Nr, 1)
                        Temp_Spalte = SPP_TOF_zuord(TOF_Nr, 2)
                        AUE_Paket = Abtrag_NZ * H_ALK(SPP_Para_BerOpt(6), ALK_Nr, 2) * H_T_ncT(SPP_Para_BerOpt(4), Temp_Zeile, Temp_Spalte)
                    End If

                    If SPP_Para_BerOpt(2) = 2 Then
                        TOF_t = SPP_TOF_zuord(TOF_Nr, 2)
                        Temp_Spalte = SPP_TOF_zuord(TOF_Nr, 1)
                        AUE_Paket = Abtrag_NZ * H_ALK(SPP_Para_BerOpt(6), ALK_Nr, 2) * H_T_RDO(SPP_Para_BerOpt(4), TOF_Nr)
                    End If

                    If SPP_Temp_Jahreszeit(1, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(1, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            ' Splits Anteil into packets of temp_maxPaket plus one remainder. With
                            ' temp_maxPaket = 1000: 2500 gives 1000, 1000, 500; 2000.5 gives 1000,
                            ' 1000.5, because a remainder below 1 is folded into the last full
                            ' packet; 800 gives a single packet of 800.
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL1 = R_Anz_RL1 + 1
                                    R_RL1(R_Anz_RL1, 1) = ALK_Nr
                                    R_RL1(R_Anz_RL1, 2) = TOF_Nr
                                    R_RL1(R_Anz_RL1, 3) = temp_maxPaket
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL1 = R_Anz_RL1 + 1
                                            R_RL1(R_Anz_RL1, 1) = ALK_Nr
                                            R_RL1(R_Anz_RL1, 2) = TOF_Nr
                                            R_RL1(R_Anz_RL1, 3) = Rest
                                            Rest = 0
                                        Else
                                            R_RL1(R_Anz_RL1, 3) = temp_maxPaket + Rest
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL1 = R_Anz_RL1 + 1
                                R_RL1(R_Anz_RL1, 1) = ALK_Nr
                                R_RL1(R_Anz_RL1, 2) = TOF_Nr
                                R_RL1(R_Anz_RL1, 3) = Anteil
                            End If
                        End If
                    End If

                    ' Rows 2 to 4 repeat the split into R_RL2 to R_RL4 with their own counters.
                    If SPP_Temp_Jahreszeit(2, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(2, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL2 = R_Anz_RL2 + 1
                                    R_RL2(R_Anz_RL2, 1) = ALK_Nr
                                    R_RL2(R_Anz_RL2, 2) = TOF_Nr
                                    R_RL2(R_Anz_RL2, 3) = temp_maxPaket
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL2 = R_Anz_RL2 + 1
                                            R_RL2(R_Anz_RL2, 1) = ALK_Nr
                                            R_RL2(R_Anz_RL2, 2) = TOF_Nr
                                            R_RL2(R_Anz_RL2, 3) = Rest
                                            Rest = 0
                                        Else
                                            R_RL2(R_Anz_RL2, 3) = temp_maxPaket + Rest
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL2 = R_Anz_RL2 + 1
                                R_RL2(R_Anz_RL2, 1) = ALK_Nr
                                R_RL2(R_Anz_RL2, 2) = TOF_Nr
                                R_RL2(R_Anz_RL2, 3) = Anteil
                            End If
                        End If
                    End If

                    If SPP_Temp_Jahreszeit(3, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(3, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL3 = R_Anz_RL3 + 1
                                    R_RL3(R_Anz_RL3, 1) = ALK_Nr
                                    R_RL3(R_Anz_RL3, 2) = TOF_Nr
                                    R_RL3(R_Anz_RL3, 3) = temp_maxPaket
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL3 = R_Anz_RL3 + 1
                                            R_RL3(R_Anz_RL3, 1) = ALK_Nr
                                            R_RL3(R_Anz_RL3, 2) = TOF_Nr
                                            R_RL3(R_Anz_RL3, 3) = Rest
                                            Rest = 0
                                        Else
                                            R_RL3(R_Anz_RL3, 3) = temp_maxPaket + Rest
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL3 = R_Anz_RL3 + 1
                                R_RL3(R_Anz_RL3, 1) = ALK_Nr
                                R_RL3(R_Anz_RL3, 2) = TOF_Nr
                                R_RL3(R_Anz_RL3, 3) = Anteil
                            End If
                        End If
                    End If

                    If SPP_Temp_Jahreszeit(4, Temp_Spalte) > 0 Then
                        Anteil = AUE_Paket * SPP_Temp_Jahreszeit(4, Temp_Spalte) / 100
                        If Anteil > 0 Then
                            If Anteil > temp_maxPaket Then
                                Rest = Anteil
                                Do While Rest > 0
                                    R_Anz_RL4 = R_Anz_RL4 + 1
                                    R_RL4(R_Anz_RL4, 1) = ALK_Nr
                                    R_RL4(R_Anz_RL4, 2) = TOF_Nr
                                    R_RL4(R_Anz_RL4, 3) = temp_maxPaket
                                    Rest = Rest - temp_maxPaket
                                    If Rest < temp_maxPaket Then
                                        If Rest >= 1 Then
                                            R_Anz_RL4 = R_Anz_RL4 + 1
                                            R_RL4(R_Anz_RL4, 1) = ALK_Nr
                                            R_RL4(R_Anz_RL4, 2) = TOF_Nr
                                            R_RL4(R_Anz_RL4, 3) = Rest
                                            Rest = 0
                                        Else
                                            R_RL4(R_Anz_RL4, 3) = temp_maxPaket + Rest
                                            Rest = 0
                                        End If
                                    End If
                                Loop
                            Else
                                R_Anz_RL4 = R_Anz_RL4 + 1
                                R_RL4(R_Anz_RL4, 1) = ALK_Nr
                                R_RL4(R_Anz_RL4, 2) = TOF_Nr
                                R_RL4(R_Anz_RL4, 3) = Anteil
                            End If
                        End If
                    End If

                Next

            Next

            ' Cell (0, 0) of each packet array stores its packet count, which is read below as the
            ' number of draws.
            R_RL1(0, 0) = R_Anz_RL1
            R_RL2(0, 0) = R_Anz_RL2
            R_RL3(0, 0) = R_Anz_RL3
            R_RL4(0, 0) = R_Anz_RL4

            '*** Lastpakete je Jahreszeit in zufälliger Reihenfolge berechnen

            For RL = 1 To 4

                Dim ALK_Nr_P As Integer
                Dim TOF_Nr_P As Integer

                ' Randomize reseeds only VB's Rnd. The order here comes from the new
                ' System.Random, whose default seed is chosen by the runtime.
                Randomize()
                Dim rnd1 As New Random()
                Dim zz As Integer
                ' A Dim with New inside a loop body runs again on every pass, so each row starts
                ' with an empty draw list.
                Dim ziehungen1 As New SortedList

                Select Case RL
                    Case 1
                        Summe_Randomizer = R_RL1(0, 0)
                    Case 2
                        Summe_Randomizer = R_RL2(0, 0)
                    Case 3
                        Summe_Randomizer = R_RL3(0, 0)
                    Case 4
                        Summe_Randomizer = R_RL4(0, 0)
                End Select

                ' Builds a random permutation. Each draw repeats until it gets an unused z in
                ' 1..N, then stores key z with the draw number as its value. The SortedList orders
                ' by key, so reading values by index gives a random order of packet numbers.
                ' Example: N = 3 with draws 2, 3, 1 gives {1:3, 2:1, 3:2}, so packets run 3, 1, 2.
                ' Retries grow as the keys fill up, to roughly N·ln N draws.
                For Ziehung = 1 To Summe_Randomizer
                    Do
                        zz = rnd1.Next(1, Summe_Randomizer + 1)
                    Loop While ziehungen1.ContainsKey(zz)
                    ziehungen1.Add(zz, Ziehung)
                Next

                ' Packets run one after another in the shuffled order, because each packet starts
                ' from the strain state the previous one left. Only the elements within one packet
                ' run in parallel.
                For Ziehung = 1 To Summe_Randomizer

                    Select Case RL
                        Case 1
                            ' R_Anz_RL1 now holds the packet's row number, not a count.
                            R_Anz_RL1 = ziehungen1.GetByIndex(Ziehung - 1)
                            ALK_Nr_P = R_RL1(R_Anz_RL1, 1)
                            TOF_Nr_P = R_RL1(R_Anz_RL1, 2)
                            AUE_Paket = R_RL1(R_Anz_RL1, 3)
                        Case 2
                            R_Anz_RL2 = ziehungen1.GetByIndex(Ziehung - 1)
                            ALK_Nr_P = R_RL2(R_Anz_RL2, 1)
                            TOF_Nr_P = R_RL2(R_Anz_RL2, 2)
                            AUE_Paket = R_RL2(R_Anz_RL2, 3)
                        Case 3
                            R_Anz_RL3 = ziehungen1.GetByIndex(Ziehung - 1)
                            ALK_Nr_P = R_RL3(R_Anz_RL3, 1)
                            TOF_Nr_P = R_RL3(R_Anz_RL3, 2)
                            AUE_Paket = R_RL3(R_Anz_RL3, 3)
                        Case 4
                            R_Anz_RL4 = ziehungen1.GetByIndex(Ziehung - 1)
                            ALK_Nr_P = R_RL4(R_Anz_RL4, 1)
                            TOF_Nr_P = R_RL4(R_Anz_RL4, 2)
                            AUE_Paket = R_RL4(R_Anz_RL4, 3)
                    End Select

                    ' Packets with no repetitions are skipped.
                    If AUE_Paket > 0 Then

                        ' Each element writes only its left corners 1 and 3, and the last element
                        ' of a layer also writes corners 2 and 4 at x = 2000. So every node has
                        ' exactly one writing element per packet. The lambda captures NDZ and the
                        ' packet values, which stay fixed because Parallel.For returns only after
                        ' every element is done.
                        Parallel.For(1, SPP_ElNrZuord(0, 0) + 1,
                            Sub(El_Nr As Integer)

                                VELLATO_Prognose_Spurrinne_Elemente_Thread_neu(CInt(NDZ), El_Nr, ALK_Nr_P, TOF_Nr_P, AUE_Paket)

                            End Sub)

                    End If

                Next

            Next

            '*** Ergebnisse aller Knoten zurückschreiben

            For Kn = 1 To SPP_KoordKn(0, 0)

                ' Columns 3 to 6 carry into the next year so that its packets continue from this
                ' year's final state. The last year has no successor.
                If NDZ < Anz_NZ Then

                    SPP_Daten_eps_plastisch_Kn(Kn, NDZ + 1, 3) = SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 3)
                    SPP_Daten_eps_plastisch_Kn(Kn, NDZ + 1, 4) = SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 4)
                    SPP_Daten_eps_plastisch_Kn(Kn, NDZ + 1, 5) = SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 5)
                    SPP_Daten_eps_plastisch_Kn(Kn, NDZ + 1, 6) = SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 6)

                End If

                '*** Berechnung der kumulativen Dehnung

                SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 2) = SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 3) + SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 4)
                ' Column 2 = columns 3 + 4 and column 1 = columns 5 + 6; for example, a state of
                ' 0.9 with a carried −0.3 gives 0.6. Until this point column 2 of the current year
                ' is 0, and the element routine's first-load test reads that value.
                SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 1) = SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 5) + SPP_Daten_eps_plastisch_Kn(Kn, NDZ, 6)

            Next

            '*** Glättung Ergebnisse

            If SPP_Para_BerOpt(17) = 1 Then

                ' The optional averaging runs after column 1 is formed and changes only this
                ' year's column 1. The next year rebuilds column 1 from columns 5 and 6.
                VELLATO_Prognose_Spurrinne_Knotenabgleich(CInt(NDZ))

            End If

            ' Progress is the share of finished years; for example, year 5 of 20 gives 25.
            Prog_Progress = CInt(NDZ / Anz_NZ * 100)

        Next

    End Sub

    ''' <summary>
    ''' Applies one packet to one element, but only for the x-based track. For corners 1 and 3 it
    ''' scales the unit-load values to the load class, gets the factor and exponent of the strain
    ''' law from AD_1.Func_1.Func_Para_ImKK, and advances columns 3 and 4 of the year together with
    ''' the flag (node, 0, 3). The logic follows VELLATO_Prognose_Spurrinne_Elemente_Thread_neu,
    ''' except that when the equivalent count plus the packet is below 1, the value it started from
    ''' is kept.
    ''' </summary>
    Public Sub VELLATO_Prognose_Spurrinne_Elemente_Thread(ByVal temp_Jahr As Integer, ByVal temp_ElNr As Integer, ByVal temp_ALK_Nr As Integer, ByVal temp_TempZustand_Nr As Integer, ByVal temp_AUE_Paket As Double)

        Dim temp_Knoten(4) As Integer

        Dim temp_Verschiebung_x(4) As Double
        Dim temp_Verschiebung_y(4) As Double

        Dim Sigma_Temp(2) As Double
        Dim MC_Sigma_Ohne_Absenk(2) As Double
        Dim Para_Temp(2) As Double

        Dim temp_New_paIMme As Double
        Dim temp_New_m As Double
        Dim temp_New_Eff_eps_pl As Double

        ' The unit results are scaled linearly by this value divided by 10; for example, a value
        ' of 11.5 multiplies them by 1.15.
        Dim ALK_Faktor As Double = H_ALK(SPP_Para_BerOpt(6), temp_ALK_Nr, 1)

        '***
        '*** Zuordnung der Elementknoten
        '***

        temp_Knoten(1) = SPP_ElNrZuord(temp_ElNr, 1)
        temp_Knoten(2) = SPP_ElNrZuord(temp_ElNr, 2)
        temp_Knoten(3) = SPP_ElNrZuord(temp_ElNr, 3)
        temp_Knoten(4) = SPP_ElNrZuord(temp_ElNr, 4)

        Dim Eff_Spannung As Double

        '***
        '*** Zuordnung Steifigkeitskennlinie
        '***

        Dim Profil_el_nr As Integer = SPP_ElNrZuord(temp_ElNr, 5)
        Dim Steif_Nr As Integer = 1

        ' Finds the stiffness row whose column 1 equals column 2 of this layer's SPP_Aufbau row.
        ' The loop has no upper bound, so a matching row must exist. Steif_Nr then also indexes
        ' MDB_Daten_SPP.
        Do While SPP_Aufbau(Profil_el_nr, 2) <> MDB_Daten_Steif(Steif_Nr, 1)

            Steif_Nr = Steif_Nr + 1

        Loop

        Dim temp_Sigma_Zusatz(3) As Double

        '*** Auswahl der Ergebnisse

        If SPP_Para_BerOpt(14) = 1 Then

            For i = 1 To 4

                temp_Verschiebung_x(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 12)
                temp_Verschiebung_x(i) = temp_Verschiebung_x(i) * (ALK_Faktor / 10)
                temp_Verschiebung_y(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 10)
                temp_Verschiebung_y(i) = temp_Verschiebung_y(i) * (ALK_Faktor / 10)

            Next

        End If

        ' Option 2 recombines columns 10, 12 and 14 through principal values and an angle, exactly
        ' as in VELLATO_Prognose_Spurrinne_Elemente_Thread_neu.
        If SPP_Para_BerOpt(14) = 2 Then

            '******************************************************************************************
            '*** Berechnung über Mohrsche Spannungskreise
            '******************************************************************************************

            Dim MC_Sigma_Haupt(2) As Double
            Dim Sigma_yy, Sigma_xx, Sigma_xy, Winkel As Double
            Dim MC_Sigma_x_1(4) As Double
            Dim MC_Sigma_y_1(4) As Double
            Dim MC_Sigma_x_2(4) As Double
            Dim MC_Sigma_y_2(4) As Double

            For i = 1 To 4

                Sigma_yy = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 10)
                Sigma_xx = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 12)
                Sigma_xy = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 14)
                temp_Sigma_Zusatz(1) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 16)
                temp_Sigma_Zusatz(2) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 17)
                temp_Sigma_Zusatz(3) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 18)

                '*** Hauptspannungen

                MC_Sigma_Haupt(1) = (Sigma_yy + Sigma_xx) / 2 + Math.Sqrt(((Sigma_yy - Sigma_xx) / 2) ^ 2 + (Sigma_xy / 2) ^ 2)
                MC_Sigma_Haupt(2) = (Sigma_yy + Sigma_xx) / 2 - Math.Sqrt(((Sigma_yy - Sigma_xx) / 2) ^ 2 + (Sigma_xy / 2) ^ 2)

                Winkel = Math.Atan(Sigma_xy / (Sigma_yy - Sigma_xx)) / 2

                If Winkel = 0 Then

                    temp_Verschiebung_y(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 10)
                    temp_Verschiebung_x(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 12)

                Else

                    If Sigma_yy > Sigma_xx And Sigma_xy > 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                    If Sigma_yy < Sigma_xx And Sigma_xy > 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                    If Sigma_yy < Sigma_xx And Sigma_xy < 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                    If Sigma_yy > Sigma_xx And Sigma_xy < 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                End If

                temp_Verschiebung_x(i) = temp_Verschiebung_x(i) * (ALK_Faktor / 10)
                temp_Verschiebung_y(i) = temp_Verschiebung_y(i) * (ALK_Faktor / 10)

            Next

        End If

        '***** Materialdaten

        Sigma_Temp(1) = MDB_Daten_SPP(Steif_Nr, 4)
        ' Columns 4 and 5 of MDB_Daten_SPP go in as one pair and columns 6 and 7 as another.
        ' Together with the corner's value they yield Para_Temp(1) and (2), the factor a and
        ' exponent m of the strain law below.
        Sigma_Temp(2) = MDB_Daten_SPP(Steif_Nr, 5)

        MC_Sigma_Ohne_Absenk(1) = MDB_Daten_SPP(Steif_Nr, 6)
        MC_Sigma_Ohne_Absenk(2) = MDB_Daten_SPP(Steif_Nr, 7)

        For i = 1 To 4

            ' Only the left corners are handled, so each node is updated by exactly one element
            ' per packet.
            If i = 1 Or i = 3 Then

                If temp_Verschiebung_x(i) <> 0 Then '*** Prüfung ob Verschiebungen auftreten

                    AD_1.Func_1.Func_Para_ImKK(Sigma_Temp, MC_Sigma_Ohne_Absenk, temp_Verschiebung_x(i), Para_Temp)
                    temp_New_paIMme = Para_Temp(1)
                    temp_New_m = Para_Temp(2)

                    ' First load of the node: strain = a · log10(N + 1)^m, and the flag records
                    ' the sign of the value.
                    If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 2) = 0 And SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 0 Then 'Abfrage ob Verfestigung bereits stattgefunden hat

                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m

                        If temp_Verschiebung_x(i) >= 0 Then
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0
                        Else
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0
                        End If

                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                    Else

                        '***** Plastifizierungsvorgang positiv

                        If temp_Verschiebung_x(i) > 0 Then

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                ' An equivalent count that overflows, or a sum below 1, leaves
                                ' temp_New_Eff_eps_pl at the value it was loaded with, so column 3
                                ' keeps or takes over that value.
                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                            End If

                            '*** Richtungswechsel (Wechselplastifizierung)

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2 Then

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) + SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)

                                If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) > 0 Then

                                    temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4)
                                    Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                    If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                        If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket) ^ temp_New_m

                                        End If

                                    End If

                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                                End If

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1

                        End If

                        '***** Plastifizierungsvorgang negativ

                        If temp_Verschiebung_x(i) < 0 Then

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                            End If

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1 Then

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) + SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)

                                If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) < 0 Then

                                    temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4)
                                    Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                    If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                        If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                        End If

                                    End If

                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                                End If

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2

                        End If

                    End If

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Applies one packet of temp_AUE_Paket repetitions to one element in year temp_Jahr. For each
    ''' left corner it takes the unit-load values of state temp_TempZustand_Nr, scales them to the
    ''' load class and advances two independent tracks. The x value drives columns 3 and 4 with flag
    ''' (node, 0, 3), and the y value drives columns 5 and 6 with flag (node, 0, 5). The strain law
    ''' is eps = a · log10(N + 1)^m, with a and m from AD_1.Func_1.Func_Para_ImKK. A continuing load
    ''' first turns the stored strain back into an equivalent count N.
    ''' </summary>
    Public Sub VELLATO_Prognose_Spurrinne_Elemente_Thread_neu(ByVal temp_Jahr As Integer, ByVal temp_ElNr As Integer, ByVal temp_ALK_Nr As Integer, ByVal temp_TempZustand_Nr As Integer, ByVal temp_AUE_Paket As Double)

        Dim temp_Knoten(4) As Integer

        Dim temp_Verschiebung_x(4) As Double
        Dim temp_Verschiebung_y(4) As Double

        Dim Sigma_Temp(2) As Double
        Dim MC_Sigma_Ohne_Absenk(2) As Double
        Dim Para_Temp(2) As Double

        Dim temp_New_paIMme As Double
        Dim temp_New_m As Double
        Dim temp_New_Eff_eps_pl As Double

        ' The unit results are scaled linearly by this load-class value divided by 10.
        Dim ALK_Faktor As Double = H_ALK(SPP_Para_BerOpt(6), temp_ALK_Nr, 1)

        '***
        '*** Zuordnung der Elementknoten
        '***

        temp_Knoten(1) = SPP_ElNrZuord(temp_ElNr, 1)
        temp_Knoten(2) = SPP_ElNrZuord(temp_ElNr, 2)
        temp_Knoten(3) = SPP_ElNrZuord(temp_ElNr, 3)
        temp_Knoten(4) = SPP_ElNrZuord(temp_ElNr, 4)

        Dim Eff_Spannung As Double

        '***
        '*** Zuordnung Steifigkeitskennlinie
        '***

        Dim Profil_el_nr As Integer = SPP_ElNrZuord(temp_ElNr, 5)
        Dim Steif_Nr As Integer = 1

        ' Linear search for the stiffness row; a matching row must exist, because the loop has no
        ' upper limit.
        Do While SPP_Aufbau(Profil_el_nr, 2) <> MDB_Daten_Steif(Steif_Nr, 1)

            Steif_Nr = Steif_Nr + 1

        Loop

        Dim temp_Sigma_Zusatz(3) As Double

        '*** Auswahl der Ergebnisse

        If SPP_Para_BerOpt(14) = 1 Then

            ' Option 1 uses column 12 directly as the x value and column 10 as the y value.
            For i = 1 To 4

                temp_Verschiebung_x(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 12)
                temp_Verschiebung_x(i) = temp_Verschiebung_x(i) * (ALK_Faktor / 10)
                temp_Verschiebung_y(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 10)
                temp_Verschiebung_y(i) = temp_Verschiebung_y(i) * (ALK_Faktor / 10)

            Next

        End If

        ' Option 2 recombines column 10 as σyy, 12 as σxx and 14 as σxy through the principal
        ' values and half the atan angle, then projects them back onto the y and x directions.
        If SPP_Para_BerOpt(14) = 2 Then

            '******************************************************************************************
            '*** Berechnung über Mohrsche Spannungskreise
            '******************************************************************************************

            Dim MC_Sigma_Haupt(2) As Double
            Dim Sigma_yy, Sigma_xx, Sigma_xy, Winkel As Double
            Dim MC_Sigma_x_1(4) As Double
            Dim MC_Sigma_y_1(4) As Double
            Dim MC_Sigma_x_2(4) As Double
            Dim MC_Sigma_y_2(4) As Double

            For i = 1 To 4

                Sigma_yy = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 10)
                Sigma_xx = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 12)
                Sigma_xy = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 14)
                temp_Sigma_Zusatz(1) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 16)
                temp_Sigma_Zusatz(2) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 17)
                temp_Sigma_Zusatz(3) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 18)

                '*** Hauptspannungen

                MC_Sigma_Haupt(1) = (Sigma_yy + Sigma_xx) / 2 + Math.Sqrt(((Sigma_yy - Sigma_xx) / 2) ^ 2 + (Sigma_xy / 2) ^ 2)
                ' The principal values are mean ± radius, with radius √(((σyy − σxx)/2)² +
                ' (σxy/2)²). Example: σyy = 10, σxx = 4 and σxy = 8 give mean 7 and radius 5, so
                ' the values are 12 and 2.
                MC_Sigma_Haupt(2) = (Sigma_yy + Sigma_xx) / 2 - Math.Sqrt(((Sigma_yy - Sigma_xx) / 2) ^ 2 + (Sigma_xy / 2) ^ 2)

                ' w = atan(σxy / (σyy − σxx)) / 2; the example gives atan(8/6)/2 ≈ 0.4636. With
                ' σxy = 0 and σyy ≠ σxx, w is 0 and the raw columns are used. With σyy = σxx the
                ' division gives ±infinity or NaN, so no branch below matches, since each needs
                ' σyy strictly above or below σxx, and both values stay 0 for this corner.
                Winkel = Math.Atan(Sigma_xy / (Sigma_yy - Sigma_xx)) / 2

                If Winkel = 0 Then

                    temp_Verschiebung_y(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 10)
                    temp_Verschiebung_x(i) = SPP_Daten_Ber_10t(temp_Knoten(i), temp_TempZustand_Nr, 12)

                Else

                    ' The four branches reduce to two formula sets chosen by σyy versus σxx; the
                    ' sign of σxy only gates entry. For σyy > σxx, y = σ1·cos w − σ2·sin w and x =
                    ' σ1·sin w + σ2·cos w. In the example, y ≈ 12·0.894 − 2·0.447 ≈ 9.84 and x ≈
                    ' 12·0.447 + 2·0.894 ≈ 7.16.
                    If Sigma_yy > Sigma_xx And Sigma_xy > 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                    ' For σyy < σxx the roles swap: y = −σ1·sin w + σ2·cos w and x = σ1·cos w +
                    ' σ2·sin w.
                    If Sigma_yy < Sigma_xx And Sigma_xy > 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                    If Sigma_yy < Sigma_xx And Sigma_xy < 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel + Math.PI / 2) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                    If Sigma_yy > Sigma_xx And Sigma_xy < 0 Then
                        MC_Sigma_y_1(i) = Math.Cos(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_y_2(i) = Math.Cos(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        MC_Sigma_x_1(i) = Math.Sin(Winkel) * MC_Sigma_Haupt(1)
                        MC_Sigma_x_2(i) = Math.Sin(Math.PI / 2 + Winkel) * MC_Sigma_Haupt(2)
                        temp_Verschiebung_y(i) = MC_Sigma_y_1(i) + MC_Sigma_y_2(i)
                        temp_Verschiebung_x(i) = MC_Sigma_x_1(i) + MC_Sigma_x_2(i)
                    End If

                End If

                ' Scaling to the load class comes after the recombination, so raw values and
                ' recombined values are scaled the same way.
                temp_Verschiebung_x(i) = temp_Verschiebung_x(i) * (ALK_Faktor / 10)
                temp_Verschiebung_y(i) = temp_Verschiebung_y(i) * (ALK_Faktor / 10)

            Next

        End If

        '***** Materialdaten

        Sigma_Temp(1) = MDB_Daten_SPP(Steif_Nr, 4)
        ' Columns 4 to 7 of this material row are fixed for the whole element and are reused for
        ' both tracks and for every corner.
        Sigma_Temp(2) = MDB_Daten_SPP(Steif_Nr, 5)

        MC_Sigma_Ohne_Absenk(1) = MDB_Daten_SPP(Steif_Nr, 6)
        MC_Sigma_Ohne_Absenk(2) = MDB_Daten_SPP(Steif_Nr, 7)

        For i = 1 To 4

            ' Within a layer, corners 2 and 4 of an element are corners 1 and 3 of its right
            ' neighbour. Handling only the left corners therefore updates every node away from the
            ' right edge exactly once per packet, so the parallel element calls write to disjoint
            ' nodes.
            If i = 1 Or i = 3 Then

                '******************************************************************************************************************
                '*** Plastifizierung vertikal -> Indizierung 2 / 3 / 4
                '******************************************************************************************************************

                If temp_Verschiebung_x(i) <> 0 Then '*** Prüfung ob Verschiebungen auftreten

                    ' This point is reached only with a nonzero x value; a zero value leaves
                    ' strain and flag untouched. The call fills Para_Temp with the factor a and
                    ' exponent m used by every formula in this track.
                    AD_1.Func_1.Func_Para_ImKK(Sigma_Temp, MC_Sigma_Ohne_Absenk, temp_Verschiebung_x(i), Para_Temp)
                    temp_New_paIMme = Para_Temp(1)
                    temp_New_m = Para_Temp(2)

                    ' Column 2 of the current year stays 0 until year end and the flag never
                    ' returns to 0, so this branch fires the first time the node gets a nonzero x
                    ' value in any year. Strain = a · log10(N + 1)^m; for example, a = 0.1, m = 2
                    ' and N = 99 give 0.1 · 2² = 0.4. The flag stores the sign (1 for ≥ 0, 2 for <
                    ' 0), and column 4 is cleared.
                    If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 2) = 0 And SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 0 Then 'Abfrage ob Verfestigung bereits stattgefunden hat

                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m

                        If temp_Verschiebung_x(i) >= 0 Then
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0
                        Else
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0
                        End If

                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                    Else

                        '***** Plastifizierungsvorgang positiv

                        If temp_Verschiebung_x(i) > 0 Then

                            ' Same direction as before. The stored strain is inverted to an
                            ' equivalent count N_eq = 10^((eps / a)^(1/m)) − 1, held in
                            ' Eff_Spannung, and the curve continues with N_eq + N. Example: eps
                            ' 0.4, a 0.1 and m 2 give N_eq = 99, and a packet of 900 gives 0.1 ·
                            ' log10(1000)² = 0.9.
                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                ' If the equivalent count overflows to infinity or is NaN, the
                                ' comparison fails and the strain keeps its stored value. A sum
                                ' below 1 sets the strain to a · log10(1)^m, which is 0 for m > 0.
                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                    Else

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                            End If

                            '*** Richtungswechsel (Wechselplastifizierung)

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2 Then

                                ' Reversal from negative to positive: the old direction's strain
                                ' is added to column 4. If that running sum is now positive, it
                                ' becomes the starting strain, is advanced by the packet and
                                ' stored in column 3, and column 4 is cleared. Otherwise column 3
                                ' restarts at a · log10(N + 1)^m while column 4 keeps the sum, so
                                ' column 2 = 3 + 4 still contains it.
                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) + SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)

                                If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) > 0 Then

                                    temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4)
                                    Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                    If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                        If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket) ^ temp_New_m

                                        Else

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                        End If

                                    End If

                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                                End If

                            End If

                            ' The flag is set only after both checks, so the same-direction branch
                            ' and the reversal branch are mutually exclusive within one call.
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1

                        End If

                        '***** Plastifizierungsvorgang negativ

                        If temp_Verschiebung_x(i) < 0 Then

                            ' A negative value mirrors the positive case. Flag 2 continues the
                            ' curve, and flag 1 means a reversal whose running sum in column 4 is
                            ' reused only while it is negative.
                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                    Else

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                            End If

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1 Then

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) + SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)

                                If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) < 0 Then

                                    temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4)
                                    Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                    If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                        If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                        Else

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                        End If

                                    End If

                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                                End If

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2

                        End If

                    End If

                End If

                '******************************************************************************************************************
                '*** Plastifizierung horizontal -> Indizierung 1 / 5 / 6
                '******************************************************************************************************************

                If temp_Verschiebung_y(i) <> 0 Then

                    ' The y value drives a separate track in columns 5 and 6 with its own flag
                    ' (node, 0, 5) and its own a and m. The rules match the x track, with column 1
                    ' in place of column 2 in the first-load test.
                    AD_1.Func_1.Func_Para_ImKK(Sigma_Temp, MC_Sigma_Ohne_Absenk, temp_Verschiebung_y(i), Para_Temp)
                    temp_New_paIMme = Para_Temp(1)
                    temp_New_m = Para_Temp(2)

                    If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 1) = 0 And SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 0 Then 'Abfrage ob Verfestigung bereits stattgefunden hat

                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m

                        If temp_Verschiebung_y(i) >= 0 Then
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 1
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = 0
                        Else
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 2
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = 0
                        End If

                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                    Else

                        '***** Plastifizierungsvorgang positiv

                        If temp_Verschiebung_y(i) > 0 Then

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 1 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                    Else

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                            End If

                            '*** Richtungswechsel (Wechselplastifizierung)

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 2 Then

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) + SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5)

                                If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) > 0 Then

                                    temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6)
                                    Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                    If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                        If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket) ^ temp_New_m

                                        Else

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                        End If

                                    End If

                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = 0

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                                End If

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 1

                        End If

                        '***** Plastifizierungsvorgang negativ

                        If temp_Verschiebung_y(i) < 0 Then

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 2 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                    Else

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                            End If

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 1 Then

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) + SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5)

                                If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) < 0 Then

                                    temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6)
                                    Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                    If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                        If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                        Else

                                            temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                        End If

                                    End If

                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = 0

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m
                                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                                End If

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 2

                        End If

                    End If

                End If

            End If

            '******************************************************************************************************************
            '*** Rechter Modellrand (x = 2000)
            '******************************************************************************************************************

            If SPP_KoordKn(temp_Knoten(2), 1) = 2000 AndAlso (i = 2 Or i = 4) AndAlso temp_Verschiebung_x(i) <> 0 Then

                ' Right model edge: only an element whose corner 2 lies at x = 2000 gets here,
                ' with i = 2 or 4, because those nodes are never anyone's left corners. This block
                ' applies first loads and same-direction continuation. A reversal only switches
                ' the flag and leaves columns 3 to 6 as they are.
                AD_1.Func_1.Func_Para_ImKK(Sigma_Temp, MC_Sigma_Ohne_Absenk, temp_Verschiebung_x(i), Para_Temp)
                temp_New_paIMme = Para_Temp(1)
                temp_New_m = Para_Temp(2)

                If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 2) = 0 And SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 0 Then

                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m

                    If temp_Verschiebung_x(i) >= 0 Then
                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1
                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0
                    Else
                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2
                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 4) = 0
                    End If

                    SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                Else

                    If temp_Verschiebung_x(i) > 0 Then

                        If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1 Then

                            temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)
                            Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                            If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                End If

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                        End If

                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 1

                    End If

                    If temp_Verschiebung_x(i) < 0 Then

                        If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2 Then

                            temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3)
                            Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                            If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                Else

                                    temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                End If

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 3) = temp_New_Eff_eps_pl

                        End If

                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 3) = 2

                    End If

                End If

                ' This check is nested inside the x condition, so a right-edge node whose x value
                ' is 0 gets no y update even when its y value is nonzero.
                If temp_Verschiebung_y(i) <> 0 Then

                    AD_1.Func_1.Func_Para_ImKK(Sigma_Temp, MC_Sigma_Ohne_Absenk, temp_Verschiebung_y(i), Para_Temp)
                    temp_New_paIMme = Para_Temp(1)
                    temp_New_m = Para_Temp(2)

                    If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 1) = 0 And SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 0 Then

                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(temp_AUE_Paket + 1) ^ temp_New_m

                        If temp_Verschiebung_y(i) >= 0 Then
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 1
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = 0
                        Else
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 2
                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 6) = 0
                        End If

                        SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                    Else

                        If temp_Verschiebung_y(i) > 0 Then

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 1 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                    Else

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 1

                        End If

                        If temp_Verschiebung_y(i) < 0 Then

                            If SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 2 Then

                                temp_New_Eff_eps_pl = SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5)
                                Eff_Spannung = 10 ^ ((temp_New_Eff_eps_pl / temp_New_paIMme) ^ (1 / temp_New_m)) - 1

                                If Eff_Spannung + temp_AUE_Paket < Double.MaxValue Then

                                    If Eff_Spannung + temp_AUE_Paket >= 1 Then

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(Eff_Spannung + temp_AUE_Paket + 1) ^ temp_New_m

                                    Else

                                        temp_New_Eff_eps_pl = temp_New_paIMme * Math.Log10(1) ^ temp_New_m

                                    End If

                                End If

                                SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), temp_Jahr, 5) = temp_New_Eff_eps_pl

                            End If

                            SPP_Daten_eps_plastisch_Kn(temp_Knoten(i), 0, 5) = 2

                        End If

                    End If

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Averages this year's column 1 between the two twin nodes at each layer-interface position.
    ''' Only nodes strictly between y = 0 and the model bottom are collected; since each layer is
    ''' one element tall, these are exactly the interface nodes, one per adjacent layer. A pair is
    ''' averaged when column 6 of the upper layer's SPP_Aufbau row is 0; for example, 0.4 and 0.6
    ''' both become 0.5.
    ''' </summary>
    Public Sub VELLATO_Prognose_Spurrinne_Knotenabgleich(ByVal temp_jahr As Integer)

        'Anzahlbestimmung Knoten an letztem Element
        'Suche Nachbarknoten mit gleichen Koordinaten
        'Abfrage Schichtwechsel
        'Bildung des arithmetischen Mittels aus den zwei Dehnungen

        Dim temp_Element1 As Integer 'Position letztes Element
        Dim L_eps_pl_12 As Double
        Dim temp_IVG_tief_lo As Double 'Intervallgrenztiefe

        Dim temp_KnotenNr(4) As Integer 'Knotennummer allgemein
        Dim temp_Sort_List As New SortedList 'Zwischenspeicher Knotennummer und zugehörige Schicht
        Dim temp_Schichtnr(2) As Integer 'Schicht Nummer
        Dim temp_ind_Schichtnr As Integer
        Dim temp_ADS_ABS_neu As Double

        temp_Element1 = SPP_ElNrZuord(0, 0) 'Anzahl der Elemente
        temp_ind_Schichtnr = SPP_ElNrZuord(temp_Element1, 5)
        L_eps_pl_12 = 0
        temp_KnotenNr(3) = SPP_ElNrZuord(temp_Element1, 3)
        ' Corner 3 of the last element lies on the deepest layer's lower edge, so its y is the
        ' model bottom.
        temp_IVG_tief_lo = SPP_KoordKn(temp_KnotenNr(3), 2)

        Dim temp_Abgleich As Integer

        '*******************************************
        '*** Hilfsliste aufstellen
        '*******************************************
        For i = 1 To SPP_KoordKn(0, 0)

            ' The strict bounds exclude surface and bottom nodes. The list maps node number to
            ' layer.
            If SPP_KoordKn(i, 2) < L_eps_pl_12 And SPP_KoordKn(i, 2) > temp_IVG_tief_lo Then
                temp_Sort_List.Add(i, SPP_KoordKn(i, 3))
            End If
        Next

        '*** Nachbarknoten mit gleichen Koordinaten

        Do Until temp_Sort_List.Count <= 0

            ' Takes the lowest remaining node, removes it, then searches the remaining nodes for
            ' the one at the same x and y, its twin in the neighbouring layer. The twin is removed
            ' at the end of the pass, so each pair is handled once.
            temp_KnotenNr(1) = temp_Sort_List.GetKey(0)
            temp_Sort_List.Remove(temp_KnotenNr(1))

            For i = 1 To SPP_KoordKn(0, 0)

                If temp_Sort_List.ContainsKey(i) Then

                    If SPP_KoordKn(temp_KnotenNr(1), 2) = SPP_KoordKn(i, 2) And SPP_KoordKn(temp_KnotenNr(1), 1) = SPP_KoordKn(i, 1) Then
                        temp_KnotenNr(2) = i
                        Exit For
                    End If
                End If
            Next

            temp_Schichtnr(1) = SPP_KoordKn(temp_KnotenNr(1), 3)
            temp_Schichtnr(2) = SPP_KoordKn(temp_KnotenNr(2), 3)

            '*** Abfrage Schichtwechsel
            If temp_Schichtnr(1) < temp_Schichtnr(2) Then

                ' The upper layer of the pair has the smaller number, and column 6 of its
                ' SPP_Aufbau row decides: 0 means average.
                If SPP_Aufbau(temp_Schichtnr(1), 6) = 0 Then

                    temp_Abgleich = 1

                Else

                    temp_Abgleich = 0

                End If

            End If

            If temp_Schichtnr(1) > temp_Schichtnr(2) Then

                If SPP_Aufbau(temp_Schichtnr(2), 6) = 0 Then

                    temp_Abgleich = 1

                Else

                    temp_Abgleich = 0

                End If

            End If

            ' Only column 1 is averaged, the horizontal sum formed just before this call.
            If temp_Abgleich = 1 Then

                temp_ADS_ABS_neu = (SPP_Daten_eps_plastisch_Kn(temp_KnotenNr(1), temp_jahr, 1) + SPP_Daten_eps_plastisch_Kn(temp_KnotenNr(2), temp_jahr, 1)) / 2

                SPP_Daten_eps_plastisch_Kn(temp_KnotenNr(1), temp_jahr, 1) = temp_ADS_ABS_neu
                SPP_Daten_eps_plastisch_Kn(temp_KnotenNr(2), temp_jahr, 1) = temp_ADS_ABS_neu

            End If

            temp_Sort_List.Remove(temp_KnotenNr(2))

        Loop

    End Sub

    ''' <summary>
    ''' Converts each year's cumulative strains into node displacements, with column 1 horizontal
    ''' and column 2 vertical. For each element it multiplies the mean strain by the element's
    ''' height or width and divides by 1000. It then sums vertical values from the deepest layer up
    ''' to the surface through the twin interface nodes, and sums horizontal values from left to
    ''' right within each layer. Finally it stores the spread of the surface vertical values in row
    ''' 0.
    ''' </summary>
    Public Sub VELLATO_Prognose_Spurrinne_Elemente_Verschiebung_Thread()

        Dim Ue, i As Integer
        Dim temp_Sort_List As New SortedList
        Dim ND, NDK As Integer
        Dim temp_Knoten_Ref(4) As Integer

        Dim ver_eps_pl(4) As Double
        Dim ver_ele_pl(4) As Double
        Dim ver_y, ver_x As Double
        Dim Hoch_temp, Breit_x As Double
        Dim Breit_temp As Double

        Dim Anz_NZ As Integer
        Dim Versch_Max, Versch_Min, Versch_offen As Double
        ' Per layer, the sum of all elements' horizontal values along the top edge (column 1) and
        ' the bottom edge (column 2), used by the optional correction.
        Dim Para_Versch(1, 2) As Double

        Prog_Progress = 0
        Anz_NZ = SPP_Para_VB(8)
        ' Node index 0 is not a node: cell (0, year, 2) receives the surface spread.
        ReDim SPP_Daten_Verschiebung_plastisch_Kn(SPP_KoordKn(0, 0), Anz_NZ, 2) '* (Kn_nr, NZ, Ver)

        '***** Zurücksetzen Werte auf 0

        For Kn = 1 To SPP_KoordKn(0, 0)
            For NZ = 1 To Anz_NZ

                SPP_Daten_Verschiebung_plastisch_Kn(Kn, NZ, 1) = 0
                SPP_Daten_Verschiebung_plastisch_Kn(Kn, NZ, 2) = 0

            Next

        Next

        '***** Verschiebungen berechnen

        i = SPP_ElNrZuord(0, 0) 'Anzahl der Elemente
        ' The last element lies in the deepest layer, so Ue starts as the deepest layer number.
        Ue = SPP_ElNrZuord(i, 5) 'Schicht Nr

        ReDim Para_Versch(Ue, 2)

        For NZ = 1 To Anz_NZ

            i = SPP_ElNrZuord(0, 0) 'Anzahl der Elemente
            Ue = SPP_ElNrZuord(i, 5) 'Schicht Nr

            'Hilfsliste aufbauen
            For El = 1 To i

                ' Helper list mapping element to layer. SortedList keeps keys in element order, so
                ' IndexOfValue finds the lowest-numbered remaining element of a layer, which is
                ' its leftmost.
                temp_Sort_List.Add(El, SPP_ElNrZuord(El, 5))

            Next

            For Schicht = 1 To Ue

                Para_Versch(Schicht, 1) = 0
                Para_Versch(Schicht, 2) = 0

            Next

            ' Consumes the list layer by layer from the deepest up, removing each element after
            ' use; when a layer runs out, Ue drops by one. At layer 1 an empty list ends the loop,
            ' while leftover elements hit Stop, which pauses in the debugger.
            Do

                If temp_Sort_List.ContainsValue(Ue) Then

                    ND = temp_Sort_List.IndexOfValue(Ue)
                    NDK = temp_Sort_List.GetKey(ND)

                    temp_Knoten_Ref(1) = SPP_ElNrZuord(NDK, 1)
                    temp_Knoten_Ref(2) = SPP_ElNrZuord(NDK, 2)
                    temp_Knoten_Ref(3) = SPP_ElNrZuord(NDK, 3)
                    temp_Knoten_Ref(4) = SPP_ElNrZuord(NDK, 4)

                    ver_eps_pl(1) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2)
                    ver_eps_pl(3) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(3), NZ, 2)

                    ver_eps_pl(2) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(2), NZ, 2)
                    ver_eps_pl(4) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(4), NZ, 2)

                    '***** Vertikal

                    Breit_temp = (ver_eps_pl(3) + ver_eps_pl(1)) / 2
                    ' Vertical value: the mean column-2 strain of the left corners times the
                    ' element height / 1000, stored on corner 1. Example: strains 4 and 6 (mean 5)
                    ' over height 40 give 0.2.
                    Hoch_temp = Math.Abs(SPP_KoordKn(temp_Knoten_Ref(3), 2) - SPP_KoordKn(temp_Knoten_Ref(1), 2)) 'Differenz der Tiefe der Knoten
                    ver_y = Breit_temp / 1000 * Hoch_temp
                    SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2) = ver_y

                    ' The last element of a layer also computes corner 2 from corners 2 and 4,
                    ' since no element to its right does it.
                    If SPP_KoordKn(temp_Knoten_Ref(2), 1) = 2000 Then 'rechter Modellrand

                        Breit_temp = (ver_eps_pl(4) + ver_eps_pl(2)) / 2
                        Hoch_temp = Math.Abs(SPP_KoordKn(temp_Knoten_Ref(4), 2) - SPP_KoordKn(temp_Knoten_Ref(2), 2))
                        ver_y = Breit_temp / 1000 * Hoch_temp
                        SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 2) = ver_y

                    End If

                    '***** Horizontal

                    ver_ele_pl(1) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(1), NZ, 1)
                    ver_ele_pl(3) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(3), NZ, 1)

                    ver_ele_pl(2) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(2), NZ, 1)
                    ver_ele_pl(4) = SPP_Daten_eps_plastisch_Kn(temp_Knoten_Ref(4), NZ, 1)

                    ' Horizontal value: the mean column-1 strain along the top edge times the
                    ' element width / 1000, stored on corner 2; the bottom edge works the same way
                    ' and stores on corner 4. Example: mean 2 over width 50 gives 0.1.
                    Breit_temp = (ver_ele_pl(2) + ver_ele_pl(1)) / 2
                    Breit_x = Math.Abs(SPP_KoordKn(temp_Knoten_Ref(2), 1) - SPP_KoordKn(temp_Knoten_Ref(1), 1)) 'Elementbreite
                    ver_x = Breit_temp / 1000 * Breit_x
                    SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 1) = ver_x

                    ' These layer totals feed the correction in the horizontal summation below.
                    Para_Versch(Ue, 1) = Para_Versch(Ue, 1) + ver_x

                    Breit_temp = (ver_ele_pl(4) + ver_ele_pl(3)) / 2
                    Breit_x = Math.Abs(SPP_KoordKn(temp_Knoten_Ref(4), 1) - SPP_KoordKn(temp_Knoten_Ref(3), 1))
                    ver_x = Breit_temp / 1000 * Breit_x
                    SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(4), NZ, 1) = ver_x

                    Para_Versch(Ue, 2) = Para_Versch(Ue, 2) + ver_x

                    temp_Sort_List.RemoveAt(ND)

                Else

                    If Ue = 1 Then

                        If temp_Sort_List.Count <= 0 Then

                            Exit Do

                        End If

                        Stop
                        Exit Do

                    End If

                    Ue = Ue - 1

                End If

            Loop

            ' Coordinates of corners 1 and 2, used to find their twin nodes in the layer above.
            Dim Knoten_MW_Krit(4, 2) As Double

            temp_Sort_List.Clear()

            For El = 1 To i

                temp_Sort_List.Add(El, SPP_ElNrZuord(El, 5))

            Next

            Ue = SPP_ElNrZuord(i, 5)

            '***** Vertikale Verschiebungen über die Schichten aufsummieren

            Do

                ' Vertical summation, deepest layer first. An element below layer 1 copies its
                ' corner 1 value to the twin node at the same position, which is corner 3 of the
                ' element above, and that element's corner 1 then adds it. Because deeper layers
                ' finish first, a surface node ends with the sum of all layers below it. Example:
                ' layers 3, 2 and 1 contributing 0.1, 0.2 and 0.3 at one x give 0.6 at the
                ' surface.
                If temp_Sort_List.ContainsValue(Ue) Then

                    If Ue > 1 Then

                        ND = temp_Sort_List.IndexOfValue(Ue)
                        NDK = temp_Sort_List.GetKey(ND)
                        temp_Knoten_Ref(1) = SPP_ElNrZuord(NDK, 1)
                        temp_Knoten_Ref(2) = SPP_ElNrZuord(NDK, 2)

                        Knoten_MW_Krit(1, 1) = SPP_KoordKn(temp_Knoten_Ref(1), 1)
                        Knoten_MW_Krit(1, 2) = SPP_KoordKn(temp_Knoten_Ref(1), 2)
                        Knoten_MW_Krit(2, 1) = SPP_KoordKn(temp_Knoten_Ref(2), 1)
                        Knoten_MW_Krit(2, 2) = SPP_KoordKn(temp_Knoten_Ref(2), 2)

                        For Kn = 1 To SPP_KoordKn(0, 0)

                            If Knoten_MW_Krit(1, 1) = SPP_KoordKn(Kn, 1) And Knoten_MW_Krit(1, 2) = SPP_KoordKn(Kn, 2) Then

                                If temp_Knoten_Ref(1) <> Kn Then

                                    temp_Knoten_Ref(3) = Kn
                                    Exit For

                                End If

                            End If

                        Next

                        SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(3), NZ, 2) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2)

                        For El = 1 To i

                            If temp_Knoten_Ref(3) = SPP_ElNrZuord(El, 3) Then

                                temp_Knoten_Ref(1) = SPP_ElNrZuord(El, 1)
                                SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2) + SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(3), NZ, 2)

                                Exit For

                            End If

                        Next

                        ' The right edge passes corner 2 upward in the same way, through corner 4
                        ' of the element above.
                        If SPP_KoordKn(temp_Knoten_Ref(2), 1) = 2000 Then

                            For Kn = 1 To SPP_KoordKn(0, 0)

                                If Knoten_MW_Krit(2, 1) = SPP_KoordKn(Kn, 1) And Knoten_MW_Krit(2, 2) = SPP_KoordKn(Kn, 2) Then

                                    If temp_Knoten_Ref(2) <> Kn Then

                                        temp_Knoten_Ref(4) = Kn
                                        Exit For

                                    End If

                                End If

                            Next

                            SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(4), NZ, 2) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 2)

                            For El = 1 To i

                                If temp_Knoten_Ref(4) = SPP_ElNrZuord(El, 4) Then

                                    temp_Knoten_Ref(2) = SPP_ElNrZuord(El, 2)
                                    SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 2) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 2) + SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(4), NZ, 2)

                                    Exit For

                                End If

                            Next

                        End If

                        temp_Sort_List.RemoveAt(ND)

                    Else 'oberste Schicht aus Hilfsliste löschen

                        ' Layer 1 elements are only removed, because their corner 1 already holds
                        ' the total.
                        ND = temp_Sort_List.IndexOfValue(Ue)
                        NDK = temp_Sort_List.GetKey(ND)
                        temp_Sort_List.RemoveAt(ND)

                    End If

                Else

                    If Ue = 1 Then

                        If temp_Sort_List.Count <= 0 Then

                            Exit Do

                        End If

                        Stop
                        Exit Do

                    End If

                    Ue = Ue - 1

                End If

            Loop

            temp_Sort_List.Clear()

            '*** Horizontale Verschiebungen aufsummieren

            For El = 1 To i

                temp_Sort_List.Add(El, SPP_ElNrZuord(El, 5))

            Next

            ' Horizontal summation per layer, deepest first and leftmost element first. Corner 2
            ' adds corner 1, which is the previous element's already summed corner 2, so values
            ' build up from left to right. The element at x = 0 is skipped, since its corner 1 has
            ' no value of its own.
            Ue = SPP_ElNrZuord(i, 5) 'Schicht Nr

            Do

                If temp_Sort_List.ContainsValue(Ue) Then

                    ND = temp_Sort_List.IndexOfValue(Ue) 'erster Index mit dem Wert Ue
                    NDK = temp_Sort_List.GetKey(ND)

                    temp_Knoten_Ref(1) = SPP_ElNrZuord(NDK, 1)
                    temp_Knoten_Ref(2) = SPP_ElNrZuord(NDK, 2)
                    temp_Knoten_Ref(3) = SPP_ElNrZuord(NDK, 3)
                    temp_Knoten_Ref(4) = SPP_ElNrZuord(NDK, 4)

                    Knoten_MW_Krit(1, 1) = SPP_KoordKn(temp_Knoten_Ref(1), 1)
                    Knoten_MW_Krit(1, 2) = SPP_KoordKn(temp_Knoten_Ref(1), 2)

                    If Knoten_MW_Krit(1, 1) > 0 Then

                        SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 1) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 1) + SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 1)
                        SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(4), NZ, 1) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(4), NZ, 1) + SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(3), NZ, 1)

                        '*** Glättung Ergebnisse

                        If SPP_Para_BerOpt(17) = 1 Then

                            ' The optional correction subtracts the layer total times this
                            ' element's width / 2000. Because corner 1 already carries the earlier
                            ' corrections, the total deduction grows with the width covered so
                            ' far. Example: total 2 and width 50 subtract 0.05.
                            Breit_x = Math.Abs(SPP_KoordKn(temp_Knoten_Ref(2), 1) - SPP_KoordKn(temp_Knoten_Ref(1), 1))

                            SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 1) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(2), NZ, 1) - (Para_Versch(Ue, 1) / 2000 * Breit_x)

                            Breit_x = Math.Abs(SPP_KoordKn(temp_Knoten_Ref(4), 1) - SPP_KoordKn(temp_Knoten_Ref(3), 1))

                            SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(4), NZ, 1) = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(4), NZ, 1) - (Para_Versch(Ue, 2) / 2000 * Breit_x)

                        End If

                    End If

                    temp_Sort_List.RemoveAt(ND)

                Else

                    If Ue = 1 Then

                        If temp_Sort_List.Count <= 0 Then

                            Exit Do

                        End If

                        Stop
                        Exit Do

                    End If

                    Ue = Ue - 1

                End If

            Loop

            ' The ±10000 start values assume surface displacements smaller than that. Surface
            ' nodes are the layer-1 nodes at y = 0.
            Versch_Max = -10000
            Versch_Min = 10000
            Versch_offen = 0

            For Kn = 1 To SPP_KoordKn(0, 0)

                If SPP_KoordKn(Kn, 3) = 1 And SPP_KoordKn(Kn, 2) = 0 Then

                    temp_Knoten_Ref(1) = Kn

                    If SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2) > Versch_Max Then

                        Versch_Max = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2)

                    End If

                    If SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2) < Versch_Min Then

                        Versch_Min = SPP_Daten_Verschiebung_plastisch_Kn(temp_Knoten_Ref(1), NZ, 2)

                    End If

                End If

            Next

            ' Spread between the highest and lowest surface vertical value; for example, 0.6 −
            ' (−0.2) = 0.8.
            Versch_offen = Versch_Max - Versch_Min
            SPP_Daten_Verschiebung_plastisch_Kn(0, NZ, 2) = Versch_offen

            Prog_Progress = CInt(NZ / Anz_NZ * 100)

        Next

    End Sub

#End Region

#Region "Visualisierung LCM FEM Modell"


    ''' <summary>
    ''' Draws the mesh into PicBox_SPP. Each element is filled with colours from
    ''' FEM_Transform3D.FEM3D_Pixel_Element for the selected result and outlined in black, followed
    ''' by a length scale below the mesh and a colour legend. SPP_AOptionen(1) selects the mode: 1
    ''' shows strain column 2 and 2 shows strain column 1, with the last year's displacements added
    ''' to the node positions. Mode 3 shows unit-load column 12 and mode 4 column 10. When the node
    ''' count is 0, the box stays cleared.
    ''' </summary>
    Public Sub VELLATO_Visualisierung(ByRef F_SPP_main As F_SPP_main_)

        'clear picture to start fresh
        F_SPP_main.PicBox_SPP.Image = Nothing

        If SPP_Name <> "" Then

            If SPP_KoordKn(0, 0) <> 0 Then

                Dim temp_Breite, temp_Hoch As Integer
                Dim XY_Elem(2) As Integer
                Dim XY_Buf(2) As Integer
                Dim temp_NZ As Integer
                Dim Skallierung As Double
                Dim Testmodus As Integer
                Dim Prog_Vert_Hori, Ind_Vert_Hori As Integer
                Dim y_me_norm As Integer
                Dim Anz_Pix As Integer
                Dim leg_max As Double

                temp_NZ = SPP_Para_VB(8)

                temp_Breite = F_SPP_main.PicBox_SPP.Size.Width
                temp_Hoch = F_SPP_main.PicBox_SPP.Size.Height

                XY_Elem(1) = temp_Breite / 2
                XY_Elem(2) = temp_Hoch / 2

                ' Scale in pixels per model unit, computed once and cached in SPP_AOptionen(3), so
                ' later redraws keep it even if the box is resized. The model's width of 2000 gets
                ' 50 px of margin on each side; for example, a width of 900 gives 0.4.
                If SPP_AOptionen(3) = 0 Then

                    Skallierung = (temp_Breite - 100) / (2000)
                    SPP_AOptionen(3) = Skallierung

                Else

                    Skallierung = SPP_AOptionen(3)

                End If

                ' Pixel position of model point (0, 0): 50 px from the left and 150 px from the
                ' top. Model y is negated so that depth grows downward.
                XY_Buf(1) = 50
                XY_Buf(2) = 150

                'create a new bitmap to draw on
                Dim bmp As New Bitmap(temp_Breite, temp_Hoch)
                Dim g As Graphics = Graphics.FromImage(bmp)

                Dim Pen_RSP As Pen = New Pen(Color.Black)

                Dim Knoten(4) As Integer
                Dim XY_KoordKn_Vis(4, 2) As Double

                '*** AOptionen(1) - Darstellungsart
                '* 1 - kum. pl. Dehnung vertikal
                '* 2 - kum. pl. Dehnung horizontal
                '* 3 / 4 - Einheitsbeanspruchung

                If SPP_AOptionen(1) = 0 Then
                    SPP_AOptionen(1) = 1
                End If

                ' Modes 1 and 2 draw the deformed mesh, adding displacements 1:1 to the
                ' coordinates; modes 3 and 4 leave Prog_Vert_Hori at 0 and draw the undeformed
                ' mesh.
                If SPP_AOptionen(1) < 3 Then
                    Prog_Vert_Hori = 1
                    Ind_Vert_Hori = 1
                End If

                ' Fixed colour-scheme settings, passed unchanged to both FEM_Transform3D calls.
                SPP_Skala_Optionen(1) = 2
                SPP_Skala_Optionen(2) = 2
                SPP_Skala_Optionen(3) = 1

                '*** Hilfsarrays aufbauen

                Dim farbe(1, 3) As Integer
                Dim para_Tan(3) As Double
                Dim KoordDrei(1, 2) As Integer
                Dim ElKoordPix(3, 2) As Integer

                ' The unit-load modes always show state 10, so SPP_Daten_Ber_10t must hold at
                ' least 10 states.
                If SPP_AOptionen(1) = 3 Or SPP_AOptionen(1) = 4 Then

                    SPP_AOptionen(2) = 10

                End If

                '***** Legende Max Wert abfragen

                If SPP_Skala_Optionen(4) = 0 Then
                    ' A stored legend maximum of 0 means it is computed from the data; any other
                    ' value is used as given.
                    VELLATO_Visualisierung_LegMax(leg_max, temp_NZ)
                Else
                    leg_max = SPP_Skala_Optionen(4)
                End If

                For i = 1 To SPP_ElNrZuord(0, 0)

                    'Knotenzuordnung
                    Knoten(1) = SPP_ElNrZuord(i, 1)
                    XY_KoordKn_Vis(1, 1) = SPP_KoordKn(Knoten(1), 1)
                    XY_KoordKn_Vis(1, 2) = SPP_KoordKn(Knoten(1), 2)
                    Knoten(2) = SPP_ElNrZuord(i, 2)
                    XY_KoordKn_Vis(2, 1) = SPP_KoordKn(Knoten(2), 1)
                    XY_KoordKn_Vis(2, 2) = SPP_KoordKn(Knoten(2), 2)
                    Knoten(3) = SPP_ElNrZuord(i, 3)
                    XY_KoordKn_Vis(3, 1) = SPP_KoordKn(Knoten(3), 1)
                    XY_KoordKn_Vis(3, 2) = SPP_KoordKn(Knoten(3), 2)
                    Knoten(4) = SPP_ElNrZuord(i, 4)
                    XY_KoordKn_Vis(4, 1) = SPP_KoordKn(Knoten(4), 1)
                    XY_KoordKn_Vis(4, 2) = SPP_KoordKn(Knoten(4), 2)

                    If Prog_Vert_Hori = 1 Then

                        XY_KoordKn_Vis(1, 1) = XY_KoordKn_Vis(1, 1) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(1), temp_NZ, 1) * Ind_Vert_Hori)
                        XY_KoordKn_Vis(1, 2) = XY_KoordKn_Vis(1, 2) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(1), temp_NZ, 2) * Ind_Vert_Hori)

                        XY_KoordKn_Vis(2, 1) = XY_KoordKn_Vis(2, 1) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(2), temp_NZ, 1) * Ind_Vert_Hori)
                        XY_KoordKn_Vis(2, 2) = XY_KoordKn_Vis(2, 2) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(2), temp_NZ, 2) * Ind_Vert_Hori)

                        XY_KoordKn_Vis(3, 1) = XY_KoordKn_Vis(3, 1) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(3), temp_NZ, 1) * Ind_Vert_Hori)
                        XY_KoordKn_Vis(3, 2) = XY_KoordKn_Vis(3, 2) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(3), temp_NZ, 2) * Ind_Vert_Hori)

                        XY_KoordKn_Vis(4, 1) = XY_KoordKn_Vis(4, 1) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(4), temp_NZ, 1) * Ind_Vert_Hori)
                        XY_KoordKn_Vis(4, 2) = XY_KoordKn_Vis(4, 2) + (SPP_Daten_Verschiebung_plastisch_Kn(Knoten(4), temp_NZ, 2) * Ind_Vert_Hori)

                    Else
                        XY_KoordKn_Vis(1, 1) = XY_KoordKn_Vis(1, 1)
                        XY_KoordKn_Vis(1, 2) = XY_KoordKn_Vis(1, 2)

                        XY_KoordKn_Vis(2, 1) = XY_KoordKn_Vis(2, 1)
                        XY_KoordKn_Vis(2, 2) = XY_KoordKn_Vis(2, 2)

                        XY_KoordKn_Vis(3, 1) = XY_KoordKn_Vis(3, 1)
                        XY_KoordKn_Vis(3, 2) = XY_KoordKn_Vis(3, 2)

                        XY_KoordKn_Vis(4, 1) = XY_KoordKn_Vis(4, 1)
                        XY_KoordKn_Vis(4, 2) = XY_KoordKn_Vis(4, 2)

                    End If

                    '*** letzter Schleifendurchlauf
                    If i = SPP_ElNrZuord(0, 0) Then

                        ' Pixel y of the last element's lower right corner, the deepest point
                        ' drawn; the scale bar is placed 30 px below it.
                        y_me_norm = -XY_KoordKn_Vis(4, 2) * Skallierung + XY_Buf(2)

                    End If

                    ' Pixel corners go in polygon order 1, 2, 4, 3 (top-left, top-right,
                    ' bottom-right, bottom-left), so the quad is traced without crossing itself.
                    ' para_Tan below uses the same order.
                    ElKoordPix(0, 1) = XY_KoordKn_Vis(1, 1) * Skallierung + XY_Buf(1)
                    ElKoordPix(0, 2) = -XY_KoordKn_Vis(1, 2) * Skallierung + XY_Buf(2)
                    ElKoordPix(1, 1) = XY_KoordKn_Vis(2, 1) * Skallierung + XY_Buf(1)
                    ElKoordPix(1, 2) = -XY_KoordKn_Vis(2, 2) * Skallierung + XY_Buf(2)
                    ElKoordPix(2, 1) = XY_KoordKn_Vis(4, 1) * Skallierung + XY_Buf(1)
                    ElKoordPix(2, 2) = -XY_KoordKn_Vis(4, 2) * Skallierung + XY_Buf(2)
                    ElKoordPix(3, 1) = XY_KoordKn_Vis(3, 1) * Skallierung + XY_Buf(1)
                    ElKoordPix(3, 2) = -XY_KoordKn_Vis(3, 2) * Skallierung + XY_Buf(2)

                    '***** Ergebniswerte der Elementknoten

                    If SPP_AOptionen(1) = 1 Then
                        para_Tan(0) = SPP_Daten_eps_plastisch_Kn(Knoten(1), temp_NZ, 2)
                        para_Tan(1) = SPP_Daten_eps_plastisch_Kn(Knoten(2), temp_NZ, 2)
                        para_Tan(2) = SPP_Daten_eps_plastisch_Kn(Knoten(4), temp_NZ, 2)
                        para_Tan(3) = SPP_Daten_eps_plastisch_Kn(Knoten(3), temp_NZ, 2)
                    End If

                    If SPP_AOptionen(1) = 2 Then
                        para_Tan(0) = SPP_Daten_eps_plastisch_Kn(Knoten(1), temp_NZ, 1)
                        para_Tan(1) = SPP_Daten_eps_plastisch_Kn(Knoten(2), temp_NZ, 1)
                        para_Tan(2) = SPP_Daten_eps_plastisch_Kn(Knoten(4), temp_NZ, 1)
                        para_Tan(3) = SPP_Daten_eps_plastisch_Kn(Knoten(3), temp_NZ, 1)
                    End If

                    If SPP_AOptionen(1) = 3 Then

                        para_Tan(0) = SPP_Daten_Ber_10t(Knoten(1), SPP_AOptionen(2), 12)
                        para_Tan(1) = SPP_Daten_Ber_10t(Knoten(2), SPP_AOptionen(2), 12)
                        para_Tan(2) = SPP_Daten_Ber_10t(Knoten(4), SPP_AOptionen(2), 12)
                        para_Tan(3) = SPP_Daten_Ber_10t(Knoten(3), SPP_AOptionen(2), 12)

                    End If

                    If SPP_AOptionen(1) = 4 Then

                        para_Tan(0) = SPP_Daten_Ber_10t(Knoten(1), SPP_AOptionen(2), 10)
                        para_Tan(1) = SPP_Daten_Ber_10t(Knoten(2), SPP_AOptionen(2), 10)
                        para_Tan(2) = SPP_Daten_Ber_10t(Knoten(4), SPP_AOptionen(2), 10)
                        para_Tan(3) = SPP_Daten_Ber_10t(Knoten(3), SPP_AOptionen(2), 10)

                    End If

                    Testmodus = 0

                    ' Returns Anz_Pix pixel positions in KoordDrei and their colours in farbe for
                    ' this element, with colours scaled to leg_max.
                    Call FEM_Transform3D.FEM3D_Pixel_Element(CInt(SPP_Skala_Optionen(1)), CInt(SPP_Skala_Optionen(2)), Anz_Pix, ElKoordPix, KoordDrei, para_Tan, farbe, leg_max, Testmodus, CInt(SPP_Skala_Optionen(3)))

                    If Testmodus <> 1 Then
                        For ND = 1 To Anz_Pix

                            ' Pixels outside the bitmap are dropped, because Bitmap.SetPixel
                            ' throws for coordinates outside the image.
                            If KoordDrei(ND, 1) > 0 And KoordDrei(ND, 1) < temp_Breite And KoordDrei(ND, 2) >= 0 And KoordDrei(ND, 2) < temp_Hoch Then
                                bmp.SetPixel(KoordDrei(ND, 1), KoordDrei(ND, 2), Color.FromArgb(farbe(ND, 1), farbe(ND, 2), farbe(ND, 3)))
                            End If
                        Next
                    End If

                    Dim Element_4() As Point = {New Point(CInt(XY_KoordKn_Vis(1, 1) * Skallierung + XY_Buf(1)), CInt(-XY_KoordKn_Vis(1, 2) * Skallierung + XY_Buf(2))),
                                                New Point(CInt(XY_KoordKn_Vis(2, 1) * Skallierung + XY_Buf(1)), CInt(-XY_KoordKn_Vis(2, 2) * Skallierung + XY_Buf(2))),
                                                New Point(CInt(XY_KoordKn_Vis(4, 1) * Skallierung + XY_Buf(1)), CInt(-XY_KoordKn_Vis(4, 2) * Skallierung + XY_Buf(2))),
                                                New Point(CInt(XY_KoordKn_Vis(3, 1) * Skallierung + XY_Buf(1)), CInt(-XY_KoordKn_Vis(3, 2) * Skallierung + XY_Buf(2)))}

                    g.DrawPolygon(Pen_RSP, Element_4)
                Next

                ' The scale bitmap is drawn at the left margin and disposed right after, since it
                ' has been copied into bmp.
                Dim bmpsc As Bitmap = VELLATO_Visualisierung_Skala_darstellen(Skallierung)

                g.DrawImage(bmpsc, XY_Buf(1), y_me_norm + 30)
                bmpsc.Dispose()

                ' The legend runs symmetrically from −leg_max to leg_max.
                Dim bmpleg As Bitmap = VELLATO_Visualisierung_Legende_darstellen(-leg_max, leg_max)

                g.DrawImage(bmpleg, 350, temp_Hoch - 100)
                bmpleg.Dispose()

                ' The bitmap stays referenced by the picture box, and only the Graphics object is
                ' disposed here.
                F_SPP_main.PicBox_SPP.Image = bmp
                g.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns in Leg_Max the larger of |min| and |max| over all nodes for the current mode, plus
    ''' 10 %, rounded to 3 decimals; for example, min −0.8 and max 0.5 give 0.88. With a mode
    ''' outside 1 to 4, every value read is 0 and Leg_Max becomes 0.
    ''' </summary>
    Public Sub VELLATO_Visualisierung_LegMax(ByRef Leg_Max As Double, ByVal temp_ND As Integer)

        Dim Leg_min_w As Double = 1000000
        Dim Leg_max_w As Double = -1000000

        Dim Ergebnis As Double

        For i = 1 To SPP_KoordKn(0, 0)

            If SPP_AOptionen(1) = 1 Then

                Ergebnis = SPP_Daten_eps_plastisch_Kn(i, temp_ND, 2)

            End If

            If SPP_AOptionen(1) = 2 Then

                Ergebnis = SPP_Daten_eps_plastisch_Kn(i, temp_ND, 1)

            End If

            If SPP_AOptionen(1) = 3 Then

                Ergebnis = SPP_Daten_Ber_10t(i, SPP_AOptionen(2), 12)

            End If

            If SPP_AOptionen(1) = 4 Then

                Ergebnis = SPP_Daten_Ber_10t(i, SPP_AOptionen(2), 10)

            End If

            If Ergebnis > Leg_max_w Then

                Leg_max_w = Ergebnis

            End If

            If Ergebnis < Leg_min_w Then

                Leg_min_w = Ergebnis

            End If

        Next

        If Math.Abs(Leg_min_w) > Math.Abs(Leg_max_w) Then
            Leg_Max = Math.Round(Math.Abs(Leg_min_w) * 1.1, 3)
        Else
            Leg_Max = Math.Round(Math.Abs(Leg_max_w) * 1.1, 3)
        End If

    End Sub

    ''' <summary>
    ''' Draws a 500×100 legend: a 350-px colour bar from FEM_Transform3D.FEM3D_Farbwert with its
    ''' range forced symmetric around 0, a caption for modes 1 and 2, and labels for minimum, 0 and
    ''' maximum. The caller disposes the returned bitmap.
    ''' </summary>
    Public Function VELLATO_Visualisierung_Legende_darstellen(ByVal Leg_min As Double, ByVal Leg_max As Double) As Bitmap

        Dim Leg_Breite As Integer = 500
        Dim Leg_Hoch As Integer = 100

        Dim text_legende As String
        Dim i As Integer

        Dim Ergebnisbitmap As New Bitmap(Leg_Breite, Leg_Hoch)
        Dim g As Graphics = Graphics.FromImage(Ergebnisbitmap)

        ' Legende zeichnen

        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        Dim myPen As Pen = New Pen(Drawing.Color.Black, 1.0F)
        Dim myFont As Font = New System.Drawing.Font("Arial", 11)
        Dim myBrush As SolidBrush = New SolidBrush(Drawing.Color.Black)

        Dim myPen_Fa As Pen = New Pen(Drawing.Color.Black)

        If SPP_AOptionen(1) = 1 Then
            text_legende = "kum. pl. Dehnung (vertikal) [‰]"
        End If

        If SPP_AOptionen(1) = 2 Then
            text_legende = "kum. pl. Dehnung (horizontal) [‰]"
        End If

        '*** gemeinsames Farbschema bilden

        Dim Ergebnis As Double
        Dim Ergebnis_Pix(1, 3) As Integer

        ' Makes the range symmetric, with the larger magnitude winning; for example, (−0.3, 0.88)
        ' becomes (−0.88, 0.88). Equal magnitudes keep the input.
        If Math.Abs(Leg_max) > Math.Abs(Leg_min) Then

            Leg_max = Math.Abs(Leg_max)
            Leg_min = -Leg_max

        End If

        If Math.Abs(Leg_max) < Math.Abs(Leg_min) Then

            Leg_max = Math.Abs(Leg_min)
            Leg_min = -Leg_max

        End If

        ' Bar column i, at x = 50 + i from 51 to 400, shows the value min + i·(max − min)/350. So
        ' i = 350 shows max, and min itself is never drawn.
        For i = 1 To 350

            Ergebnis = ((i * (Leg_max - Leg_min)) / 350) + Leg_min

            Call FEM_Transform3D.FEM3D_Farbwert(CInt(SPP_Skala_Optionen(1)), CInt(SPP_Skala_Optionen(2)), 1, Ergebnis_Pix, Leg_max, Ergebnis)
            myPen_Fa.Color = Color.FromArgb(Ergebnis_Pix(1, 1), Ergebnis_Pix(1, 2), Ergebnis_Pix(1, 3))
            g.DrawLine(myPen_Fa, 50 + i, 35, (50 + i), 60)

        Next

        g.DrawRectangle(myPen, 50, 35, 350, 25)

        g.DrawString(text_legende, myFont, myBrush, 50, 10)

        g.DrawString(Leg_min.ToString("n4"), myFont, myBrush, 30, 65)
        g.DrawString("0", myFont, myBrush, 210, 65)
        g.DrawString(Leg_max.ToString("n4"), myFont, myBrush, 380, 65)

        myPen_Fa.Dispose()
        myBrush.Dispose()
        myFont.Dispose()
        myPen.Dispose()
        g.Dispose()

        Return Ergebnisbitmap

    End Function

    ''' <summary>
    ''' Draws a scale bar for the model's width of 2000 at the given pixel scale, with ticks at 0,
    ''' 150, 500, 1000, 1500 and 2000 mm. The bitmap is 10 px wider than the bar so the end tick
    ''' fits; for example, scale 0.4 gives an 800-px bar in an 810-px bitmap.
    ''' </summary>
    Public Function VELLATO_Visualisierung_Skala_darstellen(ByVal temp_Skallierung As Double) As Bitmap

        Dim Scale_Breite As Integer = CInt((2000 * temp_Skallierung) + 10)
        Dim Scale_Hoch As Integer = 100
        Dim Skala As New Bitmap(Scale_Breite, Scale_Hoch)

        Dim g As Graphics = Graphics.FromImage(Skala)
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        Dim myPen As Pen = New Pen(Drawing.Color.Black, 2.0F)
        Dim myFont As Font = New System.Drawing.Font("Arial", 11)
        Dim myBrush As SolidBrush = New SolidBrush(Drawing.Color.Black)

        g.DrawLine(myPen, 1, 50, CInt(2000 * temp_Skallierung), 50)
        g.DrawLine(myPen, 1, 42, 1, 58)
        g.DrawLine(myPen, CInt(2000 * temp_Skallierung), 42, CInt(2000 * temp_Skallierung), 58)

        g.DrawString("0", myFont, myBrush, 1, 65)
        g.DrawString("2000 [mm]", myFont, myBrush, (CInt(2000 * temp_Skallierung) - 80), 65)

        g.DrawLine(myPen, CInt(150 * temp_Skallierung), 42, CInt(150 * temp_Skallierung), 58)
        g.DrawString("150", myFont, myBrush, (CInt(150 * temp_Skallierung) - 15), 65)

        g.DrawLine(myPen, CInt(500 * temp_Skallierung), 42, CInt(500 * temp_Skallierung), 58)
        g.DrawString("500", myFont, myBrush, (CInt(500 * temp_Skallierung) - 15), 65)

        g.DrawLine(myPen, CInt(1000 * temp_Skallierung), 42, CInt(1000 * temp_Skallierung), 58)
        g.DrawString("1000", myFont, myBrush, (CInt(1000 * temp_Skallierung) - 15), 65)

        g.DrawLine(myPen, CInt(1500 * temp_Skallierung), 42, CInt(1500 * temp_Skallierung), 58)
        g.DrawString("1500", myFont, myBrush, (CInt(1500 * temp_Skallierung) - 15), 65)

        myBrush.Dispose()
        myFont.Dispose()
        myPen.Dispose()
        g.Dispose()

        Return Skala

    End Function

    ''' <summary>
    ''' Plots column-2 strain of year ND_K along the top edge of one layer into Chart1. The layer
    ''' comes from ComboBox_Erg1 (default 1) and the year from ComboBox_Erg_ND (default the last
    ''' year).
    ''' </summary>
    Public Sub VELLATO_Diagramm_Dia1(ByRef F_SPP_main As F_SPP_main_)

        Dim ND As Integer
        Dim ind_r_ges(2) As Double
        Dim ND_K As Integer
        Dim ND_Zz As Integer

        If F_SPP_main.ComboBox_Erg1.SelectedIndex = -1 Then
            ND_Zz = 1
        Else
            ND_Zz = CInt(F_SPP_main.ComboBox_Erg1.SelectedItem)
        End If

        Dim Ind_Kn_Set As Integer

        ' The top edge lies at y = 0 for layer 1 and at −SPP_Aufbau(layer − 1, 5) otherwise, the
        ' same value the mesh generator uses.
        If ND_Zz = 1 Then
            Ind_Kn_Set = 0
        Else
            Ind_Kn_Set = -SPP_Aufbau(ND_Zz - 1, 5)
        End If

        If F_SPP_main.ComboBox_Erg_ND.SelectedIndex = -1 Then
            ND_K = SPP_Para_VB(8)
        Else
            ND_K = F_SPP_main.ComboBox_Erg_ND.SelectedItem
        End If

        '***** Diagramm erstellen

        F_SPP_main.Chart1.Series.Clear()

        F_SPP_main.Chart1.Series.Add(0)
        F_SPP_main.Chart1.Series(0).ChartType = SeriesChartType.Line
        F_SPP_main.Chart1.Series(0).Color = Color.Blue
        F_SPP_main.Chart1.Series(0).BorderWidth = 2
        F_SPP_main.Chart1.Series(0).Name = "kum.eps pl"
        F_SPP_main.Chart1.ChartAreas(0).AxisX.Maximum = 1500
        F_SPP_main.Chart1.ChartAreas(0).AxisX.Minimum = 0

        For ND = 1 To SPP_KoordKn(0, 0)

            ind_r_ges(1) = SPP_KoordKn(ND, 1)
            ind_r_ges(2) = SPP_KoordKn(ND, 2)

            ' The layer test drops the twin nodes of the layer above, which sit at the same
            ' position. Nodes along one edge are numbered left to right, so points arrive in
            ' increasing x.
            If ind_r_ges(2) = Ind_Kn_Set And ND_Zz = SPP_KoordKn(ND, 3) Then

                F_SPP_main.Chart1.Series(0).Points.AddXY(ind_r_ges(1), SPP_Daten_eps_plastisch_Kn(ND, ND_K, 2))

            End If

        Next

    End Sub

    ''' <summary>
    ''' Same as VELLATO_Diagramm_Dia1, but plots the vertical plastic displacement.
    ''' </summary>
    Public Sub VELLATO_Diagramm_Dia2(ByRef F_SPP_main As F_SPP_main_)

        Dim ND As Integer
        Dim ind_r_ges(2) As Double
        Dim ND_K As Integer
        Dim ND_Zz As Integer

        ' ComboBox_Erg2 selects the layer for this chart, while the year list ComboBox_Erg_ND is
        ' shared with Chart1.
        If F_SPP_main.ComboBox_Erg2.SelectedIndex = -1 Then
            ND_Zz = 1
        Else
            ND_Zz = CInt(F_SPP_main.ComboBox_Erg2.SelectedItem)
        End If

        Dim Ind_Kn_Set As Integer

        If ND_Zz = 1 Then
            Ind_Kn_Set = 0
        Else
            Ind_Kn_Set = -SPP_Aufbau(ND_Zz - 1, 5)
        End If

        If F_SPP_main.ComboBox_Erg_ND.SelectedIndex = -1 Then
            ND_K = SPP_Para_VB(8)
        Else
            ND_K = F_SPP_main.ComboBox_Erg_ND.SelectedItem
        End If

        '***** Diagramm erstellen

        F_SPP_main.Chart2.Series.Clear()

        F_SPP_main.Chart2.Series.Add(0)
        F_SPP_main.Chart2.Series(0).ChartType = SeriesChartType.Line
        F_SPP_main.Chart2.Series(0).Color = Color.Blue
        F_SPP_main.Chart2.Series(0).BorderWidth = 2
        F_SPP_main.Chart2.Series(0).Name = "kum. versch pl"
        F_SPP_main.Chart2.ChartAreas(0).AxisX.Maximum = 1500
        F_SPP_main.Chart2.ChartAreas(0).AxisX.Minimum = 0

        For ND = 1 To SPP_KoordKn(0, 0)

            ind_r_ges(1) = SPP_KoordKn(ND, 1)
            ind_r_ges(2) = SPP_KoordKn(ND, 2)

            If ind_r_ges(2) = Ind_Kn_Set And ND_Zz = SPP_KoordKn(ND, 3) Then

                ' Column 2 of the displacement array holds the vertical values already summed
                ' upward from the deeper layers.
                F_SPP_main.Chart2.Series(0).Points.AddXY(ind_r_ges(1), SPP_Daten_Verschiebung_plastisch_Kn(ND, ND_K, 2))

            End If

        Next

    End Sub

#End Region

End Module
