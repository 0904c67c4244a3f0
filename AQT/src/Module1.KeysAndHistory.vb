' Module-level helpers that tidy view definitions, load foreign keys and indexes into the shared
' f_keys and ix_list collections, and read and write the Chr(3)-delimited SQL history files.
' get_view_text cuts a view definition down to its body. getODBCForeignKeys and getODBCIndexes
' each record a cache key (table, database, and for keys the relation type) so that a later call
' with checkcache set can return without querying again. The history routines split each line into
' numbered fields, put them in a grid or rewrite them to a new file, and append lines through
' history_write_one.
Imports System.Data.SqlClient
Imports System.Exception
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Math
Imports aqt.AQTADONET
Imports Microsoft.VisualBasic.FileIO
Imports System.Collections.ObjectModel
Imports aqtdbinterface

Imports Syncfusion.Diagram
Imports Syncfusion.Windows.Forms.Diagram
Imports Syncfusion.Diagram.Base


Partial Module Module1

    ''' <summary>
    ''' Relation type ("P" or another value) of the foreign keys held in f_keys, kept with
    ''' fk_tabname and fk_dbname as the cache key checked by getODBCForeignKeys.
    ''' </summary>
    Private fk_ctype As String = ""





    Public Function get_view_text(ByRef db As AQTDatabase, ByVal viewdefn As String) As String

        Dim idx As Integer
        Dim words(2) As String
        Dim newline As String
        Dim start_pos As Integer
        Dim limit_pos As Short
        Dim quoted As Boolean

        idx = 0
        init_array(words)
        newline = ""


        ' Every replacement swaps one character for one space, so positions found in newline also
        ' index the same characters in viewdefn.
        newline = Replace(viewdefn, Chr(13), " ")


        newline = Replace(newline, vbCr, " ")
        newline = Replace(newline, vbLf, " ")
        newline = Replace(newline, vbTab, " ")
        newline = Replace(newline, vbNullChar, " ")


        ' For aqt_type values other than O, B and 4, the header up to the first " as " (or ")as ")
        ' is dropped. For "create view v as select 1", " as " is found at 14 and start_pos is 18,
        ' the "s" of select.
        If db.aqt_type <> "O" And db.aqt_type <> "B" And db.aqt_type <> "4" Then

            idx = InStr(1, newline, " as ", CompareMethod.Text)

            If idx = 0 Then idx = InStr(1, newline, ")as ", CompareMethod.Text)
            If idx > 0 Then
                start_pos = idx + 4
                limit_pos = 1
                quoted = False
                ' The position findnb returns from start_pos is used to cut both the original and
                ' the normalised text, so the two stay aligned.
                idx = findnb(newline, start_pos, limit_pos, quoted)
                viewdefn = Trim(Mid(viewdefn, idx))
                newline = Trim(Mid(newline, idx))
            End If
        End If


        ' Only the last " with " counts, so a WITH inside the view body is left alone unless it is
        ' the final one.
        idx = InStrRev(newline, " with ", -1, CompareMethod.Text)
        If idx > 0 Then


            ' Only the first two words after "with" are compared below.
            splitup_line_simple(Mid(newline, idx + 6), " ", 2, words, True, True, True, True, "", False, False, False)


            ' Matches trailing clauses such as WITH CHECK OPTION, WITH CASCADED CHECK OPTION and
            ' WITH READ ONLY. Left(viewdefn, idx) keeps the text up to the space before "with".
            If StrComp(words(1), "check", CompareMethod.Text) = 0 Or StrComp(words(2), "check", CompareMethod.Text) = 0 Or StrComp(words(1), "read", CompareMethod.Text) = 0 Then viewdefn = Left(viewdefn, idx)
        End If

        viewdefn = Trim(viewdefn)
        ' trim off trailing \r\n
        If (Right(viewdefn, 2) = vbCrLf) Then
            ' Trim only removes spaces, so a CR LF pair left at the end is cut off here and the
            ' rest is trimmed again.
            viewdefn = Trim(Mid(viewdefn, 1, Len(viewdefn) - 2))
        End If
        get_view_text = Trim(viewdefn)
    End Function

    ''' <summary>
    ''' Fills f_keys with the foreign keys of one table, using either a catalog query
    ''' (get_FK_system) or the driver's GetForeignKeys. j is passed only to get_FK_system. Errors
    ''' are reported and the trace still runs, so f_keys may be partly filled.
    ''' </summary>
    Public Sub getODBCForeignKeys(ByRef db As AQTDatabase, ByRef j As Short, ByRef creator As String, ByRef Tname As String, ByRef ctype_Renamed As String, Optional ByRef checkcache As Boolean = False)

        Dim qry As String
        Dim num_keys As Short
        Dim num As Short
        Dim errmsg As String
        Dim idx As Short
        Dim fullname As String
        Dim f As fkobj
        Dim fkc As fkcolobj
        Dim my_tname, my_dbname As String
        Dim tn As String
        Dim xqry As String

        Const me_name = "getODBCForeignKeys"

        On Error GoTo err_handler

        Dim grp As AQTDBGroup
        grp = db.db_group


        qry = ""
        num_keys = 0
        num = 0
        idx = 0
        my_tname = ""
        my_dbname = ""
        fullname = ""
        tn = ""
        xqry = ""
        errmsg = ""

        If dbug Then mod_trace(me_name, get_dbname(db), creator, Tname, ctype_Renamed, "", "", "", "")


        If db Is Nothing Then

            Exit Sub
        End If

        If Not (dbopen(db)) Then
            If dbug Then mod_trace(me_name, "dbobj is nothing - database may have been closed", "", "", "", "", "", "", "")

            Exit Sub
        End If

        db.last_active = TimeString

        fullname = get_tabname(db, creator, Tname, False, "", False, False, "")
        If checkcache Then
            ' With checkcache set, a matching table, database and type means f_keys already holds
            ' this result.
            If (fk_tabname = fullname And fk_dbname = db.Name And fk_ctype = ctype_Renamed) Then

                Exit Sub
            End If
        End If


        ' The cache key is recorded before loading. A later checkcache call for the same table,
        ' database and type returns whatever f_keys holds at that point, without querying again.
        fk_tabname = fullname
        fk_dbname = db.Name
        fk_ctype = ctype_Renamed


        f_keys.Clear()

        ' When only creator is given, it is taken as the table name.
        If (creator <> "" And Tname = "") Then swap(creator, Tname)
        ' "P" reads the fktab_query count and any other type reads deptab_query. A positive count
        ' chooses the catalog-query path.
        If ctype_Renamed = "P" Then

            num_keys = grp.fktab_query
        Else

            num_keys = grp.deptab_query
        End If

        If num_keys > 0 Then


            get_FK_system(db, j, creator, Tname, ctype_Renamed, num_keys)
        Else

            ' A non-empty errmsg means the call failed. It is reported and f_keys stays empty.
            Dim fkey_collection As Collection = db.dbobj.GetForeignKeys(creator, Tname, ctype_Renamed, errmsg)

            If errmsg <> "" Then
                err_msg_simple(me_name, errmsg, "")
            Else

                For Each fkey As aqtdb_ForeignKey In fkey_collection

                    num_keys = num_keys + 1

                    f = New fkobj
                    f_keys.Add(f)
                    f.pk_dbname = fkey.pk_dbname
                    f.pk_schema = fkey.pk_schema
                    f.pk_tabname = fkey.pk_tabname
                    f.fk_dbname = fkey.fk_dbname
                    f.fk_schema = fkey.fk_schema
                    f.fk_tabname = fkey.fk_tabname
                    f.upd_rule = fkey.upd_rule
                    f.del_rule = fkey.del_rule
                    f.f_kname = fkey.f_kname

                    f.pk_fullname = get_tabname(db, f.pk_schema, f.pk_tabname, False, "", False, False, "")
                    f.fk_fullname = get_tabname(db, f.fk_schema, f.fk_tabname, False, "", False, False, "")


                    ' For aqt_type M, a Restrict rule is stored as "No Action".
                    If (db.aqt_type = "M") Then
                        If (f.upd_rule = "Restrict") Then
                            f.upd_rule = "No Action"
                        End If

                        If (f.del_rule = "Restrict") Then
                            f.del_rule = "No Action"
                        End If

                    End If

                    ' Column pairs are added in the order the driver returns them, so pk and fk
                    ' columns match by position.
                    For Each fkcol As aqtdb_ForeignKeyCol In fkey.fkcols


                        fkc = New fkcolobj
                        fkc.pk_colname = fkcol.pkcol
                        fkc.fk_colname = fkcol.fkcol
                        f.cols.Add(fkc)

                    Next

                    If dbug Then mod_trace("FK", f.pk_dbname, f.pk_schema, f.pk_tabname, f.fk_dbname, f.fk_schema, f.fk_tabname, "", "")

                Next
            End If

        End If

show_keys:
        ' The summary is built on every call but is only traced when dbug is set.
        xqry = "Get " & IIf(ctype_Renamed = "P", "parent ", "dep ") & "tabs for " & fk_tabname & ". Num found=" & f_keys.Count & vbCrLf
        If dbug Then
            num = 0
            For Each f In f_keys
                num = num + 1
                xqry = xqry & num & ": pktab=" & f.pk_tabname & " fktab=" & f.fk_tabname & " name=" & f.f_kname & " numcols=" & f.cols.Count & " pkcol1=" & f.pklist & " fkcol1=" & f.fklist & vbCrLf
            Next
            mod_trace(me_name, xqry, "", "", "", "", "", "", "")
        End If
        Exit Sub
err_handler:
        err_msg_simple(me_name, Err.Description, "")
        ' After an error, control goes on to the trace and exits normally.
        GoTo show_keys
    End Sub

    ''' <summary>
    ''' Fills ix_list with the named indexes of one table. The cache key (database, schema, table)
    ''' is compared after the creator/table swap, so it matches the swapped values.
    ''' </summary>
    Public Sub getODBCIndexes(ByRef db As AQTDatabase, ByRef creator As String, ByRef Tname As String, Optional ByRef checkcache As Boolean = False)

        On Error GoTo err_handler

        Dim msg As String = ""
        Dim num_keys As Short = 0
        Const me_name = "getODBCIndexes"

        'use GetIndexes of dbobj
        Dim xqry As String = ""
        If dbug Then mod_trace(me_name, get_dbname(db), creator, Tname, "", "", "", "", "")

        If (creator <> "" And Tname = "") Then swap(creator, Tname)


        If checkcache Then


            If (ix_schema = creator And ix_tabname = Tname And ix_dbname = db.Name) Then
                Exit Sub
            End If

        End If

        ' The key is recorded before the query runs, so a failed load still counts as cached for
        ' later checkcache calls.
        ix_dbname = db.Name
        ix_schema = creator
        ix_tabname = Tname

        Dim indexCollection As Collection = db.dbobj.GetIndexes(creator, Tname, errmsg)

        If ix_list Is Nothing Then
            ix_list = New Collection
        End If

        ix_list.Clear()

        Dim colstring As String = ""
        For Each index As aqtdb_Index In indexCollection

            Dim indx As New IndexType

            indx.Schema = index.IndexSchema
            ' Schema is blanked for aqt_type A and for a DBASE dbms_name.
            If (db.aqt_type = "A") Then
                indx.Schema = ""
            End If
            If (db.dbms_name = "DBASE") Then
                indx.Schema = ""
            End If
            indx.Name = index.IndexName
            ' Indexes with no name are skipped and are not added to ix_list.
            If (indx.Name = "") Then
                Continue For
            End If
            ix_list.Add(indx)

            indx.Unique = index.Unique

            colstring = ""

            For Each ixcol As aqtdb_IndexColumn In index.IndexCols

                Dim col As New IndexCol

                indx.Columns.Add(col)
                col.ColName = ixcol.IndexColName
                col.Asc = ixcol.Ascending
                col.ColPos = ixcol.OrdinalPosition

                ' Builds a readable column list. Columns A ascending and B descending give "A,
                ' B(desc)".
                colstring = colstring & IIf(colstring <> "", ", ", "") & col.ColName & IIf(ixcol.Ascending, "", "(desc)").ToString
            Next

            indx.Collist = colstring

        Next

show_indexes:
        xqry = "Indexes for " & ix_tabname & ". Num found=" & ix_list.Count & vbCrLf
        For Each indx As IndexType In ix_list
            xqry += num_keys & ": schema=" & indx.Schema & " name=" & indx.Name & " numcols=" & indx.Columns.Count & " cols=" & indx.Collist
        Next

        If dbug Then
            mod_trace(me_name, xqry, "", "", "", "", "", "", "")
        End If

        Exit Sub

err_handler:
        err_msg_simple(me_name, Err.Description, "")
        ' Errors are reported and the trace still runs, so ix_list holds whatever was loaded
        ' before the failure.
        GoTo show_indexes
    End Sub

    ''' <summary>
    ''' Rewrites the SQL history file into history_filename_new. Each kept line is parsed into
    ''' SQLHistory fields 1 to 9 and serialised again with To_String, limited to the hist_sql_length
    ''' option. Any error ends the conversion without a message.
    ''' </summary>
    Public Sub history_convert()
        Dim Line As String
        Dim inp As Collection
        Dim filename As String

        Dim words(10) As String

        init_array(words)

        If dbug Then mod_trace("history_convert", "", "", "", "", "", "", "", "")

        On Error GoTo err_handler
        filename = history_filename
        inp = read_file_lines(filename)

        ' The new file is deleted first because history_write_one appends, so running this twice
        ' would otherwise duplicate entries.
        DeleteFile(history_filename_new)
        For Each Line In inp

            ' Comment lines (leading ') and blank lines are skipped, and so are lines whose field
            ' 5, the SQL text, is empty.
            If Left(Line, 1) = "'" Then Continue For
            If Trim(Line) = "" Then Continue For

            splitup_line_simple(Line, Chr(3), SQL_ODBC_VER, words, True, True, False, False, "", False, False, False)

            If Trim(words(5)) = "" Then
                Continue For
            End If

            SQLHistory.time = words(1)
            SQLHistory.elapsed = words(2)
            SQLHistory.result = words(3)
            SQLHistory.savedas = words(4)
            SQLHistory.sqltext = words(5)
            SQLHistory.dbs = words(6)

            SQLHistory.query = words(7)
            SQLHistory.expl = words(8)
            SQLHistory.querytime = words(9)

            history_write_one(history_filename_new, SQLHistory.To_String(opt.hist_sql_length.value))

        Next
        Exit Sub
