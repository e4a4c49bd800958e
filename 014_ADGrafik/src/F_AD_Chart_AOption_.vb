' Sets the caption and two tab titles from the language index Prog_SPN_index; both buttons set
' Prog_Abfrage to 1 and hide the form.
Imports AD_0.Mod_0

Public Class F_AD_Chart_AOption_

    Private Sub F_AD_Chart_AOption__Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Any value other than 1 or 2 leaves the designer's texts unchanged.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Achsoptionen"
                Me.TabControl1.TabPages(0).Text = "Skallierung"
                Me.TabControl1.TabPages(1).Text = "Beschriftung"

            Case 2
                Me.Text = "Axis options"
                Me.TabControl1.TabPages(0).Text = "Scale"
                Me.TabControl1.TabPages(1).Text = "Label"


        End Select

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Prog_Abfrage = 1
        ' Hiding rather than closing keeps the form instance and its control values for reuse.
        Me.Hide()

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Prog_Abfrage = 1
        Me.Hide()
    End Sub

End Class
