' Collects the header data for a printed report, lets the user confirm it in an F_Print_Main
' dialog, then opens a print preview. Rows 1 and 2 of ZALDETEC_RDO_Text are joined into the
' dialog's two text boxes. The company address file fills row 2's box when that row is empty, and
' a logo file is loaded if present. Only when Prog_Abfrage is 1 after the dialog are the edited
' texts split back into those rows and row 0 written, before PrintPage_RDO_RSO_Det is attached to
' draw the pages.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_Grafik

Partial Module P_ZALDETEC_RDO_RSO_Det

    Public ZALDETEC_RDO_chart1 As New Chart

    ''' <summary>
    ''' Holds the full-size logo read from Firmen_Logo.BLD; it is assigned only when that file
    ''' exists, so otherwise it keeps any earlier value.
    ''' </summary>
    Public ZALDETEC_RDO_Logo As Bitmap

    Public Sub DruckRoutine_RDO_RSO_Det()

        Dim Form_Print_Main As New F_Print_Main
        Dim PrintDokument As New PrintDocument
        Dim strPrinter As String
        ' Blank placeholder that is replaced whenever the logo file exists.
        Dim Bild As Bitmap = New Bitmap(150, 150)

        PrintDokument.DocumentName = "Bericht_" & Prog_RDO_RSO_Name

        Dim Inhalt_Text As String = ""

        Dim Text_L As Integer
        Dim I As Integer
        Dim Zeile As Object
        Dim Datei_Port As Integer        ' muss auf freien Wert gesetzt werden
        Dim Datei_Name As String

        '******************************************************
        ' Vorlage für Eingabetext
        '******************************************************

        If ZALDETEC_RDO_Text(1, 0) > 0 Then
            ' Column 0 of each row holds that row's line count, so the lines live at indices 1
            ' through that count.
            For Zeile = 1 To ZALDETEC_RDO_Text(1, 0) Step 1
                Inhalt_Text &= ZALDETEC_RDO_Text(1, Zeile) & vbNewLine
            Next
        End If

        Form_Print_Main.Text_Projekt.Text = Inhalt_Text

        Inhalt_Text = ""      ' Fingabetext   löschen

        If ZALDETEC_RDO_Text(2, 0) > 0 Then
            'After Einzeilig Text Zeilen hinzufügen
            For Zeile = 1 To ZALDETEC_RDO_Text(2, 0) Step 1
                Inhalt_Text &= ZALDETEC_RDO_Text(2, Zeile) & vbNewLine
            Next
        Else
            ' The company address file is read only when row 2 has no stored lines.
            Datei_Name = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"      ' Ges. Pfad_1

            If System.IO.File.Exists(Datei_Name) Then

                Datei_Port = FreeFile()
                Inhalt_Text = ""
                FileOpen(Datei_Port, Datei_Name, OpenMode.Input)
                '-----------------------------------------------------------------------------
                ' Lesen
                '-----------------------------------------------------------------------------
                Do While Not EOF(Datei_Port)
                    Inhalt_Text = Inhalt_Text & LineInput(Datei_Port) & vbNewLine
                Loop
                FileClose(Datei_Port)
            End If
        End If

        Form_Print_Main.Text_Bearbeiter.Text = Inhalt_Text

        '--------------------------------------------------------------------------------------

        Datei_Name = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"      ' Ges. Pfad_1

        If System.IO.File.Exists(Datei_Name) Then

            Form_Print_Main.PicBox_Logo.Enabled = True
            Form_Print_Main.CheckBox_Logo.Checked = True

            Dim fs As New System.IO.FileStream(Datei_Name, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Copying into a new Bitmap detaches the image from the stream, so the FileStream can
            ' be closed right after without invalidating the image.
            Bild = New Bitmap(System.Drawing.Bitmap.FromStream(fs))
            fs.Close()
            ZALDETEC_RDO_Logo = Bild

            ' The module field keeps the unscaled copy, while the picture box gets the result of
            ' AD_Grafik_AutoSizeImage for 150 by 150 bounds.
            Form_Print_Main.PicBox_Logo.Image = AD_Grafik_AutoSizeImage(Bild, 150, 150, False)

        Else
            Form_Print_Main.PicBox_Logo.Enabled = False
            Form_Print_Main.CheckBox_Logo.Enabled = False
            Form_Print_Main.CheckBox_Logo.Checked = False
        End If

        ' The date is converted to text in the current culture's short date format.
        Form_Print_Main.TextDatum.Text = Date.Today

        For Each strPrinter In PrinterSettings.InstalledPrinters
            Form_Print_Main.Combo_Printer_Auswahl.Items.Add(strPrinter)
        Next

        ' A new PrintDocument starts on the default printer, so this preselects that printer in
        ' the list.
        Form_Print_Main.Combo_Printer_Auswahl.SelectedItem = PrintDokument.PrinterSettings.PrinterName
        ' Cleared before the modal dialog, so only a value of 1 set during this dialog leads on to
        ' the preview.
        Prog_Abfrage = 0

        Form_Print_Main.ShowDialog()

        If Prog_Abfrage = 1 Then   ' OK-Button gewählt
            PrintDokument.PrinterSettings.PrinterName = Form_Print_Main.Combo_Printer_Auswahl.SelectedItem

            '''' Textübernahme neu 27.10.2023
            ' +++++++++ Projekttext-Eingabe +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Inhalt_Text = Form_Print_Main.Text_Projekt.Text
            Text_L = Len(Inhalt_Text)

            If Text_L > 0 Then
                'Zeile Für Zeile trennen und schreiben

                Dim Z_Start As Integer = 0
                Dim Z_Ende As Integer = 1

                For I = 1 To Text_L Step 1
                    If Mid(Inhalt_Text, I, 1) = Chr(13) Then
                        Z_Start = Z_Start + 1
                        ZALDETEC_RDO_Text(1, Z_Start) = Mid(Inhalt_Text, Z_Ende, I - Z_Ende)
                        ZALDETEC_RDO_Text(1, 0) = Z_Start

                        ' Adding 2 assumes a CR LF pair, so the character after each CR is always
                        ' skipped.
                        Z_Ende = I + 2
                    ElseIf I >= Z_Ende Then
                        ' Each non-CR character but the skipped LF rewrites the entry after the last
                        ' CR with the rest of the text, so the last line is kept even without a
                        ' closing newline, and a closing newline adds no empty line.
                        ZALDETEC_RDO_Text(1, Z_Start + 1) = Mid(Inhalt_Text, Z_Ende, Text_L)
                        ZALDETEC_RDO_Text(1, 0) = Z_Start + 1
                    End If
                Next

            Else  ' kein Eintrag
                ZALDETEC_RDO_Text(1, 0) = 0
            End If

            ' +++++++ Herausgabetext +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Inhalt_Text = Form_Print_Main.Text_Bearbeiter.Text
            Text_L = Len(Inhalt_Text)

            If Text_L > 0 Then
                'Zeile Für Zeile trennen und schreiben

                Dim Z_Start As Integer = 0
                Dim Z_Ende As Integer = 1

                For I = 1 To Text_L Step 1
                    If Mid(Inhalt_Text, I, 1) = Chr(13) Then
                        Z_Start = Z_Start + 1
                        ZALDETEC_RDO_Text(2, Z_Start) = Mid(Inhalt_Text, Z_Ende, I - Z_Ende)
                        ZALDETEC_RDO_Text(2, 0) = Z_Start

                        Z_Ende = I + 2
                    ElseIf I >= Z_Ende Then
                        ZALDETEC_RDO_Text(2, Z_Start + 1) = Mid(Inhalt_Text, Z_Ende, Text_L)
                        ZALDETEC_RDO_Text(2, 0) = Z_Start + 1
                    End If
                Next

            Else  ' kein Eintrag
                ZALDETEC_RDO_Text(2, 0) = 0
            End If


            '+++++++++ Logo-Eingabe +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            If ZALDETEC_RDO_Text(2, 0) = 0 Then
                ' The logo flag in (0,0) is 1 only when the second text has lines and the logo box
                ' is checked; an empty second text turns the logo off.
                ZALDETEC_RDO_Text(0, 0) = 0
            ElseIf Form_Print_Main.CheckBox_Logo.Checked = True Then
                ZALDETEC_RDO_Text(0, 0) = 1
            Else
                ZALDETEC_RDO_Text(0, 0) = 0
            End If

            If Form_Print_Main.TextDatum.Text <> "" Then
                ' Whatever text is in the date box is stored as typed; an empty box stores 0.
                ZALDETEC_RDO_Text(0, 1) = Form_Print_Main.TextDatum.Text
            Else
                ZALDETEC_RDO_Text(0, 1) = 0
            End If

            ZALDETEC_RDO_Text(0, 2) = ZALDETEC_Print_Code(0)

            Form_Print_Main.Close()
            ' '--------------------------------------------------------------------------------------------------------------------------

            Dim PrintVorschau As New PrintPreviewDialog
            PrintVorschau.Document = PrintDokument

            ' Resets the shared page counter before the preview starts rendering pages.
            m_AktPage = 0

            ' The handler is attached to this fresh PrintDocument on each call, so handlers do not
            ' accumulate across calls.
            AddHandler PrintDokument.PrintPage, New PrintPageEventHandler(AddressOf PrintPage_RDO_RSO_Det)

            PrintVorschau.Document = PrintDokument
            PrintVorschau.WindowState = FormWindowState.Maximized
            PrintVorschau.ShowDialog()

            '----------------------------------------------------------------------------------------------
            PrintDokument = Nothing
        End If

    End Sub

End Module
