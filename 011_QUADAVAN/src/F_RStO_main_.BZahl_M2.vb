' Code-behind for one input page of the form: it collects traffic and factor values, fills the
' four-row EDTA grid and turns it into a BZahl and a BK class. Values come either from a table
' selected in RStO_ComboBox_EDTA_ALK (AD_RStO_BZahl_M22_Anz_LK_ALK) or from a grid sized by
' RStO_Num_LK for manual entry (AD_RStO_BZahl_M22_Anz_LK). Helper dialogs return values through
' the shared Prog_Abfrage flag and numbered Prog_Para_VB slots. AD_RStO_BZahl_M2_Ber then reads
' the grid back, passes it to AD_RStO_BZahl_M22 and spreads the result over several result boxes
' and combos.
Imports AD_0

Partial Public Class F_RStO_main_
    Inherits System.Windows.Forms.Form

    Private Sub RStO_Button_MDuebernehmen_Click(sender As Object, e As EventArgs) Handles RStO_Button_MDuebernehmen.Click

        ' Takes the minimum thickness shown in RStO_txt_MinDicke_FSO over as the structure
        ' thickness and sets the shared flags before the structure is redrawn.
        Me.RSTO_txt_Dicke_Oberbau.Text = Me.RStO_txt_MinDicke_FSO.Text
        RStO_MinDicke(0) = 1
        Me.RSTO_Label_MinDicke_Kriterium.Text = "(Frostsicherheit)"
        Prog_RDO_Pruef(2) = 1
        Call AD_RStO_KAufbau_darstellen(1, Me)
        Call AD_RStO_GUI_Ansicht(3)

    End Sub

    Private Sub RSTO_Combo_Auswahl_BW_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RSTO_Combo_Auswahl_BW.SelectedIndexChanged

        ' AD_RStO_wKS_setzen runs before the redraw, so the redraw sees whatever it changes on the
        ' form.
        Call AD_RStO_wKS_setzen(Me)
        Call AD_RStO_KAufbau_darstellen(1, Me)
        Call AD_RStO_GUI_Ansicht(-1)

    End Sub

    Private Sub RSTO_Combo_Auswahl_wKS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RSTO_Combo_Auswahl_wKS.SelectedIndexChanged
        Call AD_RStO_KAufbau_darstellen(1, Me)
        Call AD_RStO_GUI_Ansicht(-1)
    End Sub

    Private Sub RSTO_Combo_Auswahl_BK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RSTO_Combo_Auswahl_BK.SelectedIndexChanged
        Call AD_RStO_KAufbau_darstellen(1, Me)
        Call AD_RStO_GUI_Ansicht(-1)
    End Sub

    Private Sub RStO_Button_DTA_manuell_Click(sender As Object, e As EventArgs) Handles RStO_Button_DTA_manuell.Click
        ' The two buttons switch between the table panel and the manual panel; the green button
        ' marks the mode that is active.
        Me.RStO_Panel_EDTA_ALK.Visible = False
        Me.RStO_Panel_EDTA_Manuell.Visible = True

        Me.RStO_Button_DTA_ALK.BackColor = Color.Gainsboro
        Me.RStO_Button_DTA_manuell.BackColor = Color.LightGreen
    End Sub

    Private Sub RStO_Button_DTA_ALK_Click(sender As Object, e As EventArgs) Handles RStO_Button_DTA_ALK.Click
        Me.RStO_Panel_EDTA_ALK.Visible = True
        Me.RStO_Panel_EDTA_Manuell.Visible = False

        Me.RStO_Button_DTA_ALK.BackColor = Color.LightGreen
        Me.RStO_Button_DTA_manuell.BackColor = Color.Gainsboro
    End Sub

    Private Sub RStO_Button_EDTA_DTV_Click(sender As Object, e As EventArgs) Handles RStO_Button_EDTA_DTV.Click

        Dim Objekt As New F_RStO_DTV_

        ' Reset first so that only a dialog that sets Prog_Abfrage to 1 during this call causes a
        ' copy; a 1 left over from an earlier dialog would otherwise copy a stale slot.
        Prog_Abfrage = 0
        Objekt.ShowDialog()

        If Prog_Abfrage = 1 Then
            Me.RStO_txt_DTVSV_DTA.Text = Prog_Para_VB(1)
        End If
        ' Runs even when the dialog was cancelled, so the grid always matches the current text
        ' boxes.
        Call AD_RStO_BZahl_M22_Anz_LK_ALK()

    End Sub

    Public Sub AD_RStO_BZahl_M22_Anz_LK_ALK()

        ' SelectedIndex is -1 with no selection, which gives Variante 0 and an early exit;
        ' otherwise Variante is the 1-based first index into H_ALK.
        Dim Variante As Integer = Me.RStO_ComboBox_EDTA_ALK.SelectedIndex + 1
        If Variante = 0 Then Exit Sub

        ' DTA
        Dim ND As Long = 0
        ' VB string comparison treats Nothing and "" as equal, so an empty box also exits here.
        If Me.RStO_txt_DTVSV_DTA.Text = Nothing Then Exit Sub
        ' Implicit conversion from text; text that is not a number throws instead of exiting.
        ND = Me.RStO_txt_DTVSV_DTA.Text

        ' fA
        Dim fA As Double
        If Not Me.RStO_txt_fA_DTA.Text = Nothing Then
            fA = Me.RStO_txt_fA_DTA.Text
            ' A zero fA would give zero in every DTA and EDTA cell, so the grid is left as it is.
            If fA = 0 Then Exit Sub
        Else
            Exit Sub
        End If

        ' Element 0 of the selected H_ALK entry holds the count of columns that follow.
        Dim AnzLK As Integer = H_ALK(Variante, 0, 1)

        Me.RStO_DataGrid_EDTA.RowCount = 4
        ' Column 0 holds the row labels, so the grid needs one column more than AnzLK.
        Me.RStO_DataGrid_EDTA.ColumnCount = AnzLK + 1

        ' Spalten- & Zeilenbezeichnung:
        Me.RStO_DataGrid_EDTA.Columns(0).Width = 50
        Me.RStO_DataGrid_EDTA.Rows(0).Cells(0).Value = "LK"
        Me.RStO_DataGrid_EDTA.Rows(0).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(0).Cells(0).Style.BackColor = Color.LightGray

        Me.RStO_DataGrid_EDTA.Rows(1).Cells(0).Value = "AL [t]"
        Me.RStO_DataGrid_EDTA.Rows(1).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(1).Cells(0).Style.BackColor = Color.LightGray

        Me.RStO_DataGrid_EDTA.Rows(2).Cells(0).Value = "DTA"
        Me.RStO_DataGrid_EDTA.Rows(2).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(2).Cells(0).Style.BackColor = Color.LightGray

        Me.RStO_DataGrid_EDTA.Rows(3).Cells(0).Value = "EDTA"
        Me.RStO_DataGrid_EDTA.Rows(3).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(3).Cells(0).Style.BackColor = Color.LightGray

        Dim DTA As Double
        Dim EDTA As Double

        For i As Integer = 1 To AnzLK
            Me.RStO_DataGrid_EDTA.Columns(i).Width = 60
            Me.RStO_DataGrid_EDTA.Rows(0).Cells(i).Value = i
            Me.RStO_DataGrid_EDTA.Rows(0).Cells(i).ReadOnly = True
            Me.RStO_DataGrid_EDTA.Rows(0).Cells(i).Style.BackColor = Color.LightGray

            Me.RStO_DataGrid_EDTA.Rows(1).Cells(i).Value = H_ALK(Variante, i, 1)

            ' With ND of zero or less the DTA and EDTA cells are cleared rather than filled with
            ' zeros.
            If ND > 0 Then
                ' DTA:
                DTA = Math.Round(H_ALK(Variante, i, 2) * ND * fA, 3)
                Me.RStO_DataGrid_EDTA.Rows(2).Cells(i).Value = DTA

                ' EDTA:
                EDTA = Math.Round((H_ALK(Variante, i, 1) / 10) ^ 4 * DTA, 3)
                Me.RStO_DataGrid_EDTA.Rows(3).Cells(i).Value = EDTA

            Else
                Me.RStO_DataGrid_EDTA.Rows(2).Cells(i).Value = Nothing
                Me.RStO_DataGrid_EDTA.Rows(3).Cells(i).Value = Nothing
            End If
        Next

    End Sub

    Private Sub RStO_ComboBox_EDTA_ALK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_ComboBox_EDTA_ALK.SelectedIndexChanged
        Call AD_RStO_BZahl_M22_Anz_LK_ALK()
    End Sub

    Private Sub RStO_Button_EDTA_fA_Click(sender As Object, e As EventArgs) Handles RStO_Button_EDTA_fA.Click

        Dim Objekt As New F_RStO_fA_

        Prog_Abfrage = 0
        Objekt.ShowDialog()

        If Prog_Abfrage = 1 Then
            ' A returned 0 is ignored because a zero fA makes the grid builder exit.
            If Prog_Para_VB(2) <> 0 Then
                Me.RStO_txt_fA_DTA.Text = Prog_Para_VB(2)
            End If
        End If
        Call AD_RStO_BZahl_M22_Anz_LK_ALK()

    End Sub

    Private Sub RStO_Button_f1_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_f1_M22.Click

        Dim Objekt As New F_RStO_f1_

        Prog_Abfrage = 0
        Objekt.ShowDialog()

        ' Each dialog has its own Prog_Para_VB slot: 1 DTV, 2 fA, 3 f1, 4 f2, 5 f3 and 6 fz.
        If Prog_Abfrage = 1 Then
            Me.RStO_TextBox_f1_M22.Text = Prog_Para_VB(3)
        End If

    End Sub

    Private Sub RStO_Button_f2_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_f2_M22.Click

        Dim Objekt As New F_RStO_f2_

        Prog_Abfrage = 0
        Objekt.ShowDialog()

        If Prog_Abfrage = 1 Then
            Me.RStO_TextBox_f2_M22.Text = Prog_Para_VB(4)
        End If

    End Sub

    Private Sub RStO_Button_f3_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_f3_M22.Click

        Dim Objekt As New F_RStO_f3_

        Prog_Abfrage = 0
        Objekt.ShowDialog()

        If Prog_Abfrage = 1 Then
            Me.RStO_TextBox_f3_M22.Text = Prog_Para_VB(5)
        End If

    End Sub

    Private Sub RStO_Button_fz_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_fz_M22.Click

        Dim Objekt As New F_RStO_p_

        Prog_Abfrage = 0
        Objekt.ShowDialog()

        If Prog_Abfrage = 1 Then
            Me.RStO_TextBox_fz_M22.Text = Prog_Para_VB(6)
        End If

    End Sub

    Private Sub RStO_Button_ber_M22_Click(sender As Object, e As EventArgs) Handles RStO_Button_ber_M22.Click

        Call AD_RStO_BZahl_M2_Ber()

    End Sub

    Public Sub AD_RStO_BZahl_M2_Ber()

        Dim BZahl As Double

        Dim ALK(1, 3) As Object

        ' Only slots 4 to 7 and 9 are filled; the other slots stay Nothing when the array is
        ' passed on.
        Dim Para(9) As Object
        ' 4: f1
        Para(4) = Str2Val(Me.RStO_TextBox_f1_M22.Text)
        ' 5: f2
        Para(5) = Str2Val(Me.RStO_TextBox_f2_M22.Text)
        ' 6: f3
        Para(6) = Str2Val(Me.RStO_TextBox_f3_M22.Text)
        ' 7: fz
        Para(7) = Str2Val(Me.RStO_TextBox_fz_M22.Text)
        ' 9: ND
        Dim ND As Double = Str2Val(Me.RStO_TextBox_ND_M22.Text)
        Para(9) = ND

        ' AnzLK:
        Dim AnzLK As Integer = Me.RStO_DataGrid_EDTA.ColumnCount - 1

        ' After AD_RStO_BZahl_M22 returns, err(0, 0) is read as the BZahl.
        Dim err(1, 1) As Object

        ' With only the label column there is nothing to compute, and only the view is refreshed.
        If AnzLK >= 1 Then
            ' ReDim without Preserve replaces the earlier array; row 0 holds the EDTA sum in
            ' ALK(0, 1), and rows 1 to AnzLK hold one column each.
            ReDim ALK(AnzLK, 4)

            ' ALK aufbauen aus DataGrid:

            For i As Integer = 1 To AnzLK
                ALK(i, 1) = i
                ' Values are read back from the grid, so DTA values typed in by hand are used as
                ' they stand.
                ALK(i, 2) = Str2Val(Me.RStO_DataGrid_EDTA.Rows(1).Cells(i).Value)
                ALK(i, 3) = Str2Val(Me.RStO_DataGrid_EDTA.Rows(2).Cells(i).Value)
                ' Same formula as in AD_RStO_BZahl_M22_Anz_LK_ALK; it is written back so row 3
                ' also matches DTA values that were edited by hand.
                ALK(i, 4) = Math.Round(ALK(i, 3) * (ALK(i, 2) / 10) ^ 4, 3)
                Me.RStO_DataGrid_EDTA.Rows(3).Cells(i).Value = ALK(i, 4)
                ' ALK(0, 1) starts as Nothing, which late-bound addition treats as zero.
                ALK(0, 1) += ALK(i, 4)
            Next

            Call AD_RStO_BZahl_M22(Para, ALK, err)

            ' Ergebnisse:

            BZahl = err(0, 0)
            ' "N0" rounds to a whole number with group separators in the current culture, e.g.
            ' 1234567.6 shows as 1,234,568 in en-US.
            Me.RStO_TextBox_BZahl_M22.Text = BZahl.ToString("N0")
            Me.Main_txt_ErgB.Text = BZahl.ToString("N0")

            ' BK:
            Dim BK As String = ""
            Call AD_RStO_BK(BZahl, BK)
            Me.Main_txt_ErgBk.Text = BK
            Me.RStO_TextBox_BK_M22.Text = BK
            Me.RStO_Combo_BKL.SelectedItem = BK
            ' If BK is an item of this combo and differs from the current one, its
            ' SelectedIndexChanged handler above runs and redraws the structure.
            Me.RSTO_Combo_Auswahl_BK.SelectedItem = BK

            Prog_RDO_Pruef(1) = 1
        End If

        Call AD_RStO_GUI_Ansicht(-1)

    End Sub

    Private Sub RStO_Num_LK_ValueChanged(sender As Object, e As EventArgs) Handles RStO_Num_LK.ValueChanged
        Call AD_RStO_BZahl_M22_Anz_LK()
    End Sub

    ''' <summary>
    ''' Builds the grid for manual entry: only the label column and the header row are made
    ''' read-only, so rows 1 to 3 stay editable.
    ''' </summary>
    Public Sub AD_RStO_BZahl_M22_Anz_LK()

        Dim AnzLK As Integer = Convert.ToInt32(Me.RStO_Num_LK.Value)

        Me.RStO_DataGrid_EDTA.RowCount = 4
        ' When the column count changes, columns that remain keep their values and the removed
        ' columns drop theirs.
        Me.RStO_DataGrid_EDTA.ColumnCount = AnzLK + 1

        ' Spalten- & Zeilenbezeichnung:

        Me.RStO_DataGrid_EDTA.Columns(0).Width = 50
        Me.RStO_DataGrid_EDTA.Rows(0).Cells(0).Value = "LK"
        Me.RStO_DataGrid_EDTA.Rows(0).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(0).Cells(0).Style.BackColor = Color.LightGray

        Me.RStO_DataGrid_EDTA.Rows(1).Cells(0).Value = "AL [t]"
        Me.RStO_DataGrid_EDTA.Rows(1).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(1).Cells(0).Style.BackColor = Color.LightGray

        Me.RStO_DataGrid_EDTA.Rows(2).Cells(0).Value = "DTA"
        Me.RStO_DataGrid_EDTA.Rows(2).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(2).Cells(0).Style.BackColor = Color.LightGray

        Me.RStO_DataGrid_EDTA.Rows(3).Cells(0).Value = "EDTA"
        Me.RStO_DataGrid_EDTA.Rows(3).Cells(0).ReadOnly = True
        Me.RStO_DataGrid_EDTA.Rows(3).Cells(0).Style.BackColor = Color.LightGray

        For i As Integer = 1 To AnzLK
            Me.RStO_DataGrid_EDTA.Columns(i).Width = 60
            Me.RStO_DataGrid_EDTA.Rows(0).Cells(i).Value = i
            Me.RStO_DataGrid_EDTA.Rows(0).Cells(i).ReadOnly = True
            Me.RStO_DataGrid_EDTA.Rows(0).Cells(i).Style.BackColor = Color.LightGray
        Next

    End Sub
End Class
