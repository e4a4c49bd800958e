Option Strict Off
Option Explicit On

Imports AD_0.Mod_0
Imports AD_0.Func_2
Partial Public Class QUADAVAN_DV
	''' <summary>
	''' Fills rows 1..n with 11 fields each; column 0 of those rows stays empty. Callers must check
	''' both temp_Error and cell (0,0). A missing file returns with (0,0) = 0 and temp_Error
	''' untouched. An open failure returns the positive code from OpenFileFI. Any run-time error on
	''' the way, such as a non-numeric field, jumps to the handler, sets temp_Error to 1 and leaves
	''' the rows read so far in place.
	''' </summary>
	Public Shared Sub PMS_AusDaten_einlesen(ByVal temp_PMS_Name As String, ByRef temp_PMS_AusDaten(,) As Object, ByRef temp_Error As Integer, ByRef temp_Verf As Integer)
		
		Dim PMS_AusDaten_Zeile As String
		Dim Lese_Zeiger As Long
		Dim PMS_Datei_File As String
		Dim PMS_Datei_Laenge As Long
		Dim PMS_Datei_Zeile(1) As String
		
		
		On Error GoTo PMS_AusDaten_einlesen_Error
		
		Dim Pos_RT_alt As Integer
		Dim Pos_RT As Double
		
		PMS_Datei_File = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\" & temp_PMS_Name & ".PMA"
		
		' A one-row array with count 0 is set up first, so every early exit hands back a valid,
		' empty result.
		ReDim temp_PMS_AusDaten(1, 11)
		temp_PMS_AusDaten(0, 0) = 0
		
		If System.IO.File.Exists(PMS_Datei_File) = False Then Exit Sub
		
		temp_Error = 0
		
		OpenFileFI((PMS_Datei_File), PMS_Datei_Laenge, PMS_Datei_Zeile, temp_Error)
		If temp_Error > 0 Then Exit Sub
		
		Dim anz_ESW As Integer
		anz_ESW = CInt(Mid(PMS_Datei_Zeile(5), 20, 10))
		ReDim temp_PMS_AusDaten(anz_ESW, 11)
		
		temp_PMS_AusDaten(0, 0) = anz_ESW
		temp_Verf = CInt(Mid(PMS_Datei_Zeile(4), 16, 10))
		
		
		Lese_Zeiger = 19
		Dim i As Integer
		For i = 1 To temp_PMS_AusDaten(0, 0)
			
			Lese_Zeiger = Lese_Zeiger + 1
			PMS_AusDaten_Zeile = ""
			
			'Ele_Nr aus Datei lesen
			Pos_RT = 1
			' The scan stops one past the tab. For "12<Tab>5<Tab>...", Pos_RT ends at 4, so
			' Mid(...,1,4-2) gives "12" and Pos_RT_alt = 4 marks the start of the next field. That
			' field then spans Pos_RT - Pos_RT_alt - 1 characters, here 6-4-1 = 1, giving "5".
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 1) = CInt(Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), 1, Pos_RT - 2)))
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			'SubsS_Nr aus Datei lesen
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 2) = CInt(Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1)))
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			'Name aus Datei lesen
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			' Field 3 and field 9 are stored as raw text. Fields 4, 5 and 8 keep the Str2Val
			' result without rounding to Integer.
			temp_PMS_AusDaten(i, 3) = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1)
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			'Wert 1 aus Datei lesen
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 4) = Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1))
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			'Wert 2 aus Datei lesen
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 5) = Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1))
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			'Typ aus Datei lesen
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 6) = CInt(Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1)))
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			'Stat_OZ aus Datei lesen
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 7) = CInt(Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1)))
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			'Kraftxx aus Datei lesen
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 8) = Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1))
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 9) = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1)
			Pos_RT_alt = Pos_RT
			PMS_AusDaten_Zeile = ""
			
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			' Field 10 goes through CInt directly, without Str2Val, so it must be plain integer
			' text.
			temp_PMS_AusDaten(i, 10) = CInt(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1))
			
			' The last field has no closing tab, so up to 10 characters after the tenth tab are
			' taken.
			temp_PMS_AusDaten(i, 11) = CInt(Str2Val(Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 10)))
			
		Next 
		
		Exit Sub
		
PMS_AusDaten_einlesen_Error: 
		
		temp_Error = 1
		
	End Sub
	
	
	''' <summary>
	''' Uses the same file, header and error handling as PMS_AusDaten_einlesen, but each row holds
	''' 52 text fields. Field 1 is the text before the first tab, fields 2 to 51 are each closed by
	''' a tab, and field 52 is up to 15 characters after the last tab. No value is converted, so
	''' every cell comes back as a string.
	''' </summary>
	Public Shared Sub PMS_AusDaten_RDO_Q_einlesen(ByVal temp_PMS_Name As String, ByRef temp_PMS_AusDaten(,) As Object, ByRef temp_Error As Integer, ByRef temp_Verf As Integer)
		
		Dim PMS_AusDaten_Zeile As String
		Dim Lese_Zeiger As Long
		Dim PMS_Datei_File As String
		Dim PMS_Datei_Laenge As Long
		Dim PMS_Datei_Zeile(1) As String
		
		
		On Error GoTo PMS_AusDaten_RDO_Q_einlesen_Error
		
		Dim Pos_RT As Double
		Dim Pos_RT_alt As Integer
		
		PMS_Datei_File = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\" & temp_PMS_Name & ".PMA"
		
		ReDim temp_PMS_AusDaten(1, 52)
		temp_PMS_AusDaten(0, 0) = 0
		
		If System.IO.File.Exists(PMS_Datei_File) = False Then Exit Sub
		
		temp_Error = 0
		
		OpenFileFI((PMS_Datei_File), PMS_Datei_Laenge, PMS_Datei_Zeile, temp_Error)
		If temp_Error > 0 Then Exit Sub
		
		Dim anz_ESW As Integer
		anz_ESW = CInt(Mid(PMS_Datei_Zeile(5), 20, 10))
		ReDim temp_PMS_AusDaten(anz_ESW, 52)
		
		temp_PMS_AusDaten(0, 0) = anz_ESW
		temp_Verf = CInt(Mid(PMS_Datei_Zeile(4), 16, 10))
		
		Dim anz_Spalten As Integer
		anz_Spalten = 52
		
		Lese_Zeiger = 16
		Dim i As Integer
		Dim j As Integer
		For i = 1 To temp_PMS_AusDaten(0, 0)
			
			PMS_AusDaten_Zeile = ""
			Lese_Zeiger = Lese_Zeiger + 1
			
			Pos_RT = 1
			Do Until PMS_AusDaten_Zeile = vbTab
				PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
				Pos_RT = Pos_RT + 1
			Loop 
			temp_PMS_AusDaten(i, 1) = Mid(PMS_Datei_Zeile(Lese_Zeiger), 1, Pos_RT - 2)
			
			' Pos_RT already points past the previous tab, so each pass copies exactly one field
			' into column j.
			For j = 2 To anz_Spalten - 1
				
				Pos_RT_alt = Pos_RT
				PMS_AusDaten_Zeile = ""
				
				Do Until PMS_AusDaten_Zeile = vbTab
					PMS_AusDaten_Zeile = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 1)
					Pos_RT = Pos_RT + 1
				Loop 
				temp_PMS_AusDaten(i, j) = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT_alt, Pos_RT - Pos_RT_alt - 1)
				
			Next 
			
			temp_PMS_AusDaten(i, anz_Spalten) = Mid(PMS_Datei_Zeile(Lese_Zeiger), Pos_RT, 15)
			
		Next 
		
		Exit Sub
		
PMS_AusDaten_RDO_Q_einlesen_Error: 
		
		temp_Error = 1
		
	End Sub
End Class
