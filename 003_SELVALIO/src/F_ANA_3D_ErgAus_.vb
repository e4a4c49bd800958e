' Shows, for one element picked by number, its node numbers, node coordinates, node loads and one
' chosen result component at each of its 20 nodes. The Load handler fills the component list with
' 21 labels. Picking an entry or pressing the search button both run SELVALIO_Ergebnis_ausgeben.
' That routine turns the list position into a signed result code RZ and calls one of two reading
' routines chosen by ANA_Ber_Methode. It then fills the grids from the module-level arrays KnVKo,
' or MLT_Sp, MLT_De and MLT_KV.
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_6
Imports MELSADEX.Mod_1
Imports VELTEVIA.VELTEVIA
Imports VELTEVIA.ADFEM_Func
Imports AD_MLT.AD_MLT_ANA

Public Class F_ANA_3D_ErgAus_

    Private Sub F_ANA_3D_ErgAus__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Slot 0 stays unused and labels sit at 1 to 21, so list position p shows label p+1, which
        ' matches the +1 the result routine adds to SelectedIndex.
        Dim ErgArtInfo(21) As String

        Select Case Prog_SPN_index
            Case 1

            Case Else
        End Select

        ErgArtInfo(1) = "Spannung σ(x)"
        ErgArtInfo(2) = "Spannung σ(y)"
        ErgArtInfo(3) = "Spannung σ(z)"
        ErgArtInfo(4) = "Schubspannung τ(xy)"
        ErgArtInfo(5) = "Schubspannung τ(xz)"
        ErgArtInfo(6) = "Schubspannung τ(yz)"
        ErgArtInfo(7) = "Hauptspannung σ(1)"
        ErgArtInfo(8) = "Hauptspannung σ(2)"
        ErgArtInfo(9) = "Hauptspannung σ(3)"

        ErgArtInfo(10) = "Dehnung ε(x)"
        ErgArtInfo(11) = "Dehnung ε(y)"
        ErgArtInfo(12) = "Dehnung ε(z)"
        ErgArtInfo(13) = "Verzerrung γ(xy)"
        ErgArtInfo(14) = "Verzerrung γ(xz)"
        ErgArtInfo(15) = "Verzerrung γ(yz)"
        ErgArtInfo(16) = "Hauptdehnung ε(1)"
        ErgArtInfo(17) = "Hauptdehnung ε(2)"
        ErgArtInfo(18) = "Hauptdehnung ε(3)"
        ErgArtInfo(19) = "Verschiebung x-Richtung"
        ErgArtInfo(20) = "Verschiebung y-Richtung"
        ErgArtInfo(21) = "Verschiebung z-Richtung"

        Dim i As Integer


        Me.ComboBox_Komponente.SelectedIndex = -1
        Me.ComboBox_Komponente.Items.Clear()

        For i = 1 To 21
            Me.ComboBox_Komponente.Items.Add(ErgArtInfo(i))
        Next i


    End Sub
    ''' <summary>
    ''' Changing the component and pressing the search button run the same refresh, so a newly typed
    ''' element number takes effect through either.
    ''' </summary>
    Private Sub ComboBox_Komponente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Komponente.SelectedIndexChanged

        SELVALIO_Ergebnis_ausgeben()

    End Sub
    Private Sub Button_suchen_Click(sender As Object, e As EventArgs) Handles Button_suchen.Click

        SELVALIO_Ergebnis_ausgeben()

    End Sub

    ''' <summary>
    ''' Rebuilds every grid for the element number in TextBox_ElNr and the component in
    ''' ComboBox_Komponente, reading shared arrays indexed by node number taken from ElPar columns 4
    ''' to 23.
    ''' </summary>
    Public Sub SELVALIO_Ergebnis_ausgeben()

        'Variableninitialisierung
        Dim i, j, k As Integer, ueko As Integer
        Dim LstNr_MLT As Integer
        Dim ElNr As Integer
        Dim ErgWerte(20, 3) As Double
        Dim KnKompo(3) As Integer
        Dim RZ As Integer, KompoIndex As Integer
        Dim rueko As Integer
        Dim Kompo(20, 3) As Double, MinWert(3) As Double, MaxWert(3) As Double


        Dim temp_uko As Integer

        ' Blank or whitespace-only input ends here. Non-numeric text ends here too.
        If Me.TextBox_ElNr.Text.Trim() = "" Then Exit Sub 'Wenn keine Elementnummer eingegeben

        ' CInt raises InvalidCastException for non-numeric text, which ends the routine with all
        ' grids left as they were.
        Try
            ElNr = CInt(Me.TextBox_ElNr.Text)
        Catch ex As InvalidCastException
            Exit Sub
        End Try

        ' Zero is treated like an empty box, since no element row is read for it.
        If ElNr = 0 Then Exit Sub 'Wenn keine Elementnummer eingegeben

        Me.DataGrid_KnNr1.ColumnHeadersVisible = False
        Me.DataGrid_KnNr1.RowCount = 2

        Me.DataGrid_KnNr2.ColumnHeadersVisible = False
        Me.DataGrid_KnNr2.RowCount = 3

        'Räumliches Element
        If System.Math.Abs(ElPar(ElNr, 1)) = 22 Then

            For i = 1 To 4
                Me.DataGrid_KnNr1.Rows(0).Cells((i - 1)).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))
            Next i

            For i = 1 To 4
                Me.DataGrid_KnNr1.Rows(1).Cells((i - 1)).Value = System.Math.Abs(ElPar(ElNr, (7 + i)))
            Next i

            For i = 1 To 4
                Me.DataGrid_KnNr2.Rows(0).Cells((i - 1)).Value = System.Math.Abs(ElPar(ElNr, (11 + i)))
            Next i

            For i = 1 To 4
                Me.DataGrid_KnNr2.Rows(1).Cells((i - 1)).Value = System.Math.Abs(ElPar(ElNr, (15 + i)))
            Next i

            For i = 1 To 4
                Me.DataGrid_KnNr2.Rows(2).Cells((i - 1)).Value = System.Math.Abs(ElPar(ElNr, (19 + i)))
            Next i



            Me.TextBox_ElTyp.Text = System.Math.Abs(ElPar(ElNr, 1))
            Me.TextBox_MatNr.Text = System.Math.Abs(ElPar(ElNr, 3))

        End If

        ' Plane 1 of KnKLS holds the node coordinates, indexed by the absolute node number, and
        ' each coordinate is formatted with six decimals.
        If System.Math.Abs(ElPar(ElNr, 1)) = 22 Then

            Me.DataGrid_KnKoord.RowCount = 20

            For i = 1 To 20
                ErgWerte(i, 1) = KnKLS(1, System.Math.Abs(ElPar(ElNr, (3 + i))), 1)
                ErgWerte(i, 2) = KnKLS(1, System.Math.Abs(ElPar(ElNr, (3 + i))), 2)
                ErgWerte(i, 3) = KnKLS(1, System.Math.Abs(ElPar(ElNr, (3 + i))), 3)
            Next i

            For i = 1 To 20

                Me.DataGrid_KnKoord.Rows((i - 1)).Cells(0).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))
                Me.DataGrid_KnKoord.Rows((i - 1)).Cells(1).Value = ErgWerte(i, 1).ToString("n6")
                Me.DataGrid_KnKoord.Rows((i - 1)).Cells(2).Value = ErgWerte(i, 2).ToString("n6")
                Me.DataGrid_KnKoord.Rows((i - 1)).Cells(3).Value = ErgWerte(i, 3).ToString("n6")
            Next i

        End If

        Me.DataGrid_Kompo.RowCount = 20

        ' With no selection SelectedIndex is -1, giving 0. Otherwise positions map to codes: 1 to
        ' 9 become -1 to -9, 10 to 18 become -51 to -59, and 19 to 21 become -101 to -103. For
        ' example, the first strain entry at position 9 gives KompoIndex 10 and RZ -51.
        KompoIndex = Me.ComboBox_Komponente.SelectedIndex + 1

        ' Here RZ is -1 but neither reading routine runs, so the display below shows whatever the
        ' arrays already hold.
        If KompoIndex = 0 Then

            RZ = -1

        Else

            If KompoIndex >= 1 And KompoIndex <= 9 Then
                RZ = -KompoIndex
            End If

            If KompoIndex >= 10 And KompoIndex <= 18 Then
                RZ = -(KompoIndex + 41)
            End If

            If KompoIndex >= 19 And KompoIndex <= 21 Then
                RZ = -(KompoIndex + 82)
            End If

            If ANA_Ber_Methode = 2 Then

                ' MinWert and MaxWert are passed in, and the method-2 display later reads them at
                ' slot ueko.
                Call VELTEVIA_BE_Einlesen(rueko, RZ, MinWert, MaxWert, 1)

            End If


            If ANA_Ber_Methode = 1 Then

                Call SELVALIO_MLT_Ergebnisse_einlesen(1, RZ, MinWert, MaxWert, LstNr_MLT)

            End If

        End If


        ' Only this path fills the min/max boxes and the node load grid.
        If ANA_Ber_Methode = 2 Then

            If System.Math.Abs(RZ) >= 1 And System.Math.Abs(RZ) <= 9 Then

                ' ueko, obtained from UK, selects both column 3+ueko of KnVKo and the
                ' MinWert/MaxWert slot. Stresses are divided by 1000, so 250000 is shown as
                ' 250.000000.
                ueko = UK(System.Math.Abs(RZ), 1)

                For i = 1 To 20
                    ' Nodes whose SKn entry is zero are skipped, so their rows keep earlier
                    ' contents, and the unit text is set only if at least one node passes.
                    If SKn(System.Math.Abs(ElPar(ElNr, 3 + i))) <> 0 Then
                        Me.DataGrid_Kompo.Rows((i - 1)).Cells(0).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))

                        Me.DataGrid_Kompo.Rows((i - 1)).Cells(1).Value = (KnVKo(System.Math.Abs(ElPar(ElNr, i + 3)), 3 + ueko) / 1000).ToString("n6")
                        Me.TextBox_KompoEinheit.Text = "[N/mm²]"
                    End If
                Next i

                Me.TextBox_MaxWert.Text = (MaxWert(ueko) / 1000).ToString("n6")
                Me.TextBox_MinWert.Text = (MinWert(ueko) / 1000).ToString("n6")


            End If


            If System.Math.Abs(RZ) >= 51 And System.Math.Abs(RZ) <= 59 Then

                ueko = UK(System.Math.Abs(RZ), 1)

                For i = 1 To 20
                    If SKn(System.Math.Abs(ElPar(ElNr, 3 + i))) <> 0 Then
                        Me.DataGrid_Kompo.Rows((i - 1)).Cells(0).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))
                        ' Strains are scaled by 1000 to per mille, so 0.0012 is shown as 1.200000.
                        Me.DataGrid_Kompo.Rows((i - 1)).Cells(1).Value = (KnVKo(System.Math.Abs(ElPar(ElNr, i + 3)), 3 + ueko) * 1000).ToString("n6")
                        Me.TextBox_KompoEinheit.Text = "[promille]"
                    End If
                Next i

                Me.TextBox_MaxWert.Text = (MaxWert(ueko) * 1000).ToString("n6")
                Me.TextBox_MinWert.Text = (MinWert(ueko) * 1000).ToString("n6")


            End If

            If System.Math.Abs(RZ) >= 101 And System.Math.Abs(RZ) <= 103 Then

                ueko = UK(System.Math.Abs(RZ), 1)

                For i = 1 To 20
                    If SKn(System.Math.Abs(ElPar(ElNr, 3 + i))) <> 0 Then
                        Me.DataGrid_Kompo.Rows((i - 1)).Cells(0).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))
                        ' Displacements are likewise multiplied by 1000 before display in mm.
                        Me.DataGrid_Kompo.Rows((i - 1)).Cells(1).Value = (KnVKo(System.Math.Abs(ElPar(ElNr, i + 3)), 3 + ueko) * 1000).ToString("n6")
                        Me.TextBox_KompoEinheit.Text = "[mm]"
                    End If
                Next i

                Me.TextBox_MaxWert.Text = (MaxWert(ueko) * 1000).ToString("n6")
                Me.TextBox_MinWert.Text = (MinWert(ueko) * 1000).ToString("n6")


            End If

            Me.DataGrid_Knotenlasten.RowCount = 20

            ' Slots with node number 0 are skipped entirely, leaving those rows untouched.
            For i = 1 To 20

                'wenn Element Knotennummer existiert
                If System.Math.Abs(ElPar(ElNr, 3 + i)) > 0 Then

                    Me.DataGrid_Knotenlasten.Rows(i - 1).Cells(0).Value = System.Math.Abs(ElPar(ElNr, 3 + i))

                    For j = 1 To 3

                        ' The cell is cleared first so a load from a previous element cannot
                        ' remain. AndAlso tests SKl, then KnInf, then whether the plane-2 value of
                        ' KnKLS exceeds 1e-6 in magnitude, so a load of 5e-7 stays blank.
                        Me.DataGrid_Knotenlasten.Rows(i - 1).Cells(j).Value = ""
                        'wenn Knoteninformation<>0 und Knotenlast vorhanden
                        If SKl(System.Math.Abs(ElPar(ElNr, 3 + i))) <> 0 AndAlso KnInf(System.Math.Abs(ElPar(ElNr, 3 + i)), j, 1) AndAlso Math.Abs(KnKLS(2, System.Math.Abs(ElPar(ElNr, 3 + i)), j)) > 0.000001 Then 'wenn eine Last vorhanden ist

                            Me.DataGrid_Knotenlasten.Rows(i - 1).Cells(j).Value = KnKLS(2, System.Math.Abs(ElPar(ElNr, 3 + i)), j)

                        End If
                    Next j

                End If
            Next i

        End If


        ' Unlike method 2, there is no SKn filter here, and the min/max boxes and load grid are
        ' not written.
        If ANA_Ber_Methode = 1 Then

            If System.Math.Abs(RZ) >= 1 And System.Math.Abs(RZ) <= 9 Then

                For i = 1 To 20
                    ' The signed ElPar entry is used as the node index, while the grid shows its
                    ' absolute value.
                    temp_uko = ElPar(ElNr, (3 + i))
                    Me.DataGrid_Kompo.Rows((i - 1)).Cells(0).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))
                    ' Stresses are displayed from MLT_Sp column |RZ| without any scaling.
                    Me.DataGrid_Kompo.Rows((i - 1)).Cells(1).Value = (MLT_Sp(temp_uko, System.Math.Abs(RZ))).ToString("n6")
                    Me.TextBox_KompoEinheit.Text = "[N/mm²]"
                Next i

            End If


            If System.Math.Abs(RZ) >= 51 And System.Math.Abs(RZ) <= 59 Then

                For i = 1 To 20
                    temp_uko = ElPar(ElNr, (3 + i))
                    Me.DataGrid_Kompo.Rows((i - 1)).Cells(0).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))
                    ' |RZ|-50 picks MLT_De column 1 to 9, so RZ -55 reads column 5 and the value
                    ' is then multiplied by 1000.
                    Me.DataGrid_Kompo.Rows((i - 1)).Cells(1).Value = (MLT_De(temp_uko, (System.Math.Abs(RZ) - 50)) * 1000).ToString("n6")
                    Me.TextBox_KompoEinheit.Text = "[promille]"
                Next i

            End If

            If System.Math.Abs(RZ) >= 101 And System.Math.Abs(RZ) <= 103 Then

                For i = 1 To 20
                    temp_uko = ElPar(ElNr, (3 + i))
                    Me.DataGrid_Kompo.Rows((i - 1)).Cells(0).Value = System.Math.Abs(ElPar(ElNr, (3 + i)))
                    ' |RZ|-100 picks MLT_KV column 1 to 3, so -103 reads column 3, and the value
                    ' is shown unscaled.
                    Me.DataGrid_Kompo.Rows((i - 1)).Cells(1).Value = (MLT_KV(temp_uko, (System.Math.Abs(RZ) - 100))).ToString("n6")
                    Me.TextBox_KompoEinheit.Text = "[mm]"
                Next i

            End If

        End If

    End Sub

End Class
