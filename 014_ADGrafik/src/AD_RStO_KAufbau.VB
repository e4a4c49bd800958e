Public Class AD_RStO_KAufbau

    Public Shared Sub AD_RStO_KAufbau_gen(ByVal temp_Bauweise As Integer, temp_wKS As Integer, temp_BLK As Integer, temp_MinDicke_FSO As Integer, ByRef RStO_Aufbau As Object(,))

        Select Case temp_Bauweise
            Case 1

                Select Case temp_wKS
                    Case 1
                        Call RStO_SDicke_Asphalt_T1_Z1(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 2
                        Call RStO_SDicke_Asphalt_T1_Z21(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 3
                        Call RStO_SDicke_Asphalt_T1_Z3(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 4
                        Call RStO_SDicke_Asphalt_T1_Z4(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                End Select
            Case 2

                Select Case temp_wKS
                    Case 1
                        Call RStO_SDicke_Beton_T2_Z11(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 2
                        Call RStO_SDicke_Beton_T2_Z2(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 3
                        Call RStO_SDicke_Beton_T2_Z32(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 4
                        Call RStO_SDicke_Beton_T2_Z4(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                End Select
            Case 3

                Select Case temp_wKS
                    Case 1
                        Call RStO_SDicke_Pflaster_T3_Z1(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 2
                        Call RStO_SDicke_Pflaster_T3_Z2(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 3
                        Call RStO_SDicke_Pflaster_T3_Z4(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                    Case 4

                        Call RStO_SDicke_Pflaster_T3_Z7(temp_BLK, temp_MinDicke_FSO, 1, RStO_Aufbau)
                End Select
            Case 4

                Select Case temp_wKS
                    Case 1
                        Call RStO_SDicke_Asphalt_T1_Z1(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 2
                        Call RStO_SDicke_Asphalt_T1_Z21(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 3
                        Call RStO_SDicke_Asphalt_T1_Z22(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                    Case 4
                        Call RStO_SDicke_Asphalt_T1_Z23(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                    Case 5
                        Call RStO_SDicke_Asphalt_T1_Z3(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 6
                        Call RStO_SDicke_Asphalt_T1_Z4(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 7
                        Call RStO_SDicke_Asphalt_T1_Z5(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                End Select

            Case 5

                Select Case temp_wKS
                    Case 1
                        Call RStO_SDicke_Beton_T2_Z11(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 2
                        Call RStO_SDicke_Beton_T2_Z12(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                    Case 3
                        Call RStO_SDicke_Beton_T2_Z13(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                    Case 4
                        Call RStO_SDicke_Beton_T2_Z2(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 5
                        Call RStO_SDicke_Beton_T2_Z31(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                    Case 6
                        Call RStO_SDicke_Beton_T2_Z32(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 7
                        Call RStO_SDicke_Beton_T2_Z4(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                End Select
            Case 6

                Select Case temp_wKS
                    Case 1
                        Call RStO_SDicke_Pflaster_T3_Z1(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)

                    Case 2
                        Call RStO_SDicke_Pflaster_T3_Z2(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 3
                        Call RStO_SDicke_Pflaster_T3_Z3(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                    Case 4
                        Call RStO_SDicke_Pflaster_T3_Z4(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                    Case 5
                        Call RStO_SDicke_Pflaster_T3_Z5(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)

                    Case 6
                        Call RStO_SDicke_Pflaster_T3_Z6(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)

                    Case 7
                        Call RStO_SDicke_Pflaster_T3_Z7(temp_BLK, temp_MinDicke_FSO, 0, RStO_Aufbau)
                End Select
            Case 7

                Select Case temp_wKS
                    Case 1
                        Call RStO_SDicke_vollgO_T4_Z1(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)

                    Case 2
                        Call RStO_SDicke_vollgO_T4_Z2(temp_BLK, temp_MinDicke_FSO, RStO_Aufbau)
                End Select
        End Select
    End Sub
    Public Shared Sub RStO_SDicke_Asphalt_T1_Z1(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer

        '1.1

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 220
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 180
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 4
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 120
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 5
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 160
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 6
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 7
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

        End Select
        If temp_BLK < 5 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 5
            Else
                temp_C = 4

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            temp_C = 3

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                RStO_Aufbau(temp_C, 7) = 120
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                RStO_Aufbau(temp_C, 7) = 120

            End If

        End If

        If temp_BLK >= 5 Then
            If temp_Abfrage_F = 0 Then

                temp_C = 4
            Else
                temp_C = 3

            End If

            ReDim RStO_Aufbau(temp_C, 7)
            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            temp_C = 2

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)

                If temp_BLK = 7 Then

                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If

            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 7 Then

                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If

            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Asphalt_T1_Z21(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer

        '1.15

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 80
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

        End Select

        If temp_BLK < 4 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 6
            Else
                temp_C = 5

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next
            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "HGT"
            RStO_Aufbau(4, 3) = "HGT"
            RStO_Aufbau(4, 4) = 150
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)

            temp_C = 4

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                RStO_Aufbau(temp_C, 7) = 120
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                RStO_Aufbau(temp_C, 7) = 120

            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Asphalt_T1_Z22(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        '1.2

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 180
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 4
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 5
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 120
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 6
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 7
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"
        End Select

        If temp_BLK < 5 Then

            temp_C = 6
            ReDim RStO_Aufbau(6, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "VFG"
            RStO_Aufbau(4, 3) = "HGT"
            RStO_Aufbau(4, 4) = 150
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "FuM"
            RStO_Aufbau(5, 3) = "ToB"
            RStO_Aufbau(5, 4) = temp_minDicke_FSO - RStO_Aufbau(4, 5)
            RStO_Aufbau(5, 5) = RStO_Aufbau(4, 5) + RStO_Aufbau(5, 4)
            RStO_Aufbau(5, 7) = 0

            RStO_Aufbau(6, 1) = 6
            RStO_Aufbau(6, 2) = "Boden"
            RStO_Aufbau(6, 3) = "Boden"
            RStO_Aufbau(6, 7) = 45
        End If
        If temp_BLK >= 5 Then

            temp_C = 5

            ReDim RStO_Aufbau(5, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)

            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "VFG"
            RStO_Aufbau(3, 3) = "HGT"
            RStO_Aufbau(3, 4) = 150
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "FuM"
            RStO_Aufbau(4, 3) = "ToB"
            RStO_Aufbau(4, 4) = temp_minDicke_FSO - RStO_Aufbau(3, 5)
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)
            RStO_Aufbau(4, 7) = 0

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "Boden"
            RStO_Aufbau(5, 3) = "Boden"
            RStO_Aufbau(5, 7) = 45

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C
    End Sub

    Public Shared Sub RStO_SDicke_Asphalt_T1_Z23(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        '1.2

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        Select Case temp_BLK
            Case 1

                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 180
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 4
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 5
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 120
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 6
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 7
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"
        End Select

        If temp_BLK < 5 Then

            temp_C = 6
            ReDim RStO_Aufbau(6, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)

            Next

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "VFG"
            RStO_Aufbau(4, 3) = "HGT"
            RStO_Aufbau(4, 4) = 200
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "FuM"
            RStO_Aufbau(5, 3) = "ToB"
            RStO_Aufbau(5, 4) = temp_minDicke_FSO - RStO_Aufbau(4, 5)
            RStO_Aufbau(5, 5) = RStO_Aufbau(4, 5) + RStO_Aufbau(5, 4)
            RStO_Aufbau(5, 7) = 0

            RStO_Aufbau(6, 1) = 6
            RStO_Aufbau(6, 2) = "Boden"
            RStO_Aufbau(6, 3) = "Boden"
            RStO_Aufbau(6, 7) = 45
        End If
        If temp_BLK >= 5 Then

            temp_C = 5

            ReDim RStO_Aufbau(5, 7)
            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)

            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "VFG"
            RStO_Aufbau(3, 3) = "HGT"
            RStO_Aufbau(3, 4) = 150
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "FuM"
            RStO_Aufbau(4, 3) = "ToB"
            RStO_Aufbau(4, 4) = temp_minDicke_FSO - RStO_Aufbau(3, 5)
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)
            RStO_Aufbau(4, 7) = 0

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "Boden"
            RStO_Aufbau(5, 3) = "Boden"
            RStO_Aufbau(5, 7) = 45
        End If
        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C
    End Sub

    Public Shared Sub RStO_SDicke_Asphalt_T1_Z3(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '1.3

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 180
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 4
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 5
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 120
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 6
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 7
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

        End Select

        If temp_BLK < 5 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 6
            Else
                temp_C = 5

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next
            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "STS"
            RStO_Aufbau(4, 3) = "ToB"
            RStO_Aufbau(4, 4) = 150
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)

            RStO_Aufbau(4, 7) = 150

            temp_C = 4

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                RStO_Aufbau(temp_C, 7) = 120
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                RStO_Aufbau(temp_C, 7) = 120

            End If

        End If

        If temp_BLK >= 5 Then
            If temp_Abfrage_F = 0 Then

                temp_C = 5
            Else
                temp_C = 4

            End If

            ReDim RStO_Aufbau(temp_C, 7)
            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "STS"
            RStO_Aufbau(3, 3) = "ToB"
            RStO_Aufbau(3, 4) = 150
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)
            If temp_BLK = 7 Then
                RStO_Aufbau(3, 7) = 120
            Else
                RStO_Aufbau(3, 7) = 150
            End If

            temp_C = 3

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120
                End If
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 7 Then

                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If

            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Asphalt_T1_Z4(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        '1.4
        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 180
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 4
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 5
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 120
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 6
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 7
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"
        End Select

        If temp_BLK < 5 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 6
            Else
                temp_C = 5

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "KTS"
            RStO_Aufbau(4, 3) = "ToB"
            RStO_Aufbau(4, 4) = 200
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)

            RStO_Aufbau(4, 7) = 150

            temp_C = 4
            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                RStO_Aufbau(temp_C, 7) = 120
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            RStO_Aufbau(temp_C, 7) = 45

        End If

        If temp_BLK >= 5 Then
            If temp_Abfrage_F = 0 Then

                temp_C = 5
            Else
                temp_C = 4

            End If

            ReDim RStO_Aufbau(temp_C, 7)
            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "KTS"
            RStO_Aufbau(3, 3) = "ToB"
            RStO_Aufbau(3, 4) = 200
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)
            If temp_BLK = 7 Then
                RStO_Aufbau(3, 7) = 120
            Else
                RStO_Aufbau(3, 7) = 150
            End If

            temp_C = 3

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = 5
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 7 Then

                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If

            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub
    Public Shared Sub RStO_SDicke_Asphalt_T1_Z5(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 180
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 140
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 4
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 5
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 120
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 6
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 7
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"
        End Select

        If temp_BLK < 5 Then

            temp_C = 6

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "STS"
            RStO_Aufbau(4, 3) = "ToB"
            RStO_Aufbau(4, 4) = 300
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)

            RStO_Aufbau(4, 7) = 150

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "FSS"
            RStO_Aufbau(5, 3) = "FSS"
            RStO_Aufbau(5, 4) = temp_minDicke_FSO - RStO_Aufbau(4, 5)
            RStO_Aufbau(5, 5) = RStO_Aufbau(4, 5) + RStO_Aufbau(5, 4)
            RStO_Aufbau(5, 7) = 0

            RStO_Aufbau(6, 1) = 6
            RStO_Aufbau(6, 2) = "Boden"
            RStO_Aufbau(6, 3) = "Boden"
            RStO_Aufbau(6, 7) = 45

        End If
        If temp_BLK >= 5 Then

            temp_C = 5

            ReDim RStO_Aufbau(temp_C, 7)
            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "STS"
            RStO_Aufbau(3, 3) = "ToB"
            RStO_Aufbau(3, 4) = 300
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)
            If temp_BLK = 7 Then
                RStO_Aufbau(3, 7) = 120
            Else
                RStO_Aufbau(3, 7) = 150
            End If

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "FSS"
            RStO_Aufbau(4, 3) = "FSS"
            RStO_Aufbau(4, 4) = temp_minDicke_FSO - RStO_Aufbau(3, 5)
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)
            If temp_BLK = 7 Then
                RStO_Aufbau(4, 7) = 0
            Else
                RStO_Aufbau(4, 7) = 0
            End If

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "Boden"
            RStO_Aufbau(5, 3) = "Boden"
            RStO_Aufbau(5, 7) = 45
        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C
    End Sub
    Public Shared Sub RStO_SDicke_Beton_T2_Z11(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        Dim temp_Zeilen As Integer
        '2.1

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 270 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 2
                RStO_Planum(1, 1) = 260 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 3
                RStO_Planum(1, 1) = 250 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 4
                RStO_Planum(1, 1) = 240 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 5
                RStO_Planum(1, 1) = 230 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
        End Select

        If temp_BLK < 6 Then

            If temp_Abfrage_F = 0 Then
                temp_Zeilen = 4
            Else
                temp_Zeilen = 4

            End If

            ReDim RStO_Aufbau(temp_Zeilen, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            temp_C = 2

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                RStO_Aufbau(temp_C, 7) = 120
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                RStO_Aufbau(temp_C, 7) = 120

            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_Zeilen = 0
        End If

        RStO_Aufbau(0, 0) = temp_Zeilen

    End Sub

    Public Shared Sub RStO_SDicke_Beton_T2_Z12(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '1.15

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 270 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 2
                RStO_Planum(1, 1) = 260 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 3
                RStO_Planum(1, 1) = 250 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 4
                RStO_Planum(1, 1) = 240 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 5
                RStO_Planum(1, 1) = 230 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
        End Select

        If temp_BLK < 6 Then

            temp_C = 4

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "VFG"
            RStO_Aufbau(3, 3) = "FSS"
            RStO_Aufbau(3, 4) = temp_minDicke_FSO - RStO_Aufbau(2, 5)
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)
            RStO_Aufbau(3, 7) = 0

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "Boden"
            RStO_Aufbau(4, 3) = "Boden"
            RStO_Aufbau(4, 7) = 45

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub
    Public Shared Sub RStO_SDicke_Beton_T2_Z13(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '2.1

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 270 : RStO_Planum(1, 2) = 250
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 2
                RStO_Planum(1, 1) = 260 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 3
                RStO_Planum(1, 1) = 250 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 4
                RStO_Planum(1, 1) = 240 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 5
                RStO_Planum(1, 1) = 230 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 6
                RStO_Planum(1, 1) = 200 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 7
                RStO_Planum(1, 1) = 200 : RStO_Planum(1, 2) = 150
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
        End Select
        temp_C = 4
        ReDim RStO_Aufbau(temp_C, 7)
        For k = 1 To 2
            RStO_Aufbau(k, 1) = k
            RStO_Aufbau(k, 2) = RStO_Planum(2, k)
            RStO_Aufbau(k, 3) = RStO_Planum(2, k)
            RStO_Aufbau(k, 4) = RStO_Planum(1, k)
            RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
        Next

        RStO_Aufbau(3, 1) = 3
        RStO_Aufbau(3, 2) = "VFG"
        RStO_Aufbau(3, 3) = "FSS"
        RStO_Aufbau(3, 4) = temp_minDicke_FSO - RStO_Aufbau(2, 5)
        RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)
        RStO_Aufbau(3, 7) = 0

        RStO_Aufbau(4, 1) = 4
        RStO_Aufbau(4, 2) = "Boden"
        RStO_Aufbau(4, 3) = "Boden"
        RStO_Aufbau(4, 7) = 45

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Beton_T2_Z2(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '2.15

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 260 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ATS"
            Case 2
                RStO_Planum(1, 1) = 250 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ATS"
            Case 3

                RStO_Planum(1, 1) = 240 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ATS"
            Case 4
                RStO_Planum(1, 1) = 230 : RStO_Planum(1, 2) = 100
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ATS"
            Case 5
                RStO_Planum(1, 1) = 220 : RStO_Planum(1, 2) = 80
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ATS"
        End Select

        If temp_BLK < 6 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 4
            Else
                temp_C = 3

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            temp_C = 2

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                RStO_Aufbau(temp_C, 7) = 120
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then
                RStO_Aufbau(temp_C, 7) = 45

            Else
                RStO_Aufbau(temp_C, 7) = 120

            End If
        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C
    End Sub

    Public Shared Sub RStO_SDicke_Beton_T2_Z31(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '2.3

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 290 : RStO_Planum(1, 2) = 300
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 2
                RStO_Planum(1, 1) = 280 : RStO_Planum(1, 2) = 300
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 3
                RStO_Planum(1, 1) = 270 : RStO_Planum(1, 2) = 300
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 4
                RStO_Planum(1, 1) = 260 : RStO_Planum(1, 2) = 300
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 5
                RStO_Planum(1, 1) = 240 : RStO_Planum(1, 2) = 300
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
        End Select

        If temp_BLK < 6 Then

            temp_C = 4

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
                If k = 2 Then
                    RStO_Aufbau(k, 7) = 150

                End If

            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "FuM"
            RStO_Aufbau(3, 3) = "FSS"
            RStO_Aufbau(3, 4) = temp_minDicke_FSO - RStO_Aufbau(2, 5)
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)
            RStO_Aufbau(3, 7) = 0

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "Boden"
            RStO_Aufbau(4, 3) = "Boden"
            RStO_Aufbau(4, 7) = 45
        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C
    End Sub

    Public Shared Sub RStO_SDicke_Beton_T2_Z32(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '2.32

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 290 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 2
                RStO_Planum(1, 1) = 280 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 3
                RStO_Planum(1, 1) = 270 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 4
                RStO_Planum(1, 1) = 260 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
            Case 5
                RStO_Planum(1, 1) = 240 : RStO_Planum(1, 2) = 200
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "ToB"
        End Select

        If temp_BLK < 6 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 4
            Else
                temp_C = 3

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
                If k = 2 Then
                    RStO_Aufbau(k, 7) = 150

                End If

            Next

            temp_C = 2

            If temp_Abfrage_F = 0 Then

                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                RStO_Aufbau(temp_C, 7) = 120
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then
                RStO_Aufbau(temp_C, 7) = 45

            Else
                RStO_Aufbau(temp_C, 7) = 120

            End If
        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub
    Public Shared Sub RStO_SDicke_Beton_T2_Z4(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '2.4

        Select Case temp_BLK

            Case 6
                RStO_Planum(1, 1) = 210
                RStO_Planum(2, 1) = "BTD"
            Case 7
                RStO_Planum(1, 1) = 210
                RStO_Planum(2, 1) = "BTD"

        End Select

        If temp_BLK >= 6 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 3
            Else
                temp_C = 2

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 1
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            temp_C = 1
            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                If temp_BLK = 6 Then
                    RStO_Aufbau(temp_C, 7) = 120

                End If
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100

                End If

            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 6 Then
                    RStO_Aufbau(temp_C, 7) = 120

                End If
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100

                End If
            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Pflaster_T3_Z1(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '3.1

        Select Case temp_BLK

            Case 4
                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 5

                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 6

                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 7

                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
        End Select

        If temp_BLK > 3 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 5
            Else
                temp_C = 4

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "STS"
            RStO_Aufbau(3, 3) = "ToB"
            Select Case temp_BLK
                Case 4
                    RStO_Aufbau(3, 4) = 250
                    RStO_Aufbau(3, 7) = 180
                Case 5
                    RStO_Aufbau(3, 4) = 250
                    RStO_Aufbau(3, 7) = 150
                Case 6

                    RStO_Aufbau(3, 4) = 200
                    RStO_Aufbau(3, 7) = 150
                Case 7

                    RStO_Aufbau(3, 4) = 150
                    RStO_Aufbau(3, 7) = 120
            End Select

            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)

            temp_C = 3

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120
                End If
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If
            End If

        End If
        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Pflaster_T3_Z2(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '3.11

        Select Case temp_BLK

            Case 5

                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 6

                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 7

                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"

        End Select

        If temp_BLK > 4 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 5
            Else
                temp_C = 4

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "KTS"
            RStO_Aufbau(3, 3) = "ToB"
            Select Case temp_BLK
                Case 5
                    RStO_Aufbau(3, 4) = 300
                    RStO_Aufbau(3, 7) = 150
                Case 6

                    RStO_Aufbau(3, 4) = 250
                    RStO_Aufbau(3, 7) = 150
                Case 7

                    RStO_Aufbau(3, 4) = 200
                    RStO_Aufbau(3, 7) = 120
            End Select
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)

            temp_C = 3
            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)

                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120
                End If
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 7 Then

                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If

            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Pflaster_T3_Z3(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '3.3

        Select Case temp_BLK

            Case 4
                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 5
                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 6
                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"
            Case 7
                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB"

        End Select

        If temp_BLK > 3 Then
            temp_C = 5

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "STS"
            RStO_Aufbau(3, 3) = "ToB"
            Select Case temp_BLK
                Case 4
                    RStO_Aufbau(3, 4) = 300
                    RStO_Aufbau(3, 7) = 180
                Case 5
                    RStO_Aufbau(3, 4) = 300
                    RStO_Aufbau(3, 7) = 150
                Case 6

                    RStO_Aufbau(3, 4) = 300
                    RStO_Aufbau(3, 7) = 150
                Case 7

                    RStO_Aufbau(3, 4) = 250
                    RStO_Aufbau(3, 7) = 120
            End Select
            RStO_Aufbau(3, 5) = RStO_Aufbau(2, 5) + RStO_Aufbau(3, 4)

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "FuM"
            RStO_Aufbau(4, 3) = "FSS"
            RStO_Aufbau(4, 4) = temp_minDicke_FSO - RStO_Aufbau(3, 5)
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)
            RStO_Aufbau(4, 7) = 0

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "Boden"
            RStO_Aufbau(5, 3) = "Boden"
            RStO_Aufbau(5, 7) = 45

        End If
        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Pflaster_T3_Z4(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '3.4

        Select Case temp_BLK

            Case 4

                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 140

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 5

                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 140

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 6

                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 120

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 7

                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 100

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
        End Select

        If temp_BLK > 3 Then

            If temp_Abfrage_F = 0 Then

                temp_C = 5
            Else
                temp_C = 4

            End If

            ReDim RStO_Aufbau(temp_C, 7)
            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                If k = 3 Then
                    RStO_Aufbau(k, 2) = "wdA"
                Else
                    RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                End If
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            temp_C = 3

            If temp_Abfrage_F = 0 Then
                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120
                End If
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"
            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 7 Then

                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If
            End If

        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C
    End Sub

    Public Shared Sub RStO_SDicke_Pflaster_T3_Z5(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '3.5

        Select Case temp_BLK

            Case 4

                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 100

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 5
                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 100

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 6
                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 80

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 7
                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 80

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
        End Select

        If temp_BLK > 3 Then
            temp_C = 6

            ReDim RStO_Aufbau(temp_C, 7)
            For k = 1 To 3

                RStO_Aufbau(k, 1) = k
                If k = 3 Then
                    RStO_Aufbau(k, 2) = "wdA"
                Else
                    RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                End If
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "STS"
            RStO_Aufbau(4, 3) = "ToB"

            RStO_Aufbau(4, 4) = 150
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)
            If temp_BLK = 7 Then
                RStO_Aufbau(4, 7) = 120
            Else
                RStO_Aufbau(4, 7) = 150
            End If

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "FSS"
            RStO_Aufbau(5, 3) = "FSS"
            RStO_Aufbau(5, 4) = temp_minDicke_FSO - RStO_Aufbau(4, 5)
            RStO_Aufbau(5, 5) = RStO_Aufbau(4, 5) + RStO_Aufbau(5, 4)

            If temp_BLK = 7 Then
                RStO_Aufbau(5, 7) = 100
            Else
                RStO_Aufbau(5, 7) = 120
            End If

            RStO_Aufbau(6, 1) = 6
            RStO_Aufbau(6, 2) = "Boden"
            RStO_Aufbau(6, 3) = "Boden"
            RStO_Aufbau(6, 7) = 45

        End If
        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_Pflaster_T3_Z6(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '3.6

        Select Case temp_BLK
            Case 4
                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 100

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 5
                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 100

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 6
                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 80

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
            Case 7
                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 80

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "ATS"
        End Select

        If temp_BLK > 3 Then
            temp_C = 6

            ReDim RStO_Aufbau(temp_C, 7)
            For k = 1 To 3

                RStO_Aufbau(k, 1) = k
                If k = 3 Then
                    RStO_Aufbau(k, 2) = "wdA"
                Else
                    RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                End If
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "KTS"
            RStO_Aufbau(4, 3) = "ToB"

            RStO_Aufbau(4, 4) = 200
            RStO_Aufbau(4, 5) = RStO_Aufbau(3, 5) + RStO_Aufbau(4, 4)
            If temp_BLK = 7 Then
                RStO_Aufbau(4, 7) = 120
            Else
                RStO_Aufbau(4, 7) = 150
            End If

            RStO_Aufbau(5, 1) = 5
            RStO_Aufbau(5, 2) = "FSS"
            RStO_Aufbau(5, 3) = "FSS"
            RStO_Aufbau(5, 4) = temp_minDicke_FSO - RStO_Aufbau(4, 5)
            RStO_Aufbau(5, 5) = RStO_Aufbau(4, 5) + RStO_Aufbau(5, 4)
            If temp_BLK = 7 Then
                RStO_Aufbau(5, 7) = 100
            Else
                RStO_Aufbau(5, 7) = 120
            End If

            RStO_Aufbau(6, 1) = 6
            RStO_Aufbau(6, 2) = "Boden"
            RStO_Aufbau(6, 3) = "Boden"
            RStO_Aufbau(6, 7) = 45

        End If
        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C
    End Sub

    Public Shared Sub RStO_SDicke_Pflaster_T3_Z7(temp_BLK As Integer, temp_minDicke_FSO As Double, temp_Abfrage_F As Integer, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '3.7

        Select Case temp_BLK

            Case 4

                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 200

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "DBT"
            Case 5

                RStO_Planum(1, 1) = 100 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 200

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "DBT"
            Case 6

                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 150

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "DBT"
            Case 7
                RStO_Planum(1, 1) = 80 : RStO_Planum(1, 2) = 40 : RStO_Planum(1, 3) = 150

                RStO_Planum(2, 1) = "PFD" : RStO_Planum(2, 2) = "PFB" : RStO_Planum(2, 3) = "DBT"
        End Select

        If temp_BLK > 3 Then

            If temp_Abfrage_F = 0 Then
                temp_C = 5
            Else
                temp_C = 4

            End If

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            temp_C = 3

            If temp_Abfrage_F = 0 Then

                temp_C = temp_C + 1
                RStO_Aufbau(temp_C, 1) = temp_C
                RStO_Aufbau(temp_C, 2) = "FSS"
                RStO_Aufbau(temp_C, 3) = "FSS"
                RStO_Aufbau(temp_C, 4) = temp_minDicke_FSO - RStO_Aufbau(temp_C - 1, 5)
                RStO_Aufbau(temp_C, 5) = RStO_Aufbau(temp_C - 1, 5) + RStO_Aufbau(temp_C, 4)
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120
                End If
            End If

            temp_C = temp_C + 1
            RStO_Aufbau(temp_C, 1) = temp_C
            RStO_Aufbau(temp_C, 2) = "Boden"
            RStO_Aufbau(temp_C, 3) = "Boden"

            If temp_Abfrage_F = 0 Then

                RStO_Aufbau(temp_C, 7) = 45

            Else
                If temp_BLK = 7 Then
                    RStO_Aufbau(temp_C, 7) = 100
                Else
                    RStO_Aufbau(temp_C, 7) = 120

                End If
            End If

        End If
        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_vollgO_T4_Z1(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '4.1

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 340
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 2
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 300
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 3
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 80 : RStO_Planum(1, 3) = 260
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 4
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 260
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"

            Case 5
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 60 : RStO_Planum(1, 3) = 240
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ABS" : RStO_Planum(2, 3) = "ATS"
            Case 6
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 260
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"

            Case 7
                RStO_Planum(1, 1) = 40 : RStO_Planum(1, 2) = 220
                RStO_Planum(2, 1) = "ADS" : RStO_Planum(2, 2) = "ATS"
        End Select

        If temp_BLK < 6 Then

            temp_C = 4

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 3
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(4, 1) = 4
            RStO_Aufbau(4, 2) = "Boden"
            RStO_Aufbau(4, 3) = "Boden"
            RStO_Aufbau(4, 7) = 45

        End If
        If temp_BLK >= 6 Then

            temp_C = 3

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "Boden"
            RStO_Aufbau(3, 3) = "Boden"

            RStO_Aufbau(3, 7) = 45
        End If

        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

    Public Shared Sub RStO_SDicke_vollgO_T4_Z2(temp_BLK As Integer, temp_minDicke_FSO As Double, ByRef RStO_Aufbau As Object(,))

        Dim RStO_Planum(2, 3)
        Dim temp_C As Integer
        '4.1

        Select Case temp_BLK

            Case 1
                RStO_Planum(1, 1) = 270 : RStO_Planum(1, 2) = 250
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 2
                RStO_Planum(1, 1) = 260 : RStO_Planum(1, 2) = 250
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"
            Case 3
                RStO_Planum(1, 1) = 250 : RStO_Planum(1, 2) = 230
                RStO_Planum(2, 1) = "BTD" : RStO_Planum(2, 2) = "HGT"

        End Select

        If temp_BLK < 4 Then

            temp_C = 3

            ReDim RStO_Aufbau(temp_C, 7)

            For k = 1 To 2
                RStO_Aufbau(k, 1) = k
                RStO_Aufbau(k, 2) = RStO_Planum(2, k)
                RStO_Aufbau(k, 3) = RStO_Planum(2, k)
                RStO_Aufbau(k, 4) = RStO_Planum(1, k)
                RStO_Aufbau(k, 5) = RStO_Aufbau(k - 1, 5) + RStO_Aufbau(k, 4)
            Next

            RStO_Aufbau(3, 1) = 3
            RStO_Aufbau(3, 2) = "Boden"
            RStO_Aufbau(3, 3) = "Boden"
            RStO_Aufbau(3, 7) = 45

        End If
        If RStO_Planum(1, 1) = 0 Then

            ReDim RStO_Aufbau(1, 7)
            RStO_Aufbau(1, 4) = 0
            temp_C = 0
        End If

        RStO_Aufbau(0, 0) = temp_C

    End Sub

End Class
