' Copies the shared layer structure and calculation-point tables into local arrays, writes each
' point into one row of the dialog grid with its layer data and position label, then shows the
' dialog modally and disposes it. Row 0 of each shared table holds its count in column 0, so data
' rows start at 1.
Imports System.Windows.Forms
Imports AD_0

Module QUADAVAN_Asphalt_Nachweispunkte
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte()
        Dim i, j, anzNP, anzBEP As Integer
        Dim RDO_Aufbau(1, 7) As Object
        Dim RDO_NP_Punkte(1, 6) As Object
        Dim Prog_Berechnung(2) As Integer
        Dim RDO_Asphalt As New F_RDO_Asphalt_Nachweispunkte_

        ' Any runtime error jumps to FehlerButton, which sets the point count to 0, and the dialog
        ' is still shown.
        On Error GoTo FehlerButton
        anzNP = Prog_Aufbau(0, 0)
        anzBEP = Prog_BerPunkte(0, 0)
        ReDim RDO_Aufbau(anzNP, 7)
        ReDim RDO_NP_Punkte(anzBEP, 6)
        For i = 1 To anzNP Step 1
            For j = 1 To 7 Step 1
                RDO_Aufbau(i, j) = Prog_Aufbau(i, j)
            Next j
        Next i

        For i = 1 To anzBEP Step 1
            For j = 1 To 5 Step 1
                RDO_NP_Punkte(i, j) = Prog_BerPunkte(i, j)
            Next j
        Next i
        Prog_Berechnung(1) = Prog_BerPunkte(0, 1)
        RDO_Asphalt.NP_Num_BEPunkte.Value = anzBEP

        ' Grid rows are zero-based, so point i goes to Rows(i - 1), and the grid must already hold
        ' at least anzBEP rows here.
        For i = 1 To anzBEP Step 1
            If RDO_NP_Punkte(i, 1) <> 0 Then
                RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(1).Value = Str(RDO_NP_Punkte(i, 1))                    'Punkt-Nr.
            End If
            ' Column 1 of a point is used as the row index into the structure copy, so a point
            ' refers to its layer by that number.
            If RDO_Aufbau(RDO_NP_Punkte(i, 1), 2) <> "" Then
                RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(2).Value = RDO_Aufbau(RDO_NP_Punkte(i, 1), 2)       'Lage-Nr.
            End If
            If RDO_Aufbau(RDO_NP_Punkte(i, 1), 3) <> "" Then
                RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(3).Value = RDO_Aufbau(RDO_NP_Punkte(i, 1), 3)       'Lage-Bez.
            End If
            RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(5).Value = RDO_NP_Punkte(i, 2)                        'Dicke
            RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(6).Value = RDO_NP_Punkte(i, 3)                        'E-Modul
            RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value = RDO_NP_Punkte(i, 4)                        'Tiefe
            If RDO_NP_Punkte(i, 5) <> "" Then
                RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(8).Value = RDO_NP_Punkte(i, 5)                    'Kommentar
            End If
            Dim Tiefe As Double = RDO_NP_Punkte(i, 4)
            ' The label is Oberseite when the depth equals column 5 minus column 4, for example
            ' 0.12 - 0.04 = 0.08. Both sides are converted to Decimal so that binary rounding in
            ' the subtraction does not break the equality.
            If CDec(Tiefe) = CDec(RDO_Aufbau(RDO_NP_Punkte(i, 1), 5)) - CDec(RDO_Aufbau(RDO_NP_Punkte(i, 1), 4)) Then 'Aufbaubeginn
                RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4).Value = "Oberseite"            'Oberseite
            End If
            If Tiefe = RDO_Aufbau(RDO_NP_Punkte(i, 1), 5) Then                       'Aufbauende
                RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4).Value = "Unterseite"            'Unterseite
            End If
            ' A Planum comment overrides any label set above.
            If RDO_NP_Punkte(i, 5) = "Planum" Then                      'Planum
                RDO_Asphalt.NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4).Value = "Oberseite"
            End If
        Next i

        GoTo Label10
FehlerButton:
        RDO_Asphalt.NP_Num_BEPunkte.Value = 0
Label10:
        RDO_Asphalt.ShowDialog()
        RDO_Asphalt.Dispose()
    End Sub
End Module
