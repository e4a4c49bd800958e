' Builds a sublayer calculation model from the layer structure of the tool mode in
' Mod_0.Prog_Tool_Status. Modes 1, 2 and 3 share the Mod_1 arrays, and modes 9, 11 and 23 use
' Mod_6, Mod_7 and Mod_8. The sublayer parameter button edits the active mode's parameter array
' through a second modal dialog; slot 0 is a defined flag and slots 1 to 6 hold the values. The
' generate button merges adjacent layers that have the same column-2 value, passes the merged
' structure and the parameters to AD_Mod_Kaufbau_main, and copies the resulting sublayers into the
' grid. Results reach the caller through Mod_0.Prog_Abfrage, which OK sets to 1 before hiding the
' form.
Imports AD_0

Public Class F_Mod_SubSModell_

#Region "Start"
    ''' <summary>
    ''' Sets captions and grid headers for the language in Mod_0.Prog_SPN_index: 1 gives German and
    ''' 2 gives English. Any other value leaves the designer texts unchanged. Grid column k shows
    ''' column k + 1 of the sublayer array that Button_SubAuto_Click writes.
    ''' </summary>
    Private Sub F_Mod_SubSModell_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "Berechnungsmodell (Subschichten)"
                Label_Anz_Subschichten.Text = "Anzahl Subschichten:"
                Button_OK.Text = "OK"
                Button_Abbrechen.Text = "Abbrechen"
                Button_Para_Subschichten.Text = "Para. für Subschichten"
                Button_SubAuto.Text = "Subschichten generieren"
                ' Column 0 holds the layer number; the generate button writes only columns 1 to 6.
                DataGrid_Subschichten.Columns.Item(0).HeaderText = "Schicht.-Nr."
                DataGrid_Subschichten.Columns.Item(1).HeaderText = "Mat.-Zuord."
                DataGrid_Subschichten.Columns.Item(2).HeaderText = "Kennung"
                DataGrid_Subschichten.Columns.Item(3).HeaderText = "Dicke [mm]"
                DataGrid_Subschichten.Columns.Item(4).HeaderText = "S Dicke [mm]"
                DataGrid_Subschichten.Columns.Item(5).HeaderText = "Verb.-Faktor"
                DataGrid_Subschichten.Columns.Item(6).HeaderText = "Querdehnz."

            Case 2
                Me.Text = "Calculation model (Sublayers)"
                Label_Anz_Subschichten.Text = "Number of Sublayers:"
                Button_OK.Text = "OK"
                Button_Abbrechen.Text = "Cancel"
                Button_Para_Subschichten.Text = "Para. for sublayers"
                Button_SubAuto.Text = "Generate sublayers"
                DataGrid_Subschichten.Columns.Item(0).HeaderText = "Layer-Nr."
                DataGrid_Subschichten.Columns.Item(1).HeaderText = "Mat.-assign."
                DataGrid_Subschichten.Columns.Item(2).HeaderText = "Type"
                DataGrid_Subschichten.Columns.Item(3).HeaderText = "Thick. [mm]"
                DataGrid_Subschichten.Columns.Item(4).HeaderText = "S Thick. [mm]"
                DataGrid_Subschichten.Columns.Item(5).HeaderText = "Bond-Faktor"
                DataGrid_Subschichten.Columns.Item(6).HeaderText = "Pois. ratio"
        End Select

    End Sub
#End Region

#Region "Button"

    'AD MD.06.00.00-000 ermittelt
    Private Sub Button_Para_Subschichten_Click(sender As Object, e As EventArgs) Handles Button_Para_Subschichten.Click

        ' A new parameter dialog is created on each click and disposed at the end, whether or not
        ' the user confirmed.
        Dim F_Mod_Para_Subschichten As New F_Mod_Para_Subschichten_

        ' Only modes 1, 2, 3, 9, 11 and 23 prefill the dialog. For any other mode it opens with
        ' its designer texts, and nothing is stored afterwards.
        Select Case Mod_0.Prog_Tool_Status

            Case 1        'Prog_Tool_Status = 1 (Modell)

                ' When slot 0 is 1, parameters were saved before, so all six are shown. Otherwise
                ' only the first three boxes get the defaults 10, 10 and 20, and boxes 4 to 6 keep
                ' the text the dialog starts with.
                If Mod_1.Prog_Modell_Para_SubSchichten(0) = 1 Then          'Wenn Werte schon definiert
                    F_Mod_Para_Subschichten.TextBox1.Text = Mod_1.Prog_Modell_Para_SubSchichten(1)
                    F_Mod_Para_Subschichten.TextBox2.Text = Mod_1.Prog_Modell_Para_SubSchichten(2)
                    F_Mod_Para_Subschichten.TextBox3.Text = Mod_1.Prog_Modell_Para_SubSchichten(3)
                    F_Mod_Para_Subschichten.TextBox4.Text = Mod_1.Prog_Modell_Para_SubSchichten(4)
                    F_Mod_Para_Subschichten.TextBox5.Text = Mod_1.Prog_Modell_Para_SubSchichten(5)
                    F_Mod_Para_Subschichten.TextBox6.Text = Mod_1.Prog_Modell_Para_SubSchichten(6)
                Else
                    F_Mod_Para_Subschichten.TextBox1.Text = "10"
                    F_Mod_Para_Subschichten.TextBox2.Text = "10"
                    F_Mod_Para_Subschichten.TextBox3.Text = "20"
                End If

            ' Modes 1 to 3 read and write the same Mod_1 array, so values saved in one of these
            ' modes appear in the others.
            Case 2      'Prog_Tool_Status = 2 (Modell_Anlage)

                If Mod_1.Prog_Modell_Para_SubSchichten(0) = 1 Then          'Wenn Werte schon definiert
                    F_Mod_Para_Subschichten.TextBox1.Text = Mod_1.Prog_Modell_Para_SubSchichten(1)
                    F_Mod_Para_Subschichten.TextBox2.Text = Mod_1.Prog_Modell_Para_SubSchichten(2)
                    F_Mod_Para_Subschichten.TextBox3.Text = Mod_1.Prog_Modell_Para_SubSchichten(3)
                    F_Mod_Para_Subschichten.TextBox4.Text = Mod_1.Prog_Modell_Para_SubSchichten(4)
                    F_Mod_Para_Subschichten.TextBox5.Text = Mod_1.Prog_Modell_Para_SubSchichten(5)
                    F_Mod_Para_Subschichten.TextBox6.Text = Mod_1.Prog_Modell_Para_SubSchichten(6)
                Else
                    F_Mod_Para_Subschichten.TextBox1.Text = "10"
                    F_Mod_Para_Subschichten.TextBox2.Text = "10"
                    F_Mod_Para_Subschichten.TextBox3.Text = "20"
                End If


            Case 3        'Prog_Tool_Status = 3 (Modell_Übernahme)

                If Mod_1.Prog_Modell_Para_SubSchichten(0) = 1 Then          'Wenn Werte schon definiert
                    F_Mod_Para_Subschichten.TextBox1.Text = Mod_1.Prog_Modell_Para_SubSchichten(1)
                    F_Mod_Para_Subschichten.TextBox2.Text = Mod_1.Prog_Modell_Para_SubSchichten(2)
                    F_Mod_Para_Subschichten.TextBox3.Text = Mod_1.Prog_Modell_Para_SubSchichten(3)
                    F_Mod_Para_Subschichten.TextBox4.Text = Mod_1.Prog_Modell_Para_SubSchichten(4)
                    F_Mod_Para_Subschichten.TextBox5.Text = Mod_1.Prog_Modell_Para_SubSchichten(5)
                    F_Mod_Para_Subschichten.TextBox6.Text = Mod_1.Prog_Modell_Para_SubSchichten(6)
                Else
                    F_Mod_Para_Subschichten.TextBox1.Text = "10"
                    F_Mod_Para_Subschichten.TextBox2.Text = "10"
                    F_Mod_Para_Subschichten.TextBox3.Text = "20"
                End If

            ' Mode 9 keeps its own array in Mod_6, separate from the Mod_1 values.
            Case 9        'Prog_Tool_Status = 9 (Analytik)

                If Mod_6.ANA_Modell_Para_SubSchichten(0) = 1 Then          'Wenn Werte schon definiert
                    F_Mod_Para_Subschichten.TextBox1.Text = Mod_6.ANA_Modell_Para_SubSchichten(1)
                    F_Mod_Para_Subschichten.TextBox2.Text = Mod_6.ANA_Modell_Para_SubSchichten(2)
                    F_Mod_Para_Subschichten.TextBox3.Text = Mod_6.ANA_Modell_Para_SubSchichten(3)
                    F_Mod_Para_Subschichten.TextBox4.Text = Mod_6.ANA_Modell_Para_SubSchichten(4)
                    F_Mod_Para_Subschichten.TextBox5.Text = Mod_6.ANA_Modell_Para_SubSchichten(5)
                    F_Mod_Para_Subschichten.TextBox6.Text = Mod_6.ANA_Modell_Para_SubSchichten(6)
                Else
                    F_Mod_Para_Subschichten.TextBox1.Text = "10"
                    F_Mod_Para_Subschichten.TextBox2.Text = "10"
                    F_Mod_Para_Subschichten.TextBox3.Text = "20"
                End If

            Case 11       'Prog_Tool_Status = 11 (Modell_Soll)

                ' Mode 11 uses the Mod_7 array with the same flag-and-six-values layout.
                If Mod_7.SPP_Modell_Para_SubSchichten(0) = 1 Then          'Wenn Werte schon definiert
                    F_Mod_Para_Subschichten.TextBox1.Text = Mod_7.SPP_Modell_Para_SubSchichten(1)
                    F_Mod_Para_Subschichten.TextBox2.Text = Mod_7.SPP_Modell_Para_SubSchichten(2)
                    F_Mod_Para_Subschichten.TextBox3.Text = Mod_7.SPP_Modell_Para_SubSchichten(3)
                    F_Mod_Para_Subschichten.TextBox4.Text = Mod_7.SPP_Modell_Para_SubSchichten(4)
                    F_Mod_Para_Subschichten.TextBox5.Text = Mod_7.SPP_Modell_Para_SubSchichten(5)
                    F_Mod_Para_Subschichten.TextBox6.Text = Mod_7.SPP_Modell_Para_SubSchichten(6)
                Else
                    F_Mod_Para_Subschichten.TextBox1.Text = "10"
                    F_Mod_Para_Subschichten.TextBox2.Text = "10"
                    F_Mod_Para_Subschichten.TextBox3.Text = "20"
                End If


            Case 23   'Prog_Tool_Status = 23 (AirField)

                ' Mode 23 uses the Mod_8 array with the same layout.
                If Mod_8.AirField_Modell_Para_SubSchichten(0) = 1 Then          'Wenn Werte schon definiert
                    F_Mod_Para_Subschichten.TextBox1.Text = Mod_8.AirField_Modell_Para_SubSchichten(1)
                    F_Mod_Para_Subschichten.TextBox2.Text = Mod_8.AirField_Modell_Para_SubSchichten(2)
                    F_Mod_Para_Subschichten.TextBox3.Text = Mod_8.AirField_Modell_Para_SubSchichten(3)
                    F_Mod_Para_Subschichten.TextBox4.Text = Mod_8.AirField_Modell_Para_SubSchichten(4)
                    F_Mod_Para_Subschichten.TextBox5.Text = Mod_8.AirField_Modell_Para_SubSchichten(5)
                    F_Mod_Para_Subschichten.TextBox6.Text = Mod_8.AirField_Modell_Para_SubSchichten(6)
                Else
                    F_Mod_Para_Subschichten.TextBox1.Text = "10"
                    F_Mod_Para_Subschichten.TextBox2.Text = "10"
                    F_Mod_Para_Subschichten.TextBox3.Text = "20"
                End If

        End Select

        ' The shared flag is reset before showing, so a 1 afterwards means it was set while this
        ' dialog was open. A 1 left over from an earlier dialog would otherwise store text the
        ' user never confirmed.
        Mod_0.Prog_Abfrage = 0
        ' Modal call; execution waits here until the dialog is hidden or closed.
        F_Mod_Para_Subschichten.ShowDialog()

        If Mod_0.Prog_Abfrage = 1 Then

            ' Storing mirrors the prefill: modes 1 to 3 write Mod_1, and modes 9, 11 and 23 write
            ' their own arrays.
            If Mod_0.Prog_Tool_Status = 1 Or
               Mod_0.Prog_Tool_Status = 2 Or
               Mod_0.Prog_Tool_Status = 3 Then

                ' Str2Val turns each box text into a number. The flag in slot 0 is set only after
                ' all six values are written.
                Mod_1.Prog_Modell_Para_SubSchichten(1) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox1.Text)
                Mod_1.Prog_Modell_Para_SubSchichten(2) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox2.Text)
                Mod_1.Prog_Modell_Para_SubSchichten(3) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox3.Text)
                Mod_1.Prog_Modell_Para_SubSchichten(4) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox4.Text)
                Mod_1.Prog_Modell_Para_SubSchichten(5) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox5.Text)
                Mod_1.Prog_Modell_Para_SubSchichten(6) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox6.Text)
                Mod_1.Prog_Modell_Para_SubSchichten(0) = 1
            End If

            If Mod_0.Prog_Tool_Status = 9 Then
                Mod_6.ANA_Modell_Para_SubSchichten(1) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox1.Text)
                Mod_6.ANA_Modell_Para_SubSchichten(2) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox2.Text)
                Mod_6.ANA_Modell_Para_SubSchichten(3) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox3.Text)
                Mod_6.ANA_Modell_Para_SubSchichten(4) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox4.Text)
                Mod_6.ANA_Modell_Para_SubSchichten(5) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox5.Text)
                Mod_6.ANA_Modell_Para_SubSchichten(6) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox6.Text)
                Mod_6.ANA_Modell_Para_SubSchichten(0) = 1
            End If

            If Mod_0.Prog_Tool_Status = 11 Then
                Mod_7.SPP_Modell_Para_SubSchichten(1) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox1.Text)
                Mod_7.SPP_Modell_Para_SubSchichten(2) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox2.Text)
                Mod_7.SPP_Modell_Para_SubSchichten(3) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox3.Text)
                Mod_7.SPP_Modell_Para_SubSchichten(4) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox4.Text)
                Mod_7.SPP_Modell_Para_SubSchichten(5) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox5.Text)
                Mod_7.SPP_Modell_Para_SubSchichten(6) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox6.Text)
                Mod_7.SPP_Modell_Para_SubSchichten(0) = 1
            End If

            If Mod_0.Prog_Tool_Status = 23 Then
                Mod_8.AirField_Modell_Para_SubSchichten(1) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox1.Text)
                Mod_8.AirField_Modell_Para_SubSchichten(2) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox2.Text)
                Mod_8.AirField_Modell_Para_SubSchichten(3) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox3.Text)
                Mod_8.AirField_Modell_Para_SubSchichten(4) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox4.Text)
                Mod_8.AirField_Modell_Para_SubSchichten(5) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox5.Text)
                Mod_8.AirField_Modell_Para_SubSchichten(6) = Func_2.Str2Val(F_Mod_Para_Subschichten.TextBox6.Text)
                Mod_8.AirField_Modell_Para_SubSchichten(0) = 1
            End If

            ' Close runs only on confirmation and Dispose runs in every case, after the text boxes
            ' have been read.
            F_Mod_Para_Subschichten.Close()
        End If
        F_Mod_Para_Subschichten.Dispose()

    End Sub

#End Region

#Region "Num"

    'AD_MD.06.01.00-000-ermittelt
    Private Sub Num_Anz_SubSchichten_ValueChanged(sender As Object, e As EventArgs) Handles Num_Anz_SubSchichten.ValueChanged

        ' Every change of the sublayer count goes to the shared routine with this form as its
        ' argument, including the change Button_SubAuto_Click makes by setting Value.
        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_Schichtanzahl_aendern(Me)

    End Sub

#End Region

#Region "DG"

    'AD MD.06.01.02-004-ermittelt
    Private Sub Button_SubAuto_Click(sender As Object, e As EventArgs) Handles Button_SubAuto.Click

        ' In both arrays, row 0 column 0 holds the row count, and rows 1 onward hold layers in
        ' columns 1 to 7. The (1, 7) size is only a starting size; Sch_Abfolge is redimensioned
        ' once the merged count is known.
        Dim Sch_Abfolge(1, 7) As Object
        Dim Sch_Abfolge_sub(1, 7) As Object
        ' Receives the active mode's parameter array: slot 0 is the flag and slots 1 to 6 are the
        ' values.
        Dim Para_sub(6) As Object
        Dim ZE_Schicht, j, k As Integer
        Dim i As Object
        Dim Kennung As String

        'Modell
        If Mod_0.Prog_Tool_Status = 1 Or
           Mod_0.Prog_Tool_Status = 2 Or
           Mod_0.Prog_Tool_Status = 3 Then

            ' Aufbau(0, 0) holds the number of layer rows. With none there is nothing to merge, so
            ' the handler returns before the grid is touched.
            If Mod_1.Prog_Aufbau(0, 0) = 0 Then     'Gibt es einen Aufbau?
                Exit Sub
            Else

                'Anzahl der Subschichten ermitteln
                ZE_Schicht = 1
                ' The first pass only counts runs: a new merged layer starts each time column 2
                ' differs from the row above. For column-2 values A, A, B, B, A the count is 3,
                ' because equal values that are not adjacent stay separate.
                Kennung = Mod_1.Prog_Aufbau(1, 2)

                For i = 2 To Mod_1.Prog_Aufbau(0, 0)

                    If Kennung <> Mod_1.Prog_Aufbau(i, 2) Then
                        ZE_Schicht = ZE_Schicht + 1
                        Kennung = Mod_1.Prog_Aufbau(i, 2)
                    End If
                Next

                'Verkleinerten Schichtaufbau ermitteln
                ReDim Sch_Abfolge(ZE_Schicht, 7)

                ' Sch_Abfolge now has exactly that many rows. The second pass fills it, so the
                ' counter restarts at 1.
                ZE_Schicht = 1

                For j = 1 To 7
                    ' Row 1 opens the first run as a full copy, including its own column 1 value.
                    Sch_Abfolge(1, j) = Mod_1.Prog_Aufbau(1, j)
                Next

                For i = 2 To Mod_1.Prog_Aufbau(0, 0)

                    ' A row with the same column 2 as the row above joins the current run.
                    ' Thicknesses in column 4 add up, while columns 6 and 7 are overwritten, so
                    ' the run keeps those values from its last row. Example: A with 40, A with 60,
                    ' then B with 100 give merged row 1 = A with 100 and merged row 2 = B with
                    ' 100.
                    If Mod_1.Prog_Aufbau(i, 2) = Mod_1.Prog_Aufbau(i - 1, 2) Then

                        Sch_Abfolge(ZE_Schicht, 4) = Sch_Abfolge(ZE_Schicht, 4) + Mod_1.Prog_Aufbau(i, 4)
                        Sch_Abfolge(ZE_Schicht, 6) = Mod_1.Prog_Aufbau(i, 6)
                        Sch_Abfolge(ZE_Schicht, 7) = Mod_1.Prog_Aufbau(i, 7)
                    Else
                        ' A different value opens a new run. The new row is numbered by its merged
                        ' position and copies columns 2 to 7.
                        ZE_Schicht = ZE_Schicht + 1
                        Sch_Abfolge(ZE_Schicht, 1) = ZE_Schicht

                        For j = 2 To 7
                            Sch_Abfolge(ZE_Schicht, j) = Mod_1.Prog_Aufbau(i, j)
                        Next

                        ' The run just closed takes column 5 from its last member, row i - 1. This
                        ' replaces the first member's value that was copied when the run began.
                        Sch_Abfolge(ZE_Schicht - 1, 5) = Mod_1.Prog_Aufbau(i - 1, 5)

                    End If

                Next

                ' Stores the merged count in slot (0, 0), matching the Aufbau layout.
                Sch_Abfolge(0, 0) = ZE_Schicht

                ' The parameters come from the same mode's array that
                ' Button_Para_Subschichten_Click edits; the flag in slot 0 goes along with them.
                Para_sub = Mod_1.Prog_Modell_Para_SubSchichten

            End If

        End If


        'Analytik
        If Mod_0.Prog_Tool_Status = 9 Then

            ' Mode 9 repeats the same counting and merging passes on Mod_6.ANA_Aufbau; only the
            ' source array differs.
            If Mod_6.ANA_Aufbau(0, 0) = 0 Then     'Gibt es einen Aufbau?
                Exit Sub
            Else

                'Anzahl der Subschichten ermitteln
                ZE_Schicht = 1
                Kennung = Mod_6.ANA_Aufbau(1, 2)

                For i = 2 To Mod_6.ANA_Aufbau(0, 0)

                    If Kennung <> Mod_6.ANA_Aufbau(i, 2) Then
                        ZE_Schicht = ZE_Schicht + 1
                        Kennung = Mod_6.ANA_Aufbau(i, 2)
                    End If
                Next

                'Verkleinerten Schichtaufbau ermitteln
                ReDim Sch_Abfolge(ZE_Schicht, 7)

                ZE_Schicht = 1

                For j = 1 To 7
                    Sch_Abfolge(1, j) = Mod_6.ANA_Aufbau(1, j)
                Next

                For i = 2 To Mod_6.ANA_Aufbau(0, 0)

                    If Mod_6.ANA_Aufbau(i, 2) = Mod_6.ANA_Aufbau(i - 1, 2) Then

                        Sch_Abfolge(ZE_Schicht, 4) = Sch_Abfolge(ZE_Schicht, 4) + Mod_6.ANA_Aufbau(i, 4)
                        Sch_Abfolge(ZE_Schicht, 6) = Mod_6.ANA_Aufbau(i, 6)
                        Sch_Abfolge(ZE_Schicht, 7) = Mod_6.ANA_Aufbau(i, 7)
                    Else
                        ZE_Schicht = ZE_Schicht + 1
                        Sch_Abfolge(ZE_Schicht, 1) = ZE_Schicht

                        For j = 2 To 7
                            Sch_Abfolge(ZE_Schicht, j) = Mod_6.ANA_Aufbau(i, j)
                        Next

                        Sch_Abfolge(ZE_Schicht - 1, 5) = Mod_6.ANA_Aufbau(i - 1, 5)

                    End If

                Next

                Sch_Abfolge(0, 0) = ZE_Schicht

                Para_sub = Mod_6.ANA_Modell_Para_SubSchichten

            End If

        End If


        'SPP
        If Mod_0.Prog_Tool_Status = 11 Then

            ' Mode 11 repeats the same two passes on Mod_7.SPP_Aufbau.
            If Mod_7.SPP_Aufbau(0, 0) = 0 Then     'Gibt es einen Aufbau?
                Exit Sub
            Else

                'Anzahl der Subschichten ermitteln
                ZE_Schicht = 1
                Kennung = Mod_7.SPP_Aufbau(1, 2)

                For i = 2 To Mod_7.SPP_Aufbau(0, 0)

                    If Kennung <> Mod_7.SPP_Aufbau(i, 2) Then
                        ZE_Schicht = ZE_Schicht + 1
                        Kennung = Mod_7.SPP_Aufbau(i, 2)
                    End If
                Next

                'Verkleinerten Schichtaufbau ermitteln
                ReDim Sch_Abfolge(ZE_Schicht, 7)

                ZE_Schicht = 1

                For j = 1 To 7
                    Sch_Abfolge(1, j) = Mod_7.SPP_Aufbau(1, j)
                Next

                For i = 2 To Mod_7.SPP_Aufbau(0, 0)

                    If Mod_7.SPP_Aufbau(i, 2) = Mod_7.SPP_Aufbau(i - 1, 2) Then

                        Sch_Abfolge(ZE_Schicht, 4) = Sch_Abfolge(ZE_Schicht, 4) + Mod_7.SPP_Aufbau(i, 4)
                        Sch_Abfolge(ZE_Schicht, 6) = Mod_7.SPP_Aufbau(i, 6)
                        Sch_Abfolge(ZE_Schicht, 7) = Mod_7.SPP_Aufbau(i, 7)
                    Else
                        ZE_Schicht = ZE_Schicht + 1
                        Sch_Abfolge(ZE_Schicht, 1) = ZE_Schicht

                        For j = 2 To 7
                            Sch_Abfolge(ZE_Schicht, j) = Mod_7.SPP_Aufbau(i, j)
                        Next

                        Sch_Abfolge(ZE_Schicht - 1, 5) = Mod_7.SPP_Aufbau(i - 1, 5)

                    End If

                Next

                Sch_Abfolge(0, 0) = ZE_Schicht

                Para_sub = Mod_7.SPP_Modell_Para_SubSchichten

            End If
        End If


        'AirField
        If Mod_0.Prog_Tool_Status = 23 Then

            ' Mode 23 repeats the same two passes on Mod_8.AirField_Aufbau.
            If Mod_8.AirField_Aufbau(0, 0) = 0 Then     'Gibt es einen Aufbau?
                Exit Sub
            Else

                'Anzahl der Subschichten ermitteln
                ZE_Schicht = 1
                Kennung = Mod_8.AirField_Aufbau(1, 2)

                For i = 2 To Mod_8.AirField_Aufbau(0, 0)

                    If Kennung <> Mod_8.AirField_Aufbau(i, 2) Then
                        ZE_Schicht = ZE_Schicht + 1
                        Kennung = Mod_8.AirField_Aufbau(i, 2)
                    End If
                Next

                'Verkleinerten Schichtaufbau ermitteln
                ReDim Sch_Abfolge(ZE_Schicht, 7)

                ZE_Schicht = 1

                For j = 1 To 7
                    Sch_Abfolge(1, j) = Mod_8.AirField_Aufbau(1, j)
                Next

                For i = 2 To Mod_8.AirField_Aufbau(0, 0)

                    If Mod_8.AirField_Aufbau(i, 2) = Mod_8.AirField_Aufbau(i - 1, 2) Then

                        Sch_Abfolge(ZE_Schicht, 4) = Sch_Abfolge(ZE_Schicht, 4) + Mod_8.AirField_Aufbau(i, 4)
                        Sch_Abfolge(ZE_Schicht, 6) = Mod_8.AirField_Aufbau(i, 6)
                        Sch_Abfolge(ZE_Schicht, 7) = Mod_8.AirField_Aufbau(i, 7)
                    Else
                        ZE_Schicht = ZE_Schicht + 1
                        Sch_Abfolge(ZE_Schicht, 1) = ZE_Schicht

                        For j = 2 To 7
                            Sch_Abfolge(ZE_Schicht, j) = Mod_8.AirField_Aufbau(i, j)
                        Next

                        Sch_Abfolge(ZE_Schicht - 1, 5) = Mod_8.AirField_Aufbau(i - 1, 5)

                    End If

                Next

                Sch_Abfolge(0, 0) = ZE_Schicht

                Para_sub = Mod_8.AirField_Modell_Para_SubSchichten

            End If
        End If

        ' The generator receives the merged layers and the parameters and fills Sch_Abfolge_sub.
        ' Its (0, 0) slot then holds the sublayer count read below.
        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(Sch_Abfolge, Sch_Abfolge_sub, Para_sub)

        ZE_Schicht = Sch_Abfolge_sub(0, 0)
        ' Setting the count raises ValueChanged if the value changes, which runs the shared
        ' count-change routine before any row is written. The loop below addresses grid rows 0 to
        ' count - 1, so that many rows must exist by then. A value outside the control's Minimum
        ' and Maximum throws.
        Num_Anz_SubSchichten.Value = ZE_Schicht

        ' Sublayer row k goes to grid row k - 1, with its columns 2 to 7 placed in cells 1 to 6;
        ' cell 0 is not written. Example: a count of 3 fills grid rows 0, 1 and 2.
        For k = 1 To ZE_Schicht
            DataGrid_Subschichten.Rows(k - 1).Cells(1).Value = Sch_Abfolge_sub(k, 2)
            DataGrid_Subschichten.Rows(k - 1).Cells(2).Value = Sch_Abfolge_sub(k, 3)
            DataGrid_Subschichten.Rows(k - 1).Cells(3).Value = Sch_Abfolge_sub(k, 4)
            DataGrid_Subschichten.Rows(k - 1).Cells(4).Value = Sch_Abfolge_sub(k, 5)
            DataGrid_Subschichten.Rows(k - 1).Cells(5).Value = Sch_Abfolge_sub(k, 6)
            DataGrid_Subschichten.Rows(k - 1).Cells(6).Value = Sch_Abfolge_sub(k, 7)
        Next

        ' Runs only after the grid is filled, so it works on the newly written sublayer rows.
        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_MatKennung_setzen(Me)

    End Sub

#End Region

#Region "Ende"

    'AD_MD.06.05.00-000-ermittelt
    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click

        ' Cancel resets Prog_Abort and closes the form without touching Prog_Abfrage. A caller
        ' that set Prog_Abfrage to 0 before showing therefore sees no confirmation.
        Mod_0.Prog_Abort = 0
        Me.Close()

    End Sub

    'AD_MD.06.04.00-000-ermittelt
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' The form is hidden rather than closed. A modal ShowDialog returns when the form is
        ' hidden, and the caller can still read the grid and the count before closing and
        ' disposing it, as Button_Para_Subschichten_Click does with its own dialog.
        Mod_0.Prog_Abfrage = 1
        Me.Hide()

    End Sub

#End Region

End Class
