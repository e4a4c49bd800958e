Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports AD_0.Mod_0
Imports AD_0.Mod_5


Public Class F_VA_UniAxial_ImKK_Laststufen

    Private Sub F_VA_UniAxial_ImKK_Laststufen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Closes (a dialog is only hidden) and reports 1 to the caller through Prog_Abfrage.
    ''' </summary>
    Private Sub Button_weiter_Click(sender As Object, e As EventArgs) Handles Button_weiter.Click
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reports 0 for a cancelled selection.
    ''' </summary>
    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub
End Class
