Imports System.Drawing.Printing
Imports AD_0
Imports AD_Grafik.AD_Grafik_Tools

Module P_ZALDETEC_VA_PKDaten
    ''' <summary>
    ''' Module-level so that PrintPage_VA_PKDaten can draw it. It is loaded only when the logo file
    ''' exists, and it is drawn only when ZALDETEC_VA_Text(0, 0) is 1.
    ''' </summary>
    Public ZALDETEC_VA_Logo As Bitmap
    ''' <summary>
    ''' Builds the print job for the specimen data report in two phases around one modal dialog.
    ''' Before the dialog it fills F_Print_Main with the project text, the editor text (or the
    ''' company address file), the logo, today's date and the installed printers. After the dialog
    ''' it writes the edited values back into ZALDETEC_VA_Text. Column 0 of rows 1 and 2 holds the
    ''' line count and columns 1..n hold the lines. Row 0 holds the logo flag, the date and the
    ''' margin text. It then opens a maximized print preview driven by PrintPage_VA_PKDaten.
    ''' </summary>
    Sub DruckRoutine_VA_PKDaten()

        Dim m_PrD As PrintDocument
        Dim m_PS_Standard As String
        Dim m_PrintText As String
        Dim m_Path As String
        Dim m_FileNumm As Integer
        Dim m_Logo As Bitmap
        Dim Text_Länge As Integer
        Dim Zeilen As Integer
        Dim Anfang As Integer
        ' Dialog whose controls carry every editable value; all of them are read back only after
        ' ShowDialog returns.
        Dim m_PF As New F_Print_Main()                                  'Masterform

        ' Empty 150 x 150 bitmap, replaced below when a logo file is found.
        m_Logo = New Bitmap(150, 150)
        m_PrD = New PrintDocument
        m_PrD.DocumentName = "DotNet-Dokument"
        ' Print-Layout
        m_PrintText = ""
        ' Print-Layout Text_Projekt
        If ZALDETEC_VA_Text(1, 0) > 0 Then
            ' Column 0 holds the number of stored lines. Each line gets vbCrLf appended, so the
            ' text box always ends with a line break; the split after the dialog drops that
            ' trailing break again.
            For punkt = 1 To ZALDETEC_VA_Text(1, 0)
                m_PrintText = m_PrintText & ZALDETEC_VA_Text(1, punkt) & vbCrLf
            Next
        End If
        m_PF.Text_Projekt.Text = m_PrintText
        ' Print-Layout Text_Bearbeiter
        m_PrintText = ""
        If ZALDETEC_VA_Text(2, 0) > 0 Then
            For punkt = 1 To ZALDETEC_VA_Text(2, 0)
                m_PrintText = m_PrintText & ZALDETEC_VA_Text(2, punkt) & vbCrLf
            Next
        Else
            ' Used only when no editor lines are stored yet. If the address file is missing, the
            ' editor box stays empty.
            m_Path = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
            If IO.File.Exists(m_Path) = True Then
                ' Legacy VB file I/O: FreeFile hands out an unused file number, and FileClose
                ' releases it after the line-by-line read.
                m_FileNumm = FreeFile()
                m_PrintText = ""

                FileOpen(m_FileNumm, m_Path, OpenMode.Input)
                Do Until EOF(m_FileNumm)
                    m_PrintText = m_PrintText & LineInput(m_FileNumm) & vbCrLf
                Loop
                FileClose(m_FileNumm)
            End If
        End If
        m_PF.Text_Bearbeiter.Text = m_PrintText
        ' Print-Layout Logo
        m_Path = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        If IO.File.Exists(m_Path) = True Then
            m_PF.PicBox_Logo.Enabled = True
            m_PF.CheckBox_Logo.Checked = True
            ' Backslashes are turned into forward slashes before loading. The logo is loaded
            ' twice: m_Logo feeds the preview box, and the second, separate load stays in
            ' ZALDETEC_VA_Logo for printing.
            m_Logo = Bitmap.FromFile(m_Path.Replace("\", "/"))

            ZALDETEC_VA_Logo = Bitmap.FromFile(m_Path.Replace("\", "/"))

            ' The preview box receives the result of AD_Grafik_AutoSizeImage called with the 150 x
            ' 150 size.
            m_PF.PicBox_Logo.Image = AD_Grafik_AutoSizeImage(m_Logo, 150, 150, False)

        Else
            ' Without a logo file both controls are disabled and unchecked, so the logo flag
            ' written after the dialog ends up 0.
            m_PF.PicBox_Logo.Enabled = False
            m_PF.CheckBox_Logo.Enabled = False
            m_PF.CheckBox_Logo.Checked = False
        End If
        ' Print-Layout Datum
        m_PF.TextDatum.Text = DateTime.Today
        'Drucker Print-Layout
        For Each printer In PrinterSettings.InstalledPrinters
            ' Lists every installed printer by name. The next step preselects the printer a new
            ' PrintDocument starts with, which is the system default printer.
            m_PS_Standard = printer
            m_PF.Combo_Printer_Auswahl.Items.Add(m_PS_Standard)
        Next
        m_PF.Combo_Printer_Auswahl.SelectedItem = m_PrD.PrinterSettings.PrinterName


        ' Blocks until the user closes the dialog; everything below works on the values left in
        ' its controls.
        m_PF.ShowDialog()

        ' Werte in Variable übernehmen

        m_PrD.PrinterSettings.PrinterName = m_PF.Combo_Printer_Auswahl.SelectedItem

        ' Print-Layout Text_Projekt
        m_PrintText = m_PF.Text_Projekt.Text
        Text_Länge = Len(m_PrintText)
        If Text_Länge > 0 Then
            Zeilen = 0
            Anfang = 1
            For Zähler As Integer = 1 To Text_Länge
                If Mid(m_PrintText, Zähler, 1) = vbCr Then
                    Zeilen = Zeilen + 1
                    ZALDETEC_VA_Text(1, Zeilen) = Mid(m_PrintText, Anfang, Zähler - Anfang)
                    ZALDETEC_VA_Text(1, 0) = Zeilen
                    Anfang = Zähler + 2
                ElseIf Zähler >= Anfang Then
                    ZALDETEC_VA_Text(1, Zeilen + 1) = Mid(m_PrintText, Anfang, Text_Länge)
                    ZALDETEC_VA_Text(1, 0) = Zeilen + 1
                End If
            Next
        Else
            ' An empty box stores a line count of 0, and the page loop then draws nothing for this
            ' block.
            ZALDETEC_VA_Text(1, 0) = 0
        End If
        ' Print-Layout Text_Bearbeiter
        m_PrintText = m_PF.Text_Bearbeiter.Text
        ' Same split as for the project text, writing into row 2.
        Text_Länge = Len(m_PrintText)
        If Text_Länge > 0 Then
            Zeilen = 0
            Anfang = 1
            For Zähler As Integer = 1 To Text_Länge
                If Mid(m_PrintText, Zähler, 1) = vbCr Then
                    Zeilen = Zeilen + 1
                    ZALDETEC_VA_Text(2, Zeilen) = Mid(m_PrintText, Anfang, Zähler - Anfang)
                    ZALDETEC_VA_Text(2, 0) = Zeilen
                    Anfang = Zähler + 2
                ElseIf Zähler >= Anfang Then
                    ZALDETEC_VA_Text(2, Zeilen + 1) = Mid(m_PrintText, Anfang, Text_Länge)
                    ZALDETEC_VA_Text(2, 0) = Zeilen + 1
                End If
            Next
        Else
            ZALDETEC_VA_Text(2, 0) = 0
        End If

        ' Print-Layout-Logo

        If ZALDETEC_VA_Text(2, 0) = 0 Then
            ZALDETEC_VA_Text(0, 0) = 0
        Else
            If m_PF.CheckBox_Logo.Checked = True Then
                ZALDETEC_VA_Text(0, 0) = 1
            Else
                ZALDETEC_VA_Text(0, 0) = 0
            End If
        End If
        ' Print-Layout -_Datum
        If m_PF.TextDatum.Text <> "" Then
            ' The date is stored as entered text. An empty box stores 0, which the page routine
            ' compares against "0" to skip the date block.
            ZALDETEC_VA_Text(0, 1) = m_PF.TextDatum.Text
        Else
            ZALDETEC_VA_Text(0, 1) = 0
        End If

        ' The page routine prints this value vertically in the left margin of every page.
        ZALDETEC_VA_Text(0, 2) = ZALDETEC_Print_Code(0)
        ' Closed only after every control value has been copied out.
        m_PF.Close()

        Dim tmpPreviewDialog As New PrintPreviewDialog()

        tmpPreviewDialog.Document = m_PrD
        ' The page handler increments m_AktPage on each call, so it must start at 0 for the first
        ' call to draw page 1.
        m_AktPage = 0
        ' The handler is attached to the PrintDocument created in this call, so each job gets
        ' exactly one handler.
        AddHandler m_PrD.PrintPage, AddressOf PrintPage_VA_PKDaten
        tmpPreviewDialog.Document = m_PrD
        tmpPreviewDialog.WindowState = FormWindowState.Maximized
        ' The preview asks the handler for pages until HasMorePages is False. Printing from the
        ' preview renders again, which works because the handler resets its counters on the last
        ' page.
        tmpPreviewDialog.ShowDialog()
        m_PrD = Nothing

    End Sub

    ''' <summary>
    ''' Draws one page per call and keeps its position in shared state between calls. m_AktPage
    ''' counts pages; page 1 is the cover sheet and every later page is a rotated table page. In
    ''' ZALDETEC_VA_VD, (0,0) is the record count, (0,1) the current table page with 0 meaning not
    ''' started, and (0,2) the total number of table pages.
    ''' </summary>
    Public Sub PrintPage_VA_PKDaten(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim m_Text As String
        Dim TextStr As String

        ' On any error the counters are reset at ENDE. HasMorePages is set only after all drawing
        ' in a branch, so it stays False and the job ends.
        On Error GoTo ENDE

        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' From here on, all coordinates and sizes are in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.PageSettings.Landscape = False


        'Declare SolidBrushes (TextColor).
        Dim blackBrush As New SolidBrush(Drawing.Color.Black)
        Dim grayBrush As New SolidBrush(Drawing.Color.Gray)
        Dim greyBrush As New SolidBrush(Drawing.Color.LightGray)
        Dim whiteBrush As New SolidBrush(Drawing.Color.Black)

        'Declare font
        Dim Font08 As New Font("Arial", 8)
        Dim Font10 As New Font("Arial", 10)
        Dim Font11 As New Font("Arial", 11)
        Dim Font11b As New Font("Arial", 11, FontStyle.Bold)
        Dim Font12b As New Font("Arial", 12, FontStyle.Bold)
        Dim Font14b As New Font("Arial", 10, FontStyle.Bold)
        Dim Font20b As New Font("Arial", 18, FontStyle.Bold)

        ' Used for the three margin texts, which run vertically.
        Dim fmtDirectionVertical As New StringFormat()
        fmtDirectionVertical.FormatFlags = StringFormatFlags.DirectionVertical

        Dim fmtAlignmentCenter As New StringFormat()
        fmtAlignmentCenter.Alignment = StringAlignment.Center

        ' -----------------------------------------------------------------------------------------------
        ' Declare Pens  (Color, width).
        Dim blackPen As New Pen(Drawing.Color.Black)
        Dim grayPen As New Pen(Drawing.Color.Gray, 0.1)
        Dim blackPenDotted As New Pen(Drawing.Color.Black, 0.1)


        Dim Zeile_X As Single
        Dim Zeile_Y As Single
        Dim p As New PointF(1, 1)

        Dim myFont As New Font("Arial", 50, FontStyle.Bold)
        ' Watermark bitmaps are drawn off-page in bitmap pixels, rotated 50 degrees. They are
        ' built on every call but placed on the page only for licence types "E" or "B".
        Dim MyBitmap = New Bitmap(600, 800)
        Dim MyGraphics As Graphics = Graphics.FromImage(MyBitmap)
        Dim myText As String = "EDUCATIONAL VERSION"
        MyGraphics.RotateTransform(50)
        MyGraphics.DrawString(myText, myFont, Brushes.Gray, 65, 5)
        Dim myFont2 As New Font("Arial", 50, FontStyle.Bold)
        Dim MyBitmap2 = New Bitmap(600, 800)
        Dim MyGraphics2 As Graphics = Graphics.FromImage(MyBitmap2)
        Dim myText2 As String = "BETA-TEST VERSION"
        MyGraphics2.RotateTransform(50)
        p = New PointF(65, 5)
        MyGraphics2.DrawString(myText2, myFont2, Brushes.Gray, p)

        ' -----------------------------------------------------------------------------------------------
        m_AktPage = m_AktPage + 1
        ' Seitenauswahl
        Select Case m_AktPage
            Case 1

                ' ----------------------------
                m_Text = "Seite " & m_AktPage
                ' --------------------------
                ' Seiteneinrichtung
                '---------------------------
                ' Pagebase Einrichtung
                If Prog_Liz_Art = "E" Then
                    ' The watermark is chosen by the licence type; any other value prints none.
                    e.Graphics.DrawImage(MyBitmap, 35, 50)
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(MyBitmap2, 35, 50)
                End If
                ' A vertical margin line at x = 20 mm plus a short mark at half page height (148
                ' mm).
                e.Graphics.DrawLine(blackPenDotted, 20, 10, 20, 287)
                e.Graphics.DrawLine(blackPenDotted, 5, 148, 15, 148)
                ' Hinweis 
                Zeile_Y = 250
                Zeile_X = 15
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "ADtoPave 2025.02.004"
                ' Three vertical margin texts start at y = 250 and stand at x = 15, 12 and 9 mm.
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p, fmtDirectionVertical)
                ' Lizensnummer 
                Zeile_Y = 250
                Zeile_X = 12
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = Prog_Liz_Nr
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p, fmtDirectionVertical)
                ' Firmenname1 
                Zeile_Y = 250
                Zeile_X = 9
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p, fmtDirectionVertical)
                ' Kopfleiste
                e.Graphics.DrawLine(blackPenDotted, 25, 20, 185, 20)
                ' Header bar: the page number at the right and the report title at the left, above
                ' a line at y = 20.
                e.Graphics.DrawString(m_Text, Font10, blackBrush, 170, 15)
                e.Graphics.DrawString("Versuchsauswertung - Probekörperdaten", Font10, blackBrush, 25, 15)
                ' -----------------------------------------------------------------------------------------------
                ' Seiteneinrichtung Ende
                ' Headingline
                Dim yyy_Start As Integer
                Dim xxx_Start As Integer

                xxx_Start = 25
                yyy_Start = 80
                Zeile_X = xxx_Start
                Zeile_Y = yyy_Start
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "Versuchsauswertung - Probekörperdaten"
                e.Graphics.DrawString(TextStr, Font20b, blackBrush, p)
                ' -----------------------------------------------------------------------------------------------
                ' Daten
                Dim m_Text_Art As String
                xxx_Start = 25
                yyy_Start = 150
                Zeile_X = xxx_Start
                Zeile_Y = yyy_Start
                p = New PointF(Zeile_X, Zeile_Y)
                m_Text_Art = "Projekt :"
                e.Graphics.DrawString(m_Text_Art, Font12b, blackBrush, p)

                xxx_Start = 60
                ' Each project line sits 6 mm below the previous one, so line n is drawn at y =
                ' 150 + (n − 1) × 6.
                For Häufig = 1 To ZALDETEC_VA_Text(1, 0)
                    Zeile_X = xxx_Start
                    Zeile_Y = yyy_Start + (Häufig - 1) * 6
                    p = New PointF(Zeile_X, Zeile_Y)
                    TextStr = ZALDETEC_VA_Text(1, Häufig)
                    e.Graphics.DrawString(TextStr, Font12b, blackBrush, p)

                Next


                xxx_Start = 25
                yyy_Start = 200
                Zeile_X = xxx_Start
                Zeile_Y = yyy_Start
                p = New PointF(Zeile_X, Zeile_Y)
                m_Text_Art = "Bearbeiter :"
                e.Graphics.DrawString(m_Text_Art, Font12b, blackBrush, p)
                xxx_Start = 60
                ' Scales the logo to 30 mm on its longer side and keeps the aspect ratio. Example:
                ' a 300 × 150 logo gives c = 2 and a 30 × 15 mm rectangle at (150, 200). The
                ' Double size is converted to the Integer rectangle size.
                If ZALDETEC_VA_Text(0, 0) = 1 Then
                    Dim c As Double
                    If ZALDETEC_VA_Logo.Width >= ZALDETEC_VA_Logo.Height Then
                        c = (ZALDETEC_VA_Logo.Width) / (ZALDETEC_VA_Logo.Height)
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, yyy_Start, 30, 30 / c))
                    Else
                        c = ZALDETEC_VA_Logo.Height / ZALDETEC_VA_Logo.Width
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, yyy_Start, 30 / c, 30))
                    End If
                End If
                For Häufig = 1 To ZALDETEC_VA_Text(2, 0)
                    Zeile_X = xxx_Start
                    Zeile_Y = yyy_Start + (Häufig - 1) * 6
                    p = New PointF(Zeile_X, Zeile_Y)
                    TextStr = ZALDETEC_VA_Text(2, Häufig)
                    e.Graphics.DrawString(TextStr, Font12b, blackBrush, p)
                Next

                ' Compares against the text "0", which the setup stores when the date box was left
                ' empty.
                If ZALDETEC_VA_Text(0, 1) <> "0" Then
                    xxx_Start = 25
                    yyy_Start = 250
                    Zeile_X = xxx_Start
                    Zeile_Y = yyy_Start
                    p = New PointF(Zeile_X, Zeile_Y)
                    m_Text_Art = "Datum :"
                    e.Graphics.DrawString(m_Text_Art, Font12b, blackBrush, p)
                    xxx_Start = 60
                    Zeile_X = xxx_Start
                    p = New PointF(Zeile_X, Zeile_Y)
                    TextStr = ZALDETEC_VA_Text(0, 1)
                    e.Graphics.DrawString(TextStr, Font12b, blackBrush, p)

                End If


                ' ------------------------------------------------------------------



                e.HasMorePages = True

            Case Else
                ' ----------------------------
                m_Text = "Seite " & m_AktPage
                ' --------------------------
                ' Seiteneinrichtung
                '---------------------------
                ' Pagebase Einrichtung
                If Prog_Liz_Art = "E" Then
                    e.Graphics.DrawImage(MyBitmap, 35, 50)
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(MyBitmap2, 35, 50)
                End If
                e.Graphics.DrawLine(blackPenDotted, 20, 10, 20, 287)
                e.Graphics.DrawLine(blackPenDotted, 5, 148, 15, 148)
                ' Hinweis 
                Zeile_Y = 250
                Zeile_X = 15
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p, fmtDirectionVertical)
                ' Lizensnummer 
                Zeile_Y = 250
                Zeile_X = 12
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = Prog_Liz_Nr
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p, fmtDirectionVertical)
                ' Firmenname1 
                Zeile_Y = 250
                Zeile_X = 9
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p, fmtDirectionVertical)
                ' Kopfleiste
                e.Graphics.DrawLine(blackPenDotted, 25, 20, 185, 20)
                e.Graphics.DrawString(m_Text, Font10, blackBrush, 170, 15)
                e.Graphics.DrawString("Versuchsauswertung - Probekörperdaten", Font10, blackBrush, 25, 15)
                ' -----------------------------------------------------------------------------------------------
                ' Seiteneinrichtung Ende
                ' Tabellenüberschrift
                Dim yyy_Start As Integer
                Dim xxx_Start As Integer
                Dim Lange As Integer = 288  ' Start-Position
                Dim Breite As Integer = 24

                ' Moves the origin to (24, 288) and rotates by 270°, so a local point (x, y) lands
                ' at page (24 + y, 288 − x). The table therefore runs up the page from the bottom,
                ' in landscape.
                e.Graphics.TranslateTransform(Breite, Lange)
                e.Graphics.RotateTransform(270)
                xxx_Start = 1
                yyy_Start = 1
                ' Seitenanzahl der Tabelle
                Dim m_Anzahl As Long
                Dim m_Seiten As Integer
                ' Pagination is computed once, on the first table page: the number of pages is the
                ' record count divided by 35, rounded up. Example: 80 records give 2 remainder 10,
                ' so 3 pages. Up to 35 records, including 0, give 1 page. The table title is drawn
                ' only on this first page.
                If ZALDETEC_VA_VD(0, 1) = 0 Then
                    m_Anzahl = ZALDETEC_VA_VD(0, 0)
                    If m_Anzahl > 35 Then
                        m_Seiten = m_Anzahl \ 35
                        If m_Anzahl Mod 35 > 0 Then
                            m_Seiten = m_Seiten + 1
                        End If
                    Else
                        m_Seiten = 1
                    End If
                    ZALDETEC_VA_VD(0, 1) = 1
                    ZALDETEC_VA_VD(0, 2) = m_Seiten
                    Zeile_X = xxx_Start
                    Zeile_Y = yyy_Start
                    p = New PointF(Zeile_X, Zeile_Y)
                    TextStr = "Zusammenstellung der Probekörperdaten"
                    e.Graphics.DrawString(TextStr, Font11b, blackBrush, p)
                End If
                ' Column widths in mm, with index 0 unused. They sum to 262 mm, which fits the 288
                ' mm start position. inhalt_1 holds each column's name (column 1) and unit (column
                ' 2).
                Dim reihe_1(22) As Integer
                Dim inhalt_1(22, 2) As String
                Dim Referenz_Rect As Rectangle
                reihe_1(1) = 10
                reihe_1(2) = 25
                reihe_1(3) = 14
                reihe_1(4) = 14
                reihe_1(5) = 14
                reihe_1(6) = 10
                reihe_1(7) = 10
                reihe_1(8) = 10
                reihe_1(9) = 10
                reihe_1(10) = 15
                reihe_1(11) = 10
                reihe_1(12) = 10
                reihe_1(13) = 10
                reihe_1(14) = 10
                reihe_1(15) = 15
                reihe_1(16) = 14
                reihe_1(17) = 14
                reihe_1(18) = 8
                reihe_1(19) = 8
                reihe_1(20) = 8
                reihe_1(21) = 8
                reihe_1(22) = 15
                ' Height in mm of one data row and of one header text line.
                Dim reihe_H As Integer = 4
                inhalt_1(1, 1) = "Nr."
                inhalt_1(1, 2) = ""
                inhalt_1(2, 1) = "Pk.-Bez."
                inhalt_1(2, 2) = ""
                inhalt_1(3, 1) = "m_uW"
                inhalt_1(3, 2) = "[g]"
                inhalt_1(4, 1) = "m_N"
                inhalt_1(4, 2) = "[g]"
                inhalt_1(5, 1) = "m_T"
                inhalt_1(5, 2) = "[g]"
                inhalt_1(6, 1) = "d1"
                inhalt_1(6, 2) = "[mm]"
                inhalt_1(7, 1) = "d2"
                inhalt_1(7, 2) = "[mm]"
                inhalt_1(8, 1) = "d3"
                inhalt_1(8, 2) = "[mm]"
                inhalt_1(9, 1) = "d4"
                inhalt_1(9, 2) = "[mm]"
                inhalt_1(10, 1) = "d_mittel"
                inhalt_1(10, 2) = "[mm]"
                inhalt_1(11, 1) = "h1"
                inhalt_1(11, 2) = "[mm]"
                inhalt_1(12, 1) = "h2"
                inhalt_1(12, 2) = "[mm]"
                inhalt_1(13, 1) = "h3"
                inhalt_1(13, 2) = "[mm]"
                inhalt_1(14, 1) = "h4"
                inhalt_1(14, 2) = "[mm]"
                inhalt_1(15, 1) = "h_mittel"
                inhalt_1(15, 2) = "[mm]"
                inhalt_1(16, 1) = "ρ_bdim"
                inhalt_1(16, 2) = "[g/cm³]"
                inhalt_1(17, 1) = "ρ_bssd"
                inhalt_1(17, 2) = "[g/cm³]"
                inhalt_1(18, 1) = "γ_1"
                inhalt_1(18, 2) = "[°]"
                inhalt_1(19, 1) = "γ_2"
                inhalt_1(19, 2) = "[°]"
                inhalt_1(20, 1) = "γ_3"
                inhalt_1(20, 2) = "[°]"
                inhalt_1(21, 1) = "γ_4"
                inhalt_1(21, 2) = "[°]"
                inhalt_1(22, 1) = "γ_mittel"
                inhalt_1(22, 2) = "[°]"

                'Überschrift
                yyy_Start = yyy_Start + 8

                xxx_Start = 1

                ' Skips the "Nr." and "Pk.-Bez." columns (10 + 25). Each group header width equals
                ' the sum of the columns below it: mass 3 × 14 = 42, diameter 4 × 10 + 15 = 55,
                ' height 55, density 2 × 14 = 28, angles 4 × 8 + 15 = 47.
                xxx_Start = xxx_Start + 10 + 25

                Referenz_Rect = New Rectangle(xxx_Start, yyy_Start, 42, reihe_H + 1)
                e.Graphics.FillRectangle(greyBrush, Referenz_Rect)
                e.Graphics.DrawRectangle(blackPenDotted, Referenz_Rect)
                Zeile_X = xxx_Start + 1
                Zeile_Y = yyy_Start + 1
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "Bestimung der Masse"
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                xxx_Start = xxx_Start + 42
                Referenz_Rect = New Rectangle(xxx_Start, yyy_Start, 55, reihe_H + 1)
                e.Graphics.FillRectangle(greyBrush, Referenz_Rect)
                e.Graphics.DrawRectangle(blackPenDotted, Referenz_Rect)
                Zeile_X = xxx_Start + 1
                Zeile_Y = yyy_Start + 1
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "Geometrie" & " - " & "Durchmesser"
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                ' The next group starts at 133 = 78 + 55, written here as 40 + 15.
                xxx_Start = xxx_Start + 40 + 15
                Referenz_Rect = New Rectangle(xxx_Start, yyy_Start, 55, reihe_H + 1)
                e.Graphics.FillRectangle(greyBrush, Referenz_Rect)
                e.Graphics.DrawRectangle(blackPenDotted, Referenz_Rect)
                Zeile_X = xxx_Start + 1
                Zeile_Y = yyy_Start + 1
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "Geometrie - Höhe"
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                xxx_Start = xxx_Start + 40 + 15
                Referenz_Rect = New Rectangle(xxx_Start, yyy_Start, 28, reihe_H + 1)
                e.Graphics.FillRectangle(greyBrush, Referenz_Rect)
                e.Graphics.DrawRectangle(blackPenDotted, Referenz_Rect)
                Zeile_X = xxx_Start + 1
                Zeile_Y = yyy_Start + 1
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "Dichte"
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                xxx_Start = xxx_Start + 28
                Referenz_Rect = New Rectangle(xxx_Start, yyy_Start, 47, reihe_H + 1)
                e.Graphics.FillRectangle(greyBrush, Referenz_Rect)
                e.Graphics.DrawRectangle(blackPenDotted, Referenz_Rect)
                Zeile_X = xxx_Start + 1
                Zeile_Y = yyy_Start + 1
                p = New PointF(Zeile_X, Zeile_Y)
                TextStr = "Winkligkeit"
                e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                ' Erste Zeile
                xxx_Start = 1
                yyy_Start = yyy_Start + 5
                ' Column-name row: shaded boxes 8 mm high, so the unit line drawn 4 mm lower falls
                ' inside the same boxes.
                For i = 1 To 22
                    Referenz_Rect = New Rectangle(xxx_Start, yyy_Start, reihe_1(i), reihe_H * 2)
                    e.Graphics.FillRectangle(greyBrush, Referenz_Rect)
                    e.Graphics.DrawRectangle(blackPenDotted, Referenz_Rect)
                    Zeile_X = xxx_Start + 1
                    Zeile_Y = yyy_Start + 1
                    p = New PointF(Zeile_X, Zeile_Y)
                    TextStr = inhalt_1(i, 1)
                    e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                    xxx_Start = xxx_Start + reihe_1(i)
                Next
                xxx_Start = 1
                yyy_Start = yyy_Start + 4
                For i = 1 To 22
                    Zeile_X = xxx_Start + 1
                    Zeile_Y = yyy_Start + 1
                    p = New PointF(Zeile_X, Zeile_Y)
                    TextStr = inhalt_1(i, 2)
                    e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                    xxx_Start = xxx_Start + reihe_1(i)
                Next


                ' Inhalt
                Dim Häufig As Integer
                Dim Nr As Integer
                ' Only the last table page, where current equals total, can hold fewer than 35
                ' rows; it gets the remainder. Example: 80 records on page 3 give 80 − 2 × 35 = 10
                ' rows. With a single page, all records are listed, and with 0 records none are.
                If ZALDETEC_VA_VD(0, 1) = ZALDETEC_VA_VD(0, 2) Then
                    If ZALDETEC_VA_VD(0, 1) = 1 Then
                        Häufig = ZALDETEC_VA_VD(0, 0)
                    Else
                        Häufig = ZALDETEC_VA_VD(0, 0) - ((ZALDETEC_VA_VD(0, 1) - 1) * 35)
                    End If
                Else
                    Häufig = 35
                End If


                ' Row o is drawn at y = 18 + 4 × o in local units. The first row starts at 22,
                ' exactly where the 8 mm header boxes end.
                For o = 1 To Häufig


                    xxx_Start = 1
                    Lange = yyy_Start + (reihe_H * o)
                    ' The running number continues across pages. Example: row 1 on table page 2 is
                    ' record 36.
                    Nr = o + ((ZALDETEC_VA_VD(0, 1) - 1) * 35)
                    For x = 1 To 22
                        If x = 1 Then
                            Zeile_X = xxx_Start + 1
                            Zeile_Y = Lange + 1
                            p = New PointF(Zeile_X, Zeile_Y)
                            ' Column 1 shows the running number. Columns 2 to 22 show
                            ' ZALDETEC_VA_VD(Nr, 1..21), and the specimen name in column 2 is cut
                            ' to 10 characters.
                            TextStr = Nr
                        End If
                        If x > 1 Then
                            Zeile_X = xxx_Start + 1
                            Zeile_Y = Lange + 1
                            p = New PointF(Zeile_X, Zeile_Y)
                            If x = 2 Then
                                TextStr = Mid(ZALDETEC_VA_VD(Nr, (x - 1)), 1, 10)
                            Else
                                TextStr = ZALDETEC_VA_VD(Nr, (x - 1))
                            End If
                        End If
                        Referenz_Rect = New Rectangle(xxx_Start, Lange, reihe_1(x), reihe_H)
                        e.Graphics.DrawRectangle(blackPenDotted, Referenz_Rect)
                        e.Graphics.DrawString(TextStr, Font08, blackBrush, p)
                        xxx_Start = xxx_Start + reihe_1(x)
                    Next
                Next
                ' Clears the rotation so nothing drawn afterwards on this Graphics object inherits
                ' the rotated layout.
                e.Graphics.ResetTransform()
                ' The last table page ends the job and resets both counters, so a reprint from the
                ' preview starts again at the cover sheet and recomputes the pagination. Any other
                ' page advances the table page index.
                If ZALDETEC_VA_VD(0, 1) = ZALDETEC_VA_VD(0, 2) Then
                    e.HasMorePages = False
                    m_AktPage = 0
                    ZALDETEC_VA_VD(0, 1) = 0
                Else
                    e.HasMorePages = True
                    ZALDETEC_VA_VD(0, 1) = ZALDETEC_VA_VD(0, 1) + 1
                End If

        End Select
        Exit Sub
ENDE:
        ' The error path resets the same counters as a normal last page, so the next rendering
        ' starts from page 1.
        m_AktPage = 0
        ZALDETEC_VA_VD(0, 1) = 0
    End Sub


End Module
