' Shows a dialog for adjusting a layer modulus, with captions in German or English chosen by the
' shared Prog_SPN_index, and reports which button was pressed through the shared Prog_Abfrage
' before closing.
Imports AD_0

Public Class F_MDB_Hinweis_SModul_
    Private Sub F_MDB_Hinweis_SModul__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only indexes 1 and 2 are handled; any other value leaves the designer's captions
        ' unchanged.
        Select Case Prog_SPN_index
            Case 1 ' Sprache Deutsch
                Me.Text = "Hinweis Anpassung Schichtmodul"
                Label_Bez.Text = "Bezeichnung:"
                Label_Mat.Text = "Material:"
                Label_SDicke.Text = "Schichtdicke:"
                Label_berSModul.Text = "berechneter Schichtmodul:"
                Label_korSmodul.Text = "Korrektur Schichtmodul:"
                Button1.Text = "ber. Schichtmodul übernehmen"
                Button2.Text = "Schichtmodul korrigieren"
            Case 2 ' Sprache Englisch
                Me.Text = "Note for back calculation of layer modulus"
                Label_Bez.Text = "Description:"
                Label_Mat.Text = "Material:"
                Label_SDicke.Text = "Layer Thickness:"
                Label_berSModul.Text = "calc. layer modulus:"
                Label_korSmodul.Text = "corrected modulus:"
                Button1.Text = "use calc. modulus"
                Button2.Text = "use corrected modulus"
        End Select

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Code that reads Prog_Abfrage after the dialog closes sees 1 for accepting the calculated
        ' modulus.
        Prog_Abfrage = 1
        ' Closing a modal dialog keeps the form's text boxes readable afterwards (Hide would leave
        ' the owner disabled on Mono).
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Value 2 signals the corrected-modulus choice.
        Prog_Abfrage = 2
        Me.Close()
    End Sub
End Class
