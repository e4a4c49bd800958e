' Renders a 3D finite-element mesh view into a PictureBox when the analysis's .PAD file exists. It
' first writes fixed view settings into shared Mod_6 arrays. It then sizes the MELSADEX arrays and
' calls ADFEM_3D_Gen, selects every layer, and draws the mesh bitmap and the coordinate-cross
' image onto an offscreen bitmap. That bitmap finally replaces the control's image.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Math
Imports AD_0
Imports VELTEVIA
Imports AD_1.AD_DB
Imports AD_0.EXT_Math

Partial Module SELVALIO_3D_Visualisierung

    Public Sub SELVALIO_Gen_Modell_FEM3D_Darstellung(ByRef PicBox As PictureBox)
        Dim w, h, Xc, Yc As Integer
        Dim Zoom As Integer
        Dim x_feld(3), y_feld(3) As Double

        ' The drawing calls below read these shared values, so any settings made earlier are
        ' overwritten on each call.
        Mod_6.ANA_AOptionen(6) = 1
        Mod_6.ANA_AWinkel(1) = 110
        Mod_6.ANA_AWinkel(2) = 340
        Mod_6.ANA_AWinkel(3) = 355
        Mod_6.ANA_AOptionen(1) = 500
        Mod_6.ANA_AOptionen(2) = 10
        Mod_6.ANA_AOptionen(3) = 0
        Mod_6.ANA_AOptionen(4) = 0
        Mod_6.ANA_AOptionen(5) = 0
        Mod_6.ANA_Skala_Optionen(1) = 2
        Mod_6.ANA_Skala_Optionen(2) = 2
        Mod_6.ANA_Skala_Optionen(3) = 2

        w = PicBox.Width
        h = PicBox.Height

        ' Drawing happens offscreen, and the bitmap is assigned to the control only once complete.
        Dim Bi_Doppel_PB As New Bitmap(w, h)
        Dim G_Doppel_PB As Graphics

        Dim Bi_Darstellung As Bitmap
        Dim g_Darst As Graphics

        G_Doppel_PB = Graphics.FromImage(Bi_Doppel_PB)
        G_Doppel_PB.PixelOffsetMode = PixelOffsetMode.HighQuality
        G_Doppel_PB.InterpolationMode = InterpolationMode.HighQualityBicubic
        G_Doppel_PB.CompositingQuality = CompositingQuality.HighQuality
        G_Doppel_PB.SmoothingMode = SmoothingMode.HighQuality

        MELSADEX.Mod_1.DFile = Prog_Projekt_Pfad & "Analyse\" & ANA_Name & "\" & ANA_Name & "_VELTEVIA" & "\" & ANA_Name & "00.PAD"

        If File.Exists(MELSADEX.Mod_1.DFile) = True Then

            ' These arrays are resized before ADFEM_3D_Gen runs, and their old contents are
            ' discarded.
            ReDim MELSADEX.Mod_1.ElPar(MELSADEX.Mod_1.MaxElKn, 23)
            ReDim MELSADEX.Mod_1.KnKLS(6, MELSADEX.Mod_1.MaxElKn, 12)
            MELSADEX.Mod_1.Pa(63) = 1

            ADFEM_3D_Gen("A01", 2)

            ' Index 0 and indexes 1 to ANA_Aufbau(0,0)-1 are all set to 1, so every layer is
            ' drawn. If ANA_Aufbau(0,0) is 1, only index 0 exists.
            ReDim Mod_6.ANA_Auswahl_Schicht(ANA_Aufbau(0, 0) - 1)
            For i = 1 To ANA_Aufbau(0, 0) - 1
                Mod_6.ANA_Auswahl_Schicht(i) = 1
            Next i
            Mod_6.ANA_Auswahl_Schicht(0) = 1

            Bi_Darstellung = SELVALIO_Gen_FEM3D_Darstellung_FENetz(w, h, x_feld, y_feld, Zoom, 2, 0)       'darstellung vom FE-Netz 

            G_Doppel_PB.DrawImage(Bi_Darstellung, 1, 1)

            SELVALIO_Koord_Kreuz_darstellen()
            ' ANA_temp_b is produced by the preceding call. It is placed 200 px from the left and
            ' 100 px above the bottom.
            G_Doppel_PB.DrawImage(ANA_temp_b, 200, h - 100)
            G_Doppel_PB.Dispose()
            ' The old image is disposed only after the control holds the new bitmap.
            Dim Bi_Alt As Image = PicBox.Image
            PicBox.Image = Bi_Doppel_PB
            If Bi_Alt IsNot Nothing Then Bi_Alt.Dispose()

        Else
            ' With no file, the PictureBox keeps its previous image.
            G_Doppel_PB.Dispose()
            Bi_Doppel_PB.Dispose()
        End If

    End Sub

End Module
