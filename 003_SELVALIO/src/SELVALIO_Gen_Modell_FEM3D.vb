Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_6
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports AD_0.Mod_GrafX3D
Imports AD_0.AD_MLT_Bib
Imports AD_0.Mod_Modell_Raster

Partial Module SELVALIO_Gen_Modell_FEM3D
    'Form Belastung bearbeiten
    '=========================
    '(01) Button
    Public ANA2_Gen_temp_PicBox As New PictureBox
    ''' <summary>
    ''' Funktion zur Eingabe/Bearbeitung von Belastungen auf Raster-Ebene
    ''' </summary>
    ''' 
    Public Sub SELVALIO_Gen_Belastung_bearbeiten()
        ' Modal, with a fresh form on each call, so no dialog state carries over between calls.
        Dim F_ANA_Gen_Belastung_FEM3D As New F_ANA_Gen_Belastung_FEM3D_
        F_ANA_Gen_Belastung_FEM3D.ShowDialog()   ' Aufruf
    End Sub
    '(02) PicBox Raster erstellen Button
    '''<summary>
    ''' Funktion zum Erstellen/Bearbeiten eines Raster für die Belastungsdefinition
    '''</summary>
    Sub SELVALIO_Gen_Belastung_FEM_erstellen(ByRef F_ANA_Gen_Belastung_FEM3D As F_ANA_Gen_Belastung_FEM3D_, temp_x As Double, temp_y As Double, temp_Raster As Double, temp_index As Integer)
        '=======================1========================2=========================3==============================4================
        '   Deklarierung lokaler Variablen
        '------------------------------------------------------------------------------------------------------------------------------
        Dim temp_Raster_Anzahl_x As Integer, temp_Raster_Anzahl_y As Integer, temp_Raster_Anzahl As Integer  ' Anzahl der möglichen Rasterelemente
        Dim iCounter As Integer, icount_x As Integer, icount_y As Integer   ' Rasterelementzähler
        Dim temp_Fak As Integer
        Dim temp_Abst_x As Integer, temp_Abst_y As Integer
        Dim temp_KOS_x As Integer, temp_KOS_y As Integer

        Dim temp_Belastung As Double
        Dim temp_PicBox_x As Integer, temp_PicBox_y As Integer

        '   Variableninitialisierung
        '------------------------------------------------------------------------------------------------------------------------------
        temp_PicBox_x = F_ANA_Gen_Belastung_FEM3D.PicBox.Width
        temp_PicBox_y = F_ANA_Gen_Belastung_FEM3D.PicBox.Height
        ' Für Hilfsmodell-Erstellung Pic-Box
        ANA2_Gen_temp_PicBox.Width = temp_PicBox_x
        ANA2_Gen_temp_PicBox.Height = temp_PicBox_y

        ''' Für Hilfsmodell-Erstellung Pic-Box
        Dim Grafik_Hlfs As New Bitmap(temp_PicBox_x, temp_PicBox_y)
        Dim GHP As Graphics = Graphics.FromImage(Grafik_Hlfs)
        Dim GRafikStift As New Pen(Color.Black)
        Dim ArrowPen As Pen = New Pen(Color.Black, 2)
        Dim BrushGreen As New SolidBrush(Color.LightGreen)
        Dim BrushRed As New SolidBrush(Color.Red)
        Dim FontX As New Font("Arial", 12)
        Dim myBrush As New System.Drawing.SolidBrush(Color.Black)

        '   Detailierte Berechnung einzelner Modellebenen
        '------------------------------------------------------------------------------------------------------------------------------
        ' max Element-Bruttofeldgröße bekommen
        If CInt(temp_PicBox_x / temp_x) < CInt(temp_PicBox_y / temp_y) Then
            temp_Fak = 0.8 * (temp_PicBox_x / temp_x)
        Else
            temp_Fak = 0.8 * (temp_PicBox_y / temp_y)
        End If

        ' Centres the grid. Example: PicBox 800 × 600 with extent 10 × 6 gives 800/10 = 80 < 600/6
        ' = 100, so temp_Fak = 64, temp_Abst_x = (800 − 640)/2 = 80 and temp_Abst_y = (600 −
        ' 384)/2 = 108.
        temp_Abst_x = (temp_PicBox_x - temp_Fak * temp_x) / 2
        temp_Abst_y = (temp_PicBox_y - temp_Fak * temp_y) / 2

        '   anahnd der vorgegebenen Wert das erste Modell aufstellen
        '------------------------------------------------------------------------------------------------------------------------------
        temp_Raster_Anzahl_x = temp_x / temp_Raster
        temp_Raster_Anzahl_y = temp_y / temp_Raster
        temp_Raster_Anzahl = temp_Raster_Anzahl_x * temp_Raster_Anzahl_y
        If temp_index = 0 Then
            ' Read before the ReDim below, which clears the array without Preserve; this keeps the
            ' weighting value (0,7) across a rebuilt grid. All per-element loads and the column-0
            ' markers are lost.
            temp_Belastung = ANA_Raster_Bel(0, 7)
            ' neues Belastungs Raster
            '------------------------
            If temp_Raster_Anzahl <= 4 Then
                ReDim ANA_Raster_Bel(0 To 4, 0 To 7)
                ReDim ANA_Raster_Bel_Koord(0 To 4, 0 To 4, 0 To 2)
            Else
                ReDim ANA_Raster_Bel(0 To temp_Raster_Anzahl, 0 To 7)
                ReDim ANA_Raster_Bel_Koord(0 To temp_Raster_Anzahl, 0 To 4, 0 To 2)
            End If

            ' Writing values to arrays
            '-------------------------
            temp_Raster_Anzahl = 0
            ' Elements are numbered with y running fastest: element k lies in column (k − 1) \ ny
            ' + 1. With 3 × 2 cells, element 4 is column 2, row 2. Corners go 1 bottom-left, 2
            ' top-left, 3 top-right, 4 bottom-right in model coordinates.
            For icount_x = 1 To temp_Raster_Anzahl_x
                For icount_y = 1 To temp_Raster_Anzahl_y
                    temp_Raster_Anzahl = temp_Raster_Anzahl + 1
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 1, 1) = (icount_x - 1) * temp_Raster
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 1, 2) = (icount_y - 1) * temp_Raster
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 2, 1) = (icount_x - 1) * temp_Raster
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 2, 2) = icount_y * temp_Raster
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 3, 1) = icount_x * temp_Raster
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 3, 2) = icount_y * temp_Raster
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 4, 1) = icount_x * temp_Raster
                    ANA_Raster_Bel_Koord(temp_Raster_Anzahl, 4, 2) = (icount_y - 1) * temp_Raster
                Next icount_y
            Next icount_x
            ANA_Raster_Bel(0, 1) = temp_Raster_Anzahl   ' Anzahl der Rasterelemente
            ANA_Raster_Bel(0, 2) = temp_x   ' X Ausdehnung
            ANA_Raster_Bel(0, 3) = temp_y   ' Y Ausdehnung
            ANA_Raster_Bel(0, 4) = temp_Raster  ' Rasterabstand
            ANA_Raster_Bel(0, 5) = 0    ' Bel. Index
            ANA_Raster_Bel(0, 6) = 0    ' Gew.Index
            ANA_Raster_Bel(0, 7) = temp_Belastung   ' Gew.
        End If
        ' With index 1 the stored cells are redrawn unchanged, but scale and margins still come
        ' from the temp_x and temp_y arguments. These must equal the stored (0,2) and (0,3),
        ' because the click search rebuilds the scale from the stored values.
        If temp_index = 1 Then temp_Raster_Anzahl = ANA_Raster_Bel(0, 1)       ' Alten Raster an Kal. individuieren
        For iCounter = 1 To temp_Raster_Anzahl       ' Element-Raster aufzeichnen
            ' Screen y is flipped so model y grows upward; with the example above, model point
            ' (0,0) lands at pixel (80, 492).
            Dim ptss() As Point = {New Point(CInt(ANA_Raster_Bel_Koord(iCounter, 1, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(iCounter, 1, 2) * temp_Fak) - temp_Abst_y),
                New Point(CInt(ANA_Raster_Bel_Koord(iCounter, 2, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(iCounter, 2, 2) * temp_Fak) - temp_Abst_y),
                New Point(CInt(ANA_Raster_Bel_Koord(iCounter, 3, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(iCounter, 3, 2) * temp_Fak) - temp_Abst_y),
                New Point(CInt(ANA_Raster_Bel_Koord(iCounter, 4, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(iCounter, 4, 2) * temp_Fak) - temp_Abst_y)}
            ' A positive column 0 draws the cell red; anything else draws it green.
            If ANA_Raster_Bel(iCounter, 0) > 0 Then
                GHP.FillPolygon(BrushRed, ptss)
            Else
                GHP.FillPolygon(BrushGreen, ptss)
            End If
            GHP.DrawPolygon(GRafikStift, ptss)
        Next iCounter

        '   KOS einfügen
        '------------------------------------------------------------------------------------------------------------------------------
        ' x-Achse
        temp_KOS_x = CInt(ANA_Raster_Bel_Koord(1, 1, 1) * temp_Fak) + temp_Abst_x
        temp_KOS_y = temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(1, 1, 2) * temp_Fak) - temp_Abst_y + 50
        GHP.DrawLine(ArrowPen, temp_KOS_x, temp_KOS_y, temp_KOS_x + 100, temp_KOS_y)
        GHP.DrawLine(ArrowPen, temp_KOS_x + 100, temp_KOS_y, temp_KOS_x + 90, temp_KOS_y - 5)
        GHP.DrawLine(ArrowPen, temp_KOS_x + 100, temp_KOS_y, temp_KOS_x + 90, temp_KOS_y + 5)
        GHP.DrawLine(ArrowPen, temp_KOS_x, temp_KOS_y - 5, temp_KOS_x, temp_KOS_y + 5)
        GHP.DrawString("x", FontX, myBrush, temp_KOS_x + 80, temp_KOS_y + 7)
        ' y-Achse
        temp_KOS_x = CInt(ANA_Raster_Bel_Koord(1, 1, 1) * temp_Fak) + temp_Abst_x - 50
        temp_KOS_y = temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(1, 1, 2) * temp_Fak) - temp_Abst_y
        GHP.DrawLine(ArrowPen, temp_KOS_x, temp_KOS_y, temp_KOS_x, temp_KOS_y - 100)
        GHP.DrawLine(ArrowPen, temp_KOS_x, temp_KOS_y - 100, temp_KOS_x - 5, temp_KOS_y - 90)
        GHP.DrawLine(ArrowPen, temp_KOS_x, temp_KOS_y - 100, temp_KOS_x + 5, temp_KOS_y - 90)
        GHP.DrawLine(ArrowPen, temp_KOS_x - 5, temp_KOS_y, temp_KOS_x + 5, temp_KOS_y)
        GHP.DrawString("y", FontX, myBrush, temp_KOS_x - 20, temp_KOS_y - 90)

        '(9) picbox + koord zeichnen
        '------------------------------------------------------------------------------------------------------------------------------
        GHP.Dispose()
        F_ANA_Gen_Belastung_FEM3D.PicBox.Image = Grafik_Hlfs

        ' PicBox als Temp rückspeichern
        ANA2_Gen_temp_PicBox.Image = F_ANA_Gen_Belastung_FEM3D.PicBox.Image

        ' Parameter Anzeigen
        F_ANA_Gen_Belastung_FEM3D.Textbox_Bel_Bez.Text = ANA_Raster_Bel_Name
        F_ANA_Gen_Belastung_FEM3D.Textbox_Bel_Raster.Text = ANA_Raster_Bel(0, 4)
        F_ANA_Gen_Belastung_FEM3D.Textbox_xAchse.Text = ANA_Raster_Bel(0, 2)
        F_ANA_Gen_Belastung_FEM3D.Textbox_yAchse.Text = ANA_Raster_Bel(0, 3)
    End Sub
    '(03) PicBox MouseClick
    ''' <summary>
    ''' Funktion zum Identifizieren eines Belastungs- Raster-Elementes und zum öffnen der Eingabeform zur Festlegung der Belastungswerte
    ''' </summary>
    Sub SELVALIO_Gen_Belastung_Raster_suchen(ByRef F_ANA_Gen_Belastung_FEM3D As F_ANA_Gen_Belastung_FEM3D_, temp_M_PosX As Integer, temp_M_PosY As Integer)
        '-------------------------------------------------------------------------------------------------------------------------------
        '2 lokale Variablen initialisieren
        '-------------------------------------------------------------------------------------------------------------------------------
        Dim temp_PicBox_x As Integer, temp_PicBox_y As Integer
        Dim R_Nummer As Integer
        ' Berechnung
        Dim temp_x As Double, temp_y As Double, temp_Anzahl As Integer, temp_Fak As Integer, temp_V_MPosX As Integer, temp_V_MPosY As Integer
        Dim temp_Raster As Double
        Dim temp_Abst_x As Integer, temp_Abst_y As Integer
        ' allgemeine 
        Dim iCounter As Integer
        Dim F_ANA_Gen_Belastung_Eiangabe As New F_ANA_Gen_Belastung_Eingabe_

        '-------------------------------------------------------------------------------------------------------------------------------
        '3 Programmiercode
        '-------------------------------------------------------------------------------------------------------------------------------
        '(1) Größe PicBox
        temp_PicBox_x = F_ANA_Gen_Belastung_FEM3D.PicBox.Width
        temp_PicBox_y = F_ANA_Gen_Belastung_FEM3D.PicBox.Height
        '(2) Hilfs-Grafik 
        Dim Grafik_Hlfs As New Bitmap(temp_PicBox_x, temp_PicBox_y)
        ' Drawing goes onto the image stored by the grid procedure, not onto the new bitmap; if no
        ' image is stored yet, Graphics.FromImage fails.
        Grafik_Hlfs = ANA2_Gen_temp_PicBox.Image
        Dim GHP As Graphics = Graphics.FromImage(Grafik_Hlfs)
        Dim GRafikStift As New Pen(Color.Black)
        Dim ArrowPen As Pen = New Pen(Color.Black, 2)
        Dim BrushLightGreen As New SolidBrush(Color.LightPink)
        Dim FontX As New Font("Arial", 12)
        Dim myBrush As New System.Drawing.SolidBrush(Color.Black)
        '(3) Parameter Validation
        ' ANA-Raster_Bel(a,b) enth. zu Belastungsdefinition
        '       (0,1) Anzahl der Raster-Elemente
        '       (0,2) Bemessungsumfang in x-Richtung
        '       (0,3) Bemessungsumfang in y-Richtung
        '       (0,4) Rasterelementabstand
        '       (0,5) Belastungs-Definitions-Index
        '       (0,6) Gewichtungs-Definitions-Index
        '       (0,7) Wert der Belastungswichtung
        '       (a,1-3) Belastungsdefinition für dieses Element
        '           a: Raster-Element Zähler
        '           b: x-Achs-Rich. Belastung=1/ y-Achs-Rich. Belastung=2/ z-Achs-Rich. Belastung =3
        '           Wert NULL = klar zuweisen ohne Berechnung
        '       Identifikation des Belastungs Raster-Elements
        '       Array BelKoord(a,b,c)
        '           a: Raster-Element Zähler
        '           b: Eckpunkte [1/2/3/4]
        '           c: IdentKoord [x-Wert/ y-Wert]
        '           Bsp: xKoord Unten Links Element 17 = [17,1,1]
        '           Bsp: yKoord Oben Rechts Element 117 = [117,2,2]
        '(4) Referenzpunkt
        temp_x = ANA_Raster_Bel(0, 2)
        temp_y = ANA_Raster_Bel(0, 3)
        temp_Raster = ANA_Raster_Bel(0, 4)
        temp_Anzahl = ANA_Raster_Bel(0, 1)
        temp_V_MPosX = temp_M_PosX
        temp_V_MPosY = temp_M_PosY
        '(5) Dimensionierung der einzelnen Elemente
        '   max. Raster-Element-Fläche
        If CInt(temp_PicBox_x / temp_x) < CInt(temp_PicBox_y / temp_y) Then
            temp_Fak = 0.8 * (temp_PicBox_x / temp_x)   ' temp-Fak - Füllung in x Technik
        Else
            temp_Fak = 0.8 * (temp_PicBox_y / temp_y)     ' temp-Fak - Füllung in y Technik
        End If
        ' temp_Abst_x, temp_Abst_y - Außenabstände
        temp_Abst_x = (temp_PicBox_x - temp_Fak * temp_x) / 2
        temp_Abst_y = (temp_PicBox_y - temp_Fak * temp_y) / 2

        '(6) Die Koordinaten des Rasterelements herausfinden
        ' --> Durch das Durchsuche der Bel_Koord Raster-Elementgrenze vergleichen mit Übergebebeneder Koord.
        '      dort finde ich meine Raster-Element-Zähler(a) 
        ' sonst - Raster Element ohne Definitionsbereich
        For iCounter = 1 To temp_Anzahl       ' Element-Raster durchsuchen
            Dim temp_X_min As Integer, temp_X_max As Integer, temp_Y_min As Integer, temp_Y_max As Integer
            temp_X_min = CInt(ANA_Raster_Bel_Koord(iCounter, 1, 1) * temp_Fak) + temp_Abst_x
            temp_X_max = CInt(ANA_Raster_Bel_Koord(iCounter, 4, 1) * temp_Fak) + temp_Abst_x
            temp_Y_max = temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(iCounter, 1, 2) * temp_Fak) - temp_Abst_y
            temp_Y_min = temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(iCounter, 2, 2) * temp_Fak) - temp_Abst_y
            If temp_V_MPosX >= temp_X_min And temp_V_MPosX <= temp_X_max Then
                If temp_V_MPosY >= temp_Y_min And temp_V_MPosY <= temp_Y_max Then
                    R_Nummer = iCounter
                    Exit For
                End If
            End If
        Next iCounter
        ' Clicks in the margin select nothing and open no dialog.
        If R_Nummer = 0 Then   ' kein Raster-Element getroffen
            GHP.Dispose()
            F_ANA_Gen_Belastung_Eiangabe.Dispose()
            Exit Sub
        End If

        '(7) Anzeige 
        Dim ptss() As Point = {New Point(CInt(ANA_Raster_Bel_Koord(R_Nummer, 1, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(R_Nummer, 1, 2) * temp_Fak) - temp_Abst_y),
                New Point(CInt(ANA_Raster_Bel_Koord(R_Nummer, 2, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(R_Nummer, 2, 2) * temp_Fak) - temp_Abst_y),
                New Point(CInt(ANA_Raster_Bel_Koord(R_Nummer, 3, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(R_Nummer, 3, 2) * temp_Fak) - temp_Abst_y),
                New Point(CInt(ANA_Raster_Bel_Koord(R_Nummer, 4, 1) * temp_Fak) + temp_Abst_x, temp_PicBox_y - CInt(ANA_Raster_Bel_Koord(R_Nummer, 4, 2) * temp_Fak) - temp_Abst_y)}
        GHP.FillPolygon(BrushLightGreen, ptss)
        GHP.DrawPolygon(GRafikStift, ptss)

        '(9) picbox + koord zeichnen
        GHP.Dispose()
        ' The stored and displayed images swap. The image shown so far becomes the base for the
        ' next highlight, and the highlighted one is shown.
        ANA2_Gen_temp_PicBox.Image = F_ANA_Gen_Belastung_FEM3D.PicBox.Image
        F_ANA_Gen_Belastung_FEM3D.PicBox.Image = Grafik_Hlfs

        '(10) Zu den Belastungsdefinitionsfeldern in Abhängigkeit vom momentan aktiven Definitionsindex eingabe
        F_ANA_Gen_Belastung_Eiangabe.ANA_txt_RNr.Text = R_Nummer   ' Wichtung aus Identifzierung
        F_ANA_Gen_Belastung_Eiangabe.ANA_txt_xKoord.Text = ANA_Raster_Bel_Koord(R_Nummer, 1, 1)
        F_ANA_Gen_Belastung_Eiangabe.ANA_txt_yKoord.Text = ANA_Raster_Bel_Koord(R_Nummer, 1, 2)

        ' With index 0 the weighting and value fields keep the dialog's defaults. Index 1 is a
        ' weighting, where (0,6) = 0 means relative [-] and 1 means force [kN] showing (0,7);
        ' index 2 is a distribution. Other values of (0,6) leave the weighting combo untouched.
        If ANA_Raster_Bel(0, 5) <> 0 Then   ' Abfrage ob Definitionsindex Null ist
            ' Eingabemaske ist für alle Eingaben und zwar wahrlich für alles freigeschalten, für jedes Element.
            ' Deshalb von nachfolgender Vorgehensweise
            ' Das Element mit (0) gekennzeichnet enthält die allgemeinen Informationen über alle Elemente. Gewichtung und
            ' Belastungskoordinateneinteilung sind für alle Elemente gleich und müssen deshalb nicht für jedes Element wiederholt werden.
            ' Abfrage des Art der Belastungsdefinition (Wichtung [kN] oder [-])
            If ANA_Raster_Bel(0, 5) = 1 Then  ' Belastungswichtung
                ' Gewichtungsdefinitionsindex
                If ANA_Raster_Bel(0, 6) = 0 Then  ' Gewichtung aktiv
                    F_ANA_Gen_Belastung_Eiangabe.ANA_combo_Gew.SelectedIndex = 0
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_Gew.Text = ""
                    F_ANA_Gen_Belastung_Eiangabe.ANA2_label_Gew_Einheit.Text = "[-]"
                End If
                If ANA_Raster_Bel(0, 6) = 1 Then  ' Kraftwichtung aktiv
                    F_ANA_Gen_Belastung_Eiangabe.ANA_combo_Gew.SelectedIndex = 1
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_Gew.Text = ANA_Raster_Bel(0, 7)
                    F_ANA_Gen_Belastung_Eiangabe.ANA2_label_Gew_Einheit.Text = "[kN]"
                End If
                F_ANA_Gen_Belastung_Eiangabe.ANA_combo_Gew.Enabled = True   ' Comboboxeingabefeld aktivieren

                ' Belastungswichtungskordinaten
                F_ANA_Gen_Belastung_Eiangabe.ANA_ComboBelAusw.SelectedIndex = 0
                F_ANA_Gen_Belastung_Eiangabe.ANA_txt_xWert.Text = ANA_Raster_Bel(R_Nummer, 1)
                F_ANA_Gen_Belastung_Eiangabe.ANA_txt_yWert.Text = ANA_Raster_Bel(R_Nummer, 2)
                F_ANA_Gen_Belastung_Eiangabe.ANA_txt_zWert.Text = ANA_Raster_Bel(R_Nummer, 3)
            End If
            If ANA_Raster_Bel(0, 5) = 2 Then   ' Belastungsverteilung
                ' Die Eingabedefinition ist die gleiche wie im Fall oben. Im ANA_Raster_Bel(0,6) steht die Anzahl der Knotenpunkte eingetragen,
                ' dies jeweils für die drei Koordinatenrichtungen. Im ANA_Raster_Bel(a,1-3) steht die Belastungswichtung für den jeweiligen Knoten
                ' des entsprechenden Elements a. Für das Element a=0 sind die allgemeinen Informationen über das Belastungsnetz
                F_ANA_Gen_Belastung_Eiangabe.ANA_combo_Gew.SelectedIndex = 0
                F_ANA_Gen_Belastung_Eiangabe.ANA_combo_Gew.Enabled = False   ' Comboboxeingabefeld deaktivieren
                ' Ausahmsweise bin ich nicht bei Null des Comboboxindex dazu übergegangen die Combobox abzuschalten.
                ' Der Index bleibt somit bei 0
                F_ANA_Gen_Belastung_Eiangabe.ANA_ComboBelAusw.SelectedIndex = 1
                F_ANA_Gen_Belastung_Eiangabe.ANA_txt_Gew.Text = ""
                F_ANA_Gen_Belastung_Eiangabe.ANA2_label_Gew_Einheit.Text = "[-]"
                ' −100000 marks an unset value, which is shown as an empty field.
                If ANA_Raster_Bel(R_Nummer, 1) = -100000 Then
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_xWert.Text = ""
                Else
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_xWert.Text = ANA_Raster_Bel(R_Nummer, 1)
                End If
                If ANA_Raster_Bel(R_Nummer, 2) = -100000 Then
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_yWert.Text = ""
                Else
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_yWert.Text = ANA_Raster_Bel(R_Nummer, 2)
                End If
                If ANA_Raster_Bel(R_Nummer, 3) = -100000 Then
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_zWert.Text = ""
                Else
                    F_ANA_Gen_Belastung_Eiangabe.ANA_txt_zWert.Text = ANA_Raster_Bel(R_Nummer, 3)
                End If
            End If
        End If  ' Abfrage ob Definitionsindex Null ist

        ' Bei Abschluss des Forms weitere Anzeige
        F_ANA_Gen_Belastung_Eiangabe.ANA_txt_Bez.Text = ANA_Raster_Bel_Name

        ' Cleared before the modal dialog; nothing after it in this procedure reads the result.
        Prog_Abfrage = 0    ' Wichtung ist nicht eingegeben worden
        F_ANA_Gen_Belastung_Eiangabe.ShowDialog()  ' Wichtung aus Dialog
        F_ANA_Gen_Belastung_Eiangabe.Dispose()

        '-------------------------------------------------------------------------------------------------------------------------------
        '4 Rückgabe und Übersetzung der Koordinaten Abhängig steht der Rückgabeparameter bereits
        '-------------------------------------------------------------------------------------------------------------------------------
        '   Wird in der Funktion direkt auf die globale Variable zugegriffen
    End Sub
    '(04) Hilfselement-Erstellung PicBox MouseDoubleClick
    ''' <summary>
    ''' Funktion zum Zeichnen eines Hilfselements für die Belastungseingabe
    ''' </summary>
    Sub SELVALIO_Gen_Belastung_Hilfslinie(ByRef F_ANA_Gen_Belastung_FEM3D As F_ANA_Gen_Belastung_FEM3D_, temp_M_PosX As Integer, temp_M_PosY As Integer)
        '11111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111
        '(1) lokale Variablen initialisieren
        '-------------------------------------------------------------------------------------------------------------
        Dim temp_PicBox_x As Integer, temp_PicBox_y As Integer
        Dim temp_x As Double, temp_y As Double, temp_Anzahl As Integer, temp_Fak As Integer
        Dim temp_Raster As Double
        Dim temp_Durch As Double
        ' Allgemein        
        Dim F_ANA_Gen_Belastung_HilfsEl As New F_ANA_Gen_Belastung_HilfsEl_
        '222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222222
        '(2) Größe PicBox
        '----------------
        temp_PicBox_x = F_ANA_Gen_Belastung_FEM3D.PicBox.Width
        temp_PicBox_y = F_ANA_Gen_Belastung_FEM3D.PicBox.Height
        '3333333333333333333333333333333333333333333333333333333333333333333333333333333333333333333333333333333333
        '(3) Grafik 
        '---------- 
        Dim Grafik_Hlfs As New Bitmap(temp_PicBox_x, temp_PicBox_y)
        ' The circle goes onto the image currently shown, not onto the stored base used by the
        ' click search.
        Grafik_Hlfs = F_ANA_Gen_Belastung_FEM3D.PicBox.Image
        Dim GHP As Graphics = Graphics.FromImage(Grafik_Hlfs)
        Dim GRafikStift As New Pen(Color.Black)
        Dim ArrowPen As Pen = New Pen(Color.Black, 2)
        Dim BrushLightGreen As New SolidBrush(Color.LightPink)
        Dim FontX As New Font("Arial", 12)
        Dim myBrush As New System.Drawing.SolidBrush(Color.Black)
        '444444444444444444444444444444444444444444444444444444444444444444444444444444444444444444444444444444444444
        '(4) Parameter
        '-------------
        ' ANA-Raster_Bel(a,b) enth. zu Belastungsdefinition
        '       (0,1) Anzahl der Raster-Elemente
        '       (0,2) Bemessungsumfang in x-Richtung
        '       (0,3) Bemessungsumfang in y-Richtung
        '       (0,4) Rasterelementabstand
        '       (0,5) Belastungs-Definitions-Index
        '       (0,6) Gewichtungs-Definitions-Index
        '       (0,7) Wert der Belastungswichtung
        '       (a,1-3) Belastungsdefinition für dieses Element
        ' Anzahl Rasterelemente
        temp_Anzahl = ANA_Raster_Bel(0, 1)
        temp_x = ANA_Raster_Bel(0, 2)
        temp_y = ANA_Raster_Bel(0, 3)
        temp_Raster = ANA_Raster_Bel(0, 4)
        ' max. Element-Bruttofeldgröße bekommen
        If CInt(temp_PicBox_x / temp_x) < CInt(temp_PicBox_y / temp_y) Then
            temp_Fak = 0.8 * (temp_PicBox_x / temp_x)   ' temp-Fak - Füllung in x Technik
        Else
            temp_Fak = 0.8 * (temp_PicBox_y / temp_y)     ' temp-Fak - Füllung in y Technik
        End If
        '5555555555555555555555555555555555555555555555555555555555555555555555555555555555555555555555555555555555
        '(5) Hilfselement-Form aufrufen
        '------------------------------
        Prog_Abfrage = 0
        F_ANA_Gen_Belastung_HilfsEl.ANA2_combo_Art.SelectedIndex = 0
        F_ANA_Gen_Belastung_HilfsEl.ShowDialog()    ' Abfrage des Elementtyps
        ' Element-Kürzel füllen mit Index
        If Prog_Abfrage <> 0 Then
            '(6) Hilfselemente zeichnen
            '---------------------------
            ' Rect - runde Farbzeichnung 0-255 ermöglich
            ' !!! Koordinaten und Durchmesser geeicht in mm !!!
            temp_Durch = Str2Val(F_ANA_Gen_Belastung_HilfsEl.ANA2_txt_Wert1.Text)
            ' Diameter in model units times temp_Fak gives pixels, centred on the click. With
            ' temp_Fak 64 and diameter 0.5, the rectangle is (x − 16, y − 16, 32, 32).
            Dim coord As New Rectangle(temp_M_PosX - CInt((temp_Durch / 2) * temp_Fak), temp_M_PosY - CInt((temp_Durch / 2) * temp_Fak), temp_Durch * temp_Fak, temp_Durch * temp_Fak)
            GHP.DrawEllipse(ArrowPen, coord)
            '(6) Abschluss
            '-------------
            F_ANA_Gen_Belastung_HilfsEl.Close()
            GHP.Dispose()
            F_ANA_Gen_Belastung_FEM3D.PicBox.Image = Grafik_Hlfs
        Else
            GHP.Dispose()
        End If
    End Sub
    '
    '
    'Frm_Benutzer Modell Parameter bearbeiten
    '========================================
    '(1) Button
    Sub SELVALIO_Mod_FEM3D_Parameter_bearbeiten()
        Dim F_ANA_Gen_Modell_Para_FEM3D As New F_ANA_Gen_Modell_Para_FEM3D_
        F_ANA_Gen_Modell_Para_FEM3D.ANA2_txt_OBFMod_Bez.Text = ANA_Name   ' Bestehender Name wird in Eingabefeld aufgenommen
        F_ANA_Gen_Modell_Para_FEM3D.ANA2_txt_OBFMod_Bez.ReadOnly = True

        ' ANA_Aufbau(0, 0) holds the number of entries, and the last one sits at row count − 1,
        ' column 5. Example: count 3 reads row 2; a stored 4500 is shown as 4.5 and the field is
        ' locked.
        If ANA_Aufbau(0, 0) > 0 Then    ' Der Eintrag und somit auch die Lage im Array steht auf null. Liegt eine
            ' Geschosseingabe vor dann liegt index im Array als zahlenwert +1 davon;  in den Eingabefeldern werden die Werte
            ' jedoch zusammen angezeigt
            Dim temp_Wert1 As Integer
            Dim temp_Wert2 As Double
            temp_Wert1 = ANA_Aufbau(0, 0)
            temp_Wert2 = ANA_Aufbau(temp_Wert1 - 1, 5)
            F_ANA_Gen_Modell_Para_FEM3D.ANA2_txt_zMass.Text = temp_Wert2 / 1000
            F_ANA_Gen_Modell_Para_FEM3D.ANA2_txt_zMass.Enabled = False
        Else
            F_ANA_Gen_Modell_Para_FEM3D.ANA2_txt_zMass.Text = ""
            F_ANA_Gen_Modell_Para_FEM3D.ANA2_txt_zMass.Enabled = True
        End If

        Prog_Abfrage = 0
        F_ANA_Gen_Modell_Para_FEM3D.ShowDialog()  'Modelleingabedaten abfragen
        ' und die Anzeige setzen
        If Prog_Abfrage = 1 Then
            ' A new grid renumbers the elements, so earlier model loads are discarded. Only a
            ' confirmed dialog (Prog_Abfrage = 1) reaches this point.
            ReDim ANA_Mod_Bel(0, 0)
            ReDim ANA_Raster_Mod_Bel(0, 0)
            ReDim ANA_Raster_Mod_Bel(0 To 1, 0 To 2)
            ANA_Raster_Mod_Bel(0, 0) = 0
            Call SELVALIO_Gen_Modell_Raster()    ' Raster erstellen         
        End If
    End Sub
    Sub SELVALIO_Gen_Modell_Raster()
        'Anzahl der möglichen Rasterelemente
        Dim temp_Raster_Anzahl_x As Integer, temp_Raster_Anzahl_y As Integer, temp_Raster_Anzahl As Integer  ' Anzahl der möglichen Rasterelemente
        Dim icount_x As Integer, icount_y As Integer   ' Rasterelementzähler
        ' variable Rastereinteilung
        Dim temp_Mod_Bemx As Double = ANA_Modell_Para(1)
        Dim temp_Mod_Bemy As Double = ANA_Modell_Para(2)
        Dim temp_Raster As Double
        ' The base size is read from ANA_Raster_Mod_Koord(0, 0, 0), and the end of this procedure
        ' overwrites that slot with the result, e.g. 0.5 becomes 1.5 at index 2. Both dialogs write
        ' the base from their list before each call and show the stored size divided back. Only 1,
        ' 2 and 3 set temp_Raster; any other index leaves it at 0.
        Dim temp_Index As Integer = ANA_Modell_Para(4)
        Select Case temp_Index
            Case 1
                temp_Raster = ANA_Raster_Mod_Koord(0, 0, 0)
            Case 2
                temp_Raster = ANA_Raster_Mod_Koord(0, 0, 0) * 3
            Case 3
                temp_Raster = ANA_Raster_Mod_Koord(0, 0, 0) * 9
        End Select
        '------------------------------------------------------------------------------------------------------------------------------
        '   anahnd der vorgegebenen Wert das erste Modell aufstellen
        '------------------------------------------------------------------------------------------------------------------------------
        temp_Raster_Anzahl_x = temp_Mod_Bemx / temp_Raster
        temp_Raster_Anzahl_y = temp_Mod_Bemy / temp_Raster
        ' Assigning the quotient to an Integer rounds to nearest, so these two lines turn it into
        ' a floor: count × size never exceeds the extent here. Example: 11 / 3 = 3.67 rounds to 4,
        ' and 12 > 11, so the count drops to 3.
        If temp_Raster_Anzahl_x * temp_Raster > temp_Mod_Bemx Then temp_Raster_Anzahl_x = temp_Raster_Anzahl_x - 1
        If temp_Raster_Anzahl_y * temp_Raster > temp_Mod_Bemy Then temp_Raster_Anzahl_y = temp_Raster_Anzahl_y - 1
        ' Sized with one extra row and column so the array still fits when the half-cell rule
        ' below adds a strip in each direction.
        temp_Raster_Anzahl = (temp_Raster_Anzahl_x + 1) * (temp_Raster_Anzahl_y + 1)
        ' neues Belastungs Raster
        '------------------------
        If temp_Raster_Anzahl <= 4 Then
            ' ReDim without Preserve wipes all coordinates, including the header in slot (0,0,*).
            ' temp_Raster was read before this, and the header is written again after the loop.
            ReDim ANA_Raster_Mod_Koord(0 To 4, 0 To 4, 0 To 2)
        Else
            ReDim ANA_Raster_Mod_Koord(0 To temp_Raster_Anzahl, 0 To 4, 0 To 2)
        End If
        ' letzte Epsilon Element überrunden
        If temp_Mod_Bemx - (temp_Raster_Anzahl_x * temp_Raster) > temp_Raster / 2 Then temp_Raster_Anzahl_x = temp_Raster_Anzahl_x + 1
        If temp_Mod_Bemy - (temp_Raster_Anzahl_y * temp_Raster) > temp_Raster / 2 Then temp_Raster_Anzahl_y = temp_Raster_Anzahl_y + 1
        ' Writing values to arrays
        '-------------------------
        temp_Raster_Anzahl = 0
        For icount_x = 1 To temp_Raster_Anzahl_x
            For icount_y = 1 To temp_Raster_Anzahl_y
                temp_Raster_Anzahl = temp_Raster_Anzahl + 1
                ' Rounded to 4 decimals so multiples of a fractional size (e.g. 3 × 0.1) compare
                ' and display as exact values.
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 1, 1) = Math.Round((icount_x - 1) * temp_Raster, 4)
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 1, 2) = Math.Round((icount_y - 1) * temp_Raster, 4)
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 2, 1) = Math.Round((icount_x - 1) * temp_Raster, 4)
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 2, 2) = Math.Round(icount_y * temp_Raster, 4)
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 3, 1) = Math.Round((icount_x) * temp_Raster, 4)
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 3, 2) = Math.Round((icount_y) * temp_Raster, 4)
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 4, 1) = Math.Round((icount_x) * temp_Raster, 4)
                ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 4, 2) = Math.Round((icount_y - 1) * temp_Raster, 4)
                ' Beschneiden der letzen Ränder
                If icount_y = temp_Raster_Anzahl_y Then
                    ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 2, 2) = temp_Mod_Bemy
                    ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 3, 2) = temp_Mod_Bemy
                End If
                If icount_x = temp_Raster_Anzahl_x Then
                    ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 3, 1) = temp_Mod_Bemx
                    ANA_Raster_Mod_Koord(temp_Raster_Anzahl, 4, 1) = temp_Mod_Bemx
                End If
            Next icount_y
        Next icount_x
        ' The header is written after the ReDim cleared it. (0,0,0) then holds the cell size, which
        ' the load refinement reads as the grid size.
        ANA_Raster_Mod_Koord(0, 0, 0) = Math.Round(temp_Raster, 4)
        ' This is the count of cells actually written, which can be less than the array size.
        ANA_Raster_Mod_Koord(0, 0, 1) = temp_Raster_Anzahl    ' Anzahl der Rasterelemente
    End Sub
End Module
