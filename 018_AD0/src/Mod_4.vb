Public Class Mod_4

    ' ********************************************************** Drucken, Report, Liste (DRL)


    Public Shared m_AktPage As Long
    ''' <summary>
    ''' Returns "PRCO-" followed by six random capital letters, 11 characters in all.
    ''' </summary>
    Public Shared Function ZALDETEC_Print_Code(temp_IDX As Integer) As String

        Dim m_Text_Code As String, m_I As Integer, m_Text As Integer

        Randomize()
        m_Text_Code = "PRCO-"
        For m_I = 1 To 6
            ' Starting outside 65–90 forces at least one draw for each letter.
            m_Text = 100
            Do While m_Text < 65 Or m_Text > 90
                ' Rnd() lies in [0, 1). Assigning 100 × Rnd() to an Integer rounds it, giving
                ' 0–100, and only 65–90 (ASCII A–Z) leave the loop, about one draw in four.
                ' Example: 0.724 → 72.4 → 72 → "H".
                m_Text = 100 * Rnd()
            Loop
            m_Text_Code = m_Text_Code & Chr(m_Text)
        Next m_I

        ZALDETEC_Print_Code = m_Text_Code

    End Function

    Public Shared ZALDETEC_RDO_Mat(1, 1) As Object
    Public Shared ZALDETEC_RDO_Mat_Para(1, 8) As Object
    Public Shared ZALDETEC_RDO_Text(2, 10) As Object   ' Indices brauchen nur übernommen zu werden, da die leeren Zeilen und gelöschten Zeilen nicht druckORT relevant sind.
    Public Shared ZALDETEC_AUE(1, 9) As Object          ' Werte für den Ausnutzungsgrad
    Public Shared ZALDETEC_VA_Text(2, 10) As Object   ' Indices brauchen nur übernommen zu werden, da die leeren Zeilen und gelöschten Zeilen nicht druckORT relevant sind.
    Public Shared ZALDETEC_VA_VD(1, 1) As Object       ' Daten Verformung und Druck
    Public Shared ZALDETEC_VA_Para_Phase(1) As Double
    Public Shared ZALDETEC_VA_Para_Master(1) As Double
    Public Shared ZALDETEC_VA_Para_Erm(1) As Double
    Public Shared ZALDETEC_VA_Para_ZugF(1, 1) As Double
    ''' <summary>
    ''' Five slots, like RStO_KAufbau.
    ''' </summary>
    Public Shared ZALDETEC_RStO_KAufbau(4) As Object
    Public Shared ZALDETEC_RStO_BZahl(12) As Object
    ''' <summary>
    ''' 2 × 5 elements, one row fewer than RStO_EDTA.
    ''' </summary>
    Public Shared ZALDETEC_RStO_EDTA(1, 4) As Object
    Public Shared ZALDETEC_BZahl(1, 11) As Object

    Public Shared ZALDETEC_RStO_MinDicke(14) As Object
    ''' <summary>
    ''' Same 3 × 11 shape as ZALDETEC_RDO_Text and ZALDETEC_VA_Text.
    ''' </summary>
    Public Shared ZALDETEC_RStO_Text(2, 10) As Object

End Class
