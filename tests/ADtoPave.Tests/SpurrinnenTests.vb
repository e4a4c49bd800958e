Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports AD_0.Mod_0
Imports AD_0.Mod_7

' What the SPP and AirField tests share: a project in the temp folder made from the template
' project (material database Beispiel with the rut parameters of its asphalts, one axle-load
' class of 10 t), and a module window run through its starter, its dialogs answered.
Friend Class Modulprojekt
    Implements IDisposable

    Public ReadOnly Ordner As String

    Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "ADtoPave_M_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Dim Vorlage = Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt")
        For Each d In Directory.GetFiles(Vorlage, "*", SearchOption.AllDirectories).Where(Function(x) Not x.EndsWith(".asc"))
            Dim Ziel = Ordner & d.Substring(Vorlage.Length + 1)
            Directory.CreateDirectory(Path.GetDirectoryName(Ziel))
            File.Copy(d, Ziel)
        Next
        Dim Strich = New String("-"c, 100)
        File.WriteAllLines(Ordner & "Verkehr/Verteilung_ALK.HAL", {Strich, "Häufigkeitsverteilung der Achslastkollektive", "Anzahl: 1",
                           "max. Anzahl AL-Klassen: 1", Strich, "H_ALK_Nr.: 1", "Bezeichnung: Test", "Anzahl ALK: 1", "ALK [t]" & vbTab & "10" & vbTab, "HVT" & vbTab & "1" & vbTab, Strich})
        ' ncT distribution "Test": all of the year in class ncT1 at 27,5 °C
        File.WriteAllLines(Ordner & "Verkehr/Verteilung_T_ncT.HNC", {Strich, "Häufigkeitsverteilung der Temperaturen nach ncT", Strich, "Anzahl ncT's: 1",
                           "max.Anzahl TOF:  13", Strich, "Nr.:  1", "Bezeichnung: Test", "Anzahl TOF:  13", Strich, "TOF[°C]"}.Concat(
                           Enumerable.Range(0, 13).Select(Function(i) String.Join(vbTab, {AD_0.Func_2.Str2ValStr_Komma(-12.5 + 5 * i), If(i = 8, "100", "0")}.Concat(Enumerable.Repeat("0", 11))))))
        Prog_Projekt_Pfad = Ordner
        Prog_SPN_index = 1
        Prog_Nutzer_Mod = 2
        ' no file open yet, as at the program's start
        SPP_Name = ""
        AD_0.Mod_8.AirField_Name = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Ordner, True)
    End Sub

    ''' <summary>Opens the module window Typ through Starter, runs Schritte in it and leaves it through its
    ''' back button; a progress window a calculation left open is closed too.</summary>
    Public Sub Im_Fenster(ByVal Typ As String, ByVal Starter As Action, ByVal Schritte As Action(Of Form))
        Starten(Sub()
                    Im(Typ, Sub(f)
                                Try
                                    Schritte(f)
                                Finally
                                    For Each p In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "F_AD_Progress_mitText_").ToList()
                                        p.Close()
                                    Next
                                    f.Enabled = True
                                    Druecken(Feld(f, "PicBox_Back"))
                                End Try
                            End Sub)
                    Starter()
                End Sub)
    End Sub

    ''' <summary>Datei > Neu with the name and the database Beispiel.</summary>
    Public Sub Neu(ByVal f As Form, ByVal Name As String)
        Im("F_RDO_RSO_Datei_neu_", Sub(d)
                                       CType(Feld(d, "TextBox_Name"), TextBox).Text = Name
                                       CType(Feld(d, "ComboBox_Mat"), ComboBox).SelectedItem = "Beispiel"
                                       Druecken(Feld(d, "Button_OK"))
                                   End Sub)
        Druecken(Feld(f, "PicBox_New"))
    End Sub

    ''' <summary>40 mm AC11_DS (ADS) over soil Boden_1 in full bond, entered in the layer editor; the
    ''' frost-proof structure 4 cm.</summary>
    Public Sub Aufbau(ByVal f As Form)
        Aufbau(f, "AC11_DS ADS 40", "Boden_1 Boden")
    End Sub

    ''' <summary>The layers (material, type, thickness [mm]) in full bond, entered in the layer editor;
    ''' the frost-proof structure as thick as they are.</summary>
    Public Sub Aufbau(ByVal f As Form, ParamArray Schichten() As String)
        Dim w = Schichten.Select(Function(x) x.Split(" "c)).ToArray()
        CType(Feld(f, "TextBox_Dicke_OBB"), TextBox).Text = CStr(w.Where(Function(x) x.Length > 2).Sum(Function(x) CInt(x(2))) \ 10)
        Im("F_Mod_KAufbau_", Sub(k)
                                 CType(Feld(k, "Mod_num_anzBef"), NumericUpDown).Value = w.Length
                                 Dim g = CType(Feld(k, "Mod_DataGrid_Schichten"), DataGridView)
                                 For i = 0 To w.Length - 1
                                     For c = 1 To w(i).Length : g.Rows(i).Cells(c).Value = w(i)(c - 1) : Next
                                     If i > 0 Then CType(Feld(k, "Mod_DataGrid_Schichtenverbund"), DataGridView).Rows(i - 1).Cells(0).Value = "100 %"
                                 Next
                                 Druecken(Feld(k, "Mod_Button_OK"))
                             End Sub)
        Druecken(Feld(f, "Button_KAufbau_Bearbeiten"))
    End Sub

    ''' <summary>The sublayer editor with its parameters: sublayers of at most Max_mm(0) mm in the surface
    ''' course (and Max_mm(1), (2) in the binder and base course, where given), generated anew.</summary>
    Public Sub Subschichten(ByVal f As Form, ParamArray Max_mm() As Integer)
        Im("F_Mod_SubSModell_", Sub(s)
                                    Im("F_Mod_Para_Subschichten_", Sub(d)
                                                                       For i = 0 To Max_mm.Length - 1 : TB(d, "TextBox" & (i + 1)).Text = CStr(Max_mm(i)) : Next
                                                                       Druecken(Feld(d, "Button_OK"))
                                                                   End Sub)
                                    Druecken(Feld(s, "Button_Para_Subschichten"))
                                    Druecken(Feld(s, "Button_SubAuto"))
                                    Druecken(Feld(s, "Button_OK"))
                                End Sub)
        Druecken(Feld(f, "Button_SubBearbeiten"))
    End Sub

    ''' <summary>Clicks the calculation and returns the code of the error window it showed.</summary>
    Public Function Fehlercode(ByVal f As Form) As String
        Dim Code = ""
        Im("F_AD_Error", Sub(d)
                             Code = TB(d, "Fehlercode_txt").Text
                             Druecken(Feld(d, "Button1"))
                         End Sub)
        Druecken(Feld(f, "PicBox_Calc"))
        Return Code
    End Function

