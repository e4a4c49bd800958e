' Shows and edits calculation parameters held in the shared arrays SPP_Para_KontaktSp and
' SPP_Para_BerOpt, which are declared outside this class. On load the captions are set in German
' or English from Prog_SPN_index, then _SPP_Para_setzen copies the array values into the controls.
' OK parses the control texts with Str2Val, writes them back into the arrays and closes. Abbrechen
' closes without writing anything. Standardwerte only resets the controls, so nothing is stored
' until OK is pressed.
Imports AD_0.Mod_0
Imports AD_0.Mod_7
Imports AD_0.Func_2
Public Class F_SPP_BerParameter_
    Private Sub F_SPP_BerParameter__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only index 1 (German) and 2 (English) set captions; any other value keeps the designer
        ' texts.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Berechnungsparameter"
                GroupBox_Bel_Para.Text = "Belastungsparameter"
                Label_Kontaktspannung.Text = "Berechnung der Radkontaktspannung mit:"
                Radio_Rkonstant.Text = "R konstant"
                Radio_Sigkonstant.Text = "Sigma konstant"
                GroupBox_QDZ.Text = "Querdehnzahl"
                Label_QDZ.Text = "Art der Berechnung:"
                ' The combo list is rebuilt in a fixed order so that SelectedIndex 0 and 1
                ' correspond to SPP_Para_BerOpt(1) values 1 and 2, both when loading and on OK.
                Combo_QDZ.Items.Clear()
                Combo_QDZ.Items.Add("nach Witzack")
                Combo_QDZ.Items.Add("aus Tabelle Berechnungsmodell")
                GroupBox_BerSteif.Text = "Berechnungsoptionen der Steifigkeiten"
                Check_Ber_Frequ_Asp.Text = "Berechnungsfrequenz für Asphaltmaterialien anpassen"
                Check_SModul_ToB.Text = "Schichtmodul der ToB und FSS über Schichtdicke und EV2-Wert berechnen"
                Check_kryo.Text = "Berücksichtigung der kryogenen Zugdehnungen deaktivieren"
                check_g.Text = "Normfallbeschleunigung g anpassen"
                GroupBox_BerSpurrinne.Text = "Berechnungsoptionen für Spurrinne"
                CheckBox_AusglHDehnung.Text = "Ausgleich der horizontalen Dehnungen an Schichtgrenze"
                Button_OK.Text = "OK"
                Button_Schliessen.Text = "Abbrechen"
                Button_Standardwerte.Text = "Standardwerte setzen"
            Case 2
                Me.Text = "Calculation parameters"
                GroupBox_Bel_Para.Text = "Loading parameters"
                Label_Kontaktspannung.Text = "Calculation of contact stress unsing:"
                Radio_Rkonstant.Text = "constant R"
                Radio_Sigkonstant.Text = "constant sigma"
                GroupBox_QDZ.Text = "Poissons ratio"
                Label_QDZ.Text = "Method for calculation:"
                Combo_QDZ.Items.Clear()
                Combo_QDZ.Items.Add("according to Witzack")
                Combo_QDZ.Items.Add("from table calculation model")
                GroupBox_BerSteif.Text = "Calculation options for stiffnesses"
                Check_Ber_Frequ_Asp.Text = "Customize calculation frequency for asphalt materials"
                Check_SModul_ToB.Text = "Calculation layer modulus of unbound mat. using thickness and EV2-value"
                Check_kryo.Text = "Deactivate consideration of cryogenic strains"
                check_g.Text = "Customize acceleration of gravity g "
                GroupBox_BerSpurrinne.Text = "Berechnungsoptionen für Spurrinne"
                CheckBox_AusglHDehnung.Text = "Ausgleich der horizontalen Dehnungen an Schichtgrenze"
                Button_OK.Text = "OK"
                Button_Schliessen.Text = "Abort"
                Button_Standardwerte.Text = "Set standard values"
        End Select
        ' Runs after the combo items exist, because _SPP_Para_setzen sets Combo_QDZ.SelectedIndex,
        ' which needs a filled list.
        _SPP_Para_setzen()
    End Sub
    ''' <summary>
    ''' Copies the arrays into the controls. SPP_Para_KontaktSp(1) = 2 selects constant sigma, and
    ''' any other value selects constant R. Both text boxes are filled from elements 2 and 3 in
    ''' either mode.
    ''' </summary>
    Public Sub _SPP_Para_setzen()
        'Berechnungsparameter
        If SPP_Para_KontaktSp(1) = 2 Then
            Radio_Sigkonstant.Checked = True
            TextBox_Sig.Text = SPP_Para_KontaktSp(3)
            TextBox_R.Text = SPP_Para_KontaktSp(2)
        Else
            Radio_Rkonstant.Checked = True
            TextBox_R.Text = SPP_Para_KontaktSp(2)
            TextBox_Sig.Text = SPP_Para_KontaktSp(3)
        End If
        ' A SPP_Para_BerOpt(1) value other than 1 or 2 leaves the combo selection unchanged.
        If SPP_Para_BerOpt(1) = 1 Then
            Combo_QDZ.SelectedIndex = 0
        End If
        If SPP_Para_BerOpt(1) = 2 Then
            Combo_QDZ.SelectedIndex = 1
        End If
        ' When the option is off, the box shows 10 instead of the stored SPP_Para_BerOpt(8).
        ' Setting Checked also fires Check_Ber_Frequ_Asp_CheckedChanged.
        If SPP_Para_BerOpt(7) = 0 Then
            Check_Ber_Frequ_Asp.Checked = False
            TextBox_Frequenz.Text = "10"
        End If
        If SPP_Para_BerOpt(7) = 1 Then
            Check_Ber_Frequ_Asp.Checked = True
            TextBox_Frequenz.Text = SPP_Para_BerOpt(8)
        End If
        If SPP_Para_BerOpt(9) = 0 Then
            Check_SModul_ToB.Checked = False
        End If
        If SPP_Para_BerOpt(9) = 1 Then
            Check_SModul_ToB.Checked = True
        End If
        If SPP_Para_BerOpt(10) = 0 Then
            Check_kryo.Checked = False
        End If
        If SPP_Para_BerOpt(10) = 1 Then
            Check_kryo.Checked = True
        End If
        ' The default g is written with a decimal comma, matching the other default texts in this
        ' form.
        If SPP_Para_BerOpt(11) = 0 Then
            check_g.Checked = False
            TextBox_g.Text = "9,81"
            TextBox_g.Enabled = False
        End If
        If SPP_Para_BerOpt(11) = 1 Then
            check_g.Checked = True
            TextBox_g.Text = SPP_Para_BerOpt(12)
            TextBox_g.Enabled = True
        End If
        ' Any value other than 1 clears the box, so unset or unknown values show as off.
        If SPP_Para_BerOpt(17) = 1 Then
            CheckBox_AusglHDehnung.Checked = True
        Else
            CheckBox_AusglHDehnung.Checked = False

        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the control state back into the arrays. R and sigma are both stored whichever mode is
    ''' chosen, so the unused value survives a mode switch.
    ''' </summary>
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        'Kontaktspannung
        If Radio_Sigkonstant.Checked = True Then
            SPP_Para_KontaktSp(1) = 2
            SPP_Para_KontaktSp(3) = Str2Val(TextBox_Sig.Text)
            SPP_Para_KontaktSp(2) = Str2Val(TextBox_R.Text)
        Else
            SPP_Para_KontaktSp(1) = 1
            SPP_Para_KontaktSp(2) = Str2Val(TextBox_R.Text)
            SPP_Para_KontaktSp(3) = Str2Val(TextBox_Sig.Text)
        End If
        'Berechnungsoptionen
        If Combo_QDZ.SelectedIndex = 0 Then
            SPP_Para_BerOpt(1) = 1
        Else
            SPP_Para_BerOpt(1) = 2
        End If
        If Check_Ber_Frequ_Asp.Checked = True Then
            SPP_Para_BerOpt(7) = 1
            SPP_Para_BerOpt(8) = Str2Val(TextBox_Frequenz.Text)
            ' A parsed frequency of zero or below is replaced by 10. For example, "-5" is stored
            ' as 10.
            If SPP_Para_BerOpt(8) <= 0 Then SPP_Para_BerOpt(8) = 10
        Else
            SPP_Para_BerOpt(7) = 0
            SPP_Para_BerOpt(8) = 10
        End If
        If Check_SModul_ToB.Checked = False Then
            SPP_Para_BerOpt(9) = 0
        Else
            SPP_Para_BerOpt(9) = 1
        End If
        If Check_kryo.Checked = True Then
            SPP_Para_BerOpt(10) = 1
        Else
            SPP_Para_BerOpt(10) = 0
        End If
        If check_g.Checked = True Then
            SPP_Para_BerOpt(11) = 1
            SPP_Para_BerOpt(12) = Str2Val(TextBox_g.Text)
            ' As with the frequency, a non-positive g, for example "0", falls back to 9.81.
            If SPP_Para_BerOpt(12) <= 0 Then SPP_Para_BerOpt(12) = 9.81
        Else
            SPP_Para_BerOpt(11) = 0
            SPP_Para_BerOpt(12) = 9.81
        End If
        ' Set to 1 on every OK. No control on this form reads or shows element 13.
        SPP_Para_BerOpt(13) = 1
        'spurrinne
        If CheckBox_AusglHDehnung.Checked = True Then
            SPP_Para_BerOpt(17) = 1
        Else
            SPP_Para_BerOpt(17) = 0
        End If



        'Ende
        Me.Close()

    End Sub

    ''' <summary>
    ''' The frequency box is editable only while the option is checked. Unchecking makes it
    ''' read-only and resets the text to 10, matching the value OK stores in that case.
    ''' </summary>
    Private Sub Check_Ber_Frequ_Asp_CheckedChanged(sender As Object, e As EventArgs) Handles Check_Ber_Frequ_Asp.CheckedChanged
        If Check_Ber_Frequ_Asp.Checked = True Then
            TextBox_Frequenz.ReadOnly = False
        Else
            TextBox_Frequenz.ReadOnly = True
            TextBox_Frequenz.Text = 10
        End If
    End Sub

    ''' <summary>
    ''' Uses Enabled rather than ReadOnly. Checking the box keeps whatever text is present, and
    ''' unchecking restores 9,81.
    ''' </summary>
    Private Sub check_g_CheckedChanged(sender As Object, e As EventArgs) Handles check_g.CheckedChanged
        If check_g.Checked = False Then
            TextBox_g.Text = "9,81"
            TextBox_g.Enabled = False
        End If
        If check_g.Checked = True Then
            TextBox_g.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Setzt die Felder auf die Vorgaben einer neuen Datei (VELLATO_GUI_loeschen); gespeichert wird erst mit OK.
    ''' </summary>
    Private Sub Button_Standardwerte_Click(sender As Object, e As EventArgs) Handles Button_Standardwerte.Click
        ' Changing these Checked values raises the CheckedChanged handlers above, which adjust the
        ' editability of the frequency and g boxes. Nothing reaches the arrays until OK is
        ' pressed.
        Radio_Rkonstant.Checked = True
        TextBox_R.Text = "150"
        TextBox_Sig.Text = "0,8"
        ' Index 1 corresponds to SPP_Para_BerOpt(1) = 2, the table-based method.
        Combo_QDZ.SelectedIndex = 1
        Check_Ber_Frequ_Asp.Checked = False
        TextBox_Frequenz.Text = "10"
        Check_SModul_ToB.Checked = True
        Check_kryo.Checked = False
        ' If check_g is already unchecked, no event is raised, so TextBox_g is also set directly
        ' on the next line.
        check_g.Checked = False
        TextBox_g.Text = "9,81"
        CheckBox_AusglHDehnung.Checked = False
    End Sub
End Class
