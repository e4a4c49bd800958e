' Shows the yearly total failure probabilities in Prob_AusfWGes in the result grid, line chart and
' summary grid of F_RDO_Main. Prog_Para_RDO_RSO(6) is the number of years and Prog_Para_RDO_RSO(7)
' the allowed maximum in percent, while Prob_AusfWGes holds fractions read from index 1 up to that
' count, so each comparison multiplies by 100. Prog_SPN_index selects German (1) or English (2)
' labels. If the last year exceeds the limit, the first year that reaches it is drawn as dashed
' red lines and written to the summary.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Management
Imports AD_0

Imports ADtoPave.AD_Kalkulationen
Partial Module AD_RSO_A_Main

    Public Sub RSO_A_Erg_AusfallW_darstellen()

        ' Sized from 0 to the year count so that year i can use index i directly, leaving row 0
        ' unused.
        Dim Prob_Alle(Prog_Para_RDO_RSO(6), 2) As Double

        ' A zero limit is taken as unset and is read from the text box. Any later call then reuses
        ' the stored value.
        If Prog_Para_RDO_RSO(7) = 0 Then Prog_Para_RDO_RSO(7) = Str2Val(F_RDO_Main.Prob_TextBox_maxAusW.Text)
        '***Anpassung Erg Grid
        F_RDO_Main.Prob_DataGrid_Erg.RowCount = Prog_Para_RDO_RSO(6)
        For i = 1 To Prog_Para_RDO_RSO(6)
            '***Jahr
            If Prog_Para_VB(9) > 0 Then
                ' With a start year in Prog_Para_VB(9), the labels become calendar years, such as
                ' 2020, 2021 and so on. Otherwise they are 1, 2 and so on. The chart below always
                ' plots year indices.
                F_RDO_Main.Prob_DataGrid_Erg.Rows(0 + (i - 1)).Cells(0).Value = Prog_Para_VB(9) + (i - 1)
            Else
                F_RDO_Main.Prob_DataGrid_Erg.Rows(0 + (i - 1)).Cells(0).Value = i
            End If
            '***AusfW
            F_RDO_Main.Prob_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Prob_AusfWGes(i).ToString("n4")
            ' Uses a strict comparison, so a year exactly at the limit stays white. The search
            ' below uses >= instead. White is set explicitly so that colours from an earlier run
            ' are reset.
            If Prob_AusfWGes(i) * 100 > Prog_Para_RDO_RSO(7) Then F_RDO_Main.Prob_DataGrid_Erg.Rows(i - 1).Cells(0).Style.BackColor = Color.LightPink : F_RDO_Main.Prob_DataGrid_Erg.Rows(i - 1).Cells(1).Style.BackColor = Color.LightPink _
                           Else F_RDO_Main.Prob_DataGrid_Erg.Rows(i - 1).Cells(0).Style.BackColor = Color.White : F_RDO_Main.Prob_DataGrid_Erg.Rows(i - 1).Cells(1).Style.BackColor = Color.White
        Next i
        '***Ergebnis-Chart
        F_RDO_Main.Prob_Chart_Erg.Series.Clear()
        ' The integer is used as the series name. The name is changed in the Select below.
        F_RDO_Main.Prob_Chart_Erg.Series.Add(0)
        F_RDO_Main.Prob_Chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_RDO_Main.Prob_Chart_Erg.Series(0).BorderWidth = 4
        F_RDO_Main.Prob_Chart_Erg.Series(0).Color = Color.Blue
        Select Case Prog_SPN_index
            Case 1
                F_RDO_Main.Prob_Chart_Erg.Series(0).Name = "AusfallW"
                F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisX.Title = "Nutzungszeitraum [Jahre]"
                F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisY.Title = "Ausfallwahrscheinlichkeit [%]"
            Case 2
                F_RDO_Main.Prob_Chart_Erg.Series(0).Name = "ProbDef"
                F_RDO_Main.Prob_DataGrid_Erg.Columns(0).HeaderText = "Year of use"
                F_RDO_Main.Prob_DataGrid_Erg.Columns(1).HeaderText = "Probability of default"
        End Select

        ' Starts the curve at the origin so that it begins at zero probability before year 1.
        F_RDO_Main.Prob_Chart_Erg.Series(0).Points.AddXY(0, 0)
        For i = 1 To Prog_Para_RDO_RSO(6)
            Prob_Alle(i, 1) = i
            Prob_Alle(i, 2) = Prob_AusfWGes(i) * 100
            F_RDO_Main.Prob_Chart_Erg.Series(0).Points.AddXY(Prob_Alle(i, 1), Prob_Alle(i, 2))
        Next

        '***Einstellungen Achsen
        F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisX.Minimum = 0
        ' Matches the axis to the year range, so the threshold line drawn later spans the full
        ' width.
        F_RDO_Main.Prob_Chart_Erg.ChartAreas(0).AxisX.Maximum = Prog_Para_RDO_RSO(6)

        '***max. zulässige AusfW-Grenze in Ergebnis
        '-----------------------------------------
        Dim ZerstToleranzGrenze As Integer = 0

        ' Testing only the last year relies on the curve reaching the limit by the end. Because
        ' the last year is above it, the loop always finds a year between 1 and the count.
        If Prob_AusfWGes(Prog_Para_RDO_RSO(6)) * 100 > Prog_Para_RDO_RSO(7) Then
            For i = 1 To Prog_Para_RDO_RSO(6)
                ' Example: with 1%, 4% and 8% against a limit of 5, years 1 and 2 fail the test
                ' and year 3 is chosen.
                If Prob_AusfWGes(i) * 100 >= Prog_Para_RDO_RSO(7) Then
                    ZerstToleranzGrenze = i
                    Exit For
                End If
            Next
            F_RDO_Main.Prob_Chart_Erg.Series.Add(1)
            Select Case Prog_SPN_index
                Case 1
                    F_RDO_Main.Prob_Chart_Erg.Series(1).Name = "max. AusfallW"
                Case 2
                    F_RDO_Main.Prob_Chart_Erg.Series(1).Name = "max.all.prob."
            End Select
            F_RDO_Main.Prob_Chart_Erg.Series(1).Color = Color.Red
            F_RDO_Main.Prob_Chart_Erg.Series(1).BorderWidth = 2
            F_RDO_Main.Prob_Chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_RDO_Main.Prob_Chart_Erg.Series(1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            ' A horizontal dashed line at the limit, running from year 0 to the last year.
            F_RDO_Main.Prob_Chart_Erg.Series(1).Points.AddXY(0, Prog_Para_RDO_RSO(7))
            F_RDO_Main.Prob_Chart_Erg.Series(1).Points.AddXY(Prog_Para_RDO_RSO(6), Prog_Para_RDO_RSO(7))

            F_RDO_Main.Prob_Chart_Erg.Series.Add(2)
            Select Case Prog_SPN_index
                Case 1
                    F_RDO_Main.Prob_Chart_Erg.Series(2).Name = "ND für AusfallW"
                Case 2
                    F_RDO_Main.Prob_Chart_Erg.Series(2).Name = "LC to max.prob."
            End Select
            F_RDO_Main.Prob_Chart_Erg.Series(2).Color = Color.Red
            F_RDO_Main.Prob_Chart_Erg.Series(2).BorderWidth = 2
            F_RDO_Main.Prob_Chart_Erg.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_RDO_Main.Prob_Chart_Erg.Series(2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            ' A vertical dashed line at the chosen year, running from 0 up to the limit. Together
            ' with series 1, it marks where the curve crosses the limit.
            F_RDO_Main.Prob_Chart_Erg.Series(2).Points.AddXY(CDbl(ZerstToleranzGrenze), 0)
            F_RDO_Main.Prob_Chart_Erg.Series(2).Points.AddXY(ZerstToleranzGrenze, Prog_Para_RDO_RSO(7))
        End If

        '***Textbox max AusfW in Ergebnis
        Select Case Prog_SPN_index
            Case 1
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(1).Value = Prog_Para_RDO_RSO(6) & " [Jahre]"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(1).Value = (Prob_AusfWGes(Prog_Para_RDO_RSO(6)) * 100).ToString("n2") & " [%]"
                ' ZerstToleranzGrenze stays 0 only when the block above was skipped, so 0 is shown
                ' as a dash.
                If ZerstToleranzGrenze <> 0 Then F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = ZerstToleranzGrenze & " [Jahre]" Else F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = " - [Jahre]"
            Case 2
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(1).Value = Prog_Para_RDO_RSO(6) & " [Years]"
                F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(1).Value = (Prob_AusfWGes(Prog_Para_RDO_RSO(6)) * 100).ToString("n2") & " [%]"
                If ZerstToleranzGrenze <> 0 Then F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = ZerstToleranzGrenze & " [Years]" Else F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = " - [Years]"
        End Select

        ' Rows 3 and 4 echo the values in Prog_Para_BerOpt(3) and Prog_Para_BerOpt(5) without any
        ' conversion.
        F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(1).Value = Prog_Para_BerOpt(3)
        F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(1).Value = Prog_Para_BerOpt(5)

    End Sub

End Module
