' Loads a layered pavement construction, shows it on the probabilistic asphalt form, draws it as a
' bitmap and prepares the discretisation grids. The construction is held in the shared array
' Prog_Aufbau: row 0 carries counts, and rows 1 to n hold one layer each, with the soil layer
' last. AD_RSO_Asphalt_prob_Konstruktion_fertig runs three steps in a fixed order. First it copies
' the layers into Prog_Aufbau and fits the layer above the soil to the total thickness. Then it
' draws the preview, and last it derives depths, factors and bond values for the discretisation
' grid. AD_RSO_Asphalt_prob_Aufbau_laden goes the other way, merging neighbouring layers that
' share column 2 into groups for display.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports AD_0
Imports AD_Grafik

Module AD_RSO_Asphalt_KAufbau

    '********************************************
    '*  Konstruktionsaufbau darstellen          *
    '********************************************
    Sub AD_RSO_Asphalt_prob_Konstruktion_fertig(ByRef temp_Aufbau As Object(,), ByRef F_RSO_Asphalt_prob As F_RSO_Asphalt_prob_)
        Dim temp_KVbd(1, 7) As Object

        ' Row 0, column 1 of the incoming array holds the layer count, so an empty construction
        ' leaves the form and all shared arrays untouched.
        If temp_Aufbau(0, 1) > 0 Then
            ' The copy has to run first, because both the preview and the discretisation read
            ' Prog_Aufbau(0, 0) and the KAufbau grid that it fills.
            AD_RSO_Asphalt_prob_Konstruktion_uebernehmen(temp_Aufbau, F_RSO_Asphalt_prob)
            AD_RSO_Asphalt_prob_Bef_Aufbau_darstellen(1, F_RSO_Asphalt_prob)

            ' The sub-layer model parameters get defaults only while element 0 is still 0, so
            ' values already set are kept on later calls.
            If Prog_Modell_Para_SubSchichten(0) = 0 Then
                Prog_Modell_Para_SubSchichten(0) = 1
                Prog_Modell_Para_SubSchichten(1) = 10
                Prog_Modell_Para_SubSchichten(2) = 10
                Prog_Modell_Para_SubSchichten(3) = 20
                Prog_Modell_Para_SubSchichten(4) = 0
                Prog_Modell_Para_SubSchichten(5) = 0
                Prog_Modell_Para_SubSchichten(6) = 0
            End If
            AD_RSO_Asphalt_prob_DiskrDaten_uebernehmen(F_RSO_Asphalt_prob)
        End If
    End Sub

    '********************************************
    '*  Konstruktionsaufbau übernehmen          *
    '********************************************
    Sub AD_RSO_Asphalt_prob_Konstruktion_uebernehmen(ByRef temp_Aufbau As Object(,), ByRef F_RSO_Asphalt_prob As F_RSO_Asphalt_prob_)
        Dim f As Integer
        Dim temp_x As Double
        Dim temp_y As Double
        Dim temp_mat_str As String

        ' The layer count is n, for layers 1 to n, and layer n is expected to be the soil layer.
        Dim temp_Index As Integer = temp_Aufbau(0, 1)

        ' There is one bond row for each interface between neighbouring layers, so n layers need n
        ' - 1 rows, and a single layer needs none.
        F_RSO_Asphalt_prob.DataGrid_KAufbau.RowCount = temp_Index
        If temp_Index > 1 Then
            F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.RowCount = temp_Index - 1
        End If

        ' ReDim without Preserve throws away the previous construction, so every column not copied
        ' below, such as 5, 6 and 7, starts empty.
        ReDim Prog_Aufbau(temp_Index, 7)

        For f = 1 To temp_Index
            F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(0).Value = temp_Aufbau(f, 1)
            Prog_Aufbau(f, 1) = temp_Aufbau(f, 1)
            F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(1).Value = temp_Aufbau(f, 2)
            Prog_Aufbau(f, 2) = temp_Aufbau(f, 2)
            F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = temp_Aufbau(f, 3)
            Prog_Aufbau(f, 3) = temp_Aufbau(f, 3)
            temp_mat_str = temp_Aufbau(f, 3)
            F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Style.BackColor = Mat_Color(temp_mat_str)
            F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(3).Value = temp_Aufbau(f, 4)
            ' The grid keeps the thickness text as entered, while Prog_Aufbau holds its numeric
            ' value from Str2Val, in mm.
            Prog_Aufbau(f, 4) = Str2Val(temp_Aufbau(f, 4))

            ' A soil layer has no thickness: its cell is blanked and its stored value forced to 0,
            ' whatever was passed in.
            If temp_Aufbau(f, 3) = "Boden" Then
                F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(3).Value = ""
                Prog_Aufbau(f, 4) = 0
            End If

            ' Bond entries exist only for interfaces, so the last layer contributes none.
            If f < temp_Index Then
                F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.Rows(f - 1).Cells(0).Value = temp_Aufbau(f, 5)
            End If
        Next f

        ' Both header cells start as the layer count, and AD_RSO_Asphalt_prob_Aufbau_laden later
        ' overwrites (0, 1) with its group count.
        Prog_Aufbau(0, 0) = temp_Index
        Prog_Aufbau(0, 1) = temp_Index

        ' The textbox is read in cm and multiplied by 10 to get mm, the unit of the layer
        ' thicknesses.
        temp_x = Str2Val(F_RSO_Asphalt_prob.TextBox_Dicke_OBB.Text) * 10

        'Falls die Gesamtdicke Null ist (keine Eingabe) muss ein Standardwert gesetzt werden
        If temp_x = 0 Then
            ' 800 mm matches the 80 cm written back to the textbox.
            temp_x = 800
            F_RSO_Asphalt_prob.TextBox_Dicke_OBB.Text = "80"
        End If

        temp_y = 0
        ' This sums only the layers above the one next to the soil. For example, with 40, 80, x
        ' and soil, temp_y = 120, and a total of 800 mm gives the layer above the soil 680 mm,
        ' with depth 800 in column 5.
        For f = 1 To temp_Index - 2
            temp_y = temp_y + Prog_Aufbau(f, 4)
        Next f

        'Ist die letzte Schicht der ATS, so ist die Dicke durch die Eingabe vorgegeben
        'Die Gesamtdicke wird dann ensprechend verändert
        ' A single layer has no layer above the soil, so nothing is fitted.
        If temp_Index > 1 Then
            If Prog_Aufbau(temp_Index - 1, 3) = "ATS" Or temp_y >= temp_x Then
                ' An ATS layer, or one whose layers above already reach the total, keeps its thickness.
                ' The textbox is in cm and thicknesses are in mm, hence the division by 10.
                F_RSO_Asphalt_prob.TextBox_Dicke_OBB.Text = (temp_y + Prog_Aufbau(temp_Index - 1, 4)) / 10
            Else
                ' The layer above the soil takes up the rest of the total, and its depth in column 5
                ' is the total.
                Prog_Aufbau(temp_Index - 1, 4) = temp_x - temp_y
                Prog_Aufbau(temp_Index - 1, 5) = temp_x
            End If
            ' Row temp_Index - 2 is the zero-based grid row of layer temp_Index - 1.
            F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(temp_Index - 2).Cells(3).Value = Prog_Aufbau(temp_Index - 1, 4)
        End If

    End Sub


    '********************************************
    '*  Konstruktionsaufbau übernehmen          *
    '********************************************
    Sub AD_RSO_Asphalt_prob_DiskrDaten_uebernehmen(ByRef F_RSO_Asphalt_prob As F_RSO_Asphalt_prob_)
        Dim index_bis As Integer
        Dim f As Integer
        Dim temp_Index As Integer
        Dim temp_oberste_ATS As Integer

        ' The discretisation grids are filled only when the tool status is 3, but the load points
        ' below are cleared in every case.
        If Prog_Tool_Status = 3 Then
            F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.RowCount = Prog_Aufbau(0, 0)
            ' Prob_Mat_Diskr is redimensioned to the layer count, and only its columns 1 and 2 are
            ' filled here.
            ReDim Prob_Mat_Diskr(Prog_Aufbau(0, 0), 8)

            For f = 1 To Prog_Aufbau(0, 0)
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(0).Value = Prog_Aufbau(f, 1)
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(0).ReadOnly = True
                Prob_Mat_Diskr(f, 1) = Prog_Aufbau(f, 1)
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(1).Value = Prog_Aufbau(f, 2)
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(1).ReadOnly = True
                Prob_Mat_Diskr(f, 2) = Prog_Aufbau(f, 2)

                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(2).Value = Prog_Aufbau(f, 3)
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(2).ReadOnly = True
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(2).Style.BackColor = Mat_Color(Prog_Aufbau(f, 3))

                If f < Prog_Aufbau(0, 0) Then
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(3).Value = Prog_Aufbau(f, 4)
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(3).ReadOnly = True
                Else
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(3).Value = ""
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(3).ReadOnly = True
                End If

                ' Column 5 becomes the depth to the bottom of each layer, as a running sum. For
                ' example, thicknesses 40, 80 and 680 give 40, 120 and 800, and the soil layer
                ' gets Nothing. This overwrites any depth set during the copy.
                If f = 1 Then
                    Prog_Aufbau(f, 5) = Prog_Aufbau(f, 4)
                ElseIf f < Prog_Aufbau(0, 0) Then
                    Prog_Aufbau(f, 5) = Prog_Aufbau(f - 1, 5) + Prog_Aufbau(f, 4)
                Else
                    Prog_Aufbau(f, 5) = Nothing
                End If

                If f < Prog_Aufbau(0, 0) Then
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(4).Value = Prog_Aufbau(f, 5)
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(4).ReadOnly = True
                Else
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(4).Value = ""
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(4).ReadOnly = True
                End If

                ' The factor in column 7 depends on the material text in the KAufbau grid, not on
                ' Prog_Aufbau. A material not listed here leaves column 7 as it was, and the cell
                ' stays editable so the user can change the value.
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = "ADS" Then Prog_Aufbau(f, 7) = 0.35
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = "ABS" Then Prog_Aufbau(f, 7) = 0.35
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = "ATS" Then Prog_Aufbau(f, 7) = 0.35
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = "FSS" Then Prog_Aufbau(f, 7) = 0.5
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = "ToB" Then Prog_Aufbau(f, 7) = 0.5
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = "HGT" Then Prog_Aufbau(f, 7) = 0.25
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = "Boden" Then Prog_Aufbau(f, 7) = 0.5
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(5).Value = Prog_Aufbau(f, 7)
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(5).ReadOnly = False 'ATS Korrekturfaktor

                'Festlegung des Schichtenverbund weitere Schichten
                If f < Prog_Aufbau(0, 0) Then
                    ' The bond text becomes a number in column 6: "100 %" gives 0, "abgemindert"
                    ' gives 0.035, and "0 %" or a blank entry gives 1000. Any other text leaves
                    ' column 6 unchanged. AD_RSO_Asphalt_prob_Aufbau_laden maps these same three
                    ' numbers back to text.
                    Select Case CStr(F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.Rows(f - 1).Cells(0).Value)
                        Case "100 %" : Prog_Aufbau(f, 6) = 0
                        Case "abgemindert" : Prog_Aufbau(f, 6) = 0.035
                        Case "0 %" : Prog_Aufbau(f, 6) = 1000
                        Case "" : Prog_Aufbau(f, 6) = 1000
                    End Select
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(6).Value = Prog_Aufbau(f, 6)
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(6).ReadOnly = False
                Else
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(6).Value = ""
                    F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(6).ReadOnly = True
                End If

                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(7).Value = "NO"              'ANR
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(7).ReadOnly = False
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(8).ReadOnly = True            'Nicht vergebbar
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(8).Value = "NO"
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(8).Style.BackColor = Color.White
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(9).ReadOnly = True            'Nicht vergebbar
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(9).Value = "NO"
                F_RSO_Asphalt_prob.Prob_DataGrid_Material_Diskr.Rows(f - 1).Cells(9).Style.BackColor = Color.White
            Next f

            'Auffinden der obersten ATS-Schicht
            For index_bis = 1 To Prog_Aufbau(0, 0) - 1
                ' The scan runs from layer n - 1 upward to layer 1 and stops at the first ADS, ABS
                ' or ATS layer. That is the asphalt layer nearest the soil, so its column-5 depth
                ' is the thickness of the whole asphalt stack.
                temp_Index = Prog_Aufbau(0, 0) - index_bis
                If Prog_Aufbau(temp_Index, 3) = "ADS" Or Prog_Aufbau(temp_Index, 3) = "ABS" Or Prog_Aufbau(temp_Index, 3) = "ATS" Then
                    'Schichtnummer ATS
                    temp_oberste_ATS = temp_Index
                    Exit For
                End If
            Next index_bis

            ' The layer-thickness grid always holds exactly one row, which stands for the asphalt
            ' stack as a whole.
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.RowCount = 1
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(0).Value = "Asphaltpaket"
            Prob_SDicke_Diskr(1, 2) = 0                                                           'SDicke v.
            Prob_SDicke_Diskr(1, 3) = 0                                                           'SDicke b.                          
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).Value = "NO"                 'Button 

            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).ReadOnly = False
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = True             'Unterer Wert
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = True             'Oberer Wert
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value = ""                   'Schichtanteil
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).ReadOnly = True
            ' For the example above, with asphalt layers of 40 and 80 mm, this cell shows a depth
            ' of 120.
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value = Prog_Aufbau(temp_oberste_ATS, 5)     'Gesamtdicke v.
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).ReadOnly = True
            ' The upper total comes from Prob_SDicke_Diskr(1, 5), which is not set anywhere in
            ' this module.
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).Value = Prob_SDicke_Diskr(1, 5) 'Gesamtdicke b.
            F_RSO_Asphalt_prob.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).ReadOnly = True
        End If

        'Belastungspunkte
        ReDim Prog_BerPunkte(1, 5)                      'Löschen aller BerPunkte
        ' The load points are reset to a count of 0 and the point grid is emptied, so a changed
        ' construction never keeps old points.
        Prog_BerPunkte(0, 0) = 0

        F_RSO_Asphalt_prob.DataGrid_NP.RowCount = 0

    End Sub

    '********************************************
    '*  Befahrbaren Aufbau im PB darstellen     *
    '********************************************
    Sub AD_RSO_Asphalt_prob_Bef_Aufbau_darstellen(ByVal temp_index As Integer, ByRef F_RSO_Asphalt_prob As F_RSO_Asphalt_prob_)
        Dim f, anz_schichten As Integer
        Dim temp_Aufbau(1, 4) As Object
        Dim temp_dicke As Double
        Dim temp_pfad_dateiname_str As String

        Dim temp_bmp_asphalt As Bitmap 'Erzeugung einer Bitmap
        Dim temp_alt_bild As Image

        ' The preview is drawn only when a construction is loaded, that is, when its layer count
        ' is not 0.
        If Prog_Aufbau(0, 0) <> 0 Then
            ' The layers for the drawing are read back from the KAufbau grid, so the picture
            ' matches what is shown, including blank thicknesses, which Str2Val turns into
            ' numbers.
            anz_schichten = F_RSO_Asphalt_prob.DataGrid_KAufbau.RowCount
            ReDim temp_Aufbau(anz_schichten, 4)                                        'BFR[x,0] = Index
            For f = 1 To anz_schichten
                temp_Aufbau(f, 1) = F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(0).Value           'BFG [x,1] = Bauverfahren
                temp_Aufbau(f, 2) = F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(1).Value           'BFG [x,2] = Eigenschaften
                temp_Aufbau(f, 3) = F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value           'BFG [x,3] = Material
                temp_Aufbau(f, 4) = Str2Val(F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(3).Value)     'BFB [x,1] = Dicke  [mm]
                temp_dicke = temp_dicke + temp_Aufbau(f, 4)
            Next f

            temp_Aufbau(0, 0) = anz_schichten
            ' Row 0 passes the drawing routine the layer count in column 0 and the summed
            ' thickness in column 4.
            temp_Aufbau(0, 4) = temp_dicke


            ' Mode 2 is used only when the caller passes 2, and any other value draws with mode 1.
            If temp_index = 2 Then
                temp_bmp_asphalt = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(temp_Aufbau, 2)
            Else
                temp_bmp_asphalt = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(temp_Aufbau, 1)
            End If

            temp_pfad_dateiname_str = Prog_Projekt_Pfad
            ' Without a construction name there is no file path, so the preview is cleared and
            ' both the old image and the new bitmap are disposed before leaving.
            If Prog_RDO_RSO_Name = "" Then
                temp_alt_bild = F_RSO_Asphalt_prob.Picbox_Vorschau.Image
                F_RSO_Asphalt_prob.Picbox_Vorschau.Image = Nothing
                If temp_alt_bild IsNot Nothing Then temp_alt_bild.Dispose()
                temp_bmp_asphalt.Dispose()
                Exit Sub
            End If

            temp_pfad_dateiname_str = Prog_Projekt_Pfad & "RDO-P\" & Prog_RDO_RSO_Name & "\" & Prog_RDO_RSO_Name & ".bmp"

            ' The bitmap is saved under the project path as RDO-P\name\name.bmp, where name is the
            ' construction name.
            temp_bmp_asphalt.Save(temp_pfad_dateiname_str)
            ' The old image is disposed only after the picture box holds the new one, so the box
            ' never shows a disposed image.
            temp_alt_bild = F_RSO_Asphalt_prob.Picbox_Vorschau.Image
            F_RSO_Asphalt_prob.Picbox_Vorschau.Image = temp_bmp_asphalt
            If temp_alt_bild IsNot Nothing Then temp_alt_bild.Dispose()
        End If
    End Sub

    '********************************************
    '*  Asphaltaufbau aus Probabilistik         *
    '********************************************
    Sub AD_RSO_Asphalt_prob_Aufbau_laden(ByRef F_RSO_Asphalt_prob As F_RSO_Asphalt_prob_)
        Dim f, k As Integer
        Dim psAL(1, 5) As Object
        Dim temp_Anz_Schicht_BFG As Integer
        Dim temp_Text_Eigenschaften As String
        Dim temp_Text_Material As String
        Dim temp_SBV As String

        ' The loader needs an existing construction in Prog_Aufbau, whose layer count is in (0,
        ' 0).
        If Prog_Aufbau(0, 0) <> 0 Then

            ' There can be no more groups than layers, so sizing psAL by the layer count is
            ' enough.
            ReDim psAL(Prog_Aufbau(0, 0), 5)
            temp_Text_Eigenschaften = Prog_Aufbau(1, 2)


            ' The first group always starts with layer 1 and takes its columns 1 to 4 as stored.
            temp_Anz_Schicht_BFG = 1
            For k = 1 To 4
                psAL(1, k) = Prog_Aufbau(1, k)
            Next

            For f = 2 To Prog_Aufbau(0, 0)
                ' Neighbouring layers with the same column 2 are merged: the group's thickness is
                ' their sum. For example, the values A, A, B and soil with 40, 80, 680 and 0 give
                ' groups A = 120, B = 680 and soil = 0.
                If Prog_Aufbau(f, 2) = Prog_Aufbau(f - 1, 2) Then
                    'Neue Schicht in BFG   
                    psAL(temp_Anz_Schicht_BFG, 4) = psAL(temp_Anz_Schicht_BFG, 4) + Prog_Aufbau(f, 4)
                    'neue Schicht in neuer BFG
                Else
                    temp_Anz_Schicht_BFG = temp_Anz_Schicht_BFG + 1
                    temp_Text_Eigenschaften = Prog_Aufbau(f, 2)
                    ' A new group gets its running group number in column 1, and copies columns 2
                    ' to 4 from its first layer.
                    psAL(temp_Anz_Schicht_BFG, 1) = temp_Anz_Schicht_BFG
                    For k = 2 To 4
                        psAL(temp_Anz_Schicht_BFG, k) = Prog_Aufbau(f, k)
                    Next
                    ' The bond at a group boundary is taken from column 6 of the last layer of the
                    ' previous group.
                    psAL(temp_Anz_Schicht_BFG - 1, 5) = Prog_Aufbau(f - 1, 6)
                End If
            Next f
            ' Afterwards (0, 0) still counts layers, while (0, 1) counts the groups now shown in
            ' the grid.
            Prog_Aufbau(0, 1) = temp_Anz_Schicht_BFG

            F_RSO_Asphalt_prob.DataGrid_KAufbau.RowCount = 0
            F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.RowCount = 0
            F_RSO_Asphalt_prob.DataGrid_KAufbau.RowCount = temp_Anz_Schicht_BFG
            If temp_Anz_Schicht_BFG > 1 Then
                F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.RowCount = temp_Anz_Schicht_BFG - 1
            End If

            For f = 1 To temp_Anz_Schicht_BFG
                F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(0).Value = psAL(f, 1)                 'Bauverfahren
                F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(1).Value = psAL(f, 2)                 'Eigenschaften
                F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value = psAL(f, 3)                 'Material
                temp_Text_Material = F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Value
                F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(2).Style.BackColor = Mat_Color(temp_Text_Material)
                F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(3).Value = psAL(f, 4)                 'Dicke

                ' A zero thickness, as for soil, is shown as an empty cell, matching how the copy
                ' blanks soil thickness.
                If F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(3).Value = 0 Then 'Wenn Dicke Null dann kein Eintrag
                    F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(f - 1).Cells(3).Value = ""
                End If

                If f < temp_Anz_Schicht_BFG Then

                    ' The exact values 0, 0.035 and 1000 are the ones the discretisation step
                    ' writes, and any other value leaves the bond cell as it was.
                    If psAL(f, 5) = 0 Then
                        temp_SBV = "100 %"
                        F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.Rows(f - 1).Cells(0).Value = temp_SBV
                    ElseIf psAL(f, 5) = 0.035 Then
                        temp_SBV = "abgemindert"
                        F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.Rows(f - 1).Cells(0).Value = temp_SBV
                    ElseIf psAL(f, 5) = 1000 Then
                        temp_SBV = "0 %"
                        F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.Rows(f - 1).Cells(0).Value = temp_SBV
                    End If
                End If
            Next

            F_RSO_Asphalt_prob.DataGrid_KAufbau.Enabled = True
            ' Both grids stay enabled but become read-only in every cell, so a loaded construction
            ' is shown without being edited there.
            For k = 1 To F_RSO_Asphalt_prob.DataGrid_KAufbau.RowCount
                For f = 1 To F_RSO_Asphalt_prob.DataGrid_KAufbau.ColumnCount
                    F_RSO_Asphalt_prob.DataGrid_KAufbau.Rows(k - 1).Cells(f - 1).ReadOnly = True
                Next
            Next

            F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.Enabled = True
            For k = 1 To F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.RowCount
                F_RSO_Asphalt_prob.DataGrid_Schichtenverbund.Rows(k - 1).Cells(0).ReadOnly = True
            Next


            ' The total textbox gets the depth, in cm, of the layer directly above the soil, which
            ' the discretisation step stored in mm.
            F_RSO_Asphalt_prob.TextBox_Dicke_OBB.Text = Prog_Aufbau(Prog_Aufbau(0, 0) - 1, 5) / 10

            ' The preview is redrawn from the grouped rows now in the grid, and then the first
            ' check flag is set to 1.
            Call AD_RSO_Asphalt_prob_Bef_Aufbau_darstellen(1, F_RSO_Asphalt_prob)
            Prog_RDO_Pruef(1) = 1

        End If


    End Sub

End Module
