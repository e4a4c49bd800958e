Imports AD_0.Mod_0
Imports AD_0.Mod_6
Imports AD_0.Func_2

Public Class F_ANA_Gen_Modell_Para_MLT_

    Private Sub F_ANA_Gen_Modell_Para_MLT__Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim spn As Integer = Prog_SPN_index

        Select Case spn
            Case 1 'deuts
                ' Text des Formulars
                Me.Text = "ADtoPave - Modellparameter MLT"
            Case 2
                Me.Text = "ADtoPave - Modell parameter MLT"
        End Select

        '  Aufruf Subroutinen  _____________________________________________________________________________________________________
        SELVALIO_Modell_Para_setzen_MLT()

    End Sub

    ' Vorbelegung der Eingabewerte - Modellgeometrie
    '========================================================================================
    Public Sub SELVALIO_Modell_Para_setzen_MLT()

        If ANA_Modell_Para(1) <> 0 Then
            ANA2_txt_xMass.Text = ANA_Modell_Para(1)
        End If

        If ANA_Modell_Para(2) <> 0 Then
            ANA2_txt_yMass.Text = ANA_Modell_Para(2)
        End If

        ' A box locked by the caller already shows the depth of the layers.
        If ANA_Modell_Para(3) <> 0 And ANA2_txt_zMass.Enabled Then
            ANA2_txt_zMass.Text = ANA_Modell_Para(3)
        End If

        If ANA_Modell_Para(4) <> 0 Then
            ' Mesh grade is stored 1-based (1 = fein, 3 = grob); 0 means unset.
            ANA2_combo_GradVerm.SelectedIndex = ANA_Modell_Para(4) - 1
        End If

        If ANA_Modell_Para(0) <> Nothing Then
            ANA2_txt_OBFMod_Bez.Text = ANA_Modell_Para(0)
        End If

        If ANA_Raster_Mod_Koord(0, 0, 0) <> Nothing Then

            ' Metres back to the centimetre entry, e.g. 0.04 gives "4", which must equal a list
            ' entry to be selected. The cell size is the entry times 3 (mittel) or 9 (grob), so
            ' that factor is taken off: 0.12 at mittel gives "4".
            Dim str As String = ANA_Raster_Mod_Koord(0, 0, 0) * 100 / 3 ^ (ANA_Modell_Para(4) - 1)
            ANA2_combo_Raster.SelectedItem = str

        End If

    End Sub


    ' Erzeugung boolscher Schlüssel Eingabe Modellgeometrie
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ANA_Modell_Para(1) = Str2Val(ANA2_txt_xMass.Text)
        ANA_Modell_Para(2) = Str2Val(ANA2_txt_yMass.Text)
        ANA_Modell_Para(3) = Str2Val(ANA2_txt_zMass.Text)

        ' The extents are already written to the shared array when an entry is not positive and
        ' the dialog stays open without setting Prog_Abfrage.
        If ANA_Modell_Para(1) <= 0 Or ANA_Modell_Para(2) <= 0 Or ANA_Modell_Para(3) <= 0 Then
            Exit Sub
        End If

        ' No selection gives -1 + 1 = 0, which loading treats as unset.
        ANA_Modell_Para(4) = ANA2_combo_GradVerm.SelectedIndex + 1

        Dim OBF_Mod_Bez As String


        OBF_Mod_Bez = ANA2_txt_OBFMod_Bez.Text
        ' An empty name keeps the dialog open with name and raster unchanged.
        If OBF_Mod_Bez = "" Then
            Exit Sub
        End If
        ANA_Modell_Para(0) = OBF_Mod_Bez
        ' The list shows centimetres but the value is stored in metres, so "20" becomes 0.2.
        ANA_Raster_Mod_Koord(0, 0, 0) = Str2Val(ANA2_combo_Raster.SelectedItem) / 100


        '   Fenster schließen  
        '-----------------------------------------------------------------
        Prog_Abfrage = 1

        Me.Close()

    End Sub


    ' Abbruch Eingabe
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Prog_Abfrage = 0 ' Eingabeabbruch
        Me.Close()

    End Sub


End Class
