' Part of the chart stand-in (see Chart.vb): how a chart draws itself, plainly. The legends take
' their side of the chart; the chart areas share the rest (one below the other) unless their
' Position is set. Each area gets axis lines, labels, grid lines and axis titles, and its series:
' lines, points, bubbles or columns, scaled to the data or to the axes' Minimum and Maximum where
' set (an axis may be logarithmic or, for the secondary Y axis, reversed).
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Partial Public Class Chart

        ' Colors for series whose Color is not set, by their position in the chart.
        Private Shared ReadOnly SeriesColors As Color() = {Color.RoyalBlue, Color.DarkOrange, Color.Firebrick, Color.SeaGreen, Color.MediumOrchid, Color.Goldenrod, Color.Teal, Color.SaddleBrown, Color.SlateGray, Color.DeepPink}

        ' Draws the whole chart into bounds.
        Private Sub DrawChart(ByVal g As Graphics, ByVal bounds As Rectangle)
            Using back As New SolidBrush(BackColor)
                g.FillRectangle(back, bounds)
            End Using
            If bounds.Width < 8 OrElse bounds.Height < 8 Then Return
            g.SmoothingMode = SmoothingMode.AntiAlias

            Dim free As Rectangle = Rectangle.Inflate(bounds, -4, -4)
            For Each lg As Legend In mLegends
                free = DrawLegend(g, lg, free)
            Next

            Dim autoCount As Integer = 0
            For Each area As ChartArea In mChartAreas
                If area.Position.Auto Then autoCount += 1
            Next
            Dim k As Integer = 0
            For Each area As ChartArea In mChartAreas
                Dim r As Rectangle
                If area.Position.Auto Then
                    Dim h As Integer = free.Height \ autoCount
                    r = New Rectangle(free.X, free.Y + k * h, free.Width, h)
                    k += 1
                Else
                    Dim p As ElementPosition = area.Position
                    r = Rectangle.Round(New RectangleF(bounds.X + bounds.Width * p.X / 100.0F, bounds.Y + bounds.Height * p.Y / 100.0F,
                                                       bounds.Width * p.Width / 100.0F, bounds.Height * p.Height / 100.0F))
                End If
                DrawArea(g, area, r)
            Next

            If mBorderlineDashStyle <> ChartDashStyle.NotSet AndAlso mBorderlineWidth > 0 Then
                Using pen As New Pen(Color.Gray, mBorderlineWidth)
                    pen.DashStyle = ToDashStyle(mBorderlineDashStyle)
                    ' The border is always gray here, unlike the library, which draws it in the
                    ' chart's BorderlineColor.
                    g.DrawRectangle(pen, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
        End Sub

        Private Function SeriesColor(ByVal s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            ' Series without a set Color take one from this fixed list of ten, chosen by their
            ' index in the chart. The library takes them from the chart's Palette instead.
            Return SeriesColors(Math.Max(0, mSeries.IndexOf(s)) Mod SeriesColors.Length)
        End Function

        Private Shared Function ToDashStyle(ByVal style As ChartDashStyle) As DashStyle
            Select Case style
                Case ChartDashStyle.Dash : Return DashStyle.Dash
                Case ChartDashStyle.Dot : Return DashStyle.Dot
                ' ChartDashStyle.DashDot and DashDotDot come out solid here, like Solid itself.
                ' The library draws both with their own dash patterns.
                Case Else : Return DashStyle.Solid
            End Select
        End Function

        Private Function FontOr(ByVal f As Font) As Font
            If f Is Nothing Then Return Font
            Return f
        End Function

        '==========================================================================================
        ' Legends
        '==========================================================================================

        ' The series a legend lists: those that name it; those naming no legend go to the first.
        Private Function LegendEntries(ByVal lg As Legend) As List(Of Series)
            Dim list As New List(Of Series)
            Dim isFirst As Boolean = mLegends.IndexOf(lg) = 0
            For Each s As Series In mSeries
                If Not s.Enabled OrElse Not s.IsVisibleInLegend Then Continue For
                If s.Legend = lg.Name OrElse (isFirst AndAlso mLegends.IndexOfName(s.Legend) < 0) Then list.Add(s)
            Next
            Return list
        End Function

        ' Draws a legend on its side of free (top, left, or else right) and returns what is left.
        Private Function DrawLegend(ByVal g As Graphics, ByVal lg As Legend, ByVal free As Rectangle) As Rectangle
            If Not lg.Enabled Then Return free
            Dim entries As List(Of Series) = LegendEntries(lg)
            If entries.Count = 0 OrElse free.Width < 20 OrElse free.Height < 20 Then Return free

            Dim f As Font = FontOr(lg.Font)
            Dim lineH As Integer = CInt(Math.Ceiling(f.GetHeight(g))) + 4
            Const SymbolW As Integer = 24
            Dim widths(entries.Count - 1) As Integer
            For i As Integer = 0 To entries.Count - 1
                widths(i) = SymbolW + 6 + CInt(Math.Ceiling(g.MeasureString(entries(i).Name, f).Width)) + 8
            Next

            Dim boxes(entries.Count - 1) As Rectangle
            ' Any docking other than Top or Left, Docking.Bottom included, falls to the Else
            ' branch and becomes a column at the right. The library docks a Bottom legend below
            ' the chart.
            If lg.Docking = Docking.Top Then
                ' Rows of entries, each row centred.
                Dim rows As New List(Of List(Of Integer))
                Dim row As New List(Of Integer)
                Dim x As Integer = 0
                For i As Integer = 0 To entries.Count - 1
                    If row.Count > 0 AndAlso x + widths(i) > free.Width Then
                        rows.Add(row)
                        row = New List(Of Integer)
                        x = 0
                    End If
                    row.Add(i)
                    x += widths(i)
                Next
                rows.Add(row)
                Dim usedH As Integer = Math.Min(rows.Count * lineH + 4, free.Height \ 2)
                For r As Integer = 0 To rows.Count - 1
                    Dim rowW As Integer = 0
                    For Each i As Integer In rows(r)
                        rowW += widths(i)
                    Next
                    x = free.X + Math.Max(0, (free.Width - rowW) \ 2)
                    For Each i As Integer In rows(r)
                        boxes(i) = New Rectangle(x, free.Y + 2 + r * lineH, Math.Min(widths(i), free.Width), lineH)
                        x += widths(i)
                    Next
                Next
                free = New Rectangle(free.X, free.Y + usedH, free.Width, free.Height - usedH)
            Else
                ' One column of entries, at the left or right.
                Dim w As Integer = 0
                For Each wi As Integer In widths
                    w = Math.Max(w, wi)
                Next
                w = Math.Min(w, free.Width * 2 \ 5)
                Dim x As Integer
                If lg.Docking = Docking.Left Then
                    x = free.X
                    free = New Rectangle(free.X + w + 4, free.Y, free.Width - w - 4, free.Height)
                Else
                    x = free.Right - w
                    free = New Rectangle(free.X, free.Y, free.Width - w - 4, free.Height)
                End If
                For i As Integer = 0 To entries.Count - 1
                    boxes(i) = New Rectangle(x, free.Y + 4 + i * lineH, w, lineH)
                Next
            End If

            For i As Integer = 0 To entries.Count - 1
                Dim b As Rectangle = boxes(i)
                If b.Bottom > free.Bottom + lineH * 2 AndAlso lg.Docking <> Docking.Top Then Exit For
                DrawLegendSymbol(g, entries(i), New Rectangle(b.X + 3, b.Y, SymbolW, b.Height))
                Dim textRect As New RectangleF(b.X + SymbolW + 6, b.Y, Math.Max(1, b.Width - SymbolW - 6), b.Height)
                Using sf As New StringFormat()
                    sf.LineAlignment = StringAlignment.Center
                    sf.Trimming = StringTrimming.EllipsisCharacter
                    sf.FormatFlags = StringFormatFlags.NoWrap
                    ' Legend text is always black here, unlike the library, which draws it in the
                    ' legend's ForeColor.
                    Using brush As New SolidBrush(Color.Black)
                        g.DrawString(entries(i).Name, f, brush, textRect, sf)
                    End Using
                End Using
            Next
            Return free
        End Function

        Private Sub DrawLegendSymbol(ByVal g As Graphics, ByVal s As Series, ByVal r As Rectangle)
            Dim c As Color = SeriesColor(s)
            Dim mid As Single = r.Y + r.Height / 2.0F
            Select Case s.ChartType
                Case SeriesChartType.Column
                    Using brush As New SolidBrush(c)
                        g.FillRectangle(brush, r.X + 4, r.Y + 3, r.Width - 8, r.Height - 6)
                    End Using
                Case SeriesChartType.Point, SeriesChartType.Bubble
                    DrawMarker(g, s.MarkerStyle, True, c, r.X + r.Width / 2.0F, mid, Math.Min(Math.Max(s.MarkerSize, 4), r.Height - 2))
                Case Else
                    If s.BorderWidth > 0 Then
                        Using pen As New Pen(c, Math.Min(s.BorderWidth, 4))
                            pen.DashStyle = ToDashStyle(s.BorderDashStyle)
                            g.DrawLine(pen, r.X, mid, r.Right, mid)
                        End Using
                    End If
                    If s.MarkerStyle <> MarkerStyle.None Then DrawMarker(g, s.MarkerStyle, False, c, r.X + r.Width / 2.0F, mid, Math.Min(s.MarkerSize, r.Height - 2))
            End Select
        End Sub

        ' A marker centred on (x, y). Point-like series without a marker style get circles.
        Private Shared Sub DrawMarker(ByVal g As Graphics, ByVal style As MarkerStyle, ByVal pointLike As Boolean, ByVal c As Color, ByVal x As Single, ByVal y As Single, ByVal size As Single)
            If size <= 0 Then Return
            If style = MarkerStyle.None AndAlso Not pointLike Then Return
            Dim h As Single = size / 2.0F
            Using brush As New SolidBrush(c)
                ' Only Diamond gets its own shape here. Every other style, such as Square,
                ' Triangle, Cross or the stars, is filled as a circle, while the library draws
                ' each style as named.
                If style = MarkerStyle.Diamond Then
                    g.FillPolygon(brush, New PointF() {New PointF(x, y - h), New PointF(x + h, y), New PointF(x, y + h), New PointF(x - h, y)})
                Else
                    g.FillEllipse(brush, x - h, y - h, size, size)
                End If
            End Using
        End Sub

        '==========================================================================================
        ' Chart areas
        '==========================================================================================

        ' The scale of one axis as drawn: its range, where it is logarithmic in decades.
        Private Class AxisScale
            Public Axis As Axis
            Public Min As Double
            Public Max As Double
            Public Interval As Double
            Public IsLog As Boolean
            Public Reversed As Boolean

            ' Where v lies on the axis, 0 at the start and 1 at the end (NaN where it can't lie).
            Public Function Fraction(ByVal v As Double) As Double
                Dim f As Double
                If IsLog Then
                    If Not v > 0 Then Return Double.NaN
                    f = (Math.Log10(v) - Math.Log10(Min)) / (Math.Log10(Max) - Math.Log10(Min))
                Else
                    f = (v - Min) / (Max - Min)
                End If
                If Reversed Then f = 1 - f
                Return f
            End Function

            ' Label and major grid values: from Min on, one interval apart.
            Public Function MajorValues(ByVal step_ As Double) As List(Of Double)
                Dim list As New List(Of Double)
                If IsLog Then
                    Dim a As Double = Math.Log10(Min)
                    Dim b As Double = Math.Log10(Max)
                    Dim i As Integer = 0
                    Do While a + i * step_ <= b + 0.000000001 AndAlso list.Count < 200
                        list.Add(Math.Pow(10, a + i * step_))
                        i += 1
                    Loop
                Else
                    Dim i As Integer = 0
                    Do While Min + i * step_ <= Max + (Max - Min) * 0.000000001 AndAlso list.Count < 200
                        Dim v As Double = Min + i * step_
                        If Math.Abs(v) < step_ * 0.000000001 Then v = 0
                        list.Add(v)
                        i += 1
                    Loop
                End If
                Return list
            End Function

            ' Minor grid values of a logarithmic axis without a set interval: 2..9 times each power of ten.
            Public Function LogMinorValues() As List(Of Double)
                Dim list As New List(Of Double)
                Dim e0 As Integer = CInt(Math.Floor(Math.Log10(Min)))
                Dim e1 As Integer = CInt(Math.Ceiling(Math.Log10(Max)))
                For e As Integer = e0 To e1
                    For m As Integer = 2 To 9
                        Dim v As Double = m * Math.Pow(10, e)
                        If v >= Min AndAlso v <= Max AndAlso list.Count < 2000 Then list.Add(v)
                    Next
                Next
                Return list
            End Function
        End Class

        ' A step of 1, 2 or 5 times a power of ten, near raw.
        Private Shared Function NiceStep(ByVal raw As Double) As Double
            If Not raw > 0 OrElse Double.IsInfinity(raw) Then Return 1
            Dim p As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim m As Double = raw / p
            If m <= 1 Then
                Return p
            ElseIf m <= 2 Then
                Return 2 * p
            ElseIf m <= 5 Then
                Return 5 * p
            End If
            Return 10 * p
        End Function

        ' The scale of an axis for these data values: Minimum and Maximum where set, else from the
        ' data, widened to whole intervals (a value axis of positive data starts from zero).
        Private Shared Function MakeScale(ByVal axis As Axis, ByVal values As List(Of Double), ByVal fromZero As Boolean) As AxisScale
            Dim sc As New AxisScale()
            sc.Axis = axis
            sc.IsLog = axis.IsLogarithmic
            sc.Reversed = axis.IsReversed

            Dim dMin As Double = Double.PositiveInfinity
            Dim dMax As Double = Double.NegativeInfinity
            For Each v As Double In values
                If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Continue For
                If sc.IsLog AndAlso v <= 0 Then Continue For
                dMin = Math.Min(dMin, v)
                dMax = Math.Max(dMax, v)
            Next
            Dim hasMin As Boolean = Not Double.IsNaN(axis.Minimum) AndAlso Not Double.IsInfinity(axis.Minimum)
            Dim hasMax As Boolean = Not Double.IsNaN(axis.Maximum) AndAlso Not Double.IsInfinity(axis.Maximum)
            If hasMin AndAlso sc.IsLog AndAlso axis.Minimum <= 0 Then hasMin = False
            If hasMax AndAlso sc.IsLog AndAlso axis.Maximum <= 0 Then hasMax = False

            If sc.IsLog Then
                If dMin > dMax Then
                    dMin = 1 : dMax = 10
                End If
                sc.Min = If(hasMin, axis.Minimum, Math.Pow(10, Math.Floor(Math.Log10(dMin))))
                sc.Max = If(hasMax, axis.Maximum, Math.Pow(10, Math.Ceiling(Math.Log10(dMax))))
                If Not sc.Max > sc.Min Then
                    If hasMax AndAlso Not hasMin Then sc.Min = sc.Max / 10 Else sc.Max = sc.Min * 10
                End If
                sc.Interval = If(axis.Interval > 0, axis.Interval, 1)
                If (Math.Log10(sc.Max) - Math.Log10(sc.Min)) / sc.Interval > 100 Then sc.Interval = 1
                Return sc
            End If

            If dMin > dMax Then
                dMin = 0 : dMax = 1
            End If
            If fromZero AndAlso dMin > 0 Then dMin = 0
            If fromZero AndAlso dMax < 0 Then dMax = 0
            If hasMin Then dMin = axis.Minimum
            If hasMax Then dMax = axis.Maximum
            If Not dMax > dMin Then
                If hasMax AndAlso Not hasMin Then
                    dMin = dMax - Math.Max(1, Math.Abs(dMax))
                Else
                    dMax = dMin + Math.Max(1, Math.Abs(dMin))
                End If
            End If
            Dim st As Double = If(axis.Interval > 0, axis.Interval, NiceStep((dMax - dMin) / 5))
            If (dMax - dMin) / st > 100 Then st = NiceStep((dMax - dMin) / 5)
            sc.Min = If(hasMin, dMin, Math.Floor(dMin / st) * st)
            sc.Max = If(hasMax, dMax, Math.Ceiling(dMax / st) * st)
            If Not sc.Max > sc.Min Then sc.Max = sc.Min + st
            sc.Interval = st
            Return sc
        End Function

        ' A series placed by point index: its points were given text X values, or all X are 0.
        Private Shared Function IsIndexed(ByVal s As Series) As Boolean
            If s.Points.Count = 0 Then Return False
            For Each p As DataPoint In s.Points
                If p.XValue <> 0 AndAlso p.AxisLabel = "" Then Return False
            Next
            Return True
        End Function

        Private Shared Function PointX(ByVal s As Series, ByVal indexed As Boolean, ByVal i As Integer) As Double
            If indexed Then Return i + 1
            Return s.Points(i).XValue
        End Function

        Private Shared Function PointY(ByVal p As DataPoint) As Double
            If p.IsEmpty OrElse p.YValues.Length = 0 Then Return Double.NaN
            Return p.YValues(0)
        End Function

        Private Function FormatValue(ByVal axis As Axis, ByVal v As Double) As String
            Dim fmt As String = axis.LabelStyle.Format
            Try
                If fmt <> "" Then Return v.ToString(fmt)
            Catch ex As FormatException
            End Try
            Return Math.Round(v, 10).ToString("G10")
        End Function

        Private Shared Function AxisShown(ByVal axis As Axis, ByVal used As Boolean) As Boolean
            If axis.Enabled = AxisEnabled.True Then Return True
            If axis.Enabled = AxisEnabled.False Then Return False
            Return used
        End Function

        Private Sub DrawArea(ByVal g As Graphics, ByVal area As ChartArea, ByVal r As Rectangle)
            If r.Width < 20 OrElse r.Height < 20 Then Return

            ' The series of this area; those naming no (known) area go to the first one.
            Dim list As New List(Of Series)
            Dim isFirst As Boolean = mChartAreas.IndexOf(area) = 0
            For Each s As Series In mSeries
                If Not s.Enabled Then Continue For
                If s.ChartArea = area.Name OrElse (isFirst AndAlso mChartAreas.IndexOfName(s.ChartArea) < 0) Then list.Add(s)
            Next

            Dim xs As New List(Of Double)
            Dim ys As New List(Of Double)
            Dim ys2 As New List(Of Double)
            Dim usesY As Boolean = list.Count = 0
            Dim usesY2 As Boolean = False
            For Each s As Series In list
                Dim indexed As Boolean = IsIndexed(s)
                Dim secondary As Boolean = s.YAxisType = AxisType.Secondary
                If secondary Then usesY2 = True Else usesY = True
                For i As Integer = 0 To s.Points.Count - 1
                    xs.Add(PointX(s, indexed, i))
                    If secondary Then ys2.Add(PointY(s.Points(i))) Else ys.Add(PointY(s.Points(i)))
                Next
            Next
            Dim scX As AxisScale = MakeScale(area.AxisX, xs, False)
            Dim scY As AxisScale = MakeScale(area.AxisY, ys, True)
            Dim scY2 As AxisScale = MakeScale(area.AxisY2, ys2, True)
            Dim showX As Boolean = AxisShown(area.AxisX, True)
            Dim showY As Boolean = AxisShown(area.AxisY, usesY)
            Dim showY2 As Boolean = AxisShown(area.AxisY2, usesY2)

            ' Room for labels and titles around the plot.
            Dim fX As Font = FontOr(area.AxisX.LabelStyle.Font)
            Dim fY As Font = FontOr(area.AxisY.LabelStyle.Font)
            Dim fY2 As Font = FontOr(area.AxisY2.LabelStyle.Font)
            Dim xValues As List(Of Double) = scX.MajorValues(scX.Interval)
            Dim yValues As List(Of Double) = scY.MajorValues(scY.Interval)
            Dim y2Values As List(Of Double) = scY2.MajorValues(scY2.Interval)
            Dim left As Integer = 6
            Dim right As Integer = 12
            Dim top As Integer = CInt(fY.GetHeight(g) / 2) + 6
            Dim bottom As Integer = 6
            If showY Then
                left += LabelWidth(g, area.AxisY, yValues, fY) + 6
                If area.AxisY.Title <> "" Then left += CInt(FontOr(area.AxisY.TitleFont).GetHeight(g)) + 4
            End If
            If showY2 Then
                right = 6 + LabelWidth(g, area.AxisY2, y2Values, fY2) + 6
                If area.AxisY2.Title <> "" Then right += CInt(FontOr(area.AxisY2.TitleFont).GetHeight(g)) + 4
            End If
            If showX Then
                bottom += CInt(fX.GetHeight(g)) + 6
                If area.AxisX.Title <> "" Then bottom += CInt(FontOr(area.AxisX.TitleFont).GetHeight(g)) + 4
                If xValues.Count > 0 Then right = Math.Max(right, CInt(g.MeasureString(FormatValue(area.AxisX, xValues(xValues.Count - 1)), fX).Width / 2) + 4)
            End If
            Dim plot As New Rectangle(r.X + left, r.Y + top, r.Width - left - right, r.Height - top - bottom)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return

            ' Grid lines: minor first, then major.
            DrawGrid(g, scX, plot, True, area.AxisX.MinorGrid, True)
            DrawGrid(g, scY, plot, False, area.AxisY.MinorGrid, True)
            DrawGrid(g, scX, plot, True, area.AxisX.MajorGrid, False)
            DrawGrid(g, scY, plot, False, area.AxisY.MajorGrid, False)

            ' Series, clipped to the plot.
            Dim oldClip As Region = g.Clip
            g.SetClip(Rectangle.Inflate(plot, 1, 1))
            For Each s As Series In list
                DrawSeries(g, s, scX, If(s.YAxisType = AxisType.Secondary, scY2, scY), plot)
            Next
            g.Clip = oldClip

            ' Axis lines, labels and titles.
            Using pen As New Pen(Color.Black, 1)
                If area.BorderDashStyle <> ChartDashStyle.NotSet AndAlso area.BorderWidth > 0 Then
                    Using border As New Pen(Color.Black, area.BorderWidth)
                        border.DashStyle = ToDashStyle(area.BorderDashStyle)
                        ' The plot border is always black here, unlike the library, which draws it
                        ' in the chart area's BorderColor.
                        g.DrawRectangle(border, plot)
                    End Using
                End If
                Using brush As New SolidBrush(Color.Black)
                    Using sf As New StringFormat()
                        If showX Then
                            ' Axis lines and tick marks are black and one pixel wide here,
                            ' whatever the axis's LineColor and LineWidth say. The library honours
                            ' both properties.
                            g.DrawLine(pen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                            sf.Alignment = StringAlignment.Center
                            sf.LineAlignment = StringAlignment.Near
                            For Each v As Double In xValues
                                Dim px As Single = CSng(plot.Left + scX.Fraction(v) * plot.Width)
                                g.DrawLine(pen, px, plot.Bottom, px, plot.Bottom + 4)
                                ' Every label is drawn horizontally in black at its value, and
                                ' overlapping text is left as it is. The library colours labels by
                                ' LabelStyle.ForeColor and, with IsLabelAutoFit, can shrink,
                                ' stagger or turn them so that they fit.
                                g.DrawString(FormatValue(area.AxisX, v), fX, brush, px, plot.Bottom + 5, sf)
                            Next
                            If area.AxisX.Title <> "" Then
                                Dim tf As Font = FontOr(area.AxisX.TitleFont)
                                sf.LineAlignment = StringAlignment.Far
                                g.DrawString(area.AxisX.Title, tf, brush, New RectangleF(plot.Left, r.Top, plot.Width, r.Height - 2), sf)
                            End If
                        End If
                        If showY Then DrawValueAxis(g, pen, brush, area.AxisY, scY, yValues, fY, plot, r, False)
                        If showY2 Then DrawValueAxis(g, pen, brush, area.AxisY2, scY2, y2Values, fY2, plot, r, True)
                    End Using
                End Using
            End Using
        End Sub

        Private Function LabelWidth(ByVal g As Graphics, ByVal axis As Axis, ByVal values As List(Of Double), ByVal f As Font) As Integer
            Dim w As Single = 0
            For Each v As Double In values
                w = Math.Max(w, g.MeasureString(FormatValue(axis, v), f).Width)
            Next
            Return CInt(Math.Ceiling(w))
        End Function

        ' A Y axis at the left (or, secondary, at the right) of the plot, with labels and title.
        Private Sub DrawValueAxis(ByVal g As Graphics, ByVal pen As Pen, ByVal brush As Brush, ByVal axis As Axis, ByVal sc As AxisScale,
                                  ByVal values As List(Of Double), ByVal f As Font, ByVal plot As Rectangle, ByVal r As Rectangle, ByVal atRight As Boolean)
            Dim x As Integer = If(atRight, plot.Right, plot.Left)
            Dim dir As Integer = If(atRight, 1, -1)
            g.DrawLine(pen, x, plot.Top, x, plot.Bottom)
            Using sf As New StringFormat()
                sf.Alignment = If(atRight, StringAlignment.Near, StringAlignment.Far)
                sf.LineAlignment = StringAlignment.Center
                For Each v As Double In values
                    Dim py As Single = CSng(plot.Bottom - sc.Fraction(v) * plot.Height)
                    g.DrawLine(pen, x, py, x + dir * 4, py)
                    g.DrawString(FormatValue(axis, v), f, brush, x + dir * 5, py, sf)
                Next
            End Using
            If axis.Title = "" Then Return
            Dim tf As Font = FontOr(axis.TitleFont)
            Dim th As Single = tf.GetHeight(g)
            Dim cx As Single = If(atRight, r.Right - th / 2 - 2, r.Left + th / 2 + 2)
            Dim cy As Single = plot.Top + plot.Height / 2.0F
            Dim state As GraphicsState = g.Save()
            g.TranslateTransform(cx, cy)
            g.RotateTransform(If(atRight, 90, -90))
            Using sf As New StringFormat()
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                g.DrawString(axis.Title, tf, brush, New RectangleF(-plot.Height / 2.0F, -th / 2, plot.Height, th + 2), sf)
            End Using
            g.Restore(state)
        End Sub

        Private Shared Sub DrawGrid(ByVal g As Graphics, ByVal sc As AxisScale, ByVal plot As Rectangle, ByVal vertical As Boolean, ByVal grid As Grid, ByVal minor As Boolean)
            If Not grid.Enabled OrElse grid.LineWidth <= 0 Then Return
            Dim values As List(Of Double)
            If minor AndAlso sc.IsLog Then
                ' On a logarithmic axis a set interval counts decades, as the major one does.
                values = If(grid.Interval > 0, sc.MajorValues(grid.Interval), sc.LogMinorValues())
            ElseIf minor Then
                Dim st As Double = If(grid.Interval > 0, grid.Interval, sc.Interval / 5)
                If (sc.Max - sc.Min) / st > 500 Then Return
                values = sc.MajorValues(st)
            Else
                Dim st As Double = If(grid.Interval > 0, grid.Interval, sc.Interval)
                If Not sc.IsLog AndAlso (sc.Max - sc.Min) / st > 200 Then st = sc.Interval
                values = sc.MajorValues(st)
            End If
            Using pen As New Pen(grid.LineColor, grid.LineWidth)
                For Each v As Double In values
                    Dim f As Double = sc.Fraction(v)
                    If Double.IsNaN(f) Then Continue For
                    If vertical Then
                        Dim px As Single = CSng(plot.Left + f * plot.Width)
                        g.DrawLine(pen, px, plot.Top, px, plot.Bottom)
                    Else
                        Dim py As Single = CSng(plot.Bottom - f * plot.Height)
                        g.DrawLine(pen, plot.Left, py, plot.Right, py)
                    End If
                Next
            End Using
        End Sub

        ' Pixel position of a value, kept within a range GDI+ can draw.
        Private Shared Function ToPixel(ByVal sc As AxisScale, ByVal v As Double, ByVal start As Integer, ByVal length As Integer, ByVal upward As Boolean) As Single
            Dim f As Double = sc.Fraction(v)
            If Double.IsNaN(f) OrElse Double.IsInfinity(f) Then Return Single.NaN
            f = Math.Max(-1000, Math.Min(1000, f))
            If upward Then Return CSng(start + length - f * length)
            Return CSng(start + f * length)
        End Function

        Private Sub DrawSeries(ByVal g As Graphics, ByVal s As Series, ByVal scX As AxisScale, ByVal scY As AxisScale, ByVal plot As Rectangle)
            Dim n As Integer = s.Points.Count
            If n = 0 Then Return
            Dim c As Color = SeriesColor(s)
            Dim indexed As Boolean = IsIndexed(s)
            Dim pts(n - 1) As PointF
            Dim ok(n - 1) As Boolean
            For i As Integer = 0 To n - 1
                Dim px As Single = ToPixel(scX, PointX(s, indexed, i), plot.Left, plot.Width, False)
                Dim py As Single = ToPixel(scY, PointY(s.Points(i)), plot.Top, plot.Height, True)
                pts(i) = New PointF(px, py)
                ok(i) = Not Single.IsNaN(px) AndAlso Not Single.IsNaN(py)
            Next

            Select Case s.ChartType
                Case SeriesChartType.Point
                    For i As Integer = 0 To n - 1
                        If ok(i) Then DrawMarker(g, s.MarkerStyle, True, c, pts(i).X, pts(i).Y, s.MarkerSize)
                    Next

                Case SeriesChartType.Bubble
                    ' Sized by the second Y value where the points have one, else by MarkerSize.
                    Dim sMin As Double = Double.PositiveInfinity
                    Dim sMax As Double = Double.NegativeInfinity
                    For Each p As DataPoint In s.Points
                        If p.YValues.Length > 1 Then
                            sMin = Math.Min(sMin, p.YValues(1))
                            sMax = Math.Max(sMax, p.YValues(1))
                        End If
                    Next
                    Dim big As Double = 0.15 * Math.Min(plot.Width, plot.Height)
                    Dim small As Double = Math.Max(3, 0.03 * Math.Min(plot.Width, plot.Height))
                    For i As Integer = 0 To n - 1
                        If Not ok(i) Then Continue For
                        Dim size As Double = s.MarkerSize
                        Dim yv As Double() = s.Points(i).YValues
                        If yv.Length > 1 Then
                            size = If(sMax > sMin, small + (yv(1) - sMin) / (sMax - sMin) * (big - small), big)
                        End If
                        DrawMarker(g, s.MarkerStyle, True, c, pts(i).X, pts(i).Y, CSng(size))
                    Next

                Case SeriesChartType.Column
                    Dim xsSorted As New List(Of Single)
                    For i As Integer = 0 To n - 1
                        If ok(i) Then xsSorted.Add(pts(i).X)
                    Next
                    xsSorted.Sort()
                    Dim gap As Single = plot.Width / CSng(Math.Max(2, xsSorted.Count + 1))
                    For i As Integer = 1 To xsSorted.Count - 1
                        Dim d As Single = xsSorted(i) - xsSorted(i - 1)
                        If d > 0.5F Then gap = Math.Min(gap, d)
                    Next
                    Dim w As Single = Math.Max(1, gap * 0.8F)
                    Dim base As Single
                    If scY.IsLog Then
                        base = If(scY.Reversed, plot.Top, plot.Bottom)
                    Else
                        base = ToPixel(scY, Math.Max(scY.Min, Math.Min(scY.Max, 0)), plot.Top, plot.Height, True)
                    End If
                    Using brush As New SolidBrush(c)
                        For i As Integer = 0 To n - 1
                            If Not ok(i) Then Continue For
                            Dim y0 As Single = Math.Min(base, pts(i).Y)
                            g.FillRectangle(brush, pts(i).X - w / 2, y0, w, Math.Max(1, Math.Abs(base - pts(i).Y)))
                        Next
                    End Using

                ' Every chart type other than Point, Bubble and Column, such as Area, Spline, Bar
                ' or Pie, is drawn here as straight lines joining the points in their order. The
                ' library draws each of these types in its own form.
                Case Else
                    ' Lines (and any other type): the points joined in their order, broken at
                    ' points that can't be drawn.
                    If s.BorderWidth > 0 Then
                        Using pen As New Pen(c, s.BorderWidth)
                            pen.DashStyle = ToDashStyle(s.BorderDashStyle)
                            pen.LineJoin = LineJoin.Round
                            Dim run As New List(Of PointF)
                            For i As Integer = 0 To n
                                If i < n AndAlso ok(i) Then
                                    run.Add(pts(i))
                                Else
                                    If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                                    run.Clear()
                                End If
                            Next
                        End Using
                    End If
                    If s.MarkerStyle <> MarkerStyle.None Then
                        For i As Integer = 0 To n - 1
                            If ok(i) Then DrawMarker(g, s.MarkerStyle, False, c, pts(i).X, pts(i).Y, s.MarkerSize)
                        Next
                    End If
            End Select
        End Sub

    End Class

End Namespace
