' Builds the point arrays for four diagrams of one material: stiffness over log strain rate,
' stiffness over temperature, fatigue, and cold-side behaviour. It also builds measured points for
' the stiffness and fatigue master curves, read from .AZF files. Every method reads the model
' selector from MDB_Daten_Steif(0, 1) and takes that model's parameters from row mat_aktuell of
' the shared tables MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte and MDB_Daten_prob, so
' those tables must be filled before any call. Computed curves come back as (2, n) arrays with the
' count in (0, 0), x in row 1 and y in row 2 at columns 1 to n. Measured data comes back as (n, 2)
' arrays with the count in (1, 0), and a count of zero when no data applies.
Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_1.Func_1
Imports AD_DatVerw.SELMEVO_DatV

Partial Module DALRODOR_Bearbeiten


#Region "GMW Arbeitvariablen erzeugen"


    ''' <summary>
    ''' erzeugt die Daten, um die Steifigkeitskurve (Dia 1) in den Sapce Navigator (DA_AWT_NRFT) zu schreiben.
    ''' </summary>
    Public Sub MDB_datapoints_dia1(mat_aktuell As Integer, ByRef temp_data_dia As Double(,))

        ' Any runtime error jumps to L0 and leaves the sub silently, so the caller may get a
        ' partly filled array or the one it passed in.
        On Error GoTo L0

        Dim tz As Integer

        Dim steif_nr As Integer


        Dim steif_E_c As Double
        Dim steif_n_c As Double
        Dim steif_E_c1 As Double
        Dim steif_dotN_c As Double

        Dim steif_E_H As Double
        Dim steif_n_H As Double
        Dim steif_E_H_unendl As Double
        Dim steif_dotN_H As Double
        Dim steif_Delta_E_H As Double

        Dim temp_da As Double


        ' This selector picks the model in every method here: 1, 2, 3 and 4 each have a branch,
        ' and any other value leaves temp_data_dia untouched.
        steif_nr = MDB_Daten_Steif(0, 1)

        If steif_nr = 1 Then  'GMW

            steif_E_c = MDB_Daten_Steif(mat_aktuell, 3)
            steif_n_c = MDB_Daten_Steif(mat_aktuell, 4)
            steif_E_c1 = MDB_Daten_Steif(mat_aktuell, 5)
            steif_dotN_c = MDB_Daten_Steif(mat_aktuell, 6)

            ' The increment is added before each store, so the 50 x values run from -4.0 to 7.76
            ' in steps of 0.24 (-4.24 + 50 × 0.24 = 7.76).
            temp_da = -4.24


            ReDim temp_data_dia(2, 50)
            ' Column 0 of row 0 carries the point count; the curve itself starts at column 1.
            temp_data_dia(0, 0) = 50

            For tz = 1 To 50

                temp_da = 0.24 + temp_da

                temp_data_dia(1, tz) = temp_da
                ' E_Modul_Typ1_fkorr gets the x value in the argument position where
                ' MDB_datapoints_dia2 passes its shifted lg_eps_O.
                temp_data_dia(2, tz) = E_Modul_Typ1_fkorr(steif_E_c, steif_n_c, temp_da, steif_E_c1, steif_dotN_c)

            Next tz


        End If

        If steif_nr = 2 Then  'Polynom

            temp_da = -4.24


            ReDim temp_data_dia(2, 50)
            temp_data_dia(0, 0) = 50

            For tz = 1 To 50

                temp_da = 0.24 + temp_da

                temp_data_dia(1, tz) = temp_da
                ' The polynomial model gets only x values here; every y value is zero.
                temp_data_dia(2, tz) = 0

            Next tz


        End If

        ' Models 3 and 4 read a fifth parameter from column 7 and evaluate the same 50 x values
        ' with E_Modul_lin_Typ3_fkorr.
        If steif_nr = 4 OrElse steif_nr = 3 Then  ' GMW Temp und linpolygemw

            steif_E_H = MDB_Daten_Steif(mat_aktuell, 3)
            steif_n_H = MDB_Daten_Steif(mat_aktuell, 4)
            steif_E_H_unendl = MDB_Daten_Steif(mat_aktuell, 5)
            steif_dotN_H = MDB_Daten_Steif(mat_aktuell, 6)
            steif_Delta_E_H = MDB_Daten_Steif(mat_aktuell, 7)

            temp_da = -4.24

            ReDim temp_data_dia(2, 50)
            temp_data_dia(0, 0) = 50

            For tz = 1 To 50

                temp_da = 0.24 + temp_da

                temp_data_dia(1, tz) = temp_da
                temp_data_dia(2, tz) = E_Modul_lin_Typ3_fkorr(steif_E_H, steif_n_H, steif_E_H_unendl, steif_dotN_H, steif_Delta_E_H, temp_da)

            Next tz

        End If

        Exit Sub

' Error exit; nothing is reset, so earlier writes to temp_data_dia remain.
L0:

        Exit Sub

    End Sub


    ''' <summary>
    ''' hier Dia 1 für die Mastercurve einschreiben
    ''' </summary>
    Public Sub MDB_datapoints_VD_Mastercurve(mat_aktuell As Integer, ByRef data_dia_VD As Double(,))


        Dim AWF_dateiname As String
        Dim AWF_file_pfad As String
        Dim AWT_data As Object(,)
        Dim MDB_temp_zahl As Integer

        ReDim AWT_data(1, 1)

        ' Polynomial model: no master curve points, signalled by a zero count in (1, 0).
        If MDB_Daten_Steif(0, 1) = 2 Then
            ReDim data_dia_VD(1, 2)
            data_dia_VD(1, 0) = 0
            Exit Sub
        End If

        If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then

            ' Column 3 of MDB_Daten_prob names the measurement file, looked up in the Material
            ' folder of the project path, subfolder MDB_Name, with the extension .AZF.
            AWF_dateiname = MDB_Daten_prob(mat_aktuell, 3)
            AWF_file_pfad = Prog_Projekt_Pfad & "Material\" & MDB_Name & "\" & AWF_dateiname & ".AZF"

            ' A missing file is not an error: the result is an array with count zero. This method
            ' has no error handler, so a failure while reading reaches the caller.
            If IO.File.Exists(AWF_file_pfad) Then
                VA_AWT_ZF_oeffnen(AWF_file_pfad, AWT_data, MDB_temp_zahl)
            Else
                ReDim data_dia_VD(1, 1)
                data_dia_VD(1, 0) = 0
                Exit Sub
            End If


            Dim Temp_Spalte As Integer
            Dim f_Spalte As Integer
            Dim E_Spalte As Integer

            ' Row 0 of the loaded table holds the row count in column 1 and the column count in
            ' column 2, and row 1 holds the headings. A heading that is not found leaves its index
            ' at 0, so column 0 is then read for that value.
            For k As Integer = 1 To AWT_data(0, 2)
                If AWT_data(1, k) = "T" Then Temp_Spalte = k
                If AWT_data(1, k) = "f" Then f_Spalte = k
                If AWT_data(1, k) = "E-Modul" Then E_Spalte = k
            Next

            ' Data rows start at row 3 of the loaded table, so result row k comes from table row k
            ' + 2.
            ReDim data_dia_VD(AWT_data(0, 1), 2)
            data_dia_VD(1, 0) = AWT_data(0, 1)


            Dim Temp_wert As Double
            Dim f_wert As Double
            Dim E_wert As Double

            Dim lg_eps_O As Double

            If MDB_Daten_Steif(0, 1) = 1 Then ' GMW
                Dim E_T_O_c As Double
                Dim n_T_O_c As Double
                Dim E_c_unendl_c As Double
                Dim dot_N_c As Double
                Dim Delta_E_c As Double
                Dim T_ref As Double

                E_T_O_c = MDB_Daten_Steif(mat_aktuell, 3)
                n_T_O_c = MDB_Daten_Steif(mat_aktuell, 4)
                E_c_unendl_c = MDB_Daten_Steif(mat_aktuell, 5)
                dot_N_c = MDB_Daten_Steif(mat_aktuell, 6)
                Delta_E_c = MDB_Daten_Steif(mat_aktuell, 8)
                T_ref = MDB_Daten_Steif(mat_aktuell, 7)

                For k As Integer = 1 To AWT_data(0, 1)
                    Temp_wert = AWT_data(k + 2, Temp_Spalte)
                    f_wert = AWT_data(k + 2, f_Spalte)
                    E_wert = AWT_data(k + 2, E_Spalte)

                    ' x is log10(f × a_T) with a_T = 1 / exp(-Delta_E_c × (1/(T + 273.15) -
                    ' 1/(T_ref + 273.15))). A point measured at T = T_ref gives a_T = 1, so f = 10
                    ' yields x = 1. Model 1 takes T_ref from column 7 and Delta_E_c from column 8.
                    lg_eps_O = Log10(1 / Exp(-Delta_E_c * ((1 / (Temp_wert + 273.15)) - (1 / (T_ref + 273.15)))) * f_wert)
                    data_dia_VD(k, 1) = lg_eps_O
                    data_dia_VD(k, 2) = E_wert

                Next

            End If

            If MDB_Daten_Steif(0, 1) = 4 Then ' GMW Temp

                Dim E_T_O_c As Double
                Dim n_T_O_c As Double
                Dim E_c_unendl_c As Double
                Dim dot_N_c As Double
                Dim Delta_E_c As Double
                Dim T_ref As Double

                ' Model 4 stores Delta_E_c in column 7 and T_ref in column 8, the reverse of model
                ' 1.
                E_T_O_c = MDB_Daten_Steif(mat_aktuell, 3)
                n_T_O_c = MDB_Daten_Steif(mat_aktuell, 4)
                E_c_unendl_c = MDB_Daten_Steif(mat_aktuell, 5)
                dot_N_c = MDB_Daten_Steif(mat_aktuell, 6)
                Delta_E_c = MDB_Daten_Steif(mat_aktuell, 7)
                T_ref = MDB_Daten_Steif(mat_aktuell, 8)

                Delta_E_c = E_c_unendl_c / dot_N_c

                For k As Integer = 1 To AWT_data(0, 1)
                    Temp_wert = AWT_data(k + 2, Temp_Spalte)
                    f_wert = AWT_data(k + 2, f_Spalte)
                    E_wert = AWT_data(k + 2, E_Spalte)

                    lg_eps_O = Log10(1 / Exp(-Delta_E_c * ((1 / (Temp_wert + 273.15)) - (1 / (T_ref + 273.15)))) * f_wert)
                    data_dia_VD(k, 1) = lg_eps_O
                    data_dia_VD(k, 2) = E_wert

                Next

                ' Model 1 reaches the end of its If block instead, with the same kind of result.
                Exit Sub
            End If

        Else

            ' Model 3 and unknown selectors get an empty array.
            ReDim data_dia_VD(1, 1)
            data_dia_VD(1, 0) = 0

        End If

    End Sub


    ''' <summary>
    ''' erzeugt die Daten, um die Verfestigungskurve über Eps_O bei konz Dehngeschw (Dia 2) in den Sapce Navigator (DA_AWT_NRFT) zu schreiben.
    ''' </summary>
    Public Sub MDB_datapoints_dia2(mat_aktuell As Integer, f As Double, ByRef temp_data_dia As Double(,))

        ' Errors jump to L0, which simply ends the sub.
        On Error GoTo L0

        Dim tz As Integer
        Dim steif_nr As Integer

        Dim steif_E_T_O_c As Double
        Dim steif_n_T_O_c As Double
        Dim steif_E_c_unendl_c As Double
        Dim steif_dotN_c As Double
        Dim Steif_Delta_E_c As Double

        Dim Steif_E_H_Typ_2_a0_c As Double
        Dim Steif_E_H_Typ_2_a1_c As Double
        Dim Steif_E_H_Typ_2_a2_c As Double
        Dim Steif_E_H_Typ_2_a3_c As Double
        Dim Steif_E_H_Typ_2_a4_c As Double
        Dim Steif_E_H_Typ_2_T_ref_c As Double

        Dim steif_E_T_O_H As Double
        Dim steif_n_T_O_H As Double
        Dim steif_E_c_unendl_H As Double
        Dim steif_dotN_H As Double
        Dim steif_Delta_E_H As Double
        Dim T_ref_H As Double

        Dim Steif_E_k_O_lin_c As Double
        Dim Steif_E_k_pot_c As Double

        Dim E_unendl As Double

        Dim temp_da As Double

        Dim E_H As Double
        Dim E_lin As Double
        Dim E_M As Double

        Dim a_T As Double
        Dim lg_eps_O As Double

        steif_nr = MDB_Daten_Steif(0, 1)

        If steif_nr = 1 Then  'GMW


            steif_E_T_O_c = MDB_Daten_Steif(mat_aktuell, 3)
            steif_n_T_O_c = MDB_Daten_Steif(mat_aktuell, 4)
            steif_E_c_unendl_c = MDB_Daten_Steif(mat_aktuell, 5)
            steif_dotN_c = MDB_Daten_Steif(mat_aktuell, 6)
            T_ref_H = MDB_Daten_Steif(mat_aktuell, 7)

            Steif_Delta_E_c = MDB_Daten_Steif(mat_aktuell, 8)


            ' Temperature axis in °C: the increment comes before each store, giving 46 points from
            ' -30 to 60 in steps of 2.
            temp_da = -32

            ReDim temp_data_dia(2, 46)
            temp_data_dia(0, 0) = 46

            For tz = 1 To 46

                temp_da = temp_da + 2

                ' Shift factor for this temperature; at T = T_ref it is 1, so lg_eps_O is just
                ' log10(f). The shifted log strain rate then feeds the same stiffness function as
                ' diagram 1.
                a_T = 1 / (Exp(-Steif_Delta_E_c * ((1 / (temp_da + 273.15)) - (1 / (T_ref_H + 273.15)))))

                lg_eps_O = Log10(f * a_T)

                temp_data_dia(1, tz) = temp_da  'Temperatur
                temp_data_dia(2, tz) = E_Modul_Typ1_fkorr(steif_E_T_O_c, steif_n_T_O_c, lg_eps_O, steif_E_c_unendl_c, steif_dotN_c)

            Next tz


        End If

        If steif_nr = 2 Then  'polynom

            ' Columns 3 to 8 hold the six values passed to E_Modul_polynom; f is not used for this
            ' model.
            Steif_E_H_Typ_2_a0_c = MDB_Daten_Steif(mat_aktuell, 3)
            Steif_E_H_Typ_2_a1_c = MDB_Daten_Steif(mat_aktuell, 4)
            Steif_E_H_Typ_2_a2_c = MDB_Daten_Steif(mat_aktuell, 5)
            Steif_E_H_Typ_2_a3_c = MDB_Daten_Steif(mat_aktuell, 6)
            Steif_E_k_O_lin_c = MDB_Daten_Steif(mat_aktuell, 7)
            Steif_E_k_pot_c = MDB_Daten_Steif(mat_aktuell, 8)

            ' The polynomial curve covers 46 points from -20 to 70 °C, ten degrees higher than the
            ' other models.
            temp_da = -22

            ReDim temp_data_dia(2, 46)
            temp_data_dia(0, 0) = 46

            For tz = 1 To 46

                temp_da = temp_da + 2

                temp_data_dia(1, tz) = temp_da
                temp_data_dia(2, tz) = E_Modul_polynom(Steif_E_H_Typ_2_a0_c, Steif_E_H_Typ_2_a1_c, Steif_E_H_Typ_2_a2_c, Steif_E_H_Typ_2_a3_c, Steif_E_k_O_lin_c, Steif_E_k_pot_c, temp_da)

            Next tz

        End If

        If MDB_Daten_Steif(0, 1) = 4 OrElse MDB_Daten_Steif(0, 1) = 3 Then  ' GMW Temp und linpolygmw

            ' Same column layout as model 4 in MDB_datapoints_VD_Mastercurve: Delta_E in column 7,
            ' T_ref in column 8.
            steif_E_T_O_H = MDB_Daten_Steif(mat_aktuell, 3)
            steif_n_T_O_H = MDB_Daten_Steif(mat_aktuell, 4)
            steif_E_c_unendl_H = MDB_Daten_Steif(mat_aktuell, 5)
            steif_dotN_H = MDB_Daten_Steif(mat_aktuell, 6)
            steif_Delta_E_H = MDB_Daten_Steif(mat_aktuell, 7)
            T_ref_H = MDB_Daten_Steif(mat_aktuell, 8)

            temp_da = -32

            ReDim temp_data_dia(2, 46)
            temp_data_dia(0, 0) = 46

            For tz = 1 To 46

                temp_da = temp_da + 2

                temp_data_dia(1, tz) = temp_da
                ' E_Modul_Typ3 gets T_ref, Delta_E, f and the temperature directly, instead of a
                ' precomputed log strain rate.
                temp_data_dia(2, tz) = E_Modul_Typ3(T_ref_H, steif_E_T_O_H, steif_n_T_O_H, steif_E_c_unendl_H, steif_dotN_H, steif_Delta_E_H, f, temp_da)

            Next tz

        End If

' Reached both on error and after normal completion.
L0:


    End Sub


    ''' <summary>
    ''' erzeugt die Daten, um die Ermüdungsseite (Dia 3) in den Sapce Manager (DA_AWT_NRFT) zu schreiben.
    ''' </summary>
    Public Sub MDB_datapoints_dia3(mat_aktuell As Integer, ByRef temp_data_dia As Double(,))


        On Error GoTo L0

        Dim Durch As Double
        Dim Expo As Double


        If MDB_Daten_Steif(0, 1) = 1 OrElse MDB_Daten_Steif(0, 1) = 2 Then

            ' A negative value in column 3 is taken as the exponent, and column 4 then holds the
            ' natural log of the factor. Otherwise column 3 is the factor and column 4 the
            ' exponent. Both are used in y = Durch × x^Expo.
            If MDB_Daten_Ermued(mat_aktuell, 3) < 0 Then
                Durch = Exp(MDB_Daten_Ermued(mat_aktuell, 4))
                Expo = MDB_Daten_Ermued(mat_aktuell, 3)
            Else
                Durch = MDB_Daten_Ermued(mat_aktuell, 3)
                Expo = MDB_Daten_Ermued(mat_aktuell, 4)
            End If

            ' A zero exponent becomes 1, making y = Durch × x.
            If Expo = 0 Then Expo = 1

            ReDim temp_data_dia(2, 3)
            temp_data_dia(0, 0) = 3

            ' Three fixed x values; for example Durch = 1000 and Expo = -2 give 1000 × 0.1^-2 =
            ' 100000 at x = 0.1.
            temp_data_dia(1, 1) = 0.015
            temp_data_dia(1, 2) = 0.1
            temp_data_dia(1, 3) = 0.3

            temp_data_dia(2, 1) = Durch * (temp_data_dia(1, 1) ^ Expo)
            temp_data_dia(2, 2) = Durch * (temp_data_dia(1, 2) ^ Expo)
            temp_data_dia(2, 3) = Durch * (temp_data_dia(1, 3) ^ Expo)

        End If


        If MDB_Daten_Steif(0, 1) = 3 OrElse MDB_Daten_Steif(0, 1) = 4 Then

            If MDB_Daten_Ermued(mat_aktuell, 3) < 0 Then
                ' For models 3 and 4 the stored factor is a base-10 log: column 4 = 2 gives Durch
                ' = 100, where models 1 and 2 would give e^2 ≈ 7.39.
                Durch = 10 ^ MDB_Daten_Ermued(mat_aktuell, 4)
                Expo = MDB_Daten_Ermued(mat_aktuell, 3)
            Else
                Durch = MDB_Daten_Ermued(mat_aktuell, 3)
                Expo = MDB_Daten_Ermued(mat_aktuell, 4)
            End If

            If Expo = 0 Then Expo = 1

            ReDim temp_data_dia(2, 3)
            temp_data_dia(0, 0) = 3

            temp_data_dia(1, 1) = 0.015
            temp_data_dia(1, 2) = 0.1
            temp_data_dia(1, 3) = 0.3

            temp_data_dia(2, 1) = Durch * (temp_data_dia(1, 1) ^ Expo)
            temp_data_dia(2, 2) = Durch * (temp_data_dia(1, 2) ^ Expo)
            temp_data_dia(2, 3) = Durch * (temp_data_dia(1, 3) ^ Expo)

        End If

