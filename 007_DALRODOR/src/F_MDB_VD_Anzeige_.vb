Public Class F_MDB_VD_Anzeige_

    ''' <summary>
    ''' Index 1 gives German and 2 English labels. Any other value keeps the designer texts, and the
    ''' grid column headers are never changed.
    ''' </summary>
    Private Sub F_MDB_VD_Anzeige__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Formularinhalt in Abhängigkeit des gewählten Landes sprachlich anpassen
        Select Case AD_0.Mod_0.Prog_SPN_index

            Case 1

                'Texte der Beschriftungsfelder sprachlich anpassen
                Me.Label_MatBez.Text = "Materialbezeichnung:"
                Me.Label_AnzDat.Text = "Anzahl Daten:"

            Case 2

                'Texte der Beschriftungsfelder sprachlich anpassen
                Me.Label_MatBez.Text = "Material name:"
                Me.Label_AnzDat.Text = "Number data:"

        End Select

    End Sub

End Class
