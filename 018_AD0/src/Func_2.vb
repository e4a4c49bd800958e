Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>
''' String and file helpers every module uses: number parsing independent of the culture, number
''' formatting for the result files, reading text files into 1-based line arrays and splitting
''' paths. A Module, because callers also write AD_0.Str2Val.
''' </summary>
Public Module Func_2

    ' ########################################## Zahlen <-> Text

    ''' <summary>
    ''' Reads a number from a text field or a cell value, whatever the culture: "56,4" and "56.4"
    ''' both give 56.4. With both "." and "," in the text, the last one is the decimal mark and the
    ''' other one groups thousands ("1.234,5" and "1,234.5" give 1234.5); a mark that occurs more than
    ''' once groups thousands ("25.000.000"). A single "." is always decimal. Blanks, tabs and line
    ''' ends around the number are ignored, reading stops at the first character that is not part
    ''' of the number ("12 cm" gives 12), and empty or non-numeric text, Nothing and DBNull give 0.
    ''' </summary>
    Public Function Str2Val(ByVal temp_Wert As Object) As Double

        If temp_Wert Is Nothing OrElse IsDBNull(temp_Wert) Then Return 0

        ' Zahlen direkt übernehmen
        Select Case Type.GetTypeCode(temp_Wert.GetType())
            Case TypeCode.Double, TypeCode.Single, TypeCode.Decimal, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64,
                 TypeCode.Byte, TypeCode.SByte, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64
                Return Convert.ToDouble(temp_Wert, CultureInfo.InvariantCulture)
            Case TypeCode.Boolean
                ' wie CDbl: True = -1
                Return If(CBool(temp_Wert), -1, 0)
        End Select

        Dim temp_Str As String = Convert.ToString(temp_Wert, CultureInfo.InvariantCulture)
        If temp_Str Is Nothing Then Return 0
        temp_Str = temp_Str.Trim(" "c, ChrW(9), ChrW(10), ChrW(13), ChrW(160))
        If temp_Str = "" Then Return 0

        temp_Str = Dezimalpunkt(temp_Str)

        ' Längsten Zahlenanfang lesen: Vorzeichen, Ziffern, Punkt, Exponent
        Dim n As Integer = temp_Str.Length
        Dim i As Integer = 0
        Dim sb As New StringBuilder
        If i < n AndAlso (temp_Str(i) = "+"c Or temp_Str(i) = "-"c) Then
            sb.Append(temp_Str(i)) : i += 1
        End If
        Dim anz_Ziffern As Integer = 0
        Dim mit_Punkt As Boolean = False
        While i < n
            Dim c As Char = temp_Str(i)
            If Char.IsDigit(c) And AscW(c) < 128 Then
                sb.Append(c) : anz_Ziffern += 1
            ElseIf c = "."c And Not mit_Punkt Then
                sb.Append(c) : mit_Punkt = True
            Else
                Exit While
            End If
            i += 1
        End While
        If anz_Ziffern = 0 Then Return 0

        ' Exponent nur übernehmen, wenn Ziffern folgen ("2e" bleibt 2)
        If i < n AndAlso (temp_Str(i) = "e"c Or temp_Str(i) = "E"c) Then
            Dim j As Integer = i + 1
            Dim exp_Str As String = "E"
            If j < n AndAlso (temp_Str(j) = "+"c Or temp_Str(j) = "-"c) Then
                exp_Str &= temp_Str(j) : j += 1
            End If
            Dim anz_Exp As Integer = 0
            While j < n AndAlso Char.IsDigit(temp_Str(j)) AndAlso AscW(temp_Str(j)) < 128
                exp_Str &= temp_Str(j) : j += 1 : anz_Exp += 1
            End While
            If anz_Exp > 0 Then sb.Append(exp_Str)
        End If

        Dim Ergebnis As Double
        If Double.TryParse(sb.ToString(), NumberStyles.Float, CultureInfo.InvariantCulture, Ergebnis) Then
            Return Ergebnis
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Gives a number as text with a decimal point, as the solver input files and the lists want
    ''' it: "1,250000" becomes "1.250000" (the digits stay as formatted), a number becomes its
    ''' invariant text. Text that is no number gives "0".
    ''' </summary>
    Public Function Str2ValStr(ByVal temp_Wert As Object) As String

        If temp_Wert Is Nothing OrElse IsDBNull(temp_Wert) Then Return "0"

        If Not TypeOf temp_Wert Is String Then
            If TypeOf temp_Wert Is Boolean OrElse Not IsNumeric(temp_Wert) Then
                Return Str2Val(temp_Wert).ToString(CultureInfo.InvariantCulture)
            End If
            Return Convert.ToString(temp_Wert, CultureInfo.InvariantCulture)
        End If

        Dim temp_Str As String = CStr(temp_Wert).Trim()
        If temp_Str = "" Then Return "0"

        ' Formatierung behalten, nur das Dezimalkomma tauschen
        temp_Str = Dezimalpunkt(temp_Str)

        Dim temp_Dbl As Double
        If Double.TryParse(temp_Str, NumberStyles.Float, CultureInfo.InvariantCulture, temp_Dbl) Then
            Return temp_Str
        End If
        Return Str2Val(temp_Str).ToString(CultureInfo.InvariantCulture)

    End Function

    ''' <summary>
    ''' Gives a number as text with a decimal comma, as the result and output files are written
    ''' (0.5 gives "0,5", "1.25" gives "1,25"). Empty or non-numeric input gives "0".
    ''' </summary>
    Public Function Str2ValStr_Komma(ByVal temp_Wert As Object) As String

        Return Str2Val(temp_Wert).ToString(CultureInfo.InvariantCulture).Replace("."c, ","c)

    End Function

    ''' <summary>
    ''' Gives the value as text of exactly temp_Laenge characters for fixed columns: shorter text
    ''' is padded with leading blanks (right-aligned), longer text is cut. Nothing gives blanks.
    ''' </summary>
    Public Function StringFixLenght(ByVal temp_Laenge As Integer, ByVal temp_Wert As Object) As String

        Dim temp_Str As String = ""
        If temp_Wert IsNot Nothing AndAlso Not IsDBNull(temp_Wert) Then temp_Str = CStr(temp_Wert)
        If temp_Laenge <= 0 Then Return ""
        If temp_Str.Length > temp_Laenge Then Return temp_Str.Substring(0, temp_Laenge)
        Return temp_Str.PadLeft(temp_Laenge)

    End Function

    ' ########################################## Dateien

    ''' <summary>
    ''' Reads a text file into temp_Zeilen(1 .. n) (ReDim inside, index 0 stays empty) and gives
    ''' the number of lines n in temp_Anzahl. CR LF, LF and CR all end a line. The file is read as
    ''' UTF-8 (how the program writes on Mono; a BOM is dropped) and, if it is no valid UTF-8, as
    ''' Windows-1252 (files written on Windows). temp_Error: 3 = file or folder not found or no
    ''' name, 1 = the file could not be read; on success it is left as it was, so callers set it
    ''' to 0 first. On an error temp_Anzahl and temp_Zeilen stay unchanged.
    ''' </summary>
    Public Sub OpenFileFI(ByVal temp_Pfad As String, ByRef temp_Anzahl As Long, ByRef temp_Zeilen() As String, ByRef temp_Error As Integer)

        Dim temp_Text As String = Nothing
        Dim temp_Fehler As Integer = Datei_Text_lesen(temp_Pfad, temp_Text)
        If temp_Fehler > 0 Then
            temp_Error = temp_Fehler
            Exit Sub
        End If

        Dim temp_Liste As List(Of String) = Text_in_Zeilen(temp_Text)
        ReDim temp_Zeilen(temp_Liste.Count)
        For i As Integer = 1 To temp_Liste.Count
            temp_Zeilen(i) = temp_Liste(i - 1)
        Next
        temp_Anzahl = temp_Liste.Count

    End Sub

    ''' <summary>
    ''' Reads a measurement file (.TXT/.CSV/.DAT) of a testing machine for the lab test evaluation.
    ''' temp_Config is VA_PM_config; its row temp_Config(0, 3) describes the file: column 3 is the
    ''' first data line. temp_Daten gets every line of the file, temp_Daten(0) the line count; the
    ''' evaluation splits the lines from the first data line on. temp_KopfDat gets the head lines
    ''' shown to the user, temp_KopfDat(0) their count:
    ''' mode 1: the lines before the first data line;
    ''' mode 2 (Wille Geosys 8.7.8.9 and later, column 9 = 1): the head block that starts at the
    ''' line in column 10 (specimen data, "Index PK") and ends before the line in column 11 (test
    ''' data, "Index VD") or before the first data line; 0 in a column means line 1 or the first
    ''' data line. Its third line holds the tab-separated test parameters.
    ''' temp_Error: 3 = file not found, 1 = not readable, no configuration chosen or an unknown
    ''' mode; on success it is left as it was.
    ''' </summary>
    Public Sub OpenFileFI_MWD(ByVal temp_Modus As Integer, ByVal temp_Config(,) As Object, ByVal temp_Pfad As String,
                              ByRef temp_Daten() As Object, ByRef temp_KopfDat() As Object, ByRef temp_Error As Integer)

        Dim temp_Fehler As Integer
        Dim temp_Text As String = Nothing

        If temp_Modus <> 1 And temp_Modus <> 2 Then
            temp_Error = 1
            Exit Sub
        End If

        Dim temp_Nr As Integer = Config_Zeile(temp_Config)
        If temp_Nr < 1 Then
            temp_Error = 1
            Exit Sub
        End If

        temp_Fehler = Datei_Text_lesen(temp_Pfad, temp_Text)
        If temp_Fehler > 0 Then
            temp_Error = temp_Fehler
            Exit Sub
        End If

        MWD_aufteilen(temp_Modus, temp_Config, temp_Nr, Text_in_Zeilen(temp_Text), temp_Daten, temp_KopfDat)

    End Sub

    ''' <summary>
    ''' Reads an Excel measurement file (.XLS/.XLSM/.XLSX) like OpenFileFI_MWD reads a text file: every
    ''' row of the first worksheet becomes one line, its cells joined by the separator of the
    ''' configuration row (column 2: 1 tab, 2 semicolon, 3 comma, 4 blank), numbers with a decimal
    ''' point. Lines and head lines are then split as in OpenFileFI_MWD. temp_Error: 3 = file not
    ''' found, 1 = not readable or no configuration chosen; on success it is left as it was.
    ''' </summary>
    Public Sub OpenFileFI_XLS(ByVal temp_Modus As Integer, ByVal temp_Config(,) As Object, ByVal temp_Pfad As String,
                              ByRef temp_Daten() As Object, ByRef temp_KopfDat() As Object, ByRef temp_Error As Integer)

        Dim temp_Nr As Integer = Config_Zeile(temp_Config)
        If temp_Nr < 1 Then
            temp_Error = 1
            Exit Sub
        End If

        If temp_Pfad Is Nothing OrElse temp_Pfad.Trim() = "" Then
            temp_Error = 3
            Exit Sub
        End If
        Dim temp_Datei As String = Pfad_lokal(temp_Pfad)
        If Not File.Exists(temp_Datei) Then
            If Not File.Exists(temp_Pfad) Then
                temp_Error = 3
                Exit Sub
            End If
            temp_Datei = temp_Pfad
        End If

        ' Trennzeichen laut Konfiguration
        Dim Trenn As String = vbTab
        If temp_Config.GetUpperBound(1) >= 2 Then
            Select Case CInt(Str2Val(temp_Config(temp_Nr, 2)))
                Case 2 : Trenn = ";"
                Case 3 : Trenn = ","
                Case 4 : Trenn = " "
            End Select
        End If

        Dim temp_Liste As New List(Of String)
        Try
            Using fs As New FileStream(temp_Datei, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using rd As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(fs)
                    ' nur das erste Tabellenblatt
                    While rd.Read()
                        Dim sb As New StringBuilder
                        For i As Integer = 0 To rd.FieldCount - 1
                            If i > 0 Then sb.Append(Trenn)
                            sb.Append(Zelle_als_Text(rd.GetValue(i)))
                        Next
                        temp_Liste.Add(sb.ToString().TrimEnd(Trenn.ToCharArray()))
                    End While
                End Using
            End Using
        Catch ex As Exception
            temp_Error = 1
            Exit Sub
        End Try

        MWD_aufteilen(temp_Modus, temp_Config, temp_Nr, temp_Liste, temp_Daten, temp_KopfDat)

    End Sub

    ''' <summary>
    ''' Splits a full file name into the folder (with its trailing separator), the name without
    ''' extension and the extension without dot: "C:\P\Test.ADP" gives "C:\P\", "Test", "ADP".
    ''' "\" and "/" both count as separators; without a dot the extension is "".
    ''' </summary>
    Public Sub PV_GetFilePath(ByVal temp_Datei As String, ByRef temp_Pfad As String, ByRef temp_Name As String, ByRef temp_Endung As String)

        If temp_Datei Is Nothing Then temp_Datei = ""

        Dim pos_Trenn As Integer = temp_Datei.LastIndexOfAny(New Char() {"\"c, "/"c})
        temp_Pfad = temp_Datei.Substring(0, pos_Trenn + 1)
        Dim temp_Rest As String = temp_Datei.Substring(pos_Trenn + 1)

        Dim pos_Punkt As Integer = temp_Rest.LastIndexOf("."c)
        If pos_Punkt >= 0 Then
            temp_Name = temp_Rest.Substring(0, pos_Punkt)
            temp_Endung = temp_Rest.Substring(pos_Punkt + 1)
        Else
            temp_Name = temp_Rest
            temp_Endung = ""
        End If

    End Sub

    ''' <summary>
    ''' 1 if the folder holds no file and no subfolder or does not exist yet, 0 if it holds data.
    ''' </summary>
    Public Function IsFolderEmpty(ByVal temp_Pfad As String) As Integer

        If temp_Pfad Is Nothing OrElse temp_Pfad.Trim() = "" Then Return 1
        Dim temp_Ordner As String = Pfad_lokal(temp_Pfad)
        If Not Directory.Exists(temp_Ordner) Then Return 1
        If Directory.EnumerateFileSystemEntries(temp_Ordner).Any() Then Return 0
        Return 1

    End Function

    ' ########################################## intern

    ''' <summary>
    ''' The configuration row chosen in VA_PM_config(0, 3), or 0 if none is valid.
    ''' </summary>
    Private Function Config_Zeile(ByVal temp_Config(,) As Object) As Integer
        If temp_Config Is Nothing OrElse temp_Config.GetUpperBound(1) < 3 Then Return 0
        Dim temp_Nr As Integer = CInt(Str2Val(temp_Config(0, 3)))
        If temp_Nr < 1 OrElse temp_Nr > temp_Config.GetUpperBound(0) Then Return 0
        Return temp_Nr
    End Function

    ''' <summary>
    ''' Fills the data lines (all lines, count in (0)) and the head lines of a measurement file, see
    ''' OpenFileFI_MWD.
    ''' </summary>
    Private Sub MWD_aufteilen(ByVal temp_Modus As Integer, ByVal temp_Config(,) As Object, ByVal temp_Nr As Integer, ByVal temp_Liste As List(Of String),
                              ByRef temp_Daten() As Object, ByRef temp_KopfDat() As Object)

        Dim n As Integer = temp_Liste.Count

        ' Alle Zeilen, Anzahl in (0)
        ReDim temp_Daten(n)
        temp_Daten(0) = n
        For i As Integer = 1 To n
            temp_Daten(i) = temp_Liste(i - 1)
        Next

        ' Kopfdaten
        Dim Zeile_Daten As Integer = CInt(Str2Val(temp_Config(temp_Nr, 3)))
        If Zeile_Daten < 1 Or Zeile_Daten > n + 1 Then Zeile_Daten = n + 1
        Dim Kopf_von As Integer = 1
        Dim Kopf_bis As Integer = Zeile_Daten - 1
        If temp_Modus = 2 And temp_Config.GetUpperBound(1) >= 11 Then
            Dim Index_PK As Integer = CInt(Str2Val(temp_Config(temp_Nr, 10)))
            Dim Index_VD As Integer = CInt(Str2Val(temp_Config(temp_Nr, 11)))
            If Index_PK >= 1 And Index_PK <= n Then Kopf_von = Index_PK
            If Index_VD > Kopf_von And Index_VD <= n + 1 Then Kopf_bis = Index_VD - 1
        End If
        If Kopf_bis < Kopf_von Then Kopf_bis = Kopf_von - 1

        ReDim temp_KopfDat(Math.Max(Kopf_bis - Kopf_von + 1, 1))
        temp_KopfDat(0) = Kopf_bis - Kopf_von + 1
        For i As Integer = Kopf_von To Kopf_bis
            temp_KopfDat(i - Kopf_von + 1) = temp_Liste(i - 1)
        Next

    End Sub

    ''' <summary>
    ''' Text of an Excel cell: numbers with a decimal point, empty cells as "".
    ''' </summary>
    Private Function Zelle_als_Text(ByVal temp_Wert As Object) As String
        If temp_Wert Is Nothing OrElse IsDBNull(temp_Wert) Then Return ""
        If TypeOf temp_Wert Is Double OrElse TypeOf temp_Wert Is Single OrElse TypeOf temp_Wert Is Decimal Then
            Return Convert.ToString(temp_Wert, CultureInfo.InvariantCulture)
        End If
        Return Convert.ToString(temp_Wert, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Leaves "." as the only decimal mark: with both "." and "," the last one is the decimal mark
    ''' and the other groups thousands; a mark that occurs more than once alone groups thousands
    ''' ("1.234.567"); a single "," becomes ".".
    ''' </summary>
    Private Function Dezimalpunkt(ByVal temp_Str As String) As String

        Dim pos_Punkt As Integer = temp_Str.LastIndexOf("."c)
        Dim pos_Komma As Integer = temp_Str.LastIndexOf(","c)
        If pos_Punkt >= 0 And pos_Komma >= 0 Then
            If pos_Komma > pos_Punkt Then
                temp_Str = temp_Str.Replace(".", "")
            Else
                temp_Str = temp_Str.Replace(",", "")
            End If
        ElseIf pos_Punkt >= 0 AndAlso temp_Str.IndexOf("."c) <> pos_Punkt Then
            temp_Str = temp_Str.Replace(".", "")
        ElseIf pos_Komma >= 0 AndAlso temp_Str.IndexOf(","c) <> pos_Komma Then
            temp_Str = temp_Str.Replace(",", "")
        End If
        Return temp_Str.Replace(","c, "."c)

    End Function

    ''' <summary>
    ''' The program builds paths with "\"; on Linux they are turned into "/".
    ''' </summary>
    Private Function Pfad_lokal(ByVal temp_Pfad As String) As String
        If Path.DirectorySeparatorChar = "/"c Then Return temp_Pfad.Replace("\"c, "/"c)
        Return temp_Pfad
    End Function

    ''' <summary>
    ''' Reads the whole file as text (UTF-8, else Windows-1252). Returns 0, 3 (not found) or 1.
    ''' </summary>
    Private Function Datei_Text_lesen(ByVal temp_Pfad As String, ByRef temp_Text As String) As Integer

        If temp_Pfad Is Nothing OrElse temp_Pfad.Trim() = "" Then Return 3
        Dim temp_Datei As String = Pfad_lokal(temp_Pfad)
        If Not File.Exists(temp_Datei) Then
            ' MONO_IOMAP kann die Schreibweise noch auflösen
            If Not File.Exists(temp_Pfad) Then Return 3
            temp_Datei = temp_Pfad
        End If

        Dim temp_Bytes() As Byte
        Try
            Using fs As New FileStream(temp_Datei, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using ms As New MemoryStream
                    fs.CopyTo(ms)
                    temp_Bytes = ms.ToArray()
                End Using
            End Using
        Catch ex As FileNotFoundException
            Return 3
        Catch ex As DirectoryNotFoundException
            Return 3
        Catch ex As Exception
            Return 1
        End Try

        temp_Text = Bytes_in_Text(temp_Bytes)
        Return 0

    End Function

    ''' <summary>
    ''' UTF-8 (with or without BOM) if the bytes are valid UTF-8, else Windows-1252.
    ''' </summary>
    Private Function Bytes_in_Text(ByVal temp_Bytes() As Byte) As String

        Dim Start As Integer = 0
        If temp_Bytes.Length >= 3 AndAlso temp_Bytes(0) = &HEF AndAlso temp_Bytes(1) = &HBB AndAlso temp_Bytes(2) = &HBF Then Start = 3

        Try
            Return New UTF8Encoding(False, True).GetString(temp_Bytes, Start, temp_Bytes.Length - Start)
        Catch ex As DecoderFallbackException
        End Try

        Dim Ansi As Encoding
        Try
            Ansi = Encoding.GetEncoding(1252)
        Catch ex As Exception
            Ansi = Encoding.GetEncoding(28591)
        End Try
        Return Ansi.GetString(temp_Bytes)

    End Function

    ''' <summary>
    ''' Splits at CR LF, LF or CR. A line end at the very end gives no extra empty line.
    ''' </summary>
    Private Function Text_in_Zeilen(ByVal temp_Text As String) As List(Of String)

        Dim temp_Liste As New List(Of String)
        Using sr As New StringReader(temp_Text)
            Dim temp_Zeile As String = sr.ReadLine()
            While temp_Zeile IsNot Nothing
                temp_Liste.Add(temp_Zeile)
                temp_Zeile = sr.ReadLine()
            End While
        End Using
        Return temp_Liste

    End Function

End Module
