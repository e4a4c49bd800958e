' Builds and previews a two-page result report for the dynamic punch penetration test.
' DruckRoutine_VA_zSEV fills a print dialog from the shared ZALDETEC_VA_Text array or from
' settings files. After the dialog closes, it splits the edited texts back into that array, sets
' the logo and date entries, and opens a maximized print preview. The preview calls
' PrintPage_VA_zSEV once per page, and m_AktPage decides whether the cover page or the results
' page is drawn. The results page rebuilds the shared chart through
' ZALDETEC_VA_chart_ETdyn_erstellen and draws it above tables read from ZALDETEC_VA_VD, whose (0,
' 0) holds the number of entries.
Imports AD_0.Mod_0
Imports AD_0.Mod_4
Imports AD_DatVerw.SELMEVO_DatV
Imports AD_Grafik.AD_Grafik_Tools
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Module P_ZALDETEC_VA_zSEV
    ''' <summary>
    ''' Shared by the whole module: page 2 sets its size, and the chart routine clears and refills
    ''' it on every build, so it shows whatever the last build left in it.
    ''' </summary>
    Public ZALDETEC_VA_chart As New Chart
    ''' <summary>
    ''' Full-size logo, loaded only by DruckRoutine_VA_zSEV when the logo file exists. Page 1 draws
    ''' it only when ZALDETEC_VA_Text(0, 0) is 1, and that can only be set when the file was found,
    ''' because otherwise the checkbox is disabled and unchecked.
    ''' </summary>
    Public ZALDETEC_VA_Logo As Bitmap

    ''' <summary>
    ''' Fills the dialog with stored or default texts, writes the edited texts back into ZALDETEC_VA_Text
    ''' and opens the preview.
    ''' </summary>
    Public Sub DruckRoutine_VA_zSEV()
        Dim Form_Druck = New F_Print_Main
        Dim Printer_Document = New PrintDocument
        Dim Printer_Name As String
        Dim Printer_Text As String
        ' Placeholder for the preview box, replaced by the loaded logo when the file exists.
        Dim img As New Bitmap(150, 150)
        Dim Datei1 As String
        Dim Datei As Integer

        Printer_Document.DocumentName = "DotNet-Dokument"

        'Anzeigetexte
        'Projekt
        Printer_Text = ""
        ' Row 1 of ZALDETEC_VA_Text keeps the number of project lines in column 0 and the lines
        ' themselves from column 1 on. Each line is joined with a line break, so the box ends with
        ' one, and the split after the dialog turns the text back into the same count.
        If ZALDETEC_VA_Text(1, 0) > 0 Then
            For i = 1 To ZALDETEC_VA_Text(1, 0)
                Printer_Text = Printer_Text & ZALDETEC_VA_Text(1, i) & vbNewLine
            Next
        End If
        Form_Druck.Text_Projekt.Text = Printer_Text
        'Firma_Adresse
        Printer_Text = ""
        If ZALDETEC_VA_Text(2, 0) > 0 Then
            For i = 1 To ZALDETEC_VA_Text(2, 0)
                Printer_Text = Printer_Text & ZALDETEC_VA_Text(2, i) & vbNewLine
            Next
        Else
            ' With no stored address lines, the address comes from a settings text file read line
            ' by line; if that file is missing too, the box stays empty.
            Datei1 = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
            If File.Exists(Datei1) Then
                ' FreeFile supplies an unused file number for the legacy file functions, and the
                ' file is closed once the last line has been read.
                Datei = FreeFile()
                Printer_Text = ""
                FileOpen(Datei, Datei1, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                Do While Not EOF(Datei)
                    Printer_Text = Printer_Text + LineInput(Datei) + vbNewLine
                Loop
                FileClose(Datei)
            End If
        End If
        Form_Druck.Text_Bearbeiter.Text = Printer_Text

        Datei1 = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        ' The logo checkbox stays enabled only on this branch, so the user can ask for the logo
        ' only when the file exists.
        If File.Exists(Datei1) Then
            Form_Druck.PicBox_Logo.Enabled = True
            Form_Druck.CheckBox_Logo.Checked = True
            ' img is only scaled for the preview box, and ZALDETEC_VA_Logo keeps the full image for the
            ' printed page.
            img = Image.FromFile(Datei1.Replace("\", "/"))
            ZALDETEC_VA_Logo = Image.FromFile(Datei1.Replace("\", "/"))
            Form_Druck.PicBox_Logo.Image = AD_Grafik_AutoSizeImage(img, 150, 150, False)
        Else
            Form_Druck.PicBox_Logo.Enabled = False
            Form_Druck.CheckBox_Logo.Enabled = False
            Form_Druck.CheckBox_Logo.Checked = False
        End If
        'heutiges Datum
        Form_Druck.TextDatum.Text = Date.Today
        'Printer_Auswahl
        For Each Printer_Name In Printing.PrinterSettings.InstalledPrinters
            Form_Druck.Combo_Printer_Auswahl.Items.Add(Printer_Name)
        Next
        ' A new PrintDocument starts on the system default printer, so that printer is preselected
        ' in the list.
        Form_Druck.Combo_Printer_Auswahl.SelectedItem = Printer_Document.PrinterSettings.PrinterName

        Form_Druck.ShowDialog()
        ' The choice made in the dialog is read only after it closes and goes onto the document
        ' that the preview prints.
        Printer_Document.PrinterSettings.PrinterName = Form_Druck.Combo_Printer_Auswahl.SelectedItem

        Printer_Text = Form_Druck.Text_Projekt.Text
        Dim Zeichen_Anzahl As Integer
        Dim Zeilen_Anzahl As Integer
        Dim Zeichen_AnfPos As Integer
        Zeichen_Anzahl = Len(Printer_Text)
        If Zeichen_Anzahl > 0 Then
            Zeilen_Anzahl = 0
            Zeichen_AnfPos = 1
            For i = 1 To Zeichen_Anzahl
                If (Mid$(Printer_Text, i, 1) = Chr(13)) Then
                    Zeilen_Anzahl = (Zeilen_Anzahl + 1)
                    ZALDETEC_VA_Text(1, Zeilen_Anzahl) = Mid$(Printer_Text, Zeichen_AnfPos, i - Zeichen_AnfPos)
                    ZALDETEC_VA_Text(1, 0) = Zeilen_Anzahl
                    Zeichen_AnfPos = i + 2
                ElseIf i >= Zeichen_AnfPos Then
                    ZALDETEC_VA_Text(1, Zeilen_Anzahl + 1) = Mid$(Printer_Text, Zeichen_AnfPos, Zeichen_Anzahl)
                    ZALDETEC_VA_Text(1, 0) = Zeilen_Anzahl + 1
                End If
            Next i
        Else
            ' An empty box stores a count of 0, so page 1 prints only the label.
            ZALDETEC_VA_Text(1, 0) = 0
        End If
        'Firma_Adresse
        Printer_Text = Form_Druck.Text_Bearbeiter.Text
        ' Same split as for the project text, this time into row 2 for the address lines.
        Zeichen_Anzahl = Len(Printer_Text)
        If Zeichen_Anzahl > 0 Then
            Zeilen_Anzahl = 0
            Zeichen_AnfPos = 1
            For i = 1 To Zeichen_Anzahl
                If (Mid$(Printer_Text, i, 1) = Chr(13)) Then
                    Zeilen_Anzahl = (Zeilen_Anzahl + 1)
                    ZALDETEC_VA_Text(2, Zeilen_Anzahl) = Mid$(Printer_Text, Zeichen_AnfPos, i - Zeichen_AnfPos)
                    ZALDETEC_VA_Text(2, 0) = Zeilen_Anzahl
                    Zeichen_AnfPos = i + 2
                ElseIf i >= Zeichen_AnfPos Then
                    ZALDETEC_VA_Text(2, Zeilen_Anzahl + 1) = Mid$(Printer_Text, Zeichen_AnfPos, Zeichen_Anzahl)
                    ZALDETEC_VA_Text(2, 0) = Zeilen_Anzahl + 1
                End If
            Next i
        Else
            ZALDETEC_VA_Text(2, 0) = 0
        End If
        'Logo
        If ZALDETEC_VA_Text(2, 0) = 0 Then
            ' The logo entry in (0, 0) becomes 1 only when there are address lines and the
            ' checkbox is ticked, because page 1 draws the logo beside the address block.
            ZALDETEC_VA_Text(0, 0) = 0
        Else
            If Form_Druck.CheckBox_Logo.Checked Then
                ZALDETEC_VA_Text(0, 0) = 1
            Else
                ZALDETEC_VA_Text(0, 0) = 0
            End If
        End If
        'heutiges Datum
        If Form_Druck.TextDatum.Text <> "" Then ZALDETEC_VA_Text(0, 1) = Form_Druck.TextDatum.Text Else ZALDETEC_VA_Text(0, 1) = 0
        'Pruefnummer
        ZALDETEC_VA_Text(0, 2) = ZALDETEC_Print_Code(0)

        ' The dialog is closed only after all its values, including the date in (0, 1) and the
        ' value from ZALDETEC_Print_Code(0) in (0, 2), have been copied into the shared array.
        Form_Druck.Close()

        Dim Druck_Dialog = New PrintPreviewDialog With {
            .Document = Printer_Document
        }

        ' The page handler counts pages in m_AktPage, so the count has to start at 0 before the
        ' preview renders page 1.
        m_AktPage = 0
        ' The handler is attached to this freshly created document only, so each run of the
        ' routine has exactly one subscription.
        AddHandler Printer_Document.PrintPage, New PrintPageEventHandler(AddressOf PrintPage_VA_zSEV)
        Druck_Dialog.Document = Printer_Document
        Druck_Dialog.WindowState = FormWindowState.Maximized
        Druck_Dialog.ShowDialog()
        Printer_Document = Nothing
    End Sub

    Public Sub PrintPage_VA_zSEV(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Form_Druck = New AD_Print.F_ZALDETEC_VA_Formeln_
        ' Any error ends the page at the handler, which resets the page counter.
        On Error GoTo Fehler_Print_Prev
        Dim Text_Bez As String
        Dim Text_Seite As String
        Dim Schriftfarbe As New SolidBrush(Color.Black)
        Dim Schriftfarbe_g As New SolidBrush(Color.Gray)
        Dim Schriftfarbe_hg As New SolidBrush(Color.LightGray)
        Dim Schriftfarbe_vo As New SolidBrush(Color.Black)
        Dim Schriftart_x7 As New Font("Arial", 08)
        Dim Schriftart_x10 As New Font("Arial", 10)
        Dim Schriftart_x11 As New Font("Arial", 11)
        Dim Schriftart_x11_kn As New Font("Arial", 11, FontStyle.Bold)
        Dim Schriftart_x12_kn As New Font("Arial", 12, FontStyle.Bold)
        Dim Schriftart_x10_kn As New Font("Arial", 10, FontStyle.Bold)
        Dim Schriftart_x18_kn As New Font("Arial", 18, FontStyle.Bold)
        Dim Schriftart_Textform As New StringFormat
        Dim String_Format_Center As New StringFormat
        Dim Zeilen_Linie As New Pen(Color.Black)
        Dim Zeilen_Linie_gr As New Pen(Color.Gray, 0.1)
        Dim Zeilen_Linie_sw As New Pen(Color.Black, 0.1)
        Dim pos_anf = New PointF(1, 1)
        ' Vertical text flow for the three identification lines along the left margin.
        Schriftart_Textform.FormatFlags = StringFormatFlags.DirectionVertical
        String_Format_Center.Alignment = StringAlignment.Center
        'EducationalVers
        Dim fnt = New Font("Arial", 50, FontStyle.Bold)
        Dim bmp = New Bitmap(600, 800)
        Dim gri = Graphics.FromImage(bmp)
        Dim ed_txt = "EDUCATIONAL VERSION"
        gri.RotateTransform(50)
        gri.DrawString(ed_txt, fnt, Brushes.Gray, 65, 5)
        'BetaTestVers
        Dim fnt1 = New Font("Arial", 50, FontStyle.Bold)
        Dim bmp1 = New Bitmap(600, 800)
        Dim gri1 = Graphics.FromImage(bmp1)
        Dim ed_txt1 = "BETA-TEST VERSION"
        gri1.RotateTransform(50)
        pos_anf = New PointF(65, 5)
        gri1.DrawString(ed_txt1, fnt1, Brushes.Gray, pos_anf)

        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = CompositingQuality.HighQuality
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = TextRenderingHint.AntiAliasGridFit
        ' From here on all coordinates are millimetres on a portrait page. The layout uses 297 as
        ' the page height, so the margin line runs from y = 10 to 287 and the short mark sits at
        ' 297 \ 2 = 148.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.PageSettings.Landscape = False

        ' Each call draws exactly one page: 1 is the cover with texts, logo and date, and 2 holds
        ' the chart and tables. Any other value of m_AktPage draws nothing.
        m_AktPage = m_AktPage + 1
        Select Case m_AktPage
            Case 1
                Text_Seite = "Seite " + CStr(m_AktPage)
                If Prog_Liz_Art = "E" Then e.Graphics.DrawImage(bmp, 35, 50)
                If Prog_Liz_Art = "B" Then e.Graphics.DrawImage(bmp1, 35, 50)
                ' Left margin decoration: a long line at x = 20, a short mark at mid-height, and
                ' three vertical text lines at x = 15, 12 and 9 that start at y = 247.
                e.Graphics.DrawLine(Zeilen_Linie_sw, 20, 10, 20, 297 - 10)
                e.Graphics.DrawLine(Zeilen_Linie_sw, 5, 297 \ 2, 15, 297 \ 2)
                pos_anf = New PointF(15, 297 - 50)
                Text_Bez = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf, Schriftart_Textform)
                pos_anf = New PointF(12, 297 - 50)
                Text_Bez = Prog_Liz_Nr
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf, Schriftart_Textform)
                pos_anf = New PointF(9, 297 - 50)
                ' Shows ZALDETEC_VA_Text(0, 2), which DruckRoutine_VA_zSEV fills before the
                ' preview opens.
                Text_Bez = CStr(ZALDETEC_VA_Text(0, 2))
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf, Schriftart_Textform)
                ' Header rule at y = 20 mm, with the report line at x = 25 and the page number at
                ' x = 170 just above it.
                e.Graphics.DrawLine(Zeilen_Linie_sw, 25, 20, 185, 20)
                e.Graphics.DrawString(Text_Seite, Schriftart_x10, Schriftfarbe, 170, 15)
                Text_Bez = "Versuchsauswertung nach TP Asphalt-StB Teil 25 A1"
                e.Graphics.DrawString(Text_Bez, Schriftart_x10, Schriftfarbe, 25, 15)
                Dim x1, y1 As Integer
                ' Title block of three lines, 8 mm apart, starting 80 mm from the top.
                x1 = 25 : y1 = 80
                pos_anf = New PointF(x1, y1)
                Text_Bez = "Ergebnisbericht zur Versuchsauswertung"
                e.Graphics.DrawString(Text_Bez, Schriftart_x18_kn, Schriftfarbe, pos_anf)
                y1 = y1 + 8
                x1 = 25
                pos_anf = New PointF(x1, y1)
                Text_Bez = "nach der TP Asphalt-StB Teil 25 A1"
                e.Graphics.DrawString(Text_Bez, Schriftart_x18_kn, Schriftfarbe, pos_anf)
                y1 = y1 + 8
                x1 = 25
                pos_anf = New PointF(x1, y1)
                Text_Bez = "Dynamischer Stempeleindringversuch an Gussasphalt"
                e.Graphics.DrawString(Text_Bez, Schriftart_x18_kn, Schriftfarbe, pos_anf)
                'Projekt
                x1 = 25 : y1 = 150
                pos_anf = New PointF(x1, y1)
                Text_Bez = "Projekt :"
                e.Graphics.DrawString(Text_Bez, Schriftart_x12_kn, Schriftfarbe, pos_anf)
                x1 = 60
                ' Project lines sit 6 mm apart to the right of the label; a count of 0 skips the
                ' loop.
                For i = 1 To ZALDETEC_VA_Text(1, 0)
                    pos_anf = New PointF(x1, y1 + (i - 1) * 6)
                    Text_Bez = ZALDETEC_VA_Text(1, i)
                    e.Graphics.DrawString(Text_Bez, Schriftart_x12_kn, Schriftfarbe, pos_anf)
                Next i
                'Bearbeiter
                x1 = 25 : y1 = 200
                pos_anf = New PointF(x1, y1)
                Text_Bez = "Bearbeiter :"
                e.Graphics.DrawString(Text_Bez, Schriftart_x12_kn, Schriftfarbe, pos_anf)
                x1 = 60
                'Firmen Logo
                If ZALDETEC_VA_Text(0, 0) = 1 Then
                    ' The logo box is 30 mm on its longer side, placed at x = 150 level with the
                    ' address label, and keeps the image's aspect ratio. A 200 x 400 px logo gives
                    ' a factor of 2 and prints 15 x 30 mm.
                    Dim breit, hoch As Integer, faktor As Double
                    breit = ZALDETEC_VA_Logo.Width
                    hoch = ZALDETEC_VA_Logo.Height
                    If breit >= hoch Then
                        ' The shorter side keeps the ratio in whole millimetres. A 300 x 200 px
                        ' logo gives 1.5 and prints 30 x 20 mm, 400 x 300 px gives 1.33 and prints
                        ' 30 x 22 mm.
                        faktor = breit / hoch
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, y1, 30, 30 / faktor))
                    Else
                        faktor = hoch / breit
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, y1, 30 / faktor, 30))
                    End If
                End If
                For i = 1 To ZALDETEC_VA_Text(2, 0)
                    pos_anf = New PointF(x1, y1 + (i - 1) * 6)
                    Text_Bez = ZALDETEC_VA_Text(2, i)
                    e.Graphics.DrawString(Text_Bez, Schriftart_x12_kn, Schriftfarbe, pos_anf)
                Next i
                'Datum
                If ZALDETEC_VA_Text(0, 1) <> "0" Then
                    ' The dialog stores 0 for an empty date field, which compares equal to "0"
                    ' here, so the date block is left out.
                    x1 = 25 : y1 = 250
                    pos_anf = New PointF(x1, y1)
                    Text_Bez = "Datum :"
                    e.Graphics.DrawString(Text_Bez, Schriftart_x12_kn, Schriftfarbe, pos_anf)
                    x1 = 60
                    pos_anf = New PointF(x1, y1)
                    Text_Bez = ZALDETEC_VA_Text(0, 1)
                    e.Graphics.DrawString(Text_Bez, Schriftart_x12_kn, Schriftfarbe, pos_anf)
                End If
                ' Asking for another page makes the preview call the handler again, now with
                ' m_AktPage = 2.
                e.HasMorePages = True
            Case 2
                Text_Seite = "Seite " + CStr(m_AktPage)
                If Prog_Liz_Art = "E" Then e.Graphics.DrawImage(bmp, 35, 50)
                If Prog_Liz_Art = "B" Then e.Graphics.DrawImage(bmp1, 35, 50)
                e.Graphics.DrawLine(Zeilen_Linie_sw, 20, 10, 20, 297 - 10)
                e.Graphics.DrawLine(Zeilen_Linie_sw, 5, 297 \ 2, 15, 297 \ 2)
                pos_anf = New PointF(15, 297 - 50)
                Text_Bez = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf, Schriftart_Textform)
                pos_anf = New PointF(12, 297 - 50)
                Text_Bez = Prog_Liz_Nr
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf, Schriftart_Textform)
                pos_anf = New PointF(9, 297 - 50)
                Text_Bez = CStr(ZALDETEC_VA_Text(0, 2))
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf, Schriftart_Textform)
                e.Graphics.DrawLine(Zeilen_Linie_sw, 25, 20, 185, 20)
                e.Graphics.DrawString(Text_Seite, Schriftart_x10, Schriftfarbe, 170, 15)
                Text_Bez = "Versuchsauswertung nach TP Asphalt-StB Teil 25 A1"
                e.Graphics.DrawString(Text_Bez, Schriftart_x10, Schriftfarbe, 25, 15)

                'Ergebnisdarstellung dynamische Stempeleindringtiefe
                Dim Rechteck As Rectangle
                Dim x_LSPos, y_LSpos As Integer
                x_LSPos = 25
                y_LSpos = 25
                pos_anf = New PointF(x_LSPos, y_LSpos)
                Text_Bez = "1- Ergebnisdarstellung"
                e.Graphics.DrawString(Text_Bez, Schriftart_x11_kn, Schriftfarbe, pos_anf)
                y_LSpos = y_LSpos + 10
                pos_anf = New PointF(25, y_LSpos)
                Text_Bez = "dynamische Stempeleindringtiefe"
                e.Graphics.DrawString(Text_Bez, Schriftart_x10_kn, Schriftfarbe, pos_anf)
                ' The chart is rendered at 1000 x 500 px and scaled into a 140 x 70 mm box, so
                ' both keep a 2:1 ratio and the image is not distorted.
                ZALDETEC_VA_chart.BorderlineDashStyle = ChartDashStyle.Solid
                ZALDETEC_VA_chart.Width = 1000
                ZALDETEC_VA_chart.Height = 500
                ZALDETEC_VA_chart_ETdyn_erstellen()
                Dim y_Zeile As Integer
                Dim Chart_Bild As New Bitmap(ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height)
                ZALDETEC_VA_chart.DrawToBitmap(Chart_Bild, New Rectangle(0, 0, ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height))
                x_LSPos = 35
                y_LSpos = y_LSpos + 10
                e.Graphics.DrawImage(Chart_Bild, New Rectangle(x_LSPos, y_LSpos, 140, 70))

                ' Rows are 4 mm high, and the ten row labels follow columns 1 to 10 of ZALDETEC_VA_VD.
                Dim In_Breite(3), In_Hoehe As Integer
                Dim String_Zeile(10), String_Einheit(10) As String
                String_Zeile(0) = "Zusammenfassung Einzelergebnisse"
                String_Zeile(1) = "PK-Bez." : String_Einheit(1) = "[-]"
                String_Zeile(2) = "PK.-Höhe" : String_Einheit(2) = "[mm]"
                String_Zeile(3) = "PK.-Durchm." : String_Einheit(3) = "[mm]"
                String_Zeile(4) = "Raumdichte" : String_Einheit(4) = "[g/cm³]"
                String_Zeile(5) = "T" : String_Einheit(5) = "[°C]"
                String_Zeile(6) = "σ(u)" : String_Einheit(6) = "[N/mm²]"
                String_Zeile(7) = "σ(o)" : String_Einheit(7) = "[N/mm²]"
                String_Zeile(7) = "σ(o)" : String_Einheit(7) = "[N/mm²]"
                String_Zeile(8) = "N(Ende)" : String_Einheit(8) = "[-]"
                String_Zeile(9) = "ET(Reg,2500)" : String_Einheit(9) = "[mm]"
                String_Zeile(10) = "ET(MW,2500)" : String_Einheit(10) = "[mm]"
                In_Breite(1) = 30 : In_Breite(2) = 20 : In_Breite(3) = 20 : In_Hoehe = 4
                ' The chart takes y = 45 to 115 mm, so the table heading goes to y = 120 and its
                ' rows start at 125.
                y_LSpos = y_LSpos + 75
                x_LSPos = 25
                pos_anf = New PointF(25, y_LSpos)
                Text_Bez = String_Zeile(0)
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                y_LSpos = y_LSpos + 5

                y_Zeile = y_LSpos
                ' Label column at x = 25, 30 mm wide and shaded; the unit column follows at x = 55
                ' and is 20 mm wide.
                For i1 = 1 To 10
                    Rechteck = New Rectangle(x_LSPos, y_Zeile, In_Breite(1), In_Hoehe)
                    e.Graphics.FillRectangle(Schriftfarbe_hg, Rechteck)
                    e.Graphics.DrawRectangle(Zeilen_Linie_sw, Rechteck)
                    pos_anf = New PointF(x_LSPos + 1, y_Zeile + 1)
                    Text_Bez = String_Zeile(i1)
                    e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                    y_Zeile = y_Zeile + In_Hoehe
                Next i1
                y_Zeile = y_LSpos
                x_LSPos = x_LSPos + In_Breite(1)
                For i1 = 1 To 10
                    Rechteck = New Rectangle(x_LSPos, y_Zeile, In_Breite(2), In_Hoehe)
                    e.Graphics.FillRectangle(Schriftfarbe_hg, Rechteck)
                    e.Graphics.DrawRectangle(Zeilen_Linie_sw, Rechteck)
                    pos_anf = New PointF(x_LSPos + 1, y_Zeile + 1)
                    Text_Bez = String_Einheit(i1)
                    e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                    y_Zeile = y_Zeile + In_Hoehe
                Next i1
                'Daten
                For i0 = 1 To ZALDETEC_VA_VD(0, 0)
                    y_Zeile = y_LSpos
                    If i0 = 1 Then
                        x_LSPos = x_LSPos + In_Breite(2)
                    Else
                        x_LSPos = x_LSPos + In_Breite(3)
                    End If
                    For i1 = 1 To 10
                        Rechteck = New Rectangle(x_LSPos, y_Zeile, In_Breite(3), In_Hoehe)
                        e.Graphics.DrawRectangle(Zeilen_Linie_sw, Rechteck)
                        pos_anf = New PointF(x_LSPos + 1, y_Zeile + 1)
                        Text_Bez = ZALDETEC_VA_VD(i0, i1)
                        e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                        y_Zeile = y_Zeile + In_Hoehe
                    Next i1
                Next i0
                'dynamische Eindringtiefe
                y_LSpos = y_Zeile + 15 : x_LSPos = 25
                ' The first table's ten rows end at y = 165, so this heading sits 15 mm lower at y
                ' = 180.
                pos_anf = New PointF(25, y_LSpos)
                Text_Bez = "Dynamische Eindringtiefe ET(dyn)"
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                ' Slots 1 and 2 of the label arrays are reused for the two summary rows; the first
                ' table is already drawn, so its texts are no longer needed.
                String_Zeile(1) = "ET(Reg,2500)" : String_Einheit(1) = "[mm]"
                String_Zeile(2) = "ET(MW,2500)" : String_Einheit(2) = "[mm]"

                y_LSpos = y_LSpos + 5

                y_Zeile = y_LSpos
                For i1 = 1 To 2
                    Rechteck = New Rectangle(x_LSPos, y_Zeile, In_Breite(1), In_Hoehe)
                    e.Graphics.FillRectangle(Schriftfarbe_hg, Rechteck)
                    e.Graphics.DrawRectangle(Zeilen_Linie_sw, Rechteck)
                    pos_anf = New PointF(x_LSPos + 1, y_Zeile + 1)
                    Text_Bez = String_Zeile(i1)
                    e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                    y_Zeile = y_Zeile + In_Hoehe
                Next i1
                y_Zeile = y_LSpos
                x_LSPos = x_LSPos + In_Breite(1)
                For i1 = 1 To 2
                    Rechteck = New Rectangle(x_LSPos, y_Zeile, In_Breite(2), In_Hoehe)
                    e.Graphics.FillRectangle(Schriftfarbe_hg, Rechteck)
                    e.Graphics.DrawRectangle(Zeilen_Linie_sw, Rechteck)
                    pos_anf = New PointF(x_LSPos + 1, y_Zeile + 1)
                    Text_Bez = String_Einheit(i1)
                    e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                    y_Zeile = y_Zeile + In_Hoehe
                Next i1
                'Daten
                y_Zeile = y_LSpos
                x_LSPos = x_LSPos + In_Breite(2)
                Rechteck = New Rectangle(x_LSPos, y_Zeile, In_Breite(3), In_Hoehe)
                e.Graphics.DrawRectangle(Zeilen_Linie_sw, Rechteck)
                pos_anf = New PointF(x_LSPos + 1, y_Zeile + 1)
                ' Plain mean of column 9 over all entries, printed with three decimals in the
                ' current culture: values 1.2 and 1.5 give 1.35, shown as "1.350". Column 10 is
                ' averaged the same way below.
                Dim in_wert As Double = 0
                For i0 = 1 To ZALDETEC_VA_VD(0, 0)
                    in_wert = in_wert + ZALDETEC_VA_VD(i0, 9)
                Next i0
                in_wert = in_wert / ZALDETEC_VA_VD(0, 0)
                Text_Bez = in_wert.ToString("n3")
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)
                y_Zeile = y_Zeile + In_Hoehe
                Rechteck = New Rectangle(x_LSPos, y_Zeile, In_Breite(3), In_Hoehe)
                e.Graphics.DrawRectangle(Zeilen_Linie_sw, Rechteck)
                pos_anf = New PointF(x_LSPos + 1, y_Zeile + 1)
                in_wert = 0
                For i0 = 1 To ZALDETEC_VA_VD(0, 0)
                    in_wert = in_wert + ZALDETEC_VA_VD(i0, 10)
                Next i0
                in_wert = in_wert / ZALDETEC_VA_VD(0, 0)
                Text_Bez = in_wert.ToString("n3")
                e.Graphics.DrawString(Text_Bez, Schriftart_x7, Schriftfarbe, pos_anf)

                e.Graphics.ResetTransform()
                e.HasMorePages = False
                ' Resetting the counter lets a print started from the preview, which renders the
                ' document again, begin at page 1.
                m_AktPage = 0
        End Select
        Exit Sub
Fehler_Print_Prev:
        m_AktPage = 0
        Exit Sub
    End Sub
    Sub ZALDETEC_VA_chart_ETdyn_erstellen()
        Dim i, i10, i11 As Integer
        Dim i1 As Double
        Dim y_range(2) As Double
        Dim TabelleWerte(1, 2) As Double
        Dim Text_Bez As String
        On Error GoTo Fehler_ZALDETEC_VA_chart_erstellen
        ' An existing chart area means an earlier build, so series, areas and legends are removed
        ' to start from an empty chart.
        If ZALDETEC_VA_chart.ChartAreas.Count > 0 Then
            ZALDETEC_VA_chart.Series.Clear()
            ZALDETEC_VA_chart.ChartAreas.Clear()
            ZALDETEC_VA_chart.Legends.Clear()
        End If
        ' Area and legend are both added with the number 0 as their name, and the legend is docked
        ' to the area under that same name.
        ZALDETEC_VA_chart.ChartAreas.Add(0)
        ZALDETEC_VA_chart.ChartAreas.Item(0).Position.X = 0
        ZALDETEC_VA_chart.ChartAreas.Item(0).Position.Y = 0
        ZALDETEC_VA_chart.ChartAreas.Item(0).Position.Height = 100
        ZALDETEC_VA_chart.ChartAreas.Item(0).Position.Width = 100
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.LabelStyle.Font =
            New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisY.LabelStyle.Font =
            New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.MinorGrid.Enabled = False
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.MajorGrid.LineWidth = 1
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisY.Title = "ET(dyn) [mm]"
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.Title = "Lastwechsel N [-]"
        'Legende
        ZALDETEC_VA_chart.Legends.Add(0)
        ZALDETEC_VA_chart.Legends.Item(0).DockedToChartArea = 0
        ZALDETEC_VA_chart.Legends.Item(0).Docking = Docking.Left
        ZALDETEC_VA_chart.Legends.Item(0).Font = New Font("Arial", 16)
        ' y_range(1) holds the maximum of the x axis, which starts at 20 and grows with the data.
        y_range(1) = 20
        i10 = ZALDETEC_VA_VD(0, 0)
        ' With no entries, the routine leaves before any series or axis limits are set.
        If i10 = 0 Then Exit Sub
        For i = 1 To i10
            i11 = 0
            Text_Bez = ZALDETEC_VA_VD(i, 1)
            ' Each entry's curve is read by the label in its column 1. The code then reads the
            ' point count from TabelleWerte(0, 0) and x and y pairs from columns 1 and 2 of the
            ' rows from 1 on. A nonzero i11 stops the build, keeping the series added so far and
            ' skipping the axis limits.
            Call VA_AWG_zSEV_ErgE_einlesen(ZALDETEC_VA_VD(0, 1), Text_Bez, TabelleWerte, i11)
            If i11 <> 0 Then
                Exit Sub
            End If
            'Serien erstellen
            ZALDETEC_VA_chart.Series.Add(CStr(i - 1))
            ZALDETEC_VA_chart.Series.Item(i - 1).ChartType = DataVisualization.
                Charting.SeriesChartType.Line
            ZALDETEC_VA_chart.Series.Item(i - 1).BorderWidth = 2
            ZALDETEC_VA_chart.Series.Item(i - 1).Name = Text_Bez
            For i1 = 1 To TabelleWerte(0, 0)
                ZALDETEC_VA_chart.Series.Item(i - 1).Points.AddXY(TabelleWerte(i1, 1),
                                                             TabelleWerte(i1, 2))
            Next i1
            ' The x of the last point sets the axis end, rounded up to the next full thousand: a
            ' last x of 2500 gives (2500 \ 1000 + 1) * 1000 = 3000, and exactly 2000 also gives
            ' 3000. The maximum only grows across entries, so the longest curve decides it.
            If y_range(1) < TabelleWerte(TabelleWerte(0, 0), 1) Then
                y_range(1) = Math.Round((TabelleWerte(TabelleWerte(0, 0), 1) \ 1000) + 1, 0) * 1000
            End If
        Next i
        ' Both axes start at 0. Only the x axis gets a maximum, so the y axis scales to the data.
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.Minimum = 0
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisY.Minimum = 0
        ZALDETEC_VA_chart.ChartAreas.Item(0).AxisX.Maximum = y_range(1)
        Exit Sub
' Any error ends the build silently, and page 2 then draws whatever the chart holds at that point.
Fehler_ZALDETEC_VA_chart_erstellen:
        Exit Sub
    End Sub

End Module
