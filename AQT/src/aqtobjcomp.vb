''' <summary>
''' Holds the settings for comparing objects between two database connections. In each paired array,
''' index 0 is the first side and index 1 is the second. The constructor fills in defaults.
''' LoadOptions parses a "--aqt objcomp" option string into the fields, and SaveSettings writes them
''' back in the same keyword=value form, so its output can be fed to LoadOptions again.
''' check_mandatory returns a message for the first missing required setting, or an empty string
''' when all are present.
''' </summary>
Friend Class aqtobjcomp
    Public compcols_by_name As Boolean
    Public ignorecase As Boolean
    Public do_report As Boolean
    Public report_filename As String
    Public detailed_report As Boolean
    Public report_only_diffs As Boolean
    Public show_report As Boolean
    Public ignore_schema_names As Boolean
    Public gen_resync As Boolean
    Public resync_file As String
    Public resync_file_actual As String
    Public resync_schema1 As Boolean
    Public resync_ddl_opt As ddl_options
    Public resync_create As Boolean
    Public resync_drop As Boolean
    Public resync_delim As String
    Public genned_created As Integer
    Public genned_drops As Integer
    Public genned_alters As Integer
    Public genned_redefs As Integer
    Public genned_failed As Integer
    Public resync_show_file As Short
    Public allow_redefine As Boolean
    Public redefine_retain_name As Boolean
    Public resync_header_written As Boolean
    ''' <summary>
    ''' Two-element arrays for the two sides: the keys dbs1, schema1 and dbname1 fill index 0, and
    ''' the keys ending in 2 fill index 1.
    ''' </summary>
    Public adm(1) As admobj
    Public db(1) As AQTDatabase
    Public dbname(1) As String
    Public schema(1) As String
    Public database(1) As String
    Public filt As String
    Public objname As String
    Public options As String
    Public fileappend As Boolean
    Public Sub New()
        Dim i As Short

        compcols_by_name = False
        ignorecase = True
        ' The report and resync file defaults are built from the default directory option when the
        ' object is constructed, so a later change to that option does not move them.
        report_filename = opt.defdir.value & "\compare_report.txt"
        do_report = True
        detailed_report = False
        report_only_diffs = False
        show_report = True
        ignore_schema_names = False

        gen_resync = False
        resync_file = opt.defdir.value & "\object_compare.sql"
        resync_schema1 = False
        resync_create = False
        resync_drop = False
        resync_delim = ""
        resync_show_file = 1

        For i = 0 To 1
            dbname(i) = ""
            schema(i) = ""
            database(i) = ""
            db(i) = Nothing
            adm(i) = Nothing
        Next
        filt = ""
        objname = ""
        options = ""
        fileappend = False

        ' DDL options for resync scripts start with output disabled and ";" as the statement
        ' delimiter.
        resync_ddl_opt = New ddl_options
        With resync_ddl_opt
            .appendmode = False
            .delim = ";"
            .gen72 = False
            .gendropddl = False
            .output_type = ddl_output_type.disabled
        End With

        allow_redefine = True
        redefine_retain_name = True

    End Sub
    Public Sub LoadOptions(ByVal optionstring As String)
        On Error GoTo L60
        Dim current, word, value As String
        Dim i As Short

        current = ""
        value = ""

        ' The prefix "--aqt objcomp" is 13 characters, and Mid from position 15 also skips the
        ' separator after it, such as the comma that SaveSettings writes. A string without the
        ' prefix is ignored and leaves every field unchanged.
        If Left(optionstring, 13) = "--aqt objcomp" Then
            optionstring = Mid(optionstring, 15)
        Else
            Exit Sub
        End If


        ' Each comma-separated item is split at "=" into keyword and value. Keywords match
        ' case-insensitively, and several have aliases, e.g. "compcols" and "comparecolsbyname".
        For Each current In splitup_line_coll(optionstring, ",", True, True, True)
            split_two(current, "=", word, value)
            Select Case LCase(word)
                Case "comparecolsbyname", "compcols"
                    compcols_by_name = is_yes(value)
                Case "ignorecase"
                    ignorecase = is_yes(value)
                Case "report"
                    do_report = is_yes(value)
                ' An empty value keeps the current report filename. Double quotes, as SaveSettings
                ' writes around the name, are stripped.
                Case "reportfile", "file"
                    If value <> "" Then report_filename = removechar(value, """")
                ' Sets the same flag as "report". SaveSettings writes this keyword only as "n",
                ' when reporting is off.
                Case "writereportfile"
                    do_report = is_yes(value)

                Case "detailedreport", "detail"
                    detailed_report = is_yes(value)
                Case "onlyshowdiffs", "diffs"
                    report_only_diffs = is_yes(value)
                Case "showrep", "showreportfile"
                    show_report = is_yes(value)
                Case "ignoreschemas"
                    ignore_schema_names = is_yes(value)

                Case "genresync"
                    gen_resync = is_yes(value)
                Case "resyncfile"
                    resync_file = removechar(value, """")
                Case "resync1"
                    resync_schema1 = is_yes(value)
                Case "resynccreate"
                    resync_create = is_yes(value)
                Case "resyncdrop"
                    resync_drop = is_yes(value)
                Case "resyncshow"
                    ' A non-numeric value raises a conversion error here and jumps to the handler,
                    ' which abandons the remaining items. Items parsed earlier stay applied.
                    resync_show_file = CType(value, Short)

                Case "dbs1"
                    dbname(0) = value
                Case "dbs2"
                    dbname(1) = value
                Case "schema1"
                    schema(0) = value
                Case "schema2"
                    schema(1) = value
                Case "objname"
                    objname = value
                Case "filter"
                    filt = value
                Case "dbname1"
                    database(0) = value
                Case "dbname2"
                    database(1) = value
                Case "compare"
                    options = removebrak(value)
                Case "reportappend"
                    fileappend = is_yes(value)

                Case "allowredef"
                    allow_redefine = is_yes(value)
                Case "redefretainname"
                    redefine_retain_name = is_yes(value)

                ' Unknown keywords are skipped. A message box appears only when philc is set and
                ' batchmode is not.
                Case Else
                    If philc And Not batchmode Then
                        MsgBox("LoadOptions unknown option " & word)
                    End If
            End Select
        Next current

        Exit Sub
' Any error raised while parsing lands here and is reported under the method's name instead of
' propagating to the caller.
L60:
        err_msg_simple("aqtobjcomp.LoadOptions", Err.Description)
    End Sub
    ''' <summary>
    ''' With FullOptions the string also carries the connection, schema, object name and filter
    ''' values; filter and database names are added only when non-empty. Report settings are always
    ''' written. Resync settings are written only when gen_resync is on, and resyncshow, allowredef
    ''' and redefretainname only when they differ from their defaults of 1, y and y.
    ''' </summary>
    Public Function SaveSettings(ByVal FullOptions As Boolean) As String
        SaveSettings = "--aqt objcomp,"
        If FullOptions Then
            ' Connection and object values are written without quotes, while the report and resync
            ' file names below are wrapped in double quotes that LoadOptions strips.
            SaveSettings = SaveSettings & "dbs1=" & dbname(0) & ",dbs2=" & dbname(1) & ",schema1=" & schema(0) & ",schema2=" & schema(1) & ",objname=" & objname
            If filt <> "" Then SaveSettings = SaveSettings & ",filter=" & filt
            If database(0) <> "" Then SaveSettings = SaveSettings & ",dbname1=" & database(0)
            If database(1) <> "" Then SaveSettings = SaveSettings & ",dbname2=" & database(1)
            ' The trailing comma separates these items from the report settings that follow.
            SaveSettings = SaveSettings & ","
        End If
        If Not do_report Then SaveSettings = SaveSettings & "writereportfile=n,"
        SaveSettings = SaveSettings & "reportfile=""" & report_filename & """,detailedreport=" & set_yn(detailed_report) & ",onlyshowdiffs=" & set_yn(report_only_diffs) & ",showreportfile=" & set_yn(show_report) & ",reportappend=" & set_yn(fileappend) & ",ignorecase=" & set_yn(ignorecase) & ",comparecolsbyname=" & set_yn(compcols_by_name) & ",ignoreschemas=" & set_yn(ignore_schema_names)
        If gen_resync Then
            SaveSettings = SaveSettings & ",genresync=" & set_yn(gen_resync) & ",resyncfile=""" & resync_file & """,resync1=" & set_yn(resync_schema1) & ",resynccreate=" & set_yn(resync_create) & ",resyncdrop=" & set_yn(resync_drop)

            SaveSettings = SaveSettings & IIf(resync_show_file <> 1, ",resyncshow=" & CType(resync_show_file, String), "") & IIf(Not allow_redefine, ",allowredef=n", "") & IIf(Not redefine_retain_name, ",redefretainname=n", "")
        End If
    End Function
    ''' <summary>
    ''' Checks both connection names first, then the object name, then the report file name. For
    ''' example, an empty dbname(1) yields "Database name not specified" even when objname is also
    ''' empty.
    ''' </summary>
    Public Function check_mandatory() As String
        Dim i As Short
        For i = 0 To 1
            If dbname(i) = "" Then Return "Database name not specified"
        Next i
        If objname = "" Then
            Return "Object Name not specified"
        ElseIf report_filename = "" Then
            Return "Report file not specified"
        Else
            Return ""
        End If
    End Function
End Class
