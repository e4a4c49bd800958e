''' <summary>
''' A dialog whose grid takes, for each layer, a class count, a lower-tail probability in percent, a
''' standard deviation and a significance level in percent, and whose captions are set on load from
''' the language index AD_0.Mod_0.Prog_SPN_index. Each button writes its outcome to
''' AD_0.Mod_0.Prog_Abfrage, 1 for apply and 2 for cancel, and then closes the form; the value stays
''' there after the form is gone.
''' </summary>
Public Class F_RSO_Asphalt_Diskr_SDicke_


	Private Sub F_RSO_Asphalt_Disk_SDicke__Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Only index 1 (German) and index 2 (English) are handled, so any other value leaves the
		' designer's captions unchanged.
		Select Case AD_0.Mod_0.Prog_SPN_index
			Case 1  'deutsch
				Me.Text = "Diskretisierung Schichtdicken"

				Parameter.Columns(0).HeaderText = "Schicht.-Bez."
				Parameter.Columns(1).HeaderText = "Anzahl KLassen"
				Parameter.Columns(2).HeaderText = "Unter.-W. [%]"
				Parameter.Columns(3).HeaderText = "Standard.-Abw."
				Parameter.Columns(4).HeaderText = "Irrtum.-W. [%]"
				Button1.Text = "übernehmen"
				Button2.Text = "abbrechen"
				TextBox1.Text = "Hinweis !" & vbCrLf & vbCrLf & "Bitte für die einzelnen Schichtbezeichungen jeweils die Anzahl an Klassen, die Unterschreitungswahrscheinlichkeit für die jeweilige Randklasse, sowie die Standardabweichung angeben. Wenn als Anzahl Klassen der Wert 1 gewählt wird, erfolgt keine Diskretisierung der Schichtdicke. Die Angabe der Irrtumswahrscheinlichkeit ist nur bei Verwendung einer konkreten Schichtdickenauswertung erforderlich!"
			Case 2  'englisch
				Me.Text = "Discretization of layer thickness"

				Parameter.Columns(0).HeaderText = "Layer name"
				Parameter.Columns(1).HeaderText = "Num. classes"
				Parameter.Columns(2).HeaderText = "Lower DP [%]"
				Parameter.Columns(3).HeaderText = "Standard.-dev."
				Parameter.Columns(4).HeaderText = "Sign. Level [%]"
				Button1.Text = "Apply"
				Button2.Text = "Cancel"
				TextBox1.Text = "Notice !" & vbCrLf & vbCrLf & "Please input for each layer name the number of classes, the lower deviation probabilty for the respective marginal class and the standard deviation. If the number of classes ist set to 1, then no discritization of the layer thickness will be made. If it is intended to use a concrete layer thickness interpretation, then the input of the significance level is necessary."
		End Select

	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		' Neither button reads or checks the grid, so the entered values stay in the form's
		' controls.
		AD_0.Mod_0.Prog_Abfrage = 2
		Me.Close()
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		' Stores 1 to mark that the user chose to apply the entries.
		AD_0.Mod_0.Prog_Abfrage = 1
		Me.Close()
	End Sub
End Class
