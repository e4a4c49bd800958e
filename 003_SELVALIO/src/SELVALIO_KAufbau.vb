Imports AD_0
Imports AD_Modell.AD_Mod_Kaufbau_main
Imports AD_Grafik.AD_Grafik_BefAufbau

Module SELVALIO_KAufbau

#Region "Unterprogramme"

    ''' <summary>
    ''' Takes over the construction and draws it, then sets sublayer defaults. It rebuilds
    ''' temp_Aufbau from the grid, generates the sublayer model and finally replaces ANA_Aufbau with
    ''' the sublayers. With a layer count of zero or less in temp_Aufbau(0, 1) nothing happens.
    ''' </summary>
    Sub SELVALIO_Konstruktion_fertig(ByRef temp_Aufbau As Object(,), ByRef F_ANA_main As F_ANA_main_)
        Dim temp_anz_Si As Integer
        Dim temp_Aufbau2(1, 7) As Object

        temp_anz_Si = temp_Aufbau(0, 1)
        '**********************************************************************************************************
        ' -- Falls volstädig modelliert -> Übernahme der Modell-Daten aus GUI
        If temp_anz_Si > 0 Then
            ' --- Übernahme der Konstruktionsdaten in ANA_Aufbau
            SELVALIO_Konstruktion_uebernehmen(temp_Aufbau, F_ANA_main)

            ' --- Modell in Grafik anzeigen
            SELVALIO_Bef_Aufbau_darstellen(1, F_ANA_main)

            ' --- Standartwerte Subschichtgenerierung übergeben
            If ANA_Modell_Para_SubSchichten(0) = 0 Then
                ' Defaults are written only while the status in index 0 is 0. Once it is set to 1
                ' here, later calls keep values the user has changed.
                ANA_Modell_Para_SubSchichten(0) = 1                             ' Status
                ANA_Modell_Para_SubSchichten(1) = 10                            ' Netzweite OBB-Netz [mm]
                ANA_Modell_Para_SubSchichten(2) = 10                            ' Netzweite UBB-Netz [mm]
                ANA_Modell_Para_SubSchichten(3) = 20                            ' Netzweite Zwischen-Netz [mm]
                ANA_Modell_Para_SubSchichten(4) = 0                             ' Nur OBB-Netz [0=nein; 1=ja]
                ANA_Modell_Para_SubSchichten(5) = 0                             ' Nur UBB-Netz [0=nein; 1=ja]
                ANA_Modell_Para_SubSchichten(6) = 0                             ' Ordner für Netze [0=nein; 1=ja]
            End If

            '**********************************************************************************************************

            temp_anz_Si = F_ANA_main.DataGrid_KAufbau.RowCount
            ' ReDim without Preserve drops the incoming data; as temp_Aufbau is ByRef, the caller
            ' gets this rebuilt array. It is read back from the grid so the OBB-adjusted thickness
            ' written by SELVALIO_Konstruktion_uebernehmen is used.
            ReDim temp_Aufbau(temp_anz_Si, 7)
            ' Row 0 holds the layer count in both header cells. Layer rows start at index 1 while
            ' grid rows start at 0.
            temp_Aufbau(0, 0) = temp_anz_Si
            temp_Aufbau(0, 1) = temp_anz_Si
            For i = 1 To temp_anz_Si
                temp_Aufbau(i, 1) = i                                                                               ' Schichtnr.
                temp_Aufbau(i, 2) = F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value                         ' Bez
                temp_Aufbau(i, 3) = F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value                         ' Mat

                ' --falls Materialeintrag fehlt -> Eintrag aus den Grunddaten der MDB
                If temp_Aufbau(i, 3) = "" Then
                    ' Looks up the material by layer name. There is no Exit For, so the last match
                    ' wins; with no match the material stays empty.
                    For temp_lauf2 = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(temp_lauf2, 1) = temp_Aufbau(i, 2) Then
                            temp_Aufbau(i, 3) = MDB_Daten_Steif(temp_lauf2, 2)
                        End If
                    Next
                End If

                temp_Aufbau(i, 4) = Str2Val(F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value)                ' Dicke
                ' --Übergabe der Verbund-Parameter
                If i < temp_anz_Si Then
                    ' Bond values exist only for the n-1 interfaces, one Schichtenverbund row
                    ' below each layer except the last. An empty cell maps like "0 %" to 1000; any
                    ' other text leaves column 6 unset.
                    Select Case CStr(F_ANA_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value)
                        Case "100 %" : temp_Aufbau(i, 6) = 0
                        Case "abgemindert" : temp_Aufbau(i, 6) = 0.035
                        Case "0 %" : temp_Aufbau(i, 6) = 1000
                        Case "" : temp_Aufbau(i, 6) = 1000
                    End Select
                End If

                ' --Übergabe der Wärmeleitfähigkeit (temporär ON)
                If temp_Aufbau(i, 3) = "ADS" Then temp_Aufbau(i, 7) = 0.35        ' Bodenfeste Stoffe (Kiese ADS)
                ' The conductivity checks read the material code from temp_Aufbau(i, 3), which
                ' holds the database material where the grid cell is empty. A code not listed
                ' leaves column 7 unset.
                If temp_Aufbau(i, 3) = "ABS" Then temp_Aufbau(i, 7) = 0.35        ' Bodenfeste Stoffe (Kiese ABS)
                If temp_Aufbau(i, 3) = "ATS" Then temp_Aufbau(i, 7) = 0.35        ' Bodenfeste Stoffe (Kiese ATS)
                If temp_Aufbau(i, 3) = "FSS" Then temp_Aufbau(i, 7) = 0.5         ' Feste bituminöse Schichten (Asphalte FSS)
                If temp_Aufbau(i, 3) = "ToB" Then temp_Aufbau(i, 7) = 0.5         ' Feste bituminöse Schichten (Asphalte ToB)
                If temp_Aufbau(i, 3) = "HGT" Then temp_Aufbau(i, 7) = 0.25        ' Hydraulisch gebundene Stoffe (Beton C pebb N2) , R = min. 40mm° HGT
                If temp_Aufbau(i, 3) = "Boden" Then temp_Aufbau(i, 7) = 0.5        ' Sand/Kies..., R = unendlich, 0,5m°...
                ' When ANA_Ber_Methode is not 1, every 0.5 set above becomes 0.49, e.g. for FSS,
                ' ToB and Boden; 0.35 and 0.25 stay.
                If ANA_Ber_Methode <> 1 Then
                    If temp_Aufbau(i, 7) = 0.5 Then temp_Aufbau(i, 7) = 0.49
                End If

            Next

            '*****************************************************************************************
            '   Generierung des Subschichten-Modell für den Folgedialog Subschicht-Modell
            AD_Mod_SubSModell_generieren(temp_Aufbau, temp_Aufbau2, ANA_Modell_Para_SubSchichten)

            ' The generator returns the sublayer count in temp_Aufbau2(0, 0); columns 1 to 7 go to
            ' grid cells 0 to 6.
            F_ANA_main.DataGrid_Subschichten.RowCount = temp_Aufbau2(0, 0)
            For i = 1 To temp_Aufbau2(0, 0)
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value = temp_Aufbau2(i, 1)
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value = temp_Aufbau2(i, 2)
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = temp_Aufbau2(i, 3)
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = temp_Aufbau2(i, 4)
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value = temp_Aufbau2(i, 5)
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value = temp_Aufbau2(i, 6)
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value = temp_Aufbau2(i, 7)
            Next

            '********************************************************************************************
            '  --- übergabe der Subschichten zum ANA_Aufbau
            '*****************************************************************************************
            SELVALIO_SubSModell_uebernehmen(F_ANA_main)

        End If


    End Sub


    ''' <summary>
    ''' Writes temp_Aufbau to the layer grid and to a rebuilt ANA_Aufbau, then fits the
    ''' second-to-last layer to the required OBB thickness. Needs at least two layers, as grid row
    ''' anz_Schicht - 2 is indexed. Column 5 of temp_Aufbau holds the bond label text here.
    ''' </summary>
    Sub SELVALIO_Konstruktion_uebernehmen(ByRef temp_Aufbau As Object(,), ByRef F_ANA_main As F_ANA_main_)
        Dim anz_Schicht As Integer
        Dim temp_Dicke_OBB As Double
        Dim temp_Dicke_gesMin As Double
        Dim temp_Mat As String


        '/...... Übergabe der Konstruktionsdaten in Module
        anz_Schicht = temp_Aufbau(0, 1)
        ' Row counts are set before rows are written. The bond grid gets one row per interface and
        ' is left unchanged for a single layer.
        F_ANA_main.DataGrid_KAufbau.RowCount = anz_Schicht

        If anz_Schicht > 1 Then F_ANA_main.DataGrid_Schichtenverbund.RowCount = anz_Schicht - 1
        ' ReDim clears ANA_Aufbau; SELVALIO_Konstruktion_fertig later replaces it again with the
        ' sublayer model.
        ReDim ANA_Aufbau(anz_Schicht, 7)
        For i = 1 To anz_Schicht

            F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 1)
            ANA_Aufbau(i, 1) = temp_Aufbau(i, 1)                                                                    ' Schichtnr.

            F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = temp_Aufbau(i, 2)                              ' Bez
            ANA_Aufbau(i, 2) = temp_Aufbau(i, 2)

            F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp_Aufbau(i, 3)                              ' Mat
            ANA_Aufbau(i, 3) = temp_Aufbau(i, 3)

            temp_Mat = temp_Aufbau(i, 3)
            F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Mat)                  ' Materialpaarung cB färben

            F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = temp_Aufbau(i, 4)                              ' Dicke
            ANA_Aufbau(i, 4) = Str2Val(temp_Aufbau(i, 4))

            ' A Boden layer gets thickness 0 and a blank grid cell, whatever was entered.
            If temp_Aufbau(i, 3) = "Boden" Then

                F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
                ANA_Aufbau(i, 4) = 0
            End If

            ' --Übergabe der Verbund-Parameter
            If i < anz_Schicht Then
                F_ANA_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 5)
            End If
        Next

        ANA_Aufbau(0, 0) = anz_Schicht                                                                              ' akt. Anzahl Schichten im Modell
        ANA_Aufbau(0, 1) = anz_Schicht                                                                              ' Verlinkung Modell 

        '...... prüfen, ob OBB gleich oder größer dem minimal erforderlichen Wert
        temp_Dicke_OBB = Str2Val(F_ANA_main.TextBox_Dicke_OBB.Text) * 10                                            ' [cm] -> [mm]
        ' The text box value is in cm. A zero value falls back to 800 mm, shown as 80.
        If temp_Dicke_OBB = 0 Then
            temp_Dicke_OBB = 800
            F_ANA_main.TextBox_Dicke_OBB.Text = "80"
        End If
        ' Sums layers 1 to n-2 only; layer n-1 is the one fitted below and layer n is left out.
        temp_Dicke_gesMin = 0
        '...... Gesamtdicke aller Schichten
        For i = 1 To anz_Schicht - 2
            temp_Dicke_gesMin = temp_Dicke_gesMin + ANA_Aufbau(i, 4)
        Next
        ' --Falls minimale obere Deckenbeton um min. 80 cm > als geforeder -> OBB eingabe
        If ANA_Aufbau(anz_Schicht - 1, 3) = "ATS" Or temp_Dicke_gesMin >= temp_Dicke_OBB Then
            ' With ATS as layer n-1, or where the layers above already reach the required
            ' thickness, its thickness is kept and the box shows the resulting total in cm, e.g.
            ' 300 mm + 150 mm gives 45.
            F_ANA_main.TextBox_Dicke_OBB.Text = ((temp_Dicke_gesMin + ANA_Aufbau(anz_Schicht - 1, 4)) / 10)
        Else
            ' --- Falls mehr als die erforderliche OBB -> fehlende Dicke an UBB zuschlagen
            ANA_Aufbau(anz_Schicht - 1, 4) = temp_Dicke_OBB - temp_Dicke_gesMin
            ' Layer n-1 has just been given the rest of the required thickness, e.g. 800 mm
            ' required and 300 mm above gives 500 mm. Column 5 stores the required total.
            ANA_Aufbau(anz_Schicht - 1, 5) = temp_Dicke_OBB
        End If
        ' Grid row anz_Schicht - 2 is layer n-1, as rows are 0-based. Writing it back lets
        ' SELVALIO_Konstruktion_fertig read the fitted thickness from the grid.
        If anz_Schicht > 1 Then F_ANA_main.DataGrid_KAufbau.Rows(anz_Schicht - 2).Cells(3).Value = ANA_Aufbau(anz_Schicht - 1, 4)     ' Dicke

    End Sub

    ''' <summary>
    ''' Builds the picture from the grid, not from ANA_Aufbau, and only when ANA_Aufbau(0, 0) is not
    ''' 0. temp_index 2 draws for the earlier window, any other value for the GUI. The total
    ''' thickness goes to temp_Aufbau(0, 4).
    ''' </summary>
    Sub SELVALIO_Bef_Aufbau_darstellen(temp_index As Integer, ByRef F_ANA_main As F_ANA_main_)
        Dim temp_Aufbau(1, 4) As Object
        Dim anz_Schichten As Integer
        Dim temp_Dicke_ges As Double
        Dim Bmp_Bef_Aufbau As Bitmap                                                            ' Festlegung der Arbeitsfläche
        Dim Pfad_Bef_Aufbau As String

        ' --Übergabe der Konstruktionsdaten in Modul
        If Not ANA_Aufbau(0, 0) = 0 Then
            anz_Schichten = F_ANA_main.DataGrid_KAufbau.RowCount
            ReDim temp_Aufbau(anz_Schichten, 4)

            For i = 1 To anz_Schichten
                temp_Aufbau(i, 1) = F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value          ' Schichtnr
                temp_Aufbau(i, 2) = F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value          ' Schicht Bez.
                temp_Aufbau(i, 3) = F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value          ' Schicht Mat
                temp_Aufbau(i, 4) = Str2Val(F_ANA_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value) ' Dicke
                temp_Dicke_ges = temp_Dicke_ges + temp_Aufbau(i, 4)
            Next
            temp_Aufbau(0, 0) = anz_Schichten
            temp_Aufbau(0, 4) = temp_Dicke_ges

            If temp_index = 2 Then                                                                  ' temp_Index = 2 -> darstellung in PICBox fürhere Fenster (gleiches Modell)
                Bmp_Bef_Aufbau = AD_Grafik_Bef_Aufbau(temp_Aufbau, 2)
            Else
                Bmp_Bef_Aufbau = AD_Grafik_Bef_Aufbau(temp_Aufbau, 1)                               ' temp_Index = 1 -> darstellung in PICBox in GUI 
            End If
            ' Prog_Projekt_Pfad is joined without a separator, so it must end with a backslash.
            ' Without ANA_Name nothing is saved and the preview is cleared. Bitmap.Save does not
            ' create folders, so Analyse\<name> has to exist.
            Pfad_Bef_Aufbau = Prog_Projekt_Pfad
            If Not ANA_Name = "" Then
                Pfad_Bef_Aufbau = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + ".bmp" ' Pfad + Name festlegen

                ' --speichern
                Bmp_Bef_Aufbau.Save(Pfad_Bef_Aufbau.Replace("\", "/"))

                ' --Darstellung in Picbox GUI
                If F_ANA_main.Picbox_Vorschau.Image IsNot Nothing Then F_ANA_main.Picbox_Vorschau.Image.Dispose()
                F_ANA_main.Picbox_Vorschau.Image = Bmp_Bef_Aufbau
            Else
                Bmp_Bef_Aufbau.Dispose()
                If F_ANA_main.Picbox_Vorschau.Image IsNot Nothing Then F_ANA_main.Picbox_Vorschau.Image.Dispose()
                F_ANA_main.Picbox_Vorschau.Image = Nothing
            End If

        End If

    End Sub

    '-------------------------------------------------------------------
    Sub SELVALIO_SubSModell_uebernehmen(ByRef F_ANA_main As F_ANA_main_)
        ' Replaces ANA_Aufbau with the sublayer grid: (0, 0) is the sublayer count, (0, 1) the
        ' count of construction layers. Missing materials are looked up by name and written back
        ' to the grid, so the colouring below uses them.
        Dim temp_anz_Schichten As Integer
        Dim temp_Mat As String

        Dim temp_anz_Subs As Integer
        temp_anz_Schichten = F_ANA_main.DataGrid_KAufbau.RowCount
        temp_anz_Subs = F_ANA_main.DataGrid_Subschichten.RowCount


        ReDim ANA_Aufbau(temp_anz_Subs, 7)
        ANA_Aufbau(0, 0) = temp_anz_Subs
        ANA_Aufbau(0, 1) = temp_anz_Schichten

        For i = 1 To temp_anz_Subs
            ANA_Aufbau(i, 1) = Str2Val(F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value)
            ANA_Aufbau(i, 2) = F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value
            ANA_Aufbau(i, 3) = F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value

            ' --falls BodenMat eintrag fehlt -> Eintrag aus den Grunddaten der MDB
            If ANA_Aufbau(i, 3) = "" Then
                For j As Integer = 1 To MDB_Daten_Steif(0, 0)
                    If MDB_Daten_Steif(j, 1) = ANA_Aufbau(i, 2) Then
                        ANA_Aufbau(i, 3) = MDB_Daten_Steif(j, 2)
                        F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = ANA_Aufbau(i, 3)
                    End If
                Next
            End If

            temp_Mat = F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
            F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Mat)    ' Materialpaarung cB färben

            ANA_Aufbau(i, 4) = Str2Val(F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value)
            ANA_Aufbau(i, 5) = Str2Val(F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value)
            ANA_Aufbau(i, 6) = Str2Val(F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value)
            ANA_Aufbau(i, 7) = Str2Val(F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value)

            ' As for layers, Boden sublayers get thickness 0 and a blank cell.
            If ANA_Aufbau(i, 3) = "Boden" Then

                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = ""
                ANA_Aufbau(i, 4) = 0
            End If


        Next

        ' The grid is enabled but every cell is set read-only, so rows can be viewed and selected,
        ' not edited.
        F_ANA_main.DataGrid_Subschichten.Enabled = True


        ' .....  Zellen der Subschichten schreibgeschützt setzen
        For i = 1 To F_ANA_main.DataGrid_Subschichten.RowCount

            For ii = 1 To F_ANA_main.DataGrid_Subschichten.ColumnCount
                F_ANA_main.DataGrid_Subschichten.Rows(i - 1).Cells(ii - 1).ReadOnly = True
            Next
        Next


    End Sub


#End Region

End Module
