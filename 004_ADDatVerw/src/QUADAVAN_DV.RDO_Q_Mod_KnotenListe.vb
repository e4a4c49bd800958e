' Writes and reads the node table of a named model as RDO\<name>\<name>.SPK. It uses the same
' fixed-width cell layout as the element list, with four 10-character cells per row, the first
' being the running number. Besides the count, the header carries a width value kept in (0,1). The
' reader also accepts a file in which that width line is missing.
Option Strict Off
Option Explicit On

Imports AD_0.Mod_0
Imports AD_0.Func_2
Partial Public Class QUADAVAN_DV
	
	''' <summary>
	''' Needs the count in (0,0) and the width in (0,1); rows 1..count give columns 1 to 3. Eight
	''' header lines precede the data, so the text array is sized 8 + count.
	''' </summary>
	Public Shared Sub RDO_A_Q_Mod_KnotenListe_speichern(ByVal temp_Name As String, ByVal temp_KoordKn(,) As Integer)
		
		Dim Pos_RT As Integer
		Dim datei_string As String
		
		Dim i As Integer
		Dim val_string As String
		Dim Zeile As Integer
		
		
		Dim Schreib_Datei_String(1) As String
		
		ReDim Schreib_Datei_String(8 + temp_KoordKn(0, 0))
		Schreib_Datei_String(1) = "####################################################################" & vbCrLf
		Schreib_Datei_String(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbCrLf
		Schreib_Datei_String(3) = "####################################################################" & vbCrLf
		Schreib_Datei_String(4) = "Anzahl Knoten: " & CStr(temp_KoordKn(0, 0)) & vbCrLf
		Schreib_Datei_String(5) = "Elementbreite [mm]: " & CStr(temp_KoordKn(0, 1)) & vbCrLf
		Schreib_Datei_String(6) = "####################################################################" & vbCrLf
		Schreib_Datei_String(7) = "|Kn.-Nr.   |Koord. x  |Koord. z  |SubS-Nr   |" & vbCrLf
		Schreib_Datei_String(8) = "####################################################################" & vbCrLf
		
		Zeile = 8
		
		For i = 1 To temp_KoordKn(0, 0)
			
			Zeile = Zeile + 1
			
			Schreib_Datei_String(Zeile) = "|"
			val_string = ("          ").Insert(1, CStr(i))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_KoordKn(i, 1))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_KoordKn(i, 2))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|"
			
			val_string = ("          ").Insert(1, Str2ValStr_Komma(CStr(temp_KoordKn(i, 3))))
			Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & Mid(val_string, 1, 10) & "|" & vbCrLf
			
		Next 
		
		datei_string = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\"
		Pos_RT = FreeFile()
		FileOpen(Pos_RT, datei_string & temp_Name & "." & "SPK", OpenMode.Output)
		
		For i = 1 To Zeile
			Print(Pos_RT, Schreib_Datei_String(i))
		Next 
		
		
		FileClose((Pos_RT))
		
	End Sub
	
	
	Public Shared Sub RDO_Q_Mod_KnotenListe_einlesen(ByVal temp_Name As String, ByRef temp_KoordKn(,) As Integer, ByRef temp_error As Integer)
		
		Dim Lese_Zeile As Long
		Dim ZeilenString(1) As String
		Dim ZeilenLaenge As Long
		Dim Datei_String As String
		
		Datei_String = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "." & "SPK"
		temp_error = 0
		
		OpenFileFI((Datei_String), ZeilenLaenge, ZeilenString, temp_error)
		
		If temp_error > 0 Then Exit Sub
		
		Dim anz_kn As Long
		' "Anzahl Knoten: " is 15 characters, so the count starts in column 16.
		anz_kn = CLng(Mid(ZeilenString(4), 16, 10))
		
		ReDim temp_KoordKn(anz_kn, 3)
		temp_KoordKn(0, 0) = anz_kn
		
		If Mid(ZeilenString(5), 1, 1) = "#" Then
			
			Lese_Zeile = 7
			
		Else
			
			Dim q_Breite As Integer
			q_Breite = CInt(Mid(ZeilenString(5), 21, 10))
			temp_KoordKn(0, 1) = q_Breite
			
			Lese_Zeile = 8
			
		End If
		
		Dim i As Double
		Dim Wert_int As Integer
		
		For i = 1 To anz_kn
			
			Lese_Zeile = Lese_Zeile + 1
			
			' Cells 2 to 4 start at columns 13, 24 and 35. Reading 9 characters from one past each
			' start skips the leading blank the writer adds, and the node number in cell 1 is not
			' read.
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 14, 9))
			temp_KoordKn(i, 1) = Wert_int
			
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 25, 9))
			temp_KoordKn(i, 2) = Wert_int
			
			Wert_int = CInt(Mid(ZeilenString(Lese_Zeile), 36, 9))
			temp_KoordKn(i, 3) = Wert_int
			
		Next 
		
	End Sub
End Class
