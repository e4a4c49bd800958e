''' <summary>
''' Puts the main form into a blank starting state by hiding its buttons, toolbox, status-bar
''' panels, content panels and tab controls, and by disabling three action buttons. The form is
''' passed ByRef, but only its controls' properties change; the reference itself is never
''' reassigned. Nothing is restored here, so any code that later shows a view must set the matching
''' Visible or Enabled flags itself.
''' </summary>
Friend Module SELMEVO_OBF_Steuerung

    Public Sub SELMEVO_OBF_Elemente_ausblenden(ByRef F_VA_main As F_VA_main_)

        F_VA_main.Button1.Visible = False
        F_VA_main.Button2.Visible = False
        F_VA_main.Button3.Visible = False
        F_VA_main.Button4.Visible = False
        F_VA_main.Button5.Visible = False
        F_VA_main.Panel_Toolbox.Visible = False
        F_VA_main.StB_Panel_AWT.Visible = False
        F_VA_main.StB_Panel_VD.Visible = False
        F_VA_main.StB_Panel_GM.Visible = False
        F_VA_main.StB_Panel_HK.Visible = False
        F_VA_main.StB_Panel_ErgZF.Visible = False
        F_VA_main.StB_Panel_ErmF.Visible = False
        F_VA_main.StB_Panel_TSRST_VD.Visible = False
        F_VA_main.StB_Panel_TSRST_Para.Visible = False
        F_VA_main.StB_Panel_UTST_ZugFR_Para.Visible = False
        ' These two buttons are disabled rather than hidden, so showing their panel again does not
        ' make them clickable; Enabled must be reset separately.
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False
        F_VA_main.StB_Button_HK_bestimmen.Enabled = False
        F_VA_main.Panel_Versuchsdaten.Visible = False
        F_VA_main.Panel_Zusammenfassung.Visible = False
        F_VA_main.Panel_SZSV_Grenzmodul.Visible = False
        F_VA_main.Panel_SZSV_Hauptkurve.Visible = False
        F_VA_main.Panel_Auswertung.Visible = False
        F_VA_main.StB_Button_Auswertung_VD.Enabled = False
        F_VA_main.Panel_SZSV_ErmFunktion.Visible = False
        F_VA_main.Panel_TSRST_VD.Visible = False
        F_VA_main.Panel_TSRST_Zusammenfassung.Visible = False
        F_VA_main.Panel_TSRST_Para.Visible = False
        F_VA_main.Panel_UTST_Para.Visible = False
        F_VA_main.Panel_UTST_ZugFR_Para.Visible = False
        F_VA_main.Panel_DSV_Zusammenfassung.Visible = False
        F_VA_main.Panel_ImKK_Modell.Visible = False
        F_VA_main.Panel_leer.Visible = False
        F_VA_main.TabControl_1.Visible = False
        F_VA_main.TabControl_2.Visible = False
        F_VA_main.TabControl_3.Visible = False
        F_VA_main.TabControl_4.Visible = False
        F_VA_main.DatenaufbereitungToolStripMenuItem.Visible = False

    End Sub

End Module
