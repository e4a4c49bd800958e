''' <summary>
''' Project management: lists the material databases, test evaluations and RDO/RSO calculations
''' of the open project (PV_Verwaltung fills the grids) and deletes the one whose button is clicked.
''' </summary>
Public Class F_PV_Main

    Private Sub F_PV_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 1 gives German texts and 2 English ones; any other value leaves the labels and
        ' headers as they were.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Projektverwaltung"
                Label_MDB.Text = "Materialdatenbanken"
                Label_VA.Text = "Versuchsauswertungen"
                Label_RDO_RSO.Text = "Berechnungen RDO / RSO"
                DataGrid_MDB_Column2.HeaderText = "Typ"
                DataGrid_MDB_Column3.HeaderText = "Anzahl Materialien"
                DataGrid_VA_Column2.HeaderText = "Versuchsart"
                DataGrid_VA_Column3.HeaderText = "Modus"
                DataGrid_VA_Column4.HeaderText = "Probenkennung"
                DataGrid_RDO_RSO_Column2.HeaderText = "Modul"
                DataGrid_RDO_RSO_Column3.HeaderText = "Art"
                DataGrid_RDO_RSO_Column4.HeaderText = "Methode"
                Button_Schliessen.Text = "Schließen"
            Case 2
                Me.Text = "Project management"
                Label_MDB.Text = "Material databases"
                Label_VA.Text = "Test interpretations"
                Label_RDO_RSO.Text = "Calculations RDO / RSO"
                DataGrid_MDB_Column2.HeaderText = "Type"
                DataGrid_MDB_Column3.HeaderText = "Number of materials"
                DataGrid_VA_Column2.HeaderText = "Test type"
                DataGrid_VA_Column3.HeaderText = "Mode"
                DataGrid_VA_Column4.HeaderText = "Specimen"
                DataGrid_RDO_RSO_Column2.HeaderText = "Module"
                DataGrid_RDO_RSO_Column3.HeaderText = "Kind"
                DataGrid_RDO_RSO_Column4.HeaderText = "Method"
                Button_Schliessen.Text = "Close"
        End Select

        ' The grids are filled on every load, so they show the project's entries as they stand
        ' when the form opens.
        PV_MDB_anzeigen()
        PV_VA_anzeigen()
        PV_RDO_RSO_anzeigen()
    End Sub

    Private Sub DataGrid_MDB_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_MDB.CellContentClick
        ' Column 3 is the delete column of this grid, and RowIndex -1 is the header row, so header
        ' clicks and clicks in other columns delete nothing. Cell 0 of the clicked row supplies,
        ' as a string, the key passed to PV_MDB_loeschen.
        If (e.ColumnIndex = 3) And (e.RowIndex >= 0) Then
            PV_MDB_loeschen(CStr(DataGrid_MDB.Rows(e.RowIndex).Cells(0).Value))
            ' The grid is refilled at once, so the deleted entry disappears and later clicks read
            ' the current rows.
            PV_MDB_anzeigen()
        End If
    End Sub

    Private Sub DataGrid_VA_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_VA.CellContentClick
        ' In this grid the delete column is index 4, and header clicks are ignored in the same
        ' way.
        If (e.ColumnIndex = 4) And (e.RowIndex >= 0) Then
            PV_VA_loeschen(CStr(DataGrid_VA.Rows(e.RowIndex).Cells(0).Value))
            PV_VA_anzeigen()
        End If
    End Sub

    Private Sub DataGrid_RDO_RSO_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_RDO_RSO.CellContentClick
        If (e.ColumnIndex = 4) And (e.RowIndex >= 0) Then
            ' The entry number of RDO_RSO_Auswahl is the grid row + 1.
            PV_RDO_RSO_loeschen(CStr(DataGrid_RDO_RSO.Rows(e.RowIndex).Cells(0).Value), e.RowIndex + 1)
            ' Refilling right after the deletion keeps the grid rows aligned with the entries,
            ' which the row + 1 mapping relies on.
            PV_RDO_RSO_anzeigen()
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        ' Every deletion has already run when its button was clicked, so closing leaves nothing
        ' pending.
        Me.Close()
    End Sub

End Class
