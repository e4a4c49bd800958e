' Lets the user pick what an asphalt base course rests on and shows the matching adjustment factor
' AF. QUADAVAN_RSO_AF_harmonisiert fills a 1-based array whose slot n holds the factor for combo
' entry n-1. On load, a nonzero Prog_Para_RDO_RSO(2) preselects the entry with that factor, and
' the buttons report their result through Prog_Abfrage.
Imports AD_0

Public Class F_RDO_AF_harmonisiert_

    Private Sub F_RDO_AF_harmonisiert__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Slot 0 stays unused; slots 1 to 5 match combo positions 0 to 4.
        Dim AufbauText(5) As String
        Dim AufbauStr(5) As Integer
        Dim Standard As Integer
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Anpassungsfaktor AF (deterministisches Verfahren)"
                Label_Aufbau.Text = "Asphalttragschicht auf..."
                Label_AF.Text = "Anpassungsfaktor AF :"
                Button_abbrechen.Text = "abbrechen"
                Button_uebernehmen.Text = "übernehmen"
                AufbauText(1) = "Frostschutzschicht"
                AufbauText(2) = "hydr.geb.Tragschicht und FSS"
                AufbauText(3) = "Verfestigung"
                AufbauText(4) = "Schotter- oder Kiestragschicht"
                AufbauText(5) = "vollgebundener Oberbau"
            Case 2
                Me.Text = "Anpassungsfaktor AF (deterministisches Verfahren)"
                Label_Aufbau.Text = "Asphalttragschicht auf..."
                Label_AF.Text = "Anpassungsfaktor AF :"
                Button_abbrechen.Text = "cancel"
                Button_uebernehmen.Text = "apply"
                AufbauText(1) = "Frostschutzschicht"
                AufbauText(2) = "hydr.geb.Tragschicht und FSS"
                AufbauText(3) = "Verfestigung"
                AufbauText(4) = "Schotter- oder Kiestragschicht"
                AufbauText(5) = "vollgebundener Oberbau"
        End Select

        Combo_Aufbau.Items.Clear()
        For zeile = 1 To 5
            Combo_Aufbau.Items.Add(AufbauText(zeile))
        Next

        Standard = 0
        If Prog_Para_RDO_RSO(2) <> 0 Then
            Call QUADAVAN_RSO_AF_harmonisiert(AufbauStr, 1, 1)
            ' The first match wins; with no match Standard stays 0 and nothing is preselected.
            For zeile = 1 To 5
                If Prog_Para_RDO_RSO(2) = AufbauStr(zeile) Then
                    Standard = zeile
                    Exit For
                End If
            Next
            If Standard > 0 Then
                ' Setting SelectedIndex raises SelectedIndexChanged, which fills Text_AF via
                ' Prog_Ber_Methode(0); the next line then overwrites that with the value from the
                ' lookup with argument 1.
                Combo_Aufbau.SelectedIndex = Standard - 1
                Text_AF.Text = AufbauStr(Standard)
            End If
        End If
    End Sub

    Private Sub Combo_Aufbau_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_Aufbau.SelectedIndexChanged
        Dim Aufbau As Integer
        Dim AufbauStr(5) As Integer
        Dim Standard As Integer

        ' With nothing selected SelectedIndex is -1, so Aufbau is 0 and AF shows 0; the third
        ' entry gives Aufbau 3 and AufbauStr(3).
        Aufbau = Combo_Aufbau.SelectedIndex + 1

        Call QUADAVAN_RSO_AF_harmonisiert(AufbauStr, Prog_Ber_Methode(0), 1)

        If Aufbau > 0 Then
            Standard = AufbauStr(Aufbau)
        Else
            Standard = 0
        End If
        Text_AF.Text = Standard
    End Sub

    Private Sub Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_uebernehmen.Click
        ' Without a selection the click does nothing and the form stays open.
        If (Combo_Aufbau.SelectedIndex + 1) > 0 Then
            Prog_Abfrage = 1
            Me.Close()
        End If
    End Sub

    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub
End Class
