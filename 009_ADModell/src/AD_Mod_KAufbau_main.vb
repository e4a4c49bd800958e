' Lets the user edit a layered construction and derives a finer sublayer model from it, moving
' rows between Object(,) tables and two modal grid dialogs. AD_Mod_KAufbau_bearbeiten loads the
' layer table into F_Mod_KAufbau_ and copies the grids back only while Prog_Abort is 0.
' AD_Mod_SubSModell_generieren splits each layer whose Kennung is "ADS", "ABS" or "ATS" into
' slices no thicker than a configured limit, and AD_Mod_SubSModell_bearbeiten lets the user edit
' that sublayer table, taking it back only when Prog_Abfrage is 1. The helper routines keep grid
' row counts, material choices and Kennung cells in step with the shared MDB_Daten_Steif table and
' validate the layer dialog.
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports System.Windows.Forms

Public Class AD_Mod_Kaufbau_main
    ''' <summary>
    ''' temp_Aufbau holds the layer count in (0,1) and, for row k, the number, material name,
    ''' Kennung, thickness and bond to the next layer in columns 1 to 5. It is replaced only when
    ''' the dialog ends with Prog_Abort = 0.
    ''' </summary>
    Public Shared Sub AD_Mod_KAufbau_bearbeiten(ByRef temp_Aufbau As Object(,))


        Dim Mod_Aufbau As New F_Mod_KAufbau_
        ' Reset the count and both grids first so no rows from an earlier state of the form
        ' survive.
        Mod_Aufbau.Mod_num_anzBef.Value = 0
        Mod_Aufbau.Mod_DataGrid_Schichten.RowCount = 0
        Mod_Aufbau.Mod_DataGrid_Schichtenverbund.RowCount = 0

        Dim Anzahl_Schichten As Integer
        ' Row 0 carries the count. With 0 layers the fill loop below does not run and the dialog
        ' opens empty.
        Anzahl_Schichten = temp_Aufbau(0, 1)
        Dim zähler As Integer
        Dim Mod_MatKennung As String

        If Anzahl_Schichten > 0 Then
            ' The fill loop below writes into Rows(zähler - 1) and so needs the layer grid to
            ' already have Anzahl_Schichten rows at this point.
            Mod_Aufbau.Mod_num_anzBef.Value = Anzahl_Schichten
            ' n layers have n - 1 interfaces, so the bond grid is one row shorter. For 4 layers it
            ' gets 3 rows.
            Mod_Aufbau.Mod_DataGrid_Schichtenverbund.RowCount = Anzahl_Schichten - 1
        End If

        For zähler = 1 To Anzahl_Schichten

            Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(0).Value = temp_Aufbau(zähler, 1)
            Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(1).Value = temp_Aufbau(zähler, 2)
            Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(2).Value = temp_Aufbau(zähler, 3)
            Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(3).Value = temp_Aufbau(zähler, 4)
            ' The last layer has no layer below it, so column 5 of the last row is neither shown
            ' nor read back.
            If zähler < Anzahl_Schichten Then
                Mod_Aufbau.Mod_DataGrid_Schichtenverbund.Rows(zähler - 1).Cells(0).Value = temp_Aufbau(zähler, 5)
            End If
        Next
        ' Fills the Kennung column and its colour from the material names just loaded.
        AD_Mod_Konstruktion_MatKennung_setzen(Mod_Aufbau)


        ' Modal: the code below runs only after the dialog is closed, reading whatever the grids
        ' then hold.
        Mod_Aufbau.ShowDialog()


        ' AD_Mod_Konstruktion_prüfen sets Prog_Abort to 1 on a failed check. In that case
        ' temp_Aufbau keeps its old contents.
        If Prog_Abort = 0 Then
            Anzahl_Schichten = Mod_Aufbau.Mod_DataGrid_Schichten.RowCount
            ' ReDim without Preserve discards the old table, so every cell that is needed must be
            ' written again below. The new size follows the grid, not the old count.
            ReDim temp_Aufbau(Anzahl_Schichten, 5)
            temp_Aufbau(0, 1) = Anzahl_Schichten


            For zähler = 1 To Anzahl_Schichten

                temp_Aufbau(zähler, 1) = Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(0).Value

                temp_Aufbau(zähler, 2) = Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(1).Value

                temp_Aufbau(zähler, 3) = Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(2).Value
                Mod_MatKennung = temp_Aufbau(zähler, 3)
                ' An empty Kennung is looked up by material name in MDB_Daten_Steif. If several
                ' rows carry the same name, the last one wins. If none matches, the Kennung stays
                ' "".
                If Mod_MatKennung = "" Then

                    For index = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(index, 1) = temp_Aufbau(zähler, 2) Then
                            Mod_MatKennung = MDB_Daten_Steif(index, 2)
                        End If
                    Next
                    temp_Aufbau(zähler, 3) = Mod_MatKennung
                End If
                temp_Aufbau(zähler, 4) = Mod_Aufbau.Mod_DataGrid_Schichten.Rows(zähler - 1).Cells(3).Value
                ' Bond values are read for rows 1 to n - 1 only. For the last layer column 5 stays
                ' empty.
                If zähler < Anzahl_Schichten Then
                    temp_Aufbau(zähler, 5) = Mod_Aufbau.Mod_DataGrid_Schichtenverbund.Rows(zähler - 1).Cells(0).Value
                End If


            Next
        End If

    End Sub
    ''' <summary>
    ''' Reads temp_Aufbau (count in (0,0), columns 1 to 7 per layer) and writes temp_Aufbau_Sub.
    ''' temp_Modell_Para_SubSchichten(1), (2) and (3) are the maximum slice thicknesses for "ADS",
    ''' "ABS" and "ATS".
    ''' </summary>
    Public Shared Sub AD_Mod_SubSModell_generieren(temp_Aufbau As Object(,), ByRef temp_Aufbau_Sub As Object(,), ByRef temp_Modell_Para_SubSchichten As Object())

        ' Working table with rows 1 to 200. The whole sublayer model, including all split slices,
        ' must fit into these rows.
        Dim Modell_SubSchichten(200, 7) As Object
        Dim Rest_SS(1, 2) As Object
        Dim NR_Rest_SS(1, 2) As Object
        Dim Rest_SS_gesamt(1, 2) As Object
        'error behandlung
        If temp_Modell_Para_SubSchichten(0) = 0 Then
            temp_Modell_Para_SubSchichten(0) = 1
            temp_Modell_Para_SubSchichten(1) = 10
            temp_Modell_Para_SubSchichten(2) = 10
            temp_Modell_Para_SubSchichten(3) = 20
            temp_Modell_Para_SubSchichten(4) = 0
            temp_Modell_Para_SubSchichten(5) = 0
            temp_Modell_Para_SubSchichten(6) = 0
        End If
        ' Here the layer count comes from (0,0), while AD_Mod_KAufbau_bearbeiten keeps its count
        ' in (0,1).
        Dim AnzSchichten_Aufbau As Integer = temp_Aufbau(0, 0)
        Dim zschicht_sub As Integer = 0
        Dim zschicht As Integer
        Dim zastrich As Integer
        Dim Rest_Sub As Double
        Dim SumSub As Double
        'Assphalt dickschichtmodell
        For zschicht = 1 To AnzSchichten_Aufbau
            ' Each copied or split row keeps columns 2, 3 and 7 of its layer. Column 1 is
            ' renumbered with the running sublayer index, column 4 is the slice thickness and
            ' column 5 the accumulated depth to the slice's bottom.
            If temp_Aufbau(zschicht, 3) = "ADS" Then
                ' A limit of 0 turns splitting off for this Kennung. A layer exactly as thick as
                ' the limit is not split and goes to the copy branch below.
                If Not temp_Modell_Para_SubSchichten(1) = 0 AndAlso temp_Aufbau(zschicht, 4) > temp_Modell_Para_SubSchichten(1) Then
                    SumSub = 0

                    zschicht_sub = zschicht_sub + 1
                    For zastrich = 1 To 7
                        Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                    Next
                    ' Column 6 is cleared on every slice and restored only on the layer's last
                    ' slice, so interior cuts carry 0 there.
                    Modell_SubSchichten(zschicht_sub, 6) = 0
                    Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub
                    Modell_SubSchichten(zschicht_sub, 4) = temp_Modell_Para_SubSchichten(1)
                    ' Depth column 5 accumulates thicknesses. The first sublayer of the model
                    ' starts at its own thickness, and each later one adds its thickness to the
                    ' previous row's depth.
                    If zschicht_sub = 1 Then
                        Modell_SubSchichten(zschicht_sub, 5) = temp_Modell_Para_SubSchichten(1)
                    Else
                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                    End If
                    ' Rest_Sub is the part of the layer not yet covered by slices.
                    Rest_Sub = temp_Aufbau(zschicht, 4) - Modell_SubSchichten(zschicht_sub, 4)
                    SumSub = Modell_SubSchichten(zschicht_sub, 4)
                    ' Adds full-limit slices while more than one limit remains. For thickness 25
                    ' and limit 10: first slice 10, rest 15, loop adds 10 and leaves 5, which
                    ' becomes the remainder slice, giving 10, 10 and 5. For thickness 20 the loop
                    ' does not run and the remaining 10 becomes the second slice.
                    Do While Rest_Sub > temp_Modell_Para_SubSchichten(1)

                        zschicht_sub = zschicht_sub + 1
                        For zastrich = 1 To 7
                            Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                        Next
                        Modell_SubSchichten(zschicht_sub, 6) = 0

                        Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub

                        Modell_SubSchichten(zschicht_sub, 4) = temp_Modell_Para_SubSchichten(1)

                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                        SumSub = SumSub + Modell_SubSchichten(zschicht_sub, 4)
                        Rest_Sub = temp_Aufbau(zschicht, 4) - SumSub

                    Loop

                    ' The remainder slice takes what is left, so the slice thicknesses always add
                    ' up to the layer thickness.
                    If Rest_Sub > 0 Then

                        zschicht_sub = zschicht_sub + 1
                        For zastrich = 1 To 7
                            Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                        Next
                        Modell_SubSchichten(zschicht_sub, 6) = 0
                        Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub
                        Modell_SubSchichten(zschicht_sub, 4) = Rest_Sub
                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                    End If
                    ' Column 6 of the original layer lands on its last slice only, the one lying
                    ' on the next layer.
                    Modell_SubSchichten(zschicht_sub, 6) = temp_Aufbau(zschicht, 6)

                ELSE
                    ' Copies the layer unsplit with its own thickness and column 6 unchanged.
                    zschicht_sub = zschicht_sub + 1
                    For zastrich = 1 To 7
                        Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                    Next

                    Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub

                    Modell_SubSchichten(zschicht_sub, 4) = temp_Aufbau(zschicht, 4)
                    Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)

                End If

            End If

            ' Same scheme as above, using limit index 2.
            If temp_Aufbau(zschicht, 3) = "ABS" Then
                If Not temp_Modell_Para_SubSchichten(2) = 0 AndAlso temp_Aufbau(zschicht, 4) > temp_Modell_Para_SubSchichten(2) Then
                    SumSub = 0

                    zschicht_sub = zschicht_sub + 1
                    For zastrich = 1 To 7
                        Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                    Next
                    Modell_SubSchichten(zschicht_sub, 6) = 0
                    Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub
                    Modell_SubSchichten(zschicht_sub, 4) = temp_Modell_Para_SubSchichten(2)
                    If zschicht_sub = 1 Then
                        Modell_SubSchichten(zschicht_sub, 5) = temp_Modell_Para_SubSchichten(2)
                    Else
                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                    End If
                    Rest_Sub = temp_Aufbau(zschicht, 4) - Modell_SubSchichten(zschicht_sub, 4)
                    SumSub = Modell_SubSchichten(zschicht_sub, 4)
                    Do While Rest_Sub > temp_Modell_Para_SubSchichten(2)

                        zschicht_sub = zschicht_sub + 1
                        For zastrich = 1 To 7
                            Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                        Next
                        Modell_SubSchichten(zschicht_sub, 6) = 0

                        Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub

                        Modell_SubSchichten(zschicht_sub, 4) = temp_Modell_Para_SubSchichten(2)

                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                        SumSub = SumSub + Modell_SubSchichten(zschicht_sub, 4)
                        Rest_Sub = temp_Aufbau(zschicht, 4) - SumSub

                    Loop

                    If Rest_Sub > 0 Then

                        zschicht_sub = zschicht_sub + 1
                        For zastrich = 1 To 7
                            Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                        Next

                        Modell_SubSchichten(zschicht_sub, 6) = 0
                        Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub
                        Modell_SubSchichten(zschicht_sub, 4) = Rest_Sub
                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                    End If
                    Modell_SubSchichten(zschicht_sub, 6) = temp_Aufbau(zschicht, 6)

                ELSE
                    zschicht_sub = zschicht_sub + 1
                    For zastrich = 1 To 7
                        Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                    Next

                    Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub

                    Modell_SubSchichten(zschicht_sub, 4) = temp_Aufbau(zschicht, 4)
                    Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)

                End If

            End If

            ' Same scheme again, using limit index 3.
            If temp_Aufbau(zschicht, 3) = "ATS" Then
                If Not temp_Modell_Para_SubSchichten(3) = 0 AndAlso temp_Aufbau(zschicht, 4) > temp_Modell_Para_SubSchichten(3) Then
                    SumSub = 0

                    zschicht_sub = zschicht_sub + 1
                    For zastrich = 1 To 7
                        Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                    Next
                    Modell_SubSchichten(zschicht_sub, 6) = 0
                    Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub
                    Modell_SubSchichten(zschicht_sub, 4) = temp_Modell_Para_SubSchichten(3)
                    If zschicht_sub = 1 Then
                        Modell_SubSchichten(zschicht_sub, 5) = temp_Modell_Para_SubSchichten(3)
                    Else
                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                    End If
                    Rest_Sub = temp_Aufbau(zschicht, 4) - Modell_SubSchichten(zschicht_sub, 4)
                    SumSub = Modell_SubSchichten(zschicht_sub, 4)
                    Do While Rest_Sub > temp_Modell_Para_SubSchichten(3)

                        zschicht_sub = zschicht_sub + 1
                        For zastrich = 1 To 7
                            Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                        Next
                        Modell_SubSchichten(zschicht_sub, 6) = 0

                        Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub

                        Modell_SubSchichten(zschicht_sub, 4) = temp_Modell_Para_SubSchichten(3)

                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                        SumSub = SumSub + Modell_SubSchichten(zschicht_sub, 4)
                        Rest_Sub = temp_Aufbau(zschicht, 4) - SumSub

                    Loop

                    If Rest_Sub > 0 Then

                        zschicht_sub = zschicht_sub + 1
                        For zastrich = 1 To 7
                            Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                        Next

                        Modell_SubSchichten(zschicht_sub, 6) = 0
                        Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub
                        Modell_SubSchichten(zschicht_sub, 4) = Rest_Sub
                        Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                    End If
                    Modell_SubSchichten(zschicht_sub, 6) = temp_Aufbau(zschicht, 6)

                ELSE
                    zschicht_sub = zschicht_sub + 1
                    For zastrich = 1 To 7
                        Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                    Next

                    Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub

                    Modell_SubSchichten(zschicht_sub, 4) = temp_Aufbau(zschicht, 4)
                    Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)

                End If
            End If

            ' Layers with any other Kennung are copied one to one. Their thickness only extends
            ' the running depth.
            If temp_Aufbau(zschicht, 3) <> "ATS" And temp_Aufbau(zschicht, 3) <> "ABS" And temp_Aufbau(zschicht, 3) <> "ADS" Then
                zschicht_sub = zschicht_sub + 1
                For zastrich = 1 To 7
                    Modell_SubSchichten(zschicht_sub, zastrich) = temp_Aufbau(zschicht, zastrich)
                Next
                Modell_SubSchichten(zschicht_sub, 5) = Modell_SubSchichten(zschicht_sub - 1, 5) + Modell_SubSchichten(zschicht_sub, 4)
                Modell_SubSchichten(zschicht_sub, 1) = zschicht_sub
            End If

            ' Thickness and depth of the final sublayer are forced to 0. If the last layer was
            ' split, only its final slice is affected.
            If zschicht = AnzSchichten_Aufbau Then
                Modell_SubSchichten(zschicht_sub, 4) = 0
                Modell_SubSchichten(zschicht_sub, 5) = 0
            End If

        Next
        ' temp_Aufbau_Sub is resized to exactly the rows produced. Its old contents are replaced.
        ReDim temp_Aufbau_Sub(zschicht_sub, 7)
        'dimensionieren und aktualisieren von den Orginal aufbau

        temp_Aufbau_Sub(0, 0) = zschicht_sub
        ' Row 0 keeps both counts, (0,0) for sublayers and (0,1) for original layers, so the split
        ' can be related back to the construction.
        temp_Aufbau_Sub(0, 1) = AnzSchichten_Aufbau
        For zschicht = 1 To zschicht_sub
            For zastrich = 1 To 7

                temp_Aufbau_Sub(zschicht, zastrich) = Modell_SubSchichten(zschicht, zastrich)
            Next
        Next


    End Sub
    ''' <summary>
    ''' Edits a sublayer table shaped like the output of AD_Mod_SubSModell_generieren. Grid cells 1
    ''' to 6 map to table columns 2 to 7.
    ''' </summary>
    Public Shared Sub AD_Mod_SubSModell_bearbeiten(ByRef temp_Aufbau As Object(,))

        Dim [Mod] As New F_Mod_SubSModell_
        [Mod].Num_Anz_SubSchichten.Value = 0
        [Mod].DataGrid_Subschichten.RowCount = 0

        Dim Anzahl_Schichten As Integer
        ' The count sits in (0,0). With 0 rows the dialog starts empty.
        Anzahl_Schichten = temp_Aufbau(0, 0)
        If Anzahl_Schichten > 0 Then
            [Mod].Num_Anz_SubSchichten.Value = Anzahl_Schichten
        End If
        Dim zähler As Integer

        ' Like the layer dialog, this loop needs the grid rows to exist once the count has been
        ' set. Cell 0, the row number, is not written here.
        For zähler = 1 To Anzahl_Schichten
            [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(1).Value = temp_Aufbau(zähler, 2)
            [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(2).Value = temp_Aufbau(zähler, 3)
            [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(3).Value = temp_Aufbau(zähler, 4)
            [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(4).Value = temp_Aufbau(zähler, 5)
            [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(5).Value = temp_Aufbau(zähler, 6)
            [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(6).Value = temp_Aufbau(zähler, 7)

            ' -------------------
            ' Hier habe ich alles eingetragen...
            ' -------------------
        Next
        AD_Mod_SubSModell_MatKennung_setzen([Mod])
        ' Cleared before the dialog so that only a close that sets Prog_Abfrage to 1 counts as
        ' accepted. Cancelling leaves temp_Aufbau untouched.
        Prog_Abfrage = 0
        [Mod].ShowDialog()

        If Prog_Abfrage = 1 Then
            'hole nun die daten ab
            Anzahl_Schichten = [Mod].DataGrid_Subschichten.RowCount
            ' An empty grid on OK also leaves the caller's table unchanged instead of producing a
            ' zero-row table.
            If Not Anzahl_Schichten = 0 Then
                ' The new table gets only the sublayer count in row 0. The original layer count in
                ' (0,1) is not carried over.
                ReDim temp_Aufbau(Anzahl_Schichten, 7)
                temp_Aufbau(0, 0) = Anzahl_Schichten


                For zähler = 1 To Anzahl_Schichten
                    ' Numbers come from row position, not from the grid's number cell.
                    temp_Aufbau(zähler, 1) = zähler

                    temp_Aufbau(zähler, 2) = [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(1).Value

                    temp_Aufbau(zähler, 3) = [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(2).Value
                    temp_Aufbau(zähler, 4) = [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(3).Value
                    temp_Aufbau(zähler, 5) = [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(4).Value
                    temp_Aufbau(zähler, 6) = [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(5).Value
                    temp_Aufbau(zähler, 7) = [Mod].DataGrid_Subschichten.Rows(zähler - 1).Cells(6).Value
                    ' -------------------
                    ' Hier habe ich alles ausgelesen...
                    ' -------------------

                Next
            End If

        End If
    End Sub

#Region "Hilfsroutinen der Formulare"

    ''' <summary>
    ''' Follows the layer count of the dialog: both grids get the new number of rows (bond grid one
    ''' fewer). New rows get their number and the material names of the stiffness database
    ''' (MDB_Daten_Steif) as choices; existing rows keep their values.
    ''' </summary>
    Public Shared Sub AD_Mod_Konstruktion_Schichtanzahl_aendern(ByVal temp_Form As F_Mod_KAufbau_)

        ' The old row count is read before resizing so that the loop below touches only newly
        ' added rows. Shrinking runs no loop and keeps the remaining rows.
        Dim AnzZeilen_alt As Integer = temp_Form.Mod_DataGrid_Schichten.RowCount
        Dim AnzZeilen_neu As Integer = CInt(temp_Form.Mod_num_anzBef.Value)

        ' Zero layers empty both grids. A single layer leaves the bond grid with 0 rows because
        ' there is no interface.
        If AnzZeilen_neu = 0 Then
            temp_Form.Mod_DataGrid_Schichten.RowCount = 0
            temp_Form.Mod_DataGrid_Schichtenverbund.RowCount = 0
            Exit Sub
        End If

        temp_Form.Mod_DataGrid_Schichten.RowCount = AnzZeilen_neu
        If AnzZeilen_neu > 1 Then
            temp_Form.Mod_DataGrid_Schichtenverbund.RowCount = AnzZeilen_neu - 1
        Else
            temp_Form.Mod_DataGrid_Schichtenverbund.RowCount = 0
        End If

        ' For old 2 and new 4, rows 3 and 4 are initialised with their numbers 3 and 4.
        For i As Integer = AnzZeilen_alt + 1 To AnzZeilen_neu
            temp_Form.Mod_DataGrid_Schichten.Rows(i - 1).Cells(0).Value = i
            ' Every new combo cell gets all material names from MDB_Daten_Steif. Its count sits in
            ' (0,0) and the names in column 1.
            For j As Integer = 1 To MDB_Daten_Steif(0, 0)
                CType(temp_Form.Mod_DataGrid_Schichten.Rows(i - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(MDB_Daten_Steif(j, 1))
            Next
            ' Number and Kennung cells are locked: the number comes from the row position and the
            ' Kennung from MatKennung_setzen.
            temp_Form.Mod_DataGrid_Schichten.Rows(i - 1).Cells(0).ReadOnly = True
            temp_Form.Mod_DataGrid_Schichten.Rows(i - 1).Cells(2).ReadOnly = True
        Next

    End Sub

    ''' <summary>
    ''' Sets the Kennung (column 2) of every layer whose material is chosen from the stiffness
    ''' database, with its material colour. Rows without a material are left as they are.
    ''' </summary>
    Public Shared Sub AD_Mod_Konstruktion_MatKennung_setzen(ByVal temp_Form As F_Mod_KAufbau_)
        MatKennung_setzen(temp_Form.Mod_DataGrid_Schichten)
    End Sub

    ''' <summary>
    ''' Checks the layer dialog before OK: at least two layers, every layer with a material, the
    ''' last layer "Boden", thicknesses above 0 and a bond for every interface. The first failure
    ''' shows its error text (211, 212, 218, 213, 214) and sets Prog_Abort = 1.
    ''' </summary>
    Public Shared Sub AD_Mod_Konstruktion_prüfen(ByVal temp_Form As F_Mod_KAufbau_)

        ' Checks use the count control, not the grid's row count.
        Dim AnzZeilen As Integer = CInt(temp_Form.Mod_num_anzBef.Value)

        If AnzZeilen < 2 Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(211, Prog_SPN_index)
            Prog_Abort = 1
            Exit Sub
        End If

        ' Renumbers every row so the number column matches the position before it is read back.
        For i As Integer = 1 To AnzZeilen
            temp_Form.Mod_DataGrid_Schichten.Rows(i - 1).Cells(0).Value = i
        Next

        For i As Integer = 1 To AnzZeilen
            ' VB string comparison treats Nothing and "" as equal, so an empty cell and an
            ' unselected cell both fail with 212.
            If CStr(temp_Form.Mod_DataGrid_Schichten.Rows(i - 1).Cells(1).Value) = Nothing Then
                AD_Error.E_RDO_RSO.E_RDO_RSO_Error(212, Prog_SPN_index)
                Prog_Abort = 1
                Exit Sub
            End If
        Next

        Dim temp_Mat As String = ""
        ' The last row's material name is resolved to its Kennung. Here the first database match
        ' is taken, while MatKennung_setzen keeps the last match.
        Dim Text_Steif_Mat As String = temp_Form.Mod_DataGrid_Schichten.Rows(AnzZeilen - 1).Cells(1).Value
        For j As Integer = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(j, 1) = Text_Steif_Mat Then
                temp_Mat = MDB_Daten_Steif(j, 2)
                Exit For
            End If
        Next
        If temp_Mat <> "Boden" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(218, Prog_SPN_index)
            Prog_Abort = 1
            Exit Sub
        End If

        ' Thickness is checked for rows 1 to n - 2 only. With 4 layers, rows 1 and 2 are checked
        ' and the last two rows are not.
        For i As Integer = 1 To AnzZeilen - 2
            If AD_0.Func_2.Str2Val(temp_Form.Mod_DataGrid_Schichten.Rows(i - 1).Cells(3).Value) <= 0 Then
                AD_Error.E_RDO_RSO.E_RDO_RSO_Error(213, Prog_SPN_index)
                Prog_Abort = 1
                Exit Sub
            End If
        Next

        ' One bond is required per interface, rows 1 to n - 1 of the bond grid. Empty text fails
        ' here as well.
        For i As Integer = 1 To AnzZeilen - 1
            If CStr(temp_Form.Mod_DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value) = Nothing Then
                AD_Error.E_RDO_RSO.E_RDO_RSO_Error(214, Prog_SPN_index)
                Prog_Abort = 1
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Follows the sublayer count of the dialog; new rows get their number and the material
    ''' names of the stiffness database as choices.
    ''' </summary>
    Public Shared Sub AD_Mod_SubSModell_Schichtanzahl_aendern(ByVal temp_Form As F_Mod_SubSModell_)

        ' Same row handling as the layer dialog, without the zero case and without a bond grid.
        Dim AnzZeilen_alt As Integer = temp_Form.DataGrid_Subschichten.RowCount
        Dim AnzZeilen_neu As Integer = CInt(temp_Form.Num_Anz_SubSchichten.Value)

        ' Setting RowCount to a smaller value drops rows from the end, and their values are lost.
        temp_Form.DataGrid_Subschichten.RowCount = AnzZeilen_neu

        For i As Integer = AnzZeilen_alt + 1 To AnzZeilen_neu
            temp_Form.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value = i
            For j As Integer = 1 To MDB_Daten_Steif(0, 0)
                CType(temp_Form.DataGrid_Subschichten.Rows(i - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(MDB_Daten_Steif(j, 1))
            Next
            temp_Form.DataGrid_Subschichten.Rows(i - 1).Cells(0).ReadOnly = True
            temp_Form.DataGrid_Subschichten.Rows(i - 1).Cells(2).ReadOnly = True
        Next

    End Sub

    ''' <summary>
    ''' Fills the Kennung column of the sublayer grid through the shared routine.
    ''' </summary>
    Public Shared Sub AD_Mod_SubSModell_MatKennung_setzen(ByVal temp_Form As F_Mod_SubSModell_)
        MatKennung_setzen(temp_Form.DataGrid_Subschichten)
    End Sub

    ''' <summary>
    ''' Column 1 holds the material name, column 2 gets its Kennung from MDB_Daten_Steif and the
    ''' material colour. With repeated names the last match wins.
    ''' </summary>
    Private Shared Sub MatKennung_setzen(ByVal temp_Grid As DataGridView)

        Dim Text_Steif_Mat As String

        ' Walks every grid row, 1-based over Rows(i - 1).
        For i As Integer = 1 To temp_Grid.RowCount
            ' Rows without a material are skipped and keep whatever Kennung they had.
            If temp_Grid.Rows(i - 1).Cells(1).Value <> Nothing Then
                Text_Steif_Mat = temp_Grid.Rows(i - 1).Cells(1).Value
                For j As Integer = 1 To MDB_Daten_Steif(0, 0)
                    ' There is no Exit For, so each match overwrites the previous one and the last
                    ' match in MDB_Daten_Steif sets the value. A name not found leaves column 2
                    ' unchanged.
                    If MDB_Daten_Steif(j, 1) = Text_Steif_Mat Then
                        temp_Grid.Rows(i - 1).Cells(2).Value = MDB_Daten_Steif(j, 2)
                        ' The cell colour comes from AD_0.Func_1.Mat_Color for the same Kennung,
                        ' so the colour and the text always change together.
                        temp_Grid.Rows(i - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(MDB_Daten_Steif(j, 2))
                    End If
                Next
            End If
        Next

    End Sub

#End Region
End Class
