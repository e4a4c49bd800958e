' Drives the fatigue-function evaluation on the main form. It lays out the form in German or
' English by Prog_SPN_index, plots raw and reduced test data, runs sine regressions, takes N(f/50)
' from the S(mix) curve, and fits a fatigue line N = k·ε^n across specimens. VA_4PB_Erm_Form_load
' builds 30 label/unit pairs that feed both VA_AWT_DataGrid_Erg and VA_AWG_ZF_Erg, whose specimen
' rows from 3 on are read back by VA_4PB_ErmF_Daten. The fatigue steps build on each other:
' VA_4PB_ErmF_Daten fills and preselects the specimen grid, and VA_4PB_ErmF_bestimmen writes k, n
' and R² into VA_AWT_DataGrid_Erm_Para. VA_4PB_ErmF_DIA then draws the points (index 1) and the
' line (index 2), and VA_4PB_ErmF_Para_uebernehmen copies k and n into the material database and a
' text file. Data moves between methods through shared global arrays and grid cells, and failures
' set temp_Error to 1 or go through E_VA_Error.
Imports AD_0
Imports AD_1
Imports AD_DatVerw
Imports AD_Error
Imports AD_MatLib1.MatLib

Module VA_4PB_Erm_main

    '######################################################################################################################
    '   SUB:            VA_4PB_Erm_Form_load(ByRef F_VA_main As F_VA_main_)
    '   AUFRUF:         SELMEVO_ERMF
    '                       .
    '                       .Verfahren==4   .................... Ermüdungsfunktion
    '                           VA_4PB_Erm_Form_load
    '
    '   kurze   BESCHREIBUNG:
    '   Ausblenden sämtlicher GUI-Elemente
    '   Einblenden der Toolbox-Elemente "Ermüdungsfunktion" und "Ergebniszusammenfassung"
    '   Eintragen der Bezeichnungen der Tab-Control-Elemente
    '   Eintragen der Tab-Control-Überschriften ins DataGrid "Ergebniszusammenfassung"
    '   Eintragen der PK-Regelgeometrie (falls erforderlich)
    '   Eintragen der Frequenz- Temperatur-Checkboxen(immer sichtbar)
    '
    ' ----------------------------------------------------------------------------------------------------------------------------
    '   Subroutinen:    keine
    ' ----------------------------------------------------------------------------------------------------------------------------
    '   Funktionen:    keine
    '   Variablen:     keine
    '
    '######################################################################################################################

    Public Sub VA_4PB_Erm_Form_load(ByRef F_VA_main As F_VA_main_)
        ' Kennzeichnung(i, 1) holds the label and Kennzeichnung(i, 2) the unit of result i for i =
        ' 1 to 30. Index 0 in either dimension is never filled, so the grid loops below run from 1
        ' and shift to zero-based rows and columns with rc - 1 and cc - 1.
        Dim Kennzeichnung(30, 2) As String

        '----------------------------------------------------------------------------------------------------------------------
        '   Ausblenden sämtlicher GUI-Elemente
        SELMEVO_OBF_Elemente_ausblenden(F_VA_main)

        '----------------------------------------------------------------------------------------------------------------------
        '   Einblenden der Toolbox-Elemente "Ermüdungsfunktion"      und "Ergebniszusammenfassung"
        F_VA_main.Button1.Visible = True
        ' Gainsboro is the colour of an inactive panel button; VA_4PB_Erm_GUI_Ansicht later turns
        ' the active one LightGreen and resets the previous one to Gainsboro.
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
        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True
        F_VA_main.StB_Button_ErmF_Para_uebernehmen.Enabled = False

        '----------------------------------------------------------------------------------------------------------------------
        '   Eintragen der Tab-Control-Überschriften 

        Select Case Prog_SPN_index
            ' Only Prog_SPN_index values 1 (German texts) and 2 (English texts) are handled. Any
            ' other value leaves all texts as they were and Kennzeichnung empty, so the result
            ' grid and VA_AWG_ZF_Erg would get Nothing as labels and units.
            Case 1
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"
                F_VA_main.Button4.Text = "Ermüdungsfunktion"

                F_VA_main.TabControl_1.TabPages(0).Text = "vertikale Kraft"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                ' Clearing the series at load means no curve of a previously evaluated specimen
                ' stays on screen until VA_4PB_Erm_DIA_MWD draws again.
                F_VA_main.Chart1.Series.Clear()

                F_VA_main.TabControl_2.TabPages(0).Text = "vertikale Verformung z(x)"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Verformung z(x) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Zeit t [s]"

                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages(0).Text = "Verlauf E-Modul"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "S(mix) [MPa]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Lastzyklen N [-]"
                F_VA_main.Chart3.Series.Clear()


                ' AxisEnabled.Auto shows the secondary Y axis only when a series is bound to it;
                ' VA_4PB_Erm_DIA_Erg places its series on the primary axes.
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "S(mix) [MPa]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Lastzyklen N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()

                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Einheit"

                '1.Spalte
                Kennzeichnung(1, 1) = "PK-Bez."
                ' The row order is fixed and other methods depend on it. VA_4PB_Erm_DIA_Erg reads
                ' S(mix) from grid row 24 (label 25), and VA_4PB_Erm_Auswertung writes grid rows
                ' 28 and 29 (labels 29 and 30). VA_4PB_ErmF_Daten reads columns 2, 3, 27 and 29 of
                ' VA_AWG_ZF_Erg. Inserting or moving a label shifts all of these.
                Kennzeichnung(2, 1) = "T"
                Kennzeichnung(3, 1) = "f"
                Kennzeichnung(4, 1) = "PK.-Länge"
                Kennzeichnung(5, 1) = "PK.-Breite"
                Kennzeichnung(6, 1) = "PK.-Höhe"
                Kennzeichnung(7, 1) = "Raumdichte"
                Kennzeichnung(8, 1) = "PK.-Masse"
                Kennzeichnung(9, 1) = "L"
                Kennzeichnung(10, 1) = "A"
                Kennzeichnung(11, 1) = "x(s)"
                Kennzeichnung(12, 1) = "m (Klemme)"
                Kennzeichnung(13, 1) = "m (IWA)"
                Kennzeichnung(14, 1) = "LW-Bereich"
                Kennzeichnung(15, 1) = "F"
                Kennzeichnung(16, 1) = "R² (F)"
                Kennzeichnung(17, 1) = "z(x)"
                Kennzeichnung(18, 1) = "R² (z)"
                Kennzeichnung(19, 1) = "R(x)"
                Kennzeichnung(20, 1) = "R(A)"
                Kennzeichnung(21, 1) = "M(äq)"
                Kennzeichnung(22, 1) = "ω"
                Kennzeichnung(23, 1) = "I(x)"
                Kennzeichnung(24, 1) = "φ(x)"
                Kennzeichnung(25, 1) = "S(mix)"
                Kennzeichnung(26, 1) = "K(x)"
                Kennzeichnung(27, 1) = "ε(x)"
                Kennzeichnung(28, 1) = "σ(x)"

                ' Entries 29 and 30 are the cycle results that VA_4PB_Erm_Auswertung writes into
                ' the value column after the other evaluation.
                Kennzeichnung(29, 1) = "N(f/50)"
                Kennzeichnung(30, 1) = "N(Ende)"

                '2.Spalte
                Kennzeichnung(1, 2) = "[-]"
                Kennzeichnung(2, 2) = "[°C]"
                Kennzeichnung(3, 2) = "[Hz]"
                Kennzeichnung(4, 2) = "[mm]"
                Kennzeichnung(5, 2) = "[mm]"
                Kennzeichnung(6, 2) = "[mm]"
                Kennzeichnung(7, 2) = "[g/cm³]"
                Kennzeichnung(8, 2) = "[g]"
                Kennzeichnung(9, 2) = "[mm]"
                Kennzeichnung(10, 2) = "[mm]"
                Kennzeichnung(11, 2) = "[mm]"
                Kennzeichnung(12, 2) = "[g]"
                Kennzeichnung(13, 2) = "[g]"
                Kennzeichnung(14, 2) = "[-]"
                Kennzeichnung(15, 2) = "[N]"
                Kennzeichnung(16, 2) = "[-]"
                Kennzeichnung(17, 2) = "[mm]"
                Kennzeichnung(18, 2) = "[-]"
                Kennzeichnung(19, 2) = "[-]"
                Kennzeichnung(20, 2) = "[-]"
                Kennzeichnung(21, 2) = "[kg]"
                Kennzeichnung(22, 2) = "[rad/s]"
                Kennzeichnung(23, 2) = "[-]"
                Kennzeichnung(24, 2) = "[rad]"
                Kennzeichnung(25, 2) = "[MPa]"
                Kennzeichnung(26, 2) = "[mm^-1]"
                ' Strain ε(x) is kept in μm/m here; VA_4PB_ErmF_Daten divides it by 1000 to show ‰
                ' in the fatigue grid, e.g. 150 μm/m becomes 0.15 ‰.
                Kennzeichnung(27, 2) = "[μm/m]"
                Kennzeichnung(28, 2) = "[MPa]"
                Kennzeichnung(29, 2) = "[-]"
                Kennzeichnung(30, 2) = "[-]"

                ' Page indices matter: VA_4PB_ErmF_Daten selects page 0 (data table) and
                ' VA_4PB_ErmF_DIA page 1 (chart); page 2 holds the parameter grid.
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(0).Text = "Versuchsdaten"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(1).Text = "Diagramm"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(2).Text = "Regressionsparameter"

                ' Columns 0 to 5 of VA_AWT_DataGrid_Erm are name, T, f, ε in ‰, N(f/50) and the
                ' selection checkbox. Fitting, plotting, export and saving all read these cells by
                ' position, so the column order must not change.
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(0).HeaderText = "PK.-Bez."
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(3).HeaderText = "ε(x) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(4).HeaderText = "N(f/50)"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(5).HeaderText = "Auswahl"

                ' Strain goes on X and cycles on Y, matching the AddXY(ε, N) calls in
                ' VA_4PB_ErmF_DIA.
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title = "Lastwechsel N [-]"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title = "el. Dehnung ε(x) [‰]"

                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(0).HeaderText = "Parameter"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(2).HeaderText = "Einheit"


            ' The English case fills the same 30 Kennzeichnung positions and the same grid columns
            ' as case 1, so every index-based reader works in either language.
            Case 2
                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"
                F_VA_main.Button4.Text = "Fatigue function"

                F_VA_main.TabControl_1.TabPages(0).Text = "Vertical load"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart1.Series.Clear()

                F_VA_main.TabControl_2.TabPages(0).Text = "Vertical deformation z(x)"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Deformation z(x) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages(0).Text = "S(mix) versus N"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "S(mix) [MPa]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Load cycles N [-]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "S(mix) [MPa]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Load cycles N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()


                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Unit"

                Kennzeichnung(1, 1) = "TS Name"
                Kennzeichnung(2, 1) = "T"
                Kennzeichnung(3, 1) = "f"
                Kennzeichnung(4, 1) = "TS-Length"
                Kennzeichnung(5, 1) = "TS-Width"
                Kennzeichnung(6, 1) = "TS-Hight"
                Kennzeichnung(7, 1) = "Bulk density"
                Kennzeichnung(8, 1) = "TS-weigth"
                Kennzeichnung(9, 1) = "L"
                Kennzeichnung(10, 1) = "A"
                Kennzeichnung(11, 1) = "x(s)"
                Kennzeichnung(12, 1) = "m (clamp)"
                Kennzeichnung(13, 1) = "m (IDTV)"
                Kennzeichnung(14, 1) = "LC-Range"
                Kennzeichnung(15, 1) = "F"
                Kennzeichnung(16, 1) = "R² (F)"
                Kennzeichnung(17, 1) = "z(x)"
                Kennzeichnung(18, 1) = "R² (z)"
                Kennzeichnung(19, 1) = "R(x)"
                Kennzeichnung(20, 1) = "R(A)"
                Kennzeichnung(21, 1) = "M(äq)"
                Kennzeichnung(22, 1) = "ω"
                Kennzeichnung(23, 1) = "I(x)"
                Kennzeichnung(24, 1) = "φ(x)"
                Kennzeichnung(25, 1) = "S(mix)"
                Kennzeichnung(26, 1) = "K(x)"
                Kennzeichnung(27, 1) = "ε(x)"
                Kennzeichnung(28, 1) = "σ(x)"

                Kennzeichnung(29, 1) = "N(f/50)"
                Kennzeichnung(30, 1) = "N(End)"

                '2.Spalte
                Kennzeichnung(1, 2) = "[-]"
                Kennzeichnung(2, 2) = "[°C]"
                Kennzeichnung(3, 2) = "[Hz]"
                Kennzeichnung(4, 2) = "[mm]"
                Kennzeichnung(5, 2) = "[mm]"
                Kennzeichnung(6, 2) = "[mm]"
                Kennzeichnung(7, 2) = "[g/cm³]"
                Kennzeichnung(8, 2) = "[g]"
                Kennzeichnung(9, 2) = "[mm]"
                Kennzeichnung(10, 2) = "[mm]"
                Kennzeichnung(11, 2) = "[mm]"
                Kennzeichnung(12, 2) = "[g]"
                Kennzeichnung(13, 2) = "[g]"
                Kennzeichnung(14, 2) = "[-]"
                Kennzeichnung(15, 2) = "[N]"
                Kennzeichnung(16, 2) = "[-]"
                Kennzeichnung(17, 2) = "[mm]"
                Kennzeichnung(18, 2) = "[-]"
                Kennzeichnung(19, 2) = "[-]"
                Kennzeichnung(20, 2) = "[-]"
                Kennzeichnung(21, 2) = "[kg]"
                Kennzeichnung(22, 2) = "[rad/s]"
                Kennzeichnung(23, 2) = "[-]"
                Kennzeichnung(24, 2) = "[rad]"
                Kennzeichnung(25, 2) = "[MPa]"
                Kennzeichnung(26, 2) = "[mm^-1]"
                Kennzeichnung(27, 2) = "[μm/m]"
                Kennzeichnung(28, 2) = "[MPa]"
                Kennzeichnung(29, 2) = "[-]"
                Kennzeichnung(30, 2) = "[-]"


                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(0).Text = "Test data"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(1).Text = "Chart"
                F_VA_main.TabControl_SZSV_ErmFunktion.TabPages(2).Text = "Regression parameter"

                F_VA_main.VA_AWT_DataGrid_Erm.Columns(0).HeaderText = "TS.-Name"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(3).HeaderText = "ε(x) [‰]"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(4).HeaderText = "N(f/50)"
                F_VA_main.VA_AWT_DataGrid_Erm.Columns(5).HeaderText = "Selection"

                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title = "Load cycle N [-]"
                F_VA_main.VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title = "el. strain ε(x) [‰]"

                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(0).HeaderText = "Parameter"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Columns(2).HeaderText = "Unit"

        End Select


        '----------------------------------------------------------------------------------------------------------------------
        If VA_MWD_LW_Bereich(0, 0) = 0 Then
            '   Eintragen der PK-Regelgeometrie (falls erforderlich)
            ReDim VA_MWD_LW_Bereich(2, 3)
            ' VA_MWD_LW_Bereich(0, 0) holds the number of ranges. When it is 0, two default rows
            ' are created with columns 1 to 3 set to 10, 98, 102 and 30, 98, 102; the other cells
            ' of row 0 and column 0 stay 0. A nonzero count keeps whatever ranges were set before,
            ' so reloading the form does not reset them.
            VA_MWD_LW_Bereich(0, 0) = 2
            VA_MWD_LW_Bereich(1, 1) = 10
            VA_MWD_LW_Bereich(1, 2) = 98
            VA_MWD_LW_Bereich(1, 3) = 102
            VA_MWD_LW_Bereich(2, 1) = 30
            VA_MWD_LW_Bereich(2, 2) = 98
            VA_MWD_LW_Bereich(2, 3) = 102
        End If
        '----------------------------------------------------------------------------------------------------------------------


        '   Eintragen der Frequenz- Temperatur-Checkboxen(immer sichtbar)
        F_VA_main.StB_Check_Frequenz.Checked = True
        ' All four filter checkboxes are ticked again on every load, whatever the user set before.
        F_VA_main.StB_Check_Temperatur.Checked = True
        F_VA_main.StB_CheckLWBereich.Checked = True
        F_VA_main.StB_Check_Tuf_TP.Checked = True


        '######################################################################################################################
        '   Eintragen der Bezeichnungen der Tab-Control-Elemente
        '######################################################################################################################

        '######################################################################################################################
        '   Eintragen der Tab-Control-Überschriften ins DataGrid "Ergebniszusammenfassung"

        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 30

        ' Setting RowCount to 30 first makes rows 0 to 29 exist before they are addressed. Row rc
        ' - 1 gets label and unit from Kennzeichnung(rc, ·) in grey read-only cells, while the
        ' value cell is cleared so no result of an earlier specimen stays visible.
        For rc As Integer = 1 To 30

            'Spalte 1
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(rc - 1).Cells(0).Value = Kennzeichnung(rc, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(rc - 1).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(rc - 1).Cells(0).ReadOnly = True

            'Spalte 2
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(rc - 1).Cells(1).Value = Nothing

            'Spalte 3
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(rc - 1).Cells(2).Value = Kennzeichnung(rc, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(rc - 1).Cells(2).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(rc - 1).Cells(2).ReadOnly = True

        Next

        '######################################################################################################################
        '######################################################################################################################
        '   Eintragen der Tab-Control-Überschriften in ZF_Ergebnis

        ReDim VA_AWG_ZF_Erg(2, 30)

        ' The ReDim without Preserve drops any specimen rows VA_AWG_ZF_Erg held before. Row 1 gets
        ' the labels, row 2 the units, and (0, 2) records the column count 30. Cell (0, 1) is not
        ' set here; VA_4PB_ErmF_Daten treats it as the number of specimen rows starting at row 3.
        VA_AWG_ZF_Erg(0, 2) = 30
        ' The summary grid is transposed relative to VA_AWT_DataGrid_Erg: one column per result
        ' and two rows for label and unit.
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 30


        For cc As Integer = 1 To 30
            'Spalte 1
            VA_AWG_ZF_Erg(1, cc) = Kennzeichnung(cc, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(cc - 1).Value = Kennzeichnung(cc, 1)

            'Spalte 3
            VA_AWG_ZF_Erg(2, cc) = Kennzeichnung(cc, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(cc - 1).Value = Kennzeichnung(cc, 2)

        Next

        '######################################################################################################################
        If VA_AWG_ZF_Erg_Ansicht(0) <> 30 Then

            ' VA_AWG_ZF_Erg_Ansicht(0) stores the array length. The array is reset to 30 zeros
            ' only when that length is not 30, so flags set during an earlier load survive a
            ' reload.
            ReDim VA_AWG_ZF_Erg_Ansicht(30)

            VA_AWG_ZF_Erg_Ansicht(0) = 30

            For II = 1 To 30
                VA_AWG_ZF_Erg_Ansicht(II) = 0
            Next

        End If

        ' The nine indices match Kennzeichnung positions: 1 name, 2 T, 3 f, 14 LW range, 15 F, 17
        ' z(x), 25 S(mix), 27 ε(x) and 29 N(f/50). They are set to 1 on every load, regardless of
        ' their earlier value.
        VA_AWG_ZF_Erg_Ansicht(1) = 1 'PK-Bez
        VA_AWG_ZF_Erg_Ansicht(2) = 1 'T
        VA_AWG_ZF_Erg_Ansicht(3) = 1 'f

        VA_AWG_ZF_Erg_Ansicht(14) = 1 'LW-Bereich
        VA_AWG_ZF_Erg_Ansicht(15) = 1 'F
        VA_AWG_ZF_Erg_Ansicht(17) = 1 'z(x)

        VA_AWG_ZF_Erg_Ansicht(25) = 1 'S(mix)

        VA_AWG_ZF_Erg_Ansicht(27) = 1 'ε(x)
        VA_AWG_ZF_Erg_Ansicht(29) = 1 'N(f/50)


        ' Called only after the flags are set, so it receives the forced entries.
        SELMEVO_Daten.VA_AWG_ZF_Ansicht(0, 0, F_VA_main)

        '######################################################################################################################
        VA_Panel_Ansicht(2) = 0
        ' Setting both history slots to 0 makes the following VA_4PB_Erm_GUI_Ansicht call hide
        ' nothing, since 0 matches no case, and show panel 1 with the test data.
        VA_Panel_Ansicht(1) = 0

        VA_4PB_Erm_GUI_Ansicht(F_VA_main, 1)

        ' At the start only file reading is enabled; the later processing buttons stay disabled
        ' until they are enabled again.
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False

    End Sub

    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            VA_4PB_Erm_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, temp_Panael_neu As Integer)
    '   AUFRUF:         VA_4PB_Erm_Form_load
    '
    ' ----------------------------------------------------------------------------------------------------------------------------
    '   Subroutinen:    keine
    ' ----------------------------------------------------------------------------------------------------------------------------
    '   Funktionen:    keine
    '   Variablen:     keine
    '
    '######################################################################################################################

    Public Sub VA_4PB_Erm_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, temp_Panael_neu As Integer)

        ' VA_Panel_Ansicht(2) is the panel now shown and (1) the one shown before. Shifting first
        ' lets the first Select hide the old panel and the second show the new one. Values 1 to 4
        ' stand for data, evaluation, summary and fatigue; other values match no case. Calling
        ' with the panel already shown, e.g. 3 while 3 is visible, hides it and shows it again, so
        ' it ends visible.
        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        VA_Panel_Ansicht(2) = temp_Panael_neu

        Select Case VA_Panel_Ansicht(1)
            Case 1
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False

            Case 2
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False

                F_VA_main.Button2.BackColor = Color.Gainsboro

            Case 3
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False

                F_VA_main.Button3.BackColor = Color.Gainsboro

            Case 4
                F_VA_main.Panel_SZSV_ErmFunktion.Visible = False
                F_VA_main.StB_Panel_ErmF.Visible = False

                F_VA_main.Button4.BackColor = Color.Gainsboro

        End Select

        ' The chosen panel, its toolbox panel and the toolbox caption are shown, and its button
        ' turns LightGreen to mark it active.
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

    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            VA_4PB_Erm_DIA_MWD(temp_index As Integer, ByRef F_VA_main As F_VA_main_)
    '   AUFRUF
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   kurze BSCHREIBUNG
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   Variablen derzeit aktueller nicht verwendet
    '   SUBROUTINEN:    keine
    '   FUNKTIONEN:     keine
    '   VARIABLEN:      keine
    '
    '######################################################################################################################

    Public Sub VA_4PB_Erm_DIA_MWD(temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        ' temp_index 1 draws raw data from VA_MWD_Rohdaten within a window, and temp_index 2 draws
        ' reduced data from VA_MWD_Daten. Both then draw S(mix) over N from VA_MWD_Daten_long in
        ' Chart3. Any other value does nothing.
        Dim II As Integer
        Dim temp_x_begin(2) As Double
        Dim temp_x_end(2) As Long
        Dim temp_y_begin(2) As Double
        Dim temp_Punkt_begin As Long
        Dim temp_Punkt_end As Long

        If temp_index = 1 Then

            ' Only the value cells of the first 22 result rows are cleared. Rows 22 to 29, which
            ' include S(mix), ε(x), σ(x), N(f/50) and N(Ende), keep their values.
            For II = 1 To 22
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(II - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If

        If temp_index = 1 Then

            Dim temp_Position As Integer
            Dim temp_Punkt As Long


            ' temp_Position selects the VA_PM_config row whose column 5 decides further down
            ' whether the deformation chart is drawn.
            temp_Position = VA_PM_config(0, 3)

            ' The start values are chosen so that the first qualifying row replaces them: minimum
            ' 100000, maximum 0. Because the maximum starts at 0, an X range lying entirely below
            ' 0 leaves the upper bound at 0.
            temp_x_begin(1) = 100000
            temp_x_begin(2) = 0

            temp_Punkt_begin = 0
            temp_Punkt_end = 0

            ' VA_MWD_Rohdaten(0, 0) holds the row count. Columns used are 1 for X (time on the
            ' axis title), 2 for the value tested against the window, 4 for force, and 15 and 16
            ' for the two deformation channels.
            For II = 1 To VA_MWD_Rohdaten(0, 0)

                temp_Punkt = VA_MWD_Rohdaten(II, 2)

                ' Only rows whose column 2 value lies from VA_MWD_Para(3) to VA_MWD_Para(4), both
                ' ends included, set the plotted range and axis bounds. temp_Punkt_begin = 0 means
                ' no such row has been found yet. If none qualifies, nothing is plotted and the
                ' axes scale themselves.
                If (temp_Punkt >= VA_MWD_Para(3)) And (temp_Punkt <= VA_MWD_Para(4)) Then

                    ' begin is the first qualifying index and end the last. The plot loops draw
                    ' every row between them, including rows in between whose column 2 value falls
                    ' outside the window.
                    If temp_Punkt_begin = 0 Then
                        temp_Punkt_begin = II
                    End If

                    temp_Punkt_end = II

                    If temp_x_begin(2) < VA_MWD_Rohdaten(II, 1) Then
                        ' Bounds snap outward to a 0.1 grid. A maximum of 12.34 gives Round(123.4)
                        ' + 1 = 124, so 12.4; a minimum of 3.46 gives Round(34.6) - 1 = 34, so
                        ' 3.4. Math.Round rounds halves to even, so a maximum of 12.25 gives 122 +
                        ' 1, i.e. 12.3.
                        temp_x_begin(2) = (Math.Round(VA_MWD_Rohdaten(II, 1) * 10) + 1) / 10
                    End If

                    If temp_x_begin(1) > VA_MWD_Rohdaten(II, 1) Then
                        temp_x_begin(1) = (Math.Round(VA_MWD_Rohdaten(II, 1) * 10) - 1) / 10
                    End If

                End If

            Next

            If temp_Punkt_begin = 0 Then
                temp_Punkt_end = -1
                temp_x_begin(1) = Double.NaN
                temp_x_begin(2) = Double.NaN
            End If

            'Parameter/Konstanten für die Diagramme speichern

            '1.Spalte:
            F_VA_main.DataGrid_RegPara_1.RowCount = 7

            ' Each regression grid is reset to labels a(1) to a(6) plus R² with empty values
            ' (seven rows for force and for deformation). The S(mix) grid further down gets a(1)
            ' to a(5) plus R² in six rows.
            For JJ = 1 To 6
                F_VA_main.DataGrid_RegPara_1.Rows(JJ - 1).Cells(0).Value = "a(" & JJ & ")"
                F_VA_main.DataGrid_RegPara_1.Rows(JJ - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_1.Rows(JJ - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(1).Value = Nothing


            '2.Spalte:
            F_VA_main.Chart1.Series.Clear()
            ' Series 0 of Chart1 is recreated on every call with a language-dependent name and
            ' filled with force from column 4.
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()

            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select
            ' The force and deformation charts share the X bounds from the window, so both show
            ' the same time span.
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_x_begin(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_x_begin(2)


            For II = temp_Punkt_begin To temp_Punkt_end

                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Rohdaten(II, 1), VA_MWD_Rohdaten(II, 4))

            Next

            '1.Spalte:
            F_VA_main.DataGrid_RegPara_2.RowCount = 7

            For JJ = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows(JJ - 1).Cells(0).Value = "a(" & JJ & ")"
                F_VA_main.DataGrid_RegPara_2.Rows(JJ - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows(JJ - 1).Cells(1).Value = Nothing

            Next
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = Nothing

            '2.Spalte
            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = temp_x_begin(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_x_begin(2)

            ' The deformation chart is filled only when column 5 of the selected configuration row
            ' is 2 or 4; otherwise Chart2 stays empty with only its X bounds set.
            If VA_PM_config(temp_Position, 5) = 2 Or VA_PM_config(temp_Position, 5) = 4 Then

                temp_y_begin(1) = 1000
                temp_y_begin(2) = -1000


                For II = temp_Punkt_begin To temp_Punkt_end

                    For JJ = 15 To 16

                        If temp_y_begin(2) < VA_MWD_Rohdaten(II, JJ) Then
                            ' Y bounds snap outward to a 0.001 grid over both columns 15 and 16,
                            ' e.g. a peak of 0.1234 gives Round(123.4) + 1 = 124, so 0.124.
                            temp_y_begin(2) = (Math.Round(VA_MWD_Rohdaten(II, JJ) * 1000) + 1) / 1000
                        End If

                        If temp_y_begin(1) > VA_MWD_Rohdaten(II, JJ) Then
                            temp_y_begin(1) = (Math.Round(VA_MWD_Rohdaten(II, JJ) * 1000) - 1) / 1000
                        End If

                    Next

                Next


                For JJ = 1 To 2

                    F_VA_main.Chart2.Series.Add(JJ - 1)
                    F_VA_main.Chart2.Series(JJ - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart2.Series(JJ - 1).BorderWidth = 2
                    F_VA_main.Chart2.Series(JJ - 1).Points.Clear()

                    Select Case Prog_SPN_index
                        Case 1
                            ' JJ = 1 draws column 15 and JJ = 2 column 16 (14 + JJ), each as its
                            ' own named series.
                            F_VA_main.Chart2.Series(JJ - 1).Name = "IWA_" & JJ
                        Case 2
                            F_VA_main.Chart2.Series(JJ - 1).Name = "IDTV_" & JJ
                    End Select

                    For KK = temp_Punkt_begin To temp_Punkt_end

                        F_VA_main.Chart2.Series(JJ - 1).Points.AddXY(VA_MWD_Rohdaten(KK, 1), VA_MWD_Rohdaten(KK, 14 + JJ))

                    Next

                Next


                ' With no qualifying row the min/max loop never ran and ±1000 would remain as
                ' bounds; NaN replaces them so the Y axis scales itself.
                If temp_Punkt_begin = 0 Then
                    temp_y_begin(1) = Double.NaN
                    temp_y_begin(2) = Double.NaN
                End If
                F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = temp_y_begin(1)
                F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = temp_y_begin(2)
            End If


            '3.Spalte
            F_VA_main.DataGrid_RegPara_3.RowCount = 6

            For JJ = 1 To 5
                F_VA_main.DataGrid_RegPara_3.Rows(JJ - 1).Cells(0).Value = "a(" & JJ & ")"
                F_VA_main.DataGrid_RegPara_3.Rows(JJ - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_3.Rows(JJ - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_3.Rows(5).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_3.Rows(5).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_3.Rows(5).Cells(1).Value = Nothing

            F_VA_main.Chart3.Series.Clear()
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = 0

            ' The X maximum is the last cycle count rounded up to the next full thousand.
            ' VA_MWD_Daten_long(0, 0) is the row count and column 1 of that row is N. For N =
            ' 123456, 123456 \ 1000 = 123, plus 1, times 1000 gives 124000; an exact 5000 still
            ' gives 6000.
            temp_y_begin(2) = CType(Math.Round(CType(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1), Long) \ 1000 + 1, 0) * 1000, Double)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_y_begin(2)


            F_VA_main.Chart3.Series.Add(0)
            F_VA_main.Chart3.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart3.Series(0).BorderWidth = 2
            F_VA_main.Chart3.Series(0).Points.Clear()
            F_VA_main.Chart3.Series(0).Name = "S(mix)"

            ' Only rows with S(mix) in column 5 above 0 are plotted; zero or negative values are
            ' left out of the curve.
            For II = 1 To CType(VA_MWD_Daten_long(0, 0), Integer)
                If VA_MWD_Daten_long(II, 5) > 0 Then
                    F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten_long(II, 1), VA_MWD_Daten_long(II, 5))
                End If
            Next


        End If


        '#######################################################################################

        If temp_index = 2 Then

            ' Reduced-data bounds start at 1000 and 0 and snap outward to 0.1 as in the raw case.
            ' VA_MWD_Daten(0, 0) is the row count; column 1 is X, column 4 force and column 7 the
            ' deformation z(x).
            temp_x_begin(1) = 1000
            temp_x_begin(2) = 0

            For II = 1 To CType(VA_MWD_Daten(0, 0), Integer)
                If temp_x_begin(2) < VA_MWD_Daten(II, 1) Then
                    temp_x_begin(2) = (Math.Round(VA_MWD_Daten(II, 1) * 10) + 1) / 10
                End If

                If temp_x_begin(1) > VA_MWD_Daten(II, 1) Then
                    temp_x_begin(1) = (Math.Round(VA_MWD_Daten(II, 1) * 10) - 1) / 10
                End If
            Next


            '1.Spalte
            F_VA_main.Chart1.Series.Clear()
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()

            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_x_begin(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_x_begin(2)


            For II = 1 To CType(VA_MWD_Daten(0, 0), Integer)
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(II, 1), VA_MWD_Daten(II, 4))
            Next

            '2.Spalte
            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart2.Series(0).BorderWidth = 2
            F_VA_main.Chart2.Series(0).Points.Clear()
            F_VA_main.Chart2.Series(0).Name = "z(x)"

            ' z(x) bounds snap outward to 0.001, e.g. a minimum of -0.0456 gives Round(-45.6) - 1
            ' = -47, so -0.047.
            temp_y_begin(1) = 1000
            temp_y_begin(2) = -1000

            For II = 1 To CType(VA_MWD_Daten(0, 0), Integer)

                If temp_y_begin(2) < VA_MWD_Daten(II, 7) Then
                    temp_y_begin(2) = (Math.Round(VA_MWD_Daten(II, 7) * 1000) + 1) / 1000
                End If

                If temp_y_begin(1) > VA_MWD_Daten(II, 7) Then
                    temp_y_begin(1) = (Math.Round(VA_MWD_Daten(II, 7) * 1000) - 1) / 1000
                End If

            Next

            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = temp_y_begin(1)
            F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = temp_y_begin(2)

            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = temp_x_begin(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_x_begin(2)


            For KK = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten(KK, 1), VA_MWD_Daten(KK, 7))
            Next

            '3.Spalte
            F_VA_main.DataGrid_RegPara_3.RowCount = 6

            For JJ = 1 To 5
                F_VA_main.DataGrid_RegPara_3.Rows(JJ - 1).Cells(0).Value = "a(" & JJ & ")"
                F_VA_main.DataGrid_RegPara_3.Rows(JJ - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_3.Rows(JJ - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_3.Rows(5).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_3.Rows(5).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_3.Rows(5).Cells(1).Value = Nothing

            F_VA_main.Chart3.Series.Clear()
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = 0

            ' The same thousand-rounded X maximum and positive-only S(mix) plot are used as for
            ' temp_index 1.
            temp_y_begin(2) = CType(Math.Round(CType(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1), Long) \ 1000 + 1, 0) * 1000, Double)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_y_begin(2)


            F_VA_main.Chart3.Series.Add(0)
            F_VA_main.Chart3.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart3.Series(0).BorderWidth = 2
            F_VA_main.Chart3.Series(0).Points.Clear()
            F_VA_main.Chart3.Series(0).Name = "S(mix)"

            For II = 1 To CType(VA_MWD_Daten_long(0, 0), Integer)
                If VA_MWD_Daten_long(II, 5) > 0 Then
                    F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten_long(II, 1), VA_MWD_Daten_long(II, 5))
                End If
            Next


        End If


    End Sub
    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            Sub VA_4Pb_Reg_Erm(ByRef temp_Error As Integer)
    '   AUFRUF:         VA_4Pb_Reg_main
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   kurze BSCHREIBUNG
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   Variablen derzeit aktueller nicht verwendet
    '   SUBROUTINEN:    SELMEVO_Reg_sin
    '       
    '   FUNKTIONEN:     keine
    '   VARIABLEN:      keine
    '
    '######################################################################################################################

    Public Sub VA_4PB_Reg_Erm(ByRef temp_Error As Integer)

        ' Runs SELMEVO_Reg_sin on force and/or deformation, as chosen in the parameter dialog.
        Dim temp_R_Formular As New F_VA_RegPara_

        ' temp_x and temp_y are sized to the row count of VA_MWD_Daten and filled from index 1,
        ' the 1-based layout handed to SELMEVO_Reg_sin; index 0 stays 0.
        Dim temp_x(CType(VA_MWD_Daten(0, 0), Integer)) As Double
        Dim temp_y(CType(VA_MWD_Daten(0, 0), Integer)) As Double

        Dim temp_Reg_pos_begin As Integer
        Dim temp_Reg_pos_end As Integer

        ' temp_K has slots 0 to 7. Slots 1 to 7 are zeroed before each fit and then copied into
        ' one row of VA_Reg_Koeff.
        Dim temp_K(7) As Double


        ' The ReDim clears all earlier coefficients, so a component not chosen in the dialog ends
        ' with its row (1 or 3) all zero. Rows 0, 2 and 4 are not written here.
        ReDim VA_Reg_Koeff(4, 7)

        ' Prog_Abfrage is a shared flag: it is reset to 0, the modal dialog sets it, and only the
        ' value 1 lets the fits run. Any other value returns temp_Error = 1 before VA_Reg_Koeff
        ' gets new data.
        Prog_Abfrage = 0
        temp_R_Formular.ShowDialog()
        temp_R_Formular.Dispose()


        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If


        ' VA_Reg_Para row 1 belongs to force (column 4) and row 3 to deformation (column 7).
        ' Column 1 is the on flag, and columns 2 and 3 give the first and last point of the fit
        ' range.
        If VA_Reg_Para(1, 1) = 1 Then

            For II = 1 To VA_MWD_Daten(0, 0)
                temp_x(II) = VA_MWD_Daten(II, 1)
                temp_y(II) = VA_MWD_Daten(II, 4)
            Next

            temp_Reg_pos_begin = VA_Reg_Para(1, 2)
            temp_Reg_pos_end = VA_Reg_Para(1, 3)

            For II = 1 To 7
                temp_K(II) = 0
            Next

            SELMEVO_Reg_sin(temp_x, temp_y, temp_Reg_pos_begin, temp_Reg_pos_end, VA_MWD_Para(1), temp_K, temp_Error)

            For II = 1 To 7
                VA_Reg_Koeff(1, II) = temp_K(II)
            Next

        End If
        '#######################################################
        If VA_Reg_Para(3, 1) = 1 Then


            For II = 1 To VA_MWD_Daten(0, 0)
                temp_x(II) = VA_MWD_Daten(II, 1)
                temp_y(II) = VA_MWD_Daten(II, 7)
            Next

            temp_Reg_pos_begin = VA_Reg_Para(3, 2)
            temp_Reg_pos_end = VA_Reg_Para(3, 3)

            For II = 1 To 7
                temp_K(II) = 0
            Next

            SELMEVO_Reg_sin(temp_x, temp_y, temp_Reg_pos_begin, temp_Reg_pos_end, VA_MWD_Para(1), temp_K, temp_Error)

            For II = 1 To 7
                VA_Reg_Koeff(3, II) = temp_K(II)
            Next

        End If

    End Sub

    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            VA_4PB_Erm_DIA_Erg(ByRef F_VA_main As F_VA_main_)
    '   AUFRUF:         VA_4PB_Erm_main
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   kurze BSCHREIBUNG
    '   Darstellung der S(mix) versus N im Diagrammfeld Ergebniszusammenfassung
    '------------------------------------------------------------------------------------------------------------------------
    '   Variablen derzeit aktueller nicht verwendet
    '   SUBROUTINEN:    keine
    '   FUNKTIONEN:     keine
    '   VARIABLEN:      keine
    '   
    '######################################################################################################################

    Public Sub VA_4PB_Erm_DIA_Erg(ByRef F_VA_main As F_VA_main_)

        ' Needs VA_4PB_Erm_Auswertung to have set VA_MWD_Daten_long(0, 4) and (0, 5) and the
        ' S(mix) value in grid row 24. From these it draws the S(mix) curve, a dotted line at half
        ' that value and a dashed line at N(f/50).
        Dim a(6) As Double
        Dim temp_x_begin(2) As Double
        Dim temp_y_begin(2) As Double

        F_VA_main.VA_AWT_chart_Erg.Series.Clear()

        F_VA_main.VA_AWT_chart_Erg.Series.Add(0)
        F_VA_main.VA_AWT_chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(0).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(0).Color = Color.Blue
        F_VA_main.VA_AWT_chart_Erg.Series(0).Name = "S(mix)"
        F_VA_main.VA_AWT_chart_Erg.Series(0).YAxisType = DataVisualization.Charting.AxisType.Primary
        F_VA_main.VA_AWT_chart_Erg.Series(0).XAxisType = DataVisualization.Charting.AxisType.Primary

        ' The thousand-rounded cycle maximum is computed as in VA_4PB_Erm_DIA_MWD. It is assigned
        ' to Chart3 here and to VA_AWT_chart_Erg at the end.
        temp_x_begin(2) = CType(Math.Round(CType(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1), Long) \ 1000 + 1, 0) * 1000, Double)
        F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_x_begin(2)

        For II = 1 To VA_MWD_Daten_long(0, 0)

            If VA_MWD_Daten_long(II, 5) > 0 Then
                F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(VA_MWD_Daten_long(II, 1), VA_MWD_Daten_long(II, 5))
            End If

        Next

        '-Punktzahl für VLW
        temp_x_begin(1) = Str2Val(F_VA_main.VA_AWT_DataGrid_Erg.Rows(24).Cells(1).Value) / 2

        ' Grid row 24 is label 25, S(mix); half of it, parsed by Str2Val, becomes the height of
        ' the dotted line. The line runs from N = 0 to N(Ende) in VA_MWD_Daten_long(0, 5), e.g.
        ' S(mix) = 8000 puts it at 4000.
        F_VA_main.VA_AWT_chart_Erg.Series.Add(1)
        F_VA_main.VA_AWT_chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        F_VA_main.VA_AWT_chart_Erg.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(1).Color = Color.Red
        F_VA_main.VA_AWT_chart_Erg.Series(1).Name = "S(mix,50%)"
        F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(0, temp_x_begin(1))
        F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(VA_MWD_Daten_long(0, 5), temp_x_begin(1))

        ' The dashed N(f/50) line is drawn only when N(f/50) is below N(Ende).
        ' VA_4PB_Erm_Auswertung sets the two equal when S(mix) never halves, so no line appears
        ' then. It runs from the half-value height down to 0.
        If VA_MWD_Daten_long(0, 4) < VA_MWD_Daten_long(0, 5) Then
            Dim temp_Punktzahl As Integer

            temp_Punktzahl = VA_MWD_Daten_long(0, 4)

            F_VA_main.VA_AWT_chart_Erg.Series.Add(2)
            F_VA_main.VA_AWT_chart_Erg.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_chart_Erg.Series(2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            F_VA_main.VA_AWT_chart_Erg.Series(2).BorderWidth = 2
            F_VA_main.VA_AWT_chart_Erg.Series(2).Color = Color.Red
            F_VA_main.VA_AWT_chart_Erg.Series(2).Name = "N(f/50)"
            F_VA_main.VA_AWT_chart_Erg.Series(2).Points.AddXY(temp_Punktzahl, temp_x_begin(1))
            F_VA_main.VA_AWT_chart_Erg.Series(2).Points.AddXY(temp_Punktzahl, 0)
        End If

        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = 0
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0

        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = temp_x_begin(2)

    End Sub
    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            
    '   AUFRUF:         VA_4PB_Erm_main
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   kurze BSCHREIBUNG
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   Variablen derzeit aktueller nicht verwendet
    '   SUBROUTINEN:    keine
    '   FUNKTIONEN:     keine
    '   VARIABLEN:      keine
    '
    '######################################################################################################################

    Public Sub VA_4PB_ErmF_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' Lists every stored specimen from VA_AWG_ZF_Erg in VA_AWT_DataGrid_Erm and preselects
        ' which rows enter the fatigue fit.
        Dim temp_N_Makro As Integer

        Dim temp_N_T As Double
        Dim temp_N_f As Double
        Dim temp_N_L As Double
        Dim temp_N_A As Double

        F_VA_main.TabControl_SZSV_ErmFunktion.SelectTab(0)

        ' VA_AWG_ZF_Erg(0, 1) is the number of specimen rows; three or fewer sets temp_Error = 1
        ' before the grids are touched. Specimen tt lies in row tt + 2, because rows 1 and 2 hold
        ' the labels and units from VA_4PB_Erm_Form_load.
        If VA_AWG_ZF_Erg(0, 1) <= 3 Then
            temp_Error = 1
            Exit Sub
        End If

        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0

        Dim tt_Dia As Integer = 0

        Dim tt_T As Double
        Dim tt_f As Double

        For tt = 1 To VA_AWG_ZF_Erg(0, 1)

            ' Columns 2 and 3 are T and f (Kennzeichnung positions 2 and 3), converted to Double
            ' for the filter comparisons below.
            tt_T = CType(VA_AWG_ZF_Erg(tt + 2, 2), Double)
            tt_f = CType(VA_AWG_ZF_Erg(tt + 2, 3), Double)

            ' tt_Dia rises with tt, and RowCount grows by one each pass, so the row written next
            ' always exists.
            tt_Dia = tt_Dia + 1

            F_VA_main.VA_AWT_DataGrid_Erm.RowCount = tt_Dia

            'Spalte 1 - 5
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + tt, 1)
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + tt, 2)
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + tt, 3)
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(2).ReadOnly = True

            ' Column 27 is ε(x) in μm/m; dividing by 1000 shows ‰, e.g. 150 becomes 0.15. Column
            ' 29 is N(f/50).
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + tt, 27) / 1000
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(3).ReadOnly = True

            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(4).Value = VA_AWG_ZF_Erg(2 + tt, 29)
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(4).ReadOnly = True

            ' A row is ticked at first only if strain and cycles are both positive. The T and f
            ' filters and a zero N afterwards can only untick it, never tick it again. Only the
            ' checkbox cell stays editable, so the user can still change the choice.
            If VA_AWG_ZF_Erg(2 + tt, 27) > 0 And VA_AWG_ZF_Erg(2 + tt, 29) > 0 Then

                F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(5).Value = True
            Else
                F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(5).Value = False
            End If
            F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(5).ReadOnly = False


            ' With the T filter on, the text box is parsed by Str2Val on each pass and compared by
            ' exact equality: a specimen at 20 passes a filter of 20, but one at 20.5 does not.
            If F_VA_main.StB_Check_ErmF_T.Checked = True Then
                temp_N_T = Str2Val(F_VA_main.StB_TextBox_ErmF_T.Text)

                If tt_T <> temp_N_T Then
                    F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(5).Value = False
                End If
            End If

            ' The f filter works the same way; with both filters on, a row must match both to stay
            ' ticked.
            If F_VA_main.StB_Check_ErmF_f.Checked = True Then
                temp_N_f = Str2Val(F_VA_main.StB_TextBox_ErmF_f.Text)

                If tt_f <> temp_N_f Then
                    F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(5).Value = False
                End If
            End If

            If VA_AWG_ZF_Erg(2 + tt, 29) = 0 Then
                F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt_Dia - 1).Cells(5).Value = False
            End If

        Next

        ' The chart and parameter grid are emptied so a fit from an earlier selection is not shown
        ' next to the new list.
        F_VA_main.VA_AWT_Chart_Erm.Series.Clear()

        F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount = 0

    End Sub

    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            VA_4PB_ErmF_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
    '   AUFRUF:         VA_4PB_Erm_main
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   kurze BSCHREIBUNG
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   Variablen derzeit aktueller nicht verwendet
    '   SUBROUTINEN:    keine
    '   FUNKTIONEN:     keine
    '   VARIABLEN:      keine
    '
    '######################################################################################################################

    Public Sub VA_4PB_ErmF_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' Fits log10(N) = a1·log10(ε) + a2 over the ticked rows and reports it as N = k·ε^n with k
        ' = 10^a2 and n = a1. For ε = 0.1 ‰ at N = 1 000 000 and 0.2 ‰ at N = 100 000, the slope
        ' is -1 / log10(2) ≈ -3.32 and a2 ≈ 6 - 3.32 = 2.68, so k ≈ 479 and n ≈ -3.32.
        Dim temp_eps_horiz(,) As Double
        Dim temp_N As Double
        Dim temp_T As Double
        Dim temp_x(1) As Double
        Dim temp_y(1) As Double
        Dim temp_R(1) As Double
        Dim temp_a(1) As Double

        Dim Anzahl_Datenpaare As Integer
        Dim tt_Datenpaare As Integer
        Dim tt_Reg_Linie As Integer

        'Anzahl der Datenpaare (eps und N) ermitteln
        Anzahl_Datenpaare = F_VA_main.VA_AWT_DataGrid_Erm.RowCount
        tt_Datenpaare = 0

        For tt = 1 To Anzahl_Datenpaare

            ' The checkbox value is compared with True, so a cell holding Nothing counts as not
            ' ticked.
            If F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(5).Value = True Then
                tt_Datenpaare = tt_Datenpaare + 1
            End If

        Next

        ' A line needs at least two ticked rows; VA_4PB_ErmF_DIA asks for three before it draws
        ' points.
        If tt_Datenpaare < 2 Then
            temp_Error = 1
            Exit Sub
        End If

        ' Rows are compacted: temp_eps_horiz(i, 1) is ε in ‰ and (i, 2) is N for the i-th ticked
        ' row, with i starting at 1.
        ReDim temp_eps_horiz(tt_Datenpaare, 2)

        tt_Datenpaare = 0

        For tt = 1 To Anzahl_Datenpaare

            If F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(5).Value = True Then
                tt_Datenpaare = tt_Datenpaare + 1

                temp_eps_horiz(tt_Datenpaare, 1) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(3).Value, Double)
                temp_eps_horiz(tt_Datenpaare, 2) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(4).Value, Double)
            End If

        Next


        VA_Reg_GM_HK(3) = 1

        ' tt_Reg_Linie picks the fitting path. Value 1 uses Reg_Poly with degree 1, and value 2
        ' solves the same straight line through the normal equations. Both end in the same k, n
        ' and R² layout.
        tt_Reg_Linie = 1

        Select Case tt_Reg_Linie

            Case 1 'linear

                ReDim temp_x(tt_Datenpaare)
                ReDim temp_y(tt_Datenpaare)
                ReDim temp_R(tt_Datenpaare)

                For tt = 1 To tt_Datenpaare
                    ' Both quantities are taken as base-10 logarithms, so the fit is a straight
                    ' line in log-log space, matching the logarithmic axes of VA_4PB_ErmF_DIA.
                    temp_x(tt) = Math.Log10(temp_eps_horiz(tt, 1))
                    temp_y(tt) = Math.Log10(temp_eps_horiz(tt, 2))
                Next

                ReDim temp_a(3)

                ' temp_a(1) is used below as the slope and temp_a(2) as the intercept of the
                ' fitted line.
                Reg_Poly(tt_Datenpaare, 1, temp_x, temp_y, temp_a)

                ReDim temp_R(tt_Datenpaare)

                For tt = 1 To tt_Datenpaare
                    temp_R(tt) = temp_a(1) * temp_x(tt) + temp_a(2)
                Next

                ' temp_a(0) receives R_quad of the measured log N against the fitted log N in
                ' temp_R.
                temp_a(0) = R_quad(temp_y, temp_R, tt_Datenpaare)

                ' The values are reordered through temp_a(3): the slope is saved, temp_a(1)
                ' becomes k = 10^intercept, and temp_a(2) becomes n = slope. An intercept of 2.68
                ' and a slope of -3.32 give k ≈ 479 and n = -3.32.
                temp_a(3) = temp_a(1)

                temp_a(1) = 10 ^ temp_a(2)
                temp_a(2) = temp_a(3)

        End Select

        '######################################################################################################

        Select Case tt_Reg_Linie

            Case 2 'kubisch

                ReDim temp_x(tt_Datenpaare)
                ReDim temp_y(tt_Datenpaare)
                ReDim temp_R(tt_Datenpaare)

                For tt = 1 To tt_Datenpaare
                    temp_x(tt) = Math.Log10(temp_eps_horiz(tt, 1))
                    temp_y(tt) = Math.Log10(temp_eps_horiz(tt, 2))
                Next

                ' A_Reg has one row per pair, with columns log ε and 1, and B_Reg holds the log N
                ' values. C = (AᵀA)⁻¹AᵀB then has the slope in row 0 and the intercept in row 1,
                ' the same order as temp_a(1) and temp_a(2).
                Dim A_Reg(1, 1) As Double
                Dim B_Reg(1, 1) As Double

                '1. Spalte von A und 2. und 3. Spalte von B einrichten!!!
                ReDim A_Reg(tt_Datenpaare - 1, 1)
                ReDim B_Reg(tt_Datenpaare - 1, 0)

                For tt = 0 To tt_Datenpaare - 1
                    A_Reg(tt, 0) = temp_x(tt + 1)
                    A_Reg(tt, 1) = 1


                    B_Reg(tt, 0) = temp_y(tt + 1)
                Next

                Dim A_Reg_T(1, tt_Datenpaare - 1) As Double

                A_Reg_T = Transpose(A_Reg)

                Dim mal1(tt_Datenpaare - 1, tt_Datenpaare - 1) As Double
                Dim mal2(1, 1) As Double
                Dim C_Reg(1, 0) As Double

                ' AᵀA is singular when all selected ε are equal, because both columns of A are
                ' then proportional.
                mal2 = Inv(Multiply(A_Reg_T, A_Reg))

                C_Reg = Multiply(Multiply(mal2, A_Reg_T), B_Reg)

                ReDim temp_a(3)

                For tt = 1 To 2
                    temp_a(tt) = C_Reg(tt - 1, 0)
                Next

                ReDim temp_R(tt_Datenpaare)

                For tt = 1 To tt_Datenpaare
                    temp_R(tt) = temp_a(1) * temp_x(tt) + temp_a(2)
                Next

                temp_a(0) = R_quad(temp_y, temp_R, tt_Datenpaare)

                temp_a(3) = temp_a(1)
                temp_a(1) = 10 ^ temp_a(2)
                temp_a(2) = temp_a(3)


        End Select

        '######################################################################################################

        F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount = 3

        ' Row 0 shows k, row 1 n and row 2 R². k and n are rounded to six decimals, and these
        ' rounded cell values are what VA_4PB_ErmF_DIA and VA_4PB_ErmF_Para_uebernehmen read back.
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(0).Value = "k"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value = Math.Round(temp_a(1), 6)
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(0).Value = "n"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value = Math.Round(temp_a(2), 6)
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(0).Value = "R²"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
        ' R² is shown as text with three decimals in the current culture, e.g. 0.98765 becomes
        ' 0.988.
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Value = temp_a(0).ToString("n3")
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

        ' An R² of 0.7 or lower colours the cell red and reports error 311 through E_VA_Error,
        ' while k and n stay in the grid. Above 0.7 the colour is reset to white, which removes a
        ' red mark left by an earlier fit.
        If temp_a(0) <= 0.7 Then

            F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.Red
            E_VA_Error(311, Prog_SPN_index)
            Exit Sub

        Else
            F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.White

        End If

    End Sub

    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            VA_4PB_ErmF_DIA(ByRef F_VA_main As F_VA_main_, ByVal temp_index As Integer, ByRef temp_Error As Integer)
    '   AUFRUF:         VA_4PB_Erm_main
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   kurze BSCHREIBUNG
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   Variablen derzeit aktueller nicht verwendet
    '   SUBROUTINEN:    keine
    '   FUNKTIONEN:     keine
    '   VARIABLEN:      keine
    '
    '######################################################################################################################

    Public Sub VA_4PB_ErmF_DIA(ByRef F_VA_main As F_VA_main_, ByVal temp_index As Integer, ByRef temp_Error As Integer)

        ' temp_index 1 plots the ticked (ε, N) pairs as series 0. temp_index 2 adds or refreshes
        ' the fitted line as series 1 from the values in the parameter grid.
        Dim temp_eps_horiz(,) As Double
        Dim temp_x(3) As Double
        Dim temp_y(3) As Double
        Dim temp_f(2) As Double

        Dim Anzahl_Datenpaare As Integer
        Dim tt_Datenpaare As Integer

        If temp_index = 1 Then

            '-----------------------------
            'Datenpunkte zeichnen
            'Anzahl der Datenpaare (eps und N) ermitteln
            Anzahl_Datenpaare = F_VA_main.VA_AWT_DataGrid_Erm.RowCount

            'Anzahl der Datenpaare (eps und N) ermitteln
            tt_Datenpaare = 0

            For tt = 1 To Anzahl_Datenpaare

                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(5).Value = True Then
                    tt_Datenpaare = tt_Datenpaare + 1
                End If

            Next

            're-initialisierung älterer Regressionsergebnisse

            If F_VA_main.VA_AWT_Chart_Erm.Series.Count = 2 Then

                ' Two series mean a line was drawn before. Its k, n and R² values are cleared and
                ' the red mark removed because the point set may have changed; the row labels
                ' stay.
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Value = Nothing
                F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(2).Cells(1).Style.BackColor = Color.White

            End If

            ' Three ticked rows are required here, one more than VA_4PB_ErmF_bestimmen needs. With
            ' fewer, the chart keeps its earlier points and line, because the series are cleared
            ' only after this check.
            If tt_Datenpaare < 3 Then
                temp_Error = 1
                Exit Sub
            End If

            ReDim temp_eps_horiz(tt_Datenpaare, 2)

            tt_Datenpaare = 0

            For tt = 1 To Anzahl_Datenpaare

                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(5).Value = True Then
                    tt_Datenpaare = tt_Datenpaare + 1

                    temp_eps_horiz(tt_Datenpaare, 1) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(3).Value, Double)
                    temp_eps_horiz(tt_Datenpaare, 2) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(4).Value, Double)
                End If

            Next


            F_VA_main.VA_AWT_Chart_Erm.Series.Clear()

            F_VA_main.VA_AWT_Chart_Erm.Series.Add(0)

            ' Points are drawn as a bubble series with diamond markers, and BubbleMaxSize=2 keeps
            ' them small.
            F_VA_main.VA_AWT_Chart_Erm.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
            F_VA_main.VA_AWT_Chart_Erm.Series(0).BorderWidth = 1
            F_VA_main.VA_AWT_Chart_Erm.Series(0).Color = Color.Blue
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerSize = 10
            F_VA_main.VA_AWT_Chart_Erm.Series(0).MarkerBorderWidth = 1
            F_VA_main.VA_AWT_Chart_Erm.Series(0).CustomProperties = "BubbleMaxSize=2"
            F_VA_main.VA_AWT_Chart_Erm.Series(0).Name = "VD"


            ' Both axes are logarithmic with fixed bounds: ε from 0.01 to 1.01 ‰ and N from 10 to
            ' 10 000 000. Points outside these bounds are not visible.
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

            For tt = 1 To tt_Datenpaare

                F_VA_main.VA_AWT_Chart_Erm.Series(0).Points.AddXY(temp_eps_horiz(tt, 1), temp_eps_horiz(tt, 2))

            Next


        End If

        '#########################################################################################################################
        'Darstellung der Regressionsgeraden
        If temp_index = 2 Then
            'Regressionskurve einzeichnen

            'Abfrage, ob schon einmal die Regressionsgerade gezeichnet worden ist
            If F_VA_main.VA_AWT_Chart_Erm.Series.Count < 2 Then
                ' Series 1 is added once and then reused, so each new fit replaces the line
                ' instead of adding another series.
                F_VA_main.VA_AWT_Chart_Erm.Series.Add(1)
            Else
                F_VA_main.VA_AWT_Chart_Erm.Series(1).Points.Clear()
            End If

            F_VA_main.VA_AWT_Chart_Erm.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_Chart_Erm.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_Chart_Erm.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_Chart_Erm.Series(1).Name = "Reg"

            ' k and n are read from the grid cells, i.e. the six-decimal values written by
            ' VA_4PB_ErmF_bestimmen.
            temp_f(1) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value
            temp_f(2) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value

            'Stützstellen in ein Diagram einzeichnen
            temp_x(1) = 0.03


            temp_x(2) = 0.1
            temp_x(3) = 0.3

            ' The line is evaluated at ε = 0.03, 0.1 and 0.3 ‰ as N = k·ε^n, which is straight on
            ' log axes. With k = 479 and n = -3.32, ε = 0.1 gives about 1 000 000. Outside 0.03 to
            ' 0.3 the line is not drawn.
            For JJ = 1 To 3
                temp_y(JJ) = temp_f(1) * (temp_x(JJ) ^ temp_f(2))
                F_VA_main.VA_AWT_Chart_Erm.Series(1).Points.AddXY(temp_x(JJ), temp_y(JJ))
            Next

            ' Switches to the chart page so the result is visible.
            F_VA_main.TabControl_SZSV_ErmFunktion.SelectTab(1)
        End If
        '######################################################################################################################
    End Sub

    '######################################################################################################################

    '######################################################################################################################
    '   SUB:            VA_4PB_ErmF_Para_uebernehmen
    '   AUFRUF:         VA_4PB_Erm_main
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   kurze BSCHREIBUNG
    '
    '------------------------------------------------------------------------------------------------------------------------
    '   Variablen derzeit aktueller nicht verwendet
    '   SUBROUTINEN:    keine
    '   FUNKTIONEN:     keine
    '   VARIABLEN:      keine
    '######################################################################################################################

    Public Sub VA_4PB_ErmF_Para_uebernehmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        'temp_EMatName(1, 1) ...........   wird nicht verwendet, da bei Bitumen nur eine Kernmatrix verwendet werden kann!
        'temp_EMatName(1, 2) ...........   Bezeichnung des Bitumens
        'temp_EMatName(1, 3) ...........   Index (1/0): Eintrag vorhanden oder nicht

        Dim temp_EMatName(1, 3) As Object
        ' Stores k and n as fatigue parameters of a material in a chosen database, adding a row or
        ' overwriting one, then writes the ticked pairs to an .AZF file. Each dialog step resets
        ' Prog_Abfrage to 0, shows the dialog and continues only on the value the dialog leaves;
        ' otherwise temp_Error becomes 1.
        Dim temp_EMMatName As Integer
        Dim temp_EMat As Integer
        Dim temp_Bit As String
        Dim temp_MatBez As String
        Dim temp_Abfrage As Integer
        Dim temp_Pfad As String
        Dim temp_MDB_Exist As Integer
        Dim temp_Dat(,) As Double

        Dim Form_MDB_Open As New F_MDB_Open_

        Dim Form_MDB_dat_neu As New F_MDB_Mat_neu_VA_
        Dim Form_MDB_MatDaten As New F_MDB_Material_neu_
        Dim Form_MDB_Hinweis As New F_MDB_Mat_Hinweis_
        Dim Form_MDB_matErmF As New F_MDB_Material_Para_

        'Pfad
        temp_Pfad = Prog_Projekt_Pfad


        '##########################################################################################
        'temp_EMatName(1, 1) ...........   hier nicht verwendet werden!
        temp_Error = 0
        'MDB-Name in Daten_BIT-Tabelle suchen

        MDB_Auswahl_Erstellen(temp_EMatName, temp_Error)

        'nur Bitumen auswählen
        If temp_Error = 0 Then

            '#########################
            'Sichern der Abfrage ob Einträge vorhanden sind bzw. gewählt wurden.
            If (temp_EMatName(0, 0) = 0) Then

                ' temp_EMatName(0, 0) is the entry count. No entries reports error 320 and leaves
                ' temp_Error at 0.
                Call E_VA_Error(320, Prog_SPN_index)

                Exit Sub

            End If

            ' Counts the entries whose column 3 flag is 1. No flagged entry reports error 320,
            ' exactly one is taken without asking, and more open a selection dialog. The name
            ' stored in temp_Bit is read from column 1.
            temp_Abfrage = 0
            For LL = 1 To temp_EMatName(0, 0)
                If temp_EMatName(LL, 3) = 1 Then
                    temp_Abfrage = temp_Abfrage + 1
                End If
            Next

            If temp_Abfrage = 0 Then
                Call E_VA_Error(320, Prog_SPN_index)
                Exit Sub
            ElseIf temp_Abfrage = 1 Then

                For LL = 1 To temp_EMatName(0, 0)
                    If temp_EMatName(LL, 3) = 1 Then
                        temp_EMMatName = LL

                        temp_Bit = temp_EMatName(LL, 1)
                        Exit For
                    End If
                Next

            Else

                ' The dialog lists only flagged entries, so its row numbers differ from
                ' temp_EMatName. The dialog returns the chosen row 1-based in Prog_Abfrage, and 0
                ' means nothing was chosen.
                Form_MDB_Open.DataGrid_Datei.RowCount = temp_Abfrage

                temp_Abfrage = 0

                For LL = 1 To temp_EMatName(0, 0)

                    If temp_EMatName(LL, 3) = 1 Then

                        temp_Abfrage = temp_Abfrage + 1

                        Form_MDB_Open.DataGrid_Datei.Rows(temp_Abfrage - 1).Cells(0).Value = temp_EMatName(LL, 1)
                        Form_MDB_Open.DataGrid_Datei.Rows(temp_Abfrage - 1).Cells(1).Value = temp_EMatName(LL, 3)
                        Form_MDB_Open.DataGrid_Datei.Rows(temp_Abfrage - 1).Cells(1).Style.BackColor = Color.GreenYellow
                        Form_MDB_Open.DataGrid_Datei.Rows(temp_Abfrage - 1).Cells(2).Value = temp_EMatName(LL, 2)


                        Select Case Prog_SPN_index
                            Case 1
                                CType(Form_MDB_Open.DataGrid_Datei.Rows(temp_Abfrage - 1).Cells(3), DataGridViewButtonCell).Value = "öffnen"

                            Case 2
                                CType(Form_MDB_Open.DataGrid_Datei.Rows(temp_Abfrage - 1).Cells(3), DataGridViewButtonCell).Value = "open"

                        End Select

                    End If

                Next

                Prog_Abfrage = 0
                Form_MDB_Open.ShowDialog()

                If Prog_Abfrage = 0 Then
                    temp_Error = 1
                    Exit Sub
                End If

                'Festlegung Material
                temp_Bit = Form_MDB_Open.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value

            End If
            '#########################

            MDB_oeffnen(1, temp_Bit, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Error)

            ' MDB_oeffnen fills MDB_Daten_Steif, _Ermued, _Kaelte, _Kosten and _prob for temp_Bit;
            ' the later steps read and extend these shared arrays. Any nonzero temp_Error from it
            ' ends the method here.
            If temp_Error <> 0 Then
                Exit Sub
            End If

            MDB_Name = temp_Bit

            Form_MDB_dat_neu.TextBox_MDB_Bez.Text = MDB_Name
            ' MDB_Daten_Steif(0, 0) is the material count and (0, 1) the database type, which is
            ' shown here and tested against 1 and 4 further down.
            Form_MDB_dat_neu.TextBox_MDB_Typ.Text = MDB_Daten_Steif(0, 1)

            ' Combo item 0 is the new-material entry and item i the name in MDB_Daten_Steif row i.
            ' SelectedIndex therefore maps straight to a material row: index 2 means row 2, and
            ' index 0 means create a new one.
            Form_MDB_dat_neu.Combo_Mat_Auswahl.SelectedIndex = -1
            Form_MDB_dat_neu.Combo_Mat_Auswahl.Items.Clear()
            Select Case Prog_SPN_index
                Case 1
                    Form_MDB_dat_neu.Combo_Mat_Auswahl.Items.Add("neues Material")
                Case 2
                    Form_MDB_dat_neu.Combo_Mat_Auswahl.Items.Add("new material")

            End Select


            If MDB_Daten_Steif(0, 0) > 0 Then
                For I1 = 1 To MDB_Daten_Steif(0, 0)
                    Form_MDB_dat_neu.Combo_Mat_Auswahl.Items.Add(MDB_Daten_Steif(I1, 1))
                Next
            End If

            Form_MDB_dat_neu.Combo_Mat_Auswahl.SelectedIndex = 0

            Prog_Abfrage = 0
            Form_MDB_dat_neu.ShowDialog()

            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If

            '   Materialauswahl
            temp_EMat = Form_MDB_dat_neu.Combo_Mat_Auswahl.SelectedIndex
            Form_MDB_dat_neu.Close()
            '
            'Neuanlage eines Materials

            '####################################################################################
            If temp_EMat = 0 Then

                ' For a new material the name is asked for and then looked up in column 1 of
                ' MDB_Daten_Steif.
                Select Case Prog_SPN_index
                    Case 1
                        Form_MDB_MatDaten.Text = "Material hinzufügen"
                    Case 2
                        Form_MDB_MatDaten.Text = "Add material"
                End Select

                Prog_Abfrage = 0
                Form_MDB_MatDaten.ShowDialog()

                If Prog_Abfrage <> 1 Then
                    temp_Error = 1
                    Exit Sub
                End If

                temp_MatBez = Form_MDB_MatDaten.TextBox_MatBez.Text
                Form_MDB_MatDaten.Close()

                'MDB_Datsatzkontrolle
                Dim temp_index As Integer
                temp_index = 0

                For II = 1 To MDB_Daten_Steif(0, 0)
                    If MDB_Daten_Steif(II, 1) = temp_MatBez Then
                        temp_index = II
                        Exit For
                    End If
                Next

                ' An existing name needs confirmation and then reuses that row, overwriting it. A
                ' new name gets index count + 1, one past the last row. That index being larger
                ' than MDB_Daten_Steif(0, 0) is the signal used later to grow the arrays.
                If temp_index > 0 Then

                    Select Case Prog_SPN_index
                        Case 1
                            Form_MDB_Hinweis.TextBox.Text = "Es existiert bereits ein Material mit der Bezeichnung: " & temp_MatBez & "! Mit OK werden sämtliche Daten überschrieben!"
                        Case 2
                            Form_MDB_Hinweis.TextBox.Text = "A material with name:  " & temp_MatBez & " already exists! With OK all existing data will be deleted!"

                    End Select

                    Prog_Abfrage = 0
                    Form_MDB_Hinweis.ShowDialog()

                    If Prog_Abfrage <> 1 Then
                        temp_Error = 1
                        Exit Sub
                    End If

                    temp_EMat = temp_index

                Else
                    temp_EMat = MDB_Daten_Steif(0, 0) + 1

                End If

            Else
                temp_MatBez = MDB_Daten_Steif(temp_EMat, 1)
            End If

            '####################################################################################
            'Festlegung Parameter - Bitumen

            Select Case Prog_SPN_index
                Case 1
                    Form_MDB_matErmF.Text = "Materialparameter"
                Case 2
                    Form_MDB_matErmF.Text = "Material parameter"

            End Select

            Form_MDB_matErmF.MDB_TextBox_MatBez.Text = temp_MatBez
            Form_MDB_matErmF.MDB_TextBox_MatBez.ReadOnly = True


            Dim temp_Kernmatrix As String
            Dim temp_MWD_txt_ErmF As String


            ' The file base name is built from the database name, the material name and _ErmF,
            ' e.g. X and Y give X_Y_ErmF. The file written at the end adds .AZF to this name.
            temp_MWD_txt_ErmF = MDB_Name & "_" & temp_MatBez & "_ErmF"


            '#########################################################################################
            '#########################################################################################
            '=====================================================================================================================================
            'Material-Datei wird gerade neu angelegt, und es gibt nutzt es auch kein Material mit dem Namen
            If temp_EMat > MDB_Daten_Steif(0, 0) Then

                ' A new row starts with core matrix ADS and only k and n filled, taken from rows 0
                ' and 1 of VA_AWT_DataGrid_Erm_Para, so VA_4PB_ErmF_bestimmen has to have run
                ' first.
                temp_Kernmatrix = "ADS"
                Form_MDB_matErmF.MDB_combo_MatK.SelectedItem = temp_Kernmatrix


                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value
                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(0).Cells(1).ReadOnly = True

                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value
                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(1).Cells(1).ReadOnly = True

                Form_MDB_matErmF.MDB_MWD_txt_Erm.Text = temp_MWD_txt_ErmF


            Else
                ' For an existing row, the stored core matrix and the six stiffness values in
                ' columns 3 to 8 are shown read-only; the fatigue cells show the new k and n.
                temp_Kernmatrix = MDB_Daten_Steif(temp_EMat, 2)
                Form_MDB_matErmF.MDB_combo_MatK.SelectedItem = temp_Kernmatrix

                'Parameter-Ausgabe
                For II = 1 To 6

                    Form_MDB_matErmF.MDB_DataGrid_Steif.Rows(II - 1).Cells(1).Value = MDB_Daten_Steif(temp_EMat, II + 2)
                    Form_MDB_matErmF.MDB_DataGrid_Steif.Rows(II - 1).Cells(1).ReadOnly = True

                Next


                ' Database types 1 and 4 carry an extra text per material. A 1 in MDB_Daten_prob
                ' column 2 means the text is in column 3; otherwise keine is shown.
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then

                    If MDB_Daten_prob(temp_EMat, 2) = 1 Then
                        Form_MDB_matErmF.MDB_MWD_txt_Steif.Text = MDB_Daten_prob(temp_EMat, 3)
                    Else
                        Form_MDB_matErmF.MDB_MWD_txt_Steif.Text = "keine"
                    End If


                End If

                '-------------------------------------------------------------------------------------------------------------------------------
                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(0).Cells(1).Value
                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(0).Cells(1).ReadOnly = True

                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(1).Cells(1).Value
                Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(1).Cells(1).ReadOnly = True

                Form_MDB_matErmF.MDB_MWD_txt_Erm.Text = temp_MWD_txt_ErmF

                '----------------------------------------
                'Kaelteparameter - Steifigkeit
                Form_MDB_matErmF.MDB_check_Kaelte.Visible = True
                Form_MDB_matErmF.MDB_txt_Kaelte.Visible = True

                Dim temp_Kontrolle As Integer
                Dim temp_Kaelte As Integer
                temp_Kontrolle = 0

                ' Counts the values of exactly 1 in columns 3 to 7 of the material's row. Five of them
                ' show the checkbox ticked with empty cells; any other values are shown and
                ' locks the checkbox.
                For II = 1 To 5
                    If MDB_Daten_Kaelte(0 + temp_EMat, II + 2) = 1 Then temp_Kontrolle = temp_Kontrolle + 1
                Next

                If temp_Kontrolle = 5 Then

                    For II = 1 To 5
                        Form_MDB_matErmF.MDB_DataGrid_Kaelte.Rows(II - 1).Cells(1).Value = ""
                        Form_MDB_matErmF.MDB_DataGrid_Kaelte.Rows(II - 1).Cells(1).ReadOnly = True
                    Next

                    Form_MDB_matErmF.MDB_check_Kaelte.Checked = True


                Else
                    Form_MDB_matErmF.MDB_check_Kaelte.Checked = False
                    Form_MDB_matErmF.MDB_check_Kaelte.Enabled = False

                    For II = 1 To 5
                        Form_MDB_matErmF.MDB_DataGrid_Kaelte.Rows(II - 1).Cells(1).Value = MDB_Daten_Kaelte(0 + temp_EMat, II + 2)
                        Form_MDB_matErmF.MDB_DataGrid_Kaelte.Rows(II - 1).Cells(1).ReadOnly = True
                    Next

                End If


                '----------------------------------------
                'Kostenparameter - Steifigkeit

                For II = 1 To 3
                    ' Zero costs show as empty cells; non-zero costs show as stored, and all are
                    ' read-only.
                    If MDB_Daten_Kosten(0 + temp_EMat, II + 2) <> 0 Then
                        Form_MDB_matErmF.MDB_DataGrid_Kosten.Rows(II - 1).Cells(1).Value = MDB_Daten_Kosten(0 + temp_EMat, II + 2)
                    Else
                        Form_MDB_matErmF.MDB_DataGrid_Kosten.Rows(II - 1).Cells(1).Value = ""
                    End If
                    Form_MDB_matErmF.MDB_DataGrid_Kosten.Rows(II - 1).Cells(1).ReadOnly = True
                Next

            End If

            'Parameter speichern
            Prog_Abfrage = 0
            ' The dialog opens on page 1.
            Form_MDB_matErmF.TabControl1.SelectTab(1)
            Form_MDB_matErmF.ShowDialog()


            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If

            '-----------------------
            'Kernmatrix festlegen

            temp_Kernmatrix = Form_MDB_matErmF.MDB_combo_MatK.SelectedItem
            ' The core matrix chosen in the dialog must be ADS, ABS or ATS. Any other selection,
            ' including none, ends with temp_Error = 1 before anything is stored.
            If temp_Kernmatrix <> "ADS" And temp_Kernmatrix <> "ABS" And temp_Kernmatrix <> "ATS" Then
                temp_Error = 1
                Exit Sub
            End If

            If temp_EMat > MDB_Daten_Steif(0, 0) Then

                Dim temp_NEU_InfoMat As Integer

                ' The arrays grow by one row. ReDim without Preserve would lose the data, and
                ' Preserve can only resize the last dimension. So rows 1 to count are copied into
                ' temporaries, the arrays are recreated with count + 1 rows, and the rows are
                ' copied back. Only the count and type in row 0 carry over; e.g. count 4 becomes 5
                ' with row 5 empty for the new material.
                temp_NEU_InfoMat = MDB_Daten_Steif(0, 0)

                Dim temp_Daten_Steif(temp_NEU_InfoMat, 8) As Object
                Dim temp_Daten_Ermued(temp_NEU_InfoMat, 4) As Object
                Dim temp_Daten_Kaelte(temp_NEU_InfoMat, 7) As Object
                Dim temp_Daten_Kosten(temp_NEU_InfoMat, 5) As Object
                Dim temp_Daten_prob(1, 8) As Object


                ReDim temp_Daten_prob(temp_NEU_InfoMat, 8)

                For II = 1 To temp_NEU_InfoMat

                    For JJ = 1 To 8
                        temp_Daten_Steif(II, JJ) = MDB_Daten_Steif(II, JJ)
                    Next

                    For JJ = 1 To 4
                        temp_Daten_Ermued(II, JJ) = MDB_Daten_Ermued(II, JJ)
                    Next

                    For JJ = 1 To 7
                        temp_Daten_Kaelte(II, JJ) = MDB_Daten_Kaelte(II, JJ)
                    Next

                    For JJ = 1 To 5
                        temp_Daten_Kosten(II, JJ) = MDB_Daten_Kosten(II, JJ)
                    Next

                    For JJ = 1 To 8
                        temp_Daten_prob(II, JJ) = MDB_Daten_prob(II, JJ)
                    Next

                Next

                'Deklaration Größen
                temp_Daten_Steif(0, 0) = temp_NEU_InfoMat
                temp_Daten_Steif(0, 1) = MDB_Daten_Steif(0, 1)
                temp_NEU_InfoMat = temp_NEU_InfoMat + 1

                ReDim MDB_Daten_Steif(temp_NEU_InfoMat, 8)
                ReDim MDB_Daten_Ermued(temp_NEU_InfoMat, 4)
                ReDim MDB_Daten_Kaelte(temp_NEU_InfoMat, 7)
                ReDim MDB_Daten_Kosten(temp_NEU_InfoMat, 5)
                ReDim MDB_Daten_prob(1, 8)
                ReDim MDB_Daten_prob(temp_NEU_InfoMat, 8)

                'Datenführung
                For II = 1 To (temp_NEU_InfoMat - 1)

                    For JJ = 1 To 8
                        MDB_Daten_Steif(II, JJ) = temp_Daten_Steif(II, JJ)
                    Next

                    For JJ = 1 To 4
                        MDB_Daten_Ermued(II, JJ) = temp_Daten_Ermued(II, JJ)
                    Next

                    For JJ = 1 To 7
                        MDB_Daten_Kaelte(II, JJ) = temp_Daten_Kaelte(II, JJ)
                    Next

                    For JJ = 1 To 5
                        MDB_Daten_Kosten(II, JJ) = temp_Daten_Kosten(II, JJ)
                    Next

                    For JJ = 1 To 8
                        MDB_Daten_prob(II, JJ) = temp_Daten_prob(II, JJ)
                    Next

                Next

                'Materialrumpf
                MDB_Daten_Steif(0, 0) = temp_NEU_InfoMat
                MDB_Daten_Steif(0, 1) = temp_Daten_Steif(0, 1)

            End If

            ' From here on temp_EMMatName is the target row; for a new material that is the newly
            ' added last row.
            temp_EMMatName = temp_EMat

            '#########################################################################################
            'Kernmatrix festlegen

            If temp_Kernmatrix = "ADS" Or temp_Kernmatrix = "ABS" Or temp_Kernmatrix = "ATS" Then

                '-----------------------
                MDB_Daten_Steif(temp_EMMatName, 1) = temp_MatBez
                ' Fatigue columns 1 (name) and 2 (core matrix) mirror the stiffness row. Columns 3
                ' and 4 take k and n, parsed by Str2Val from the dialog grid, i.e. the six-decimal
                ' values shown after the fit.
                MDB_Daten_Ermued(temp_EMMatName, 1) = MDB_Daten_Steif(temp_EMMatName, 1)
                '-----------------------
                MDB_Daten_Steif(temp_EMMatName, 2) = temp_Kernmatrix
                MDB_Daten_Ermued(temp_EMMatName, 2) = MDB_Daten_Steif(temp_EMMatName, 2)
                '-----------------------

                For II = 1 To 2
                    MDB_Daten_Ermued(temp_EMMatName, II + 2) = Str2Val(Form_MDB_matErmF.MDB_DataGrid_Erm.Rows(II - 1).Cells(1).Value)
                Next

                'Zusatzdaten-------------------------------

                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then

                    ' For types 1 and 4 the fatigue text goes to MDB_Daten_prob columns 1, 4 and
                    ' 5: keine stores flag 0, and anything else stores flag 1 together with the
                    ' text.
                    If Form_MDB_matErmF.MDB_MWD_txt_Erm.Text = "keine" Then
                        MDB_Daten_prob(temp_EMMatName, 1) = MDB_Daten_Steif(temp_EMMatName, 1)
                        MDB_Daten_prob(temp_EMMatName, 4) = 0
                        MDB_Daten_prob(temp_EMMatName, 5) = "keine"
                    Else
                        MDB_Daten_prob(temp_EMMatName, 1) = MDB_Daten_Steif(temp_EMMatName, 1)
                        MDB_Daten_prob(temp_EMMatName, 4) = 1
                        MDB_Daten_prob(temp_EMMatName, 5) = Form_MDB_matErmF.MDB_MWD_txt_Erm.Text
                    End If

                End If

            End If
            '#########################################################################################
            'Dateimanipulation

            Dim Anzahl_Datenpaare As Integer
            Dim tt_Datenpaare As Integer
            Dim temp_datpaar(1, 4) As Double
            Dim dat_File(1) As String

            ' Ticked rows are counted and then copied with T, f, ε in ‰ and N into temp_datpaar
            ' from index 1. This is the same selection the fit used, unless the checkboxes were
            ' changed since.
            Anzahl_Datenpaare = F_VA_main.VA_AWT_DataGrid_Erm.RowCount

            'Anzahl der Datenpaare (eps und N) ermitteln
            tt_Datenpaare = 0

            For tt = 1 To Anzahl_Datenpaare

                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(5).Value = True Then
                    tt_Datenpaare = tt_Datenpaare + 1

                End If

            Next

            ReDim temp_datpaar(tt_Datenpaare, 4)

            tt_Datenpaare = 0

            For tt = 1 To Anzahl_Datenpaare

                If F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(5).Value = True Then
                    tt_Datenpaare = tt_Datenpaare + 1

                    temp_datpaar(tt_Datenpaare, 1) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(1).Value, Double)
                    temp_datpaar(tt_Datenpaare, 2) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(2).Value, Double)
                    temp_datpaar(tt_Datenpaare, 3) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(3).Value, Double)
                    temp_datpaar(tt_Datenpaare, 4) = CType(F_VA_main.VA_AWT_DataGrid_Erm.Rows(tt - 1).Cells(4).Value, Double)

                End If

            Next


            ReDim dat_File(7 + tt_Datenpaare)

            dat_File(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            dat_File(2) = "Anzahl Spalten: 4" & vbNewLine
            dat_File(3) = "Anzahl Zeilen: " & tt_Datenpaare & vbNewLine
            dat_File(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            dat_File(5) = "T" & vbTab & "f" & vbTab & "eps_horiz" & vbTab & "N_makro" & vbNewLine
            dat_File(6) = "[°C]" & vbTab & "[Hz]" & vbTab & "[promille]" & vbTab & "[-]" & vbNewLine
            dat_File(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            Dim strzeile As String
            Dim tt_DatZeile As Integer

            tt_DatZeile = 7

            For tt = 1 To tt_Datenpaare

                tt_DatZeile = tt_DatZeile + 1
                ' Numbers are turned into text by implicit conversion in the current culture, so
                ' the decimal separator follows the system settings.
                strzeile = temp_datpaar(tt, 1)
                strzeile = strzeile & vbTab & temp_datpaar(tt, 2)
                strzeile = strzeile & vbTab & temp_datpaar(tt, 3)
                strzeile = strzeile & vbTab & temp_datpaar(tt, 4) & vbNewLine

                dat_File(tt_DatZeile) = strzeile

            Next

            Dim temp_DateiMDB As String

            ' The file goes to Material\<database name>\ under Prog_Projekt_Pfad. Since the path
            ' is plain concatenation, Prog_Projekt_Pfad must end with a separator.
            temp_DateiMDB = Prog_Projekt_Pfad & "Material\" & temp_Bit & "\" & temp_MWD_txt_ErmF & ".AZF"

            Dim temp_DateiHandle As Integer
            temp_DateiHandle = FreeFile()

            ' OpenMode.Output replaces an existing file of the same name. Print adds no line
            ' break, so the vbNewLine inside each entry ends the lines.
            FileOpen(temp_DateiHandle, temp_DateiMDB, OpenMode.Output)
            For tt = 1 To tt_DatZeile
                Print(temp_DateiHandle, dat_File(tt))
            Next

            FileClose(temp_DateiHandle)

            ' Runs only after the file has been written and closed; if opening or writing the file
            ' throws, the database is not saved.
            MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)

        End If


    End Sub
    '######################################################################################################################
    '######################################################################################################################

    Public Sub VA_4PB_ErmF_speichern(ByRef F_VA_main As F_VA_main_)
        ' Packs both fatigue grids into one object array. Rows 1 to n hold name, T, f, ε and N in
        ' columns 1 to 5 and the tick as 1 or 0 in column 6. Column 0 of rows 1 to m holds k, n
        ' and R². Cell (0, 0) is n and (0, 1) is m. When either grid is empty, the empty array
        ' declared here, indices 0 to 6, is passed on.
        Dim temp_Ergebnisse(6, 6) As Object

        If F_VA_main.VA_AWT_DataGrid_Erm.RowCount <> 0 Then
            If F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount <> 0 Then
                Dim temp_Zeile As Integer
                Dim temp_Spalte As Integer

                temp_Zeile = F_VA_main.VA_AWT_DataGrid_Erm.RowCount
                temp_Spalte = F_VA_main.VA_AWT_DataGrid_Erm_Para.RowCount

                ' The row dimension is the larger of the two counts, e.g. 12 specimens and 3
                ' parameters give rows 0 to 12.
                If temp_Zeile >= temp_Spalte Then
                    ReDim temp_Ergebnisse(temp_Zeile, 6)
                Else
                    ReDim temp_Ergebnisse(temp_Spalte, 6)
                End If

                temp_Ergebnisse(0, 0) = temp_Zeile
                temp_Ergebnisse(0, 1) = temp_Spalte

                For I1 = 1 To temp_Zeile
                    temp_Ergebnisse(I1, 1) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(I1 - 1).Cells(0).Value
                    temp_Ergebnisse(I1, 2) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(I1 - 1).Cells(1).Value
                    temp_Ergebnisse(I1, 3) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(I1 - 1).Cells(2).Value
                    temp_Ergebnisse(I1, 4) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(I1 - 1).Cells(3).Value
                    temp_Ergebnisse(I1, 5) = F_VA_main.VA_AWT_DataGrid_Erm.Rows(I1 - 1).Cells(4).Value

                    If F_VA_main.VA_AWT_DataGrid_Erm.Rows(I1 - 1).Cells(5).Value = True Then
                        temp_Ergebnisse(I1, 6) = 1
                    Else
                        temp_Ergebnisse(I1, 6) = 0
                    End If

                Next

                For I1 = 1 To temp_Spalte
                    temp_Ergebnisse(I1, 0) = F_VA_main.VA_AWT_DataGrid_Erm_Para.Rows(I1 - 1).Cells(1).Value
                Next

            End If
        End If

        SELMEVO_DatV.VA_AWG_ErmF_speichern(VA_AWG_config(0, 0), temp_Ergebnisse)

    End Sub

    ''' <summary>
    ''' Result list of the four-point bending fatigue test: rows 1 to 28 as the stiffness
    ''' evaluation, then N(f/50), the first cycle where S(mix) of VA_MWD_Daten_long (column 5) has
    ''' fallen to half of its first value, and the last cycle N(Ende). Both go to
    ''' VA_MWD_Daten_long(0, 4) and (0, 5) too, where VA_4PB_Erm_DIA_Erg draws them.
    ''' </summary>
    Public Sub VA_4PB_Erm_Auswertung(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim n As Integer
        Dim S_0, N_50 As Double

        ' A nonzero temp_Error from the stiffness evaluation ends the method before N(f/50) is
        ' computed.
        VA_4PB_Steifigkeiten_Auswertung(F_VA_main, temp_Error)
        If temp_Error <> 0 Then Exit Sub

        n = VA_MWD_Daten_long(0, 0)
        ' With no rows, grid rows 28 and 29 and VA_MWD_Daten_long(0, 4) and (0, 5) keep their
        ' earlier values.
        If n = 0 Then Exit Sub
        S_0 = 0
        ' N_50 defaults to the last cycle, so a curve that never drops to half reports N(f/50)
        ' equal to N(Ende).
        N_50 = VA_MWD_Daten_long(n, 1)
        For i = 1 To n
            ' S_0 is the first positive S(mix); zeros before it are skipped, and later zeros never
            ' count as a drop. Example: N 0, 100, 200, 300 with S 0, 10000, 5100, 4900 gives S_0 =
            ' 10000 at N = 100, a half of 5000, and N(f/50) = 300, where 4900 ≤ 5000.
            If S_0 = 0 And VA_MWD_Daten_long(i, 5) > 0 Then S_0 = VA_MWD_Daten_long(i, 5)
            If S_0 > 0 And VA_MWD_Daten_long(i, 5) > 0 And VA_MWD_Daten_long(i, 5) <= S_0 / 2 Then
                N_50 = VA_MWD_Daten_long(i, 1)
                Exit For
            End If
        Next i
        ' Grid rows 28 and 29 carry labels 29 and 30 of Kennzeichnung, so the two results land
        ' beside their names in either language.
        VA_MWD_Daten_long(0, 4) = N_50
        VA_MWD_Daten_long(0, 5) = VA_MWD_Daten_long(n, 1)
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(28).Cells(1).Value = N_50
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(29).Cells(1).Value = VA_MWD_Daten_long(n, 1)
    End Sub

End Module
