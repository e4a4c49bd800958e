Imports System.IO
Imports AD_0
Imports AD_0.Mod_1
Imports AD_0.Mod_4
Imports AD_Print

' 010 AD_Print: each report from its data as its module leaves them, through the settings dialog
' and the preview; the pages are counted until HasMorePages ends.
Public Class PrintTests

    Implements IDisposable

    Sub New()
        Einrichten()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Basis, True)
    End Sub

    Private Shared Function Seiten(ByVal Druck As Action, Optional ByVal Datum As String = Nothing) As Integer
        Dim n = 0
        Starten(Sub()
                       Druck_zaehlen(Sub(x) n = x, Datum)
                       Druck()
                   End Sub)
        Return n
    End Function

    ' A summary table: n rows named Name1.. with Spalten values, row 0 the count and Kopf.
    Private Shared Function Tabelle(ByVal n As Integer, ByVal Spalten As Integer, ByVal Kopf As Object, Optional ByVal Name As String = "PK") As Object(,)
        Dim t(n, Spalten) As Object
        t(0, 0) = n : t(0, 1) = Kopf
        For i = 1 To n
            t(i, 1) = Name & i
            For k = 2 To Spalten
                t(i, k) = Math.Round(i + k / 10, 2)
            Next
        Next
        Return t
    End Function

    <Fact>
    Public Sub Specimen_data_report_puts_35_specimens_on_a_page_after_the_cover()
        ZALDETEC_VA_VD = Tabelle(40, 21, 0)
        Assert.Equal(3, Seiten(AddressOf P_Dok_Print.Dok_Print_PKDaten))
    End Sub

    ' The company logo beside the editor lines on the cover keeps its proportions: 7 by 5 prints
    ' 30 by 21 mm, not square.
    <Fact>
    Public Sub Specimen_data_report_prints_the_logo_in_its_proportions()
        ZALDETEC_VA_VD = Tabelle(1, 21, 0)
        ZALDETEC_VA_Text(2, 0) = 1 : ZALDETEC_VA_Text(2, 1) = "Labor"
        Directory.CreateDirectory(Basis & "appdata/Einstellungen")
        Using Logo As New Bitmap(140, 100), g = Graphics.FromImage(Logo)
            g.Clear(Color.Black)
            Logo.Save(Basis & "appdata/Einstellungen/Firmen_Logo.BLD", Imaging.ImageFormat.Png)
        End Using
        Dim Seite As Bitmap = Nothing
        Starten(Sub()
                    Druck_zaehlen(Sub(n) Exit Sub, Bilder:=Sub(b) Seite = CType(b(0).Image, Bitmap))
                    P_Dok_Print.Dok_Print_PKDaten()
                End Sub)
        ' the dark pixels in the page's lower right quarter: the logo's (at x 150 mm, y 200 mm)
        Dim Dunkel = From x In Enumerable.Range(Seite.Width \ 2, Seite.Width \ 2) From y In Enumerable.Range(Seite.Height \ 2, Seite.Height \ 2)
                     Where Seite.GetPixel(x, y).R < 64 Select x, y
        Dim Breite = Dunkel.Max(Function(p) p.x) - Dunkel.Min(Function(p) p.x) + 1
        Dim Hoehe = Dunkel.Max(Function(p) p.y) - Dunkel.Min(Function(p) p.y) + 1
        Assert.InRange(Breite / Hoehe, 1.35, 1.5)
    End Sub

    <Fact>
    Public Sub Indirect_tensile_report_puts_40_specimens_on_a_page_after_the_cover()
        ZALDETEC_VA_VD = Tabelle(50, 25, "SZSV24")
        Assert.Equal(3, Seiten(Sub() P_Dok_Print.Dok_Print_SZSV(2)))
    End Sub

    ' with today's date as the dialog fills it in, or with a date typed in words (no number); a blank
    ' strain cell stops page 2 at its mean, and the page count starts anew for printing from the preview
    <Theory>
    <InlineData(Nothing)>
    <InlineData("17. Dezember 2026")>
    <InlineData(Nothing, "")>
    Public Sub Compression_report_gives_cover_and_result_page_of_its_specimens(ByVal Datum As String, Optional ByVal Dehnung As Object = 0.5)
        ' the creep curve parameters of two specimens, as the DSV evaluation stores them
        Directory.CreateDirectory(Prog_Projekt_Pfad & "Versuche/DSVD")
        For i = 1 To 2
            Dim Daten(100, 5) As Double
            Daten(0, 0) = 100
            For n = 1 To 100
                Daten(n, 1) = n * 100 : Daten(n, 4) = 0.5 * (n * 100) ^ 0.25 * i : Daten(n, 5) = 10 / n
            Next
            AD_DatVerw.SELMEVO_DatV.VA_AWG_DSV_ErgE_speichern("DSVD", "D" & i, Daten, {Nothing, "D" & i, 2.4, 60, 150, 0}, {0, 0.5 * i, 0.25, 0, 0, 0, 0.99})
        Next
        ZALDETEC_VA_VD = Tabelle(2, 13, "DSVD", "D")
        ZALDETEC_VA_VD(2, 10) = Dehnung : ZALDETEC_VA_VD(2, 12) = Dehnung
        Assert.Equal(2, Seiten(AddressOf P_Dok_Print.Dok_Print_DSV, Datum))
        Assert.Equal(0L, m_AktPage)
    End Sub

    ' The dialog gives the stored lines back each ending in a line break; taken back they stay the
    ' same lines, print after print, with no empty line added each time.
    <Fact>
    Public Sub Project_lines_stay_as_they_were_over_several_prints()
        ZALDETEC_VA_Text(1, 0) = 1 : ZALDETEC_VA_Text(1, 1) = "Projekt A"
        ZALDETEC_RStO_Text(1, 0) = 1 : ZALDETEC_RStO_Text(1, 1) = "Projekt A"
        ZALDETEC_RStO_KAufbau = {Nothing, 4, 1, 1, 700}   ' the structure that the RStO report's page 2 draws
        For Each Druck In New Action() {AddressOf P_Dok_Print.Dok_Print_TSRST, AddressOf P_Dok_Print.Dok_Print_zSEV, AddressOf P_Dok_Print.Dok_Print_RStO, AddressOf P_Dok_Print.Dok_Print_RStO}
            Seiten(Druck)
        Next
        Assert.Equal({1, 1}, {CInt(ZALDETEC_VA_Text(1, 0)), CInt(ZALDETEC_RStO_Text(1, 0))})
        Assert.Equal({"Projekt A", "Projekt A"}, {CStr(ZALDETEC_VA_Text(1, 1)), CStr(ZALDETEC_RStO_Text(1, 1))})
    End Sub

    ' Method 2.2's load classes print on page 3 in bands of 11, the B table below the last band:
    ' 3 classes take one band as 11 do, 12 take two.
    <Fact>
    Public Sub RStO_report_prints_every_load_class_of_method_2_2()
        ZALDETEC_RStO_BZahl = New Object(12) {22, 1500, 4.5, "", 1, 1, 1, 0.02, 0, 1, "1.000", "Bk1,0", 1}
        ZALDETEC_BZahl = New Object(1, 11) {}
        ZALDETEC_RStO_KAufbau = {Nothing, 4, 1, 1, 700}
        ' the lowest pixel row drawn on page 3, right of the margin
        Dim Unten = Function(n As Integer)
                        ZALDETEC_RStO_EDTA = New Object(n, 4) {}
                        ZALDETEC_RStO_EDTA(0, 0) = n
                        For i = 1 To n
                            ZALDETEC_RStO_EDTA(i, 2) = i : ZALDETEC_RStO_EDTA(i, 3) = 10 : ZALDETEC_RStO_EDTA(i, 4) = 1
                        Next
                        Dim Seite As Bitmap = Nothing
                        Starten(Sub()
                                    Druck_zaehlen(Sub(Anzahl) Exit Sub, Bilder:=Sub(b) Seite = CType(b(2).Image, Bitmap))
                                    P_Dok_Print.Dok_Print_RStO()
                                End Sub)
                        For y = Seite.Height - 1 To 0 Step -1
                            For x = Seite.Width \ 5 To Seite.Width * 9 \ 10
                                If Seite.GetPixel(x, y).R < 128 Then Return y
                            Next
                        Next
                        Return 0
                    End Function
        Assert.Equal(Unten(11), Unten(3))
        Assert.True(Unten(12) > Unten(11))
    End Sub

    ' Page 5 of the RDO/RSO report, the material annex, with the linearised master curve (stiffness
    ' models 3 and 4): its two charts are the master curve and the fatigue function, not the chart
    ' that an earlier page left.
    <Theory>
    <InlineData(3)>
    <InlineData(4)>
    Public Sub RDO_report_annex_draws_master_curve_and_fatigue_function(ByVal Modell As Integer)
        ZALDETEC_RDO_Mat = New Object(1, 3) {}
        ZALDETEC_RDO_Mat(0, 0) = 1 : ZALDETEC_RDO_Mat(1, 2) = "AC11_DS"
        Mod_3.MDB_Daten_Steif = New Object(,) {{1, Modell, 0, 0, 0, 0, 0, 0, 0}, {0, "AC11_DS", "ADS", 500, 30000, -1.5, 0.5, 0.3, 20}}
        Mod_3.MDB_Daten_Ermued = New Object(,) {{1, 0, 0, 0, 0}, {0, "AC11_DS", "ADS", 1000, -4}}
        ' the report's module and its shared chart (Friend)
        Dim Det = GetType(P_Dok_Print).Assembly.GetType("AD_Print.P_ZALDETEC_RDO_RSO_Det")
        Dim Diagramm = CType(Det.GetField("ZALDETEC_RDO_chart1").GetValue(Nothing), DataVisualization.Charting.Chart)
        Dim Diagramme As New List(Of String)
        Fenster(Sub()
                    Diagramm.Series.Clear() : Diagramm.ChartAreas.Clear() : Diagramm.Legends.Clear()
                    Dim Gezeichnet As Windows.Forms.PaintEventHandler = Sub() Diagramme.Add(Diagramm.ChartAreas.Select(Function(a) a.AxisX.Title).FirstOrDefault())
                    AddHandler Diagramm.Paint, Gezeichnet
                    m_AktPage = 4
                    Using b As New Bitmap(10, 10), g = Graphics.FromImage(b)
                        Det.GetMethod("PrintPage_RDO_RSO_Det").Invoke(Nothing, {Nothing, New Printing.PrintPageEventArgs(g, Rectangle.Empty, Rectangle.Empty, New Printing.PageSettings())})
                    End Using
                    RemoveHandler Diagramm.Paint, Gezeichnet
                End Sub)
        Assert.Equal({"log10fkorr [-]", "elastische Anfangsdehnung [promille]"}, Diagramme)
    End Sub

    <Fact>
    Public Sub Probabilistic_RSO_report_gives_cover_and_failure_probabilities()
        Prog_RDO_RSO_Name = "RSO1"
        ZALDETEC_RDO_Mat = New Object(3, 3) {}
        ZALDETEC_RDO_Mat(0, 0) = 3
        For i = 1 To 3
            ZALDETEC_RDO_Mat(i, 1) = i : ZALDETEC_RDO_Mat(i, 2) = "Schicht " & i : ZALDETEC_RDO_Mat(i, 3) = "AC"
        Next
        Prog_Para_RDO_RSO(7) = 10
        Prob_AusfWGes = Enumerable.Range(0, 31).Select(Function(i) If(i = 0, 30, 0.005 * i)).ToArray()
        Assert.Equal(2, Seiten(AddressOf P_Dok_Print.Dok_Print_RDO_RSO_Prob))
    End Sub

End Class
