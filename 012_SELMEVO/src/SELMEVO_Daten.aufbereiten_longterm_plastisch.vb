' Condenses raw measurement rows, grouped into steps by the value in column 2 of VA_MWD_Rohdaten,
' into one summary row per step in VA_MWD_Daten_long, with reference values kept in row 0. The
' routine first takes the bore diameter and measuring area from VA_MWD_PKDat and sizes the output
' by counting runs of equal step numbers. It then finds the start row and stores a mean reference
' diameter and depth in row 0. Baseline readings are taken at the start row, and one pass follows
' that tracks per-step extremes and writes each step when the next one begins. VA_AWG_config and
' VA_PM_config select the formulas, and the row count in VA_MWD_Rohdaten(0, 0) must be set before
' the call.
Imports System.Math
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports AD_0.Mod_5

Partial Module SELMEVO_Daten
#Region "Ab hier Daten auswerten without liner --------------------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Reads the module-level arrays and overwrites VA_MWD_Daten_long; F_VA_main is used only to
    ''' drive its ProgressBar1 while rows are processed.
    ''' </summary>
    Public Sub VA_MWD_Daten_aufbereiten_longterm_plastisch(ByRef temp_Error As Integer, ByRef F_VA_main As F_VA_main_)
#Region "Variablendefinitionen"
        Dim ub_i As Long, i_st As Long, i_tempw As Integer, i_tempb(3) As Integer, temp2 As Double, temp3 As Double
        ' Per step, Dstart holds the running maximum and Dstop the running minimum of column 4;
        ' Dmstart and Dmstop do the same for column 5.
        Dim Dstop As Double, Dstart As Double, Dmstop As Double, Dmstart As Double
        Dim temp1(3) As Double
        ' Names ending in "o" are baselines fixed at the start row. The running depth values and
        ' their extremes are stored relative to these baselines, so each begins at 0.
        Dim TiefeW_max_abs As Double, maxTiefe As Double, TiefeW_min_abs As Double, maxTiefe3 As Double, maxTiefeo As Double, maxTiefe3o As Double
        Dim Tiefe_stopt As Double, Tiefe_startt As Double
        Dim Ksdyn As Double, qdyn As Double
        Dim temp4 As Long
        Dim i As Object
        Dim j As Object
        Dim ii As Integer

        Dim rMan_neg As Double 'Radius Messwerk
        Dim DBohr As Double
        Dim AreaM As Double 'Messwerkfläche in m^2

        Dim DMan(3) As Double
        Dim TiefeLage(3) As Double

