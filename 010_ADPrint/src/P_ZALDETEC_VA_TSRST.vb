' Builds and previews a two-page cooling-test report. DruckRoutine_VA_TSRST fills the print
' dialog, writes the edited values back into the shared ZALDETEC_VA_Text matrix, attaches
' PrintPage_VA_TSRST to a new PrintDocument and opens the preview. The handler counts calls in
' m_AktPage. The first call draws the title page with project, engineer, logo and date. The second
' draws the chart and the specimen table from ZALDETEC_VA_VD and resets the counter. For that
' second page, ZALDETEC_VA_chart_TSRST_erstellen rebuilds the module-level chart from each
' specimen's stored results, and the handler renders it to a bitmap.
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_4
Imports AD_0.Mod_4V
Imports AD_Grafik
Imports AD_DatVerw

Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Module P_ZALDETEC_VA_TSRST

    ''' <summary>
    ''' The chart is never shown on screen. It is rebuilt for each rendering of page 2, because the
    ''' builder clears its series, areas and legends first, and is then drawn to a bitmap.
    ''' </summary>
    Public ZALDETEC_VA_chart As New Chart
    ''' <summary>
    ''' Holds the full-size logo, loaded by DruckRoutine_VA_TSRST. Page 1 reads it only when logo
    ''' flag ZALDETEC_VA_Text(0, 0) is 1.
    ''' </summary>
    Public ZALDETEC_VA_Logo As Bitmap

    ''' <summary>
    ''' Fills the print dialog from ZALDETEC_VA_Text or the settings files and writes the edited values
    ''' back. It then shows the two-page report in a maximized preview.
    ''' </summary>
    Public Sub DruckRoutine_VA_TSRST()
        '*****************************
        Dim F_Print As New F_Print_Main
        ' A new PrintDocument starts with the default printer, whose name is used below to
        ' preselect the printer list.
        Dim PD As New Printing.PrintDocument
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        '*****************************
        Dim strPrinter As String
        Dim PK_Text As String, Pfad_Text As String

        ' Deklaration Firmenlogo
        Dim DateiNummer As Integer

        ' This 150 x 150 bitmap is only the preview in the dialog. The full-size image for
        ' printing is loaded separately into ZALDETEC_VA_Logo.
        Dim ZALDETEC_VA_Logo_ As New Bitmap(150, 150)

        PD.DocumentName = "DotNet-Dokument"

        ' --------------  F
        ' --> Versuchs
        PK_Text = ""
        ' Row 1 of ZALDETEC_VA_Text holds the project lines and row 2 the engineer lines, each with its
        ' line count in column 0. Row 0 holds the logo flag, the date and the print code.
        If ZALDETEC_VA_Text(1, 0) > 0 Then
            ' Each stored line is followed by vbCrLf, so the split after the dialog can find line
            ' ends by their vbCr and recover the same lines.
            For n As Object = 1 To ZALDETEC_VA_Text(1, 0)
                PK_Text = PK_Text & ZALDETEC_VA_Text(1, n) & vbCrLf
            Next
        End If

        F_Print.Text_Projekt.Text = PK_Text

        ' --> Bearbeiter
        PK_Text = ""
        ' With no engineer lines stored, the text falls back to Firmen_Adresse.txt in the settings
        ' folder under Prog_AppDataPfad_global(2). If that file is missing, the box stays empty.
        If ZALDETEC_VA_Text(2, 0) > 0 Then

            For n As Object = 1 To ZALDETEC_VA_Text(2, 0)
                PK_Text = PK_Text & ZALDETEC_VA_Text(2, n) & vbCrLf
            Next
        Else

            Pfad_Text = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"

            If IO.File.Exists(Pfad_Text) Then
                ' FreeFile returns an unused file number, and FileClose releases it after the last
                ' line is read.
                DateiNummer = FreeFile()
                PK_Text = ""
                FileOpen(DateiNummer, Pfad_Text, OpenMode.Input)
                While Not EOF(DateiNummer)
                    ' Every line, including the last, gets a trailing vbCrLf. The split below does
                    ' not turn that trailing break into an extra empty line.
                    PK_Text = PK_Text & LineInput(DateiNummer) & vbCrLf
                End While
                FileClose(DateiNummer)
            End If
        End If

        F_Print.Text_Bearbeiter.Text = PK_Text

        ' ----------- Logo
        Pfad_Text = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        If IO.File.Exists(Pfad_Text) Then

            F_Print.PicBox_Logo.Enabled = True
            F_Print.CheckBox_Logo.Checked = True
            ' The same file is loaded twice. One copy is scaled into the 150 x 150 dialog preview,
            ' and the other is kept unscaled for printing.
            ZALDETEC_VA_Logo_ = System.Drawing.Bitmap.FromFile(Pfad_Text.Replace("\", "/"))
            ZALDETEC_VA_Logo = System.Drawing.Bitmap.FromFile(Pfad_Text.Replace("\", "/"))
            F_Print.PicBox_Logo.Image = AD_Grafik.AD_Grafik_Tools.AD_Grafik_AutoSizeImage(ZALDETEC_VA_Logo_, 150, 150, False)
        Else
            ' With no logo file, the checkbox is disabled and unchecked, which later forces the
            ' logo flag to 0.
            F_Print.PicBox_Logo.Enabled = False
            F_Print.CheckBox_Logo.Enabled = False
            F_Print.CheckBox_Logo.Checked = False
        End If

        ' The date is edited as free text. Whatever the box holds after the dialog is stored
        ' unchanged.
        F_Print.TextDatum.Text = Date.Today

        For Each strPrinter In Printing.PrinterSettings.InstalledPrinters
            F_Print.Combo_Printer_Auswahl.Items.Add(strPrinter)
        Next

        ' Preselects the default printer. If its name is not in the installed list, no item is
        ' selected.
        F_Print.Combo_Printer_Auswahl.SelectedItem = PD.PrinterSettings.PrinterName

        ' Modal. Every value below is read from the dialog's controls after the user closes it.
        F_Print.ShowDialog()

        ' Applies the chosen printer to the document that the preview will use.
        PD.PrinterSettings.PrinterName = F_Print.Combo_Printer_Auswahl.SelectedItem

        ' --------------  F
        ' --- TExtbox -> in Matrix übertragen
        PK_Text = F_Print.Text_Projekt.Text
        ' Splits the edited text at each vbCr into rows 1..count of matrix row 1, and keeps the
        ' count in column 0. PK_Pos_von skips the vbLf after each vbCr.
        Dim Txt_Len As Integer = Len(PK_Text)
        If Txt_Len > 0 Then
            Dim PK_Pos As Integer = 0
            Dim PK_Pos_von As Integer = 1
            For n As Integer = 1 To Txt_Len
                ' Trace for "A" & vbCrLf & "BC" (length 5): n=1 writes the provisional tail into
                ' entry 1; n=2 finds vbCr, so entry 1 = "A" and start = 4; n=3 is the vbLf,
                ' skipped because 3 < 4; n=4 sets entry 2 = "BC" and count 2.
                If Mid(PK_Text, n, 1) = vbCr Then
                    PK_Pos += 1
                    ZALDETEC_VA_Text(1, PK_Pos) = Mid(PK_Text, PK_Pos_von, n - PK_Pos_von)
                    ZALDETEC_VA_Text(1, 0) = PK_Pos
                    PK_Pos_von = n + 2
                ElseIf n >= PK_Pos_von Then
                    ' Runs for every character after the last line break and rewrites the same
                    ' tail each time. Mid with length Txt_Len simply takes the rest of the text. A
                    ' text ending in vbCrLf never reaches here after its last break, so no empty
                    ' last line is counted.
                    ZALDETEC_VA_Text(1, PK_Pos + 1) = Mid(PK_Text, PK_Pos_von, Txt_Len)
                    ZALDETEC_VA_Text(1, 0) = PK_Pos + 1
                End If
            Next

        Else
            ' An empty box gives a count of 0, so nothing is drawn for that block on page 1.
            ZALDETEC_VA_Text(1, 0) = 0
        End If

        ' --> Bearbeiter
        PK_Text = F_Print.Text_Bearbeiter.Text
        Txt_Len = Len(PK_Text)
        If Txt_Len > 0 Then
            Dim PK_Pos As Integer = 0
            Dim PK_Pos_von As Integer = 1
            For n As Integer = 1 To Txt_Len
                If Mid(PK_Text, n, 1) = vbCr Then
                    PK_Pos += 1
                    ' Same split as for the project text, applied to matrix row 2.
                    ZALDETEC_VA_Text(2, PK_Pos) = Mid(PK_Text, PK_Pos_von, n - PK_Pos_von)
                    ZALDETEC_VA_Text(2, 0) = PK_Pos
                    PK_Pos_von = n + 2
                ElseIf n >= PK_Pos_von Then
                    ZALDETEC_VA_Text(2, PK_Pos + 1) = Mid(PK_Text, PK_Pos_von, Txt_Len)
                    ZALDETEC_VA_Text(2, 0) = PK_Pos + 1
                End If
            Next

        Else
            ZALDETEC_VA_Text(2, 0) = 0
        End If

        ' --- Logo
        If ZALDETEC_VA_Text(2, 0) = 0 Then
            ' The logo is tied to the engineer block. With no engineer lines the flag is 0, even
            ' if the box was checked.
            ZALDETEC_VA_Text(0, 0) = 0
        Else
            If F_Print.CheckBox_Logo.Checked = True Then
                ZALDETEC_VA_Text(0, 0) = 1
            Else
                ZALDETEC_VA_Text(0, 0) = 0
            End If
        End If

        ' --- Datum
        If F_Print.TextDatum.Text <> "" Then
            ' The date is kept as typed. An empty box stores 0, which page 1 treats as "no date".
            ZALDETEC_VA_Text(0, 1) = F_Print.TextDatum.Text
        Else
            ZALDETEC_VA_Text(0, 1) = 0
        End If

        ' --- Prog Nr + St + Sb
        ZALDETEC_VA_Text(0, 2) = ZALDETEC_Print_Code(0)

        ' --------------  F
        F_Print.Close()

        ' ----------------------------------------------------------------------------------------------------------------------------
        '   Definition PrintPreviewDialog
        ' ----------------------------------------------------------------------------------------------------------------------------
        Dim PPV As New PrintPreviewDialog
        ' The handler is attached below, before the preview asks for its first page.
        PPV.Document = PD

        ' ----------------------------------------------------------------------------------------------------------------------------
        '   Absturz verhindern !!!!
        ' ----------------------------------------------------------------------------------------------------------------------------
        m_AktPage = 0

        ' ----------------------------------------------------------------------------------------------------------------------------
        '   Definition des Eventhandlers für PrintPage
        ' ----------------------------------------------------------------------------------------------------------------------------

        AddHandler PD.PrintPage, New PrintPageEventHandler(AddressOf PrintPage_VA_TSRST)

        ' ----------------------------------------------------------------------------------------------------------------------------
        'Printpreviewdialog Fenster groß machen
        ' ----------------------------------------------------------------------------------------------------------------------------
        PPV.Document = PD

        ' The preview renders the document when shown, so the handler runs during ShowDialog.
        PPV.WindowState = FormWindowState.Maximized

        ' ----------------------------------------------------------------------------------------------------------------------------
        '   PrintPreviewDialog anzeigen
        ' ----------------------------------------------------------------------------------------------------------------------------
        PPV.ShowDialog()

        ' Drops only the local reference. The handler stays attached to that document object.
        PD = Nothing

    End Sub

    ' ----------------------------------------------------------------------------------------------------------------------------
    '   Der Event Handler, welcher die Seite aufbaut
    ' ----------------------------------------------------------------------------------------------------------------------------

    Sub PrintPage_VA_TSRST(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        ' Late-bound loop variable. Its numeric value selects matrix columns and line offsets on
        ' page 1 and specimen rows on page 2.
        Dim n As Object

        Dim FO As New F_ZALDETEC_VA_Formeln_

        ' Any error jumps to Fehler, which leaves HasMorePages False, ending the document, and
        ' resets the page counter.
        On Error GoTo Fehler
        ' * * * * * 
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        ' These quality settings apply to everything drawn on this page, including the scaled
        ' chart bitmap and the logo.
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' From here on, all coordinates and sizes passed to e.Graphics are millimetres. That
        ' includes pen widths such as 0.1, the 30 mm logo and the 140 x 70 chart.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.PageSettings.Landscape = False

        Dim aktText As String, Seitenzahl As String

        ' ---- The Brush/Stift
        Dim brush As New SolidBrush(Color.Black)
        Dim brushGray As New SolidBrush(Color.Gray)
        Dim brushGrayL As New SolidBrush(Color.LightGray)
        Dim brushWhite As New SolidBrush(Color.Black)

        ' ---- Schriftarten
        ' --- normal
        Dim Font_normal As New Font("Arial", 8)
        Dim Font_9 As New Font("Arial", 10)
        Dim Font_10 As New Font("Arial", 11)

        ' --- fett
        Dim Font_11_Fett As New Font("Arial", 11, FontStyle.Bold)
        Dim Font_12_Fett As New Font("Arial", 12, FontStyle.Bold)


        Dim Font_10_Fett As New Font("Arial", 10, FontStyle.Bold)
        Dim fontTitel As New Font("Arial", 18, FontStyle.Bold)

        Dim stringFormat As New StringFormat()
        ' Vertical text is used for the three identification lines in the left margin at x = 15,
        ' 12 and 9.
        stringFormat.FormatFlags = System.Drawing.StringFormatFlags.DirectionVertical


        Dim stringFormat_00 As New StringFormat
        stringFormat_00.Alignment = StringAlignment.Center
        ' Stift
        Dim pen_schwarz As New Pen(System.Drawing.Color.Black)

        Dim pen_grau As New Pen(System.Drawing.Color.Gray, 0.1)
        Dim pen_schwarz_dünn As New Pen(System.Drawing.Color.Black, 0.1)

        Dim point As New PointF(1, 1)

        ' Wasserzeichen anlegen
        Dim TestFont As New Font("Arial", 50, FontStyle.Bold)
        ' Watermark bitmaps are pixel images rebuilt on every handler call. Only one of them is
        ' drawn, chosen by Prog_Liz_Art.
        Dim bmp As New Bitmap(600, 800)
        Dim g As Graphics = Graphics.FromImage(bmp)

        Dim TestText As String = "EDUCATIONAL VERSION"

        ' The rotation is applied before DrawString, so the text runs diagonally across the
        ' bitmap.
        g.RotateTransform(50)

        g.DrawString(TestText, TestFont, Brushes.Gray, 65, 5)


        ' Wasserzeichen "TEST VERSION"
        Dim TestFont_2 As New Font("Arial", 50, FontStyle.Bold)
        Dim bmp_2 As New Bitmap(600, 800)
        Dim g_2 As Graphics = Graphics.FromImage(bmp_2)

        Dim TestText_2 As String = "TEST VERSION"

        g_2.RotateTransform(50)
        point = New PointF(65, 5)
        g_2.DrawString(TestText_2, TestFont_2, Brushes.Gray, point)


        ' The counter picks the page. Call 1 draws the title page, and call 2 draws the results
        ' page and resets the counter. Any other value matches no case, so nothing is drawn and
        ' the document ends.
        m_AktPage += 1

        Select Case m_AktPage

            Case 1

                Seitenzahl = "Seite " & m_AktPage

                ' Kopfdaten
                If Prog_Liz_Art = "E" Then
                    ' "E" and "B" each select a watermark. Any other license type prints none.
                    e.Graphics.DrawImage(bmp, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bmp_2, 35, 50)
                End If

                ' Linien

                e.Graphics.DrawLine(pen_schwarz_dünn, 20, 10, 20, 287)
                ' A vertical rule at x = 20 mm separates the margin, which holds a short tick at
                ' mid-height, from the body.
                e.Graphics.DrawLine(pen_schwarz_dünn, 5, 148, 15, 148)
                point = New PointF(15, 250)
                aktText = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(aktText, Font_normal, brush, point, stringFormat)
                ' JAHR + Monat + Release
                point = New PointF(12, 250)
                ' The license number goes in the middle of the three vertical margin lines, 3 mm
                ' from the program text.
                aktText = Prog_Liz_Nr
                e.Graphics.DrawString(aktText, Font_normal, brush, point, stringFormat)

                point = New PointF(9, 250)
                aktText = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(aktText, Font_normal, brush, point, stringFormat)
                ' ---- Linien

                e.Graphics.DrawLine(pen_schwarz_dünn, 25, 20, 185, 20)


                e.Graphics.DrawString(Seitenzahl, Font_9, brush, 170, 15)

                e.Graphics.DrawString("Versuchsauswertung nach TP Asphalt-StB Teil 46 A", Font_9, brush, 25, 15)

                ' Ergebnisbericht zum Abkühlversuch
                Dim PosX As Integer = 25
                ' Three title lines start 80 mm from the top, 8 mm apart.
                Dim PosY As Integer = 80

                point = New PointF(PosX, PosY)
                aktText = "Ergebnisbericht zur Versuchsauswertung"
                e.Graphics.DrawString(aktText, fontTitel, brush, point)
                PosY += 8

                PosX = 25
                point = New PointF(PosX, PosY)
                aktText = "nach der TP Asphalt-StB Teil 46 A"
                e.Graphics.DrawString(aktText, fontTitel, brush, point)
                PosY += 8
                ' 
                PosX = 25
                point = New PointF(PosX, PosY)
                aktText = "Abkühlversuch"
                e.Graphics.DrawString(aktText, fontTitel, brush, point)

                ' Projekt
                PosX = 25

                PosY = 150
                point = New PointF(PosX, PosY)
                aktText = "Projekt :"
                e.Graphics.DrawString(aktText, Font_12_Fett, brush, point)
                PosX = 60
                ' Project lines are 6 mm apart from y = 150, labelled at x = 25 and written from x
                ' = 60. With a count of 0 the loop does not run.
                For n = 1 To ZALDETEC_VA_Text(1, 0)
                    point = New PointF(PosX, PosY + (n - 1) * 6)
                    aktText = ZALDETEC_VA_Text(1, n)
                    e.Graphics.DrawString(aktText, Font_12_Fett, brush, point)
                Next

                ' Bearbeiter 
                PosX = 25
                ' The engineer block starts at y = 200. The logo is drawn at x = 150 on the same
                ' baseline.
                PosY = 200
                point = New PointF(PosX, PosY)
                aktText = "Bearbeiter :"
                e.Graphics.DrawString(aktText, Font_12_Fett, brush, point)

                PosX = 60

                ''***************************************************************************
                ''   Logo 
                ''***************************************************************************
                Dim Ratio As Double

                If ZALDETEC_VA_Text(0, 0) = 1 Then
                    ' When set by DruckRoutine_VA_TSRST, the flag is 1 only if the logo file was
                    ' found and loaded into ZALDETEC_VA_Logo, because the checkbox is disabled and
                    ' unchecked otherwise. The longer side is fixed at 30 mm and the other keeps
                    ' the aspect ratio in whole millimetres: a 300 x 200 logo gives 1.5 and prints
                    ' at 30 x 20 mm.
                    If ZALDETEC_VA_Logo.Width >= ZALDETEC_VA_Logo.Height Then
                        Ratio = ZALDETEC_VA_Logo.Width / ZALDETEC_VA_Logo.Height
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, PosY, 30, 30 / Ratio))
                    Else
                        ' Portrait case: for a 200 x 300 logo the ratio is 1.5 and the print size
                        ' is 20 x 30 mm.
                        Ratio = ZALDETEC_VA_Logo.Height / ZALDETEC_VA_Logo.Width
                        e.Graphics.DrawImage(ZALDETEC_VA_Logo, New Rectangle(150, PosY, 30 / Ratio, 30))
                    End If
                End If

                For n = 1 To ZALDETEC_VA_Text(2, 0)
                    point = New PointF(PosX, PosY + (n - 1) * 6)
                    aktText = ZALDETEC_VA_Text(2, n)
                    e.Graphics.DrawString(aktText, Font_12_Fett, brush, point)
                Next

                ' --- Datum
                If ZALDETEC_VA_Text(0, 1) <> "0" Then

                    ' Skipped when the date slot holds 0, as set for an empty date box.
                    PosX = 25

                    PosY = 250
                    point = New PointF(PosX, PosY)
                    aktText = "Datum :"
                    e.Graphics.DrawString(aktText, Font_12_Fett, brush, point)

                    PosX = 60
                    point = New PointF(PosX, PosY)
                    aktText = ZALDETEC_VA_Text(0, 1)
                    e.Graphics.DrawString(aktText, Font_12_Fett, brush, point)

                End If

                ' Tells the print system to call the handler again, which then draws page 2.
                e.HasMorePages = True

            Case 2

                ' Folgeseiten

                Seitenzahl = "Seite " & m_AktPage

                If Prog_Liz_Art = "E" Then
                    ' Wasserzeichen
                    e.Graphics.DrawImage(bmp, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    ' Wasserzeichen
                    e.Graphics.DrawImage(bmp_2, 35, 50)
                End If

                ' Linien

                e.Graphics.DrawLine(pen_schwarz_dünn, 20, 10, 20, 287)
                e.Graphics.DrawLine(pen_schwarz_dünn, 5, 148, 15, 148)
                point = New PointF(15, 250)
                aktText = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(aktText, Font_normal, brush, point, stringFormat)
                ' JAHR + Monat + Release
                point = New PointF(12, 250)
                aktText = Prog_Liz_Nr
                e.Graphics.DrawString(aktText, Font_normal, brush, point, stringFormat)

                point = New PointF(9, 250)
                aktText = ZALDETEC_VA_Text(0, 2)
                e.Graphics.DrawString(aktText, Font_normal, brush, point, stringFormat)
                ' ---- Linien

                e.Graphics.DrawLine(pen_schwarz_dünn, 25, 20, 185, 20)


                e.Graphics.DrawString(Seitenzahl, Font_9, brush, 170, 15)

                e.Graphics.DrawString("Versuchsauswertung nach TP Asphalt-StB Teil 46 A", Font_9, brush, 25, 15)

                ' ---- Titel (A)

                Dim PosX As Integer
                Dim PosY As Integer
                Dim rect_ As Rectangle

                rect_ = New Rectangle
                PosX = 25
                PosY = 25

                point = New PointF(PosX, PosY)
                aktText = "1- Ergebnisdarstellung"
                e.Graphics.DrawString(aktText, Font_11_Fett, brush, point)


                PosY += 10
                point = New PointF(25, PosY)
                aktText = "kryogene Spannung"
                e.Graphics.DrawString(aktText, Font_10_Fett, brush, point)

                ' Diagramm kryog. Spannung
                ' ---- Achsenparameter
                ZALDETEC_VA_chart.BorderlineDashStyle = ChartDashStyle.Solid
                ' At 1000 x 500 pixels the chart has the same 2:1 shape as the 140 x 70 mm area it
                ' is drawn into, so it is scaled without distortion.
                ZALDETEC_VA_chart.Width = 1000
                ZALDETEC_VA_chart.Height = 500

                ' Must run before DrawToBitmap so that the bitmap reflects the current
                ' ZALDETEC_VA_VD data.
                ZALDETEC_VA_chart_TSRST_erstellen()


                Dim bmp_3 As New Bitmap(ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height)
                ZALDETEC_VA_chart.DrawToBitmap(bmp_3, New Rectangle(0, 0, ZALDETEC_VA_chart.Width, ZALDETEC_VA_chart.Height))

                PosX = 35
                PosY += 10
                ' Chart area on the page: x 35..175 mm, from 10 mm below the subtitle downward.
                e.Graphics.DrawImage(bmp_3, New Rectangle(PosX, PosY, 140, 70))

                ' --- Tabelle
                Dim Column_Width(3) As Integer
                ' Index 0 of Column_String is the table title. Indexes 1..8 are the eight row
                ' labels, with their units in Column_Einheit.
                Dim Column_String(8) As String
                Dim Column_Einheit(8) As String

                Column_String(0) = "Zusammenfassung Einzelergebnisse"
                Column_String(1) = "PK-Bez."
                Column_Einheit(1) = "[-]"
                Column_String(2) = "PK Länge"
                Column_Einheit(2) = "[mm]"
                Column_String(3) = "PK Breite"
                Column_Einheit(3) = "[mm]"
                Column_String(4) = "PK Höhe"
                Column_Einheit(4) = "[mm]"
                Column_String(5) = "Raumdichte"
                Column_Einheit(5) = "[g/cm³]"
                Column_String(6) = "max. F"
                Column_Einheit(6) = "[N]"
                Column_String(7) = "max. σ(cry,F)"
                Column_Einheit(7) = "[N/mm²]"
                Column_String(8) = "T(F)"
                Column_Einheit(8) = "[°C]"


                ' Widths in millimetres: 30 for labels, 20 for units, 20 for each specimen column.
                Column_Width(1) = 30
                Column_Width(2) = 20
                Column_Width(3) = 20

                ' Row height is 4 mm, so the eight field rows take 32 mm.
                Dim Height As Integer = 4
                Dim PosY_0 As Integer

                ' TabellenTitel
                PosY += 75  ' von Bild y-Achsenwert
                ' The table starts at the left margin of 25 mm, and its title sits 5 mm above the
                ' header cells.
                PosX = 25
                point = New PointF(25, PosY)
                aktText = Column_String(0)
                e.Graphics.DrawString(aktText, Font_normal, brush, point)
                PosY += 5
                PosY_0 = PosY

                ' Feldbezeichnung
                For i As Integer = 1 To 8
                    ' The table is transposed: the fields run down the rows, and each specimen
                    ' adds a column. With three specimens, labels sit at x = 25, units at 55 and
                    ' specimens at 75, 95 and 115, ending at 135 mm.
                    rect_ = New Rectangle(PosX, PosY_0, Column_Width(1), Height)
                    e.Graphics.FillRectangle(brushGrayL, rect_)
                    e.Graphics.DrawRectangle(pen_schwarz_dünn, rect_)

                    point = New PointF(PosX + 1, PosY_0 + 1)
                    aktText = Column_String(i)
                    e.Graphics.DrawString(aktText, Font_normal, brush, point)
                    PosY_0 += Height
                Next

                ' Einheiten 
                PosY_0 = PosY
                PosX += Column_Width(1)

                For i As Integer = 1 To 8
                    rect_ = New Rectangle(PosX, PosY_0, Column_Width(2), Height)
                    e.Graphics.FillRectangle(brushGrayL, rect_)
                    e.Graphics.DrawRectangle(pen_schwarz_dünn, rect_)

                    point = New PointF(PosX + 1, PosY_0 + 1)
                    aktText = Column_Einheit(i)
                    e.Graphics.DrawString(aktText, Font_normal, brush, point)
                    PosY_0 += Height
                Next

                ' PK-Daten
                For n = 1 To ZALDETEC_VA_VD(0, 0)
                    PosY_0 = PosY
                    If n = 1 Then
                        ' The first specimen column starts after the units column. Later ones
                        ' start after the previous specimen column.
                        PosX += Column_Width(2)
                    Else
                        PosX += Column_Width(3)
                    End If
                    For a As Integer = 1 To 8
                        rect_ = New Rectangle(PosX, PosY_0, Column_Width(3), Height)

                        ' Specimen cells are outlined only, not filled, which sets them apart from
                        ' the grey label and unit columns.
                        e.Graphics.DrawRectangle(pen_schwarz_dünn, rect_)

                        point = New PointF(PosX + 1, PosY_0 + 1)
                        ' ZALDETEC_VA_VD(n, a) is field a of specimen n. Field 1 also serves as the
                        ' chart series name.
                        aktText = ZALDETEC_VA_VD(n, a)
                        e.Graphics.DrawString(aktText, Font_normal, brush, point)
                        PosY_0 += Height
                    Next
                Next

                e.Graphics.ResetTransform()

                ' Ends the document after page 2.
                e.HasMorePages = False

                ' Resetting lets a second rendering, such as printing from the preview, start
                ' again at page 1.
                m_AktPage = 0



        End Select

        ' Keeps the normal path from reaching the error label, whose reset already happened on
        ' page 2.
        Exit Sub

Fehler:
        ' After an error, HasMorePages keeps its default False, and the counter reset makes the
        ' next rendering start at page 1.
        m_AktPage = 0

    End Sub

    ''' <summary>
    ''' Builds the stress–temperature chart from the stored result curve of each specimen listed in
    ''' ZALDETEC_VA_VD.
    ''' </summary>
    Sub ZALDETEC_VA_chart_TSRST_erstellen()

        ' Index 1 is the lowest X-axis value and index 2 the highest. Both start at 20 °C, and
        ' only the lower limit moves with the data.
        Dim Skal_Achse(2) As Double
        Dim IndexPK As Integer
        Dim AnzPK As Integer
        Dim ReadError As Integer
        Dim ax_Temp_Einh As String
        ' Filled by the reader. The loop below reads the point count from (0, 0) and, for each row
        ' n, the temperature from column 1 and the stress from column 2.
        Dim Ergebnis(1, 2) As Double

        ' Fehler sits at the very end, so an error here leaves the chart as far as it was built.
        On Error GoTo Fehler

        ' The first call finds no area and skips the clearing. Later calls remove what the
        ' previous page 2 built.
        If ZALDETEC_VA_chart.ChartAreas.Count > 0 Then
            ZALDETEC_VA_chart.Series.Clear()
            ZALDETEC_VA_chart.ChartAreas.Clear()
            ZALDETEC_VA_chart.Legends.Clear()

        End If

        ' The integer 0 becomes the area name "0". The legend below refers to the area by that
        ' same name.
        ZALDETEC_VA_chart.ChartAreas.Add(0)
        ' Position values are percentages, so the single area fills the whole chart image.
        ZALDETEC_VA_chart.ChartAreas(0).Position.X = 0
        ZALDETEC_VA_chart.ChartAreas(0).Position.Y = 0
        ZALDETEC_VA_chart.ChartAreas(0).Position.Height = 100
        ZALDETEC_VA_chart.ChartAreas(0).Position.Width = 100
        ' The large 16-point fonts stay readable after the 1000-pixel bitmap shrinks to 140 mm.
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)

        ZALDETEC_VA_chart.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)

        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1

        ZALDETEC_VA_chart.ChartAreas(0).AxisY.Title = "kryog. Spannung σ(cry) [N/mm²]"
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"

        ZALDETEC_VA_chart.Legends.Add(0)
        ZALDETEC_VA_chart.Legends(0).DockedToChartArea = 0
        ZALDETEC_VA_chart.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        ZALDETEC_VA_chart.Legends(0).Font = New Font("Arial", 16)

        Skal_Achse(1) = 20
        Skal_Achse(2) = 20

        AnzPK = ZALDETEC_VA_VD(0, 0)

        ' With no specimens, the chart keeps an empty area with default axis limits.
        If AnzPK = 0 Then Exit Sub

        For IndexPK = 1 To AnzPK
            ReadError = 0
            ' Field 1 of the specimen row goes to the reader and, if not empty, names the series.
            ax_Temp_Einh = ZALDETEC_VA_VD(IndexPK, 1)

            ' Reads the result curve of specimen IndexPK, using ZALDETEC_VA_VD(0, 1) as the first
            ' argument. A nonzero ReadError signals failure.
            AD_DatVerw.SELMEVO_DatV.VA_AWG_AbkV_ErgE_einlesen(ZALDETEC_VA_VD(0, 1), IndexPK, ax_Temp_Einh, Ergebnis, ReadError)

            ' One failed read ends the build. Series already added stay, but the axis limits below
            ' are not applied.
            If ReadError <> 0 Then
                Exit Sub
            End If

            ' The series is added under a numeric name and indexed by position, then renamed
            ' below.
            ZALDETEC_VA_chart.Series.Add(IndexPK - 1)
            ZALDETEC_VA_chart.Series(IndexPK - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ZALDETEC_VA_chart.Series(IndexPK - 1).BorderWidth = 2

            If ax_Temp_Einh = "" Then
                ZALDETEC_VA_chart.Series(IndexPK - 1).Name = "PK-Nr." & IndexPK
            Else
                ZALDETEC_VA_chart.Series(IndexPK - 1).Name = ax_Temp_Einh
            End If

            ' Adds every point of the curve, X as temperature and Y as stress.
            For n As Double = 1 To Ergebnis(0, 0)
                ZALDETEC_VA_chart.Series(IndexPK - 1).Points.AddXY(Ergebnis(n, 1), Ergebnis(n, 2))

                ' Trace with temperatures 10, -12.4 and -25.6: 20 > 10 sets the minimum to 5; 5 >
                ' -12.4 sets it to -17; -17 > -25.6 sets it to -26 - 5 = -31. The limit ends about
                ' 5 °C below the coldest point.
                If Skal_Achse(1) > Ergebnis(n, 1) Then Skal_Achse(1) = Math.Round(Ergebnis(n, 1), 0) - 5

            Next

        Next

        ' X runs from the derived minimum to a fixed 20 °C in 5-degree steps. Y starts at 0 and
        ' grows with the data.
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Minimum = Skal_Achse(1)
        ZALDETEC_VA_chart.ChartAreas(0).AxisY.Minimum = 0
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Maximum = Skal_Achse(2)
        ZALDETEC_VA_chart.ChartAreas(0).AxisX.Interval = 5

' Error target and normal end alike. Nothing follows it.
Fehler:

    End Sub

End Module
