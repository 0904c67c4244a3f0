' Keeps the trial-day count, loads primary key or primary index columns into numbered slots of
' shared arrays, and fills a connection group's column-type list, alongside small min/max helpers,
' message-box wrappers and SQL parameter substitution. The key and index loaders share one flow:
' turn a one-part name into a table name, build the full name with get_tabname, check the cache,
' then store columns 1..num in indname(j, ·) with the count in indnum(j). The trial check reads
' two stored start keys, keeps the lexically smaller valid one and rewrites whichever is missing.
' Every failure in it lands on the expired setting.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Collection
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.logging
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports System.Object
Imports System.String
Imports System.DBNull
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.IO
Imports System.Security
Imports System.IO.IsolatedStorage
Partial Module Module1
	''' <summary>
	''' Holds -1 until the first key lookup records which slot the single pk_tabname/pk_dbname cache
	''' pair belongs to.
	''' </summary>
	Private pk_slot As Short = -1
	
	Sub get_trial_days()
		' new trial method - 10/2010
		' checks both registry and temp file - and uses the minumum. If one of them is missing it is
		' written again from the other.
		Dim skey As String
		Dim tempfile As String
		Dim d As String
		Dim stempfiledate As String
		Dim did_mess As Boolean
		Dim tday As Short
		'   read the key And file
		On Error GoTo L1
		d = ""
		tempfile = wintempdir & "crq7172.tmp"
		skey = Get_Registration_Key("Key4", False)
		Dim tdate As String
		' The file copy and the registry copy are each validated separately, so one damaged copy
		' can be rebuilt from the other further down.
		stempfiledate = ModFile.read_file(tempfile, 0, False, True, False, True, True, "")
		'fails if there are no values or icorrect
		If Not check_trial_key(skey, 0) Then
			skey = ""
			did_mess = True
		End If
		If Not check_trial_key(stempfiledate, 0) Then
			stempfiledate = ""
			did_mess = True
		End If
		If Not (skey = "") Then
			d = skey
		End If
		If Not (stempfiledate = "") And d = "" Then
			d = stempfiledate
		End If
		If Not (skey = "") And Not (stempfiledate = "") And Not (skey = stempfiledate) Then
			' min compares strings, so the lexically smaller key is kept when the two copies
			' disagree.
			d = min(skey, stempfiledate)
			If dbug Then
				mod_trace("tdays", skey, stempfiledate, d, "", "", "", "", "")
			End If
		End If
		If d = "" And did_mess Then
			'reg date missing
			GoTo L1
		End If
		If skey = "" Or stempfiledate = "" Then
			'write the reg date or file date
			set_trial_days(0, d)
		End If
		' Builds a six-character value from two characters each at positions 12, 18 and 6 of the
		' key, in that order.
		tdate = Mid(d, 12, 2) & Mid(d, 18, 2) & Mid(d, 6, 2)


		' The key is accepted only if gen_key_date rebuilt from the extracted value reproduces d
		' exactly; any mismatch falls through to L1.
		If d = gen_key_date(tdate, 0) Then
			'today is after start date
			reg_start_date = tdate
			'fixes any years before 2006 to year 2006 since this means they changed the clock back to
			'make it last forever.
			If tdate < 38899 Then tdate = 38899
			' Today's OLE Automation day number minus the start value, plus one; for example,
			' today 40000 and start 39990 give day 11.
			tday = Val(VB6Format(Today.ToOADate, "000000")) - Val(tdate) + 1
			regtdays = tday
			If regtdays < 1 Then
				regtdays = 1
			End If
			Exit Sub
		Else
		End If
