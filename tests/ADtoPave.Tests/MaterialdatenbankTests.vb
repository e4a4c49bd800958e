Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_DatVerw
Imports DALRODOR

' 007 DALRODOR: the material database window, opened through MDB_Starten as F_AD_Main opens it,
' in a project made in the temp folder with the template's database Beispiel (type 1: AC11_DS
' (ADS), Boden_1, AC16_BS (ABS), AC32_TS (ATS), Boden_15, Boden_45, Boden_80); and 004's
' database and design file readers and writers.
Public Class MaterialdatenbankTests
    Implements IDisposable

    ''' <summary>
    ''' Each test's own project folder. It ends in a separator so that paths can be built by plain
    ''' concatenation, as in Ordner &amp; "Material/...".
    ''' </summary>
    Private ReadOnly Ordner As String

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so every test works on a fresh copy
    ''' of the template's Material folder. The constructor also resets the shared globals that
    ''' earlier tests may have changed.
    ''' </summary>
    Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "ADtoPave_MDB_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Dim Vorlage = Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt", "Material")
        For Each d In Directory.GetFiles(Vorlage, "*", SearchOption.AllDirectories)
            ' Substring(Vorlage.Length) keeps the leading separator and the path below the
            ' template. For example, ".../Vorlageprojekt/Material/Beispiel/Beispiel.MDB" becomes
            ' Ordner & "Material/Beispiel/Beispiel.MDB".
            Dim Ziel = Ordner & "Material" & d.Substring(Vorlage.Length)
            ' File.Copy does not create folders, so each target folder is created first.
            Directory.CreateDirectory(Path.GetDirectoryName(Ziel))
            File.Copy(d, Ziel)
        Next
        ' These are module globals shared by the whole program. The windows and readers below take
        ' the project path from Prog_Projekt_Pfad, so it must be set before any of them runs.
        Prog_Projekt_Pfad = Ordner
        Prog_SPN_index = 1
        Prog_Nutzer_Mod = 1
        ' MDB_Name is cleared so that no test starts with a database name left by another test.
        MDB_Name = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test and removes the copy together with everything the test wrote into
        ' it.
        Directory.Delete(Ordner, True)
    End Sub

    ' Runs Starter on the window thread with the answers Vorher set up.
    Private Shared Sub Laufen(ByVal Vorher As Action, ByVal Starter As Action)
        ' Vorher runs first in the same action, so the answers for the windows that Starter opens
        ' are in place before Starter blocks on them.
        Starten(Sub()
                    Vorher()
                    Starter()
                End Sub)
    End Sub

    ' Opens the MDB window, runs Schritte in it and closes it.
    Private Sub Im_Fenster(ByVal Schritte As Action(Of Form))
        ' The answer for the main window is registered before MDB_Starten opens it. Close sits in
        ' Finally so that a failing step still closes the window and lets MDB_Starten return.
        Laufen(Sub() Im("F_MDB_Main_", Sub(f)
                                           Try
                                               Schritte(f)
                                           Finally
                                               f.Close()
                                           End Try
                                       End Sub), AddressOf DALRODOR_Main.MDB_Starten)
    End Sub

    ' Datei > Öffnen and a click on "öffnen" in the first row of the picker.
    Private Sub Oeffnen(ByVal f As Form)
        ' The picker's answer is set up before the open icon is clicked. The picker is answered by
        ' clicking the content of column 3 in row 0.
        Im("F_MDB_Open_", Sub(o) Zelle_klicken(Grid(o, "DataGrid_Datei"), 3, 0))
        Klick(Feld(f, "PicBox_MDBopen"))
    End Sub

    Private Shared Function Grid(ByVal f As Form, ByVal Name As String) As DataGridView
        Return CType(Feld(f, Name), DataGridView)
    End Function

    Private Shared Sub Zelle_klicken(ByVal g As DataGridView, ByVal Spalte As Integer, ByVal Zeile As Integer)
        ' OnCellContentClick is protected, so it is invoked through reflection. It raises
        ' CellContentClick as a click on the cell's content would, without the pointer or the
        ' grid's layout being involved.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(Spalte, Zeile)})
    End Sub

    ' The material name dialog (add and copy) answered with Name.
    Private Sub Name_geben(ByVal Name As String)
        ' Registered before the add or copy icon is clicked, because the name dialog opens from
        ' that click.
        Im("F_MDB_Material_neu_", Sub(d)
                                      CType(Feld(d, "TextBox_MatBez"), TextBox).Text = Name
                                      Klick(Feld(d, "Button_OK"))
                                  End Sub)
    End Sub

    ' Mono's file dialog: the path into its name box, then Open.
    Private Shared Sub Datei_waehlen(ByVal d As Form, ByVal Pfad As String)
        Dim Alle = Steuerelemente(d)
        ' The name box is taken to be the last ComboBox in DropDown style in the dialog's control
        ' tree. Last and First throw if nothing matches.
        Alle.OfType(Of ComboBox).Last(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Pfad
        ' The "&" is removed because it marks the button's access key in its text. Both the
        ' English and the German caption are accepted.
        Alle.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Öffnen").PerformClick()
    End Sub

    ''' <summary>
    ''' Depth-first list: each control is followed by all of its descendants.
    ''' </summary>
    Private Shared Function Steuerelemente(ByVal c As Control) As List(Of Control)
        Dim Liste As New List(Of Control)
        For Each k As Control In c.Controls
            Liste.Add(k) : Liste.AddRange(Steuerelemente(k))
        Next
        Return Liste
    End Function

    ''' <summary>
    ''' Calls MDB_oeffnen with 1 as its first argument and keeps only Steif and, if asked, Kaelte.
    ''' The other tables are discarded. Fe is returned, and the tests expect 0 for a database that
    ''' was read.
    ''' </summary>
    Private Function Lesen(ByVal Name As String, ByRef Steif(,) As Object, Optional ByRef Kaelte(,) As Object = Nothing) As Integer
        Dim Erm(,) As Object = Nothing, Kosten(,) As Object = Nothing, Prob(,) As Object = Nothing, Fe As Integer
        DALRODOR_DatV.MDB_oeffnen(1, Name, Steif, Erm, Kaelte, Kosten, Prob, Fe)
        Return Fe
    End Function

    <Fact>
    Public Sub Open_loads_the_database_picked_in_the_list()
        Im_Fenster(Sub(f)
                       Oeffnen(f)
                       Assert.Equal("Beispiel", MDB_Name)
                       ' Row 0 holds the header: the material count in column 0 (7 in the
                       ' template) and the database type in column 1.
                       Assert.Equal(7, CInt(MDB_Daten_Steif(0, 0)))
                       Assert.Equal(1, CInt(MDB_Daten_Steif(0, 1)))
                       Assert.Equal("AC11_DS", MDB_Daten_Steif(1, 1))
                       Assert.Equal(35000.0, CDbl(MDB_Daten_Steif(1, 4)))
                       ' The main grid has one row per material, so its count matches
                       ' MDB_Daten_Steif(0, 0).
                       Assert.Equal(7, Grid(f, "MDB_DataGrid").RowCount)
                       Assert.Equal("Boden_1", Grid(f, "MDB_DataGrid").Rows(1).Cells(1).Value)
                   End Sub)
    End Sub

    <Fact>
    Public Sub New_database_is_saved_with_its_type_and_read_back()
        Im_Fenster(Sub(f)
                       Im("F_MDB_neu_", Sub(d)
                                            CType(Feld(d, "TextBox_MDB_Bez"), TextBox).Text = "NeuDB"
                                            ' Index 1 of the type list gives type 2, as checked on
                                            ' MDB_Daten_Steif(0, 1) below.
                                            CType(Feld(d, "ComboBox_MDB_Typ"), ComboBox).SelectedIndex = 1
                                            Klick(Feld(d, "Button_OK"))
                                        End Sub)
                       Klick(Feld(f, "PicBox_MDBNew"))
                       Assert.Equal("NeuDB", MDB_Name)
                       ' A new database starts with no materials.
                       Assert.Equal(0, CInt(MDB_Daten_Steif(0, 0)))
                       Assert.Equal(2, CInt(MDB_Daten_Steif(0, 1)))
                       Name_geben("Poly_DS")
                       Im("F_MDB_Material_Para_", Sub(p)
                                                      ' A decimal comma, read back as 1.5 by Str2Val after
                                                      ' the save.
                                                      Grid(p, "MDB_DataGrid_Steif").Rows(0).Cells(1).Value = "1,5"
                                                      Klick(Feld(p, "Button_OK"))
                                                  End Sub)
                       ' The name and parameter answers are registered in the order the windows
                       ' appear, and only then is the add icon clicked.
                       Klick(Feld(f, "PicBox_MatNew"))
                       Klick(Feld(f, "PicBox_MDBSave"))
                   End Sub)
        ' Saved as Material/<name>/<name>.MDB, with the type in a header line "MDB-Typ :2".
        Dim Datei = Ordner & "Material/NeuDB/NeuDB.MDB"
        Assert.Contains("MDB-Typ :2", File.ReadAllLines(Datei))
        Dim Steif(,) As Object = Nothing
        Assert.Equal(0, Lesen("NeuDB", Steif))
        Assert.Equal(1, CInt(Steif(0, 0)))
        Assert.Equal(2, CInt(Steif(0, 1)))
        Assert.Equal("Poly_DS", Steif(1, 1))
        Assert.Equal(1.5, Func_2.Str2Val(Steif(1, 3)))
    End Sub

    <Fact>
    Public Sub A_database_of_type_2_takes_a_second_material()
        Im_Fenster(Sub(f)
                       Im("F_MDB_neu_", Sub(d)
                                            CType(Feld(d, "TextBox_MDB_Bez"), TextBox).Text = "NeuDB"
                                            CType(Feld(d, "ComboBox_MDB_Typ"), ComboBox).SelectedIndex = 1
                                            Klick(Feld(d, "Button_OK"))
                                        End Sub)
                       Klick(Feld(f, "PicBox_MDBNew"))
                       ' Each soil takes three steps in order: the name answer, the parameter
                       ' answer (class Boden, value 45), then the add click.
                       For Each Name In {"Boden_1", "Boden_2"}
                           Name_geben(Name)
                           Im("F_MDB_Material_Para_", Sub(p)
                                                          CType(Feld(p, "MDB_combo_MatK"), ComboBox).SelectedItem = "Boden"
                                                          Grid(p, "MDB_DataGrid_Steif").Rows(0).Cells(1).Value = "45"
                                                          Klick(Feld(p, "Button_OK"))
                                                      End Sub)
                           Klick(Feld(f, "PicBox_MatNew"))
                       Next
                       Assert.Equal(2, Grid(f, "MDB_DataGrid").RowCount)
                       ' In a type 2 database the second material's name is also found in row 2 of
                       ' MDB_Daten_Kosten.
                       Assert.Equal("Boden_2", MDB_Daten_Kosten(2, 1))
                   End Sub)
    End Sub

    <Fact>
    Public Sub Materials_are_added_edited_copied_deleted_and_sorted()
        Im_Fenster(Sub(f)
                       Oeffnen(f)
                       Dim Auswahl = CType(Feld(f, "MDB_combo_MatA"), ComboBox)
                       ' add AC22_BS (ABS) with its master curve
                       Name_geben("AC22_BS")
                       Im("F_MDB_Material_Para_", Sub(p)
                                                      CType(Feld(p, "MDB_combo_MatK"), ComboBox).SelectedItem = "ABS"
                                                      ' The six values fill grid rows 0 to 5. Grid row i
                                                      ' lands in column i + 3 of the material's row, so
                                                      ' -1,4 in row 2 becomes MDB_Daten_Steif(8, 5) and
                                                      ' the E_max edit in row 1 becomes column 4.
                                                      Dim w = {"60", "30000", "-1,4", "0,8", "20", "1"}
                                                      For i = 0 To 5 : Grid(p, "MDB_DataGrid_Steif").Rows(i).Cells(1).Value = w(i) : Next
                                                      Klick(Feld(p, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "PicBox_MatNew"))
                       Assert.Equal(8, CInt(MDB_Daten_Steif(0, 0)))
                       Assert.Equal({"AC22_BS", "ABS"}, {MDB_Daten_Steif(8, 1), MDB_Daten_Steif(8, 2)})
                       Assert.Equal(-1.4, CDbl(MDB_Daten_Steif(8, 5)))
                       Assert.Equal(8, Grid(f, "MDB_DataGrid").RowCount)
                       ' edit: E_max 32000
                       Auswahl.SelectedItem = "AC22_BS"
                       Im("F_MDB_Material_Para_", Sub(p)
                                                      Grid(p, "MDB_DataGrid_Steif").Rows(1).Cells(1).Value = "32000"
                                                      Klick(Feld(p, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "PicBox_MatEdit"))
                       Assert.Equal(32000.0, CDbl(MDB_Daten_Steif(8, 4)))
                       ' copy AC11_DS, then delete the copy
                       Auswahl.SelectedItem = "AC11_DS"
                       Name_geben("AC11_Kopie")
                       ' The copy's parameters are accepted unchanged, so it keeps AC11_DS's class
                       ' and E_max of 35000.
                       Im("F_MDB_Material_Para_", Sub(p) Klick(Feld(p, "Button_OK")))
                       Klick(Feld(f, "PicBox_MatCopy"))
                       Assert.Equal(9, CInt(MDB_Daten_Steif(0, 0)))
                       Assert.Equal({"AC11_Kopie", "ADS", "35000"}, {MDB_Daten_Steif(9, 1), MDB_Daten_Steif(9, 2), CStr(MDB_Daten_Steif(9, 4))})
                       Auswahl.SelectedItem = "AC11_Kopie"
                       ' Deleting asks for confirmation first, so the notice is answered with OK
                       ' before the delete icon is clicked.
                       Im("F_MDB_Mat_Hinweis_", Sub(h) Klick(Feld(h, "Button_OK")))
                       Klick(Feld(f, "PicBox_MatDelete"))
                       Assert.Equal(8, CInt(MDB_Daten_Steif(0, 0)))
                       Assert.DoesNotContain("AC11_Kopie", Auswahl.Items.Cast(Of String))
                       ' sort: asphalt from the top down, then soil
                       Klick(Feld(f, "PicBox_MatSort"))
                       Assert.Equal({"AC11_DS", "AC16_BS", "AC22_BS", "AC32_TS", "Boden_1", "Boden_15", "Boden_45", "Boden_80"},
                                    Enumerable.Range(1, 8).Select(Function(i) MDB_Daten_Steif(i, 1)))
                       ' The grid follows the sorted array: the third row now shows AC22_BS.
                       Assert.Equal("AC22_BS", Grid(f, "MDB_DataGrid").Rows(2).Cells(1).Value)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Layer_modulus_of_a_base_layer_is_fitted_to_its_EV2_over_the_subgrade()
        Im_Fenster(Sub(f)
                       ' Button3 is clicked before the grid is used.
                       Klick(Feld(f, "Button3"))
                       ' The count is set to 2 first, because the loop below writes grid rows 0
                       ' and 1: the base layer over the subgrade.
                       CType(Feld(f, "MDB_Num_SModul"), NumericUpDown).Value = 2
                       Dim g = Grid(f, "MDB_DataGrid_SModul")
                       ' Column 5 is left as Nothing. After the calculation it holds the fitted
                       ' layer modulus: 170 for the FSS base over a subgrade of 45, while the
                       ' subgrade keeps its 45.
                       Dim Zeilen = {({"FSS 0/32", "FSS", "120", "300", Nothing, "0,5", "1"}), ({"Boden", "Boden", "45", "0", Nothing, "0,5", "1"})}
                       For z = 0 To 1
                           For c = 1 To 7 : g.Rows(z).Cells(c).Value = Zeilen(z)(c - 1) : Next
                       Next
                       Klick(Feld(f, "MDB_Button_Ber_SModul"))
                       ' A precision of 0 compares the value rounded to whole numbers.
                       Assert.Equal(170.0, Func_2.Str2Val(g.Rows(0).Cells(5).Value), 0)
                       Assert.Equal(45.0, Func_2.Str2Val(g.Rows(1).Cells(5).Value))
                   End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_or_unreadable_database_is_refused_with_its_code()
        ' Steif is filled beforehand so the test can show that a failed read leaves it as it was.
        Dim Steif(,) As Object = New Object(1, 8) {}
        Steif(0, 0) = 7
        Assert.True(Lesen("GibtEsNicht", Steif) > 0)
        Assert.Equal(7, Steif(0, 0))
        ' a first data row with no TAB in 1200 characters
        Directory.CreateDirectory(Ordner & "Material/Kaputt")
        ' The template's first 9 lines, followed by one line of 1200 "x" with no TAB, make a file
        ' that the reader must reject.
        Dim Kopf = File.ReadAllLines(Ordner & "Material/Beispiel/Beispiel.MDB").Take(9).Concat({New String("x"c, 1200)})
        File.WriteAllLines(Ordner & "Material/Kaputt/Kaputt.MDB", Kopf)
        Dim Fe As Integer, Gezeigt As Boolean
        ' The reader shows F_AD_Error for this file, so it runs through Laufen with the error
        ' window answered. Both the code 4 and the window having been shown are checked.
        Laufen(Sub() Im("F_AD_Error", Sub(e)
                                          Gezeigt = True
                                          e.Close()
                                      End Sub),
               Sub() Fe = Lesen("Kaputt", Steif))
        Assert.Equal(4, Fe)
        Assert.True(Gezeigt)
    End Sub

    <Fact>
    Public Sub Cold_parameters_are_fitted_to_the_support_points()
        Im_Fenster(Sub(f)
                       Oeffnen(f)
                       CType(Feld(f, "MDB_combo_MatA"), ComboBox).SelectedItem = "AC11_DS"
                       Im("F_MDB_Material_Para_", Sub(p)
                                                      CType(Feld(p, "TabControl1"), TabControl).SelectedIndex = 2
                                                      CType(Feld(p, "MDB_check_Kaelte"), CheckBox).Checked = False
                                                      ' The answers are nested because the support point
                                                      ' window opens from the parameter window. Row 0 of
                                                      ' its grid holds the temperatures; row 1 is filled
                                                      ' with the stresses.
                                                      Im("F_MDB_Material_Para_Stuetzstellen_", Sub(st)
                                                                                                   ' sigma = 1E-6 (25 - T)^4 at the support points
                                                                                                   Dim g = Grid(st, "DataGridView1")
                                                                                                   For c = 1 To g.ColumnCount - 1
                                                                                                       ' For example, at T = -25 the stress is 1E-6 × 50^4
                                                                                                       ' = 6.25.
                                                                                                       g.Rows(1).Cells(c).Value = CStr(0.000001 * (25 - CDbl(g.Rows(0).Cells(c).Value)) ^ 4)
                                                                                                   Next
                                                                                                   Klick(Feld(st, "Button_Para_bestimmen"))
                                                                                                   Klick(Feld(st, "Button_Para_uebernehmen"))
                                                                                               End Sub)
                                                      Klick(Feld(p, "MDB_MWD_Button_Kaelte_Eingabe"))
                                                      Klick(Feld(p, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "PicBox_MatEdit"))
                       ' The fit returns the factor 1E-6. The value 0.390625 in column 7 equals
                       ' 1E-6 × 25^4.
                       Assert.Equal(0.000001, CDbl(MDB_Daten_Kaelte(1, 3)), 8)
                       Assert.Equal(0.390625, CDbl(MDB_Daten_Kaelte(1, 7)), 3)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Test_data_attached_to_a_material_is_copied_and_shown()
        Dim Versuch = Ordner & "Versuch.AZF"
        ' A test data file written by hand: header lines, column names and units, then two rows at
        ' 20 °C and -10 °C.
        File.WriteAllLines(Versuch, {"Auftragszusatzfile", "Anzahl Spalten: 3", "Anzahl Zeilen: 2", "---", "T" & vbTab & "f" & vbTab & "E-Modul",
                                     "[C]" & vbTab & "[Hz]" & vbTab & "[N/mm2]", "---", "20" & vbTab & "10" & vbTab & "5000", "-10" & vbTab & "10" & vbTab & "20000"})
        Dim Gezeigt As Object = Nothing
        Im_Fenster(Sub(f)
                       Oeffnen(f)
                       Klick(Feld(f, "Button2"))
                       CType(Feld(f, "MDB_combo_MatA"), ComboBox).SelectedItem = "AC11_DS"
                       Im("F_MDB_Material_Para_", Sub(p)
                                                      Im("DialogForm", Sub(d) Datei_waehlen(d, Versuch))
                                                      Klick(Feld(p, "MDB_MWD_Button_Steif"))
                                                      Klick(Feld(p, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "PicBox_MatEdit"))
                       ' The material's row is marked with 1 and the file name AC11_DS_Steif, and
                       ' the file is copied into the database's folder.
                       Assert.Equal({"1", "AC11_DS_Steif"}, {CStr(MDB_Daten_prob(1, 2)), CStr(MDB_Daten_prob(1, 3))})
                       Assert.True(File.Exists(Ordner & "Material/Beispiel/AC11_DS_Steif.AZF"))
                       Im("F_MDB_VD_Anzeige_", Sub(v)
                                                   Dim g = Grid(v, "DataGrid")
                                                   ' The values are read before the window is closed.
                                                   ' Row 1 is the -10 °C row, with the temperature in
                                                   ' cell 1 and the modulus in cell 3.
                                                   Gezeigt = {g.RowCount, g.Rows(1).Cells(1).Value, g.Rows(1).Cells(3).Value}
                                                   v.Close()
                                               End Sub)
                       Klick(Feld(f, "MDB_Button_DateiSteif"))
                   End Sub)
        ' The values are compared as Double because the cells may hold text.
        Assert.Equal({2.0, -10.0, 20000.0}, CType(Gezeigt, Object()).Select(Function(x) CDbl(x)))
    End Sub

    <Fact>
    Public Sub Preview_shows_an_asphalt_with_its_curves_and_a_soil_with_its_value()
        Dim Punkte As Integer, E_max As Object = Nothing, EV2 As Object = Nothing
        Im_Fenster(Sub(f)
                       Oeffnen(f)
                       ' Clicking column 4 on row 0 (the asphalt AC11_DS) opens the asphalt
                       ' preview with its curve. Row 1 (Boden_1) opens the general preview with
                       ' its single value.
                       Im("F_MDB_Vorschau_ASP_", Sub(v)
                                                     Punkte = CType(Feld(v, "MDB_Chart1_ASP"), DataVisualization.Charting.Chart).Series(0).Points.Count
                                                     E_max = Grid(v, "MDB_ASP_DataGrid_Steif").Rows(1).Cells(1).Value
                                                     v.Close()
                                                 End Sub)
                       Zelle_klicken(Grid(f, "MDB_DataGrid"), 4, 0)
                       Im("F_MDB_Vorschau_Allg_", Sub(v)
                                                      EV2 = Grid(v, "MDB_Allg_DataGrid_Steif").Rows(0).Cells(1).Value
                                                      v.Close()
                                                  End Sub)
                       Zelle_klicken(Grid(f, "MDB_DataGrid"), 4, 1)
                   End Sub)
        Assert.Equal(50, Punkte)
        Assert.Equal(35000.0, CDbl(E_max))
        Assert.Equal(45.0, CDbl(EV2))
    End Sub

    <Fact>
    Public Sub Imported_material_gets_a_free_name_and_compares_equal_to_its_source()
        Dim Extern = Ordner & "Extern" & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Extern)
        ' The external database is made from the template's .MDB and .MDP files under another
        ' name.
        File.Copy(Ordner & "Material/Beispiel/Beispiel.MDB", Extern & "Extern.MDB")
        File.Copy(Ordner & "Material/Beispiel/Beispiel.MDP", Extern & "Extern.MDP")
        Dim Kurven As DataVisualization.Charting.SeriesCollection = Nothing
        Im_Fenster(Sub(f)
                       Oeffnen(f)
                       Im("F_MDB_Import_", Sub(i)
                                               Im("DialogForm", Sub(d) Datei_waehlen(d, Extern & "Extern.MDB"))
                                               Klick(Feld(i, "MDB_Button_LadenExt"))
                                               Dim g = Grid(i, "MDB_DataGrid_ext")
                                               g.ClearSelection()
                                               ' Only the first material's cell is selected, so
                                               ' exactly one material is copied.
                                               g.Rows(0).Cells(1).Selected = True
                                               Klick(Feld(i, "MDB_PicBox_kopieren"))
                                               Klick(Feld(i, "MDB_Button_beenden"))
                                           End Sub)
                       Klick(Feld(f, "PicBox_MatImport"))
                       Assert.Equal(8, CInt(MDB_Daten_Steif(0, 0)))
                       ' AC11_DS already exists, so the import gets the suffix _1 and becomes row
                       ' 8 with the source's E_max.
                       Assert.Equal({"AC11_DS_1", "35000"}, {MDB_Daten_Steif(8, 1), CStr(MDB_Daten_Steif(8, 4))})
                       Assert.Equal("AC11_DS_1", MDB_Daten_SPP(8, 1))
                       ' both compared (the first and fourth asphalt): the same master curve twice
                       Im("F_MDB_MatVerg_ASP_", Sub(v)
                                                    Dim g = Grid(v, "DataGrid_MatAuswahl")
                                                    g.Rows(0).Cells(1).Value = True : g.Rows(3).Cells(1).Value = True
                                                    Klick(Feld(v, "Button_Aktualisieren"))
                                                    Kurven = CType(Feld(v, "MDB_Chart1_ASP"), DataVisualization.Charting.Chart).Series
                                                    v.Close()
                                                End Sub)
                       Klick(Feld(f, "MaterialvergleichToolStripMenuItem"))
                   End Sub)
        Assert.Equal({"AC11_DS", "AC11_DS_1"}, Kurven.Select(Function(k) k.Name))
        Assert.NotEmpty(Kurven(0).Points)
        ' The same parameters give identical curve values point by point.
        Assert.Equal(Kurven(0).Points.Select(Function(p) p.YValues(0)), Kurven(1).Points.Select(Function(p) p.YValues(0)))
    End Sub

    <Fact>
    Public Sub Asphalt_tools_give_modulus_its_temperature_curve_and_allowed_load_cycles()
        Dim E As String = "", N As String = "", m As Object = Nothing, Kurve As DataVisualization.Charting.DataPointCollection = Nothing
        Im_Fenster(Sub(f)
                       Oeffnen(f)
                       ' AC11_DS with the shift factor m = 20000 K instead of the template's 22000
                       CType(Feld(f, "MDB_combo_MatA"), ComboBox).SelectedItem = "AC11_DS"
                       Im("F_MDB_Material_Para_", Sub(p)
                                                      Grid(p, "MDB_DataGrid_Steif").Rows(5).Cells(1).Value = "20000"
                                                      Klick(Feld(p, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "PicBox_MatEdit"))
                       Im("F_MDB_Tools_ASP_", Sub(t)
                                                  ' The tool works on the first material in its list,
                                                  ' here the edited AC11_DS.
                                                  CType(Feld(t, "MDB_Combo_Mat_MGA"), ComboBox).SelectedIndex = 0
                                                  m = Grid(t, "MDB_ASP_DataGrid_Steif").Rows(5).Cells(1).Value
                                                  CType(Feld(t, "MDB_ASP_txt_T"), TextBox).Text = "20"
                                                  CType(Feld(t, "MDB_ASP_txt_f"), TextBox).Text = "10"
                                                  Klick(Feld(t, "MDB_Button_akt"))
                                                  ' At 20 °C and 10 Hz, x = 1, so E = 34950 / (1 +
                                                  ' e^-0.8) + 50 ≈ 24 165. The text shows this with a
                                                  ' group separator as "24.165".
                                                  E = CType(Feld(t, "MDB_ASP_txt_E"), TextBox).Text
                                                  Kurve = CType(Feld(t, "MDB_Chart2_ASP"), DataVisualization.Charting.Chart).Series(0).Points
                                                  CType(Feld(t, "TabControl1"), TabControl).SelectedIndex = 1
                                                  CType(Feld(t, "MDB_ASP_txt_Erm_elAnfD"), TextBox).Text = "0,1"
                                                  Klick(Feld(t, "MDB_Button_akt_Erm"))
                                                  N = CType(Feld(t, "MDB_ASP_txt_Erm_NMakro"), TextBox).Text
                                                  t.Close()
                                              End Sub)
                       Klick(Feld(f, "ToolsFürAsphaltToolStripMenuItem"))
                   End Sub)
        ' AC11_DS: E = 34950 / (1 + exp(-1,5 x + 0,7)) + 50 with x = log10(10 Hz) + 20000 (1/(T + 273,15) - 1/293,15) / ln 10,
        ' so x = 1 at 20 °C; N = 10^2 * 0,1^-4
        Assert.Equal(20000.0, m)
        Assert.Equal("24.165", E)
        Dim Bei = Function(T As Double) Kurve.First(Function(p) p.XValue = T).YValues(0)
        Assert.Equal(E, Bei(20).ToString("n0"))
        ' At -30 °C, x is large and E approaches 35000. At 60 °C, x ≈ 1 - 8.19 / 2.303 ≈ -2.56, so
        ' E ≈ 34950 / (1 + e^4.54) + 50 ≈ 421.
        Assert.InRange(Bei(-30), 34900, 35000)
        Assert.InRange(Bei(60), 400, 440)
        Assert.Equal(1000000.0, Func_2.Str2Val(N))
    End Sub

    <Fact>
    Public Sub Asphalt_tools_of_a_type_4_database_give_the_reduced_frequency_of_the_modulus()
        Dim x As String = ""
        Im_Fenster(Sub(f)
                       Im("F_MDB_neu_", Sub(d)
                                            CType(Feld(d, "TextBox_MDB_Bez"), TextBox).Text = "NeuDB"
                                            ' Index 3 of the type list gives database type 4.
                                            CType(Feld(d, "ComboBox_MDB_Typ"), ComboBox).SelectedIndex = 3
                                            Klick(Feld(d, "Button_OK"))
                                        End Sub)
                       Klick(Feld(f, "PicBox_MDBNew"))
                       ' the template's AC11_DS as type 4: E_min, E_max, A1 = b3 m, A2 = b3, B = b4, T_R
                       Name_geben("AC11_T")
                       Im("F_MDB_Material_Para_", Sub(p)
                                                      CType(Feld(p, "MDB_combo_MatK"), ComboBox).SelectedItem = "ADS"
                                                      Dim w = {"50", "35000", "-33000", "-1,5", "0,7", "20"}
                                                      For i = 0 To 5 : Grid(p, "MDB_DataGrid_Steif").Rows(i).Cells(1).Value = w(i) : Next
                                                      Klick(Feld(p, "Button_OK"))
                                                  End Sub)
                       Klick(Feld(f, "PicBox_MatNew"))
                       Im("F_MDB_Tools_ASP_", Sub(t)
                                                  CType(Feld(t, "MDB_Combo_Mat_MGA"), ComboBox).SelectedIndex = 0
                                                  CType(Feld(t, "MDB_ASP_txt_T"), TextBox).Text = "0"
                                                  CType(Feld(t, "MDB_ASP_txt_f"), TextBox).Text = "10"
                                                  Klick(Feld(t, "MDB_Button_akt"))
                                                  ' A1 / A2 = -33000 / -1.5 = 22000, and 1/273.15 -
                                                  ' 1/293.15 ≈ 0.00024977. So x = 1 + 22000 ×
                                                  ' 0.00024977 / 2.302585 ≈ 3.386415.
                                                  x = CType(Feld(t, "MDB_ASP_txt_x"), TextBox).Text
                                                  t.Close()
                                              End Sub)
                       Klick(Feld(f, "ToolsFürAsphaltToolStripMenuItem"))
                   End Sub)
        ' x = log10(10 Hz) + A1 / A2 (1/273,15 - 1/293,15) / ln 10
        Assert.Equal(3.386415, Func_2.Str2Val(x), 6)
    End Sub

    <Fact>
    Public Sub Design_files_written_by_004_are_read_back_by_their_readers()
        ' Row 0 of each table holds its count. Rows 1 and 2 hold the two layers and the two
        ' calculation points.
        Dim Aufbau(2, 7) As Object, Punkte(2, 5) As Object
        Aufbau(0, 0) = 2 : Punkte(0, 0) = 2 : Punkte(0, 1) = 1
        Dim Z = {({1, "AC11_DS", "ADS", 40, 40, 1, 0.35}), ({2, "Boden_1", "Boden", 0, 40, 1, 0.5})}
        Dim P = {({1, 0, 0, 40, "ADS"}), ({2, 0, 0, 80, "HGT"})}
        For i = 1 To 2
            For j = 1 To 7 : Aufbau(i, j) = Z(i - 1)(j - 1) : Next
            For j = 1 To 5 : Punkte(i, j) = P(i - 1)(j - 1) : Next
        Next
        Dim Meth() As Integer = {1, 1, 2}
        Dim Kontakt() As Object = {Nothing, 1, 150, 0.7}
        ' Index 0 of these arrays is left as Nothing. The data starts at index 1, as the
        ' comparison loops below assume.
        Dim BerOpt() As Object = {Nothing, 2, 1, "TOF_Zone1", 3, "ALK_BAB", 2, 10, 5, 1, 0, 1, 0.5, Nothing, Nothing, Nothing, Nothing}
        Dim VB() As Object = {Nothing, 1500, 1.2, 1.0, 1.1, 1.05, 0.02, 1, 0.33, 2030}
        Dim RR() As Object = {Nothing, 1.0, 0.5, 1.2, 1.1, 1.3, 30, 10, "Beispiel", 2}
        Dim Fe As Integer
        QUADAVAN_DV.RDO_A_txt_schreiben("T1", Aufbau, Meth, Punkte, Kontakt, BerOpt, VB, RR, Fe)
        Dim A2(1, 1) As Object, M2(2) As Integer, MD(1, 1) As Object, SD(1, 1) As Object, P2(1, 1) As Object
        Dim K2(3) As Object, B2(16) As Object, V2(9) As Object, R2(9) As Object
        QUADAVAN_DV.RDO_A_Datei_Daten_einlesen("T1", A2, M2, MD, SD, P2, K2, B2, V2, R2, Fe)
        Assert.Equal(0, Fe)
        For i = 1 To 2
            ' Column 1 is left out, and each value is compared as text after CStr.
            For j = 2 To 7 : Assert.Equal(CStr(Aufbau(i, j)), CStr(A2(i, j))) : Next
            For j = 4 To 5 : Assert.Equal(CStr(Punkte(i, j)), CStr(P2(i, j))) : Next
        Next
        Assert.Equal(Meth, M2)
        For j = 1 To 3 : Assert.Equal(CDbl(Kontakt(j)), CDbl(K2(j))) : Next
        For j = 1 To 12 : Assert.Equal(CStr(BerOpt(j)), CStr(B2(j))) : Next
        For j = 1 To 9 : Assert.Equal(CDbl(VB(j)), CDbl(V2(j))) : Next
        ' Index 7 is not compared, and the read values are trimmed before the comparison.
        For Each j In {1, 2, 3, 4, 5, 6, 8, 9} : Assert.Equal(CStr(RR(j)), Trim(CStr(R2(j)))) : Next
        ' .RGW: temperature adaption and allowed failure probability
        Dim R3(9) As Object
        QUADAVAN_DV.RDO_A_RGW_txt_schreiben("T1", RR, Fe, Meth)
        QUADAVAN_DV.RDO_A_RGW_Datei_Daten_einlesen("T1", R3, Fe, Meth)
        ' R3(9) and R3(7) come back as RR(9) = 2 and RR(7) = 10.
        Assert.Equal({2.0, 10.0}, {CDbl(R3(9)), CDbl(R3(7))})
        ' .VFA: traffic per year
        Dim DTV(3, 6) As Object, D2(1, 1) As Object
        DTV(0, 0) = 3
        For j = 1 To 3 : DTV(j, 1) = 1000 + j : DTV(j, 2) = 1.1 : DTV(j, 3) = 1.0 : DTV(j, 4) = 0.9 : DTV(j, 5) = 1.25 : Next
        QUADAVAN_DV.RDO_A_txt_DTV_schreiben("T1", DTV, Meth, Fe)
        QUADAVAN_DV.RDO_A_txt_DTV_variabel_öffnen("T1", D2, Meth, Fe)
        Assert.Equal(3, CInt(D2(0, 0)))
        For j = 1 To 3
            For k = 1 To 5 : Assert.Equal(CDbl(DTV(j, k)), CDbl(D2(j, k))) : Next
        Next
        ' _Beansp.SPK: 18 stresses per node and step in fixed-width fields
        Dim B10(3, 2, 18) As Object, B3(1, 1, 1) As Object
        B10(0, 0, 0) = 3 : B10(0, 0, 1) = 2
        For q = 1 To 3 : For t = 1 To 2 : For k = 1 To 18
                    ' Choose cycles by k Mod 4 through a value that depends on node and step, a
                    ' small negative value, 123456789.5 and a negative multiple of k. For example,
                    ' k = 4 with q = 1 and t = 1 gives 11.5.
                    B10(q, t, k) = Choose((k Mod 4) + 1, q * 10.5 + t, -0.000123456 * k, 123456789.5, -k * 1.25)
                Next : Next : Next
        QUADAVAN_DV.RDO_A_Q_Beanspruch_10t_speichern("T1", B10)
        QUADAVAN_DV.RDO_A_Q_Beanspruch_10t_einlesen("T1", B3, Fe)
        Assert.Equal({3, 2}, {CInt(B3(0, 0, 0)), CInt(B3(0, 0, 1))})
        For q = 1 To 3 : For t = 1 To 2 : For k = 1 To 18
                    ' The tolerance is 0.1 % of each value, so small and large values are held to
                    ' the same relative accuracy.
                    Assert.Equal(CDbl(B10(q, t, k)), CDbl(B3(q, t, k)), Math.Abs(CDbl(B10(q, t, k))) * 0.001)
                Next : Next : Next
        ' _T.SPK: temperatures per node and step
        Dim T10(2, 2) As Object, T3(1, 1) As Object, TOF(2, 3) As Object
        ' Row 0 holds the count 2. The values include a negative temperature and a zero.
        T10(0, 0) = 2 : T10(1, 1) = 12.5 : T10(2, 1) = 8.25 : T10(1, 2) = -3.5 : T10(2, 2) = 0
        QUADAVAN_DV.RDO_A_Q_T_speichern("T1", T10, TOF)
        QUADAVAN_DV.RDO_A_Q_T_einlesen("T1", T3, TOF, Fe)
        Assert.Equal({2.0, 12.5, 8.25, -3.5, 0.0}, {CDbl(T3(0, 0)), CDbl(T3(1, 1)), CDbl(T3(2, 1)), CDbl(T3(1, 2)), CDbl(T3(2, 2))})
    End Sub


    <Fact>
    Public Sub A_copy_of_a_database_in_its_folder_is_listed_beside_it()
        ' Material/Beispiel holds Beispiel.MDB and a backup copy of it
        File.Copy(Ordner & "Material/Beispiel/Beispiel.MDB", Ordner & "Material/Beispiel/Beispiel_alt.MDB")
        Dim Liste(1, 1) As Object, Fe As Integer
        DALRODOR_DatV.MDB_Auswahl_Erstellen(Liste, Fe)
        Assert.Equal(2, CInt(Liste(0, 0)))
        ' The listing order is not fixed, so i picks the row that holds Beispiel. That row must
        ' show the template's 7 materials and type 1.
        Dim i = If(CStr(Liste(1, 1)) = "Beispiel", 1, 2)
        Assert.Equal({"Beispiel", 7.0, 1.0}, {Liste(i, 1), CDbl(Liste(i, 2)), CDbl(Liste(i, 3))})
        Assert.Equal("Beispiel_alt", Liste(3 - i, 1))
    End Sub

    <Fact>
    Public Sub A_design_folder_holding_two_DIM_files_lists_both()
        Directory.CreateDirectory(Ordner & "RDO/A1")
        Directory.CreateDirectory(Ordner & "RDO-P")
        For Each n In {"A1", "A1_alt"}
            ' Each file holds only a separator line, its name and its calculation method.
            File.WriteAllText(Ordner & "RDO/A1/" & n & ".DIM", "-----" & vbCrLf & "Bezeichnung: " & n & vbCrLf & "Berechnungsverfahren: 1" & vbCrLf)
        Next
        Dim Liste(1, 1) As Object
        QUADAVAN_DV.RDO_RSO_Auswahl(Liste)
        Assert.Equal(2, CInt(Liste(0, 0)))
        ' Sorted before the comparison because the order of the listing is not fixed.
        Assert.Equal({"A1", "A1_alt"}, {CStr(Liste(1, 1)), CStr(Liste(2, 1))}.OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub RStO_design_with_one_load_class_is_read_back()
        Dim M12() As Object = {1, 1500, 4.5, 1, 0.5, 1, 1, 0.02, 1, 30, 1000000, "BK1,0", Nothing}
        Dim M22() As Object = {Nothing, 1, 1500, "ALK_BAB", 4.5, 0.5, 1, 1, 0.02, 1, 30, 0, "", Nothing}
        Dim EDTA(1, 4) As Object
        EDTA(0, 0) = 1 : EDTA(1, 1) = 10 : EDTA(1, 2) = 120 : EDTA(1, 3) = 50 : EDTA(1, 4) = 8
        Dim MinD() As Object = {Nothing, "BK1,0", "F3", 60, "Zone II", 5, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, 65}
        Dim KA() As Object = {Nothing, "Tafel 1", "BK1,0", "", 65}
        ' Written as R1 and read back. Only the traffic table EDTA is compared, including its
        ' count in row 0.
        AD_RStO_DV.RStO_txt_speichern("R1", M12, M22, EDTA, MinD, KA)
        Dim M12b() As Object = Nothing, M22b() As Object = Nothing, EDTAb(,) As Object = Nothing, MinDb() As Object = Nothing, KAb() As Object = Nothing
        Dim Fe As Integer
        AD_RStO_DV.RStO_txt_oeffnen("R1", M12b, M22b, EDTAb, MinDb, KAb, Fe)
        Assert.Equal(0, Fe)
        Assert.Equal({1.0, 10, 120, 50, 8}, {CDbl(EDTAb(0, 0)), CDbl(EDTAb(1, 1)), CDbl(EDTAb(1, 2)), CDbl(EDTAb(1, 3)), CDbl(EDTAb(1, 4))})
    End Sub

End Class
