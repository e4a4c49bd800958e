' Event handlers for the Avus design and result tabs of the main form. Parameter buttons share one
' pattern: they set the shared flag Prog_Abfrage to 0, open a modal factor dialog, and copy a slot
' of Prog_Para_VB into a text box only if the flag reads 1 afterwards, so that flag must be reset
' before every ShowDialog. Other handlers only forward to calculation, preview or drawing routines
' kept elsewhere in the class. The chart click handlers copy the axes and series of one chart into
' a numeric array and an object array, then pass both to AD_Chart_darstellen.
Option Strict Off
Option Explicit On

Imports AD_0
Imports AD_Grafik

Partial Public Class F_RDO_Main
    Inherits Form

#Region "Module 18: Rechenmodul Avus - Rechnerischer Standard-oberbau - Avus 1.xx; Kooperation im Forschungsvorhaben FE 05.118/2014/ERB: Bemessung von Pflaster- und Plattenbefestigungen für den Straßenverkehr nach RStO-12 von September 2017"

    ''' <summary>
    ''' Works only while the f2 text box is enabled. Resetting Prog_Abfrage to 0 first means a
    ''' dialog that closes without setting it leaves the text as it was. Slot 4 of Prog_Para_VB is
    ''' also read by RStO_Button_f2_M22_Click after the same dialog.
    ''' </summary>
    Private Sub RStO_button_f2_Click(sender As Object, e As EventArgs) Handles RStO_button_f2.Click
        If RStO_txt_f2.Enabled Then
            Prog_Abfrage = 0
            F_RStO_f2.ShowDialog()

            If Prog_Abfrage = 1 Then
                RStO_txt_f2.Text = Prog_Para_VB(4)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the f2 button, but reading slot 5 of Prog_Para_VB after F_RStO_f3 closes.
    ''' </summary>
    Private Sub RStO_button_f3_Click(sender As Object, e As EventArgs) Handles RStO_button_f3.Click
        If RStO_txt_f3.Enabled Then
            Prog_Abfrage = 0
            F_RStO_f3.ShowDialog()

            If Prog_Abfrage = 1 Then
                RStO_txt_f3.Text = Prog_Para_VB(5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but reading slot 6 of Prog_Para_VB after F_RStO_fz closes.
    ''' </summary>
    Private Sub RStO_button_fz_Click(sender As Object, e As EventArgs) Handles RStO_button_fz.Click
        If RStO_txt_fz.Enabled Then
            Prog_Abfrage = 0
            F_RStO_fz.ShowDialog()

            If Prog_Abfrage = 1 Then
                RStO_txt_fz.Text = Prog_Para_VB(6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the M1 calculation. Showing the results is a separate button, so that routine
    ''' may be called without a prior calculation.
    ''' </summary>
    Private Sub RSTO_button_BZahl_berechnen_Click(sender As Object, e As EventArgs) Handles RSTO_button_BZahl_berechnen.Click
        RStO_BZahl_M1_Ber()
    End Sub

    Private Sub RSTO_button_BZahl_anzeigen_Click(sender As Object, e As EventArgs) Handles RSTO_button_BZahl_anzeigen.Click
        RStO_BZahl_M1_anzeigen()
    End Sub

    ''' <summary>
    ''' Handles the RStO_Button_DTA_manuell click. Together with the ALK handler below it keeps
    ''' exactly one of the two input panels visible. The button for the visible panel is LightGreen
    ''' and the other is Gainsboro.
    ''' </summary>
    Private Sub RStO_Button_EDTA_manuell_Click(sender As Object, e As EventArgs) Handles RStO_Button_DTA_manuell.Click
        RStO_Panel_EDTA_ALK.Visible = False
        RStO_Panel_EDTA_Manuell.Visible = True

        RStO_Button_DTA_ALK.BackColor = Color.Gainsboro
        RStO_Button_DTA_manuell.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Mirror of the manual handler. Any change to the panel or colour logic must be made in both
    ''' handlers, or the buttons and panels fall out of step.
    ''' </summary>
    Private Sub RStO_Button_EDTA_ALK_Click(sender As Object, e As EventArgs) Handles RStO_Button_DTA_ALK.Click
        RStO_Panel_EDTA_ALK.Visible = True
        RStO_Panel_EDTA_Manuell.Visible = False

        RStO_Button_DTA_ALK.BackColor = Color.LightGreen
        RStO_Button_DTA_manuell.BackColor = Color.Gainsboro
    End Sub

    ''' <summary>
    ''' Recalculates on every change of the numeric control, including changes made from code.
    ''' </summary>
    Private Sub RStO_Num_LK_ValueChanged(sender As Object, e As EventArgs) Handles RStO_Num_LK.ValueChanged
        RStO_BZahl_M22_Anz_LK()
    End Sub

    ''' <summary>
    ''' RStO_BZahl_M22_Anz_LK_ALK runs whether or not the dialog was accepted, so the dependent
    ''' values are refreshed from the current text in both cases.
    ''' </summary>
    Private Sub RStO_Button_EDTA_DTV_Click(sender As Object, e As EventArgs) Handles RStO_Button_EDTA_DTV.Click
        Prog_Abfrage = 0
        F_RStO_DTV.ShowDialog()

        If Prog_Abfrage = 1 Then
            RStO_txt_DTVSV_DTA.Text = Prog_Para_VB(1)
        End If

        RStO_BZahl_M22_Anz_LK_ALK()
    End Sub

    Private Sub RStO_ComboBox_EDTA_ALK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_ComboBox_EDTA_ALK.SelectedIndexChanged
        RStO_BZahl_M22_Anz_LK_ALK()
    End Sub

    ''' <summary>
    ''' An accepted result of 0 is ignored, so the previous fA text stays. The refresh afterwards
    ''' runs in every case, as in the DTV handler.
    ''' </summary>
    Private Sub RStO_Button_EDTA_fA_Click(sender As Object, e As EventArgs) Handles RStO_Button_EDTA_fA.Click
        Prog_Abfrage = 0
        F_RStO_fA.ShowDialog()

        If Prog_Abfrage = 1 Then
            If Prog_Para_VB(2) <> 0 Then
                RStO_txt_fA_DTA.Text = Prog_Para_VB(2)
            End If
        End If

        RStO_BZahl_M22_Anz_LK_ALK()
    End Sub

    ''' <summary>
    ''' The M22 buttons reuse the same dialogs and the same Prog_Para_VB slots (3 to 6) as the M1
    ''' buttons but write to their own text boxes. Unlike the M1 versions they do not check Enabled.
    ''' </summary>
    Private Sub RStO_Button_f1_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_f1_M22.Click
        Prog_Abfrage = 0
        F_RStO_f1.ShowDialog()

        If Prog_Abfrage = 1 Then
            RStO_TextBox_f1_M22.Text = Prog_Para_VB(3)
        End If
    End Sub

    ''' <summary>
    ''' Slot 4, shared with RStO_button_f2_Click.
    ''' </summary>
    Private Sub RStO_Button_f2_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_f2_M22.Click
        Prog_Abfrage = 0
        F_RStO_f2.ShowDialog()

        If Prog_Abfrage = 1 Then
            RStO_TextBox_f2_M22.Text = Prog_Para_VB(4)
        End If
    End Sub

    ''' <summary>
    ''' Slot 5, shared with RStO_button_f3_Click.
    ''' </summary>
    Private Sub RStO_Button_f3_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_f3_M22.Click
        Prog_Abfrage = 0
        F_RStO_f3.ShowDialog()

        If Prog_Abfrage = 1 Then
            RStO_TextBox_f3_M22.Text = Prog_Para_VB(5)
        End If
    End Sub

    ''' <summary>
    ''' Slot 6, shared with RStO_button_fz_Click.
    ''' </summary>
    Private Sub RStO_Button_fz_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_fz_M22.Click
        Prog_Abfrage = 0
        F_RStO_fz.ShowDialog()

        If Prog_Abfrage = 1 Then
            RStO_TextBox_fz_M22.Text = Prog_Para_VB(6)
        End If
    End Sub

    Private Sub RStO_Button_ber_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_ber_M22.Click
        RStO_BZahl_M2_Ber()
    End Sub

    ''' <summary>
    ''' RStO_wKS_setzen runs before the redraw, so the drawing sees whatever it set. The BK and wKS
    ''' combos skip that step and only redraw. All three pass argument 1, while the preview click
    ''' passes 2.
    ''' </summary>
    Private Sub RSTO_Combo_Auswahl_BW_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RSTO_Combo_Auswahl_BW.SelectedIndexChanged
        RStO_wKS_setzen()
        RStO_KAufbau_darstellen(1)
    End Sub

    Private Sub RSTO_Combo_Auswahl_BK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RSTO_Combo_Auswahl_BK.SelectedIndexChanged
        RStO_KAufbau_darstellen(1)
    End Sub

    Private Sub RSTO_Combo_Auswahl_wKS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RSTO_Combo_Auswahl_wKS.SelectedIndexChanged
        RStO_KAufbau_darstellen(1)
    End Sub

    ''' <summary>
    ''' Uses argument 2, unlike the combo handlers, which pass 1.
    ''' </summary>
    Private Sub RStO_PicBox_Vorschau_Click(sender As Object, e As EventArgs) Handles RStO_PicBox_Vorschau.Click
        RStO_KAufbau_darstellen(2)
    End Sub

    Private Sub RDO_Q_QV_Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles RDO_Q_QV_Button_uebernehmen.Click
        RDO_A_Querschnitt_QV_berechnen()  '-> ausgelagert
    End Sub

    ''' <summary>
    ''' Recalculates before building the preview, so the preview always reflects the current inputs
    ''' and not the last values taken over.
    ''' </summary>
    Private Sub RDO_Q_QV_Button_Vorschau_Click(sender As Object, e As EventArgs) Handles RDO_Q_QV_Button_Vorschau.Click
        RDO_A_Querschnitt_QV_berechnen()  '-> ausgelagert

        RDO_A_Querschnitt_QV_Vorschau()  '-> neu
    End Sub

    ''' <summary>
    ''' Option Strict Off lets the Text string be compared with the number 1 and lets 1 be assigned
    ''' back as text. Example: "0" becomes 1, "3" stays. Text that cannot be converted throws and is
    ''' caught, which also sets 1. This runs on a change of the width combo, not on edits to the
    ''' text box itself.
    ''' </summary>
    Private Sub RDO_Q_QV_ComboBox_KlBreite_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RDO_Q_QV_ComboBox_KlBreite.SelectedIndexChanged
        Try
            If RDO_Q_TextBox_QV_UnterWahr.Text < 1 Then
                RDO_Q_TextBox_QV_UnterWahr.Text = 1
            End If
        Catch ex As Exception
            RDO_Q_TextBox_QV_UnterWahr.Text = 1
        End Try

    End Sub

    Private Sub RDO_A_Q_Button_ChartAktualisieren_Click(sender As Object, e As EventArgs) Handles RDO_A_Q_Button_ChartAktualisieren.Click
        RDO_A_Q_Diagramm_darstellen(2)
    End Sub

    Private Sub GrafikAusgebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrafikAusgebenToolStripMenuItem.Click
        RDO_A_Q_Modell_speichern_BitMap()
    End Sub

    ''' <summary>
    ''' Clicks on the header row (RowIndex below 0) leave before the row lookup. The column and row
    ''' positions are passed on to RSO_Diskr_Mat_bearbeiten.
    ''' </summary>
    Private Sub Prob_DataGrid_Material_Diskr_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Prob_DataGrid_Material_Diskr.CellContentClick
        Dim Col As Integer = Prob_DataGrid_Material_Diskr.Columns(e.ColumnIndex).Index '-> Spalte
        If e.RowIndex < 0 Then Exit Sub
        Dim Zeile As Integer = Prob_DataGrid_Material_Diskr.Rows(e.RowIndex).Index '-> Zeile

        RSO_Diskr_Mat_bearbeiten(Col, Zeile)
    End Sub

    ''' <summary>
    ''' Same handling as the material grid, forwarding to RSO_Diskr_SDicke_bearbeiten.
    ''' </summary>
    Private Sub Prob_DataGrid_SDicke_Diskr_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Prob_DataGrid_SDicke_Diskr.CellContentClick
        Dim Col As Integer = Prob_DataGrid_SDicke_Diskr.Columns(e.ColumnIndex).Index '-> Spalte
        If e.RowIndex < 0 Then Exit Sub
        Dim Zeile As Integer = Prob_DataGrid_SDicke_Diskr.Rows(e.RowIndex).Index '-> Zeile

        RSO_Diskr_SDicke_bearbeiten(Col, Zeile)
    End Sub

    Private Sub Prob_Button_EinzAW_aktualisieren_Click(sender As Object, e As EventArgs) Handles Prob_Button_EinzAW_aktualisieren.Click
        RSO_A_Erg_Einzel_darstellen()
    End Sub

#Region "Charts nach Berechnungen"

    ''' <summary>
    ''' Packs the result chart into two arrays for AD_Chart_darstellen. In Chart_Para, (0,0,0) holds
    ''' the series count, (j,0,0) the point count of series j, and (j,k,1) and (j,k,2) the X value
    ''' and first Y value of point k. Both j and k are 1-based. In Achsen_Para, row 0 holds the X
    ''' axis in columns 1 to 5 and the Y axis in 6 to 10; row j holds the name, type, colour, width
    ''' and dash style of series j.
    ''' </summary>
    Private Sub Chart_Erg_Click(sender As Object, e As EventArgs) Handles Chart_Erg.Click
        Dim Anz_Serien As Integer
        Dim Anz_Werte As Integer

        Dim Chart_Para(1, 1, 2) As Double
        Dim Achsen_Para(1, 10) As Object

        Anz_Serien = Chart_Erg.Series.Count
        ' A chart without series opens nothing.
        If Anz_Serien = 0 Then
            Exit Sub
        Else
            Anz_Werte = 0
            ' The array must fit the longest series, so the largest point count is found first.
            For i As Integer = 1 To Anz_Serien
                If Anz_Werte < Chart_Erg.Series(i - 1).Points.Count Then
                    Anz_Werte = Chart_Erg.Series(i - 1).Points.Count
                End If
            Next

            ' The new upper bounds leave index 0 of each dimension free for the counts. Example:
            ' series of 3 and 5 points give Chart_Para(2,5,2). Series 1 fills k 1 to 3 and leaves
            ' k 4 and 5 at 0, so readers must use Chart_Para(1,0,0)=3 rather than the array size.
            ReDim Chart_Para(Anz_Serien, Anz_Werte, 2)

            ReDim Achsen_Para(Anz_Serien, 10)
            Chart_Para(0, 0, 0) = Anz_Serien

            ' Only the first chart area is read. Title, minimum, maximum and interval are stored
            ' as Objects, with the log flag as 0 or 1.
            Achsen_Para(0, 1) = Chart_Erg.ChartAreas(0).AxisX.Title
            Achsen_Para(0, 2) = Chart_Erg.ChartAreas(0).AxisX.Minimum
            Achsen_Para(0, 3) = Chart_Erg.ChartAreas(0).AxisX.Maximum
            Achsen_Para(0, 4) = Chart_Erg.ChartAreas(0).AxisX.Interval
            If Chart_Erg.ChartAreas(0).AxisX.IsLogarithmic Then
                '-> 0 = lin; 1 = log
                Achsen_Para(0, 5) = 1
            Else
                Achsen_Para(0, 5) = 0
            End If

            Achsen_Para(0, 6) = Chart_Erg.ChartAreas(0).AxisY.Title
            Achsen_Para(0, 7) = Chart_Erg.ChartAreas(0).AxisY.Minimum
            Achsen_Para(0, 8) = Chart_Erg.ChartAreas(0).AxisY.Maximum
            Achsen_Para(0, 9) = Chart_Erg.ChartAreas(0).AxisY.Interval
            If Chart_Erg.ChartAreas(0).AxisY.IsLogarithmic Then
                Achsen_Para(0, 10) = 1
            Else
                Achsen_Para(0, 10) = 0
            End If


            ' Anz_Werte is reused here for the count of each series, replacing the maximum found
            ' above.
            For j As Integer = 1 To Anz_Serien
                Anz_Werte = Chart_Erg.Series(j - 1).Points.Count
                Chart_Para(j, 0, 0) = Anz_Werte
                Achsen_Para(j, 1) = Chart_Erg.Series(j - 1).Name
                Achsen_Para(j, 2) = Chart_Erg.Series(j - 1).ChartType
                Achsen_Para(j, 3) = Chart_Erg.Series(j - 1).Color
                Achsen_Para(j, 4) = Chart_Erg.Series(j - 1).BorderWidth
                Achsen_Para(j, 5) = Chart_Erg.Series(j - 1).BorderDashStyle

                ' Point k-1 of the chart goes into slot k. Only YValues(0) is kept, so any further
                ' Y values of a point are lost.
                For k As Integer = 1 To Anz_Werte
                    Chart_Para(j, k, 1) = Chart_Erg.Series(j - 1).Points(k - 1).XValue
                    Chart_Para(j, k, 2) = Chart_Erg.Series(j - 1).Points(k - 1).YValues(0)
                Next
            Next

            ' Receives both arrays.
            AD_Chart_darstellen(Chart_Para, Achsen_Para)
        End If

    End Sub

    ''' <summary>
    ''' Same packing and array layout as Chart_Erg_Click, applied to Prob_Chart_Erg. A change to the
    ''' layout must be made in all four chart handlers, because AD_Chart_darstellen reads them all
    ''' the same way.
    ''' </summary>
    Private Sub Prob_Chart_Erg_Click(sender As Object, e As EventArgs) Handles Prob_Chart_Erg.Click
        Dim Anz_Serien As Integer
        Dim Anz_Werte As Integer

        Dim Chart_Para(1, 1, 2) As Double
        Dim Achsen_Para(1, 10) As Object

        Anz_Serien = Prob_Chart_Erg.Series.Count
        If Anz_Serien = 0 Then
            Exit Sub
        Else
            Anz_Werte = 0
            For i As Integer = 1 To Anz_Serien
                If Anz_Werte < Prob_Chart_Erg.Series(i - 1).Points.Count Then
                    Anz_Werte = Prob_Chart_Erg.Series(i - 1).Points.Count
                End If
            Next

            ' Sized by the longest series. Index 0 is kept for counts, as in Chart_Erg_Click.
            ReDim Chart_Para(Anz_Serien, Anz_Werte, 2)

            ReDim Achsen_Para(Anz_Serien, 10)
            Chart_Para(0, 0, 0) = Anz_Serien

            Achsen_Para(0, 1) = Prob_Chart_Erg.ChartAreas(0).AxisX.Title
            Achsen_Para(0, 2) = Prob_Chart_Erg.ChartAreas(0).AxisX.Minimum
            Achsen_Para(0, 3) = Prob_Chart_Erg.ChartAreas(0).AxisX.Maximum
            Achsen_Para(0, 4) = Prob_Chart_Erg.ChartAreas(0).AxisX.Interval
            If Prob_Chart_Erg.ChartAreas(0).AxisX.IsLogarithmic Then
                '-> 0 = lin; 1 = log
                Achsen_Para(0, 5) = 1
            Else
                Achsen_Para(0, 5) = 0
            End If

            Achsen_Para(0, 6) = Prob_Chart_Erg.ChartAreas(0).AxisY.Title
            Achsen_Para(0, 7) = Prob_Chart_Erg.ChartAreas(0).AxisY.Minimum
            Achsen_Para(0, 8) = Prob_Chart_Erg.ChartAreas(0).AxisY.Maximum
            Achsen_Para(0, 9) = Prob_Chart_Erg.ChartAreas(0).AxisY.Interval
            If Prob_Chart_Erg.ChartAreas(0).AxisY.IsLogarithmic Then
                Achsen_Para(0, 10) = 1
            Else
                Achsen_Para(0, 10) = 0
            End If


            ' Per series: point count in (j,0,0), style in Achsen_Para row j, points in slots 1
            ' upward.
            For j As Integer = 1 To Anz_Serien
                Anz_Werte = Prob_Chart_Erg.Series(j - 1).Points.Count
                Chart_Para(j, 0, 0) = Anz_Werte
                Achsen_Para(j, 1) = Prob_Chart_Erg.Series(j - 1).Name
                Achsen_Para(j, 2) = Prob_Chart_Erg.Series(j - 1).ChartType
                Achsen_Para(j, 3) = Prob_Chart_Erg.Series(j - 1).Color
                Achsen_Para(j, 4) = Prob_Chart_Erg.Series(j - 1).BorderWidth
                Achsen_Para(j, 5) = Prob_Chart_Erg.Series(j - 1).BorderDashStyle

                For k As Integer = 1 To Anz_Werte
                    Chart_Para(j, k, 1) = Prob_Chart_Erg.Series(j - 1).Points(k - 1).XValue
                    Chart_Para(j, k, 2) = Prob_Chart_Erg.Series(j - 1).Points(k - 1).YValues(0)
                Next
            Next

            AD_Chart_darstellen(Chart_Para, Achsen_Para)
        End If
    End Sub

    ''' <summary>
    ''' Same packing as Chart_Erg_Click, for the single-evaluation chart.
    ''' </summary>
    Private Sub Prob_Chart_Erg_einzel_Click(sender As Object, e As EventArgs) Handles Prob_Chart_Erg_einzel.Click
        Dim Anz_Serien As Integer
        Dim Anz_Werte As Integer

        Dim Chart_Para(1, 1, 2) As Double
        Dim Achsen_Para(1, 10) As Object

        Anz_Serien = Prob_Chart_Erg_einzel.Series.Count
        If Anz_Serien = 0 Then
            Exit Sub
        Else
            Anz_Werte = 0
            For i As Integer = 1 To Anz_Serien
                If Anz_Werte < Prob_Chart_Erg_einzel.Series(i - 1).Points.Count Then
                    Anz_Werte = Prob_Chart_Erg_einzel.Series(i - 1).Points.Count
                End If
            Next

            ' Sized by the longest series. Index 0 is kept for counts, as in Chart_Erg_Click.
            ReDim Chart_Para(Anz_Serien, Anz_Werte, 2)

            ReDim Achsen_Para(Anz_Serien, 10)
            Chart_Para(0, 0, 0) = Anz_Serien

            Achsen_Para(0, 1) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Title
            Achsen_Para(0, 2) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Minimum
            Achsen_Para(0, 3) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Maximum
            Achsen_Para(0, 4) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Interval
            If Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.IsLogarithmic Then
                '-> 0 = lin; 1 = log
                Achsen_Para(0, 5) = 1
            Else
                Achsen_Para(0, 5) = 0
            End If

            Achsen_Para(0, 6) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Title
            Achsen_Para(0, 7) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Minimum
            Achsen_Para(0, 8) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Maximum
            Achsen_Para(0, 9) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Interval
            If Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.IsLogarithmic Then
                Achsen_Para(0, 10) = 1
            Else
                Achsen_Para(0, 10) = 0
            End If

            ' Points are copied up to each series' own count, so shorter series leave trailing
            ' zeros.
            For j As Integer = 1 To Anz_Serien
                Anz_Werte = Prob_Chart_Erg_einzel.Series(j - 1).Points.Count
                Chart_Para(j, 0, 0) = Anz_Werte
                Achsen_Para(j, 1) = Prob_Chart_Erg_einzel.Series(j - 1).Name
                Achsen_Para(j, 2) = Prob_Chart_Erg_einzel.Series(j - 1).ChartType
                Achsen_Para(j, 3) = Prob_Chart_Erg_einzel.Series(j - 1).Color
                Achsen_Para(j, 4) = Prob_Chart_Erg_einzel.Series(j - 1).BorderWidth
                Achsen_Para(j, 5) = Prob_Chart_Erg_einzel.Series(j - 1).BorderDashStyle

                For k As Integer = 1 To Anz_Werte
                    Chart_Para(j, k, 1) = Prob_Chart_Erg_einzel.Series(j - 1).Points(k - 1).XValue
                    Chart_Para(j, k, 2) = Prob_Chart_Erg_einzel.Series(j - 1).Points(k - 1).YValues(0)
                Next
            Next

            AD_Chart_darstellen(Chart_Para, Achsen_Para)
        End If
    End Sub

    Private Sub PicBox_Help_Click(sender As Object, e As EventArgs) Handles PicBox_Help.Click

    End Sub

    ''' <summary>
    ''' Same packing as Chart_Erg_Click, for the status chart of the cross-section calculation.
    ''' </summary>
    Private Sub RDO_A_Q_Chart_ErmStatus_Click(sender As Object, e As EventArgs) Handles RDO_A_Q_Chart_ErmStatus.Click
        Dim Anz_Serien As Integer
        Dim Anz_Werte As Integer

        Dim Chart_Para(1, 1, 2) As Double
        Dim Achsen_Para(1, 10) As Object

        Anz_Serien = RDO_A_Q_Chart_ErmStatus.Series.Count
        If Anz_Serien = 0 Then
            Exit Sub
        Else
            Anz_Werte = 0
            For i As Integer = 1 To Anz_Serien
                If Anz_Werte < RDO_A_Q_Chart_ErmStatus.Series(i - 1).Points.Count Then
                    Anz_Werte = RDO_A_Q_Chart_ErmStatus.Series(i - 1).Points.Count
                End If
            Next

            ' Sized by the longest series. Index 0 is kept for counts, as in Chart_Erg_Click.
            ReDim Chart_Para(Anz_Serien, Anz_Werte, 2)

            ReDim Achsen_Para(Anz_Serien, 10)
            Chart_Para(0, 0, 0) = Anz_Serien

            Achsen_Para(0, 1) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.Title
            Achsen_Para(0, 2) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.Minimum
            Achsen_Para(0, 3) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.Maximum
            Achsen_Para(0, 4) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.Interval
            If RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.IsLogarithmic Then
                '-> 0 = lin; 1 = log
                Achsen_Para(0, 5) = 1
            Else
                Achsen_Para(0, 5) = 0
            End If

            Achsen_Para(0, 6) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisY.Title
            Achsen_Para(0, 7) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisY.Minimum
            Achsen_Para(0, 8) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisY.Maximum
            Achsen_Para(0, 9) = RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisY.Interval
            If RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisY.IsLogarithmic Then
                Achsen_Para(0, 10) = 1
            Else
                Achsen_Para(0, 10) = 0
            End If


            ' Series style goes into Achsen_Para row j and points into Chart_Para row j, starting
            ' at slot 1.
            For j As Integer = 1 To Anz_Serien
                Anz_Werte = RDO_A_Q_Chart_ErmStatus.Series(j - 1).Points.Count
                Chart_Para(j, 0, 0) = Anz_Werte
                Achsen_Para(j, 1) = RDO_A_Q_Chart_ErmStatus.Series(j - 1).Name
                Achsen_Para(j, 2) = RDO_A_Q_Chart_ErmStatus.Series(j - 1).ChartType
                Achsen_Para(j, 3) = RDO_A_Q_Chart_ErmStatus.Series(j - 1).Color
                Achsen_Para(j, 4) = RDO_A_Q_Chart_ErmStatus.Series(j - 1).BorderWidth
                Achsen_Para(j, 5) = RDO_A_Q_Chart_ErmStatus.Series(j - 1).BorderDashStyle

                For k As Integer = 1 To Anz_Werte
                    Chart_Para(j, k, 1) = RDO_A_Q_Chart_ErmStatus.Series(j - 1).Points(k - 1).XValue
                    Chart_Para(j, k, 2) = RDO_A_Q_Chart_ErmStatus.Series(j - 1).Points(k - 1).YValues(0)
                Next
            Next

            AD_Chart_darstellen(Chart_Para, Achsen_Para)
        End If
    End Sub
#End Region

    Private Sub F_RDO_Main_Load(sender As Object, e As EventArgs)

    End Sub
#End Region

End Class