L1: 
		'make the trial period expired
		set_trial_days(80, "")
	End Sub
	
	''' <summary>
	''' Slot j indexes the parallel arrays indnum, indname, indunique, index_tabname and
	''' index_dbname, so callers using different slots keep separate cached results.
	''' </summary>
	Public Sub getODBCprimaryindex(ByRef db As AQTDatabase, ByRef j As Short, ByRef creator As String, ByRef Tname As String, ByRef dbname As String, Optional ByRef checkcache As Boolean = False)
		Dim num As Short
		On Error GoTo L1
		Dim dbname1 As String
		dbname1 = ""
		Dim errmsg1 As String
		
		
		errmsg1 = ""
		Dim SQLdbTablePrimaryIndex As Collection
		Dim lname As String
		
		lname = "getODBCprimaryindex"
		'   get the primary index for the given table. searches for the first complete
		'  unique index(es) found. doesn't check for columns that may be NULLABLE
		If dbug Then
			mod_trace(lname, get_dbname(db), CStr(j), creator, Tname, dbname, "", "", "")
		End If
		
		' A call with only one name part puts it in creator; it is moved to Tname so the lookup
		' treats it as the table.
		If Len(Tname) = 0 Then
			Tname = creator
			creator = ""
		End If
		dbname1 = get_tabname(db, creator, Tname, True, dbname, True, False, "")
		
		If checkcache Then
			' A hit needs both the fully built table name and the connection name stored for this
			' same slot.
			If index_tabname(j) = dbname1 And index_dbname(j) = db.Name Then
				If dbug Then
					mod_trace(lname, "PK in cache", "", "", "", "", "", "", "")
				End If
				Exit Sub
			End If
		End If
		' The cache keys are set before the query runs. If the query then fails, the table name
		' is cleared so a later cached call asks again.
		indnum(j) = 0
		index_tabname(j) = dbname1
		index_dbname(j) = db.Name

		If Len(index_tabname(j)) = 0 Then
			indnum(j) = 0
			Exit Sub
		End If
		' UseSQLPrimaryKey selects between the driver's primary-key call and its primary-index
		' call; both fill the same indname columns.
		If db.UseSQLPrimaryKey Then
			SQLdbTablePrimaryIndex = db.dbobj.GetPrimaryKey(dbname, creator, Tname, errmsg1)
		Else
			SQLdbTablePrimaryIndex = db.dbobj.GetPrimaryIndex(dbname, creator, Tname, errmsg1)
		End If
		
		If Not (errmsg1 = "") Then
			err_msg_simple(lname, errmsg1, "")
			index_tabname(j) = ""
			GoTo L0
		End If
		

		
		' Columns are stored from position 1, and indnum(j) ends as the count, so 0 means no key
		' was found.
		num = 0
		Dim primaryKey As aqtdbinterface.aqtdb_PrimaryKey
		Dim primaryIndex As aqtdbinterface.aqtdb_PrimaryIndex
		If db.UseSQLPrimaryKey Then
			For Each primaryKey In SQLdbTablePrimaryIndex
				num = num + 1
				indname(j, num) = primaryKey.IndColName
			Next primaryKey
		Else
			For Each primaryIndex In SQLdbTablePrimaryIndex
				num = num + 1
				indname(j, num) = primaryIndex.IndColName
			Next primaryIndex
		End If
		indnum(j) = num
		indunique(j) = True
		
L0: 
		If dbug Then
			mod_trace(lname, index_tabname(j), "Num=" & num, "Cols=" & indname(j, 1) & " " & indname(j, 2) & " " & indname(j, 3), "", "", "", "", "")
		End If
		Exit Sub