End Class

' The controls of a window by name, and clicks on them.
Friend Module Modulhilfen

    ''' <summary>Clicks a button or picture box as the user would; also while Mono still keeps the window
    ''' disabled after a dialog that ended hidden (AD_0.Mod_Dialoge gives it back only when idle).</summary>
    Public Sub Druecken(ByVal o As Object)
        Try
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(o, {EventArgs.Empty})
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    Public Sub Zellklick(ByVal g As DataGridView, ByVal Spalte As Integer, ByVal Zeile As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(Spalte, Zeile)})
    End Sub

    ''' <summary>Types Text as the limit into the scale legend dialog that the window's menu item opens and
    ''' confirms it; the message that is then shown.</summary>
    Public Function Legende_Grenzwert(ByVal f As Form, ByVal Text As String) As String
        Dim Meldung = ""
        Im("F_AD_Skala_Legende_", Sub(d)
                                      TB(d, "TextBox1").Text = Text
                                      Druecken(Feld(d, "Button_OK"))
                                  End Sub)
        Im("MessageBoxForm", Sub(d)
                                 Meldung = CStr(Feld(d, "msgbox_text"))
                                 d.Close()
                             End Sub)
        Klick(Feld(f, "SkallierungLegendeToolStripMenuItem"))
        Return Meldung
    End Function

    Public Function TB(ByVal f As Form, ByVal Name As String) As TextBox
        Return CType(Feld(f, Name), TextBox)
    End Function

    Public Function CB(ByVal f As Form, ByVal Name As String) As ComboBox
        Return CType(Feld(f, Name), ComboBox)
    End Function

    Public Function DG(ByVal f As Form, ByVal Name As String) As DataGridView
        Return CType(Feld(f, Name), DataGridView)
    End Function

End Module

