' Runs a probabilistic asphalt pavement calculation as a fixed chain of stages: generating the
' discretised construction, master curves and fatigue data, adjusting the stiffness-modulus
' database, computing stresses and strains, computing the fatigue state, and computing the
' probability of failure. Each long stage runs on a worker thread while the UI thread polls it,
' updates a progress form and writes that stage's results through QUADAVAN_DV. The workers take no
' arguments and exchange all data through shared Prog_*, Prob_* and MDB_* variables, so every
' stage depends on arrays filled by the stages before it. Errors come back through shared flags
' such as Prog_Error, and cancellation comes through Prog_Abort. A separate routine builds a
' material table from the grid and prints.
Imports System.Threading
Imports AD_0

Module AD_RSO_Asphalt_prob_Ber
    ''' <summary>
    ''' Drives the whole calculation on the UI thread. temp_Error stays 0 on success. On failure it
    ''' receives a stage error code, and the routine jumps to ExitSub. After a normal run the
    ''' progress form stays open and shows the full step log.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Berechnung(ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_, ByRef temp_Error As Integer)
        Dim doing As String

        Dim F_Progress As New AD_0.F_AD_Progress_mitText_

        ' Resets the shared flags, because the worker stages report through them. A value left
        ' over from an earlier run would make the first poll loop abort or report an error at
        ' once.
        temp_Error = 0
        Prog_Error = 0
        Prog_Abort = 0
        Prog_Progress = 0

        F_Progress.TextBox_Status.Text = ""
        ' t1 marks the start of the run. t2 starts equal to t1, so the duration field first shows
        ' 0 minutes.
        Dim t1 As Date = Date.Now
        Dim t2 As Date = Date.Now

        F_Progress.Time_Beginn.Text = Date.Now.ToShortTimeString
        F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, t1, t2)
        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = 0

        F_Progress.Show()

        doing = ""

        Dim ThreadExample_Gen_KAufbau As Thread
        Dim ThreadExample_Gen_MasterE As Thread
        Dim ThreadExample_Gen_Erm As Thread
        Dim ThreadExample_Ber As Thread

        ' Prog_SPN_index selects the message language: 1 gives German and 2 gives English. Any
        ' other value adds no label, and only the " OK!" suffixes appear.
        Select Case Prog_SPN_index
            Case 1
                doing = "Eingangsdaten prüfen!"
            Case 2
                doing = "Check input data!"
        End Select
        ' doing holds the whole step log. Each stage appends its label, then " OK!" and a line
        ' break when it finishes, and the text box is reset to the full log each time.
        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing
        F_Progress.Refresh()
        ' Pumps pending window messages so the form repaints before the next blocking step.
        System.Windows.Forms.Application.DoEvents()


        ' In user mode 2, values typed into the material grid are copied into Prog_Aufbau before
        ' the discretisation threads read it.
        If Prog_Nutzer_Mod = 2 Then
            AD_RSO_KAufbau_AK_QDZ_abfragen(F_RSO_Asphalt)
        End If

        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Diskretisierung!"
            Case 2
                doing = doing & "Discretization!"
        End Select
        F_Progress.TextBox_Status.Text = doing
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' Stage 1 generates the discretised construction on a background thread, so the process
        ' can exit without waiting for it.
        ThreadExample_Gen_KAufbau = New Thread( _
        New ThreadStart(AddressOf AD_RSO_Asphalt_Diskretisierung.AD_RSO_Asphalt_Gen_Konstruktion))
        ThreadExample_Gen_KAufbau.IsBackground = True
        ThreadExample_Gen_KAufbau.Start()
        ' Busy-waits until the worker ends. If Prog_Abort becomes 1, the thread is aborted, the
        ' form is closed and the routine leaves, with temp_Error still 0.
        Do
            If Prog_Abort = 1 Then
                ThreadExample_Gen_KAufbau.Abort()
                F_Progress.Close()
                GoTo ExitSub
            End If
        Loop While ThreadExample_Gen_KAufbau.IsAlive
        ' The worker signals failure only through Prog_Error. All three generation stages report
        ' it with message 251.
        If Prog_Error > 0 Then
            temp_Error = Prog_Error
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(251, Prog_SPN_index)
            F_Progress.Close()
            GoTo ExitSub
        End If
        ' Writes the generated layer thicknesses and construction, but only after the thread
        ' finished without error.
        AD_DatVerw.QUADAVAN_DV.RSO_Gen_Konstruktion_ausgeben(Prog_RDO_RSO_Name, Prob_SDicke_Diskr, Prob_Gen_Aufbau)
        F_Progress.ProgressBar.Value = 25
        F_Progress.Status.Text = "25"
        System.Windows.Forms.Application.DoEvents()

        ' Element (0,0) holds the layer count, as in Prog_Aufbau (see the loop bound in
        ' AD_RSO_KAufbau_AK_QDZ_abfragen). It must be set before the master-curve stage reads
        ' Prob_Mat_Diskr.
        Prob_Mat_Diskr(0, 0) = Prog_Aufbau(0, 0)

        ThreadExample_Gen_MasterE = New Thread( _
        New ThreadStart(AddressOf AD_RSO_Asphalt_Diskretisierung.AD_RSO_Gen_MasterE_ASP))
        ThreadExample_Gen_MasterE.IsBackground = True
        ThreadExample_Gen_MasterE.Start()
        Do
            If Prog_Abort = 1 Then
                ThreadExample_Gen_MasterE.Abort()
                F_Progress.Close()
                GoTo ExitSub
            End If
        Loop While ThreadExample_Gen_MasterE.IsAlive
        If Prog_Error > 0 Then
            temp_Error = Prog_Error
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(251, Prog_SPN_index)
            F_Progress.Close()
            GoTo ExitSub
        End If
        ' Saves the generated master-curve data (Prob_Gen_Mat_MasterE) for the layer set in
        ' Prog_Aufbau.
        AD_DatVerw.QUADAVAN_DV.RSO_Gen_MasterE_ASP_ausgeben(Prog_RDO_RSO_Name, Prog_Aufbau, Prob_Gen_Mat_MasterE)
        F_Progress.ProgressBar.Value = 50
        F_Progress.Status.Text = "50"
        System.Windows.Forms.Application.DoEvents()


        ThreadExample_Gen_Erm = New Thread( _
        New ThreadStart(AddressOf AD_RSO_Asphalt_Diskretisierung.AD_RSO_Gen_Erm_ASP))
        ThreadExample_Gen_Erm.IsBackground = True
        ThreadExample_Gen_Erm.Start()

        Do
            If Prog_Abort = 1 Then
                ThreadExample_Gen_Erm.Abort()
                F_Progress.Close()
                GoTo ExitSub
            End If
        Loop While ThreadExample_Gen_Erm.IsAlive
        If Prog_Error > 0 Then
            temp_Error = Prog_Error
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(251, Prog_SPN_index)
            F_Progress.Close()
            GoTo ExitSub
        End If
        ' Saves the generated fatigue data. The stress stage later receives Prob_Gen_Mat_MasterE,
        ' and the fatigue stage receives Prob_Gen_Mat_Erm as well.
        AD_DatVerw.QUADAVAN_DV.RSO_Gen_Erm_ASP_ausgeben(Prog_RDO_RSO_Name, Prog_Aufbau, Prob_Gen_Mat_Erm)

        t2 = Date.Now
        Dim t3 As Integer = DateDiff(DateInterval.Second, t1, t2) 'Differenzzeit in Sekunden

        t2 = Date.Now
        F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, t1, t2)
        ' The bar is reset because the next stages drive it from their own progress counters,
        ' which start again from 0.
        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = 0
        F_Progress.Status.Refresh()
        F_Progress.ProgressBar.Refresh()


        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        System.Windows.Forms.Application.DoEvents()


        ' Adjusts the stiffness-modulus database synchronously on the UI thread, before
        ' Prog_SModul_MDB is handed to the stress worker. A nonzero temp_Error is reported as 232.
        DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)
        If temp_Error > 0 Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(232, Prog_SPN_index)
            F_Progress.Close()
            GoTo ExitSub
        End If

        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Berechnung der Beanspruchungen!"
            Case 2
                doing = doing & "Calculation of stresses and strains!"
        End Select

        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()


        ' The stress and strain calculation runs AD_MLT_prob on a worker. Its progress is read
        ' from AD_MLT_PROP.MLT_Prob_Progress.
        ThreadExample_Ber = New Thread( _
        New ThreadStart(AddressOf AD_RSO_Asphalt_prob_Ber_Thread))
        ThreadExample_Ber.IsBackground = True
        ThreadExample_Ber.Start()
        Do
            ' On each pass the elapsed time is recomputed, but the form is refreshed only when the
            ' shared progress is a multiple of 5. For example, 40 triggers a refresh and 42 does
            ' not, so the loop pumps messages repeatedly while the value stays at 40 and not at
            ' all between multiples.
            t2 = Date.Now
            t3 = DateDiff(DateInterval.Second, t1, t2) 'Differenzzeit in Sekunden
            'Progressbar anpassen
            If AD_MLT.AD_MLT_PROP.MLT_Prob_Progress Mod 5 = 0 Then
                t2 = Date.Now
                F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, t1, t2)
                F_Progress.ProgressBar.Value = AD_MLT.AD_MLT_PROP.MLT_Prob_Progress
                F_Progress.Status.Text = AD_MLT.AD_MLT_PROP.MLT_Prob_Progress
                F_Progress.Status.Refresh()
                F_Progress.ProgressBar.Refresh()
                System.Windows.Forms.Application.DoEvents()
            End If

            ' AD_MLT keeps its own error flag, separate from Prog_Error. Copying it into
            ' temp_Error and aborting the worker ends the loop, because IsAlive turns false.
            If AD_MLT.AD_MLT_DET.MLT_Error > 0 Then
                temp_Error = AD_MLT.AD_MLT_DET.MLT_Error
                ThreadExample_Ber.Abort()
            End If
            If Prog_Abort = 1 Then
                ThreadExample_Ber.Abort()
                GoTo ExitSub
            End If
        Loop While ThreadExample_Ber.IsAlive

        ' Only codes 230 and 231 produce a message. Any other nonzero MLT error ends the routine
        ' silently, with the code left in temp_Error.
        If temp_Error > 0 Then
            If temp_Error = 230 Then
                AD_Error.E_RDO_RSO.E_RDO_RSO_Error(230, Prog_SPN_index)
            End If
            If temp_Error = 231 Then
                AD_Error.E_RDO_RSO.E_RDO_RSO_Error(231, Prog_SPN_index)
            End If
            F_Progress.Close()
            GoTo ExitSub
        End If


        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = 0
        ' Clears the shared progress value so a later run does not start from a stale percentage.
        Prog_Progress = 0

        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()


        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Beanspruchungen speichern!"
            Case 2
                doing = doing & "Save results!"
        End Select
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        'Beanspruchungen ausgeben
        AD_DatVerw.QUADAVAN_DV.RSO_A_Beansp_ausgeben_10t(Prog_RDO_RSO_Name, Prog_Daten_Ber_HGT, Prog_Para_BerOpt, Prob_ID_KAufbau)
        ' Writes the stress results in several forms (per construction ID, the variant that also
        ' takes the temperature data, and the ID-to-layer mapping) before the general ID and point
        ' results are written.
        AD_DatVerw.QUADAVAN_DV.RSO_A_Beansp_ausgeben_10t_Kayser(Prog_RDO_RSO_Name, Prog_Daten_Ber_HGT, Prog_Para_BerOpt, Prob_ID_KAufbau, Prog_Daten_Ber_TuE)
        AD_DatVerw.QUADAVAN_DV.RSO_A_ID_KAufbau_ausgeben(Prog_RDO_RSO_Name, Prob_ID_KAufbau, Prog_Aufbau)
        ' These fixed percentages only show progress through the output calls and are not
        ' measured.
        F_Progress.ProgressBar.Value = 25
        F_Progress.Status.Text = "25"


        'Beanspruchungen ausgeben
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        AD_DatVerw.QUADAVAN_DV.RSO_A_ID_ausgeben(Prog_RDO_RSO_Name, Prog_Para_KontaktSp, Prob_ID_KAufbau, Prog_Para_BerOpt, Prog_ID)
        AD_DatVerw.QUADAVAN_DV.RSO_A_Beansp_ausgeben(Prog_RDO_RSO_Name, Prog_Daten_Ber, Prog_Para_BerOpt, Prog_BerPunkte)
        F_Progress.ProgressBar.Value = 70
        F_Progress.Status.Text = "70"
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' Writes the temperature results per construction, using both the original layer set
        ' (Prog_Aufbau) and the generated one (Prob_Gen_Aufbau).
        AD_DatVerw.QUADAVAN_DV.RSO_A_TuE_ausgeben(Prog_RDO_RSO_Name, Prog_Daten_Ber_TuE, Prob_ID_KAufbau, Prog_Para_BerOpt, Prog_TOF_zuord, Prog_Aufbau, Prob_Gen_Aufbau)


        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = ""
        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Berechnung des Ermüdungsstatus!"
            Case 2
                doing = doing & "Calculation of fatigue state!"
        End Select
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' The fatigue-state worker fills Prob_ErmStatus and Prob_ErmStatus_Norm from the stress
        ' results in Prog_Daten_Ber. Its progress is read from AD_RSO_Erm.AD_RSO_Erm_Progress.
        Dim ThreadExample_Erm As New Thread( _
        New ThreadStart(AddressOf AD_RSO_Asphalt_prob_Erm_Thread))
        ThreadExample_Erm.IsBackground = True
        ThreadExample_Erm.Start()

        Do

            t2 = Date.Now
            t3 = DateDiff(DateInterval.Second, t1, t2) 'Differenzzeit in Sekunden
            'Progressbar anpassen
            If AD_RSO_Erm.AD_RSO_Erm_Progress Mod 5 = 0 Then
                t2 = Date.Now
                F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, t1, t2)
                F_Progress.ProgressBar.Value = AD_RSO_Erm.AD_RSO_Erm_Progress
                F_Progress.Status.Text = AD_RSO_Erm.AD_RSO_Erm_Progress
                F_Progress.Status.Refresh()
                F_Progress.ProgressBar.Refresh()
                System.Windows.Forms.Application.DoEvents()
            End If

            If Prog_Abort = 1 Then
                ThreadExample_Erm.Abort()
                GoTo ExitSub
            End If
        Loop While ThreadExample_Erm.IsAlive

        ' temp_Error is always overwritten with Prog_Error here, so any error value raised by this
        ' worker decides the outcome. A nonzero value is reported as 233.
        temp_Error = Prog_Error
        If temp_Error > 0 Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(233, Prog_SPN_index)
            F_Progress.Close()
            GoTo ExitSub
        End If

        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing

        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = 0
        F_Progress.Refresh()



        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Ergebnisse speichern!"
            Case 2
                doing = doing & "Save results!"
        End Select
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        'Ermüdung
        AD_DatVerw.QUADAVAN_DV.RSO_A_ErmStatus_ausgeben(Prog_RDO_RSO_Name, Prob_ErmStatus, Prog_Para_RDO_RSO)
        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = ""

        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Berechnung der Ausfallwahrscheinlichkeit!"
            Case 2
                doing = doing & "Calculation of probability of default!"
        End Select
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' The failure-probability stage calls AD_RSO_AusfW from the same AD_RSO_Erm module, so it
        ' reuses AD_RSO_Erm_Progress for the bar.
        Dim ThreadExample_AusfW As New Thread( _
        New ThreadStart(AddressOf AD_RSO_Asphalt_prob_AusfW_Thread))
        ThreadExample_AusfW.IsBackground = True
        ThreadExample_AusfW.Start()

        Do
            t2 = Date.Now
            t3 = DateDiff(DateInterval.Second, t1, t2) 'Differenzzeit in Sekunden
            'Progressbar anpassen
            If AD_RSO_Erm.AD_RSO_Erm_Progress Mod 5 = 0 Then
                t2 = Date.Now
                F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, t1, t2)
                F_Progress.ProgressBar.Value = AD_RSO_Erm.AD_RSO_Erm_Progress
                F_Progress.Status.Text = AD_RSO_Erm.AD_RSO_Erm_Progress
                F_Progress.Status.Refresh()
                F_Progress.ProgressBar.Refresh()
                System.Windows.Forms.Application.DoEvents()
            End If

            If Prog_Abort = 1 Then
                ThreadExample_AusfW.Abort()
                GoTo ExitSub
            End If

            ' The worker writes Prog_Error only as its last step (see
            ' AD_RSO_Asphalt_prob_AusfW_Thread). A nonzero value seen here therefore means the
            ' calculation has already returned.
            If Prog_Error > 0 Then
                ThreadExample_AusfW.Abort()
            End If
        Loop While ThreadExample_AusfW.IsAlive

        ' Failure-probability errors share message 233 with the fatigue stage.
        If Prog_Error > 0 Then
            temp_Error = Prog_Error
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(233, Prog_SPN_index)
            F_Progress.Close()
            GoTo ExitSub
        End If

        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = ""
        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Ergebnisse speichern!"
            Case 2
                doing = doing & "Save results!"
        End Select
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' Only the overall probability Prob_AusfWGes is written. The per-item Prob_AusfW filled by
        ' the worker is not passed here.
        AD_DatVerw.QUADAVAN_DV.RSO_A_AusfallW_ausgeben(Prog_RDO_RSO_Name, Prob_AusfWGes)
        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = ""

        doing = doing & " OK!" & vbCrLf
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()


        t2 = Date.Now
        t3 = DateDiff(DateInterval.Second, t1, t2) 'Differenzzeit in Sekunden

        Select Case Prog_SPN_index
            Case 1
                doing = doing & "Berechnung abgeschlossen!"
            Case 2
                doing = doing & "Finish calculation!"
        End Select
        F_Progress.TextBox_Status.Text = doing
        F_Progress.TextBox_Status.ScrollToCaret()
        t2 = Date.Now
        ' Shows the final duration in whole minutes. DateDiff counts minute boundaries crossed, so
        ' 10:00:50 to 10:01:10 shows 1.
        F_Progress.Time_Dauer.Text = DateDiff(DateInterval.Minute, t1, t2)
        F_Progress.ProgressBar.Value = 0
        F_Progress.Status.Text = ""
        F_Progress.Refresh()
        System.Windows.Forms.Application.DoEvents()

