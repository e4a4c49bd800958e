Imports System.Drawing

''' <summary>
''' The layer column of a pavement structure as a picture (550 x 550), drawn in the material
''' colours (Mat_Color). A Module, because callers also use AD_Grafik_Bef_Aufbau unqualified.
''' </summary>
Public Module AD_Grafik_BefAufbau

    ''' <summary>
    ''' temp_Aufbau: (0, 0) = number of layers, (0, 4) = total thickness [mm]; row i: 1 = no.,
    ''' 2 = material name, 3 = Kennung (ADS, ABS, ATS, HGT, FSS, ToB, Boden, ...), 4 = thickness
    ''' [mm]. The last layer is the subgrade and fills the column to the bottom.
    ''' temp_Modus 1: the column with Kennung and thickness in each layer (preview, icon);
    ''' temp_Modus 2: a narrower column with a legend per layer (no., name, Kennung, thickness)
    ''' and the total thickness, for the larger window.
    ''' </summary>
    Public Function AD_Grafik_Bef_Aufbau(ByVal temp_Aufbau(,) As Object, ByVal temp_Modus As Integer) As Bitmap

        Dim bm As New Bitmap(550, 550)
        Dim gr As Graphics = Graphics.FromImage(bm)
        gr.Clear(Color.White)
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim Anz_Schichten As Integer = CInt(AD_0.Func_2.Str2Val(temp_Aufbau(0, 0)))
        If Anz_Schichten <= 0 Then
            gr.Dispose()
            Return bm
        End If

        Dim Dicke_ges As Double = AD_0.Func_2.Str2Val(temp_Aufbau(0, 4))
        If Dicke_ges <= 0 Then
            For i As Integer = 1 To Anz_Schichten - 1
                Dicke_ges = Dicke_ges + AD_0.Func_2.Str2Val(temp_Aufbau(i, 4))
            Next
        End If

        ' Säule: oben 30 px Rand, unten mindestens 60 px für den Untergrund
        Dim x_links, x_rechts As Integer
        If temp_Modus = 2 Then
            x_links = 30 : x_rechts = 230
        Else
            x_links = 125 : x_rechts = 425
        End If
        Dim y_oben As Integer = 30
        Dim y_unten As Integer = 520
        Dim Hoehe_Schichten As Double = y_unten - y_oben - 60

        Dim Schrift As New Font(FontFamily.GenericSansSerif, 11, FontStyle.Regular, GraphicsUnit.Pixel)
        Dim Schrift_fett As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim Format_Mitte As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Dim Format_Links As New StringFormat With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Center}

        Dim y As Double = y_oben
        Dim y_Text As Integer = y_oben

        For i As Integer = 1 To Anz_Schichten

            Dim Kennung As String = CStr(If(temp_Aufbau(i, 3), ""))
            Dim Name As String = CStr(If(temp_Aufbau(i, 2), ""))
            Dim Dicke As Double = AD_0.Func_2.Str2Val(temp_Aufbau(i, 4))
            Dim h As Double

            If i = Anz_Schichten Then
                h = y_unten - y
            ElseIf Dicke_ges > 0 Then
                h = Hoehe_Schichten * Dicke / Dicke_ges
            Else
                h = Hoehe_Schichten / Math.Max(Anz_Schichten - 1, 1)
            End If
            If y + h > y_unten Then h = y_unten - y
            If h < 0 Then h = 0

            Dim Farbe As Color = AD_0.Func_1.Mat_Color(Kennung)
            Dim Rechteck As New RectangleF(x_links, CSng(y), x_rechts - x_links, CSng(h))
            Using b As New SolidBrush(Farbe)
                gr.FillRectangle(b, Rechteck)
            End Using
            gr.DrawRectangle(Pens.Black, x_links, CSng(y), x_rechts - x_links, CSng(h))

            ' helle Schrift auf dunklen Materialfarben
            Dim Textfarbe As Brush = If(Farbe.GetBrightness() < 0.4, Brushes.White, Brushes.Black)
            Dim Text_Schicht As String = Kennung
            If i < Anz_Schichten Or Dicke > 0 Then Text_Schicht = Text_Schicht & "  " & Dicke & " mm"
            If h >= Schrift.Height Then
                gr.DrawString(Text_Schicht, Schrift, Textfarbe, Rechteck, Format_Mitte)
            End If

            If temp_Modus = 2 Then
                ' Legende rechts neben der Säule, mit Linie zur Schicht
                y_Text = Math.Max(y_Text, CInt(y + h / 2) - 8)
                Dim Text_Legende As String = CStr(If(temp_Aufbau(i, 1), i)) & ": " & Name
                If Name <> Kennung Then Text_Legende = Text_Legende & " (" & Kennung & ")"
                If i < Anz_Schichten Or Dicke > 0 Then Text_Legende = Text_Legende & ", " & Dicke & " mm"
                gr.DrawLine(Pens.Gray, x_rechts, CSng(y + h / 2), x_rechts + 15, y_Text + 8)
                gr.DrawString(Text_Legende, Schrift, Brushes.Black, New RectangleF(x_rechts + 18, y_Text, 550 - x_rechts - 20, 16), Format_Links)
                y_Text = y_Text + 16
            End If

            y = y + h
        Next

        If temp_Modus = 2 Then
            Dim Text_Summe As String
            If AD_0.Mod_0.Prog_SPN_index = 2 Then
                Text_Summe = "Total thickness: " & Dicke_ges & " mm"
            Else
                Text_Summe = "Gesamtdicke: " & Dicke_ges & " mm"
            End If
            gr.DrawString(Text_Summe, Schrift_fett, Brushes.Black, x_links, 8)
        End If

        gr.Dispose()
        Return bm

    End Function

End Module
