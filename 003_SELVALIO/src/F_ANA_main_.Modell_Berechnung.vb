' Saves, resets, edits and computes an analysis model, with ANA_Ber_Methode choosing one of two
' paths: 1 uses the MLT routines and 2 the FEM3D routines. Menu handlers exit when ANA_Name is
' empty, dispatch on the method, then redraw the surface picture box or switch the visible panel.
' Editors report acceptance through the shared Prog_Abfrage flag, which handlers set to 0 before
' the call and test afterwards. An MLT computation runs on a background thread while a second
' thread copies shared progress globals into a status window, and the caller spins until the
' computation thread ends.
Imports System.Threading
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_6
Imports AD_0.Mod_90_Lang
Imports AD_0.Mod_98_Allg
Imports AD_DatVerw.SELVALIO_DatV
Imports AD_KuV
Imports AD_Modell
Imports AD_Grafik

Partial Public Class F_ANA_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the base analysis record first, then the model files for the active method. file_no
    ''' starts at 0 and is not read afterwards.
    ''' </summary>
    Public Sub SELVALIO_Datei_speichern()

        If ANA_Name = "" Then Exit Sub

        Dim file_no As Integer

        SELVALIO_speichern(ANA_Name, ANA_Ber_Methode, ANA_Aufbau, ANA_Para_BerOpt, file_no)

        ' Method 1 writes coordinates, parameters and loads without checking whether a grid
        ' exists.
        If ANA_Ber_Methode = 1 Then 'Modelleingabe

            SELVALIO_Mod_OBF_FEM3D_speichern(ANA_Name, ANA_Raster_Mod_Koord)
            SELVALIO_Mod_Para_MLT_speichern(ANA_Name, ANA_Modell_Para, ANA_Raster_Mod_Koord)
            SELVALIO_Mod_OBF_Bel_MLT_speichern(ANA_Name, ANA_Raster_Mod_Bel)

        End If

        If ANA_Ber_Methode = 2 Then 'Modelleingabe
            ' For method 2, model files are written only when entry (0,0,1) of the coordinate grid
            ' is positive; otherwise only the base record above is saved.
            If ANA_Raster_Mod_Koord(0, 0, 1) > 0 Then
                SELVALIO_Mod_OBF_FEM3D_speichern(ANA_Name, ANA_Raster_Mod_Koord)
                SELVALIO_Mod_OBF_Bel_FEM3D_speichern(ANA_Name, ANA_Raster_Mod_Bel)

                SELVALIO_Mod_Para_FEM3D_speichern(ANA_Name, ANA_Modell_Para, ANA_Modell_Para_Rand, ANA_Raster_Mod_Koord)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Replaces the shared arrays with new empty ones of fixed bounds and clears the status and
    ''' load flags; ANA_Raster_Mod_Koord is not touched here.
    ''' </summary>
    Public Sub SELVALIO_Daten_Reset()

        ' Bounds are upper limits, so Object(1, 7) holds 2 × 8 = 16 entries.
        ANA_Aufbau = New Object(1, 7) {} 'ANA-Modul 01 Konstruktionsaufbau [untergrenze To obergrenze]
        ANA_Mod_Move_index = New Integer(4) {}
        ANA_Modell_Para_Rand = New Object(6, 2, 3) {} 'ANA-Modul 04 Modellinformationen
        ANA_Raster_Mod_Bel = New Double(1, 3) {}
        ANA_Modell_Para = New Object(4) {} 'ANA-Modul 04 Modellinformationen
        ANA_Mod_Status = 0
        ANA_Daten_laden = 0

    End Sub

    Public Sub SELVALIO_Berechnung()

        If ANA_Name = "" Then Exit Sub

        Select Case ANA_Ber_Methode
            Case 1
                ' The layer count comes from ANA_Aufbau(0, 0) and the array is sized to that
                ' count, so only indices 1..n are filled and index 0 stays unused. Example: with 3
                ' layers, grid rows 0..2, column 4, fill ANA_Mat_EModul(1..3).
                ReDim ANA_Mat_EModul(ANA_Aufbau(0, 0))
                For i = 1 To ANA_Aufbau(0, 0)
                    ANA_Mat_EModul(i) = ANA_DataGrid_TProfil.Rows(i - 1).Cells(4).Value
                Next i
                ' Returns only after the background computation thread has finished.
                Call ANA_MLT_Berechnung_starten()
            Case 2
                Call SELVALIO_FEM3D.ANA_FEM3D_Berechnung_starten()
        End Select

    End Sub

    ''' <summary>
    ''' Only method 2 has a load generator; for method 1 the menu item does nothing.
    ''' </summary>
    Private Sub BelastungGenerierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelastungGenerierenToolStripMenuItem.Click

        If ANA_Ber_Methode = 1 Then

        ElseIf ANA_Ber_Methode = 2 Then
            Call SELVALIO_Gen_Belastung_bearbeiten()

        End If

    End Sub

    Private Sub ModellparameterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModellparameterToolStripMenuItem.Click

        If ANA_Name = "" Then Exit Sub

        Select Case ANA_Ber_Methode
            Case 1
                ' The editor leaves this at 0 unless confirmed, and in that case the handler exits
                ' without redrawing or switching panels.
                Prog_Abfrage = 0
                SELVALIO_Mod_MLT_Parameter_bearbeiten()

                If Prog_Abfrage = 0 Then Exit Sub

                Call SELVALIO_Gen_Modell_OBF_MLT(2, 0, 0, PicBox_OBF)
                Call SELVALIO_MLT.ANA_MLT_GUI_Ansicht(Me, 4)

            Case 2
                Prog_Abfrage = 0
                Call SELVALIO_Mod_FEM3D_Parameter_bearbeiten()

                If Prog_Abfrage = 0 Then Exit Sub

                Call SELVALIO_Gen_Modell_OBF(2, 0, 0, PicBox_OBF)
                Call SELVALIO_FEM3D.ANA_FEM3D_GUI_Ansicht(Me, 4)
        End Select

    End Sub
    ''' <summary>
    ''' Keeps the current load and coordinate arrays so they can be put back if the insert editor is
    ''' not confirmed.
    ''' </summary>
    Private Sub BelastungEinfügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelastungEinfügenToolStripMenuItem.Click

        Dim ANA_Raster_Mod_Bel_Temp(1, 3) As Double
        Dim ANA_Raster_Mod_Koord_Temp(1, 4, 2) As Double

        If ANA_Name = "" Then Exit Sub

        Select Case ANA_Ber_Methode
            Case 1

                ' The status is 1 for load insertion here and 2 for meshing in the handler below
                ' before the editor is called.
                ANA_Mod_Status = 1
                Prog_Abfrage = 0
                ' These assignments take references to the current arrays, replacing the freshly
                ' dimensioned temporaries, so the restore below brings back those same array
                ' objects.
                ANA_Raster_Mod_Bel_Temp = ANA_Raster_Mod_Bel
                ANA_Raster_Mod_Koord_Temp = ANA_Raster_Mod_Koord

                Call SELVALIO_Gen_Modell_OBF_Belastung_einfuegen_MLT()


                'Aus abgebrochen Mode
                If Prog_Abfrage = 0 Then
                    ' A value still at 0 means the editor was not confirmed.
                    ANA_Raster_Mod_Bel = ANA_Raster_Mod_Bel_Temp
                    ANA_Raster_Mod_Koord = ANA_Raster_Mod_Koord_Temp
                End If

                ' The surface view is redrawn whether or not the edit was kept.
                Call SELVALIO_Gen_Modell_OBF_MLT(2, 0, 0, PicBox_OBF)

            Case 2
                ANA_Mod_Status = 1
                Prog_Abfrage = 0
                ANA_Raster_Mod_Bel_Temp = ANA_Raster_Mod_Bel
                ANA_Raster_Mod_Koord_Temp = ANA_Raster_Mod_Koord

                Call SELVALIO_Gen_Modell_OBF_Belastung_einfuegen_FEM3D()

                'Aus abgebrochen Mode
                If Prog_Abfrage = 0 Then
                    ANA_Raster_Mod_Bel = ANA_Raster_Mod_Bel_Temp
                    ANA_Raster_Mod_Koord = ANA_Raster_Mod_Koord_Temp
                End If

                Call SELVALIO_Gen_Modell_OBF(2, 0, 0, PicBox_OBF)

        End Select

    End Sub
    ''' <summary>
    ''' Uses the same keep-and-restore pattern as load insertion, but with status 2 and the meshing
    ''' loader.
    ''' </summary>
    Private Sub OBFModellVernetzenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OBFModellVernetzenToolStripMenuItem.Click

        Dim ANA_Raster_Mod_Bel_Temp(1, 3) As Double
        Dim ANA_Raster_Mod_Koord_Temp(1, 4, 2) As Double

        If ANA_Name = "" Then Exit Sub

        Select Case ANA_Ber_Methode
            Case 1
                ANA_Mod_Status = 2
                Prog_Abfrage = 0
                ANA_Raster_Mod_Bel_Temp = ANA_Raster_Mod_Bel
                ANA_Raster_Mod_Koord_Temp = ANA_Raster_Mod_Koord

                Call SELVALIO_Gen_Modell_OBF_Vernetzung_laden_MLT()


                'Aus abgebrochen Mode
                If Prog_Abfrage = 0 Then
                    ANA_Raster_Mod_Bel = ANA_Raster_Mod_Bel_Temp
                    ANA_Raster_Mod_Koord = ANA_Raster_Mod_Koord_Temp
                End If

                Call SELVALIO_Gen_Modell_OBF_MLT(2, 0, 0, PicBox_OBF)


            Case 2
                ANA_Mod_Status = 2
                Prog_Abfrage = 0
                ANA_Raster_Mod_Bel_Temp = ANA_Raster_Mod_Bel
                ANA_Raster_Mod_Koord_Temp = ANA_Raster_Mod_Koord

                Call SELVALIO_Gen_Modell_OBF_Vernetzung_laden_FEM3D()


                'Aus abgebrochen Mode
                If Prog_Abfrage = 0 Then
                    ANA_Raster_Mod_Bel = ANA_Raster_Mod_Bel_Temp
                    ANA_Raster_Mod_Koord = ANA_Raster_Mod_Koord_Temp
                End If
                Call SELVALIO_Gen_Modell_OBF(2, 0, 0, PicBox_OBF)

        End Select

    End Sub
    ''' <summary>
    ''' Builds the model, draws it into PicBox_FEM3D and switches to panel 5.
    ''' </summary>
    Private Sub ModellGenerierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModellGenerierenToolStripMenuItem.Click

        If ANA_Name = "" Then Exit Sub

        Select Case ANA_Ber_Methode
            Case 1
                Call SELVALIO_Gen_MLT_Modell_erstellen(Me)
                Call SELVALIO_Gen_Modell_MLT_Darstellung(PicBox_FEM3D)
                Call SELVALIO_MLT.ANA_MLT_GUI_Ansicht(Me, 5)
            Case 2
                Call SELVALIO_Gen_FEM3D_Modell_erstellen(Me)
                Call SELVALIO_Gen_Modell_FEM3D_Darstellung(PicBox_FEM3D)
                Call SELVALIO_FEM3D.ANA_FEM3D_GUI_Ansicht(Me, 5)
        End Select

    End Sub
    ''' <summary>
    ''' Both methods load the same 3D result view.
    ''' </summary>
    Private Sub DAusgabeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DAusgabeToolStripMenuItem.Click

        If ANA_Name = "" Then Exit Sub

        Select Case ANA_Ber_Methode
            Case 1
                Call SELVALIO_3D_ErgDarstellung_laden()
            Case 2
                Call SELVALIO_3D_ErgDarstellung_laden()
        End Select

    End Sub
    Private Sub BerechnungDurchführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click

        SELVALIO_Berechnung()

    End Sub
    Private Sub BerechnungsparameterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungsparameterToolStripMenuItem.Click

    End Sub
End Class


''' <summary>
''' Helpers for the MLT method: panel switching on the main form, and the threaded computation with
''' its progress window.
''' </summary>
Module SELVALIO_MLT

    ''' <summary>
    ''' Shows all five buttons in grey, hides the empty placeholder panel, labels the buttons by
    ''' language and opens panel 1.
    ''' </summary>
    Public Sub ANA_MLT_Form_load(ByRef F_ANA_main As F_ANA_main_)

        'Initialisierung
        F_ANA_main.Button1.Visible = True : F_ANA_main.Button1.BackColor = Color.Gainsboro
        F_ANA_main.Button2.Visible = True : F_ANA_main.Button2.BackColor = Color.Gainsboro
        F_ANA_main.Button3.Visible = True : F_ANA_main.Button3.BackColor = Color.Gainsboro
        F_ANA_main.Button4.Visible = True : F_ANA_main.Button4.BackColor = Color.Gainsboro
        F_ANA_main.Button5.Visible = True : F_ANA_main.Button5.BackColor = Color.Gainsboro
        F_ANA_main.Panel_Leer.Visible = False

        'Buttonbezeichnung
        Select Case Prog_SPN_index
            Case 1
                F_ANA_main.Button1.Text = "Konstruktionsaufbau"
                F_ANA_main.Button2.Text = "Subschichtenmodell"
                F_ANA_main.Button3.Text = "Temperaturprofil"
                F_ANA_main.Button4.Text = "Oberflächenmodell"
                F_ANA_main.Button5.Text = "3D Modell"
            Case 2
                F_ANA_main.Button1.Text = "Construction design"
                F_ANA_main.Button2.Text = "Sublayer model"
                F_ANA_main.Button3.Text = "Temperature gradient"
                F_ANA_main.Button4.Text = "Surface modell"
                F_ANA_main.Button5.Text = "3D Modell"
        End Select

        ' Zeroing both history slots means the first switch finds no previous panel to hide.
        ANA_Panel_Ansicht(2) = 0
        ANA_Panel_Ansicht(1) = 0

        Call ANA_MLT_GUI_Ansicht(F_ANA_main, 1)

    End Sub

    ''' <summary>
    ''' Keeps a two-slot history: slot 1 receives the previous panel and slot 2 the new one. The
    ''' previous panel is hidden and its button greyed, then the new panel is shown and its button
    ''' turned green. Example: going from 4 to 5 gives slots (4, 5), hides Panel_4a_OFM_FEM3D and
    ''' highlights Button5. Values outside 1..5 make that step do nothing, and choosing the same
    ''' panel again hides it and then shows it.
    ''' </summary>
    Public Sub ANA_MLT_GUI_Ansicht(ByRef F_ANA_main As F_ANA_main_, ByVal temp_Panael_neu As Integer)

        ANA_Panel_Ansicht(1) = ANA_Panel_Ansicht(2)
        ANA_Panel_Ansicht(2) = temp_Panael_neu

        Select Case ANA_Panel_Ansicht(1)
            Case 1
                F_ANA_main.Panel_1_KAufbau.Visible = False : F_ANA_main.Button1.BackColor = Color.Gainsboro
            Case 2
                F_ANA_main.Panel_2_SubSModell.Visible = False : F_ANA_main.Button2.BackColor = Color.Gainsboro
            Case 3
                F_ANA_main.Panel_3_TempVerlauf.Visible = False : F_ANA_main.Button3.BackColor = Color.Gainsboro
            Case 4
                F_ANA_main.Panel_4a_OFM_FEM3D.Visible = False : F_ANA_main.Button4.BackColor = Color.Gainsboro
            Case 5
                F_ANA_main.Panel_5a_Modell_FEM3D.Visible = False : F_ANA_main.Button5.BackColor = Color.Gainsboro
        End Select

        Select Case ANA_Panel_Ansicht(2)
            Case 1
                F_ANA_main.Panel_1_KAufbau.Visible = True : F_ANA_main.Button1.BackColor = Color.LightGreen
            Case 2
                F_ANA_main.Panel_2_SubSModell.Visible = True : F_ANA_main.Button2.BackColor = Color.LightGreen
            Case 3
                F_ANA_main.Panel_3_TempVerlauf.Visible = True : F_ANA_main.Button3.BackColor = Color.LightGreen
            Case 4
                F_ANA_main.Panel_4a_OFM_FEM3D.Visible = True : F_ANA_main.Button4.BackColor = Color.LightGreen
            Case 5
                F_ANA_main.Panel_5a_Modell_FEM3D.Visible = True : F_ANA_main.Button5.BackColor = Color.LightGreen
        End Select

    End Sub

    ''' <summary>
    ''' Starts the computation and the progress display as background threads, so neither keeps the
    ''' process alive on exit.
    ''' </summary>
    Public Sub ANA_MLT_Berechnung_starten()


        Prog_txt_Statusbox = "Berechnung läuft!"

        Dim RechThread As Thread = New Thread(AddressOf AD_MLT.AD_MLT_ANA.SELVALIO_MLT_Berechnung_KnNr_Thread)
        RechThread.IsBackground = True
        RechThread.Start()

        Dim ProBarThread As Thread = New Thread(AddressOf ANA_MLT_Berechnung_ProgressBar)
        ProBarThread.IsBackground = True
        ProBarThread.Start()

        ' The empty loop busy-waits on the calling thread until the computation ends, so this call
        ' blocks its caller for the whole run.
        Do
        Loop Until RechThread.IsAlive = False

        Try
            ' The progress loop never ends by itself, so it is aborted here; any exception from
            ' Abort is ignored.
            ProBarThread.Abort()
        Catch ex As Exception
        End Try
        MessageBox.Show("Berechnung fertig!")

    End Sub
    ''' <summary>
    ''' Creates its own status window on this thread and copies the shared progress globals into it
    ''' about every 500 ms until the thread is aborted.
    ''' </summary>
    Public Sub ANA_MLT_Berechnung_ProgressBar()

        Dim F_VELTEVIA_Status As New VELTEVIA.F_VELTEVIA_Status_

        Dim Time_alt As Date = Date.Now 'aktuelle Zeit
        Dim Time_Start As Date = Date.Now
        Dim Time_Akt As Date = Date.Now 'aktuelle Zeit

        F_VELTEVIA_Status.Text = "ADMLT3D"
        ' Prog_Progress must lie within the bar's Minimum..Maximum, or setting Value throws.
        F_VELTEVIA_Status.ProgressBar1.Value = Prog_Progress
        F_VELTEVIA_Status.Status.Text = Prog_Progress

        Dim temp_Statustext As String = Prog_txt_Statusbox
        F_VELTEVIA_Status.TextBox1.Text = Prog_txt_Statusbox

        F_VELTEVIA_Status.Show()

        Try
        Do While True

            F_VELTEVIA_Status.ProgressBar1.Value = Prog_Progress
            F_VELTEVIA_Status.Status.Text = Prog_Progress

            ' The text box is rewritten only when the shared status text has changed since the
            ' last tick.
            If temp_Statustext <> Prog_txt_Statusbox Then
                F_VELTEVIA_Status.TextBox1.Text = Prog_txt_Statusbox
                temp_Statustext = Prog_txt_Statusbox
            End If

            F_VELTEVIA_Status.Refresh()

            Thread.Sleep(500)

            Time_Akt = Date.Now

            ' After more than 30 seconds the window is hidden and shown again, the interval
            ' restarts, and the elapsed minutes since start are written to Time_Dauer, so that
            ' label updates only at these points.
            If DateDiff(DateInterval.Second, Time_alt, Time_Akt) > 30 Then
                F_VELTEVIA_Status.Hide()

                Time_alt = Date.Now
                Time_Akt = Date.Now

                F_VELTEVIA_Status.Show()

                F_VELTEVIA_Status.Time_Dauer.Text = DateDiff(DateInterval.Minute, Time_Start, Time_alt)

            End If

        Loop
        Finally
            ' Runs when the thread is aborted, releasing the status window.
            F_VELTEVIA_Status.Dispose()
        End Try


    End Sub

End Module