' 016 VELLATO: the rut prognosis window (F_SPP_main_), opened through its starter as F_AD_Main's
' SPP box opens it.
Public Class SpurrinnenTests
    Implements IDisposable

    Private ReadOnly P As New Modulprojekt

    Public Sub Dispose() Implements IDisposable.Dispose
        P.Dispose()
    End Sub

    Private Sub Im_SPP(ByVal Schritte As Action(Of Form))
        P.Im_Fenster("F_SPP_main_", AddressOf VELLATO.VELLATO_main.SPP_Starten, Schritte)
    End Sub

    ' Climate and traffic: the axle-load class, the ncT distribution, DTV(SV) 1000, fA 0,5,
    ' growth 2 %, one year; each surface temperature in season I only, packets of any size.
    Private Shared Sub Klima_und_Verkehr(ByVal f As Form)
        CB(f, "Combo_H_ALK").SelectedIndex = 0
        CB(f, "Combo_ncT_RDO").SelectedIndex = 1
        CB(f, "Combo_H_TOF").SelectedIndex = 0
        For Each w In {"DTVSV 1000", "fA 0,5", "f1 1", "f2 1", "f3 1", "fz 0,02", "ND 1", "JdVerkF 2025", "maxPaket 1000000000"}
            TB(f, "TextBox_" & w.Split(" "c)(0)).Text = w.Split(" "c)(1)
        Next
        Dim J = DG(f, "DataGrid_Jahreszeiten")
        For i = 0 To 3
            For k = 1 To 13
                J.Rows(i).Cells(k).Value = If(i = 0, 100, 0)
            Next
        Next
    End Sub

    <Fact>
    Public Sub SPP_window_opens_from_its_starter_on_the_layer_page()
        Dim Titel = ""
        Im_SPP(Sub(f)
                   Titel = f.Text
                   Assert.Equal(11, Prog_Tool_Status)
                   Assert.True(CType(Feld(f, "Panel_1_KAufbau"), Panel).Visible)
                   Assert.Equal(1, CB(f, "Combo_H_ALK").Items.Count)
               End Sub)
        Assert.Equal("Prognose Spurrinnenbildung", Titel)
    End Sub

    <Fact>
    Public Sub New_file_creates_its_folder_and_SPP_file_with_the_chosen_database()
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   Assert.Equal("T1", SPP_Name)
                   Assert.True(File.Exists(P.Ordner & "Spurrinne/T1/T1.SPP"))
                   Assert.Equal("Beispiel", TB(f, "Main_txt_MDB").Text)
                   ' the asphalt's rut parameters come from the template's MAP file
                   Dim Zeile = Enumerable.Range(1, CInt(AD_0.Mod_3.MDB_Daten_SPP(0, 0))).First(Function(i) CStr(AD_0.Mod_3.MDB_Daten_SPP(i, 1)) = "AC11_DS")
                   Assert.Equal({1.0, 25, 0, 0.9, 0}, Enumerable.Range(3, 5).Select(Function(k) CDbl(AD_0.Mod_3.MDB_Daten_SPP(Zeile, k))))
               End Sub)
    End Sub

    <Fact>
    Public Sub Layer_editor_gives_the_structure_and_the_sublayer_editor_coarser_sublayers()
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   P.Aufbau(f)
                   Dim K = DG(f, "DataGrid_KAufbau")
                   Assert.Equal(2, K.RowCount)
                   Assert.Equal({"AC11_DS", "ADS", "40"}, {1, 2, 3}.Select(Function(c) CStr(K.Rows(0).Cells(c).Value)))
                   Assert.NotNull(CType(Feld(f, "Picbox_Vorschau"), PictureBox).Image)
                   ' sublayers of 10 mm over the soil
                   Dim S = DG(f, "DataGrid_Subschichten")
                   Assert.Equal({"10", "10", "10", "10", ""}, Enumerable.Range(0, S.RowCount).Select(Function(r) CStr(S.Rows(r).Cells(3).Value)))
                   Assert.Equal(5, CInt(SPP_Aufbau(0, 0)))
                   ' at most 40 mm: the asphalt stays whole
                   P.Subschichten(f, 40)
                   Assert.Equal(2, S.RowCount)
                   Assert.Equal({"AC11_DS", "40"}, {1, 3}.Select(Function(c) CStr(S.Rows(0).Cells(c).Value)))
                   Assert.Equal(2, CInt(SPP_Aufbau(0, 0)))
                   Assert.Equal(40.0, AD_0.Func_2.Str2Val(SPP_Aufbau(1, 4)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Saved_file_opens_again_with_structure_climate_and_traffic()
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   P.Aufbau(f)
                   P.Subschichten(f, 40)
                   Klima_und_Verkehr(f)
                   Druecken(Feld(f, "PicBox_Save"))
                   Assert.Contains("gespeichert", TB(f, "Statusbox").Text)
                   ' the page is filled from the file
                   Im("F_SPP_Datei_oeffnen_", Sub(d)
                                                    Dim g = DG(d, "DataGrid_Datei")
                                                    Assert.Equal("T1", CStr(g.Rows(0).Cells(0).Value))
                                                    Zellklick(g, 2, 0)
                                                End Sub)
                   TB(f, "TextBox_DTVSV").Text = ""
                   Druecken(Feld(f, "PicBox_open"))
                   Assert.Equal("T1", SPP_Name)
                   Assert.Equal(2, DG(f, "DataGrid_KAufbau").RowCount)
                   Assert.Equal(2, DG(f, "DataGrid_Subschichten").RowCount)
                   Assert.Equal(2, CInt(SPP_Aufbau(0, 0)))
                   Assert.Equal("Test", CB(f, "Combo_H_ALK").Text)
                   Assert.Equal("RDO (ncT's)", CB(f, "Combo_ncT_RDO").Text)
                   Assert.Equal("Test", CB(f, "Combo_H_TOF").Text)
                   Assert.Equal({"1000", "0,5", "0,02", "1", "2025"}, {"DTVSV", "fA", "fz", "ND", "JdVerkF"}.Select(Function(n) TB(f, "TextBox_" & n).Text))
                   Assert.Equal("100", CStr(DG(f, "DataGrid_Jahreszeiten").Rows(0).Cells(5).Value))
                   Assert.Equal("0", CStr(DG(f, "DataGrid_Jahreszeiten").Rows(2).Cells(5).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Rut_prognosis_gives_a_growing_rut_depth_and_writes_its_result_files()
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   P.Aufbau(f)
                   P.Subschichten(f, 40)
                   Klima_und_Verkehr(f)
                   TB(f, "TextBox_ND").Text = "2"
                   Druecken(Feld(f, "PicBox_Calc"))
                   Dim Tiefe1 = CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, 1, 2))
                   Dim Tiefe2 = CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, 2, 2))
                   Assert.True(Tiefe1 > 0, "rut depth year 1: " & Tiefe1)
                   Assert.True(Tiefe2 > Tiefe1, "year 2: " & Tiefe2)
                   Assert.Equal(Math.Round(Tiefe2, 2), AD_0.Func_2.Str2Val(TB(f, "TextBox_Erg_ProgSpurrinne").Text))
                   Assert.Equal(2, CType(Feld(f, "Chart_maxSpR"), DataVisualization.Charting.Chart).Series(0).Points.Count)
                   Assert.NotNull(CType(Feld(f, "PicBox_SPP"), PictureBox).Image)
                   For Each e In {"_Beansp.SPK", "_EpsPl_Knoten.SPK", "_VerschPl_Knoten.SPK"}
                       Assert.True(File.Exists(P.Ordner & "Spurrinne/T1/T1" & e), e)
                   Next
                   ' the displacements read back as the window's Open reads them
                   Dim Gelesen(,,) As Object = Nothing, Fehler As Integer
                   AD_DatVerw.VELLATO_DatV.VELLATO_VerschPlastisch_KnotenListe_einlesen("T1", SPP_KoordKn, Gelesen, 2, Fehler)
                   Assert.Equal(0, Fehler)
                   Assert.Equal(Tiefe2, CDbl(Gelesen(0, 2, 2)), 3)
               End Sub)
    End Sub

    ' The template's asphalts as a new project gets them: 40 mm AC11_DS, 80 mm AC16_BS and 120 mm
    ' AC32_TS over Boden_45, each course one sublayer, two years. The rut depth grows, and each
    ' course (layers 1 to 3 of the result page) deforms by the rut parameters of its own MAP file.
    <Fact>
    Public Sub Rut_prognosis_deforms_each_asphalt_course_of_the_template_materials()
        Dim Tiefe1, Tiefe2 As Double, Dehnung As New List(Of Double)
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   P.Aufbau(f, "AC11_DS ADS 40", "AC16_BS ABS 80", "AC32_TS ATS 120", "Boden_45 Boden")
                   P.Subschichten(f, 40, 80, 120)
                   Klima_und_Verkehr(f)
                   TB(f, "TextBox_ND").Text = "2"
                   Druecken(Feld(f, "PicBox_Calc"))
                   Tiefe1 = CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, 1, 2))
                   Tiefe2 = CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, 2, 2))
                   Assert.Equal(3, CB(f, "ComboBox_Erg1").Items.Count)
                   For l = 0 To 2
                       CB(f, "ComboBox_Erg1").SelectedIndex = l
                       Dehnung.Add(Punkte(f, "Chart1").Max())
                   Next
               End Sub)
        Assert.True(Tiefe1 > 0, "rut depth year 1: " & Tiefe1)
        Assert.True(Tiefe2 > Tiefe1, "year 2: " & Tiefe2)
        Assert.True(Dehnung.All(Function(d) d > 0), "plastic strain per course: " & String.Join(" / ", Dehnung))
    End Sub

    ' The 40 mm asphalt over soil under the RDO Asphalt 09 temperatures, one packet a year at
    ' -12,5 °C (season I) and one at 47,5 °C (season II), three years. The vertical strain of the
    ' surface node at x = 300 is positive in the cold and over twice as large negative in the heat:
    ' its plastic strain takes the sign of the larger load and hardens, instead of adding a fresh
    ' virgin curve at each change of direction and growing linearly.
    <Fact>
    Public Sub Rut_prognosis_hardens_a_node_whose_strain_changes_sign_in_the_sign_of_its_larger_load()
        Dim Eps As Double() = Nothing, Tiefe As Double() = Nothing
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   P.Aufbau(f)
                   P.Subschichten(f, 40)
                   Klima_und_Verkehr(f)
                   CB(f, "Combo_ncT_RDO").SelectedIndex = 0
                   CB(f, "Combo_H_TOF").SelectedIndex = 0
                   Dim J = DG(f, "DataGrid_Jahreszeiten")
                   For k = 2 To 13 : J.Rows(0).Cells(k).Value = 0 : Next
                   J.Rows(1).Cells(13).Value = 100
                   TB(f, "TextBox_ND").Text = "3"
                   Druecken(Feld(f, "PicBox_Calc"))
                   Dim Kn = Enumerable.Range(1, SPP_KoordKn(0, 0)).First(Function(k) SPP_KoordKn(k, 1) = 300 And SPP_KoordKn(k, 2) = 0)
                   Assert.True(CDbl(SPP_Daten_Ber_10t(Kn, 1, 12)) > 0 And CDbl(SPP_Daten_Ber_10t(Kn, 13, 12)) < -2 * CDbl(SPP_Daten_Ber_10t(Kn, 1, 12)))
                   Eps = {1, 2, 3}.Select(Function(n) CDbl(SPP_Daten_eps_plastisch_Kn(Kn, n, 2))).ToArray()
                   Tiefe = {1, 2, 3}.Select(Function(n) CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, n, 2))).ToArray()
               End Sub)
        Dim Werte = "plastic strain " & String.Join(" / ", Eps)
        Assert.True(Eps(2) < 0, Werte)
        Assert.True(Math.Abs(Eps(2) - Eps(1)) < Math.Abs(Eps(1) - Eps(0)) / 2, Werte)
        Assert.True(Tiefe(0) > 0 And Tiefe(1) > Tiefe(0) And Tiefe(2) > Tiefe(1), "rut depth " & String.Join(" / ", Tiefe))
    End Sub

    <Fact>
    Public Sub Calculation_refuses_no_file_and_fewer_than_two_layers()
        Dim Codes As New List(Of String)
        Im_SPP(Sub(f)
                   Codes.Add(P.Fehlercode(f))
                   P.Neu(f, "T1")
                   Klima_und_Verkehr(f)
                   Codes.Add(P.Fehlercode(f))
                   Assert.Equal(0, CInt(SPP_KoordKn(0, 0)))
               End Sub)
        Assert.Equal({"210", "211"}, Codes)
    End Sub

    ' A Poisson ratio of 0 entered for the soil sublayer: the stresses of every temperature state
    ' fail (231). The calculation shows that and stops, instead of going on without stresses.
    <Fact>
    Public Sub Calculation_shows_the_error_of_the_stresses_and_stops()
        Dim Code = ""
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   P.Aufbau(f)
                   P.Subschichten(f, 40)
                   Im("F_Mod_SubSModell_", Sub(s)
                                               Dim g = DG(s, "DataGrid_Subschichten")
                                               g.Rows(g.RowCount - 1).Cells(6).Value = "0"
                                               Druecken(Feld(s, "Button_OK"))
                                           End Sub)
                   Druecken(Feld(f, "Button_SubBearbeiten"))
                   Klima_und_Verkehr(f)
                   Code = P.Fehlercode(f)
                   Assert.False(File.Exists(P.Ordner & "Spurrinne/T1/T1_Beansp.SPK"))
               End Sub)
        Assert.Equal("231", Code)
    End Sub

    ' Sigma constant: OK in the calculation parameters keeps the stored radius as it is.
    <Fact>
    Public Sub Calculation_parameters_keep_the_radius_when_sigma_is_constant()
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   SPP_Para_KontaktSp(1) = 2 : SPP_Para_KontaktSp(2) = 120 : SPP_Para_KontaktSp(3) = 0.7
                   Im("F_SPP_BerParameter_", Sub(d) Druecken(Feld(d, "Button_OK")))
                   Klick(Feld(f, "BerechnungsparameterToolStripMenuItem"))
                   Assert.Equal({2.0, 120.0, 0.7}, {1, 2, 3}.Select(Function(k) CDbl(SPP_Para_KontaktSp(k))))
               End Sub)
    End Sub

    ' A rut prognosis over two years of the 40 mm asphalt over soil in asphalt sublayers of at most
    ' Max_ADS mm (the mesh has one layer for each), as the window's calculation runs it.
    Private Sub Prognose(ByVal f As Form, ByVal Max_ADS As Integer)
        P.Neu(f, "T1")
        P.Aufbau(f)
        P.Subschichten(f, Max_ADS)
        Klima_und_Verkehr(f)
        TB(f, "TextBox_ND").Text = "2"
        Druecken(Feld(f, "PicBox_Calc"))
    End Sub

    Private Shared Function Punkte(ByVal f As Form, ByVal Chart As String) As Double()
        Return CType(Feld(f, Chart), DataVisualization.Charting.Chart).Series(0).Points.Select(Function(x) x.YValues(0)).ToArray()
    End Function

    ' The drawn height of the mesh in the picture's column 700, above its scale bar.
    Private Shared Function Hoehe(ByVal b As Bitmap) As Integer
        Return Enumerable.Range(100, 130).Count(Function(y) b.GetPixel(700, y).A > 0 AndAlso b.GetPixel(700, y).ToArgb() <> Color.White.ToArgb())
    End Function

    <Fact>
    Public Sub Perspective_window_rescales_the_picture_on_OK_and_leaves_it_on_cancel()
        Im_SPP(Sub(f)
                   Prognose(f, 40)
                   Dim Bild = CType(Feld(f, "PicBox_SPP"), PictureBox)
                   Dim Bild1 = CType(Bild.Image, Bitmap)
                   Dim Skal1 = CDbl(SPP_AOptionen(3))
                   Assert.True(Skal1 > 0)
                   Im("F_SPP_Perspektive_", Sub(d)
                                                  Assert.Equal(CStr(Skal1), TB(d, "SPP_txt_Skal").Text)
                                                  Assert.Equal("", TB(d, "SPP_txt_GrenzWLeg").Text)
                                                  TB(d, "SPP_txt_Skal").Text = AD_0.Func_2.Str2ValStr_Komma(Skal1 * 2)
                                                  TB(d, "SPP_txt_GrenzWLeg").Text = "0,5"
                                                  Druecken(Feld(d, "Button2"))
                                              End Sub)
                   Klick(Feld(f, "PerspektiveToolStripMenuItem"))
                   Assert.Equal(Skal1 * 2, CDbl(SPP_AOptionen(3)), 6)
                   Assert.Equal(0.5, CDbl(SPP_Skala_Optionen(4)))
                   ' the mesh is drawn twice as deep
                   Dim Bild2 = CType(Bild.Image, Bitmap)
                   Dim H1 = Hoehe(Bild1)
                   Assert.True(H1 > 10, "mesh height " & H1)
                   Assert.InRange(Hoehe(Bild2), 2 * H1 - 2, 2 * H1 + 2)
                   ' cancel changes nothing and draws nothing anew
                   Im("F_SPP_Perspektive_", Sub(d)
                                                  TB(d, "SPP_txt_Skal").Text = "1"
                                                  Druecken(Feld(d, "Button1"))
                                              End Sub)
                   Klick(Feld(f, "PerspektiveToolStripMenuItem"))
                   Assert.Same(Bild2, Bild.Image)
                   Assert.Equal(Skal1 * 2, CDbl(SPP_AOptionen(3)), 6)
               End Sub)
    End Sub

    <Fact>
    Public Sub Result_charts_follow_the_chosen_layer_and_year()
        Im_SPP(Sub(f)
                   Prognose(f, 20)
                   ' the maximum rut depth per year
                   Assert.Equal({1, 2}.Select(Function(j) CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, j, 2))), Punkte(f, "Chart_maxSpR"))
                   Assert.Equal({1, 2}, CB(f, "ComboBox_Erg1").Items.Cast(Of Integer))
                   Assert.Equal(2, CInt(CB(f, "ComboBox_Erg_ND").SelectedItem))
                   Dim Dehnung2 = Punkte(f, "Chart1"), Versch2 = Punkte(f, "Chart2")
                   Assert.NotEmpty(Dehnung2)
                   ' year 1: less strain and displacement, and the rut depth of year 1
                   CB(f, "ComboBox_Erg_ND").SelectedIndex = 0
                   Dim Dehnung1 = Punkte(f, "Chart1"), Versch1 = Punkte(f, "Chart2")
                   Assert.Equal(Dehnung2.Length, Dehnung1.Length)
                   Assert.True(Dehnung1.Max() < Dehnung2.Max(), Dehnung1.Max() & " / " & Dehnung2.Max())
                   Assert.True(Versch1.Max() < Versch2.Max(), Versch1.Max() & " / " & Versch2.Max())
                   Assert.Equal(Math.Round(CDbl(SPP_Daten_Verschiebung_plastisch_Kn(0, 1, 2)), 2), AD_0.Func_2.Str2Val(TB(f, "TextBox_Erg_ProgSpurrinne").Text))
                   ' the lower asphalt sublayer: the nodes on its upper edge
                   CB(f, "ComboBox_Erg1").SelectedIndex = 1
                   CB(f, "ComboBox_Erg2").SelectedIndex = 1
                   Assert.NotEqual(Dehnung1, Punkte(f, "Chart1"))
                   Assert.NotEqual(Versch1, Punkte(f, "Chart2"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DTV_and_factor_buttons_take_the_RStO_dialogs_values_into_the_prognosis_input()
        Im_SPP(Sub(f)
                   P.Neu(f, "T1")
                   Im("F_RStO_DTV_", Sub(d)
                                           TB(d, "TextBox_DTV").Text = "12000"
                                           TB(d, "TextBox_SV").Text = "8"
                                           Druecken(Feld(d, "Button1"))
                                       End Sub)
                   Druecken(Feld(f, "Button_DTV"))
                   Im("F_RStO_fA_", Sub(d)
                                          CType(Feld(d, "RadioButton3"), RadioButton).Checked = True
                                          Druecken(Feld(d, "Button1"))
                                      End Sub)
                   Druecken(Feld(f, "Button_fa"))
                   Im("F_RStO_f1_", Sub(d)
                                          CType(Feld(d, "RadioButton9"), RadioButton).Checked = True
                                          Druecken(Feld(d, "Button1"))
                                      End Sub)
                   Druecken(Feld(f, "Button_f1"))
                   Im("F_RStO_p_", Sub(d)
                                         CType(Feld(d, "RadioButton3"), RadioButton).Checked = True
                                         Druecken(Feld(d, "Button1"))
                                     End Sub)
                   Druecken(Feld(f, "Button_fz"))
                   Assert.Equal({"960", "3,3", "0,85", "0,01"}, {"DTVSV", "fA", "f1", "fz"}.Select(Function(n) TB(f, "TextBox_" & n).Text))
                   Druecken(Feld(f, "PicBox_Save"))
                   Assert.Equal({960.0, 3.3, 0.85, 0.01}, {1, 2, 3, 6}.Select(Function(k) CDbl(SPP_Para_VB(k))))
               End Sub)
    End Sub

End Class
