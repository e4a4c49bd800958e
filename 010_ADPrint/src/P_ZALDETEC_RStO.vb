Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_4
Imports AD_1.Mod_1
Imports AD_1.Mod_3
Imports AD_1.Mod_4

''' <summary>
''' Builds and previews the printed RStO report. DruckRoutine_RStO collects the texts in a dialog
''' and stores them in ZALDETEC_RStO_Text. PrintPage_RStO then draws four pages from that array and the
''' other ZALDETEC_ values, one page per PrintPage event.
''' </summary>
Module P_ZALDETEC_RStO
    ''' <summary>
    ''' Full-size logo kept between the dialog and the page drawing. It is assigned only when
    ''' Firmen_Logo.BLD exists. Page 1 reads it only when ZALDETEC_RStO_Text(0, 0) is 1, and that needs
    ''' the logo checkbox, which is disabled and unchecked when the file is missing.
    ''' </summary>
    Public ZALDETEC_RStO_Logo As Bitmap
    ''' <summary>
    ''' Fills the print dialog from ZALDETEC_RStO_Text, shows it, writes the edited values back and opens
    ''' a maximised print preview. In ZALDETEC_RStO_Text, row 1 holds the project lines and row 2 the
    ''' editor lines, each with the line count in column 0 and the lines from column 1 on. Row 0
    ''' holds the logo flag in column 0, the date in column 1 and the text from ZALDETEC_Print_Code(0) in
    ''' column 2.
    ''' </summary>
    Public Sub DruckRoutine_RStO()

        ' A new dialog form is created on every call, so the printer list, the text boxes and the
        ' checkbox start from their designer state each time. Only the steps below fill them, and
        ' nothing from an earlier run of this routine carries over through the form itself.
        Dim formPrintMain As New F_Print_Main()
        ' The PrintDocument is local to this call. The preview and any printing started from
        ' inside the preview both use this object, and PrintPage_RStO is attached to it further
        ' down, after the dialog has been confirmed.
        Dim printDoc As New System.Drawing.Printing.PrintDocument

        Dim myPrinterName As String
        Dim tempText_Pfad As String
        Dim tempText_Len As Integer
        Dim tempInt_File As Integer
        Dim tempText As String
        Dim i As Integer

        ' Placeholder bitmap. It is replaced by the decoded logo when the logo file exists, and
        ' the logo branch is the only code that reads tempImg, so its 150 x 150 size never reaches
        ' the page.
        Dim tempImg As New Bitmap(150, 150)
        ' DocumentName is the title the print system shows for this job, both in the preview and
        ' in the print queue, built from the fixed prefix and RStO_Name.
        printDoc.DocumentName = "Bericht_" & RStO_Name ' Name for Print Preview

        '****************************************************************************************
        '*** Text Projektbezeichnung
        '****************************************************************************************
        tempText = ""
        ' Column 0 is the line count. The lines are joined with CR LF so the text box shows one
        ' per line, and the split after the dialog finds them again.
        If ZALDETEC_RStO_Text(1, 0) > 0 Then
            ' Reads the stored lines from column 1 up to the count in column 0. With a count of 3,
            ' columns 1, 2 and 3 are joined, each followed by CR LF, so the box text ends with a
            ' line break after the last line.
            For i = 1 To ZALDETEC_RStO_Text(1, 0)
                tempText = tempText & ZALDETEC_RStO_Text(1, i) & vbCrLf
            Next
        End If
        ' The trailing CR LF after the last line does not create an extra empty line when the box
        ' is split after the dialog, so an unedited box gives back the same count and the same
        ' lines.
        formPrintMain.Text_Projekt.Text = tempText
        '****************************************************************************************
        '*** Text Bearbeiter
        '****************************************************************************************
        tempText = ""
        ' Stored editor lines take precedence; the company address file is read only when the
        ' count is 0.
        If ZALDETEC_RStO_Text(2, 0) > 0 Then
            ' Same join as for the project lines, over row 2 of ZALDETEC_RStO_Text.
            For i = 1 To ZALDETEC_RStO_Text(2, 0)
                tempText = tempText & ZALDETEC_RStO_Text(2, i) & vbCrLf
            Next
        Else
            ' Fallback editor text: every line of Firmen_Adresse.txt in the settings folder, each
            ' followed by CR LF. A missing file leaves the editor box empty.
            tempText_Pfad = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
            ' File.Exists returns False both for a missing file and for a path that cannot be
            ' checked, so in either case the editor box simply stays empty and no error reaches
            ' the user.
            If System.IO.File.Exists(tempText_Pfad) = True Then
                ' FreeFile returns a file number not in use. FileClose below releases it, so later
                ' FreeFile calls can hand it out again.
                tempInt_File = FreeFile()
                tempText = ""
                ' OpenMode.Input opens the file for sequential text reading. A file that exists
                ' but cannot be opened throws here, before the dialog is shown.
                FileOpen(tempInt_File, tempText_Pfad, OpenMode.Input)
                ' EOF is tested before each read, so an empty file runs the loop zero times and
                ' leaves the editor box blank, the same result as a missing file.
                Do While Not EOF(tempInt_File)
                    ' LineInput returns a line without its line break, so CR LF is added back to
                    ' keep one line per row in the box.
                    tempText = tempText & LineInput(tempInt_File) & vbCrLf
                Loop
                FileClose(tempInt_File)
            End If
        End If
        ' Whatever the box shows, stored lines or file text, is split back into row 2 after the
        ' dialog. File text the user confirms therefore becomes stored editor lines, and the next
        ' run shows those instead of reading the file again.
        formPrintMain.Text_Bearbeiter.Text = tempText
        '****************************************************************************************
        '*** Logo
        '****************************************************************************************
        tempText_Pfad = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        ' With a logo file the checkbox starts checked, so the logo prints unless the user clears
        ' it.
        If System.IO.File.Exists(tempText_Pfad) = True Then

            formPrintMain.PicBox_Logo.Enabled = True
            ' Checking the box here only sets its start state. The logo flag is decided after the
            ' dialog from the box's value at that time, together with the editor line count.
            formPrintMain.CheckBox_Logo.Checked = True

            ' The stream is opened read-only. FileMode.Open throws if the file has disappeared
            ' between the Exists check and this line.
            Dim fstr As New System.IO.FileStream(tempText_Pfad, IO.FileMode.Open, IO.FileAccess.Read)
            ' The file is decoded as an image whatever its .BLD extension. A file that cannot be
            ' decoded throws here, before the dialog opens.
            tempImg = New Drawing.Bitmap(Drawing.Bitmap.FromStream(fstr))
            ' Closing the stream is possible because the decoded image was copied into a new
            ' Bitmap just above. GDI+ needs the source stream open for the life of an image read
            ' from it, and the copy removes that tie, so the file is not held open while the
            ' dialog and preview run.
            fstr.Close()

            ' Printing uses this unscaled image; the preview box only gets a copy fitted to 150 x
            ' 150.
            ZALDETEC_RStO_Logo = tempImg

            ' The preview box gets its own image from AD_Grafik_AutoSizeImage, while
            ' ZALDETEC_RStO_Logo keeps the full image for page 1, so shrinking the preview does
            ' not lower the print quality.
            formPrintMain.PicBox_Logo.Image = AD_Grafik.AD_Grafik_Tools.AD_Grafik_AutoSizeImage(tempImg, 150, 150, False)
        Else
            ' Without a logo file the checkbox is disabled and unchecked, so the logo flag
            ' computed after the dialog is always 0.
            formPrintMain.PicBox_Logo.Enabled = False
            formPrintMain.CheckBox_Logo.Enabled = False
            formPrintMain.CheckBox_Logo.Checked = False
        End If
        '****************************************************************************************
        '*** Datum
        '****************************************************************************************
        formPrintMain.TextDatum.Text = Date.Today
        '****************************************************************************************
        '*** Drucker-Auswahl Send
        '****************************************************************************************
        For Each myPrinterName In Drawing.Printing.PrinterSettings.InstalledPrinters
            ' Every installed printer name is added in the order the system reports them, without
            ' filtering. The list is built anew on each call because the form is new.
            formPrintMain.Combo_Printer_Auswahl.Items.Add(myPrinterName)
        Next

        ' A new PrintDocument starts with the system default printer, so this preselects it in the
        ' list.
        formPrintMain.Combo_Printer_Auswahl.SelectedItem = printDoc.PrinterSettings.PrinterName
        ' The dialog sets Prog_Abfrage to 1 to go on. Clearing it first means that closing the
        ' dialog any other way cannot reuse a 1 left over from an earlier run.
        Prog_Abfrage = 0
        ' Modal: the code below runs only after the dialog has closed, and it reads the dialog's
        ' controls from that point on.
        formPrintMain.ShowDialog()
        '****************************************************************************************
        '*** Wenn Sie CANCEL wählen wird die Druckfunktion beendet und Ihnen
        '    die Möglichkeit gegeben einen anderen Drucker zu wählen.
        '****************************************************************************************
        If Prog_Abfrage <> 1 Then
            ' On cancel nothing is written back: ZALDETEC_RStO_Text keeps its values and no preview
            ' opens.
            Exit Sub
        End If

        ' After ShowDialog returns, a modal form is hidden rather than disposed, so its controls
        ' can still be read here and in the steps below until Close is called. The selected
        ' printer name becomes this document's printer, and printing started from the preview goes
        ' to it.
        printDoc.PrinterSettings.PrinterName = formPrintMain.Combo_Printer_Auswahl.SelectedItem
        '****************************************************************************************
        '*** eingegebene Daten sammeln
        '****************************************************************************************
        Dim tempLen As Integer
        ' In the split loops, j is the 1-based position where the current line starts in tempText,
        ' and i counts the lines finished so far.
        Dim j As Integer
        ' Splits the project box back into ZALDETEC_RStO_Text(1, 1..n), with the count in (1, 0). The
        ' editor box below is split the same way into row 2.
        tempText = formPrintMain.Text_Projekt.Text
        ' Len counts every character, CR and LF included, and the loop below walks them one by
        ' one.
        tempLen = Len(tempText)
        If tempLen > 0 Then
            ' i and j are reset before each box because the same variables serve both the project
            ' split and the editor split.
            i = 0
            j = 1
            ' Worked example for "AB", CR, LF, "CD" (length 6): at k = 1 and 2 the whole tail from
            ' j = 1 is written into column 1 with count 1; k = 3 is a CR, so column 1 becomes
            ' "AB", the count 1 and j = 5; k = 4 is skipped because 4 < 5; at k = 5 and 6 "CD"
            ' goes into column 2 and the count becomes 2.
            For k = 1 To tempLen
                ' Only a CR ends a line. An LF on its own, not preceded by a CR, would stay inside
                ' the line it appears in.
                If Mid(tempText, k, 1) = vbCr Then
                    i = i + 1
                    ' Mid(tempText, j, k - j) takes the characters from the line start up to, but
                    ' not including, the CR. An empty line between two breaks gives an empty
                    ' string and still counts, so "A", CR LF, CR LF, "B" gives three lines with
                    ' the middle one empty.
                    ZALDETEC_RStO_Text(1, i) = Mid(tempText, j, k - j)
                    ZALDETEC_RStO_Text(1, 0) = i
                    ' j = k + 2 steps over the CR and the character after it, which in a CR LF
                    ' pair is the LF, so the next line starts at its first real character.
                    j = k + 2
                ElseIf k >= j Then
                    ' Mid with a length that reaches past the end of the string returns only the
                    ' characters that exist, so tempLen works as a length that is always large
                    ' enough.
                    ZALDETEC_RStO_Text(1, i + 1) = Mid(tempText, j, tempLen)
                    ZALDETEC_RStO_Text(1, 0) = i + 1
                End If
            Next
        Else
            ' An empty box sets the count to 0, so page 1 prints no project lines. Older texts in
            ' columns 1 and up stay in the array but are not read.
            ZALDETEC_RStO_Text(1, 0) = 0
        End If

        tempText = formPrintMain.Text_Bearbeiter.Text
        tempLen = Len(tempText)
        ' A fallback address file read before the dialog ends with CR LF, so each of its lines
        ' becomes one entry in row 2, with no empty entry after the last.
        If tempLen > 0 Then
            i = 0
            j = 1
            For k = 1 To tempLen
                If Mid(tempText, k, 1) = vbCr Then
                    i = i + 1
                    ZALDETEC_RStO_Text(2, i) = Mid(tempText, j, k - j)
                    ZALDETEC_RStO_Text(2, 0) = i
                    j = k + 2
                ElseIf k >= j Then
                    ZALDETEC_RStO_Text(2, i + 1) = Mid(tempText, j, tempLen)
                    ZALDETEC_RStO_Text(2, 0) = i + 1
                End If
            Next
        Else
            ' An empty editor box sets the count to 0, which also switches the logo off below.
            ZALDETEC_RStO_Text(2, 0) = 0
        End If
        '****************************************************************************************
        '*** Wenn kein Bearbeiter eingegeben wurde, soll kein Logo gedruckt werden.
        '*** Bei (CheckBox_Logo.Checked = True) wird das Logo gedruckt.
        '****************************************************************************************
        If ZALDETEC_RStO_Text(2, 0) = 0 Then
            ZALDETEC_RStO_Text(0, 0) = 0
        Else
            ' The checkbox only matters when at least one editor line exists. Its value is read
            ' from the hidden form, so it reflects what the user left it at when closing the
            ' dialog.
            If formPrintMain.CheckBox_Logo.Checked = True Then
                ' Flag 1 makes page 1 draw ZALDETEC_RStO_Logo beside the editor block; it relies
                ' on the logo having been loaded in this run, because the box can only be checked
                ' when the file exists.
                ZALDETEC_RStO_Text(0, 0) = 1
            Else
                ZALDETEC_RStO_Text(0, 0) = 0
            End If
        End If

        '****************************************************************************************
        '*** Datum wurde unter ZALDETEC_RStO_Text(0, 1) gespeichert
        '****************************************************************************************
        If formPrintMain.TextDatum.Text <> vbNullString Then
            ' The date is stored as typed, without parsing, and page 1 prints it unchanged.
            ZALDETEC_RStO_Text(0, 1) = formPrintMain.TextDatum.Text
        Else
            ' An empty date box stores 0. Page 1 tests for "0" and then leaves out the whole Datum
            ' row, label included, so a date typed as 0 is hidden the same way.
            ZALDETEC_RStO_Text(0, 1) = 0
        End If
        '****************************************************************************************
        '*** Textinformationen zur Datei wurden unter ZALDETEC_RStO_Text(0, 2) bereitgestellt
        '****************************************************************************************
        ZALDETEC_RStO_Text(0, 2) = ZALDETEC_Print_Code(0)

        ' Everything the pages need has been copied into module variables by now; PrintPage_RStO
        ' does not read the form.
        formPrintMain.Close()

        '****************************************************************************************
        '*** Vorschau Routine starten
        '****************************************************************************************
        Dim printPreviewDialog As New PrintPreviewDialog With {.Document = printDoc}

        'Define the Initial page number
        m_AktPage = 0

        'Initialize Event-handler
        Dim docHandler As Printing.PrintPageEventHandler = New Printing.PrintPageEventHandler(AddressOf PrintPage_RStO)
        ' The handler is attached to a PrintDocument created in this call, so it is attached only
        ' once even when the routine runs many times.
        AddHandler printDoc.PrintPage, docHandler

        'Preview
        printPreviewDialog.Document = printDoc
        ' The preview window opens maximised. The window state does not change the page layout,
        ' which is fixed in millimetres in PrintPage_RStO.
        printPreviewDialog.WindowState = FormWindowState.Maximized
        ' Modal: the call returns after the user closes the preview.
        printPreviewDialog.ShowDialog()

        ' Clears only this local reference after the preview has closed. ZALDETEC_RStO_Text and
        ' ZALDETEC_RStO_Logo keep what was written during this run and are what the next call
        ' starts from.
        printDoc = Nothing

    End Sub
    ''' <summary>
    ''' Draws one page per call, chosen by m_AktPage. All positions are millimetres on a portrait
    ''' page. The side line runs from y 10 to 287 and the header rule from x 25 to 185, which fits a
    ''' 210 x 297 mm A4 sheet. Font sizes stay in points, because PageUnit does not change them.
    ''' </summary>
    Sub PrintPage_RStO(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)

        ' Bicubic interpolation applies wherever an image is scaled: the logo into its 30 mm box,
        ' the layer icon into 95 x 95 mm, and the watermark bitmaps.
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        ' SmoothingMode affects lines and rectangle edges. The TextRenderingHint set next applies
        ' to text only.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' From here on every coordinate, rectangle size and pen width is in millimetres, so the
        ' 0.1 pens draw 0.1 mm lines.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        ' Portrait orientation is set inside the page event on every call, and all coordinates
        ' below assume a portrait page.
        e.PageSettings.Landscape = False ' gibt an ob Querformat

        Dim tempText As String
        Dim tempPageText As String

        ' Brushes, fonts, pens and both watermark bitmaps are created anew on every page call, so
        ' nothing drawn on one page carries state into the next.
        Dim tempSolidBrush_Black As New SolidBrush(Color.Black)
        Dim tempSolidBrush_Gray As New SolidBrush(Color.Gray)
        Dim tempSolidBrush_LGray As New SolidBrush(Color.LightGray)
        Dim tempSolidBrush_Red As New SolidBrush(Color.Black)
        ' Font sizes are in points: 8 pt is an em height of about 2.8 mm, 10 pt about 3.5 mm and
        ' 18 pt about 6.4 mm. That is why 8 pt text fits the 4 and 5 mm table rows with a 1 mm top
        ' offset.
        Dim tempFont_bo_Text As New Font("Arial", 8)
        Dim tempFont_st_Text As New Font("Arial", 10)
        Dim tempFont_gr_Text As New Font("Arial", 11)
        Dim tempFont_bo_Title As New Font("Arial", 8, FontStyle.Bold)
        Dim tempFont_st_Title As New Font("Arial", 11, FontStyle.Bold)
        Dim tempFont_gr_Title As New Font("Arial", 12, FontStyle.Bold)
        Dim tempFont_bo_Logo As New Font("Arial", 10, FontStyle.Bold)
        ' The 18 pt bold font is used only for the two title lines on page 1.
        Dim tempFont_Icon As New Font("Arial", 18, FontStyle.Bold)

        Dim testFormat_Vertical As New StringFormat
        Dim testFromat_Center As New StringFormat
        Dim tempPen_Black As New Pen(Color.Black)
        Dim tempPen_Gray As New Pen(Color.Gray, 0.1)
        ' tempPen_LGray draws every table outline and every rule line in this routine, each 0.1 mm
        ' wide, so changing it changes the look of all four pages at once.
        Dim tempPen_LGray As New Pen(Color.Black, 0.1)
        Dim tempPosition As New PointF
        Dim tempRectangle As Rectangle
        ' DirectionVertical makes strings run top to bottom, turned by 90 degrees. The three
        ' margin strings at x = 9, 12 and 15 mm on every page use this format.
        testFormat_Vertical.FormatFlags = StringFormatFlags.DirectionVertical
        testFromat_Center.Alignment = StringAlignment.Center

        ' Watermark bitmaps, built on every call. The text is rotated 50 degrees about the
        ' bitmap's top-left corner and drawn in gray. The bitmap is then placed with its top-left
        ' corner at 35 mm, 50 mm when Prog_Liz_Art is "E" or "B"; any other value prints no
        ' watermark.
        Dim myFont As New Drawing.Font("Arial", 50, FontStyle.Bold)
        ' DrawImage at a point draws a bitmap at the physical size given by its resolution, not at
        ' one pixel per millimetre. At 96 dpi this 600 x 800 pixel image covers about 159 x 212
        ' mm, starting at its corner at 35, 50 mm.
        Dim bmp As New Bitmap(600, 800)
        Dim txtDraw As Graphics = Graphics.FromImage(bmp)
        Dim myString As String = "EDUCATIONAL VERSION"

        txtDraw.RotateTransform(50)
        ' 65, 5 are coordinates in the rotated frame, so the string runs down and to the right
        ' along the 50-degree direction. Any part that falls outside the 600 x 800 bitmap is cut
        ' off.
        txtDraw.DrawString(myString, myFont, System.Drawing.Brushes.Gray, 65, 5)

        Dim myFont2 As New Drawing.Font("Arial", 50, FontStyle.Bold)
        Dim bmp2 As New Bitmap(600, 800)
        Dim txtDraw2 As Graphics = Graphics.FromImage(bmp2)
        Dim myString2 As String = "BETA-TEST VERSION"

        txtDraw2.RotateTransform(50)
        txtDraw2.DrawString(myString2, myFont2, System.Drawing.Brushes.Gray, 65, 5)

        tempPosition = New PointF(1, 1)

        'Incrementing Page Number
        m_AktPage = m_AktPage + 1

        ' Each call draws exactly one page. Page 1 is the cover, page 2 the layer structure and
        ' summary, page 3 Anlage 1 (load B) and page 4 Anlage 2 (frost-safe thickness). Pages 1 to
        ' 3 set HasMorePages so the document asks for the next page, and page 4 clears it. A
        ' counter outside 1 to 4 draws nothing.
        Select Case m_AktPage
            ' Cover page: title, project lines, editor lines with an optional logo, and the date.
            Case 1
                ' tempPageText is built from m_AktPage in each Case, so the label always follows
                ' the counter: "Seite 1" here.
                tempPageText = "Seite " & m_AktPage
                If Prog_Liz_Art = "E" Then
                    e.Graphics.DrawImage(bmp, 35, 50)
                End If

                ' The two tests exclude each other, so at most one watermark appears on a page,
                ' and a page with any other Prog_Liz_Art value has none.
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bmp2, 35, 50)
                End If

                ' Margin marks repeated on every page: a side line at x = 20 mm and a short tick
                ' at mid-height, y = 148 of 297 mm.
                e.Graphics.DrawLine(tempPen_LGray, 20, 10, 20, 287)
                e.Graphics.DrawLine(tempPen_LGray, 5, 148, 15, 148)

                tempPosition = New PointF(15, 250)
                ' The version text is a literal here and in each of the other three Case blocks,
                ' so a new version string has to be entered in all four.
                tempText = "ADtoPave 2025.02.004"
                ' Vertical strings in the left margin at x = 15, 12 and 9 mm, all starting at y =
                ' 250. They show the program version, Prog_Liz_Nr and ZALDETEC_RStO_Text(0, 2).
                ' DirectionVertical turns the text by 90 degrees.
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                tempPosition = New PointF(12, 250)
                ' Prog_Liz_Nr is drawn as it is, in the middle margin column at x = 12 mm.
                tempText = Prog_Liz_Nr
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                tempPosition = New PointF(9, 250)
                tempText = ZALDETEC_RStO_Text(0, 2)
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                ' The header rule at y = 20 mm lies just under the 10 pt header texts, which start
                ' at y = 15 mm.
                e.Graphics.DrawLine(tempPen_LGray, 25, 20, 185, 20)
                ' Page label at x = 170 mm, level with the title at x = 25 mm; the same header is
                ' repeated on every page.
                e.Graphics.DrawString(tempPageText, tempFont_st_Text, tempSolidBrush_Black, 170, 15)

                ' The header title is a literal, repeated in each Case block like the version
                ' string.
                e.Graphics.DrawString("Dimensionierung nach den RStO 12/24", tempFont_st_Text, tempSolidBrush_Black, 25, 15)

                ' tempRec_X_DZ and tempRec_Y_DZ are Integer, so every position computed from them
                ' is a whole millimetre.
                Dim tempRec_X_DZ As Integer = 25
                Dim tempRec_Y_DZ As Integer = 80

                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Ergebnisbericht zur Dimensionierung"
                ' Both title lines use the 18 pt bold font at x = 25 mm, at y = 80 and 88 mm.
                e.Graphics.DrawString(tempText, tempFont_Icon, tempSolidBrush_Black, tempPosition)
                ' An 8 mm step for an 18 pt font, about 6.4 mm of em height, leaves roughly 1.6 mm
                ' between the two title lines.
                tempRec_Y_DZ = tempRec_Y_DZ + 8

                tempRec_X_DZ = 25
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "nach den RStO 12/24"
                e.Graphics.DrawString(tempText, tempFont_Icon, tempSolidBrush_Black, tempPosition)

                tempRec_X_DZ = 25
                ' The project block starts at y = 150 mm, just below the margin tick at 148 mm.
                tempRec_Y_DZ = 150
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Projekt :"
                ' Labels, project lines, editor lines and the date all use the 12 pt bold font, so
                ' they share one line height.
                e.Graphics.DrawString(tempText, tempFont_gr_Title, tempSolidBrush_Black, tempPosition)

                ' Labels sit at x = 25 mm and their values in a second column at x = 60 mm, 35 mm
                ' to the right.
                tempRec_X_DZ = 60
                ' Project lines are 6 mm apart, starting at y = 150. The 9th line sits at 198 mm;
                ' a 10th at 204 mm would reach the "Bearbeiter" row at 200 mm.
                For i = 1 To ZALDETEC_RStO_Text(1, 0)
                    tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ + ((i - 1) * 6))
                    tempText = ZALDETEC_RStO_Text(1, i)
                    e.Graphics.DrawString(tempText, tempFont_gr_Title, tempSolidBrush_Black, tempPosition)
                Next

                tempRec_X_DZ = 25
                ' Editor block at y = 200 mm. Its first row is shared by the label, the first
                ' editor line and the top edge of the logo.
                tempRec_Y_DZ = 200
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Bearbeiter :"
                e.Graphics.DrawString(tempText, tempFont_gr_Title, tempSolidBrush_Black, tempPosition)

                tempRec_X_DZ = 60
                ' The logo box is 30 mm on its longer side, placed at x = 150 mm with its top
                ' aligned to the editor block.
                If ZALDETEC_RStO_Text(0, 0) = 1 Then
                    Dim breite As Double
                    Dim hoehe As Double
                    ' The shorter side becomes 30 divided by the side ratio, rounded to whole
                    ' millimetres. Examples: a 300 x 100 px image gives ratio 3 and a 30 x 10 mm
                    ' box. A 250 x 100 px image gives 2.5, so the box is 30 x 12 mm. A square image
                    ' gives 30 x 30 mm.
                    If ZALDETEC_RStO_Logo.Width >= ZALDETEC_RStO_Logo.Height Then
                        ' breite is width divided by height, at least 1 in this branch, so 30 /
                        ' breite never exceeds 30 mm.
                        breite = ZALDETEC_RStO_Logo.Width / ZALDETEC_RStO_Logo.Height
                        ' CInt rounds to the nearest whole number and sends exact halves to the
                        ' even neighbour. A 700 x 300 px image gives 30 / 2.333 = 12.86, so 13 mm;
                        ' a ratio of 2.4 gives 12.5, which rounds to 12 mm. The image is stretched
                        ' into this rectangle, so the rounding can change its aspect slightly.
                        e.Graphics.DrawImage(ZALDETEC_RStO_Logo, New Rectangle(150, tempRec_Y_DZ, 30, CInt(30 / breite)))
                    Else
                        ' Portrait images likewise on height / width; a 100 x 200 px image gives a
                        ' 15 x 30 mm box.
                        hoehe = ZALDETEC_RStO_Logo.Height / ZALDETEC_RStO_Logo.Width
                        ' The width goes through the same CInt rounding, so a 300 x 700 px image
                        ' gives 30 / 2.333 = 12.86 and a 13 x 30 mm box.
                        e.Graphics.DrawImage(ZALDETEC_RStO_Logo, New Rectangle(150, tempRec_Y_DZ, CInt(30 / hoehe), 30))
                    End If
                End If
                ' Editor lines are also 6 mm apart, starting at y = 200. The 9th sits at 248 mm,
                ' just above the date row at 250 mm.
                For i = 1 To ZALDETEC_RStO_Text(2, 0)
                    ' Editor text starts at x = 60 mm and has 90 mm before it reaches the logo's
                    ' left edge at 150 mm, on the same rows as the logo.
                    tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ + ((i - 1) * 6))
                    tempText = ZALDETEC_RStO_Text(2, i)
                    e.Graphics.DrawString(tempText, tempFont_gr_Title, tempSolidBrush_Black, tempPosition)
                Next

                ' This test hides the whole Datum row, label included, when the stored date is 0,
                ' which is what DruckRoutine_RStO writes for an empty date box.
                If ZALDETEC_RStO_Text(0, 1) <> "0" Then
                    tempRec_X_DZ = 25
                    ' The date row at y = 250 mm is level with the start of the vertical margin
                    ' strings.
                    tempRec_Y_DZ = 250
                    tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                    tempText = "Datum :"
                    e.Graphics.DrawString(tempText, tempFont_gr_Title, tempSolidBrush_Black, tempPosition)

                    tempRec_X_DZ = 60
                    tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                    tempText = ZALDETEC_RStO_Text(0, 1)
                    e.Graphics.DrawString(tempText, tempFont_gr_Title, tempSolidBrush_Black, tempPosition)
                End If

                e.HasMorePages = True

            Case 2
                ' Each Case draws its own copy of the watermark, the margin strings and the
                ' header, so a change to that layout has to be made in all four blocks.
                tempPageText = "Seite " & m_AktPage
                If Prog_Liz_Art = "E" Then
                    e.Graphics.DrawImage(bmp, 35, 50)
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bmp2, 35, 50)
                End If

                e.Graphics.DrawLine(tempPen_LGray, 20, 10, 20, 287)
                e.Graphics.DrawLine(tempPen_LGray, 5, 148, 15, 148)

                tempPosition = New PointF(15, 250)
                tempText = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                tempPosition = New PointF(12, 250)
                tempText = Prog_Liz_Nr
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                e.Graphics.DrawLine(tempPen_LGray, 25, 20, 185, 20)

                tempPosition = New PointF(9, 250)
                tempText = ZALDETEC_RStO_Text(0, 2)
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                e.Graphics.DrawString(tempPageText, tempFont_st_Text, tempSolidBrush_Black, 170, 15)

                e.Graphics.DrawString("Dimensionierung nach den RStO 12/24", tempFont_st_Text, tempSolidBrush_Black, 25, 15)

                ' Page 2: layer structure icon and summary table. The table rows start below the
                ' 95 mm icon.
                Dim tempRec_X_DZ As Integer = 25
                ' Page 2 content starts at y = 25 mm, 5 mm below the header rule.
                Dim tempRec_Y_DZ As Integer = 25

                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "1- Konstruktionsaufbau"
                e.Graphics.DrawString(tempText, tempFont_st_Title, tempSolidBrush_Black, tempPosition)
                ' After the section title the position is 35 mm, where the icon's top edge goes.
                tempRec_Y_DZ = tempRec_Y_DZ + 10

                Dim tempBMP_KAufbau_Temp As New System.Drawing.Bitmap(550, 550)
                Dim tempGraphics_KAufbau_Temp As Graphics = Graphics.FromImage(tempBMP_KAufbau_Temp)
                ' tempKAufbau_Temp is declared (1, 7), giving indices 0 to 1 by 0 to 7. It
                ' receives the layer data from the generator call below before it is passed to the
                ' icon routine.
                Dim tempKAufbau_Temp(1, 7) As Object
                Dim tempAufbau_Icon_Temp As Bitmap

                ' The arguments go in the order 1, 3, 2, 4 of ZALDETEC_RStO_KAufbau, not in index
                ' order. On this page index 1 is shown as the Bauweise, 3 as the further layers, 2
                ' as the load class and 4 as the minimum thickness.
                AD_Grafik.AD_RStO_KAufbau.AD_RStO_KAufbau_gen(ZALDETEC_RStO_KAufbau(1), ZALDETEC_RStO_KAufbau(3), ZALDETEC_RStO_KAufbau(2), ZALDETEC_RStO_KAufbau(4), tempKAufbau_Temp)
                ' Copies column 5 of row (0, 0) - 1 into (0, 4). This runs after the generator has
                ' filled the array and before the array goes to the icon routine. The row index
                ' means (0, 0) must be at least 1 after the call.
                tempKAufbau_Temp(0, 4) = tempKAufbau_Temp(tempKAufbau_Temp(0, 0) - 1, 5)

                '*** Icon erstellen
                tempAufbau_Icon_Temp = AD_Grafik.AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(tempKAufbau_Temp, 1)
                ' The icon is drawn 95 x 95 mm at x = 60, and the next block starts 103 mm lower.
                e.Graphics.DrawImage(tempAufbau_Icon_Temp, New Rectangle(60, tempRec_Y_DZ, 95, 95))
                ' With the icon starting at 35 mm, this step moves the position to 138 mm.
                tempRec_Y_DZ = tempRec_Y_DZ + 100 + 3

                ' Two-column table layout: label cell 65 mm (tempRec_tx), value cell 95 mm
                ' (tempRec_ty), row height 5 mm (tempRec_th). 25 + 65 + 95 = 185, so the table
                ' ends under the end of the header rule.
                Dim tempRec_tx As Integer = 65
                Dim tempRec_ty As Integer = 95
                Dim tempRec_th As Integer = 5
                Dim tempRectangle_Temp As System.Drawing.Rectangle
                ' The extra 8 mm puts the first table row at 146 mm, so the four rows sit at 146,
                ' 151, 156 and 161 mm.
                tempRec_Y_DZ = tempRec_Y_DZ + 8
                tempRec_X_DZ = 25
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                ' Label cells are filled light gray before their outline is drawn, so the outline
                ' stays visible on top. Value cells are only outlined.
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                ' Text starts 5 mm right of the cell edge and 1 mm below its top. The same offsets
                ' are used in every two-column table in this routine.
                tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                tempText = "Bauweise"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                ' Value texts come from ZALDETEC_RStO_Bauweise_txt, so a code with no Case there gives
                ' an empty cell.
                tempText = ZALDETEC_RStO_Bauweise_txt(1, ZALDETEC_RStO_KAufbau(1))
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                ' Rows are stacked by adding the 5 mm row height, so each row begins where the one
                ' above ends and neighbouring outlines share an edge.
                tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                tempText = "weitere Konstruktionsschichten"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                tempText = ZALDETEC_RStO_Bauweise_txt(3, ZALDETEC_RStO_KAufbau(3))
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                tempText = "Belastungsklasse"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                ' Index 2 gives the BK texts, and the same spellings are what page 4 compares
                ' ZALDETEC_RStO_MinDicke(1) against.
                tempText = ZALDETEC_RStO_Bauweise_txt(2, ZALDETEC_RStO_KAufbau(2))
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                tempText = "Mindestdicke des Oberbaus"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                ' ZALDETEC_RStO_KAufbau(4) is divided by 10 for the cm figure, so 650 prints as 65 cm.
                tempText = ZALDETEC_RStO_KAufbau(4) / 10 & " cm"
                ' RStO_MinDicke(0) picks the note after the thickness. A value of 1 adds
                ' "(Frostsicherheit)", 2 adds "(Tragfähigkeit der Frostschutzschicht)", and any
                ' other value adds nothing.
                If RStO_MinDicke(0) = 1 Then
                    tempText = tempText & "  (Frostsicherheit)"
                End If
                If RStO_MinDicke(0) = 2 Then
                    tempText = tempText & "  (Tragfähigkeit der Frostschutzschicht)"
                End If
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)


                ' The Anlagen list names the contents of pages 3 and 4.
                tempRec_Y_DZ = tempRec_Y_DZ + 20
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Anlagen"
                e.Graphics.DrawString(tempText, tempFont_st_Title, tempSolidBrush_Black, tempPosition)

                tempRec_Y_DZ = tempRec_Y_DZ + 10
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Anlage 1 - Bestimmung der dimensionierungsrelevanten Beanspruchung B"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                ' The 3 mm step is only a little more than the 2.8 mm em height of the 8 pt font,
                ' so the two list lines sit close together.
                tempRec_Y_DZ = tempRec_Y_DZ + 3
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Anlage 2 - Bestimmung der Mindestdicke des frostsicheren Oberbaus"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)


                e.HasMorePages = True

            Case 3
                ' Page 3 repeats the watermark, the margin strings and the header from pages 1 and
                ' 2 before its own content.
                tempPageText = "Seite " & m_AktPage
                If Prog_Liz_Art = "E" Then
                    e.Graphics.DrawImage(bmp, 35, 50)
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bmp2, 35, 50)
                End If

                e.Graphics.DrawLine(tempPen_LGray, 20, 10, 20, 287)
                e.Graphics.DrawLine(tempPen_LGray, 5, 148, 15, 148)

                tempPosition = New PointF(15, 250)
                tempText = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                tempPosition = New PointF(12, 250)
                tempText = Prog_Liz_Nr
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                e.Graphics.DrawLine(tempPen_LGray, 25, 20, 185, 20)

                tempPosition = New PointF(9, 250)
                tempText = ZALDETEC_RStO_Text(0, 2)
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                e.Graphics.DrawString(tempPageText, tempFont_st_Text, tempSolidBrush_Black, 170, 15)

                e.Graphics.DrawString("Dimensionierung nach den RStO 12/24", tempFont_st_Text, tempSolidBrush_Black, 25, 15)

                ' Page 3: Anlage 1. ZALDETEC_RStO_BZahl(0) picks the layout: 1 gives the DTV table, and
                ' 21 or 22 give method 2.2 with the EDTA tables. Any other value leaves the page
                ' with only the title.
                Dim tempRec_X_DZ As Integer = 25
                Dim tempRec_Y_DZ As Integer = 25

                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Anlage 1 - Bestimmung der dimensionierungsrelevanten Beanspruchung B"
                ' The Anlage title uses 11 pt bold, while the tables below use 8 pt text and 8 pt
                ' bold titles.
                e.Graphics.DrawString(tempText, tempFont_st_Title, tempSolidBrush_Black, tempPosition)

                ' Method 1 input rows read ZALDETEC_RStO_BZahl(1) to (11). (8) = 1 prints "ja" and
                ' anything else "nein". (9) is the number of years and sets the row count of the
                ' year table below.
                If ZALDETEC_RStO_BZahl(0) = 1 Then
                    ' The method row lands at 33 mm and the eleven value rows below it at 38 to 88
                    ' mm, 5 mm apart.
                    tempRec_Y_DZ = tempRec_Y_DZ + 8
                    tempRec_X_DZ = 25
                    Dim tempRec_tx As Integer = 65
                    Dim tempRec_ty As Integer = 95
                    Dim tempRec_th As Integer = 5
                    Dim tempRec_y As Integer
                    Dim tempRectangle_Temp As System.Drawing.Rectangle
                    tempRec_X_DZ = 25
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Methode zur Bestimmung der B-Zahl"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    ' The method cell prints the literal "1". The code held in
                    ' ZALDETEC_RStO_BZahl(0) is not printed.
                    tempText = "1"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "DTV(SV)"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    ' Values go into tempText as they are stored, with no rounding and no unit
                    ' added by this code, so their stored form is exactly what appears on the
                    ' page.
                    tempText = ZALDETEC_RStO_BZahl(1)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Achszahlfaktor"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(2)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Lastkollektivquotient"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(3)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Fahrstreifenfaktor"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(4)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Fahrstreifenbreitenfaktor"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(5)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Steigungsfaktor"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(6)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "mittlere jährliche Zunahme des SV"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(7)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Zunahme des SV ab 1.Jahr"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    ' Only exactly 1 prints "ja", so 0, 2 or any other number prints "nein".
                    If ZALDETEC_RStO_BZahl(8) = 1 Then
                        tempText = "ja"
                    Else
                        tempText = "nein"
                    End If
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Nutzungsdauer"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    ' The year count prints with " Jahre" appended. The same value sets how many
                    ' rows the year table below has.
                    tempText = ZALDETEC_RStO_BZahl(9) & " Jahre"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "dimensionierungsrelevante Beanspruchung B"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(10)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Belastungsklasse"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(11)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    ' The calculation title sits 10 mm below the top of the last value row, at 98
                    ' mm.
                    tempRec_Y_DZ = tempRec_Y_DZ + 10
                    tempRec_X_DZ = 25
                    tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                    tempText = "Berechnung der dimensionierungsrelevanten Beanspruchung B"
                    e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                    ' Year table header. The 11 widths add up to 160 mm, so the table runs from x
                    ' = 25 to 185. Column z matches column z of ZALDETEC_BZahl.
                    Dim tempText_tx(11) As String
                    ' The arrays are declared with upper bound 11 and used from index 1, so index
                    ' 0 stays empty and z can be used directly as the column number.
                    Dim tempRec_tx_DZ(11) As Integer

                    tempText_tx(1) = "Jahr"
                    tempText_tx(2) = "1+p"
                    tempText_tx(3) = "DTV(SV)"
                    tempText_tx(4) = "f(A)"
                    tempText_tx(5) = "DTA(SV)"
                    tempText_tx(6) = "q(BM)"
                    tempText_tx(7) = "f(1)"
                    tempText_tx(8) = "f(2)"
                    tempText_tx(9) = "f(3)"
                    tempText_tx(10) = "Tage/Jahr"
                    tempText_tx(11) = "B"
                    tempRec_tx_DZ(1) = 15
                    tempRec_tx_DZ(2) = 10
                    tempRec_tx_DZ(3) = 20
                    tempRec_tx_DZ(4) = 10
                    tempRec_tx_DZ(5) = 20
                    tempRec_tx_DZ(6) = 10
                    tempRec_tx_DZ(7) = 10
                    tempRec_tx_DZ(8) = 10
                    tempRec_tx_DZ(9) = 10
                    tempRec_tx_DZ(10) = 15
                    tempRec_tx_DZ(11) = 30
                    ' Table rows are 4 mm high here, 1 mm less than the value rows above, which
                    ' leaves room for more years on the page.
                    tempRec_th = 4
                    ' The header sits at this y, and year j is drawn 4 * j mm below it.
                    tempRec_Y_DZ = tempRec_Y_DZ + 7
                    ' Header cells are laid side by side from x = 25, each starting where the
                    ' previous one ended, so cell 3 (DTV(SV)) starts at 25 + 15 + 10 = 50 mm.
                    For z = 1 To 11
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx_DZ(z), tempRec_th)
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 1)
                        tempText = tempText_tx(z)
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                        tempRec_X_DZ = tempRec_X_DZ + tempRec_tx_DZ(z)
                    Next

                    ' One row per year, from 1 to ZALDETEC_RStO_BZahl(9), each taking ZALDETEC_BZahl(j, 1 to
                    ' 11). Starting from y = 25, the header lands at y = 105, so year j's row
                    ' starts at 105 + 4j mm. Thirty years end at 229 mm; 45 years would end at 289
                    ' mm, past the end of the side line at 287 mm.
                    For j = 1 To ZALDETEC_RStO_BZahl(9)
                        tempRec_X_DZ = 25
                        ' Example: year 10 starts at 105 + 40 = 145 mm and ends at 149 mm.
                        tempRec_y = tempRec_Y_DZ + (tempRec_th * j)
                        For z = 1 To 11
                            tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_tx_DZ(z), tempRec_th)
                            ' Only the Jahr cell is shaded in data rows, so the first column reads
                            ' as a row label, in contrast to the fully shaded header.
                            If z = 1 Then
                                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                            End If
                            e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                            tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                            ' ZALDETEC_BZahl row j, column z gives the cell text. Row 0 is not
                            ' drawn in this loop; its column 1 holds the total read below.
                            tempText = ZALDETEC_BZahl(j, z)
                            e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                            tempRec_X_DZ = tempRec_X_DZ + tempRec_tx_DZ(z)
                        Next
                    Next

                    ' tempRec_y is the top of the last year row, so the total sits 5 mm below
                    ' that, 1 mm under the row's bottom edge.
                    tempRec_Y_DZ = tempRec_y + 5
                    tempRec_X_DZ = 155
                    tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ)
                    ' Total B from ZALDETEC_BZahl(0, 1), printed in millions. x = 155 is where the B
                    ' column starts: 25 plus the first ten widths, which add up to 130.
                    tempText = "B " & ZALDETEC_BZahl(0, 1) & " Mio."
                    e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                End If

                ' Method 2.2 layout. Code 22 adds the DTV(SV), Achszahlfaktor and
                ' Achslastkollektiv rows; code 21 goes straight from the method row to
                ' Fahrstreifenfaktor. The shared rows read the same ZALDETEC_RStO_BZahl indices as
                ' method 1.
                If ZALDETEC_RStO_BZahl(0) = 21 Or ZALDETEC_RStO_BZahl(0) = 22 Then
                    ' Like method 1, this layout puts the method row at 33 mm.
                    tempRec_Y_DZ = tempRec_Y_DZ + 8
                    tempRec_X_DZ = 25
                    Dim tempRec_tx As Integer = 65
                    Dim tempRec_ty As Integer = 95
                    Dim tempRec_th As Integer = 5
                    Dim tempRec_y As Integer
                    Dim tempRectangle_Temp As System.Drawing.Rectangle
                    tempRec_X_DZ = 25
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Methode zur Bestimmung der B-Zahl"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    ' The method cell prints "2.2" for both code 21 and code 22.
                    tempText = "2.2"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    ' After the method row the position is 38 mm. Code 22 continues at 53 mm after
                    ' its three extra rows, and code 21 goes on at 38 mm, so every row below sits
                    ' 15 mm higher for code 21.
                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th

                    If ZALDETEC_RStO_BZahl(0) = 22 Then
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                        tempText = "DTV(SV)"
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                        tempText = ZALDETEC_RStO_BZahl(1)
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                        tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                        tempText = "Achszahlfaktor"
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                        tempText = ZALDETEC_RStO_BZahl(2)
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                        tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                        ' Index 3 is labelled Achslastkollektiv here and Lastkollektivquotient in
                        ' method 1.
                        tempText = "Achslastkollektiv"
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                        tempText = ZALDETEC_RStO_BZahl(3)
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                        tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    End If
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Fahrstreifenfaktor"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(4)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Fahrstreifenbreitenfaktor"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(5)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Steigungsfaktor"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(6)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "mittlere jährliche Zunahme des SV"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(7)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Zunahme des SV ab 1.Jahr"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    ' The ja/nein rule is the same as in method 1: only exactly 1 prints "ja".
                    If ZALDETEC_RStO_BZahl(8) = 1 Then
                        tempText = "ja"
                    Else
                        tempText = "nein"
                    End If
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Nutzungsdauer"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(9) & " Jahre"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "dimensionierungsrelevante Beanspruchung B"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(10)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    tempRec_Y_DZ = tempRec_Y_DZ + tempRec_th
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx, tempRec_th)
                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + 5, tempRec_Y_DZ + 1)
                    tempText = "Belastungsklasse"
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + tempRec_tx, tempRec_Y_DZ, tempRec_ty, tempRec_th)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempPosition = New PointF(tempRec_X_DZ + tempRec_tx + 5, tempRec_Y_DZ + 1)
                    tempText = ZALDETEC_RStO_BZahl(11)
                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                    '*****************
                    Dim tempCount_EDTA As Integer = CInt(ZALDETEC_RStO_EDTA(0, 0))
                    ' Column widths are 12 mm for the label column and 14 mm for each class
                    ' column. A full band of 11 classes is 12 + 11 * 14 = 166 mm wide, so it ends
                    ' at x = 191. The loops index this array up to 12.
                    Dim tempRec_ty_DZ(tempCount_EDTA + 1) As Integer

                    tempRec_ty_DZ(1) = 12
                    ' The label width at index 1 is set separately. Indices 2 to count + 1 get 14
                    ' mm, so a count of 3 sets indices 2, 3 and 4.
                    For z = 2 To tempCount_EDTA + 1
                        tempRec_ty_DZ(z) = 14
                    Next
                    ' EDTA rows are 4 mm high, like the year tables.
                    tempRec_th = 4
                    ' The EDTA title sits 10 mm below the top of the Belastungsklasse row: at 98
                    ' mm for code 22 and at 83 mm for code 21.
                    tempRec_Y_DZ = tempRec_Y_DZ + 10
                    tempRec_X_DZ = 25
                    tempPosition = New PointF(25, tempRec_Y_DZ)
                    tempText = "DTA und EDTA je Achslastklasse (LK)"
                    e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                    Dim tempZaehler_EDTA As Integer
                    ' Load classes print in bands of 11, each band four rows high (LK, AL [t],
                    ' DTA, EDTA). The division is rounded up, so a part band counts as a band.
                    ' Example: 12 to 22 classes give 2 bands, classes 1 to 11 and 12 on. Without
                    ' classes the B table starts from the title's row.
                    Dim tempCount_EDTA_LK As Integer = CInt(Math.Ceiling(tempCount_EDTA / 11))
                    ' tempZaehler_EDTA holds the class number of the current cell and is worked
                    ' out again for each cell from the band and column numbers.
                    tempZaehler_EDTA = 0
                    tempRec_y = tempRec_Y_DZ
                    ' Worked example with 14 classes: band 1 shows classes 1 to 11 in columns 2 to
                    ' 12; band 2 starts at class 12 and stops after column 4 (class 14), because
                    ' column 5 would be class 15. Band 2's label column computes 11 but shows the
                    ' row label, so class 11 appears only in band 1.
                    For z = 1 To tempCount_EDTA_LK
                        ' j picks the kind of row within a band: 1 class numbers, 2 axle loads, 3
                        ' DTA and 4 EDTA.
                        For j = 1 To 4
                            tempRec_X_DZ = 25
                            ' Band z, row j sits 4 * ((z - 1) * 4 + j) mm below the title, so band
                            ' 2, row 1 is 20 mm down.
                            tempRec_y = tempRec_Y_DZ + (tempRec_th * (((z - 1) * 4) + j))
                            ' The four If blocks differ only in where the text comes from and in
                            ' the shading. Each walks the same twelve column positions and stops
                            ' at the same column.
                            If j = 1 Then
                                For i = 1 To 12
                                    ' Column i = 1 holds the row label. Columns 2 to 12 show class
                                    ' (z - 1) * 11 + i - 1, so band 2, column 2 is class 12. The
                                    ' loop stops once that number passes the class count.
                                    tempZaehler_EDTA = ((z - 1) * 11) + i - 1
                                    ' Exit For ends only the column loop for this row. The other
                                    ' rows of the band stop at the same column because they make
                                    ' the same test.
                                    If tempZaehler_EDTA > tempCount_EDTA Then
                                        Exit For
                                    End If

                                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_ty_DZ(i), tempRec_th)
                                    ' In the LK row every cell is shaded, class numbers included,
                                    ' so it reads as the header of its band.
                                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                                    tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                                    ' The label column gets the row name. The class number
                                    ' computed for that position is not printed.
                                    If i = 1 Then
                                        tempText = "LK"
                                    End If
                                    If i > 1 Then
                                        ' tempZaehler_EDTA is an Integer assigned to the string,
                                        ' so the class number prints as plain digits.
                                        tempText = tempZaehler_EDTA
                                    End If

                                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                                    ' x moves on by the width of the column just drawn, 12 mm for
                                    ' the label and 14 mm per class. Column 12 therefore starts at
                                    ' 25 + 12 + 10 * 14 = 177 mm and ends at 191 mm.
                                    tempRec_X_DZ = tempRec_X_DZ + tempRec_ty_DZ(i)
                                Next
                            End If
                            If j = 2 Then
                                For i = 1 To 12
                                    tempZaehler_EDTA = ((z - 1) * 11) + i - 1
                                    If tempZaehler_EDTA > tempCount_EDTA Then
                                        Exit For
                                    End If

                                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_ty_DZ(i), tempRec_th)
                                    ' In data rows only the label cell is shaded. Class cells are
                                    ' only outlined, unlike the LK row where every cell is filled.
                                    If i = 1 Then
                                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                                    End If
                                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                                    If i = 1 Then
                                        tempText = "AL [t]"
                                    End If
                                    If i > 1 Then
                                        ' Axle load of class n; the DTA and EDTA rows below read
                                        ' columns 3 and 4 of the same class row.
                                        tempText = ZALDETEC_RStO_EDTA(tempZaehler_EDTA, 2)
                                    End If
                                    tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                                    tempRec_X_DZ = tempRec_X_DZ + tempRec_ty_DZ(i)
                                Next
                            End If
                            If j = 3 Then
                                For i = 1 To 12
                                    tempZaehler_EDTA = ((z - 1) * 11) + i - 1
                                    If tempZaehler_EDTA > tempCount_EDTA Then
                                        Exit For
                                    End If

                                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_ty_DZ(i), tempRec_th)
                                    If i = 1 Then
                                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                                    End If
                                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                                    If i = 1 Then
                                        tempText = "DTA"
                                    End If
                                    If i > 1 Then
                                        tempText = ZALDETEC_RStO_EDTA(tempZaehler_EDTA, 3)
                                    End If
                                    tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                                    tempRec_X_DZ = tempRec_X_DZ + tempRec_ty_DZ(i)
                                Next
                            End If
                            If j = 4 Then
                                For i = 1 To 12
                                    tempZaehler_EDTA = ((z - 1) * 11) + i - 1
                                    If tempZaehler_EDTA > tempCount_EDTA Then
                                        Exit For
                                    End If

                                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_ty_DZ(i), tempRec_th)
                                    If i = 1 Then
                                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                                    End If
                                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                                    If i = 1 Then
                                        tempText = "EDTA"
                                    End If
                                    If i > 1 Then
                                        tempText = ZALDETEC_RStO_EDTA(tempZaehler_EDTA, 4)
                                    End If
                                    tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                                    e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                                    tempRec_X_DZ = tempRec_X_DZ + tempRec_ty_DZ(i)
                                Next
                            End If
                        Next
                    Next

                    '****************************************************************************
                    '*** Berechnung der dimensionierungsrelevanten Beanspruchung B
                    tempRec_Y_DZ = tempRec_y + 10
                    tempRec_X_DZ = 25
                    tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                    tempText = "Berechnung der dimensionierungsrelevanten Beanspruchung B"
                    e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                    ' EDTA year table header: 8 columns, 120 mm wide in all, running from x = 25
                    ' to 145.
                    Dim tempText_tx_EDTA(11) As String
                    Dim tempRec_tx_EDTA_DZ(11) As Integer

                    tempText_tx_EDTA(1) = "Jahr"
                    tempText_tx_EDTA(2) = "1+p"
                    tempText_tx_EDTA(3) = "EDTA(SV)"
                    tempText_tx_EDTA(4) = "f(1)"
                    tempText_tx_EDTA(5) = "f(2)"
                    tempText_tx_EDTA(6) = "f(3)"
                    tempText_tx_EDTA(7) = "Tage/Jahr"
                    tempText_tx_EDTA(8) = "B"
                    ' The first three widths, 15, 10 and 20 mm, match method 1, so Jahr, 1+p and
                    ' the traffic column line up the same way in both layouts.
                    tempRec_tx_EDTA_DZ(1) = 15
                    tempRec_tx_EDTA_DZ(2) = 10
                    tempRec_tx_EDTA_DZ(3) = 20
                    tempRec_tx_EDTA_DZ(4) = 10
                    tempRec_tx_EDTA_DZ(5) = 10
                    tempRec_tx_EDTA_DZ(6) = 10
                    tempRec_tx_EDTA_DZ(7) = 15
                    tempRec_tx_EDTA_DZ(8) = 30
                    tempRec_th = 4
                    ' The header is only 4 mm below the title here, against 7 mm in method 1.
                    tempRec_Y_DZ = tempRec_Y_DZ + 4

                    ' Eight header cells are placed from x = 25. The B cell starts at 115 mm and
                    ' ends at 145 mm.
                    For z = 1 To 8
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, tempRec_tx_EDTA_DZ(z), tempRec_th)
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                        tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 1)
                        tempText = tempText_tx_EDTA(z)
                        e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                        tempRec_X_DZ = tempRec_X_DZ + tempRec_tx_EDTA_DZ(z)
                    Next

                    ' Years again run from 1 to ZALDETEC_RStO_BZahl(9), 4 mm per row below the header.
                    For j = 1 To ZALDETEC_RStO_BZahl(9)
                        tempRec_X_DZ = 25
                        tempRec_y = tempRec_Y_DZ + (tempRec_th * j)
                        ' Year rows use the same 11-column ZALDETEC_BZahl layout as method 1 but show
                        ' only columns 1, 2, 5 and 7 to 11. Column 5 goes under the "EDTA(SV)"
                        ' header with width index z - 2. Columns 7 to 11 use width index z - 3,
                        ' which lands them under f(1), f(2), f(3), Tage/Jahr and B. Columns 3, 4
                        ' and 6 are not printed here.
                        For z = 1 To 11
                            ' Columns 1 and 2 use their own index for the width: 15 mm for Jahr
                            ' and 10 mm for 1+p.
                            If z >= 1 And z <= 2 Then
                                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_tx_EDTA_DZ(z), tempRec_th)
                                If z = 1 Then
                                    e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                                End If
                                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                                tempText = ZALDETEC_BZahl(j, z)
                                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                                tempRec_X_DZ = tempRec_X_DZ + tempRec_tx_EDTA_DZ(z)
                            End If
                            If z = 5 Then
                                ' Worked numbers: column 5 uses width index 3, which is 20 mm, and
                                ' starts at x = 25 + 15 + 10 = 50 mm.
                                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_tx_EDTA_DZ(z - 2), tempRec_th)
                                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                                tempText = ZALDETEC_BZahl(j, z)
                                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                                tempRec_X_DZ = tempRec_X_DZ + tempRec_tx_EDTA_DZ(z - 2)
                            End If
                            If z >= 7 And z <= 11 Then
                                ' Example: column 11 (B) takes width index 8, which is 30 mm, and
                                ' starts at x = 115 mm under the B header. Column 7 takes index 4
                                ' and starts at 70 mm under f(1).
                                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_y, tempRec_tx_EDTA_DZ(z - 3), tempRec_th)
                                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_y + 1)
                                tempText = ZALDETEC_BZahl(j, z)
                                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                                tempRec_X_DZ = tempRec_X_DZ + tempRec_tx_EDTA_DZ(z - 3)
                            End If
                        Next
                    Next

                    ' x = 115 is the start of the B column in this table: 25 plus the first seven
                    ' widths, which add up to 90.
                    tempRec_Y_DZ = tempRec_y + 5
                    tempRec_X_DZ = 115
                    tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ)
                    tempText = "B " & ZALDETEC_BZahl(0, 1) & " Mio."
                    e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                End If
                ' Page 4 follows whichever layout page 3 used.
                e.HasMorePages = True

            Case 4
                ' Page 4 repeats the shared watermark, margin and header block before its own
                ' tables.
                tempPageText = "Seite " & m_AktPage
                If Prog_Liz_Art = "E" Then
                    e.Graphics.DrawImage(bmp, 35, 50)
                End If
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bmp2, 35, 50)
                End If

                e.Graphics.DrawLine(tempPen_LGray, 20, 10, 20, 287)
                e.Graphics.DrawLine(tempPen_LGray, 5, 148, 15, 148)

                tempPosition = New PointF(15, 250)
                tempText = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                tempPosition = New PointF(12, 250)
                tempText = Prog_Liz_Nr
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                e.Graphics.DrawLine(tempPen_LGray, 25, 20, 185, 20)

                tempPosition = New PointF(9, 250)
                tempText = ZALDETEC_RStO_Text(0, 2)
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition, testFormat_Vertical)

                e.Graphics.DrawString(tempPageText, tempFont_st_Text, tempSolidBrush_Black, 170, 15)

                e.Graphics.DrawString("Dimensionierung nach den RStO 12/24", tempFont_st_Text, tempSolidBrush_Black, 25, 15)

                ' Page 4: Anlage 2. Tables of base thickness and location-based adjustments, with
                ' the cells matching the stored choices filled in.
                Dim tempRec_X_DZ As Integer = 25
                ' The blocks of page 4 follow at fixed heights: header at 40, F2 row at 53, F3 row
                ' at 59, adjustment title at 69, A to E header at 74, frost zone at 80, climate at
                ' 98, water at 138, gradient at 173, drainage at 195 and the result box at 245 mm.
                Dim tempRec_Y_DZ As Integer = 25

                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Anlage 2 - Bestimmung der Mindestdicke des frostsicheren Oberbaus"
                e.Graphics.DrawString(tempText, tempFont_st_Title, tempSolidBrush_Black, tempPosition)

                tempRec_Y_DZ = tempRec_Y_DZ + 10
                tempRec_X_DZ = 25
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Ausgangswerte für die Bestimmung der Mindestdicke des frostsicheren Oberbaus"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRec_Y_DZ = tempRec_Y_DZ + 5
                ' Header columns: the class label takes 40 mm, then 120 mm is split into three 40
                ' mm load class groups at x + 40, + 80 and + 120. The dividers are drawn only in
                ' the lower part, under the common heading.
                Dim tempRectangle_Temp As Rectangle = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 40, 13)
                ' The label cell of the header is 40 x 13 mm, tall enough for two lines of 8 pt
                ' bold text.
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                ' The two halves of the split word are placed by hand at 2 and 6 mm inside the 13
                ' mm cell.
                tempPosition = New PointF(tempRec_X_DZ + 7, tempRec_Y_DZ + 2)
                tempText = "Frostempfind-"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 7, tempRec_Y_DZ + 6)
                tempText = "lichkeitsklasse"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 40, tempRec_Y_DZ, 120, 13)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                ' The shared heading is drawn at x + 75 = 100 mm in the top part of the 120 mm
                ' cell. The group names sit in the lower 5 mm, from y + 9.
                tempPosition = New PointF(tempRec_X_DZ + 75, tempRec_Y_DZ + 2)
                tempText = "Dicke in cm bei Belastungsklasse"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                e.Graphics.DrawLine(tempPen_LGray, tempRec_X_DZ + 80, tempRec_Y_DZ + 8, tempRec_X_DZ + 80, tempRec_Y_DZ + 13)
                e.Graphics.DrawLine(tempPen_LGray, tempRec_X_DZ + 120, tempRec_Y_DZ + 8, tempRec_X_DZ + 120, tempRec_Y_DZ + 13)
                tempPosition = New PointF(tempRec_X_DZ + 40 + 10, tempRec_Y_DZ + 9)
                ' Group names are set 10 mm into the first two 40 mm groups and 16 mm into the
                ' third, whose label is shorter.
                tempText = "BK100 bis BK10"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 80 + 10, tempRec_Y_DZ + 9)
                tempText = "BK3,2 bis BK1,0"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 120 + 16, tempRec_Y_DZ + 9)
                tempText = "BK0,3"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRec_Y_DZ = tempRec_Y_DZ + 13
                ' The frost class rows are 6 mm high, with the class name in a shaded 40 mm cell.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 40, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 18, tempRec_Y_DZ + 2)
                tempText = "F2"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 40, tempRec_Y_DZ, 40, 6)
                ' Base thickness cells. The numbers 55/50/40 for F2 and 65/60/50 for F3 are
                ' literal text; only the fill marks the chosen cell. ZALDETEC_RStO_MinDicke(2) must be
                ' exactly "F2" or "F3". ZALDETEC_RStO_MinDicke(1) must match one of the load class
                ' strings spelled as ZALDETEC_RStO_Bauweise_txt gives them for index 2, such as "BK3,2"
                ' with a comma. A value in any other form fills no cell.
                If ZALDETEC_RStO_MinDicke(2) = "F2" Then
                    ' The first group matches BK100, BK32 and BK10, the second BK3,2, BK1,8 and
                    ' BK1,0, and the third BK0,3. ZALDETEC_RStO_Bauweise_txt gives these same
                    ' seven strings for index 2, codes 1 to 7.
                    If ZALDETEC_RStO_MinDicke(1) = "BK100" Or ZALDETEC_RStO_MinDicke(1) = "BK32" Or ZALDETEC_RStO_MinDicke(1) = "BK10" Then
                        e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                    End If
                End If
                ' Each cell is filled first and outlined after, so a fill never hides the cell
                ' border.
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 40 + 18, tempRec_Y_DZ + 2)
                ' An x offset of 18 mm puts a two-digit number near the middle of the 40 mm cell.
                tempText = "55"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 80, tempRec_Y_DZ, 40, 6)
                If ZALDETEC_RStO_MinDicke(2) = "F2" Then
                    If ZALDETEC_RStO_MinDicke(1) = "BK3,2" Or ZALDETEC_RStO_MinDicke(1) = "BK1,8" Or ZALDETEC_RStO_MinDicke(1) = "BK1,0" Then
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    End If
                End If
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 80 + 18, tempRec_Y_DZ + 2)
                tempText = "50"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 120, tempRec_Y_DZ, 40, 6)
                If ZALDETEC_RStO_MinDicke(2) = "F2" Then
                    If ZALDETEC_RStO_MinDicke(1) = "BK0,3" Then
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    End If
                End If
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 120 + 18, tempRec_Y_DZ + 2)
                tempText = "40"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                ' The F3 row follows directly under F2, 6 mm lower.
                tempRec_Y_DZ = tempRec_Y_DZ + 6
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 40, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 18, tempRec_Y_DZ + 2)
                tempText = "F3"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 40, tempRec_Y_DZ, 40, 6)
                ' Same class groups as in the F2 row. Only the frost class test differs, so at
                ' most one of the six thickness cells is filled.
                If ZALDETEC_RStO_MinDicke(2) = "F3" Then
                    If ZALDETEC_RStO_MinDicke(1) = "BK100" Or ZALDETEC_RStO_MinDicke(1) = "BK32" Or ZALDETEC_RStO_MinDicke(1) = "BK10" Then
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    End If
                End If
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 40 + 18, tempRec_Y_DZ + 2)
                tempText = "65"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 80, tempRec_Y_DZ, 40, 6)
                If ZALDETEC_RStO_MinDicke(2) = "F3" Then
                    If ZALDETEC_RStO_MinDicke(1) = "BK3,2" Or ZALDETEC_RStO_MinDicke(1) = "BK1,8" Or ZALDETEC_RStO_MinDicke(1) = "BK1,0" Then
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    End If
                End If
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 80 + 18, tempRec_Y_DZ + 2)
                tempText = "60"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 120, tempRec_Y_DZ, 40, 6)
                If ZALDETEC_RStO_MinDicke(2) = "F3" Then
                    If ZALDETEC_RStO_MinDicke(1) = "BK0,3" Then
                        e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                    End If
                End If
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 120 + 18, tempRec_Y_DZ + 2)
                tempText = "50"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                '****************************************************************************
                '*** Mehr- oder Minderdicken infolge örtlicher Verhältnisse [cm]
                '****************************************************************************
                tempRec_Y_DZ = tempRec_Y_DZ + 10
                ' Adjustment table. The label block is 85 mm wide, followed by five 15 mm columns
                ' A to E at x + 85, 100, 115, 130 and 145. Each group fills only its own column:
                ' frost zone in A, climate in B, water in C, gradient in D and drainage in E. The
                ' other cells in its rows stay empty.
                tempRec_X_DZ = 25
                tempPosition = New PointF(tempRec_X_DZ, tempRec_Y_DZ)
                tempText = "Mehr- oder Minderdicken infolge örtlicher Verhältnisse"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRec_Y_DZ = tempRec_Y_DZ + 5
                ' The label header spans 85 mm: 25 mm for the group names and 60 mm for the row
                ' descriptions below.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 85, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 35, tempRec_Y_DZ + 2)
                tempText = "Örtliche Verhältnisse"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                ' Column letters start at x + 85 = 110 mm and step by 15 mm, so column E ends at
                ' 185 mm, under the end of the header rule.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ, 15, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 85 + 6, tempRec_Y_DZ + 2)
                tempText = "A"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 100, tempRec_Y_DZ, 15, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 100 + 6, tempRec_Y_DZ + 2)
                tempText = "B"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 115, tempRec_Y_DZ, 15, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 115 + 6, tempRec_Y_DZ + 2)
                tempText = "C"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 130, tempRec_Y_DZ, 15, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 130 + 6, tempRec_Y_DZ + 2)
                tempText = "D"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 145, tempRec_Y_DZ, 15, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 145 + 6, tempRec_Y_DZ + 2)
                tempText = "E"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                '*** Frostwirkung
                tempRec_Y_DZ = tempRec_Y_DZ + 6
                ' Frost zone block: three 6 mm rows, 18 mm in all; the y advance after the block
                ' must match this height.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 25, 18)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                ' Group labels are placed by hand with 4 mm line steps inside the 25 mm name
                ' column.
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 5)
                tempText = "Frost-"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 9)
                tempText = "einwirkung"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                ' Row descriptions go in the 60 mm column from x + 25. Each row's height here has
                ' to match the value cells to its right, or the grid no longer lines up.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ, 60, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 2)
                tempText = "Zone I"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 6, 60, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 6 + 2)
                tempText = "Zone II"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 12, 60, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 12 + 2)
                tempText = "Zone III"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                ' The rectangle is built before the test, so the same box serves for the optional
                ' fill and for the outline.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ, 15, 6)
                ' Only characters 2 to 4 of the code are compared, so the first character and
                ' anything after the fourth are ignored. ZALDETEC_RStO_MinDicke(4) fills one of the
                ' three frost zone cells, or none if it matches no row.
                If Mid(ZALDETEC_RStO_MinDicke(4), 2, 3) = "1.1" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 85 + 2, tempRec_Y_DZ + 2)
                tempText = "± 0 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ + 6, 15, 6)
                ' Mid returns a shorter or empty string when the code has fewer than four
                ' characters, so such a code matches none of the rows and leaves all three cells
                ' unfilled.
                If Mid(ZALDETEC_RStO_MinDicke(4), 2, 3) = "1.2" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 85 + 2, tempRec_Y_DZ + 6 + 2)
                tempText = "+ 5 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ + 12, 15, 6)
                ' Only one of the three tests can match, since each compares the same three
                ' characters with a different value.
                If Mid(ZALDETEC_RStO_MinDicke(4), 2, 3) = "1.3" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 85 + 2, tempRec_Y_DZ + 12 + 2)
                tempText = "+ 15cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                ' Rows k = 1 to 3 step 6 mm and columns j = 1 to 4 start at x + 100. For k = 2 and
                ' j = 3, the cell starts at x = 25 + 100 + 30 = 155 mm and y + 6.
                For k = 1 To 3
                    For j = 1 To 4
                        ' Empty grid cells for columns B to E in the frost zone rows.
                        tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 100 + ((j - 1) * 15), tempRec_Y_DZ + ((k - 1) * 6), 15, 6)
                        e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    Next
                Next

                '*** Klimaunterschiede
                tempRec_Y_DZ = tempRec_Y_DZ + 18
                ' Climate block: rows of 15, 10 and 15 mm, 40 mm in all.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 25, 40)
                ' The name cell spans all 40 mm of the climate block, and its label lines start 10
                ' mm down.
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 10)
                tempText = "kleinräumige"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 14)
                tempText = "Klimaunter-"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 18)
                tempText = "schiede"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ, 60, 15)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 2)
                tempText = "ungünstige Klimaeinflüsse"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 4 + 2)
                tempText = "z.B. durch Nordhang oder in"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 8 + 2)
                tempText = "Kammlagen von Gebirgen"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 15, 60, 10)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 1)
                tempText = "keine besonderen"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 4 + 1)
                tempText = "Klimaeinflüsse"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 25, 60, 15)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 25 + 2)
                tempText = "günstige Klimaeinflüsse bei"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 25 + 4 + 2)
                tempText = "geschlossener seitlicher"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 25 + 8 + 2)
                tempText = "Bebauung entlang der Straße"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                ' Column A stays empty for the climate rows. Its cells use the same 15, 10 and 15
                ' mm heights, so the grid lines up with the description cells.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ, 15, 15)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ + 15, 15, 10)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ + 25, 15, 15)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 100, tempRec_Y_DZ, 15, 15)
                ' The climate code is in ZALDETEC_RStO_MinDicke(6) and is compared on characters 2 to
                ' 4, like the frost code.
                If Mid(ZALDETEC_RStO_MinDicke(6), 2, 3) = "2.1" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 100 + 2, tempRec_Y_DZ + 4 + 2)
                tempText = "+ 5 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 100, tempRec_Y_DZ + 15, 15, 10)
                ' The climate rows use the same three-character test. A match fills column B in
                ' the 15, 10 or 15 mm row.
                If Mid(ZALDETEC_RStO_MinDicke(6), 2, 3) = "2.2" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 100 + 2, tempRec_Y_DZ + 15 + 3)
                tempText = "± 0 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 100, tempRec_Y_DZ + 25, 15, 15)
                If Mid(ZALDETEC_RStO_MinDicke(6), 2, 3) = "2.3" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 100 + 2, tempRec_Y_DZ + 25 + 4 + 2)
                tempText = "- 5 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                ' Empty cells for columns C to E, at x + 115, 130 and 145, in each of the three
                ' climate rows.
                For j = 1 To 3
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 115 + ((j - 1) * 15), tempRec_Y_DZ, 15, 15)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 115 + ((j - 1) * 15), tempRec_Y_DZ + 15, 15, 10)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 115 + ((j - 1) * 15), tempRec_Y_DZ + 25, 15, 15)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                Next

                '*** Wasserverhältnisse
                tempRec_Y_DZ = tempRec_Y_DZ + 40
                ' Water block: rows of 15 and 20 mm, 35 mm in all. Its code is in
                ' ZALDETEC_RStO_MinDicke(8) and fills column C.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 25, 35)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 10)
                tempText = "Wasser-"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 14)
                tempText = "verhältnisse"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 18)
                tempText = "im Untergrund"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ, 60, 15)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 2)
                tempText = "kein Grund- und Schichten-"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 4 + 2)
                tempText = "wasser bis in eine Tiefe von"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 8 + 2)
                tempText = "1,5m unter Planum"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 15, 60, 20)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 2)
                tempText = "Grund- oder Schichten-"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 4 + 2)
                tempText = "wasser dauernd oder"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 8 + 2)
                tempText = "zeitweise höher als 1.5m"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 12 + 2)
                tempText = "unter Planum"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                ' Columns A and B, at x + 85 and 100, stay empty for the water rows, with heights
                ' 15 and 20 mm.
                For j = 1 To 2
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85 + ((j - 1) * 15), tempRec_Y_DZ, 15, 15)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85 + ((j - 1) * 15), tempRec_Y_DZ + 15, 15, 20)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                Next

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 115, tempRec_Y_DZ, 15, 15)
                ' A match on "3.1" or "3.2" fills column C in the 15 mm or the 20 mm row.
                If Mid(ZALDETEC_RStO_MinDicke(8), 2, 3) = "3.1" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 115 + 2, tempRec_Y_DZ + 4 + 2)
                tempText = "± 0 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 115, tempRec_Y_DZ + 15, 15, 20)
                If Mid(ZALDETEC_RStO_MinDicke(8), 2, 3) = "3.2" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 115 + 2, tempRec_Y_DZ + 15 + 6)
                tempText = "+ 5 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                ' Columns D and E stay empty for the water rows.
                For j = 1 To 2
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 130 + ((j - 1) * 15), tempRec_Y_DZ, 15, 15)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 130 + ((j - 1) * 15), tempRec_Y_DZ + 15, 15, 20)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                Next

                '*** Lage der Gradiente
                tempRec_Y_DZ = tempRec_Y_DZ + 35
                ' Gradient block: rows of 6, 10 and 6 mm, 22 mm in all. Its code is in
                ' ZALDETEC_RStO_MinDicke(10) and fills column D.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 25, 22)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 6)
                tempText = "Lage der"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 10)
                tempText = "Gradiente"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ, 60, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 2)
                tempText = "Einschnitt, Anschnitt"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 6, 60, 10)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 6 + 2)
                tempText = "Geländehöhen bis Damm"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 10 + 2)
                tempText = "≤2,0m"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 6 + 10, 60, 6)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 16 + 2)
                tempText = "Damm >2,0m"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                ' Columns A to C stay empty for the gradient rows, with heights 6, 10 and 6 mm.
                For j = 1 To 3
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85 + ((j - 1) * 15), tempRec_Y_DZ, 15, 6)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85 + ((j - 1) * 15), tempRec_Y_DZ + 6, 15, 10)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85 + ((j - 1) * 15), tempRec_Y_DZ + 16, 15, 6)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                Next

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 130, tempRec_Y_DZ, 15, 6)
                If Mid(ZALDETEC_RStO_MinDicke(10), 2, 3) = "4.1" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 130 + 2, tempRec_Y_DZ + 2)
                tempText = "+ 5 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 130, tempRec_Y_DZ + 6, 15, 10)
                If Mid(ZALDETEC_RStO_MinDicke(10), 2, 3) = "4.2" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 130 + 2, tempRec_Y_DZ + 6 + 3)
                tempText = "± 0 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 130, tempRec_Y_DZ + 16, 15, 6)
                If Mid(ZALDETEC_RStO_MinDicke(10), 2, 3) = "4.3" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 130 + 2, tempRec_Y_DZ + 16 + 2)
                tempText = "- 5 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                ' Column E cells for the gradient rows are drawn one by one, with the same 6, 10
                ' and 6 mm heights.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 145, tempRec_Y_DZ, 15, 6)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 145, tempRec_Y_DZ + 6, 15, 10)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 145, tempRec_Y_DZ + 16, 15, 6)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)

                '************
                '*** Entwässerung
                tempRec_Y_DZ = tempRec_Y_DZ + 22
                ' Drainage block: rows of 15 and 20 mm, 35 mm in all. Its code is in
                ' ZALDETEC_RStO_MinDicke(12) and fills column E.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 25, 35)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 6)
                tempText = "Entwässerung"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 10)
                tempText = "der Fahrbahn/"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 14)
                tempText = "Ausführung"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 18)
                tempText = "der Rand-"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 22)
                tempText = "bereiche"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ, 60, 15)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 2)
                tempText = "Entwässerung der Fahrbahn"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 4 + 2)
                tempText = "über Mulden, Gräben bzw."
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 8 + 2)
                tempText = "Böschungen"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 25, tempRec_Y_DZ + 15, 60, 20)
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 2)
                tempText = "Entwässerung der Fahrbahn"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 4 + 2)
                tempText = "und Randbereiche über"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 8 + 2)
                tempText = "Rinnen bzw. Abläufe und"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempPosition = New PointF(tempRec_X_DZ + 25 + 1, tempRec_Y_DZ + 15 + 12 + 2)
                tempText = "Rohrleitungen"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                ' Columns A to D, x + 85 to 130, stay empty for the drainage rows.
                For j = 1 To 4
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85 + ((j - 1) * 15), tempRec_Y_DZ, 15, 15)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                    tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85 + ((j - 1) * 15), tempRec_Y_DZ + 15, 15, 20)
                    e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                Next

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 145, tempRec_Y_DZ, 15, 15)
                ' Drainage codes "5.1" and "5.2" fill the 15 mm or the 20 mm row of column E.
                If Mid(ZALDETEC_RStO_MinDicke(12), 2, 3) = "5.1" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 145 + 2, tempRec_Y_DZ + 4 + 2)
                tempText = "± 0 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 145, tempRec_Y_DZ + 15, 15, 20)
                If Mid(ZALDETEC_RStO_MinDicke(12), 2, 3) = "5.2" Then e.Graphics.FillRectangle(tempSolidBrush_Gray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 145 + 2, tempRec_Y_DZ + 15 + 6)
                tempText = "- 5 cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Text, tempSolidBrush_Black, tempPosition)

                '************************************************************************
                '*** Mindestdicke des frostsicheren Oberbaus
                tempRec_Y_DZ = tempRec_Y_DZ + 35 + 15
                ' The result box starts below the 35 mm drainage block plus a 15 mm gap. It prints
                ' ZALDETEC_RStO_MinDicke(14) as stored, with " cm" appended; the value is not summed
                ' from the cells above.
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ, tempRec_Y_DZ, 85, 10)
                ' The result box is an 85 mm label cell plus a 30 mm value cell running from x =
                ' 110 to 140 mm, between 245 and 255 mm.
                e.Graphics.FillRectangle(tempSolidBrush_LGray, tempRectangle_Temp)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 1, tempRec_Y_DZ + 4)
                tempText = "Mindestdicke des frostsicheren Oberbaus"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)
                tempRectangle_Temp = New Rectangle(tempRec_X_DZ + 85, tempRec_Y_DZ, 30, 10)
                e.Graphics.DrawRectangle(tempPen_LGray, tempRectangle_Temp)
                tempPosition = New PointF(tempRec_X_DZ + 85 + 10, tempRec_Y_DZ + 4)
                tempText = ZALDETEC_RStO_MinDicke(14) & " cm"
                e.Graphics.DrawString(tempText, tempFont_bo_Title, tempSolidBrush_Black, tempPosition)

                ' Last page: no further PrintPage call follows.
                e.HasMorePages = False

                ' Resets the page counter after the last page. Printing from the preview runs
                ' PrintPage_RStO on the same document again. Left at 4, the counter would become 5
                ' on the next call, and 5 matches no Case. Each call adds 1 before choosing a
                ' Case, so 0 restarts the report at page 1.
                m_AktPage = 0



        End Select

    End Sub

    ''' <summary>
    ''' Turns a stored code into report text. temp_index 1 is Bauweise, 2 is Belastungsklasse and 3
    ''' is the further layers; codes start at 1. Any other index or code returns an empty string.
    ''' Page 4 compares ZALDETEC_RStO_MinDicke(1) against the same load class spellings as the index 2
    ''' texts, so they have to stay in step.
    ''' </summary>
    Public Function ZALDETEC_RStO_Bauweise_txt(temp_index As Integer, temp_integer As Integer) As String
        '****************************************************************************************
        Dim tempText As String = ""
        ' The three If blocks test different values of temp_index, so at most one of them runs.
        ' Any other index leaves tempText at its empty start value.
        If temp_index = 1 Then
            Select Case temp_integer
                Case 1
                    ' Codes 1 to 3 are the constructions on F1 soils and codes 4 to 7 those on F2
                    ' and F3 subgrade.
                    tempText = "mit Asphaltdecke (Tafel 1) auf F1-Böden"
                Case 2
                    tempText = "mit Betondecke (Tafel 2) auf F1-Böden"
                Case 3
                    tempText = "mit Pflasterdecke (Tafel 3) auf F1-Böden"
                Case 4
                    tempText = "mit Asphaltdecke (Tafel 1) auf F2- und F3-Untergrund/Unterbau"
                Case 5
                    tempText = "mit Betondecke (Tafel 2) auf F2- und F3-Untergrund/Unterbau"
                Case 6
                    tempText = "mit Pflasterdecke (Tafel 3) auf F2- und F3-Untergrund/Unterbau"
                Case 7
                    tempText = "mit vollgeb. Oberbau auf F2- und F3-Untergrund/Unterbau"
                Case Else
                    tempText = ""
            End Select
        End If

        ' Codes run from BK100 at 1 to BK0,3 at 7. Page 2 passes ZALDETEC_RStO_KAufbau(2) here.
        If temp_index = 2 Then
            Select Case temp_integer
                Case 1
                    tempText = "BK100"
                Case 2
                    tempText = "BK32"
                Case 3
                    tempText = "BK10"
                Case 4
                    tempText = "BK3,2"
                Case 5
                    tempText = "BK1,8"
                Case 6
                    tempText = "BK1,0"
                Case 7
                    tempText = "BK0,3"
                Case Else
                    tempText = ""
            End Select
        End If

        ' Codes 1 to 6 cover the further layer options. Page 2 passes ZALDETEC_RStO_KAufbau(3)
        ' here.
        If temp_index = 3 Then
            Select Case temp_integer
                Case 1
                    tempText = "nur Frostschutzschicht "
                Case 2
                    tempText = "hydraulisch geb. Tragschicht auf Frostschutzschicht "
                Case 3
                    tempText = "Schottertragschicht auf Frostschutzschicht"
                Case 4
                    tempText = "Kiestragschicht auf Frostschutzschicht"
                Case 5
                    tempText = "STS oder KTS auf frostunempf. Material"
                Case 6
                    tempText = "Dränbetontragschicht auf Frostschutzschicht"
                Case Else
                    tempText = ""
            End Select
        End If

        ' The text goes back unchanged. Callers draw it directly into table cells, so its length
        ' decides how far it runs in the 95 mm value cell.
        Return tempText

    End Function
End Module
