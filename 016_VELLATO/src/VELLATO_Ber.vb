Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_7
Imports AD_0.Func_2
Imports AD_DatVerw.VELLATO_DatV
Imports AD_Error.E_RDO_RSO

''' <summary>
''' Arbeitsstatus der Module (Prog_Tool_Status); SPP_CAM ist die Spurrinnenprognose.
''' </summary>
Public Enum enumPtool_Status
    SPP_CAM = 11
End Enum

''' <summary>
''' Art des Sondenpassports, den das Fenster Perspektive unterscheidet.
''' </summary>
Public Enum Sondenpassport
    SPM = 1
    SPP = 2
End Enum

''' <summary>
''' Ablauf der Spurrinnenprognose wie QUADAVAN_Asphalt_Q_Berechnung: Modell, Beanspruchungen (AD_MLT_SPP),
''' Prognose der plastischen Dehnungen, Verschiebungen der Elemente; danach werden die Ergebnisse
''' gespeichert und dargestellt. Jeder Schritt läuft in einem eigenen Thread, auf den hier gewartet wird,
''' weil jeder die globalen Felder des vorigen liest.
''' </summary>
Module VELLATO_Ber

    ''' <summary>
    ''' Runs the whole rut prognosis from the UI thread and waits on each step in turn. It returns
    ''' early, closing the progress window, if the layer moduli fail or if Prog_Error is set after
    ''' the stress step. On success the window stays open with the completion message.
    ''' </summary>
    Public Sub VELLATO_Berechnung(ByRef F_SPP_main As F_SPP_main_)
        Dim Progress_Add As New F_AD_Progress_mitText_
        Dim temp_Start As DateTime = DateTime.Now
        Dim temp_Error As Integer
        Dim Text_Add As String
        Dim Anz_Durchlauf As Integer
        Dim Durchlauf As Integer

        ' Prog_Progress is the shared counter that the background steps raise and VELLATO_Schritt
        ' polls, so it starts from zero.
        Prog_Progress = 0
        Progress_Add.TextBox_Status.Text = ""
        Progress_Add.Time_Beginn.Text = temp_Start.ToShortTimeString
        Progress_Add.Time_Dauer.Text = "0"
        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"
        ' Show is modeless, so this code keeps running. The window repaints through the DoEvents
        ' calls in VELLATO_Schritt.
        Progress_Add.Show()

        ' Schichtmoduli der ungebundenen Schichten
        temp_Error = 0
        ' temp_Error is zeroed beforehand, so only a positive code written by this call counts as
        ' failure and raises error 232.
        DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, SPP_Para_BerOpt, SPP_SModul_MDB, SPP_Aufbau)
        If temp_Error > 0 Then
            E_RDO_RSO_Error(232, Prog_SPN_index)
            Progress_Add.Close()
            Exit Sub
        End If

        ' 1) Netz generieren und speichern
        Text_Add = IIf(Prog_SPN_index = 2, "Generate model!", "Modell generieren!")
        ' The two saves below read SPP_ElNrZuord and SPP_KoordKn. They must come after
        ' VELLATO_Schritt, which returns only once the model thread has ended.
        VELLATO_Schritt(AddressOf VELLATO_Modell_generieren_Thread, Progress_Add, Text_Add, temp_Start)
        VELLATO_Mod_ElementListe_speichern(SPP_Name, SPP_ElNrZuord)
        VELLATO_Mod_KnotenListe_speichern(SPP_Name, SPP_KoordKn)

        ' 2) Beanspruchungen je Temperaturzustand
        Text_Add = IIf(Prog_SPN_index = 2, "Calculation of stresses and strains!", "Berechnung der Beanspruchungen!")
        VELLATO_Schritt(AddressOf VELLATO_Ber_Beanspruchungen_Thread, Progress_Add, Text_Add, temp_Start)
        ' Prog_Error is a shared global, and it is checked only here, after the stress step.
        If Prog_Error <> 0 Then
            E_RDO_RSO_Error(Prog_Error, Prog_SPN_index)
            Progress_Add.Close()
            Exit Sub
        End If
        ' The saved file uses the layout described on VELLATO_Beanspruch_10t_speichern.
        VELLATO_Beanspruch_10t_speichern(SPP_Name, SPP_Daten_Ber_10t)

        ' 3) Prognose und Verschiebungen, je Berechnungsdurchlauf; die Lastpakete jeder Jahreszeit laufen in
        '    zufälliger Folge, daher wird die Spurrinnentiefe jedes Durchlaufs festgehalten.
        Anz_Durchlauf = CInt(Str2Val(F_SPP_main.TextBox_AnzBerD.Text))
        ' A count below 1, for example 0 or a negative entry, becomes 1, so at least one run is
        ' always made.
        If Anz_Durchlauf < 1 Then Anz_Durchlauf = 1
        ' ReDim discards earlier statistics. Slot 0 holds the run count and slots 1..N hold one
        ' value per run.
        ReDim SPP_MSPT_Statistik(Anz_Durchlauf)
        SPP_MSPT_Statistik(0) = Anz_Durchlauf
        ' Each run repeats both steps. The node results saved in step 4 are whatever the arrays
        ' hold after the last run.
        For Durchlauf = 1 To Anz_Durchlauf
            ' The suffix shows progress, for example " (2/5)" during the second of five runs.
            Text_Add = IIf(Prog_SPN_index = 2, "Prediction of rutting!", "Prognose der Spurrinne!") & " (" & Durchlauf & "/" & Anz_Durchlauf & ")"
            VELLATO_Schritt(AddressOf VELLATO_Prognose_Spurrinne_Thread, Progress_Add, Text_Add, temp_Start)
            Text_Add = IIf(Prog_SPN_index = 2, "Displacements of the elements!", "Verschiebungen der Elemente!")
            VELLATO_Schritt(AddressOf VELLATO_Prognose_Spurrinne_Elemente_Verschiebung_Thread, Progress_Add, Text_Add, temp_Start)
            ' Row 0, column 2 of the displacement array holds the rut depth per year, and
            ' SPP_Para_VB(8) is the service life, so each run records its final-year depth. With
            ' three runs the array becomes {3, d1, d2, d3}.
            SPP_MSPT_Statistik(Durchlauf) = SPP_Daten_Verschiebung_plastisch_Kn(0, SPP_Para_VB(8), 2)
        Next

        ' 4) Ergebnisse speichern
        VELLATO_EpsPlastisch_KnotenListe_speichern(SPP_Name, SPP_KoordKn, SPP_Daten_eps_plastisch_Kn, SPP_Para_VB(8))
        ' SPP_Para_VB(8) sets how many years are written, so it must match the year range of the
        ' arrays.
        VELLATO_VerschPlastisch_KnotenListe_speichern(SPP_Name, SPP_KoordKn, SPP_Daten_Verschiebung_plastisch_Kn, SPP_Para_VB(8))
        VELLATO_MSPT_speichern(SPP_Name, SPP_MSPT_Statistik)

        ' 5) Ergebnisse darstellen
        VELLATO_Ergebnisse_darstellen(F_SPP_main)
        F_SPP_main.SPP_GUI_Ansicht(5)

        ' The bar is reset and the status text completed. The window is not closed here, so the
        ' user closes it.
        Progress_Add.TextBox_Status.Text = Progress_Add.TextBox_Status.Text & vbNewLine & IIf(Prog_SPN_index = 2, "Calculation complete!", "Berechnung abgeschlossen!")
        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Refresh()

    End Sub

    ''' <summary>
    ''' Startet einen Berechnungsschritt im Hintergrund und zeigt bis zu seinem Ende den Fortschritt.
    ''' </summary>
    Sub VELLATO_Schritt(ByVal temp_Schritt As Threading.ThreadStart, ByRef Progress_Add As F_AD_Progress_mitText_, ByVal temp_Text As String, ByVal temp_Start As DateTime)
        ' Runs one step on a new thread and polls it until it ends, so the next step can read the
        ' globals this one wrote.
        Dim Thread_Ber As Threading.Thread

        ' Each step starts with an empty bar.
        Prog_Progress = 0
        Progress_Add.TextBox_Status.Text = Progress_Add.TextBox_Status.Text & temp_Text
        Progress_Add.Refresh()
        ' Lets the window paint the new status line before the waiting loop begins.
        Application.DoEvents()

        Thread_Ber = New Threading.Thread(temp_Schritt)
        ' A background thread does not keep the process alive if the application exits during a
        ' step.
        Thread_Ber.IsBackground = True
        Thread_Ber.Start()
        Do While Thread_Ber.IsAlive
            ' Join returns when the thread ends or after 200 ms, whichever comes first, so the
            ' display updates about five times a second.
            Thread_Ber.Join(200)
            ' The duration is measured from temp_Start, the start of the whole run, not the start
            ' of this step.
            Progress_Add.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Start, DateTime.Now)
            ' The value is clamped because a ProgressBar rejects values outside its default range
            ' of 0 to 100. For example, 130 shows as 100 and -5 as 0. The Status label below shows
            ' the unclamped number.
            Progress_Add.ProgressBar.Value = Math.Max(0, Math.Min(100, Prog_Progress))
            Progress_Add.Status.Text = Prog_Progress
            Application.DoEvents()
        Loop

        ' " OK!" is appended once the thread has ended, whatever the outcome of the step.
        Progress_Add.TextBox_Status.Text = Progress_Add.TextBox_Status.Text & " OK!" & vbNewLine
        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Refresh()
    End Sub

    ''' <summary>
    ''' Füllt die Auswahl der Ergebnisseite (Schichten, Jahre), das Diagramm der maximalen Spurrinnentiefe je
    ''' Jahr und die Visualisierung.
    ''' </summary>
    Public Sub VELLATO_Ergebnisse_darstellen(ByRef F_SPP_main As F_SPP_main_)
        Dim i As Integer
        Dim Anz_Schichten As Integer
        ' SPP_Para_VB(8) is the number of years that are shown.
        Dim Anz_NZ As Integer = SPP_Para_VB(8)

        ' With no nodes or no years, the method leaves every result control unchanged.
        If SPP_KoordKn(0, 0) = 0 Or Anz_NZ < 1 Then Exit Sub

        ' Schichten des Netzes: die Schicht des letzten Elementes
        Anz_Schichten = SPP_ElNrZuord(SPP_ElNrZuord(0, 0), 5)
        F_SPP_main.ComboBox_Erg1.Items.Clear()
        F_SPP_main.ComboBox_Erg2.Items.Clear()
        For i = 1 To Anz_Schichten
            F_SPP_main.ComboBox_Erg1.Items.Add(i)
            F_SPP_main.ComboBox_Erg2.Items.Add(i)
        Next

        ' The single series takes its points from header row 0 of the displacement array, one per
        ' year.
        F_SPP_main.Chart_maxSpR.Series.Clear()
        F_SPP_main.Chart_maxSpR.Series.Add("0")
        F_SPP_main.Chart_maxSpR.Series(0).ChartType = SeriesChartType.Line
        F_SPP_main.Chart_maxSpR.Series(0).Color = Color.Red
        F_SPP_main.Chart_maxSpR.Series(0).BorderWidth = 2
        F_SPP_main.Chart_maxSpR.Series(0).Name = "max. Spurrinnentiefe"
        F_SPP_main.Chart_maxSpR.ChartAreas(0).AxisX.Minimum = 0
        ' For example, 20 years gives an X axis from 0 to 20.
        F_SPP_main.Chart_maxSpR.ChartAreas(0).AxisX.Maximum = Anz_NZ
        F_SPP_main.ComboBox_Erg_ND.Items.Clear()
        For i = 1 To Anz_NZ
            F_SPP_main.ComboBox_Erg_ND.Items.Add(i)
            F_SPP_main.Chart_maxSpR.Series(0).Points.AddXY(i, SPP_Daten_Verschiebung_plastisch_Kn(0, i, 2))
        Next

        ' Die Auswahl löst die Diagramme und die Spurrinnentiefe des Jahres aus.
        F_SPP_main.ComboBox_Erg1.SelectedIndex = 0
        F_SPP_main.ComboBox_Erg2.SelectedIndex = 0
        ' This selects the last year: with 20 years, index 19 is year 20. The lists must be filled
        ' first, or setting the index fails.
        F_SPP_main.ComboBox_Erg_ND.SelectedIndex = Anz_NZ - 1

        VELLATO_Visualisierung(F_SPP_main)

    End Sub