err_handler:
    End Sub

    ''' <summary>
    ''' Copies the procedure history file line by line into history_filename_proc_new. Empty lines
    ''' are dropped by history_write_one and errors end the copy silently.
    ''' </summary>
    Public Sub historyproc_convert()


        Dim line As String
        Dim filename As String
        Dim inp As Collection


        On Error GoTo err_handler
        filename = history_filename_proc
        inp = read_file_lines(filename)

        DeleteFile(history_filename_proc_new)
        For Each line In inp
            history_write_one(history_filename_proc_new, line)
        Next
        Exit Sub
err_handler:
    End Sub

    ''' <summary>
    ''' Adds one grid row for each history line whose field 5 is non-empty and whose field 1 parses
    ''' as a date. Comment and blank lines are skipped.
    ''' </summary>
    Public Sub history_read_proc_xg(ByRef fname As String, ByRef xg As Xceed.Grid.GridControl)
        Dim row As Xceed.Grid.DataRow
        Dim line As String
        Dim inp As Collection
        Dim num As Integer
        Dim D As DateTime
        Dim F As String
        Dim w(11) As String

        On Error GoTo err_handler
        D = DateTime.FromOADate(0)
        F = ""
        init_array(w)

        inp = read_file_lines(fname)
        num = 0


        For Each line In inp
            If Left(line, 1) = "'" Then Continue For
            If Trim(line) = "" Then Continue For

            splitup_line_simple(line, Chr(3), SQL_ROW_UPDATES, w, True, True, False, False, "", False, False, False)

            If Trim(w(5)) = "" Then
                Continue For
            End If
            ' Field 1 gives the date and time cells and is also kept raw in cell 10.
            If Not IsDate(w(1)) Then
                Continue For
            End If
            num = num + 1
            D = CDate(w(1))
            row = xg.DataRows.AddNew()

            row.Cells(0).Value = D.ToString(opt.date_format.value)
            row.Cells(1).Value = D.ToString(opt.time_format.value)
            row.Cells(2).Value = w(7)


            ' The table name is formatted with the database of the dbarunproc form, from schema
            ' w(4) and name w(5).
            row.Cells(3).Value = get_tabname(My.Forms.dbarunproc.db, w(4), w(5), False, "", False, False, "")
            ' Cell 4 shows field 6 with "|" turned into commas. Cell 9 below shows the same field
            ' with the Chr(1)/Chr(2) markers turned back into CR and LF.
            row.Cells(4).Value = Replace(w(6), "|", ",")
            row.Cells(5).Value = w(2)

            F = w(3)
            F = Replace(F, Chr(1), vbCr)
            F = Replace(F, Chr(2), vbLf)
            row.Cells(6).Value = F
            row.Cells(7).Value = w(4)
            row.Cells(8).Value = w(5)
            F = w(6)
            F = Replace(F, Chr(1), vbCr)

            F = Replace(F, Chr(2), vbLf)
            row.Cells(9).Value = F

            row.Cells(10).Value = w(1)
            ' num counts only accepted lines, so cell 11 holds a 1-based sequence number.
            row.Cells(11).Value = num.ToString
            row.Cells(12).Value = w(8)

            row.EndEdit()
            row = Nothing
        Next
        F = xg.Columns(11).Index


        Exit Sub
