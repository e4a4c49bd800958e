Imports AD_0.Mod_0

''' <summary>
''' Name und Typ einer neuen Materialdatenbank (MDB_neu_anlegen). OK setzt Prog_Abfrage = 1 und
''' schliesst, Abbrechen setzt 0.
''' </summary>
Public Class F_MDB_neu_

    ''' <summary>
    ''' Sets the captions for Prog_SPN_index 1 (German) or 2 (English); any other value keeps the
    ''' designer texts.
    ''' </summary>
    Private Sub F_MDB_neu__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Neue Materialdatenbank"
                Me.Label_MDB_Bez.Text = "Bezeichnung der MDB :"
                Me.Label_MDB_Typ.Text = "MDB Typ :"
                Me.Button_Abbrechen.Text = "Abbrechen"
            Case 2
                Me.Text = "New material database"
                Me.Label_MDB_Bez.Text = "Name of the MDB :"
                Me.Label_MDB_Typ.Text = "MDB type :"
                Me.Button_Abbrechen.Text = "Cancel"
        End Select
        ' Preselects the first type when none is chosen, so the type box starts with a selection.
        If ComboBox_MDB_Typ.SelectedIndex < 0 Then ComboBox_MDB_Typ.SelectedIndex = 0
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Ohne Namen bleibt der Dialog offen.
        If TextBox_MDB_Bez.Text = "" Then
            Exit Sub
        End If
        ' A name made only of spaces passes the empty check above and still counts as confirmed.
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' Reports the cancel to the caller through the shared Prog_Abfrage value before closing.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

End Class
