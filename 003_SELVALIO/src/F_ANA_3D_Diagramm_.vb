' Lets the user pick a stress, strain or displacement component, a diagram plane and a selection
' value for a 3D diagram. Each combo change is passed to
' SELVALIO_3D_Visualisierung.SELVALIO_3D_Diagramm_aufbereiten with code 1, 2 or 3 and the form
' itself. A user close only hides the form, so its chart and selections survive for the next
' showing. Clicking the chart packs every series and the axis settings into two arrays and hands
' them to AD_Chart_main.AD_Chart_darstellen.
Imports System.Drawing.Drawing2D

Imports SELRABEX0
Imports VELTEVIA
Imports AD_Grafik

Public Class F_ANA_3D_Diagramm_
    Private Sub F_ANA_3D_Diagramm__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Slot 0 stays unused, so combo index equals array index minus one; for example "Dehnung
        ' ε(x)" in slot 10 appears at combo index 9.
        Dim Spann_Komponente(21) As String
        ' Both branches are empty, so the labels below are the same for every Prog_SPN_index.
        Select Case Mod_0.Prog_SPN_index
            Case 1
                'CAU2D--------------------

            Case Else
                'ELFEN o.ä-----------------------

        End Select

        'Spannungskomponenten Text:
        Spann_Komponente(1) = "Spannung σ(x)"
        Spann_Komponente(2) = "Spannung σ(y)"
        Spann_Komponente(3) = "Spannung σ(z)"

        Spann_Komponente(4) = "Schubspannung τ(xy)"
        Spann_Komponente(5) = "Schubspannung τ(xz)"
        Spann_Komponente(6) = "Schubspannung τ(yz)"

        Spann_Komponente(7) = "Hauptspannung σ(1)"
        Spann_Komponente(8) = "Hauptspannung σ(2)"
        Spann_Komponente(9) = "Hauptspannung σ(3)"

        Spann_Komponente(10) = "Dehnung ε(x)"
        Spann_Komponente(11) = "Dehnung ε(y)"
        Spann_Komponente(12) = "Dehnung ε(z)"

        Spann_Komponente(13) = "Verzerrung γ(xy)"
        Spann_Komponente(14) = "Verzerrung γ(xz)"
        Spann_Komponente(15) = "Verzerrung γ(yz)"

        Spann_Komponente(16) = "Hauptdehnung ε(1)"
        Spann_Komponente(17) = "Hauptdehnung ε(2)"
        Spann_Komponente(18) = "Hauptdehnung ε(3)"

        Spann_Komponente(19) = "Verschiebung x-Richtung"
        Spann_Komponente(20) = "Verschiebung y-Richtung"
        Spann_Komponente(21) = "Verschiebung z-Richtung"

        ' Clearing first leaves the list holding exactly these 21 entries.
        ANA2_Combo_Kompo.Items.Clear()
        For Z_Feld As Integer = 1 To 21
            ANA2_Combo_Kompo.Items.Add(Spann_Komponente(Z_Feld))
        Next

    End Sub

    ''' <summary>
    ''' Handles FormClosing despite its name. Only a user close is cancelled and turned into Hide.
    ''' Other close reasons, such as application shutdown, still close the form.
    ''' </summary>
    Private Sub F_ANA_3D_Diagramm_FormClosed(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub ANA2_Button_ElA_Click(sender As Object, e As EventArgs) Handles ANA2_Button_ElA.Click
        ' Stores 1 in Mod_6.ANA_Ele_Auswahl_index before hiding. This form never reads that value
        ' itself.
        Mod_6.ANA_Ele_Auswahl_index = 1
        Me.Hide()
    End Sub

    Private Sub ANA2_Combo_Kompo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_Kompo.SelectedIndexChanged
        ' Code 3 marks a component change, 1 a plane change and 2 an AW1 change.
        Call SELVALIO_3D_Visualisierung.SELVALIO_3D_Diagramm_aufbereiten(3, Me)
    End Sub

    Private Sub ANA2_Combo_DEbene_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_DEbene.SelectedIndexChanged
        Call SELVALIO_3D_Visualisierung.SELVALIO_3D_Diagramm_aufbereiten(1, Me)
    End Sub

    Private Sub ANA2_Combo_AW1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_AW1.SelectedIndexChanged
        Call SELVALIO_3D_Visualisierung.SELVALIO_3D_Diagramm_aufbereiten(2, Me)
    End Sub

    Private Sub ANA2_Button_loeschen_Click(sender As Object, e As EventArgs) Handles ANA2_Button_loeschen.Click
        ' Resets the grid, chart and combos and leaves only the element-selection button enabled,
        ' so work restarts from element selection.
        ANA2_DataGrid.RowCount = 0
        With ANA2_Chart
            .Series.Clear()
        End With
        With ANA2_Combo_AW1
            .Items.Clear()
            .Enabled = False
        End With
        With ANA2_Combo_AW2
            .Items.Clear()
            .Enabled = False
        End With
        ANA2_Text_AW1.Text = ""
        ANA2_Text_AW2.Text = ""
        With ANA2_Combo_DEbene
            .Items.Clear()
            .Enabled = False
        End With
        With ANA2_Combo_Kompo
            ' The component items are kept and only the selection is cleared. If an item was
            ' selected, this raises SelectedIndexChanged, which calls the preparation routine with
            ' code 3 while the other controls are already empty.
            .SelectedIndex = -1
            .Enabled = False
        End With
        ANA2_Button_loeschen.Enabled = False
        ANA2_Button_ElA.Enabled = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub
    Private Sub ANA2_Chart_Click(sender As Object, e As EventArgs) Handles ANA2_Chart.Click

        Dim No_Serie As Integer
        Dim No_Punkt As Integer
        ' These initial sizes are placeholders; both arrays are re-dimensioned below once the
        ' series and point counts are known.
        Dim Chart_VSN(,,) As Double = New Double(1, 1, 2) {}
        Dim Chart_PRM(,) As Object = New Object(1, 15) {}
        No_Serie = ANA2_Chart.Series.Count

        If No_Serie = 0 Then Exit Sub

        ' Finds the largest point count so one array fits the longest series; for example, series
        ' with 5 and 8 points give Chart_VSN(2, 8, 2).
        No_Punkt = 0
        For i As Integer = 1 To No_Serie
            If No_Punkt < ANA2_Chart.Series(i - 1).Points.Count Then No_Punkt = ANA2_Chart.Series(i - 1).Points.Count
        Next
        ReDim Chart_VSN(No_Serie, No_Punkt, 2)
        ReDim Chart_PRM(No_Serie, 15)
        ' Row 0 is the header. Chart_VSN(i,0,0) holds the point count of series i, and (i,t,1) and
        ' (i,t,2) hold the X and first Y value of point t. Chart_PRM(0,1..5), (0,6..10) and
        ' (0,11..15) hold title, minimum, maximum, interval and log flag for X, Y and secondary Y.
        Chart_VSN(0, 0, 0) = No_Serie
        Chart_PRM(0, 1) = ANA2_Chart.ChartAreas(0).AxisX.Title
        Chart_PRM(0, 2) = ANA2_Chart.ChartAreas(0).AxisX.Minimum
        Chart_PRM(0, 3) = ANA2_Chart.ChartAreas(0).AxisX.Maximum
        Chart_PRM(0, 4) = ANA2_Chart.ChartAreas(0).AxisX.Interval
        If ANA2_Chart.ChartAreas(0).AxisX.IsLogarithmic = True Then
            Chart_PRM(0, 5) = 1
        Else
            Chart_PRM(0, 5) = 0
        End If
        Chart_PRM(0, 6) = ANA2_Chart.ChartAreas(0).AxisY.Title
        Chart_PRM(0, 7) = ANA2_Chart.ChartAreas(0).AxisY.Minimum
        Chart_PRM(0, 8) = ANA2_Chart.ChartAreas(0).AxisY.Maximum
        Chart_PRM(0, 9) = ANA2_Chart.ChartAreas(0).AxisY.Interval
        If ANA2_Chart.ChartAreas(0).AxisY.IsLogarithmic = True Then
            Chart_PRM(0, 10) = 1
        Else
            Chart_PRM(0, 10) = 0
        End If
        For i As Integer = 1 To No_Serie
            No_Punkt = ANA2_Chart.Series(i - 1).Points.Count
            Chart_VSN(i, 0, 0) = No_Punkt
            ' Secondary-axis values and the flag in Chart_PRM(0,0) are set only if some series
            ' uses that axis; otherwise they stay Nothing.
            If ANA2_Chart.Series(i - 1).YAxisType = DataVisualization.Charting.AxisType.Secondary Then
                Chart_PRM(0, 0) = 1 : Chart_PRM(i, 0) = 1
                Chart_PRM(0, 11) = ANA2_Chart.ChartAreas(0).AxisY2.Title
                Chart_PRM(0, 12) = ANA2_Chart.ChartAreas(0).AxisY2.Minimum
                Chart_PRM(0, 13) = ANA2_Chart.ChartAreas(0).AxisY2.Maximum
                Chart_PRM(0, 14) = ANA2_Chart.ChartAreas(0).AxisY2.Interval
                If ANA2_Chart.ChartAreas(0).AxisY2.IsLogarithmic = True Then
                    Chart_PRM(0, 15) = 1
                Else
                    Chart_PRM(0, 15) = 0
                End If
            End If
            ' Per-series settings fill columns 1 to 6; columns 7 to 15 of series rows remain
            ' empty.
            Chart_PRM(i, 1) = ANA2_Chart.Series(i - 1).Name
            Chart_PRM(i, 2) = ANA2_Chart.Series(i - 1).ChartType
            Chart_PRM(i, 3) = ANA2_Chart.Series(i - 1).Color
            Chart_PRM(i, 4) = ANA2_Chart.Series(i - 1).BorderWidth
            Chart_PRM(i, 5) = ANA2_Chart.Series(i - 1).BorderDashStyle
            Chart_PRM(i, 6) = ANA2_Chart.Series(i - 1).MarkerStyle
            ' Points are stored 1-based, and only YValues(0) is copied, so any further Y values of
            ' a point are dropped.
            For t As Integer = 1 To No_Punkt
                Chart_VSN(i, t, 1) = ANA2_Chart.Series(i - 1).Points(t - 1).XValue
                Chart_VSN(i, t, 2) = ANA2_Chart.Series(i - 1).Points(t - 1).YValues(0)
            Next
        Next
        AD_Chart_main.AD_Chart_darstellen(Chart_VSN, Chart_PRM)
    End Sub
End Class
