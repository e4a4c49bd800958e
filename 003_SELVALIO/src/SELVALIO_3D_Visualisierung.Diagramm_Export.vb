' Fills the diagram form's grid and chart with one result component per node, saves the 3D view as
' a bitmap, renders the MLT model view, and exports the mesh and results to VTK and tab-separated
' text files. SELVALIO_3D_Diagramm_T4 writes values into grid column 5, and
' SELVALIO_3D_Diagramm_T5 then plots that column against a coordinate column. The readers and
' exports share module-level state. ANA_Ber_Methode selects the FEM3D path (2) or the MLT path
' (1). Arrays such as ElPar, KnKLS, MLT_Sp, MLT_De and MLT_KV are filled by the reader calls
' before they are read. Both exports mark every layer as selected and write into the analysis
' folder under Prog_Projekt_Pfad.
Imports AD_0.Modul_Bemessung_Allgemein
Imports AD_0.Modul_Bemessung_Zustand
Imports AD_0.Modul_Mauerwerk
Imports AD_0.Modul_Rahmen
Imports AD_0.Modul_Stahlbeton_Plattenbalken
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports AD_0.Modul_Bemessung_Winkler
Imports AD_0.Modul_Stahlbeton_Spannglied
Imports AD_0.Modul_Holz
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports AD_0.Mod_0
Imports AD_0.Mod_6
Imports MELSADEX.Mod_1
Imports VELTEVIA.VELTEVIA
Imports AD_MLT.AD_MLT_ANA
Imports AD_DatVerw.SELVALIO_DatV

