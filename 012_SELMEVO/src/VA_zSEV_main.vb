' Drives the form for one test evaluation: it labels the controls in German or English, switches
' between four panels, plots raw and condensed measurement arrays, fits a power-law curve to the
' first 2500 load cycles, fills a 14-row result grid, and hands summary data to storage and
' printing routines. No state lives in this module; everything passes through shared arrays
' (VA_MWD_*, VA_AWG_*) and through the form's grids. The order of calls matters. VA_zSEV_Form_load
' first resets grids and defaults, then VA_zSEV_DIA_MWD builds the regression grids and charts.
' VA_zSEV_Impulskriechkurve_bestimmen then writes the fitted factor and exponent into
' DataGrid_RegPara_2, and VA_zSEV_Auswertung and VA_zSEV_DIA_Erg read them back from there.
Imports AD_0.Mod_0
Imports AD_0.Mod_4
Imports AD_0.Mod_5
Imports AD_Print.P_Dok_Print
Imports AD_1.Func_3
Imports AD_DatVerw.SELMEVO_DatV
Imports System.Drawing.Imaging
Imports AD_0
Imports SELMEVO.SELMEVO_OBF_Steuerung
Imports SELMEVO.SELMEVO_GUI_spr
Imports AD_Error.E_VA
Imports System.Math
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Module VA_zSEV_main

