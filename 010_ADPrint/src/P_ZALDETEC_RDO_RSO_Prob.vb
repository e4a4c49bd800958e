Imports System.Drawing.Printing
Imports AD_0
Imports AD_Grafik

''' <summary>
''' Report of the probabilistic RSO Asphalt evaluation: cover page, then the layer materials of
''' ZALDETEC_RDO_Mat and the failure probability per year of Prob_AusfWGes against the limit
''' Prog_Para_RDO_RSO(7) [%]. Settings dialog and preview as in DruckRoutine_RDO_RSO_Det.
''' </summary>
Module P_ZALDETEC_RDO_RSO_Prob

    Public Sub DruckRoutine_RDO_RSO_Prob()

        Dim Form_Print_Main As New F_Print_Main
        Dim PrintDokument As New PrintDocument
        Dim Inhalt_Text As String
        Dim Datei_Port As Integer
        Dim Datei_Name As String
        Dim Text_L, Z_Start, Z_Ende As Integer

        PrintDokument.DocumentName = "Bericht_" & Prog_RDO_RSO_Name

        Inhalt_Text = ""
        If ZALDETEC_RDO_Text(1, 0) > 0 Then
            For Zeile = 1 To ZALDETEC_RDO_Text(1, 0)
                Inhalt_Text &= ZALDETEC_RDO_Text(1, Zeile) & vbNewLine
            Next
        End If
        Form_Print_Main.Text_Projekt.Text = Inhalt_Text

        Inhalt_Text = ""
        If ZALDETEC_RDO_Text(2, 0) > 0 Then
            For Zeile = 1 To ZALDETEC_RDO_Text(2, 0)
                Inhalt_Text &= ZALDETEC_RDO_Text(2, Zeile) & vbNewLine
            Next
        Else
            ' A stored editor text always wins. The address file in the settings folder is read
            ' only when block 2 is empty, and a missing file leaves the field blank.
            Datei_Name = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
            If System.IO.File.Exists(Datei_Name) Then
                Datei_Port = FreeFile()
                FileOpen(Datei_Port, Datei_Name, OpenMode.Input)
                Do While Not EOF(Datei_Port)
                    Inhalt_Text = Inhalt_Text & LineInput(Datei_Port) & vbNewLine
                Loop
                FileClose(Datei_Port)
            End If
        End If
        Form_Print_Main.Text_Bearbeiter.Text = Inhalt_Text

        Datei_Name = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        If System.IO.File.Exists(Datei_Name) Then
            Form_Print_Main.PicBox_Logo.Enabled = True
            Form_Print_Main.CheckBox_Logo.Checked = True
            Dim fs As New System.IO.FileStream(Datei_Name, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Copying into a new Bitmap separates the image from the stream. This lets the stream
            ' be closed on the next line while ZALDETEC_RDO_Logo stays usable for the print pages.
            ZALDETEC_RDO_Logo = New Bitmap(System.Drawing.Bitmap.FromStream(fs))
            fs.Close()
            Form_Print_Main.PicBox_Logo.Image = AD_Grafik_Tools.AD_Grafik_AutoSizeImage(ZALDETEC_RDO_Logo, 150, 150, False)
        Else
            Form_Print_Main.PicBox_Logo.Enabled = False
            Form_Print_Main.CheckBox_Logo.Enabled = False
            Form_Print_Main.CheckBox_Logo.Checked = False
        End If

        Form_Print_Main.TextDatum.Text = Date.Today
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            Form_Print_Main.Combo_Printer_Auswahl.Items.Add(strPrinter)
        Next
        ' This preselects the printer that a new PrintDocument uses by default, so the user only
        ' has to change it for another printer.
        Form_Print_Main.Combo_Printer_Auswahl.SelectedItem = PrintDokument.PrinterSettings.PrinterName
        ' Only a value of 1 after the dialog closes leads to printing. Resetting it here keeps a
        ' value left over from an earlier dialog from starting a print.
        Prog_Abfrage = 0

        Form_Print_Main.ShowDialog()

        If Prog_Abfrage = 1 Then   ' OK-Button gewählt
            PrintDokument.PrinterSettings.PrinterName = Form_Print_Main.Combo_Printer_Auswahl.SelectedItem

            ' Projekt- (1) und Bearbeitertext (2) zeilenweise übernehmen
            For k = 1 To 2
                If k = 1 Then Inhalt_Text = Form_Print_Main.Text_Projekt.Text Else Inhalt_Text = Form_Print_Main.Text_Bearbeiter.Text
                Text_L = Len(Inhalt_Text)
                ZALDETEC_RDO_Text(k, 0) = 0
                Z_Start = 0
                Z_Ende = 1
                For I = 1 To Text_L
                    If Mid(Inhalt_Text, I, 1) = Chr(13) Then
                        Z_Start = Z_Start + 1
                        ZALDETEC_RDO_Text(k, Z_Start) = Mid(Inhalt_Text, Z_Ende, I - Z_Ende)
                        ZALDETEC_RDO_Text(k, 0) = Z_Start
                        Z_Ende = I + 2
                    ElseIf I >= Z_Ende Then
                        ' Until the next CR is found, this keeps writing the whole rest of the
                        ' text into the next slot. A later CR then overwrites that slot with just
                        ' the part before it.
                        ZALDETEC_RDO_Text(k, Z_Start + 1) = Mid(Inhalt_Text, Z_Ende, Text_L)
                        ZALDETEC_RDO_Text(k, 0) = Z_Start + 1
                    End If
                Next
            Next k

            ' Cell (0, 0) becomes the logo flag for the cover page. It is set only when there is
            ' an editor text and the logo box is checked, so a logo never appears without the
            ' editor block.
            If ZALDETEC_RDO_Text(2, 0) <> 0 And Form_Print_Main.CheckBox_Logo.Checked = True Then
                ZALDETEC_RDO_Text(0, 0) = 1
            Else
                ZALDETEC_RDO_Text(0, 0) = 0
            End If
            If Form_Print_Main.TextDatum.Text <> "" Then
                ZALDETEC_RDO_Text(0, 1) = Form_Print_Main.TextDatum.Text
            Else
                ZALDETEC_RDO_Text(0, 1) = 0
            End If
            ' Cells (0, 1) and (0, 2) of the text array carry the date and this code to
            ' PrintPage_RDO_RSO_Prob. The page routine reads them from the shared array, not from
            ' the dialog.
            ZALDETEC_RDO_Text(0, 2) = ZALDETEC_Print_Code(0)

            Form_Print_Main.Close()

            Dim PrintVorschau As New PrintPreviewDialog
            ' The page counter must start at 0, because PrintPage_RDO_RSO_Prob increments it
            ' before choosing the page. With 0 the first call draws the cover.
            m_AktPage = 0
            AddHandler PrintDokument.PrintPage, New PrintPageEventHandler(AddressOf PrintPage_RDO_RSO_Prob)
            PrintVorschau.Document = PrintDokument
            PrintVorschau.WindowState = FormWindowState.Maximized
            PrintVorschau.ShowDialog()
            PrintDokument = Nothing
        End If

    End Sub

    ''' <summary>
    ''' This is called once per page by the PrintDocument. It uses the shared m_AktPage to decide
    ''' what to draw: call 1 draws the cover, and every later call draws the table page and ends the
    ''' document. All coordinates are in millimetres because of PageUnit.
    ''' </summary>
    Public Sub PrintPage_RDO_RSO_Prob(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim as_text As String
        Dim al_x, al_y As Integer

        On Error GoTo Fehler

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim br_brush_schwarz As New SolidBrush(Color.Black)
        Dim br_brush_hellgrau As New SolidBrush(Color.LightGray)
        Dim br_brush_rosa As New SolidBrush(Color.LightPink)
        Dim br_font_6 As New Font("Arial", 8)
        Dim br_font_8 As New Font("Arial", 10)
        Dim br_font_bold_11 As New Font("Arial", 11, FontStyle.Bold)
        Dim br_font_bold_12 As New Font("Arial", 12, FontStyle.Bold)
        Dim br_font_bold_18 As New Font("Arial", 18, FontStyle.Bold)
        Dim br_format_senkrecht As New StringFormat()
        br_format_senkrecht.FormatFlags = StringFormatFlags.DirectionVertical
        Dim br_pen_schwarz_fein As New Pen(Color.Black, 0.1)

        ' Wasserzeichen
        Dim bitmap_demo_read As New Bitmap(600, 800)
        Dim graph_demo_read As Graphics = Graphics.FromImage(bitmap_demo_read)
        graph_demo_read.RotateTransform(50)
        graph_demo_read.DrawString("EDUCATIONAL VERSION", New Font("Arial", 50, FontStyle.Bold), Brushes.Gray, 65, 5)
        Dim bitmap_test_read As New Bitmap(600, 800)
        Dim graph_test_read As Graphics = Graphics.FromImage(bitmap_test_read)
        graph_test_read.RotateTransform(50)
        graph_test_read.DrawString("BETA-TEST VERSION", New Font("Arial", 50, FontStyle.Bold), Brushes.Gray, 65, 5)

        ' The counter is advanced before the Select Case, so it reads 1 for the cover and 2 for
        ' the table page.
        m_AktPage = m_AktPage + 1

        ' The watermark bitmaps are drawn before the page content, so the text and tables lie on
        ' top of them. This happens only for the two licence kinds "E" and "B".
        If Prog_Liz_Art = "E" Then e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
        If Prog_Liz_Art = "B" Then e.Graphics.DrawImage(bitmap_test_read, 35, 50)
        e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
        e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)
        e.Graphics.DrawString("ADtoPave 2025.02.004", br_font_6, br_brush_schwarz, New PointF(15, 250), br_format_senkrecht)
        e.Graphics.DrawString(Prog_Liz_Nr, br_font_6, br_brush_schwarz, New PointF(12, 250), br_format_senkrecht)
        e.Graphics.DrawString(ZALDETEC_RDO_Text(0, 2), br_font_6, br_brush_schwarz, New PointF(9, 250), br_format_senkrecht)
        e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)
        e.Graphics.DrawString("Seite " & m_AktPage, br_font_8, br_brush_schwarz, 170, 15)
        e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt (probabilistisch)", br_font_8, br_brush_schwarz, 25, 15)

        Select Case m_AktPage
            Case 1 ' Deckblatt
                e.Graphics.DrawString("Ergebnisbericht", br_font_bold_18, br_brush_schwarz, New PointF(25, 80))
                e.Graphics.DrawString("zur probabilistischen Prognoseberechnung", br_font_bold_18, br_brush_schwarz, New PointF(25, 88))
                e.Graphics.DrawString(Prog_RDO_RSO_Name, br_font_bold_12, br_brush_schwarz, New PointF(25, 100))

                e.Graphics.DrawString("Projekt :", br_font_bold_12, br_brush_schwarz, New PointF(25, 150))
                For n = 1 To ZALDETEC_RDO_Text(1, 0)
                    e.Graphics.DrawString(ZALDETEC_RDO_Text(1, n), br_font_bold_12, br_brush_schwarz, New PointF(60, 150 + (n - 1) * 6))
                Next
                e.Graphics.DrawString("Bearbeiter :", br_font_bold_12, br_brush_schwarz, New PointF(25, 200))
                If ZALDETEC_RDO_Text(0, 0) = 1 Then
                    Dim ieZoom As Double
                    ' The logo is fitted into 30 mm along its longer side, and the shorter side is
                    ' scaled by the same ratio. For example, a 300 by 150 pixel logo gives ieZoom
                    ' = 2 and a box of 30 by 15 mm at (150, 200).
                    If ZALDETEC_RDO_Logo.Width >= ZALDETEC_RDO_Logo.Height Then
                        ieZoom = ZALDETEC_RDO_Logo.Width / ZALDETEC_RDO_Logo.Height
                        e.Graphics.DrawImage(ZALDETEC_RDO_Logo, New Rectangle(150, 200, 30, CInt(30 / ieZoom)))
                    Else
                        ieZoom = ZALDETEC_RDO_Logo.Height / ZALDETEC_RDO_Logo.Width
                        e.Graphics.DrawImage(ZALDETEC_RDO_Logo, New Rectangle(150, 200, CInt(30 / ieZoom), 30))
                    End If
                End If
                For n = 1 To ZALDETEC_RDO_Text(2, 0)
                    e.Graphics.DrawString(ZALDETEC_RDO_Text(2, n), br_font_bold_12, br_brush_schwarz, New PointF(60, 200 + (n - 1) * 6))
                Next
                If ZALDETEC_RDO_Text(0, 1) <> "0" Then
                    e.Graphics.DrawString("Datum :", br_font_bold_12, br_brush_schwarz, New PointF(25, 250))
                    e.Graphics.DrawString(ZALDETEC_RDO_Text(0, 1), br_font_bold_12, br_brush_schwarz, New PointF(60, 250))
                End If
                ' Setting HasMorePages here makes the preview call the handler again for the table
                ' page.
                e.HasMorePages = True

            Case Else ' Aufbau und Ausfallwahrscheinlichkeit
                al_x = 25
                al_y = 25
                e.Graphics.DrawString("1- verwendete Materialien", br_font_bold_11, br_brush_schwarz, New PointF(al_x, al_y))
                al_y += 8
                Dim REC_Spalte() As Integer = {25, 75, 20}
                Dim Kopf() As String = {"Schicht.-Nr.", "Mat.-Bezeichnung", "Kennung"}
                ' Row 0 draws the grey header from Kopf. Rows 1 to ZALDETEC_RDO_Mat(0, 0) draw
                ' columns 1 to 3 of the material array into the three cells, whose widths are 25,
                ' 75 and 20 mm. Each row is 4 mm high.
                For z = 0 To ZALDETEC_RDO_Mat(0, 0)
                    al_x = 25
                    For s = 0 To 2
                        If z = 0 Then
                            e.Graphics.FillRectangle(br_brush_hellgrau, New Rectangle(al_x, al_y, REC_Spalte(s), 4))
                            as_text = Kopf(s)
                        Else
                            as_text = CStr(ZALDETEC_RDO_Mat(z, s + 1))
                        End If
                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, New Rectangle(al_x, al_y, REC_Spalte(s), 4))
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, New PointF(al_x, al_y + 1))
                        al_x += REC_Spalte(s)
                    Next
                    al_y += 4
                Next

                al_y += 8
                al_x = 25
                e.Graphics.DrawString("2- Ausfallwahrscheinlichkeit je Nutzungsjahr", br_font_bold_11, br_brush_schwarz, New PointF(al_x, al_y))
                al_y += 6
                e.Graphics.DrawString("zulässige Ausfallwahrscheinlichkeit: " & Prog_Para_RDO_RSO(7) & " %", br_font_6, br_brush_schwarz, New PointF(al_x, al_y))
                al_y += 6
                e.Graphics.FillRectangle(br_brush_hellgrau, New Rectangle(al_x, al_y, 60, 4))
                e.Graphics.DrawRectangle(br_pen_schwarz_fein, New Rectangle(al_x, al_y, 30, 4))
                e.Graphics.DrawRectangle(br_pen_schwarz_fein, New Rectangle(al_x + 30, al_y, 30, 4))
                e.Graphics.DrawString("Jahr", br_font_6, br_brush_schwarz, New PointF(al_x, al_y + 1))
                e.Graphics.DrawString("Ausfallw. [%]", br_font_6, br_brush_schwarz, New PointF(al_x + 30, al_y + 1))
                ' Element 0 of Prob_AusfWGes holds the number of years, and elements 1 onward hold
                ' the fractions. A value of 0.0123 prints as 1.23. It is shaded pink when that
                ' percentage exceeds Prog_Para_RDO_RSO(7).
                For i = 1 To CInt(Prob_AusfWGes(0))
                    al_y += 4
                    ' Ein Jahr über der zulässigen Ausfallwahrscheinlichkeit wird markiert.
                    If Prob_AusfWGes(i) * 100 > Prog_Para_RDO_RSO(7) Then
                        e.Graphics.FillRectangle(br_brush_rosa, New Rectangle(al_x, al_y, 60, 4))
                    End If
                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, New Rectangle(al_x, al_y, 30, 4))
                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, New Rectangle(al_x + 30, al_y, 30, 4))
                    e.Graphics.DrawString(i, br_font_6, br_brush_schwarz, New PointF(al_x + 1, al_y + 1))
                    e.Graphics.DrawString((Prob_AusfWGes(i) * 100).ToString("n2"), br_font_6, br_brush_schwarz, New PointF(al_x + 31, al_y + 1))
                Next

                e.HasMorePages = False
                ' The counter is reset after the last page, so the preview can render the document
                ' again, or send it to the printer, starting from the cover.
                m_AktPage = 0
        End Select
        Exit Sub

Fehler:
        ' Any error ends the document at the current page and resets the counter the same way the
        ' last page does, so the next render starts again at page 1.
        e.HasMorePages = False
        m_AktPage = 0

    End Sub

End Module
