Option Strict Off
Option Explicit On

Imports AD_0.Mod_0
Imports AD_0.Func_2
Partial Public Class QUADAVAN_DV
	
	Public Shared Sub RDO_A_Q_QV_einlesen(ByVal temp_Name As String, ByRef temp_RDO_Q_Gen_QV(,) As Object, ByRef temp_error As Integer)
		
		Dim ZeilenString(1) As String
		Dim ZeilenLaenge As Long
		Dim Datei_String As String
		
		Datei_String = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_QV" & "." & "SPE"
		temp_error = 0
		
		OpenFileFI((Datei_String), ZeilenLaenge, ZeilenString, temp_error)
		
		If temp_error > 0 Then Exit Sub
		
		Dim anz_QV As Integer
		anz_QV = CInt(Mid(ZeilenString(5), 17, 10))
		
		' Row 0 needs columns 0 to 4, hence the minimum of 4. For example, 6 entries give columns
		' 0..6 and flag 1, 1 entry gives columns 0..4 and flag 0, and 0 entries leave row 1 empty.
		If anz_QV > 1 Then
			
			ReDim temp_RDO_Q_Gen_QV(1, Math.Max(anz_QV, 4))
			temp_RDO_Q_Gen_QV(1, 0) = 1
			
		Else
			
			ReDim temp_RDO_Q_Gen_QV(1, 4)
			temp_RDO_Q_Gen_QV(1, 0) = 0
			
		End If
		
		temp_RDO_Q_Gen_QV(0, 0) = anz_QV
		temp_RDO_Q_Gen_QV(0, 1) = Mid(ZeilenString(6), 17, 10)
		temp_RDO_Q_Gen_QV(0, 2) = Mid(ZeilenString(7), 17, 10)
		temp_RDO_Q_Gen_QV(0, 3) = Mid(ZeilenString(8), 17, 10)
		
		Dim Wert_dbl As Double
		Wert_dbl = AD_0.Func_2.Str2Val(Mid(ZeilenString(9), 17, 12))
		temp_RDO_Q_Gen_QV(0, 4) = Wert_dbl
		
		
		Dim Zeile As Integer
		Zeile = 11
		
		Dim i As Integer
		For i = 1 To anz_QV
			
			Zeile = Zeile + 1
			
			Wert_dbl = AD_0.Func_2.Str2Val(Mid(ZeilenString(Zeile), 13, 10))
			temp_RDO_Q_Gen_QV(1, i) = Wert_dbl
			
		Next 
		
	End Sub
End Class
