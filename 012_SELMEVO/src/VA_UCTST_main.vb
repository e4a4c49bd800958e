' Runs the evaluation screen of a cyclic load test. VA_UCTST_Form_load labels the controls in
' German or English, seeds default load-cycle ranges and the 24-row result and summary tables,
' then opens panel 1 through VA_UCTST_GUI_Ansicht, which swaps panels using the old/new pair in
' VA_Panel_Ansicht. VA_UCTST_Erm_DIA_MWD plots the measurements, VA_UCTST_Reg_Erm fills
' VA_Reg_Koeff from up to four fits, and VA_UCTST_Auswertung turns those into the result table,
' which VA_UCTST_Erm_DIA_Erg reads back. For fatigue, VA_UCTST_ErmF_Daten fills the grid,
' VA_UCTST_ErmF_bestimmen fits it, VA_UCTST_ErmF_DIA draws points and then the curve, and
' VA_UCTST_ErmF_speichern stores both grids.
Option Strict Off
Option Explicit On

Imports AD_0
Imports AD_1
Imports AD_MatLib1
Imports AD_Grafik

Imports AD_Print

Imports AD_DatVerw
Imports AD_Error

''' <summary>
''' The module keeps no fields of its own; everything it reads or writes lives in shared arrays such
''' as VA_MWD_Daten, VA_Reg_Para, VA_Reg_Koeff and VA_AWG_ZF_Erg, or in the controls of the
''' F_VA_main_ form passed to each method.
''' </summary>
Module VA_UCTST_main
    ''' <summary>
    ''' Setzt UserControl in Ausgangslage
    ''' </summary>
    Sub VA_UCTST_Form_load(ByRef F_VA_main As F_VA_main_)
        'Lokale Variablen
        Dim temp_array As String(,) = New String(24, 2) {}  ' 1= Darstellungs-Grösse; 2=Einheit

        '=================================
        '======= Allgemeine Ansicht =======
        '=================================
        SELMEVO_OBF_Elemente_ausblenden(F_VA_main) 'verstecken alle Elemente
        ' After every element is hidden, only the four navigation buttons, the four chart tab
        ' controls and the toolbox frame are shown again; the buttons get the neutral grey that
        ' VA_UCTST_GUI_Ansicht later swaps for light green on the active panel.
        F_VA_main.Button1.Visible = True
        F_VA_main.Button1.BackColor = Color.Gainsboro
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Color.Gainsboro
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Color.Gainsboro
        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = Color.Gainsboro
        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.TabControl_3.Visible = True
        F_VA_main.TabControl_4.Visible = True
        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True

        ' These two fatigue filter boxes are ticked only for the moment; they are unticked again
        ' before the summary table is built, so the form finishes loading with both of them off.
        F_VA_main.StB_Check_ErmF_T.Checked = True               'Temperaturcheckbox auf true ansetzen
        F_VA_main.StB_Check_ErmF_f.Checked = True
        F_VA_main.StB_Button_ErmF_Para_uebernehmen.Enabled = False

        ' Prog_SPN_index picks the language, 1 German and 2 English. For any other value no branch
        ' runs, so titles keep their previous text and temp_array keeps its Nothing entries, which
        ' leaves the label and unit cells of both result tables empty.
        Select Case Prog_SPN_index
            Case 1  ' Deutsch
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"
                F_VA_main.Button4.Text = "Ermüdungsfunktion"

                F_VA_main.TabControl_1.TabPages(0).Text = "vertikale Kraft"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                ' Series are cleared so no curve from a previous specimen stays visible;
                ' VA_UCTST_Erm_DIA_MWD rebuilds these charts from scratch once data exist.
                F_VA_main.Chart1.Series.Clear()
                F_VA_main.TabControl_2.TabPages(0).Text = "bleibende vert. Dehnung"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "ε(cum) [‰]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                ' The secondary Y axis of Chart2 carries the S(Mix) series that
                ' VA_UCTST_Erm_DIA_MWD binds to it.
                F_VA_main.Chart2.ChartAreas(0).AxisY2.Title = "S(Mix) [N/mm²]"
                F_VA_main.Chart2.Series.Clear()
                F_VA_main.TabControl_3.TabPages(0).Text = "vertikale Verformung"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Verformung s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart3.Series.Clear()
                F_VA_main.TabControl_4.TabPages(0).Text = "Energy Ratio"
                F_VA_main.TabControl_4.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart4.ChartAreas(0).AxisY.Title = "Energy Ratio ER [E*N] *10^3"
                F_VA_main.Chart4.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.Chart4.Series.Clear()

                '### Diagramm Auswertung Erg 
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Energy Ratio ER [E*N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                ' AxisEnabled.Auto lets the chart show the secondary Y axis only when a series is
                ' bound to it.
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto

                '### Table auswertung_Erg 
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Einheit"

                ' Rows 1 to 24 of temp_array hold the label in column 1 and the unit in column 2
                ' of each result; row 0 and column 0 stay empty. The row number is the result
                ' number used everywhere else: VA_UCTST_Auswertung writes Erg(i) into grid row i -
                ' 1, and the flags in VA_AWG_ZF_Erg_Ansicht use the same numbering.
                temp_array(1, 1) = "PK-Bez."
                temp_array(1, 2) = "[-]"
                temp_array(2, 1) = "PK Länge"
                temp_array(2, 2) = "[mm]"
                temp_array(3, 1) = "PK Breite"
                temp_array(3, 2) = "[mm]"
                temp_array(4, 1) = "PK Höhe"
                temp_array(4, 2) = "[mm]"
                temp_array(5, 1) = "MB vertikal"
                temp_array(5, 2) = "[mm]"
                temp_array(6, 1) = "Raumdichte"
                temp_array(6, 2) = "[g/cm³]"
                temp_array(7, 1) = "T"
                temp_array(7, 2) = "[°C]"
                temp_array(8, 1) = "f"
                temp_array(8, 2) = "[Hz]"
                temp_array(9, 1) = "LW-Bereich"
                temp_array(9, 2) = "[-]"
                temp_array(10, 1) = "ΔF"
                temp_array(10, 2) = "[N]"
                temp_array(11, 1) = "R² (F)"
                temp_array(11, 2) = "[-]"
                temp_array(12, 1) = "Δs(v)"
                temp_array(12, 2) = "[mm]"
                temp_array(13, 1) = "R² (sv)"
                temp_array(13, 2) = "[-]"
                temp_array(14, 1) = "ε(v,100)"
                temp_array(14, 2) = "[‰]"
                temp_array(15, 1) = "σ(u)"
                temp_array(15, 2) = "[N/mm²]"
                temp_array(16, 1) = "σ(o)"
                temp_array(16, 2) = "[N/mm²]"
                temp_array(17, 1) = "Δσ(v)"
                temp_array(17, 2) = "[N/mm²]"
                temp_array(18, 1) = "S(Mix,100)"
                temp_array(18, 2) = "[N/mm²]"
                temp_array(19, 1) = "δ(100)"
                temp_array(19, 2) = "[rad]"
                temp_array(20, 1) = "N(F)"
                temp_array(20, 2) = "[-]"
                temp_array(21, 1) = "N(f/50)"
                temp_array(21, 2) = "[-]"
                temp_array(22, 1) = "N(Makro)"
                temp_array(22, 2) = "[-]"
                temp_array(23, 1) = "N(WP)"
                temp_array(23, 2) = "[-]"
                temp_array(24, 1) = "ΔS(Mix)"
                temp_array(24, 2) = "[MPa/LW]"

                ' The fatigue grid columns are addressed by position elsewhere: column 3 holds
                ' ε(v,100), column 4 N_Makro and column 5 the selection tick, read by
                ' VA_UCTST_ErmF_DIA, VA_UCTST_ErmF_bestimmen and VA_UCTST_ErmF_speichern.
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(0).Text = "Versuchsdaten"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(1).Text = "Diagramm"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(2).Text = "Regressionsparameter"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(0).HeaderText = "PK.-Bez."
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(3).HeaderText = "ε(v) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(4).HeaderText = "N_Makro"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(5).HeaderText = "Auswahl"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title = "Lastwechsel N [-]"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title = "el. Dehnung ε(v,100) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(0).HeaderText = "Parameter"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(2).HeaderText = "Einheit"
            Case 2  ' Englisch
                ' Every control titled in the German branch is titled here too, except the
                ' secondary axis title of Chart2.
                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"
                F_VA_main.Button4.Text = "Fatigue Function"

                F_VA_main.TabControl_1.TabPages(0).Text = "Vertical load"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart1.Series.Clear()
                F_VA_main.TabControl_2.TabPages(0).Text = "permanent vert. strain"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "ε(cum) [‰]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.Chart2.Series.Clear()
                F_VA_main.TabControl_3.TabPages(0).Text = "Vertical deformation"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Deformation s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart3.Series.Clear()
                F_VA_main.TabControl_4.TabPages(0).Text = "Energy Ratio"
                F_VA_main.TabControl_4.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart4.ChartAreas(0).AxisY.Title = "Energy Ratio ER [E*N] *10^3"
                F_VA_main.Chart4.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.Chart4.Series.Clear()

                '### Diagramm Auswertung Erg 
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Energy Ratio ER [E*N] *10^3"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto

                '### Table auswertung_Erg 
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Unit"

                ' Labels and units follow the same row order as the German list, so result numbers
                ' 1 to 24 mean the same in both languages.
                temp_array(1, 1) = "TS Name"
                temp_array(1, 2) = "[-]"
                temp_array(2, 1) = "TS Length"
                temp_array(2, 2) = "[mm]"
                temp_array(3, 1) = "TS Width"
                temp_array(3, 2) = "[mm]"
                temp_array(4, 1) = "TS Heigth"
                temp_array(4, 2) = "[mm]"
                temp_array(5, 1) = "MB vertical"
                temp_array(5, 2) = "[mm]"
                temp_array(6, 1) = "Bulk density"
                temp_array(6, 2) = "[g/cm³]"
                temp_array(7, 1) = "T"
                temp_array(7, 2) = "[°C]"
                temp_array(8, 1) = "f"
                temp_array(8, 2) = "[Hz]"
                temp_array(9, 1) = "LC-range"
                temp_array(9, 2) = "[-]"
                temp_array(10, 1) = "ΔF"
                temp_array(10, 2) = "[N]"
                temp_array(11, 1) = "R² (F)"
                temp_array(11, 2) = "[-]"
                temp_array(12, 1) = "Δs(v)"
                temp_array(12, 2) = "[mm]"
                temp_array(13, 1) = "R² (sv)"
                temp_array(13, 2) = "[-]"
                temp_array(14, 1) = "ε(v,100)"
                temp_array(14, 2) = "[‰]"
                temp_array(15, 1) = "σ(u)"
                temp_array(15, 2) = "[N/mm²]"
                temp_array(16, 1) = "σ(o)"
                temp_array(16, 2) = "[N/mm²]"
                temp_array(17, 1) = "Δσ(v)"
                temp_array(17, 2) = "[N/mm²]"
                temp_array(18, 1) = "S(Mix,100)"
                temp_array(18, 2) = "[N/mm²]"
                temp_array(19, 1) = "δ(100)"
                temp_array(19, 2) = "[rad]"
                temp_array(20, 1) = "N(F)"
                temp_array(20, 2) = "[-]"
                temp_array(21, 1) = "N(f/50)"
                temp_array(21, 2) = "[-]"
                temp_array(22, 1) = "N(Makro)"
                temp_array(22, 2) = "[-]"
                temp_array(23, 1) = "N(WP)"
                temp_array(23, 2) = "[-]"
                temp_array(24, 1) = "ΔS(Mix)"
                temp_array(24, 2) = "[MPa/LW]"

                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(0).Text = "Test data"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(1).Text = "Chart"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(2).Text = "Regression parameter"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(0).HeaderText = "TS.-Name"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(3).HeaderText = "ε(v) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(4).HeaderText = "N_Makro"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(5).HeaderText = "Selection"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title = "Load cycle N [-]"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title = "el. strain ε(v,100) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(0).HeaderText = "Parameter"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(2).HeaderText = "Unit"

        End Select


        ' VA_MWD_LW_Bereich keeps its row count in (0, 0) and gets the six default min/opt/max
        ' rows only when that count is 0, so ranges already present survive a reload of the form.
        If VA_MWD_LW_Bereich(0, 0) = 0 Then                   'wenn LW-Bereich nicht iniziatilsiert wurd (wenn leer ist):
            ' New Object(6, 3) gives rows 0 to 6 and columns 0 to 3; apart from the count in (0,
            ' 0), row 0 and column 0 stay free.
            VA_MWD_LW_Bereich = New Object(6, 3) {}           'Array mit DImension definieren
            VA_MWD_LW_Bereich(0, 0) = 6

            VA_MWD_LW_Bereich(1, 1) = 10                      'LWC1-Min
            VA_MWD_LW_Bereich(1, 2) = 98                      'LWC1-Opt
            VA_MWD_LW_Bereich(1, 3) = 102                     'LWC1-Max
            VA_MWD_LW_Bereich(2, 1) = 5                       'LWC2-Min
            VA_MWD_LW_Bereich(2, 2) = 93                      'LWC2-Opt
            VA_MWD_LW_Bereich(2, 3) = 97                      'LWC2-Max
            VA_MWD_LW_Bereich(3, 1) = 3                       'LWC3-Min
            VA_MWD_LW_Bereich(3, 2) = 43                      'LWC3-Opt
            VA_MWD_LW_Bereich(3, 3) = 47                      'LWC3-Max
            VA_MWD_LW_Bereich(4, 1) = 1                       'LWC4-Min
            VA_MWD_LW_Bereich(4, 2) = 13                      'LWC4-Opt
            VA_MWD_LW_Bereich(4, 3) = 17                      'LWC4-Max
            VA_MWD_LW_Bereich(5, 1) = 0.3                     'LWC5-Min
            VA_MWD_LW_Bereich(5, 2) = 8                       'LWC5-Opt
            VA_MWD_LW_Bereich(5, 3) = 12                      'LWC5-Max
            VA_MWD_LW_Bereich(6, 1) = 0.1                     'LWC6-Min
            VA_MWD_LW_Bereich(6, 2) = 3                       'LWC6-Opt
            VA_MWD_LW_Bereich(6, 3) = 7                       'LWC6-Max
        End If

        F_VA_main.StB_Check_Frequenz.Checked = True             'Frequenz-Checkbox auf true ansetzen
        F_VA_main.StB_Check_Temperatur.Checked = True           'Temperaturcheckbox auf true ansetzen
        F_VA_main.StB_CheckLWBereich.Checked = True             'LWC-Checkbox auf true ansetzen
        F_VA_main.StB_TextBox_Frequenz.Text = "10"              'Frequenz-Grösse ansetzen
        F_VA_main.StB_TextBox_Temperatur.Text = "20"            'Temperatur ansetzen

        '======================================================================
        '======================================================================
        '==========  Table Auswertung ========================================= 
        '======================================================================
        '======================================================================

        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 24
        ' Each of the 24 rows gets label and unit from temp_array, both grey and read-only so only
        ' the value cell (cell 1) can be edited; the value is emptied so results of a previous
        ' specimen do not show until VA_UCTST_Auswertung fills them.
        For i = 1 To 24
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).Value = temp_array(i, 1)  'Darstellungs-Grösse
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray   ' Hintergrund-Farbe auf grau
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).ReadOnly = True  'keine Ueberschreibung erlauben!!
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Nothing                                 'Wert
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).Value = temp_array(i, 2)  'Einheit
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray   ' Hintergrund-Farbe auf grau
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).ReadOnly = True  'keine Ueberschreibung erlauben!!
        Next

        '======================================================================
        '======================================================================
        '==========  Table Erg-Zusammenfassung ================================
        '======================================================================
        '======================================================================
        F_VA_main.StB_Check_ErmF_T.Checked = False               'Temperaturcheckbox auf false ansetzen
        F_VA_main.StB_Check_ErmF_f.Checked = False

        ' ReDim without Preserve drops every summary entry collected before; only rows 0 to 2
        ' remain, row 1 holding labels and row 2 units for results 1 to 24. VA_UCTST_ErmF_Daten
        ' reads specimen entries from row 3 on and their count from (0, 1), so entries must be
        ' added again after a reload.
        ReDim VA_AWG_ZF_Erg(2, 24)      'Anzahl Elemente = 25 (1-24: Nr. Parameter)  
        VA_AWG_ZF_Erg(0, 2) = 24        'Anzahl Parameter
        ' The summary grid mirrors those two rows: 24 columns, grid row 0 the labels, row 1 the
        ' units, and column i - 1 for result i.
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 24
        For i = 1 To 24
            VA_AWG_ZF_Erg(1, i) = temp_array(i, 1)                                          'Parameter-Bez. einsetzen
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Value = temp_array(i, 1)   'Parameter-Bez. einsetzen in Table
            VA_AWG_ZF_Erg(2, i) = temp_array(i, 2)                                          'Einheit einsetzen
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Value = temp_array(i, 2)   'Einheit einsetzen in Table
        Next

        'Ansicht der Parameter aktualisieren
        If VA_AWG_ZF_Erg_Ansicht(0) <> 24 Then
            ReDim VA_AWG_ZF_Erg_Ansicht(24)     'Anzahl Elemente = 25 (0: Anzahl Elemente; Rest: Ansicht Parameter)
            VA_AWG_ZF_Erg_Ansicht(0) = 24
            For i = 1 To 24
                VA_AWG_ZF_Erg_Ansicht(i) = 0
            Next
        End If 'wenn noch nie definiert

        ' Flags 1, 7, 8, 14, 17, 18 and 22 are set after the reset check, so they are 1 on every
        ' load even if an earlier session cleared them.
        VA_AWG_ZF_Erg_Ansicht(1) = 1             'PK-Bez (wird immer angezeigt, Spalte 1 in Table)
        VA_AWG_ZF_Erg_Ansicht(7) = 1             'T (wird immer angezeigt, Spalte 7 in Table)
        VA_AWG_ZF_Erg_Ansicht(8) = 1             'f (wird immer angezeigt, Spalte 8 in Table)
        VA_AWG_ZF_Erg_Ansicht(14) = 1            'ε(v,100) (wird immer angezeigt, Spalte 14 in Table)
        VA_AWG_ZF_Erg_Ansicht(17) = 1            'Δσ(v) (wird immer angezeigt, Spalte 17 in Table)
        VA_AWG_ZF_Erg_Ansicht(18) = 1            'S(Mix,100) (wird immer angezeigt, Spalte 18 in Table)
        VA_AWG_ZF_Erg_Ansicht(22) = 1            'N(Makro) (wird immer angezeigt, Spalte 22 in Table)

        ' Called only after all flags are final, so the summary grid view is built from the flags
        ' as set above.
        VA_AWG_ZF_Ansicht(0, 0, F_VA_main)  'OBF-Ansicht der Daten in Table Auswertung Erg-Zf aktualisieren

        '======================================================================
        '======================================================================
        '     ==========  GUI-Ansicht aktualisieren  =========================== 
        '======================================================================
        '======================================================================
        VA_Panel_Ansicht(2) = 0                       'beide Ansichten löschen
        VA_Panel_Ansicht(1) = 0
        VA_UCTST_GUI_Ansicht(F_VA_main, 1)

        '  Toolbox aktualisieren
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False

    End Sub

    ''' <summary>
    ''' VA_UCST - GUI-Steuerung
    ''' =========================
    ''' 
    ''' Aufruf durch:   a) OBF
    ''' 
    ''' 
    ''' Aufrufende Sub():
    ''' ------------------
    ''' OBF_Steuerung
    ''' </summary>
    Sub VA_UCTST_GUI_Ansicht(ByRef F_VA_main As F_VA_main_,
                        ByVal temp_Panael_neu As Integer)
        '=================================================================================
        'PROZEDUR wird aufgerufen von: VA_Steuerung
        '=================================================================================

        '---------------------------------------------------------------------------------------------------
        ' lokale Variablen
        ' -----------------
        '             temp_Panel_neu    ... Ansicht auf dieses Panel schalten; 
        '                                            =1   ...  VA_AWT_Panel_VD (Versuchsdaten)
        '                                            =2   ...  VA_AWT_Panel_AWT (Auswertung)
        '                                            =3   ...   VA_AWT_Panel_ErgZF (Ergenisszusammenfassung)
        '                               ... zu dieser Prozedur

        '=======================
        '== Panel-Ansicht Auto-Update:
        '-----------------------------

        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)                           'Ansicht alt = Ansicht neu
        ' Slot 1 must take the previous new value before slot 2 is overwritten; in the other order
        ' old and new would be equal and nothing would be hidden. Example: going from panel 2 to 4
        ' gives (1) = 2, (2) = 4, so Panel_Auswertung and its toolbox are hidden and Button2 turns
        ' grey, then panel 4 is shown and Button4 turns light green.
        VA_Panel_Ansicht(2) = temp_Panael_neu                    'neue Panel-Ansicht - steht an 2. Stelle (1: alt / 2: neu)

        ' Only values 1 to 4 have a case; 0 (as after Form_load) or any other value hides nothing.
        ' Passing the panel already shown hides it and shows it again, so it ends visible.
        Select Case VA_Panel_Ansicht(1)                    'alte Panel-Ansicht für die Selektierung (Verschw./Anzeigen)
            Case 1                          'Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False
            Case 2                         'Auswertung
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False
                F_VA_main.Button2.BackColor = Color.Gainsboro
            Case 3                         'Ergebniszusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = Color.Gainsboro
            Case 4                         'Ermüdungsfunktion
                F_VA_main.Panel_SZSV_ErmFunktion.Visible = False
                F_VA_main.StB_Panel_ErmF.Visible = False
                F_VA_main.Button4.BackColor = Color.Gainsboro
        End Select

        Select Case VA_Panel_Ansicht(2)   'neue Panel-Ansicht zuschalten  
            Case 1                          'Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"
                F_VA_main.Button1.BackColor = Color.LightGreen
            Case 2                          'Auswertung
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = Color.LightGreen
            Case 3                          'Ergebniszusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Color.LightGreen
            Case 4                          'Ermüdungsfunktion
                F_VA_main.Panel_SZSV_ErmFunktion.Visible = True
                F_VA_main.StB_Panel_ErmF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ermüdung)"
                F_VA_main.Button4.BackColor = Color.LightGreen
        End Select

    End Sub

    ''' <summary>
    ''' With index 1 the four measurement charts and their empty parameter grids are rebuilt from
    ''' the raw samples in VA_MWD_Rohdaten and the per-cycle series in VA_MWD_Daten_long; with index
    ''' 2 Chart1 and Chart3 are redrawn from VA_MWD_Daten, the series VA_UCTST_Reg_Erm fits. Any
    ''' other index changes nothing. In each data array (0, 0) holds the row count and data rows
    ''' start at 1.
    ''' </summary>
    Sub VA_UCTST_Erm_DIA_MWD(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        '=================================================================================
        'FUNKTION wird aufgerufen von: VA_UCST_GUI_Ansicht
        '                                        VA_UCST_Reg_Erm
        '=================================================================================
        '---------------------------------------------------------------------------------------------------
        ' lokale Variablen
        ' -----------------
        '               temp_index   ... Index, welches Diagramm es zu erstellen gilt 
        '                                          = 1 ...  Messdaten (Regressionsdaten)
        '                                          = 2 ...  Regressionsfunktion  
        '---------------------------------------------------------------------------------------------------

        Dim i As Integer                'Zählindex für Schleifen
        ' In temp_WASP and temp_WAVK slot 1 is a running minimum and slot 2 a running maximum,
        ' each widened to a rounded axis limit.
        Dim temp_WASP As Double()
        Dim temp_WAVK As Double()
        Dim temp_zei_WSP As Long()      'Zeit Index Wert-Spitze

        ReDim temp_WASP(2)
        ReDim temp_WAVK(2)
        ReDim temp_zei_WSP(2)

        '##############################################
        '###   Regressionsdaten: F, ε, S(Mix), s(v) ###
        '##############################################

        'Table leeren
        '------------
        If temp_index = 1 Then
            ' The value cells of result rows 1 to 23 and the result chart are cleared when new
            ' measurement charts are drawn, so old evaluation numbers do not sit beside new
            ' curves.
            For i = 1 To 23
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Nothing      'Wert-Spalte leeren
            Next i
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If

        If temp_index = 1 Then
            Dim j0 As Integer
            Dim j1 As Long
            Dim j2 As Long
            Dim j As Long
            ' j0 is the active configuration row; its column 5 decides below how many deformation
            ' channels Chart3 shows.
            j0 = VA_PM_config(0, 3)
            ' Only samples whose column 2 lies within VA_MWD_Para(3) to VA_MWD_Para(4) count; j1
            ' and j2 record the first and last such row, and the range of column 1 over them
            ' becomes the X range of Chart1 and Chart3. Limits move outward to the next 0.1 step:
            ' 12.34 gives max (Round(123.4) + 1) / 10 = 12.4 and min (123 - 1) / 10 = 12.2.
            temp_WASP(1) = 100000       'Wert-Minimum auf hohen Wert setzen
            temp_WASP(2) = 0            'Wert-Maximum auf niedrigen Wert setzen
            j1 = 0
            j2 = 0
            For i = 1 To CInt(VA_MWD_Rohdaten(0, 0))           '1. Durchlauf: Werte-Maximum und -Minimum bestimmen
                j = VA_MWD_Rohdaten(i, 2)
                If j >= VA_MWD_Para(3) And j <= VA_MWD_Para(4) Then
                    If j1 = 0 Then
                        j1 = i
                    End If
                    j2 = i
                    If temp_WASP(2) < VA_MWD_Rohdaten(i, 1) Then
                        temp_WASP(2) = (Math.Round(VA_MWD_Rohdaten(i, 1) * 10) + 1) / 10
                    End If
                    If temp_WASP(1) > VA_MWD_Rohdaten(i, 1) Then
                        temp_WASP(1) = (Math.Round(VA_MWD_Rohdaten(i, 1) * 10) - 1) / 10
                    End If
                End If
            Next i
            ' With no sample in range, j2 = -1 makes every j1-to-j2 loop run zero times, and NaN
            ' limits return the axis to the chart's automatic scaling; the colon form keeps all
            ' three statements under the If.
            If j1 = 0 Then j2 = -1 : temp_WASP(1) = Double.NaN : temp_WASP(2) = Double.NaN

            ' Seven rows, a(1) to a(6) and R², with value cells emptied; grids 2 and 3 use the
            ' same layout, grid 4 has a(1) to a(5) and R².
            F_VA_main.DataGrid_RegPara_1.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(0).Value = "a(" & i & ")"
                F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(1).Value = Nothing
            Next i

            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(1).Value = Nothing

            F_VA_main.Chart1.Series.Clear()
            ' Series.Add with the number 0 creates a series named from it, which is renamed below
            ' once the language is known.
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2

            F_VA_main.Chart1.Series(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1  'deutsch
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_WASP(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_WASP(2)
            ' Column 1 is plotted against column 4 for rows j1 to j2, the rows that bounded the X
            ' axis.
            For i = j1 To j2
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Rohdaten(i, 1), VA_MWD_Rohdaten(i, 4))
            Next i

            'R²-Wertund Regressionsparameter einsetzen
            F_VA_main.DataGrid_RegPara_2.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(0).Value = "a(" & i & ")"
                F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(1).Value = Nothing
            Next i

            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = Nothing

            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = 0

            ' The X limit is the last row's column 1 rounded up to the next full thousand: 45678 \
            ' 1000 = 45, plus 1 is 46, times 1000 gives 46000. Chart4 and the result chart use the
            ' same rule.
            temp_WAVK(2) = Math.Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1) \ 1000 + 1) * 1000
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_WAVK(2)

            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart2.Series(0).BorderWidth = 2

            F_VA_main.Chart2.Series(0).Points.Clear()
            F_VA_main.Chart2.Series(0).Name = "ε(cum)"
            ' ε(cum) comes from column 8 and, in the second series, S(Mix) from column 5, both
            ' over column 1 of VA_MWD_Daten_long.
            For i = 1 To CInt(VA_MWD_Daten_long(0, 0))
                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten_long(i, 1), VA_MWD_Daten_long(i, 8))
            Next

            F_VA_main.Chart2.Series.Add(1)
            F_VA_main.Chart2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart2.Series(1).BorderWidth = 2

            F_VA_main.Chart2.Series(1).Points.Clear()
            F_VA_main.Chart2.Series(1).Name = "S(Mix)"
            ' S(Mix) goes on the secondary Y axis because, per the axis titles, it is in N/mm²
            ' while the primary axis shows ‰.
            F_VA_main.Chart2.Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
            For i = 1 To CInt(VA_MWD_Daten_long(0, 0))
                F_VA_main.Chart2.Series(1).Points.AddXY(VA_MWD_Daten_long(i, 1), VA_MWD_Daten_long(i, 5))
            Next

            'R²-Wertund Regressionsparameter einsetzen
            F_VA_main.DataGrid_RegPara_3.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(0).Value = "a(" & i & ")"
                F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(1).Value = Nothing
            Next i

            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(1).Value = Nothing


            F_VA_main.Chart3.Series.Clear()

            ' Chart3 takes the X range found for Chart1, so both charts cover the same span of
            ' samples.
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = temp_WASP(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_WASP(2)

            ' Column 5 of the active configuration row selects the channel set: 2 or 4 draws
            ' deformation columns 15 and 16, 3 or 5 draws 15 to 17. For any other value Chart3
            ' stays empty after the Clear above and its Y limits are not changed.
            If VA_PM_config(j0, 5) = 2 Or VA_PM_config(j0, 5) = 4 Then
                Dim j3 As Integer
                ' Y limits move outward to the next 0.001: 0.01234 gives max (Round(12.34) + 1) /
                ' 1000 = 0.013 and min (12 - 1) / 1000 = 0.011. The seeds ±1000 give way to the
                ' first reading that lies inside that band.
                temp_WAVK(1) = 1000
                temp_WAVK(2) = -1000
                For i = j1 To j2                                        '1. Durchlauf: Werte-Maximum und -Minimum bestimmen
                    For j3 = 15 To 16
                        If temp_WAVK(2) < VA_MWD_Rohdaten(i, j3) Then
                            temp_WAVK(2) = (Math.Round(VA_MWD_Rohdaten(i, j3) * 1000) + 1) / 1000
                        End If
                        If temp_WAVK(1) > VA_MWD_Rohdaten(i, j3) Then
                            temp_WAVK(1) = (Math.Round(VA_MWD_Rohdaten(i, j3) * 1000) - 1) / 1000
                        End If
                    Next j3
                Next i

                For i = 1 To 2
                    ' Series i - 1 plots column 14 + i, so series 0 shows column 15 and series 1
                    ' column 16; the name prefix depends on the language and ends with the channel
                    ' number i.
                    F_VA_main.Chart3.Series.Add(i - 1)
                    F_VA_main.Chart3.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart3.Series(i - 1).BorderWidth = 2
                    F_VA_main.Chart3.Series(i - 1).Points.Clear()
                    Select Case Prog_SPN_index                           'spracheabhängig
                        Case 1
                            F_VA_main.Chart3.Series(i - 1).Name = "IWA_" & i
                        Case 2
                            F_VA_main.Chart3.Series(i - 1).Name = "IDTV_" & i
                    End Select
                    Dim k As Long
                    For k = j1 To j2
                        F_VA_main.Chart3.Series(i - 1).Points.AddXY(VA_MWD_Rohdaten(k, 1), VA_MWD_Rohdaten(k, 14 + i))
                    Next
                Next i

                ' This comes after the loops, so with no sample in range the ±1000 seeds never
                ' reach the axis; NaN gives automatic scaling.
                If j1 = 0 Then temp_WAVK(1) = Double.NaN : temp_WAVK(2) = Double.NaN
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_WAVK(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_WAVK(2)
            End If

            ' Same as the two-channel branch, widened to a third channel in column 17; the two
            ' conditions exclude each other, so at most one branch runs.
            If VA_PM_config(j0, 5) = 3 Or VA_PM_config(j0, 5) = 5 Then
                Dim j3 As Integer
                temp_WAVK(1) = 1000
                temp_WAVK(2) = -1000
                For i = j1 To j2                                        '1. Durchlauf: Werte-Maximum und -Minimum bestimmen
                    For j3 = 15 To 17
                        If temp_WAVK(2) < VA_MWD_Rohdaten(i, j3) Then
                            temp_WAVK(2) = (Math.Round(VA_MWD_Rohdaten(i, j3) * 1000) + 1) / 1000
                        End If
                        If temp_WAVK(1) > VA_MWD_Rohdaten(i, j3) Then
                            temp_WAVK(1) = (Math.Round(VA_MWD_Rohdaten(i, j3) * 1000) - 1) / 1000
                        End If
                    Next j3
                Next i

                For i = 1 To 3
                    F_VA_main.Chart3.Series.Add(i - 1)
                    F_VA_main.Chart3.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart3.Series(i - 1).BorderWidth = 2
                    F_VA_main.Chart3.Series(i - 1).Points.Clear()
                    Select Case Prog_SPN_index                           'spracheabhängig
                        Case 1
                            F_VA_main.Chart3.Series(i - 1).Name = "IWA_" & i
                        Case 2
                            F_VA_main.Chart3.Series(i - 1).Name = "IDTV_" & i
                    End Select
                    Dim k As Long
                    For k = j1 To j2
                        F_VA_main.Chart3.Series(i - 1).Points.AddXY(VA_MWD_Rohdaten(k, 1), VA_MWD_Rohdaten(k, 14 + i))
                    Next
                Next i

                If j1 = 0 Then temp_WAVK(1) = Double.NaN : temp_WAVK(2) = Double.NaN
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_WAVK(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_WAVK(2)
            End If

            'R²-Wertund Regressionsparameter einsetzen
            F_VA_main.DataGrid_RegPara_4.RowCount = 6
            For i = 1 To 5
                F_VA_main.DataGrid_RegPara_4.Rows(i - 1).Cells(0).Value = "a(" & i & ")"
                F_VA_main.DataGrid_RegPara_4.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_4.Rows(i - 1).Cells(1).Value = Nothing
            Next i

            F_VA_main.DataGrid_RegPara_4.Rows(5).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_4.Rows(5).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_4.Rows(5).Cells(1).Value = Nothing

            F_VA_main.Chart4.Series.Clear()
            F_VA_main.Chart4.ChartAreas(0).AxisX.Minimum = 0

            temp_WAVK(2) = Math.Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1) \ 1000 + 1) * 1000
            F_VA_main.Chart4.ChartAreas(0).AxisX.Maximum = temp_WAVK(2)
            F_VA_main.Chart4.ChartAreas(0).AxisY.Minimum = 0

            F_VA_main.Chart4.Series.Add(0)
            F_VA_main.Chart4.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart4.Series(0).BorderWidth = 2

            F_VA_main.Chart4.Series(0).Points.Clear()
            F_VA_main.Chart4.Series(0).Name = "ER"
            ' ER comes from column 6 of VA_MWD_Daten_long, with X and Y starting at 0.
            For i = 1 To CInt(VA_MWD_Daten_long(0, 0))
                F_VA_main.Chart4.Series(0).Points.AddXY(VA_MWD_Daten_long(i, 1), VA_MWD_Daten_long(i, 6))
            Next

        End If

        '##############################################
        '###        Regressionsfunktion-Grafik      ###
        '##############################################

        If temp_index = 2 Then

            ' The X range now comes from column 1 of every row of VA_MWD_Daten with the same 0.1
            ' outward rounding; the minimum only moves below its seed of 1000 and the maximum only
            ' above 0.
            temp_WASP(1) = 1000         'Werte-Minimum definieren
            temp_WASP(2) = 0            'Werte-Maximum definieren

            For i = 1 To VA_MWD_Daten(0, 0)       '1. Durchlauf: Werte-Maximum und -Minimum bestimmen
                If temp_WASP(2) < VA_MWD_Daten(i, 1) Then
                    temp_WASP(2) = (Math.Round(VA_MWD_Daten(i, 1) * 10) + 1) / 10
                End If
                If temp_WASP(1) > VA_MWD_Daten(i, 1) Then
                    temp_WASP(1) = (Math.Round(VA_MWD_Daten(i, 1) * 10) - 1) / 10
                End If
            Next i

            ' Chart1 is rebuilt as one series of column 4 over column 1, replacing the raw-sample
            ' curve of index 1.
            F_VA_main.Chart1.Series.Clear()
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2

            F_VA_main.Chart1.Series(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1  'deutsch
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_WASP(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_WASP(2)
            For i = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(i, 1), VA_MWD_Daten(i, 4))
            Next i

            ' Chart3 drops the per-channel curves and shows one series s(v) from column 7, the
            ' column fitted by the third regression in VA_UCTST_Reg_Erm.
            F_VA_main.Chart3.Series.Clear()
            F_VA_main.Chart3.Series.Add(0)
            F_VA_main.Chart3.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart3.Series(0).BorderWidth = 2
            F_VA_main.Chart3.Series(0).Points.Clear()
            F_VA_main.Chart3.Series(0).Name = "s(v)"

            temp_WAVK(1) = 1000         'Werte-Minimum definieren
            temp_WAVK(2) = -1000        'Werte-Maximum definieren

            For i = 1 To VA_MWD_Daten(0, 0)       '1. Durchlauf: Werte-Maximum und -Minimum bestimmen
                If temp_WAVK(2) < VA_MWD_Daten(i, 7) Then
                    temp_WAVK(2) = (Math.Round(VA_MWD_Daten(i, 7) * 1000) + 1) / 1000
                End If
                If temp_WAVK(1) > VA_MWD_Daten(i, 7) Then
                    temp_WAVK(1) = (Math.Round(VA_MWD_Daten(i, 7) * 1000) - 1) / 1000
                End If
            Next i

            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_WAVK(1)
            F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_WAVK(2)

            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = temp_WASP(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_WASP(2)

            ' The Double loop counter serves directly as array index; Option Strict Off converts
            ' it to an integer index.
            For k As Double = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten(k, 1), VA_MWD_Daten(k, 7))
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens F_VA_RegPara modally; the settings come back in VA_Reg_Para, where column 1 of row k
    ''' switches fit k on and columns 2 and 3 give start and end points. Results go to row k of
    ''' VA_Reg_Koeff, slots 1 to 7 with slot 7 as R²: row 1 fits VA_MWD_Daten column 4, row 2 the
    ''' energy ratio, row 3 column 7, row 4 the VA_MWD_Regression_WP fit. Rows of fits left off stay
    ''' zero.
    ''' </summary>
    Sub VA_UCTST_Reg_Erm(ByRef temp_Error As Integer)
        '=================================================================================
        'FUNKTION wird aufgerufen von: VA_Daten_OK
        '=================================================================================
        '---------------------------------------------------------------------------------------------------
        ' lokale Variablen  
        ' -----------------
        '               temp_Error   ...  Fehler = 1; kein Fehler = 0 
        '---------------------------------------------------------------------------------------------------

        Dim F_VA_RegPara As New F_VA_RegPara_          'neue Form wird aufgesetzt
        ' temp_x and temp_y are sized to the row count of VA_MWD_Daten and filled from index 1,
        ' like the data rows.
        Dim temp_x As Double()
        Dim temp_y As Double()
        Dim i As Integer                                'Zählindex
        Dim temp_a As Integer                           'Startpunkt der selektierten Messdaten
        Dim temp_e As Integer                           'Endpunkt der selektierten Messdaten
        Dim temp_Koeff As Double()                      'tempörarer Regressionskoeffizienten-Vektor
        '                                               temp_Koeff(7) R² 

        ReDim temp_x(VA_MWD_Daten(0, 0))
        ReDim temp_y(VA_MWD_Daten(0, 0))
        ReDim temp_Koeff(7)
        ' VA_Reg_Koeff is re-dimensioned before the dialog, so earlier coefficients are gone even
        ' when the dialog is cancelled; rows 1 to 4 hold the fits and columns 0 to 7 their values.
        ReDim VA_Reg_Koeff(4, 7)

        ' Prog_Abfrage is cleared first so that only a dialog run that sets it to 1 lets the fits
        ' proceed; any other result returns temp_Error = 1 with VA_Reg_Koeff already all zero.
        Prog_Abfrage = 0
        F_VA_RegPara.ShowDialog()                                     'aufrufen, wo die Daten eingegeben werden müssen
        ' The form is disposed right after ShowDialog returns, so everything it collected has to
        ' be taken from the shared arrays, not from the form.
        F_VA_RegPara.Dispose()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        '####################
        '### Fest/Mix
        '####################

        If VA_Reg_Para(1, 1) = 1 Then
            ' x is column 1 and y column 4 of VA_MWD_Daten; temp_a and temp_e bound the points
            ' used, and VA_MWD_Para(1), shown as f [Hz] in VA_UCTST_Auswertung, is passed to
            ' SELMEVO_Reg_sin.
            For j As Double = 1 To VA_MWD_Daten(0, 0)                       'Testdaten definieren
                temp_x(j) = VA_MWD_Daten(j, 1)
                temp_y(j) = VA_MWD_Daten(j, 4)
            Next j

            'Parameter überschreiben/ bzw. einsetzen
            temp_a = VA_Reg_Para(1, 2)
            temp_e = VA_Reg_Para(1, 3)

            'tempörare Koeffizienten auf null setzen
            For i = 1 To 7
                temp_Koeff(i) = 0
            Next i

            Call SELMEVO_Reg_sin(temp_x, temp_y, temp_a, temp_e, VA_MWD_Para(1), temp_Koeff, temp_Error)

            ' Slots 1 to 7 are copied into row 1; slot 0 is not copied for this fit.
            For i = 1 To 7
                VA_Reg_Koeff(1, i) = temp_Koeff(i)
            Next i

        End If

        '#############################################
        '### Energy Ratio (folgt dem Trend)
        '#############################################

        If VA_Reg_Para(2, 1) = 1 Then
            ' The energy-ratio fit gets only a start point and no x or y arrays, so
            ' VA_MWD_Regression_ER works on data it reads itself.
            temp_a = VA_Reg_Para(2, 2)
            For i = 1 To 7
                temp_Koeff(i) = 0
            Next i

            Call VA_MWD_Regression_ER(temp_a, temp_Koeff, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(2, i) = temp_Koeff(i)
            Next i

        End If

        '####################
        '### Dis/Hom
        '####################

        If VA_Reg_Para(3, 1) = 1 Then
            ' The third fit reuses temp_x and temp_y, keeping column 1 as x and overwriting y with
            ' column 7.
            For j As Double = 1 To VA_MWD_Daten(0, 0)                       'Testdaten definieren
                temp_x(j) = VA_MWD_Daten(j, 1)
                temp_y(j) = VA_MWD_Daten(j, 7)
            Next j

            'Parameter überschreiben/bzw.einsetzen
            temp_a = VA_Reg_Para(3, 2)
            temp_e = VA_Reg_Para(3, 3)

            'tempörare Koeffizienten auf null setzen
            For i = 1 To 7
                temp_Koeff(i) = 0
            Next i

            Call SELMEVO_Reg_sin(temp_x, temp_y, temp_a, temp_e, VA_MWD_Para(1), temp_Koeff, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(3, i) = temp_Koeff(i)
            Next i
        End If

        '#######################################################
        '###         Launch / Windrows
        '#######################################################
        If VA_Reg_Para(4, 1) = 1 Then

            ' Like the energy-ratio fit, this one gets only a start point and the coefficient
            ' vector.
            temp_a = VA_Reg_Para(4, 2)

            'tempörare Koeffizienten auf null setzen
            For i = 1 To 7
                temp_Koeff(i) = 0
            Next i

            Call VA_MWD_Regression_WP(temp_a, temp_Koeff, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(4, i) = temp_Koeff(i)
            Next i
            ' Only this fit also keeps slot 0; VA_UCTST_Auswertung rounds it for result 23.
            VA_Reg_Koeff(4, 0) = temp_Koeff(0)

        End If

    End Sub

    ''' <summary>
    ''' Draws the energy-ratio fit on the result chart only when fit 2 was switched on; otherwise
    ''' the chart is just cleared. Series 0 is the fitted curve, series 1 a dotted vertical line at
    ''' the N(Makro) value shown in the result table.
    ''' </summary>
    Sub VA_UCTST_Erm_DIA_Erg(ByRef F_VA_main As F_VA_main_)

        Dim temp_Reg As Double()
        Dim temp_y As Double
        Dim temp_x0 As Long
        Dim temp_y0 As Long

        ReDim temp_Reg(6)

        F_VA_main.VA_AWT_chart_Erg.Series.Clear()

        '##########################################################################
        '### Regressionsfunktion Energy Ratio #####################################
        '##########################################################################
        If VA_Reg_Para(2, 1) = 1 Then
            ' Style and name are set on each call because Series.Clear above removed the previous
            ' series.
            F_VA_main.VA_AWT_chart_Erg.Series.Add(0)
            F_VA_main.VA_AWT_chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_chart_Erg.Series(0).BorderWidth = 2
            F_VA_main.VA_AWT_chart_Erg.Series(0).Color = Color.Red
            F_VA_main.VA_AWT_chart_Erg.Series(0).Name = "ER"

            ' Coefficients 1 to 5 of row 2 of VA_Reg_Koeff are copied into temp_Reg and evaluated
            ' with func_poly(4, N, temp_Reg) at each sampled N.
            ReDim temp_Reg(5)

            For i = 1 To 5
                temp_Reg(i) = VA_Reg_Koeff(2, i)
            Next i
            ' VA_MWD_Daten_long(0, 1) and (0, 2) give the N span of the curve. Spans over 30000
            ' are sampled every 1000 cycles, so 0 to 100000 gives 101 points instead of 100001;
            ' shorter spans use every cycle. With the step the last point may stop short of the
            ' end, e.g. 500 to 40000 ends at 39500.
            If VA_MWD_Daten_long(0, 2) - VA_MWD_Daten_long(0, 1) > 30000 Then
                For i = Int(VA_MWD_Daten_long(0, 1)) To Int(VA_MWD_Daten_long(0, 2)) Step 1000 'statt 1, 1000
                    temp_y = func_poly(4, i, temp_Reg)
                    F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(i, temp_y)
                Next i
            Else
                For i = Int(VA_MWD_Daten_long(0, 1)) To Int(VA_MWD_Daten_long(0, 2))
                    temp_y = func_poly(4, i, temp_Reg)
                    F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(i, temp_y)
                Next i
            End If

            ' X runs from 0 to the last cycle rounded up to the next thousand (45678 gives 46000),
            ' the same rule as Chart2 and Chart4.
            F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = 0
            F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = Math.Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1) \ 1000 + 1) * 1000

            F_VA_main.VA_AWT_chart_Erg.Series.Add(1)
            F_VA_main.VA_AWT_chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_chart_Erg.Series(1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            F_VA_main.VA_AWT_chart_Erg.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_chart_Erg.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_chart_Erg.Series(1).Name = ""

            ' Grid row 21 is result 22, N(Makro), written by VA_UCTST_Auswertung, so the marker
            ' needs that method to have run first.
            temp_x0 = CLng(F_VA_main.VA_AWT_DataGrid_Erg.Rows(21).Cells(1).Value)
            temp_y0 = func_poly(4, temp_x0, temp_Reg)

            ' Two points at the same x, from 0 up to the fitted value, draw the vertical marker;
            ' temp_y0 is a Long, so the fitted value is converted to a whole number.
            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(temp_x0, 0)
            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(temp_x0, temp_y0)

        End If

    End Sub

    ''' <summary>
    ''' Startsub-Prozedur in der Alle_Ergebnisse_berechnet & graphisch ausgegeben werden   
    ''' </summary>

    Sub VA_UCTST_ErmF_Daten(ByRef F_VA_main As F_VA_main_,
                                    ByRef temp_Error As Integer)
        '=================================================================================
        'FUNKTION wird aufgerufen von:  
        '=================================================================================
        '---------------------------------------------------------------------------------------------------
        ' lokale Variablen  
        ' -----------------
        Dim temp_Mf As Double
        ' The first tab is selected so the refreshed grid is what the user sees.
        Dim temp_f As Double
        Dim temp_T As Double
        Dim temp_f_soll As Double
        Dim temp_zaehler As Integer

        F_VA_main.TabControl_SZSV_ErmFunktion.SelectTab(0)      'auf Table "Versuchsdaten" setzen
        '#############################################################
        '### aktualisieren der Tabelle "Grenzmasse" 
        '#############################################################

        If VA_AWG_ZF_Erg(0, 1) <= 3 Then                                                                     'Abbruch-Bedingung: Anzahl versch Mischungen kleiner 4 (geht net)
            ' VA_AWG_ZF_Erg(0, 1) is the number of specimen entries; with three or fewer the
            ' method stops before the grid is touched, so the grid keeps its previous rows.
            temp_Error = 1
            Exit Sub ' Fehler!!
        End If

        ' The GrenzM grid is emptied here and not refilled in this method.
        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0

        '########################################################
        'aktualisieren der Tabelle "Ermüdungsfunktion"
        '########################################################

        temp_zaehler = 0
        ' Entry i sits in summary row i + 2, after the label and unit rows; its columns use result
        ' numbers, so 7 is T, 8 f, 14 ε(v,100) and 22 N(Makro).
        For i = 1 To VA_AWG_ZF_Erg(0, 1)                                                                    'Liste durchlaufen
            temp_Mf = VA_AWG_ZF_Erg(i + 2, 7)                                                              'Temperatur bestimmen
            temp_f = VA_AWG_ZF_Erg(i + 2, 8)                                                               'Frequenz bestimmen

            ' temp_zaehler rises once per entry with no skips, so grid row temp_zaehler - 1 always
            ' holds entry i; RowCount grows by one row per pass.
            temp_zaehler = temp_zaehler + 1                                                                 ' zählt Grenzmasse

            F_VA_main.VA_AWT_DataGrid_Erm.RowCount = temp_zaehler
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i, 1)   'überträgt die PK-Bez
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(0).ReadOnly = True                  'kein Ueberschreibrecht
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i, 7)   'T
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(1).ReadOnly = True                  'kein Ueberschreibrecht
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i, 8)   'f
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(2).ReadOnly = True                  'kein Ueberschreibrecht
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + i, 14)  'ε(v,100)
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(3).ReadOnly = True                  'kein Ueberschreibrecht
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(4).Value = VA_AWG_ZF_Erg(2 + i, 22)  'N_Makro
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(4).ReadOnly = True                  'kein Ueberschreibrecht
            ' Every row starts selected; the checks below can only clear the tick, so a row stays
            ' selected only if it passes each active filter and has a nonzero N_Makro. Example:
            ' with the temperature box ticked and 20 entered, a row measured at 10 °C is unticked.
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(5).Value = True                     'Auswahlkästchen
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(5).ReadOnly = False                 'Ueberschreibrecht

            If F_VA_main.StB_Check_ErmF_T.Checked = True Then                                                              'nur wenn die Temperaturbox angeklickt, 
                ' The box text is parsed on each pass and compared by exact equality with the
                ' entry's temperature.
                temp_T = Str2Val(F_VA_main.StB_TextBox_ErmF_T.Text)  'nur diese Temperatur einsetzbar auswählen; 
                If temp_Mf <> temp_T Then                                       'sonst = False
                    F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(5).Value = False
                End If 'if Temperatur ungleich
            End If 'if Temperatur

            ' The frequency filter works like the temperature filter; when both are ticked a row
            ' must match both to stay selected.
            If F_VA_main.StB_Check_ErmF_f.Checked = True Then                                                              'nur wenn die Frequenzbox angeklickt, 
                temp_f_soll = Str2Val(F_VA_main.StB_TextBox_ErmF_f.Text)  'nur diese Frequenz einsetzbar auswählen; 
                If temp_f <> temp_f_soll Then                                       'sonst = False
                    F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(5).Value = False
                End If 'if Frequenz ungleich
            End If 'if Frequenz

            ' Entries with N_Makro 0 are unselected; VA_UCTST_ErmF_bestimmen takes log10 of
            ' N_Makro, which is not finite for 0.
            If VA_AWG_ZF_Erg(2 + i, 22) = 0 Then
                F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp_zaehler - 1).Cells(5).Value = False
            End If

        Next 'i für alle entzureffenden Grenzmassmischungen

        ' Diagramm der Ermüdung löschen
        F_VA_main.VA_AWT_Chart_Erm.Series.Clear()

        ' Table der Regressionsfunktion R²-Wert leeren
        F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount = 0

    End Sub

    ''' <summary>
    ''' Index 1 plots the ticked (ε(v,100), N_Makro) pairs of the fatigue grid on log-log axes;
    ''' index 2 adds or refreshes the fitted curve from k and n in the parameter grid, so
    ''' VA_UCTST_ErmF_bestimmen must have filled that grid first. Series 0 holds the points and
    ''' series 1 the fit, and a count of two series is how index 1 recognises an earlier fit.
    ''' </summary>
    Sub VA_UCTST_ErmF_DIA(ByRef F_VA_main As F_VA_main_,
                                  ByVal temp_index As Integer,
                                  ByRef temp_Error As Integer)
        '=================================================================================
        'FUNKTION wird aufgerufen von: VA_UCTST_GUI_Ansicht
        '                                        VA_UCST_ErmF_bestimmen
        '=================================================================================
        '---------------------------------------------------------------------------------------------------
        ' lokale Variablen
        ' -----------------
        '               temp_index   ... Index, welches Diagramm es zu erstellen gilt 
        '                                          = 1 ...  Messdaten (Regressionsdaten)
        '                                          = 2 ...  Regressionsfunktion  
        '---------------------------------------------------------------------------------------------------

        Dim temp_Data As Double(,) = New Double(1, 2) {}
        ' Index 0 of temp_eps and temp_N stays free; points 1 to 3 are used.
        Dim temp_eps(3) As Double
        Dim temp_N(3) As Double
        Dim temp_NMin As Integer                'Anzahl Zeilen der Tabelle
        Dim temp_Count As Integer               'Anzahl ausgewerteter Datensaetze
        Dim temp_Reg As Double()

        ReDim temp_Reg(2)

        '###########################################
        '### Messdaten (Regressionsdaten) ##########
        '###########################################
        If temp_index = 1 Then
            ' A first pass only counts ticked rows to size temp_Data; a second pass copies them.
            ' Cell 5 holds a Boolean compared with True under late binding.
            temp_NMin = F_VA_main.VA_AWT_DataGrid_Erm.RowCount
            temp_Count = 0
            For i = 1 To temp_NMin
                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then
                    temp_Count = temp_Count + 1
                End If
            Next

            ' Two series mean a fit was drawn before; its k, n and R² values are blanked and the
            ' R² colour reset, since the point set may now differ from the one they were fitted
            ' to. The Series.Clear below runs only if at least three rows are ticked.
            If F_VA_main.VA_AWT_Chart_Erm.Series.Count = 2 Then                            'Rücksetzung vom Chart & Table
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value = Nothing     'table löschen
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.White
            End If

            ' Fewer than three ticked rows stop the method with temp_Error = 1 before the chart is
            ' cleared.
            If temp_Count < 3 Then
                '##############################################################
                temp_Error = 1                   'Error - Auswertung abgebrochen
                '##############################################################
                Exit Sub '>>>>>>>>>>>>>>>>>>>>>>>
            End If
            ' temp_Data gets one row per ticked row plus row 0; column 1 takes ε(v,100), column 2
            ' N_Makro.
            ReDim temp_Data(temp_Count, 2)
            temp_Count = 0
            For i = 1 To temp_NMin       'Anzahl der ausgewerteten Datensätze bestimmen ( alle die auf True gesetzt)
                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then
                    temp_Count = temp_Count + 1
                    temp_Data(temp_Count, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(3).Value
                    temp_Data(temp_Count, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(4).Value
                End If
            Next

            F_VA_main.VA_AWT_Chart_Erm.Series.Clear()                                      'Chart - Datenpunkte setzen
            F_VA_main.VA_AWT_Chart_Erm.Series.Add(0)
            F_VA_main.VA_AWT_Chart_Erm.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
            F_VA_main.VA_AWT_Chart_Erm.Series(0).BorderWidth = 1
            F_VA_main.VA_AWT_Chart_Erm.Series(0).Color = Color.Blue
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerSize = 10
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerBorderWidth = 1
            ' BubbleMaxSize=2 limits the largest bubble to 2 percent of the chart area.
            F_VA_main.VA_AWT_Chart_Erm.Series(0).CustomProperties = "BubbleMaxSize=2"
            F_VA_main.VA_AWT_Chart_Erm.Series(0).Name = "VD"

            ' Both axes are logarithmic, ε from 0.01 to 1.01 ‰ and N from 10 to 10^7; logarithmic
            ' axes need positive limits, and a law N = k·ε^n becomes a straight line in this view.
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Minimum = 0.01
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Maximum = 1.01
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Minimum = 10
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Maximum = 10000000

            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.IsLogarithmic = True
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.IsLogarithmic = True

            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.MinorGrid.Enabled = True   'kleine Gitter einschalten
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.MinorGrid.Interval = 1
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.MinorGrid.LineColor = Color.Gray
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.MinorGrid.Enabled = True   'kleine Gitter einschalten
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.MinorGrid.Interval = 1
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.MinorGrid.LineColor = Color.Gray

            ' Points go in as (ε, N), X strain and Y cycles, matching the axis titles set in
            ' Form_load.
            For i = 1 To temp_Count
                F_VA_main.VA_AWT_Chart_Erm.Series(0).Points.AddXY(temp_Data(i, 1), temp_Data(i, 2))
            Next
        End If

        ' Graphische Darstellung der Regressionsfunktion der Ermüdungsfunktion
        '#######################################################################
        '### Regressionsfunktion Ermüdung ######################################
        '#######################################################################
        If temp_index = 2 Then

            ' The fit series is added on first use and only emptied afterwards, so repeated fits
            ' reuse series 1 instead of stacking curves.
            If F_VA_main.VA_AWT_Chart_Erm.Series.Count < 2 Then
                F_VA_main.VA_AWT_Chart_Erm.Series.Add(1) 'Chart - Datenpunkte setzen
            Else
                F_VA_main.VA_AWT_Chart_Erm.Series(1).Points.Clear()                    'Chart - Datenpunkte löschen!!!
            End If

            ' Style is set on every call because the series may have just been added.
            F_VA_main.VA_AWT_Chart_Erm.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_Chart_Erm.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_Chart_Erm.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_Chart_Erm.Series(1).Name = "Reg"

            ' k and n are read back from the displayed grid, so the curve uses the values rounded
            ' to six decimals in VA_UCTST_ErmF_bestimmen.
            temp_Reg(1) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value
            temp_Reg(2) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value

            ' Three strains suffice because the law is a straight line on the log-log axes.
            ' Example: k = 100 and n = -3 give N = 100 · 0.1^-3 = 100000 at ε = 0.1.
            temp_eps(1) = 0.03   'bei der Berechnung zugrunde liegende Werte festsetzen
            temp_eps(2) = 0.1
            temp_eps(3) = 0.3

            For i = 1 To 3      '3 Datenpunkte werden je Kurve aufgezeichnet
                temp_N(i) = temp_Reg(1) * temp_eps(i) ^ temp_Reg(2)
                F_VA_main.VA_AWT_Chart_Erm.Series(1).Points.AddXY(temp_eps(i), temp_N(i))
            Next

            ' The diagram tab is selected only after the curve is drawn.
            F_VA_main.TabControl_SZSV_ErmFunktion.SelectTab(1)      'auf Table "Diagramm" setzen

        End If

    End Sub

    ''' <summary>
    ''' Dient der Berechnung der Ermüdungsfunktion
    ''' </summary>
    ''' <remarks>
    ''' Wird aufgerufen von: F_VA_main..VA_AWT_DataGrid_Erm_CellValueChanged
    ''' </remarks>
    Sub VA_UCTST_ErmF_bestimmen(ByRef F_VA_main As F_VA_main_,
                                        ByRef temp_Error As Integer)
        '=================================================================================
        'FUNKTION wird aufgerufen von: F_VA_main..VA_AWT_DataGrid_Erm_CellValueChanged
        '                          
        '=================================================================================
        Dim temp_Data(,) As Double
        ' Ticked rows of the fatigue grid are fitted to N = k · ε^n by a straight-line regression
        ' of log10 N over log10 ε; k, n and R² go to the three rows of the parameter grid.
        Dim temp_x() As Double
        Dim temp_y() As Double
        Dim temp_z() As Double
        Dim temp_NMin As Integer
        Dim temp_Count As Integer
        Dim temp_Reg As Double()

        ' These small ReDims only give the arrays a shape; each is re-dimensioned once the number
        ' of ticked rows is known.
        ReDim temp_Data(1, 2)
        ReDim temp_x(1)
        ReDim temp_y(1)
        ReDim temp_z(1)
        ReDim temp_Reg(1)
        temp_NMin = F_VA_main.VA_AWT_DataGrid_Erm.RowCount
        temp_Count = 0
        For i = 1 To temp_NMin
            If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then
                temp_Count = temp_Count + 1
            End If
        Next

        ' Same three-point minimum as VA_UCTST_ErmF_DIA; with fewer points the parameter grid
        ' keeps its previous contents.
        If temp_Count < 3 Then
            '##############################################################
            temp_Error = 1          'Error - Auswertung abgebrochen
            '##############################################################

            Exit Sub '>>>>>>>>>>>>>>>>>>>>>>>
        End If

        ' Second pass: ticked rows are copied in grid order into rows 1 to temp_Count, and Option
        ' Strict Off converts the cell values to Double.
        ReDim temp_Data(temp_Count, 2)
        temp_Count = 0
        For i = 1 To temp_NMin       'Anzahl der ausgewerteten Datensätze bestimmen ( alle die auf True gesetzt)
            If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then             'Kriterium True
                temp_Count = temp_Count + 1
                temp_Data(temp_Count, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(3).Value  'ε(v,100)
                temp_Data(temp_Count, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(4).Value  'N_Makro
            End If
        Next

        'Regressionsart festsetzen
        VA_Reg_GM_HK(3) = 1                 'Log_Log

        'Daten umdefinieren (umkodieren)       
        ReDim temp_x(temp_Count)
        ReDim temp_y(temp_Count)
        ReDim temp_z(temp_Count)
        '###############################
        '### Logarithmische Regression
        '###############################
        For i = 1 To temp_Count
            ' Both values are taken as log10, so ε(v,100) and N_Makro must be positive; log10 of 0
            ' or a negative value is not finite.
            temp_x(i) = Math.Log10(temp_Data(i, 1))          'Messdaten auf log skalieren
            temp_y(i) = Math.Log10(temp_Data(i, 2))          'Messdaten auf log skalieren
        Next i

        ' temp_Reg gets slots 0 to 3; Reg_Poly, called with 1, fills slots 1 and 2 as the line z =
        ' temp_Reg(1)·x + temp_Reg(2) below uses them, slope in 1 and intercept in 2. Slot 0 takes
        ' R² and slot 3 holds the slope during the swap.
        temp_Reg = New Double(3) {}                                               '1. Durchlauf: Rück-Rechnung der Parameter
        Call Reg_Poly(temp_Count, 1, temp_x, temp_y, temp_Reg)


        'R²-Wert bestimmen
        ReDim temp_z(temp_Count)
        ' temp_z is the fitted log10 N at each point; R_quad compares it with the measured log10
        ' N, so R² is that of the log-log line.
        For i = 1 To temp_Count
            temp_z(i) = temp_Reg(1) * temp_x(i) + temp_Reg(2) 'Reg-Gerade
        Next i
        temp_Reg(0) = R_quad(temp_y, temp_z, temp_Count)

        ' The slope is saved so intercept and slope can become k and n: log N = b + m·log ε means
        ' N = 10^b · ε^m, so k = 10^b and n = m. Example: m = -3 and b = 2 give k = 100, n = -3.
        temp_Reg(3) = temp_Reg(1)       'Rücksetzung der inversen Koeffizienten
        temp_Reg(1) = 10 ^ temp_Reg(2)
        temp_Reg(2) = temp_Reg(3)

        'R²-Wert bestimmen
        temp_Reg(0) = R_quad(temp_y, temp_z, temp_Count)

        'Table- Parameter ausgeben
        F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount = 3
        ' Rows are fixed by position, 0 = k, 1 = n, 2 = R²; VA_UCTST_ErmF_DIA reads rows 0 and 1,
        ' and VA_UCTST_ErmF_speichern stores cell 1 of each row.
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(0).Value = "k"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        ' k and n are stored as numbers rounded to six decimals, and the curve in
        ' VA_UCTST_ErmF_DIA is drawn from these rounded values.
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value = Math.Round(temp_Reg(1), 6)
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(0).Value = "n"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value = Math.Round(temp_Reg(2), 6)
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(0).Value = "R²"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
        ' R² is stored as text with three decimals (format "n3", separators following the current
        ' culture), unlike k and n.
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Value = temp_Reg(0).ToString("n3")
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

        ' Error: R² zu klein
        If temp_Reg(0) <= 0.7 Then
            ' An R² of 0.7 or lower marks the cell red and reports error 311 in the current
            ' language; k and n stay in the grid.
            F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.Red
            Call E_VA.E_VA_Error(311, Prog_SPN_index)
            Exit Sub '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        Else
            ' Otherwise any red mark left by an earlier weak fit is cleared.
            F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.White
        End If

    End Sub

    '''<summary>
    ''' speichert die select. Messdaten für Ermüdungsfunktion auf File
    '''</summary>
    Public Sub VA_UCTST_ErmF_speichern(ByRef F_VA_main As F_VA_main_)
        '=================================================================================
        'FUNKTION wird aufgerufen von: F_VA_main_ ..StB_Button_ErmF_Para_uebernehmen_Click
        '=================================================================================

        '############################
        '### Table definieren #######
        '############################
        Dim temp_data(,) As Object = New Object(6, 6) {}   '7 Spalten: Auswahlkriterium | PK-Bez | T | f | ε(v,100) | N_Makro
        ' temp_data starts as a blank 7 × 7 Object array and is replaced only when both grids have
        ' rows, so with an empty grid the blank array is what gets saved.
        Dim temp_n As Integer
        Dim temp_m As Integer

        '############################
        '### Table auslesen #########
        '############################
        If F_VA_main.VA_AWT_DataGrid_Erm.RowCount <> 0 AndAlso F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount <> 0 Then

            ' Abspeicherung der GridData | free Spalte auf 0
            temp_n = F_VA_main.VA_AWT_DataGrid_Erm.RowCount         'Anzahl Zeilen Table ErmF pro Zeile eine Mischung
            temp_m = F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount    'Anzahl Zeilen Table Para; 3 Zeilen = k | n | R²

            ' Sized to the larger row count because rows 1 to n carry grid data in columns 1 to 6
            ' while rows 1 to m carry parameter values in column 0 of the same array. Example: 6
            ' specimens and 3 parameters give a 7 × 7 array whose rows 1 to 3 hold k, n and R² in
            ' column 0.
            If temp_n >= temp_m Then
                ReDim temp_data(temp_n, 6)      '7 Spalten: Auswahlkriterium | PK-Bez | T | f | ε(v,100) | N_Makro
            Else
                ReDim temp_data(temp_m, 6)
            End If

            '############################################################################
            '### Kriterienanzahl und Parameterzahl einspeichern #########################
            '############################################################################
            temp_data(0, 0) = temp_n            'Anzahl Kriterien
            temp_data(0, 1) = temp_m            'Anzahl Para

            ' Columns 1 to 5 take grid cells 0 to 4 as they are, without conversion.
            For i = 1 To temp_n 'alle Datensätze mit Kriterium übertragen
                temp_data(i, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(0).Value      'PK-Bez
                temp_data(i, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(1).Value      'T
                temp_data(i, 3) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(2).Value      'f
                temp_data(i, 4) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(3).Value      'ε(v,100)
                temp_data(i, 5) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(4).Value      'N_Makro
                ' The tick is stored as 1 or 0 in column 6.
                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then         'Auswahl-True
                    temp_data(i, 6) = 1
                Else
                    temp_data(i, 6) = 0
                End If

            Next i

            For i = 1 To temp_m     'Übergabe l'Wert von 3 Para
                ' R² arrives as the formatted text written by VA_UCTST_ErmF_bestimmen, k and n as
                ' numbers.
                temp_data(i, 0) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(i - 1).Cells(1).Value      'l'Wert
            Next i

        End If ' nur wenn Daten für Abspeicherung vorliegen

        ' The save runs in every case, also when the If above was skipped, with VA_AWG_config(0,
        ' 0) as first argument.
        Call VA_AWG_ErmF_speichern(VA_AWG_config(0, 0), temp_data)

    End Sub

    ''' <summary>
    ''' Result list of the uniaxial cyclic tension stress test (TP Asphalt-StB Teil 46 B), the 24
    ''' values of VA_UCTST_Form_load: stresses σ = F / A, strain ε(v,100) = Δs(v) / measuring base and
    ''' stiffness S(Mix,100) = Δσ(v) / ε(v,100) of the evaluated load cycle range, then from
    ''' VA_MWD_Daten_long the last cycle N(F), the cycle N(f/50) where the stiffness (column 5) has
    ''' fallen to half its first value, N(Makro) at the maximum of the energy ratio fit, N(WP) of
    ''' the turning point fit (VA_Reg_Koeff(4, 0)) and the mean stiffness change per cycle ΔS(Mix).
    ''' </summary>
    Sub VA_UCTST_Auswertung(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' All values are first gathered in Erg(1..24) and written to the grid only at the end, so
        ' an early exit leaves the grid as it was.
        Dim A, MB, a0, dF, ds_v, eps_v As Double
        Dim n As Integer
        Dim S_0, N_50 As Double
        Dim Erg(24) As Object

        ' MB is read from column 6 of the active configuration row and falls back to
        ' VA_MWD_PKDat(3) when not positive; dF and ds_v are entries 1 and 3 of
        ' VA_Reg_Doppelamplitude, the same indices as the fits of VA_Reg_Koeff rows 1 and 3.
        A = VA_PK_Querschnitt()
        MB = Str2Val(VA_PM_config(VA_PM_config(0, 3), 6))
        If MB <= 0 Then MB = Str2Val(VA_MWD_PKDat(3))
        dF = VA_Reg_Doppelamplitude(1)
        ds_v = VA_Reg_Doppelamplitude(3)
        ' A non-positive section or base, or a zero amplitude, would divide by zero or give
        ' meaningless values below, so the method stops with temp_Error = 1.
        If A <= 0 Or MB <= 0 Or dF = 0 Or ds_v = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        ' a0, coefficient 1 of the first fit, is used as the centre of the ±dF/2 swing in results
        ' 15 and 16.
        a0 = Str2Val(VA_Reg_Koeff(1, 1))
        ' Strain in ‰: ds_v = 0.01 mm over MB = 100 mm gives 0.01 / 100 · 1000 = 0.1 ‰.
        eps_v = ds_v / MB * 1000

        Erg(1) = VA_MWD_PKDat(1)
        Erg(2) = VA_MWD_PKDat(3)
        Erg(3) = VA_MWD_PKDat(4)
        Erg(4) = VA_MWD_PKDat(5)
        Erg(5) = MB
        Erg(6) = Str2Val(VA_MWD_PKDat(2))
        ' T is rounded to one decimal; f comes from VA_MWD_Para(1), the same value passed to
        ' SELMEVO_Reg_sin.
        Erg(7) = Math.Round(Str2Val(VA_MWD_Para(2)), 1)
        Erg(8) = Str2Val(VA_MWD_Para(1))
        Erg(9) = VA_LW_Bereich_Text()
        Erg(10) = Math.Round(dF, 1)
        ' Results 11 and 13 are slot 7, the R², of fits 1 and 3 in VA_Reg_Koeff.
        Erg(11) = Math.Round(Str2Val(VA_Reg_Koeff(1, 7)), 4)
        Erg(12) = Math.Round(ds_v, 5)
        Erg(13) = Math.Round(Str2Val(VA_Reg_Koeff(3, 7)), 4)
        Erg(14) = Math.Round(eps_v, 4)
        ' Example with A = 2500 mm², dF = 1000 N and a0 = 600 N: σ(u) = (600 - 500) / 2500 = 0.04,
        ' σ(o) = 1100 / 2500 = 0.44 and Δσ(v) = 0.4 N/mm².
        Erg(15) = Math.Round((a0 - dF / 2) / A, 4)
        Erg(16) = Math.Round((a0 + dF / 2) / A, 4)
        Erg(17) = Math.Round(dF / A, 4)
        ' Dividing by ε / 1000 turns ‰ into a plain ratio: 0.4 / (0.1 / 1000) = 4000 N/mm².
        Erg(18) = Math.Round(dF / A / (eps_v / 1000), 0)
        Erg(19) = Math.Round(VA_Reg_Phasenverschiebung(1, 3), 4)

        ' Results 20 to 24 need the per-cycle series; with no rows they stay empty in the grid.
        n = VA_MWD_Daten_long(0, 0)
        If n > 0 Then
            ' N(F) is the cycle number in column 1 of the last row.
            Erg(20) = VA_MWD_Daten_long(n, 1)
            S_0 = 0
            ' N_50 defaults to the last cycle, so a specimen whose stiffness never halves reports
            ' its final N.
            N_50 = VA_MWD_Daten_long(n, 1)
            For i = 1 To n
                ' S_0 is the first positive stiffness in column 5, and the halving test only
                ' starts once it is known. Example: stiffness 8000, 6000, 3900 at N = 100, 200,
                ' 300 gives S_0 = 8000 and N(f/50) = 300, the first row at or below 4000.
                If S_0 = 0 And VA_MWD_Daten_long(i, 5) > 0 Then S_0 = VA_MWD_Daten_long(i, 5)
                If S_0 > 0 And VA_MWD_Daten_long(i, 5) > 0 And VA_MWD_Daten_long(i, 5) <= S_0 / 2 Then
                    N_50 = VA_MWD_Daten_long(i, 1)
                    Exit For
                End If
            Next i
            Erg(21) = N_50
            ' N(Makro) and N(WP) are filled only for fits switched on in VA_UCTST_Reg_Erm;
            ' otherwise their cells stay empty.
            If VA_Reg_Para(2, 1) = 1 Then Erg(22) = VA_ER_N_Makro()
            If VA_Reg_Para(4, 1) = 1 Then Erg(23) = Math.Round(Str2Val(VA_Reg_Koeff(4, 0)), 0)
            ' ΔS(Mix) is the slope between first and last row, e.g. (4000 - 8000) / (10100 - 100)
            ' = -0.4 per cycle; equal N at both ends leaves it empty instead of dividing by zero.
            If VA_MWD_Daten_long(n, 1) > VA_MWD_Daten_long(1, 1) Then
                Erg(24) = (VA_MWD_Daten_long(n, 5) - VA_MWD_Daten_long(1, 5)) / (VA_MWD_Daten_long(n, 1) - VA_MWD_Daten_long(1, 1))
            End If
        End If

        ' Grid row i - 1 takes result i, the numbering set by temp_array in VA_UCTST_Form_load;
        ' VA_UCTST_Erm_DIA_Erg later reads result 22 from row 21.
        For i = 1 To 24
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Erg(i)
        Next i
        ' temp_Error is reset to 0 only on this successful path.
        temp_Error = 0
    End Sub

End Module
