' Dialog for setting up a sublayer calculation model. On load it labels its controls in the
' language chosen by Prog_SPN_index, and its buttons and count field pass the real work to
' routines from the imported Mod_0 module. Changing the sublayer count, generating sublayers and
' accepting the result each call one such routine, while a separate button opens the sublayer
' parameter dialog modally. Cancel marks the run as aborted in the shared Prog_Abort flag and
' closes, whereas OK applies the model and only hides the form.
Imports AD_0.Mod_0
Public Class F_Berechnungsmodell


    Private Sub F_Berechnungsmodell_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Value 1 gives German and 2 English texts; for 3 or any other value the texts set in the
        ' designer stay unchanged.
        Select Case Prog_SPN_index

            ' Headers are set by column position 0 to 6, so the grid needs at least seven columns
            ' in this order.
            Case 1 'Deutsch

                Me.Text = "Berechnungsmodell (Subschichten)"
                Label_Anz_Subschichten.Text = "Anzahl Subschichten:"

                Button_OK.Text = "OK"
                Button_Abbrechen.Text = "Abbrechen"
                Button_Para_Subschichten.Text = "Para. für Subschichten"
                Button_SubAuto.Text = "Subschichten generieren"

                'Datagrid beschriften

                DataGrid_Subschichten.Columns(0).HeaderText = "Schicht.-Nr."
                DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-Zuord."
                DataGrid_Subschichten.Columns(2).HeaderText = "Kennung"
                DataGrid_Subschichten.Columns(3).HeaderText = "Dicke [mm]"
                DataGrid_Subschichten.Columns(4).HeaderText = "S Dicke [mm]"
                DataGrid_Subschichten.Columns(5).HeaderText = "Verb.-Faktor"
                DataGrid_Subschichten.Columns(6).HeaderText = "Querdehnz."


            Case 2 'English

                Me.Text = "Calculation model (Sublayers)"
                Label_Anz_Subschichten.Text = "Number of Sublayers:"


                Button_OK.Text = "OK"
                Button_Abbrechen.Text = "Cancel"
                Button_Para_Subschichten.Text = "Para. for sublayers"
                Button_SubAuto.Text = "Generate sublayers"

                'Datagrid beschriften

                DataGrid_Subschichten.Columns(0).HeaderText = "Layer-Nr."
                DataGrid_Subschichten.Columns(1).HeaderText = "Mat.-assign."
                DataGrid_Subschichten.Columns(2).HeaderText = "Type"
                DataGrid_Subschichten.Columns(3).HeaderText = "Thick. [mm]"
                DataGrid_Subschichten.Columns(4).HeaderText = "S Thick. [mm]"
                DataGrid_Subschichten.Columns(5).HeaderText = "Bond-Faktor"
                DataGrid_Subschichten.Columns(6).HeaderText = "Pois. ratio"

            Case 3 'Русский

        End Select

    End Sub

    Private Sub Button_Para_Subschichten_Click(sender As Object, e As EventArgs) Handles Button_Para_Subschichten.Click

        F_Para_Subschichten.ShowDialog()

    End Sub

    Private Sub Button_SubAuto_Click(sender As Object, e As EventArgs) Handles Button_SubAuto.Click

        ' Creates a 2 by 2 array of Nothing values, which is passed as both array arguments.
        Dim input(1, 1) As Object

        Mod_BerModell_generieren(0, input, input)

    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click

        ' Setting Prog_Abort to 1 is the only change the cancel path makes to shared state in this
        ' form; OK never sets it.
        Prog_Abort = 1
        Me.Close()

    End Sub

    Private Sub Num_Anz_SubSchichten_ValueChanged(sender As Object, e As EventArgs) Handles Num_Anz_SubSchichten.ValueChanged

        Mod_BerModell_Schichtanzahl_aendern()

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        Mod_BerModell_uebernehmen()
        ' Hiding rather than closing keeps the form instance and its grid contents.
        Me.Hide()

    End Sub

End Class
