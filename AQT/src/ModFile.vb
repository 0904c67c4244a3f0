Imports System.IO

Module ModFile

    '-- File helpers: names and parts of names, reading and saving text files, the file dialogs,
    '-- and the folder operations of the windows. A file name may hold "\" or "/".

    Private Function last_sep(ByVal f As String) As Integer
        If f Is Nothing Then Return 0
        Return Math.Max(InStrRev(f, "\"), InStrRev(f, "/"))
    End Function

    '--The name with its extension, without the folder.
    Public Function file_fname(ByVal f As String) As String
        If f Is Nothing Then Return ""
        Return Mid(f, last_sep(f) + 1)
    End Function

    '--The extension without its dot ("" when there is none).
    Public Function file_ext(ByVal f As String) As String
        Dim n As String = file_fname(f)
        Dim p As Integer = InStrRev(n, ".")
        If p = 0 Then Return ""
        Return Mid(n, p + 1)
    End Function

    Public Function file_extL(ByVal f As String) As String
        Return LCase(file_ext(f))
    End Function

    '--The name without folder and extension.
    Public Function file_basename(ByVal f As String) As String
        Return file_name(file_fname(f))
    End Function

    '--The folder above a folder.
    Public Function parent_dir(ByVal d As String) As String
        Dim t As String = d
        If Right(t, 1) = "\" Or Right(t, 1) = "/" Then t = Left(t, Len(t) - 1)
        Dim p As Integer = last_sep(t)
        If p = 0 Then Return ""
        Return Left(t, p - 1)
    End Function

    Public Sub split_filename(ByVal full As String, ByRef fname As String, ByRef fdir As String)
        fname = file_fname(full)
        fdir = remove_last_char(remove_last_char(file_dir(full), "\"), "/")
    End Sub

    '--Adds s to the name before its extension.
    Public Function file_addtoname(ByVal f As String, ByVal s As String) As String
        Dim e As String = file_ext(f)
        If e = "" Then Return f & s
        Return Left(f, Len(f) - Len(e) - 1) & s & "." & e
    End Function

    '--A file name as typed, made ready to open: quotes dropped, environment variables expanded.
    Public Function format_filename(ByVal f As String) As String
        If f Is Nothing Then Return ""
        Return Environment.ExpandEnvironmentVariables(dequote(Trim(f)))
    End Function

    Public Function IsQryFile(ByVal f As String) As Boolean
        Return file_extL(f) = "qry"
    End Function

    '--The query text of a .qry file, which is read as it is.
    Public Function read_qry_file(ByVal t As String) As String
        Return t
    End Function

    '--The file's text (its encoding found from its mark), at most maxbytes characters when
    '--maxbytes > 0, truncated then set. to_crlf makes lone line feeds CR LF. A failure leaves
    '--errmsg set and gives "".
    Public Function read_file(ByVal f As String, Optional ByVal maxbytes As Integer = 0, Optional ByVal binary As Boolean = False,
                              Optional ByVal detect_encoding As Boolean = True, Optional ByRef truncated As Boolean = False,
                              Optional ByVal to_crlf As Boolean = True, Optional ByVal quiet As Boolean = True,
                              Optional ByRef errmsg As String = "") As String
        Dim s As String
        errmsg = ""
        truncated = False
        Try
            f = format_filename(f)
            If binary Then
                s = System.Text.Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(f))
            ElseIf detect_encoding Then
                s = File.ReadAllText(f, get_file_encoding(f, False))
            Else
                s = File.ReadAllText(f)
            End If
            If maxbytes > 0 AndAlso Len(s) > maxbytes Then
                s = Left(s, maxbytes)
                truncated = True
            End If
            If to_crlf Then s = Replace(Replace(s, vbCrLf, vbLf), vbLf, vbCrLf)
            Return s
        Catch ex As Exception
            errmsg = ex.Message
            Return ""
        End Try
    End Function

    '--The lines of a file (an empty collection when it can't be read).
    Public Function read_file_lines(ByVal f As String) As Collection
        Dim c As New Collection
        Try
            For Each ln As String In File.ReadAllLines(format_filename(f), get_file_encoding(f, False))
                c.Add(ln)
            Next
        Catch ex As Exception
        End Try
        Return c
    End Function

    '--Column colno (from 1) of each line of a delimited file.
    Public Function read_file_lines_onecol(ByVal f As String, ByVal delim As String, ByVal colno As Integer, ByRef emsg As String) As Collection
        Dim c As New Collection
        emsg = ""
        If Not fileexists(f, True) Then
            emsg = "File " & f & " does not exist"
            Return c
        End If
        For Each ln As String In read_file_lines(f)
            If delim = "" Then delim = ","
            Dim parts() As String = Split(ln, delim)
            If colno >= 1 And colno <= parts.Length Then c.Add(dequote(parts(colno - 1)))
        Next
        Return c
    End Function

    '--Column colno of each row of a sheet of a workbook, down to its first empty cell.
    Public Function read_file_lines_onecol_xl(ByVal f As String, ByVal sheet As String, ByVal colno As Integer, ByRef emsg As String) As Collection
        Dim c As New Collection
        Dim xa As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xw As Microsoft.Office.Interop.Excel.Workbook = Nothing
        emsg = ""
        Dim xs As Microsoft.Office.Interop.Excel.Worksheet = excel_open_file(f, sheet, xa, xw, emsg, False, False, True)
        If xs Is Nothing Or emsg <> "" Then Return c
        Dim r As Integer = 1
        Do
            Dim v As Object = CType(xs.Cells(r, colno), Microsoft.Office.Interop.Excel.Range).Value
            If v Is Nothing OrElse IsDBNull(v) OrElse CStr(v) = "" Then Exit Do
            c.Add(CStr(v))
            r += 1
        Loop
        excel_close_file(xa, xw, True, True)
        Return c
    End Function

    '--Writes text to a file, or appends it (after a line break when the file doesn't end in
    '--one). Without text_as_is the text is written as a line, a line break after it. unicode
    '--writes UTF-16, with no_mark leaving out the byte-order mark (as when adding to a file
    '--already written). create_dir makes its folder. Returns "" when saved, else the error.
    Public Function save_file(ByVal f As String, ByVal text As String, Optional ByVal append As Boolean = False,
                              Optional ByVal text_as_is As Boolean = True, Optional ByVal reserved As Boolean = False,
                              Optional ByVal unicode As Boolean = False, Optional ByVal no_mark As Boolean = False,
                              Optional ByVal create_dir As Boolean = False) As String
        Try
            f = format_filename(f)
            If create_dir AndAlso file_dir(f) <> "" Then Directory.CreateDirectory(file_dir(f))
            If Not text_as_is Then text &= vbCrLf
            If append AndAlso File.Exists(f) Then
                Using fs As New FileStream(f, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    If fs.Length > 0 Then
                        fs.Seek(-Math.Min(2, fs.Length), SeekOrigin.End)
                        Dim b1 As Integer = fs.ReadByte()
                        Dim b2 As Integer = fs.ReadByte()
                        If Not (b2 = 10 Or (b2 = 0 And b1 = 10) Or (b2 = -1 And b1 = 10)) Then text = vbCrLf & text
                    End If
                End Using
            End If
            Dim enc As System.Text.Encoding
            If unicode Then
                enc = New System.Text.UnicodeEncoding(False, Not no_mark)
            Else
                enc = New System.Text.UTF8Encoding(False)
            End If
            Using sw As New StreamWriter(f, append, enc)
                sw.Write(text)
            End Using
            Return ""
        Catch ex As Exception
            Return "Error saving file " & f & ": " & ex.Message
        End Try
    End Function

    Public Function save_file_coll(ByVal f As String, ByVal lines As Collection) As String
        Dim sb As New System.Text.StringBuilder
        For Each l As Object In lines
            sb.Append(CStr(l)).Append(vbCrLf)
        Next
        Return save_file(f, sb.ToString)
    End Function

    Public Sub file_write_one_line(ByVal f As String, ByVal s As String, Optional ByVal append As Boolean = True, Optional ByVal unicode As Boolean = False)
        save_file(f, s & vbCrLf, append, True, False, unicode, append, False)
    End Sub

    Public Sub file_open(ByRef fp As StreamReader, ByVal f As String)
        fp = New StreamReader(format_filename(f), get_file_encoding(f, False))
    End Sub

    Public Sub file_close(ByRef fp As StreamReader)
        If fp IsNot Nothing Then fp.Close()
        fp = Nothing
    End Sub

    '--The encoding shown by the file's byte-order mark; without one UTF-8 (or the system's
    '--code page when ansi_default).
    Public Function get_file_encoding(ByVal f As String, Optional ByVal ansi_default As Boolean = False) As System.Text.Encoding
        Dim b(3) As Byte
        Dim n As Integer = 0
        Try
            Using fs As New FileStream(format_filename(f), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                n = fs.Read(b, 0, 4)
            End Using
        Catch ex As Exception
        End Try
        If n >= 3 AndAlso b(0) = &HEF AndAlso b(1) = &HBB AndAlso b(2) = &HBF Then Return System.Text.Encoding.UTF8
        If n >= 2 AndAlso b(0) = &HFF AndAlso b(1) = &HFE Then Return System.Text.Encoding.Unicode
        If n >= 2 AndAlso b(0) = &HFE AndAlso b(1) = &HFF Then Return System.Text.Encoding.BigEndianUnicode
        If ansi_default Then Return System.Text.Encoding.Default
        Return System.Text.Encoding.UTF8
    End Function

    '--Fills a combo box with the encodings a file can be written in, current selected.
    Public Sub LoadEncoding(ByVal cmb As ComboBox, ByVal current As String)
        cmb.Items.Clear()
        For Each e As System.Text.EncodingInfo In System.Text.Encoding.GetEncodings()
            cmb.Items.Add(e.Name)
        Next
        cmb.Text = current
    End Sub

    Private Function run_file_dialog(ByVal dlg As FileDialog, ByVal fname As String, ByVal filter As String, ByVal filterindex As Integer,
                                     ByVal title As String, ByVal initdir As String) As String
        dlg.Filter = filter
        dlg.FilterIndex = Math.Max(filterindex, 1)
        If title <> "" Then dlg.Title = title
        dlg.FileName = file_fname(fname)
        dlg.InitialDirectory = IIf(initdir <> "", initdir, file_dir(fname))
        If dlg.ShowDialog() <> DialogResult.OK Then Return ""
        Return dlg.FileName
    End Function

    '--The file picked in an Open dialog starting at fname ("" when cancelled).
    Public Function get_open_file_name(ByVal fname As String, ByVal filter As String, Optional ByVal filterindex As Integer = 1,
                                       Optional ByVal title As String = "", Optional ByVal dlg As OpenFileDialog = Nothing,
                                       Optional ByVal initdir As String = "") As String
        If dlg Is Nothing Then dlg = New OpenFileDialog
        dlg.CheckFileExists = True
        Return run_file_dialog(dlg, fname, filter, filterindex, title, initdir)
    End Function

    '--The file named in a Save dialog starting at fname ("" when cancelled); overwrite_prompt
    '--asks before an existing file is chosen.
    Public Function get_save_file_name(ByVal fname As String, ByVal filter As String, Optional ByVal filterindex As Integer = 1,
                                       Optional ByVal title As String = "", Optional ByVal initdir As String = "",
                                       Optional ByVal overwrite_prompt As Boolean = True) As String
        Using dlg As New SaveFileDialog
            dlg.OverwritePrompt = overwrite_prompt
            Return run_file_dialog(dlg, fname, filter, filterindex, title, initdir)
        End Using
    End Function

    '--The command line that opens a file in the editor program of the options.
    Public Function Get_EditFile_Command(ByVal f As String) As String
        Return """" & opt.EditorProgram.value & """ """ & f & """"
    End Function

    '--Opens a file in the editor program of the options.
    Public Sub edit_file(ByVal f As String)
        f = format_filename(f)
        If Not fileexists(f, True) Then
            MsgBox("File " & f & " does not exist")
            Exit Sub
        End If
        If fileexists(opt.EditorProgram.value, True) Then
            Process.Start(New ProcessStartInfo(opt.EditorProgram.value, """" & f & """"))
        Else
            MsgBox("Editor program " & opt.EditorProgram.value & " not found. Set this in Options")
        End If
    End Sub

    Public Sub view_file(ByVal f As String, Optional ByVal frm As Form = Nothing)
        show_file(f, frm)
    End Sub

    '--Deletes a file, saying why when it can't. With prompt_continue the user is asked whether
    '--to go on, and continue_ok is the answer; it is True otherwise.
    Public Function DeleteFile(ByVal f As String, Optional ByVal prompt_continue As Boolean = False, Optional ByRef continue_ok As Boolean = True) As Boolean
        continue_ok = True
        If f = "" Then Return True ' no file named, as the loader's unset report, error and duplicate files
        Try
            File.Delete(format_filename(f))
            Return True
        Catch ex As Exception
            If prompt_continue Then
                continue_ok = MsgBox("Cannot delete " & f & ": " & ex.Message & vbCrLf & "Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.Yes
            Else
                MsgBox("Cannot delete " & f & ": " & ex.Message, MsgBoxStyle.Exclamation)
            End If
            Return False
        End Try
    End Function

    Public Function CopyFile(ByVal src As String, ByVal dest As String, Optional ByVal overwrite As Boolean = False) As Boolean
        Try
            File.Copy(format_filename(src), format_filename(dest), overwrite)
            Return True
        Catch ex As Exception
            MsgBox("Cannot copy " & src & " to " & dest & ": " & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    '--Moves one file from one folder to another; overwrite replaces a file there. A file that
    '--isn't there is no failure.
    Public Function movefile(ByVal fname As String, ByVal fromdir As String, ByVal todir As String, Optional ByVal overwrite As Boolean = True) As Boolean
        Dim src As String = Path.Combine(fromdir, fname)
        Dim dest As String = Path.Combine(todir, fname)
        Try
            If Not File.Exists(src) Then Return True
            If File.Exists(dest) Then
                If Not overwrite Then Return True
                File.Delete(dest)
            End If
            File.Move(src, dest)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '--Moves the files matching pattern (at most maxfiles when > 0).
    Public Function move_files(ByVal pattern As String, ByVal fromdir As String, ByVal todir As String, Optional ByVal maxfiles As Integer = 0, Optional ByVal overwrite As Boolean = True) As Boolean
        Dim n As Integer = 0
        Try
            If Not Directory.Exists(fromdir) Then Return True
            For Each f As String In Directory.GetFiles(fromdir, pattern)
                If Not movefile(Path.GetFileName(f), fromdir, todir, overwrite) Then Return False
                n += 1
                If maxfiles > 0 And n >= maxfiles Then Exit For
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Create_Dir_If_Doesnt_Exist(ByVal d As String)
        Try
            If d <> "" AndAlso Not Directory.Exists(d) Then Directory.CreateDirectory(d)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub check_dir(ByVal d As String)
        Create_Dir_If_Doesnt_Exist(d)
    End Sub

    Public Sub DeleteDirectory(ByVal d As String, Optional ByVal recursive As Boolean = False)
        Directory.Delete(d, recursive)
    End Sub

    Public Function FileReadOnly(ByVal f As String) As Boolean
        Try
            Return (File.GetAttributes(format_filename(f)) And FileAttributes.ReadOnly) <> 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub SetFileReadOnly(ByVal f As String, ByVal ro As Boolean)
        Dim a As FileAttributes = File.GetAttributes(f)
        If ro Then
            File.SetAttributes(f, a Or FileAttributes.ReadOnly)
        Else
            File.SetAttributes(f, a And Not FileAttributes.ReadOnly)
        End If
    End Sub

    '--Marks a file as a system file.
    Public Sub SetFileSystem(ByVal f As String)
        Try
            File.SetAttributes(f, File.GetAttributes(f) Or FileAttributes.System)
        Catch ex As Exception
        End Try
    End Sub

    '--Size in bytes (0 when there is no such file).
    Public Function FileSize(ByVal f As String) As Long
        Try
            Return New FileInfo(format_filename(f)).Length
        Catch ex As Exception
            Return 0
        End Try
    End Function

    '--The time a file was last written, as text ("" when there is no such file).
    Public Function FileTime(ByVal f As String) As String
        f = format_filename(f)
        If Not File.Exists(f) Then Return ""
        Return File.GetLastWriteTime(f).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    '--True when a file still has the time it was read at.
    Public Function SameTime(ByVal f As String, ByVal t As String) As Boolean
        Return FileTime(f) = t
    End Function

    '--The full names of the files of a folder that match pattern.
    Public Function GetFilesInDir(ByVal d As String, Optional ByVal pattern As String = "*.*") As Collection
        Dim c As New Collection
        Try
            For Each f As String In Directory.GetFiles(d, IIf(pattern = "*.*", "*", pattern))
                c.Add(f)
            Next
        Catch ex As Exception
        End Try
        Return c
    End Function

    Public Function GetDirectoriesInDir(ByVal d As String) As Collection
        Dim c As New Collection
        Try
            For Each f As String In Directory.GetDirectories(d)
                c.Add(f)
            Next
        Catch ex As Exception
        End Try
        Return c
    End Function

    Public Function NumFilesInDir(ByVal d As String, Optional ByVal pattern As String = "*.*") As Integer
        Return GetFilesInDir(d, pattern).Count
    End Function

    '--Shows a folder in the system's file browser.
    Public Sub OpenDirectory(ByVal d As String)
        Try
            If d = "" Then Exit Sub
            Process.Start(New ProcessStartInfo(d) With {.UseShellExecute = True})
        Catch ex As Exception
            MsgBox("Cannot open folder " & d & ": " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub OpenDirectoryInExplorer(ByVal d As String)
        OpenDirectory(d)
    End Sub

End Module
