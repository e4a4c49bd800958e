' Dialog for choosing the regression function used to determine the modulus limit. Its texts are
' in German or English according to the shared language index. On loading it fills in the two
' choices and selects the first, which shows that choice's preview image. OK and Cancel report
' back to the caller through the shared Prog_Abfrage flag.
Imports SELRABEX0.Mod_0
Public Class F_VA_GM_RegPara_
    Private Sub F_VA_GM_RegPara__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 1 gives German texts and 2 gives English; the list is cleared first so it holds
        ' exactly the two entries added here.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Parameter für Grenzmodulbestimmung"
                VA_label_GM.Text = "Regressionsfunktion für Bestimmung des Grenzmoduls"
                Button_Abbrechen.Text = "Abbrechen"
                VA_combo_GM.Items.Clear()
                VA_combo_GM.Items.Add("linearer Ansatz (TP Sp)")
                VA_combo_GM.Items.Add("Polynomfunktion")

            Case 2
                Me.Text = "Parameters for determination of modul limits"
                VA_label_GM.Text = "Regression function for determination of modulus limits"
                Button_Abbrechen.Text = "Cancel"
                VA_combo_GM.Items.Clear()
                VA_combo_GM.Items.Add("linear approach (TP Sp)")
                VA_combo_GM.Items.Add("polynomial function")
        End Select
        ' Setting index 0 raises SelectedIndexChanged, so the linear preview shows as soon as the
        ' dialog opens.
        VA_combo_GM.SelectedIndex = 0
    End Sub

    Private Sub VA_combo_GM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VA_combo_GM.SelectedIndexChanged
        '############################################
        '# 0 Variablen/ Objekt deklarieren          #
        '############################################
        Dim F_VA_Func As New F_VA_Funktionen_

        '############################################
        '# 1 Variable auslesen                      #
        '############################################
        Dim VA_VB_GM = VA_combo_GM.SelectedIndex + 1

        ' List index 0 maps to 1 (linear) and index 1 maps to 2 (polynomial); a new
        ' F_VA_Funktionen_ instance is created only to borrow its preview images.
        If VA_VB_GM = 1 Then
            VA_Pic_Reg.Image = F_VA_Func.VA_Pic_GM_lin.Image
        End If
        If VA_VB_GM = 2 Then
            VA_Pic_Reg.Image = F_VA_Func.VA_Pic_GM_poly.Image
        End If
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' A value of 0 tells the caller the dialog was cancelled, while OK sets 1.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Prog_Abfrage = 1
        Me.Close()
    End Sub

End Class