L1: 
		err_msg_simple(lname, Err.Description, "")
		' Clearing the table name makes the next cached call for this slot miss and query again.
		index_tabname(j) = ""
		GoTo L0
	End Sub


	Public Sub getODBCprimarykey(ByRef db As AQTDatabase, ByRef j As Short, ByRef creator As String, ByRef Tname As String, ByRef dbname As String, Optional ByRef checkcache As Boolean = False)
		On Error GoTo L1
		Dim dbname1 As String
		Dim num As Short
		Dim SQLdbTablePrimaryKey As Collection ' of dbODBCPrimaryKey
		Dim lname As String

		num = 0
		lname = "getODBCprimarykey"
		'   get the primary key for the given table.
		If dbug Then
			mod_trace(lname, get_dbname(db), CStr(j), creator, Tname, dbname, "", "", "")
		End If
		If Len(Tname) = 0 Then
			Tname = creator
			creator = ""
		End If
		dbname1 = get_tabname(db, creator, Tname, True, dbname, True, False, "")
		
		If checkcache Then
			' This cache is one pair shared by every slot, so a hit also needs the same slot j.
			If pk_tabname = dbname1 And pk_dbname = db.Name And pk_slot = j Then
				Exit Sub
			End If
		End If
		indnum(j) = 0
		pk_tabname = dbname1
		pk_dbname = db.Name
		pk_slot = j
		
		
		If Len(pk_tabname) = 0 Then
			indnum(j) = 0
			Exit Sub
		End If
		SQLdbTablePrimaryKey = db.dbobj.GetPrimaryKey(dbname, creator, Tname, errmsg)
		Dim pkIndex As aqtdbinterface.aqtdb_PrimaryKey
		For Each pkIndex In SQLdbTablePrimaryKey
			num += 1
			With pkIndex
				indname(j, num) = .IndColName
				pkname(j) = .PKName
				' Each stored column name gets "-" and indkeyname(j) appended after the key name
				' is recorded.
				indname(j, num) = indname(j, num) & "-" & indkeyname(j)
			End With
		Next pkIndex
		indnum(j) = num
		indunique(j) = True
L0: 
		If dbug Then
			mod_trace(lname, pk_tabname, "Num=" & num, "Cols=" & indname(j, 1) & " " & indname(j, 2) & " " & indname(j, 3), "", "", "", "", "")
		End If
		Exit Sub
L1: 
		err_msg_simple(lname, Err.Description, "")
		GoTo L0
	End Sub

	Public Sub getODBC_Coltypes(ByRef db As AQTDatabase)
		On Error GoTo L0
		Dim typename As String
		Dim ftn As String
		Dim colType As ODBC_ColType
		Dim pg_group As AQTDBGroup
		Dim funcname As String
		funcname = "getODBCcoltypes"
		pg_group = db.db_group
		typename = Space(255)
		If dbug Then
			mod_trace(funcname, get_dbname(db), "", "", "", "", "", "", "")
		End If
		' The group's list is cleared first, so the types from this connection replace any earlier
		' ones rather than adding to them.
		pg_group.ODBC_ColTypes.Clear()
		Dim db_type As aqtdbinterface.aqtdb_Type
		Dim db_types As Collection
		db_types = db.dbobj.GetTypes(errmsg)
		
		Dim typeparms As String
		
		For Each db_type In db_types
			colType = New ODBC_ColType
			colType.from_cfg = False
			typename = db_type.TypeName
			' The stored name is upper-cased, cleaned to at most 200 characters and stripped of
			' "%D".
			ftn = clean_text3(UCase(typename), 200, False)
			ftn = VB.Replace(ftn, "%D", "")
			colType.Name = ftn
			colType.two_length_fields = False
			'set name for table creation:
			If db.aqt_type <> "W" Then
				ftn = removeinbrak(ftn)
			End If
			colType.disp_name = clean_text3(ftn, 200, False)
			
			colType.dtype = db_type.DataType
			colType.literal_prefix = db_type.LiteralPrefix
			typeparms = db_type.TypeParms
			If typeparms = "" Then
				colType.has_scale = False
				colType.has_length = False
			Else
				' TypeParms is matched case-insensitively: "precision,scale" sets both flags,
				' while "max length" sets only has_length.
				colType.has_scale = InStr(1, typeparms, "scale", CompareMethod.Text) > 0
				colType.has_length = InStr(1, typeparms, "length", CompareMethod.Text) > 0 Or InStr(1, typeparms, "precision", CompareMethod.Text) > 0
			End If
			pg_group.ODBC_ColTypes.Add(colType)
		Next db_type
		If dbug Then
			Dim found As String
			found = ""
			Dim tname As ODBC_ColType
			For Each tname In pg_group.ODBC_ColTypes
				found = found & tname.ToString & ";" & vbCrLf
			Next tname
			mod_trace("GetColTypes", "Num=" & pg_group.ODBC_ColTypes.Count, "Types=" & found, "", "", "", "", "", "")
		End If
		Exit Sub
