''' <summary>
''' Error messages of the design modules (RDO, RSO, structure and probabilistic input, codes 2xx).
''' A Module, because callers also write AD_Error.E_RDO_RSO_Error.
''' </summary>
Public Module E_RDO_RSO

    ''' <summary>
    ''' Shows a design error in F_AD_Error. temp_SPN 1 = German, 2 = English.
    ''' </summary>
    Public Sub E_RDO_RSO_Error(ByVal temp_Code As Integer, ByVal temp_SPN As Integer)

        ' Both texts are declared without a value; every branch of the Select below, Case Else
        ' included, assigns both, so F_AD_Error_zeigen always receives two filled strings.
        Dim txt_D As String
        Dim txt_E As String

        ' The codes fall into groups by their texts: 201 is reading input, 210 to 218 check the
        ' open file and the layer structure, 230 to 233 concern modifying the structure, and 250
        ' to 253 concern probabilistic material data and the class division. Any other number, for
        ' example 215, lands in Case Else and is shown as an unknown design error, still with 215
        ' in the code field.
        Select Case temp_Code
            Case 201
                txt_D = "Die Eingangsdaten bzw. Einstellungen konnten nicht gelesen werden."
                txt_E = "The input data or settings could not be read."
            Case 210
                txt_D = "Es ist keine Datei geöffnet bzw. angelegt. Bitte zuerst eine Datei anlegen oder öffnen."
                txt_E = "No file is open or created. Please create or open a file first."
            Case 211
                txt_D = "Der Konstruktionsaufbau muss mindestens zwei Schichten haben."
                txt_E = "The pavement structure needs at least two layers."
            Case 212
                txt_D = "Einer Schicht ist kein Material zugeordnet."
                txt_E = "A layer has no material assigned."
            Case 213
                txt_D = "Die Schichtdicke muss größer als 0 sein."
                txt_E = "The layer thickness must be greater than 0."
            Case 214
                txt_D = "Für eine Schichtgrenze fehlt die Angabe zum Schichtenverbund."
                txt_E = "The layer bond is missing for a layer interface."
            Case 218
                txt_D = "Die unterste Schicht muss der Boden sein."
                txt_E = "The lowest layer must be the subgrade (Boden)."
            Case 230
                txt_D = "Der Aufbau kann nicht modifiziert werden, da die Beanspruchbarkeit zu gering ist."
                txt_E = "The structure cannot be modified because its bearing capacity is too low."
            Case 231
                txt_D = "Der Aufbau kann nicht modifiziert werden, da kein Asphaltpaket vorhanden ist."
                txt_E = "The structure cannot be modified because it has no asphalt package."
            Case 232
                txt_D = "Die Steifigkeitsmoduli der ungebundenen Schichten konnten nicht angepasst werden."
                txt_E = "The stiffness moduli of the unbound layers could not be adjusted."
            Case 233
                txt_D = "Bei der Berechnung des Ermüdungszustands ist ein Fehler aufgetreten."
                txt_E = "An error occurred while computing the fatigue state."
            Case 250
                txt_D = "Für dieses Material sind keine probabilistischen Materialdaten vorhanden."
                txt_E = "No probabilistic material data exist for this material."
            Case 251
                txt_D = "Bei der Generierung bzw. Diskretisierung ist ein Fehler aufgetreten."
                txt_E = "An error occurred during the generation or discretisation."
            Case 252
                ' 252 covers class limits given in the wrong order, for example a lower limit of
                ' 10 with an upper limit of 5; this routine only shows the text and makes no
                ' comparison itself.
                txt_D = "Die Klasseneinteilung ist ungültig: die untere Grenze liegt über der oberen. Bitte die Parameter prüfen."
                txt_E = "The class division is invalid: the lower limit lies above the upper one. Please check the parameters."
            Case 253
                txt_D = "Die Vorschau ist erst möglich, wenn die Parameter bestätigt sind (OK)."
                txt_E = "The preview is only possible once the parameters are confirmed (OK)."
            Case Else
                txt_D = "Unbekannter Fehler in der Bemessung."
                txt_E = "Unknown error in the design."
        End Select

        ' The shared routine picks the English text only for temp_SPN = 2 and the German one for
        ' every other value. It writes temp_Code into the code field and shows F_AD_Error modally,
        ' so this call returns only after the form is hidden again.
        F_AD_Error_zeigen(temp_Code, temp_SPN, txt_D, txt_E)

    End Sub

End Module
