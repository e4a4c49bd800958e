' Asks for a whole number from 1 to 100 and reports through Prog_Abfrage whether it was confirmed
' (1) or cancelled (0). Load sets the captions by language and fills the box from
' Prog_Para_RDO_RSO(7), or with 100 when that value is not positive.
Imports AD_0.Mod_0
Imports AD_0.Mod_1


Public Class F_RDO_Asphalt_SDicke_anpassen_

    Private Sub F_RDO_SDicke_anpassen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Schichtdickenanpassung Asphalttraschicht"
                Button_Abbruch.Text = "Abbrechen"
            Case 2
                Me.Text = "Layer thickness adjustment asphalt base course"
                Button_Abbruch.Text = "Cancel"
        End Select

        If Prog_Para_RDO_RSO(7) > 0 Then
            TextBox_ErmStatus.Text = CStr(Prog_Para_RDO_RSO(7))
        Else
            TextBox_ErmStatus.Text = CStr(100)
        End If

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        Dim temp_ErmStatus As Integer
        Try
            ' Text that cannot be converted, or that is outside the Integer range, leaves the form
            ' open with no message.
            temp_ErmStatus = CInt(TextBox_ErmStatus.Text)
        Catch ex As InvalidCastException
            Exit Sub
        Catch ex As OverflowException
            Exit Sub
        End Try

        ' Values outside 1 to 100 also keep the form open; CInt has already rounded any fractional
        ' entry before this test.
        If temp_ErmStatus > 0 And temp_ErmStatus <= 100 Then
            Prog_Abfrage = 1
            Me.Close()

        End If

    End Sub

    Private Sub Button_Abbruch_Click(sender As Object, e As EventArgs) Handles Button_Abbruch.Click

        Prog_Abfrage = 0
        Me.Close()

    End Sub
End Class
