Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports AD_0
Imports AD_0.Mod_5

' What SelmevoTests and PrintTests share: a project and an app data folder in the temp folder as
' the program's start leaves them, the lab machine's raw data files, and the printing of a report.
Friend Module VA_Hilfe

    ''' <summary>
    ''' Root of everything a test writes: a unique folder in the temp path that ends in a separator,
    ''' so names such as "daten" or "appdata/..." are appended directly. Dispose deletes it
    ''' recursively.
    ''' </summary>
    Public Basis As String
    ''' <summary>
    ''' The lengths of each public static array field of Mod_5, per dimension. They are taken once,
    ''' on the first Einrichten, because the module outlives each test instance. Later calls rebuild
    ''' the arrays from these shapes and not from whatever a previous test left in them.
    ''' </summary>
    Private Formen As Dictionary(Of FieldInfo, Integer())

    ''' <summary>A fresh project with the global test machine configurations "Probe" (8 columns)
    ''' and "zyklSV" (with frequency and pressure), and the lab test state as at the program's start.</summary>
    Public Sub Einrichten()
        ' The "N" format gives 32 hex digits with no hyphens. Each new test instance therefore
        ' gets its own folder, and parallel or leftover runs never share files.
        Basis = Path.Combine(Path.GetTempPath(), "ADtoPave_VA_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Basis & "daten")
        Directory.CreateDirectory(Basis & "appdata/PM_Konfiguration")
        Directory.CreateDirectory(Basis & "projekt/Versuche")
        ' Copies the template project's Versuche files, shipped next to the test assembly, into
        ' the fresh project. The program then finds them as it would in a real project.
        For Each d In Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt", "Versuche"))
            File.Copy(d, Basis & "projekt/Versuche/" & Path.GetFileName(d))
        Next
        ' These globals point the program's app data path (element 2) and project path into the
        ' temp folder. Every file the window reads or writes therefore stays under Basis.
        Prog_SPN_index = 1
        Prog_AppDataPfad_global(1) = 1
        Prog_AppDataPfad_global(2) = Basis & "appdata"
        ' The project path ends in a separator because the tests and the program append
        ' "Versuche/..." to it directly.
        Prog_Projekt_Pfad = Basis & "projekt" & Path.DirectorySeparatorChar
        ' Kopf builds the header both configuration files start with: a dash line, the file kind,
        ' a dash line, the count line, a dash line, "Titel" and a dash line, joined by CRLF with a
        ' final CRLF. The count 2 matches the two rows that follow. Later tests check this line
        ' after adding or deleting ("Anzahl Konfigurationen: 3", ": 0", ": 1").
        Dim Strich = New String("-"c, 113)
        Dim Kopf = Function(Art As String) String.Join(vbCrLf, {Strich, Art, Strich, "Anzahl Konfigurationen: 2", Strich, "Titel", Strich}) & vbCrLf
        ' Replace turns spaces into tabs only in the parenthesized rows, not in the header, so
        ' "Anzahl Konfigurationen: 2" keeps its spaces. Row order fixes the combo indices: Probe
        ' is index 0 and zyklSV is index 1.
        File.WriteAllText(Basis & "appdata/PM_Konfiguration/VA_PM_config.CFG", Kopf("Konfigurationsdatei") &
                          ("Probe 1 2 8 2 100 2 100 0 0 0" & vbCrLf & "zyklSV 1 2 10 2 100 2 100 0 0 0" & vbCrLf).Replace(" ", vbTab))
        ' the source column of t, N, T, F, p, rad1..9, vert1..6, and the factors
        Dim Eins = String.Join(" ", Enumerable.Repeat("1", 20)) & vbCrLf
        ' One mapping row and one factor row of twenty ones per configuration. For Probe: t, N, T
        ' and F come from columns 1 to 4, p from none, rad1 and rad2 from 5 and 6, and vert1 and
        ' vert2 from 7 and 8. This matches the default Messdatei columns "t N T F rad1 rad2 vert1
        ' vert2". zyklSV also takes p from column 10 and maps column 9, which suits files with the
        ' extra "f p" columns.
        File.WriteAllText(Basis & "appdata/PM_Konfiguration/VA_PM_config_Zuordnung.CFG", Kopf("Zuordnungsdatei") &
                          ("1 2 3 4 0 5 6 0 0 0 0 0 0 0 7 8 0 0 0 0" & vbCrLf & Eins & "1 2 3 4 10 5 6 0 0 0 0 0 0 0 7 8 9 0 0 0" & vbCrLf & Eins).Replace(" ", vbTab))
        ' AD_0.Mod_5 back to its first shapes, empty
        If Formen Is Nothing Then
            ' Filled only on the first call. At that point each array field still has the shape it
            ' had at the program's start, so every later test is reset to those shapes.
            Formen = New Dictionary(Of FieldInfo, Integer())
            ' Only public static fields of array type are recorded. Scalar globals such as the
            ' paths above are set explicitly instead.
            For Each fi In GetType(Mod_5).GetFields(BindingFlags.Public Or BindingFlags.Static).Where(Function(x) x.FieldType.IsArray)
                Dim a = CType(fi.GetValue(Nothing), Array)
                ' One entry per dimension. For example, a two-dimensional array created as (45,
                ' 20) is stored as {46, 21}, since GetLength counts elements, not upper bounds.
                Formen(fi) = Enumerable.Range(0, a.Rank).Select(Function(r) a.GetLength(r)).ToArray()
            Next
        End If
        ' Runs on every Einrichten. Each array field gets a new, default-filled array of its
        ' recorded shape: Nothing for Object elements, 0 for numeric ones. Results, raw data and
        ' configurations from one test therefore cannot reach the next.
        For Each kv In Formen
            kv.Key.SetValue(Nothing, Array.CreateInstance(kv.Key.FieldType.GetElementType(), kv.Value))
        Next
    End Sub

    ''' <summary>Answers the settings dialog with OK (the date box first set to Datum, if given) and the preview
    ''' by printing its document through a PreviewPrintController: the pages printed until HasMorePages
    ''' ends (-1 if it never ends), and to Bilder, if given, the pages as the preview drew them.</summary>
    Public Sub Druck_zaehlen(ByVal Ergebnis As Action(Of Integer), Optional ByVal Datum As String = Nothing, Optional ByVal Bilder As Action(Of PreviewPageInfo()) = Nothing)
        ' Callers call this before clicking PicBox_Print, so the answers for the settings dialog
        ' and the preview are in place when those windows appear. If no preview is shown, Ergebnis
        ' is never called, and the caller's own starting value stays (0 in Drucken_pruefen).
        Im("F_Print_Main", Sub(d)
                                If Datum IsNot Nothing Then CType(Feld(d, "TextDatum"), TextBox).Text = Datum
                                Klick(Feld(d, "Button_OK"))
                            End Sub)
        Im("PrintPreviewDialog", Sub(d)
                                          ' n counts PrintPage events. Ende holds whether the most
                                          ' recent page said it was the last.
                                          Dim n = 0, Ende = False
                                          Dim Dok = CType(d, PrintPreviewDialog).Document
                                          AddHandler Dok.PrintPage, Sub(s, e)
                                                                        n += 1
                                                                        ' Overwritten on every page, so after Print it
                                                                        ' reflects only the final page. Two pages where the
                                                                        ' second sets HasMorePages to False give Ende = True
                                                                        ' and n = 2. A document that prints no page leaves
                                                                        ' Ende False, and the result is -1.
                                                                        Ende = Not e.HasMorePages
                                                                    End Sub
                                          ' A PreviewPrintController renders each page into an
                                          ' image instead of sending it to a printer. No printer
                                          ' is needed, and the pages stay available for Bilder
                                          ' afterwards.
                                          Dim Vorschau As New PreviewPrintController()
                                          Dok.PrintController = Vorschau
                                          Try
                                              ' Print runs the document's whole page loop
                                              ' synchronously. When it returns, n and Ende are
                                              ' final.
                                              Dok.Print()
                                          Finally
                                              ' Closed in Finally, so an exception during printing
                                              ' still closes the preview instead of leaving it
                                              ' open over the next steps.
                                              d.Close()
                                          End Try
                                          ' Reported only after the dialog is closed. A caller
                                          ' asserting on the count does so with the preview
                                          ' already gone.
                                          Ergebnis(If(Ende, n, -1))
                                          ' GetPreviewPageInfo is read after Print has finished,
                                          ' when every page the preview drew is present.
                                          If Bilder IsNot Nothing Then Bilder(Vorschau.GetPreviewPageInfo())
                                      End Sub)
    End Sub

End Module

' 012 SELMEVO: the lab test evaluation window F_VA_main_, opened as F_AD_Main opens it, one test
' per evaluation type with raw data made here, then the error paths.
Public Class SelmevoTests

    Implements IDisposable

    ''' <summary>
    ''' The test runner creates a new instance for each Fact. Every test therefore starts from its
    ''' own temp folder, configuration files and reset globals.
    ''' </summary>
    Sub New()
        Einrichten()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes the whole temp tree, including the project and any material database a test
        ' copied in.
        Directory.Delete(Basis, True)
    End Sub

    ''' <summary>A raw data file of the lab machine in the temp folder: a title line, then tab rows.</summary>
    Private Shared Function Messdatei(ByVal Name As String, ByVal Zeilen As IEnumerable(Of Double()), Optional ByVal Spalten As String = "t N T F rad1 rad2 vert1 vert2") As String
        ' Raw data files go into "daten", beside but outside the project, as the file dialog picks
        ' them by full path.
        Dim Pfad = Basis & "daten/" & Name
        Using w As New StreamWriter(Pfad)
            ' The header names the columns, tab-separated like the rows. The default names match
            ' the mapping rows written in Einrichten.
            w.WriteLine(Spalten.Replace(" ", vbTab))
            For Each z In Zeilen
                ' "0.######" with the invariant culture writes a point as the decimal separator,
                ' up to six decimals and no trailing zeros. For example, 0.0025 gives "0.0025",
                ' 2900 gives "2900", and 1/3 gives "0.333333". The file reads the same whatever
                ' the machine's culture is.
                w.WriteLine(String.Join(vbTab, z.Select(Function(v) v.ToString("0.######", CultureInfo.InvariantCulture))))
            Next
        End Using
        ' Returns the full path. Einlesen types it into the file dialog as is.
        Return Pfad
    End Function

    ''' <summary>Load cycles 1..n of f Hz with Proben samples each: t, N, then Werte(N, phase).</summary>
    Private Shared Iterator Function Zyklen(ByVal n As Integer, ByVal Proben As Integer, ByVal f As Double, ByVal Werte As Func(Of Integer, Double, Double())) As IEnumerable(Of Double())
        For N_ = 1 To n
            For j = 0 To Proben - 1
                ' Sample j of cycle N_ gets time ((N_ - 1)·Proben + j) / (Proben·f) and phase
                ' 2πj/Proben. At 40 samples and 10 Hz, the spacing is 1/400 = 0.0025 s, and the
                ' first row (N_ = 1, j = 0) is at t = 0. Werte returns the remaining columns,
                ' which are concatenated after t and N.
                Yield {((N_ - 1) * Proben + j) / (Proben * f), N_}.Concat(Werte(N_, 2 * Math.PI * j / Proben)).ToArray()
            Next
        Next
    End Function

    ' 10 Hz: F = 1500 + 1400 cos, s(h) in phase 0.35 and s(v) in phase 0.45 behind it. Stiffness:
    ' 110 cycles of 40 samples, E = 5000 N/mm² in the indirect tensile test. Fatigue: 1000 cycles of
    ' 20 with E(N) = 6000 (1 - 0.6 (N / 1000)³), so the energy ratio N·E(N) is a quartic with its
    ' maximum at N = 1000 · 2.4^(-1/3) = 747.
    Private Shared Function Sinusversuch(Optional ByVal Ermuedung As Boolean = False) As String
        ' Stiffness: 110 cycles of 40 samples, which is the 4400 raw rows the stiffness test
        ' asserts. Fatigue: 1000 cycles of 20 samples, or 20000 rows.
        Return Messdatei(If(Ermuedung, "Erm.TXT", "SZSV.TXT"), Zyklen(If(Ermuedung, 1000, 110), If(Ermuedung, 20, 40), 10,
                         Function(N, w)
                             ' The horizontal deformation amplitude is inversely proportional to
                             ' E. The stiffness value 0.001335 and the fatigue start value
                             ' 0.0011125 stand in the ratio 6000 : 5000. In fatigue it grows as
                             ' E(N) falls: from about 0.0011125 at N = 1 to 0.0011125 / 0.4 ≈
                             ' 0.00278 at N = 1000.
                             Dim s = If(Ermuedung, 0.0011125 / (1 - 0.6 * (N / 1000.0) ^ 3), 0.001335) * (1 + Math.Cos(w - 0.35))
                             ' Vertical deformation oscillates by ±0.01 around 0.02, which is 0.02
                             ' from peak to peak, lagging F by 0.45 rad.
                             Dim v = 0.02 + 0.01 * Math.Cos(w - 0.45)
                             ' T = 20 and F from 100 to 2900, so ΔF = 2800, the value asserted as
                             ' result 8. Both radial and both vertical channels get the same
                             ' signal, so averaging them does not change it.
                             Return {20, 1500 + 1400 * Math.Cos(w), s, s, v, v}
                         End Function))
    End Function

    ' Impulse load 1 Hz up to 1000 N, permanent deformation 0.1 N^0.3 (its zero 0.09 in the first
    ' cycle) plus 0.1 mm elastic under full load.
    Private Shared Function Impulsversuch() As String
        ' 2500 cycles of 8 samples at 1 Hz, or 20000 rows 0.125 s apart.
        Return Messdatei("zSEV.TXT", Zyklen(2500, 8, 1, Function(N, w)
                                                           ' 500·(1 - cos w) is 0 at w = 0 and 1000 at w = π.
                                                           ' Max holds the unloaded samples at 5 N. With 8
                                                           ' samples, the steps are π/4: j = 0 gives 5, j = 1
                                                           ' gives about 146.4, and j = 4 gives 1000.
                                                           Dim F = Math.Max(5, 500 * (1 - Math.Cos(w)))
                                                           ' The special case hits only one sample: in cycle 1,
                                                           ' just j = 1 (w ≈ 0.785) lies between 0 and 1, as j
                                                           ' = 2 already gives w ≈ 1.571. That sample alone
                                                           ' reads 0.09. Every other sample is 0.1·N^0.3 plus
                                                           ' F/10000 of elastic deformation, 0.1 mm at 1000 N.
                                                           Dim v = If(N = 1 And w > 0 And w < 1, 0.09, 0.1 * N ^ 0.3 + F / 10000)
                                                           ' T = 50. The radial channels are zero because only
                                                           ' the vertical deformation matters for this test.
                                                           Return {50, F, 0, 0, v, v}
                                                       End Function))
    End Function

    ' Cooling from 20 °C by 0.25 K/min, cryogenic stress 0.0005 (T - 20)² on 50 × 50 mm until the
    ' failure at Tbruch, then 25 N left.
    Private Shared Function Abkuehlversuch(ByVal Tbruch As Double) As String
        ' The row count is 4 per kelvin down to Tbruch plus 12. For Tbruch = -24, that is 44·4 +
        ' 12 = 188 rows, i = 0 to 187, one per minute. T reaches -24 at i = 176. The force is
        ' 0.0005·(20 - T)²·2500, which is 2420 N at -24 °C, or 0.968 N/mm² on 2500 mm². The 11
        ' rows after failure read 25 N. The file name takes Tbruch as text, for example
        ' "TSRST-24.TXT".
        Return Messdatei("TSRST" & Tbruch & ".TXT", Enumerable.Range(0, CInt((20 - Tbruch) * 4) + 12).Select(
                         Function(i) New Double() {60 * i, 1, 20 - 0.25 * i, If(20 - 0.25 * i >= Tbruch, 0.0005 * (0.25 * i) ^ 2 * 2500, 25), 0, 0, 0, 0}))
    End Function

    ' Tensile test: F rises to beta · 2500 mm² in 100 steps, then falls to 0 in 5.
    Private Shared Function Zugversuch(ByVal beta As Double) As String
        ' F rises by beta·25 N per step to beta·2500 at i = 100, then falls by fifths to 0 at i =
        ' 105. The maximum stress over 2500 mm² is therefore beta itself: beta = 3 gives 7500 N
        ' and 3.0 N/mm². Time advances 0.1 s per row from 0.
        Return Messdatei("UTST" & beta & ".TXT", Enumerable.Range(1, 105).Select(
                         Function(i) New Double() {0.1 * (i - 1), 1, 20, beta * 2500 * If(i <= 100, i / 100, (105 - i) / 5), 0, 0, 0.01, 0.01}))
    End Function

    ''' <summary>Opens F_VA_main_ through SELMEVO_Start as F_AD_Main does, runs Schritte in it and
    ''' closes it through its back button.</summary>
    Private Sub Im_Fenster(ByVal Schritte As Action(Of Form))
        ' The answer for F_VA_main_ is registered before SELMEVO_Start opens it. The back button
        ' is clicked in Finally, so a failed assertion inside Schritte still closes the window and
        ' lets the start call return.
        Starten(Sub()
                       Im("F_VA_main_", Sub(f)
                                                 Try
                                                     Schritte(f)
                                                 Finally
                                                     Klick(Feld(f, "PicBox_Back"))
                                                 End Try
                                             End Sub)
                       ' Started through SELMEVO_main, as the main program does, so the window
                       ' gets the same setup it has in use.
                       SELMEVO.SELMEVO_main.SELMEVO_Start()
                   End Sub)
    End Sub

    Private Shared Sub Neue_Serie(ByVal f As Form, ByVal Name As String, ByVal Auswahl As Integer)
        ' Prepared before PicBox_New is clicked, since that click opens the new series dialog.
        ' Auswahl is the index in its evaluation type list.
        Im("F_VA_AWG_TP_neu_", Sub(d)
                                        CType(Feld(d, "VA_AWG_txt"), TextBox).Text = Name
                                        CType(Feld(d, "VA_AWG_VAusw_combo"), ComboBox).SelectedIndex = Auswahl
                                        Klick(Feld(d, "Button_speichern"))
                                    End Sub)
        Klick(Feld(f, "PicBox_New"))
        ' VA_AWG_config(0, 0) holds the name of the current series, so this confirms the new
        ' series became the one the window works on.
        Assert.Equal(Name, CStr(VA_AWG_config(0, 0)))
    End Sub

    ' A series made by an earlier version: its .AWC with method, test and geometry.
    Private Shared Sub Serie_oeffnen(ByVal f As Form, ByVal Name As String, Optional ByVal Verf As Integer = 0, Optional ByVal Art As Integer = 0)
        ' With Verf 0, nothing is written, and an existing series, such as one saved earlier in
        ' the same test, is opened as it is. With Verf > 0, an .AWC is written first with the
        ' given method and test indices, cylindrical geometry and the configuration Probe.
        If Verf > 0 Then
            Directory.CreateDirectory(Prog_Projekt_Pfad & "Versuche/" & Name)
            Dim d = New String("-"c, 113)
            ' The dash lines frame the title, and each choice is stored as a text line followed by
            ' its "Index :" line. Verf and Art are what the window reads back as the method and
            ' the test type.
            File.WriteAllLines(Prog_Projekt_Pfad & "Versuche/" & Name & "/" & Name & ".AWC", {d, "Auswertungsserie: " & Name, d, "Versuchsauswahl :x", "Index :" & Verf,
                               "Versuchsart :x", "Index :" & Art, "PK Geometrie :zylindrisch", "Index :1", "PM Konfiguration :Probe", "Index :1", d, "VA Status :0"})
        End If
        ' The list's answer must be in place before PicBox_open shows the list.
        Serie_waehlen(Name)
        Klick(Feld(f, "PicBox_open"))
        ' Confirms the opened series became the current one.
        Assert.Equal(Name, CStr(VA_AWG_config(0, 0)))
    End Sub

    ' the series list's open button in the row of Name
    Private Shared Sub Serie_waehlen(ByVal Name As String)
        Im("F_VA_AWG_open_", Sub(d)
                                      Dim g As DataGridView = Feld(d, "DataGrid_Datei")
                                      ' The row is found by the name in column 0. If no row has
                                      ' it, First throws and the test fails at this point.
                                      Dim i = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = Name).Index
                                      ' OnCellContentClick is protected, so it is called through
                                      ' reflection. It raises the same CellContentClick event a
                                      ' click on the button in column 4 of row i would raise,
                                      ' without any mouse input.
                                      GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(4, i)})
                                  End Sub)
    End Sub

    ' Clicks Knopf, picks Datei in the file dialog and enters the specimen and test data, one value
    ' per row of the data dialog (";"-separated, empty rows left as they are).
    Private Shared Sub Einlesen(ByVal f As Form, ByVal Knopf As String, ByVal Datei As String, ByVal Werte As String, Optional ByVal Fertig As String = "Button_OK")
        ' Answers the file dialog. The first visible editable combo box is its file name box, and
        ' the full path typed there picks the file wherever the dialog starts.
        Im("DialogForm", Sub(d)
                                  Alle(Of ComboBox)(d).First(Function(c) c.Visible And c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = Datei
                                  ' The open button is found by caption, in English or German,
                                  ' with the accelerator "&" removed. This works whichever UI
                                  ' language the file dialog uses.
                                  Klick(Alle(Of Button)(d).First(Function(b) b.Visible And {"Open", "Öffnen"}.Contains(b.Text.Replace("&", ""))))
                              End Sub)
        ' The data dialog follows the file dialog. Each entry of Werte goes to column 1 of the row
        ' with the same index.
        Im("F_VA_MWD_Daten_aus_txt_", Sub(d)
                                               Dim g As DataGridView = Feld(d, "DataGrid_MWD")
                                               ' For example, "PK1;;60;150;2,4;10;20;98;102" sets
                                               ' row 0 to "PK1", leaves row 1 as the dialog filled
                                               ' it, and sets rows 2 to 8. Decimal values use a
                                               ' comma, as typed in the dialog. The last two
                                               ' entries give the load cycle range, here 98 to 102.
                                               Dim w = Werte.Split(";"c)
                                               For i = 0 To w.Length - 1
                                                   If w(i) <> "" Then g.Rows(i).Cells(1).Value = w(i)
                                               Next
                                               ' Fertig is "Button_OK" for a single test. The
                                               ' cyclic shear test uses "Button_Serie" to evaluate
                                               ' a whole series file.
                                               Klick(Feld(d, Fertig))
                                           End Sub)
        ' Clicking the window's button starts the chain: file dialog, then data dialog. Both
        ' answers must already be registered.
        Klick(Feld(f, Knopf))
    End Sub

    ' Read out, sine regression, evaluation: the steps after a file is read.
    Private Shared Sub Auswerten(ByVal f As Form)
        ' Read out first, since regression and evaluation need the prepared data.
        Klick(Feld(f, "StB_Button_DatenAuslesen"))
        ' Registered before the regression click, which opens the regression parameter dialog. It
        ' is answered with its defaults.
        Im("F_VA_RegPara_", Sub(d) Klick(Feld(d, "Button_OK")))
        Klick(Feld(f, "StB_Button_Regression"))
        Klick(Feld(f, "StB_Button_Auswertung_VD"))
    End Sub

    ' the evaluation's view, its values taken into the summary, back to the test data
    Private Shared Sub Uebernehmen(ByVal f As Form)
        ' The three clicks must come in this order: the evaluation's view, the summary update,
        ' then back to the test data. A following Einlesen then finds the data tab again.
        Klick(Feld(f, "Button2"))
        Klick(Feld(f, "StB_Button_Daten_uebernehmen"))
        Klick(Feld(f, "Button1"))
    End Sub

    Private Shared Function Alle(Of T As Control)(ByVal c As Control) As List(Of T)
        ' Depth-first over the whole control tree. Direct children of type T come first, then
        ' those of each child in turn. Controls nested in panels or group boxes of a dialog are
        ' also found.
        Dim r = c.Controls.OfType(Of T).ToList()
        For Each k As Control In c.Controls
            r.AddRange(Alle(Of T)(k))
        Next
        Return r
    End Function

    Private Shared Function Zelle(ByVal f As Form, ByVal Tabelle As String, ByVal Zeile As Integer, Optional ByVal Spalte As Integer = 1) As Double
        ' Reads a shown grid cell and converts it through Func_2.Str2Val, so assertions compare
        ' numbers and not the grid's text. Spalte 1 is the value column of the result grids.
        Return Func_2.Str2Val(CType(Feld(f, Tabelle), DataGridView).Rows(Zeile).Cells(Spalte).Value)
    End Function

    ' result list entry n (1-based) of the evaluation
    Private Shared Function Erg(ByVal f As Form, ByVal n As Integer) As Double
        ' The 1-based entry n is in row n - 1. For example, Erg(f, 19) reads row 18.
        Return Zelle(f, "VA_AWT_DataGrid_Erg", n - 1)
    End Function

    Private Shared Sub Drucken_pruefen(ByVal f As Form, ByVal Seiten As Integer)
        ' Stays 0 if no preview appears. It becomes -1 if the page loop never ended, so both cases
        ' fail an assertion on the expected page count.
        Dim n = 0
        Druck_zaehlen(Sub(x) n = x)
        Klick(Feld(f, "PicBox_Print"))
        Assert.Equal(Seiten, n)
    End Sub

    ' the test machine configuration chosen in its dialog
    Private Shared Sub Pruefmaschine(ByVal f As Form, ByVal Nr As Integer)
        ' Nr indexes the configuration names in file order: 0 is Probe and 1 is zyklSV, as
        ' Einrichten wrote them.
        Im("F_VA_PMConfig_", Sub(d)
                                      CType(Feld(d, "Combo_PM_Bez"), ComboBox).SelectedIndex = Nr
                                      Klick(Feld(d, "Button_OK"))
                                  End Sub)
        Klick(Feld(f, "PicBox_PMConfig"))
    End Sub

    ' three TSRST specimens failing at -24, -25 and -26 °C, and the fit of their cryogenic stress
    Private Shared Sub TSRST_Serie(ByVal f As Form, ByVal Name As String)
        ' Index 2 of the evaluation type list is the one whose data tab has the AbkV buttons used
        ' below.
        Neue_Serie(f, Name, 2)
        For k = 1 To 3
            ' k = 1, 2, 3 give failure temperatures -24, -25 and -26 °C. The specimen rows take
            ' the names T1 to T3 and a 50 × 50 cross section.
            Einlesen(f, "StB_Button_DatenEinlesen_AbkV", Abkuehlversuch(-23 - k), "T" & k & ";;160;50;50;2,4")
            ' Row 7 of the specimen result grid is the failure temperature. It must equal Tbruch
            ' to zero decimals.
            Assert.Equal(-23 - k, Zelle(f, "VA_DataGrid_AbkV_Erg", 7), 0)
            ' Taking over a specimen stores its .EVD in the series folder, which is checked next.
            Klick(Feld(f, "StB_Button_DatenUebernehmen_AbkV"))
            Assert.True(File.Exists(Prog_Projekt_Pfad & "Versuche/" & Name & "/T" & k & ".EVD"))
        Next
        ' Column 1 of row 0 of the summary counts its results, three after three specimens.
        Assert.Equal(3, CInt(VA_AWG_ZF_Erg(0, 1)))
        ' Button4 leads to the TSRST evaluation. Its regression dialog is answered before the
        ' parameter button opens it, and the save writes the .AVP checked later.
        Klick(Feld(f, "Button4"))
        Klick(Feld(f, "StB_Button_TSRST_Daten"))
        Im("F_VA_TSRST_RegPara_", Sub(d) Klick(Feld(d, "Button_OK")))
        Klick(Feld(f, "StB_Button_TSRST_Para_bestimmen"))
        Klick(Feld(f, "PicBox_Save"))
    End Sub

    <Fact>
    Public Sub Stiffness_series_gives_the_modulus_saves_reopens_and_prints()
        Dim Datei = Sinusversuch()
        Im_Fenster(Sub(f)
                       ' Probe is the first configuration in the global file, so it is the one
                       ' shown when the window opens.
                       Assert.Equal("Probe", CType(Feld(f, "Main_txt_PM"), TextBox).Text)
                       ' Index 1 of the evaluation type list. The assertion reads 1 back from
                       ' VA_AWG_config(1, 2).
                       Neue_Serie(f, "SZSV26", 1)
                       Assert.Equal(1, CInt(VA_AWG_config(1, 2)))
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "PK1;;60;150;2,4;10;20;98;102")
                       ' 110 cycles of 40 samples give 4400 raw rows.
                       Assert.Equal(4400, CInt(VA_MWD_Rohdaten(0, 0)))
                       Auswerten(f)
                       ' The range 98 to 102 entered in the data dialog covers 5 cycles, so 5·40 =
                       ' 200 prepared rows.
                       Assert.Equal(200, CInt(VA_MWD_Daten(0, 0)))
                       ' Result 8 is ΔF: 2900 - 100 = 2800 N.
                       Assert.Equal(2800, Erg(f, 8), 0)
                       Dim E = Erg(f, 19)
                       ' The modulus from the regression must lie within 1 % of the 5000 N/mm² the
                       ' raw data were built for.
                       Assert.InRange(E, 4950, 5050)
                       ' Result 22 is the phase lag of the horizontal deformation behind F, 0.35
                       ' rad in the data.
                       Assert.Equal(0.35, Erg(f, 22), 2)
                       Uebernehmen(f)
                       Klick(Feld(f, "PicBox_Save"))
                       Assert.Contains("PK1", File.ReadAllText(Prog_Projekt_Pfad & "Versuche/SZSV26/SZSV26.AZF"))
                       ' The summary is replaced by an empty array, so the reopened values can
                       ' only come from the saved .AZF.
                       VA_AWG_ZF_Erg = New Object(2, 2) {}   ' so what is opened comes from the file
                       Serie_oeffnen(f, "SZSV26")
                       Assert.Equal(1, CInt(VA_AWG_ZF_Erg(0, 1)))
                       ' The modulus survives the save and reopen. The first result sits in row 3
                       ' of the summary, column 19.
                       Assert.Equal(E, Func_2.Str2Val(VA_AWG_ZF_Erg(3, 19)))
                       ' A series with one result prints two pages.
                       Drucken_pruefen(f, 2)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Fatigue_test_finds_the_macro_crack_at_the_maximum_of_the_energy_ratio()
        Dim Datei = Sinusversuch(True)
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "SZSV24", 0)
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "E1;;60;150;2,4;10;20;98;102")
                       Auswerten(f)
                       ' Result 19 is the initial modulus, 6000 N/mm² in the data, accepted within
                       ' 1 %.
                       Assert.InRange(Erg(f, 19), 5940, 6060)
                       ' N·E(N) = 6000·(N - 0.6·N⁴/10⁹) has its maximum where 1 - 2.4·N³/10⁹ = 0,
                       ' so N = 1000/2.4^(1/3) ≈ 747. The window 740 to 754 allows for the
                       ' 20-sample resolution.
                       Assert.InRange(Erg(f, 23), 740, 754)
                       ' The energy ratio curve is written next to the series as
                       ' <specimen>_ER.txt.
                       Assert.True(File.Exists(Prog_Projekt_Pfad & "Versuche/SZSV24/E1_ER.txt"))
                   End Sub)
    End Sub

    ' the template's example material database in the project
    Private Shared Sub Beispiel_Datenbank()
        ' Only the example database Beispiel is copied. The material tests need it, and the others
        ' run without any.
        Directory.CreateDirectory(Prog_Projekt_Pfad & "Material/Beispiel")
        For Each d In Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt", "Material", "Beispiel"))
            File.Copy(d, Prog_Projekt_Pfad & "Material/Beispiel/" & Path.GetFileName(d))
        Next
    End Sub

    ' the limit modulus of all results with the log fit, without the temperature and frequency
    ' check
    Private Shared Sub Grenzmodul_log(ByVal f As Form)
        ' Button4 leads to the limit modulus evaluation. The check box must be cleared before the
        ' data button, so the data are taken without the temperature and frequency check.
        Klick(Feld(f, "Button4"))
        CType(Feld(f, "StB_Check_Tuf_TP"), CheckBox).Checked = False
        Klick(Feld(f, "StB_Button_GM_Daten"))
        ' Index 1 of the regression type combo is the log fit.
        Im("F_VA_GM_RegPara_", Sub(d)
                                    CType(Feld(d, "VA_combo_GM"), ComboBox).SelectedIndex = 1
                                    Klick(Feld(d, "Button_OK"))
                                End Sub)
        Klick(Feld(f, "StB_Button_GM_bestimmen"))
    End Sub

    ' Takes the fitted master curve into a new material of the example database whose code is
    ' switched to FSS in the parameter dialog.
    Private Shared Sub Als_FSS_Material_uebernehmen(ByVal f As Form, ByVal Name As String)
        ' Index 0 of the material choice makes a new material. Its name dialog follows, then the
        ' parameter dialog, where the code is set to FSS. All three answers are registered before
        ' the take-over click opens the first dialog.
        Im("F_MDB_Mat_neu_VA_", Sub(d)
                                     CType(Feld(d, "Combo_Mat_Auswahl"), ComboBox).SelectedIndex = 0
                                     Klick(Feld(d, "Button_OK"))
                                 End Sub)
        Im("F_MDB_Material_neu_", Sub(d)
                                       CType(Feld(d, "TextBox_MatBez"), TextBox).Text = Name
                                       Klick(Feld(d, "Button_OK"))
                                   End Sub)
        Im("F_MDB_Material_Para_", Sub(d)
                                        CType(Feld(d, "MDB_combo_MatK"), ComboBox).SelectedItem = "FSS"
                                        Klick(Feld(d, "Button_OK"))
                                    End Sub)
        Klick(Feld(f, "StB_Button_HK_Para_uebernehmen"))
    End Sub

    ' twelve summary results on a sigmoid master curve, its limit modulus and its master curve determined
    Private Shared Sub Masterkurve(ByVal f As Form, ByVal Name As String)
        ' Index 1 gives the summary layout with 22 columns used below.
        Neue_Serie(f, Name, 1)
        ' twelve results as Daten übernehmen adds them: E(T, f) on a sigmoid of the reduced frequency
        Dim Daten = GetType(SELMEVO.SELMEVO_main).Assembly.GetType("SELMEVO.SELMEVO_Daten")
        For Each T In {-10, 0, 10, 20, 30, 40}
            For Each fr In {1.0, 10.0}
                ' Reduced frequency with reference 293.15 K (20 °C) and 8000 as the temperature
                ' constant over ln 10. At 20 °C and 10 Hz, x = 1. At -10 °C and 1 Hz,
                ' 8000·(1/263.15 - 1/293.15)/ln 10 ≈ 1.351.
                Dim x = Math.Log10(fr) + 8000 * (1 / (T + 273.15) - 1 / 293.15) / Math.Log(10)
                ' A sigmoid up to 30000. At x = 1: 30000/(1 + e^-0.8) ≈ 20700 N/mm².
                Dim E = 30000 / (1 + Math.Exp(-1.1 * x + 0.3))
                ' Index 0 holds 22, the highest column index. Column 1 is the name, for example
                ' "P-10_1", columns 2 and 3 are T and f, column 7 is the cycle range, and column
                ' 19 is the rounded modulus.
                Dim d(22) As Object
                d(0) = 22 : d(1) = "P" & T & "_" & fr : d(2) = CDbl(T) : d(3) = fr : d(7) = "98-102"
                ' The phase is 1.2·(1 - E/30000), which falls linearly to zero at E = 30000. The
                ' limit modulus fit must therefore give about 30000, as asserted below. For
                ' example, E ≈ 20700 gives a phase of about 0.372.
                d(18) = 0.1 : d(19) = Math.Round(E) : d(22) = 1.2 * (1 - E / 30000)
                Daten.GetMethod("VA_AWG_ZF_hinzufuegen").Invoke(Nothing, {d})
            Next
        Next
        ' Refreshes the window's summary table, so the limit modulus step reads the twelve added
        ' rows.
        Daten.GetMethod("VA_AWG_ZF_Ansicht").Invoke(Nothing, {0, -1, f})
        Klick(Feld(f, "Button4"))
        CType(Feld(f, "StB_Check_Tuf_TP"), CheckBox).Checked = False
        Klick(Feld(f, "StB_Button_GM_Daten"))
        ' The regression dialog keeps its default fit here, unlike the log fit chosen in
        ' Grenzmodul_log.
        Im("F_VA_GM_RegPara_", Sub(d) Klick(Feld(d, "Button_OK")))
        Klick(Feld(f, "StB_Button_GM_bestimmen"))
        ' Row 1 of the limit modulus grid must come within 1 % of the 30000 at which the phase
        ' reaches zero.
        Assert.InRange(Zelle(f, "VA_AWT_DataGrid_GrenzM_Para", 1), 29700, 30300)
        ' Button5 leads to the master curve. Its parameter dialog is answered before the data
        ' button and the determination.
        Klick(Feld(f, "Button5"))
        Klick(Feld(f, "StB_Button_HK_Daten"))
        Im("F_VA_HK_Para_", Sub(d) Klick(Feld(d, "Button_OK")))
        Klick(Feld(f, "StB_Button_HK_bestimmen"))
    End Sub

    <Fact>
    Public Sub Master_curve_of_the_summary_gives_the_sigmoid_it_was_made_from()
        Im_Fenster(Sub(f)
                       Masterkurve(f, "SZSVHK")
                       ' Rows 3, 4 and 5 of the master curve parameters must give back the 8000,
                       ' -1.1 and 0.3 used to build the data.
                       Assert.Equal(8000, Zelle(f, "VA_AWT_DataGrid_MasterE_Para", 3), 0)
                       Assert.Equal(-1.1, Zelle(f, "VA_AWT_DataGrid_MasterE_Para", 4), 2)
                       Assert.Equal(0.3, Zelle(f, "VA_AWT_DataGrid_MasterE_Para", 5), 2)
                       ' Determining the master curve stores the .HKB in the series folder.
                       Assert.True(File.Exists(Prog_Projekt_Pfad & "Versuche/SZSVHK/SZSVHK.HKB"))
                   End Sub)
    End Sub

    ' A new material whose type is switched in the parameter dialog to one the master curve does not
    ' fit is not added: the database keeps its materials and gets no empty row.
    <Fact>
    Public Sub Master_curve_is_not_taken_into_a_new_material_switched_to_another_type()
        Beispiel_Datenbank()
        ' MDB_oeffnen fills these arrays by reference. Steif(0, 0) is the value compared before
        ' and after.
        Dim Steif(,) As Object = Nothing, Erm(,) As Object = Nothing, Kaelte(,) As Object = Nothing, Kosten(,) As Object = Nothing, Prob(,) As Object = Nothing, Fe As Integer
        ' Read before the window runs, as the count to compare against.
        AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, "Beispiel", Steif, Erm, Kaelte, Kosten, Prob, Fe)
        Dim Anzahl = CInt(Steif(0, 0))
        Im_Fenster(Sub(f)
                       Masterkurve(f, "SZSVMAT")
                       Als_FSS_Material_uebernehmen(f, "NEU1")
                   End Sub)
        ' Read again after the window has closed. The count must not have changed, so no material
        ' and no empty row were added.
        AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, "Beispiel", Steif, Erm, Kaelte, Kosten, Prob, Fe)
        Assert.Equal(Anzahl, CInt(Steif(0, 0)))
    End Sub

    ' A phase lag whose log fit never reaches zero, 0.1 + 0.05 (lg E - 4)², has no E_max: the
    ' parabola is still determined and shown.
    <Fact>
    Public Sub Limit_modulus_log_fit_without_a_zero_phase_is_still_shown()
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "SZSVGM", 1)
                       Dim Daten = GetType(SELMEVO.SELMEVO_main).Assembly.GetType("SELMEVO.SELMEVO_Daten")
                       For k = 0 To 11
                           ' Twelve moduli spaced evenly in lg E from 1000 (k = 0) to 100000 (k =
                           ' 11).
                           Dim E = 10 ^ (3 + 2 * k / 11)
                           Dim d(22) As Object
                           d(0) = 22 : d(1) = "P" & k : d(2) = 20.0 : d(3) = 10.0 : d(7) = "98-102"
                           ' lg E - 4 runs from -1 to 1, so the phase runs from 0.15 down to 0.1
                           ' at E = 10⁴ and back. It never reaches zero.
                           d(18) = 0.1 : d(19) = Math.Round(E) : d(22) = 0.1 + 0.05 * (Math.Log10(E) - 4) ^ 2
                           Daten.GetMethod("VA_AWG_ZF_hinzufuegen").Invoke(Nothing, {d})
                       Next
                       Daten.GetMethod("VA_AWG_ZF_Ansicht").Invoke(Nothing, {0, -1, f})
                       Grenzmodul_log(f)
                       ' Row 2 of the limit modulus grid must give back the quadratic coefficient
                       ' 0.05 of the phase over lg E.
                       Assert.Equal(0.05, Zelle(f, "VA_AWT_DataGrid_GrenzM_Para", 2), 2)
                       Assert.Equal(1.0, Zelle(f, "VA_AWT_DataGrid_GrenzM_Para", 5), 2)
                   End Sub)
    End Sub

    <Fact>
    Public Sub TSRST_series_gives_failure_temperatures_and_the_cryogenic_stress_function()
        Im_Fenster(Sub(f)
                       TSRST_Serie(f, "TSRST1")
                       ' sigma(T) = 0.0005 T² - 0.02 T + 0.2
                       Assert.Equal(0.0005, Zelle(f, "VA_AWT_DataGrid_TSRST_Para", 2), 5)
                       Assert.Equal(-0.02, Zelle(f, "VA_AWT_DataGrid_TSRST_Para", 3), 4)
                       Assert.Equal(0.2, Zelle(f, "VA_AWT_DataGrid_TSRST_Para", 4), 2)
                       ' The saved series writes its .AVP. The printed report of the TSRST
                       ' evaluation has two pages.
                       Assert.True(File.Exists(Prog_Projekt_Pfad & "Versuche/TSRST1/TSRST1.AVP"))
                       Drucken_pruefen(f, 2)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UTST_series_gives_tensile_strength_and_its_reserve_over_a_TSRST_series()
        Im_Fenster(Sub(f)
                       ' The tensile series needs a TSRST series in the project for its reserve,
                       ' so one is made first in the same window.
                       TSRST_Serie(f, "TSRST1")
                       Neue_Serie(f, "UTST1", 3)
                       ' (temperature, beta) pairs. Each beta is the tensile strength in N/mm² of
                       ' that specimen, and the temperature is the last data dialog entry.
                       For Each x In {(20, 1.5), (5, 3.0), (-10, 4.5), (-25, 5.0)}
                           Einlesen(f, "StB_Button_DatenEinlesen_AbkV", Zugversuch(x.Item2), "Z;;160;50;50;2,4;" & x.Item1)
                           Klick(Feld(f, "StB_Button_DatenUebernehmen_AbkV"))
                       Next
                       ' Four specimens give four summary results.
                       Assert.Equal(4, CInt(VA_AWG_ZF_Erg(0, 1)))
                       ' Results start at row 3, so row 4 is the second specimen: beta 3.0 at 5
                       ' °C, read from column 9.
                       Assert.Equal(3.0, Func_2.Str2Val(VA_AWG_ZF_Erg(4, 9)), 2)
                       ' Button3 leads to the tensile strength fit. Determining it writes the .ZFP
                       ' checked next.
                       Klick(Feld(f, "Button3"))
                       Klick(Feld(f, "StB_Button_TSRST_Daten"))
                       Klick(Feld(f, "StB_Button_TSRST_Para_bestimmen"))
                       Assert.True(File.Exists(Prog_Projekt_Pfad & "Versuche/UTST1/UTST1.ZFP"))
                       Klick(Feld(f, "Button4"))
                       ' The list answer is registered before the load button, which opens the
                       ' series list to pick TSRST1.
                       Serie_waehlen("TSRST1")
                       Klick(Feld(f, "StB_Button_UTST_ZugFR_AbkVladen"))
                       Assert.Equal("TSRST1", CType(Feld(f, "StB_TextBox_UTST_ZugFR_AbkV"), TextBox).Text)
                       Klick(Feld(f, "StB_Button_UTST_ZugFR_bestimmen"))
                       ' Row 0 of the tensile reserve grid must lie within 4.9 to 5.1.
                       Assert.InRange(Zelle(f, "VA_AWT_DataGrid_UTST_ZugFR", 0), 4.9, 5.1)
                       Klick(Feld(f, "PicBox_Save"))
                       Drucken_pruefen(f, 2)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Cyclic_shear_bond_evaluates_a_single_test_and_a_whole_series_file()
        ' three blocks of 30 cycles at 20, 10 and 0 °C with ΔF 2000, 3000 and 4000 N
        Dim Serie = Messdatei("ZSV.TXT", Enumerable.Range(0, 3).SelectMany(Function(b) Zyklen(30, 40, 10, Function(N, w) {20 - 10 * b, (1000 + 500 * b) * (1 + Math.Cos(w)), 0.001, 0.001, 0.02 + 0.01 * Math.Cos(w - 0.3), 0.02 + 0.01 * Math.Cos(w - 0.3), 10, 300}).
                                             Select(Function(z) z.Select(Function(v, k) If(k = 0, v + 3 * b, If(k = 1, v + 30 * b, v))).ToArray())), "t N T F rad1 rad2 vert1 vert2 f p")
        Dim Datei = Sinusversuch()
        Im_Fenster(Sub(f)
                       ' Method index 4 and test type 5 are set through the .AWC, not through the
                       ' new series dialog.
                       Serie_oeffnen(f, "ZSV1", 4, 5)
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "S1;;60;150;2,4;10;20;98;102")
                       Auswerten(f)
                       ' sigma = ΔF / A and S = sigma / Δs(v)
                       Assert.Equal(2800 / 17671.46, Erg(f, 17), 3)
                       Assert.Equal(2800 / 17671.46 / 0.02, Erg(f, 18), 1)
                       Uebernehmen(f)
                       ' in the configuration with frequency and pressure the series button evaluates each block
                       Pruefmaschine(f, 1)
                       Einlesen(f, "StB_Button_DateiEinlesen", Serie, "S2;;60;150;2,4;10;20;1;5", "Button_Serie")
                       ' One single test plus three blocks gives four results.
                       Assert.Equal(4, CInt(VA_AWG_ZF_Erg(0, 1)))
                       ' Row 5 is the second block's result: ΔF = 2·(1000 + 500) = 3000 N.
                       Assert.InRange(Func_2.Str2Val(VA_AWG_ZF_Erg(5, 8)), 2990, 3010)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Dynamic_stamp_test_gives_the_permanent_deformation_and_prints()
        Dim Datei = Impulsversuch()
        ' The permanent deformation at cycle 2500, unloaded, minus the zero of the first cycle:
        ' 0.1·2500^0.3 + 5/10000 - 0.09 ≈ 0.956 mm. The 0.0005 is the elastic part at the 5 N
        ' floor.
        Dim ET = 0.1 * 2500 ^ 0.3 + 0.0005 - 0.09
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "ZSEV1", 5)
                       ' The last two entries set the cycle range 1 to 2500, so every cycle is
                       ' prepared.
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "S1;;100;150;2,4;50;40;1;2500")
                       Klick(Feld(f, "StB_Button_DatenAuslesen"))
                       ' Row 0 of the prepared data counts its cycles, all 2500.
                       Assert.Equal(2500.0, VA_MWD_Daten_long(0, 0))
                       ' Row 2500, column 4 holds the permanent deformation of the last cycle. It
                       ' must match ET to three decimals.
                       Assert.Equal(ET, VA_MWD_Daten_long(2500, 4), 3)
                       Klick(Feld(f, "StB_Button_Regression"))
                       Klick(Feld(f, "StB_Button_Auswertung_VD"))
                       ' Result 13 is the permanent deformation from the evaluation, accepted to
                       ' two decimals.
                       Assert.Equal(ET, Erg(f, 13), 2)
                       Uebernehmen(f)
                       ' Taking the result over stores the specimen's .EVD. The report then prints
                       ' two pages.
                       Assert.True(File.Exists(Prog_Projekt_Pfad & "Versuche/ZSEV1/S1.EVD"))
                       Klick(Feld(f, "PicBox_Save"))
                       Drucken_pruefen(f, 2)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Compression_test_prepares_strain_and_stress_per_cycle()
        Dim Datei = Impulsversuch()
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "DSV1", 6)
                       ' A 60 mm high, 150 mm diameter specimen over cycles 1 to 2500 of the
                       ' impulse file.
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "D1;;60;150;2,4;20;1;2500")
                       Klick(Feld(f, "StB_Button_DatenAuslesen"))
                       Assert.Equal(2500.0, VA_MWD_Daten_long(0, 0))
                       ' strain = deformation / height in ‰, stress = F / A
                       Assert.Equal(VA_MWD_Daten_long(1000, 10) / 60 * 1000, VA_MWD_Daten_long(1000, 4), 6)
                       ' Column 7 at cycle 1000 is the stress of the 1000 N upper load:
                       ' 1000/17671.46 ≈ 0.0566 N/mm².
                       Assert.Equal(1000 / 17671.46, VA_MWD_Daten_long(1000, 7), 4)
                       ' After the read out, the evaluation button is enabled, so prepared data
                       ' are accepted for this test type.
                       Assert.True(CType(Feld(f, "StB_Button_Auswertung_VD"), Button).Enabled)
                   End Sub)
    End Sub

    ' Two load stages of 1200 cycles, F from 5 to 1000 N, then from 10 to 2000 N.
    Private Shared Function Kriechzyklen() As IEnumerable(Of Double())
        ' 2400 cycles of 8 samples at 1 Hz. Cycles 1 to 1200 form stage one and 1201 to 2400 stage
        ' two.
        Return Zyklen(2400, 8, 1, Function(N, w)
                                      Dim Fu = If(N <= 1200, 5, 10), Fo = If(N <= 1200, 1000, 2000)
                                      ' A haversine between Fu and Fo: Fu at w = 0 and Fo at w =
                                      ' π.
                                      Dim F = Fu + (Fo - Fu) * (1 - Math.Cos(w)) / 2
                                      ' The same deformation law as Impulsversuch, without the
                                      ' first-cycle zero.
                                      Dim v = 0.1 * N ^ 0.3 + F / 10000
                                      Return {50, F, 0, 0, v, v}
                                  End Function)
    End Function

    ' Each cycle of both load stages recorded: the impulse creep curve stores each stage with the
    ' mean forces of its own cycles.
    <Fact>
    Public Sub Impulse_creep_curve_stores_each_load_stage_with_the_mean_forces_of_its_cycles()
        Dim Datei = Messdatei("ImKK.TXT", Kriechzyklen())
        ' Weiter registers the answer for the load stage dialog. Each answer registers Weiter
        ' again until Antworten reaches three, so every appearance of the dialog in the chain gets
        ' its own answer.
        Dim Weiter As Action = Nothing, Antworten = 0
        Weiter = Sub() Beantworten("F_VA_UniAxial_ImKK_Laststufen", Sub(d)
                                                                         Antworten += 1
                                                                         Klick(Feld(d, "Button_weiter"))
                                                                         If Antworten < 3 Then Weiter()
                                                                     End Sub)
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "DSV2", 6)
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "K1;;60;150;2,4;20;1;2400;1;2400")
                       Klick(Feld(f, "StB_Button_DatenAuslesen"))
                       ' Called after the read out, so the first answer is in place before the
                       ' evaluation shows the stage dialog.
                       Weiter()
                       Klick(Feld(f, "StB_Button_Auswertung_VD"))
                       ' Both stages are stored as two summary results.
                       Assert.Equal(2, CInt(VA_AWG_ZF_Erg(0, 1)))
                       ' Rows 3 and 4, column 8 are the two stages' forces, 1000 and 2000 N, the
                       ' upper loads each stage was built with.
                       Assert.Equal(1000.0, CDbl(Func_2.Str2Val(VA_AWG_ZF_Erg(3, 8))))
                       Assert.Equal(2000.0, CDbl(Func_2.Str2Val(VA_AWG_ZF_Erg(4, 8))))
                   End Sub)
    End Sub

    ' Only every other cycle recorded in the first stage's last 500: no four recorded cycles for
    ' the elastic strain, which is reported once, and the stage is not stored.
    <Fact>
    Public Sub Impulse_creep_stage_without_four_recorded_cycles_at_its_end_is_reported_once()
        ' Keeps every row of cycles 1 to 700 and 1201 to 2400, but only even cycles of 701 to
        ' 1200. The last 500 cycles of stage one therefore never have four recorded cycles in a
        ' row.
        Dim Datei = Messdatei("ImKK2.TXT", Kriechzyklen().Where(Function(z) z(1) <= 700 OrElse z(1) > 1200 OrElse z(1) Mod 2 = 0))
        Dim Meldung = ""
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "DSV3", 6)
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "K1;;60;150;2,4;20;1;2400;1;2400")
                       Klick(Feld(f, "StB_Button_DatenAuslesen"))
                       ' Answered once. The missing range ends the evaluation of this stage.
                       Im("F_VA_UniAxial_ImKK_Laststufen", Sub(d) Klick(Feld(d, "Button_weiter")))
                       ' The message box answer keeps its text and closes it. Registered once, it
                       ' catches the single report of the failure.
                       Im("MessageBoxForm", Sub(d)
                                                Meldung = CStr(Feld(d, "msgbox_text"))
                                                d.Close()
                                            End Sub)
                       Klick(Feld(f, "StB_Button_Auswertung_VD"))
                       ' Stage one is not stored, and the summary stays empty.
                       Assert.Equal(0, CInt(VA_AWG_ZF_Erg(0, 1)))
                   End Sub)
        ' Checked after the window has closed, on the text captured from the message box.
        Assert.Equal("Lastwechselbereich für elastische Dehnung nicht gefunden!", Meldung)
    End Sub

    ' Four impulse creep curves ε(pl) = 0.5·ε(el)·(log10(N + 1))^1.2 with ε(el) = 0.1 to 0.4 and A
    ' = 1 to 4, the model table sorted by name downward: the model gives A = 0.5 and B = 1.2, and
    ' reopened, the chart of A shows each specimen at its own ε(el).
    <Fact>
    Public Sub Impulse_creep_model_of_a_sorted_table_takes_each_specimens_elastic_strain()
        Dim Daten = GetType(SELMEVO.SELMEVO_main).Assembly.GetType("SELMEVO.SELMEVO_Daten")
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "IKM1", 6)
                       For k = 1 To 4
                           ' The array is sized by VA_AWG_ZF_Erg(0, 2), the highest column index
                           ' the new series set. Index 0 repeats that value.
                           Dim d(CInt(VA_AWG_ZF_Erg(0, 2))) As Object
                           ' Column 14 is ε(el) = 0.1k, column 17 is A = k, and column 18 is B =
                           ' 1.2. A is deliberately different for each specimen, so the chart
                           ' below shows whether each specimen keeps its own ε(el).
                           d(0) = CInt(VA_AWG_ZF_Erg(0, 2)) : d(1) = "P" & k : d(14) = 0.1 * k : d(17) = k : d(18) = 1.2
                           Daten.GetMethod("VA_AWG_ZF_hinzufuegen").Invoke(Nothing, {d})
                           ' Kurve(0, 0) = 100 is the number of rows that follow.
                           Dim Kurve(100, 2) As Double
                           Kurve(0, 0) = 100
                           For N = 1 To 100
                               ' ε(pl) = 0.05k·lg(N + 1)^1.2 = 0.5·ε(el)·lg(N + 1)^1.2. Normalised
                               ' by each specimen's own ε(el), all four curves give A = 0.5 and B
                               ' = 1.2.
                               Kurve(N, 1) = N : Kurve(N, 2) = 0.05 * k * Math.Log10(N + 1) ^ 1.2
                           Next
                           ' Each curve is stored under the series and the specimen name, where
                           ' the model determination reads it.
                           AD_DatVerw.SELMEVO_DatV.VA_AWG_UniAxial_ImKK_ErgE_speichern("IKM1", "P" & k, Kurve)
                       Next
                       Daten.GetMethod("VA_AWG_ZF_Ansicht").Invoke(Nothing, {0, -1, f})
                       Klick(Feld(f, "PicBox_Save"))
                       Klick(Feld(f, "Button5"))
                       Klick(Feld(f, "StB_Button_HK_Daten"))
                       Dim g As DataGridView = Feld(f, "VA_AWT_DataGrid_ImKK")
                       ' Sorted by name downward, so the rows read P4 to P1. The model must still
                       ' pair each row with its own ε(el) and not with the one at the same
                       ' position before sorting.
                       g.Sort(g.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                       Klick(Feld(f, "StB_Button_HK_bestimmen"))
                       ' Rows 0 and 1 of the parameter grid must give back A = 0.5 and B = 1.2 to
                       ' three decimals.
                       Assert.Equal(0.5, Zelle(f, "VA_AWT_DataGrid_ImKK_Para", 0), 3)
                       Assert.Equal(1.2, Zelle(f, "VA_AWT_DataGrid_ImKK_Para", 1), 3)
                       ' Reopened from the files the save wrote.
                       Serie_oeffnen(f, "IKM1")
                       Dim A = CType(Feld(f, "VA_AWT_Chart_ParaA"), DataVisualization.Charting.Chart).Series(0).Points
                       ' The chart points in the sorted order: ε(el) 0.4 to 0.1 on x, rounded to
                       ' three decimals, against the stored A of 4 to 1.
                       Assert.Equal({(0.4, 4.0), (0.3, 3.0), (0.2, 2.0), (0.1, 1.0)}, A.Select(Function(p) (Math.Round(p.XValue, 3), p.YValues(0))))
                   End Sub)
    End Sub

    ' The impulse creep model parameters taken into a material picked from the list (AC11_DS of the
    ' example database): the parameter dialog shows that material's fatigue data, -4 and 2.
    <Fact>
    Public Sub Impulse_creep_parameters_into_a_listed_material_show_its_data()
        Beispiel_Datenbank()
        Dim Erm As Object() = Nothing
        Im_Fenster(Sub(f)
                       Dim g As DataGridView = Feld(f, "VA_AWT_DataGrid_ImKK_Para")
                       ' Two rows, as the determination of A and B leaves them. The take-over
                       ' reads these rows without a determination in this test.
                       g.RowCount = 2   ' the rows of A and B, as their determination leaves them
                       Im("F_MDB_Mat_neu_VA_", Sub(d)
                                                    ' Index 1 picks a material from the list, AC11_DS in
                                                    ' the example database, instead of making a new one.
                                                    CType(Feld(d, "Combo_Mat_Auswahl"), ComboBox).SelectedIndex = 1
                                                    Klick(Feld(d, "Button_OK"))
                                                End Sub)
                       Im("F_MDB_Material_Para_", Sub(d)
                                                       Dim e As DataGridView = Feld(d, "MDB_DataGrid_Erm")
                                                       ' The first two values of the fatigue grid are
                                                       ' captured, then the dialog is closed without taking
                                                       ' anything over.
                                                       Erm = {e.Rows(0).Cells(1).Value, e.Rows(1).Cells(1).Value}
                                                       d.Close()
                                                   End Sub)
                       ' VA_UniAxial_ImKK_Main's take-over is called directly with the window,
                       ' through reflection.
                       GetType(SELMEVO.SELMEVO_main).Assembly.GetType("SELMEVO.VA_UniAxial_ImKK_main").GetMethod("VA_UniAxial_ImKK_Para_uebernehmen").Invoke(Nothing, {f, 0})
                   End Sub)
        ' AC11_DS's fatigue data in the example database are -4 and 2.
        Assert.Equal({-4.0, 2.0}, Erm.Select(Function(v) Func_2.Str2Val(v)))
    End Sub

    <Fact>
    Public Sub Uniaxial_stiffness_is_stress_over_vertical_strain()
        Dim Datei = Sinusversuch()
        Im_Fenster(Sub(f)
                       ' Method 2 and type 1 through the .AWC. The data dialog of this type has an
                       ' extra row, left empty in the entries.
                       Serie_oeffnen(f, "UNI1", 2, 1)
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "U1;;60;150;;2,4;10;20;98;102")
                       Auswerten(f)
                       ' Result 19 is the vertical strain, 0.2 ‰ (0.0002).
                       Assert.Equal(0.2, Erg(f, 19), 3)
                       ' The stress 2800/17671.46 ≈ 0.1584 N/mm² over the strain 0.0002 gives
                       ' about 792 N/mm², accepted within ±5.
                       Assert.InRange(Erg(f, 22), 2800 / 17671.46 / 0.0002 - 5, 2800 / 17671.46 / 0.0002 + 5)
                       ' Result 24 is the phase lag of the vertical deformation, 0.45 rad in the
                       ' data.
                       Assert.Equal(0.45, Erg(f, 24), 2)
                   End Sub)
    End Sub

    ' Results of a uniaxial stiffness series as Daten übernehmen adds them: modulus (column 22) and
    ' phase angle (column 24) at temperature T and frequency f.
    Private Shared Sub Uniaxial_Ergebnisse(ByVal f As Form, ByVal Werte As IEnumerable(Of (T As Double, fr As Double, E As Double, phi As Double)))
        Dim Daten = GetType(SELMEVO.SELMEVO_main).Assembly.GetType("SELMEVO.SELMEVO_Daten")
        For Each w In Werte
            ' Index 0 holds 25, the highest column index of this summary layout. The name includes
            ' T, f and E, so each row is distinct.
            Dim d(25) As Object
            d(0) = 25 : d(1) = "P" & w.T & "_" & w.fr & "_" & w.E : d(2) = w.T : d(3) = w.fr
            d(22) = w.E : d(24) = w.phi
            Daten.GetMethod("VA_AWG_ZF_hinzufuegen").Invoke(Nothing, {d})
        Next
        ' Refreshes the window's summary, so the following steps read the added rows.
        Daten.GetMethod("VA_AWG_ZF_Ansicht").Invoke(Nothing, {0, -1, f})
    End Sub

    ' Phase angles that level off at 0.2 rad: the parabola over lg E never reaches zero phase, so
    ' there is no E_max, and the fit is still shown and stored.
    <Fact>
    Public Sub Uniaxial_limit_modulus_fit_that_never_reaches_zero_phase_is_shown()
        Im_Fenster(Sub(f)
                       Serie_oeffnen(f, "UNIGM", 2, 1)
                       ' The phase is 0.1·(lg E - 4.6)² + 0.2. Its lowest value is 0.2 at E =
                       ' 10^4.6 ≈ 39800, so it never reaches zero.
                       Uniaxial_Ergebnisse(f, {1000.0, 2000, 5000, 10000, 20000, 30000}.Select(Function(E) (20.0, 10.0, E, 0.1 * (Math.Log10(E) - 4.6) ^ 2 + 0.2)))
                       Grenzmodul_log(f)
                       ' Row 2 must give back the quadratic coefficient 0.1. Determining the fit
                       ' stores the .GMB even without E_max.
                       Assert.Equal(0.1, Zelle(f, "VA_AWT_DataGrid_GrenzM_Para", 2), 2)
                       Assert.True(File.Exists(Prog_Projekt_Pfad & "Versuche/UNIGM/UNIGM.GMB"))
                   End Sub)
    End Sub

    ' A new material whose code is changed in the parameter dialog to one that takes no master
    ' curve (FSS): nothing goes into the database.
    <Fact>
    Public Sub Uniaxial_master_curve_is_not_taken_into_the_database_under_a_non_asphalt_code()
        Beispiel_Datenbank()
        ' The database file's full text before, compared after the window has closed.
        Dim Vorher = File.ReadAllText(Prog_Projekt_Pfad & "Material/Beispiel/Beispiel.MDB")
        Im_Fenster(Sub(f)
                       Serie_oeffnen(f, "UNIHK", 2, 1)
                       ' E(T, f) on a sigmoid of the reduced frequency between 0 and 25000 N/mm²
                       Uniaxial_Ergebnisse(f, From T In {-10.0, 0, 10, 20, 30, 40} From fr In {1.0, 10.0}
                                              Let x = Math.Log10(fr) + 8000 * (1 / (T + 273.15) - 1 / 293.15) / Math.Log(10)
                                              Select (T, fr, CDbl(Math.Round(25000 / (1 + Math.Exp(-1.1 * x + 0.3)))), 0.5))
                       Klick(Feld(f, "Button5"))
                       Klick(Feld(f, "StB_Button_HK_Daten"))
                       Im("F_VA_HK_Para_", Sub(d) Klick(Feld(d, "Button_OK")))
                       Klick(Feld(f, "StB_Button_HK_bestimmen"))
                       ' The determination succeeded, so the take-over button is enabled and the
                       ' refusal comes from the FSS code alone.
                       Assert.True(CType(Feld(f, "StB_Button_HK_Para_uebernehmen"), Button).Enabled)
                       Als_FSS_Material_uebernehmen(f, "AC_UNI")
                   End Sub)
        ' The database text is unchanged, and no stiffness file was written for the new name.
        Assert.Equal(Vorher, File.ReadAllText(Prog_Projekt_Pfad & "Material/Beispiel/Beispiel.MDB"))
        Assert.False(File.Exists(Prog_Projekt_Pfad & "Material/Beispiel/Beispiel_AC_UNI_Steif.AZF"))
    End Sub

    <Fact>
    Public Sub Four_point_bending_gives_the_stiffness_of_EN_12697_26_annex_B()
        Dim Datei = Sinusversuch()
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "PB1", 8)
                       ' An empty entry leaves a data dialog row at its default. The test computes
                       ' with L = 420, A = 140 and x = 210 (x = L/2).
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "B1;;400;50;50;2,4;2500;;;;;200;300;;10;20;98;102")
                       Auswerten(f)
                       Dim L = 420.0, A = 140.0, x = 210.0
                       ' Rx = 12·420³/(140·(3·420·210 - 3·210² - 140²)) = 889056000/15778000 ≈
                       ' 56.35.
                       Dim Rx = 12 * L ^ 3 / (A * (3 * L * x - 3 * x ^ 2 - A ^ 2))
                       Dim RA = 12 * L ^ 3 / (A * (3 * L * A - 3 * A ^ 2 - A ^ 2))
                       Dim M = Rx / Math.PI ^ 4 * 2.5 + Rx / RA * 0.2 + 0.3
                       Dim gam = 12 * L ^ 3 / (Rx * 50 * 50 ^ 3)
                       ' E1 and E2 are the real and imaginary parts from the force amplitude 1400,
                       ' the deflection amplitude 0.01 and the lag 0.45 at ω = 2π·10. E1 includes
                       ' the inertia term with M.
                       Dim E1 = gam * (1400 / 0.01 * Math.Cos(0.45) + M * (20 * Math.PI) ^ 2 * 0.001), E2 = gam * 1400 / 0.01 * Math.Sin(0.45)
                       Assert.Equal(Rx, Erg(f, 19), 3)
                       ' The modulus, result 25, must lie within 1 % of √(E1² + E2²).
                       Assert.InRange(Erg(f, 25) / Math.Sqrt(E1 ^ 2 + E2 ^ 2), 0.99, 1.01)
                       ' Result 28 = 3·1400·140/(50·50²) = 4.704.
                       Assert.Equal(3 * 1400 * 140 / (50 * 50 ^ 2), Erg(f, 28), 3)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Uniaxial_fatigue_gives_stress_stiffness_and_the_last_cycle()
        Dim Datei = Sinusversuch(True)
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "UC1", 4)
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "C1;;160;50;50;2,4;10;20;98;102")
                       Auswerten(f)
                       ' The stress is ΔF over the 50 × 50 section: 2800/2500 = 1.12.
                       Assert.Equal(2800 / 2500.0, Erg(f, 17), 3)
                       Assert.InRange(Erg(f, 18), 5590, 5610)
                       ' Result 20 is the last cycle, accepted between 990 and 1000 of the 1000 in
                       ' the file.
                       Assert.InRange(Erg(f, 20), 990, 1000)
                   End Sub)
    End Sub

    <Fact>
    Public Sub New_test_machine_configuration_is_stored_and_chosen()
        Im_Fenster(Sub(f)
                       ' Three answers are nested in the configuration dialog's answer: the name
                       ' prompt, then the edit dialog, both opened by PicBox_PMCNew, then the
                       ' choice.
                       Im("F_VA_PMConfig_", Sub(d)
                                                     Im("F_VA_neu_", Sub(n)
                                                                              CType(Feld(n, "TextBox_Bez"), TextBox).Text = "Probe3"
                                                                              Klick(Feld(n, "Button_OK"))
                                                                          End Sub)
                                                     Im("F_VA_PMConfig_bearbeiten_", Sub(b)
                                                                                              ' Index 0 of the source combo, the same source Probe
                                                                                              ' and zyklSV are in, as the file's count of 3
                                                                                              ' confirms.
                                                                                              CType(Feld(b, "Combo_PM_local_global"), ComboBox).SelectedIndex = 0
                                                                                              CType(Feld(b, "TextBox_PM_Bez"), TextBox).Text = "Probe3"
                                                                                              CType(Feld(b, "VA_PM_TZei_combo"), ComboBox).SelectedIndex = 0
                                                                                              CType(Feld(b, "VA_PM_DaZ_txt"), TextBox).Text = "2"
                                                                                              CType(Feld(b, "VA_PM_ASp_txt"), TextBox).Text = "8"
                                                                                              CType(Feld(b, "VA_PM_horiz_combo"), ComboBox).SelectedIndex = 1
                                                                                              CType(Feld(b, "VA_PM_horiz_txt"), TextBox).Text = "100"
                                                                                              Klick(Feld(b, "Button_OK"))
                                                                                          End Sub)
                                                     Klick(Feld(d, "PicBox_PMCNew"))
                                                     Dim c As ComboBox = Feld(d, "Combo_PM_Bez")
                                                     ' The new configuration is appended, so it is the
                                                     ' last item.
                                                     c.SelectedIndex = c.Items.Count - 1
                                                     Klick(Feld(d, "Button_OK"))
                                                 End Sub)
                       Klick(Feld(f, "PicBox_PMConfig"))
                       Assert.Equal("Probe3", CType(Feld(f, "Main_txt_PM"), TextBox).Text)
                   End Sub)
        Dim t = File.ReadAllText(Basis & "appdata/PM_Konfiguration/VA_PM_config.CFG")
        Assert.Contains("Anzahl Konfigurationen: 3", t)
        Assert.Contains("Probe3", t)
        ' Both files get the new count, so the name list and the mapping stay aligned.
        Assert.Contains("Anzahl Konfigurationen: 3", File.ReadAllText(Basis & "appdata/PM_Konfiguration/VA_PM_config_Zuordnung.CFG"))
    End Sub

    <Fact>
    Public Sub Deleted_test_machine_configuration_leaves_its_source_and_the_rest_of_it_to_choose()
        Im_Fenster(Sub(f)
                       Im("F_VA_PMConfig_", Sub(d)
                                                     Dim Quelle As ComboBox = Feld(d, "Combo_PM_local_global"), c As ComboBox = Feld(d, "Combo_PM_Bez")
                                                     ' Each delete confirms the hint first. Afterwards,
                                                     ' the source combo must still show index 0.
                                                     Dim Loeschen = Sub(Name As String)
                                                                        c.SelectedItem = Name
                                                                        Im("F_VA_Hinweis_", Sub(h) Klick(Feld(h, "Button_OK")))
                                                                        Klick(Feld(d, "PicBox_PMCDelete"))
                                                                        Assert.Equal(0, Quelle.SelectedIndex)
                                                                    End Sub
                                                     ' from the source of the chosen configuration
                                                     Loeschen("zyklSV")
                                                     ' Only Probe is left, and it is chosen.
                                                     Assert.Equal({"Probe"}, c.Items.Cast(Of String))
                                                     Assert.Equal(0, c.SelectedIndex)
                                                     ' and after the source was chosen anew in the dialog, which clears the confirmed choice
                                                     Quelle.SelectedIndex = 1
                                                     Quelle.SelectedIndex = 0
                                                     Loeschen("Probe")
                                                     Assert.Empty(c.Items)
                                                     d.Close()
                                                 End Sub)
                       Klick(Feld(f, "PicBox_PMConfig"))
                   End Sub)
        ' Both configurations are gone from the global file.
        Assert.Contains("Anzahl Konfigurationen: 0", File.ReadAllText(Basis & "appdata/PM_Konfiguration/VA_PM_config.CFG"))
    End Sub

    <Fact>
    Public Sub Deleting_the_configuration_before_the_chosen_one_clears_the_choice_and_the_dialog_opens_again()
        Im_Fenster(Sub(f)
                       ' zyklSV (index 1) is chosen first, so Probe is the configuration before
                       ' it.
                       Pruefmaschine(f, 1)
                       Im("F_VA_PMConfig_", Sub(d)
                                                     CType(Feld(d, "Combo_PM_Bez"), ComboBox).SelectedItem = "Probe"
                                                     Im("F_VA_Hinweis_", Sub(h) Klick(Feld(h, "Button_OK")))
                                                     Klick(Feld(d, "PicBox_PMCDelete"))
                                                     d.Close()
                                                 End Sub)
                       Klick(Feld(f, "PicBox_PMConfig"))
                       ' Deleting an earlier configuration clears the window's choice instead of
                       ' leaving it on a shifted index.
                       Assert.Equal("", CType(Feld(f, "Main_txt_PM"), TextBox).Text)
                       ' with no choice stored, the dialog opens with no source chosen
                       Im("F_VA_PMConfig_", Sub(d)
                                                     CType(Feld(d, "Combo_PM_local_global"), ComboBox).SelectedIndex = 0
                                                     ' With Probe gone, zyklSV is index 0.
                                                     CType(Feld(d, "Combo_PM_Bez"), ComboBox).SelectedIndex = 0
                                                     Klick(Feld(d, "Button_OK"))
                                                 End Sub)
                       Klick(Feld(f, "PicBox_PMConfig"))
                       Assert.Equal("zyklSV", CType(Feld(f, "Main_txt_PM"), TextBox).Text)
                   End Sub)
    End Sub

    ' An add whose name the project's own configurations (zyklSV alone) already have, cancelled at the
    ' overwrite question, loads the global list again: deleting its chosen Probe deletes Probe there alone.
    <Fact>
    Public Sub Deleting_after_an_add_cancelled_at_the_overwrite_question_deletes_from_the_list_shown()
        For Each n In {"VA_PM_config.CFG", "VA_PM_config_Zuordnung.CFG"}
            ' The project's own files get count 1, and Probe is renamed to zyklSV. Only the tab
            ' after the name is matched, so nothing else changes. The project then lists zyklSV
            ' alone, the name added below.
            File.WriteAllText(Prog_Projekt_Pfad & "Versuche/" & n, File.ReadAllText(Basis & "appdata/PM_Konfiguration/" & n).Replace("Konfigurationen: 2", "Konfigurationen: 1").Replace("Probe" & vbTab, "zyklSV" & vbTab))
        Next
        Im_Fenster(Sub(f)
                       Im("F_VA_PMConfig_", Sub(d)
                                                     Im("F_VA_neu_", Sub(n)
                                                                              CType(Feld(n, "TextBox_Bez"), TextBox).Text = "zyklSV"
                                                                              Klick(Feld(n, "Button_OK"))
                                                                          End Sub)
                                                     Im("F_VA_PMConfig_bearbeiten_", Sub(b)
                                                                                              ' Index 1 of the source combo in the edit dialog.
                                                                                              CType(Feld(b, "Combo_PM_local_global"), ComboBox).SelectedIndex = 1
                                                                                              CType(Feld(b, "VA_PM_horiz_combo"), ComboBox).SelectedIndex = 1
                                                                                              Klick(Feld(b, "Button_OK"))
                                                                                          End Sub)
                                                     ' Cancelling the overwrite question for the existing
                                                     ' name reloads the global list. The delete that
                                                     ' follows acts on Probe there.
                                                     Im("F_VA_Hinweis_", Sub(h) Klick(Feld(h, "Button_Abbrechen")))
                                                     Klick(Feld(d, "PicBox_PMCNew"))
                                                     Im("F_VA_Hinweis_", Sub(h) Klick(Feld(h, "Button_OK")))
                                                     Klick(Feld(d, "PicBox_PMCDelete"))
                                                     d.Close()
                                                 End Sub)
                       Klick(Feld(f, "PicBox_PMConfig"))
                   End Sub)
        ' The global file lost Probe and keeps one configuration. The project's file still has
        ' zyklSV.
        Assert.Contains("Anzahl Konfigurationen: 1", File.ReadAllText(Basis & "appdata/PM_Konfiguration/VA_PM_config.CFG"))
        Assert.Contains("zyklSV", File.ReadAllText(Prog_Projekt_Pfad & "Versuche/VA_PM_config.CFG"))
    End Sub

    <Fact>
    Public Sub Fatigue_function_parameters_are_taken_into_the_material_database()
        Beispiel_Datenbank()
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "SZSVE", 0)
                       ' four results as Daten übernehmen adds them: N_Makro = 100 · ε(h)^-4
                       Dim Daten = GetType(SELMEVO.SELMEVO_main).Assembly.GetType("SELMEVO.SELMEVO_Daten")
                       For Each eps In {0.05, 0.1, 0.2, 0.4}
                           Dim d(25) As Object
                           d(0) = 25 : d(1) = "E" & eps : d(2) = 20.0 : d(3) = 10.0 : d(7) = "98-102"
                           ' N_Makro = 100·ε^-4: ε = 0.05 gives 16000000, and ε = 0.4 gives
                           ' 100/0.0256 ≈ 3906. Column 18 is ε, and column 23 is the rounded
                           ' N_Makro.
                           d(18) = eps : d(19) = 6000.0 : d(23) = Math.Round(100 * eps ^ -4)
                           Daten.GetMethod("VA_AWG_ZF_hinzufuegen").Invoke(Nothing, {d})
                       Next
                       Daten.GetMethod("VA_AWG_ZF_Ansicht").Invoke(Nothing, {0, -1, f})
                       Klick(Feld(f, "Button4"))
                       ' T and f must match columns 2 and 3 of the results for the data button to
                       ' take them.
                       CType(Feld(f, "StB_TextBox_ErmF_T"), TextBox).Text = "20"
                       CType(Feld(f, "StB_TextBox_ErmF_f"), TextBox).Text = "10"
                       Klick(Feld(f, "StB_Button_ErmF_Daten"))
                       Klick(Feld(f, "StB_Button_ErmF_bestimmen"))
                       ' Rows 0 and 1 of the fatigue parameters must give back 100 and -4.
                       Assert.Equal(100, Zelle(f, "VA_AWT_DataGrid_Erm_Para", 0), 1)
                       Assert.Equal(-4, Zelle(f, "VA_AWT_DataGrid_Erm_Para", 1), 3)
                       Assert.True(CType(Feld(f, "StB_Button_ErmF_Para_uebernehmen"), Button).Enabled)
                       ' the only database taking fatigue data is taken without asking; its material AC11_DS
                       Im("F_MDB_Mat_neu_VA_", Sub(d)
                                                        CType(Feld(d, "Combo_Mat_Auswahl"), ComboBox).SelectedIndex = 1
                                                        Klick(Feld(d, "Button_OK"))
                                                    End Sub)
                       Im("F_MDB_Material_Para_", Sub(d) Klick(Feld(d, "Button_OK")))
                       Klick(Feld(f, "StB_Button_ErmF_Para_uebernehmen"))
                   End Sub)
        Dim Steif(,) As Object = Nothing, Erm(,) As Object = Nothing, Kaelte(,) As Object = Nothing, Kosten(,) As Object = Nothing, Prob(,) As Object = Nothing, Fe As Integer
        AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, "Beispiel", Steif, Erm, Kaelte, Kosten, Prob, Fe)
        ' Row 1 of the fatigue table is AC11_DS. Columns 3 and 4 hold the taken parameters,
        ' rounded to 1 and 3 decimals.
        Assert.Equal("AC11_DS", Erm(1, 1))
        Assert.Equal({100.0, -4.0}, {Math.Round(Func_2.Str2Val(Erm(1, 3)), 1), Math.Round(Func_2.Str2Val(Erm(1, 4)), 3)})
        Assert.True(File.Exists(Prog_Projekt_Pfad & "Material/Beispiel/Beispiel_AC11_DS_ErmF.AZF"))
    End Sub

    <Fact>
    Public Sub Load_cycle_range_of_the_test_frequency_comes_from_its_table()
        Dim Datei = Sinusversuch()
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "LW1", 1)
                       ' The load cycle range table, as a new series has it.
                       Assert.Equal(6, CInt(VA_MWD_LW_Bereich(0, 0)))
                       Im("F_VA_LWBereich_", Sub(d)
                                                      Dim g As DataGridView = Feld(d, "VA_datagrid_LWBereich")
                                                      ' Row 0 holds 10 Hz with cycles 98 to 102. Its start
                                                      ' is changed to 90.
                                                      Assert.Equal({10.0, 98, 102}, {0, 1, 2}.Select(Function(k) Func_2.Str2Val(g.Rows(0).Cells(k).Value)))
                                                      g.Rows(0).Cells(1).Value = "90"
                                                      Klick(Feld(d, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "LastwechselbereichToolStripMenuItem"))
                       ' a 10 Hz test read out without an own range: cycles 90 to 102 of 40 samples
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "PK1;;60;150;2,4;10;20;98;102")
                       CType(Feld(f, "StB_CheckLWBereich"), CheckBox).Checked = True
                       ' The check box is set and the own range is emptied, so the read out takes
                       ' the range from the table row of the test's 10 Hz.
                       CType(Feld(f, "StB_TextBox_LW1"), TextBox).Text = ""
                       Klick(Feld(f, "StB_Button_DatenAuslesen"))
                       ' Cycles 90 to 102 are 13 cycles of 40 samples, or 520 rows.
                       Assert.Equal(13 * 40, CInt(VA_MWD_Daten(0, 0)))
                   End Sub)
    End Sub

    ' A range from cycle 1 starts at the file's first row, recorded at time 0: the prepared time
    ' starts at 0 and keeps the spacing of 40 samples at 10 Hz.
    <Fact>
    Public Sub Prepared_time_of_a_range_from_the_first_row_starts_at_zero()
        Dim Datei = Sinusversuch()
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "LW0", 1)
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "PK1;;60;150;2,4;10;20;1;5")
                       Klick(Feld(f, "StB_Button_DatenAuslesen"))
                       ' The range 1 to 5 gives 5·40 = 200 rows.
                       Assert.Equal(5 * 40, CInt(VA_MWD_Daten(0, 0)))
                       Assert.Equal(0.0, VA_MWD_Daten(1, 1), 9)
                       ' 0.0025 s = 1/(40·10), the sample spacing of the file.
                       Assert.Equal(0.0025, VA_MWD_Daten(2, 1), 9)
                   End Sub)
    End Sub

    ' Process model 4 in the dynamic evaluation, which reads no window: three pressure runs
    ' of 15 samples rising from 20, 40 and 60 °C by 0.1 per sample; each stored run keeps its own
    ' temperature span of 1.4 K.
    <Fact>
    Public Sub Prepared_runs_of_process_model_4_keep_their_own_temperature_span()
        ' The configuration and series settings are set directly, since this evaluation reads no
        ' window.
        VA_PM_config(0, 3) = 1 : VA_PM_config(1, 5) = 4 : VA_PM_config(1, 6) = 0
        VA_AWG_config(1, 2) = 2 : VA_AWG_config(3, 2) = 1
        VA_MWD_Rohdaten = New Object(45, 20) {}
        VA_MWD_Rohdaten(0, 0) = 45
        For i = 1 To 45
            ' Every column is set to 0.0 first, so no cell stays Nothing.
            For k = 1 To 20 : VA_MWD_Rohdaten(i, k) = 0.0 : Next
            ' Rows 1 to 15, 16 to 30 and 31 to 45 form three runs, numbered 2, 3 and 4 in column
            ' 2.
            VA_MWD_Rohdaten(i, 2) = (i - 1) \ 15 + 2
            ' Each run rises by 0.1 over 15 samples: 20 to 21.4, 40 to 41.4 and 60 to 61.4. Every
            ' span is 1.4 K. Column 16 repeats column 15.
            VA_MWD_Rohdaten(i, 15) = 20 * ((i - 1) \ 15 + 1) + 0.1 * ((i - 1) Mod 15)
            VA_MWD_Rohdaten(i, 16) = VA_MWD_Rohdaten(i, 15)
        Next
        GetType(SELMEVO.SELMEVO_main).Assembly.GetType("SELMEVO.SELMEVO_Daten").GetMethod("VA_MWD_Daten_aufbereiten_ER").Invoke(Nothing, {0, Nothing})
        ' Row 0 counts two prepared runs. Column 3 of each must be 1.4, the span of its own run.
        Assert.Equal(2.0, VA_MWD_Daten_long(0, 0))
        Assert.Equal(1.4, VA_MWD_Daten_long(1, 3), 6)
        Assert.Equal(1.4, VA_MWD_Daten_long(2, 3), 6)
    End Sub

    <Fact>
    Public Sub Empty_series_and_unfit_raw_data_are_refused()
        Dim Falsch = Basis & "daten/falsch.TXT"
        ' Semicolon-separated with three columns. That does not match the 8 tab-separated columns
        ' of Probe.
        File.WriteAllLines(Falsch, {"t;N;F", "0,1;1;100", "0,2;1;200"})
        Dim Datei = Sinusversuch()
        Dim Meldung = ""
        ' Melden registers one answer for the next message box. It captures the text and closes
        ' the box. It is called just before the step expected to report.
        Dim Melden = Sub() Im("MessageBoxForm", Sub(d)
                                                         Meldung = CStr(Feld(d, "msgbox_text"))
                                                         d.Close()
                                                     End Sub)
        Im_Fenster(Sub(f)
                       Neue_Serie(f, "FEHLER1", 1)
                       ' no report without results; the empty series is stored and read back
                       Dim Seiten = 0
                       ' No results, so no preview appears and Seiten keeps its starting 0.
                       Druck_zaehlen(Sub(n) Seiten = n)
                       Klick(Feld(f, "PicBox_Print"))
                       Assert.Equal(0, Seiten)
                       Klick(Feld(f, "PicBox_Save"))
                       ' Cleared, so the counts below come from the saved file.
                       VA_AWG_ZF_Erg = New Object(2, 2) {}
                       Serie_oeffnen(f, "FEHLER1")
                       Assert.Equal(0, CInt(VA_AWG_ZF_Erg(0, 1)))
                       ' The empty series still stores its layout: 0 results and 22 columns.
                       Assert.Equal(22, CInt(VA_AWG_ZF_Erg(0, 2)))
                       ' a file with other columns than the configuration
                       Melden()
                       Einlesen(f, "StB_Button_DateiEinlesen", Falsch, "X;;60;150;2,4;10;20;98;102")
                       ' The column mismatch is reported, and the read out stays disabled.
                       Assert.Contains("Spaltenanzahl", Meldung)
                       Assert.False(CType(Feld(f, "StB_Button_DatenAuslesen"), Button).Enabled)
                       ' a load cycle range the file does not have
                       Einlesen(f, "StB_Button_DateiEinlesen", Datei, "PK1;;60;150;2,4;10;20;500;504")
                       Melden()
                       Klick(Feld(f, "StB_Button_DatenAuslesen"))
                       Assert.Contains("Lastwechselbereich", Meldung)
                       ' The failed read out leaves the regression disabled.
                       Assert.False(CType(Feld(f, "StB_Button_Regression"), Button).Enabled)
                   End Sub)
    End Sub

End Class