#Region "GUI"

    ''' <summary>
    ''' Resets the whole form for this test type each time it is loaded. Earlier grid contents,
    ''' chart series and summary entries are discarded, while the load-cycle range and the column
    ''' view flags survive if they were already set.
    ''' </summary>
    Public Sub VA_zSEV_Form_load(ByRef F_VA_main As F_VA_main_)

        'Dieses Sub wird aufgerufen, wenn der Benutzer das Formular aufruft, bzw. aktiviert
        '-------------------------------
        Dim temp_Tab(14, 2) As String
        Dim i As Integer

        ' Everything is hidden first so that only the controls switched on below remain visible
        ' for this test type.
        Call SELMEVO_OBF_Steuerung.SELMEVO_OBF_Elemente_ausblenden(F_VA_main)

        'Listbuttons werden angezeigt
        F_VA_main.Button1.Visible = True
        F_VA_main.Button1.BackColor = Color.Gainsboro
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Color.Gainsboro
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Color.Gainsboro
        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = Color.Gainsboro

        'Panelc werden angezeigt
        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.TabControl_3.Visible = True
        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True

        'Resetsetzen von Steuergrößen
        F_VA_main.StB_Button_ErmF_Para_uebernehmen.Enabled = False

        ' Prog_SPN_index 1 gives German texts and 2 gives English texts. Any other value leaves
        ' the captions unchanged and temp_Tab empty, so the result grid below gets blank labels
        ' and units.
        Select Case Prog_SPN_index

            Case 1

                'Textzuweißung 
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"
                F_VA_main.Button4.Text = "ET(dyn)-Diagramm"

                'Grafiken
                F_VA_main.TabControl_1.TabPages(0).Text = "vertikale Kraft"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart1.Series.Clear()

                F_VA_main.TabControl_2.TabPages(0).Text = "ET(dyn)"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "ET(dyn) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages(0).Text = "vertikale Verformung"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Verformung s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart3.Series.Clear()

                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "ET(dyn)"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Einheit"

                ' temp_Tab rows 1 to 14 hold the label in column 1 and the unit in column 2, one
                ' row per result quantity. Row and column 0 are never used. The row order fixes
                ' the row order of VA_AWT_DataGrid_Erg and the column order of
                ' VA_AWT_DataGrid_ErgZF, which later methods address by fixed index.
                temp_Tab(1, 1) = "PK-Bez." : temp_Tab(1, 2) = "[-]"
                temp_Tab(2, 1) = "PK.-Höhe" : temp_Tab(2, 2) = "[mm]"
                temp_Tab(3, 1) = "PK.-Durchm." : temp_Tab(3, 2) = "[mm]"
                temp_Tab(4, 1) = "Raumdichte" : temp_Tab(4, 2) = "[g/cm³]"
                temp_Tab(5, 1) = "T" : temp_Tab(5, 2) = "[°C]"
                temp_Tab(6, 1) = "LW-Bereich" : temp_Tab(6, 2) = "[-]"
                temp_Tab(7, 1) = "F(u)" : temp_Tab(7, 2) = "[N]"
                temp_Tab(8, 1) = "F(o)" : temp_Tab(8, 2) = "[N]"
                temp_Tab(9, 1) = "σ(u)" : temp_Tab(9, 2) = "[N/mm²]"
                temp_Tab(10, 1) = "σ(o)" : temp_Tab(10, 2) = "[N/mm²]"
                temp_Tab(11, 1) = "N(Ende)" : temp_Tab(11, 2) = "[-]"
                temp_Tab(12, 1) = "ET(Reg,2500)" : temp_Tab(12, 2) = "[mm]"
                temp_Tab(13, 1) = "ET(MW,2500)" : temp_Tab(13, 2) = "[mm]"
                temp_Tab(14, 1) = "ET(Ende)" : temp_Tab(14, 2) = "[mm]"

                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title = "ET(dyn) [mm]"
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
                F_VA_main.VA_LabelChart_AbkV_ZF.Text = "ET(dyn)-Diagramm"
                F_VA_main.VA_LabelDataGrid_AbkV_ZF.Text = "Probekörper :"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(0).HeaderText = "N [-]"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(1).HeaderText = "ET(dyn) [mm]"
                ' The selection is cleared before the items so that no stale selection survives
                ' the emptied list.
                F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
                F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0

            Case 2

                'Textzuweißung 
                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"
                F_VA_main.Button4.Text = "ET(dyn)-Chart"

                'Grafiken
                F_VA_main.TabControl_1.TabPages(0).Text = "Vertical load"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart1.Series.Clear()

                F_VA_main.TabControl_2.TabPages(0).Text = "ET(dyn)"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "ET(dyn) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages(0).Text = "Vertical deformation"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regression parameters"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Deformation s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart3.Series.Clear()

                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "ET(dyn) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Unit"

                temp_Tab(1, 1) = "TS Name" : temp_Tab(1, 2) = "[-]"
                temp_Tab(2, 1) = "TS Heigth" : temp_Tab(2, 2) = "[mm]"
                temp_Tab(3, 1) = "TS.-diameter" : temp_Tab(3, 2) = "[mm]"
                temp_Tab(4, 1) = "Bulk density" : temp_Tab(4, 2) = "[g/cm³]"
                temp_Tab(5, 1) = "T" : temp_Tab(5, 2) = "[°C]"
                temp_Tab(6, 1) = "LW-Bereich" : temp_Tab(6, 2) = "[-]"
                temp_Tab(7, 1) = "F(u)" : temp_Tab(7, 2) = "[N]"
                temp_Tab(8, 1) = "F(o)" : temp_Tab(8, 2) = "[N]"
                temp_Tab(9, 1) = "σ(u)" : temp_Tab(9, 2) = "[N/mm²]"
                temp_Tab(10, 1) = "σ(o)" : temp_Tab(10, 2) = "[N/mm²]"
                temp_Tab(11, 1) = "N(End)" : temp_Tab(11, 2) = "[-]"
                temp_Tab(12, 1) = "ET(Reg,2500)" : temp_Tab(12, 2) = "[mm]"
                temp_Tab(13, 1) = "ET(MV,2500)" : temp_Tab(13, 2) = "[mm]"
                temp_Tab(14, 1) = "ET(End)" : temp_Tab(14, 2) = "[mm]"

                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title = "ET(dyn) [mm]"
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
                F_VA_main.VA_LabelChart_AbkV_ZF.Text = "ET(dyn)-Chart"
                F_VA_main.VA_LabelDataGrid_AbkV_ZF.Text = "Test sample :"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(0).HeaderText = "N [-]"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(1).HeaderText = "ET(dyn) [mm]"
                F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
                F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0

        End Select


        ' A count of zero in (0,0) means no load-cycle range has been set yet, so one default row
        ' is created. An existing range is kept across reloads because the ReDim only runs in this
        ' branch.
        If VA_MWD_LW_Bereich(0, 0) = 0 Then
            ReDim VA_MWD_LW_Bereich(1, 3)
            VA_MWD_LW_Bereich(0, 0) = 1
            VA_MWD_LW_Bereich(1, 1) = 5
            VA_MWD_LW_Bereich(1, 2) = 13
            VA_MWD_LW_Bereich(1, 3) = 15

        End If


        ' These defaults overwrite whatever the user had entered before the form was reloaded.
        F_VA_main.StB_Check_Frequenz.Checked = True
        F_VA_main.StB_Check_Temperatur.Checked = True
        F_VA_main.StB_CheckLWBereich.Checked = True
        F_VA_main.StB_TextBox_Frequenz.Text = "5"
        F_VA_main.StB_TextBox_Temperatur.Text = "50"

        'Ergebnliszusammenfassung Einzelversuch
        '-------------------------------------------
        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 14

        ' Grid row i-1 receives temp_Tab row i. Label and unit cells are grey and read-only, and
        ' the value cell is emptied so no result from an earlier specimen remains.
        For i = 1 To 14
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).Value = temp_Tab(i, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(0).ReadOnly = True

            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Nothing

            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).Value = temp_Tab(i, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(2).ReadOnly = True
        Next i
        ' ReDim without Preserve clears every earlier summary entry. Row 0 ends up with (0,2) = 14
        ' columns and (0,1) = 0, which the other methods read as the number of stored specimens.
        ' Rows 1 and 2 then take the labels and units.
        ReDim VA_AWG_ZF_Erg(2, 14)
        VA_AWG_ZF_Erg(0, 2) = 14

        ' The first two grid rows are headers (labels, units). Later methods take RowCount - 2 as
        ' the number of specimen rows.
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 14


        For i = 1 To 14
            VA_AWG_ZF_Erg(1, i) = temp_Tab(i, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Value = temp_Tab(i, 1)

            VA_AWG_ZF_Erg(2, i) = temp_Tab(i, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Value = temp_Tab(i, 2)
        Next i


        ' The 14 view flags are reset to 1 only when the stored length marker is not 14, so a
        ' column selection the user already made survives a reload.
        If VA_AWG_ZF_Erg_Ansicht(0) <> 14 Then
            ReDim VA_AWG_ZF_Erg_Ansicht(14)
            VA_AWG_ZF_Erg_Ansicht(0) = 14
            For i = 1 To 14
                VA_AWG_ZF_Erg_Ansicht(i) = 1
            Next i
        End If

        ' Called only after the flags array is guaranteed to hold 14 entries.
        Call VA_AWG_ZF_Ansicht(0, 0, F_VA_main)


        ' Both history slots are zeroed, so the next panel switch matches no case when hiding and
        ' only shows panel 1.
        VA_Panel_Ansicht(2) = 0
        VA_Panel_Ansicht(1) = 0


        Call VA_zSEV_GUI_Ansicht(F_VA_main, 1)

        ' Only reading a file is possible at first. The later steps start disabled.
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False

        '-------------------------------------------

    End Sub


    ''' <summary>
    ''' Keeps a two-slot history in VA_Panel_Ansicht: slot 1 is the panel to hide and slot 2 the
    ''' panel to show. Hiding runs before showing, which matters for panels 3 and 4: they share
    ''' StB_Panel_ErgZF, so a switch from 3 to 4 hides it and then shows it again instead of leaving
    ''' it hidden. Selecting the current panel again simply hides and re-shows it. A value outside 1
    ''' to 4 changes nothing in that step.
    ''' </summary>
    Public Sub VA_zSEV_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, temp_Panael_neu As Integer)

        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        VA_Panel_Ansicht(2) = temp_Panael_neu

        'Deaktivieren des gegenwärtigen Panel
        '-------------------------------------
        Select Case VA_Panel_Ansicht(1)

            Case 1
                'Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False


            Case 2
                'Auswertung
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False
                F_VA_main.Button2.BackColor = Color.Gainsboro

            Case 3
                'Ergebniszusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = Color.Gainsboro

            Case 4
                'Ergebniszusammenfassung
                F_VA_main.Panel_TSRST_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button4.BackColor = Color.Gainsboro


        End Select
        'Anzeigen des gewählten Panel
        '----------------------------
        Select Case VA_Panel_Ansicht(2)

            Case 1
                'Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"
                F_VA_main.Button1.BackColor = Color.LightGreen

            Case 2
                'Auswertung
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = Color.LightGreen


            Case 3
                'Ergebniszusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Color.LightGreen

            Case 4
                'Ergebniszusammenfassung
                F_VA_main.Panel_TSRST_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button4.BackColor = Color.LightGreen

        End Select

    End Sub


