''' <summary>
''' Options of a data load (dbaload, dbaloadM and the batch command "--aqt load"). ToString writes
''' them as that command, with only the values that differ from the defaults, and FromString reads
''' it back; the program keeps the last ones in the setting Loadopts.
''' </summary>
Public Class AQTLoadOptions
    ''' <summary>A function applied to the values loaded into columns of a type.</summary>
    Public Class colfunction_type
        ''' <summary>
        ''' coltype is compared with the column's type, and colfunction is the function to apply.
        ''' FromString fills the pair from one "coltype:colfunction" item of the colfuncs list, and
        ''' ToString writes it back the same way.
        ''' </summary>
        Public coltype As String = "" ' type name contained in the column's type, or "*" and the exact type
        Public colfunction As String = ""
    End Class

    ' target
    Public db As AQTDatabase
    ''' <summary>
    ''' The keyword "dbs" sets this field, while the keyword "dbname" sets database_name. ToString
    ''' writes dbs and tab even when they equal their defaults.
    ''' </summary>
    Public dbname As String = ""
    Public Tname As String = ""
    Public database_name As String = "" ' database of tables created in DB2 z/OS
    Public tablespace_name As String = ""
    Public column_spec As String = ""
    Public column_spec_types As String = ""
    Public column_null As String = ""
    Public load_spec As String = ""
    Public load_spec_names As String = ""
    Public load_spec_types As String = ""
    Public update_pk As String = ""
    Public type_mapping As String = ""
    ''' <summary>
    ''' Holds only colfunction_type items. It is not in keywords, so ToString and FromString handle
    ''' it on their own as "colfuncs=(type:function;type:function)", and SetDefaults replaces it
    ''' with an empty collection.
    ''' </summary>
    Public colfunctions As New Collection ' colfunction_type

    ' source: F file, X Excel, T table, Q query
    Public source_type As String = "F"
    Public filename As String = ""
    ''' <summary>
    ''' Has no keyword. FromString copies each filename it reads into this field too, and
    ''' SetDefaults leaves it unchanged.
    ''' </summary>
    Public local_filename As String = ""
    Public file_encoding As String = ""
    Public fileheader As Boolean
    Public ignoreblank As Boolean
    Public delim As String = ","
    Public sdelim As String = """"
    ''' <summary>
    ''' fixed_format has no keyword, so neither the command string nor SetDefaults changes it.
    ''' </summary>
    Public fixed_format As Boolean
    Public sheetname As String = ""
    Public xl_start_row As Integer
    Public xl_start_col As Integer
    Public xl_end_row As Integer
    Public xl_end_col As Integer
    Public xl_use_native As Boolean
    Public xl_readonly As Boolean
    Public format_dates As Boolean
    Public source_dbname As String = ""
    Public source_tname As String = ""
    Public querytext As String = ""
    Public same_schema_name As Boolean
    Public same_name As Boolean

    ' how
    Public Mode As Short
    ''' <summary>
    ''' startrow and rows_before_commit default to 1 through their initializers, which SetDefaults
    ''' copies from a fresh instance. numrows has no initializer, so it defaults to 0.
    ''' </summary>
    Public startrow As Integer = 1
    Public numrows As Integer
    Public rows_before_commit As Integer = 1
    Public create_table As Boolean
    Public create_table_prompt As Boolean = True
    Public create_scan_rows As Integer = 100
    Public drop_table As Boolean
    Public delete_contents As Boolean
    Public drop_warning As Boolean = True
    Public del_warning As Boolean = True
    Public insert_mode As Boolean
    Public update_mode As Boolean
    Public gen_script As Boolean
    Public use_bulk_insert As Boolean
    Public bulk_statement_limit As Integer = 100
    Public identity_insert As Boolean
    Public nullifblank As Boolean = True
    Public todate As Boolean = True
    Public right_trim_strings As Boolean
    Public truncate_strings As Boolean
    Public truncate_string_report As Boolean
    Public remove_commas As Boolean
    Public convert_comma_to_dec As Boolean
    Public preview_mode As Boolean

    ' errors and duplicates
    Public reportfile As String = ""
    Public errorfile As String = ""
    Public dupfile As String = ""
    Public dup_continue As Boolean = True
    Public dup_stopafter As Integer = 20
    Public dup_commit As Boolean = True
    Public err_continue As Boolean
    Public err_stopafter As Integer = 20
    Public err_commit As Boolean = True

    ' state of one load
    Public actual_reportfile As String = ""
    Public actual_errorfile As String = ""
    Public actual_dupfile As String = ""
    Public DL_reportfile As String = ""
    Public DL_errorfile As String = ""
    Public DL_dupfile As String = ""
    Public reportx As Integer ' file number of the open report
    Public report_rows_written As Integer
    Public error_rows_written As Integer
    Public dup_rows_written As Integer
    Public rows_read As Integer
    Public rows_loaded As Integer

    ' Keyword of the load command and the field it sets. Lists are written in brackets.
    Private Shared ReadOnly keywords(,) As String = {
        {"dbs", "dbname"}, {"tab", "Tname"}, {"dbname", "database_name"}, {"tabspace", "tablespace_name"},
        {"tabcols", "column_spec"}, {"tabcols_types", "column_spec_types"}, {"tabcols_nulls", "column_null"},
        {"loadcols", "load_spec"}, {"loadcols_names", "load_spec_names"}, {"loadcols_types", "load_spec_types"},
        {"pk", "update_pk"}, {"typemap", "type_mapping"},
        {"source", "source_type"}, {"filename", "filename"}, {"encoding", "file_encoding"},
        {"fileheader", "fileheader"}, {"ignoreblank", "ignoreblank"}, {"delim", "delim"}, {"sdelim", "sdelim"},
        {"sheet", "sheetname"}, {"xl_srow", "xl_start_row"}, {"xl_scol", "xl_start_col"},
        {"xl_erow", "xl_end_row"}, {"xl_ecol", "xl_end_col"}, {"xlnative", "xl_use_native"},
        {"xlreadonly", "xl_readonly"}, {"xldates", "format_dates"},
        {"fromdbs", "source_dbname"}, {"fromtab", "source_tname"}, {"querytext", "querytext"},
        {"sameschema", "same_schema_name"}, {"samename", "same_name"},
        {"mode", "Mode"}, {"startrow", "startrow"}, {"numrows", "numrows"}, {"commitrows", "rows_before_commit"},
        {"tabcreate", "create_table"}, {"tabprompt", "create_table_prompt"}, {"tabdrop", "drop_table"},
        {"del", "delete_contents"}, {"dropwarn", "drop_warning"}, {"delwarn", "del_warning"},
        {"imode", "insert_mode"}, {"umode", "update_mode"}, {"script", "gen_script"},
        {"bulk", "use_bulk_insert"}, {"bulklimit", "bulk_statement_limit"}, {"ident", "identity_insert"},
        {"nullifblank", "nullifblank"}, {"todate", "todate"}, {"rtrim", "right_trim_strings"},
        {"truncate", "truncate_strings"}, {"truncreport", "truncate_string_report"},
        {"remcommas", "remove_commas"}, {"commadec", "convert_comma_to_dec"},
        {"reportfile", "reportfile"}, {"errorfile", "errorfile"}, {"dupfile", "dupfile"},
        {"dupcont", "dup_continue"}, {"dupstopafter", "dup_stopafter"}, {"dupcommit", "dup_commit"},
        {"errcont", "err_continue"}, {"errstopafter", "err_stopafter"}, {"errcommit", "err_commit"}}
    ''' <summary>
    ''' Pairs of a one-letter code and its long name. format_value writes the entry after the
    ''' letter, and FromString maps a long name back to the entry before it, so each letter must
    ''' stay at an even index and each name at an odd one.
    ''' </summary>
    Private Shared ReadOnly sources() As String = {"F", "file", "X", "excel", "T", "table", "Q", "query"}

    ''' <summary>
    ''' With False, only the field initializers apply, which is what SetDefaults uses as its
    ''' template. With True, reportfile, errorfile and dupfile also get their paths in the default
    ''' directory.
    ''' </summary>
    Public Sub New(ByVal set_default_values As Boolean)
        If set_default_values Then SetDefaults()
    End Sub

    ''' <summary>
    ''' Resets only the fields named in keywords, copying each one from an instance built with False
    ''' so that the field initializers act as the defaults. Building that instance with True would
    ''' call SetDefaults again, without end.
    ''' </summary>
    Public Sub SetDefaults()
        Dim d As New AQTLoadOptions(False)
        For i As Integer = 0 To keywords.GetUpperBound(0)
            ' GetField looks up a public field by its exact name, so every second entry of
            ' keywords must match a field declared above. A misspelt name gives Nothing, and the
            ' next line then throws.
            Dim fi As Reflection.FieldInfo = GetType(AQTLoadOptions).GetField(keywords(i, 1))
            fi.SetValue(Me, fi.GetValue(d))
        Next
        ' These replace the empty initializers, so a default instance has three CSV paths in the
        ' default directory. ToString leaves out the file keywords only while they still equal
        ' these paths.
        reportfile = opt.defdir.value & "\load_report.csv"
        errorfile = opt.defdir.value & "\load_errors.csv"
        dupfile = opt.defdir.value & "\load_dups.csv"
        colfunctions = New Collection
    End Sub

    Public ReadOnly Property source_isfile() As Boolean
        Get
            ' True for the F (file) and X (Excel) sources, false for T and Q.
            Return source_type = "F" Or source_type = "X"
        End Get
    End Property

    ''' <summary>The encoding chosen for the source file, or Nothing for the reader's own choice.</summary>
    Public Function GetEncoding() As System.Text.Encoding
        ' Encoding.GetEncoding throws on a name it does not know. Catching that makes a bad name
        ' fall back to Nothing, the same as an empty one.
        If file_encoding = "" Then Return Nothing
        Try
            Return System.Text.Encoding.GetEncoding(file_encoding)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Nothing sets fixed_format, so there is no fixed-width layout to read positions from.</summary>
    Public Sub Fixed_Get_Positions()
    End Sub

    Public Function Clone() As AQTLoadOptions
        ' MemberwiseClone copies each field shallowly. Only colfunctions gets a new collection, so
        ' adding or removing items in the copy leaves the original unchanged, though both still
        ' hold the same colfunction_type objects.
        Dim c As AQTLoadOptions = CType(MemberwiseClone(), AQTLoadOptions)
        c.colfunctions = New Collection
        For Each cf As colfunction_type In colfunctions
            c.colfunctions.Add(cf)
        Next
        Return c
    End Function

    Public Overrides Function ToString() As String
        ' Compares against an instance built with True, so the three default file paths also count
        ' as defaults.
        Dim d As New AQTLoadOptions(True)
        Dim res As String = "--aqt load"
        For i As Integer = 0 To keywords.GetUpperBound(0)
            Dim fi As Reflection.FieldInfo = GetType(AQTLoadOptions).GetField(keywords(i, 1))
            Dim v As Object = fi.GetValue(Me)
            ' dbs and tab are written even when empty. Any other key is written only when
            ' Object.Equals finds its boxed value differs by value from the default. For example,
            ' rows_before_commit 500 against the default 1 adds ",commitrows=500", while numrows 0
            ' is left out.
            If keywords(i, 0) = "dbs" Or keywords(i, 0) = "tab" Or Not Object.Equals(v, fi.GetValue(d)) Then
                res = res & "," & keywords(i, 0) & "=" & format_value(keywords(i, 0), v)
            End If
        Next
        If colfunctions.Count > 0 Then
            Dim s As String = ""
            For Each cf As colfunction_type In colfunctions
                ' Items are joined with ";" and each is written as "coltype:colfunction", so two
                ' items give, for example, "colfuncs=(CHAR:f1;INT:f2)".
                s = s & IIf(s = "", "", ";") & cf.coltype & ":" & cf.colfunction
            Next
            res = res & ",colfuncs=(" & s & ")"
        End If
        Return res
    End Function

    Private Function format_value(ByVal key As String, ByVal v As Object) As String
        ' Boolean fields are written as y or n before any key-specific case is checked, and
        ' FromString reads them back with is_yes.
        If TypeOf v Is Boolean Then Return IIf(v, "y", "n")
        Select Case key
            Case "source"
                ' Finds the letter and writes the long name after it. For example, "X" is at index
                ' 2, so sources(3) gives "excel".
                Return sources(Array.IndexOf(sources, v) + 1)
            Case "mode"
                Return load_format_mode(v)
            Case "delim", "sdelim"
                Return batch_delim_encode(v)
            Case "querytext"
                ' Wraps the query in double quotes and writes each quote inside it as &dquote.;
                ' FromString turns these back into quotes after removing the outer ones.
                Return """" & Replace(clean_text(v, 10000), """", "&dquote.") & """"
            Case "tabcols", "tabcols_types", "tabcols_nulls", "loadcols", "loadcols_names", "loadcols_types", "pk"
                ' Column lists are written in brackets so that the commas inside them stay part of
                ' one value.
                Return "(" & v & ")"
        End Select
        ' Any other value that holds a comma is quoted, because the options themselves are joined
        ' with commas. A value without a comma is returned as it is, and a number is returned as
        ' its text.
        If InStr(v, ",") > 0 Then Return """" & v & """"
        Return v
    End Function

    ''' <summary>
    ''' Reads a "--aqt load" command, or its options without the command. With set_default_values
    ''' every option it leaves out takes its default, else it keeps its value. Returns "" or the error.
    ''' </summary>
    Public Function FromString(ByVal s As String, ByVal set_default_values As Boolean) As String
        Dim n As String = "", v As String = ""
        ' The prefix, with its comma, is exactly 11 characters, so Mid from position 12 keeps only
        ' the options. A string without the prefix is read as bare options.
        If Left(s, 11) = "--aqt load," Then s = Mid(s, 12)
        ' Without set_default_values, every field that s does not name keeps its current value, so
        ' the string changes only what it lists.
        If set_default_values Then SetDefaults()
        For Each w As String In splitup_line_coll(s, ",", True, True, True)
            split_two(w, "=", n, v, True)
            n = LCase(n)
            If n = "colfuncs" Then
                ' A colfuncs entry replaces the whole list rather than adding to it. It skips the
                ' keyword lookup below because colfuncs has no row in keywords.
                colfunctions = New Collection
                For Each c As String In splitup_line_coll(removebrak(v), ";", True)
                    Dim cf As New colfunction_type
                    split_two(c, ":", cf.coltype, cf.colfunction, True)
                    colfunctions.Add(cf)
                Next
                Continue For
            End If
            Dim i As Integer = 0
            ' AndAlso stops the test once i passes the last row, so keywords(i, 0) is never read
            ' out of range. Names are compared after LCase, so the keywords must stay in
            ' lowercase.
            Do While i <= keywords.GetUpperBound(0) AndAlso keywords(i, 0) <> n
                i += 1
            Loop
            ' An unknown name ends the read at once, and the fields set by earlier entries stay
            ' changed.
            If i > keywords.GetUpperBound(0) Then Return "Unknown parameter: " & n
            Dim fi As Reflection.FieldInfo = GetType(AQTLoadOptions).GetField(keywords(i, 1))
            Select Case n
                Case "source"
                    Dim k As Integer = Array.IndexOf(sources, LCase(v))
                    ' Only the long names sit at odd indexes, so "excel" at index 3 becomes "X".
                    ' Because v was lowercased, a single letter is not found: the miss gives -1,
                    ' and -1 Mod 2 is -1 in VB, so source_type keeps its value, as it does for any
                    ' even index.
                    If k Mod 2 = 1 Then v = sources(k - 1) Else v = source_type
                Case "mode"
                    v = load_unformat_mode(v)
                Case "delim", "sdelim"
                    v = batch_delim_decode(v)
                Case "querytext"
                    v = Replace(removechar(v, """"), "&dquote.", """")
                Case "filename"
                    local_filename = v
                Case Else
                    ' Any other bracketed value loses its brackets, and every other value loses
                    ' its double quotes, which undoes what format_value adds.
                    If Left(v, 1) = "(" Then v = removebrak(v) Else v = removechar(v, """")
            End Select
            ' The field's declared type picks the conversion: Boolean goes through is_yes, String
            ' is set as it is, and Short or Integer goes through Val. For example, "startrow=5"
            ' gives 5.0, which ChangeType turns into the Integer 5; text that Val cannot read
            ' gives 0.
            If fi.FieldType Is GetType(Boolean) Then
                fi.SetValue(Me, is_yes(v))
            ElseIf fi.FieldType Is GetType(String) Then
                fi.SetValue(Me, v)
            Else
                fi.SetValue(Me, Convert.ChangeType(Val(v), fi.FieldType))
            End If
        Next
        Return ""
    End Function
End Class
