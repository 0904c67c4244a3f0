Imports System.IO

''' <summary>
''' The interface to the shared document repository ("DL"). Here the repository is a folder: the one
''' the DL profile option (opt.DLProfileName) names, or "repository" under the default directory when
''' it names none. A repository file is named "dl:" and its path in that folder, for instance
''' "dl:\queries\sales.sql". The program reads and writes a local copy in the temp folder and hands it
''' back with DLSaveFileToRepository; a save that would replace a file follows the save mode
''' (replace/default, createversion, createcopy, autoinc, prompt, skip, cancel).
''' </summary>
Module ModDocLoc

    Public Const DLPREFIX As String = "dl:"

    ''' <summary>What a repository transfer was about: its repository name and its local copy.</summary>
    Public Class DLdata
        Public name As String = ""
        Public localfile As String = ""
    End Class

    Public Function IsDLFile(ByVal fname As String) As Boolean
        Return fname IsNot Nothing AndAlso fname.Trim.StartsWith(DLPREFIX, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function DLRoot(Optional ByVal profile As String = "") As String
        Dim r As String = profile
        If r = "" Then r = opt.DLProfileName.value
        If r = "" Then r = remove_last_char(opt.defdir.value, "\") & "\repository"
        Return DLNative(r)
    End Function

    Private Function DLNative(ByVal p As String) As String
        Return p.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
    End Function

    ''' <summary>The part of a repository name after "dl:", without leading separators.</summary>
    Private Function DLRelative(ByVal dlname As String) As String
        Return DLNative(Mid(dlname.Trim, Len(DLPREFIX) + 1)).TrimStart(Path.DirectorySeparatorChar)
    End Function

    Private Function DLRepositoryPath(ByVal dlname As String, Optional ByVal profile As String = "") As String
        Return Path.Combine(DLRoot(profile), DLRelative(dlname))
    End Function

    ''' <summary>The repository name of a path inside the repository folder; other paths are left as they are.</summary>
    Private Function DLNameOf(ByVal fullpath As String) As String
        Dim root As String = DLRoot().TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        If fullpath.StartsWith(root, StringComparison.OrdinalIgnoreCase) Then
            Return DLPREFIX & "\" & Mid(fullpath, Len(root) + 1).Replace(Path.DirectorySeparatorChar, "\"c)
        End If
        Return fullpath
    End Function

    ''' <summary>
    ''' Copies a repository file to its local copy and returns the copy's path. A file not in the
    ''' repository gives "" and errmsg, unless for_update, where the (new) local path is returned.
    ''' </summary>
    Public Function DLGetFileFromRepository(ByVal dlname As String, ByRef errmsg As String, ByVal for_update As Boolean) As String
        errmsg = ""
        Try
            Dim src As String = DLRepositoryPath(dlname)
            Dim local As String = Path.Combine(Path.Combine(Path.GetTempPath(), "aqtdl"), DLRelative(dlname))
            Directory.CreateDirectory(Path.GetDirectoryName(local))
            If File.Exists(src) Then
                File.Copy(src, local, True)
            ElseIf for_update Then
                If File.Exists(local) Then File.Delete(local)
            Else
                errmsg = "File " & dlname & " not found in the repository"
                Return ""
            End If
            Return local
        Catch ex As Exception
            errmsg = ex.Message
            Return ""
        End Try
    End Function

    ''' <summary>The local copy to read or write for a repository name (the repository's content when it has the file).</summary>
    Public Function DLGetLocalFile(ByVal dlname As String) As String
        Return DLGetFileFromRepository(dlname, "", True)
    End Function

    ''' <summary>A file name ready to open: the local copy of a repository file, any other name as it is.</summary>
    Public Function DLGetFile(ByVal fname As String, ByRef errmsg As String) As String
        errmsg = ""
        If Not IsDLFile(fname) Then Return fname
        Return DLGetFileFromRepository(fname, errmsg, False)
    End Function

    ''' <summary>
    ''' Stores localfile in the repository as dlname (with pairs, each twovals(local, name) of the
    ''' collection instead). errmsg is "" when every file was stored or skipped as the mode says.
    ''' </summary>
    Public Sub DLSaveFileToRepository(ByVal localfile As String, ByVal mode As String, ByVal profile As String, ByVal dlname As String,
            ByVal desc As String, ByVal keywords As String, ByVal properties As String, ByRef errmsg As String,
            Optional ByVal pairs As Collection = Nothing, Optional ByVal DLinfo As DLdata = Nothing)
        errmsg = ""
        If pairs Is Nothing Then
            pairs = New Collection
            pairs.Add(New twovals(localfile, dlname))
        End If
        For Each p As twovals In pairs
            Try
                Dim target As String = DLRepositoryPath(p.s2, profile)
                If File.Exists(target) Then
                    Select Case LCase(mode)
                        Case "skip"
                            Continue For
                        Case "cancel"
                            errmsg = "File " & p.s2 & " already exists in the repository"
                            Exit Sub
                        Case "prompt"
                            If MsgBox("Replace " & p.s2 & " in the repository?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Continue For
                        Case "createversion"
                            Dim vdir As String = Path.Combine(Path.GetDirectoryName(target), ".versions")
                            Directory.CreateDirectory(vdir)
                            Dim n As Integer = 1
                            While File.Exists(Path.Combine(vdir, Path.GetFileName(target) & "." & n))
                                n += 1
                            End While
                            File.Copy(target, Path.Combine(vdir, Path.GetFileName(target) & "." & n))
                        Case "createcopy", "autoinc"
                            Dim n As Integer = 2
                            Dim b As String = Path.Combine(Path.GetDirectoryName(target), Path.GetFileNameWithoutExtension(target))
                            While File.Exists(b & "_" & n & Path.GetExtension(target))
                                n += 1
                            End While
                            target = b & "_" & n & Path.GetExtension(target)
                    End Select
                End If
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                File.Copy(format_filename(p.s1), target, True)
                If DLinfo IsNot Nothing Then
                    DLinfo.name = DLNameOf(target)
                    DLinfo.localfile = p.s1
                End If
            Catch ex As Exception
                errmsg = "Unable to save " & p.s2 & " to the repository: " & ex.Message
                Exit Sub
            End Try
        Next
    End Sub

    ''' <summary>Picks a file of the repository; returns its repository name ("" when cancelled).</summary>
    Public Function DLShowOpenDialog(ByVal filter As String, ByVal filterindex As Integer, ByVal multiselect As Boolean, ByRef errmsg As String) As String
        Using d As New OpenFileDialog
            Return DLShowDialog(d, filter, filterindex, errmsg)
        End Using
    End Function

    ''' <summary>Picks a repository name to save to ("" when cancelled).</summary>
    Public Function DLShowSaveDialog(ByVal filter As String, ByVal filterindex As Integer, ByVal overwriteprompt As Boolean, ByRef errmsg As String) As String
        Using d As New SaveFileDialog
            d.OverwritePrompt = overwriteprompt
            Return DLShowDialog(d, filter, filterindex, errmsg)
        End Using
    End Function

    Private Function DLShowDialog(ByVal d As FileDialog, ByVal filter As String, ByVal filterindex As Integer, ByRef errmsg As String) As String
        errmsg = ""
        Try
            Directory.CreateDirectory(DLRoot())
            d.InitialDirectory = DLRoot()
            d.Filter = filter
            d.FilterIndex = filterindex
            If d.ShowDialog() <> DialogResult.OK Then Return ""
            Return DLNameOf(d.FileName)
        Catch ex As Exception
            errmsg = ex.Message
            Return ""
        End Try
    End Function

    ''' <summary>Picks a folder of the repository; returns its repository name ending in "\" ("" when cancelled).</summary>
    Public Function DLSelectFolder() As String
        Using d As New FolderBrowserDialog
            Directory.CreateDirectory(DLRoot())
            d.SelectedPath = DLRoot()
            If d.ShowDialog() <> DialogResult.OK Then Return ""
            Return DLNameOf(d.SelectedPath.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar)
        End Using
    End Function

    Public Sub DLViewFile(ByVal dlname As String)
        Dim errmsg As String = ""
        Dim local As String = DLGetFileFromRepository(dlname, errmsg, False)
        If local = "" Then
            MsgBox(errmsg)
        Else
            show_file(local)
        End If
    End Sub

End Module
