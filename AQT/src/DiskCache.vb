Imports System.IO
Imports System.Text

''' <summary>
''' The database explorer's disk cache (db.CacheA for schemas, db.CacheB for objects): the result
''' of a system query, its columns and rows, kept in a file under the temp folder, one file for
''' each connection, query and parameters, and read back instead of running the query again.
''' </summary>
Friend Class DiskCache

    ''' <summary>
    ''' The file that holds the result of query queryno with the parameters on this connection.
    ''' </summary>
    Public Function GetFilename(ByVal db As AQTDatabase, ByVal queryno As Short, ByVal parm1 As String, ByVal parm2 As String, ByVal parm3 As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "aqtcache")
        Directory.CreateDirectory(dir)
        Dim name As String = db.Name & "_" & queryno & "_" & parm1 & "_" & parm2 & "_" & parm3
        For Each c As Char In Path.GetInvalidFileNameChars()
            name = name.Replace(c, "-"c)
        Next
        Return Path.Combine(dir, name & ".cache")
    End Function

    ''' <summary>
    ''' Writes the columns (name, type, length, scale, precision, nulls) and the rows, each a
    ''' Collection of values, one line each with tab-separated fields.
    ''' </summary>
    Public Sub cache_write(ByVal filename As String, ByVal querycols As Collection, ByVal results As Collection)
        If filename = "" Or results Is Nothing Then Exit Sub
        Try
            Using w As New StreamWriter(filename, False, Encoding.UTF8)
                Dim ncols As Integer = 0
                If querycols IsNot Nothing Then ncols = querycols.Count
                w.WriteLine(ncols)
                For i As Integer = 1 To ncols
                    Dim c As aqtdbinterface.aqtcolinfo = querycols.Item(i)
                    w.WriteLine(String.Join(vbTab, New String() {escape(c.colname), c.coltype, c.collen, c.colscale, c.colprec, c.colnulls}))
                Next
                For Each row As Collection In results
                    Dim vals(row.Count - 1) As String
                    For i As Integer = 1 To row.Count
                        vals(i - 1) = escape(IIf(row.Item(i) Is Nothing, "", row.Item(i)))
                    Next
                    w.WriteLine(String.Join(vbTab, vals))
                Next
            End Using
        Catch ex As Exception
            ' A cache that can't be written is only slower: the query runs again next time.
            err_msg_debug("cache_write", ex.Message, filename)
        End Try
    End Sub

    ''' <summary>
    ''' Reads what cache_write wrote: the rows, with the columns in querycols. On a failure the
    ''' reason is in errmsg.
    ''' </summary>
    Public Function cache_read(ByVal filename As String, ByRef querycols As Collection, ByRef errmsg As String) As Collection
        Dim rows As New Collection
        errmsg = ""
        Try
            Using r As New StreamReader(filename, Encoding.UTF8)
                Dim ncols As Integer = CInt(r.ReadLine())
                querycols = New Collection
                For i As Integer = 1 To ncols
                    Dim f() As String = r.ReadLine().Split(vbTab)
                    Dim c As New aqtdbinterface.aqtcolinfo
                    c.colname = unescape(f(0))
                    c.coltype = CShort(f(1))
                    c.collen = CInt(f(2))
                    c.colscale = CShort(f(3))
                    c.colprec = CInt(f(4))
                    c.colnulls = CShort(f(5))
                    c.ColNo = i
                    querycols.Add(c)
                Next
                Do While Not r.EndOfStream
                    Dim row As New Collection
                    For Each v As String In r.ReadLine().Split(vbTab)
                        row.Add(unescape(v))
                    Next
                    rows.Add(row)
                Loop
            End Using
        Catch ex As Exception
            errmsg = "Unable to read cache file " & filename & ": " & ex.Message
        End Try
        Return rows
    End Function

    Public Sub DeleteFileFromCache(ByVal filename As String)
        Try
            If File.Exists(filename) Then File.Delete(filename)
        Catch ex As Exception
            err_msg_debug("DeleteFileFromCache", ex.Message, filename)
        End Try
    End Sub

    ''' <summary>
    ''' Each cache_write writes its file whole, so nothing stays open; the files stay for the next
    ''' connection, until a refresh deletes them.
    ''' </summary>
    Public Sub CloseCache()
    End Sub

    Private Shared Function escape(ByVal s As String) As String
        Return s.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n")
    End Function

    Private Shared Function unescape(ByVal s As String) As String
        Dim sb As New StringBuilder
        Dim i As Integer = 0
        Do While i < s.Length
            If s(i) = "\"c And i + 1 < s.Length Then
                Select Case s(i + 1)
                    Case "t"c : sb.Append(vbTab)
                    Case "r"c : sb.Append(vbCr)
                    Case "n"c : sb.Append(vbLf)
                    Case Else : sb.Append(s(i + 1))
                End Select
                i += 2
            Else
                sb.Append(s(i))
                i += 1
            End If
        Loop
        Return sb.ToString
    End Function
End Class
