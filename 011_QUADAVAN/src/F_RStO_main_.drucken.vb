' Collects the form's pavement-structure inputs into shared module arrays and then prints a
' document from them. AD_RStO_drucken fills ZALDETEC_RStO_KAufbau first, then ZALDETEC_RStO_BZahl
' (and ZALDETEC_RStO_EDTA for mode 2) depending on RStO_Para_M12(0), and hands them to
' AD_RStO_BZahl. It then fills ZALDETEC_RStO_MinDicke and calls Dok_Print_RStO, which runs last,
' after every array is filled. Any missing required input jumps to a single warning and skips
' printing, but arrays already filled by then keep their new values.
Imports AD_0.Mod_1
Imports AD_0.Mod_4
Imports AD_0.Func_2
Imports QUADAVAN.AD_Sub

Partial Public Class F_RStO_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking the preview picture redraws the structure view, passing mode 2 and this form.
    ''' </summary>
    Private Sub RStO_PicBox_Vorschau_Click(sender As Object, e As EventArgs) Handles RStO_PicBox_Vorschau.Click
        Call AD_RStO_Ber.AD_RStO_KAufbau_darstellen(2, Me)
    End Sub

    Public Sub AD_RStO_drucken()
        Dim i As Integer
        Dim j As Integer
        Dim d As Double
        Dim k As Object
        Dim strTest3 As String

        ' The ReDim clears the array; slots 1 to 4 are filled below and slot 0 stays unset.
        ReDim ZALDETEC_RStO_KAufbau(4)

        ' With no selection SelectedIndex is -1, so i becomes 0 and the warning is shown; the
        ' first item is stored as 1.
        i = RSTO_Combo_Auswahl_BW.SelectedIndex + 1
        If i <= 0 Then
            GoTo lbl_Warnung
        Else
            ZALDETEC_RStO_KAufbau(1) = i
        End If

        i = RSTO_Combo_Auswahl_BK.SelectedIndex + 1
        If i <= 0 Then
            GoTo lbl_Warnung
        Else
            ZALDETEC_RStO_KAufbau(2) = i
        End If

        i = RSTO_Combo_Auswahl_wKS.SelectedIndex + 1
        If i <= 0 Then
            GoTo lbl_Warnung
        Else
            ZALDETEC_RStO_KAufbau(3) = i
        End If

        ' The thickness is stored times ten as an Integer, so a parsed 12.5 becomes 125; zero,
        ' negative or unparsable values lead to the warning.
        j = Str2Val(RSTO_txt_Dicke_Oberbau.Text) * 10
        If j <= 0 Then
            GoTo lbl_Warnung
        Else
            ZALDETEC_RStO_KAufbau(4) = j
        End If

        ' When no calculation mode is set, the method returns without printing and without a
        ' warning.
        If RStO_Para_M12(0) = 0 Then Exit Sub

        Select Case CInt(RStO_Para_M12(0))
            Case 1 'wenn es RStO Berechnung ist
                ZALDETEC_RStO_BZahl(0) = 1
                ' With variable traffic data, the per-value fields are marked "variabel" and
                ' fields 7 and 8 are emptied instead of being read from the text boxes.
                If Prog_DTV_variabel(0, 0) > 0 Then
                    ZALDETEC_RStO_BZahl(1) = "variabel"
                    ZALDETEC_RStO_BZahl(2) = "variabel"
                    ZALDETEC_RStO_BZahl(3) = "variabel"
                    ZALDETEC_RStO_BZahl(4) = "variabel"
                    ZALDETEC_RStO_BZahl(5) = "variabel"
                    ZALDETEC_RStO_BZahl(6) = "variabel"
                    ZALDETEC_RStO_BZahl(7) = vbNullString
                    ZALDETEC_RStO_BZahl(8) = vbNullString
                Else
                    ' Text is converted implicitly through the Integer i and Double d, so text
                    ' that is not numeric raises a conversion exception instead of reaching the
                    ' warning.
                    i = TextBox_DTVSV.Text
                    ZALDETEC_RStO_BZahl(1) = i
                    d = TextBox_fA.Text
                    ZALDETEC_RStO_BZahl(2) = d
                    d = TextBox_qbm.Text
                    ZALDETEC_RStO_BZahl(3) = d
                    d = TextBox_f1.Text
                    ZALDETEC_RStO_BZahl(4) = d
                    d = TextBox_f2.Text
                    ZALDETEC_RStO_BZahl(5) = d
                    d = TextBox_f3.Text
                    ZALDETEC_RStO_BZahl(6) = d
                    d = TextBox_fz.Text
                    ZALDETEC_RStO_BZahl(7) = d
                    i = Prog_Para_VB(7)
                    ZALDETEC_RStO_BZahl(8) = i
                End If
                i = Num_ND.Text
                ZALDETEC_RStO_BZahl(9) = i
                ZALDETEC_RStO_BZahl(10) = Main_txt_ErgB.Text
                strTest3 = Main_txt_ErgBk.Text
                ZALDETEC_RStO_BZahl(11) = strTest3
                ZALDETEC_RStO_BZahl(12) = Str2Val(TextBox_JdVerkF.Text)

                Call AD_RStO_BZahl.AD_RStO_BZahl_M12(ZALDETEC_RStO_BZahl, ZALDETEC_BZahl)

            Case 2 'wenn es RDO Berechnung ist

                ' The button colour marks the chosen source; if both are green, 22 wins because it
                ' is checked second, and if neither is, field 0 keeps its earlier value.
                If RStO_Button_DTA_manuell.BackColor = Color.LightGreen Then
                    ZALDETEC_RStO_BZahl(0) = 21
                End If
                If RStO_Button_DTA_ALK.BackColor = Color.LightGreen Then
                    ZALDETEC_RStO_BZahl(0) = 22
                    i = RStO_txt_DTVSV_DTA.Text
                    ZALDETEC_RStO_BZahl(1) = i
                    d = RStO_txt_fA_DTA.Text
                    ZALDETEC_RStO_BZahl(2) = d
                    strTest3 = RStO_ComboBox_EDTA_ALK.SelectedItem
                    ZALDETEC_RStO_BZahl(3) = strTest3
                End If

                ' Column 0 of the grid is skipped, so three columns give i = 2, an array of (2, 4)
                ' and a loop over k = 1 and 2; grid rows 0 to 3 map to fields 1 to 4.
                i = RStO_DataGrid_EDTA.ColumnCount - 1
                ReDim ZALDETEC_RStO_EDTA(i, 4)

                ZALDETEC_RStO_EDTA(0, 0) = i
                For k = 1 To ZALDETEC_RStO_EDTA(0, 0)
                    j = RStO_DataGrid_EDTA.Rows(0).Cells.Item(k).Value
                    ZALDETEC_RStO_EDTA(k, 1) = j

                    d = RStO_DataGrid_EDTA.Rows(1).Cells.Item(k).Value
                    ZALDETEC_RStO_EDTA(k, 2) = d

                    d = RStO_DataGrid_EDTA.Rows(2).Cells.Item(k).Value
                    ZALDETEC_RStO_EDTA(k, 3) = d

                    d = RStO_DataGrid_EDTA.Rows(3).Cells.Item(k).Value
                    ZALDETEC_RStO_EDTA(k, 4) = d

                    ' Element (0, 1) starts at its default after the ReDim and sums the row-3
                    ' values of all columns.
                    ZALDETEC_RStO_EDTA(0, 1) = ZALDETEC_RStO_EDTA(0, 1) + ZALDETEC_RStO_EDTA(k, 4)
                Next

                d = RStO_TextBox_f1_M22.Text
                ZALDETEC_RStO_BZahl(4) = d
                d = RStO_TextBox_f2_M22.Text
                ZALDETEC_RStO_BZahl(5) = d
                d = RStO_TextBox_f3_M22.Text
                ZALDETEC_RStO_BZahl(6) = d
                d = RStO_TextBox_fz_M22.Text
                ZALDETEC_RStO_BZahl(7) = d
                i = Prog_Para_VB(7)
                ZALDETEC_RStO_BZahl(8) = i
                i = RStO_TextBox_ND_M22.Text
                ZALDETEC_RStO_BZahl(9) = i
                d = RStO_TextBox_BZahl_M22.Text
                ' "N0" rounds to a whole number with thousands separators of the current culture,
                ' for example 1234567.8 becomes "1,234,568" in an English culture.
                ZALDETEC_RStO_BZahl(10) = d.ToString("N0")
                strTest3 = RStO_TextBox_BK_M22.Text
                ZALDETEC_RStO_BZahl(11) = strTest3
                ZALDETEC_RStO_BZahl(12) = RStO_txt_JdVF_M22.Text

                Call AD_RStO_BZahl.AD_RStO_BZahl_M22(ZALDETEC_RStO_BZahl, ZALDETEC_RStO_EDTA, ZALDETEC_BZahl)
        End Select

        'Mindestdicke nach KUV
        strTest3 = vbNullString

        strTest3 = RStO_Combo_BKL.SelectedItem
        ' An empty selection gives Nothing, which compares equal to vbNullString, so this check
        ' covers both Nothing and an empty string.
        If strTest3 = vbNullString Then GoTo lbl_Warnung
        ZALDETEC_RStO_MinDicke(1) = strTest3

        strTest3 = RStO_Combo_FEK.SelectedItem
        If strTest3 = vbNullString Then GoTo lbl_Warnung
        ZALDETEC_RStO_MinDicke(2) = strTest3

        i = Str2Val(RStO_txt_ADicke.Text)
        If i = 0 Then GoTo lbl_Warnung
        ZALDETEC_RStO_MinDicke(3) = i

        If RStO_Combo_FZone.SelectedIndex = -1 Then GoTo lbl_Warnung
        strTest3 = RStO_Combo_FZone.SelectedItem
        ZALDETEC_RStO_MinDicke(4) = strTest3

        ' The value text boxes are not checked for zero, unlike the thickness fields above and
        ' below.
        i = RStO_txt_FZone_Wert.Text
        ZALDETEC_RStO_MinDicke(5) = i

        If RStO_Combo_KlimaU.SelectedIndex = -1 Then GoTo lbl_Warnung
        strTest3 = RStO_Combo_KlimaU.SelectedItem
        ZALDETEC_RStO_MinDicke(6) = strTest3

        i = RStO_txt_KlimaU_Wert.Text
        ZALDETEC_RStO_MinDicke(7) = i

        If RStO_Combo_Wasser.SelectedIndex = -1 Then GoTo lbl_Warnung
        strTest3 = RStO_Combo_Wasser.SelectedItem
        ZALDETEC_RStO_MinDicke(8) = strTest3

        i = RStO_txt_Wasser_Wert.Text
        ZALDETEC_RStO_MinDicke(9) = i

        If RStO_Combo_Grad.SelectedIndex = -1 Then GoTo lbl_Warnung
        strTest3 = RStO_Combo_Grad.SelectedItem
        ZALDETEC_RStO_MinDicke(10) = strTest3

        i = RStO_txt_Grad_Wert.Text
        ZALDETEC_RStO_MinDicke(11) = i

        If RStO_Combo_Rand.SelectedIndex = -1 Then GoTo lbl_Warnung
        strTest3 = RStO_Combo_Rand.SelectedItem
        ZALDETEC_RStO_MinDicke(12) = strTest3

        i = RStO_txt_Rand_Wert.Text
        ZALDETEC_RStO_MinDicke(13) = i

        i = RStO_txt_MinDicke_FSO.Text
        If i = 0 Then GoTo lbl_Warnung
        ZALDETEC_RStO_MinDicke(14) = i

        Call AD_Print.P_Dok_Print.Dok_Print_RStO()
        ' Exit Sub keeps a successful print from falling through to the warning label.
        Exit Sub

        ' Warnung ohne alle Datem
lbl_Warnung:
        MessageBox.Show("Unvollständige Eingabedaten!")
    End Sub
End Class
