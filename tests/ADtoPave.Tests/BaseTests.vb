Imports System.IO
Imports AD_0

' AD_0's number parsing and file reading that every module's files go through, AD_Error's window,
' ZendeZa's colour scale and AD_1's material laws.
Public Class BaseTests

    ''' <summary>
    ''' Str2Val accepts either decimal sign: in "1.234,5" the point is taken as a thousands
    ''' separator, so the value is 1234.5, while surrounding blanks and exponent notation are
    ''' tolerated.
    ''' </summary>
    <Fact>
    Public Sub Str2Val_reads_comma_and_point_and_gives_0_for_no_number()
        Assert.Equal(56.4, Func_2.Str2Val("56,4"))
        Assert.Equal(56.4, Func_2.Str2Val("56.4"))
        Assert.Equal(1234.5, Func_2.Str2Val("1.234,5"))
        Assert.Equal(-0.002, Func_2.Str2Val(" -2E-3 "))
        Assert.Equal(0.0, Func_2.Str2Val(""))
        Assert.Equal(0.0, Func_2.Str2Val("abc"))
        Assert.Equal(0.0, Func_2.Str2Val(Nothing))
        ' Str2ValStr_Komma writes the decimal comma, and Str2Val must read its output back
        ' unchanged.
        Assert.Equal(1.5, Func_2.Str2Val(Func_2.Str2ValStr_Komma(1.5)))
        Assert.Contains(",", Func_2.Str2ValStr_Komma(1.5))
    End Sub

    <Fact>
    Public Sub OpenFileFI_reads_back_what_the_program_writes_and_reports_a_missing_file()
        ' The file is written with the Visual Basic runtime file calls, so OpenFileFI is tested
        ' against the same output style.
        Dim Pfad = Path.Combine(Path.GetTempPath(), "ADtoPave_OpenFileFI.txt")
        Dim Nr = FreeFile()
        FileOpen(Nr, Pfad, OpenMode.Output)
        PrintLine(Nr, "Kopf")
        PrintLine(Nr, "Größe:" & vbTab & "12,5")
        FileClose(Nr)
        Dim n As Long, Zeilen() As String = Nothing, Fehler As Integer
        Func_2.OpenFileFI(Pfad, n, Zeilen, Fehler)
        Assert.Equal(0, Fehler)
        Assert.Equal(2L, n)
        Assert.Equal("Größe:" & vbTab & "12,5", Zeilen(2))
        Assert.Equal(12.5, Func_2.Str2Val(Zeilen(2).Split(CChar(vbTab))(1)))
        ' A missing file is reported through Fehler with code 3 rather than by an exception.
        Func_2.OpenFileFI(Pfad & ".fehlt", n, Zeilen, Fehler)
        Assert.Equal(3, Fehler)
    End Sub

    <Fact>
    Public Sub PV_GetFilePath_splits_folder_name_and_extension()
        Dim Ordner As String = "", Name As String = "", Endung As String = ""
        ' The folder keeps its trailing slash, and the extension comes back without its dot.
        Func_2.PV_GetFilePath("/daten/Projekt A/Projekt A.ADP", Ordner, Name, Endung)
        Assert.Equal("/daten/Projekt A/", Ordner)
        Assert.Equal("Projekt A", Name)
        Assert.Equal("ADP", Endung)
    End Sub

    <Fact>
    Public Sub Error_window_shows_code_and_text_in_the_chosen_language()
        Dim Code As String = "", Text As String = ""
        Fenster(Sub()
                    ' Language 2 yields the English text and 1 the German, as the Contains check
                    ' shows.
                    For Each Sprache In {2, 1}
                        ' The reply for F_AD_Error is set up before the error call, so Code and
                        ' Text are already filled when the asserts run.
                        Beantworten("F_AD_Error", Sub(f)
                                                      Code = CType(Feld(f, "Fehlercode_txt"), TextBox).Text
                                                      Text = CType(Feld(f, "Fehlerbeschreibung_txt"), TextBox).Text
                                                      Klick(Feld(f, "Button1"))
                                                  End Sub)
                        AD_Error.E_RDO_RSO_Error(211, Sprache)
                        Assert.Equal("211", Code)
                        Assert.Contains(If(Sprache = 2, "two layers", "zwei Schichten"), Text)
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub Colour_scale_stays_in_range_and_point_in_face_is_found()
        Dim RGB(1, 3) As Integer
        For Each Wert In {-1000.0, -5.0, 0.0, 3.3, 1000.0}
            ' With a scale bound of 10, values far beyond ±10 must still give each colour channel
            ' a value from 0 to 255.
            ZendeZa.FEM_Transform3D.FEM3D_Farbwert(2, 1, 1, RGB, 10, Wert)
            For k = 1 To 3
                Assert.InRange(RGB(1, k), 0, 255)
            Next
        Next
        ' the two ends of the scale differ
        ZendeZa.FEM_Transform3D.FEM3D_Farbwert(2, 1, 1, RGB, 10, -10)
        Dim Unten = (RGB(1, 1), RGB(1, 2), RGB(1, 3))
        ZendeZa.FEM_Transform3D.FEM3D_Farbwert(2, 1, 1, RGB, 10, 10)
        Assert.NotEqual(Unten, (RGB(1, 1), RGB(1, 2), RGB(1, 3)))
        ' The corners form the square (0,0), (10,0), (10,10), (0,10), using columns 1 and 2 as x
        ' and y.
        Dim Ecken(3, 2) As Integer
        Ecken(0, 1) = 0 : Ecken(0, 2) = 0 : Ecken(1, 1) = 10 : Ecken(1, 2) = 0
        Ecken(2, 1) = 10 : Ecken(2, 2) = 10 : Ecken(3, 1) = 0 : Ecken(3, 2) = 10
        ' Entries 1 and 2 of the point are x and y, so (5,5) lies inside the square and (15,5)
        ' lies outside.
        Assert.True(ZendeZa.FEM_Transform3D.FEM3D_Punkt_Polygon({0, 5, 5}, Ecken))
        Assert.False(ZendeZa.FEM_Transform3D.FEM3D_Punkt_Polygon({0, 15, 5}, Ecken))
    End Sub

    <Fact>
    Public Sub Master_curve_runs_from_Emax_in_the_cold_to_Emin_in_the_heat()
        ' Emin 50, Emax 30000, T0 20 °C, as the databases store type 1
        Dim Kalt = AD_1.Func_1.E_Modul_Typ1(50, 30000, -30, 10, 20, 30000, -1.2, 1)
        Dim Warm = AD_1.Func_1.E_Modul_Typ1(50, 30000, 60, 10, 20, 30000, -1.2, 1)
        Assert.True(Kalt > Warm)
        Assert.InRange(Kalt, 50, 30000)
        Assert.InRange(Warm, 50, 30000)
        ' 15025 is exactly the midpoint (50 + 30000) / 2.
        Assert.Equal(15025.0, AD_1.Func_1.E_Modul_Typ1_fkorr(50, 30000, 0, -1.2, 0), 6)
        ' With coefficients 2, -3, 0 and 1 and x = 3, the cubic gives 54 - 27 + 0 + 1 = 28.
        Assert.Equal(2.0 * 27 - 3 * 9 + 1, AD_1.Func_1.E_Modul_polynom(0, 0, 2, -3, 0, 1, 3))
    End Sub

End Class