#End Region

        ' VA_AWG_config(3, 2) selects the area formula: 1 gives PI / 4 times the square of
        ' PKDat(4), e.g. 0.1 gives about 0.007854; 2 gives PKDat(4) times PKDat(5). Any other
        ' value leaves DBohr and AreaM at 0, so later divisions by AreaM give Double infinity or
        ' NaN rather than an exception.
        If VA_AWG_config(3, 2) = 1 Then
            DBohr = VA_MWD_PKDat(3)
            rMan_neg = VA_MWD_PKDat(4)
            AreaM = PI / 4 * (rMan_neg ^ 2)
        ElseIf VA_AWG_config(3, 2) = 2 Then
            Dim dHK As Double = VA_MWD_PKDat(4)
            Dim lHK As Double = VA_MWD_PKDat(5)
            DBohr = VA_MWD_PKDat(3)
            AreaM = dHK * lHK
        End If
        ' Counts runs of equal step numbers: steps 1,1,1,2,2,3 give ub_i = 3. Only a change of
        ' value starts a new run, so a step that reappears later counts again.
        ub_i = 1
        i_tempb(1) = 0
        i_tempb(2) = 0
        temp2 = VA_MWD_Rohdaten(1, 2)
        For j = 1 To VA_MWD_Rohdaten(0, 0)
            If temp2 = VA_MWD_Rohdaten(j, 2) Then
                i_tempb(1) = i_tempb(1) + 1
            Else
                temp2 = VA_MWD_Rohdaten(j, 2)
                ub_i = ub_i + 1
                If i_tempb(1) > i_tempb(2) Then i_tempb(2) = i_tempb(1)
                i_tempb(1) = 1
            End If
        Next

        i_tempb(1) = i_tempb(2) - 5

        ' Row 0 keeps the reference values and, at the end, the number of written steps; rows 1 to
        ' ub_i leave room for one row per run. Dropped steps leave trailing rows at zero.
        ReDim VA_MWD_Daten_long(ub_i, 14)

        ' ii selects the VA_PM_config row whose columns 5 to 8 choose the diameter and depth modes
        ' for the rest of the routine.
        ii = VA_PM_config(0, 3)
        ' Without a start step, or when VA_MWD_Para(6) is 0, evaluation starts at step 1. i_st is
        ' the first row of the start step; if no row carries that step, i_st stays at row 1.
        i_st = 1
        If VA_MWD_Para(5) = Nothing Or VA_MWD_Para(6) = 0 Then
            temp4 = 1
            For i = 1 To VA_MWD_Rohdaten(0, 0)
                If temp4 = VA_MWD_Rohdaten(i, 2) Then
                    i_st = i
                    Exit For
                End If
            Next
        Else
            ' With an explicit start step, i_st becomes the first row of that step.
            temp4 = VA_MWD_Para(5)
            For i = 1 To VA_MWD_Rohdaten(0, 0)
                If temp4 = VA_MWD_Rohdaten(i, 2) Then
                    i_st = i
                    Exit For
                End If
            Next
        End If

        ' Diameter modes 4 and 5 add the row-0 offsets in columns 15 to 17 to the configured base
        ' VA_PM_config(ii, 6) and store their mean. For example, base 100 with offsets 0.2 and 0.4
        ' stores 100.3 in (0, 3), which mode 2 of the evaluation later uses as a divisor.
        If VA_PM_config(ii, 5) = 4 Or VA_PM_config(ii, 5) = 5 Then
            If VA_PM_config(ii, 5) = 4 Then
                ReDim DMan(2)
                DMan(1) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 15)
                DMan(2) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 16)
                VA_MWD_Daten_long(0, 3) = (DMan(1) + DMan(2)) / 2
            End If
            If VA_PM_config(ii, 5) = 5 Then
                ReDim DMan(3)
                DMan(1) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 15)
                DMan(2) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 16)
                DMan(3) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 17)
                VA_MWD_Daten_long(0, 3) = (DMan(1) + DMan(2) + DMan(3)) / 3
            End If
        End If
        ' Modes 2 and 3 use the bore diameter DBohr as the base instead of the configured value.
        If VA_PM_config(ii, 5) = 2 Or VA_PM_config(ii, 5) = 3 Then
            If VA_PM_config(ii, 5) = 2 Then
                ReDim DMan(2)
                DMan(1) = DBohr + VA_MWD_Rohdaten(0, 15)
                DMan(2) = DBohr + VA_MWD_Rohdaten(0, 16)
                VA_MWD_Daten_long(0, 3) = (DMan(1) + DMan(2)) / 2
            End If
            If VA_PM_config(ii, 5) = 3 Then
                ReDim DMan(3)
                DMan(1) = DBohr + VA_MWD_Rohdaten(0, 15)
                DMan(2) = DBohr + VA_MWD_Rohdaten(0, 16)
                DMan(3) = DBohr + VA_MWD_Rohdaten(0, 17)
                VA_MWD_Daten_long(0, 3) = (DMan(1) + DMan(2) + DMan(3)) / 3
            End If
        End If
        ' Mode 1 subtracts the offsets in columns 18 to 20 from those in 15 to 17, once for each
        ' of three positions, then averages them.
        If VA_PM_config(ii, 5) = 1 Then
            ReDim DMan(3)
            DMan(1) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 15) - VA_MWD_Rohdaten(0, 18) ' oberer Drehtopp
            DMan(2) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 16) - VA_MWD_Rohdaten(0, 19) ' mitte Drehtopp
            DMan(3) = VA_PM_config(ii, 6) + VA_MWD_Rohdaten(0, 17) - VA_MWD_Rohdaten(0, 20) ' unterer Drehtopp
            VA_MWD_Daten_long(0, 3) = (DMan(1) + DMan(2) + DMan(3)) / 3
        End If
        ' Depth modes 4 and 5 add the row-0 values in columns 6 to 8 to VA_PM_config(ii, 8) and
        ' store the mean in (0, 4).
        If VA_PM_config(ii, 7) = 4 Or VA_PM_config(ii, 7) = 5 Then
            If VA_PM_config(ii, 7) = 4 Then
                ReDim TiefeLage(2)
                TiefeLage(1) = VA_PM_config(ii, 8) + VA_MWD_Rohdaten(0, 6)
                TiefeLage(2) = VA_PM_config(ii, 8) + VA_MWD_Rohdaten(0, 7)
                VA_MWD_Daten_long(0, 4) = (TiefeLage(1) + TiefeLage(2)) / 2
            End If
            If VA_PM_config(ii, 7) = 5 Then
                ReDim TiefeLage(3)
                TiefeLage(1) = VA_PM_config(ii, 8) + VA_MWD_Rohdaten(0, 6)
                TiefeLage(2) = VA_PM_config(ii, 8) + VA_MWD_Rohdaten(0, 7)
                TiefeLage(3) = VA_PM_config(ii, 8) + VA_MWD_Rohdaten(0, 8)
                VA_MWD_Daten_long(0, 4) = (TiefeLage(1) + TiefeLage(2) + TiefeLage(3)) / 3
            End If
        End If
        ' Modes 2 and 3 use half of rMan_neg as the base instead.
        If VA_PM_config(ii, 7) = 2 Or VA_PM_config(ii, 7) = 3 Then
            If VA_PM_config(ii, 7) = 2 Then
                ReDim TiefeLage(2)
                TiefeLage(1) = rMan_neg / 2 + VA_MWD_Rohdaten(0, 6)
                TiefeLage(2) = rMan_neg / 2 + VA_MWD_Rohdaten(0, 7)
                VA_MWD_Daten_long(0, 4) = (TiefeLage(1) + TiefeLage(2)) / 2
            End If
            If VA_PM_config(ii, 7) = 3 Then
                ReDim TiefeLage(3)
                TiefeLage(1) = rMan_neg / 2 + VA_MWD_Rohdaten(0, 6)
                TiefeLage(2) = rMan_neg / 2 + VA_MWD_Rohdaten(0, 7)
                TiefeLage(3) = rMan_neg / 2 + VA_MWD_Rohdaten(0, 8)
                VA_MWD_Daten_long(0, 4) = (TiefeLage(1) + TiefeLage(2) + TiefeLage(3)) / 3
            End If
        End If
        ' Mode 1 first averages each triplet of columns 6-8, 9-11 and 12-14, then averages the
        ' three results.
        If VA_PM_config(ii, 7) = 1 Then
            ReDim TiefeLage(3)
            TiefeLage(1) = rMan_neg / 2 + (VA_MWD_Rohdaten(0, 6) + VA_MWD_Rohdaten(0, 7) + VA_MWD_Rohdaten(0, 8)) / 3 ' oberer Drehtopp
            TiefeLage(2) = rMan_neg / 2 + (VA_MWD_Rohdaten(0, 9) + VA_MWD_Rohdaten(0, 10) + VA_MWD_Rohdaten(0, 11)) / 3 ' mitte Drehtopp
            TiefeLage(3) = rMan_neg / 2 + (VA_MWD_Rohdaten(0, 12) + VA_MWD_Rohdaten(0, 13) + VA_MWD_Rohdaten(0, 14)) / 3 ' unterer Drehtopp
            VA_MWD_Daten_long(0, 4) = (TiefeLage(1) + TiefeLage(2) + TiefeLage(3)) / 3
        End If

        ' Extremes start from start row i_st.
        Dstart = VA_MWD_Rohdaten(i_st, 4)
        Dstop = VA_MWD_Rohdaten(i_st, 4)
        Dmstart = VA_MWD_Rohdaten(i_st, 5)
        Dmstop = VA_MWD_Rohdaten(i_st, 5)

        ' Sets the depth baseline maxTiefeo from the start row, so the extremes below start at 0.
        ' Mode 2 does this only when VA_AWG_config(1, 2) is 1, and mode 1 has no case, so in those
        ' cases the baseline stays 0.
        Select Case VA_PM_config(ii, 7)
            Case 2
                If VA_AWG_config(1, 2) = 1 Then
                    maxTiefe = VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7)
                    maxTiefeo = maxTiefe
                    Tiefe_startt = VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) - maxTiefeo
                    Tiefe_stopt = VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) - maxTiefeo
                End If
            Case 3
                maxTiefe = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) + VA_MWD_Rohdaten(i_st, 8)) / 3
                maxTiefeo = maxTiefe
                Tiefe_startt = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) + VA_MWD_Rohdaten(i_st, 8)) / 3 - maxTiefeo
                Tiefe_stopt = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) + VA_MWD_Rohdaten(i_st, 8)) / 3 - maxTiefeo
            Case 4
                maxTiefe = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7)) / 2
                maxTiefeo = maxTiefe
                Tiefe_startt = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7)) / 2 - maxTiefeo
                Tiefe_stopt = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7)) / 2 - maxTiefeo
            Case 5
                maxTiefe = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) + VA_MWD_Rohdaten(i_st, 8)) / 3
                maxTiefeo = maxTiefe
                Tiefe_startt = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) + VA_MWD_Rohdaten(i_st, 8)) / 3 - maxTiefeo
                Tiefe_stopt = (VA_MWD_Rohdaten(i_st, 6) + VA_MWD_Rohdaten(i_st, 7) + VA_MWD_Rohdaten(i_st, 8)) / 3 - maxTiefeo
        End Select

        ' Same for the second reading group, columns 15 to 20: maxTiefe3o becomes the start-row
        ' value and both extremes start at 0.
        Select Case VA_PM_config(ii, 5)
            Case 1
                temp1(1) = VA_MWD_Rohdaten(i_st, 15) - VA_MWD_Rohdaten(i_st, 18)
                temp1(2) = VA_MWD_Rohdaten(i_st, 16) - VA_MWD_Rohdaten(i_st, 19)
                temp1(3) = VA_MWD_Rohdaten(i_st, 17) - VA_MWD_Rohdaten(i_st, 20)
                maxTiefe3 = (temp1(1) + temp1(2) + temp1(3)) / 3
                maxTiefe3o = maxTiefe3
                temp1(1) = VA_MWD_Rohdaten(i_st, 15) - VA_MWD_Rohdaten(i_st, 18)
                temp1(2) = VA_MWD_Rohdaten(i_st, 16) - VA_MWD_Rohdaten(i_st, 19)
                temp1(3) = VA_MWD_Rohdaten(i_st, 17) - VA_MWD_Rohdaten(i_st, 20)
                maxTiefe3 = (temp1(1) + temp1(2) + temp1(3)) / 3
                TiefeW_max_abs = maxTiefe3 - maxTiefe3o
                TiefeW_min_abs = maxTiefe3 - maxTiefe3o
            Case 2
                maxTiefe3 = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16)) / 2
                maxTiefe3o = maxTiefe3
                TiefeW_max_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16)) / 2 - maxTiefe3o
                TiefeW_min_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16)) / 2 - maxTiefe3o
            Case 3
                maxTiefe3 = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16) + VA_MWD_Rohdaten(i_st, 17)) / 3
                maxTiefe3o = maxTiefe3
                TiefeW_max_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16) + VA_MWD_Rohdaten(i_st, 17)) / 3 - maxTiefe3o
                TiefeW_min_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16) + VA_MWD_Rohdaten(i_st, 17)) / 3 - maxTiefe3o
            Case 4
                maxTiefe3 = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16)) / 2
                maxTiefe3o = maxTiefe3
                TiefeW_max_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16)) / 2 - maxTiefe3o
                TiefeW_min_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16)) / 2 - maxTiefe3o
            Case 5
                maxTiefe3 = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16) + VA_MWD_Rohdaten(i_st, 17)) / 3
                maxTiefe3o = maxTiefe3
                TiefeW_max_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16) + VA_MWD_Rohdaten(i_st, 17)) / 3 - maxTiefe3o
                TiefeW_min_abs = (VA_MWD_Rohdaten(i_st, 15) + VA_MWD_Rohdaten(i_st, 16) + VA_MWD_Rohdaten(i_st, 17)) / 3 - maxTiefe3o
        End Select

