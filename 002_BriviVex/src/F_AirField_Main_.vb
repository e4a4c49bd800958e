' Handles the main airfield form's menu, button, grid and chart events by opening modal dialogs,
' updating shared module state and passing work to the BriviVex_ routines. The shared traffic
' table AirField_AirCraft_Traffic keeps its row count in (0,0) and one aircraft type per 1-based
' row, with columns 1 to 5 mirrored into grid cells 1 to 5. Before each dialog that is read back,
' Prog_Abfrage is set to 0 and then checked once the dialog closes, so a value the dialog leaves
' behind is the only confirmation. Flags in AirField_Skala_Optionen store display and read modes
' between handlers, and each change is followed by a redraw.
Imports AD_0
Imports AD_DatVerw
Imports AD_Grafik

Partial Public Class F_AirField_Main_
    Inherits Form

    ''' <summary>
    ''' Copies the traffic table into the editor dialog and writes any confirmed edit back into both
    ''' the table and this form's read-only grid. Grid row sp-1 matches table row sp, and cell 0
    ''' shows the 1-based row number.
    ''' </summary>
    Private Sub Button_AircraftTraffic_bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_AircraftTraffic_bearbeiten.Click
        Dim F_AI_FB As New F_AirField_Flugbewegungen_
        Dim NA_Index As Integer
        Dim hintergr_farbe As Color = Nothing
        ' With a count of 0, the dialog grid's row count is not set and the fill loop below is
        ' skipped.
        If AirField_AirCraft_Traffic(0, 0) > 0 Then F_AI_FB.DataGrid_Aircraft_Traffic.RowCount = AirField_AirCraft_Traffic(0, 0)
        If AirField_AirCraft_Traffic(0, 0) > 0 Then
            For sp = 1 To AirField_AirCraft_Traffic(0, 0)
                F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(0).Value = sp
                F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(1).Value = AirField_AirCraft_Traffic(sp, 1)
                F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(2).Value = AirField_AirCraft_Traffic(sp, 2)
                ' Grey is the default, and at most one of the three exact category strings below
                ' can override it. Any other text, such as a different spelling, stays grey.
                hintergr_farbe = Color.LightGray
                If AirField_AirCraft_Traffic(sp, 2) = "Heavy (H)" Then hintergr_farbe = Color.LightPink
                If AirField_AirCraft_Traffic(sp, 2) = "Medium (M)" Then hintergr_farbe = Color.LightCyan
                If AirField_AirCraft_Traffic(sp, 2) = "Light (L)" Then hintergr_farbe = Color.LimeGreen
                F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(2).Style.BackColor = hintergr_farbe
                F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(3).Value = AirField_AirCraft_Traffic(sp, 3)
                F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(4).Value = AirField_AirCraft_Traffic(sp, 4)
                F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(5).Value = AirField_AirCraft_Traffic(sp, 5)
            Next sp
        End If
        ' Reset so that a value left by an earlier dialog cannot count as confirmation of this
        ' edit.
        Prog_Abfrage = 0 '000
        F_AI_FB.ShowDialog()
        ' A zero result discards the edit, leaving the table and this form's grid unchanged.
        If Prog_Abfrage <> 0 Then
            NA_Index = F_AI_FB.DataGrid_Aircraft_Traffic.RowCount
            ' ReDim without Preserve clears the old table, so the dialog grid's rows become the
            ' only source. For example, three dialog rows give a 3x5 table with (0,0) = 3, and
            ' rows 1 to 3 are filled from grid rows 0 to 2.
            ReDim AirField_AirCraft_Traffic(NA_Index, 5)
            AirField_AirCraft_Traffic(0, 0) = NA_Index
            For sp = 1 To NA_Index
                AirField_AirCraft_Traffic(sp, 1) = F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(1).Value
                AirField_AirCraft_Traffic(sp, 2) = F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(2).Value
                AirField_AirCraft_Traffic(sp, 3) = F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(3).Value
                AirField_AirCraft_Traffic(sp, 4) = F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(4).Value
                AirField_AirCraft_Traffic(sp, 5) = F_AI_FB.DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(5).Value
            Next sp
            F_AI_FB.Close()
            ' The form's own grid is rebuilt from the new table so that it shows exactly what was
            ' stored.
            DataGrid_Aircraft_Traffic.RowCount = AirField_AirCraft_Traffic(0, 0)
            DataGrid_Aircraft_Traffic.ReadOnly = True
            For sp = 1 To NA_Index
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(0).Value = sp
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(0).Style.BackColor = Color.LightGray
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(1).Value = AirField_AirCraft_Traffic(sp, 1)
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(2).Value = AirField_AirCraft_Traffic(sp, 2)
                hintergr_farbe = Color.LightGray
                If AirField_AirCraft_Traffic(sp, 2) = "Heavy (H)" Then hintergr_farbe = Color.LightPink
                If AirField_AirCraft_Traffic(sp, 2) = "Medium (M)" Then hintergr_farbe = Color.LightCyan
                If AirField_AirCraft_Traffic(sp, 2) = "Light (L)" Then hintergr_farbe = Color.LimeGreen
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(2).Style.BackColor = hintergr_farbe
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(3).Value = AirField_AirCraft_Traffic(sp, 3)
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(4).Value = AirField_AirCraft_Traffic(sp, 4)
                DataGrid_Aircraft_Traffic.Rows(sp - 1).Cells(5).Value = AirField_AirCraft_Traffic(sp, 5)
            Next sp
        End If
    End Sub
    ''' <summary>
    ''' Edits option 4 through a dialog and redraws when the result is exactly 1. Any other result
    ''' leaves option 4 unchanged.
    ''' </summary>
    Private Sub SkallierungLegendeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkallierungLegendeToolStripMenuItem.Click
        Dim F_AD_DVg As New F_AD_Skala_Legende_
        Dim NewPara_VB As Double
        '
        Prog_Abfrage = 0
        ' A stored 0 leaves the text box unfilled, so clearing the field and later reopening the
        ' dialog shows it empty.
        If AirField_Skala_Optionen(4) <> 0 Then F_AD_DVg.TextBox1.Text = AirField_Skala_Optionen(4)
        F_AD_DVg.ShowDialog()
        If Prog_Abfrage = 1 Then
            If F_AD_DVg.TextBox1.Text <> vbNullString Then
                ' The text is converted implicitly to Double, so it must be numeric in the current
                ' culture; other text is reported and leaves the limit and the picture as they are.
                Try
                    NewPara_VB = F_AD_DVg.TextBox1.Text
                Catch ex As InvalidCastException
                    MessageBox.Show("Fehlerhafte Eingangsdaten!")
                    Exit Sub
                End Try
                AirField_Skala_Optionen(4) = NewPara_VB
            Else
                ' Empty input is stored as 0, and that 0 is also what leaves the field blank the
                ' next time the dialog opens.
                AirField_Skala_Optionen(4) = 0
            End If
            BriviVex_Visualisierung(Me)
        End If
    End Sub
    Private Sub DarstellenToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DarstellenToolStripMenuItem.Click
        ' Toggles option 5. A value of 0 becomes 1, and any other value, including one outside
        ' 0/1, becomes 0.
        If AirField_Skala_Optionen(5) = 0 Then
            AirField_Skala_Optionen(5) = 1
        Else
            AirField_Skala_Optionen(5) = 0
        End If
        BriviVex_Visualisierung(Me)
    End Sub 'DarstellenToolStripMenuItem_Click_1
    Private Sub InTabelleAusgebenToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles InTabelleAusgebenToolStripMenuItem.Click
        Dim TabErm(,) As Object
        ' A 1x6 buffer is passed to BriviVex_maxErmStatus in mode 2, and the handler reads nothing
        ' back from it.
        ReDim TabErm(1, 6)
        Call BriviVex_maxErmStatus(2, TabErm)
    End Sub
    Private Sub AuswahlFlugzeugtypToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuswahlFlugzeugtypToolStripMenuItem.Click
        '
        '   Auswahl eines Flugzeugtyps
        '
        Dim F_AI_AC As New F_AirField_AirCraft_Auswahl_
        Dim AC_Infos(1, 2) As Object
        Dim AC_Daten_L(1, 1, 5) As Object
        Dim BefehlUeberTrans As String = Nothing
        Dim selected_type As String
        Dim NA_Index As Integer
        Dim hintergr_farbe As Color = Nothing
        ' Index 1 gives German button and label texts and index 2 English ones. Any other value
        ' leaves both unset.
        Select Case Prog_SPN_index
            Case 1
                BefehlUeberTrans = "übernehmen"
            Case 2
                BefehlUeberTrans = "select"
        End Select
        ' With an empty traffic table, the dialog is never shown.
        If AirField_AirCraft_Traffic(0, 0) = 0 Then
            MessageBox.Show("Keine Flugzeugdaten vorhanden!")
            Exit Sub
        Else
            ' One extra row is added because grid row 0 holds the collective entry and rows 1 to n
            ' hold table rows 1 to n.
            F_AI_AC.DataGrid_AirCraft.RowCount = AirField_AirCraft_Traffic(0, 0) + 1
            Select Case Prog_SPN_index
                Case 1
                    F_AI_AC.DataGrid_AirCraft.Rows(0).Cells(0).Value = ("Flugzeugkollektiv")
                Case 2
                    F_AI_AC.DataGrid_AirCraft.Rows(0).Cells(0).Value = ("Aircraft collective")
            End Select
            F_AI_AC.DataGrid_AirCraft.Rows(0).Cells(1).Value = ("")
            F_AI_AC.DataGrid_AirCraft.Rows(0).Cells(1).Style.BackColor = Color.LightGray
            CType(F_AI_AC.DataGrid_AirCraft.Rows(0).Cells(2), DataGridViewButtonCell).Value = BefehlUeberTrans
            '
            '   in DataGrid eintragen
            '
            For F_AI_Z = 1 To AirField_AirCraft_Traffic(0, 0)
                F_AI_AC.DataGrid_AirCraft.Rows(F_AI_Z).Cells(0).Value = AirField_AirCraft_Traffic(F_AI_Z, 1)
                F_AI_AC.DataGrid_AirCraft.Rows(F_AI_Z).Cells(1).Value = AirField_AirCraft_Traffic(F_AI_Z, 2)
                hintergr_farbe = Color.LightGray
                If AirField_AirCraft_Traffic(F_AI_Z, 2) = "Heavy (H)" Then hintergr_farbe = Color.LightPink
                If AirField_AirCraft_Traffic(F_AI_Z, 2) = "Medium (M)" Then hintergr_farbe = Color.LightCyan
                If AirField_AirCraft_Traffic(F_AI_Z, 2) = "Light (L)" Then hintergr_farbe = Color.LimeGreen
                F_AI_AC.DataGrid_AirCraft.Rows(F_AI_Z).Cells(1).Style.BackColor = hintergr_farbe
                CType(F_AI_AC.DataGrid_AirCraft.Rows(F_AI_Z).Cells(2), DataGridViewButtonCell).Value = BefehlUeberTrans
            Next F_AI_Z
            Prog_Abfrage = 0 '000
            F_AI_AC.ShowDialog()
            If Prog_Abfrage <> 0 Then
                ' Prog_Abfrage is read as a 1-based grid row. A value of 1 selects the collective
                ' row, and for example a value of 3 selects grid row 2, which is the second
                ' aircraft type.
                selected_type = F_AI_AC.DataGrid_AirCraft.Rows(Prog_Abfrage - 1).Cells(0).Value
                ' A name cell that reads as empty ends the handler with nothing loaded or redrawn.
                If selected_type <> "" Then
                    F_AI_AC.Close()
                    ' Option 8 is forced to 0 or 1 so that exactly one of the two read modes below
                    ' runs. Any other value falls back to mode 3.
                    If Not (AirField_Skala_Optionen(8) = 0 Or AirField_Skala_Optionen(8) = 1) Then
                        AirField_Skala_Optionen(8) = 0
                    End If
                    If Prog_Abfrage = 1 Then
                        ' The collective is read in mode 2 with an empty type name, and option 7 =
                        ' 0 records that no single type is shown.
                        Call BriviVex_Erg_einlesen(AirField_Name, "", AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, AirField_RDO_Erg_QV, NA_Index, 2)
                        AirField_Skala_Optionen(7) = 0
                    Else
                        ' Option 8 = 0, set by the "Mit Querverteilung" menu, reads in mode 3.
                        ' Option 8 = 1, set by the "Ohne Querverteilung" menu, reads in mode 1.
                        If AirField_Skala_Optionen(8) = 0 Then
                            Call BriviVex_Erg_einlesen(AirField_Name, selected_type, AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, AirField_RDO_Erg_QV, NA_Index, 3)
                        End If
                        If AirField_Skala_Optionen(8) = 1 Then
                            Call BriviVex_Erg_einlesen(AirField_Name, selected_type, AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, AirField_RDO_Erg_QV, NA_Index, 1)
                        End If
                        AirField_Skala_Optionen(7) = 1
                        ' The selected type's own data are opened only on this path, after its
                        ' results have been read.
                        Call BriviVex_AirCraft_oeffnen(AirField_Name, selected_type, AirField_AirCraft_Daten, NA_Index)
                    End If
                    ' The view, the diagram and GUI view 5 are refreshed only after a successful
                    ' selection.
                    BriviVex_Visualisierung(Me)
                    Call BriviVex_Diagramm_darstellen(Me, 1)
                    Call AirField_GUI_Ansicht(5)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only sets the read mode. It takes effect the next time an aircraft type is selected.
    ''' </summary>
    Private Sub MitQuerverteilungToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MitQuerverteilungToolStripMenuItem1.Click
        AirField_Skala_Optionen(8) = 0
    End Sub
    Private Sub OhneQuerverteilungToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OhneQuerverteilungToolStripMenuItem1.Click
        AirField_Skala_Optionen(8) = 1
    End Sub
    Private Sub JahrFürErgebnisausgabeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JahrFürErgebnisausgabeToolStripMenuItem.Click
        '
        Dim F_Aifi_JEA As New F_AirField_JahrErgDar_
        F_Aifi_JEA.ShowDialog()
    End Sub
    ''' <summary>
    ''' Clicking a cell in column 5 passes that row's column-5 table value to the cross-section
    ''' preview.
    ''' </summary>
    Private Sub DataGrid_Aircraft_Traffic_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid_Aircraft_Traffic.CellContentClick
        Dim Spalte As Integer = DataGrid_Aircraft_Traffic.Columns(e.ColumnIndex).Index
        Dim Zeile As Integer = DataGrid_Aircraft_Traffic.Rows(e.RowIndex).Index
        Dim ac_type As Integer
        Dim ac_wingspan As Double
        '
        If Spalte = 5 Then
            ' Grid rows are 0-based and table rows 1-based, so grid row 0 maps to table row 1.
            ac_type = Zeile + 1
            ' The table value is converted implicitly to Double.
            ac_wingspan = AirField_AirCraft_Traffic(ac_type, 5)
            Call RDO_A_Querschnitt_QV_Vorschau(ac_wingspan)
        End If
    End Sub
    ''' <summary>
    ''' Public entry point that redraws the diagram in mode 1, the same mode used after an aircraft
    ''' selection. The refresh button uses mode 2.
    ''' </summary>
    Public Sub Diagrammdarstellung_laden()
        Call BriviVex_Diagramm_darstellen(Me, 1)
    End Sub
    Private Sub AirField_Button_ChartAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AirField_Button_ChartAktualisieren.Click
        Call BriviVex_Diagramm_darstellen(Me, 2)
    End Sub
    Private Sub Button_NP_berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NP_berechnen.Click
        Call BriviVex_NP_AirCraft(Me)
    End Sub
    Private Sub Button_ACR_PCR_bestimmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ACR_PCR_bestimmen.Click
        ' BriviVex_Eingangsdaten sets this to a nonzero value when the inputs fail its check in
        ' mode 2. In that case the ACR/PCR calculation is not run.
        Dim Fe_EinDat As Integer = 0
        Call BriviVex_Eingangsdaten(2, Fe_EinDat)
        If Fe_EinDat <> 0 Then
            MessageBox.Show("Fehlerhafte Eingangsdaten!")
            Exit Sub
        End If
        Call BriviVex_ACR_PCR(Me)
    End Sub
    Private Sub Button_AirCraft_Types_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AirCraft_Types.Click
        Call BriviVex_ACR_AC_Types(Me)
    End Sub
    ''' <summary>
    ''' Copies every series and both axis settings of the chart into two arrays and passes them to
    ''' AD_Chart_darstellen.
    ''' </summary>
    Private Sub AirField_Chart_ErmStatus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AirField_Chart_ErmStatus.Click
        Dim NrOfSeries As Integer
        Dim NrOfPoints As Integer
        Dim Max_NrOfPoints As Integer
        '
        Dim ChartDefRE(1, 1, 2) As Double
        Dim ChartOpStatus(1, 10) As Object
        '
        NrOfSeries = AirField_Chart_ErmStatus.Series.Count
        ' A chart with no series is ignored, so no arrays are built.
        If NrOfSeries = 0 Then Exit Sub
        Max_NrOfPoints = 0
        For Z1 = 1 To NrOfSeries
            If Max_NrOfPoints < AirField_Chart_ErmStatus.Series(Z1 - 1).Points.Count Then
                Max_NrOfPoints = AirField_Chart_ErmStatus.Series(Z1 - 1).Points.Count
            End If
        Next Z1
        ' The point dimension is sized to the longest series, and shorter series leave their
        ' trailing slots at 0. For example, series with 4 and 7 points give ChartDefRE(2,7,2),
        ' with (0,0,0) = 2, (1,0,0) = 4 and (2,0,0) = 7, and these stored counts mark which slots
        ' are valid.
        ReDim ChartDefRE(NrOfSeries, Max_NrOfPoints, 2)
        ReDim ChartOpStatus(NrOfSeries, 10)
        ' Optionen fürs ChartArea und für die Y-Achse 0
        ChartDefRE(0, 0, 0) = NrOfSeries
        ' Row 0 of ChartOpStatus holds the axis settings: columns 1 to 5 for the X axis and 6 to
        ' 10 for the Y axis, each as title, minimum, maximum, interval and a 1/0 logarithmic flag.
        ChartOpStatus(0, 1) = AirField_Chart_ErmStatus.ChartAreas(0).AxisX.Title
        ChartOpStatus(0, 2) = AirField_Chart_ErmStatus.ChartAreas(0).AxisX.Minimum
        ChartOpStatus(0, 3) = AirField_Chart_ErmStatus.ChartAreas(0).AxisX.Maximum
        ChartOpStatus(0, 4) = AirField_Chart_ErmStatus.ChartAreas(0).AxisX.Interval
        If AirField_Chart_ErmStatus.ChartAreas(0).AxisX.IsLogarithmic Then
            ChartOpStatus(0, 5) = 1
        Else
            ChartOpStatus(0, 5) = 0
        End If
        ChartOpStatus(0, 6) = AirField_Chart_ErmStatus.ChartAreas(0).AxisY.Title
        ChartOpStatus(0, 7) = AirField_Chart_ErmStatus.ChartAreas(0).AxisY.Minimum
        ChartOpStatus(0, 8) = AirField_Chart_ErmStatus.ChartAreas(0).AxisY.Maximum
        ChartOpStatus(0, 9) = AirField_Chart_ErmStatus.ChartAreas(0).AxisY.Interval
        If AirField_Chart_ErmStatus.ChartAreas(0).AxisY.IsLogarithmic Then
            ChartOpStatus(0, 10) = 1
        Else
            ChartOpStatus(0, 10) = 0
        End If
        '
        For Z1 = 1 To NrOfSeries
            NrOfPoints = AirField_Chart_ErmStatus.Series(Z1 - 1).Points.Count
            ChartDefRE(Z1, 0, 0) = NrOfPoints
            ' Rows 1 to n hold one series each: name, chart type, colour, border width and dash
            ' style.
            ChartOpStatus(Z1, 1) = AirField_Chart_ErmStatus.Series(Z1 - 1).Name
            ChartOpStatus(Z1, 2) = AirField_Chart_ErmStatus.Series(Z1 - 1).ChartType
            ChartOpStatus(Z1, 3) = AirField_Chart_ErmStatus.Series(Z1 - 1).Color
            ChartOpStatus(Z1, 4) = AirField_Chart_ErmStatus.Series(Z1 - 1).BorderWidth
            ChartOpStatus(Z1, 5) = AirField_Chart_ErmStatus.Series(Z1 - 1).BorderDashStyle
            For Z2 = 1 To NrOfPoints
                ' Slot 1 holds the point's X value and slot 2 its first Y value. Any further Y
                ' values are not copied.
                ChartDefRE(Z1, Z2, 1) = AirField_Chart_ErmStatus.Series(Z1 - 1).Points(Z2 - 1).XValue
                ChartDefRE(Z1, Z2, 2) = AirField_Chart_ErmStatus.Series(Z1 - 1).Points(Z2 - 1).YValues(0)
            Next Z2
        Next Z1
        Call AD_Chart_darstellen(ChartDefRE, ChartOpStatus)
    End Sub
End Class
