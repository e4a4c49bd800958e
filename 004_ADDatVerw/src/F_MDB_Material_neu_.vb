' Sets a German or English label caption from Prog_SPN_index, and closes on OK only once a
' material name is entered, setting Prog_Abfrage to 1.
Imports AD_0.Mod_0
Public Class F_MDB_Material_neu_
    Private Sub F_MDB_Material_neu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any index other than 1 or 2 leaves the label caption as it was.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                Label_Bez.Text = "Materialbezeichnung:"
            Case 2
                Label_Bez.Text = "Name for material:"
        End Select
    End Sub
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Empty text keeps the form open and leaves Prog_Abfrage untouched.
        If TextBox_MatBez.Text = "" Then
            Exit Sub
        End If
        Prog_Abfrage = 1
        Me.Close()
    End Sub
End Class
