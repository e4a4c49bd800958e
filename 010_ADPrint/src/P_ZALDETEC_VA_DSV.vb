' Builds a two-page print preview of a test-evaluation report. DruckRoutine_VA_DSV fills a
' settings dialog from ZALDETEC_VA_Text and from files in the settings folder, reads the edited
' project, editor, logo and date fields back into ZALDETEC_VA_Text and ZALDETEC_VA_Logo, and then
' opens a PrintPreviewDialog. The print engine calls PrintPage_VA_DSV once per page, and that
' handler reads only this module state plus ZALDETEC_VA_VD and the licence values, so all of them
' must be set before the preview opens. Page 1 is a cover sheet; page 2 renders ZALDETEC_VA_chart,
' rebuilt by ZALDETEC_VA_chart_ImKK_erstellen, into a bitmap and prints parameter and result
' tables beneath it. The shared counter m_AktPage must be 0 when a pass starts, and both routines
' reset it, so printing from the preview starts again at page 1.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0.Mod_0
Imports AD_0.Mod_4
Imports AD_DatVerw.SELMEVO_DatV
Imports AD_Grafik.AD_Grafik_Tools
Imports AD_1.Func_3

Module P_ZALDETEC_VA_DSV

    ''' <summary>
    ''' Module-wide chart that is never shown on a form. ZALDETEC_VA_chart_ImKK_erstellen clears and
    ''' refills it each time page 2 is drawn, and PrintPage_VA_DSV then copies it into a bitmap with
    ''' DrawToBitmap. Its Width and Height therefore set the pixel size of that bitmap.
    ''' </summary>
    Public ZALDETEC_VA_chart As New DataVisualization.Charting.Chart


    ''' <summary>
    ''' Set only by DruckRoutine_VA_DSV when the logo file exists, and read on page 1 only when flag
    ''' (0,0) is 1. Being module-level, it keeps a bitmap loaded by an earlier run even if the file
    ''' is later gone; the flag check is what decides whether it is printed.
    ''' </summary>
    Public ZALDETEC_VA_Logo As Bitmap
    ''' <summary>
    ''' ZALDETEC_VA_Text row 1 holds project lines and row 2 editor lines, each with the line count in
    ''' column 0. Row 0 holds the logo flag (0,0), the date (0,1) and the project code (0,2). All of
    ''' these are read back when the pages are printed.
    ''' </summary>
    Public Sub DruckRoutine_VA_DSV()
        ' The routine works in three stages: it pre-fills the dialog from stored text or settings
        ' files, shows the dialog modally, and then parses the dialog fields back into
        ' ZALDETEC_VA_Text before the preview opens. The print handler reads nothing from the
        ' dialog, which is closed by then, so every value it needs has to be copied out first.
        Dim myPrint_Form As New F_Print_Main
        ' A new PrintDocument starts with the default printer's settings. Its PrinterName is used
        ' further down to preselect that printer in the combo box.
        Dim m_printDocument As New Drawing.Printing.PrintDocument

        Dim printerName As String
        Dim temp_txt As String
        Dim temp_cnt As Object
        Dim temp_log_fnam As String
        Dim temp_file As Integer
        ' A 150×150 placeholder bitmap. It is replaced by the loaded logo file and only feeds the
        ' dialog's preview box.
        Dim temp_bmp As Bitmap = New Bitmap(150, 150)
        m_printDocument.DocumentName = "DotNet-Dokument"

        '********************************************************************************************
        '*** Einstellungen für die Printroutine berücksichtigen      ********************************
        '********************************************************************************************
        'Projekt
        temp_txt = ""
        ' The line count sits in column 0. With a count of 0 the project field opens empty. Each
        ' stored line is joined with vbNewLine, so the text always ends with a line break, and the
        ' parser below turns that back into the same count.
        If ZALDETEC_VA_Text(1, 0) > 0 Then
            For temp_cnt = 1 To ZALDETEC_VA_Text(1, 0)
                temp_txt = temp_txt & ZALDETEC_VA_Text(1, temp_cnt) & vbNewLine
            Next temp_cnt
        End If
        myPrint_Form.Text_Projekt.Text = temp_txt
        'Bearbeiter
        temp_txt = ""
        ' If no editor lines are stored yet, the field is pre-filled with the company address file
        ' from the settings folder, read line by line. If that file is missing, the field stays
        ' empty.
        If ZALDETEC_VA_Text(2, 0) > 0 Then
            For temp_cnt = 1 To ZALDETEC_VA_Text(2, 0)
                temp_txt = temp_txt & ZALDETEC_VA_Text(2, temp_cnt) & vbNewLine
            Next temp_cnt
        Else
            temp_log_fnam = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
            If System.IO.File.Exists(temp_log_fnam) Then
                ' FreeFile returns a file number not in use. FileClose below releases it, and it
                ' must run after the read loop so the number can be reused.
                temp_file = FreeFile()
                temp_txt = ""
                FileOpen(temp_file, temp_log_fnam, OpenMode.Input)
                Do Until EOF(temp_file)
                    temp_txt = temp_txt & LineInput(temp_file) & vbNewLine
                Loop
                FileClose(temp_file)
            End If

        End If
        myPrint_Form.Text_Bearbeiter.Text = temp_txt

        'Firmen-Logo'
        temp_log_fnam = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        ' Whether the logo file exists decides three things together: whether the checkbox can be
        ' used, whether ZALDETEC_VA_Logo is loaded, and whether the preview box shows an image.
        ' The image is loaded twice: temp_bmp is scaled into the 150×150 dialog box, and
        ' ZALDETEC_VA_Logo stays at full size for printing. Image.FromFile keeps the file open for
        ' as long as each image is alive.
        If System.IO.File.Exists(temp_log_fnam) Then
            myPrint_Form.PicBox_Logo.Enabled = True
            myPrint_Form.CheckBox_Logo.Checked = True
            temp_bmp = Bitmap.FromFile(temp_log_fnam.Replace("\", "/"))  'Laden des Bildes'
            ZALDETEC_VA_Logo = Bitmap.FromFile(temp_log_fnam.Replace("\", "/"))  'Laden des Bildes'
            myPrint_Form.PicBox_Logo.Image = AD_Grafik_AutoSizeImage(temp_bmp, 150, 150, False)  'Einpassen in Bildbox'
        Else
            ' Disabling and unchecking the checkbox here is what keeps flag (0,0) from becoming 1
            ' without a loaded logo.
            myPrint_Form.PicBox_Logo.Enabled = False
            myPrint_Form.CheckBox_Logo.Enabled = False
            myPrint_Form.CheckBox_Logo.Checked = False
        End If
        ' The date is assigned to a text box, so it is turned into a string in the current
        ' culture's short date format. That string is printed unchanged on page 1 unless the user
        ' edits or clears it.
        myPrint_Form.TextDatum.Text = Date.Today()

        'Printer-Auswahl'
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            'weitere Eigenschaften eines Druckers abfragen'
            myPrint_Form.Combo_Printer_Auswahl.Items.Add(strPrinter)
        Next
        ' Preselects the default printer in the list of installed printers. The combo box's
        ' selection is written back into the document after the dialog closes, so the user's
        ' choice decides which printer is used.
        myPrint_Form.Combo_Printer_Auswahl.SelectedItem = m_printDocument.PrinterSettings.PrinterName

        'Form anzeigen'
        myPrint_Form.ShowDialog()
        'Form ausgefüllt und alles entsprechend gelesen
        'und in Printtext ablegen

        m_printDocument.PrinterSettings.PrinterName = myPrint_Form.Combo_Printer_Auswahl.SelectedItem
        '****************************************************************
        '***         Daten Text-Übertragung
        '****************************************************************
        'Übertragung der Ausgabedaten Projekt
        temp_txt = myPrint_Form.Text_Projekt.Text

        ' temp_lft walks the characters of the dialog text and temp_j marks where the current line
        ' begins. The same parse is repeated for the editor text below and must stay identical to
        ' it.
        Dim temp_len, temp_lft As Integer
        ' Len of an empty text box is 0. That takes the Else branch and stores a line count of 0,
        ' so page 1 prints no lines for this section.
        temp_len = Len(temp_txt)
        If temp_len > 0 Then
            Dim temp_i As Integer
            Dim temp_j As Integer
            temp_i = 0
            temp_j = 1
            ' Splits the dialog text into lines at each CR. temp_j jumps two characters to skip CR
            ' and LF, so this assumes Windows line breaks. On every other character from temp_j on
            ' the remainder is written to the next slot, so the last line is kept even without a
            ' trailing line break, and a trailing line break adds no empty line.
            For temp_lft = 1 To temp_len
                If Mid(temp_txt, temp_lft, 1) = vbCr Then
                    temp_i = temp_i + 1
                    ' Worked case with "AB", CR, LF, "C" (length 5): at positions 1 and 2 slot 1
                    ' briefly holds the whole text. At position 3 (the CR) slot 1 becomes "AB" and
                    ' temp_j moves to 5. The LF at 4 is skipped because 4 < 5, and at 5 slot 2
                    ' gets "C", so the count ends at 2.
                    ZALDETEC_VA_Text(1, temp_i) = Mid(temp_txt, temp_j, temp_lft - temp_j)
                    ' The count is rewritten at every step, so it always matches the highest slot
                    ' filled. Slots above it may still hold lines from an earlier run, but every
                    ' reader loops only up to the count.
                    ZALDETEC_VA_Text(1, 0) = temp_i
                    temp_j = temp_lft + 2
                ElseIf temp_lft >= temp_j Then
                    ' Mid with length temp_len reaches past the end and returns the rest of the
                    ' text. The slot therefore holds the whole remainder until the next CR
                    ' overwrites it with the finished line.
                    ZALDETEC_VA_Text(1, temp_i + 1) = Mid(temp_txt, temp_j, temp_len)
                    ZALDETEC_VA_Text(1, 0) = temp_i + 1
                End If
            Next
        Else
            ' Stores a count of 0 for an empty project field, so the page 1 loop over row 1 draws
            ' nothing.
            ZALDETEC_VA_Text(1, 0) = 0
        End If
        'Übertragung der Ausgabedaten Bearbeiter
        temp_txt = myPrint_Form.Text_Bearbeiter.Text

        ' Same parse as for the project text, writing into row 2. The row 2 count also decides
        ' whether the logo flag below can be set.
        temp_len = Len(temp_txt)
        If temp_len > 0 Then
            Dim temp_i As Integer
            Dim temp_j As Integer
            temp_i = 0
            temp_j = 1
            For temp_lft = 1 To temp_len
                If Mid(temp_txt, temp_lft, 1) = vbCr Then
                    temp_i = temp_i + 1
                    ZALDETEC_VA_Text(2, temp_i) = Mid(temp_txt, temp_j, temp_lft - temp_j)
                    ZALDETEC_VA_Text(2, 0) = temp_i
                    temp_j = temp_lft + 2
                ElseIf temp_lft >= temp_j Then
                    ZALDETEC_VA_Text(2, temp_i + 1) = Mid(temp_txt, temp_j, temp_len)
                    ZALDETEC_VA_Text(2, 0) = temp_i + 1
                End If
            Next
        Else
            ZALDETEC_VA_Text(2, 0) = 0
        End If

        'Übertragung Firmen-Logo'
        If ZALDETEC_VA_Text(2, 0) = 0 Then
            ' With no editor lines, the logo flag is cleared even if the checkbox was ticked. The
            ' logo is therefore printed only next to a non-empty editor block.
            ZALDETEC_VA_Text(0, 0) = 0
        Else
            ' The checkbox can only be checked when the logo file existed and ZALDETEC_VA_Logo was
            ' loaded, so flag 1 guarantees a bitmap for the cover page.
            If myPrint_Form.CheckBox_Logo.Checked = True Then
                ZALDETEC_VA_Text(0, 0) = 1
            Else
                ZALDETEC_VA_Text(0, 0) = 0
            End If
        End If
        'Datum"
        If myPrint_Form.TextDatum.Text <> "" Then
            ' The date text is stored as typed, with no check of its format.
            ZALDETEC_VA_Text(0, 1) = myPrint_Form.TextDatum.Text
        Else
            ' An empty date field is stored as 0. Page 1 compares (0,1) with "0" and then leaves
            ' out the whole date row, so a date field that reads exactly "0" also hides the row.
            ZALDETEC_VA_Text(0, 1) = 0
        End If
        'Code
        ZALDETEC_VA_Text(0, 2) = ZALDETEC_Print_Code(0)

        'Printform entladen
        myPrint_Form.Close()
        '**********************************************************
        '*** Durchführung der Druck- und Print-Preview
        '**********************************************************

        Dim m_previewDialog As New PrintPreviewDialog With {
        .Document = m_printDocument       'define a PrintDocument
    }

        ' Must be 0 before the preview starts. PrintPage_VA_DSV adds 1 on entry and picks the page
        ' from the result, so 0 makes the first call draw page 1.
        m_AktPage = 0

        ' A fresh document is created on every call, so the handler is attached once per document.
        ' The preview dialog calls it once per page until HasMorePages is False, and it does so
        ' again for each print started from the preview.
        AddHandler m_printDocument.PrintPage, AddressOf PrintPage_VA_DSV   'VOR, Starten- aufrufen
        m_previewDialog.Document = m_printDocument       'define a PrintDocument
        m_previewDialog.WindowState = FormWindowState.Maximized
        ' Modal. The routine continues only after the preview window is closed, and by then every
        ' page pass has ended.
        m_previewDialog.ShowDialog()                     'Show the dialog

        m_printDocument = Nothing


    End Sub
    ''' <summary>
    ''' Draws one portrait page in millimetres per call. It adds 1 to m_AktPage and picks the page
    ''' from the result: 1 is the cover sheet built from ZALDETEC_VA_Text, and 2 is the results page
    ''' built from the chart and ZALDETEC_VA_VD. Page 1 sets HasMorePages so the engine calls again;
    ''' page 2 clears it and resets the counter. Any runtime error jumps to ErrH, which ends the
    ''' pass and leaves the page as drawn so far.
    ''' </summary>
    Public Sub PrintPage_VA_DSV(sender As Object, e As PrintPageEventArgs)
        Dim myPrint_Form As New F_ZALDETEC_VA_Formeln_
        On Error GoTo ErrH
        Dim TextPrintString As String
        Dim SeitePrintString As String
        'ABFRAGE, OB NICHT AUF BESTIMMTE WEISE GEDRUCKT WERDEN SOLL
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' From here on, every coordinate, size and pen width on the page is in millimetres from
        ' the top-left corner, while font sizes stay in points. A pen width of 0.1 is therefore a
        ' tenth of a millimetre, and Pen(Color.Black) is 1 mm wide.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.PageSettings.Landscape = False

        Dim temp_brush As New SolidBrush(Color.Black)
        Dim temp_brush_LkGrau As New SolidBrush(Color.Gray)
        Dim temp_brush_DkGrau As New SolidBrush(Color.LightGray)
        Dim temp_brush_Weiss As New SolidBrush(Color.Black)

        Dim temp_Font_7 As New Font("Arial", 8)        'füt ADTOPave
        Dim temp_Font_8 As New Font("Arial", 10)        'fuer normale texte in tablle und unten
        Dim temp_Font_10 As New Font("Arial", 11)       'fuer werte in den tabellen
        Dim temp_Font_11 As New Font("Arial", 11, FontStyle.Bold)       'fuer Überschriften
        Dim temp_Font_12 As New Font("Arial", 12, FontStyle.Bold)       'fuer Überschriften
        Dim temp_Font_14 As New Font("Arial", 10, FontStyle.Bold)            'für Tabellen-überschriften
        Dim temp_Font_20 As New Font("Arial", 18, FontStyle.Bold)       'fuer MAIN-Überschriften

        Dim temp_StringFormat As New StringFormat
        ' DirectionVertical makes text run top to bottom. It is used only for the stamp column in
        ' the left margin.
        temp_StringFormat.FormatFlags = StringFormatFlags.DirectionVertical

        Dim temp_StringFormat_nohy As New StringFormat
        temp_StringFormat_nohy.Alignment = StringAlignment.Center

        Dim temp_Pen_2 As New Pen(Color.Black)    'black = linie
        Dim temp_Pen_1 As New Pen(Color.Gray, 0.1)    'gray = raster
        Dim temp_Pen_0 As New Pen(Color.Black, 0.1)    'black = viertel-raster

        ' temp_Punkt is reused as the current drawing position for every string on the page.
        Dim temp_Punkt As New PointF(1, 1)
        '**********************************************************
        '*** Logo für INTERNE VERSION                            ***
        '**********************************************************
        'Fontdefinition
        Dim temp_Font_Pic_EV As New Font("Arial", 50, FontStyle.Bold)
        ' The watermark bitmaps are rebuilt on every page call but drawn only for licence types
        ' "E" and "B". DrawImage at a point uses the bitmap's resolution, so at 96 dpi the 600×800
        ' pixel image covers about 159×212 mm of the page.
        Dim image As Bitmap = New Bitmap(600, 800)
        Dim g As Graphics = Graphics.FromImage(image)
        Dim temp_print_string_ev As String = "EDUCATIONAL VERSION"
        ' RotateTransform(50) turns the bitmap's drawing coordinates 50 degrees clockwise about
        ' its top-left corner. The text therefore runs diagonally downward, and (65, 5) is
        ' measured along the rotated axes.
        g.RotateTransform(50)
        g.DrawString(temp_print_string_ev, temp_Font_Pic_EV, Brushes.Gray, 65, 5)
        '**********************************************************
        '*** Logo für BETA VERSION                            ***
        '**********************************************************
        'Fontdefinition
        Dim temp_Font_Pic_BV As New Font("Arial", 50, FontStyle.Bold)
        Dim image_BV As Bitmap = New Bitmap(600, 800)
        Dim g_bv As Graphics = Graphics.FromImage(image_BV)
        Dim temp_print_string_bv As String = "BETA-TEST VERSION"
        g_bv.RotateTransform(50)
        ' Same rotation and start point as the first watermark, so both texts sit in the same
        ' place on the page.
        temp_Punkt = New PointF(65, 5)
        g_bv.DrawString(temp_print_string_bv, temp_Font_Pic_BV, Brushes.Gray, temp_Punkt)
        '**********************************************************
        '*** Vorbereitung
        '**********************************************************
        'Seitennummer erhöhen
        m_AktPage = m_AktPage + 1
        'Druck
        Select Case m_AktPage
            ' Cover sheet. It ends with HasMorePages = True, so the engine always asks for page 2
            ' next.
            Case 1   'Anschreiben'
                'Textvorbereitung
                'Seitennummerierung'
                SeitePrintString = "Seite " & m_AktPage

                'Logo-DRUCK
                If Prog_Liz_Art = "E" Then
                    ' Drawn first so that all later text and lines lie on top of the watermark.
                    e.Graphics.DrawImage(image, 35, 50)    'Logo drucken
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(image_BV, 35, 50)    'Logo drucken
                End If
                '**********************************************************
                '*** Rahmen
                '**********************************************************
                e.Graphics.DrawLine(temp_Pen_0, 20, 10, 20, 287)  'senkrechter Rahmen eingabebereiche'
                ' A short tick at y = 148 mm in the margin to the left of the vertical frame line
                ' at x = 20 mm.
                e.Graphics.DrawLine(temp_Pen_0, 5, 148, 15, 148)  'waagerechter Rahmen zur Unterteilung der Rubriken'
                '**********************************************************
                '*** ADTOPave Standard Kenndaten
                '**********************************************************
                'ADtoPave
                temp_Punkt = New PointF(15, 250)
                ' The three vertical stamp strings sit in columns at x = 15, 12 and 9 mm, each
                ' starting at y = 250 mm and running down toward the page bottom. They are a fixed
                ' label, the licence number from Prog_Liz_Nr and the project code stored in (0,2).
                TextPrintString = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt, temp_StringFormat)
                'Lizenznummer'
                temp_Punkt = New PointF(12, 250)
                TextPrintString = Prog_Liz_Nr
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt, temp_StringFormat)
                'Projekt-Code
                temp_Punkt = New PointF(9, 250)
                TextPrintString = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt, temp_StringFormat)
                'HOCHZÄHLEN; SEITENNUMMER
                'Linie
                e.Graphics.DrawLine(temp_Pen_0, 25, 20, 185, 20)
                'Seitennummer
                e.Graphics.DrawString(SeitePrintString, temp_Font_8, temp_brush, 170, 15)

                ' A running header at y = 15 mm above the rule at y = 20 mm. It is repeated
                ' unchanged on page 2.
                e.Graphics.DrawString("Versuchsauswertung nach TP Asphalt-StB Teil 25 B1", temp_Font_8, temp_brush, 25, 15)
                '**********************************************************
                '*** Überschrift Main
                '**********************************************************
                Dim x, y As Integer
                x = 25

                y = 80
                temp_Punkt = New PointF(x, y)
                TextPrintString = "Ergebnisbericht zur Versuchsauswertung"
                e.Graphics.DrawString(TextPrintString, temp_Font_20, temp_brush, temp_Punkt)

                y = y + 8
                temp_Punkt = New PointF(x, y)
                TextPrintString = "nach der TP Asphalt-StB Teil 25 B1"
                e.Graphics.DrawString(TextPrintString, temp_Font_20, temp_brush, temp_Punkt)

                y = y + 8
                temp_Punkt = New PointF(x, y)
                TextPrintString = "Einaxialer Druck-Schwellversuch"
                e.Graphics.DrawString(TextPrintString, temp_Font_20, temp_brush, temp_Punkt)

                y = y + 8
                temp_Punkt = New PointF(x, y)
                TextPrintString = "Bestimmung des Verformungsverhaltens"
                e.Graphics.DrawString(TextPrintString, temp_Font_20, temp_brush, temp_Punkt)

                'Projekt-Rubrik'
                x = 25
                ' Project lines start at x = 60 mm and move down 6 mm per line: line k sits at 150
                ' + (k − 1) × 6. Nine lines reach y = 198, which is just above the editor heading
                ' at 200 mm.
                y = 150
                temp_Punkt = New PointF(x, y)
                TextPrintString = "Projekt :"
                e.Graphics.DrawString(TextPrintString, temp_Font_12, temp_brush, temp_Punkt)
                'Tabelle
                x = 60
                ' Loops up to the count in (1,0). A count of 0 means the loop body never runs.
                For temp_cnt = 1 To ZALDETEC_VA_Text(1, 0)
                    temp_Punkt = New PointF(x, y + (temp_cnt - 1) * 6)
                    TextPrintString = ZALDETEC_VA_Text(1, temp_cnt)
                    e.Graphics.DrawString(TextPrintString, temp_Font_12, temp_brush, temp_Punkt)
                Next temp_cnt
                'Bearbeiter-Rubrik'
                x = 25
                ' Editor lines use the same 6 mm spacing from y = 200 mm. Nine lines reach y =
                ' 248, which is above the date row at 250 mm.
                y = 200
                temp_Punkt = New PointF(x, y)
                TextPrintString = "Bearbeiter :"
                e.Graphics.DrawString(TextPrintString, temp_Font_12, temp_brush, temp_Punkt)
                'Tabelle
                x = 60
                'LOGO ausgeben, wenn vorhanden'
                If ZALDETEC_VA_Text(0, 0) = 1 Then
                    Dim aspect_ratio As Double
                    If ZALDETEC_VA_Logo.Width >= ZALDETEC_VA_Logo.Height Then
                        ' Logo box is 30 mm on the longer side and 30 divided by the ratio on the
                        ' other, in whole millimetres: 600×200 gives 3, so the box is 30×10 mm,
                        ' while 400×300 gives 1.33 and a 30×22 box.
                        aspect_ratio = ZALDETEC_VA_Logo.Width / ZALDETEC_VA_Logo.Height
                        ' The logo is stretched into the computed box at x = 150 mm, level with
                        ' the first editor line. Rectangle takes whole numbers, so 30 /
                        ' aspect_ratio is rounded when converted.
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, y, 30, 30 / aspect_ratio))
                    Else
                        ' Portrait logos use the same rule with width and height swapped: 200×400
                        ' gives a ratio of 2 and a 15×30 mm box.
                        aspect_ratio = ZALDETEC_VA_Logo.Height / ZALDETEC_VA_Logo.Width
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, y, 30 / aspect_ratio, 30))
                    End If

                End If
                ' Loops up to the count in (2,0), with the same layout as the project lines.
                For temp_cnt = 1 To ZALDETEC_VA_Text(2, 0)
                    temp_Punkt = New PointF(x, y + (temp_cnt - 1) * 6)
                    TextPrintString = ZALDETEC_VA_Text(2, temp_cnt)
                    e.Graphics.DrawString(TextPrintString, temp_Font_12, temp_brush, temp_Punkt)
                Next temp_cnt
                'DATUM und USER ausgeben, wenn USER-NAme vorhanden'
                If ZALDETEC_VA_Text(0, 1) <> "0" Then
                    'Datum-Rubrik'
                    x = 25
                    ' Reached only when (0,1) is not "0". DruckRoutine_VA_DSV stores "0" for an
                    ' empty date field.
                    y = 250
                    temp_Punkt = New PointF(x, y)
                    TextPrintString = "Datum :"
                    e.Graphics.DrawString(TextPrintString, temp_Font_12, temp_brush, temp_Punkt)
                    'Tabelle
                    x = 60
                    temp_Punkt = New PointF(x, y)
                    TextPrintString = ZALDETEC_VA_Text(0, 1)
                    e.Graphics.DrawString(TextPrintString, temp_Font_12, temp_brush, temp_Punkt)
                End If

                'WEITERE SEITE
                e.HasMorePages = True

            ' Results page. It closes the pass by clearing HasMorePages and resetting m_AktPage.
            Case 2   'Verzeichnis

                SeitePrintString = "Seite " & m_AktPage
                '*** ROLLEN TYP 2
                If Prog_Liz_Art = "E" Then
                    e.Graphics.DrawImage(image, 35, 50)    'Logo drucken
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(image_BV, 35, 50)    'Logo drucken
                End If
                ' Same frame and margin stamp as page 1. A change to that layout has to be made in
                ' both cases.
                e.Graphics.DrawLine(temp_Pen_0, 20, 10, 20, 287)  'senkrechter Rahmen eingabebereiche'
                e.Graphics.DrawLine(temp_Pen_0, 5, 148, 15, 148)  'waagerechter Rahmen zur Unterteilung der Rubriken'
                '**********************************************************
                '*** ADTOPave Standard Seitenfooter unten und Seitennummer
                '*** oben
                '**********************************************************
                'ADtoPave
                temp_Punkt = New PointF(15, 250)
                TextPrintString = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt, temp_StringFormat)
                'Lizenznummer'
                temp_Punkt = New PointF(12, 250)
                TextPrintString = Prog_Liz_Nr
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt, temp_StringFormat)
                'Projekt-Code
                temp_Punkt = New PointF(9, 250)
                TextPrintString = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt, temp_StringFormat)
                'HOCHZÄHLEN; SEITENNUMMER
                'Linie
                e.Graphics.DrawLine(temp_Pen_0, 25, 20, 185, 20)
                'Seitennummer
                e.Graphics.DrawString(SeitePrintString, temp_Font_8, temp_brush, 170, 15)

                e.Graphics.DrawString("Versuchsauswertung nach TP Asphalt-StB Teil 25 B1", temp_Font_8, temp_brush, 25, 15)
                '###############################################################################
                '##  RECHTECK
                Dim temp_Rect As New Rectangle
                '##  DESIGN-PARAMETER
                Dim x As Integer
                Dim y As Integer
                '##  PUNKT-VARIABLE
                x = 25
                ' Vertical layout of this page: heading at 25 mm, chart caption at 35 mm, chart
                ' from 45 mm, 71 mm tall, and the parameter table title at 45 + 75 = 120 mm.
                y = 25
                temp_Punkt = New PointF(x, y)
                TextPrintString = "1- Ergebnisdarstellung"
                e.Graphics.DrawString(TextPrintString, temp_Font_11, temp_brush, temp_Punkt)

                y = y + 10
                temp_Punkt = New PointF(25, y)
                TextPrintString = "Dehnungsrate ε* [‰/N *10^-4]"
                e.Graphics.DrawString(TextPrintString, temp_Font_14, temp_brush, temp_Punkt)

                'CHART Parameter eintragen
                ZALDETEC_VA_chart.BorderlineDashStyle = ChartDashStyle.Solid
                ' These pixel sizes become the bitmap size. The bitmap is then drawn into a 170×71
                ' mm box, and 1200/500 = 2.4 is close to 170/71 ≈ 2.39, so the chart is barely
                ' distorted. The 16 pt chart fonts shrink with the scaling.
                ZALDETEC_VA_chart.Width = 1200
                ZALDETEC_VA_chart.Height = 500
                '*** CHart erstellung
                Dim temp_Para_ImKK_PK(1, 6) As Double
                ' The array is passed ByRef and the callee ReDims it to one row per specimen.
                ' After the call, row k holds the six parameters read for specimen k, or zeros.
                Call ZALDETEC_VA_chart_ImKK_erstellen(temp_Para_ImKK_PK)

                Dim pic_temp1 As New Bitmap(ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height)
                ' Renders the chart control off screen into the bitmap, using the series just
                ' rebuilt.
                ZALDETEC_VA_chart.DrawToBitmap(pic_temp1, New Rectangle(0, 0, ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height))
                x = 25
                y = y + 10
                ' Spans x = 25 to 195 mm, the same width as the header rule.
                e.Graphics.DrawImage(pic_temp1, New Rectangle(x, y, 170, 71))

                '*** TABELLE mit anzeige von parametern
                Dim temp_tabButt As Integer
                Dim temp_tabWidth(6) As Integer
                Dim temp_tabHead_1(6) As String
                Dim temp_tabHead_2(5) As String
                ' Every table row on this page is 4 mm tall. The six parameter columns add up to
                ' 130 mm, running from x = 25 to 155 mm.
                temp_tabButt = 4
                'überschrift
                y = y + 75
                x = 25
                temp_tabHead_1(1) = "Probekörper"
                temp_tabHead_1(2) = "a"
                temp_tabHead_1(3) = "b"
                temp_tabHead_1(4) = "k"
                temp_tabHead_1(5) = "c"
                temp_tabHead_1(6) = "d"
                temp_tabWidth(1) = 30
                temp_tabWidth(2) = 20
                temp_tabWidth(3) = 20
                temp_tabWidth(4) = 20
                temp_tabWidth(5) = 20
                temp_tabWidth(6) = 20
                '**** Überschrift drucken
                temp_Punkt = New PointF(25, y)
                TextPrintString = "Parameter der Regressionsfunktion"
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)

                y = y + 5
                Dim temp_y_start As Integer
                ' Holds the header row's top for now. The row loop below overwrites it, and the
                ' next table then starts from its final value.
                temp_y_start = y
                'header
                For temp_cnt_2 = 1 To 6
                    ' Header cells are filled grey and outlined. x moves right by each column's
                    ' width, so the cells touch without gaps.
                    temp_Rect = New Rectangle(x, y, temp_tabWidth(temp_cnt_2), temp_tabButt)
                    e.Graphics.FillRectangle(temp_brush_DkGrau, temp_Rect)
                    e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)
                    temp_Punkt = New PointF(x + 1, y + 1)
                    TextPrintString = temp_tabHead_1(temp_cnt_2)
                    e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)
                    'neue startposition anlegen'
                    x = x + temp_tabWidth(temp_cnt_2)
                Next temp_cnt_2
                'TABELLE mit Inhalt füllen

                For temp_cnt_1 = 1 To ZALDETEC_VA_VD(0, 0)
                    x = 25
                    ' Row k is drawn at y + 4 × k, directly under the header row at y. With three
                    ' specimens the rows sit at y + 4, y + 8 and y + 12, and temp_y_start ends at
                    ' the top of the last row.
                    temp_y_start = y + temp_tabButt * temp_cnt_1

                    For temp_cnt_2 = 1 To 6
                        temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(temp_cnt_2), temp_tabButt)
                        e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)

                        If temp_cnt_2 = 1 Then
                            ' Column 1 shows the specimen name from ZALDETEC_VA_VD column 1. Columns
                            ' 2–6 show parameters 1–5, so the sixth parameter is not printed.
                            TextPrintString = ZALDETEC_VA_VD(temp_cnt_1, temp_cnt_2)
                        End If

                        If temp_cnt_2 > 1 Then
                            ' A parameter of exactly 0 is printed as an empty cell. The chart
                            ' builder stores all zeros for a specimen whose first read parameter
                            ' is 0, so such a specimen shows a name and five blank cells.
                            If Not temp_Para_ImKK_PK(temp_cnt_1, temp_cnt_2 - 1) = 0 Then
                                Dim temp_dbl_help1 As Double
                                temp_dbl_help1 = temp_Para_ImKK_PK(temp_cnt_1, temp_cnt_2 - 1)
                                ' Assigning a Double to a String gives its full-precision text in
                                ' the current culture, not rounded like the "n3" averages at the
                                ' bottom of the page.
                                TextPrintString = temp_dbl_help1
                            Else
                                TextPrintString = ""
                            End If
                        End If
                        temp_Punkt = New PointF(x + 1, temp_y_start + 1)
                        e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)
                        'neue startposition anlegen'
                        x = x + temp_tabWidth(temp_cnt_2)
                    Next temp_cnt_2
                Next temp_cnt_1
                '*** TABELLE mit Einzelergebnissen
                y = temp_y_start
                ' The line above set y to the top of the last parameter row (or to the header row
                ' when there are no specimens), so the next title at y + 10 clears that row by 6
                ' mm. ReDim without Preserve empties the arrays, which are then reused with new
                ' meanings. Width 1 is the label column, 2 the unit column and 3 each specimen
                ' column.
                ReDim temp_tabWidth(3)
                ReDim temp_tabHead_1(13)
                ReDim temp_tabHead_2(13)
                ' Index 0 holds the table title, not a row heading. The 13 rows use indices 1 to
                ' 13.
                temp_tabHead_1(0) = "Zusammenfassung Einzelergebnisse"
                temp_tabHead_1(1) = "PK-Bez."
                temp_tabHead_2(1) = "[-]"
                temp_tabHead_1(2) = "PK.-Höhe"
                temp_tabHead_2(2) = "[mm]"
                temp_tabHead_1(3) = "PK.-Durchm."
                temp_tabHead_2(3) = "[mm]"
                temp_tabHead_1(4) = "Raumdichte"
                temp_tabHead_2(4) = "[-g/cm³]"
                temp_tabHead_1(5) = "T"
                temp_tabHead_2(5) = "[°C]"

                temp_tabHead_1(6) = "σ(u)"
                temp_tabHead_2(6) = "[N/mm²]"
                temp_tabHead_1(7) = "σ(o)"
                temp_tabHead_2(7) = "[N/mm²]"
                temp_tabHead_1(8) = "N(Ende)"
                temp_tabHead_2(8) = "[-]"
                temp_tabHead_1(9) = "N(WP)"
                temp_tabHead_2(9) = "[-]"

                temp_tabHead_1(10) = "ε(WP)"
                temp_tabHead_2(10) = "[‰]"
                temp_tabHead_1(11) = "ε*(WP)"
                temp_tabHead_2(11) = "[‰/N *10^-4]"

                temp_tabHead_1(12) = "ε(Ende)"
                temp_tabHead_2(12) = "[‰]"
                temp_tabHead_1(13) = "ε*(Ende)"
                temp_tabHead_2(13) = "[‰/N *10^-4]"

                temp_tabWidth(1) = 30
                temp_tabWidth(2) = 20
                temp_tabWidth(3) = 20

                temp_tabButt = 4
                'überschrift
                y = y + 10
                x = 25
                '**** Überschrift drucken
                temp_Punkt = New PointF(25, y)
                TextPrintString = temp_tabHead_1(0)
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)

                y = y + 5
                temp_y_start = y
                'header
                Dim temp_cnt_3 As Object
                ' This table is transposed: the 13 quantities are rows 4 mm apart, and each
                ' specimen gets its own 20 mm column. The label column therefore runs from y down
                ' to y + 52 mm.
                For temp_cnt_2 = 1 To 13
                    temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(1), temp_tabButt)
                    e.Graphics.FillRectangle(temp_brush_DkGrau, temp_Rect)
                    e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)
                    temp_Punkt = New PointF(x + 1, temp_y_start + 1)
                    TextPrintString = temp_tabHead_1(temp_cnt_2)
                    e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)
                    'neue startposition anlegen'
                    temp_y_start = temp_y_start + temp_tabButt
                Next temp_cnt_2

                temp_y_start = y
                ' The unit column starts at x = 25 + 30 = 55 mm and uses the same 13 row
                ' positions, because temp_y_start is reset to y.
                x = x + temp_tabWidth(1)
                For temp_cnt_2 = 1 To 13
                    temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(2), temp_tabButt)
                    e.Graphics.FillRectangle(temp_brush_DkGrau, temp_Rect)
                    e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)
                    temp_Punkt = New PointF(x + 1, temp_y_start + 1)
                    TextPrintString = temp_tabHead_2(temp_cnt_2)
                    e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)
                    'neue startposition anlegen'
                    temp_y_start = temp_y_start + temp_tabButt
                Next temp_cnt_2

                'TABELLE mit Inhalt füllen


                For temp_cnt_1 = 1 To ZALDETEC_VA_VD(0, 0)

                    temp_y_start = y
                    ' The first specimen column starts after the unit column, and every later one
                    ' after the previous specimen column. Both widths are 20 mm, so three
                    ' specimens land at x = 75, 95 and 115 mm.
                    If temp_cnt_1 = 1 Then
                        x = x + temp_tabWidth(2)
                    Else
                        x = x + temp_tabWidth(3)
                    End If

                    For temp_cnt_2 = 1 To 13
                        ' Value cells are outlined but not filled, so they stand apart from the
                        ' grey label and unit columns.
                        temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(3), temp_tabButt)
                        e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)

                        temp_Punkt = New PointF(x + 1, temp_y_start + 1)
                        ' ZALDETEC_VA_VD columns 1–13 must stay in the same order as the 13 header rows
                        ' above.
                        TextPrintString = ZALDETEC_VA_VD(temp_cnt_1, temp_cnt_2)
                        ' Each specimen column is drawn from the same top y, so row r of every
                        ' column lines up with header row r.
                        e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)
                        'neue startposition anlegen'
                        temp_y_start = temp_y_start + temp_tabButt
                    Next temp_cnt_2
                Next temp_cnt_1

                '*** TABELLE mit Einzelergebnissen Dehnung und Dehnungsrate
                y = temp_y_start + 15
                ' After the value loop (or the unit loop when there are no specimens),
                ' temp_y_start is y + 52. This next title therefore sits 67 mm below the top of
                ' the results table.
                x = 25

                temp_Punkt = New PointF(25, y)
                TextPrintString = "Dehnung und Dehnungsrate"
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)

                '*** TABELLE mit Einzelergebnissen
                temp_tabHead_1(1) = "Dehnung ε"
                ' Only entries 1 and 2 are overwritten. The remaining entries still hold the
                ' previous table's headings, but the two-row loops below never read them.
                temp_tabHead_2(1) = "[‰]"
                temp_tabHead_1(2) = "Dehnungsrate ε*"
                temp_tabHead_2(2) = "[‰/N *10^-4]"

                y = y + 5
                temp_y_start = y
                'header
                For temp_cnt_2 = 1 To 2
                    temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(1), temp_tabButt)
                    e.Graphics.FillRectangle(temp_brush_DkGrau, temp_Rect)
                    e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)
                    temp_Punkt = New PointF(x + 1, temp_y_start + 1)
                    TextPrintString = temp_tabHead_1(temp_cnt_2)
                    e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)
                    'neue startposition anlegen'
                    temp_y_start = temp_y_start + temp_tabButt
                Next temp_cnt_2

                temp_y_start = y
                x = x + temp_tabWidth(1)
                For temp_cnt_2 = 1 To 2
                    temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(2), temp_tabButt)
                    e.Graphics.FillRectangle(temp_brush_DkGrau, temp_Rect)
                    e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)
                    temp_Punkt = New PointF(x + 1, temp_y_start + 1)
                    TextPrintString = temp_tabHead_2(temp_cnt_2)
                    e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)
                    'neue startposition anlegen'
                    temp_y_start = temp_y_start + temp_tabButt
                Next temp_cnt_2

                'TABELLE mit Inhalt füllen


                temp_y_start = y
                x = x + temp_tabWidth(2)
                ' The single value column starts at x = 25 + 30 + 20 = 75 mm. Its first cell holds
                ' the mean strain and the cell below it the mean strain rate.
                temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(3), temp_tabButt)
                e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)

                temp_Punkt = New PointF(x + 1, temp_y_start + 1)

                Dim temp_dbl_help As Double = 0

                ' Averages over all specimens. Each one contributes column 12 (ε(Ende) in the
                ' table above) when that cell is set, and otherwise column 10 (ε(WP)). With two
                ' specimens giving 2.0 from column 10 and 3.0 from column 12, the mean is 2.500.
                For temp_cnt_3 = 1 To ZALDETEC_VA_VD(0, 0)
                    ' Comparing with Nothing is true for an unset entry; for a String it is also
                    ' true for the empty string.
                    If ZALDETEC_VA_VD(temp_cnt_3, 12) = Nothing Then
                        temp_dbl_help = temp_dbl_help + ZALDETEC_VA_VD(temp_cnt_3, 10)
                    Else
                        temp_dbl_help = temp_dbl_help + ZALDETEC_VA_VD(temp_cnt_3, 12)
                    End If
                Next temp_cnt_3
                ' With no specimens this divides 0 by 0. For a Double that gives NaN, not an
                ' error, and the cell prints that result.
                temp_dbl_help = temp_dbl_help / ZALDETEC_VA_VD(0, 0)
                ' "n3" gives three decimals with digit grouping in the current culture.
                TextPrintString = temp_dbl_help.ToString("n3")
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)


                temp_y_start = temp_y_start + temp_tabButt
                temp_Rect = New Rectangle(x, temp_y_start, temp_tabWidth(3), temp_tabButt)
                e.Graphics.DrawRectangle(temp_Pen_0, temp_Rect)

                temp_Punkt = New PointF(x + 1, temp_y_start + 1)

                temp_dbl_help = 0

                ' Same averaging for the strain rate: column 13 (ε*(Ende)) when set, otherwise
                ' column 11 (ε*(WP)).
                For temp_cnt_3 = 1 To ZALDETEC_VA_VD(0, 0)
                    If ZALDETEC_VA_VD(temp_cnt_3, 13) = Nothing Then
                        temp_dbl_help = temp_dbl_help + ZALDETEC_VA_VD(temp_cnt_3, 11)
                    Else
                        temp_dbl_help = temp_dbl_help + ZALDETEC_VA_VD(temp_cnt_3, 13)
                    End If
                Next temp_cnt_3

                temp_dbl_help = temp_dbl_help / ZALDETEC_VA_VD(0, 0)
                TextPrintString = temp_dbl_help.ToString("n3")
                e.Graphics.DrawString(TextPrintString, temp_Font_7, temp_brush, temp_Punkt)

                'Transformation zurücksetzen
                e.Graphics.ResetTransform()
                'WEITERE SEITE
                e.HasMorePages = False
                ' Resetting here lets a print started from the preview, or a later preview, begin
                ' again at page 1.
                m_AktPage = 0


        End Select

        ' Leaves before the error label, so the normal path never runs the ErrH reset.
        Exit Sub

