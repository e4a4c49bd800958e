' Fills the RDO Asphalt result grid from the shared array Prog_SpG_Erg after syncing the combo
' boxes with the setting in Prog_Para_BerOpt(2). Element (0,0) of the array holds the row count,
' and rows 1 onward hold eight values each. Rows typed ADS or ABS get white cells and join a
' search for an extreme value, whose row is painted red. All other rows are greyed. The button
' handler passes the form to the calculation routine.
Imports AD_0

Partial Public Class F_RDO_Asphalt_main_
    Inherits System.Windows.Forms.Form

    'Sub zur Darstellung der Ergebnisse für RDO Asphalt
    Public Sub QUADAVAN_Asphalt_SpG_Darstellung(temp_T_Grad As Integer, temp_TOF As Double)

        Dim tempstring As String

        'Setzen der Kombinationsfeldinhalte nach eingestellter Berechnungsgrundlage
        If Prog_Para_BerOpt(2) = 1 Then 'Berechnungsgrundlage 3G

            ' temp_T_Grad is one-based, so a value of 3 selects the third entry.
            RDO_Combo_SpG_TV.SelectedIndex = temp_T_Grad - 1
            ' The Double is implicitly turned into text, so SelectedItem changes only if a combo
            ' item equals this exact string.
            tempstring = temp_TOF
            RDO_Combo_SpG_TOF.SelectedItem = tempstring

        End If
        ' With setting 2 only the TV combo is set, and the TOF combo keeps its current selection.
        If Prog_Para_BerOpt(2) = 2 Then 'Berechnungsgrundlage 4G

            RDO_Combo_SpG_TV.SelectedIndex = temp_T_Grad - 1

        End If


        'Setzen der Tabellenzeilen
        RDO_DataGrid_SpG.RowCount = Prog_SpG_Erg(0, 0)

        Dim tempmax, tempmin As Double
        Dim tempimax, tempimin As Integer
        Dim tempNMV As String
        Dim i As Object

        'Eintragen der Ergebnisse in die DataGridView Komponente
        For i = 1 To Prog_SpG_Erg(0, 0)

            ' Grid row r shows array row r+1, so grid rows start at 0 and array rows start at 1.
            RDO_DataGrid_SpG.Rows(i - 1).Cells(0).Value = Prog_SpG_Erg(i, 1)
            RDO_DataGrid_SpG.Rows(i - 1).Cells(1).Value = Prog_SpG_Erg(i, 2)
            RDO_DataGrid_SpG.Rows(i - 1).Cells(2).Value = Prog_SpG_Erg(i, 3)

            tempNMV = Prog_SpG_Erg(i, 3)

            ' Cell 2 holds the type code, and Mat_Color sets its background from that code.
            RDO_DataGrid_SpG.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(tempNMV)

            RDO_DataGrid_SpG.Rows(i - 1).Cells(3).Value = Prog_SpG_Erg(i, 4)
            RDO_DataGrid_SpG.Rows(i - 1).Cells(4).Value = Prog_SpG_Erg(i, 5)
            RDO_DataGrid_SpG.Rows(i - 1).Cells(5).Value = Prog_SpG_Erg(i, 6)
            RDO_DataGrid_SpG.Rows(i - 1).Cells(6).Value = Prog_SpG_Erg(i, 7)
            RDO_DataGrid_SpG.Rows(i - 1).Cells(7).Value = Prog_SpG_Erg(i, 8)


            'Ausnahme für Zeilen mit AD-DS und AD-BS'
            If tempNMV = "ADS" Or tempNMV = "ABS" Then

                Dim j As Integer

                ' Recolours grid cells 4 to 7, which hold array columns 5 to 8.
                For j = 1 To 4

                    RDO_DataGrid_SpG.Rows(i - 1).Cells(3 + j).Style.BackColor = Color.White

                Next

                ' tempmax and tempmin both start at 0 and only take a column-8 value lower than
                ' the one they hold. So only negative values are recorded, and among equal values
                ' the first row wins.
                If tempNMV = "ADS" Then

                    'Abfrage nach größten Wert
                    If tempmax > Prog_SpG_Erg(i, 8) Then
                        tempmax = Prog_SpG_Erg(i, 8)
                        tempimax = i
                    End If

                End If

                If tempNMV = "ABS" Then

                    'Abfrage nach niedrigsten Wert
                    If tempmin > Prog_SpG_Erg(i, 8) Then
                        tempmin = Prog_SpG_Erg(i, 8)
                        tempimin = i
                    End If
                End If

            Else

                Dim j As Integer

                For j = 1 To 4

                    RDO_DataGrid_SpG.Rows(i - 1).Cells(3 + j).Style.BackColor = Color.LightGray

                Next

            End If

        Next

        'Aufzeichnen der Maximum- bzw. Minimumwerte
        If tempimax > 0 Then

            ' An index of 0 means no row was recorded, because array rows start at 1.
            RDO_DataGrid_SpG.Rows(tempimax - 1).Cells(7).Style.BackColor = Color.Red

        End If

        If tempimin > 0 Then

            RDO_DataGrid_SpG.Rows(tempimin - 1).Cells(7).Style.BackColor = Color.Red

        End If

    End Sub

    Private Sub RDO_Button_SpG_Ber_Click(sender As Object, e As EventArgs) Handles RDO_Button_SpG_Ber.Click

        ' The click only starts the calculation and passes it this form; this handler does not
        ' fill the grid.
        Call QUADAVAN_Aspahlt_SpG_Berechnung(Me)

    End Sub

End Class
