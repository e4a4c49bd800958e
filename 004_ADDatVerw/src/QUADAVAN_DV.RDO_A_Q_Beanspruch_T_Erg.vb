' Reads and writes fixed-layout text files for one named model under the project's RDO folder,
' each path built from AD_0.Mod_0.Prog_Projekt_Pfad, "RDO\", the model name as a subfolder and the
' model name as the file prefix. Two readers parse column-aligned tables from the "_Beansp.SPK"
' and "_T.SPK" files into arrays whose element (0,0…) holds a count. A writer and reader pair
' round-trip a per-node, per-year table through an ".ERG" file, chosen by an index. The reader's
' line-skip counts match the exact line layout the writer emits, so a change to the header lines
' in one must be matched in the other.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class QUADAVAN_DV


#Region "Masterdaten Schraegseil"

    ''' <summary>
    ''' Fills a (cable, block, 1..18) array from the "_Beansp.SPK" file, keeping both loop bounds at
    ''' (0,0,0) and (0,0,1). If OpenFileFI reports a positive error code, the ByRef array is left
    ''' unchanged.
    ''' </summary>
    Public Shared Sub RDO_A_Q_Beanspruch_10t_einlesen(ByVal temp_Name As String, ByRef temp_Daten_Ber_10t As Object(,,), ByRef temp_Error As Integer)
        Dim ii As Integer, jj As Integer, zzAnf As Long, zzE As Long, hh As Long, dat_t As Double, Werte_f(1) As String
        Dim dat_neu As Double, maxSEIL As Long, maxTAU As Integer

        Dim ppQ As Integer, tempSENK As Double, tempTAU As Double, path_file As String
        path_file = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_Beansp.SPK"

        temp_Error = 0

        Call AD_0.Func_2.OpenFileFI(path_file, zzAnf, Werte_f, temp_Error)

        If temp_Error <= 0 Then
            maxSEIL = Mid(Werte_f(4), 16, 10)
            maxTAU = Mid(Werte_f(5), 28, 10)
            ReDim temp_Daten_Ber_10t(maxSEIL, maxTAU, 18)
            temp_Daten_Ber_10t(0, 0, 0) = maxSEIL
            temp_Daten_Ber_10t(0, 0, 1) = maxTAU

            zzE = 7
            For dat_t = 1 To maxTAU
                zzE = zzE + 3
                For Q = 1 To maxSEIL
                    zzE = zzE + 1
                    ' The 18 fields are 10 characters wide and start 11 columns apart, so field k
                    ' starts at column 13 + 11·(k−1). Field 18 therefore starts at column 200.
                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 13, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 1) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 24, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 2) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 35, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 3) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 46, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 4) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 57, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 5) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 68, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 6) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 79, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 7) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 90, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 8) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 101, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 9) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 112, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 10) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 123, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 11) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 134, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 12) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 145, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 13) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 156, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 14) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 167, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 15) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 178, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 16) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 189, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 17) = tempSENK

                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 200, 10))
                    temp_Daten_Ber_10t(Q, CInt(dat_t), 18) = tempSENK

                Next Q
            Next dat_t

        End If
    End Sub
    ''' <summary>
    ''' Reads the "_T.SPK" file with the same block layout as the reader above, but keeps only the
    ''' first field (column 13, width 10) of each data line in a 2-D (cable, block) array. Only the
    ''' cable count is stored back at (0,0).
    ''' </summary>
    Public Shared Sub RDO_A_Q_T_einlesen(ByVal temp_Name As String, ByRef temp_Daten_T As Object(,), ByVal temp_TOF_zuord As Object(,), ByRef temp_Error As Integer)
        Dim ii As Integer, jj As Integer, zzAnf As Long, zzE As Long, hh As Long, dat_T As Integer, Werte_f(1) As String
        Dim dat_neu As Double, maxSEIL As Integer, maxTAU As Integer

        Dim ppQ As Integer, tempSENK As Double, tempTAU As Double, path_file As String
        path_file = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_T.SPK"

        temp_Error = 0

        Call AD_0.Func_2.OpenFileFI(path_file, zzAnf, Werte_f, temp_Error)

        If temp_Error <= 0 Then
            ' The header fields here are 5 characters wide, and the cable count starts at column
            ' 22 instead of 16.
            maxSEIL = Mid(Werte_f(4), 22, 5)
            maxTAU = Mid(Werte_f(5), 28, 5)
            ReDim temp_Daten_T(maxSEIL, maxTAU)
            temp_Daten_T(0, 0) = maxSEIL

            ' Each block again skips 3 lines before its maxSEIL data lines.
            zzE = 7
            For dat_T = 1 To maxTAU
                zzE = zzE + 3
                For Q = 1 To maxSEIL
                    zzE = zzE + 1
                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 13, 10))
                    temp_Daten_T(Q, dat_T) = tempSENK

                Next Q
            Next dat_T

        End If
    End Sub

    ''' <summary>
    ''' Writes component 2 of each (year, node) result, rounded to two decimals, as a tab-separated
    ''' "year, value" table. The year count comes from parameter slot 6 and the node count from
    ''' temp_KoordKn(0,0).
    ''' </summary>
    Public Shared Sub RDO_A_Q_Erg_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Para_RDO_RSO As Object(), temp_KoordKn(,) As Integer, ByVal temp_Prog_Para_BerOpt As Object(), ByVal temp_Prog_RDO_Erg(,,) As Double, ByVal temp_index As Integer)
        Dim jj As Long, pfad As String, fileNr As Integer
        Dim temp_Werte1(1) As String, zz As Long
        Dim maxJahr As Integer, maxKn As Integer, tempKn As Integer

        maxJahr = temp_Prog_Para_RDO_RSO(6)
        maxKn = temp_KoordKn(0, 0)

        ' Each node takes 4 header lines, maxJahr data lines and 1 closing line, which is 5 +
        ' maxJahr lines. Added to the 5 file-header lines, this sizes the array exactly. For
        ' example, 2 nodes and 3 years give indices up to 5 + 2·8 = 21.
        ReDim temp_Werte1(5 + temp_KoordKn(0, 0) * (5 + maxJahr))

        temp_Werte1(1) = "####################################################################" & vbNewLine
        temp_Werte1(2) = "Bezeichnung für Querschnittsmodell: " & temp_Prog_RDO_RSO_Name & vbNewLine
        temp_Werte1(3) = "####################################################################" & vbNewLine
        temp_Werte1(4) = "Anzahl Knoten: " & maxKn & vbNewLine
        temp_Werte1(5) = "####################################################################" & vbNewLine

        zz = 5
        For tempKn = 1 To temp_KoordKn(0, 0)
            zz = zz + 1
            temp_Werte1(zz) = "Knotennummer: " & tempKn & vbNewLine
            zz = zz + 1
            temp_Werte1(zz) = "####################################################################" & vbNewLine
            zz = zz + 1
            temp_Werte1(zz) = "Jahre" & vbTab & "Ermüdungsstatus" & vbNewLine
            zz = zz + 1
            temp_Werte1(zz) = "####################################################################" & vbNewLine
            For jj = 1 To maxJahr
                zz = zz + 1
                ' The year number is followed by a tab, which the reader scans for to split the
                ' year from the value.
                temp_Werte1(zz) = jj & vbTab
                temp_Werte1(zz) = temp_Werte1(zz) & Math.Round(temp_Prog_RDO_Erg(jj, tempKn, 2), 2) & vbNewLine
            Next jj
            zz = zz + 1
            temp_Werte1(zz) = "####################################################################" & vbNewLine

        Next tempKn

        fileNr = FreeFile()
        pfad = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Prog_RDO_RSO_Name & "\"

        ' Index 1 selects the base status file and index 2 selects the "_QV" variant; the reader
        ' uses the same mapping. OpenMode.Output replaces any existing file.
        If temp_index = 1 Then
            FileOpen(fileNr, pfad & temp_Prog_RDO_RSO_Name & "_ErmStatus.ERG", OpenMode.Output)
        End If
        If temp_index = 2 Then
            FileOpen(fileNr, pfad & temp_Prog_RDO_RSO_Name & "_ErmStatus_QV.ERG", OpenMode.Output)
        End If

        For jj = 1 To zz
            ' Every string already ends in vbNewLine, so Print writes the lines without extra
            ' separators.
            Print(fileNr, temp_Werte1(jj))
        Next jj
        FileClose(fileNr)

    End Sub

    ''' <summary>
    ''' Rebuilds the array written by the method above from the file chosen by temp_index. The year
    ''' from each line goes into component 1 and the value into component 2. The year count comes
    ''' from parameter slot 6, not from the file, so it must match the value used when the file was
    ''' written.
    ''' </summary>
    Public Shared Sub RDO_A_Q_Erg_einlesen(ByVal temp_Name As String, ByVal temp_Prog_Para_RDO_RSO As Object(), temp_KoordKn(,) As Integer, ByVal temp_Prog_Para_BerOpt As Object(), ByRef temp_Prog_RDO_Erg(,,) As Double, ByRef temp_Error As Integer, ByVal temp_index As Integer)
        Dim ii As Integer, jj As Integer, zzAnf As Long, zzE As Long, hh As Integer, dat_T As Double, Werte_f(1) As String
        Dim dat_neu As Double, maxKn As Integer, maxJahr As Integer, tempKn As Integer, tempstr1 As String, summ As Double

        Dim ppQ As Integer, tempSENK As Double, path_file As String
        If temp_index = 1 Then
            path_file = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_ErmStatus.ERG"
        End If
        If temp_index = 2 Then
            path_file = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_ErmStatus_QV.ERG"
        End If

        temp_Error = 0

        Call AD_0.Func_2.OpenFileFI(path_file, zzAnf, Werte_f, temp_Error)

        If temp_Error <= 0 Then
            maxKn = Mid(Werte_f(4), 16, 5)
            maxJahr = temp_Prog_Para_RDO_RSO(6)

            ' The array is redimensioned to the node count read from the file, and (0,0,0)
            ' receives the year count.
            ReDim temp_Prog_RDO_Erg(maxJahr, maxKn, 2)
            temp_Prog_RDO_Erg(0, 0, 0) = maxJahr

            zzE = 4
            For tempKn = 1 To maxKn
                zzE = zzE + 5
                For jj = 1 To maxJahr
                    zzE = zzE + 1
                    tempstr1 = ""
                    ii = 1
                    ' The scan stops one position past the tab. For "12<tab>0.35" the loop ends
                    ' with ii = 4, so the year is Mid(1, ii−2) = "12" and the value is Mid(4, 20)
                    ' = "0.35".
                    Do While tempstr1 <> vbTab
                        tempstr1 = Mid(Werte_f(zzE), ii, 1)
                        ii = ii + 1
                    Loop
                    ' hh is an Integer, so the year text is converted to a whole number.
                    hh = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), 1, ii - 2))
                    temp_Prog_RDO_Erg(jj, tempKn, 1) = hh
                    tempSENK = AD_0.Func_2.Str2Val(Mid(Werte_f(zzE), ii, 20))
                    temp_Prog_RDO_Erg(jj, tempKn, 2) = tempSENK
                Next jj
            Next tempKn

        End If
    End Sub

#End Region

End Class