err_handler:
        Dim errmsg As String
        Dim msg As String
        Dim fullname As String
        msg = Err.Description

        errmsg = ""
        fullname = "history_read"

        err_msg_simple(fullname, msg, errmsg)
    End Sub

    ''' <summary>
    ''' Returns the SQL text (field 5) of the first line in history_filename_new whose field 8
    ''' equals explid. Returns an empty string if none matches or an error occurs.
    ''' </summary>
    Public Function history_get_sql_with_explainid(ByRef explid As String) As String

        Dim line As String
        Dim inp As Collection
        Dim sql As String
        Dim words(10) As String

        On Error GoTo err_handler

        line = ""

        init_array(words)
        sql = ""
        history_get_sql_with_explainid = ""

        inp = read_file_lines(history_filename_new)

        For Each line In inp
            splitup_line_simple(line, Chr(3), SQL_ODBC_VER, words, True, True, False, False, "", False, False, False)
            If words(8) = explid Then

                history_get_sql_with_explainid = words(5)
                Exit For

            End If
        Next

        Exit Function

err_handler:
        Dim msg As String

        msg = Err.Description

        err_msg_simple("history_explainid", msg, "")

    End Function

    ''' <summary>
    ''' Saves the column titles in their visible order, each followed by ";". For example,
    ''' "Date;Time;SQL;".
    ''' </summary>
    Public Sub history_save_column_order(ByVal xghist As Xceed.Grid.GridControl)

        Dim xx As String
        Dim i As Integer

        On Error GoTo err_handler
        xx = ""
        For i = 0 To xghist.Columns.Count - 1
            xx = xx & xghist.Columns.GetColumnAtVisibleIndex(i).Title & ";"
        Next

        Save_Setting(ZALVITRA, OPTIONS, xx, False, False, False)

        Exit Sub
