' Prints a two-page tensile test report through a print preview. DruckRoutine_VA_UTST lets the
' user edit the header texts, logo choice, date and printer in a dialog, and writes the results
' back into ZALDETEC_VA_Text. It then attaches PrintPage_VA_UTST to a new document. That handler
' draws page 1 (title, project, editor, logo, date) and page 2 (chart and result tables), choosing
' the page by the shared counter m_AktPage. On page 2 it calls ZALDETEC_VA_chart_UTST_erstellen,
' which rebuilds the shared chart and stores the maximum strength reserve in ZALDETEC_VA_VD(0, 3)
' and (0, 4) before the reserve table reads them.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports AD_0.Mod_0
Imports AD_0.Mod_4
Imports AD_Grafik.AD_Grafik_Tools
Imports AD_DatVerw.SELMEVO_DatV
Imports AD_0.Func_1
Imports AD_1.Func_3
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms

Module P_ZALDETEC_VA_UTST
    ''' <summary>
    ''' Shared by the print handler, which sets its pixel size and copies it into a bitmap on page
    ''' 2, and by ZALDETEC_VA_chart_UTST_erstellen, which empties and refills it on each build; it
    ''' is drawn only into bitmaps, not onto a form.
    ''' </summary>
    Public ZALDETEC_VA_chart As New Chart
    ''' <summary>
    ''' Full-size logo, loaded by DruckRoutine_VA_UTST when the logo file exists. Page 1 draws it
    ''' only when ZALDETEC_VA_Text(0, 0) is 1, and it keeps the last loaded image from one run to
    ''' the next.
    ''' </summary>
    Public ZALDETEC_VA_Logo As Bitmap
    ''' <summary>
    ''' Everything the pages print from the dialog must be copied into the shared arrays before the
    ''' preview opens, because PrintPage_VA_UTST reads only those arrays and never the form.
    ''' </summary>
    Sub DruckRoutine_VA_UTST()

        '* Programmbezeichnung :
        '*             Druckroutine VA_ZALDETEC

        Dim m_Druck As New F_Print_Main
        ' A new document on each call, so the PrintPage handler added below is attached exactly
        ' once to this document.
        Dim m_objDocument As New PrintDocument
        Dim l_dlgPreview As PrintPreviewDialog
        Dim l_Drucker, l_tmpStr1, l_Pfadname_KopfText_Bearbeiter, l_Pfadname_KopfText_Logo As String
        Dim l_tmpKopfTextLänge, l_tmpPos, FF_Nr, lo_Para1 As Integer
        Dim i0 As Object
        Dim logoimage As New Bitmap(150, 150)


        '* einzusetzender Text
        '*
        m_objDocument.DocumentName = "DotNet-Dokument"
        l_tmpStr1 = ""
        ' Column 0 of a ZALDETEC_VA_Text row holds the number of lines, and the lines themselves are in
        ' 1 to that number. Row 0 holds the logo flag, the date and the print code.
        If ZALDETEC_VA_Text(1, 0) > 0 Then
            ' Stored entries are joined with vbNewLine so the text box shows one entry per line.
            ' The split after the dialog turns the edited text back into entries.
            For i0 = 1 To ZALDETEC_VA_Text(1, 0)
                l_tmpStr1 = l_tmpStr1 & ZALDETEC_VA_Text(1, i0) & vbNewLine
            Next
        End If
        m_Druck.Text_Projekt.Text = l_tmpStr1

        l_tmpStr1 = ""
        ' When no editor lines are stored, the block is filled from the address file in the
        ' program's settings folder. If that file is also missing, the box starts empty.
        If ZALDETEC_VA_Text(2, 0) > 0 Then
            For i0 = 1 To ZALDETEC_VA_Text(2, 0)
                l_tmpStr1 = l_tmpStr1 & ZALDETEC_VA_Text(2, i0) & vbNewLine
            Next
        Else
            l_Pfadname_KopfText_Bearbeiter = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
            If System.IO.File.Exists(l_Pfadname_KopfText_Bearbeiter) Then
                ' FreeFile supplies an unused file number. The file is read line by line until EOF
                ' and closed before the dialog opens.
                FF_Nr = FreeFile()
                l_tmpStr1 = ""
                FileOpen(FF_Nr, l_Pfadname_KopfText_Bearbeiter, OpenMode.Input)
                Do While Not EOF(FF_Nr)
                    l_tmpStr1 = l_tmpStr1 & LineInput(FF_Nr) & vbNewLine
                Loop
                FileClose(FF_Nr)
            End If
        End If
        m_Druck.Text_Bearbeiter.Text = l_tmpStr1

        ' Whether the logo checkbox can be used at all depends only on whether this file exists.
        l_Pfadname_KopfText_Logo = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        If System.IO.File.Exists(l_Pfadname_KopfText_Logo) Then
            m_Druck.PicBox_Logo.Enabled = True
            m_Druck.CheckBox_Logo.Checked = True
            ' The file is loaded twice. The 150 x 150 copy is only for the dialog preview;
            ' ZALDETEC_VA_Logo is kept at module level for PrintPage.
            logoimage = Bitmap.FromFile(l_Pfadname_KopfText_Logo.Replace("\", "/"))
            ZALDETEC_VA_Logo = Bitmap.FromFile(l_Pfadname_KopfText_Logo.Replace("\", "/"))
            m_Druck.PicBox_Logo.Image = AD_Grafik_AutoSizeImage(logoimage, 150, 150, False)
        Else
            ' Without a logo file the checkbox is disabled and unchecked, so the user cannot
            ' switch the logo on for this print.
            m_Druck.PicBox_Logo.Enabled = False
            m_Druck.CheckBox_Logo.Enabled = False
            m_Druck.CheckBox_Logo.Checked = False
        End If

        ' Today's date is only a default. The user may edit it or clear it, and an empty box is
        ' stored as 0 further down.
        m_Druck.TextDatum.Text = Date.Today
        ' Lists every installed printer and preselects the document's default printer, so closing
        ' the dialog without choosing keeps that printer.
        For Each l_Drucker In Drawing.Printing.PrinterSettings.InstalledPrinters
            m_Druck.Combo_Printer_Auswahl.Items.Add(l_Drucker)
        Next
        m_Druck.Combo_Printer_Auswahl.SelectedItem = m_objDocument.PrinterSettings.PrinterName

        ' ShowDialog blocks until the dialog closes. Its result is not read, so the steps below
        ' run however the dialog is closed.
        m_Druck.ShowDialog()
        m_objDocument.PrinterSettings.PrinterName = m_Druck.Combo_Printer_Auswahl.SelectedItem

        'Textblöcke zerlegen
        l_tmpStr1 = m_Druck.Text_Projekt.Text
        l_tmpKopfTextLänge = Len(l_tmpStr1)
        If l_tmpKopfTextLänge > 0 Then
            lo_Para1 = 0
            l_tmpPos = 1
            ' Splits the edited text back into lines. Each vbCr ends a line, and the start of the
            ' next line skips one more character, the vbLf of vbNewLine. Every other character from
            ' there on rewrites the following slot with the rest of the text, so text after the last
            ' line break still counts as a line. Example: "A" & vbCrLf & "B" gives lines "A" and "B"
            ' with a count of 2. A trailing vbCrLf adds no empty line.
            For lo_Para = 1 To l_tmpKopfTextLänge
                If Mid(l_tmpStr1, lo_Para, 1) = vbCr Then
                    lo_Para1 = lo_Para1 + 1
                    ZALDETEC_VA_Text(1, lo_Para1) = Mid(l_tmpStr1, l_tmpPos, lo_Para - l_tmpPos)
                    ZALDETEC_VA_Text(1, 0) = lo_Para1
                    l_tmpPos = lo_Para + 2
                ElseIf lo_Para >= l_tmpPos Then
                    ZALDETEC_VA_Text(1, lo_Para1 + 1) = Mid(l_tmpStr1, l_tmpPos, l_tmpKopfTextLänge)
                    ZALDETEC_VA_Text(1, 0) = lo_Para1 + 1
                End If
            Next
        Else
            ZALDETEC_VA_Text(1, 0) = 0
        End If

        ' Same split as for the project text, this time into row 2.
        l_tmpStr1 = m_Druck.Text_Bearbeiter.Text
        l_tmpKopfTextLänge = Len(l_tmpStr1)
        If l_tmpKopfTextLänge > 0 Then
            lo_Para1 = 0
            l_tmpPos = 1
            For lo_Para = 1 To l_tmpKopfTextLänge
                If Mid(l_tmpStr1, lo_Para, 1) = vbCr Then
                    lo_Para1 = lo_Para1 + 1
                    ZALDETEC_VA_Text(2, lo_Para1) = Mid(l_tmpStr1, l_tmpPos, lo_Para - l_tmpPos)
                    ZALDETEC_VA_Text(2, 0) = lo_Para1
                    l_tmpPos = lo_Para + 2
                ElseIf lo_Para >= l_tmpPos Then
                    ZALDETEC_VA_Text(2, lo_Para1 + 1) = Mid(l_tmpStr1, l_tmpPos, l_tmpKopfTextLänge)
                    ZALDETEC_VA_Text(2, 0) = lo_Para1 + 1
                End If
            Next
        Else
            ZALDETEC_VA_Text(2, 0) = 0
        End If

        ' An empty editor block forces the logo flag to 0, because page 1 places the logo beside
        ' the editor lines. When there is editor text, the checkbox decides.
        If ZALDETEC_VA_Text(2, 0) = 0 Then
            ZALDETEC_VA_Text(0, 0) = 0
        Else
            If m_Druck.CheckBox_Logo.Checked Then
                ZALDETEC_VA_Text(0, 0) = 1
            Else
                ZALDETEC_VA_Text(0, 0) = 0
            End If
        End If

        ' 0 marks "no date", and page 1 skips the date line when this entry reads as "0".
        If Not m_Druck.TextDatum.Text = "" Then
            ZALDETEC_VA_Text(0, 1) = m_Druck.TextDatum.Text
        Else
            ZALDETEC_VA_Text(0, 1) = 0
        End If

        ' The print code goes into row 0 so that page 1 can print it in the vertical margin text,
        ' next to the version and licence number.
        ZALDETEC_VA_Text(0, 2) = ZALDETEC_Print_Code(0)

        ' The dialog is closed only after all its values have been copied, since the later steps
        ' read the shared arrays instead of the form.
        m_Druck.Close()

        l_dlgPreview = New PrintPreviewDialog
        l_dlgPreview.Document = m_objDocument
        ' The counter is shared with PrintPage_VA_UTST and must be 0 before the first page. That
        ' handler increments it first and then picks the page by its value.
        m_AktPage = 0

        ' Each page the preview renders raises PrintPage on this document, and this handler draws
        ' it.
        AddHandler m_objDocument.PrintPage, AddressOf PrintPage_VA_UTST

        l_dlgPreview.Document = m_objDocument
        l_dlgPreview.WindowState = FormWindowState.Maximized
        ' The preview is modal. Printing from it runs the handler again from page 1, because page
        ' 2 resets the counter to 0.
        l_dlgPreview.ShowDialog()
        m_objDocument = Nothing
    End Sub

    ''' <summary>
    ''' Draws one page per call, chosen by the shared counter m_AktPage: page 1 is the cover sheet,
    ''' page 2 the chart and result tables. Page 1 sets HasMorePages so the document asks for page
    ''' 2, and page 2 clears it and resets the counter.
    ''' </summary>
    Public Sub PrintPage_VA_UTST(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        '* Programmbezeichnung :
        '*             Druckroutine VA_ZALDETEC

        Dim lo_para As Object
        Dim m_Formeln_ As New F_ZALDETEC_VA_Formeln_
        Dim l_Text As String
        Dim l_AktPageText As String
        Dim p_KPt As PointF
        Dim l_handle As Graphics
        Dim l_Farbe As System.Drawing.SolidBrush
        Dim l_Farbe_Gray As System.Drawing.SolidBrush
        Dim l_Farbe_LightGray As System.Drawing.SolidBrush
        Dim l_Farbe_Hell As System.Drawing.SolidBrush
        Dim l_Font8 As System.Drawing.Font
        Dim l_Font10 As System.Drawing.Font
        Dim l_Font11 As System.Drawing.Font
        Dim l_FontB11 As System.Drawing.Font
        Dim l_FontB12 As System.Drawing.Font
        Dim l_FontB10 As System.Drawing.Font
        Dim l_FontBB As System.Drawing.Font
        Dim InhaltsFormat1 As New System.Drawing.StringFormat()
        Dim InhaltsFormat0 As New System.Drawing.StringFormat()
        Dim l_Stift As System.Drawing.Pen
        Dim l_Stift_ll As System.Drawing.Pen   'light light
        Dim l_Stift_gr As System.Drawing.Pen   'gray
        Dim l_Punkt As New System.Drawing.PointF(1, 1)

        '* Wenn eine Seite nicht richtig aufgebaut wird, landen wir im Error-Handler
        On Error GoTo on_err

        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = CompositingQuality.HighQuality       '23.05.24
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality       '02.11.15
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit   ' 01.11.15
        ' From here on every coordinate and rectangle passed to the Graphics object is in
        ' millimetres. Font sizes stay in points because the fonts keep their default unit.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        e.PageSettings.Landscape = False
        l_Farbe = New SolidBrush(Color.Black)
        l_Farbe_Gray = New SolidBrush(Color.Gray)
        l_Farbe_LightGray = New SolidBrush(Color.LightGray)
        l_Farbe_Hell = New SolidBrush(Color.Black)
        l_Font8 = New System.Drawing.Font("Arial", 8)
        l_Font10 = New System.Drawing.Font("Arial", 10)
        l_Font11 = New System.Drawing.Font("Arial", 11)
        l_FontB11 = New System.Drawing.Font("Arial", 11, FontStyle.Bold)
        l_FontB12 = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        l_FontB10 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        l_FontBB = New System.Drawing.Font("Arial", 18, FontStyle.Bold)
        ' Vertical text direction for the margin lines at x 15, 12 and 9 mm, each starting at y
        ' 250.
        InhaltsFormat1.FormatFlags = StringFormatFlags.DirectionVertical
        InhaltsFormat0.Alignment = StringAlignment.Center
        l_Stift = New System.Drawing.Pen(Color.Black)
        l_Stift_gr = New System.Drawing.Pen(Color.Gray, 0.1)
        l_Stift_ll = New System.Drawing.Pen(Color.Black, 0.1)

        Dim pKomma As New System.Drawing.PointF(1, 1)
        ' Draw string to memory bitmap.
        Dim myFont As New Font("Arial", 50, FontStyle.Bold)
        ' The watermark is drawn into a 600 x 800 pixel bitmap with the text rotated 50 degrees.
        ' This happens on every call, but the bitmap reaches the page only for licence type "E".
        Dim offscreenBmp As New Bitmap(600, 800)
        Dim offscreenDC As Graphics = Graphics.FromImage(offscreenBmp)
        Dim text1 As String = "EDUCATIONAL VERSION"
        offscreenDC.RotateTransform(50)
        offscreenDC.DrawString(text1, myFont, Brushes.Gray, 65, 5)

        ' Draw string to memory bitmap.
        Dim myFont_t As New Font("Arial", 50, FontStyle.Bold)
        ' Second watermark with a different text, placed on the page only for licence type "B".
        Dim offscreenBmp_t As New Bitmap(600, 800)
        Dim offscreenDC_t As Graphics = Graphics.FromImage(offscreenBmp_t)
        Dim text1_t As String = "TEST VERSION"
        offscreenDC_t.RotateTransform(50)
        pKomma = New PointF(65, 5)
        offscreenDC_t.DrawString(text1_t, myFont_t, Brushes.Gray, pKomma)

        ' Incremented before the Select, so a counter of 0 yields page 1 and a counter of 1 yields
        ' page 2.
        m_AktPage = m_AktPage + 1

        Select Case m_AktPage

            Case 1
                l_AktPageText = "Seite " & CStr(m_AktPage)
                If Prog_Liz_Art = "E" Then
                    ' DrawImage with only a position draws the bitmap at its own resolution, not
                    ' scaled to a fixed size in millimetres.
                    e.Graphics.DrawImage(offscreenBmp, 35, 50)
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(offscreenBmp_t, 35, 50)
                End If

                ' Thin vertical rule at x 20 mm from y 10 to 287, plus a short tick at y 148 in
                ' the left margin.
                e.Graphics.DrawLine(l_Stift_ll, 20, 10, 20, 287)
                e.Graphics.DrawLine(l_Stift_ll, 5, 148, 15, 148)

                ' Versionsnummer, drehen
                pKomma = New PointF(15, 250)
                l_Text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma, InhaltsFormat1)
                pKomma = New PointF(12, 250)
                l_Text = Prog_Liz_Nr
                e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma, InhaltsFormat1)
                pKomma = New PointF(9, 250)
                l_Text = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma, InhaltsFormat1)

                ' Header rule from x 25 to 185 mm, 5 mm below the report title at the left and the
                ' page number at x 170.
                e.Graphics.DrawLine(l_Stift_ll, 25, 20, 185, 20)
                e.Graphics.DrawString(l_AktPageText, l_Font10, l_Farbe, 170, 15)
                e.Graphics.DrawString("Versuchsauswertung nach TP Asphalt-StB Teil 46 A", l_Font10, l_Farbe, 25, 15)

                ' ----  Kopfdaten drucken

                Dim x, y As Integer
                ' Title block: three bold 18 pt lines, 8 mm apart, starting at y 80.
                x = 25
                y = 80
                pKomma = New PointF(x, y)
                l_Text = "Ergebnisbericht zur Versuchsauswertung"
                e.Graphics.DrawString(l_Text, l_FontBB, l_Farbe, pKomma)
                y = y + 8
                x = 25
                pKomma = New PointF(x, y)
                l_Text = "nach der TP Asphalt-StB Teil 46 A"
                e.Graphics.DrawString(l_Text, l_FontBB, l_Farbe, pKomma)
                y = y + 8
                x = 25
                pKomma = New PointF(x, y)
                l_Text = "Einaxialer Zugversuch"
                e.Graphics.DrawString(l_Text, l_FontBB, l_Farbe, pKomma)

                x = 25
                y = 150
                pKomma = New PointF(x, y)
                l_Text = "Projekt :"
                e.Graphics.DrawString(l_Text, l_FontB12, l_Farbe, pKomma)

                ' Project lines start at x 60, level with the label, and are 6 mm apart; with a
                ' count of 0 nothing is drawn. Example: three lines land at y 150, 156 and 162.
                x = 60
                For lo_para = 1 To ZALDETEC_VA_Text(1, 0)

                    pKomma = New PointF(x, y + (lo_para - 1) * 6)
                    l_Text = ZALDETEC_VA_Text(1, lo_para)
                    e.Graphics.DrawString(l_Text, l_FontB12, l_Farbe, pKomma)

                Next lo_para

                x = 25
                y = 200
                pKomma = New PointF(x, y)
                l_Text = "Bearbeiter :"
                e.Graphics.DrawString(l_Text, l_FontB12, l_Farbe, pKomma)

                ' Editor lines use the same x 60 and 6 mm spacing, starting at y 200. The logo
                ' sits to their right at x 150, with its top also at y 200.
                x = 60
                ' The flag is 1 only when the logo file was found and loaded in this run, because
                ' otherwise the checkbox is disabled and unchecked. ZALDETEC_VA_Logo is therefore read
                ' only after it has been set.
                If ZALDETEC_VA_Text(0, 0) = 1 Then
                    If ZALDETEC_VA_Logo.Width >= ZALDETEC_VA_Logo.Height Then
                        ' The shorter side keeps the aspect ratio in whole millimetres. Example:
                        ' 400 x 150 px gives 2.67, so the logo is 30 x 11 mm. 300 x 200 px gives
                        ' 1.5, so it is 30 x 20 mm.
                        Dim RissBreiteBild As Double = ZALDETEC_VA_Logo.Width / ZALDETEC_VA_Logo.Height
                        Dim RissHoeheBild As Integer = 30 / RissBreiteBild
                        Dim RissCoordRectangle As New Rectangle(150, y, 30, RissHoeheBild)
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, RissCoordRectangle)
                    Else
                        ' Portrait logos are 30 mm tall. Example: 150 x 400 px gives 2.67, so the
                        ' logo is 11 mm wide.
                        Dim RissBreiteBild As Double = ZALDETEC_VA_Logo.Height / ZALDETEC_VA_Logo.Width
                        Dim RissHoeheBild As Integer = 30 / RissBreiteBild
                        Dim RissCoordRectangle As New Rectangle(150, y, RissHoeheBild, 30)
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, RissCoordRectangle)
                    End If
                End If

                For lo_para = 1 To ZALDETEC_VA_Text(2, 0)

                    pKomma = New PointF(x, y + (lo_para - 1) * 6)
                    l_Text = ZALDETEC_VA_Text(2, lo_para)
                    e.Graphics.DrawString(l_Text, l_FontB12, l_Farbe, pKomma)

                Next lo_para

                ' Date block at y 250, the same height at which the vertical margin text starts.
                If ZALDETEC_VA_Text(0, 1) <> "0" Then

                    x = 25
                    y = 250
                    pKomma = New PointF(x, y)
                    l_Text = "Datum :"
                    e.Graphics.DrawString(l_Text, l_FontB12, l_Farbe, pKomma)
                    x = 60
                    pKomma = New PointF(x, y)
                    l_Text = ZALDETEC_VA_Text(0, 1)
                    e.Graphics.DrawString(l_Text, l_FontB12, l_Farbe, pKomma)

                End If

                ' Requests page 2, so the preview calls this handler again with the counter at 1.
                e.HasMorePages = True

            Case 2
                l_AktPageText = "Seite " & CStr(m_AktPage)
                ' Page 2 repeats page 1's frame: watermark, margin text, rules and header.
                If Prog_Liz_Art = "E" Then
                    e.Graphics.DrawImage(offscreenBmp, 35, 50)
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(offscreenBmp_t, 35, 50)
                End If

                e.Graphics.DrawLine(l_Stift_ll, 20, 10, 20, 287)
                e.Graphics.DrawLine(l_Stift_ll, 5, 148, 15, 148)

                ' Versionsnummer, drehen
                pKomma = New PointF(15, 250)
                l_Text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma, InhaltsFormat1)
                pKomma = New PointF(12, 250)
                l_Text = Prog_Liz_Nr
                e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma, InhaltsFormat1)
                pKomma = New PointF(9, 250)
                l_Text = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma, InhaltsFormat1)

                e.Graphics.DrawLine(l_Stift_ll, 25, 20, 185, 20)
                e.Graphics.DrawString(l_AktPageText, l_Font10, l_Farbe, 170, 15)
                e.Graphics.DrawString("Versuchsauswertung nach TP Asphalt-StB Teil 46 A", l_Font10, l_Farbe, 25, 15)

                Dim xcoord, ycoord As Integer
                Dim zeichnrect As New Rectangle
                ' Section heading at y 25 and subheading at y 35, both at x 25.
                xcoord = 25
                ycoord = 25
                pKomma = New PointF(xcoord, ycoord)
                l_Text = "1- Ergebnisdarstellung"
                e.Graphics.DrawString(l_Text, l_FontB11, l_Farbe, pKomma)
                ycoord = ycoord + 10
                pKomma = New PointF(25, ycoord)
                l_Text = "Zugfestigkeit"
                e.Graphics.DrawString(l_Text, l_FontB10, l_Farbe, pKomma)

                '   Bild zum Druck
                ZALDETEC_VA_chart.BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                ' The chart is laid out at 1000 x 500 pixels, twice as wide as it is high. This
                ' matches the 140 x 70 mm target rectangle below, so the image is scaled without
                ' distortion.
                ZALDETEC_VA_chart.Width = 1000
                ZALDETEC_VA_chart.Height = 500

                ' The chart is built here, after its pixel size is set and before it is copied to
                ' a bitmap. Building it also writes the maximum strength reserve into ZALDETEC_VA_VD(0,
                ' 3) and (0, 4), which the reserve table below prints, so this call must stay
                ' ahead of that table.
                ZALDETEC_VA_chart_UTST_erstellen()
                ' DrawToBitmap renders the chart at its own pixel size. DrawImage with a rectangle
                ' then scales that bitmap into 140 x 70 mm at x 35, y 45.
                Dim OffscreenZugF As New Bitmap(ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height)
                ZALDETEC_VA_chart.DrawToBitmap(OffscreenZugF, New Rectangle(0, 0, ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height))
                xcoord = 35
                ycoord = ycoord + 10
                e.Graphics.DrawImage(OffscreenZugF, New Rectangle(xcoord, ycoord, 140, 70))

                ' Auswerteparamter drucken
                Dim RaumEX, RaumEY, RaumMIMA(10) As Integer
                Dim z25_ANZ, c25_ANZ, f25_ANZ, X50_ANZ, C50_ANZ, s50_ANZ, de_ANZ As Integer
                Dim z25_Text, c25_Text, f25_Text, s50_Text, de_Text As String
                Dim X50_Text, C50_Text As String
                Dim ZBText(10), ZBText2(10), TBText(10) As String

                ' Headers, units and column widths in millimetres for the ten result columns. The
                ' widths add up to 159 mm, so the table spans x 25 to 184, inside the header rule
                ' that ends at 185.
                ZBText(0) = "Zusammenfassung Einzelergebnisse"

                ZBText(1) = "PK-Bez."
                TBText(1) = "[-]"
                RaumMIMA(1) = 15
                ZBText(2) = "PK Länge"
                TBText(2) = "[mm]"
                RaumMIMA(2) = 17
                ZBText(3) = "PK Breite"
                TBText(3) = "[mm]"
                RaumMIMA(3) = 17
                ZBText(4) = "PK Höhe"
                TBText(4) = "[mm]"
                RaumMIMA(4) = 17
                ZBText(5) = "Raumdichte"
                TBText(5) = "[g/cm³]"
                RaumMIMA(5) = 20
                ZBText(6) = "T"
                TBText(6) = "[°C]"
                RaumMIMA(6) = 10
                ZBText(7) = "max. F"
                TBText(7) = "[N]"
                RaumMIMA(7) = 15
                ZBText(8) = "max. s(v)"
                TBText(8) = "[mm]"
                RaumMIMA(8) = 15
                ZBText(9) = "β(T)"
                TBText(9) = "[N/mm²]"
                RaumMIMA(9) = 15
                ZBText(10) = "ε(T)"
                TBText(10) = "[‰]"
                RaumMIMA(10) = 18

                Dim ZellHoehe As Integer = 4
                ' The table label goes 75 mm below the chart's top edge, which is 5 mm under the
                ' chart's 70 mm height. That puts the label at y 120, the header row at 125, the
                ' unit row at 129 and the first data row at 133.
                ycoord = ycoord + 75
                xcoord = 25
                pKomma = New PointF(25, ycoord)
                l_Text = ZBText(0)
                e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                ycoord = ycoord + 5
                RaumEY = ycoord
                ' Header cells are filled light gray and outlined. xcoord advances by each
                ' column's width, so the cells sit edge to edge.
                For RaumEX = 1 To 10
                    zeichnrect = New Rectangle(xcoord, ycoord, RaumMIMA(RaumEX), ZellHoehe)
                    e.Graphics.FillRectangle(l_Farbe_LightGray, zeichnrect)
                    e.Graphics.DrawRectangle(l_Stift_ll, zeichnrect)
                    pKomma = New PointF(xcoord + 1, ycoord + 1)
                    l_Text = ZBText(RaumEX)
                    e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                    xcoord = xcoord + RaumMIMA(RaumEX)
                Next
                ycoord = ycoord + ZellHoehe
                xcoord = 25
                For RaumEX = 1 To 10

                    zeichnrect = New Rectangle(xcoord, ycoord, RaumMIMA(RaumEX), ZellHoehe)
                    e.Graphics.FillRectangle(l_Farbe_LightGray, zeichnrect)
                    e.Graphics.DrawRectangle(l_Stift_ll, zeichnrect)
                    pKomma = New PointF(xcoord + 1, ycoord + 1)
                    l_Text = TBText(RaumEX)
                    e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                    xcoord = xcoord + RaumMIMA(RaumEX)
                Next
                xcoord = 25
                ycoord = ycoord + ZellHoehe
                RaumEY = ycoord
                ' ZALDETEC_VA_VD(0, 0) holds the specimen count. Rows 1 to that count hold the ten
                ' columns in header order. With a count of 0 no row is drawn, and RaumEY stays at
                ' the first row position.
                For EZ = 1 To ZALDETEC_VA_VD(0, 0)

                    For RaumEX = 1 To 10

                        zeichnrect = New Rectangle(xcoord, RaumEY, RaumMIMA(RaumEX), ZellHoehe)
                        e.Graphics.DrawRectangle(l_Stift_ll, zeichnrect)
                        ' Each column has its own number format: n2 for the dimensions, density
                        ' and strength, n1 for temperature, n0 for force, and n4 for displacement
                        ' and strain. The n formats use the current culture's separators.
                        If RaumEX = 1 Then
                            l_Text = ZALDETEC_VA_VD(EZ, RaumEX)
                        End If
                        If RaumEX = 2 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n2")
                        End If
                        If RaumEX = 3 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n2")
                        End If
                        If RaumEX = 4 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n2")
                        End If
                        If RaumEX = 5 Then
                            If ZALDETEC_VA_VD(EZ, RaumEX) <> Nothing Then
                                Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                                l_Text = zahl.ToString("n2")
                            Else
                                l_Text = ""
                            End If
                        End If
                        If RaumEX = 6 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n1")
                        End If
                        If RaumEX = 7 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n0")
                        End If
                        If RaumEX = 8 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n4")
                        End If
                        If RaumEX = 9 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n2")
                        End If
                        If RaumEX = 10 Then
                            Dim zahl As Double = ZALDETEC_VA_VD(EZ, RaumEX)
                            l_Text = zahl.ToString("n4")
                        End If
                        pKomma = New PointF(xcoord + 1, RaumEY + 1)
                        e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                        xcoord = xcoord + RaumMIMA(RaumEX)
                    Next
                    ' After each specimen, RaumEY moves one row further down, counted from the
                    ' first data row. Example: with three specimens the rows sit at y 133, 137 and
                    ' 141, and RaumEY ends at 145, just below the table.
                    RaumEY = ycoord + ZellHoehe * EZ
                    xcoord = 25
                Next

                'Bsp Zusammenfassung für 1 Probe

                If ZALDETEC_VA_VD(0, 2) <> Nothing Then

                    ' This table is drawn only when ZALDETEC_VA_VD(0, 2) holds a linked test
                    ' identifier, the same condition under which the chart builder reads that
                    ' test's parameters. The table starts 15 mm below the last result row.
                    ycoord = RaumEY + 15
                    xcoord = 25

                    ' The header arrays are reused for a three-column, two-row table: labels 30 mm
                    ' wide, units 20 mm and values 20 mm.
                    ZBText(0) = "Zugfestigkeitsreserve"
                    ZBText(1) = "Δβ(T,max)"
                    TBText(1) = "[N/mm²]"
                    RaumMIMA(1) = 30
                    ZBText(2) = "T(Δβ,max)"
                    TBText(2) = "[°C]"
                    RaumMIMA(2) = 20
                    RaumMIMA(3) = 20

                    pKomma = New PointF(25, ycoord)
                    l_Text = ZBText(0)
                    e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                    ycoord = ycoord + 5
                    RaumEY = ycoord
                    ' Each of these three loops fills one column from top to bottom. RaumEY steps
                    ' down by the row height and is reset to the table top before the next column.
                    For RaumEX = 1 To 2
                        zeichnrect = New Rectangle(xcoord, RaumEY, RaumMIMA(1), ZellHoehe)
                        e.Graphics.FillRectangle(l_Farbe_LightGray, zeichnrect)
                        e.Graphics.DrawRectangle(l_Stift_ll, zeichnrect)
                        pKomma = New PointF(xcoord + 1, RaumEY + 1)
                        l_Text = ZBText(RaumEX)
                        e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                        RaumEY = RaumEY + ZellHoehe
                    Next
                    RaumEY = ycoord
                    xcoord = xcoord + RaumMIMA(1)
                    For RaumEX = 1 To 2
                        zeichnrect = New Rectangle(xcoord, RaumEY, RaumMIMA(2), ZellHoehe)
                        e.Graphics.FillRectangle(l_Farbe_LightGray, zeichnrect)
                        e.Graphics.DrawRectangle(l_Stift_ll, zeichnrect)
                        pKomma = New PointF(xcoord + 1, RaumEY + 1)
                        l_Text = TBText(RaumEX)
                        e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                        RaumEY = RaumEY + ZellHoehe
                    Next
                    RaumEY = ycoord
                    ' RaumMIMA(3) equals RaumMIMA(2) at 20 mm, so advancing by it places the value
                    ' column directly after the unit column.
                    xcoord = xcoord + RaumMIMA(3)
                    For RaumEX = 1 To 2
                        zeichnrect = New Rectangle(xcoord, RaumEY, RaumMIMA(3), ZellHoehe)
                        e.Graphics.DrawRectangle(l_Stift_ll, zeichnrect)
                        pKomma = New PointF(xcoord + 1, RaumEY + 1)
                        ' Row 1 shows ZALDETEC_VA_VD(0, 3), the maximum reserve, and row 2 shows
                        ' ZALDETEC_VA_VD(0, 4), its temperature. Both are printed as stored,
                        ' already rounded to 3 and 1 decimals by the chart builder.
                        l_Text = ZALDETEC_VA_VD(0, 2 + RaumEX)
                        e.Graphics.DrawString(l_Text, l_Font8, l_Farbe, pKomma)
                        RaumEY = RaumEY + ZellHoehe
                    Next
                End If

                ' Ends the document after page 2 and resets the counter, so a later print from the
                ' preview starts again at page 1.
                e.HasMorePages = False
                m_AktPage = 0

            ' A counter above 2 draws nothing.
            Case Else
        End Select

        Exit Sub

' Any error while a page is built lands here, and resetting the counter makes the next rendering
' start at page 1. HasMorePages is set only at the end of each page case, so an earlier error
' leaves it at its default and no further page is requested.
on_err:
        m_AktPage = 0
    End Sub
    ''' <summary>
    ''' Rebuilds the shared chart from scratch. It draws the measured points and a spline through
    ''' ZALDETEC_VA_Para_ZugF. When ZALDETEC_VA_VD(0, 2) names a test whose parameters read with a
    ''' field count of 0, it also draws the cryogenic stress line, the strength reserve and a marker
    ''' for the reserve's maximum. That maximum is stored in ZALDETEC_VA_VD(0, 3) and (0, 4).
    ''' </summary>
    Public Sub ZALDETEC_VA_chart_UTST_erstellen()

        Dim AnzZeile As Integer     ' anzahl der Einträge in der DGR-Werte-Tabelle
        Dim SPLFunk_x(1) As Double
        Dim SPLFunk_y(2) As Double
        Dim lo_zeile, lo_zeile1, lo_ZP As Integer
        Dim lo_Max_ZP As Integer
        Dim lo_fakt_xp, lo_fakt_yp As Double            'Spline X-Wert y-Wert in Anteilen
        Dim lo_fakt_xp_max, lo_fakt_yp_max As Double   'Maximum einer Kurve
        Dim SPLFunk_Lambda(), SPLFunk_Mü() As Double
        Dim m_Abkühl_Pfad, m_Versuch_ID, m_VA_Abk_Par As String
        Dim lo_DatenFelderAnzahl As Integer
        Dim lo_VA_Abk_Doku(,), lo_Parameter() As Object
        Dim lo_DIN_Par_A, lo_DIN_Par_B, lo_DIN_Par_C, lo_DIN_Par_D As Double
        Dim lo_DIN_Par_X, lo_DIN_Par_Y, lo_DIN_Par_X_Max, lo_DIN_Par_Y_max As Double
        Dim lo_Abkühlkurve_Y, lo_Abkühlkurve_X, lo_Par_Diff_Max As Double
        Dim lo_Parameter_Diff_Max(), lo_VA_ZugF_Para_Formel() As Double


        '* zunächst (evtl.) einen bestehenden Chart löschen
        If ZALDETEC_VA_chart.ChartAreas.Count > 0 Then
            ' The chart is module-level and rebuilt on every page-2 rendering. Clearing it first
            ' makes the series, area and legend indices used below start again from 0.
            ZALDETEC_VA_chart.Series.Clear()
            ZALDETEC_VA_chart.ChartAreas.Clear()
            ZALDETEC_VA_chart.Legends.Clear()
        End If

        ZALDETEC_VA_chart.ChartAreas.Add(CStr(0))
        ZALDETEC_VA_chart.ChartAreas(0).Position.X = 0
        ZALDETEC_VA_chart.ChartAreas(0).Position.Y = 0
        ZALDETEC_VA_chart.ChartAreas(0).Position.Height = 100
        ZALDETEC_VA_chart.ChartAreas(0).Position.Width = 100                  'eigentliche Diagrammfläche
        ' 16 pt fonts are used because the chart is drawn at 1000 x 500 pixels and then shrunk to
        ' 140 x 70 mm on the page.
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1

        ZALDETEC_VA_chart.ChartAreas(0).AxisY.Title = "Zugspannung σ [N/mm²]"
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
        ZALDETEC_VA_chart.Legends.Add(CStr(0))
        ZALDETEC_VA_chart.Legends(0).DockedToChartArea = CStr(0)
        ZALDETEC_VA_chart.Legends(0).Docking = Docking.Right
        ZALDETEC_VA_chart.Legends(0).Font = New System.Drawing.Font("Arial", 16)

        ' Series 0 shows the table rows as blue diamond markers without connecting lines.
        ZALDETEC_VA_chart.Series.Add(CStr(0))
        ZALDETEC_VA_chart.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
        ZALDETEC_VA_chart.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
        ZALDETEC_VA_chart.Series(0).MarkerSize = 10
        ZALDETEC_VA_chart.Series(0).MarkerBorderWidth = 2
        ZALDETEC_VA_chart.Series(0).Color = Color.Blue
        ZALDETEC_VA_chart.Series(0).BorderWidth = 2


        ' Messpunkte
        Select Case Prog_SPN_index 'diese Zahlen kommen aus den Einstellungen
            ' The legend names depend on Prog_SPN_index; any other value keeps the series names
            ' "0" and "1".
            Case 1
                ZALDETEC_VA_chart.Series(0).Name = "ZugF (MW)"
            Case 2
                ZALDETEC_VA_chart.Series(0).Name = "TenStr (AV)"
        End Select

        ' The x axis is fixed at -30 to 30 °C in 5 °C steps whatever the data, and the dotted
        ' maximum marker further down also starts at -30.
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Minimum = -30
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Maximum = 30
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Interval = 5


        ' ZALDETEC_VA_Para_ZugF(0, 0) holds the row count n. Rows 1 to n hold the x-axis
        ' temperature in column 1 and the stress in column 2. The arrays are used from index 1, so
        ' index 0 stays empty.
        Dim SPL_Size As Integer = CInt(ZALDETEC_VA_Para_ZugF(0, 0))
        Dim SPL_x(SPL_Size) As Double
        Dim SPL_y(SPL_Size) As Double

        SPL_x(1) = ZALDETEC_VA_Para_ZugF(1, 1)
        SPL_x(SPL_Size) = ZALDETEC_VA_Para_ZugF(SPL_Size, 1)
        SPL_y(1) = ZALDETEC_VA_Para_ZugF(1, 2)
        SPL_y(SPL_Size) = ZALDETEC_VA_Para_ZugF(SPL_Size, 2)

        ' Only rows 2 to n - 1 become markers; rows 1 and n enter the spline arrays but get no
        ' marker. Example: with n = 6, rows 2 to 5 are plotted.
        For lo_zeile = 2 To SPL_Size - 1
            SPL_x(lo_zeile) = ZALDETEC_VA_Para_ZugF(lo_zeile, 1)
            SPL_y(lo_zeile) = ZALDETEC_VA_Para_ZugF(lo_zeile, 2)
            ZALDETEC_VA_chart.Series(0).Points.AddXY(SPL_x(lo_zeile), SPL_y(lo_zeile))       ' die Punkte einfügen
        Next

        ZALDETEC_VA_chart.Series.Add(CStr(1))
        ' Aktuelle Kurve
        ZALDETEC_VA_chart.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ZALDETEC_VA_chart.Series(1).Color = Color.Blue
        ZALDETEC_VA_chart.Series(1).BorderWidth = 2
        Select Case Prog_SPN_index 'diese Zahlen kommen aus den Einstellungen
            Case 1
                ZALDETEC_VA_chart.Series(1).Name = "ZugF (Spline)"
            Case 2
                ZALDETEC_VA_chart.Series(1).Name = "TenStr (Spline)"
        End Select

        ' Lambda and Mü get one slot per index 0 to n, and AD_SetPandU fills them from the x and y
        ' arrays.
        ReDim SPLFunk_Lambda(SPL_Size), SPLFunk_Mü(SPL_Size)

        AD_SetPandU(SPL_Size, SPLFunk_Lambda, SPLFunk_Mü, SPL_x, SPL_y)
        Dim lo_X_anteil As Double
        ' The curve is drawn only for segments 2 to n - 2, which join the plotted markers, with
        ' each point taken from AD_getCurvePoint for that segment. Example: with n = 6 it runs
        ' over segments 2-3, 3-4 and 4-5.
        For lo_ZP = 2 To SPL_Size - 2
            ' The x values of ZALDETEC_VA_Para_ZugF must rise from row to row; otherwise this loop runs
            ' zero times and the segment is not drawn. The 0.1 °C steps on a Double can land just
            ' short of the segment end, so the shared end point may appear once or twice.
            For lo_X_anteil = SPL_x(lo_ZP) To SPL_x(lo_ZP + 1) Step 0.1
                lo_fakt_yp = AD_getCurvePoint(lo_ZP, lo_X_anteil, SPLFunk_Lambda, SPLFunk_Mü, SPL_x, SPL_y)
                ZALDETEC_VA_chart.Series(1).Points.AddXY(lo_X_anteil, lo_fakt_yp)
            Next
        Next

        Dim lo_Versuch_Doku(1, 2) As Object
        Dim lo_Par_Doku(6) As Object

        ' A new array starts at 0, so the maximum starts as a reserve of 0 at 0 °C, and only a
        ' reserve above 0 replaces it.
        ReDim lo_Parameter_Diff_Max(2)

        ' ZALDETEC_VA_VD(0, 2) holds the identifier of a linked test. Its parameter file is
        ' expected in a folder of the same name under the project's Versuche folder.
        If Not ZALDETEC_VA_VD(0, 2) = Nothing Then
            m_VA_Abk_Par = ZALDETEC_VA_VD(0, 2)
            m_Abkühl_Pfad = Prog_Projekt_Pfad & "Versuche\" & m_VA_Abk_Par & "\" & m_VA_Abk_Par & ".AVP"

            VA_AWG_AbkV_Para_einlesen(m_Abkühl_Pfad, lo_Versuch_Doku, lo_Par_Doku, lo_DatenFelderAnzahl)

            ' The reserve curves are built only when the reader reports a field count of 0. For
            ' any other count the chart keeps just series 0 and 1, and ZALDETEC_VA_VD(0, 3) and
            ' (0, 4) are not written.
            If lo_DatenFelderAnzahl = 0 Then
                ZALDETEC_VA_chart.Series.Add(CStr(2))
                ZALDETEC_VA_chart.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                ZALDETEC_VA_chart.Series(2).Color = Color.Green
                ZALDETEC_VA_chart.Series(2).BorderWidth = 2
                ZALDETEC_VA_chart.Series(2).Name = "kryg. ZugSp"

                ZALDETEC_VA_chart.Series.Add(CStr(3))
                ZALDETEC_VA_chart.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                ZALDETEC_VA_chart.Series(3).Color = Color.Red
                ZALDETEC_VA_chart.Series(3).BorderWidth = 2
                ZALDETEC_VA_chart.Series(3).Name = "ZugFR"

                ' Coefficients 1 to 5 of the read parameters are copied into a Double array for
                ' func_poly, and slot 0 stays 0.
                Dim zugf_para(5) As Double  'zugf Parameter
                For lo_zeile = 1 To 5
                    zugf_para(lo_zeile) = lo_Par_Doku(lo_zeile)
                Next

                Dim px As Double
                Dim py, py_Reserve As Double
                ' Same segments and 0.1 °C steps as the spline curve, so each reserve compares
                ' both curves at the same temperature.
                For lo_ZP = 2 To SPL_Size - 2
                    For lo_X_anteil = SPL_x(lo_ZP) To SPL_x(lo_ZP + 1) Step 0.1
                        lo_fakt_yp = AD_getCurvePoint(lo_ZP, lo_X_anteil, SPLFunk_Lambda, SPLFunk_Mü, SPL_x, SPL_y)
                        px = func_poly(4, lo_X_anteil, zugf_para)
                        ' The reserve is the spline strength minus the value func_poly gives at
                        ' that temperature.
                        py_Reserve = lo_fakt_yp - px

                        ' Example: a strength of 3.0 and a stress of 2.4 N/mm² give a reserve of
                        ' 0.6, so a red point and a green point at 2.4 are drawn. A stress of 3.5
                        ' gives -0.5, so only the green point is drawn. A stress of 4.5 gives
                        ' -1.5, so neither is drawn, and the green line stops just past the
                        ' crossing.
                        If py_Reserve >= 0 Then
                            ZALDETEC_VA_chart.Series(3).Points.AddXY(lo_X_anteil, py_Reserve)    ' Zugfreserve
                        End If
                        If py_Reserve >= -1 Then
                            ZALDETEC_VA_chart.Series(2).Points.AddXY(lo_X_anteil, px)    ' kryg. Zugsp.(Kriechgrenzlinie)
                        End If

                        ' The strict greater-than keeps the first temperature at which the largest
                        ' reserve occurs.
                        If py_Reserve > lo_Parameter_Diff_Max(2) Then
                            lo_Parameter_Diff_Max(2) = py_Reserve      ' maximum Zugfreserve
                            lo_Parameter_Diff_Max(1) = lo_X_anteil
                        End If

                    Next lo_X_anteil
                Next lo_ZP
                ' The reserve is rounded to 3 decimals and its temperature to 1, and these are
                ' exactly the values the page-2 reserve table prints.
                ZALDETEC_VA_VD(0, 3) = Math.Round(lo_Parameter_Diff_Max(2), 3)        'lf. Zeile, aktuelle Spalte
                ZALDETEC_VA_VD(0, 4) = Math.Round(lo_Parameter_Diff_Max(1), 1)        'lf. Zeile, aktuelle Spalte

                ZALDETEC_VA_chart.Series.Add(CStr(4))
                ZALDETEC_VA_chart.Series(4).ChartType = DataVisualization.Charting.SeriesChartType.Line
                ZALDETEC_VA_chart.Series(4).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot

                ZALDETEC_VA_chart.Series(4).Color = Color.Red
                ZALDETEC_VA_chart.Series(4).BorderWidth = 2
                ZALDETEC_VA_chart.Series(4).Name = "max. ZugFR"    'hier haben wir den Serienname = "max. ZugFR"

                ' Three points draw a dotted L shape: across from the axis minimum of -30 °C at
                ' the height of the maximum reserve to its temperature, then straight down to 0.
                ZALDETEC_VA_chart.Series(4).Points.AddXY(-30, lo_Parameter_Diff_Max(2))
                ZALDETEC_VA_chart.Series(4).Points.AddXY(lo_Parameter_Diff_Max(1), lo_Parameter_Diff_Max(2))
                ZALDETEC_VA_chart.Series(4).Points.AddXY(lo_Parameter_Diff_Max(1), 0)

            End If
        End If
    End Sub

End Module
