' Shared helper routines. Two lookups answer yes/no questions from shared node tables, and one
' routine fills quadrature points and weights on the unit interval. Two routines map index pairs
' to positions in packed triangular storage, one hands out a file number, and one overwrites a
' fixed-width field in a string. None of the routines calls another, and the only shared state is
' the tables KnPar, SKn and kdofn, which KnInf and FgInf read but never change. The constants give
' callers the array bounds to loop over.
Option Explicit On
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_3
Imports System.Math
''' <summary>
''' All members are Shared and the class keeps no state of its own. KnInf and FgInf read tables
''' declared outside it, so their results follow whatever those tables hold at the moment of the
''' call.
''' </summary>
Public Class ADFEM_Func

    ' Bounds of the deck writers (DAT_GEN_*): materials, nodes and PAD rows, as the arrays they walk.
    Public Const LMax As Integer = MaxMate      ' SM2/SMa(MaxMate)
    Public Const XMax As Integer = MaxElKn      ' SKv/STp/SFt/BKn(MaxElKn)
    Public Const NMax As Integer = 5118         ' SPa(5118), two Pa values per row

    ''' <summary>
    ''' Returns True when the code stored in column j + 23 of row i of KnPar belongs to the set
    ''' listed for k; k outside 1 to 5 always gives False. The sets overlap, so one code can answer
    ''' True for several k: 101 appears in all five lists, 1 in the lists for k = 1 to 4, and 10
    ''' only for k = 1. Each If only sets erg, so the checks for one k act as a single OR.
    ''' </summary>
    Public Shared Function KnInf(i As Integer, j As Integer, k As Integer) As Boolean
        Dim erg As Boolean = False
        If k = 5 Then
            If KnPar(i, j + 23) = 100 Then erg = True
            If KnPar(i, j + 23) = 96 Then erg = True
            If KnPar(i, j + 23) = 97 Then erg = True
            If KnPar(i, j + 23) = 93 Then erg = True
            If KnPar(i, j + 23) = 98 Then erg = True
            If KnPar(i, j + 23) = 94 Then erg = True
            If KnPar(i, j + 23) = 95 Then erg = True
            If KnPar(i, j + 23) = 91 Then erg = True
            If KnPar(i, j + 23) = 110 Then erg = True
            If KnPar(i, j + 23) = 106 Then erg = True
            If KnPar(i, j + 23) = 107 Then erg = True
            If KnPar(i, j + 23) = 103 Then erg = True
            If KnPar(i, j + 23) = 108 Then erg = True
            If KnPar(i, j + 23) = 104 Then erg = True
            If KnPar(i, j + 23) = 105 Then erg = True
            If KnPar(i, j + 23) = 101 Then erg = True
        End If
        If k = 4 Then
            If KnPar(i, j + 23) = -4 Then erg = True
            If KnPar(i, j + 23) = -7 Then erg = True
            If KnPar(i, j + 23) = -6 Then erg = True
            If KnPar(i, j + 23) = -9 Then erg = True
            If KnPar(i, j + 23) = 6 Then erg = True
            If KnPar(i, j + 23) = 3 Then erg = True
            If KnPar(i, j + 23) = 4 Then erg = True
            If KnPar(i, j + 23) = 1 Then erg = True
            If KnPar(i, j + 23) = 96 Then erg = True
            If KnPar(i, j + 23) = 93 Then erg = True
            If KnPar(i, j + 23) = 94 Then erg = True
            If KnPar(i, j + 23) = 91 Then erg = True
            If KnPar(i, j + 23) = 106 Then erg = True
            If KnPar(i, j + 23) = 103 Then erg = True
            If KnPar(i, j + 23) = 104 Then erg = True
            If KnPar(i, j + 23) = 101 Then erg = True
        End If
        If k = 3 Then
            If KnPar(i, j + 23) = -3 Then erg = True
            If KnPar(i, j + 23) = -7 Then erg = True
            If KnPar(i, j + 23) = -5 Then erg = True
            If KnPar(i, j + 23) = -9 Then erg = True
            If KnPar(i, j + 23) = 7 Then erg = True
            If KnPar(i, j + 23) = 3 Then erg = True
            If KnPar(i, j + 23) = 5 Then erg = True
            If KnPar(i, j + 23) = 1 Then erg = True
            If KnPar(i, j + 23) = 97 Then erg = True
            If KnPar(i, j + 23) = 93 Then erg = True
            If KnPar(i, j + 23) = 95 Then erg = True
            If KnPar(i, j + 23) = 91 Then erg = True
            If KnPar(i, j + 23) = 107 Then erg = True
            If KnPar(i, j + 23) = 103 Then erg = True
            If KnPar(i, j + 23) = 105 Then erg = True
            If KnPar(i, j + 23) = 101 Then erg = True
        End If
        If k = 2 Then
            If KnPar(i, j + 23) = -2 Then erg = True
            If KnPar(i, j + 23) = -6 Then erg = True
            If KnPar(i, j + 23) = -5 Then erg = True
            If KnPar(i, j + 23) = -9 Then erg = True
            If KnPar(i, j + 23) = 8 Then erg = True
            If KnPar(i, j + 23) = 4 Then erg = True
            If KnPar(i, j + 23) = 5 Then erg = True
            If KnPar(i, j + 23) = 1 Then erg = True
            If KnPar(i, j + 23) = 98 Then erg = True
            If KnPar(i, j + 23) = 94 Then erg = True
            If KnPar(i, j + 23) = 95 Then erg = True
            If KnPar(i, j + 23) = 91 Then erg = True
            If KnPar(i, j + 23) = 108 Then erg = True
            If KnPar(i, j + 23) = 104 Then erg = True
            If KnPar(i, j + 23) = 105 Then erg = True
            If KnPar(i, j + 23) = 101 Then erg = True
        End If
        If k = 1 Then
            If KnPar(i, j + 23) = 10 Then erg = True
            If KnPar(i, j + 23) = 6 Then erg = True
            If KnPar(i, j + 23) = 7 Then erg = True
            If KnPar(i, j + 23) = 3 Then erg = True
            If KnPar(i, j + 23) = 8 Then erg = True
            If KnPar(i, j + 23) = 4 Then erg = True
            If KnPar(i, j + 23) = 5 Then erg = True
            If KnPar(i, j + 23) = 1 Then erg = True
            If KnPar(i, j + 23) = 110 Then erg = True
            If KnPar(i, j + 23) = 106 Then erg = True
            If KnPar(i, j + 23) = 107 Then erg = True
            If KnPar(i, j + 23) = 103 Then erg = True
            If KnPar(i, j + 23) = 108 Then erg = True
            If KnPar(i, j + 23) = 104 Then erg = True
            If KnPar(i, j + 23) = 105 Then erg = True
            If KnPar(i, j + 23) = 101 Then erg = True
        End If
        KnInf = erg
    End Function

    ''' <summary>
    ''' Reads flag j of the node referenced by SKn(i). Flags 1 to 6 come from the decimal text of
    ''' kdofn(ik, 4) and flags 7 to 12 from kdofn(ik, 5), read from character 6 down to character 1.
    ''' For example, if kdofn(ik, 4) is 100001, j = 1 and j = 6 give True and j = 2 gives False. A
    ''' sign on SKn(i) is dropped through Abs, and SKn(i) = 0 or j outside 1 to 12 returns False.
    ''' </summary>
    Public Shared Function FgInf(i As Integer, j As Integer) As Boolean
        Dim erg As Boolean = False
        Dim ik As Integer = Abs(SKn(i))
        If ik > 0 Then
            ' Positions count from the left of the text; Mid returns an empty string for a
            ' position past the end, so such a flag reads False.
            Dim s As String = CStr(kdofn(ik, 4))
            If j = 1 AndAlso Mid(s, 6, 1) = "1" Then erg = True
            If j = 2 AndAlso Mid(s, 5, 1) = "1" Then erg = True
            If j = 3 AndAlso Mid(s, 4, 1) = "1" Then erg = True
            If j = 4 AndAlso Mid(s, 3, 1) = "1" Then erg = True
            If j = 5 AndAlso Mid(s, 2, 1) = "1" Then erg = True
            If j = 6 AndAlso Mid(s, 1, 1) = "1" Then erg = True
            s = CStr(kdofn(ik, 5))
            If j = 7 AndAlso Mid(s, 6, 1) = "1" Then erg = True
            If j = 8 AndAlso Mid(s, 5, 1) = "1" Then erg = True
            If j = 9 AndAlso Mid(s, 4, 1) = "1" Then erg = True
            If j = 10 AndAlso Mid(s, 3, 1) = "1" Then erg = True
            If j = 11 AndAlso Mid(s, 2, 1) = "1" Then erg = True
            If j = 12 AndAlso Mid(s, 1, 1) = "1" Then erg = True
        End If
        FgInf = erg
    End Function

    ''' <summary>
    ''' Fills ko(1..isG) with Gauss-Legendre points mapped from [-1, 1] onto [0, 1] and wi(1..isG)
    ''' with matching weights scaled to sum to 1, for isG from 1 to 10. An integral over [0, 1] is
    ''' then the sum of wi(n) * f(ko(n)), exact for polynomials up to degree 2 * isG - 1. For isG =
    ''' 2 the points are 0.2113 and 0.7887 with weight 0.5 each. Any other isG leaves both arrays
    ''' untouched; index 0 is never written, so the arrays need at least isG + 1 elements.
    ''' </summary>
    Public Shared Sub GauKo(ByRef ko() As Double, ByRef wi() As Double, ByVal isG As Integer)
        If isG = 1 Then
            ko(1) = 0.5
            wi(1) = 1
        ElseIf isG = 2 Then
            ko(1) = 0.211324865405187
            ko(2) = 0.788675134594813
            wi(1) = 0.5
            wi(2) = 0.5
        ElseIf isG = 3 Then
            ko(1) = 0.1127016653792585
            ' Odd counts put one point at the midpoint 0.5.
            ko(2) = 0.5
            ko(3) = 0.8872983346207415
            wi(1) = 0.277777777777778
            wi(2) = 0.444444444444444
            ' Points are symmetric about 0.5, so mirrored points share a weight and later weights
            ' copy earlier ones.
            wi(3) = wi(1)
        ElseIf isG = 4 Then
            ko(1) = 0.0694318442029735
            ko(2) = 0.330009478207572
            ko(3) = 0.669990521792428
            ko(4) = 0.9305681557970265
            wi(1) = 0.173927422568727
            wi(2) = 0.326072577431273
            wi(3) = wi(2)
            wi(4) = wi(1)
        ElseIf isG = 5 Then
            ko(1) = 0.046910077030668
            ko(2) = 0.2307653449471585
            ko(3) = 0.5
            ko(4) = 0.7692346550528415
            ko(5) = 0.953089922969332
            wi(1) = 0.1184634425280945
            wi(2) = 0.239314335249683
            wi(3) = 0.284444444444444
            wi(4) = wi(2)
            wi(5) = wi(1)
        ElseIf isG = 6 Then
            ko(1) = 0.033765242898424
            ko(2) = 0.1693953067668675
            ko(3) = 0.3806904069584015
            ko(4) = 0.6193095930415985
            ko(5) = 0.8306046932331325
            ko(6) = 0.966234757101576
            wi(1) = 0.085662246189585
            wi(2) = 0.1803807865240695
            wi(3) = 0.2339569672863455
            wi(4) = wi(3)
            wi(5) = wi(2)
            wi(6) = wi(1)
        ElseIf isG = 7 Then
            ko(1) = 0.02544604382862
            ko(2) = 0.129234407200303
            ko(3) = 0.2970774243113015
            ko(4) = 0.5
            ko(5) = 0.7029225756886985
            ko(6) = 0.870765592799697
            ko(7) = 0.97455395617138
            wi(1) = 0.064742483084435
            wi(2) = 0.1398526957446385
            wi(3) = 0.1909150252525595
            wi(4) = 0.2089795918367345
            wi(5) = wi(3)
            wi(6) = wi(2)
            wi(7) = wi(1)
        ElseIf isG = 8 Then
            ko(1) = 0.019855071751232
            ko(2) = 0.1016667612931865
            ko(3) = 0.2372337950418355
            ko(4) = 0.408282678752175
            ko(5) = 0.591717321247825
            ko(6) = 0.7627662049581645
            ko(7) = 0.8983332387068135
            ko(8) = 0.980144928248768
            wi(1) = 0.050614268145188
            wi(2) = 0.111190517226687
            wi(3) = 0.1568533229389435
            wi(4) = 0.181341891689181
            wi(5) = wi(4)
            wi(6) = wi(3)
            wi(7) = wi(2)
            wi(8) = wi(1)
        ElseIf isG = 9 Then
            ko(1) = 0.015919880246187
            ko(2) = 0.081984446336682
            ko(3) = 0.193314283649705
            ko(4) = 0.3378732882980955
            ko(5) = 0.5
            ko(6) = 0.6621267117019045
            ko(7) = 0.806685716350295
            ko(8) = 0.918015553663318
            ko(9) = 0.984080119753813
            wi(1) = 0.040637194180787
            wi(2) = 0.0903240803474285
            wi(3) = 0.1303053482014675
            wi(4) = 0.1561735385200015
            wi(5) = 0.16511967750063
            wi(6) = wi(4)
            wi(7) = wi(3)
            wi(8) = wi(2)
            wi(9) = wi(1)
        ElseIf isG = 10 Then
            ko(1) = 0.013046735741414
            ko(2) = 0.0674683166555075
            ko(3) = 0.160295215850488
            ko(4) = 0.2833023029353765
            ko(5) = 0.4255628305091845
            ko(6) = 0.5744371694908155
            ko(7) = 0.7166976970646235
            ko(8) = 0.839704784149512
            ko(9) = 0.9325316833444925
            ko(10) = 0.986953264258586
            wi(1) = 0.033335672154344
            wi(2) = 0.0747256745752905
            wi(3) = 0.109543181257991
            wi(4) = 0.134633359654998
            wi(5) = 0.1477621123573765
            wi(6) = wi(5)
            wi(7) = wi(4)
            wi(8) = wi(3)
            wi(9) = wi(2)
            wi(10) = wi(1)
        End If
    End Sub


    ''' <summary>
    ''' Returns (j*j - j) / 2 + i, the 1-based position of entry (i, j) with 1 &lt;= i &lt;= j when
    ''' an upper triangle is stored column by column: column j starts after 1 + 2 + ... + (j - 1)
    ''' entries. For example, i = 2 and j = 3 give 3 + 2 = 5. Because j*j - j is always even, the
    ''' division is exact and CInt does no rounding.
    ''' </summary>
    Public Shared Function nfunc(i As Integer, j As Integer) As Integer
        Dim erg As Integer
        erg = CInt((j * j - j) / 2.0# + i)
        nfunc = erg
    End Function

    ''' <summary>
    ''' Returns (i - 1)(i - 2) / 2 + j, the 1-based position of entry (i, j) with 1 &lt;= j &lt; i
    ''' in a strictly lower triangle stored row by row. Row 2 holds position 1, row 3 holds
    ''' positions 2 and 3, and row 4 holds positions 4 to 6. For example, i = 4 and j = 2 give 3 + 2
    ''' = 5. The product of two consecutive integers is even, so the division is exact.
    ''' </summary>
    Public Shared Function xfunc(i As Integer, j As Integer) As Integer
        Dim erg As Integer
        erg = CInt((i * i - 3 * i + 2) / 2.0# + j)
        xfunc = erg
    End Function

    ''' <summary>
    ''' Wraps FreeFile, which returns the lowest file number not currently open. The number is only
    ''' taken once a file is opened with it, so two calls without an open in between return the same
    ''' number.
    ''' </summary>
    Public Shared Function LogNr() As Integer
        Dim nr As Integer
        nr = FreeFile()
        LogNr = nr
    End Function

    ' Ersatz für Mid-Funktion
    Public Shared Function str_replace(temp_String As String, l1 As Integer, l2 As Integer, temp_insert As String) As String
        ' Overwrites characters l1 to l2 of temp_String with temp_insert, right-aligned in that
        ' field by left-padding with spaces to width l2 - l1 + 1. For example, "ABCDEFG" with l1 =
        ' 3, l2 = 5 and insert "x" gives "AB" & "  x" & "FG" = "AB  xFG". An insert longer than
        ' the field is not cut, so the result grows by the excess.
        Dim o_str, voranstellen, nachstellen As String
        Dim lang1, lang2, j As Integer
        o_str = temp_String
        lang2 = Len(o_str)
        voranstellen = ""
        nachstellen = ""
        lang1 = Len(temp_insert)
        ' j is the number of spaces still missing from the field; when it is zero or negative, no
        ' padding is added.
        j = l2 - l1 + 1 - lang1
        If j > 0 Then
            For i As Integer = 1 To j
                temp_insert = " " & temp_insert
            Next i
        End If
        ' For l1 of 1 or less there is no prefix. Mid with a start past the end of the string
        ' returns an empty string, so a field that reaches the last character leaves no suffix.
        If l1 > 1 Then
            voranstellen = Mid(o_str, 1, l1 - 1)
            nachstellen = Mid(o_str, l2 + 1, lang2)
        Else
            nachstellen = Mid(o_str, l2 + 1, lang2)
        End If
        str_replace = voranstellen & temp_insert & nachstellen
    End Function


End Class
