''' <summary>
''' Lets the user edit an axle load distribution: a name, a number of classes, and a grid that holds
''' each class's number, axle load and frequency in percent, with a bar chart of the frequencies.
''' Changing the class count resizes the grid and numbers its rows. The sum button totals the
''' frequencies, marks the total green only at exactly 100, flags non-positive axle loads and
''' redraws the chart. OK reuses that sum check and closes the form only when the total is 100. It
''' reports the outcome through AD_0.Mod_0.Prog_Abfrage: 1 for OK, 0 for cancel.
''' </summary>
Public Class F_KuV_ALK_bearbeiten_

    Private Sub F_KuV_ALK_bearbeiten__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 1 sets German captions and 2 sets English ones; any other value leaves the
        ' designer texts unchanged.
        Select Case AD_0.Mod_0.Prog_SPN_index

            Case 1

                Me.Text = "Achslastkollektiv bearbeiten"

                Me.Label_BezALK.Text = "Bez. Achslastkollektiv:"
                Me.Label_AnzALK.Text = "Anzahl Achlastklassen:"
                Me.Label_EinzelH.Text = "Einzelhäufigkeiten:"

                Me.KuV_DataGrid_H.Columns(0).HeaderText = "ALK-Nr."
                Me.KuV_DataGrid_H.Columns(1).HeaderText = "Achslast AL [t]"
                Me.KuV_DataGrid_H.Columns(2).HeaderText = "Einzelhäufigkeit [%]"

                Me.Button_Summe.Text = "Summe"

                Me.Label_Summe.Text = "Summe:"

                Me.Label_DiagrammBez.Text = "Häufigkeitsverteilung:"
                Me.KuV_Chart_H.ChartAreas(0).AxisX.Title = "Achslastklasse [-]"
                Me.KuV_Chart_H.ChartAreas(0).AxisY.Title = "Häufigkeit [%]"

                Me.Button_Abbrechen.Text = "Abbrechen"

            Case 2

                Me.Text = "Edit axle load distribution"

                Me.Label_BezALK.Text = "Name of axle load distr.:"
                Me.Label_AnzALK.Text = "Num. axle load classes:"
                Me.Label_EinzelH.Text = "Frequency of occurrance:"

                Me.KuV_DataGrid_H.Columns(0).HeaderText = "Nr. ALC"
                Me.KuV_DataGrid_H.Columns(1).HeaderText = "Axle load AL [t]"
                Me.KuV_DataGrid_H.Columns(2).HeaderText = "Frequency [%]"

                Me.Button_Summe.Text = "Sume"

                Me.Label_Summe.Text = "Sume:"

                Me.Label_DiagrammBez.Text = "Probability distribution:"
                Me.KuV_Chart_H.ChartAreas(0).AxisX.Title = "Axle load class [-]"
                Me.KuV_Chart_H.ChartAreas(0).AxisY.Title = "Frequency [%]"

                Me.Button_Abbrechen.Text = "Cancel"

        End Select

    End Sub

    Private Sub KuV_Num_ALK_ValueChanged(sender As Object, e As EventArgs) Handles KuV_Num_ALK.ValueChanged

        Dim variable_X As Integer

        variable_X = Convert.ToInt32(Me.KuV_Num_ALK.Value)

        ' A count of zero leaves the grid and the old sum as they were.
        If variable_X <> 0 Then

            ' Grid initialisieren -------------------------------------------------------------------
            Me.KuV_DataGrid_H.RowCount = variable_X ' Zeilenanzahl

            '   Zeilennummer in erste Spalte übertragen (ab Spalte 1 bis Spaltenzahl variable_X)
            For iZeileZeilennr = 1 To variable_X
                ' Column 0 gets numbers 1 to N, shaded grey and locked, so only the axle load and
                ' frequency columns are edited. Resetting the sum text makes the user recompute it
                ' after resizing.
                Me.KuV_DataGrid_H.Rows(iZeileZeilennr - 1).Cells(0).Value = iZeileZeilennr
                Me.KuV_DataGrid_H.Rows(iZeileZeilennr - 1).Cells(0).Style.BackColor = Color.LightGray
                Me.KuV_DataGrid_H.Rows(iZeileZeilennr - 1).Cells(0).ReadOnly = True
            Next

            ' Textbox leeren ------------------------------------------------------------------------
            Me.KuV_txt_Summe.Text = ""

        End If

    End Sub

    Private Sub Button_Summe_Click(sender As Object, e As EventArgs) Handles Button_Summe.Click

        ' Berechnung der Summe --------------------------------------------------------------------
        Dim Summe_Akt As Double
        Summe_Akt = 0

        For i_ALK = 1 To Me.KuV_DataGrid_H.RowCount

            ' Aufsummierung
            Dim Einzelhaeufigkeit As Double
            ' Each frequency is rounded to 6 decimals before it is added. For example, three
            ' entries of 33.3333333 each become 33.333333 and total 99.999999, which fails the
            ' check against 100.
            Einzelhaeufigkeit = Math.Round(AD_0.Func_2.Str2Val(Me.KuV_DataGrid_H.Rows(i_ALK - 1).Cells(2).Value), 6)
            Summe_Akt = Summe_Akt + Einzelhaeufigkeit

            ' Prüfung auf Potivität Wert Achslast
            If AD_0.Func_2.Str2Val(Me.KuV_DataGrid_H.Rows(i_ALK - 1).Cells(1).Value) <= 0 Then
                ' A zero or negative axle load only colours the cell pink. It does not stop the
                ' sum or the OK step.
                Me.KuV_DataGrid_H.Rows(i_ALK - 1).Cells(1).Style.BackColor = Color.LightPink
            Else
                Me.KuV_DataGrid_H.Rows(i_ALK - 1).Cells(1).Style.BackColor = Color.White
            End If

        Next i_ALK

        ' Rounding the total to 8 decimals removes floating-point noise, so entries such as 50, 30
        ' and 20 give exactly 100.
        Summe_Akt = Math.Round(Summe_Akt, 8)

        ' Ausgabe der Summe -----------------------------------------------------------------------
        Me.KuV_txt_Summe.Text = Summe_Akt
        ' The total is compared after passing through the textbox text, so the test uses the same
        ' value the user sees.
        If AD_0.Func_2.Str2Val(Me.KuV_txt_Summe.Text) <> 100 Then
            Me.KuV_txt_Summe.BackColor = Color.LightPink
        Else
            Me.KuV_txt_Summe.BackColor = Color.LightGreen
        End If

        Diagramm_aktualisieren()

    End Sub

    Private Sub Diagramm_aktualisieren()

        '' Balkendiagramm aktuallisieren, wenn Änderungen stattfinden -----------------------------
        'Sonstige Init
        Dim zeilen_anzahl As Integer
        Dim sSerienName As String
        Dim AchslastKlassenAnzahl As Double

        zeilen_anzahl = Me.KuV_DataGrid_H.RowCount
        sSerienName = Me.KuV_TextBox_BezALK.Text
        ' The X axis runs from 0 to the row count plus 1, so the bars at 1 and N do not sit on the
        ' plot edge.
        AchslastKlassenAnzahl = zeilen_anzahl + 1

        '   Objekte und Attribute ansprechen

        Me.KuV_Chart_H.Series(0).Points.Clear()

        ' The series takes the distribution name typed by the user, which shows as the chart
        ' legend text.
        Me.KuV_Chart_H.Series(0).Name = sSerienName
        Me.KuV_Chart_H.ChartAreas(0).AxisX.Maximum = AchslastKlassenAnzahl
        Me.KuV_Chart_H.ChartAreas(0).AxisX.Minimum = 0
        Me.KuV_Chart_H.ChartAreas(0).AxisX.Interval = 1

        For iZeileZeilennr = 1 To zeilen_anzahl
            ' Frequencies are plotted from the raw cell values, not from the rounded values used
            ' for the sum.
            Me.KuV_Chart_H.Series(0).Points.AddXY(iZeileZeilennr, Me.KuV_DataGrid_H.Rows(iZeileZeilennr - 1).Cells(2).Value)
        Next

    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click

        '' Fenster schließen --------------------------------------------------------------------------
        AD_0.Mod_0.Prog_Abfrage = 0
        ' Before closing, the flag is set to 0 so that code reading Prog_Abfrage sees a cancel.
        Me.Close()

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        '' Prüfen ob Summe korrekt ist ----------------------------------------------------------------
        Button_Summe_Click(sender, e)
        ' The form stays open on a wrong total; the recomputed sum field is already pink.
        If AD_0.Func_2.Str2Val(Me.KuV_txt_Summe.Text) <> 100 Then

            Me.KuV_txt_Summe.BackColor = Color.LightPink

            Exit Sub

        End If

        '' Fenster schließen --------------------------------------------------------------------------
        AD_0.Mod_0.Prog_Abfrage = 1
        ' The flag is set to 1 and the form is hidden rather than closed.
        Me.Hide()

    End Sub


End Class
