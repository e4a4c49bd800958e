' Collects, stores and evaluates layer-thickness records kept as plain-text .SDA files: each file
' holds a header of summary values followed by one measured value per line. The routines pass data
' through two arrays. temp_Daten slots 2 to 6 hold the point count, the mean, the standard
' deviation and two quantile figures, and temp_erfP holds the points from index 1 upward. Shared
' globals steer the flow: Prog_Abfrage carries the dialog result, Prog_Tool_Status chooses between
' the RDO and RDO-P subfolders, and Prog_Projekt_Pfad is the base folder. Failure or cancel is
' reported back as temp_Error = 1.
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports AD_1.Func_2

Public Class AD_RSO_SDicke_AWT

#Region "RSO_SDicke_Auswertung"

    ''' <summary>
    ''' Shows the evaluation form prefilled with the record name, then copies the confirmed values
    ''' and grid points into the arrays and writes them straight to the project-folder file.
    ''' </summary>
    Public Shared Sub AD_RSO_SDicke_Auswertung(ByVal temp_Dat_Name As String, ByRef temp_Daten() As Object, ByRef temp_Error As Integer)

        Dim f_SDicke_AWT As New F_RSO_SDicke_AWT_
        Dim temp_Meldung As String
        Dim temp_erfP() As Double = New Double(1) {}


        f_SDicke_AWT.TextBox_RSO_Name.Text = temp_Dat_Name

        ' Reset before the modal dialog so that any value other than 1 afterwards counts as a
        ' cancel, and nothing is saved.
        Prog_Abfrage = 0
        f_SDicke_AWT.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            f_SDicke_AWT.Close()
            Exit Sub
        End If

        temp_Meldung = f_SDicke_AWT.TextBox_RSO_Name.Text

        ' Slot order here must match the order AD_RSO_SDicke_Datei_speichern reads: 2 count, 3
        ' mean, 4 standard deviation, 5 and 6 the quantile fields.
        temp_Daten(2) = Str2Val(f_SDicke_AWT.SDicke_txt_Anzah_ErfP.Text)
        temp_Daten(3) = Str2Val(f_SDicke_AWT.SDicke_txt_MittelW.Text)
        temp_Daten(4) = Str2Val(f_SDicke_AWT.SDicke_txt_StandAbw.Text)
        temp_Daten(5) = Str2Val(f_SDicke_AWT.txt_SDicke_MinQuantil.Text)
        temp_Daten(6) = Str2Val(f_SDicke_AWT.txt_Quantil.Text)

        ' Sized by the count so points sit at indices 1..count; index 0 stays 0 here.
        ReDim temp_erfP(temp_Daten(2))

        For i = 1 To temp_Daten(2)
            ' Grid rows are zero-based, so point i comes from row i-1, second column.
            temp_erfP(i) = Str2Val(f_SDicke_AWT.SDicke_AusW_DataGrid_ErfP.Rows(i - 1).Cells(1).Value)
        Next

        ' Index 1 builds the path from Prog_Tool_Status, and the name is the textbox text, which
        ' may have been edited in the dialog.
        AD_RSO_SDicke_Datei_speichern(1, temp_Meldung, temp_Daten, temp_erfP)
        f_SDicke_AWT.Close()

    End Sub

    ''' <summary>
    ''' temp_index 0 lets the user pick any .SDA file; 1 opens the file for temp_RSO_Name in the
    ''' project folder. Header values and points are parsed by fixed column positions.
    ''' </summary>
    Public Shared Sub AD_RSO_SDicke_einlesen(ByVal temp_index As Integer, ByVal temp_RSO_Name As String, ByRef temp_Dat_Name As String, ByRef temp_erfP() As Double, ByRef temp_Daten() As Object, ByRef temp_Error As Integer)

        Dim openfile_dia As New OpenFileDialog
        Dim temp_File, temp_pos1, temp_pos2, temp_len As String
        Dim i, pos1, pos2, j As Integer
        Dim FileContents() As String = New String(1) {}
        Dim Zeile_volstaendig As Long


        ' Any run-time error jumps to L1 and skips the remaining reads. temp_Error is set to 1 on
        ' that path.
        On Error GoTo L1

        temp_File = ""
        temp_pos1 = ""

        If temp_index = 0 Then
            With openfile_dia
                .Filter = "SDicke-Auswertung (*.SDA)|*.SDA"
                .InitialDirectory = Prog_Projekt_Pfad
                .ShowDialog()
                If .FileName <> "" Then
                    temp_File = .FileName
                End If
            End With

            If temp_File = "" Then
                temp_Error = 1
                Exit Sub
            End If

            pos1 = Len(temp_File)

            ' Scans backwards for the last backslash; for "C:\P\ab.SDA" (length 11) it stops at
            ' i=6, where character 5 is "\", and takes "ab.SDA" from position 6.
            For i = 1 To pos1
                pos2 = pos1 - i + 1
                If Mid(temp_File, pos1 - i, 1) = "\" Then
                    temp_pos1 = Mid(temp_File, pos2, pos1)
                    Exit For
                End If
            Next

            pos1 = Len(temp_pos1)
            ' Drops the four characters of ".SDA", so "ab.SDA" becomes "ab".
            temp_pos1 = Mid(temp_pos1, 1, pos1 - 4)
            temp_Dat_Name = temp_pos1
        End If

        If temp_index = 1 Then

            If Prog_Tool_Status = 2 Then

                ' Status 2 reads from RDO, status 3 from RDO-P; any other status leaves temp_File
                ' empty.
                temp_File = Prog_Projekt_Pfad & "RDO\" & temp_RSO_Name & "\" & temp_RSO_Name & ".SDA"
                If File.Exists(temp_File) = False Then
                    temp_Error = 1
                    Exit Sub
                End If
            End If

            If Prog_Tool_Status = 3 Then
                temp_File = Prog_Projekt_Pfad & "RDO-P\" & temp_RSO_Name & "\" & temp_RSO_Name & ".SDA"
                If File.Exists(temp_File) = False Then
                    temp_Error = 1
                    Exit Sub
                End If
            End If
            temp_Dat_Name = temp_RSO_Name
        End If

        OpenFileFI(temp_File, Zeile_volstaendig, FileContents, temp_Error)

        ' Start columns are the label widths written by the save routine: "Anzahl Erfassungspunkte
        ' :" is 25 characters, so the count begins at column 26.
        temp_Daten(1) = Mid(FileContents(2), 26, 40)
        temp_Daten(2) = Str2Val(Mid(FileContents(4), 26, 4))
        temp_Daten(3) = Str2Val(Mid(FileContents(5), 13, 20))
        temp_Daten(4) = Str2Val(Mid(FileContents(6), 21, 20))
        temp_Daten(5) = Str2Val(Mid(FileContents(8), 15, 20))
        temp_Daten(6) = Str2Val(Mid(FileContents(7), 21, 20))

        ReDim temp_erfP(temp_Daten(2))
        j = 11
        For i = 1 To temp_Daten(2)
            j = j + 1
            temp_erfP(i) = Str2Val(Mid(FileContents(j), 1, 20))
        Next
        Exit Sub

