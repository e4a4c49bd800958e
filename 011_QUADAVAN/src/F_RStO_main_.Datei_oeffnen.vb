Imports AD_0

Partial Public Class F_RStO_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens an RStO file (RStO\name\name.RST): the choice from the list of RStO files, then the
    ''' inputs of both methods, the minimum thickness and the build-up back into the pages (the
    ''' counterpart of AD_RStO_Eingabewerte_abfragen).
    ''' </summary>
    Sub AD_RStO_Datei_oeffnen()
        ' These arrays hold the file's values in the same 1-based layout that
        ' AD_RStO_Eingabewerte_abfragen writes, so entry n here goes back to the control it was
        ' read from there.
        Dim Dat(1, 2) As Object
        Dim M12(12) As Object
        Dim M22(13) As Object
        Dim EDTA(1, 4) As Object
        Dim MinD(14) As Object
        Dim KA(4) As Object
        Dim Fehler As Integer = 0
        Dim F_Auswahl As New F_RStO_Datei_oeffnen_

        AD_DatVerw.AD_RStO_DV.RStO_Uebersicht(Dat)
        F_Auswahl.ComboBox1.Items.Clear()
        ' Dat(0, 0) is the number of saved RStO files, and Dat(i, 1) is the name shown for file i.
        For i = 1 To Dat(0, 0)
            F_Auswahl.ComboBox1.Items.Add(Dat(i, 1))
        Next
        ' The picker sets 1 only when an entry is selected, so closing it any other way leaves 0
        ' and ends the method with the pages unchanged.
        Prog_Abfrage = 0
        F_Auswahl.ShowDialog()
        If Prog_Abfrage <> 1 Then Exit Sub
        Dim temp_Name As String = CType(F_Auswahl.ComboBox1.SelectedItem, String)
        F_Auswahl.Close()

        AD_DatVerw.AD_RStO_DV.RStO_txt_oeffnen(temp_Name, M12, M22, EDTA, MinD, KA, Fehler)
        ' The error stops the method before AD_RStO_GUI_loeschen, so a failed read keeps the
        ' current pages as they were.
        If Fehler > 0 Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(201, Prog_SPN_index)
            Exit Sub
        End If

        AD_RStO_GUI_loeschen()

        '--- Methode 1
        If M12(1) = -1 Then
            ' -1 is the marker written in variable mode. Selecting index 1 raises
            ' SelectedIndexChanged, which empties and disables the fixed-value boxes, qbm
            ' included.
            ComboBox_Faktoren.SelectedIndex = 1
            AD_DatVerw.AD_RStO_DV.RStO_txt_DTV_variabel_öffnen(temp_Name, Prog_DTV_variabel, Fehler)
        Else
            ComboBox_Faktoren.SelectedIndex = 0
            ' A count of 0 means there is no yearly table.
            Prog_DTV_variabel(0, 0) = 0
            TextBox_DTVSV.Text = M12(1)
            TextBox_fA.Text = M12(2)
            TextBox_f1.Text = M12(4)
            TextBox_f2.Text = M12(5)
            TextBox_f3.Text = M12(6)
            TextBox_fz.Text = M12(7)
            Prog_Para_VB(7) = M12(8)
        End If
        ' qbm is filled only after the mode has been switched, because the variable-mode handler
        ' would otherwise clear it again.
        TextBox_qbm.Text = M12(3)
        TextBox_JdVerkF.Text = If(M12(12) <> Nothing, CStr(M12(12)), Nothing)
        If M12(9) > 0 Then Num_ND.Value = M12(9)
        If M12(1) = -1 And Fehler = 0 Then
            ' This sets the grid's row count from Num_ND and the year column from TextBox_JdVerkF,
            ' so it has to run after both are filled above.
            AD_DataGrid_B_Jahre_anpassen()
            ' The loop is bounded by the grid, so a stored table longer than the service life is
            ' cut. The column mapping matches AD_RStO_variable_Faktoren_abfragen.
            For i = 1 To Math.Min(CInt(Prog_DTV_variabel(0, 0)), DataGrid_B.RowCount)
                DataGrid_B.Rows(i - 1).Cells(2).Value = Prog_DTV_variabel(i, 1)
                DataGrid_B.Rows(i - 1).Cells(3).Value = Prog_DTV_variabel(i, 2)
                DataGrid_B.Rows(i - 1).Cells(6).Value = Prog_DTV_variabel(i, 3)
                DataGrid_B.Rows(i - 1).Cells(7).Value = Prog_DTV_variabel(i, 4)
                DataGrid_B.Rows(i - 1).Cells(8).Value = Prog_DTV_variabel(i, 5)
                DataGrid_B.Rows(i - 1).Cells(5).Value = Prog_DTV_variabel(i, 6)
            Next
        End If
        ' B is shown only when it is positive, with group separators and no decimals.
        If Str2Val(M12(10)) > 0 Then Main_txt_ErgB.Text = CDbl(M12(10)).ToString("N0")
        Main_txt_ErgBk.Text = Trim(CStr(M12(11)))

        '--- Methode 2
        If M22(1) = 1 Then
            ' Only the manual method changes the buttons. Saving picks method 1 from the green
            ' manual button, so a stored 2 leaves the colours as they were after clearing.
            RStO_Button_DTA_manuell.BackColor = Color.LightGreen
            RStO_Button_DTA_ALK.BackColor = Color.Gainsboro
            RStO_Panel_EDTA_Manuell.Visible = True
            RStO_Panel_EDTA_ALK.Visible = False
        End If
        RStO_txt_DTVSV_DTA.Text = M22(2)
        If Trim(CStr(M22(3))) <> "" Then RStO_ComboBox_EDTA_ALK.SelectedItem = Trim(CStr(M22(3)))
        RStO_txt_fA_DTA.Text = M22(4)
        ' EDTA(0, 0) is the number of columns. Grid rows 1 to 3 get entries 2 to 4 of each column.
        If EDTA(0, 0) > 0 Then
            RStO_Num_LK.Value = EDTA(0, 0)
            AD_RStO_BZahl_M22_Anz_LK()
            For Spalte = 1 To EDTA(0, 0)
                RStO_DataGrid_EDTA.Rows(1).Cells(Spalte).Value = EDTA(Spalte, 2)
                RStO_DataGrid_EDTA.Rows(2).Cells(Spalte).Value = EDTA(Spalte, 3)
                RStO_DataGrid_EDTA.Rows(3).Cells(Spalte).Value = EDTA(Spalte, 4)
            Next
        End If
        RStO_TextBox_f1_M22.Text = M22(5)
        RStO_TextBox_f2_M22.Text = M22(6)
        RStO_TextBox_f3_M22.Text = M22(7)
        RStO_TextBox_fz_M22.Text = M22(8)
        RStO_TextBox_ND_M22.Text = M22(10)
        RStO_TextBox_BZahl_M22.Text = M22(11)
        RStO_TextBox_BK_M22.Text = M22(12)
        RStO_txt_JdVF_M22.Text = M22(13)

        '--- Mindestdicke des frostsicheren Oberbaus
        RStO_Combo_BKL.SelectedItem = Trim(CStr(MinD(1)))
        RStO_Combo_FEK.SelectedItem = Trim(CStr(MinD(2)))
        ' Each selection raises that combo's handler, which refills the matching addition value
        ' and recalculates the minimum thickness. That is why entries 5, 7, 9, 11 and 13 are not
        ' read back.
        RStO_Combo_FZone.SelectedItem = Trim(CStr(MinD(4)))
        RStO_Combo_KlimaU.SelectedItem = Trim(CStr(MinD(6)))
        RStO_Combo_Wasser.SelectedItem = Trim(CStr(MinD(8)))
        RStO_Combo_Grad.SelectedItem = Trim(CStr(MinD(10)))
        RStO_Combo_Rand.SelectedItem = Trim(CStr(MinD(12)))
        ' This is set after the combos, so the stored minimum thickness replaces the one just
        ' recalculated.
        RStO_txt_MinDicke_FSO.Text = MinD(14)

        '--- Konstruktionsaufbau
        RSTO_Combo_Auswahl_BW.SelectedItem = Trim(CStr(KA(1)))
        RSTO_Combo_Auswahl_BK.SelectedItem = Trim(CStr(KA(2)))
        RSTO_Combo_Auswahl_wKS.SelectedItem = Trim(CStr(KA(3)))
        RSTO_txt_Dicke_Oberbau.Text = KA(4)

        ' RStO_Name becomes the old name that save-as copies from.
        RStO_Name = temp_Name
        RStO_Para_M12 = M12
        RStO_Para_M22 = M22
        RStO_EDTA = EDTA
        RStO_MinDicke = MinD
        RStO_KAufbau = KA
        Main_txt_Proj_akt.Text = RStO_Name
        ' The check flags are set only for results that are present.
        If Main_txt_ErgB.Text <> "" Then Prog_RDO_Pruef(1) = 1
        If RStO_txt_MinDicke_FSO.Text <> "" Then Prog_RDO_Pruef(2) = 1
        AD_RStO_GUI_Ansicht(1)
    End Sub

    ''' <summary>
    ''' Load number B by method 1 (RStO 12, from DTV(SV) values): fixed factors or the yearly table,
    ''' one row per year of the service life, the sum B and the load class.
    ''' </summary>
    Public Sub AD_RStO_BZahl_M1_Ber()
        ' Para uses the same entry numbers as RStO_Para_M12.
        Dim Para(12) As Object
        Dim BZahl(1, 1) As Object
        Dim B As Double
        Dim BK As String = ""

        ' In variable mode the values come from the yearly grid, and Para(1) to Para(7) stay
        ' empty.
        If ComboBox_Faktoren.SelectedIndex = 1 Then
            AD_RStO_variable_Faktoren_abfragen(Prog_DTV_variabel)
        Else
            ReDim Prog_DTV_variabel(1, 6)
            Prog_DTV_variabel(0, 0) = 0
            Para(1) = Str2Val(TextBox_DTVSV.Text)
            Para(2) = Str2Val(TextBox_fA.Text)
            Para(4) = Str2Val(TextBox_f1.Text)
            Para(5) = Str2Val(TextBox_f2.Text)
            Para(6) = Str2Val(TextBox_f3.Text)
            Para(7) = Str2Val(TextBox_fz.Text)
        End If
        Para(3) = Str2Val(TextBox_qbm.Text)
        Para(9) = Num_ND.Value
        Para(12) = Str2Val(TextBox_JdVerkF.Text)

        ' BZahl(0, 0) receives the sum B. Row i receives year i's eleven values in entries 1 to
        ' 11.
        AD_RStO_BZahl_M12(Para, BZahl)

        AD_DataGrid_B_Jahre_anpassen()
        ' The loop is bounded by both the service life and the rows returned. Column j - 1 gets
        ' entry j, so grid column 0 is overwritten too.
        For i = 1 To Math.Min(CInt(Num_ND.Value), BZahl.GetUpperBound(0))
            For j = 1 To 11
                DataGrid_B.Rows(i - 1).Cells(j - 1).Value = BZahl(i, j)
            Next
        Next

        B = Str2Val(BZahl(0, 0))
        Main_txt_ErgB.Text = B.ToString("N0")
        AD_RStO_BK(B, BK)
        Main_txt_ErgBk.Text = BK
        ' Selecting the load class also raises RStO_Combo_BKL's handler, which recalculates the
        ' minimum thickness.
        RStO_Combo_BKL.SelectedItem = BK
        RSTO_Combo_Auswahl_BK.SelectedItem = BK
        Prog_RDO_Pruef(1) = 1
        AD_RStO_GUI_Ansicht(-1)
    End Sub

End Class
