' Collects the load-cycle range for each test frequency in a three-column grid, with headers in
' German or English from Prog_SPN_index. A numeric control sets the number of grid rows, and OK
' copies every row into the shared array VA_MWD_LW_Bereich.
Imports AD_0

Public Class F_VA_LWBereich_

    Private Sub F_VA_LWBereich__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Versuchsauswertung - Lastwechselbereich"
                Label.Text = "Zuordnung von Frequenz und Lastwechselbereich"

                VA_datagrid_LWBereich.Columns(0).HeaderText = "Frequenz"
                VA_datagrid_LWBereich.Columns(1).HeaderText = "LW Beginn"
                VA_datagrid_LWBereich.Columns(2).HeaderText = "LW Ende"

            Case 2
                Me.Text = "Test interpretation - Load cycle range"
                Label.Text = "Assignment of frequency and load cycle range"

                VA_datagrid_LWBereich.Columns(0).HeaderText = "Frequency"
                VA_datagrid_LWBereich.Columns(1).HeaderText = "LC Start"
                VA_datagrid_LWBereich.Columns(2).HeaderText = "LC End"
        End Select
    End Sub

    Private Sub VA_Num_AnzahlLWB_ValueChanged(sender As Object, e As EventArgs) Handles VA_Num_AnzahlLWB.ValueChanged
        ' NumericUpDown.Value is a Decimal, and Convert.ToInt32 rounds it to a whole row count.
        ' Lowering the count removes rows from the bottom of the grid.
        Dim VA_LWB_Anz As Integer = Convert.ToInt32(VA_Num_AnzahlLWB.Value)
        ' Beim Erhöhen der Anzahl: neue leere Zeilen werden unten hinzugefügt.
        VA_datagrid_LWBereich.RowCount = VA_LWB_Anz
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Dim VA_LWB_Anz As Integer = VA_datagrid_LWBereich.RowCount
        ' ReDim discards earlier contents. Row 0 holds the count in column 0, and rows 1..N hold
        ' frequency, start and end in columns 1..3. For example, 2 grid rows give a 3×4 array with
        ' 2 at (0,0).
        ReDim VA_MWD_LW_Bereich(VA_LWB_Anz, 3)
        VA_MWD_LW_Bereich(0, 0) = VA_LWB_Anz
        For i = 1 To VA_LWB_Anz
            ' Grid row i-1 lands in array row i because array row 0 is taken by the count.
            VA_MWD_LW_Bereich(i, 1) = Str2Val(VA_datagrid_LWBereich.Rows(i - 1).Cells(0).Value)
            VA_MWD_LW_Bereich(i, 2) = Str2Val(VA_datagrid_LWBereich.Rows(i - 1).Cells(1).Value)
            VA_MWD_LW_Bereich(i, 3) = Str2Val(VA_datagrid_LWBereich.Rows(i - 1).Cells(2).Value)
        Next
        Me.Close()
    End Sub
End Class
