' Dialog for editing a traffic volume growth rate. OK, Cancel and the take-over button each set
' the shared Prog_Abfrage (1, 0 or 2) and close the form, so the caller reads that value
' afterwards. The calculator derives an average yearly growth percentage from two volume/year
' pairs. The take-over button stays disabled until a calculation has filled the result box.
Imports AD_0

Public Class F_RStO_DTV_variabel_bearbeiten_

    Private Sub F_RStO_DTV_variabel_bearbeiten__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index
            Case 1  ' deutsch
                Me.Text = "DTV(SV) bearbeiten"
                Button_Abbruch.Text = "Abbruch"
            Case 2  ' english
                Me.Text = "Edit Traffic intensity"
                Button_Abbruch.Text = "Cancel"
        End Select

        Button_Prog_uebernehmen.Enabled = False     ' Übernehmen-Button deaktivieren

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Prog_Abfrage = 1    ' Neuberechnung
        Me.Close()
    End Sub

    Private Sub Button_Abbruch_Click(sender As Object, e As EventArgs) Handles Button_Abbruch.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub

#Region "Prognosedaten bearbeiten"

    Private Sub Button_Prog_berechnen_Click(sender As Object, e As EventArgs) Handles Button_Prog_berechnen.Click
        Dim vDTV(2) As Double, vJahr(2) As Integer
        Try
            ' DTV und Jahr lesen
            vDTV(1) = Str2Val(TextBox_DTV_Jahr_X.Text)      '    DTV im Jahr X
            ' A zero in any of the four fields aborts silently, leaving the previous result and
            ' button state unchanged.
            If vDTV(1) = 0 Then Exit Sub

            vDTV(2) = Str2Val(TextBox_DTV_Jahr_Y.Text)      '    DTV im Jahr Y
            If vDTV(2) = 0 Then Exit Sub

            vJahr(1) = Str2Val(TextBox_Jahr_X.Text)
            If vJahr(1) = 0 Then Exit Sub

            vJahr(2) = Str2Val(TextBox_Jahr_Y.Text)
            If vJahr(2) = 0 Then Exit Sub

            ' zeitlichen Abstand zwischen DTV min.- und DTV max.- Vorgabe festlegen 
            Dim deltaJahr As Integer
            deltaJahr = vJahr(2) - vJahr(1)
            ' Equal years would put a division by zero in the exponent below. A negative deltaJahr
            ' is allowed, and rising volume then gives a negative rate.
            If deltaJahr = 0 Then Exit Sub

            Dim Steigerung_proz As Double
            ' Compound annual growth, e.g. 1000 to 1210 over 2 years: (1.21^0.5 − 1)·100 = 10 %.
            Steigerung_proz = (((vDTV(2) / vDTV(1)) ^ (1 / deltaJahr)) - 1) * 100

            ' Ergebnis in Textbox_DTV_Steigerung_Prognose eintragen
            TextBox_DTV_Steigerung_Prognose.Text = Math.Round(Steigerung_proz, 3)

            ' Button für Übernahme freigeben
            If TextBox_DTV_Steigerung_Prognose.Text = Nothing Then Else Button_Prog_uebernehmen.Enabled = True


        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button_Prog_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_Prog_uebernehmen.Click
        Prog_Abfrage = 2    '   Wert übernehmen 
        Me.Close()
    End Sub

#End Region
End Class
