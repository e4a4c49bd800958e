Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports AD_0

Partial Module P_ZALDETEC_RDO_RSO_Det
    ''' <summary>
    ''' Handles one PrintPage event and draws exactly one report page. It raises m_AktPage and picks
    ''' the page body with Select Case. Pages 1 to 7 ask for another call, and page 8 ends the job.
    ''' All content is read from module-level arrays (Prog_*, ZALDETEC_*, MDB_Daten_*, H_*). When a
    ''' page needs a diagram, the shared chart ZALDETEC_RDO_chart1 is rebuilt and captured as a
    ''' bitmap. Pages 5 and 6 overwrite ZALDETEC_RDO_Mat_Para several times, so after printing it
    ''' holds the last table built, the HGT rows.
    ''' </summary>
    Public Sub PrintPage_RDO_RSO_Det(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Page label "Seite n", built again at the start of every Case from the counter value
        ' after the increment.
        Dim as_p As String
        ' Column index in most tables. In the Anlage 3 ncT table it counts rows instead, and it
        ' also walks the header cells of every table.
        Dim ai_z As Integer
        ' Row index in the parameter tables of page 2 and Anlage 4. It is the column index inside
        ' the ncT table and the block index in the axle-load class table.
        Dim ai_s As Integer
        ' Line inside one axle-load block: 1 for class numbers, 2 for loads and 3 for relative
        ' frequencies.
        Dim ai_s1 As Integer
        ' Number of axle-load classes of the chosen set. It sizes the label array and the width
        ' array on page 7.
        Dim ai_z_1 As Integer
        ' Class number shown in the current axle-load column. Each row loop stops as soon as this
        ' passes ai_z_1.
        Dim ai_z_2 As Integer
        ' Number of 11-column blocks needed to list every axle-load class.
        Dim ai_z_3 As Integer
        ' Row count of the traffic table: 8 in design mode (Prog_Tool_Status = 1), otherwise 7.
        Dim ai_anz_z As Integer
        ' Number of rows written into ZALDETEC_RDO_Mat_Para by the current collection loop. It is
        ' set back to 0 before each loop and ends up in element (0, 0), which the print loops use
        ' as their bound.
        Dim al_s As Integer
        ' Running sum of columns 3 to 7 of one cold-behaviour row. It is compared with 5 to decide
        ' whether the row is flagged.
        Dim al_lage_add As Integer
        ' Numeric copy of a cell value so that ToString with an "n" format can be used. The "n"
        ' formats round to the given number of places and add the group separator of the current
        ' culture.
        Dim ad_d As Double

        ' Loop counter for tables whose bounds come from the data arrays. Because it is an Object,
        ' the arithmetic on it and its assignment to as_text are late bound.
        Dim ao_s As Object
        ' Walks the layers of ZALDETEC_RDO_Mat while materials are matched, and later the
        ' collected rows of ZALDETEC_RDO_Mat_Para while they are printed.
        Dim browse As Object
        ' Walks the rows of the material database arrays inside the matching loops.
        Dim browse2 As Object

        Dim ar_point As PointF
        Dim as_text As String
        ' Type text from column 3 of a rutting result row. Only "ADS" and "ABS" rows take part in
        ' the search for the largest stress.
        Dim as_punkt As String
        Dim br_font_6 As Font
        Dim br_font_8 As Font
        Dim br_font_9 As Font
        Dim br_font_10 As Font
        Dim br_font_bold_11 As Font
        Dim br_font_bold_12 As Font
        Dim br_font_bold_18 As Font
        Dim br_format_senkrecht As StringFormat
        Dim br_format_zentriert As StringFormat

        Dim br_pen_schwarz As Pen
        Dim br_pen_grau As Pen
        Dim br_pen_schwarz_fein As Pen

        Dim br_brush_schwarz As SolidBrush
        Dim br_brush_grau As SolidBrush
        Dim br_brush_hellgrau As SolidBrush
        Dim br_brush_gelb As SolidBrush

        ' Created again for every coloured identifier cell, from the Color that Mat_Color returns
        ' for that identifier or type code.
        Dim br_brush_color1 As SolidBrush

        ' Drawing cursor in millimetres. al_x moves right by each column width in turn, and al_y
        ' marks the top of the block being drawn.
        Dim al_x As Integer
        Dim al_y As Integer
        ' Top of the most recently drawn table row. Several sections start a fixed distance below
        ' it, so where they land depends on how many rows the table above had.
        Dim al_y2 As Integer
        ' Row height in millimetres. Every table sets it to 4, and cell text is placed 1 mm right
        ' of and 1 mm below the cell's top-left corner.
        Dim REC_Zeile As Integer

        ' These start at 0 on every call, and the rutting search below uses that 0 as its starting
        ' value.
        Dim ad_max_sg_ads As Double
        Dim al_sg_ads_z As Integer
        Dim ad_max_sg_abs As Double
        Dim al_sg_abs_z As Integer

        ' Every page copies as_p, the page label, into this variable before drawing it at 170 mm
        ' across and 15 mm down.
        Dim as_projekt_name As String

        Dim as_pfad_sub As String
        Dim as_pfad_img As String

        ' The image is read from RDO\<name>\<name>.bmp below the project path.
        as_pfad_sub = Prog_Projekt_Pfad & "RDO\"
        ' Prog_Projekt_Pfad is joined without adding a separator, so it must already end with one.
        ' For example, a path "P\" and the name "A" give "P\RDO\A\A.bmp".
        as_pfad_img = as_pfad_sub & Prog_RDO_RSO_Name & "\" & Prog_RDO_RSO_Name & ".bmp"

        ' Each page arrives with a new Graphics, so these settings are made on every call, before
        ' anything is drawn.
        With e.Graphics
            ' Bicubic interpolation controls how the logo, the model picture and the chart bitmaps
            ' are scaled into their millimetre rectangles.
            .InterpolationMode = InterpolationMode.HighQualityBicubic
            .CompositingQuality = CompositingQuality.HighQuality
            .SmoothingMode = SmoothingMode.HighQuality
            .TextRenderingHint = TextRenderingHint.AntiAliasGridFit
            ' All coordinates below are millimetres from the page origin. Font sizes stay in
            ' points, and the 0.1 pens draw 0.1 mm lines.
            .PageUnit = GraphicsUnit.Millimeter
            'Hoch-/Querformat : True = Querformat
            e.PageSettings.Landscape = False
        End With

        ' Black is used for all text and lines. Light grey fills header cells, the year column of
        ' the AÜ table and the TOF column of the ncT table.
        br_brush_schwarz = New SolidBrush(Color.Black)
        br_brush_grau = New SolidBrush(Color.Gray)
        br_brush_hellgrau = New SolidBrush(Color.LightGray)

        br_brush_gelb = New SolidBrush(Color.Black)

        ' The number in a font's name is not its size: br_font_6 is Arial 8 pt, br_font_8 Arial 10
        ' pt, br_font_9 Arial 11 pt and br_font_10 Arial 10 pt bold.
        br_font_6 = New Font("Arial", 8)
        br_font_8 = New Font("Arial", 10)
        br_font_9 = New Font("Arial", 11)

        ' Bold 11 pt is used for the numbered section headings and the Anlage titles, bold 12 pt
        ' for the cover fields, and bold 18 pt for the two cover title lines.
        br_font_bold_11 = New Font("Arial", 11, FontStyle.Bold)
        br_font_bold_12 = New Font("Arial", 12, FontStyle.Bold)

        ' This bold 10 pt font marks the sub-headings above result tables and charts, and the AÜ
        ' total on the last page.
        br_font_10 = New Font("Arial", 10, FontStyle.Bold)
        br_font_bold_18 = New Font("Arial", 18, FontStyle.Bold)

        ' Text senkrecht drehen
        br_format_senkrecht = New System.Drawing.StringFormat()
        ' DirectionVertical turns each line by 90 degrees; the three margin texts use it.
        br_format_senkrecht.FormatFlags = StringFormatFlags.DirectionVertical

        ' Text zentriert
        br_format_zentriert = New StringFormat()
        br_format_zentriert.Alignment = StringAlignment.Center

        ' Stift Farbe schwarz
        br_pen_schwarz = New Pen(Color.Black)

        ' Stift Farbe grau
        br_pen_grau = New Pen(Color.Gray, 0.1)

        ' Stift Farbe schwarz fein
        br_pen_schwarz_fein = New Pen(Color.Black, 0.1)


        'Demo Version Text erzeugen
        Dim font_demo_read As Font
        ' Both watermark bitmaps are rebuilt on every call, whichever licence type is set, and at
        ' most one of them is drawn on the page.
        font_demo_read = New Font("Arial", 50, FontStyle.Bold)

        ' The watermark is drawn into its own bitmap so that the 50 degree rotation stays out of
        ' the page's Graphics.
        Dim bitmap_demo_read As New Bitmap(600, 800)

        ' Graphics.FromImage draws into the bitmap's own pixels. Pixels a new Bitmap leaves
        ' untouched stay transparent, so on the page only the grey letters show.
        Dim graph_demo_read As Graphics

        'im Code den Bitmap mit der zugehörigen Graphicsklasse verknüpfen, so kann mit GDI+ das Bitmap bearbeitet werden
        graph_demo_read = Graphics.FromImage(bitmap_demo_read)

        ' def text
        Dim text_demo_red As String
        text_demo_red = "EDUCATIONAL VERSION"

        ' RotateTransform turns this Graphics 50 degrees clockwise about the bitmap's top-left
        ' corner, so the text runs diagonally down to the right. The point (65, 5) is given in the
        ' turned coordinates.
        graph_demo_read.RotateTransform(50)
        graph_demo_read.DrawString(text_demo_red, font_demo_read, Brushes.Gray, 65, 5)

        'Beta-Test Version Text erzeugen
        Dim font_test_read As Font
        ' The beta mark is built the same way as the educational one: a 600 × 800 bitmap, the same
        ' rotation and start point, and only the text differs.
        font_test_read = New Font("Arial", 50, FontStyle.Bold)

        Dim bitmap_test_read As New Bitmap(600, 800)

        Dim graph_test_read As Graphics

        'im Code den Bitmap mit der zugehörigen Graphicsklasse verknüpfen, so kann mit GDI+ das Bitmap bearbeitet werden
        graph_test_read = Graphics.FromImage(bitmap_test_read)

        ' def text
        Dim text_test_red As String
        text_test_red = "BETA-TEST VERSION"

        graph_test_read.RotateTransform(50)
        graph_test_read.DrawString(text_test_red, font_test_read, Brushes.Gray, 65, 5)

        ' Starting value only. Every drawing step below assigns its own point first.
        ar_point = New PointF(1, 1)

        ' neue Druckseite
        m_AktPage = m_AktPage + 1

        ' m_AktPage lives outside this handler, and each call draws the page it points to after
        ' the increment. It has to be 0 before the first page of a job; page 8 sets it back to 0.
        Select Case m_AktPage
            ' There is no Case Else. A counter outside 1 to 8 draws nothing on this page, and
            ' because HasMorePages keeps its default False, the job ends with that blank page.
            Case 1 ' Deckblatt
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' The watermark is drawn first on every page so that all later text and tables
                    ' print over it. Licence type "E" gets the educational mark, "B" the beta
                    ' mark, and any other type none.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                ' The two licence checks exclude each other, so at most one watermark is drawn,
                ' always with its corner at 35 mm across and 50 mm down.
                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                ' The left margin gets a rule at 20 mm and a short mark at 148 mm height. Version,
                ' licence number and ZALDETEC_RDO_Text(0, 2) follow from 250 mm downward, 3 mm apart at
                ' x 15, 12 and 9.
                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                ' The version text is a literal repeated in the margin block of all eight Cases.
                ' Changing it means changing every copy.
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(9, 250)
                ' Row 0 of ZALDETEC_RDO_Text holds single settings. (0, 0) switches the logo, (0,
                ' 1) holds the date and (0, 2) this margin text.
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ' The header rule at 20 mm spans 25 to 185 mm. Title and page label sit above it
                ' at 15 mm, and page bodies start at 25 mm below it.
                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                as_projekt_name = as_p
                ' This uses the overload that takes x and y, so 170 and 15 are the text's top-left
                ' corner in millimetres.
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                ' Status 1 prints the RDO title for variant 1 or 2, and status 2 the RSO title.
                ' Any other combination leaves the title empty. Every page repeats this header
                ' because each PrintPage call starts on a blank page.
                If Prog_Tool_Status = 1 Then
                    ' Prog_Para_RDO_RSO(9) selects the design variant. It also decides the labels
                    ' of the design parameter table on page 2 and whether that table's row 2 shows
                    ' a value.
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If


                ' ##################################################################
                ' Titelblatt
                ' ##################################################################
                ' Überschrift 1
                al_x = 25
                ' The title lines sit at 80 and 88 mm, in the bold 18 pt font, below the empty
                ' upper part of the cover.
                al_y = 80

                ar_point = New PointF(al_x, al_y)
                as_text = "Ergebnisbericht"
                e.Graphics.DrawString(as_text, br_font_bold_18, br_brush_schwarz, ar_point)

                ' Überschrift 2
                al_y += 8

                al_x = 25
                ar_point = New PointF(al_x, al_y)
                as_text = "zur Dimensionierungs- und Prognoseberechnung"
                e.Graphics.DrawString(as_text, br_font_bold_18, br_brush_schwarz, ar_point)

                al_x = 25
                ' The three cover fields hang from fixed heights of 150, 200 and 250 mm. Each
                ' field's label stands at x 25, and its values start at x 60 and run downward in 6
                ' mm steps.
                al_y = 150

                ' text Projekt
                ar_point = New PointF(al_x, al_y)
                as_text = "Projekt :"
                e.Graphics.DrawString(as_text, br_font_bold_12, br_brush_schwarz, ar_point)

                ' Project and editor values share this 60 mm column, so all cover values line up
                ' under each other.
                al_x = 60

                ' text Projekt
                For ao_s = 1 To ZALDETEC_RDO_Text(1, 0)
                    ' ZALDETEC_RDO_Text(1, 0) holds the number of project lines, which follow in (1, 1)
                    ' onward, 6 mm apart. A count of 0 prints only the label.
                    ar_point = New PointF(al_x, (al_y + (ao_s - 1) * 6))
                    as_text = ZALDETEC_RDO_Text(1, ao_s)
                    e.Graphics.DrawString(as_text, br_font_bold_12, br_brush_schwarz, ar_point)
                Next

                al_x = 25
                al_y = 200

                ' text Bearbeiter
                ar_point = New PointF(al_x, al_y)
                as_text = "Bearbeiter :"
                e.Graphics.DrawString(as_text, br_font_bold_12, br_brush_schwarz, ar_point)

                ' Editor lines use the same 60 mm column and 6 mm pitch as the project lines,
                ' starting at 200 mm.
                al_x = 60

                ' Logo an der richtigen Stelle einfügen
                If ZALDETEC_RDO_Text(0, 0) = 1 Then

                    ' Holds the ratio of the logo's longer side to its shorter side, which is
                    ' always 1 or more. Dividing 30 mm by it gives the printed length of the
                    ' shorter side.
                    Dim ieZoom As Double

                    ' Bild vergroessern oder verkleinern abhaengig von Bildgroesse und Bildformat
                    ' Bild wird relativ zum groessten Wert skaliert
                    If ZALDETEC_RDO_Logo.Width >= ZALDETEC_RDO_Logo.Height Then
                        ' The shorter side keeps the side ratio in whole millimetres. 400 × 150 px
                        ' gives 2.67, so the logo is 30 × 11 mm; a square gives 30 × 30 mm.
                        ieZoom = ZALDETEC_RDO_Logo.Width / ZALDETEC_RDO_Logo.Height

                        ' The logo's top edge lines up with the Bearbeiter line at 200 mm, 150 mm
                        ' from the left.
                        e.Graphics.DrawImage(ZALDETEC_RDO_Logo, New Rectangle(150, al_y, 30, CInt(30 / ieZoom)))
                    Else
                        ' A tall logo of 200 × 300 px gives 1.5, so it prints 20 mm wide and 30 mm
                        ' high. CInt turns the width into whole millimetres because Rectangle
                        ' takes Integers.
                        ieZoom = ZALDETEC_RDO_Logo.Height / ZALDETEC_RDO_Logo.Width

                        e.Graphics.DrawImage(ZALDETEC_RDO_Logo, New Rectangle(150, al_y, CInt(30 / ieZoom), 30))
                    End If

                End If

                ' ZALDETEC_RDO_Text(2, 0) counts the editor lines held from (2, 1) onward. A count
                ' of 0 leaves only the label.
                For ao_s = 1 To ZALDETEC_RDO_Text(2, 0)
                    ar_point = New PointF(al_x, (al_y + (ao_s - 1) * 6))
                    as_text = ZALDETEC_RDO_Text(2, ao_s)
                    e.Graphics.DrawString(as_text, br_font_bold_12, br_brush_schwarz, ar_point)
                Next

                ' The date block is printed only when ZALDETEC_RDO_Text(0, 1) is nonzero.
                If ZALDETEC_RDO_Text(0, 1) <> "0" Then
                    al_x = 25
                    al_y = 250

                    ' text Datum
                    ar_point = New PointF(al_x, al_y)
                    as_text = "Datum :"
                    e.Graphics.DrawString(as_text, br_font_bold_12, br_brush_schwarz, ar_point)

                    al_x = 60

                    ar_point = New PointF(al_x, al_y)
                    ' The date is drawn exactly as stored. No date formatting is applied here.
                    as_text = ZALDETEC_RDO_Text(0, 1)
                    e.Graphics.DrawString(as_text, br_font_bold_12, br_brush_schwarz, ar_point)
                End If

                ' Every page but the last asks for another call.
                e.HasMorePages = True

            '#########################################################################################################################################################
            ' ##################################################################
            ' Seite 2
            ' Aufbau
            ' ##################################################################
            Case 2
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' Page 2 repeats the watermark, margin block and header of the cover. Only the
                    ' body below 25 mm differs.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                ar_point = New PointF(9, 250)
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                as_projekt_name = as_p
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                ' HEADDER
                If Prog_Tool_Status = 1 Then
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If

                ' ##################################################################
                ' Überschrift 1
                al_x = 25
                ' The heading sits at 25 mm, just under the header rule at 20 mm. Everything else
                ' on this page is placed relative to it.
                al_y = 25

                ar_point = New PointF(al_x, al_y)
                as_text = "1- Konstruktionsaufbau"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Bild des Berechnungsmodells einfügen
                ' ##################################################################
                al_y += 5
                'öffnen Sie das Bild wie ein Bild:
                Dim myImage As New Bitmap(1, 1)
                ' FromFile throws when the file is missing or is not an image. The exception
                ' leaves this handler before page 2 is finished.
                myImage = System.Drawing.Image.FromFile(as_pfad_img.Replace("\", "/"))
                'den neuen Bitmap mit einem Image(äquivalent zu Bitmap)-Objekt verknüpfen
                Dim img_resize As New Bitmap(1, 1)
                ' The picture path is loaded with forward slashes, and AD_Grafik_AutoSizeImage
                ' receives the loaded image with 600, 600 and False. Only the image it returns is
                ' drawn. Both Bitmap(1, 1) objects are replaced before use.
                img_resize = AD_Grafik.AD_Grafik_Tools.AD_Grafik_AutoSizeImage(myImage, 600, 600, False)

                ' The model picture is squeezed into a 95 mm square starting at x 60.
                e.Graphics.DrawImage(img_resize, New Rectangle(60, al_y, 95, 95))

                ' ##################################################################
                ' an Bild anschließender Text
                al_y += 100 + 3

                ' The picture ends 95 mm below its top, so the 103 mm step leaves 8 mm before this
                ' heading.
                ar_point = New PointF(al_x, al_y)
                ' With al_y at 25 + 5 = 30, the picture fills 30 to 125 mm, and this heading
                ' stands at 133 mm.
                as_text = "2- verwendete Materialien"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Tabelle mit den Oberbaumaterialien
                Dim REC_Spalte(3) As Integer
                Dim ar_rect_sp_1 As Rectangle
                ar_rect_sp_1 = New Rectangle

                ' Column widths in mm are 25 + 75 + 20 = 120, so the table runs from 25 to 145 mm.
                REC_Spalte(0) = 25
                REC_Spalte(1) = 75
                REC_Spalte(2) = 20
                REC_Zeile = 4

                ' Reihe 1
                al_y += 8
                al_x = 25
                ' Each header cell is filled light grey first and outlined afterwards, so the fill
                ' does not cover the outline.
                ar_rect_sp_1 = New Rectangle(al_x, al_y, REC_Spalte(0), REC_Zeile)
                e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_sp_1)

                e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_sp_1)

                ar_point = New PointF(al_x, al_y + 1)
                as_text = "Schicht.-Nr."
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)


                ' Each left edge is 25 plus the sum of the earlier widths. Column 2 starts at 25 +
                ' 25 = 50 mm, and column 3 at 50 + 75 = 125 mm.
                ar_rect_sp_1 = New Rectangle(al_x + REC_Spalte(0), al_y, REC_Spalte(1), REC_Zeile)
                e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_sp_1)

                e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_sp_1)

                ar_point = New PointF(al_x + REC_Spalte(0), al_y + 1)
                as_text = "Mat.-Bezeichnung"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)


                ar_rect_sp_1 = New Rectangle(al_x + REC_Spalte(0) + REC_Spalte(1), al_y, REC_Spalte(2), REC_Zeile)
                e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_sp_1)

                e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_sp_1)

                ar_point = New PointF(al_x + REC_Spalte(0) + REC_Spalte(1), al_y + 1)
                as_text = "Kennung"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                ' weitere Reihen bis Maximum
                For ao_s = 1 To ZALDETEC_RDO_Mat(0, 0)

                    ' Row ao_s sits ao_s rows below the grey header row at al_y.
                    al_y2 = al_y + REC_Zeile * ao_s

                    ' Row k of ZALDETEC_RDO_Mat holds the layer number in column 1, the material
                    ' name in column 2 and its identifier in column 3, and (0, 0) is the row
                    ' count. Layer 3, for example, lies at 141 + 12 = 153 mm.
                    ar_rect_sp_1 = New Rectangle(al_x, al_y2, REC_Spalte(0), REC_Zeile)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_sp_1)

                    ' The layer number is indented 5 mm, while the other two columns start their
                    ' text at the cell edge.
                    ar_point = New PointF(al_x + 5, al_y2 + 1)
                    as_text = ZALDETEC_RDO_Mat(ao_s, 1)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    ar_rect_sp_1 = New Rectangle(al_x + REC_Spalte(0), al_y2, REC_Spalte(1), REC_Zeile)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_sp_1)

                    ar_point = New PointF(al_x + REC_Spalte(0), al_y2 + 1)
                    as_text = ZALDETEC_RDO_Mat(ao_s, 2)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)


                    ar_rect_sp_1 = New Rectangle(al_x + REC_Spalte(0) + REC_Spalte(1), al_y2, REC_Spalte(2), REC_Zeile)
                    ' The identifier cell is filled with its material colour before the text is
                    ' drawn, so the text stays on top.
                    br_brush_color1 = New SolidBrush(Mat_Color(ZALDETEC_RDO_Mat(ao_s, 3)))
                    e.Graphics.FillRectangle(br_brush_color1, ar_rect_sp_1)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_sp_1)

                    ar_point = New PointF(al_x + REC_Spalte(0) + REC_Spalte(1), al_y2 + 1)
                    as_text = ZALDETEC_RDO_Mat(ao_s, 3)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                Next

                ' ##################################################################
                ' Text3 deklarieren
                al_y = al_y2 + 8

                ' The note starts 8 mm below the top of the last material row, for example at 161
                ' mm with three layers. With no layers the loop never runs, al_y2 keeps its
                ' initial 0, and the note is placed at 8 mm.
                ar_point = New PointF(al_x, al_y)
                as_text = "Der Subschichtenaufbau ist in der Anlage 1 - Berechnungsmodell aufgeführt. Die Materialeigenschaften sind der"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 3

                ar_point = New PointF(al_x, al_y)
                as_text = "Anlage 2 - Materialparameter zu entnehmen."
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Überschrift 4
                al_y += 8

                al_x = 25
                ar_point = New PointF(al_x, al_y)
                as_text = "3- Dimensionierungs-/Prognoseparameter"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Tabelle mit Häufigkeitsverteilungen
                ' ##################################################################

                Dim REC(6) As Integer
                ' Index 0 of these arrays is not used. REC(1) and REC(2) give 100 + 60 = 160 mm,
                ' so the rows span 25 to 185 mm like the header rule.
                Dim as_REC(8) As String
                Dim ar_rect_1 As Rectangle

                REC(1) = 100
                REC(2) = 60
                REC_Zeile = 4

                ' The two frequency rows sit at al_y + 4 and al_y + 8, one row below the heading
                ' offset.
                al_y += 5
                al_x = 25

                as_REC(1) = "Häufigkeitsverteilung der Oberflächentemperaturen"
                as_REC(2) = "Häufigkeitsverteilung der Achslastklassen"

                For ai_s = 1 To 2
                    al_x = 25

                    ' The first data row starts one row (4 mm) below al_y.
                    al_y2 = al_y + REC_Zeile * ai_s

                    For ai_z = 1 To 2

                        ' Data cells are only outlined. The grey fill appears only on header
                        ' cells.
                        ar_rect_1 = New Rectangle(al_x, al_y2, REC(ai_z), REC_Zeile)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_1)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        as_text = ""
                        If ai_z = 1 Then
                            ' Column 1 shows the row label, and column 2 shows the name of the
                            ' data set the calculation used.
                            as_text = as_REC(ai_s)
                        Else
                            Select Case ai_s
                                Case 1
                                    ' Prog_Para_BerOpt(2) picks the temperature model: 1 shows the
                                    ' ncT set name, 2 the RDO set name from column 14. Any other
                                    ' value leaves the cell empty.
                                    If Prog_Para_BerOpt(2) = 1 Then
                                        ' Prog_Para_BerOpt(4) is the index of the chosen
                                        ' temperature set in both H_T_ncT and H_T_RDO. Anlage 3 on
                                        ' page 7 reads the same set.
                                        as_text = H_T_ncT(Prog_Para_BerOpt(4), 0, 0)
                                    End If
                                    If Prog_Para_BerOpt(2) = 2 Then
                                        as_text = H_T_RDO(Prog_Para_BerOpt(4), 14)
                                    End If
                                Case 2
                                    ' Prog_Para_BerOpt(6) is the index of the chosen axle-load
                                    ' set, and H_ALK(set, 0, 0) is its name. Page 7 reuses that
                                    ' name in its table title.
                                    as_text = H_ALK(Prog_Para_BerOpt(6), 0, 0)
                            End Select

                        End If

                        ' Cell text starts 1 mm in from the left edge and 1 mm below the top of
                        ' the 4 mm row.
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC(ai_z)
                    Next ai_z

                Next ai_s

                ' After the loop al_y2 is the top of row 2, so the note starts 2 mm below that
                ' row's bottom edge.
                al_y = al_y2 + 6

                al_x = 25
                ar_point = New PointF(al_x, al_y)
                as_text = "Die Häufigkeitsverteilungen der Oberflächentemperaturen und Achslastklassen sind im Detail in Anlage 3 aufgeführt."
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Text3 deklarieren
                al_y += 8

                ar_point = New PointF(al_x, al_y)
                as_text = "Beiwerte für Verkehrsbelastung"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 5

                ' as_REC is reused. These seven labels overwrite rows 1 and 2 of the previous
                ' table and fill rows 3 to 7.
                as_REC(1) = "durchschnittlich tägliche Verkehrsstärke DTV(SV)"
                as_REC(2) = "Achszahlfaktor fa"
                as_REC(3) = "Fahrstreifenfaktor f1"
                as_REC(4) = "Fahrstreifenbreitenfaktor f2"
                as_REC(5) = "Steigungsfaktor f3"
                as_REC(6) = "mittlere jährliche Zunahme des Schwerverkehrs p"
                as_REC(7) = "Berücksichtigung Zunahme des Schwerverkehrs im 1.Jahr"

                ' The B row exists only in design mode (status 1); the assessment mode prints
                ' seven rows.
                If Prog_Tool_Status = 1 Then
                    as_REC(8) = "Beanspruchung B nach RStO 12"
                    ai_anz_z = 8
                Else
                    ai_anz_z = 7
                End If

                ' Unlike the frequency table, row 1 starts at al_y itself, because the offset is
                ' ai_s - 1.
                For ai_s = 1 To ai_anz_z
                    al_x = 25

                    al_y2 = al_y + REC_Zeile * (ai_s - 1)

                    For ai_z = 1 To 2

                        ar_rect_1 = New Rectangle(al_x, al_y2, REC(ai_z), REC_Zeile)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_1)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        as_text = ""
                        If ai_z = 1 Then
                            as_text = as_REC(ai_s)
                        Else
                            Select Case ai_s
                                Case 1
                                    ' -1 in Prog_Para_VB(1) means a year-by-year DTV. Row 1 then
                                    ' points to Anlage 4, and the first-year growth row (row 7)
                                    ' stays empty.
                                    If Prog_Para_VB(1) = -1 Then
                                        as_text = "variabel (siehe Anlage 4)"
                                    Else
                                        ' Any other DTV value, 0 included, is printed with its
                                        ' default string conversion.
                                        as_text = Prog_Para_VB(1)
                                    End If
                                Case 2
                                    ' Rows 2 to 6 print their factors as stored, with no number
                                    ' format.
                                    as_text = Prog_Para_VB(2)
                                Case 3
                                    as_text = Prog_Para_VB(3)
                                Case 4
                                    as_text = Prog_Para_VB(4)
                                Case 5
                                    as_text = Prog_Para_VB(5)
                                Case 6
                                    as_text = Prog_Para_VB(6)
                                Case 7
                                    If Prog_Para_VB(1) = -1 Then
                                        as_text = ""
                                    Else
                                        ' Only exactly 0 prints "nein". Every other value, such as
                                        ' 1, prints "ja".
                                        If Prog_Para_VB(7) = 0 Then
                                            as_text = "nein"
                                        Else
                                            as_text = "ja"
                                        End If
                                    End If
                                Case 8
                                    If Prog_Para_VB(8) = Nothing Then
                                        as_text = ""
                                    Else
                                        ' The value is shown in millions with one decimal, so
                                        ' 12,345,678 prints as 12.3 Mio, with the decimal
                                        ' separator of the current culture.
                                        as_text = Math.Round(Prog_Para_VB(8) / 1000000, 1) & " Mio"
                                    End If
                            End Select
                        End If
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC(ai_z)
                    Next ai_z

                Next ai_s

                ' ##################################################################
                ' Text3 deklarieren
                al_y = al_y2 + 8

                ' This title starts 8 mm below the top of the last traffic row, which is row 8 in
                ' design mode and row 7 otherwise.
                al_x = 25
                ar_point = New PointF(al_x, al_y)
                as_text = "Dimensionierungsparameter"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 5

                ' Tabelle "Dimensionierungsparameter"
                If Prog_Para_RDO_RSO(9) = 1 Then
                    ' These labels overwrite as_REC(1) to (5). If Prog_Para_RDO_RSO(9) is neither
                    ' 1 nor 2, neither block runs, and the first five traffic-table labels appear
                    ' again as row labels.
                    as_REC(1) = "Übertragungsbeweiwert (Shiftfaktor)"
                    as_REC(2) = "Anpassungsbeiwert für Asphaltschichten"
                    as_REC(3) = "Sicherheitsbeiwert für SoB"
                    as_REC(4) = "Sicherheitsbeiwert für HGT"
                    as_REC(5) = "Sicherheitsbeiwert für Boden"
                End If
                ' Variant 2 has no second asphalt factor: row 2 gets "-" as label and an empty
                ' value cell.
                If Prog_Para_RDO_RSO(9) = 2 Then
                    as_REC(1) = "Anpassungsfaktor für Asphaltschichten"
                    as_REC(2) = "-"
                    as_REC(3) = "Sicherheitsbeiwert für SoB"
                    as_REC(4) = "Anpassungsfaktor für HGT"
                    as_REC(5) = "Sicherheitsbeiwert für Boden"
                End If

                ' All five rows start at al_y, with no one-row offset, like the traffic table.
                For ai_s = 1 To 5
                    al_x = 25

                    al_y2 = al_y + REC_Zeile * (ai_s - 1)

                    For ai_z = 1 To 2

                        ar_rect_1 = New Rectangle(al_x, al_y2, REC(ai_z), REC_Zeile)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_1)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        as_text = ""
                        If ai_z = 1 Then
                            as_text = as_REC(ai_s)
                        Else
                            Select Case ai_s
                                Case 1
                                    ' Row 1 shows Prog_Para_RDO_RSO(2) and row 2 shows
                                    ' Prog_Para_RDO_RSO(1), in the order of the labels above.
                                    as_text = Prog_Para_RDO_RSO(2)
                                Case 2
                                    If Prog_Para_RDO_RSO(9) = 2 Then
                                        as_text = ""
                                    Else
                                        ' Rows 1 and 2 read indexes 2 and 1, and rows 3 to 5 read
                                        ' indexes 3 to 5 in order.
                                        as_text = Prog_Para_RDO_RSO(1)
                                    End If
                                Case 3
                                    as_text = Prog_Para_RDO_RSO(3)
                                Case 4
                                    as_text = Prog_Para_RDO_RSO(4)
                                Case 5
                                    as_text = Prog_Para_RDO_RSO(5)
                            End Select
                        End If
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC(ai_z)
                    Next ai_z

                Next ai_s

                ' After this return the counter stands at 2, so the next call draws page 3.
                e.HasMorePages = True

            '#########################################################################################################################################################
            Case 3 'Ergebnisbericht seite 3
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' Page 3 holds the check points, the fatigue chart, the results per point and,
                    ' in design mode, the rutting table.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                ar_point = New PointF(9, 250)
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                as_projekt_name = as_p
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                If Prog_Tool_Status = 1 Then
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If

                ' ##################################################################
                ' Überschrift 5
                al_y = 25
                ' al_y2 gets a start value here because the chart below is placed from it. With no
                ' check points it stays 25, and the chart title falls at 25 + 12 = 37 mm.
                al_y2 = 25
                al_x = 25

                ar_point = New PointF(al_x, al_y)
                as_text = "4- Ergebnisdarstellung"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Überschrift 5.1 Nachweiswerte

                Dim REC2(6) As Integer

                Dim ar_rect_2 As Rectangle
                ar_rect_2 = New Rectangle

                ' The widths add up to 15 + 25 + 4 × 30 = 160 mm, so the table spans 25 to 185 mm
                ' like the header rule.
                REC2(1) = 15
                REC2(2) = 25
                REC2(3) = 30
                REC2(4) = 30
                REC2(5) = 30
                REC2(6) = 30
                REC_Zeile = 4

                ' The table title goes 10 mm under the section heading, at 35 mm, and the grey
                ' header row follows at 43 mm.
                al_y = al_y2 + 10
                al_x = 25

                ar_point = New PointF(al_x, al_y)
                as_text = "Nachweispunkte für Dimensionierungs-/Prognoseberechnung"
                e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                al_y += 8
                ' kopfzeile Tabelle
                Dim as_REC3(6) As String

                as_REC3(1) = "NP-Nr."
                as_REC3(2) = "Schicht.-Nr."
                as_REC3(3) = "x-Koord. [mm]"
                as_REC3(4) = "y-Koord. [mm]"
                as_REC3(5) = "z-Koord. [mm]"
                as_REC3(6) = "Nachweis"

                ' The six header cells run from 25 to 185 mm, each filled grey and then outlined.
                For ai_z = 1 To 6
                    ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                    e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                    ar_point = New PointF(al_x + 1, al_y + 1)
                    as_text = as_REC3(ai_z)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                    al_x = al_x + REC2(ai_z)
                Next


                '******************************************
                ' Reihe 1 bis MAximum eintragen durchlaufen
                '******************************************
                For ao_s = 1 To Prog_BerPunkte(0, 0)

                    ' Prog_BerPunkte(0, 0) holds the number of check points, and row k starts at
                    ' 43 + 4k mm. With five points the last row starts at 63 mm.
                    al_x = 25
                    al_y2 = al_y + REC_Zeile * ao_s

                    For ai_z = 1 To 6

                        ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        If ai_z = 1 Then
                            ' The point number is the running loop index, not a stored value. The
                            ' results table below numbers its rows the same way.
                            as_text = ao_s
                        Else
                            ' Columns 2 to 6 come from Prog_BerPunkte columns 1 to 5; column 1 is
                            ' the running point number.
                            as_text = Prog_BerPunkte(ao_s, ai_z - 1)
                        End If

                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC2(ai_z)
                    Next ai_z
                Next ao_s

                ' ##################################################################
                ' Bild ermüdungswert eintragen
                ' ##################################################################
                Const ic_scale_o_3 As Integer = 1

                ' y-Position ändern 
                al_x = 35

                ' The chart title goes 12 mm below the top of the last point row. With five points
                ' that is 63 + 12 = 75 mm.
                al_y = al_y2 + 12

                ' One chart control serves every chart in the report, so width, height and border
                ' are set again before each build. 1000 × 500 pixels drawn into 140 × 70 mm keeps
                ' the 2:1 ratio.
                ZALDETEC_RDO_chart1.BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                ZALDETEC_RDO_chart1.BorderlineWidth = ic_scale_o_3

                ZALDETEC_RDO_chart1.Width = 1000
                ZALDETEC_RDO_chart1.Height = 500

                ar_point = New PointF(25, al_y)
                as_text = "Ermüdungsstatus der Nachweispunkte"
                e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                ' ZALDETEC_RDO_chart1_ErmStatus_erstellen fills the shared chart. The title above
                ' is drawn on the page independently of the chart.
                ZALDETEC_RDO_chart1_ErmStatus_erstellen()

                ' The bitmap has the chart's pixel size, so DrawToBitmap renders the whole 1000 ×
                ' 500 control before it is scaled into millimetres.
                Dim bmp_3 As New Bitmap(ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height)
                ' DrawToBitmap captures the chart as it is at this moment, so it has to follow the
                ' build call.
                ZALDETEC_RDO_chart1.DrawToBitmap(bmp_3, New Rectangle(0, 0, ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height))

                ' The chart image starts 10 mm below its title. With five points it spans 85 to
                ' 155 mm.
                al_y = al_y + 10

                e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                ' InterpolationMode is set again just before the scaled draw, to the same value
                ' set at the start of the call.
                e.Graphics.DrawImage(bmp_3, New Rectangle(al_x, al_y, 140, 70))

                ' ##################################################################
                ' Text3 deklarieren
                al_y = al_y + 75

                ' The results title comes 75 mm below the image top, 5 mm under its lower edge. In
                ' the five-point example that is 160 mm, with the header row at 168 mm.
                al_x = 25
                ar_point = New PointF(al_x, al_y)
                as_text = "Einzelauflistung der Ergebisse der Nachweispunkte"
                e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                '************************************************************************
                ' Überschrift Ergebnisse
                '************************************************************************

                al_y += 8
                al_x = 25

                as_REC3(1) = "NP-Nr."
                as_REC3(2) = "ND [Jahre]"
                as_REC3(3) = "Erm.-Status (ND) [%]"
                as_REC3(4) = "ND (100% Erm.-Status) [Jahre]"

                ' Widths 15 + 30 + 45 + 45 = 135 mm, so this table ends at 160 mm. Only the first
                ' four labels and widths are used.
                REC2(1) = 15
                REC2(2) = 30
                REC2(3) = 45
                REC2(4) = 45

                For ai_z = 1 To 4
                    ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                    e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                    ar_point = New PointF(al_x + 1, al_y + 1)
                    as_text = as_REC3(ai_z)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                    al_x = al_x + REC2(ai_z)
                Next

                '******************************************
                ' Reihe 1 bis MAximum eintragen durchlaufen
                '******************************************
                For ao_s = 1 To Prog_BerPunkte(0, 0)

                    al_x = 25
                    ' Rows start one row below the header. In the five-point example row k starts
                    ' at 168 + 4k mm.
                    al_y2 = al_y + REC_Zeile * ao_s

                    For ai_z = 1 To 4

                        ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        Select Case ai_z
                            Case 1
                                ' Column 1 repeats the running point number, so the rows match the
                                ' check-point table above.
                                as_text = ao_s
                            Case 2
                                ' The design life is the same for every point.
                                as_text = Prog_Para_RDO_RSO(6)
                            Case 3
                                ' The first index is the design life in years, so this is the
                                ' fatigue status at the end of that life. Values above 500 print
                                ' as ">500".
                                If Prog_RDO_Erg(Prog_Para_RDO_RSO(6), ao_s, 5) > 500 Then
                                    as_text = ">500"
                                Else
                                    ' "n2" gives two decimals and group separators, so 37.456
                                    ' prints as 37.46.
                                    as_text = Prog_RDO_Erg(Prog_Para_RDO_RSO(6), ao_s, 5).ToString("n2")
                                End If

                            Case 4
                                ' A stored 0 is treated like a value above 30 years and also
                                ' prints as ">30".
                                If Prog_RDO_Erg(0, ao_s, 1) > 30 Or Prog_RDO_Erg(0, ao_s, 1) = 0 Then
                                    as_text = ">30"
                                Else
                                    ' Years print with two decimals, so a stored 24.5 shows as
                                    ' 24.50.
                                    as_text = Prog_RDO_Erg(0, ao_s, 1).ToString("n2")
                                End If

                        End Select

                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC2(ai_z)
                    Next ai_z
                Next ao_s


                ' Ausgabe Spurrinnengefährdung
                '******************************************
                ' gefährdeste Schicht nach SpG bei der Massgebenden Belastung
                '******************************************
                If Prog_Tool_Status = 1 Then
                    ' The rutting table appears only in design mode and only when rutting result
                    ' rows exist.
                    If Prog_SpG_Erg(0, 0) <> 0 Then
                        ' The rutting title stands 15 mm below the top of the last result row.
                        al_y = al_y2 + 15
                        al_x = 25
                        ar_point = New PointF(al_x, al_y)
                        as_text = "Spurrinnengefährdung (max. deviatorische Vergleichsspannung)"
                        e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                        ' Überschrift
                        al_y += 8
                        al_x = 25

                        For ao_s = 1 To Prog_SpG_Erg(0, 0)
                            ' Prog_SpG_Erg(0, 0) is the number of rows. In each row column 1 is
                            ' shown as the layer number, column 2 as the material, column 3 as the
                            ' type and column 8 as the stress value.
                            as_punkt = Prog_SpG_Erg(ao_s, 3)

                            If as_punkt = "ADS" Or as_punkt = "ABS" Then
                                If as_punkt = "ADS" Then
                                    ' The search starts at 0 and keeps a row only when its value
                                    ' is below the current one, so it picks the most negative
                                    ' value of each type. Rows with 0 or more are never chosen.
                                    If ad_max_sg_ads > Prog_SpG_Erg(ao_s, 8) Then
                                        ad_max_sg_ads = Prog_SpG_Erg(ao_s, 8)
                                        al_sg_ads_z = ao_s
                                    End If
                                End If

                                If as_punkt = "ABS" Then
                                    If ad_max_sg_abs > Prog_SpG_Erg(ao_s, 8) Then
                                        ad_max_sg_abs = Prog_SpG_Erg(ao_s, 8)
                                        al_sg_abs_z = ao_s
                                    End If
                                End If
                            End If
                        Next

                        ' Widths 20 + 40 + 20 + 40 make a 120 mm table from 25 to 145 mm.
                        REC2(1) = 20
                        REC2(2) = 40
                        REC2(3) = 20
                        REC2(4) = 40

                        as_REC3(1) = "Schicht-Nr."
                        as_REC3(2) = "Mat.-Zuordn."
                        as_REC3(3) = "Kennung"

                        ' ChrW(963) and ChrW(178) put the Greek sigma and a superscript two into
                        ' the unit label.
                        as_REC3(4) = "max. " & ChrW(963) & "(dev) [N/mm" & ChrW(178) & "]"

                        For ai_z = 1 To 4
                            ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                            e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            ar_point = New PointF(al_x + 1, al_y + 1)
                            as_text = as_REC3(ai_z)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(ai_z)
                        Next


                        '******************************************
                        ' Reihe ADS
                        '******************************************
                        If al_sg_ads_z > 0 Then
                            ' The index stays 0 when no ADS row qualified. This row then stays
                            ' empty, and the ABS row keeps its fixed place two rows below the
                            ' header.
                            al_x = 25
                            ' With the header at al_y, the ADS row is the first row beneath it.
                            al_y2 = (al_y + REC_Zeile * 1)
                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(1), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            ' The four cells take columns 1, 2, 3 and 8 of the chosen row, in that
                            ' order, all printed as stored.
                            as_text = Prog_SpG_Erg(al_sg_ads_z, 1)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(1)
                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(2), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            as_text = Prog_SpG_Erg(al_sg_ads_z, 2)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(2)

                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(3), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            as_text = Prog_SpG_Erg(al_sg_ads_z, 3)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(3)
                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(4), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            as_text = Prog_SpG_Erg(al_sg_ads_z, 8)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(4)
                        End If

                        '******************************************
                        ' Reihe ABS
                        '******************************************
                        If al_sg_abs_z > 0 Then
                            ' The ABS row always sits two rows below the header, whether or not
                            ' the ADS row was printed.
                            al_x = 25
                            al_y2 = (al_y + REC_Zeile * 2)
                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(1), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            as_text = Prog_SpG_Erg(al_sg_abs_z, 1)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(1)
                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(2), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            as_text = Prog_SpG_Erg(al_sg_abs_z, 2)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(2)

                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(3), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            as_text = Prog_SpG_Erg(al_sg_abs_z, 3)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(3)
                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(4), REC_Zeile)

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            as_text = Prog_SpG_Erg(al_sg_abs_z, 8)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                            al_x = al_x + REC2(4)
                        End If
                    End If
                End If

                e.HasMorePages = True

            '#########################################################################################################################################################
            Case 4 ' Ergebnisbericht seite 4
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' Page 4 is Anlage 1: the layer model table and fixed notes on it.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                ar_point = New PointF(9, 250)
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                as_projekt_name = as_p
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                If Prog_Tool_Status = 1 Then
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If

                '******************************************
                ' Berechnungsmodell
                '******************************************
                Dim REC2(7) As Integer
                Dim as_REC3(7) As String

                Dim ar_rect_2 As Rectangle
                ar_rect_2 = New Rectangle

                al_y = 25
                al_x = 25

                ar_point = New PointF(al_x, al_y)
                as_text = "Anlage 1 - Berechnungsmodell"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                as_REC3(1) = "Schicht-Nr."
                as_REC3(2) = "Mat.-Zuordn."
                as_REC3(3) = "Kennung"
                as_REC3(4) = "Dicke [mm]"
                as_REC3(5) = "S Dicke [mm]"
                as_REC3(6) = "Verb.-Fakt."
                as_REC3(7) = "Querd.-Z."

                ' The widths add up to 20 + 40 + 5 × 20 = 160 mm, from 25 to 185 mm.
                REC2(1) = 20
                REC2(2) = 40
                REC2(3) = 20
                REC2(4) = 20
                REC2(5) = 20
                REC2(6) = 20
                REC2(7) = 20

                REC_Zeile = 4

                ' The header row sits at 35 mm, and layer k then starts at 35 + 4k mm.
                al_y += 10
                al_x = 25

                For ai_z = 1 To 7
                    ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                    e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                    ar_point = New PointF(al_x + 1, al_y + 1)
                    as_text = as_REC3(ai_z)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                    al_x = al_x + REC2(ai_z)
                Next

                '******************************************
                ' Schichten eintragen
                '******************************************
                For ao_s = 1 To Prog_Aufbau(0, 0)

                    al_x = 25
                    ' Prog_Aufbau(0, 0) holds the layer count, and each row supplies seven columns
                    ' in the order of the header labels.
                    al_y2 = al_y + REC_Zeile * ao_s

                    For ai_z = 1 To 7

                        ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                        ' Only the Kennung column is coloured, using the Color that Mat_Color
                        ' gives for that layer's identifier.
                        If ai_z = 3 Then
                            br_brush_color1 = New SolidBrush(Mat_Color(Prog_Aufbau(ao_s, ai_z)))
                            e.Graphics.FillRectangle(br_brush_color1, ar_rect_2)
                        End If

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)
                        ' All seven cells print the stored values without a number format.
                        as_text = Prog_Aufbau(ao_s, ai_z)
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC2(ai_z)
                    Next

                Next

                ' ##################################################################
                ' Hinweise
                al_y = al_y2 + 20
                ' The notes start 20 mm below the top of the last layer row. With no layers, al_y2
                ' is still 0 from its declaration, and the notes begin at 20 mm.
                al_x = 25
                ar_point = New PointF(al_x, al_y)
                as_text = "Hinweise zum Berechnungsmodell"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 8
                ar_point = New PointF(al_x, al_y)
                ' The six note lines are fixed text, 4 mm apart, after an 8 mm gap below their
                ' title.
                as_text = "Die Unterteilung des Berechnungsmodells in Subschichten speziell für die Asphaltschichten dient"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 4
                ar_point = New PointF(al_x, al_y)
                as_text = "zur Anpassung der temperaturabhängigen Steifigkeiten der Asphaltmaterialien in Abhängigkeit des"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 4
                ar_point = New PointF(al_x, al_y)
                as_text = "Temperaturverlaufes innerhalb der Oberbaukonstruktion."
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 4
                ar_point = New PointF(al_x, al_y)
                as_text = "Der Verbundfaktor beschreibt die Eigenschaften in der Schichtgrenze zwischen zwei Schichten."
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 4
                ar_point = New PointF(al_x, al_y)
                as_text = "Ein Verbundfaktor von 0 stellt dabei einen vollständigen Schichtenverbund sicher. Ein Verbundfaktor von 1000 löst"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y += 4
                ar_point = New PointF(al_x, al_y)
                as_text = "die Verbundwirkung zwischen zwei Schichten vollständig auf."
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                e.HasMorePages = True

            '#########################################################################################################################################################
            Case 5 ' Ergebnisbericht seite 5
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' Page 5 is Anlage 2: the asphalt stiffness chart and parameters, then the
                    ' fatigue chart and parameters. Each part first collects matching rows into
                    ' ZALDETEC_RDO_Mat_Para and then prints from that array.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                ar_point = New PointF(9, 250)
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                as_projekt_name = as_p
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                If Prog_Tool_Status = 1 Then
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If

                al_x = 25
                al_y = 25

                ar_point = New PointF(al_x, al_y)
                as_text = "Anlage 2 - Materialparameter"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                ' ReDim without Preserve clears the array, so flags and rows from the previous
                ' table are gone. There are as many rows as layers, so each layer may match at
                ' most one asphalt row, or al_s runs past the last row. A material used by two
                ' layers is listed twice.
                ReDim ZALDETEC_RDO_Mat_Para(CInt(ZALDETEC_RDO_Mat(0, 0)), 8)

                '******************************************
                ' Asphaltmaterialien eintragen
                '******************************************
                al_s = 0

                ' The outer loop walks the layers and the inner loop the stiffness rows. A row is
                ' taken when its name equals the layer's material name and its type code is an
                ' asphalt one.
                For browse = 1 To ZALDETEC_RDO_Mat(0, 0)

                    For browse2 = 1 To MDB_Daten_Steif(0, 0)

                        ' Prüfen ob ein passendes Material zur Materialdatei vorhanden ist
                        If ZALDETEC_RDO_Mat(browse, 2) = MDB_Daten_Steif(browse2, 1) Then
                            ' Only the type codes ADS, ABS and ATS count here. Database rows with
                            ' the same name but another type are skipped.
                            If MDB_Daten_Steif(browse2, 2) = "ADS" Or MDB_Daten_Steif(browse2, 2) = "ABS" Or MDB_Daten_Steif(browse2, 2) = "ATS" Then

                                al_s = al_s + 1

                                For ai_z = 1 To 8
                                    ' Columns 1 to 8 are copied in place. Column 1 is the material
                                    ' name, column 2 the type code that becomes the Kennung cell,
                                    ' and columns 3 to 8 the six model parameters.
                                    ZALDETEC_RDO_Mat_Para(al_s, ai_z) = MDB_Daten_Steif(browse2, ai_z)
                                Next

                            End If
                        End If

                    Next

                Next

                ' Row 0, column 0 holds the number of filled rows. The table loop below reads this
                ' count, not the array length.
                ZALDETEC_RDO_Mat_Para(0, 0) = al_s

                al_y += 10
                al_x = 35
                ' The shared chart gets the same border and size as on page 3 before it is
                ' rebuilt.
                ZALDETEC_RDO_chart1.BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                ZALDETEC_RDO_chart1.BorderlineWidth = 1

                ZALDETEC_RDO_chart1.Width = 1000
                ZALDETEC_RDO_chart1.Height = 500

                ' MDB_Daten_Steif(0, 1) selects the stiffness model. Models 1, 3 and 4 build the
                ' master curve chart, model 2 the stiffness-temperature chart.
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 3 Or MDB_Daten_Steif(0, 1) = 4 Then
                    ar_point = New PointF(25, al_y)
                    as_text = "Hauptkurve des absoluten E-Moduls für Asphaltmaterialien"
                    e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                    ZALDETEC_RDO_chart1_Master_erstellen()
                End If

                If MDB_Daten_Steif(0, 1) = 2 Then

                    ar_point = New PointF(25, al_y)
                    as_text = "Steifigkeitsmodul-Temperatur-Funktion für Asphaltmaterialien"
                    e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                    ZALDETEC_RDO_chart1_ETF_erstellen()
                End If

                ' If MDB_Daten_Steif(0, 1) is outside 1 to 4, no build call runs, and this capture
                ' shows the chart as the previous build left it.
                Dim bmp_4 As New Bitmap(ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height)
                ZALDETEC_RDO_chart1.DrawToBitmap(bmp_4, New Rectangle(0, 0, ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height))

                al_y = al_y + 10

                e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                ' The image spans 45 to 115 mm, because the title sits at 35 mm and the image
                ' starts 10 mm lower.
                e.Graphics.DrawImage(bmp_4, New Rectangle(al_x, al_y, 140, 70))

                Dim REC2(8) As Integer
                Dim as_REC3(8) As String

                Dim ar_rect_2 As Rectangle
                ar_rect_2 = New Rectangle

                as_REC3(1) = "Mat.-Bez."
                as_REC3(2) = "Kennung"

                If MDB_Daten_Steif(0, 1) = 2 Then
                    ' as_REC3(0) holds the table title. For a model outside 1 to 4 it stays empty,
                    ' and the parameter header cells stay blank.
                    as_REC3(0) = "Parameter der Steifigkeitsmodul-Temperatur-Funktion für Asphaltmaterialien (Polynomanpassung)"
                    as_REC3(3) = "Para A1"
                    as_REC3(4) = "Para A2"
                    as_REC3(5) = "Para A3"
                    as_REC3(6) = "Para A4"
                    as_REC3(7) = "Para A5"
                    as_REC3(8) = "Para A6"
                End If
                If MDB_Daten_Steif(0, 1) = 1 Then
                    as_REC3(0) = "Parameter der Hauptkurve des absoluten E-Moduls für Asphaltmaterialien"

                    as_REC3(3) = "E_min"
                    as_REC3(4) = "E_max"
                    as_REC3(5) = "z₁"
                    as_REC3(6) = "z₀"
                    as_REC3(7) = "T₀"
                    as_REC3(8) = "ϕ"
                End If

                If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then
                    as_REC3(0) = "Parameter der Hauptkurve des absoluten E-Moduls für Asphaltmaterialien (Linearisiert)"

                    as_REC3(3) = "E_min"
                    as_REC3(4) = "E_max"
                    as_REC3(5) = "Para A1"
                    as_REC3(6) = "Para A2"
                    as_REC3(7) = "Para B"
                    as_REC3(8) = "TR"
                End If

                ' Widths 40 + 15 + 6 × 17 = 157 mm, so this table ends at 182 mm.
                REC2(1) = 40
                REC2(2) = 15
                REC2(3) = 17
                REC2(4) = 17
                REC2(5) = 17
                REC2(6) = 17
                REC2(7) = 17
                REC2(8) = 17

                REC_Zeile = 4

                ' These positions are fixed. The chart title is at 35, the image runs from 45 to
                ' 45 + 70 = 115 mm, so a table title at 120 sits 5 mm below the chart.
                al_y = 120
                al_x = 25

                ar_point = New PointF(25, al_y)
                as_text = as_REC3(0)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y = 125

                For ai_z = 1 To 8
                    ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                    e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                    ar_point = New PointF(al_x + 1, al_y + 1)
                    as_text = as_REC3(ai_z)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                    al_x = al_x + REC2(ai_z)
                Next

                '******************************************
                ' Asphaltmaterialien eintragen
                '******************************************
                For browse = 1 To ZALDETEC_RDO_Mat_Para(0, 0)

                    al_x = 25
                    ' Parameter row k starts at 125 + 4k mm. With three asphalt materials, al_y2
                    ' ends at 137 mm.
                    al_y2 = al_y + REC_Zeile * browse

                    For ai_z = 1 To 8

                        ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                        If ai_z = 2 Then
                            ' The Kennung cell here holds the type code, so the colour follows the
                            ' type rather than a layer identifier.
                            br_brush_color1 = New SolidBrush(Mat_Color(ZALDETEC_RDO_Mat_Para(browse, ai_z)))
                            e.Graphics.FillRectangle(br_brush_color1, ar_rect_2)
                        End If

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)


                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        ' The stored value is the default text. The model-specific formats below
                        ' replace it for the numeric columns.
                        as_text = ZALDETEC_RDO_Mat_Para(browse, ai_z)

                        ' Number formats depend on the stiffness model. Model 2 shows A1 to A4
                        ' with six decimals and A5, A6 with three. Model 1 shows E_min, E_max and
                        ' ϕ without decimals and z₁, z₀ with six. T₀, and every parameter of
                        ' models 3 and 4, print as stored.
                        If MDB_Daten_Steif(0, 1) = 2 Then
                            If ai_z > 2 And ai_z < 7 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                ' For example, 0.0123 prints as 0.012300 with n6, and 1234.5678
                                ' prints as 1,234.568 with n3 in an English culture.
                                as_text = ad_d.ToString("n6")
                            End If
                            If ai_z > 6 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                as_text = ad_d.ToString("n3")
                            End If
                        End If
                        If MDB_Daten_Steif(0, 1) = 1 Then
                            If ai_z > 2 And ai_z < 5 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                ' n0 rounds to a whole number with group separators, so 23456.7
                                ' prints as 23,457 in an English culture and 23.457 in a German
                                ' one.
                                as_text = ad_d.ToString("n0")
                            End If
                            If ai_z > 4 And ai_z < 7 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                as_text = ad_d.ToString("n6")
                            End If
                            If ai_z > 7 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                as_text = ad_d.ToString("n0")
                            End If
                        End If

                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC2(ai_z)
                    Next

                Next

                '********************************************************************
                ' Ermüdungsfunktion
                '********************************************************************

                ReDim ZALDETEC_RDO_Mat_Para(CInt(ZALDETEC_RDO_Mat(0, 0)), 8)


                ' The ReDim above cleared the stiffness rows, so the count restarts for the
                ' fatigue rows.
                al_s = 0

                For browse = 1 To ZALDETEC_RDO_Mat(0, 0)

                    ' The row count comes from MDB_Daten_Steif(0, 0), but the rows read are those
                    ' of MDB_Daten_Ermued, so MDB_Daten_Ermued must hold at least that many rows.
                    For browse2 = 1 To MDB_Daten_Steif(0, 0)

                        ' Prüfen ob ein passendes Material zur Materialdatei vorhanden ist
                        If ZALDETEC_RDO_Mat(browse, 2) = MDB_Daten_Ermued(browse2, 1) Then
                            ' Rows are matched as for stiffness, but on the fatigue table's own
                            ' name and type columns.
                            If MDB_Daten_Ermued(browse2, 2) = "ADS" Or MDB_Daten_Ermued(browse2, 2) = "ABS" Or MDB_Daten_Ermued(browse2, 2) = "ATS" Then
                                ' Materials with 0 in column 3 are left out of the fatigue table
                                ' and its count.
                                If MDB_Daten_Ermued(browse2, 3) <> 0 Then
                                    al_s = al_s + 1

                                    For ai_z = 1 To 4
                                        ' Columns 1 to 4 are copied: the name, the type code, then
                                        ' the two parameters printed as k and n.
                                        ZALDETEC_RDO_Mat_Para(al_s, ai_z) = MDB_Daten_Ermued(browse2, ai_z)
                                    Next

                                End If
                            End If
                        End If

                    Next

                Next

                ZALDETEC_RDO_Mat_Para(0, 0) = al_s

                ' The fatigue block starts 10 mm below the last asphalt parameter row.
                al_y = al_y2 + 10
                ' Charts always start 35 mm across, 10 mm further right than the tables.
                al_x = 35

                ZALDETEC_RDO_chart1.BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                ZALDETEC_RDO_chart1.BorderlineWidth = 1

                ZALDETEC_RDO_chart1.Width = 1000
                ZALDETEC_RDO_chart1.Height = 500

                If MDB_Daten_Steif(0, 1) >= 1 And MDB_Daten_Steif(0, 1) <= 4 Then

                    ZALDETEC_RDO_chart1_Ermued_erstellen()
                    ar_point = New PointF(25, al_y)
                    as_text = "Ermüdungsfunktion für Asphaltmaterialien"
                    e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)
                End If

                ' With a model outside 1 to 4, nothing rebuilt the chart, so this capture shows
                ' whatever the last build produced.
                Dim bmp_4b As New Bitmap(ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height)
                ZALDETEC_RDO_chart1.DrawToBitmap(bmp_4b, New Rectangle(0, 0, ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height))

                ' Example: with three asphalt rows al_y2 is 137 mm, so the title goes to 147 mm
                ' and the image spans 157 to 227 mm.
                al_y = al_y + 10

                e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                e.Graphics.DrawImage(bmp_4b, New Rectangle(al_x, al_y, 140, 70))

                as_REC3(1) = "Mat.-Bez."
                as_REC3(2) = "Kennung"

                If MDB_Daten_Steif(0, 1) >= 1 And MDB_Daten_Steif(0, 1) <= 4 Then
                    as_REC3(0) = "Parameter der Ermüdungsfunktion für Asphaltmaterialien"
                    as_REC3(3) = "k"
                    as_REC3(4) = "n"
                End If

                REC2(1) = 40
                REC2(2) = 15
                REC2(3) = 17
                REC2(4) = 17

                ' The table title sits 5 mm below the bottom of the 70 mm chart image.
                al_y = al_y + 75
                al_x = 25

                ar_point = New PointF(25, al_y)
                as_text = as_REC3(0)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                ' The header row follows 5 mm under the table title, at 237 mm in the three-row
                ' example.
                al_y = al_y + 5

                For ai_z = 1 To 4
                    ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                    e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                    ar_point = New PointF(al_x + 1, al_y + 1)
                    as_text = as_REC3(ai_z)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                    al_x = al_x + REC2(ai_z)
                Next

                '******************************************
                ' Schichten eintragen
                '******************************************
                For browse = 1 To ZALDETEC_RDO_Mat_Para(0, 0)

                    al_x = 25
                    ' Fatigue rows start one row below the header, each 4 mm lower than the last.
                    al_y2 = al_y + REC_Zeile * browse

                    For ai_z = 1 To 4

                        ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                        If ai_z = 2 Then
                            br_brush_color1 = New SolidBrush(Mat_Color(ZALDETEC_RDO_Mat_Para(browse, ai_z)))
                            e.Graphics.FillRectangle(br_brush_color1, ar_rect_2)
                        End If

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        as_text = ZALDETEC_RDO_Mat_Para(browse, ai_z)

                        If ai_z > 2 Then
                            ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                            ' k and n both use six decimals, so 4.5 prints as 4.500000.
                            as_text = ad_d.ToString("n6")
                        End If

                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC2(ai_z)
                    Next

                Next

                e.HasMorePages = True

            Case 6 ' Ergebnisbericht seite 6
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' Page 6 continues Anlage 2 with cold behaviour, then the unbound layers, then
                    ' the HGT layers. The last two sections appear only when matching rows exist.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                ar_point = New PointF(9, 250)
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                as_projekt_name = as_p
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                If Prog_Tool_Status = 1 Then
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If

                '******************************************
                ' Kälteverhalten
                '******************************************
                Dim REC2(7) As Integer
                Dim as_REC3(7) As String

                Dim ar_rect_2 As Rectangle
                ar_rect_2 = New Rectangle

                ' Column 0 is kept in the new array because cold rows may carry the flag 5 there.
                ReDim ZALDETEC_RDO_Mat_Para(CInt(ZALDETEC_RDO_Mat(0, 0)), 7)

                al_s = 0

                For browse = 1 To ZALDETEC_RDO_Mat(0, 0)

                    ' As with the fatigue data, MDB_Daten_Kaelte is scanned with the row count of
                    ' MDB_Daten_Steif and must hold at least that many rows.
                    For browse2 = 1 To MDB_Daten_Steif(0, 0)

                        ' Prüfen ob ein passendes Material zur Materialdatei vorhanden ist
                        If ZALDETEC_RDO_Mat(browse, 2) = MDB_Daten_Kaelte(browse2, 1) Then
                            If MDB_Daten_Kaelte(browse2, 2) = "ADS" Or MDB_Daten_Kaelte(browse2, 2) = "ABS" Or MDB_Daten_Kaelte(browse2, 2) = "ATS" Then
                                If MDB_Daten_Kaelte(browse2, 3) <> 0 Then
                                    ' The sum starts again for every matched material. Because it
                                    ' is an Integer, the running total is rounded to a whole
                                    ' number after each addition.
                                    al_lage_add = 0
                                    al_s = al_s + 1

                                    For ai_z = 1 To 7
                                        ' Columns 1 to 7 are copied: the name, the type code and
                                        ' the five parameters printed as C1 to C5.
                                        ZALDETEC_RDO_Mat_Para(al_s, ai_z) = MDB_Daten_Kaelte(browse2, ai_z)
                                        If ai_z > 2 Then
                                            al_lage_add = al_lage_add + MDB_Daten_Kaelte(browse2, ai_z)
                                        End If
                                    Next

                                    ' A row whose columns 3 to 7 add up to 5 is flagged with 5 in
                                    ' column 0. It is printed as "Stand.-F." with empty parameter
                                    ' cells; for example, 1, 1, 1, 1, 1 sums to 5. Without the
                                    ' flag, column 0 stays 0 from the ReDim.
                                    If al_lage_add = 5 Then
                                        ZALDETEC_RDO_Mat_Para(al_s, 0) = 5
                                    End If
                                End If
                            End If
                        End If

                    Next

                Next

                ZALDETEC_RDO_Mat_Para(0, 0) = al_s

                al_y = 25
                ' The title sits at 25 mm and the image at 35 to 105 mm. The table title follows
                ' at 110 mm and the header at 115 mm.
                al_x = 35

                ZALDETEC_RDO_chart1.BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                ZALDETEC_RDO_chart1.BorderlineWidth = 1

                ZALDETEC_RDO_chart1.Width = 1000
                ZALDETEC_RDO_chart1.Height = 500

                ' The chart gets Prog_Para_BerOpt(8), the same value printed as the stiffness
                ' frequency in Anlage 4.
                ZALDETEC_RDO_chart1_Kaelte_erstellen(Prog_Para_BerOpt(8))
                ar_point = New PointF(25, al_y)
                as_text = "Kälteverhalten von Asphaltmaterialien"
                e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                ' The capture follows the build call, as on the other chart pages, so it shows the
                ' cold-behaviour chart.
                Dim bmp_4b As New Bitmap(ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height)
                ZALDETEC_RDO_chart1.DrawToBitmap(bmp_4b, New Rectangle(0, 0, ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height))

                al_y = al_y + 10

                e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                e.Graphics.DrawImage(bmp_4b, New Rectangle(al_x, al_y, 140, 70))

                as_REC3(0) = "Parameter zum Kälteverhalten von Asphaltmaterialien"
                as_REC3(1) = "Mat.-Bez."
                as_REC3(2) = "Kennung"
                as_REC3(3) = "Para C1"
                as_REC3(4) = "Para C2"
                as_REC3(5) = "Para C3"
                as_REC3(6) = "Para C4"
                as_REC3(7) = "Para C5"

                ' Widths 40 + 15 + 5 × 17 = 140 mm, so this table ends at 165 mm.
                REC2(1) = 40
                REC2(2) = 15
                REC2(3) = 17
                REC2(4) = 17
                REC2(5) = 17
                REC2(6) = 17
                REC2(7) = 17

                REC_Zeile = 4

                al_y = al_y + 75
                al_x = 25

                ar_point = New PointF(25, al_y)
                as_text = as_REC3(0)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                al_y = al_y + 5

                For ai_z = 1 To 7
                    ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                    e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                    ar_point = New PointF(al_x + 1, al_y + 1)
                    as_text = as_REC3(ai_z)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                    al_x = al_x + REC2(ai_z)
                Next

                '******************************************
                ' Schichten eintragen
                '******************************************
                For browse = 1 To ZALDETEC_RDO_Mat_Para(0, 0)

                    al_x = 25
                    ' Row k starts at 115 + 4k mm, one row below the header.
                    al_y2 = al_y + REC_Zeile * browse

                    ' The flag set while the rows were collected decides between the "Stand.-F."
                    ' row and the row with six-decimal parameters.
                    If ZALDETEC_RDO_Mat_Para(browse, 0) = 5 Then

                        For ai_z = 1 To 7

                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                            If ai_z = 2 Then
                                br_brush_color1 = New SolidBrush(Mat_Color(ZALDETEC_RDO_Mat_Para(browse, ai_z)))
                                e.Graphics.FillRectangle(br_brush_color1, ar_rect_2)
                            End If

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)

                            ' Columns 1 and 2 print the name and type code in both branches. Only
                            ' columns 3 to 7 differ.
                            as_text = ZALDETEC_RDO_Mat_Para(browse, ai_z)

                            If ai_z = 3 Then
                                as_text = "Stand.-F."
                            End If

                            If ai_z > 3 Then
                                as_text = ""
                            End If

                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                            al_x = al_x + REC2(ai_z)
                        Next
                    Else
                        For ai_z = 1 To 7

                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                            If ai_z = 2 Then
                                br_brush_color1 = New SolidBrush(Mat_Color(ZALDETEC_RDO_Mat_Para(browse, ai_z)))
                                e.Graphics.FillRectangle(br_brush_color1, ar_rect_2)
                            End If

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)

                            as_text = ZALDETEC_RDO_Mat_Para(browse, ai_z)

                            If ai_z > 2 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                ' Parameters print with six decimals, so -0.25 shows as -0.250000.
                                as_text = ad_d.ToString("n6")
                            End If

                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                            al_x = al_x + REC2(ai_z)
                        Next
                    End If

                Next

                ' The unbound-layer section starts 20 mm below the last cold-behaviour row.
                al_y = al_y2 + 20
                ' With no cold rows, al_y2 is still 0 at this point, so this section starts at 20
                ' mm.
                al_x = 25


                '******************************************
                ' Schichten ohne Bindemittel
                '******************************************
                ReDim ZALDETEC_RDO_Mat_Para(CInt(ZALDETEC_RDO_Mat(0, 0)), 4)

                ' After the ReDim the array has columns 0 to 4 and one row per layer, all cleared.
                al_s = 0


                For browse = 1 To ZALDETEC_RDO_Mat(0, 0)

                    For browse2 = 1 To MDB_Daten_Steif(0, 0)

                        ' Prüfen ob ein passendes Material zur Materialdatei vorhanden ist
                        If ZALDETEC_RDO_Mat(browse, 2) = MDB_Daten_Steif(browse2, 1) Then
                            ' Subbase Coarse, Frost Suspectible Soil,  Hydraulic bound course, subgrade (über EV2)
                            If MDB_Daten_Steif(browse2, 2) = "FSS" Or MDB_Daten_Steif(browse2, 2) = "ToB" Then
                                ' Column 3 is the value printed as EV2. FSS and ToB rows need it
                                ' nonzero, while Boden rows below do not.
                                If MDB_Daten_Steif(browse2, 3) <> 0 Then
                                    al_s = al_s + 1

                                    For ai_z = 1 To 3
                                        ZALDETEC_RDO_Mat_Para(al_s, ai_z) = MDB_Daten_Steif(browse2, ai_z)
                                    Next

                                    ' For FSS and ToB, the ES cell comes from column 7, not column
                                    ' 4.
                                    ZALDETEC_RDO_Mat_Para(al_s, 4) = MDB_Daten_Steif(browse2, 7)
                                End If
                            End If
                            ' Boden rows are taken even when column 3 is 0, and column 3 fills
                            ' both the EV2 and the ES cell. This matches the printed note that the
                            ' soil modulus equals EV2.
                            If MDB_Daten_Steif(browse2, 2) = "Boden" Then
                                al_s = al_s + 1

                                For ai_z = 1 To 3
                                    ZALDETEC_RDO_Mat_Para(al_s, ai_z) = MDB_Daten_Steif(browse2, ai_z)
                                Next

                                ZALDETEC_RDO_Mat_Para(al_s, 4) = MDB_Daten_Steif(browse2, 3)
                            End If
                        End If
                    Next
                Next


                ZALDETEC_RDO_Mat_Para(0, 0) = al_s

                ' The whole unbound section (title, table and notes) is skipped when no row
                ' matched.
                If ZALDETEC_RDO_Mat_Para(0, 0) <> 0 Then
                    ar_point = New PointF(al_x, al_y)
                    as_text = "Materialeigenschaften der Schichten ohne Bindemittel"
                    e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                    as_REC3(1) = "Mat.-Bez."
                    as_REC3(2) = "Kennung"

                    as_REC3(0) = "Parameter zum Materialverhalten der SoB"


                    as_REC3(3) = "EV2" & " [N/mm" & ChrW(178) & "]"
                    as_REC3(4) = "ES" & " [N/mm" & ChrW(178) & "]"

                    ' Widths 40 + 15 + 20 + 20 = 95 mm.
                    REC2(1) = 40
                    REC2(2) = 15
                    REC2(3) = 20
                    REC2(4) = 20

                    REC_Zeile = 4

                    ' The table title goes 10 mm below the section title, and the header row 5 mm
                    ' below that.
                    al_y = al_y + 10
                    al_x = 25

                    ar_point = New PointF(25, al_y)
                    as_text = as_REC3(0)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y = al_y + 5

                    For ai_z = 1 To 4
                        ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                        e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y + 1)
                        as_text = as_REC3(ai_z)
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                        al_x = al_x + REC2(ai_z)
                    Next

                    '******************************************
                    ' Schichten eintragen
                    '******************************************
                    For browse = 1 To ZALDETEC_RDO_Mat_Para(0, 0)

                        al_x = 25
                        al_y2 = al_y + REC_Zeile * browse

                        For ai_z = 1 To 4

                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                            If ai_z = 2 Then
                                br_brush_color1 = New SolidBrush(Mat_Color(ZALDETEC_RDO_Mat_Para(browse, ai_z)))
                                e.Graphics.FillRectangle(br_brush_color1, ar_rect_2)
                            End If

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)

                            as_text = ZALDETEC_RDO_Mat_Para(browse, ai_z)

                            If ai_z > 2 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                ' EV2 and ES print with two decimals, so 120 shows as 120.00.
                                as_text = ad_d.ToString("n2")
                            End If

                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                            al_x = al_x + REC2(ai_z)
                        Next

                    Next

                    ' ##################################################################
                    ' Hinweise SoB
                    al_y = al_y2 + 10
                    al_x = 25
                    ar_point = New PointF(al_x, al_y)
                    as_text = "Hinweise zu den Parametern der SoB"
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y += 8

                    ar_point = New PointF(al_x, al_y)
                    ' The notes are fixed text, placed 8 mm under their title and 4 mm apart.
                    as_text = "Der Parameter ES kennzeichnet den Schichtmodul der ungebundenen Tragschichten in der Kontruktion."
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y += 4
                    ar_point = New PointF(al_x, al_y)
                    as_text = "Dieser wird in der Regel durch Rückrechnung des EV2-Wertes bestimmt bzw. kann als konkreter Wert vorgegeben werden."
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y += 4
                    ar_point = New PointF(al_x, al_y)
                    as_text = "Für den Boden wird der Schichtmodul gleich dem EV2-Wert gesetzt."
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                End If

                ' ##################################################################
                al_y += 10
                ' The HGT section starts 10 mm below whatever was drawn last, whether or not the
                ' unbound section was printed.
                al_x = 25
                '*****************************
                ' Schichtentabelle HGT
                '*****************************
                ReDim ZALDETEC_RDO_Mat_Para(CInt(ZALDETEC_RDO_Mat(0, 0)), 4)

                ' HGT rows are collected like the others, into storage the ReDim has just cleared.
                al_s = 0

                For browse = 1 To ZALDETEC_RDO_Mat(0, 0)

                    For browse2 = 1 To MDB_Daten_Steif(0, 0)

                        ' Prüfen ob ein passendes Material zur Materialdatei vorhanden ist
                        If ZALDETEC_RDO_Mat(browse, 2) = MDB_Daten_Steif(browse2, 1) Then
                            If MDB_Daten_Steif(browse2, 2) = "HGT" Then
                                ' Only HGT rows with a nonzero column 3 are taken. Their columns 3
                                ' and 4 become the E_ATS and E_HGT cells.
                                If MDB_Daten_Steif(browse2, 3) <> 0 Then
                                    al_s = al_s + 1

                                    For ai_z = 1 To 4
                                        ZALDETEC_RDO_Mat_Para(al_s, ai_z) = MDB_Daten_Steif(browse2, ai_z)
                                    Next
                                End If
                            End If
                        End If
                    Next
                Next

                ZALDETEC_RDO_Mat_Para(0, 0) = al_s

                If ZALDETEC_RDO_Mat_Para(0, 0) <> 0 Then
                    ar_point = New PointF(al_x, al_y)
                    as_text = "Materialeigenschaften der hydraulisch gebundenen Tragschichten / Verfestigungen"
                    e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                    as_REC3(1) = "Mat.-Bez."
                    as_REC3(2) = "Kennung"

                    as_REC3(0) = "Parameter zum Materialverhalten der HGT oder Verfestigung"


                    as_REC3(3) = "E_ATS" & " [N/mm" & ChrW(178) & "]"
                    as_REC3(4) = "E_HGT" & " [N/mm" & ChrW(178) & "]"

                    ' Widths 40 + 15 + 30 + 30 = 115 mm.
                    REC2(1) = 40
                    REC2(2) = 15
                    REC2(3) = 30
                    REC2(4) = 30

                    REC_Zeile = 4

                    al_y = al_y + 10
                    al_x = 25

                    ar_point = New PointF(25, al_y)
                    as_text = as_REC3(0)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y = al_y + 5

                    For ai_z = 1 To 4
                        ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                        e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y + 1)
                        as_text = as_REC3(ai_z)
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                        al_x = al_x + REC2(ai_z)
                    Next

                    '******************************************
                    ' Schichten eintragen
                    '******************************************
                    For browse = 1 To ZALDETEC_RDO_Mat_Para(0, 0)

                        al_x = 25
                        al_y2 = al_y + REC_Zeile * browse

                        For ai_z = 1 To 4

                            ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                            If ai_z = 2 Then
                                br_brush_color1 = New SolidBrush(Mat_Color(ZALDETEC_RDO_Mat_Para(browse, ai_z)))
                                e.Graphics.FillRectangle(br_brush_color1, ar_rect_2)
                            End If

                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                            ar_point = New PointF(al_x + 1, al_y2 + 1)

                            as_text = ZALDETEC_RDO_Mat_Para(browse, ai_z)

                            If ai_z > 2 Then
                                ad_d = ZALDETEC_RDO_Mat_Para(browse, ai_z)
                                ' Both moduli print with two decimals.
                                as_text = ad_d.ToString("n2")
                            End If

                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                            al_x = al_x + REC2(ai_z)
                        Next

                    Next

                    ' ##################################################################
                    ' Hinweise HGT
                    al_y = al_y2 + 10
                    al_x = 25
                    ar_point = New PointF(al_x, al_y)
                    as_text = "Hinweise zu den Parametern der HGT"
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y += 8

                    ar_point = New PointF(al_x, al_y)
                    as_text = "Der E-Modul E_ATS wird für die Berechnung der Beanspruchungen für den Nachweispunkt Asphaltschicht verwendet."
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y += 4

                    ar_point = New PointF(al_x, al_y)
                    as_text = "Wird auch der Nachweis der HGT geführt, so wird der E-Modul E_HGT für die Berechnung der Beanspruchungen in Ansatz gebracht."
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                End If


                e.HasMorePages = True


            Case 7 ' Ergebnisbericht seite 7
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' Page 7 is Anlage 3: the temperature distribution of the chosen model, then
                    ' the axle-load chart and its class table.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                ar_point = New PointF(9, 250)
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                as_projekt_name = as_p
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                If Prog_Tool_Status = 1 Then
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If

                ' as_REC4 is enlarged to 13 only in the ncT branch, where it holds the TOF value
                ' of each row.
                Dim REC2(7) As Integer
                Dim as_REC3(7) As String
                Dim as_REC4(1) As String

                Dim ar_rect_2 As Rectangle
                ar_rect_2 = New Rectangle

                al_y = 25

                ar_point = New PointF(25, al_y)
                as_text = "Anlage 3 - Häufigkeitsverteilung der Oberflächentemperaturen und Achslastklassen"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                ' Prog_Para_BerOpt(2) = 2 draws a chart and a 13-bin table. Prog_Para_BerOpt(2) =
                ' 1 draws a 13 × 12 table without a chart.
                If Prog_Para_BerOpt(2) = 2 Then
                    ' Häufigkeitsverteilung TOF eintragen
                    al_y = al_y + 10

                    Const ic_scale_aus_3 As Integer = 1

                    al_x = 35

                    ar_point = New PointF(25, al_y)
                    as_text = "Häufigkeitsverteilung der Oberflächentemperaturen"
                    e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)


                    ZALDETEC_RDO_chart1.BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                    ZALDETEC_RDO_chart1.BorderlineWidth = ic_scale_aus_3

                    ZALDETEC_RDO_chart1.Width = 1000
                    ZALDETEC_RDO_chart1.Height = 500

                    ' ZALDETEC_RDO_chart1_HTOF_RDO_erstellen fills the chart, and the capture
                    ' follows at once.
                    ZALDETEC_RDO_chart1_HTOF_RDO_erstellen()

                    Dim bmp_4 As New Bitmap(ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height)
                    ZALDETEC_RDO_chart1.DrawToBitmap(bmp_4, New Rectangle(0, 0, ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height))

                    al_y = al_y + 10

                    e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                    e.Graphics.DrawImage(bmp_4, New Rectangle(al_x, al_y, 140, 70))

                    ' ReDim enlarges as_REC3 to indexes 0 to 13 and clears it for the bin labels.
                    ReDim as_REC3(13)

                    ' The table title names the RDO set by its column 14, the same name page 2
                    ' prints.
                    as_REC3(0) = "Häufigkeiten der TOF für : " & H_T_RDO(Prog_Para_BerOpt(4), 14)
                    For ai_z = 1 To 13
                        ' Bin labels start at -12.5 and step by 5, so bin 1 is -12.5 and bin 13 is
                        ' 47.5.
                        as_REC3(ai_z) = Str2ValStr_Komma(-12.5 + 5 * (ai_z - 1))
                    Next

                    ' REC2 now holds a 16 mm label column and thirteen 10 mm bin columns: 16 + 130
                    ' = 146 mm, ending at 171 mm.
                    ReDim REC2(14)

                    REC2(1) = 16
                    For ai_z = 2 To 14
                        REC2(ai_z) = 10
                    Next
                    REC_Zeile = 4

                    ' With the title at 35 mm and the image from 45 to 115 mm, the table title
                    ' lands at 120 mm and the header at 125 mm.
                    al_y = al_y + 75
                    al_x = 25

                    ar_point = New PointF(25, al_y)
                    as_text = as_REC3(0)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y = al_y + 5

                    For ai_z = 1 To 14
                        ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                        e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y + 1)
                        If ai_z = 1 Then
                            as_text = "TOF"
                        End If
                        If ai_z > 1 Then
                            ' Header column ai_z shows bin ai_z - 1, because column 1 carries the
                            ' row label.
                            as_text = as_REC3(ai_z - 1)
                        End If

                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                        al_x = al_x + REC2(ai_z)
                    Next

                    al_x = 25
                    ' The single frequency row sits one row below the header.
                    al_y2 = al_y + REC_Zeile
                    For ai_z = 1 To 14
                        ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        If ai_z = 1 Then
                            as_text = "rel H [%]"
                        End If
                        If ai_z > 1 Then
                            ' Frequencies are stored as fractions, so 0.0725 prints as 7.25.
                            ' Indexes 1 to 13 match the bins, and index 14 holds the set name.
                            ad_d = H_T_RDO(Prog_Para_BerOpt(4), ai_z - 1) * 100
                            as_text = ad_d.ToString("n2")
                        End If

                        ar_point = New PointF(al_x + 1, al_y2 + 1)
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                        al_x = al_x + REC2(ai_z)
                    Next

                End If

                If Prog_Para_BerOpt(2) = 1 Then
                    ' Häufigkeitsverteilung ncT eintragen
                    al_y = al_y + 10
                    al_x = 35

                    ar_point = New PointF(25, al_y)
                    as_text = "Häufigkeitsverteilung der Oberflächentemperaturen"
                    e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                    ReDim as_REC3(13)
                    ReDim as_REC4(13)

                    as_REC3(0) = "Häufigkeiten der ncT's für : " & H_T_ncT(Prog_Para_BerOpt(4), 0, 0)
                    as_REC3(1) = "TOF [°C]"
                    For ai_z = 1 To 12
                        ' Header columns 2 to 13 are named ncT_1 to ncT_12, and column 1 is the
                        ' TOF label.
                        as_REC3(ai_z + 1) = "ncT_" & ai_z
                    Next
                    For ai_z = 1 To 13
                        ' H_T_ncT(set, 0, z) holds the TOF of row z, (set, s, z) the frequency of
                        ' ncT s, and (set, 0, 0) the set name.
                        as_REC4(ai_z) = Str2ValStr_Komma(H_T_ncT(Prog_Para_BerOpt(4), 0, ai_z))
                    Next

                    ' A 16 mm TOF column plus twelve 12 mm columns gives 16 + 144 = 160 mm, from
                    ' 25 to 185 mm.
                    ReDim REC2(13)

                    REC2(1) = 16
                    For ai_z = 2 To 13
                        REC2(ai_z) = 12
                    Next
                    REC_Zeile = 4

                    al_x = 25
                    al_y = al_y + 10

                    ar_point = New PointF(25, al_y)
                    as_text = as_REC3(0)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_y = al_y + 5

                    For ai_z = 1 To 13
                        ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_z), REC_Zeile)
                        e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y + 1)
                        as_text = as_REC3(ai_z)
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                        al_x = al_x + REC2(ai_z)
                    Next


                    For ai_z = 1 To 13
                        al_x = 25
                        ' al_y moves down with each row, so after the loop it stands at the last
                        ' row and the axle-load section is measured from there.
                        al_y = al_y + REC_Zeile
                        al_y2 = al_y + REC_Zeile

                        ar_rect_2 = New Rectangle(al_x, al_y, REC2(1), REC_Zeile)
                        e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                        ar_point = New PointF(al_x + 1, al_y + 1)
                        as_text = as_REC4(ai_z)
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        For ai_s = 1 To 12
                            ' al_x moves past the previous column before each cell is drawn, so
                            ' cell s starts after column s and takes the width of column s + 1.
                            ' The first value cell starts at 25 + 16 = 41 mm.
                            al_x = al_x + REC2(ai_s)

                            ar_rect_2 = New Rectangle(al_x, al_y, REC2(ai_s + 1), REC_Zeile)
                            e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)
                            ' H_T_ncT(set, s, z) is a fraction shown as a percentage with two
                            ' decimals, so 0.031 prints as 3.10.
                            ad_d = H_T_ncT(Prog_Para_BerOpt(4), ai_s, ai_z) * 100
                            as_text = ad_d.ToString("n2")
                            ar_point = New PointF(al_x + 1, al_y + 1)
                            e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                        Next

                    Next
                End If

                ' ##################################################################
                ' Häufigkeitsverteilung der Achslastklassen
                al_y += 20

                ' The axle-load title comes 20 mm below the last temperature row. That is 145 mm
                ' after the RDO table and 122 mm after the ncT table. With any other temperature
                ' model al_y is still 25, and the title lands at 45 mm.
                Const ic_scale_aus_2 As Integer = 1

                al_x = 25

                ar_point = New PointF(25, al_y)
                as_text = "Häufigkeitsverteilung der Achslastklassen"
                e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                ZALDETEC_RDO_chart1.BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                ZALDETEC_RDO_chart1.BorderlineWidth = ic_scale_aus_2

                ZALDETEC_RDO_chart1.Width = 1000
                ZALDETEC_RDO_chart1.Height = 500


                ' Unlike the other build calls, this one receives the set index,
                ' Prog_Para_BerOpt(6).
                ZALDETEC_RDO_chart1_H_ALK_erstellen(Prog_Para_BerOpt(6))

                Dim bmp_5 As New Bitmap(ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height)
                ZALDETEC_RDO_chart1.DrawToBitmap(bmp_5, New Rectangle(0, 0, ZALDETEC_RDO_chart1.Width, ZALDETEC_RDO_chart1.Height))

                al_y = al_y + 10

                al_x = 35
                e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                ' The image starts 10 mm below its title and is 140 × 70 mm, like the other
                ' charts.
                e.Graphics.DrawImage(bmp_5, New Rectangle(al_x, al_y, 140, 70))

                ' H_ALK(set, 0, 1) holds the number of classes and (set, 0, 0) the set name. For
                ' class k, column 1 holds the load and column 2 the relative frequency.
                ai_z_1 = H_ALK(Prog_Para_BerOpt(6), 0, 1)
                ' ReDim sizes as_REC3 to one entry per class, with index 0 holding the table
                ' title.
                ReDim as_REC3(ai_z_1)

                as_REC3(0) = "Häufigkeiten der ALK für : " & H_ALK(Prog_Para_BerOpt(6), 0, 0)
                For ai_z = 1 To ai_z_1
                    as_REC3(ai_z) = Str2ValStr_Komma(H_ALK(Prog_Para_BerOpt(6), ai_z, 1))
                Next

                ' REC2 gets indexes up to ai_z_1 + 1: index 1 for the label column and one more
                ' per class.
                ReDim REC2(ai_z_1 + 1)

                ' A 16 mm label column plus 11 columns of 13 mm ends at 25 + 16 + 143 = 184 mm,
                ' just inside the 185 mm header rule.
                REC2(1) = 16
                For ai_z = 2 To ai_z_1 + 1
                    REC2(ai_z) = 13
                Next
                REC_Zeile = 4

                ' The class table title stands 5 mm below the chart image.
                al_y = al_y + 75
                al_x = 25

                ar_point = New PointF(25, al_y)
                as_text = as_REC3(0)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                ' This is the number of 11-class blocks, rounded up. For example, 25 classes give
                ' 25 \ 11 = 2 with a remainder of 3, so 3 blocks.
                ai_z_3 = ai_z_1 \ 11
                If ai_z_1 Mod 11 > 0 Then
                    ai_z_3 = ai_z_3 + 1
                End If

                ai_z_2 = 0
                For ai_s = 1 To ai_z_3
                    ' The three rows of a block are written in order. Each row works out the class
                    ' number per column again, so all three rows stop at the same column.
                    For ai_s1 = 1 To 3

                        al_x = 25
                        ' Each block takes three rows (class number, load, frequency), and the
                        ' blocks follow each other with no gap. Block 2 starts (2 - 1) * 3 + 1 = 4
                        ' rows below the title.
                        al_y2 = al_y + REC_Zeile * ((ai_s - 1) * 3 + ai_s1)

                        If ai_s1 = 1 Then
                            For ai_z = 1 To 12
                                ' Column ai_z of block ai_s shows class (ai_s - 1) * 11 + ai_z -
                                ' 1. Block 1 covers classes 1 to 11 and block 2 covers 12 to 22.
                                ' Column 1 holds the row label.
                                ai_z_2 = (ai_s - 1) * 11 + ai_z - 1
                                ' This check runs before REC2(ai_z) is read. With fewer than 11
                                ' classes REC2 only reaches index ai_z_1 + 1, and the exit keeps
                                ' the loop inside it.
                                If ai_z_2 > ai_z_1 Then
                                    Exit For
                                End If
                                ' Example: with 25 classes, block 3 covers classes 23 to 25.
                                ' Columns 1 to 4 are drawn, and column 5, which would be class 26,
                                ' ends the row.
                                ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)
                                e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_2)

                                e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                                ar_point = New PointF(al_x + 1, al_y2 + 1)
                                If ai_z = 1 Then
                                    as_text = "ALK"
                                End If
                                If ai_z > 1 Then
                                    ' The header row shows the class number itself, held in
                                    ' ai_z_2.
                                    as_text = ai_z_2
                                End If

                                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                                al_x = al_x + REC2(ai_z)
                            Next
                        End If

                        If ai_s1 = 2 Then
                            For ai_z = 1 To 12
                                ai_z_2 = (ai_s - 1) * 11 + ai_z - 1
                                If ai_z_2 > ai_z_1 Then
                                    Exit For
                                End If
                                ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                                e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                                If ai_z = 1 Then
                                    as_text = "AL [t]"
                                End If
                                If ai_z > 1 Then
                                    ' H_ALK(set, class, 1) is the value shown in the AL [t] row,
                                    ' with two decimals.
                                    ad_d = H_ALK(Prog_Para_BerOpt(6), ai_z_2, 1)
                                    as_text = ad_d.ToString("n2")
                                End If

                                ar_point = New PointF(al_x + 1, al_y2 + 1)
                                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                                al_x = al_x + REC2(ai_z)
                            Next
                        End If

                        If ai_s1 = 3 Then
                            For ai_z = 1 To 12
                                ai_z_2 = (ai_s - 1) * 11 + ai_z - 1
                                If ai_z_2 > ai_z_1 Then
                                    Exit For
                                End If
                                ar_rect_2 = New Rectangle(al_x, al_y2, REC2(ai_z), REC_Zeile)

                                e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_2)

                                If ai_z = 1 Then
                                    as_text = "rel H [%]"
                                End If
                                If ai_z > 1 Then
                                    ' The stored fraction is multiplied by 100 and shown with four
                                    ' decimals.
                                    ad_d = H_ALK(Prog_Para_BerOpt(6), ai_z_2, 2) * 100
                                    ' For example, a stored 0.012345 prints as 1.2345.
                                    as_text = ad_d.ToString("n4")
                                End If

                                ar_point = New PointF(al_x + 1, al_y2 + 1)
                                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)
                                al_x = al_x + REC2(ai_z)
                            Next
                        End If

                    Next
                Next

                e.HasMorePages = True


            Case 8 ' Ergebnisbericht seite 8
                'Textausgabeposition an die Position der aktuellen Seite anpassen
                as_p = "Seite " & m_AktPage

                ' printing x-position, y-position in milimeters
                If Prog_Liz_Art = "E" Then
                    ' Page 8 is Anlage 4: the calculation options, then the year-by-year table of
                    ' axle passes and their total.
                    e.Graphics.DrawImage(bitmap_demo_read, 35, 50)
                End If

                If Prog_Liz_Art = "B" Then
                    e.Graphics.DrawImage(bitmap_test_read, 35, 50)
                End If

                e.Graphics.DrawLine(br_pen_schwarz_fein, 20, 10, 20, 287)
                e.Graphics.DrawLine(br_pen_schwarz_fein, 5, 148, 15, 148)

                ar_point = New PointF(15, 250)
                as_text = "ADtoPave 2025.02.004"
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                ar_point = New PointF(12, 250)
                as_text = Prog_Liz_Nr
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                e.Graphics.DrawLine(br_pen_schwarz_fein, 25, 20, 185, 20)

                ar_point = New PointF(9, 250)
                as_text = ZALDETEC_RDO_Text(0, 2)
                e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point, br_format_senkrecht)

                as_projekt_name = as_p
                e.Graphics.DrawString(as_projekt_name, br_font_8, br_brush_schwarz, 170, 15)

                ' HEADDER
                If Prog_Tool_Status = 1 Then
                    If Prog_Para_RDO_RSO(9) = 1 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09", br_font_8, br_brush_schwarz, 25, 15)
                    End If

                    If Prog_Para_RDO_RSO(9) = 2 Then
                        e.Graphics.DrawString("Dimensionierung nach den RDO Asphalt 09/24", br_font_8, br_brush_schwarz, 25, 15)
                    End If
                End If

                If Prog_Tool_Status = 2 Then
                    e.Graphics.DrawString("Substanzbewertung nach den RSO Asphalt", br_font_8, br_brush_schwarz, 25, 15)
                End If


                ' ##################################################################
                ' Überschrift 3
                al_x = 25
                al_y = 25

                ar_point = New PointF(al_x, al_y)
                as_text = "Anlage 4 - Berechnungsparameter"
                e.Graphics.DrawString(as_text, br_font_bold_11, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Tabelle Berechnungsparameter
                ' ##################################################################

                Dim REC(2) As Integer
                Dim as_REC(8) As String
                Dim ar_rect_1 As Rectangle
                ar_rect_1 = New Rectangle

                as_REC(1) = "Berechnung Temperaturverlauf"
                as_REC(2) = "Berechnung Radkontaktspannung"
                as_REC(3) = "Berechnung Querdehnzahl"

                as_REC(4) = "Berechnungsmodul für Beanspruchungungen"
                as_REC(5) = "Frequenz für Berechnung der Asphaltsteifigkeiten"
                as_REC(6) = "Anpassung Schichtmodul der ToB und FSS über EV2-Wert"
                as_REC(7) = "Berücksichtigung der kryogenen Zugspannungen"
                as_REC(8) = "Normfallbeschleunigung g"

                ' This uses the same 100 + 60 mm layout as the parameter tables on page 2.
                REC(1) = 100
                REC(2) = 60
                REC_Zeile = 4

                ' With al_y at 30, the eight option rows occupy 34 to 66 mm.
                al_y += 5
                al_x = 25

                Dim as_text_1 As String

                For ai_s = 1 To 8
                    al_x = 25

                    ' The first parameter row starts one row below al_y.
                    al_y2 = al_y + REC_Zeile * ai_s

                    For ai_z = 1 To 2

                        ar_rect_1 = New Rectangle(al_x, al_y2, REC(ai_z), REC_Zeile)

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_1)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        If ai_z = 1 Then
                            as_text = as_REC(ai_s)
                        Else
                            ' Each value cell starts empty, so an option whose code matches none
                            ' of the listed values prints a blank cell.
                            as_text = ""
                            Select Case ai_s
                                Case 1
                                    If Prog_Para_BerOpt(2) = 1 Then
                                        as_text = "nach AP EDS-2 (ncT's)"
                                    End If

                                    If Prog_Para_BerOpt(2) = 2 Then
                                        as_text = "nach RDO Asphalt 09"
                                    End If
                                Case 2
                                    If Prog_Para_KontaktSp(1) = 1 Then
                                        ' Prog_Para_KontaktSp(1) selects the contact model. 1
                                        ' prints the radius from index 2, and 2 prints the stress
                                        ' from index 3.
                                        as_text_1 = Prog_Para_KontaktSp(2)
                                        as_text = "Radius konstant mit R= " & as_text_1 & " mm"
                                    End If

                                    If Prog_Para_KontaktSp(1) = 2 Then
                                        as_text_1 = Prog_Para_KontaktSp(3)
                                        as_text = "Kontsaktspannung konstant mit Sig= " & as_text_1 & " N/mm" & ChrW(178)
                                    End If
                                Case 3
                                    ' Only codes 1 and 2 have texts for row 3. Any other value
                                    ' leaves the cell empty.
                                    If Prog_Para_BerOpt(1) = 2 Then
                                        as_text = "aus Tabelle Befestigungsaufbau (konstant)"
                                    End If

                                    If Prog_Para_BerOpt(1) = 1 Then
                                        as_text = "nach Witzack (temperaturabhängig)"
                                    End If
                                Case 4
                                    ' Only Prog_Ber_Methode(2) = 1 has a text. Other values leave
                                    ' the cell empty.
                                    If Prog_Ber_Methode(2) = 1 Then
                                        as_text = "MLT_DLL (Mehrschichtentheorie)"
                                    End If
                                Case 5
                                    If Prog_Para_BerOpt(8) <> 0 Then
                                        ' A frequency of 0 leaves the cell empty. Any other value
                                        ' gets " Hz" appended, so 10 prints as "10 Hz".
                                        as_text = CStr(Prog_Para_BerOpt(8)) & " Hz"
                                    End If

                                Case 6

                                    ' Only 1 and 0 have texts here, and any other value prints
                                    ' nothing.
                                    If Prog_Para_BerOpt(9) = 1 Then
                                        as_text = "ja"
                                    End If

                                    If Prog_Para_BerOpt(9) = 0 Then
                                        as_text = "nein"
                                    End If
                                Case 7
                                    ' This one is inverted: 0 in Prog_Para_BerOpt(10) prints "ja".
                                    If Prog_Para_BerOpt(10) = 0 Then
                                        as_text = "ja"
                                    Else
                                        as_text = "nein"
                                    End If

                                Case 8 'Normfallbedingungen
                                    If Prog_Para_BerOpt(12) <> 0 Then
                                        ' A nonzero value is printed with its unit, so 9.81 shows
                                        ' as "9.81 m/s²" in a culture with a point as decimal
                                        ' separator.
                                        as_text = CStr(Prog_Para_BerOpt(12)) & " m/s" & ChrW(178)
                                    End If
                            End Select
                        End If
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC(ai_z)
                    Next ai_z

                Next ai_s

                ' ##################################################################
                ' Text3 deklarieren
                al_y = al_y2 + 15

                ' al_y2 is the top of option row 8 at 62 mm, so the AÜ title stands at 77 mm and
                ' its header row at 84 mm.
                al_x = 25
                ar_point = New PointF(al_x, al_y)
                as_text = "Berechnung der Achsübergänge AÜ im Nutzungszeitraum"
                e.Graphics.DrawString(as_text, br_font_9, br_brush_schwarz, ar_point)

                ' ##################################################################
                ' Tabelle Berechnungsparameter Lastübergang AÜ
                ' ##################################################################

                Dim as_Text_da(11) As String
                Dim REC_08(11) As Integer

                as_Text_da(1) = "Jahr"
                as_Text_da(2) = "1+p"
                as_Text_da(3) = "DTV(SV)"

                as_Text_da(4) = "f(A)" 'Achsfaktor
                as_Text_da(5) = "f(1)" 'Fahrstreifenfaktor -> Beanspruchungszuschlagsfaktor
                as_Text_da(6) = "f(2)" 'Fahrstreifenbreitenfaktor
                as_Text_da(7) = "f(3)" 'Längsfaktor

                as_Text_da(8) = "Tage/Jahr"
                as_Text_da(9) = "AÜ"


                ' The first eight widths add up to 105 mm, so the AÜ column spans 130 to 160 mm.
                ' The total below is placed at x 130 to line up with it.
                REC_08(1) = 15
                REC_08(2) = 15
                REC_08(3) = 20
                REC_08(4) = 10
                REC_08(5) = 10
                REC_08(6) = 10
                REC_08(7) = 10
                REC_08(8) = 15
                REC_08(9) = 30

                REC_Zeile = 4

                al_y += 7

                For ai_z = 1 To 11
                    ar_rect_1 = New Rectangle(al_x, al_y, REC_08(ai_z), REC_Zeile)
                    e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_1)

                    e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_1)

                    ar_point = New PointF(al_x + 1, al_y + 1)
                    as_text = as_Text_da(ai_z)
                    e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                    al_x = al_x + REC_08(ai_z)
                Next


                ' There is one row per year of the design life, filled from ZALDETEC_AUE(year, 1) to
                ' ZALDETEC_AUE(year, 9).
                For ao_s = 1 To Prog_Para_RDO_RSO(6)

                    al_x = 25
                    ' Year k starts at 84 + 4k mm. A 30-year design life ends with al_y2 at 204
                    ' mm.
                    al_y2 = al_y + REC_Zeile * ao_s

                    For ai_z = 1 To 9

                        ar_rect_1 = New Rectangle(al_x, al_y2, REC_08(ai_z), REC_Zeile)

                        ' The year column is filled grey like the header row, marking it as the
                        ' row label.
                        If ai_z = 1 Then
                            e.Graphics.FillRectangle(br_brush_hellgrau, ar_rect_1)
                        End If

                        e.Graphics.DrawRectangle(br_pen_schwarz_fein, ar_rect_1)

                        ar_point = New PointF(al_x + 1, al_y2 + 1)

                        ' ZALDETEC_AUE(year, 1) to (year, 9) fill the cells in header order and
                        ' are printed as stored.
                        as_text = ZALDETEC_AUE(ao_s, ai_z)
                        e.Graphics.DrawString(as_text, br_font_6, br_brush_schwarz, ar_point)

                        al_x = al_x + REC_08(ai_z)
                    Next

                Next

                al_y = al_y2 + 5
                ' The total stands 5 mm below the last year row at x 130, the left edge of the AÜ
                ' column. In the 30-year example that is 209 mm.
                al_x = 130
                ar_point = New PointF(al_x + 1, al_y + 1)
                ' ZALDETEC_AUE(0, 1) holds the total, printed as stored between "AÜ " and " Mio.".
                as_text = "AÜ " & ZALDETEC_AUE(0, 1) & " Mio."
                e.Graphics.DrawString(as_text, br_font_10, br_brush_schwarz, ar_point)

                ' Definition des Druckendes
                e.HasMorePages = False
                ' Resetting the counter makes the next print job start again at the cover sheet.
                m_AktPage = 0

        End Select
    End Sub

End Module
