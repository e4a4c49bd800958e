' Loads a stored fit result for the current test from a ".GMB" file into the form's grids and
' hands it on to the chart routine, and separately fills the MasterE grid from the shared result
' array VA_AWG_ZF_Erg. VA_SZSV_GM_oeffnen reads the file through VA_AWG_GM_einlesen and checks
' that its data count matches VA_AWG_ZF_Erg(0, 1). It then lists every data row, collects the
' checked rows with their fitted polynomial values into compact arrays, shows the fit parameters
' and calls VA_SZSV_GM_Dia. VA_SZSV_HK_Daten copies rows of VA_AWG_ZF_Erg into the MasterE grid,
' ticks every row and resets that tab's chart and parameter grid. Shared state runs through
' module-level values such as VA_AWG_ZF_Erg, VA_AWG_config, VA_Reg_GM_HK and Prog_Projekt_Pfad.
Imports AD_0.Mod_0
Imports AD_0.Mod_5
Imports AD_1.Func_3


Partial Module VA_SZSV_Steif_main

    ''' <summary>
    ''' Reads the file of the test named in VA_AWG_config(0, 0), rebuilds both GrenzM grids and
    ''' calls the chart routine. A failed check leaves the grids and chart empty, because they are
    ''' cleared first and no branch reports the failure.
    ''' </summary>
    Public Sub VA_SZSV_GM_oeffnen(ByRef F_VA_main As F_VA_main_)

        Dim Datei_ges As String

        ' Layout as used below: (0,0) holds the data count and (0,1) the fit selector. Column 0,
        ' rows 1 to 6, holds the range limits, coefficients and R². Rows 1 to count, columns 1 to
        ' 6, hold the data, with column 6 flagging rows to include.
        Dim arr_inp_GM(6, 6) As Object
        ' Rows 1 to Regr_HK_exist hold, for each included row, N in column 1 and the measured
        ' value in column 2; row 0 and column 0 stay unused.
        Dim arr_erg(1, 2) As Double        'Ergebnisarray
        Dim temp_Error As Integer
        Dim N_fit_auswahl As Integer
        Dim Anz_D_Werte As Integer
        ' Set to 1 for selector 5 (third-degree polynomial, two coefficients) and to 2 for
        ' selector 6 (fourth-degree, three coefficients). Any other selector leaves 0, so no curve
        ' values are computed and no parameters are listed.
        Dim Prop_fit_HK As Integer
        Dim Spannung_min As Double
        Dim Spannung_max As Double
        Dim arr_k_fit(1) As Double
        ' After the ReDim, index 0 holds R² and indexes 1 upward hold the coefficients passed to
        ' func_poly.
        Dim arr_Dehnung_fit(1) As Double
        ' Running count of included rows; it is also the index of the last filled slot in arr_erg
        ' and arr_k_fit.
        Dim Regr_HK_exist As Integer

        ' Smallest column-4 value among included rows, tracked only for the fourth-degree fit. It
        ' starts at 100000.0, so if every value is larger it stays 100000.
        Dim E_max As Double

        ' Cleared before the file is read so that a rejected or empty file leaves no results of a
        ' previous test on screen.
        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 0

        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()

        'Datei einlesen =====================================================================================

        'Datei öffnen und auslesen

        Datei_ges = Prog_Projekt_Pfad & "Versuche\" & VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".GMB"
        ' The path is the project folder, then "Versuche\", then the test name as a subfolder and
        ' again as the file name with ".GMB". The reader fills arr_inp_GM and sets temp_Error.
        Call AD_DatVerw.SELMEVO_DatV.VA_AWG_GM_einlesen(Datei_ges, arr_inp_GM, temp_Error)

        ' Besides a read without error, the count stored in the file must equal the count in
        ' VA_AWG_ZF_Erg(0, 1); on a mismatch nothing further is done.
        If temp_Error = 0 Then     'Einlesefehler obmpfangen

            'Datensätze Prüfung, ob vorhanden und zugewiesene Reg-Funktion verfügbar usw.
            'Keine Datensätze vorhanden

            If arr_inp_GM(0, 0) <> VA_AWG_ZF_Erg(0, 1) Then      'Kontr. der Datensz.-Anzahl in der DX_File mit Voreingestelltem Wert
            Else

                Anz_D_Werte = CInt(arr_inp_GM(0, 0))

                If Anz_D_Werte = 0 Then     'keine Werte vorhanden
                Else

                    ' Selector 0 means no fit is stored, and the routine stops here with empty
                    ' grids.
                    N_fit_auswahl = CInt(arr_inp_GM(0, 1))          'Abfrage welcher Regler

                    If N_fit_auswahl = 0 Then
                    Else

                        Select Case N_fit_auswahl

                            'Polyn 3 Grades 1+2 Anst.
                            Case 5
                                Prop_fit_HK = 1
                                ' Rows 1 and 2 of column 0 give the range limits shown later as
                                ' E_min and E_max; Spannung_max is also passed to the chart
                                ' routine.
                                Spannung_min = arr_inp_GM(1, 0)         'Vorzugswert erh.
                                Spannung_max = arr_inp_GM(2, 0)         'Vorzugswert erh.
                                ' ReDim without Preserve discards the earlier one-element array;
                                ' R² is filled in at index 0 after the coefficients.
                                ReDim arr_Dehnung_fit(2)
                                arr_Dehnung_fit(1) = arr_inp_GM(3, 0)     'Vorzugswert erh.
                                arr_Dehnung_fit(2) = arr_inp_GM(4, 0)     'Vorzugswert erh.
                                arr_Dehnung_fit(0) = CDbl(arr_inp_GM(5, 0))    'R²

                                'Polyn 4 Grades drei Anst.
                            Case 6
                                Prop_fit_HK = 2
                                Spannung_min = arr_inp_GM(1, 0)        'Vorzugswert erh.
                                Spannung_max = arr_inp_GM(2, 0)        'Vorzugswert erh.
                                ReDim arr_Dehnung_fit(3)
                                arr_Dehnung_fit(1) = arr_inp_GM(3, 0)    'Vorzugswert erh.
                                arr_Dehnung_fit(2) = arr_inp_GM(4, 0)    'Vorzugswert erh.
                                arr_Dehnung_fit(3) = arr_inp_GM(5, 0)    'Vorzugswert erh.
                                arr_Dehnung_fit(0) = CDbl(arr_inp_GM(6, 0))  'R²

                        End Select

                        'Anz_D_Werte ist gewährleistet!!!!!

                        Regr_HK_exist = 0

                        ' Sized to the full count although only included rows are filled, so
                        ' indexes 1 to Anz_D_Werte always suffice.
                        ReDim arr_erg(Anz_D_Werte, 2)
                        ReDim arr_k_fit(Anz_D_Werte)
                        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = Anz_D_Werte
                        E_max = 100000.0

                        ' Input rows are 1-based while grid rows are 0-based, hence i_ln - 1.
                        For i_ln As Integer = 1 To Anz_D_Werte      'Loop Anz_D_Werte

                            ' The first five data columns are shown read-only; only the checkbox
                            ' in grid column 5 reflects the file's inclusion flag.
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(0).Value = arr_inp_GM(i_ln, 1)          'Nummer Ebene
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(0).ReadOnly = True

                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(1).Value = arr_inp_GM(i_ln, 2)          'Bez. Ebene
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(1).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(2).Value = arr_inp_GM(i_ln, 3)
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(2).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(3).Value = arr_inp_GM(i_ln, 4)
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(3).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(4).Value = arr_inp_GM(i_ln, 5)
                            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(4).ReadOnly = True

                            ' Only a flag of 1 counts; any other value shows the row unchecked and
                            ' leaves it out of arr_erg. Example: flags 1, 0, 1 give Regr_HK_exist
                            ' = 2, with input rows 1 and 3 stored in slots 1 and 2.
                            If arr_inp_GM(i_ln, 6) = 1 Then             'auswertung bzw. 0= nein;1=ja

                                F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(5).Value = True
                                Regr_HK_exist = Regr_HK_exist + 1

                                arr_erg(Regr_HK_exist, 1) = CDbl(arr_inp_GM(i_ln, 4))      'N
                                arr_erg(Regr_HK_exist, 2) = CDbl(arr_inp_GM(i_ln, 5))      'Messwert

                                'Polynome 3 Grades
                                If Prop_fit_HK = 1 Then
                                    ' The third-degree fit is evaluated directly at N from column
                                    ' 4.
                                    arr_k_fit(Regr_HK_exist) = func_poly(1, CDbl(arr_inp_GM(i_ln, 4)), arr_Dehnung_fit)     'DM
                                End If

                                'Polynome 4 Grades
                                If Prop_fit_HK = 2 Then
                                    ' The fourth-degree fit is evaluated at log10(N). An N of 0
                                    ' gives negative infinity and a negative N gives NaN, which
                                    ' then flows into arr_k_fit.
                                    arr_k_fit(Regr_HK_exist) = func_poly(2, Math.Log10(arr_inp_GM(i_ln, 4)), arr_Dehnung_fit)     'DM
                                    ' The minimum covers included rows only, since this runs
                                    ' inside the flag check.
                                    If E_max > arr_inp_GM(i_ln, 4) Then
                                        E_max = CDbl(arr_inp_GM(i_ln, 4))
                                    End If
                                End If


                            Else
                                F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(i_ln - 1).Cells(5).Value = False
                            End If
                        Next i_ln

                        Select Case Prop_fit_HK
                            Case 1                                  'Poly polynom 3 Grades

                                ' Stores the fit type in the shared array so other code can tell
                                ' which polynomial was loaded.
                                VA_Reg_GM_HK(1) = 1                 'Rückspeicherung in Sammelfeld VA

                                ' Five rows: the two range limits, the two coefficients and R².
                                ' Labels and units are grey; values are rounded to 0, 8 and 3
                                ' decimals.
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 5

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Value = "E_min"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(1).Value = Math.Round(Spannung_min, 0)       'range
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Value = "[N/mm²]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Value = "E_max"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(1).Value = Math.Round(Spannung_max, 0)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Value = "[N/mm²]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Value = "m₁"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(1).Value = Math.Round(arr_Dehnung_fit(1), 8)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Value = "[-]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Value = "m₀"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(1).Value = Math.Round(arr_Dehnung_fit(2), 8)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Value = "[-]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Value = "R²"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Value = Math.Round(arr_Dehnung_fit(0), 3)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Value = "[-]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray
                                ' An R² of 0.7 or less marks the value red and reports error 311
                                ' for Prog_SPN_index, but loading continues and the chart is still
                                ' drawn.
                                If arr_Dehnung_fit(0) <= 0.7 Then
                                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Style.BackColor =
                                    Color.Red
                                    Call AD_Error.E_VA.E_VA_Error(311, Prog_SPN_index)
                                Else
                                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Style.BackColor =
                                    Color.White
                                End If


                            Case 2                                  'Poly polynom 4 Grades

                                VA_Reg_GM_HK(1) = 2                 'Rückspeicherung in Sammelfeld VA

                                ' Six rows, as in the third-degree case plus a third coefficient
                                ' a(3).
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 6

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Value = "E_min"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(1).Value = Math.Round(Spannung_min, 0)       'range
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Value = "[N/mm²]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Value = "E_max"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(1).Value = Math.Round(Spannung_max, 0)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Value = "[N/mm²]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Value = "a(1)"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(1).Value = Math.Round(arr_Dehnung_fit(1), 8)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Value = "[-]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Value = "a(2)"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(1).Value = Math.Round(arr_Dehnung_fit(2), 8)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Value = "[-]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Value = "a(3)"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Value = Math.Round(arr_Dehnung_fit(3), 8)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Value = "[-]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray

                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(0).Value = "R²"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Value = Math.Round(arr_Dehnung_fit(0), 3)
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(2).Value = "[-]"
                                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(2).Style.BackColor = Color.LightGray
                                ' Same R² threshold and error 311 as in the third-degree case.
                                If arr_Dehnung_fit(0) <= 0.7 Then
                                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Style.BackColor =
                                    Color.Red
                                    Call AD_Error.E_VA.E_VA_Error(311, Prog_SPN_index)
                                Else
                                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Style.BackColor =
                                    Color.White
                                End If

                        End Select


                        'Aufruf der Dia
                        Call VA_SZSV_GM_Dia(F_VA_main, Prop_fit_HK, arr_erg, Regr_HK_exist, arr_k_fit, Spannung_max, arr_Dehnung_fit, E_max, temp_Error)

                        ' Reached whenever data and a nonzero selector were present, even for an
                        ' unknown selector; temp_Error from the chart call is not checked before
                        ' enabling.
                        F_VA_main.StB_Button_GM_bestimmen.Enabled = True        'Button des STB Freigeben für die Dehngrenzenausgabe

                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills the MasterE grid from VA_AWG_ZF_Erg. With three or fewer data rows it sets temp_Error
    ''' to 1 and changes nothing on the form; otherwise temp_Error is left as the caller passed it.
    ''' </summary>
    Public Sub VA_SZSV_HK_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim i_rows As Object

        ' Example: a count of 3 is rejected, while a count of 4 fills four grid rows.
        If VA_AWG_ZF_Erg(0, 1) <= 3 Then    'Abfrage Anzahl Datenpunkte 

            temp_Error = 1

            Exit Sub
        End If

        'Anzahl Rows bestimmen

        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
        ' Dropping to zero first makes every row a new one rather than keeping rows from an
        ' earlier load.
        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = VA_AWG_ZF_Erg(0, 1)   'Anzahle Datenzeilen

        'Variablenübertrag aus Grid

        For i_rows = 1 To VA_AWG_ZF_Erg(0, 1)
            ' Data rows of VA_AWG_ZF_Erg start at index 3, so for a count of 5, rows 3 to 7 go to
            ' grid rows 0 to 4. Columns 1, 2, 3 and 19 are copied.
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i_rows, 1)    'Nummer Ebene
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i_rows, 2)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i_rows, 3)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(2).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + i_rows, 19)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(3).ReadOnly = True
            ' Every row starts ticked, and this checkbox is the only editable cell in the row.
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(4).Value = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i_rows - 1).Cells(4).ReadOnly = False

        Next i_rows

        'Diagramm leeren

        F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()

        'Parametertabelle leeren

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 0

        'Graphentabs auf Tab 0 zurücksetzen

        F_VA_main.TabControl_SZSV_MasterE.SelectTab(0)


    End Sub

End Module
