' Runs a batch of pavement calculations over the rows held in PMS_EinDaten and shows and stores
' one result row per input row. AD_PMS_Berechnungen_start opens the material database, loads the
' distribution tables and asks for a cold-history entry. It then writes fixed values into the
' shared parameter arrays, sizes PMS_AusDaten and dispatches on Prog_Ber_Methode to one of three
' runners. Each runner shows a progress form and starts a background worker. It polls the shared
' PMS_Progress and Prog_Abort until the worker ends, then copies PMS_AusDaten into the result
' grid, colours the first cell of each row and saves the results. The remaining routines build
' layer structures, class distributions and month/temperature assignments through module-level
' arrays, so the start routine must run first.
Imports System.IO
Imports System.Threading
Imports AD_0
Imports AD_1
Imports AD_DatVerw
Imports AD_KuV
Imports AD_KuV.AD_KuV_main
Imports DALRODOR
Imports DALRODOR.DALRODOR_SModul
Imports AD_Modell
#Disable Warning IDE1006 ' Benennungsstile
Module AD_PMS_Asphalt_Ber

    ''' <summary>
    ''' Does nothing when the input grid has no rows. temp_Error comes back above zero when the
    ''' database cannot be opened, and as 1 when the cold-history dialog is not confirmed; in both
    ''' cases no calculation starts.
    ''' </summary>
    Public Sub AD_PMS_Berechnungen_start(ByRef temp_Error As Integer, ByRef F_PMS_Main As F_PMS_Asphalt_main_)
        Dim F_PMS_ALK As New F_PMS_ALK_Auswahl_
        Dim i As Object
        If F_PMS_Main.DataGrid_EinDaten_PMS.RowCount <> 0 Then
            F_PMS_Main.DataGrid_EinDaten_PMS.CurrentCell = F_PMS_Main.DataGrid_EinDaten_PMS.Rows(0).Cells(0)
            ' The database name is read from slot 8 before the other Prog_Para_RDO_RSO slots are
            ' overwritten below; slot 8 is not among the overwritten ones.
            MDB_Name = Prog_Para_RDO_RSO(8)
            MDB_oeffnen(1, MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Error)
            If temp_Error > 0 Then Exit Sub

            'Kurzverteilung einlesen
            KuV_Verteilung_ALK_einlesen()
            KuV_Verteilung_TOF_einlesen()

            F_PMS_ALK.ComboBox_ALK.Items.Clear()
            ' H_ALK(0, 0, 0) holds the entry count and entries sit at rows 1..count, so combo
            ' position 0 corresponds to H_ALK row 1.
            For i = 1 To H_ALK(0, 0, 0)
                F_PMS_ALK.ComboBox_ALK.Items.Add(H_ALK(i, 0, 0))
            Next i

            '*** Auswahl der Kältehistorie
            Prog_Abfrage = 0
            ' Prog_Abfrage is cleared first so that a 1 left over from an earlier dialog cannot
            ' count as confirmation; only the value 1 set during this dialog lets the run
            ' continue.
            F_PMS_ALK.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
            Prog_Para_BerOpt(5) = F_PMS_ALK.ComboBox_ALK.SelectedItem
            ' Stores the 1-based H_ALK row of the choice, for example combo position 2 gives row
            ' 3.
            Prog_Para_BerOpt(6) = F_PMS_ALK.ComboBox_ALK.SelectedIndex + 1
            F_PMS_ALK.Close()

            'PMS Zahnmodell
            Prog_Para_KontaktSp(1) = 1        'PMS-Modell
            Prog_Para_KontaktSp(2) = 150      'Reifenbreite
            Prog_Modell_Para_SubSchichten(1) = 10            'Max. Elementbreite
            Prog_Modell_Para_SubSchichten(2) = 10            'Max. Anzahl Elemente je Schicht
            Prog_Modell_Para_SubSchichten(3) = 20            'Min. Elementbreite
            Prog_Modell_Para_SubSchichten(4) = 0             'k                = Zahnverkantung Reifenmodell
            Prog_Modell_Para_SubSchichten(5) = 0             'f_S              = Seitenkraftbeiwert fs 
            Prog_Modell_Para_SubSchichten(6) = 0             'f_BES/L_km

            'Berechnungsoptionen
            Prog_Para_BerOpt(1) = 2          '1c /2c /3c /1f /2f /3f
            Prog_Para_BerOpt(2) = 1          'Arbeit / -1: nT
            ' Slots 3 and 4 are cleared here and are set per input row by the RDO_Q worker when it
            ' finds the matching temperature entry.
            Prog_Para_BerOpt(3) = Nothing    'Proz. Temperaturlage
            Prog_Para_BerOpt(4) = Nothing    'Zeile in ´Matrix der Temperaturen
            Prog_Para_BerOpt(7) = 0          'Pruef_f_Stz
            Prog_Para_BerOpt(8) = 10         'Anz Laengsmerkmale
            Prog_Para_BerOpt(9) = 1
            Prog_Para_BerOpt(10) = 0         'Anz Sub-MatPar
            Prog_Para_BerOpt(11) = 0         'Anz Sub-METH
            Prog_Para_BerOpt(12) = 9.81      'Erdbeschleunigung
            Prog_Para_BerOpt(13) = 1     'Mikroschlupf
            Prog_Para_BerOpt(14) = 0         'Schlupf f. Berechnung
            Prog_Para_BerOpt(15) = 0         'Bremseingriff BC / Ro

            'Grunddaten "Rechne RDO / RSO"
            Prog_Para_RDO_RSO(1) = 1         'Auswahl Berechnung Hauptgruppe
            Prog_Para_RDO_RSO(3) = 1.5       'Faktor Unterkonstruktion
            Prog_Para_RDO_RSO(4) = 3.0       'Faktor Frost-oberhalb / Boden-oberhalb
            Prog_Para_RDO_RSO(5) = 2.5       'Faktor Bodenreaktion im Verhaeltnis zum Unterbau
            Prog_Para_RDO_RSO(6) = 100       'Anz. St. Widerstand
            Prog_Para_RDO_RSO(7) = 10        'Abstand St. Wid.
            ' The value 10 written just above is kept unless the sub-method is 1, which makes it
            ' 100. The probabilistic runner later overwrites this slot with the value typed into
            ' its dialog.
            If Prog_Ber_Methode(1) = 1 Then Prog_Para_RDO_RSO(7) = 100        'Abstand St. Wid.
            If Prog_Ber_Methode(1) = 2 Then Prog_Para_RDO_RSO(7) = 10        'Abstand St. Wid.
            Prog_Para_RDO_RSO(9) = 2         'Klassifizierung Knoten Untergrund Sb < 45 MN/m3

            ' Result layout: row 0 column 0 holds the count and rows 1..count hold one result
            ' each. Methods 1 and 2 use columns 0..11 and method 3 uses columns 0..52. For any
            ' other method the previous array is not reallocated.
            If Prog_Ber_Methode(0) = 1 Or Prog_Ber_Methode(0) = 2 Then
                PMS_AusDaten = New Object(PMS_EinDaten(0, 0), 11) {}
            End If
            If Prog_Ber_Methode(0) = 3 Then
                PMS_AusDaten = New Object(PMS_EinDaten(0, 0), 52) {}
            End If
            PMS_AusDaten(0, 0) = PMS_EinDaten(0, 0)

            ' Only method 2 dispatches here, to the deterministic (sub-method 1) or probabilistic
            ' (sub-method 2) runner. Method 1 sizes the result array but starts no run in this
            ' routine.
            Select Case Prog_Ber_Methode(0)
                Case 2
                    Select Case Prog_Ber_Methode(1)
                        Case 1
                            AD_PMS_Berechnung_det(F_PMS_Main)
                        Case 2
                            AD_PMS_Berechnung_prob(F_PMS_Main)
                    End Select
            End Select
            ' Method 3 runs the Q runner whatever the sub-method is.
            If Prog_Ber_Methode(0) = 3 Then
                AD_PMS_Berechnung_Asphalt_Q_det(F_PMS_Main)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Deterministic runner: shows the progress form, runs AD_PMS_Berechnung_thread in the
    ''' background, then transfers columns 1..10 of PMS_AusDaten to the grid and saves them with
    ''' mode 1.
    ''' </summary>
    Sub AD_PMS_Berechnung_det(ByRef F_PMS_Main As F_PMS_Asphalt_main_)
        Dim F_Progress_Thread As Thread
        Dim StartDateTime, TimeNow As DateTime
        Dim progress_Text As String
        Dim F_Progress As New F_AD_Progress_mitText_

        StartDateTime = DateTime.Now
        TimeNow = DateTime.Now

        F_Progress.Time_Beginn.Text = DateTime.Now.ToShortTimeString
        ' DateDiff in whole minutes, so this shows 0 at start and the elapsed minutes as the loop
        ' below updates it.
        F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, StartDateTime, TimeNow)
        F_Progress.ProgressBar.Value = 0
        PMS_Progress = 0
        F_Progress.Status.Text = "0"
        F_Progress.Show()

        progress_Text = ""
        ' Prog_SPN_index 1 selects German text and 2 selects English; any other value leaves the
        ' status box empty.
        Select Case Prog_SPN_index
            Case 1
                progress_Text = "PMS Berechnung gestartet!" + vbCrLf + "Anzahl: " & PMS_EinDaten(0, 0)
            Case 2
                progress_Text = "Calculations in process!" + vbCrLf + "Count: " & PMS_EinDaten(0, 0)
        End Select
        F_Progress.TextBox_Status.Text = progress_Text
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.TextBox_Status.Refresh()

        ' Lets the progress form paint before the worker starts and the polling loop takes over
        ' the UI thread.
        System.Windows.Forms.Application.DoEvents()
        ' Reset so that an abort request from an earlier run does not stop this one at once. If
        ' anything sets it to 1 while the loop runs, the worker thread is aborted.
        Prog_Abort = 0

        F_Progress_Thread = New Thread(AddressOf AD_PMS_Berechnung_thread)
        F_Progress_Thread.IsBackground = True
        ' IsBackground lets the process end even if the worker is still running.
        F_Progress_Thread.Start()
        ' The UI thread stays in this loop until the worker ends. PMS_Progress, written by the
        ' worker as a percentage, drives the bar. DoEvents keeps the forms responsive, which is
        ' how an abort request can arrive.
        Do
            F_Progress.ProgressBar.Value = PMS_Progress
            F_Progress.Status.Text = Math.Round(PMS_Progress, 0)
            TimeNow = DateTime.Now
            F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, StartDateTime, TimeNow)
            System.Windows.Forms.Application.DoEvents()
            If Prog_Abort = 1 Then
                F_Progress_Thread.Abort()
            End If
        Loop While F_Progress_Thread.IsAlive

        ' One grid row per result. Array columns 1..10 go to grid cells 0..9, and column 11 is
        ' used only as the failure flag below.
        F_PMS_Main.DataGrid_ErgDaten_PMS.RowCount = PMS_AusDaten(0, 0)
        F_PMS_Main.DataGrid_ErgDaten_PMS.Columns(4).HeaderText = "Erm.-Status"
        For m = 1 To PMS_AusDaten(0, 0)
            For f = 1 To 10
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(f - 1).Value = PMS_AusDaten(m, f)
            Next f
            ' A flag of 1 in column 11 colours the row's first cell red and takes precedence over
            ' the yellow test.
            If PMS_AusDaten(m, 11) = 1 Then
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.Red
                ' Otherwise column 4 empty, zero or at least 100 is flagged yellow. Or does not
                ' short-circuit, so all three comparisons are evaluated.
            ElseIf PMS_AusDaten(m, 4) = Nothing Or
                PMS_AusDaten(m, 4) = 0 Or
                PMS_AusDaten(m, 4) >= 100 Then
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.Yellow
            Else
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.White
            End If

        Next m

        ' The last argument tells the saver which runner produced the data: 1 here, 2 in the
        ' probabilistic runner.
        QUADAVAN_DV.PMS_AusDaten_speichern(1, PMS_Name, PMS_AusDaten, 1)

        F_Progress.Close()
        ' The main form's own progress bar is cleared here, separately from the progress form that
        ' was just closed.
        F_PMS_Main.ProgressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' Probabilistic runner: first asks for the failure value and the two class counts. If that
    ''' dialog is not confirmed, no worker runs and nothing is saved, but the unshown progress form
    ''' is still closed and the main bar is reset.
    ''' </summary>
    Sub AD_PMS_Berechnung_prob(ByRef F_PMS_Main As F_PMS_Asphalt_main_)
        Dim F_Progress_Thread As Thread
        Dim StartDateTime, TimeNow As DateTime
        Dim progress_Text As String
        Dim F_Progress As New F_AD_Progress_mitText_
        Dim F_PMS_ParaProb As New F_PMS_ParaProb_

        Dim PMS_Func_control_Ausf As Integer
        Dim PMS_Klassen_Anz_Steif As Integer
        Dim PMS_Klassen_Anz_Ermued As Integer

        '*** Auswahl Parameter
        Prog_Abfrage = 0
        F_PMS_ParaProb.ShowDialog()
        If Prog_Abfrage = 1 Then
            ' The text box content is converted implicitly to Integer, so it must hold a number.
            PMS_Func_control_Ausf = F_PMS_ParaProb.TextBox_AusfW.Text
            ' This replaces the distance value set by the start routine, so the probabilistic
            ' worker uses the typed value.
            Prog_Para_RDO_RSO(7) = PMS_Func_control_Ausf
            PMS_Klassen_Anz_Steif = F_PMS_ParaProb.ComboBox_AnzKlSteif.SelectedItem
            ' The two class counts are passed to the worker through PMS_KlAnz slots 1 and 2, not
            ' as arguments.
            PMS_KlAnz(1) = PMS_Klassen_Anz_Steif
            PMS_Klassen_Anz_Ermued = F_PMS_ParaProb.ComboBox_AnzKlErm.SelectedItem
            PMS_KlAnz(2) = PMS_Klassen_Anz_Ermued
            F_PMS_ParaProb.Close()

            StartDateTime = DateTime.Now
            TimeNow = DateTime.Now

            F_Progress.Time_Beginn.Text = DateTime.Now.ToShortTimeString
            F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, StartDateTime, TimeNow)
            F_Progress.ProgressBar.Value = 0
            PMS_Progress = 0
            F_Progress.Status.Text = "0"
            F_Progress.Show()

            progress_Text = ""
            Select Case Prog_SPN_index
                Case 1
                    progress_Text = "PMS Berechnung gestartet!" + vbCrLf + "Anzahl: " & PMS_EinDaten(0, 0)
                Case 2
                    progress_Text = "Calculations in process!" + vbCrLf + "Count: " & PMS_EinDaten(0, 0)
            End Select
            F_Progress.TextBox_Status.Text = progress_Text
            F_Progress.TextBox_Status.ScrollToCaret()
            F_Progress.TextBox_Status.Refresh()

            System.Windows.Forms.Application.DoEvents()
            Prog_Abort = 0

            F_Progress_Thread = New Thread(AddressOf AD_PMS_Berechnung_prob_thread)
            F_Progress_Thread.IsBackground = True
            F_Progress_Thread.Start()
            Do
                F_Progress.ProgressBar.Value = PMS_Progress
                F_Progress.Status.Text = Math.Round(PMS_Progress, 0)
                TimeNow = DateTime.Now
                F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, StartDateTime, TimeNow)
                System.Windows.Forms.Application.DoEvents()
                If Prog_Abort = 1 Then
                    F_Progress_Thread.Abort()
                End If
            Loop While F_Progress_Thread.IsAlive

            F_PMS_Main.DataGrid_ErgDaten_PMS.RowCount = PMS_AusDaten(0, 0)
            ' Same transfer and colouring as the deterministic runner; only the header text of
            ' grid column 4 differs.
            F_PMS_Main.DataGrid_ErgDaten_PMS.Columns(4).HeaderText = "Ausfall.-W."

            For m = 1 To PMS_AusDaten(0, 0)
                For f = 1 To 10
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(f - 1).Value = PMS_AusDaten(m, f)
                Next f
                If PMS_AusDaten(m, 11) = 1 Then
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.Red
                ElseIf PMS_AusDaten(m, 4) = Nothing Or
        PMS_AusDaten(m, 4) = 0 Or
        PMS_AusDaten(m, 4) >= 100 Then
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.Yellow
                Else
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.White
                End If

            Next m

            ' Mode 2 marks these results as probabilistic for the saver.
            QUADAVAN_DV.PMS_AusDaten_speichern(1, PMS_Name, PMS_AusDaten, 2)
        End If

        F_Progress.Close()
        F_PMS_Main.ProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Runner for method 3. It starts AD_PMS_Berechnung_RDO_Q_thread and copies 52 result columns
    ''' per row instead of 10.
    ''' </summary>
    Sub AD_PMS_Berechnung_Asphalt_Q_det(ByRef F_PMS_Main As F_PMS_Asphalt_main_)
        Dim F_Progress_Thread As Thread
        Dim StartDateTime, TimeNow As DateTime
        Dim progress_Text As String
        Dim F_Progress As New F_AD_Progress_mitText_

        StartDateTime = DateTime.Now
        TimeNow = DateTime.Now

        F_Progress.Time_Beginn.Text = DateTime.Now.ToShortTimeString
        F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, StartDateTime, TimeNow)
        F_Progress.ProgressBar.Value = 0
        PMS_Progress = 0
        F_Progress.Status.Text = "0"
        F_Progress.Show()

        progress_Text = ""
        Select Case Prog_SPN_index
            Case 1
                progress_Text = "PMS Berechnung gestartet!" + vbCrLf + "Anzahl: " & PMS_EinDaten(0, 0)
            Case 2
                progress_Text = "Calculations in process!" + vbCrLf + "Count: " & PMS_EinDaten(0, 0)
        End Select
        F_Progress.TextBox_Status.Text = progress_Text
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.TextBox_Status.Refresh()

        System.Windows.Forms.Application.DoEvents()
        Prog_Abort = 0

        F_Progress_Thread = New Thread(AddressOf AD_PMS_Berechnung_RDO_Q_thread)
        F_Progress_Thread.IsBackground = True
        F_Progress_Thread.Start()
        Do
            F_Progress.ProgressBar.Value = PMS_Progress
            F_Progress.Status.Text = Math.Round(PMS_Progress, 0)
            TimeNow = DateTime.Now
            F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, StartDateTime, TimeNow)
            System.Windows.Forms.Application.DoEvents()
            If Prog_Abort = 1 Then
                F_Progress_Thread.Abort()
            End If
        Loop While F_Progress_Thread.IsAlive

        ' Array columns 1..52 map to grid cells 0..51, matching the 0..52 allocation made by the
        ' start routine for method 3.
        F_PMS_Main.DataGrid_ErgDaten_PMS.RowCount = PMS_AusDaten(0, 0)
        For m = 1 To PMS_AusDaten(0, 0)
            For f = 1 To 52
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(f - 1).Value = PMS_AusDaten(m, f)
            Next f
            ' Column 7 is 0 when the worker's failure path handled the row. It also receives entry
            ' 1's value from index 8 on success, so the test only checks whether that column is 0.
            If PMS_AusDaten(m, 7) = 0 Then
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.Red
            Else
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(0).Style.BackColor = Color.White
            End If

        Next m

        ' Uses a separate saver for the 52-column layout.
        QUADAVAN_DV.PMS_AusDaten_RDO_Q_speichern(1, PMS_Name, PMS_AusDaten, 1)

        F_Progress.Close()
        F_PMS_Main.ProgressBar1.Value = 0

    End Sub
    ''' <summary>
    ''' Worker for method 3. It asks once for three failure limits and three factors, then builds,
    ''' calculates and evaluates one model per input row. Each row writes its results into
    ''' PMS_AusDaten and moves PMS_Progress forward.
    ''' </summary>
    Sub AD_PMS_Berechnung_RDO_Q_thread()
        Dim PMS_Anz As Integer
        Dim PMS_akt_Modell As String
        Dim PMS_akt_Modell_Pfad As String
        Dim temp_Error As Integer
        Dim F_PMS_AusFall As New F_PMS_AF_

        PMS_Anz = PMS_EinDaten(0, 0)
        ' The dialog is filled with 1100 for the three limits and with the current factors from
        ' Prog_Para_RDO_RSO slots 3..5.
        F_PMS_AusFall.TextBox_ADS_AF.Text = 1100
        F_PMS_AusFall.TextBox_ABS_AF.Text = 1100
        F_PMS_AusFall.TextBox_ASP_AF.Text = 1100
        F_PMS_AusFall.TextBox_F_SoB.Text = Prog_Para_RDO_RSO(3)
        F_PMS_AusFall.TextBox_F_HGT.Text = Prog_Para_RDO_RSO(4)
        F_PMS_AusFall.TextBox_F_Boden.Text = Prog_Para_RDO_RSO(5)
        F_PMS_AusFall.ShowDialog()
        ' Any entry that is not a number keeps its previous value, or 1100 for the limits. CInt
        ' then rounds the limits to whole numbers.
        Prog_Para_RDO_RSO(3) = AD_PMS_Zahl_lesen(F_PMS_AusFall.TextBox_F_SoB.Text, Prog_Para_RDO_RSO(3))
        Prog_Para_RDO_RSO(4) = AD_PMS_Zahl_lesen(F_PMS_AusFall.TextBox_F_HGT.Text, Prog_Para_RDO_RSO(4))
        Prog_Para_RDO_RSO(5) = AD_PMS_Zahl_lesen(F_PMS_AusFall.TextBox_F_Boden.Text, Prog_Para_RDO_RSO(5))
        RDO_Q_AF(1) = CInt(AD_PMS_Zahl_lesen(F_PMS_AusFall.TextBox_ADS_AF.Text, 1100))
        RDO_Q_AF(2) = CInt(AD_PMS_Zahl_lesen(F_PMS_AusFall.TextBox_ABS_AF.Text, 1100))
        RDO_Q_AF(3) = CInt(AD_PMS_Zahl_lesen(F_PMS_AusFall.TextBox_ASP_AF.Text, 1100))
        F_PMS_AusFall.Close()

        For i = 1 To PMS_Anz
            ' The handler is re-armed for every row, so an error in one row sends only that row to
            ' L0 and the loop continues with the next one.
            On Error GoTo L0
            PMS_akt_Modell = PMS_EinDaten(i, 1)
            ' Pads the model number to four characters, for example "7" becomes "0007" and the
            ' model name becomes PMS_Name + "_0007". Numbers with more than four characters, or an
            ' empty one, are left as they are.
            Select Case Len(PMS_akt_Modell)
                Case 1
                    PMS_akt_Modell = "000" + PMS_akt_Modell
                Case 2
                    PMS_akt_Modell = "00" + PMS_akt_Modell
                Case 3
                    PMS_akt_Modell = "0" + PMS_akt_Modell
                Case 4
                    PMS_akt_Modell = PMS_akt_Modell
            End Select
            PMS_akt_Modell = PMS_Name + "_" + PMS_akt_Modell

            'Modell bereits vorhanden ???
            PMS_akt_Modell_Pfad = Prog_Projekt_Pfad + "RDO\" + PMS_akt_Modell + "\"
            ' Any existing folder for this model is deleted with all its contents, so each row
            ' starts from an empty folder and earlier results for the same model are lost.
            If Directory.Exists(PMS_akt_Modell_Pfad) Then
                Directory.Delete(PMS_akt_Modell_Pfad, True)
            End If
            Directory.CreateDirectory(PMS_akt_Modell_Pfad)

            ' All the writers and calculation steps below find the current model through this
            ' shared name.
            Prog_RDO_RSO_Name = PMS_akt_Modell

            'Kaufbau NEU
            AD_PMS_Berechnung_KAufbau(i, Prog_Aufbau)
            AD_Mod_SubSModell_generieren(Prog_Aufbau, Prog_Aufbau, Prog_Modell_Para_SubSchichten)

            ' Looks for the temperature entry whose value equals column 4. If several match, the
            ' last one wins. If none match, slots 3 and 4 keep the values of the previous row, or
            ' Nothing on the first row.
            For k = 1 To H_T_ncT(0, 0, 0)
                If H_T_ncT(k, 0, 0) = PMS_EinDaten(i, 4) Then
                    Prog_Para_BerOpt(3) = H_T_ncT(k, 0, 0)
                    Prog_Para_BerOpt(4) = k
                End If
            Next k

            'Berechnungsparameter
            Prog_Para_VB(1) = PMS_EinDaten(i, 5)            'Fahrzeugklasse
            Prog_Para_VB(2) = PMS_EinDaten(i, 10)           'Beanspruchungsbreite
            Prog_Para_VB(3) = PMS_EinDaten(i, 7)            'Achslast
            Prog_Para_VB(4) = PMS_EinDaten(i, 8)            'Reifenfülldruck
            Prog_Para_VB(5) = PMS_EinDaten(i, 9)            'Geschwindigkeit m/s
            Prog_Para_VB(6) = PMS_EinDaten(i, 6) / 100
            Prog_Para_VB(7) = 0     'Restlast
            Prog_Para_VB(8) = 0     'Restfülldruck

            ' Reset for every row so that changes made during the previous row's calculation do
            ' not carry over.
            Prog_Para_BerOpt(7) = 0 'Prüfung Standzeitberechnung
            Prog_Para_BerOpt(8) = 10    'Anzahl Laengsmerkmale

            temp_Error = 0
            RDO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, temp_Error)
            RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, temp_Error, Prog_Ber_Methode)

            ' Generates the Q model and then saves its element and node lists. The save calls read
            ' RDO_Q_ElNrZuord and RDO_Q_KoordKn, which the generator fills.
            QUADAVAN_Asphalt_Q_Modell_generieren_Thread()
            RDO_A_Q_Mod_ElementListe_speichern(Prog_RDO_RSO_Name, RDO_Q_ElNrZuord)
            RDO_A_Q_Mod_KnotenListe_speichern(Prog_RDO_RSO_Name, RDO_Q_KoordKn)

            ' Slot 0 selects the failure type written together with the three limits entered
            ' above.
            RDO_Q_AF(0) = 2 'Ausfallart - 0... / 1: Modul / 2: Wärm
            RDO_A_Q_AF_speichern(Prog_RDO_RSO_Name, RDO_Q_AF)
            '**************************************************************************************************
            Dim PMS_Akt_qu As Double
            Dim PMS_Akt_qo As Double

            ' Input columns 53 and 54 hold the two values passed on, and column 52 supplies the
            ' class width.
            PMS_Akt_qu = PMS_EinDaten(i, 53)
            PMS_Akt_qo = PMS_EinDaten(i, 54)

            Dim PMS_RDO_Anz_QV As Integer
            PMS_RDO_Anz_QV = PMS_EinDaten(i, 52)
            Dim PMS_uW As Double = 0
            ' By position, this passes column 52 as the class width, 0 as the mean, column 53 as
            ' the standard deviation and column 54 as the lower probability. The result lands in
            ' RDO_Q_Gen_QV, which is saved next.
            AD_PMS_RDO_Asphalt_Q_QV_berechnen(PMS_RDO_Anz_QV, PMS_uW, PMS_Akt_qu, PMS_Akt_qo, temp_Error)
            RDO_A_Q_QV_speichern(Prog_RDO_RSO_Name, RDO_Q_Gen_QV)
            '*************************************************************************************************

            AD_PMS_ncT_Zuordnung()

            ' The following steps must keep this order. Each calculation fills shared arrays that
            ' the next save or calculation reads, for example Prog_TOF_zuord built above is
            ' written out with the temperature data.
            MDB_SModul_anpassen(temp_Error, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)

            QUADAVAN_Asphalt_Q_Ber_Beanspruchungen_Thread()
            RDO_A_Q_Beanspruch_10t_speichern(Prog_RDO_RSO_Name, RDO_Q_Daten_Ber_10t)
            RDO_A_Q_T_speichern(Prog_RDO_RSO_Name, RDO_Q_Daten_T, Prog_TOF_zuord)

            QUADAVAN_Asphalt_Q_Ber_Ermuedungsstatus_Thread()

            RDO_A_Q_Erg_ausgeben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, RDO_Q_KoordKn, Prog_Para_BerOpt, Prog_RDO_Erg, 1)

            QUADAVAN_Asphalt_Q_Ber_ErmStatus_QV_Thread()

            RDO_A_Q_Erg_ausgeben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, RDO_Q_KoordKn, Prog_Para_BerOpt, RDO_Erg_QV, 2)

            ' Holds the maximum states per entry: row 0 column 0 is the count and each entry row
            ' supplies indexes 1, 3, 4, 5 and 8.
            Dim RDO_Erg_QV_MaxSt(,) As Object = New Object(1, 8) {}
            QUADAVAN_Asphalt_Q_maxErmStatus(1, RDO_Erg_QV_MaxSt)
            PMS_AusDaten(i, 1) = PMS_EinDaten(i, 1)
            PMS_AusDaten(i, 2) = PMS_EinDaten(i, 12)
            ' Each entry takes five result columns starting at 3. For example, entry 2 fills
            ' columns 8..12.
            For pA = 1 To RDO_Erg_QV_MaxSt(0, 0)
                PMS_AusDaten(i, 3 + (5 * (pA - 1))) = RDO_Erg_QV_MaxSt(pA, 1) 'Schichtname
                PMS_AusDaten(i, 4 + (5 * (pA - 1))) = RDO_Erg_QV_MaxSt(pA, 3) 'qo [N/mm2]
                PMS_AusDaten(i, 5 + (5 * (pA - 1))) = RDO_Erg_QV_MaxSt(pA, 4) 'Ausfall [N/mm2]
                PMS_AusDaten(i, 6 + (5 * (pA - 1))) = RDO_Erg_QV_MaxSt(pA, 5) 'qU-Beton[MN/m3]
                PMS_AusDaten(i, 7 + (5 * (pA - 1))) = RDO_Erg_QV_MaxSt(pA, 8) 'Laufmeter
            Next pA
            '**************************************************************************************************
            GoTo L1
