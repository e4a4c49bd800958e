' Shows the shared scale options in a dialog and writes any edits back to ANA_Skala_Optionen.
' Prog_Abfrage then tells the caller whether something changed (1) or not (0).
Imports AD_0.Mod_0
Imports AD_0.Mod_6
Public Class F_ANA_3D_FSkala_
    Private Sub F_ANA_3D_FSkala__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim index As Integer

        index = Prog_SPN_index
        Select Case index

            Case 1 ' hier wird nur der Dialog hinunter geladen
            Case Else
        End Select

        ' The options array is 1-based and the combo indexes are 0-based, so stored option 1
        ' selects the first entry.
        ANA2_Combo_Farbe.SelectedIndex = ANA_Skala_Optionen(1) - 1
        ANA2_Combo_Farbverlauf.SelectedIndex = ANA_Skala_Optionen(2) - 1
        ANA2_Combo_Interpol.SelectedIndex = ANA_Skala_Optionen(3) - 1
        ANA2_txt_GrenzW.Text = ANA_Skala_Optionen(4)



    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim index As Integer
        Dim i As Integer
        Dim option1(3) As Integer, grenzW As Double

        index = 0
        option1(1) = ANA2_Combo_Farbe.SelectedIndex + 1
        option1(2) = ANA2_Combo_Farbverlauf.SelectedIndex + 1
        option1(3) = ANA2_Combo_Interpol.SelectedIndex + 1

        Try
            ' An empty box equals Nothing in Visual Basic and yields 0. Non-numeric text makes
            ' CDbl throw, and the dialog stays open with that text selected.
            grenzW = If(ANA2_txt_GrenzW.Text <> Nothing, CDbl(ANA2_txt_GrenzW.Text), 0)
        Catch ex As InvalidCastException
            ANA2_txt_GrenzW.Focus()
            ANA2_txt_GrenzW.SelectAll()
            Exit Sub
        End Try

        For i = 1 To 3

            If option1(i) <> ANA_Skala_Optionen(i) Then
                index = 1
                ANA_Skala_Optionen(i) = option1(i)
            End If

        Next

        If grenzW <> ANA_Skala_Optionen(4) Then
            index = 1
            ' The limit is stored as its absolute value, so entering -2 stores 2.
            ANA_Skala_Optionen(4) = Math.Abs(grenzW)
        End If

        If index = 1 Then Prog_Abfrage = 1 Else Prog_Abfrage = 0

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Cancel reports no change and leaves the options untouched.
        Prog_Abfrage = 0
        Me.Close()

    End Sub


End Class
