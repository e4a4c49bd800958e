' Lets the user choose between safety factors and adjustment factors; each button stores its
' choice in Prog_Abfrage (1 or 2) and closes the form.
Option Explicit On

Imports AD_0

Public Class F_RSO_Auswahl_AF_ASP_

    Private Sub F_RSO_Auswahl_AF_ASP__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Prog_SPN_index 1 gives German captions and 2 English ones; any other value leaves the
        ' designer captions unchanged.
        Select Case Mod_0.Prog_SPN_index

            Case 1
                Me.Text = "Anpassungsfaktoren/Sicherheitsbeiwerte"
                Button_SBei.Text = "Sicherheitsbeiwerte nach RDO Asphalt 09"
                Button_AF.Text = "Anpassungsfaktoren nach RDO Asphalt 09/23"

            Case 2
                Me.Text = "Safty factors"
                Button_SBei.Text = "Safty factors according to RDO Asphalt 09"
                Button_AF.Text = "Adjustment factors according to RDO Asphalt 09/23"

        End Select

    End Sub

    ''' <summary>
    ''' Choice 1 means safety factors.
    ''' </summary>
    Private Sub Button_SBei_Click(sender As Object, e As EventArgs) Handles Button_SBei.Click

        Prog_Abfrage = 1        'verdeckter Form-Unload
        Me.Close()              'verdeckter Form-Unload

    End Sub

    Private Sub Button_AF_Click(sender As Object, e As EventArgs) Handles Button_AF.Click
        Prog_Abfrage = 2        'verdeckter Form-Unload
        Me.Close()              'verdeckter Form-Unload
    End Sub
End Class
