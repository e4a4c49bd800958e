' Adds export and settings actions to the chart window F_AD_Chart_main_: saving its AD_Dia_Chart
' control as a BMP image, writing all series points to a tab-separated text file, resizing the
' window to one of six fixed sizes, and editing axis and series options in two modal dialogs.
' Every routine works directly on the AD_Dia_Chart of the form passed in. Both option routines
' follow the same order: copy the chart state into the dialog, reset the shared flag Prog_Abfrage
' to 0, show the dialog, apply the edits only if the flag is then 1, and dispose the dialog.
Imports AD_0

Module AD_Chart_Tools


    ''' <summary>
    ''' Asks for a .bmp path and renders the chart control at its current on-screen size into that
    ''' file; nothing is written if the dialog yields no file name.
    ''' </summary>
    Sub AD_Chart_speichern(ByRef F_AD_Chart_main As F_AD_Chart_main_)
        Dim SaveF_DIY1 As New SaveFileDialog
        Dim Pfad_bmp As String = ""
        Dim width_image, height_image As Integer
        Dim MyBitmap As Bitmap

        With SaveF_DIY1
            .Filter = "Bilddatei (*.bmp)|*.bmp"
            ' The dialog result is not checked; a cancel is detected only by FileName staying
            ' empty, which the test below relies on.
            .ShowDialog()
            If .FileName <> "" Then
                Pfad_bmp = .FileName
            End If
        End With
        If Pfad_bmp <> "" Then
            width_image = F_AD_Chart_main.AD_Dia_Chart.Width
            height_image = F_AD_Chart_main.AD_Dia_Chart.Height

            ' The bitmap has the control's pixel size, so DrawToBitmap copies the chart 1:1
            ' without scaling.
            MyBitmap = New Bitmap(width_image, height_image)
            Dim MyGraphics As Graphics = Graphics.FromImage(MyBitmap)

            MyGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            MyGraphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            MyGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            MyGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

            F_AD_Chart_main.AD_Dia_Chart.DrawToBitmap(MyBitmap, New Rectangle(0, 0, width_image, height_image))
            ' ImageFormat.Bmp is passed explicitly, so the file format does not depend on the
            ' chosen extension.
            MyBitmap.Save(Pfad_bmp, System.Drawing.Imaging.ImageFormat.Bmp)
            MyGraphics.Dispose()
            MyBitmap.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes every series to a text file: a header block per series, then one tab-separated line
    ''' per point with XValue and the first Y value.
    ''' </summary>
    Public Sub AD_Chart_Daten_ausgeben(ByRef F_AD_Chart_main As F_AD_Chart_main_)
        Dim SaveF_DIY1 As New SaveFileDialog
        Dim Pfad_txt As String = ""

        Dim AD_Anzahl_Series As Integer
        Dim Anzahl_Punkte As Long
        '------------------------------------------------
        Dim Feld_allgemein(2) As Object
        Dim Feld_Punkte(1) As String
        '------------------------------------------------

        With SaveF_DIY1
            .Filter = "Textdatei (*.txt)|*.txt"
            .ShowDialog()
            If .FileName <> "" Then
                Pfad_txt = .FileName
            End If
        End With

        If Pfad_txt <> "" Then
            AD_Anzahl_Series = F_AD_Chart_main.AD_Dia_Chart.Series.Count

            ' The total point count over all series sizes the line buffer below; the same variable
            ' later holds each series' own count.
            Anzahl_Punkte = 0
            For i = 1 To AD_Anzahl_Series
                Anzahl_Punkte = Anzahl_Punkte + F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Points.Count
            Next i

            ' The upper bound is points + 10 + 6 per series. Two file-header lines plus 6 lines
            ' per series plus one per point are used, starting at index 1. Example: 2 series with
            ' 3 and 4 points give a bound of 7+10+12 = 29, and the last written index is 2+6+3+6+4
            ' = 21.
            ReDim Feld_Punkte(Anzahl_Punkte + 10 + 6 * AD_Anzahl_Series)

            Feld_Punkte(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
            Feld_Punkte(2) = "Daten aus Diagramm" & vbCrLf
            Dim ii As Long
            ' ii is the index of the last filled line; each assignment follows an increment, so no
            ' line is overwritten.
            ii = 2
            Dim Serien_name As String
            For i = 1 To AD_Anzahl_Series
                ii = ii + 1
                Serien_name = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Name
                Feld_Punkte(ii) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
                ii = ii + 1
                Feld_Punkte(ii) = "Serien-Nr.: " & i & vbCrLf
                ii = ii + 1
                Feld_Punkte(ii) = "Serien-Name: " & Serien_name & vbCrLf
                ii = ii + 1
                Feld_Punkte(ii) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
                ii = ii + 1
                Feld_Punkte(ii) = "x-Wert" & vbTab & "y-Wert" & vbCrLf
                ii = ii + 1

                Feld_Punkte(ii) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

                ' The total is no longer needed after the ReDim, so the variable now holds this
                ' series' count.
                Anzahl_Punkte = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Points.Count

                For i2 = 1 To Anzahl_Punkte
                    Feld_allgemein(1) = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Points(i2 - 1).XValue
                    Feld_allgemein(2) = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Points(i2 - 1).YValues(0)
                    ii = ii + 1
                    ' The values are joined with &, so they become text through VB's
                    ' culture-dependent conversion; for example, the decimal separator follows the
                    ' system settings.
                    Feld_Punkte(ii) = Feld_allgemein(1) & vbTab & Feld_allgemein(2) & vbCrLf
                Next i2
            Next i

            Dim Hilf_Int_txt As Integer
            Dim n_Punkte As Long

            ' FreeFile returns an unused file number for FileOpen, Print and FileClose.
            ' OpenMode.Output replaces any existing file content.
            Hilf_Int_txt = FreeFile()
            FileOpen(Hilf_Int_txt, Pfad_txt, OpenMode.Output, OpenAccess.Default, OpenShare.Default)

            n_Punkte = ii
            ' Only indexes 1 to ii are printed. Print adds no line break, so each entry carries
            ' its own vbCrLf. With no series, only the two header lines are written.
            For i = 1 To n_Punkte
                Print(Hilf_Int_txt, Feld_Punkte(i))
            Next i

            FileClose(Hilf_Int_txt)

        End If
    End Sub

    ''' <summary>
    ''' Resizes the chart window to one of six fixed pixel sizes chosen by temp_index; any value
    ''' outside 1 to 6 leaves the size unchanged.
    ''' </summary>
    Sub AD_Chart_Fenster(ByRef F_AD_Chart_main As F_AD_Chart_main_, ByVal temp_index As Integer)
        'temp_Index liegt im Bereich von 1 bis 6
        'Aufloesung 1024 x 768
        If temp_index = 1 Then
            F_AD_Chart_main.Size = New Size(1024, 768)
        End If

        'Aufloesung 1024 x 600
        If temp_index = 2 Then
            F_AD_Chart_main.Size = New Size(1024, 600)
        End If

        'Aufloesung 800 x 640
        If temp_index = 3 Then
            F_AD_Chart_main.Size = New Size(800, 640)
        End If

        'Aufloesung 852 x 480
        If temp_index = 4 Then
            F_AD_Chart_main.Size = New Size(852, 480)
        End If

        'Aufloesung 640 x 480
        If temp_index = 5 Then
            F_AD_Chart_main.Size = New Size(640, 480)
        End If

        'Aufloesung 640 x 360
        If temp_index = 6 Then
            F_AD_Chart_main.Size = New Size(640, 360)
        End If

    End Sub

    ''' <summary>
    ''' Opens the axis options dialog pre-filled from the first chart area and the first legend, and
    ''' writes the edited values back only on confirmation.
    ''' </summary>
    Public Sub AD_Chart_AOpt_laden(ByRef F_AD_Chart_main As F_AD_Chart_main_)
        Dim AD_Chart_AOption As New F_AD_Chart_AOption_

        ' The Text properties receive these Double values through VB's implicit conversion to
        ' string.
        AD_Chart_AOption.xMin_txt.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Minimum
        AD_Chart_AOption.xMax_txt.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Maximum
        AD_Chart_AOption.xInt_txt.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Interval

        If F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.Enabled Then
            AD_Chart_AOption.CheckBox_xHilfsgitter.Checked = True
        Else
            AD_Chart_AOption.CheckBox_xHilfsgitter.Checked = False
        End If

        AD_Chart_AOption.yMin_txt.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Minimum
        AD_Chart_AOption.yMax_txt.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Maximum
        AD_Chart_AOption.yInt_txt.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Interval

        If F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.Enabled Then
            AD_Chart_AOption.CheckBox_yHilfsgitter.Checked = True
        Else
            AD_Chart_AOption.CheckBox_yHilfsgitter.Checked = False
        End If

        ' NumericUpDown.Value throws if a font size lies outside that control's Minimum to Maximum
        ' range.
        AD_Chart_AOption.Num_AB_x.Value = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.LabelStyle.Font.Size
        AD_Chart_AOption.Num_AB_y.Value = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.LabelStyle.Font.Size
        AD_Chart_AOption.Num_AT_x.Value = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.TitleFont.Size
        AD_Chart_AOption.TextBox_xAT.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Title
        AD_Chart_AOption.Num_AT_y.Value = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.TitleFont.Size
        AD_Chart_AOption.TextBox_yAT.Text = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Title
        AD_Chart_AOption.Num_Legende.Value = F_AD_Chart_main.AD_Dia_Chart.Legends(0).Font.Size

        ' The flag is reset before the dialog is shown, so a 1 left over from an earlier dialog is
        ' not taken as confirmation here.
        Prog_Abfrage = 0
        AD_Chart_AOption.ShowDialog()

        If Prog_Abfrage = 1 Then
            ' Each axis limit and interval is set from Str2Val applied to the matching text box.
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Minimum = Str2Val(AD_Chart_AOption.xMin_txt.Text)
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Maximum = Str2Val(AD_Chart_AOption.xMax_txt.Text)
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Interval = Str2Val(AD_Chart_AOption.xInt_txt.Text)

            If AD_Chart_AOption.CheckBox_xHilfsgitter.Checked Then
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.Enabled = True
                ' Enabling a minor grid also fixes its interval at 1 and its colour at gray.
                ' Disabling it leaves those settings as they were.
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.Interval = 1
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.LineColor = Drawing.Color.Gray
            Else
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
            End If

            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Minimum = Str2Val(AD_Chart_AOption.yMin_txt.Text)
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Maximum = Str2Val(AD_Chart_AOption.yMax_txt.Text)
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Interval = Str2Val(AD_Chart_AOption.yInt_txt.Text)

            If AD_Chart_AOption.CheckBox_yHilfsgitter.Checked Then
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.Enabled = True
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.Interval = 1
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.LineColor = Drawing.Color.Gray
            Else
                F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
            End If

            ' All five new fonts below use the name of the X-axis label font, so only the sizes
            ' come from the dialog. The Y-axis, title and legend fonts take on that name.
            Dim AD_Font_Name As String
            AD_Font_Name = F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.LabelStyle.Font.Name

            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.LabelStyle.Font = New Font(AD_Font_Name, Str2Val(AD_Chart_AOption.Num_AB_x.Value))
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.LabelStyle.Font = New Font(AD_Font_Name, Str2Val(AD_Chart_AOption.Num_AB_y.Value))
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.TitleFont = New Font(AD_Font_Name, Str2Val(AD_Chart_AOption.Num_AT_x.Value))
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisX.Title = AD_Chart_AOption.TextBox_xAT.Text
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.TitleFont = New Font(AD_Font_Name, Str2Val(AD_Chart_AOption.Num_AT_y.Value))
            F_AD_Chart_main.AD_Dia_Chart.ChartAreas(0).AxisY.Title = AD_Chart_AOption.TextBox_yAT.Text
            F_AD_Chart_main.AD_Dia_Chart.Legends(0).Font = New Font(AD_Font_Name, Str2Val(AD_Chart_AOption.Num_Legende.Value))

        End If
        ' Forms shown with ShowDialog are not disposed when they close, so the dialog is released
        ' here whether it was confirmed or not.
        AD_Chart_AOption.Dispose()

    End Sub

    ''' <summary>
    ''' Fills a grid with one row per series (number, name, colour, chart type, line width or marker
    ''' size, visibility) and shows the series options dialog. On confirmation it applies each row's
    ''' name, size and visibility back to its series.
    ''' </summary>
    Public Sub AD_Chart_DOpt_laden(ByRef F_AD_Chart_main As F_AD_Chart_main_)
        Dim AD_Chart_DOption As New F_AD_Chart_DOption_
        Dim AD_Anzahl_Series As Integer
        Dim Style_Serien As String
        Dim Strich_dicke_i As Integer

        AD_Anzahl_Series = F_AD_Chart_main.AD_Dia_Chart.Series.Count
        ' Row i-1 corresponds to Series(i-1), and the write-back loop relies on that order.
        AD_Chart_DOption.DataGrid_DarOpt.RowCount = AD_Anzahl_Series

        For i = 1 To AD_Anzahl_Series
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(0).Value = i
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(0).ReadOnly = True
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(1).Value = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Name
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(1).ReadOnly = False
            ' The colour appears only as the cell's read-only background and is never written
            ' back.
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(2).Style.BackColor = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Color
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(2).ReadOnly = True
            Style_Serien = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).ChartType
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i-1).Cells(3).Value = F_AD_Chart_main.AD_Dia_Chart.Series(i-1).ChartType
            AD_Chart_DOption.DataGrid_DarOpt.Rows(i-1).Cells(3).ReadOnly = True
            If Style_Serien = 3 Then
                'Bei Style_Serien = 3 ist die Streichstaerke gemeint
                AD_Chart_DOption.DataGrid_DarOpt.Rows(i-1).Cells(4).Value = F_AD_Chart_main.AD_Dia_Chart.Series(i-1).BorderWidth
            Else
                'Ansonsten Markergröße
                AD_Chart_DOption.DataGrid_DarOpt.Rows(i-1).Cells(4).Value = F_AD_Chart_main.AD_Dia_Chart.Series(i-1).MarkerSize
            End If
            If F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Enabled = True Then
                AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(5).Value = True
            Else
                AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(5).Value = False
            End If
        Next i

        Prog_Abfrage = 0
        AD_Chart_DOption.ShowDialog()

        If Prog_Abfrage = 1 Then
            For i = 1 To AD_Anzahl_Series
                Style_Serien = F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).ChartType
                ' The column 4 value goes into both BorderWidth and MarkerSize, whatever the chart
                ' type. A non-numeric cell makes this Integer conversion throw.
                Strich_dicke_i = AD_Chart_DOption.DataGrid_DarOpt.Rows(i-1).Cells(4).Value
                F_AD_Chart_main.AD_Dia_Chart.Series(i-1).BorderWidth = Strich_dicke_i
                F_AD_Chart_main.AD_Dia_Chart.Series(i-1).MarkerSize = Strich_dicke_i
                F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).Name = AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(1).Value
                ' The checkbox controls both drawing and the legend entry, so a hidden series also
                ' disappears from the legend.
                If AD_Chart_DOption.DataGrid_DarOpt.Rows(i - 1).Cells(5).Value = True Then
                    F_AD_Chart_main.AD_Dia_Chart.Series(i-1).Enabled = True
                    F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).IsVisibleInLegend = True
                Else
                    F_AD_Chart_main.AD_Dia_Chart.Series(i-1).Enabled = False
                    F_AD_Chart_main.AD_Dia_Chart.Series(i - 1).IsVisibleInLegend = False
                End If
            Next i
        End If
        ' The dialog is released here for the same reason as the axis options dialog.
        AD_Chart_DOption.Dispose()

    End Sub

End Module
