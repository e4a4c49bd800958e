' Lets the user pick a year from 1 up to the useful life held in AirField_Para_VB(8) and stores it
' in the shared AirField_Skala_Optionen(9). Load fills both lists, and OK writes the choice back.
Imports AD_0

Public Class F_AirField_JahrErgDar_


    Private Sub F_AirField_JahrErgDar__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Nutzungsdauer 

        ComboBox_ND.SelectedIndex = -1
        ComboBox_ND.Items.Clear()
        ' The useful life list holds only this one value and is disabled, so it just displays it.
        ComboBox_ND.Items.Add(AirField_Para_VB(8))
        ComboBox_ND.SelectedIndex = 0
        ComboBox_ND.Enabled = False

        '----------------------------------------------------------------------------------------------------
        'neu 02.09.10
        '----------------------------------------------------------------------------------------------------

        ComboBox_AuswahlJahr.SelectedIndex = -1
        ComboBox_AuswahlJahr.Items.Clear()
        Dim ndd As Object
        ' With a useful life of 5 this adds years 1 to 5. A life of 0 adds none.
        For ndd = 1 To AirField_Para_VB(8)
            ComboBox_AuswahlJahr.Items.Add(ndd)
        Next

        If AirField_Skala_Optionen(9) > 0 Then 'Jahr vorrangig  
            ' A stored year of 12 with a life of 10 becomes 10. This writes to the shared option
            ' even if the dialog is later cancelled.
            If AirField_Skala_Optionen(9) > AirField_Para_VB(8) Then AirField_Skala_Optionen(9) = AirField_Para_VB(8) 'Jahr darf nicht größer als Nutzungsdauer sein
            ComboBox_AuswahlJahr.SelectedItem = AirField_Skala_Optionen(9)
        End If

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' With no year selected, OK does nothing and the dialog stays open.
        If ComboBox_AuswahlJahr.SelectedIndex >= 0 Then
            AirField_Skala_Optionen(9) = ComboBox_AuswahlJahr.SelectedItem
            Me.Close()

        End If
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Me.Close()
    End Sub

End Class
