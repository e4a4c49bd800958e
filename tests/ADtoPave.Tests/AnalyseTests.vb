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
        Dim p = Path.Combine(Path.GetTempPath(), "ADtoPave_ANA_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Kopieren(Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt"), p)
        Directory.CreateDirectory(p & "Analyse")
        Prog_Projekt_Pfad = p
        Prog_Projekt_Name = "Test"
        Prog_SPN_index = 1
        Return p
    End Function

    Private Shared Sub Kopieren(ByVal Von As String, ByVal Nach As String)
        Directory.CreateDirectory(Nach)
        For Each f In Directory.GetFiles(Von) : File.Copy(f, Path.Combine(Nach, Path.GetFileName(f))) : Next
        For Each d In Directory.GetDirectories(Von) : Kopieren(d, Path.Combine(Nach, Path.GetFileName(d))) : Next
    End Sub

    ''' <summary>Opens the window through its starter as F_AD_Main's ANA box does, runs Schritte in it,
    ''' then closes it through its back button; a fault in the steps fails the test.</summary>
    Private Shared Sub ImFenster(ByVal Schritte As Action(Of F_ANA_main_))
        Fenster(Sub()
                    AD_ModIcons_load()
                    Dim Fehler As Exception = Nothing
                    Innen = Nothing
                    Beantworten(Of F_ANA_main_)(Sub(f)
                                                    Try
                                                        Schritte(f)
                                                    Catch ex As Exception
                                                        Fehler = If(TryCast(ex, TargetInvocationException)?.InnerException, ex)
                                                    End Try
                                                    Klick(Feld(f, "PicBox_Back"))
                                                End Sub)
                    SELVALIO_main.ANA_Starten()
                    If Innen IsNot Nothing Then Fehler = Innen
                    If Fehler IsNot Nothing Then ExceptionDispatchInfo.Capture(Fehler).Throw()
                End Sub)
    End Sub

    Private Shared Innen As Exception

    ''' <summary>Beantworten for a dialog the window opens: a fault closes the dialog and fails the test.</summary>
    Private Shared Sub Antwort(ByVal Typ As String, ByVal Aktion As Action(Of Form))
        Beantworten(Typ, Sub(d)
                             Try
                                 Aktion(d)
                             Catch ex As Exception
                                 If Innen Is Nothing Then Innen = If(TryCast(ex, TargetInvocationException)?.InnerException, ex)
                                 d.Close()
                             End Try
                         End Sub)
    End Sub

    Private Shared Function Ctl(ByVal f As Form, ByVal Name As String) As Control
        Return f.Controls.Find(Name, True).Single()
    End Function

    ''' <summary>Answers the new-analysis dialog with Name, FEM 3D and the template's material database.</summary>
    Private Shared Sub NeuBeantworten(ByVal Name As String)
        Antwort("F_ANA_Datei_neu_", Sub(d)
                                            Ctl(d, "TextBox1").Text = Name
                                            CType(Ctl(d, "ComboBox1"), ComboBox).SelectedIndex = 1
                                            CType(Ctl(d, "ComboBox_Mat"), ComboBox).SelectedItem = "Beispiel"
                                            Klick(Ctl(d, "Button_OK"))
                                        End Sub)
    End Sub

    <Fact>
    Public Sub Window_opens_from_its_starter_empty_with_tool_status_9()
        Projekt()
        Prog_Tool_Status = 0
        Dim Gesehen = False
        ImFenster(Sub(f)
                      Assert.Equal(9, Prog_Tool_Status)
                      Assert.True(CType(Feld(f, "Panel_Leer"), Panel).Visible)
                      Assert.False(CType(Feld(f, "Button1"), Button).Visible)
                      Gesehen = True
                  End Sub)
        Assert.True(Gesehen)
        Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is F_ANA_main_ AndAlso x.Visible))
    End Sub

    <Fact>
    Public Sub New_analysis_is_written_and_opens_again_with_its_layers()
        Dim p = Projekt()
        ImFenster(Sub(f)
                      NeuBeantworten("Saeule")
                      Klick(Feld(f, "PicBox_New"))
                      Assert.True(File.Exists(p & "Analyse/Saeule/Saeule.ANA"))
                      Assert.Equal("Saeule", ANA_Name)
                      Assert.Equal(2, CInt(ANA_Ber_Methode))
                      Assert.Equal("Beispiel", CType(Feld(f, "Main_txt_MDB"), TextBox).Text)
                      Assert.Equal(2, CInt(MDB_Daten_Steif(0, 0)))
                      ' the layer dialog's result: 200 mm asphalt on the subgrade
                      Dim A(2, 5) As Object
                      A(0, 1) = 2
                      A(1, 1) = 1 : A(1, 2) = "AC11_DS" : A(1, 3) = "ADS" : A(1, 4) = 200 : A(1, 5) = "100 %"
                      A(2, 1) = 2 : A(2, 2) = "Boden_1" : A(2, 3) = "Boden" : A(2, 4) = 0
                      CType(Feld(f, "TextBox_Dicke_OBB"), TextBox).Text = "20"
                      GetType(F_ANA_main_).Assembly.GetType("SELVALIO.SELVALIO_KAufbau", True).
                          GetMethod("SELVALIO_Konstruktion_fertig", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, {A, f})
                      Dim Sub_ = CType(Feld(f, "DataGrid_Subschichten"), DataGridView).RowCount
                      Assert.Equal(2, CType(Feld(f, "DataGrid_KAufbau"), DataGridView).RowCount)
                      Assert.True(Sub_ >= 2)
                      Klick(Feld(f, "PicBox_Save"))
                      ANA_Name = "" : ReDim ANA_Aufbau(1, 7)
                      Antwort("F_ANA_Datei_open_", Sub(d)
                                                           Dim g = CType(Ctl(d, "DataGrid_Datei"), DataGridView)
                                                           Assert.Equal(1, g.RowCount)
                                                           Assert.Equal("Saeule", CStr(g.Rows(0).Cells(0).Value))
                                                           GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                                                               Invoke(g, {New DataGridViewCellEventArgs(2, 0)})
                                                       End Sub)
                      Klick(Feld(f, "PicBox_open"))
                      Assert.Equal("Saeule", ANA_Name)
                      Assert.Equal(2, CInt(ANA_Ber_Methode))
                      Assert.Equal(2, CType(Feld(f, "DataGrid_KAufbau"), DataGridView).RowCount)
                      Assert.Equal(Sub_, CType(Feld(f, "DataGrid_Subschichten"), DataGridView).RowCount)
                  End Sub)
    End Sub

    <Fact>
    Public Sub A_taken_name_is_only_overwritten_after_OK_in_the_notice()
        Dim p = Projekt()
        Dim Alt = p & "Analyse/Saeule/alt.txt"
        ImFenster(Sub(f)
                      NeuBeantworten("Saeule")
                      Klick(Feld(f, "PicBox_New"))
                      File.WriteAllText(Alt, "x")
                      ' Abbrechen: nothing changes on disk
                      NeuBeantworten("Saeule")
                      Antwort("F_AD_Hinweis_", Sub(d) Klick(Ctl(d, "Button_Abbrechen")))
                      Klick(Feld(f, "PicBox_New"))
                      Assert.True(File.Exists(Alt))
                      ' OK: the folder is made anew
                      NeuBeantworten("Saeule")
                      Antwort("F_AD_Hinweis_", Sub(d) Klick(Ctl(d, "Button_OK")))
                      Klick(Feld(f, "PicBox_New"))
                      Assert.False(File.Exists(Alt))
                      Assert.True(File.Exists(p & "Analyse/Saeule/Saeule.ANA"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Multilayer_variant_writes_node_results_and_reads_them_back()
        Projekt()
        ANA_Name = "T"
        Dim Ordner = Prog_Projekt_Pfad & "Analyse/T/T_ADMLT3D/"
        Directory.CreateDirectory(Ordner)
        ' 160 mm asphalt (E 6000, nu 0.35) on the subgrade (E 80, nu 0.45); two wheels of 0.7 N/mm², r 150 mm
        Dim A(2, 7) As Object
        A(0, 0) = 2
        A(1, 4) = 160 : A(1, 6) = 0 : A(1, 7) = 0.35
        A(2, 4) = 0 : A(2, 6) = 0 : A(2, 7) = 0.45
        ANA_Aufbau = A
        ANA_Mat_EModul = {0, 6000, 80}
        Dim Bel(2, 6) As Double
        Bel(0, 0) = 2
        Bel(1, 3) = 0.15 : Bel(1, 6) = -0.7
        Bel(2, 1) = 0.35 : Bel(2, 3) = 0.15 : Bel(2, 6) = -0.7
        ANA_Raster_Mod_Bel = Bel
        ' 12 nodes (m) on the surface and at the layer bottom, all in element 1
        Dim KK = MELSADEX.Mod_1.KnKLS
        Dim n = 0
        For Each z In {0, -0.16}
            For Each x In {0, 0.175, 0.35}
                For Each y In {0.0, 0.2}
                    n += 1
                    KK(1, n, 1) = x : KK(1, n, 2) = y : KK(1, n, 3) = z
                Next
            Next
        Next
        KK(0, 0, 0) = n
        Dim EP = MELSADEX.Mod_1.ElPar
        EP(0, 0) = 1 : EP(1, 3) = 1
        For k = 1 To n : EP(1, 3 + k) = k : Next
        AD_MLT_ANA.SELVALIO_MLT_Berechnung_KnNr_Thread()
        For Each Art In {"_KV", "_Sp", "_De"}
            Assert.True(File.Exists(Ordner & "T" & Art & ".RF3"), Art)
        Next
        ' each node against the multilayer solver directly; the module stores u_z upwards
        Dim L(2, 7) As Double
        L(0, 0) = 2
        For i = 1 To 2 : L(i, 0) = 7 : L(i, 1) = i : L(i, 2) = 0.7 : L(i, 3) = 150 : Next
        L(2, 4) = 350
        Dim S(2, 5) As Double
        S(0, 0) = 2
        S(1, 0) = 5 : S(1, 1) = 1 : S(1, 2) = 160 : S(1, 3) = 6000 : S(1, 4) = 0.35
        S(2, 0) = 5 : S(2, 1) = 2 : S(2, 3) = 80 : S(2, 4) = 0.45
        Dim P(n, 5) As Double
        P(0, 0) = n
        For k = 1 To n
            P(k, 0) = 5 : P(k, 1) = If(KK(1, k, 3) = 0, 1, 2)
            P(k, 2) = KK(1, k, 1) * 1000 : P(k, 3) = KK(1, k, 2) * 1000 : P(k, 4) = -KK(1, k, 3) * 1000
        Next
        Dim Erg(n, 2, 15) As Double, Ex(n, 21) As Object, St As Integer
        Ex(0, 0) = 1
        Assert.Equal(0, AD_MLT_Main.AD_MLT_calc(Erg, S, L, P, St, Ex))
        Dim Min = Double.MaxValue
        For k = 1 To n
            Assert.Equal(-CDbl(Ex(k, 15)), AD_MLT_ANA.MLT_Data_Kn_v(k, 3), 6)
            Assert.Equal(CDbl(Ex(k, 3)), AD_MLT_ANA.MLT_Data_Kn_Sp(k, 3), 6)
            Min = Math.Min(Min, CDbl(Ex(k, 3)))
        Next
        ' the result view reads sigma zz back from the _Sp file: the full pressure under a wheel
        Dim KpMin(3), KpMax(3) As Double, Fehler As Integer
        AD_MLT_ANA.SELVALIO_MLT_Ergebnisse_einlesen(1, 3, KpMin, KpMax, Fehler)
        Assert.Equal(0, Fehler)
        Assert.Equal(Min, KpMin(3), 6)
        Assert.Equal(-0.7, KpMin(3), 3)
    End Sub

End Class
