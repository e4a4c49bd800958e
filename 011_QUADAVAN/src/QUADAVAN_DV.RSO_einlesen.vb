' Reads RSO material data and simulation results into caller-supplied arrays, with every file path
' built from AD_0.Mod_0.Prog_Projekt_Pfad. RSO_Diskr_Mat_VD_einlesen combines rows of the passed
' database arrays with an AZF table opened through SELMEVO, and the three other readers parse ERG
' and IDD text files line by line. Those readers use fixed line indexes and character positions
' for header counts, then take each value after the first tab of a data line. Every routine
' returns early when its open call reports temp_Error above zero. The string and object
' comparisons below rely on late binding.
Option Strict Off
Option Explicit On

Imports AD_0.modErrorHandler
'--------------------------------------------------------------------------------------------------------------------
'
' Funktionen zur Datenübergabe bei RDO-DauerFestigkeit
'
'
'
Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' func_index 1 fills the parameter slots and the table from stiffness data, and func_index 2
    ''' fills them from fatigue data. For any other value both outputs are left untouched. The type
    ''' code in temp_MDB_Daten_Steif(0, 1) decides whether an AZF table is read at all; only codes 1
    ''' and 4 read one.
    ''' </summary>
    Public Shared Sub RSO_Diskr_Mat_VD_einlesen(ByVal func_index As Integer, ByVal temp_MDB_Name As String,
                                            ByVal temp_mat_Nr As Integer, ByVal temp_MDB_Daten_Steif As Object(,),
                                            ByVal temp_MDB_Daten_prob As Object(,), ByVal temp_MDB_Daten_Ermued As Object(,),
                                            ByRef temp_Prob_Mat_VD(,) As Object, ByRef temp_Prob_Mat_MW_Para() As Double,
                                            ByRef temp_Error As Integer)

        Dim pos_T As Integer, pos_f As Integer, pos_Eps_h As Integer
        Dim pos_E As Integer, pos_R_rel As Integer, pos_epsa_D As Integer
        Dim temp_Dat_Name As String, s_0 As Double, s_1 As Double
        Dim n_zeile As Integer, temp_char As String
        Dim temp_dummy(3) As Double, temp_wert_char As String
        Dim i As Integer, j As Integer, l As Integer, k As Integer, i1 As Integer
        Dim r_temp As Double, f_temp As Double, E_temp As Double
        Dim temp_T_Psi As Double, temp_f_Psi As Double, Psi_f_Psi As Double
        Dim temp_Para() As Double, temp_txt As String
        Dim temp_AZF_Feld(1, 1) As Object, n_WL As Integer

        'Funktionsindex 1 (RSO-Load) : Material Vorversuchswerte einlesen
        '-------------------------------------------------------------------------

        If func_index = 1 Then
            ' Column positions are found by header name in row 1 of the AZF table. Row 0 holds the
            ' row count in column 1 and the column count in column 2. A header that is not found
            ' leaves its position at 0.
            If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then

                ' Column 3 of the material's row holds the AZF file name for this case; func_index
                ' 2 takes column 5.
                temp_Dat_Name = temp_MDB_Daten_prob(temp_mat_Nr, 3)
                SELMEVO.SELMEVO_DatV.VA_AWT_ZF_oeffnen(AD_0.Mod_0.Prog_Projekt_Pfad & "Material\" & temp_MDB_Name & "\" & temp_Dat_Name & ".AZF",
                                            temp_AZF_Feld, temp_Error)
                If temp_Error > 0 Then Exit Sub
                n_WL = CInt(temp_AZF_Feld(0, 1))
                For l = 1 To CInt(temp_AZF_Feld(0, 2))
                    If temp_AZF_Feld(1, l) = "T" Then pos_T = l
                    If temp_AZF_Feld(1, l) = "f" Then pos_f = l
                    If temp_AZF_Feld(1, l) = "E-Modul" Then pos_E = l
                Next l
            End If

            ' Slot 0 is unused, and a type code outside 1, 3 and 4 leaves slots 1 to 6 at zero.
            ' Code 1 copies columns 3 to 8 in order. Codes 3 and 4 skip column 5, put columns 6, 7
            ' and 8 in slots 3 to 5, and store column 5 divided by column 6 in slot 6. For
            ' example, 2 and 4 give 0.5.
            ReDim temp_Prob_Mat_MW_Para(6)
            Select Case temp_MDB_Daten_Steif(0, 1)
                Case 1
                    temp_Prob_Mat_MW_Para(1) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 3))
                    temp_Prob_Mat_MW_Para(2) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 4))
                    temp_Prob_Mat_MW_Para(3) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 5))
                    temp_Prob_Mat_MW_Para(4) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 6))
                    temp_Prob_Mat_MW_Para(5) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 7))
                    temp_Prob_Mat_MW_Para(6) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 8))
                Case 3
                    temp_Prob_Mat_MW_Para(1) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 3))
                    temp_Prob_Mat_MW_Para(2) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 4))
                    temp_Prob_Mat_MW_Para(3) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 6))
                    temp_Prob_Mat_MW_Para(4) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 7))
                    temp_Prob_Mat_MW_Para(5) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 8))
                    ' In Double division, a zero in column 6 yields Infinity or NaN rather than an
                    ' exception.
                    temp_Prob_Mat_MW_Para(6) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 5)) / CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 6))
                Case 4
                    temp_Prob_Mat_MW_Para(1) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 3))
                    temp_Prob_Mat_MW_Para(2) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 4))
                    temp_Prob_Mat_MW_Para(3) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 6))
                    temp_Prob_Mat_MW_Para(4) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 7))
                    temp_Prob_Mat_MW_Para(5) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 8))
                    temp_Prob_Mat_MW_Para(6) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 5)) / CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 6))
            End Select

            If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then
                ' Row 0, column 1 holds the row count, and rows 1 to n_WL mirror the AZF data
                ' rows, which start at row 3 (j + 2). Type code 3 gets parameters but no table.
                ReDim temp_Prob_Mat_VD(n_WL, 2)
                temp_Prob_Mat_VD(0, 1) = n_WL
                For j = 1 To n_WL
                    temp_T_Psi = temp_AZF_Feld(j + 2, pos_T)
                    temp_f_Psi = temp_AZF_Feld(j + 2, pos_f)
                    E_temp = temp_AZF_Feld(j + 2, pos_E)
                    ' Slots 5 and 6 (and 1 and 2 below) must already be filled by the Select
                    ' above, so the two blocks cannot swap order.
                    temp_Prob_Mat_VD(j, 1) = AD_1.Func_2.Prob_xi_MasterE(temp_Prob_Mat_MW_Para(6), temp_T_Psi, temp_Prob_Mat_MW_Para(5), temp_f_Psi)
                    temp_Prob_Mat_VD(j, 2) = AD_1.Func_2.Prob_E_MasterE(temp_Prob_Mat_MW_Para(1), temp_Prob_Mat_MW_Para(2), E_temp)
                Next j
            End If
        End If

        '----------------------------------------------------------------------------------------------------
        'Funktionsindex 2 (RSO-DauerFestigkeit) : Material Verschiebungsfaktoren einlesen
        '----------------------------------------------------------------------------------

        If func_index = 2 Then
            If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then

                temp_Dat_Name = temp_MDB_Daten_prob(temp_mat_Nr, 5)
                SELMEVO.SELMEVO_DatV.VA_AWT_ZF_oeffnen(AD_0.Mod_0.Prog_Projekt_Pfad & "Material\" & temp_MDB_Name & "\" & temp_Dat_Name & ".AZF",
                                            temp_AZF_Feld, temp_Error)
                If temp_Error > 0 Then Exit Sub
                n_WL = CInt(temp_AZF_Feld(0, 1))
                For l = 1 To CInt(temp_AZF_Feld(0, 2))
                    ' Strain goes to column 1 of the result and the N_makro values to column 2.
                    If temp_AZF_Feld(1, l) = "eps_horiz" Then pos_epsa_D = l
                    If temp_AZF_Feld(1, l) = "N_makro" Then pos_R_rel = l
                Next l

                ReDim temp_Prob_Mat_VD(n_WL, 2)
                temp_Prob_Mat_VD(0, 1) = n_WL
                For j = 1 To n_WL
                    ' Both columns are stored as base-10 logarithms, so 1000 becomes 3. A zero
                    ' value gives negative infinity and a negative value gives NaN.
                    temp_Prob_Mat_VD(j, 1) = Math.Log10(temp_AZF_Feld(j + 2, pos_epsa_D))
                    temp_Prob_Mat_VD(j, 2) = Math.Log10(temp_AZF_Feld(j + 2, pos_R_rel))
                Next j
            End If
            ' Slot 0 is unused. The two branches swap which source column lands in which slot.
            ReDim temp_Prob_Mat_MW_Para(2)
            ' A negative column 3 is already taken as the position and copied as is, with column 4
            ' in slot 2. Otherwise column 3 is logged into slot 2 and column 4 goes to slot 1. For
            ' example, 100 and 0.2 give slot 1 = 0.2 and slot 2 = 2.
            If temp_MDB_Daten_Ermued(temp_mat_Nr, 3) < 0 Then  'Lage
                temp_Prob_Mat_MW_Para(1) = CDbl(temp_MDB_Daten_Ermued(temp_mat_Nr, 3))
                temp_Prob_Mat_MW_Para(2) = CDbl(temp_MDB_Daten_Ermued(temp_mat_Nr, 4))
            Else 'wert und Streuung aufgrund der Werte eq Steifigkeit 
                temp_Prob_Mat_MW_Para(2) = Math.Log10(CDbl(temp_MDB_Daten_Ermued(temp_mat_Nr, 3)))
                temp_Prob_Mat_MW_Para(1) = CDbl(temp_MDB_Daten_Ermued(temp_mat_Nr, 4))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads one failure probability per stage from the _AusfallW.ERG file of the named run into
    ''' elements 1 to anz_Stufen; element 0 stays zero.
    ''' </summary>
    Public Shared Sub RSO_A_AusfallW_einlesen(ByVal temp_Dat_Name As String, ByRef temp_Prob_AusfWGes() As Double,
                                              ByRef temp_Error As Integer)

        Dim struct_element As Integer, pos_text As Integer
        Dim temp_Dat_Pfad As String, temp_txtfile(1) As String
        Dim temp_Handle As Integer, i As Integer, anz_Stufen As Integer
        Dim n_zeile As Integer, temp_char As String

        'Beschreiben : Aus ausgewertete Daten der simulierten Schädigungsrechnung
        '         : (RSO-Schädigungsrechnung: Ausfallwahrscheinlichkeiten werden ausgelesen)

        temp_Dat_Pfad = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & "_AusfallW.ERG"

        ' Reset first so that a successful read reports 0 to the caller.
        temp_Error = 0

        AD_0.Func_2.OpenFileFI(temp_Dat_Pfad, temp_Handle,
                               temp_txtfile, temp_Error)
        If temp_Error > 0 Then Exit Sub


        ' The stage count sits at characters 16 to 25 of line element 5. The array is sized from
        ' it before any data line is read.
        anz_Stufen = AD_0.Func_2.Str2Val(Mid(temp_txtfile(5), 16, 10))

        ReDim temp_Prob_AusfWGes(anz_Stufen)

        ' The counter is incremented before each read, so stage 1 comes from element 9.
        n_zeile = 8

        For i = 1 To anz_Stufen

            temp_char = ""
            n_zeile = n_zeile + 1
            ' Scanning stops just past the first tab, so the value is read from there for up to 30
            ' characters. With "1<tab>0.25", the tab is at position 2, struct_element ends at 3,
            ' and 0.25 is read.
            struct_element = 1

            'suche begin wert
            Do While temp_char <> Chr(9)   'tab
                temp_char = Mid(temp_txtfile(n_zeile), struct_element, 1)
                struct_element = struct_element + 1
            Loop
            temp_Prob_AusfWGes(i) = AD_0.Func_2.Str2Val(Mid(temp_txtfile(n_zeile), struct_element, 30))

        Next i

    End Sub


    ''' <summary>
    ''' Fills a stiffness-stage by Wöhler-type by run array from the _ErmStatus.ERG file of the
    ''' named run.
    ''' </summary>
    Public Shared Sub RSO_A_ErmStatus_einlesen(ByVal temp_Dat_Name As String, ByRef temp_Prob_ErmStatus(,,) As Double, ByVal temp_Prog_Para_RDO_RSO() As Object, ByRef temp_Error As Integer)

        Dim struct_element As Integer, pos_text As Integer
        Dim temp_Dat_Pfad As String, temp_txtfile(1) As String
        Dim temp_Handle As Long, j As Long, i As Integer
        Dim n_zeile As Long, n_wl As Long, n_stufen As Integer, temp_wl As Long
        Dim n_load As Integer, n_run As Integer, begin_char As Long, temp_char As String
        Dim temp_load As Integer

        'Beschreiben : Aus ausgewertete Daten der simulierten Schädigungsrechnung
        '         : (RSO-Schädigungsrechnung: Stufenlast_RDO wird ausgelesen 

        temp_Dat_Pfad = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & "_ErmStatus.ERG"
        temp_Error = 0

        AD_0.Func_2.OpenFileFI(temp_Dat_Pfad, temp_Handle,
                               temp_txtfile, temp_Error)
        If temp_Error > 0 Then Exit Sub

        ' The stage count comes from the program parameters, not the file. The Wöhler-type and run
        ' counts come from fixed columns of line elements 5 and 6.
        n_load = CInt(temp_Prog_Para_RDO_RSO(6))       'Steifikeitsstufen
        n_wl = CLng(AD_0.Func_2.Str2Val(Mid(temp_txtfile(5), 28, 10)))  'Wöhlertypen
        n_run = CInt(AD_0.Func_2.Str2Val(Mid(temp_txtfile(6), 31, 10))) 'run
        ReDim temp_Prob_ErmStatus(n_load, n_wl, n_run)
        ' Both counts are kept in cells with a zero index, which the data loops, all starting at
        ' 1, never overwrite.
        temp_Prob_ErmStatus(0, 1, 0) = n_wl
        temp_Prob_ErmStatus(0, 0, 1) = n_run

        n_zeile = 6

        For i = 1 To n_run
            For temp_wl = 1 To n_wl
                ' Each Wöhler-type block starts with six header lines, then one line per stage.
                ' With n_load = 3, the first block reads elements 13 to 15 and the next reads 22
                ' to 24.
                n_zeile = n_zeile + 6
                For temp_load = 1 To n_load
                    temp_char = ""
                    n_zeile = n_zeile + 1
                    struct_element = 1

                    'suche begin wert
                    Do While temp_char <> Chr(9)   'tab
                        temp_char = Mid(temp_txtfile(n_zeile), struct_element, 1)
                        struct_element = struct_element + 1
                    Loop
                    ' The same tab scan as in the failure-probability reader takes the value after
                    ' the first tab.
                    temp_Prob_ErmStatus(temp_load, temp_wl, i) = AD_0.Func_2.Str2Val(Mid(temp_txtfile(n_zeile), struct_element, 30))

                Next temp_load
            Next temp_wl
        Next i


    End Sub

    ''' <summary>
    ''' Reads an integer table of stages by sample columns from the _ID_KA.IDD file of the named
    ''' run. Cell (0, 0) holds the stage count.
    ''' </summary>
    Public Shared Sub RSO_A_ID_KAufbau_einlesen(ByVal temp_Dat_Name As String, ByRef temp_Prob_ID_KAufbau(,) As Integer, ByRef temp_Error As Integer)

        Dim temp_Dat_Pfad As String, temp_txtfile(1) As String
        Dim temp_Handle As Long, i As Integer, n_zeile As Long, struct_element As Long, struct_element_alt As Long, anz_Stufen As Integer
        Dim temp_char As String, temp_anz_Proben As Integer, k As Integer

        'Beschreiben : Aus ausgewertete Daten der simulierten Schädigungsrechnung (ID_KA)

        temp_Dat_Pfad = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & "_ID_KA.IDD"
        temp_Error = 0

        AD_0.Func_2.OpenFileFI(temp_Dat_Pfad, temp_Handle,
                               temp_txtfile, temp_Error)
        If temp_Error > 0 Then Exit Sub

        'Vorbereiung " Redimensionieren
        '---------------------
        anz_Stufen = AD_0.Func_2.Str2Val(Mid(temp_txtfile(5), 41, 10))
        ' The sample count read from the file is raised by one to size the columns. The row loop
        ' reads that many values per line, in columns 1 to temp_anz_Proben.
        temp_anz_Proben = AD_0.Func_2.Str2Val(Mid(temp_txtfile(6), 42, 10)) + 1
        ReDim temp_Prob_ID_KAufbau(anz_Stufen, temp_anz_Proben)

        temp_Prob_ID_KAufbau(0, 0) = anz_Stufen

        ' Data lines start at element 10 because the counter is incremented before each read.
        n_zeile = 9

        For i = 1 To anz_Stufen

            temp_char = ""
            n_zeile = n_zeile + 1
            struct_element = 1

            'suche begin Wert
            Do While temp_char <> Chr(9)   'tab
                ' This first scan skips the leading field, so only the fields after the first tab
                ' are stored.
                temp_char = Mid(temp_txtfile(n_zeile), struct_element, 1)
                struct_element = struct_element + 1
            Loop

            'Suche nach Wert innerhalb der Zeile
            For k = 1 To temp_anz_Proben - 1
                struct_element_alt = struct_element
                temp_char = ""
                Do While temp_char <> Chr(9)   'tab
                    temp_char = Mid(temp_txtfile(n_zeile), struct_element, 1)
                    struct_element = struct_element + 1
                Loop
                ' The length excludes the closing tab. With "S1<tab>5<tab>7<tab>9", the first
                ' field starts at 4 and its tab sits at 5, so one character, 5, is read.
                temp_Prob_ID_KAufbau(i, k) = CInt(AD_0.Func_2.Str2Val(Mid(temp_txtfile(n_zeile), struct_element_alt, struct_element - struct_element_alt - 1)))
            Next k
            ' The last field has no closing tab, so up to 10 characters are read from the position
            ' after the previous tab.
            temp_Prob_ID_KAufbau(i, temp_anz_Proben) = CInt(AD_0.Func_2.Str2Val(Mid(temp_txtfile(n_zeile), struct_element, 10)))

        Next i
    End Sub
End Class
