' Turns one parameter expression from a script into its text value. The newer function reads a
' leading $name(...) call and keeps the text around it. It fills $result, $parm and $env values
' from shared arrays or the environment. It then replaces one <keyword> tag with a date, time or
' script location, runs a fully parenthesised SELECT for its first cell, and builds $list from a
' query column, text file or spreadsheet. The older variant searches for each fixed token instead.
' Both flag substitutions through parmmsg and failures through emsg.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module Module2

	''' <summary>
	''' Clears emsg on entry but never resets parmmsg to False, so the caller must initialise it.
	''' The result is right-trimmed.
	''' </summary>
	Public Function interpret_aqtcomm_parmvalue(ByRef db As AQTDatabase, ByVal s As String, ByRef parmmsg As Boolean, ByRef emsg As String) As String

		Dim p0 As Short
		Dim p1 As Short
		Dim i As Short
		Dim p_val As String
		Dim s_in As String
		Dim s_sql As String
		Dim parm_funct As String
		Dim s_sqlex As Boolean

		p_val = ""
		emsg = ""

		' Only the first "$" is examined, so at most one function is expanded per call. For "x
		' $parm(2) y", parm_before is "x ", parm_funct "$parm", s "2" and parm_after " y".
		p0 = InStr(s, "$")
		Dim parm_before As String = ""
		Dim parm_after As String = ""
		Dim parm_parms As String = ""
		If p0 > 0 Then

			parm_before = VB.Left(s, p0 - 1)

			' The name runs from the "$" to the position instr_any reports. The rest is trimmed
			' and its opening parenthesis dropped.
			p1 = instr_any(s, "( ", p0, 0)
			If p1 > 0 Then
				parm_funct = Mid(s, p0, p1 - p0).ToLower
				s = Mid(s, p1).Trim()
				If s.StartsWith("(") Then s = Mid(s, 2)
				' Arguments end at the first ")", so a ")" inside them cuts them short and the
				' remainder goes to parm_after. With no ")" the whole tail stays in s.
				p1 = InStr(s, ")")
				If p1 > 0 Then
					parm_after = Mid(s, p1 + 1)
					s = VB.Left(s, p1 - 1)
				End If
			End If
		End If

		If parm_funct = "$result" Then

			' Val keeps only the leading number. Index 0, a negative index or one past the array
			' end gives an empty value rather than an error.
			i = Val(s)
			p_val = ""
			If i > 0 And i < last_query_results.Length Then
				If last_query_results(i) IsNot Nothing Then p_val = last_query_results(i)
			End If

			s = parm_before & p_val & parm_after

			parmmsg = True
		End If

		If parm_funct = "$parm" Then

			i = Val(s)
			p_val = ""
			If i > 0 And i < last_parms.Length Then
				' Stored parameter values are right-trimmed before substitution, unlike $result
				' values.
				If last_parms(i) IsNot Nothing Then p_val = RTrim(last_parms(i))
			End If

			s = parm_before & p_val & parm_after

			parmmsg = True
		End If

		If parm_funct = "$env" Then

			p_val = GetEnvVariable(s)

			s = parm_before & p_val & parm_after

			parmmsg = True
		End If

		' Tags are handled after the $ step, so they also apply to text a $ function just
		' produced. Only the first "<"…">" pair is processed.
		p0 = InStr(1, s, "<", CompareMethod.Text)
		If p0 > 0 Then
			p1 = InStr(p0, s, ">")
			If p1 > 0 Then p_val = Mid(s, p0 + 1, p1 - p0 - 1)
			s_sqlex = True

			' Tag names are compared through AQTUcase, so <date> and <DATE> behave alike.
			Select Case AQTUcase(p_val, True)
				Case "DATE" : p_val = get_current_datetime(db, "d", "")
				Case "TIME" : p_val = get_current_datetime(db, "t", "")
				Case "TIMESTAMP" : p_val = get_current_datetime(db, "s", "")

				Case "SCRIPTNAME"

					p_val = file_name(file_fname(batch_script_file))

				Case "SCRIPTPATH"

					p_val = file_dir(batch_script_file)
					' A trailing backslash is stripped. When the script path has no directory
					' part, the current directory is used instead.
					p_val = remove_last_char(p_val, "\")
					If p_val = "" Then p_val = GetCurrDir()
				' An unknown tag is left in the text unchanged unless it is the date(...) form
				' below. parmmsg is still set.
				Case Else
					s_sqlex = False
			End Select

			' This check is case-sensitive. For "<date(X)>", p_val is "date(X)" (length 7), and
			' Mid(p_val, 6, 1) yields "X". That format is converted and passed to
			' get_current_datetime with mode "df".
			If p_val.StartsWith("date(") And p_val.EndsWith(")") Then

				s_in = Mid(p_val, 6, Len(p_val) - 6)
				s_in = convert_dateformat(s_in)
				p_val = get_current_datetime(db, "df", s_in)
				s_sqlex = True
			End If

			If s_sqlex Then
				s = VB.Left(s, p0 - 1) & p_val & Mid(s, p1 + 1)
			End If

			parmmsg = True
		End If

		' A value wholly wrapped in parentheses is treated as a subquery. s is cleared first, so a
		' non-SELECT or a query with no rows returns an empty string.
		If VB.Left(s, 1) = "(" And VB.Right(s, 1) = ")" Then

			s_sql = Trim(Mid(s, 2, Len(s) - 2))
			s = ""
			If LCase(VB.Left(s_sql, 6)) = "select" Then
				disp_colinfo_array_new(db, s_sql, Nothing, Nothing, True, "", "", "", Nothing, Nothing, -1, "", False)
				' The value is the first row and first column of the shared query_results grid,
				' which disp_colinfo_array_new fills. The global errmsg is copied out only when no
				' cell came back.
				If (query_results_cols > 0) And (query_results_rows > 0) Then
					p_val = query_results(1, 1)
					s = p_val

					parmmsg = True
				Else
					If errmsg <> "" Then emsg = errmsg
				End If
			End If
		End If

		' Arguments are comma-separated keyword=value pairs with double quotes removed. Unknown
		' keywords are ignored, and a later duplicate overwrites an earlier one.
		If parm_funct = "$list" Then

			Dim db2 As AQTDatabase = db
			Dim parm_quote As Boolean = True
			Dim parm_delim As String = ","
			Dim parm_filenm As String = ""
			Dim parm_xlfile As String = ""
			Dim parm_sheet As String = ""
			Dim parm_filedelim As String = ","
			Dim parm_startrow As Integer = 1
			Dim parm_maxrows As Integer = 0
			Dim parm_colno As Short = 1
			s_sql = ""

			' Parse line into list
			Dim s_list As Collection
			s_list = splitup_line_coll(s, ",", True, True, True, "", False, False, False, False, False)
			For Each s_line As String In s_list
				Dim s_keyword As String = ""
				Dim s_value As String = ""

				split_two(s_line, "=", s_keyword, s_value, True)

				' Remove   "..." quotes around value
				s_value = removechar(s_value, """", False)

				Select Case s_keyword.ToLower
					Case "sql"

						s_sql = s_value
					Case "file"

						parm_filenm = s_value
					Case "xlfile"

						parm_xlfile = s_value
					Case "db"

						' db= switches the connection for the list query only. An unknown
						' connection aborts with a message.
						db2 = get_db(s_value)
						If db2 Is Nothing Then
							emsg = "You are not connected to database " & s_value
							Return ""
						End If
					Case "quote"

						parm_quote = is_yes(s_value)
					Case "delim"

						parm_delim = batch_delim_decode(s_value)
					Case "filedelim"

						parm_filedelim = batch_delim_decode(s_value)
					Case "startrow"

						parm_startrow = Val(s_value)
					Case "sheet"

						parm_sheet = s_value
					Case "maxrows"

						parm_maxrows = Val(s_value)
					Case "colno"

						parm_colno = Val(s_value)
				End Select
			Next

			s = ""

			Dim rs_col As Collection = Nothing
			Dim s_sqlerr As String = ""

			' Only one source is used, in order sql, file, xlfile. With none given, rs_col stays
			' Nothing and only the surrounding text is returned.
			If s_sql <> "" Then

				If LCase(VB.Left(s_sql, 6)) <> "select" Then
					emsg = "SQL is not a select statement"
					Return ""
				End If

				Dim i_sqlmaxrows As Integer = opt.maxrows(db2)
				' s_sqlex is reused here and read after the call as the query's success flag. The
				' fetch is capped by opt.maxrows for the chosen connection.
				rs_col = disp_colinfo_onecol(db2, s_sql, Nothing, Nothing, i_sqlmaxrows, parm_colno, s_sqlex, False, Nothing, s_sqlerr)
				If Not s_sqlex Then
					emsg = s_sqlerr
					Return ""
				End If

			ElseIf parm_filenm <> "" Then

				rs_col = read_file_lines_onecol(parm_filenm, parm_filedelim, parm_colno, emsg)
				If emsg <> "" Then Return ""

			ElseIf parm_xlfile <> "" Then

				rs_col = read_file_lines_onecol_xl(parm_xlfile, parm_sheet, parm_colno, emsg)
				If emsg <> "" Then Return ""

			End If

			Dim i_maxrows As Integer = 0
			Dim i_return_rows As Integer = 0
			If rs_col IsNot Nothing Then
				' Rows are counted from 1. For values a,b,c,d with startrow=2 and maxrows=2, a is
				' skipped and b and c are kept. The loop exits on d, because i_return_rows becomes
				' 3, giving 'b','c' when quoting.
				For Each v1 As String In rs_col

					i_maxrows = i_maxrows + 1
					If i_maxrows >= parm_startrow Then
						i_return_rows = i_return_rows + 1
						If parm_maxrows > 0 And i_return_rows > parm_maxrows Then Exit For

						If parm_quote Then

							' Embedded single quotes are doubled, so each item forms a valid SQL
							' string literal.
							v1 = Replace(v1, "'", "''")
							If v1 Is Nothing Then v1 = ""
							v1 = "'" & v1 & "'"
						End If
						If s <> "" Then s = s & parm_delim
						s = s & v1
					End If
				Next
			End If

			s = parm_before & s & parm_after
		End If

		Return RTrim(s)
	End Function

	''' <summary>
	''' Searches each token case-insensitively anywhere in the string and splices the value in
	''' place. Different functions can therefore be expanded in one call, though only the first
	''' occurrence of each.
	''' </summary>
	Public Function interpret_aqtcomm_parmvalue_old(ByRef db As AQTDatabase, ByVal s As String, ByRef parmmsg As Boolean, ByRef emsg As String) As String

		Dim p0 As Short
		Dim p1 As Short
		Dim i As Short
		Dim p_val As String
		Dim s_in As String
		Dim s_sql As String
		Dim s_sqlex As Boolean

		p_val = ""
		emsg = ""

		p0 = InStr(1, s, "$result(", CompareMethod.Text)
		If p0 > 0 Then
			p1 = InStr(p0, s, ")")
			' The argument starts right after the token text. The offset 8 equals the length of
			' "$result(".
			If p1 > 0 Then s_in = Mid(s, p0 + 8, p1 - p0 - 8) Else s_in = s

			i = Val(s_in)
			p_val = ""
			If i > 0 And i < last_query_results.Length Then
				If last_query_results(i) IsNot Nothing Then p_val = last_query_results(i)
			End If

			s = VB.Left(s, p0 - 1) & p_val & Mid(s, p1 + 1)

			parmmsg = True
		End If

		p0 = InStr(1, s, "$parm(", CompareMethod.Text)
		If p0 > 0 Then
			p1 = InStr(p0, s, ")")
			If p1 > 0 Then s_in = Mid(s, p0 + 6, p1 - p0 - 6) Else s_in = s

			i = Val(s_in)
			p_val = ""
			If i > 0 And i < last_parms.Length Then
				If last_parms(i) IsNot Nothing Then p_val = RTrim(last_parms(i))
			End If

			s = VB.Left(s, p0 - 1) & p_val & Mid(s, p1 + 1)

			parmmsg = True
		End If

		p0 = InStr(1, s, "$env(", CompareMethod.Text)
		If p0 > 0 Then
			p1 = InStr(p0, s, ")")
			If p1 > 0 Then s_in = Mid(s, p0 + 5, p1 - p0 - 5) Else s_in = s

			p_val = GetEnvVariable(s_in)

			s = VB.Left(s, p0 - 1) & p_val & Mid(s, p1 + 1)

			parmmsg = True
		End If

		p0 = InStr(1, s, "<", CompareMethod.Text)
		If p0 > 0 Then
			p1 = InStr(p0, s, ">")
			If p1 > 0 Then p_val = Mid(s, p0 + 1, p1 - p0 - 1)
			s_sqlex = True

			Select Case AQTUcase(p_val, True)
				Case "DATE" : p_val = get_current_datetime(db, "d", "")
				Case "TIME" : p_val = get_current_datetime(db, "t", "")
				Case "TIMESTAMP" : p_val = get_current_datetime(db, "s", "")

				Case "SCRIPTNAME"

					p_val = file_name(file_fname(batch_script_file))

				Case "SCRIPTPATH"

					p_val = file_dir(batch_script_file)
					p_val = remove_last_char(p_val, "\")
					If p_val = "" Then p_val = GetCurrDir()
				Case Else
					s_sqlex = False
			End Select

			If p_val.StartsWith("date(") And p_val.EndsWith(")") Then

				s_in = Mid(p_val, 6, Len(p_val) - 6)
				s_in = convert_dateformat(s_in)
				p_val = get_current_datetime(db, "df", s_in)
				s_sqlex = True
			End If

			If s_sqlex Then
				s = VB.Left(s, p0 - 1) & p_val & Mid(s, p1 + 1)
			End If

			parmmsg = True
		End If

		If VB.Left(s, 1) = "(" And VB.Right(s, 1) = ")" Then

			s_sql = Trim(Mid(s, 2, Len(s) - 2))
			s = ""
			If LCase(VB.Left(s_sql, 6)) = "select" Then
				disp_colinfo_array_new(db, s_sql, Nothing, Nothing, True, "", "", "", Nothing, Nothing, -1, "", False)
				If (query_results_cols > 0) And (query_results_rows > 0) Then
					p_val = query_results(1, 1)
					s = p_val

					parmmsg = True
				Else
					If errmsg <> "" Then emsg = errmsg
				End If
			End If
		End If

		' Unlike the newer function, this branch assumes the call fills the whole string. Mid(s,
		' 7, Len(s) - 7) takes everything between "$list(" and the last character, and surrounding
		' text is not kept.
		p0 = InStr(1, s, "$list(", CompareMethod.Text)
		If p0 > 0 Then

			Dim db2 As AQTDatabase = db
			Dim parm_quote As Boolean = True
			Dim parm_delim As String = ","
			Dim parm_filenm As String = ""
			Dim parm_xlfile As String = ""
			Dim parm_sheet As String = ""
			Dim parm_filedelim As String = ","
			Dim parm_startrow As Integer = 1
			Dim parm_maxrows As Integer = 0
			Dim parm_colno As Short = 1
			s_sql = ""

			Dim parm_parms As String = Trim(Mid(s, 7, Len(s) - 7))

			' Parse line into list
			Dim s_list As Collection
			s_list = splitup_line_coll(parm_parms, ",", True, True, True, "", False, False, False, False, False)
			For Each s_line As String In s_list
				Dim s_keyword As String = ""
				Dim s_value As String = ""

				split_two(s_line, "=", s_keyword, s_value, True)

				' Remove   "..." quotes around value
				s_value = removechar(s_value, """", False)

				Select Case s_keyword.ToLower
					Case "sql"

						s_sql = s_value
					Case "file"

						parm_filenm = s_value
					Case "xlfile"

						parm_xlfile = s_value
					Case "db"

						db2 = get_db(s_value)
						If db2 Is Nothing Then
							emsg = "You are not connected to database " & s_value
							Return ""
						End If
					Case "quote"

						parm_quote = is_yes(s_value)
					Case "delim"

						parm_delim = batch_delim_decode(s_value)
					Case "filedelim"

						parm_filedelim = batch_delim_decode(s_value)
					Case "startrow"

						parm_startrow = Val(s_value)
					Case "sheet"

						parm_sheet = s_value
					Case "maxrows"

						parm_maxrows = Val(s_value)
					Case "colno"

						parm_colno = Val(s_value)
				End Select
			Next

			s = ""

			Dim rs_col As Collection = Nothing
			Dim s_sqlerr As String = ""

			If s_sql <> "" Then

				If LCase(VB.Left(s_sql, 6)) <> "select" Then
					emsg = "SQL is not a select statement"
					Return ""
				End If

				Dim i_sqlmaxrows As Integer = opt.maxrows(db2)
				rs_col = disp_colinfo_onecol(db2, s_sql, Nothing, Nothing, i_sqlmaxrows, parm_colno, s_sqlex, False, Nothing, s_sqlerr)
				If Not s_sqlex Then
					emsg = s_sqlerr
					Return ""
				End If

			ElseIf parm_filenm <> "" Then

				rs_col = read_file_lines_onecol(parm_filenm, parm_filedelim, parm_colno, emsg)
				If emsg <> "" Then Return ""

			ElseIf parm_xlfile <> "" Then

				rs_col = read_file_lines_onecol_xl(parm_xlfile, parm_sheet, parm_colno, emsg)
				If emsg <> "" Then Return ""

			End If

			Dim i_maxrows As Integer = 0
			Dim i_return_rows As Integer = 0
			If rs_col IsNot Nothing Then
				For Each v1 As String In rs_col

					i_maxrows = i_maxrows + 1
					If i_maxrows >= parm_startrow Then
						i_return_rows = i_return_rows + 1
						If parm_maxrows > 0 And i_return_rows > parm_maxrows Then Exit For

						If parm_quote Then

							v1 = Replace(v1, "'", "''")
							If v1 Is Nothing Then v1 = ""
							v1 = "'" & v1 & "'"
						End If
						If s <> "" Then s = s & parm_delim
						s = s & v1
					End If
				Next
			End If

		End If

		Return RTrim(s)
	End Function
End Module
