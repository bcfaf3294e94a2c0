Option Strict Off
Option Explicit On

Module PRIDEVIO_Database
	
	''' <summary>
	''' Root folder that every record path is built from; records written by InsertDiveRecord and
	''' Ins_New sit in a subfolder named after the serial number.
	''' </summary>
	Public dbPath As String
	''' <summary>
	''' Index file with one CRLF-terminated line per dive; the insert routines append to it, Del
	''' rewrites it and ReadIndex parses it.
	''' </summary>
	Public dbIndexFName As String
	''' <summary>
	''' Set by ReadIndex: True when the index file read back non-empty, False otherwise.
	''' </summary>
	Public IndexLoaded As Boolean
	
	
	Public Structure PridevioIndex
		Dim SerialNumber As String
		Dim DiveDate As String
		Dim index As Short
	End Structure
	
	''' <summary>
	''' Performs exactly the same steps as InsertDiveRecord.
	''' </summary>
	Public Sub Ins_New(ByRef sn As String, ByRef d As String, ByRef index As Short, ByRef dd() As String)
		Dim rowdata, title, ss As String
		Dim i As Short
		' DoesIndexExists tests the record file, not the index, so an index line is added only
		' when no non-empty record exists yet; rewriting an existing dive keeps a single index
		' line.
		If DoesIndexExists(sn, d, index) Then
		Else
			'Add to index file
			ss = fRead(dbIndexFName)
			' Appends by reading the whole index and writing it back with the new line on the end.
			StringToFile(dbIndexFName, ss & sn & vbTab & d & vbTab & index & vbCrLf)
		End If
		
		' MkDir raises an error when the folder already exists; the handler jumps to def_prob, so
		' the record is written either way.
		On Error GoTo def_prob
		MkDir(dbPath & "\" & sn)
def_prob: 
		
		title = dbPath & "\" & sn & "\" & sn & "_" & d & "_" & index & "_" & ".pridevio"
		' Every dd slot is written with a trailing tab, empty ones included, so field positions
		' stay fixed: field k of the file is dd(k - 3).
		rowdata = sn & vbTab & d & vbTab & index & vbTab
		For i = 0 To UBound(dd)
			rowdata = rowdata & dd(i) & vbTab
		Next i
		StringToFile(title, rowdata)
		
	End Sub
	
	
	Public Sub InsertDiveRecord(ByRef sn As String, ByRef d As String, ByRef index As Short, ByRef dd() As String)
		Dim rowdata, title, ss As String
		Dim i As Short
		If DoesIndexExists(sn, d, index) Then
		Else
			'Add to index file
			ss = fRead(dbIndexFName)
			StringToFile(dbIndexFName, ss & sn & vbTab & d & vbTab & index & vbCrLf)
		End If
		
		On Error GoTo def_prob
		MkDir(dbPath & "\" & sn)
def_prob: 
		
		' Dive files live under dbPath\sn and are named sn_d_index_.pridevio, the same path Del,
		' SelectDiveRecord and DoesIndexExists build, so all four must change together.
		title = dbPath & "\" & sn & "\" & sn & "_" & d & "_" & index & "_" & ".pridevio"
		rowdata = sn & vbTab & d & vbTab & index & vbTab
		For i = 0 To UBound(dd)
			rowdata = rowdata & dd(i) & vbTab
		Next i
		StringToFile(title, rowdata)
		
	End Sub
	
	''' <summary>
	''' Writes straight into dbPath with no serial-number subfolder and leaves the index untouched,
	''' so Del, SelectDiveRecord and DoesIndexExists, which look in dbPath\sn, do not find these
	''' files.
	''' </summary>
	Public Sub Ins_From_LogHeaderFile(ByRef sn As String, ByRef d As String, ByRef index As Short, ByRef dd() As String)
		Dim rowdata, title As String
		Dim i As Short
		
		On Error GoTo def_prob
		MkDir(dbPath)
def_prob: 
		
		title = dbPath & "\" & sn & "_" & d & "_" & index & "_" & ".pridevio"
		rowdata = sn & vbTab & d & vbTab & index & vbTab
		For i = 0 To UBound(dd)
			rowdata = rowdata & dd(i) & vbTab
		Next i
		StringToFile(title, rowdata)
		
	End Sub
	
	''' <summary>
	''' Deletes the record file, then rebuilds the index, dropping every line whose serial, date and
	''' index all match.
	''' </summary>
	Public Sub Del(ByRef sn As String, ByRef d As String, ByRef index As Short)
		Dim title As String
		title = dbPath & "\" & sn & "\" & sn & "_" & d & "_" & index & "_" & ".pridevio"
		fDel(title)
		Dim u() As PridevioIndex = ReadIndex()
		' ReadIndex returns Nothing for an empty index; with an empty array UBound is -1, the loop
		' is skipped and the index is rewritten empty.
		If u Is Nothing Then u = New PridevioIndex() {}
		Dim i As Integer
		
		Dim s As String = ""
		For i = 0 To UBound(u)
			If (u(i).SerialNumber = sn) And (u(i).DiveDate = d) And (u(i).index = index) Then
			Else
				s = s & u(i).SerialNumber & vbTab & u(i).DiveDate & vbTab & u(i).index & vbCrLf
			End If
		Next i
		
		fDel(dbIndexFName)
		StringToFile(dbIndexFName, s)
		
	End Sub
	
	Public Function ReadIndex() As PridevioIndex()
		Dim ss As String
		Dim u() As PridevioIndex
		Dim ss_1() As String
		Dim r As Short
		ss = fRead(dbIndexFName)
		If ss <> "" Then
			ss_1 = Split(ss, vbCrLf)
			' Each line ends in CRLF, so Split leaves an empty last element that is skipped: two
			' lines give three elements and a table of two entries.
			ReDim UDI_Vars.PridevioIndexTable(UBound(ss_1) - 1)
			For r = 0 To UBound(ss_1) - 1
				Dim ss_2() As String
				ss_2 = Split(ss_1(r), vbTab)
				UDI_Vars.PridevioIndexTable(r).SerialNumber = ss_2(0)
				UDI_Vars.PridevioIndexTable(r).DiveDate = ss_2(1)
				' With Option Strict Off, the index text is converted to Short implicitly.
				UDI_Vars.PridevioIndexTable(r).index = ss_2(2)
			Next r
			
			
			Dim i As Integer
			' The shared table keeps the parsed rows; u receives copies of the structures.
			ReDim u(UBound(UDI_Vars.PridevioIndexTable))
			For i = 0 To UBound(UDI_Vars.PridevioIndexTable)
				u(i) = UDI_Vars.PridevioIndexTable(i)
			Next i
			ReadIndex = u
			IndexLoaded = True
		Else
			IndexLoaded = False
		End If
		
	End Function
	
	Public Function SelectDiveRecord(ByRef sn As String, ByRef d As String, ByRef index As Short) As String()
		Dim ss As String
		Dim title As String
		Dim s() As String
		
		title = dbPath & "\" & sn & "\" & sn & "_" & d & "_" & index & "_" & ".pridevio"
		ss = fRead(title)
		s = Split(ss, vbTab)
		
		SelectDiveRecord = s
		
	End Function
	
	Public Function DoesIndexExists(ByRef sn As String, ByRef d As String, ByRef index As Short) As Boolean
		Dim title As String
		
		title = dbPath & "\" & sn & "\" & sn & "_" & d & "_" & index & "_" & ".pridevio"
		Dim ss As String
		ss = fRead(title)
		' A record counts as present only when its file reads back non-empty.
		If ss = "" Then
			DoesIndexExists = False
		Else
			DoesIndexExists = True
		End If
	End Function
	
	
	''' <summary>
	''' Pads to two characters: 7 gives "07", 12 gives "12"; any value below 10, negatives included,
	''' gets a "0" prefix.
	''' </summary>
	Public Function Set2Digits(ByRef num As Short) As String
		If num < 10 Then
			Set2Digits = "0" & num
		Else
			Set2Digits = num
		End If
		
		
	End Function
	
	''' <summary>
	''' Formats header bytes as "b4/b3/b2 - b5:b6 - b1", each zero-padded; bytes 4,12,3,7,45,9 in
	''' those slots give "04/12/03 - 07:45 - 09".
	''' </summary>
	Public Function CreateDiveNameFromNewHeader(ByVal header() As Byte)
		Dim YYYY As Object = header(0)
		Dim MM As Object = header(1)
		Dim DD As Object = header(2)
		Dim hh As Object = header(3)
		Dim mm_1 As Object = header(4)
		Dim T1 As Object = header(5)
		Dim T2 As Object = header(6)
		Dim T3 As Object = header(7)
		Dim MMs_1, DDs, hhs, mms As String
		If mm_1 < 10 Then
			mms = "0" & mm_1
		Else
			mms = mm_1
		End If
		If hh < 10 Then
			hhs = "0" & hh
		Else
			hhs = hh
		End If
		If DD < 10 Then
			DDs = "0" & DD
		Else
			DDs = DD
		End If
		Dim T1S As String
		If T1 < 10 Then
			T1S = "0" & T1
		Else
			T1S = T1
		End If
		Dim T2S As String
		If T2 < 10 Then
			T2S = "0" & T2
		Else
			T2S = T2
		End If
		If MM < 10 Then
			MMs_1 = "0" & MM
		Else
			MMs_1 = MM
		End If
		Return mms & "/" & hhs & "/" & DDs & " - " & T1S & ":" & T2S & " - " & MMs_1
	End Function
	
	
	Public Sub Save_Dive()
		Dim sn, d As String
		Dim index As Short
		
		
		Dim dd(1300) As String
		sn = Log_SN_str
		' Builds day, month, year, hour, minute with two digits each; the loaders read day, month
		' and year back with Mid at positions 1, 3 and 5.
		d = Set2Digits(Log_Date) & Set2Digits(Log_Month) & Set2Digits(Log_Year) & Set2Digits(Log_hour) & Set2Digits(Log_Minute)
		index = Log_Dive_number
		dd(0) = Log_hour
		dd(1) = Log_Minute
		dd(2) = CShort(Log_Dmax_pre)
		dd(3) = Log_SIT
		dd(4) = Log_F0_in
		dd(5) = CShort(Log_OTU_in)
		dd(6) = CShort(Log_CNS_in)
		dd(7) = Log_Fo2
		dd(8) = Log_Alpha
		dd(9) = Log_Eta
		dd(10) = Log_Model
		Dim i As Short
		' Nine start pressures go into dd(11..19), which become file fields 14..22.
		For i = 11 To 11 + 8
			dd(i) = Log_Start_Pn(i - 11)
		Next i
		dd(20) = Log_Dive_Time
		dd(21) = Log_Depth_sampling
		dd(22) = Log_Dmax
		dd(23) = Log_Time2Fly
		dd(24) = CShort(Log_CNS_out)
		dd(25) = Log_Total_SIT
		dd(26) = Log_F0_out
		dd(27) = Log_F0_X
		For i = 28 To 28 + 8
			dd(i) = Log_End_Pn(i - 28)
		Next i
		' A 30-minute dive sampled every 20 s gives 1800 / 20 = 90 points.
		Log_Depth_No_points = (Log_Dive_Time * 60) / Log_Depth_sampling
		
		' The inclusive bound writes points + 1 samples, e.g. dd(37..127) for 90 points, each
		' scaled by 256 into a Short; 37 + points must stay within the 1300-slot bound of dd.
		For i = 37 To 37 + Log_Depth_No_points
			dd(i) = CShort(Log_Depth(i - 37) * 256)
			
			
		Next i
		
		InsertDiveRecord(sn, d, index, dd)
		
		
		
	End Sub
	
	''' <summary>
	''' Writes a simulator dive as one record in Save_Dive's layout, which Load_From_Stream_PC
	''' reads back. The profile is stored as positive depths, as the replay plots Log_Depth.
	''' </summary>
	Public Sub Save_Dive_From_LogHeaderFile(ByVal header As DiveSimFilesSystem.LogHeaderFile)
		' Follows Save_Dive's order; the loaders read nine values from each Pn array, so positions
		' line up only when Pn_Start and Pn_End hold nine each.
		Dim values As New ArrayList(New Object() {header.Hour, header.Minute, header.Dmax_pre, header.SIT, header.f0_in, header.OUT_in, header.CNS_in, header.Fo2, header.Alpha, header.Eta, header.Conserv_level})
		values.AddRange(header.Pn_Start)
		values.AddRange(New Object() {header.Dive_timer, header.Depth_sampling, header.Dmax, header.Time2Fly, header.CNS_out, header.OUT_out, header.f0_out, header.f0_X})
		values.AddRange(header.Pn_End)
		For Each depth As Double In header.Depths
			' Depths are negated before they are written.
			values.Add(-depth)
		Next
		Dim dd(values.Count - 1) As String
		Dim i As Short
		For i = 0 To values.Count - 1
			' Str writes a decimal point whatever the culture, as Val reads it.
			dd(i) = Trim(Str(values(i)))
		Next i
		' Uses the same day-month-year-hour-minute key as Save_Dive, with Dive_Counter as the
		' index.
		Ins_From_LogHeaderFile(header.SN, Set2Digits(header.Date) & Set2Digits(header.Month) & Set2Digits(header.Year) & Set2Digits(header.Hour) & Set2Digits(header.Minute), header.Dive_Counter, dd)
	End Sub
	
	Public Sub Load_From_Stream_PC(ByRef file_stream As String)
		
		Dim i As Short
		' Any exception, such as a record with fewer fields than expected, is swallowed, and the
		' Log_* globals keep whatever was assigned before the failing field.
		Try
			
			Dim ss() As String = Split(file_stream, vbTab)
			
			
			' File fields sit three positions after the matching dd slot, because serial, date and
			' index come first.
			Log_Dive_number = Val(ss(2))
			Log_Year = Val(Mid(d, 5, 2))
			Log_Month = Val(Mid(d, 3, 2))
			Log_Date = Val(Mid(d, 1, 2))
			Log_hour = Val(ss(3))
			Log_Minute = Val(ss(4))
			Log_Dmax_pre = Val(ss(5))
			Log_SIT = Val(ss(6))
			Log_F0_in = Val(ss(7))
			Log_OTU_in = Val(ss(8))
			Log_CNS_in = Val(ss(9))
			Log_Fo2 = Val(ss(10))
			Log_Alpha = Val(ss(11))
			Log_Eta = Val(ss(12))
			Log_Model = Val(ss(13))
			For i = 0 To 8
				Log_Start_Pn(i) = Val(ss(i + 14))
				' The Pnd arrays hold the stored values divided by 256.
				Log_Start_Pnd(i) = Log_Start_Pn(i) / 256
			Next i
			Log_Dive_Time = Val(ss(23))
			Log_Depth_sampling = Val(ss(24))
			Log_Dmax = Val(ss(25))
			Log_Time2Fly = Val(ss(26))
			Log_CNS_out = Val(ss(27))
			Log_Total_SIT = Val(ss(28))
			Log_F0_out = Val(ss(29))
			Log_F0_X = Val(ss(30))
			For i = 0 To 8
				Log_End_Pn(i) = Val(ss(i + 31))
				Log_End_Pnd(i) = Log_End_Pn(i) / 256
			Next i
			Log_Depth_No_points = (Log_Dive_Time * 60) / Log_Depth_sampling
			' Depths are taken as stored, without the /256 used in the UDI loader; slots points
			' and points + 1 are set to zero.
			For i = 0 To Log_Depth_No_points + 1
				If i < Log_Depth_No_points Then
					Log_Depth(i) = Val(ss(40 + i))
				Else : Log_Depth(i) = 0.0#
				End If
			Next i
			
			
		Catch ex As Exception
			
		End Try
	End Sub
	
	Public Sub Load_From_Stream_UDI(ByRef file_stream As String)
		
		Dim i As Short
		Try
			
			Dim ss() As String = Split(file_stream, vbTab)
			
			
			Log_Dive_number = Val(ss(2))
			Log_Year = Val(Mid(d, 5, 2))
			Log_Month = Val(Mid(d, 3, 2))
			Log_Date = Val(Mid(d, 1, 2))
			Log_hour = Val(ss(3))
			Log_Minute = Val(ss(4))
			Log_Dmax_pre = Val(ss(5))
			Log_SIT = Val(ss(6))
			Log_F0_in = Val(ss(7))
			Log_OTU_in = Val(ss(8))
			Log_CNS_in = Val(ss(9))
			Log_Fo2 = Val(ss(10))
			Log_Alpha = Val(ss(11))
			Log_Eta = Val(ss(12))
			Log_Model = Val(ss(13))
			For i = 0 To 8
				Log_Start_Pn(i) = Val(ss(i + 14))
				Log_Start_Pnd(i) = Log_Start_Pn(i) / 256
			Next i
			Log_Dive_Time = Val(ss(23))
			Log_Depth_sampling = Val(ss(24))
			Log_Dmax = Val(ss(25))
			Log_Time2Fly = Val(ss(26))
			Log_CNS_out = Val(ss(27))
			Log_Total_SIT = Val(ss(28))
			Log_F0_out = Val(ss(29))
			Log_F0_X = Val(ss(30))
			For i = 0 To 8
				Log_End_Pn(i) = Val(ss(i + 31))
				Log_End_Pnd(i) = Log_End_Pn(i) / 256
			Next i
			Log_Depth_No_points = (Log_Dive_Time * 60) / Log_Depth_sampling
			' Reads points + 1 samples, matching Save_Dive's inclusive loop, and divides by 256 to
			' undo its scaling; only slot points + 1 is set to zero.
			For i = 0 To Log_Depth_No_points + 1
				If i < Log_Depth_No_points + 1 Then
					Log_Depth(i) = Val(ss(40 + i)) / 256
				Else : Log_Depth(i) = 0.0#
				End If
			Next i
			
			
		Catch ex As Exception
			
		End Try
	End Sub
	
	''' <summary>
	''' Opens the port, sends HeaderCmd followed by the erase command, then closes the port.
	''' </summary>
	Public Sub Erase_External_Flash_cmd()
		OpenPort()
		SendChar_FT(HeaderCmd)
		SendChar_FT(Erase_LogMEM_cmd) 'erase external flash
		ClosePort()
	End Sub
End Module
