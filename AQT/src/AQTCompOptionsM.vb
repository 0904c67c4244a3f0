''' <summary>
''' Holds the options for comparing many tables between two databases, converts them to and from a
''' one-line "--aqt datacompmult" spec, and writes a plain-text report of the run. FromString resets
''' everything through SetDefaults and then applies each key it finds, while ToString writes out
''' only the values that differ from those defaults, so the two round-trip. SetDatabases turns the
''' database names into catalog objects before comparing. InitializeReport deletes and restarts the
''' report file, and the other Report methods then write further lines to that same report_filename,
''' with the summary from ReportComplete coming last.
''' </summary>
Friend Class AQTCompOptionsM
    Inherits AQTMultObjects
    Public dbname1, dbname2 As String 'names of the databases
    Public dbs1, dbs2 As AQTDatabase    'pointers to the catalog objects for the databases
    Public schema1, schema2 As String 'names of the schemas
    Public compopts As String

    ''' <summary>
    ''' Built from the default directory when the object is created; ToString compares
    ''' report_filename against this value to decide whether a reportfile key is needed.
    ''' </summary>
    Private default_report_filename As String = opt.defdir.value & "\compare\compmult.txt"

    ''' <summary>
    ''' Numeric flags taken from the spec; a run_script_file of 2 is the value InitializeReport
    ''' reports as running the script at the end.
    ''' </summary>
    Public show_rpt_file, show_script_file, run_script_file As Short

    Sub New()
        actiontype = "Compare"
        SetDefaults()
    End Sub
    ''' <summary>
    ''' These values are the ones ToString leaves out of the spec, so a key missing from a parsed
    ''' spec falls back to exactly these.
    ''' </summary>
    Sub SetDefaults()
        dbname1 = ""
        dbname2 = ""
        dbs1 = Nothing
        dbs2 = Nothing
        schema1 = ""
        schema2 = ""
        filter = ""
        report_filename = default_report_filename
        compopts = ""
        show_rpt_file = 1
        show_script_file = 0
        run_script_file = 0
    End Sub

    ''' <summary>
    ''' Builds the spec keys in the same names FromString reads; for example, with dbname1 "A",
    ''' dbname2 "B" and everything else at its default, the result is "--aqt
    ''' datacompmult,dbs1=A,dbs2=B".
    ''' </summary>
    Overrides Function ToString() As String
        Dim retval As String = "--aqt datacompmult"
        retval &= ",dbs1=" & dbname1
        If schema1 <> "" Then retval &= ",schema1=" & schema1
        retval &= ",dbs2=" & dbname2
        If schema2 <> "" Then retval &= ",schema2=" & schema2

        ' The text "Filter objects" is treated the same as an empty filter and is never written
        ' out.
        If filter <> "" And filter <> "Filter objects" Then retval &= ",filter=" & filter
        If report_filename <> default_report_filename Then retval &= ",reportfile=" & report_filename
        If match_tables <> default_match_tables Then retval &= ",match=""" & match_tables & """"
        If Not include_tables Is Nothing Then retval &= ",include=(" & collection_tostring(include_tables, ",", False, False, False) & ")"
        If Not exclude_tables Is Nothing Then retval &= ",exclude=(" & collection_tostring(exclude_tables, ",", False, False, False) & ")"

        If compopts <> "" Then retval &= ",compoptions=(" & compopts & ")"
        If show_rpt_file <> 1 Then retval &= ",showrpt=" & CStr(show_rpt_file)
        If show_script_file <> 0 Then retval &= ",showscript=" & CStr(show_script_file)
        If run_script_file <> 0 Then retval &= ",runscript=" & CStr(run_script_file)
        Return retval

    End Function
    ''' <summary>
    ''' Returns an empty string on success, "Not an AQT compmult spec" for a wrong prefix, or
    ''' "Unknown parameter: x" when a key is not recognised; an unknown key does not stop parsing,
    ''' and if there are several unknown keys only the last one is reported.
    ''' </summary>
    Function FromString(ByVal OptionString As String) As String
        On Error GoTo err_handler
        Dim Param, ParamVal As String
        Dim AllParms As Collection
        Param = "" : ParamVal = ""
        FromString = ""

        If Left(OptionString, 18) = "--aqt datacompmult" Then
            ' Skips the 18-character prefix and the separator that follows it, because the text
            ' after the prefix starts at character 20.
            OptionString = Mid(OptionString, 20)
        Else
            FromString = "Not an AQT compmult spec"
            Return FromString
        End If

        ' Resetting here makes sure no values are left over from an earlier spec that this one
        ' does not mention.
        SetDefaults()
        AllParms = splitup_line_coll(OptionString, ",", True, True, True, "", False, False, False, False, False)

        Dim p As String
        For Each p In AllParms
            Call split_two(p, "=", Param, ParamVal, True)
            ' Quotes are removed so that the quoted match value written by ToString comes back
            ' without them.
            ParamVal = removechar(ParamVal, """", False)
            Select Case Param
                Case "dbs1"
                    dbname1 = ParamVal
                Case "dbs2"
                    dbname2 = ParamVal
                Case "schema1"
                    schema1 = ParamVal
                Case "schema2"
                    schema2 = ParamVal

                Case "filter"
                    filter = ParamVal
                Case "match"
                    match_tables = ParamVal
                Case "include"
                    ' The collection created here is replaced at once by the one returned from the
                    ' split call.
                    include_tables = New Collection
                    include_tables = splitup_line_coll(removebrak(ParamVal), ",", True, True, False, "", False, False, False, False, False)
                Case "exclude"
                    exclude_tables = New Collection
                    exclude_tables = splitup_line_coll(removebrak(ParamVal), ",", True, True, False, "", False, False, False, False, False)

                Case "compoptions"
                    compopts = removebrak(ParamVal)
                Case "reportfile"
                    report_filename = ParamVal
                Case "showrpt"
                    ' A non-numeric value becomes 0 instead of raising an error; "2" gives 2,
                    ' while "yes" gives 0.
                    If IsNumeric(ParamVal) Then
                        show_rpt_file = ParamVal
                    Else
                        show_rpt_file = 0
                    End If
                Case "showscript"
                    If IsNumeric(ParamVal) Then
                        show_script_file = ParamVal
                    Else
                        show_script_file = 0
                    End If
                Case "runscript"
                    If IsNumeric(ParamVal) Then
                        run_script_file = ParamVal
                    Else
                        run_script_file = 0
                    End If

                Case Else
                    FromString = "Unknown parameter: " & Param
            End Select
        Next p
        ' Returning here keeps the normal path from running into the error handler below.
        Return FromString

