Imports System.IO
Imports System.Runtime.CompilerServices.RuntimeHelpers
Imports System.Security.AccessControl
Imports System.Windows.Forms

Imports AD_0.Form_Main
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports AD_1.Func_1

Public Class AD_RStO_DV

    Public Shared Sub RStO_txt_speichern(temp_RStO_Name As String, temp_RStO_Para_M12() As Object, temp_RStO_Para_M22() As Object, temp_RStO_EDTA(,) As Object, temp_RStO_MinDicke() As Object, temp_RStO_KAufbau() As Object)
        Dim a_RStO(63) As String

        a_RStO(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(2) = "ADtoPave Version: 2018.01.025" & vbNewLine
        a_RStO(3) = "Bezeichnung für RStO: " & temp_RStO_Name & vbNewLine
        a_RStO(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(5) = "Parameter zur Bestimmung der B-Zahl nach Methode 1.2" & vbNewLine
        a_RStO(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(7) = "DTV(SV)            | " & temp_RStO_Para_M12(1) & vbNewLine
        a_RStO(8) = "fA-Faktor          | " & temp_RStO_Para_M12(2) & vbNewLine
        a_RStO(9) = "q(BM)              | " & temp_RStO_Para_M12(3) & vbNewLine
        a_RStO(10) = "f1-Faktor          | " & temp_RStO_Para_M12(4) & vbNewLine
        a_RStO(11) = "f2-Faktor          | " & temp_RStO_Para_M12(5) & vbNewLine
        a_RStO(12) = "f3-Faktor          | " & temp_RStO_Para_M12(6) & vbNewLine
        a_RStO(13) = "pz-Faktor          | " & temp_RStO_Para_M12(7) & vbNewLine
        a_RStO(14) = "ab 1.Jahr          | " & temp_RStO_Para_M12(8) & vbNewLine
        a_RStO(15) = "Nutzungsdauer      | " & temp_RStO_Para_M12(9) & vbNewLine
        a_RStO(16) = "B-Zahl             | " & temp_RStO_Para_M12(10) & vbNewLine
        a_RStO(17) = "BK                 | " & temp_RStO_Para_M12(11) & vbNewLine
        a_RStO(18) = "Jahr d. V.-FreiG   | " & temp_RStO_Para_M12(12) & vbNewLine
        a_RStO(19) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(20) = "Parameter zur Bestimmung der B-Zahl nach Methode 2.2" & vbNewLine
        a_RStO(21) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(22) = "1->DTA man, 2->DTA über ALK     | " & temp_RStO_Para_M22(1) & vbNewLine
        a_RStO(23) = "DTV(SV)                         | " & temp_RStO_Para_M22(2) & vbNewLine
        a_RStO(24) = "Achslastkollektiv               | " & temp_RStO_Para_M22(3) & vbNewLine
        a_RStO(25) = "fA-Faktor                       | " & temp_RStO_Para_M22(4) & vbNewLine
        a_RStO(26) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(27) = "DTA und EDTA je Achslastklasse" & vbNewLine
        Dim iAnz As Integer
        iAnz = temp_RStO_EDTA(0, 0)
        a_RStO(28) = "Anzahl LK                       | " & CStr(iAnz) & vbNewLine
        a_RStO(29) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(30) = "LK     |"
        a_RStO(31) = "AL [t] |"
        a_RStO(32) = "DTA    |"
        a_RStO(33) = "EDTA   |"

        For i As Integer = 1 To iAnz
            a_RStO(30) = a_RStO(30) & temp_RStO_EDTA(i, 1) & vbTab
            a_RStO(31) = a_RStO(31) & temp_RStO_EDTA(i, 2) & vbTab
            a_RStO(32) = a_RStO(32) & temp_RStO_EDTA(i, 3) & vbTab
            a_RStO(33) = a_RStO(33) & temp_RStO_EDTA(i, 4) & vbTab
        Next

        a_RStO(30) = a_RStO(30) & vbNewLine
        a_RStO(31) = a_RStO(31) & vbNewLine
        a_RStO(32) = a_RStO(32) & vbNewLine
        a_RStO(33) = a_RStO(33) & vbNewLine
        a_RStO(34) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(35) = "f1-Faktor          | " & temp_RStO_Para_M22(5) & vbNewLine
        a_RStO(36) = "f2-Faktor          | " & temp_RStO_Para_M22(6) & vbNewLine
        a_RStO(37) = "f3-Faktor          | " & temp_RStO_Para_M22(7) & vbNewLine
        a_RStO(38) = "pz-Faktor          | " & temp_RStO_Para_M22(8) & vbNewLine
        a_RStO(39) = "ab 1.Jahr          | " & temp_RStO_Para_M22(9) & vbNewLine
        a_RStO(40) = "Nutzungsdauer      | " & temp_RStO_Para_M22(10) & vbNewLine
        a_RStO(41) = "B-Zahl             | " & temp_RStO_Para_M22(11) & vbNewLine
        a_RStO(42) = "BK                 | " & temp_RStO_Para_M22(12) & vbNewLine
        a_RStO(43) = "Jahr d. V.-FreiG   | " & temp_RStO_Para_M22(13) & vbNewLine
        a_RStO(44) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(45) = "Parameter zur Bestimmung der Mindestdicke des frostsicheren Oberbaus" & vbNewLine
        a_RStO(46) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(47) = "BK                 | " & temp_RStO_MinDicke(1) & vbNewLine
        a_RStO(48) = "Frost.-Empf.-Kl.   | " & temp_RStO_MinDicke(2) & vbNewLine
        a_RStO(49) = "Ausg.-Dicke        | " & temp_RStO_MinDicke(3) & vbNewLine
        a_RStO(50) = "Frosteinwirkung    | " & AD_0.Func_2.StringFixLenght(5, CStr(temp_RStO_MinDicke(4))) & "|" & temp_RStO_MinDicke(5) & vbNewLine
        a_RStO(51) = "Klimaunterschiede  | " & AD_0.Func_2.StringFixLenght(5, CStr(temp_RStO_MinDicke(6))) & "|" & temp_RStO_MinDicke(7) & vbNewLine
        a_RStO(52) = "Wasserverhältn.    | " & AD_0.Func_2.StringFixLenght(5, CStr(temp_RStO_MinDicke(8))) & "|" & temp_RStO_MinDicke(9) & vbNewLine
        a_RStO(53) = "Lage der Grad.     | " & AD_0.Func_2.StringFixLenght(5, CStr(temp_RStO_MinDicke(10))) & "|" & temp_RStO_MinDicke(11) & vbNewLine
        a_RStO(54) = "Ausführ. der Randb.| " & AD_0.Func_2.StringFixLenght(5, CStr(temp_RStO_MinDicke(12))) & "|" & temp_RStO_MinDicke(13) & vbNewLine
        a_RStO(55) = "Min.-Dicke         | " & temp_RStO_MinDicke(14) & vbNewLine
        a_RStO(56) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(57) = "Konstruktionsaufbau" & vbNewLine
        a_RStO(58) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_RStO(59) = "Bauweise           | " & temp_RStO_KAufbau(1) & vbNewLine
        a_RStO(60) = "BK                 | " & temp_RStO_KAufbau(2) & vbNewLine
        a_RStO(61) = "weitere K.-Schich. | " & temp_RStO_KAufbau(3) & vbNewLine
        a_RStO(62) = "Min.-Dicke         | " & temp_RStO_KAufbau(4) & vbNewLine
        a_RStO(63) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim iFreefile As Integer = 0
        Dim sRStO_File As String
        iFreefile = FreeFile()
        sRStO_File = Prog_Projekt_Pfad & "RStO\" & temp_RStO_Name
        FileOpen(iFreefile, sRStO_File & ".RST", OpenMode.Output)

        For i As Integer = 1 To 63
            Print(iFreefile, a_RStO(i))
        Next

        FileClose(iFreefile) ' Close file.

    End Sub

    Public Shared Sub RStO_txt_oeffnen(temp_RStO_Name As String, ByRef temp_RStO_Para_M12() As Object, ByRef temp_RStO_Para_M22() As Object, ByRef temp_RStO_EDTA(,) As Object, ByRef temp_RStO_MinDicke() As Object, ByRef temp_RStO_KAufbau() As Object, ByRef temp_Error As Integer)
        Dim dateityp_L As Long = Nothing
        Dim dateityp_ark(1) As String
        Dim sDatei As String
        Dim sPosition As Integer
        Dim iInt As Integer
        Dim dDou As Double
        Dim sStr As String
        Dim sText As String
        Dim sText_Laenge As Integer
        Dim sText_vorh As Integer

        sDatei = Prog_Projekt_Pfad & "RStO\" & temp_RStO_Name & ".RST"

        temp_Error = 0
        OpenFileFI(sDatei, dateityp_L, dateityp_ark, temp_Error)
        If temp_Error > 0 Then Exit Sub

        ReDim temp_RStO_Para_M12(12)
        iInt = Str2Val(Mid(dateityp_ark(7), 22, 20))
        temp_RStO_Para_M12(1) = iInt
        dDou = Str2Val(Mid(dateityp_ark(8), 22, 20))
        temp_RStO_Para_M12(2) = dDou
        dDou = Str2Val(Mid(dateityp_ark(9), 22, 20))
        temp_RStO_Para_M12(3) = dDou
        dDou = Str2Val(Mid(dateityp_ark(10), 22, 20))
        temp_RStO_Para_M12(4) = dDou
        dDou = Str2Val(Mid(dateityp_ark(11), 22, 20))
        temp_RStO_Para_M12(5) = dDou
        dDou = Str2Val(Mid(dateityp_ark(12), 22, 20))
        temp_RStO_Para_M12(6) = dDou
        dDou = Str2Val(Mid(dateityp_ark(13), 22, 20))
        temp_RStO_Para_M12(7) = dDou
        iInt = Str2Val(Mid(dateityp_ark(14), 22, 20))
        temp_RStO_Para_M12(8) = iInt
        iInt = Str2Val(Mid(dateityp_ark(15), 22, 20))
        temp_RStO_Para_M12(9) = iInt
        dDou = Str2Val(Mid(dateityp_ark(16), 22, 20))
        If dDou <> 0 Then
            dDou = Mid(dateityp_ark(16), 22, 20)
        End If
        temp_RStO_Para_M12(10) = dDou
        sStr = Mid(dateityp_ark(17), 22, 20)
        temp_RStO_Para_M12(11) = sStr
        sPosition = 18
        sStr = Mid(dateityp_ark(sPosition), 1, 4)
        If sStr = "Jahr" Then
            iInt = Str2Val(Mid(dateityp_ark(sPosition), 22, 5))
            temp_RStO_Para_M12(12) = iInt
            sPosition = sPosition + 4
        Else
            temp_RStO_Para_M12(12) = Nothing
            sPosition = sPosition + 3
        End If

        ReDim temp_RStO_Para_M22(13)
        iInt = CInt(Mid(dateityp_ark(sPosition), 35, 20))
        temp_RStO_Para_M22(1) = iInt
        sPosition = sPosition + 1
        iInt = Str2Val(Mid(dateityp_ark(sPosition), 35, 20))
        temp_RStO_Para_M22(2) = iInt
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 35, 50)
        temp_RStO_Para_M22(3) = sStr
        sPosition = sPosition + 1
        dDou = Str2Val(Mid(dateityp_ark(sPosition), 35, 20))
        temp_RStO_Para_M22(4) = dDou
        sPosition = sPosition + 3
        Dim anz_LK As Integer = CInt(Mid(dateityp_ark(sPosition), 35, 20))
        ReDim temp_RStO_EDTA(anz_LK, 4)
        temp_RStO_EDTA(0, 0) = anz_LK

        If anz_LK = 0 Then
            sPosition = sPosition + 5
            GoTo E_Satz_leer
        End If

        sPosition = sPosition + 2
        sText = ""
        sText_Laenge = 9
        While sText <> vbTab
            sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
            sText_Laenge = sText_Laenge + 1
        End While
        iInt = CInt(Mid(dateityp_ark(sPosition), 9, sText_Laenge - 10))
        temp_RStO_EDTA(1, 1) = iInt

        If anz_LK > 2 Then
            For i As Integer = 2 To anz_LK - 1
                sText_vorh = sText_Laenge
                sText = ""
                While sText <> vbTab
                    sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
                    sText_Laenge = sText_Laenge + 1
                End While
                iInt = CInt(Mid(dateityp_ark(sPosition), sText_vorh, sText_Laenge - sText_vorh - 1))
                temp_RStO_EDTA(i, 1) = iInt
            Next
            iInt = CInt(Mid(dateityp_ark(sPosition), sText_Laenge, 10))
            temp_RStO_EDTA(anz_LK, 1) = iInt
        ElseIf anz_LK > 1 Then
            iInt = CInt(Mid(dateityp_ark(sPosition), sText_Laenge, 10))
            temp_RStO_EDTA(anz_LK, 1) = iInt
        End If

        sPosition = sPosition + 1
        sText = ""
        sText_Laenge = 9
        While sText <> vbTab
            sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
            sText_Laenge = sText_Laenge + 1
        End While
        If Mid(dateityp_ark(sPosition), 9, sText_Laenge - 10) = "" Then
            sPosition = sPosition + 11
            GoTo E_Satz_leer_1
        End If
        dDou = Mid(dateityp_ark(sPosition), 9, sText_Laenge - 10)
        temp_RStO_EDTA(1, 2) = dDou

        If anz_LK > 2 Then
            For i As Integer = 2 To anz_LK - 1
                sText_vorh = sText_Laenge
                sText = ""
                While sText <> vbTab
                    sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
                    sText_Laenge = sText_Laenge + 1
                End While
                dDou = Mid(dateityp_ark(sPosition), sText_vorh, sText_Laenge - sText_vorh - 1)
                temp_RStO_EDTA(i, 2) = dDou
            Next
            dDou = Mid(dateityp_ark(sPosition), sText_Laenge, 50)
            temp_RStO_EDTA(anz_LK, 2) = dDou
        ElseIf anz_LK > 1 Then
            dDou = Mid(dateityp_ark(sPosition), sText_Laenge, 50)
            temp_RStO_EDTA(anz_LK, 2) = dDou
        End If

        sPosition = sPosition + 1
        sText = ""
        sText_Laenge = 9
        While sText <> vbTab
            sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
            sText_Laenge = sText_Laenge + 1
        End While
        dDou = CDbl(Mid(dateityp_ark(sPosition), 9, sText_Laenge - 10))
        temp_RStO_EDTA(1, 3) = dDou

        If anz_LK > 2 Then
            For i As Integer = 2 To anz_LK - 1
                sText_vorh = sText_Laenge
                sText = ""
                While sText <> vbTab
                    sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
                    sText_Laenge = sText_Laenge + 1
                End While
                dDou = CDbl(Mid(dateityp_ark(sPosition), sText_vorh, sText_Laenge - sText_vorh - 1))
                temp_RStO_EDTA(i, 3) = dDou
            Next
            dDou = CDbl(Mid(dateityp_ark(sPosition), sText_Laenge, 50))
            temp_RStO_EDTA(anz_LK, 3) = dDou
        ElseIf anz_LK > 1 Then
            dDou = CDbl(Mid(dateityp_ark(sPosition), sText_Laenge, 50))
            temp_RStO_EDTA(anz_LK, 3) = dDou
        End If

        sPosition = sPosition + 1
        sText = ""
        sText_Laenge = 9
        While sText <> vbTab
            sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
            sText_Laenge = sText_Laenge + 1
        End While
        dDou = CDbl(Mid(dateityp_ark(sPosition), 9, sText_Laenge - 10))
        temp_RStO_EDTA(1, 4) = dDou

        If anz_LK > 2 Then
            For i As Integer = 2 To anz_LK - 1
                sText_vorh = sText_Laenge
                sText = ""
                While sText <> vbTab
                    sText = Mid(dateityp_ark(sPosition), sText_Laenge, 1)
                    sText_Laenge = sText_Laenge + 1
                End While
                dDou = CDbl(Mid(dateityp_ark(sPosition), sText_vorh, sText_Laenge - sText_vorh - 1))
                temp_RStO_EDTA(i, 4) = dDou
            Next
            dDou = CDbl(Mid(dateityp_ark(sPosition), sText_Laenge, 50))
            temp_RStO_EDTA(anz_LK, 4) = dDou
        ElseIf anz_LK > 1 Then
            dDou = CDbl(Mid(dateityp_ark(sPosition), sText_Laenge, 50))
            temp_RStO_EDTA(anz_LK, 4) = dDou
        End If

E_Satz_leer:

        sPosition = sPosition + 2
        dDou = Str2Val(Mid(dateityp_ark(sPosition), 22, 20))
        temp_RStO_Para_M22(5) = dDou
        sPosition = sPosition + 1
        dDou = Str2Val(Mid(dateityp_ark(sPosition), 22, 20))
        temp_RStO_Para_M22(6) = dDou
        sPosition = sPosition + 1
        dDou = Str2Val(Mid(dateityp_ark(sPosition), 22, 20))
        temp_RStO_Para_M22(7) = dDou
        sPosition = sPosition + 1
        dDou = Str2Val(Mid(dateityp_ark(sPosition), 22, 20))
        temp_RStO_Para_M22(8) = dDou
        sPosition = sPosition + 1
        iInt = Str2Val(Mid(dateityp_ark(sPosition), 22, 20))
        temp_RStO_Para_M22(9) = iInt
        sPosition = sPosition + 1
        iInt = Str2Val(Mid(dateityp_ark(sPosition), 22, 20))
        temp_RStO_Para_M22(10) = iInt
        sPosition = sPosition + 1
        dDou = Str2Val(Mid(dateityp_ark(sPosition), 22, 20))
        If dDou <> 0 Then
            dDou = Mid(dateityp_ark(sPosition), 22, 20)
        End If
        temp_RStO_Para_M22(11) = dDou
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 22, 20)
        temp_RStO_Para_M22(12) = sStr

E_Satz_leer_1:
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 1, 4)
        If sStr = "Jahr" Then
            iInt = Str2Val(Mid(dateityp_ark(sPosition), 22, 5))
            temp_RStO_Para_M22(13) = iInt
            sPosition = sPosition + 4
        Else
            temp_RStO_Para_M22(13) = Nothing
            sPosition = sPosition + 3
        End If

        ReDim temp_RStO_MinDicke(14)
        sStr = Mid(dateityp_ark(sPosition), 22, 20)
        If sStr <> "" Then
            temp_RStO_MinDicke(1) = sStr
        Else
            temp_RStO_MinDicke(1) = Nothing
        End If
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 22, 20)
        If sStr <> "" Then
            temp_RStO_MinDicke(2) = sStr
        Else
            temp_RStO_MinDicke(2) = Nothing
        End If
        sPosition = sPosition + 1
        If Mid(dateityp_ark(sPosition), 22, 20) <> "" Then
            iInt = Mid(dateityp_ark(sPosition), 22, 20)
            temp_RStO_MinDicke(3) = iInt
        Else
            temp_RStO_MinDicke(3) = Nothing
        End If
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 22, 3)
        If Len(sStr) = 3 Then
            temp_RStO_MinDicke(4) = sStr
            iInt = Mid(dateityp_ark(sPosition), 26, 10)
            temp_RStO_MinDicke(5) = iInt
        Else
            temp_RStO_MinDicke(4) = Nothing
            temp_RStO_MinDicke(5) = Nothing
        End If
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 22, 3)
        If Len(sStr) = 3 Then
            temp_RStO_MinDicke(6) = sStr
            iInt = Mid(dateityp_ark(sPosition), 26, 10)
            temp_RStO_MinDicke(7) = iInt
        Else
            temp_RStO_MinDicke(6) = Nothing
            temp_RStO_MinDicke(7) = Nothing
        End If
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 22, 3)
        If Len(sStr) = 3 Then
            temp_RStO_MinDicke(8) = sStr
            iInt = Mid(dateityp_ark(sPosition), 26, 10)
            temp_RStO_MinDicke(9) = iInt
        Else
            temp_RStO_MinDicke(8) = Nothing
            temp_RStO_MinDicke(9) = Nothing
        End If
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 22, 3)
        If Len(sStr) = 3 Then
            temp_RStO_MinDicke(10) = sStr
            iInt = Mid(dateityp_ark(sPosition), 26, 10)
            temp_RStO_MinDicke(11) = iInt
        Else
            temp_RStO_MinDicke(10) = Nothing
            temp_RStO_MinDicke(11) = Nothing
        End If
        sPosition = sPosition + 1
        sStr = Mid(dateityp_ark(sPosition), 22, 3)
        If Len(sStr) = 3 Then
            temp_RStO_MinDicke(12) = sStr
            iInt = Mid(dateityp_ark(sPosition), 26, 10)
            temp_RStO_MinDicke(13) = iInt
        Else
            temp_RStO_MinDicke(12) = Nothing
            temp_RStO_MinDicke(13) = Nothing
        End If
        sPosition = sPosition + 1
        If Mid(dateityp_ark(sPosition), 22, 20) <> "" Then
            iInt = Mid(dateityp_ark(sPosition), 22, 20)
            temp_RStO_MinDicke(14) = iInt
        Else
            temp_RStO_MinDicke(14) = Nothing
        End If

        ReDim temp_RStO_KAufbau(4)
        sPosition = sPosition + 4
        Dim string_lenght As Integer = Len(dateityp_ark(sPosition))
        If string_lenght < 3 Then
            temp_RStO_KAufbau(1) = Nothing
        Else
            sStr = Mid(dateityp_ark(sPosition), 22, string_lenght)
            temp_RStO_KAufbau(1) = sStr
        End If
        sPosition = sPosition + 1
        string_lenght = Len(dateityp_ark(sPosition))
        If string_lenght < 3 Then
            temp_RStO_KAufbau(2) = Nothing
        Else
            sStr = Mid(dateityp_ark(sPosition), 22, string_lenght)
            temp_RStO_KAufbau(2) = sStr
        End If

        sPosition = sPosition + 1
        string_lenght = Len(dateityp_ark(sPosition))
        If string_lenght < 3 Then
            temp_RStO_KAufbau(3) = Nothing
        Else
            sStr = Mid(dateityp_ark(sPosition), 22, string_lenght)
            temp_RStO_KAufbau(3) = sStr
        End If

        sPosition = sPosition + 1
        If Mid(dateityp_ark(sPosition), 22, 20) <> "" Then
            iInt = Mid(dateityp_ark(sPosition), 22, 20)
            temp_RStO_KAufbau(4) = iInt
        Else
            temp_RStO_KAufbau(4) = Nothing
        End If
    End Sub

    Public Shared Sub RStO_Uebersicht(ByRef temp_RStO_Dat() As Object)
        Dim sPath As String
        Dim sVFA_name As String
        Dim iAnz As Integer
        Dim str_Lenght As Integer

        sPath = Prog_Projekt_Pfad & "RStO\"
        Dim di As New IO.DirectoryInfo(sPath)
        Dim diar1 As IO.FileInfo() = di.GetFiles("*.RST")
        Dim dra As IO.FileInfo

        iAnz = diar1.Count
        ReDim temp_RStO_Dat(iAnz)
        temp_RStO_Dat(0) = iAnz
        iAnz = 0

        For Each dra In diar1
            iAnz = iAnz + 1
            str_Lenght = Len(dra.Name)
            sVFA_name = Mid(dra.Name, 1, str_Lenght - 4)
            temp_RStO_Dat(iAnz) = sVFA_name
        Next
    End Sub

    Public Shared Sub RStO_txt_DTV_schreiben(temp_Name As String, ByRef temp_Prog_DTV_variabel(,) As Object, ByRef temp_Error As Integer)

        Dim a_VFA(400) As String
        Dim i As Integer
        Dim j As Integer
        Dim iAnzahlZeilen As Integer

        a_VFA(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_VFA(2) = "Bezeichnung für Dimensionierungsrechnung: " & temp_Name & vbNewLine
        a_VFA(3) = "variable Faktoren" & vbNewLine
        a_VFA(4) = "Nutzungsdauer: " & temp_Prog_DTV_variabel(0, 0) & vbNewLine
        a_VFA(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        a_VFA(6) = "Jahr" & vbTab & "DTV(SV)" & vbTab & "fA" & vbTab & "f1" & vbTab & "f2" & vbTab & "f3" & vbTab & "qBM" & vbNewLine
        a_VFA(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        iAnzahlZeilen = 7

        For i = 1 To CInt(temp_Prog_DTV_variabel(0, 0))
            Dim sZeile As String
            sZeile = CStr(i)
            For j = 1 To 5
                sZeile = sZeile & vbTab & temp_Prog_DTV_variabel(i, j)
            Next

            sZeile = sZeile & vbTab & temp_Prog_DTV_variabel(i, 6) & vbNewLine
            iAnzahlZeilen = iAnzahlZeilen + 1
            a_VFA(iAnzahlZeilen) = sZeile
        Next

        Dim iFreefile As Integer
        Dim sVFA_name_voll As String

        iFreefile = FreeFile()
        sVFA_name_voll = Prog_Projekt_Pfad & "RStO\" & temp_Name
        FileOpen(iFreefile, sVFA_name_voll & ".VFA", OpenMode.Output)

        For i = 1 To iAnzahlZeilen
            Print(iFreefile, a_VFA(i))
        Next

        FileClose(iFreefile) ' Close file.

    End Sub

    Public Shared Sub RStO_txt_DTV_variabel_öffnen(temp_Dat_Name As String, ByRef temp_Prog_DTV_variabel(,) As Object, ByRef temp_Error As Integer)

        Dim sDatei As String
        Dim dateityp_L As Long = Nothing
        Dim dateityp_ark(1) As String
        Dim sWert As String
        Dim aWert As Double
        Dim iWert As Integer
        Dim iZaehler_Ark As Integer
        Dim iZaehler_war As Integer
        Dim iZaehler_Start As Integer

        sDatei = Prog_Projekt_Pfad & "RStO\" & temp_Dat_Name & ".VFA"
        temp_Error = 0
        OpenFileFI(sDatei, dateityp_L, dateityp_ark, temp_Error)
        If temp_Error > 0 Then Exit Sub

        iWert = CInt(Str2Val(Mid(dateityp_ark(4), 16, 10)))
        ReDim temp_Prog_DTV_variabel(iWert, 6)
        temp_Prog_DTV_variabel(0, 0) = iWert

        iZaehler_Ark = 7

        If iWert > 0 Then
            For i As Integer = 1 To iWert
                sWert = ""
                iZaehler_Ark = iZaehler_Ark + 1
                iZaehler_war = 1
                While sWert <> vbTab
                    sWert = Mid(dateityp_ark(iZaehler_Ark), iZaehler_war, 1)
                    iZaehler_war = iZaehler_war + 1
                End While

                iZaehler_Start = iZaehler_war

                sWert = ""
                While sWert <> vbTab
                    sWert = Mid(dateityp_ark(iZaehler_Ark), iZaehler_war, 1)
                    iZaehler_war = iZaehler_war + 1
                End While

                aWert = Str2Val(Mid(dateityp_ark(iZaehler_Ark), iZaehler_Start, iZaehler_war - iZaehler_Start - 1))
                temp_Prog_DTV_variabel(i, 1) = aWert

                iZaehler_Start = iZaehler_war

                sWert = ""
                While sWert <> vbTab
                    sWert = Mid(dateityp_ark(iZaehler_Ark), iZaehler_war, 1)
                    iZaehler_war = iZaehler_war + 1
                End While

                aWert = Str2Val(Mid(dateityp_ark(iZaehler_Ark), iZaehler_Start, iZaehler_war - iZaehler_Start - 1))
                temp_Prog_DTV_variabel(i, 2) = aWert

                iZaehler_Start = iZaehler_war

                sWert = ""
                While sWert <> vbTab
                    sWert = Mid(dateityp_ark(iZaehler_Ark), iZaehler_war, 1)
                    iZaehler_war = iZaehler_war + 1
                End While

                aWert = Str2Val(Mid(dateityp_ark(iZaehler_Ark), iZaehler_Start, iZaehler_war - iZaehler_Start - 1))
                temp_Prog_DTV_variabel(i, 3) = aWert

                iZaehler_Start = iZaehler_war

                sWert = ""
                While sWert <> vbTab
                    sWert = Mid(dateityp_ark(iZaehler_Ark), iZaehler_war, 1)
                    iZaehler_war = iZaehler_war + 1
                End While

                aWert = Str2Val(Mid(dateityp_ark(iZaehler_Ark), iZaehler_Start, iZaehler_war - iZaehler_Start - 1))
                temp_Prog_DTV_variabel(i, 4) = aWert

                iZaehler_Start = iZaehler_war

                sWert = ""
                While sWert <> vbTab
                    sWert = Mid(dateityp_ark(iZaehler_Ark), iZaehler_war, 1)
                    iZaehler_war = iZaehler_war + 1
                End While

                aWert = Str2Val(Mid(dateityp_ark(iZaehler_Ark), iZaehler_Start, iZaehler_war - iZaehler_Start - 1))
                temp_Prog_DTV_variabel(i, 5) = aWert

                aWert = Str2Val(Mid(dateityp_ark(iZaehler_Ark), iZaehler_war, 10))
                temp_Prog_DTV_variabel(i, 6) = aWert

            Next
        End If

    End Sub

End Class
