Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_4

' 011 QUADAVAN's reports through 010 AD_Print: printed from the module windows' menu after a
' design made as in QuadavanTests (whose project, windows and input steps are used here), the
' settings dialog answered with OK, the preview's document printed to the (PDF) printer and its
' pages counted until HasMorePages ends.
Public Class QuadavanBerichtTests
    Implements IDisposable

    Private ReadOnly Ordner As String = Projekt_anlegen("B")

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Ordner, True)
    End Sub

    ' The number of the last job the printers have taken (0 if none).
    Private Shared Function Letzter_Auftrag() As Integer
        Dim p = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Dim Zeilen = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        p.WaitForExit()
        Return Zeilen.Select(Function(z) CInt(z.Split(" "c)(0).Split("-"c).Last())).DefaultIfEmpty(0).Max()
    End Function

    ' Clicks the window's "Bericht drucken", answers the settings with OK and prints the preview's
    ' document as its print button does: the pages printed until HasMorePages ends (-1 if it never
    ' ends); the printer must have taken it as a new job.
    Private Function Drucken(ByVal f As Form) As Integer
        Dim n = 0, Ende = False, Vorher = Letzter_Auftrag()
        Im("F_Print_Main", Sub(d) Klick(Feld(d, "Button_OK")))
        Im("PrintPreviewDialog", Sub(d)
                                     Dim Dok = CType(d, PrintPreviewDialog).Document
                                     AddHandler Dok.PrintPage, Sub(s, e)
                                                                   n += 1
                                                                   Ende = Not e.HasMorePages
                                                               End Sub
                                     Dok.PrintController = New StandardPrintController()
                                     Try
                                         Dok.Print()
                                     Finally
                                         d.Close()
                                     End Try
                                 End Sub)
        Klick(Feld(f, "BerichtDruckenToolStripMenuItem"))
        Assert.True(Letzter_Auftrag() > Vorher, "no job reached the printer")
        Return If(Ende, n, -1)
    End Function

    ' load number by method 1 (as in QuadavanTests), frost zone II on F3; asphalt surface on F2/F3
    ' soil, class BK100, on a frost blanket layer (table 1, row 1)
    Private Shared Sub RStO_Eingaben(ByVal f As Form)
        CType(Feld(f, "ComboBox_Faktoren"), ComboBox).SelectedIndex = 0
        For Each w In {"DTVSV 1500", "fA 4,5", "qbm 1", "f1 0,5", "f2 1", "f3 1", "fz 0,02"}
            TB(f, "TextBox_" & w.Split(" "c)(0)).Text = w.Split(" "c)(1)
        Next
        CType(Feld(f, "Num_ND"), NumericUpDown).Value = 30
        Klick(Feld(f, "PicBox_Calc_BZahl_M1"))
        CType(Feld(f, "RStO_Combo_FEK"), ComboBox).SelectedItem = "F3"
        For Each w In {"FZone 1", "KlimaU 1", "Wasser 0", "Grad 1", "Rand 0"}
            CType(Feld(f, "RStO_Combo_" & w.Split(" "c)(0)), ComboBox).SelectedIndex = CInt(w.Split(" "c)(1))
        Next
        For Each w In {"BW 3", "BK 0", "wKS 0"}
            CType(Feld(f, "RSTO_Combo_Auswahl_" & w.Split(" "c)(0)), ComboBox).SelectedIndex = CInt(w.Split(" "c)(1))
        Next
    End Sub

    <Fact>
    Public Sub RDO_and_RSO_det_reports_print_their_pages_after_the_design()
        Dim Seiten As New List(Of Integer)
        Im_Fenster("F_RDO_Asphalt_main_", AddressOf QUADAVAN.QUADAVAN_Asphalt_main.RDO_Asphalt_Starten,
                Sub(f)
                                        Neu(f, "B1", Regelwerk:=True)
                                        Bemessung(f, "QUADAVAN_Asphalt_Konstruktion_fertig")
                                        For Each c In {"ASP_Bauweise", "SichBeiWert_SoB", "SichBeiWert_HGT", "SichBeiWert_Boden"}
                                            CType(Feld(f, "Combo_" & c), ComboBox).SelectedIndex = 0
                                        Next
                                        Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                                        Assert.Equal(1, Prog_RDO_Pruef(8))
                                        Seiten.Add(Drucken(f))
                                    End Sub)
        Im_Fenster("F_RSO_Asphalt_det_", Sub()
                                                                   Prog_Modul_Wechsel(3) = 1
                                                                   QUADAVAN.AD_RSO_Asphalt_main.AD_RSO_Asphalt_Starten(1)
                                                               End Sub,
                Sub(f)
                                        Neu(f, "B2")
                                        Bemessung(f, "AD_RSO_Asphalt_det_Konstruktion_fertig")
                                        For Each w In {"ASP_AF 1100", "F_SoB 1", "F_HGT 1", "F_Boden 1"}
                                            TB(f, "TextBox_" & w.Split(" "c)(0)).Text = w.Split(" "c)(1)
                                        Next
                                        Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                                        Assert.Equal(1, Prog_RDO_Pruef(8))
                                        Seiten.Add(Drucken(f))
                                    End Sub)
        Assert.Equal({8, 8}, Seiten)
    End Sub

    <Fact>
    Public Sub RStO_report_prints_load_number_frost_thickness_and_structure()
        Dim Seiten = 0
        Im_Fenster("F_RStO_main_", AddressOf QUADAVAN.AD_RStO_main.RStO_Starten,
                Sub(f)
                                        Im("F_RStO_Datei_neu_", Sub(d)
                                                                    CType(Feld(d, "TextBox_Name"), TextBox).Text = "S1"
                                                                    CType(Feld(d, "ComboBox_BerMethode"), ComboBox).SelectedIndex = 0
                                                                    Klick(Feld(d, "Button_OK"))
                                                                End Sub)
                                        Im("MessageBoxForm", Sub(d) d.Close())
                                        Klick(Feld(f, "NeuToolStripMenuItem"))
                                        RStO_Eingaben(f)
                                        Assert.Equal("70", CType(Feld(f, "RSTO_txt_Dicke_Oberbau"), TextBox).Text)
                                        Seiten = Drucken(f)
                                    End Sub)
        Assert.Equal(4, Seiten)
        ' as printed: the load number (recomputed, in millions, and as shown), the structure of 70 cm
        ' and the frost-safe minimum thickness
        Assert.Equal({"50,0", "49.974.614", "700", "70"}, {CStr(ZALDETEC_BZahl(0, 1)), CStr(ZALDETEC_RStO_BZahl(10)), CStr(ZALDETEC_RStO_KAufbau(4)), CStr(ZALDETEC_RStO_MinDicke(14))})
    End Sub

    ' A file with a yearly table of variable factors (V1), then the report test's file with single
    ' values (S1), both saved; V1 opened and then S1: the report prints S1's values, not the table.
    <Fact>
    Public Sub RStO_report_of_a_single_value_file_opened_after_a_yearly_table_prints_its_values()
        ' the table is the program's variable traffic, which the other windows read: given back after
        Dim Zuvor = Prog_DTV_variabel
        Im_Fenster("F_RStO_main_", AddressOf QUADAVAN.AD_RStO_main.RStO_Starten,
                Sub(f)
                                        For Each Name In {"V1", "S1"}
                                            Im("F_RStO_Datei_neu_", Sub(d)
                                                                        CType(Feld(d, "TextBox_Name"), TextBox).Text = Name
                                                                        CType(Feld(d, "ComboBox_BerMethode"), ComboBox).SelectedIndex = 0
                                                                        Klick(Feld(d, "Button_OK"))
                                                                    End Sub)
                                            Im("MessageBoxForm", Sub(d) d.Close())
                                            Klick(Feld(f, "NeuToolStripMenuItem"))
                                            If Name = "V1" Then
                                                ' 3 years of DTV(SV) 2000, fA 4,5, qBM 1, f1 0,5, f2 = f3 = 1
                                                CType(Feld(f, "ComboBox_Faktoren"), ComboBox).SelectedIndex = 1
                                                CType(Feld(f, "Num_ND"), NumericUpDown).Value = 3
                                                For i = 0 To 2
                                                    For Each w In {"2 2000", "3 4,5", "5 1", "6 0,5", "7 1", "8 1"}
                                                        DG(f, "DataGrid_B").Rows(i).Cells(CInt(w.Split(" "c)(0))).Value = w.Split(" "c)(1)
                                                    Next
                                                Next
                                                Klick(Feld(f, "PicBox_Calc_BZahl_M1"))
                                            Else
                                                ' as in the report test
                                                RStO_Eingaben(f)
                                            End If
                                            Im("MessageBoxForm", Sub(d) d.Close())
                                            Klick(Feld(f, "SpeichernToolStripMenuItem"))
                                        Next
                                        For Each Name In {"V1", "S1"}
                                            Im("F_RStO_Datei_oeffnen_", Sub(d)
                                                                            CType(Feld(d, "ComboBox1"), ComboBox).SelectedItem = Name
                                                                            Klick(Feld(d, "Button1"))
                                                                        End Sub)
                                            Klick(f.GetType().GetProperty("ÖffnenToolStripMenuItem", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
                                        Next
                                        Drucken(f)
                                    End Sub)
        Prog_DTV_variabel = Zuvor
        Assert.Equal({"1500", "50,0", "49.974.614"}, {CStr(ZALDETEC_RStO_BZahl(1)), CStr(ZALDETEC_BZahl(0, 1)), CStr(ZALDETEC_RStO_BZahl(10))})
    End Sub

    <Fact>
    Public Sub RSO_prob_report_prints_the_failure_probabilities_after_the_evaluation()
        Dim Seiten = 0
        Im_Fenster("F_RSO_Asphalt_prob_", Sub()
                                                                    Prog_Modul_Wechsel(3) = 2
                                                                    QUADAVAN.AD_RSO_Asphalt_main.AD_RSO_Asphalt_Starten(1)
                                                                End Sub,
                Sub(f)
                                        Neu(f, "B3", Meldung:=False)
                                        ' QuadavanTests' structure, point and traffic, over 20 years
                                        Bemessung(f, "AD_RSO_Asphalt_prob_Konstruktion_fertig")
                                        For Each w In {"ND 20", "ASP_AF 1100", "F_SoB 1", "F_HGT 1", "F_Boden 1"}
                                            TB(f, "TextBox_" & w.Split(" "c)(0)).Text = w.Split(" "c)(1)
                                        Next
                                        Klick(Feld(f, "BerechnungDurchführenToolStripMenuItem"))
                                        Assert.Equal(1, Prog_RDO_Pruef(9))
                                        Seiten = Drucken(f)
                                    End Sub)
        ' the cover with the structure's 5 layers, then the 20 years' failure probabilities
        Assert.Equal({2, 5, 20}, {Seiten, CInt(ZALDETEC_RDO_Mat(0, 0)), CInt(Prob_AusfWGes(0))})
    End Sub

End Class
