''' <summary>
''' Shows a form for discretising material properties and sets its title, grid column headers,
''' button captions and notice text in German or English, depending on AD_0.Mod_0.Prog_SPN_index.
''' Each of the two buttons writes the user's choice into the shared field AD_0.Mod_0.Prog_Abfrage
''' and then closes the form, so the choice stays readable after the form is gone.
''' </summary>
Public Class F_RSO_Asphalt_Diskr_Mat_
    Private Sub F_RSO_Asphalt_Diskr_Mat__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 1 selects German and 2 selects English; any other value matches no case, so the
        ' designer's texts stay unchanged.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "Diskretisierung der Materialeigenschaften"
                Me.DataGrid_Material.Columns(0).HeaderText = "Schicht.-Nr."
                Me.DataGrid_Material.Columns(1).HeaderText = "Mat.-Zuord."
                Me.DataGrid_Material.Columns(2).HeaderText = "Kennung"
                Me.DataGrid_Parameter.Columns(0).HeaderText = "Materialeigenschaft"
                Me.DataGrid_Parameter.Columns(1).HeaderText = "Anzahl Klassen"
                Me.DataGrid_Parameter.Columns(2).HeaderText = "Unter.-W. [%]"
                Me.Button1.Text = "übernehmen"
                Me.Button2.Text = "abbrechen"
                Me.TextBox_Hinweis.Text = "Hinweis !" + vbCrLf + vbCrLf + "Bitte für die einzelnen Materialeigenschaften jeweils die Anzahl an Klassen, sowie die Unterschreitungswahrscheinlichkeit für die jeweilige Randklasse angeben. Wenn als Anzahl Klassen der Wert 1 gewählt wird, erfolgt keine Diskretisierung der Materialeigenschaften."

            Case 2
                Me.Text = "Discretization of material properties"
                Me.DataGrid_Material.Columns(0).HeaderText = "Layer.-Nr."
                Me.DataGrid_Material.Columns(1).HeaderText = "Mat.-assign."
                Me.DataGrid_Material.Columns(2).HeaderText = "Type"
                Me.DataGrid_Parameter.Columns(0).HeaderText = "Material property"
                Me.DataGrid_Parameter.Columns(1).HeaderText = "Num. classes"
                Me.DataGrid_Parameter.Columns(2).HeaderText = "Lower DP [%]"
                Me.Button1.Text = "Apply"
                Me.Button2.Text = "Cancel"
                Me.TextBox_Hinweis.Text = "Notice !" + vbCrLf + vbCrLf + "Please input for each material property the number of classes and the lower deviation probabilty for the respective marginal class. If the number of classes ist set to 1, then no discritization of the material properties will be made."
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Value 1 marks the entries as accepted and is set before Close, so it is already in place
        ' once the form has closed.
        AD_0.Mod_0.Prog_Abfrage = 1

        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Value 2 marks cancellation; closing the window any other way sets neither value, so
        ' Prog_Abfrage keeps whatever it held before.
        AD_0.Mod_0.Prog_Abfrage = 2

        Me.Close()
    End Sub
End Class
