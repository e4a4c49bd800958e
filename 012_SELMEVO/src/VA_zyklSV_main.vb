Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports AD_0
''' <summary>
''' Supports one shear-stiffness evaluation on an F_VA_main_ form. Form_load sets captions, default
''' tables and grids. GUI_Ansicht switches between the three work panels. DIA_MWD plots raw or
''' prepared data. Reg_Schersteifigkeiten fits each enabled channel into VA_Reg_Koeff. Auswertung
''' turns the fits into 19 result values. Auswertung_Serie repeats prepare, fit and evaluate for
''' every block of a series. All routines share module-level arrays such as VA_MWD_Rohdaten,
''' VA_MWD_Daten, VA_MWD_Para, VA_Reg_Para and VA_Reg_Koeff.
''' </summary>
Module VA_zyklSV_main
#Region "Dialog"
    ''' <summary>
    ''' Sets the form up for this evaluation. It builds the 19-row result grid and the two-row
    ''' summary header from Txt_Tab, seeds default tables, opens panel 1 and enables only file
    ''' reading. DIA_MWD, Auswertung and Auswertung_Serie address result-grid rows 0 to 18 directly,
    ''' so they rely on the grid built here.
    ''' </summary>
    Sub VA_zyklSV_Schersteifigkeit_Form_load(ByRef F_VA_main As F_VA_main_)
        ' Only indices 1..19 and columns 1 and 2 are used: column 1 holds the label and column 2
        ' the unit.
        Dim Txt_Tab(19, 2) As String
        ' Everything is hidden first, and then only the controls this evaluation uses are shown
        ' again.
        SELMEVO_OBF_Steuerung.SELMEVO_OBF_Elemente_ausblenden(F_VA_main)
        ' Gainsboro marks a navigation button as not selected. GUI_Ansicht switches the active
        ' button to LightGreen and back to Gainsboro when another panel is chosen.
        F_VA_main.Button1.Visible = True
        F_VA_main.Button1.BackColor = Color.Gainsboro
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Color.Gainsboro
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Color.Gainsboro
        ' Each of the four tab controls belongs to one measuring channel: force, normal pressure,
        ' vertical deformation and horizontal deformation, in that order, matching Chart1 to
        ' Chart4 and DataGrid_RegPara_1 to _4.
        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.TabControl_3.Visible = True
        F_VA_main.TabControl_4.Visible = True
        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True
        '
        F_VA_main.StB_Button_HK_Para_uebernehmen.Enabled = False
        '
        Select Case Prog_SPN_index
            ' Index 1 is German and index 2 is English.
            Case 1
#Region "deutsch"
                '
                '                          *******************
                '                          *** Grundmenü   ***
                '                          *******************
                '
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"

                '
                '                          ******************************************************
                '                          *** Tabcontrrol (vertikale Kraft, Normaldruck, etc.) *** 
                '                          ******************************************************
                '
                F_VA_main.TabControl_1.TabPages.Item(0).Text = "vertikale Kraft"
                ' Page 1 of each tab control carries the regression caption. DIA_MWD fills the
                ' matching DataGrid_RegPara grid with rows a(1) to a(6) and R².
                F_VA_main.TabControl_1.TabPages.Item(1).Text = "Regressionsparameter"
                '
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                ' Chart1 later shows force over time: raw column 4, or prepared column 4, against
                ' column 1.
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                '
                F_VA_main.Chart1.Series.Clear()
                '
                '
                F_VA_main.TabControl_2.TabPages.Item(0).Text = "Normaldruck"
                ' Chart2 shows normal pressure, taken from column 5 of both the raw and the
                ' prepared data.
                F_VA_main.TabControl_2.TabPages.Item(1).Text = "Regressionsparameter"
                '
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Druck p [kPa]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                '
                F_VA_main.Chart2.Series.Clear()
                '
                '
                F_VA_main.TabControl_3.TabPages.Item(0).Text = "vertikale Verformung"
                ' Chart3 shows vertical deformation: raw columns 15 and 16 as two curves, or
                ' prepared column 7 as one curve.
                F_VA_main.TabControl_3.TabPages.Item(1).Text = "Regressionsparameter"
                '
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Verformung s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                '
                F_VA_main.Chart3.Series.Clear()
                '
                '
                F_VA_main.TabControl_4.TabPages.Item(0).Text = "horizontale Verformung"
                ' Chart4 shows horizontal deformation: raw columns 6 and 7 as two curves, or
                ' prepared column 6 as one curve.
                F_VA_main.TabControl_4.TabPages.Item(1).Text = "Regressionsparameter"
                '
                F_VA_main.Chart4.ChartAreas(0).AxisY.Title = "Verformung s(h) [mm]"
                F_VA_main.Chart4.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                '
                F_VA_main.Chart4.Series.Clear()
                '
                '
                '                          *******************************************************
                '                          *** Darstellung Ergebnisse (Schersteifigkeit IWA/IDTV) ***
                '                          *******************************************************
                '
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = True
                '
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Verformung s(h) [mm]"
                ' The result chart has two Y axes, s(h) on the primary and force on the secondary,
                ' sharing one time axis. Its series are cleared so curves from an earlier test do
                ' not stay under the new titles.
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Title = "Kraft F [N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                '
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                '
                '
                '                          ********************************************
                '                          *** Datagridview ergebnzusammenstellung   ***
                '                          ********************************************
                '
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(0).HeaderText = "Darst.-Grösse"
                ' Column 0 holds the label, column 1 the value and column 2 the unit. Only column
                ' 1 is later written by VA_zyklSV_Auswertung and read back by
                ' VA_zyklSV_Auswertung_Serie.
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(2).HeaderText = "Einheit"
                '
                Txt_Tab(1, 1) = "PK-Bez."
                ' Txt_Tab row k labels the value that VA_zyklSV_Auswertung stores in Erg(k). Row 1
                ' therefore captions VA_MWD_PKDat(1), and row 8 captions the force double
                ' amplitude rounded to one decimal.
                Txt_Tab(1, 2) = "[-]"
                '
                Txt_Tab(2, 1) = "T"
                Txt_Tab(2, 2) = "[°C]"
                '
                Txt_Tab(3, 1) = "f"
                Txt_Tab(3, 2) = "[Hz]"
                '
                Txt_Tab(4, 1) = "PK.-Höhe"
                Txt_Tab(4, 2) = "[mm]"
                '
                Txt_Tab(5, 1) = "PK.-Durchm."
                Txt_Tab(5, 2) = "[mm]"
                '
                Txt_Tab(6, 1) = "Raumdichte"
                Txt_Tab(6, 2) = "[g/cm³]"
                '
                Txt_Tab(7, 1) = "LW-Bereich"
                ' The row-7 value is the text returned by VA_LW_Bereich_Text, so it has no numeric
                ' unit.
                Txt_Tab(7, 2) = "[-]"
                '
                Txt_Tab(8, 1) = "ΔF"
                ' ΔF is taken from VA_Reg_Doppelamplitude(1), the force channel. A zero there
                ' makes VA_zyklSV_Auswertung stop with an error.
                Txt_Tab(8, 2) = "[N]"
                '
                Txt_Tab(9, 1) = "R² (F)"
                Txt_Tab(9, 2) = "[-]"
                '
                Txt_Tab(10, 1) = "p(Normal)"
                Txt_Tab(10, 2) = "[kPa]"
                '
                Txt_Tab(11, 1) = "R² (p)"
                Txt_Tab(11, 2) = "[-]"
                '
                Txt_Tab(12, 1) = "Δs(v)"
                Txt_Tab(12, 2) = "[mm]"
                '
                Txt_Tab(13, 1) = "R² (sv)"
                Txt_Tab(13, 2) = "[-]"
                '
                Txt_Tab(14, 1) = "Δs(h)"
                Txt_Tab(14, 2) = "[mm]"
                '
                Txt_Tab(15, 1) = "R² (sh)"
                Txt_Tab(15, 2) = "[-]"
                '
                Txt_Tab(16, 1) = "Scherfläche"
                Txt_Tab(16, 2) = "[mm²]"
                '
                Txt_Tab(17, 1) = "σ(Scher)"
                Txt_Tab(17, 2) = "[N/mm²]"
                '
                Txt_Tab(18, 1) = "S(Scher)"
                ' The unit follows from the computation: σ in N/mm² divided by Δs(v) in mm gives
                ' N/mm³.
                Txt_Tab(18, 2) = "[N/mm³]"
                '
                Txt_Tab(19, 1) = "δ(1)"
                ' Filled from VA_Reg_Phasenverschiebung(1, 3), rounded to four decimals.
                Txt_Tab(19, 2) = "[rad]"
                '
