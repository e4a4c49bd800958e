Option Strict Off
Option Explicit On

Imports AD_0.Mod_0
Imports AD_0.Func_2
Partial Public Class QUADAVAN_DV
	
	''' <summary>
	''' Needs temp_Q_AF with indices 0 to 3; index 0 is written last. Each string ends in vbCrLf
	''' itself because Print adds no line break. Index 0 of the line array is unused, and an
	''' existing file is overwritten.
	''' </summary>
	Public Shared Sub RDO_A_Q_AF_speichern(ByVal temp_Name As String, ByVal temp_Q_AF() As Integer)
		
		Dim Pos_RT As Integer
		Dim datei_string As String
		
		Dim Schreib_Datei_String(1) As String
		
		ReDim Schreib_Datei_String(9)
		Schreib_Datei_String(1) = "####################################################################" & vbCrLf
		Schreib_Datei_String(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbCrLf
		Schreib_Datei_String(3) = "####################################################################" & vbCrLf
		Schreib_Datei_String(4) = "Anpassungsfaktoren" & vbCrLf
		Schreib_Datei_String(5) = "ADS: " & CStr(temp_Q_AF(1)) & vbCrLf
		Schreib_Datei_String(6) = "ABS: " & CStr(temp_Q_AF(2)) & vbCrLf
		Schreib_Datei_String(7) = "ATS: " & CStr(temp_Q_AF(3)) & vbCrLf
		Schreib_Datei_String(8) = "maßg. Beanspr.: " & CStr(temp_Q_AF(0)) & vbCrLf
		Schreib_Datei_String(9) = "####################################################################" & vbCrLf
		
		datei_string = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\"
		Pos_RT = FreeFile()
		FileOpen(Pos_RT, datei_string & temp_Name & "_AF." & "SPE", OpenMode.Output)
		
		Dim i As Integer
		For i = 1 To 9
			Print(Pos_RT, Schreib_Datei_String(i))
		Next 
		
		
		FileClose((Pos_RT))
		
	End Sub
	
	
	Public Shared Sub RDO_A_Q_AF_einlesen(ByVal temp_Name As String, ByRef temp_Q_AF() As Integer, ByRef temp_error As Integer)
		
		Dim ZeilenString(1) As String
		Dim ZeilenLaenge As Long
		Dim Datei_String As String
		
		Datei_String = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_AF" & "." & "SPE"
		temp_error = 0
		
		OpenFileFI((Datei_String), ZeilenLaenge, ZeilenString, temp_error)
		
		If temp_error > 0 Then Exit Sub
		
		' The labels "ADS: ", "ABS: " and "ATS: " are 5 characters, so their values start at
		' column 6. "maßg. Beanspr.: " is 16 characters, so the last value starts at column 17.
		' Only two characters are read there, so that value must have at most two digits.
		' temp_Q_AF must already hold indices 0 to 3.
		temp_Q_AF(1) = CInt(Mid(ZeilenString(5), 6, 10))
		temp_Q_AF(2) = CInt(Mid(ZeilenString(6), 6, 10))
		temp_Q_AF(3) = CInt(Mid(ZeilenString(7), 6, 10))
		temp_Q_AF(0) = CInt(Mid(ZeilenString(8), 17, 2))
		
	End Sub
End Class
