Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_0.Mod_1

' 011 QUADAVAN: the RDO cross-section window (F_RDO_Asphalt_Q_main_) opened through its starter,
' a structure made in it and the cross-section calculation run from its menu, in a project made in
' the temp folder from the template project with the material database "Test".
Public Class QuadavanQuerschnittTests
    Implements IDisposable

    Private ReadOnly Ordner As String = Projekt_anlegen("QQ")
    Private ReadOnly Subschichten As Object() = Prog_Modell_Para_SubSchichten

    Sub New()
        ' as after the program's start: no lateral distribution, no legend limit
        RDO_Q_Gen_QV = New Object(1, 4) {}
        RDO_Q_Skala_Optionen = New Object(6) {}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Prog_Modell_Para_SubSchichten = Subschichten
        Directory.Delete(Ordner, True)
    End Sub

    ' Opens the cross-section window through its starter, runs Schritte in it and leaves it.
    Private Shared Sub Im_Fenster(ByVal Schritte As Action(Of Form))
        Quadavan_Schritte.Im_Fenster("F_RDO_Asphalt_Q_main_", AddressOf QUADAVAN.QUADAVAN_Asphalt_Q_main.RDO_Asphalt_Q_Starten, Schritte)
    End Sub

    ' A new file Q1 with the structure Schichten (else 160 mm ATS on soil) and the traffic of
    ' QuadavanTests, the lateral distribution of class width KlBreite [cm] (standard deviation
    ' 15 cm, 1 %), calculated from the menu (full calculation); then Schritte.
    Private Sub Berechnet(ByVal KlBreite As String, ByVal Schritte As Action(Of Form), ParamArray Schichten() As String)
        Im_Fenster(Sub(f)
                       Neu(f, "Q1")
                       Aufbau(f, Schichten)
                       Verkehr(f, 0)
                       Querverteilung(f, KlBreite, "15")
                       Klick(Feld(f, "RDO_Q_QV_Button_uebernehmen"))
                       ' the new file's presets: governed by the principal strains, all factors 1100
                       Im("F_AD_Ber_Abfrage_", Sub(d) Klick(Feld(d, "Button1")))
                       Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                       Assert.Equal(1, Prog_RDO_Pruef(8))
                       Schritte(f)
                   End Sub)
    End Sub

    ' Schichten (else 160 mm ATS on soil) as the layer editor hands them over, taken by the window's
    ' Konstruktion_fertig; the layers as they are, no sublayers (the model parameters go back after
    ' the test): a small model (152 nodes per layer).
    Private Shared Sub Aufbau(ByVal f As Form, ParamArray Schichten() As String)
        Prog_Modell_Para_SubSchichten = {1, 0, 0, 0, 0, 0, 0}
        Quadavan_Schritte.Aufbau(f, "QUADAVAN_Asphalt_Q_Konstruktion_fertig", If(Schichten.Length > 0, Schichten, {"AC32_TS ATS 160", "Boden_45 Boden 0"}))
    End Sub

    ' The page of the lateral distribution: own values, class width [cm], standard deviation [cm], 1 %.
    Private Shared Sub Querverteilung(ByVal f As Form, ByVal KlBreite As String, ByVal StandAbw As String)
        Klick(Feld(f, "Button4"))
        CType(Feld(f, "RDO_Q_QV_CheckBox_Auswahl"), CheckBox).Checked = True
        CB(f, "RDO_Q_QV_ComboBox_KlBreite").SelectedItem = KlBreite
        TB(f, "RDO_Q_TextBox_QV_StandAbw").Text = StandAbw
        TB(f, "RDO_Q_TextBox_QV_UnterWahr").Text = "1"
    End Sub

    ' The node of layer Schicht at (y, z) [mm].
    Private Shared Function Knoten(ByVal Schicht As Integer, ByVal y As Integer, ByVal z As Integer) As Integer
        Return Enumerable.Range(1, RDO_Q_KoordKn(0, 0)).Single(Function(n) RDO_Q_KoordKn(n, 1) = y AndAlso RDO_Q_KoordKn(n, 2) = z AndAlso RDO_Q_KoordKn(n, 3) = Schicht)
    End Function

    <Fact>
    Public Sub Cross_section_without_lateral_wander_gives_model_stresses_and_fatigue_per_node()
        Berechnet("0", Sub(f)
                           ' 75 strips of 10 mm per layer, 2 · 76 nodes each; the soil 100 mm deep
                           Assert.Equal(150, RDO_Q_ElNrZuord(0, 0))
                           Assert.Equal(304, RDO_Q_KoordKn(0, 0))
                           Assert.Equal({0, 10, 0, 10}, Enumerable.Range(1, 4).Select(Function(k) RDO_Q_KoordKn(RDO_Q_ElNrZuord(1, k), 1)))
                           Assert.Equal(2, RDO_Q_ElNrZuord(150, 5))
                           Assert.Equal(-260, RDO_Q_KoordKn(RDO_Q_ElNrZuord(150, 4), 2))
                           ' stresses of 13 temperature steps per node, read back as saved
                           Dim Unten = Knoten(1, 0, -160)
                           Assert.Equal(13, CInt(RDO_Q_Daten_Ber_10t(0, 0, 1)))
                           Dim Gelesen(,,) As Object = Nothing, Fehlercode As Integer
                           AD_DatVerw.QUADAVAN_DV.RDO_A_Q_Beanspruch_10t_einlesen("Q1", Gelesen, Fehlercode)
                           Assert.Equal(0, Fehlercode)
                           Assert.Equal(CDbl(RDO_Q_Daten_Ber_10t(Unten, 5, 16)), Str2Val(Gelesen(Unten, 5, 16)), 6)
                           ' one class: the results with lateral distribution are those without; the
                           ' bottom of the base course under the wheel fatigues most, far from it little
                           Assert.Same(Prog_RDO_Erg, RDO_Erg_QV)
                           Dim Erm = Function(n As Integer) Prog_RDO_Erg(30, n, 2)
                           Assert.Equal(Unten, Enumerable.Range(1, 304).Where(Function(n) RDO_Q_KoordKn(n, 3) = 1).OrderByDescending(Erm).First())
                           Assert.Equal(839.62, Erm(Unten), 2)
                           Assert.Equal(20.7, Prog_RDO_Erg(1, Unten, 2), 2)
                           Assert.InRange(Erm(Knoten(1, 750, -160)), 0.1, 5)
                           Dim Ergebnis(,,) As Double = Nothing
                           AD_DatVerw.QUADAVAN_DV.RDO_A_Q_Erg_einlesen("Q1", Prog_Para_RDO_RSO, RDO_Q_KoordKn, Prog_Para_BerOpt, Ergebnis, Fehlercode, 1)
                           Assert.Equal(0, Fehlercode)
                           Assert.Equal(Erm(Unten), Ergebnis(30, Unten, 2), 2)
                       End Sub)
    End Sub

    <Fact>
    Public Sub Cross_section_with_lateral_wander_weights_the_fatigue_and_shows_picture_chart_table_and_legend()
        Dim Bild = Path.Combine(Ordner, "Q1.bmp"), Groesse As Size
        Berechnet("10", Sub(f)
                            ' 10 cm classes, σ 15 cm, 1 %: 9 classes from -40 to +40 cm
                            Assert.Equal(9, CInt(RDO_Q_Gen_QV(0, 0)))
                            Assert.Equal("9", TB(f, "RDO_Q_TextBox_QV_AnzKl").Text)
                            Dim p = Enumerable.Range(1, 9).Select(Function(k) CDbl(RDO_Q_Gen_QV(1, k))).ToArray()
                            Assert.Equal(1.0, p.Sum(), 6)
                            Assert.Equal(9, CType(Feld(f, "RDO_Q_Vorschau_QV_chart_KlassenWahr"), Chart).Series(0).Points.Count)
                            ' each node sums the class probabilities times the fatigue of the node the
                            ' shifted wheel puts there (mirrored at the axis), without wander
                            Dim Ohne = Function(y As Integer) Prog_RDO_Erg(30, Knoten(1, Math.Abs(y), -160), 2)
                            For Each y In {0, 100, 400}
                                Dim Erwartet = Enumerable.Range(1, 9).Where(Function(k) Math.Abs(y - (k - 5) * 100) <= 750).Sum(Function(k) p(k - 1) * Ohne(y - (k - 5) * 100))
                                Assert.Equal(Erwartet, RDO_Erg_QV(30, Knoten(1, y, -160), 2), 6)
                            Next
                            Dim Unten = RDO_Erg_QV(30, Knoten(1, 0, -160), 2)
                            Assert.InRange(Unten, 100, Ohne(0) - 100)
                            ' the model picture: the strips coloured by their fatigue state
                            Dim Box = CType(Feld(f, "PicBox_RDO_Q_Erg"), PictureBox)
                            Dim Vorher = New Bitmap(Box.Image)
                            Groesse = Box.Size
                            Assert.Equal(Groesse, Vorher.Size)
                            ' down the first strip under the wheel: green at the top, yellow to red at the bottom
                            Dim Streifen = Function(b As Bitmap) Enumerable.Range(60, 140).Select(Function(z) b.GetPixel(56, z)).ToList()
                            Assert.Equal(Color.FromArgb(&H33, &HFF, 0), Streifen(Vorher)(0))
                            Assert.Contains(Color.FromArgb(&HFF, &HFF, 0), Streifen(Vorher))
                            ' the fatigue chart along the bottom of layer 1, mirrored to ±75 cm
                            Klick(Feld(f, "Button9"))
                            CB(f, "RDO_A_Q_ComboBox_AuswSubS").SelectedItem = 1
                            CB(f, "RDO_A_Q_ComboBox_AuswSubS_OU").SelectedIndex = 1
                            Klick(Feld(f, "RDO_A_Q_Button_ChartAktualisieren"))
                            Dim Linie = CType(Feld(f, "RDO_A_Q_Chart_ErmStatus"), Chart).Series(0).Points
                            Assert.Equal(151, Linie.Count)
                            Assert.Equal({-75.0, 0, 75}, {Linie(0).XValue, Linie(75).XValue, Linie(150).XValue})
                            Assert.Equal(Unten, Linie(75).YValues(0))
                            Assert.Equal(Linie(65).YValues(0), Linie(85).YValues(0))
                            Assert.Equal("-16", TB(f, "RDO_A_Q_TextBox_TiefeOK").Text)
                            ' the table of the maximum per material: the base course at its bottom
                            Im("F_AD_max_ErmStatus_", Sub(d)
                                                          Dim g = CType(Feld(d, "DataGridView_Erg"), DataGridView)
                                                          Assert.Equal(2, g.RowCount)
                                                          Assert.Equal({"AC32_TS", "ATS", "1", "0", "160"}, Enumerable.Range(1, 5).Select(Function(k) CStr(g.Rows(0).Cells(k).Value)))
                                                          Assert.Equal(Unten, CDbl(g.Rows(0).Cells(6).Value))
                                                          Assert.Equal("Boden", CStr(g.Rows(1).Cells(2).Value))
                                                          d.Close()
                                                      End Sub)
                            Klick(Feld(f, "InTabelleAusgebenToolStripMenuItem"))
                            ' the legend's limit set to 5000 %: the whole strip drawn in the lowest colour
                            Im("F_AD_Skala_Legende_", Sub(d)
                                                          TB(d, "TextBox1").Text = "5000"
                                                          Klick(Feld(d, "Button_OK"))
                                                      End Sub)
                            Klick(Feld(f, "SkallierungLegendeToolStripMenuItem"))
                            Assert.Equal(5000.0, RDO_Q_Skala_Optionen(4))
                            Dim Nachher = New Bitmap(Box.Image)
                            Assert.All(Streifen(Nachher), Sub(c) Assert.Equal(Color.FromArgb(&H33, &HFF, 0), c))
                            ' the picture saved as a bitmap
                            Im("DialogForm", Sub(d)
                                                 For Each c In d.Controls.OfType(Of ComboBox)()
                                                     If c.DropDownStyle <> ComboBoxStyle.DropDownList Then c.Text = Bild
                                                 Next
                                                 Klick(d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Speichern"))
                                             End Sub)
                            Klick(Feld(f, "GrafikAusgebenToolStripMenuItem"))
                        End Sub)
        Using b As New Bitmap(Bild)
            Assert.Equal(Groesse, b.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Cross_section_new_file_gives_surface_and_binder_course_their_factors_and_fatigue()
        Berechnet("0", Sub(f)
                           Assert.Equal({2, 1100, 1100}, RDO_Q_AF.Take(3))
                           ' the structure's picture in the design's folder
                           Assert.True(File.Exists(Prog_Projekt_Pfad & "RDO/Q1/Q1.bmp"))
                           ' surface and binder course fatigue, each somewhere in its layer
                           For Each Schicht In {1, 2}
                               Assert.InRange(Enumerable.Range(1, RDO_Q_KoordKn(0, 0)).Where(Function(n) RDO_Q_KoordKn(n, 3) = Schicht).Max(Function(n) Prog_RDO_Erg(30, n, 2)), 0.001, 1000.0)
                           Next
                       End Sub, "AC11_DS ADS 40", "AC16_BS ABS 80", "AC32_TS ATS 100", "Boden_45 Boden 0")
    End Sub

    <Fact>
    Public Sub Cross_section_construction_type_gives_the_RDO_adjustment_factor()
        Dim Faktoren As New List(Of String)
        Im_Fenster(Sub(f)
                       Neu(f, "Q1")
                       For i = 0 To 4
                           CB(f, "Combo_ASP_Bauweise").SelectedIndex = i
                           Faktoren.Add(TB(f, "TextBox_ASP_AF").Text)
                       Next
                   End Sub)
        Assert.Equal({"1100", "4500", "1500", "3000", "100"}, Faktoren)
    End Sub

    <Fact>
    Public Sub Cross_section_input_check_reports_an_unreadable_lateral_distribution_and_a_new_file_without_structure()
        Dim Meldungen As New List(Of String)
        Im_Fenster(Sub(f)
                       Dim Berechnen = Sub(Meldung As String)
                                           Im(Meldung, Sub(d)
                                                           If Meldung = "F_AD_Error" Then
                                                               Meldungen.Add(TB(d, "Fehlercode_txt").Text)
                                                               Klick(Feld(d, "Button1"))
                                                           Else
                                                               Meldungen.Add(CStr(Feld(d, "msgbox_text")))
                                                               d.Close()
                                                           End If
                                                       End Sub)
                                           Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                                       End Sub
                       ' no calculation may start: its query would be answered here
                       Im("F_AD_Ber_Abfrage_", Sub(d)
                                                   Meldungen.Add("Berechnung")
                                                   d.Close()
                                               End Sub)
                       ' a file with a structure, then a new one: that has none
                       Neu(f, "Q1")
                       ' a single layer is taken as it is; the structure below replaces it
                       Aufbau(f, "Boden_45 Boden 0")
                       Assert.Equal(1, DG(f, "DataGrid_KAufbau").RowCount)
                       Aufbau(f)
                       Neu(f, "Q2")
                       Assert.Equal(0, CType(Feld(f, "DataGrid_KAufbau"), DataGridView).RowCount)
                       Querverteilung(f, "10", "x")
                       Berechnen("MessageBoxForm")
                       TB(f, "RDO_Q_TextBox_QV_StandAbw").Text = "15"
                       Berechnen("F_AD_Error")
                       ' the distribution was taken before the structure was missed
                       Assert.Equal(9, CInt(RDO_Q_Gen_QV(0, 0)))
                   End Sub)
        Assert.Equal({"Fehler in Auswertung der Querverteilung!", "211"}, Meldungen)
        Assert.Equal(0, Prog_RDO_Pruef(8))
    End Sub

    ' The legend's limit: text that is no number is reported, and the limit stays.
    <Fact>
    Public Sub Cross_section_legend_reports_a_limit_that_is_no_number_and_keeps_the_old_one()
        Dim Meldung = ""
        Im_Fenster(Sub(f)
                       Neu(f, "Q1")
                       RDO_Q_Skala_Optionen(4) = 5000.0
                       Meldung = Legende_Grenzwert(f, "fünftausend")
                       Assert.Equal(5000.0, RDO_Q_Skala_Optionen(4))
                   End Sub)
        Assert.Equal("Fehlerhafte Eingangsdaten!", Meldung)
    End Sub

End Class
