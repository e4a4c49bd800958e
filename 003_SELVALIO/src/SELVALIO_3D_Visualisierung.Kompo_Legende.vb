' Builds the coloured 3D result view of a finite element model. It picks the result component to
' show, works out the value range, draws a colour-scale legend and puts the finished picture into
' the form's picture box. The module-wide array ANA_Kompo is shared by every routine here: slot 0
' holds the component code, slots 1 and 2 the minimum and maximum, and slot 3 the label text.
' SELVALIO_3D_Darstellung_akt drives the flow. It reads results for the current calculation
' method, lets SELVALIO_3D_Kompo_Auswahl fill ANA_Kompo, renders the mesh, and then overlays the
' coordinate cross and the legend, both passed through the shared bitmap ANA_temp_b.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Threading
Imports System.Drawing.Printing
Imports AD_0
Imports MELSADEX
Imports ZendeZa
Imports VELTEVIA.VELTEVIA
Imports AD_MLT.AD_MLT_ANA

Imports VB = Microsoft.VisualBasic
Imports DC = System.ComponentModel
Imports ST = System.Threading
Imports SWF = System.Windows.Forms
Imports SDr = System.Drawing
Imports ADF = VelteVia.VELTEVIA
Imports System.Math
Partial Module SELVALIO_3D_Visualisierung

    ''' <summary>
    ''' Fills ANA_Kompo for code Kompo, but only when no is 0; any other no leaves ANA_Kompo
    ''' untouched. Label and range ignore the sign of Kompo, while slot 0 keeps it as given. Codes 1
    ''' to 9 are stresses, 51 to 59 strains and 101 to 103 displacements; any other code sets only
    ''' slot 0.
    ''' </summary>
    Public Sub SELVALIO_3D_Kompo_Auswahl(ByRef no As Integer, ByVal Kompo As Integer, ByRef KpMin() As Double, ByRef KpMax() As Double)

        If no = 0 Then
            ANA_Kompo(0) = Kompo
            If Abs(Kompo) >= 1 And Abs(Kompo) <= 9 Then
                Select Case Abs(Kompo)
                    Case 1 : ANA_Kompo(3) = "Spannung σ(x) [N/mm²]"
                    Case 2 : ANA_Kompo(3) = "Spannung σ(y) [N/mm²]"
                    Case 3 : ANA_Kompo(3) = "Spannung σ(z) [N/mm²]"
                    Case 4 : ANA_Kompo(3) = "Schubspannung τ(xy) [N/mm²]"
                    Case 5 : ANA_Kompo(3) = "Schubspannung τ(xz) [N/mm²]"
                    Case 6 : ANA_Kompo(3) = "Schubspannung τ(yz) [N/mm²]"
                    Case 7 : ANA_Kompo(3) = "Hauptspannung σ(1) [N/mm²]"
                    Case 8 : ANA_Kompo(3) = "Hauptspannung σ(2) [N/mm²]"
                    Case 9 : ANA_Kompo(3) = "Hauptspannung σ(3) [N/mm²]"
                End Select
                '
                '         Ermitteln Ergebnisse
                '
                If ANA_Ber_Methode = 2 Then
                    ' With method 2 the array slot comes from table UK, and stresses are divided
                    ' by 1000, so KpMax(n) = 250000 becomes 250.
                    Dim n As Integer = UK(Abs(Kompo), 1)
                    ANA_Kompo(1) = KpMin(n) / 1000
                    ANA_Kompo(2) = KpMax(n) / 1000
                End If
                If ANA_Ber_Methode = 1 Then
                    ' With method 1 the slot is the position within each group of three: codes 1,
                    ' 4 and 7 use slot 1, codes 2, 5 and 8 use slot 2, and codes 3, 6 and 9 use
                    ' slot 3. Stresses are copied unscaled.
                    Select Case Abs(Kompo)
                        Case 1 : ANA_Kompo(1) = KpMin(1) : ANA_Kompo(2) = KpMax(1)
                        Case 2 : ANA_Kompo(1) = KpMin(2) : ANA_Kompo(2) = KpMax(2)
                        Case 3 : ANA_Kompo(1) = KpMin(3) : ANA_Kompo(2) = KpMax(3)
                        Case 4 : ANA_Kompo(1) = KpMin(1) : ANA_Kompo(2) = KpMax(1)
                        Case 5 : ANA_Kompo(1) = KpMin(2) : ANA_Kompo(2) = KpMax(2)
                        Case 6 : ANA_Kompo(1) = KpMin(3) : ANA_Kompo(2) = KpMax(3)
                        Case 7 : ANA_Kompo(1) = KpMin(1) : ANA_Kompo(2) = KpMax(1)
                        Case 8 : ANA_Kompo(1) = KpMin(2) : ANA_Kompo(2) = KpMax(2)
                        Case 9 : ANA_Kompo(1) = KpMin(3) : ANA_Kompo(2) = KpMax(3)
                    End Select
                End If
            End If
            If Abs(Kompo) >= 51 And Abs(Kompo) <= 59 Then
                Select Case Abs(Kompo)
                    Case 51 : ANA_Kompo(3) = "Dehnung ε(x) [‰]"
                    Case 52 : ANA_Kompo(3) = "Dehnung ε(y) [‰]"
                    Case 53 : ANA_Kompo(3) = "Dehnung ε(z) [‰]"
                    Case 54 : ANA_Kompo(3) = "Verzerrung ε(xy) [‰]"
                    Case 55 : ANA_Kompo(3) = "Verzerrung ε(xz) [‰]"
                    Case 56 : ANA_Kompo(3) = "Verzerrung ε(yz) [‰]"
                    Case 57 : ANA_Kompo(3) = "Hauptdehnung ε(1) [‰]"
                    Case 58 : ANA_Kompo(3) = "Hauptdehnung ε(2) [‰]"
                    Case 59 : ANA_Kompo(3) = "Hauptdehnung ε(3) [‰]"
                End Select
                ' Strains are multiplied by 1000 in both methods to show per mille, so 0.0012
                ' becomes 1.2.
                If ANA_Ber_Methode = 2 Then
                    Dim n As Integer = UK(Abs(Kompo), 1)
                    ANA_Kompo(1) = KpMin(n) * 1000
                    ANA_Kompo(2) = KpMax(n) * 1000
                End If
                If ANA_Ber_Methode = 1 Then
                    Select Case Abs(Kompo)
                        ' The same grouping applies: 51, 54 and 57 use slot 1, 52, 55 and 58 slot
                        ' 2, and 53, 56 and 59 slot 3.
                        Case 51 : ANA_Kompo(1) = KpMin(1) * 1000 : ANA_Kompo(2) = KpMax(1) * 1000
                        Case 52 : ANA_Kompo(1) = KpMin(2) * 1000 : ANA_Kompo(2) = KpMax(2) * 1000
                        Case 53 : ANA_Kompo(1) = KpMin(3) * 1000 : ANA_Kompo(2) = KpMax(3) * 1000
                        Case 54 : ANA_Kompo(1) = KpMin(1) * 1000 : ANA_Kompo(2) = KpMax(1) * 1000
                        Case 55 : ANA_Kompo(1) = KpMin(2) * 1000 : ANA_Kompo(2) = KpMax(2) * 1000
                        Case 56 : ANA_Kompo(1) = KpMin(3) * 1000 : ANA_Kompo(2) = KpMax(3) * 1000
                        Case 57 : ANA_Kompo(1) = KpMin(1) * 1000 : ANA_Kompo(2) = KpMax(1) * 1000
                        Case 58 : ANA_Kompo(1) = KpMin(2) * 1000 : ANA_Kompo(2) = KpMax(2) * 1000
                        Case 59 : ANA_Kompo(1) = KpMin(3) * 1000 : ANA_Kompo(2) = KpMax(3) * 1000
                    End Select
                End If
            End If
            If Abs(Kompo) >= 101 And Abs(Kompo) <= 103 Then
                Select Case Abs(Kompo)
                    Case 101 : ANA_Kompo(3) = "Verschiebung x-Richtung [mm]"
                    Case 102 : ANA_Kompo(3) = "Verschiebung y-Richtung [mm]"
                    Case 103 : ANA_Kompo(3) = "Verschiebung z-Richtung [mm]"
                End Select
                ' Displacements are multiplied by 1000 with method 2 but copied unchanged with
                ' method 1 below.
                If ANA_Ber_Methode = 2 Then
                    Dim n As Integer = UK(Abs(Kompo), 1)
                    ANA_Kompo(1) = KpMin(n) * 1000
                    ANA_Kompo(2) = KpMax(n) * 1000
                End If
                If ANA_Ber_Methode = 1 Then
                    Select Case Abs(Kompo)
                        Case 101 : ANA_Kompo(1) = KpMin(1) : ANA_Kompo(2) = KpMax(1)
                        Case 102 : ANA_Kompo(1) = KpMin(2) : ANA_Kompo(2) = KpMax(2)
                        Case 103 : ANA_Kompo(1) = KpMin(3) : ANA_Kompo(2) = KpMax(3)
                    End Select
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Collects the smallest and largest value of component Kompo over the 20 node slots of every
    ''' selected element. Elements are visited in the order of temp_El_sort, and the result goes to
    ''' slots 1 and 2 of the passed array. Elements whose temp_Auswahl_FE_Element entry is 0 are
    ''' skipped.
    ''' </summary>
    Public Sub SELVALIO_3D_MinMax(ByVal Kompo As Integer, ByVal temp_El_sort() As Integer, ByVal temp_Auswahl_FE_Element() As Integer, ByRef ANA_Kompo() As Object)

        Dim i As Long
        Dim e As Long, n As Integer
        ' These start values are returned unchanged when no element is selected.
        Dim Kp_min As Double = 10000
        Dim Kp_max As Double = -10000
        ' Bw lives outside the loops. When no branch assigns it (a k with SKn = 0 in method 2, or
        ' a code outside the three ranges), the previous value, or 0 at the start, is compared
        ' again.
        Dim Bw As Double

        For i = 1 To ANA_Elemente_Darst(0)
            e = temp_El_sort(i)
            If temp_Auswahl_FE_Element(e) <> 0 Then
                For n = 1 To 20
                    ' ElPar columns 4 to 23 give the index k into the result arrays; Abs drops any
                    ' sign stored with it.
                    Dim k As Integer = Abs(ElPar(e, 3 + n))
                    If ANA_Ber_Methode = 1 Then
                        ' Method 1 reads by code: column Kompo of MLT_Sp, column Kompo−50 of
                        ' MLT_De scaled to per mille, or column Kompo−100 of MLT_KV. For example,
                        ' code 52 reads MLT_De(k, 2)·1000.
                        If Abs(Kompo) >= 1 And Abs(Kompo) <= 9 Then Bw = MLT_Sp(k, Abs(Kompo))
                        If Abs(Kompo) >= 51 And Abs(Kompo) <= 59 Then Bw = MLT_De(k, Abs(Kompo) - 50) * 1000
                        If Abs(Kompo) >= 101 And Abs(Kompo) <= 103 Then Bw = MLT_KV(k, Abs(Kompo) - 100)
                    End If
                    If ANA_Ber_Methode = 2 Then
                        ' Method 2 reads column 3+UK(code,1) of KnVKo, only where SKn(k) is
                        ' nonzero. It uses the same scaling as SELVALIO_3D_Kompo_Auswahl.
                        If Abs(Kompo) >= 1 And Abs(Kompo) <= 9 Then
                            Dim s As Integer = UK(Abs(Kompo), 1)
                            If SKn(k) <> 0 Then Bw = KnVKo(k, 3 + s) / 1000
                        End If
                        If Abs(Kompo) >= 51 And Abs(Kompo) <= 59 Then
                            Dim s As Integer = UK(Abs(Kompo), 1)
                            If SKn(k) <> 0 Then Bw = KnVKo(k, 3 + s) * 1000
                        End If
                        If Abs(Kompo) >= 101 And Abs(Kompo) <= 103 Then
                            Dim s As Integer = UK(Abs(Kompo), 1)
                            If SKn(k) <> 0 Then Bw = KnVKo(k, 3 + s) * 1000
                        End If
                    End If
                    If Kp_min > Bw Then Kp_min = Bw
                    If Kp_max < Bw Then Kp_max = Bw
                Next
            End If
        Next

        ANA_Kompo(1) = Kp_min
        ANA_Kompo(2) = Kp_max

    End Sub

    ''' <summary>
    ''' Draws the legend into a new 500 x 100 bitmap held in ANA_temp_b and returns it; with no
    ''' declared type the result is Object. The label comes from ANA_Kompo(3), and the range from
    ''' ANA_Kompo(1) and (2) unless a fixed scale is set.
    ''' </summary>
    Function SELVALIO_Legende_darstellen()

        Dim b_weit As Integer = 500
        Dim b_Hoehe As Integer = 100

        ANA_temp_b = New Bitmap(b_weit, b_Hoehe)

        Dim Legende As String
        Dim gr As Graphics = Graphics.FromImage(ANA_temp_b)

        gr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        gr.SmoothingMode = SmoothingMode.HighQuality
        gr.TextRenderingHint = Text.TextRenderingHint.AntiAliasGridFit


        Dim b_text_bild As Pen = New Pen(Drawing.Color.Black, 1)
        Dim Font As Drawing.Font = New Drawing.Font("Arial", 11)
        Dim b_textbrush As New SolidBrush(Color.Black)
        Dim b_Pen As New Pen(Drawing.Color.Black)

        Legende = ANA_Kompo(3)

        Dim max As Double
        Dim Min As Double

        ' A nonzero ANA_Skala_Optionen(4) fixes the scale, so 50 gives −50 to 50.
        If ANA_Skala_Optionen(4) <> 0 Then
            max = ANA_Skala_Optionen(4)
            Min = -ANA_Skala_Optionen(4)
        Else
            max = ANA_Kompo(2)
            Min = ANA_Kompo(1)
        End If

        Dim Wert As Double
        Dim temp_FarbWert(1, 3) As Integer, RGB As Integer

        ' The range is made symmetric about zero using the larger magnitude, so −2 to 5 becomes −5
        ' to 5. Equal magnitudes leave the range as it is. This keeps zero in the middle of the
        ' bar, where the "0" label is written.
        If Abs(max) > Abs(Min) Then
            max = Abs(max)
            Min = -max
        End If
        If Abs(max) < Abs(Min) Then
            max = Abs(Min)
            Min = -max
        End If
        ' Draws 350 one-pixel columns at x 51 to 400, where column RGB gets Wert = Min +
        ' RGB·(max−Min)/350. For −5 to 5, column 1 is about −4.971, column 175 is 0 and column 350
        ' is 5. FEM3D_Farbwert returns each colour in row 1 of temp_FarbWert.
        For RGB = 1 To 350
            Wert = RGB * (max - Min) / 350 + Min
            FEM_Transform3D.FEM3D_Farbwert(ANA_Skala_Optionen(1), ANA_Skala_Optionen(2), 1, temp_FarbWert, max, Wert)
            b_Pen.Color = Drawing.Color.FromArgb(temp_FarbWert(1, 1), temp_FarbWert(1, 2), temp_FarbWert(1, 3))
            gr.DrawLine(b_Pen, 50 + RGB, 35, 50 + RGB, 60)
        Next

        gr.DrawRectangle(b_text_bild, 50, 35, 350, 25)

        gr.DrawString(Legende, Font, b_textbrush, 50, 10)
        ' "n4" prints four decimals with the current culture's grouping, with the minimum under
        ' the left end of the bar and the maximum under the right.
        gr.DrawString(Min.ToString("n4"), Font, b_textbrush, 30, 65)
        gr.DrawString("0", Font, b_textbrush, 210, 65)
        gr.DrawString(max.ToString("n4"), Font, b_textbrush, 380, 65)

        ' The drawing objects are released, but not the bitmap, because it is returned and kept in
        ' ANA_temp_b.
        gr.Dispose()
        b_text_bild.Dispose()
        Font.Dispose()
        b_textbrush.Dispose()
        b_Pen.Dispose()

        Return ANA_temp_b

    End Function
    ''' <summary>
    ''' Rebuilds the form's picture: mesh, coordinate cross and legend, then the text fields. A
    ''' status thread runs for the whole duration.
    ''' </summary>
    Sub SELVALIO_3D_Darstellung_akt(temp_Dar_Opt As Integer, ByRef F_ANA_3D_ErgVisual As F_ANA_3D_ErgVisual_)

        Dim PicbHeight As Integer, PicbWidth As Integer
        Dim Kompo As Integer
        Dim BE1 As Integer, data_anzahl As Integer
        Dim KpMin(3), KpMax(3) As Double

        ' Prog_Abort = 0 lets the status thread run until the Finally block sets it to 1; as a
        ' background thread it cannot keep the process alive.
        Prog_Abort = 0

        Dim t As New Threading.Thread(AddressOf SELVALIO_3D_Status)
        t.IsBackground = True
        t.Start()
        Try


        PicbWidth = F_ANA_3D_ErgVisual.PicBox.Width
        PicbHeight = F_ANA_3D_ErgVisual.PicBox.Height

        Dim bmp As New Bitmap(PicbWidth, PicbHeight)
        Dim bmp1 As Bitmap

        Dim g As Graphics = Graphics.FromImage(bmp)

        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' A value of 0 or more rereads the results and redraws the mesh, and −1 reuses the current
        ' picture as background. Any other negative value starts from an empty bitmap.
        If temp_Dar_Opt >= 0 Then

            If ANA_Ber_Methode = 2 Then
                ' BE1 goes to VELTEVIA_BE_Einlesen and then serves as the no gate of
                ' SELVALIO_3D_Kompo_Auswahl, which fills ANA_Kompo only when BE1 is 0.
                Kompo = ANA_Kompo(0)
                '
                '     Kontur einlesen
                '
                VELTEVIA_BE_Einlesen(BE1, Kompo, KpMin, KpMax, 1)
                '
                'Ergebnis_Kompo_Auswahl
                '
                SELVALIO_3D_Kompo_Auswahl(BE1, Kompo, KpMin, KpMax)
            End If
            '
            If ANA_Ber_Methode = 1 Then
                Kompo = ANA_Kompo(0)
                SELVALIO_MLT_Ergebnisse_einlesen(1, Kompo, KpMin, KpMax, data_anzahl)
                ' Kompo is reread after loading, and BE1 is set to 0, so method 1 always fills the
                ' label and range.
                Kompo = ANA_Kompo(0)
                BE1 = 0
                SELVALIO_3D_Kompo_Auswahl(BE1, Kompo, KpMin, KpMax)
            End If
            '
            '    FE-Netz darstellen
            '
            bmp1 = SELVALIO_Gen_FEM3D_Darstellung_FENetz(PicbWidth, PicbHeight, KpMin, KpMax, Kompo, temp_Dar_Opt, 1)
            g.DrawImage(bmp1, 1, 1)
        End If
        If temp_Dar_Opt = -1 Then
            If F_ANA_3D_ErgVisual.PicBox.Image IsNot Nothing Then g.DrawImage(F_ANA_3D_ErgVisual.PicBox.Image, 0, 0)
        End If

        ' The cross is taken from ANA_temp_b right after SELVALIO_Koord_Kreuz_darstellen, so it
        ' must be drawn before SELVALIO_Legende_darstellen replaces that bitmap. Both overlays
        ' fill the bottom 100 pixels, the cross at x 200 and the legend at x 350.
        SELVALIO_Koord_Kreuz_darstellen()
        g.DrawImage(ANA_temp_b, 200, PicbHeight - 100)
        SELVALIO_Legende_darstellen()
        g.DrawImage(ANA_temp_b, 350, PicbHeight - 100)
        g.Dispose()
        '
        F_ANA_3D_ErgVisual.PicBox.Image = bmp

        ' The rotation angles, ANA_AOptionen(5) and the component label are written back to the
        ' text boxes.
        F_ANA_3D_ErgVisual.ANA2_txt_DrehX.Text = ANA_AWinkel(1)
        F_ANA_3D_ErgVisual.ANA2_txt_DrehY.Text = ANA_AWinkel(2)
        F_ANA_3D_ErgVisual.ANA2_txt_DrehZ.Text = ANA_AWinkel(3)
        F_ANA_3D_ErgVisual.ANA2_txt_Ueberh.Text = ANA_AOptionen(5)
        F_ANA_3D_ErgVisual.ANA2_txt_Kompo.Text = ANA_Kompo(3)


        Finally
        Try
            ' Setting Prog_Abort and waiting 100 ms gives the status thread time to end on its own
            ' before Abort is called. Errors from stopping it are swallowed, and this block also
            ' runs when drawing throws.
            Prog_Abort = 1
            Thread.Sleep(100)
            If t.IsAlive Then t.Abort()
        Catch ex As Exception

        End Try
        End Try
        '
    End Sub

End Module