#End Region
            ' Must fill the same Txt_Tab rows as the German block. For any index other than 1 or
            ' 2, Txt_Tab stays empty and the grids show no labels or units.
            Case 2
#Region "englisch"
                '
                '                          *******************
                '                          *** Grundmenü   ***
                '                          *******************
                '
                F_VA_main.Button1.Text = "Test data"
                ' The three captions name panels 1, 2 and 3 of GUI_Ansicht, in the same order as
                ' the German block.
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"

                '
                '                          ******************************************************
                '                          *** Tabcontrrol (vertikale Kraft, Normaldruck, etc.) *** 
                '                          ******************************************************
                '
                F_VA_main.TabControl_1.TabPages.Item(0).Text = "Vertical load"
                F_VA_main.TabControl_1.TabPages.Item(1).Text = "Regression parameters"
                '
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Time t [s]"
                '
                F_VA_main.Chart1.Series.Clear()
                '
                '
                F_VA_main.TabControl_2.TabPages.Item(0).Text = "Normal pressure"
                F_VA_main.TabControl_2.TabPages.Item(1).Text = "Regression parameters"
                '
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Pressure p [kPa]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Time t [s]"
                '
                F_VA_main.Chart2.Series.Clear()
                '
                '
                F_VA_main.TabControl_3.TabPages.Item(0).Text = "Vertical deformation"
                F_VA_main.TabControl_3.TabPages.Item(1).Text = "Regression parameters"
                '
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Deformation s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Time t [s]"
                '
                F_VA_main.Chart3.Series.Clear()
                '
                '
                F_VA_main.TabControl_4.TabPages.Item(0).Text = "Horizontal deformation"
                F_VA_main.TabControl_4.TabPages.Item(1).Text = "Regression parameters"
                '
                F_VA_main.Chart4.ChartAreas(0).AxisY.Title = "Deformation s(h) [mm]"
                F_VA_main.Chart4.ChartAreas(0).AxisX.Title = "Time t [s]"
                '
                F_VA_main.Chart4.Series.Clear()
                '
                '
                '                          *******************************************************
                '                          *** Darstellung Ergebnisse (Schersteifigkeit IWA/IDTV) ***
                '                          *******************************************************
                '
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = True
                '
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Deformation s(h) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Title = "Load F [N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Time t [s]"
                '
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                '
                '
                '                          ********************************************
                '                          *** Datagridview ergebnzusammenstellung   ***
                '                          ********************************************
                '
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(2).HeaderText = "Unit"
                '
                Txt_Tab(1, 1) = "TS Name"
                ' The English rows must keep the German row order. The summary flags set below
                ' address rows 1, 2, 3, 10, 17 and 18 by number, not by text.
                Txt_Tab(1, 2) = "[-]"
                '
                Txt_Tab(2, 1) = "T"
                Txt_Tab(2, 2) = "[°C]"
                '
                Txt_Tab(3, 1) = "f"
                Txt_Tab(3, 2) = "[Hz]"
                '
                Txt_Tab(4, 1) = "TS.-height"
                Txt_Tab(4, 2) = "[mm]"
                '
                Txt_Tab(5, 1) = "TS.-diameter"
                Txt_Tab(5, 2) = "[mm]"
                '
                Txt_Tab(6, 1) = "Bulk density"
                Txt_Tab(6, 2) = "[g/cm³]"
                '
                Txt_Tab(7, 1) = "LC-range"
                Txt_Tab(7, 2) = "[-]"
                '
                Txt_Tab(8, 1) = "ΔF"
                Txt_Tab(8, 2) = "[N]"
                '
                Txt_Tab(9, 1) = "R² (F)"
                Txt_Tab(9, 2) = "[-]"
                '
                Txt_Tab(10, 1) = "p(Normal)"
                Txt_Tab(10, 2) = "[kPa]"
                '
                Txt_Tab(11, 1) = "R² (p)"
                Txt_Tab(11, 2) = "[-]"
                '
                Txt_Tab(12, 1) = "Δs(v)"
                Txt_Tab(12, 2) = "[mm]"
                '
                Txt_Tab(13, 1) = "R² (sv)"
                Txt_Tab(13, 2) = "[-]"
                '
                Txt_Tab(14, 1) = "Δs(h)"
                Txt_Tab(14, 2) = "[mm]"
                '
                Txt_Tab(15, 1) = "R² (sh)"
                Txt_Tab(15, 2) = "[-]"
                '
                Txt_Tab(16, 1) = "Shear surface"
                Txt_Tab(16, 2) = "[mm²]"
                '
                Txt_Tab(17, 1) = "σ(shear)"
                Txt_Tab(17, 2) = "[N/mm²]"
                '
                Txt_Tab(18, 1) = "S(shear)"
                Txt_Tab(18, 2) = "[N/mm³]"
                '
                Txt_Tab(19, 1) = "δ(1)"
                Txt_Tab(19, 2) = "[rad]"
                '
