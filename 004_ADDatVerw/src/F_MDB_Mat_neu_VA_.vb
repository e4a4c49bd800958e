Imports AD_0.Mod_0

Public Class F_MDB_Mat_neu_VA_

    '*** Form  ************************************************************************************'''
    Private Sub F_MDB_Mat_neu_VA__Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        '*** Form Sprachen *************************************************************************'''

        Select Case Prog_SPN_index
            ' Other values of Prog_SPN_index keep the designer captions: German texts, with the
            ' form name as the title. The OK caption is the same in both languages.
            Case 1 ' Deutsch

                Me.Text = "Parameter in MDB übernehmen"
                Me.Label_MDB_Bez.Text = "geladene Materialdatenbank :"
                Me.Label_MDB_Typ.Text = "MDB Typ :"
                Me.Label_Mat_Auswahl.Text = "Materialauswahl :"
                Me.Button_Abbrechen.Text = "Abbrechen"

            Case 2 ' Englisch
                Me.Text = "Copy parameters to MDB"
                Me.Label_MDB_Bez.Text = "opened material database :"
                Me.Label_MDB_Typ.Text = "MDB Type :"
                Me.Label_Mat_Auswahl.Text = "Material selection :"
                Me.Button_Abbrechen.Text = "Cancel"
        End Select


    End Sub
    '*** Button_Abbrechen  ************************************************************************''' 
    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub
    '*** Button_OK  *******************************************************************************'''
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Prog_Abfrage = 1
        ' Close on a modal dialog does not dispose the form, so the entry chosen in the public
        ' Combo_Mat_Auswahl stays readable after OK (Hide would leave the owner disabled on Mono).
        Me.Close()
    End Sub
End Class
