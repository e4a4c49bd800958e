' Handles a dialog for entering a layered construction: a layer grid with material assignment,
' type and thickness in millimetres, a layer-count spinner and a layer-bond grid. On load it sets
' German or English captions from Prog_SPN_index and shows the thickness-evaluation button only
' for tool states 2 and 3. Layer-count changes and grid clicks are handed to module routines. OK
' runs a check whose result in the shared Prog_Abort flag decides whether the construction is
' taken over. The evaluation button reads thicknesses for Prog_RDO_RSO_Name, lets the user pick a
' target layer in F_SDicke_Zuord and writes a thickness into that layer's row.
Imports AD_0.Mod_0
Imports QUADAVAN.AD_RSO_SDicke_AWT
Imports AD_0.Mod_1

Public Class F_Konstruktionsaufbau

    Private Sub F_Konstruktionsaufbau_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Prog_SPN_index 1 gives German captions and 2 gives English; any other value keeps the
        ' captions set in the designer.
        Select Case Prog_SPN_index
            Case 1
                'Titel des Formulars
                Me.Text = "Konstruktionsaufbau"

                'Groupbox Konstruktionsaufbau
                Mod_Label_AnzahlSchichten.Text = "Anzahl Befestigungsschichten:"

                'Datagrid Konstruktionsaufbau
                '-----------------------------
                Mod_DataGrid_Schichten.Columns(0).HeaderText = "Schicht.-Nr."
                Mod_DataGrid_Schichten.Columns(1).HeaderText = "Mat.-Zuord."
                Mod_DataGrid_Schichten.Columns(2).HeaderText = "Kennung"
                Mod_DataGrid_Schichten.Columns(3).HeaderText = "Dicke [mm]"

                'Spalten Schichtenverbund im Datagrid
                '------------------------------------
                Mod_DataGrid_Schichtenverbund.Columns(0).HeaderText = "Schicht.-Verb."

                'Buttons
                Mod_Button_OK.Text = "OK"
                Mod_Button_Abbrechen.Text = "Abbrechen"
                Mod_Button_SDickeAusw.Text = "Schichtdickenauswertung"
            Case 2
                'Titel des Formulars
                Me.Text = "Construction design"

                'Groupbox Konstruktionsaufbau
                Mod_Label_AnzahlSchichten.Text = "Number of construction layers:"

                'Datagrid Konstruktionsaufbau
                '-----------------------------
                Mod_DataGrid_Schichten.Columns(0).HeaderText = "Layer.-Nr."
                Mod_DataGrid_Schichten.Columns(1).HeaderText = "Mat.-assign."
                Mod_DataGrid_Schichten.Columns(2).HeaderText = "Type"
                Mod_DataGrid_Schichten.Columns(3).HeaderText = "Thick. [mm]"

                'Spalten Schichtenverbund im Datagrid
                '------------------------------------
                Mod_DataGrid_Schichtenverbund.Columns(0).HeaderText = "Layer bond"

                'Buttons
                Mod_Button_OK.Text = "OK"
                Mod_Button_Abbrechen.Text = "Cancel"
                Mod_Button_SDickeAusw.Text = "Layer thickness interp."
        End Select


        'Button Schichtdickenauswertung ggf. ausblenden / einblenden
        '--------------------------------------------------------------
        If Prog_Tool_Status = 1 Or Prog_Tool_Status = 13 Then
            Mod_Button_SDickeAusw.Enabled = False 'Behelfsbruecken ausgeklammert
            Mod_Button_SDickeAusw.Visible = False 'Behelfsbruecken ausgeklammert
        End If
        If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then
            Mod_Button_SDickeAusw.Visible = True
            Mod_Button_SDickeAusw.Enabled = True
        End If

    End Sub

    Private Sub Mod_num_anzBef_ValueChanged(sender As Object, e As EventArgs) Handles Mod_num_anzBef.ValueChanged
        Mod_Konstruktion_Schichtanzahl_aendern()
    End Sub

    Private Sub Mod_DataGrid_Schichten_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Mod_DataGrid_Schichten.CellContentClick
        ' Header clicks report row index -1 and are ignored.
        If e.RowIndex >= 0 Then
            Dim rowindex As Integer = Mod_DataGrid_Schichten.Rows(e.RowIndex).Index
            Mod_Konstruktion_MatKennung_setzen(1)
        End If
    End Sub

    Private Sub Mod_Button_OK_Click(sender As Object, e As EventArgs) Handles Mod_Button_OK.Click
        ' The flag is cleared first so that only the check routine can raise it; the form is
        ' hidden rather than closed, so its grid values stay available.
        Prog_Abort = 0
        Mod_Konstruktion_prüfen()
        If Prog_Abort = 0 Then
            Mod_Konstruktion_uebernehmen()
            Me.Hide()
        End If
    End Sub

    Private Sub Mod_Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Mod_Button_Abbrechen.Click
        ' Sets the shared flag to 1 so code reading it after the form hides sees a cancel.
        Prog_Abort = 1
        Me.Hide()
    End Sub

    Private Sub Mod_Button_SDickeAusw_Click(sender As Object, e As EventArgs) Handles Mod_Button_SDickeAusw.Click

        Dim schichtdicke(6)
        Dim Status As Integer

        ' Only a returned Status of 0 continues; any other value leaves the grid unchanged.
        Call AD_RSO_SDicke_Auswertung(Prog_RDO_RSO_Name, schichtdicke, Status)

        If Status = 0 Then

            'Download der Schichtdicken aus den RSO-Datei
            'Zuordnung überprüfen


            Dim anzSchicht As Integer
            anzSchicht = Mod_num_anzBef.Value


            ' The list is rebuilt with layer numbers 1 up to the current count, so list index i-1
            ' stands for layer i, which is why the selection is mapped back with +1.
            F_SDicke_Zuord.ComboBox1.Items.Clear()
            Dim i As Integer
            Dim sum As Integer
            For i = 1 To anzSchicht
                F_SDicke_Zuord.ComboBox1.Items.Add(i)
            Next
            ' Cleared before the modal dialog so that only a value of 1 set while it is open
            ' counts as a confirmed choice.
            Prog_Abfrage = 0
            F_SDicke_Zuord.ShowDialog()
            If Prog_Abfrage = 1 Then
                Dim selectSchichtNr As Integer
                selectSchichtNr = F_SDicke_Zuord.ComboBox1.SelectedIndex + 1
                F_SDicke_Zuord.Close()
                ' Adds up the thicknesses of all layers above the chosen one, so the chosen layer
                ' gets the reported value minus them; for example, choosing layer 3 with layers 1
                ' and 2 at 40 and 80 mm and a reported 300 gives 180 mm.
                sum = 0
                For i = 1 To selectSchichtNr - 1
                    sum += Mod_DataGrid_Schichten.Rows(i - 1).Cells(3).Value
                Next i

                'FWD-Einzeldefektdicke
                '---------------------
                If Prog_Tool_Status = 2 Then
                    Mod_DataGrid_Schichten.Rows(selectSchichtNr - 1).Cells(3).Value = schichtdicke(5) - sum
                End If

                'GOK - Dicken  
                '------------
                If Prog_Tool_Status = 3 Then
                    Mod_DataGrid_Schichten.Rows(selectSchichtNr - 1).Cells(3).Value = schichtdicke(3) - sum
                    ' Stores the chosen layer number, three reported values and the source name in
                    ' fixed slots of the shared array for later use.
                    Prob_SDicke_Diskr(0, 2) = selectSchichtNr
                    Prob_SDicke_Diskr(1, 5) = schichtdicke(4) 'dicke(1)
                    Prob_SDicke_Diskr(1, 6) = schichtdicke(3) 'dicke(0)
                    Prob_SDicke_Diskr(1, 7) = Prog_RDO_RSO_Name
                    Prob_SDicke_Diskr(1, 9) = schichtdicke(2)
                End If


            End If

        End If

    End Sub
End Class
