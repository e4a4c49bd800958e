Imports AD_0.Mod_0
Imports AD_0.Mod_6

''' <summary>
''' Bearbeitung des Oberflächenmodells (FEM3D und Mehrschichtentheorie).
''' ANA_Mod_Status = 1 (Belastung einfügen): Linksklick setzt die Belastungsfläche in das getroffene Raster
''' (SELVALIO_Gen_Modell_OBF 3), Rechtsklick fügt eine weitere hinzu (5), die Pfeile verschieben sie um ein
''' Rastermass der Belastung (4). Bei der Mehrschichtentheorie gelten Radius und Lastwerte aus den Feldern.
''' ANA_Mod_Status = 2 (OBF vernetzen): Linksklick wählt ein Raster (SELVALIO_Gen_Modell_OBF_verfeinern 1),
''' das Muster zeigt die Teilung (2), "Verfeinern" übernimmt sie (3).
''' OK setzt Prog_Abfrage = 1 (bei FEM3D werden die Belastungsflächen vorher vernetzt und als Lasten übernommen);
''' Abbrechen lässt Prog_Abfrage bei 0, der Aufrufer stellt dann die Raster wieder her.
''' </summary>
Public Class F_ANA_Gen_OBF_Modell_FEM3D_

    Private Raster_akt As Integer
    Private M_PosX, M_PosY As Integer

    Private Sub F_ANA_Gen_OBF_Modell_FEM3D__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Prog_SPN_index = 2 Then
            Label_Hinweis_Bel.Text = "Left click: place loading, right click: add loading, arrows: move."
            Label_Hinweis_Verf.Text = "Left click: select grid element, then choose the pattern."
            Label_Radius.Text = "Radius [m]:"
            Label_Muster.Text = "Pattern:"
            Button_Verfeinern.Text = "Refine"
            Button_Abbrechen.Text = "Cancel"
        End If
        Panel_Belastung.Visible = (ANA_Mod_Status = 1)
        Panel_MLT.Visible = (ANA_Mod_Status = 1 And ANA_Ber_Methode = 1)
        Panel_Vernetzung.Visible = (ANA_Mod_Status = 2)
        ' Das Verschieben um ein Rastermass gilt nur für die Belastungsflächen des FEM3D-Modells.
        Button_links.Enabled = (ANA_Ber_Methode = 2) : Button_rechts.Enabled = (ANA_Ber_Methode = 2)
        Button_oben.Enabled = (ANA_Ber_Methode = 2) : Button_unten.Enabled = (ANA_Ber_Methode = 2)
        If ANA_Mod_Status = 2 Then
            Me.Text = If(Prog_SPN_index = 2, "Mesh surface model", "OBF-Modell vernetzen")
        Else
            Me.Text = If(Prog_SPN_index = 2, "Insert loading", "Belastung einfügen")
        End If
        Raster_akt = 0
        M_PosX = -1 : M_PosY = -1
    End Sub

    Private Sub F_ANA_Gen_OBF_Modell_FEM3D__Shown(sender As Object, e As EventArgs) Handles Me.Shown
        OBF_zeichnen()
    End Sub

    Private Sub OBF_zeichnen()
        If ANA_Mod_Status = 2 Then
            Verfeinern(0)
        ElseIf ANA_Ber_Methode = 1 Then
            SELVALIO_Gen_Modell_OBF_MLT(2, M_PosX, M_PosY, PicBox_OBF)
        Else
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF(2, 0, 0, PicBox_OBF)
        End If
    End Sub

    Private Sub Verfeinern(ByVal temp_index As Integer, Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0)
        Dim Art As Integer = ComboBox_Muster.SelectedIndex + 1
        If ANA_Ber_Methode = 1 Then
            SELVALIO_Gen_Modell_OBF_verfeinern_MLT(temp_index, Art, Raster_akt, x, y, PicBox_OBF)
        Else
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_verfeinern(temp_index, Art, Raster_akt, x, y, PicBox_OBF)
        End If
    End Sub

    ' Radius und Lastwerte der Mehrschichtentheorie in Zeile 0 (Spalten 3 bis 6) der Modellbelastung
    Private Sub Belastung_MLT_setzen()
        If UBound(ANA_Raster_Mod_Bel, 2) < 6 Then ReDim Preserve ANA_Raster_Mod_Bel(UBound(ANA_Raster_Mod_Bel, 1), 6)
        ANA_Raster_Mod_Bel(0, 3) = Str2Val(TextBox_Radius.Text)
        ANA_Raster_Mod_Bel(0, 4) = Str2Val(TextBox_Fx.Text)
        ANA_Raster_Mod_Bel(0, 5) = Str2Val(TextBox_Fy.Text)
        ANA_Raster_Mod_Bel(0, 6) = Str2Val(TextBox_Fz.Text)
    End Sub

    Private Sub PicBox_OBF_MouseDown(sender As Object, e As MouseEventArgs) Handles PicBox_OBF.MouseDown
        If ANA_Mod_Status = 2 Then
            If e.Button = MouseButtons.Left Then Verfeinern(1, e.X, e.Y)
            Exit Sub
        End If
        Dim index As Integer = If(e.Button = MouseButtons.Right, 5, 3)
        If index = 3 Then M_PosX = e.X : M_PosY = e.Y
        If ANA_Ber_Methode = 1 Then
            Belastung_MLT_setzen()
            SELVALIO_Gen_Modell_OBF_MLT(index, e.X, e.Y, PicBox_OBF)
        Else
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF(index, e.X, e.Y, PicBox_OBF)
        End If
    End Sub

    ' ANA_Mod_Move_index(1..4): +x, +y, -x, -y um ein Rastermass der Belastung
    Private Sub Verschieben(ByVal temp_Richtung As Integer)
        If M_PosX < 0 Then Exit Sub
        ANA_Mod_Move_index = New Integer(4) {}
        ANA_Mod_Move_index(temp_Richtung) = 1
        SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF(4, M_PosX, M_PosY, PicBox_OBF)
        ANA_Mod_Move_index = New Integer(4) {}
    End Sub

    Private Sub Button_rechts_Click(sender As Object, e As EventArgs) Handles Button_rechts.Click
        Verschieben(1)
    End Sub

    Private Sub Button_oben_Click(sender As Object, e As EventArgs) Handles Button_oben.Click
        Verschieben(2)
    End Sub

    Private Sub Button_links_Click(sender As Object, e As EventArgs) Handles Button_links.Click
        Verschieben(3)
    End Sub

    Private Sub Button_unten_Click(sender As Object, e As EventArgs) Handles Button_unten.Click
        Verschieben(4)
    End Sub

    Private Sub ComboBox_Muster_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Muster.SelectedIndexChanged
        If Raster_akt <> 0 Then Verfeinern(2)
    End Sub

    Private Sub Button_Verfeinern_Click(sender As Object, e As EventArgs) Handles Button_Verfeinern.Click
        If Raster_akt = 0 Or ComboBox_Muster.SelectedIndex = -1 Then Exit Sub
        Verfeinern(3)
        Raster_akt = 0
        Verfeinern(0)
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        If ANA_Mod_Status = 1 And ANA_Ber_Methode = 2 And ANA_Mod_Bel(0, 0) > 0 Then
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_OBF_vernetzen_Bel()
            SELVALIO_Gen_Modell_FEM3D.SELVALIO_Gen_Modell_Belastung()
        End If
        Prog_Abfrage = 1
        Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ANA_Mod_Bel(0, 0) = 0
        Prog_Abfrage = 0
        Close()
    End Sub

End Class
