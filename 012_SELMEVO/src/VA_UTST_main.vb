' Drives the tensile-strength evaluation screens of the main form. It sets up German or English
' labels, switches between four panels and shows one test's force–length curve. It also turns the
' summary table of tests into mean strength points per temperature, a spline through them and a
' reserve curve against polynomial parameters read from a file. Data flows from the shared array
' VA_AWG_ZF_Erg (header rows 1 and 2, then one test per row from index 3, with columns 1, 6 and 9
' holding name, T(F) and β(T)) into the test grid, then from the checked grid rows into series 1
' of VA_AWT_Chart_UTST. VA_UTST_AWT_Para_Daten_uebernehmen must run before
' VA_UTST_AWT_Para_berechnen, VA_UTST_AWT_ZugFR_berechnen and VA_UTST_Drucken, because all three
' read the mean series it builds.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_1
Imports AD_DatVerw
Imports AD_Print
Imports AD_Error

''' <summary>
''' Holds no fields of its own; every method works on the form passed in and on shared arrays such
''' as VA_AWG_ZF_Erg, VA_Panel_Ansicht, VA_MWD_Daten and the ZALDETEC_VA arrays, so the order in
''' which the methods are called decides what they find.
''' </summary>
Module VA_UTST_main
    ''' <summary>
    ''' Prepares the form for this evaluation: it shows four menu buttons and the toolbox and labels
    ''' grids, tabs and charts for the language in Prog_SPN_index. It then resets the summary table
    ''' to its two header rows, clears earlier evaluation results and shows panel 1. The other
    ''' methods here index grid rows that this method creates (10 result rows, 6 parameter rows, 2
    ''' reserve rows), so it has to run first.
    ''' </summary>
    Sub VA_UTST_Form_load(ByRef F_VA_main As F_VA_main_)
        '----------------------------------------------------------
        'Die Elemente des AbkV_VD Formulars werden gesetzt
        '----------------------------------------------------------
        Dim Tabellenüberschriften(10, 2) As String
        '
        '(1)Ein- und Ausgabemöglichkeiten setzen
        SELMEVO_OBF_Elemente_ausblenden(F_VA_main)
        'Der erste Button wird sichbar geschaltet
        F_VA_main.Button1.Visible = True
        ' Gainsboro is the colour of a button whose panel is not showing; VA_UTST_GUI_Ansicht
        ' turns the active panel's button LightGreen and sets it back to Gainsboro when that panel
        ' is left.
        F_VA_main.Button1.BackColor = Color.Gainsboro
        'Der zweite Button wird sichbar geschaltet
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Color.Gainsboro
        'Der dritte Button wird sichbar geschaltet
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Color.Gainsboro
        'Der vierte Button wird sichbar geschaltet
        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = Color.Gainsboro
        'Die Toolbox wird sichtbar geschaltet
        F_VA_main.Panel_Toolbox.Visible = True
        ' The toolbox panel and its StB panel are shown together; the panel-specific StB panels
        ' are switched separately by VA_UTST_GUI_Ansicht.
        F_VA_main.StB_Panel_TB.Visible = True
        '
        '(2)Tabcontrol_AbkV
        Select Case Prog_SPN_index
            ' Index 1 selects German and 2 English texts; both branches set the same controls with
            ' the same row and column layout, so a change to one layout must be repeated in the
            ' other. Any other index leaves every caption as it was.
            Case 1 'deutsch
                'Namen der Buttons des Menufensters
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Ergebniszusammenfassung"
                F_VA_main.Button3.Text = "T-β(T)-Diagramm"
                F_VA_main.Button4.Text = "Zugfestigkeitsreserve"
                '
                'TabControl_AbkV
                'Namen der einzelnen Tabpages von AbkV_VD
                F_VA_main.TabControl_AbkV.TabPages(0).Text = "F-s-Diagramm"
                ' Tab 0 holds the F-s chart and tab 1 the raw test data grid; both are filled by
                ' VA_UTST_MWD.
                F_VA_main.TabControl_AbkV.TabPages(1).Text = "Versuchsdaten"
                'Beschriftung der Achsen des Charts
                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Title = "Zugkraft F [N] "
                ' The x axis carries the specimen length and the y axis the force, matching the
                ' points VA_UTST_MWD adds (length column 4, force column 1 of VA_MWD_Daten).
                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Title = "Länge des Probekörpers L [mm]"
                'löschen der Reihe
                F_VA_main.VA_ChartAbkV_VD.Series.Clear()

                'übernehmen der neuen "Spaltenüberschriften" für das Datagrid
                F_VA_main.VA_DataGridAbkV_VD.Columns(0).HeaderText = "T [°C]"
                ' These three column headers are identical in both language branches; only the
                ' surrounding texts change.
                F_VA_main.VA_DataGridAbkV_VD.Columns(1).HeaderText = "F [N]"
                F_VA_main.VA_DataGridAbkV_VD.Columns(2).HeaderText = "σ(cry) [N/mm²]"
                'einstellen des Fensters "PK_Daten"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(2).HeaderText = "Einheit"

                ' Ten result rows with the label in column 0 and the unit in column 2; column 1 is
                ' left empty for the values that VA_UTST_MWD writes in the same row order, e.g.
                ' row 6 max. F receives the rounded force maximum.
                F_VA_main.VA_DataGrid_AbkV_Erg.RowCount = 10
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(0).Cells(0).Value = "PK-Bez."
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(0).Cells(2).Value = "[-]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(1).Cells(0).Value = "PK Länge"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(1).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(2).Cells(0).Value = "PK Breite"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(2).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(3).Cells(0).Value = "PK Höhe"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(3).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(0).Value = "Raumdichte"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(2).Value = "[g/cm³]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(0).Value = "T"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(2).Value = "[°C]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(0).Value = "max. F"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(2).Value = "[N]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(0).Value = "max. s(v)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(8).Cells(0).Value = "β(T)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(8).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(9).Cells(0).Value = "ε(T)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(9).Cells(2).Value = "[‰]"
                ' Tabellenüberschriften is used 1-based, with row 0 and column 0 unused: column 1
                ' is the name and column 2 the unit of each of the ten summary columns. They are
                ' copied below into VA_AWG_ZF_Erg rows 1 and 2 and the two header rows of
                ' VA_AWT_DataGrid_ErgZF. Entry 6 reads T(F), whereas result row 5 above reads T.
                Tabellenüberschriften(1, 1) = "PK-Bez."
                Tabellenüberschriften(1, 2) = "[-]"
                Tabellenüberschriften(2, 1) = "PK Länge"
                Tabellenüberschriften(2, 2) = "[mm]"
                Tabellenüberschriften(3, 1) = "PK Breite"
                Tabellenüberschriften(3, 2) = "[mm]"
                Tabellenüberschriften(4, 1) = "PK Höhe"
                Tabellenüberschriften(4, 2) = "[mm]"
                Tabellenüberschriften(5, 1) = "Raumdichte"
                Tabellenüberschriften(5, 2) = "[g/cm³]"
                Tabellenüberschriften(6, 1) = "T(F)"
                Tabellenüberschriften(6, 2) = "[°C]"
                Tabellenüberschriften(7, 1) = "max. F"
                Tabellenüberschriften(7, 2) = "[N]"
                Tabellenüberschriften(8, 1) = "max. s(v)"
                Tabellenüberschriften(8, 2) = "[mm]"
                Tabellenüberschriften(9, 1) = "β(T)"
                Tabellenüberschriften(9, 2) = "[N/mm²]"
                Tabellenüberschriften(10, 1) = "ε(T)"
                Tabellenüberschriften(10, 2) = "[‰]"

                'Tabcontrol_auswerten
                'Die Namen der Tabpage wird entsprechend der Auswahl verändert
                F_VA_main.VA_AWT_TabControl_UTST.TabPages(0).Text = "Versuchsdaten"
                F_VA_main.VA_AWT_TabControl_UTST.TabPages(1).Text = "Diagramm"
                ' Three tabs: the per-test grid, the chart with test points, means and spline, and
                ' the parameter grid.
                F_VA_main.VA_AWT_TabControl_UTST.TabPages(2).Text = "Regressionsparameter"

                'Tabpage Versuchsdaten
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(0).HeaderText = "PK-Bez."
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(1).HeaderText = "T(F) [°C]"
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(2).HeaderText = "β(T) [N/mm²]"
                ' Column 3 is the per-test check box; VA_UTST_AWT_Para_Daten_uebernehmen uses only
                ' rows whose value equals True for the means, and VA_UTST_Para_speichern stores it
                ' as 1 or 0.
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(3).HeaderText = "Auswahl"

                'Tabpage Diagramm
                F_VA_main.VA_AWT_Chart_UTST.ChartAreas(0).AxisY.Title = "β(T) [N/mm²]"
                ' The x axis is temperature; its limits -30 to 30 with interval 5 are set later
                ' when the chart is rebuilt, not here.
                F_VA_main.VA_AWT_Chart_UTST.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"

                'Tabpage Regressionspara
                F_VA_main.VA_AWT_DataGrid_UTST_Para.RowCount = 6
                ' Six parameter rows: b1 to b5 in rows 0 to 4 and R² in row 5, each with unit [-];
                ' VA_UTST_AWT_Para_clear blanks column 1 of exactly these six rows.
                For i = 1 To 5
                    F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(i - 1).Cells(0).Value = "b" & CStr(i)
                    F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(i - 1).Cells(2).Value = "[-]"
                Next
                F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(5).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(5).Cells(2).Value = "[-]"

                'Tabpage Zugfestigkeitsreserve
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Columns(2).HeaderText = "Einheit"

                ' Two reserve rows: row 0 receives the largest difference found by
                ' VA_UTST_AWT_ZugFR_berechnen, rounded to 3 decimals, and row 1 the temperature
                ' where it occurs, rounded to 1 decimal.
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.RowCount = 2
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(0).Cells(0).Value = "Δβ(T,max)"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(1).Cells(0).Value = "T(Δβ,max)"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(1).Cells(2).Value = "[°C]"

                F_VA_main.VA_AWT_Label_UTST_ZugFR.Text = "Zugfestigkeitsreserve"
                ' The reserve chart shares the temperature axis of the parameter chart;
                ' VA_UTST_AWT_ZugFR_berechnen also fixes it to -30 to 30.
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.ChartAreas(0).AxisY.Title = "Zugspannung σ [N/mm²]"
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"

            Case 2 'english
                'Namen der Buttons des Menufensters
                F_VA_main.Button1.Text = "Test data"
                ' The English captions mirror the German ones button for button, so panel numbers
                ' 1 to 4 in VA_UTST_GUI_Ansicht map to Button1 to Button4 in either language.
                F_VA_main.Button2.Text = "Result summary"
                F_VA_main.Button3.Text = "T-β(T)-Chart"
                F_VA_main.Button4.Text = "Tensile-strength reserve"

                'Namen der einzelnen Tabpages von AbkV_VD
                F_VA_main.TabControl_AbkV.TabPages(0).Text = "F-s-chart"
                F_VA_main.TabControl_AbkV.TabPages(1).Text = "Test data"
                'Beschriftung der Achsen des Charts
                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Title = "Tensile force [N]"
                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Title = "Test sample length L [mm]"
                'löschen der Reihe
                F_VA_main.VA_ChartAbkV_VD.Series.Clear()

                'übernehmen der neuen "Spaltenüberschriften" für das Datagrid
                F_VA_main.VA_DataGridAbkV_VD.Columns(0).HeaderText = "T [°C]"
                F_VA_main.VA_DataGridAbkV_VD.Columns(1).HeaderText = "F [N]"
                F_VA_main.VA_DataGridAbkV_VD.Columns(2).HeaderText = "σ(cry) [N/mm²]"

                'einstellen des Fensters "PK_Daten"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(2).HeaderText = "Unit"

                F_VA_main.VA_DataGrid_AbkV_Erg.RowCount = 10
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(0).Cells(0).Value = "TS Name"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(0).Cells(2).Value = "[-]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(1).Cells(0).Value = "TS Length"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(1).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(2).Cells(0).Value = "TS Width"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(2).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(3).Cells(0).Value = "TS Height"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(3).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(0).Value = "Bulk density"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(2).Value = "[g/cm³]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(0).Value = "T"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(2).Value = "[°C]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(0).Value = "max. F"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(2).Value = "[N]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(0).Value = "max. s(v)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(2).Value = "[mm]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(8).Cells(0).Value = "β(T)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(8).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(9).Cells(0).Value = "ε(T)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(9).Cells(2).Value = "[‰]"
                ' Same ten entries and units as the German branch in the same order, so column
                ' positions in VA_AWG_ZF_Erg (1 name, 6 T(F), 9 β(T)) do not depend on the
                ' language.
                Tabellenüberschriften(1, 1) = "TS Name"
                Tabellenüberschriften(1, 2) = "[-]"
                Tabellenüberschriften(2, 1) = "TS Length"
                Tabellenüberschriften(2, 2) = "[mm]"
                Tabellenüberschriften(3, 1) = "TS Width"
                Tabellenüberschriften(3, 2) = "[mm]"
                Tabellenüberschriften(4, 1) = "TS Height"
                Tabellenüberschriften(4, 2) = "[mm]"
                Tabellenüberschriften(5, 1) = "Bulk density"
                Tabellenüberschriften(5, 2) = "[g/cm³]"
                Tabellenüberschriften(6, 1) = "T(F)"
                Tabellenüberschriften(6, 2) = "[°C]"
                Tabellenüberschriften(7, 1) = "max. F"
                Tabellenüberschriften(7, 2) = "[N]"
                Tabellenüberschriften(8, 1) = "max. s(v)"
                Tabellenüberschriften(8, 2) = "[mm]"
                Tabellenüberschriften(9, 1) = "β(T)"
                Tabellenüberschriften(9, 2) = "[N/mm²]"
                Tabellenüberschriften(10, 1) = "ε(T)"
                Tabellenüberschriften(10, 2) = "[‰]"

                'Tabcontrol_auswerten
                'Die Namen der Tabpage wird entsprechend der Auswahl verändert
                F_VA_main.VA_AWT_TabControl_UTST.TabPages(0).Text = "Test data"
                F_VA_main.VA_AWT_TabControl_UTST.TabPages(1).Text = "Chart"
                F_VA_main.VA_AWT_TabControl_UTST.TabPages(2).Text = "Regression parameters"

                'Tabpage Versuchsdaten
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(0).HeaderText = "TS Name"
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(1).HeaderText = "T(F) [°C]"
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(2).HeaderText = "β(T) [N/mm²]"
                ' Selection is the English title of the same check-box column 3 used for
                ' averaging.
                F_VA_main.VA_AWT_DataGrid_UTST.Columns(3).HeaderText = "Selection"

                'Tabpage Diagramm
                F_VA_main.VA_AWT_Chart_UTST.ChartAreas(0).AxisY.Title = "β(T) [N/mm²]"
                F_VA_main.VA_AWT_Chart_UTST.ChartAreas(0).AxisX.Title = "Temperature T [°C]"

                'Tabpage Regressionspara
                F_VA_main.VA_AWT_DataGrid_UTST_Para.RowCount = 6
                For i = 1 To 5
                    F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(i - 1).Cells(0).Value = "b" & CStr(i)
                    F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(i - 1).Cells(2).Value = "[-]"
                Next
                F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(5).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(5).Cells(2).Value = "[-]"

                'Tabpage Zugfestigkeitsreserve
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Columns(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Columns(2).HeaderText = "Unit"

                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.RowCount = 2
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(0).Cells(0).Value = "Δβ(T,max)"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(1).Cells(0).Value = "T(Δβ,max)"
                F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(1).Cells(2).Value = "[°C]"

                ' The label and both axis titles are set here only; the series names of the
                ' reserve chart are chosen by VA_UTST_AWT_ZugFR_berechnen each time it runs.
                F_VA_main.VA_AWT_Label_UTST_ZugFR.Text = "Tensile-strength reserve"
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.ChartAreas(0).AxisY.Title = "Tensile strength σ [N/mm²]"
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.ChartAreas(0).AxisX.Title = "Temperature T [°C]"

        End Select
        'Einträge im Datagrid AbkV_Erg auf null setzen
        For i = 1 To 10
            ' Blanks the value column of all ten result rows, leaving labels and units, so no
            ' value of an earlier test remains visible after a reload or language switch.
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(i - 1).Cells(1).Value = Nothing
        Next
        '
        '(3) Datagrid ZF_Erg
        VA_AWG_ZF_Erg = New Object(2, 10) {}
        ' A new Object(2, 10) array replaces any previous content, so only the two header rows
        ' remain; entry (0, 2) holds 10, the column count. The other methods here read tests from
        ' row 3 onward (row 2 + test number).
        VA_AWG_ZF_Erg(0, 2) = 10
        ' The summary grid gets only its two header rows; methods here count tests as RowCount
        ' minus 2, so right after this load that count is 0 and the evaluation, reading and print
        ' methods do nothing until further rows are present.
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 10
        For i = 1 To 10
            VA_AWG_ZF_Erg(1, i) = Tabellenüberschriften(i, 1)
            ' Grid column i - 1 mirrors array column i because the array is 1-based and the grid
            ' 0-based; e.g. T(F) is array column 6 and grid column 5.
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Value = Tabellenüberschriften(i, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Style.BackColor = Color.LightGray
            ' Header cells are grey and read-only, so the two header rows can't be edited like
            ' test rows.
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).ReadOnly = True
            VA_AWG_ZF_Erg(2, i) = Tabellenüberschriften(i, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Value = Tabellenüberschriften(i, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).ReadOnly = True
        Next
        '
        If VA_AWG_ZF_Erg_Ansicht(0) <> 10 Then
            ' Flags kept from an earlier load are reused only if index 0 already holds the length
            ' marker 10; otherwise the array is rebuilt with 11 entries, all flags 1 to 10 set to
            ' 0.
            ReDim VA_AWG_ZF_Erg_Ansicht(10)
            VA_AWG_ZF_Erg_Ansicht(0) = 10
            For i = 1 To 10
                VA_AWG_ZF_Erg_Ansicht(i) = 0
            Next
        End If
        ' Entries 1, 6 and 9 are set to 1 whatever their earlier value; they are the indices of
        ' the name, T(F) and β(T) columns that the other methods here read from VA_AWG_ZF_Erg.
        VA_AWG_ZF_Erg_Ansicht(1) = 1
        VA_AWG_ZF_Erg_Ansicht(6) = 1
        VA_AWG_ZF_Erg_Ansicht(9) = 1
        ' Called only after the flags are final, so it receives entries 1, 6 and 9 already set.
        VA_AWG_ZF_Ansicht(0, 0, F_VA_main)
        ' Clears the test grid, both evaluation charts and the parameter and reserve values and
        ' disables the determine and apply buttons, so no result of an earlier data set survives
        ' the reload.
        VA_UTST_AWT_Para_clear(F_VA_main)
        '
        '(5) Panelansicht
        VA_Panel_Ansicht(2) = 0
        ' With both entries 0, the switch below shifts 0 into the previous slot, matches no hide
        ' case and only shows panel 1.
        VA_Panel_Ansicht(1) = 0
        VA_UTST_GUI_Ansicht(F_VA_main, 1)
        '
        '(6) StB
        F_VA_main.StB_Button_DatenEinlesen_AbkV.Enabled = True
        ' After the load only reading is enabled; nothing in this method re-enables the apply
        ' button.
        F_VA_main.StB_Button_DatenUebernehmen_AbkV.Enabled = False
        '
    End Sub
    '
    Sub VA_UTST_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, temp_Panael_neu As Integer)
        '-------------------------------------------------------------------
        'Die ensrechenden Elemente des Formulars werden eingeblendet
        '-------------------------------------------------------------------
        '
        '(1) Altes Panel ausblenden
        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        ' Entry 1 now holds the panel that was showing and entry 2 the requested one; copying
        ' before overwriting keeps the panel to hide. Panels are 1 test data, 2 summary, 3 T-β(T)
        ' parameters, 4 reserve. Example: with panel 1 showing, a call with 3 hides Panel_TSRST_VD
        ' and resets Button1, then shows Panel_UTST_Para and turns Button3 green.
        VA_Panel_Ansicht(2) = temp_Panael_neu
        ' A previous value outside 1 to 4, such as the 0 set on form load, matches no case, so
        ' nothing is hidden.
        Select Case VA_Panel_Ansicht(1)
            Case 1
                F_VA_main.Panel_TSRST_VD.Visible = False
                F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_TSRST_VD.Visible = False
            Case 2
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button2.BackColor = Color.Gainsboro
            Case 3
                F_VA_main.Panel_UTST_Para.Visible = False
                F_VA_main.StB_Panel_TSRST_Para.Visible = False
                F_VA_main.Button3.BackColor = Color.Gainsboro
            Case 4
                F_VA_main.Panel_UTST_ZugFR_Para.Visible = False
                F_VA_main.StB_Panel_UTST_ZugFR_Para.Visible = False
                F_VA_main.Button4.BackColor = Color.Gainsboro
        End Select
        '
        '(2) Neues Panel einblenden
        Select Case VA_Panel_Ansicht(2)
            ' Requesting the panel that is already showing is harmless: step 1 hides it and this
            ' step shows it again with the same caption and colour.
            Case 1
                F_VA_main.Panel_TSRST_VD.Visible = True
                F_VA_main.StB_Panel_TSRST_VD.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"
                F_VA_main.Button1.BackColor = Color.LightGreen
            Case 2
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button2.BackColor = Color.LightGreen
            Case 3
                F_VA_main.Panel_UTST_Para.Visible = True
                F_VA_main.StB_Panel_TSRST_Para.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (UTST)"
                F_VA_main.Button3.BackColor = Color.LightGreen
            Case 4
                F_VA_main.Panel_UTST_ZugFR_Para.Visible = True
                F_VA_main.StB_Panel_UTST_ZugFR_Para.Visible = True
                ' Panels 3 and 4 set the same toolbox caption; only the highlighted button and the
                ' visible StB panel tell them apart.
                F_VA_main.StB_Label.Text = "Toolbox (UTST)"
                F_VA_main.Button4.BackColor = Color.LightGreen
        End Select
        '
    End Sub
    '
    '
    Sub VA_UTST_MWD(temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        '-------------------------------------------------------------------
        'Die Elemente des AbkV_VD Formulars werden gesetzt
        '(1) Grafikfenster löschen
        '(2) Grafikfenster initialisieren
        '(3) Grafikfenster mit Daten füllen
        '(4) Fenster PK_Daten initialisieren und füllen
        '
        'temp_index  0 -> löschen
        '            1 -> vorbelegen und eintragen
        '
        '-------------------------------------------------------------------
        'Deklaration der Variablen
        Dim temp_i As Integer
        ' temp_index 0 clears the F-s chart, the F-s grid and the ten result values; 1 does the
        ' same and then refills them from VA_MWD_PKDat, VA_MWD_Para and VA_MWD_Daten; any other
        ' value does nothing. tempX and tempYMax are used at indices 1 and 2 only.
        Dim tempX(2), tempYMax(2) As Double
        '
        '(1) Fenster löschen
        If temp_index = 0 Or temp_index = 1 Then
            'Einträge im Datagrid auf null setzen
            For temp_i = 1 To 10
                ' All rows 0 to 9 are cleared here; with index 1 they are filled again below.
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(temp_i - 1).Cells(1).Value = Nothing
            Next
            '
            'Diagramm löschen
            F_VA_main.VA_ChartAbkV_VD.Series.Clear()
            'Datenreihe wird angelegt
            F_VA_main.VA_ChartAbkV_VD.Series.Add(CStr(0))
            'Festlegen des Charttypes
            F_VA_main.VA_ChartAbkV_VD.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ' Series 0 holds the measured curve; the chart is cleared first, so after this block
            ' it is always the only series until the max. F series is added below.
            F_VA_main.VA_ChartAbkV_VD.Series(0).BorderWidth = 2
            F_VA_main.VA_ChartAbkV_VD.Series(0).Color = Color.Blue
            'Festlegen des Datenreihennames
            Select Case Prog_SPN_index
                Case 1
                    ' The series name follows the language index; with another index it keeps the
                    ' name "0" given by Series.Add.
                    F_VA_main.VA_ChartAbkV_VD.Series(0).Name = "Versuchsdaten"
                Case 2
                    F_VA_main.VA_ChartAbkV_VD.Series(0).Name = "Test data"
            End Select
            '
            'Löschen der Werte aus dem Datagrid
            F_VA_main.VA_DataGridAbkV_VD.RowCount = 0
        End If
        '
        '(3) Fenster füllen
        If temp_index = 1 Then
            'Grenzen des Diagramms festlegen und eintragen
            'Minimaler x-Wert
            If VA_MWD_PKDat(3) > 160 Then
                ' Axis minimum is the specimen length VA_MWD_PKDat(3), capped at 160: a length of
                ' 158.3 gives 158.3, a length of 165 gives 160.
                tempX(1) = 160
            Else
                tempX(1) = VA_MWD_PKDat(3)
            End If
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Minimum = tempX(1)
            'maximaler x-Wert
            tempX(2) = System.Math.Round(VA_MWD_Daten(CInt(VA_MWD_Daten(0, 0)), 4), 0) + 2
            ' The maximum is the last point's length (row VA_MWD_Daten(0, 0), column 4) rounded to
            ' a whole number plus 2, e.g. 161.4 gives 163. Math.Round rounds halves to even, so
            ' 160.5 gives 160 + 2 = 162.
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Maximum = tempX(2)
            ' Interval 0.2 mm suits the few millimetres between the length minimum and maximum; a
            ' much wider range would crowd the labels.
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Interval = 0.2
            'minimaler y-Wert
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Minimum = 0
            'maximaler y-Wert
            tempYMax(2) = (Math.Round(VA_MWD_Daten(1, 0) / 1000.0, 0) + 1) * 1000
            ' The y maximum is the force maximum VA_MWD_Daten(1, 0) rounded to thousands plus one
            ' thousand: 4600 N gives (5 + 1) × 1000 = 6000; with half-to-even rounding 2500 N
            ' gives (2 + 1) × 1000 = 3000.
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Maximum = tempYMax(2)
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Interval = 1000

            'Eintragen der Werte in das Diagramm
            Dim Para_fit As Integer
            ' VA_MWD_Daten column 0 carries summary values (row 0 point count, row 1 max F, row 2
            ' β(T), row 4 ε(T), row 5 max s(v)), while rows 1 to that count carry the curve
            ' points. The Double count is converted to Integer here; a count of 0 leaves series 0
            ' empty.
            Para_fit = VA_MWD_Daten(0, 0)
            For temp_i = 1 To Para_fit
                ' Each point uses column 4 as the length on x and column 1 as the force on y.
                F_VA_main.VA_ChartAbkV_VD.Series(0).Points.AddXY(VA_MWD_Daten(temp_i, 4), VA_MWD_Daten(temp_i, 1))
            Next
            'Daten für Fmax hinzufügen
            F_VA_main.VA_ChartAbkV_VD.Series.Add(CStr(1))
            'Festlegen des Charttypes
            F_VA_main.VA_ChartAbkV_VD.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_ChartAbkV_VD.Series(1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            F_VA_main.VA_ChartAbkV_VD.Series(1).BorderWidth = 2
            F_VA_main.VA_ChartAbkV_VD.Series(1).Color = Color.Red
            F_VA_main.VA_ChartAbkV_VD.Series(1).Name = "max. F"
            'Daten Aufnehmen
            F_VA_main.VA_ChartAbkV_VD.Series(1).Points.AddXY(VA_MWD_PKDat(3), VA_MWD_Daten(1, 0))
            ' The red dotted max. F outline runs from (length, max F) horizontally to (length +
            ' max s(v), max F) and then down to force 0. Example: length 160, max s(v) 0.8 and max
            ' F 4600 give (160, 4600), (160.8, 4600), (160.8, 0).
            F_VA_main.VA_ChartAbkV_VD.Series(1).Points.AddXY(VA_MWD_PKDat(3) + VA_MWD_Daten(5, 0), VA_MWD_Daten(1, 0))
            F_VA_main.VA_ChartAbkV_VD.Series(1).Points.AddXY(VA_MWD_PKDat(3) + VA_MWD_Daten(5, 0), 0)

            'Eintrag der PK-Daten
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)
            ' VA_MWD_PKDat entries 1, 3, 4 and 5 fill name, length, width and height in rows 0 to
            ' 3; entry 2 is the bulk density handled below.
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(1).Cells(1).Value = VA_MWD_PKDat(3)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(2).Cells(1).Value = VA_MWD_PKDat(4)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(3).Cells(1).Value = VA_MWD_PKDat(5)
            ' A bulk density of exactly 0 is shown as an empty cell, not as 0.
            If VA_MWD_PKDat(2) <> 0 Then
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(1).Value = VA_MWD_PKDat(2)
            Else
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(1).Value = Nothing
            End If

            ' Row 5 shows VA_MWD_Para(2) unrounded; rows 6 to 9 are rounded to 3, 6, 3 and 3
            ' decimals, so max. s(v) keeps more digits than the others.
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(1).Value = VA_MWD_Para(2)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(1).Value = System.Math.Round(VA_MWD_Daten(1, 0), 3)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(1).Value = System.Math.Round(VA_MWD_Daten(5, 0), 6)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(8).Cells(1).Value = System.Math.Round(VA_MWD_Daten(2, 0), 3)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(9).Cells(1).Value = System.Math.Round(VA_MWD_Daten(4, 0), 3)
            '
        End If
        '
    End Sub
    '
    Sub VA_UTST_AWT_Para_clear(ByRef F_VA_main As F_VA_main_)
        '-------------------------------------------------------------------
        'Die Ergbnisse des ausgewählten Versuchs werden gelöscht
        '-------------------------------------------------------------------
        'Alle Einträge im Datagrid der PK werden gelöscht
        F_VA_main.VA_AWT_DataGrid_UTST.RowCount = 0
        'löschen der Ergebnisse
        F_VA_main.VA_AWT_Chart_UTST.Series.Clear()
        'löschen des Eintrages
        For i = 1 To 6
            ' Only column 1 of the six parameter rows is cleared; their labels and units set on
            ' form load stay.
            F_VA_main.VA_AWT_DataGrid_UTST_Para.Rows(i - 1).Cells(1).Value = Nothing
        Next
        'Button Parameter bestimmen wird gesperrt
        F_VA_main.StB_Button_TSRST_Para_bestimmen.Enabled = False
        ' VA_UTST_AWT_Para_Daten_uebernehmen re-enables only the determine button, and only when
        ' at least one test is checked.
        F_VA_main.StB_Button_TSRST_Para_uebernehmen.Enabled = False
        '
        'Zugfestigkeitsreserve
        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Clear()
        'löschen der "ausgewählten Parameter"
        F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(0).Cells(1).Value = Nothing
        ' The reserve chart and both reserve values are cleared, but the file name in
        ' StB_TextBox_UTST_ZugFR_AbkV is kept, so a later VA_UTST_AWT_ZugFR_berechnen reads the
        ' same parameters again.
        F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(1).Cells(1).Value = Nothing

    End Sub
    '
    Sub VA_UTST_AWT_Para_Daten_uebernehmen(temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        '-------------------------------------------------------------------
        'Die Zugefestigkeitsparameter werden in das Fenster übetragen und
        'anschließen der Mittelwert berechnet
        '-------------------------------------------------------------------
        'index = 0
        'Die Versuchsdaten werden in das Fenster übertragen
        'index = 1
        Dim TSRST_i, TSRST_n_ges As Integer
        ' temp_index 0 rebuilds the test grid from VA_AWG_ZF_Erg with every test checked and then
        ' continues as index 1; index 1 keeps grid and check boxes and rebuilds only the chart
        ' from the checked rows. Series 0 gets every checked test, series 1 the mean β(T) per
        ' fixed temperature, which the spline, reserve and print methods read.
        Dim n As Integer
        ' Daten is redimensioned below to one 1-based row per checked test, with (0, 0) holding
        ' the count; temp uses indices 1 and 2 for the x limits.
        Dim Daten(1, 2), temp(2) As Double
        '
        '(1)Daten übertragen
        TSRST_n_ges = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2
        ' The summary grid's first two rows are headers, so e.g. 7 grid rows mean 5 tests; with
        ' only the headers nothing is done and grid and chart stay as they were.
        If TSRST_n_ges > 0 Then
            If temp_index = 0 Then
                'löschen der Spline-Kurve
                VA_UTST_AWT_Para_clear(F_VA_main)
                'einspielen der Werte
                F_VA_main.VA_AWT_DataGrid_UTST.RowCount = TSRST_n_ges
                ' Test i comes from VA_AWG_ZF_Erg row 2 + i, skipping the two header rows, so grid
                ' row i - 1 and array row i + 2 always describe the same test.
                For TSRST_i = 1 To TSRST_n_ges
                    'Übertragung Name
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + TSRST_i, 1)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(0).ReadOnly = True
                    'Übertragung T(F)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + TSRST_i, 6)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(1).ReadOnly = True
                    'Übertragung β(T)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + TSRST_i, 9)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(2).ReadOnly = True
                    'Auswahl
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(3).Value = True
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(3).ReadOnly = False
                Next
                ' Switching the index lets a fresh load fall into the chart rebuild below within
                ' the same call.
                temp_index = 1
            End If
            '
            If temp_index = 1 Then
                'Löschen des alten Diagramms
                F_VA_main.VA_AWT_Chart_UTST.Series.Clear()
                'Werte für xMin und xMax festlegen
                temp(1) = -30
                ' The x range is fixed at -30 to +30 °C regardless of the test temperatures, so
                ' tests outside it are not visible on the chart.
                temp(2) = +30
                'Übertragung der Werte in das Diagramm
                F_VA_main.VA_AWT_Chart_UTST.Series.Add(CStr(0))
                F_VA_main.VA_AWT_Chart_UTST.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                F_VA_main.VA_AWT_Chart_UTST.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
                F_VA_main.VA_AWT_Chart_UTST.Series(0).MarkerSize = 10
                F_VA_main.VA_AWT_Chart_UTST.Series(0).Color = Color.Blue
                F_VA_main.VA_AWT_Chart_UTST.Series(0).BorderWidth = 2
                'Festlegen der xMin und xMax Werte
                F_VA_main.VA_AWT_Chart_UTST.ChartAreas(0).AxisX.Minimum = temp(1)
                F_VA_main.VA_AWT_Chart_UTST.ChartAreas(0).AxisX.Maximum = temp(2)
                F_VA_main.VA_AWT_Chart_UTST.ChartAreas(0).AxisX.Interval = 5
                'Festlegen des Kurvennamens
                Select Case Prog_SPN_index
                    Case 1
                        ' Series 0 holds every single checked test as a blue diamond; its name
                        ' follows the language index.
                        F_VA_main.VA_AWT_Chart_UTST.Series(0).Name = "VD"
                    Case 2
                        F_VA_main.VA_AWT_Chart_UTST.Series(0).Name = "TSD"
                End Select
                '
                'Mittelwert berechnen und in das Diagramm übertragen
                'Menge der ausgewählten Versuche
                n = 0
                ' Counted first so Daten can be sized before filling; the cell value is compared
                ' with True, so an unset cell counts as unchecked.
                For TSRST_i = 1 To TSRST_n_ges
                    If F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(3).Value = True Then
                        n = n + 1
                    End If
                Next
                ' ReDim without Preserve gives a fresh zeroed array of n + 1 rows; with no checked
                ' test only row 0 exists.
                ReDim Daten(n, 2)
                n = 0
                For TSRST_i = 1 To TSRST_n_ges
                    If F_VA_main.VA_AWT_DataGrid_UTST.Rows(TSRST_i - 1).Cells(3).Value = True Then
                        n = n + 1
                        ' T(F) and β(T) are taken from VA_AWG_ZF_Erg, not from the grid cells; the
                        ' grid only supplies the check mark.
                        Daten(n, 1) = VA_AWG_ZF_Erg(2 + TSRST_i, 6)
                        Daten(n, 2) = VA_AWG_ZF_Erg(2 + TSRST_i, 9)
                        'übertragung der einzelnen Werte in das Diagramm
                        F_VA_main.VA_AWT_Chart_UTST.Series(0).Points.AddXY(Daten(n, 1), Daten(n, 2))
                    End If
                Next
                ' Daten(0, 0) stores the number of checked tests filled above.
                Daten(0, 0) = n
                'Daten aufnehmen

                Dim temp_Tb(4, 3) As Object
                'Zuweisung der arrayzeile
                temp_Tb(1, 0) = -25
                temp_Tb(2, 0) = -10
                temp_Tb(3, 0) = 5
                temp_Tb(4, 0) = 20
                For TSRST_i = 1 To n
                    For TSRST_j = 1 To 4
                        ' Matching is exact equality, so a T(F) of -9.9 would not count for -10.
                        ' An unset count cell compares equal to 0, so the first match starts the
                        ' count at 1 and the sum at that β(T).
                        If temp_Tb(TSRST_j, 0) = Daten(TSRST_i, 1) Then
                            If temp_Tb(TSRST_j, 1) = 0 Then
                                temp_Tb(TSRST_j, 1) = 1
                                temp_Tb(TSRST_j, 2) = Daten(TSRST_i, 2)
                            Else
                                temp_Tb(TSRST_j, 1) = temp_Tb(TSRST_j, 1) + 1
                                temp_Tb(TSRST_j, 2) = temp_Tb(TSRST_j, 2) + Daten(TSRST_i, 2)
                            End If

                        End If
                    Next
                Next
                'Daten in das Diagramm übertragen
                F_VA_main.VA_AWT_Chart_UTST.Series.Add(CStr(1))
                ' Series 1 holds the means as red diamonds; it is always added second, which the
                ' other methods rely on when they read Series(1).
                F_VA_main.VA_AWT_Chart_UTST.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Point
                F_VA_main.VA_AWT_Chart_UTST.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
                F_VA_main.VA_AWT_Chart_UTST.Series(1).MarkerSize = 10
                F_VA_main.VA_AWT_Chart_UTST.Series(1).Color = Color.Red
                F_VA_main.VA_AWT_Chart_UTST.Series(1).BorderWidth = 2
                'Festlegen des Kurvennamens
                Select Case Prog_SPN_index
                    Case 1
                        F_VA_main.VA_AWT_Chart_UTST.Series(1).Name = "Mittelwert"
                    Case 2
                        F_VA_main.VA_AWT_Chart_UTST.Series(1).Name = "Average value"
                End Select
                ' Only temperatures with at least one checked test get a mean point, so series 1
                ' has 0 to 4 points in ascending temperature. Example: two checked tests at -10 °C
                ' with 3.0 and 3.4 N/mm² give count 2, sum 6.4 and a red point at (-10, 3.2).
                For i = 1 To 4
                    If temp_Tb(i, 1) > 0 Then
                        temp_Tb(i, 3) = temp_Tb(i, 2) / temp_Tb(i, 1)
                        'übertragung der einzelnen Werte in das Diagramm
                        F_VA_main.VA_AWT_Chart_UTST.Series(1).Points.AddXY(temp_Tb(i, 0), temp_Tb(i, 3))
                    End If
                Next
                ' Determining is enabled as soon as one test is checked, although the spline
                ' methods below need at least two mean points and do nothing with fewer.
                If n > 0 Then
                    F_VA_main.StB_Button_TSRST_Para_bestimmen.Enabled = True
                Else
                    F_VA_main.StB_Button_TSRST_Para_bestimmen.Enabled = False
                End If
            End If
        End If

    End Sub
    '
    Sub VA_UTST_AWT_Para_berechnen(ByRef F_VA_main As F_VA_main_)
        '-------------------------------------------------------------------
        'Die Zugefestigkeitsparameter parameter werden berechnet
        '-------------------------------------------------------------------
        'Dimensionierung der Hilfsfelder
        Dim n As Integer
        ' Needs series 1 of VA_AWT_Chart_UTST, the per-temperature means, with at least two
        ' points; otherwise it returns without touching the chart. xtemp and ytemp are used
        ' 1-based: the mean points go to indices 2 to n + 1 and two extra end points are added at
        ' index 1 and n + 2.
        Dim xtemp(1), ytemp(1) As Double
        'Feststellen Anzahl der Stützstellen
        If F_VA_main.VA_AWT_Chart_UTST.Series.Count >= 2 Then
            If F_VA_main.VA_AWT_Chart_UTST.Series(1).Points.Count >= 2 Then
                n = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points.Count
                ReDim xtemp(n + 2)
                ReDim ytemp(n + 2)
                For i = 1 To n
                    xtemp(i + 1) = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points(i - 1).XValue
                    ytemp(i + 1) = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points(i - 1).YValues(0)
                Next
                ' From here n counts the padded points, two more than the means.
                n = n + 2

                ' The left end point lies at -40 °C with 90 % of the first mean, the right one at
                ' 30 °C with 50 % of the last. Example with means (-25, 4.0), (-10, 3.5), (5,
                ' 3.0), (20, 2.0): ytemp(1) = 3.6, ytemp(6) = 1.0 and n = 6.
                xtemp(1) = -40
                ytemp(1) = ytemp(2) * 0.9
                xtemp(n) = 30
                ytemp(n) = ytemp(n - 1) * 0.5
                'Kurve anlegen
                If F_VA_main.VA_AWT_Chart_UTST.Series.Count = 3 Then
                    'werte löschen
                    F_VA_main.VA_AWT_Chart_UTST.Series(2).Points.Clear()
                Else
                    'Kurve anlegen
                    F_VA_main.VA_AWT_Chart_UTST.Series.Add(CStr(2))
                End If
                'Festlegen des Charttypes
                F_VA_main.VA_AWT_Chart_UTST.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                ' Series 2 was either emptied or added just above, depending on whether the chart
                ' already had three series, so repeated calls replace the spline instead of
                ' stacking new series.
                F_VA_main.VA_AWT_Chart_UTST.Series(2).Color = Color.Red
                F_VA_main.VA_AWT_Chart_UTST.Series(2).BorderWidth = 3
                'Festlegen des Kurvennamens
                F_VA_main.VA_AWT_Chart_UTST.Series(2).Name = "Spline"
                'Spline festlegen
                Dim P(n), U(n) As Double
                Dim x, y As Double
                ' AD_SetPandU fills P and U, both sized n, from the padded points; they are passed
                ' with the points to AD_getCurvePoint for every sample below.
                Call AD_SetPandU(n, P, U, xtemp, ytemp)
                'Spline berechnen und in das Diagramm übertragen
                For i = 2 To n - 2
                    ' Samples every 0.1 °C; neighbouring intervals share their boundary, so the
                    ' curve is drawn as one continuous line.
                    For x = xtemp(i) To xtemp(i + 1) Step 0.1
                        y = AD_getCurvePoint(i, x, P, U, xtemp, ytemp)
                        F_VA_main.VA_AWT_Chart_UTST.Series(2).Points.AddXY(x, y)
                    Next
                Next
            End If
        End If

    End Sub
    '
    Sub VA_UTST_AWT_ZugFR_berechnen(ByRef F_VA_main As F_VA_main_)
        '-------------------------------------------------------------------
        'Die Zugefestigkeitsparameter werden berechnet
        '-------------------------------------------------------------------
        'Dimensionierung der Hilfsfelder
        Dim n As Integer
        ' Clears the reserve chart first and, with at least two means in series 1 of
        ' VA_AWT_Chart_UTST, rebuilds the same padded points and spline as
        ' VA_UTST_AWT_Para_berechnen for this chart. When a file name is set in
        ' StB_TextBox_UTST_ZugFR_AbkV and reading it succeeds, it also plots the polynomial curve,
        ' the spline-minus-polynomial difference and its largest value.
        Dim xtemp(1), ytemp(1) As Double

        'Löschen des Diagrammes
        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Clear()
        'Feststellen Anzahl der Stützstellen
        If F_VA_main.VA_AWT_Chart_UTST.Series.Count >= 2 Then
            If F_VA_main.VA_AWT_Chart_UTST.Series(1).Points.Count >= 2 Then
                n = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points.Count
                ReDim xtemp(n + 2)
                ReDim ytemp(n + 2)
                For i = 1 To n
                    xtemp(i + 1) = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points(i - 1).XValue
                    ytemp(i + 1) = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points(i - 1).YValues(0)
                Next
                n = n + 2

                ' Same padding as in VA_UTST_AWT_Para_berechnen; the two must stay identical,
                ' otherwise the reserve chart would show a different spline from the parameter
                ' chart.
                xtemp(1) = -40
                ytemp(1) = ytemp(2) * 0.9
                xtemp(n) = 30
                ytemp(n) = ytemp(n - 1) * 0.5
                'Werte
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Add(CStr(0))
                'Festlegen des Charttypes
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).MarkerSize = 10
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).MarkerBorderWidth = 2
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).Color = Color.Blue
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).BorderWidth = 2
                Select Case Prog_SPN_index
                    Case 1
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).Name = "ZugF (MW)"
                    Case 2
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).Name = "TenStr (AV)"
                End Select
                'Die Grenzen für die X-Achse werden fetsgelegt
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.ChartAreas(0).AxisX.Minimum = -30
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.ChartAreas(0).AxisX.Maximum = 30
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.ChartAreas(0).AxisX.Interval = 5
                'die MW-Daten werden in das Diagramm übertragen
                For i = 2 To n - 1
                    F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(0).Points.AddXY(xtemp(i), ytemp(i))
                Next
                'Kurve für den Spline anlegen
                'Werte
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Add(CStr(1))
                'Festlegen des Charttypes
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(1).Color = Color.Blue
                F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(1).BorderWidth = 2
                Select Case Prog_SPN_index
                    Case 1
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(1).Name = "ZugF (Spline)"
                    Case 2
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(1).Name = "TenStr (Spline)"
                End Select
                'Spline festlegen
                Dim P(n), U(n) As Double
                Dim x, y As Double
                ' P and U are computed here from the same padded points, so the spline below and
                ' the difference loop further down use identical curve values.
                Call AD_SetPandU(n, P, U, xtemp, ytemp)
                'Spline berechnen und in das Diagramm übertragen
                For i = 2 To n - 2
                    For x = xtemp(i) To xtemp(i + 1) Step 0.1
                        y = AD_getCurvePoint(i, x, P, U, xtemp, ytemp)
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(1).Points.AddXY(x, y)
                    Next
                Next
                'das Zugfestigkeitsreservediagramm wird angelegt
                'Arrayfestlegung
                '
                'R1:Versuchstemperaturen, Reihe 2: Ergebnisse (in N/mm² als N/mm²)
                Dim Temp_AbkV(1, 2) As Object
                ' Temp_AbkV and ZF_AbkV_Para are filled by VA_AWG_AbkV_Para_einlesen; only
                ' ZF_AbkV_Para entries 1 to 5 are used below. ZFR_para(1) will hold the
                ' temperature and (2) the value of the largest difference, both starting at 0.
                Dim ZF_AbkV_Para(6) As Object
                Dim ZFR_para(2) As Double
                '
                'Daten für abgekühlte Werkstoffe laden
                If Not (F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text = vbNullString) Then
                    ' The file is read again from its name on every calculation;
                    ' VA_UTST_AWT_ZugFR_AbkV_laden and VA_UTST_Para_einlesen only store that name
                    ' in the text box.
                    Dim tempName As String
                    tempName = F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text
                    Dim temp_link As String
                    ' The file sits in a folder of the same name under Versuche in the project
                    ' path, with extension .AVP; VA_UTST_AWT_ZugFR_AbkV_laden builds the same path
                    ' when it checks a chosen file.
                    temp_link = Prog_Projekt_Pfad & "Versuche\" & tempName & "\" & tempName & ".AVP"
                    Dim temp_Fehler_index As Integer
                    ' The error index must be 0 before the call; only a result of 0 adds series 2
                    ' to 4, so the chart has five series only after a successful read, which
                    ' VA_UTST_Para_speichern checks.
                    temp_Fehler_index = 0
                    Call VA_AWG_AbkV_Para_einlesen(temp_link, Temp_AbkV, ZF_AbkV_Para, temp_Fehler_index)
                    If temp_Fehler_index = 0 Then
                        '
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Add(CStr(2))
                        'Festlegen des Charttypes
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(2).Color = Color.Green
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(2).BorderWidth = 2
                        'Festlegen des Kurvennamens
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(2).Name = "kryg. ZugSp"
                        '
                        'Kurve anlegen
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Add(CStr(3))
                        'Festlegen des Charttypes
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(3).Color = Color.Red
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(3).BorderWidth = 2
                        'Festlegen des Kurvennamens
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(3).Name = "ZugFR"
                        '
                        'Polynomparameter für Zugfestigkeit eintragen
                        Dim ZugFR_para(5) As Double
                        ' Coefficients 1 to 5 go into a Double array with index 0 unused;
                        ' func_poly receives them together with the value 4 and the temperature x.
                        For i = 1 To 5
                            ZugFR_para(i) = ZF_AbkV_Para(i)
                        Next
                        Dim sigmaH, sigmaD As Double
                        ' Re-samples the same intervals and x values as the spline above, so each
                        ' difference point lines up with a spline point.
                        For i = 2 To n - 2
                            For x = xtemp(i) To xtemp(i + 1) Step 0.1
                                y = AD_getCurvePoint(i, x, P, U, xtemp, ytemp)
                                sigmaH = func_poly(4, x, ZugFR_para)
                                ' sigmaD is spline minus polynomial at x, e.g. spline 3.2 and
                                ' polynomial 2.5 give 0.7.
                                sigmaD = y - sigmaH
                                ' Only non-negative differences go into the red ZugFR series; the
                                ' green polynomial curve is drawn wherever the difference is at
                                ' least -1, i.e. while the polynomial exceeds the spline by at
                                ' most 1, so it runs a little past the crossings.
                                If sigmaD >= 0 Then
                                    F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(3).Points.AddXY(x, sigmaD)
                                End If
                                If sigmaD >= -1 Then
                                    F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(2).Points.AddXY(x, sigmaH)
                                End If

                                ' Strict greater-than keeps the first x of equal maxima; as
                                ' ZFR_para starts at 0, a case without any positive difference
                                ' leaves both value and temperature at 0.
                                If sigmaD > ZFR_para(2) Then
                                    ZFR_para(2) = sigmaD
                                    ZFR_para(1) = x
                                End If
                            Next
                        Next
                        'das Maximum kann auch noch aufgenommen werden...
                        F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(0).Cells(1).Value = Math.Round(ZFR_para(2), 3)
                        F_VA_main.VA_AWT_DataGrid_UTST_ZugFR.Rows(1).Cells(1).Value = Math.Round(ZFR_para(1), 1)
                        '
                        'Anzeige des Maximums
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Add(CStr(4))
                        'Festlegen des Charttypes
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).Color = Color.Red
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).BorderWidth = 2
                        'Festlegen des Kurvennamens
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).Name = "max. ZugFR"
                        ' The dotted marker runs from the left axis limit -30 at the maximum
                        ' height to the maximum point and straight down to 0; e.g. a maximum of
                        ' 0.7 at 4.5 °C gives (-30, 0.7), (4.5, 0.7), (4.5, 0).
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).Points.AddXY(-30, ZFR_para(2))
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).Points.AddXY(ZFR_para(1), ZFR_para(2))
                        F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series(4).Points.AddXY(ZFR_para(1), 0)
                    End If
                End If
            End If
        End If

    End Sub
    '
    Sub VA_UTST_AWT_ZugFR_AbkV_laden(ByRef F_VA_main As F_VA_main_)
        'Daten für abgekühlte Werkstoffe laden
        'Auswahl Dateinamen
        Dim temp_Dateiname As String
        ' Temp_AbkV and ZF_AbkV_Para only receive the read result and are dropped when the method
        ' ends; the method just checks the chosen file and keeps its name.
        Dim Temp_AbkV(1, 2) As Object
        Dim ZF_AbkV_Para(6) As Object
        temp_Dateiname = ""
        Dim temp_Fehler_index As Integer
        temp_Fehler_index = 0
        ' VA_AWG_Auswahl returns a name and an error index; any index of 0 or below counts as a
        ' valid choice.
        Call VA_AWG_Auswahl(temp_Dateiname, temp_Fehler_index)
        '
        If temp_Fehler_index <= 0 Then
            Dim temp_link As String
            temp_link = Prog_Projekt_Pfad & "Versuche\" & temp_Dateiname & "\" & temp_Dateiname & ".AVP"
            'Versuch, ob die Parameter-Datei gültig ist -> Wenn ja -> Datei einlesen
            temp_Fehler_index = 0
            ' The index is reset to 0 so that only the reading step decides; a failed read leaves
            ' the text box unchanged, so an earlier valid name stays in use.
            Call VA_AWG_AbkV_Para_einlesen(temp_link, Temp_AbkV, ZF_AbkV_Para, temp_Fehler_index)
            If temp_Fehler_index = 0 Then
                ' The name alone is stored; the curves appear only when
                ' VA_UTST_AWT_ZugFR_berechnen runs next.
                F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text = temp_Dateiname
            End If
            '
        End If

    End Sub
    '
    Sub VA_UTST_Para_speichern(ByRef F_VA_main As F_VA_main_)
        '-------------------------------------------------------------------
        'Die Ergebnisse der Zugfestigkeitsparameteruntersuchung werden
        'gespeichert
        '-------------------------------------------------------------------
        '
        'Dimensionierung der Hilfsfelder
        Dim n As Integer
        ' Saves one row per grid test: tempPara(0, 0) the count, column 1 the name, column 2 1 for
        ' checked and 0 otherwise. The parameter-file name is saved only when the reserve chart
        ' has exactly five series, the state after a successful read in
        ' VA_UTST_AWT_ZugFR_berechnen. An empty grid saves nothing.
        Dim tempPara(1, 2) As Object
        Dim tempZFR_Name As String
        'Feststellen Anzahl der Stützstellen
        If F_VA_main.VA_AWT_DataGrid_UTST.RowCount <> 0 Then
            n = F_VA_main.VA_AWT_DataGrid_UTST.RowCount
            ReDim tempPara(n, 2)
            tempPara(0, 0) = n
            For i = 1 To n
                'Übertragung des Namens
                tempPara(i, 1) = F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(0).Value
                'Übertragung Selektionskennzeichen
                If F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(3).Value = True Then
                    tempPara(i, 2) = 1
                Else
                    tempPara(i, 2) = 0
                End If
            Next
            'ZFR_AbkV
            If F_VA_main.VA_AWT_Chart_UTST_ZugFR.Series.Count = 5 Then
                ' An empty text box gives the same empty name as a chart without the five series.
                If F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text = vbNullString Then
                    tempZFR_Name = ""
                Else
                    tempZFR_Name = F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text
                End If
            Else
                tempZFR_Name = ""
            End If
            '
            Call VA_AWG_ZugF_Para_speichern(VA_AWG_config(0, 0), tempPara, tempZFR_Name)

        End If

    End Sub
    '
    Sub VA_UTST_Para_einlesen(ByRef F_VA_main As F_VA_main_)
        '-------------------------------------------------------------------
        'Die Ergebnisse der Zugfestigkeitsparameteruntersuchung werden angezeigt
        'Die Spline_Kurve kann nur für einen bestimmten T-Bereich angezeigt
        'werden
        '-------------------------------------------------------------------
        '
        'Dimensionierung der Hilfsfelder
        Dim n As Integer
        ' Restores a saved selection: reads the .ZFP file named after VA_AWG_config(0, 0), refills
        ' the test grid from VA_AWG_ZF_Erg with the saved check marks and file name, then
        ' recomputes means, spline and reserve. The file is used only if reading succeeds and its
        ' count tempPara(0, 0) equals the current number of tests; otherwise grid and charts stay
        ' as they were.
        Dim tempPara(1, 2), tempZFR_Para(6) As Object
        ' Number of tests from the summary grid minus its two header rows.
        n = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2
        '
        If n <> 0 Then
            Dim tempDateiname As String
            ' Same folder pattern as the .AVP files, under the configuration name also passed to
            ' VA_AWG_ZugF_Para_speichern, so saving and reading meet the same file.
            tempDateiname = Prog_Projekt_Pfad & "Versuche\" & VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".ZFP"
            'Einlesen der Parameterwerte
            Dim temp_Fehler_index As Integer = 0
            Dim tempPara_ges_filename As String = ""
            Call VA_AWG_ZugF_Para_einlesen(tempDateiname, tempPara, tempPara_ges_filename, temp_Fehler_index)
            'Datei Existiert und hat die notwendige Zahl von Datensätzen
            If temp_Fehler_index = 0 AndAlso Not (n <> tempPara(0, 0)) Then
                ' Check marks are matched to tests by row position only, not by name, so the saved
                ' rows must be in the same order as the tests in VA_AWG_ZF_Erg.
                F_VA_main.VA_AWT_DataGrid_UTST.RowCount = n
                For i = 1 To n
                    'Übertragung des Namens
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i, 1)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(0).ReadOnly = True
                    'Übertragung von T
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i, 6)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(1).ReadOnly = True
                    'Übertragung von sigma(T)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i, 9)
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(2).ReadOnly = True
                    'Übertragung Selektionskennzeichen
                    If tempPara(i, 2) = 1 Then
                        ' A saved flag of 1 checks the row; any other value unchecks it.
                        F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(3).Value = True
                    Else
                        F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(3).Value = False
                    End If
                    F_VA_main.VA_AWT_DataGrid_UTST.Rows(i - 1).Cells(3).ReadOnly = False
                Next
                'einlesen des ZFR_DAtennames
                F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text = tempPara_ges_filename
                'AWT_Para übernehmen
                Call VA_UTST_AWT_Para_Daten_uebernehmen(1, F_VA_main)
                ' Index 1 above keeps the restored check marks and rebuilds only the chart; these
                ' two calls then read its series 1 and must follow in this order, and the reserve
                ' also needs the file name set just before.
                Call VA_UTST_AWT_Para_berechnen(F_VA_main)
                Call VA_UTST_AWT_ZugFR_berechnen(F_VA_main)
            End If
        End If

    End Sub
    '
    Sub VA_UTST_Drucken(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        '-------------------------------------------------------------------
        'Die Ergebnisse t-para im Bericht des VA-Programmes abgedruckt
        '-------------------------------------------------------------------
        'temp_Error: 0 -> kein Fehler beim Drucken aufgetreten
        '            1 -> Fehler beim Drucken aufgetreten
        '
        'Dimensionierung der Hilfsfelder
        Dim temp_i, temp_n, TSRST_n_ges As Integer
        ' Fills the shared print arrays and calls the print module. ZALDETEC_VA_VD gets one row
        ' per test with columns 1 to 10 from VA_AWG_ZF_Erg, plus (0, 0) count, (0, 1) the
        ' configuration name and (0, 2) the parameter-file name; ZALDETEC_VA_Para_ZugF gets the
        ' same padded support points as the spline methods.
        Dim temp_AW(1, 2) As Double
        ' Any run-time error after this line jumps to FehlerBehandlung, which sets temp_Error to 1
        ' and reports error number 312 with the language index.
        On Error GoTo FehlerBehandlung
        'Feststellen Anzahl der Stützstellen
        TSRST_n_ges = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2
        ' Without test rows the method returns at once, before temp_Error is assigned and without
        ' printing.
        If TSRST_n_ges = 0 Then Exit Sub
        temp_Error = 0
        'füllen des Arrays ZALDETEC_VD
        ReDim ZALDETEC_VA_VD(TSRST_n_ges, 10)
        ZALDETEC_VA_VD(0, 0) = TSRST_n_ges
        ZALDETEC_VA_VD(0, 1) = VA_AWG_config(0, 0)
        For temp_i = 1 To TSRST_n_ges
            ZALDETEC_VA_VD(temp_i, 1) = VA_AWG_ZF_Erg(2 + temp_i, 1)
            ZALDETEC_VA_VD(temp_i, 2) = VA_AWG_ZF_Erg(2 + temp_i, 2)
            ZALDETEC_VA_VD(temp_i, 3) = VA_AWG_ZF_Erg(2 + temp_i, 3)
            ZALDETEC_VA_VD(temp_i, 4) = VA_AWG_ZF_Erg(2 + temp_i, 4)
            ZALDETEC_VA_VD(temp_i, 5) = VA_AWG_ZF_Erg(2 + temp_i, 5)
            ZALDETEC_VA_VD(temp_i, 6) = VA_AWG_ZF_Erg(2 + temp_i, 6)
            ZALDETEC_VA_VD(temp_i, 7) = VA_AWG_ZF_Erg(2 + temp_i, 7)
            ZALDETEC_VA_VD(temp_i, 8) = VA_AWG_ZF_Erg(2 + temp_i, 8)
            ZALDETEC_VA_VD(temp_i, 9) = VA_AWG_ZF_Erg(2 + temp_i, 9)
            ZALDETEC_VA_VD(temp_i, 10) = VA_AWG_ZF_Erg(2 + temp_i, 10)
        Next
        'Parameter für das Drucken der Spline-Kurve eintragen
        'x und y lesen
        If F_VA_main.VA_AWT_Chart_UTST.Series.Count < 2 Then
            ' With fewer than two mean points the method returns after filling ZALDETEC_VA_VD,
            ' without spline points and without printing; temp_Error then stays 0.
            Exit Sub
        End If
        If F_VA_main.VA_AWT_Chart_UTST.Series(1).Points.Count < 2 Then
            Exit Sub
        End If
        temp_n = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points.Count
        ReDim ZALDETEC_VA_Para_ZugF(temp_n + 2, 2)
        ' (0, 0) holds the padded count, e.g. 4 means give 6.
        ZALDETEC_VA_Para_ZugF(0, 0) = temp_n + 2
        For temp_i = 1 To temp_n
            ZALDETEC_VA_Para_ZugF(temp_i + 1, 1) = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points(temp_i - 1).XValue
            ZALDETEC_VA_Para_ZugF(temp_i + 1, 2) = F_VA_main.VA_AWT_Chart_UTST.Series(1).Points(temp_i - 1).YValues(0)
        Next
        '
        temp_n = temp_n + 2
        'Anfangs- und Endpunkte festlegen
        ZALDETEC_VA_Para_ZugF(1, 1) = -40
        ' Same end points as the spline methods: -40 °C at 90 % of the first mean and 30 °C at 50
        ' % of the last.
        ZALDETEC_VA_Para_ZugF(1, 2) = ZALDETEC_VA_Para_ZugF(2, 2) * 0.9
        ZALDETEC_VA_Para_ZugF(temp_n, 1) = 30
        ZALDETEC_VA_Para_ZugF(temp_n, 2) = ZALDETEC_VA_Para_ZugF(temp_n - 1, 2) * 0.5
        '
        'AbkV_Link
        If F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text = vbNullString Then
            ' An empty text box is stored as Nothing rather than as a name.
            ZALDETEC_VA_VD(0, 2) = Nothing
        Else
            Dim tempName As String
            tempName = F_VA_main.StB_TextBox_UTST_ZugFR_AbkV.Text
            ZALDETEC_VA_VD(0, 2) = tempName
            '
        End If
        '
        Call P_Dok_Print.Dok_Print_UTST()
        ' Exit Sub keeps the normal path from running into the error handler below.
        Exit Sub
        '
FehlerBehandlung:
        temp_Error = 1
        ' Reports the print failure with the current language index after temp_Error has been set,
        ' so the caller sees 1 either way.
        Call E_VA.E_VA_Error(312, Prog_SPN_index)
        '
    End Sub

End Module