' Errors and unknown selectors both end here; for an unknown selector temp_data_dia keeps what the
' caller passed.
L0:

    End Sub


    ''' <summary>
    ''' hier Dia 3 für die Mastercurve einschreiben
    ''' </summary>
    Public Sub MDB_datapoints_VD_Ermued(mat_aktuell As Integer, ByRef data_dia_VD As Double(,))


        Dim AWF_dateiname As String
        Dim AWF_file_pfad As String
        Dim AWT_data As Object(,)
        Dim MDB_temp_zahl As Integer

        ReDim AWT_data(1, 1)


        ' Polynomial model: empty result with count zero.
        If MDB_Daten_Steif(0, 1) = 2 Then
            ReDim data_dia_VD(1, 2)
            data_dia_VD(1, 0) = 0
            Exit Sub
        End If

        ' Column 5 of MDB_Daten_prob names the fatigue file. Every selector other than 2 reads it,
        ' including model 3, and any read failure reaches the caller.
        AWF_dateiname = MDB_Daten_prob(mat_aktuell, 5)
        AWF_file_pfad = Prog_Projekt_Pfad & "Material\" & MDB_Name & "\" & AWF_dateiname & ".AZF"


        If IO.File.Exists(AWF_file_pfad) Then
            VA_AWT_ZF_oeffnen(AWF_file_pfad, AWT_data, MDB_temp_zahl)
        Else
            ReDim data_dia_VD(1, 1)
            data_dia_VD(1, 0) = 0
            Exit Sub
        End If


        Dim eps_horiz_Spalte As Integer
        Dim N_makro_Spalte As Integer

        ' Finds the columns headed eps_horiz and N_makro in heading row 1; an absent heading
        ' leaves index 0.
        For k As Integer = 1 To AWT_data(0, 2)
            If AWT_data(1, k) = "eps_horiz" Then eps_horiz_Spalte = k
            If AWT_data(1, k) = "N_makro" Then N_makro_Spalte = k
        Next

        ReDim data_dia_VD(AWT_data(0, 1), 2)
        data_dia_VD(1, 0) = AWT_data(0, 1)


        Dim eps_horiz_wert As Double
        Dim N_makro_wert As Double

        ' Copies each data row (table row k + 2) as is: eps_horiz becomes x and N_makro becomes y.
        For k As Integer = 1 To AWT_data(0, 1)
            eps_horiz_wert = AWT_data(k + 2, eps_horiz_Spalte)
            N_makro_wert = AWT_data(k + 2, N_makro_Spalte)

            data_dia_VD(k, 1) = eps_horiz_wert
            data_dia_VD(k, 2) = N_makro_wert
        Next


    End Sub


    ''' <summary>
    ''' erzeugt die Daten, um die Steifigkeitskurve Kaltseite  (Dia 4) in den Sapce Navigator (DA_AWT_NRFT) zu schreiben.
    ''' </summary>
    Public Sub MDB_datapoints_dia4(Mat_aktuell As Integer, ByRef temp_data_dia As Double(,))


        Dim kaelte_data(5) As Double
        Dim temp_k_summe As Integer


        ' Reads five coefficients from columns 3 to 7 of MDB_Daten_Kaelte into positions 1 to 5;
        ' position 0 stays unused. The running total is an Integer, so each partial sum is rounded
        ' when assigned.
        For tz = 1 To 5
            kaelte_data(tz) = MDB_Daten_Kaelte(Mat_aktuell, tz + 2)
            temp_k_summe = temp_k_summe + kaelte_data(tz)
        Next tz

        'Check Summe 5 
        If temp_k_summe <> 5 Then

            ' Any total other than 5 uses the stored coefficients as a fourth-degree polynomial in
            ' T. The decrement comes after each store, so the 50 points run from 5 down to -19.5
            ' °C in steps of 0.5.
            Dim kaelte_T As Double
            kaelte_T = 5.0

            ReDim temp_data_dia(2, 50)
            temp_data_dia(0, 0) = 50

            For tz = 1 To 50

                temp_data_dia(1, tz) = kaelte_T
                ' Example: coefficients 0, 0, 0, 2, 1 (total 3) give 2 × 5 + 1 = 11 at T = 5.
                temp_data_dia(2, tz) = kaelte_data(1) * (kaelte_T ^ 4) + kaelte_data(2) * (kaelte_T ^ 3) + kaelte_data(3) * (kaelte_T ^ 2) + kaelte_data(4) * kaelte_T + kaelte_data(5)

                kaelte_T = kaelte_T - 0.5

            Next
            ' Leaving here keeps the model path below from overwriting the polynomial curve.
            Exit Sub
        End If


        Dim steif_E_c As Double
        Dim steif_n_c As Double
        Dim steif_E_c1 As Double
        Dim steif_dotN_c As Double
        Dim steif_Delta_E_c As Double

        Dim steif_E_H As Double
        Dim steif_n_H As Double
        Dim steif_E_H_unendl As Double
        Dim steif_dotN_H As Double
        Dim steif_Delta_E_H As Double
        Dim steif_T_ref As Double

        Dim steif_E_H_Typ_2_a0_c As Double
        Dim steif_E_H_Typ_2_a1_c As Double
        Dim steif_E_H_Typ_2_a2_c As Double
        Dim steif_E_H_Typ_2_a3_c As Double
        Dim steif_E_k_O_lin_c As Double
        Dim steif_E_k_pot_c As Double

        Dim steif_E_T_O_H As Double
        Dim steif_n_T_O_H As Double
        Dim steif_E_c_unendl_H As Double

        Dim temp_T As Double
        Dim temp_f As Double
        Dim temp_E_H As Double

        Dim temp_lg_eps_O As Double
        Dim temp_E_c As Double
        Dim temp_E_kryo As Double


        ' A total of exactly 5, such as all five coefficients equal to 1, selects the model path.
        ' A reference stiffness temp_E_c is first computed with the model chosen by the selector.
        If MDB_Daten_Steif(0, 1) = 1 Then

            steif_E_c = MDB_Daten_Steif(Mat_aktuell, 3)
            steif_n_c = MDB_Daten_Steif(Mat_aktuell, 4)
            steif_E_c1 = MDB_Daten_Steif(Mat_aktuell, 5)
            steif_dotN_c = MDB_Daten_Steif(Mat_aktuell, 6)
            steif_T_ref = MDB_Daten_Steif(Mat_aktuell, 7)
            steif_Delta_E_c = MDB_Daten_Steif(Mat_aktuell, 8)

            ' Reference conditions of -20 °C and f = 10, shifted exactly as in
            ' MDB_datapoints_dia2.
            temp_T = -20
            temp_f = 10

            Dim temp_a_T As Double
            temp_a_T = 1 / (Exp(-steif_Delta_E_c * ((1 / (temp_T + 273.15)) - (1 / (steif_T_ref + 273.15)))))
            temp_lg_eps_O = Log10(temp_f * temp_a_T)

            temp_E_c = E_Modul_Typ1_fkorr(steif_E_c, steif_n_c, temp_lg_eps_O, steif_E_c1, steif_dotN_c)


        End If

        If MDB_Daten_Steif(0, 1) = 2 Then

            steif_E_H_Typ_2_a0_c = MDB_Daten_Steif(Mat_aktuell, 3)
            steif_E_H_Typ_2_a1_c = MDB_Daten_Steif(Mat_aktuell, 4)
            steif_E_H_Typ_2_a2_c = MDB_Daten_Steif(Mat_aktuell, 5)
            steif_E_H_Typ_2_a3_c = MDB_Daten_Steif(Mat_aktuell, 6)
            steif_E_k_O_lin_c = MDB_Daten_Steif(Mat_aktuell, 7)
            steif_E_k_pot_c = MDB_Daten_Steif(Mat_aktuell, 8)

            temp_T = -20

            ' The polynomial depends only on temperature, so no f is set.
            temp_E_c = E_Modul_polynom(steif_E_H_Typ_2_a0_c, steif_E_H_Typ_2_a1_c, steif_E_H_Typ_2_a2_c, steif_E_H_Typ_2_a3_c, steif_E_k_O_lin_c, steif_E_k_pot_c, temp_T)

        End If


        If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then

            steif_E_H = MDB_Daten_Steif(Mat_aktuell, 3)
            steif_n_H = MDB_Daten_Steif(Mat_aktuell, 4)
            steif_E_H_unendl = MDB_Daten_Steif(Mat_aktuell, 5)
            steif_dotN_H = MDB_Daten_Steif(Mat_aktuell, 6)
            steif_Delta_E_H = MDB_Daten_Steif(Mat_aktuell, 7)
            steif_T_ref = MDB_Daten_Steif(Mat_aktuell, 8)

            temp_T = -20
            temp_f = 10

            ' Models 3 and 4 pass T_ref, Delta_E and f = 10 to E_Modul_Typ3, as in
            ' MDB_datapoints_dia2.
            temp_E_c = E_Modul_Typ3(steif_T_ref, steif_E_H, steif_n_H, steif_E_H_unendl, steif_dotN_H, steif_Delta_E_H, temp_f, temp_T)

        End If

        ' With any other selector temp_E_c stays 0 and is still passed on. The curve uses the same
        ' 50 temperatures as the polynomial branch, 5 down to -19.5 °C.
        temp_T = 5

        ReDim temp_data_dia(2, 50)
        temp_data_dia(0, 0) = 50

        For tz = 1 To 50

            temp_data_dia(1, tz) = temp_T
            ' Each y value comes from Sigma_kryo with the fixed reference stiffness and the
            ' current temperature.
            temp_data_dia(2, tz) = Sigma_kryo(temp_E_c, temp_T)
            temp_T = temp_T - 0.5

        Next

    End Sub

#End Region

End Module
