Imports AD_0

''' <summary>
''' The dialog sets its captions by language, prefills 100, and reports the user's choice through
''' the shared Prog_Abfrage. OK with a value from 1 to 100 sets it to 1 and hides the form, so the
''' text box can still be read afterwards; Cancel sets it to 0 and closes the form.
''' </summary>
Public Class F_RDO_SDicke_anpassen

    Private Sub F_RDO_SDicke_anpassen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any other index keeps the designer captions.
        Select Case Prog_SPN_index

            Case 1 ' deutsch

                Me.Text = "Schichtdickenanpassung Asphalttraschicht"
                Button_Abbruch.Text = "Abbrechen"


            Case 2 ' englisch

                Me.Text = "Layer thickness adjustment asphalt base course"
                Button_Abbruch.Text = "Cancel"

        End Select

        TextBox_ErmStatus.Text = 100
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        Dim val As Integer
        Try
            ' Text that is not numeric, such as "abc", or too large for an Integer leaves the
            ' dialog open without any message.
            val = CType(TextBox_ErmStatus.Text, Integer)
        Catch ex As InvalidCastException
            Exit Sub
        Catch ex As OverflowException
            Exit Sub
        End Try

        ' Values outside 1 to 100 leave the dialog open and Prog_Abfrage unchanged.
        If val > 0 And val <= 100 Then

            ' 1 reports acceptance; Cancel sets 0.
            Prog_Abfrage = 1

            Me.Hide()
        End If

    End Sub

    Private Sub Button_Abbruch_Click(sender As Object, e As EventArgs) Handles Button_Abbruch.Click

        Prog_Abfrage = 0
        Me.Close()

    End Sub
End Class
