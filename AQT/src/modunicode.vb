Module modunicode

    '-- Unicode text in names and SQL, the keywords file, and a saved query's parameters.

    '--The SQL keywords file (keywords.txt beside the program) and whether it is there.
    Public keywords1_file As String = ""
    Public keywords1_exists As Boolean

    '--True when one of the first n characters is not plain ASCII.
    Public Function is_unicode(ByVal s As String, ByVal n As Integer) As Boolean
        If s Is Nothing Then Return False
        For Each c As Char In Left(s, n)
            If AscW(c) > 127 Then Return True
        Next
        Return False
    End Function

    '--Marks each string literal that holds non-ASCII characters as a national (N'...') literal.
    Private Function unicode_n_literals(ByVal sql As String) As String
        Dim res As New System.Text.StringBuilder
        Dim i As Integer = 1
        While i <= Len(sql)
            Dim c As String = Mid(sql, i, 1)
            If c = "'" Then
                Dim e As Integer = i + 1
                While e <= Len(sql)
                    If Mid(sql, e, 1) = "'" Then
                        If Mid(sql, e + 1, 1) = "'" Then
                            e += 2
                            Continue While
                        End If
                        Exit While
                    End If
                    e += 1
                End While
                Dim lit As String = Mid(sql, i, e - i + 1)
                Dim prev As String = If(i > 1, Mid(sql, i - 1, 1), " ")
                If is_unicode(lit, Len(lit)) And UCase(prev) <> "N" Then res.Append("N")
                res.Append(lit)
                i = e + 1
            Else
                res.Append(c)
                i += 1
            End If
        End While
        Return res.ToString
    End Function

    Public Function unicode_oracle_reformat(ByVal sql As String, ByVal aqt_type As String) As String
        Return unicode_n_literals(sql)
    End Function

    Public Function unicode_sqlserver_reformat(ByVal sql As String) As String
        Return unicode_n_literals(sql)
    End Function

    Public Function unicode_sybaseASA_reformat(ByVal sql As String, ByVal gotparms As Boolean) As String
        Return unicode_n_literals(sql)
    End Function

    '--The editor in use keeps no colour of its own for the line with the caret, so there is
    '--nothing to set.
    Public Sub ec_set_currentlinecolor(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl, ByVal c As Object)
    End Sub

    '--Takes the parameters of a saved query from the "--#description" and "--@value" lines at
    '--its start (as a query is saved) into desc and value (1 to numparms), and gives the text
    '--without those lines.
    Public Function get_query_parms(ByVal text As String, ByRef numparms As Integer, ByRef desc() As String, ByRef value() As String) As String
        Dim lines() As String = Split(Replace(text, vbCrLf, vbLf), vbLf)
        Dim i As Integer = 0
        numparms = 0
        While i <= UBound(lines) AndAlso lines(i).StartsWith("--#")
            numparms += 1
            If desc Is Nothing OrElse numparms > UBound(desc) Then resize_parms(numparms + 10)
            desc(numparms) = Mid(lines(i), 4)
            value(numparms) = ""
            If i + 1 <= UBound(lines) AndAlso lines(i + 1).StartsWith("--@") Then
                i += 1
                value(numparms) = Mid(lines(i), 4)
            End If
            i += 1
        End While
        If i = 0 Then Return text
        If i > UBound(lines) Then Return ""
        Return String.Join(vbCrLf, lines, i, lines.Length - i)
    End Function

End Module
