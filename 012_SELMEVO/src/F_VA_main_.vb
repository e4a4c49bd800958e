Partial Public Class F_VA_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies this chart into two arrays and passes them to AD_Chart_darstellen. The other four
    ''' click handlers fill the same layout, so any change to it has to be made in all five.
    ''' </summary>
    Private Sub VA_AWT_chart_GrenzM_Click(sender As Object, e As EventArgs) Handles VA_AWT_chart_GrenzM.Click
        ' Chart(i, k, 1) and Chart(i, k, 2) hold the X and Y of point k of series i, both counted
        ' from 1. Index 0 is a header slot: Chart(0, 0, 0) holds the series count and Chart(i, 0,
        ' 0) the point count of series i, both stored as Double.
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        ' In ChartDB, row 0 holds the axis settings in columns 1 to 10, and each series row i
        ' holds its style in columns 1 to 5. Column 0 and series columns 6 to 10 stay Nothing.
        Dim ChartDB(1, 10) As Object

        ' The series count is read once and bounds every loop below. Series are numbered 1 to
        ' SerienAnzahl here, while the chart's own Series collection counts from 0, hence every
        ' Series(i - 1).
        SerienAnzahl = VA_AWT_chart_GrenzM.Series.Count

        ' With no series nothing is copied and no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            ' Series with no points still count. If every series is empty, j stays 0 and Chart is
            ' redimensioned to (SerienAnzahl, 0, 2), which holds header slots only.
            For i = 1 To SerienAnzahl
                If j < VA_AWT_chart_GrenzM.Series(i - 1).Points.Count Then
                    ' j keeps the running maximum: point counts 3, 5 and 2 raise it to 3, then to
                    ' 5, and leave it at 5.
                    j = VA_AWT_chart_GrenzM.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series so every series fits, and ReDim without Preserve starts
            ' every cell at zero. With two series of 3 and 5 points this gives Chart(2, 5, 2), and
            ' Chart(1, 4, *) and Chart(1, 5, *) stay 0. Only Chart(i, 0, 0) tells where a shorter
            ' series ends.
            ReDim Chart(SerienAnzahl, j, 2)
            ' The column bound 10 comes from the ten axis entries of row 0. Series rows use only
            ' columns 1 to 5 of it.
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title
            ' Minimum and Maximum are copied as they stand, which is NaN while the axis scales
            ' itself.
            ChartDB(0, 2) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Maximum
            ' Interval is copied as it stands too, so an axis that chooses its own interval passes
            ' its default value on unchanged.
            ChartDB(0, 4) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Interval
            ' The logarithmic setting is passed as 1 or 0, not as a Boolean.
            If VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ' The flags sit in column 5 for X and column 10 for Y, each after that axis's
                ' title, minimum, maximum and interval. So X fills columns 1 to 5 and Y fills
                ' columns 6 to 10.
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Interval
            If VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                ' j now holds this series' own point count, after serving as the maximum above.
                j = VA_AWT_chart_GrenzM.Series(i - 1).Points.Count
                ' The Integer count is widened to Double to fit this header slot of the Double
                ' array.
                Chart(i, 0, 0) = j
                ' The style values are boxed as Object but keep their library types: ChartType and
                ' BorderDashStyle enums, Color and an Integer width.
                ChartDB(i, 1) = VA_AWT_chart_GrenzM.Series(i - 1).Name
                ' The five style columns are, in order, name, chart type, colour, border width and
                ' dash style. The other four named handlers and Chart_Click write the same order.
                ChartDB(i, 2) = VA_AWT_chart_GrenzM.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_AWT_chart_GrenzM.Series(i - 1).Color
                ChartDB(i, 4) = VA_AWT_chart_GrenzM.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_AWT_chart_GrenzM.Series(i - 1).BorderDashStyle

                ' For a series with no points, j is 0 and this loop does not run, so the series
                ' keeps only its header slot and its style row.
                For k = 1 To j
                    ' Only the first Y value of each point is copied, and only the axes of
                    ' ChartAreas(0) are read, so further Y values and chart areas do not reach the
                    ' viewer.
                    Chart(i, k, 1) = VA_AWT_chart_GrenzM.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_AWT_chart_GrenzM.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            ' Both arrays are complete before this single call, and nothing after it reads them.
            ' With two series of 3 and 5 points the call receives Chart(2, 5, 2), with Chart(0, 0,
            ' 0) = 2, Chart(1, 0, 0) = 3 and Chart(2, 0, 0) = 5, plus ChartDB(2, 10).
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_AWT_Chart_MasterE_Click(sender As Object, e As EventArgs) Handles VA_AWT_Chart_MasterE.Click
        ' Both arrays are local to this click, so each click builds a fresh copy of
        ' VA_AWT_Chart_MasterE and nothing is kept between clicks.
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_AWT_Chart_MasterE.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_AWT_Chart_MasterE.Series(i - 1).Points.Count Then
                    j = VA_AWT_Chart_MasterE.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Interval
            If VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Interval
            If VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_AWT_Chart_MasterE.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_AWT_Chart_MasterE.Series(i - 1).Name
                ChartDB(i, 2) = VA_AWT_Chart_MasterE.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_AWT_Chart_MasterE.Series(i - 1).Color
                ChartDB(i, 4) = VA_AWT_Chart_MasterE.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_AWT_Chart_MasterE.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_AWT_Chart_MasterE.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_AWT_Chart_MasterE.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_AWT_Chart_Erm_Click(sender As Object, e As EventArgs) Handles VA_AWT_Chart_Erm.Click
        ' Every chart access below names VA_AWT_Chart_Erm directly, so pointing this handler at
        ' another chart means replacing each of those references.
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_AWT_Chart_Erm.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_AWT_Chart_Erm.Series(i - 1).Points.Count Then
                    j = VA_AWT_Chart_Erm.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Interval
            If VA_AWT_Chart_Erm.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Interval
            If VA_AWT_Chart_Erm.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_AWT_Chart_Erm.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_AWT_Chart_Erm.Series(i - 1).Name
                ChartDB(i, 2) = VA_AWT_Chart_Erm.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_AWT_Chart_Erm.Series(i - 1).Color
                ChartDB(i, 4) = VA_AWT_Chart_Erm.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_AWT_Chart_Erm.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_AWT_Chart_Erm.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_AWT_Chart_Erm.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_ChartAbkV_VD_Click(sender As Object, e As EventArgs) Handles VA_ChartAbkV_VD.Click
        ' Only VA_ChartAbkV_VD is read. Chart_Click does the same copy for any chart it handles by
        ' taking the chart from sender.
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_ChartAbkV_VD.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_ChartAbkV_VD.Series(i - 1).Points.Count Then
                    j = VA_ChartAbkV_VD.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Interval
            If VA_ChartAbkV_VD.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Interval
            If VA_ChartAbkV_VD.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_ChartAbkV_VD.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_ChartAbkV_VD.Series(i - 1).Name
                ChartDB(i, 2) = VA_ChartAbkV_VD.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_ChartAbkV_VD.Series(i - 1).Color
                ChartDB(i, 4) = VA_ChartAbkV_VD.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_ChartAbkV_VD.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_ChartAbkV_VD.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_ChartAbkV_VD.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_ChartAbkV_ZF_Click(sender As Object, e As EventArgs) Handles VA_ChartAbkV_ZF.Click
        ' The source is VA_ChartAbkV_ZF; the arrays and the viewer call are the same as in the
        ' other four named chart handlers.
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_ChartAbkV_ZF.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_ChartAbkV_ZF.Series(i - 1).Points.Count Then
                    j = VA_ChartAbkV_ZF.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Interval
            If VA_ChartAbkV_ZF.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Interval
            If VA_ChartAbkV_ZF.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_ChartAbkV_ZF.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_ChartAbkV_ZF.Series(i - 1).Name
                ChartDB(i, 2) = VA_ChartAbkV_ZF.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_ChartAbkV_ZF.Series(i - 1).Color
                ChartDB(i, 4) = VA_ChartAbkV_ZF.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_ChartAbkV_ZF.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_ChartAbkV_ZF.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_ChartAbkV_ZF.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

