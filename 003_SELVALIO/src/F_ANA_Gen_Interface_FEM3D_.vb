Imports AD_0.Mod_0

''' <summary>
''' Schichtenverbund des FEM3D-Modells. Der Aufrufer füllt ANA2_DataGrid_Gen_Interface mit einer Zeile je
''' Fuge (0 Schicht oben, 1 Material oben, 2 Schicht unten, 3 Material unten, 4 "starr"/"Interface",
''' 5 phi, 6 S). OK setzt Prog_Abfrage = 1 und schliesst das Fenster; der Aufrufer liest danach das Raster und
''' schliesst es. Abbrechen lässt Prog_Abfrage bei 0.
''' </summary>
Public Class F_ANA_Gen_Interface_FEM3D_

    Private Sub F_ANA_Gen_Interface_FEM3D__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Prog_SPN_index = 2 Then
            Me.Text = "Layer bond of the FEM3D model"
            Column1.HeaderText = "Layer top"
            Column2.HeaderText = "Mat. top"
            Column3.HeaderText = "Layer bottom"
            Column4.HeaderText = "Mat. bottom"
            Column5.HeaderText = "Bond"
            Button_Abbrechen.Text = "Cancel"
        End If
    End Sub

    ' Wie beim Füllen durch den Aufrufer: starre Fuge mit phi = S = 0 gesperrt, Interface mit 100000 / 100 frei.
    Private Sub ANA2_DataGrid_Gen_Interface_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles ANA2_DataGrid_Gen_Interface.CellValueChanged
        If e.RowIndex < 0 Or e.ColumnIndex <> 4 Then Exit Sub
        Dim Zeile As DataGridViewRow = ANA2_DataGrid_Gen_Interface.Rows(e.RowIndex)
        If Zeile.Cells(4).Value = "starr" And Zeile.Cells(5).ReadOnly = False Then
            Zeile.Cells(5).Value = 0 : Zeile.Cells(5).ReadOnly = True
            Zeile.Cells(6).Value = 0 : Zeile.Cells(6).ReadOnly = True
        End If
        If Zeile.Cells(4).Value = "Interface" And Zeile.Cells(5).ReadOnly = True Then
            Zeile.Cells(5).Value = 100000 : Zeile.Cells(5).ReadOnly = False
            Zeile.Cells(6).Value = 100 : Zeile.Cells(6).ReadOnly = False
        End If
    End Sub

    Private Sub ANA2_DataGrid_Gen_Interface_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles ANA2_DataGrid_Gen_Interface.CurrentCellDirtyStateChanged
        If ANA2_DataGrid_Gen_Interface.IsCurrentCellDirty Then ANA2_DataGrid_Gen_Interface.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ANA2_DataGrid_Gen_Interface.EndEdit()
        Prog_Abfrage = 1
        Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Close()
    End Sub

End Class
