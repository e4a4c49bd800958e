Imports System.IO
Imports System.Windows.Forms
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_0.Mod_1

' 011 QUADAVAN: the PMS batch (F_PMS_Asphalt_main_) with the RDO cross-section method, opened
' through its starter in a project made in the temp folder with the material database "Test".
Public Class QuadavanPMSTests
    Implements IDisposable

    Private ReadOnly Ordner As String = Projekt_anlegen("QP")
    Private ReadOnly Subschichten As Object() = CType(Prog_Modell_Para_SubSchichten.Clone(), Object())

    Public Sub Dispose() Implements IDisposable.Dispose
        Prog_Modell_Para_SubSchichten = Subschichten
        Directory.Delete(Ordner, True)
    End Sub

    ' One section: 20 mm ATS on soil (no sublayers: the batch splits ATS above 20 mm), DTV(SV) 10
    ' and the rest of QuadavanTests' traffic, the lateral distribution class width 10 cm, σ 15 cm,
    ' 1 %; the failure factors as the batch offers them. The result row, the .PMA and the .PMD with
    ' the lateral distribution read back.
    <Fact>
    Public Sub PMS_cross_section_gives_the_section_result_row_and_writes_its_PMA()
        Dim Gelesen(,) As Object = Nothing, Eingabe(,) As Object = Nothing, QV(,) As Object = Nothing
        Im_Fenster("F_PMS_Asphalt_main_", AddressOf QUADAVAN.AD_PMS_Asphalt_main.PMS_Asphalt_Starten,
                   Sub(f)
                       Im("F_RDO_RSO_Datei_neu_", Sub(d)
                                                      TB(d, "TextBox_Name").Text = "P1"
                                                      CB(d, "ComboBox_Mat").SelectedItem = "Test"
                                                      CB(d, "ComboBox_Ber_nach").SelectedIndex = 2
                                                      Klick(Feld(d, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "NeuToolStripMenuItem"))
                       Assert.Equal(3, Prog_Ber_Methode(0))
                       ' ID, GK coordinates, temperature zone, DTV(SV), p [%], f1, f2, f3, fA, BK, layer
                       ' count; per layer material, thickness, year built; NP layer, survey year, AF;
                       ' lateral distribution
                       Dim Zeile = ("1 5600000 3500000 Zone 10 2 0,5 1 1 4,5 100 2 AC32_TS 20 2000 Boden_45 0 2000").Split(" "c).
                                    Concat(Enumerable.Repeat(Of String)(Nothing, 30)).Concat({"1", "2024", "", "10", "15", "0,01"}).Cast(Of Object).ToArray()
                       Zeile(3) = "Beispiel ncT 1"
                       CType(Feld(f, "DataGrid_EinDaten_PMS"), DataGridView).Rows.Add(Zeile)
                       Im("F_PMS_ALK_Auswahl_", Sub(d)
                                                    CB(d, "ComboBox_ALK").SelectedIndex = 0
                                                    Klick(Feld(d, "Button_OK"))
                                                End Sub)
                       Im("F_PMS_AF_", Sub(d) Klick(Feld(d, "Button1")))
                       Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                       ' per layer: material, sublayer, y and z [mm] of the most fatigued node, the year it reaches 100 %
                       Assert.Equal({"1", "2", "AC32_TS", "1", "0", "0", "2", "Boden_45", "2", "40", "-120", "1"},
                                    Enumerable.Range(0, 12).Select(Function(k) Zelle(f, "DataGrid_ErgDaten_PMS", 0, k)))
                       ' the lateral wander halves the fatigue of year 1 under the wheel
                       Assert.Equal(193.36, Prog_RDO_Erg(1, 1, 2), 2)
                       Assert.Equal(95.57, RDO_Erg_QV(1, 1, 2), 2)
                       Dim Fehlercode, Verfahren As Integer
                       AD_DatVerw.QUADAVAN_DV.PMS_AusDaten_RDO_Q_einlesen("P1", Gelesen, Fehlercode, Verfahren)
                       Assert.Equal(0, Fehlercode)
                       AD_DatVerw.QUADAVAN_DV.PMS_EinDaten_einlesen("P1", Eingabe, Fehlercode)
                       Assert.Equal(0, Fehlercode)
                       AD_DatVerw.QUADAVAN_DV.RDO_A_Q_QV_einlesen("P1_0001", QV, Fehlercode)
                       Assert.Equal(0, Fehlercode)
                   End Sub)
        Assert.Equal(1, CInt(Gelesen(0, 0)))
        Assert.Equal({"AC32_TS", "2", "Boden_45", "1"}, {CStr(Gelesen(1, 3)), CStr(Gelesen(1, 7)), CStr(Gelesen(1, 8)), CStr(Gelesen(1, 12))})
        Assert.Equal({10.0, 15, 0.01}, {Str2Val(Eingabe(1, 52)), Str2Val(Eingabe(1, 53)), Str2Val(Eingabe(1, 54))})
        ' 9 classes of 10 cm from -40 to +40 cm
        Assert.Equal(9, CInt(QV(0, 0)))
    End Sub

    ' The template's database Beispiel as a new project gets it: two sections of 40 mm AC11_DS, 80 mm
    ' AC16_BS and 120 mm AC32_TS, which the batch sets on its soil Boden_45, with DTV(SV) 100 and
    ' 300; RSO det with the first axle-load distribution. The base course fatigues, the more so and
    ' the sooner under the heavier traffic.
    <Fact>
    Public Sub PMS_det_fatigues_the_template_materials_with_the_sections_traffic()
        Dim Lebensdauer As New List(Of Double), Ermuedung As New List(Of Double)
        Im_Fenster("F_PMS_Asphalt_main_", AddressOf QUADAVAN.AD_PMS_Asphalt_main.PMS_Asphalt_Starten,
                   Sub(f)
                       Neu(f, "P2", Meldung:=False, Verf:=0, Datenbank:="Beispiel")
                       For Each Abschnitt In {({"1", "100"}), ({"2", "300"})}
                           Dim Zeile = (Abschnitt(0) & " 5600000 3500000 Zone " & Abschnitt(1) & " 2 0,5 1 1 4,5 100 3 AC11_DS 40 2010 AC16_BS 80 2010 AC32_TS 120 2000").Split(" "c).
                                        Concat(Enumerable.Repeat(Of String)(Nothing, 27)).Concat({"3", "2024", ""}).Cast(Of Object).ToArray()
                           Zeile(3) = "Beispiel ncT 1"
                           CType(Feld(f, "DataGrid_EinDaten_PMS"), DataGridView).Rows.Add(Zeile)
                       Next
                       Im("F_PMS_ALK_Auswahl_", Sub(d)
                                                    CB(d, "ComboBox_ALK").SelectedIndex = 0
                                                    Klick(Feld(d, "Button_OK"))
                                                End Sub)
                       Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                       ' per section the service life [years] and the fatigue after 100 years [%]
                       For r = 0 To 1
                           Lebensdauer.Add(Str2Val(Zelle(f, "DataGrid_ErgDaten_PMS", r, 3)))
                           Ermuedung.Add(Str2Val(Zelle(f, "DataGrid_ErgDaten_PMS", r, 4)))
                       Next
                   End Sub)
        Assert.True(Ermuedung(0) > 0 AndAlso Ermuedung(1) > Ermuedung(0), "fatigue " & String.Join(" / ", Ermuedung))
        Assert.True(Lebensdauer(0) < 100 AndAlso Lebensdauer(1) < Lebensdauer(0), "service life " & String.Join(" / ", Lebensdauer))
    End Sub

    ' A project made as a new one has no PMS folder yet: opening before any PMS file was saved
    ' says that there is none.
    <Fact>
    Public Sub PMS_open_before_any_file_was_saved_says_there_is_none()
        Directory.Delete(Ordner & "PMS")
        Dim Meldung = ""
        Im_Fenster("F_PMS_Asphalt_main_", AddressOf QUADAVAN.AD_PMS_Asphalt_main.PMS_Asphalt_Starten,
                   Sub(f)
                       Im("MessageBoxForm", Sub(d)
                                                Meldung = CStr(Feld(d, "msgbox_text"))
                                                d.Close()
                                            End Sub)
                       Klick(f.GetType().GetProperty("ÖffnenToolStripMenuItem", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
                   End Sub)
        Assert.Equal("Keine PMS Datei vorhanden!", Meldung)
    End Sub

    ' RSO det of a section whose check point is set on the subgrade: no asphalt point, so the
    ' calculation of the section fails, and its row is marked red.
    <Fact>
    Public Sub PMS_det_marks_a_section_whose_calculation_failed_red()
        Dim Farbe As Drawing.Color
        Im_Fenster("F_PMS_Asphalt_main_", AddressOf QUADAVAN.AD_PMS_Asphalt_main.PMS_Asphalt_Starten,
                   Sub(f)
                       Neu(f, "P4", Meldung:=False, Verf:=0, Datenbank:="Beispiel")
                       Dim Zeile = ("1 5600000 3500000 Zone 100 2 0,5 1 1 4,5 100 2 AC32_TS 120 2000 Boden_45 0 2000").Split(" "c).
                                    Concat(Enumerable.Repeat(Of String)(Nothing, 30)).Concat({"2", "2024", ""}).Cast(Of Object).ToArray()
                       Zeile(3) = "Beispiel ncT 1"
                       CType(Feld(f, "DataGrid_EinDaten_PMS"), DataGridView).Rows.Add(Zeile)
                       Im("F_PMS_ALK_Auswahl_", Sub(d)
                                                    CB(d, "ComboBox_ALK").SelectedIndex = 0
                                                    Klick(Feld(d, "Button_OK"))
                                                End Sub)
                       Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                       Farbe = CType(Feld(f, "DataGrid_ErgDaten_PMS"), DataGridView).Rows(0).Cells(0).Style.BackColor
                   End Sub)
        Assert.Equal(1, CInt(PMS_AusDaten(1, 11)))
        Assert.Equal(Drawing.Color.Red, Farbe)
    End Sub

End Class