ErrH:
        ' HasMorePages is set to True only at the very end of page 1. An error on either page
        ' therefore ends the pass with the partly drawn page, and the reset lets the next pass
        ' start at page 1.
        m_AktPage = 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rebuilds ZALDETEC_VA_chart from scratch. For each specimen it calls VA_AWG_DSV_ErgE_einlesen
    ''' to get a measured point table and a six-value parameter set, copies the parameters into the
    ''' caller's array, and adds up to four series. These are measured strain (solid) and the
    ''' func_DSV curve (dashed) on the primary axis, and measured rate (solid) and the numeric slope
    ''' of func_DSV (dotted) on the secondary axis. The two func_DSV series are added only when the
    ''' first parameter is not 0. A read error jumps to temp_exitsub, keeping the series added so
    ''' far and skipping the x-axis maximum.
    ''' </summary>
    Public Sub ZALDETEC_VA_chart_ImKK_erstellen(ByRef temp_Para_ImKK_PK(,) As Double)
        Dim temp_clr As Color
        Dim temp_Achse_Help(2) As Double
        Dim temp_cnt_klass As Integer
        Dim temp_cnt As Integer
        Dim temp_anz_PK As Integer
        Dim temp_error As Integer
        Dim temp_err_txt As String
        ' Filled by VA_AWG_DSV_ErgE_einlesen. The loops below read the point count from (0,0), and
        ' for each row the cycle count from column 1, the strain from column 2 and the rate from
        ' column 3.
        Dim temp_Para_ImKK(1, 2) As Double
        ' Entries 1 to 6 are copied into the caller's array and passed to func_DSV. Entry 1 being
        ' 0 means no fitted curves are drawn.
        Dim temp_Para_PK(6) As Double
        Dim temp_int_help As Integer         'zähler für temp_chart serien punkte
        '*********************************************************************
        '*** Löschen der Elemente
        '*********************************************************************
        If ZALDETEC_VA_chart.ChartAreas.Count > 0 Then
            'ersten Serien-Eintrag löschen'
            ZALDETEC_VA_chart.Series.Clear()
            'ersten Bereichs-Eintrag löschen
            ZALDETEC_VA_chart.ChartAreas.Clear()
            'ersten Legende-Eintrag löschen
            ZALDETEC_VA_chart.Legends.Clear()
        End If
        '*********************************************************************
        '*** Definition CHART-AREA
        '*********************************************************************
        'Bereich definieren ohne Namen
        ZALDETEC_VA_chart.ChartAreas.Add(0)
        'Bereich 1 (Index = 0): position und grösse im chart anzeigebereich
        ZALDETEC_VA_chart.ChartAreas(0).Position.X = 0
        ' Position values are percentages of the chart. The plot area fills the full height and
        ' the left 70 %, which leaves the right 30 % for the legend docked there. Clearing the
        ' series, areas and legends first, when an area already exists, keeps repeated builds from
        ' adding to the old chart.
        ZALDETEC_VA_chart.ChartAreas(0).Position.Y = 0
        ZALDETEC_VA_chart.ChartAreas(0).Position.Height = 100
        ZALDETEC_VA_chart.ChartAreas(0).Position.Width = 70
        'Fonteinstellungen
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ' 16 pt fonts are needed because the 1200 px wide bitmap is printed only 170 mm wide.
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY2.TitleFont = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY2.LabelStyle.Font = New Font("Arial", 16)
        'einstellungen grid   'true = einblenden'
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        'Beschriftungen
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.Title = "Dehnung ε [‰]"
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Title = "Belastungszyklen N [-]"
        ZALDETEC_VA_chart.ChartAreas(0).AxisY2.Title = "Dehnungsrate ε* [‰/N *10^-4]"

        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Minimum = 0
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.Minimum = 0
        ' All three axes start at 0. Only the x maximum is set explicitly, at the end; the y axes
        ' scale themselves.
        ZALDETEC_VA_chart.ChartAreas(0).AxisY2.Minimum = 0

        '*********************************************************************
        '*** Definition Legende
        '*********************************************************************
        'Legende'
        ZALDETEC_VA_chart.Legends.Add(0)
        ' The legend lists each series by the name set below, for example "<specimen> ImKK (VD)".
        ZALDETEC_VA_chart.Legends(0).Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Right
        ZALDETEC_VA_chart.Legends(0).Font = New Font("Arial", 16)
        '*********************************************************************
        '*** ZEICHNUNG
        '*********************************************************************
        temp_int_help = -1
        '*** Einzeichnung
        temp_Achse_Help(2) = 20   'Startwert für den größten x-Wert'

        'Anzahl der Probekörper
        temp_anz_PK = ZALDETEC_VA_VD(0, 0)
        ' Resizes the caller's array. Rows 1..n match the specimen order in ZALDETEC_VA_VD, and the
        ' table on page 2 relies on that.
        ReDim temp_Para_ImKK_PK(temp_anz_PK, 6)
        ' (0,0) holds the specimen count. The ReDim on the line above zeroes every entry, so rows
        ' not reached because of an early exit stay 0 and print as blank cells on page 2. The
        ' counter temp_int_help starts at −1 so that the first series gets index 0, and the x
        ' maximum starts at 20 as a lower bound.
        temp_Para_ImKK_PK(0, 0) = temp_anz_PK

        ' With no specimens, only the empty area and legend remain, and the x maximum is left
        ' automatic.
        If temp_anz_PK <> 0 Then
            For temp_cnt = 1 To temp_anz_PK
                'Zeichenfarbe festlegen'
                Select Case temp_cnt
                    ' Colours go by specimen position. Specimens after the fourth match no Case
                    ' and keep the grey of the fourth, because temp_clr keeps its last value.
                    Case 1
                        temp_clr = Color.Blue
                    Case 2
                        temp_clr = Color.Green
                    Case 3
                        temp_clr = Color.Orange
                    Case 4
                        temp_clr = Color.Gray
                End Select
                'Aus Ergebnissen lesen'
                temp_error = 0
                ' The specimen name from column 1 is passed to the reader and also starts every
                ' series name for this specimen.
                temp_err_txt = ZALDETEC_VA_VD(temp_cnt, 1)
                ' Reads the data for this specimen, using the value in ZALDETEC_VA_VD(0,1) and the
                ' specimen name. A nonzero temp_error stops the whole build.
                Call VA_AWG_DSV_ErgE_einlesen(ZALDETEC_VA_VD(0, 1), temp_err_txt, temp_Para_ImKK, temp_Para_PK, temp_error)

                ' An early exit skips the x-axis maximum at the end, and specimens after this one
                ' get no series and keep zero parameter rows.
                If temp_error <> 0 Then
                    GoTo temp_exitsub
                End If
                ' A first parameter of 0 is treated as "no fit": the row is stored as zeros and
                ' both func_DSV series are left out.
                If temp_Para_PK(1) = 0 Then
                    'nichts tun'
                    For temp_cnt_klass = 1 To 6
                        temp_Para_ImKK_PK(temp_cnt, temp_cnt_klass) = 0
                    Next temp_cnt_klass
                Else
                    For temp_cnt_klass = 1 To 6
                        temp_Para_ImKK_PK(temp_cnt, temp_cnt_klass) = temp_Para_PK(temp_cnt_klass)
                    Next temp_cnt_klass
                End If

                '******************************************************************************************************
                '*** Dehnung Versuchs-Daten --> IMMER
                '******************************************************************************************************
                temp_int_help = temp_int_help + 1
                ' Series.Add with an integer creates a series named after that number, and the
                ' Name set below replaces it. Series are only added here and in the three blocks
                ' below, in order, so temp_int_help always equals the index of the newest series.
                ZALDETEC_VA_chart.Series.Add(temp_int_help)
                ZALDETEC_VA_chart.Series(temp_int_help).ChartType = DataVisualization.Charting.SeriesChartType.Line   'Linien-diagramm'
                ZALDETEC_VA_chart.Series(temp_int_help).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid  'Linienart'
                ZALDETEC_VA_chart.Series(temp_int_help).YAxisType = DataVisualization.Charting.AxisType.Primary        ' Beziehung auf erste Y-ACHSE'
                ZALDETEC_VA_chart.Series(temp_int_help).BorderWidth = 2         'LInienbreite 2'
                ZALDETEC_VA_chart.Series(temp_int_help).Color = temp_clr        'Zeichenfarbe'
                ZALDETEC_VA_chart.Series(temp_int_help).Name = temp_err_txt & " ImKK (VD)"        'Serien-Beschriftung'
                'DATEN Eintrag'
                For temp_d = 1 To temp_Para_ImKK(0, 0)
                    ' Points whose column 2 value is above 85 are left out of the series.
                    If temp_Para_ImKK(temp_d, 2) <= 85 Then
                        ZALDETEC_VA_chart.Series(temp_int_help).Points.AddXY(temp_Para_ImKK(temp_d, 1), temp_Para_ImKK(temp_d, 2))
                        ' Rounds the cycle count up to the next full thousand: 4350 \ 1000 = 4,
                        ' plus 1, times 1000 gives 5000, and exactly 4000 also gives 5000. Only
                        ' the last accepted point decides the value.
                        temp_Achse_Help(1) = Math.Round(temp_Para_ImKK(temp_d, 1) \ 1000 + 1, 0) * 1000
                    End If
                Next
                'Festelege des größten x-wertes'
                If temp_Achse_Help(1) > temp_Achse_Help(2) Then
                    ' Keeps the largest value over all specimens. Because temp_Achse_Help(1) is
                    ' not reset, a specimen with no accepted points repeats the previous value and
                    ' cannot raise the maximum.
                    temp_Achse_Help(2) = temp_Achse_Help(1)
                End If

                '******************************************************************************************************
                '*** Dehnung REGRESSIONS-FUNKTION  --> IMMER
                '******************************************************************************************************
                If Not temp_Para_PK(1) = 0 Then
                    temp_int_help = temp_int_help + 1
                    ZALDETEC_VA_chart.Series.Add(temp_int_help)
                    ZALDETEC_VA_chart.Series(temp_int_help).ChartType = DataVisualization.Charting.SeriesChartType.Line   'Linien-diagramm'
                    ZALDETEC_VA_chart.Series(temp_int_help).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash  'Linienart'
                    ZALDETEC_VA_chart.Series(temp_int_help).YAxisType = DataVisualization.Charting.AxisType.Primary        ' Beziehung auf erste Y-ACHSE'
                    ZALDETEC_VA_chart.Series(temp_int_help).BorderWidth = 2         'LInienbreite 2'
                    ZALDETEC_VA_chart.Series(temp_int_help).Color = temp_clr        'Zeichenfarbe'
                    ZALDETEC_VA_chart.Series(temp_int_help).Name = temp_err_txt & " ImKK (Reg)"        'Serien-Beschriftung'

                    ' The func_DSV curve is sampled at N = 1, 101, …, 9901 (100 samples), whatever
                    ' the measured range, and samples above 85 are dropped.
                    For temp_d = 1 To 10000 Step 100
                        Dim temp_dbl As Double
                        temp_dbl = func_DSV(temp_d, temp_Para_PK)
                        If temp_dbl <= 85 Then
                            ZALDETEC_VA_chart.Series(temp_int_help).Points.AddXY(temp_d, temp_dbl)
                        End If
                    Next
                End If

                '******************************************************************************************************
                '*** Dehnungsrate Versuchs-Daten --> IMMER
                '******************************************************************************************************
                temp_int_help = temp_int_help + 1
                ZALDETEC_VA_chart.Series.Add(temp_int_help)
                ZALDETEC_VA_chart.Series(temp_int_help).ChartType = DataVisualization.Charting.SeriesChartType.Line   'Linien-diagramm'
                ZALDETEC_VA_chart.Series(temp_int_help).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid  'Linienart'
                ZALDETEC_VA_chart.Series(temp_int_help).YAxisType = DataVisualization.Charting.AxisType.Secondary        ' Beziehung auf zweite Y-ACHSE'
                ZALDETEC_VA_chart.Series(temp_int_help).BorderWidth = 2         'LInienbreite 2'
                ZALDETEC_VA_chart.Series(temp_int_help).Color = temp_clr        'Zeichenfarbe'
                ZALDETEC_VA_chart.Series(temp_int_help).Name = temp_err_txt & " DehnRate (VD)"        'Serien-Beschriftung'
                'DATEN Eintrag'
                For temp_d = 1 To temp_Para_ImKK(0, 0)
                    ' Only positive rates are plotted, and only where the strain in column 2 is at
                    ' most 85, the same limit as for the strain series.
                    If temp_Para_ImKK(temp_d, 3) > 0 Then
                        If temp_Para_ImKK(temp_d, 2) <= 85 Then
                            ZALDETEC_VA_chart.Series(temp_int_help).Points.AddXY(temp_Para_ImKK(temp_d, 1), temp_Para_ImKK(temp_d, 3))
                        End If
                    End If
                Next
                '******************************************************************************************************
                '*** Dehnungsrate REGRESSIONS-FUNKTION  --> IMMER
                '******************************************************************************************************
                If Not temp_Para_PK(1) = 0 Then
                    temp_int_help = temp_int_help + 1
                    ZALDETEC_VA_chart.Series.Add(temp_int_help)
                    ZALDETEC_VA_chart.Series(temp_int_help).ChartType = DataVisualization.Charting.SeriesChartType.Line   'Linien-diagramm'
                    ZALDETEC_VA_chart.Series(temp_int_help).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot  'Linienart'
                    ZALDETEC_VA_chart.Series(temp_int_help).YAxisType = DataVisualization.Charting.AxisType.Secondary        ' Beziehung auf zweite Y-ACHSE'
                    ZALDETEC_VA_chart.Series(temp_int_help).BorderWidth = 2         'LInienbreite 2'
                    ZALDETEC_VA_chart.Series(temp_int_help).Color = temp_clr        'Zeichenfarbe'
                    ZALDETEC_VA_chart.Series(temp_int_help).Name = temp_err_txt & " DehnRate (Reg)"        'Serien-Beschriftung'

                    ' N runs 50, 100, …, 9950, giving 199 samples; 9990 itself is not a multiple
                    ' of 50 and is never reached.
                    For temp_d = 50 To 9990 Step 50
                        Dim temp_dbl As Double
                        Dim temp_dbl2 As Double
                        'Nur Schritt-weise wegen ungenaurigkeit'
                        temp_dbl = func_DSV(temp_d - 10, temp_Para_PK)
                        ' A central difference over 20 cycles, (f(N+10) − f(N−10)) / 20, gives the
                        ' slope per cycle. Multiplying by 10000 matches the secondary axis unit
                        ' ‰/N × 10^-4, so a rise of 0.02 over the 20 cycles plots as 10. The 85
                        ' limit is checked on f(N−10), not on the rate.
                        temp_dbl2 = (func_DSV(temp_d + 10, temp_Para_PK) - temp_dbl) / 20 * 10000
                        If temp_dbl <= 85 Then
                            ZALDETEC_VA_chart.Series(temp_int_help).Points.AddXY(temp_d, temp_dbl2)
                        End If
                    Next
                End If
            Next temp_cnt


            ' The largest rounded thousand over all specimens, but never below 20. Specimens whose
            ' last points are at 4350 and 7200 cycles give 5000 and 8000, so the axis ends at
            ' 8000.
            ZALDETEC_VA_chart.ChartAreas(0).AxisX.Maximum = temp_Achse_Help(2)
        End If
' Target of the early exit after a read error. Jumping here skips the x-axis maximum above.
temp_exitsub:
    End Sub

End Module
