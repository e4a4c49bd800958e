' Loads probabilistic material inputs and result files for one project into arrays that are filled
' from index 1, with index or row 0 often carrying a count. One routine opens a material table
' file, finds its columns by header text and turns each row into master-curve values or base-10
' logarithms, while copying mean-value parameters from the stiffness or fatigue database arrays.
' The other three read text result files under the project path's RDO-P folder, take counts from
' fixed character positions in header lines and pick values out of tab-separated data lines.
' Failures come back through temp_Error, and when a file open sets it above zero the routine
' returns before touching its ByRef outputs.
Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports AD_DatVerw.Mod_DV
Imports AD_DatVerw.SELMEVO_DatV
Imports AD_CalcVar.Func_GDV
Imports AD_0.Mod_Netz
Imports AD_0.MOD_Win_ODBC
Imports AD_0.MOD_Win_ADO
Imports AD_0.ModS_Netz

Imports AD_1.Func_2
Imports AD_0.Mod_Para

Partial Public Class QUADAVAN_DV


#Region "Sub RSO_Diskr_Mat_VD_einlesen"
    ''' <summary>
    ''' func_index 1 builds master-curve parameters and, for stiffness types 1 and 4, a two-column
    ''' table from the material's AZF file; func_index 2 does the same for fatigue data with log10
    ''' columns. The type is read from temp_MDB_Daten_Steif(0, 1) and the material row from
    ''' temp_mat_Nr.
    ''' </summary>
    Public Shared Sub RSO_Diskr_Mat_VD_einlesen(ByVal func_index As Integer,
                                                ByVal temp_MDB_Name As String,
                                                ByVal temp_mat_Nr As Integer,
                                                ByVal temp_MDB_Daten_Steif(,) As Object,
                                                ByVal temp_MDB_Daten_prob(,) As Object,
                                                ByVal temp_MDB_Daten_Ermued(,) As Object,
                                                ByRef temp_Prob_Mat_VD(,) As Object,
                                                ByRef temp_Prob_Mat_MW_Para() As Double,
                                                ByRef temp_Error As Integer)

        Dim Zeile, Spalte, Spalte_T, Spalte_f, Spalte_E As Integer
        Dim Zeilen_Anz As Integer
        Dim temp_Fil As String
        Dim temp_table_VD(1, 1) As Object
        Dim Wert_T, Wert_f, Wert_E As Double
        Dim temp_VD_Para(3) As Double

        If func_index = 1 Then

            'Einlesen der Verteilungsfunktion; Einlesen der Parameter des Master Kurve; 
            If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then

                ' The file name comes from column 3 of the probability table for this material,
                ' and the file is looked up as Material\<MDB name>\<name>.AZF under the project
                ' path.
                temp_Fil = temp_MDB_Daten_prob(temp_mat_Nr, 3)
                VA_AWT_ZF_oeffnen(Prog_Projekt_Pfad & "Material" & "\" & temp_MDB_Name & "\" & temp_Fil & ".AZF", temp_table_VD, temp_Error)
                If temp_Error > 0 Then
                    Exit Sub
                End If

                ' The opened table holds its row count in (0, 1) and column count in (0, 2),
                ' header names in row 1 and data from row 3 on.
                Zeilen_Anz = temp_table_VD(0, 1)

                ' Headers are matched by exact text; a missing header leaves its index at 0, and a
                ' repeated one keeps the last match.
                For Spalte = 1 To temp_table_VD(0, 2)
                    If temp_table_VD(1, Spalte) = "T" Then Spalte_T = Spalte
                    If temp_table_VD(1, Spalte) = "f" Then Spalte_f = Spalte
                    If temp_table_VD(1, Spalte) = "E-Modul" Then Spalte_E = Spalte
                Next
            End If

            ' ReDim without Preserve zeroes all slots, so a stiffness type other than 1, 3 or 4
            ' returns zeros; slot 0 is never set.
            ReDim temp_Prob_Mat_MW_Para(6)
            Select Case temp_MDB_Daten_Steif(0, 1)
                Case 1
                    temp_Prob_Mat_MW_Para(1) = temp_MDB_Daten_Steif(temp_mat_Nr, 3)
                    temp_Prob_Mat_MW_Para(2) = temp_MDB_Daten_Steif(temp_mat_Nr, 4)
                    temp_Prob_Mat_MW_Para(3) = temp_MDB_Daten_Steif(temp_mat_Nr, 5)
                    temp_Prob_Mat_MW_Para(4) = temp_MDB_Daten_Steif(temp_mat_Nr, 6)
                    temp_Prob_Mat_MW_Para(5) = temp_MDB_Daten_Steif(temp_mat_Nr, 7)
                    temp_Prob_Mat_MW_Para(6) = temp_MDB_Daten_Steif(temp_mat_Nr, 8)
                ' Types 3 and 4 put column 6 in slot 3 and the ratio of columns 5 and 6 in slot 6,
                ' e.g. 2.0 over 0.5 gives 4.0; type 1 copies columns 3 to 8 straight into slots 1
                ' to 6.
                Case 3
                    temp_Prob_Mat_MW_Para(1) = temp_MDB_Daten_Steif(temp_mat_Nr, 3)
                    temp_Prob_Mat_MW_Para(2) = temp_MDB_Daten_Steif(temp_mat_Nr, 4)
                    temp_Prob_Mat_MW_Para(3) = temp_MDB_Daten_Steif(temp_mat_Nr, 6)
                    temp_Prob_Mat_MW_Para(4) = temp_MDB_Daten_Steif(temp_mat_Nr, 7)
                    temp_Prob_Mat_MW_Para(5) = temp_MDB_Daten_Steif(temp_mat_Nr, 8)
                    temp_Prob_Mat_MW_Para(6) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 5)) / CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 6))
                Case 4
                    temp_Prob_Mat_MW_Para(1) = temp_MDB_Daten_Steif(temp_mat_Nr, 3)
                    temp_Prob_Mat_MW_Para(2) = temp_MDB_Daten_Steif(temp_mat_Nr, 4)
                    temp_Prob_Mat_MW_Para(3) = temp_MDB_Daten_Steif(temp_mat_Nr, 6)
                    temp_Prob_Mat_MW_Para(4) = temp_MDB_Daten_Steif(temp_mat_Nr, 7)
                    temp_Prob_Mat_MW_Para(5) = temp_MDB_Daten_Steif(temp_mat_Nr, 8)
                    temp_Prob_Mat_MW_Para(6) = CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 5)) / CDbl(temp_MDB_Daten_Steif(temp_mat_Nr, 6))
            End Select

            'VD aus Master Kurve und Temperatur
            If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then
                ' Output row 0 holds the row count in column 1; output rows 1..N come from table
                ' rows 3..N+2.
                ReDim temp_Prob_Mat_VD(Zeilen_Anz, 2)
                temp_Prob_Mat_VD(0, 1) = Zeilen_Anz

                For Zeile = 1 To Zeilen_Anz
                    Wert_T = temp_table_VD(Zeile + 2, Spalte_T)
                    Wert_f = temp_table_VD(Zeile + 2, Spalte_f)
                    Wert_E = temp_table_VD(Zeile + 2, Spalte_E)
                    ' Column 1 uses slots 6 and 5 with temperature and frequency, column 2 uses
                    ' slots 1 and 2 with the modulus, so the parameter block above must run first.
                    temp_Prob_Mat_VD(Zeile, 1) = AD_1.Func_2.Prob_xi_MasterE(temp_Prob_Mat_MW_Para(6), Wert_T, temp_Prob_Mat_MW_Para(5), Wert_f)
                    temp_Prob_Mat_VD(Zeile, 2) = AD_1.Func_2.Prob_E_MasterE(temp_Prob_Mat_MW_Para(1), temp_Prob_Mat_MW_Para(2), Wert_E)
                Next

            End If
        End If
        If func_index = 2 Then


            'Einlesen der Verteilungsfunktion; Einlesen der Parameter der Materialdaten fuer Makro Abbruch
            If temp_MDB_Daten_Steif(0, 1) = 1 Or temp_MDB_Daten_Steif(0, 1) = 4 Then

                ' For fatigue data the file name comes from column 5 of the probability table
                ' instead of column 3.
                temp_Fil = temp_MDB_Daten_prob(temp_mat_Nr, 5)
                VA_AWT_ZF_oeffnen(Prog_Projekt_Pfad & "Material" & "\" & temp_MDB_Name & "\" & temp_Fil & ".AZF", temp_table_VD, temp_Error)
                If temp_Error > 0 Then
                    Exit Sub
                End If

                Zeilen_Anz = temp_table_VD(0, 1)

                For Spalte = 1 To temp_table_VD(0, 2)
                    ' The eps_horiz and N_makro columns reuse the T and f index variables.
                    If temp_table_VD(1, Spalte) = "eps_horiz" Then Spalte_T = Spalte
                    If temp_table_VD(1, Spalte) = "N_makro" Then Spalte_f = Spalte
                Next

                ReDim temp_Prob_Mat_VD(Zeilen_Anz, 2)
                temp_Prob_Mat_VD(0, 1) = Zeilen_Anz

                For Zeile = 1 To Zeilen_Anz
                    ' Both values are stored as base-10 logarithms, e.g. 0.0001 becomes -4 and
                    ' 1000000 becomes 6, so non-positive entries give no finite result.
                    temp_Prob_Mat_VD(Zeile, 1) = Log10(temp_table_VD(Zeile + 2, Spalte_T))
                    temp_Prob_Mat_VD(Zeile, 2) = Log10(temp_table_VD(Zeile + 2, Spalte_f))
                Next

            End If

            ReDim temp_Prob_Mat_MW_Para(2)
            ' With a negative column 3, columns 3 and 4 go to slots 1 and 2 unchanged; otherwise
            ' they swap and column 3 is log-transformed, so 1000 and 0.2 give slot 1 = 0.2 and
            ' slot 2 = 3.
            If temp_MDB_Daten_Ermued(temp_mat_Nr, 3) < 0 Then
                temp_Prob_Mat_MW_Para(1) = temp_MDB_Daten_Ermued(temp_mat_Nr, 3)
                temp_Prob_Mat_MW_Para(2) = temp_MDB_Daten_Ermued(temp_mat_Nr, 4)
            Else
                temp_Prob_Mat_MW_Para(2) = Log10(temp_MDB_Daten_Ermued(temp_mat_Nr, 3))
                temp_Prob_Mat_MW_Para(1) = temp_MDB_Daten_Ermued(temp_mat_Nr, 4)
            End If

        End If

    End Sub

#End Region

#Region "Sub RSO_A_AusfallW_einlesen"

    ''' <summary>
    ''' Reads one value per line from the run's _AusfallW.ERG file into temp_Prob_AusfWGes(1..N),
    ''' leaving index 0 at 0.
    ''' </summary>
    Public Shared Sub RSO_A_AusfallW_einlesen(ByVal temp_Dat_Name As String,
                                              ByRef temp_Prob_AusfWGes() As Double,
                                              ByRef temp_Error As Integer)

        Dim Zeilen_Anz As Integer
        Dim Strg(1) As String
        Dim temp_Fil_AusfW As String
        Dim Start_Zl As Integer
        Dim Strg_Char As String
        Dim Zeile As Integer
        Dim i, j As Integer

        temp_Fil_AusfW = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & "_AusfallW.ERG"

        temp_Error = 0
        OpenFileFI(temp_Fil_AusfW, Zeile, Strg, temp_Error)

        If temp_Error > 0 Then Exit Sub

        Zeilen_Anz = Str2Val(Mid(Strg(5), 16, 10))

        ReDim temp_Prob_AusfWGes(Zeilen_Anz)
        ' Data lines start at index 9, one per value, as Start_Zl is raised before each read.
        Start_Zl = 8
        For i = 1 To Zeilen_Anz

            Strg_Char = ""
            Start_Zl = Start_Zl + 1
            j = 1
            ' The scan leaves j one past the first tab, e.g. "3<tab>0.0125" stops with j = 3 and
            ' the read below yields 0.0125.
            Do Until Strg_Char = Chr(9)
                Strg_Char = Mid(Strg(Start_Zl), j, 1)
                j = j + 1
            Loop

            temp_Prob_AusfWGes(i) = Str2Val(Mid(Strg(Start_Zl), j, 30))
        Next

    End Sub

#End Region

#Region "Sub RSO_A_ErmStatus_einlesen"

    ''' <summary>
    ''' Reads one value per level, part and time point from the _ErmStatus.ERG file into a
    ''' three-dimensional array indexed (level, part, time).
    ''' </summary>
    Public Shared Sub RSO_A_ErmStatus_einlesen(ByVal temp_Dat_Name As String,
                                               ByRef temp_Prob_ErmStatus(,,) As Double,
                                               ByVal temp_Prog_Para_RDO_RSO() As Object,
                                               ByRef temp_Error As Integer)


        Dim temp_Fil_AusfW As String
        Dim Start_Zl As Long
        Dim Strg_Char As String
        Dim level_anz As Integer
        Dim Bauteil_Anz As Long, Zeitpunkte_Anz As Integer
        Dim Strg(1) As String
        Dim Zeile_org As Long
        Dim i, j, k As Integer
        Dim Bauteilnr As Long

        temp_Fil_AusfW = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & "_ErmStatus.ERG"

        temp_Error = 0
        OpenFileFI(temp_Fil_AusfW, Zeile_org, Strg, temp_Error)

        If temp_Error > 0 Then Exit Sub

        ' The level count comes from the parameter array at index 6, not from the file, so it must
        ' match the file's layout.
        level_anz = temp_Prog_Para_RDO_RSO(6) 'Anz_Level
        Bauteil_Anz = Str2Val(Mid(Strg(5), 28, 10))
        Zeitpunkte_Anz = Str2Val(Mid(Strg(6), 31, 10))

        ' Index 0 in each dimension is spare, so (0, 1, 0) keeps the part count and (0, 0, 1) the
        ' time-point count.
        ReDim temp_Prob_ErmStatus(level_anz, Bauteil_Anz, Zeitpunkte_Anz)
        temp_Prob_ErmStatus(0, 1, 0) = Bauteil_Anz
        temp_Prob_ErmStatus(0, 0, 1) = Zeitpunkte_Anz
        Start_Zl = 6
        For k = 1 To Zeitpunkte_Anz
            For Bauteilnr = 1 To Bauteil_Anz
                Start_Zl = Start_Zl + 6
                For i = 1 To level_anz
                    Strg_Char = ""
                    Start_Zl = Start_Zl + 1
                    j = 1
                    Do Until Strg_Char = Chr(9)
                        Strg_Char = Mid(Strg(Start_Zl), j, 1)
                        j = j + 1
                    Loop

                    temp_Prob_ErmStatus(i, Bauteilnr, k) = Str2Val(Mid(Strg(Start_Zl), j, 30))
                Next
            Next
        Next

    End Sub

#End Region

#Region "Sub RSO_A_ID_KAufbau_einlesen"

    Public Shared Sub RSO_A_ID_KAufbau_einlesen(ByVal temp_Dat_Name As String,
                                                ByRef temp_Prob_ID_KAufbau(,) As Integer,
                                                ByRef temp_Error As Integer)

        Dim Zeile, Spalte As Long
        Dim Strg(1) As String
        Dim temp_Fil_AusfW As String
        Dim Start_Zl As Long, Start_Sp As Long
        Dim Strg_Char As String
        Dim Bauteil_Anz, ID_Anz As Integer
        Dim i, j As Integer

        temp_Fil_AusfW = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & "_ID_KA.IDD"

        temp_Error = 0
        OpenFileFI(temp_Fil_AusfW, Zeile, Strg, temp_Error)

        If temp_Error > 0 Then Exit Sub

        Bauteil_Anz = Str2Val(Mid(Strg(5), 41, 10))
        ' The header value counts tab-ended fields, and one is added for the last field after the
        ' final tab.
        ID_Anz = Str2Val(Mid(Strg(6), 42, 10)) + 1
        ReDim temp_Prob_ID_KAufbau(Bauteil_Anz, ID_Anz)
        temp_Prob_ID_KAufbau(0, 0) = Bauteil_Anz
        Start_Zl = 9
        For i = 1 To Bauteil_Anz
            Strg_Char = ""
            Start_Zl = Start_Zl + 1
            Start_Sp = 1
            ' The first field of each line is skipped up to and including its tab.
            Do Until Strg_Char = Chr(9)
                Strg_Char = Mid(Strg(Start_Zl), Start_Sp, 1)
                Start_Sp = Start_Sp + 1
            Loop

            For j = 1 To ID_Anz - 1
                Spalte = Start_Sp
                Strg_Char = ""
                Do Until Strg_Char = Chr(9)
                    Strg_Char = Mid(Strg(Start_Zl), Start_Sp, 1)
                    Start_Sp = Start_Sp + 1
                Loop
                ' The length leaves out the tab, e.g. "12<tab>" starting at position 3 ends with
                ' Start_Sp = 6, giving length 2 and the value 12.
                temp_Prob_ID_KAufbau(i, j) = Str2Val(Mid(Strg(Start_Zl), Spalte, Start_Sp - Spalte - 1))
            Next
            ' The last field has no closing tab, so up to ten characters after the final tab are
            ' read.
            temp_Prob_ID_KAufbau(i, ID_Anz) = Str2Val(Mid(Strg(Start_Zl), Start_Sp, 10))
        Next

    End Sub

#End Region


End Class
