Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports AD_0.Mod_0
Imports AD_0.Mod_8

' 002 BriviVex: the airfield pavement window (F_AirField_Main_), opened as F_AD_Main's AirField box
' opens it, in a project made in the temp folder (see Modulprojekt in SpurrinnenTests.vb).
Public Class AirFieldTests
    Implements IDisposable

    ''' <summary>
    ''' Each test works in its own project, which Dispose releases before it removes any template
    ''' folder the constructor laid.
    ''' </summary>
    Private ReadOnly P As New Modulprojekt
    ''' <summary>
    ''' The outermost folder the constructor had to create under StartupPath, or Nothing if the
    ''' whole path already existed; Dispose deletes only this folder, so template folders found in
    ''' place are left alone.
    ''' </summary>
    Private ReadOnly Gelegt As String

    ' A new airfield takes the template aircraft from Vorlageprojekt beside the running exe: here
    ' the test host, so they are laid there for the test.
    Sub New()
        ' Ziel walks StartupPath\Vorlageprojekt, then \AirField, then \AirCraft, and ends at the
        ' full AirCraft path; the first level found missing is kept in Gelegt. Example: if
        ' Vorlageprojekt exists but AirField does not, Gelegt is ...\Vorlageprojekt\AirField.
        Dim Ziel = Application.StartupPath
        For Each Teil In {"Vorlageprojekt", "AirField", "AirCraft"}
            Ziel = Path.Combine(Ziel, Teil)
            If Gelegt Is Nothing AndAlso Not Directory.Exists(Ziel) Then Gelegt = Ziel
        Next
        ' When every level already exists, the files there are used as they are, and nothing is
        ' copied or later deleted.
        If Gelegt Is Nothing Then Exit Sub
        ' CreateDirectory makes every missing level in one call, so the AirCraft folder is new and
        ' empty here.
        Directory.CreateDirectory(Ziel)
        ' The copies come from the test output folder (AppContext.BaseDirectory). File.Copy does
        ' not overwrite, but it meets no existing file because the target folder was only just
        ' created.
        For Each d In Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt", "AirField", "AirCraft"))
            File.Copy(d, Path.Combine(Ziel, Path.GetFileName(d)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        P.Dispose()
        ' A recursive delete removes the laid levels together with the copied aircraft files.
        If Gelegt IsNot Nothing Then Directory.Delete(Gelegt, True)
    End Sub

    ' As F_AD_Main.Main_AirField_starten
    Private Sub Im_AirField(ByVal Schritte As Action(Of Form))
        ' The window is built and shown modally with Prog_Tool_Status set to 23 first, as the main
        ' window does. ShowDialog blocks, so Schritte is handed to Im_Fenster together with the
        ' opening action and runs against the open form.
        P.Im_Fenster("F_AirField_Main_", Sub()
                                             Dim fm_AirField As New BriviVex.F_AirField_Main_
                                             Prog_Tool_Status = 23
                                             fm_AirField.ShowDialog()
                                         End Sub, Schritte)
    End Sub

    ' The traffic dialog: each aircraft picked in the selection dialog, then its movements and the
    ' standard deviation of its lateral wander [mm].
    Private Sub Verkehr(ByVal f As Form, ParamArray Flugzeuge() As String)
        ' Each entry reads "name movements sigma". For example, "Muster_M 20000 500" picks
        ' Muster_M, then writes 20000 into cell 4 and 500 into cell 5. Every Im handler is set up
        ' before the press that opens its dialog, as at 359/363 and 356/372.
        Im("F_AirField_Flugbewegungen_", Sub(fb)
                                               For Each a In Flugzeuge
                                                   Dim Name = a.Split(" "c)(0)
                                                   Im("F_AirField_AirCraft_Auswahl_", Sub(d)
                                                                                            Dim g = DG(d, "DataGrid_AirCraft")
                                                                                            ' Clicks column 2 of the row whose first cell equals
                                                                                            ' the name; First throws if no row has that name, so
                                                                                            ' the test fails.
                                                                                            Zellklick(g, 2, Enumerable.Range(0, g.RowCount).First(Function(r) CStr(g.Rows(r).Cells(0).Value) = Name))
                                                                                        End Sub)
                                                   Druecken(Feld(fb, "PicBox_AircraftNew"))
                                               Next
                                               Dim t = DG(fb, "DataGrid_Aircraft_Traffic")
                                               ' Row r of the traffic grid is taken to be the r-th
                                               ' aircraft added, so the order of Flugzeuge decides
                                               ' which values land on which aircraft.
                                               For r = 0 To Flugzeuge.Length - 1
                                                   t.Rows(r).Cells(4).Value = Flugzeuge(r).Split(" "c)(1)
                                                   t.Rows(r).Cells(5).Value = Flugzeuge(r).Split(" "c)(2)
                                               Next
                                               Druecken(Feld(fb, "Button_AircraftTraffic_uebernehmen"))
                                           End Sub)
        Druecken(Feld(f, "Button_AircraftTraffic_bearbeiten"))
    End Sub

    ' RDO 09 temperatures (first distribution), service life ND years from 2025.
    Private Shared Sub Klima(ByVal f As Form, ByVal ND As Integer)
        ' Index 0 of Combo_ncT_RDO is "RDO Asphalt 09", as the first test asserts.
        CB(f, "Combo_ncT_RDO").SelectedIndex = 0
        CB(f, "Combo_H_TOF").SelectedIndex = 0
        TB(f, "TextBox_ND").Text = CStr(ND)
        TB(f, "TextBox_JdVerkF").Text = "2025"
    End Sub

    ' Test_S: the template's light aircraft with one single wheel at x = 0, and its ACR parameters
    ' (A to D at maximum mass 6, 7, 8, 9).
    Private Sub Test_S()
        Dim Ordner = P.Ordner & "AirField/A1/AirCraft/"
        ' The replacements need the template's exact text. If a phrase differs, Replace changes
        ' nothing and Test_S keeps Muster_L's two gears or the -2000 coordinate.
        File.WriteAllText(Ordner & "Test_S.ACD", File.ReadAllText(Ordner & "Muster_L.ACD").Replace("Muster_L", "Test_S").
                          Replace("Anzahl Fahrwerke: 2", "Anzahl Fahrwerke: 1").Replace("x-Koord. [mm]: -2000", "x-Koord. [mm]: 0"))
        ' TrimEnd drops the trailing line break, so the new row follows the last one without a
        ' blank line. The count is raised to 3 so the file still matches its rows. The 7 in
        ' position B is the ACR that the ACR/PCR check later expects for category B.
        File.WriteAllText(Ordner & "ACR_PARAM_FLEXIBLE.txt", File.ReadAllText(Ordner & "ACR_PARAM_FLEXIBLE.txt").Replace("Anzahl Flugzeuge: 2", "Anzahl Flugzeuge: 3").TrimEnd() &
                          vbLf & String.Join(vbTab, "Test_S", "23000", "14000", "92", "0.9", "6", "7", "8", "9", "3", "4", "4", "5") & vbLf)
    End Sub

    <Fact>
    Public Sub AirField_window_opens_as_from_the_main_window_on_the_layer_page()
        ' The title is captured inside the steps and asserted only after the window has closed.
        Dim Titel = ""
        Im_AirField(Sub(f)
                        Titel = f.Text
                        Assert.True(CType(Feld(f, "Panel_1_KAufbau"), Panel).Visible)
                        Assert.Equal(Color.LightGreen, CType(Feld(f, "Button1"), Button).BackColor)
                        ' The items are compared as a sequence, so their order counts as well as
                        ' their text.
                        Assert.Equal({"RDO Asphalt 09", "RDO (ncT's)"}, CB(f, "Combo_ncT_RDO").Items.Cast(Of String))
                    End Sub)
        Assert.Equal("ADtoPave - AirField", Titel)
    End Sub

    <Fact>
    Public Sub New_airfield_writes_its_file_and_takes_the_template_aircraft()
        Im_AirField(Sub(f)
                        P.Neu(f, "A1")
                        Assert.Equal("A1", AirField_Name)
                        Assert.True(File.Exists(P.Ordner & "AirField/A1/A1.ARF"))
                        Assert.Equal("Beispiel", TB(f, "Main_txt_MDB").Text)
                        ' Names are sorted ordinally, so the order in which the file system lists
                        ' them does not matter.
                        Assert.Equal({"ACR_PARAM_FLEXIBLE.txt", "Muster_L.ACD", "Muster_M.ACD"},
                                     Directory.GetFiles(P.Ordner & "AirField/A1/AirCraft").Select(Function(d) Path.GetFileName(d)).OrderBy(Function(n) n, StringComparer.Ordinal))
                    End Sub)
    End Sub

    ' Flugzeugmuster bearbeiten and the traffic dialog's aircraft selection list the template's
    ' aircraft files, not its ACR parameter file beside them.
    <Fact>
    Public Sub Aircraft_pattern_editor_and_selection_list_the_template_aircraft()
        Im_AirField(Sub(f)
                        P.Neu(f, "A1")
                        Dim Namen As New List(Of String)
                        Im("F_AirField_Flugzeugmuster_", Sub(d)
                                                               Namen.AddRange(CB(d, "ComboBox_AircraftName").Items.Cast(Of String))
                                                               ' Selecting Muster_M fills the general data grid,
                                                               ' whose cell 1 in row 0 gives the category appended
                                                               ' as the third name.
                                                               CB(d, "ComboBox_AircraftName").SelectedItem = "Muster_M"
                                                               Namen.Add(CStr(DG(d, "DataGridView_AllgFlugzDaten").Rows(0).Cells(1).Value))
                                                               d.Close()
                                                           End Sub)
                        ' This menu click opens the pattern dialog that the Im above handles.
                        Klick(Feld(f, "FlugzeugmusterBearbeitenToolStripMenuItem"))
                        ' Only the first two names, the combo items, are sorted; the category read
                        ' for Muster_M stays third.
                        Assert.Equal({"Muster_L", "Muster_M", "Medium (M)"}, Namen.Take(2).OrderBy(Function(n) n, StringComparer.Ordinal).Concat(Namen.Skip(2)))
                        Dim Auswahl As New List(Of String)
                        Im("F_AirField_Flugbewegungen_", Sub(fb)
                                                               ' The selection dialog's handler is set up inside
                                                               ' the traffic dialog's steps, before
                                                               ' PicBox_AircraftNew opens it.
                                                               Im("F_AirField_AirCraft_Auswahl_", Sub(d)
                                                                                                        Dim g = DG(d, "DataGrid_AirCraft")
                                                                                                        For r = 0 To g.RowCount - 1 : Auswahl.Add(CStr(g.Rows(r).Cells(0).Value)) : Next
                                                                                                        d.Close()
                                                                                                    End Sub)
                                                               Druecken(Feld(fb, "PicBox_AircraftNew"))
                                                               fb.Close()
                                                           End Sub)
                        Druecken(Feld(f, "Button_AircraftTraffic_bearbeiten"))
                        ' The selection lists only the .ACD aircraft, not ACR_PARAM_FLEXIBLE.txt
                        ' from the same folder.
                        Assert.Equal({"Muster_L", "Muster_M"}, Auswahl.OrderBy(Function(n) n, StringComparer.Ordinal))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Layers_sublayers_and_the_traffic_mix_are_taken_from_their_dialogs()
        Im_AirField(Sub(f)
                        P.Neu(f, "A1")
                        P.Aufbau(f)
                        Assert.Equal(2, DG(f, "DataGrid_KAufbau").RowCount)
                        ' After Aufbau the first cell holds 5; after Subschichten(f, 40) it holds
                        ' 2, as asserted below.
                        Assert.Equal(5, CInt(AirField_Aufbau(0, 0)))
                        Assert.NotNull(CType(Feld(f, "Picbox_Vorschau"), PictureBox).Image)
                        P.Subschichten(f, 40)
                        Assert.Equal(2, DG(f, "DataGrid_Subschichten").RowCount)
                        Assert.Equal(2, CInt(AirField_Aufbau(0, 0)))
                        ' name, category and weight come from the aircraft files
                        Verkehr(f, "Muster_M 20000 500", "Muster_L 5000 300")
                        ' The array is filled from row 1, with cell (0, 0) holding the count. Row
                        ' 1 is the first aircraft, Muster_M, while grid row 1 (counted from 0) is
                        ' the second, Muster_L.
                        Assert.Equal(2, CInt(AirField_AirCraft_Traffic(0, 0)))
                        Assert.Equal({"Muster_M", "Medium (M)", "78000", "20000", "500"}, Enumerable.Range(1, 5).Select(Function(k) CStr(AirField_AirCraft_Traffic(1, k))))
                        Assert.Equal({"Muster_L", "Light (L)", "23000", "5000", "300"}, Enumerable.Range(1, 5).Select(Function(k) CStr(DG(f, "DataGrid_Aircraft_Traffic").Rows(1).Cells(k).Value)))
                    End Sub)
    End Sub

    ' Delete with no cell of the traffic grid selected keeps every aircraft, and the rebuilt rows
    ' keep number, name, class and weight read-only.
    <Fact>
    Public Sub Deleting_with_no_row_selected_keeps_the_traffic_rows_locked()
        Im_AirField(Sub(f)
                        P.Neu(f, "A1")
                        ' The dialog's results are captured in these locals and asserted after it
                        ' has closed.
                        Dim Zeilen = -1, Gesperrt = False
                        Im("F_AirField_Flugbewegungen_", Sub(fb)
                                                               For Each Name In {"Muster_M", "Muster_L"}
                                                                   Im("F_AirField_AirCraft_Auswahl_", Sub(d)
                                                                                                            Dim g = DG(d, "DataGrid_AirCraft")
                                                                                                            Zellklick(g, 2, Enumerable.Range(0, g.RowCount).First(Function(r) CStr(g.Rows(r).Cells(0).Value) = Name))
                                                                                                        End Sub)
                                                                   Druecken(Feld(fb, "PicBox_AircraftNew"))
                                                               Next
                                                               Dim t = DG(fb, "DataGrid_Aircraft_Traffic")
                                                               ' With no cell selected, the delete press must leave
                                                               ' both rows in place.
                                                               t.ClearSelection()
                                                               Druecken(Feld(fb, "PicBox_AircraftDelete"))
                                                               Zeilen = t.RowCount
                                                               ' Columns 0 to 3 are checked on the second row,
                                                               ' which is rebuilt after the delete attempt.
                                                               Gesperrt = Enumerable.Range(0, 4).All(Function(k) t.Rows(1).Cells(k).ReadOnly)
                                                               fb.Close()
                                                           End Sub)
                        Druecken(Feld(f, "Button_AircraftTraffic_bearbeiten"))
                        Assert.Equal(2, Zeilen)
                        Assert.True(Gesperrt)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Saved_airfield_opens_again_with_layers_traffic_and_climate()
        Im_AirField(Sub(f)
                        P.Neu(f, "A1")
                        P.Aufbau(f)
                        P.Subschichten(f, 40)
                        Verkehr(f, "Muster_L 5000 300")
                        Klima(f, 3)
                        ' The value uses a decimal comma, and 519 expects it back exactly as text.
                        TB(f, "TextBox_F_Boden").Text = "2,5"
                        Druecken(Feld(f, "PicBox_Save"))
                        Assert.True(File.Exists(P.Ordner & "AirField/A1/A1.ACT"))
                        ' the page is filled from the files
                        TB(f, "TextBox_ND").Text = ""
                        Im("F_AirField_AirCraft_Auswahl_", Sub(d)
                                                                 ' Here the selection dialog lists airfields, and the
                                                                 ' saved A1 is its first row.
                                                                 Assert.Equal("A1", CStr(DG(d, "DataGrid_AirCraft").Rows(0).Cells(0).Value))
                                                                 Zellklick(DG(d, "DataGrid_AirCraft"), 2, 0)
                                                             End Sub)
                        Druecken(Feld(f, "PicBox_open"))
                        Assert.Equal("A1", AirField_Name)
                        Assert.Equal(2, DG(f, "DataGrid_KAufbau").RowCount)
                        Assert.Equal(2, DG(f, "DataGrid_Subschichten").RowCount)
                        Assert.Equal(1, DG(f, "DataGrid_Aircraft_Traffic").RowCount)
                        Assert.Equal({"Muster_L", "5000", "300"}, {1, 4, 5}.Select(Function(k) CStr(DG(f, "DataGrid_Aircraft_Traffic").Rows(0).Cells(k).Value)))
                        Assert.Equal("RDO Asphalt 09", CB(f, "Combo_ncT_RDO").Text)
                        Assert.Equal(0, CB(f, "Combo_H_TOF").SelectedIndex)
                        Assert.Equal({"3", "2025", "2,5"}, {"ND", "JdVerkF", "F_Boden"}.Select(Function(n) TB(f, "TextBox_" & n).Text))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Fatigue_of_a_single_wheel_aircraft_fills_results_decisive_point_and_ACR_PCR()
        Im_AirField(Sub(f)
                        P.Neu(f, "A1")
                        ' Test_S is written into the airfield's aircraft folder before the layers
                        ' and traffic refer to it.
                        Test_S()
                        P.Aufbau(f)
                        P.Subschichten(f, 40)
                        Verkehr(f, "Test_S 5000 300")
                        Klima(f, 2)
                        Druecken(Feld(f, "PicBox_Calc"))
                        ' fleet fatigue in the last year
                        Dim Max = Enumerable.Range(1, AirField_KoordKn(0, 0)).Max(Function(k) AirField_RDO_Erg_QV(2, k, 2))
                        Assert.True(Max > 0, "fatigue " & Max)
                        Assert.NotNull(CType(Feld(f, "PicBox_AirField"), PictureBox).Image)
                        Dim Dateien = Directory.GetFiles(P.Ordner & "AirField/A1", "*", SearchOption.AllDirectories).Select(Function(d) Path.GetFileName(d)).ToList()
                        For Each Endung In {"Test_S_Beansp.ACE", "A1_T.APK", "A1_ErmStatus_QV.ERG", "Test_S_ErmStatus.ERG"}
                            Assert.Contains(Endung, Dateien)
                        Next
                        ' the fleet's result read back as the window's Open reads it
                        Dim Gelesen(,,) As Double = Nothing, Fehler As Integer
                        ' The result files are read back into a fresh array; Fehler 0 is the
                        ' success the assert requires.
                        AD_DatVerw.BriviVex_DatV.BriviVex_Erg_einlesen("A1", "", AirField_Para_VB, AirField_KoordKn, AirField_Para_BerOpt, Gelesen, Fehler, 2)
                        Assert.Equal(0, Fehler)
                        ' The read-back maximum must match the value in memory to 4 decimals.
                        Assert.Equal(Max, Enumerable.Range(1, AirField_KoordKn(0, 0)).Max(Function(k) Gelesen(2, k, 2)), 4)
                        ' the largest fatigue of each sublayer
                        Dim Zeilen As New List(Of String)
                        Im("F_AirField_max_ErmStatus_", Sub(d)
                                                              Dim g = DG(d, "DataGridView_Erg")
                                                              For r = 0 To g.RowCount - 1 : Zeilen.Add(CStr(g.Rows(r).Cells(6).Value)) : Next
                                                              d.Close()
                                                          End Sub)
                        ' The menu item is reached by reflection as a non-public instance property
                        ' and clicked to open the table dialog handled above.
                        CType(f.GetType().GetProperty("InTabelleAusgebenToolStripMenuItem", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), ToolStripItem).PerformClick()
                        Assert.Equal(2, Zeilen.Count)
                        ' The table shows values rounded to 4 decimals, so Max is rounded the same
                        ' way before the comparison.
                        Assert.Equal(Math.Round(Max, 4), Zeilen.Max(Function(z) AD_0.Func_2.Str2Val(z)), 4)
                        ' decisive point in subgrade category B: the aircraft's share of it
                        Im("F_AirField_SubCat_NP_", Sub(d)
                                                          ' Index 1 is category B, which TextBox_SubCat must
                                                          ' then show.
                                                          CB(d, "ComboBox_SubCat").SelectedIndex = 1
                                                          CB(d, "ComboBox_mNP").SelectedIndex = 0
                                                          Druecken(Feld(d, "Button_OK"))
                                                      End Sub)
                        Druecken(Feld(f, "Button_NP_berechnen"))
                        Dim AC = DG(f, "DataGridView_Erg_ErmStatus_Aircraft")
                        Assert.Equal(1, AC.RowCount)
                        Assert.Equal("Test_S", CStr(AC.Rows(0).Cells(1).Value))
                        Assert.Equal("B", TB(f, "TextBox_SubCat").Text)
                        ' ACR at its maximum mass in category B
                        Druecken(Feld(f, "Button_ACR_PCR_bestimmen"))
                        Dim ACR = DG(f, "DataGrid_ACR_PCR")
                        Assert.Equal(1, ACR.RowCount)
                        Assert.Equal({"Test_S", "23000", "7"}, {0, 4, 5}.Select(Function(k) CStr(ACR.Rows(0).Cells(k).Value)))
                        ' lateral wander σ = 300 mm in classes of the element width 100 mm
                        Dim QV = ("", "")
                        Im("F_AirField_QV_Vorschau_", Sub(d)
                                                            ' The class count and first class position are read
                                                            ' while the preview is open; the dialog is then
                                                            ' closed so the steps go on.
                                                            QV = (TB(d, "RDO_Q_Vorschau_QV_txt_AnzKl").Text, TB(d, "RDO_Q_Vorschau_QV_txt_Abst1Kl").Text)
                                                            d.Close()
                                                        End Sub)
                        ' Clicking cell 5 (the σ of row 0) opens the preview. Fifteen classes 100
                        ' mm apart that start at -700 end at +700, symmetric about 0.
                        Zellklick(DG(f, "DataGrid_Aircraft_Traffic"), 5, 0)
                        Assert.Equal(("15", "-700"), QV)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Calculation_refuses_no_file_and_fewer_than_two_layers()
        Dim Codes As New List(Of String)
        Im_AirField(Sub(f)
                        ' The first code is taken before any airfield file exists, and the second
                        ' after a new airfield with climate but no layers.
                        Codes.Add(P.Fehlercode(f))
                        P.Neu(f, "A1")
                        Klima(f, 1)
                        Codes.Add(P.Fehlercode(f))
                        ' KoordKn(0, 0) staying 0 shows that the refused calculation set up no
                        ' nodes.
                        Assert.Equal(0, CInt(AirField_KoordKn(0, 0)))
                    End Sub)
        Assert.Equal({"210", "211"}, Codes)
    End Sub

    ' The legend's limit: text that is no number is reported, and the limit stays.
    <Fact>
    Public Sub Scale_legend_reports_a_limit_that_is_no_number_and_keeps_the_old_one()
        Dim Meldung = ""
        Im_AirField(Sub(f)
                        P.Neu(f, "A1")
                        ' A known limit of 50 is set first, so the check after the bad input shows
                        ' it was kept.
                        AirField_Skala_Optionen(4) = 50.0
                        ' Legende_Grenzwert returns the message raised for the text, which is
                        ' asserted once the window has closed.
                        Meldung = Legende_Grenzwert(f, "fünfzig")
                        Assert.Equal(50.0, AirField_Skala_Optionen(4))
                    End Sub)
        Assert.Equal("Fehlerhafte Eingangsdaten!", Meldung)
    End Sub

End Class
