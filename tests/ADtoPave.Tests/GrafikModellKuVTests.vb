Imports System.Drawing
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_0.Mod_2
Imports AD_Grafik
Imports AD_Modell
Imports AD_KuV

' 014 AD_Grafik (chart window, RStO structures, layer column picture), 009 AD_Modell (layer and
' sublayer editors) and 006 AD_KuV (climate and traffic window) as the design modules use them.
Public Class GrafikModellKuVTests

    ''' <summary>
    ''' The first exception thrown by a window step. xUnit makes a new instance of the class for
    ''' each test, so a failure never carries over into another test. Pruefen rethrows it on the
    ''' test thread once the window thread has finished its job.
    ''' </summary>
    Private Fehler As Exception

    ' Runs Schritte in the window Typ once it is shown; a failing step closes the window, and
    ' Pruefen fails the test with it once the program's call has returned.
    Private Sub Im(ByVal Typ As String, ByVal Schritte As Action(Of Form))
        ' Beantworten checks the open forms every 100 ms and passes the first visible one whose
        ' type name ends with Typ. The try block keeps an assertion failure inside the tick
        ' handler, so it is stored rather than thrown into the window thread's message loop.
        Beantworten(Typ, Sub(f)
                             Try
                                 Schritte(f)
                             Catch ex As Exception
                                 ' Only the first failure is kept. A later failure, such as one
                                 ' from a step that finds its window already closed, never
                                 ' replaces the assertion that actually failed.
                                 If Fehler Is Nothing Then Fehler = ex
                                 ' Closing the window lets the program's blocking call return, so
                                 ' Fenster's job ends and Pruefen reports the failure. Without
                                 ' this, the test would wait for Fenster's two-minute timeout.
                                 f.Close()
                             End Try
                         End Sub)
    End Sub

    Private Sub Pruefen()
        ' ExceptionDispatchInfo keeps the original stack trace, so the report points into the
        ' failing step rather than here. Call this only after Fenster has returned, because Fehler
        ' is written on the window thread.
        If Fehler IsNot Nothing Then ExceptionDispatchInfo.Capture(Fehler).Throw()
    End Sub

    ' Mono's file dialog: the whole path typed as file name, then Save.
    Private Sub Datei_angeben(ByVal Pfad As String)
        ' The file-name box is the only editable combo. The file-type combo is a DropDownList and
        ' is skipped, because setting its Text could not take a whole path. Both button captions
        ' are accepted so the answer works in an English or a German user interface.
        Im("DialogForm", Sub(f)
                             For Each c In f.Controls.OfType(Of ComboBox)()
                                 If c.DropDownStyle <> ComboBoxStyle.DropDownList Then c.Text = Pfad
                             Next
                             ' If no button has either caption, First throws. Im then catches the
                             ' exception, closes the dialog and fails the test with it.
                             Klick(f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Speichern"))
                         End Sub)
    End Sub

    ''' <summary>
    ''' The "N" format gives 32 hex digits without hyphens, so each call yields a fresh name that is
    ''' valid in a path. Temp("") is used as a folder name.
    ''' </summary>
    Private Shared Function Temp(ByVal Endung As String) As String
        Return Path.Combine(Path.GetTempPath(), "ADtoPave_" & Guid.NewGuid().ToString("N") & Endung)
    End Function

    ' A project folder with the template project's Verkehr\ files, as a new project gets them.
    Private Shared Function Projekt() As String
        ' Walks up from the folder of the test binaries to the first ancestor that holds
        ' 013_ADtoPave, because the template project is found below it. Tests therefore have to
        ' run from inside that tree.
        Dim Wurzel = New DirectoryInfo(AppContext.BaseDirectory)
        While Not Directory.Exists(Path.Combine(Wurzel.FullName, "013_ADtoPave"))
            Wurzel = Wurzel.Parent
        End While
        Dim Ordner = Temp("")
        ' Only Verkehr is created and filled. The KuV window and the KIST lookup read the
        ' distributions and the zone map from there.
        Directory.CreateDirectory(Path.Combine(Ordner, "Verkehr"))
        For Each d In Directory.GetFiles(Path.Combine(Wurzel.FullName, "013_ADtoPave", "src", "Vorlageprojekt", "Verkehr"))
            File.Copy(d, Path.Combine(Ordner, "Verkehr", Path.GetFileName(d)))
        Next
        ' These are program-wide globals. They stay set after the test, so every test that needs a
        ' project calls Projekt again and overwrites them.
        Mod_0.Prog_SPN_index = 1
        Mod_0.Prog_Projekt_Pfad = Ordner & Path.DirectorySeparatorChar
        Mod_0.Prog_Projekt_Name = "Test"
        Return Ordner
    End Function

    ' The stiffness database of a project as the modules load it: name and Kennung.
    Private Shared Sub Materialien()
        ' Row 0, column 0 holds the count of material rows (4). Each row 1 to 4 holds a name in
        ' column 1 and its Kennung in column 2. The layer editor test relies on this table: its
        ' third layer "AC 16 B S" comes in with an empty Kennung and must show "ABS".
        Dim m(4, 8) As Object
        m(0, 0) = 4
        m(1, 1) = "SMA 11 S" : m(1, 2) = "ADS"
        m(2, 1) = "AC 16 B S" : m(2, 2) = "ABS"
        m(3, 1) = "AC 32 T S" : m(3, 2) = "ATS"
        m(4, 1) = "Boden B1" : m(4, 2) = "Boden"
        Mod_3.MDB_Daten_Steif = m
        Mod_0.Prog_SPN_index = 1
        Mod_0.Prog_Tool_Status = 11
    End Sub

    ' ---------------------------------------------------------------- 014 AD_Grafik

    <Fact>
    Public Sub Chart_window_shows_the_series_saves_picture_and_data_and_applies_the_options()
        ' In d, (0,0,0) is the series count, (s,0,0) the point count of series s, and (s,p,1) and
        ' (s,p,2) the x and y of point p. Series 1 is (1,10), (2,20), (3,15); series 2 is (1,5),
        ' (3,25). In a, row 0 holds the x and y axis settings and each row s holds the name, type,
        ' colour, width and dash style of series s.
        Dim d(2, 3, 2) As Double, a(2, 10) As Object
        d(0, 0, 0) = 2
        d(1, 0, 0) = 3 : d(1, 1, 1) = 1 : d(1, 1, 2) = 10 : d(1, 2, 1) = 2 : d(1, 2, 2) = 20 : d(1, 3, 1) = 3 : d(1, 3, 2) = 15
        d(2, 0, 0) = 2 : d(2, 1, 1) = 1 : d(2, 1, 2) = 5 : d(2, 2, 1) = 3 : d(2, 2, 2) = 25
        a(0, 1) = "x [-]" : a(0, 2) = 0 : a(0, 3) = 4 : a(0, 4) = 1 : a(0, 5) = 0
        a(0, 6) = "y [-]" : a(0, 7) = 0 : a(0, 8) = 30 : a(0, 9) = 5 : a(0, 10) = 0
        a(1, 1) = "Linie" : a(1, 2) = SeriesChartType.Line : a(1, 3) = Color.Red : a(1, 4) = 2 : a(1, 5) = ChartDashStyle.Solid
        a(2, 1) = "Punkte" : a(2, 2) = 2 : a(2, 3) = Color.Blue : a(2, 4) = 1 : a(2, 5) = ChartDashStyle.Solid
        ' The paths are made on the test thread so that the files can be checked there after the
        ' window work is done.
        Dim Bild = Temp(".bmp"), Daten = Temp(".txt")
        ' The chart is read only on the window thread. Its size is copied out so the saved picture
        ' can be compared with it later.
        Dim Groesse As Size
        ' Im only starts a timer. Its steps run while the window thread pumps messages inside
        ' AD_Chart_darstellen, so the answer has to be registered before the call that shows the
        ' window.
        Fenster(Sub()
                    Mod_0.Prog_SPN_index = 1
                    ' Inside a step, each answer is registered before the click that opens its
                    ' dialog. The click blocks until the modal dialog closes, and the dialog is
                    ' answered by its timer in the nested message loop.
                    Im("F_AD_Chart_main_", Sub(f)
                                               Dim ch = DirectCast(Feld(f, "AD_Dia_Chart"), Chart)
                                               ' Two series from d(0,0,0) = 2, and three points
                                               ' from d(1,0,0) = 3.
                                               Assert.Equal(2, ch.Series.Count)
                                               Assert.Equal(3, ch.Series(0).Points.Count)
                                               ' type 2 is drawn as points with diamond markers
                                               Assert.Equal(SeriesChartType.Point, ch.Series(1).ChartType)
                                               Assert.Equal(MarkerStyle.Diamond, ch.Series(1).MarkerStyle)
                                               Groesse = ch.Size
                                               ' The save dialog opened by the menu item is
                                               ' answered with the temp path. The picture written
                                               ' there is compared with Groesse after Fenster
                                               ' returns.
                                               Datei_angeben(Bild)
                                               Klick(Feld(f, "DiagrammSpeichernUnterToolStripMenuItem"))
                                               Datei_angeben(Daten)
                                               Klick(Feld(f, "SeriendatenAusgebenToolStripMenuItem"))
                                               Im("F_AD_Chart_AOption_", Sub(g)
                                                                             ' The maximum 10 replaces the 4 given in a(0,3). The
                                                                             ' assertions after the click prove that the values
                                                                             ' reached the chart area once Button1 had closed the
                                                                             ' dialog.
                                                                             CType(Feld(g, "xMax_txt"), TextBox).Text = "10"
                                                                             CType(Feld(g, "TextBox_xAT"), TextBox).Text = "neu x"
                                                                             Klick(Feld(g, "Button1"))
                                                                         End Sub)
                                               Klick(Feld(f, "AchsoptionenToolStripMenuItem"))
                                               Assert.Equal(10.0, ch.ChartAreas(0).AxisX.Maximum)
                                               Assert.Equal("neu x", ch.ChartAreas(0).AxisX.Title)
                                               Im("F_AD_Chart_DOption_", Sub(g)
                                                                             Dim dg = CType(Feld(g, "DataGrid_DarOpt"), DataGridView)
                                                                             ' Grid row 1 belongs to ch.Series(1), "Punkte".
                                                                             ' Column 1 renames the series and unticking column 5
                                                                             ' disables it.
                                                                             dg.Rows(1).Cells(1).Value = "P2"
                                                                             dg.Rows(1).Cells(5).Value = False
                                                                             Klick(Feld(g, "Button1"))
                                                                         End Sub)
                                               Klick(Feld(f, "DarstellungsoptionenToolStripMenuItem"))
                                               Assert.Equal("P2", ch.Series(1).Name)
                                               Assert.False(ch.Series(1).Enabled)
                                               ' Closing the chart window ends AD_Chart_darstellen,
                                               ' so the Fenster job finishes and the test thread
                                               ' goes on.
                                               f.Close()
                                           End Sub)
                    AD_Chart_main.AD_Chart_darstellen(d, a)
                End Sub)
        ' Pruefen comes first so that a failed step is reported as itself rather than as a missing
        ' or wrong file.
        Pruefen()
        ' Using releases the bitmap, and with it the file, before File.Delete at the end.
        Using b As New Bitmap(Bild)
            Assert.Equal(Groesse, b.Size)
        End Using
        Dim Zeilen = File.ReadAllLines(Daten)
        ' "3" tab "25" is the last point of Punkte, x = 3 and y = 25, written tab-separated.
        Assert.Contains("Serien-Name: Punkte", Zeilen)
        Assert.Contains("3" & vbTab & "25", Zeilen)
        ' The expected 19 lines, 2 + 2 * 6 + 5, grow with the two series and the five points (3 +
        ' 2) given in d.
        Assert.Equal(2 + 2 * 6 + 5, Zeilen.Length)
        File.Delete(Bild) : File.Delete(Daten)
    End Sub

    <Fact>
    Public Sub RStO_standard_structure_is_drawn_as_a_column_in_the_material_colours()
        Dim r(1, 7) As Object
        ' r starts too small. The call returns it with the count in r(0,0) and one row per layer,
        ' the Kennung in column 3, the thickness in column 4 and the depth in column 5.
        AD_RStO_KAufbau.AD_RStO_KAufbau_gen(1, 1, 1, 650, r)
        Assert.Equal(4, CInt(r(0, 0)))
        Assert.Equal({"ADS", "ABS", "ATS", "Boden"}, {CStr(r(1, 3)), CStr(r(2, 3)), CStr(r(3, 3)), CStr(r(4, 3))})
        Assert.Equal({40.0, 80.0, 220.0}, {CDbl(r(1, 4)), CDbl(r(2, 4)), CDbl(r(3, 4))})
        ' the total thickness as AD_RStO_Ber passes it: depth of the layer above the subgrade
        r(0, 4) = r(CInt(r(0, 0)) - 1, 5)
        Assert.Equal(340.0, CDbl(r(0, 4)))
        ' Both modes draw a 550 by 550 picture, with the column at x = 130 or x = 35. At y = 35
        ' the top layer is ADS in LemonChiffon, and at y = 515 the subgrade is DarkOliveGreen.
        For Each Modus In {1, 2}
            Using b = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(r, Modus)
                Dim x = If(Modus = 1, 130, 35)
                Assert.Equal(New Size(550, 550), b.Size)
                Assert.Equal(Color.LemonChiffon.ToArgb(), b.GetPixel(x, 35).ToArgb())
                Assert.Equal(Color.DarkOliveGreen.ToArgb(), b.GetPixel(x, 515).ToArgb())
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Layer_column_is_sized_by_thickness_also_without_the_total_and_empty_without_layers()
        ' r(0,4) is left Nothing. The probes lie 5 px either side of the boundaries: ADS turns
        ' into ATS between 240 and 250, around 245, and ATS turns into Boden between 455 and 465,
        ' around 460. The two boundaries are 460 - 245 = 215 px apart.
        Dim r(3, 4) As Object
        r(0, 0) = 3
        r(1, 3) = "ADS" : r(1, 4) = 100
        r(2, 3) = "ATS" : r(2, 4) = 100
        r(3, 3) = "Boden" : r(3, 4) = 0
        ' (0, 4) not given: the two layers share the 430 px above the subgrade, 215 px each
        Using b = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(r, 1)
            Assert.Equal(Color.LemonChiffon.ToArgb(), b.GetPixel(130, 240).ToArgb())
            Assert.Equal(Color.DarkKhaki.ToArgb(), b.GetPixel(130, 250).ToArgb())
            Assert.Equal(Color.DarkKhaki.ToArgb(), b.GetPixel(130, 455).ToArgb())
            Assert.Equal(Color.DarkOliveGreen.ToArgb(), b.GetPixel(130, 465).ToArgb())
        End Using
        ' With a count of 0 no layer is drawn, and the middle of the 550 px picture stays white.
        r(0, 0) = 0
        Using b = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(r, 1)
            Assert.Equal(Color.White.ToArgb(), b.GetPixel(275, 275).ToArgb())
        End Using
    End Sub

    ' ---------------------------------------------------------------- 009 AD_Modell

    ' Runs the steps one after another in the layer editor: after each but the last, OK is pressed
    ' and the error window it opens is read and closed. Each step waits for a timer tick of its own,
    ' so that the editor is enabled again after the hidden error window (AD_0.Mod_Dialoge).
    Private Sub Editor(ByVal Codes As List(Of String), ByVal Schritte As Queue(Of Action(Of Form)))
        ' Each call answers one visit to the editor and then registers the next one. OK blocks
        ' while the error window is open, so the recursive Editor call starts only after that
        ' window is answered. The next step then runs on a later tick of its own timer.
        Im("F_Mod_KAufbau_", Sub(f)
                                 Schritte.Dequeue()(f)
                                 ' The last step has to close the editor itself, with OK or
                                 ' Cancel. Otherwise the editor stays open and Fenster fails after
                                 ' two minutes.
                                 If Schritte.Count = 0 Then Exit Sub
                                 ' The error answer is registered before OK is clicked, because a
                                 ' refused structure opens the error window modally and the click
                                 ' returns only when it is closed. Each refusal adds one code to
                                 ' Codes.
                                 Im("F_AD_Error", Sub(e)
                                                      Codes.Add(CType(Feld(e, "Fehlercode_txt"), TextBox).Text)
                                                      Klick(Feld(e, "Button1"))
                                                  End Sub)
                                 Klick(Feld(f, "Mod_Button_OK"))
                                 Editor(Codes, Schritte)
                             End Sub)
    End Sub

    ''' <summary>
    ''' The layer grid's rows by their control name. Cells(1) is the material and Cells(3) the
    ''' thickness; the first editor step reads the Kennung from Cells(2).
    ''' </summary>
    Private Shared Function Zeilen(ByVal f As Form) As DataGridViewRowCollection
        Return CType(Feld(f, "Mod_DataGrid_Schichten"), DataGridView).Rows
    End Function

    ''' <summary>
    ''' The bond grid. Row i holds the bond below layer i + 1, which is why row 2 here ends up in
    ''' a(3,5).
    ''' </summary>
    Private Shared Function Verbund(ByVal f As Form) As DataGridView
        Return CType(Feld(f, "Mod_DataGrid_Schichtenverbund"), DataGridView)
    End Function

    <Fact>
    Public Sub Layer_editor_refuses_a_structure_without_subgrade_and_returns_the_corrected_one()
        ' Here the count is in a(0,1), not a(0,0). The third layer has no Kennung and thickness 0,
        ' so the structure lacks a subgrade and the first OK is refused with 218.
        Dim a(3, 5) As Object
        a(0, 1) = 3
        a(1, 1) = 1 : a(1, 2) = "SMA 11 S" : a(1, 3) = "ADS" : a(1, 4) = 40 : a(1, 5) = "100 %"
        a(2, 1) = 2 : a(2, 2) = "AC 32 T S" : a(2, 3) = "ATS" : a(2, 4) = 200 : a(2, 5) = "abgemindert"
        a(3, 1) = 3 : a(3, 2) = "AC 16 B S" : a(3, 3) = "" : a(3, 4) = 0
        Dim Codes As New List(Of String)
        Dim Schritte As New Queue(Of Action(Of Form))
        Schritte.Enqueue(Sub(f) Assert.Equal("ABS", CStr(Zeilen(f)(2).Cells(2).Value)))
        Schritte.Enqueue(Sub(f)
                             ' Prog_Abort stays 1 while the structure is unaccepted. It is 0 after
                             ' an accepted OK and still 1 after Cancel.
                             Assert.Equal(1, Mod_0.Prog_Abort)
                             CType(Feld(f, "Mod_num_anzBef"), NumericUpDown).Value = 4
                             Zeilen(f)(3).Cells(1).Value = "Boden B1"
                             Zeilen(f)(2).Cells(3).Value = 80
                             Verbund(f).Rows(2).Cells(0).Value = "100 %"
                             Klick(Feld(f, "Mod_Button_OK"))
                             ' An accepted OK hides the editor, which ends
                             ' AD_Mod_KAufbau_bearbeiten and so ends the Fenster job.
                             Assert.False(f.Visible)
                         End Sub)
        Fenster(Sub()
                    Materialien()
                    Editor(Codes, Schritte)
                    AD_Mod_Kaufbau_main.AD_Mod_KAufbau_bearbeiten(a)
                End Sub)
        Pruefen()
        Assert.Equal({"218"}, Codes)
        Assert.Equal(0, Mod_0.Prog_Abort)
        ' The call grows a to four layers in the order of the rows: ADS, ATS, ABS (now 80 mm) and
        ' Boden. The bond set in grid row 2 becomes a(3,5).
        Assert.Equal(4, CInt(a(0, 1)))
        Assert.Equal({"ADS", "ATS", "ABS", "Boden"}, {CStr(a(1, 3)), CStr(a(2, 3)), CStr(a(3, 3)), CStr(a(4, 3))})
        Assert.Equal(80.0, CDbl(a(3, 4)))
        Assert.Equal({"100 %", "abgemindert", "100 %"}, {CStr(a(1, 5)), CStr(a(2, 5)), CStr(a(3, 5))})
    End Sub

    <Fact>
    Public Sub Layer_editor_names_each_missing_input_and_cancel_keeps_the_structure()
        ' Each step repairs only the previous refusal, so the next OK reaches the next check. The
        ' codes 211 to 214 thus also show the order in which the editor checks its input.
        Dim a(1, 5) As Object
        a(0, 1) = 1
        a(1, 1) = 1 : a(1, 2) = "SMA 11 S" : a(1, 4) = 40
        Dim Codes As New List(Of String)
        Dim Schritte As New Queue(Of Action(Of Form))
        Schritte.Enqueue(Sub(f)
                         End Sub)                                     ' one layer only
        Schritte.Enqueue(Sub(f) CType(Feld(f, "Mod_num_anzBef"), NumericUpDown).Value = 3)  ' no material
        Schritte.Enqueue(Sub(f)
                             Zeilen(f)(1).Cells(1).Value = "AC 32 T S"
                             Zeilen(f)(2).Cells(1).Value = "Boden B1"
                             Zeilen(f)(0).Cells(3).Value = 0                  ' thickness 0
                         End Sub)
        Schritte.Enqueue(Sub(f)
                             Zeilen(f)(0).Cells(3).Value = 40
                             Verbund(f).Rows(0).Cells(0).Value = "100 %"      ' bond to the subgrade missing
                         End Sub)
        Schritte.Enqueue(Sub(f)
                             Assert.True(f.Visible)
                             Klick(Feld(f, "Mod_Button_Abbrechen"))
                         End Sub)
        Fenster(Sub()
                    Materialien()
                    Editor(Codes, Schritte)
                    AD_Mod_Kaufbau_main.AD_Mod_KAufbau_bearbeiten(a)
                End Sub)
        Pruefen()
        Assert.Equal({"211", "212", "213", "214"}, Codes)
        ' After Cancel, a is returned unchanged, with one layer of SMA 11 S, even though three
        ' rows were filled in the editor.
        Assert.Equal(1, Mod_0.Prog_Abort)
        Assert.Equal(1, CInt(a(0, 1)))
        Assert.Equal("SMA 11 S", a(1, 2))
    End Sub

    <Fact>
    Public Sub Sublayer_model_cuts_thick_asphalt_layers_into_slices_with_running_depth()
        ' Column 4 is the thickness and column 6 the bond. The parameters give the slice sizes: 10
        ' mm for ADS (p(1)), 10 for ABS (p(2)) and 20 for ATS (p(3)).
        Dim b(3, 7) As Object
        b(0, 0) = 3
        b(1, 1) = 1 : b(1, 2) = "SMA 11 S" : b(1, 3) = "ADS" : b(1, 4) = 40 : b(1, 6) = 0 : b(1, 7) = 0.35
        b(2, 1) = 2 : b(2, 2) = "AC 32 T S" : b(2, 3) = "ATS" : b(2, 4) = 50 : b(2, 6) = 0.035 : b(2, 7) = 0.35
        b(3, 1) = 3 : b(3, 2) = "Boden B1" : b(3, 3) = "Boden" : b(3, 4) = 0 : b(3, 6) = 0 : b(3, 7) = 0.5
        Dim s(1, 7) As Object
        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(b, s, New Object() {1, 10, 10, 20, 0, 0, 0})
        ' ADS 40 -> 4 x 10, ATS 50 -> 20 + 20 + 10, Boden
        Assert.Equal(8, CInt(s(0, 0)))
        ' 40 = 4 x 10 and 50 = 20 + 20 + 10, with the remainder as the last slice. With one Boden
        ' row that makes 4 + 3 + 1 = 8 rows, and the depths run 10, 20, ..., 90.
        Assert.Equal({10.0, 10, 10, 10, 20, 20, 10, 0}, Enumerable.Range(1, 8).Select(Function(i) CDbl(s(i, 4))).ToArray())
        Assert.Equal({10.0, 20, 30, 40, 60, 80, 90, 0}, Enumerable.Range(1, 8).Select(Function(i) CDbl(s(i, 5))).ToArray())
        ' the layer's bond sits on its last slice only
        Assert.Equal({0.0, 0, 0.035}, {CDbl(s(5, 6)), CDbl(s(6, 6)), CDbl(s(7, 6))})
        Assert.Equal("ATS", s(7, 3))
        ' The slices are numbered afresh in column 1, so the subgrade becomes number 8 instead of
        ' 3.
        Assert.Equal(8, CInt(s(8, 1)))
    End Sub

    <Fact>
    Public Sub Sublayer_model_keeps_layers_at_the_maximum_or_without_one_and_fills_missing_parameters()
        Dim b(4, 7) As Object
        b(0, 0) = 4
        b(1, 3) = "ADS" : b(1, 4) = 10 : b(1, 6) = 0.01
        b(2, 3) = "ABS" : b(2, 4) = 30 : b(2, 6) = 0.02
        b(3, 3) = "HGT" : b(3, 4) = 150 : b(3, 6) = 0.03
        b(4, 3) = "Boden" : b(4, 4) = 0
        Dim s(1, 7) As Object
        ' ADS 10 is exactly its maximum of 10 and stays whole. ABS 30 stays whole because p(2) = 0
        ' sets no maximum, and HGT is not cut at all. The depths are 10, 40 and 190.
        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(b, s, New Object() {1, 10, 0, 20, 0, 0, 0})
        Assert.Equal(4, CInt(s(0, 0)))
        Assert.Equal({10.0, 40, 190, 0}, Enumerable.Range(1, 4).Select(Function(i) CDbl(s(i, 5))).ToArray())
        Assert.Equal({0.01, 0.02, 0.03}, {CDbl(s(1, 6)), CDbl(s(2, 6)), CDbl(s(3, 6))})
        ' no parameters given: 10 / 10 / 20 mm, so ABS 30 becomes three slices
        Dim p(6) As Object
        p(0) = 0
        ' With p(0) = 0 the call writes the defaults into p itself, so the same array comes back
        ' as 1, 10, 10, 20. ABS 30 then gives three slices, 1 + 3 + 1 + 1 = 6 rows.
        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(b, s, p)
        Assert.Equal({1, 10, 10, 20}, p.Take(4).Select(Function(x) CInt(x)).ToArray())
        Assert.Equal(6, CInt(s(0, 0)))
        ' a split binder or base layer on top: the first slice ends at its own slice thickness
        Dim t(2, 7) As Object
        t(0, 0) = 2
        t(1, 3) = "ATS" : t(1, 4) = 50
        t(2, 3) = "Boden" : t(2, 4) = 0
        ' ATS 50 on top with p(3) = 25 gives two slices ending at 25 and 50. The 10 mm of the
        ' surface course does not apply to it.
        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(t, s, New Object() {1, 10, 10, 25, 0, 0, 0})
        Assert.Equal({25.0, 50}, {CDbl(s(1, 5)), CDbl(s(2, 5))})
    End Sub

    ' ---------------------------------------------------------------- 006 AD_KuV

    Private Sub Neuer_Name(ByVal Name As String)
        ' Answers the name dialog that copying or creating a distribution opens, so it must be
        ' registered before that click.
        Im("F_KuV_neu_", Sub(g)
                             CType(Feld(g, "TextBox_Bez"), TextBox).Text = Name
                             Klick(Feld(g, "Button_OK"))
                         End Sub)
    End Sub

    Private Sub Hinweis(ByVal OK As Boolean, Optional ByVal Texte As List(Of String) = Nothing)
        ' With Texte given, the note's text is kept, so the test can check which notes appeared
        ' and what they said.
        Im("F_KuV_Hinweis_", Sub(g)
                                 If Texte IsNot Nothing Then Texte.Add(CType(Feld(g, "TextBox"), TextBox).Text)
                                 Klick(Feld(g, If(OK, "Button_OK", "Button_Abbrechen")))
                             End Sub)
    End Sub

    ' Opens the KuV window of a new project as F_AD_Main does, runs Schritte in it and leaves
    ' through the back button (answering the question to save with Cancel where something changed).
    Private Sub KuV(ByVal Geaendert As Boolean, ByVal Schritte As Action(Of Form))
        ' Projekt also sets the program's project globals that KuV_Starten reads.
        Dim Ordner = Projekt()
        Try
            Fenster(Sub()
                        Im("F_KuV_main_", Sub(f)
                                              Schritte(f)
                                              ' The save question appears only when something
                                              ' changed, so Geaendert has to match what Schritte
                                              ' did. Without a question, the unused answer finds
                                              ' nothing to do.
                                              If Geaendert Then Hinweis(False)
                                              Klick(Feld(f, "PicBox_Back"))
                                              ' Leaving through the back button must close the
                                              ' window, because only then does KuV_Starten return
                                              ' and the Fenster job end.
                                              Assert.False(f.Visible)
                                          End Sub)
                        AD_KuV_main.KuV_Starten()
                    End Sub)
            ' Pruefen stays inside the Try so that the temp project is deleted whether the steps
            ' passed or failed.
            Pruefen()
        Finally
            Directory.Delete(Ordner, True)
        End Try
    End Sub

    <Fact>
    Public Sub KuV_axle_load_distributions_are_protected_copied_edited_added_deleted_and_saved()
        Dim Texte As New List(Of String)
        Dim Gelesen(,,) As Object = Nothing
        KuV(True, Sub(f)
                      Dim c = CType(Feld(f, "KuV_Combo_ALK"), ComboBox)
                      ' Six distributions come from the template project's files. Entry 0 is
                      ' protected: the note shown on Edit is the only one Texte collects.
                      Assert.Equal(6, c.Items.Count)
                      c.SelectedIndex = 0
                      Assert.Equal(4, CType(Feld(f, "KuV_DataGrid_H_ALK"), DataGridView).RowCount)
                      ' The third point of entry 0 is 35 %. It is stored as the share 0.35, which
                      ' the check after reloading finds again in Gelesen(1, 3, 2).
                      Assert.Equal(35.0, CType(Feld(f, "KuV_Chart_H_ALK"), Chart).Series(0).Points(2).YValues(0), 6)
                      Hinweis(True, Texte)
                      Klick(Feld(f, "PicBox_ALKEdit"))
                      c.SelectedItem = "Beispiel 2"
                      Neuer_Name("Kopie 2")
                      Klick(Feld(f, "PicBox_ALKCopy"))
                      Assert.Equal("Kopie 2", CStr(c.SelectedItem))
                      Im("F_KuV_ALK_bearbeiten_", Sub(g)
                                                      Dim dg = CType(Feld(g, "KuV_DataGrid_H"), DataGridView)
                                                      ' Four rows with 13 t added. The percent inputs
                                                      ' become shares, 10 to 0.1: 30 + 50 + 10 + 10 = 100
                                                      ' % is read back as 0.3, 0.5, 0.1 and 0.1.
                                                      CType(Feld(g, "KuV_Num_ALK"), NumericUpDown).Value = 4
                                                      dg.Rows(3).Cells(1).Value = "13"
                                                      dg.Rows(2).Cells(2).Value = "10"
                                                      dg.Rows(3).Cells(2).Value = "10"
                                                      Klick(Feld(g, "Button_Summe"))
                                                      Klick(Feld(g, "Button_OK"))
                                                  End Sub)
                      Klick(Feld(f, "PicBox_ALKEdit"))
                      Neuer_Name("Neu A")
                      Im("F_KuV_ALK_bearbeiten_", Sub(g)
                                                      Dim dg = CType(Feld(g, "KuV_DataGrid_H"), DataGridView)
                                                      CType(Feld(g, "KuV_Num_ALK"), NumericUpDown).Value = 2
                                                      dg.Rows(0).Cells(1).Value = "9" : dg.Rows(0).Cells(2).Value = "40"
                                                      dg.Rows(1).Cells(1).Value = "11" : dg.Rows(1).Cells(2).Value = "60"
                                                      Klick(Feld(g, "Button_Summe"))
                                                      Klick(Feld(g, "Button_OK"))
                                                  End Sub)
                      ' New asks for a name, then opens the editor: 9 t at 40 % and 11 t at 60 %.
                      ' That makes the eighth entry, and H_ALK(8,2,2) is 0.6.
                      Klick(Feld(f, "PicBox_ALKNew"))
                      Assert.Equal(8, CInt(H_ALK(0, 0, 0)))
                      Assert.Equal(0.6, CDbl(H_ALK(8, 2, 2)), 9)
                      c.SelectedItem = "Neu A"
                      Hinweis(True)
                      Klick(Feld(f, "PicBox_ALKDelete"))
                      Assert.Equal(7, c.Items.Count)
                      Klick(Feld(f, "PicBox_KuVSave"))
                      ' The global is cleared before reading, so Gelesen holds only what the save
                      ' wrote to the files: 6 + "Kopie 2" = 7 entries. The name is trimmed because
                      ' it is read back padded.
                      ReDim H_ALK(1, 1, 2)
                      AD_KuV_main.KuV_Verteilung_ALK_einlesen()
                      Gelesen = H_ALK
                  End Sub)
        Assert.Single(Texte)
        Assert.Contains("nicht geändert", Texte(0))
        Assert.Equal(7, CInt(Gelesen(0, 0, 0)))
        Assert.Equal("Kopie 2", CStr(Gelesen(7, 0, 0)).Trim())
        Assert.Equal(4, CInt(Gelesen(7, 0, 1)))
        Assert.Equal({8.0, 10, 11.5, 13}, Enumerable.Range(1, 4).Select(Function(z) CDbl(Gelesen(7, z, 1))).ToArray())
        Assert.Equal({0.3, 0.5, 0.1, 0.1}, Enumerable.Range(1, 4).Select(Function(z) Math.Round(CDbl(Gelesen(7, z, 2)), 9)).ToArray())
        Assert.Equal(0.35, CDbl(Gelesen(1, 3, 2)), 9)
    End Sub

    <Fact>
    Public Sub KuV_temperature_distributions_are_copied_edited_added_deleted_and_saved()
        Dim Gelesen(,,) As Object = Nothing
        KuV(True, Sub(f)
                      ' The kind combo switches the list: kind 0 has 2 distributions and kind 1
                      ' has 6, each drawn with 12 series.
                      Klick(Feld(f, "Button2"))
                      Dim Art = CType(Feld(f, "KuV_Combo_RDO_ncT"), ComboBox)
                      Dim c = CType(Feld(f, "KuV_Combo_TOF"), ComboBox)
                      Art.SelectedIndex = 0
                      Assert.Equal(2, c.Items.Count)
                      c.SelectedIndex = 0
                      Assert.Equal(14.0, CDbl(CType(Feld(f, "KuV_DataGrid_H_TOF"), DataGridView).Rows(6).Cells(2).Value), 6)
                      Art.SelectedIndex = 1
                      Assert.Equal(6, c.Items.Count)
                      c.SelectedIndex = 1
                      Assert.Equal(12, CType(Feld(f, "KuV_Chart_H_TOF"), Chart).Series.Count)
                      Neuer_Name("Kopie ncT")
                      Klick(Feld(f, "PicBox_TOFCopy"))
                      ' The copy is the seventh entry. Index (entry, ncT class, temperature row)
                      ' gives 14 % of class 3 in row 7 as 0.14.
                      Assert.Equal(0.14, CDbl(H_T_ncT(7, 3, 7)), 9)
                      c.SelectedItem = "Kopie ncT"
                      Im("F_KuV_TOF_bearbeiten_", Sub(g)
                                                      ' 17,5 °C: 4 % of ncT_3 moved to ncT_4
                                                      Dim dg = CType(Feld(g, "DataGrid_ncT"), DataGridView)
                                                      ' Row 1 is -12,5 °C and row 7 is 17,5 °C, so the
                                                      ' rows step by 5 °C. Class 3 goes from 14 to 10 %
                                                      ' and class 4 gets 4 %.
                                                      dg.Rows(7).Cells(3).Value = "10"
                                                      dg.Rows(7).Cells(4).Value = "4"
                                                      Klick(Feld(g, "Button_Summe"))
                                                      Klick(Feld(g, "Button_OK"))
                                                  End Sub)
                      Klick(Feld(f, "PicBox_TOFEdit"))
                      Neuer_Name("Neu TOF")
                      Im("F_KuV_TOF_bearbeiten_", Sub(g)
                                                      Dim dg = CType(Feld(g, "DataGrid_ncT"), DataGridView)
                                                      ' The thirteen values add up to 100 %. The last, 3
                                                      ' %, is stored as 0.03 in H_T_ncT(8, 12, 13).
                                                      Dim p() = {2, 4, 6, 8, 10, 12, 14, 12, 10, 8, 6, 5, 3}
                                                      For i = 1 To 13 : dg.Rows(i).Cells(12).Value = p(i - 1) : Next
                                                      Klick(Feld(g, "Button_Summe"))
                                                      Klick(Feld(g, "Button_OK"))
                                                  End Sub)
                      Klick(Feld(f, "PicBox_TOFNew"))
                      Assert.Equal("Neu TOF", H_T_ncT(8, 0, 0))
                      Assert.Equal(0.03, CDbl(H_T_ncT(8, 12, 13)), 9)
                      c.SelectedItem = "Neu TOF"
                      Hinweis(True)
                      Klick(Feld(f, "PicBox_TOFDelete"))
                      Assert.Equal(7, c.Items.Count)
                      Klick(Feld(f, "PicBox_KuVSave"))
                      ' Cleared before reading so that Gelesen shows only what the save wrote.
                      ' Gelesen(7,1,0) = 13 rows.
                      ReDim H_T_ncT(1, 12, 17)
                      AD_KuV_main.KuV_Verteilung_TOF_einlesen()
                      Gelesen = H_T_ncT
                  End Sub)
        Assert.Equal(7, CInt(Gelesen(0, 0, 0)))
        Assert.Equal("Kopie ncT", CStr(Gelesen(7, 0, 0)).Trim())
        Assert.Equal(13, CInt(Gelesen(7, 1, 0)))
        Assert.Equal(-12.5, CDbl(Gelesen(7, 0, 1)))
        Assert.Equal(0.1, CDbl(Gelesen(7, 3, 7)), 9)
        Assert.Equal(0.04, CDbl(Gelesen(7, 4, 7)), 9)
    End Sub

    <Fact>
    Public Sub KuV_gradient_window_shows_the_project_parameters_and_their_temperature_profiles()
        KuV(False, Sub(f)
                       Im("F_KuV_Para_TG_", Sub(g)
                                                ' The dialog is closed by the step itself. The
                                                ' gradient window is not the KuV main window, so
                                                ' KuV's back-button step still follows.
                                                Assert.Equal(-10.0, CDbl(CType(Feld(g, "DataGrid_Para_RDO09"), DataGridView).Rows(13).Cells(1).Value))
                                                Assert.Equal(-0.5, CDbl(CType(Feld(g, "DataGrid_Para_ncT"), DataGridView).Rows(1).Cells(1).Value))
                                                ' T = TOF + a lg(s + 1): 47,5 °C, a = -10, 35 cm
                                                Dim c1 = CType(Feld(g, "Chart_Temp_RDO09"), Chart)
                                                Assert.Equal(13, c1.Series.Count)
                                                ' lg 36 is about 1,556, so the 13th series is at
                                                ' 47,5 - 15,56, about 31,94 °C, at the point for 35
                                                ' cm, which is drawn at y = -35.
                                                Assert.Equal(47.5 - 10 * Math.Log10(36), c1.Series(12).Points(35).XValue, 6)
                                                Assert.Equal(-35.0, c1.Series(12).Points(35).YValues(0))
                                                ' ncT_1: dT = k1 s = -0,5 * 35
                                                Dim c2 = CType(Feld(g, "Chart_Temp_ncT"), Chart)
                                                Assert.Equal(12, c2.Series.Count)
                                                Assert.Equal(-17.5, c2.Series(0).Points(35).XValue, 6)
                                                g.Close()
                                            End Sub)
                       Klick(Feld(f, "ParameterFürTemperaturgradienteToolStripMenuItem"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub KuV_KIST_zone_is_found_from_Gauss_Krueger_coordinates()
        Dim Zonen As New List(Of String), Meldung As String = ""
        KuV(False, Sub(f)
                       ' Suchen fills the three Gauss-Krueger fields, runs the search and records
                       ' the zone field. Only its three calls add to Zonen.
                       Klick(Feld(f, "Button3"))
                       Dim Zone = CType(Feld(f, "TextBox_GK_Zone"), TextBox)
                       Dim RW = CType(Feld(f, "TextBox_GK_RW"), TextBox)
                       Dim HW = CType(Feld(f, "TextBox_GK_HW"), TextBox)
                       Dim Suchen = Sub(z As String, r As String, h As String)
                                        Zone.Text = z : RW.Text = r : HW.Text = h
                                        Klick(Feld(f, "Button_KIST_Zone"))
                                        Zonen.Add(CType(Feld(f, "TextBox_KIST_Zone"), TextBox).Text)
                                    End Sub
                       Suchen("3", "3500000", "5800000")
                       ' The northing is typed with a decimal comma, as a person would enter it in
                       ' the German UI.
                       Suchen("3", "3500000", "6050000,5")
                       ' zone 4 coordinates are first transformed into zone 3
                       Im("MessageBoxForm", Sub(g)
                                                Meldung = CStr(Feld(g, "msgbox_text"))
                                                g.Close()
                                            End Sub)
                       Suchen("4", "4468000", "5400000")
                       ' After the zone 4 search the fields hold zone 3 coordinates. The result
                       ' "Zone 4" is the zone found for them.
                       Assert.Equal("3", Zone.Text)
                       Assert.StartsWith("3", RW.Text)
                       ' an empty field ends the search and keeps the last zone
                       Zone.Text = ""
                       Klick(Feld(f, "Button_KIST_Zone"))
                       Assert.Equal("Zone 4", CType(Feld(f, "TextBox_KIST_Zone"), TextBox).Text)
                   End Sub)
        Assert.Equal({"Zone 2", "Zone 1", "Zone 4"}, Zonen)
        Assert.Contains("Zone 3", Meldung)
    End Sub

    <Fact>
    Public Sub KIST_lookup_gives_no_zone_outside_the_map_all_cells_on_grid_lines_and_an_error_without_map()
        Dim Ordner = Projekt()
        Try
            Dim z(4) As Integer, Fehlercode As Integer
            ' outside the map east of the grid
            AD_KuV_KIST.AD_KuV_KIST_Zone_bestimmen({0, 3280414 + 654000, 5800000}, z, Fehlercode)
            Assert.Equal(0, Fehlercode)
            Assert.Equal(0, z(0))
            ' inside a cell, on a grid line (12 km east of the origin), on a grid corner
            AD_KuV_KIST.AD_KuV_KIST_Zone_bestimmen({0, 3292500, 5738200}, z, Fehlercode)
            ' 3292414 = 3280414 + 12000 is a grid line. A point inside a cell gives one cell, on
            ' the line two, and on a corner four.
            Assert.Equal(1, z(0))
            AD_KuV_KIST.AD_KuV_KIST_Zone_bestimmen({0, 3292414, 5738200}, z, Fehlercode)
            Assert.Equal(2, z(0))
            AD_KuV_KIST.AD_KuV_KIST_Zone_bestimmen({0, 3292414, 5737500}, z, Fehlercode)
            Assert.Equal(4, z(0))
            ' 0,4 m short of the eastern edge: the last column
            AD_KuV_KIST.AD_KuV_KIST_Zone_bestimmen({0, 3280414 + 653999.6, 5800000}, z, Fehlercode)
            Assert.Equal(1, z(0))
            ' a project without the map: the program says so and reports error 3
            File.Delete(Path.Combine(Ordner, "Verkehr", "Kist-Zonen.asc"))
            ' The grid is shared module state that the calls above filled. Setting it to 0 stops
            ' the next call from using it, so it turns to the deleted file.
            KuV_Kist_Zonen(0, 0) = 0
            Dim Meldung As String = ""
            ' Without the map the lookup shows a message box, so it runs on the window thread with
            ' an answer that records the text and closes the box.
            Fenster(Sub()
                        Im("MessageBoxForm", Sub(g)
                                                 Meldung = CStr(Feld(g, "msgbox_text"))
                                                 g.Close()
                                             End Sub)
                        AD_KuV_KIST.AD_KuV_KIST_Zone_bestimmen({0, 3500000, 5800000}, z, Fehlercode)
                    End Sub)
            Pruefen()
            Assert.Equal(3, Fehlercode)
            Assert.Contains("nicht gefunden", Meldung)
        Finally
            ' Reset again even on failure, so a later test reads the zone map of its own project
            ' instead of this one.
            KuV_Kist_Zonen(0, 0) = 0
            Directory.Delete(Ordner, True)
        End Try
    End Sub

End Class
