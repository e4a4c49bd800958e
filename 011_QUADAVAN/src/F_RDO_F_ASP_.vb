Imports AD_0

Public Class F_RDO_F_ASP_

    Private Sub Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_uebernehmen.Click
        ' The caller reads the checked button after the dialog has closed.
        Prog_Abfrage = 1        'verdeckter Form-Unload
        Me.Close()
    End Sub

    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub
End Class