' Failure path: only the model number and a 0 in column 7 are written, and the other columns keep
' what the array already held. On Error GoTo -1 clears the active error so that the handler set at
' the top of the next row can take effect.
L0:
            'Berechnung fehlgeschlagen
            PMS_AusDaten(i, 1) = PMS_EinDaten(i, 1)
            PMS_AusDaten(i, 7) = 0
            On Error GoTo -1
L1:
            ' Percentage of rows done, for example row 3 of 12 gives 25. The polling loop shows it
            ' rounded.
            PMS_Progress = (i / PMS_Anz) * 100
        Next i
    End Sub

    ''' <summary>
    ''' Returns the parsed number, or the given default when the text does not parse.
    ''' Double.TryParse uses the current culture's number format.
    ''' </summary>
    Private Function AD_PMS_Zahl_lesen(ByVal temp_Text As String, ByVal temp_Vorgabe As Double) As Double
        Dim temp_Wert As Double
        If Double.TryParse(temp_Text, temp_Wert) Then
            Return temp_Wert
        End If
        Return temp_Vorgabe
    End Function

    ''' <summary>
    ''' Builds the class distribution in RDO_Q_Gen_QV. Row 0 holds the class count, mean, class
    ''' width, standard deviation and recomputed lower probability; row 1 holds one value per class
    ''' and a 1 at index 0. A class width of 0 gives a single class, with 0 at row 1 index 0 and no
    ''' row-0 parameters.
    ''' </summary>
    Sub AD_PMS_RDO_Asphalt_Q_QV_berechnen(ByVal temp_KlBreite As Integer, ByVal temp_MittelWert As Double, ByVal temp_St_Abw As Double, ByVal temp_UnterW As Double, ByRef temp_Error As Integer)
        Dim temp_AnzKl As Integer
        Dim temp_untGrenze As Double
        Dim temp_flaeche(1) As Double
        Dim temp_zw_ug_uw As Double

        If temp_KlBreite = 0 Then
            temp_AnzKl = 1

            'Ausgabe
            ReDim RDO_Q_Gen_QV(1, 4)
            RDO_Q_Gen_QV(0, 0) = temp_AnzKl
            RDO_Q_Gen_QV(1, 0) = 0
            Exit Sub
        End If

        'untere Grenze berechnen
        temp_zw_ug_uw = Prob_StandardNormInv(temp_UnterW)
        ' The lower bound is the mean plus the standard deviation times the value from
        ' Prob_StandardNormInv.
        temp_untGrenze = temp_MittelWert + temp_St_Abw * temp_zw_ug_uw
        ' VB Mod keeps the dividend's sign, hence the Abs. Rounding to two decimals lets values
        ' that come out as a near-full width count as an exact multiple.
        Dim TempMod As Double = Math.Abs(temp_untGrenze Mod temp_KlBreite) 'Modulo
        TempMod = Math.Round(TempMod, 2)
        If TempMod = 0 Or TempMod = temp_KlBreite Then
            ' Counts the class widths from the mean down to the lower bound, mirrors them above
            ' the mean and adds a centre class. Example: bound −7.3 and width 2 give Mod 1.3,
            ' Round −7, −7 \ 2 = −3, so 2 × (3 + 1) + 1 = 9 classes. A bound of exactly −8 gives 2
            ' × 4 + 1 = 9 as well.
            temp_AnzKl = 2 * (Math.Abs(Math.Round(temp_untGrenze) \ temp_KlBreite))
        Else
            temp_AnzKl = 2 * (Math.Abs(Math.Round(temp_untGrenze) \ temp_KlBreite) + 1)
        End If

        temp_AnzKl = temp_AnzKl + 1

        ' Moves the lower bound onto the class grid. In the example above it becomes mean − 4 × 2
        ' = mean − 8. The probability for that edge is then recomputed with Prob_StandardNormVert
        ' and rounded to 10 decimals.
        temp_untGrenze = temp_MittelWert - (temp_AnzKl - 1) / 2 * temp_KlBreite
        temp_zw_ug_uw = (temp_untGrenze - temp_MittelWert) / temp_St_Abw
        temp_UnterW = Math.Round(Prob_StandardNormVert(temp_zw_ug_uw), 10)

        ReDim RDO_Q_Gen_QV(1, temp_AnzKl)

        RDO_Q_Gen_QV(0, 0) = temp_AnzKl
        RDO_Q_Gen_QV(0, 1) = temp_MittelWert
        RDO_Q_Gen_QV(0, 2) = temp_KlBreite
        RDO_Q_Gen_QV(0, 3) = temp_St_Abw
        RDO_Q_Gen_QV(0, 4) = temp_UnterW
        ' The temp_flaeche values are only copied into row 1; each class value comes from
        ' Prob_StandardNormWahr, given the lower probability, the class count and the class index.
        ReDim temp_flaeche(temp_AnzKl)
        For i = 1 To temp_AnzKl
            temp_flaeche(i) = Prob_StandardNormWahr(temp_UnterW, temp_AnzKl, i)
            RDO_Q_Gen_QV(1, i) = temp_flaeche(i)
        Next i
        RDO_Q_Gen_QV(1, 0) = 1
    End Sub

    ''' <summary>
    ''' Builds temp_Aufbau for one input row. Each row holds the number, name, material type from
    ''' MDB_Daten_Steif, thickness, cumulative bottom depth and two helper values. Input column 12
    ''' holds the layer count, and layer k's name and thickness sit at columns 12 + 3(k−1) + 1 and +
    ''' 2.
    ''' </summary>
    Sub AD_PMS_Berechnung_KAufbau(ByVal temp_akt_Ber As Integer, ByRef temp_Aufbau(,) As Object)
        '*** Anzahl der Schichten * 4
        Dim PMS_SAnz As Integer
        Dim PMS_akt_Schicht As String
        PMS_SAnz = PMS_EinDaten(temp_akt_Ber, 12)
        ' Reads the name of the last given layer. For example, with 3 layers it comes from column
        ' 19.
        PMS_akt_Schicht = PMS_EinDaten(temp_akt_Ber, 12 + ((PMS_SAnz - 1) * 3 + 1))
        '*** Boden
        If PMS_akt_Schicht = "Boden_45" Or PMS_akt_Schicht = "Boden_15" Or PMS_akt_Schicht = "Boden_80" Then
            ReDim temp_Aufbau(PMS_SAnz, 7)
            temp_Aufbau(0, 0) = PMS_SAnz
            temp_Aufbau(0, 1) = PMS_SAnz
        Else
            ReDim temp_Aufbau(PMS_SAnz + 1, 7)
            temp_Aufbau(0, 0) = PMS_SAnz + 1
            temp_Aufbau(0, 1) = PMS_SAnz + 1
            PMS_SAnz = PMS_SAnz + 1
        End If

        '*** Unterkante Schicht
        Dim PMS_akt_Schicht_uK As Double = 0
        For i = 1 To PMS_SAnz
            'Nr.
            temp_Aufbau(i, 1) = i

            'Schicht
            If i < PMS_SAnz Then
                ' The type is taken from the first MDB_Daten_Steif row whose column 1 equals the
                ' name. If no row matches, the name and type stay empty.
                PMS_akt_Schicht = PMS_EinDaten(temp_akt_Ber, 12 + ((i - 1) * 3 + 1))
                For j = 1 To MDB_Daten_Steif(0, 0)
                    If MDB_Daten_Steif(j, 1) = PMS_akt_Schicht Then
                        temp_Aufbau(i, 2) = PMS_akt_Schicht
                        temp_Aufbau(i, 3) = MDB_Daten_Steif(j, 2)
                        Exit For
                    End If
                Next j
                temp_Aufbau(i, 4) = PMS_EinDaten(temp_akt_Ber, 12 + ((i - 1) * 3 + 2))
                ' Running sum of thicknesses, for example 4, 8 and 20 give bottoms at 4, 12 and
                ' 32.
                PMS_akt_Schicht_uK = PMS_akt_Schicht_uK + temp_Aufbau(i, 4)
                temp_Aufbau(i, 5) = PMS_akt_Schicht_uK
            End If

            ' The bottom row gets a name and type but no thickness or depth. An empty name there
            ' defaults to "Boden_45".
            If i = PMS_SAnz Then
                PMS_akt_Schicht = PMS_EinDaten(temp_akt_Ber, 12 + ((i - 1) * 3 + 1))
                If PMS_akt_Schicht = "" Then
                    PMS_akt_Schicht = "Boden_45"
                End If
                For j = 1 To MDB_Daten_Steif(0, 0)
                    If MDB_Daten_Steif(j, 1) = PMS_akt_Schicht Then
                        temp_Aufbau(i, 2) = PMS_akt_Schicht
                        temp_Aufbau(i, 3) = MDB_Daten_Steif(j, 2)
                        Exit For
                    End If
                Next j

                'Mat_slope
                temp_Aufbau(i, 7) = 0.5
            End If
        Next i

        'Feste Hilfswerte der Schichten
        PMS_SAnz = temp_Aufbau(0, 0)
        For i = 1 To PMS_SAnz - 1

            '******************************************
            'Boden je nach UK-Schicht
            If (temp_Aufbau(i, 3) = "ADS" Or temp_Aufbau(i, 3) = "ABS" Or temp_Aufbau(i, 3) = "ATS") And
        (temp_Aufbau(i + 1, 3) = "ADS" Or temp_Aufbau(i + 1, 3) = "ABS" Or temp_Aufbau(i + 1, 3) = "ATS") Then
                temp_Aufbau(i, 6) = 0
            Else
                temp_Aufbau(i, 6) = 1000
            End If

            'Mat_slope
            If temp_Aufbau(i, 3) = "ADS" Or temp_Aufbau(i, 3) = "ABS" Or temp_Aufbau(i, 3) = "ATS" Then
                temp_Aufbau(i, 7) = 0.35
            End If
            If temp_Aufbau(i, 3) = "FSS" Or temp_Aufbau(i, 3) = "ToB" Then
                temp_Aufbau(i, 7) = 0.5
            End If
            If temp_Aufbau(i, 3) = "HGT" Then
                temp_Aufbau(i, 7) = 0.25
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Sets up calculation points for one input row. The layer count comes from column 49, and the
    ''' layer with that number is searched from the bottom of Prog_Aufbau upward. If its type is
    ''' ADS, ABS or ATS, one point labelled "ASP" is placed at that layer's bottom depth; otherwise
    ''' the point count is 0.
    ''' </summary>
    Sub AD_PMS_Berechnung_NP(ByVal temp_akt_Ber As Integer, ByRef temp_BerPunkte(,) As Object)
        '*** Anzahl der Schichten * 4
        Dim PMS_SAnz As Integer
        Dim PMS_akt_Schicht As String
        Dim PMS_Solver_uK As Integer
        Dim PMS_solver_Typ As String

        PMS_SAnz = PMS_EinDaten(temp_akt_Ber, 49)
        PMS_akt_Schicht = PMS_EinDaten(temp_akt_Ber, 12 + ((PMS_SAnz - 1) * 3 + 1))
        PMS_Solver_uK = 0
        ' Checks rows count, count−1, …, 1, so the lowest row with a matching name wins.
        For i = 0 To Prog_Aufbau(0, 0) - 1
            If Prog_Aufbau(Prog_Aufbau(0, 0) - i, 2) = PMS_akt_Schicht Then
                PMS_Solver_uK = Prog_Aufbau(0, 0) - i
                Exit For
            End If
        Next i
        PMS_solver_Typ = Prog_Aufbau(PMS_Solver_uK, 3)

        If PMS_solver_Typ = "ADS" Or PMS_solver_Typ = "ABS" Or PMS_solver_Typ = "ATS" Then
            ReDim temp_BerPunkte(1, 5)
            temp_BerPunkte(0, 0) = 1
            temp_BerPunkte(0, 1) = 0
            temp_BerPunkte(0, 2) = 0
            temp_BerPunkte(1, 1) = PMS_Solver_uK
            temp_BerPunkte(1, 2) = 0
            temp_BerPunkte(1, 3) = 0
            temp_BerPunkte(1, 4) = Prog_Aufbau(PMS_Solver_uK, 5)
            temp_BerPunkte(1, 5) = "ASP"
        Else
            ReDim temp_BerPunkte(1, 5)
            temp_BerPunkte(0, 0) = 0
        End If

    End Sub
