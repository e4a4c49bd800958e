' Dialog for entering a load at one grid row: the user picks the load type (stresses or
' displacements), an entry in ANA_combo_Gew, and x/y/z values. OK writes these into the shared
' array ANA_Raster_Bel at the row parsed from ANA_txt_RNr and sets Prog_Abfrage to 1. Cancel sets
' it to 0 and writes nothing, so the caller reads Prog_Abfrage after the form closes. Row 0 of
' ANA_Raster_Bel also keeps the last chosen type and combo index in columns 5 and 6.
Imports AD_0

Public Class F_ANA_Gen_Belastung_Eingabe_
    ''' <summary>
    ''' Captions are set only for Prog_SPN_index 1 (German) or 2 (English); any other value keeps
    ''' the designer texts.
    ''' </summary>
    Private Sub F_ANA_Gen_Belastung_Eingabe__Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "Belastung eingeben"
                Me.Button_Abbrechen.Text = "Abbrechen"
                Me.Button_Loeschen.Text = "Löschen"
            Case 2
                Me.Text = "Input loading"
                Me.Button_Abbrechen.Text = "Cancel"
                Me.Button_Loeschen.Text = "Clear"
        End Select
    End Sub

    ''' <summary>
    ''' SelectedIndex + 1 maps no selection (-1) to Case 0, the first item to 1 and the second to 2,
    ''' matching the type codes stored on OK.
    ''' </summary>
    Private Sub ANA_ComboBelAusw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ANA_ComboBelAusw.SelectedIndexChanged
        'Art der Belastung
        Select Case ANA_ComboBelAusw.SelectedIndex + 1
            Case 0 'leere Auswahl, nichts zu tun
                ANA2_label_xWert.Text = "[-]"
                ANA2_label_yWert.Text = "[-]"
                ANA2_label_zWert.Text = "[-]"
                ANA_combo_Gew.SelectedIndex = -1
            Case 1 'Spannungen
                ANA2_label_xWert.Text = "[N/mm²]"
                ANA2_label_yWert.Text = "[N/mm²]"
                ANA2_label_zWert.Text = "[N/mm²]"
                ANA_combo_Gew.Enabled = True

                If ANA_combo_Gew.SelectedIndex = -1 Then
                    ANA_combo_Gew.SelectedIndex = 0
                End If
            ' Displacements force the first ANA_combo_Gew entry and lock the box, while stresses
            ' leave it editable.
            Case 2 'Verschiebungen
                ANA2_label_xWert.Text = "[mm]"
                ANA2_label_yWert.Text = "[mm]"
                ANA2_label_zWert.Text = "[mm]"
                ANA_combo_Gew.SelectedIndex = 0
                ANA_combo_Gew.Enabled = False
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        ' ANA_Raster_Bel is left untouched, so 0 tells the caller to discard.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Dim iLastRasPS As Integer = CInt(Str2Val(ANA_txt_RNr.Text))

        '###########
        'Art der Belastung (Selektion vorhanden)
        If ANA_ComboBelAusw.SelectedIndex >= 0 Then
            ' Column 0 holds the type code (1 or 2); 0 marks the row as having no load.
            ANA_Raster_Bel(iLastRasPS, 0) = ANA_ComboBelAusw.SelectedIndex + 1
            ' Row 0 is used as a header: columns 5 and 6 hold the last type and combo index,
            ' whatever row was edited.
            ANA_Raster_Bel(0, 5) = ANA_ComboBelAusw.SelectedIndex + 1

            ANA_Raster_Bel(0, 6) = ANA_combo_Gew.SelectedIndex

            'Wenn Spannungen (1)
            If ANA_ComboBelAusw.SelectedIndex = 0 Then
                ANA_Raster_Bel(iLastRasPS, 1) = Str2Val(ANA_txt_xWert.Text)
                ANA_Raster_Bel(iLastRasPS, 2) = Str2Val(ANA_txt_yWert.Text)
                ANA_Raster_Bel(iLastRasPS, 3) = Str2Val(ANA_txt_zWert.Text)
            End If

            'Wenn Verschiebungen (2)
            '-----------------------------------
            If ANA_ComboBelAusw.SelectedIndex = 1 Then
                If ANA_txt_xWert.Text = "" Then
                    ' An empty displacement field is stored as -100000, distinguishing it from an
                    ' entered 0; stresses have no such marker.
                    ANA_Raster_Bel(iLastRasPS, 1) = -100000
                Else
                    ANA_Raster_Bel(iLastRasPS, 1) = Str2Val(ANA_txt_xWert.Text)
                End If
                If ANA_txt_yWert.Text = "" Then
                    ANA_Raster_Bel(iLastRasPS, 2) = -100000
                Else
                    ANA_Raster_Bel(iLastRasPS, 2) = Str2Val(ANA_txt_yWert.Text)
                End If
                If ANA_txt_zWert.Text = "" Then
                    ANA_Raster_Bel(iLastRasPS, 3) = -100000
                Else
                    ANA_Raster_Bel(iLastRasPS, 3) = Str2Val(ANA_txt_zWert.Text)
                End If
                '-----------------------------------

            End If

        Else
            ANA_Raster_Bel(iLastRasPS, 0) = 0
        End If

        '###########
        'Wenn x-, y- und z-Wert leer sind, soll die Raster-Belastung gelöscht werden.
        If ANA_txt_xWert.Text = "" And ANA_txt_yWert.Text = "" And ANA_txt_zWert.Text = "" Then
            ' This runs after the values were written, so an all-empty displacement entry stores
            ' -100000 three times and then still clears the type to 0.
            ANA_Raster_Bel(iLastRasPS, 0) = 0
        End If

        'Speichern ausdrücklich nicht der Punktidentifikator (Prozesszahl, Link zu Modelldaten), da hier
        'Raster-Belastung vorliegt --> unabhängig von Model.
        '###########

        'Erledigt, Übernahme Daten
        '###########
        Prog_Abfrage = 1
        Me.Close()
        '###########

    End Sub

    ''' <summary>
    ''' Only the text boxes are emptied; pressing OK afterwards removes the row's load through the
    ''' all-empty check.
    ''' </summary>
    Private Sub Button_Loeschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Loeschen.Click
        ANA_txt_xWert.Text = ""
        ANA_txt_yWert.Text = ""
        ANA_txt_zWert.Text = ""
    End Sub

End Class
