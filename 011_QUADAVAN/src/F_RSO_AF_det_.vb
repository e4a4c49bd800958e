''' <summary>
''' Lets the user pick a base-layer build-up and a load class, and shows the matching adjustment
''' factor AF from a deterministic table. On load it fills the build-up combo with eight entries.
''' Every change of either combo recomputes the factor through RSO_AF_determ_aktualisieren. Apply,
''' with both selections made, sets the shared flag AD_0.Mod_0.Prog_Abfrage to 1 and hides the form.
''' Cancel sets the flag to 0 and closes the form, so the flag carries the outcome.
''' </summary>
Public Class F_RSO_AF_det_

    Private Sub F_RSO_AF_det__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 stays unused, so entries 1 to 8 sit at combo positions 0 to 7 and a selected
        ' index plus 1 gives the build-up number used as the table row.
        Dim Aufbau(8) As String
        Dim index As Integer

        index = AD_0.Mod_0.Prog_SPN_index
        Select Case index
            Case 1
                Me.Text = "Anpassungsfaktor AF (deterministisches Verfahren)"
                Label_Aufbau.Text = "Asphalttragschicht auf..."
                Label_BKL.Text = "Belastungsklasse :"
                Label_AF.Text = "Anpassungsfaktor AF :"
                Button_abbrechen.Text = "abbrechen"
                Button_uebernehmen.Text = "übernehmen"
                Aufbau(1) = "Frostschutzschicht"
                Aufbau(2) = "hydr.geb.Tragschicht und FSS"
                Aufbau(3) = "Verfestigung und Schicht aus frostun. Mat. (weit oder interm. gestuft)"
                Aufbau(4) = "Verfestigung und Schicht aus frostun. Mat. (enggestuft)"
                Aufbau(5) = "Schottertragschicht und Frostschutzschicht"
                Aufbau(6) = "Kiestragschicht und Frostschutzschicht"
                Aufbau(7) = "Kies-oder Schottertragschicht und Schicht aus frostun. Mat."
                Aufbau(8) = "vollgebundener Oberbau"
            ' Differs from case 1 only in the button captions.
            Case 2
                Me.Text = "Anpassungsfaktor AF (deterministisches Verfahren)"
                Label_Aufbau.Text = "Asphalttragschicht auf..."
                Label_BKL.Text = "Belastungsklasse :"
                Label_AF.Text = "Anpassungsfaktor AF :"
                Button_abbrechen.Text = "cancel"
                Button_uebernehmen.Text = "apply"
                Aufbau(1) = "Frostschutzschicht"
                Aufbau(2) = "hydr.geb.Tragschicht und FSS"
                Aufbau(3) = "Verfestigung und Schicht aus frostun. Mat. (weit oder interm. gestuft)"
                Aufbau(4) = "Verfestigung und Schicht aus frostun. Mat. (enggestuft)"
                Aufbau(5) = "Schottertragschicht und Frostschutzschicht"
                Aufbau(6) = "Kiestragschicht und Frostschutzschicht"
                Aufbau(7) = "Kies-oder Schottertragschicht und Schicht aus frostun. Mat."
                Aufbau(8) = "vollgebundener Oberbau"

        End Select

        ' Clearing first keeps the list at exactly eight entries if Load runs again.
        Combo_Aufbau.Items.Clear()
        For i As Integer = 1 To 8
            Combo_Aufbau.Items.Add(Aufbau(i))
        Next i
    End Sub

    Private Sub Combo_Aufbau_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_Aufbau.SelectedIndexChanged
        Call RSO_AF_determ_aktualisieren()

    End Sub

    Private Sub Combo_BK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_BK.SelectedIndexChanged
        Call RSO_AF_determ_aktualisieren()

    End Sub
    Sub RSO_AF_determ_aktualisieren()
        Dim spnr As Integer
        Dim bkl As Integer
        Dim AF_det(8, 7) As Integer
        Dim AF_prob(8, 7, 3) As Integer
        Dim AF As Integer

        ' SelectedIndex is -1 with no selection, which gives 0 and counts as missing below; for
        ' example, the third build-up with the second class reads AF_det(3, 2).
        spnr = Combo_Aufbau.SelectedIndex + 1
        bkl = Combo_BK.SelectedIndex + 1


        ' Refills the tables on every change, using the method in Prog_Ber_Methode(0); only AF_det
        ' is read here.
        Call QUADAVAN_RSO_AF.AD_PMS_AF_prob(AF_det, AF_prob, AD_0.Mod_1.Prog_Ber_Methode(0), 1)
        If spnr > 0 And bkl > 0 Then
            AF = AF_det(spnr, bkl)
        Else
            AF = 0
        End If
        ' Shows 0 while either selection is missing.
        Text_AF.Text = AF

        Return

    End Sub

    Private Sub Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_uebernehmen.Click
        Dim spnr As Integer
        Dim bkl As Integer

        spnr = Combo_Aufbau.SelectedIndex + 1
        bkl = Combo_BK.SelectedIndex + 1
        ' Without both selections the click does nothing, leaving the flag unchanged and the form
        ' open.
        If spnr > 0 And bkl > 0 Then
            AD_0.Mod_0.Prog_Abfrage = 1
            ' Hiding, unlike Cancel's Close, leaves the form's current selections in place.
            hide()
        End If


    End Sub

    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        AD_0.Mod_0.Prog_Abfrage = 0
        Me.Close()  'form_close
    End Sub

End Class
