' Builds a side-by-side comparison of asphalt RDO calculation variants on a form. On load, the
' grid is filled with the list entries that carry the in-list flag, each with an unchecked
' selection box. Clicking the refresh picture rebuilds the display panel: one group box per
' checked row, each holding a section image and a seven-row result table. Per file, the stored
' input data is read first, then the computed results, and only when both succeed are the image
' and values filled in. Label texts follow Prog_SPN_index, where 2 gives English and other values
' give German.
Imports AD_0
Imports AD_1
Imports AD_DatVerw

Public Class F_RDO_Asphalt_Variantenvergleich_

    ''' <summary>
    ''' One ToolTip instance is shared by every hover, so repeated hovers reuse it rather than
    ''' creating new ones.
    ''' </summary>
    Dim tt As New ToolTip

    ''' <summary>
    ''' Index 2 shows the English tip, and every other index, including unexpected ones, falls back
    ''' to the German text.
    ''' </summary>
    Private Sub PicBox_Refresh_MOver(sender As Object, e As EventArgs) Handles PicBox_Refresh.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("aktualisieren", Me.PicBox_Refresh)
            Case 2
                tt.Show("Refresh", Me.PicBox_Refresh)
            Case Else
                tt.Show("aktualisieren", Me.PicBox_Refresh)
        End Select
    End Sub

    Private Sub F_RDO_Asphalt_Variantenvergleich__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim RDO_RSO_Liste(1, 4) As Object ' RDO_RSO Array Zeile-0: R0 || Zeile-1: RSO ; [,0]: Liste-Anzahl || [,1]: Liste [,2]: in Liste? 0=nein; 1=ja; [,3]: akt. Zeilenpos. DataGridview; [,4]: Ergebnis Nachweis erbracht? dann "1" sonst "0"

        ' Clears comparison boxes left from an earlier display so the panel starts empty until
        ' refresh is clicked.
        Panel_Darstellung.Controls.Clear()
        Dim i As Integer
        Select Case Prog_SPN_index
            Case 1
                DataGrid_RDO.Columns(0).HeaderText = "RDO Datei"
                DataGrid_RDO.Columns(1).HeaderText = "Auswahl"
            Case 2
                DataGrid_RDO.Columns(0).HeaderText = "RDO File"
                DataGrid_RDO.Columns(1).HeaderText = "Select"
        End Select

        ' Fills RDO_RSO_Liste; the loops below read the entry count from cell (0,0) and entries
        ' from rows 1 onward.
        RDO_RSO_Auswahl(RDO_RSO_Liste)

        ' First pass only counts flagged entries, because RowCount must be set before rows can be
        ' addressed by index.
        i = 0
        For ii = 1 To RDO_RSO_Liste(0, 0) Step 1
            If RDO_RSO_Liste(ii, 2) = 1 Then
                i += 1
            End If
        Next
        DataGrid_RDO.RowCount = i

        ' Second pass writes the flagged entries into consecutive grid rows, so unflagged entries
        ' leave no gaps; for example, if entries 1 and 3 are flagged, they land in rows 0 and 1.
        i = 0
        For ii = 1 To RDO_RSO_Liste(0, 0) Step 1
            If RDO_RSO_Liste(ii, 2) = 1 Then
                i += 1
                DataGrid_RDO.Rows(i - 1).Cells(0).Value = RDO_RSO_Liste(ii, 1)
                DataGrid_RDO.Rows(i - 1).Cells(1).Value = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Nothing is rebuilt until the user clicks, so checkbox changes in the grid take effect only
    ''' on refresh.
    ''' </summary>
    Private Sub PicBox_Refresh_Click(sender As Object, e As EventArgs) Handles PicBox_Refresh.Click
        RDO_A_Vergleich_aktualisieren()
    End Sub

    Sub RDO_A_Vergleich_aktualisieren()

        Dim CAbfr_Such(1, 1) As Object
        Dim RDO_Nu(2) As Integer
        Dim CAbfr_Such_Eig(1, 1), CAbfr_Such_Vgl(1, 1), CAbfr_Such_Rstf(1, 1) As Object
        Dim RDO_Rstf(3), RDO_Eig(16), ND_Last(9), RDO_Geolog(9) As Object

        Dim Fehler As Integer

        Dim RDO_A_Daten(1, 1, 1) As Double

        Dim pfad As String

        ' Old images are disposed before their group boxes to release bitmap resources; ToArray
        ' takes a snapshot of the controls, and Clear afterwards removes the disposed boxes from
        ' the panel.
        For Each GrB_Alt As GroupBox In Panel_Darstellung.Controls.OfType(Of GroupBox)().ToArray()
            For Each PicB_Alt As PictureBox In GrB_Alt.Controls.OfType(Of PictureBox)()
                If PicB_Alt.Image IsNot Nothing Then PicB_Alt.Image.Dispose()
            Next
            GrB_Alt.Dispose()
        Next
        Panel_Darstellung.Controls.Clear()


        ' With an empty grid there are no rows to select, so setting the current cell below would
        ' fail.
        If DataGrid_RDO.RowCount = 0 Then Exit Sub


        DataGrid_RDO.Rows(0).Cells(0).Selected = True
        '--  Set the current cell (same as the selected cell, in our case)
        DataGrid_RDO.CurrentCell = DataGrid_RDO.Rows(0).Cells(0)


        ' -- Funktionsdurchlauf einmal, um die Zahl der ausgewählten CheckBoxen festzustellen
        Dim Auswahl_Anzahl As Integer
        Auswahl_Anzahl = 0
        ' Checked rows are counted first so the file-name and control arrays can be sized to the
        ' selection; index 0 of each array stays unused.
        For zz1 = 1 To DataGrid_RDO.RowCount Step 1
            If DataGrid_RDO.Rows(zz1 - 1).Cells(1).Value = True Then Auswahl_Anzahl += 1
        Next


        ' No checked rows leaves the panel empty after the cleanup above.
        If Auswahl_Anzahl = 0 Then Exit Sub

        Dim RDO_Dateien(Auswahl_Anzahl) As String
        Auswahl_Anzahl = 0
        For zz1 = 1 To DataGrid_RDO.RowCount Step 1
            If DataGrid_RDO.Rows(zz1 - 1).Cells(1).Value = True Then
                Auswahl_Anzahl += 1
                RDO_Dateien(Auswahl_Anzahl) = DataGrid_RDO.Rows(zz1 - 1).Cells(0).Value
            End If
        Next

        Dim GrBox_Verg(Auswahl_Anzahl) As GroupBox
        Dim Lab_Info(Auswahl_Anzahl), Lab_Datei(Auswahl_Anzahl) As Label
        Dim PicB_RDO_Schnitt(Auswahl_Anzahl) As PictureBox
        Dim DataG_RDO_Vgl(Auswahl_Anzahl) As DataGridView
        Dim Div_Position As Integer

        Dim infotext(7) As String
        Select Case Prog_SPN_index
            Case 1
                infotext(1) = "max. zul. AÜ:"
                infotext(2) = "Erm.-Status nach ND:"
                infotext(3) = "ND bis 100% Erm.:"
                infotext(4) = "geschätzte Kosten:"
                infotext(5) = "Häufigkeitsvert. TOF:"
                infotext(6) = "Achslastkollektiv:"
                infotext(7) = "B nach RStO 12:"
            Case 2
                infotext(1) = "max. allowed AP:"
                infotext(2) = "Fatigue state after LC:"
                infotext(3) = "LC to 100% FS:"
                infotext(4) = "Estimated cost:"
                infotext(5) = "Distribution of TG:"
                infotext(6) = "Distribution of ALC:"
                infotext(7) = "B according to RStO 12:"
        End Select

        For Vgl = 1 To Auswahl_Anzahl Step 1
            ' Each box is 300 px wide with a 10 px gap, so the x-offset is 310 per step; the third
            ' selection gets Div_Position 620 and sits at x = 625.
            Div_Position = (Vgl - 1) * 300 + 10 * (Vgl - 1)

            GrBox_Verg(Vgl) = New GroupBox()
            Me.Panel_Darstellung.Controls.Add(GrBox_Verg(Vgl))
            GrBox_Verg(Vgl).Location = New Point(5 + Div_Position, 0)
            GrBox_Verg(Vgl).Size = New Size(300, 560)

            Lab_Info(Vgl) = New Label()
            GrBox_Verg(Vgl).Controls.Add(Lab_Info(Vgl))
            Lab_Info(Vgl).Location = New Point(5, 15)
            Select Case Prog_SPN_index
                Case 1
                    Lab_Info(Vgl).Text = "RDO Datei :"
                Case 2
                    Lab_Info(Vgl).Text = "RDO File :"
            End Select
            Lab_Info(Vgl).Size = New Size(75, 20)

            Lab_Datei(Vgl) = New Label()
            GrBox_Verg(Vgl).Controls.Add(Lab_Datei(Vgl))
            Lab_Datei(Vgl).Location = New Point(80, 15)
            Lab_Datei(Vgl).Text = RDO_Dateien(Vgl)
            Lab_Datei(Vgl).Size = New Size(200, 20)

            ' RDO Schnittbild
            PicB_RDO_Schnitt(Vgl) = New PictureBox()
            GrBox_Verg(Vgl).Controls.Add(PicB_RDO_Schnitt(Vgl))
            PicB_RDO_Schnitt(Vgl).Location = New Point(7, 40)
            PicB_RDO_Schnitt(Vgl).Size = New Size(284, 349)
            PicB_RDO_Schnitt(Vgl).BorderStyle = BorderStyle.FixedSingle
            PicB_RDO_Schnitt(Vgl).SizeMode = PictureBoxSizeMode.Zoom

            ' RDO_Ergebnisse

            DataG_RDO_Vgl(Vgl) = New DataGridView()
            GrBox_Verg(Vgl).Controls.Add(DataG_RDO_Vgl(Vgl))
            DataG_RDO_Vgl(Vgl).Location = New Point(7, 395)
            DataG_RDO_Vgl(Vgl).Size = New Size(286, 200)
            DataG_RDO_Vgl(Vgl).ColumnCount = 2
            DataG_RDO_Vgl(Vgl).AllowUserToAddRows = False
            DataG_RDO_Vgl(Vgl).RowCount = 7
            DataG_RDO_Vgl(Vgl).ColumnHeadersVisible = False
            DataG_RDO_Vgl(Vgl).RowHeadersVisible = False
            DataG_RDO_Vgl(Vgl).Columns(0).Width = 150
            DataG_RDO_Vgl(Vgl).Columns(1).Width = 134
            DataG_RDO_Vgl(Vgl).BackgroundColor = Color.FromArgb(225, 237, 255)
            DataG_RDO_Vgl(Vgl).BorderStyle = BorderStyle.None
            ' The seven label texts fill column 0 in the same row order that the result block
            ' below writes into column 1.
            For z = 1 To 7
                DataG_RDO_Vgl(Vgl).Rows(z - 1).Cells(0).Value = infotext(z)
                DataG_RDO_Vgl(Vgl).Rows(z - 1).Cells(0).Style.BackColor = Color.LightGray
            Next

            ' The error flag is reset for each file, so one failing file does not suppress the
            ' files after it. On failure, that box keeps its labels with an empty value column.
            Fehler = 0
            ' -- Einlesen der Ausgangsdaten aus der RDO-Datei
            RDO_A_Datei_Daten_einlesen(RDO_Dateien(Vgl), CAbfr_Such, RDO_Nu, CAbfr_Such_Eig, CAbfr_Such_Vgl, CAbfr_Such_Rstf, RDO_Rstf, RDO_Eig, ND_Last, RDO_Geolog, Fehler)

            If Fehler = 0 Then ' -- Abfragen der berechneten Werte
                RDO_A_Ergebnis_laden(RDO_Dateien(Vgl), RDO_A_Daten, CAbfr_Such_Rstf, Fehler)

                If Fehler = 0 Then

                    ' The section image is expected at project path\RDO\<name>\<name>.bmp, with
                    ' the folder and file both named after the RDO entry.
                    pfad = Prog_Projekt_Pfad & "RDO\" & RDO_Dateien(Vgl) & "\" & RDO_Dateien(Vgl) & ".bmp"
                    Dim mystream As New IO.FileStream(pfad, IO.FileMode.Open)

                    Dim Schnittbild As New Bitmap(550, 550)

                    ' Copying the stream image into a new Bitmap lets the file stream be closed;
                    ' an image taken straight from FromStream needs its stream kept open.
                    Schnittbild = New Bitmap(System.Drawing.Image.FromStream(mystream))
                    mystream.Close()

                    PicB_RDO_Schnitt(Vgl).Image = Schnittbild

                    ' ------
                    ' Work-Around für die Abfrage, Lebensdauer 1

                    Dim Nachweis_Level(2) As Object
                    ' Finds the layer index lauf with the smallest value in slot 1 of
                    ' RDO_A_Daten(0, lauf, ·), which is the years figure shown in row 2. With
                    ' values 25, 12 and 40, level 2 is chosen. The strict comparison keeps the
                    ' earlier layer on ties, and with one layer the default of 1 stands.
                    Nachweis_Level(1) = RDO_A_Daten(0, 1, 1)
                    Nachweis_Level(2) = 1
                    If CAbfr_Such_Rstf(0, 0) > 1 Then
                        For lauf = 1 To CAbfr_Such_Rstf(0, 0) Step 1
                            If Nachweis_Level(1) > RDO_A_Daten(0, lauf, 1) Then
                                Nachweis_Level(1) = RDO_A_Daten(0, lauf, 1)
                                Nachweis_Level(2) = lauf
                            End If
                        Next
                    End If
                    ' ------

                    If RDO_A_Daten(0, Nachweis_Level(2), 2) > (10 ^ 9) Then
                        ' Allowed axle passes above 10^9 are shown as a fixed text instead of a
                        ' formatted number.
                        DataG_RDO_Vgl(Vgl).Rows(0).Cells(1).Value = ">100.000.000"
                    Else
                        DataG_RDO_Vgl(Vgl).Rows(0).Cells(1).Value = RDO_A_Daten(0, Nachweis_Level(2), 2).ToString("N0")
                    End If

                    ' The fatigue state is read at the first index given by RDO_Geolog(6), for the
                    ' governing layer found above, in slot 5.
                    DataG_RDO_Vgl(Vgl).Rows(1).Cells(1).Value = RDO_A_Daten(RDO_Geolog(6), Nachweis_Level(2), 5).ToString("n2") & " [%]"
                    ' Up to and including 100 % counts as passing and is shaded green; anything
                    ' higher is shaded pink.
                    If RDO_A_Daten(RDO_Geolog(6), Nachweis_Level(2), 5) <= 100 Then
                        DataG_RDO_Vgl(Vgl).Rows(1).Cells(1).Style.BackColor = Color.LightGreen
                    Else
                        DataG_RDO_Vgl(Vgl).Rows(1).Cells(1).Style.BackColor = Color.LightPink
                    End If

                    DataG_RDO_Vgl(Vgl).Rows(2).Cells(1).Value = RDO_A_Daten(0, Nachweis_Level(2), 1).ToString("n2") & " [Jahre]"

                    ' --- Materialfeldübergabe ist nötig, bevor Berechnungsfunktion aufgerufen werden kann.

                    Dim CAbfr_Mat(1, 8), CAbfr_Mat_AK(1, 4), CAbfr_Mat_Dicke(1, 7), CAbfr_Mat_Dicke_AK(1, 5), CAbf_Mat_Dicke_TS(1, 8) As Object ' Array für die Ausgabe der ausgewählten Datensätze mit Bezeichnung
                    Dim Materialkosten As Double

                    ' Loads the material tables for the data source named in RDO_Geolog(8), which
                    ' the cost function needs in CAbfr_Mat and CAbfr_Mat_Dicke_AK.
                    MDB_oeffnen(1, RDO_Geolog(8), CAbfr_Mat, CAbfr_Mat_AK, CAbfr_Mat_Dicke, CAbfr_Mat_Dicke_AK, CAbf_Mat_Dicke_TS, Fehler)
                    ' The flag is cleared so a material-loading error does not by itself suppress
                    ' the cost attempt; only the cost function's own flag decides the cell text.
                    Fehler = 0

                    Func_KAufbau_Kosten(CAbfr_Such, Materialkosten, Fehler, CAbfr_Mat_Dicke_AK, CAbfr_Mat)

                    If Fehler = 0 Then
                        ' Costs are rounded to two decimals; if the cost function fails, only the
                        ' unit text is shown.
                        DataG_RDO_Vgl(Vgl).Rows(3).Cells(1).Value = CStr(Math.Round(Materialkosten, 2)) & " [€/m²]"
                    Else
                        DataG_RDO_Vgl(Vgl).Rows(3).Cells(1).Value = "[€/m²]"
                    End If

                    ' RDO_Eig(2) selects which helper fills the distribution cell; values other
                    ' than 1 or 2 leave it empty.
                    If RDO_Eig(2) = 1 Then DataG_RDO_Vgl(Vgl).Rows(4).Cells(1).Value = H_T_ncT(RDO_Eig(4), 0, 0)
                    If RDO_Eig(2) = 2 Then DataG_RDO_Vgl(Vgl).Rows(4).Cells(1).Value = H_T_RDO(RDO_Eig(4), 14)

                    DataG_RDO_Vgl(Vgl).Rows(5).Cells(1).Value = H_ALK(RDO_Eig(6), 0, 0)

                    Dim TOF_ALK_Vert
                    ' ND_Last(8) is shown in millions with one decimal, so 12,345,678 becomes 12.3
                    ' Mio; when the entry is Nothing, the placeholder "[-]" is used, still
                    ' followed by " Mio".
                    If ND_Last(8) <> Nothing Then

                        TOF_ALK_Vert = Math.Round(ND_Last(8) / (10 ^ 6), 1)
                    Else
                        TOF_ALK_Vert = "[-]"
                    End If

                    DataG_RDO_Vgl(Vgl).Rows(6).Cells(1).Value = TOF_ALK_Vert & " Mio"

                End If
            End If
        Next


    End Sub

End Class
