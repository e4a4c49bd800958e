' Runs the whole RSO calculation as one procedure on the UI thread, from input transfer to result
' display, with RSO_KAufbau_AK_QDZ_abfragen first reading per-layer values from the material grid
' when Prog_Nutzer_Mod is 2. Each heavy stage runs on its own background thread while the UI
' thread loops on IsAlive, updating F_AD_Progress_mitText and watching the shared flags Prog_Abort
' and Prog_Error. The stages run in a fixed order: discretisation, master matrix, fatigue ASP,
' MDB_SModul_anpassen, stresses, fatigue state and probability of default. Each finished stage
' hands its shared arrays to an output routine before the next begins. Any error or abort jumps to
' Berechnung_Ende, which sets the final status on F_RDO_Main and closes the progress form.
Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Func_2
Imports AD_Error.E_RDO_RSO
Imports SELVALIO.SELVALIO_Main
Imports DALRODOR.DALRODOR_SModul
Imports AD_MLT.AD_MLT_PROP
Imports AD_Print
Imports QUADAVAN.QUADAVAN_DV
Imports QUADAVAN.QUADAVAN_Kr
Imports QUADAVAN.QUADAVAN_main
Imports QUADAVAN.QUADAVAN_main_GUI
Imports QUADAVAN.AD_RSO_Erm
Imports QUADAVAN.mod_Math
Imports AD_SPN.AD_SPN_mod
Imports SELMEVO.SELMEVO2_Main
Imports System.Threading
Imports SELVALIO.SELVALIO_Anzeige
Imports AD_Grafik.Grafik_3D
Imports AD_Grafik.Grafik1
Imports ADtoPave.QUADAVAN_RSO_main
Partial Module AD_RSO_A_Main

    ''' <summary>
    ''' Drives the full calculation and reports through two forms: the log and bar of
    ''' F_AD_Progress_mitText while running, and Statusbox and ProgressBar1 of F_RDO_Main at the
    ''' end. Results travel only through shared module fields, so every stage reads what the stages
    ''' before it left behind.
    ''' </summary>
    Public Sub RSO_A_Berechnung()
        ' Both flags are reset on each run because a 1 or a positive code left over from a
        ' previous run would otherwise end this run at its first check.
        Prog_Abort = 0
        Prog_Error = 0
        ' StatusText collects the growing log shown in the progress form; the label block at the
        ' end replaces it with a single summary line.
        Dim StatusText = ""
        '--------------------------------------------------
        'DATENÜBERGABE
        '--------------------------------------------------
        Call RDO_A_Eingangsdaten(2, Prog_Error)

        '-------------------------------------------------
        'BERECHNUNG
        '-------------------------------------------------
        If Prog_Error <= 0 Then

            ' Only in this user mode are columns 6 and 7 of Prog_Aufbau reloaded from the grid
            ' before any stage runs, so the threads see what the user typed.
            If Prog_Nutzer_Mod = 2 Then RSO_KAufbau_AK_QDZ_abfragen()

            ' Both stamps start at the same moment, so the first elapsed value shown is 0 minutes;
            ' Dauer_Min is refreshed later inside the polling loops.
            Dim Start_Datum As Date = Date.Now, Dauer_Min As Date = Date.Now

            '------------------------------------------------
            F_AD_Progress_mitText.Time_Beginn.Text = Date.Now.ToShortTimeString
            ' DateDiff counts whole minute boundaries crossed, for example from 10:05:50 to
            ' 10:06:10 gives 1. The week arguments do not affect a minute interval, and the Long
            ' result is converted to text for the label.
            F_AD_Progress_mitText.Time_Dauer.Text = Microsoft.VisualBasic.DateDiff(DateInterval.Minute, Start_Datum, Dauer_Min, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)

            '-------------------------------------------------

            F_AD_Progress_mitText.ProgressBar.Value = 0
            F_AD_Progress_mitText.Status.Text = "0"
            F_AD_Progress_mitText.Show()
            StatusText = ""

            ' Prog_SPN_index selects the language of every message in this procedure: 1 gives
            ' German text and 2 gives English. Any other value matches no case and leaves
            ' StatusText as it was.
            Select Case Prog_SPN_index
                Case 1
                    StatusText = "Eingangsdaten OK!"
                Case 2
                    StatusText = "Input data OK!"
            End Select

            F_AD_Progress_mitText.TextBox_Status.Text = StatusText
            F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
            F_AD_Progress_mitText.TextBox_Status.Refresh()
            ' Lets the progress form paint its new text before the long work starts.
            Application.DoEvents()

            Select Case Prog_SPN_index
                Case 1
                    StatusText = StatusText & vbNewLine & "Diskretisierung! "
                Case 2
                    StatusText = StatusText & vbNewLine & "Discretization! "
            End Select

            F_AD_Progress_mitText.TextBox_Status.Text = StatusText
            F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
            F_AD_Progress_mitText.TextBox_Status.Refresh()
            ' Brings the progress form to the front before the first worker thread starts.
            F_AD_Progress_mitText.Activate()
            Application.DoEvents()

            'Berechnung der diskreten Dicken------------------------------
            Dim Thread_Gen_Konstruktion As New System.Threading.Thread(AddressOf AD_RSO_A_Main.RSO_Gen_Konstruktion)

            ' As a background thread it does not keep the process alive if the application closes
            ' while the stage is still running.
            Thread_Gen_Konstruktion.IsBackground = True
            Thread_Gen_Konstruktion.Start()
            ' Waits for the discretisation thread by polling IsAlive on the UI thread. If
            ' Prog_Abort becomes 1 during the wait, the thread is aborted and all remaining stages
            ' are skipped.
            Do
                If Prog_Abort = 1 Then
                    Thread_Gen_Konstruktion.Abort()
                    GoTo Berechnung_Ende
                End If
            Loop While Thread_Gen_Konstruktion.IsAlive()

            ' Prog_Error is checked only after the thread has ended; error 251 is reported in the
            ' same way for each of the first three stages.
            If Prog_Error > 0 Then
                E_RDO_RSO_Error(251, Prog_SPN_index)
            Else
                ' The output runs only after IsAlive is false, so the run name and the shared
                ' arrays Prob_SDicke_Diskr and Prob_Gen_Aufbau are read after the worker has
                ' stopped writing them.
                RSO_Gen_Konstruktion_ausgeben(Prog_RDO_RSO_Name, Prob_SDicke_Diskr, Prob_Gen_Aufbau)

                ' The first three stages move the bar in fixed steps of 25, 50 and 75, because
                ' these loops read no progress counter.
                F_AD_Progress_mitText.ProgressBar.Value = 25
                Application.DoEvents()

                ' Element (0,0) of Prog_Aufbau holds the layer count, the same value
                ' RSO_KAufbau_AK_QDZ_abfragen uses as its loop bound. It is copied into the same
                ' slot of Prob_Mat_Diskr before the master matrix stage starts.
                Prob_Mat_Diskr(0, 0) = Prog_Aufbau(0, 0)

                'Berechnung der Masterejektionsmatrix-------------------------------------
                Dim Thread_Gen_MasterE_ASP As New System.Threading.Thread(AddressOf AD_RSO_A_Main.RSO_Gen_MasterE_ASP)

                ' Same start, poll and abort pattern as the discretisation stage, here for the
                ' master matrix.
                Thread_Gen_MasterE_ASP.IsBackground = True
                Thread_Gen_MasterE_ASP.Start()
                Do
                    If Prog_Abort = 1 Then
                        Thread_Gen_MasterE_ASP.Abort()
                        GoTo Berechnung_Ende
                    End If
                Loop While Thread_Gen_MasterE_ASP.IsAlive()

                If Prog_Error > 0 Then
                    E_RDO_RSO_Error(251, Prog_SPN_index)
                Else
                    ' Prog_Aufbau and Prob_Gen_Mat_MasterE are passed on only after this thread
                    ' has ended.
                    RSO_Gen_MasterE_ASP_ausgeben(Prog_RDO_RSO_Name, Prog_Aufbau, Prob_Gen_Mat_MasterE)

                    F_AD_Progress_mitText.ProgressBar.Value = 50
                    Application.DoEvents()

                    'Ermüdung ASP berechnen-------------------------------------------------
                    Dim Thread_Gen_Erm_ASP As New System.Threading.Thread(AddressOf AD_RSO_A_Main.RSO_Gen_Erm_ASP)

                    ' The third stage uses the same thread pattern and reports failure under code
                    ' 251 like the first two.
                    Thread_Gen_Erm_ASP.IsBackground = True
                    Thread_Gen_Erm_ASP.Start()
                    Do
                        If Prog_Abort = 1 Then
                            Thread_Gen_Erm_ASP.Abort()
                            GoTo Berechnung_Ende
                        End If
                    Loop While Thread_Gen_Erm_ASP.IsAlive()

                    If Prog_Error > 0 Then
                        E_RDO_RSO_Error(251, Prog_SPN_index)
                    Else
                        RSO_Gen_Erm_ASP_ausgeben(Prog_RDO_RSO_Name, Prog_Aufbau, Prob_Gen_Mat_Erm)

                        F_AD_Progress_mitText.ProgressBar.Value = 75

                        Select Case Prog_SPN_index
                            Case 1
                                ' Both languages append the same "OK!" to the open
                                ' "Discretization!" entry of the log.
                                StatusText = StatusText & "OK!"
                            Case 2
                                StatusText = StatusText & "OK!"
                        End Select

                        F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                        F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
                        F_AD_Progress_mitText.TextBox_Status.Refresh()
                        Application.DoEvents()
                        ' Runs on the UI thread, not on a worker, and reports failure through the
                        ' shared Prog_Error; a positive value is shown as error 232.
                        MDB_SModul_anpassen(Prog_Error, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)

                        If Prog_Error > 0 Then
                            E_RDO_RSO_Error(232, Prog_SPN_index)
                        Else

                            ' An abort requested during the first stages is honoured here before
                            ' the long stress calculation starts.
                            If Prog_Abort = 1 Then
                                GoTo Berechnung_Ende
                            End If

                            'statusblock angleichen-----------------
                            StatusText = F_AD_Progress_mitText.TextBox_Status.Text

                            '-------------------------------
                            Select Case Prog_SPN_index
                                Case 1
                                    StatusText = StatusText & vbNewLine & "Berechnung der Beanspruchungen! "
                                Case 2
                                    StatusText = StatusText & vbNewLine & "Calculation of stresses and strains! "
                            End Select

                            F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                            F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
                            F_AD_Progress_mitText.TextBox_Status.Refresh()
                            Application.DoEvents()


                            ' The stress stage is the first whose loop follows a live counter,
                            ' MLT_Prob_Progress, which is used both as the bar value and as the
                            ' status text.
                            Dim Thread_RDO_RSO_Ber_prob As New System.Threading.Thread(AddressOf QUADAVAN_RSO_main.RDO_RSO_Ber_prob)

                            Thread_RDO_RSO_Ber_prob.IsBackground = True
                            Thread_RDO_RSO_Ber_prob.Start()
                            Do
                                ' Elapsed minutes are refreshed only while the counter is a
                                ' multiple of 10. For example, at 40 the label updates on every
                                ' pass, and at 43 it keeps its last value.
                                If MLT_Prob_Progress Mod 10 = 0 Then
                                    Dauer_Min = Date.Now
                                    F_AD_Progress_mitText.Time_Dauer.Text = Microsoft.VisualBasic.DateDiff(DateInterval.Minute, Start_Datum, Dauer_Min, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                                End If

                                F_AD_Progress_mitText.ProgressBar.Value = MLT_Prob_Progress
                                F_AD_Progress_mitText.Status.Text = MLT_Prob_Progress
                                ' Pumping messages here keeps the progress form responsive, so a
                                ' user abort can set Prog_Abort while the stage runs.
                                Application.DoEvents()
                                If Prog_Abort = 1 Then
                                    Thread_RDO_RSO_Ber_prob.Abort()
                                    GoTo Berechnung_Ende
                                End If
                                ' An error aborts the thread but does not leave the loop at once.
                                ' The loop ends when IsAlive turns false, and the error is handled
                                ' below.
                                If Prog_Error > 0 Then
                                    Thread_RDO_RSO_Ber_prob.Abort()
                                End If
                            Loop While Thread_RDO_RSO_Ber_prob.IsAlive()

                            ' Codes 230 and 231 get their own messages. Any other positive code
                            ' shows no dialog here but still writes the error line and ends the
                            ' run.
                            If Prog_Error > 0 Then

                                If Prog_Error = 230 Then E_RDO_RSO_Error(230, Prog_SPN_index) 'Kann nicht modifiziert werden, da geringe beanspruchbarkeit.

                                If Prog_Error = 231 Then E_RDO_RSO_Error(231, Prog_SPN_index) 'Kann nicht modifiziert werden,da keine ASP.


                                ' The error log starts from the main form's Statusbox rather than
                                ' the progress textbox, so the entries collected so far are
                                ' replaced.
                                StatusText = F_RDO_Main.Statusbox.Text

                                '-------------------------------
                                Select Case Prog_SPN_index
                                    Case 1
                                        StatusText = StatusText & vbNewLine & "Fehler in der Berechnung!"
                                    Case 2
                                        StatusText = StatusText & vbNewLine & "Error during Calculation!"
                                End Select

                                F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                                F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
                                F_AD_Progress_mitText.TextBox_Status.Refresh()
                                GoTo Berechnung_Ende
                            End If
                            ' On success the current entry is closed with "OK!" and a new "save"
                            ' entry is opened.
                            StatusText = F_AD_Progress_mitText.TextBox_Status.Text

                            '-------------------------------
                            Select Case Prog_SPN_index
                                Case 1
                                    StatusText = StatusText & "OK!"
                                    StatusText = StatusText & vbNewLine & "Berechnungsdaten speichern! "
                                Case 2
                                    StatusText = StatusText & "OK!"
                                    StatusText = StatusText & vbNewLine & "Save claculation data! "
                            End Select

                            F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                            F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
                            F_AD_Progress_mitText.TextBox_Status.Refresh()
                            F_AD_Progress_mitText.Status.Text = "0"
                            Application.DoEvents()

                            '--------------------------
                            If Prog_Para_BerOpt(14) = 0 Then
                                RSO_A_Beansp_ausgeben_10t(Prog_RDO_RSO_Name, Prog_Daten_Ber_HGT, Prog_Para_BerOpt, Prob_ID_KAufbau)
                                RSO_A_Beansp_ausgeben_10t_Ralvovan(Prog_RDO_RSO_Name, Prog_Daten_Ber_HGT, Prog_Para_BerOpt, Prob_ID_KAufbau, Prog_Daten_Ber_TuE)
                            End If


                            ' The output sequence moves the bar to 25 and then 70 as a rough sign
                            ' of progress; these values are not tied to the earlier stage
                            ' percentages.
                            RSO_A_ID_KAufbau_ausgeben(Prog_RDO_RSO_Name, Prob_ID_KAufbau, Prog_Aufbau)
                            F_AD_Progress_mitText.ProgressBar.Value = 25
                            Application.DoEvents()

                            RSO_A_ID_ausgeben(Prog_RDO_RSO_Name, Prog_Para_KontaktSp, Prob_ID_KAufbau, Prog_Para_BerOpt, Prog_ID)
                            RSO_A_Beansp_ausgeben(Prog_RDO_RSO_Name, Prog_Daten_Ber, Prog_Para_BerOpt, Prog_BerPunkte)

                            F_AD_Progress_mitText.ProgressBar.Value = 70
                            Application.DoEvents()

                            If Prog_Para_BerOpt(14) = 0 Then
                                RSO_A_TuE_ausgeben(Prog_RDO_RSO_Name, Prog_Daten_Ber_TuE, Prob_ID_KAufbau, Prog_Para_BerOpt, Prog_TOF_zuord, Prog_Aufbau, Prob_Gen_Aufbau)
                            End If

                            ' A stop requested during the output phase aborts the already finished
                            ' stress thread and skips the Else branch. Execution then falls
                            ' through all the End If statements to Berechnung_Ende, which reports
                            ' the abort.
                            If Prog_Abort = 1 Then
                                Thread_RDO_RSO_Ber_prob.Abort()
                            Else

                                StatusText = F_AD_Progress_mitText.TextBox_Status.Text

                                '-------------------------------
                                Select Case Prog_SPN_index
                                    Case 1
                                        StatusText = StatusText & "OK!"
                                    Case 2
                                        StatusText = StatusText & "OK!"
                                End Select

                                F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                                F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
                                F_AD_Progress_mitText.TextBox_Status.Refresh()
                                Application.DoEvents()

                                'BERECHNUNG DER ERMÜDUNG-------------------------------------------------------------------------
                                StatusText = F_AD_Progress_mitText.TextBox_Status.Text & vbNewLine

                                '-------------------------------
                                Select Case Prog_SPN_index
                                    Case 1
                                        StatusText = StatusText & "Berechnung des Ermüdungsstatus! "
                                    Case 2
                                        StatusText = StatusText & "Calculation of fatigue state! "
                                End Select

                                F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                                F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
                                F_AD_Progress_mitText.TextBox_Status.Refresh()
                                F_AD_Progress_mitText.ProgressBar.Value = 0
                                Application.DoEvents()

                                ' This stage uses the same polling pattern as the stress stage,
                                ' but its counter is AD_RSO_Erm_Progress.
                                Dim Thread_RDO_RSO_Erm_prob As New System.Threading.Thread(AddressOf QUADAVAN_RSO_main.RDO_RSO_Erm_prob)

                                Thread_RDO_RSO_Erm_prob.IsBackground = True
                                Thread_RDO_RSO_Erm_prob.Start()
                                Do
                                    If AD_RSO_Erm_Progress Mod 10 = 0 Then
                                        Dauer_Min = Date.Now
                                        F_AD_Progress_mitText.Time_Dauer.Text = Microsoft.VisualBasic.DateDiff(DateInterval.Minute, Start_Datum, Dauer_Min, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                                    End If

                                    F_AD_Progress_mitText.ProgressBar.Value = AD_RSO_Erm_Progress
                                    F_AD_Progress_mitText.Status.Text = AD_RSO_Erm_Progress
                                    Application.DoEvents()

                                    If Prog_Abort = 1 Then
                                        Thread_RDO_RSO_Erm_prob.Abort()
                                        GoTo Berechnung_Ende
                                    End If

                                    ' As in the stress loop, an error only aborts the thread, and
                                    ' the loop waits until it is no longer alive.
                                    If Prog_Error > 0 Then
                                        Thread_RDO_RSO_Erm_prob.Abort()
                                    End If
                                Loop While Thread_RDO_RSO_Erm_prob.IsAlive()

                                ' A fatigue failure is reported as error 233, and the log is
                                ' rebuilt from the main form's Statusbox before the jump to the
                                ' end.
                                If Prog_Error > 0 Then
                                    E_RDO_RSO_Error(233, Prog_SPN_index)

                                    StatusText = F_RDO_Main.Statusbox.Text

                                    '-------------------------------
                                    Select Case Prog_SPN_index
                                        Case 1
                                            StatusText = StatusText & vbNewLine & "Fehler in der Berechnung!"
                                        Case 2
                                            StatusText = StatusText & vbNewLine & "Error during Calculation!"
                                    End Select

                                    F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                                    F_AD_Progress_mitText.ProgressBar.Value = 0
                                    GoTo Berechnung_Ende
                                End If

                                StatusText = F_AD_Progress_mitText.TextBox_Status.Text

                                '-------------------------------
                                Select Case Prog_SPN_index
                                    Case 1
                                        StatusText = StatusText & "OK!"
                                    Case 2
                                        StatusText = StatusText & "OK!"
                                End Select

                                F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                                F_AD_Progress_mitText.ProgressBar.Value = 0

                                'Ermüdungszustand ausgeben----------------------
                                RSO_A_ErmStatus_ausgeben(Prog_RDO_RSO_Name, Prob_ErmStatus, Prog_Para_RDO_RSO)


                                'BERECHNUNG DER AUSFALLWAHRSCHEINLICHKEIT----------------------------------------------------------------------------------
                                StatusText = F_AD_Progress_mitText.TextBox_Status.Text & vbNewLine

                                '-------------------------------
                                Select Case Prog_SPN_index
                                    Case 1
                                        StatusText = StatusText & "Berechnung der Ausfallwahrscheinlichkeit! "
                                    Case 2
                                        StatusText = StatusText & "Calculation of probability of default! "
                                End Select

                                F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                                F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
                                F_AD_Progress_mitText.TextBox_Status.Refresh()
                                F_AD_Progress_mitText.ProgressBar.Value = 0
                                F_AD_Progress_mitText.Activate()
                                Application.DoEvents()

                                ' The probability-of-default stage polls AD_RSO_Erm_Progress, the
                                ' same counter used by the fatigue stage, for both the bar and the
                                ' elapsed-time updates.
                                Dim Thread_RDO_RSO_AusfW_prob As New System.Threading.Thread(AddressOf QUADAVAN_RSO_main.RDO_RSO_AusfW_prob)

                                Thread_RDO_RSO_AusfW_prob.IsBackground = True
                                Thread_RDO_RSO_AusfW_prob.Start()
                                Do
                                    If AD_RSO_Erm_Progress Mod 10 = 0 Then
                                        Dauer_Min = Date.Now
                                        F_AD_Progress_mitText.Time_Dauer.Text = Microsoft.VisualBasic.DateDiff(DateInterval.Minute, Start_Datum, Dauer_Min, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                                    End If

                                    F_AD_Progress_mitText.ProgressBar.Value = AD_RSO_Erm_Progress
                                    F_AD_Progress_mitText.Status.Text = AD_RSO_Erm_Progress
                                    Application.DoEvents()

                                    If Prog_Abort = 1 Then
                                        Thread_RDO_RSO_AusfW_prob.Abort()
                                        GoTo Berechnung_Ende
                                    End If

                                    ' Same rule as in the earlier loops: abort the worker on an
                                    ' error and let the loop end when IsAlive is false.
                                    If Prog_Error > 0 Then
                                        Thread_RDO_RSO_AusfW_prob.Abort()
                                    End If

                                Loop While Thread_RDO_RSO_AusfW_prob.IsAlive()

                                ' Failure reuses code 233. Unlike the earlier branches, the error
                                ' line and the bar reset go to F_RDO_Main instead of the progress
                                ' form.
                                If Prog_Error > 0 Then
                                    E_RDO_RSO_Error(233, Prog_SPN_index)

                                    StatusText = F_RDO_Main.Statusbox.Text

                                    '-------------------------------
                                    Select Case Prog_SPN_index
                                        Case 1
                                            StatusText = StatusText & vbNewLine & "Fehler in der Berechnung!"
                                        Case 2
                                            StatusText = StatusText & vbNewLine & "Error during Calculation!"
                                    End Select

                                    F_RDO_Main.Statusbox.Text = StatusText
                                    F_RDO_Main.ProgressBar1.Value = 0
                                    GoTo Berechnung_Ende
                                End If

                                StatusText = F_AD_Progress_mitText.TextBox_Status.Text

                                '-------------------------------
                                Select Case Prog_SPN_index
                                    Case 1
                                        StatusText = StatusText & "OK!"
                                    Case 2
                                        StatusText = StatusText & "OK!"
                                End Select

                                F_AD_Progress_mitText.TextBox_Status.Text = StatusText
                                F_AD_Progress_mitText.ProgressBar.Value = 0
                                F_AD_Progress_mitText.Status.Text = 0
                                ' Final sequence after all stages succeed: save the results, write
                                ' out Prob_AusfWGes, display the probability results, switch the
                                ' main view to 5 and load the single-result selection.
                                RSO_A_speichern()
                                RSO_A_AusfallW_ausgeben(Prog_RDO_RSO_Name, Prob_AusfWGes)
                                RSO_A_Erg_AusfallW_darstellen()
                                RSO_A_GUI_Ansicht(5)
                                RSO_A_Erg_Einzel_Auswahl_laden()
                            End If
                        End If
                    End If
                End If
            End If


        End If
' Reached by normal completion, by any GoTo after an abort or error, or directly when the input
' transfer set a positive Prog_Error.
Berechnung_Ende:
        '-------------------------------------------------
        'GUI------------------------------------------------
        '--------------------------------------------------

        If Prog_Error > 0 Then

            ' An error takes precedence over an abort: with Prog_Error at 233 and Prog_Abort at 1,
            ' the summary is "Calculation error!".
            Select Case Prog_SPN_index
                Case 1
                    StatusText = "Fehler in Dimensionierungsberechnung!"
                Case 2
                    StatusText = "Calculation error!"
            End Select

        ElseIf Prog_Abort = 1 Then
            Select Case Prog_SPN_index
                Case 1
                    StatusText = "Abbruch durch Benutzer!"
                Case 2
                    StatusText = "Abort by user!"
            End Select

        Else
            Select Case Prog_SPN_index
                Case 1
                    StatusText = "Berechnung abgeschlossen!"
                Case 2
                    StatusText = "Finish calculation!"
            End Select
        End If

        ' The main form's status box, colour and bar are reset on every exit path, whatever the
        ' outcome.
        F_RDO_Main.Statusbox.Text = StatusText
        F_RDO_Main.Statusbox.BackColor = Color.WhiteSmoke
        F_RDO_Main.ProgressBar1.Value = 0
        F_RDO_Main.Statusbox.Refresh()

        ' The progress form is closed even when the input check failed and the form was never
        ' shown.
        F_AD_Progress_mitText.Close()
    End Sub
    ''' <summary>
    ''' Copies two per-layer values from the material grid into Prog_Aufbau; Prog_Aufbau(0, 0) gives
    ''' the number of layers.
    ''' </summary>
    Public Sub RSO_KAufbau_AK_QDZ_abfragen()
        'AK oder QZD-
        Dim b_index
        ' Rows of Prog_Aufbau start at 1 and grid rows start at 0, so layer b_index reads grid row
        ' b_index - 1.
        For b_index = 1 To Prog_Aufbau(0, 0)
            ' Column 7 is filled for every layer from grid cell 5 after conversion by Str2Val.
            Prog_Aufbau(b_index, 7) = Str2Val(F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(b_index - 1).Cells(5).Value)
            ' Column 6 is filled from grid cell 6 for all layers except the last. For example,
            ' with 3 layers, layers 1 and 2 get column 6, and layer 3 keeps its previous value.
            If b_index < Prog_Aufbau(0, 0) Then
                Prog_Aufbau(b_index, 6) = Str2Val(F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(b_index - 1).Cells(6).Value)
            End If
        Next

    End Sub



End Module