#Region "Steuerung der Versuchsauswertung"

    ' Evaluation type of the open series, from VA_AWG_config(1, 2) (method) and VA_AWG_config(2, 2)
    ' (test): 1 SZSV stiffness, 2 SZSV fatigue, 3 uniaxial stiffness, 4 UCTST, 5 impulse creep
    ' curve (uniaxial plastic and DSV), 6 cyclic shear bond, 7 dyn. SEV, 8 TSRST, 9 UTST, 10 4PB
    ' stiffness, 11 4PB fatigue, 0 none.
    Private Function VA_Typ() As Integer
        ' Both configuration cells go through Str2Val on every call, and the function keeps no
        ' state. Callers can therefore call it repeatedly and always get the type of the current
        ' VA_AWG_config.
        Dim temp_Art As Integer = Str2Val(VA_AWG_config(2, 2))
        ' A method with no Case, or a test with no matching If inside its Case, falls out of the
        ' Select to Return 0. Method 2 with test 3 gives 5, method 2 with test 5 gives 0, and
        ' method 3 always gives 0.
        Select Case Str2Val(VA_AWG_config(1, 2))
            Case 1
                If temp_Art = 1 Then Return 1
                If temp_Art = 2 Then Return 2
            Case 2
                If temp_Art = 1 Then Return 3
                If temp_Art = 2 Then Return 4
                ' Three combinations lead to 5: method 2 with test 3, method 2 with test 4, and
                ' method 5 with test 4. All three share one evaluation path.
                If temp_Art = 3 Or temp_Art = 4 Then Return 5
            Case 4
                If temp_Art = 5 Then Return 6
            Case 5
                If temp_Art = 4 Then Return 5
            Case 6
                If temp_Art = 4 Then Return 7
            Case 7
                If temp_Art = 6 Then Return 8
                If temp_Art = 7 Then Return 9
            Case 8
                If temp_Art = 1 Then Return 10
                If temp_Art = 2 Then Return 11
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Builds the window for the test type of VA_AWG_config and shows the series in the status box.
    ''' </summary>
    Private Sub VA_Form_load()
        ' With type 0 no builder runs, but the three status texts below are still set.
        Select Case VA_Typ()
            Case 1 : VA_SZSV_Steifigkeiten_Form_load(Me)
            Case 2 : VA_SZSV_Erm_Form_load(Me)
            Case 3 : VA_UniAxial_Steifigkeiten_Form_load(Me)
            Case 4 : VA_UCTST_Form_load(Me)
            Case 5 : VA_UniAxial_ImKK_Form_load(Me)
            Case 6 : VA_zyklSV_Schersteifigkeit_Form_load(Me)
            Case 7 : VA_zSEV_Form_load(Me)
            Case 8 : VA_TSRST_Form_load(Me)
            Case 9 : VA_UTST_Form_load(Me)
            Case 10 : VA_4PB_Steifigkeiten_Form_load(Me)
            Case 11 : VA_4PB_Erm_Form_load(Me)
        End Select
        ' These cells are the series name and the text of the selection entry, as
        ' NeueAuswertungsserie_Click writes them. The file box is emptied so that no file name
        ' from before stays shown.
        Main_txt_AWG_1.Text = VA_AWG_config(0, 0)
        Main_txt_AWG_2.Text = VA_AWG_config(1, 1)
        Main_txt_AWT_Datei.Text = ""
    End Sub

    Private Sub F_VA_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim temp_Error As Integer

        ' The ToolTip is created once per load of the form; PicBox_MouseHover shows all its texts
        ' through it.
        tt = New ToolTip
        SELMEVO_OBF_Elemente_ausblenden(Me)

        ' The global test machine configuration is loaded once; its first entry is active until
        ' another one is chosen.
        If VA_PM_config(0, 3) = 0 Then
            temp_Error = 0
            ' Each read runs only while temp_Error is still 0, so a failed first read skips the
            ' second. Either failure leaves VA_PM_config(0, 3) at 0, so the next load of this form
            ' reads again.
            SELMEVO_DatV.VA_config_oeffnen(1, temp_Error)
            If temp_Error = 0 Then SELMEVO_DatV.VA_config_Zuord_oeffnen(1, temp_Error)
            ' With a positive temp_Error or no entries in VA_PM_config(0, 0), nothing is activated
            ' and the check above stays open.
            If temp_Error = 0 And VA_PM_config(0, 0) > 0 Then
                VA_PM_config(0, 1) = 1
                ' Row 0 mirrors the active entry: column 1 gets its index, column 2 the value from
                ' column 1 of row 1, and column 3 becomes 1, which closes the check above for
                ' later loads.
                VA_PM_config(0, 2) = VA_PM_config(1, 1)
                VA_PM_config(0, 3) = 1
            End If
        End If
        ' The text is set even when the reads failed, showing whatever VA_PM_config(0, 2) holds.
        Main_txt_PM.Text = VA_PM_config(0, 2)
    End Sub

    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click
        Me.Close()
    End Sub

    Private Sub PicBox_MouseHover(sender As Object, e As EventArgs) Handles PicBox_Back.MouseHover, PicBox_Help.MouseHover,
            PicBox_New.MouseHover, PicBox_PMConfig.MouseHover, PicBox_Print.MouseHover, PicBox_Save.MouseHover, PicBox_open.MouseHover,
            VA_PicBox_Ansicht.MouseHover, VA_PicBox_copy.MouseHover, VA_PicBox_loeschen.MouseHover, VA_PicBox_oben.MouseHover,
            VA_PicBox_paste.MouseHover, VA_PicBox_unten.MouseHover
        ' Index 0 takes the German text and index 1 the English one. Every control in the Handles
        ' list matches one of the checks below, so both are filled before use.
        Dim temp_Text(1) As String

        If sender Is PicBox_Back Then temp_Text = {"Zurück", "Back"}
        If sender Is PicBox_Help Then temp_Text = {"Hilfe", "Help"}
        If sender Is PicBox_New Then temp_Text = {"Neue Auswertungsserie", "New test interpretation"}
        If sender Is PicBox_PMConfig Then temp_Text = {"Prüfmaschinenkonfiguration", "Testing device configuration"}
        If sender Is PicBox_Print Then temp_Text = {"Ergebnisbericht drucken", "Print report"}
        If sender Is PicBox_Save Then temp_Text = {"Auswertungsserie speichern", "Save test interpretation"}
        If sender Is PicBox_open Then temp_Text = {"Auswertungsserie öffnen", "Open test interpretation"}
        If sender Is VA_PicBox_Ansicht Then temp_Text = {"Ansicht der Zusammenfassung", "View of the summary"}
        If sender Is VA_PicBox_copy Then temp_Text = {"Zeile kopieren", "Copy row"}
        If sender Is VA_PicBox_paste Then temp_Text = {"Zeile einfügen", "Paste row"}
        If sender Is VA_PicBox_oben Then temp_Text = {"Zeile nach oben schieben", "Move row up"}
        If sender Is VA_PicBox_unten Then temp_Text = {"Zeile nach unten schieben", "Move row down"}
        If sender Is VA_PicBox_loeschen Then temp_Text = {"Zeile löschen", "Delete row"}

        ' Prog_SPN_index 2 shows the English text; any other value shows the German one.
        If Prog_SPN_index = 2 Then
            tt.Show(temp_Text(1), sender)
        Else
            tt.Show(temp_Text(0), sender)
        End If
    End Sub

    Private Sub NeueAuswertungsserie_Click(sender As Object, e As EventArgs) Handles NeueAuswertungsserieToolStripMenuItem.Click, PicBox_New.Click
        Dim F_VA_AWG_TP_neu As New F_VA_AWG_TP_neu_
        Dim temp_Name, temp_Pfad As String
        Dim temp_Auswahl As Integer
        ' Per entry of the selection list: method, test and specimen geometry.
        Dim temp_Verf() As Integer = {1, 1, 7, 7, 2, 6, 5, 8, 8, 2}
        ' Entry 5 gives method 6, test 4 and geometry 1, which VA_Typ turns into type 7. Entry 1
        ' gives method 1, test 1 and type 1. Entry 7 gives method 8, test 2 and type 11.
        Dim temp_Art() As Integer = {2, 1, 6, 7, 2, 4, 4, 2, 1, 3}
        Dim temp_Geo() As Integer = {1, 1, 2, 2, 2, 1, 1, 2, 2, 1}
        ' Index 0 is empty so that the test numbers 1 to 7 from temp_Art index these texts
        ' directly. The same holds for geometry 1 and 2 in temp_Geo_Text.
        Dim temp_Art_Text() As String = {"", "Steifigkeit", "Ermüdung (ER)", "plastisch (MW)", "plastisch (MIN)", "Schersteifigkeit", "TSRST Abkühlversuch", "UTST Zugversuch"}
        Dim temp_Geo_Text() As String = {"", "zylindrisch", "prismatisch"}

        If Prog_SPN_index = 2 Then
            ' The English arrays keep the same indices, so temp_Art and temp_Geo select matching
            ' texts in either language.
            temp_Art_Text = {"", "Stiffness", "Fatigue (ER)", "plastic (AV)", "plastic (MIN)", "Shearstiffness", "cryog. stress", "tensile strength"}
            temp_Geo_Text = {"", "cylindrical", "prismatic"}
        End If

        ' Prog_Abfrage is reset before the dialog, so a value left from an earlier dialog cannot
        ' let this one continue. Only a 1 after the dialog goes on.
        Prog_Abfrage = 0
        F_VA_AWG_TP_neu.ShowDialog()
        If Prog_Abfrage <> 1 Then Exit Sub

        temp_Name = F_VA_AWG_TP_neu.VA_AWG_txt.Text
        temp_Auswahl = F_VA_AWG_TP_neu.VA_AWG_VAusw_combo.SelectedIndex
        F_VA_AWG_TP_neu.Close()
        ' Only the indices 0 to 9 exist in the three tables. So -1 for no selection, or any larger
        ' index, ends here before any global state changes.
        If temp_Auswahl < 0 Or temp_Auswahl > 9 Then Exit Sub

        ' In rows 1 to 4 (method, test, geometry, test machine), column 1 holds display text and
        ' column 2 the number. VA_Typ reads (1, 2) and (2, 2).
        VA_AWG_config(0, 0) = temp_Name
        VA_AWG_config(0, 1) = 0
        VA_AWG_config(1, 1) = F_VA_AWG_TP_neu.VA_AWG_VAusw_combo.Items(temp_Auswahl)
        VA_AWG_config(1, 2) = temp_Verf(temp_Auswahl)
        VA_AWG_config(2, 1) = temp_Art_Text(temp_Art(temp_Auswahl))
        VA_AWG_config(2, 2) = temp_Art(temp_Auswahl)
        VA_AWG_config(3, 1) = temp_Geo_Text(temp_Geo(temp_Auswahl))
        VA_AWG_config(3, 2) = temp_Geo(temp_Auswahl)
        ' The active test machine from row 0 of VA_PM_config is stored with the new series.
        VA_AWG_config(4, 1) = VA_PM_config(0, 2)
        VA_AWG_config(4, 2) = VA_PM_config(0, 3)
        ' VA_AWG_ZF_Erg_Ansicht(0) is set to 0, and ReDim without Preserve gives VA_Reg_Para a new
        ' zeroed 5 by 4 array. This clears values left by the previous series.
        VA_AWG_ZF_Erg_Ansicht(0) = 0
        ReDim VA_Reg_Para(4, 3)

        ' A new series starts in an empty folder: one of the same name is deleted with its content.
        temp_Pfad = Prog_Projekt_Pfad & "Versuche\" & temp_Name & "\"
        If IO.Directory.Exists(temp_Pfad) Then IO.Directory.Delete(temp_Pfad, True)
        ' The folder exists before VA_AWG_txt_speichern runs, and that routine is given only the
        ' name.
        IO.Directory.CreateDirectory(temp_Pfad)
        SELMEVO_DatV.VA_AWG_txt_speichern(temp_Name)

        ' VA_Form_load runs only after VA_AWG_config is complete, because VA_Typ reads it to
        ' choose the builder. The summary is saved after the window is built.
        VA_Form_load()
        SELMEVO_DatV.VA_AWT_ZF_speichern(temp_Name)
    End Sub

    Private Sub AuswertungsserieOeffnen_Click(sender As Object, e As EventArgs) Handles AuswertungsserieÖffnenToolStripMenuItem.Click, PicBox_open.Click
        Dim temp_Name As String = ""
        Dim temp_Error As Integer = 0
        Dim temp_ZF(,) As Object = Nothing

        ' VA_AWG_Auswahl hands back the chosen name in temp_Name. An error code or an empty name
        ' ends here before any state changes.
        VA_AWG_Auswahl(temp_Name, temp_Error)
        If temp_Error <> 0 Or temp_Name = "" Then Exit Sub

        ' Only a positive temp_Error stops here, while the checks before and after stop on any
        ' non-zero value.
        SELMEVO_DatV.VA_AWG_txt_einlesen(temp_Name, temp_Error)
        If temp_Error > 0 Then Exit Sub
        ' Regression parameters are cleared before the window is built, as for a new series.
        ReDim VA_Reg_Para(4, 3)
        VA_Form_load()

        ' temp_Error is reset so that a negative value left by the read above does not count as a
        ' failure of the summary read.
        temp_Error = 0
        ' For a series named Probe1 the path is Prog_Projekt_Pfad & "Versuche\Probe1\Probe1.AZF",
        ' inside the folder NeueAuswertungsserie_Click creates.
        SELMEVO_DatV.VA_AWT_ZF_oeffnen(Prog_Projekt_Pfad & "Versuche\" & temp_Name & "\" & temp_Name & ".AZF", temp_ZF, temp_Error)
        ' AndAlso reads temp_ZF(0, 1) only after a read without error. That cell is the stored row
        ' count, and a summary with no rows is skipped.
        If temp_Error = 0 AndAlso temp_ZF(0, 1) > 0 Then
            ' The two SZSV types go through VA_AWG_ZF_pruefen instead of the copy below.
            If VA_Typ() = 1 Or VA_Typ() = 2 Then
                VA_AWG_ZF_pruefen(temp_ZF)
            Else
                ' The stored summary is taken column by column into the layout of the test type.
                Dim temp_Kopf(,) As Object = VA_AWG_ZF_Erg
                ' n counts the stored specimen rows, while m is the column count of the layout the
                ' current type set up.
                Dim n As Integer = temp_ZF(0, 1)
                Dim m As Integer = VA_AWG_ZF_Erg(0, 2)
                ' The new array has rows 0 to n + 2: row 0 for the counts, rows 1 and 2 for
                ' headers, and rows 3 to n + 2 for one specimen each.
                ReDim VA_AWG_ZF_Erg(n + 2, m)
                For k = 1 To m
                    VA_AWG_ZF_Erg(1, k) = temp_Kopf(1, k)
                    VA_AWG_ZF_Erg(2, k) = temp_Kopf(2, k)
                    For i = 1 To n
                        ' A file with 4 columns read into a layout of 6 fills columns 1 to 4 of
                        ' each row and leaves 5 and 6 as Nothing. Stored columns beyond m are not
                        ' copied.
                        If k <= temp_ZF(0, 2) Then
                            ' Numeric text becomes Double, other non-empty text stays as stored,
                            ' and empty cells remain Nothing.
                            If IsNumeric(temp_ZF(2 + i, k)) Then
                                VA_AWG_ZF_Erg(2 + i, k) = CDbl(temp_ZF(2 + i, k))
                            ElseIf temp_ZF(2 + i, k) <> "" Then
                                VA_AWG_ZF_Erg(2 + i, k) = temp_ZF(2 + i, k)
                            End If
                        End If
                    Next i
                Next k
                ' The counts go into row 0 last, so they describe the array just built.
                VA_AWG_ZF_Erg(0, 1) = n
                VA_AWG_ZF_Erg(0, 2) = m
            End If
        End If
        ' The summary view is refreshed for every type, also when no stored summary was taken
        ' over.
        VA_AWG_ZF_Ansicht(0, 0, Me)

        ' Stored results of the single steps
        Select Case VA_Typ()
            Case 1
                VA_SZSV_GM_oeffnen(Me)
                VA_SZSV_HK_oeffnen(Me)
            Case 3
                VA_UniAxial_Steifigkeiten_GM_oeffnen(Me)
                VA_UniAxial_Steifigkeiten_HK_oeffnen(Me)
            Case 5
                ' temp_Error is reset again for the model parameter read, which reports through
                ' it.
                temp_Error = 0
                ' The model parameters are read before the single result is drawn with argument 0;
                ' the combo box handler calls the same routine with 1. Types 2, 4, 6 and 11 load
                ' nothing here.
                VA_UniAxial_ImKK_Modellparameter_oeffnen(Me, temp_Error)
                VA_UniAxial_ImKK_EinzelErg_darstellen(0, Me)
            Case 7
                VA_zSEV_ZF_Dia_ET(0, Me)
            Case 8
                VA_TSRST_Para_einlesen(Me)
                VA_TSRST_ZF_Dia_AbkV(0, Me)
            Case 9
                VA_UTST_Para_einlesen(Me)
            Case 10
                VA_4PB_GM_oeffnen(Me)
                VA_4PB_HK_oeffnen(Me)
        End Select
    End Sub

    Private Sub AuswertungsserieSpeichern_Click(sender As Object, e As EventArgs) Handles AuswertungsserieSpiechernToolStripMenuItem.Click, PicBox_Save.Click
        ' With no evaluation type nothing is written.
        If VA_Typ() = 0 Then Exit Sub
        ' The summary is taken from the window first, so both files written below hold the current
        ' state. Both are stored under the series name in VA_AWG_config(0, 0).
        VA_AWG_ZF_aktualisieren(Me)
        SELMEVO_DatV.VA_AWG_txt_speichern(VA_AWG_config(0, 0))
        SELMEVO_DatV.VA_AWT_ZF_speichern(VA_AWG_config(0, 0))
    End Sub

    Private Sub Pruefmaschinenkonfiguration_Click(sender As Object, e As EventArgs) Handles PrüfmaschinenkonfigurationToolStripMenuItem.Click, PicBox_PMConfig.Click
        Dim temp_Error As Integer = 0
        VA_PM_Config_Auswahl(temp_Error)
        ' The text is refreshed whatever temp_Error holds, so it always shows row 0 of
        ' VA_PM_config after the selection.
        Main_txt_PM.Text = VA_PM_config(0, 2)
    End Sub

    Private Sub Lastwechselbereich_Click(sender As Object, e As EventArgs) Handles LastwechselbereichToolStripMenuItem.Click
        Dim F_VA_LWBereich As New F_VA_LWBereich_

        ' The dialog shows the stored ranges; its OK rebuilds VA_MWD_LW_Bereich.
        F_VA_LWBereich.VA_Num_AnzahlLWB.Value = Str2Val(VA_MWD_LW_Bereich(0, 0))
        ' VA_MWD_LW_Bereich(0, 0) is the range count. Rows 1 to that count fill grid rows from 0,
        ' and columns 1 to 3 go to cells 0 to 2. StB_Button_DatenAuslesen_Click reads column 1 as
        ' the frequency and columns 2 and 3 as the bounds.
        F_VA_LWBereich.VA_datagrid_LWBereich.RowCount = Str2Val(VA_MWD_LW_Bereich(0, 0))
        For i = 1 To Str2Val(VA_MWD_LW_Bereich(0, 0))
            For k = 1 To 3
                F_VA_LWBereich.VA_datagrid_LWBereich.Rows(i - 1).Cells(k - 1).Value = VA_MWD_LW_Bereich(i, k)
            Next k
        Next i
        F_VA_LWBereich.ShowDialog()
    End Sub

    Private Sub Datenaufbereitung_Click(sender As Object, e As EventArgs) Handles DatenaufbereitungToolStripMenuItem.Click
        Dim F_VA_Settings_Daten As New F_VA_Settings_Daten_
        ' The dialog is modal, and nothing is read back from it here.
        F_VA_Settings_Daten.ShowDialog()
    End Sub

    Private Sub ErgebnisberichtDrucken_Click(sender As Object, e As EventArgs) Handles ErgebnisberichtDruckenToolStripMenuItem.Click, PicBox_Print.Click
        Dim temp_Error As Integer = 0
        ' The summary grid has two header rows, so n counts specimen rows: 7 grid rows give 5.
        Dim n As Integer = VA_AWT_DataGrid_ErgZF.RowCount - 2

        Select Case VA_Typ()
            Case 1, 2, 5
                ' SZSV and DSV reports print the summary table of the series.
                If n <= 0 Then Exit Sub
                ' Specimen rows start at row 3 in VA_AWG_ZF_Erg and at row 1 here. Row 0 carries
                ' the count and the series name, and each row copies columns 1 to VA_AWG_ZF_Erg(0,
                ' 2).
                ReDim ZALDETEC_VA_VD(n, VA_AWG_ZF_Erg(0, 2))
                ZALDETEC_VA_VD(0, 0) = n
                ZALDETEC_VA_VD(0, 1) = VA_AWG_config(0, 0)
                For i = 1 To n
                    For k = 1 To VA_AWG_ZF_Erg(0, 2)
                        ZALDETEC_VA_VD(i, k) = VA_AWG_ZF_Erg(2 + i, k)
                    Next k
                Next i
                ' Types 1 and 2 pass VA_AWG_config(2, 2), which is test 1 or 2 for them, to
                ' Dok_Print_SZSV.
                If VA_Typ() = 5 Then
                    Dok_Print_DSV()
                Else
                    Dok_Print_SZSV(VA_AWG_config(2, 2))
                End If
            ' These three types print through their own routines, and types 3, 4, 6, 10 and 11
            ' print nothing.
            Case 7 : VA_zSEV_Drucken(Me, temp_Error)
            Case 8 : VA_TSRST_Drucken(Me, temp_Error)
            Case 9 : VA_UTST_Drucken(Me, temp_Error)
        End Select
    End Sub

    Private Sub Button_Ansicht_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click
        Dim n As Integer
        ' n is 1 to 5 according to the button and is passed to the routine of the current type.
        ' With type 0 nothing runs.
        If sender Is Button1 Then n = 1
        If sender Is Button2 Then n = 2
        If sender Is Button3 Then n = 3
        If sender Is Button4 Then n = 4
        If sender Is Button5 Then n = 5

        Select Case VA_Typ()
            Case 1 : VA_SZSV_Steifigkeiten_GUI_Ansicht(Me, n)
            Case 2 : VA_SZSV_Erm_GUI_Ansicht(Me, n)
            Case 3 : VA_UniAxial_Steifigkeiten_GUI_Ansicht(Me, n)
            Case 4 : VA_UCTST_GUI_Ansicht(Me, n)
            Case 5 : VA_UniAxial_ImKK_GUI_Ansicht(Me, n)
            Case 6 : VA_zyklSV_Schersteifigkeiten_GUI_Ansicht(Me, n)
            Case 7 : VA_zSEV_GUI_Ansicht(Me, n)
            Case 8 : VA_TSRST_GUI_Ansicht(Me, n)
            Case 9 : VA_UTST_GUI_Ansicht(Me, n)
            Case 10 : VA_4PB_Steifigkeiten_GUI_Ansicht(Me, n)
            Case 11 : VA_4PB_Erm_GUI_Ansicht(Me, n)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the chart viewer with a copy of the clicked chart, as the other chart click handlers do.
    ''' </summary>
    Private Sub Chart_Click(sender As Object, e As EventArgs) Handles Chart1.Click, Chart2.Click, Chart3.Click, Chart4.Click,
            VA_AWT_Chart_TSRST.Click, VA_AWT_Chart_UTST.Click, VA_AWT_Chart_UTST_ZugFR.Click, VA_AWT_chart_Erg.Click, VA_DSV_Chart2.Click
        ' Every control in the Handles list is a chart, so sender is taken as a Chart. The copy
        ' below matches the five named handlers, with temp_Chart as the source.
        Dim temp_Chart As DataVisualization.Charting.Chart = sender
        Dim SerienAnzahl, j As Integer
        Dim Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = temp_Chart.Series.Count
        ' With no series the handler leaves at once, where the named handlers wrap everything in
        ' an If instead.
        If SerienAnzahl = 0 Then Exit Sub

        j = 0
        For i = 1 To SerienAnzahl
            If j < temp_Chart.Series(i - 1).Points.Count Then j = temp_Chart.Series(i - 1).Points.Count
        Next
        ReDim Chart(SerienAnzahl, j, 2)
        ReDim ChartDB(SerienAnzahl, 10)

        Chart(0, 0, 0) = SerienAnzahl
        With temp_Chart.ChartAreas(0)
            ChartDB(0, 1) = .AxisX.Title
            ChartDB(0, 2) = .AxisX.Minimum
            ChartDB(0, 3) = .AxisX.Maximum
            ChartDB(0, 4) = .AxisX.Interval
            ' The one-line If ... Else writes 1 or 0 just as the longer blocks in the named
            ' handlers do.
            If .AxisX.IsLogarithmic Then ChartDB(0, 5) = 1 Else ChartDB(0, 5) = 0
            ChartDB(0, 6) = .AxisY.Title
            ChartDB(0, 7) = .AxisY.Minimum
            ChartDB(0, 8) = .AxisY.Maximum
            ChartDB(0, 9) = .AxisY.Interval
            If .AxisY.IsLogarithmic Then ChartDB(0, 10) = 1 Else ChartDB(0, 10) = 0
        End With

        For i = 1 To SerienAnzahl
            j = temp_Chart.Series(i - 1).Points.Count
            Chart(i, 0, 0) = j
            ChartDB(i, 1) = temp_Chart.Series(i - 1).Name
            ChartDB(i, 2) = temp_Chart.Series(i - 1).ChartType
            ChartDB(i, 3) = temp_Chart.Series(i - 1).Color
            ChartDB(i, 4) = temp_Chart.Series(i - 1).BorderWidth
            ChartDB(i, 5) = temp_Chart.Series(i - 1).BorderDashStyle
            For k = 1 To j
                Chart(i, k, 1) = temp_Chart.Series(i - 1).Points(k - 1).XValue
                Chart(i, k, 2) = temp_Chart.Series(i - 1).Points(k - 1).YValues(0)
            Next k
        Next i
        Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
    End Sub

    Private Sub StB_Check_CheckedChanged(sender As Object, e As EventArgs) Handles StB_Check_Temperatur.CheckedChanged, StB_Check_Frequenz.CheckedChanged,
            StB_CheckLWBereich.CheckedChanged, StB_CheckLWLBereich.CheckedChanged, StB_Check_Phasenwinkel.CheckedChanged, StB_Check_Tmax.CheckedChanged,
            StB_Check_ErmF_T.CheckedChanged, StB_Check_ErmF_f.CheckedChanged
        ' Any checkbox change resets the Enabled state of all ten boxes from their checkboxes. So
        ' one handler keeps every box in step whichever checkbox fired, and each pair of range
        ' boxes follows a single checkbox.
        StB_TextBox_Temperatur.Enabled = StB_Check_Temperatur.Checked
        StB_TextBox_Frequenz.Enabled = StB_Check_Frequenz.Checked
        StB_TextBox_LW1.Enabled = StB_CheckLWBereich.Checked
        StB_TextBox_LW2.Enabled = StB_CheckLWBereich.Checked
        StB_TextBox_LWL1.Enabled = StB_CheckLWLBereich.Checked
        StB_TextBox_LWL2.Enabled = StB_CheckLWLBereich.Checked
        StB_TextBox_Phasenwinkel.Enabled = StB_Check_Phasenwinkel.Checked
        StB_TextBox_Tmax.Enabled = StB_Check_Tmax.Checked
        StB_TextBox_ErmF_T.Enabled = StB_Check_ErmF_T.Checked
        StB_TextBox_ErmF_f.Enabled = StB_Check_ErmF_f.Checked
    End Sub

    ''' <summary>
    ''' Reads a raw data file of the test machine into VA_MWD_Rohdaten; the specimen and test
    ''' parameters are asked in F_VA_MWD_Daten_aus_txt_. Its series button (zykl. S.-Verb.) evaluates
    ''' the whole file at once.
    ''' </summary>
    Private Function VA_Datei_einlesen() As Integer
        ' The result is 0 when a file is read and its parameters fill the boxes, 1 when the read
        ' or the parameter dialog fails, and 10 when the dialog's series button ran.
        Dim temp_Name As String = ""
        Dim temp_Dat(1) As Object
        Dim temp_Kopf(1) As Object
        Dim temp_Error As Integer = 0

        SELMEVO_DatV.VA_MWD_Datei_txt_einlesen(temp_Name, temp_Dat, temp_Kopf, temp_Error)
        If temp_Error <> 0 Then Return 1

        ' Prog_Abfrage is reset so that only a 10 set during VA_MWD_Daten_aus_txt selects the
        ' series path below.
        Prog_Abfrage = 0
        VA_MWD_Daten_aus_txt(temp_Dat, temp_Kopf, temp_Error, Me)
        If temp_Error <> 0 Then Return 1

        ' The file name is shown once the dialog succeeded, on the series path as well.
        Main_txt_AWT_Datei.Text = temp_Name
        If Prog_Abfrage = 10 Then
            ' On this path the text boxes are not filled, and callers that go on only with 0 stop.
            VA_zyklSV_Auswertung_Serie(Me, temp_Error)
            Return 10
        End If

        ' The read-out of the data starts from the parameters just entered.
        StB_TextBox_Frequenz.Text = VA_MWD_Para(1)
        StB_TextBox_Temperatur.Text = VA_MWD_Para(2)
        StB_TextBox_LW1.Text = VA_MWD_Para(3)
        ' Indices 3 and 4 hold the two load cycle bounds and 5 and 6 the two LWL bounds.
        ' StB_Button_DatenAuslesen_Click writes them back from the same boxes.
        StB_TextBox_LW2.Text = VA_MWD_Para(4)
        StB_TextBox_LWL1.Text = VA_MWD_Para(5)
        StB_TextBox_LWL2.Text = VA_MWD_Para(6)
        Return 0
    End Function

    Private Sub StB_Button_DateiEinlesen_Click(sender As Object, e As EventArgs) Handles StB_Button_DateiEinlesen.Click
        If VA_Datei_einlesen() = 0 Then
            ' A new file restarts the steps: only read-out is enabled, and regression, evaluation
            ' and take-over wait for it. The return codes 1 and 10 leave the buttons as they were.
            StB_Button_DatenAuslesen.Enabled = True
            StB_Button_Regression.Enabled = False
            StB_Button_Auswertung.Enabled = False
            StB_Button_Daten_uebernehmen.Enabled = False
        End If
    End Sub

    Private Sub StB_Button_DatenAuslesen_Click(sender As Object, e As EventArgs) Handles StB_Button_DatenAuslesen.Click
        Dim temp_Error As Integer = 0

        ' Checked boxes overrule the parameters of the raw data file. Without an own load cycle
        ' range the range of the test frequency is taken (menu Lastwechselbereich).
        If StB_Check_Frequenz.Checked And StB_TextBox_Frequenz.Text <> "" Then VA_MWD_Para(1) = Str2Val(StB_TextBox_Frequenz.Text)
        If StB_Check_Temperatur.Checked And StB_TextBox_Temperatur.Text <> "" Then VA_MWD_Para(2) = Str2Val(StB_TextBox_Temperatur.Text)
        If StB_CheckLWBereich.Checked Then
            ' Both bounds must be given. With either box empty, the range is looked up by
            ' frequency in VA_MWD_LW_Bereich.
            If StB_TextBox_LW1.Text <> "" And StB_TextBox_LW2.Text <> "" Then
                VA_MWD_Para(3) = Str2Val(StB_TextBox_LW1.Text)
                VA_MWD_Para(4) = Str2Val(StB_TextBox_LW2.Text)
            Else
                ' The lookup compares with VA_MWD_Para(1) after the frequency override above, and
                ' every matching row is applied, so the last match wins. With ranges (10, 100,
                ' 500) and (20, 50, 300) and frequency 20, the bounds become 50 and 300. With no
                ' match, the bounds from the file stay.
                For i = 1 To Str2Val(VA_MWD_LW_Bereich(0, 0))
                    If Str2Val(VA_MWD_LW_Bereich(i, 1)) = Str2Val(VA_MWD_Para(1)) Then
                        VA_MWD_Para(3) = VA_MWD_LW_Bereich(i, 2)
                        VA_MWD_Para(4) = VA_MWD_LW_Bereich(i, 3)
                        ' The boxes show the bounds found, so a later click with both boxes filled
                        ' uses them directly.
                        StB_TextBox_LW1.Text = VA_MWD_Para(3)
                        StB_TextBox_LW2.Text = VA_MWD_Para(4)
                    End If
                Next i
            End If
        End If
        If StB_CheckLWLBereich.Checked Then
            ' The LWL bounds are taken whenever the box is checked, without the empty check
            ' applied to the other values.
            VA_MWD_Para(5) = Str2Val(StB_TextBox_LWL1.Text)
            VA_MWD_Para(6) = Str2Val(StB_TextBox_LWL2.Text)
        End If

        ' The data is prepared with the parameters now in VA_MWD_Para. A failure leaves every
        ' later button as it was.
        VA_MWD_Daten_aufbereiten(temp_Error, Me)
        If temp_Error <> 0 Then Exit Sub

        ' Every type gets argument 1. Types 8 and 9 draw nothing here;
        ' StB_Button_DatenEinlesen_AbkV_Click draws their data.
        Select Case VA_Typ()
            Case 1 : VA_SZSV_Steifigkeiten_DIA_MWD(1, Me)
            Case 2 : VA_SZSV_Erm_DIA_MWD(1, Me)
            Case 3 : VA_UniAxial_Steifigkeiten_DIA_MWD(1, Me)
            Case 4 : VA_UCTST_Erm_DIA_MWD(1, Me)
            Case 5 : VA_UniAxial_ImKK_DIA_MWD(1, Me)
            Case 6 : VA_zyklSV_Schersteifigkeiten_DIA_MWD(1, Me)
            Case 7 : VA_zSEV_DIA_MWD(1, Me)
            Case 10 : VA_4PB_Steifigkeiten_DIA_MWD(1, Me)
            Case 11 : VA_4PB_Erm_DIA_MWD(1, Me)
        End Select
        StB_Button_Regression.Enabled = True
        ' The impulse creep curve is evaluated from the prepared data without a regression.
        If VA_Typ() = 5 Then
            StB_Button_Auswertung.Enabled = True
            StB_Button_Auswertung_VD.Enabled = True
        End If
    End Sub

    Private Sub StB_Button_Regression_Click(sender As Object, e As EventArgs) Handles StB_Button_Regression.Click
        Dim temp_Error As Integer = 0

        ' Each type runs its regression and draws the result only on success, and type 6 has no
        ' drawing step. Types 5, 8, 9 and 0 leave at Case Else without touching the buttons.
        Select Case VA_Typ()
            Case 1
                VA_SZSV_Reg_Steifigkeiten(temp_Error)
                If temp_Error = 0 Then VA_SZSV_Steifigkeiten_DIA_Erg(Me)
            Case 2
                VA_SZSV_Reg_Erm(temp_Error)
                If temp_Error = 0 Then VA_SZSV_Erm_DIA_Erg(Me)
            Case 3
                VA_UniAxial_Reg_Steifigkeiten(temp_Error)
                If temp_Error = 0 Then VA_UniAxial_Steifigkeiten_DIA_Erg(Me)
            Case 4
                VA_UCTST_Reg_Erm(temp_Error)
                If temp_Error = 0 Then VA_UCTST_Erm_DIA_Erg(Me)
            Case 6
                VA_zyklSV_Reg_Schersteifigkeiten(temp_Error, 1)
            Case 7
                VA_zSEV_Impulskriechkurve_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_zSEV_DIA_Erg(Me)
            Case 10
                VA_4PB_Reg_Steifigkeiten(temp_Error)
                If temp_Error = 0 Then VA_4PB_Steifigkeiten_DIA_Erg(Me)
            Case 11
                VA_4PB_Reg_Erm(temp_Error)
                If temp_Error = 0 Then VA_4PB_Erm_DIA_Erg(Me)
            Case Else
                Exit Sub
        End Select
        If temp_Error = 0 Then
            StB_Button_Auswertung.Enabled = True
            StB_Button_Auswertung_VD.Enabled = True
        End If
    End Sub

    Private Sub StB_Button_Auswertung_Click(sender As Object, e As EventArgs) Handles StB_Button_Auswertung.Click, StB_Button_Auswertung_VD.Click
        Dim temp_Error As Integer = 0

        ' Both buttons run the same evaluation. Types 2 and 11 redraw their result diagram after
        ' an error-free run.
        Select Case VA_Typ()
            Case 1 : VA_SZSV_Steifigkeiten_Auswertung(Me, temp_Error)
            Case 2
                VA_SZSV_Erm_Auswertung(Me, temp_Error)
                If temp_Error = 0 Then VA_SZSV_Erm_DIA_Erg(Me)
            Case 3 : VA_UniAxial_Steifigkeiten_Auswertung(Me, temp_Error)
            Case 4 : VA_UCTST_Auswertung(Me, temp_Error)
            Case 5 : VA_UniAxial_ImKK_Auswertung(temp_Error, Me)
            Case 6 : VA_zyklSV_Auswertung(Me, temp_Error)
            Case 7 : VA_zSEV_Auswertung(Me, temp_Error)
            Case 10 : VA_4PB_Steifigkeiten_Auswertung(Me, temp_Error)
            Case 11
                VA_4PB_Erm_Auswertung(Me, temp_Error)
                If temp_Error = 0 Then VA_4PB_Erm_DIA_Erg(Me)
        End Select
        ' Take-over is enabled only after an error-free run, and
        ' StB_Button_Daten_uebernehmen_Click disables it again after one take-over.
        If temp_Error = 0 Then StB_Button_Daten_uebernehmen.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds the values of the result grid as a new row to the summary of the series.
    ''' </summary>
    Private Sub StB_Button_Daten_uebernehmen_Click(sender As Object, e As EventArgs) Handles StB_Button_Daten_uebernehmen.Click
        Dim temp_Dat() As Object
        ' n is the row count of the result grid, and each row gives its second cell.
        Dim n As Integer = VA_AWT_DataGrid_Erg.RowCount

        ' The impulse creep curve stores each load stage during its evaluation.
        If VA_Typ() = 5 Or VA_Typ() = 0 Then Exit Sub

        ' temp_Dat(0) carries the count and entries 1 to n the values: a grid of 3 rows gives {3,
        ' v1, v2, v3}.
        ReDim temp_Dat(n)
        temp_Dat(0) = n
        For i = 1 To n
            temp_Dat(i) = VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value
        Next i
        VA_AWG_ZF_hinzufuegen(temp_Dat)
        VA_AWG_ZF_Ansicht(0, -1, Me)
        ' For type 7 the curve of the specimen is added after the row has entered the summary and
        ' the view was refreshed.
        If VA_Typ() = 7 Then VA_zSEV_ZF_hinzufuegen_ET(Me)
        ' The button is disabled so the same results cannot be added twice until another
        ' evaluation enables it.
        StB_Button_Daten_uebernehmen.Enabled = False
    End Sub

    Private Sub StB_Button_DatenEinlesen_AbkV_Click(sender As Object, e As EventArgs) Handles StB_Button_DatenEinlesen_AbkV.Click
        Dim temp_Error As Integer = 0

        ' Any result other than 0 ends here, including the series path 10.
        If VA_Datei_einlesen() <> 0 Then Exit Sub
        VA_MWD_Daten_aufbereiten(temp_Error, Me)
        If temp_Error <> 0 Then Exit Sub
        ' TSRST and UTST each draw the data just prepared; other types only prepare it.
        If VA_Typ() = 8 Then VA_TSRST_MWD(1, Me)
        If VA_Typ() = 9 Then VA_UTST_MWD(1, Me)
        StB_Button_DatenUebernehmen_AbkV.Enabled = True
    End Sub

    Private Sub StB_Button_DatenUebernehmen_AbkV_Click(sender As Object, e As EventArgs) Handles StB_Button_DatenUebernehmen_AbkV.Click
        Dim temp_Dat() As Object
        ' The layout matches StB_Button_Daten_uebernehmen_Click, taken from the result grid of
        ' this test. Here no type check runs first.
        Dim n As Integer = VA_DataGrid_AbkV_Erg.RowCount

        ReDim temp_Dat(n)
        temp_Dat(0) = n
        For i = 1 To n
            temp_Dat(i) = VA_DataGrid_AbkV_Erg.Rows(i - 1).Cells(1).Value
        Next i
        VA_AWG_ZF_hinzufuegen(temp_Dat)
        VA_AWG_ZF_Ansicht(0, -1, Me)
        ' The curve of the specimen is stored under the specimen number now shown in VA_AWT_Num1.
        If VA_Typ() = 8 Then VA_TSRST_ZF_hinzufuegen_AbkV(Me)
        StB_Button_DatenUebernehmen_AbkV.Enabled = False
    End Sub

    Private Sub StB_Button_GM_Daten_Click(sender As Object, e As EventArgs) Handles StB_Button_GM_Daten.Click
        Dim temp_Error As Integer = 0
        ' GM steps exist for types 1, 3 and 10. The next button is enabled only when temp_Error is
        ' still 0 after the call.
        Select Case VA_Typ()
            Case 1 : VA_SZSV_GM_Daten(Me, temp_Error)
            Case 3 : VA_UniAxial_Steifigkeiten_GM_Daten(Me, temp_Error)
            Case 10 : VA_4PB_GM_Daten(Me, temp_Error)
        End Select
        If temp_Error = 0 Then StB_Button_GM_bestimmen.Enabled = True
    End Sub

    Private Sub StB_Button_GM_bestimmen_Click(sender As Object, e As EventArgs) Handles StB_Button_GM_bestimmen.Click
        Dim temp_Error As Integer = 0
        ' A result is saved only when its determination succeeded, and this step enables no
        ' button.
        Select Case VA_Typ()
            Case 1
                VA_SZSV_GM_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_SZSV_GM_speichern(Me)
            Case 3
                VA_UniAxial_Steifigkeiten_GM_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_UniAxial_Steifigkeiten_GM_speichern(Me)
            Case 10
                VA_4PB_GM_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_4PB_GM_speichern(Me)
        End Select
    End Sub

    Private Sub StB_Button_HK_Daten_Click(sender As Object, e As EventArgs) Handles StB_Button_HK_Daten.Click
        Dim temp_Error As Integer = 0
        ' HK steps exist for types 1, 3, 5 and 10, and type 5 reads its ImKK data here.
        Select Case VA_Typ()
            Case 1 : VA_SZSV_HK_Daten(Me, temp_Error)
            Case 3 : VA_UniAxial_Steifigkeiten_HK_Daten(Me, temp_Error)
            Case 5 : VA_UniAxial_ImKK_Daten(Me, temp_Error)
            Case 10 : VA_4PB_HK_Daten(Me, temp_Error)
        End Select
        If temp_Error = 0 Then StB_Button_HK_bestimmen.Enabled = True
    End Sub

    Private Sub StB_Button_HK_bestimmen_Click(sender As Object, e As EventArgs) Handles StB_Button_HK_bestimmen.Click
        Dim temp_Error As Integer = 0
        ' For type 5 this step determines and saves the model parameters that
        ' AuswertungsserieOeffnen_Click reads back through
        ' VA_UniAxial_ImKK_Modellparameter_oeffnen.
        Select Case VA_Typ()
            Case 1
                VA_SZSV_HK_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_SZSV_HK_speichern(Me)
            Case 3
                VA_UniAxial_Steifigkeiten_HK_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_UniAxial_Steifigkeiten_HK_speichern(Me)
            Case 5
                VA_UniAxial_ImKK_Modellparameter_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_UniAxial_ImKK_Modellparameter_speichern(Me)
            Case 10
                VA_4PB_HK_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_4PB_HK_speichern(Me)
        End Select
        If temp_Error = 0 Then StB_Button_HK_Para_uebernehmen.Enabled = True
    End Sub

    Private Sub StB_Button_HK_Para_uebernehmen_Click(sender As Object, e As EventArgs) Handles StB_Button_HK_Para_uebernehmen.Click
        Dim temp_Error As Integer = 0
        Select Case VA_Typ()
            Case 1 : VA_SZSV_HK_Para_uebernehmen(Me, temp_Error)
            Case 3 : VA_UniAxial_Steifigkeiten_HK_Para_uebernehmen(Me, temp_Error)
            Case 5 : VA_UniAxial_ImKK_Para_uebernehmen(Me, temp_Error)
            Case 10 : VA_4PB_HK_Para_uebernehmen(Me, temp_Error)
        End Select
    End Sub

    Private Sub StB_Button_ErmF_Daten_Click(sender As Object, e As EventArgs) Handles StB_Button_ErmF_Daten.Click
        Dim temp_Error As Integer = 0
        ' ErmF steps exist for types 2, 4 and 11. Unlike the GM and HK data steps, this one
        ' enables no button.
        Select Case VA_Typ()
            Case 2 : VA_SZSV_ErmF_Daten(Me, temp_Error)
            Case 4 : VA_UCTST_ErmF_Daten(Me, temp_Error)
            Case 11 : VA_4PB_ErmF_Daten(Me, temp_Error)
        End Select
    End Sub

    Private Sub StB_Button_ErmF_bestimmen_Click(sender As Object, e As EventArgs) Handles StB_Button_ErmF_bestimmen.Click
        Dim temp_Error As Integer = 0
        Select Case VA_Typ()
            Case 2
                VA_SZSV_ErmF_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_SZSV_ErmF_speichern(Me)
            Case 4
                VA_UCTST_ErmF_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_UCTST_ErmF_speichern(Me)
            Case 11
                VA_4PB_ErmF_bestimmen(Me, temp_Error)
                If temp_Error = 0 Then VA_4PB_ErmF_speichern(Me)
        End Select
        If temp_Error = 0 Then StB_Button_ErmF_Para_uebernehmen.Enabled = True
    End Sub

    Private Sub StB_Button_ErmF_Para_uebernehmen_Click(sender As Object, e As EventArgs) Handles StB_Button_ErmF_Para_uebernehmen.Click
        Dim temp_Error As Integer = 0
        ' Type 4 has no take-over case, so this button does nothing for it.
        Select Case VA_Typ()
            Case 2 : VA_SZSV_ErmF_Para_uebernehmen(Me, temp_Error)
            Case 11 : VA_4PB_ErmF_Para_uebernehmen(Me, temp_Error)
        End Select
    End Sub

    Private Sub StB_Button_TSRST_Daten_Click(sender As Object, e As EventArgs) Handles StB_Button_TSRST_Daten.Click
        ' The TSRST buttons also serve UTST: type 8 and type 9 each call their own routine with
        ' argument 0.
        If VA_Typ() = 8 Then VA_TSRST_AWT_Para_Daten_uebernehmen(0, Me)
        If VA_Typ() = 9 Then VA_UTST_AWT_Para_Daten_uebernehmen(0, Me)
    End Sub

    Private Sub StB_Button_TSRST_Para_bestimmen_Click(sender As Object, e As EventArgs) Handles StB_Button_TSRST_Para_bestimmen.Click
        ' The routines here take no error argument, so saving follows every determination.
        If VA_Typ() = 8 Then
            VA_TSRST_AWT_Para_bestimmen(Me)
            VA_TSRST_Para_speichern(Me)
        End If
        If VA_Typ() = 9 Then
            VA_UTST_AWT_Para_berechnen(Me)
            VA_UTST_Para_speichern(Me)
        End If
    End Sub

    Private Sub StB_Button_TSRST_Para_uebernehmen_Click(sender As Object, e As EventArgs) Handles StB_Button_TSRST_Para_uebernehmen.Click
        Dim temp_Error As Integer = 0
        ' Only TSRST has a take-over step on this button.
        If VA_Typ() = 8 Then VA_TSRST_Para_uebernehmen(Me, temp_Error)
    End Sub

    Private Sub StB_Button_UTST_ZugFR_AbkVladen_Click(sender As Object, e As EventArgs) Handles StB_Button_UTST_ZugFR_AbkVladen.Click
        ' Runs without a type check.
        VA_UTST_AWT_ZugFR_AbkV_laden(Me)
    End Sub

    Private Sub StB_Button_UTST_ZugFR_bestimmen_Click(sender As Object, e As EventArgs) Handles StB_Button_UTST_ZugFR_bestimmen.Click
        ' The values just calculated are saved through the same VA_UTST_Para_speichern that
        ' StB_Button_TSRST_Para_bestimmen_Click uses.
        VA_UTST_AWT_ZugFR_berechnen(Me)
        VA_UTST_Para_speichern(Me)
    End Sub

    ''' <summary>
    ''' A value of 5 sets 7 rows, which matches the n = RowCount - 2 that
    ''' ErgebnisberichtDrucken_Click derives.
    ''' </summary>
    Private Sub VA_AWT_Num1_ValueChanged(sender As Object, e As EventArgs) Handles VA_AWT_Num1.ValueChanged
        ' The summary grid has its two header rows plus one row per specimen.
        VA_AWT_DataGrid_ErgZF.RowCount = 2 + CInt(VA_AWT_Num1.Value)
    End Sub

    Private Sub VA_ComboBox_AbkV_ZF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VA_ComboBox_AbkV_ZF.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is chosen, and nothing is drawn then.
        If VA_ComboBox_AbkV_ZF.SelectedIndex < 0 Then Exit Sub
        ' AuswertungsserieOeffnen_Click calls these same routines with 0 after opening; here they
        ' get 1.
        Select Case VA_Typ()
            Case 5 : VA_UniAxial_ImKK_EinzelErg_darstellen(1, Me)
            Case 7 : VA_zSEV_ZF_Dia_ET(1, Me)
            Case 8 : VA_TSRST_ZF_Dia_AbkV(1, Me)
        End Select
    End Sub

    Private Sub VA_AWT_TabControl_UTST_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VA_AWT_TabControl_UTST.SelectedIndexChanged
        ' The chart tab shows the spline of the ticked tests.
        If VA_AWT_TabControl_UTST.SelectedIndex = 1 And VA_AWT_DataGrid_UTST.RowCount > 0 Then VA_UTST_AWT_Para_berechnen(Me)
    End Sub

    Private Sub VA_DSV_ComboBox_PK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VA_DSV_ComboBox_PK.SelectedIndexChanged
        Dim temp_Daten(,) As Double = Nothing
        Dim temp_Para() As Double = Nothing
        Dim temp_Error As Integer = 0

        If VA_DSV_ComboBox_PK.SelectedIndex < 0 Then Exit Sub
        ' The data of the chosen specimen is read for the open series. On error, chart and grid
        ' keep their previous contents.
        SELMEVO_DatV.VA_AWG_DSV_ErgE_einlesen(VA_AWG_config(0, 0), VA_DSV_ComboBox_PK.SelectedItem, temp_Daten, temp_Para, temp_Error)
        If temp_Error <> 0 Then Exit Sub

        ' Strain over the load cycles and the parameters of the impulse creep curve of the specimen.
        VA_DSV_Chart1.Series.Clear()
        ' The series added here is renamed to the chosen specimen two steps later.
        VA_DSV_Chart1.Series.Add(0)
        VA_DSV_Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        VA_DSV_Chart1.Series(0).Name = VA_DSV_ComboBox_PK.SelectedItem
        ' temp_Daten(0, 0) holds the point count, and rows 1 to that count give X in column 1 and
        ' Y in column 2.
        For i = 1 To temp_Daten(0, 0)
            VA_DSV_Chart1.Series(0).Points.AddXY(temp_Daten(i, 1), temp_Daten(i, 2))
        Next i
        VA_DSV_DataGrid_ParaImKK.RowCount = 6
        For i = 1 To 6
            ' Choose counts from 1, so grid row i - 1 gets the i-th label and temp_Para(i). The
            ' values for a, b, k, c, d and R² come from temp_Para(1) to temp_Para(6).
            VA_DSV_DataGrid_ParaImKK.Rows(i - 1).Cells(0).Value = Choose(i, "a", "b", "k", "c", "d", "R²")
            VA_DSV_DataGrid_ParaImKK.Rows(i - 1).Cells(1).Value = temp_Para(i)
        Next i
    End Sub

    Private Sub VA_PicBox_Ansicht_Click(sender As Object, e As EventArgs) Handles VA_PicBox_Ansicht.Click
        ' Argument 1 is passed here, while the row editing handlers refresh with 0 or -1.
        VA_AWG_ZF_Ansicht(1, 0, Me)
    End Sub

    Private Sub VA_PicBox_copy_Click(sender As Object, e As EventArgs) Handles VA_PicBox_copy.Click
        ' Copy and paste share one routine, with 1 copying and 2 pasting the row. After a paste
        ' the summary is shown with -1, as after a take-over.
        VA_AWT_ZF_Daten_copy_paste(1, Me)
        VA_AWG_ZF_Ansicht(0, 0, Me)
    End Sub

    Private Sub VA_PicBox_paste_Click(sender As Object, e As EventArgs) Handles VA_PicBox_paste.Click
        VA_AWT_ZF_Daten_copy_paste(2, Me)
        VA_AWG_ZF_Ansicht(0, -1, Me)
    End Sub

    Private Sub VA_PicBox_oben_Click(sender As Object, e As EventArgs) Handles VA_PicBox_oben.Click
        ' 1 moves the selected row up and 2 moves it down, as the tooltips of the two buttons say.
        VA_AWT_ZF_Daten_oben_schieben(1, Me)
        VA_AWG_ZF_Ansicht(0, 0, Me)
    End Sub

    Private Sub VA_PicBox_unten_Click(sender As Object, e As EventArgs) Handles VA_PicBox_unten.Click
        VA_AWT_ZF_Daten_oben_schieben(2, Me)
        VA_AWG_ZF_Ansicht(0, 0, Me)
    End Sub

    Private Sub VA_PicBox_loeschen_Click(sender As Object, e As EventArgs) Handles VA_PicBox_loeschen.Click
        ' The summary is redrawn with -1 right after the delete, before any type 7 or 8 files are
        ' removed.
        VA_AWG_ZF_loeschen(Me)
        VA_AWG_ZF_Ansicht(0, -1, Me)
        ' The curve files of deleted specimens go with them.
        If VA_Typ() = 7 Then VA_zSEV_ErgE_loeschen()
        If VA_Typ() = 8 Then VA_TSRST_ErgE_loeschen()
    End Sub

#End Region

End Class
