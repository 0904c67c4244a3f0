Module ODBCCode

    '-- What the ODBC calls of a statement share: the count of its parameter markers, the size of
    '-- the parameter arrays, and date, time and timestamp values written as ODBC gives them
    '-- (yyyy-MM-dd HH:mm:ss) or in the connection's own formats.

    '--The number of parameter markers of the statement last prepared.
    Public odbc_numparms As Integer

    '--How many parameters the parameter arrays hold.
    Public odbc_parms_count As Integer

    '--Makes room for n parameters (1 to n) in the parameter arrays, keeping their values.
    Public Sub resize_parms(ByVal n As Integer)
        ReDim Preserve parms_desc(n)
        ReDim Preserve parms_value(n)
        ReDim Preserve parms_type(n)
        ReDim Preserve parms_len(n)
        ReDim Preserve parms_dropdown(n)
        ReDim Preserve parms_filedir(n)
        ReDim Preserve parms_filetype(n)
        ReDim Preserve parms_idparms(n)
        ReDim Preserve parms_idparmvalue(n)
        ReDim Preserve sql_parms_value(n)
        ReDim Preserve sql_parms_ptype(n)
        ReDim Preserve sql_parms_dtype(n)
        ReDim Preserve sql_gotparms(n)
        ReDim Preserve sql_parms_outfile(n)
        odbc_parms_count = n
    End Sub

    Private Const ODBC_DATE As String = "yyyy-MM-dd"
    Private Const ODBC_TIME As String = "HH:mm:ss"

    Public Function format_date(ByVal td As Database.date_type, ByVal nativedt_format As Boolean, ByRef db As AQTDatabase) As String
        Dim d As New Date(td.yy, td.mm, td.dd)
        If nativedt_format Or db Is Nothing Then Return d.ToString(ODBC_DATE)
        Return VB6Format(d, db.dformat)
    End Function

    Public Function format_time(ByVal tt As Database.time_type, ByVal nativedt_format As Boolean, ByRef db As AQTDatabase) As String
        Dim d As Date = Date.MinValue.AddHours(tt.hh).AddMinutes(tt.nn).AddSeconds(tt.ss)
        If nativedt_format Or db Is Nothing Then Return d.ToString(ODBC_TIME)
        Return VB6Format(d, db.tformat)
    End Function

    '--A timestamp as text; without always_show_time a time of midnight with no fraction is
    '--left out. The fraction (in milliseconds) follows a "." when the field's long form
    '--(lng_ts) has room for it beyond its short form (short_ts); the text is cut to lng_ts.
    Public Function format_timestamp(ByVal ts As Database.timestamp_type, ByVal nativedt_format As Boolean, ByVal precision As Integer,
                                     ByVal lng_ts As Integer, ByVal short_ts As Integer, ByRef db As AQTDatabase,
                                     Optional ByVal always_show_time As Boolean = True) As String
        Dim d As New Date(ts.yy, ts.mm, ts.dd, ts.hh, ts.nn, ts.ss)
        Dim s As String
        If nativedt_format Or db Is Nothing Then
            s = d.ToString(ODBC_DATE)
            If always_show_time Or d.TimeOfDay.Ticks <> 0 Or ts.fraction <> 0 Then s &= " " & d.ToString(ODBC_TIME)
        Else
            s = VB6Format(d, db.dformat)
            If always_show_time Or d.TimeOfDay.Ticks <> 0 Or ts.fraction <> 0 Then s &= db.tsdelim & VB6Format(d, db.tformat)
        End If
        If ts.fraction > 0 And lng_ts > short_ts Then s &= "." & Format(ts.fraction, "000")
        If lng_ts > 0 And Len(s) > lng_ts And Not nativedt_format Then s = Left(s, lng_ts)
        Return s
    End Function

    '--The lengths of a timestamp column's text: the whole field, and without its fraction.
    Public Sub get_ts_lengths(ByVal datalen As Integer, ByRef lng_ts As Integer, ByRef short_ts As Integer)
        If datalen <= 0 Then datalen = 26
        lng_ts = datalen
        short_ts = Math.Min(datalen, 19)
    End Sub

    '--A timestamp's text ("2024-05-01 10:11:12.123", the date alone, or any date Date takes) as a Date.
    Public Function TimeStampToDate(ByVal v As Object) As Date
        If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
        If TypeOf v Is Date Then Return CDate(v)
        Dim s As String = Trim(CStr(v))
        Dim d As Date
        Dim fmts() As String = {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd-HH.mm.ss.FFFFFFF", "yyyy-MM-dd-HH.mm.ss", "yyyy-MM-dd"}
        If Date.TryParseExact(s, fmts, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Return CDate(s)
    End Function

    '--A date value for a DATE column of Oracle: TO_DATE with the ODBC format, the value quoted
    '--when asked ("?" for a parameter marker stays unquoted).
    Public Function format_date_todate(ByRef db As AQTDatabase, ByVal v As String, Optional ByVal do_quotes As Boolean = True) As String
        Dim f As String = IIf(Len(Trim(v)) > 10, "YYYY-MM-DD HH24:MI:SS", "YYYY-MM-DD")
        Return "TO_DATE(" & quote_date_value(v, do_quotes) & ", '" & f & "')"
    End Function

    '--The same for a column of the given type: TIMESTAMP columns get TO_TIMESTAMP.
    Public Function format_date_todate(ByVal coltype As String, ByRef db As AQTDatabase, ByVal v As String, Optional ByVal do_quotes As Boolean = True) As String
        If UCase(Left(coltype, 9)) = "TIMESTAMP" Then Return format_date_totimestamp(db, v, do_quotes, True)
        Return format_date_todate(db, v, do_quotes)
    End Function

    Public Function format_date_totimestamp(ByRef db As AQTDatabase, ByVal v As String, Optional ByVal do_quotes As Boolean = True, Optional ByVal with_fraction As Boolean = True) As String
        Dim f As String = "YYYY-MM-DD HH24:MI:SS" & IIf(with_fraction, ".FF", "")
        Return "TO_TIMESTAMP(" & quote_date_value(v, do_quotes) & ", '" & f & "')"
    End Function

    Private Function quote_date_value(ByVal v As String, ByVal do_quotes As Boolean) As String
        v = Trim(v)
        If Not do_quotes Or v = "?" Then Return v
        Return "'" & Replace(dequote(v), "'", "''") & "'"
    End Function

    '--The value inside TO_DATE('value', 'format').
    Public Function unformat_date_todate(ByRef db As AQTDatabase, ByVal v As String) As String
        If StrComp(Left(Trim(v), 7), "to_date", CompareMethod.Text) <> 0 Then Return v
        Return Replace(text_between(v, "'", "'"), "''", "'")
    End Function

End Module