ExitSub:
    End Sub

    ''' <summary>
    ''' Copies per-layer values from the grid into Prog_Aufbau. Grid rows are zero-based, so row
    ''' mm-1 belongs to layer mm. Column 7 is set for every layer, and column 6 for every layer
    ''' except the last. For 3 layers, rows 0 to 2 fill column 7 and rows 0 to 1 fill column 6. The
    ''' grid must hold at least Prog_Aufbau(0,0) rows, or the Rows indexer throws.
    ''' </summary>
    Public Sub AD_RSO_KAufbau_AK_QDZ_abfragen(ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)
        For mm = 1 To Prog_Aufbau(0, 0)
            'Aufbau Qdzi und W2k und Ermued in Prog_Aufbau schreiben
            Prog_Aufbau(mm, 7) = Str2Val(F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(mm - 1).Cells(5).Value)
            If mm < Prog_Aufbau(0, 0) Then
                Prog_Aufbau(mm, 6) = Str2Val(F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(mm - 1).Cells(6).Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Thread entry point. ThreadStart passes no arguments, so the shared variables are handed
    ''' ByRef-style to AD_MLT_prob, and its results stay in the shared Prog_Daten_Ber* and
    ''' Prob_ID_KAufbau arrays for the output calls.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Ber_Thread()
        Call AD_MLT.AD_MLT_PROP.AD_MLT_prob( _
            Prog_Aufbau, Prog_Para_KontaktSp, Prog_BerPunkte, Prog_SModul_MDB, Prog_Para_BerOpt, MDB_Daten_Steif, _
            Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, Prog_TOF_zuord, Prob_Mat_Diskr, Prob_SDicke_Diskr, _
            Prob_Gen_Aufbau, Prob_Gen_Mat_MasterE, Prog_ID, Prob_ID_KAufbau, Prog_Daten_Ber_HGT, Prog_Daten_Ber, Prog_Daten_Ber_Extra, Prog_Daten_Ber_TuE, _
            Prog_Error)
    End Sub
    ''' <summary>
    ''' Thread entry for the fatigue state. It reads the stress results and material data, and
    ''' writes the fatigue state and any error code into shared variables that the caller reads
    ''' after the thread ends.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Erm_Thread()
        Call AD_RSO_Erm.AD_RSO_Erm_Status(Prog_Aufbau, Prog_BerPunkte, Prog_DTV_variabel, Prog_Para_VB, Prog_Para_BerOpt, Prog_Para_RDO_RSO, _
                                          MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, _
                                          Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, _
                                          Prog_TOF_zuord, Prob_Mat_Diskr, Prob_SDicke_Diskr, _
                                          Prob_Gen_Mat_Erm, Prob_Gen_Aufbau, Prob_Gen_Mat_MasterE, _
                                          Prog_ID, Prob_ID_KAufbau, _
                                          Prog_Daten_Ber, Prob_ErmStatus, Prob_ErmStatus_Norm, Prog_Error)
    End Sub
    ''' <summary>
    ''' AD_RSO_AusfW returns its status in a local variable. Copying that status into Prog_Error is
    ''' the only way the result reaches the polling loop, and it also clears Prog_Error when the
    ''' value is 0.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_AusfW_Thread()
        Dim index_temp As Integer

        Call AD_RSO_Erm.AD_RSO_AusfW(Prob_ErmStatus, Prog_Aufbau, Prob_ID_KAufbau, Prob_Mat_Diskr, _
                                     Prog_Para_RDO_RSO, Prob_Gen_Mat_MasterE, Prob_Gen_Aufbau, Prob_Gen_Mat_Erm, _
                                     Prob_AusfW, Prob_AusfWGes, index_temp)

        Prog_Error = index_temp
    End Sub

    ''' <summary>
    ''' Does nothing unless a project name is set. Otherwise it rebuilds ZALDETEC_RDO_Mat from the
    ''' construction grid before printing.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Drucken(ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)
        Dim temp_Count As Integer

        If Prog_RDO_RSO_Name <> "" Then
            temp_Count = F_RSO_Asphalt.DataGrid_KAufbau.RowCount

            ' ReDim discards any earlier contents. Row 0 column 0 holds the count, and rows 1 to n
            ' hold the row number and grid cells 1 and 2. With 2 grid rows, (0,0)=2, (1,1)=1 and
            ' (2,1)=2.
            ReDim ZALDETEC_RDO_Mat(temp_Count, 3)
            ZALDETEC_RDO_Mat(0, 0) = temp_Count
            For i = 1 To temp_Count
                ZALDETEC_RDO_Mat(i, 1) = i
                ZALDETEC_RDO_Mat(i, 2) = F_RSO_Asphalt.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
                ZALDETEC_RDO_Mat(i, 3) = F_RSO_Asphalt.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
            Next i

            ' Called with ZALDETEC_AUE after the material table is built and before the print
            ' routine runs.
            AD_RStO_BZahl.QUADAVAN_AUE(ZALDETEC_AUE)

            Call AD_Print.P_Dok_Print.Dok_Print_RDO_RSO_Prob()
        End If
    End Sub

End Module
