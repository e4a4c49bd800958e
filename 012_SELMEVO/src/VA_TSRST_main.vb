' Drives the TSRST pages of the test-evaluation form. It labels their controls in German or
' English, shows one loaded measurement, stores it as a specimen record and redraws all stored
' specimens. From the specimens ticked in a selection grid it gathers every temperature–stress
' point, asks for a regression option, plots the fitted curve and lists five parameters plus R².
' Those parameters can be written into a material database, saved and reloaded with the selection,
' and the specimen list can be deleted or printed. State passes between the methods through
' module-level arrays and the form's own grids: VA_AWG_ZF_Erg keeps labels in rows 1–2 and one
' specimen per row from row 3. Several methods therefore take the specimen count as the summary
' grid's row count minus two.
Imports AD_0
Imports AD_1
Imports AD_DatVerw
Imports AD_Error
Imports AD_Print
Imports System.Windows.Forms.DataVisualization.Charting

Module VA_TSRST_main

    ''' <summary>
    ''' Resets every TSRST page to an empty state and applies the labels for the language chosen by
    ''' Prog_SPN_index. It also rebuilds the header rows of VA_AWG_ZF_Erg and of the summary grid
    ''' from the same eight name/unit pairs, so the two stay aligned. It ends by showing panel 1
    ''' (test data) with only the read-in button enabled.
    ''' </summary>
    Public Sub VA_TSRST_Form_load(ByRef F_VA_main As F_VA_main_)

        ' Texte is used 1-based (index 0 is never set): entry i holds the name in column 1 and the
        ' unit in column 2 for result row i. After the Select it feeds both VA_AWG_ZF_Erg and the
        ' summary grid.
        Dim Texte(8, 2) As String
        SELMEVO_OBF_Elemente_ausblenden(F_VA_main)

        F_VA_main.Button1.Visible = True
        F_VA_main.Button1.BackColor = Color.Gainsboro

        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Color.Gainsboro

        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Color.Gainsboro

        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = Color.Gainsboro

        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True

        ' Case 1 sets German texts and case 2 English texts. For any other value the labels stay
        ' as they were and Texte stays empty, so the summary header rows built below come out
        ' blank.
        Select Case Prog_SPN_index

            Case 1

                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Ergebniszusammenfassung"
                F_VA_main.Button3.Text = "T-σ(cry)-Diagramm"
                F_VA_main.Button4.Text = "T-σ(cry)-Funktion"

                F_VA_main.TabControl_AbkV.TabPages(0).Text = "T-σ(cry)-Diagramm"
                F_VA_main.TabControl_AbkV.TabPages(1).Text = "Versuchsdaten"

                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Title = "kryog. Spannung σ(cry) [N/mm²]"
                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
                F_VA_main.VA_ChartAbkV_VD.Series.Clear()

                F_VA_main.VA_DataGridAbkV_VD.Columns(0).HeaderText = "T [°C]"
                F_VA_main.VA_DataGridAbkV_VD.Columns(1).HeaderText = "F [N]"
                F_VA_main.VA_DataGridAbkV_VD.Columns(2).HeaderText = "σ(cry) [N/mm²]"

                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(2).HeaderText = "Einheit"
                ' The eight rows follow the same order as Texte 1..8. VA_TSRST_MWD writes its
                ' values into column 1 of these rows by position, so the order must not change.
                F_VA_main.VA_DataGrid_AbkV_Erg.RowCount = 8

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

                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(0).Value = "max. F"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(2).Value = "[N]"

                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(0).Value = "max. σ(cry,F)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(2).Value = "[N/mm²]"

                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(0).Value = "T(F)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(2).Value = "[°C]"

                Texte(1, 1) = "PK-Bez."
                Texte(1, 2) = "[-]"
                Texte(2, 1) = "PK Länge"
                Texte(2, 2) = "[mm]"
                Texte(3, 1) = "PK Breite"
                Texte(3, 2) = "[mm]"
                Texte(4, 1) = "PK Höhe"
                Texte(4, 2) = "[mm]"
                Texte(5, 1) = "Raumdichte"
                Texte(5, 2) = "[g/cm³]"
                Texte(6, 1) = "max. F"
                Texte(6, 2) = "[N]"
                Texte(7, 1) = "max. σ(cry,F)"
                Texte(7, 2) = "[N/mm²]"
                Texte(8, 1) = "T(F)"
                Texte(8, 2) = "[°C]"

                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title = "kryog. Spannung σ(cry) [N/mm²]"
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
                F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
                F_VA_main.VA_LabelChart_AbkV_ZF.Text = "T-σ(cry)-Diagramm"
                F_VA_main.VA_LabelDataGrid_AbkV_ZF.Text = "Probekörper :"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(0).HeaderText = "T [°C]"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(1).HeaderText = "σ(cry) [N/mm²]"
                ' The selection is cleared before the items are removed, so no stale index
                ' survives into the next rebuild by VA_TSRST_ZF_Dia_AbkV.
                F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
                F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0

                F_VA_main.VA_AWT_TabControl_TSRST.TabPages(0).Text = "Versuchsdaten"
                F_VA_main.VA_AWT_TabControl_TSRST.TabPages(1).Text = "Diagramm"
                F_VA_main.VA_AWT_TabControl_TSRST.TabPages(2).Text = "Regressionsparameter"

                F_VA_main.VA_AWT_DataGrid_TSRST.Columns(0).HeaderText = "PK-Bez."
                F_VA_main.VA_AWT_DataGrid_TSRST.Columns(1).HeaderText = "Auswahl"

                F_VA_main.VA_AWT_Chart_TSRST.ChartAreas(0).AxisY.Title = "kryog. Spannung σ(cry) [N/mm²]"
                F_VA_main.VA_AWT_Chart_TSRST.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"

                ' Six parameter rows: b1..b5 take the regression coefficients and row 5 takes R².
                ' VA_TSRST_AWT_Para_bestimmen and VA_TSRST_Para_einlesen write into these
                ' positions.
                F_VA_main.VA_AWT_DataGrid_TSRST_Para.RowCount = 6

                For i = 1 To 5
                    F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(0).Value = "b" & CStr(i)
                    F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(2).Value = "[-]"
                Next i

                F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(5).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(5).Cells(2).Value = "[-]"

            Case 2

                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Result summary"
                F_VA_main.Button3.Text = "T-σ(cry)-Chart"
                F_VA_main.Button4.Text = "T-σ(cry)-Function"

                F_VA_main.TabControl_AbkV.TabPages(0).Text = "T-σ(cry)-Chart"
                F_VA_main.TabControl_AbkV.TabPages(1).Text = "Test data"

                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Title = "cryog. stress σ(cry) [N/mm²]"
                F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Title = "Temperature T [°C]"
                F_VA_main.VA_ChartAbkV_VD.Series.Clear()

                F_VA_main.VA_DataGridAbkV_VD.Columns(0).HeaderText = "T [°C]"
                F_VA_main.VA_DataGridAbkV_VD.Columns(1).HeaderText = "F [N]"
                F_VA_main.VA_DataGridAbkV_VD.Columns(2).HeaderText = "σ(cry) [N/mm²]"

                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_DataGrid_AbkV_Erg.Columns(2).HeaderText = "Unit"
                F_VA_main.VA_DataGrid_AbkV_Erg.RowCount = 8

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

                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(0).Value = "max. F"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(2).Value = "[N]"

                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(0).Value = "max. σ(cry,F)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(2).Value = "[N/mm²]"

                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(0).Value = "T(F)"
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(2).Value = "[°C]"

                Texte(1, 1) = "TS Name"
                Texte(1, 2) = "[-]"
                Texte(2, 1) = "TS Length"
                Texte(2, 2) = "[mm]"
                Texte(3, 1) = "TS Width"
                Texte(3, 2) = "[mm]"
                Texte(4, 1) = "TS Height"
                Texte(4, 2) = "[mm]"
                Texte(5, 1) = "Bulk density"
                Texte(5, 2) = "[g/cm³]"
                Texte(6, 1) = "max. F"
                Texte(6, 2) = "[N]"
                Texte(7, 1) = "max. σ(cry,F)"
                Texte(7, 2) = "[N/mm²]"
                Texte(8, 1) = "T(F)"
                Texte(8, 2) = "[°C]"

                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title = "cryog. stress σ(cry) [N/mm²]"
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title = "Temperature T [°C]"
                F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
                F_VA_main.VA_LabelChart_AbkV_ZF.Text = "T-σ(cry)-Chart"
                F_VA_main.VA_LabelDataGrid_AbkV_ZF.Text = "Test sample :"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(0).HeaderText = "T [°C]"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(1).HeaderText = "σ(cry) [N/mm²]"
                F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
                F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0

                F_VA_main.VA_AWT_TabControl_TSRST.TabPages(0).Text = "Test data"
                F_VA_main.VA_AWT_TabControl_TSRST.TabPages(1).Text = "Chart"
                F_VA_main.VA_AWT_TabControl_TSRST.TabPages(2).Text = "Regression parameters"

                F_VA_main.VA_AWT_DataGrid_TSRST.Columns(0).HeaderText = "TS Name"
                F_VA_main.VA_AWT_DataGrid_TSRST.Columns(1).HeaderText = "Selection"

                F_VA_main.VA_AWT_Chart_TSRST.ChartAreas(0).AxisY.Title = "cryog. stress σ(cry) [N/mm²]"
                F_VA_main.VA_AWT_Chart_TSRST.ChartAreas(0).AxisX.Title = "Temperature T [°C]"

                F_VA_main.VA_AWT_DataGrid_TSRST_Para.RowCount = 6

                For i = 1 To 5
                    F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(0).Value = "b" & CStr(i)
                    F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(2).Value = "[-]"
                Next i

                F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(5).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(5).Cells(2).Value = "[-]"

        End Select

        ' Only the value column is cleared; the name and unit columns set above are kept.
        For i = 1 To 8
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(i - 1).Cells(1).Value = Nothing
        Next i

        ' ReDim discards any earlier specimen rows, which leaves only the two header rows (1 =
        ' names, 2 = units) with eight columns each. Specimen records are later addressed as row 2
        ' + i.
        ReDim VA_AWG_ZF_Erg(2, 8)

        ' Entry (0,2) records the column count, 8, alongside the data.
        VA_AWG_ZF_Erg(0, 2) = 8

        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 8

        ' Each header cell is greyed and made read-only so the user cannot overwrite the label or
        ' unit rows that specimen rows are laid out against.
        For i = 1 To 8
            VA_AWG_ZF_Erg(1, i) = Texte(i, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Value = Texte(i, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).ReadOnly = True

            VA_AWG_ZF_Erg(2, i) = Texte(i, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Value = Texte(i, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).ReadOnly = True
        Next i

        ' Entry 0 holds the array's length marker. Only when it is not 8 is the array recreated
        ' with all eight flags at 0. Otherwise the flags set earlier are kept, apart from the four
        ' forced on below.
        If VA_AWG_ZF_Erg_Ansicht(0) <> 8 Then
            ReDim VA_AWG_ZF_Erg_Ansicht(8)
            VA_AWG_ZF_Erg_Ansicht(0) = 8
            For i = 1 To 8
                VA_AWG_ZF_Erg_Ansicht(i) = 0
            Next i
        End If

        ' Flags 1, 6, 7 and 8 correspond to the name, max. F, max. σ(cry,F) and T(F) entries of
        ' Texte. They are set to 1 on every load, whatever their previous value.
        VA_AWG_ZF_Erg_Ansicht(1) = 1
        VA_AWG_ZF_Erg_Ansicht(6) = 1
        VA_AWG_ZF_Erg_Ansicht(7) = 1
        VA_AWG_ZF_Erg_Ansicht(8) = 1


        VA_AWG_ZF_Ansicht(0, 0, F_VA_main)

        VA_TSRST_AWT_Para_clear(F_VA_main)

        ' Both slots are zeroed so that the hide step in VA_TSRST_GUI_Ansicht matches no case on
        ' this first call and only shows panel 1.
        VA_Panel_Ansicht(2) = 0
        VA_Panel_Ansicht(1) = 0

        VA_TSRST_GUI_Ansicht(F_VA_main, 1)

        F_VA_main.StB_Button_DatenEinlesen_AbkV.Enabled = True
        F_VA_main.StB_Button_DatenUebernehmen_AbkV.Enabled = False

    End Sub

    ''' <summary>
    ''' Switches between four panels, each paired with its toolbox panel and its button.
    ''' VA_Panel_Ansicht(2) is the current panel and becomes the previous one in slot 1. The
    ''' previous panel is hidden first and then the new one is shown.
    ''' </summary>
    Public Sub VA_TSRST_GUI_Ansicht(ByRef F_VA_main As F_VA_main_,
                                    ByVal temp_Panael_neu As Integer)

        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        VA_Panel_Ansicht(2) = temp_Panael_neu

        ' Hiding must run before showing because panels 2 and 3 share StB_Panel_ErgZF. For
        ' example, going from 2 to 3 first hides that panel and then shows it again; the reverse
        ' order would leave it hidden.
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
                F_VA_main.Panel_TSRST_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = Color.Gainsboro
            Case 4
                F_VA_main.Panel_TSRST_Para.Visible = False
                F_VA_main.StB_Panel_TSRST_Para.Visible = False
                F_VA_main.Button4.BackColor = Color.Gainsboro
        End Select

        Select Case VA_Panel_Ansicht(2)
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
                F_VA_main.Panel_TSRST_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Color.LightGreen
            Case 4
                F_VA_main.Panel_TSRST_Para.Visible = True
                F_VA_main.StB_Panel_TSRST_Para.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (TSRST)"
                F_VA_main.Button4.BackColor = Color.LightGreen
            ' A value outside 1..4 shows nothing but is still stored as the current panel, so the
            ' next call hides nothing.
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' With temp_index = 1 it plots and tabulates the measurement held in VA_MWD_Daten and fills
    ''' the result column from VA_MWD_PKDat. Row 0 of VA_MWD_Daten carries the point count in (0,0)
    ''' and summary values in (0,1)..(0,3). Rows 1..n carry T, F and σ in columns 1..3, following
    ''' the grid headers. Any other index does nothing.
    ''' </summary>
    Public Sub VA_TSRST_MWD(ByVal temp_index As Integer,
                            ByRef F_VA_main As F_VA_main_)

        Dim i As Integer
        Dim temp_Max(2) As Double
        Dim temp_Min(2) As Double

        ' The first block resets the chart and grids to a single blue line series named for the
        ' current language. Only result rows 0–3 are blanked here; the rows filled later are
        ' overwritten directly.
        If temp_index = 1 Then

            For i = 1 To 4
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(i - 1).Cells(1).Value = Nothing
            Next i

            F_VA_main.VA_ChartAbkV_VD.Series.Clear()
            ' The series is created under the name "0" and renamed below. It is then addressed by
            ' index 0, so the rename does not affect later access.
            F_VA_main.VA_ChartAbkV_VD.Series.Add(CStr(0))
            F_VA_main.VA_ChartAbkV_VD.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_ChartAbkV_VD.Series(0).BorderWidth = 2
            F_VA_main.VA_ChartAbkV_VD.Series(0).Color = Color.Blue

            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.VA_ChartAbkV_VD.Series(0).Name = "Versuchsdaten"
                Case 2
                    F_VA_main.VA_ChartAbkV_VD.Series(0).Name = "Test data"
            End Select

            F_VA_main.VA_DataGridAbkV_VD.RowCount = 0


        End If

        If temp_index = 1 Then

            ' The X minimum starts at 20 and drops to the rounded temperature minus 5 whenever a
            ' point lies below the current minimum. Example: T = 18.2, 3.0, −12.4 gives 13, then
            ' −2, then −17. The maximum stays at 20. Math.Round rounds halves to even by default.
            temp_Max(1) = 20
            temp_Max(2) = 20
            For i = 1 To VA_MWD_Daten(0, 0)
                If temp_Max(1) > VA_MWD_Daten(i, 1) Then temp_Max(1) = Math.Round(VA_MWD_Daten(i, 1), 0) - 5
            Next i

            ' The Y axis runs from 0 to the rounded peak stress in (0,1) plus 1, in steps of 1.
            ' For example, a peak of 3.6 gives a maximum of 5.
            temp_Min(1) = 0
            temp_Min(2) = Math.Round(VA_MWD_Daten(0, 1), 0) + 1

            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Minimum = temp_Max(1)
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Maximum = temp_Max(2)
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisX.Interval = 5

            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Minimum = temp_Min(1)
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Maximum = temp_Min(2)
            F_VA_main.VA_ChartAbkV_VD.ChartAreas(0).AxisY.Interval = 1

            For i = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.VA_ChartAbkV_VD.Series(0).Points.AddXY(VA_MWD_Daten(i, 1), VA_MWD_Daten(i, 3))
            Next i

            ' The grid gets one row per point; T is rounded to 1 decimal and F and σ to 3 decimals
            ' for display only. VA_MWD_Daten keeps the full values.
            F_VA_main.VA_DataGridAbkV_VD.RowCount = VA_MWD_Daten(0, 0)
            For i = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.VA_DataGridAbkV_VD.Rows(i - 1).Cells(0).Value = Math.Round(VA_MWD_Daten(i, 1), 1)
                F_VA_main.VA_DataGridAbkV_VD.Rows(i - 1).Cells(1).Value = Math.Round(VA_MWD_Daten(i, 2), 3)
                F_VA_main.VA_DataGridAbkV_VD.Rows(i - 1).Cells(2).Value = Math.Round(VA_MWD_Daten(i, 3), 3)
            Next i

            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(1).Cells(1).Value = VA_MWD_PKDat(3)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(2).Cells(1).Value = VA_MWD_PKDat(4)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(3).Cells(1).Value = VA_MWD_PKDat(5)
            ' A density of 0 is shown as an empty cell rather than 0.
            If VA_MWD_PKDat(2) <> 0 Then
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(1).Value = VA_MWD_PKDat(2)
            Else
                F_VA_main.VA_DataGrid_AbkV_Erg.Rows(4).Cells(1).Value = Nothing
            End If

            ' Row 0 of VA_MWD_Daten feeds the summary: (0,3) goes into the max. F row, (0,1) into
            ' the max. σ row and (0,2) into the T(F) row, matching the labels set in
            ' VA_TSRST_Form_load.
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(5).Cells(1).Value = Math.Round(VA_MWD_Daten(0, 3), 0)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(6).Cells(1).Value = Math.Round(VA_MWD_Daten(0, 1), 3)
            F_VA_main.VA_DataGrid_AbkV_Erg.Rows(7).Cells(1).Value = Math.Round(VA_MWD_Daten(0, 2), 1)

        End If

    End Sub

    ''' <summary>
    ''' Stores the measurement currently in VA_MWD_Daten/VA_MWD_PKDat as specimen number pk_index,
    ''' taken from the numeric control, and then rebuilds the multi-specimen chart.
    ''' </summary>
    Public Sub VA_TSRST_ZF_hinzufuegen_AbkV(ByRef F_VA_main As F_VA_main_)

        Dim pk_index As Integer = CInt(F_VA_main.VA_AWT_Num1.Value)


        ' An empty specimen name is replaced in the shared VA_MWD_PKDat array itself, so the
        ' default "_PK" & number also remains for later use. For example, pk_index 3 gives "_PK3".
        If VA_MWD_PKDat(1) = "" Then
            VA_MWD_PKDat(1) = "_PK" & CStr(pk_index)
        End If

        Call VA_AWG_AbkV_ErgE_speichern(CStr(VA_AWG_config(0, 0)),
                                        pk_index,
                                        VA_MWD_Daten,
                                        VA_MWD_PKDat)

        ' Index 0 makes VA_TSRST_ZF_Dia_AbkV redraw every stored specimen, including the one just
        ' saved.
        Call VA_TSRST_ZF_Dia_AbkV(0, F_VA_main)

    End Sub

    ''' <summary>
    ''' With index 0 it rebuilds the summary chart and the combo box from every stored specimen.
    ''' With index 1 it fills the point grid for the specimen picked in the combo box. Both paths
    ''' read each specimen's points through VA_AWG_AbkV_ErgE_einlesen, using its name from
    ''' VA_AWG_ZF_Erg row 2 + i.
    ''' </summary>
    Public Sub VA_TSRST_ZF_Dia_AbkV(ByVal temp_index As Integer,
                                    ByRef F_VA_main As F_VA_main_)

        Dim i As Integer
        Dim temp_VA_Text As String
        Dim fe_anzahl As Integer
        Dim temp_Error As Integer
        Dim temp_ErgE(1, 2) As Double
        Dim temp_Max(2) As Double

        If temp_index = 0 Then

            temp_Max(1) = 20
            temp_Max(2) = 20

            ' The summary grid's first two rows are the label and unit rows, so the specimen count
            ' is the row count minus 2.
            fe_anzahl = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2

            ' With no specimens it returns before clearing, so the chart and combo box keep their
            ' previous content.
            If fe_anzahl = 0 Then Exit Sub

            F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
            F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
            F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
            F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0

            For i = 1 To fe_anzahl

                temp_Error = 0

                temp_VA_Text = CStr(VA_AWG_ZF_Erg(2 + i, 1))
                Call VA_AWG_AbkV_ErgE_einlesen(CStr(VA_AWG_config(0, 0)), _
                                               i, _
                                               temp_VA_Text, _
                                               temp_ErgE, _
                                               temp_Error)
                ' A read error stops the rebuild immediately. Series already added stay in the
                ' chart, and the X axis range below is not applied.
                If temp_Error <> 0 Then Exit Sub

                F_VA_main.VA_ChartAbkV_ZF.Series.Add(CStr(i - 1))

                F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).BorderWidth = 2
                ' Series and combo items are added in specimen order i, which is what lets index 1
                ' map SelectedIndex + 1 back to i. An empty name becomes "PK-Nr." & i.
                If temp_VA_Text = "" Then
                    F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).Name = "PK-Nr." & CStr(i)
                    F_VA_main.VA_ComboBox_AbkV_ZF.Items.Add("PK-Nr." & CStr(i))
                Else
                    ' A name that parses as the number i is replaced by "PK-Nr." & i. For example,
                    ' "3" for specimen 3 becomes "PK-Nr.3", while "3" for specimen 2 stays "3". A
                    ' non-numeric name makes CDbl throw; the empty Catch keeps the name unchanged.
                    Try
                        If CDbl(temp_VA_Text) = i Then temp_VA_Text = "PK-Nr." & CStr(i)
                    Catch ex As Exception
                    End Try
                    F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).Name = temp_VA_Text
                    F_VA_main.VA_ComboBox_AbkV_ZF.Items.Add(temp_VA_Text)
                End If

                ' temp_ErgE(0,0) holds the point count from the read call, with T in column 1 and
                ' σ in column 2. The X minimum is derived across all specimens the same way as in
                ' VA_TSRST_MWD.
                For j = 1 To temp_ErgE(0, 0)
                    F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).Points.AddXY(temp_ErgE(j, 1), temp_ErgE(j, 2))
                    If temp_Max(1) > temp_ErgE(j, 1) Then temp_Max(1) = Math.Round(temp_ErgE(j, 1), 0) - 5
                Next j

            Next i

            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Minimum = temp_Max(1)
            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Maximum = temp_Max(2)
            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Interval = 5

        End If

        If temp_index = 1 Then

            ' The combo items were added in specimen order, so the 0-based selection plus 1 gives
            ' the specimen number i used for the lookup.
            i = F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex + 1

            temp_Error = 0

            temp_VA_Text = CStr(VA_AWG_ZF_Erg(2 + i, 1))
            Call VA_AWG_AbkV_ErgE_einlesen(CStr(VA_AWG_config(0, 0)), _
                                           i, _
                                           temp_VA_Text, _
                                           temp_ErgE, _
                                           temp_Error)

            ' On a read error the grid is left unchanged.
            If temp_Error = 0 Then
                F_VA_main.VA_DataGridAbkV_ZF.RowCount = temp_ErgE(0, 0)
                For j = 1 To temp_ErgE(0, 0)
                    F_VA_main.VA_DataGridAbkV_ZF.Rows(j - 1).Cells(0).Value = temp_ErgE(j, 1)
                    F_VA_main.VA_DataGridAbkV_ZF.Rows(j - 1).Cells(1).Value = temp_ErgE(j, 2)
                Next j
            End If

        End If

    End Sub

    ''' <summary>
    ''' Empties the specimen selection grid, the regression chart and the six parameter values
    ''' (b1..b5 and R²). It also disables the determine and accept buttons, so neither can act on
    ''' stale results.
    ''' </summary>
    Public Sub VA_TSRST_AWT_Para_clear(ByRef F_VA_main As F_VA_main_)

        F_VA_main.VA_AWT_DataGrid_TSRST.RowCount = 0
        F_VA_main.VA_AWT_Chart_TSRST.Series.Clear()

        For i = 1 To 6
            F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(1).Value = Nothing
        Next i

        F_VA_main.StB_Button_TSRST_Para_bestimmen.Enabled = False
        F_VA_main.StB_Button_TSRST_Para_uebernehmen.Enabled = False

    End Sub

    ''' <summary>
    ''' With index 0 it rebuilds the selection list with every specimen ticked and then falls
    ''' through to index 1. Index 1 redraws a grey series for each ticked row and enables the
    ''' determine button only if at least one row is ticked. Clearing the chart here also removes
    ''' any earlier red regression curve.
    ''' </summary>
    Public Sub VA_TSRST_AWT_Para_Daten_uebernehmen(ByVal temp_index As Integer,
                                                   ByRef F_VA_main As F_VA_main_)

        Dim i As Integer
        Dim fe_Anzahl As Integer
        Dim temp_VA_Text As String
        Dim temp_Error As Integer
        Dim temp_ErgE(1, 2) As Double
        Dim temp_Max(2) As Double
        Dim anzahl As Integer

        fe_Anzahl = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2

        If fe_Anzahl = 0 Then Exit Sub

        If temp_index = 0 Then

            VA_TSRST_AWT_Para_clear(F_VA_main)

            ' One selection row per specimen, in the same order i as VA_AWG_ZF_Erg rows 2 + i.
            ' Later code relies on row i − 1 and specimen i matching.
            F_VA_main.VA_AWT_DataGrid_TSRST.RowCount = fe_Anzahl

            For i = 1 To fe_Anzahl

                temp_Error = 0

                temp_VA_Text = CStr(VA_AWG_ZF_Erg(2 + i, 1))
                Call VA_AWG_AbkV_ErgE_einlesen(CStr(VA_AWG_config(0, 0)), _
                                               i, _
                                               temp_VA_Text, _
                                               temp_ErgE, _
                                               temp_Error)
                If temp_Error <> 0 Then Exit Sub

                ' An empty stored name is shown as "_PK" & i, the same default that
                ' VA_TSRST_ZF_hinzufuegen_AbkV assigns when saving.
                If temp_VA_Text = "" Then
                    F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(0).Value = "_PK" & CStr(i)
                Else
                    F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(0).Value = temp_VA_Text
                End If
                F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(1).Value = True

            Next i

            ' temp_index is ByVal, so this only redirects the local flow into the drawing block
            ' below.
            temp_index = 1

        End If

        If temp_index = 1 Then

            F_VA_main.VA_AWT_Chart_TSRST.Series.Clear()

            temp_Max(1) = 20
            temp_Max(2) = 20

            anzahl = 0

            For i = 1 To fe_Anzahl
                If F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(1).Value = True Then

                    anzahl = anzahl + 1
                    temp_Error = 0

                    temp_VA_Text = CStr(VA_AWG_ZF_Erg(2 + i, 1))
                    Call VA_AWG_AbkV_ErgE_einlesen(CStr(VA_AWG_config(0, 0)), _
                                                   i, _
                                                   temp_VA_Text, _
                                                   temp_ErgE, _
                                                   temp_Error)
                    If temp_Error <> 0 Then Exit Sub

                    ' Series are numbered by the count of ticked rows (anzahl), not by i. This
                    ' keeps the series indices contiguous when rows are unticked; for example,
                    ' ticking rows 1 and 3 gives series 0 and 1.
                    F_VA_main.VA_AWT_Chart_TSRST.Series.Add(CStr(anzahl - 1))

                    F_VA_main.VA_AWT_Chart_TSRST.Series(anzahl - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.VA_AWT_Chart_TSRST.Series(anzahl - 1).Color = Color.Gray
                    F_VA_main.VA_AWT_Chart_TSRST.Series(anzahl - 1).BorderWidth = 2
                    If temp_VA_Text = "" Then
                        F_VA_main.VA_AWT_Chart_TSRST.Series(anzahl - 1).Name = "PK-Nr." & CStr(i)
                    Else
                        F_VA_main.VA_AWT_Chart_TSRST.Series(anzahl - 1).Name = temp_VA_Text
                    End If

                    For j = 1 To temp_ErgE(0, 0)
                        F_VA_main.VA_AWT_Chart_TSRST.Series(anzahl - 1).Points.AddXY(temp_ErgE(j, 1), temp_ErgE(j, 2))
                        If temp_Max(1) > temp_ErgE(j, 1) Then temp_Max(1) = Math.Round(temp_ErgE(j, 1), 0) - 5
                    Next j

                End If
            Next i

            F_VA_main.VA_AWT_Chart_TSRST.ChartAreas(0).AxisX.Minimum = temp_Max(1)
            F_VA_main.VA_AWT_Chart_TSRST.ChartAreas(0).AxisX.Maximum = temp_Max(2)
            F_VA_main.VA_AWT_Chart_TSRST.ChartAreas(0).AxisX.Interval = 5

            ' The determine button is enabled only when at least one specimen contributed a
            ' series.
            If anzahl > 0 Then
                F_VA_main.StB_Button_TSRST_Para_bestimmen.Enabled = True
            Else
                F_VA_main.StB_Button_TSRST_Para_bestimmen.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fits a regression to all points of the ticked specimens and plots it as a red "Reg" series.
    ''' It also writes b1..b5 and R² into the parameter grid and enables the accept button. The
    ''' option dialog decides the fit mode and the temperature span of the plotted curve.
    ''' </summary>
    Public Sub VA_TSRST_AWT_Para_bestimmen(ByRef F_VA_main As F_VA_main_)

        Dim temp_index As Integer
        Dim i, k As Integer
        Dim fe_anzahl As Integer
        Dim temp_VA_Text As String
        Dim temp_Error As Integer
        Dim temp_ErgE(1, 2) As Double
        Dim p_index As Long
        Dim temp_Data(1, 2) As Double
        Dim temp_db(7) As Double
        Dim temp_Reg As Double

        Dim F_VA_TSRST_RegPara As New F_VA_TSRST_RegPara_

        ' Redrawing first clears the chart, so the new red curve is appended after fresh grey
        ' series and never stacks on an earlier one.
        Call VA_TSRST_AWT_Para_Daten_uebernehmen(1, F_VA_main)
        fe_anzahl = F_VA_main.VA_AWT_DataGrid_TSRST.RowCount

        p_index = 0


        ' The first pass only counts points so that temp_Data can be sized once. For example, two
        ' ticked specimens with 12 and 9 points give 21 data rows.
        For i = 1 To fe_anzahl
            If F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(1).Value = True Then
                temp_Error = 0
                temp_VA_Text = CStr(VA_AWG_ZF_Erg(2 + i, 1))
                Call VA_AWG_AbkV_ErgE_einlesen(CStr(VA_AWG_config(0, 0)), _
                                               i, _
                                               temp_VA_Text, _
                                               temp_ErgE, _
                                               temp_Error)
                If temp_Error <> 0 Then Exit Sub
                For j = 1 To temp_ErgE(0, 0)
                    p_index = p_index + 1
                Next j
            End If
        Next i

        ' ReDim clears the array; the second pass re-reads the same specimens and fills rows
        ' 1..p_index with T in column 1 and σ in column 2.
        ReDim temp_Data(p_index, 2)

        p_index = 0

        For i = 1 To fe_anzahl
            If F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(1).Value = True Then
                temp_Error = 0
                temp_VA_Text = CStr(VA_AWG_ZF_Erg(2 + i, 1))
                Call VA_AWG_AbkV_ErgE_einlesen(CStr(VA_AWG_config(0, 0)), _
                                               i, _
                                               temp_VA_Text, _
                                               temp_ErgE, _
                                               temp_Error)
                If temp_Error <> 0 Then Exit Sub
                For j = 1 To temp_ErgE(0, 0)
                    p_index = p_index + 1
                    temp_Data(p_index, 1) = temp_ErgE(j, 1)
                    temp_Data(p_index, 2) = temp_ErgE(j, 2)
                Next j
            End If
        Next i

        ' Row 0 carries the total point count in (0,0) for VA_MWD_Regression_TSRST.
        temp_Data(0, 0) = p_index

        ' Prog_Abfrage is reset before the modal dialog, and only a value of 1 afterwards is
        ' treated as confirmation, so a value left over from an earlier dialog cannot count.
        Prog_Abfrage = 0

        F_VA_TSRST_RegPara.ShowDialog()

        If Prog_Abfrage = 1 Then

            ' RadioButton1 selects mode 1 and RadioButton2 selects mode 0. The mode goes to the
            ' regression and also picks the plotted range below: −15..5 °C for mode 1 and −15..20
            ' °C for mode 0.
            If F_VA_TSRST_RegPara.RadioButton1.Checked = True Then
                temp_index = 1
            End If
            If F_VA_TSRST_RegPara.RadioButton2.Checked = True Then
                temp_index = 0
            End If

            F_VA_TSRST_RegPara.Close()

            Call VA_MWD_Regression_TSRST(temp_index,
                                         temp_db,
                                         temp_Data,
                                         temp_Error)

            If temp_Error <> 0 Then Exit Sub

            ' The five coefficients are copied to positions 1..5 of a separate Double array for
            ' func_poly; position 0 stays 0.
            Dim temp_Reg_Para(5) As Double
            For i = 1 To 5
                temp_Reg_Para(i) = temp_db(i)
            Next i

            ' The new series index equals the current series count. For example, three grey series
            ' put "Reg" at index 3.
            k = F_VA_main.VA_AWT_Chart_TSRST.Series.Count
            k = k + 1

            F_VA_main.VA_AWT_Chart_TSRST.Series.Add(CStr(k - 1))

            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).Color = Color.Red
            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).BorderWidth = 3
            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).Name = "Reg"

            If temp_index = 1 Then

                ' The curve is sampled at each whole degree, so it has 21 points for mode 1 and 36
                ' for mode 0.
                For i = -15 To 5
                    temp_Reg = func_poly(4, i, temp_Reg_Para)
                    F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).Points.AddXY(i, temp_Reg)
                Next i

            End If

            If temp_index = 0 Then

                For i = -15 To 20
                    temp_Reg = func_poly(4, i, temp_Reg_Para)
                    F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).Points.AddXY(i, temp_Reg)
                Next i

            End If

            ' Coefficients are shown to 8 decimals. R² is taken from temp_db(7) and shown to 3
            ' decimals in row 5.
            For i = 1 To 5
                F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(1).Value = Math.Round(temp_db(i), 8)
            Next i

            F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(5).Cells(1).Value = Math.Round(temp_db(7), 3)

            ' Tab 1 is the chart page, so the new curve is in view after fitting.
            F_VA_main.VA_AWT_TabControl_TSRST.SelectTab(1)

            F_VA_main.StB_Button_TSRST_Para_uebernehmen.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Writes the fitted cold parameters into a material database chosen by the user. It picks a
    ''' database file, opens it, picks or creates a material, shows the parameter dialog and saves
    ''' the whole database. Every cancelled dialog sets temp_Error = 1 and returns without saving.
    ''' </summary>
    Public Sub VA_TSRST_Para_uebernehmen(ByRef F_VA_main As F_VA_main_, _
                                         ByRef temp_Error As Integer)

        Dim temp_Datei(1, 3) As Object
        Dim fenster_index As Integer
        Dim temp_Datei_Name As String
        Dim wahl_index As Integer
        Dim temp_PKBez, Temp_MatK As String


        Dim F_MDB_Open As New F_MDB_Open_
        Dim F_MDB_Mat_neu_VA As New F_MDB_Mat_neu_VA_
        Dim F_MDB_Material_neu As New F_MDB_Material_neu_
        Dim F_MDB_Mat_Hinweis As New F_MDB_Mat_Hinweis_
        Dim F_MDB_Parameter As New F_MDB_Material_Para_

        temp_Error = 0

        ' temp_Datei returns the file list: (0,0) is the count, column 1 the name, column 2 a
        ' value shown in the list and column 3 a flag. Only entries whose flag is 1 are offered.
        Call MDB_Auswahl_Erstellen(temp_Datei, temp_Error)

        If temp_Error <> 0 Then Exit Sub

        If temp_Datei(0, 0) = 0 Then
            Call E_VA_Error(320, Prog_SPN_index)
            Exit Sub
        End If

        ' Counts the offerable files. With none, error 320 is reported.
        fenster_index = 0
        For i = 1 To temp_Datei(0, 0)
            If temp_Datei(i, 3) = 1 Then
                fenster_index = fenster_index + 1
            End If
        Next i

        If fenster_index = 0 Then
            Call E_VA_Error(320, Prog_SPN_index)
            Exit Sub
        Else
            ' With exactly one offerable file the chooser is skipped and its name goes straight to
            ' the open step at L0.
            If fenster_index = 1 Then
                For i = 1 To temp_Datei(0, 0)
                    If temp_Datei(i, 3) = 1 Then
                        wahl_index = i
                        temp_Datei_Name = CStr(temp_Datei(wahl_index, 1))
                        GoTo L0
                    End If
                Next i
            End If
        End If

        ' The chooser lists only flagged files, in their original order.
        F_MDB_Open.DataGrid_Datei.RowCount = fenster_index

        fenster_index = 0
        For i = 1 To temp_Datei(0, 0)
            If temp_Datei(i, 3) = 1 Then
                fenster_index = fenster_index + 1
                F_MDB_Open.DataGrid_Datei.Rows(fenster_index - 1).Cells(0).Value = temp_Datei(i, 1)
                F_MDB_Open.DataGrid_Datei.Rows(fenster_index - 1).Cells(1).Value = temp_Datei(i, 3)
                F_MDB_Open.DataGrid_Datei.Rows(fenster_index - 1).Cells(1).Style.BackColor = Color.GreenYellow
                F_MDB_Open.DataGrid_Datei.Rows(fenster_index - 1).Cells(2).Value = temp_Datei(i, 2)
                Select Case Prog_SPN_index
                    Case 1
                        CType(F_MDB_Open.DataGrid_Datei.Rows(fenster_index - 1).Cells(3), DataGridViewButtonCell).Value = "öffnen"
                    Case 2
                        CType(F_MDB_Open.DataGrid_Datei.Rows(fenster_index - 1).Cells(3), DataGridViewButtonCell).Value = "open"
                End Select
            End If
        Next i


        Prog_Abfrage = 0

        F_MDB_Open.ShowDialog()

        ' The chooser returns the 1-based row of the chosen file in Prog_Abfrage; 0 means
        ' cancelled.
        If Prog_Abfrage = 0 Then
            temp_Error = 1
            Exit Sub
        Else
            temp_Datei_Name = CStr(F_MDB_Open.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value)
        End If

L0:


        ' Loads all five table groups of the chosen database into the shared MDB_ arrays. Row 0 of
        ' MDB_Daten_Steif carries the material count in (0,0) and a type in (0,1).
        Call MDB_oeffnen(1,
                         temp_Datei_Name,
                         MDB_Daten_Steif,
                         MDB_Daten_Ermued,
                         MDB_Daten_Kaelte,
                         MDB_Daten_Kosten,
                         MDB_Daten_prob,
                         temp_Error)
        If temp_Error <> 0 Then Exit Sub

        MDB_Name = temp_Datei_Name

        F_MDB_Mat_neu_VA.TextBox_MDB_Bez.Text = MDB_Name

        F_MDB_Mat_neu_VA.TextBox_MDB_Typ.Text = CStr(MDB_Daten_Steif(0, 1))

        ' Item 0 is "new material" and the materials follow in row order. A combo index of k > 0
        ' is therefore the row number of that material in MDB_Daten_Steif.
        F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.SelectedIndex = -1
        F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Clear()
        Select Case Prog_SPN_index
            Case 1
                F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Add("neues Material")
            Case 2
                F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Add("new material")
        End Select

        If MDB_Daten_Steif(0, 0) > 0 Then
            For i = 1 To MDB_Daten_Steif(0, 0)
                F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Add(MDB_Daten_Steif(i, 1))
            Next i
        End If

        F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.SelectedIndex = 0

        Prog_Abfrage = 0

        F_MDB_Mat_neu_VA.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        wahl_index = F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.SelectedIndex

        F_MDB_Mat_neu_VA.Close()

        ' For a new material the user enters a name. If that name already exists, confirming the
        ' warning turns the entry into an overwrite of that row; otherwise the new row will be
        ' count + 1.
        If wahl_index = 0 Then

            Select Case Prog_SPN_index
                Case 1
                    F_MDB_Material_neu.Text = "Material hinzufügen"
                Case 2
                    F_MDB_Material_neu.Text = "Add material"
            End Select

            Prog_Abfrage = 0

            F_MDB_Material_neu.ShowDialog()

            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If

            temp_PKBez = F_MDB_Material_neu.TextBox_MatBez.Text

            F_MDB_Material_neu.Close()

            ' The name search compares exactly and stops at the first match, so fenster_index
            ' holds the lowest matching row.
            fenster_index = 0

            For i = 1 To MDB_Daten_Steif(0, 0)
                If MDB_Daten_Steif(i, 1) = temp_PKBez Then
                    fenster_index = i
                    Exit For
                End If
            Next i

            If fenster_index > 0 Then

                Select Case Prog_SPN_index
                    Case 1
                        F_MDB_Mat_Hinweis.TextBox.Text = "Es existiert bereits ein Material mit der Bezeichnung: " & _
                                                          temp_PKBez & _
                                                          "! Mit OK werden sämtliche Daten überschrieben!"
                    Case 2
                        F_MDB_Mat_Hinweis.TextBox.Text = "A material with name:  " & _
                                                          temp_PKBez & _
                                                          " already exists! With OK all existing data will be deleted!"
                End Select

                Prog_Abfrage = 0

                F_MDB_Mat_Hinweis.ShowDialog()

                If Prog_Abfrage <> 1 Then
                    temp_Error = 1
                    Exit Sub
                End If

                wahl_index = fenster_index

            Else
                ' A row number past the current count marks the material as new; this drives both
                ' the dialog setup and the array growth below.
                wahl_index = MDB_Daten_Steif(0, 0) + 1
            End If

        Else
            temp_PKBez = CStr(MDB_Daten_Steif(wahl_index, 1))
        End If

        Select Case Prog_SPN_index
            Case 1
                F_MDB_Parameter.Text = "Materialparameter"
            Case 2
                F_MDB_Parameter.Text = "Material parameter"
        End Select


        F_MDB_Parameter.MDB_TextBox_MatBez.Text = temp_PKBez
        F_MDB_Parameter.MDB_TextBox_MatBez.ReadOnly = True

        ' For a new material the class is preset to "ADS" and only the five cold values, taken
        ' from the regression grid, are filled, read-only.
        If wahl_index > CInt(MDB_Daten_Steif(0, 0)) Then

            Temp_MatK = "ADS"
            F_MDB_Parameter.MDB_combo_MatK.SelectedItem = Temp_MatK
            F_MDB_Parameter.MDB_check_Kaelte.Checked = False
            F_MDB_Parameter.MDB_check_Kaelte.Enabled = False

            For i = 1 To 5
                F_MDB_Parameter.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(1).Value
                F_MDB_Parameter.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).ReadOnly = True
            Next i

        Else

            ' For an existing material the class and the stiffness, fatigue and cost values come
            ' from its row for display only. The cold values are still replaced by the regression
            ' result.
            Temp_MatK = CStr(MDB_Daten_Steif(wahl_index, 2))
            F_MDB_Parameter.MDB_combo_MatK.SelectedItem = Temp_MatK

            For i = 1 To 6
                F_MDB_Parameter.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value = MDB_Daten_Steif(wahl_index, i + 2)
                F_MDB_Parameter.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).ReadOnly = True
            Next i

            ' The probability text is shown only for database types 1 and 4, and only when the
            ' row's flag in column 2 (stiffness) or 4 (fatigue) is 1.
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(wahl_index, 2) = 1 Then
                    F_MDB_Parameter.MDB_MWD_txt_Steif.Text = CStr(MDB_Daten_prob(wahl_index, 3))
                Else
                    F_MDB_Parameter.MDB_MWD_txt_Steif.Text = "keine"
                End If
            End If

            ' Stored zeros are shown as empty cells in the fatigue and cost grids.
            For i = 1 To 2
                If Not MDB_Daten_Ermued(wahl_index, i + 2) = 0 Then
                    F_MDB_Parameter.MDB_DataGrid_Erm.Rows(i - 1).Cells(1).Value = MDB_Daten_Ermued(wahl_index, i + 2)
                Else
                    F_MDB_Parameter.MDB_DataGrid_Erm.Rows(i - 1).Cells(1).Value = Nothing
                End If
                F_MDB_Parameter.MDB_DataGrid_Erm.Rows(i - 1).Cells(1).ReadOnly = True
            Next i

            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(wahl_index, 4) = 1 Then
                    F_MDB_Parameter.MDB_MWD_txt_Erm.Text = CStr(MDB_Daten_prob(wahl_index, 5))
                Else
                    F_MDB_Parameter.MDB_MWD_txt_Erm.Text = "keine"
                End If
            End If


            F_MDB_Parameter.MDB_check_Kaelte.Checked = False
            F_MDB_Parameter.MDB_check_Kaelte.Enabled = False

            For i = 1 To 5
                F_MDB_Parameter.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(1).Value
                F_MDB_Parameter.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).ReadOnly = True
            Next i

            For i = 1 To 3
                If Not MDB_Daten_Kosten(wahl_index, i + 2) = 0 Then
                    F_MDB_Parameter.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = MDB_Daten_Kosten(wahl_index, i + 2)
                Else
                    F_MDB_Parameter.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = ""
                End If
                F_MDB_Parameter.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).ReadOnly = True
            Next i

        End If

        Prog_Abfrage = 0

        ' Tab 2 of the parameter dialog is selected before showing it.
        F_MDB_Parameter.TabControl1.SelectTab(2)
        F_MDB_Parameter.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        ' Temp_MatK holds the class set before the dialog. Only the three classes listed continue
        ' to the save.
        If Temp_MatK <> "ADS" And _
            Temp_MatK <> "ABS" And _
            Temp_MatK <> "ATS" Then
            temp_Error = 1
            Exit Sub
        End If

        ' ReDim without Preserve would discard the tables, so each table is copied out,
        ' re-dimensioned one row larger and copied back. For example, 4 materials grow to 5 rows
        ' with row 5 empty for the new entry.
        If wahl_index > CInt(MDB_Daten_Steif(0, 0)) Then

            fenster_index = MDB_Daten_Steif(0, 0)

            Dim temp_MDB_Daten_Steif(fenster_index, 8) As Object
            Dim temp_MDB_Daten_Ermued(fenster_index, 4) As Object
            Dim temp_MDB_Daten_Kaelte(fenster_index, 7) As Object
            Dim temp_MDB_Daten_Kosten(fenster_index, 5) As Object
            Dim temp_MDB_Daten_Ver(1, 8) As Object
            ReDim temp_MDB_Daten_Ver(fenster_index, 8)

            For i = 1 To fenster_index
                For j = 1 To 8
                    temp_MDB_Daten_Steif(i, j) = MDB_Daten_Steif(i, j)
                Next j
                For j = 1 To 4
                    temp_MDB_Daten_Ermued(i, j) = MDB_Daten_Ermued(i, j)
                Next j
                For j = 1 To 7
                    temp_MDB_Daten_Kaelte(i, j) = MDB_Daten_Kaelte(i, j)
                Next j
                For j = 1 To 5
                    temp_MDB_Daten_Kosten(i, j) = MDB_Daten_Kosten(i, j)
                Next j
                For j = 1 To 8
                    temp_MDB_Daten_Ver(i, j) = MDB_Daten_prob(i, j)
                Next j
            Next i

            temp_MDB_Daten_Steif(0, 0) = fenster_index
            temp_MDB_Daten_Steif(0, 1) = MDB_Daten_Steif(0, 1)

            fenster_index = fenster_index + 1

            ' From here the global tables hold only rows 1..count; only (0,0) and (0,1) of the
            ' stiffness table are restored in row 0.
            ReDim MDB_Daten_Steif(fenster_index, 8)
            ReDim MDB_Daten_Ermued(fenster_index, 4)
            ReDim MDB_Daten_Kaelte(fenster_index, 7)
            ReDim MDB_Daten_Kosten(fenster_index, 5)
            ReDim MDB_Daten_prob(1, 8)
            ReDim MDB_Daten_prob(fenster_index, 8)

            For i = 1 To fenster_index - 1
                For j = 1 To 8
                    MDB_Daten_Steif(i, j) = temp_MDB_Daten_Steif(i, j)
                Next j
                For j = 1 To 4
                    MDB_Daten_Ermued(i, j) = temp_MDB_Daten_Ermued(i, j)
                Next j
                For j = 1 To 7
                    MDB_Daten_Kaelte(i, j) = temp_MDB_Daten_Kaelte(i, j)
                Next j
                For j = 1 To 5
                    MDB_Daten_Kosten(i, j) = temp_MDB_Daten_Kosten(i, j)
                Next j
                For j = 1 To 8
                    MDB_Daten_prob(i, j) = temp_MDB_Daten_Ver(i, j)
                Next j
            Next i

            ' The count in (0,0) now includes the new row, so the save below writes it.
            MDB_Daten_Steif(0, 0) = fenster_index
            MDB_Daten_Steif(0, 1) = temp_MDB_Daten_Steif(0, 1)

        End If

        fenster_index = wahl_index

        If Temp_MatK = "ADS" Or _
           Temp_MatK = "ABS" Or _
           Temp_MatK = "ATS" Then

            ' Name and class go into both the stiffness and cold tables. Cold columns 3..7 take
            ' the five dialog values through Str2Val.
            MDB_Daten_Steif(fenster_index, 1) = temp_PKBez
            MDB_Daten_Kaelte(fenster_index, 1) = MDB_Daten_Steif(fenster_index, 1)
            MDB_Daten_Steif(fenster_index, 2) = Temp_MatK
            MDB_Daten_Kaelte(fenster_index, 2) = MDB_Daten_Steif(fenster_index, 2)

            For i = 1 To 5
                MDB_Daten_Kaelte(fenster_index, i + 2) = Str2Val(F_MDB_Parameter.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value)
            Next i

        End If

        ' The whole database is written back under MDB_Name, with the type and material count
        ' taken from row 0 of the stiffness table.
        Call MDB_speichern(MDB_Name,
                           CInt(MDB_Daten_Steif(0, 1)),
                           CInt(MDB_Daten_Steif(0, 0)),
                           MDB_Daten_Steif,
                           MDB_Daten_Ermued,
                           MDB_Daten_Kaelte,
                           MDB_Daten_Kosten,
                           MDB_Daten_prob)


    End Sub

    ''' <summary>
    ''' Packs the specimen names and tick states, plus the five coefficients and R², for storing
    ''' with the current test.
    ''' </summary>
    Public Sub VA_TSRST_Para_speichern(ByRef F_VA_main As F_VA_main_)

        Dim pk_index, i As Integer
        Dim temp_Para(1, 2) As Object
        Dim temp_Reg_Para(6) As Object

        ' Packing happens only when both grids have rows and b1 has a value. Otherwise the save
        ' still runs, with both arrays at their declared sizes and empty.
        If F_VA_main.VA_AWT_DataGrid_TSRST.RowCount <> 0 AndAlso
           F_VA_main.VA_AWT_DataGrid_TSRST_Para.RowCount <> 0 AndAlso
           F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(0).Cells(1).Value <> Nothing Then

            pk_index = F_VA_main.VA_AWT_DataGrid_TSRST.RowCount

            ReDim temp_Para(pk_index, 2)

            ' temp_Para row 0 holds the specimen count; row i holds name i and 1 or 0 for ticked
            ' or not.
            temp_Para(0, 0) = pk_index
            For i = 1 To pk_index
                temp_Para(i, 1) = F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(0).Value
                If F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(1).Value = True Then
                    temp_Para(i, 2) = 1
                Else
                    temp_Para(i, 2) = 0
                End If
            Next i

            ' Entry 0 holds the index of the last slot, 6. Slots 1..5 take b1..b5 and slot 6 takes
            ' R², which is the layout VA_TSRST_Para_einlesen relies on.
            temp_Reg_Para(0) = 6

            For i = 1 To 5
                temp_Reg_Para(i) = F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(1).Value
            Next i

            temp_Reg_Para(6) = F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(5).Cells(1).Value

        End If

        Call VA_AWG_AbkV_Para_speichern(CStr(VA_AWG_config(0, 0)),
                                        temp_Para,
                                        temp_Reg_Para)

    End Sub

    ''' <summary>
    ''' Restores a saved selection and regression from the test's .AVP file. It loads nothing if the
    ''' stored specimen count differs from the current one, because the tick flags are matched to
    ''' specimens by position.
    ''' </summary>
    Public Sub VA_TSRST_Para_einlesen(ByRef F_VA_main As F_VA_main_)

        Dim pk_index, i As Integer
        Dim temp_Para(1, 2) As Object
        Dim temp_Reg_Para(6) As Object
        Dim temp_Error As Integer

        pk_index = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2

        If pk_index = 0 Then Exit Sub

        temp_Error = 0

        ' The file path is built as project path, "Versuche\", the test name, a backslash, the
        ' test name again and ".AVP".
        Call VA_AWG_AbkV_Para_einlesen(CStr(Prog_Projekt_Pfad & "Versuche\" & VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".AVP"), _
                                       temp_Para,
                                       temp_Reg_Para,
                                       temp_Error)

        If temp_Error <> 0 Then Exit Sub
        If pk_index <> temp_Para(0, 0) Then Exit Sub

        ' Index 0 rebuilds the list with all rows ticked, then the saved flags overwrite the
        ' ticks. The second call with index 1 redraws only the ticked specimens.
        Call VA_TSRST_AWT_Para_Daten_uebernehmen(0, F_VA_main)

        For i = 1 To pk_index
            If temp_Para(i, 2) = 1 Then
                F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(1).Value = True
            Else
                F_VA_main.VA_AWT_DataGrid_TSRST.Rows(i - 1).Cells(1).Value = False
            End If
        Next i

        Call VA_TSRST_AWT_Para_Daten_uebernehmen(1,
                                                 F_VA_main)

        Dim temp_Reg As Double
        Dim k As Integer

        ' The slot count comes from the file. With the saved value 6, slots 1..5 fill parameter
        ' rows 0..4 and slot 6 fills the R² row.
        For i = 1 To (temp_Reg_Para(0) - 1)
            F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(i - 1).Cells(1).Value = Math.Round(temp_Reg_Para(i), 8)
        Next i

        F_VA_main.VA_AWT_DataGrid_TSRST_Para.Rows(5).Cells(1).Value = Math.Round(temp_Reg_Para(temp_Reg_Para(0)), 3)

        ' The curve is redrawn only when the stored R² is at least 0.01, always over −15..20 °C.
        ' The accept button stays disabled because the list rebuild cleared it.
        If temp_Reg_Para(temp_Reg_Para(0)) >= 0.01 Then

            k = F_VA_main.VA_AWT_Chart_TSRST.Series.Count
            k = k + 1

            F_VA_main.VA_AWT_Chart_TSRST.Series.Add(CStr(k - 1))

            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).Color = Color.Red
            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).BorderWidth = 3
            F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).Name = "Reg"

            Dim temp_Reg_Para2(5) As Double

            For i = 1 To 5
                temp_Reg_Para2(i) = temp_Reg_Para(i)
            Next i

            For i = -15 To 20
                temp_Reg = func_poly(4, i, temp_Reg_Para2)
                F_VA_main.VA_AWT_Chart_TSRST.Series(k - 1).Points.AddXY(i, temp_Reg)
            Next i

        End If

    End Sub

    ''' <summary>
    ''' Deletes the stored specimen records of the current test, passing their names from
    ''' VA_AWG_ZF_Erg rows 3 onward.
    ''' </summary>
    Public Sub VA_TSRST_ErgE_loeschen()

        Dim pk_index As Integer
        Dim pk_text(1) As String
        Dim i As Integer
        Dim temp_Error As Integer

        ' Here the specimen count comes from VA_AWG_ZF_Erg(0,1), not from the summary grid.
        pk_index = VA_AWG_ZF_Erg(0, 1)
        ReDim pk_text(pk_index)

        For i = 1 To pk_index
            pk_text(i) = CStr(VA_AWG_ZF_Erg(2 + i, 1))
        Next i

        Call VA_AWG_AbkV_ErgE_loeschen(CStr(VA_AWG_config(0, 0)), _
                                       pk_index, _
                                       pk_text, _
                                       temp_Error)

    End Sub

    ''' <summary>
    ''' Copies the specimen rows into ZALDETEC_VA_VD and then calls Dok_Print_TSRST. Any runtime
    ''' error in between sets temp_Error = 1 and reports error 312.
    ''' </summary>
    Public Sub VA_TSRST_Drucken(ByRef F_VA_main As F_VA_main_, _
                                ByRef temp_Error As Integer)

        Dim i As Integer
        Dim fe_anzahl As Integer
        Dim temp_ErgE(1, 2) As Double

        On Error GoTo L0

        fe_anzahl = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2

        If fe_anzahl = 0 Then Exit Sub

        temp_Error = 0

        ' Row 0 carries the specimen count and the test name; rows 1..n copy the eight columns of
        ' VA_AWG_ZF_Erg rows 3..n + 2.
        ReDim ZALDETEC_VA_VD(fe_anzahl, 8)

        ZALDETEC_VA_VD(0, 0) = fe_anzahl
        ZALDETEC_VA_VD(0, 1) = VA_AWG_config(0, 0)

        For i = 1 To fe_anzahl
            ZALDETEC_VA_VD(i, 1) = VA_AWG_ZF_Erg(2 + i, 1)
            ZALDETEC_VA_VD(i, 2) = VA_AWG_ZF_Erg(2 + i, 2)
            ZALDETEC_VA_VD(i, 3) = VA_AWG_ZF_Erg(2 + i, 3)
            ZALDETEC_VA_VD(i, 4) = VA_AWG_ZF_Erg(2 + i, 4)
            ZALDETEC_VA_VD(i, 5) = VA_AWG_ZF_Erg(2 + i, 5)
            ZALDETEC_VA_VD(i, 6) = VA_AWG_ZF_Erg(2 + i, 6)
            ZALDETEC_VA_VD(i, 7) = VA_AWG_ZF_Erg(2 + i, 7)
            ZALDETEC_VA_VD(i, 8) = VA_AWG_ZF_Erg(2 + i, 8)
        Next i

        Call Dok_Print_TSRST()

        Exit Sub

' Reached only through On Error; the normal path leaves at the Exit Sub above.
L0:

        temp_Error = 1
        Call E_VA_Error(312, Prog_SPN_index)

    End Sub

End Module
