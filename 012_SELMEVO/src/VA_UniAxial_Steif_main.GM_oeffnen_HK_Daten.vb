' Loads the strain-gauge data of the current test from its .GMB file into a grid, shows the fitted
' regression parameters, and passes the points marked valid to the chart routine. A second routine
' copies the loaded test results from VA_AWG_ZF_Erg into the master-curve grid. The first routine
' goes on only when the reader leaves temp_Laenge at 0 and the file's row count equals
' VA_AWG_ZF_Erg(0, 1), so the test results must be loaded before it is called. The header code in
' temp_Versuchsdaten(0, 1) picks a linear fit (5) or a polynomial over log10 of the stress (6).
' That choice is also written to VA_Reg_GM_HK(1). Rows flagged 1 in column 6 are packed into
' 1-based arrays, which VA_UniAxial_Steifigkeiten_GM_Dia receives together with their count.
Imports AD_0
Imports AD_1
Imports AD_Error

Partial Module VA_UniAxial_Steif_main

    ' **********************************************************************************************************************************
    ' Einlesen der Versuchsdaten (GM -und Faktor dehnungsmessung)
    ' **********************************************************************************************************************************
    Sub VA_UniAxial_Steifigkeiten_GM_oeffnen(ByRef F_VA_main As F_VA_main_)
        '  ------------------------------------------------------------------------------------------
        Dim Laenge, temp_Laenge As Integer
        ' Row 0 is a header: the row count is in column 0, the fit code in column 1, and the fit
        ' values run down column 0. Rows 1 up to the count each hold one load step in columns 1 to
        ' 6.
        Dim temp_Versuchsdaten(6, 6) As Object
        ' Resized below to the row count. Index 0 is not used; entries 1 to GM_anzahl hold the
        ' selected stress in column 1 and the force in column 2.
        Dim data_Messkanal(1, 2) As Double
        Dim GM_anzahl, GM_Versuch As Integer
        ' Coefficient array for func_poly: index 0 holds R², and index 1 upward holds the fit
        ' coefficients. It is resized to 2 or 3 once the fit code is known.
        Dim temp_Reg_Linie(1) As Double
        Dim temp_Reg_Linie_log As Double
        Dim temp_Reg_Linie_lim As Double
        ' 0 means no fit, 1 a linear fit (code 5), and 2 a polynomial in log10 of the stress (code
        ' 6). It selects both how the curve is evaluated and the layout of the parameter table.
        Dim Steifigkeit_vorhanden As Integer
        Dim regressionslinie_polynom(1) As Double


        ' Vorbereitung
        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 0
        ' All three outputs are cleared before reading, so a file that fails the checks below
        ' leaves grid, parameter table and chart empty rather than showing the previous test.
        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()

        ' Einlesen der Dehnungsmessdaten
        ' --------------------------------------------------------------------------------------------
        Dim Versuchsname As String
        ' The file sits in a folder named after the test in VA_AWG_config(0, 0) and has the same
        ' name, e.g. test T1 gives <project path>Versuche\T1\T1.GMB.
        Versuchsname = Prog_Projekt_Pfad & "Versuche\" & VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".GMB"
        temp_Laenge = 0
        ' temp_Laenge is set to 0 before the call because the data are used only when it is still
        ' 0 afterwards and the file's row count in (0, 0) equals the number of load steps in
        ' VA_AWG_ZF_Erg(0, 1).
        Call AD_DatVerw.SELMEVO_DatV.VA_AWG_GM_einlesen(Versuchsname, temp_Versuchsdaten, temp_Laenge)

        '  ------------------------------------------------------------------------------------------

        If temp_Laenge = 0 AndAlso temp_Versuchsdaten(0, 0) = VA_AWG_ZF_Erg(0, 1) Then

            ' Laenge is the number of load steps; a file reporting 0 rows skips everything and
            ' leaves the cleared outputs empty.
            Laenge = temp_Versuchsdaten(0, 0)
            If Laenge <> 0 Then

                ' Auswertung der Zug- Druck- GM-Daten (Lineare Regression über den gesamten Laststufenbereich
                ' ---------------------------------------------------------------------------------------------------------
                GM_Versuch = temp_Versuchsdaten(0, 1)
                ' A fit code of 0 stops processing. A nonzero code other than 5 or 6 still fills
                ' the grid and calls the chart routine, but with Steifigkeit_vorhanden 0, no
                ' parameter rows and no regression values.
                If GM_Versuch <> 0 Then

                    ' Code 5 layout: (1, 0) goes to the E_min row, (2, 0) to the E_max row, (3, 0)
                    ' and (4, 0) are the coefficients m₁ and m₀, and (5, 0) is R².
                    If GM_Versuch = 5 Then
                        Steifigkeit_vorhanden = 1
                        temp_Reg_Linie_lim = temp_Versuchsdaten(1, 0)
                        temp_Reg_Linie_log = temp_Versuchsdaten(2, 0)
                        ' ReDim without Preserve discards the earlier values; all three slots are
                        ' filled right after.
                        ReDim temp_Reg_Linie(2)
                        temp_Reg_Linie(1) = temp_Versuchsdaten(3, 0)
                        temp_Reg_Linie(2) = temp_Versuchsdaten(4, 0)
                        temp_Reg_Linie(0) = temp_Versuchsdaten(5, 0)
                    End If

                    ' Code 6 matches code 5 except that three coefficients a(1) to a(3) occupy (3,
                    ' 0) to (5, 0), which moves R² to (6, 0).
                    If GM_Versuch = 6 Then
                        Steifigkeit_vorhanden = 2
                        temp_Reg_Linie_lim = temp_Versuchsdaten(1, 0)
                        temp_Reg_Linie_log = temp_Versuchsdaten(2, 0)
                        ReDim temp_Reg_Linie(3)
                        temp_Reg_Linie(1) = temp_Versuchsdaten(3, 0)
                        temp_Reg_Linie(2) = temp_Versuchsdaten(4, 0)
                        temp_Reg_Linie(3) = temp_Versuchsdaten(5, 0)
                        temp_Reg_Linie(0) = temp_Versuchsdaten(6, 0)
                    End If

                    ' GM_anzahl counts only the rows flagged valid. It can be smaller than Laenge
                    ' and indexes the packed arrays from 1.
                    GM_anzahl = 0
                    ' Sized to Laenge so that the last index still fits when every row is flagged,
                    ' since GM_anzahl then reaches Laenge.
                    ReDim data_Messkanal(Laenge, 2)
                    ReDim regressionslinie_polynom(Laenge)

                    ' One grid row per load step; grid row i - 1 shows file row i.
                    F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = Laenge

                    ' Starts at 100000 and, for code 6 only, drops to the smallest column-4 value
                    ' among flagged rows; e.g. flagged values 120, 80 and 95 leave 80. For any
                    ' other code it is still 100000 when passed to the chart routine.
                    Dim E_max As Double = 100000

                    ' Columns 1 to 5 of each file row go to grid columns 0 to 4 as read-only
                    ' cells, and column 6 sets the check box in grid column 5.
                    For i = 1 To Laenge 'Kann später die kleinste LL im langsam ansteigenden Ast erkennen und löschen und man erhält die richtige E_min Elastizitätsgrenze
                        ' Klassierung der Daten!!!
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(0).Value = temp_Versuchsdaten(i, 1)                   'Laststufe
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(0).ReadOnly = True
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(1).Value = temp_Versuchsdaten(i, 2)                  'GM Std.abw.
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(1).ReadOnly = True
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(2).Value = temp_Versuchsdaten(i, 3)                  'GM Dehnung
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(2).ReadOnly = True
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(3).Value = temp_Versuchsdaten(i, 4)                  'GM gemessene Spannung
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(3).ReadOnly = True
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(4).Value = temp_Versuchsdaten(i, 5)                  'Druckkraft
                        F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(4).ReadOnly = True


                        ' Only a value of exactly 1 marks the point valid. Any other value unticks
                        ' the box and keeps the point out of the arrays and the curve evaluation.
                        If temp_Versuchsdaten(i, 6) = 1 Then
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(5).Value = True
                            GM_anzahl = GM_anzahl + 1
                            ' Filling at GM_anzahl rather than i keeps the selected points
                            ' contiguous; e.g. flags 1, 0, 1 put file rows 1 and 3 at indices 1
                            ' and 2.
                            data_Messkanal(GM_anzahl, 1) = temp_Versuchsdaten(i, 4)
                            data_Messkanal(GM_anzahl, 2) = temp_Versuchsdaten(i, 5)

                            'berechnung der Regressionslinie
                            If Steifigkeit_vorhanden = 1 Then
                                ' Evaluates the degree-1 fit at the measured stress and stores it
                                ' at the same index as its point, so both arrays line up.
                                regressionslinie_polynom(GM_anzahl) = func_poly(1, temp_Versuchsdaten(i, 4), temp_Reg_Linie)

                            End If

                            If Steifigkeit_vorhanden = 2 Then
                                ' The polynomial is evaluated at log10 of the stress, e.g. a
                                ' stress of 1000 gives x = 3. A stress of 0 gives -Infinity and a
                                ' negative one NaN from Math.Log10.
                                regressionslinie_polynom(GM_anzahl) = func_poly(2, Math.Log10(temp_Versuchsdaten(i, 4)), temp_Reg_Linie)
                                If E_max > temp_Versuchsdaten(i, 4) Then
                                    E_max = temp_Versuchsdaten(i, 4)
                                End If
                            End If


                        Else
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i - 1).Cells(5).Value = False
                        End If


                    Next

                    ' Only codes 5 and 6 fill the parameter table; with Steifigkeit_vorhanden 0
                    ' the table keeps the zero rows set at the start.
                    Select Case Steifigkeit_vorhanden
                        Case 1
                            ' Records the fit type in the shared array VA_Reg_GM_HK at index 1.
                            VA_Reg_GM_HK(1) = 1                                                                         'HK vorhanden=1
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 5
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Value = "E_min"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                            ' The two limits are rounded to whole numbers for display, while the
                            ' coefficients keep 8 decimals and R² keeps 3.
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(1).Value = Math.Round(temp_Reg_Linie_lim, 0)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Value = "[N/mm²]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Value = "E_max"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(1).Value = Math.Round(temp_Reg_Linie_log, 0)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Value = "[N/mm²]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Value = "m₁"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(1).Value = Math.Round(temp_Reg_Linie(1), 8)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Value = "[-]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Value = "m₀"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(1).Value = Math.Round(temp_Reg_Linie(2), 8)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Value = "[-]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Value = "R²"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Value = Math.Round(temp_Reg_Linie(0), 3)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Value = "[-]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray

                            ' An R² of 0.7 or less turns the value cell red and passes error 311
                            ' with Prog_SPN_index to E_VA.E_VA_Error. Otherwise the cell is reset
                            ' to white so a previous red marking does not remain.
                            If temp_Reg_Linie(0) <= 0.7 Then
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Style.BackColor = Color.Red
                                Call E_VA.E_VA_Error(311, Prog_SPN_index)
                            Else
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Style.BackColor = Color.White
                            End If

                        Case 2
                            ' Same table as case 1 with one extra coefficient row, so R² moves
                            ' down to row 5.
                            VA_Reg_GM_HK(1) = 2                                                                         'HK vorhanden=2

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 6
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Value = "E_min"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(1).Value = Math.Round(temp_Reg_Linie_lim, 0)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Value = "[N/mm²]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Value = "E_max"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(1).Value = Math.Round(temp_Reg_Linie_log, 0)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Value = "[N/mm²]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Value = "a(1)"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(1).Value = Math.Round(temp_Reg_Linie(1), 8)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Value = "[-]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Value = "a(2)"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(1).Value = Math.Round(temp_Reg_Linie(2), 8)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Value = "[-]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Value = "a(3)"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Value = Math.Round(temp_Reg_Linie(3), 8)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Value = "[-]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray

                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(0).Value = "R²"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Value = Math.Round(temp_Reg_Linie(0), 3)
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(2).Value = "[-]"
                            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(2).Style.BackColor = Color.LightGray

                            ' Same 0.7 threshold as case 1, applied to the R² row at index 5.
                            If temp_Reg_Linie(0) <= 0.7 Then
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Style.BackColor = Color.Red
                                Call E_VA.E_VA_Error(311, Prog_SPN_index)
                            Else
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Style.BackColor = Color.White
                            End If

                    End Select
                    ' The chart routine receives the packed arrays with GM_anzahl as their used
                    ' length, the fit type and coefficients, the E_max value tracked above, and
                    ' temp_Laenge, which is 0 on this path.
                    Call VA_UniAxial_Steifigkeiten_GM_Dia(F_VA_main, Steifigkeit_vorhanden, data_Messkanal, GM_anzahl, regressionslinie_polynom, temp_Reg_Linie_log, temp_Reg_Linie, E_max, temp_Laenge)
                    ' The button is enabled only after a file has passed all checks and carries a
                    ' nonzero fit code.
                    F_VA_main.StB_Button_GM_bestimmen.Enabled = True

                End If
            End If
            ' ------------------------------------------------------------------------------------------

        End If
    End Sub

    ' **********************************************************************************************************************************
    ' Auslesen von Daten aus Modelparameter
    ' **********************************************************************************************************************************
    Sub VA_UniAxial_Steifigkeiten_HK_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' Prüfung!!! ob Versuchsdaten vorhanden
        If VA_AWG_ZF_Erg(0, 1) <= 3 Then

            ' With 3 or fewer load steps nothing is shown and the caller is signalled through
            ' temp_Error. The variable is left unchanged on the other path.
            temp_Error = 1

        Else
            ' Dropping all rows first means no cell value or read-only state from a previous test
            ' carries over into the new rows.
            F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
            F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = VA_AWG_ZF_Erg(0, 1)

            For i = 1 To VA_AWG_ZF_Erg(0, 1)
                ' Result rows start at index 3 of VA_AWG_ZF_Erg, so grid row i - 1 shows array row
                ' 2 + i. The stress shown comes from column 22.
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i, 1)                          'Laststufe
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(0).ReadOnly = True
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i, 2)                          'GM Std.abw.
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(1).ReadOnly = True
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i, 3)                          'GM Dehnung
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(2).ReadOnly = True
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + i, 22)                         'GM sigma_N
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(3).ReadOnly = True
                ' Every load step starts as valid. This is the only editable column, so the user
                ' can untick individual steps.
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).Value = True                                             'gültiger Dehnungswert
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).ReadOnly = False
            Next i
            ' Clears the chart and parameter table and switches to the first tab, so only the new
            ' data appear in the master-curve view.
            F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 0
            F_VA_main.TabControl_SZSV_MasterE.SelectTab(0)

        End If


    End Sub

End Module
