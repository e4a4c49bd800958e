' Dialog that records which layers the user selected in a grid. On OK, each row's checkbox column
' becomes a 0/1 flag per layer, and slot 0 flags whether every layer was checked. Prog_Abfrage
' records whether OK (1) or Cancel (0) closed the form.
Imports System.Windows.Forms
Imports AD_0
Public Class F_ANA_3D_Schichten_

    Private Sub F_ANA_3D_Schichten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index
            Case 1
            Case 2
        End Select

    End Sub

    Private Sub ANA2_Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ANA2_Button_OK.Click

        Dim i_sicht As Integer = 0
        ' Grid rows are zero-based and layer slots start at 1, so row i-1 belongs to layer i.
        ' i_sicht counts the checked layers.
        For i = 1 To ANA_Aufbau(0, 0) - 1
            If ANA2_DataGrid_Schichten.Rows(i - 1).Cells(2).Value = False Then ANA_Auswahl_Schicht(i) = 0
            If ANA2_DataGrid_Schichten.Rows(i - 1).Cells(2).Value = True Then ANA_Auswahl_Schicht(i) = 1 : i_sicht = i_sicht + 1
        Next

        ' With ANA_Aufbau(0, 0) = 4 there are layers 1 to 3. If all three are checked, i_sicht is
        ' 3 and slot 0 becomes 1.
        If i_sicht = ANA_Aufbau(0, 0) - 1 Then
            ANA_Auswahl_Schicht(0) = 1
        Else
            ANA_Auswahl_Schicht(0) = 0
        End If

        '-----------------------------------------------------------------------------------------------------
        'Standard
        Prog_Abfrage = 1
        Me.Close()

    End Sub

    Private Sub ANA2_Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ANA2_Button_Abbrechen.Click

        Prog_Abfrage = 0
        Me.Close()

    End Sub

End Class
