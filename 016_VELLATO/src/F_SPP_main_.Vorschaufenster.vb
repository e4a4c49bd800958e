' Handles the preview area of the main form. Clicking one of the three small charts packs its axes
' and series into two arrays and passes them to AD_Chart_darstellen. The bitmap menu item saves
' the picture box as a BMP file, and the buttons open QUADAVAN dialogs whose results land in text
' boxes. The chart arrays use row 0 for axis settings and counts and rows 1 to n for one series
' each. Dialogs signal success through the shared Prog_Abfrage flag, which is reset before
' ShowDialog and read afterwards.
Imports SELRABEX0.Konstante
Imports SELRABEX0.Cstr
Imports SELRABEX0.CErr
Imports AD_Grafik.AD_Chart_main

Partial Public Class F_SPP_main_
    Inherits System.Windows.Forms.Form

#Region "Vorschaufenster"

    ''' <summary>
    ''' In chart_val(i, h, k), k=1 is X and k=2 is Y of point h of series i, and slot (i,0,0) holds
    ''' that series' point count. chart0_val holds text and style values that do not fit a Double
    ''' array.
    ''' </summary>
    Private Sub Chart2_Click(sender As Object, e As EventArgs) Handles Chart2.Click
        Dim i, h, anz_ax, length_ax As Integer
        Dim chart_val(1, 1, 2) As Double
        Dim chart0_val(1, 10) As Object
        Dim chart_área As DataVisualization.Charting.ChartArea
        anz_ax = Chart2.Series.Count

        'Achsbeschriftungen holen
        If anz_ax <> 0 Then
            ' The longest series sets the second dimension so every series fits. With series of 5
            ' and 8 points the array becomes (2,8,2), and rows 6 to 8 of series 1 stay 0.
            length_ax = 0
            For h = 1 To anz_ax
                If length_ax < Chart2.Series(h - 1).Points.Count Then
                    length_ax = Chart2.Series(h - 1).Points.Count

                End If
            Next h
            ReDim chart_val(anz_ax, length_ax, 2)
            ReDim chart0_val(anz_ax, 10)
            ' The series count sits in the corner cell that no series or point uses.
            chart_val(0, 0, 0) = anz_ax
            chart_área = Chart2.ChartAreas(0)
            ' Columns 1 to 5 of row 0 describe the X axis (title, minimum, maximum, interval, log
            ' flag), and columns 6 to 10 describe the Y axis in the same order.
            chart0_val(0, 1) = chart_área.AxisX.Title
            chart0_val(0, 2) = chart_área.AxisX.Minimum
            chart0_val(0, 3) = chart_área.AxisX.Maximum
            chart0_val(0, 4) = chart_área.AxisX.Interval
            ' The log scale is stored as 1 or 0 so both axes' flags are plain numbers.
            If chart_área.AxisX.IsLogarithmic Then
                chart0_val(0, 5) = 1
            Else
                chart0_val(0, 5) = 0
            End If
            chart0_val(0, 6) = chart_área.AxisY.Title
            chart0_val(0, 7) = chart_área.AxisY.Minimum
            chart0_val(0, 8) = chart_área.AxisY.Maximum
            chart0_val(0, 9) = chart_área.AxisY.Interval
            If chart_área.AxisY.IsLogarithmic Then
                chart0_val(0, 10) = 1
            Else
                chart0_val(0, 10) = 0
            End If

            'Kurvendaten holen
            For i = 1 To anz_ax
                length_ax = Chart2.Series(i - 1).Points.Count
                ' Storing each series' own count lets the reader skip the zero padding left by the
                ' longest-series sizing.
                chart_val(i, 0, 0) = length_ax
                ' Series rows use columns 1 to 5 for name, chart type, color, line width and dash
                ' style, and columns 6 to 10 stay empty.
                chart0_val(i, 1) = Chart2.Series(i - 1).Name
                chart0_val(i, 2) = Chart2.Series(i - 1).ChartType
                chart0_val(i, 3) = Chart2.Series(i - 1).Color
                chart0_val(i, 4) = Chart2.Series(i - 1).BorderWidth
                chart0_val(i, 5) = Chart2.Series(i - 1).BorderDashStyle

                For h = 1 To length_ax
                    ' Point index h is 1-based here while the chart's Points are 0-based, hence h
                    ' - 1.
                    chart_val(i, h, 1) = Chart2.Series(i - 1).Points(h - 1).XValue
                    ' Only the first Y value of each point is copied.
                    chart_val(i, h, 2) = Chart2.Series(i - 1).Points(h - 1).YValues(0)
                Next h
            Next i

            Call AD_Chart_darstellen(chart_val, chart0_val)
        End If
    End Sub
    ''' <summary>
    ''' Same packing as Chart2_Click, applied to Chart3.
    ''' </summary>
    Private Sub Chart3_Click(sender As Object, e As EventArgs) Handles Chart3.Click
        Dim i, h, anz_ax, length_ax As Integer
        Dim chart_val(1, 1, 2) As Double
        Dim chart0_val(1, 10) As Object
        Dim chart_área As DataVisualization.Charting.ChartArea
        anz_ax = Chart3.Series.Count

        'Achsbeschriftungen holen
        If anz_ax <> 0 Then
            length_ax = 0
            For h = 1 To anz_ax
                If length_ax < Chart3.Series(h - 1).Points.Count Then
                    length_ax = Chart3.Series(h - 1).Points.Count

                End If
            Next h
            ReDim chart_val(anz_ax, length_ax, 2)
            ReDim chart0_val(anz_ax, 10)
            chart_val(0, 0, 0) = anz_ax
            chart_área = Chart3.ChartAreas(0)
            chart0_val(0, 1) = chart_área.AxisX.Title
            chart0_val(0, 2) = chart_área.AxisX.Minimum
            chart0_val(0, 3) = chart_área.AxisX.Maximum
            chart0_val(0, 4) = chart_área.AxisX.Interval
            If chart_área.AxisX.IsLogarithmic Then
                chart0_val(0, 5) = 1
            Else
                chart0_val(0, 5) = 0
            End If
            chart0_val(0, 6) = chart_área.AxisY.Title
            chart0_val(0, 7) = chart_área.AxisY.Minimum
            chart0_val(0, 8) = chart_área.AxisY.Maximum
            chart0_val(0, 9) = chart_área.AxisY.Interval
            If chart_área.AxisY.IsLogarithmic Then
                chart0_val(0, 10) = 1
            Else
                chart0_val(0, 10) = 0
            End If

            'Kurvendaten holen
            For i = 1 To anz_ax
                length_ax = Chart3.Series(i - 1).Points.Count
                chart_val(i, 0, 0) = length_ax
                chart0_val(i, 1) = Chart3.Series(i - 1).Name
                chart0_val(i, 2) = Chart3.Series(i - 1).ChartType
                chart0_val(i, 3) = Chart3.Series(i - 1).Color
                chart0_val(i, 4) = Chart3.Series(i - 1).BorderWidth
                chart0_val(i, 5) = Chart3.Series(i - 1).BorderDashStyle

                For h = 1 To length_ax
                    chart_val(i, h, 1) = Chart3.Series(i - 1).Points(h - 1).XValue
                    chart_val(i, h, 2) = Chart3.Series(i - 1).Points(h - 1).YValues(0)
                Next h
            Next i

            Call AD_Chart_darstellen(chart_val, chart0_val)
        End If
    End Sub
    ''' <summary>
    ''' Same packing as Chart2_Click, applied to Chart4.
    ''' </summary>
    Private Sub Chart4_Click(sender As Object, e As EventArgs) Handles Chart4.Click
        Dim i, h, anz_ax, length_ax As Integer
        Dim chart_val(1, 1, 2) As Double
        Dim chart0_val(1, 10) As Object
        Dim chart_área As DataVisualization.Charting.ChartArea
        anz_ax = Chart4.Series.Count

        'Achsbeschriftungen holen
        If anz_ax <> 0 Then
            length_ax = 0
            For h = 1 To anz_ax
                If length_ax < Chart4.Series(h - 1).Points.Count Then
                    length_ax = Chart4.Series(h - 1).Points.Count

                End If
            Next h
            ReDim chart_val(anz_ax, length_ax, 2)
            ReDim chart0_val(anz_ax, 10)
            chart_val(0, 0, 0) = anz_ax
            chart_área = Chart4.ChartAreas(0)
            chart0_val(0, 1) = chart_área.AxisX.Title
            chart0_val(0, 2) = chart_área.AxisX.Minimum
            chart0_val(0, 3) = chart_área.AxisX.Maximum
            chart0_val(0, 4) = chart_área.AxisX.Interval
            If chart_área.AxisX.IsLogarithmic Then
                chart0_val(0, 5) = 1
            Else
                chart0_val(0, 5) = 0
            End If
            chart0_val(0, 6) = chart_área.AxisY.Title
            chart0_val(0, 7) = chart_área.AxisY.Minimum
            chart0_val(0, 8) = chart_área.AxisY.Maximum
            chart0_val(0, 9) = chart_área.AxisY.Interval
            If chart_área.AxisY.IsLogarithmic Then
                chart0_val(0, 10) = 1
            Else
                chart0_val(0, 10) = 0
            End If

            'Kurvendaten holen
            For i = 1 To anz_ax
                length_ax = Chart4.Series(i - 1).Points.Count
                chart_val(i, 0, 0) = length_ax
                chart0_val(i, 1) = Chart4.Series(i - 1).Name
                chart0_val(i, 2) = Chart4.Series(i - 1).ChartType
                chart0_val(i, 3) = Chart4.Series(i - 1).Color
                chart0_val(i, 4) = Chart4.Series(i - 1).BorderWidth
                chart0_val(i, 5) = Chart4.Series(i - 1).BorderDashStyle

                For h = 1 To length_ax
                    chart_val(i, h, 1) = Chart4.Series(i - 1).Points(h - 1).XValue
                    chart_val(i, h, 2) = Chart4.Series(i - 1).Points(h - 1).YValues(0)
                Next h
            Next i

            Call AD_Chart_darstellen(chart_val, chart0_val)
        End If
    End Sub

    Private Sub AlsBitmapSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlsBitmapSpeichernToolStripMenuItem.Click
        Dim MySaveDlg As New SaveFileDialog
        Dim save_name As String = ""
        Dim width, height As Integer
        Dim MyBMP As Bitmap

        With MySaveDlg
            .Filter = "Bilddatei (*.bmp)|*.bmp"
            ' The dialog result is not checked. A new dialog's FileName starts empty, so a
            ' cancelled dialog leaves save_name empty and nothing is written.
            .ShowDialog()

            If .FileName <> "" Then
                save_name = .FileName
            End If
        End With

        If save_name <> "" Then
            width = PicBox_SPP.Size.Width
            height = PicBox_SPP.Size.Height

            ' The bitmap takes the picture box's current on-screen size, so the saved image
            ' matches what is shown.
            MyBMP = New System.Drawing.Bitmap(width, height)
            Dim MyGraph4 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(MyBMP)
            MyGraph4.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            MyGraph4.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            MyGraph4.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            ' DrawToBitmap renders the whole control, including anything painted onto it, into the
            ' bitmap.
            PicBox_SPP.DrawToBitmap(MyBMP, New Rectangle(0, 0, width, height))
            MyBMP.Save(save_name, System.Drawing.Imaging.ImageFormat.Bmp)
            MyGraph4.Dispose()
            MyBMP.Dispose()
        End If
        MySaveDlg.Dispose()

    End Sub

    Private Sub Button_DTV_Click(sender As Object, e As EventArgs) Handles Button_DTV.Click
        Dim frm_DTV As New QUADAVAN.F_RStO_DTV_
        ' Resetting the flag first keeps a 1 left by an earlier dialog from copying a value when
        ' this one is cancelled.
        Prog_Abfrage = 0
        frm_DTV.ShowDialog()
        ' Only a confirmed dialog overwrites the text box with Prog_Para_VB(1).
        If Prog_Abfrage = 1 Then TextBox_DTVSV.Text = Prog_Para_VB(1)
    End Sub

    ''' <summary>
    ''' Die Faktordialoge des RStO (011) wie in RDO: bei OK steht der Wert im Feld, aus dem
    ''' VELLATO_Eingangsdaten SPP_Para_VB liest.
    ''' </summary>
    Private Sub Button_fa_Click(sender As Object, e As EventArgs) Handles Button_fa.Click, Button_f1.Click, Button_f2.Click, Button_f3.Click, Button_fz.Click
        ' The sender's position in the five buttons selects both the factor kind and the matching
        ' text box.
        Dim temp_index As Integer = Array.IndexOf({Button_fa, Button_f1, Button_f2, Button_f3, Button_fz}, sender)
        ' The offset maps positions 0 to 4 onto factor codes 2 to 6. For example, Button_f2 is at
        ' position 2, so code 4 is requested and its result goes to TextBox_f2.
        QUADAVAN.QUADAVAN_Asphalt_GUI.QUADAVAN_GUI_Faktor(temp_index + 2, {TextBox_fA, TextBox_f1, TextBox_f2, TextBox_f3, TextBox_fz}(temp_index))
    End Sub

    Private Sub Picbox_Vorschau_Click(sender As Object, e As EventArgs) Handles Picbox_Vorschau.Click
    End Sub
#End Region


End Class
