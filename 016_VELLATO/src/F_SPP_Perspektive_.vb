' A dialog that copies values typed by the user into the shared option arrays and reports how it
' was closed through Prog_Abfrage. The confirm button (Button2) writes the filled-in boxes through
' Str2Val and sets the flag to 1. The cancel button (Button1) sets it to 0. Both then close the
' form.
Imports SELRABEX0.Cstr
Imports SELRABEX0.Konstante
Imports SELRABEX0.Mod_0
Imports SELRABEX0.Mod_7
Imports SELRABEX0.Func_2
Public Class F_SPP_Perspektive_

    Private Sub F_SPP_Perspektive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Identifikation Sondenpassport
        Select Case Prog_SPN_index
            ' Both passport variants are handled alike, so loading changes nothing.
            Case Sondenpassport.SPM
                'also nothing to do

            Case Sondenpassport.SPP
                'also nothing to do
        End Select
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' An empty box leaves SPP_AOptionen(3) at its previous value.
        If SPP_txt_Skal.Text <> "" Then
            SPP_AOptionen(3) = Str2Val(SPP_txt_Skal.Text)
        End If

        If SPP_txt_Ueberh.Text <> "" Then
            SPP_AOptionen(4) = Str2Val(SPP_txt_Ueberh.Text)
        End If

        If SPP_txt_GrenzWLeg.Text <> "" Then
            SPP_Skala_Optionen(4) = Str2Val(SPP_txt_GrenzWLeg.Text)
        Else
            SPP_Skala_Optionen(4) = 0
        End If

        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A zero tells the opener to ignore the option arrays.
        Prog_Abfrage = 0

        Me.Close()
    End Sub

End Class
