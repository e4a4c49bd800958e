Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0

''' <summary>
''' Input handlers that the RDO, RDO cross-section, RSO det and RSO prob windows share (the factor
''' dialogs also SPP's). Each window passes its own controls, so one routine serves all.
''' </summary>
Public Module QUADAVAN_Asphalt_GUI

    ''' <summary>
    ''' Button_DTV: fixed DTV(SV) from F_RStO_DTV_ into Prog_Para_VB(1). Only while the fixed input is
    ''' enabled, i.e. outside variable traffic; confirming switches variable traffic off.
    ''' </summary>
    Public Sub QUADAVAN_GUI_DTV(ByVal TextBox_DTVSV As TextBox, ByVal TextBox_Faktoren() As TextBox, ByVal TextBox_ND As TextBox)
        Dim F_DTV As New F_RStO_DTV_

        Prog_Abfrage = 0
        If TextBox_DTVSV.Enabled = True Then
            F_DTV.ShowDialog()
            If Prog_Abfrage = 1 Then
                Prog_DTV_variabel(0, 0) = 0
                TextBox_DTVSV.Text = Prog_Para_VB(1)
                For Each temp_TextBox As TextBox In TextBox_Faktoren
                    temp_TextBox.Enabled = True
                Next
                TextBox_ND.ReadOnly = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Button_fa/f1/f2/f3/fz: the factor dialog writes Prog_Para_VB(temp_index) (2 fA, 3 f1, 4 f2,
    ''' 5 f3, 6 fz); on OK the value is shown in the box. Only while the box is enabled.
    ''' </summary>
    Public Sub QUADAVAN_GUI_Faktor(ByVal temp_index As Integer, ByVal TextBox_Faktor As TextBox)
        Dim F_Faktor As Form = Nothing

        Prog_Abfrage = 0
        If TextBox_Faktor.Enabled = False Then Exit Sub
        Select Case temp_index
            Case 2 : F_Faktor = New F_RStO_fA_
            Case 3 : F_Faktor = New F_RStO_f1_
            Case 4 : F_Faktor = New F_RStO_f2_
            Case 5 : F_Faktor = New F_RStO_f3_
            Case 6 : F_Faktor = New F_RStO_p_
        End Select
        F_Faktor.ShowDialog()
        If Prog_Abfrage = 1 Then
            ' A 0 from the fA dialog leaves the previous text in place.
            If temp_index <> 2 Or Prog_Para_VB(2) <> 0 Then TextBox_Faktor.Text = Prog_Para_VB(temp_index)
        End If
    End Sub

    ''' <summary>
    ''' Button_DTV_variabel: year of opening and service life go to Prog_DTV_variabel(0, 1)/(0, 0)
    ''' and Prog_Para_VB(9); F_RStO_DTV_variabel_ edits the yearly table. Variable traffic clears and
    ''' locks the fixed inputs and marks Prog_Para_VB(1) = -1, the marker GUI_fuellen reads.
    ''' </summary>
    Public Sub QUADAVAN_GUI_DTV_variabel(ByVal TextBox_JdVerkF As TextBox, ByVal TextBox_ND As TextBox, ByVal TextBox_DTVSV As TextBox, ByVal TextBox_Faktoren() As TextBox)
        Dim F_DTV_variabel As New F_RStO_DTV_variabel_

        If TextBox_JdVerkF.Text <> Nothing Then
            Dim Wert As Integer = Str2Val(TextBox_JdVerkF.Text)
            Prog_DTV_variabel(0, 1) = Wert
            Prog_Para_VB(9) = Wert
            Dim ND As Integer = Str2Val(TextBox_ND.Text)
            If ND > 0 Then
                Prog_DTV_variabel(0, 0) = ND
            Else
                Prog_DTV_variabel(0, 0) = 0
            End If
        Else
            Prog_DTV_variabel(0, 1) = Nothing
            Prog_DTV_variabel(0, 0) = 0
        End If

        Prog_Abfrage = 0
        F_DTV_variabel.ShowDialog()

        If Prog_Abfrage = 1 Then
            If Prog_DTV_variabel(0, 0) > 0 Then
                TextBox_DTVSV.Text = ""
                TextBox_DTVSV.Enabled = False
                For Each temp_TextBox As TextBox In TextBox_Faktoren
                    temp_TextBox.Text = ""
                    temp_TextBox.Enabled = False
                Next
                TextBox_ND.Text = Prog_DTV_variabel(0, 0)
                TextBox_ND.ReadOnly = True
                Prog_Para_VB(1) = -1
            Else
                TextBox_DTVSV.Enabled = True
                For Each temp_TextBox As TextBox In TextBox_Faktoren
                    temp_TextBox.Enabled = True
                Next
                TextBox_ND.ReadOnly = False
                If Prog_Para_VB(1) = -1 Then Prog_Para_VB(1) = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Combo_ncT_RDO: index 0 is RDO Asphalt 09 (Prog_Para_BerOpt(2) = 2, Prog_Para_RDO_RSO(9) = 1,
    ''' TOF list from H_T_RDO(i, 14)); index 1 is ncT (BerOpt(2) = 1, RDO_RSO(9) = 2, list from
    ''' H_T_ncT(i, 0, 0)).
    ''' </summary>
    Public Sub QUADAVAN_GUI_ncT_RDO(ByVal Combo_ncT_RDO As ComboBox, ByVal Combo_H_TOF As ComboBox, ByVal TextBox_Version As TextBox)
        Dim S_Index As Integer = Combo_ncT_RDO.SelectedIndex + 1
        If S_Index = 0 Then Exit Sub

        Combo_H_TOF.SelectedIndex = -1
        Combo_H_TOF.Items.Clear()
        Select Case S_Index
            Case 1 'RDO
                Prog_Para_BerOpt(2) = 2
                Prog_Para_RDO_RSO(9) = 1
                For i As Integer = 1 To H_T_RDO(0, 0)
                    Combo_H_TOF.Items.Add(H_T_RDO(i, 14))
                Next i
                TextBox_Version.Text = "RDO Asphalt 09"
            Case 2 'ncT
                Prog_Para_BerOpt(2) = 1
                Prog_Para_RDO_RSO(9) = 2
                For i As Integer = 1 To H_T_ncT(0, 0, 0)
                    Combo_H_TOF.Items.Add(H_T_ncT(i, 0, 0))
                Next i
                TextBox_Version.Text = "RDO Asphalt 09/24"
        End Select
        ' The chosen distribution is kept when it exists in the new list.
        If Prog_Para_BerOpt(4) > 0 Then Combo_H_TOF.SelectedItem = CStr(Prog_Para_BerOpt(3))
    End Sub

    ''' <summary>
    ''' Combo_H_ALK: Prog_Para_BerOpt(5) = name, (6) = number of the axle-load distribution; the chart
    ''' shows its class frequencies in percent.
    ''' </summary>
    Public Sub QUADAVAN_GUI_H_ALK(ByVal Combo_H_ALK As ComboBox, ByVal Chart_H_ALK As Chart)
        Dim temp_index As Integer = Combo_H_ALK.SelectedIndex + 1

        Chart_H_ALK.Series(0).Points.Clear()
        If temp_index = 0 Then Exit Sub
        Prog_Para_BerOpt(5) = Combo_H_ALK.SelectedItem
        Prog_Para_BerOpt(6) = temp_index

        Chart_H_ALK.Series(0).Name = H_ALK(temp_index, 0, 0)
        Chart_H_ALK.ChartAreas(0).AxisX.Minimum = 0
        Chart_H_ALK.ChartAreas(0).AxisX.Maximum = H_ALK(temp_index, 0, 1) + 1
        Chart_H_ALK.ChartAreas(0).AxisX.Interval = 1
        For k As Integer = 1 To H_ALK(temp_index, 0, 1)
            Chart_H_ALK.Series(0).Points.AddXY(k, H_ALK(temp_index, k, 2) * 100)
        Next k
    End Sub

    ''' <summary>
    ''' Combo_H_TOF: Prog_Para_BerOpt(3) = name, (4) = number of the surface-temperature distribution.
    ''' RDO: 13 classes from -12.5 °C in steps of 5; ncT: one series per ncT_1…12.
    ''' </summary>
    Public Sub QUADAVAN_GUI_H_TOF(ByVal Combo_ncT_RDO As ComboBox, ByVal Combo_H_TOF As ComboBox, ByVal Chart_H_TOF As Chart)
        Dim temp_index As Integer = Combo_H_TOF.SelectedIndex + 1

        Chart_H_TOF.Series.Clear()
        If temp_index = 0 Then Exit Sub
        Prog_Para_BerOpt(3) = Combo_H_TOF.SelectedItem
        Prog_Para_BerOpt(4) = temp_index

        If Combo_ncT_RDO.SelectedIndex = 0 Then
            Chart_H_TOF.Series.Add(CStr(0))
            Chart_H_TOF.Series(0).Name = H_T_RDO(temp_index, 14)
            For i As Integer = 1 To 13
                Chart_H_TOF.Series(0).Points.AddXY(-12.5 + 5 * (i - 1), H_T_RDO(temp_index, i) * 100)
            Next i
        End If
        If Combo_ncT_RDO.SelectedIndex = 1 Then
            For i As Integer = 1 To 12
                Chart_H_TOF.Series.Add(CStr(i - 1))
                Chart_H_TOF.Series(i - 1).Name = "ncT_" & CStr(i)
                Chart_H_TOF.Series(i - 1).ChartType = SeriesChartType.Line
                For k As Integer = 1 To H_T_ncT(temp_index, 1, 0)
                    Chart_H_TOF.Series(i - 1).Points.AddXY(H_T_ncT(temp_index, 0, k), H_T_ncT(temp_index, i, k) * 100)
                Next k
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Combo_ASP_Bauweise: index 0-4 writes the adjustment factor of that construction type
    ''' (QUADAVAN_RSO_AF_harmonisiert) and locks the box; index 5 ("nutzerdefiniert") unlocks it.
    ''' With RDO Asphalt 09 the box holds the safety factor F, which the user enters.
    ''' </summary>
    Public Sub QUADAVAN_GUI_ASP_Bauweise(ByVal Combo_ASP_Bauweise As ComboBox, ByVal TextBox_ASP_AF As TextBox)
        Dim temp_AF(5) As Integer
        Dim temp_index As Integer = Combo_ASP_Bauweise.SelectedIndex + 1

        If temp_index = 0 Then Exit Sub
        If temp_index <= 5 And Prog_Para_RDO_RSO(9) <> 1 Then
            QUADAVAN_RSO_AF.QUADAVAN_RSO_AF_harmonisiert(temp_AF, If(Prog_Ber_Methode(0) = 3, 1, Prog_Ber_Methode(0)), Prog_Ber_Methode(1))
            TextBox_ASP_AF.Text = temp_AF(temp_index)
            TextBox_ASP_AF.ReadOnly = True
        Else
            TextBox_ASP_AF.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Combo_SichBeiWert_SoB/HGT/Boden: index 0-2 (hoch, mittel, niedrig) writes the safety factor
    ''' and locks the box; index 3 ("nutzerdefiniert") unlocks it. Values as QUADAVAN_RSO_AF_SoB/_HGT/_Planum.
    ''' </summary>
    Public Sub QUADAVAN_GUI_SichBeiWert(ByVal Combo_SichBeiWert As ComboBox, ByVal TextBox_F As TextBox, ByVal Wert_hoch As Double, ByVal Wert_mittel As Double, ByVal Wert_niedrig As Double)
        Select Case Combo_SichBeiWert.SelectedIndex
            Case 0
                TextBox_F.Text = Wert_hoch
                TextBox_F.ReadOnly = True
            Case 1
                TextBox_F.Text = Wert_mittel
                TextBox_F.ReadOnly = True
            Case 2
                TextBox_F.Text = Wert_niedrig
                TextBox_F.ReadOnly = True
            Case 3
                TextBox_F.ReadOnly = False
        End Select
    End Sub

    ''' <summary>
    ''' Chart click: copies the chart into the arrays AD_Chart_darstellen reads (row 0 the axes,
    ''' row i series i - 1; point 0 holds the count) and opens the chart window.
    ''' </summary>
    Public Sub QUADAVAN_GUI_Chart_zeigen(ByVal temp_Chart As Chart)
        Dim i_anz, i_max, i_nr As Integer
        Dim a_Werte(,,) As Double
        Dim a_format(,) As Object

        i_anz = temp_Chart.Series.Count
        If i_anz = 0 Then Exit Sub
        i_max = 0
        For i = 1 To i_anz
            If i_max < temp_Chart.Series(i - 1).Points.Count Then i_max = temp_Chart.Series(i - 1).Points.Count
        Next
        ReDim a_Werte(i_anz, i_max, 2)
        ReDim a_format(i_anz, 10)
        a_Werte(0, 0, 0) = i_anz

        a_format(0, 1) = temp_Chart.ChartAreas(0).AxisX.Title
        a_format(0, 2) = temp_Chart.ChartAreas(0).AxisX.Minimum
        a_format(0, 3) = temp_Chart.ChartAreas(0).AxisX.Maximum
        a_format(0, 4) = temp_Chart.ChartAreas(0).AxisX.Interval
        a_format(0, 5) = If(temp_Chart.ChartAreas(0).AxisX.IsLogarithmic, 1, 0)
        a_format(0, 6) = temp_Chart.ChartAreas(0).AxisY.Title
        a_format(0, 7) = temp_Chart.ChartAreas(0).AxisY.Minimum
        a_format(0, 8) = temp_Chart.ChartAreas(0).AxisY.Maximum
        a_format(0, 9) = temp_Chart.ChartAreas(0).AxisY.Interval
        a_format(0, 10) = If(temp_Chart.ChartAreas(0).AxisY.IsLogarithmic, 1, 0)
        For i = 1 To i_anz
            i_nr = temp_Chart.Series(i - 1).Points.Count
            a_Werte(i, 0, 0) = i_nr
            a_format(i, 1) = temp_Chart.Series(i - 1).Name
            a_format(i, 2) = temp_Chart.Series(i - 1).ChartType
            a_format(i, 3) = temp_Chart.Series(i - 1).Color
            a_format(i, 4) = temp_Chart.Series(i - 1).BorderWidth
            a_format(i, 5) = temp_Chart.Series(i - 1).BorderDashStyle
            For j = 1 To i_nr
                a_Werte(i, j, 1) = temp_Chart.Series(i - 1).Points(j - 1).XValue
                a_Werte(i, j, 2) = temp_Chart.Series(i - 1).Points(j - 1).YValues(0)
            Next
        Next
        AD_Grafik.AD_Chart_main.AD_Chart_darstellen(a_Werte, a_format)
    End Sub

    ''' <summary>
    ''' Button_SubBearbeiten: the sublayer grid (7 columns) goes to AD_Mod_SubSModell_bearbeiten; on
    ''' OK (Prog_Abfrage = 1) the edited sublayers are written back. Returns True when they were.
    ''' </summary>
    Public Function QUADAVAN_GUI_SubSModell_bearbeiten(ByVal DataGrid_Subschichten As DataGridView) As Boolean
        Dim Temp_SubS(1, 7) As Object
        Dim AnzSubS As Integer

        QUADAVAN_GUI_SubSModell_bearbeiten = False
        If Prog_RDO_RSO_Name = "" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Function
        End If
        AnzSubS = DataGrid_Subschichten.RowCount
        If AnzSubS = 0 Then Exit Function

        ReDim Temp_SubS(AnzSubS, 7)
        Temp_SubS(0, 0) = AnzSubS
        For n_Sub = 1 To AnzSubS
            For n_Spalte = 2 To 7
                Temp_SubS(n_Sub, n_Spalte) = DataGrid_Subschichten.Rows(n_Sub - 1).Cells(n_Spalte - 1).Value
            Next
        Next

        Prog_Abfrage = 0
        AD_Modell.AD_Mod_Kaufbau_main.AD_Mod_SubSModell_bearbeiten(Temp_SubS)

        If Prog_Abfrage = 1 Then
            DataGrid_Subschichten.RowCount = Temp_SubS(0, 0)
            For n_Zeile = 1 To Temp_SubS(0, 0)
                DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(0).Value = n_Zeile
                For n_Spalte = 2 To 7
                    DataGrid_Subschichten.Rows(n_Zeile - 1).Cells(n_Spalte - 1).Value = Temp_SubS(n_Zeile, n_Spalte)
                Next
            Next
            QUADAVAN_GUI_SubSModell_bearbeiten = True
        End If
    End Function

    ''' <summary>
    ''' Button_KAufbau_Bearbeiten: the layer grid and the bond grid become KAufbau(n, 5) for
    ''' AD_Mod_KAufbau_bearbeiten. Returns True unless there is no project or the edit was cancelled.
    ''' </summary>
    Public Function QUADAVAN_GUI_KAufbau_bearbeiten(ByVal DataGrid_KAufbau As DataGridView, ByVal DataGrid_Schichtenverbund As DataGridView, ByRef KAufbau(,) As Object) As Boolean
        Dim Anz_Aufb As Integer

        QUADAVAN_GUI_KAufbau_bearbeiten = False
        If Prog_RDO_RSO_Name = "" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Function
        End If

        Prog_Abort = 0
        Anz_Aufb = Prog_Aufbau(0, 1)
        ReDim KAufbau(Anz_Aufb, 5)
        KAufbau(0, 1) = Anz_Aufb
        For Z = 1 To Anz_Aufb
            KAufbau(Z, 1) = DataGrid_KAufbau.Rows(Z - 1).Cells(0).Value
            KAufbau(Z, 2) = DataGrid_KAufbau.Rows(Z - 1).Cells(1).Value
            KAufbau(Z, 3) = DataGrid_KAufbau.Rows(Z - 1).Cells(2).Value
            KAufbau(Z, 4) = DataGrid_KAufbau.Rows(Z - 1).Cells(3).Value
            If Z < Anz_Aufb Then
                KAufbau(Z, 5) = DataGrid_Schichtenverbund.Rows(Z - 1).Cells(0).Value
            End If
        Next

        AD_Modell.AD_Mod_Kaufbau_main.AD_Mod_KAufbau_bearbeiten(KAufbau)

        If Prog_Abort <> 0 Then
            Prog_RDO_Pruef(1) = 2
            Exit Function
        End If
        Prog_RDO_Pruef(1) = 1
        QUADAVAN_GUI_KAufbau_bearbeiten = True
    End Function

    ''' <summary>
    ''' RStO additions of the minimum-thickness page (RStO 12 table 7): the Wert box of the chosen
    ''' row gets its addition in cm, an empty choice clears it.
    ''' </summary>
    Public Sub QUADAVAN_GUI_RStO_Mehrdicke(ByVal Combo As ComboBox, ByVal TextBox_Wert As TextBox, ByVal Werte() As Double)
        Dim temp_index As Integer = Combo.SelectedIndex + 1
        If temp_index = 0 Then
            TextBox_Wert.Text = ""
        ElseIf temp_index <= Werte.Length Then
            TextBox_Wert.Text = Werte(temp_index - 1)
        End If
    End Sub

    ''' <summary>
    ''' Frost-safe minimum thickness of the RStO page in the RDO cross-section and RSO windows, as
    ''' QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen of the RDO window: base value from load class
    ''' and frost class plus the five additions.
    ''' </summary>
    Public Sub QUADAVAN_GUI_RStO_MDicke(ByVal RStO_Combo_BKL As ComboBox, ByVal RStO_Combo_FEK As ComboBox, ByVal RStO_txt_ADicke As TextBox,
                                        ByVal RStO_txt_Werte() As TextBox, ByVal RStO_txt_MinDicke As TextBox)
        Dim temp_BKL As String = ""
        Dim temp_FEK As String = ""
        Dim temp_Min_Dicke As Integer = 0

        If RStO_Combo_BKL.SelectedIndex <> -1 Then temp_BKL = RStO_Combo_BKL.SelectedItem
        If RStO_Combo_FEK.SelectedIndex <> -1 Then temp_FEK = RStO_Combo_FEK.SelectedItem
        If temp_FEK = "F2" Then
            If temp_BKL = "BK100" Or temp_BKL = "BK32" Or temp_BKL = "BK10" Then temp_Min_Dicke = 55
            If temp_BKL = "BK3,2" Or temp_BKL = "BK1,8" Or temp_BKL = "BK1,0" Then temp_Min_Dicke = 50
            If temp_BKL = "BK0,3" Then temp_Min_Dicke = 40
        End If
        If temp_FEK = "F3" Then
            If temp_BKL = "BK100" Or temp_BKL = "BK32" Or temp_BKL = "BK10" Then temp_Min_Dicke = 65
            If temp_BKL = "BK3,2" Or temp_BKL = "BK1,8" Or temp_BKL = "BK1,0" Then temp_Min_Dicke = 60
            If temp_BKL = "BK0,3" Then temp_Min_Dicke = 50
        End If
        RStO_txt_ADicke.Text = temp_Min_Dicke
        For Each temp_TextBox As TextBox In RStO_txt_Werte
            temp_Min_Dicke = temp_Min_Dicke + Str2Val(temp_TextBox.Text)
        Next
        RStO_txt_MinDicke.Text = temp_Min_Dicke
    End Sub

End Module
