Imports AD_0
Imports MELSADEX
Imports VELTEVIA

Module SELVALIO_FEM3D

    '-------------------------------------------------------------------------------------------------
    ' Unterprogramm: Load der Form F_ANA_main 
    '       Status: 9 
    Sub ANA_FEM3D_Form_load(ByRef F_ANA_main As F_ANA_main_)

        ' --Reset Formular, alle Panels unsichtbar, alle Buttons hellgrau
        F_ANA_main.Button1.Visible = True
        F_ANA_main.Button1.BackColor = Color.Gainsboro
        F_ANA_main.Button2.Visible = True
        F_ANA_main.Button2.BackColor = Color.Gainsboro
        F_ANA_main.Button3.Visible = True
        F_ANA_main.Button3.BackColor = Color.Gainsboro
        F_ANA_main.Button4.Visible = True
        F_ANA_main.Button4.BackColor = Color.Gainsboro
        F_ANA_main.Button5.Visible = True
        F_ANA_main.Button5.BackColor = Color.Gainsboro
        F_ANA_main.Panel_Leer.Visible = False

        ' --Beschriftung in Abhängigkeit der Sprachumschältung
        Select Case Prog_SPN_index
            ' Prog_SPN_index 1 gives German labels and 2 English; any other value keeps the
            ' existing texts.
            Case 1
                F_ANA_main.Button1.Text = "Konstruktionsaufbau"
                F_ANA_main.Button2.Text = "Subschichtenmodell"
                F_ANA_main.Button3.Text = "Temperaturprofil"
                F_ANA_main.Button4.Text = "Oberflächenmodell"
                F_ANA_main.Button5.Text = "FEM3D Modell"
            Case 2
                F_ANA_main.Button1.Text = "Construction design"
                F_ANA_main.Button2.Text = "Sublayer model"
                F_ANA_main.Button3.Text = "Temperature gradient"
                F_ANA_main.Button4.Text = "Surface modell"
                F_ANA_main.Button5.Text = "FEM3D Modell"
        End Select

        ' --Reset Paneleinsicht im Arbeitsspeicher
        ANA_Panel_Ansicht(2) = 0
        ' Both slots are zeroed first, so the call below hides no previous panel and only shows
        ' panel 1.
        ANA_Panel_Ansicht(1) = 0
        ANA_FEM3D_GUI_Ansicht(F_ANA_main, 1)

    End Sub

    ''' <summary>
    ''' ANA_Panel_Ansicht(1) keeps the previous panel, (2) the current one. The old panel is hidden
    ''' and its button greyed before the new one is shown, so passing the current panel again leaves
    ''' it visible. Numbers outside 1 to 5 show no panel, and the next switch then hides nothing.
    ''' </summary>
    Sub ANA_FEM3D_GUI_Ansicht(ByRef F_ANA_main As F_ANA_main_, temp_Panael_neu As Integer)

        ANA_Panel_Ansicht(1) = ANA_Panel_Ansicht(2)                 ' Alte Ansicht in temp_Merker
        ANA_Panel_Ansicht(2) = temp_Panael_neu                      ' neue Formularansicht übergeben °Panel#

        ' --Deaktivieren der alten Fenster
        Select Case ANA_Panel_Ansicht(1)
            Case 1 : F_ANA_main.Panel_1_KAufbau.Visible = False : F_ANA_main.Button1.BackColor = Color.Gainsboro
            Case 2 : F_ANA_main.Panel_2_SubSModell.Visible = False : F_ANA_main.Button2.BackColor = Color.Gainsboro
            Case 3 : F_ANA_main.Panel_3_TempVerlauf.Visible = False : F_ANA_main.Button3.BackColor = Color.Gainsboro
            Case 4 : F_ANA_main.Panel_4a_OFM_FEM3D.Visible = False : F_ANA_main.Button4.BackColor = Color.Gainsboro
            Case 5 : F_ANA_main.Panel_5a_Modell_FEM3D.Visible = False : F_ANA_main.Button5.BackColor = Color.Gainsboro
        End Select

        ' --aktivieren des dazugehörigen Panels
        Select Case ANA_Panel_Ansicht(2)
            Case 1 : F_ANA_main.Panel_1_KAufbau.Visible = True : F_ANA_main.Button1.BackColor = Color.LightGreen
            Case 2 : F_ANA_main.Panel_2_SubSModell.Visible = True : F_ANA_main.Button2.BackColor = Color.LightGreen
            Case 3 : F_ANA_main.Panel_3_TempVerlauf.Visible = True : F_ANA_main.Button3.BackColor = Color.LightGreen
            Case 4 : F_ANA_main.Panel_4a_OFM_FEM3D.Visible = True : F_ANA_main.Button4.BackColor = Color.LightGreen
            Case 5 : F_ANA_main.Panel_5a_Modell_FEM3D.Visible = True : F_ANA_main.Button5.BackColor = Color.LightGreen
        End Select

    End Sub


    ''' <summary>
    ''' The path globals are set first because the FEM3D calls below get no path arguments. Example:
    ''' ANA_Name "A" gives folder ...\Analyse\A\A_VELTEVIA\ and file A00.PAD. Prog_Projekt_Pfad must
    ''' end with a backslash.
    ''' </summary>
    Sub ANA_FEM3D_oeffnen(ByRef no As Integer, Kompo As Integer, ByRef KpMin() As Double, ByRef KpMax() As Double)
        Dim tstr As String

        tstr = Prog_Projekt_Pfad + "Analyse\" + ANA_Name                          ' Pfad + Projektname
        tstr = tstr + "\" + ANA_Name + "_VELTEVIA"                                   ' + 3D 

        '-- übergabe der Pfad + Dateinamen an das 3D-Modul
        DFile = tstr + "\" + ANA_Name + "00.PAD"                             ' übergabe Pfad + Dateiname
        Dat_Pfad = tstr + "\"                                               ' übergabe Pfad FEM3D
        Dat_Name = ANA_Name + "00"                                           ' übergabe Dateiname

        '-- Festlegung Lastfälle für Kombination: Kompo 
        Pa(63) = 3                                                          ' Festlegung Kombination in Lastfallmenge.mbw2

        ADFEM_3D_Gen("A01", 2)
        VELTEVIA_DAT_Belegung()
        VELTEVIA_BE_Einlesen(no, Kompo, KpMin, KpMax, 0)

        '-- Kompokarte darstellen
        SELVALIO_3D_Visualisierung.SELVALIO_3D_Kompo_Auswahl(no, Kompo, KpMin, KpMax)


    End Sub
    ''' <summary>
    ''' Uses the same path scheme as ANA_FEM3D_oeffnen; changing one without the other makes them
    ''' use different folders.
    ''' </summary>
    Sub ANA_FEM3D_Berechnung_starten()

        Dim tstr As String
        tstr = Prog_Projekt_Pfad + "Analyse\" + ANA_Name                          ' Pfad + Projektname
        tstr = tstr + "\" + ANA_Name + "_VELTEVIA"                                   ' + 3D 

        '-- übergabe der Pfad + Dateinamen an das 3D-Modul
        DFile = tstr + "\" + ANA_Name + "00.PAD"                             ' übergabe Pfad + Dateiname
        Dat_Pfad = tstr + "\"                                               ' übergabe Pfad FEM3D
        Dat_Name = ANA_Name + "00"                                           ' übergabe Dateiname

        '-- Start der VELTEVIA-Analyse
        VELTEVIA_start()     ' Start der FEM3D Analyse

    End Sub

End Module
