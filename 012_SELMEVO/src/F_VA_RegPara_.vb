Imports AD_0.Mod_0
Imports AD_0.Mod_5

''' <summary>
''' Settings of the regressions of the prepared test data, one row per curve k = 1 force, 2 energy
''' ratio (zykl. S.-Verb.: normal pressure), 3 vertical and 4 horizontal deformation. OK writes
''' VA_Reg_Para(k, 1) = 1 when the curve is fitted, (k, 2) = function index (1 to 5 cosine types
''' and mean, 1 or 2 for the ER fit) and (k, 3) = 1 when only the start values are taken, and sets
''' Prog_Abfrage = 1.
''' </summary>
Public Class F_VA_RegPara_

    Private Sub F_VA_RegPara__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Reg() As CheckBox = {Nothing, CheckBox_Reg1, CheckBox_Reg2, CheckBox_Reg3, CheckBox_Reg4}
        Dim Fkt() As ComboBox = {Nothing, Combo_Fkt1, Combo_Fkt2, Combo_Fkt3, Combo_Fkt4}
        Dim MW() As CheckBox = {Nothing, CheckBox_MW1, CheckBox_MW2, CheckBox_MW3, CheckBox_MW4}
        Dim Kurve(4), Funktion(5), ER(2) As String

        Select Case Prog_SPN_index
            Case 2
                Me.Text = "Test interpretation - regression parameters"
                Label_Kurve.Text = "Regression of"
                Label_Funktion.Text = "Regression function"
                Label_Startwerte.Text = "start values only"
                Button_Abbrechen.Text = "Cancel"
                Kurve(1) = "Load F" : Kurve(2) = "Energy ratio (ER)" : Kurve(3) = "Deformation s(v)" : Kurve(4) = "Deformation s(h)"
                If VA_AWG_config(1, 2) = 4 Then Kurve(2) = "Normal pressure p"
                Funktion(1) = "cosine" : Funktion(2) = "cosine + trend" : Funktion(3) = "cosine + trend + 2nd harmonic"
                Funktion(4) = "cosine + 2nd harmonic" : Funktion(5) = "mean value"
                ER(1) = "ER: all points" : ER(2) = "ER: ±20 % around maximum"
            Case Else
                Me.Text = "Versuchsauswertung - Regressionsparameter"
                Label_Kurve.Text = "Regression für"
                Label_Funktion.Text = "Regressionsfunktion"
                Label_Startwerte.Text = "nur Startwerte"
                Button_Abbrechen.Text = "Abbrechen"
                Kurve(1) = "Kraft F" : Kurve(2) = "Energy Ratio (ER)" : Kurve(3) = "Verformung s(v)" : Kurve(4) = "Verformung s(h)"
                If VA_AWG_config(1, 2) = 4 Then Kurve(2) = "Normaldruck p"
                Funktion(1) = "Cosinus" : Funktion(2) = "Cosinus + Trend" : Funktion(3) = "Cosinus + Trend + 2. Harmonische"
                Funktion(4) = "Cosinus + 2. Harmonische" : Funktion(5) = "Mittelwert"
                ER(1) = "ER: alle Punkte" : ER(2) = "ER: ±20 % um das Maximum"
        End Select

        For k = 1 To 4
            Reg(k).Text = Kurve(k)
            Fkt(k).Items.Clear()
            If k = 2 And VA_AWG_config(1, 2) <> 4 Then
                Fkt(k).Items.Add(ER(1)) : Fkt(k).Items.Add(ER(2))
            Else
                For i = 1 To 5
                    Fkt(k).Items.Add(Funktion(i))
                Next i
            End If
            ' Settings kept from an earlier run are shown again; otherwise every curve but the
            ' energy ratio of a stiffness test is fitted with the plain cosine.
            If VA_Reg_Para(k, 1) Is Nothing Then
                Reg(k).Checked = Not (k = 2 And VA_AWG_config(2, 2) <> 2 And VA_AWG_config(1, 2) <> 4)
                Fkt(k).SelectedIndex = 0
                MW(k).Checked = False
            Else
                Reg(k).Checked = (VA_Reg_Para(k, 1) = 1)
                If VA_Reg_Para(k, 2) >= 1 And VA_Reg_Para(k, 2) <= Fkt(k).Items.Count Then
                    Fkt(k).SelectedIndex = VA_Reg_Para(k, 2) - 1
                Else
                    Fkt(k).SelectedIndex = 0
                End If
                MW(k).Checked = (VA_Reg_Para(k, 3) = 1)
            End If
        Next k
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Dim Reg() As CheckBox = {Nothing, CheckBox_Reg1, CheckBox_Reg2, CheckBox_Reg3, CheckBox_Reg4}
        Dim Fkt() As ComboBox = {Nothing, Combo_Fkt1, Combo_Fkt2, Combo_Fkt3, Combo_Fkt4}
        Dim MW() As CheckBox = {Nothing, CheckBox_MW1, CheckBox_MW2, CheckBox_MW3, CheckBox_MW4}

        For k = 1 To 4
            If Reg(k).Checked Then VA_Reg_Para(k, 1) = 1 Else VA_Reg_Para(k, 1) = 0
            VA_Reg_Para(k, 2) = Fkt(k).SelectedIndex + 1
            If MW(k).Checked Then VA_Reg_Para(k, 3) = 1 Else VA_Reg_Para(k, 3) = 0
        Next k
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub

End Class
