' Lets the user pick a base construction, a load class and a maximum allowed failure probability,
' and shows the adjustment factor AF for that combination. The load handler sets captions by
' Prog_SPN_index and fills the eight construction entries. Each change in any of the three combo
' boxes recomputes the table through QUADAVAN_RSO_AF.AD_PMS_AF_prob and reads one cell. Apply and
' cancel close the form and leave the outcome in Prog_Abfrage.
Option Explicit On

Imports AD_0

Public Class F_RSO_AF_prob_

    Private Sub F_RSO_AF_prob__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Auf is filled from index 1 to 8 and element 0 stays unused, so combo position plus one
        ' matches the table row.
        Dim Auf(8) As String
        ' Cases 1 and 2 differ only in the button captions.
        Select Case Mod_0.Prog_SPN_index

            Case 1
                Me.Text = "Anpassungsfaktor AF (probabilistisches Verfahren)"

                Label_Aufbau.Text = "Asphalttragschicht auf..."
                Label_BKl.Text = "Belastungsklasse :"
                Label_zulAusfW.Text = "max. zul. Ausfallwahrscheinlichkeit :"
                Label_AF.Text = "Anpassungsfaktor AF :"
                Button_abbrechen.Text = "abbrechen"
                Button_uebernehmen.Text = "übernehmen"

                Auf(1) = "Frostschutzschicht"
                Auf(2) = "hydr.geb.Tragschicht und FSS"
                Auf(3) = "Verfestigung und Schicht aus frostun. Mat. (weit oder interm. gestuft)"
                Auf(4) = "Verfestigung und Schicht aus frostun. Mat. (enggestuft)"
                Auf(5) = "Schottertragschicht und Frostschutzschicht"
                Auf(6) = "Kiestragschicht und Frostschutzschicht"
                Auf(7) = "Kies-oder Schottertragschicht und Schicht aus frostun. Mat."
                Auf(8) = "vollgebundener Oberbau"

            Case 2
                Me.Text = "Anpassungsfaktor AF (probabilistisches Verfahren)"

                Label_Aufbau.Text = "Asphalttragschicht auf..."
                Label_BKl.Text = "Belastungsklasse :"
                Label_zulAusfW.Text = "max. zul. Ausfallwahrscheinlichkeit :"
                Label_AF.Text = "Anpassungsfaktor AF :"
                Button_abbrechen.Text = "cancel"
                Button_uebernehmen.Text = "apply"

                Auf(1) = "Frostschutzschicht"
                Auf(2) = "hydr.geb.Tragschicht und FSS"
                Auf(3) = "Verfestigung und Schicht aus frostun. Mat. (weit oder interm. gestuft)"
                Auf(4) = "Verfestigung und Schicht aus frostun. Mat. (enggestuft)"
                Auf(5) = "Schottertragschicht und Frostschutzschicht"
                Auf(6) = "Kiestragschicht und Frostschutzschicht"
                Auf(7) = "Kies-oder Schottertragschicht und Schicht aus frostun. Mat."
                Auf(8) = "vollgebundener Oberbau"
        End Select

        ' Clearing first keeps exactly eight entries, whose positions 0 to 7 map to table rows 1
        ' to 8.
        Combo_Aufbau.Items.Clear()
        For j = 1 To 8
            Combo_Aufbau.Items.Add(Auf(j))
        Next

    End Sub


    ''' <summary>
    ''' All three selection handlers call the same recalculation, so the shown AF follows any
    ''' change.
    ''' </summary>
    Private Sub Combo_Aufbau_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_Aufbau.SelectedIndexChanged
        RSO_AF_prob_aktualisieren()
    End Sub

    Private Sub Combo_BK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_BK.SelectedIndexChanged
        RSO_AF_prob_aktualisieren()
    End Sub

    Private Sub Combo_AusfW_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_AusfW.SelectedIndexChanged
        RSO_AF_prob_aktualisieren()
    End Sub


    ''' <summary>
    ''' Rebuilds the whole factor table on every call and then picks the single cell addressed by
    ''' the three current selections.
    ''' </summary>
    Public Sub RSO_AF_prob_aktualisieren()

        Dim RSO_Det_AF0(8, 7) As Integer
        Dim RSO_Det_AF(8, 7, 3) As Integer
        Dim index_probvdf As Integer
        Dim BK_index As Integer
        Dim AF As Integer
        Const Such_Gruppe As Integer = 2            '---> bei 1er gibt es für die det. Asphalttragschicht keine 15%-Spalte etc.pp.

        ' SelectedIndex is -1 with no selection, so each index becomes 0 when nothing is chosen
        ' and 1-based otherwise; the third construction gives 3.
        index_probvdf = Combo_Aufbau.SelectedIndex + 1
        BK_index = Combo_BK.SelectedIndex + 1
        Dim AusfW_index As Integer = Combo_AusfW.SelectedIndex + 1

        ' Both tables are filled here using the calculation method in Mod_1.Prog_Ber_Methode(0);
        ' only RSO_Det_AF is read afterwards.
        QUADAVAN_RSO_AF.AD_PMS_AF_prob(RSO_Det_AF0, RSO_Det_AF, Mod_1.Prog_Ber_Methode(0), Such_Gruppe)

        ' Any unselected box yields 0 and forces AF to 0; construction 2, class 3, probability 1
        ' reads RSO_Det_AF(2, 3, 1).
        If index_probvdf > 0 And BK_index > 0 And AusfW_index > 0 Then
            AF = RSO_Det_AF(index_probvdf, BK_index, AusfW_index)
        Else
            AF = 0
        End If

        ' The integer is converted to text implicitly, so an incomplete selection shows 0.
        Text_AF.Text = AF

    End Sub

    ''' <summary>
    ''' Applies only when all three boxes have a selection; otherwise the click does nothing and the
    ''' form stays open.
    ''' </summary>
    Private Sub Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_uebernehmen.Click
        Dim index_probvdf As Integer
        Dim BK As Integer
        Dim AusfW As Integer


        index_probvdf = Combo_Aufbau.SelectedIndex + 1
        BK = Combo_BK.SelectedIndex + 1
        AusfW = Combo_AusfW.SelectedIndex + 1

        If index_probvdf > 0 And BK > 0 And AusfW > 0 Then

            Prog_Abfrage = 1        'verdeckter Form-Unload
            Me.Close()               'verdeckter Form-Unload
        End If

    End Sub

    ''' <summary>
    ''' Cancel always closes, with Prog_Abfrage 0 marking that nothing was taken over.
    ''' </summary>
    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        Prog_Abfrage = 0    'verdeckter Form-Unload
        Me.Close()          'verdeckter Form-Unload
    End Sub
End Class
