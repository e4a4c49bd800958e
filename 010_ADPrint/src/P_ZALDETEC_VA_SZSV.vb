Imports System.Drawing.Printing
Imports AD_0
Imports AD_Grafik.AD_Grafik_Tools

''' <summary>
''' Report of the indirect tensile tests (SZSV): cover page and the summary table of all specimens
''' from ZALDETEC_VA_VD. temp_index 1 = stiffness (TP Asphalt-StB Teil 26), 2 = fatigue (Teil 24).
''' ZALDETEC_VA_VD(0, 0) holds the specimen count, (0, 1) the series name, rows 1..n the summary
''' columns of VA_AWG_ZF_Erg.
''' </summary>
Module P_ZALDETEC_VA_SZSV
    Public ZALDETEC_VA_Logo As Bitmap
    ''' <summary>
    ''' Report kind set by the caller and read on every page. A value of 2 selects the fatigue
    ''' headings and table layout; any other value selects the stiffness layout.
    ''' </summary>
    Dim m_SZSV_Index As Integer
    ''' <summary>
    ''' Number of specimen rows already printed. It persists between PrintPage calls so each table
    ''' page resumes after the last row of the previous one. It is reset to 0 before the preview and
    ''' again after the last page or an error.
    ''' </summary>
    Dim m_SZSV_Zeile As Integer

    ''' <summary>
    ''' Fills F_Print_Main with the stored project and editor lines, the logo and the installed
    ''' printers, and shows it. The edited values are then written back into ZALDETEC_VA_Text, and a
    ''' maximized preview opens whose pages come from PrintPage_VA_SZSV.
    ''' </summary>
    Sub DruckRoutine_VA_SZSV(ByVal temp_index As Integer)

        Dim m_PrD As New PrintDocument
        Dim m_PrintText As String
        Dim m_Path As String
        Dim m_FileNumm As Integer
        Dim Text_Länge, Zeilen, Anfang As Integer
        Dim m_PF As New F_Print_Main()

        m_SZSV_Index = temp_index
        m_PrD.DocumentName = "DotNet-Dokument"

        ' Projekt
        m_PrintText = ""
        If ZALDETEC_VA_Text(1, 0) > 0 Then
            For punkt = 1 To ZALDETEC_VA_Text(1, 0)
                m_PrintText = m_PrintText & ZALDETEC_VA_Text(1, punkt) & vbCrLf
            Next
        End If
        m_PF.Text_Projekt.Text = m_PrintText
        ' Bearbeiter
        m_PrintText = ""
        If ZALDETEC_VA_Text(2, 0) > 0 Then
            For punkt = 1 To ZALDETEC_VA_Text(2, 0)
                m_PrintText = m_PrintText & ZALDETEC_VA_Text(2, punkt) & vbCrLf
            Next
        Else
            ' With no stored editor lines, the box is prefilled from the company address file in
            ' the settings folder, one file line per text line. If the file is missing, the box
            ' stays empty.
            m_Path = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
            If IO.File.Exists(m_Path) = True Then
                m_FileNumm = FreeFile()
                FileOpen(m_FileNumm, m_Path, OpenMode.Input)
                Do Until EOF(m_FileNumm)
                    m_PrintText = m_PrintText & LineInput(m_FileNumm) & vbCrLf
                Loop
                FileClose(m_FileNumm)
            End If
        End If
        m_PF.Text_Bearbeiter.Text = m_PrintText
        ' Logo
        m_Path = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        ' The checkbox can only be ticked when the logo file exists. Without it the checkbox is
        ' disabled and unchecked, so the cover page never asks for a logo that was not loaded.
        If IO.File.Exists(m_Path) = True Then
            m_PF.PicBox_Logo.Enabled = True
            m_PF.CheckBox_Logo.Checked = True
            Dim fs As New IO.FileStream(m_Path, IO.FileMode.Open, IO.FileAccess.Read)
            ' The stream image is copied into a new Bitmap before the stream is closed, so
            ' ZALDETEC_VA_Logo stays usable for the later page rendering.
            ZALDETEC_VA_Logo = New Bitmap(Bitmap.FromStream(fs))
            fs.Close()
            m_PF.PicBox_Logo.Image = AD_Grafik_AutoSizeImage(ZALDETEC_VA_Logo, 150, 150, False)
        Else
            m_PF.PicBox_Logo.Enabled = False
            m_PF.CheckBox_Logo.Enabled = False
            m_PF.CheckBox_Logo.Checked = False
        End If
        m_PF.TextDatum.Text = DateTime.Today
        For Each printer In PrinterSettings.InstalledPrinters
            m_PF.Combo_Printer_Auswahl.Items.Add(printer)
        Next
        ' Preselects the default printer of the new PrintDocument. Whatever entry is selected when
        ' the dialog closes is assigned back to the document.
        m_PF.Combo_Printer_Auswahl.SelectedItem = m_PrD.PrinterSettings.PrinterName

        m_PF.ShowDialog()

        m_PrD.PrinterSettings.PrinterName = m_PF.Combo_Printer_Auswahl.SelectedItem

        ' Text_Projekt und Text_Bearbeiter zeilenweise in ZALDETEC_VA_Text (1, ..) und (2, ..)
        For k = 1 To 2
            If k = 1 Then m_PrintText = m_PF.Text_Projekt.Text Else m_PrintText = m_PF.Text_Bearbeiter.Text
            Text_Länge = Len(m_PrintText)
            ' The count is reset first, so an empty text box leaves the block with zero lines.
            ZALDETEC_VA_Text(k, 0) = 0
            Zeilen = 0
            Anfang = 1
            For Zähler As Integer = 1 To Text_Länge
                If Mid(m_PrintText, Zähler, 1) = vbCr Then
                    Zeilen = Zeilen + 1
                    ZALDETEC_VA_Text(k, Zeilen) = Mid(m_PrintText, Anfang, Zähler - Anfang)
                    ZALDETEC_VA_Text(k, 0) = Zeilen
                    Anfang = Zähler + 2
                ElseIf Zähler >= Anfang Then
                    ZALDETEC_VA_Text(k, Zeilen + 1) = Mid(m_PrintText, Anfang, Text_Länge)
                    ZALDETEC_VA_Text(k, 0) = Zeilen + 1
                End If
            Next
        Next k

        ' Slot (0, 0) is the cover-page logo flag. It is 1 only when editor lines exist and the
        ' logo box is ticked.
        If ZALDETEC_VA_Text(2, 0) <> 0 And m_PF.CheckBox_Logo.Checked = True Then
            ZALDETEC_VA_Text(0, 0) = 1
        Else
            ZALDETEC_VA_Text(0, 0) = 0
        End If
        ' Slot (0, 1) carries the date text. An empty box is stored as 0, which the cover page
        ' compares against "0" to skip the date row.
        If m_PF.TextDatum.Text <> "" Then
            ZALDETEC_VA_Text(0, 1) = m_PF.TextDatum.Text
        Else
            ZALDETEC_VA_Text(0, 1) = 0
        End If
        ' Slot (0, 2) is printed vertically in the left margin of every page.
        ZALDETEC_VA_Text(0, 2) = ZALDETEC_Print_Code(0)
        m_PF.Close()

        Dim tmpPreviewDialog As New PrintPreviewDialog()
        ' Both counters start at 0, so the first PrintPage call draws the cover page and the table
        ' begins at specimen 1.
        m_AktPage = 0
        m_SZSV_Zeile = 0
        AddHandler m_PrD.PrintPage, AddressOf PrintPage_VA_SZSV
        tmpPreviewDialog.Document = m_PrD
        tmpPreviewDialog.WindowState = FormWindowState.Maximized
        tmpPreviewDialog.ShowDialog()
        m_PrD = Nothing

    End Sub

    ''' <summary>
    ''' Draws one page per call. Page 1 is the cover sheet; each later page holds up to 40 specimen
    ''' rows of the results table. Progress between calls lives in m_AktPage and m_SZSV_Zeile.
    ''' </summary>
    Public Sub PrintPage_VA_SZSV(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim TextStr As String
        Dim p As PointF
        Dim Spalten() As Integer
        Dim Breite() As Integer
        Dim x, y As Integer

        ' Any runtime error jumps to ENDE, which ends the document and resets both counters so a
        ' later preview starts from the cover page again.
        On Error GoTo ENDE

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' All coordinates below are in millimetres. The text area runs from x = 25 to 185.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim blackBrush As New SolidBrush(Drawing.Color.Black)
        Dim greyBrush As New SolidBrush(Drawing.Color.LightGray)
        Dim Font08 As New Font("Arial", 8)
        Dim Font10 As New Font("Arial", 10)
        Dim Font11b As New Font("Arial", 11, FontStyle.Bold)
        Dim Font12b As New Font("Arial", 12, FontStyle.Bold)
        Dim Font20b As New Font("Arial", 18, FontStyle.Bold)
        Dim fmtDirectionVertical As New StringFormat()
        fmtDirectionVertical.FormatFlags = StringFormatFlags.DirectionVertical
        Dim blackPenDotted As New Pen(Drawing.Color.Black, 0.1)

        ' Wasserzeichen
        Dim MyBitmap = New Bitmap(600, 800)
        ' Two rotated watermark bitmaps are built on every call. Only the one matching
        ' Prog_Liz_Art "E" or "B" is drawn; any other value prints no watermark.
        Dim MyGraphics As Graphics = Graphics.FromImage(MyBitmap)
        MyGraphics.RotateTransform(50)
        MyGraphics.DrawString("EDUCATIONAL VERSION", New Font("Arial", 50, FontStyle.Bold), Brushes.Gray, 65, 5)
        Dim MyBitmap2 = New Bitmap(600, 800)
        Dim MyGraphics2 As Graphics = Graphics.FromImage(MyBitmap2)
        MyGraphics2.RotateTransform(50)
        MyGraphics2.DrawString("BETA-TEST VERSION", New Font("Arial", 50, FontStyle.Bold), Brushes.Gray, New PointF(65, 5))

        Dim Kopf As String
        If m_SZSV_Index = 2 Then
            Kopf = "Versuchsauswertung nach TP Asphalt-StB Teil 24"
        Else
            Kopf = "Versuchsauswertung nach TP Asphalt-StB Teil 26"
        End If

        ' Incremented before drawing, so the header shows the number of the page being rendered.
        m_AktPage = m_AktPage + 1

        ' Seiteneinrichtung
        If Prog_Liz_Art = "E" Then e.Graphics.DrawImage(MyBitmap, 35, 50)
        If Prog_Liz_Art = "B" Then e.Graphics.DrawImage(MyBitmap2, 35, 50)
        e.Graphics.DrawLine(blackPenDotted, 20, 10, 20, 287)
        e.Graphics.DrawLine(blackPenDotted, 5, 148, 15, 148)
        e.Graphics.DrawString("ADtoPave 2025.02.004", Font08, blackBrush, New PointF(15, 250), fmtDirectionVertical)
        e.Graphics.DrawString(Prog_Liz_Nr, Font08, blackBrush, New PointF(12, 250), fmtDirectionVertical)
        e.Graphics.DrawString(ZALDETEC_VA_Text(0, 2), Font08, blackBrush, New PointF(9, 250), fmtDirectionVertical)
        e.Graphics.DrawLine(blackPenDotted, 25, 20, 185, 20)
        e.Graphics.DrawString("Seite " & m_AktPage, Font10, blackBrush, 170, 15)
        e.Graphics.DrawString(Kopf, Font10, blackBrush, 25, 15)

        If m_AktPage = 1 Then
            ' Deckblatt
            e.Graphics.DrawString("Ergebnisbericht zur Versuchsauswertung", Font20b, blackBrush, New PointF(25, 80))
            If m_SZSV_Index = 2 Then
                TextStr = "Spaltzug-Schwellversuch - Ermüdung"
            Else
                TextStr = "Spaltzug-Schwellversuch - Steifigkeit"
            End If
            e.Graphics.DrawString(TextStr, Font20b, blackBrush, New PointF(25, 88))
            e.Graphics.DrawString("Auswertungsserie: " & ZALDETEC_VA_VD(0, 1), Font12b, blackBrush, New PointF(25, 100))

            e.Graphics.DrawString("Projekt :", Font12b, blackBrush, New PointF(25, 150))
            For n = 1 To ZALDETEC_VA_Text(1, 0)
                e.Graphics.DrawString(ZALDETEC_VA_Text(1, n), Font12b, blackBrush, New PointF(60, 150 + (n - 1) * 6))
            Next
            e.Graphics.DrawString("Bearbeiter :", Font12b, blackBrush, New PointF(25, 200))
            ' The logo is fitted into a 30 mm box at (150, 200), keeping its aspect ratio: the
            ' longer side gets 30 mm and the shorter side 30 / c. Example: 300 × 100 px gives c =
            ' 3, so the rectangle is 30 × 10 mm.
            If ZALDETEC_VA_Text(0, 0) = 1 Then
                Dim c As Double
                If ZALDETEC_VA_Logo.Width >= ZALDETEC_VA_Logo.Height Then
                    c = ZALDETEC_VA_Logo.Width / ZALDETEC_VA_Logo.Height
                    e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, 200, 30, 30 / c))
                Else
                    c = ZALDETEC_VA_Logo.Height / ZALDETEC_VA_Logo.Width
                    e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, 200, 30 / c, 30))
                End If
            End If
            For n = 1 To ZALDETEC_VA_Text(2, 0)
                e.Graphics.DrawString(ZALDETEC_VA_Text(2, n), Font12b, blackBrush, New PointF(60, 200 + (n - 1) * 6))
            Next
            If ZALDETEC_VA_Text(0, 1) <> "0" Then
                e.Graphics.DrawString("Datum :", Font12b, blackBrush, New PointF(25, 250))
                e.Graphics.DrawString(ZALDETEC_VA_Text(0, 1), Font12b, blackBrush, New PointF(60, 250))
            End If
            ' The cover page always requests another page. With zero specimens, that page shows
            ' only the table header and then ends the document.
            e.HasMorePages = True
            Exit Sub
        End If

        ' Zusammenstellung der Ergebnisse, 40 Probekörper je Seite
        If m_SZSV_Index = 2 Then
            ' Spalten selects the ZALDETEC_VA_VD column for each table column, and Breite gives
            ' its width in mm. The fatigue widths sum to 160, so the table ends at x = 185, where
            ' the header rule ends.
            Spalten = {1, 2, 3, 7, 8, 12, 16, 18, 19, 22, 23}
            Breite = {22, 10, 10, 20, 14, 13, 13, 12, 16, 13, 17}
        Else
            Spalten = {1, 2, 3, 7, 8, 12, 16, 17, 18, 19, 22}
            Breite = {22, 10, 10, 20, 14, 13, 13, 10, 12, 16, 13}
        End If
        ' Headers and units are indexed with the same k as Spalten and Breite, so all four arrays
        ' must keep equal length and matching order. The fatigue layout drops μ and appends
        ' N_Makro.
        Dim Kopfzeile() As String = {"PK-Bez.", "T", "f", "LW-Bereich", "ΔF", "Δs(h)", "Δσ(h)", "μ", "ε(h)", "E-Modul", "δ"}
        Dim Einheit() As String = {"[-]", "[°C]", "[Hz]", "[-]", "[N]", "[mm]", "[N/mm²]", "[-]", "[‰]", "[N/mm²]", "[rad]"}
        If m_SZSV_Index = 2 Then
            Kopfzeile = {"PK-Bez.", "T", "f", "LW-Bereich", "ΔF", "Δs(h)", "Δσ(h)", "ε(h)", "E-Modul", "δ", "N_Makro"}
            Einheit = {"[-]", "[°C]", "[Hz]", "[-]", "[N]", "[mm]", "[N/mm²]", "[‰]", "[N/mm²]", "[rad]", "[-]"}
        End If

        e.Graphics.DrawString("Zusammenstellung der Ergebnisse", Font11b, blackBrush, New PointF(25, 25))
        y = 35
        x = 25
        ' The header row is 8 mm tall: grey fill, then frame, with the name in the upper half and
        ' the unit in the lower half.
        For k = 0 To Spalten.Length - 1
            e.Graphics.FillRectangle(greyBrush, New Rectangle(x, y, Breite(k), 8))
            e.Graphics.DrawRectangle(blackPenDotted, New Rectangle(x, y, Breite(k), 8))
            e.Graphics.DrawString(Kopfzeile(k), Font08, blackBrush, New PointF(x + 0.5, y + 0.5))
            e.Graphics.DrawString(Einheit(k), Font08, blackBrush, New PointF(x + 0.5, y + 4))
            x = x + Breite(k)
        Next
        y = y + 8
        Dim n_Seite As Integer = 0
        ' Rows are added until every specimen counted in ZALDETEC_VA_VD(0, 0) is printed or 40 are
        ' on this page. Forty 5 mm rows starting at y = 43 end at y = 243.
        Do While m_SZSV_Zeile < ZALDETEC_VA_VD(0, 0) And n_Seite < 40
            m_SZSV_Zeile = m_SZSV_Zeile + 1
            n_Seite = n_Seite + 1
            x = 25
            For k = 0 To Spalten.Length - 1
                e.Graphics.DrawRectangle(blackPenDotted, New Rectangle(x, y, Breite(k), 5))
                TextStr = ""
                ' A column beyond the array's second bound is left blank instead of being read.
                If Spalten(k) <= UBound(ZALDETEC_VA_VD, 2) Then
                    ' Column k = 0 (specimen name) is never rounded, even when numeric. Other
                    ' numeric cells are rounded to three decimals, and text is cut to 14
                    ' characters.
                    If IsNumeric(ZALDETEC_VA_VD(m_SZSV_Zeile, Spalten(k))) And k > 0 Then
                        TextStr = Math.Round(CDbl(ZALDETEC_VA_VD(m_SZSV_Zeile, Spalten(k))), 3)
                    Else
                        TextStr = Mid(CStr(ZALDETEC_VA_VD(m_SZSV_Zeile, Spalten(k))), 1, 14)
                    End If
                End If
                e.Graphics.DrawString(TextStr, Font08, blackBrush, New PointF(x + 0.5, y + 0.5))
                x = x + Breite(k)
            Next
            y = y + 5
        Loop

        ' Example: 95 specimens give 40 rows on page 2, 40 on page 3 and 15 on page 4. After the
        ' last row both counters reset for a later preview or print.
        If m_SZSV_Zeile < ZALDETEC_VA_VD(0, 0) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            m_AktPage = 0
            m_SZSV_Zeile = 0
        End If
        Exit Sub
ENDE:
        e.HasMorePages = False
        m_AktPage = 0
        m_SZSV_Zeile = 0

    End Sub

End Module
