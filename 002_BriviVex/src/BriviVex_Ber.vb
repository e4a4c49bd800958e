Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Mod_8
Imports AD_0.Func_2
Imports AD_DatVerw.BriviVex_DatV
Imports AD_Error.E_RDO_RSO

''' <summary>
''' Berechnung und Ergebnisse des AirField-Moduls, Routine für Routine wie das Querschnittsmodul
''' (QUADAVAN_Asphalt_Q_Ber): Modell, Beanspruchungen je Flugzeug, Fahrwerk und Temperaturzustand (Mehrschichten-
''' theorie), Ermüdung je Flugzeug (QUADAVAN_Erm.QUADAVAN_AirField_NZ_berechnen), Querverteilung, Flugzeugkollektiv;
''' dazu Visualisierung, Diagramm, maximaler Ermüdungsstatus, maßgebender Nachweispunkt und ACR-PCR.
''' Knoten: AirField_KoordKn(k, 1) = x, (k, 2) = -Tiefe [mm], (k, 3) = Subschicht; (0, 1) = Elementbreite.
''' </summary>
Module BriviVex_Ber

    ' Elementbreite [mm] und Rand neben dem äußersten Rad [mm]
    Const AirField_Elementbreite As Integer = 100
    Const AirField_Modellrand As Integer = 1000

#Region "Berechnung"

    ''' <summary>
    ''' Runs the whole AirField calculation in a fixed order. It first adjusts the subgrade moduli,
    ''' then builds one model for all aircraft. Each aircraft then gets its stresses, its fatigue,
    ''' its transverse distribution and its share of the collective, and the display comes last. All
    ''' steps exchange data through the module-level AirField_* arrays, so the model must exist
    ''' before any per-aircraft step reads AirField_KoordKn.
    ''' </summary>
    Public Sub BriviVex_Berechnung(ByRef F_AirField_Main As F_AirField_Main_)
        Dim Progress_Add As New F_AD_Progress_mitText_
        Dim temp_Error As Integer
        ' These arrays are only small placeholders; the called routines redimension Erg_QV and the
        ' per-aircraft arrays, and Erg_Kollektiv is sized once the node count is known.
        Dim AC_Daten(1, 1, 9) As Object
        Dim Erg_AC(1, 1, 2) As Double
        Dim Erg_QV(1, 1, 2) As Double
        Dim Erg_Kollektiv(1, 1, 2) As Double
        ' Row 0, column 0 of the traffic table holds the number of aircraft; rows 1 .. Anz_AC hold
        ' one aircraft each.
        Dim Anz_AC As Integer = AirField_AirCraft_Traffic(0, 0)
        Dim i_AC As Integer
        Dim AC_Name As String

        ' Prog_Progress is shared with BriviVex_Status and with the parallel stress loop, which
        ' both read it to set the progress bar.
        Prog_Progress = 0
        Progress_Add.TextBox_Status.Text = ""
        Progress_Add.Time_Beginn.Text = DateTime.Now.ToShortTimeString
        Progress_Add.Show()

        ' temp_Error is cleared before the call, so any positive value afterwards comes from this
        ' stiffness adjustment; it aborts with message 232 before a model exists.
        temp_Error = 0
        DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, AirField_Para_BerOpt, AirField_SModul_MDB, AirField_Aufbau)
        If temp_Error > 0 Then
            E_RDO_RSO_Error(232, Prog_SPN_index)
            Progress_Add.Close()
            Exit Sub
        End If

        ' 1) Modell über alle Räder aller Flugzeuge des Verkehrs
        BriviVex_Status(Progress_Add, IIf(Prog_SPN_index = 2, "Generate model!", "Modell generieren!"))
        ' The model spans the wheels of every aircraft in the traffic, so every aircraft later
        ' uses the same node numbering; the result arrays and the transverse shift depend on that.
        BriviVex_Modell_generieren()
        BriviVex_Mod_ElementListe_speichern(AirField_Name, AirField_ElNrZuord)
        BriviVex_Mod_KnotenListe_speichern(AirField_Name, AirField_KoordKn)
        ' The results folder must exist before BriviVex_Beanspruch_AirCraft_speichern writes the
        ' per-aircraft stress file into it.
        If Not IO.Directory.Exists(Prog_Projekt_Pfad & "AirField\" & AirField_Name & "\Ergebnisse\") Then
            IO.Directory.CreateDirectory(Prog_Projekt_Pfad & "AirField\" & AirField_Name & "\Ergebnisse\")
        End If
        BriviVex_Status(Progress_Add, " OK!" & vbNewLine)

        ' Collective results are indexed (year, node, 1 = year, 2 = damage); (0, 0, 0) holds the
        ' number of years, which BriviVex_Erg_Jahr reads back through AirField_RDO_Erg_QV.
        ReDim Erg_Kollektiv(AirField_Para_VB(8), AirField_KoordKn(0, 0), 2)
        Erg_Kollektiv(0, 0, 0) = AirField_Para_VB(8)

        For i_AC = 1 To Anz_AC
            AC_Name = AirField_AirCraft_Traffic(i_AC, 1)
            temp_Error = 0
            ' An aircraft whose data cannot be opened is skipped without a message and adds
            ' nothing to the collective.
            BriviVex_AirCraft_oeffnen(AirField_Name, AC_Name, AC_Daten, temp_Error)
            If temp_Error <> 0 Then Continue For

            ' 2) Beanspruchungen je Fahrwerk und Temperaturzustand
            BriviVex_Status(Progress_Add, AC_Name & ": " & IIf(Prog_SPN_index = 2, "stresses and strains", "Beanspruchungen"))
            ' A failing stress calculation stops the whole run, because the fatigue step needs
            ' complete stresses for every gear and temperature state.
            temp_Error = BriviVex_Ber_Beanspruchungen(AC_Daten, Progress_Add)
            If temp_Error <> 0 Then
                E_RDO_RSO_Error(temp_Error, Prog_SPN_index)
                Progress_Add.Close()
                Exit Sub
            End If
            BriviVex_Beanspruch_AirCraft_speichern(AirField_Name, AC_Daten, AirField_Daten_Ber_AirCraft)
            ' The temperature file is rewritten for each aircraft; the layer temperatures do not
            ' depend on the aircraft, so the last write holds the same values.
            BriviVex_T_speichern(AirField_Name, AirField_Daten_T)

            ' 3) Ermüdungsstatus ohne und mit Querverteilung
            BriviVex_Status(Progress_Add, ", " & IIf(Prog_SPN_index = 2, "fatigue", "Ermüdung"))
            temp_Error = 0
            QUADAVAN.QUADAVAN_Erm.QUADAVAN_AirField_NZ_berechnen(AirField_Daten_Ber_AirCraft, AirField_AirCraft_Traffic, AC_Daten, AirField_Daten_T, AirField_KoordKn, AirField_Aufbau, AirField_Para_VB, H_T_ncT, H_T_RDO, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, AirField_Para_BerOpt, AirField_TOF_zuord, AirField_AF, Erg_AC, temp_Error)
            If temp_Error <> 0 Then
                E_RDO_RSO_Error(233, Prog_SPN_index)
                Progress_Add.Close()
                Exit Sub
            End If
            ' Output mode 1 writes the fatigue status of this aircraft without transverse
            ' distribution.
            BriviVex_Erg_ausgeben(AirField_Name, AC_Name, AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, Erg_AC, 1)

            ' The class width passed here is the element width, so each class shift is a whole
            ' number of node spacings and BriviVex_Erg_QV finds an existing node at every shifted
            ' position.
            BriviVex_QV_berechnen(Str2Val(AirField_AirCraft_Traffic(i_AC, 5)), AirField_KoordKn(0, 1), AirField_Gen_QV)
            BriviVex_Erg_QV(Erg_AC, Erg_QV)
            ' Output mode 3 writes this aircraft's results with transverse distribution;
            ' BriviVex_NP_AirCraft reads this same file back later.
            BriviVex_Erg_ausgeben(AirField_Name, AC_Name, AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, Erg_QV, 3)

            ' Das Flugzeugkollektiv summiert die Schädigung aller Flugzeuge (Minersumme).
            For j As Integer = 1 To AirField_Para_VB(8)
                For Kn As Integer = 1 To AirField_KoordKn(0, 0)
                    Erg_Kollektiv(j, Kn, 1) = j
                    Erg_Kollektiv(j, Kn, 2) = Erg_Kollektiv(j, Kn, 2) + Erg_QV(j, Kn, 2)
                Next
            Next
            BriviVex_Status(Progress_Add, " OK!" & vbNewLine)
            ' Progress counts finished aircraft: the 3rd of 4 gives 75.
            Prog_Progress = CInt(i_AC / Anz_AC * 100)
        Next

        ' Output mode 2 writes the collective; storing it in AirField_RDO_Erg_QV makes it the data
        ' source of all drawing and evaluation routines below.
        BriviVex_Erg_ausgeben(AirField_Name, "", AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, Erg_Kollektiv, 2)
        AirField_RDO_Erg_QV = Erg_Kollektiv

        ' 4) Darstellung des Kollektivs
        AirField_Skala_Optionen(5) = 0
        AirField_Skala_Optionen(7) = 0
        BriviVex_Visualisierung(F_AirField_Main)
        BriviVex_Diagramm_darstellen(F_AirField_Main, 1)
        F_AirField_Main.AirField_GUI_Ansicht(5)

        BriviVex_Status(Progress_Add, vbNewLine & IIf(Prog_SPN_index = 2, "Calculation complete!", "Berechnung abgeschlossen!"))
    End Sub

    ''' <summary>
    ''' Appends status text and clamps the bar value to 0 .. 100, since ProgressBar.Value rejects
    ''' values outside its range. DoEvents lets the window repaint during the long calculation.
    ''' </summary>
    Sub BriviVex_Status(ByRef Progress_Add As F_AD_Progress_mitText_, ByVal temp_Text As String)
        Progress_Add.TextBox_Status.Text = Progress_Add.TextBox_Status.Text & temp_Text
        Progress_Add.ProgressBar.Value = Max(0, Min(100, Prog_Progress))
        Progress_Add.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Querschnittsmodell: je Subschicht eine Knotenreihe an Ober- und Unterkante im Raster der Elementbreite über die
    ''' Räder aller Flugzeuge des Verkehrs (mit Rand); der Boden erhält nur die Reihe an seiner Oberkante. Je
    ''' Subschicht und Rasterfeld ein Element mit vier Knoten (oben links, oben rechts, unten links, unten rechts).
    ''' </summary>
    Sub BriviVex_Modell_generieren()
        ' Both bounds start at 0, so the model always contains x = 0, even when all wheels lie on
        ' one side of the axis.
        Dim x_min As Double = 0
        Dim x_max As Double = 0
        Dim AC_Daten(1, 1, 9) As Object
        Dim temp_err As Integer
        Dim n_x, n_S, i, j, Kn, El As Integer
        Dim z_OK, z_UK As Double

        For i = 1 To AirField_AirCraft_Traffic(0, 0)
            temp_err = 0
            BriviVex_AirCraft_oeffnen(AirField_Name, AirField_AirCraft_Traffic(i, 1), AC_Daten, temp_err)
            If temp_err <> 0 Then Continue For
            ' AC_Daten(0, 0, 3) is the number of gears, (g, 0, 2) the number of wheels of gear g,
            ' and (g, r, 1) the lateral position of wheel r in mm.
            For g As Integer = 1 To AC_Daten(0, 0, 3)
                For r As Integer = 1 To AC_Daten(g, 0, 2)
                    x_min = Min(x_min, Str2Val(AC_Daten(g, r, 1)))
                    x_max = Max(x_max, Str2Val(AC_Daten(g, r, 1)))
                Next
            Next
        Next
        ' The wheel range is widened by the margin and snapped outward to the element grid. Wheels
        ' from -4370 to 4370 mm give -5370 and 5370, and then -5400 and 5400.
        x_min = Floor((x_min - AirField_Modellrand) / AirField_Elementbreite) * AirField_Elementbreite
        x_max = Ceiling((x_max + AirField_Modellrand) / AirField_Elementbreite) * AirField_Elementbreite
        ' Node count per row, including both ends: (5400 - (-5400)) / 100 + 1 = 109.
        n_x = CInt((x_max - x_min) / AirField_Elementbreite) + 1
        n_S = AirField_Aufbau(0, 0)

        ' Each layer above the subgrade has a top row and a bottom row, and the subgrade has only
        ' its top row. That gives n_x · (2 · n_S - 1) nodes, for example 109 · 7 = 763 for four
        ' sub-layers.
        ReDim AirField_KoordKn(n_x * (2 * n_S - 1), 3)
        ' Elements exist only in the n_S - 1 layers above the subgrade, with n_x - 1 elements per
        ' layer.
        ReDim AirField_ElNrZuord((n_x - 1) * (n_S - 1), 5)
        Kn = 0
        El = 0
        z_OK = 0
        For j = 1 To n_S
            ' Within a layer, the bottom row of layer j and the top row of layer j + 1 share
            ' coordinates but carry different layer numbers in column 3. Each interface therefore
            ' has two nodes, one per material.
            If j < n_S Then
                ' Column 4 of the structure is the layer thickness in mm; depths are stored
                ' negative in column 2.
                z_UK = z_OK + Str2Val(AirField_Aufbau(j, 4))
                For i = 1 To n_x
                    AirField_KoordKn(Kn + i, 1) = x_min + (i - 1) * AirField_Elementbreite
                    AirField_KoordKn(Kn + i, 2) = -z_OK
                    AirField_KoordKn(Kn + i, 3) = j
                    AirField_KoordKn(Kn + n_x + i, 1) = x_min + (i - 1) * AirField_Elementbreite
                    AirField_KoordKn(Kn + n_x + i, 2) = -z_UK
                    AirField_KoordKn(Kn + n_x + i, 3) = j
                Next
                For i = 1 To n_x - 1
                    El = El + 1
                    ' Corner order is top-left, top-right, bottom-left, bottom-right, with the
                    ' layer in column 5; BriviVex_Visualisierung relies on this order when it
                    ' reorders the corners into a polygon.
                    AirField_ElNrZuord(El, 1) = Kn + i
                    AirField_ElNrZuord(El, 2) = Kn + i + 1
                    AirField_ElNrZuord(El, 3) = Kn + n_x + i
                    AirField_ElNrZuord(El, 4) = Kn + n_x + i + 1
                    AirField_ElNrZuord(El, 5) = j
                Next
                ' The next layer starts after both rows of this layer.
                Kn = Kn + 2 * n_x
                z_OK = z_UK
            Else
                ' The subgrade gets only a node row at its surface and no elements, so its results
                ' exist only at that depth.
                For i = 1 To n_x
                    AirField_KoordKn(Kn + i, 1) = x_min + (i - 1) * AirField_Elementbreite
                    AirField_KoordKn(Kn + i, 2) = -z_OK
                    AirField_KoordKn(Kn + i, 3) = j
                Next
                Kn = Kn + n_x
            End If
        Next
        ' Header cells: (0, 0) is the node count and (0, 1) the element width, which later serves
        ' as the class width of the transverse distribution and as the smallest chart step.
        AirField_KoordKn(0, 0) = Kn
        AirField_KoordKn(0, 1) = AirField_Elementbreite
        AirField_ElNrZuord(0, 0) = El
    End Sub

    ''' <summary>
    ''' Beanspruchungen aller Knoten je Fahrwerk (alle Räder eines Fahrwerks gleichzeitig) und Temperaturzustand nach
    ''' der Mehrschichtentheorie, mit Schichttemperaturen und Steifigkeiten wie AD_MLT_SPP_BerBeanspruch. Ergebnis in
    ''' AirField_Daten_Ber_AirCraft(Fahrwerk, Knoten, Zustand, 1..18) in dessen Spaltenbelegung und
    ''' AirField_Daten_T(Schicht, Zustand, 1..2). Rückgabe 0 oder der Fehlercode (230 Steifigkeit, 231 Querdehnzahl,
    ''' 233 Rechenfehler).
    ''' </summary>
    Function BriviVex_Ber_Beanspruchungen(ByVal temp_AC_Daten(,,) As Object, ByRef Progress_Add As F_AD_Progress_mitText_) As Integer
        ' Each temperature state is one row of AirField_TOF_zuord, counted in (0, 0); each gear of
        ' the aircraft is one load case.
        Dim Anz_T As Integer = AirField_TOF_zuord(0, 0)
        Dim Anz_FW As Integer = temp_AC_Daten(0, 0, 3)
        Dim Anz_Kn As Integer = AirField_KoordKn(0, 0)
        Dim Anz_S As Integer = AirField_Aufbau(0, 0)
        Dim Fehler As Integer = 0
        Dim Zaehler As Integer = 0

        ' The global result arrays are sized before the parallel loop. Each state t writes only
        ' its own t slots, so the threads fill disjoint parts of the arrays.
        ReDim AirField_Daten_Ber_AirCraft(Anz_FW, Anz_Kn, Anz_T, 18)
        ReDim AirField_Daten_T(Anz_S, Anz_T, 2)
        AirField_Daten_T(0, 0, 0) = Anz_T
        AirField_Daten_T(0, 0, 1) = Anz_S

        ' Temperature states run in parallel. Any non-zero code from a state is stored in Fehler
        ' and returned after all states have finished; the loop itself is not stopped.
        Parallel.For(1, Anz_T + 1,
            Sub(t As Integer)
                Dim f As Integer = BriviVex_Ber_Zustand(t, temp_AC_Daten)
                If f <> 0 Then Fehler = f
                Threading.Interlocked.Increment(Zaehler)
                ' Progress follows the number of finished states; Interlocked keeps the counter
                ' exact across threads.
                Prog_Progress = CInt(Zaehler / Anz_T * 100)
            End Sub)
        Return Fehler
    End Function

    ''' <summary>
    ''' Computes one temperature state: layer temperatures, moduli and Poisson's ratios, then the
    ''' multilayer solution at all nodes for each gear. It returns 0 or an error code.
    ''' </summary>
    Function BriviVex_Ber_Zustand(ByVal t As Integer, ByVal temp_AC_Daten(,,) As Object) As Integer
        Dim Anz_S As Integer = AirField_Aufbau(0, 0)
        Dim Anz_Kn As Integer = AirField_KoordKn(0, 0)
        Dim TGrad(Anz_S) As Double
        Dim Steif(Anz_S) As Double
        Dim QDZ(Anz_S) As Double
        Dim T_OF, sp_Dicke As Double
        Dim i_ncT As Integer
        Dim i, j, g, r As Integer

        ' With option 2 = 1, the ncT profile (column 1) and the surface temperature in column 3
        ' apply. Otherwise column 2 is the surface temperature, and column 1 selects the RDO
        ' gradient parameter further on.
        If AirField_Para_BerOpt(2) = 1 Then
            i_ncT = AirField_TOF_zuord(t, 1)
            T_OF = AirField_TOF_zuord(t, 3)
        Else
            T_OF = AirField_TOF_zuord(t, 2)
        End If

        For j = 1 To Anz_S
            ' Tiefe der Schichtmitte [mm]
            If j = 1 Then
                sp_Dicke = Str2Val(AirField_Aufbau(j, 4)) / 2
            ElseIf j < Anz_S Then
                sp_Dicke = Str2Val(AirField_Aufbau(j - 1, 5)) + Str2Val(AirField_Aufbau(j, 4)) / 2
            End If
            If AirField_Para_BerOpt(2) = 1 Then
                ' The ncT polynomial takes depth in cm and is capped at 35 cm, so a middle depth
                ' of 500 mm is evaluated at 35 cm. Results below -20 °C are raised to -20 °C.
                TGrad(j) = AD_1.Func_1.Func_T_ncT(i_ncT, T_OF, Min(35, sp_Dicke / 10), Para_ncT_TG)
                If TGrad(j) < -20 Then TGrad(j) = -20
            Else
                ' The RDO gradient takes the depth in mm directly; Func_T_RDO converts it to cm
                ' itself.
                TGrad(j) = AD_1.Func_1.Func_T_RDO(Para_RDO09_TG(AirField_TOF_zuord(t, 1)), T_OF, sp_Dicke)
            End If
            AirField_Daten_T(j, t, 1) = TGrad(j)
            AirField_Daten_T(j, t, 2) = T_OF

            ' The linear search for the layer's material name has no upper bound, so the name in
            ' column 2 of the structure must exist in column 1 of MDB_Daten_Steif.
            i = 1
            Do Until AirField_Aufbau(j, 2) = MDB_Daten_Steif(i, 1)
                i = i + 1
            Loop
            ' Asphalt codes use the database's stiffness type in (0, 1) at the calculation
            ' frequency AirField_Para_BerOpt(8). FSS and ToB take the modulus prepared by
            ' MDB_SModul_anpassen at the start. Any other material uses the constant in column 3.
            Select Case CStr(MDB_Daten_Steif(i, 2))
                Case "ADS", "ABS", "ATS"
                    If MDB_Daten_Steif(0, 1) = 1 Then Steif(j) = AD_1.Func_1.E_Modul_Typ1(MDB_Daten_Steif(i, 3), MDB_Daten_Steif(i, 4), TGrad(j), AirField_Para_BerOpt(8), MDB_Daten_Steif(i, 7), MDB_Daten_Steif(i, 8), MDB_Daten_Steif(i, 5), MDB_Daten_Steif(i, 6))
                    If MDB_Daten_Steif(0, 1) = 2 Then Steif(j) = AD_1.Func_1.E_Modul_polynom(MDB_Daten_Steif(i, 3), MDB_Daten_Steif(i, 4), MDB_Daten_Steif(i, 5), MDB_Daten_Steif(i, 6), MDB_Daten_Steif(i, 7), MDB_Daten_Steif(i, 8), TGrad(j))
                    If MDB_Daten_Steif(0, 1) = 3 Or MDB_Daten_Steif(0, 1) = 4 Then Steif(j) = AD_1.Func_1.E_Modul_Typ3(MDB_Daten_Steif(i, 8), MDB_Daten_Steif(i, 3), MDB_Daten_Steif(i, 4), MDB_Daten_Steif(i, 5), MDB_Daten_Steif(i, 6), MDB_Daten_Steif(i, 7), AirField_Para_BerOpt(8), TGrad(j))
                Case "FSS", "ToB"
                    Steif(j) = AirField_SModul_MDB(i)
                Case Else
                    Steif(j) = MDB_Daten_Steif(i, 3)
            End Select
            ' A modulus of zero or less returns 230 before the multilayer solver is called.
            If Steif(j) <= 0 Then Return 230
            ' Witczak's Poisson's ratio, the same formula as Func_1.Func_QDZ_Witzack. At 20 °C it
            ' gives 68 °F, exp(0.307) = 1.36, and 0.15 + 0.35 / 2.36 ≈ 0.30. It is used only when
            ' column 8 of the material is not 0 and option 1 is on; otherwise column 7 of the
            ' structure applies.
            If MDB_Daten_Steif(i, 8) <> 0 And AirField_Para_BerOpt(1) = 1 Then
                QDZ(j) = 0.15 + 0.35 / (1 + Exp(3.1849 - 0.04233 * (1.8 * TGrad(j) + 32)))
            Else
                QDZ(j) = Str2Val(AirField_Aufbau(j, 7))
            End If
            If QDZ(j) <= 0 Then Return 231
        Next

        ' The layer table for AD_MLT_calc has row 0 as the count. Each row holds 5 (used columns),
        ' the layer number, thickness, rounded modulus, Poisson's ratio and column 6 of the
        ' structure.
        Dim Aufbau(Anz_S, 5) As Double
        Aufbau(0, 0) = Anz_S
        For j = 1 To Anz_S
            Aufbau(j, 0) = 5
            Aufbau(j, 1) = j
            Aufbau(j, 2) = Str2Val(AirField_Aufbau(j, 4))
            Aufbau(j, 3) = Round(Steif(j))
            Aufbau(j, 4) = QDZ(j)
            Aufbau(j, 5) = Str2Val(AirField_Aufbau(j, 6))
        Next
        ' Result points take the sub-layer, x, y = 0 and the depth as a positive value, since
        ' AirField_KoordKn stores depth negative.
        Dim Punkte(Anz_Kn, 5) As Double
        Punkte(0, 0) = Anz_Kn
        For j = 1 To Anz_Kn
            Punkte(j, 0) = 5
            Punkte(j, 1) = AirField_KoordKn(j, 3)
            Punkte(j, 2) = AirField_KoordKn(j, 1)
            Punkte(j, 3) = 0
            Punkte(j, 4) = -AirField_KoordKn(j, 2)
        Next

        ' All wheels of a gear act together in one solver call; separate gears stay separate load
        ' cases for the fatigue step.
        For g = 1 To temp_AC_Daten(0, 0, 3)
            ' Alle Räder des Fahrwerks: Kontaktspannung [MPa], Radius aus der Aufstandsfläche [mm²], Lage x [mm]
            Dim Anz_R As Integer = temp_AC_Daten(g, 0, 2)
            Dim Last(Anz_R, 7) As Double
            Last(0, 0) = Anz_R
            For r = 1 To Anz_R
                Last(r, 0) = 7
                Last(r, 1) = r
                Last(r, 2) = Str2Val(temp_AC_Daten(g, r, 3))
                ' The contact area in mm² is turned into the radius of an equal circle. For
                ' example, 150000 mm² gives sqrt(150000 / π) ≈ 218.5 mm.
                Last(r, 3) = Sqrt(Str2Val(temp_AC_Daten(g, r, 2)) / PI)
                Last(r, 4) = Str2Val(temp_AC_Daten(g, r, 1))
            Next
            Dim Daten(Anz_Kn, Anz_R, 15) As Double
            Dim Extra(Anz_Kn, 21) As Object
            Dim Status As Integer
            Extra(0, 0) = 1
            ' Extra(j, 1 .. 12) returns the stress and strain components per point; a non-zero
            ' solver result gives 233 for the whole state.
            If AD_MLT.AD_MLT_Main.AD_MLT_calc(Daten, Aufbau, Last, Punkte, Status, Extra) <> 0 Then Return 233

            For j = 1 To Anz_Kn
                Dim Sp(3, 3), HSp(3), Eps(3, 3), HEps(3) As Double
                ' Mapping into the stored column layout: normal stresses go to 1 .. 3, the shear
                ' terms Extra 4 .. 6 to columns 6, 5, 4 in reverse, normal strains × 1000 to 10 ..
                ' 12, and shear strains Extra 10 .. 12 × 1000 to 15 .. 13 in reverse.
                AirField_Daten_Ber_AirCraft(g, j, t, 1) = Extra(j, 1)
                AirField_Daten_Ber_AirCraft(g, j, t, 2) = Extra(j, 2)
                AirField_Daten_Ber_AirCraft(g, j, t, 3) = Extra(j, 3)
                AirField_Daten_Ber_AirCraft(g, j, t, 6) = Extra(j, 4)
                AirField_Daten_Ber_AirCraft(g, j, t, 5) = Extra(j, 5)
                AirField_Daten_Ber_AirCraft(g, j, t, 4) = Extra(j, 6)
                AirField_Daten_Ber_AirCraft(g, j, t, 10) = Extra(j, 7) * 1000
                AirField_Daten_Ber_AirCraft(g, j, t, 11) = Extra(j, 8) * 1000
                AirField_Daten_Ber_AirCraft(g, j, t, 12) = Extra(j, 9) * 1000
                AirField_Daten_Ber_AirCraft(g, j, t, 15) = Extra(j, 10) * 1000
                AirField_Daten_Ber_AirCraft(g, j, t, 14) = Extra(j, 11) * 1000
                AirField_Daten_Ber_AirCraft(g, j, t, 13) = Extra(j, 12) * 1000
                ' Only the upper triangle of the symmetric tensor is filled: (1, 2) from Extra 6,
                ' (1, 3) from Extra 5, (2, 3) from Extra 4. The principal values go to columns 7
                ' .. 9.
                Sp(1, 1) = Extra(j, 1) : Sp(2, 2) = Extra(j, 2) : Sp(3, 3) = Extra(j, 3)
                Sp(1, 2) = Extra(j, 6) : Sp(1, 3) = Extra(j, 5) : Sp(2, 3) = Extra(j, 4)
                AD_1.Func_4.AD_math_HauptSp(Sp, HSp)
                AirField_Daten_Ber_AirCraft(g, j, t, 7) = HSp(1)
                AirField_Daten_Ber_AirCraft(g, j, t, 8) = HSp(2)
                AirField_Daten_Ber_AirCraft(g, j, t, 9) = HSp(3)
                ' The strain tensor is built with the same pairing from Extra 12, 11, 10; its
                ' principal strains are scaled by 1000 into columns 16 .. 18.
                Eps(1, 1) = Extra(j, 7) : Eps(2, 2) = Extra(j, 8) : Eps(3, 3) = Extra(j, 9)
                Eps(1, 2) = Extra(j, 12) : Eps(1, 3) = Extra(j, 11) : Eps(2, 3) = Extra(j, 10)
                AD_1.Func_4.AD_math_HauptSp(Eps, HEps)
                AirField_Daten_Ber_AirCraft(g, j, t, 16) = HEps(1) * 1000
                AirField_Daten_Ber_AirCraft(g, j, t, 17) = HEps(2) * 1000
                AirField_Daten_Ber_AirCraft(g, j, t, 18) = HEps(3) * 1000
            Next
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Klassen der Querverteilung einer Normalverteilung mit Mittelwert 0 und Standardabweichung temp_StandAbw,
    ''' Klassenbreite = Elementbreite, Randklassen bei 1 % Unterschreitung (wie RDO_Asphalt_Q_QV_berechnen).
    ''' temp_Gen_QV(0, 0..4) = Anzahl, Mittelwert, Breite, σ, Unterschreitung; (1, k) = Klassenwahrscheinlichkeiten,
    ''' (1, 0) = 1 mit, 0 ohne Querverteilung (σ = 0).
    ''' </summary>
    Sub BriviVex_QV_berechnen(ByVal temp_StandAbw As Double, ByVal temp_KlBreite As Integer, ByRef temp_Gen_QV(,) As Object)
        Dim temp_AnzKl As Integer
        Dim temp_VertPunkt, temp_UnterWahr As Double

        ' Without a spread or a class width there is one class with probability 1. (1, 0) = 0
        ' marks this case, so BriviVex_Erg_QV copies the results unchanged.
        If temp_StandAbw <= 0 Or temp_KlBreite <= 0 Then
            ReDim temp_Gen_QV(1, 4)
            temp_Gen_QV(0, 0) = 1
            temp_Gen_QV(0, 2) = temp_KlBreite
            temp_Gen_QV(0, 3) = temp_StandAbw
            temp_Gen_QV(1, 0) = 0
            temp_Gen_QV(1, 1) = 1
            Exit Sub
        End If
        ' The 1 % quantile, about -2.326 · σ, sets how far the classes reach. With σ = 300 and a
        ' width of 100 it is -698, so 2 · 7 + 1 = 15 classes.
        temp_VertPunkt = temp_StandAbw * AD_1.Func_2.Prob_StandardNormInv(0.01)
        ' The class count is always odd, so one class lies centred on the track axis at 0.
        temp_AnzKl = 2 * CInt(Ceiling(Abs(temp_VertPunkt) / temp_KlBreite)) + 1
        ' The outer edge is moved onto the class grid (-700 for 15 classes of 100), and the
        ' probability below it is recomputed: Φ(-700 / 300) ≈ 0.0098.
        temp_VertPunkt = -(temp_AnzKl - 1) / 2 * temp_KlBreite
        temp_UnterWahr = Round(AD_1.Func_2.Prob_StandardNormVert(temp_VertPunkt / temp_StandAbw), 10)
        ' At least 4 columns are kept, so row 0 can hold its five header fields even with fewer
        ' than 4 classes.
        ReDim temp_Gen_QV(1, Max(4, temp_AnzKl))
        temp_Gen_QV(0, 0) = temp_AnzKl
        temp_Gen_QV(0, 1) = 0
        temp_Gen_QV(0, 2) = temp_KlBreite
        temp_Gen_QV(0, 3) = temp_StandAbw
        temp_Gen_QV(0, 4) = temp_UnterWahr
        For k As Integer = 1 To temp_AnzKl
            temp_Gen_QV(1, k) = AD_1.Func_2.Prob_StandardNormWahr(temp_UnterWahr, temp_AnzKl, k)
        Next
        temp_Gen_QV(1, 0) = 1
    End Sub

    ''' <summary>
    ''' Ermüdungsstatus mit Querverteilung: jede Klasse k verschiebt die Spur um (k - Mitte) · Klassenbreite; ein Knoten
    ''' erhält den mit der Klassenwahrscheinlichkeit gewichteten Wert des um diese Strecke versetzten Knotens gleicher
    ''' Tiefe und Schicht. Ohne Querverteilung wird das Ergebnis übernommen.
    ''' </summary>
    Sub BriviVex_Erg_QV(ByVal temp_Erg(,,) As Double, ByRef temp_Erg_QV(,,) As Double)
        ' Each class k moves the whole damage pattern sideways by its offset, weighted by its
        ' probability, which spreads the damage of one track over its neighbours.
        Dim Anz_Kl As Integer = AirField_Gen_QV(0, 0)
        Dim Anz_NZ As Integer = temp_Erg(0, 0, 0)
        Dim Anz_Kn As Integer = AirField_KoordKn(0, 0)
        Dim Knoten As New Dictionary(Of String, Integer)
        Dim Versatz As Integer
        Dim Quelle As Integer

        ReDim temp_Erg_QV(Anz_NZ, Anz_Kn, 2)
        temp_Erg_QV(0, 0, 0) = Anz_NZ
        ' Without a transverse distribution the per-aircraft result is taken over as a copy of its
        ' values.
        If AirField_Gen_QV(1, 0) = 0 Or Anz_Kl <= 1 Then
            temp_Erg_QV = temp_Erg.Clone()
            Exit Sub
        End If
        ' Nodes are looked up by the key x|depth|layer. Including the layer keeps the two nodes at
        ' a layer interface apart, so damage never crosses into the neighbouring material.
        For Kn As Integer = 1 To Anz_Kn
            Knoten(AirField_KoordKn(Kn, 1) & "|" & AirField_KoordKn(Kn, 2) & "|" & AirField_KoordKn(Kn, 3)) = Kn
        Next
        For k As Integer = 1 To Anz_Kl
            ' Offset of class k from the middle class (Anz_Kl + 1) / 2. With 15 classes of 100 mm,
            ' k = 1 gives (1 - 8) · 100 = -700; the count is odd, so the offset is a whole
            ' multiple of the width.
            Versatz = (k - (Anz_Kl + 1) / 2) * AirField_Gen_QV(0, 2)
            For Kn As Integer = 1 To Anz_Kn
                ' The source is the node at x - offset. Near the model edges this node may not
                ' exist, and that class then adds nothing, so the applied weights there sum to
                ' less than 1.
                If Not Knoten.TryGetValue((AirField_KoordKn(Kn, 1) - Versatz) & "|" & AirField_KoordKn(Kn, 2) & "|" & AirField_KoordKn(Kn, 3), Quelle) Then Continue For
                For j As Integer = 1 To Anz_NZ
                    temp_Erg_QV(j, Kn, 1) = j
                    temp_Erg_QV(j, Kn, 2) = temp_Erg_QV(j, Kn, 2) + temp_Erg(j, Quelle, 2) * AirField_Gen_QV(1, k)
                Next
            Next
        Next
    End Sub

#End Region

#Region "Ergebnisdateien"

    ''' <summary>
    ''' Schreibt Ergebnisse\&lt;Flugzeug&gt;_Beansp.ACE so, wie es BriviVex_Beanspruch_AirCraft_einlesen liest: neun
    ''' Kopfzeilen, je Fahrwerk vier Zeilen, je Temperaturzustand drei Zeilen (die dritte mit der Knotenanzahl ab
    ''' Spalte 14), eine Kopfzeile und eine Zeile je Knoten mit 18 Werten in Feldern zu zehn Zeichen.
    ''' </summary>
    Sub BriviVex_Beanspruch_AirCraft_speichern(ByVal temp_Name As String, ByVal temp_AC_Daten(,,) As Object, ByVal temp_Daten_Ber(,,,) As Object)
        ' The counts come from the array bounds, not from the header cells, so they match what
        ' BriviVex_Ber_Beanspruchungen sized.
        Dim Anz_FW As Integer = temp_Daten_Ber.GetUpperBound(0)
        Dim Anz_Kn As Integer = temp_Daten_Ber.GetUpperBound(1)
        Dim Anz_T As Integer = temp_Daten_Ber.GetUpperBound(2)
        Dim datei_Nr As Integer = FreeFile()
        Dim zeilentext As String

        FileOpen(datei_Nr, Prog_Projekt_Pfad & "AirField\" & temp_Name & "\Ergebnisse\" & temp_AC_Daten(0, 0, 0) & "_Beansp.ACE", OpenMode.Output)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Beanspruchungen AirField: " & temp_Name & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "AirCraft: " & temp_AC_Daten(0, 0, 0) & vbNewLine)
        Print(datei_Nr, "Anzahl Fahrwerke: " & Anz_FW & vbNewLine)
        Print(datei_Nr, "Anzahl Knoten: " & Anz_Kn & vbNewLine)
        Print(datei_Nr, "Anzahl Temperaturzustände: " & Anz_T & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "|Kn.-Nr.   |Werte 1 bis 18 der Beanspruchung" & vbNewLine)
        For g As Integer = 1 To Anz_FW
            Print(datei_Nr, "####################################################################" & vbNewLine)
            Print(datei_Nr, "Fahrwerk-Nr.: " & g & vbNewLine)
            Print(datei_Nr, "Bezeichnung Fahrwerk: " & temp_AC_Daten(g, 0, 0) & vbNewLine)
            Print(datei_Nr, "####################################################################" & vbNewLine)
            For t As Integer = 1 To Anz_T
                Print(datei_Nr, "Temperaturzustand: " & t & vbNewLine)
                Print(datei_Nr, "####################################################################" & vbNewLine)
                Print(datei_Nr, "Anz. Knoten: " & Anz_Kn & vbNewLine)
                Print(datei_Nr, "|Kn.-Nr.   |" & vbNewLine)
                For Kn As Integer = 1 To Anz_Kn
                    ' Every field is 10 characters wide. The format 0.000E+00 keeps a signed value
                    ' such as -1.234E-03 at exactly 10 characters, so the reader can split by
                    ' column.
                    zeilentext = "|" & StringFixLenght(10, Kn) & "|"
                    For k As Integer = 1 To 18
                        zeilentext = zeilentext & StringFixLenght(10, Str2Val(temp_Daten_Ber(g, Kn, t, k)).ToString("0.000E+00")) & "|"
                    Next
                    Print(datei_Nr, zeilentext & vbNewLine)
                Next
            Next
        Next
        FileClose(datei_Nr)
    End Sub

    ''' <summary>
    ''' Schreibt &lt;Name&gt;_T.APK (Schichttemperaturen je Temperaturzustand) so, wie es BriviVex_T_einlesen liest:
    ''' Zeile 4 die Anzahl der Subschichten ab Spalte 22, Zeile 5 die der Zustände ab Spalte 28, je Zustand drei
    ''' Zeilen und eine Zeile je Subschicht mit der Schichttemperatur (Spalte 13) und der Oberflächentemperatur
    ''' (Spalte 25).
    ''' </summary>
    Sub BriviVex_T_speichern(ByVal temp_Name As String, ByVal temp_Daten_T(,,) As Object)
        Dim Anz_S As Integer = temp_Daten_T.GetUpperBound(0)
        Dim Anz_T As Integer = temp_Daten_T.GetUpperBound(1)
        Dim datei_Nr As Integer = FreeFile()

        FileOpen(datei_Nr, Prog_Projekt_Pfad & "AirField\" & temp_Name & "\" & temp_Name & "_T.APK", OpenMode.Output)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Temperaturen AirField: " & temp_Name & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Anzahl Subschichten: " & Anz_S & vbNewLine)
        Print(datei_Nr, "Anzahl Temperaturzustände: " & Anz_T & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "|SubS.-Nr. |T [°C]    |TOF [°C]  |" & vbNewLine)
        For t As Integer = 1 To Anz_T
            Print(datei_Nr, "Temperaturzustand: " & t & vbNewLine)
            Print(datei_Nr, "####################################################################" & vbNewLine)
            Print(datei_Nr, "|SubS.-Nr. |T [°C]    |TOF [°C]  |" & vbNewLine)
            For s As Integer = 1 To Anz_S
                ' The layer temperature lies in characters 13 .. 22. The surface temperature
                ' follows after '| ' in an 8-wide field starting at character 25, which are the
                ' positions BriviVex_T_einlesen reads.
                Print(datei_Nr, "|" & StringFixLenght(10, s) & "|" & StringFixLenght(10, Round(Str2Val(temp_Daten_T(s, t, 1)), 3)) & "| " & StringFixLenght(8, Round(Str2Val(temp_Daten_T(s, t, 2)), 2)) & " |" & vbNewLine)
            Next
        Next
        FileClose(datei_Nr)
    End Sub

#End Region

#Region "Darstellung"

    ''' <summary>
    ''' The result year is the last year in (0, 0, 0), unless option 9 names a year from 1 up to it.
    ''' With 20 years, an option of 25 or 0 gives 20 and an option of 12 gives 12.
    ''' </summary>
    Function BriviVex_Erg_Jahr() As Integer
        Dim Jahr As Integer = AirField_RDO_Erg_QV(0, 0, 0)
        If AirField_Skala_Optionen(9) > 0 And AirField_Skala_Optionen(9) <= Jahr Then Jahr = AirField_Skala_Optionen(9)
        Return Jahr
    End Function

    ''' <summary>
    ''' Zeichnet den Querschnitt, jedes Element in der Farbe seines mittleren Ermüdungsstatus (AirField_RDO_Erg_QV im
    ''' Jahr AirField_Skala_Optionen(9), sonst im letzten Jahr); Legende bis AirField_Skala_Optionen(4) (0 = größter
    ''' Wert). Mit AirField_Skala_Optionen(5) = 1 wird der Knoten mit dem größten Status jeder Schicht markiert.
    ''' </summary>
    Public Sub BriviVex_Visualisierung(ByRef F_AirField_Main As F_AirField_Main_)
        F_AirField_Main.PicBox_AirField.Image = Nothing
        ' The picture is cleared first, so a missing model or results for fewer nodes than the
        ' current model leave an empty box instead of a stale image.
        If AirField_Name = "" Or AirField_KoordKn(0, 0) = 0 Or AirField_ElNrZuord(0, 0) = 0 Then Exit Sub
        If AirField_RDO_Erg_QV.GetUpperBound(1) < AirField_KoordKn(0, 0) Then Exit Sub

        Dim Breite As Integer = Max(400, F_AirField_Main.PicBox_AirField.Width)
        Dim Hoehe As Integer = Max(300, F_AirField_Main.PicBox_AirField.Height)
        Dim Jahr As Integer = BriviVex_Erg_Jahr()
        Dim x_min As Double = AirField_KoordKn(1, 1)
        Dim x_max As Double = x_min
        Dim z_max As Double = 0
        Dim leg_max As Double = Str2Val(AirField_Skala_Optionen(4))
        Dim Kn As Integer
        For Kn = 1 To AirField_KoordKn(0, 0)
            x_min = Min(x_min, AirField_KoordKn(Kn, 1))
            x_max = Max(x_max, AirField_KoordKn(Kn, 1))
            z_max = Max(z_max, -AirField_KoordKn(Kn, 2))
        Next
        ' The legend top is option 4 if positive, otherwise the largest node value of the year. It
        ' falls back to 1 when all values are 0, so the colour scale never divides by zero.
        If leg_max <= 0 Then
            For Kn = 1 To AirField_KoordKn(0, 0)
                leg_max = Max(leg_max, AirField_RDO_Erg_QV(Jahr, Kn, 2))
            Next
            If leg_max <= 0 Then leg_max = 1
        End If
        ' One scale for both axes keeps the section undistorted. For x from -5400 to 5400 in 1180
        ' px, 1080 / 10800 = 0.1; for 800 mm depth in 650 px, 500 / 800 = 0.625; the smaller one,
        ' 0.1, applies.
        Dim Skal As Double = Min((Breite - 100) / Max(1, x_max - x_min), (Hoehe - 150) / Max(1, z_max))

        Dim bmp As New Bitmap(Breite, Hoehe)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim Farbe(1, 3) As Integer
        Dim Wert As Double
        g.Clear(Color.White)
        For El As Integer = 1 To AirField_ElNrZuord(0, 0)
            Dim P() As Point = New Point(3) {}
            Wert = 0
            For k As Integer = 1 To 4
                ' The corners are taken as 1, 2, 4, 3 (top-left, top-right, bottom-right,
                ' bottom-left) to form a non-crossing quadrilateral from the stored corner order.
                Kn = AirField_ElNrZuord(El, Choose(k, 1, 2, 4, 3))
                ' Depths are stored negative, so 30 - z · Skal places deeper nodes lower in the
                ' picture.
                P(k - 1) = New Point(CInt(50 + (AirField_KoordKn(Kn, 1) - x_min) * Skal), CInt(30 - AirField_KoordKn(Kn, 2) * Skal))
                ' An element's colour value is the mean of its four corner nodes.
                Wert = Wert + AirField_RDO_Erg_QV(Jahr, Kn, 2) / 4
            Next
            ' Values are clipped at the legend top, so larger values share the top colour.
            ZendeZa.FEM_Transform3D.FEM3D_Farbwert(2, 2, 1, Farbe, leg_max, Min(Wert, leg_max))
            Using Pinsel As New SolidBrush(Color.FromArgb(Farbe(1, 1), Farbe(1, 2), Farbe(1, 3)))
                g.FillPolygon(Pinsel, P)
            End Using
            g.DrawPolygon(Pens.Gray, P)
        Next

        If AirField_Skala_Optionen(5) = 1 Then
            Dim Tab(1, 6) As Object
            BriviVex_maxErmStatus(1, Tab)
            For s As Integer = 1 To Tab(0, 0)
                Dim x As Integer = CInt(50 + (Tab(s, 4) - x_min) * Skal)
                ' Tab(s, 5) is the positive depth, so adding it matches the y of the element
                ' corners drawn above.
                Dim y As Integer = CInt(30 + Tab(s, 5) * Skal)
                g.DrawEllipse(New Pen(Color.Black, 2), x - 6, y - 6, 12, 12)
            Next
        End If

        ' Legende
        For i As Integer = 0 To 300
            ZendeZa.FEM_Transform3D.FEM3D_Farbwert(2, 2, 1, Farbe, leg_max, leg_max * i / 300)
            Using Stift As New Pen(Color.FromArgb(Farbe(1, 1), Farbe(1, 2), Farbe(1, 3)))
                g.DrawLine(Stift, 50 + i, Hoehe - 60, 50 + i, Hoehe - 40)
            End Using
        Next
        Using Schrift As New Font("Arial", 10)
            g.DrawString("Ermüdungsstatus [%] - Jahr " & Jahr, Schrift, Brushes.Black, 50, Hoehe - 85)
            g.DrawString("0", Schrift, Brushes.Black, 45, Hoehe - 35)
            g.DrawString(leg_max.ToString("n2"), Schrift, Brushes.Black, 330, Hoehe - 35)
        End Using
        g.Dispose()
        F_AirField_Main.PicBox_AirField.Image = bmp
    End Sub

    ''' <summary>
    ''' Modus 1 füllt die Auswahl der Subschichten und zeichnet die erste; Modus 2 zeichnet den Ermüdungsstatus der
    ''' gewählten Subschicht an ihrer Ober- oder Unterkante über x, in Schritten der gewählten Elementbreite.
    ''' </summary>
    Public Sub BriviVex_Diagramm_darstellen(ByRef F_AirField_Main As F_AirField_Main_, ByVal temp_index As Integer)
        Dim Schicht, Schritt, Jahr As Integer
        Dim z_Kante As Double
        Dim oben As Boolean

        If AirField_KoordKn(0, 0) = 0 Or AirField_RDO_Erg_QV.GetUpperBound(1) < AirField_KoordKn(0, 0) Then Exit Sub
        ' Mode 1 presets layer 1, the bottom edge (index 1; index 0 is the top) and the model's
        ' element width before drawing.
        If temp_index = 1 Then
            F_AirField_Main.AirField_ComboBox_AuswSubS.Items.Clear()
            For s As Integer = 1 To AirField_Aufbau(0, 0)
                F_AirField_Main.AirField_ComboBox_AuswSubS.Items.Add(s)
            Next
            F_AirField_Main.AirField_ComboBox_AuswSubS.SelectedIndex = 0
            F_AirField_Main.AirField_ComboBox_AuswSubS_OU.SelectedIndex = 1
            F_AirField_Main.ComboBox_EleBreite.SelectedItem = CStr(AirField_KoordKn(0, 1))
        End If

        Schicht = F_AirField_Main.AirField_ComboBox_AuswSubS.SelectedIndex + 1
        If Schicht < 1 Then Schicht = 1
        oben = (F_AirField_Main.AirField_ComboBox_AuswSubS_OU.SelectedIndex = 0)
        Schritt = CInt(Str2Val(F_AirField_Main.ComboBox_EleBreite.Text))
        ' The step is never finer than the element width, since no nodes exist between grid
        ' points.
        If Schritt < AirField_KoordKn(0, 1) Then Schritt = AirField_KoordKn(0, 1)
        Jahr = BriviVex_Erg_Jahr()

        F_AirField_Main.AirField_TextBox_Material.Text = AirField_Aufbau(Schicht, 2)
        z_Kante = 0
        ' The top edge lies at the sum of the thicknesses above the layer. The bottom edge adds
        ' the layer's own thickness, except for the subgrade, which has nodes only at its top.
        For s As Integer = 1 To Schicht - 1
            z_Kante = z_Kante + Str2Val(AirField_Aufbau(s, 4))
        Next
        F_AirField_Main.AirField_TextBox_TiefeOK.Text = z_Kante
        If Not oben And Schicht < AirField_Aufbau(0, 0) Then z_Kante = z_Kante + Str2Val(AirField_Aufbau(Schicht, 4))

        F_AirField_Main.AirField_Chart_ErmStatus.Series.Clear()
        F_AirField_Main.AirField_Chart_ErmStatus.Series.Add("0")
        F_AirField_Main.AirField_Chart_ErmStatus.Series(0).ChartType = SeriesChartType.Line
        F_AirField_Main.AirField_Chart_ErmStatus.Series(0).Color = Color.Blue
        F_AirField_Main.AirField_Chart_ErmStatus.Series(0).BorderWidth = 2
        F_AirField_Main.AirField_Chart_ErmStatus.Series(0).Name = "Erm.-Status Jahr " & Jahr
        For Kn As Integer = 1 To AirField_KoordKn(0, 0)
            ' A node is plotted if it belongs to the layer, lies within 0.5 mm of the edge depth
            ' and sits on a multiple of the step. With a step of 200, x = -5400 is plotted and x =
            ' -5300 is not.
            If AirField_KoordKn(Kn, 3) = Schicht And Abs(-AirField_KoordKn(Kn, 2) - z_Kante) < 0.5 And AirField_KoordKn(Kn, 1) Mod Schritt = 0 Then
                F_AirField_Main.AirField_Chart_ErmStatus.Series(0).Points.AddXY(AirField_KoordKn(Kn, 1), AirField_RDO_Erg_QV(Jahr, Kn, 2))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Größter Ermüdungsstatus je Subschicht im Ergebnisjahr: temp_Tab(s, 0..6) = Schicht-Nr., Material, Kennung,
    ''' Knoten, x, Tiefe, Ermüdungsstatus [%]; (0, 0) = Anzahl. Modus 2 zeigt die Tabelle in F_AirField_max_ErmStatus_.
    ''' </summary>
    Public Sub BriviVex_maxErmStatus(ByVal temp_Index As Integer, ByRef temp_Tab(,) As Object)
        Dim Anz_S As Integer = AirField_Aufbau(0, 0)
        Dim Jahr As Integer
        If AirField_KoordKn(0, 0) = 0 Or AirField_RDO_Erg_QV.GetUpperBound(1) < AirField_KoordKn(0, 0) Then Exit Sub
        Jahr = BriviVex_Erg_Jahr()
        ReDim temp_Tab(Anz_S, 6)
        temp_Tab(0, 0) = Anz_S
        For s As Integer = 1 To Anz_S
            temp_Tab(s, 0) = s
            temp_Tab(s, 1) = AirField_Aufbau(s, 2)
            temp_Tab(s, 2) = AirField_Aufbau(s, 3)
            ' The maximum starts at -1, so the first node with any status of 0 or more is taken.
            ' The strict comparison keeps the first node on ties.
            temp_Tab(s, 6) = -1.0
            For Kn As Integer = 1 To AirField_KoordKn(0, 0)
                If AirField_KoordKn(Kn, 3) = s AndAlso AirField_RDO_Erg_QV(Jahr, Kn, 2) > temp_Tab(s, 6) Then
                    temp_Tab(s, 3) = Kn
                    temp_Tab(s, 4) = AirField_KoordKn(Kn, 1)
                    temp_Tab(s, 5) = -AirField_KoordKn(Kn, 2)
                    temp_Tab(s, 6) = Round(AirField_RDO_Erg_QV(Jahr, Kn, 2), 4)
                End If
            Next
        Next
        If temp_Index = 2 Then
            Dim F_Max As New F_AirField_max_ErmStatus_
            F_Max.DataGridView_Erg.RowCount = Anz_S
            For s As Integer = 1 To Anz_S
                For k As Integer = 0 To 6
                    F_Max.DataGridView_Erg.Rows(s - 1).Cells(k).Value = temp_Tab(s, k)
                Next
            Next
            ' Mode 2 only adds the dialog; mode 1 just fills temp_Tab for callers such as the
            ' marker drawing.
            F_Max.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Vorschau der Querverteilung eines Flugzeugs (Standardabweichung aus Spalte 5 des Verkehrs) mit den Klassen der
    ''' Berechnung (Breite = Elementbreite) in F_AirField_QV_Vorschau_.
    ''' </summary>
    Public Sub RDO_A_Querschnitt_QV_Vorschau(ByVal temp_StandAbw As Double)
        Dim F_QV As New F_AirField_QV_Vorschau_
        Dim Gen_QV(1, 4) As Object
        Dim Anz_Kl, KlBreite As Integer
        Dim x0, x As Double

        ' The class width follows the model's element width, so the preview shows the same classes
        ' as the calculation, or the constant width before any model exists.
        KlBreite = IIf(AirField_KoordKn(0, 1) > 0, AirField_KoordKn(0, 1), AirField_Elementbreite)
        BriviVex_QV_berechnen(temp_StandAbw, KlBreite, Gen_QV)
        Anz_Kl = Gen_QV(0, 0)
        ' Centre of the leftmost class. For 15 classes of 100 mm it is -700 mm.
        x0 = -(Anz_Kl - 1) / 2 * KlBreite

        F_QV.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Clear()
        F_QV.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Add("0")
        F_QV.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).ChartType = SeriesChartType.Line
        F_QV.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).BorderWidth = 2
        F_QV.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).Color = Color.Blue
        F_QV.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).Name = "kum. Wahr.-keit"
        F_QV.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Clear()
        F_QV.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Add("0")
        F_QV.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).ChartType = SeriesChartType.Column
        F_QV.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).Color = Color.Blue
        F_QV.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).Name = "Kl.-wahr.-keit"
        For k As Integer = 1 To Anz_Kl
            x = x0 + (k - 1) * KlBreite
            ' The cumulative curve needs σ > 0; with no spread only the single class bar of 100 %
            ' is shown.
            If temp_StandAbw > 0 Then
                F_QV.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).Points.AddXY(x, AD_1.Func_2.Prob_StandardNormVert(x / temp_StandAbw))
            End If
            F_QV.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).Points.AddXY(k, Gen_QV(1, k) * 100)
        Next

        F_QV.RDO_Q_Vorschau_QV_txt_AnzKl.Text = Anz_Kl
        F_QV.RDO_Q_Vorschau_QV_txt_UnterW.Text = Round(Str2Val(Gen_QV(0, 4)) * 100, 4)
        F_QV.RDO_Q_Vorschau_QV_txt_KlBreite.Text = KlBreite
        F_QV.RDO_Q_Vorschau_QV_txt_StandAbw.Text = temp_StandAbw
        F_QV.RDO_Q_Vorschau_QV_txt_Abst1Kl.Text = x0
        F_QV.ShowDialog()
    End Sub

#End Region

#Region "Nachweispunkt und ACR-PCR"

    ''' <summary>
    ''' Maßgebender Nachweispunkt: die Punkte größter Ermüdung je Subschicht (Flugzeugkollektiv) stehen in
    ''' DataGridView_Erg_ErmStatus und &lt;Name&gt;_mNP.ERG; nach Wahl der Untergrundkategorie und des maßgebenden Punktes
    ''' (F_AirField_SubCat_NP_) zeigt DataGridView_Erg_ErmStatus_Aircraft den Anteil jedes Flugzeugs an diesem Punkt
    ''' (&lt;Name&gt;_mAC.ERG).
    ''' </summary>
    Public Sub BriviVex_NP_AirCraft(ByRef F_AirField_Main As F_AirField_Main_)
        Dim Tab(1, 6) As Object
        Dim mNP(1, 6) As Object
        Dim F_NP As New F_AirField_SubCat_NP_
        Dim NP, Kn As Integer
        Dim Erg_AC(1, 1, 2) As Double
        Dim temp_Error As Integer
        Dim Jahr As Integer

        ' Without collective results covering all nodes there is no point to choose, so error 210
        ' is shown.
        If AirField_KoordKn(0, 0) = 0 Or AirField_RDO_Erg_QV.GetUpperBound(1) < AirField_KoordKn(0, 0) Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        BriviVex_maxErmStatus(1, Tab)
        ReDim mNP(Tab(0, 0), 6)
        mNP(0, 0) = Tab(0, 0)
        F_AirField_Main.DataGridView_Erg_ErmStatus.RowCount = Tab(0, 0)
        F_NP.ComboBox_mNP.Items.Clear()
        For s As Integer = 1 To Tab(0, 0)
            mNP(s, 1) = Tab(s, 1)
            mNP(s, 2) = Tab(s, 2)
            mNP(s, 3) = s
            mNP(s, 4) = Tab(s, 4)
            mNP(s, 5) = Tab(s, 5)
            mNP(s, 6) = Tab(s, 6)
            F_AirField_Main.DataGridView_Erg_ErmStatus.Rows(s - 1).Cells(0).Value = s
            For k As Integer = 1 To 6
                F_AirField_Main.DataGridView_Erg_ErmStatus.Rows(s - 1).Cells(k).Value = mNP(s, k)
            Next
            F_NP.ComboBox_mNP.Items.Add(s)
        Next
        BriviVex_mNP_speichern(AirField_Name, mNP)

        ' Prog_Abfrage is cleared first, so only a confirmation in this dialog, which leaves it at
        ' 1, lets the evaluation continue.
        Prog_Abfrage = 0
        F_NP.ShowDialog()
        If Prog_Abfrage <> 1 Then Exit Sub
        NP = F_NP.ComboBox_mNP.SelectedIndex + 1
        F_AirField_Main.TextBox_mgNP.Text = NP
        F_AirField_Main.TextBox_SubCat.Text = IIf(F_NP.ComboBox_SubCat.SelectedIndex >= 0, F_NP.ComboBox_SubCat.Text, "")
        F_NP.Close()
        ' The chosen check point is the node of greatest collective damage in the selected layer.
        Kn = Tab(NP, 3)
        Jahr = BriviVex_Erg_Jahr()

        Dim mAC(AirField_AirCraft_Traffic(0, 0), 5) As Object
        mAC(0, 0) = AirField_AirCraft_Traffic(0, 0)
        F_AirField_Main.DataGridView_Erg_ErmStatus_Aircraft.RowCount = mAC(0, 0)
        For i As Integer = 1 To mAC(0, 0)
            temp_Error = 0
            ' Each aircraft's status at that node comes from its mode 3 result file written during
            ' the calculation; an aircraft whose file cannot be read shows 0.
            BriviVex_Erg_einlesen(AirField_Name, AirField_AirCraft_Traffic(i, 1), AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, Erg_AC, temp_Error, 3)
            mAC(i, 1) = AirField_AirCraft_Traffic(i, 1)
            mAC(i, 2) = IIf(temp_Error = 0, Round(Erg_AC(Jahr, Kn, 2), 4), 0)
            mAC(i, 3) = AirField_AirCraft_Traffic(i, 4)
            mAC(i, 4) = Tab(NP, 4)
            mAC(i, 5) = Tab(NP, 6)
            F_AirField_Main.DataGridView_Erg_ErmStatus_Aircraft.Rows(i - 1).Cells(0).Value = NP
            For k As Integer = 1 To 5
                F_AirField_Main.DataGridView_Erg_ErmStatus_Aircraft.Rows(i - 1).Cells(k).Value = mAC(i, k)
            Next
            ' The aircraft's share of the point status in %. For example, 12.5 % of a 50 % point
            ' gives 25 %; a point status of 0 shows 0.
            F_AirField_Main.DataGridView_Erg_ErmStatus_Aircraft.Rows(i - 1).Cells(6).Value = IIf(Str2Val(mAC(i, 5)) > 0, Round(mAC(i, 2) / mAC(i, 5) * 100, 2), 0)
            F_AirField_Main.DataGridView_Erg_ErmStatus_Aircraft.Rows(i - 1).Cells(7).Value = AirField_AirCraft_Traffic(i, 2)
        Next
        BriviVex_mAC_speichern(AirField_Name, mAC)
    End Sub

    ''' <summary>
    ''' ACR eines Flugzeugs für die Untergrundkategorie (1 = A bis 4 = D) bei der Masse temp_Masse, linear zwischen den
    ''' ACR bei minimaler und maximaler Masse aus ACR_PARAM_FLEXIBLE.txt (Spalten: 1 max. Masse [kg], 2 min. Masse
    ''' [kg], 3 Anteil Hauptfahrwerk [%], 4 Reifendruck [MPa], 5 bis 8 ACR A bis D bei max. Masse, 9 bis 12 bei min.
    ''' Masse). -1, wenn das Flugzeug in der Datei fehlt.
    ''' </summary>
    Function BriviVex_ACR(ByVal temp_Para_ACR(,) As Object, ByVal temp_AC As String, ByVal temp_Kat As Integer, ByVal temp_Masse As Double) As Double
        ' Linear interpolation between the ACR at minimum and maximum mass. With 100000 kg → 30
        ' and 200000 kg → 60, a mass of 150000 kg gives 45.0. Category 1 .. 4 selects columns 5 ..
        ' 8 and 9 .. 12, and the aircraft name sits in column 0.
        For i As Integer = 1 To temp_Para_ACR(0, 0)
            If Trim(temp_Para_ACR(i, 0)) = Trim(temp_AC) Then
                Dim m_max As Double = temp_Para_ACR(i, 1)
                Dim m_min As Double = temp_Para_ACR(i, 2)
                Dim ACR_max As Double = temp_Para_ACR(i, 4 + temp_Kat)
                Dim ACR_min As Double = temp_Para_ACR(i, 8 + temp_Kat)
                ' Equal or reversed masses leave no interval to interpolate, so the ACR at maximum
                ' mass is returned unrounded.
                If m_max <= m_min Then Return ACR_max
                Return Round(ACR_min + (ACR_max - ACR_min) * (temp_Masse - m_min) / (m_max - m_min), 1)
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' ACR-PCR im maßgebenden Nachweispunkt: je Flugzeug Ermüdungsstatus, Bewegungen des Verkehrs, Status des Punktes,
    ''' äquivalente Bewegungen (Bewegungen, mit denen das Flugzeug allein den Status des Punktes erreicht), Masse und
    ''' ACR bei dieser Masse für die Untergrundkategorie. Die Tabelle wird in &lt;Name&gt;_ACR_PCR.ERG gespeichert.
    ''' </summary>
    Public Sub BriviVex_ACR_PCR(ByRef F_AirField_Main As F_AirField_Main_)
        Dim mAC(1, 5) As Object
        Dim Para_ACR(1, 12) As Object
        Dim temp_Error As Integer
        Dim Kat As Integer

        temp_Error = 0
        BriviVex_mAC_einlesen(AirField_Name, mAC, temp_Error)
        ' Needs the per-aircraft table and the subgrade category, both set by
        ' BriviVex_NP_AirCraft.
        If temp_Error <> 0 Or mAC(0, 0) = 0 Or F_AirField_Main.TextBox_SubCat.Text = "" Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            Exit Sub
        End If
        temp_Error = 0
        BriviVex_Para_ACR_einlesen(AirField_Name, Para_ACR, temp_Error)
        If temp_Error <> 0 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            Exit Sub
        End If
        ' Only the first character of the category counts: A gives 1 and C gives 3.
        Kat = Asc(F_AirField_Main.TextBox_SubCat.Text) - Asc("A") + 1

        Dim Tab(mAC(0, 0), 7) As Object
        Tab(0, 0) = mAC(0, 0)
        Tab(0, 1) = F_AirField_Main.TextBox_SubCat.Text
        Tab(0, 2) = F_AirField_Main.TextBox_mgNP.Text
        BriviVex_ACR_PCR_Spalten(F_AirField_Main, False)
        F_AirField_Main.DataGrid_ACR_PCR.RowCount = Tab(0, 0)
        For i As Integer = 1 To Tab(0, 0)
            Tab(i, 1) = mAC(i, 1)
            Tab(i, 2) = mAC(i, 2)
            Tab(i, 3) = mAC(i, 3)
            Tab(i, 4) = mAC(i, 5)
            ' Equivalent movements are the movements that would bring this aircraft alone to the
            ' point status. For example, 10000 movements at 12.5 % with a point status of 50 %
            ' give 40000.
            Tab(i, 5) = IIf(Str2Val(mAC(i, 2)) > 0, Round(Str2Val(mAC(i, 3)) * Str2Val(mAC(i, 5)) / Str2Val(mAC(i, 2)), 0), 0)
            For k As Integer = 1 To AirField_AirCraft_Traffic(0, 0)
                ' The mass is taken from column 3 of the traffic row with the same name; if
                ' several rows share a name, the last one is used.
                If AirField_AirCraft_Traffic(k, 1) = mAC(i, 1) Then Tab(i, 6) = AirField_AirCraft_Traffic(k, 3)
            Next
            Tab(i, 7) = BriviVex_ACR(Para_ACR, mAC(i, 1), Kat, Str2Val(Tab(i, 6)))
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(0).Value = Tab(i, 1)
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(1).Value = Tab(i, 2)
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(2).Value = Tab(i, 3)
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(3).Value = Tab(i, 5)
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(4).Value = Tab(i, 6)
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(5).Value = Tab(i, 7)
        Next
        BriviVex_ACR_PCR_speichern(AirField_Name, Tab)
    End Sub

    ''' <summary>
    ''' Zeigt die ACR-Werte der Flugzeuge des Verkehrs für die Kategorien A bis D bei ihrer Masse.
    ''' </summary>
    Public Sub BriviVex_ACR_AC_Types(ByRef F_AirField_Main As F_AirField_Main_)
        Dim Para_ACR(1, 12) As Object
        Dim temp_Error As Integer = 0
        BriviVex_Para_ACR_einlesen(AirField_Name, Para_ACR, temp_Error)
        If temp_Error <> 0 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            Exit Sub
        End If
        BriviVex_ACR_PCR_Spalten(F_AirField_Main, True)
        F_AirField_Main.DataGrid_ACR_PCR.RowCount = AirField_AirCraft_Traffic(0, 0)
        For i As Integer = 1 To AirField_AirCraft_Traffic(0, 0)
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(0).Value = AirField_AirCraft_Traffic(i, 1)
            F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(1).Value = AirField_AirCraft_Traffic(i, 3)
            For Kat As Integer = 1 To 4
                ' The ACR for categories A to D (1 .. 4) goes to grid columns 2 .. 5, next to the
                ' mass used for the interpolation.
                F_AirField_Main.DataGrid_ACR_PCR.Rows(i - 1).Cells(1 + Kat).Value = BriviVex_ACR(Para_ACR, AirField_AirCraft_Traffic(i, 1), Kat, Str2Val(AirField_AirCraft_Traffic(i, 3)))
            Next
        Next
    End Sub

    Sub BriviVex_ACR_PCR_Spalten(ByRef F_AirField_Main As F_AirField_Main_, ByVal temp_Typen As Boolean)
        Dim Kopf() As String
        If temp_Typen Then
            Kopf = {"Aircraft", "Gewicht [kg]", "ACR (A)", "ACR (B)", "ACR (C)", "ACR (D)"}
        Else
            Kopf = {"Aircraft", "Erm.-Status (AC) [%]", "FB aus Traffic", "aequiv. FB", "AC Weight (ACR) [kg]", "ACR"}
        End If
        ' The grid is shared by both ACR views, so only the six header texts change between them.
        For k As Integer = 0 To 5
            F_AirField_Main.DataGrid_ACR_PCR.Columns(k).HeaderText = Kopf(k)
        Next
    End Sub

#End Region

End Module