err_handler:
        Dim calling_proc As String = "AQTCompOptionsM.FromString"
        Dim msg As String = Err.Description
        Call err_msg_simple(calling_proc, msg, OptionString)
        Err.Description = msg
        ' On a runtime error the result is whatever message had been set before the failure, which
        ' is often an empty string.
        Return FromString
    End Function
    ''' <summary>
    ''' Deletes any earlier report and then writes the header; it returns the result of save_file,
    ''' or the exception message if something fails.
    ''' </summary>
    Function InitializeReport(ByVal compopts As datacomp_options_type) As String
        Dim retval As String = ""
        Try
            Call DeleteFile(report_filename)
            Dim outline As String = "Compare Multiple Tables run at " & Now & vbCrLf
            outline &= "Compare db=" & dbname1 & IIf(schema1 <> "", " schema=" & schema1, "") & vbCrLf
            outline &= "To      db=" & dbname2 & IIf(schema2 <> "", " schema=" & schema2, "") & vbCrLf
            outline &= vbCrLf
            Dim report_script_desc As String = CompareResyncDesc(compopts.gen_sql_flag, schema1, schema2, dbname1, dbname2)
            If report_script_desc = "" Then report_script_desc = "None"
            outline &= "Generate resync script=" & report_script_desc & vbCrLf
            outline &= "Resync script file name=" & compopts.gen_filename(0) & vbCrLf
            outline &= "Single script file=" & IIf(compopts.IsSingleScriptFile, "Yes", "No") & vbCrLf

            ' report script statements selected to generate
            Dim script_types As String = ""
            If compopts.gen_updates Then
                script_types = concat(script_types, "update", ", ")
            End If
            If compopts.gen_inserts Then
                script_types = concat(script_types, "insert", ", ")
            End If
            If compopts.gen_deletes Then
                script_types = concat(script_types, "delete", ", ")
            End If
            outline &= "Script statements=" & script_types & vbCrLf
            If compopts.gen_updates_as_delete_insert Then
                outline &= "Updates will be genned as deletes/inserts" & vbCrLf
            End If

            report_script_desc = IIf(run_script_file = 2, "Yes", "No")
            ' The script is reported as run only when it is a single file; for example, with
            ' run_script_file 2 and separate script files, the report explains that the script
            ' will not be run.
            If run_script_file = 2 And Not compopts.IsSingleScriptFile Then
                report_script_desc = "Will not be run as not using a single script file"
            End If
            outline &= "Run script file at end=" & report_script_desc & vbCrLf & vbCrLf

            Dim filterwork As String = filter
            If filterwork = "Filter objects" Then filterwork = ""
            If filterwork <> "" Then outline &= "filter=" & filterwork & vbCrLf
            If match_tables <> "" Then outline &= "match_tab=" & match_tables & vbCrLf
            If Not include_tables Is Nothing Then outline &= "include=" & collection_tostring(include_tables, ",", False, False, False) & vbCrLf
            If Not exclude_tables Is Nothing Then outline &= "exclude=" & collection_tostring(exclude_tables, ",", False, False, False) & vbCrLf

            retval = save_file(report_filename, outline, True, False, False, False, False, False)
        Catch ex As Exception
            retval = "Processing error writing the report file " & ex.Message
        End Try
        Return retval
    End Function
    ''' <summary>
    ''' Puts the table pair on the status label, when one is given, and then writes the same line to
    ''' the report.
    ''' </summary>
    Friend Function ReportBeforeCompare(ByVal compopt As datacomp_options_type, ByVal stat As System.Windows.Forms.ToolStripStatusLabel) As String
        Try
            Dim outline As String = "Comparing table " & compopt.table(0) & " to " & compopt.table(1)
            If Not stat Is Nothing Then stat.Text = outline
            ReportBeforeCompare = save_file(report_filename, outline, True, False, False, False, False, False)
        Catch ex As Exception
            ReportBeforeCompare = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Errors are ignored here, and so is the result of save_file, so a failed write of a single
    ''' line does not stop a run.
    ''' </summary>
    Friend Sub ReportWriteOne(ByVal outline As String)
        Try
            Call save_file(report_filename, outline, True, False, False, False, False, False)
        Catch ex As Exception

        End Try

    End Sub
    Friend Sub ReportWriteSeparator()
        Call ReportWriteOne(New String("-"c, 60))

    End Sub
    ''' <summary>
    ''' Builds the final summary, stores it in compare_result for the caller, puts it on the status
    ''' label and writes it to the report.
    ''' </summary>
    Friend Function ReportComplete(ByVal numcompares As Integer, ByVal tablesok As Integer, ByVal tablescomparedwitherr As Integer, ByVal tablesaborted As Integer, ByVal tableswithnopk As Integer, ByVal tableswithdiff As Integer, ByVal num_script_statements As Integer, ByRef compare_result As String, ByVal stat As System.Windows.Forms.ToolStripStatusLabel) As String
        Try
            Dim outline As String
            Dim retval As String
            Dim numcomparestables As Integer
            Dim outline2, outline3, outline4, outline5 As String
            Dim word_compare As String = "compare"
            Const tables_or_table = "table"
            If tablescomparedwitherr > 0 Then outline2 = ". " & format_word(word_compare, tablescomparedwitherr, True) & " had errors" Else outline2 = ""
            If tablesaborted > 0 Then outline3 = ". " & format_word(word_compare, tablesaborted, True) & " aborted" Else outline3 = ""
            If tableswithnopk > 0 Then outline4 = ". " & format_word(word_compare, tableswithnopk, True) & " not run as PKs not found" Else outline4 = ""
            If tableswithdiff > 0 Then outline5 = ". " & format_word(tables_or_table, tableswithdiff, True) & " different" Else outline5 = ""
            ' Tables skipped because no PK was found do not count as compared; for example, 10
            ' compares with 2 lacking PKs report 8 tables compared.
            numcomparestables = numcompares - tableswithnopk
            If numcomparestables = 0 Then
                outline = "No tables compared"
            Else
                outline = "Completed after comparing " & format_word(tables_or_table, numcomparestables, True) & ". " & format_word(tables_or_table, tablesok, False) & " same"
            End If
            ' The problem clauses are added in this order: different, aborted, no PK, then errors.
            retval = outline5 & outline3 & outline4 & outline2
            If retval <> "" Then
                outline &= retval
            Else
                ' This clause is added whenever none of the problem counts is above zero, even
                ' when the line says that no tables were compared.
                outline &= ". All tables compared successfully"
            End If
            If num_script_statements > 0 Then outline &= ". " & num_script_statements & " script statements written"
            compare_result = outline
            If Not stat Is Nothing Then stat.Text = outline

            ReportComplete = save_file(report_filename, outline, True, False, False, False, False, False)
        Catch ex As Exception
            ReportComplete = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Writes the result line, then, if rows went to the detail report, a line naming that file,
    ''' and then a blank separator line; each of these writes happens only if the write before it
    ''' returned an empty string.
    ''' </summary>
    Friend Function ReportAfterCompare(ByVal compopt As datacomp_options_type, ByVal result As String) As String
        Try
            ReportAfterCompare = save_file(report_filename, result, True, False, False, False, False, False)
            Dim outline As String
            If ReportAfterCompare = "" And compopt.report_rows_written <> 0 Then
                outline = "Information has been written to " & compopt.actual_reportfile
                ReportAfterCompare = save_file(report_filename, outline, True, False, False, False, False, False)
            End If
            If ReportAfterCompare = "" Then
                ReportAfterCompare = save_file(report_filename, "", True, False, False, False, False, False)
            End If
        Catch ex As Exception
            ReportAfterCompare = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Looks up the catalog objects for the two named databases; an empty name just clears that
    ''' object, and returns an empty string when there is no problem.
    ''' </summary>
    Friend Function SetDatabases() As String
        Dim msg As String = "You are not signed onto database "
        SetDatabases = ""
        If dbname1 <> "" Then
            dbs1 = Databases.GetDBWithName(dbname1)
            If dbs1 Is Nothing Then SetDatabases = msg & dbname1
        Else
            dbs1 = Nothing
        End If

        If dbname2 <> "" Then
            dbs2 = Databases.GetDBWithName(dbname2)
            If dbs2 Is Nothing Then
                ' When both lookups fail, the two names are joined in one message, giving "You are
                ' not signed onto database A or database B".
                If SetDatabases <> "" Then
                    SetDatabases = SetDatabases & " or database " & dbname2
                Else
                    SetDatabases = msg & dbname2
                End If
            End If
        Else
            dbs2 = Nothing
        End If
    End Function
End Class
