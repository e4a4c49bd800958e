' Computes the minimum thickness of the frost-protected base from load class, frost exposure class
' and five correction values, fills the list of further construction layers for the chosen build
' method, and generates and draws the layer build-up. Data passes through the form's controls: the
' first routine writes RStO_txt_MinDicke_FSO, which the build-up routine reads back and scales by
' ten before generating RStO_Aufbau. RStO_Aufbau, RStO_MinDicke and Prog_RDO_Pruef are shared
' state outside these routines. The load-bearing check edits RStO_Aufbau in place, so it must run
' after generation and before the total is read and drawn.
Imports AD_0.Func_2
Imports AD_0.Mod_1
Imports AD_Grafik
Module AD_RStO_Ber

#Region "AD_RStO_MDicke_fsOB_berechnen - Mindestdicke des frostsicheren Oberbaus berechnen______"

    ''' <summary>
    ''' Mindestdicke des frostsicheren Oberbaus berechnen
    ''' </summary>
    Public Sub AD_RStO_MDicke_fsOB_berechnen(ByRef F_RStO As F_RStO_main_)

        Dim BK, Frosteinwirkungsklasse As String
        Dim ADicke, MinDicke As Integer
        Dim korr(5) As Integer

        ' An empty string stands for no selection, so the lookup below yields a base thickness of
        ' 0 unless both combos have a selection.
        BK = ""
        If F_RStO.RStO_Combo_BKL.SelectedIndex <> -1 Then BK = F_RStO.RStO_Combo_BKL.SelectedItem
        Frosteinwirkungsklasse = ""
        If F_RStO.RStO_Combo_FEK.SelectedIndex <> -1 Then Frosteinwirkungsklasse = F_RStO.RStO_Combo_FEK.SelectedItem

        ADicke = 0
        MinDicke = 0

        ' Only classes F2 and F3 with the seven listed load classes have entries, and any other
        ' combination leaves ADicke at 0. For example, F3 with BK10 gives 65 and F2 with BK0,3
        ' gives 40.
        If BK <> "" And Frosteinwirkungsklasse <> "" Then
            If Frosteinwirkungsklasse = "F2" Then
                If BK = "BK100" Or BK = "BK32" Or BK = "BK10" Then ADicke = 55
                If BK = "BK3,2" Or BK = "BK1,8" Or BK = "BK1,0" Then ADicke = 50
                If BK = "BK0,3" Then ADicke = 40
            End If

            If Frosteinwirkungsklasse = "F3" Then
                If BK = "BK100" Or BK = "BK32" Or BK = "BK10" Then ADicke = 65
                If BK = "BK3,2" Or BK = "BK1,8" Or BK = "BK1,0" Then ADicke = 60
                If BK = "BK0,3" Then ADicke = 50
            End If
        End If
        ' The field is always overwritten, with 0 when no table entry applies, so no stale base
        ' value remains.
        F_RStO.RStO_txt_ADicke.Text = ADicke

        ' Slots 1 to 5 hold the five correction values read from their text fields, and slot 0
        ' collects their sum below.
        korr(1) = Str2Val(F_RStO.RStO_txt_FZone_Wert.Text)
        korr(2) = Str2Val(F_RStO.RStO_txt_Grad_Wert.Text)
        korr(3) = Str2Val(F_RStO.RStO_txt_Rand_Wert.Text)
        korr(4) = Str2Val(F_RStO.RStO_txt_Wasser_Wert.Text)
        korr(5) = Str2Val(F_RStO.RStO_txt_KlimaU_Wert.Text)

        korr(0) = 0
        For dd = 1 To 5
            korr(0) = korr(0) + korr(dd)
        Next dd

        ' Example: F3 and BK10 give 65, and corrections of 5, 0, 0, 5 and 0 add 10, so 75 is
        ' written. With no table entry the result is just the sum of the corrections.
        MinDicke = ADicke + korr(0)
        F_RStO.RStO_txt_MinDicke_FSO.Text = MinDicke

    End Sub

#End Region
#Region "AD_RStO_wKS_setzen - Weitere Konstruktionsschicht auswählen_______________________________"

    Public Sub AD_RStO_wKS_setzen(ByRef F_RStO As F_RStO_main_)

        Dim BoFe_Auswahl As Integer

        ' SelectedIndex is -1 without a selection, so adding 1 maps that to 0 and the list is then
        ' left untouched. The values 1 to 7 choose the list contents below.
        BoFe_Auswahl = F_RStO.RSTO_Combo_Auswahl_BW.SelectedIndex + 1
        If BoFe_Auswahl > 0 Then
            ' The list is cleared before refilling so entries from a previously chosen build
            ' method do not remain. A build method outside 1 to 7 leaves it empty.
            F_RStO.RSTO_Combo_Auswahl_wKS.Items.Clear()
            F_RStO.RSTO_Combo_Auswahl_wKS.SelectedItem = -1

            Select Case BoFe_Auswahl                    'BoFe-Auswahl
                Case 1 'Schutzschicht (Tafel 1)
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("nach (Tafel 1, Zeile 1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT (Tafel 1, Zeile 2.1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 1, Zeile 3)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS (Tafel 1, Zeile 4)")
                Case 2 'ungebundene Schicht (Tafel 2)
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT (Tafel 2, Zeile 1.1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf ATS (Tafel 2, Zeile 2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 2, Zeile 3.2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("nach (Tafel 2, Zeile 4)")
                Case 3 'wassergebundene Schicht (Tafel 3)
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 3, Zeile 1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS (Tafel 3, Zeile 2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf wasserd. ATS (Tafel 3, Zeile 4)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf Dränbeton (Tafel 3, Zeile 7)")
                Case 4 'Aufbau pflasterartige Decke
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf Frostschutzschicht (Tafel 1, Zeile 1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT und FSS (Tafel 1, Zeile 2.1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 1, Zeile 2.2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 1, Zeile 2.3)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS und FSS (Tafel 1, Zeile 3)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS und FSS (Tafel 1, Zeile 4)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS oder KTS (Tafel 1, Zeile 5)")
                Case 5 'ToB (Tafel 2)
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf HGT und FSS (Tafel 2, Zeile 1.1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 2, Zeile 1.2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf Verfestigung (Tafel 2, Zeile 1.3)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf ATS und FSS (Tafel 2, Zeile 2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS (Tafel 2, Zeile 3.1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS und FSS (Tafel 2, Zeile 3.2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf FSS (Tafel 2, Zeile 4)")
                Case 6 'wassergebundene Schicht und wDB (Tafel 3)
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS und FSS (Tafel 3, Zeile 1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf KTS und FSS (Tafel 3, Zeile 2)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf STS oder KTS (Tafel 3, Zeile 3)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf wasserd. ATS und FSS (Tafel 3, Zeile 4)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf wd. ATS und STS/FSS (Tafel 3, Zeile 5)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf wd. ATS und KTS/FSS (Tafel 3, Zeile 6)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("auf Dränbeton und FSS (Tafel 3, Zeile 7)")
                Case 7 'gebundene Deck- und Tragschicht (Tafel 4)
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("Asphaltdecke auf ATS (Tafel 4, Zeile 1)")
                    F_RStO.RSTO_Combo_Auswahl_wKS.Items.Add("Betondecke auf HGT (Tafel 4, Zeile 2)")
                Case Else

            End Select

        End If

    End Sub

#End Region
#Region "AD_RStO_KAufbau_darstellen - Konstruktionsaufbau darstellen_______________________________"

    ''' <summary>
    ''' temp_index sets the mode: 1 lets the load-bearing check show message boxes, 2 selects
    ''' drawing mode 2, and other values draw with mode 1 without messages.
    ''' </summary>
    Public Sub AD_RStO_KAufbau_darstellen(ByVal temp_index As Integer, ByRef F_RStO As F_RStO_main_)
        Dim BoFe, BK, WKS, FDicke As Integer

        Dim MemoryBmp As Bitmap

        'Konstruktionsaufbau generieren_______________________________________________________
        BoFe = F_RStO.RSTO_Combo_Auswahl_BW.SelectedIndex + 1
        If BoFe > 0 Then
            BK = F_RStO.RSTO_Combo_Auswahl_BK.SelectedIndex + 1
            If BK > 0 Then
                WKS = F_RStO.RSTO_Combo_Auswahl_wKS.SelectedIndex + 1
                If WKS > 0 Then
                    ' The messages below pair 20 cm with a table value of 200, so multiplying by
                    ' ten converts the displayed minimum into table units. For example, 75 becomes
                    ' 750.
                    FDicke = Str2Val(F_RStO.RStO_txt_MinDicke_FSO.Text) * 10
                    If FDicke > 0 Then
                        ' The generator fills the shared RStO_Aufbau, whose element (0, 0) holds
                        ' the row count used by the check below. A count of 0 means no build-up
                        ' was produced, which clears the preview and resets check flag 3.
                        AD_Grafik.AD_RStO_KAufbau.AD_RStO_KAufbau_gen(BoFe, WKS, BK, FDicke, RStO_Aufbau)
                        If RStO_Aufbau(0, 0) = 0 Then
                            F_RStO.RStO_PicBox_Vorschau.Image = Nothing
                            Prog_RDO_Pruef(3) = 0
                            Exit Sub
                        End If

                        'Überprüfen der notwendigen Dicke des Oberbaus nach Tragfähigkeit
                        AD_RStO_MinDicke_Trag_pruefen(temp_index)

                        'Dicke des Oberbaus in Anzeige wiedergeben
                        RStO_Aufbau(0, 4) = RStO_Aufbau(RStO_Aufbau(0, 0) - 1, 5)
                        ' Column 5 holds cumulative thickness, so the value taken from row (0, 0)
                        ' - 1 serves as the total. Dividing by ten shows it in centimetres.
                        Dim Dicke As Integer = RStO_Aufbau(0, 4) / 10
                        F_RStO.RSTO_txt_Dicke_Oberbau.Text = Dicke

                        ' The label is set but not reset in this routine, so text written by an
                        ' earlier run stays when the current run raises no layer.
                        If RStO_MinDicke(0) = 2 Then
                            F_RStO.RSTO_Label_MinDicke_Kriterium.Text = "(Tragfähigkeit)"
                        End If

                        'Grafik des Oberbaus anzeigen
                        If temp_index = 2 Then
                            ' The returned bitmap replaces the preview image directly.
                            MemoryBmp = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(RStO_Aufbau, 2)
                        Else
                            MemoryBmp = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(RStO_Aufbau, 1)
                        End If

                        F_RStO.RStO_PicBox_Vorschau.Image = MemoryBmp

                        ' Flag 3 records that a build-up was drawn. In this routine it is cleared
                        ' only on the empty-generation path above.
                        Prog_RDO_Pruef(3) = 1
                    End If
                End If
            End If
        End If

    End Sub
#End Region
#Region "AD_RStO_MinDicke_Trag_pruefen - Mindestdicke für Frostschutzschicht auf Tragfähigkeit checken"
    ''' <summary>
    ''' Raises each frost protection layer whose column 7 value is 100 or 120 to at least 200 or 300
    ''' table units (20 or 30 cm). It then recomputes the running totals from that row on.
    ''' </summary>
    Public Sub AD_RStO_MinDicke_Trag_pruefen(ByVal temp_index As Integer)

        Dim AufbauZ, DickeF As Integer

        AufbauZ = RStO_Aufbau(0, 0)

        For i = 1 To AufbauZ
            If RStO_Aufbau(i, 3) = "FSS" Then
                DickeF = RStO_Aufbau(i, 7)          'HinterFSS
                ' Column 4 is the layer's own thickness, and column 7 selects which minimum
                ' applies.
                If DickeF = 100 AndAlso RStO_Aufbau(i, 4) < 200 Then
                    If temp_index = 1 Then MessageBox.Show("Die Dicke der Frostschutzschicht muss aus Gründen der Tragfähigkeit" & vbCrLf & _
                        "auf min. 20 cm erhöht werden!")
                    ' Example: a layer in row 3 with 150 becomes 200. Each cumulative value in
                    ' column 5 from row 3 down grows by 50, and the new total is copied into (0,
                    ' 4).
                    RStO_Aufbau(i, 4) = 200
                    For ii = i To AufbauZ
                        ' Each row's cumulative thickness is the previous row's plus its own, so
                        ' recomputing from i onward keeps column 5 consistent. Row i - 1 is
                        ' unchanged and serves as the base.
                        RStO_Aufbau(ii, 5) = RStO_Aufbau(ii - 1, 5) + RStO_Aufbau(ii, 4)
                    Next ii
                    RStO_Aufbau(0, 4) = RStO_Aufbau(AufbauZ, 5)
                    ' Marks that load-bearing capacity governed the thickness, which the caller
                    ' reports in its label.
                    RStO_MinDicke(0) = 2
                End If
                ' A row has one column 7 value, so at most one of the two raises applies to it.
                If DickeF = 120 AndAlso RStO_Aufbau(i, 4) < 300 Then
                    If temp_index = 1 Then MessageBox.Show("Die Dicke der Frostschutzschicht muss aus Gründen der Tragfähigkeit" & vbCrLf & _
                        "auf min. 30 cm erhöht werden!")
                    RStO_Aufbau(i, 4) = 300
                    For ii = i To AufbauZ
                        RStO_Aufbau(ii, 5) = RStO_Aufbau(ii - 1, 5) + RStO_Aufbau(ii, 4)
                    Next ii
                    RStO_Aufbau(0, 4) = RStO_Aufbau(AufbauZ, 5)
                    RStO_MinDicke(0) = 2
                End If
            End If
        Next i

    End Sub
#End Region

End Module
