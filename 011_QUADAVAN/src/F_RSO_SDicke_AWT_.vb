' Runs a dialog that evaluates layer thicknesses statistically and shows the result, with German
' or English captions chosen by Prog_SPN_index. The count in SDicke_num_anzP drives the form: its
' change handler resizes a two-column grid, so every read and delete sets the count before writing
' cells. Values move through a 1-based Double array, and an Object array Erg carries the results
' in slots 2 to 6: the count, the mean, the standard deviation and the two quantile values. An
' external routine fills the mean, deviation and quantile text boxes, and the combo box redraws
' the chart as either a cumulative curve or the single thicknesses. A chart click hands the chart
' contents to a separate display module, and the two buttons set Prog_Abfrage before closing.
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_1.Func_2

Imports AD_Grafik.AD_Chart_main


''' <summary>
''' The form keeps no fields of its own; the grid, the count control and the result text boxes are
''' its only state, and each handler rereads them through Str2Val.
''' </summary>
Public Class F_RSO_SDicke_AWT_

    Private Sub F_RSO_SDicke_AWT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Index 1 selects German captions and 2 selects English; any other value leaves the
        ' designer texts unchanged.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Statistische Schichtdickenauswertung"
                DatenToolStripMenuItem.Text = "Daten"
                DatenEinlesenToolStripMenuItem.Text = "Daten einlesen"
                DatenSpeichernToolStripMenuItem.Text = "Daten speichern"
                AuswertungToolStripMenuItem.Text = "Auswertung"
                AusführenToolStripMenuItem.Text = "Stichprobe auswerten"
                HilfeToolStripMenuItem.Text = "Hilfe"

                Label_AuswAnzErfP.Text = "Anzahl Erfassungspunkte:"
                Label_gelDatei.Text = "Geladene Datei:"
                Label_RSO_Datei.Text = "RSO Datei:"
                Button_Ausw_Loeschen.Text = "Auswahl löschen"
                Button_abbrechen.Text = "Abbrechen"
                Button_uebernehmen.Text = "Übernehmen"
                ' Column 1 holds the thickness values; column 0 only holds the gray point number
                ' written by the count handler.
                SDicke_AusW_DataGrid_ErfP.Columns(1).HeaderText = "Asphalt.-Dicke [mm]"
                Label_Chart.Text = "Schichtdickenverteilung"
                Label_DiaAuswahl.Text = "Diagrammdarstellung:"
                Label_mittlSDicke.Text = "mittl. Schichtdicke:"
                Label_StandAbw.Text = "Standardabweichung:"
                Label_AnzErfP.Text = "Anzahl Erf.-Punkte:"
                Label_SDicke_Quantil.Text = "S.-Dicke Min.-Quantil:"
                Label_Quantil.Text = "Min.-Quantil:"

            Case 2
                Me.Text = "Statistical interpretation of layer thicknesses"
                DatenToolStripMenuItem.Text = "Data"
                DatenEinlesenToolStripMenuItem.Text = "Import data"
                DatenSpeichernToolStripMenuItem.Text = "Save data"
                AuswertungToolStripMenuItem.Text = "Interpretation"
                AusführenToolStripMenuItem.Text = "Interpret random sample "
                HilfeToolStripMenuItem.Text = "Help"

                Label_AuswAnzErfP.Text = "Number recording points:"
                Label_gelDatei.Text = "Loaded file:"
                Label_RSO_Datei.Text = "RSO File:"
                Button_Ausw_Loeschen.Text = "Delet selection"
                Button_abbrechen.Text = "Cancel"
                Button_uebernehmen.Text = "Apply"
                SDicke_AusW_DataGrid_ErfP.Columns(1).HeaderText = "Asphalt.-Thick [mm]"
                Label_Chart.Text = "Layer thickness distribution"
                Label_DiaAuswahl.Text = "Diagram display:"
                Label_mittlSDicke.Text = "Average Thickness:"
                Label_StandAbw.Text = "Standard deviation:"
                Label_AnzErfP.Text = "Number rec. points:"
                Label_SDicke_Quantil.Text = "L.-Thick min. quantile:"
                Label_Quantil.Text = "Min. quantile:"
        End Select

        Dim DateiAuswahl As Integer
        Dim Dateiname As String
        Dim VZ_Werte(1) As Double
        Dim Erg(6) As Object
        Dim RSO_Datei As String
        Dim Fehler As Integer

        RSO_Datei = ""
        Dateiname = TextBox_RSO_Name.Text

        ' Passes selection 1 with the name from TextBox_RSO_Name, where the menu read passes 0 and
        ' an empty name.
        DateiAuswahl = 1 ' Datei einlesen

        Call AD_RSO_SDicke_einlesen(DateiAuswahl, Dateiname, RSO_Datei, VZ_Werte, Erg, Fehler)
        ' Zero or a negative Fehler counts as success; on a positive value the grid and the boxes
        ' keep their old contents.
        If Fehler <= 0 Then  'Datei einlesen ohne Fehler       

            ' Setting the count first fires the ValueChanged handler, which creates the rows the
            ' loop below writes into. If the count is already equal, the event does not fire, but
            ' the grid already has that many rows.
            SDicke_num_anzP.Value = Erg(2)
            ' The reader fills VZ_Werte from index 1, so value i lands in grid row i-1.
            For i = 1 To Erg(2) Step 1
                SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value = VZ_Werte(i)
            Next
            SDicke_txt_MittelW.Text = Erg(3)
            SDicke_txt_StandAbw.Text = Erg(4)
            txt_Quantil.Text = Erg(5)
            txt_SDicke_MinQuantil.Text = Erg(6)
            ' This box records which count the shown statistics belong to; the save handler
            ' compares it with the up-down value.
            SDicke_txt_Anzah_ErfP.Text = Erg(2)
            SDicke_txt_Datei.Text = RSO_Datei

        End If
    End Sub

    Private Sub Prob_SDicke_num_anzP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SDicke_num_anzP.ValueChanged
        Dim Anz_ErfP, i As Integer

        ' Negative values are forced to 0, which leaves the grid with no rows.
        Anz_ErfP = SDicke_num_anzP.Value
        If Anz_ErfP <= 0 Then
            SDicke_num_anzP.Value = 0
            Anz_ErfP = 0
        End If
        ' Lowering RowCount drops the trailing rows and their values; raising it adds rows whose
        ' value cell is empty.
        SDicke_AusW_DataGrid_ErfP.RowCount = Anz_ErfP
        If Anz_ErfP > 0 Then
            ' Column 0 is renumbered from 1 on every change, so the numbering stays continuous
            ' after any resize.
            For i = 1 To Anz_ErfP Step 1
                SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(0).Value = i
                SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
            Next
        End If

    End Sub

    Private Sub DatenEinlesenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatenEinlesenToolStripMenuItem.Click
        '-------------------------------------------------------------------------
        '   einlesen der Datei mit den statist. Daten (RSO-Schichtdicken oder Prob_SDicke_AWT)
        '-------------------------------------------------------------------------
        Dim DateiAuswahl As Integer
        Dim Dateiname As String
        Dim VZ_Werte(1) As Double
        Dim Erg(6) As Object
        Dim RSO_Datei As String
        Dim Fehler As Integer

        Dateiname = ""
        RSO_Datei = ""

        ' Selection 0 with empty names, unlike the Load call, which passes 1 and the stored RSO
        ' name.
        DateiAuswahl = 0 ' Datei einlesen

        Call AD_RSO_SDicke_einlesen(DateiAuswahl, Dateiname, RSO_Datei, VZ_Werte, Erg, Fehler)
        If Fehler <= 0 Then  'Datei einlesen ohne Fehler       

            ' As in Load, the count is set before the cells so that the rows exist.
            SDicke_num_anzP.Value = Erg(2)
            For i = 1 To Erg(2) Step 1
                SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value = VZ_Werte(i)
            Next
            SDicke_txt_MittelW.Text = Erg(3)
            SDicke_txt_StandAbw.Text = Erg(4)
            ' The read returns the percent in Erg(5) and the thickness in Erg(6), as in Load.
            txt_Quantil.Text = Erg(5)
            txt_SDicke_MinQuantil.Text = Erg(6)
            SDicke_txt_Anzah_ErfP.Text = Erg(2)
            SDicke_txt_Datei.Text = RSO_Datei

        End If
    End Sub

    Private Sub DatenSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatenSpeichernToolStripMenuItem.Click
        '-------------------------------------------------------------------------
        '   Probabilstik-Daten in Datei ausgeben 
        '-------------------------------------------------------------------------
        Dim VZ_Werte(1) As Double
        Dim Erg(6) As Object

        ' The count comes from SDicke_num_anzP. When it differs from the count of the last read or
        ' evaluation, the evaluation is run again first so the statistics match the grid.
        If Str2Val(SDicke_txt_Anzah_ErfP.Text) <> Str2Val(SDicke_num_anzP.Value) Then
            AusführenToolStripMenuItem_Click(sender, e)
        End If
        ' Erg is rebuilt from the boxes and the grid rather than kept from a read, so values
        ' edited by hand in the grid are what gets saved.
        Erg(2) = Str2Val(SDicke_num_anzP.Value)
        Erg(3) = Str2Val(SDicke_txt_MittelW.Text)
        Erg(4) = Str2Val(SDicke_txt_StandAbw.Text)
        Erg(5) = Str2Val(txt_SDicke_MinQuantil.Text)
        Erg(6) = Str2Val(txt_Quantil.Text)

        ' Sized to the count; the loop fills indexes 1 to count, and each one comes from grid row
        ' i-1.
        ReDim VZ_Werte(Erg(2))

        For i = 1 To Erg(2) Step 1
            VZ_Werte(i) = Str2Val(SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value)
        Next

        ' Passes 0 and an empty name, in the same way as the menu read.
        Call AD_RSO_SDicke_Datei_speichern(0, "", Erg, VZ_Werte)

    End Sub

    Private Sub AusführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusführenToolStripMenuItem.Click
        '-------------------------------------------------------------------------
        '   anhand der Probabilstik-Daten für die Messdaten
        '   Quantilwert berechnen
        '-------------------------------------------------------------------------
        Dim VZ_Werte(1) As Double
        Dim Erg(6) As Object
        Dim Anz_ErfP, i As Long
        Dim Fehler As Integer

        ' A count of 0 does nothing, so the boxes and the chart keep their previous content.
        Anz_ErfP = Str2Val(SDicke_num_anzP.Value)
        If Anz_ErfP <> 0 Then

            ReDim VZ_Werte(Anz_ErfP)
            ' Index 0 carries the count to AD_RSO_SDicke_auswerten, and the values follow from
            ' index 1.
            VZ_Werte(0) = Anz_ErfP

            ' Moving the current cell ends any edit in progress, so a value still being typed is
            ' committed before the loop reads the grid.
            SDicke_AusW_DataGrid_ErfP.CurrentCell = SDicke_AusW_DataGrid_ErfP.Rows(0).Cells(0)
            For i = 1 To Anz_ErfP Step 1
                VZ_Werte(i) = Str2Val(SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value)
            Next
            '== Schichtdicken-Status-Daten berechnen 
            Call AD_RSO_SDicke_auswerten(VZ_Werte, Erg, Fehler)
            '---- ohne Fehler nach Erg(..) laden----
            If Fehler <= 0 Then
                ' The count box is updated only on success, which keeps it tied to the statistics
                ' shown beside it.
                SDicke_txt_Anzah_ErfP.Text = Anz_ErfP
                SDicke_txt_MittelW.Text = Erg(3)
                SDicke_txt_StandAbw.Text = Erg(4)
                txt_Quantil.Text = Erg(5)
                txt_SDicke_MinQuantil.Text = Erg(6)

                ' This draws the cumulative chart through SelectedIndexChanged. That event fires
                ' only when the index actually changes, so the handler is called directly otherwise.
                If SDicke_Combo_Dia.SelectedIndex = 0 Then
                    SDicke_Combo_Dia_SelectedIndexChanged(SDicke_Combo_Dia, EventArgs.Empty)
                Else
                    SDicke_Combo_Dia.SelectedIndex = 0
                End If


            End If
        End If

    End Sub

    Private Sub Button_Ausw_Loeschen_Click(sender As Object, e As EventArgs) Handles Button_Ausw_Loeschen.Click
        '-------------------------------------------------------------------------
        '   die Probabilstik-Daten im Grid löschen 
        '   Auswahl löschen
        '-------------------------------------------------------------------------
        Dim AnzReihen, AnzSpalten As Integer
        Dim Index(1) As Double
        Dim AnzEml, i, k As Integer

        ' The grid is compacted in place: the kept values are gathered first, then the count is
        ' lowered and the kept values are written back from row 0.
        AnzReihen = SDicke_AusW_DataGrid_ErfP.RowCount
        AnzSpalten = SDicke_AusW_DataGrid_ErfP.ColumnCount

        If AnzReihen >= 1 Then
            ReDim Index(AnzReihen)
            '----------- Lösch-Indexfeld muss aufgebaut werden
            AnzEml = 0
            ' A row is kept unless its number cell or its value cell is selected. Example: with 5
            ' rows where rows 2 and 4 are selected, Index(1..3) receives the values of rows 1, 3
            ' and 5.
            For i = 1 To AnzReihen Step 1
                If (SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(0).Selected = True) Or (SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Selected = True) Then
                Else
                    AnzEml += 1
                    Index(AnzEml) = SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value
                End If
            Next

            ' The new count fires the resize handler, which cuts the trailing rows; the loop then
            ' overwrites the first AnzEml rows with the kept values. If every row was selected,
            ' the count becomes 0 and the grid ends up empty.
            SDicke_num_anzP.Value = AnzEml
            If AnzEml >= 1 Then
                For i = 1 To AnzEml Step 1
                    SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(0).Value = i
                    SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(0).Selected = False
                    SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value = Index(i)
                    SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Selected = False
                Next
                ' After the rewrite only the first number cell is left selected.
                SDicke_AusW_DataGrid_ErfP.Rows(0).Cells(0).Selected = True
            End If
        End If
    End Sub

    Private Sub SDicke_Combo_Dia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SDicke_Combo_Dia.SelectedIndexChanged
        '-------------------------------------------------------------------------
        '   zur Probabilstik-Daten Diagramm gemäß Wahl anzeigen 
        '-------------------------------------------------------------------------
        Dim DiaPl(1, 2) As Double
        Dim SDicke_Lage_x, SDicke_Lage_s As Double
        Dim Quantil As Integer
        Dim Dia_Index As Integer
        Dim Anz_ErfP, i As Integer
        Dim VZ_Werte(1) As Double
        Dim VZ_bMax(2) As Double
        Dim Xp, Ymin, Ymax As Double

        ' With no entry chosen (index -1), the chart is left as it is.
        If SDicke_Combo_Dia.SelectedIndex > -1 Then
            Dia_Index = SDicke_Combo_Dia.SelectedIndex
            Anz_ErfP = Str2Val(SDicke_num_anzP.Value)
            If Anz_ErfP <> 0 Then
                ReDim VZ_Werte(Anz_ErfP)
                For i = 1 To Anz_ErfP Step 1
                    VZ_Werte(i) = Str2Val(SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value)
                Next
                SDicke_Lage_x = Str2Val(SDicke_txt_MittelW.Text)
                SDicke_Lage_s = Str2Val(SDicke_txt_StandAbw.Text)
                ' Quantil is an Integer, so the thickness quantile is rounded before it is drawn
                ' as the dashed line.
                Quantil = Str2Val(txt_SDicke_MinQuantil.Text)
                If Dia_Index = 0 Then
                    '== kumm. Wahrscheinlichkeit
                    Xp = SDicke_Lage_x / SDicke_Lage_s
                    Chart_SDicke.Series.Clear()
                    Chart_SDicke.Series.Add(0)
                    Chart_SDicke.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    Chart_SDicke.Series(0).BorderWidth = 2
                    Chart_SDicke.Series(0).Color = Color.Blue

                    Select Case Prog_SPN_index
                        Case 1
                            Chart_SDicke.Series(0).Name = "Wahrsch."
                            Chart_SDicke.ChartAreas(0).AxisX.Title = "Schichtdicke [mm]"
                            Chart_SDicke.ChartAreas(0).AxisY.Title = "kum. Wahrscheinlichkeit"
                        Case 2
                            Chart_SDicke.Series(0).Name = "Probab."
                            Chart_SDicke.ChartAreas(0).AxisX.Title = "Layer thickness [mm]"
                            Chart_SDicke.ChartAreas(0).AxisY.Title = "cum. probability"

                    End Select

                    ' Ymin is raised before each use, so the 46 points run from z = -4.6 to z =
                    ' 4.4 in steps of 0.2. Example: with a mean of 100 and a deviation of 10, x
                    ' runs from 54 to 144, and the y value comes from Prob_StandardNormVert(z).
                    ReDim DiaPl(46, 2)
                    Ymin = -4.8
                    Ymax = StandardNormVert(Ymin + 0.2)
                    For i = 1 To 46 Step 1
                        Ymin += 0.2
                        DiaPl(i, 2) = Prob_StandardNormVert(Ymin)
                        DiaPl(i, 1) = (Ymin + Xp) * SDicke_Lage_s
                        Chart_SDicke.Series(0).Points.AddXY(DiaPl(i, 1), DiaPl(i, 2))
                    Next
                    ' For that example the axis gets a minimum of Round(53) = 53 and a maximum of
                    ' Round(145) = 145, with an interval of Int(92 / 5) = 18.
                    Chart_SDicke.ChartAreas(0).AxisX.Minimum = Math.Round(DiaPl(1, 1) - 1)
                    Chart_SDicke.ChartAreas(0).AxisX.Maximum = Math.Round(DiaPl(46, 1) + 1)
                    Chart_SDicke.ChartAreas(0).AxisX.Interval = Int((DiaPl(46, 1) + 1 - (DiaPl(1, 1) - 1)) / 5)
                    Chart_SDicke.ChartAreas(0).AxisY.Minimum = 0
                    Chart_SDicke.ChartAreas(0).AxisY.Maximum = 1
                    '== Mittelwert hinzufügen
                    Chart_SDicke.Series.Add(1)
                    Chart_SDicke.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    Chart_SDicke.Series(1).BorderWidth = 2
                    Chart_SDicke.Series(1).Color = Color.Red
                    Select Case Prog_SPN_index
                        Case 1
                            Chart_SDicke.Series(1).Name = "Mittelwert"
                        Case 2
                            Chart_SDicke.Series(1).Name = "Aver. value"
                    End Select
                    ' The two points draw a vertical red line at the mean, over the full
                    ' probability range from 0 to 1.
                    Chart_SDicke.Series(1).Points.AddXY(SDicke_Lage_x, 0)
                    Chart_SDicke.Series(1).Points.AddXY(SDicke_Lage_x, 1)


                End If

                If Dia_Index = 1 Then
                    '== Schichtdicke
                    Chart_SDicke.Series.Clear()
                    Chart_SDicke.Series.Add(0)
                    Chart_SDicke.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                    Chart_SDicke.Series(0).BorderWidth = 2
                    Chart_SDicke.Series(0).Color = Color.Blue

                    Select Case Prog_SPN_index
                        Case 1
                            Chart_SDicke.Series(0).Name = "Schichtdicken"
                            Chart_SDicke.ChartAreas(0).AxisX.Title = "Mess.-Pkt. [-]"
                            Chart_SDicke.ChartAreas(0).AxisY.Title = "Schichtdicke [mm]"
                        Case 2
                            Chart_SDicke.Series(0).Name = "Layer thick."
                            Chart_SDicke.ChartAreas(0).AxisX.Title = "Rec. point [-]"
                            Chart_SDicke.ChartAreas(0).AxisY.Title = "Layer thickness [mm]"
                    End Select


                    '== Schichtdicken erzeugen
                    VZ_bMax(1) = VZ_Werte(1)
                    VZ_bMax(2) = VZ_Werte(1)
                    For i = 1 To Anz_ErfP Step 1
                        Chart_SDicke.Series(0).Points.AddXY(i, VZ_Werte(i))
                        If VZ_bMax(1) > VZ_Werte(i) Then VZ_bMax(1) = VZ_Werte(i)
                        If VZ_bMax(2) < VZ_Werte(i) Then VZ_bMax(2) = VZ_Werte(i)
                    Next
                    Chart_SDicke.ChartAreas(0).AxisX.Minimum = 0
                    Chart_SDicke.ChartAreas(0).AxisX.Maximum = Anz_ErfP + 1
                    ' Aims at about ten ticks; with fewer than 5 points, Math.Round gives 0.
                    Chart_SDicke.ChartAreas(0).AxisX.Interval = Math.Round(Anz_ErfP / 10)
                    ' Limits are rounded to tens and widened by 50 on each side. Example: a
                    ' minimum of 83 gives (Round(8.3) - 5) * 10 = 30, and a maximum of 117 gives
                    ' (Round(11.7) + 5) * 10 = 170.
                    Chart_SDicke.ChartAreas(0).AxisY.Minimum = (Math.Round(VZ_bMax(1) / 10) - 5) * 10
                    Chart_SDicke.ChartAreas(0).AxisY.Maximum = (Math.Round(VZ_bMax(2) / 10) + 5) * 10
                    Chart_SDicke.Series.Add(1)
                    Chart_SDicke.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    Chart_SDicke.Series(1).BorderWidth = 2
                    Chart_SDicke.Series(1).Color = Color.Red
                    Select Case Prog_SPN_index
                        Case 1 'ODT
                            Chart_SDicke.Series(1).Name = "Mittelwert"
                        Case 2 'ENG
                            Chart_SDicke.Series(1).Name = "Aver. value"
                    End Select
                    ' A horizontal red line at the mean, spanning point 1 to the last point.
                    Chart_SDicke.Series(1).Points.AddXY(1, SDicke_Lage_x)
                    Chart_SDicke.Series(1).Points.AddXY(Anz_ErfP, SDicke_Lage_x)
                    '== Quantil hinzufügen
                    Chart_SDicke.Series.Add(2)
                    Chart_SDicke.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    Chart_SDicke.Series(2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
                    Chart_SDicke.Series(2).BorderWidth = 2
                    Chart_SDicke.Series(2).Color = Color.Red
                    Select Case Prog_SPN_index
                        Case 1 'ODT
                            Chart_SDicke.Series(2).Name = "Quantilwert"
                        Case 2 'ENG
                            Chart_SDicke.Series(2).Name = "Quantile"
                    End Select
                    ' A dashed horizontal line at the rounded thickness quantile, over the same
                    ' span.
                    Chart_SDicke.Series(2).Points.AddXY(1, Quantil)
                    Chart_SDicke.Series(2).Points.AddXY(Anz_ErfP, Quantil)

                End If

            Else ' Anz_ErfP=0 :bleibt leer 

            End If

        End If

    End Sub

    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        '-------------------------------------------------------------------------
        '   Probabilstik-Daten abbrechen 
        '-------------------------------------------------------------------------
        Prog_Abfrage = 2
        Me.Close()
    End Sub

    Private Sub Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_uebernehmen.Click
        '-------------------------------------------------------------------------
        '   Probabilstik-Daten übernehmen 
        '-------------------------------------------------------------------------
        Prog_Abfrage = 1
        ' Closing a modal dialog only hides it, so the form and its grid and text boxes stay in
        ' place for reading after the window disappears (Hide would leave the owner disabled under Mono).
        Me.Close()
    End Sub

    Private Sub Chart_SDicke_Click(sender As Object, e As EventArgs) Handles Chart_SDicke.Click

        '-------------------------------------------------------------------------
        '    in die Zeichenfläche oder den Text klicken, Diagramm mit AD_Chart_darstellen anzeigen
        '-------------------------------------------------------------------------
        Dim AnzCharts, AnzSeries, AnzPkte As Integer
        Dim Daten(1, 1, 2) As Double
        Dim Col(1, 10) As Object
        Dim i, k As Integer        ' Zählvariablen

        '== Übergabe der Daten
        '== Feldgröße für Dateninhalt 
        AnzCharts = Chart_SDicke.Series.Count
        If AnzCharts <> 0 Then
            AnzPkte = 0
            ' The point dimension is sized to the longest series. Example: the thickness view with
            ' 20 points gives 20, while its mean and quantile series have only 2 points each.
            For i = 1 To AnzCharts Step 1
                If AnzPkte < Chart_SDicke.Series(i - 1).Points.Count Then AnzPkte = Chart_SDicke.Series(i - 1).Points.Count
            Next
            ' Layout of Daten: the first index is the series (0 is the header), the second is the
            ' point, and the third is 1 for x or 2 for y; Daten(i, 0, 0) holds the point count of
            ' series i.
            ReDim Daten(AnzCharts, AnzPkte, 2)
            ReDim Col(AnzCharts, 10)

            '== Feldinhalt Daten
            Daten(0, 0, 0) = (AnzCharts)
            '== Feldinhalt Spaltenfeld
            Col(0, 1) = Chart_SDicke.ChartAreas(0).AxisX.Title
            Col(0, 2) = Chart_SDicke.ChartAreas(0).AxisX.Minimum
            Col(0, 3) = Chart_SDicke.ChartAreas(0).AxisX.Maximum
            Col(0, 4) = Chart_SDicke.ChartAreas(0).AxisX.Interval
            If Chart_SDicke.ChartAreas(0).AxisX.IsLogarithmic Then
                Col(0, 5) = 1
            Else
                Col(0, 5) = 0
            End If
            Col(0, 6) = Chart_SDicke.ChartAreas(0).AxisY.Title
            Col(0, 7) = Chart_SDicke.ChartAreas(0).AxisY.Minimum
            Col(0, 8) = Chart_SDicke.ChartAreas(0).AxisY.Maximum
            Col(0, 9) = Chart_SDicke.ChartAreas(0).AxisY.Interval
            If Chart_SDicke.ChartAreas(0).AxisY.IsLogarithmic Then
                Col(0, 10) = 1
            Else
                Col(0, 10) = 0
            End If
            ' Rows 1 and up of Col hold each series' name, chart type, color, border width and
            ' dash style, and the point loop copies the x values and the first y values from index
            ' 1.
            For i = 1 To AnzCharts Step 1
                AnzPkte = Chart_SDicke.Series(i - 1).Points.Count
                Daten(i, 0, 0) = AnzPkte
                Col(i, 1) = Chart_SDicke.Series(i - 1).Name
                Col(i, 2) = Chart_SDicke.Series(i - 1).ChartType
                Col(i, 3) = Chart_SDicke.Series(i - 1).Color
                Col(i, 4) = Chart_SDicke.Series(i - 1).BorderWidth
                Col(i, 5) = Chart_SDicke.Series(i - 1).BorderDashStyle
                For k = 1 To AnzPkte Step 1
                    Daten(i, k, 1) = Chart_SDicke.Series(i - 1).Points(k - 1).XValue
                    Daten(i, k, 2) = Chart_SDicke.Series(i - 1).Points(k - 1).YValues(0)
                Next

            Next

            '== Modul zum Zeichen starten
            Call AD_Chart_darstellen(Daten, Col)

        End If

    End Sub
End Class
