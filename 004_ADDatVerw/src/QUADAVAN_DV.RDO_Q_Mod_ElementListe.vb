Option Strict Off
Option Explicit On

Imports AD_0.Mod_0
Imports AD_0.Func_2
Partial Public Class QUADAVAN_DV
	
	''' <summary>
	''' Row 0, column 0 gives the count, and rows 1..count supply column 5 first, then columns 1 to
	''' 4. The first cell is the running number i, not a stored value.
	''' </summary>
	Public Shared Sub RDO_A_Q_Mod_ElementListe_speichern(ByVal temp_Name As String, ByVal temp_ElNrZuord(,) As Integer)
		
		Dim Pos_RT As Integer
		Dim datei_string As String
		
		Dim i As Integer
		Dim val_string As String
		Dim Zeile As Integer
		
		
		Dim Schreib_Datei_String(1) As String
		
		' Seven header lines plus one per element; index 0 stays unused.
		ReDim Schreib_Datei_String(7 + temp_ElNrZuord(0, 0))
		Schreib_Datei_String(1) = "####################################################################" & vbCrLf
		Schreib_Datei_String(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbCrLf
		Schreib_Datei_String(3) = "####################################################################" & vbCrLf
		Schreib_Datei_String(4) = "Anzahl Elemente: " & CStr(temp_ElNrZuord(0, 0)) & vbCrLf
		Schreib_Datei_String(5) = "####################################################################" & vbCrLf
		Schreib_Datei_String(6) = "|El.-Nr.   |Sub.S.-Nr.| Kn.-Nr.1 | Kn.-Nr.2 | Kn.-Nr.3 | Kn.-Nr.4 | " & vbCrLf
		Schreib_Datei_String(7) = "####################################################################" & vbCrLf
		
		Zeile = 7
		
		For i = 1 To temp_ElNrZuord(0, 0)
			
			Zeile = Zeile + 1
			
			Schreib_Datei_String(Zeile) = "|"
			' Inserting after the first of ten spaces and cutting to 10 gives a cell with one
			' leading blank. For example, i = 12 gives " 12" followed by seven blanks. Text longer
			' than nine characters is cut off.
			val_string = ("          ").Insert(1, CStr(i))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(i, 5))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(i, 1))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(i, 2))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(i, 3))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(i, 4))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|" & vbCrLf
			
		Next 
		
		datei_string = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\"
		Pos_RT = FreeFile()
		' OpenMode.Output replaces an existing file.
		FileOpen(Pos_RT, datei_string & temp_Name & "." & "SPE", OpenMode.Output)
		
		For i = 1 To Zeile
			Print(Pos_RT, Schreib_Datei_String(i))
		Next 
		
		
		FileClose((Pos_RT))
		
	End Sub
	
	
	Public Shared Sub RDO_Q_Mod_ElementListe_einlesen(ByVal temp_Name As String, ByRef temp_ElNrZuord(,) As Integer, ByRef temp_error As Integer)
		
		Dim Lese_Zeile As Long
		Dim ZeilenString(1) As String
		Dim ZeilenLaenge As Long
		Dim Datei_String As String
		
		Datei_String = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "." & "SPE"
		temp_error = 0
		
		OpenFileFI((Datei_String), ZeilenLaenge, ZeilenString, temp_error)
		
		If temp_error > 0 Then Exit Sub
		
		Dim anz_Ele As Long
		' "Anzahl Elemente: " is 17 characters, so the count begins in column 18.
		anz_Ele = CLng(Mid(ZeilenString(4), 18, 10))
		
		ReDim temp_ElNrZuord(anz_Ele, 5)
		temp_ElNrZuord(0, 0) = anz_Ele
		
		Lese_Zeile = 7
		
		Dim i As Double
		Dim Wert_int As Integer
		
		' The cells start at columns 2, 13, 24, 35, 46 and 57. Each is read for 9 characters from
		' one past its leading blank. The running number in the first cell is skipped, and column
		' 5 is filled from the second cell, matching the writer's order.
		For i = 1 To anz_Ele
			
			Lese_Zeile = Lese_Zeile + 1
			
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 14, 9))
			temp_ElNrZuord(i, 5) = Wert_int
			
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 25, 9))
			temp_ElNrZuord(i, 1) = Wert_int
			
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 36, 9))
			temp_ElNrZuord(i, 2) = Wert_int
			
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 47, 9))
			temp_ElNrZuord(i, 3) = Wert_int
			
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 58, 9))
			temp_ElNrZuord(i, 4) = Wert_int
			
		Next 
		
	End Sub
End Class
