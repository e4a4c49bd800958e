Imports AD_0
Imports AD_DatVerw
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module DALRODOR_Bearbeiten

    ''' <summary>
    ''' Dialog für eine neue Materialdatenbank: Name und MDB-Typ (1 GMW, 2 Polynom, 3 GMW lin.
    ''' Polynom, 4 GMW Temperatur). temp_Abfrage = 1 heißt Abbruch. Geschrieben wird erst beim
    ''' Speichern (MDB_speichern legt Material\&lt;Name&gt;\ an).
    ''' </summary>
    Public Sub MDB_neu_anlegen(ByRef temp_Abfrage As Integer, ByRef temp_MDB_Name As String, ByRef temp_MDB_Typ As Integer)
        Dim f_neu As New F_MDB_neu_

        Prog_Abfrage = 0
        f_neu.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Abfrage = 1
            Exit Sub
        End If

        temp_Abfrage = 0
        temp_MDB_Name = f_neu.TextBox_MDB_Bez.Text
        temp_MDB_Typ = f_neu.ComboBox_MDB_Typ.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Listet die Materialdatenbanken des Projekts (MDB_Auswahl_Erstellen) in F_MDB_Open_ und gibt
    ''' den Namen der gewählten zurück. temp_Abfrage ungleich 0 heißt Abbruch.
    ''' </summary>
    Public Sub MDB_Auswahl_oeffnen(ByRef temp_MDB_Name As String, ByRef temp_Abfrage As Integer)
        Dim f_open As New F_MDB_Open_
        Dim MDB_Liste(1, 3) As Object
        Dim temp_Error As Integer
        Dim i As Integer

        DALRODOR_DatV.MDB_Auswahl_Erstellen(MDB_Liste, temp_Error)

        For i = 1 To MDB_Liste(0, 0)
            ' Zeilen ohne .MDB (Ordner ohne Datenbank) bleiben leer und werden nicht gezeigt.
            If MDB_Liste(i, 1) Is Nothing Then Exit For
            f_open.DataGrid_Datei.Rows.Add()
            f_open.DataGrid_Datei.Rows(i - 1).Cells(0).Value = MDB_Liste(i, 1)
            f_open.DataGrid_Datei.Rows(i - 1).Cells(1).Value = MDB_Liste(i, 3)
            f_open.DataGrid_Datei.Rows(i - 1).Cells(1).Style.BackColor = Color.GreenYellow
            f_open.DataGrid_Datei.Rows(i - 1).Cells(2).Value = MDB_Liste(i, 2)
            Select Case Prog_SPN_index
                Case 2
                    f_open.DataGrid_Datei.Rows(i - 1).Cells(3).Value = "open"
                Case Else
                    f_open.DataGrid_Datei.Rows(i - 1).Cells(3).Value = "öffnen"
            End Select
        Next

        Prog_Abfrage = 0
        f_open.ShowDialog()

        If Prog_Abfrage = 0 Then
            temp_Abfrage = 1
            Exit Sub
        End If

        temp_MDB_Name = f_open.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value
        temp_Abfrage = 0
    End Sub

    ''' <summary>
    ''' Vorschau eines Materials aus der Übersicht: Asphalt (ADS, ABS, ATS) in F_MDB_Vorschau_ASP_
    ''' mit Hauptkurve, E-T-Funktion (f = 10 Hz), Ermüdungsfunktion und Kälteverhalten samt
    ''' Versuchsdaten; alle anderen Kennungen in F_MDB_Vorschau_Allg_ mit ihren Kennwerten.
    ''' </summary>
    Public Sub MDB_Vorschau_laden(ByVal temp_MatBez As String)
        Dim Mat_Nr As Integer = 0
        Dim MatKennung As String
        Dim Daten_dia(1, 1) As Double
        Dim VD_dia(1, 1) As Double
        Dim Bez() As String
        Dim Einheit() As String
        Dim i As Integer

        For i = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(i, 1) = temp_MatBez Then
                Mat_Nr = i
                Exit For
            End If
        Next
        If Mat_Nr = 0 Then Exit Sub

        MatKennung = CStr(MDB_Daten_Steif(Mat_Nr, 2))

        If MatKennung = "ADS" Or MatKennung = "ABS" Or MatKennung = "ATS" Then

            Dim F_Vorschau As New F_MDB_Vorschau_ASP_
            F_Vorschau.TextBox_MatBez.Text = temp_MatBez
            F_Vorschau.TextBox_MischGArt.Text = MatKennung

            ' Steifigkeitsparameter (Spalten 3 bis 8), Beschriftung wie in der Materialansicht
            Select Case MDB_Daten_Steif(0, 1)
                Case 1
                    Bez = {"E_min", "E_max", "z₁", "z₀", "T₀", "Φ"}
                    Einheit = {"[N/mm²]", "[N/mm²]", "[-]", "[-]", "[°C]", "[-]"}
                Case 2
                    Bez = {"a₁", "a₂", "a₃", "a₄", "a₅", "a₆"}
                    Einheit = {"[-]", "[-]", "[-]", "[-]", "[-]", "[-]"}
                Case Else
                    Bez = {"E_min", "E_max", "b₁₂", "b₁₁", "b₀", "Tᵣ"}
                    Einheit = {"[N/mm²]", "[N/mm²]", "[-]", "[-]", "[-]", "[°C]"}
            End Select
            F_Vorschau.MDB_ASP_DataGrid_Steif.AllowUserToAddRows = False
            For i = 1 To 6
                F_Vorschau.MDB_ASP_DataGrid_Steif.Rows.Add(Bez(i - 1), MDB_Daten_Steif(Mat_Nr, i + 2), Einheit(i - 1))
            Next

            ' Ermüdung (k, n) und Kälteverhalten (b₁ bis b₅)
            F_Vorschau.MDB_ASP_DataGrid_Erm.AllowUserToAddRows = False
            F_Vorschau.MDB_ASP_DataGrid_Erm.Rows.Add("k", MDB_Daten_Ermued(Mat_Nr, 3), "[-]")
            F_Vorschau.MDB_ASP_DataGrid_Erm.Rows.Add("n", MDB_Daten_Ermued(Mat_Nr, 4), "[-]")
            F_Vorschau.MDB_ASP_DataGrid_kryo.AllowUserToAddRows = False
            Bez = {"b₁", "b₂", "b₃", "b₄", "b₅"}
            For i = 1 To 5
                F_Vorschau.MDB_ASP_DataGrid_kryo.Rows.Add(Bez(i - 1), MDB_Daten_Kaelte(Mat_Nr, i + 2), "[-]")
            Next

            ' Diagramme: Hauptkurve mit Versuchsdaten, E-T-Funktion bei 10 Hz, Ermüdungsfunktion
            ' mit Versuchsdaten, kryogene Spannung
            MDB_datapoints_dia1(Mat_Nr, Daten_dia)
            MDB_datapoints_VD_Mastercurve(Mat_Nr, VD_dia)
            MDB_Vorschau_Chart(F_Vorschau.MDB_Chart1_ASP, Daten_dia, VD_dia)

            F_Vorschau.MDB_txt_F_ASP.Text = "10"
            ReDim Daten_dia(1, 1)
            MDB_datapoints_dia2(Mat_Nr, 10, Daten_dia)
            ReDim VD_dia(1, 1)
            MDB_Vorschau_Chart(F_Vorschau.MDB_Chart2_ASP, Daten_dia, VD_dia)

            ReDim Daten_dia(1, 1)
            MDB_datapoints_dia3(Mat_Nr, Daten_dia)
            MDB_datapoints_VD_Ermued(Mat_Nr, VD_dia)
            MDB_Vorschau_Chart(F_Vorschau.MDB_Chart3_ASP, Daten_dia, VD_dia)
            F_Vorschau.MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic = True
            F_Vorschau.MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic = True

            ReDim Daten_dia(1, 1)
            MDB_datapoints_dia4(Mat_Nr, Daten_dia)
            ReDim VD_dia(1, 1)
            MDB_Vorschau_Chart(F_Vorschau.MDB_Chart4_ASP, Daten_dia, VD_dia)

            F_Vorschau.ShowDialog()

        Else

            Dim F_Vorschau As New F_MDB_Vorschau_Allg_
            F_Vorschau.TextBox_MatBez.Text = temp_MatBez
            F_Vorschau.TextBox_MatArt.Text = MatKennung

            ' Kennwerte je Kennung wie in der Materialansicht (ab Spalte 3)
            Select Case MatKennung
                Case "FSS", "ToB"
                    Bez = {"EV2", "ES", "max. ES"}
                Case "HGT"
                    Bez = {"E_ATS", "E_HGT"}
                Case "Boden"
                    Bez = {"EV2"}
                Case Else
                    Bez = {"E"}
            End Select
            F_Vorschau.MDB_Allg_DataGrid_Steif.AllowUserToAddRows = False
            F_Vorschau.MDB_Chart1_Allg.Series(0).Points.Clear()
            For i = 1 To Bez.Length
                F_Vorschau.MDB_Allg_DataGrid_Steif.Rows.Add(Bez(i - 1), MDB_Daten_Steif(Mat_Nr, i + 2), "[N/mm²]")
                F_Vorschau.MDB_Chart1_Allg.Series(0).Points.AddXY(i, Str2Val(MDB_Daten_Steif(Mat_Nr, i + 2)))
            Next
            F_Vorschau.MDB_Chart1_Allg.Series(0).ChartType = SeriesChartType.Column

            F_Vorschau.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Trägt die Kurve (Anzahl in (0,0), x in Zeile 1, y in Zeile 2) in die erste Series des
    ''' Vorschau-Diagramms ein und die Versuchsdaten (Anzahl in (1,0), x in Spalte 1, y in Spalte 2)
    ''' als Punkte in eine zweite Series "VD".
    ''' </summary>
    Private Sub MDB_Vorschau_Chart(ByVal temp_Chart As Chart, ByVal temp_Daten_dia As Double(,), ByVal temp_VD_dia As Double(,))
        Dim Kp As Integer

        temp_Chart.Series(0).Points.Clear()
        For Kp = 1 To temp_Daten_dia(0, 0)
            temp_Chart.Series(0).Points.AddXY(temp_Daten_dia(1, Kp), temp_Daten_dia(2, Kp))
        Next

        If temp_VD_dia(1, 0) > 0 Then
            Dim Series_VD As Series = temp_Chart.Series.Add("VD")
            Series_VD.ChartType = SeriesChartType.Point
            Series_VD.Color = System.Drawing.Color.Green
            Series_VD.ChartArea = temp_Chart.ChartAreas(0).Name
            For Kp = 1 To temp_VD_dia(1, 0)
                Series_VD.Points.AddXY(temp_VD_dia(Kp, 1), temp_VD_dia(Kp, 2))
            Next
        End If
    End Sub

End Module