Partial Module SELVALIO_3D_Visualisierung
    ''DIAGRAMME
    Sub SELVALIO_3D_Diagramm_T4(ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)

        ' Turns the combo selection into a signed result code in Kno_ges, loads that result
        ' through the reader for the active method, and writes one formatted value per grid row
        ' into column 5. Codes are negative: -1..-9 are stresses, -51..-59 strains and -101..-103
        ' displacements. The sign is dropped with Abs wherever the code is compared.
        Dim KompoNr, Kno_ges, ii, Knoi, Knou, fl_aw, PNr As Integer
        Dim IW, el, kp As Integer
        Dim ax, ay(3) As Double
        Dim kd, awd(3) As Double
        Dim awText As String

        awText = ""
        ' SelectedIndex is -1 when nothing is selected, so KompoNr becomes 0 and the whole body is
        ' skipped.
        KompoNr = F_ANA_3D_Diagramm.ANA2_Combo_Kompo.SelectedIndex + 1

        If KompoNr <> 0 Then


            ' Entries 1 to 9 map directly; for example, entry 7 gives Kno_ges = -7, principal
            ' stress σ(1).
            If 1 <= KompoNr And KompoNr <= 9 Then
                Kno_ges = -KompoNr


                Select Case Abs(Kno_ges)

                    Case 1
                        awText = "Spannung σ(x) [N/mm²]"

                    Case 2
                        awText = "Spannung σ(y) N/mm²]"

                    Case 3
                        awText = "Spannung σ(z) N/mm²]"

                    Case 4
                        awText = "Schubspannung τ(xy) N/mm²]"

                    Case 5
                        awText = "Schubspannung τ(xz) N/mm²]"

                    Case 6
                        awText = "Schubspannung τ(yz) N/mm²]"

                    Case 7
                        awText = "Hauptspannung σ(1) N/mm²]"

                    Case 8
                        awText = "Hauptspannung σ(2) N/mm²]"

                    Case 9
                        awText = "Hauptspannung σ(3) N/mm²]"

                End Select

            End If

            If 10 <= KompoNr And KompoNr <= 18 Then
                ' The offset 41 moves entries 10..18 to codes 51..59; for example, entry 12 gives
                ' -53, strain ε(z).
                Kno_ges = -(KompoNr + 41)


                Select Case Abs(Kno_ges)

                    Case 51
                        awText = "Dehnung ε(x) [promille]"

                    Case 52
                        awText = "Dehnung ε(y) [promille]"

                    Case 53
                        awText = "Dehnung ε(z) [promille]"

                    Case 54
                        awText = "Verzerrung γ(xy) [promille]"

                    Case 55
                        awText = "Verzerrung γ(xz) [promille]"

                    Case 56
                        awText = "Verzerrung γ(yz) [promille]"

                    Case 57
                        awText = "Hauptdehnung ε(1) [promille]"

                    Case 58
                        awText = "Hauptdehnung ε(2) [promille]"

                    Case 59
                        awText = "Hauptdehnung ε(3) [promille]"

                End Select

            End If
            If 19 <= KompoNr And KompoNr <= 21 Then
                ' The offset 82 moves entries 19..21 to codes 101..103; for example, entry 20
                ' gives -102, the y displacement.
                Kno_ges = -(KompoNr + 82)

                Select Case Abs(Kno_ges)

                    Case 101
                        awText = "Verschiebung x-Richtung [mm]"

                    Case 102
                        awText = "Verschiebung y-Richtung [mm]"

                    Case 103
                        awText = "Verschiebung z-Richtung [mm]"

                End Select

            End If
            ' For an entry above 21, Kno_ges is still 0 and awText empty when the readers are
            ' called. The reader is chosen by ANA_Ber_Methode and has to fill KnVKo or the MLT
            ' arrays before the row loop reads them.
            If ANA_Ber_Methode = 2 Then Call VELTEVIA_BE_Einlesen(PNr, Kno_ges, ay, awd, 1)
            If ANA_Ber_Methode = 1 Then Call SELVALIO_MLT_Ergebnisse_einlesen(1, Kno_ges, ay, awd, el)

            For ii = 1 To F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount
                ' Column 1 holds the node number that indexes the result arrays; the row index is
                ' ii-1 because grid rows are zero-based.
                Knoi = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(1).Value

                'Spannungen
                If 1 <= Abs(Kno_ges) And Abs(Kno_ges) <= 9 Then
                    If ANA_Ber_Methode = 2 Then
                        ' On the FEM3D path, UK maps the component code to an offset into KnVKo,
                        ' whose result columns begin after index 3. Nodes with SKn zero keep their
                        ' previous cell value.
                        IW = UK(Abs(Kno_ges), 1)
                        If SKn(Knoi) <> 0 Then F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(5).Value = (KnVKo(Knoi, 3 + IW) / 1000).ToString("n6")
                    End If
                    If ANA_Ber_Methode = 1 Then
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(5).Value = MLT_Sp(Knoi, Abs(Kno_ges)).ToString("n6")
                    End If
                    ' The axis title is set again on every matching row, with the same text each
                    ' time.
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisY.Title = awText
                End If

                'Stauchungen
                If 51 <= Abs(Kno_ges) And Abs(Kno_ges) <= 59 Then
                    If ANA_Ber_Methode = 2 Then
                        IW = UK(Abs(Kno_ges), 1)
                        ' Strains are multiplied by 1000 to give the promille unit named in the
                        ' axis title.
                        If SKn(Knoi) <> 0 Then F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(5).Value = (KnVKo(Knoi, 3 + IW) * 1000).ToString("n6")
                    End If
                    If ANA_Ber_Methode = 1 Then
                        ' MLT_De is indexed by component 1..9, so 50 is subtracted from the code;
                        ' for example, -53 reads MLT_De(Knoi, 3).
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(5).Value = (MLT_De(Knoi, Abs(Kno_ges) - 50) * 1000).ToString("n6")
                    End If
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisY.Title = awText
                End If
                'Verschiebungen
                If 101 <= Abs(Kno_ges) And Abs(Kno_ges) <= 103 Then
                    If ANA_Ber_Methode = 2 Then
                        IW = UK(Abs(Kno_ges), 1)
                        ' Displacements are multiplied by 1000 on this path, but written unscaled
                        ' from MLT_KV on the MLT path below.
                        If SKn(Knoi) <> 0 Then F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(5).Value = (KnVKo(Knoi, 3 + IW) * 1000).ToString("n6")
                    End If

                    If ANA_Ber_Methode = 1 Then
                        ' MLT_KV columns 1..3 are x, y and z, reached by subtracting 100 from the
                        ' code.
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(5).Value = MLT_KV(Knoi, Abs(Kno_ges) - 100).ToString("n6")
                    End If
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisY.Title = awText
                End If
            Next
        End If

    End Sub
    Sub SELVALIO_3D_Diagramm_T5(ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)

        ' Plots the value column written by SELVALIO_3D_Diagramm_T4 against the coordinate named
        ' in ANA2_Text_AW1, as a single line series that replaces whatever the chart held.
        Dim ii, pix, UK_AWi, AWNr As Integer
        Dim AW1(1, 2) As Double
        Dim PkAz, IW As Integer

        pix = F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount
        ' AW1 is resized to one slot per grid row; index 0 stays unused because rows are stored
        ' from 1.
        ReDim AW1(pix, 2)
        If F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "x-Achse" Then AWNr = 1
        If F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "y-Achse" Then AWNr = 2
        ' AWNr picks grid column AWNr+1, so x-Achse uses column 2 and z-Achse column 4. If the
        ' text matches none of the three, AWNr stays 0 and column 1, the node number, becomes the
        ' x value.
        If F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = "z-Achse" Then AWNr = 3

        For ii = 1 To pix
            ' Columns 2 to 4 hold x, y and z, and column 5 holds the value written by
            ' SELVALIO_3D_Diagramm_T4, so that method must run first.
            AW1(ii, 1) = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(AWNr + 1).Value
            AW1(ii, 2) = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(ii - 1).Cells(5).Value
        Next

        ' Clearing first leaves exactly one series at index 0, which the next lines address
        ' directly.
        If F_ANA_3D_Diagramm.ANA2_Chart.Series.Count > 0 Then F_ANA_3D_Diagramm.ANA2_Chart.Series.Clear()
        F_ANA_3D_Diagramm.ANA2_Chart.Series.Add(0)
        F_ANA_3D_Diagramm.ANA2_Chart.Series(0).ChartType = SeriesChartType.Line
        F_ANA_3D_Diagramm.ANA2_Chart.Series(0).BorderWidth = 2

        For ii = 1 To pix
            ' Points are added in grid row order, and a Line chart joins them in that order. Rows
            ' not sorted by the chosen coordinate therefore give a line that doubles back.
            F_ANA_3D_Diagramm.ANA2_Chart.Series(0).Points.AddXY(AW1(ii, 1), AW1(ii, 2))
        Next
    End Sub

    '' Grafik speichern
    Sub SELVALIO_3D_Grafik_speichern(ByVal F_ANA_3D_ErgVisual As F_ANA_3D_ErgVisual_)

        ' Asks for a BMP path and writes the picture box, as currently shown, at its on-screen
        ' size.
        Dim SpeichernDialog As New SaveFileDialog
        Dim Res As String = ""

        With SpeichernDialog
            .Filter = "Bilddatei (*.bmp)|*.bmp"
            .ShowDialog()
            ' The dialog result itself is not checked; a cancelled new dialog leaves FileName
            ' empty, so nothing is saved.
            If .FileName <> "" Then Res = .FileName
        End With
        If Res <> "" Then
            Dim ImageWidth As Integer = F_ANA_3D_ErgVisual.PicBox.Size.Width
            Dim ImageHeight As Integer = F_ANA_3D_ErgVisual.PicBox.Size.Height
            Dim myImage As New Bitmap(ImageWidth, ImageHeight)
            Dim grDest As Graphics = Graphics.FromImage(myImage)
            grDest.InterpolationMode = InterpolationMode.HighQualityBicubic
            grDest.CompositingQuality = CompositingQuality.HighQuality
            grDest.SmoothingMode = SmoothingMode.HighQuality
            ' DrawToBitmap renders the control into myImage over a rectangle of the control's full
            ' size.
            F_ANA_3D_ErgVisual.PicBox.DrawToBitmap(myImage, New Rectangle(0, 0, ImageWidth, ImageHeight))
            myImage.Save(Res, ImageFormat.Bmp)
            ' Both GDI+ objects are disposed after Save has written the file.
            grDest.Dispose()
            myImage.Dispose()
        End If
    End Sub

    Sub SELVALIO_Gen_Modell_MLT_Darstellung(ByRef PicBox As PictureBox)

        ' Renders the MLT model mesh into a new bitmap the size of PicBox and shows it there, with
        ' a coordinate cross overlaid. The view angles and options are fixed here before drawing,
        ' overwriting the shared ANA_AOptionen, ANA_AWinkel and ANA_Skala_Optionen entries.
        Dim W, H, UK_AWi, AWNr As Integer
        Dim ax1, ay1(3) As Double
        Dim awd(3) As Double
        Dim NZUG As Integer
        Dim Bild As Bitmap
        Dim Bild1 As Bitmap
        Dim grDest As Graphics
        Dim Folien_max As Integer
        Dim Folien_h As Double
        Dim ii As Object

        'Generelle Voreinstellungen
        ANA_AOptionen(6) = 1
        ANA_AWinkel(1) = 110
        ANA_AWinkel(2) = 340
        ANA_AWinkel(3) = 355
        ANA_AOptionen(1) = 500
        ANA_AOptionen(2) = 10
        ANA_AOptionen(3) = 0
        ANA_AOptionen(4) = 0
        ANA_AOptionen(5) = 0

        ANA_Skala_Optionen(1) = 2
        ANA_Skala_Optionen(2) = 2
        ANA_Skala_Optionen(3) = 2

        W = PicBox.Width
        H = PicBox.Height

        Bild = New Bitmap(W, H)
        grDest = Graphics.FromImage(Bild)

        With grDest
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            .InterpolationMode = InterpolationMode.HighQualityBicubic
            .CompositingQuality = CompositingQuality.HighQuality
            .SmoothingMode = SmoothingMode.HighQuality
        End With

        '' Element- und Knoteninformationen laden
        Call SELVALIO_Mod_MLT_El_EckKnoten_laden(ANA_Name, ElPar, NZUG)
        ' The three loaders run in sequence, each only when the previous one left NZUG at zero.
        ' Any nonzero NZUG stops the chain, and PicBox keeps its old image.
        If NZUG = 0 Then
            Call SELVALIO_Mod_MLT_El_Mittelknoten_laden(ANA_Name, ElPar, NZUG)
            If NZUG = 0 Then
                Call SELVALIO_Mod_MLT_El_Knotenkoord_laden(ANA_Name, KnKLS, NZUG)
                If NZUG = 0 Then

                    ' ANA_Auswahl_Schicht gets one flag per layer, indices 0 to ANA_Aufbau(0,0)-1,
                    ' and all are set to 1 so every layer is included.
                    ReDim ANA_Auswahl_Schicht(ANA_Aufbau(0, 0) - 1)
                    For ii = 1 To ANA_Aufbau(0, 0) - 1
                        ANA_Auswahl_Schicht(ii) = 1
                    Next
                    ANA_Auswahl_Schicht(0) = 1

                    ' ay1, awd and UK_AWi are passed unset, so they hold their default zero
                    ' values.
                    Bild1 = SELVALIO_Gen_FEM3D_Darstellung_FENetz(W, H, ay1, awd, UK_AWi, 2, 0)

                    grDest.DrawImage(Bild1, 1, 1)
                    Call SELVALIO_Koord_Kreuz_darstellen()
                    ' The cross is drawn from ANA_temp_b after SELVALIO_Koord_Kreuz_darstellen has
                    ' been called, placed 200 pixels from the left and 100 pixels above the bottom
                    ' edge.
                    grDest.DrawImage(ANA_temp_b, 200, H - 100)

                    ' The new bitmap is assigned before the old one is disposed, so the PictureBox
                    ' is never left showing a disposed image. Bild is not disposed here because
                    ' PicBox now displays it.
                    Dim Bild_alt As Image = PicBox.Image
                    PicBox.Image = Bild
                    If Bild_alt IsNot Nothing Then Bild_alt.Dispose()

                End If
            End If
        End If
        ' grDest is disposed on every path, including when a loader reported a nonzero NZUG.
        grDest.Dispose()


    End Sub

    Sub SELVALIO_Export_VTK()
        ' Writes the mesh, and on the MLT path its nodal results, as a legacy ASCII VTK
        ' unstructured grid in the analysis folder. Any earlier export of the same name is
        ' replaced.
        Dim awd(3) As Double
        Dim ax(3) As Double
        Dim Kompo As Integer
        ReDim ANA_Auswahl_Schicht(ANA_Aufbau(0, 0) - 1)
        Dim ii, PNr As Integer
        Dim UK_von, UK_bis As Integer
        Dim el As Integer
        Dim Knoi As Integer
        Dim outstring As String
        Dim vdu As System.IO.StreamWriter
        Dim laye As Integer
        Dim Filename As String
        Dim EKno, MKNo As Integer
        Dim Schicht As Object

        ' Every layer flag is set to 1 before the readers are called, as in
        ' SELVALIO_Gen_Modell_MLT_Darstellung.
        For Schicht = 1 To ANA_Aufbau(0, 0) - 1
            ANA_Auswahl_Schicht(Schicht) = 1
        Next
        ANA_Auswahl_Schicht(0) = 1

        If ANA_Ber_Methode = 2 Then 'FEM3D
            Kompo = -101
            PNr = 0
            Call ANA_FEM3D_oeffnen(PNr, Kompo, ax, awd)
            ANA_Kompo(0) = Kompo
            ' On the FEM3D path the element count comes from Pa(1) and the node count from Pa(4).
            ' laye holds the node count used for POINTS and POINT_DATA.
            UK_bis = Pa(1)
            laye = Pa(4)
        End If
        If ANA_Ber_Methode = 1 Then 'MLT
            Kompo = -101
            ' The reader is called here with first argument 0. The counts are then read from
            ' ElPar(0,0) and KnKLS(0,0,0).
            Call SELVALIO_MLT_Ergebnisse_einlesen(0, Kompo, ax, awd, MKNo)
            UK_bis = ElPar(0, 0)
            laye = KnKLS(0, 0, 0)
        End If

        Filename = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_EXP" + ".vtk"
        vdu = New System.IO.StreamWriter(Filename)

        ' Every line ends in CR LF. The four header lines are the version line, a title, the ASCII
        ' marker and the dataset type, in the order the legacy VTK format expects.
        outstring = "# vtk DataFile Version 2.0" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        outstring = "Testausgabe" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        outstring = "ASCII" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        outstring = "DATASET UNSTRUCTURED_GRID" + Chr(13) + Chr(10)
        vdu.Write(outstring)


        outstring = "POINTS " + laye.ToString + " " + "float" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        For ii = 1 To laye
            ' Coordinates come from KnKLS slot 1, columns 1 to 3, in node order, so node n becomes
            ' VTK point n-1.
            outstring = KnKLS(1, ii, 1).ToString + " " + KnKLS(1, ii, 2).ToString + " " + KnKLS(1, ii, 3).ToString + Chr(13) + Chr(10)
            vdu.Write(outstring)
        Next
        ' The size field counts every integer in the cell list. Each hexahedron line holds the
        ' count 8 plus eight indices, so 10 elements give CELLS 10 90.
        outstring = "CELLS " + UK_bis.ToString + " " + (UK_bis * 9).ToString + Chr(13) + Chr(10)
        vdu.Write(outstring)


        For el = 1 To UK_bis
            outstring = "8" + " "
            vdu.Write(outstring)
            EKno = 1
            Do While EKno <= 8
                ' ElPar columns 4 to 11 hold the eight corner nodes; one is subtracted because VTK
                ' point indices start at 0.
                outstring = (ElPar(el, 3 + EKno) - 1).ToString + " "
                vdu.Write(outstring)
                EKno += 1
            Loop
            outstring = Chr(13) + Chr(10)
            vdu.Write(outstring)
        Next
        outstring = "CELL_TYPES " + UK_bis.ToString + Chr(13) + Chr(10)
        vdu.Write(outstring)
        For el = 1 To UK_bis
            ' Type 12 is the VTK hexahedron, matching the eight indices written per cell.
            outstring = "12" + Chr(13) + Chr(10)
            vdu.Write(outstring)
        Next
        ' On the FEM3D path nothing follows this header, because each data block below is written
        ' only when ANA_Ber_Methode is 1.
        outstring = "POINT_DATA " + laye.ToString + Chr(13) + Chr(10)
        vdu.Write(outstring)

        ' Every SCALARS line must be followed by a LOOKUP_TABLE line. The component count (3 here,
        ' 6 for strain and stress in the FIELD block) must match the numbers written per line.
        If ANA_Ber_Methode = 1 Then 'MLT
            outstring = "SCALARS Verschiebung float 3" + Chr(13) + Chr(10)
            vdu.Write(outstring)
            outstring = "LOOKUP_TABLE default" + Chr(13) + Chr(10)
            vdu.Write(outstring)
            ' Kompo is set before each read and also stored in ANA_Kompo(0). Going by the codes in
            ' SELVALIO_3D_Diagramm_T4, -101 selects displacements, which are then read from
            ' MLT_KV.
            Kompo = -101
            ANA_Kompo(0) = Kompo
            Call SELVALIO_MLT_Ergebnisse_einlesen(1, Kompo, ax, awd, MKNo)
            For Knoi = 1 To laye 'Knotenzahl = laye
                outstring = MLT_KV(Knoi, 1).ToString + " " + MLT_KV(Knoi, 2).ToString + " " + MLT_KV(Knoi, 3).ToString + Chr(13) + Chr(10)
                vdu.Write(outstring)
            Next Knoi
        End If

        If ANA_Ber_Methode = 1 Then 'MLT
            ' The FIELD header announces two arrays, so exactly the strain and stress blocks must
            ' follow; adding another array needs this count raised.
            outstring = "FIELD Ergebnisse 2" + Chr(13) + Chr(10)
            vdu.Write(outstring)
            outstring = "Dehnung 6 " + laye.ToString + " float" + Chr(13) + Chr(10)
            vdu.Write(outstring)
            Kompo = -51
            ANA_Kompo(0) = Kompo
            ' Code -51 fills MLT_De, and -1 below fills MLT_Sp. Six components are written per
            ' node: the normal and shear terms, leaving out the principal values in columns 7 to
            ' 9.
            Call SELVALIO_MLT_Ergebnisse_einlesen(1, Kompo, ax, awd, MKNo)
            For Knoi = 1 To laye 'Knotenzahl = laye
                outstring = MLT_De(Knoi, 1).ToString + " " + MLT_De(Knoi, 2).ToString + " " + MLT_De(Knoi, 3).ToString + " "
                outstring += MLT_De(Knoi, 4).ToString + " " + MLT_De(Knoi, 5).ToString + " " + MLT_De(Knoi, 6).ToString + Chr(13) + Chr(10)
                vdu.Write(outstring)
            Next Knoi
        End If

        If ANA_Ber_Methode = 1 Then 'MLT
            outstring = "Spannung 6 " + laye.ToString + " float" + Chr(13) + Chr(10)
            vdu.Write(outstring)
            Kompo = -1
            ANA_Kompo(0) = Kompo
            Call SELVALIO_MLT_Ergebnisse_einlesen(1, Kompo, ax, awd, MKNo)
            For Knoi = 1 To laye 'Knotenzahl = laye
                outstring = MLT_Sp(Knoi, 1).ToString + " " + MLT_Sp(Knoi, 2).ToString + " " + MLT_Sp(Knoi, 3).ToString + " "
                outstring += MLT_Sp(Knoi, 4).ToString + " " + MLT_Sp(Knoi, 5).ToString + " " + MLT_Sp(Knoi, 6).ToString + Chr(13) + Chr(10)
                vdu.Write(outstring)
            Next Knoi
        End If

        ' Closing flushes the buffered text, and the file is incomplete until then.
        vdu.Close()

        Windows.Forms.MessageBox.Show("Export completed!")
    End Sub
    Sub SELVALIO_Export_Daten_txt()
        ' Writes the same node coordinates and MLT results as the VTK export, but as tab-separated
        ' text. It has one numbered row per node and an extra column taken from the element table.
        Dim awd(3) As Double
        Dim ax(3) As Double
        Dim Kompo As Integer
        ReDim ANA_Auswahl_Schicht(ANA_Aufbau(0, 0) - 1)
        Dim ii, PNr As Integer
        Dim UK_von, UK_bis As Integer
        Dim el As Integer
        Dim Knoi As Integer
        Dim outstring As String
        Dim vdu As System.IO.StreamWriter
        Dim laye As Integer
        Dim Filename As String
        Dim EKno, MKNo As Integer
        Dim elemzahl As Integer
        Dim Schicht As Object

        For Schicht = 1 To ANA_Aufbau(0, 0) - 1
            ANA_Auswahl_Schicht(Schicht) = 1
        Next
        ANA_Auswahl_Schicht(0) = 1

        If ANA_Ber_Methode = 2 Then 'FEM3D
            Kompo = -101
            PNr = 0
            Call ANA_FEM3D_oeffnen(PNr, Kompo, ax, awd)
            ANA_Kompo(0) = Kompo
            UK_bis = Pa(1)
            laye = Pa(4)
        End If
        If ANA_Ber_Methode = 1 Then 'MLT
            Kompo = -101
            Call SELVALIO_MLT_Ergebnisse_einlesen(0, Kompo, ax, awd, MKNo)
            UK_bis = ElPar(0, 0)
            laye = KnKLS(0, 0, 0)
        End If

        Filename = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_EXP" + ".txt"
        vdu = New System.IO.StreamWriter(Filename)

        outstring = "Export Results" + Chr(13) + Chr(10)

        vdu.Write(outstring)
        outstring = "ASCII" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        If ANA_Ber_Methode = 1 Then 'MLT
            outstring = "MLT DLL" + Chr(13) + Chr(10)
            vdu.Write(outstring)
        End If


        outstring = "POINTS " & laye & " " & "float" & Chr(13) & Chr(10)
        vdu.Write(outstring)
        outstring = "Number Sub-Layer x-Coord y-Coord z-Coord" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        For Knoi = 1 To laye 'Anzahl der Knoten
            elemzahl = 0
            outstring = Knoi & Chr(9)
            vdu.Write(outstring)
            ' Finds the first element, in ElPar order, that lists this node in any of its 20 node
            ' slots (columns 4 to 23) and writes that element's column 3 value. A node in no
            ' element gets 0. Example: node 7 found first in element 3 writes ElPar(3,3).
            For el = 1 To UK_bis 'Elemente
                For ii = 1 To 20
                    If ElPar(el, 3 + ii) = Knoi Then
                        elemzahl = ElPar(el, 3)
                        ' Exit For leaves only the 20-slot loop; the check below then ends the
                        ' element loop.
                        Exit For
                    End If
                Next

                ' A match whose ElPar column 3 is 0 does not stop the search, so later elements
                ' are still scanned.
                If elemzahl <> 0 Then Exit For

            Next el
            outstring = elemzahl & Chr(9)
            vdu.Write(outstring)
            outstring = KnKLS(1, Knoi, 1) & Chr(9) & KnKLS(1, Knoi, 2) & Chr(9) & KnKLS(1, Knoi, 3) & Chr(13) & Chr(10)
            vdu.Write(outstring)
        Next

        outstring = "POINT_DATA " & laye & Chr(13) & Chr(10)
        vdu.Write(outstring)

        ' Section headers are written on both paths, but their data rows follow only on the MLT
        ' path.
        outstring = "Displacements float 6" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        outstring = "Number x-Value y-Value z-Value" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        If ANA_Ber_Methode = 1 Then 'MLT
            Kompo = -101
            ANA_Kompo(0) = Kompo
            Call SELVALIO_MLT_Ergebnisse_einlesen(1, Kompo, ax, awd, MKNo)
            For Knoi = 1 To laye 'Knotenzahl = laye
                ' Each row starts with the 1-based node number, followed by the x, y and z values
                ' from MLT_KV.
                outstring = Knoi & Chr(9) & MLT_KV(Knoi, 1) & Chr(9) & MLT_KV(Knoi, 2) & Chr(9) & MLT_KV(Knoi, 3) & Chr(13) & Chr(10)
                vdu.Write(outstring)
            Next Knoi
        End If

        outstring = "Strains float 6" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        outstring = "Number x-Value y-Value z-Value xy? xz? yz?" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        If ANA_Ber_Methode = 1 Then 'MLT
            Kompo = -51
            ANA_Kompo(0) = Kompo
            Call SELVALIO_MLT_Ergebnisse_einlesen(1, Kompo, ax, awd, MKNo)
            For Knoi = 1 To laye 'Knotenzahl = laye
                ' Code -51 loads MLT_De, and its columns 1 to 6 are written per node after the
                ' node number.
                outstring = Knoi & Chr(9) & MLT_De(Knoi, 1) & Chr(9) & MLT_De(Knoi, 2) & Chr(9) & MLT_De(Knoi, 3) & Chr(9)
                outstring &= MLT_De(Knoi, 4) & Chr(9) & MLT_De(Knoi, 5) & Chr(9) & MLT_De(Knoi, 6) & Chr(13) & Chr(10)
                vdu.Write(outstring)
            Next Knoi
        End If

        outstring = "Stresses float 6" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        outstring = "Number x-Value y-Value z-Value xy? xz? yz?" + Chr(13) + Chr(10)
        vdu.Write(outstring)
        If ANA_Ber_Methode = 1 Then 'MLT
            Kompo = -1
            ANA_Kompo(0) = Kompo
            Call SELVALIO_MLT_Ergebnisse_einlesen(1, Kompo, ax, awd, MKNo)
            For Knoi = 1 To laye 'Knotenzahl = laye
                outstring = Knoi & Chr(9) & MLT_Sp(Knoi, 1) & Chr(9) & MLT_Sp(Knoi, 2) & Chr(9) & MLT_Sp(Knoi, 3) & Chr(9)
                outstring &= MLT_Sp(Knoi, 4) & Chr(9) & MLT_Sp(Knoi, 5) & Chr(9) & MLT_Sp(Knoi, 6) & Chr(13) & Chr(10)
                vdu.Write(outstring)
            Next Knoi
        End If

        ' Closing flushes the writer before the confirmation message appears.
        vdu.Close()

        Windows.Forms.MessageBox.Show("Export completed!")
    End Sub


End Module
