' Shows material parameters in three grids: stiffness, fatigue and cold-toughness.
' MDB_ParaBeschriftung_setzen builds the label and unit columns. The two combo handlers then
' narrow the material list and copy the chosen material's numbers into the value column. All of
' them read the arrays MDB_Daten_Steif, MDB_Daten_Ermued and MDB_Daten_Kaelte. In these arrays row
' 0 is a header: (0,0) is the material count and (0,1) is the stiffness model type. Rows 1 to that
' count are materials, with the name in column 1, the class code in column 2 and the values from
' column 3 on. The value handler writes into rows it expects the labelling method to have created,
' so labelling must run first.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports AD_0.Mod_3_Con
Imports AD_0.Mod_3
Imports AD_0.Mod_18_iso

Partial Public Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills column 0 with parameter names and column 2 with units, and makes both columns
    ''' read-only and gray so only column 1 holds values. The stiffness labels depend on the model
    ''' type in MDB_Daten_Steif(0,1): type 1 gives E/z/Tᵣ/m, type 2 gives a₁–a₆, and types 3 and 4
    ''' give E/b/Tᵣ. For any other type the stiffness grid is not changed. The fatigue and
    ''' cold-toughness grids are labelled every time.
    ''' </summary>
    Public Sub MDB_ParaBeschriftung_setzen()
        'Bescriftung für Festigkeiten,---------------------------

        If MDB_Daten_Steif(0, 1) = 1 Then
            ' RowCount must be set before Rows(i - 1) is accessed, or the indexer has no row to
            ' return.
            Me.MDB_ASP_DataGrid_Steif.RowCount = 6
            For i = 1 To 6
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(0).ReadOnly = True
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(2).ReadOnly = True
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
            Next
            Me.MDB_ASP_DataGrid_Steif.Rows(0).Cells(0).Value = "E_min"
            Me.MDB_ASP_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
            Me.MDB_ASP_DataGrid_Steif.Rows(1).Cells(0).Value = "E_max"
            Me.MDB_ASP_DataGrid_Steif.Rows(1).Cells(2).Value = "[N/mm²]"
            Me.MDB_ASP_DataGrid_Steif.Rows(2).Cells(0).Value = "z₁"
            Me.MDB_ASP_DataGrid_Steif.Rows(2).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(3).Cells(0).Value = "z₀"
            Me.MDB_ASP_DataGrid_Steif.Rows(3).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(4).Cells(0).Value = "Tᵣ"
            Me.MDB_ASP_DataGrid_Steif.Rows(4).Cells(2).Value = "[°C]"
            Me.MDB_ASP_DataGrid_Steif.Rows(5).Cells(0).Value = "m"
            Me.MDB_ASP_DataGrid_Steif.Rows(5).Cells(2).Value = "[-]"

        End If
        ' These are separate If blocks rather than ElseIf, but the type is a single value, so at
        ' most one block matches.
        If MDB_Daten_Steif(0, 1) = 2 Then
            Me.MDB_ASP_DataGrid_Steif.RowCount = 6
            For i = 1 To 6
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(0).ReadOnly = True
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(2).ReadOnly = True
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
            Next
            Me.MDB_ASP_DataGrid_Steif.Rows(0).Cells(0).Value = "a₁"
            Me.MDB_ASP_DataGrid_Steif.Rows(0).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(1).Cells(0).Value = "a₂"
            Me.MDB_ASP_DataGrid_Steif.Rows(1).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(2).Cells(0).Value = "a₃"
            Me.MDB_ASP_DataGrid_Steif.Rows(2).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(3).Cells(0).Value = "a₄"
            Me.MDB_ASP_DataGrid_Steif.Rows(3).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(4).Cells(0).Value = "a₅"
            Me.MDB_ASP_DataGrid_Steif.Rows(4).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(5).Cells(0).Value = "a₆"
            Me.MDB_ASP_DataGrid_Steif.Rows(5).Cells(2).Value = "[-]"
        End If
        ' Types 3 and 4 share one label set. Here Tᵣ sits in row 5, while type 1 puts it in row 4,
        ' so a row's meaning depends on the type.
        If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then
            Me.MDB_ASP_DataGrid_Steif.RowCount = 6
            For i = 1 To 6
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(0).ReadOnly = True
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(2).ReadOnly = True
                Me.MDB_ASP_DataGrid_Steif.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
            Next
            Me.MDB_ASP_DataGrid_Steif.Rows(0).Cells(0).Value = "E_min"
            Me.MDB_ASP_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
            Me.MDB_ASP_DataGrid_Steif.Rows(1).Cells(0).Value = "E_max"
            Me.MDB_ASP_DataGrid_Steif.Rows(1).Cells(2).Value = "[N/mm²]"
            Me.MDB_ASP_DataGrid_Steif.Rows(2).Cells(0).Value = "b₁₂"
            Me.MDB_ASP_DataGrid_Steif.Rows(2).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(3).Cells(0).Value = "b₁₁"
            Me.MDB_ASP_DataGrid_Steif.Rows(3).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(4).Cells(0).Value = "b₀"
            Me.MDB_ASP_DataGrid_Steif.Rows(4).Cells(2).Value = "[-]"
            Me.MDB_ASP_DataGrid_Steif.Rows(5).Cells(0).Value = "Tᵣ"
            Me.MDB_ASP_DataGrid_Steif.Rows(5).Cells(2).Value = "[°C]"

        End If

        'Bescriftung für Ermüdungsparameter
        Me.MDB_ASP_DataGrid_Erm.RowCount = 2
        ' The fatigue grid always has two rows, matching the two values (columns 3 and 4) that the
        ' selection handler copies.
        For i = 1 To 2
            Me.MDB_ASP_DataGrid_Erm.Rows(i - 1).Cells(0).ReadOnly = True
            Me.MDB_ASP_DataGrid_Erm.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
            Me.MDB_ASP_DataGrid_Erm.Rows(i - 1).Cells(2).ReadOnly = True
            Me.MDB_ASP_DataGrid_Erm.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
        Next
        Me.MDB_ASP_DataGrid_Erm.Rows(0).Cells(0).Value = "k"
        Me.MDB_ASP_DataGrid_Erm.Rows(0).Cells(2).Value = "[-]"
        Me.MDB_ASP_DataGrid_Erm.Rows(1).Cells(0).Value = "n"
        Me.MDB_ASP_DataGrid_Erm.Rows(1).Cells(2).Value = "[-]"

        'Bescriftung für Kältezähigkuitsparameter------------------------------------
        Me.MDB_ASP_DataGrid_kryo.RowCount = 5
        ' The cold-toughness grid has five rows, matching columns 3 to 7 of MDB_Daten_Kaelte.
        For i = 1 To 5
            Me.MDB_ASP_DataGrid_kryo.Rows(i - 1).Cells(0).ReadOnly = True
            Me.MDB_ASP_DataGrid_kryo.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
            Me.MDB_ASP_DataGrid_kryo.Rows(i - 1).Cells(2).ReadOnly = True
            Me.MDB_ASP_DataGrid_kryo.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
        Next
        Me.MDB_ASP_DataGrid_kryo.Rows(0).Cells(0).Value = "b₁"
        Me.MDB_ASP_DataGrid_kryo.Rows(0).Cells(2).Value = "[-]"
        Me.MDB_ASP_DataGrid_kryo.Rows(1).Cells(0).Value = "b₂"
        Me.MDB_ASP_DataGrid_kryo.Rows(1).Cells(2).Value = "[-]"
        Me.MDB_ASP_DataGrid_kryo.Rows(2).Cells(0).Value = "b₃"
        Me.MDB_ASP_DataGrid_kryo.Rows(2).Cells(2).Value = "[-]"
        Me.MDB_ASP_DataGrid_kryo.Rows(3).Cells(0).Value = "b₄"
        Me.MDB_ASP_DataGrid_kryo.Rows(3).Cells(2).Value = "[-]"
        Me.MDB_ASP_DataGrid_kryo.Rows(4).Cells(0).Value = "b₅"
        Me.MDB_ASP_DataGrid_kryo.Rows(4).Cells(2).Value = "[-]"


    End Sub

    ''' <summary>
    ''' SelectedIndex + 1 turns the "nothing selected" value -1 into 0, which is skipped. Indexes 0,
    ''' 1 and 2 become 1, 2 and 3, which select class codes "ADS", "ABS" and "ATS". The names of
    ''' matching materials are listed in MDB_Combo_Mat_Bez.
    ''' </summary>
    Private Sub MDB_Combo_Mat_MGA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MDB_Combo_Mat_MGA.SelectedIndexChanged
        Dim MDB_Eigen_Speicher As Integer = MDB_Combo_Mat_MGA.SelectedIndex + 1
        If MDB_Eigen_Speicher <> 0 Then
            ' Resetting the index and clearing the items stops the old material list from mixing
            ' with the new one. Setting SelectedIndex also raises the name combo's
            ' SelectedIndexChanged event.
            MDB_Combo_Mat_Bez.SelectedIndex = -1
            MDB_Combo_Mat_Bez.Items.Clear()
            Select Case MDB_Eigen_Speicher
                Case 1
                    ' The loop starts at 1 because row 0 is the header. Its upper bound is the
                    ' count stored in (0,0).
                    For MDB_i = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(MDB_i, 2) = "ADS" Then

                            MDB_Combo_Mat_Bez.Items.Add(MDB_Daten_Steif(MDB_i, 1))

                        End If

                    Next
                Case 2
                    For MDB_i = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(MDB_i, 2) = "ABS" Then

                            MDB_Combo_Mat_Bez.Items.Add(MDB_Daten_Steif(MDB_i, 1))

                        End If

                    Next
                Case 3
                    For MDB_i = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(MDB_i, 2) = "ATS" Then

                            MDB_Combo_Mat_Bez.Items.Add(MDB_Daten_Steif(MDB_i, 1))

                        End If

                    Next
            End Select
            ' Selecting the first name raises the name handler, which fills the grids. If no
            ' material has the class code, nothing is selected and the grids keep their earlier
            ' values.
            If MDB_Combo_Mat_Bez.Items.Count > 0 Then MDB_Combo_Mat_Bez.SelectedIndex = 0

        End If

    End Sub

    ''' <summary>
    ''' Finds the first material row whose name equals the selected text. If names repeat, the first
    ''' match wins. The same row number is then used in all three data arrays, so those arrays must
    ''' list materials in the same row order.
    ''' </summary>
    Private Sub MDB_Combo_Mat_Bez_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MDB_Combo_Mat_Bez.SelectedIndexChanged
        Dim MDB_Eigen_Speicher As Integer
        Dim MDB_Eigen_Suchbegriff As String = MDB_Combo_Mat_Bez.SelectedItem
        MDB_Eigen_Speicher = 0
        For MDB_i = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(MDB_i, 1) = MDB_Eigen_Suchbegriff Then

                MDB_Eigen_Speicher = MDB_i
                Exit For

            End If
        Next
        ' If no name matched, the row stays 0 and all grids are left as they were.
        If MDB_Eigen_Speicher <> 0 Then
            'Füllung der ASP-Listen für Festigkeiten
            For MDB_x = 1 To 6
                ' Column MDB_x + 2 maps data columns 3 to 8 onto grid rows 0 to 5. For example,
                ' column 5 goes to row 2.
                Me.MDB_ASP_DataGrid_Steif.Rows(MDB_x - 1).Cells(1).Value = MDB_Daten_Steif(MDB_Eigen_Speicher, MDB_x + 2)
                Me.MDB_ASP_DataGrid_Steif.Rows(MDB_x - 1).Cells(1).ReadOnly = True
            Next

            'Füllung der ASP-Listen für die Ermüdungs-Parameter
            For MDB_x = 1 To 2
                ' A zero is treated as "not defined" and clears the cell. For example, if columns
                ' 3 and 4 hold 5 and 0, row 0 shows 5 and row 1 is empty.
                If MDB_Daten_Ermued(MDB_Eigen_Speicher, MDB_x + 2) <> 0 Then
                    Me.MDB_ASP_DataGrid_Erm.Rows(MDB_x - 1).Cells(1).Value = MDB_Daten_Ermued(MDB_Eigen_Speicher, MDB_x + 2)
                    ' The default labels k and n are rewritten only when column 3 is not negative.
                    ' When it is negative, the labels are left as they are.
                    If Not MDB_Daten_Ermued(MDB_Eigen_Speicher, 3) < 0 Then
                        Me.MDB_ASP_DataGrid_Erm.Rows(0).Cells(0).Value = "k"
                        Me.MDB_ASP_DataGrid_Erm.Rows(1).Cells(0).Value = "n"
                    End If

                Else
                    Me.MDB_ASP_DataGrid_Erm.Rows(MDB_x - 1).Cells(1).Value = Nothing
                End If
                Me.MDB_ASP_DataGrid_Erm.Rows(MDB_x - 1).Cells(1).ReadOnly = True
            Next

            'Füllung der ASP-Listen für die Kältezähigkeits-Parameter-----
            Dim MDB_Sum_kryo As Double
            MDB_Sum_kryo = 0
            ' Adds up columns 3 to 7 so the value 5 can be checked in the next step.
            For MDB_x = 1 To 5 'Überprüfung ob Material überhaupt Parameter definiert wurde
                MDB_Sum_kryo = MDB_Sum_kryo + MDB_Daten_Kaelte(MDB_Eigen_Speicher, MDB_x + 2)
            Next

            ' A sum of exactly 5 means the material has no cold-toughness parameters, and the
            ' cells are blanked. Five values of 1 give 5, but any other mix that adds up to
            ' exactly 5 is also blanked.
            If MDB_Sum_kryo = 5 Then
                For MDB_x = 1 To 5
                    Me.MDB_ASP_DataGrid_kryo.Rows(MDB_x - 1).Cells(1).Value = ""
                    Me.MDB_ASP_DataGrid_kryo.Rows(MDB_x - 1).Cells(1).ReadOnly = True
                Next
            Else
                For MDB_x = 1 To 5
                    Me.MDB_ASP_DataGrid_kryo.Rows(MDB_x - 1).Cells(1).Value = MDB_Daten_Kaelte(MDB_Eigen_Speicher, MDB_x + 2)
                    Me.MDB_ASP_DataGrid_kryo.Rows(MDB_x - 1).Cells(1).ReadOnly = True
                Next
            End If

            ' Refreshes the diagram with mode 0 after a new material is loaded. The buttons below
            ' pass 1, 2 and 3.
            MDB_Dia_aktualisieren(0)
        End If

    End Sub

    ''' <summary>
    ''' Redraws with mode 1. This handler and the two below differ only in the mode number they pass
    ''' to MDB_Dia_aktualisieren.
    ''' </summary>
    Private Sub MDB_Button_akt_Click(sender As Object, e As EventArgs) Handles MDB_Button_akt.Click

        MDB_Dia_aktualisieren(1)
    End Sub

    Private Sub MDB_Button_akt_Erm_Click(sender As Object, e As EventArgs) Handles MDB_Button_akt_Erm.Click

        MDB_Dia_aktualisieren(2)
    End Sub
    Private Sub MDB_Button_akt_kryo_Click(sender As Object, e As EventArgs) Handles MDB_Button_akt_kryo.Click
        MDB_Dia_aktualisieren(3)
    End Sub

End Class
