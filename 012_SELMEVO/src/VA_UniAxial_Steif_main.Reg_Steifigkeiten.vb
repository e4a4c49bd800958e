' Fits curves to measured data and presents the results on the main form.
' VA_UniAxial_Reg_Steifigkeiten opens a parameter dialog, then fits up to three data columns with
' SELMEVO_Reg_sin and stores the coefficients in the shared VA_Reg_Koeff.
' VA_UniAxial_Steifigkeiten_DIA_Erg reads rows 3 and 1 of VA_Reg_Koeff back through
' Func_3.func_cos to draw the result chart, so the regression must run first.
' VA_UniAxial_Steifigkeiten_GM_Daten separately fills the boundary grid from VA_AWG_ZF_Erg and
' marks which rows to include.
Imports AD_0
Imports AD_1

Partial Module VA_UniAxial_Steif_main


#Region "Regression"
    ''' <summary>
    ''' Row 0, column 0 of VA_MWD_Daten holds the number of data rows, and rows are read from index
    ''' 1. Each enabled row k of VA_Reg_Para gives a flag in column 1 and a start and end value in
    ''' columns 2 and 3. Each fit writes coefficients 1 to 7 into row k of VA_Reg_Koeff. Only rows
    ''' 1, 3 and 4 are handled here.
    ''' </summary>
    Public Sub VA_UniAxial_Reg_Steifigkeiten(ByRef temp_Error As Integer)
        Dim F_VA_RegPara As New F_VA_RegPara_
        Dim X_array(VA_MWD_Daten(0, 0)) As Double
        Dim Y_array(VA_MWD_Daten(0, 0)) As Double
        Dim Reg_Startwert As Integer
        Dim Reg_Endwert As Integer

        '' Variablen neu mit Startwert definieren
        Dim Para_Reg_array() As Double
        ReDim Para_Reg_array(7)

        ' Recreating the array clears any coefficients from an earlier run, so a disabled fit
        ' leaves its row as Nothing.
        VA_Reg_Koeff = New Object(4, 7) {}
        Prog_Abfrage = 0

        ' The dialog sets Prog_Abfrage to 1 to confirm and fills VA_Reg_Para; this method relies
        ' on it being reset to 0 just above.
        F_VA_RegPara.ShowDialog()
        F_VA_RegPara.Dispose()

        '' Abbruch
        If Prog_Abfrage <> 1 Then
            ' A cancelled dialog reports an error and performs no fit.
            temp_Error = 1
            Exit Sub
        End If


        '' Regression größer F_unten
        If VA_Reg_Para(1, 1) = 1 Then
            '' Daten rausschreiben
            For i As Double = 1 To VA_MWD_Daten(0, 0)
                X_array(i) = VA_MWD_Daten(i, 1)
                Y_array(i) = VA_MWD_Daten(i, 4)
            Next

            Reg_Startwert = VA_Reg_Para(1, 2)
            Reg_Endwert = VA_Reg_Para(1, 3)

            ' The coefficient buffer is shared by all three fits, so it is zeroed before each call
            ' to keep one fit from starting with the previous fit's values.
            For i As Integer = 1 To 7
                Para_Reg_array(i) = 0
            Next

            ' The same temp_Error is passed to every fit, so a later fit may overwrite the result
            ' reported by an earlier one.
            SELMEVO_Reg_sin(X_array, Y_array, Reg_Startwert, Reg_Endwert, VA_MWD_Para(1), Para_Reg_array, temp_Error)

            For i As Integer = 1 To 7
                VA_Reg_Koeff(1, i) = Para_Reg_array(i)
            Next


        End If

        '' Regression größer F_oben
        If VA_Reg_Para(4, 1) = 1 Then
            '' Daten rausschreiben
            For i As Double = 1 To VA_MWD_Daten(0, 0)
                ' Uses the same X column as the first fit, but column 6 as Y.
                X_array(i) = VA_MWD_Daten(i, 1)
                Y_array(i) = VA_MWD_Daten(i, 6)
            Next

            Reg_Startwert = VA_Reg_Para(4, 2)
            Reg_Endwert = VA_Reg_Para(4, 3)

            For i As Integer = 1 To 7
                Para_Reg_array(i) = 0
            Next

            SELMEVO_Reg_sin(X_array, Y_array, Reg_Startwert, Reg_Endwert, VA_MWD_Para(1), Para_Reg_array, temp_Error)

            For i As Integer = 1 To 7
                VA_Reg_Koeff(4, i) = Para_Reg_array(i)
            Next


        End If

        '' Regression allgemein
        If VA_Reg_Para(3, 1) = 1 Then
            '' Daten rausschreiben
            For i As Double = 1 To VA_MWD_Daten(0, 0)
                ' Column 7 as Y; the resulting row 3 coefficients draw the first chart series in
                ' VA_UniAxial_Steifigkeiten_DIA_Erg.
                X_array(i) = VA_MWD_Daten(i, 1)
                Y_array(i) = VA_MWD_Daten(i, 7)
            Next

            Reg_Startwert = VA_Reg_Para(3, 2)
            Reg_Endwert = VA_Reg_Para(3, 3)

            For i As Integer = 1 To 7
                Para_Reg_array(i) = 0
            Next

            SELMEVO_Reg_sin(X_array, Y_array, Reg_Startwert, Reg_Endwert, VA_MWD_Para(1), Para_Reg_array, temp_Error)

            For i As Integer = 1 To 7
                VA_Reg_Koeff(3, i) = Para_Reg_array(i)
            Next


        End If

    End Sub


    ''' <summary>
    ''' Draws two curves over the X values of VA_MWD_Daten. The first uses row 3 coefficients on the
    ''' primary Y axis; the second uses row 1 coefficients on the secondary Y axis. Each curve stops
    ''' at the first row whose column 2 value exceeds row 1's value by more than 1.
    ''' </summary>
    Public Sub VA_UniAxial_Steifigkeiten_DIA_Erg(ByRef F_VA_main As F_VA_main_)
        Dim temp_para(6) As Double
        Dim temp_Kraft As Double
        Dim temp_minimum As Integer
        Dim temp_Helper(2) As Double
        Dim temp_step(2) As Double

        '' Chart löschen
        F_VA_main.VA_AWT_chart_Erg.Series.Clear()

        '' Weg F
        F_VA_main.VA_AWT_chart_Erg.Series.Add(0)
        F_VA_main.VA_AWT_chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(0).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(0).Color = Color.Blue
        F_VA_main.VA_AWT_chart_Erg.Series(0).Name = "s(v)"
        F_VA_main.VA_AWT_chart_Erg.Series(0).YAxisType = DataVisualization.Charting.AxisType.Primary
        F_VA_main.VA_AWT_chart_Erg.Series(0).XAxisType = DataVisualization.Charting.AxisType.Primary

        '' Para für Funktion
        ReDim temp_para(3)
        temp_para(1) = VA_Reg_Koeff(3, 1)
        temp_para(2) = VA_Reg_Koeff(3, 2)
        temp_para(3) = VA_Reg_Koeff(3, 3)

        temp_Helper(2) = 0
        temp_step(1) = 10000
        temp_step(2) = -10000

        ' The Integer assignment rounds the row 1 value, using banker's rounding on halves.
        temp_minimum = VA_MWD_Daten(1, 2)

        '' Daten reinschreiben 1
        For i As Double = 1 To VA_MWD_Daten(0, 0)
            ' The value is computed before the stop check, but it is charted only if the row
            ' passes that check.
            temp_Kraft = Func_3.func_cos(VA_MWD_Daten(i, 1), temp_para, VA_MWD_Para(1))

            '' Check ob weiter
            If VA_MWD_Daten(i, 2) > temp_minimum + 1 Then
                Exit For
            End If

            '' Schreiben
            F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(VA_MWD_Daten(i, 1), temp_Kraft)
            ' Records the last plotted X, which later sets the X axis maximum.
            temp_Helper(2) = VA_MWD_Daten(i, 1)

            If temp_step(1) > temp_Kraft Then
                temp_step(1) = temp_Kraft
            End If

            If temp_step(2) < temp_Kraft Then
                temp_step(2) = temp_Kraft
            End If
        Next

        '' Runden 1
        temp_step(1) = (Math.Round(temp_step(1) * 1000) - 1) / 1000
        temp_step(2) = (Math.Round(temp_step(2) * 1000) + 1) / 1000

        '' Limit and stripweite
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = temp_step(1)
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Maximum = temp_step(2)
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0

        '' Runden 2
        temp_Helper(2) = (Math.Round(temp_Helper(2) * 1000) + 1) / 1000

        '' Limit and stripweite
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = temp_Helper(2)

        '' Kraft F
        F_VA_main.VA_AWT_chart_Erg.Series.Add(1)
        F_VA_main.VA_AWT_chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(1).Color = Color.Red
        F_VA_main.VA_AWT_chart_Erg.Series(1).Name = "F"
        F_VA_main.VA_AWT_chart_Erg.Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
        F_VA_main.VA_AWT_chart_Erg.Series(1).XAxisType = DataVisualization.Charting.AxisType.Primary

        '' Para für Funktion
        ReDim temp_para(3)
        temp_para(1) = VA_Reg_Koeff(1, 1)
        temp_para(2) = VA_Reg_Koeff(1, 2)
        temp_para(3) = VA_Reg_Koeff(1, 3)

        temp_step(1) = 10000
        temp_minimum = VA_MWD_Daten(1, 2)

        '' Daten reinschreiben 1
        For i As Double = 1 To VA_MWD_Daten(0, 0)
            temp_Kraft = Func_3.func_cos(VA_MWD_Daten(i, 1), temp_para, VA_MWD_Para(1))

            '' Check ob weiter
            If VA_MWD_Daten(i, 2) > temp_minimum + 1 Then
                Exit For
            End If

            '' Schreiben
            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(VA_MWD_Daten(i, 1), temp_Kraft)
            If temp_step(1) > temp_Kraft Then
                temp_step(1) = temp_Kraft
            End If

            '' Weg eintragen
            temp_Helper(2) = VA_MWD_Daten(i, 1)
        Next

        '' Runden 1
        temp_step(1) = (Math.Round(temp_step(1) / 1000) - 1) * 1000

        '' Stripweite
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Maximum = 0
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Minimum = temp_step(1)

    End Sub


    ''' <summary>
    ''' Data rows in VA_AWG_ZF_Erg start at index 3, and row 0, column 1 holds their count. Each row
    ''' becomes a read-only grid line with an editable include flag in column 5. That flag starts as
    ''' True and is cleared by the optional filters.
    ''' </summary>
    Public Sub VA_UniAxial_Steifigkeiten_GM_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim GW_Verformung As Double
        Dim GW_Frequenz As Double
        Dim GW_Kraftamplitude As Double
        Dim GW_Kraftmax As Double
        Dim GW_Phasenwinkel_rad As Double
        Dim Zeilenzahl As Integer

        ' Three or fewer rows count as an error, and the grid is left untouched.
        If VA_AWG_ZF_Erg(0, 1) <= 3 Then
            temp_Error = 1
            Exit Sub
        End If

        '' Datagrid löschen
        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0

        '' In Datagrid Eintragen
        Zeilenzahl = 0
        For i As Object = 1 To VA_AWG_ZF_Erg(0, 1) Step 1
            '' Daten 
            GW_Verformung = VA_AWG_ZF_Erg(i + 2, 2) '' in [mm]
            GW_Frequenz = VA_AWG_ZF_Erg(i + 2, 3) '' in [Hz]

            '' Phasenwinkel
            If F_VA_main.StB_Check_Phasenwinkel.Checked = True Then
                GW_Kraftmax = Str2Val(F_VA_main.StB_TextBox_Phasenwinkel.Text) / 1000 '' in [ms]
                ' Converts the time offset in milliseconds to radians at this row's frequency: 5
                ' ms at 10 Hz gives 2π * 0.005 / 0.1 ≈ 0.314.
                GW_Phasenwinkel_rad = 2 * Math.PI * GW_Kraftmax / (1 / GW_Frequenz)
            Else
                GW_Phasenwinkel_rad = 0
            End If


            '' Ergebnisse reinschreiben
            Zeilenzahl = Zeilenzahl + 1
            ' The grid grows by one row per entry, and the new row is at index Zeilenzahl - 1.
            F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = Zeilenzahl

            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i, 1)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(0).ReadOnly = True

            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i, 2)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(1).ReadOnly = True

            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i, 3)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(2).ReadOnly = True

            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + i, 22)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(3).ReadOnly = True

            ' The phase offset is subtracted from column 24 and the result is rounded to three
            ' decimals.
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(4).Value = Math.Round(VA_AWG_ZF_Erg(2 + i, 24) - GW_Phasenwinkel_rad, 3)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(4).ReadOnly = True

            '' Nicht zu berücksichtigende rausnehmen
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(5).Value = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(5).ReadOnly = False

            If F_VA_main.StB_Check_Tuf_TP.Checked = True Then
                '' Tuf-TP
                If GW_Verformung < -10 Or GW_Verformung > 20 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(5).Value = False
                End If

                If GW_Verformung = -10 AndAlso GW_Frequenz >= 10 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(5).Value = False
                End If

                If GW_Verformung = 10 AndAlso (GW_Frequenz = 0.1 Or GW_Frequenz = 0.3) Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(5).Value = False
                End If

                If GW_Verformung = 20 AndAlso GW_Frequenz < 10 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(5).Value = False
                End If
            End If

            '' Tmax
            If F_VA_main.StB_Check_Tmax.Checked = True Then
                '' bestimmen
                GW_Kraftmax = Str2Val(F_VA_main.StB_TextBox_Tmax.Text)

                ' GW_Kraftmax here holds the limit parsed from the text box; rows whose
                ' deformation exceeds it are excluded. This check runs after the other filter, so
                ' both can clear the flag.
                If GW_Verformung > GW_Kraftmax Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(Zeilenzahl - 1).Cells(5).Value = False
                End If

            End If
        Next

        '' Chart löschen
        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()

        '' Datagrid_GW_Para löschen
        F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 0

        '' auf Gralphikfenster
        F_VA_main.TabControl_SZSV_GrenzM.SelectTab(0)
    End Sub

#End Region

End Module