#End Region

#Region "Auswertung"

    ''' <summary>
    ''' With temp_index 1 it clears the result and regression grids and redraws all three charts
    ''' from VA_MWD_Rohdaten (only rows whose column 2 lies in the selected range) and from
    ''' VA_MWD_Daten_long. With temp_index 2 it redraws Chart1 and Chart3 from every row of
    ''' VA_MWD_Daten and leaves Chart2 untouched.
    ''' </summary>
    Public Sub VA_zSEV_DIA_MWD(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)

        'Dieses Unterprogramm erstellt ein Diagramm für Messewertedatei

        Dim i As Integer

        ' Index 1 of each array holds a minimum and index 2 a maximum. Minimum(1) and Minimum(2)
        ' are the first and last matching row numbers, not values.
        Dim temp_t(2) As Double
        Dim Minimum(2) As Long
        Dim temp_D(2) As Double

        'Standardwerte im Datagrid "Ergebnisse" löschen
        If temp_index = 1 Then
            ' Only result rows 0 to 11 are cleared; rows 12 and 13 keep their earlier values until
            ' VA_zSEV_Auswertung writes them.
            For i = 1 To 12
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Nothing
            Next i

            'Diagramm löschen
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()

        End If


        If temp_index = 1 Then

            ' The configuration row selected here decides, through its column 5, how many
            ' deformation channels Chart3 shows.
            Dim temp_AxisPM As Integer = CType(VA_PM_config(0, 3), Integer)

            Dim a As Integer
            Dim temp_1 As Long


            ' Start values for the time range: 1000 for the minimum and 0 for the maximum. If
            ' every selected time exceeds 1000, the minimum stays at 1000.
            temp_t(1) = 1000
            temp_t(2) = 0

            temp_1 = 0

            'Maximum und Minimum Grenzwerte ermitteln
            For a = 1 To VA_MWD_Rohdaten(0, 0)

                ' Column 2 is converted to Long and compared inclusively with the range bounds
                ' VA_MWD_Para(3) and VA_MWD_Para(4).
                temp_1 = CType(VA_MWD_Rohdaten(a, 2), Long)

                If temp_1 >= VA_MWD_Para(3) And temp_1 <= VA_MWD_Para(4) Then

                    If Minimum(1) = 0 Then
                        Minimum(1) = a
                    End If

                    ' Every row from the first to the last match is plotted later, including rows
                    ' in between whose column 2 falls outside the range.
                    Minimum(2) = a


                    If temp_t(2) < VA_MWD_Rohdaten(a, 1) Then
                        ' The bound is rounded to 0.1 and widened by one step. For example, a time
                        ' of 12.34 gives Round(123.4) = 123, plus 1 gives 124, so the maximum is
                        ' 12.4. The same time gives a minimum of 12.2.
                        temp_t(2) = ((Round(VA_MWD_Rohdaten(a, 1) * 10) + 1) / 10)
                    End If

                    If temp_t(1) > VA_MWD_Rohdaten(a, 1) Then
                        temp_t(1) = ((Round(VA_MWD_Rohdaten(a, 1) * 10) - 1) / 10)
                    End If

                End If

            Next a
            ' In a single-line If, every statement after the colons belongs to the condition. With
            ' no matching row, the plot loops run from 0 to -1 and add no points, and a NaN bound
            ' lets the chart scale that axis automatically.
            If Minimum(1) = 0 Then Minimum(2) = -1 : temp_t(1) = Double.NaN : temp_t(2) = Double.NaN

            'Ergebniszusammenfassung
            '--------------------------------
            F_VA_main.DataGrid_RegPara_1.RowCount = 7

            ' Rows 0 to 5 are labelled a(1) to a(6) and row 6 is R². All value cells start empty.
            For a = 1 To 6
                F_VA_main.DataGrid_RegPara_1.Rows(a - 1).Cells(0).Value = "a(" & a & ")"
                F_VA_main.DataGrid_RegPara_1.Rows(a - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_1.Rows(a - 1).Cells(1).Value = Nothing
            Next a

            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(1).Value = Nothing

            '--------------------------------
            'Diagramm "MWD,t" erstellen 
            '-----------------------------
            F_VA_main.Chart1.Series.Clear()
            ' The series is added under the name "0" and renamed right after, according to the
            ' language.
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()

            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_t(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_t(2)

            ' The x values are the times in column 1 and the y values come from column 4 of the
            ' raw data.
            For a = Minimum(1) To Minimum(2)
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Rohdaten(a, 1), VA_MWD_Rohdaten(a, 4))
            Next a


            'Ergebniszusammenfassung
            '--------------------------------
            F_VA_main.DataGrid_RegPara_3.RowCount = 7

            For a = 1 To 6
                F_VA_main.DataGrid_RegPara_3.Rows(a - 1).Cells(0).Value = "a(" & a & ")"
                F_VA_main.DataGrid_RegPara_3.Rows(a - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_3.Rows(a - 1).Cells(1).Value = Nothing
            Next a

            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(1).Value = Nothing

            '--------------------------------
            'Diagramm "MWD,t" erstellen 
            '-----------------------------

            F_VA_main.Chart3.Series.Clear()

            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = temp_t(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_t(2)


            ' A value of 2 or 4 plots two channels (columns 15 and 16), and 3 or 5 plots three
            ' (columns 15 to 17). Any other value leaves Chart3 empty with its axes as before.
            If VA_PM_config(temp_AxisPM, 5) = 2 Or VA_PM_config(temp_AxisPM, 5) = 4 Then

                ' The y range starts inverted at 1000 and -1000 so that the first data value
                ' replaces both bounds.
                temp_D(1) = 1000
                temp_D(2) = -1000

                'Maximum und Minimum Grenzwerte ermitteln
                For a = Minimum(1) To Minimum(2)

                    ' The bounds are rounded to 0.001 and widened by one step. For example, 0.1234
                    ' gives a maximum of 0.124 and a minimum of 0.122.
                    For a_1 = 15 To 16

                        If temp_D(2) < VA_MWD_Rohdaten(a, a_1) Then
                            temp_D(2) = ((Round(VA_MWD_Rohdaten(a, a_1) * 1000) + 1) / 1000)
                        End If

                        If temp_D(1) > VA_MWD_Rohdaten(a, a_1) Then
                            temp_D(1) = ((Round(VA_MWD_Rohdaten(a, a_1) * 1000) - 1) / 1000)
                        End If
                    Next a_1

                Next a


                For a = 1 To 2

                    ' Series a-1 plots column 14+a, so channel 1 uses column 15.
                    F_VA_main.Chart3.Series.Add(CType(a - 1, String))
                    F_VA_main.Chart3.Series(a - 1).ChartType = SeriesChartType.Line
                    F_VA_main.Chart3.Series(a - 1).BorderWidth = 2
                    F_VA_main.Chart3.Series(a - 1).Points.Clear()

                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart3.Series(a - 1).Name = "IWA_" & a
                        Case 2
                            F_VA_main.Chart3.Series(a - 1).Name = "IDTV_" & a
                    End Select


                    For a_1 = Minimum(1) To Minimum(2)
                        F_VA_main.Chart3.Series(a - 1).Points.AddXY(VA_MWD_Rohdaten(a_1, 1), VA_MWD_Rohdaten(a_1, 14 + a))
                    Next a_1
                Next a

                ' Without matching rows, the range loop never ran and the inverted start values
                ' would remain, so they are replaced by NaN for automatic scaling.
                If Minimum(1) = 0 Then temp_D(1) = Double.NaN : temp_D(2) = Double.NaN
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_D(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_D(2)
            End If

            If VA_PM_config(temp_AxisPM, 5) = 3 Or VA_PM_config(temp_AxisPM, 5) = 5 Then

                temp_D(1) = 1000
                temp_D(2) = -1000


                'Maximum und Minimum Grenzwerte ermitteln
                For a = Minimum(1) To Minimum(2)

                    For a_1 = 15 To 17

                        If temp_D(2) < VA_MWD_Rohdaten(a, a_1) Then
                            temp_D(2) = ((Round(VA_MWD_Rohdaten(a, a_1) * 1000) + 1) / 1000)
                        End If

                        If temp_D(1) > VA_MWD_Rohdaten(a, a_1) Then
                            temp_D(1) = ((Round(VA_MWD_Rohdaten(a, a_1) * 1000) - 1) / 1000)
                        End If
                    Next a_1

                Next a

                For a = 1 To 3

                    F_VA_main.Chart3.Series.Add(CType(a - 1, String))
                    F_VA_main.Chart3.Series(a - 1).ChartType = SeriesChartType.Line
                    F_VA_main.Chart3.Series(a - 1).BorderWidth = 2
                    F_VA_main.Chart3.Series(a - 1).Points.Clear()

                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart3.Series(a - 1).Name = "IWA_" & a
                        Case 2
                            F_VA_main.Chart3.Series(a - 1).Name = "IDTV_" & a
                    End Select
                    For a_1 = Minimum(1) To Minimum(2)
                        F_VA_main.Chart3.Series(a - 1).Points.AddXY(VA_MWD_Rohdaten(a_1, 1), VA_MWD_Rohdaten(a_1, 14 + a))
                    Next a_1
                Next a

                If Minimum(1) = 0 Then temp_D(1) = Double.NaN : temp_D(2) = Double.NaN
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_D(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_D(2)
            End If

            'Ergebniszusammenfassung
            '--------------------------------
            F_VA_main.DataGrid_RegPara_2.RowCount = 7

            For a = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows(a - 1).Cells(0).Value = "a(" & a & ")"
                F_VA_main.DataGrid_RegPara_2.Rows(a - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows(a - 1).Cells(1).Value = Nothing
            Next a

            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = Nothing

            '--------------------------------
            'Diagramm "t,dicke" erstellen 
            '-----------------------------
            F_VA_main.Chart2.Series.Clear()

            ' Both axes start at 0. The x maximum is the last row's load cycle rounded up to the
            ' next full thousand, so the last row is taken as the largest N. For example, 2350
            ' gives 2350 \ 1000 = 2, plus 1, times 1000 = 3000, and exactly 3000 gives 4000.
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = 0

            'Maximaler Wert von N ermitteln
            temp_D(2) = Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1) \ 1000 + 1, 0) * 1000
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_D(2)

            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart2.Series(0).BorderWidth = 2
            F_VA_main.Chart2.Series(0).Points.Clear()
            F_VA_main.Chart2.Series(0).Name = "ET(dyn)"

            ' Row count comes from (0,0). Column 1 is plotted as load cycles against column 4 as
            ' ET(dyn), and this series stays at index 0 for the regression curve added later.
            For a = 1 To VA_MWD_Daten_long(0, 0)

                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten_long(a, 1), VA_MWD_Daten_long(a, 4))

            Next a

        End If

        'Diagramm Kraft("t") im 2D-Diagramm
        '----------------------------------
        If temp_index = 2 Then


            ' The condensed data in VA_MWD_Daten is plotted without any range filter; its row
            ' count is in (0,0).
            Dim a As Integer


            temp_t(1) = 1000
            temp_t(2) = 0

            'Maximum und Minimum Grenzwerte ermitteln
            For a = 1 To VA_MWD_Daten(0, 0)

                ' The same 0.1 rounding and widening as for the raw data; the resulting time range
                ' is shared by Chart1 and Chart3.
                If temp_t(2) < VA_MWD_Daten(a, 1) Then
                    temp_t(2) = ((Round(VA_MWD_Daten(a, 1) * 10) + 1) / 10)
                End If

                If temp_t(1) > VA_MWD_Daten(a, 1) Then
                    temp_t(1) = ((Round(VA_MWD_Daten(a, 1) * 10) - 1) / 10)
                End If

            Next a

            'Diagramm "MWD,t" erstellen fpr F(t)
            '-----------------------------------
            F_VA_main.Chart1.Series.Clear()
            ' The load series uses column 4 against the time in column 1.
            F_VA_main.Chart1.Series.Add(CType(0, String))
            F_VA_main.Chart1.Series(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()

            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_t(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_t(2)

            For a = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(a, 1), VA_MWD_Daten(a, 4))
            Next a

            '--------------------------------
            'Diagramm "MWD,t(v)" erstellen 
            '-----------------------------
            F_VA_main.Chart3.Series.Clear()
            F_VA_main.Chart3.Series.Add(CType(0, String))
            F_VA_main.Chart3.Series(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart3.Series(0).BorderWidth = 2
            F_VA_main.Chart3.Series(0).Points.Clear()
            F_VA_main.Chart3.Series(0).Name = "s(v)"


            'Maximales Messintervall des Kraftweges ermitteln

            'Maximum und Minimum Grenzwerte ermitteln
            temp_D(1) = 1000
            ' Column 7 is plotted as s(v), with the y range rounded to 0.001 and widened by one
            ' step.
            temp_D(2) = -1000

            For a = 1 To VA_MWD_Daten(0, 0)

                If temp_D(2) < VA_MWD_Daten(a, 7) Then
                    temp_D(2) = ((Round(VA_MWD_Daten(a, 7) * 1000) + 1) / 1000)
                End If

                If temp_D(1) > VA_MWD_Daten(a, 7) Then
                    temp_D(1) = ((Round(VA_MWD_Daten(a, 7) * 1000) - 1) / 1000)
                End If

            Next a

            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_D(1)
            F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_D(2)

            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = temp_t(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_t(2)

            ' The Double loop variable is converted to an index on each access.
            For a_1 As Double = 1 To VA_MWD_Daten(0, 0)

                F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten(a_1, 1), VA_MWD_Daten(a_1, 7))
            Next a_1
        End If

    End Sub


    ''' <summary>
    ''' Fits ET = a·N^b over rows with 0 &lt; N ≤ 2500 by taking log10 of both columns, fitting a
    ''' straight line, and converting back. It needs at least 10 such rows; otherwise temp_Error is
    ''' set to 1 and the grid and chart are left unchanged. It writes a, b and R² into
    ''' DataGrid_RegPara_2, which later steps read back, and adds a red regression curve as series 1
    ''' of Chart2.
    ''' </summary>
    Public Sub VA_zSEV_Impulskriechkurve_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        '23.07.2021 Hinzufügen

        Dim CompPara(1, 2) As Double
        ' Each array is resized below to the number of qualifying rows, with index 0 unused.
        Dim temp_t(1) As Double
        Dim temp_K(1) As Double
        Dim temp_Reg_K(1) As Double

        ' Used twice: first to count the qualifying rows, then as the fill index in the second
        ' pass.
        Dim Minimum As Integer

        Dim temp_ET(1) As Double
        Dim temp_Reg As Double
        Dim a As Double
        Minimum = 0


        ' The first pass only counts, so that the arrays can be sized exactly before filling.
        For a = 1 To VA_MWD_Daten_long(0, 0)
            If VA_MWD_Daten_long(a, 1) > 0 And VA_MWD_Daten_long(a, 1) <= 2500 Then
                Minimum = Minimum + 1
            End If
        Next a


        ' Fewer than ten points in the fitting range are rejected as too few for a regression.
        If Minimum < 10 Then
            temp_Error = 1
            Exit Sub
        End If


        ReDim CompPara(Minimum, 2)
        ReDim temp_t(Minimum)
        ReDim temp_K(Minimum)
        ReDim temp_Reg_K(Minimum)

        Minimum = 0


        ' The second pass uses the same filter as the first, so the count matches the array size.
        For a = 1 To VA_MWD_Daten_long(0, 0)
            If VA_MWD_Daten_long(a, 1) > 0 And VA_MWD_Daten_long(a, 1) <= 2500 Then

                Minimum = Minimum + 1
                CompPara(Minimum, 1) = VA_MWD_Daten_long(a, 1)
                CompPara(Minimum, 2) = VA_MWD_Daten_long(a, 4)

            End If
        Next a

        ' A log-log transform makes the power law linear. Load cycles are always positive here,
        ' but an ET value of zero or below yields a non-finite logarithm.
        For a = 1 To Minimum

            temp_t(a) = Math.Log10(CompPara(a, 1))
            temp_K(a) = Math.Log10(CompPara(a, 2))

        Next a

        ReDim temp_ET(3)

        ' The line below evaluates the fit as temp_ET(1)·x + temp_ET(2), so after this call index
        ' 1 holds the slope and index 2 the intercept in log space.
        Call Reg_Poly(Minimum, 1, temp_t, temp_K, temp_ET)

        ReDim temp_Reg_K(Minimum)

        For a = 1 To Minimum

            ' Fitted log ET at each point, used only for R².
            temp_Reg_K(a) = temp_ET(1) * temp_t(a) + temp_ET(2)

        Next a


        ' R² is measured on the logarithms, not on the original ET values.
        temp_ET(0) = R_quad(temp_K, temp_Reg_K, Minimum)

        ' Index 3 briefly holds the slope so that indexes 1 and 2 can be swapped into factor and
        ' exponent.
        temp_ET(3) = temp_ET(1)

        ' The factor is 10 raised to the intercept. For example, an intercept of -1 with a slope
        ' of 0.3 gives a = 0.1 and b = 0.3, so ET at N = 2500 is 0.1·2500^0.3, about 1.045.
        temp_ET(1) = 10 ^ temp_ET(2)

        temp_ET(2) = temp_ET(3)

        For a = 1 To 2

            ' Row 0 takes the factor and row 1 the exponent, both rounded to 6 decimals. Since
            ' VA_zSEV_Auswertung and VA_zSEV_DIA_Erg read these cells back, they work with the
            ' rounded values.
            F_VA_main.DataGrid_RegPara_2.Rows(a - 1).Cells(1).Value = Round(temp_ET(a), 6)
        Next a

        ' R² is stored as text with three decimals in the number format of the current culture.
        F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = temp_ET(0).ToString("n3")


        ' Series 0 comes from VA_zSEV_DIA_MWD. A repeated fit reuses series 1 instead of adding
        ' another.
        If F_VA_main.Chart2.Series.Count = 1 Then
            F_VA_main.Chart2.Series.Add(1)
        Else
            F_VA_main.Chart2.Series(1).Points.Clear()
        End If


        F_VA_main.Chart2.Series(1).ChartType = SeriesChartType.Line
        F_VA_main.Chart2.Series(1).BorderWidth = 2
        F_VA_main.Chart2.Series(1).Color = Color.Red
        F_VA_main.Chart2.Series(1).Name = "Regression"

        'Stützstellen eintragen 
        '---------------------
        For a = 1 To 2500
            ' The curve is sampled at every whole load cycle from 1 to 2500, giving 2500 points.
            temp_Reg = temp_ET(1) * a ^ temp_ET(2)
            F_VA_main.Chart2.Series(1).Points.AddXY(a, temp_Reg)

        Next a


    End Sub


    ''' <summary>
    ''' Fills the value column of the result grid for the current specimen. Because the form is a
    ''' reference type, ByVal still changes it. The regression values are taken from
    ''' DataGrid_RegPara_2, so VA_zSEV_Impulskriechkurve_bestimmen must run first; if those cells
    ''' are empty they convert to 0 and ET(Reg,2500) shows 0. temp_Error is never set here.
    ''' </summary>
    Public Sub VA_zSEV_Auswertung(ByVal F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        Dim temp_2 As String
        Dim temp_Om_1 As Double


        Dim i As Integer

        ' A specimen without a name gets "PK_" plus the stored count plus one. + binds tighter
        ' than &, so a count of 3 gives "PK_4".
        If VA_MWD_PKDat(1) = Nothing Or VA_MWD_PKDat(1) = "" Then
            temp_2 = "PK_" & VA_AWG_ZF_Erg(0, 1) + 1

' If the generated name equals a stored name (summary rows 3 onward), a "1" is appended, for
' example "PK_41", and the scan restarts from the first name until the name is unique.
FEHLER:     For i = 1 To VA_AWG_ZF_Erg(0, 1)

                If temp_2 = VA_AWG_ZF_Erg(2 + i, 1) Then
                    temp_2 = temp_2 & "1"
                    GoTo FEHLER
                End If
            Next i


            VA_MWD_PKDat(1) = temp_2


        End If

        ' The row indexes follow the temp_Tab order from the form load: 0 name, 1 height, 2
        ' diameter, 3 density, 4 temperature, 5 load-cycle range.
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)


        Dim temp_Ma As Double
        Dim temp_Mi As Double

        temp_Ma = VA_MWD_PKDat(3)
        temp_Mi = VA_MWD_PKDat(4)

        F_VA_main.VA_AWT_DataGrid_Erg.Rows(1).Cells(1).Value = VA_MWD_PKDat(3)
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(2).Cells(1).Value = VA_MWD_PKDat(4)
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(3).Cells(1).Value = VA_MWD_PKDat(2)


        F_VA_main.VA_AWT_DataGrid_Erg.Rows(4).Cells(1).Value = VA_MWD_Para(2)

        Select Case Prog_SPN_index

            Case 1
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(5).Cells(1).Value = "von " & VA_MWD_Para(3) & " bis " & VA_MWD_Para(4)

            Case 2
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(5).Cells(1).Value = "at " & VA_MWD_Para(3) & " to " & VA_MWD_Para(4)

        End Select


        Dim temp_F, temp_Fu As Double
        Dim temp_t As Long
        Dim temp_r As Double
        Dim temp_E0, temp_Ne As Double
        Dim temp_sV As Double

        Dim temp_z As Integer


        'Last Ermitteln
        '----------------
        temp_F = 0
        ' The lower and upper loads are the means of columns 3 and 2 over every row of
        ' VA_MWD_Daten_long. With zero rows, the Double division gives NaN.
        temp_Fu = 0

        For temp_z = 1 To VA_MWD_Daten_long(0, 0)
            temp_F = temp_F + VA_MWD_Daten_long(temp_z, 2)
            temp_Fu = temp_Fu + VA_MWD_Daten_long(temp_z, 3)
        Next temp_z
        'Belastung(u) und Belastungsobergrenze bestimmen
        temp_Mi = (temp_Fu / VA_MWD_Daten_long(0, 0))
        temp_Ma = (temp_F / VA_MWD_Daten_long(0, 0))
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(6).Cells(1).Value = temp_Mi.ToString("n0")
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(7).Cells(1).Value = temp_Ma.ToString("n0")

        'Spannung Ermitteln
        '-------------------
        temp_r = (((PI) / 4) * (VA_MWD_PKDat(5) ^ 2))
        ' The stresses divide those mean loads by the circular area π/4·d², with d taken from
        ' VA_MWD_PKDat(5). For example, d = 100 gives about 7853.98, so 5000 N gives about 0.637
        ' N/mm².
        temp_E0 = temp_Mi / temp_r
        'Spannung (obere)
        temp_Ne = temp_Ma / temp_r



        F_VA_main.VA_AWT_DataGrid_Erg.Rows(8).Cells(1).Value = temp_E0.ToString("n3")
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(9).Cells(1).Value = temp_Ne.ToString("n3")

        'Letzte Lastwechsel
        '------------------
        temp_t = CType(VA_MWD_Daten_long((VA_MWD_Daten_long(0, 0)), 1), Long)


        ' The last row's load cycle is converted to Long (rounded to a whole number) and shown as
        ' N(Ende).
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(10).Cells(1).Value = Round(temp_t, 0)

        'Vertikalen Verformung
        Dim temp_sV21 As Double

        ' ET(Ende) is column 4 of the last row, shown with three decimals.
        temp_sV21 = VA_MWD_Daten_long((VA_MWD_Daten_long(0, 0)), 4)

        F_VA_main.VA_AWT_DataGrid_Erg.Rows(13).Cells(1).Value = temp_sV21.ToString("n3")

        Dim temp_Para_1, temp_Para_2 As Double


        ' The fitted factor and exponent are read back from the regression grid, not recomputed.
        temp_Para_1 = F_VA_main.DataGrid_RegPara_2.Rows(0).Cells(1).Value
        temp_Para_2 = F_VA_main.DataGrid_RegPara_2.Rows(1).Cells(1).Value

        ' The fit is evaluated at N = 2500. For example, a = 0.1 and b = 0.3 give about 1.045.
        temp_sV = temp_Para_1 * 2500 ^ temp_Para_2
        F_VA_main.VA_AWT_DataGrid_Erg.Rows(11).Cells(1).Value = temp_sV.ToString("n3")


        ' The measured value at 2500 is only shown when the test reached at least 2499 cycles. It
        ' is the column 4 value of the first row whose N is 2499 or more; otherwise the cell stays
        ' empty.
        If temp_t >= 2499 Then
            For temp_z = 1 To VA_MWD_Daten_long(0, 0)
                If VA_MWD_Daten_long(temp_z, 1) >= 2499 Then
                    temp_Om_1 = VA_MWD_Daten_long(temp_z, 4) 'Verformung
                    Exit For
                End If
            Next temp_z

            F_VA_main.VA_AWT_DataGrid_Erg.Rows(12).Cells(1).Value = temp_Om_1.ToString("n3")

        Else

            temp_Om_1 = 0
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(12).Cells(1).Value = Nothing

        End If


    End Sub


    ''' <summary>
    ''' Redraws the result chart with the measured ET(dyn) curve in blue and the regression curve in
    ''' red. It reads the factor and exponent from DataGrid_RegPara_2, so the fit must have run
    ''' first; empty cells give a flat zero curve.
    ''' </summary>
    Public Sub VA_zSEV_DIA_Erg(ByRef F_VA_main As F_VA_main_)

        Dim temp_Reg As Double

        Dim temp_Max(2) As Double


        'Diagramm löschen
        F_VA_main.VA_AWT_chart_Erg.Series.Clear()

        'Diagramm "Ist-Stauchung(t)" Ermitteln
        '---------------------------------------
        F_VA_main.VA_AWT_chart_Erg.Series.Add(CType(0, String))
        F_VA_main.VA_AWT_chart_Erg.Series(0).ChartType = SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(0).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(0).Color = Color.Blue
        F_VA_main.VA_AWT_chart_Erg.Series(0).Name = "ET(dyn)"

        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = 0

        'Maximaler Wert von N ermitteln
        temp_Max(2) = Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1) \ 1000 + 1, 0) * 1000
        ' Same upper bound rule as Chart2: the last row's N rounded up to the next full thousand.
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = temp_Max(2)


        'Stützstellen eintragen 
        '---------------------
        For a = 1 To VA_MWD_Daten_long(0, 0)

            F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(VA_MWD_Daten_long(a, 1), VA_MWD_Daten_long(a, 4))

        Next a


        'Regressionsparameter 
        Dim temp_Para(2) As Double

        ' The values in these cells were already rounded to six decimals when the fit wrote them.
        temp_Para(1) = F_VA_main.DataGrid_RegPara_2.Rows(0).Cells(1).Value
        temp_Para(2) = F_VA_main.DataGrid_RegPara_2.Rows(1).Cells(1).Value

        ' The chart was cleared above and has exactly one series, so the Add branch is the one
        ' that runs.
        If F_VA_main.VA_AWT_chart_Erg.Series.Count = 1 Then
            F_VA_main.VA_AWT_chart_Erg.Series.Add(1)
        Else
            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.Clear()
        End If

        F_VA_main.VA_AWT_chart_Erg.Series(1).ChartType = SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(1).Color = Color.Red
        F_VA_main.VA_AWT_chart_Erg.Series(1).Name = "Regression"

        'Stützstellen eintragen 
        '---------------------
        For a = 1 To 2500
            ' The curve is sampled at every whole load cycle from 1 to 2500.
            temp_Reg = temp_Para(1) * a ^ temp_Para(2)
            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(a, temp_Reg)

        Next a

    End Sub


    ''' <summary>
    ''' Stores the current specimen's VA_MWD_Daten_long and VA_MWD_PKDat under its name, then
    ''' rebuilds the summary chart from every stored specimen. The name comes from VA_MWD_PKDat(1),
    ''' which VA_zSEV_Auswertung fills when it is empty.
    ''' </summary>
    Public Sub VA_zSEV_ZF_hinzufuegen_ET(ByRef F_VA_main As F_VA_main_)
        '--------------zSEV zusammenfassen ------------eingeführt am, 03.04.2025---------------------------------------------------------------------
        ' hinzugefügt am 14.04.2025
        Dim temp_PK_bez As String

        temp_PK_bez = VA_MWD_PKDat(1)

        Call VA_AWG_zSEV_ErgE_speichern(VA_AWG_config(0, 0), temp_PK_bez, VA_MWD_Daten_long, VA_MWD_PKDat)

        Call VA_zSEV_ZF_Dia_ET(0, F_VA_main)

    End Sub

    ''' <summary>
    ''' Collects the names of all stored specimens from summary rows 3 onward and passes them, with
    ''' their count, to the delete routine. The error value it gets back is not examined.
    ''' </summary>
    Public Sub VA_zSEV_ErgE_loeschen()

        Dim Maximum As Integer
        Dim temp_I() As String


        Maximum = VA_AWG_ZF_Erg(0, 1)

        'Daten einlesen
        ReDim temp_I(Maximum)
        Dim temp_Error As Integer


        ' Name i sits in row 2+i because rows 1 and 2 hold the labels and units.
        For i = 1 To Maximum

            temp_I(i) = VA_AWG_ZF_Erg(2 + i, 1)

        Next i

        Call VA_AWG_zSEV_ErgE_loeschen(VA_AWG_config(0, 0), Maximum, temp_I, temp_Error)

    End Sub


    ''' <summary>
    ''' With temp_index 0 it rebuilds the summary chart and the specimen list, one series per stored
    ''' specimen. With temp_index 1 it loads the specimen selected in the combo box into the data
    ''' grid.
    ''' </summary>
    Public Sub VA_zSEV_ZF_Dia_ET(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)

        '-------------------------------------------------------------------
        'eingeführt am:  09.04.2025
        'Beschreibung: 
        'lädt die ET(dyn)-Zusammenfassung zSEV.
        Dim i As Integer
        Dim temp_PK_bez As String
        Dim temp_Error As Integer
        Dim temp_ET(1, 2) As Double
        Dim temp_Min(2) As Double

        If temp_index = 0 Then

            ' Start value for the x-axis maximum, used when every specimen ends below 20 cycles.
            temp_Min(1) = 20

            Dim temp_PK_Anzahl As Integer

            ' The specimen count comes from the grid rows after the two header rows, while the
            ' names come from VA_AWG_ZF_Erg rows 3 onward, so both must list the specimens in the
            ' same order.
            temp_PK_Anzahl = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2

            If temp_PK_Anzahl = 0 Then
                Exit Sub
            End If

            'Borddiagramm löschen
            F_VA_main.VA_ChartAbkV_ZF.Series.Clear()

            'Combobox löschen
            F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
            F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
            F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0

            For i = 1 To temp_PK_Anzahl

                ' The error value is reset for each specimen. A read failure ends the whole
                ' method, leaving earlier series drawn and the x-axis not updated.
                Dim temp_Number As Integer = 0

                temp_PK_bez = VA_AWG_ZF_Erg(2 + i, 1)

                Call VA_AWG_zSEV_ErgE_einlesen(VA_AWG_config(0, 0), temp_PK_bez, temp_ET, temp_Number)
                If temp_Number <> 0 Then
                    Exit Sub
                End If

                'Diagramm ausdrucken
                'Borddiagramm erstellen
                F_VA_main.VA_ChartAbkV_ZF.Series.Add(CType(i - 1, String))
                F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).ChartType = SeriesChartType.Line
                F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).BorderWidth = 2
                F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).Name = temp_PK_bez 'Probekörperbezeichnung
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Add(temp_PK_bez)


                ' temp_ET(0,0) holds the point count. Column 1 is plotted as load cycles against
                ' column 2 as ET(dyn).
                For j = 1 To temp_ET(0, 0)

                    F_VA_main.VA_ChartAbkV_ZF.Series(i - 1).Points.AddXY(temp_ET(j, 1), temp_ET(j, 2))

                Next j

                'Maximaler x-Achswert wird bestimmt
                If temp_Min(1) < temp_ET(temp_ET(0, 0), 1) Then

                    ' The axis only grows. For example, a specimen ending at 2600 raises it to
                    ' 3000, and a later one ending at 2800 keeps 3000.
                    temp_Min(1) = Round(temp_ET(temp_ET(0, 0), 1) \ 1000 + 1, 0) * 1000
                End If

            Next i

            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Minimum = 0

            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Maximum = temp_Min(1)

        End If

        If temp_index = 1 Then

            'Einlesen einer ET(dyn)-Datei

            temp_PK_bez = F_VA_main.VA_ComboBox_AbkV_ZF.SelectedItem

            ' temp_Error starts at 0 so that only a failure reported by the read routine stops the
            ' grid fill.
            temp_Error = 0

            Call VA_AWG_zSEV_ErgE_einlesen(VA_AWG_config(0, 0), temp_PK_bez, temp_ET, temp_Error)

            If temp_Error <> 0 Then
                Exit Sub
            End If

            ' One grid row per point, with load cycles in the first column and ET(dyn) in the
            ' second.
            F_VA_main.VA_DataGridAbkV_ZF.RowCount = temp_ET(0, 0)

            For j = 1 To temp_ET(0, 0)

                F_VA_main.VA_DataGridAbkV_ZF.Rows(j - 1).Cells(0).Value = temp_ET(j, 1)
                F_VA_main.VA_DataGridAbkV_ZF.Rows(j - 1).Cells(1).Value = temp_ET(j, 2)
            Next j

        End If

    End Sub

    ''' <summary>
    ''' Copies every specimen row of the summary grid into ZALDETEC_VA_VD and then calls
    ''' Dok_Print_zSEV. Any runtime error jumps to FEHLER, sets temp_Error to 1 and reports error
    ''' 312. With no specimens it returns early without changing temp_Error.
    ''' </summary>
    Public Sub VA_zSEV_Drucken(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        ' hinzugefügt am 14.04.2025


        Dim Anzahl As Integer

        On Error GoTo FEHLER

        Anzahl = F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount - 2

        If Anzahl = 0 Then
            Exit Sub

        End If

        temp_Error = 0

        ' Row 0 holds the specimen count and the configuration value; rows 1 to Anzahl hold ten
        ' values each.
        ReDim ZALDETEC_VA_VD(Anzahl, 10)
        ZALDETEC_VA_VD(0, 0) = Anzahl
        ZALDETEC_VA_VD(0, 1) = VA_AWG_config(0, 0)

        For i = 1 To Anzahl

            ' Grid row 1+i is specimen i, because rows 0 and 1 are headers. By the temp_Tab order,
            ' grid columns 0 to 4 are name, height, diameter, density and temperature, and columns
            ' 8 to 12 are σ(u), σ(o), N(Ende), ET(Reg,2500) and ET(MW,2500).
            ZALDETEC_VA_VD(i, 1) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(0).Value
            ZALDETEC_VA_VD(i, 2) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(1).Value
            ZALDETEC_VA_VD(i, 3) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(2).Value
            ZALDETEC_VA_VD(i, 4) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(3).Value
            ZALDETEC_VA_VD(i, 5) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(4).Value
            ZALDETEC_VA_VD(i, 6) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(8).Value
            ZALDETEC_VA_VD(i, 7) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(9).Value
            ZALDETEC_VA_VD(i, 8) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(10).Value
            ZALDETEC_VA_VD(i, 9) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(11).Value
            ZALDETEC_VA_VD(i, 10) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1 + i).Cells(12).Value
        Next

        ' Printing starts only after every specimen row has been copied.
        Call Dok_Print_zSEV()

        Exit Sub

FEHLER:

        ' Any failure during the copy or the print ends here.
        temp_Error = 1
        Call E_VA_Error(312, Prog_SPN_index)
        Exit Sub


    End Sub

#End Region

End Module