#Enable Warning IDE1006 ' Benennungsstile
    ''' <summary>
    ''' Builds Prog_TOF_zuord only when slot 2 is 1, which the start routine sets. Each of 12 months
    ''' gets every temperature step of the H_T_ncT row selected by slot 4, with month, step and step
    ''' value per entry. For example, 4 steps give 48 entries, and entry 6 is month 2, step 2.
    ''' Otherwise the array is left unchanged.
    ''' </summary>
    Sub AD_PMS_ncT_Zuordnung()
        Dim ncT_Anz_T As Integer
        Dim TOF_Anz As Integer

        If Prog_Para_BerOpt(2) = 1 Then
            'Anzahl Fahrzeuge
            ncT_Anz_T = H_T_ncT(Prog_Para_BerOpt(4), 1, 0)
            'Anzahl der Fahrzeugbewegungen
            TOF_Anz = ncT_Anz_T * 12
            ReDim Prog_TOF_zuord(TOF_Anz, 3)
            Prog_TOF_zuord(0, 0) = TOF_Anz
            'Monat     

            TOF_Anz = 0
            For i = 1 To 12
                'Temp
                For j1 = 1 To ncT_Anz_T
                    TOF_Anz = TOF_Anz + 1
                    Prog_TOF_zuord(TOF_Anz, 1) = i
                    Prog_TOF_zuord(TOF_Anz, 2) = j1
                    Prog_TOF_zuord(TOF_Anz, 3) = H_T_ncT(Prog_Para_BerOpt(4), 0, j1)
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' Converts up to 12 raw layer groups of four fields (name, thickness, count, class) into
    ''' triples of code, thickness × 10 and count, and stops at the first empty name. Index 0
    ''' receives the number of triples, and 12 × 3 fits the 0..36 array.
    ''' </summary>
    Sub AD_PMS_EinDaten_KAufbau(ByVal temp_PMS_Aufbau() As Object, ByRef temp_Dat_KAufbau() As Object)
        Dim PMS_AufbauKZ As Integer 'Variable für Schichten mit KZ >= 10 mm (PMS - Datenbank)
        ReDim temp_Dat_KAufbau(36)
        Dim PMS_Schicht As String
        Dim PMS_SDicke As Double
        Dim PMS_SAnz As Integer
        Dim Kennung_Schicht As String

        PMS_AufbauKZ = 0
        For i = 1 To 12
            'Schichtbez.
            PMS_Schicht = temp_PMS_Aufbau((i - 1) * 4 + 1)
            If PMS_Schicht = "" Then
                Exit For
            Else
                'Schichtdicke
                PMS_SDicke = Str2Val(temp_PMS_Aufbau((i - 1) * 4 + 2))
                ' Every non-empty name gets a triple. A thickness that Str2Val does not read as
                ' positive is stored as 0; otherwise for example 4.5 becomes 45, with CInt
                ' rounding half to even.
                If PMS_SDicke > 0 Then
                    PMS_SDicke = temp_PMS_Aufbau((i - 1) * 4 + 2)
                    PMS_AufbauKZ = PMS_AufbauKZ + 1
                    temp_Dat_KAufbau(((PMS_AufbauKZ - 1) * 3 + 2)) = CInt(PMS_SDicke * 10)
                Else
                    PMS_AufbauKZ = PMS_AufbauKZ + 1
                    temp_Dat_KAufbau(((PMS_AufbauKZ - 1) * 3 + 2)) = 0
                End If

                '/////////////////////////////////////////////////////
                '*** Kennung Schicht
                '/////////////////////////////////////////////////////
                PMS_Schicht = temp_PMS_Aufbau((i - 1) * 4 + 1)
                ' An empty class field counts as 1 when building the layer code.
                If temp_PMS_Aufbau((i - 1) * 4 + 4) = "" Then
                    PMS_SAnz = 1
                Else
                    PMS_SAnz = temp_PMS_Aufbau((i - 1) * 4 + 4)
                End If

                Kennung_Schicht = AD_PMS_Kennung(PMS_Schicht, PMS_SAnz)
                temp_Dat_KAufbau(((PMS_AufbauKZ - 1) * 3 + 1)) = Kennung_Schicht
                'Schichtanzahl
                PMS_SAnz = Str2Val(temp_PMS_Aufbau(((i - 1) * 4 + 3)))
                ' The count field is stored as an integer only when Str2Val reads it as positive,
                ' and as 0 otherwise.
                If PMS_SAnz > 0 Then
                    temp_Dat_KAufbau(((PMS_AufbauKZ - 1) * 3 + 3)) = CInt(temp_PMS_Aufbau((i - 1) * 4 + 3))
                Else
                    temp_Dat_KAufbau(((PMS_AufbauKZ - 1) * 3 + 3)) = 0
                End If

            End If
        Next
        temp_Dat_KAufbau(0) = PMS_AufbauKZ
    End Sub
#Disable Warning IDE1006 ' Benennungsstile
    ''' <summary>
    ''' Maps a layer abbreviation to a material code. The asphalt groups append the class, with any
    ''' value of 0 or less treated as 1, for example "AB" with class 3 gives "ADS_3". The other
    ''' groups map to fixed codes such as "UFS" to "Boden_45". An unknown abbreviation returns an
    ''' empty string. Because the names are distinct, at most one of these checks matches.
    ''' </summary>
    Function AD_PMS_Kennung(ByVal PMS_Bez As String, ByVal temp_Kl As Integer) As String
        Dim temp_rText As String = ""
        If PMS_Bez = "DB" Or
    PMS_Bez = "AB" Or
   PMS_Bez = "GA" Or
   PMS_Bez = "SMA" Or
   PMS_Bez = "ABR" Or
   PMS_Bez = "UAB" Then
            If temp_Kl > 0 Then
                temp_rText = "ADS_" & temp_Kl
            Else
                temp_rText = "ADS_1"
            End If

        End If

        If PMS_Bez = "ABB" Or
    PMS_Bez = "ARB" Then
            If temp_Kl > 0 Then
                temp_rText = "ABS_" & temp_Kl
            Else
                temp_rText = "ABS_1"
            End If

        End If

        If PMS_Bez = "TDS" Or
   PMS_Bez = "BGK" Or
   PMS_Bez = "BRK" Then
            If temp_Kl > 0 Then
                temp_rText = "ATS_" & temp_Kl
            Else
                temp_rText = "ATS_1"
            End If

        End If

        If PMS_Bez = "HGK" Or
   PMS_Bez = "HRK" Or
   PMS_Bez = "UZB" Then
            temp_rText = "HGT"
        End If

        If PMS_Bez = "UMK" Then
            temp_rText = "TS_1000"
        End If

        If PMS_Bez = "UPF" Then
            temp_rText = "TS_400"
        End If

        If PMS_Bez = "VFS" Then
            temp_rText = "VFS"
        End If

        If PMS_Bez = "GBS" Or
    PMS_Bez = "AFS" Then
            temp_rText = "STS_150"
        End If

        If PMS_Bez = "KIG" Or
    PMS_Bez = "KIS" Then
            temp_rText = "KTS_150"
        End If

        If PMS_Bez = "PKL" Or
    PMS_Bez = "GSB" Then
            temp_rText = "ToB_150"
        End If

        If PMS_Bez = "URC" Then
            temp_rText = "ToB_120"
        End If

        If PMS_Bez = "FGB" Or
   PMS_Bez = "FKI" Or
  PMS_Bez = "FRC" Then
            temp_rText = "FSS_120"
        End If

        If PMS_Bez = "UNF" Then
            temp_rText = "Boden_15"
        End If

        If PMS_Bez = "UFS" Then
            temp_rText = "Boden_45"
        End If

        If PMS_Bez = "UVF" Then
            temp_rText = "Boden_80"
        End If

        Return temp_rText
    End Function

End Module
#Enable Warning IDE1006 ' Benennungsstile
