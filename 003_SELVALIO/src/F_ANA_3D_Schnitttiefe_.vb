' Dialog that collects cut settings: the cut plane, the viewing direction and the cut depth.
' Choosing a plane shows its matching view axis and preselects a view direction. OK stores both
' 1-based combo indices and the depth as a fraction in ANA_Schnitt_Optionen(1..3), then sets
' Prog_Abfrage to 1. Cancel sets it to 0 and leaves the options unchanged.
Imports System.Windows.Forms
Imports AD_0
Public Class F_ANA_3D_Schnitttiefe_

    Private Sub F_ANA_3D_Schnitttiefe__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Schnitttiefe"
            Case 2
                Me.Text = "Schnitttiefe"
        End Select

    End Sub

    Private Sub ANA2_Combo_Schnittebene_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ANA2_Combo_Schnittebene.SelectedIndexChanged

        ' Plane entries 1, 2 and 3 have view axes z, y and x.
        Select Case ANA2_Combo_Schnittebene.SelectedIndex + 1
            Case 1
                ANA2_Text_BlickR.Text = "z-Achse"
            Case 2
                ANA2_Text_BlickR.Text = "y-Achse"
            Case 3
                ANA2_Text_BlickR.Text = "x-Achse"
        End Select
        ' Without a choice here, Button2 would store SelectedIndex -1 + 1 = 0 as the view
        ' direction.
        If ANA2_Combo_BlickR.SelectedIndex = -1 Then ANA2_Combo_BlickR.SelectedIndex = 0

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ANA_Schnitt_Optionen(1) = ANA2_Combo_Schnittebene.SelectedIndex + 1
        ANA_Schnitt_Optionen(2) = ANA2_Combo_BlickR.SelectedIndex + 1
        ' A Str2Val result of 25 is stored as 0.25.
        ANA_Schnitt_Optionen(3) = Str2Val(ANA2_Text_Schnitttiefe.Text) / 100
        Prog_Abfrage = 1
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Prog_Abfrage = 0
        Me.Close()

    End Sub

End Class
