Imports System.IO
Imports System.Windows.Forms
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_0.Mod_1

' 011 QUADAVAN, the RDO design window's further jobs: ATS layer-thickness adjustment, rutting
' check, variant comparison, and the traffic, factor, parameter and RStO dialogs. Set up as in
' QuadavanTests (project from the template in the temp folder, material database "Test").
Public Class QuadavanRDOTests
    Implements IDisposable

    Private ReadOnly Ordner As String = Projekt_anlegen("R")
    ' The design inputs that stay from one window to the next (variable traffic, contact pressure,
    ' sublayer parameters, …): each test starts with them as at the program's start and gives
    ' the earlier ones back.
    Private ReadOnly Zustand As Object() = {Prog_Para_VB, Prog_DTV_variabel, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_RDO_RSO, Prog_Modell_Para_SubSchichten}

    Sub New()
        Prog_Para_VB = New Object(9) {} : Prog_DTV_variabel = New Object(1, 6) {} : Prog_Para_KontaktSp = New Object(3) {}
        Prog_Para_BerOpt = New Object(16) {} : Prog_Para_RDO_RSO = New Object(9) {} : Prog_Modell_Para_SubSchichten = New Object(6) {}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Prog_Para_VB = Zustand(0) : Prog_DTV_variabel = Zustand(1) : Prog_Para_KontaktSp = Zustand(2)
        Prog_Para_BerOpt = Zustand(3) : Prog_Para_RDO_RSO = Zustand(4) : Prog_Modell_Para_SubSchichten = Zustand(5)
        Directory.Delete(Ordner, True)
    End Sub

    ' Opens the RDO window through its starter, runs Schritte in it and leaves through its back button.
    Private Shared Sub Im_RDO(ByVal Schritte As Action(Of Form))
        Im_Fenster("F_RDO_Asphalt_main_", AddressOf QUADAVAN.QUADAVAN_Asphalt_main.RDO_Asphalt_Starten, Schritte)
    End Sub

    ' Datei > Neu with name and database Test, rules 09/24.
    Private Shared Sub Neu(ByVal f As Form, ByVal Name As String)
        Quadavan_Schritte.Neu(f, Name, Regelwerk:=True)
    End Sub

    ' QuadavanTests' design with the ATS thickness given; construction method and the safety
    ' values of the supporting layers at their first entries.
    Private Shared Sub Bemessung(ByVal f As Form, ByVal ATS As Integer)
        Quadavan_Schritte.Bemessung(f, "QUADAVAN_Asphalt_Konstruktion_fertig", ATS)
        CB(f, "Combo_ASP_Bauweise").SelectedIndex = 0
        For Each s In {"SoB", "HGT", "Boden"}
            CB(f, "Combo_SichBeiWert_" & s).SelectedIndex = 0
        Next
    End Sub

    ' Thickness [mm] of the ATS in the layer table as shown.
    Private Shared Function ATS_Dicke(ByVal f As Form) As Double
        Return Str2Val(CType(Feld(f, "DataGrid_KAufbau"), DataGridView).Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = "ATS").Cells(3).Value)
    End Function

    <Fact>
    Public Sub ATS_adjustment_thickens_the_base_course_until_the_fatigue_stays_within_the_limit()
        Im_RDO(Sub(f)
                   Neu(f, "A1")
                   Bemessung(f, 100)
                   Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                   ' 100 mm: 195 % after the 30 years; the limit offered is the window's 100 %
                   Im("F_RDO_Asphalt_SDicke_anpassen_", Sub(d)
                                                            Assert.Equal("100", TB(d, "TextBox_ErmStatus").Text)
                                                            ' an empty box keeps the dialog open
                                                            TB(d, "TextBox_ErmStatus").Text = ""
                                                            Klick(Feld(d, "Button_OK"))
                                                            Assert.True(d.Visible)
                                                            TB(d, "TextBox_ErmStatus").Text = "100"
                                                            Klick(Feld(d, "Button_OK"))
                                                        End Sub)
                   Klick(Feld(f, "ApassungSchichtdickeATSToolStripMenuItem"))
                   ' in steps of 10 mm to 130 mm; the frost blanket layer gives way (total 800 mm),
                   ' the point follows the bottom of the base course
                   Assert.Equal(130.0, ATS_Dicke(f))
                   Assert.Equal("550", Zelle(f, "DataGrid_KAufbau", 3, 3))
                   Assert.Equal(250.0, CDbl(Prog_BerPunkte(1, 4)))
                   Dim Erm = Prog_RDO_Erg(30, 1, 5)
                   Assert.Equal(90.7, Erm, 1)
                   Assert.True(Prog_RDO_Erg(0, 1, 1) >= 30)
                   Dim Gelesen(,,) As Double = Nothing, Fehlercode As Integer
                   AD_DatVerw.QUADAVAN_DV.RDO_A_Ergebnis_laden("A1", Gelesen, Prog_BerPunkte, Fehlercode)
                   Assert.Equal(Erm, Gelesen(30, 1, 5), 2)
                   ' the same as a design of 130 mm made anew; 120 mm would not do
                   For Each d In {(130, True), (120, False)}
                       Bemessung(f, d.Item1)
                       Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                       If d.Item2 Then Assert.Equal(Erm, Prog_RDO_Erg(30, 1, 5), 6) Else Assert.True(Prog_RDO_Erg(30, 1, 5) > 100)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Rutting_check_gives_temperature_stiffness_and_stresses_per_sublayer_and_saves_them()
        Im_RDO(Sub(f)
                   Neu(f, "S1")
                   Bemessung(f, 100)
                   ' the hottest course ncT_12 at 47,5 °C, axle load 11,5 t
                   Assert.Equal("ncT_12", CB(f, "RDO_Combo_SpG_TV").Text)
                   Assert.Equal("47,5", CB(f, "RDO_Combo_SpG_TOF").Text)
                   Druecken(Feld(f, "RDO_Button_SpG_Ber"))
                   ' 17 asphalt sublayers of 10 mm (20 mm in the base course) and the frost blanket layer
                   Assert.Equal(18, CInt(Prog_SpG_Erg(0, 0)))
                   Assert.Equal({"AC11_DS", "ADS"}, {CStr(Prog_SpG_Erg(1, 2)), CStr(Prog_SpG_Erg(1, 3))})
                   Assert.Equal("FSS", CStr(Prog_SpG_Erg(18, 3)))
                   ' at 5 mm below the wheel the vertical stress is the contact pressure of the half
                   ' axle on the circle of 150 mm: 57,5 kN / (π · 150²)
                   Assert.Equal(-57500 / (Math.PI * 150 ^ 2), CDbl(Prog_SpG_Erg(1, 6)), 2)
                   ' the mastic is softer in the heat than at 20 °C (25.000 N/mm²)
                   Assert.InRange(CDbl(Prog_SpG_Erg(1, 5)), 100, 5000)
                   Assert.Equal(CDbl(Prog_SpG_Erg(5, 6)) - CDbl(Prog_SpG_Erg(5, 7)), CDbl(Prog_SpG_Erg(5, 8)), 3)
                   ' the table as calculated; per layer the most negative deviator is marked
                   Dim G = CType(Feld(f, "RDO_DataGrid_SpG"), DataGridView)
                   Assert.Equal(18, G.RowCount)
                   Assert.Equal(Prog_SpG_Erg(13, 8), G.Rows(12).Cells(7).Value)
                   Assert.Equal({3, 10}, Enumerable.Range(0, 18).Where(Function(i) G.Rows(i).Cells(7).Style.BackColor = Drawing.Color.Red))
                   Dim Gelesen(,) As Object = Nothing, TV As Integer, TOF As Double, Fehlercode As Integer
                   AD_DatVerw.QUADAVAN_DV.RDO_A_SpG_Erg_laden("S1", Gelesen, TV, TOF, Fehlercode)
                   Assert.Equal((0, 12, 47.5, 18), (Fehlercode, TV, TOF, CInt(Gelesen(0, 0))))
                   Assert.Equal(CDbl(Prog_SpG_Erg(18, 8)), Str2Val(Gelesen(18, 8)), 4)
               End Sub)
    End Sub

    <Fact>
    Public Sub Variant_comparison_shows_fatigue_life_and_costs_of_the_chosen_designs()
        Dim Spalten As New List(Of String())
        Im_RDO(Sub(f)
                   For Each v In {("V1", 100), ("V2", 140)}
                       Neu(f, v.Item1)
                       Bemessung(f, v.Item2)
                       Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                   Next
                   Im("F_RDO_Asphalt_Variantenvergleich_", Sub(d)
                                                              Dim G = CType(Feld(d, "DataGrid_RDO"), DataGridView)
                                                              Assert.Equal({"V1", "V2"}, G.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(n) n))
                                                              For Each r As DataGridViewRow In G.Rows : r.Cells(1).Value = True : Next
                                                              Klick(Feld(d, "PicBox_Refresh"))
                                                              For Each Gruppe As Control In CType(Feld(d, "Panel_Darstellung"), Panel).Controls
                                                                  Dim Werte = Gruppe.Controls.OfType(Of DataGridView).Single().Rows.Cast(Of DataGridViewRow).Take(7).Select(Function(r) CStr(r.Cells(1).Value) & If(r.Index = 1, " " & r.Cells(1).Style.BackColor.Name, ""))
                                                                  Assert.NotNull(Gruppe.Controls.OfType(Of PictureBox).Single().Image)
                                                                  Spalten.Add({Gruppe.Controls(1).Text}.Concat(Werte).ToArray())
                                                              Next
                                                              d.Close()
                                                          End Sub)
                   Klick(Feld(f, "VariantenvergleichToolStripMenuItem"))
               End Sub)
        ' costs: 2,5 t/m³ · (0,04 · 100 + 0,08 · 80 + ATS · 50) €/t + 2 t/m³ · FSS · 10 €/t + 3 €/m² soil
        Assert.Equal({"V1", "25.578.217", "195,38 [%] LightPink", "17,54 [Jahre]", "53,1 [€/m²]", "Beispiel ncT 1", "Beispiel 1", "[-] Mio"}, Spalten.Single(Function(s) s(0) = "V1"))
        Assert.Equal({"V2", "66.783.422", "74,83 [%] LightGreen", "37,09 [Jahre]", "57,3 [€/m²]", "Beispiel ncT 1", "Beispiel 1", "[-] Mio"}, Spalten.Single(Function(s) s(0) = "V2"))
    End Sub

    ' Picks a factor dialog's radio button RadioButtonN and confirms with Button1.
    Private Sub Faktor(ByVal f As Form, ByVal Knopf As String, ByVal Dialog As String, ByVal N As Integer)
        Im(Dialog, Sub(d)
                       CType(Feld(d, "RadioButton" & N), RadioButton).Checked = True
                       Klick(Feld(d, "Button1"))
                   End Sub)
        Druecken(Feld(f, Knopf))
    End Sub

    <Fact>
    Public Sub Traffic_factor_parameter_and_RStO_dialogs_give_the_values_the_design_reads()
        Im_RDO(Sub(f)
                   Neu(f, "F1")
                   ' RStO page: BK100, F3 65 cm, frost zone II + 5 cm; taken over as the frost-safe thickness
                   Druecken(Feld(f, "Button_MDicke_RStO"))
                   CB(f, "RStO_Combo_BKL").SelectedItem = "BK100"
                   CB(f, "RStO_Combo_FEK").SelectedItem = "F3"
                   CB(f, "RStO_Combo_FZone").SelectedIndex = 1
                   Druecken(Feld(f, "RStO_Button_MDuebernehmen"))
                   Assert.Equal("70", TB(f, "TextBox_Dicke_OBB").Text)
                   ' the frost blanket layer fills up to 700 mm
                   Bemessung(f, 100)
                   Assert.Equal("480", Zelle(f, "DataGrid_KAufbau", 3, 3))
                   ' DTV 20.000 with 7,5 % heavy traffic; federal road, 4 lanes one way, lane 2,75-3,25 m,
                   ' slope 2-4 %, county road growth
                   Im("F_RStO_DTV_", Sub(d)
                                         TB(d, "TextBox_DTV").Text = "20000"
                                         TB(d, "TextBox_SV").Text = "7,5"
                                         Klick(Feld(d, "Button1"))
                                     End Sub)
                   Druecken(Feld(f, "Button_DTV"))
                   Faktor(f, "Button_fa", "F_RStO_fA_", 2)
                   Faktor(f, "Button_f1", "F_RStO_f1_", 8)
                   Faktor(f, "Button_f2", "F_RStO_f2_", 3)
                   Faktor(f, "Button_f3", "F_RStO_f3_", 2)
                   Faktor(f, "Button_fz", "F_RStO_p_", 3)
                   Assert.Equal({"1500", "4", "0,9", "1,4", "1,02", "0,01"}, {"DTVSV", "fA", "f1", "f2", "f3", "fz"}.Select(Function(n) TB(f, "TextBox_" & n).Text))
                   ' contact pressure 0,7 N/mm² instead of the radius
                   Im("F_RDO_Asphalt_Ber_Parameter_", Sub(d)
                                                          CType(Feld(d, "Radio_Sigkonstant"), RadioButton).Checked = True
                                                          TB(d, "TextBox_Sig").Text = "0,7"
                                                          Klick(Feld(d, "Button_OK"))
                                                      End Sub)
                   Klick(Feld(f, "BerechnungsparameterToolStripMenuItem"))
                   Assert.Equal({2.0, 0.7}, {CDbl(Prog_Para_KontaktSp(1)), CDbl(Prog_Para_KontaktSp(3))})
                   Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                   ' year 1: DTV(SV) · fA · f1 · f2 · f3 · 365 axle passes
                   Assert.Equal(1500 * 4 * 0.9 * 1.4 * 1.02 * 365, Str2Val(Zelle(f, "DataGrid_Erg", 0, 1)), 0)
                   Assert.Equal(700.0, CDbl(Prog_Aufbau(Prog_Aufbau(0, 0) - 1, 5)))
                   ' variable traffic for two years: the fixed inputs are locked, the years are summed
                   Im("F_RStO_DTV_variabel_", Sub(d)
                                                  CType(Feld(d, "Num"), NumericUpDown).Value = 2
                                                  Dim G = CType(Feld(d, "DataGrid"), DataGridView)
                                                  For k = 1 To 5
                                                      G.Rows(1).Cells(k).Value = {"1000", "4,5", "0,5", "1", "1"}(k - 1)
                                                      G.Rows(2).Cells(k).Value = {"1100", "4,5", "0,5", "1", "1"}(k - 1)
                                                  Next
                                                  Klick(Feld(d, "Button_uebernehmen"))
                                              End Sub)
                   Druecken(Feld(f, "Button_DTV_variabel"))
                   Assert.False(TB(f, "TextBox_DTVSV").Enabled)
                   Assert.Equal("2", TB(f, "TextBox_ND").Text)
                   Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                   Assert.Equal(2, CType(Feld(f, "DataGrid_Erg"), DataGridView).RowCount)
                   Assert.Equal({"821.250", "903.375", "1.724.625"}, {Zelle(f, "DataGrid_Erg", 0, 1), Zelle(f, "DataGrid_Erg", 1, 1), Zelle(f, "DataGrid_Erg", 1, 2)})
               End Sub)
    End Sub

    <Fact>
    Public Sub ATS_adjustment_and_rutting_check_report_no_file_and_no_structure()
        Dim Codes As New List(Of String)
        Dim Melden = Sub() Im("F_AD_Error", Sub(d)
                                                Codes.Add(TB(d, "Fehlercode_txt").Text)
                                                Klick(Feld(d, "Button1"))
                                            End Sub)
        Im_RDO(Sub(f)
                   Melden()
                   Klick(Feld(f, "ApassungSchichtdickeATSToolStripMenuItem"))
                   Melden()
                   Druecken(Feld(f, "RDO_Button_SpG_Ber"))
                   Neu(f, "E1")
                   Melden()
                   Druecken(Feld(f, "RDO_Button_SpG_Ber"))
                   Assert.Equal(0, CType(Feld(f, "RDO_DataGrid_SpG"), DataGridView).RowCount)
               End Sub)
        Assert.Equal({"210", "210", "201"}, Codes)
    End Sub

End Class