' An error here leaves the list holding whatever types were added before it.
L0: 
		err_msg_simple(funcname, Err.Description, "")
	End Sub

	'Opens the correct webpage in the user's browser
	Public Sub go_home(ByRef itype As String)
		Dim url, appVersion As String
		Dim regkey As String
		Dim ex As Exception
		Dim i As Integer
		' Major, minor and build are joined with no separator, so 1, 2 and 3 give "123".
		appVersion = My.Application.Info.Version.Major & My.Application.Info.Version.Minor & My.Application.Info.Version.Build
		If dbug Then
			mod_trace("go_home", "", "", "", "", "", "", "", "")
		End If
		If itype = "H" Then
			url = "www.vendor.example" 'home page.
		ElseIf itype = "F" Then 
			url = "https://www.vendor.example/support.html#forum"
		ElseIf itype = "R" Or itype = "U" Then 
			regkey = Get_Setting(REGISTER, "id3", "", False, False)
			If regkey = "" Then
				regkey = Today.ToString("yyyyMMdd-") & CInt(DateAndTime.Timer)
				Save_Registration_Key("id3", regkey)
			End If
			' Pressing Cancel on the license prompt ends the whole application rather than
			' returning.
			If itype = "R" Then
				If MsgBox("AQT will now contact the Zalvitra website to show you the details of license purchasing procedure", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Ok Then
					url = "https://www.vendor-updates.example/cgi-bin/trialover.pl?&" & regkey & "&" & regtdays & "&" & _
						reg_start_date & "&" & appVersion
				Else
					End
				End If
			ElseIf Not opt.EnableCheckForUpdates.value Then 
				Return
			Else
				url = "https://www.vendor-updates.example/cgi-bin/checkupd.pl?&" & appVersion & "&" & regkey & "&" & _
					encrypt_name(regname) & "&" & reghash & "&" & reg_start_date
			End If
		ElseIf itype = "D" Then 
			url = "https://www.vendor.example/download.html"
		ElseIf itype = "W" Then 
			url = "https://www.vendor.example/features/whatsnew.html"
		ElseIf itype = "A" Then 
			url = GetActivationURL(True)
		ElseIf itype = "P" Then 
			url = "https://www.vendor.example/purchase.html"
		Else
			url = "mailto:comment@vendor.example"
		End If
		Try
			Process.Start(url)
		Catch ex
			' Display an error message.
			If i <= SQL_MAX_OWNER_NAME_LEN Then
				MsgBox("Couldn't start browser")
			End If
		End Try
	End Sub
	
	
	
	'-----------------------------------------------------------
	Function minL(ByRef a As Integer, ByRef B As Integer) As Integer
		' Each value goes through CStr and Val before comparing; on a tie the second argument is
		' returned.
		If Val(CStr(a)) < Val(CStr(B)) Then
			
			minL = Val(CStr(a))
		Else
			minL = Val(CStr(B))
		End If
		
	End Function
	
	Function minS(ByRef a As Single, ByRef B As Single) As Integer
		If Val(CStr(a)) < Val(CStr(B)) Then
			
			minS = Val(CStr(a))
		Else
			minS = Val(CStr(B))
		End If
		
	End Function
	
	Function min(ByRef a As String, ByRef b As String) As String
		
		Try
			' The strings are compared as text, not as numbers; if the comparison throws, the
			' first argument is returned.
			If a < b Then
				min = a
			Else
				min = b
			End If
		Catch e As Exception
			min = a
		End Try
		
	End Function
	Function minI(ByRef a As Short, ByRef B As Short) As Short
		If Val(CStr(a)) < Val(CStr(B)) Then
			
			minI = Val(CStr(a))
		Else
			minI = Val(CStr(B))
		End If
		
	End Function
	
	Function maxl(ByRef a As Integer, ByRef B As Integer) As Integer
		If Val(CStr(a)) > Val(CStr(B)) Then
			
			maxl = Val(CStr(a))
		Else
			maxl = Val(CStr(B))
		End If
		
	End Function
	
	Function maxS(ByRef a As Single, ByRef B As Single) As Integer
		If Val(CStr(a)) > Val(CStr(B)) Then
			
			
			maxS = Val(CStr(a))
		Else
			maxS = Val(CStr(B))
		End If
		
	End Function
	Function maxI(ByRef a As Short, ByRef B As Short) As Short
		If Val(CStr(a)) > Val(CStr(B)) Then
			
			maxI = Val(CStr(a))
		Else
			maxI = Val(CStr(B))
		End If
		
	End Function
	Sub msg_box(ByRef mess As String, ByRef frm As System.Windows.Forms.Form, Optional ByRef title As String = "", Optional ByRef dowrap As Boolean = True, Optional ByRef savefileflag As Boolean = False, Optional ByRef simplestyle As Boolean = False, Optional ByRef showmsglen As Boolean = False, Optional ByRef xg As Xceed.Grid.GridControl = Nothing, Optional ByRef showsendsql As Boolean = False, Optional ByRef db As AQTDatabase = Nothing, Optional ByRef show_mono As Boolean = False, Optional ByRef min_width As Short = 0, Optional ByRef cannot_copy_text As Boolean = False, Optional ByVal show_xml As Boolean = False, Optional ByVal filename As String = "", Optional ByVal viewhex As Boolean = False)
		
		Dim i As Short
		
		
		' Bare LF becomes CRLF, and the CR CR this makes from an existing CRLF is then collapsed:
		' "a" CR LF "b" becomes "a" CR CR LF "b" and then "a" CR LF "b" again.
		mess = VB.Replace(mess, vbLf, vbCrLf)
		mess = VB.Replace(mess, vbCr & vbCr, vbCr)
		' Because the optional default is "", the fallback title is used only when Nothing is
		' passed explicitly.
		If IsNothing(title) Then
			title = "Advanced Query Tool"
		End If
		If IsNothing(xg) Then
			xgPG = Nothing
		Else
			xgPG = xg
		End If
		dbamsgwrap = dowrap
		
		
		' NUL characters are shown as "^" unless hex view is on, while displaytext keeps the
		' unchanged message.
		If InStr(mess, Chr(0)) > 0 And Not viewhex Then
			dbamsgbox.txtmsg.Text = VB.Replace(mess, Chr(0), "^")
		Else
			dbamsgbox.txtmsg.Text = mess
		End If
		
		dbamsgbox.displaytext = mess
		dbamsgbox.mensave.Visible = savefileflag
		dbamsgbox.mencopysql.Visible = showsendsql
		dbamsgbox.fname = filename
		dbamsgbox.db = db
		
		dbamsgbox.cannot_copy = cannot_copy_text
		
		If cannot_copy_text Then
			dbamsgbox.txtmsg.ReadOnly = True
			dbamsgbox.mencopyt.Visible = False
			dbamsgbox.mensave.Visible = False
			' Hides at most the first five toolbar items, stopping early when the toolbar has
			' fewer.
			For i = 0 To 4
				If Not (i < dbamsgbox.ts.Items.Count) Then
					Exit For
				End If
				dbamsgbox.ts.Items(i).Visible = False
			Next 
		End If
		
		If Len(title) > 0 Then
			dbamsgbox.Text = title
		End If
		
		If min_width > 0 And min_width > dbamsgbox.Width Then
			dbamsgbox.Width = min_width
		End If
		
		
		If simplestyle Then
			dbamsgbox.txtmsg.Visible = False
			dbamsgbox.lblmsg.Visible = True
			dbamsgbox.lblmsg.Text = mess
			' Items 9 and 10 are hidden only when the toolbar has more than ten items, so indexing
			' them cannot go out of range.
			If dbamsgbox.ts.Items.Count > 10 Then
				If Not dbamsgbox.ts.Items(9) Is Nothing Then
					dbamsgbox.ts.Items(9).Visible = False
				End If
				If Not dbamsgbox.ts.Items(10) Is Nothing Then
					dbamsgbox.ts.Items(10).Visible = False
				End If
			End If
			dbamsgbox.menwrapt.Visible = False
			dbamsgbox.mencr.Visible = False
		End If
		msgboxshowlen = showmsglen
		
		If show_mono = True Then
			dbamsgbox.set_mono()
			dbamsgbox.fontSet = True
		End If
		dbamsgbox.ShowXML = show_xml
		dbamsgbox.view_hex = viewhex
		' Any error while showing the dialog is ignored and the call simply returns.
		On Error Resume Next
		dbamsgbox.ShowDialog(frm)
		
	End Sub
	' The program's questions (MsgBox) are asked here: Mono closes a Yes/No box on Escape or its close box with Cancel,
	' which Windows never gives for Yes/No; it is No.
	Function MsgBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
		Dim r As MsgBoxResult = Interaction.MsgBox(Prompt, Buttons, Title)
		' And 7 keeps only the button-set bits, so YesNo with a question icon (4 Or 32 = 36) still
		' gives 4 and is caught.
		If r = MsgBoxResult.Cancel And (Buttons And 7) = MsgBoxStyle.YesNo Then r = MsgBoxResult.No
		Return r
	End Function
    'Parms(1..9)
    Function replace_parms(ByVal sql As String, ByRef Parms() As String, ByRef numparms As Short, Optional ByRef noquote As Boolean = False) As String
        Dim i, j As Integer
        Dim t As String
        Dim v As String
        j = 1
        ' At most nine markers are filled; the loop stops at the first missing "?" or the first
        ' empty parameter.
        For i = 1 To 9
            j = InStr(j, sql, "?")
            If j = 0 Then
                Exit For
            End If
            If Len(Parms(i)) = 0 Then
                Exit For
            End If
            ' Numbers, values already starting with a quote, markers that follow a quote, and
            ' noquote calls are inserted as given; anything else is quoted with its inner quotes
            ' doubled, so O'Neil becomes 'O''Neil'.
            If IsNumeric(Parms(i)) Or Left(Parms(i), 1) = "'" Or (j > 1 AndAlso Mid(sql, j - 1, 1) = "'") Or noquote Then
                t = ""
                v = Parms(i)
            Else
                t = "'"
                v = VB.Replace(Parms(i), "'", "''")
            End If
            ' Each pass searches after the value inserted before, so a "?" inside a value inserted
            ' earlier is not taken as the next marker.
            sql = Left(sql, j - 1) & t & v & t & Mid(sql, j + 1)
            j = j + Len(t & v & t)
        Next

        ' Counts the markers filled: "a = ? and b = ?" with "O'Neil" and "5" gives 2, and a full
        ' run of nine leaves i at 10 and gives 9.
        numparms = i - 1
        replace_parms = sql
    End Function

    Sub set_options(ByRef optval As String)
        On Error GoTo L0

        Exit Sub
L0:
        Dim func As String
        func = "set_options"
        err_msg_simple(func, Err.Description, "")

        Exit Sub
    End Sub

End Module
