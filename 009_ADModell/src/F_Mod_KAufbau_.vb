''' <summary>
''' Dialog for editing a construction's layer structure. On load it labels its grid columns and
''' buttons in German or English from a shared language index, and hides or disables the
''' layer-thickness button for certain tool states. Changes to the layer count and clicks in the
''' layer grid are passed to AD_Mod_Kaufbau_main routines that receive this form. OK sets the
''' identifiers, runs the check, and hides the form only if the shared abort flag stays 0. Cancel
''' sets that flag to 1 and closes the form.
''' </summary>
Public Class F_Mod_KAufbau_

    Private Sub F_Mod_KAufbau__Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Only indices 1 and 2 are handled; any other value leaves the texts set in the designer.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1 '// Deutsch

                Me.Text = "Konstruktionsaufbau"
                Mod_Label_AnzahlSchichten.Text = "Anzahl Befestigungsschichten:"

                Mod_DataGrid_Schichten.Columns(0).HeaderText = "Schicht.-Nr."
                Mod_DataGrid_Schichten.Columns(1).HeaderText = "Mat.-Zuord."
                Mod_DataGrid_Schichten.Columns(2).HeaderText = "Kennung"
                Mod_DataGrid_Schichten.Columns(3).HeaderText = "Dicke [mm]"


                Mod_DataGrid_Schichtenverbund.Columns(0).HeaderText = "Schicht.-Verb."

                Mod_Button_OK.Text = "OK"
                Mod_Button_Abbrechen.Text = "Abbrechen"
                Mod_Button_SDickeAusw.Text = "Schichtdickenauswertung"


            Case 2 '// Englisch

                Me.Text = "Construction design"
                Mod_Label_AnzahlSchichten.Text = "Number of construction layers:"

                Mod_DataGrid_Schichten.Columns(0).HeaderText = "Layer.-Nr."
                Mod_DataGrid_Schichten.Columns(1).HeaderText = "Mat.-assign."
                Mod_DataGrid_Schichten.Columns(2).HeaderText = "Type"
                Mod_DataGrid_Schichten.Columns(3).HeaderText = "Thick. [mm]"


                Mod_DataGrid_Schichtenverbund.Columns(0).HeaderText = "Layer bond"

                Mod_Button_OK.Text = "OK"
                Mod_Button_Abbrechen.Text = "Cancel"
                Mod_Button_SDickeAusw.Text = "Layer thickness interp."


        End Select

        ' Status 9 only hides the button and leaves its Enabled state unchanged.
        If AD_0.Mod_0.Prog_Tool_Status = 9 Then Mod_Button_SDickeAusw.Visible = False

        ' Statuses 1, 13, 2, 3, 11 and 23 both hide and disable the button; any status not tested
        ' here keeps the designer settings.
        If AD_0.Mod_0.Prog_Tool_Status = 1 Or _
            AD_0.Mod_0.Prog_Tool_Status = 13 Then
            Mod_Button_SDickeAusw.Enabled = False
            Mod_Button_SDickeAusw.Visible = False
        End If

        If AD_0.Mod_0.Prog_Tool_Status = 2 Or _
            AD_0.Mod_0.Prog_Tool_Status = 3 Then
            Mod_Button_SDickeAusw.Visible = False
            Mod_Button_SDickeAusw.Enabled = False
        End If


        '  ---------------------- Referenzprogramm ---------------------------

        '  --- Referenzmessung allgemein

        If AD_0.Mod_0.Prog_Tool_Status = 11 Then
            Mod_Button_SDickeAusw.Visible = False
            Mod_Button_SDickeAusw.Enabled = False
        End If

        If AD_0.Mod_0.Prog_Tool_Status = 23 Then
            Mod_Button_SDickeAusw.Visible = False
            Mod_Button_SDickeAusw.Enabled = False
        End If

    End Sub

    Private Sub Mod_num_anzBef_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Mod_num_anzBef.ValueChanged

        AD_Mod_Kaufbau_main.AD_Mod_Konstruktion_Schichtanzahl_aendern(Me)

    End Sub

    Private Sub Mod_DataGrid_Schichten_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Mod_DataGrid_Schichten.CellContentClick

        ' A click in the layer grid reruns the same identifier routine that OK calls before
        ' checking.
        AD_Mod_Kaufbau_main.AD_Mod_Konstruktion_MatKennung_setzen(Me)


    End Sub

    Private Sub Mod_Button_OK_Click(sender As System.Object, e As System.EventArgs) Handles Mod_Button_OK.Click

        ' The flag is cleared first so only the check that follows decides whether the dialog
        ' closes; a 1 left from an earlier Cancel would otherwise keep it open.
        AD_0.Mod_0.Prog_Abort = 0

        '// Setze vorsichtshalber automatisch die Kennung

        AD_Mod_Kaufbau_main.AD_Mod_Konstruktion_MatKennung_setzen(Me)

        AD_Mod_Kaufbau_main.AD_Mod_Konstruktion_prüfen(Me)

        ' Any nonzero flag keeps the dialog open for corrections; Hide keeps the form instance and
        ' its entries.
        If AD_0.Mod_0.Prog_Abort = 0 Then Me.Hide()

    End Sub

    Private Sub Mod_Button_Abbrechen_Click(sender As System.Object, e As System.EventArgs) Handles Mod_Button_Abbrechen.Click


        ' A flag of 1 marks the dialog as cancelled, the opposite of the 0 that OK requires.
        AD_0.Mod_0.Prog_Abort = 1

        Me.Close()


    End Sub

    Private Sub Mod_Button_SDickeAusw_Click(sender As System.Object, e As System.EventArgs) Handles Mod_Button_SDickeAusw.Click

    End Sub


End Class
