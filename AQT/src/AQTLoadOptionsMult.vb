''' <summary>
''' Options of a load of several tables (dbaloadM and the batch command "--aqt loadmult"): into
''' which database and schema, from a database's tables, a directory's files or an Excel file's
''' worksheets, with the options of each table's load in loadopts.
''' </summary>
Public Class AQTLoadOptionsMult
    Inherits AQTMultObjects
    ''' <summary>
    ''' SetDatabases sets db from dbname, and GetTargetColl reads it.
    ''' </summary>
    Public db As AQTDatabase
    Public dbname As String = ""
    Public schema As String = ""
    Public source_type As String = "F" ' T table, F files, X Excel worksheets
    Public source_db As AQTDatabase
    Public source_dbname As String = ""
    Public source_schema As String = ""
    Public directory As String = ""
    ''' <summary>
    ''' filetype is kept without its dot and is used both in the pattern "*." &amp; filetype and in
    ''' the command.
    ''' </summary>
    Public filetype As String = "csv"
    Public delim As String = ","
    Public first_line_has_colnames As Boolean = True
    Public excel_filename As String = ""
    Public create_table_mode As Boolean
    Public loadopts As String = "" ' AQTLoadOptions as a string, without the command
    Public show_report_file As Short = 1 ' 0 never, 1 prompt, 2 always

    ''' <summary>
    ''' Uses the same layout as AQTLoadOptions, a letter and then its long name, but has no Q.
    ''' ToString writes the entry after the letter, and FromString maps a long name back to the
    ''' entry before it.
    ''' </summary>
    Private Shared ReadOnly sources() As String = {"T", "table", "F", "file", "X", "excel"}

    Public Sub New()
        ' report_filename starts as a file in a load folder under the default directory.
        ' FromString replaces it when the command has a reportfile key.
        actiontype = "Load"
        report_filename = opt.defdir.value & "\load\loadmult.txt"
    End Sub

    Public Overrides Function ToString() As String
        ' dbs, source, reportfile and showrpt are written every time. The other keys are written
        ' only when set or when they differ from their defaults; for example, a T source adds
        ' fromdbs and skips the file and Excel keys.
        Dim s As String = "--aqt loadmult,dbs=" & dbname
        If schema <> "" Then s &= ",schema=" & schema
        s &= ",source=" & sources(Array.IndexOf(sources, source_type) + 1)
        Select Case source_type
            Case "T"
                s &= ",fromdbs=" & source_dbname
                If source_schema <> "" Then s &= ",fromschema=" & source_schema
            Case "F"
                ' dir is quoted because a path may hold commas, and delim goes through
                ' batch_delim_encode, as it does for a single load.
                s &= ",dir=""" & directory & """,filetype=" & filetype & ",delim=" & batch_delim_encode(delim)
            Case Else
                s &= ",excelfile=""" & excel_filename & """"
        End Select
        ' colnames is written only for files and worksheets, because a table source has no header
        ' line.
        If source_type <> "T" Then s &= ",colnames=" & set_yn(first_line_has_colnames, False)
        If create_table_mode Then s &= ",create=y"
        If filter <> "" Then s &= ",filter=""" & filter & """"
        ' match is written only when it differs from default_match_tables, while include and
        ' exclude are written whenever their collections exist.
        If match_tables <> default_match_tables Then s &= ",match=""" & match_tables & """"
        If include_tables IsNot Nothing Then s &= ",include=(" & collection_tostring(include_tables, ",") & ")"
        If exclude_tables IsNot Nothing Then s &= ",exclude=(" & collection_tostring(exclude_tables, ",") & ")"
        s &= ",reportfile=""" & report_filename & """,showrpt=" & show_report_file
        ' The single-load options are written in brackets so that their own commas do not split
        ' the loadmult command.
        If loadopts <> "" Then s &= ",loadopts=(" & loadopts & ")"
        Return s
    End Function

    ''' <summary>Reads a "--aqt loadmult" command; returns "" or the error.</summary>
    Public Function FromString(ByVal s As String) As String
        Dim n As String = "", v As String = ""
        ' Unlike AQTLoadOptions.FromString, this method requires the prefix, which is 15
        ' characters with its comma.
        If Left(s, 15) <> "--aqt loadmult," Then Return "Not an AQT loadmult spec"
        ' Nothing here resets the fields, so any field the command does not name keeps its current
        ' value.
        FromString = ""
        For Each p As String In splitup_line_coll(Mid(s, 16), ",", True, True, True)
            split_two(p, "=", n, v, True)
            ' Bracketed values keep their brackets at this step; the include, exclude and loadopts
            ' cases strip them below.
            If Left(v, 1) <> "(" Then v = removechar(v, """")
            Select Case LCase(n)
                Case "dbs"
                    dbname = v
                Case "schema"
                    schema = v
                Case "source"
                    Dim k As Integer = Array.IndexOf(sources, LCase(v))
                    ' Because names are compared in lowercase, only the long names match. They sit
                    ' at odd indexes and map to the letter before them; any other value, including
                    ' the -1 of a miss, ends the read with an error.
                    If k Mod 2 = 1 Then source_type = sources(k - 1) Else Return "Unknown source " & v
                Case "fromdbs"
                    source_dbname = v
                Case "fromschema"
                    source_schema = v
                Case "dir"
                    directory = v
                Case "filetype"
                    filetype = v
                Case "delim"
                    delim = batch_delim_decode(v)
                Case "excelfile"
                    excel_filename = v
                Case "colnames"
                    first_line_has_colnames = is_yes(v)
                Case "create"
                    create_table_mode = is_yes(v)
                Case "filter"
                    filter = v
                Case "match"
                    match_tables = v
                Case "include"
                    include_tables = splitup_line_coll(removebrak(v), ",", True, True)
                Case "exclude"
                    exclude_tables = splitup_line_coll(removebrak(v), ",", True, True)
                Case "reportfile"
                    report_filename = v
                Case "showrpt"
                    show_report_file = Val(v)
                Case "loadopts"
                    loadopts = removebrak(v)
                Case Else
                    ' An unknown name is recorded, but the loop goes on, so later keys are still
                    ' read and the last unknown name is the one reported.
                    FromString = "Unknown parameter: " & n
            End Select
        Next
    End Function

    ''' <summary>Finds the target and source databases by name; returns "" or the names not signed onto.</summary>
    Public Function SetDatabases() As String
        Dim msg As String = ""
        ' With an empty dbname, db keeps whatever it held before. The name is added to the message
        ' only when db is still Nothing.
        If dbname <> "" Then db = Databases.GetDBWithName(dbname)
        If db Is Nothing Then msg = dbname
        If source_type = "T" Then
            If source_dbname <> "" Then source_db = Databases.GetDBWithName(source_dbname)
            ' The source database is checked only for a table source, and its name is joined to
            ' the message through concat.
            If source_db Is Nothing Then msg = concat(msg, source_dbname, " or database ")
        End If
        If msg <> "" Then Return "You are not signed onto database " & msg
        Return ""
    End Function

    ''' <summary>The tables of the target schema.</summary>
    Public Function GetTargetColl(ByVal refresh As Boolean) As Collection
        ' Returns an empty collection until SetDatabases has found db, so callers need not test
        ' for Nothing.
        If db Is Nothing Then Return New Collection
        Return GetTableCollection2(db, schema, refresh)
    End Function

    ''' <summary>The tables of the source schema.</summary>
    Public Function GetSourceColl(ByVal refresh As Boolean) As Collection
        If source_db Is Nothing Then Return New Collection
        Return GetTableCollection2(source_db, source_schema, refresh)
    End Function

    ''' <summary>The names, without the type, of the directory's files of filetype.</summary>
    Public Function GetFilesInDirectory() As Collection
        Dim coll As New Collection
        ' A directory that does not exist gives an empty collection rather than an exception.
        If System.IO.Directory.Exists(directory) Then
            For Each f As String In System.IO.Directory.GetFiles(directory, "*." & filetype)
                ' Only the bare names are kept; for example, filetype "csv" and the file
                ' orders.csv give "orders".
                coll.Add(System.IO.Path.GetFileNameWithoutExtension(f))
            Next
        End If
        Return coll
    End Function

    Public Function GetWorksheetsInExcelFile(ByVal statmsg As ToolStripStatusLabel) As Collection
        Dim engine As New Syncfusion.XlsIO.ExcelEngine
        Dim wb As Syncfusion.XlsIO.IWorkbook = Nothing
        Dim errmsg As String = ""
        Try
            wb = excel_open_workbook(excel_filename, engine.Excel, wb, errmsg, Nothing, statmsg, True)
            ' A Nothing workbook counts as failure: errmsg is shown in statmsg when one is given,
            ' and the caller gets an empty collection.
            If wb Is Nothing Then
                If statmsg IsNot Nothing Then statmsg.Text = errmsg
                Return New Collection
            End If
            Return excel_get_sheets_in_workbook(wb)
        Finally
            ' The Finally block runs after the early return and after the sheet collection is
            ' built, so the workbook is closed and the engine disposed on every path.
            If wb IsNot Nothing Then wb.Close()
            engine.Dispose()
        End Try
    End Function

    ''' <summary>Starts the report file with what the run is to do; returns "" or the error.</summary>
    Public Function InitializeReport() As String
        Dim outline As String = "Load Multiple Tables run at " & Now & vbCrLf
        outline &= "Load into db=" & dbname & IIf(schema <> "", " schema=" & schema, "") & vbCrLf
        Select Case source_type
            Case "T"
                outline &= "From      db=" & source_dbname & IIf(source_schema <> "", " schema=" & source_schema, "") & vbCrLf
            Case "F"
                outline &= "From files " & directory & "\*." & filetype & vbCrLf
            Case Else
                outline &= "From worksheets of " & excel_filename & vbCrLf
        End Select
        If create_table_mode Then outline &= "Tables are created" & vbCrLf
        If filter <> "" Then outline &= "filter=" & filter & vbCrLf
        ' Unlike ToString, this lists match whenever it is not empty, even when it equals the
        ' default.
        If match_tables <> "" Then outline &= "match_tab=" & match_tables & vbCrLf
        If include_tables IsNot Nothing Then outline &= "include=" & collection_tostring(include_tables, ",") & vbCrLf
        If exclude_tables IsNot Nothing Then outline &= "exclude=" & collection_tostring(exclude_tables, ",") & vbCrLf
        outline &= "Load options=" & loadopts & vbCrLf
        ' Deletes any earlier report first, so this method must run before the per-table report
        ' methods, or their lines would be deleted with it.
        DeleteFile(report_filename)
        Return save_file(report_filename, outline, True, False, False, False, False, True)
    End Function

    Public Function ReportBeforeLoad(ByVal lo As AQTLoadOptions, ByVal stat As ToolStripStatusLabel) As String
        Dim outline As String = "Loading table " & lo.Tname & " from "
        Select Case lo.source_type
            Case "T"
                outline &= lo.source_tname
            Case "F"
                outline &= lo.filename
            Case Else
                outline &= "worksheet " & lo.sheetname
        End Select
        ' The line is shown in the status label when one is given, and is then also written to
        ' report_filename.
        If stat IsNot Nothing Then stat.Text = outline
        Return save_file(report_filename, outline & vbCrLf, True, False)
    End Function

    Public Function ReportAfterLoad(ByVal lo As AQTLoadOptions, ByVal result As String) As String
        Dim outline As String = result & vbCrLf
        ' A pointer to the load's own report is added only when that load wrote rows to it. The
        ' extra vbCrLf below leaves a blank line between loads.
        If lo.report_rows_written <> 0 Then outline &= "Information has been written to " & lo.actual_reportfile & vbCrLf
        Return save_file(report_filename, outline & vbCrLf, True, False)
    End Function

    Public Function ReportAborted() As String
        Return save_file(report_filename, "Load aborted" & vbCrLf, True, False)
    End Function

    Public Function ReportComplete(ByVal numloads As Integer, ByVal numerrors As Integer, ByVal numaborted As Integer, ByVal stat As ToolStripStatusLabel) As String
        Dim outline As String = "Completed after loading " & format_word("table", numloads, True)
        ' The error and abort sentences are added only when their counts are above zero, so a
        ' clean run reports only the number of tables loaded.
        If numerrors > 0 Then outline &= ". " & format_word("load", numerrors, True) & " had errors"
        If numaborted > 0 Then outline &= ". " & format_word("load", numaborted, True) & " aborted"
        If stat IsNot Nothing Then stat.Text = outline
        Return save_file(report_filename, outline & vbCrLf, True, False)
    End Function
End Class
