' Dialog that collects a new grid loading (name, width, length, grid spacing and optional
' weighting) and stores it in the shared ANA_Raster_Bel_Name and row 0 of ANA_Raster_Bel. On OK it
' checks that the inputs are filled in and that width and length divide evenly by the grid. It
' then compares the name with the existing loadings and asks for confirmation before overwriting.
' Prog_Abfrage is the shared result: 0 on cancel or refusal, 1 once the values are stored.
Imports AD_0
Imports AD_0.Mod_0

Public Class F_ANA_Gen_Belastung_neu_

    Private Sub F_ANA_Gen_Belastung_neu__Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case Prog_SPN_index

            Case 1  'Deutsch

                Me.Text = "neue Belastung generieren"

            Case 2 'English

                Me.Text = "Generate new loading"

        End Select
    End Sub

    Private Sub ANA2_Combo_Gew_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_Gew.SelectedIndexChanged
        Dim Gew As Integer
        ' SelectedIndex is zero-based, so +1 maps Nein to 1 and Ja to 2; with no selection Gew is
        ' 0 and neither branch runs.
        Gew = ANA2_Combo_Gew.SelectedIndex + 1
        If Gew = 1 Then 'Nein
            ANA2_txt_Gew.Text = ""
            ANA2_txt_Gew.Enabled = False
        End If
        If Gew = 2 Then 'Ja
            ANA2_txt_Gew.Enabled = True
        End If
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click   '<Abbrechen> 
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click   'OK 
        Dim i, j, k, l As Integer
        Dim NewD As New F_AD_Hinweis_
        Dim x As Object
        Dim Bez_Bel_Name As String
        Dim Belastung_Raster_Vorhanden(1, 1) As Object
        i = 0
        ' i flags missing input; if any required field is empty, the dialog stays open with no
        ' message.
        If ANA2_txt_Bez.Text = "" Then i = 1        'Bezeichnung fehlt
        If ANA2_txt_xBreite.Text = "" Then i = 1    'Breite fehlt
        If ANA2_txt_yLaenge.Text = "" Then i = 1    'Länge fehlt
        If ANA2_combo_Raster.SelectedIndex = -1 Then i = 1  'Rastermaß fehlt
        If i = 0 Then
            j = Int(Str2Val(ANA2_combo_Raster.SelectedItem))        'Rastermaß
            k = Int(Str2Val(ANA2_txt_xBreite.Text))     'Breite der Belastungsfläche
            l = Int(Str2Val(ANA2_txt_yLaenge.Text))     'Länge der Belastungsfläche
            ' A nonzero remainder counts as True, e.g. width 260 with grid 50 leaves 10 and is
            ' marked red, while 250 passes.
            If k Mod j Then
                ANA2_txt_xBreite.BackColor = Color.Red  'Breite nicht ganzzahlig teilbar durch Raster
                Exit Sub
            Else
                ANA2_txt_xBreite.BackColor = Color.White
            End If
            If l Mod j Then
                ANA2_txt_yLaenge.BackColor = Color.Red  'Länge nicht ganzzahlig teilbar durch Raster
                Exit Sub
            Else
                ANA2_txt_yLaenge.BackColor = Color.White
            End If
            If 1 = 1 Then
                i = 0
                Bez_Bel_Name = ANA2_txt_Bez.Text
                ' After this call, element (0,0) is read as the count of existing loadings and
                ' column 1 of rows 1 to that count as their names.
                Call AD_DatVerw.SELVALIO_DatV.SELVALIO_Gen_Belastung_FEM3D_Auswahl(Belastung_Raster_Vorhanden)
                If Belastung_Raster_Vorhanden(0, 0) <> 0 Then 'Rasterbelastung vorhanden
                    For x = 1 To Belastung_Raster_Vorhanden(0, 0)
                        ' i is reused as the duplicate flag; the name comparison is exact.
                        If Belastung_Raster_Vorhanden(x, 1) = Bez_Bel_Name Then i = 1
                    Next x
                End If
                If i = 1 Then
                    Prog_Abfrage = 0
                    Select Case Prog_SPN_index

                        Case 1  'Deutsch

                            NewD.TextBox.Text = "Die Datei " & Bez_Bel_Name & " existiert bereits!" & vbNewLine
                            NewD.TextBox.Text = NewD.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"

                        Case 2 'English

                            NewD.TextBox.Text = "The file " & Bez_Bel_Name & " already exists!" & vbNewLine
                            NewD.TextBox.Text = NewD.TextBox.Text & "With OK all data will be deleted!"

                    End Select

                    NewD.ShowDialog()
                    NewD.Dispose()
                    ' Overwriting continues only if Prog_Abfrage is 1 after the notice closes.
                    If Prog_Abfrage <> 1 Then Exit Sub
                End If

                ANA_Raster_Bel_Name = Bez_Bel_Name      'Bezeichnung
                ' Entries are divided by 100 to give metres, so 250 becomes 2.5.
                ANA_Raster_Bel(0, 2) = k / 100     'Bx [m]
                ANA_Raster_Bel(0, 3) = l / 100     'Ly [m]
                ANA_Raster_Bel(0, 4) = j / 100     'Raster [m]

                ' Index 1 is the Ja entry, which also enables the weighting textbox.
                If ANA2_Combo_Gew.SelectedIndex = 1 Then
                    ANA_Raster_Bel(0, 6) = 1         'Gewichtung mit LastSpez 
                    ANA_Raster_Bel(0, 7) = Str2Val(ANA2_txt_Gew.Text)
                Else
                    ANA_Raster_Bel(0, 6) = 0       'Keine Gewichtung  
                    ANA_Raster_Bel(0, 7) = 0
                End If

                ' Set only after all values are written, so 1 always means a complete entry.
                Prog_Abfrage = 1
                Me.Close()
            End If
        End If
    End Sub

End Class