L1:
        temp_Error = 1

    End Sub

    ''' <summary>
    ''' Rebuilds the whole file from the arrays and overwrites it; temp_Index 0 asks for a path, 1
    ''' derives it from temp_RSO_Name and Prog_Tool_Status.
    ''' </summary>
    Public Shared Sub AD_RSO_SDicke_Datei_speichern(ByVal temp_Index As Integer, ByVal temp_RSO_Name As String, ByVal temp_Daten() As Object, ByVal temp_erfP() As Double)

        Dim openfile_dia As New SaveFileDialog
        Dim temp_File, temp_pos1 As String
        Dim i, pos1, pos2, j As Integer
        Dim temp_Meldung As String
        Dim temp_Filename As String
        Dim FileContents() As String = New String(1) {}
        Dim temp_Mittelwert As Integer
        Dim temp_Standardabweichung As Double
        Dim temp_Anzahl As Integer
        Dim temp_Min_Quantil_SDicke, temp_Min_Quantil, temp_FileNr As Integer

        temp_File = ""
        temp_pos1 = ""

        If temp_Index = 0 Then
            With openfile_dia
                .Filter = "SDicke-Auswertung (*.SDA)|*.SDA"
                .InitialDirectory = Prog_Projekt_Pfad
                .ShowDialog()
                If .FileName <> "" Then
                    temp_File = .FileName
                End If
            End With

            If temp_File = "" Then
                ' Cancelling the dialog skips straight to L0, so no file is touched.
                GoTo L0
            End If

            ' Same backward scan as in reading, but the extension is kept, so the header name then
            ' ends in ".SDA".
            pos1 = Len(temp_File)

            For i = 1 To pos1
                pos2 = pos1 - i + 1
                If Mid(temp_File, pos1 - i, 1) = "\" Then
                    temp_pos1 = Mid(temp_File, pos2, pos1)
                    Exit For
                End If
            Next
        End If

        If temp_Index = 1 Then
            If Prog_Tool_Status = 3 Then
                temp_File = Prog_Projekt_Pfad & "RDO-P\" & temp_RSO_Name & "\" & temp_RSO_Name & ".SDA"
                temp_pos1 = temp_RSO_Name
            End If

            If Prog_Tool_Status = 2 Then
                temp_File = Prog_Projekt_Pfad & "RDO\" & temp_RSO_Name & "\" & temp_RSO_Name & ".SDA"
                temp_pos1 = temp_RSO_Name
            End If
        End If

        ' Assigning to the Integer locals rounds the mean and both quantile values to whole
        ' numbers; the standard deviation keeps its decimals.
        temp_Mittelwert = temp_Daten(3)
        temp_Standardabweichung = temp_Daten(4)
        temp_Anzahl = temp_Daten(2)
        temp_Min_Quantil_SDicke = temp_Daten(5)
        temp_Min_Quantil = temp_Daten(6)

        temp_Filename = temp_pos1
        ' Eleven header lines plus one line per point, filled from index 1; index 0 is never
        ' written.
        ReDim FileContents(11 + temp_Anzahl)
        ' Each entry carries its own CR LF because Print writes no line end of its own.
        FileContents(1) = "-----------------------------------------------------------------------------------------------------------------" + Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(2) = "Schichtdickenauswertung: " & temp_Filename & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(3) = "-----------------------------------------------------------------------------------------------------------------" + Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(4) = "Anzahl Erfassungspunkte :" & temp_Anzahl & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(5) = "Mittelwert : " & temp_Mittelwert & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(6) = "Standardabweichung :" & temp_Standardabweichung & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(7) = "Dicke Min.-Quantil :" & temp_Min_Quantil_SDicke & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(8) = "Min.-Quantil :" & temp_Min_Quantil & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(9) = "-----------------------------------------------------------------------------------------------------------------" + Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(10) = "Schichtdicke [mm]" & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        FileContents(11) = "-----------------------------------------------------------------------------------------------------------------" + Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf

        ' After the loop j equals 11 + count, which bounds the write loop below.
        j = 11
        For i = 1 To temp_Anzahl
            j = j + 1
            FileContents(j) = temp_erfP(i) & Microsoft.VisualBasic.vbCr + Microsoft.VisualBasic.vbLf
        Next
        temp_Meldung = temp_File
        Dim objFileInfo As FileInfo
        objFileInfo = New System.IO.FileInfo(temp_Meldung)
        ' This tests only the ReadOnly bit of an existing file, so the flag is cleared whatever
        ' other attributes are set. Xor then removes it so OpenMode.Output can overwrite the file.
        If objFileInfo.Exists AndAlso (objFileInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            objFileInfo.Attributes = objFileInfo.Attributes Xor FileAttributes.ReadOnly
        End If

        ' FreeFile returns a file number not currently in use for the FileOpen/Print/FileClose
        ' sequence.
        temp_FileNr = FreeFile()

        FileOpen(temp_FileNr, temp_File, OpenMode.Output)

        For i = 1 To j
            Print(temp_FileNr, FileContents(i))
        Next

        FileClose(temp_FileNr)

L0:
    End Sub

    ''' <summary>
    ''' Expects temp_erfP(0) to hold the point count n, with the points in 1..n. Asks for the
    ''' quantile and confidence percentages, then stores mean, deviation and the lower quantile in
    ''' temp_Daten 3 to 6.
    ''' </summary>
    Public Shared Sub AD_RSO_SDicke_auswerten(ByVal temp_erfP() As Double, ByRef temp_Daten() As Object, ByRef temp_Error As Integer)

        Dim MittelW As Double
        Dim StandAbw As Double
        Dim Min_Quantil As Double
        Dim f_Min_Quantil As New F_RSO_SDicke_MinQuantil
        Dim p, k1, k22, k11, k2 As Double

        On Error GoTo L0

        ' The mean is rounded to a whole number and the deviation to four decimals before the
        ' quantile is derived from them.
        MittelW = Math.Round(Prob_Mittelwert(CInt(temp_erfP(0)), temp_erfP))
        StandAbw = Math.Round(Prob_sigma_dach(CInt(temp_erfP(0)), temp_erfP, MittelW), 4)

        Dim summe = 0.0
        Dim sumX As Double
        Dim sumX2 As Double
        Dim value_i As Double
        Dim k As Double
        For k = 1 To temp_erfP(0)
            summe += (temp_erfP(k) - MittelW) ^ 4
        Next

        sumX = 0

        For k = 1 To temp_erfP(0)
            sumX += (temp_erfP(k) - MittelW) ^ (2)
        Next

        sumX2 = sumX ^ 2

        value_i = ((temp_erfP(0) * summe) / sumX2)


        ' Same confirmation protocol as the evaluation form: only Prog_Abfrage = 1 continues.
        Prog_Abfrage = 0
        f_Min_Quantil.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        ' An entered quantile of 5 gives p = 0.95; a confidence of 95 gives k1 = 0.95.
        p = 1 - Str2Val(f_Min_Quantil.Prob_txt_MinQuantil.Text) / 100
        k1 = Str2Val(f_Min_Quantil.Prob_txt_statSH.Text) / 100
        f_Min_Quantil.Close()

        k11 = Prob_StandardNormInv(p)
        k22 = Prob_StandardNormInv(k1)
        ' k2 = 2(n-1)/(2(n-1)-k22²) · (k11 + k22/√(2(n-1)) · √(2(n-1)/n + k11² - k22²/n)), with n
        ' taken from temp_erfP(0).
        k2 = 2 * (temp_erfP(0) - 1) / (2 * (temp_erfP(0) - 1) - k22 ^ 2) * (k11 + k22 / Math.Sqrt(2 * (temp_erfP(0) - 1)) * Math.Sqrt(2 * (temp_erfP(0) - 1) / temp_erfP(0) + k11 ^ 2 - (k22 ^ 2 / temp_erfP(0))))
        ' For example, mean 100, deviation 2 and k2 = 2.5 give a quantile of 95.
        Min_Quantil = MittelW - k2 * StandAbw

        temp_Daten(3) = MittelW
        temp_Daten(4) = StandAbw
        ' Converts p back to the entered percentage, so 0.95 gives 5.
        temp_Daten(5) = Math.Round((1 - p) * 100)
        temp_Daten(6) = Math.Round(Min_Quantil)
        Exit Sub

' Any run-time error in the calculation shows a message and sets temp_Error; temp_Daten is then
' only partly updated or not at all.
L0:
        MessageBox.Show("Fehler in Auswertung!")
        temp_Error = 1

    End Sub


#End Region

End Class
