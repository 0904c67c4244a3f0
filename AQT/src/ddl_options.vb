''' <summary>
''' Options of a DDL generation (admddl, and the batch command "--aqt genddl"). To_String writes
''' them as that command and FromString reads it back.
''' </summary>
Public Class ddl_options
    Public dbname As String = "" ' database the objects are in
    Public schema As String = ""
    Public objname As String = "" ' object type, e.g. Table
    Public filter As String = ""
    Public generate_ddl_for As String = "" ' database the DDL is meant for; "" for the same one
    Public output_type As Integer = 0 ' 0 window, 1 single file, 2 one file per object
    Public fdir As String = ""
    Public fname As String = ""
    Public mask As String = "" ' file name of each object's file when output_type is 2
    Public appendmode As Boolean = False
    Public delim As String = ";"
    Public gendropddl As Boolean = False
    Public gen_comments As Boolean = True
    Public gen72 As Boolean = False
    Public typemapping As String = ""
    Public format_view_defn As Boolean = False
    Public include_commit As Boolean = False
    Public ddl_checked_items As New Collection ' related objects whose DDL is generated too
    Public ddl_genatend_items As New Collection ' those of them generated after the main objects
    Public save_filename As String = "" ' file the options were last saved to or read from

    ' state of one generation
    Public genned_ddl As String = ""
    Public donefilewrite As Boolean = False
    Public actual_filename As String = ""

    Public Sub GetActualFileName()
        If InStr(fname, "\") > 0 Or InStr(fname, "/") > 0 Or fdir = "" Then
            actual_filename = fname
        Else
            actual_filename = fdir & "\" & fname
        End If
    End Sub

    ''' <summary>
    ''' The options as a "--aqt genddl" command. With options_only the database, schema and filter
    ''' of the objects are left out, so the options can be applied to other objects of the type.
    ''' </summary>
    Public Function To_String(ByVal options_only As Boolean) As String
        Dim s As String = "--aqt genddl,"
        If Not options_only Then
            s = s & "dbs=" & dbname & ",schema=" & schema & ",filter=""" & filter & ""","
        End If
        s = s & "objname=" & objname & ",gendb=" & generate_ddl_for & ",output=" & output_type & _
            ",dir=""" & fdir & """,file=""" & fname & """,mask=""" & mask & """,append=" & set_yn(appendmode, False) & _
            ",drop=" & set_yn(gendropddl, False) & ",comments=" & set_yn(gen_comments, False) & _
            ",col72=" & set_yn(gen72, False) & ",delim=""" & Replace(delim, vbCrLf, "") & """,typemapping=""" & typemapping & _
            """,formatview=" & set_yn(format_view_defn, False) & ",commit=" & set_yn(include_commit, False) & _
            ",checked=""" & collection_tostring(ddl_checked_items, ";") & """,atend=""" & collection_tostring(ddl_genatend_items, ";") & """"
        Return s
    End Function

    ''' <summary>Reads options written by To_String; returns "" or the error.</summary>
    Public Function FromString(ByVal s As String) As String
        Dim word As String = "", value As String = ""
        s = Trim(Replace(s, vbCrLf, ""))
        If LCase(Left(s, 12)) = "--aqt genddl" Then s = Mid(s, 14)
        For Each current As String In splitup_line_coll(s, ",", True, True, True)
            split_two(current, "=", word, value)
            value = removechar(value, """")
            Select Case LCase(word)
                Case "dbs"
                    dbname = value
                Case "schema"
                    schema = value
                Case "filter"
                    filter = value
                Case "objname"
                    objname = value
                Case "gendb"
                    generate_ddl_for = value
                Case "output"
                    output_type = Val(value)
                Case "dir"
                    fdir = value
                Case "file"
                    fname = value
                Case "mask"
                    mask = value
                Case "append"
                    appendmode = is_yes(value)
                Case "drop"
                    gendropddl = is_yes(value)
                Case "comments"
                    gen_comments = is_yes(value)
                Case "col72"
                    gen72 = is_yes(value)
                Case "delim"
                    ' GO and / stand on a line of their own
                    If LCase(value) = "go" Or value = "/" Then value = vbCrLf & value
                    delim = value
                Case "typemapping"
                    typemapping = value
                Case "formatview"
                    format_view_defn = is_yes(value)
                Case "commit"
                    include_commit = is_yes(value)
                Case "checked"
                    ddl_checked_items = splitup_line_coll(value, ";")
                Case "atend"
                    ddl_genatend_items = splitup_line_coll(value, ";")
                Case ""
                Case Else
                    Return "Unknown DDL option " & word
            End Select
        Next
        Return ""
    End Function
End Class
