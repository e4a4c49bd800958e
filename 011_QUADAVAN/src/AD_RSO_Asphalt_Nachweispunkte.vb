Imports AD_0

Module AD_RSO_Asphalt_Nachweispunkte
    Public Sub AD_RSO_Asphalt_Auswahl_Nachweispunkte(ByVal temp_ADS_ABS_Check As Integer)

        Dim i As Integer

        ' Aufbaudaten aus der Prog_Aufbau Datentabelle in die AufbauDaten Datentabelle eintragen.
        Dim Aufbaudaten(,) As Object
        ' Minimal sizes, so the arrays exist even when Prog_Tool_Status is neither 2 nor 3.
        ' num_Ende then stays 0 and the grid stays empty.
        ReDim Aufbaudaten(1, 7)

        Dim Aufbaudaten_Subs(,) As Object
        ReDim Aufbaudaten_Subs(1, 7)

        ' Schubnachweispunktdaten aus der Prog_BerPunkte Datentabelle in die Nachweispunkte Datentabelle eintragen.
        Dim Nachweispunkte(,) As Object
        ReDim Nachweispunkte(1, 6)

        ' Dimensionierung der Temp Variable (Rückgabe Nr. aktuell bearbeiteter Schicht) und der Zählvariable
        Dim temp(2) As Integer
        Dim num, num_Ende As Integer

        ' Deklaration des Formularnamens als Variable
        Dim AD_RSO_Asphalt_Nachweispunkte_Anzeige As New F_RDO_Asphalt_Nachweispunkte_

        ' Daten aus den beiden Feldern in die Liste der ComboBox eintragen
        If Prog_Tool_Status = 2 Then
            ' Dimensionierung der Arraydaten
            ' Anzahl der gewählten Schichten ist bei Nutzung der Prog_Aufbau Schichten 0 höchste Nr. Schichten bei der geprüften Schicht
            ' Aufbaudaten beinhaltet nun auch die TexteingabeSubS-Schichten
            Dim AnzahlGewählteSchichtenPA As Integer = Prog_Aufbau(0, 0)
            ' Row 0 of Prog_BerPunkte holds header values: (0,0) is the point count and (0,1) is
            ' the processed layers. The copy loops start at 1.
            num_Ende = Prog_BerPunkte(0, 0)
            ReDim Aufbaudaten(AnzahlGewählteSchichtenPA, 7) 'Prog_Aufbau Data Array wird für die weitere Arbeit in der AD_Spannung_Verkehr Berechnung zugeordnet.
            ReDim Nachweispunkte(num_Ende, 6) 'Die BerPunkte für die Berechnung Schub_Trägheit

            For num = 1 To AnzahlGewählteSchichtenPA
                For i = 1 To 7
                    Aufbaudaten(num, i) = Prog_Aufbau(num, i)
                Next i
            Next num
            For num = 1 To num_Ende
                ' Only columns 1 to 5 are copied, so column 6 stays empty.
                For i = 1 To 5
                    Nachweispunkte(num, i) = Prog_BerPunkte(num, i)
                Next i
            Next num
            temp(1) = Prog_BerPunkte(0, 1)      ' Übergabe der bearbeiteten Schichten
        End If
        If Prog_Tool_Status = 3 Then
            ' Modellaufbauer benötigt keine Planumsschicht
            num_Ende = Prog_BerPunkte(0, 0)
            If temp_ADS_ABS_Check = 0 Then
                ' Records in the shared table whether the sub-layer model was used (0 no, 1 yes).
                Prog_BerPunkte(0, 3) = 0
                Dim AnzahlGewählteSchichtenPA As Integer = Prog_Aufbau(0, 0)
                ReDim Aufbaudaten(AnzahlGewählteSchichtenPA, 7) 'Prog_Aufbau Data Array wird für die weitere Arbeit in der AD_Spannung_Verkehr Berechnung zugeordnet.
                ReDim Nachweispunkte(num_Ende, 6) ' die benutzten Nachweispunkte aus der Berechnungsdatentabelle


                For num = 1 To AnzahlGewählteSchichtenPA
                    For i = 1 To 7
                        Aufbaudaten(num, i) = Prog_Aufbau(num, i)
                    Next i
                Next num

                For num = 1 To num_Ende
                    For i = 1 To 5
                        Nachweispunkte(num, i) = Prog_BerPunkte(num, i)
                    Next i
                Next num
                temp(1) = Prog_BerPunkte(0, 1)      ' Übergabe der bearbeiteten Schichten
            End If
            If temp_ADS_ABS_Check = 1 Then
                Prog_BerPunkte(0, 3) = 1
                AD_Modell.AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(Prog_Aufbau, Aufbaudaten_Subs, Prog_Modell_Para_SubSchichten)

                ' The layer count of the generated sub-layer model is read from its row 0.
                Dim AnzahlGewählteSchichtenPA As Integer = Aufbaudaten_Subs(0, 0)
                ReDim Aufbaudaten(AnzahlGewählteSchichtenPA, 7) 'Prog_Aufbau Data Array wird für die weitere Arbeit in der AD_Spannung_Verkehr Berechnung zugeordnet.
                ReDim Nachweispunkte(num_Ende, 6)

                ' Array assignment makes both variables refer to the source arrays, so every
                ' column, including row 0, comes along.
                Aufbaudaten = Aufbaudaten_Subs      ' Für die weitere Berechnung soll auch hier der Aufbau als Subschichten Modell weitergeführt werden.
                Nachweispunkte = Prog_BerPunkte
                ' Nachweispunkte aus der Ursprungsabfrage wird an anderer Stelle generiert
                temp(1) = Prog_BerPunkte(0, 1)      ' Übergabe der bearbeiteten Schichten
            End If
        End If

        ' Aufruf der Formulareneingabe der Nachweispunkte
        AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_Num_BEPunkte.Value = num_Ende

        ' Data rows are 1-based and grid rows 0-based, hence num - 1.
        For num = 1 To num_Ende
            ' Übergabe der NP-Nummer aus der Berechnung in die Datentabelle der AD_RSO_Asphalt_Nachweispunkte_Anzeige Datentabelle
            If Nachweispunkte(num, 1) <> 0 Then
                AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(1).Value = Str(Nachweispunkte(num, 1))
            End If
            ' Schichtname und Schichttyp in die Daten einsetzen
            If Aufbaudaten(Nachweispunkte(num, 1), 2) <> "" Then
                AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(2).Value = Aufbaudaten(Nachweispunkte(num, 1), 2)
            End If
            If Aufbaudaten(Nachweispunkte(num, 1), 3) <> "" Then
                AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(3).Value = Aufbaudaten(Nachweispunkte(num, 1), 3)
            End If
            AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(5).Value = Nachweispunkte(num, 2)
            AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(6).Value = Nachweispunkte(num, 3)
            AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(7).Value = Nachweispunkte(num, 4)
            If Nachweispunkte(num, 5) <> "" Then
                AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(8).Value = Nachweispunkte(num, 5)
            End If
            Dim temp_Nachweispunkte_4 As Double = Nachweispunkte(num, 4)
            ' Column 5 of a layer is its bottom depth and column 4 its thickness. Example: bottom
            ' 12, thickness 4 gives top 8. A point depth of 8 shows "Oberseite" and 12 shows
            ' "Unterseite". The top is compared in Decimal, so 12.3 - 4.1 matches 8.2; any other
            ' depth leaves the cell empty.
            If CDec(temp_Nachweispunkte_4) = CDec(Aufbaudaten(Nachweispunkte(num, 1), 5)) - CDec(Aufbaudaten(Nachweispunkte(num, 1), 4)) Then
                AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(4).Value = "Oberseite"
            End If
            If temp_Nachweispunkte_4 = Aufbaudaten(Nachweispunkte(num, 1), 5) Then
                AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(4).Value = "Unterseite"
            End If
            ' A "Planum" point is always shown as "Oberseite", overriding the depth checks above.
            If Nachweispunkte(num, 5) = "Planum" Then
                AD_RSO_Asphalt_Nachweispunkte_Anzeige.NP_DataGrid_BE_Punkte.Rows(num - 1).Cells(4).Value = "Oberseite"
            End If
        Next num
        AD_RSO_Asphalt_Nachweispunkte_Anzeige.ShowDialog()
        AD_RSO_Asphalt_Nachweispunkte_Anzeige.Dispose()
    End Sub

End Module
