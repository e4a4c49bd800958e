' Lets the user pick a layer row from a grid and hands its 1-based position back through the
' shared Prog_Abfrage value. On load, the window title and the five column headers are set in
' German or English according to Prog_SPN_index. A right-button release then scans the rows and
' closes the form.
Option Strict Off
Option Explicit On

Imports AD_0.Mod_0

Public Class F_RDO_Asphalt_NP_Modell_Auswahl_

    Private Sub F_RDO_Asphalt_NP_Modell_Auswahl__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the values 1 and 2 are handled; any other index keeps the designer's title and
        ' headers.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Auswahl Nachweispunkt"
                NP_DataGridView_SubSchichten.Columns(0).HeaderText = "Schicht.-Nr."
                NP_DataGridView_SubSchichten.Columns(1).HeaderText = "Mat.-Zuord."
                NP_DataGridView_SubSchichten.Columns(2).HeaderText = "Kennung"
                NP_DataGridView_SubSchichten.Columns(3).HeaderText = "Dicke [mm]"
                NP_DataGridView_SubSchichten.Columns(4).HeaderText = "S Dicke [mm]"

            Case 2

                Me.Text = "Response point selection"
                NP_DataGridView_SubSchichten.Columns(0).HeaderText = "Layer-Nr."
                NP_DataGridView_SubSchichten.Columns(1).HeaderText = "Mat.-assign."
                NP_DataGridView_SubSchichten.Columns(2).HeaderText = "Type"
                NP_DataGridView_SubSchichten.Columns(3).HeaderText = "Thick. [mm]"
                NP_DataGridView_SubSchichten.Columns(4).HeaderText = "S Thick [mm]"

        End Select

    End Sub

    Private Sub NP_DataGridView_SubSchichten_Mouse_Up(sender As Object, e As MouseEventArgs) Handles NP_DataGridView_SubSchichten.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Rows are read at i - 1, so a selected first cell in the third row gives Prog_Abfrage
            ' = 3. If several rows are selected, the last one wins, and if none is selected,
            ' Prog_Abfrage keeps its earlier value.
            For i As Integer = 1 To NP_DataGridView_SubSchichten.RowCount
                If NP_DataGridView_SubSchichten.Rows(i - 1).Cells(0).Selected = True Then
                    Prog_Abfrage = i
                End If
            Next
            Me.Close()

        End If

    End Sub

End Class
