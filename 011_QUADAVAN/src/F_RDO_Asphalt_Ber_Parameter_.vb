' Lets the user view and edit shared calculation settings held in two arrays, Prog_Para_KontaktSp
' (contact stress mode and its R and sigma values) and Prog_Para_BerOpt (option flags with their
' numeric values). On load, the captions are set for the selected language, and
' F_RDO_Ber_Para_setzen copies the stored codes into the controls. The CheckedChanged handlers
' keep the text boxes enabled or disabled, and filled, to match their option. Only Button_OK_Click
' writes the controls back into the arrays, turning each checkbox into a 0/1 code. Cancel and "set
' standard values" change nothing stored.
Imports AD_0

Public Class F_RDO_Asphalt_Ber_Parameter_
    ''' <summary>
    ''' For a language index other than 1 or 2, the designer captions stay as they are and Combo_QDZ
    ''' is neither cleared nor refilled.
    ''' </summary>
    Private Sub F_RDO_Asphalt_Ber_Parameter__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sprachabhängige Anpassung
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1 'deutsch
                Me.Text = "Berechnungsparameter"
                Me.GroupBox_Bel_Para.Text = "Belastungsparameter"
                Me.Label_Kontaktspannung.Text = "Berechnung der Radkontaktspannung mit:"
                Me.Radio_Rkonstant.Text = "R konstant"
                Me.Radio_Sigkonstant.Text = "Sigma konstant"
                Me.GroupBox_QDZ.Text = "Querdehnzahl"
                Me.Label_QDZ.Text = "Art der Berechnung:"
                ' The combo is rebuilt before F_RDO_Ber_Para_setzen runs, so its SelectedIndex 0
                ' and 1 always refer to these two entries.
                Me.Combo_QDZ.Items.Clear()
                Me.Combo_QDZ.Items.Add("nach Witzack")
                Me.Combo_QDZ.Items.Add("aus Tabelle Berechnungsmodell")
                Me.GroupBox_BerSteif.Text = "Berechnungsoptionen der Steifigkeiten"
                Me.Check_Ber_Frequ_Asp.Text = "Berechnungsfrequenz für Asphaltmaterialien anpassen"
                Me.Check_SModul_ToB.Text = "Schichtmodul der ToB und FSS über Schichtdicke und EV2-Wert berechnen"
                Me.Check_kryo.Text = "Berücksichtigung der kryogenen Zugdehnungen deaktivieren"
                Me.check_g.Text = "Normfallbeschleunigung g anpassen"
                Me.GroupBox_BerErm.Text = "Berechnungsoptionen für Ermüdungsfunktion"
                Me.CheckBox_TErm.Text = "Temperaturabhängigkeit der Ermüdungsfunktion berücksichtigen"
                Me.CheckBox_NW_HGT.Text = "Nachweis HGT nach RDO 09/21 durchführen (wenn deaktiviert nach RDO 09)"
                Me.GroupBox_Optimierung.Text = "Optimierungsoptionen für Berechnung"
                Me.Check_keineZwE.Text = "Zwischenergebnisse nicht speichern"
                Me.Check_BerBeschl.Text = "Berechnung beschleunigen"
                Me.Button_OK.Text = "OK"
                Me.Button_Schliessen.Text = "Abbrechen"
                Me.Button_Standardwerte.Text = "Standardwerte setzen"

            Case 2 'englisch
                Me.Text = "Calculation parameters"
                Me.GroupBox_Bel_Para.Text = "Loading parameters"
                Me.Label_Kontaktspannung.Text = "Calculation of contact stress unsing:"
                Me.Radio_Rkonstant.Text = "constant R"
                Me.Radio_Sigkonstant.Text = "constant sigma"
                Me.GroupBox_QDZ.Text = "Poissons ratio"
                Me.Label_QDZ.Text = "Method for calculation:"
                Me.Combo_QDZ.Items.Clear()
                Me.Combo_QDZ.Items.Add("according to Witzack")
                Me.Combo_QDZ.Items.Add("from table calculation model")
                Me.GroupBox_BerSteif.Text = "Calculation options for stiffnesses"
                Me.Check_Ber_Frequ_Asp.Text = "Customize calculation frequency for asphalt materials"
                Me.Check_SModul_ToB.Text = "Calculation layer modulus of unbound mat. using thickness and EV2-value"
                Me.Check_kryo.Text = "Deactivate consideration of cryogenic strains"
                Me.check_g.Text = "Customize acceleration of gravity g "
                Me.GroupBox_BerErm.Text = "Calculation options for fatigue function"
                Me.CheckBox_TErm.Text = "Consideration the temperature dependency of fatigue function"
                Me.CheckBox_NW_HGT.Text = "Nachweis HGT nach RDO 09/21 durchführen (wenn deaktiviert nach RDO 09)"
                Me.GroupBox_Optimierung.Text = "Optimisation of calculation procedures"
                Me.Check_keineZwE.Text = "No saving of interim results "
                Me.Check_BerBeschl.Text = "Accelerate calculations"
                Me.Button_OK.Text = "OK"
                Me.Button_Schliessen.Text = "Abort"
                Me.Button_Standardwerte.Text = "Set standard values"
        End Select

        ' This must come after the combo items are filled, because the stored settings are applied
        ' by choosing combo indices.
        Call F_RDO_Ber_Para_setzen()
    End Sub

    ''' <summary>
    ''' Maps each stored code onto a control. A value matched by none of the If tests leaves that
    ''' control in its designer state. Setting Checked raises the CheckedChanged handlers below,
    ''' which also switch the related text boxes.
    ''' </summary>
    Sub F_RDO_Ber_Para_setzen()

        ' Both stored values are loaded, so OK keeps the value of the inactive mode.
        If Prog_Para_KontaktSp(1) = 2 Then 'sigma
            Radio_Sigkonstant.Checked = True
            TextBox_R.Text = Prog_Para_KontaktSp(2)
            TextBox_Sig.Text = Prog_Para_KontaktSp(3)
        Else 'R
            Radio_Rkonstant.Checked = True
            TextBox_R.Text = Prog_Para_KontaktSp(2)
            TextBox_Sig.Text = Prog_Para_KontaktSp(3)
        End If

        ' Code 1 selects the first entry and code 2 the second. Button_OK_Click uses the same
        ' mapping in reverse.
        If Prog_Para_BerOpt(1) = 1 Then Combo_QDZ.SelectedIndex = 0
        If Prog_Para_BerOpt(1) = 2 Then Combo_QDZ.SelectedIndex = 1


        ' When the option is off, the box shows the fallback frequency 10, the same value OK
        ' stores when the box is unchecked.
        If Prog_Para_BerOpt(7) = 0 Then
            Check_Ber_Frequ_Asp.Checked = False
            TextBox_Frequenz.Text = "10"
        End If
        If Prog_Para_BerOpt(7) = 1 Then
            Check_Ber_Frequ_Asp.Checked = True
            TextBox_Frequenz.Text = Prog_Para_BerOpt(8)
        End If

        If Prog_Para_BerOpt(9) = 0 Then Check_SModul_ToB.Checked = False
        If Prog_Para_BerOpt(9) = 1 Then Check_SModul_ToB.Checked = True

        If Prog_Para_BerOpt(10) = 0 Then Check_kryo.Checked = False
        If Prog_Para_BerOpt(10) = 1 Then Check_kryo.Checked = True

        ' When g is not customised, the box shows 9,81 with a decimal comma and is disabled. The
        ' stored value in index 12 is then not displayed.
        If Prog_Para_BerOpt(11) = 0 Then
            check_g.Checked = False
            TextBox_g.Text = "9,81"
            TextBox_g.Enabled = False
        End If
        If Prog_Para_BerOpt(11) = 1 Then
            check_g.Checked = True
            TextBox_g.Text = Prog_Para_BerOpt(12)
            TextBox_g.Enabled = True
        End If

        ' Indices 13 to 16 treat every value other than 1 as off.
        If Prog_Para_BerOpt(15) = 1 Then CheckBox_TErm.Checked = True Else CheckBox_TErm.Checked = False

        If Prog_Para_BerOpt(16) = 1 Then CheckBox_NW_HGT.Checked = True Else CheckBox_NW_HGT.Checked = False

        If Prog_Para_BerOpt(13) = 1 Then Check_BerBeschl.Checked = True Else Check_BerBeschl.Checked = False

        If Prog_Para_BerOpt(14) = 1 Then Check_keineZwE.Checked = True Else Check_keineZwE.Checked = False

    End Sub

    ''' <summary>
    ''' Acts only when this radio becomes checked, so the event for the radio losing its check does
    ''' nothing. Both boxes get a default if blank, so OK always finds text to convert for both
    ''' values.
    ''' </summary>
    Private Sub Radio_Rkonstant_CheckedChanged(sender As Object, e As EventArgs) Handles Radio_Rkonstant.CheckedChanged
        If Radio_Rkonstant.Checked = True Then
            TextBox_R.Enabled = True
            If TextBox_R.Text = "" Then TextBox_R.Text = "150"
            TextBox_Sig.Enabled = False
            If TextBox_Sig.Text = "" Then TextBox_Sig.Text = "0,8"
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the R handler: only the sigma box stays editable, and blank boxes get the same
    ''' defaults 150 and 0,8.
    ''' </summary>
    Private Sub Radio_Sigkonstant_CheckedChanged(sender As Object, e As EventArgs) Handles Radio_Sigkonstant.CheckedChanged
        If Radio_Sigkonstant.Checked = True Then
            TextBox_R.Enabled = False
            If TextBox_R.Text = "" Then TextBox_R.Text = "150"
            TextBox_Sig.Enabled = True
            If TextBox_Sig.Text = "" Then TextBox_Sig.Text = "0,8"
        End If

    End Sub

    ''' <summary>
    ''' Only resets the controls. Nothing reaches the shared arrays until OK is pressed.
    ''' </summary>
    Private Sub Button_Standardwerte_Click(sender As Object, e As EventArgs) Handles Button_Standardwerte.Click
        Radio_Rkonstant.Checked = True
        TextBox_R.Text = 150
        TextBox_Sig.Text = "0,8"
        ' Index 1 is the table-model entry, which OK saves as code 2.
        Combo_QDZ.SelectedIndex = 1
        Check_Ber_Frequ_Asp.Checked = False
        TextBox_Frequenz.Text = "10"
        Check_SModul_ToB.Checked = True
        Check_kryo.Checked = False
        check_g.Checked = False
        TextBox_g.Text = "9,81"
        CheckBox_TErm.Checked = False
        CheckBox_NW_HGT.Checked = False
        Check_BerBeschl.Checked = True
        Check_keineZwE.Checked = False
    End Sub

    ''' <summary>
    ''' Closes without writing, so the arrays keep the values they had when the form opened.
    ''' </summary>
    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes every control back into the shared arrays, then closes the form.
    ''' </summary>
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' Both R and sigma are saved in either mode. Only index 1 records which one is active: 2
        ' means sigma, 1 means R.
        If Radio_Sigkonstant.Checked Then
            Prog_Para_KontaktSp(1) = 2
            Prog_Para_KontaktSp(3) = Str2Val(TextBox_Sig.Text)
            Prog_Para_KontaktSp(2) = Str2Val(TextBox_R.Text)
        Else
            Prog_Para_KontaktSp(1) = 1
            Prog_Para_KontaktSp(2) = Str2Val(TextBox_R.Text)
            Prog_Para_KontaktSp(3) = Str2Val(TextBox_Sig.Text)
        End If

        ' Any index other than 0, including -1 when nothing is selected, is stored as code 2.
        If Combo_QDZ.SelectedIndex = 0 Then Prog_Para_BerOpt(1) = 1 Else Prog_Para_BerOpt(1) = 2

        If Check_Ber_Frequ_Asp.Checked Then
            Prog_Para_BerOpt(7) = 1
            Prog_Para_BerOpt(8) = Str2Val(TextBox_Frequenz.Text)
            ' A non-positive result falls back to 10. For example, entering "0" or "-5" stores 10
            ' while the flag stays 1.
            If Prog_Para_BerOpt(8) <= 0 Then Prog_Para_BerOpt(8) = 10
        Else
            Prog_Para_BerOpt(7) = 0
            Prog_Para_BerOpt(8) = 10
        End If

        If Not Check_SModul_ToB.Checked Then Prog_Para_BerOpt(9) = 0 Else Prog_Para_BerOpt(9) = 1

        If Check_kryo.Checked Then
            Prog_Para_BerOpt(10) = 1
        Else
            Prog_Para_BerOpt(10) = 0
        End If

        ' Handled like the frequency: when the option is unchecked, the text box is ignored and
        ' 9.81 is stored. A customised value of zero or below also becomes 9.81.
        If check_g.Checked Then
            Prog_Para_BerOpt(11) = 1
            Prog_Para_BerOpt(12) = Str2Val(TextBox_g.Text)
            If Prog_Para_BerOpt(12) <= 0 Then Prog_Para_BerOpt(12) = 9.81
        Else
            Prog_Para_BerOpt(11) = 0
            Prog_Para_BerOpt(12) = 9.81
        End If

        ' Each checkbox becomes a 1/0 flag, the reverse of the mapping in F_RDO_Ber_Para_setzen.
        If CheckBox_TErm.Checked = True Then Prog_Para_BerOpt(15) = 1 Else Prog_Para_BerOpt(15) = 0

        If CheckBox_NW_HGT.Checked = True Then Prog_Para_BerOpt(16) = 1 Else Prog_Para_BerOpt(16) = 0

        If Check_BerBeschl.Checked = True Then Prog_Para_BerOpt(13) = 1 Else Prog_Para_BerOpt(13) = 0

        If Check_keineZwE.Checked = True Then Prog_Para_BerOpt(14) = 1 Else Prog_Para_BerOpt(14) = 0


        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses ReadOnly instead of Enabled, unlike the g box. Unchecking puts the shown frequency back
    ''' to 10.
    ''' </summary>
    Private Sub Check_Ber_Frequ_Asp_CheckedChanged(sender As Object, e As EventArgs) Handles Check_Ber_Frequ_Asp.CheckedChanged
        If Check_Ber_Frequ_Asp.Checked Then
            TextBox_Frequenz.ReadOnly = False
        Else
            TextBox_Frequenz.ReadOnly = True
            TextBox_Frequenz.Text = 10
        End If
    End Sub

    ''' <summary>
    ''' Unchecking resets the shown value to 9,81. Checking only re-enables the box and keeps
    ''' whatever text it holds.
    ''' </summary>
    Private Sub check_g_CheckedChanged(sender As Object, e As EventArgs) Handles check_g.CheckedChanged
        If Not check_g.Checked Then
            TextBox_g.Text = "9,81"
            TextBox_g.Enabled = False
        End If
        If check_g.Checked Then
            TextBox_g.Enabled = True
        End If

    End Sub

End Class
