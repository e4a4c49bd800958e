' Holds the steps that the asphalt calculation windows share. One step reads the input controls
' into Prog_Para_VB and Prog_Para_RDO_RSO. Another checks that input page by page and marks the
' pages in Prog_RDO_Pruef. Others fill the point and layer grids from Prog_Aufbau and
' Prog_BerPunkte. The calculation writes the input files, builds the temperature load cases,
' adapts the moduli, computes stresses and fatigue, and writes each result file; the result view
' then reads Prog_RDO_Erg point by point. All steps exchange data through the shared Prog_ arrays,
' so the reading step has to run before the check and the calculation if they are to see the
' current input.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_Error.E_RDO_RSO

''' <summary>
''' Input check, point table, calculation chain and result view that the RDO window and the RSO
''' det window share (the cross-section window uses the input part).
''' </summary>
Module QUADAVAN_Asphalt_Eingabe

    ''' <summary>
    ''' Takes the traffic, service-life and factor inputs into Prog_Para_VB and Prog_Para_RDO_RSO.
    ''' Variable traffic (Prog_Para_VB(1) = -1) keeps its marker and takes the service life from
    ''' Prog_DTV_variabel(0, 0); fixed traffic switches a table left by another file or window off.
    ''' The distributions and the RDO version are set by their combos.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Eingangsdaten_lesen(ByVal TextBox_DTVSV As TextBox, ByVal TextBox_fA As TextBox, ByVal TextBox_f1 As TextBox,
                                                    ByVal TextBox_f2 As TextBox, ByVal TextBox_f3 As TextBox, ByVal TextBox_fz As TextBox,
                                                    ByVal TextBox_JdVerkF As TextBox, ByVal TextBox_ND As TextBox, ByVal NumUpDown_ErmStatus As NumericUpDown,
                                                    ByVal TextBox_ASP_AF As TextBox, ByVal TextBox_F_SoB As TextBox, ByVal TextBox_F_HGT As TextBox,
                                                    ByVal TextBox_F_Boden As TextBox)
        ' Prog_Para_VB(1) = -1 marks variable traffic. In that mode the fixed-traffic boxes and
        ' the service-life box are not read at all. The service life becomes the entry count of
        ' the variable table, e.g. a table with 30 entries gives 30 years.
        If Prog_Para_VB(1) = -1 Then
            Prog_Para_RDO_RSO(6) = Prog_DTV_variabel(0, 0)
        Else
            ' For fixed traffic, DTV(SV) goes to (1), fA to (2), and f1, f2, f3 and fz to (3) to
            ' (6). The traffic check later wants (1) to (5) above zero and fz at least zero.
            Prog_Para_VB(1) = Str2Val(TextBox_DTVSV.Text)
            Prog_Para_VB(2) = Str2Val(TextBox_fA.Text)
            Prog_Para_VB(3) = Str2Val(TextBox_f1.Text)
            Prog_Para_VB(4) = Str2Val(TextBox_f2.Text)
            Prog_Para_VB(5) = Str2Val(TextBox_f3.Text)
            Prog_Para_VB(6) = Str2Val(TextBox_fz.Text)
            ' CInt rounds half to even, so a parsed service life of 30.5 becomes 30 and 31.5
            ' becomes 32.
            Prog_Para_RDO_RSO(6) = CInt(Str2Val(TextBox_ND.Text))
            ' Setting the table count to 0 keeps QUADAVAN_Asphalt_Datei_schreiben from writing a
            ' .VFA for a table left over from an earlier variable case.
            Prog_DTV_variabel(0, 0) = 0
        End If
        ' An empty year field stores Nothing instead of parsing the empty text.
        If TextBox_JdVerkF.Text <> "" Then
            Prog_Para_VB(9) = CInt(Str2Val(TextBox_JdVerkF.Text))
        Else
            Prog_Para_VB(9) = Nothing
        End If
        ' This is the fatigue-state limit from the spin box. The result view colours yearly values
        ' above it pink, and a limit of 0 turns that colouring off.
        Prog_Para_RDO_RSO(7) = CInt(NumUpDown_ErmStatus.Value)

        ' RDO Asphalt 09 keeps the safety factor F in (1) with the shift factor 1500 in (2), 09/24 the
        ' adjustment factor in (2) with F = 1 (as 013's RDO_RSO_AF_bestimmen); the fatigue uses (2) / (1).
        If Prog_Para_RDO_RSO(9) = 1 Then
            Prog_Para_RDO_RSO(1) = Str2Val(TextBox_ASP_AF.Text)
            Prog_Para_RDO_RSO(2) = 1500
        Else
            Prog_Para_RDO_RSO(2) = Str2Val(TextBox_ASP_AF.Text)
            Prog_Para_RDO_RSO(1) = 1
        End If
        ' The SoB, HGT and soil factors go to (3), (4) and (5). Check 7 needs all three above
        ' zero.
        Prog_Para_RDO_RSO(3) = Str2Val(TextBox_F_SoB.Text)
        Prog_Para_RDO_RSO(4) = Str2Val(TextBox_F_HGT.Text)
        Prog_Para_RDO_RSO(5) = Str2Val(TextBox_F_Boden.Text)
    End Sub

    ''' <summary>
    ''' Marks the input pages in Prog_RDO_Pruef (1 correct, 2 missing or wrong). The page numbers
    ''' are given in temp_Seiten: build-up, model, points, traffic, temperature, service life and
    ''' factors (0 = the window has no such page). temp_Modus 2 also reports the first error a
    ''' calculation would meet in temp_Error and shows it.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Eingangsdaten_pruefen(ByVal temp_Modus As Integer, ByRef temp_Error As Integer, Optional ByVal temp_Seiten() As Integer = Nothing)
        ' Index 0 of both arrays stays unused, so check i lines up with position i of temp_Seiten.
        Dim temp_OK(7) As Boolean
        Dim temp_Code(7) As Integer

        ' Without a page list, check i marks page i. A window passes its own page numbers instead,
        ' with 0 for each check it has no page for.
        If temp_Seiten Is Nothing Then temp_Seiten = {0, 1, 2, 3, 4, 5, 6, 7}
        temp_Error = 0

        ' 1 Konstruktionsaufbau: at least two layers, each with material and thickness above the soil.
        temp_OK(1) = (Prog_Aufbau(0, 0) >= 2)
        ' Codes for the build-up: 211 means fewer than two sublayers, 212 a sublayer without
        ' material, 213 a sublayer above the last one with a thickness of zero or less, and 218 a
        ' last sublayer whose column 3 is not "Boden". All other checks report 201.
        temp_Code(1) = 211
        If temp_OK(1) Then
            For i As Integer = 1 To Prog_Aufbau(0, 0)
                If CStr(Prog_Aufbau(i, 2)) = "" Then
                    temp_OK(1) = False
                    temp_Code(1) = 212
                    Exit For
                End If
                ' The last sublayer is exempt from the thickness test, so it may have thickness 0
                ' while every sublayer above it needs a positive one.
                If i < Prog_Aufbau(0, 0) And Str2Val(Prog_Aufbau(i, 4)) <= 0 Then
                    temp_OK(1) = False
                    temp_Code(1) = 213
                    Exit For
                End If
            Next
            ' AndAlso reads the last row only when the loop found no error, so a 212 or 213 is
            ' never overwritten by 218.
            If temp_OK(1) AndAlso CStr(Prog_Aufbau(Prog_Aufbau(0, 0), 3)) <> "Boden" Then
                temp_OK(1) = False
                temp_Code(1) = 218
            End If
        End If
        ' 2 Berechnungsmodell: the sublayer model exists (Prog_Aufbau holds sublayers).
        temp_OK(2) = temp_OK(1)
        temp_Code(2) = 201
        ' 3 Nachweispunkte
        temp_OK(3) = (Prog_BerPunkte(0, 0) > 0)
        temp_Code(3) = 201
        ' 4 Verkehrsbelastung: axle-load distribution and fixed or variable traffic.
        If Prog_Para_VB(1) = -1 Then
            temp_OK(4) = (Prog_DTV_variabel(0, 0) > 0)
        Else
            ' The And chain evaluates every operand. fz may be zero, while DTV(SV), fA, f1, f2 and
            ' f3 must be positive.
            temp_OK(4) = (Str2Val(Prog_Para_VB(1)) > 0 And Str2Val(Prog_Para_VB(2)) > 0 And Str2Val(Prog_Para_VB(3)) > 0 And
                          Str2Val(Prog_Para_VB(4)) > 0 And Str2Val(Prog_Para_VB(5)) > 0 And Str2Val(Prog_Para_VB(6)) >= 0)
        End If
        ' Both traffic modes also need a positive Prog_Para_BerOpt(6), so otherwise valid traffic
        ' input still fails without it.
        temp_OK(4) = temp_OK(4) And Prog_Para_BerOpt(6) > 0
        temp_Code(4) = 201
        ' 5 Temperaturzone
        temp_OK(5) = (Prog_Para_BerOpt(2) > 0 And Prog_Para_BerOpt(4) > 0)
        temp_Code(5) = 201
        ' 6 Nutzungsdauer
        temp_OK(6) = (Str2Val(Prog_Para_RDO_RSO(6)) > 0)
        temp_Code(6) = 201
        ' 7 Anpassungsfaktoren und Sicherheitsbeiwerte
        temp_OK(7) = (Str2Val(Prog_Para_RDO_RSO(If(Prog_Para_RDO_RSO(9) = 1, 1, 2))) > 0 And Str2Val(Prog_Para_RDO_RSO(3)) > 0 And
                      Str2Val(Prog_Para_RDO_RSO(4)) > 0 And Str2Val(Prog_Para_RDO_RSO(5)) > 0)
        temp_Code(7) = 201

        ' A page numbered 0 keeps whatever mark Prog_RDO_Pruef already holds.
        For i As Integer = 1 To 7
            If temp_Seiten(i) > 0 Then
                Prog_RDO_Pruef(temp_Seiten(i)) = If(temp_OK(i), 1, 2)
            End If
        Next

        ' In mode 2 a missing file name (210) wins over every page error. Otherwise the first
        ' failing check in order 1 to 7 decides, e.g. a good build-up with no points gives 201
        ' from check 3. Checks whose page is 0 do not count. Any other mode only sets the marks
        ' and leaves temp_Error at 0.
        If temp_Modus = 2 Then
            If Prog_RDO_RSO_Name = "" Then
                temp_Error = 210
            Else
                For i As Integer = 1 To 7
                    If temp_Seiten(i) > 0 And Not temp_OK(i) Then
                        temp_Error = temp_Code(i)
                        Exit For
                    End If
                Next
            End If
            If temp_Error > 0 Then E_RDO_RSO_Error(temp_Error, Prog_SPN_index)
        End If
    End Sub

    ''' <summary>
    ''' Fills the 9-column point grid from Prog_BerPunkte: number, layer (combo of the sublayer
    ''' numbers), material, type, side (combo Oberseite/Unterseite), x, y, z and check.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_NP_Tabelle(ByVal DataGrid_NP As DataGridView)
        ' Clearing the rows first drops the rows and combo items of a previous point list.
        DataGrid_NP.RowCount = 0
        If Prog_BerPunkte(0, 0) = 0 Then Exit Sub
        DataGrid_NP.RowCount = Prog_BerPunkte(0, 0)
        For I = 1 To Prog_BerPunkte(0, 0)
            ' Each row gets its own combo items: the sublayer numbers formatted with Str. Str puts
            ' a leading space before a positive number (" 3"), so the layer value set below, also
            ' built with Str, matches an item exactly.
            CType(DataGrid_NP.Rows(I - 1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
            For ii = 1 To Prog_Aufbau(0, 0)
                CType(DataGrid_NP.Rows(I - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(Str(Prog_Aufbau(ii, 1)))
            Next
            CType(DataGrid_NP.Rows(I - 1).Cells(4), DataGridViewComboBoxCell).Items.Clear()
            CType(DataGrid_NP.Rows(I - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Oberseite")
            CType(DataGrid_NP.Rows(I - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Unterseite")
            DataGrid_NP.Rows(I - 1).Cells(0).Value = I
        Next
        ' Only the first row gets Unterseite as a default, and the loop below can still change it.
        ' Other rows get a side only when their depth matches a layer face or their check column
        ' says Planum.
        DataGrid_NP.Rows(0).Cells(4).Value = "Unterseite"
        For I = 1 To Prog_BerPunkte(0, 0)
            ' Layer 0 means no layer is assigned, and the cell stays empty. Column 1 of the point
            ' is the sublayer row from which material, type and depths are read below.
            If Prog_BerPunkte(I, 1) <> 0 Then DataGrid_NP.Rows(I - 1).Cells(1).Value = Str(Prog_BerPunkte(I, 1))
            If Prog_Aufbau(Prog_BerPunkte(I, 1), 2) <> "" Then DataGrid_NP.Rows(I - 1).Cells(2).Value = Prog_Aufbau(Prog_BerPunkte(I, 1), 2)
            If Prog_Aufbau(Prog_BerPunkte(I, 1), 3) <> "" Then DataGrid_NP.Rows(I - 1).Cells(3).Value = Prog_Aufbau(Prog_BerPunkte(I, 1), 3)
            DataGrid_NP.Rows(I - 1).Cells(5).Value = Prog_BerPunkte(I, 2)
            DataGrid_NP.Rows(I - 1).Cells(6).Value = Prog_BerPunkte(I, 3)
            DataGrid_NP.Rows(I - 1).Cells(7).Value = Prog_BerPunkte(I, 4)
            If Prog_BerPunkte(I, 5) <> "" Then DataGrid_NP.Rows(I - 1).Cells(8).Value = Prog_BerPunkte(I, 5)

            Dim Temp_Tiefe As Double = Prog_BerPunkte(I, 4)
            ' A depth equal to the layer bottom minus its thickness is the top of that layer.
            If CDec(Temp_Tiefe) = CDec(Prog_Aufbau(Prog_BerPunkte(I, 1), 5)) - CDec(Prog_Aufbau(Prog_BerPunkte(I, 1), 4)) Then
                DataGrid_NP.Rows(I - 1).Cells(4).Value = "Oberseite"
            End If
            ' This test runs after the top test, so when top and bottom coincide (zero thickness)
            ' the row ends up Unterseite. It compares plain Doubles, without the Decimal rounding.
            If Temp_Tiefe = Prog_Aufbau(Prog_BerPunkte(I, 1), 5) Then
                DataGrid_NP.Rows(I - 1).Cells(4).Value = "Unterseite"
            End If
            ' Planum in the check column overrides both depth tests and always shows Oberseite.
            If Prog_BerPunkte(I, 5) = "Planum" Then
                DataGrid_NP.Rows(I - 1).Cells(4).Value = "Oberseite"
            End If
        Next
        ' The whole grid is read-only, so the combo columns only display their values.
        DataGrid_NP.ReadOnly = True
    End Sub

    ''' <summary>
    ''' The RDO calculation of the loaded file: save, adapt the moduli of the unbound layers,
    ''' stresses (AD_MLT_det), fatigue state (QUADAVAN_NZ_berechnen) and the result files. Returns 0
    ''' or the error code, which is shown.
    ''' </summary>
    Public Function QUADAVAN_Asphalt_Berechnung() As Integer
        ' temp_Error first receives the result of the modulus adaptation and is then replaced by
        ' this function's own codes, 232 or 233.
        Dim temp_Error As Integer = 0
        Dim F_Progress As New F_AD_ProgressBar_

        F_Progress.Label_ProgBar.Text = "Berechnung " & Prog_RDO_RSO_Name
        F_Progress.ProgBar.Value = 0
        F_Progress.Show()
        ' DoEvents lets the progress window paint its new value before the next long step.
        Application.DoEvents()

        ' The input files are written before anything is computed. The temperature load cases are
        ' built before the later steps; the TuE output takes Prog_TOF_zuord directly.
        QUADAVAN_Asphalt_Datei_schreiben()
        QUADAVAN_Asphalt_TOF_Zuordnung()

        ' Reset here so the test after the fatigue step sees only an error from this run.
        Prog_Error = 0
        DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)
        ' Any error from the modulus adaptation becomes 232. GoTo Ende skips the stress, fatigue
        ' and result steps but still closes the progress window and shows the error.
        If temp_Error > 0 Then
            temp_Error = 232
            GoTo Ende
        End If
        F_Progress.ProgBar.Value = 20
        Application.DoEvents()

        QUADAVAN_Asphalt_Berechnung_Beanspruchungen_thread()
        F_Progress.ProgBar.Value = 60
        Application.DoEvents()

        AD_DatVerw.QUADAVAN_DV.RDO_A_Beansp_ausgeben(Prog_RDO_RSO_Name, Prog_BerPunkte, Prog_Daten_Ber, Prog_Daten_Ber_HGT, Prog_Para_BerOpt, False)
        AD_DatVerw.QUADAVAN_DV.RDO_A_ID_ausgeben(Prog_RDO_RSO_Name, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Daten_Ber, Prog_Para_BerOpt, Prog_ID)
        ' The TuE file is written only when Prog_Para_BerOpt(14) is 0.
        If Prog_Para_BerOpt(14) = 0 Then
            AD_DatVerw.QUADAVAN_DV.RDO_A_TuE_ausgeben(Prog_RDO_RSO_Name, Prog_Daten_Ber_TuE, Prog_Para_BerOpt, Prog_TOF_zuord, Prog_Aufbau)
        End If

        QUADAVAN_Asphalt_Erm_Thread()
        ' The fatigue step reports through Prog_Error. Any positive value becomes 233, and no
        ' result file is written.
        If Prog_Error > 0 Then
            temp_Error = 233
            GoTo Ende
        End If
        F_Progress.ProgBar.Value = 90
        Application.DoEvents()

        ' Reached only when both error tests passed, so the result file is written only after a
        ' run without errors.
        AD_DatVerw.QUADAVAN_DV.RDO_A_Erg_ausgeben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, Prog_BerPunkte, Prog_Para_BerOpt, Prog_RDO_Erg)

