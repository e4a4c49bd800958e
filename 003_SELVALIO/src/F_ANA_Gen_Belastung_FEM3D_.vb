' Lets the user build, save and reload a grid-based load set for a 3D FEM model, and draws and
' edits it on the form's picture box. Load data lives in the shared arrays ANA_Raster_Bel and
' ANA_Raster_Bel_Koord and the current name in ANA_Raster_Bel_Name. The menu handlers pass these
' to the data-management save and load routines, and the drawing routine receives header values
' (0, 2) to (0, 4) of ANA_Raster_Bel. The shared Prog_Abfrage is cleared before a dialog or grid
' search and read afterwards as its result.
Imports SELRABEX0

Public Class F_ANA_Gen_Belastung_FEM3D_
    Private Sub F_ANA_Gen_Belastung_FEM3D__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 1 gives the German title and 2 the English one; any other value keeps the designer
        ' title.
        Select Case Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "Generierung der Belastung"
            Case 2
                Me.Text = "Generate loading"
        End Select
    End Sub
    Private Sub BelastungNeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelastungNeuToolStripMenuItem.Click
        Dim F_ANA_Gen_Belastung_neu As New F_ANA_Gen_Belastung_neu_
        ' Cleared first so a value left by an earlier dialog cannot trigger generation; only a 1
        ' set while the dialog is open leads on.
        Prog_Abfrage = 0
        F_ANA_Gen_Belastung_neu.ShowDialog()
        F_ANA_Gen_Belastung_neu.Dispose()
        If Prog_Abfrage = 1 Then
            ' The new grid is drawn with a final argument of 0 (the other calls pass 1) and then
            ' saved at once under the current name.
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Belastung_FEM_erstellen(Me, ANA_Raster_Bel(0, 2), ANA_Raster_Bel(0, 3), ANA_Raster_Bel(0, 4), 0)
            AD_DatVerw.SELVALIO_DatV.SELVALIO_Gen_Belastung_FEM3D_speichern(ANA_Raster_Bel_Name, ANA_Raster_Bel, ANA_Raster_Bel_Koord)
        End If
    End Sub
    Private Sub BelastungSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelastungSpeichernToolStripMenuItem.Click
        ' Saving is skipped while no load set has been created or loaded, because the name is
        ' still empty.
        If ANA_Raster_Bel_Name <> "" Then
            AD_DatVerw.SELVALIO_DatV.SELVALIO_Gen_Belastung_FEM3D_speichern(ANA_Raster_Bel_Name, ANA_Raster_Bel, ANA_Raster_Bel_Koord)
        End If
    End Sub
    Private Sub BelastungLadenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelastungLadenToolStripMenuItem.Click
        Dim ANA_Belastung_Dat_Auswahl(,) As Object
        Dim temp_Error As Integer
        Dim Name As String
        ' After the selection call, element (0, 0) is read as the number of stored entries, and
        ' rows 1 to that count supply columns 1 to 4 for grid columns 0 to 3.
        ReDim ANA_Belastung_Dat_Auswahl(1, 1)
        Dim F_ANA_Gen_Belastung_open As New F_ANA_Gen_Belastung_open_

        AD_DatVerw.SELVALIO_DatV.SELVALIO_Gen_Belastung_FEM3D_Auswahl(ANA_Belastung_Dat_Auswahl)

        ' With no stored entries the chooser is never shown, but it is still disposed at the end.
        If ANA_Belastung_Dat_Auswahl(0, 0) <> 0 Then
            F_ANA_Gen_Belastung_open.DataGrid_Datei.RowCount = ANA_Belastung_Dat_Auswahl(0, 0)
            For i = 1 To ANA_Belastung_Dat_Auswahl(0, 0)
                F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(0).Value = ANA_Belastung_Dat_Auswahl(i, 1)
                F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(1).Value = ANA_Belastung_Dat_Auswahl(i, 2)
                F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(2).Value = ANA_Belastung_Dat_Auswahl(i, 3)
                F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(3).Value = ANA_Belastung_Dat_Auswahl(i, 4)
                ' Only the row whose name equals the open load set gets a salmon button reading
                ' opened; every other row gets a grey open button.
                If ANA_Raster_Bel_Name = ANA_Belastung_Dat_Auswahl(i, 1) Then
                    Select Case Mod_0.Prog_SPN_index
                        Case 1
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value() = "geöffnet"
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                        Case 2
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value() = "opened"
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                    End Select
                Else
                    Select Case Mod_0.Prog_SPN_index
                        Case 1
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value() = "öffnen"
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                        Case 2
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value() = "open"
                            CType(F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                    End Select
                End If
            Next
            Prog_Abfrage = 0
            F_ANA_Gen_Belastung_open.ShowDialog()
            ' A nonzero result is a 1-based row number: a value of 3 reads the name from Rows(2);
            ' 0 means nothing was chosen.
            If Prog_Abfrage <> 0 Then
                Name = F_ANA_Gen_Belastung_open.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value()
                If Name <> "" Then
                    ' The name is taken over before loading, so it stays set even when the load
                    ' reports an error.
                    ANA_Raster_Bel_Name = Name
                    AD_DatVerw.SELVALIO_DatV.SELVALIO_Gen_Belastung_FEM3D_laden(Name, ANA_Raster_Bel, ANA_Raster_Bel_Koord, temp_Error)
                    ' Redraw only when the load call leaves temp_Error at 0.
                    If temp_Error = 0 Then
                        SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Belastung_FEM_erstellen(Me, ANA_Raster_Bel(0, 2), ANA_Raster_Bel(0, 3), ANA_Raster_Bel(0, 4), 1)
                    End If
                End If
            End If
        End If
        F_ANA_Gen_Belastung_open.Dispose()
    End Sub
    Private Sub Pic_Box_Mouse_Up(sender As Object, e As MouseEventArgs) Handles PicBox.MouseUp
        Dim X_Pos As Integer = e.X
        Dim Y_Pos As Integer = e.Y
        If e.Button = MouseButtons.Left Then
            ' Left click: the grid search gets the click position in picture-box pixels, and a
            ' Prog_Abfrage of 1 afterwards triggers a redraw.
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Belastung_Raster_suchen(Me, X_Pos, Y_Pos)
            If Prog_Abfrage = 1 Then
                SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Belastung_FEM_erstellen(Me, ANA_Raster_Bel(0, 2), ANA_Raster_Bel(0, 3), ANA_Raster_Bel(0, 4), 1)
            End If
        End If
        If e.Button = MouseButtons.Right Then
            ' Right click passes the same position to the helper-line routine instead.
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Belastung_Hilfslinie(Me, X_Pos, Y_Pos)
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
End Class
