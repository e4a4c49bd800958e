Imports AD_0.Mod_0

''' <summary>
''' Eingabe der Bezeichnung eines neuen Flugzeugmusters (TextBox1). OK setzt Prog_Abfrage = 1 und blendet
''' das Fenster aus, damit der Aufrufer die Eingabe noch lesen kann.
''' </summary>
Public Class F_AirField_Bezeichnung_

    Private Sub F_AirField_Bezeichnung__Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case Prog_SPN_index
            Case 2
                Me.Text = "Aircraft designation"
                Label1.Text = "Designation:"
            Case Else
                Me.Text = "Flugzeugbezeichnung"
                Label1.Text = "Bezeichnung:"
        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Ohne Bezeichnung bleibt das Fenster offen.
        If TextBox1.Text = "" Then Exit Sub
        Prog_Abfrage = 1
        Me.Hide()
    End Sub
End Class
