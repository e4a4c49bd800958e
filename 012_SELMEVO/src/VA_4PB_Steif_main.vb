' Handles the evaluation screens of a four-point bending stiffness test. It labels the form in
' German or English by Prog_SPN_index, plots raw and prepared measurement tables, fits sine curves
' and computes the 28 result values. It also fits limit-modulus and master-curve relations to the
' result summary VA_AWG_ZF_Erg. The methods exchange data mostly through module-level globals and
' form controls, and each dialog reports back through Prog_Abfrage, which is zeroed before
' ShowDialog and read afterwards. VA_4PB_Steifigkeiten_DIA_Erg needs the coefficients from
' VA_4PB_Reg_Steifigkeiten, the two fitting steps need the grids that VA_4PB_GM_Daten and
' VA_4PB_HK_Daten fill, and each save and open pair shares one table layout.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports AD_0
Imports AD_1
Imports AD_Error
Imports AD_DatVerw
Imports AD_MatLib1

Module VA_4PB_Steif_main
    ''' <summary>
    ''' Prepares the form for this evaluation. It hides unrelated controls, shows five navigation
    ''' buttons, and sets chart titles and grid headers in the chosen language. It then builds the
    ''' 28 result labels, resets the summary table and opens panel 1 with only the file-read button
    ''' enabled. Later steps rely on the grid rows created here.
    ''' </summary>
    Public Sub VA_4PB_Steifigkeiten_Form_load(ByRef F_VA_main As F_VA_main_)

        ' Row k holds the label (column 1) and unit (column 2) of result k; row 0 and column 0
        ' stay unused. Only Prog_SPN_index 1 or 2 fills it, so any other value leaves every label
        ' and unit Nothing in the grids below.
        Dim temp_PK(28, 2) As String

        ' Controls of other evaluations are hidden first, so that only those switched on below
        ' remain visible.
        SELMEVO_OBF_Steuerung.SELMEVO_OBF_Elemente_ausblenden(F_VA_main)

        ' Gainsboro is the neutral button colour. VA_4PB_Steifigkeiten_GUI_Ansicht turns the
        ' active button light green and restores this colour when another panel is chosen.
        F_VA_main.Button1.Visible = True
        F_VA_main.Button1.BackColor = System.Drawing.Color.Gainsboro
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = System.Drawing.Color.Gainsboro
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = System.Drawing.Color.Gainsboro
        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = System.Drawing.Color.Gainsboro
        F_VA_main.Button5.Visible = True
        F_VA_main.Button5.BackColor = System.Drawing.Color.Gainsboro

        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.Panel_Toolbox.Visible = True

        F_VA_main.StB_Panel_TB.Visible = True
        F_VA_main.StB_Button_HK_Para_uebernehmen.Enabled = False

        ' Prog_SPN_index 1 selects the German texts and 2 the English ones. Both branches must
        ' keep the same 28 rows in the same order.
        Select Case Prog_SPN_index
            Case 1
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"
                F_VA_main.Button4.Text = "Grenzmodul"
                F_VA_main.Button5.Text = "Hauptkurve"

                F_VA_main.TabControl_1.TabPages(0).Text = "vertikale Kraft"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                ' Old series are removed so that curves from a previous test do not remain until
                ' new data are plotted.
                F_VA_main.Chart1.Series.Clear()

                F_VA_main.TabControl_2.TabPages(0).Text = "vertikale Verformung z(x)"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regressionsparameter"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Verformung z(x) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart2.Series.Clear()

                ' The secondary Y axis carries the force curve added by
                ' VA_4PB_Steifigkeiten_DIA_Erg, while the primary axis carries the deflection
                ' z(x).
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = True
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Verformung z(x) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Title = "Kraft F [N]"

                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Einheit"

                ' The position of each row is a contract. VA_4PB_Steifigkeiten_Auswertung writes
                ' Erg(k) into grid row k-1, and the limit-modulus and master-curve steps read
                ' summary columns 2 (T), 3 (f), 24 (φ) and 25 (S(mix)). Inserting or reordering a
                ' row here shifts all of them.
                temp_PK(1, 1) = "PK-Bez."
                temp_PK(1, 2) = "[-]"
                temp_PK(2, 1) = "T"
                temp_PK(2, 2) = "[°C]"
                temp_PK(3, 1) = "f"
                temp_PK(3, 2) = "[Hz]"
                temp_PK(4, 1) = "PK.-Länge"
                temp_PK(4, 2) = "[mm]"
                temp_PK(5, 1) = "PK.-Breite"
                temp_PK(5, 2) = "[mm]"
                temp_PK(6, 1) = "PK.-Höhe"
                temp_PK(6, 2) = "[mm]"
                temp_PK(7, 1) = "Raumdichte"
                temp_PK(7, 2) = "[g/cm³]"
                temp_PK(8, 1) = "PK.-Masse"
                temp_PK(8, 2) = "[g]"

                temp_PK(9, 1) = "L"
                temp_PK(9, 2) = "[mm]"
                temp_PK(10, 1) = "A"
                temp_PK(10, 2) = "[mm]"
                temp_PK(11, 1) = "x(s)"
                temp_PK(11, 2) = "[mm]"
                temp_PK(12, 1) = "m (Klemme)"
                temp_PK(12, 2) = "[g]"
                temp_PK(13, 1) = "m (IWA)"
                temp_PK(13, 2) = "[g]"
                temp_PK(14, 1) = "LW-Bereich"
                temp_PK(14, 2) = "[-]"
                temp_PK(15, 1) = "F"
                temp_PK(15, 2) = "[N]"
                temp_PK(16, 1) = "R² (F)"
                temp_PK(16, 2) = "[-]"
                temp_PK(17, 1) = "z(x)"
                temp_PK(17, 2) = "[mm]"
                temp_PK(18, 1) = "R² (z)"
                temp_PK(18, 2) = "[-]"
                temp_PK(19, 1) = "R(x)"
                temp_PK(19, 2) = "[-]"
                temp_PK(20, 1) = "R(A)"
                temp_PK(20, 2) = "[-]"
                temp_PK(21, 1) = "M(äq)"
                temp_PK(21, 2) = "[kg]"
                temp_PK(22, 1) = "ω"
                temp_PK(22, 2) = "[rad/s]"
                temp_PK(23, 1) = "I(x)"
                temp_PK(23, 2) = "[-]"
                temp_PK(24, 1) = "φ(x)"
                temp_PK(24, 2) = "[rad]"
                temp_PK(25, 1) = "S(mix)"
                temp_PK(25, 2) = "[MPa]"
                temp_PK(26, 1) = "K(x)"
                temp_PK(26, 2) = "[mm^-1]"
                temp_PK(27, 1) = "ε(x)"
                ' ChrW(&H3BC) is the Greek letter mu, which gives the unit µm/m.
                ' VA_4PB_Steifigkeiten_Auswertung scales the strain by 10⁶ to match this unit.
                temp_PK(27, 2) = "[" + ChrW(&H3BC) + "m/m]"
                temp_PK(28, 1) = "σ(x)"
                temp_PK(28, 2) = "[MPa]"

            Case 2
                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"
                F_VA_main.Button4.Text = "Modulus limits"
                F_VA_main.Button5.Text = "Mastercurve"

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

                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = True
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Deformation z(x) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Title = "Load F [N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()

                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Unit"


                temp_PK(1, 1) = "TS Name"
                temp_PK(1, 2) = "[-]"
                temp_PK(2, 1) = "T"
                temp_PK(2, 2) = "[°C]"
                temp_PK(3, 1) = "f"
                temp_PK(3, 2) = "[Hz]"
                temp_PK(4, 1) = "TS-Length"
                temp_PK(4, 2) = "[mm]"
                temp_PK(5, 1) = "TS-Width"
                temp_PK(5, 2) = "[mm]"
                temp_PK(6, 1) = "TS-Hight"
                temp_PK(6, 2) = "[mm]"
                temp_PK(7, 1) = "Bulk density"
                temp_PK(7, 2) = "[g/cm³]"
                temp_PK(8, 1) = "TS-weigth"
                temp_PK(8, 2) = "[g]"

                temp_PK(9, 1) = "L"
                temp_PK(9, 2) = "[mm]"
                temp_PK(10, 1) = "A"
                temp_PK(10, 2) = "[mm]"
                temp_PK(11, 1) = "x(s)"
                temp_PK(11, 2) = "[mm]"
                temp_PK(12, 1) = "m (clamp)"
                temp_PK(12, 2) = "[g]"
                temp_PK(13, 1) = "m (IDTV)"
                temp_PK(13, 2) = "[g]"
                temp_PK(14, 1) = "LC-Range"
                temp_PK(14, 2) = "[-]"
                temp_PK(15, 1) = "F"
                temp_PK(15, 2) = "[N]"
                temp_PK(16, 1) = "R² (F)"
                temp_PK(16, 2) = "[-]"
                temp_PK(17, 1) = "z(x)"
                temp_PK(17, 2) = "[mm]"
                temp_PK(18, 1) = "R² (z)"
                temp_PK(18, 2) = "[-]"
                temp_PK(19, 1) = "R(x)"
                temp_PK(19, 2) = "[-]"
                temp_PK(20, 1) = "R(A)"
                temp_PK(20, 2) = "[-]"
                temp_PK(21, 1) = "M(äq)"
                temp_PK(21, 2) = "[kg]"
                temp_PK(22, 1) = "ω"
                temp_PK(22, 2) = "[rad/s]"
                temp_PK(23, 1) = "I(x)"
                temp_PK(23, 2) = "[-]"
                temp_PK(24, 1) = "φ(x)"
                temp_PK(24, 2) = "[rad]"
                temp_PK(25, 1) = "S(mix)"
                temp_PK(25, 2) = "[MPa]"
                temp_PK(26, 1) = "K(x)"
                temp_PK(26, 2) = "[mm^-1]"
                temp_PK(27, 1) = "ε(x)"
                temp_PK(27, 2) = "[" + ChrW(&H3BC) + "m/m]"
                temp_PK(28, 1) = "σ(x)"
                temp_PK(28, 2) = "[MPa]"

        End Select
        ' A zero in cell (0,0) is taken as an uninitialised range table. The table is then
        ' recreated with count 2 and two rows holding 10, 98 and 102. Any nonzero count is kept
        ' untouched across reloads.
        If VA_MWD_LW_Bereich(0, 0) = 0 Then
            ReDim VA_MWD_LW_Bereich(2, 3)
            VA_MWD_LW_Bereich(0, 0) = 2
            VA_MWD_LW_Bereich(1, 1) = 10
            VA_MWD_LW_Bereich(1, 2) = 98
            VA_MWD_LW_Bereich(1, 3) = 102
            VA_MWD_LW_Bereich(2, 1) = 10
            VA_MWD_LW_Bereich(2, 2) = 98
            VA_MWD_LW_Bereich(2, 3) = 102
        End If
        ' All four filter boxes start ticked. StB_Check_Tuf_TP switches on the
        ' temperature/frequency filter that VA_4PB_GM_Daten applies.
        F_VA_main.StB_Check_Frequenz.Checked = True
        F_VA_main.StB_Check_Temperatur.Checked = True

        F_VA_main.StB_CheckLWBereich.Checked = True
        F_VA_main.StB_Check_Tuf_TP.Checked = True

        ' Column 0 (label) and column 2 (unit) are grey and read-only. Column 1 (value) is emptied
        ' so that no result from a previous specimen stays until the evaluation writes new values.
        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 28
        For k = 1 To 28
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(0).Value = temp_PK(k, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(0).Style.BackColor = System.Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(1).Value = Nothing
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(2).Value = temp_PK(k, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(2).Style.BackColor = System.Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(2).ReadOnly = True
        Next k


        ' ReDim without Preserve discards any summary rows collected earlier. Rows 1 and 2 take
        ' the 28 labels and units, and (0,2) records the 28 columns. Cell (0,1), the row count
        ' read by VA_4PB_GM_Daten and VA_4PB_HK_Daten, is 0 again, so those steps refuse to run
        ' until that count exceeds 3.
        ReDim VA_AWG_ZF_Erg(2, 28)
        VA_AWG_ZF_Erg(0, 2) = 28
        ' The summary grid mirrors the two header rows, with one column per result value.
        With F_VA_main.VA_AWT_DataGrid_ErgZF
            .RowCount = 2
            .ColumnCount = 28
            For k = 1 To 28
                VA_AWG_ZF_Erg(1, k) = temp_PK(k, 1)
                .Rows(0).Cells(k - 1).Value = temp_PK(k, 1)

                VA_AWG_ZF_Erg(2, k) = temp_PK(k, 2)
                .Rows(1).Cells(k - 1).Value = temp_PK(k, 2)

            Next k
        End With
        ' The visibility flags are rebuilt only when the array does not already hold 28 entries.
        ' Otherwise choices from a previous load survive, except that the ten entries set below
        ' are forced to 1 every time.
        If VA_AWG_ZF_Erg_Ansicht(0) <> 28 Then
            ReDim VA_AWG_ZF_Erg_Ansicht(28)
            VA_AWG_ZF_Erg_Ansicht(0) = 28
            For i = 1 To 28
                VA_AWG_ZF_Erg_Ansicht(i) = 0
            Next i
        End If
        VA_AWG_ZF_Erg_Ansicht(1) = 1
        VA_AWG_ZF_Erg_Ansicht(2) = 1
        VA_AWG_ZF_Erg_Ansicht(3) = 1
        VA_AWG_ZF_Erg_Ansicht(14) = 1
        VA_AWG_ZF_Erg_Ansicht(15) = 1
        VA_AWG_ZF_Erg_Ansicht(17) = 1
        VA_AWG_ZF_Erg_Ansicht(24) = 1
        VA_AWG_ZF_Erg_Ansicht(25) = 1
        VA_AWG_ZF_Erg_Ansicht(27) = 1
        VA_AWG_ZF_Erg_Ansicht(28) = 1
        ' SELMEVO_Daten.VA_AWG_ZF_Ansicht applies the flags just set to the summary view.
        SELMEVO_Daten.VA_AWG_ZF_Ansicht(0, 0, F_VA_main)

        ' Zeroing both slots means the next call finds no previous panel to hide, because 0
        ' matches no case, and only shows panel 1.
        VA_Panel_Ansicht(2) = 0
        VA_Panel_Ansicht(1) = 0

        VA_4PB_Steifigkeiten_GUI_Ansicht(F_VA_main, 1)
        ' At first only reading a file is possible. The other toolbox buttons stay disabled until
        ' later steps enable them.
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False

    End Sub

    ''' <summary>
    ''' Switches the visible work area. VA_Panel_Ansicht keeps two slots: (1) is the previous panel
    ''' and (2) the current one. The panel, toolbox and button of the old number are hidden and
    ''' reset to grey. Then those of the new number are shown, its button turns light green and the
    ''' toolbox caption is set. Numbers outside 1 to 5 match no case, and passing the current number
    ''' hides and then reshows the same panel.
    ''' </summary>
    Public Sub VA_4PB_Steifigkeiten_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, ByVal temp_Panael_neu As Integer)
        ' The shift has to happen before the two Select blocks, because the old value of slot 2
        ' becomes the panel to hide.
        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        VA_Panel_Ansicht(2) = temp_Panael_neu

        Select Case VA_Panel_Ansicht(1)
            Case 1
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = System.Drawing.Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False

            Case 2
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False
                F_VA_main.Button2.BackColor = System.Drawing.Color.Gainsboro
            Case 3
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = System.Drawing.Color.Gainsboro
            Case 4
                F_VA_main.Panel_SZSV_Grenzmodul.Visible = False
                F_VA_main.StB_Panel_GM.Visible = False
                F_VA_main.Button4.BackColor = System.Drawing.Color.Gainsboro
            Case 5
                F_VA_main.Panel_SZSV_Hauptkurve.Visible = False
                F_VA_main.StB_Panel_HK.Visible = False
                F_VA_main.Button5.BackColor = System.Drawing.Color.Gainsboro

        End Select

        Select Case VA_Panel_Ansicht(2)
            Case 1
                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"
                F_VA_main.Button1.BackColor = System.Drawing.Color.LightGreen
            Case 2
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = System.Drawing.Color.LightGreen
            Case 3
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = System.Drawing.Color.LightGreen
            Case 4
                F_VA_main.Panel_SZSV_Grenzmodul.Visible = True
                F_VA_main.StB_Panel_GM.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Grenzmodul)"
                F_VA_main.Button4.BackColor = System.Drawing.Color.LightGreen
            Case 5
                F_VA_main.Panel_SZSV_Hauptkurve.Visible = True
                F_VA_main.StB_Panel_HK.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Hauptkurve)"
                F_VA_main.Button5.BackColor = System.Drawing.Color.LightGreen
        End Select

    End Sub

    ''' <summary>
    ''' Draws measurement data into Chart1 (force) and Chart2 (deflection). temp_index 1 uses a
    ''' window of rows from the raw table VA_MWD_Rohdaten, and temp_index 2 uses all of the prepared
    ''' table VA_MWD_Daten; any other value changes nothing. In both tables cell (0,0) holds the row
    ''' count and column 1 the time plotted on the X axis.
    ''' </summary>
    Public Sub VA_4PB_Steifigkeiten_DIA_MWD(temp_index As Integer, ByRef F_VA_main As F_VA_main_)


        Dim k As Integer
        Dim temp_PK1(2) As Double
        Dim temp_Kraft_max(2) As Long
        Dim temp_PK2(2) As Double


        ' Only rows 1 to 22 of the result grid are emptied; rows 23 to 28 keep their values. The
        ' result chart is cleared because its curves belong to the previous data.
        If temp_index = 1 Then
            For k = 1 To 22
                F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(k - 1).Cells(1).Value = Nothing
            Next k
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If
        If temp_index = 1 Then
            ' i becomes the first row and j the last row whose column-2 value lies within
            ' VA_MWD_Para(3) to VA_MWD_Para(4). Every row between them is plotted, including any
            ' that fall outside that range. If no row qualifies, i stays 0, j is set to -1 below
            ' and nothing is plotted.
            Dim j, i As Long
            ' Assigning column 2 to a Long rounds a fractional value to a whole number before the
            ' range test, so 2.4 is tested as 2.
            Dim temp_Max_Kraft As Long
            ' Column 5 of configuration row VA_PM_config(0, 3) decides whether deflection channels
            ' are drawn further down.
            Dim index_Temp As Integer = VA_PM_config(0, 3)

            ' The X bounds start crossed (minimum 1000, maximum 0) so that the first qualifying
            ' time replaces both. Each new extreme is rounded to 0.1 and pushed out by 0.1. A time
            ' of 3.24 gives a maximum of (32 + 1) / 10 = 3.3, and 0.87 gives a minimum of (9 - 1)
            ' / 10 = 0.8. Later rows are compared with these widened bounds.
            temp_PK1(1) = 1000
            temp_PK1(2) = 0.0#
            i = 0
            j = 0

            For k = 1 To CInt(VA_MWD_Rohdaten(0, 0))
                temp_Max_Kraft = VA_MWD_Rohdaten(k, 2)
                If (temp_Max_Kraft >= VA_MWD_Para(3)) And _
               (temp_Max_Kraft <= VA_MWD_Para(4)) Then
                    If i = 0 Then
                        i = k
                    End If
                    j = k


                    If temp_PK1(2) < VA_MWD_Rohdaten(k, 1) Then
                        temp_PK1(2) = (Math.Round(VA_MWD_Rohdaten(k, 1) * 10) + 1) / 10
                    End If

                    If temp_PK1(1) > VA_MWD_Rohdaten(k, 1) Then
                        temp_PK1(1) = (Math.Round(VA_MWD_Rohdaten(k, 1) * 10) - 1) / 10
                    End If

                End If
            Next k
            ' The NaN bounds hand both axis limits back to the chart's automatic scaling, so an
            ' empty window does not leave the crossed start values on the axes.
            If i = 0 Then j = -1 : temp_PK1(1) = Double.NaN : temp_PK1(2) = Double.NaN

            ' Both regression-parameter grids get seven rows: a(1) to a(6) with empty values, and
            ' R² last.
            F_VA_main.DataGrid_RegPara_1.RowCount = 7
            For k = 1 To 6
                F_VA_main.DataGrid_RegPara_1.Rows.Item(k - 1).Cells(0).Value = "a(" + CStr(k) + ")"
                F_VA_main.DataGrid_RegPara_1.Rows.Item(k - 1).Cells(0).Style.BackColor = System.Drawing.Color.LightGray
                F_VA_main.DataGrid_RegPara_1.Rows.Item(k - 1).Cells(1).Value = Nothing
            Next k
            F_VA_main.DataGrid_RegPara_1.Rows.Item(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_1.Rows.Item(6).Cells(0).Style.BackColor = System.Drawing.Color.LightGray
            F_VA_main.DataGrid_RegPara_1.Rows.Item(6).Cells(1).Value = Nothing


            ' Chart1 gets a single line series of column 4 against time. Its name follows the
            ' language index.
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

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_PK1(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_PK1(2)

            For k = i To j
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Rohdaten(k, 1), VA_MWD_Rohdaten(k, 4))
            Next k

            F_VA_main.DataGrid_RegPara_2.RowCount = 7
            For k = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows.Item(k - 1).Cells(0).Value = "a(" + CStr(k) + ")"
                F_VA_main.DataGrid_RegPara_2.Rows.Item(k - 1).Cells(0).Style.BackColor = System.Drawing.Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows.Item(k - 1).Cells(1).Value = Nothing
            Next k
            F_VA_main.DataGrid_RegPara_2.Rows.Item(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows.Item(6).Cells(0).Style.BackColor = System.Drawing.Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(6).Cells(1).Value = Nothing

            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = temp_PK1(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_PK1(2)


            ' Deflection is drawn only when the configuration value is 2 or 4. Otherwise Chart2
            ' ends up with no series, but with the same X bounds as Chart1.
            If (VA_PM_config(index_Temp, 5) = 2) Or (VA_PM_config(index_Temp, 5) = 4) Then

                ' The Y bounds are found over both channels, columns 15 and 16. They are rounded
                ' to 0.001 and widened by 0.001 the same way as the time bounds, so 0.0514 becomes
                ' a maximum of (51 + 1) / 1000 = 0.052.
                temp_PK2(1) = 1000
                temp_PK2(2) = -1000

                For k = i To j
                    For j1 = 15 To 16
                        If temp_PK2(2) < VA_MWD_Rohdaten(k, j1) Then
                            temp_PK2(2) = (Math.Round(VA_MWD_Rohdaten(k, j1) * 1000) + 1) / 1000
                        End If

                        If temp_PK2(1) > VA_MWD_Rohdaten(k, j1) Then
                            temp_PK2(1) = (Math.Round(VA_MWD_Rohdaten(k, j1) * 1000) - 1) / 1000
                        End If
                    Next
                Next k

                ' Both channel series are built in one loop, so they differ only by k in name and
                ' source column.
                For k = 1 To 2
                    F_VA_main.Chart2.Series.Add(k - 1)
                    F_VA_main.Chart2.Series(k - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart2.Series(k - 1).BorderWidth = 2
                    F_VA_main.Chart2.Series(k - 1).Points.Clear()

                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart2.Series(k - 1).Name = "IWA_" + CStr(k)
                        Case 2
                            F_VA_main.Chart2.Series(k - 1).Name = "IDTV_" + CStr(k)
                    End Select

                    ' Series k plots column 14 + k, so the first series takes column 15 and the
                    ' second takes column 16.
                    For anz_Zeile = i To j
                        F_VA_main.Chart2.Series(k - 1).Points.AddXY(VA_MWD_Rohdaten(anz_Zeile, 1), VA_MWD_Rohdaten(anz_Zeile, 14 + k))
                    Next anz_Zeile
                Next k
                ' Without qualifying rows the bounds would stay at 1000 and -1000, so they are
                ' reset to NaN like the X bounds.
                If i = 0 Then temp_PK2(1) = Double.NaN : temp_PK2(2) = Double.NaN
                F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = temp_PK2(1)
                F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = temp_PK2(2)


            End If


        End If
        ' The prepared table is plotted completely: force from column 4 and deflection from column
        ' 7, each against time in column 1.
        If temp_index = 2 Then

            temp_PK1(1) = 1000
            temp_PK1(2) = 0.0#

            ' The time bounds are rounded as above, but over all rows and without a NaN fallback.
            ' An empty table therefore leaves the X axis at minimum 1000 and maximum 0.
            For k = 1 To CInt(VA_MWD_Daten(0, 0))
                If temp_PK1(2) < VA_MWD_Daten(k, 1) Then
                    temp_PK1(2) = (Math.Round(VA_MWD_Daten(k, 1) * 10) + 1) / 10
                End If
                If temp_PK1(1) > VA_MWD_Daten(k, 1) Then
                    temp_PK1(1) = (Math.Round(VA_MWD_Daten(k, 1) * 10) - 1) / 10
                End If
            Next k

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

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_PK1(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_PK1(2)

            For k = 1 To CInt(VA_MWD_Daten(0, 0))
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(k, 1), VA_MWD_Daten(k, 4))
            Next k


            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart2.Series(0).BorderWidth = 2
            F_VA_main.Chart2.Series(0).Points.Clear()
            F_VA_main.Chart2.Series(0).Name = "z(x)"

            ' The deflection bounds use column 7 with the 0.001 rounding. Chart2 then takes the
            ' same time bounds as Chart1.
            temp_PK2(1) = 1000
            temp_PK2(2) = -1000

            For k = 1 To CInt(VA_MWD_Daten(0, 0))
                If temp_PK2(2) < VA_MWD_Daten(k, 7) Then
                    temp_PK2(2) = (Math.Round(VA_MWD_Daten(k, 7) * 1000) + 1) / 1000
                End If
                If temp_PK2(1) > VA_MWD_Daten(k, 7) Then
                    temp_PK2(1) = (Math.Round(VA_MWD_Daten(k, 7) * 1000) - 1) / 1000
                End If
            Next k
            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = temp_PK2(1)
            F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = temp_PK2(2)

            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = temp_PK1(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_PK1(2)

            For temp_n = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten(temp_n, 1), VA_MWD_Daten(temp_n, 7))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs the sine regressions on the prepared record. Row 1 of VA_Reg_Para controls the force
    ''' fit (time against column 4) and row 3 the deflection fit (time against column 7). Column 1
    ''' is the on flag, and columns 2 and 3 are the counts passed to SELMEVO_Reg_sin. The results go
    ''' to rows 1 and 3 of VA_Reg_Koeff. A cancelled dialog returns temp_Error = 1.
    ''' </summary>
    Public Sub VA_4PB_Reg_Steifigkeiten(ByRef temp_Error As Integer)
        Dim F_VA_RegPara As New F_VA_RegPara_
        ' Both arrays are sized from the row count at entry and use indices 1 onward, matching the
        ' 1-based rows of VA_MWD_Daten.
        Dim temp_x(CInt(VA_MWD_Daten(0, 0))) As Double
        Dim temp_y(CInt(VA_MWD_Daten(0, 0))) As Double
        Dim Anz_Daten, Anz_Freq As Integer
        Dim temp_Reg_koeff(7) As Double

        ' All coefficient rows are cleared first. A fit switched off in the dialog therefore
        ' leaves zeros in its row of VA_Reg_Koeff instead of old results.
        ReDim VA_Reg_Koeff(4, 7)

        ' Prog_Abfrage carries the dialog's answer. It is zeroed before ShowDialog and only a 1
        ' counts as confirmation, so closing the window in any other way aborts.
        Prog_Abfrage = 0
        F_VA_RegPara.ShowDialog()
        ' The form is disposed at once; from here on only global tables such as VA_Reg_Para are
        ' read.
        F_VA_RegPara.Dispose()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        If VA_Reg_Para(1, 1) = 1 Then
            For i = 1 To VA_MWD_Daten(0, 0)
                temp_x(i) = VA_MWD_Daten(i, 1)
                temp_y(i) = VA_MWD_Daten(i, 4)
            Next i
            Anz_Daten = VA_Reg_Para(1, 2)
            Anz_Freq = VA_Reg_Para(1, 3)

            ' The array is reset between fits so that no value from the previous fit remains in
            ' what is handed to SELMEVO_Reg_sin.
            For i = 1 To 7
                temp_Reg_koeff(i) = 0.0#
            Next i

            ' VA_MWD_Para(1) is the value that VA_4PB_Steifigkeiten_Auswertung shows as f and uses
            ' for ω = 2πf. Column 7 of the returned coefficients is later shown as R² of this fit.
            SELMEVO_Regression.SELMEVO_Reg_sin(temp_x, temp_y, Anz_Daten, Anz_Freq, VA_MWD_Para(1), temp_Reg_koeff, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(1, i) = temp_Reg_koeff(i)
            Next i
        End If

        ' The deflection fit fills row 3, the row read by VA_4PB_Steifigkeiten_DIA_Erg and by the
        ' R² (z) result. Rows 2 and 4 are not filled in this method.
        If VA_Reg_Para(3, 1) = 1 Then
            For i = 1 To VA_MWD_Daten(0, 0)
                temp_x(i) = VA_MWD_Daten(i, 1)
                temp_y(i) = VA_MWD_Daten(i, 7)
            Next i
            Anz_Daten = VA_Reg_Para(3, 2)
            Anz_Freq = VA_Reg_Para(3, 3)

            For i = 1 To 7
                temp_Reg_koeff(i) = 0.0#
            Next i

            SELMEVO_Regression.SELMEVO_Reg_sin(temp_x, temp_y, Anz_Daten, Anz_Freq, VA_MWD_Para(1), temp_Reg_koeff, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(3, i) = temp_Reg_koeff(i)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Draws the fitted curves, not the measurements, into the result chart. Deflection comes from
    ''' VA_Reg_Koeff row 3 on the primary Y axis, and force comes from row 1 on the secondary axis.
    ''' Each curve is evaluated with Func_3.func_cos at the times of VA_MWD_Daten and limited to the
    ''' first rows, as the exit test below shows. VA_4PB_Reg_Steifigkeiten must therefore have run
    ''' first.
    ''' </summary>
    Public Sub VA_4PB_Steifigkeiten_DIA_Erg(ByRef F_VA_main As F_VA_main_)
        Dim temp_zXt, temp_PK_CL, temp_X_Achse(2), temp_Y_Achse(2) As Double
        Dim temp_i As Integer
        Dim temp_PK(6) As Double
        F_VA_main.VA_AWT_chart_Erg.Series.Clear()

        'IDTV1
        F_VA_main.VA_AWT_chart_Erg.Series.Add(0)
        F_VA_main.VA_AWT_chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(0).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(0).Color = Drawing.Color.Blue
        F_VA_main.VA_AWT_chart_Erg.Series(0).Name = "z(x)"
        F_VA_main.VA_AWT_chart_Erg.Series(0).YAxisType = DataVisualization.Charting.AxisType.Primary
        F_VA_main.VA_AWT_chart_Erg.Series(0).XAxisType = DataVisualization.Charting.AxisType.Primary

        ' Only the first three coefficients are passed to func_cos; index 0 of the resized array
        ' stays 0.
        ReDim temp_PK(3)
        temp_PK(1) = VA_Reg_Koeff(3, 1)
        temp_PK(2) = VA_Reg_Koeff(3, 2)
        temp_PK(3) = VA_Reg_Koeff(3, 3)

        temp_X_Achse(2) = 0.0#
        temp_Y_Achse(1) = 10000
        temp_Y_Achse(2) = -10000
        ' Plotting stops at the first row whose column 2 exceeds that of row 1 by more than 1.
        ' With column-2 values 5, 5, 6, 6, 7, the four rows holding 5 and 6 are drawn and the loop
        ' ends at 7. Row 1 always passes this test.
        temp_i = VA_MWD_Daten(1, 2)
        For k = 1 To VA_MWD_Daten(0, 0)

            temp_zXt = Func_3.func_cos(VA_MWD_Daten(k, 1), temp_PK, VA_MWD_Para(1))

            If VA_MWD_Daten(k, 2) > temp_i + 1 Then Exit For
            F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(VA_MWD_Daten(k, 1), temp_zXt)

            ' The X maximum follows the last plotted time; the minimum is fixed at 0 below.
            temp_X_Achse(2) = VA_MWD_Daten(k, 1)

            If temp_Y_Achse(1) > temp_zXt Then
                temp_Y_Achse(1) = temp_zXt
            End If
            If temp_Y_Achse(2) < temp_zXt Then
                temp_Y_Achse(2) = temp_zXt
            End If
        Next k

        ' The deflection range is rounded to 0.001 and widened by 0.001 on each side. For example,
        ' -0.1234 becomes (-123 - 1) / 1000 = -0.124 and 0.1236 becomes (124 + 1) / 1000 = 0.125.
        temp_Y_Achse(1) = (Math.Round(temp_Y_Achse(1) * 1000) - 1) / 1000
        temp_Y_Achse(2) = (Math.Round(temp_Y_Achse(2) * 1000) + 1) / 1000
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = temp_Y_Achse(1)
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Maximum = temp_Y_Achse(2)

        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0.0#
        temp_X_Achse(2) = (Math.Round(temp_X_Achse(2) * 1000) + 1) / 1000
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = temp_X_Achse(2)

        ' The force series is bound to the secondary Y axis, so its newton scale on AxisY2 is
        ' independent of the millimetre scale of z(x).
        F_VA_main.VA_AWT_chart_Erg.Series.Add(1)
        F_VA_main.VA_AWT_chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_Erg.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_chart_Erg.Series(1).Color = Drawing.Color.Red
        F_VA_main.VA_AWT_chart_Erg.Series(1).Name = "F"
        F_VA_main.VA_AWT_chart_Erg.Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
        F_VA_main.VA_AWT_chart_Erg.Series(1).XAxisType = DataVisualization.Charting.AxisType.Primary

        ReDim temp_PK(3)
        temp_PK(1) = VA_Reg_Koeff(1, 1)
        temp_PK(2) = VA_Reg_Koeff(1, 2)
        temp_PK(3) = VA_Reg_Koeff(1, 3)

        ' Force starts from ±100000 instead of ±10000 because its values are larger. The same row
        ' limit as for the deflection applies.
        temp_Y_Achse(1) = 100000
        temp_Y_Achse(2) = -100000

        temp_i = VA_MWD_Daten(1, 2)
        For k = 1 To VA_MWD_Daten(0, 0)

            temp_PK_CL = Func_3.func_cos(VA_MWD_Daten(k, 1), temp_PK, VA_MWD_Para(1))
            If VA_MWD_Daten(k, 2) > temp_i + 1 Then Exit For

            F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(VA_MWD_Daten(k, 1), temp_PK_CL)
            If temp_Y_Achse(1) > temp_PK_CL Then
                temp_Y_Achse(1) = temp_PK_CL
            End If
            If temp_Y_Achse(2) < temp_PK_CL Then
                temp_Y_Achse(2) = temp_PK_CL
            End If
        Next k

        ' The force range is rounded to tens and widened by 10. For example, -523 gives (-52 - 1)
        ' · 10 = -530 and 518 gives (52 + 1) · 10 = 530.
        temp_Y_Achse(1) = (Math.Round(temp_Y_Achse(1) / 10) - 1) * 10
        temp_Y_Achse(2) = (Math.Round(temp_Y_Achse(2) / 10) + 1) * 10
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Maximum = temp_Y_Achse(2)
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Minimum = temp_Y_Achse(1)
        F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.IsReversed = False

    End Sub

    ''' <summary>
    ''' Fills the limit-modulus grid from the result summary, with one row per summary row. Each row
    ''' holds name, T, f, S(mix) from column 25 and the phase from column 24, plus an editable tick
    ''' that decides whether VA_4PB_GM_bestimmen uses the row. At least four summary rows are
    ''' required; with three or fewer the method returns temp_Error = 1 without touching the grid.
    ''' </summary>
    Public Sub VA_4PB_GM_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        If VA_AWG_ZF_Erg(0, 1) <= 3 Then
            temp_Error = 1
            Exit Sub
        End If

        ' Daten -> DataGrid_GM
        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0
        Dim anzrowcount As Integer = 0

        ' Summary rows start at index 3 because rows 1 and 2 hold labels and units, hence i + 2.
        For i = 1 To VA_AWG_ZF_Erg(0, 1)

            Dim Temp_T As Double = VA_AWG_ZF_Erg(i + 2, 2)
            Dim Temp_f As Double = VA_AWG_ZF_Erg(i + 2, 3)
            Dim Temp_Phi_lag, Temp_Phi_Grad As Double

            ' With the correction box ticked, the text value is divided by 1000 and turned into a
            ' phase through 2π·value·f, which is subtracted from the stored phase. For 5 in the
            ' box and f = 10 Hz this gives 2π · 0.005 · 10 ≈ 0.314 rad. With f = 0, 1 / f is
            ' infinite and the correction becomes 0.
            If F_VA_main.StB_Check_Phasenwinkel.Checked Then
                Temp_Phi_lag = Str2Val(F_VA_main.StB_TextBox_Phasenwinkel.Text) / 1000
                Temp_Phi_Grad = 2 * Math.PI * Temp_Phi_lag / (1 / Temp_f)
            Else
                Temp_Phi_Grad = 0.0#
            End If

            anzrowcount = anzrowcount + 1
            F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = anzrowcount
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(0).Value = VA_AWG_ZF_Erg(i + 2, 1)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(1).Value = VA_AWG_ZF_Erg(i + 2, 2)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(2).Value = VA_AWG_ZF_Erg(i + 2, 3)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(2).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(3).Value = VA_AWG_ZF_Erg(i + 2, 25)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(3).ReadOnly = True
            ' The phase that is shown, and later fitted, is rounded to three decimals after the
            ' correction.
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(4).Value = Math.Round(VA_AWG_ZF_Erg(i + 2, 24) - Temp_Phi_Grad, 3)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(4).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(5).Value = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(5).ReadOnly = False
            ' This filter only clears ticks. Rows below -10 °C or above 20 °C are dropped, and at
            ' the two limits the frequency decides: T = -10 keeps f < 10 Hz and T = 20 keeps f ≥
            ' 10 Hz. So T = 20, f = 5 is unticked, while T = 20, f = 10 stays ticked.
            If F_VA_main.StB_Check_Tuf_TP.Checked Then
                If Temp_T < -10 Or Temp_T > 20 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(5).Value = False
                End If
                If Temp_T = -10 And Temp_f >= 10 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(5).Value = False
                End If
                If Temp_T = 20 And Temp_f < 10 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(5).Value = False
                End If

            End If
            ' The maximum-temperature filter works independently. A row unticked by either filter
            ' stays unticked, although the user can still change ticks by hand.
            If F_VA_main.StB_Check_Tmax.Checked Then
                Dim temp_Tmax As Double = Str2Val(F_VA_main.StB_TextBox_Tmax.Text)
                If Temp_T > temp_Tmax Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(anzrowcount - 1).Cells(5).Value = False
                End If

            End If
        Next i

        ' The fit chart and parameter grid are emptied so that no earlier fit appears next to the
        ' new data, and the data tab is brought to the front.
        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()
        F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 0
        F_VA_main.TabControl_SZSV_GrenzM.SelectTab(0)

    End Sub

    ''' <summary>
    ''' Fits the phase against the absolute modulus of the ticked rows. Fit 1 is a straight line on
    ''' E and fit 2 a quadratic on log10 E; the choice is stored in VA_Reg_GM_HK(1). A cancelled
    ''' dialog or fewer than three ticked rows returns temp_Error = 1. An R² of 0.7 or less turns
    ''' its cell red and raises message 311, but the fit is kept. Drawing then goes to
    ''' VA_SZSV_Steif_main.VA_SZSV_GM_Dia in the argument order of VA_4PB_GM_Dia, with min_Abs_E as
    ''' the lower E bound.
    ''' </summary>
    Public Sub VA_4PB_GM_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim F_VA_GM_RegPara As New F_VA_GM_RegPara_
        Dim temp_reg_Funktion As Integer
        Dim temp_Emin_VD, temp_Emax_VD As Double
        Dim Daten_grenzm(1, 2) As Double
        Dim x_w(1) As Double
        Dim y_w(1) As Double
        Dim x_w_PK(1) As Double
        Dim PK(1) As Double
        Dim min_Abs_E As Double

        Dim i, Anz_D As Integer

        Prog_Abfrage = 0
        F_VA_GM_RegPara.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            F_VA_GM_RegPara.Dispose()
            Exit Sub
        End If

        ' The combo index is 0-based, so the first entry becomes fit type 1. The form is closed
        ' only after this value has been read.
        temp_reg_Funktion = F_VA_GM_RegPara.VA_combo_GM.SelectedIndex + 1
        VA_Reg_GM_HK(1) = temp_reg_Funktion
        Call F_VA_GM_RegPara.Close()


        Dim anz_row As Integer = F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount

        ''ermittlung der AnzDat
        Anz_D = 0
        ' The grid is read in two passes. The first counts ticked rows to size Daten_grenzm, and
        ' the second copies E (column 3) and phase (column 4) of those rows.
        For i = 1 To anz_row

            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(5).Value = True Then
                Anz_D = Anz_D + 1
            End If
        Next
        ' Returning here leaves the previous parameter grid and chart as they were.
        If Anz_D < 3 Then
            temp_Error = 1
            Exit Sub
        End If

        ReDim Daten_grenzm(Anz_D, 2)
        Anz_D = 0
        For i = 1 To anz_row
            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(5).Value = True Then
                Anz_D = Anz_D + 1
                Daten_grenzm(Anz_D, 1) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(3).Value
                Daten_grenzm(Anz_D, 2) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(4).Value
            End If
        Next i

        ReDim x_w(Anz_D)
        ReDim y_w(Anz_D)
        ReDim x_w_PK(Anz_D)
        Select Case temp_reg_Funktion
            Case 1
                For i = 1 To Anz_D
                    x_w(i) = Daten_grenzm(i, 1)
                    y_w(i) = Daten_grenzm(i, 2)
                Next

                ReDim PK(2)
                ' Read as phase = PK(1)·E + PK(2), the same highest-power-first order the
                ' quadratic in VA_4PB_GM_Dia uses. E_max is where the line reaches zero phase, and
                ' E_min is fixed at 0. For example, m₁ = -0.00005 and m₀ = 1.0 give E_max = -1.0 /
                ' -0.00005 = 20000.
                Call Reg_Poly(Anz_D, 1, x_w, y_w, PK)

                temp_Emin_VD = 0.0
                temp_Emax_VD = -PK(2) / PK(1)

                For i = 1 To Anz_D
                    x_w_PK(i) = func_poly(1, x_w(i), PK)
                Next

                ' x_w_PK holds the fitted phase at each data point, so PK(0) ends up as the R²
                ' between measured and fitted phase.
                PK(0) = R_quad(y_w, x_w_PK, Anz_D)

            Case 2
                ' min_Abs_E records the smallest E of the ticked rows and is set only in this
                ' branch. For fit 1 it is still 0 when passed to the drawing call.
                min_Abs_E = 100000.0#
                For i = 1 To Anz_D
                    ' The logarithm needs E > 0. A zero or negative modulus gives an infinite or
                    ' NaN x value, which then enters the fit.
                    x_w(i) = Math.Log10(Daten_grenzm(i, 1))
                    y_w(i) = Daten_grenzm(i, 2)
                    If min_Abs_E > Daten_grenzm(i, 1) Then
                        min_Abs_E = Daten_grenzm(i, 1)
                    End If
                Next

                ReDim PK(3)
                Call Reg_Poly(Anz_D, 2, x_w, y_w, PK)

                ' E_min and E_max come from the two roots of PK(1)·lg²E + PK(2)·lgE + PK(3) = 0
                ' and are converted back with 10^. Coefficients -1, 8 and -15 give lg E = 4 - 1 =
                ' 3 and 4 + 1 = 5, so E_min = 1000 and E_max = 100000. With a positive PK(1) the
                ' two roots swap roles, and a negative discriminant makes both NaN.
                Dim temp_lgE_min As Double = -PK(2) / (2 * PK(1)) + Math.Sqrt(Math.Pow(PK(2), 2) - 4 * PK(1) * PK(3)) / (2 * PK(1))
                Dim temp_lgE_max As Double = -PK(2) / (2 * PK(1)) - Math.Sqrt(Math.Pow(PK(2), 2) - 4 * PK(1) * PK(3)) / (2 * PK(1))

                temp_Emin_VD = 10 ^ temp_lgE_min
                temp_Emax_VD = 10 ^ temp_lgE_max

                For i = 1 To Anz_D
                    x_w_PK(i) = func_poly(2, x_w(i), PK)
                Next

                PK(0) = R_quad(y_w, x_w_PK, Anz_D)
        End Select

        ' The parameter grid has five rows for the line (E_min, E_max, m₁, m₀, R²) and six for the
        ' quadratic (E_min, E_max, a(1) to a(3), R²). VA_4PB_GM_speichern saves these values in
        ' row order, and VA_4PB_GM_oeffnen tells the fit type from the count 5 or 6.
        Select Case temp_reg_Funktion
            Case 1
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 5
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Value = "E_min"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(1).Value = Math.Round(temp_Emin_VD, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Value = "E_max"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(1).Value = Math.Round(temp_Emax_VD, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Value = "m₁"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(1).Value = Math.Round(PK(1), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Value = "m₀"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(1).Value = Math.Round(PK(2), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Value = Math.Round(PK(0), 3)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Style.BackColor = Drawing.Color.LightGray
                ' The result stays in place and is still drawn even when this check flags it.
                If PK(0) <= 0.7 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Style.BackColor = Drawing.Color.Red
                    Call E_VA.E_VA_Error(311, Prog_SPN_index)
                Else
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Style.BackColor = Drawing.Color.White
                End If

            Case 2
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 6
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Value = "E_min"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(1).Value = Math.Round(temp_Emin_VD, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Value = "E_max"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(1).Value = Math.Round(temp_Emax_VD, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Value = "a(1)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(1).Value = Math.Round(PK(1), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Value = "a(2)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(1).Value = Math.Round(PK(2), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Value = "a(3)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Value = Math.Round(PK(3), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(1).Value = Math.Round(PK(0), 3)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(2).Style.BackColor = Drawing.Color.LightGray

                If PK(0) <= 0.7 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(1).Style.BackColor = Drawing.Color.Red
                    Call E_VA.E_VA_Error(311, Prog_SPN_index)
                Else
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(1).Style.BackColor = Drawing.Color.White
                End If
        End Select
        ' Bereich Diagramm
        Call VA_SZSV_Steif_main.VA_SZSV_GM_Dia(F_VA_main, temp_reg_Funktion, Daten_grenzm, Anz_D, x_w_PK, temp_Emax_VD, PK, min_Abs_E, temp_Error)
    End Sub


    ''' <summary>
    ''' Draws the limit-modulus chart: ticked data as blue diamond bubbles and the fit as a red
    ''' line, with axis titles set by language and fit type. It then switches to the fit tab. For
    ''' fit 1, y_w must hold the fitted phase at each data point; for fit 2 the curve is sampled
    ''' from a(1) to a(3) between temp_Emin_VD and Emax.
    ''' </summary>
    Public Sub VA_4PB_GM_Dia(ByRef F_VA_main As F_VA_main_, _
       ByVal temp_RegFunktion As Integer, ByVal Daten_GrenzM(,) As Double, _
       ByVal temp_Anz_Auswahl As Integer, ByVal y_w() As Double, _
       ByVal Emax As Double, ByVal a() As Double, ByVal temp_Emin_VD As Double, _
       ByRef temp_Error As Integer)


        ' Bereich Diagramm
        Dim q As Long
        Dim temp_y_reg As Double

        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()

        Select Case Prog_SPN_index
            Case 1
                Select Case temp_RegFunktion
                    Case 1
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "abs. E-Modul E [N/mm²]"
                    Case 2
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "log(10)E [N/mm²]"
                End Select
                F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title = "Phasenwinkel [rad]"

            Case 2
                Select Case temp_RegFunktion
                    Case 1
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "abs. modulus E [N/mm²]"
                    Case 2
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "log(10)E [N/mm²]"
                End Select
                F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title = "Phase lag [rad]"
        End Select

        ' Series 0 shows the ticked data and series 1 the fit. Both are recreated on every call
        ' because the chart was cleared above.
        F_VA_main.VA_AWT_chart_GrenzM.Series.Add(0)
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).BorderWidth = 1
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).Color = Drawing.Color.Blue
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerSize = 10
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerBorderWidth = 1
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).CustomProperties = "BubbleMaxSize=2"
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).Name = "VD"

        ''  VD - Daten 
        For i = 1 To temp_Anz_Auswahl
            F_VA_main.VA_AWT_chart_GrenzM.Series(0).Points.AddXY(Daten_GrenzM(i, 1), Daten_GrenzM(i, 2))
        Next
        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Minimum = 0.0#
        ' The X axis runs from 0 to the next multiple of 5000 above E_max, in steps of 5000. E_max
        ' = 23400 gives Round(4.68) · 5000 + 5000 = 30000. Math.Round rounds halves to even, so
        ' E_max = 12500 gives Round(2.5) = 2 and a maximum of 15000.
        q = Math.Round(Emax / 5000, 0) * 5000 + 5000
        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Maximum = q
        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Interval = 5000

        ''  Reg-Funktion 
        F_VA_main.VA_AWT_chart_GrenzM.Series.Add(1)
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).Color = Drawing.Color.Red
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).Name = "Reg"

        Select Case temp_RegFunktion
            Case 1
                ' For the line, the fitted values at the data points are joined. When E_max is
                ' positive, one more point at (E_max, 0) extends the line to zero phase.
                For i = 1 To temp_Anz_Auswahl
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(Daten_GrenzM(i, 1), y_w(i))
                Next
                If Emax > 0 Then
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(Emax, 0.0#)
                End If

            Case 2
                ' The quadratic is sampled every 10 N/mm² from the lower bound up to E_max, so
                ' 1000 to 30000 gives 2901 points. A start of 0 is moved to 1 because log10(0) is
                ' infinite, and changing the loop variable shifts the later points to 11, 21 and
                ' so on. A lower bound above E_max draws no curve.
                For x As Double = temp_Emin_VD To Emax Step 10
                    If x > Emax Then Exit For
                    If x = 0 Then x = 1

                    temp_y_reg = a(1) * Math.Log10(x) ^ 2 + a(2) * Math.Log10(x) + a(3)
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(x, temp_y_reg)
                Next
        End Select

        ' Zum Reg-Reiter
        F_VA_main.TabControl_SZSV_GrenzM.SelectTab(1)


    End Sub

    ''' <summary>
    ''' Packs the limit-modulus grids into one object table for SELMEVO_DatV.VA_AWG_GM_speichern.
    ''' Cell (0,0) holds the data-row count and (0,1) the parameter count. From row 1 onward,
    ''' columns 1 to 5 hold name, T, f, E and phase, column 6 holds the tick as 1 or 0, and column 0
    ''' holds the parameter values. The table is as tall as the larger count, and VA_4PB_GM_oeffnen
    ''' reads the same layout.
    ''' </summary>
    Public Sub VA_4PB_GM_speichern(ByRef F_VA_main As F_VA_main_)
        Dim temp_Datei(,) As Object
        ReDim temp_Datei(6, 6)
        ' If either grid is empty, the jump skips all filling and the 7 × 7 table is passed with
        ' every cell still Nothing.
        If F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0 Then GoTo Ende
        If F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 0 Then GoTo Ende

        Dim rowcount_daten As Integer = F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount
        Dim rowcount_Para As Integer = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount
        If rowcount_daten >= rowcount_Para Then
            ReDim temp_Datei(rowcount_daten, 6)
        Else
            ReDim temp_Datei(rowcount_Para, 6)
        End If
        temp_Datei(0, 0) = rowcount_daten
        temp_Datei(0, 1) = rowcount_Para

        For j = 1 To rowcount_daten
            temp_Datei(j, 1) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(j - 1).Cells(0).Value
            temp_Datei(j, 2) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(j - 1).Cells(1).Value
            temp_Datei(j, 3) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(j - 1).Cells(2).Value
            temp_Datei(j, 4) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(j - 1).Cells(3).Value
            temp_Datei(j, 5) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(j - 1).Cells(4).Value
            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(j - 1).Cells(5).Value = True Then
                temp_Datei(j, 6) = 1
            Else
                temp_Datei(j, 6) = 0
            End If
        Next

        For i = 1 To rowcount_Para
            temp_Datei(i, 0) = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(i - 1).Cells(1).Value
        Next

Ende:
        Call SELMEVO_DatV.VA_AWG_GM_speichern(VA_AWG_config(0, 0), temp_Datei)


    End Sub

    ''' <summary>
    ''' Restores a saved limit-modulus evaluation. It clears the grids and chart, reads the test's
    ''' .GMB file and rebuilds both grids, then redraws and enables the fit button. It returns with
    ''' everything left empty when reading fails, when the file's row count differs from the current
    ''' summary count VA_AWG_ZF_Erg(0, 1), or when either count is 0.
    ''' </summary>
    Public Sub VA_4PB_GM_oeffnen(ByRef F_VA_main As F_VA_main_)
        Dim Error_Code As Integer
        Dim temp_Datei(,) As Object
        Dim temp_Gdaten(1, 2) As Double


        Dim Daten_Anz, Para_Anz As Integer
        Dim reg_Funktion As Integer
        Dim E_min, E_max As Double
        Dim PK(1) As Double
        Dim DpK(1) As Double

        ReDim temp_Datei(6, 6)

        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 0
        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()

        ' The file sits in the test's own folder under Versuche and carries the test name from
        ' VA_AWG_config(0, 0).
        Dim Datei As String = Prog_Projekt_Pfad & "Versuche\" & _
                        VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".GMB"

        Error_Code = 0
        Call SELMEVO_DatV.VA_AWG_GM_einlesen(Datei, temp_Datei, Error_Code)

        If Error_Code <> 0 Then Exit Sub
        If temp_Datei(0, 0) <> VA_AWG_ZF_Erg(0, 1) Then Exit Sub

        Daten_Anz = CInt(temp_Datei(0, 0))
        If Daten_Anz = 0 Then Exit Sub

        Para_Anz = CInt(temp_Datei(0, 1))
        If Para_Anz = 0 Then Exit Sub

        ' Five parameters mean the line (E_min, E_max, m₁, m₀, R²) and six mean the quadratic
        ' (E_min, E_max, a(1) to a(3), R²), in the row order VA_4PB_GM_bestimmen writes. Any other
        ' count leaves reg_Funktion at 0, so the parameter grid stays empty while the data table
        ' and drawing call still run.
        Select Case Para_Anz
            Case 5
                reg_Funktion = 1
                E_min = temp_Datei(1, 0)
                E_max = temp_Datei(2, 0)
                ReDim PK(2)
                PK(1) = temp_Datei(3, 0)
                PK(2) = temp_Datei(4, 0)
                PK(0) = temp_Datei(5, 0)
            Case 6
                reg_Funktion = 2
                E_min = temp_Datei(1, 0)
                E_max = temp_Datei(2, 0)
                ReDim PK(3)
                PK(1) = temp_Datei(3, 0)
                PK(2) = temp_Datei(4, 0)
                PK(3) = temp_Datei(5, 0)
                PK(0) = temp_Datei(6, 0)

        End Select
        Dim temp_Anz_AT As Integer = 0
        ReDim temp_Gdaten(Daten_Anz, 2)
        ReDim DpK(Daten_Anz)

        ''''''''''''  Tabelle erstellen '''''''''''''''''''''
        F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = Daten_Anz

        ' temp_E_min_max tracks the smallest E among ticked rows for the quadratic and serves as
        ' the lower drawing bound. For the line it stays at 100000.
        Dim temp_E_min_max As Double = 100000
        For i = 1 To Daten_Anz
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(0).Value = temp_Datei(i, 1)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(1).Value = temp_Datei(i, 2)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(2).Value = temp_Datei(i, 3)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(2).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(3).Value = temp_Datei(i, 4)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(3).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(4).Value = temp_Datei(i, 5)
            F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(4).ReadOnly = True
            ' Ticked rows are collected again and their fitted phase is recomputed from the stored
            ' coefficients, because the file keeps only the parameters, not the fitted values.
            If temp_Datei(i, 6) = 1 Then
                F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(5).Value = True
                temp_Anz_AT = temp_Anz_AT + 1
                temp_Gdaten(temp_Anz_AT, 1) = temp_Datei(i, 4)
                temp_Gdaten(temp_Anz_AT, 2) = temp_Datei(i, 5)
                If reg_Funktion = 1 Then
                    DpK(temp_Anz_AT) = func_poly(1, temp_Datei(i, 4), PK)
                End If
                If reg_Funktion = 2 Then
                    DpK(temp_Anz_AT) = func_poly(2, Math.Log10(temp_Datei(i, 4)), PK)
                    If temp_E_min_max > temp_Datei(i, 4) Then
                        temp_E_min_max = temp_Datei(i, 4)
                    End If
                End If

            Else
                F_VA_main.VA_AWT_DataGrid_GrenzM.Rows.Item(i - 1).Cells(5).Value = False

            End If
        Next i

        Select Case reg_Funktion
            Case 1
                ' VA_Reg_GM_HK(1) is set from the file so that it matches the fit type just
                ' loaded.
                VA_Reg_GM_HK(1) = 1
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 5
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Value = "E_min"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(1).Value = Math.Round(E_min, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Value = "E_max"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(1).Value = Math.Round(E_max, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Value = "m₁"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(1).Value = Math.Round(PK(1), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Value = "m₀"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(1).Value = Math.Round(PK(2), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Value = Math.Round(PK(0), 3)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Style.BackColor = Drawing.Color.LightGray
                If PK(0) <= 0.7 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Style.BackColor = Drawing.Color.Red
                    Call E_VA.E_VA_Error(311, Prog_SPN_index)
                Else
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Style.BackColor = Drawing.Color.White
                End If


            Case 2
                VA_Reg_GM_HK(1) = 2
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 6
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Value = "E_min"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(1).Value = Math.Round(E_min, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(2).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Value = "E_max"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(1).Value = Math.Round(E_max, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Value = "a(1)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(1).Value = Math.Round(PK(1), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(2).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Value = "a(2)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(1).Value = Math.Round(PK(2), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(3).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Value = "a(3)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(1).Value = Math.Round(PK(3), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(4).Cells(2).Style.BackColor = Drawing.Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(1).Value = Math.Round(PK(0), 3)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(2).Style.BackColor = Drawing.Color.LightGray
                If PK(0) <= 0.7 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(1).Style.BackColor = Drawing.Color.Red
                    Call E_VA.E_VA_Error(311, Prog_SPN_index)
                Else
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(5).Cells(1).Style.BackColor = Drawing.Color.White
                End If

        End Select

        Call VA_SZSV_Steif_main.VA_SZSV_GM_Dia(F_VA_main, reg_Funktion, temp_Gdaten, temp_Anz_AT, DpK, E_max, PK, temp_E_min_max, Error_Code)
        ' The fit button is enabled so that the loaded data can be fitted again.
        F_VA_main.StB_Button_GM_bestimmen.Enabled = True


    End Sub

    ''' <summary>
    ''' Copies the result summary into the master-curve grid: name, T, f and S(mix) from column 25.
    ''' Every row starts ticked, and only the tick is editable. Unlike the limit-modulus step, no
    ''' filters are applied. Three or fewer summary rows return temp_Error = 1; otherwise the old
    ''' chart and parameters are cleared and the data tab is selected.
    ''' </summary>
    Public Sub VA_4PB_HK_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        If VA_AWG_ZF_Erg(0, 1) <= 3 Then
            temp_Error = 1
            Exit Sub
        End If


        ' Setting the count to 0 first drops all old rows, so every row, including the red or
        ' white colouring of column 3, starts fresh.
        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = CInt(VA_AWG_ZF_Erg(0, 1))

        For i = 1 To VA_AWG_ZF_Erg(0, 1)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(0).Value = VA_AWG_ZF_Erg(i + 2, 1)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(1).Value = VA_AWG_ZF_Erg(i + 2, 2)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(2).Value = VA_AWG_ZF_Erg(i + 2, 3)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(2).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).Value = VA_AWG_ZF_Erg(i + 2, 25)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).Value = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).ReadOnly = False
        Next i

        F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 0
        F_VA_main.TabControl_SZSV_MasterE.SelectTab(0)

    End Sub

    ''' <summary>
    ''' Fits a master curve of the absolute modulus over temperature and frequency for the ticked
    ''' rows, with the reference temperature fixed at 20 °C. Fit 1 transforms each modulus using the
    ''' E_min and E_max from the dialog and solves a three-term least-squares problem. Fit 2
    ''' iterates on four free parameters with E_min held at 0. Both end with a seven-row parameter
    ''' grid, an R² check and the drawing. A cancelled dialog, fewer than five ticked rows, or, for
    ''' fit 1, a modulus outside E_min to E_max returns temp_Error = 1.
    ''' </summary>
    Public Sub VA_4PB_HK_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim F_VA_HK_Para As New F_VA_HK_Para_
        Dim temp_T0, Emin_VD, Emax_VD As Double  ' Abfrage
        Dim temp_reg_Funktion As Integer
        Dim temp_Daten_MasterE(1, 3) As Double
        Dim Anz_daten As Integer
        Dim temp_x_Daten(1) As Double
        Dim temp_y_Daten(1) As Double
        Dim temp_a_Daten(1) As Double
        Dim temp_Regress_E(1) As Double
        Dim temp_Daten_GM(1) As Double
        Dim temp_Regress_PK(3) As Double
        Dim temp_PK_r As Double
        Dim temp_R_quad As Double

        ' The dialog is prefilled with E_min and E_max from rows 0 and 1 of the limit-modulus
        ' parameter grid when that fit exists, and with 0 and 25000 otherwise.
        If F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount > 0 Then
            Emin_VD = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(0).Cells(1).Value
            Emax_VD = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows.Item(1).Cells(1).Value
        Else
            Emin_VD = 0.0#
            Emax_VD = 25000
        End If

        F_VA_HK_Para.VA_TextBox_Emin.Text = Emin_VD
        F_VA_HK_Para.VA_TextBox_Emax.Text = Emax_VD

        '***************************  PK Frage  T0, Emin, Emax ***********************************
        Prog_Abfrage = 0
        F_VA_HK_Para.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        Emin_VD = Str2Val(F_VA_HK_Para.VA_TextBox_Emin.Text)
        Emax_VD = Str2Val(F_VA_HK_Para.VA_TextBox_Emax.Text)
        ' Fit type 1 or 2 comes from the 0-based combo index and is also stored in
        ' VA_Reg_GM_HK(2).
        temp_reg_Funktion = F_VA_HK_Para.VA_Combo_HK.SelectedIndex + 1
        VA_Reg_GM_HK(2) = temp_reg_Funktion
        Call F_VA_HK_Para.Close()

        ' Counting first sizes temp_Daten_MasterE; the second pass then copies T, f and E of the
        ' ticked rows.
        Anz_daten = 0
        For i = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
            If F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).Value = True Then
                Anz_daten = Anz_daten + 1
            End If
        Next i

        ' Either fit needs at least five ticked rows.
        If Anz_daten < 5 Then
            temp_Error = 1
            Exit Sub
        End If

        ReDim temp_Daten_MasterE(Anz_daten, 3)
        Anz_daten = 0
        For i = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
            If F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).Value = True Then
                Anz_daten = Anz_daten + 1
                temp_Daten_MasterE(Anz_daten, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(1).Value
                temp_Daten_MasterE(Anz_daten, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(2).Value
                temp_Daten_MasterE(Anz_daten, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).Value
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).Style.BackColor = Drawing.Color.White
                ' For fit 1, every ticked modulus must lie within E_min to E_max, because the
                ' transform below needs E − E_min > 0 and a ratio above 1. The first row outside
                ' that range turns red, message 310 is raised and the method returns. Rows
                ' processed before it have already been reset to white.
                If temp_reg_Funktion = 1 Then
                    If temp_Daten_MasterE(Anz_daten, 3) > Emax_VD Then
                        Call E_VA.E_VA_Error(310, Prog_SPN_index)
                        temp_Error = 1
                    End If
                    If temp_Daten_MasterE(Anz_daten, 3) < Emin_VD Then
                        Call E_VA.E_VA_Error(310, Prog_SPN_index)
                        temp_Error = 1
                    End If
                    If temp_Error = 1 Then
                        F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).Style.BackColor = Drawing.Color.Red
                        Exit Sub
                    End If

                End If
            End If
        Next i

        If temp_reg_Funktion = 1 Then
            '  11----   Reg - Funktion
            ReDim temp_x_Daten(Anz_daten)
            ReDim temp_y_Daten(Anz_daten)
            ReDim temp_a_Daten(Anz_daten)
            ReDim temp_Regress_E(Anz_daten)

            temp_T0 = 20.0
            For i = 1 To Anz_daten
                ' x is log10 f, y is the inverse-temperature shift from T₀ divided by ln 10, and a
                ' is the transformed modulus. For T = 10 °C, y = (1/283.15 − 1/293.15) / 2.3026 ≈
                ' 5.23·10⁻⁵. With E_min = 0, E_max = 30000 and E = 10000, a = ln(3 − 1) ≈ 0.693. E
                ' equal to E_min divides by zero and E equal to E_max gives ln 0, both infinite.
                temp_x_Daten(i) = Math.Log(temp_Daten_MasterE(i, 2)) / Math.Log(10)
                temp_y_Daten(i) = (1 / (temp_Daten_MasterE(i, 1) + 273.15) - 1 / (temp_T0 + 273.15)) / Math.Log(10)
                temp_a_Daten(i) = Math.Log((Emax_VD - Emin_VD) / (temp_Daten_MasterE(i, 3) - Emin_VD) - 1)
                temp_Regress_E(i) = temp_Daten_MasterE(i, 3)
            Next i


            ' Gleichungen für y=Bx
            ' A.T_x A.T_y =A²T_x log E A.Tx=z1 und A.Ty =z0  t_x=A.x+Tr
            ' Gleichungen für y'=Cx'
            ' A=exp(-z1/E) B=-E/z1 x'= A.T_x  C = A.T_y/A.T_x = z0/z1 C= Fak*E 

            ' erste Regression für x und y Werte
            Dim temp_A(1, 1) As Double
            Dim temp_B(1, 1) As Double
            ' Least squares through the normal equations. A has one zero-based row per point with
            ' columns y, x and 1, B holds the transformed moduli, and the coefficients are
            ' (AᵀA)⁻¹·Aᵀ·B. temp_Regress_PK(1) belongs to y, (2) to x and (3) to the constant.
            ReDim temp_A(Anz_daten - 1, 2)
            For j = 0 To Anz_daten - 1
                temp_A(j, 0) = temp_y_Daten(j + 1)
                temp_A(j, 1) = temp_x_Daten(j + 1)
                temp_A(j, 2) = 1.0
            Next

            ReDim temp_B(Anz_daten - 1, 1)
            For j = 0 To Anz_daten - 1
                temp_B(j, 0) = temp_a_Daten(j + 1)
            Next

            Dim temp_Ax(,) As Double
            temp_Ax = New Double(2, Anz_daten - 1) {}
            temp_Ax = MatLib.Transpose(temp_A)
            Dim temp_NA As Double(,) = New Double(Anz_daten - 1, Anz_daten - 1) {}
            temp_NA = MatLib.Multiply(temp_Ax, temp_A)

            Dim temp_PK(2, 2) As Double
            temp_PK = MatLib.Multiply(MatLib.Multiply(MatLib.Inv(temp_NA), temp_Ax), temp_B)

            For j = 1 To 3
                temp_Regress_PK(j) = temp_PK(j - 1, 0)
            Next

            ' Φ is the ratio of the y coefficient to the x coefficient. The x coefficient and the
            ' constant are shown as z₁ and z₀.
            temp_PK_r = temp_Regress_PK(1) / temp_Regress_PK(2)

            ReDim temp_Daten_GM(Anz_daten)
            For j = 1 To Anz_daten
                ' The moduli modelled by Func_1.E_Modul_Typ1 are compared with the measured ones
                ' to give R².
                temp_Daten_GM(j) = AD_1.Func_1.E_Modul_Typ1(Emin_VD, Emax_VD, _
                                   temp_Daten_MasterE(j, 1), temp_Daten_MasterE(j, 2), _
                                   temp_T0, temp_PK_r, temp_Regress_PK(2), temp_Regress_PK(3))
            Next j
            temp_R_quad = R_quad(temp_Regress_E, temp_Daten_GM, Anz_daten)

        End If

        If temp_reg_Funktion = 2 Then
            '  22----   Reg - Funktion
            Dim temp_PK(5), Regress(5) As Double
            Dim temp_Index_PK(5) As Integer


            Dim j1, j2, j3, Index_akt As Integer

            Dim PK_w(3, 4), Regress_x(3), Regress_dx(3) As Double
            ''   PK - Bestimmung

            Dim Arg_norm As Double
            Dim gxnorm As Double
            Dim Arg_akt As Double
            Dim sum As Double
            Dim Index_reg_PK As Integer

            ' Five parameter slots are set up. Slot 1 has index 0 and stays fixed at temp_PK(1) =
            ' 0. Slots 2 to 5 become free parameters 1 to 4 with start values 25000, 25000, -0.5
            ' and 1.5. temp_Index_PK maps each slot to its free parameter, and j2 ends at 4, the
            ' number of free parameters.
            Index_reg_PK = 1  ' 1 oder 2
            j2 = 0
            j3 = 0
            For j1 = 1 To 5
                j3 = j3 + 1
                If j1 > 1 Then
                    j2 = j2 + 1
                    temp_Index_PK(j3) = j2
                    temp_PK(j3) = 0
                    If j1 = 2 Then Regress(j2) = 25000.0#
                    If j1 = 3 Then Regress(j2) = 25000.0#
                    If j1 = 4 Then Regress(j2) = -0.5
                    If j1 = 5 Then Regress(j2) = 1.5
                Else
                    temp_Index_PK(j3) = 0
                    temp_PK(j3) = 0
                End If
            Next j1

            ' PK_w is the j2 × (j2 + 1) augmented system that gauss solves, with the gradient
            ' copied into its last column.
            ReDim PK_w(j2, j2 + 1)
            ReDim Regress_x(j2)
            ReDim Regress_dx(j2)

            Arg_norm = 0.000001
            gxnorm = 0.000001


            Arg_akt = 0.000001
            Index_akt = 0
            '  Regression

            temp_T0 = 20.0
            ReDim temp_x_Daten(Anz_daten)
            ReDim temp_y_Daten(Anz_daten)
            ReDim temp_Regress_E(Anz_daten)
            For j1 = 1 To Anz_daten
                temp_x_Daten(j1) = temp_Daten_MasterE(j1, 1)
                temp_y_Daten(j1) = temp_Daten_MasterE(j1, 2)
                temp_Regress_E(j1) = temp_Daten_MasterE(j1, 3)
            Next j1

            ' Each pass builds the gradient and the matrix, solves for the step and subtracts it
            ' from the parameters. The loop ends after 200 passes or once the summed absolute
            ' gradient falls below j2 · 10⁻⁶ = 4·10⁻⁶; reaching the pass limit simply ends the
            ' loop.
            Do
                reg_gradient_multi(j2, Anz_daten, temp_x_Daten, temp_y_Daten, temp_Regress_E, Regress, Regress_x, temp_PK, temp_Index_PK, Index_reg_PK, Arg_norm, Arg_akt)
                reg_matrix_multi(j2, Anz_daten, temp_x_Daten, temp_y_Daten, temp_Regress_E, Regress, Regress_x, PK_w, temp_PK, temp_Index_PK, Index_reg_PK, Arg_norm, Arg_akt)
                For j1 = 1 To j2
                    PK_w(j1, j2 + 1) = Regress_x(j1)
                Next j1
                gauss(j2, PK_w, Regress_dx)
                sum = 0
                For j1 = 1 To j2
                    Regress(j1) = Regress(j1) - Regress_dx(j1)
                    sum = sum + Math.Abs(Regress_x(j1))
                Next j1
                Index_akt = Index_akt + 1
            Loop Until (Index_akt = 200) Or (sum < j2 * gxnorm)

            ReDim temp_Daten_GM(Anz_daten)
            For j1 = 1 To Anz_daten
                temp_Daten_GM(j1) = func_E_Modul_sigmoid_Typ1(temp_x_Daten(j1), temp_y_Daten(j1), Regress, temp_PK, temp_Index_PK)
            Next j1
            temp_R_quad = R_quad(temp_Regress_E, temp_Daten_GM, Anz_daten)
            ''     umrechnung E-Module

            For j1 = 1 To 5
                ' Free values are copied back into their slots. Slot 1 has index 0 and keeps its
                ' 0, so E_min shows 0, while slots 2 to 5 give E_max, Φ, z₁ and z₀.
                If temp_Index_PK(j1) <> 0 Then
                    temp_PK(j1) = Regress(temp_Index_PK(j1))
                End If
            Next j1
            Emin_VD = temp_PK(1)
            Emax_VD = temp_PK(2)
            temp_PK_r = temp_PK(3)
            temp_Regress_PK(2) = temp_PK(4)
            temp_Regress_PK(3) = temp_PK(5)

        End If


        ' The row order T₀, Emin, Emax, Φ, z₁, z₀, R² must stay fixed. VA_4PB_HK_Para_uebernehmen
        ' reads it by row number, VA_4PB_HK_speichern saves it in this order and VA_4PB_HK_oeffnen
        ' restores it. R² is stored as text with three decimals.
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 7
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(0).Value = "T₀"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(0).Style.BackColor = Drawing.Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(1).Value = temp_T0
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(2).Value = "[°C]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(2).Style.BackColor = Drawing.Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(0).Value = "Emin"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(1).Value = Math.Round(Emin_VD, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(2).Value = "[N\mm²]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(2).Style.BackColor = Drawing.Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(0).Value = "Emax"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(0).Style.BackColor = Drawing.Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(1).Value = Math.Round(Emax_VD, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(2).Value = "[N\mm²]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(2).Style.BackColor = Drawing.Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(0).Value = "Φ"c
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(0).Style.BackColor = Drawing.Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(1).Value = Math.Round(temp_PK_r, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(2).Style.BackColor = Drawing.Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(0).Value = "z₁"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(0).Style.BackColor = Drawing.Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(1).Value = Math.Round(temp_Regress_PK(2), 8)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(2).Style.BackColor = Drawing.Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(0).Value = "z₀"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(0).Style.BackColor = Drawing.Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(1).Value = Math.Round(temp_Regress_PK(3), 8)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(2).Style.BackColor = Drawing.Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(0).Value = "R²"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(0).Style.BackColor = Drawing.Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(1).Value = temp_R_quad.ToString("n3")
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(2).Style.BackColor = Drawing.Color.LightGray

        ' As in the limit-modulus step, an R² at or below 0.7 turns red and raises message 311,
        ' but the result is kept.
        If temp_R_quad <= 0.7 Then
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(1).Style.BackColor = Drawing.Color.Red
            Call E_VA.E_VA_Error(311, Prog_SPN_index)
        Else
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(1).Style.BackColor = Drawing.Color.White
        End If

        ' Drawing goes to VA_SZSV_Steif_main.VA_SZSV_HK_Dia in the argument order of
        ' VA_4PB_HK_Dia.
        Call VA_SZSV_Steif_main.VA_SZSV_HK_Dia(F_VA_main, Anz_daten, temp_Daten_MasterE, Emax_VD, Emin_VD, temp_Regress_PK, temp_PK_r, temp_T0)

    End Sub

    ''' <summary>
    ''' Draws the master curve and then selects the fit tab. Measured moduli appear as blue bubbles
    ''' over the reduced frequency X*, the curve from Func_1.E_Modul_Typ1_fkorr as a red line, and
    ''' E_max and E_min as dashed green lines. Koeff(2) and Koeff(3) are the z₁ and z₀ values;
    ''' Koeff(1) is not read.
    ''' </summary>
    Public Sub VA_4PB_HK_Dia(ByRef F_VA_main As F_VA_main_, ByVal temp_Anz_Dat As Integer, _
                         ByVal Daten_MasterE(,) As Double, ByVal temp_Emax As Double, _
                         ByVal temp_Emin As Double, ByVal Koeff() As Double, _
                         ByVal temp_m As Double, ByVal Tr As Double)

        Dim temp_Max_min As Double
        Dim temp_x(1, 2) As Double
        Dim temp_y() As Double
        Dim temp_PK() As Double

        ReDim temp_x(temp_Anz_Dat, 2)

        For i = 1 To temp_Anz_Dat
            ' X* = log10(f · exp(m · (1/(T + 273.15) − 1/(Tr + 273.15)))). With m = 10000, T = 10
            ' °C, Tr = 20 °C and f = 10 Hz: 10000 · 1.2048·10⁻⁴ = 1.2048, exp gives 3.336, and
            ' log10(33.36) ≈ 1.52.
            temp_Max_min = Math.Log10(1 / (Math.Exp(-temp_m * (1 / (Daten_MasterE(i, 1) + 273.15) - 1 / (Tr + 273.15)))) * Daten_MasterE(i, 2))
            temp_x(i, 1) = temp_Max_min
            temp_x(i, 2) = Daten_MasterE(i, 3)
        Next i

        F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()

        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(0)
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).BorderWidth = 1
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).Color = Drawing.Color.Blue
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).MarkerSize = 10
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).MarkerBorderWidth = 1
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).CustomProperties = "BubbleMaxSize=2"
        F_VA_main.VA_AWT_Chart_MasterE.Legends(0).Docking = DataVisualization.Charting.Docking.Top
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).Name = "VD"

        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Title = "X*(f,T) [-]"

        Select Case Prog_SPN_index
            Case 1
                F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
            Case 2
                F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Title = "absolute modulus |E| [N/mm²]"
        End Select

        For i = 1 To temp_Anz_Dat
            F_VA_main.VA_AWT_Chart_MasterE.Series(0).Points.AddXY(temp_x(i, 1), temp_x(i, 2))
        Next i

        ReDim temp_PK(2)
        ReDim temp_y(2)

        ReDim temp_x(30, 2)

        ' Thirty curve points run from -4.0 to 10.5 in steps of 0.5, because the first increment
        ' lifts -4.5 to -4.0. The last point lies beyond the X axis maximum of 10.
        temp_Max_min = -4.5
        For i = 1 To 30
            temp_Max_min = temp_Max_min + 0.5
            temp_x(i, 1) = temp_Max_min
            temp_x(i, 2) = AD_1.Func_1.E_Modul_Typ1_fkorr(temp_Emin, temp_Emax, temp_Max_min, Koeff(2), Koeff(3))
        Next i

        temp_y(1) = 0.0#
        ' The Y axis ends at the next thousand above E_max: 23400 gives (23 + 1) · 1000 = 24000.
        ' Halves round to even, so 23500 gives 24 and a maximum of 25000.
        temp_y(2) = (Math.Round(temp_Emax / 1000) + 1) * 1000

        temp_PK(1) = -4.0
        temp_PK(2) = 10.0

        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(1)
        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(2)
        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(3)

        F_VA_main.VA_AWT_Chart_MasterE.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_Chart_MasterE.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_Chart_MasterE.Series(1).Color = Drawing.Color.Red
        F_VA_main.VA_AWT_Chart_MasterE.Series(1).Name = "Reg"
        For i = 1 To 30
            F_VA_main.VA_AWT_Chart_MasterE.Series(1).Points.AddXY(temp_x(i, 1), temp_x(i, 2))
        Next i
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).BorderWidth = 2
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Color = Drawing.Color.Green
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Name = "E_max"
        ' The E_max guide runs from the middle of the X range, 3, to the right edge at 10. The
        ' E_min guide runs from 3 to the left edge at -4.
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Points.AddXY((temp_PK(1) + temp_PK(2)) / 2, temp_Emax)
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Points.AddXY(temp_PK(2), temp_Emax)


        F_VA_main.VA_AWT_Chart_MasterE.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).BorderWidth = 2
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Color = Drawing.Color.Green
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Name = "E_min"
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Points.AddXY((temp_PK(1) + temp_PK(2)) / 2, temp_Emin)
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Points.AddXY(temp_PK(1), temp_Emin)

        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Minimum = temp_PK(1)
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Maximum = temp_PK(2)
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Minimum = temp_y(1)
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Maximum = temp_y(2)

        F_VA_main.TabControl_SZSV_MasterE.SelectTab(1)

    End Sub

    ''' <summary>
    ''' Writes the master-curve parameters into a material database. It lists the available
    ''' databases and lets the user pick one unless exactly one is usable, then loads it into the
    ''' global MDB_ tables. Next it asks for an existing or new material and shows the parameters in
    ''' a material dialog. After checking the material class it stores the row, writes an .AZF text
    ''' file of the ticked data and saves the database. Every cancel sets temp_Error = 1 and returns
    ''' before the database or file is written.
    ''' </summary>
    Public Sub VA_4PB_HK_Para_uebernehmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        Dim Temp_Daten(1, 3) As Object

        Dim MDB_Dateiname As String
        Dim MDBDatei_index As Integer
        Dim MaterialK As String
        Dim MatDatei As String


        Dim F_MDB_Open As New F_MDB_Open_
        Dim F_MDB_Para As New F_MDB_Mat_neu_VA_
        Dim F_MDB_Mat_neu As New F_MDB_Material_neu_
        Dim F_MDB_Hinweis_Mat_gefunden As New F_MDB_Mat_Hinweis_
        Dim F_MDB_Material_Para As New F_MDB_Material_Para_

        temp_Error = 0
        ' Temp_Daten lists the databases: (0,0) is the count, column 1 the name, column 2 a value
        ' shown beside it, and column 3 = 1 marks a usable entry. No entries, or no usable one,
        ' raises message 320.
        Call AD_DatVerw.DALRODOR_DatV.MDB_Auswahl_Erstellen(Temp_Daten, temp_Error)

        If temp_Error <> 0 Then Exit Sub
        If Temp_Daten(0, 0) = 0 Then
            Call E_VA.E_VA_Error(320, Prog_SPN_index)
            Exit Sub
        End If

        Dim MDB_Anz As Integer = 0
        For i = 1 To Temp_Daten(0, 0)
            If Temp_Daten(i, 3) = 1 Then MDB_Anz = MDB_Anz + 1
        Next
        If MDB_Anz = 0 Then
            Call E_VA.E_VA_Error(320, Prog_SPN_index)
            Exit Sub
        End If
        ' With a single usable database the selection dialog is skipped, and the GoTo jumps
        ' straight to opening that database.
        If MDB_Anz = 1 Then
            For i = 1 To Temp_Daten(0, 0)
                If Temp_Daten(i, 3) = 1 Then
                    MDBDatei_index = i
                    MDB_Dateiname = Temp_Daten(i, 1)
                    GoTo Datei_oeffnen
                End If
            Next i
        End If

        F_MDB_Open.DataGrid_Datei.RowCount = MDB_Anz
        MDB_Anz = 0
        For i = 1 To Temp_Daten(0, 0)
            If Temp_Daten(i, 3) = 1 Then
                MDB_Anz = MDB_Anz + 1
                F_MDB_Open.DataGrid_Datei.Rows.Item(MDB_Anz - 1).Cells(0).Value = Temp_Daten(i, 1)
                F_MDB_Open.DataGrid_Datei.Rows.Item(MDB_Anz - 1).Cells(1).Value = Temp_Daten(i, 3)
                F_MDB_Open.DataGrid_Datei.Rows.Item(MDB_Anz - 1).Cells(1).Style.BackColor = Drawing.Color.GreenYellow
                F_MDB_Open.DataGrid_Datei.Rows.Item(MDB_Anz - 1).Cells(2).Value = Temp_Daten(i, 2)
                Select Case Prog_SPN_index
                    Case 1
                        CType(F_MDB_Open.DataGrid_Datei.Rows.Item(MDB_Anz - 1).Cells(3), DataGridViewButtonCell).Value _
                        = "öffnen"
                    Case 2
                        CType(F_MDB_Open.DataGrid_Datei.Rows.Item(MDB_Anz - 1).Cells(3), DataGridViewButtonCell).Value _
                        = "open"
                End Select
            End If
        Next i

        ' Here Prog_Abfrage returns the 1-based row picked in the list; 0 means cancel.
        Prog_Abfrage = 0
        Call F_MDB_Open.ShowDialog()

        If Prog_Abfrage = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        ' The row number picks the name from column 0 of the dialog grid, which lists only usable
        ' databases in their original order.
        MDB_Dateiname = F_MDB_Open.DataGrid_Datei.Rows.Item(Prog_Abfrage - 1).Cells(0).Value

