' Keeps the numbered database entries in the INIFILES settings complete, and also formats column
' type text and clears work files. config_check scans slots 0 to 50. It notes which databases are
' present from their type code or from text in their dbs name, and collects the slots whose type
' is blank. It then fills those free slots, in order, for each missing database through
' config_add_entry or config_add_entry_new, which share the free-slot list and a cursor into it.
' Each entry is four settings, dbs, ini, adm and type, keyed by slot number. format_col_type_new
' writes a length and scale into a type name taken from the database group's template, and
' purgedir deletes files starting with aqt from a directory.
Partial Module Module1

    Public Sub config_check()
        Dim slot_type, w, empty_type_slot As Short
        Dim empty_slot() As Short
        Dim b, dbs, ini As String
        Dim has_informix, has_pervasive, has_postgres, has_access, has_db2390, has_sybase_iq As Boolean
        Dim has_firebird, has_netezza, has_gupta As Boolean
        Dim has_maxdb As Boolean
        Dim has_adaptive As Boolean
        ' empty_slot holds free slot numbers from index 1 upward; index 0 is never filled, and a
        ' zero entry marks the end of the list, so an add that reads zero writes nothing.
        ReDim empty_slot(50)
        has_pervasive = False
        has_informix = False
        has_postgres = False
        has_access = False
        has_db2390 = False
        has_sybase_iq = False
        has_firebird = False
        has_maxdb = False
        has_adaptive = False
        has_netezza = False
        has_gupta = False
        empty_type_slot = 0
        Dim has_db2400 As Boolean = False
        Dim ini1, adm1, typ1 As String, has_idms As Boolean = False
        Dim has_hpsqlmx As Boolean = False
        Dim has_redbrick As Boolean = False
        Dim has_openedge As Boolean = False
        Dim has_hpsqlmp As Boolean = False
        Dim has_ExaSol As Boolean = False
        Dim has_teradata As Boolean = False
        Dim has_sybase_siq As Boolean = False
        Dim has_sqlite As Boolean = False
        Dim has_ingres As Boolean = False
        Dim sa_type_slot As Short
        ' In the first pass each of slots 0 to 50 is classified once: single-letter type codes
        ' mark older entries, while the substring tests below match the dbs display name, ignoring
        ' case, whatever the type.
        For w = 0 To 50
            b = Get_Setting(INIFILES, "type" & w.ToString, "", False, False)
            dbs = Get_Setting(INIFILES, "dbs" & w.ToString, "", False, False)
            Select Case LCase(b)
                Case "v"
                    has_pervasive = True
                Case "i"
                    has_informix = True
                Case "p"
                    has_postgres = True
                Case "a"
                    has_access = True
                Case "x"
                    has_db2390 = True
                Case "f"
                    has_firebird = True
                Case "z"
                    has_maxdb = True
                Case "n"
                    has_netezza = True
                Case "s"
                    ' Only an "s" entry whose name begins with Adap counts; if several do, the
                    ' last slot seen is the one renamed further down.
                    If Microsoft.VisualBasic.Left(dbs, 4) = "Adap" Then
                        has_adaptive = True
                        sa_type_slot = w
                    End If
                Case ""
                    ' A blank type marks a free slot; at most SQL_ODBC_VER of them are collected,
                    ' and further blank slots are left alone.
                    If empty_type_slot < SQL_ODBC_VER Then
                        empty_type_slot = empty_type_slot + 1
                        empty_slot(empty_type_slot) = w
                    End If
                Case Else

            End Select
            ' The iq test matches any name containing those two letters, so it is wider than the
            ' sybase iq test below; the two set separate flags and each adds its own entry when
            ' false.
            If InStr(1, dbs, "iq", vbTextCompare) Then has_sybase_iq = True
            If InStr(1, dbs, "gupta", vbTextCompare) Then has_gupta = True
            If InStr(1, dbs, "db2/4", vbTextCompare) Then has_db2400 = True

            If InStr(1, dbs, "idms", vbTextCompare) Then has_idms = True
            If InStr(1, dbs, "SQL/MX", vbTextCompare) Then has_hpsqlmx = True
            If InStr(1, dbs, "RedBrick", vbTextCompare) Then has_redbrick = True
            If InStr(1, dbs, "OpenEdge", vbTextCompare) Then has_openedge = True
            If InStr(1, dbs, "Nonstop", vbTextCompare) Then has_hpsqlmp = True
            If InStr(1, dbs, "ExaSol", vbTextCompare) Then has_ExaSol = True
            If InStr(1, dbs, "teradata", vbTextCompare) Then has_teradata = True
            If InStr(1, dbs, "sybase iq", vbTextCompare) Then has_sybase_siq = True
            If InStr(1, dbs, "sqlite", vbTextCompare) Then has_sqlite = True
            If InStr(1, dbs, "ingres", vbTextCompare) Then has_ingres = True
        Next w
        ' From here empty_type_slot is a cursor into empty_slot. Each missing database advances it
        ' by one and takes the next free slot, so the order of the blocks below decides which slot
        ' each entry gets. With free slots 4 and 9 and neither Informix nor Pervasive present,
        ' Informix lands in slot 4 and Pervasive in slot 9.
        empty_type_slot = 0

        If Not has_informix Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "INFORMIX", "informix", "informix_adm", "I")
        End If
        If Not has_pervasive Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Pervasive", "pervasive", "pervasive_adm", "V")
        End If
        If Not has_postgres Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Postgres", "postgresql", "postgresql_adm", "P")
        End If
        If Not has_access Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Access", "", "access_adm", "A")
        End If
        If Not has_db2390 Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "XDB", "db2390", "db2390_adm", "X")
        End If
        If Not has_sybase_iq Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Sybase SQL IQ", "sybaseiq", "sybaseiq_adm", "Q")
        End If
        ' Firebird and Interbase share type F and the interbase ini name, so one missing flag adds
        ' two entries and uses two free slots.
        If Not has_firebird Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Firebird", "interbase", "", "F")
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Interbase", "interbase", "", "F")
        End If
        ' Maxdb and SAP share type Z, so this block also uses two free slots.
        If Not has_maxdb Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Maxdb", "maxdb", "", "Z")
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "SAP", "maxdb", "", "Z")
        End If
        ' Renames the detected Adaptive entry in place; it takes no free slot and does not move
        ' the cursor.
        If has_adaptive Then
            Save_Setting(INIFILES, "dbs" & sa_type_slot.ToString, "Adaptive Server", False, False, False)
        End If
        ' new db should be appended when it is not in config (all 3 entries are needed). So type version is not needed
        If Not has_netezza Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Netezza", "netezza", "", "N")
        End If

        If Not has_gupta Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Gupta", "sqlbase", "sqlbase_adm", "B")
        End If

        ' Fills a blank adm name for slots 0 to 15 only, deriving it from ini: ini postgresql with
        ' a blank adm gets postgresql_adm. Entries added above with a blank adm, such as Firebird,
        ' get interbase_adm when they sit in those slots.
        For w = 0 To 15

            b = Get_Setting(INIFILES, "ini" & w.ToString, "", False, False)
            If Len(b) > 0 Then
                If Get_Setting(INIFILES, "adm" & w.ToString, "", False, False) = "" Then
                    Save_Setting(INIFILES, "adm" & w.ToString, b & "_adm", False, False, False)
                End If
            End If
        Next w

        ' DB2/4 goes into slot 0, so when it is absent each non-empty slot is first copied one
        ' position up. The walk runs from 50 down, so each slot is read before the slot below
        ' overwrites it. A slot is written only when the slot below has a dbs name, and slot 50's
        ' old contents are replaced by slot 49's.
        If Not has_db2400 Then
            For w = 50 To 1 Step -1
                dbs = Get_Setting(INIFILES, "dbs" & (w - 1).ToString, "", False, False)
                If dbs <> "" Then
                    ini1 = Get_Setting(INIFILES, "ini" & (w - 1).ToString, "", False, False)
                    adm1 = Get_Setting(INIFILES, "adm" & (w - 1).ToString, "", False, False)
                    typ1 = Get_Setting(INIFILES, "type" & (w - 1).ToString, "", False, False)
                    Save_Setting(INIFILES, "dbs" & w.ToString, dbs, False, False, False)
                    Save_Setting(INIFILES, "ini" & w.ToString, ini1, False, False, False)
                    Save_Setting(INIFILES, "adm" & w.ToString, adm1, False, False, False)
                    Save_Setting(INIFILES, "type" & w.ToString, typ1, False, False, False)
                End If
            Next
            ' Free slots the cursor has not used yet move up by one to follow the shift, so 7
            ' becomes 8; a free slot of 50 has nothing above it and becomes 0, so the add that
            ' reaches it writes nothing.
            For w = empty_type_slot + 1 To 50
                If empty_slot(w) >= 50 Then
                    empty_slot(w) = 0
                ElseIf empty_slot(w) > 0 Then
                    empty_slot(w) = empty_slot(w) + 1
                End If
            Next
            ' Slot 0 is written directly, without using the free-slot list or moving the cursor.
            config_add_entry(0, "DB2/4", "db2400", "db2400_adm", "4")
        End If
        If Not has_idms Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "CA-IDMS", "idms", "", "C")
        End If
        If Not has_hpsqlmx Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "*SQL/MX", "hpsqlmx", "", "H")
        End If
        If Not has_redbrick Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "RedBrick", "redbrick", "", "RB")
        End If
        If Not has_openedge Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "OpenEdge", "progress", "", "PR")
        End If
        If Not has_hpsqlmp Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Tandem NonStop SQL", "hpsqlmp", "", "MP")
        End If
        If Not has_ExaSol Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "EXASol", "exasol", "", "EX")
        End If
        If Not has_teradata Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "teradata", "teradata", "", "R")
        End If
        If Not has_sybase_siq Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "Sybase IQ", "sybaseiq", "sybaseiq_adm", "Q")
        End If
        If Not has_sqlite Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "sqlite", "sqlite", "sqlite_adm", "SL")
        End If
        If Not has_ingres Then
            empty_type_slot = empty_type_slot + 1
            slot_type = empty_slot(empty_type_slot)
            If slot_type > 0 Then config_add_entry(slot_type, "ingres", "ingres", "ingres_adm", AQT_IN)
        End If
        ' The remaining databases go through config_add_entry_new, which checks the stored type
        ' codes instead of a flag from the first pass; empty_type_slot is passed by reference so
        ' each call continues the cursor from the previous one.
        config_add_entry_new(empty_slot, empty_type_slot, GREENPLUM, GREENPLUM.ToLower, "postgresql_adm", "G")
        config_add_entry_new(empty_slot, empty_type_slot, MARIADB, MARIADB.ToLower, "", "YY")
        config_add_entry_new(empty_slot, empty_type_slot, SNOWFLAKE, SNOWFLAKE.ToLower, "", "SF")
        config_add_entry_new(empty_slot, empty_type_slot, REDSHIFT, REDSHIFT.ToLower, REDSHIFT.ToLower + "_adm", "RS")

    End Sub

    ''' <summary>
    ''' Writes the four settings of one entry under the given slot number; with an empty dbs nothing
    ''' is written. The ByRef arguments are only read.
    ''' </summary>
    Public Sub config_add_entry(ByRef slotno As Short, ByRef dbs As String, ByRef ini As String, ByRef adm As String, ByRef typ As String)

        If Len(dbs) > 0 Then
            Save_Setting(INIFILES, "dbs" & slotno.ToString, dbs, False, False, False)
            Save_Setting(INIFILES, "ini" & slotno.ToString, ini, False, False, False)
            Save_Setting(INIFILES, "adm" & slotno.ToString, adm, False, False, False)
            Save_Setting(INIFILES, "type" & slotno.ToString, typ, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Adds an entry only when no slot 0 to 50 already has type typ, compared without regard to
    ''' case, so running the check again does not duplicate it. Once the type is confirmed absent,
    ''' the cursor, passed by reference, is advanced before the slot is read; the free-slot list
    ''' itself is only read.
    ''' </summary>
    Public Sub config_add_entry_new(ByVal empty_slot() As Short, ByRef empty_slot_no As Short, ByRef dbs As String, ByRef ini As String, ByRef adm As String, ByRef typ As String)
        Dim x As Integer
        Dim rowtype As String
        Dim slot_type As Integer
        For x = 0 To 50
            rowtype = Get_Setting(INIFILES, "type" & x.ToString, "", False, False)
            If StrComp(typ, rowtype, CompareMethod.Text) = 0 Then Exit Sub
        Next x

        empty_slot_no = empty_slot_no + 1
        slot_type = empty_slot(empty_slot_no)
        If slot_type > 0 Then
            config_add_entry(slot_type, dbs, ini, adm, typ)
        End If
    End Sub

    ''' <summary>
    ''' Returns coltype with the column length and scale written into its brackets, using the type's
    ''' template from the database group when get_column_typeno finds one. When no length applies,
    ''' coltype is returned unchanged.
    ''' </summary>
    Public Function format_col_type_new(ByRef db As AQTDatabase, ByVal coltype As String, ByRef collen As Integer, ByRef colscale As Short) As String
        Dim templatedata As AQTDBGroup = db.db_group
        Dim bracket_wanted, pos, templen As Short
        Dim template As String
        Dim previous_scale, adding_time_scale_20160317, with_time_zone_20160317 As Boolean
        Dim tmp_coltype As String
        Dim has_length, has_scale, two_length_fields As Boolean
        Dim standard_type_name As String
        Dim closing_bracket As Short
        Dim aomtype As ODBC_ColType

        bracket_wanted = 0
        format_col_type_new = coltype
        ' For aqt_type O, a type beginning with AQT_TIME may carry a scale with no length, and
        ' that case gets past the early exits below.
        adding_time_scale_20160317 = db.aqt_type = "O" And Microsoft.VisualBasic.Left(coltype, 4) = AQT_TIME
        ' The lookup uses a lowercase copy with char spelled out, so CHAR(10) is looked up as
        ' character(10); the output still uses the template name or the original coltype.
        tmp_coltype = Replace(LCase(coltype), "char(", "character(")
        tmp_coltype = Replace(tmp_coltype, "char ", "character ")
        If collen = 0 And (Not adding_time_scale_20160317 Or colscale = 0) Then
            Exit Function
        End If
        aomtype = get_column_typeno(templatedata, tmp_coltype)
        If aomtype IsNot Nothing Then
            has_length = aomtype.has_length
            has_scale = aomtype.has_scale
            two_length_fields = aomtype.two_length_fields
            standard_type_name = aomtype.Name
            ' InStr gives 0 when the template has no bracket, so bracket_wanted of 1 means no
            ' bracket; otherwise it is the position just after the first "(". closing_bracket is
            ' the position just after the last "(", used for names with two bracket pairs.
            bracket_wanted = CShort(InStr(standard_type_name, "(") + 1)
            closing_bracket = CShort(InStrRev(standard_type_name, "(") + 1)
        Else
            ' Without a template the flags come from the values themselves, and bracket_wanted is
            ' set to 1 so empty brackets are appended to coltype.
            has_length = collen > 0
            has_scale = colscale > 0
            two_length_fields = False
            standard_type_name = coltype
            bracket_wanted = 1
        End If

        If Not has_length And (Not adding_time_scale_20160317 Or Not has_scale) Then Exit Function
        ' With no bracket in the name, empty brackets are appended and bracket_wanted moves onto
        ' the ")": decimal becomes decimal(), length 9, so the number goes between decimal( and ).
        If bracket_wanted = 1 Then
            standard_type_name = standard_type_name & "()"
            bracket_wanted = CShort(Len(standard_type_name))
        End If

        ' A time type with only a scale gets just the scale inside its brackets.
        If has_scale And Not has_length And adding_time_scale_20160317 Then
            format_col_type_new = Left(standard_type_name, bracket_wanted - 1) & CStr(colscale) & Mid(standard_type_name, bracket_wanted)
            Exit Function
        End If
        ' For a name with two bracket pairs such as interval day() to second(), bracket_wanted is
        ' 14 and closing_bracket 26, so length 2 and scale 6 give interval day(2) to second(6).
        If two_length_fields And closing_bracket > bracket_wanted Then
            format_col_type_new = Left(standard_type_name, bracket_wanted - 1) & collen & Mid(standard_type_name, bracket_wanted, closing_bracket - bracket_wanted) & colscale & Mid(standard_type_name, closing_bracket)
            Exit Function
        End If
        ' Without a scale only the length is inserted; for aqt_type M a length of -1 is written as
        ' max, giving varchar(max).
        If colscale = 0 Then
            Dim xxx As String
            If db.aqt_type = "M" And collen = -1 Then
                xxx = "max"
            Else
                xxx = collen.ToString
            End If
            format_col_type_new = Left(standard_type_name, bracket_wanted - 1) & xxx & Mid(standard_type_name, bracket_wanted)
            Exit Function
        End If

        ' With a scale, decimal() with 10 and 2 gives decimal(10,2), or decimal(10, 2) when
        ' dec_delimiter_is_comma is set; if the type has no scale only the length is written.
        format_col_type_new = Left(standard_type_name, bracket_wanted - 1) & CStr(collen) & IIf(has_scale, "," & IIf(dec_delimiter_is_comma, " ", "") & CStr(colscale), "") & Mid(standard_type_name, bracket_wanted)

    End Function

    ''' <summary>
    ''' Deletes files starting with aqt in directory dname: all of them when fseq is 0, otherwise
    ''' only those whose names continue with fseq as at least two digits, so fseq 3 matches
    ''' aqt03*.*.
    ''' </summary>
    Public Sub purgedir(ByRef dname As String, ByRef fseq As Short)
        ' Errors are ignored, so a file that cannot be deleted is skipped and the loop goes on.
        On Error Resume Next
        Dim bufname As String
        If dbug Then

            mod_trace("purgedir", dname, CStr(fseq))
        End If
        If fseq = 0 Then
            bufname = Dir(dname & "\aqt*.*")
        Else
            bufname = Dir(dname & "\aqt" & fseq.ToString("00") & "*.*")
        End If
        ' Dir with no argument returns the next match for the pattern given above, and an empty
        ' string when none are left, which ends the loop.
        While bufname <> ""
            ModFile.DeleteFile(dname & "\" & bufname)
            bufname = Dir()
        End While
    End Sub

End Module