err_handler:
    End Sub

    Public Sub history_set_column_order(ByVal xghist As Xceed.Grid.GridControl)
        Dim xx As String
        Dim i As Integer

        On Error GoTo err_handler


        xx = Get_Setting(ZALVITRA, OPTIONS, "hist_cols", False, False)
        If xx = "" Then Exit Sub

        ' words(1) holds the first title, so column words(i + 1) is moved to visible position i.
        ' At most 15 titles are split out.
        words_count = splitup_line_simple(xx, ";", 15, words, True, False, False, False, "", False, False, False)
        For i = 0 To xghist.Columns.Count - 1
            ' Titles that no longer name a column are skipped.
            If xghist.Columns(words(i + 1)) Is Nothing Then Continue For
            xghist.Columns(words(i + 1)).VisibleIndex = i
        Next

        Exit Sub
err_handler:
    End Sub

    ''' <summary>
    ''' Appends one line to fname and ignores an empty line. A write failure is shown only when
    ''' fname differs from history_error, the last file reported. Errors thrown while saving are
    ''' swallowed.
    ''' </summary>
    Public Sub history_write_one(ByRef fname As String, ByRef outline As String)
        Dim msg As String


        On Error GoTo history_err_1


        If Len(outline) > 0 Then

            msg = save_file_history(fname, outline)
            If (msg <> "") Then

                If (history_error <> fname) Then
                    history_error = fname
                    err_msg("Error writing to history file " + fname + vbCrLf + msg)
                End If
            End If
        End If

        Exit Sub
history_err_1:


    End Sub


    ''' <summary>
    ''' Puts num in front of txt and pluralises txt for any num other than 1. ("table",2) gives "2
    ''' tables", ("city",3) gives "3 cities", ("box",0) gives "No boxes", or "no boxes" when lcaseno
    ''' is set. A negative num is pluralised too, so -1 gives "-1 tables".
    ''' </summary>
    Public Function format_word(ByRef txt As String, ByRef num As Integer, Optional ByRef lcaseno As Boolean = False) As String

        Dim word As String

        word = txt

        If num <> 1 Then
            If Right(txt, 1) = "x" Then
                'boxes, fixes
                word = word & "es"
            ElseIf Right(txt, 1) = "y" Then
                'facility, city
                word = Left(word, Len(word) - 1) & "ies"
            Else
                ' tables, dbs
                word = word & "s"
            End If
        End If
        If num = 0 Then
            Return IIf(lcaseno, "no ", "No ") & word
        Else
            Return CStr(num) & " " & word
        End If

    End Function
    ''' <summary>
    ''' Verb to match format_word: "is" only for 1, and "are" for 0, negatives and counts above 1.
    ''' </summary>
    Function isare(ByVal num As Integer) As String
        If num = 1 Then
            Return "is"
        Else : Return "are"
        End If
    End Function

End Module