Ende:
        F_Progress.Close()
        ' The progress window closes on both paths before the error box appears, and the caller
        ' receives the same code.
        If temp_Error > 0 Then E_RDO_RSO_Error(temp_Error, Prog_SPN_index)
        Return temp_Error
    End Function

    ''' <summary>
    ''' Load cases of the surface temperature (Prog_TOF_zuord) for the stress calculation: with ncT
    ''' (Prog_Para_BerOpt(2) = 1) month × temperature of the chosen distribution (AD_PMS_ncT_Zuordnung),
    ''' with RDO Asphalt 09 the 13 steps -12.5 … 47.5 °C (row, TOF).
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_TOF_Zuordnung()
        ' A value of 1 uses the ncT assignment; any other value builds the fixed 13-step table.
        If Prog_Para_BerOpt(2) = 1 Then
            AD_PMS_ncT_Zuordnung()
        Else
            ' ReDim discards the previous cases. Row 0 column 0 holds the count, column 1 the row
            ' number and column 2 the surface temperature.
            ReDim Prog_TOF_zuord(13, 2)
            Prog_TOF_zuord(0, 0) = 13
            For i As Integer = 1 To 13
                Prog_TOF_zuord(i, 1) = i
                ' Steps of 5 °C: i = 1 gives -12.5, i = 7 gives 17.5 and i = 13 gives 47.5.
                Prog_TOF_zuord(i, 2) = -12.5 + 5 * (i - 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the calculation file (.DIM), the .RGW and, with variable traffic, the .VFA of the
    ''' loaded name.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Datei_schreiben()
        Dim temp_Error As Integer = 0
        AD_DatVerw.QUADAVAN_DV.RDO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, temp_Error)
        AD_DatVerw.QUADAVAN_DV.RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, temp_Error, Prog_Ber_Methode)
        ' A .VFA is written only when the variable table has entries. The reading step sets the
        ' count to 0 for fixed traffic, so no leftover table is written in that case.
        If Prog_DTV_variabel(0, 0) > 0 Then
            AD_DatVerw.QUADAVAN_DV.RDO_A_txt_DTV_schreiben(Prog_RDO_RSO_Name, Prog_DTV_variabel, Prog_Ber_Methode, temp_Error)
        End If
    End Sub

    ''' <summary>
    ''' Result of point temp_NP from Prog_RDO_Erg: the yearly table (year, axle passes, sum, fatigue
    ''' state), the summary rows and the fatigue-state line over the service life.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Erg_darstellen(ByVal temp_NP As Integer, ByVal DataGrid_Erg As DataGridView, ByVal DataGrid_Erg_Eingangsdaten As DataGridView,
                                               ByVal Chart_Erg As Chart, ByVal TextBox_AW_NP As TextBox)
        Dim temp_ND As Integer

        DataGrid_Erg.RowCount = 0
        Chart_Erg.Series.Clear()
        ' Grid and chart are cleared before the guards. A point outside the second dimension of
        ' Prog_RDO_Erg, or a result with no years, therefore leaves an empty view.
        If temp_NP < 1 Or temp_NP > Prog_RDO_Erg.GetUpperBound(1) Then Exit Sub
        ' Prog_RDO_Erg is indexed (year, point, field). (0, 0, 0) holds the number of years, and
        ' row 0 of each point holds its summary values.
        temp_ND = Prog_RDO_Erg(0, 0, 0)
        If temp_ND < 1 Then Exit Sub

        TextBox_AW_NP.Text = Prog_BerPunkte(temp_NP, 5)

        DataGrid_Erg.RowCount = temp_ND
        For j As Integer = 1 To temp_ND
            ' Fields per year: 1 is the year, 2 the axle passes, 3 their sum and 5 the fatigue
            ' state in percent. N0 groups thousands and n2 keeps two decimals.
            DataGrid_Erg.Rows(j - 1).Cells(0).Value = Prog_RDO_Erg(j, temp_NP, 1)
            DataGrid_Erg.Rows(j - 1).Cells(1).Value = Prog_RDO_Erg(j, temp_NP, 2).ToString("N0")
            DataGrid_Erg.Rows(j - 1).Cells(2).Value = Prog_RDO_Erg(j, temp_NP, 3).ToString("N0")
            DataGrid_Erg.Rows(j - 1).Cells(3).Value = Prog_RDO_Erg(j, temp_NP, 5).ToString("n2")
            ' A year turns pink when its fatigue state exceeds the limit in Prog_Para_RDO_RSO(7),
            ' e.g. 85.3 against a limit of 80. With a limit of 0 every year is green.
            If Prog_RDO_Erg(j, temp_NP, 5) > Str2Val(Prog_Para_RDO_RSO(7)) And Str2Val(Prog_Para_RDO_RSO(7)) > 0 Then
                DataGrid_Erg.Rows(j - 1).Cells(3).Style.BackColor = Color.LightPink
            Else
                DataGrid_Erg.Rows(j - 1).Cells(3).Style.BackColor = Color.LightGreen
            End If
        Next

        ' The summary grid is filled only when it already has at least six rows; it is not resized
        ' here.
        If DataGrid_Erg_Eingangsdaten.RowCount >= 6 Then
            ' Totals above 10^9 are shown as a fixed text instead of the number.
            If Prog_RDO_Erg(0, temp_NP, 2) > 10 ^ 9 Then
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = ">100.000.000"
            Else
                DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = Prog_RDO_Erg(0, temp_NP, 2).ToString("N0")
            End If
            DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Value = Prog_RDO_Erg(temp_ND, temp_NP, 5).ToString("n2") & " [%]"
            ' The final-year cell uses a fixed bound of 100 %, not the limit in
            ' Prog_Para_RDO_RSO(7).
            If Prog_RDO_Erg(temp_ND, temp_NP, 5) <= 100 Then
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Style.BackColor = Color.LightGreen
            Else
                DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Style.BackColor = Color.LightPink
            End If
            ' Summary fields of the point: field 1 is shown in years, field 2 is the total of
            ' passes and field 3 is the cost per square metre.
            DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Value = Prog_RDO_Erg(0, temp_NP, 1).ToString("n2") & " [Jahre]"
            DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).Value = Prog_RDO_Erg(0, temp_NP, 3).ToString("n2") & " [€/m²]"
            DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).Value = Prog_Para_BerOpt(3)
            DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).Value = Prog_Para_BerOpt(5)
        End If

        ' A single line series plots year 1 to the service life on x against the fatigue state on
        ' y. The x axis spans 0 to the last year.
        Chart_Erg.Series.Add(CStr(0))
        Chart_Erg.Series(0).Name = "NP " & temp_NP
        Chart_Erg.Series(0).ChartType = SeriesChartType.Line
        Chart_Erg.Series(0).BorderWidth = 2
        For j As Integer = 1 To temp_ND
            Chart_Erg.Series(0).Points.AddXY(j, Prog_RDO_Erg(j, temp_NP, 5))
        Next
        Chart_Erg.ChartAreas(0).AxisX.Minimum = 0
        Chart_Erg.ChartAreas(0).AxisX.Maximum = temp_ND
    End Sub

    ''' <summary>
    ''' The grids of QUADAVAN_Asphalt_Aufbau_laden for a window passed by its controls (RSO det):
    ''' layers merged from the sublayers of Prog_Aufbau, bonds, total thickness and sublayers.
    ''' </summary>
    Public Sub QUADAVAN_Aufbau_Tabellen(ByVal DataGrid_KAufbau As DataGridView, ByVal DataGrid_Schichtenverbund As DataGridView,
                                        ByVal DataGrid_Subschichten As DataGridView, ByVal TextBox_Dicke_OBB As TextBox)
        Dim I_Kaufbau As Integer
        ' The size here is a placeholder. It is resized below to one row per sublayer, the most
        ' layers that merging can yield.
        Dim a_Aufbau(1, 5)
        Dim S_Mat As String
        Dim I_LF As Integer
        Dim I_LF2 As Integer
        Dim S_Verb As String
        Dim S_Mat_Aufbau As String

        ' With no sublayers, all grids keep their old content.
        If Prog_Aufbau(0, 0) = 0 Then Exit Sub
        ReDim a_Aufbau(Prog_Aufbau(0, 0), 5)
        S_Mat_Aufbau = Prog_Aufbau(1, 2)
        I_Kaufbau = 1
        For I_LF2 = 1 To 4
            ' Layer 1 copies the number, material, type and thickness of sublayer 1. Later layers
            ' take the running counter as their number.
            a_Aufbau(1, I_LF2) = Prog_Aufbau(1, I_LF2)
        Next I_LF2

        For I_LF = 2 To Prog_Aufbau(0, 0)
            ' Consecutive sublayers with equal material (column 2) merge into one layer with
            ' summed thickness. For example, sublayers of material A 40 and A 40 followed by Boden
            ' 0 give the layers A 80 and Boden 0.
            If Prog_Aufbau(I_LF, 2) = Prog_Aufbau(I_LF - 1, 2) Then
                a_Aufbau(I_Kaufbau, 4) = a_Aufbau(I_Kaufbau, 4) + Prog_Aufbau(I_LF, 4)
            Else
                I_Kaufbau = I_Kaufbau + 1
                S_Mat_Aufbau = Prog_Aufbau(I_LF, 2)
                a_Aufbau(I_Kaufbau, 1) = I_Kaufbau
                For I_LF2 = 2 To 4
                    a_Aufbau(I_Kaufbau, I_LF2) = Prog_Aufbau(I_LF, I_LF2)
                Next I_LF2
                ' When the material changes, the previous layer's bond (column 5) comes from
                ' column 6 of the sublayer just above the boundary. Only the lowest sublayer of a
                ' layer therefore sets its bond.
                a_Aufbau(I_Kaufbau - 1, 5) = Prog_Aufbau(I_LF - 1, 6)

            End If
        Next I_LF
        ' The layer count goes into the shared Prog_Aufbau(0, 1), next to the sublayer count in
        ' (0, 0).
        Prog_Aufbau(0, 1) = I_Kaufbau

        DataGrid_KAufbau.RowCount = 0
        DataGrid_Schichtenverbund.RowCount = 0
        DataGrid_KAufbau.RowCount = I_Kaufbau
        ' A single layer has no interface, so the bond grid keeps zero rows.
        If I_Kaufbau > 1 Then
            DataGrid_Schichtenverbund.RowCount = I_Kaufbau - 1
        End If
        For I_LF = 1 To I_Kaufbau
            DataGrid_KAufbau.Rows(I_LF - 1).Cells(0).Value = a_Aufbau(I_LF, 1)
            DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value = a_Aufbau(I_LF, 2)
            DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = a_Aufbau(I_LF, 3)
            S_Mat = DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value

            DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)
            DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = a_Aufbau(I_LF, 4)
            ' A thickness of 0, such as that of the last layer the check exempts, is shown empty.
            If DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = 0 Then
                DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = ""
            End If
            If I_LF < I_Kaufbau Then
                ' Bond values 0, 0.035 and 1000 map to the three labels; any other value leaves
                ' the bond cell empty.
                If a_Aufbau(I_LF, 5) = 0 Then
                    S_Verb = "100 %"
                    DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = S_Verb
                End If
                If a_Aufbau(I_LF, 5) = 0.035 Then
                    S_Verb = "abgemindert"
                    DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = S_Verb
                End If
                If a_Aufbau(I_LF, 5) = 1000 Then
                    S_Verb = "0 %"
                    DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = S_Verb
                End If

            End If
        Next I_LF

        DataGrid_KAufbau.Enabled = True

        For I_LF = 1 To DataGrid_KAufbau.RowCount
            For I_LF2 = 1 To DataGrid_KAufbau.ColumnCount
                DataGrid_KAufbau.Rows(I_LF - 1).Cells(I_LF2 - 1).ReadOnly = True
            Next I_LF2
        Next I_LF

        DataGrid_Schichtenverbund.Enabled = True

        For I_LF = 1 To DataGrid_Schichtenverbund.RowCount

            DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).ReadOnly = True

        Next I_LF

        ' This is the thickness above the last sublayer: the bottom depth of sublayer n - 1
        ' divided by 10, e.g. 600 gives 60.
        TextBox_Dicke_OBB.Text = Prog_Aufbau(Prog_Aufbau(0, 0) - 1, 5) / 10

        DataGrid_Subschichten.RowCount = 0
        DataGrid_Subschichten.RowCount = Prog_Aufbau(0, 0)

        For I_LF = 1 To Prog_Aufbau(0, 0)

            DataGrid_Subschichten.Rows(I_LF - 1).Cells(0).Value = I_LF

            ' Sublayer columns 2 to 7 go to cells 1 to 6, so cell 2 holds column 3 and cell 3
            ' holds the thickness, as in the layer grid.
            For I_LF2 = 2 To 7
                DataGrid_Subschichten.Rows(I_LF - 1).Cells(I_LF2 - 1).Value = Prog_Aufbau(I_LF, I_LF2)
            Next I_LF2
            S_Mat = DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value
            DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)

            ' Zero thickness is shown empty here too.
            If DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = 0 Then
                DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = ""
            End If
        Next I_LF

        DataGrid_Subschichten.Enabled = True


        ' Every cell of both grids is read-only, so the tables show the build-up but cannot edit
        ' it.
        For I_LF = 1 To DataGrid_Subschichten.RowCount
            For I_LF2 = 1 To DataGrid_Subschichten.ColumnCount
                DataGrid_Subschichten.Rows(I_LF - 1).Cells(I_LF2 - 1).ReadOnly = True
            Next I_LF2
        Next I_LF

    End Sub

End Module
