Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_0.Mod_6
Imports AD_MLT
Imports SELVALIO

' The structure analysis module (F_ANA_main_, 003_SELVALIO) with its solvers: the FEM solver
' VELTEVIA and the multilayer theory of AD_MLT.
Public Class AnalyseTests

    ''' <summary>A project copied from the template into the temp folder, as the program's start and
    ''' its project creation leave it (Analyse\ is made with the project).</summary>
    Private Shared Function Projekt() As String
        ' Each call gets its own folder, because the GUID in "N" format is 32 hex digits with no
        ' dashes. The trailing separator lets callers append relative parts with &, as in p &
        ' "Analyse/Saeule/Saeule.ANA", without Path.Combine.
        Dim p = Path.Combine(Path.GetTempPath(), "ADtoPave_ANA_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        ' The template is read from the test output folder. Its files and subfolders are copied
        ' whole, so each project starts from the same state.
        Kopieren(Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt"), p)
        Directory.CreateDirectory(p & "Analyse")
        ' Prog_Projekt_Pfad, Prog_Projekt_Name and Prog_SPN_index are shared program state that
        ' the window reads. A call overwrites whatever an earlier test left, so a test that needs
        ' a project must call this before it opens the window.
        Prog_Projekt_Pfad = p
        Prog_Projekt_Name = "Test"
        Prog_SPN_index = 1
        Return p
    End Function

    ''' <summary>
    ''' Files are copied first, then each subfolder recursively, depth first. File.Copy is called
    ''' without overwrite, so it throws if a target exists; that cannot happen here because Nach is
    ''' always a fresh folder.
    ''' </summary>
    Private Shared Sub Kopieren(ByVal Von As String, ByVal Nach As String)
        Directory.CreateDirectory(Nach)
        For Each f In Directory.GetFiles(Von) : File.Copy(f, Path.Combine(Nach, Path.GetFileName(f))) : Next
        For Each d In Directory.GetDirectories(Von) : Kopieren(d, Path.Combine(Nach, Path.GetFileName(d))) : Next
    End Sub

    ''' <summary>Opens the window through its starter as F_AD_Main's ANA box does, runs Schritte in it,
    ''' then closes it through its back button; a fault in the steps fails the test.</summary>
    Private Shared Sub ImFenster(ByVal Schritte As Action(Of F_ANA_main_))
        ' The whole run happens inside Fenster's callback. AD_ModIcons_load is called before the
        ' starter, and the handler is registered before the starter, so the handler is in place
        ' when the window opens.
        Fenster(Sub()
                    AD_ModIcons_load()
                    Dim Fehler As Exception = Nothing
                    ' Innen is cleared so that a dialog fault left over from an earlier run cannot
                    ' fail this one.
                    Innen = Nothing
                    Beantworten(Of F_ANA_main_)(Sub(f)
                                                    Try
                                                        Schritte(f)
                                                    Catch ex As Exception
                                                        ' Calls made through reflection (Statisch, Block,
                                                        ' Invoke) wrap the real exception in
                                                        ' TargetInvocationException. Unwrapping it reports
                                                        ' the assertion or error that actually occurred.
                                                        Fehler = If(TryCast(ex, TargetInvocationException)?.InnerException, ex)
                                                    End Try
                                                    ' The back button is clicked whether or not the
                                                    ' steps failed. The window therefore always leaves
                                                    ' through its own path, and the starter call below
                                                    ' can return.
                                                    Klick(Feld(f, "PicBox_Back"))
                                                End Sub)
                    ' The starter is called only after the answer is registered. Everything in
                    ' Schritte runs while this call is in progress, and the checks below run after
                    ' it returns.
                    SELVALIO_main.ANA_Starten()
                    ' A fault caught inside a dialog replaces the steps' own fault. A later
                    ' failure can simply follow from that dialog having been closed early, so the
                    ' dialog fault is the one reported.
                    If Innen IsNot Nothing Then Fehler = Innen
                    ' Capture followed by Throw rethrows with the original stack trace, not one
                    ' starting here.
                    If Fehler IsNot Nothing Then ExceptionDispatchInfo.Capture(Fehler).Throw()
                End Sub)
    End Sub

    ''' <summary>
    ''' Holds the first exception raised inside a dialog answered through Antwort. It is shared by
    ''' nested answers, and it is reset by ImFenster and by the coarser-mesh test, which checks it
    ''' itself.
    ''' </summary>
    Private Shared Innen As Exception

    ''' <summary>Beantworten for a dialog the window opens: a fault closes the dialog and fails the test.</summary>
    Private Shared Sub Antwort(ByVal Typ As String, ByVal Aktion As Action(Of Form))
        ' When the action fails, the fault is recorded and the dialog closed, so the code that
        ' showed the dialog can carry on. The failure surfaces when ImFenster, or a test's own
        ' check, reads Innen.
        Beantworten(Typ, Sub(d)
                             Try
                                 Aktion(d)
                             Catch ex As Exception
                                 ' Only the first fault is kept; later faults in other dialogs of
                                 ' the same run are often consequences of it.
                                 If Innen Is Nothing Then Innen = If(TryCast(ex, TargetInvocationException)?.InnerException, ex)
                                 d.Close()
                             End Try
                         End Sub)
    End Sub

    Private Shared Function Ctl(ByVal f As Form, ByVal Name As String) As Control
        ' Find with searchAllChildren True also finds controls nested in panels and group boxes.
        ' Single throws when the name is absent or occurs twice, so a renamed control fails
        ' immediately instead of being silently skipped.
        Return f.Controls.Find(Name, True).Single()
    End Function

    ''' <summary>Answers the new-analysis dialog with Name, FEM 3D and the template's material database.</summary>
    Private Shared Sub NeuBeantworten(ByVal Name As String)
        ' Antwort must be called before PicBox_New is clicked, because the click is what opens
        ' F_ANA_Datei_neu_.
        Antwort("F_ANA_Datei_neu_", Sub(d)
                                            Ctl(d, "TextBox1").Text = Name
                                            ' Index 1 is the entry that the test below sees stored
                                            ' as ANA_Ber_Methode = 2.
                                            CType(Ctl(d, "ComboBox1"), ComboBox).SelectedIndex = 1
                                            ' SelectedItem only takes effect if "Beispiel" is one
                                            ' of the combo's items; otherwise the selection stays
                                            ' empty.
                                            CType(Ctl(d, "ComboBox_Mat"), ComboBox).SelectedItem = "Beispiel"
                                            Klick(Ctl(d, "Button_OK"))
                                        End Sub)
    End Sub

    <Fact>
    Public Sub Window_opens_from_its_starter_empty_with_tool_status_9()
        Projekt()
        ' The status starts at 0, so the check for 9 inside the window proves that the starter or
        ' the window set it.
        Prog_Tool_Status = 0
        Dim Gesehen = False
        ImFenster(Sub(f)
                      Assert.Equal(9, Prog_Tool_Status)
                      Assert.True(CType(Feld(f, "Panel_Leer"), Panel).Visible)
                      Assert.False(CType(Feld(f, "Button1"), Button).Visible)
                      ' This flag shows that the steps actually ran; a window that never opened
                      ' would otherwise pass with no assertion executed.
                      Gesehen = True
                  End Sub)
        Assert.True(Gesehen)
        ' After the back button, no visible F_ANA_main_ may remain among the open forms.
        Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is F_ANA_main_ AndAlso x.Visible))
    End Sub

    <Fact>
    Public Sub New_analysis_is_written_and_opens_again_with_its_layers()
        Dim p = Projekt()
        ImFenster(Sub(f)
                      NeuBeantworten("Saeule")
                      Klick(Feld(f, "PicBox_New"))
                      ' The new-analysis dialog creates Analyse/<name>/<name>.ANA under the
                      ' project path, here Analyse/Saeule/Saeule.ANA.
                      Assert.True(File.Exists(p & "Analyse/Saeule/Saeule.ANA"))
                      Assert.Equal("Saeule", ANA_Name)
                      Assert.Equal(2, ANA_Ber_Methode)
                      Assert.Equal("Beispiel", CType(Feld(f, "Main_txt_MDB"), TextBox).Text)
                      Assert.Equal(7, CInt(MDB_Daten_Steif(0, 0)))
                      ' the layer dialog's result: 200 mm asphalt on the subgrade
                      Dim A(2, 5) As Object
                      A(0, 1) = 2
                      A(1, 1) = 1 : A(1, 2) = "AC11_DS" : A(1, 3) = "ADS" : A(1, 4) = 200 : A(1, 5) = "100 %"
                      A(2, 1) = 2 : A(2, 2) = "Boden_1" : A(2, 3) = "Boden" : A(2, 4) = 0
                      ' The required thickness of 20 cm is entered before the finishing routine
                      ' runs, since that routine reads it from this box.
                      CType(Feld(f, "TextBox_Dicke_OBB"), TextBox).Text = "20"
                      ' SELVALIO_Konstruktion_fertig is called by reflection, with the layer array
                      ' and the window, in place of the layer dialog closing. The binding flags
                      ' also find it if it is not public.
                      GetType(F_ANA_main_).Assembly.GetType("SELVALIO.SELVALIO_KAufbau", True).
                          GetMethod("SELVALIO_Konstruktion_fertig", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, {A, f})
                      ' The sublayer count is kept so it can be compared after reopening. Only a
                      ' lower bound of 2 is checked, since the split into sublayers is made by the
                      ' routine.
                      Dim Sub_ = CType(Feld(f, "DataGrid_Subschichten"), DataGridView).RowCount
                      Assert.Equal(2, CType(Feld(f, "DataGrid_KAufbau"), DataGridView).RowCount)
                      Assert.True(Sub_ >= 2)
                      Klick(Feld(f, "PicBox_Save"))
                      ' ANA_Name and ANA_Aufbau are cleared, so the assertions after opening can
                      ' only pass if the values were read back from the saved file.
                      ANA_Name = "" : ReDim ANA_Aufbau(1, 7)
                      ' The answer for the open dialog is registered before PicBox_open is
                      ' clicked. The dialog must list exactly the one saved analysis.
                      Antwort("F_ANA_Datei_open_", Sub(d)
                                                           Dim g = CType(Ctl(d, "DataGrid_Datei"), DataGridView)
                                                           Assert.Equal(1, g.RowCount)
                                                           Assert.Equal("Saeule", CStr(g.Rows(0).Cells(0).Value))
                                                           ' OnCellContentClick is protected, so it is invoked
                                                           ' by reflection. Column 2 of row 0 stands in for the
                                                           ' user clicking that cell's content to open the
                                                           ' analysis.
                                                           GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                                                               Invoke(g, {New DataGridViewCellEventArgs(2, 0)})
                                                       End Sub)
                      Klick(Feld(f, "PicBox_open"))
                      Assert.Equal("Saeule", ANA_Name)
                      Assert.Equal(2, ANA_Ber_Methode)
                      Assert.Equal(2, CType(Feld(f, "DataGrid_KAufbau"), DataGridView).RowCount)
                      ' The same sublayer count as before saving shows that the sublayers were
                      ' stored and restored, not regenerated differently.
                      Assert.Equal(Sub_, CType(Feld(f, "DataGrid_Subschichten"), DataGridView).RowCount)
                  End Sub)
    End Sub

    ' The layers above the last but one already thicker than the required thickness (300 mm asphalt,
    ' 20 cm required): the layer above the subgrade keeps its 150 mm, the box shows the total 45 cm.
    <Fact>
    Public Sub Layers_above_the_required_thickness_keep_the_layer_above_the_subgrade()
        Projekt()
        ImFenster(Sub(f)
                      NeuBeantworten("Saeule")
                      Klick(Feld(f, "PicBox_New"))
                      Dim A(3, 5) As Object
                      ' There are three layer rows: 300 mm and 150 mm of asphalt above the
                      ' subgrade, against the 20 cm required in the box.
                      A(0, 1) = 3
                      A(1, 1) = 1 : A(1, 2) = "AC11_DS" : A(1, 3) = "ADS" : A(1, 4) = 300 : A(1, 5) = "100 %"
                      A(2, 1) = 2 : A(2, 2) = "AC16_BS" : A(2, 3) = "ABS" : A(2, 4) = 150 : A(2, 5) = "100 %"
                      A(3, 1) = 3 : A(3, 2) = "Boden_1" : A(3, 3) = "Boden" : A(3, 4) = 0
                      CType(Feld(f, "TextBox_Dicke_OBB"), TextBox).Text = "20"
                      Statisch("SELVALIO_KAufbau", "SELVALIO_Konstruktion_fertig", A, f)
                      ' Row 1 of the layer grid is the layer directly above the subgrade; its
                      ' thickness column 3 still shows 150.
                      Assert.Equal(150.0, CDbl(CType(Feld(f, "DataGrid_KAufbau"), DataGridView).Rows(1).Cells(3).Value))
                      ' The box becomes the total of the layers above the subgrade: 300 + 150 =
                      ' 450 mm, shown as 45 cm.
                      Assert.Equal("45", CType(Feld(f, "TextBox_Dicke_OBB"), TextBox).Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub A_taken_name_is_only_overwritten_after_OK_in_the_notice()
        Dim p = Projekt()
        Dim Alt = p & "Analyse/Saeule/alt.txt"
        ImFenster(Sub(f)
                      NeuBeantworten("Saeule")
                      Klick(Feld(f, "PicBox_New"))
                      ' A marker file inside the existing analysis folder; whether it survives
                      ' shows whether the folder was recreated.
                      File.WriteAllText(Alt, "x")
                      ' Abbrechen: nothing changes on disk
                      NeuBeantworten("Saeule")
                      ' The notice that appears for a taken name is answered with Abbrechen, so
                      ' the second new analysis must leave the folder alone.
                      Antwort("F_AD_Hinweis_", Sub(d) Klick(Ctl(d, "Button_Abbrechen")))
                      Klick(Feld(f, "PicBox_New"))
                      Assert.True(File.Exists(Alt))
                      ' OK: the folder is made anew
                      NeuBeantworten("Saeule")
                      Antwort("F_AD_Hinweis_", Sub(d) Klick(Ctl(d, "Button_OK")))
                      Klick(Feld(f, "PicBox_New"))
                      ' After OK in the notice the folder is made anew, so the marker is gone and
                      ' a fresh Saeule.ANA exists.
                      Assert.False(File.Exists(Alt))
                      Assert.True(File.Exists(p & "Analyse/Saeule/Saeule.ANA"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub A_folder_of_that_name_without_its_file_is_only_overwritten_after_OK_in_the_notice()
        Dim p = Projekt()
        Dim Alt = p & "Analyse/Saeule/alt.txt"
        ' Only the folder and a marker file exist, with no Saeule.ANA, yet the same notice is
        ' expected.
        Directory.CreateDirectory(p & "Analyse/Saeule")
        File.WriteAllText(Alt, "x")
        ImFenster(Sub(f)
                      NeuBeantworten("Saeule")
                      Antwort("F_AD_Hinweis_", Sub(d) Klick(Ctl(d, "Button_Abbrechen")))
                      Klick(Feld(f, "PicBox_New"))
                      Assert.True(File.Exists(Alt))
                  End Sub)
    End Sub

    <Fact>
    Public Sub The_model_dialogs_show_the_stored_extents_again()
        ' ANA_Modell_Para is cloned and ANA_Modell_Para_Rand is kept by reference. Both are
        ' restored in Finally because other tests read these shared values.
        Dim Alt = CType(ANA_Modell_Para.Clone(), Object()), Rand = ANA_Modell_Para_Rand
        Try
            ' Entry 0 is left Nothing, entries 1 to 3 are the x, y and z extents the dialogs must
            ' show as "1", "2" and "3", and the last is 0.
            ANA_Modell_Para = {Nothing, 1, 2, 3, 0}
            ' no stored boundary conditions, whose springs the FEM3D dialog looks up by the layers' materials
            ReDim ANA_Modell_Para_Rand(6, 2, 3)
            Fenster(Sub()
                        ' The two dialogs are created but not shown. Their setzen methods fill the
                        ' controls from the shared values, and Using disposes both afterwards.
                        Using d As New F_ANA_Gen_Modell_Para_FEM3D_, m As New F_ANA_Gen_Modell_Para_MLT_
                            d.SELVALIO_Modell_Para_setzen()
                            m.SELVALIO_Modell_Para_setzen_MLT()
                            ' Both the FEM3D and the MLT dialog must show the same three extents
                            ' from the same stored array.
                            For Each f As Form In {d, m}
                                Assert.Equal({"1", "2", "3"}, {Ctl(f, "ANA2_txt_xMass").Text, Ctl(f, "ANA2_txt_yMass").Text, Ctl(f, "ANA2_txt_zMass").Text})
                            Next
                        End Using
                    End Sub)
        Finally
            ANA_Modell_Para = Alt : ANA_Modell_Para_Rand = Rand
        End Try
    End Sub

    <Fact>
    Public Sub A_coarser_mesh_keeps_its_grid_when_the_model_dialog_is_confirmed_again()
        ' Only ANA_Modell_Para is saved here. The other shared values this test sets are simply
        ' left as set.
        Dim Alt = CType(ANA_Modell_Para.Clone(), Object())
        Try
            ' Innen is cleared by hand because this test does not go through ImFenster, and it
            ' checks Innen itself before its last assertion.
            ANA_Name = "Saeule" : ReDim ANA_Aufbau(1, 7) : ReDim ANA_Modell_Para_Rand(6, 2, 3) : Innen = Nothing
            ' Extents of zero, so every value after the first confirmation comes from what the
            ' dialog was given.
            ANA_Modell_Para = {Nothing, 0, 0, 0, 0}
            Fenster(Sub()
                        ' mesh grade mittel on the 20 cm list entry: cells of 3 x 20 cm
                        Antwort("F_ANA_Gen_Modell_Para_FEM3D_", Sub(d)
                                                                    ' The extents are typed with a decimal comma, the
                                                                    ' same number format the result dialogs in the later
                                                                    ' tests show ("-0,500000").
                                                                    Ctl(d, "ANA2_txt_xMass").Text = "1,8"
                                                                    Ctl(d, "ANA2_txt_yMass").Text = "1,8"
                                                                    Ctl(d, "ANA2_txt_zMass").Text = "0,5"
                                                                    Combo(d, "ANA2_combo_GradVerm").SelectedIndex = 1
                                                                    Combo(d, "ANA2_combo_Raster").SelectedItem = "20"
                                                                    Klick(Ctl(d, "Button1"))
                                                                End Sub)
                        ' The editing routine opens F_ANA_Gen_Modell_Para_FEM3D_, which is
                        ' answered by the handler registered just above, and then builds the grid
                        ' from the confirmed values.
                        Statisch("SELVALIO_Gen_Modell_FEM3D", "SELVALIO_Mod_FEM3D_Parameter_bearbeiten")
                        ' The first grid cell spans 0.6 m, which is 3 x 0.2 m for the mittel grade
                        ' on the 20 cm raster.
                        Assert.Equal({0.6, 9.0}, {ANA_Raster_Mod_Koord(0, 0, 0), ANA_Raster_Mod_Koord(0, 0, 1)})
                        ' opened again and confirmed as it shows: 20 cm stays chosen
                        Antwort("F_ANA_Gen_Modell_Para_FEM3D_", Sub(d)
                                                                    ' Confirmed unchanged: the dialog must show the
                                                                    ' raster it was given before, so the same grid
                                                                    ' results.
                                                                    Klick(Ctl(d, "Button1"))
                                                                End Sub)
                        Statisch("SELVALIO_Gen_Modell_FEM3D", "SELVALIO_Mod_FEM3D_Parameter_bearbeiten")
                        ' A fault inside the second dialog is rethrown before the comparison, so
                        ' it is reported instead of a misleading value mismatch.
                        If Innen IsNot Nothing Then ExceptionDispatchInfo.Capture(Innen).Throw()
                        Assert.Equal({0.6, 9.0}, {ANA_Raster_Mod_Koord(0, 0, 0), ANA_Raster_Mod_Koord(0, 0, 1)})
                    End Sub)
        Finally
            ANA_Modell_Para = Alt
        End Try
    End Sub

    <Fact>
    Public Sub Multilayer_variant_writes_node_results_and_reads_them_back()
        Projekt()
        ' ANA_Name sets the file stem T. The T_ADMLT3D folder is created first because the
        ' calculation writes its result files into it.
        ANA_Name = "T"
        Dim Ordner = Prog_Projekt_Pfad & "Analyse/T/T_ADMLT3D/"
        Directory.CreateDirectory(Ordner)
        ' 160 mm asphalt (E 6000, nu 0.35) on the subgrade (E 80, nu 0.45); two wheels of 0.7 N/mm², r 150 mm
        Dim A(2, 7) As Object
        ' Row 0, column 0 holds the layer count. Column 4 is the thickness in mm (the subgrade has
        ' 0), and column 7 is Poisson's ratio, matching the S array below.
        A(0, 0) = 2
        A(1, 4) = 160 : A(1, 6) = 0 : A(1, 7) = 0.35
        A(2, 4) = 0 : A(2, 6) = 0 : A(2, 7) = 0.45
        ANA_Aufbau = A
        ' E moduli are indexed by layer number; entry 0 is not used.
        ANA_Mat_EModul = {0, 6000, 80}
        Dim Bel(2, 6) As Double
        ' Load array: Bel(0, 0) is the wheel count. Column 1 is the x offset in m (0.35 for the
        ' second wheel), column 3 the radius in m and column 6 the pressure, negative for
        ' downwards.
        Bel(0, 0) = 2
        Bel(1, 3) = 0.15 : Bel(1, 6) = -0.7
        Bel(2, 1) = 0.35 : Bel(2, 3) = 0.15 : Bel(2, 6) = -0.7
        ANA_Raster_Mod_Bel = Bel
        ' 12 nodes (m) on the surface and at the layer bottom, all in element 1
        Dim KK = MELSADEX.Mod_1.KnKLS
        Dim n = 0
        ' Two depths x three x values x two y values gives 12 nodes. The z values are in metres
        ' and negative downwards, so -0.16 is the bottom of the 160 mm layer.
        For Each z In {0, -0.16}
            For Each x In {0, 0.175, 0.35}
                For Each y In {0.0, 0.2}
                    n += 1
                    KK(1, n, 1) = x : KK(1, n, 2) = y : KK(1, n, 3) = z
                Next
            Next
        Next
        ' The node count is stored at KK(0, 0, 0), where the calculation reads it.
        KK(0, 0, 0) = n
        Dim EP = MELSADEX.Mod_1.ElPar
        ' One element; its node numbers 1 to n follow from column 4 of its row.
        EP(0, 0) = 1 : EP(1, 3) = 1
        For k = 1 To n : EP(1, 3 + k) = k : Next
        ' The routine is called directly on the test thread. The checks that follow rely on its
        ' three result files and its node arrays being complete when it returns.
        AD_MLT_ANA.SELVALIO_MLT_Berechnung_KnNr_Thread()
        ' The node values are written to three .RF3 files, _KV, _Sp and _De. Art is passed as the
        ' message so a failure names the missing one.
        For Each Art In {"_KV", "_Sp", "_De"}
            Assert.True(File.Exists(Ordner & "T" & Art & ".RF3"), Art)
        Next
        ' each node against the multilayer solver directly; the module stores u_z upwards
        Dim L(2, 7) As Double
        L(0, 0) = 2
        ' The reference call works in mm and positive pressure: 0.7 N/mm² and radius 150 mm for
        ' both wheels. The second wheel sits at x = 350 mm, which equals Bel's 0.35 m times 1000.
        For i = 1 To 2 : L(i, 0) = 7 : L(i, 1) = i : L(i, 2) = 0.7 : L(i, 3) = 150 : Next
        L(2, 4) = 350
        Dim S(2, 5) As Double
        S(0, 0) = 2
        ' The same structure for the reference solver: 160 mm with E 6000 and nu 0.35 above the
        ' subgrade with E 80 and nu 0.45.
        S(1, 0) = 5 : S(1, 1) = 1 : S(1, 2) = 160 : S(1, 3) = 6000 : S(1, 4) = 0.35
        S(2, 0) = 5 : S(2, 1) = 2 : S(2, 3) = 80 : S(2, 4) = 0.45
        Dim P(n, 5) As Double
        P(0, 0) = n
        For k = 1 To n
            ' A surface node is assigned layer 1, and a node at the layer bottom layer 2. Metres
            ' are converted to mm, with depth positive downwards: z = -0.16 gives 160.
            P(k, 0) = 5 : P(k, 1) = If(KK(1, k, 3) = 0, 1, 2)
            P(k, 2) = KK(1, k, 1) * 1000 : P(k, 3) = KK(1, k, 2) * 1000 : P(k, 4) = -KK(1, k, 3) * 1000
        Next
        Dim Erg(n, 2, 15) As Double, Ex(n, 21) As Object, St As Integer
        Ex(0, 0) = 1
        ' The reference solver must return 0 for the twelve points. Ex receives one row of results
        ' per point.
        Assert.Equal(0, AD_MLT_Main.AD_MLT_calc(Erg, S, L, P, St, Ex))
        Dim Min = Double.MaxValue
        For k = 1 To n
            ' The module stores u_z upwards, so it must equal the reference value in Ex column 15
            ' with its sign flipped, to 6 decimals.
            Assert.Equal(-CDbl(Ex(k, 15)), AD_MLT_ANA.MLT_Data_Kn_v(k, 3), 6)
            ' Column 3 of the module's stress array must equal the reference sigma zz for each
            ' node.
            Assert.Equal(CDbl(Ex(k, 3)), AD_MLT_ANA.MLT_Data_Kn_Sp(k, 3), 6)
            Min = Math.Min(Min, CDbl(Ex(k, 3)))
        Next
        ' the result view reads sigma zz back from the _Sp file: the full pressure under a wheel
        Dim KpMin(3), KpMax(3) As Double, Fehler As Integer
        ' The _Sp file is read back for component 3. KpMin and KpMax receive the extremes, and
        ' Fehler must stay 0.
        AD_MLT_ANA.SELVALIO_MLT_Ergebnisse_einlesen(1, 3, KpMin, KpMax, Fehler)
        Assert.Equal(0, Fehler)
        Assert.Equal(Min, KpMin(3), 6)
        ' The minimum is -0.7, the full tyre pressure. Nodes (0, 0, 0) and (0.35, 0, 0) lie at the
        ' surface under the two wheel centres.
        Assert.Equal(-0.7, KpMin(3), 3)
    End Sub

    ''' <summary>Mouse down, up and click at x, y on a picture, as the user's click.</summary>
    Private Shared Sub Maus(ByVal c As Control, ByVal x As Integer, ByVal y As Integer, Optional ByVal Taste As MouseButtons = MouseButtons.Left)
        ' One click with zero wheel delta. The protected handlers are invoked by reflection in a
        ' real click's order, down, up, click, so the picture's own MouseDown, MouseUp and
        ' MouseClick code runs.
        Dim a As New MouseEventArgs(Taste, 1, x, y, 0)
        For Each n In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(Control).GetMethod(n, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {a})
        Next
    End Sub

    Private Shared Function Combo(ByVal f As Form, ByVal Name As String) As ComboBox
        Return CType(Ctl(f, Name), ComboBox)
    End Function

    ''' <summary>
    ''' The type is looked up by full name in the assembly of F_ANA_main_; GetType with True throws
    ''' if the module name is wrong. Values a routine writes into arrays passed in Args are seen by
    ''' the caller, and ByRef results are copied back into Args.
    ''' </summary>
    Private Shared Function Statisch(ByVal Modul As String, ByVal Name As String, ParamArray Args() As Object) As Object
        Return GetType(F_ANA_main_).Assembly.GetType("SELVALIO." & Modul, True).
            GetMethod(Name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, Args)
    End Function

    ''' <summary>A new analysis Saeule: 200 mm asphalt in two sublayers (the upper Oben mm) on the subgrade, at 20 °C.</summary>
    Private Shared Sub Aufbau(ByVal f As F_ANA_main_, Optional ByVal Oben As Integer = 100)
        NeuBeantworten("Saeule")
        Klick(Feld(f, "PicBox_New"))
        Dim A(2, 5) As Object
        A(0, 1) = 2
        A(1, 1) = 1 : A(1, 2) = "AC11_DS" : A(1, 3) = "ADS" : A(1, 4) = 200 : A(1, 5) = "100 %"
        A(2, 1) = 2 : A(2, 2) = "Boden_1" : A(2, 3) = "Boden" : A(2, 4) = 0
        CType(Feld(f, "TextBox_Dicke_OBB"), TextBox).Text = "20"
        Statisch("SELVALIO_KAufbau", "SELVALIO_Konstruktion_fertig", A, f)
        Dim g = CType(Feld(f, "DataGrid_Subschichten"), DataGridView)
        ' The generated sublayers are replaced by three rows. Column 3 is each row's thickness and
        ' column 4 the depth of its bottom, for example Oben = 80 gives 80/80, then 120/200, then
        ' the subgrade from 200.
        g.RowCount = 3
        Dim Zeilen = {New Object() {1, "AC11_DS", "ADS", Oben, Oben, 0, 0.25}, New Object() {2, "AC11_DS", "ADS", 200 - Oben, 200, 0, 0.25},
                      New Object() {3, "Boden_1", "Boden", "", 200, 0, 0.49}}
        For r = 0 To 2
            For c = 0 To 6 : g.Rows(r).Cells(c).Value = Zeilen(r)(c) : Next
        Next
        ' The hand-filled grid is taken over as the sublayer model before the temperature profile
        ' is set.
        Statisch("SELVALIO_KAufbau", "SELVALIO_SubSModell_uebernehmen", f)
        Klick(Feld(f, "Button3"))
        ' Profile index 2 with 20 in TextBox_TOF, then the update button, which fills
        ' ANA_DataGrid_TProfil; the stiffness tests read column 4 of that grid.
        CType(Feld(f, "Combo_TProfil"), ComboBox).SelectedIndex = 2
        CType(Feld(f, "TextBox_TOF"), TextBox).Text = "20"
        Klick(Feld(f, "Button_TProfil_aktualisieren"))
    End Sub

    ''' <summary>The column of the FEM tests, made through the window's dialogs: 200 mm asphalt in two
    ''' sublayers (the upper Oben mm) on 1 m x 1 m (grid 50 cm), sides on rollers (R1 u_x, R3 u_y), bottom
    ''' R5 u_z held; a load pattern of p_z = Last N/mm² in each of its four cells placed over the whole top.
    ''' Ends with the model generated (Modell generieren, rigid interface).</summary>
    Private Shared Sub Saeule(ByVal f As F_ANA_main_, Optional ByVal Oben As Integer = 100, Optional ByVal Last As String = "-0,5")
        Aufbau(f, Oben)
        ' Registered first, because clicking ModellparameterToolStripMenuItem opens this dialog.
        Antwort("F_ANA_Gen_Modell_Para_FEM3D_", Sub(d)
                                                    Ctl(d, "ANA2_txt_xMass").Text = "1"
                                                    Ctl(d, "ANA2_txt_yMass").Text = "1"
                                                    Combo(d, "ANA2_combo_GradVerm").SelectedIndex = 0
                                                    Combo(d, "ANA2_combo_Raster").SelectedItem = "50"
                                                    ' Entry 0 is unused. Faces 1 to 6 get types 0, 3, 0,
                                                    ' 3, 0, 3 in turn; the second face's combo is named
                                                    ' ANA2_combo_R2 and is used as it stands.
                                                    Dim Typ = {0, 3, 0, 3, 0, 3, 0}
                                                    For r = 1 To 6 : Combo(d, If(r = 2, "ANA2_combo_R2", "ANA2_Combo_R" & r)).SelectedIndex = Typ(r) : Next
                                                    ' Only R1 x, R3 y and R5 z get "0"; the other
                                                    ' entries stay empty, so each face is held in one
                                                    ' direction only.
                                                    Ctl(d, "ANA2_txt_R1_x").Text = "0" : Ctl(d, "ANA2_txt_R1_y").Text = "" : Ctl(d, "ANA2_txt_R1_z").Text = ""
                                                    Ctl(d, "ANA2_txt_R3_x").Text = "" : Ctl(d, "ANA2_txt_R3_y").Text = "0" : Ctl(d, "ANA2_txt_R3_z").Text = ""
                                                    Ctl(d, "ANA2_txt_R5_x").Text = "" : Ctl(d, "ANA2_txt_R5_y").Text = "" : Ctl(d, "ANA2_txt_R5_z").Text = "0"
                                                    Klick(Ctl(d, "Button1"))
                                                End Sub)
        Klick(Feld(f, "ModellparameterToolStripMenuItem"))
        ' The load dialog's answer registers its own answers before the clicks that open the inner
        ' dialogs, because each nested dialog is shown from inside this one.
        Antwort("F_ANA_Gen_Belastung_FEM3D_", Sub(b)
                                                  Antwort("F_ANA_Gen_Belastung_neu_", Sub(d)
                                                                                          Ctl(d, "ANA2_txt_Bez").Text = "Flaeche"
                                                                                          ' A pattern of 100 cm x 100 cm on a 50 cm raster
                                                                                          ' gives the four cells that the loop below loads.
                                                                                          Ctl(d, "ANA2_txt_xBreite").Text = "100"
                                                                                          Ctl(d, "ANA2_txt_yLaenge").Text = "100"
                                                                                          Combo(d, "ANA2_combo_Raster").SelectedItem = "50"
                                                                                          Combo(d, "ANA2_Combo_Gew").SelectedIndex = 0
                                                                                          Klick(Ctl(d, "Button1"))
                                                                                      End Sub)
                                                  Klick(Feld(b, "BelastungNeuToolStripMenuItem"))
                                                  ' each cell of the pattern at its place in the picture (as the dialog draws it)
                                                  Dim pb = Ctl(b, "PicBox")
                                                  ' The picture is drawn at 80 % of its shorter side,
                                                  ' centred. For a 300 x 200 picture, Fak = 160 and
                                                  ' the horizontal offset is (300 - 160) \ 2 = 70.
                                                  Dim Fak As Integer = 0.8 * Math.Min(pb.Width, pb.Height)
                                                  For k = 1 To 4
                                                      ' The input dialog opens on the click at that cell,
                                                      ' so its answer is registered anew for each of the
                                                      ' four cells.
                                                      Antwort("F_ANA_Gen_Belastung_Eingabe_", Sub(d)
                                                                                                  Combo(d, "ANA_ComboBelAusw").SelectedIndex = 0
                                                                                                  Ctl(d, "ANA_txt_xWert").Text = "0"
                                                                                                  Ctl(d, "ANA_txt_yWert").Text = "0"
                                                                                                  Ctl(d, "ANA_txt_zWert").Text = Last
                                                                                                  Klick(Ctl(d, "Button_OK"))
                                                                                              End Sub)
                                                      ' Each cell's centre is its corner plus 0.25 m. Y is
                                                      ' flipped because pixel rows grow downwards; for
                                                      ' cell (0, 0) in the picture above, x = 40 + 70 =
                                                      ' 110 and y = 200 - 40 - 20 = 140.
                                                      Maus(pb, CInt((ANA_Raster_Bel_Koord(k, 1, 1) + 0.25) * Fak) + (pb.Width - Fak) \ 2,
                                                           pb.Height - CInt((ANA_Raster_Bel_Koord(k, 1, 2) + 0.25) * Fak) - (pb.Height - Fak) \ 2)
                                                  Next
                                                  Klick(Feld(b, "BelastungSpeichernToolStripMenuItem"))
                                                  Klick(Feld(b, "PictureBox1"))
                                              End Sub)
        Klick(Feld(f, "BelastungGenerierenToolStripMenuItem"))
        Antwort("F_ANA_Gen_OBF_Modell_FEM3D_", Sub(d)
                                                   Dim pb = Ctl(d, "PicBox_OBF")
                                                   Dim Mp As Integer = 0.8 * Math.Min(pb.Width, pb.Height)
                                                   ' A single click on the surface picture, using the
                                                   ' same 80 % centred scale, a quarter of the drawn
                                                   ' width and height from its lower-left corner.
                                                   Maus(pb, CInt(0.25 * Mp) + (pb.Width - Mp) \ 2, pb.Height - CInt(0.25 * Mp) - (pb.Height - Mp) \ 2)
                                                   Klick(Ctl(d, "Button_OK"))
                                               End Sub)
        Klick(Feld(f, "BelastungEinfügenToolStripMenuItem"))
        ' The analysis is saved before generating; the interface dialog that generation opens is
        ' answered with OK.
        Klick(Feld(f, "PicBox_Save"))
        Antwort("F_ANA_Gen_Interface_FEM3D_", Sub(d) Klick(Ctl(d, "Button_OK")))
        Klick(Feld(f, "ModellGenerierenToolStripMenuItem"))
    End Sub

    <Fact>
    Public Sub FEM_model_of_a_column_is_generated_through_the_dialogs()
        Dim p = Projekt()
        ImFenster(Sub(f)
                      Saeule(f)
                      Dim d = p & "Analyse/Saeule/Saeule_VELTEVIA/"
                      ' 2 x 2 cells, two sublayers: 8 hexahedra of 20 nodes, 27 corner and 54 mid-side nodes
                      Dim Zeilen = Function(Datei As String) File.ReadAllLines(d & Datei).Skip(2).Where(Function(l) l.StartsWith("|")).Select(Function(l) l.Split("|"c)).ToList()
                      ' The node file must list 81 nodes: 3 x 3 x 3 = 27 corner nodes of the 2 x 2
                      ' x 2 hexahedra plus 54 mid-side nodes.
                      Assert.Equal(81, Zeilen("Saeule00.KGD").Count)
                      Dim El = Zeilen("Saeule00.ZOD")
                      Assert.Equal(8, El.Count)
                      Assert.All(El, Sub(z) Assert.Equal("22", z(2).Trim()))
                      ' The z coordinate is field 4. It is parsed with the invariant culture,
                      ' because the file's numbers do not follow the current culture.
                      Dim Zk = Zeilen("Saeule00.KGD").Select(Function(k) Double.Parse(k(4), Globalization.CultureInfo.InvariantCulture)).ToList()
                      ' The nodes run from the top at 0 down to -0.2 m, the 200 mm of asphalt.
                      Assert.Equal({-0.2, 0}, {Zk.Min(), Zk.Max()})
                      ' the nodal loads of the pattern add up to p A = 0,5 N/mm² x 1 m² = 500 kN, downwards
                      Assert.Equal(-500, Zeilen("Saeule00.KLD").Sum(Function(z) Double.Parse(z(6), Globalization.CultureInfo.InvariantCulture)), 3)
                      Assert.True(CType(Feld(f, "Panel_5a_Modell_FEM3D"), Panel).Visible)
                      Assert.NotNull(CType(Feld(f, "PicBox_FEM3D"), PictureBox).Image)
                  End Sub)
    End Sub

    ''' <summary>The column generated and solved through the calculate button; the solver's report
    ''' window is closed with OK and its text returned.</summary>
    Private Shared Function Gerechnet(ByVal f As F_ANA_main_, Optional ByVal Oben As Integer = 100, Optional ByVal Last As String = "-0,5") As String
        Saeule(f, Oben, Last)
        Return Rechnen(f)
    End Function

    ''' <summary>The calculate button with the model as it is; the report window is closed with OK and its text returned.</summary>
    Private Shared Function Rechnen(ByVal f As F_ANA_main_) As String
        Dim Bericht = ""
        ' the status window takes input while the solver runs, its OK disabled: OK is clicked once it can be
        Dim Schliessen As Action(Of Form) = Nothing
        Schliessen = Sub(d)
                         ' While the solver runs, OK is disabled. The handler then registers
                         ' itself again for the status window and returns, and only once OK is
                         ' enabled does it take the report text and click OK.
                         If Not Ctl(d, "Button_OK").Enabled Then Antwort("F_VELTEVIA_Status_", Schliessen) : Return
                         Bericht = Ctl(d, "TextBox1").Text
                         Klick(Ctl(d, "Button_OK"))
                     End Sub
        Antwort("F_VELTEVIA_Status_", Schliessen)
        Klick(Feld(f, "PicBox_Calc"))
        Return Bericht
    End Function

    ''' <summary>Runs Schritte in the 3D result window, opened through the menu 3D-Ausgabe, then goes back.</summary>
    Private Shared Sub Ergebnisfenster(ByVal f As F_ANA_main_, ByVal Schritte As Action(Of Form))
        ' Registered before the menu click that opens the result window. The steps run inside it,
        ' and its back button is clicked after them.
        Antwort("F_ANA_3D_ErgVisual_", Sub(v)
                                           Schritte(v)
                                           Klick(Feld(v, "PicBox_Back"))
                                       End Sub)
        Klick(Feld(f, "DAusgabeToolStripMenuItem"))
    End Sub

    <Fact>
    Public Sub VELTEVIA_solves_the_column_through_the_calculate_button()
        Projekt()
        ImFenster(Sub(f)
                      ' The report must contain the stress stage; the same line is checked again
                      ' after a cancelled run.
                      Assert.Contains("4- Berechnung der Spannungen", Gerechnet(f))
                      ' After OK, no solver status window may remain visible.
                      Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is VELTEVIA.F_VELTEVIA_Status_ AndAlso x.Visible))
                      ' read back as the result view does; uniaxial column: u_z = -p (z + H) / E, u_x = nu p x / E
                      Dim Kp(3), Kl(3) As Double
                      ' The results are read back as the result view does. Kp and Kl are arrays,
                      ' so the routine fills them in place, and the node displacements land in
                      ' ANA_V_XYZ.
                      Statisch("SELVALIO_FEM3D", "ANA_FEM3D_oeffnen", 0, -101, Kp, Kl)
                      Dim E = MELSADEX.Mod_1.MaPar(1, 1), KK = MELSADEX.Mod_1.KnKLS
                      ' The solver's E for material 1 must be the stiffness shown in the
                      ' temperature profile grid times 1000.
                      Assert.Equal(1000 * CDbl(CType(Feld(f, "ANA_DataGrid_TProfil"), DataGridView).Rows(0).Cells(4).Value), E)
                      Dim n = 0
                      For k = 1 To MELSADEX.Mod_1.Pa(4)
                          Dim x = KK(1, k, 1), z = KK(1, k, 3)
                          ' Only nodes with x and y on multiples of 0.5 m and z on multiples of
                          ' 0.1 m are kept. That is 3 x 3 x 3 = 27 nodes; mid-side nodes at 0.25 m
                          ' or -0.05 m are skipped.
                          If x * 2 <> Math.Round(x * 2) OrElse KK(1, k, 2) * 2 <> Math.Round(KK(1, k, 2) * 2) OrElse z * 10 <> Math.Round(z * 10) Then Continue For
                          ' For the uniaxial column, u_z = -p (z + H) / E with p as 500 and H =
                          ' 0.2. It is zero at the held bottom and -100 / E at the top.
                          Assert.Equal(-500 * (z + 0.2) / E, ANA_V_XYZ(k, 3), 7)
                          ' u_x = nu p x / E, with nu = 0.25 from the sublayer grid. It is zero on
                          ' the roller face x = 0 and 125 / E at x = 1.
                          Assert.Equal(0.25 * 500 * x / E, ANA_V_XYZ(k, 1), 7)
                          n += 1
                      Next
                      Assert.Equal(27, n)
                  End Sub)
    End Sub

    ''' <summary>Calls a routine of VELTEVIA's solver modules (Block_C, Block_D, Block_E), which are Friend.</summary>
    Private Shared Function Block(ByVal Modul As String, ByVal Name As String, ParamArray Args() As Object) As Object
        ' The same lookup as Statisch, but in the assembly of VELTEVIA.VELTEVIA, whose solver
        ' modules this reaches even though they are Friend.
        Return GetType(VELTEVIA.VELTEVIA).Assembly.GetType("VELTEVIA." & Modul, True).
            GetMethod(Name, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, Args)
    End Function

    ''' <summary>Runs Schritte on the solver's shared data (MELSADEX.Mod_1 to Mod_3) and puts all of it back after,
    ''' as the other cases' projects read it.</summary>
    Private Shared Sub Mit_Solverdaten(ByVal Schritte As Action)
        ' All static public fields of the three modules are collected, except constants and
        ' ReadOnly fields, which SetValue could not restore.
        Dim Felder = {GetType(MELSADEX.Mod_1), GetType(MELSADEX.Mod_2), GetType(MELSADEX.Mod_3)}.
            SelectMany(Function(t) t.GetFields(BindingFlags.Static Or BindingFlags.Public)).Where(Function(fi) Not fi.IsLiteral AndAlso Not fi.IsInitOnly).ToList()
        ' Array.Clone makes a shallow copy. Array elements changed in place during the steps are
        ' restored from the copy, and arrays replaced by ReDim are swapped back by reference.
        Dim Alt = Felder.Select(Function(fi) If(TypeOf fi.GetValue(Nothing) Is Array, CType(fi.GetValue(Nothing), Array).Clone(), fi.GetValue(Nothing))).ToList()
        Try
            Schritte()
        Finally
            ' The restore runs in Finally, so a failed assertion still leaves the solver data as
            ' the other tests expect it.
            For i = 0 To Felder.Count - 1 : Felder(i).SetValue(Nothing, Alt(i)) : Next
        End Try
    End Sub

    <Fact>
    Public Sub Frontal_elimination_retries_a_small_pivot_once_the_next_dof_is_eliminated()
        Mit_Solverdaten(Sub()
            ' one 8-node element (type 12) whose nodes all end in it: 24 dofs, unit stiffness but K11 = 0 and
            ' K12 = 1; dof 1 waits until dof 2 is eliminated, then takes the pivot -1, so det K = -1
            MELSADEX.Mod_1.ndofn = 3
            ReDim MELSADEX.Mod_1.ElPar(MELSADEX.Mod_1.MaxElKn, 23) : ReDim MELSADEX.Mod_1.KnPar(MELSADEX.Mod_1.MaxElKn, 35)
            MELSADEX.Mod_1.ElPar(1, 1) = 12
            ' All eight node numbers are entered as negatives, and each node's SKf entry is set to
            ' 0.
            For k = 1 To 8 : MELSADEX.Mod_1.ElPar(1, 3 + k) = -k : MELSADEX.Mod_1.SKf(k) = 0 : Next
            MELSADEX.Mod_1.SNE(1) = 1
            ReDim MELSADEX.Mod_3.H_ST_d(1, 1830) : ReDim MELSADEX.Mod_3.H_FE_d(24, 25) : ReDim MELSADEX.Mod_3.H_FE_i(24, 2)
            Dim ll = 0
            ' The upper triangle of the 24 x 24 stiffness is packed row by row into 300 entries.
            ' ll = 1 is K11 = 0, ll = 2 is K12 = 1, other diagonal entries are 1 and the rest 0.
            For r = 1 To 24
                For c = r To 24
                    ll += 1
                    MELSADEX.Mod_3.H_ST_d(1, ll) = If(r = c, If(r = 1, 0, 1), If(r = 1 And c = 2, 1, 0))
                Next
            Next
            ' Each of these Dat_Log slots gets a fresh empty temp file. GetTempFileName creates
            ' the file, so the routine finds it in place.
            For Each i In {1, 2, 5, 13} : MELSADEX.Mod_2.Dat_Log(i) = Path.GetTempFileName() : Next
            For Each i In {7, 72, 82, 22} : MELSADEX.Mod_1.Pa(i) = 0 : Next
            MELSADEX.Mod_1.Pa(1) = 1 : MELSADEX.Mod_1.Pa(16) = -1 : MELSADEX.Mod_1.Pa(21) = 24 : MELSADEX.Mod_1.Pa(62) = 1 : MELSADEX.Mod_1.Pa(63) = 2
            Block("Block_D", "D021_par")
            ' All 24 dofs must be eliminated, and the first two bookkeeping entries must read 2
            ' then 1, in the order the comment above describes.
            Assert.Equal({24, 2, 1}, {MELSADEX.Mod_1.Pa(22), MELSADEX.Mod_3.H_FE_i(1, 2), MELSADEX.Mod_3.H_FE_i(2, 2)})
            ' Once dof 2 is eliminated, K11 becomes 0 - K12 x K12 / K22 = 0 - 1 / 1 = -1. The
            ' product of the pivots, -1 x 1^23, gives det = -1 with exponent 0.
            Assert.Equal({-1.0, 0}, {MELSADEX.Mod_1.det, MELSADEX.Mod_1.iexp})
                        End Sub)
    End Sub

    <Fact>
    Public Sub Load_steps_of_decimal_length_reach_their_section()
        Mit_Solverdaten(Sub()
            ' steps of 0,1 from 0 to the section at 0,3: three stations
            ReDim MELSADEX.Mod_1.NlPar(999, 15)
            ' One section: its end at 0.3 in NlPar column 7 and a step length of 0.1 in column 8.
            MELSADEX.Mod_1.SZp(1) = 1 : MELSADEX.Mod_1.NlPar(1, 7) = 0.3 : MELSADEX.Mod_1.NlPar(1, 8) = 0.1
            Block("Block_C", "C03")
            ' Adding 0.1 three times in Double gives 0.30000000000000004, not 0.3. The routine
            ' must still stop after exactly three stations.
            Assert.Equal(3, MELSADEX.Mod_1.Pa(10))
            ' The third station must land on the section end to 9 decimals.
            Assert.Equal(0.3, MELSADEX.Mod_1.NlPar(3, 9), 9)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Hit_test_returns_the_element_under_the_point()
        Mit_Solverdaten(Sub()
            ' one face (type 12) of 1 m x 1 m, drawn in 200 x 200 pixels about (100, 100); the point there is on it
            ReDim MELSADEX.Mod_1.ElPar(MELSADEX.Mod_1.MaxElKn, 23)
            MELSADEX.Mod_1.ElPar(1, 1) = 12 : MELSADEX.Mod_1.SZo(1) = 1
            ' The four corners of a 1 m square at z = 0, in order around the face, as nodes 1 to 4
            ' of element 1.
            Dim Ecke = {{0, 0}, {1, 0}, {1, 1}, {0, 1}}
            For k = 1 To 4
                MELSADEX.Mod_1.ElPar(1, 3 + k) = k
                MELSADEX.Mod_1.KnKLS(1, k, 1) = Ecke(k - 1, 0) : MELSADEX.Mod_1.KnKLS(1, k, 2) = Ecke(k - 1, 1) : MELSADEX.Mod_1.KnKLS(1, k, 3) = 0
            Next
            MELSADEX.Mod_1.Farbe = 0 : MELSADEX.Mod_1.iscol = 1 : MELSADEX.Mod_1.ikoord = 0 : MELSADEX.Mod_1.Tiefe = 0
            Dim Aufruf = Function(Para As Integer) As Integer
                             ' Argument order as E03 takes it: the mode first, the 200 x 200
                             ' picture, its centre at 100, 100 and work arrays. The last entry
                             ' starts at -1 and receives the element found.
                             Dim a As Object() = {Para, 200, 200, 0.0, 0.0, 0.0, 100, 100, 1.0, 1, 1, 1, 1.0, 0.0, 0.0, New Double(3) {}, New Double(3) {}, 100.0, 100.0, New Double(27) {}, -1}
                             Block("Block_E", "E03", a)
                             ' a(20) is read from the argument array itself, because Invoke copies
                             ' ByRef results back into that array, not into a local.
                             Return CInt(a(20))
                         End Function
            ' The call with mode 1 is made first and its result ignored; the hit test with mode 3
            ' follows it.
            Aufruf(1)
            Assert.Equal(1, Aufruf(3))
                        End Sub)
    End Sub

    <Fact>
    Public Sub The_solver_is_cancelled_while_it_runs_and_calculates_again_after()
        Projekt()
        ImFenster(Sub(f)
                      Saeule(f)
                      ' Nullable, so if the status window is never answered the value stays
                      ' Nothing and Assert.True fails on it.
                      Dim Laeuft As Boolean? = Nothing
                      Antwort("F_VELTEVIA_Status_", Sub(d)
                                                        ' OK still disabled when the window is answered
                                                        ' means the solver was running when Abbrechen was
                                                        ' clicked.
                                                        Laeuft = Not Ctl(d, "Button_OK").Enabled
                                                        Klick(Ctl(d, "Button_Abbrechen"))
                                                    End Sub)
                      Klick(Feld(f, "PicBox_Calc"))
                      Assert.True(Laeuft)
                      Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is VELTEVIA.F_VELTEVIA_Status_ AndAlso x.Visible))
                      ' A full calculation after the cancel must succeed and again reach the
                      ' stress stage.
                      Assert.Contains("4- Berechnung der Spannungen", Rechnen(f))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Sublayers_of_different_heights_give_the_same_column_as_equal_ones()
        Projekt()
        ImFenster(Sub(f)
                      ' 80 + 120 mm under p_z = -0,7 N/mm²: sigma_z = -0,7 everywhere, u_z at the top -p H / E as with 100 + 100
                      Gerechnet(f, 80, "-0,7")
                      Dim Kp(3), Kl(3) As Double
                      ' Reading with -3 fills ANA_Kompo. Both extremes of sigma_z must lie within
                      ' 0.5 % of -0.7.
                      Statisch("SELVALIO_FEM3D", "ANA_FEM3D_oeffnen", 0, -3, Kp, Kl)
                      Assert.InRange(CDbl(ANA_Kompo(1)), -0.7035, -0.6965)
                      Assert.InRange(CDbl(ANA_Kompo(2)), -0.7035, -0.6965)
                      Statisch("SELVALIO_FEM3D", "ANA_FEM3D_oeffnen", 0, -101, Kp, Kl)
                      Dim E = MELSADEX.Mod_1.MaPar(1, 1), KK = MELSADEX.Mod_1.KnKLS
                      Dim n = 0
                      For k = 1 To MELSADEX.Mod_1.Pa(4)
                          ' Only surface nodes (z = 0) on the 0.5 m grid are kept: 3 x 3 = 9
                          ' nodes.
                          If KK(1, k, 3) <> 0 OrElse KK(1, k, 1) * 2 <> Math.Round(KK(1, k, 1) * 2) OrElse KK(1, k, 2) * 2 <> Math.Round(KK(1, k, 2) * 2) Then Continue For
                          ' The top displacement is -700 x 0.2 / E, the same as for two sublayers
                          ' of 100 mm each.
                          Assert.Equal(-700 * 0.2 / E, ANA_V_XYZ(k, 3), 8)
                          n += 1
                      Next
                      Assert.Equal(9, n)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Missing_stresses_are_reported_each_time_the_results_are_read()
        Projekt()
        ImFenster(Sub(f)
                      Gerechnet(f)
                      ' displacements there, stresses not: each reading notes it and shows zeros, and makes no empty file
                      Dim Sp = MELSADEX.Mod_2.Dat_Log(14)
                      File.Delete(Sp)
                      For i = 1 To 2
                          Dim Kp(3), Kl(3) As Double
                          ' Each reading shows a message box, so the answer is registered again in
                          ' each of the two passes.
                          Antwort("MessageBoxForm", Sub(d) d.Close())
                          Statisch("SELVALIO_FEM3D", "ANA_FEM3D_oeffnen", 0, -3, Kp, Kl)
                          ' Both extremes read as zero when the stresses are missing.
                          Assert.Equal({0.0, 0.0}, {Kp(3), Kl(3)})
                      Next
                      ' Neither reading may create an empty stress file in place of the deleted
                      ' one.
                      Assert.False(File.Exists(Sp))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Result_view_and_its_cut_perspective_scale_layer_and_displacement_dialogs()
        Projekt()
        ImFenster(Sub(f)
                      Gerechnet(f)
                      Ergebnisfenster(f, Sub(v)
                                             Dim pb = CType(Ctl(v, "PicBox"), PictureBox)
                                             ' The 3D display is drawn first so the picture has an
                                             ' image before the component and dialogs are changed.
                                             Klick(Feld(v, "DDarstellungToolStripMenuItem"))
                                             Assert.NotNull(pb.Image)
                                             Klick(Feld(v, "Sig3ToolStripMenuItem"))
                                             ' The column carries a uniform stress, so both values
                                             ' are the applied -0.5.
                                             Assert.Equal(-0.5, ANA_Kompo(1), 3)
                                             Assert.Equal(-0.5, ANA_Kompo(2), 3)
                                             Antwort("F_ANA_3D_Schnitttiefe_", Sub(d)
                                                                                  Combo(d, "ANA2_Combo_Schnittebene").SelectedIndex = 0
                                                                                  Combo(d, "ANA2_Combo_BlickR").SelectedIndex = 0
                                                                                  Ctl(d, "ANA2_Text_Schnitttiefe").Text = "10"
                                                                                  Klick(Ctl(d, "Button2"))
                                                                              End Sub)
                                             Klick(Feld(v, "SchnittiefeToolStripMenuItem"))
                                             ' Section plane index 0 is stored as 1, and the depth
                                             ' entered as 10 cm is stored as 0.1 m.
                                             Assert.Equal(1, CInt(ANA_Schnitt_Optionen(1)))
                                             Assert.Equal(0.1, CDbl(ANA_Schnitt_Optionen(3)), 6)
                                             Antwort("F_ANA_3D_Perspektive_", Sub(d)
                                                                                 Ctl(d, "ANA2_txt_DrehX").Text = "100"
                                                                                 Klick(Ctl(d, "Button2"))
                                                                             End Sub)
                                             Klick(Feld(v, "PerspektiveToolStripMenuItem"))
                                             Assert.Equal(100, CInt(ANA_AWinkel(1)))
                                             Antwort("F_ANA_3D_FSkala_", Sub(d)
                                                                            Combo(d, "ANA2_Combo_Farbe").SelectedIndex = 1
                                                                            Klick(Ctl(d, "Button1"))
                                                                        End Sub)
                                             Klick(Feld(v, "SkalaUndFarbgebungToolStripMenuItem"))
                                             ' Colour index 1 is stored as 2, the same offset of
                                             ' one as the section plane.
                                             Assert.Equal(2, CInt(ANA_Skala_Optionen(1)))
                                             Antwort("F_ANA_3D_Schichten_", Sub(d)
                                                                               Dim g = CType(Ctl(d, "ANA2_DataGrid_Schichten"), DataGridView)
                                                                               Assert.Equal(2, g.RowCount)
                                                                               ' Unchecking the second layer's box gives the
                                                                               ' selection 1, 0.
                                                                               g.Rows(1).Cells(2).Value = False
                                                                               Klick(Ctl(d, "ANA2_Button_OK"))
                                                                           End Sub)
                                             Klick(Feld(v, "DarzustellendeSchichtenToolStripMenuItem"))
                                             Assert.Equal({1, 0}, {CInt(ANA_Auswahl_Schicht(1)), CInt(ANA_Auswahl_Schicht(2))})
                                             Antwort("F_ANA_3D_Verschiebung_", Sub(d)
                                                                                  Ctl(d, "TextBox_vert").Text = "5"
                                                                                  Ctl(d, "TextBox_horiz").Text = "7"
                                                                                  Klick(Ctl(d, "Button_OK"))
                                                                              End Sub)
                                             Klick(Feld(v, "VerschiebungAllgemeinToolStripMenuItem"))
                                             ' The option array stores the horizontal value 7
                                             ' before the vertical 5.
                                             Assert.Equal({7, 5}, {CInt(ANA_AOptionen(3)), CInt(ANA_AOptionen(4))})
                                             Assert.NotNull(pb.Image)
                                         End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Element_results_and_diagram_of_a_clicked_element()
        Projekt()
        Dim dg As Form = Nothing
        ImFenster(Sub(f)
                      Gerechnet(f)
                      Ergebnisfenster(f, Sub(v)
                                             Dim pb = CType(Ctl(v, "PicBox"), PictureBox)
                                             Klick(Feld(v, "DDarstellungToolStripMenuItem"))
                                             ' a click on the element in the middle of the picture: its sigma_z
                                             Dim Erg As String() = Nothing
                                             Antwort("F_ANA_3D_ErgAus_", Sub(d)
                                                                            ' Component index 2 gives sigma_z.
                                                                            Combo(d, "ComboBox_Komponente").SelectedIndex = 2
                                                                            Erg = {Ctl(d, "TextBox_ElTyp").Text, Ctl(d, "TextBox_MinWert").Text, Ctl(d, "TextBox_MaxWert").Text}
                                                                            d.Close()
                                                                        End Sub)
                                             ' The selection index is reset to 0 before the click,
                                             ' and again after the diagram, so each click starts
                                             ' from no prior selection.
                                             ANA_Ele_Auswahl_index = 0
                                             Maus(pb, pb.Width \ 2, pb.Height \ 2)
                                             ' Element type "22", with minimum and maximum both
                                             ' -0,500000, formatted with six decimals and a
                                             ' decimal comma.
                                             Assert.Equal({"22", "-0,500000", "-0,500000"}, Erg)
                                             ' the diagram: pick the element, right click builds it; along the face's y axis at x_min
                                             Antwort("F_ANA_3D_Diagramm_", Sub(d) Klick(Ctl(d, "ANA2_Button_ElA")))
                                             Klick(Feld(v, "DiagrammdarstellungToolStripMenuItem"))
                                             Maus(pb, pb.Width \ 2, pb.Height \ 2)
                                             Maus(pb, pb.Width \ 2, pb.Height \ 2, MouseButtons.Right)
                                             ' The diagram form is taken from the result window's
                                             ' field, so it can be disposed after the window has
                                             ' closed.
                                             dg = CType(Feld(v, "F_ANA_3D_Diagramm"), Form)
                                             ' The grid must hold exactly the one element picked
                                             ' by the left click.
                                             Assert.Equal(1, CType(Ctl(dg, "ANA2_DataGrid"), DataGridView).RowCount)
                                             Combo(dg, "ANA2_Combo_DEbene").SelectedItem = "y-Achse"
                                             Combo(dg, "ANA2_Combo_AW1").SelectedItem = "x_min"
                                             Combo(dg, "ANA2_Combo_Kompo").SelectedIndex = 2
                                             Dim Punkte = CType(CObj(Ctl(dg, "ANA2_Chart")).Series(0).Points, IEnumerable).Cast(Of Object).ToList()
                                             ' Along the y axis at x_min, the element's points sit
                                             ' at 0, 0.25 and 0.5 m: its corners and the mid-side
                                             ' node.
                                             Assert.Equal({0, 0.25, 0.5}, Punkte.Select(Function(q) CDbl(q.XValue)))
                                             Assert.All(Punkte, Sub(q) Assert.Equal(-0.5, CDbl(q.YValues(0)), 3))
                                             dg.Close()
                                             ANA_Ele_Auswahl_index = 0
                                         End Sub)
                      ' the diagram only hides when closed; it goes with the window
                      dg.Dispose()
                  End Sub)
    End Sub

    <Fact>
    Public Sub Results_are_exported_as_VTK_text_and_picture()
        Dim p = Projekt()
        Dim Bild = p & "Analyse/Saeule/Bild.bmp"
        Dim Groesse As Size
        ImFenster(Sub(f)
                      Gerechnet(f)
                      Ergebnisfenster(f, Sub(v)
                                             Klick(Feld(v, "DDarstellungToolStripMenuItem"))
                                             ' Each export shows a message box, so an answer is
                                             ' registered before each of the two menu clicks.
                                             Antwort("MessageBoxForm", Sub(d) d.Close())
                                             Klick(Feld(v, "ErgebnisseInVTKDateiExportierenToolStripMenuItem"))
                                             Antwort("MessageBoxForm", Sub(d) d.Close())
                                             Klick(Feld(v, "ErgebnisseInTXTDateiExportierenToolStripMenuItem"))
                                             ' the save dialog: file name, then Save
                                             Antwort("DialogForm", Sub(d)
                                                                      ' The file name box is taken as the single combo
                                                                      ' with empty text, and the button as the one
                                                                      ' labelled Save.
                                                                      d.Controls.OfType(Of ComboBox).Single(Function(c) c.Text = "").Text = Bild
                                                                      Klick(d.Controls.OfType(Of Button).Single(Function(c) c.Text = "Save"))
                                                                  End Sub)
                                             Klick(Feld(v, "DarstellungAlsBildSpeichernToolStripMenuItem"))
                                             ' The picture's size is kept so the saved bitmap can
                                             ' be compared with it after the window has closed.
                                             Groesse = Ctl(v, "PicBox").Size
                                         End Sub)
                  End Sub)
        ' the mesh: 81 nodes, 8 hexahedra (VTK type 12) of the element's corner nodes, counted from 0
        Dim vtk = File.ReadAllLines(p & "Analyse/Saeule/Saeule_EXP.vtk")
        Assert.Contains("POINTS 81 float", vtk)
        ' "CELLS 8 72": 8 cells x (1 count + 8 node indices) = 72 numbers.
        Dim i = Array.IndexOf(vtk, "CELLS 8 72")
        Dim El = MELSADEX.Mod_1.ElPar
        For e = 1 To 8
            ' Each cell line is "8" followed by the element's corner nodes from ElPar columns 4 to
            ' 11, each minus 1, because VTK counts nodes from 0.
            Assert.Equal("8 " & String.Join(" ", Enumerable.Range(4, 8).Select(Function(k) El(e, k) - 1)), vtk(i + e).Trim())
        Next
        ' Eight lines reading "12" are the cell types, one for each hexahedron.
        Assert.Equal(8, vtk.Count(Function(l) l = "12"))
        ' the text: number, sublayer and coordinates of each node
        Dim txt = File.ReadAllLines(p & "Analyse/Saeule/Saeule_EXP.txt")
        Dim KK = MELSADEX.Mod_1.KnKLS
        ' Only lines with exactly five tab-separated fields are node lines: number, sublayer, x, y
        ' and z.
        Dim Kn = txt.Where(Function(l) l.Split(ControlChars.Tab).Length = 5).ToList()
        Assert.Equal(81, Kn.Count)
        ' The last node, 81, lies in sublayer 2. Its coordinates are formatted with CStr, the same
        ' formatting the export text must match.
        Assert.Equal(String.Join(ControlChars.Tab, {"81", "2", CStr(KK(1, 81, 1)), CStr(KK(1, 81, 2)), CStr(KK(1, 81, 3))}), Kn(80))
        ' Using releases the bitmap, so its file is not held open after the comparison.
        Using b = Image.FromFile(Bild)
            Assert.Equal(Groesse, b.Size)
        End Using
    End Sub

    <Fact>
    Public Sub A_new_analysis_gets_the_asphalt_stiffness_it_has_when_opened_again()
        Projekt()
        ' ANA_Para_BerOpt is replaced by a fresh 16-element array, so no calculation options from
        ' earlier tests carry over.
        ANA_Para_BerOpt = New Object(15) {}
        ImFenster(Sub(f)
                      ' The lambda reads the grid each time it is called, so the value is taken
                      ' again after reopening.
                      Dim E = Function() CDbl(CType(Feld(f, "ANA_DataGrid_TProfil"), DataGridView).Rows(0).Cells(4).Value)
                      Aufbau(f)
                      Dim Neu = E()
                      Klick(Feld(f, "PicBox_Save"))
                      Antwort("F_ANA_Datei_open_", Sub(d)
                                                           GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                                                               Invoke(Ctl(d, "DataGrid_Datei"), {New DataGridViewCellEventArgs(2, 0)})
                                                       End Sub)
                      Klick(Feld(f, "PicBox_open"))
                      ' The stiffness after reopening must equal the one computed when the
                      ' analysis was new.
                      Assert.Equal(E(), Neu)
                      ' above E_min (50) of the sample asphalt: the master curve at 10 Hz
                      Assert.True(Neu > 1000, Neu.ToString())
                  End Sub)
    End Sub

End Class
