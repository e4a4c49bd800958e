' Edits a grid of frequency percentages per temperature, checks that they add up to 100 and plots
' them. Column 0 of the grid holds the temperature x-values, columns from 1 on hold the
' frequencies, and row 0 is skipped everywhere. The sum check cleans and colours the cells, then
' redraws the chart only when the total is exactly 100. The OK button reruns that check before
' setting Prog_Abfrage.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0.Func_2
Imports AD_0.Mod_0

Public Class F_KuV_TOF_bearbeiten_

    Private Sub F_KuV_TOF_bearbeiten__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Prog_SPN_index picks the caption language: 1 gives German and 2 English, while any other
        ' value leaves the designer texts as they are.
        Select Case Prog_SPN_index
            Case 1
                Label_BezTOF.Text = "Bezeichnung:"
                Label_Anz_TOF.Text = "Anzahl TOF:"
                Button_Summe.Text = "Summe prüfen"
                Button_Abbrechen.Text = "Abbrechen"
                Label_Summe.Text = "Summe:"
                TabControl1.TabPages(0).Text = "Häufigkeit"
                TabControl1.TabPages(1).Text = "Diagramm"
                KuV_Chart_H_TOF.ChartAreas(0).AxisX.Title = "TOF [°C]"
                KuV_Chart_H_TOF.ChartAreas(0).AxisY.Title = "Häufigkeit [%]"
            Case 2
                Label_BezTOF.Text = "Name:"
                Label_Anz_TOF.Text = "Number SFT:"
                Button_Summe.Text = "Check sum"
                Button_Abbrechen.Text = "Cancel"
                Label_Summe.Text = "Sum:"
                TabControl1.TabPages(0).Text = "Frequency"
                TabControl1.TabPages(1).Text = "Chart"
                KuV_Chart_H_TOF.ChartAreas(0).AxisX.Title = "Surface temperature SFT [°C]"
                KuV_Chart_H_TOF.ChartAreas(0).AxisY.Title = "Frequency [%]"
        End Select
    End Sub

    Private Sub Button_Summe_Click(sender As Object, e As EventArgs) Handles Button_Summe.Click
        Dim closed As Integer
        Dim num As Double
        Dim sum As Double

        ' Row 0 and column 0 are skipped, so only frequency cells are summed and the temperature
        ' column is left alone.
        closed = DataGrid_ncT.ColumnCount - 1
        sum = 0
        For j As Integer = 1 To closed
            For i As Integer = 1 To DataGrid_ncT.RowCount - 1
                num = Math.Round(Str2Val(DataGrid_ncT.Rows(i).Cells(j).Value), 8)
                ' Cells not above zero are blanked and not counted; for example 40, 35.5, 24.5 and
                ' -3 give a sum of 100, and the -3 cell is cleared.
                If num > 0 Then
                    DataGrid_ncT.Rows(i).Cells(j).Style.BackColor = Color.LightGreen
                    sum = sum + num
                Else
                    DataGrid_ncT.Rows(i).Cells(j).Value = Nothing
                    DataGrid_ncT.Rows(i).Cells(j).Style.BackColor = Color.White
                End If
            Next
        Next

        ' Rounding to 8 places keeps float noise such as 99.99999999999999 from failing the exact
        ' comparison with 100.
        sum = Math.Round(sum, 8)
        KuV_txt_Summe.Text = sum
        If Str2Val(KuV_txt_Summe.Text) <> 100 Then
            KuV_txt_Summe.BackColor = Color.LightPink
            ' Index 0 only clears the chart, so an invalid table shows no curves.
            Diagramm_aktualisieren(0)
        Else
            KuV_txt_Summe.BackColor = Color.LightGreen
            Diagramm_aktualisieren(1)
        End If
    End Sub

    Public Sub Diagramm_aktualisieren(temp_index As Integer)
        Dim solve_data(1, 1) As Object
        Dim closed As Integer
        Dim row_closed As Integer

        closed = DataGrid_ncT.ColumnCount - 1
        row_closed = DataGrid_ncT.RowCount - 1

        ' The array is indexed (column, row) like the grid, and its row 0 stays unset because
        ' reading starts at row 1.
        ReDim solve_data(closed, row_closed)
        For j As Integer = 1 To row_closed
            solve_data(0, j) = Math.Round(Str2Val(DataGrid_ncT.Rows(j).Cells(0).Value), 8)
            For i As Integer = 1 To closed
                solve_data(i, j) = Math.Round(Str2Val(DataGrid_ncT.Rows(j).Cells(i).Value), 8)
            Next
        Next

        KuV_Chart_H_TOF.Series.Clear()

        If temp_index <> 0 Then
            ' The number of series is fixed at 12, reading grid columns 1 to 12 whatever
            ' ColumnCount is.
            For j As Integer = 1 To 12
                ' Each series is added under a temporary name and then renamed ncT_1 to ncT_12.
                KuV_Chart_H_TOF.Series.Add(j - 1)
                KuV_Chart_H_TOF.Series(j - 1).Name = "ncT_" & j
                For i As Integer = 1 To row_closed
                    KuV_Chart_H_TOF.Series(j - 1).Points.AddXY(solve_data(0, i), solve_data(j, i))
                Next
            Next
        End If
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' Prog_Abfrage 0 marks a cancel, as opposed to the 1 that OK sets.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' The check is rerun so the cells are cleaned and the total is current; only a total of
        ' exactly 100 sets Prog_Abfrage to 1 and hides the form, otherwise it stays open showing
        ' the pink total.
        Button_Summe_Click(sender, e)
        If Math.Round(Str2Val(KuV_txt_Summe.Text), 8) = 100 Then
            Prog_Abfrage = 1
            Me.Hide()
        End If
    End Sub
End Class
