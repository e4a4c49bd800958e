' Runs a long calculation on a background thread while the calling thread polls shared fields to
' keep a progress window current. The worker writes the status text and ADFEM_Progress and sets
' Prog_Abfrage to 2 when done. The poll loop copies these values into the window and stops on that
' flag or on a nonzero Prog_Abort, which also aborts the thread. After a normal finish the window
' is shown again as a modal report. Smaller helpers open a fixed set of data lists, read results,
' and call generation steps chosen by a string code.
Imports System.Threading
Imports MELSADEX.Mod_2
Imports MELSADEX.Mod_1
Imports AD_0.Mod_0
Imports AD_0.Mod_6

Public Class VELTEVIA
    ''' <summary>
    ''' Written by the worker and read on every poll cycle into ProgressBar1.Value, so it must stay
    ''' within the bar's Minimum..Maximum or that assignment throws.
    ''' </summary>
    Public Shared ADFEM_Progress As Integer
    Public Shared Sub VELTEVIA_start()
        'Fortschrittsseite Laden
        '=======================
        Dim Fortschritt As New F_VELTEVIA_Status_
        Date_Begin = Date.Now
        Date_Ende = Date.Now
        Fortschritt.Time_Beginn.Text = Date.Now.ToShortTimeString
        ' Both dates were just set to Now, so the duration starts at 0.
        Fortschritt.Time_Dauer.Text = CStr(DateDiff(DateInterval.Minute, Date_Ende, Date_Begin))
        Fortschritt.Button_OK.Enabled = False
        Fortschritt.ProgressBar1.Value = 0
        Fortschritt.Status.Text = "0"
        Fortschritt.Show()
        Fortschritt.Refresh()
        'Variablen Initialisieren
        '========================
        Dim Text_save As String
        ' Keeps the last text shown, so the text box is rewritten only when the worker has changed
        ' the status string.
        Text_save = ADFEM_txt_statusbox
        ' Both flags are reset before the thread starts; a 2 left in Prog_Abfrage from an earlier
        ' run would end the poll loop at once.
        Prog_Abort = 0
        Prog_Abfrage = 0
        'Berechnung als Thread starten
        '=============================
        Dim thrStart As New Thread(AddressOf VELTEVIA_Berechnung_thread)
        ' As a background thread it does not keep the process alive if the application exits
        ' during a run.
        thrStart.IsBackground = True
        thrStart.Start()
        'Warten bis Berechnung beendet ist
        '=================================
        Do While Prog_Abort = 0 ' Befehl, um Aktuelle Berechnung abzubrechen
            If Text_save <> ADFEM_txt_statusbox Then
                Fortschritt.TextBox1.Text = ADFEM_txt_statusbox
                Fortschritt.TextBox1.ScrollToCaret()
                Fortschritt.TextBox1.Refresh()
                Text_save = ADFEM_txt_statusbox
            End If
            Fortschritt.ProgressBar1.Value = ADFEM_Progress
            Fortschritt.Status.Text = CStr(ADFEM_Progress)
            Fortschritt.ProgressBar1.Refresh()
            Fortschritt.Status.Refresh()
            Date_Ende = Date.Now
            Fortschritt.Time_Dauer.Text = CStr(DateDiff(DateInterval.Minute, Date_Begin, Date_Ende))
            Fortschritt.Time_Dauer.Refresh()
            ' Pumps window messages so clicks and repaints are handled between polls; without it
            ' the window would not respond while the loop runs on this thread.
            System.Windows.Forms.Application.DoEvents()
            ' A status window closed by its title bar cancels as its button does.
            If Fortschritt.IsDisposed Then Prog_Abort = 1 : Exit Do
            ' The worker sets 2 as its last step; the final text and end time are copied, and OK
            ' is enabled before leaving the loop.
            If Prog_Abfrage = 2 Then
                Prog_Abfrage = 0
                Fortschritt.TextBox1.Text = ADFEM_txt_statusbox
                Date_Ende = Date.Now
                Fortschritt.Time_Ende.Text = Date.Now.ToShortTimeString
                Fortschritt.Time_Dauer.Text = DateDiff(DateInterval.Minute, Date_Begin, Date_Ende).ToString
                Fortschritt.Button_OK.Enabled = True
                Exit Do
            End If
        Loop
        If Prog_Abort <> 0 Then
            ' Join waits until the aborted thread has really stopped before its objects are
            ' collected and the window is closed.
            If thrStart.IsAlive Then thrStart.Abort() : thrStart.Join()
            ' The files the aborted thread left open are closed by their finalizers, so that the
            ' next calculation can open them again.
            GC.Collect() : GC.WaitForPendingFinalizers()
            Fortschritt.Close()
            Exit Sub
        End If
        'Report Form öffnen
        '==================
        Prog_Abfrage = 0
        ' ShowDialog throws on a form that is already visible, so the window is hidden first and
        ' then reopened modally for the report.
        Fortschritt.Hide()
        Fortschritt.Refresh()
        Fortschritt.ShowDialog()
        ' Setting Prog_Abfrage is the worker's last statement, so the thread has normally finished
        ' by now; Abort only covers one that is still alive.
        If thrStart.IsAlive Then thrStart.Abort()
    End Sub
    ''' <summary>
    ''' Prog_Abort is checked only between stages, so a cancel takes effect at the next check unless
    ''' the caller aborts the thread. An early Exit Sub skips setting Prog_Abfrage to 2, so the
    ''' caller's loop can then end only through Prog_Abort.
    ''' </summary>
    Public Shared Sub VELTEVIA_Berechnung_thread()
        Pa(83) = 0      '=0 ohne cuda Bibliothek,  >0 bit bis zu 15 GPUs
        Pa(62) = 1      'Enlesetyp
        Pa(63) = 3      'Bandbreiten optimieren
        Pa(84) = 0      'MA Klassen Untermodell
        Pa(73) = 1      'Nichtlineare V allgemein
        ' Plain assignment starts the status text afresh for this run, and later stages append to
        ' it.
        ADFEM_txt_statusbox = "1- Daten enlesen" & vbCrLf
        ADFEM_Progress = 0
        If Prog_Abort = 1 Then Exit Sub
        Call Block_A.A01(2)
        Pa(63) = 3
        Call Block_C.C09()
        Call Block_C.C01()   'Max und Min K Ermitteln
        Call Block_C.C02()
        Call Block_C.C03()
        Call Block_C.C04()
        Call Block_C.C05()      'berechnung AU_V(i,l,Kpl)
        Call Block_C.C06()     'ADINA Kp verschieben um -1
        Call Block_C.C07()
        Call Block_C.C08()
        Dim Kpl As Integer
        Kpl = 1
        If Pa(62) = 1 Then Block_D.D00_1(Kpl) 'Dateien auf Festplatte erstellen
        ' Pa(62) is set to 1 above, so this line and the Pa(62) > 1 branch below run only if a
        ' called routine changes it.
        If Pa(62) > 1 Then Stop
        ' The three Ifs below are tested one after another, not as alternatives. If D02 leaves
        ' Prozess(1) at -2, the stress stage also runs in the same pass.
        Prozess(1) = -4
        'Prozess 1 (21-10-17)
        '--------------------
        ADFEM_txt_statusbox &= "2- Berechnung der Steifigkeitsmatrizen" & vbCrLf
        ADFEM_Progress = 0
        If Prog_Abort = 1 Then Exit Sub
        Call Block_D.D01()
        If Prozess(1) = -1 Then
            'Prozess 2
            '---------
            ADFEM_txt_statusbox &= "3- Berechnung der Verschiebungen" & vbCrLf
            ADFEM_Progress = 0
            If Prog_Abort = 1 Then Exit Sub
            Call Block_D.D02()
        End If
        If Prozess(1) = -2 Then
            'Prozess 3 (21-10-17)
            '--------------------
            ADFEM_txt_statusbox &= "4- Berechnung der Spannungen" & vbCrLf
            ADFEM_Progress = 0
            If Prog_Abort = 1 Then Exit Sub
            ' Setting 3 before D03 means the -3 branch runs only if D03 itself leaves Prozess(1)
            ' at -3.
            Prozess(1) = 3
            Call Block_D.D03()
        End If
        If Prozess(1) = -3 Then
            If Pa(62) = 1 Then
                Kpl = 3     'Kpl Loop ++
                If Pa(62) = 1 Then Block_D.D00_1(Kpl) 'Loop schliessen und Dateien auf Festplatte
            End If
            If Pa(62) > 1 Then
                Kpl = 2     'Kpl Loop ++
                ' Kpl was just set to 2, so this block is skipped and only the Kpl = 2 reset below
                ' runs.
                If Kpl = 1 Then
                    Status(2) = 0
                    Status(7) = 0
                    Status(8) = 0
                    Prozess(1) = -1
                End If
                If Kpl = 2 Then
                    Status(1) = 0
                    Status(2) = 0
                    Status(7) = 0
                    Status(8) = 0
                    Prozess(1) = -4
                End If
            End If
        End If  'Prozess(1) = -3
        ' Tells the polling loop in VELTEVIA_start that the run is finished.
        Prog_Abfrage = 2
    End Sub
    ''' <summary>
    ''' Opens the lists 26, 7, 1, 2, 8, 11, 13, 14 and 15 of the same path and name, one call each,
    ''' in that order.
    ''' </summary>
    Public Shared Sub VELTEVIA_oeffnen()
        Dim Liste As Integer
        Liste = 26
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 7
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 1
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 2
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 8
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 11
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 13
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 14
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
        Liste = 15
        DAT_Main.DAT_oeffnen(Dat_Pfad, Dat_Name, Liste)
    End Sub
    ''' <summary>
    ''' With abfrage = 0, E02 is first called with component -101, and ANA_V_XYZ is rebuilt before
    ''' the requested component is read. For each row i and each of the 8 entries j, node k =
    ''' |ElPar(i, 3 + j)| gets three values from KnVKo at column 3 + UK(101..103, 1). For example,
    ''' UK(101, 1) = 2 takes column 5. Nodes with SKn(k) = 0 get 0. A node met in several rows is
    ''' simply written again. ReDim discards the previous array contents.
    ''' </summary>
    Public Shared Sub VELTEVIA_BE_Einlesen(ByRef no As Integer, Kompo As Integer, ByRef KpMin() As Double, ByRef KpMax() As Double, abfrage As Integer)
        If abfrage = 0 Then
            Call Block_E.E02(no, -101, KpMin, KpMax)
            Dim NKP As Integer
            NKP = Pa(1)     'Anzahl Knoten
            ReDim ANA_V_XYZ(Pa(5), 3)
            Dim i, j, k, st As Integer
            For i = 1 To NKP
                For j = 1 To 8
                    k = Math.Abs(ElPar(i, 3 + j))
                    st = UK(Math.Abs(101), 1)
                    If SKn(k) <> 0 Then
                        ANA_V_XYZ(k, 1) = KnVKo(k, 3 + st)
                    Else
                        ANA_V_XYZ(k, 1) = 0
                    End If
                    st = UK(Math.Abs(102), 1)
                    If SKn(k) <> 0 Then
                        ANA_V_XYZ(k, 2) = KnVKo(k, 3 + st)
                    Else
                        ANA_V_XYZ(k, 2) = 0
                    End If
                    st = UK(Math.Abs(103), 1)
                    If SKn(k) <> 0 Then
                        ANA_V_XYZ(k, 3) = KnVKo(k, 3 + st)
                    Else
                        ANA_V_XYZ(k, 3) = 0
                    End If
                Next j
            Next i
        End If
        Call Block_E.E02(no, Kompo, KpMin, KpMax)
    End Sub
    ''' <summary>
    ''' Calls the two list-setup routines in fixed order: first the one that takes the path and
    ''' name, then the one without arguments.
    ''' </summary>
    Public Shared Sub VELTEVIA_DAT_Belegung()
        Call DAT_Belegung.ADFEM_Dat_Belegung(Dat_Pfad, Dat_Name)
        Call DAT_Belegung.ADFEM_Dat_Def_Kompo()
    End Sub
    ''' <summary>
    ''' Each code is compared exactly and case-sensitively in its own If, so an unknown code does
    ''' nothing. Typ is used only by A01, A02, G00_7 and G00_8.
    ''' </summary>
    Public Shared Sub ADFEM_3D_Gen(ByVal index As String, ByVal Typ As Integer)
        If index = "A01" Then Call Block_A.A01(Typ)
        If index = "A02" Then Call Block_A.A02(Typ)
        If index = "C09" Then Call Block_C.C09()
        If index = "C01" Then Call Block_C.C01()
        If index = "C02" Then Call Block_C.C02()
        If index = "C03" Then Call Block_C.C03()
        If index = "C04" Then Call Block_C.C04()
        If index = "C05" Then Call Block_C.C05()
        If index = "C06" Then Call Block_C.C06()
        If index = "C07" Then Call Block_C.C07()
        If index = "G00" Then Call Block_G.G00()
        If index = "G00_7" Then Call Block_G.G00_7(Typ)
        If index = "G00_8" Then Call Block_G.G00_8(Typ)
        If index = "G08" Then Call Block_G.G08()
        If index = "G08_2" Then Call Block_G.G08_2()
        If index = "G08_4" Then Call Block_G.G08_4()
        If index = "G10" Then Call Block_G.G10()
        If index = "G11" Then Call Block_G.G11()
        If index = "G12" Then Call Block_G.G12()
        If index = "G16" Then Call Block_G.G16()
        If index = "G17" Then Call Block_G.G17()
    End Sub
End Class