#End Region
        End Select
        '
        '
        If VA_MWD_LW_Bereich(0, 0) = 0 Then
            ' Element (0, 0) doubles as the row count. A value of 0 is taken to mean the table was
            ' never filled, so defaults are built only then. A table set earlier in the session is
            ' kept on every later load.
            ReDim VA_MWD_LW_Bereich(6, 3)
            VA_MWD_LW_Bereich(0, 0) = 6

            ' Each of the six rows holds three numbers. In every row, column 3 is exactly 4 above
            ' column 2 (98 to 102, 93 to 97, and so on), while column 1 falls from 10 down to 0.1.
            VA_MWD_LW_Bereich(1, 1) = 10
            VA_MWD_LW_Bereich(1, 2) = 98
            VA_MWD_LW_Bereich(1, 3) = 102

            VA_MWD_LW_Bereich(2, 1) = 5
            VA_MWD_LW_Bereich(2, 2) = 93
            VA_MWD_LW_Bereich(2, 3) = 97

            VA_MWD_LW_Bereich(3, 1) = 3
            VA_MWD_LW_Bereich(3, 2) = 43
            VA_MWD_LW_Bereich(3, 3) = 47

            VA_MWD_LW_Bereich(4, 1) = 1
            VA_MWD_LW_Bereich(4, 2) = 13
            VA_MWD_LW_Bereich(4, 3) = 17

            VA_MWD_LW_Bereich(5, 1) = 0.3
            VA_MWD_LW_Bereich(5, 2) = 8
            VA_MWD_LW_Bereich(5, 3) = 12

            VA_MWD_LW_Bereich(6, 1) = 0.1
            VA_MWD_LW_Bereich(6, 2) = 3
            VA_MWD_LW_Bereich(6, 3) = 7
        End If
        ' All three check boxes are forced on at each load, replacing any earlier choice.
        F_VA_main.StB_Check_Frequenz.Checked = True
        F_VA_main.StB_Check_Temperatur.Checked = True
        F_VA_main.StB_CheckLWBereich.Checked = True
        '
        '
        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 19
        ' Grid row Zelle - 1 shows Txt_Tab row Zelle. Only the value column is cleared and left
        ' editable; the label and unit columns are grey and read-only.
        For Zelle = 1 To 19 Step 1
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zelle - 1).Cells(0).Value = Txt_Tab(Zelle, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zelle - 1).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zelle - 1).Cells(0).ReadOnly = True
            '
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zelle - 1).Cells(1).Value = Nothing
            '
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zelle - 1).Cells(2).Value = Txt_Tab(Zelle, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zelle - 1).Cells(2).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zelle - 1).Cells(2).ReadOnly = True
        Next Zelle
        '
        '
        ReDim VA_AWG_ZF_Erg(2, 19)
        ' Element (0, 2) stores the column count, 19, one column per Txt_Tab row.
        VA_AWG_ZF_Erg(0, 2) = 19
        '
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 19
        For Zelle = 1 To 19
            ' The array and the grid are written together so that both hold the same header text.
            VA_AWG_ZF_Erg(1, Zelle) = Txt_Tab(Zelle, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(Zelle - 1).Value = Txt_Tab(Zelle, 1)
            '
            VA_AWG_ZF_Erg(2, Zelle) = Txt_Tab(Zelle, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(Zelle - 1).Value = Txt_Tab(Zelle, 2)
        Next Zelle
        '
        '
        If VA_AWG_ZF_Erg_Ansicht(0) <> 19 Then
            ReDim VA_AWG_ZF_Erg_Ansicht(19)
            VA_AWG_ZF_Erg_Ansicht(0) = 19
            For Zelle = 1 To 19
                VA_AWG_ZF_Erg_Ansicht(Zelle) = 0
            Next Zelle
        End If
        ' Columns 1, 2, 3, 10, 17 and 18 are always flagged. In German these are PK-Bez., T, f,
        ' p(Normal), σ(Scher) and S(Scher).
        VA_AWG_ZF_Erg_Ansicht(1) = 1
        VA_AWG_ZF_Erg_Ansicht(2) = 1
        VA_AWG_ZF_Erg_Ansicht(3) = 1
        VA_AWG_ZF_Erg_Ansicht(10) = 1
        VA_AWG_ZF_Erg_Ansicht(17) = 1
        VA_AWG_ZF_Erg_Ansicht(18) = 1
        ' Called only after the flags are set, so it sees the values just written.
        SELMEVO_Daten.VA_AWG_ZF_Ansicht(0, 0, F_VA_main)
        '
        '
        VA_Panel_Ansicht(2) = 0
        VA_Panel_Ansicht(1) = 0
        VA_zyklSV_Schersteifigkeiten_GUI_Ansicht(F_VA_main, 1)
        '
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        ' Each later step starts disabled, so the first available action is reading a file.
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False

        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        '
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False
        '
    End Sub
#End Region
    ''' <summary>
    ''' Moves the current panel number into slot 1 and the new one into slot 2. It then hides the
    ''' panel named by slot 1 and shows the one named by slot 2. A number outside 1 to 3 hides or
    ''' shows nothing for that slot.
    ''' </summary>
    Sub VA_zyklSV_Schersteifigkeiten_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, ByVal temp_Panael_neu As Integer)
        '
        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        VA_Panel_Ansicht(2) = temp_Panael_neu
        ' The hide block must run before the show block. In the reverse order, a call for the
        ' current panel would leave it hidden.
        Select Case VA_Panel_Ansicht(1)
            Case Is = 1 '=> vorher Parameter
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False
            Case Is = 2 '=> vorher Modellbeziehungen
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False
                F_VA_main.Button2.BackColor = Color.Gainsboro
            Case Is = 3 '=> vorher Modellbeziehungen
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = Color.Gainsboro
        End Select
        Select Case VA_Panel_Ansicht(2)
            Case Is = 1 '=> Parameter
                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                ' The toolbox caption is written in German whatever the value of Prog_SPN_index.
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"

                F_VA_main.Button1.BackColor = Color.LightGreen
            Case Is = 2 '=> Modellbeziehungen
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = Color.LightGreen
            Case Is = 3 '=> Modellbeziehungen
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Color.LightGreen
        End Select
    End Sub
#Region "VA: Dialog"
    ''' <summary>
    ''' Index 1 plots the raw data inside the selected cycle window. Index 2 plots every row of the
    ''' prepared data, and any other index leaves the charts unchanged.
    ''' </summary>
    Sub VA_zyklSV_Schersteifigkeiten_DIA_MWD(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        ' temp_Int holds the first and last plotted row, temp_Int_Zeit the X-axis minimum and
        ' maximum, and temp_Int_c the Y-axis minimum and maximum of the deformation charts.
        Dim Zeile_MWD As Integer
        Dim temp_Int(2) As Long
        Dim temp_Int_Zeit(2), temp_Int_c(2) As Double
        '
        '
#Region "Datamanager"
        ' Only the raw-data view clears the result values and the result chart, because those
        ' belong to an earlier evaluation.
        If temp_index = 1 Then
            ' Rows 0 to 18 are addressed directly, so the result grid must already hold the 19
            ' rows built by Form_load.
            For Zeile_DGV = 1 To 19
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zeile_DGV - 1).Cells(1).Value = Nothing
            Next Zeile_DGV
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If
        '
        If temp_index = 1 Then
            ' Declared inside the block, so these exist only for the raw-data view.
            Dim temp_Int_num As Integer
            Dim temp_num As Long
            ' Row (0, 3) of VA_PM_config selects the configuration row whose columns 5 and 7
            ' decide whether the deformation channels are plotted.
            temp_Int_num = VA_PM_config(0, 3)
            '
            temp_Int_Zeit(1) = 100000
            ' The start values 100000 and 0 are replaced by the first matching time, provided that
            ' time lies between them. Both row markers start at 0, which later means that no row
            ' matched.
            temp_Int_Zeit(2) = 0
            temp_Int(1) = 0
            temp_Int(2) = 0
            '
            For Zeile_MWD = 1 To VA_MWD_Rohdaten(0, 0) Step 1
                temp_num = VA_MWD_Rohdaten(Zeile_MWD, 2)
                ' Column 2 must lie inside VA_MWD_Para(3) to VA_MWD_Para(4), both ends included.
                If temp_num >= VA_MWD_Para(3) And temp_num <= VA_MWD_Para(4) Then
                    ' The first matching row is kept and the last matching row overwrites the end
                    ' each time. Every row between them is plotted, including rows whose column-2
                    ' value lies outside the window. If no row matches, the first stays 0 and the
                    ' last is set to -1 below.
                    If temp_Int(1) = 0 Then
                        temp_Int(1) = Zeile_MWD
                    End If
                    temp_Int(2) = Zeile_MWD
                    '
                    '=> schauen, ob das der letzte Wert ist, der im Bereich liegt 
                    '   => Wert temp_Int(2) wird mit jedem Schleifeneinstieg überschrieben
                    '
                    '
                    '                                  => MWD: Zeit            
                    '
                    If temp_Int_Zeit(2) < VA_MWD_Rohdaten(Zeile_MWD, 1) Then
                        ' Bounds are rounded to 0.1 s and widened by one step. Round here is
                        ' Math.Round, which rounds halves to even. A time of 12.34 gives a maximum
                        ' of 12.4 and a minimum of 12.2.
                        temp_Int_Zeit(2) = (Round(VA_MWD_Rohdaten(Zeile_MWD, 1) * 10) + 1) / 10
                    End If
                    ' A first matching time of 2.25 gives 22.5, which Round takes to the even 22,
                    ' so the bounds become 2.1 and 2.3.
                    If temp_Int_Zeit(1) > VA_MWD_Rohdaten(Zeile_MWD, 1) Then
                        temp_Int_Zeit(1) = (Round(VA_MWD_Rohdaten(Zeile_MWD, 1) * 10) - 1) / 10
                    End If

                End If
            Next Zeile_MWD
            ' When no row matched, the last row becomes -1, so every plot loop from 0 to -1 runs
            ' zero times. NaN axis bounds return the chart axes to automatic scaling.
            If temp_Int(1) = 0 Then temp_Int(2) = -1 : temp_Int_Zeit(1) = Double.NaN : temp_Int_Zeit(2) = Double.NaN
            '
#Region "Kanal 1: Kraftwerte"
            '
            '                                  *******************************************
            '                                  ***** Regressionsparamter            *****
            '                                  *******************************************
            '
            F_VA_main.DataGrid_RegPara_1.RowCount = 7
            ' Seven rows: a(1) to a(6) in rows 0 to 5 and R² in row 6. Values are emptied until a
            ' new fit fills them.
            For Zeile_RP_1 = 1 To 6
                ' The labels a(1) to a(6) are rewritten on every call, so the grid stays labelled
                ' even if something else changed it.
                F_VA_main.DataGrid_RegPara_1.Rows(Zeile_RP_1 - 1).Cells(0).Value = "a(" & Zeile_RP_1 & ")"
                F_VA_main.DataGrid_RegPara_1.Rows(Zeile_RP_1 - 1).Cells(0).Style.BackColor = Color.LightGray
                ' Old fit values are blanked because they belong to a data window that is no
                ' longer plotted.
                F_VA_main.DataGrid_RegPara_1.Rows(Zeile_RP_1 - 1).Cells(1).Value = Nothing
            Next Zeile_RP_1
            '
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            ' Row 6 is the seventh row and is reserved for R².
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(1).Value = Nothing
            '
            '                                  *************************************
            '                                  ***** Chart vertikale Kraft     *****
            '                                  *************************************
            '
            F_VA_main.Chart1.Series.Clear()
            ' The new series is named "0" and then renamed by language. If the index is neither 1
            ' nor 2, it keeps the name "0".
            F_VA_main.Chart1.Series.Add(0)
            ' Each chart is rebuilt from an empty series collection, so Item(0) is always the
            ' series just added.
            F_VA_main.Chart1.Series.Item(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart1.Series.Item(0).BorderWidth = 2
            F_VA_main.Chart1.Series.Item(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1
                    ' For language index 1 the series is named Kraft, for index 2 Load. Any other
                    ' index keeps the name 0.
                    F_VA_main.Chart1.Series.Item(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series.Item(0).Name = "Load"
            End Select
            '
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            ' All four charts get the same time bounds, so their X axes line up for comparison.
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            ' Every row from the first to the last match is plotted. With no match, the range is 0
            ' to -1 and no point is added.
            For Zeile_MWD = temp_Int(1) To temp_Int(2)
                F_VA_main.Chart1.Series.Item(0).Points.AddXY(VA_MWD_Rohdaten(Zeile_MWD, 1), VA_MWD_Rohdaten(Zeile_MWD, 4))
            Next Zeile_MWD
            '
#End Region
#Region "Kanal 2: Normaldruck"
            '
            '                                  *******************************************
            '                                  ***** Regressionsparamter            *****
            '                                  *******************************************
            '
            F_VA_main.DataGrid_RegPara_2.RowCount = 7
            ' Same seven-row layout as the force grid: a(1) to a(6), then R².
            For Zeile_RP_2 = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows(Zeile_RP_2 - 1).Cells(0).Value = "a(" & Zeile_RP_2 & ")"
                F_VA_main.DataGrid_RegPara_2.Rows(Zeile_RP_2 - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows(Zeile_RP_2 - 1).Cells(1).Value = Nothing
            Next Zeile_RP_2
            '
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = Nothing
            '
            '                                  *************************************
            '                                  ***** Chart Normaldruck         *****
            '                                  *************************************
            '
            F_VA_main.Chart2.Series.Clear()
            ' Same single-series construction as Chart1, with pressure names instead of load
            ' names.
            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series.Item(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart2.Series.Item(0).BorderWidth = 2
            F_VA_main.Chart2.Series.Item(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart2.Series.Item(0).Name = "Normaldruck"
                Case 2
                    F_VA_main.Chart2.Series.Item(0).Name = "normal pressure"
            End Select
            '
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            ' Pressure is raw column 5 over time in column 1, across the same row range as the
            ' force curve.
            For Zeile_MWD = temp_Int(1) To temp_Int(2)
                F_VA_main.Chart2.Series.Item(0).Points.AddXY(VA_MWD_Rohdaten(Zeile_MWD, 1), VA_MWD_Rohdaten(Zeile_MWD, 5))
            Next Zeile_MWD
            '
#End Region
#Region "Kanal 3: vertikale Verformung"
            '
            '                                  *******************************************
            '                                  ***** Regressionsparamter            *****
            '                                  *******************************************
            '
            F_VA_main.DataGrid_RegPara_3.RowCount = 7
            ' Same seven-row layout as the other regression grids.
            For Zeile_RP_3 = 1 To 6
                F_VA_main.DataGrid_RegPara_3.Rows(Zeile_RP_3 - 1).Cells(0).Value = "a(" & Zeile_RP_3 & ")"
                F_VA_main.DataGrid_RegPara_3.Rows(Zeile_RP_3 - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_3.Rows(Zeile_RP_3 - 1).Cells(1).Value = Nothing
            Next Zeile_RP_3
            '
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(1).Value = Nothing
            '
            '                                  *********************************************
            '                                  ***** Chart vertikale Verformung v0/0-4 ****
            '                                  *********************************************
            '
            F_VA_main.Chart3.Series.Clear()
            ' The time axis is set before the configuration check. If column 5 of the
            ' configuration row is not 6, the chart stays empty with these X bounds and keeps its
            ' earlier Y bounds.
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            '
            '                                  *** Verformung IDTV ***
            '
            If VA_PM_config(temp_Int_num, 5) = 6 Then
                ' Start values of ±1000 are replaced by the first reading between them.
                temp_Int_c(1) = 1000
                temp_Int_c(2) = -1000
                ' Columns 15 and 16 are scanned together, so both curves share one Y range and
                ' neither is cut off.
                For Zeile_MWD = temp_Int(1) To temp_Int(2)
                    For Spalte_MWD = 15 To 16
                        If temp_Int_c(2) < VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) Then
                            ' Bounds are rounded to 0.001 and widened by one step. A reading of
                            ' 0.0424 gives a maximum of 0.043 and a minimum of 0.041.
                            temp_Int_c(2) = (Round(VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) * 1000) + 1) / 1000
                        End If
                        If temp_Int_c(1) > VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) Then
                            temp_Int_c(1) = (Round(VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) * 1000) - 1) / 1000
                        End If
                    Next Spalte_MWD
                Next Zeile_MWD
                ' Two curves are drawn from columns 15 and 16. Each new series is renamed before
                ' the next Add, so the default names "0" and "1" never clash.
                For Zeile_MWD = 1 To 2
                    F_VA_main.Chart3.Series.Add(Zeile_MWD - 1)
                    F_VA_main.Chart3.Series.Item(Zeile_MWD - 1).ChartType = SeriesChartType.Line
                    F_VA_main.Chart3.Series.Item(Zeile_MWD - 1).BorderWidth = 2
                    F_VA_main.Chart3.Series.Item(Zeile_MWD - 1).Points.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            ' The German index names the curves IWA_1 and IWA_2, and the English
                            ' index IDTV_1 and IDTV_2.
                            F_VA_main.Chart3.Series.Item(Zeile_MWD - 1).Name = "IWA_" & Zeile_MWD
                        Case 2
                            F_VA_main.Chart3.Series.Item(Zeile_MWD - 1).Name = "IDTV_" & Zeile_MWD
                    End Select
                    '
                    For Zeile_Zf = temp_Int(1) To temp_Int(2)
                        ' 14 + Zeile_MWD selects column 15 for the first curve and column 16 for
                        ' the second.
                        F_VA_main.Chart3.Series.Item(Zeile_MWD - 1).Points.AddXY(VA_MWD_Rohdaten(Zeile_Zf, 1), VA_MWD_Rohdaten(Zeile_Zf, 14 + Zeile_MWD))
                    Next Zeile_Zf
                Next Zeile_MWD
                ' With no matching rows the scan loop never runs, and the bounds would stay at
                ' 1000 and -1000 with the minimum above the maximum. NaN gives automatic scaling
                ' instead.
                If temp_Int(1) = 0 Then temp_Int_c(1) = Double.NaN : temp_Int_c(2) = Double.NaN
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_Int_c(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_Int_c(2)
            End If
#End Region
#Region "Kanal 4: horinzontalen Verformung"
            '
            '                                  *******************************************
            '                                  ***** Regressionsparamter            *****
            '                                  *******************************************
            '
            F_VA_main.DataGrid_RegPara_4.RowCount = 7
            ' Same seven-row layout as the other regression grids.
            For Zeile_RP_3 = 1 To 6
                F_VA_main.DataGrid_RegPara_4.Rows(Zeile_RP_3 - 1).Cells(0).Value = "a(" & Zeile_RP_3 & ")"
                F_VA_main.DataGrid_RegPara_4.Rows(Zeile_RP_3 - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_4.Rows(Zeile_RP_3 - 1).Cells(1).Value = Nothing
            Next Zeile_RP_3
            '
            F_VA_main.DataGrid_RegPara_4.Rows(6).Cells(0).Value = "R²" : F_VA_main.DataGrid_RegPara_4.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_4.Rows(6).Cells(1).Value = Nothing
            '
            '                                  **********************************************
            '                                  ***** Chart horinzontale Verformung s0/0-4 ****
            '                                  **********************************************
            '
            F_VA_main.Chart4.Series.Clear()
            F_VA_main.Chart4.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            F_VA_main.Chart4.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            '
            '                                  *** Verformung IDTV ***
            '
            If VA_PM_config(temp_Int_num, 7) = 6 Then
                ' Mirrors channel 3, but is gated on configuration column 7 and uses raw columns 6
                ' and 7.
                temp_Int_c(1) = 1000
                temp_Int_c(2) = -1000
                For Zeile_MWD = temp_Int(1) To temp_Int(2)
                    For Spalte_MWD = 6 To 7
                        If temp_Int_c(2) < VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) Then
                            temp_Int_c(2) = (Round(VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) * 1000) + 1) / 1000
                        End If
                        If temp_Int_c(1) > VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) Then
                            temp_Int_c(1) = (Round(VA_MWD_Rohdaten(Zeile_MWD, Spalte_MWD) * 1000) - 1) / 1000
                        End If
                    Next Spalte_MWD
                Next Zeile_MWD
                ' Here the Y bounds are applied before the curves are added, unlike channel 3. The
                ' result is the same, because the bounds are final once the scan ends.
                If temp_Int(1) = 0 Then temp_Int_c(1) = Double.NaN : temp_Int_c(2) = Double.NaN
                F_VA_main.Chart4.ChartAreas(0).AxisY.Minimum = temp_Int_c(1)
                F_VA_main.Chart4.ChartAreas(0).AxisY.Maximum = temp_Int_c(2)
                For Zeile_MWD = 1 To 2
                    ' As in channel 3, each series is renamed before the next Add, so the default
                    ' names 0 and 1 never collide.
                    F_VA_main.Chart4.Series.Add(Zeile_MWD - 1)
                    F_VA_main.Chart4.Series.Item(Zeile_MWD - 1).ChartType = SeriesChartType.Line
                    F_VA_main.Chart4.Series.Item(Zeile_MWD - 1).BorderWidth = 2
                    F_VA_main.Chart4.Series.Item(Zeile_MWD - 1).Points.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart4.Series.Item(Zeile_MWD - 1).Name = "IWA_" & Zeile_MWD
                        Case 2
                            F_VA_main.Chart4.Series.Item(Zeile_MWD - 1).Name = "IDTV_" & Zeile_MWD
                    End Select
                    For Zeile_Zf = temp_Int(1) To temp_Int(2)
                        ' 5 + Zeile_MWD selects column 6 for the first curve and column 7 for the
                        ' second.
                        F_VA_main.Chart4.Series.Item(Zeile_MWD - 1).Points.AddXY(VA_MWD_Rohdaten(Zeile_Zf, 1), VA_MWD_Rohdaten(Zeile_Zf, 5 + Zeile_MWD))
                    Next Zeile_Zf
                Next Zeile_MWD
            End If
#End Region
            '
        End If
#End Region
#Region "Datamanager"
        ' In the prepared data, column 4 is force, 5 is pressure, 7 is s(v) and 6 is s(h). Each
        ' channel is drawn as a single curve over all rows, with no configuration check.
        If temp_index = 2 Then
            ' The time range covers every prepared row, with no window filter, using the same 0.1
            ' s rounding and widening as the raw view.
            temp_Int_Zeit(1) = 100000
            temp_Int_Zeit(2) = 0
            ' VA_MWD_Daten(0, 0) holds the prepared row count. If it is 0, no loop body runs and
            ' the start values 100000 and 0 reach the axes unchanged, because this view has no NaN
            ' reset.
            For Zeile_MWD = 1 To VA_MWD_Daten(0, 0) Step 1
                If temp_Int_Zeit(2) < VA_MWD_Daten(Zeile_MWD, 1) Then
                    temp_Int_Zeit(2) = (Round(VA_MWD_Daten(Zeile_MWD, 1) * 10) + 1) / 10
                End If
                If temp_Int_Zeit(1) > VA_MWD_Daten(Zeile_MWD, 1) Then
                    temp_Int_Zeit(1) = (Round(VA_MWD_Daten(Zeile_MWD, 1) * 10) - 1) / 10
                End If
            Next Zeile_MWD
            '
            '--------------- => Darstellung: Kanal 1
            '
            F_VA_main.Chart1.Series.Clear()
            ' The charts are rebuilt from scratch, so curves from the raw view do not remain
            ' beside the prepared curves.
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series.Item(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart1.Series.Item(0).BorderWidth = 2
            F_VA_main.Chart1.Series.Item(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series.Item(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series.Item(0).Name = "Load"
            End Select
            '
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            ' Every prepared row is plotted, force in column 4 against time in column 1.
            For Zeile_MWD = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart1.Series.Item(0).Points.AddXY(VA_MWD_Daten(Zeile_MWD, 1), VA_MWD_Daten(Zeile_MWD, 4))
            Next Zeile_MWD
            '
            '--------------- => Darstellung: Kanal 2
            '
            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series.Item(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart2.Series.Item(0).BorderWidth = 2
            F_VA_main.Chart2.Series.Item(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart2.Series.Item(0).Name = "Normaldruck"
                Case 2
                    F_VA_main.Chart2.Series.Item(0).Name = "normal pressure"
            End Select
            '
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            For Zeile_MWD = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart2.Series.Item(0).Points.AddXY(VA_MWD_Daten(Zeile_MWD, 1), VA_MWD_Daten(Zeile_MWD, 5))
            Next Zeile_MWD
            '
            '--------------- => Darstellung: Kanal 3
            '
            F_VA_main.Chart3.Series.Clear()
            ' The prepared data carries one vertical deformation column, so a single curve
            ' replaces the two raw curves.
            F_VA_main.Chart3.Series.Add(0)
            F_VA_main.Chart3.Series.Item(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart3.Series.Item(0).BorderWidth = 2
            F_VA_main.Chart3.Series.Item(0).Points.Clear()
            ' The name s(v) is used for every language index.
            F_VA_main.Chart3.Series.Item(0).Name = "s(v)"
            '
            temp_Int_c(1) = 1000
            ' The Y range comes only from column 7, rounded to 0.001 and widened by one step, as
            ' in the raw view.
            temp_Int_c(2) = -1000
            For Zeile_MWD = 1 To VA_MWD_Daten(0, 0)
                If temp_Int_c(2) < VA_MWD_Daten(Zeile_MWD, 7) Then
                    temp_Int_c(2) = (Round(VA_MWD_Daten(Zeile_MWD, 7) * 1000) + 1) / 1000
                End If
                If temp_Int_c(1) > VA_MWD_Daten(Zeile_MWD, 7) Then
                    temp_Int_c(1) = (Round(VA_MWD_Daten(Zeile_MWD, 7) * 1000) - 1) / 1000
                End If
            Next Zeile_MWD
            '
            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_Int_c(1)
            F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_Int_c(2)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            For Zeile_Daten = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart3.Series.Item(0).Points.AddXY(VA_MWD_Daten(Zeile_Daten, 1), VA_MWD_Daten(Zeile_Daten, 7))
            Next Zeile_Daten
            '
            '--------------- => Darstellung: Kanal 4
            '
            F_VA_main.Chart4.Series.Clear()
            F_VA_main.Chart4.Series.Add(0)
            F_VA_main.Chart4.Series.Item(0).ChartType = SeriesChartType.Line
            F_VA_main.Chart4.Series.Item(0).BorderWidth = 2
            F_VA_main.Chart4.Series.Item(0).Points.Clear()
            ' The name s(h) is used for every language index.
            F_VA_main.Chart4.Series.Item(0).Name = "s(h)"
            '
            temp_Int_c(1) = 1000
            ' The Y range comes only from column 6, the column plotted below.
            temp_Int_c(2) = -1000
            For Zeile_MWD = 1 To VA_MWD_Daten(0, 0)
                If temp_Int_c(2) < VA_MWD_Daten(Zeile_MWD, 6) Then
                    temp_Int_c(2) = (Round(VA_MWD_Daten(Zeile_MWD, 6) * 1000) + 1) / 1000
                End If
                If temp_Int_c(1) > VA_MWD_Daten(Zeile_MWD, 6) Then
                    temp_Int_c(1) = (Round(VA_MWD_Daten(Zeile_MWD, 6) * 1000) - 1) / 1000
                End If
            Next Zeile_MWD
            '
            F_VA_main.Chart4.ChartAreas(0).AxisY.Minimum = temp_Int_c(1)
            F_VA_main.Chart4.ChartAreas(0).AxisY.Maximum = temp_Int_c(2)
            F_VA_main.Chart4.ChartAreas(0).AxisX.Minimum = temp_Int_Zeit(1)
            F_VA_main.Chart4.ChartAreas(0).AxisX.Maximum = temp_Int_Zeit(2)
            For Zeile_Daten = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart4.Series.Item(0).Points.AddXY(VA_MWD_Daten(Zeile_Daten, 1), VA_MWD_Daten(Zeile_Daten, 6))
            Next Zeile_Daten
            '

        End If
#End Region
        '
        '
    End Sub
#End Region
#Region "VA_zyklSV: Regression (Schersteifigkeiten)"
    ''' <summary>
    ''' temp_Error is passed back to the caller. Index 1 asks for fit settings in a dialog, and any
    ''' other index uses VA_Reg_Para as it stands.
    ''' </summary>
    Sub VA_zyklSV_Reg_Schersteifigkeiten(ByRef temp_Error As Integer, temp_index As Integer)
        ' A new dialog instance is made on every call and disposed in both branches, so no dialog
        ' state carries over between calls.
        Dim F_VA_RegPara As New F_VA_RegPara_
        ' Sized to the current number of prepared rows, so VA_MWD_Daten must already be prepared
        ' before this call. Index 0 stays unused.
        Dim idx_x(VA_MWD_Daten(0, 0)) As Double
        Dim idx_y(VA_MWD_Daten(0, 0)) As Double
        '
        Dim temp_Int_Zeit_ug As Integer
        ' The fit bounds are held as Integer, so values from VA_Reg_Para are converted to whole
        ' numbers before the fit.
        Dim temp_Int_Zeit_og As Integer
        '
        Dim Reg_Para(7) As Double
        '
        ReDim VA_Reg_Koeff(4, 7)
        '
        If temp_index = 1 Then
            ' Prog_Abfrage is cleared before the dialog opens. A dialog closed without setting it
            ' therefore reads as a cancel. VA_Reg_Koeff has already been redimensioned, so a
            ' cancel leaves every coefficient at 0.
            Prog_Abfrage = 0
            ' ShowDialog is modal, so the code continues only after the dialog closes and
            ' Prog_Abfrage holds its answer.
            F_VA_RegPara.ShowDialog()
            F_VA_RegPara.Dispose()
            ' Anything but 1 from the dialog counts as cancelled and stops before any fit.
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
        Else
            ' Without the dialog, the fits run on whatever VA_Reg_Para already holds, such as the
            ' defaults written by Auswertung_Serie.
            F_VA_RegPara.Dispose()
        End If
        '
        If VA_Reg_Para(1, 1) = 1 Then
            ' Column 1 of row k switches channel k on when it equals 1. A channel that stays off
            ' leaves row k of VA_Reg_Koeff at 0 from the ReDim above.
            For temp_i = 1 To VA_MWD_Daten(0, 0)
                idx_x(temp_i) = VA_MWD_Daten(temp_i, 1)
                idx_y(temp_i) = VA_MWD_Daten(temp_i, 4)
            Next temp_i
            ' Columns 2 and 3 of the channel row are passed to the fit as its lower and upper
            ' bound.
            temp_Int_Zeit_ug = VA_Reg_Para(1, 2)
            temp_Int_Zeit_og = VA_Reg_Para(1, 3)
            ' Reset before each fit so coefficients from the previous channel cannot carry over.
            For temp_i = 1 To 7 Step 1
                Reg_Para(temp_i) = 0
            Next temp_i
            ' The sine fit also receives VA_MWD_Para(1). In series evaluation, that is the block's
            ' column-17 value.
            Call SELMEVO_Regression.SELMEVO_Reg_sin(idx_x, idx_y, temp_Int_Zeit_ug, temp_Int_Zeit_og, VA_MWD_Para(1), Reg_Para, temp_Error)
            For temp_i = 1 To 7 Step 1
                ' Row k of VA_Reg_Koeff holds the seven values of channel k: 1 for force, 2 for
                ' pressure, 3 for s(v) and 4 for s(h).
                VA_Reg_Koeff(1, temp_i) = Reg_Para(temp_i)
            Next temp_i
        End If
        '
        If VA_Reg_Para(2, 1) = 1 Then
            ' Pressure uses prepared column 5 against time in column 1, the same columns that
            ' DIA_MWD plots for Chart2.
            For temp_i = 1 To VA_MWD_Daten(0, 0)
                idx_x(temp_i) = VA_MWD_Daten(temp_i, 1)
                idx_y(temp_i) = VA_MWD_Daten(temp_i, 5)
            Next temp_i
            temp_Int_Zeit_ug = VA_Reg_Para(2, 2)
            temp_Int_Zeit_og = VA_Reg_Para(2, 3)
            For temp_i = 1 To 7 Step 1
                Reg_Para(temp_i) = 0
            Next temp_i
            ' The pressure channel uses SELMEVO_Reg_MW, which takes no range.
            Call SELMEVO_Regression.SELMEVO_Reg_MW(idx_x, idx_y, Reg_Para, temp_Error)
            For temp_i = 1 To 7 Step 1
                VA_Reg_Koeff(2, temp_i) = Reg_Para(temp_i)
            Next temp_i
        End If
        '
        If VA_Reg_Para(3, 1) = 1 Then
            ' Vertical deformation uses prepared column 7, the column that Chart3 shows in the
            ' prepared view.
            For temp_i = 1 To VA_MWD_Daten(0, 0)
                idx_x(temp_i) = VA_MWD_Daten(temp_i, 1)
                idx_y(temp_i) = VA_MWD_Daten(temp_i, 7)
            Next temp_i
            temp_Int_Zeit_ug = VA_Reg_Para(3, 2)
            temp_Int_Zeit_og = VA_Reg_Para(3, 3)
            For temp_i = 1 To 7 Step 1
                Reg_Para(temp_i) = 0
            Next temp_i
            Call SELMEVO_Regression.SELMEVO_Reg_sin(idx_x, idx_y, temp_Int_Zeit_ug, temp_Int_Zeit_og, VA_MWD_Para(1), Reg_Para, temp_Error)
            For temp_i = 1 To 7 Step 1
                VA_Reg_Koeff(3, temp_i) = Reg_Para(temp_i)
            Next temp_i
        End If
        '
        If VA_Reg_Para(4, 1) = 1 Then
            ' Horizontal deformation uses prepared column 6, the column that Chart4 shows in the
            ' prepared view.
            For temp_i = 1 To VA_MWD_Daten(0, 0)
                idx_x(temp_i) = VA_MWD_Daten(temp_i, 1)
                idx_y(temp_i) = VA_MWD_Daten(temp_i, 6)
            Next temp_i
            temp_Int_Zeit_ug = VA_Reg_Para(4, 2)
            temp_Int_Zeit_og = VA_Reg_Para(4, 3)
            For temp_i = 1 To 7 Step 1
                Reg_Para(temp_i) = 0
            Next temp_i
            Call SELMEVO_Regression.SELMEVO_Reg_sin(idx_x, idx_y, temp_Int_Zeit_ug, temp_Int_Zeit_og, VA_MWD_Para(1), Reg_Para, temp_Error)
            For temp_i = 1 To 7 Step 1
                VA_Reg_Koeff(4, temp_i) = Reg_Para(temp_i)
            Next temp_i
        End If
        '
    End Sub
#End Region
#Region "VA: Serienauswertung (Schersteifigkeiten)"
    ''' <summary>
    ''' Evaluates a whole test series in one pass. The raw data are split into blocks in which
    ''' temperature (column 3), column 5 and column 17 stay near the values of the block's first
    ''' row. Each block is prepared, fitted and evaluated, and its result column is appended to the
    ''' summary as one row.
    ''' </summary>
    Sub VA_zyklSV_Auswertung_Serie(ByVal F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' temp_j is the first row of the current block and temp_After its last. temp_T, temp_i_ug
        ' and temp_fm are the block's reference values from columns 3, 17 and 5. temp_i stays 1
        ' until the last block is done.
        Dim temp_i As Integer
        Dim temp_After As Long
        Dim temp_j As Long
        Dim temp_i_ug, temp_T, temp_fm As Double
        Dim temp_Int As Long
        ' The progress form is shown without a modal loop and refreshed by hand, so it repaints
        ' while the series runs on the same thread.
        Dim F_VA_ProgBar As New AD_0.F_AD_ProgressBar_
        '
        Call VA_zyklSV_Schersteifigkeiten_GUI_Ansicht(F_VA_main, 3)
        '
        F_VA_ProgBar.Label_ProgBar.Text = "Serienauswertung"
        ' The bar starts at 0 and advances once per finished block, by the share of rows used so
        ' far.
        F_VA_ProgBar.ProgBar.Value = 0
        F_VA_ProgBar.Show()
        F_VA_ProgBar.Refresh()
        '
        If VA_Reg_Para(1, 1) = Nothing Then
            ' For a numeric element, = Nothing is true for 0. A channel switched off with 0 is
            ' therefore switched back on here with these defaults. Channel 4 is the exception,
            ' because its default flag is 0.
            VA_Reg_Para(1, 1) = 1
            VA_Reg_Para(1, 2) = 1
            VA_Reg_Para(1, 3) = 0
        End If
        If VA_Reg_Para(2, 1) = Nothing Then
            VA_Reg_Para(2, 1) = 1
            VA_Reg_Para(2, 2) = 1
            VA_Reg_Para(2, 3) = 0
        End If
        If VA_Reg_Para(3, 1) = Nothing Then
            VA_Reg_Para(3, 1) = 1
            VA_Reg_Para(3, 2) = 4
            VA_Reg_Para(3, 3) = 0
        End If
        If VA_Reg_Para(4, 1) = Nothing Then
            ' Channel 4 is off by default, so its row of VA_Reg_Koeff stays 0 in series runs
            ' unless it was enabled earlier.
            VA_Reg_Para(4, 1) = 0
            VA_Reg_Para(4, 2) = 1
            VA_Reg_Para(4, 3) = 0
        End If
        temp_i = 1
        temp_j = 1
        ' Reference values for the first block come from row 1.
        temp_T = VA_MWD_Rohdaten(1, 3)
        ' Column 17 and column 5 of the block's first row give the two further references checked
        ' with tolerances 0.05 and 50.
        temp_i_ug = VA_MWD_Rohdaten(1, 17)
        temp_fm = VA_MWD_Rohdaten(1, 5)
        '
        While temp_i = 1
            temp_Int = VA_MWD_Rohdaten(temp_j, 2)
            ' A block ends at the row before the first row that leaves a tolerance: more than 3 in
            ' column 3, more than 50 in column 5, or more than 0.05 in column 17. If no row leaves
            ' them, the block runs to the last row. The first row of a block is compared with
            ' itself, so every block has at least one row.
            For Zeile_MWD = temp_j To VA_MWD_Rohdaten(0, 0) Step 1
                ' The checks run in order: temperature, then column 5, then column 17. For
                ' example, with a reference of 20.0, a row at 23.5 differs by 3.5 and ends the
                ' block at the row before it.
                If Abs(VA_MWD_Rohdaten(Zeile_MWD, 3) - temp_T) > 3 Then
                    temp_After = Zeile_MWD - 1
                    Exit For
                ElseIf Abs(VA_MWD_Rohdaten(Zeile_MWD, 5) - temp_fm) > 50 Then
                    temp_After = Zeile_MWD - 1
                    Exit For
                ElseIf Abs(VA_MWD_Rohdaten(Zeile_MWD, 17) - temp_i_ug) > 0.05 Then
                    temp_After = Zeile_MWD - 1
                    Exit For
                ElseIf Zeile_MWD = VA_MWD_Rohdaten(0, 0) Then
                    ' This branch is reached only when the last row stays inside all tolerances,
                    ' so the block then includes the final row.
                    temp_After = Zeile_MWD
                End If
            Next Zeile_MWD
            ' Column 2 of the block's last row is the reference for the cycle window built below.
            temp_Int = VA_MWD_Rohdaten(temp_After, 2)
            '
            ' Auslesen Schwingspiel
            VA_MWD_Para(1) = temp_i_ug
            ' These two values end up in the result as Erg(3), under the label f, and Erg(2),
            ' rounded to 0.1 under T, so each summary row shows its block's references.
            VA_MWD_Para(2) = temp_T
            ' The cycle window is taken from column 2 at the block's last row: from that value
            ' minus 7 to that value minus 3, both ends included. For a last value of 50, cycles 43
            ' to 47 are used.
            VA_MWD_Para(3) = temp_Int - 7
            ' The window always spans 4 in column 2, the same spacing as columns 2 and 3 of the
            ' default VA_MWD_LW_Bereich rows.
            VA_MWD_Para(4) = VA_MWD_Para(3) + 4
            '
            Call VA_MWD_Daten_aufbereiten(temp_Error, F_VA_main)
            ' The order is fixed: preparation fills VA_MWD_Daten, the fit reads it to fill
            ' VA_Reg_Koeff, and the evaluation reads both. The first nonzero temp_Error ends the
            ' whole series.
            If temp_Error <> 0 Then
                ' Leaving the loop on an error still reaches the Close of the progress form below.
                Exit While
            End If
            '
            Call VA_zyklSV_Reg_Schersteifigkeiten(temp_Error, 2)
            ' The fit was called with index 2, so no dialog opens and every block uses the same
            ' VA_Reg_Para settings.
            If temp_Error <> 0 Then
                Exit While
            End If
            '
            Call VA_zyklSV_Auswertung(F_VA_main, temp_Error)
            ' The evaluation reports an error when the section area is not positive or ΔF or Δs(v)
            ' is zero. The series stops at that block, and rows already appended for earlier
            ' blocks stay in the summary.
            If temp_Error <> 0 Then
                Exit While
            End If
            '
            '
            Dim temp_Array() As Object
            Dim temp_Int_DGR As Integer
            '
            '
            ReDim temp_Array(1)
            ' Form_load gives the grid 19 rows, so the array normally has 19 values, one per
            ' summary column.
            temp_Int_DGR = F_VA_main.VA_AWT_DataGrid_Erg.RowCount
            ' Element 0 carries the number of values, and elements 1..n carry column 1 of the
            ' result grid, one element per grid row. This is the layout VA_AWG_ZF_hinzufuegen
            ' receives.
            ReDim temp_Array(temp_Int_DGR)
            temp_Array(0) = temp_Int_DGR
            For Zeile_DGV = 1 To temp_Int_DGR Step 1
                ' Column 1 holds the values that VA_zyklSV_Auswertung just wrote for this block.
                ' Element 1 is the specimen name and element 19 is δ(1).
                temp_Array(Zeile_DGV) = F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zeile_DGV - 1).Cells(1).Value
            Next Zeile_DGV
            ' Each block adds one row, so a series split into three blocks gives three rows below
            ' the two header rows.
            Call VA_AWG_ZF_hinzufuegen(temp_Array)
            Call VA_AWG_ZF_Ansicht(0, -1, F_VA_main)
            ' The form is repainted inside the loop so that each new summary row appears while
            ' later blocks are still running.
            F_VA_main.Refresh()
            ' Stop once a block has ended on the last row. Otherwise the next block starts on the
            ' following row and takes that row's values as its new reference for the tolerance
            ' checks.
            If temp_After = VA_MWD_Rohdaten(0, 0) Then
                ' Clearing temp_i also ends the While condition; the Exit While leaves the loop
                ' directly.
                temp_i = 0
                Exit While
            Else
                ' The next block starts right after this one, so no row is skipped or used twice.
                temp_j = temp_After + 1
                temp_T = VA_MWD_Rohdaten(temp_j, 3)
                temp_i_ug = VA_MWD_Rohdaten(temp_j, 17)
                temp_fm = VA_MWD_Rohdaten(temp_j, 5)
            End If
            ' temp_j never exceeds the row count, so this stays between 0 and 100. For example,
            ' row 250 of 1000 gives 25.
            F_VA_ProgBar.ProgBar.Value = (temp_j / VA_MWD_Rohdaten(0, 0)) * 100
            ' Explicit refresh so the new bar value is drawn before the next block's work starts.
            Call F_VA_ProgBar.Refresh()
        End While
        '
        F_VA_ProgBar.Close()

    End Sub
#End Region
#Region "VA_zyklSV: Auswertung (Schersteifigkeiten)"
    ''' <summary>
    ''' Fills column 1 of the result grid (19 values of VA_zyklSV_Schersteifigkeit_Form_load) from
    ''' the fits of VA_zyklSV_Reg_Schersteifigkeiten: force (row 1), normal pressure (mean, row 2),
    ''' vertical (row 3) and horizontal deformation (row 4). The shear stress amplitude is
    ''' σ(Scher) = ΔF / A over the cylinder section and the shear stiffness S(Scher) = σ(Scher) /
    ''' Δs(v); δ(1) is the phase lag of s(v) behind F.
    ''' </summary>
    Sub VA_zyklSV_Auswertung(ByVal F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        ' Example: a diameter of 100 mm gives A = 7853.98 mm², shown as 7854.0. A ΔF of 5000 N
        ' gives σ = 0.6366 N/mm². A Δs(v) of 0.02 mm gives S = 0.63662 / 0.02 = 31.831 N/mm³.
        Dim A, dF, ds_v, sig As Double
        Dim Erg(19) As Object

        ' The area uses VA_MWD_PKDat(4), the same value that Erg(5) shows as the diameter. A text
        ' that Str2Val reads as 0 gives A = 0 and is rejected below.
        A = PI / 4 * Str2Val(VA_MWD_PKDat(4)) ^ 2
        dF = VA_Reg_Doppelamplitude(1)
        ds_v = VA_Reg_Doppelamplitude(3)
        ' Only exact zeros are rejected for ΔF and Δs(v); negative values pass. On an error
        ' nothing is written, so the grid keeps its previous values.
        If A <= 0 Or dF = 0 Or ds_v = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        sig = dF / A

        ' Erg(k) goes to grid row k - 1 and sits under Txt_Tab row k. Entries 1, 4 and 5 are
        ' copied as stored, and most others pass through Str2Val and Round.
        Erg(1) = VA_MWD_PKDat(1)
        ' The temperature reference is rounded to one decimal. For example, 20.04 is shown as 20.
        Erg(2) = Round(Str2Val(VA_MWD_Para(2)), 1)
        Erg(3) = Str2Val(VA_MWD_Para(1))
        Erg(4) = VA_MWD_PKDat(3)
        Erg(5) = VA_MWD_PKDat(4)
        Erg(6) = Str2Val(VA_MWD_PKDat(2))
        Erg(7) = VA_LW_Bereich_Text()
        Erg(8) = Round(dF, 1)
        ' Column 7 of each VA_Reg_Koeff row appears under the R² labels of rows 9, 11, 13 and 15.
        Erg(9) = Round(Str2Val(VA_Reg_Koeff(1, 7)), 4)
        ' Coefficient 1 of the pressure fit is shown as p(Normal), rounded to two decimals.
        Erg(10) = Round(Str2Val(VA_Reg_Koeff(2, 1)), 2)
        Erg(11) = Round(Str2Val(VA_Reg_Koeff(2, 7)), 4)
        Erg(12) = Round(ds_v, 5)
        Erg(13) = Round(Str2Val(VA_Reg_Koeff(3, 7)), 4)
        Erg(14) = Round(VA_Reg_Doppelamplitude(4), 5)
        Erg(15) = Round(Str2Val(VA_Reg_Koeff(4, 7)), 4)
        ' The displayed area is rounded, but σ is computed from the unrounded value.
        Erg(16) = Round(A, 1)
        Erg(17) = Round(sig, 4)
        ' S is divided from the unrounded σ, so rounding Erg(17) does not feed into Erg(18).
        Erg(18) = Round(sig / ds_v, 4)
        ' Row 1, column 3 of VA_Reg_Phasenverschiebung is shown as δ(1) in rad.
        Erg(19) = Round(VA_Reg_Phasenverschiebung(1, 3), 4)

        ' All 19 rows are overwritten together. Auswertung_Serie reads exactly these cells back as
        ' one summary row.
        For i = 1 To 19
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Erg(i)
        Next i
        ' The error code is cleared only on this success path; the early exit above leaves it at
        ' 1.
        temp_Error = 0
    End Sub
#End Region

End Module