#Region "Erstellung der Long-Daten"
        ' ub_i is reset but not used further; i_tempw counts the rows actually written.
        ub_i = 1

        temp2 = VA_MWD_Rohdaten(i_st, 2)
        temp3 = 0
        temp4 = 0
        i_tempb(2) = 0
        i_tempw = 0
        qdyn = 0
        Ksdyn = 0
        ' Runs one index past the last row so the step still open at the end can be written.
        For i = i_st To VA_MWD_Rohdaten(0, 0) + 1
            ' With an end step set, the loop stops as soon as the current step number exceeds it.
            ' Steps up to the limit have already been written on their step change, and the step
            ' beyond the limit is never written.
            If VA_MWD_Para(6) > 0 Then
                If temp2 > VA_MWD_Para(6) Then
                    Exit For
                End If
            End If
            ' AndAlso keeps the extra pass from reading row count + 1; that pass goes to the Else
            ' branch and writes the open step.
            If i <= VA_MWD_Rohdaten(0, 0) AndAlso temp2 = VA_MWD_Rohdaten(i, 2) Then
                ' Dstart only grows and Dstop only shrinks, so after the step Dstart minus Dstop
                ' is the spread of column 4 and is never negative.
                If Dstart < VA_MWD_Rohdaten(i, 4) Then
                    Dstart = VA_MWD_Rohdaten(i, 4)

                End If
                If Dstop > VA_MWD_Rohdaten(i, 4) Then
                    Dstop = VA_MWD_Rohdaten(i, 4)
                End If
                ' Extremes of column 5 are needed only by evaluation mode 3.
                If VA_AWG_config(1, 2) = 3 Then
                    If Dmstart < VA_MWD_Rohdaten(i, 5) Then
                        Dmstart = VA_MWD_Rohdaten(i, 5)
                    End If
                    If Dmstop > VA_MWD_Rohdaten(i, 5) Then
                        Dmstop = VA_MWD_Rohdaten(i, 5)
                    End If
                End If


                ' Depth for this row is taken relative to the baseline. Tiefe_stopt keeps the step
                ' maximum and Tiefe_startt the step minimum.
                Select Case VA_PM_config(ii, 7)

                    Case 2
                        If VA_AWG_config(1, 2) = 1 Then ' L1 + L2
                            maxTiefe = VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7)
                            maxTiefe = maxTiefe - maxTiefeo  ' Ursprungsagwerte
                        End If
                    Case 3 'L1 + L2 + L3
                        maxTiefe = (VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7) + VA_MWD_Rohdaten(i, 8)) / 3
                        maxTiefe = maxTiefe - maxTiefeo ' Ursprungsagwerte
                    Case 4
                        maxTiefe = (VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7)) / 2
                        maxTiefe = maxTiefe - maxTiefeo ' Ursprungsagwerte
                    Case 5
                        maxTiefe = (VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7) + VA_MWD_Rohdaten(i, 8)) / 3
                        maxTiefe = maxTiefe - maxTiefeo ' Ursprungsagwerte
                End Select
                If Tiefe_stopt < maxTiefe Then Tiefe_stopt = maxTiefe


                If Tiefe_startt > maxTiefe Then Tiefe_startt = maxTiefe

                ' The second reading group is handled the same way: TiefeW_max_abs keeps the step
                ' maximum and TiefeW_min_abs the minimum of maxTiefe3.
                Select Case VA_PM_config(ii, 5)
                    Case 1
                        temp1(1) = VA_MWD_Rohdaten(i, 15) - VA_MWD_Rohdaten(i, 18)
                        temp1(2) = VA_MWD_Rohdaten(i, 16) - VA_MWD_Rohdaten(i, 19)
                        temp1(3) = VA_MWD_Rohdaten(i, 17) - VA_MWD_Rohdaten(i, 20)
                        maxTiefe3 = (temp1(1) + temp1(2) + temp1(3)) / 3
                        maxTiefe3 = maxTiefe3 - maxTiefe3o
                    Case 2
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16)) / 2
                        maxTiefe3 = maxTiefe3 - maxTiefe3o
                    Case 3
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16) + VA_MWD_Rohdaten(i, 17)) / 3
                        maxTiefe3 = maxTiefe3 - maxTiefe3o
                    Case 4
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16)) / 2
                        maxTiefe3 = maxTiefe3 - maxTiefe3o
                    Case 5
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16) + +VA_MWD_Rohdaten(i, 17)) / 3
                        maxTiefe3 = maxTiefe3 - maxTiefe3o
                End Select
                If TiefeW_max_abs < maxTiefe3 Then TiefeW_max_abs = maxTiefe3
                If TiefeW_min_abs > maxTiefe3 Then TiefeW_min_abs = maxTiefe3

                ' Records the step being collected, its row count and the sum of column 3, from
                ' which the mean is written later.
                temp4 = temp2
                i_tempb(2) = i_tempb(2) + 1
                temp3 = temp3 + VA_MWD_Rohdaten(i, 3)
            Else
                ' A step is written only when the next step begins. After the last data row, one
                ' extra pass writes the step still in progress. Steps with two rows
                ' or fewer are dropped.
                If i_tempb(2) > 2 Then
                    ' Writes the step number and the mean of column 3. For example, rows with 10,
                    ' 12, 14 and 16 give 52 / 4 = 13.
                    i_tempw = i_tempw + 1
                    VA_MWD_Daten_long(i_tempw, 1) = temp4
                    VA_MWD_Daten_long(i_tempw, 10) = temp3 / i_tempb(2)

                    Select Case VA_AWG_config(1, 2)
                        Case 1
                            ' Pauses execution only when a debugger is attached and has no effect
                            ' otherwise; the same holds in mode 3.
                            If System.Diagnostics.Debugger.IsAttached Then System.Diagnostics.Debugger.Break()
                            ' Stores the negated spread Dstop - Dstart, which is zero or negative.
                            VA_MWD_Daten_long(i_tempw, 2) = -(Dstart - Dstop)
                            ' The logistic term keeps mu between 0.15 and 0.50. If column 6 of
                            ' this row holds 0, the exponent is 3.1849 - 0.04233 * 32 = 1.830,
                            ' which gives mu of about 0.198.
                            Dim mu As Double = 0.15 + 0.35 / (1 + Math.Exp(3.1849 - 0.04233 * (1.8 * VA_MWD_Daten_long(i_tempw, 6) + 32)))
                            VA_MWD_Daten_long(i_tempw, 3) = 2 * VA_MWD_Daten_long(i_tempw, 2) / (PI * DBohr * rMan_neg)
                            ' Mode 3 takes half the range of each reading group and mode 4 takes a
                            ' single extreme. For other values, maxTiefe and maxTiefe3 keep
                            ' whatever the loop last assigned.
                            Select Case VA_AWG_config(2, 2)
                                Case 3
                                    maxTiefe3 = (TiefeW_min_abs - TiefeW_max_abs) / 2
                                    maxTiefe = (Tiefe_stopt - Tiefe_startt) / 2
                                Case 4
                                    maxTiefe3 = TiefeW_max_abs
                                    maxTiefe = Tiefe_startt
                            End Select

                            VA_MWD_Daten_long(i_tempw, 4) = maxTiefe
                            ' If the step's depth range is zero, maxTiefe is 0 and qstat becomes
                            ' Double infinity or NaN instead of raising an error; Ksstat then
                            ' follows from it.
                            Dim qstat As Double = VA_MWD_Daten_long(i_tempw, 2) * (0.274 + mu) / (DBohr * maxTiefe)
                            Dim Ksstat As Double = VA_MWD_Daten_long(i_tempw, 3) * (1 + 3 * mu) / qstat
                            VA_MWD_Daten_long(i_tempw, 5) = Ksstat * 1000
                        Case 2
                            ' Stores the minimum and maximum of column 4, then both divided by the
                            ' measuring area in columns 6 and 7; columns 4, 5, 8 and 9 are zeroed.
                            VA_MWD_Daten_long(i_tempw, 2) = Dstop
                            VA_MWD_Daten_long(i_tempw, 3) = Dstart
                            VA_MWD_Daten_long(i_tempw, 4) = 0
                            VA_MWD_Daten_long(i_tempw, 5) = 0
                            VA_MWD_Daten_long(i_tempw, 6) = Dstop / AreaM
                            VA_MWD_Daten_long(i_tempw, 7) = Dstart / AreaM
                            VA_MWD_Daten_long(i_tempw, 8) = 0
                            VA_MWD_Daten_long(i_tempw, 9) = 0
                            ' Because Dstart is never below Dstop, qstati is at least 0 unless
                            ' both extremes are negative. For example, Dstart = -2 and Dstop = -5
                            ' give 3 / AreaM, which is negated to -3 / AreaM.
                            Dim qstati As Double = (Dstart - Dstop) / AreaM
                            If Dstart < 0 And Dstop < 0 Then qstati = -qstati
                            Dim Ksstatb As Double = 0
                            Dim Ksstata As Double = qstati - Ksstatb
                            ' The sign of Ksstata picks the direction. When it is not negative,
                            ' mode 3 gives a positive half-range for the second group and a
                            ' negative one for depth; a negative Ksstata swaps both signs. Mode 4
                            ' picks the matching single extremes in the same way.
                            Select Case VA_AWG_config(2, 2)
                                Case 3
                                    If Ksstata >= 0 Then
                                        maxTiefe3 = (TiefeW_max_abs - TiefeW_min_abs) / 2
                                        maxTiefe = (Tiefe_startt - Tiefe_stopt) / 2
                                    Else
                                        maxTiefe3 = (TiefeW_min_abs - TiefeW_max_abs) / 2
                                        maxTiefe = (Tiefe_stopt - Tiefe_startt) / 2
                                    End If
                                Case 4
                                    If Ksstata >= 0 Then
                                        maxTiefe3 = TiefeW_min_abs
                                        maxTiefe = Tiefe_stopt
                                    Else
                                        maxTiefe3 = TiefeW_max_abs
                                        maxTiefe = Tiefe_startt
                                    End If

                            End Select
                            Ksdyn = maxTiefe3
                            qdyn = maxTiefe
                            ' Column 10 replaces the column-3 mean written above. Columns 11 and
                            ' 13 scale the results by the reference diameter in (0, 3): Ksdyn =
                            ' 0.05 with (0, 3) = 100 gives 0.5.
                            VA_MWD_Daten_long(i_tempw, 10) = Ksdyn
                            VA_MWD_Daten_long(i_tempw, 11) = Ksdyn / VA_MWD_Daten_long(0, 3) * 1000
                            VA_MWD_Daten_long(i_tempw, 12) = qdyn
                            VA_MWD_Daten_long(i_tempw, 13) = qdyn / VA_MWD_Daten_long(0, 3) * 1000
                        Case 3
                            If System.Diagnostics.Debugger.IsAttached Then System.Diagnostics.Debugger.Break()
                            ' Pressure spread of column 4 over the area, and spread of column 5
                            ' divided by 10. Each is negated when both of its extremes are
                            ' negative, as in mode 2.
                            VA_MWD_Daten_long(i_tempw, 2) = (Dstart - Dstop) / AreaM
                            If Dstart < 0 And Dstop < 0 Then VA_MWD_Daten_long(i_tempw, 2) = -(VA_MWD_Daten_long(i_tempw, 2))
                            VA_MWD_Daten_long(i_tempw, 3) = (Dmstart - Dmstop) / 10
                            If Dmstart < 0 And Dmstop < 0 Then VA_MWD_Daten_long(i_tempw, 3) = -(VA_MWD_Daten_long(i_tempw, 3))
                            Dim qstatII As Double = VA_MWD_Daten_long(i_tempw, 2)
                            Dim Ksstatd As Double = VA_MWD_Daten_long(i_tempw, 3)
                            ' The difference between the two spreads chooses the signs and
                            ' extremes in the same way as Ksstata does in mode 2.
                            Dim KS As Double = qstatII - Ksstatd
                            Select Case VA_AWG_config(2, 2)
                                Case 3
                                    If KS >= 0 Then
                                        maxTiefe3 = (TiefeW_max_abs - TiefeW_min_abs) / 2
                                        maxTiefe = (Tiefe_startt - Tiefe_stopt) / 2
                                    Else
                                        maxTiefe3 = (TiefeW_min_abs - TiefeW_max_abs) / 2
                                        maxTiefe = (Tiefe_stopt - Tiefe_startt) / 2
                                    End If
                                Case 4
                                    If KS >= 0 Then
                                        maxTiefe3 = TiefeW_min_abs
                                        maxTiefe = Tiefe_stopt
                                    Else
                                        maxTiefe3 = TiefeW_max_abs
                                        maxTiefe = Tiefe_startt
                                    End If

                            End Select

                            Ksdyn = maxTiefe3
                            qdyn = maxTiefe
                            VA_MWD_Daten_long(i_tempw, 4) = Ksdyn
                            VA_MWD_Daten_long(i_tempw, 5) = qdyn
                    End Select
                End If
                ' On the extra pass the open step has just been written, so the loop ends here
                ' before row count + 1 would be read.
                If i > VA_MWD_Rohdaten(0, 0) Then Exit For

                '################################      neuer Start  #######################
                temp2 = VA_MWD_Rohdaten(i, 2)
                Dstart = VA_MWD_Rohdaten(i, 4)
                Dstop = VA_MWD_Rohdaten(i, 4)
                Dmstart = VA_MWD_Rohdaten(i, 5)
                Dmstop = VA_MWD_Rohdaten(i, 5)

                Select Case VA_PM_config(ii, 7)
                    Case 2
                        If VA_AWG_config(1, 2) = 1 Then
                            maxTiefe = VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7)
                            maxTiefe = maxTiefe - maxTiefeo
                            Tiefe_startt = maxTiefe
                            Tiefe_stopt = maxTiefe
                        End If
                    Case 3
                        maxTiefe = (VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7) + VA_MWD_Rohdaten(i, 8)) / 3
                        Tiefe_startt = maxTiefe - maxTiefeo
                        Tiefe_stopt = maxTiefe - maxTiefeo
                    Case 4              '(L1 + L2) / 2
                        maxTiefe = (VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7)) / 2
                        Tiefe_startt = maxTiefe - maxTiefeo
                        Tiefe_stopt = maxTiefe - maxTiefeo
                    Case 5
                        maxTiefe = (VA_MWD_Rohdaten(i, 6) + VA_MWD_Rohdaten(i, 7) + VA_MWD_Rohdaten(i, 8)) / 3
                        Tiefe_startt = maxTiefe - maxTiefeo
                        Tiefe_stopt = maxTiefe - maxTiefeo
                End Select
                Select Case VA_PM_config(ii, 5)
                    Case 1
                        temp1(1) = VA_MWD_Rohdaten(i, 15) - VA_MWD_Rohdaten(i, 18)
                        temp1(2) = VA_MWD_Rohdaten(i, 16) - VA_MWD_Rohdaten(i, 19)
                        temp1(3) = VA_MWD_Rohdaten(i, 17) - VA_MWD_Rohdaten(i, 20)
                        maxTiefe3 = (temp1(1) + temp1(2) + temp1(3)) / 3
                        TiefeW_max_abs = maxTiefe3 - maxTiefe3o
                        TiefeW_min_abs = maxTiefe3 - maxTiefe3o
                    Case 2
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16)) / 2
                        TiefeW_max_abs = maxTiefe3 - maxTiefe3o
                        TiefeW_min_abs = maxTiefe3 - maxTiefe3o
                    Case 3
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16) + VA_MWD_Rohdaten(i, 17)) / 3
                        TiefeW_max_abs = maxTiefe3 - maxTiefe3o
                        TiefeW_min_abs = maxTiefe3 - maxTiefe3o
                    Case 4
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16)) / 2
                        TiefeW_max_abs = maxTiefe3 - maxTiefe3o
                        TiefeW_min_abs = maxTiefe3 - maxTiefe3o
                    Case 5
                        maxTiefe3 = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16) + VA_MWD_Rohdaten(i, 17)) / 3
                        TiefeW_max_abs = maxTiefe3 - maxTiefe3o
                        TiefeW_min_abs = maxTiefe3 - maxTiefe3o
                End Select


                ' This row already counts as the new step's first sample. temp4 stays 0 until the
                ' If branch sees a second row, and a step with only one row is dropped anyway.
                temp3 = VA_MWD_Rohdaten(i, 3)
                temp4 = 0
                i_tempb(2) = 1
            End If
            ' i never exceeds the row count here, because the extra pass leaves at the exit above;
            ' the value therefore stays within 0 to 100.
            F_VA_main.ProgressBar1.Value = i / VA_MWD_Rohdaten(0, 0) * 100
        Next
#End Region

        ' (0, 0) holds the number of steps written. This can be less than the number of runs
        ' because short steps are dropped and the end step can stop the loop.
        VA_MWD_Daten_long(0, 0) = i_tempw
        ' Resets the progress bar once processing is complete.
        F_VA_main.ProgressBar1.Value = 0
        Exit Sub
    End Sub
#End Region
End Module