#Region "Ergebnisdateien"

    ''' <summary>
    ''' Schreibt die Einheitsbeanspruchungen &lt;Name&gt;_Beansp.SPK, wie sie VELLATO_Beanspruch_10t_einlesen liest:
    ''' sieben Kopfzeilen, je Temperaturzustand drei Zeilen und eine Zeile je Knoten mit 18 Werten in Feldern zu
    ''' zehn Zeichen.
    ''' </summary>
    Public Sub VELLATO_Beanspruch_10t_speichern(ByVal temp_Name As String, ByVal temp_SPP_Daten_Ber_10t(,,) As Object)
        ' Header cell (0, 0, 0) holds the node count and (0, 0, 1) the number of temperature
        ' states.
        Dim Anz_Knoten As Integer = temp_SPP_Daten_Ber_10t(0, 0, 0)
        Dim Anz_T As Integer = temp_SPP_Daten_Ber_10t(0, 0, 1)
        Dim datei_Nr As Integer
        Dim zeilentext As String
        Dim t, Kn, k As Integer

        ' FreeFile supplies an unused file number. Output mode overwrites an existing file, and
        ' the folder named by the model must already exist.
        datei_Nr = FreeFile()
        FileOpen(datei_Nr, Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & "_Beansp.SPK", OpenMode.Output)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Bezeichnung für Spurrinnenmodell: " & temp_Name & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Anzahl Knoten: " & Anz_Knoten & vbNewLine)
        Print(datei_Nr, "Anzahl Temperaturzustände: " & Anz_T & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "|Kn.-Nr.   |Werte 1 bis 18 der Einheitsbeanspruchung" & vbNewLine)
        For t = 1 To Anz_T
            Print(datei_Nr, "Temperaturzustand: " & t & vbNewLine)
            Print(datei_Nr, "####################################################################" & vbNewLine)
            Print(datei_Nr, "|Kn.-Nr.   |" & vbNewLine)
            For Kn = 1 To Anz_Knoten
                zeilentext = "|" & StringFixLenght(10, Kn) & "|"
                For k = 1 To 18
                    ' Str2Val turns each stored Object into a number before formatting. For
                    ' example, -0.00123 becomes "-1.230E-03", which is ten characters.
                    zeilentext = zeilentext & StringFixLenght(10, Str2Val(temp_SPP_Daten_Ber_10t(Kn, t, k)).ToString("0.000E+00")) & "|"
                Next
                Print(datei_Nr, zeilentext & vbNewLine)
            Next
        Next
        FileClose(datei_Nr)
    End Sub

    ''' <summary>
    ''' Schreibt die kumulierten plastischen Dehnungen &lt;Name&gt;_EpsPl_Knoten.SPK je Jahr und Knoten (Spalten 1
    ''' und 2 in Feldern zu zwölf Zeichen), wie sie VELLATO_EpsPlastisch_KnotenListe_einlesen liest.
    ''' </summary>
    Public Sub VELLATO_EpsPlastisch_KnotenListe_speichern(ByVal temp_Name As String, ByVal temp_SPP_KoordKn(,) As Integer, ByVal temp_SPP_Daten_eps_plastisch_Kn(,,) As Object, ByVal temp_ND As Integer)
        Dim datei_Nr As Integer
        Dim Jahr, Kn As Integer

        datei_Nr = FreeFile()
        FileOpen(datei_Nr, Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & "_EpsPl_Knoten.SPK", OpenMode.Output)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Bezeichnung für Spurrinnenmodell: " & temp_Name & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        ' SPP_KoordKn(0, 0) is the node count, and the node loop below uses the same value.
        Print(datei_Nr, "Anzahl Knoten: " & temp_SPP_KoordKn(0, 0) & vbNewLine)
        Print(datei_Nr, "Nutzungsdauer: " & temp_ND & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        For Jahr = 1 To temp_ND
            Print(datei_Nr, "Jahr: " & Jahr & vbNewLine)
            Print(datei_Nr, "####################################################################" & vbNewLine)
            Print(datei_Nr, "|Kn.-Nr.   |eps pl. hor.|eps pl. ver.|" & vbNewLine)
            For Kn = 1 To temp_SPP_KoordKn(0, 0)
                ' Column 1 is horizontal and column 2 vertical. For example, -0.0123 formats as
                ' "-1.22300E-02", twelve characters, filling the field.
                Print(datei_Nr, "|" & StringFixLenght(10, Kn) & "|" &
                      StringFixLenght(12, Str2Val(temp_SPP_Daten_eps_plastisch_Kn(Kn, Jahr, 1)).ToString("0.00000E+00")) & "|" &
                      StringFixLenght(12, Str2Val(temp_SPP_Daten_eps_plastisch_Kn(Kn, Jahr, 2)).ToString("0.00000E+00")) & "|" & vbNewLine)
            Next
        Next
        FileClose(datei_Nr)
    End Sub

    ''' <summary>
    ''' Schreibt die plastischen Verschiebungen &lt;Name&gt;_VerschPl_Knoten.SPK je Jahr und Knoten; die dritte Zeile
    ''' jedes Jahres trägt die Spurrinnentiefe des Jahres ab Spalte 23, wie sie
    ''' VELLATO_VerschPlastisch_KnotenListe_einlesen liest.
    ''' </summary>
    Public Sub VELLATO_VerschPlastisch_KnotenListe_speichern(ByVal temp_Name As String, ByVal temp_SPP_KoordKn(,) As Integer, ByVal temp_SPP_Daten_Verschiebung_plastisch_Kn(,,) As Object, ByVal temp_ND As Integer)
        Dim datei_Nr As Integer
        Dim Jahr, Kn As Integer

        datei_Nr = FreeFile()
        FileOpen(datei_Nr, Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & "_VerschPl_Knoten.SPK", OpenMode.Output)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Bezeichnung für Spurrinnenmodell: " & temp_Name & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        Print(datei_Nr, "Anzahl Knoten: " & temp_SPP_KoordKn(0, 0) & vbNewLine)
        Print(datei_Nr, "Nutzungsdauer: " & temp_ND & vbNewLine)
        Print(datei_Nr, "####################################################################" & vbNewLine)
        For Jahr = 1 To temp_ND
            Print(datei_Nr, "Jahr: " & Jahr & vbNewLine)
            Print(datei_Nr, "####################################################################" & vbNewLine)
            ' The label "Spurrinnentiefe [mm]: " is 22 characters long, which is why the value
            ' begins at column 23.
            Print(datei_Nr, "Spurrinnentiefe [mm]: " & StringFixLenght(12, Str2Val(temp_SPP_Daten_Verschiebung_plastisch_Kn(0, Jahr, 2)).ToString("0.00000E+00")) & vbNewLine)
            Print(datei_Nr, "|Kn.-Nr.   |Versch. hor.|Versch. ver.|" & vbNewLine)
            For Kn = 1 To temp_SPP_KoordKn(0, 0)
                Print(datei_Nr, "|" & StringFixLenght(10, Kn) & "|" &
                      StringFixLenght(12, Str2Val(temp_SPP_Daten_Verschiebung_plastisch_Kn(Kn, Jahr, 1)).ToString("0.00000E+00")) & "|" &
                      StringFixLenght(12, Str2Val(temp_SPP_Daten_Verschiebung_plastisch_Kn(Kn, Jahr, 2)).ToString("0.00000E+00")) & "|" & vbNewLine)
            Next
        Next
        ' The file is closed only after every year has been written.
        FileClose(datei_Nr)
    End Sub

#End Region

End Module