Datei_oeffnen:
        ' The five global tables are passed to MDB_oeffnen. The code below treats
        ' MDB_Daten_Steif(0,0) as the material count and (0,1) as a database type, testing it for
        ' 1 and 4.
        Call AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, MDB_Dateiname, MDB_Daten_Steif, _
                                              MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, _
                                              MDB_Daten_prob, temp_Error)

        If temp_Error <> 0 Then Exit Sub

        MDB_Name = MDB_Dateiname

        F_MDB_Para.TextBox_MDB_Bez.Text = MDB_Name
        F_MDB_Para.TextBox_MDB_Typ.Text = CType(MDB_Daten_Steif(0, 1), String)
        F_MDB_Para.Combo_Mat_Auswahl.SelectedIndex = -1
        F_MDB_Para.Combo_Mat_Auswahl.Items.Clear()
        ' Combo entry 0 is always the new-material entry, and entry k is material k, so the
        ' selected index doubles as the row number in the tables.
        Select Case Prog_SPN_index
            Case 1
                F_MDB_Para.Combo_Mat_Auswahl.Items.Add("neues Material")
            Case 2
                F_MDB_Para.Combo_Mat_Auswahl.Items.Add("new material")
        End Select
        If MDB_Daten_Steif(0, 0) > 0 Then
            For i = 1 To MDB_Daten_Steif(0, 0)
                F_MDB_Para.Combo_Mat_Auswahl.Items.Add(MDB_Daten_Steif(i, 1))
            Next i
        End If
        F_MDB_Para.Combo_Mat_Auswahl.SelectedIndex = 0
        Dim MatBez As String

        Prog_Abfrage = 0
        Call F_MDB_Para.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        MDBDatei_index = F_MDB_Para.Combo_Mat_Auswahl.SelectedIndex
        F_MDB_Para.Close()

        Dim Mat_Index As Integer

        ' For a new name the existing materials are searched. A match asks for confirmation and
        ' then reuses that row. Otherwise the index becomes count + 1, one past the last row,
        ' which marks the material as new further down.
        If MDBDatei_index = 0 Then
            ' Ablage unter neue Materialbez. bzw. mit überschreiben
            Select Case Prog_SPN_index
                Case 1
                    F_MDB_Mat_neu.Text = "Material hinzufügen"
                Case 2
                    F_MDB_Mat_neu.Text = "Add material"
            End Select
            Prog_Abfrage = 0
            Call F_MDB_Mat_neu.ShowDialog()

            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
            MatBez = F_MDB_Mat_neu.TextBox_MatBez.Text
            Call F_MDB_Mat_neu.Close()

            Mat_Index = 0

            For j = 1 To MDB_Daten_Steif(0, 0)
                If MDB_Daten_Steif(j, 1) = MatBez Then
                    Mat_Index = j
                    Exit For
                End If
            Next j

            If Mat_Index > 0 Then
                ' Überschreiben
                Select Case Prog_SPN_index
                    Case 1
                        F_MDB_Hinweis_Mat_gefunden.TextBox.Text = "Es existiert bereits ein " + _
                        "Material mit der Bezeichnung: " & MatBez & "! Mit OK werden sämtliche " + _
                        "Daten überschrieben!"
                    Case 2
                        F_MDB_Hinweis_Mat_gefunden.TextBox.Text = "A material with name:  " + _
                        MatBez & " already exists! With OK all existing data will be deleted!"
                End Select

                Prog_Abfrage = 0
                Call F_MDB_Hinweis_Mat_gefunden.ShowDialog()

                If Prog_Abfrage <> 1 Then
                    temp_Error = 1
                    Exit Sub
                End If

                MDBDatei_index = Mat_Index
            Else
                ' neues Material

                MDBDatei_index = MDB_Daten_Steif(0, 0) + 1
            End If

        Else
            MatBez = MDB_Daten_Steif(MDBDatei_index, 1)
        End If

        Select Case Prog_SPN_index
            Case 1
                F_MDB_Material_Para.Text = "Materialparameter"
            Case 2
                F_MDB_Material_Para.Text = "Material parameter"
        End Select
        F_MDB_Material_Para.MDB_TextBox_MatBez.Text = MatBez
        F_MDB_Material_Para.MDB_TextBox_MatBez.ReadOnly = True

        ' MatDatei is <database>_<material>_Steif and names the .AZF file written at the end.
        MatDatei = MDB_Name & "_" & MatBez & "_Steif"
        ' The six read-only parameter cells take Emin, Emax, z₁, z₀, T₀ and Φ, in that order, from
        ' rows 1, 2, 4, 5, 0 and 3 of the master-curve grid. A new material starts with class ADS,
        ' while an existing one shows its stored class and its other data.
        If MDBDatei_index > CInt(MDB_Daten_Steif(0, 0)) Then
            MaterialK = "ADS"
            F_MDB_Material_Para.MDB_combo_MatK.SelectedItem = MaterialK
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(0).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(1).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(2).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(2).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(3).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(3).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(4).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(4).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(5).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(5).Cells(1).ReadOnly = True

            F_MDB_Material_Para.MDB_MWD_txt_Steif.Text = MatDatei
        Else
            Mat_Index = MDBDatei_index

            MaterialK = MDB_Daten_Steif(MDBDatei_index, 2)
            F_MDB_Material_Para.MDB_combo_MatK.SelectedItem = MaterialK
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(0).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(1).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(2).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(2).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(3).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(3).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(4).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(4).Cells(1).ReadOnly = True
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(5).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(1).Value
            F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(5).Cells(1).ReadOnly = True

            F_MDB_Material_Para.MDB_MWD_txt_Steif.Text = MatDatei

            ' Columns 3 and 4 of the fatigue table are shown, with a stored 0 shown as an empty
            ' cell.
            For j = 1 To 2
                If MDB_Daten_Ermued(Mat_Index, j + 2) <> 0 Then
                    F_MDB_Material_Para.MDB_DataGrid_Erm.Rows.Item(j - 1).Cells(1).Value = MDB_Daten_Ermued(Mat_Index, j + 2)
                Else
                    F_MDB_Material_Para.MDB_DataGrid_Erm.Rows.Item(j - 1).Cells(1).Value = Nothing
                End If
                F_MDB_Material_Para.MDB_DataGrid_Erm.Rows.Item(j - 1).Cells(1).ReadOnly = True
            Next j
            ' For database types 1 and 4, the file name in column 5 of MDB_Daten_prob is shown
            ' when column 4 of that table is 1; otherwise the text keine is shown.
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(Mat_Index, 4) = 1 Then
                    F_MDB_Material_Para.MDB_MWD_txt_Erm.Text = MDB_Daten_prob(Mat_Index, 5)
                Else
                    F_MDB_Material_Para.MDB_MWD_txt_Erm.Text = "keine"
                End If
            End If


            F_MDB_Material_Para.MDB_check_Kaelte.Visible = True
            F_MDB_Material_Para.MDB_txt_Kaelte.Visible = True
            Dim anz_Kaelte As Integer = 0

            ' Columns 3 to 7 of the low-temperature table are counted for the value 1. When all
            ' five match, the cells are emptied and the box is ticked; otherwise the stored values
            ' are shown and the box is unticked and disabled.
            For j = 1 To 5
                If MDB_Daten_Kaelte(Mat_Index, j + 2) = 1 Then anz_Kaelte = anz_Kaelte + 1
            Next j

            If anz_Kaelte = 5 Then
                ' Es sind keine KALT Daten vorhanden !
                For j = 1 To 5
                    F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows.Item(j - 1).Cells(1).Value = ""
                    F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows.Item(j - 1).Cells(1).ReadOnly = True
                Next j
                F_MDB_Material_Para.MDB_check_Kaelte.Checked = True

            Else
                F_MDB_Material_Para.MDB_check_Kaelte.Checked = False
                F_MDB_Material_Para.MDB_check_Kaelte.Enabled = False
                For j = 1 To 5
                    F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows.Item(j - 1).Cells(1).Value _
                    = MDB_Daten_Kaelte(Mat_Index, j + 2)
                    F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows.Item(j - 1).Cells(1).ReadOnly = True
                Next j
            End If
            ' Columns 3 to 5 of the cost table fill three rows, with 0 shown empty.
            For j = 1 To 3
                If MDB_Daten_Kosten(Mat_Index, j + 2) <> 0 Then
                    F_MDB_Material_Para.MDB_DataGrid_Kosten.Rows.Item(j - 1).Cells(1).Value = MDB_Daten_Kosten(Mat_Index, j + 2)
                Else
                    F_MDB_Material_Para.MDB_DataGrid_Kosten.Rows.Item(j - 1).Cells(1).Value = ""
                End If
                F_MDB_Material_Para.MDB_DataGrid_Kosten.Rows.Item(j - 1).Cells(1).ReadOnly = True
            Next j

        End If

        Prog_Abfrage = 0
        Call F_MDB_Material_Para.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        ' This test uses the material class chosen in the dialog, before a new row is added.
        MaterialK = F_MDB_Material_Para.MDB_combo_MatK.SelectedItem
        If MaterialK <> "ADS" And MaterialK <> "ABS" And MaterialK <> "ATS" Then
            temp_Error = 1
            Exit Sub
        End If

        ' A new material needs one more row in every table. ReDim Preserve can only resize the
        ' last dimension, but these tables grow in the first. The rows are therefore copied to
        ' temporary arrays, the tables are recreated one row larger, and the rows are copied back.
        ' Only rows 1 onward, plus cells (0,0) and (0,1) of MDB_Daten_Steif, are carried over.
        If MDBDatei_index > CInt(MDB_Daten_Steif(0, 0)) Then
            Dim MDB_Index_neu As Integer
            Dim Temp_M_D(,), Temp_Ermued(,), Temp_MK(,), Temp_Kosten(,), Temp_prob(,) As Object
            MDB_Index_neu = MDB_Daten_Steif(0, 0)
            ReDim Temp_M_D(MDB_Index_neu, 8)
            ReDim Temp_Ermued(MDB_Index_neu, 4)
            ReDim Temp_MK(MDB_Index_neu, 7)
            ReDim Temp_Kosten(MDB_Index_neu, 5)
            ReDim Temp_prob(1, 8)
            ReDim Temp_prob(MDB_Index_neu, 8)

            For mat As Integer = 1 To MDB_Index_neu
                For j = 1 To 8
                    Temp_M_D(mat, j) = MDB_Daten_Steif(mat, j)
                Next j
                For j = 1 To 4
                    Temp_Ermued(mat, j) = MDB_Daten_Ermued(mat, j)
                Next j
                For j = 1 To 7
                    Temp_MK(mat, j) = MDB_Daten_Kaelte(mat, j)
                Next j
                For j = 1 To 5
                    Temp_Kosten(mat, j) = MDB_Daten_Kosten(mat, j)
                Next
                For j = 1 To 8
                    Temp_prob(mat, j) = MDB_Daten_prob(mat, j)
                Next j
            Next mat

            Temp_M_D(0, 0) = MDB_Index_neu
            Temp_M_D(0, 1) = MDB_Daten_Steif(0, 1)
            MDB_Index_neu = MDB_Index_neu + 1
            ReDim MDB_Daten_Steif(MDB_Index_neu, 8)
            ReDim MDB_Daten_Ermued(MDB_Index_neu, 4)
            ReDim MDB_Daten_Kaelte(MDB_Index_neu, 7)
            ReDim MDB_Daten_Kosten(MDB_Index_neu, 5)
            ReDim MDB_Daten_prob(1, 8)
            ReDim MDB_Daten_prob(MDB_Index_neu, 8)

            For mat As Integer = 1 To MDB_Index_neu - 1
                For j = 1 To 8
                    MDB_Daten_Steif(mat, j) = Temp_M_D(mat, j)
                Next j
                For j = 1 To 4
                    MDB_Daten_Ermued(mat, j) = Temp_Ermued(mat, j)
                Next j
                For j = 1 To 7
                    MDB_Daten_Kaelte(mat, j) = Temp_MK(mat, j)
                Next j
                For j = 1 To 5
                    MDB_Daten_Kosten(mat, j) = Temp_Kosten(mat, j)
                Next
                For j = 1 To 8
                    MDB_Daten_prob(mat, j) = Temp_prob(mat, j)
                Next j
            Next mat
            ' The new count makes row MDB_Index_neu, which equals MDBDatei_index, the row filled
            ' below.
            MDB_Daten_Steif(0, 0) = MDB_Index_neu
            MDB_Daten_Steif(0, 1) = Temp_M_D(0, 1)
        End If

        Mat_Index = MDBDatei_index

        If MaterialK = "ADS" Or MaterialK = "ABS" Or MaterialK = "ATS" Then
            MDB_Daten_Steif(Mat_Index, 1) = MatBez
            MDB_Daten_Steif(Mat_Index, 2) = MaterialK

            ' Columns 3 to 8 take the six dialog values, parsed with Str2Val, in the grid order
            ' set up above.
            For j = 1 To 6
                MDB_Daten_Steif(Mat_Index, j + 2) = Str2Val(F_MDB_Material_Para.MDB_DataGrid_Steif.Rows.Item(j - 1).Cells(1).Value)

            Next j
            ' Types 1 and 4 also record in MDB_Daten_prob whether a data file name is attached.
            ' The text keine gives flag 0 and that text; anything else gives flag 1 and the name
            ' from the dialog.
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then

                If F_MDB_Material_Para.MDB_MWD_txt_Steif.Text = "keine" Then

                    MDB_Daten_prob(Mat_Index, 1) = MDB_Daten_Steif(Mat_Index, 1)
                    MDB_Daten_prob(Mat_Index, 2) = 0
                    MDB_Daten_prob(Mat_Index, 3) = "keine"
                Else
                    MDB_Daten_prob(Mat_Index, 1) = MDB_Daten_Steif(Mat_Index, 1)
                    MDB_Daten_prob(Mat_Index, 2) = 1
                    MDB_Daten_prob(Mat_Index, 3) = F_MDB_Material_Para.MDB_MWD_txt_Steif.Text
                End If
            End If

        End If

        ' The ticked master-curve rows are gathered again, counted first to size temp_HK.
        Dim k As Integer
        Dim temp_HK(1, 3) As Double

        k = 0
        For i = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
            If F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).Value = True Then
                k = k + 1
            End If
        Next
        ReDim temp_HK(k, 3)
        k = 0
        For i = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
            If F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).Value = True Then

                k = k + 1
                temp_HK(k, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(1).Value
                temp_HK(k, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(2).Value
                temp_HK(k, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).Value

            End If
        Next

        ' The text has seven header lines (separator, column count, row count, separator, names,
        ' units, separator). These are followed by one tab-separated line of T, f and E per ticked
        ' row, giving k + 7 lines in total.
        Dim Txt_std(1) As String
        ReDim Txt_std(6 + k + 1)

        Txt_std(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Txt_std(2) = "Anzahl Spalten: 3" & vbNewLine
        Txt_std(3) = "Anzahl Zeilen: " & k & vbNewLine
        Txt_std(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Txt_std(5) = "T" & vbTab & "f" & vbTab & "E-Modul" & vbNewLine
        Txt_std(6) = "[°C]" & vbTab & "[Hz]" & vbTab & "[N/mm²]" & vbNewLine
        Txt_std(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Dim z3 As Integer
        z3 = 7

        For i1 = 1 To k
            z3 = z3 + 1
            Dim Txt_Zeile As String = temp_HK(i1, 1)
            Txt_Zeile = Txt_Zeile & vbTab & temp_HK(i1, 2)
            Txt_Zeile = Txt_Zeile & vbTab & temp_HK(i1, 3) & vbNewLine
            Txt_std(z3) = Txt_Zeile
        Next i1

        Dim sPath As String
        Dim MyFile As Integer

        ' The .AZF file goes into the database's folder under Material and is named after
        ' MatDatei.
        sPath = Prog_Projekt_Pfad & "Material\" & MDB_Dateiname & "\" & MatDatei & ".AZF"
        ' Output mode replaces an existing file. Print writes each string without adding a line
        ' break, which is why every entry ends in vbNewLine.
        MyFile = FreeFile()
        FileOpen(MyFile, sPath, OpenMode.Output)
        For i = 1 To z3
            Print(MyFile, Txt_std(i))
        Next i

        FileClose(MyFile)

        ' Finally the whole database, with the updated tables and counts, is passed to
        ' MDB_speichern.
        Call AD_DatVerw.DALRODOR_DatV.MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), _
                                   MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, _
                                   MDB_Daten_prob)

    End Sub

    ''' <summary>
    ''' Packs the master-curve grids for SELMEVO_DatV.VA_AWG_HK_speichern in the layout of the
    ''' limit-modulus save, but with five data columns: name, T, f, E and the tick as 1 or 0. Column
    ''' 0 of rows 1 to 7 holds T₀, Emin, Emax, Φ, z₁, z₀ and R². If either grid is empty, the empty
    ''' 2 × 6 table is passed.
    ''' </summary>
    Public Sub VA_4PB_HK_speichern(ByRef F_VA_main As F_VA_main_)
        Dim temp_Datei(,) As Object
        ReDim temp_Datei(1, 5)
        If F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0 Then GoTo Ende
        If F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 0 Then GoTo Ende

        Dim rowcount_daten As Integer = F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
        Dim rowcount_Para As Integer = F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount
        If rowcount_daten >= rowcount_Para Then
            ReDim temp_Datei(rowcount_daten, 5)
        Else
            ReDim temp_Datei(rowcount_Para, 5)
        End If
        temp_Datei(0, 0) = rowcount_daten
        temp_Datei(0, 1) = rowcount_Para

        For j = 1 To rowcount_daten
            temp_Datei(j, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(j - 1).Cells(0).Value
            temp_Datei(j, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(j - 1).Cells(1).Value
            temp_Datei(j, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(j - 1).Cells(2).Value
            temp_Datei(j, 4) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(j - 1).Cells(3).Value
            If F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(j - 1).Cells(4).Value = True Then
                temp_Datei(j, 5) = 1
            Else
                temp_Datei(j, 5) = 0
            End If
        Next

        For i = 1 To rowcount_Para
            temp_Datei(i, 0) = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(i - 1).Cells(1).Value
        Next

Ende:
        Call SELMEVO_DatV.VA_AWG_HK_speichern(VA_AWG_config(0, 0), temp_Datei)
    End Sub

    ''' <summary>
    ''' Restores a saved master curve from the test's .HKB file: data rows with ticks, the seven
    ''' parameters and the drawing. It then enables the fit and transfer buttons. It returns with
    ''' the grids left cleared on a read error, a row count that differs from VA_AWG_ZF_Erg(0, 1),
    ''' no rows, or a parameter count of 0.
    ''' </summary>
    Public Sub VA_4PB_HK_oeffnen(ByRef F_VA_main As F_VA_main_)
        Dim i, Error_Code As Integer
        Dim temp_Datei(,) As Object
        Dim temp_Gdaten(1, 3) As Double
        Dim Daten_Anz As Integer
        Dim Tr, Emin, Emax As Double
        Dim temp_GM_KO(3) As Double

        ReDim temp_Datei(1, 5)

        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 0
        F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()

        Dim Datei As String = Prog_Projekt_Pfad & "Versuche\" & _
                        VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".HKB"

        Error_Code = 0
        Call SELMEVO_DatV.VA_AWG_HK_einlesen(Datei, temp_Datei, Error_Code)

        If Error_Code <> 0 Then Exit Sub
        ' Only a file whose row count equals the current summary count is loaded, so rows line up
        ' with the current summary.
        If temp_Datei(0, 0) <> VA_AWG_ZF_Erg(0, 1) Then Exit Sub

        Daten_Anz = CInt(temp_Datei(0, 0))
        If Daten_Anz = 0 Then Exit Sub

        ReDim temp_Gdaten(Daten_Anz, 3)
        ' Ticked rows are collected into temp_Gdaten (T, f, E) for the drawing call; the tick
        ' stays editable on every row.
        If CInt(temp_Datei(0, 1)) <> 0 Then
            Dim temp_ANz_gH As Integer = 0
            Dim m, temp_R_quad As Double
            F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
            F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = Daten_Anz

            For i = 1 To Daten_Anz
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(0).Value = temp_Datei(i, 1)
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(0).ReadOnly = True
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(1).Value = temp_Datei(i, 2)
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(1).ReadOnly = True
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(2).Value = temp_Datei(i, 3)
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(2).ReadOnly = True
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).Value = temp_Datei(i, 4)
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(3).ReadOnly = True
                If temp_Datei(i, 5) = 1 Then
                    F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).Value = True
                    F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).ReadOnly = False
                    temp_ANz_gH = temp_ANz_gH + 1
                    temp_Gdaten(temp_ANz_gH, 1) = temp_Datei(i, 2)
                    temp_Gdaten(temp_ANz_gH, 2) = temp_Datei(i, 3)
                    temp_Gdaten(temp_ANz_gH, 3) = temp_Datei(i, 4)
                Else
                    F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).Value = False
                    F_VA_main.VA_AWT_DataGrid_MasterE.Rows.Item(i - 1).Cells(4).ReadOnly = False
                End If
            Next
            ' Column 0, rows 1 to 7, is read in the order VA_4PB_HK_bestimmen fills its grid. z₁
            ' and z₀ go into slots 2 and 3 of temp_GM_KO, where the drawing expects them.
            Tr = temp_Datei(1, 0)
            Emin = temp_Datei(2, 0)
            Emax = temp_Datei(3, 0)
            m = temp_Datei(4, 0)
            temp_GM_KO(2) = temp_Datei(5, 0)
            temp_GM_KO(3) = temp_Datei(6, 0)
            temp_R_quad = temp_Datei(7, 0)
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 7
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(0).Value = "T₀"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(1).Value = Tr
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(2).Value = "[°C]"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(0).Cells(2).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(0).Value = "Emin"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(1).Value = Math.Round(Emin, 0)
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(2).Value = "[N\mm²]"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(1).Cells(2).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(0).Value = "Emax"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(1).Value = Math.Round(Emax, 0)
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(2).Value = "[N\mm²]"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(2).Cells(2).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(0).Value = "Φ"c
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(1).Value = Math.Round(m, 0)
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(2).Value = "[-]"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(3).Cells(2).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(0).Value = "z₁"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(1).Value = Math.Round(temp_GM_KO(2), 8)
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(2).Value = "[-]"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(4).Cells(2).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(0).Value = "z₀"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(1).Value = Math.Round(temp_GM_KO(3), 8)
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(2).Value = "[-]"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(5).Cells(2).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(0).Value = "R²"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(1).Value = temp_R_quad.ToString("n3")
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(2).Value = "[-]"
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(2).Style.BackColor = Drawing.Color.LightGray
            If temp_R_quad <= 0.7 Then
                F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(1).Style.BackColor = Drawing.Color.Red
                Call E_VA.E_VA_Error(311, Prog_SPN_index)
            Else
                F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows.Item(6).Cells(1).Style.BackColor = Drawing.Color.White
            End If
            Call VA_SZSV_Steif_main.VA_SZSV_HK_Dia(F_VA_main, temp_ANz_gH, temp_Gdaten, _
                Emax, Emin, temp_GM_KO, m, Tr)
            F_VA_main.StB_Button_HK_bestimmen.Enabled = True
            F_VA_main.StB_Button_HK_Para_uebernehmen.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Result list of the four-point bending test after DIN EN 12697-26 Annex B, the 28 values of
    ''' VA_4PB_Steifigkeiten_Form_load, from the fits of force (VA_Reg_Koeff row 1) and deflection z
    ''' (row 3). The rig takes L = VA_MWD_PK4PB(1), A = (2), x(s) = (3) and the masses of specimen (4),
    ''' clamps (5) and moving parts (6) in g, as VA_MWD_Daten_aufbereiten_Erm4PB does:
    ''' R(x) = 12·L³ / (A·(3·L·x - 3·x² - A²)), M(äq) = R(x)/π⁴·m(PK) + R(x)/R(A)·m(Klemme) + m(WA),
    ''' γ = 12·L³ / (R(x)·b·h³), E1 = γ·(F/z·cos φ + M(äq)·ω²·10⁻³), E2 = γ·F/z·sin φ,
    ''' S(mix) = √(E1² + E2²), K(x) = A·R(x)·h / (4·L³), ε(x) = K(x)·z, σ(x) = 3·F·A / (b·h²).
    ''' </summary>
    Public Sub VA_4PB_Steifigkeiten_Auswertung(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim L, A, x, b, h, M, w, F, z, phi, R_x, R_A, gam, E1, E2, K_x As Double
        Dim Erg(28) As Object

        ' The rig dimensions come from VA_MWD_PK4PB, and width b and height h from VA_MWD_PKDat(4)
        ' and (5). All are parsed with Str2Val.
        L = Str2Val(VA_MWD_PK4PB(1))
        A = Str2Val(VA_MWD_PK4PB(2))
        x = Str2Val(VA_MWD_PK4PB(3))
        b = Str2Val(VA_MWD_PKDat(4))
        h = Str2Val(VA_MWD_PKDat(5))
        ' The stored values are double amplitudes, so halving them gives the amplitudes of force
        ' and deflection.
        F = VA_Reg_Doppelamplitude(1) / 2
        z = VA_Reg_Doppelamplitude(3) / 2
        ' Non-positive dimensions or a zero amplitude would divide by zero further down. The
        ' method therefore returns temp_Error = 1 and leaves the grid unchanged.
        If L <= 0 Or A <= 0 Or x <= 0 Or b <= 0 Or h <= 0 Or F = 0 Or z = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        ' With L = 420, A = 140 and x = 210, 3·420·210 − 3·210² − 140² = 112700, so R(x) = 12·420³
        ' / (140·112700) = 889056000 / 15778000 ≈ 56.35. R(A) uses the same expression with A in
        ' place of x: 176400 − 58800 − 19600 = 98000, giving ≈ 64.80.
        R_x = 12 * L ^ 3 / (A * (3 * L * x - 3 * x ^ 2 - A ^ 2))
        R_A = 12 * L ^ 3 / (A * (3 * L * A - 3 * A ^ 2 - A ^ 2))
        ' Masses in VA_MWD_PK4PB are in grams and are divided by 1000, so M(äq) comes out in kg.
        M = R_x / Math.PI ^ 4 * Str2Val(VA_MWD_PK4PB(4)) / 1000 + R_x / R_A * Str2Val(VA_MWD_PK4PB(5)) / 1000 + Str2Val(VA_MWD_PK4PB(6)) / 1000
        ' For f = 10 Hz, ω = 2π · 10 ≈ 62.832 rad/s.
        w = 2 * Math.PI * Str2Val(VA_MWD_Para(1))
        ' phi is taken from VA_Reg_Phasenverschiebung(1, 3). Cos and Sin below treat it as
        ' radians.
        phi = VA_Reg_Phasenverschiebung(1, 3)
        gam = 12 * L ^ 3 / (R_x * b * h ^ 3)
        ' The factor 10⁻³ converts M·ω² from kg/s² (N/m) to N/mm, the unit of F/z with F in N and
        ' z in mm.
        E1 = gam * (F / z * Math.Cos(phi) + M * w ^ 2 * 0.001)
        E2 = gam * F / z * Math.Sin(phi)
        K_x = A * R_x * h / (4 * L ^ 3)

        ' Values 1 to 13 echo specimen and rig data from the input tables, partly as raw text.
        ' Value 14 comes from VA_LW_Bereich_Text().
        Erg(1) = VA_MWD_PKDat(1)
        Erg(2) = Math.Round(Str2Val(VA_MWD_Para(2)), 1)
        Erg(3) = Str2Val(VA_MWD_Para(1))
        Erg(4) = VA_MWD_PKDat(3)
        Erg(5) = VA_MWD_PKDat(4)
        Erg(6) = VA_MWD_PKDat(5)
        Erg(7) = Str2Val(VA_MWD_PKDat(2))
        Erg(8) = VA_MWD_PK4PB(4)
        Erg(9) = L
        Erg(10) = A
        Erg(11) = x
        Erg(12) = VA_MWD_PK4PB(5)
        Erg(13) = VA_MWD_PK4PB(6)
        Erg(14) = VA_LW_Bereich_Text()
        Erg(15) = Math.Round(F, 2)
        Erg(16) = Math.Round(Str2Val(VA_Reg_Koeff(1, 7)), 4)
        ' The R² of both fits comes from column 7 of VA_Reg_Koeff rows 1 and 3.
        Erg(17) = Math.Round(z, 5)
        Erg(18) = Math.Round(Str2Val(VA_Reg_Koeff(3, 7)), 4)
        Erg(19) = Math.Round(R_x, 4)
        Erg(20) = Math.Round(R_A, 4)
        Erg(21) = Math.Round(M, 4)
        Erg(22) = Math.Round(w, 3)
        ' I(x) relates the inertia term to F/z. With M = 0.5 kg and ω = 62.832, M·ω²·10⁻³ ≈ 1.974
        ' N/mm, so F/z = 400 N/mm gives about 0.00493.
        Erg(23) = Math.Round(M * w ^ 2 * 0.001 / (F / z), 5)
        ' φ(x) is computed from E2 and E1 with Atan2, so it includes the inertia term. It
        ' therefore differs from the fitted phase phi whenever M·ω² is not 0.
        Erg(24) = Math.Round(Math.Atan2(E2, E1), 4)
        Erg(25) = Math.Round(Math.Sqrt(E1 ^ 2 + E2 ^ 2), 0)
        Erg(26) = Math.Round(K_x, 7)
        Erg(27) = Math.Round(K_x * z * 1000000.0, 1)
        ' σ(x) uses the same A, b and h as above, while ε(x) = K(x)·z is scaled by 10⁶ to µm/m on
        ' the line before.
        Erg(28) = Math.Round(3 * F * A / (b * h ^ 2), 4)

        ' Only column 1 is written; the labels and units from form load stay in place.
        For i = 1 To 28
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Erg(i)
        Next i
        ' temp_Error is cleared only after all 28 values have been written.
        temp_Error = 0
    End Sub

End Module
