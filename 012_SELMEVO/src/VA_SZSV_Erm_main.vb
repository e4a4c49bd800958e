' Drives the fatigue-test evaluation on the main form: it sets captions and default state,
' switches between four panels, plots raw and processed measurements, runs the chosen regressions,
' and fits a fatigue function N = k·ε^n to the selected tests before writing it to a material
' database and a text file. The procedures pass almost no data as arguments and instead share
' module-wide arrays: VA_MWD_Rohdaten, VA_MWD_Daten and VA_MWD_Daten_long hold the measurements,
' VA_Reg_Para and VA_Reg_Koeff the regression choices and coefficients, and VA_AWG_ZF_Erg the
' summary of all evaluated tests. The grids on the form also serve as storage, because later steps
' read values back out of them instead of recomputing them. VA_SZSV_Erm_Form_load prepares the
' captions, row layout and panel state that the others rely on. The fatigue steps build on each
' other in the order VA_SZSV_ErmF_Daten, VA_SZSV_ErmF_DIA with 1, VA_SZSV_ErmF_bestimmen,
' VA_SZSV_ErmF_DIA with 2, and then storing or saving.
Imports AD_0
Imports AD_1
Imports AD_DatVerw
Imports AD_Error

''' <summary>
''' The module keeps no fields of its own; every procedure works on the form passed by reference and
''' on arrays declared elsewhere, so state survives between calls only in those arrays and in the
''' form's controls.
''' </summary>
Module VA_SZSV_Erm_main


    ''' <summary>
    ''' Prog_SPN_index chooses the language, with 1 for German and 2 for English; any other value
    ''' leaves the captions as they were and leaves every entry of x as Nothing, so the result grid
    ''' and the summary arrays then receive empty names and units. The later steps (default load
    ''' cycle windows, result grid, summary arrays, view flags, panel switch, toolbox buttons) run
    ''' in every case.
    ''' </summary>
    Sub VA_SZSV_Erm_Form_load(ByRef F_VA_main As F_VA_main_)
        ' Column 1 holds the caption and column 2 the unit of each of the 25 result entries; row 0
        ' and column 0 stay unused. The same table feeds the result grid, the summary grid and
        ' VA_AWG_ZF_Erg, so adding an entry means changing every hard-coded 25 further down as
        ' well.
        Dim x(25, 2) As String

        ' Elemente ausblenden
        SELMEVO_OBF_Steuerung.SELMEVO_OBF_Elemente_ausblenden(F_VA_main)
        ' Buttons einblenden
        F_VA_main.Button1.Visible = True : F_VA_main.Button1.BackColor = Color.Gainsboro
        F_VA_main.Button2.Visible = True : F_VA_main.Button2.BackColor = Color.Gainsboro
        F_VA_main.Button3.Visible = True : F_VA_main.Button3.BackColor = Color.Gainsboro
        F_VA_main.Button4.Visible = True : F_VA_main.Button4.BackColor = Color.Gainsboro
        ' TabControl einblenden
        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.TabControl_3.Visible = True
        F_VA_main.TabControl_4.Visible = True
        ' Toolbox einblenden
        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True
        ' Both fatigue filters start ticked, so VA_SZSV_ErmF_Daten compares each test's
        ' temperature and frequency with the ErmF text boxes unless the user unticks them; the
        ' button for taking parameters over starts disabled.
        F_VA_main.StB_Check_ErmF_T.Checked = True
        F_VA_main.StB_Check_ErmF_f.Checked = True
        F_VA_main.StB_Button_ErmF_Para_uebernehmen.Enabled = False

        ' Elemente beschriften
        Select Case Prog_SPN_index
            Case 1
                F_VA_main.Button1.Text = "Versuchsdaten" : F_VA_main.Button2.Text = "Auswertung" : F_VA_main.Button3.Text = "Ergebniszusammenfassung" : F_VA_main.Button4.Text = "Ermüdungsfunktion"
                ' Datensicht Versuchsdaten
                F_VA_main.TabControl_1.TabPages(0).Text = "vertikale Kraft" : F_VA_main.TabControl_1.TabPages(1).Text = "Regressionsparameter"
                ' Clearing the series of each chart drops curves of an earlier test, so the form
                ' starts with empty charts whose axis titles already match the language.
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]" : F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Zeit t [s]" : F_VA_main.Chart1.Series.Clear()
                F_VA_main.TabControl_2.TabPages(0).Text = "horizontale Verformung" : F_VA_main.TabControl_2.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Verformung s(h) [mm]" : F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Zeit t [s]" : F_VA_main.Chart2.Series.Clear()
                F_VA_main.TabControl_3.TabPages(0).Text = "vertikale Verformung" : F_VA_main.TabControl_3.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Verformung s(v) [mm]" : F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Zeit t [s]" : F_VA_main.Chart3.Series.Clear()
                F_VA_main.TabControl_4.TabPages(0).Text = "Energy Ratio" : F_VA_main.TabControl_4.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart4.ChartAreas(0).AxisY.Title = "Energy Ratio ER [E*N] *10^3" : F_VA_main.Chart4.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]" : F_VA_main.Chart4.Series.Clear()

                ' Datensicht Auswertung - Ergebnis
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Energy Ratio ER [E*N]" : F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]" : F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Darst.-Grösse" : F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Wert" : F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Einheit"

                ' 1. Namen Richtig Übernehmen
                ' PK-Bez, T, f, PK-Dia, PK-Höhe, Raumdichte, LW_Bereich, F_Max, F_min, R2_F, Wegaufn_v, R2_sv, Wegaufn_h, R2_sh, Spannung_u, Spannung_o, Spannung_h, My, Epsilon_h, E-Modul_h, Epsilon_Pl, Winkel1, Winkel2, N_Makro, N_End
                ' 25 Stellen
                x(1, 1) = "PK-Bez." : x(1, 2) = "[-]"
                x(2, 1) = "T" : x(2, 2) = "[°C]"
                x(3, 1) = "f" : x(3, 2) = "[Hz]"
                x(4, 1) = "PK.-Höhe" : x(4, 2) = "[mm]"
                x(5, 1) = "PK.-Durchm." : x(5, 2) = "[mm]"
                x(6, 1) = "Raumdichte" : x(6, 2) = "[g/cm³]"
                x(7, 1) = "LW-Bereich" : x(7, 2) = "[-]"
                x(8, 1) = "ΔF" : x(8, 2) = "[N]"
                x(9, 1) = "R² (F)" : x(9, 2) = "[-]"
                x(10, 1) = "Δs(v)" : x(10, 2) = "[mm]"
                x(11, 1) = "R² (sv)" : x(11, 2) = "[-]"
                x(12, 1) = "Δs(h)" : x(12, 2) = "[mm]"
                x(13, 1) = "R² (sh)" : x(13, 2) = "[-]"
                x(14, 1) = "σ(u)" : x(14, 2) = "[N/mm²]"
                x(15, 1) = "σ(o)" : x(15, 2) = "[N/mm²]"
                x(16, 1) = "Δσ(h)" : x(16, 2) = "[N/mm²]"
                x(17, 1) = "μ" : x(17, 2) = "[-]"
                x(18, 1) = "ε(h)" : x(18, 2) = "[‰]"
                x(19, 1) = "E-Modul" : x(19, 2) = "[N/mm²]"
                x(20, 1) = "ε(pl,h)" : x(20, 2) = "[‰/LW]"
                x(21, 1) = "δ(1)" : x(21, 2) = "[rad]"
                x(22, 1) = "δ(2)" : x(22, 2) = "[rad]"
                x(23, 1) = "N_Makro" : x(23, 2) = "[-]"
                x(24, 1) = "R² (N_Makro)" : x(24, 2) = "[-]"
                x(25, 1) = "N_Ende" : x(25, 2) = "[-]"

                ' Datensicht Ermüdungsfunktion
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(0).Text = "Versuchsdaten"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(1).Text = "Diagramm"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(2).Text = "Regressionsparameter"
                'Versuchsdaten
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(0).HeaderText = "PK.-Bez."
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(3).HeaderText = "ε(h) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(4).HeaderText = "N_Makro"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(5).HeaderText = "Auswahl"

                'Diagramm
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title = "Lastwechsel N [-]"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title = "el. Dehnung ε(h) [‰]"
                'Regressionsparameter
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(0).HeaderText = "Parameter"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(2).HeaderText = "Einheit"


            ' The English branch sets the same controls as the German one except the fourth tab
            ' control and its chart, whose captions are left as they are.
            Case 2
                F_VA_main.Button1.Text = "Test data" : F_VA_main.Button2.Text = "Interpretation" : F_VA_main.Button3.Text = "Result summary" : F_VA_main.Button4.Text = "Fatigue function"
                ' Datensicht Versuchsdaten
                F_VA_main.TabControl_1.TabPages(0).Text = "Vertical load" : F_VA_main.TabControl_1.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]" : F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Time t [s]" : F_VA_main.Chart1.Series.Clear()
                F_VA_main.TabControl_2.TabPages(0).Text = "Horizontal deformation" : F_VA_main.TabControl_2.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Deformation s(h) [mm]" : F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Time t [s]" : F_VA_main.Chart2.Series.Clear()
                F_VA_main.TabControl_3.TabPages(0).Text = "Vertical deformation" : F_VA_main.TabControl_3.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Deformation s(v) [mm]" : F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Time t [s]" : F_VA_main.Chart3.Series.Clear()


                ' Datensicht Auswertung - Ergebnis
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Energy Ratio ER [E*N] *10^3" : F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Load cycle N [-]" : F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Name" : F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Value" : F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Unit"

                ' 1. Namen Richtig Übernehmen
                ' PK-Bez, T, f, PK-Dia, PK-Höhe, Raumdichte, LW_Bereich, F_Max, F_min, R2_F, Wegaufn_v, R2_sv, Wegaufn_h, R2_sh, Spannung_u, Spannung_o, Spannung_h, My, Epsilon_h, E-Modul_h, Epsilon_Pl, Winkel1, Winkel2, N_Makro, N_End
                ' 25 Stellen
                x(1, 1) = "TS Name" : x(1, 2) = "[-]"
                x(2, 1) = "T" : x(2, 2) = "[°C]"
                x(3, 1) = "f" : x(3, 2) = "[Hz]"
                x(4, 1) = "TS.-height" : x(4, 2) = "[mm]"
                x(5, 1) = "TS.-diameter" : x(5, 2) = "[mm]"
                x(6, 1) = "Bulk density" : x(6, 2) = "[g/cm³]"
                x(7, 1) = "LC-range" : x(7, 2) = "[-]"
                x(8, 1) = "ΔF" : x(8, 2) = "[N]"
                x(9, 1) = "R² (F)" : x(9, 2) = "[-]"
                x(10, 1) = "Δs(v)" : x(10, 2) = "[mm]"
                x(11, 1) = "R² (sv)" : x(11, 2) = "[-]"
                x(12, 1) = "Δs(h)" : x(12, 2) = "[mm]"
                x(13, 1) = "R² (sh)" : x(13, 2) = "[-]"
                x(14, 1) = "σ(u)" : x(14, 2) = "[N/mm²]"
                x(15, 1) = "σ(o)" : x(15, 2) = "[N/mm²]"
                x(16, 1) = "Δσ(h)" : x(16, 2) = "[N/mm²]"
                x(17, 1) = "μ" : x(17, 2) = "[-]"
                x(18, 1) = "ε(h)" : x(18, 2) = "[‰]"
                x(19, 1) = "E-Modul" : x(19, 2) = "[N/mm²]"
                x(20, 1) = "ε(pl,h)" : x(20, 2) = "[‰/LW]"
                x(21, 1) = "δ(1)" : x(21, 2) = "[rad]"
                x(22, 1) = "δ(2)" : x(22, 2) = "[rad]"
                x(23, 1) = "N_Makro" : x(23, 2) = "[-]"
                x(24, 1) = "R² (N_Makro)" : x(24, 2) = "[-]"
                x(25, 1) = "N_End" : x(25, 2) = "[-]"

                ' Datensicht Ermüdungsfunktion
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(0).Text = "Test data" : F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(1).Text = "Chart" : F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(2).Text = "Regression parameter"
                'Versuchsdaten
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(0).HeaderText = "TS.-Name"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(3).HeaderText = "ε(h) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(4).HeaderText = "N_Makro"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(5).HeaderText = "Selection"

                'Diagramm
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title = "Load cycle N [-]"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title = "el. strain ε(h) [‰]"
                'Regressionsparameter
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(0).HeaderText = "Parameter"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(2).HeaderText = "Unit"


        End Select


        ' FÜR MWD-LW-Bereich Standardwerte Ergänzen
        If VA_MWD_LW_Bereich(0, 0) = 0 Then
            ' ReDim without Preserve drops everything the array held before, so all six rows must
            ' be written again right after it.
            ReDim VA_MWD_LW_Bereich(6, 3)
            VA_MWD_LW_Bereich(0, 0) = 6                             ' Stellenanzahl
            VA_MWD_LW_Bereich(1, 1) = 10 : VA_MWD_LW_Bereich(1, 2) = 98 : VA_MWD_LW_Bereich(1, 3) = 102
            VA_MWD_LW_Bereich(2, 1) = 5 : VA_MWD_LW_Bereich(2, 2) = 93 : VA_MWD_LW_Bereich(2, 3) = 97
            VA_MWD_LW_Bereich(3, 1) = 3 : VA_MWD_LW_Bereich(3, 2) = 43 : VA_MWD_LW_Bereich(3, 3) = 47
            VA_MWD_LW_Bereich(4, 1) = 1 : VA_MWD_LW_Bereich(4, 2) = 13 : VA_MWD_LW_Bereich(4, 3) = 17
            VA_MWD_LW_Bereich(5, 1) = 0.3 : VA_MWD_LW_Bereich(5, 2) = 8 : VA_MWD_LW_Bereich(5, 3) = 12
            VA_MWD_LW_Bereich(6, 1) = 0.1 : VA_MWD_LW_Bereich(6, 2) = 3 : VA_MWD_LW_Bereich(6, 3) = 7
        End If

        ' Statusbar füllen
        F_VA_main.StB_Check_Frequenz.Checked = True : F_VA_main.StB_Check_Temperatur.Checked = True : F_VA_main.StB_CheckLWBereich.Checked = True
        ' These status bar text boxes belong to the raw data toolbox; the fatigue filters read the
        ' separate ErmF text boxes instead.
        F_VA_main.StB_TextBox_Frequenz.Text = "10" : F_VA_main.StB_TextBox_Temperatur.Text = "20"
        ' Ergebnisset vorbereiten (2. Schritt) (ÜBERSICHT, in welchen Spalten Eingabedaten eingetragen sind und eingetragen werden können)
        ' In Tabelle Schreiben
        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 25
        For i = 1 To 25
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).Value = x(i, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Nothing
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).Value = x(i, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray : F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).ReadOnly = True
        Next i

        ' List mit Ansicht Zusammenfassung für später
        ReDim VA_AWG_ZF_Erg(2, 25) : VA_AWG_ZF_Erg(0, 2) = 25
        ' VA_AWG_ZF_Erg(n(25).Zeilen x 2: 1Para-Name (STRING) , 2Para-Wert (STRING)) (NULL bei Nichts / TRUE bei bereits Gemessenen)
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2 : F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 25
        For i = 1 To 25
            VA_AWG_ZF_Erg(1, i) = x(i, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Value = x(i, 1)
            VA_AWG_ZF_Erg(2, i) = x(i, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Value = x(i, 2)
        Next i
        ' The view flags are re-created only when the array does not already hold 25 entries, so a
        ' user's choice of visible summary columns survives a reload of the form.
        If VA_AWG_ZF_Erg_Ansicht(0) <> 25 Then
            ReDim VA_AWG_ZF_Erg_Ansicht(25) : VA_AWG_ZF_Erg_Ansicht(0) = 25
            For i = 1 To 25
                VA_AWG_ZF_Erg_Ansicht(i) = 0
            Next i
        End If

        ' These six flags are forced on regardless of earlier choices; by the indices of x they
        ' are the test name, T, f, μ, ε(h) and N_Makro.
        VA_AWG_ZF_Erg_Ansicht(1) = 1
        VA_AWG_ZF_Erg_Ansicht(2) = 1
        VA_AWG_ZF_Erg_Ansicht(3) = 1
        VA_AWG_ZF_Erg_Ansicht(17) = 1
        VA_AWG_ZF_Erg_Ansicht(18) = 1
        VA_AWG_ZF_Erg_Ansicht(23) = 1

        SELMEVO_Daten.VA_AWG_ZF_Ansicht(0, 0, F_VA_main)

        ' Both panel slots are zeroed before the switch because VA_SZSV_Erm_GUI_Ansicht moves slot
        ' 2 into slot 1 and hides that panel; with 0 its first Select matches no case, so nothing
        ' is hidden and only panel 1 is shown.
        VA_Panel_Ansicht(2) = 0
        VA_Panel_Ansicht(1) = 0
        ' GUI Bereit stellen
        VA_SZSV_Erm_GUI_Ansicht(F_VA_main, 1)

        ' Only reading a file is enabled at start; the other toolbox buttons stay disabled, and
        ' this module only sets their starting state.
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False

    End Sub

    ''' <summary>
    ''' VA_Panel_Ansicht(1) holds the panel shown before and VA_Panel_Ansicht(2) the one shown now;
    ''' panel numbers 1 to 4 belong to Button1 to Button4, whose colour marks the active one in
    ''' light green. Switching to the panel already shown hides it and shows it again, so it stays
    ''' visible, while a number outside 1 to 4 hides the old panel, shows none and is still stored
    ''' as current.
    ''' </summary>
    Sub VA_SZSV_Erm_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, ByVal temp_Panael_neu As Integer)

        ' The shift must come before the new number is stored, otherwise the previous panel would
        ' be lost and could not be hidden by the first Select.
        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        VA_Panel_Ansicht(2) = temp_Panael_neu

        ' Alles ausblenden, was nicht benötigt wird!
        Select Case VA_Panel_Ansicht(1)
            Case 1
                F_VA_main.Panel_Versuchsdaten.Visible = False : F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False

            Case 2
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False : F_VA_main.Button2.BackColor = Color.Gainsboro
            Case 3
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False : F_VA_main.Button3.BackColor = Color.Gainsboro
            Case 4
                F_VA_main.Panel_SZSV_ErmFunktion.Visible = False
                F_VA_main.StB_Panel_ErmF.Visible = False : F_VA_main.Button4.BackColor = Color.Gainsboro

        End Select

        ' Alles einblenden, was benötigt wird!
        Select Case VA_Panel_Ansicht(2)
            Case 1

                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"

                F_VA_main.Button1.BackColor = Color.LightGreen

            Case 2
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = Color.LightGreen

            Case 3

                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Color.LightGreen

            Case 4

                F_VA_main.Panel_SZSV_ErmFunktion.Visible = True
                F_VA_main.StB_Panel_ErmF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ermüdung)"
                F_VA_main.Button4.BackColor = Color.LightGreen

        End Select

    End Sub
    ''' <summary>
    ''' With temp_index 1 the raw data of the chosen load cycle window is plotted and the regression
    ''' grids are reset; with 2 all rows of the processed VA_MWD_Daten are plotted; any other value
    ''' changes nothing. In both cases column 1 goes on the time axis of the first three charts,
    ''' column 4 is plotted against it on the force chart, and the deformation charts take their own
    ''' columns.
    ''' </summary>
    Sub VA_SZSV_Erm_DIA_MWD(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        ' Daten in Diagramm schreiben
        ' Darstellung der Daten - Achsen formatieren
        ' ---------------------------------------------------

        Dim i, temp_azf As Integer
        Dim werte1(2), werte2(2) As Double
        ' Being Long, x receives the column 2 value rounded to a whole number before the window
        ' comparison, and temp_F_max and temp_F_Min store the first and the last row index that
        ' fall inside the window.
        Dim x, temp_F_max, temp_F_Min As Long
        Dim temp_LW_l As Integer

        ' The value column of the result grid and the result chart are cleared when raw data is
        ' plotted, so evaluation results from earlier data do not stay next to the new curves.
        If temp_index = 1 Then
            ' Eingabeset leeren
            For i = 1 To 25
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Nothing
            Next i
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If

        If temp_index = 1 Then      ' Rohdaten MWD

            ' The config row chosen by VA_PM_config(0, 3) decides through its columns 7 and 5
            ' whether the horizontal and the vertical deformation charts receive data.
            temp_LW_l = VA_PM_config(0, 3)
            ' The minimum starts at 100000 and the maximum at 0, so the first row in the window
            ' sets both limits. If no row falls in the window, the first index stays 0 and the last
            ' is set to -1 below.
            werte1(1) = 100000
            werte1(2) = 0
            temp_F_max = 0
            temp_F_Min = 0

            For i = 1 To VA_MWD_Rohdaten(0, 0)
                ' Schreiben
                x = VA_MWD_Rohdaten(i, 2)
                ' A row is inside the window when its rounded column 2 value lies between
                ' VA_MWD_Para(3) and VA_MWD_Para(4), both bounds included. Only the first and the
                ' last matching index are kept, and the plot loops draw every row between them, so
                ' rows in the middle that fall outside the window are drawn as well.
                If x >= VA_MWD_Para(3) And x <= VA_MWD_Para(4) Then
                    If temp_F_max = 0 Then temp_F_max = i
                    temp_F_Min = i
                    ' The time limits are rounded outward to tenths: a maximum of 12.34 gives
                    ' Round(123.4) = 123 and so 12.4, and a minimum of 2.36 gives Round(23.6) = 24
                    ' and so 2.3. Later rows are compared with these rounded limits, not with the
                    ' raw values.
                    If werte1(2) < VA_MWD_Rohdaten(i, 1) Then werte1(2) = (Math.Round(VA_MWD_Rohdaten(i, 1) * 10) + 1) / 10
                    If werte1(1) > VA_MWD_Rohdaten(i, 1) Then werte1(1) = (Math.Round(VA_MWD_Rohdaten(i, 1) * 10) - 1) / 10
                End If
            Next i
            ' In a single-line If every colon-separated statement depends on the condition, so the
            ' NaN limits apply only when no row matched. The plot loops then run from 0 to -1 and
            ' add no points, and a NaN limit leaves the axis range to the chart.
            If temp_F_max = 0 Then temp_F_Min = -1 : werte1(1) = Double.NaN : werte1(2) = Double.NaN

            ' Rückmeldung auf GUI 
            F_VA_main.DataGrid_RegPara_1.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(0).Value = "a(" & i & ")" : F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(1).Value = Nothing
            Next i
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(1).Value = Nothing
            F_VA_main.Chart1.Series.Clear() : F_VA_main.Chart1.Series.Add(0) : F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line : F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).points.Clear()
            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select

            ' The horizontal and vertical deformation charts take the same time limits below, so
            ' all three time plots line up.
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = werte1(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = werte1(2)

            For i = temp_F_max To temp_F_Min
                F_VA_main.Chart1.Series(0).points.AddXY(VA_MWD_Rohdaten(i, 1), VA_MWD_Rohdaten(i, 4))
            Next i

            ' Basisdiagramm s(h)

            F_VA_main.DataGrid_RegPara_2.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(0).Value = "a(" & i & ")" : F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(1).Value = Nothing
            Next i
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = Nothing
            F_VA_main.Chart2.Series.Clear()

            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = werte1(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = werte1(2)

            ' The horizontal deformation chart receives data only when column 7 of the config row
            ' is 2 or 4; otherwise it stays empty after Series.Clear, although its time limits are
            ' set.
            If VA_PM_config(temp_LW_l, 7) = 2 Or VA_PM_config(temp_LW_l, 7) = 4 Then
                ' y-Bereich bestimmen
                werte2(1) = 1000
                werte2(2) = 0
                For i = temp_F_max To temp_F_Min
                    For temp_azf = 6 To 7
                        If werte2(2) < VA_MWD_Rohdaten(i, temp_azf) Then
                            werte2(2) = ((Math.Round(VA_MWD_Rohdaten(i, temp_azf) * 1000) + 1) / 1000)
                        End If
                        If werte2(1) > VA_MWD_Rohdaten(i, temp_azf) Then
                            werte2(1) = ((Math.Round(VA_MWD_Rohdaten(i, temp_azf) * 1000) - 1) / 1000)
                        End If
                    Next temp_azf
                Next i

                If temp_F_max = 0 Then werte2(1) = Double.NaN : werte2(2) = Double.NaN
                F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = werte2(1)
                F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = werte2(2)


                ' Daten eintragen
                For temp_azf = 1 To 2
                    ' Series index temp_azf - 1 takes column 5 + temp_azf, so the two curves come
                    ' from columns 6 and 7; the integer passed to Series.Add only serves as a
                    ' first name and is replaced a few statements later.
                    F_VA_main.Chart2.Series.Add(temp_azf - 1)         ' Werte auf Diagramm
                    F_VA_main.Chart2.Series(temp_azf - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line : F_VA_main.Chart2.Series(temp_azf - 1).BorderWidth = 2
                    F_VA_main.Chart2.Series(temp_azf - 1).Points.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart2.Series(temp_azf - 1).Name = "IWA_" & temp_azf
                        Case 2
                            F_VA_main.Chart2.Series(temp_azf - 1).Name = "IDTV_" & temp_azf
                    End Select

                    For i = temp_F_max To temp_F_Min
                        F_VA_main.Chart2.Series(temp_azf - 1).Points.AddXY(VA_MWD_Rohdaten(i, 1), VA_MWD_Rohdaten(i, 5 + temp_azf))
                    Next i
                Next temp_azf
            End If

            ' Basisdiagramm s(v)

            F_VA_main.DataGrid_RegPara_3.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(0).Value = "a(" & i & ")" : F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(1).Value = Nothing
            Next i
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(1).Value = Nothing
            F_VA_main.Chart3.Series.Clear()



            ' Minimale x
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = werte1(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = werte1(2)

            ' The vertical deformation chart is driven by column 5 of the config row and plots
            ' columns 15 and 16, as 14 + temp_azf, with the same rounding to thousandths as above.
            If VA_PM_config(temp_LW_l, 5) = 2 Or VA_PM_config(temp_LW_l, 5) = 4 Then
                werte2(1) = 1000
                werte2(2) = -1000
                For i = temp_F_max To temp_F_Min
                    For temp_azf = 15 To 16
                        If werte2(2) < VA_MWD_Rohdaten(i, temp_azf) Then
                            werte2(2) = ((Math.Round(VA_MWD_Rohdaten(i, temp_azf) * 1000) + 1) / 1000)
                        End If
                        If werte2(1) > VA_MWD_Rohdaten(i, temp_azf) Then
                            werte2(1) = ((Math.Round(VA_MWD_Rohdaten(i, temp_azf) * 1000) - 1) / 1000)
                        End If
                    Next temp_azf
                Next i

                ' Daten eintragen
                For temp_azf = 1 To 2
                    F_VA_main.Chart3.Series.Add(temp_azf - 1)         ' Werte auf Diagramm
                    F_VA_main.Chart3.Series(temp_azf - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line : F_VA_main.Chart3.Series(temp_azf - 1).BorderWidth = 2
                    F_VA_main.Chart3.Series(temp_azf - 1).Points.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart3.Series(temp_azf - 1).Name = "IWA_" & temp_azf
                        Case 2
                            F_VA_main.Chart3.Series(temp_azf - 1).Name = "IDTV_" & temp_azf
                    End Select

                    For i = temp_F_max To temp_F_Min
                        F_VA_main.Chart3.Series(temp_azf - 1).Points.AddXY(VA_MWD_Rohdaten(i, 1), VA_MWD_Rohdaten(i, 14 + temp_azf))
                    Next i
                Next temp_azf

                ' Maximale y
                If temp_F_max = 0 Then werte2(1) = Double.NaN : werte2(2) = Double.NaN
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = werte2(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = werte2(2)
            End If

            ' The energy ratio grid has six rows, a(1) to a(5) and R², with the value cells
            ' emptied.
            F_VA_main.DataGrid_RegPara_4.RowCount = 6
            For i = 1 To 5
                F_VA_main.DataGrid_RegPara_4.Rows(i - 1).Cells(0).Value = "a(" & i & ")" : F_VA_main.DataGrid_RegPara_4.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_4.Rows(i - 1).Cells(1).Value = Nothing
            Next i
            F_VA_main.DataGrid_RegPara_4.Rows(5).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_4.Rows(5).Cells(0).Style.BackColor = Color.LightGray : F_VA_main.DataGrid_RegPara_4.Rows(5).Cells(1).Value = Nothing
            F_VA_main.Chart4.Series.Clear()

            F_VA_main.Chart4.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.Chart4.ChartAreas(0).AxisY.Minimum = 0
            ' The energy ratio chart uses all of VA_MWD_Daten_long rather than the window, and its
            ' x axis ends at the next full thousand above the last row's column 1: a last value of
            ' 23456 gives 23456 \ 1000 = 23 and so 24000, and exactly 24000 gives 25000.
            werte2(2) = ((VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1) \ 1000) + 1) * 1000
            F_VA_main.Chart4.ChartAreas(0).AxisX.Maximum = werte2(2)
            F_VA_main.Chart4.Series.Add(0)         ' Werte auf Diagramm
            F_VA_main.Chart4.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line : F_VA_main.Chart4.Series(0).BorderWidth = 2
            F_VA_main.Chart4.Series(0).Points.Clear()

            F_VA_main.Chart4.Series(0).Name = "ER"

            For i = 1 To VA_MWD_Daten_long(0, 0)
                ' Rows whose column 6 is zero or negative are skipped, so the line joins the
                ' neighbouring positive points directly across them.
                If VA_MWD_Daten_long(i, 6) > 0 Then
                    F_VA_main.Chart4.Series(0).Points.AddXY(VA_MWD_Daten_long(i, 1), VA_MWD_Daten_long(i, 6))
                End If
            Next i

        End If

        ' With temp_index 2 every row of VA_MWD_Daten is plotted without a window, each chart gets
        ' a single series, and neither the regression grids nor the result grid are touched.
        If temp_index = 2 Then      ' Daten MWD
            ' Minimale x
            werte1(1) = 1000
            werte1(2) = 0

            For i = 1 To VA_MWD_Daten(0, 0)
                If werte1(2) < VA_MWD_Daten(i, 1) Then
                    werte1(2) = ((Math.Round(VA_MWD_Daten(i, 1) * 10) + 1) / 10)
                End If
                If werte1(1) > VA_MWD_Daten(i, 1) Then
                    werte1(1) = ((Math.Round(VA_MWD_Daten(i, 1) * 10) - 1) / 10)
                End If
            Next i

            F_VA_main.Chart1.Series.Clear()
            F_VA_main.Chart1.Series.Add(0) : F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line : F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).points.Clear()
            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = werte1(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = werte1(2)

            For i = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(i, 1), VA_MWD_Daten(i, 4))
            Next i


            ' Basisdiagramm s(h)
            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.Series.Add(0) : F_VA_main.Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line : F_VA_main.Chart2.Series(0).BorderWidth = 2
            F_VA_main.Chart2.Series(0).points.Clear()
            F_VA_main.Chart2.Series(0).Name = "s(h)"

            ' Maximale y
            werte2(1) = 1000
            werte2(2) = -1000


            For i = 1 To VA_MWD_Daten(0, 0)
                If werte2(2) < VA_MWD_Daten(i, 6) Then
                    werte2(2) = ((Math.Round(VA_MWD_Daten(i, 6) * 1000) + 1) / 1000)
                End If
                If werte2(1) > VA_MWD_Daten(i, 6) Then
                    werte2(1) = ((Math.Round(VA_MWD_Daten(i, 6) * 1000) - 1) / 1000)
                End If
            Next i
            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = werte2(1)
            F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = werte2(2)

            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = werte1(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = werte1(2)

            For temp_z = 1 To VA_MWD_Daten(0, 0)  'N
                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten(temp_z, 1), VA_MWD_Daten(temp_z, 6))
            Next temp_z


            ' Basisdiagramm s(v)
            F_VA_main.Chart3.Series.Clear()
            F_VA_main.Chart3.Series.Add(0) : F_VA_main.Chart3.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line : F_VA_main.Chart3.Series(0).BorderWidth = 2
            F_VA_main.Chart3.Series(0).points.Clear() : F_VA_main.Chart3.Series(0).Name = "s(v)"

            ' Maximale y
            werte2(1) = 1000
            werte2(2) = -1000
            For i = 1 To VA_MWD_Daten(0, 0)
                If werte2(2) < VA_MWD_Daten(i, 7) Then
                    werte2(2) = ((Math.Round(VA_MWD_Daten(i, 7) * 1000) + 1) / 1000)
                End If
                If werte2(1) > VA_MWD_Daten(i, 7) Then
                    werte2(1) = ((Math.Round(VA_MWD_Daten(i, 7) * 1000) - 1) / 1000)
                End If
            Next i

            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = werte2(1)
            F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = werte2(2)

            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = werte1(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = werte1(2)

            For temp_z = 1 To VA_MWD_Daten(0, 0) 'N
                F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten(temp_z, 1), VA_MWD_Daten(temp_z, 7))
            Next temp_z

        End If

    End Sub

    ''' <summary>
    ''' A dialog chooses which regressions run; VA_Reg_Para row k carries in column 1 the flag 1 for
    ''' selected, in column 2 the regression type and in column 3 a column number passed on to the
    ''' fit. Rows 1, 3 and 4 fit column 4, column 7 and column 6 of VA_MWD_Daten against column 1,
    ''' row 2 fits the energy ratio, and each result goes to the same row of VA_Reg_Koeff, slots 1
    ''' to 7.
    ''' </summary>
    Sub VA_SZSV_Reg_Erm(ByRef temp_Error As Integer)
        ' Regression Durchführen und Ergebnis ausgeben
        '######################################################################################################
        Dim F_RegPara As New F_VA_RegPara_
        ' Deklaration
        Dim i As Integer
        Dim temp_x(), temp_y() As Double
        ' Index 0 of both arrays stays unused; each regression overwrites positions 1 to N
        ' completely before its fit, so the arrays can be shared between the fits.
        ReDim temp_x(VA_MWD_Daten(0, 0)), temp_y(VA_MWD_Daten(0, 0))
        ' The coefficients are cleared before the dialog opens, so even a cancelled dialog leaves
        ' VA_Reg_Koeff cleared, and regressions that are not selected leave their rows cleared for
        ' VA_SZSV_Erm_DIA_Erg and VA_SZSV_Erm_Auswertung.
        ReDim VA_Reg_Koeff(4, 7)

        Dim temp_Regr, temp_Spalte_X As Integer
        Dim Para_reg(7) As Double


        ' Prog_Abfrage is the shared answer of the dialogs; resetting it first means that closing
        ' the dialog without setting it to 1 counts as cancel and sets temp_Error to 1.
        Prog_Abfrage = 0
        F_RegPara.ShowDialog()
        F_RegPara.Dispose()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        ' Regressionsermittlung
        ' Berechnung der Para_Reg
        If VA_Reg_Para(1, 1) = 1 Then
            For temp_n = 1 To VA_MWD_Daten(0, 0)   'N
                temp_x(temp_n) = VA_MWD_Daten(temp_n, 1)                  ' Kraftwerte
                temp_y(temp_n) = VA_MWD_Daten(temp_n, 4)                  ' Verformungswerte
            Next temp_n
            temp_Regr = VA_Reg_Para(1, 2)
            temp_Spalte_X = VA_Reg_Para(1, 3) ' VA_Reg_Para(LW-Bereich,x)

            ' Para_reg is zeroed before every fit, so coefficients of an earlier fit are never
            ' passed into the next one.
            For i = 1 To 7
                Para_reg(i) = 0
            Next i
            ' temp_Error is not checked between the fits, so every selected regression is
            ' attempted in turn.
            SELMEVO_Reg_sin(temp_x, temp_y, temp_Regr, temp_Spalte_X, VA_MWD_Para(1), Para_reg, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(1, i) = Para_reg(i)
            Next i
        End If

        If VA_Reg_Para(2, 1) = 1 Then
            temp_Regr = VA_Reg_Para(2, 2)
            For i = 1 To 7
                Para_reg(i) = 0
            Next i
            ' The energy ratio fit takes no x and y copies and works on the shared data itself;
            ' slot 7 of its row in VA_Reg_Koeff is later read as R² by VA_SZSV_Erm_Auswertung.
            VA_MWD_Regression_ER(temp_Regr, Para_reg, temp_Error)
            For i = 1 To 7
                VA_Reg_Koeff(2, i) = Para_reg(i)
            Next i

            ' The energy ratio data VA_MWD_Daten_long is stored right after its fit, together with
            ' VA_AWG_config(0, 0) and VA_MWD_PKDat(1).
            VA_AWG_ER_speichern(VA_AWG_config(0, 0), VA_MWD_PKDat(1), VA_MWD_Daten_long)
        End If

        ' Row 4 pairs column 6 and row 3 pairs column 7 with column 1, the same columns the
        ' horizontal and the vertical deformation charts plot, and rows 4 and 3 are run in that
        ' order.
        If VA_Reg_Para(4, 1) = 1 Then
            ' Berechnung der Para_Reg
            For temp_n = 1 To VA_MWD_Daten(0, 0)   'N
                temp_x(temp_n) = VA_MWD_Daten(temp_n, 1)                  ' Kraftwerte
                temp_y(temp_n) = VA_MWD_Daten(temp_n, 6)                  ' Verformungswerte
            Next temp_n
            temp_Regr = VA_Reg_Para(4, 2)
            temp_Spalte_X = VA_Reg_Para(4, 3)
            For i = 1 To 7
                Para_reg(i) = 0
            Next i
            SELMEVO_Reg_sin(temp_x, temp_y, temp_Regr, temp_Spalte_X, VA_MWD_Para(1), Para_reg, temp_Error)
            For i = 1 To 7
                VA_Reg_Koeff(4, i) = Para_reg(i)
            Next i
        End If

        If VA_Reg_Para(3, 1) = 1 Then
            ' Berechnung der Para_Reg
            For temp_n = 1 To VA_MWD_Daten(0, 0)   'N
                temp_x(temp_n) = VA_MWD_Daten(temp_n, 1)                      ' Kraftwerte
                temp_y(temp_n) = VA_MWD_Daten(temp_n, 7)                      ' Verformungswerte
            Next temp_n
            temp_Regr = VA_Reg_Para(3, 2)
            temp_Spalte_X = VA_Reg_Para(3, 3)
            For i = 1 To 7
                Para_reg(i) = 0
            Next i
            SELMEVO_Reg_sin(temp_x, temp_y, temp_Regr, temp_Spalte_X, VA_MWD_Para(1), Para_reg, temp_Error)
            For i = 1 To 7
                VA_Reg_Koeff(3, i) = Para_reg(i)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Draws the fitted energy ratio curve and a dotted vertical marker at N_Makro; when the energy
    ''' ratio regression is not selected, the chart is only cleared. The marker position is read
    ''' from grid row 22, which VA_SZSV_Erm_Auswertung fills, so that evaluation has to run before
    ''' this drawing.
    ''' </summary>
    Sub VA_SZSV_Erm_DIA_Erg(ByRef F_VA_main As F_VA_main_)
        ' Darstellung der Ergebnisse als Kennlinie VA_AWT_chart_Erg
        Dim i As Integer                        ' Index Schleife  
        Dim LW_temp_all As Double               ' Basisvariable für Schleifen... gibt Lastwechsel an
        Dim F_value As Double                   ' Values in Diagramm 

        Dim temp_Wert_x(6) As Double
        Dim temp_LWBereich_O, temp_ER_Linie As Long
        Dim temp_y(1) As Double

        F_VA_main.VA_AWT_chart_Erg.Series.Clear()

        If VA_Reg_Para(2, 1) = 1 Then
            F_VA_main.VA_AWT_chart_Erg.Series.Add(0)
            F_VA_main.VA_AWT_chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_chart_Erg.Series(0).BorderWidth = 2
            F_VA_main.VA_AWT_chart_Erg.Series(0).Color = Color.Red
            F_VA_main.VA_AWT_chart_Erg.Series(0).Name = "ER"
            ' Five coefficients in slots 1 to 5 with slot 0 unused; func_poly receives 4 and this
            ' array for every evaluated load cycle.
            ReDim temp_Wert_x(5)
            For i = 1 To 5
                temp_Wert_x(i) = VA_Reg_Koeff(2, i)
            Next i
            temp_y(1) = 0
            ' The step is chosen from the stored range: from 0 to 50000 the span is above 30000
            ' and the curve gets 51 points at steps of 1000, while from 0 to 20000 it gets all
            ' 20001 points at step 1. Int rounds both limits down before the loop.
            If VA_MWD_Daten_long(0, 2) - VA_MWD_Daten_long(0, 1) > 30000 Then
                For LW_temp_all = Int(VA_MWD_Daten_long(0, 1)) To Int(VA_MWD_Daten_long(0, 2)) Step 1000       'N
                    F_value = func_poly(4, LW_temp_all, temp_Wert_x)
                    ' temp_y(1) keeps the largest fitted value for the y axis; it starts at 0, so
                    ' a curve that stays negative leaves the peak at 0.
                    If F_value > temp_y(1) Then temp_y(1) = F_value
                    F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(LW_temp_all, F_value)
                Next LW_temp_all
            Else
                For LW_temp_all = Int(VA_MWD_Daten_long(0, 1)) To Int(VA_MWD_Daten_long(0, 2))      'N
                    F_value = func_poly(4, LW_temp_all, temp_Wert_x)
                    If F_value > temp_y(1) Then temp_y(1) = F_value
                    F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(LW_temp_all, F_value)
                Next LW_temp_all
            End If

            F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0
            ' The x axis ends at the next full thousand above the last load cycle in
            ' VA_MWD_Daten_long, the same rule as for the energy ratio chart of the raw data.
            F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = (Fix(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1) \ 1000) + 1) * 1000

            F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = 0
            ' The upper y limit lies at least 500 above the peak: 4600 gives Round(4.6) = 5 and so
            ' 6000, and 4400 gives Round(4.4) = 4 and so 5000.
            temp_y(1) = (Math.Round(temp_y(1) / 1000) + 1) * 1000
            F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Maximum = temp_y(1)

            F_VA_main.VA_AWT_chart_Erg.Series.Add(1)
            F_VA_main.VA_AWT_chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_chart_Erg.Series(1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            F_VA_main.VA_AWT_chart_Erg.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_chart_Erg.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_chart_Erg.Series(1).Name = ""
            ' Both the grid value and the fitted height are held in Long variables and so rounded
            ' to whole numbers before plotting.
            temp_LWBereich_O = F_VA_main.VA_AWT_DataGrid_Erg.Rows(22).Cells(1).Value
            temp_ER_Linie = func_poly(4, temp_LWBereich_O, temp_Wert_x)

            ' Two points with the same x draw a vertical line from 0 up to the fitted curve at
            ' N_Makro.
            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(temp_LWBereich_O, 0)
            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(temp_LWBereich_O, temp_ER_Linie)
        End If
    End Sub

    ''' <summary>
    ''' Lists every evaluated test from VA_AWG_ZF_Erg in the fatigue grid and preselects those
    ''' usable for the fit. Tests start at row 3, because rows 1 and 2 hold names and units, and
    ''' their number is read from (0, 1); with 3 or fewer tests temp_Error is set to 1 and the grid
    ''' is left as it was, though the first tab has already been selected.
    ''' </summary>
    Sub VA_SZSV_ErmF_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' Daten vorbereiten

        F_VA_main.TabControl_SZSV_ErmFunktion.SelectTab(0)

        If VA_AWG_ZF_Erg(0, 1) <= 3 Then temp_Error = 1 : Exit Sub         ' Noch keine Datensätze vorhanden

        ' The limit grid is emptied on each call, before the test count is used.
        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0
        Dim temp As Integer
        Dim dummy1, dummy2 As Double
        Dim temp_T As Double
        Dim temp_f As Double

        temp = 0
        For i = 1 To VA_AWG_ZF_Erg(0, 1)
            ' Temperature and frequency are copied into Doubles so the filters below compare
            ' numbers, not the raw stored values.
            dummy1 = VA_AWG_ZF_Erg(i + 2, 2)
            dummy2 = VA_AWG_ZF_Erg(i + 2, 3)
            temp = temp + 1
            ' The grid grows by one row per test, so temp always equals i and grid row i - 1 shows
            ' test i.
            F_VA_main.VA_AWT_DataGrid_Erm.RowCount = temp
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i, 1) : F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i, 2) : F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i, 3) : F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(2).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + i, 18) : F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(3).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(4).Value = VA_AWG_ZF_Erg(2 + i, 23) : F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(4).ReadOnly = True
            ' A test is preselected only when both ε(h) and N_Makro are positive, so the
            ' logarithms taken in VA_SZSV_ErmF_bestimmen get valid input by default. Example: with
            ' the filters at 20 °C and 10 Hz, a test at 20 °C and 5 Hz with ε(h) 0.12 and N_Makro
            ' 150000 is first ticked and then unticked by the frequency check below.
            If VA_AWG_ZF_Erg(2 + i, 18) > 0 And VA_AWG_ZF_Erg(2 + i, 23) > 0 Then
                F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(5).Value = True
            Else
                F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(5).Value = False
            End If
            ' The selection cell stays editable so the user can override the preselection; every
            ' later step reads only this column to decide which rows count.
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(5).ReadOnly = False

            ' T und f prüfen
            If F_VA_main.StB_Check_ErmF_T.Checked = True Then
                ' The filter text is parsed again for each row and compared with exact equality,
                ' so 20.5 does not match a filter of 20.
                temp_T = Str2Val(F_VA_main.StB_TextBox_ErmF_T.Text)
                If dummy1 <> temp_T Then
                    F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(5).Value = False
                End If
            End If
            If F_VA_main.StB_Check_ErmF_f.Checked = True Then
                temp_f = Str2Val(F_VA_main.StB_TextBox_ErmF_f.Text)
                If dummy2 <> temp_f Then
                    F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(5).Value = False
                End If
            End If

            ' A test without N_Makro ends unticked whatever the filters decided.
            If VA_AWG_ZF_Erg(2 + i, 23) = 0 Then
                F_VA_main.VA_AWT_DataGrid_Erm.Rows(temp - 1).Cells(5).Value = False
            End If
        Next i

        ' Zurücksetzen
        F_VA_main.VA_AWT_Chart_Erm.Series.Clear()
        F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount = 0


    End Sub

    ''' <summary>
    ''' Fits a straight line to log10 N over log10 ε(h) of the ticked rows and turns it into N =
    ''' k·ε^n, with k = 10 to the intercept and n = the slope. At least two ticked rows are
    ''' required, otherwise temp_Error becomes 1 and nothing is written.
    ''' </summary>
    Sub VA_SZSV_ErmF_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' Werte extrahieren
        Dim werte(1, 2) As Double
        Dim x_gm(1) As Double
        Dim y_gm(1) As Double
        Dim y_rem(1) As Double

        Dim temp_VD_List As Integer
        Dim temp_VD_List_pos As Integer
        Dim VD_Regpara(1) As Double

        temp_VD_List = F_VA_main.VA_AWT_DataGrid_Erm.RowCount
        temp_VD_List_pos = 0

        For i As Integer = 1 To temp_VD_List
            If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then temp_VD_List_pos = temp_VD_List_pos + 1
        Next i

        If temp_VD_List_pos < 2 Then
            temp_Error = 1
            Exit Sub
        End If

        ' werte is sized to the number of ticked rows with index 0 unused, and the second pass
        ' fills it in grid order with ε(h) in column 1 and N_Makro in column 2.
        ReDim werte(temp_VD_List_pos, 2)
        temp_VD_List_pos = 0
        For i As Integer = 1 To temp_VD_List

            If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then
                ' Werte übernehmen
                temp_VD_List_pos = temp_VD_List_pos + 1
                werte(temp_VD_List_pos, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(3).Value
                werte(temp_VD_List_pos, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(4).Value
            End If
        Next i

        ' Regressionsberechnung (logarithmische Darstellung)
        VA_Reg_GM_HK(3) = 1

        ReDim x_gm(temp_VD_List_pos)
        ReDim y_gm(temp_VD_List_pos)
        ReDim y_rem(temp_VD_List_pos)

        For i As Integer = 1 To temp_VD_List_pos
            ' Math.Log10 of 0 gives negative infinity and of a negative number NaN; the
            ' preselection rule keeps such rows out by default, but rows the user ticks by hand
            ' are not checked here.
            x_gm(i) = Math.Log10(werte(i, 1))
            y_gm(i) = Math.Log10(werte(i, 2))
        Next i
        ReDim VD_Regpara(3)
        ' Reg_Poly leaves the slope in VD_Regpara(1) and the intercept in VD_Regpara(2), as the
        ' fitted values below assume; sizing the array to 3 makes room for the exchange that
        ' follows.
        Call Reg_Poly(temp_VD_List_pos, 1, x_gm, y_gm, VD_Regpara)

        ReDim y_rem(temp_VD_List_pos)
        For i As Integer = 1 To temp_VD_List_pos
            y_rem(i) = VD_Regpara(1) * x_gm(i) + VD_Regpara(2)
        Next i
        ' R² compares the measured with the fitted values in log space, not in load cycles.
        VD_Regpara(0) = R_quad(y_gm, y_rem, temp_VD_List_pos)
        ' Slot 3 carries the slope while slot 1 is overwritten. Example: a fit log N = -3·log ε +
        ' 2 gives slope -3 and intercept 2, hence k = 10^2 = 100 and n = -3, and ε = 0.1 then
        ' yields N = 100·0.1^-3 = 100000.
        VD_Regpara(3) = VD_Regpara(1)
        VD_Regpara(1) = 10 ^ VD_Regpara(2)
        VD_Regpara(2) = VD_Regpara(3)

        ' Ausgabe der Parameter wie k-Faktor, Exponent, Ki-Quadrat etc
        F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount = 3
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(0).Value = "k" : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value = Math.Round(VD_Regpara(1), 6) : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(2).Value = "[-]" : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(0).Value = "n" : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value = Math.Round(VD_Regpara(2), 6) : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(2).Value = "[-]" : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(0).Value = "R²" : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Value = VD_Regpara(0).ToString("n3") : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(2).Value = "[-]" : F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

        ' Regressionszusammenhang bewerten
        If VD_Regpara(0) <= 0.7 Then
            F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.Red
            E_VA_Error(311, Prog_SPN_index)

        Else
            F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' With temp_index 1 the ticked tests are drawn as points on log-log axes; with 2 the fitted
    ''' power law is drawn over them from the values in the parameter grid. The point plot requires
    ''' three ticked rows, while VA_SZSV_ErmF_bestimmen accepts two.
    ''' </summary>
    Sub VA_SZSV_ErmF_DIA(ByRef F_VA_main As F_VA_main_, ByVal temp_index As Integer, ByRef temp_Error As Integer)
        Dim werte(1, 2) As Double
        Dim x_gm(3) As Double
        Dim y_gm(3) As Double

        Dim temp_VD_List As Integer
        Dim temp_VD_List_pos As Integer
        Dim VD_Regpara(2) As Double


        If temp_index = 1 Then      ' Diagramm: Daten

            temp_VD_List = F_VA_main.VA_AWT_DataGrid_Erm.RowCount
            temp_VD_List_pos = 0

            For i As Integer = 1 To temp_VD_List
                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then temp_VD_List_pos = temp_VD_List_pos + 1
            Next i

            ' When the regression line exists, its parameters are emptied because the ticked rows
            ' may have changed; this happens before the count check, so it also happens when the
            ' method then stops for having fewer than three ticked rows.
            If F_VA_main.VA_AWT_Chart_Erm.Series.Count = 2 Then             ' Regressionsparameter löschen da neue Werte
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.White
            End If

            If temp_VD_List_pos < 3 Then
                temp_Error = 1
                Exit Sub
            End If

            ReDim werte(temp_VD_List_pos, 2)
            temp_VD_List_pos = 0
            For i As Integer = 1 To temp_VD_List

                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then
                    ' Werte übernehmen
                    temp_VD_List_pos = temp_VD_List_pos + 1
                    werte(temp_VD_List_pos, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(3).Value
                    werte(temp_VD_List_pos, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(4).Value
                End If
            Next i

            ' Series.Clear also removes the regression line, so the series count drops to 1 and
            ' the next call with 1 leaves the parameter grid alone until a line is drawn again.
            F_VA_main.VA_AWT_Chart_Erm.Series.Clear()
            F_VA_main.VA_AWT_Chart_Erm.Series.Add(0)
            F_VA_main.VA_AWT_Chart_Erm.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
            F_VA_main.VA_AWT_Chart_Erm.Series(0).BorderWidth = 1
            F_VA_main.VA_AWT_Chart_Erm.Series(0).Color = Color.Blue
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerSize = 10
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerBorderWidth = 1
            F_VA_main.VA_AWT_Chart_Erm.Series(0).CustomProperties = "BubbleMaxSize=2"
            F_VA_main.VA_AWT_Chart_Erm.Series(0).Name = "VD"

            ' Fixed logarithmic ranges: ε(h) from 0.01 to 1.01 ‰ and N from 10 to 10000000; the
            ' axes do not adapt to points outside these ranges.
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Minimum = 0.01
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Maximum = 1.01
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Minimum = 10
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Maximum = 10000000
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.IsLogarithmic = True
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.IsLogarithmic = True
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.MinorGrid.Enabled = True
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.MinorGrid.Interval = 1
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.MinorGrid.LineColor = Color.Gray
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.MinorGrid.Enabled = True
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.MinorGrid.Interval = 1
            F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.MinorGrid.LineColor = Color.Gray

            For i As Integer = 1 To temp_VD_List_pos
                F_VA_main.VA_AWT_Chart_Erm.Series(0).Points.AddXY(werte(i, 1), werte(i, 2))
            Next i

        End If

        ' The line series is created on the first call and otherwise only emptied, so repeated
        ' calls never add extra series. k and n are read from rows 0 and 1 of the parameter grid,
        ' which must have been filled by VA_SZSV_ErmF_bestimmen beforehand.
        If temp_index = 2 Then
            ' Daten der Regression übernehmen
            '-----------------------------------------------------------------------------

            If F_VA_main.VA_AWT_Chart_Erm.Series.Count < 2 Then
                F_VA_main.VA_AWT_Chart_Erm.Series.Add(1)
            Else
                ' Punkte löschen und damit neu zeichnen
                F_VA_main.VA_AWT_Chart_Erm.Series(1).Points.Clear()
            End If

            F_VA_main.VA_AWT_Chart_Erm.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_Chart_Erm.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_Chart_Erm.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_Chart_Erm.Series(1).Name = "Reg"

            VD_Regpara(1) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value
            VD_Regpara(2) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value

            ' On log-log axes a power law is a straight line, so three strains suffice. With k =
            ' 100 and n = -3, ε = 0.03 gives about 3703704, ε = 0.1 gives 100000 and ε = 0.3 gives
            ' about 3704.
            x_gm(1) = 3 / 100
            x_gm(2) = 1 / 10
            x_gm(3) = 3 / 10
            For i As Integer = 1 To 3
                y_gm(i) = VD_Regpara(1) * x_gm(i) ^ VD_Regpara(2)
                F_VA_main.VA_AWT_Chart_Erm.Series(1).Points.AddXY(x_gm(i), y_gm(i))
            Next i

            ' The chart tab is brought to the front so the new line is visible at once.
            F_VA_main.TabControl_SZSV_ErmFunktion.SelectTab(1)

        End If


    End Sub
    ''' <summary>
    ''' Every dialog here answers through Prog_Abfrage, which is reset to 0 before each one; any
    ''' answer other than the one expected sets temp_Error to 1 and leaves without writing. The text
    ''' file and the database are written only at the very end, after the parameter dialog has been
    ''' confirmed and the unit is ADS, ABS or ATS.
    ''' </summary>
    Sub VA_SZSV_ErmF_Para_uebernehmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        ' ######################################################################################################
        ' Überblick:
        ' ######################################################################################################

        ' 1) Führt eine Abfrage ob und welche DB geöffnet werden soll
        ' 2) Prüft ob das Material bereits vorhanden ist
        ' 3) Falls es bereits vorhanden ist oder bein Material hinzufügen ist Exitstiert, soll er Existierende hinweis kommen.
        ' 4) Falls er aber nicht existiert soll hier ein einfaches Datentypen und evtl. Farbe abgefragt werden
        ' 5) Letztendlich sollen die Daten in Prog eingelesen werden
        ' 6) Die Prog-Daten sollen dann in die Lokale DB gespeichert werden.

        ' Deklaration
        Dim b_MDB_Sel(1, 3) As Object
        Dim auswahl As Integer
        Dim dateiname As String
        Dim i, y, anzahl As Integer

        Dim mat_ID As String
        Dim einheit As String
        Dim mat_ID_ErmF As String
        Dim F_MDB_Open As New AD_DatVerw.F_MDB_Open_
        Dim F_MDB_Mat As New AD_DatVerw.F_MDB_Mat_neu_VA_
        Dim F_MDB_Material As New AD_DatVerw.F_MDB_Material_neu_
        Dim F_MDB_Mat_Hinweis As New AD_DatVerw.F_MDB_Mat_Hinweis_
        Dim F_Material_Para As New AD_DatVerw.F_MDB_Material_Para_

        Dim check As Integer

        Dim zeile As Integer
        Dim sub_Ermued(,) As Double
        Dim sub_txt As String()
        Dim sub_txt_1 As String
        Dim i1 As Integer
        Dim Pfad As String
        Dim FN As Integer
        ' Ende Deklaration

        temp_Error = 0
        ' Abfrage der Datenbank bei öffnen der DB
        Call AD_DatVerw.DALRODOR_DatV.MDB_Auswahl_Erstellen(b_MDB_Sel, temp_Error)

        ' If the list could not be built, nothing further happens and temp_Error keeps the value
        ' set by MDB_Auswahl_Erstellen.
        If temp_Error = 0 Then

            If b_MDB_Sel(0, 0) = 0 Then     ' Keine MDB vorhanden!
                ' Message 320 is raised through E_VA_Error while temp_Error keeps 0; the same
                ' applies when no file is marked with 1.
                E_VA_Error(320, Prog_SPN_index)
                Exit Sub
            End If

            ' Anzahl der Materialien berücksichtigen. Welches noch Ermüdung existieren

            zeile = 0
            ' With exactly one marked file it is used directly without a dialog; with several the
            ' file dialog opens.
            For i = 1 To b_MDB_Sel(0, 0)
                If b_MDB_Sel(i, 3) = 1 Then
                    zeile = zeile + 1               ' Anzahl der MDB-Array Zeilen
                End If
            Next i
            If zeile = 0 Then E_VA_Error(320, Prog_SPN_index) : Exit Sub      ' es existiert keine MDB_konf_Ermued
            If zeile = 1 Then
                For i = 1 To b_MDB_Sel(0, 0)
                    If b_MDB_Sel(i, 3) = 1 Then
                        zeile = i
                        dateiname = b_MDB_Sel(i, 1)     ' Name der Datei
                        Exit For
                    End If
                Next i
            Else

                ' ####################################################################################################
                ' FORM Wird geöffnet für Dateiauswahl (eine lassen oder neue anlegen)
                ' ####################################################################################################

                F_MDB_Open.DataGrid_Datei.RowCount = zeile
                zeile = 0
                For i = 1 To b_MDB_Sel(0, 0)
                    If b_MDB_Sel(i, 3) = 1 Then
                        zeile = zeile + 1
                        F_MDB_Open.DataGrid_Datei.Rows(zeile - 1).Cells(0).Value = b_MDB_Sel(i, 1)
                        F_MDB_Open.DataGrid_Datei.Rows(zeile - 1).Cells(1).Value = b_MDB_Sel(i, 3)
                        F_MDB_Open.DataGrid_Datei.Rows(zeile - 1).Cells(1).Style.BackColor = Color.GreenYellow
                        F_MDB_Open.DataGrid_Datei.Rows(zeile - 1).Cells(2).Value = b_MDB_Sel(i, 2)
                        Select Case Prog_SPN_index
                            ' Default - Deutsch
                            Case 1
                                DirectCast(F_MDB_Open.DataGrid_Datei.Rows(zeile - 1).Cells(3), DataGridViewButtonCell).Value = "öffnen"
                            Case 2
                                DirectCast(F_MDB_Open.DataGrid_Datei.Rows(zeile - 1).Cells(3), DataGridViewButtonCell).Value = "open"
                        End Select
                    End If
                Next i

                Prog_Abfrage = 0
                F_MDB_Open.ShowDialog()
                If Prog_Abfrage = 0 Then
                    temp_Error = 1
                    Exit Sub
                Else
                    dateiname = F_MDB_Open.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value
                End If
            End If

            ' ####################################################################################################
            ' MDB öffnen
            ' ####################################################################################################

            Call DALRODOR_DatV.MDB_oeffnen(1, dateiname, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Error)
            If temp_Error <> 0 Then Exit Sub

            ' Keine neue MDB erzeugen!

            MDB_Name = dateiname

            ' ####################################################################################################
            ' FORM Wird geöffnet für Materialauswahl (ein Material lassen oder neue anlegen)
            ' ####################################################################################################
            F_MDB_Mat.TextBox_MDB_Bez.Text = MDB_Name
            F_MDB_Mat.TextBox_MDB_Typ.Text = MDB_Daten_Steif(0, 1)
            F_MDB_Mat.Combo_Mat_Auswahl.SelectedIndex = -1
            F_MDB_Mat.Combo_Mat_Auswahl.Items.Clear()
            Select Case Prog_SPN_index
                ' Default - Deutsch
                Case 1
                    F_MDB_Mat.Combo_Mat_Auswahl.Items.Add("neues Material")
                Case 2
                    F_MDB_Mat.Combo_Mat_Auswahl.Items.Add("new material")
            End Select
            If MDB_Daten_Steif(0, 0) > 0 Then
                For i = 1 To MDB_Daten_Steif(0, 0)
                    F_MDB_Mat.Combo_Mat_Auswahl.Items.Add(MDB_Daten_Steif(i, 1))
                Next i
            End If
            F_MDB_Mat.Combo_Mat_Auswahl.SelectedIndex = 0

            Prog_Abfrage = 0
            F_MDB_Mat.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            Else
                auswahl = F_MDB_Mat.Combo_Mat_Auswahl.SelectedIndex
                F_MDB_Mat.Close()
            End If

            ' ####################################################################################################
            ' FORM WIRD GEÖFFNET FÜR MATERIAL ANLEGEN, ÄNDERN ODER BEARBEITEN
            ' ####################################################################################################
            If auswahl = 0 Then
                Select Case Prog_SPN_index
                    ' Default - Deutsch
                    Case 1
                        F_MDB_Material.Text = "Material hinzufügen"
                    Case 2
                        F_MDB_Material.Text = "Add material"
                End Select
                Prog_Abfrage = 0
                F_MDB_Material.ShowDialog()
                If Prog_Abfrage <> 1 Then
                    temp_Error = 1
                    Exit Sub
                Else
                    mat_ID = F_MDB_Material.TextBox_MatBez.Text
                    F_MDB_Material.Close()
                End If

                ' Prüfroutine ob Material schon exitiert
                ' y = Position der Datei in der MDB_Steif - Datei
                y = 0
                ' The first row whose name in column 1 equals the entered name is taken; y stays 0
                ' when there is none.
                For i = 1 To MDB_Daten_Steif(0, 0)
                    If MDB_Daten_Steif(i, 1) = mat_ID Then
                        y = i
                        Exit For
                    End If
                Next i

                If y = 0 Then
                    ' Datei existiert nicht
                    auswahl = MDB_Daten_Steif(0, 0) + 1
                Else
                    ' Datei existiert, weiter Programofanz

                    ' ####################################################################################################
                    ' FORM Wird geöffnet für Hinweis
                    ' ####################################################################################################
                    Select Case Prog_SPN_index
                        ' Default - Deutsch
                        Case 1
                            F_MDB_Mat_Hinweis.TextBox.Text = "Es existiert bereits ein Material mit der Bezeichnung: " & mat_ID & "! Mit OK werden sämtliche Daten überschrieben!"
                        Case 2
                            F_MDB_Mat_Hinweis.TextBox.Text = "A material with name:  " & mat_ID & " already exists! With OK all existing data will be deleted!"
                    End Select

                    Prog_Abfrage = 0
                    F_MDB_Mat_Hinweis.ShowDialog()
                    If Prog_Abfrage <> 1 Then
                        temp_Error = 1
                        Exit Sub
                    Else
                        auswahl = y
                    End If
                End If

            Else
                mat_ID = MDB_Daten_Steif(auswahl, 1)
            End If

            ' #####################################################################################################
            ' Materialeigenschaften zwischenspeichern
            ' #####################################################################################################
            Select Case Prog_SPN_index
                ' Default - Deutsch
                Case 1
                    F_Material_Para.Text = "Materialparameter"
                Case 2
                    F_Material_Para.Text = "Material parameter"
            End Select

            F_Material_Para.MDB_TextBox_MatBez.Text = mat_ID
            F_Material_Para.MDB_TextBox_MatBez.ReadOnly = True
            ' The fatigue file name joins database and material names: database DB1 and material
            ' M1 give DB1_M1_ErmF, which is written as Prog_Projekt_Pfad &
            ' "Material\DB1\DB1_M1_ErmF.AZF".
            mat_ID_ErmF = MDB_Name & "_" & mat_ID & "_ErmF"

            ' A new material shows only k and n, read-only, with ADS preselected; an existing one
            ' also shows its unit from column 2, its six stiffness values from columns 3 to 8, and
            ' its cold and cost data, all read-only.
            If auswahl > MDB_Daten_Steif(0, 0) Then
                ' hier neu anlegen zulässt!
                einheit = "ADS"
                F_Material_Para.MDB_combo_MatK.SelectedItem = einheit
                F_Material_Para.MDB_DataGrid_Erm.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value
                F_Material_Para.MDB_DataGrid_Erm.Rows(0).Cells(1).ReadOnly = True
                F_Material_Para.MDB_DataGrid_Erm.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value
                F_Material_Para.MDB_DataGrid_Erm.Rows(1).Cells(1).ReadOnly = True
                F_Material_Para.MDB_MWD_txt_Erm.Text = mat_ID_ErmF
            Else
                einheit = MDB_Daten_Steif(auswahl, 2)
                F_Material_Para.MDB_combo_MatK.SelectedItem = einheit
                For i = 1 To 6
                    F_Material_Para.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value = MDB_Daten_Steif(auswahl, i + 2)
                    F_Material_Para.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).ReadOnly = True
                Next i
                ' For database types 1 and 4 a curve entry exists: column 2 of the MDB_Daten_prob
                ' row is the flag and column 3 the shown text.
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then ' Dann Proto-Kurve vorhanden
                    If MDB_Daten_prob(auswahl, 2) = 1 Then
                        F_Material_Para.MDB_MWD_txt_Steif.Text = MDB_Daten_prob(auswahl, 3)
                    Else
                        F_Material_Para.MDB_MWD_txt_Steif.Text = "keine"
                    End If
                End If
                F_Material_Para.MDB_DataGrid_Erm.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value
                F_Material_Para.MDB_DataGrid_Erm.Rows(0).Cells(1).ReadOnly = True
                F_Material_Para.MDB_DataGrid_Erm.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value
                F_Material_Para.MDB_DataGrid_Erm.Rows(1).Cells(1).ReadOnly = True
                F_Material_Para.MDB_MWD_txt_Erm.Text = mat_ID_ErmF
                ' Default - Deutsch
                F_Material_Para.MDB_check_Kaelte.Visible = True : F_Material_Para.MDB_txt_Kaelte.Visible = True

                ' Kältedaten checken
                check = 0
                For i = 1 To 5
                    If MDB_Daten_Kaelte(auswahl, i + 2) = 1 Then check = check + 1
                Next i
                ' When the five cold values in columns 3..7 are all exactly 1, the fields are shown
                ' empty and the box is ticked. Otherwise the stored values are shown and the box
                ' is locked.
                If check = 5 Then
                    For i = 1 To 5
                        F_Material_Para.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value = ""
                        F_Material_Para.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).ReadOnly = True
                    Next i
                    F_Material_Para.MDB_check_Kaelte.Checked = True
                Else
                    F_Material_Para.MDB_check_Kaelte.Checked = False : F_Material_Para.MDB_check_Kaelte.Enabled = False
                    For i = 1 To 5
                        F_Material_Para.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value = MDB_Daten_Kaelte(auswahl, i + 2)
                        F_Material_Para.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).ReadOnly = True
                    Next i
                End If
                ' Kostendaten checken
                For i = 1 To 3
                    If MDB_Daten_Kosten(auswahl, i + 2) <> 0 Then
                        F_Material_Para.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = MDB_Daten_Kosten(auswahl, i + 2)
                    Else
                        F_Material_Para.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = ""
                    End If
                    F_Material_Para.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).ReadOnly = True

                Next i

            End If

            '#####################################################################################################
            ' Materialeigenschaften zwischenspeichern

            ' FORM MDB_MATERIAL_Para wird geöffnet! Hier werden die Daten geändert als "Grundparameter abfragt
            '#####################################################################################################
            Prog_Abfrage = 0
            ' The dialog opens on its second tab.
            F_Material_Para.TabControl1.SelectTab(1)
            F_Material_Para.ShowDialog()

            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            Else

                ' SCHREIBROUTINE PARA
                einheit = F_Material_Para.MDB_combo_MatK.SelectedItem
                If einheit = "ADS" Or einheit = "ABS" Or einheit = "ATS" Then
                    ' seperates Speichern der Ermüdungsdaten

                Else
                    temp_Error = 1
                    Exit Sub
                End If

                ' ####################################################################################################
                ' Daten verarbeiten und schreiben: Kopieren und auffüllen (bei neuer Position)
                ' ####################################################################################################

                ' x = Zeile, bei der Kopiert werden muss
                ' i = Feld, was kopiert werden muss
                If auswahl > MDB_Daten_Steif(0, 0) Then
                    ' Daten neue hinzufahen, wenn neues Material angelegt werden soll

                    anzahl = MDB_Daten_Steif(0, 0)

                    Dim MDB_Daten_Steif_sub(anzahl, 8) As Object     ' + 7 Spalten von 1-6
                    Dim MDB_Daten_Ermued_sub(anzahl, 4) As Object    ' + 4 Spalten von 1-3
                    Dim MDB_Daten_Kaelte_sub(anzahl, 7) As Object    ' + 6 Spalten von 1-5
                    Dim MDB_Daten_Kosten_sub(anzahl, 5) As Object     ' + 5 Spalten von 1-3
                    Dim MDB_Daten_prob_sub(1, 8) As Object
                    ReDim MDB_Daten_prob_sub(anzahl, 8)
                    ' lokale Variable übernehmen

                    For x = 1 To anzahl         ' anzahl = Anzahl der Kennlinien
                        For i = 1 To 8          ' Spaltenanzahl der Daten der MDB für MDB_Daten_steif
                            MDB_Daten_Steif_sub(x, i) = MDB_Daten_Steif(x, i)
                        Next i

                        For i = 1 To 4
                            MDB_Daten_Ermued_sub(x, i) = MDB_Daten_Ermued(x, i)
                        Next i
                        For i = 1 To 7
                            MDB_Daten_Kaelte_sub(x, i) = MDB_Daten_Kaelte(x, i)
                        Next i

                        For i = 1 To 5
                            MDB_Daten_Kosten_sub(x, i) = MDB_Daten_Kosten(x, i)
                        Next i

                        For i = 1 To 8
                            MDB_Daten_prob_sub(x, i) = MDB_Daten_prob(x, i)
                        Next i
                    Next x

                    MDB_Daten_Steif_sub(0, 0) = anzahl
                    MDB_Daten_Steif_sub(0, 1) = MDB_Daten_Steif(0, 1)
                    anzahl = anzahl + 1

                    ReDim MDB_Daten_Steif(anzahl, 8)
                    ReDim MDB_Daten_Ermued(anzahl, 4)
                    ReDim MDB_Daten_Kaelte(anzahl, 7)
                    ReDim MDB_Daten_Kosten(anzahl, 5)
                    ReDim MDB_Daten_prob(1, 8)
                    ReDim MDB_Daten_prob(anzahl, 8)


                    For x = 1 To anzahl - 1

                        For i = 1 To 8
                            MDB_Daten_Steif(x, i) = MDB_Daten_Steif_sub(x, i)
                        Next i

                        For i = 1 To 4
                            MDB_Daten_Ermued(x, i) = MDB_Daten_Ermued_sub(x, i)
                        Next i
                        For i = 1 To 7
                            MDB_Daten_Kaelte(x, i) = MDB_Daten_Kaelte_sub(x, i)
                        Next i

                        For i = 1 To 5
                            MDB_Daten_Kosten(x, i) = MDB_Daten_Kosten_sub(x, i)
                        Next i

                        For i = 1 To 8
                            MDB_Daten_prob(x, i) = MDB_Daten_prob_sub(x, i)
                        Next i

                    Next x
                    MDB_Daten_Steif(0, 0) = anzahl
                    MDB_Daten_Steif(0, 1) = MDB_Daten_Steif_sub(0, 1)


                End If

                ' y is either the existing row being overwritten or the new last row.
                y = auswahl                                              ' y = Position der Kennlinie
                einheit = F_Material_Para.MDB_combo_MatK.SelectedItem


                If einheit = "ADS" Or einheit = "ABS" Or einheit = "ATS" Then
                    ' Name and unit are written to MDB_Daten_Steif and copied into columns 1 and 2
                    ' of MDB_Daten_Ermued.
                    MDB_Daten_Steif(y, 1) = mat_ID
                    MDB_Daten_Ermued(y, 1) = MDB_Daten_Steif(y, 1)
                    MDB_Daten_Steif(y, 2) = einheit
                    MDB_Daten_Ermued(y, 2) = MDB_Daten_Steif(y, 2)

                    ' Columns 3 and 4 of MDB_Daten_Ermued receive k and n from the dialog's
                    ' fatigue grid, which holds the values copied from the parameter grid with six
                    ' decimals.
                    For i = 1 To 2
                        MDB_Daten_Ermued(y, i + 2) = Str2Val(F_Material_Para.MDB_DataGrid_Erm.Rows(i - 1).Cells(1).Value)
                    Next i

                    ' For types 1 and 4 the MDB_Daten_prob row records the material name; the text
                    ' "keine" in the fatigue file box stores flag 0 with "keine", any other text
                    ' stores flag 1 and the text in column 5.
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        If F_Material_Para.MDB_MWD_txt_Erm.Text = "keine" Then
                            MDB_Daten_prob(y, 1) = MDB_Daten_Steif(y, 1)
                            MDB_Daten_prob(y, 4) = 0
                            MDB_Daten_prob(y, 5) = "keine"
                        Else
                            MDB_Daten_prob(y, 1) = MDB_Daten_Steif(y, 1)
                            MDB_Daten_prob(y, 4) = 1
                            MDB_Daten_prob(y, 5) = F_Material_Para.MDB_MWD_txt_Erm.Text
                        End If
                    End If

                End If

                ' Schreiben der Ermüdungsdaten

                ReDim sub_Ermued(1, 4)
                ' Two passes over the fatigue grid: the first counts the ticked rows for the
                ' ReDim, the second copies T, f, ε(h) and N_Makro from grid columns 1 to 4 of each
                ' ticked row.
                anzahl = 0
                For zeile = 1 To F_VA_main.VA_AWT_DataGrid_Erm.RowCount
                    If F_VA_main.VA_AWT_DataGrid_Erm.Rows(zeile - 1).Cells(5).Value = True Then anzahl = anzahl + 1
                Next zeile

                ReDim sub_Ermued(anzahl, 4)
                anzahl = 0
                For zeile = 1 To F_VA_main.VA_AWT_DataGrid_Erm.RowCount
                    If F_VA_main.VA_AWT_DataGrid_Erm.Rows(zeile - 1).Cells(5).Value = True Then
                        anzahl = anzahl + 1
                        sub_Ermued(anzahl, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(zeile - 1).Cells(1).Value
                        sub_Ermued(anzahl, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(zeile - 1).Cells(2).Value
                        sub_Ermued(anzahl, 3) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(zeile - 1).Cells(3).Value
                        sub_Ermued(anzahl, 4) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(zeile - 1).Cells(4).Value
                    End If
                Next zeile

                ReDim sub_txt(1)
                ' The text needs 7 header lines plus one line per ticked row, stored from index 1
                ' with index 0 unused: 3 ticked rows fill indices 1 to 10, and i ends at 10, which
                ' bounds the write loop.
                ReDim sub_txt(6 + anzahl + 1)

                sub_txt(1) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                i = 2
                sub_txt(i) = "Anzahl Spalten: 4" & Chr(13) & Chr(10)
                i = i + 1
                sub_txt(i) = "Anzahl Zeilen: " & anzahl & Chr(13) & Chr(10)
                i = i + 1
                sub_txt(i) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)

                i = i + 1
                ' Headers and data lines are tab-separated in the order T, f, eps_horiz, N_makro,
                ' matching the columns of sub_Ermued.
                sub_txt(i) = "T" & Chr(9) & "f" & Chr(9) & "eps_horiz" & Chr(9) & "N_makro" & Chr(13) & Chr(10)
                i = i + 1
                sub_txt(i) = "[°C]" & Chr(9) & "[Hz]" & Chr(9) & "[promille]" & Chr(9) & "[-]" & Chr(13) & Chr(10)
                i = i + 1
                sub_txt(i) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                For zeile = 1 To anzahl
                    i = i + 1

                    sub_txt_1 = sub_Ermued(zeile, 1)
                    sub_txt_1 = sub_txt_1 & Chr(9) & sub_Ermued(zeile, 2)
                    sub_txt_1 = sub_txt_1 & Chr(9) & sub_Ermued(zeile, 3)
                    sub_txt_1 = sub_txt_1 & Chr(9) & sub_Ermued(zeile, 4)

                    sub_txt_1 = sub_txt_1 & Chr(13) & Chr(10)
                    sub_txt(i) = sub_txt_1
                Next zeile

                'Hier die Datei Öffnen und Schreiben
                Pfad = Prog_Projekt_Pfad & "Material\" & dateiname & "\" & mat_ID_ErmF & ".AZF"

                ' OpenMode.Output creates the file or replaces its contents; Print adds no line
                ' end, so each string carries its own CR LF.
                FN = FreeFile()
                FileOpen(FN, Pfad, OpenMode.Output)
                For i1 = 1 To i
                    Print(FN, sub_txt(i1))
                Next i1
                FileClose(FN)

                ' Ende Parameter schreiben

                Call AD_DatVerw.DALRODOR_DatV.MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)

            End If
        End If


    End Sub
    ''' <summary>
    ''' Packs the fatigue grid and the parameter grid into one array for VA_AWG_ErmF_speichern: (0,
    ''' 0) holds the number of test rows and (0, 1) the number of parameter rows, test rows use
    ''' columns 1 to 6, and column 0 of rows 1 onward holds the parameters. temp_Array is declared
    ''' without a type, so its elements are Object.
    ''' </summary>
    Sub VA_SZSV_ErmF_speichern(ByRef F_VA_main As F_VA_main_)
        Dim temp_Array(6, 6)

        Dim temp_VD_List, temp_VD_Para As Integer

        ' When either grid is empty, the untouched 7 by 7 array with no entries is passed on.
        If F_VA_main.VA_AWT_DataGrid_Erm.RowCount <> 0 AndAlso F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount <> 0 Then
            temp_VD_List = F_VA_main.VA_AWT_DataGrid_Erm.RowCount
            temp_VD_Para = F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount

            ' The array takes the larger of the two row counts so both tables fit: 5 tests and 3
            ' parameters give rows 0 to 5.
            If temp_VD_List >= temp_VD_Para Then
                ReDim temp_Array(temp_VD_List, 6)
            Else
                ReDim temp_Array(temp_VD_Para, 6)
            End If

            temp_Array(0, 0) = temp_VD_List
            temp_Array(0, 1) = temp_VD_Para

            For i As Integer = 1 To temp_VD_List
                temp_Array(i, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(0).Value
                temp_Array(i, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(1).Value
                temp_Array(i, 3) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(2).Value
                temp_Array(i, 4) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(3).Value
                temp_Array(i, 5) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(4).Value
                ' The selection is stored as 1 or 0 instead of the checkbox value.
                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(i - 1).Cells(5).Value = True Then
                    temp_Array(i, 6) = 1
                Else
                    temp_Array(i, 6) = 0
                End If
            Next i

            For i As Integer = 1 To temp_VD_Para
                ' Parameter rows land in column 0 as shown in the grid: k, n and R², the last as
                ' the formatted text.
                temp_Array(i, 0) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(i - 1).Cells(1).Value
            Next i
        End If

        VA_AWG_ErmF_speichern(VA_AWG_config(0, 0), temp_Array)

    End Sub

    ''' <summary>
    ''' Result list of the fatigue test: rows 1 to 22 as the stiffness evaluation of the load cycle
    ''' range, then N(Makro) at the maximum of the fitted energy ratio, its R² and the last load
    ''' cycle N(Ende) of VA_MWD_Daten_long.
    ''' </summary>
    Sub VA_SZSV_Erm_Auswertung(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        ' The stiffness evaluation fills the earlier rows of the result grid; if it fails, the
        ' rows for N_Makro, its R² and the last load cycle are not filled.
        VA_SZSV_Steifigkeiten_Auswertung(F_VA_main, temp_Error)
        If temp_Error <> 0 Then Exit Sub

        ' Grid rows 22, 23 and 24 are entries 23, 24 and 25 of the caption table. Slot 7 of row 2
        ' in VA_Reg_Koeff is taken as the R² and rounded to four decimals, and VA_SZSV_Erm_DIA_Erg
        ' later reads row 22 to place its marker.
        If VA_Reg_Para(2, 1) = 1 And VA_MWD_Daten_long(0, 0) > 0 Then
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(22).Cells(1).Value = VA_ER_N_Makro()
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(23).Cells(1).Value = Math.Round(Str2Val(VA_Reg_Koeff(2, 7)), 4)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(24).Cells(1).Value = VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1)
        End If

    End Sub

End Module
