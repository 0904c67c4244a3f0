Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Web
Imports System.Deployment
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Management
Imports aqtdb

Partial Module Module2

    ''' <summary>
    ''' Builds a plain-text diagnostic report of the current user, SID, unique ids, the three
    ''' license slots (main, upgrade, version) and any stored activation codes. It shows the report
    ''' in batch output or a message box and always returns an empty string.
    ''' </summary>
    Public Function interpret_aqtcomm_showreg() As String
        Dim outst As String, regname As String
        Dim appname As String = "Register"
        outst = "User=" & My.User.Name & vbCrLf
        ' Each value returned by reg_get_user_uniqueids(False) becomes its own "Id=" line.
        outst = outst & "SID=" & Get_User_SID() & vbCrLf
        For Each s As String In reg_get_user_uniqueids(False)
            outst = outst & "Id=" & s & vbCrLf
        Next s
        ' The three "L" lines read each slot through Get_Setting_reg, and the three "U" lines read
        ' the same keys through Get_Setting with both flags False. This lets the two stored copies
        ' be compared side by side.
        regname = Get_Setting_reg(appname, "Name4")
        outst = outst & "MainL=" & enquoteD(regname) & " " & Get_Setting_reg(appname, "Keyh") & " " & Get_Setting_reg(appname, "Key4") & vbCrLf
        regname = Get_Setting_reg(appname, "NameU")
        outst = outst & "UpgL =" & enquoteD(regname) & " " & Get_Setting_reg(appname, "KeyhU") & " " & Get_Setting_reg(appname, "KeyU") & vbCrLf
        regname = Get_Setting_reg(appname, "NameV")
        outst = outst & "VerL =" & enquoteD(regname) & " " & Get_Setting_reg(appname, "KeyhV") & " " & Get_Setting_reg(appname, "KeyV") & vbCrLf

        regname = Get_Setting(appname, "Name4", "", False, False)
        outst = outst & "MainU=" & enquoteD(regname) & " " & Get_Setting(appname, "Keyh", "", False, False) & " " & Get_Setting(appname, "Key4", "", False, False) & vbCrLf
        regname = Get_Setting(appname, "NameU", "", False, False)
        outst = outst & "UpgU =" & enquoteD(regname) & " " & Get_Setting(appname, "KeyhU", "", False, False) & " " & Get_Setting(appname, "KeyU", " ", False, False) & vbCrLf
        regname = Get_Setting(appname, "NameV", "", False, False)
        outst = outst & "VerU =" & enquoteD(regname) & " " & Get_Setting(appname, "KeyhV", "", False, False) & " " & Get_Setting(appname, "KeyV", "", False, False)

        Dim codetype As String
        Dim codenum As Short
        ' Codes 1 to 3 map to the activation code types "k", "u" and "v". Each type is probed at
        ' indexes 1 to 20, and only non-empty codes are listed as regkey=code lines.
        For codenum = 1 To 3
            If codenum = 1 Then
                codetype = "k"
            ElseIf codenum = 2 Then
                codetype = "u"
            Else
                codetype = "v"
            End If
            Dim i As Short
            For i = 1 To 20
                regname = reg_get_activation_code(codetype, i)
                If regname <> "" Then
                    outst = outst & vbCrLf & reg_get_regkey(codetype, i) & "=" & regname
                End If
            Next i
        Next codenum
        ' The same text goes to batch_message in batch mode and to a dialog otherwise. The caller
        ' gets "" either way, so the report never counts as an error.
        If batchmode Then
            batch_message(outst, "")
        Else
            msg_box(outst, dbamdi, "This info is used by Zalvitra Associates to diagnose problems with license keys", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Runs DDL generation from an option string and returns its message, or a parse or processing
    ''' error. The ca and abortbutton controls are enabled only while adm_gen_ddl_batch runs.
    ''' </summary>
    Public Function interpret_aqtcomm_ddlgen(ByRef ddlgen_string As String, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef res As String, ByVal abortbutton As ToolStripButton) As String
        On Error GoTo err_rtn
        Dim s As String

        Dim errmsg As String = ""
        s = ""

        'Set default options
        ddlopt = New ddl_options
        s = ddlopt.FromString(ddlgen_string)
        If s <> "" Then Return s

        If ca IsNot Nothing Then
            ca.Enabled = True
        End If
        If abortbutton IsNot Nothing Then
            abortbutton.Enabled = True
        End If
        s = adm_gen_ddl_batch(ddlopt, ca, stat, errmsg)
        If abortbutton IsNot Nothing Then
            abortbutton.Enabled = False
        End If
        If ca IsNot Nothing Then
            ca.Enabled = False
        End If
        ' In batch mode a non-empty result is echoed to the batch log. An empty result produces no
        ' batch output.
        If batchmode And s <> "" Then batch_message(s, "")

        interpret_aqtcomm_ddlgen = s
        If stat IsNot Nothing Then
            ' The status label prefers the returned text and falls back to errmsg, which
            ' adm_gen_ddl_batch fills by reference.
            stat.Text = IIf(s <> "", s, errmsg)
        End If

        Exit Function
err_rtn:
        Return "Processing error: " & Err.Description
    End Function
    ''' <summary>
    ''' Parameters arrive as parallel arrays, where parmnum(i) names the option and parmvalue(i)
    ''' holds its value, for entries 0 through numentries. Option 1 is the message text, and a later
    ''' option 1 overwrites an earlier one.
    ''' </summary>
    Public Function interpret_aqtcomm_writemsg(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String) As String
        On Error GoTo err_rtn
        Dim i As Short
        Dim msg_string As String = ""
        For i = 0 To numentries
            Select Case parmnum(i)
                Case 1
                    msg_string = parmvalue(i)
            End Select
        Next i
        If batchmode Then
            batch_message(msg_string, "")
        End If
        ' The message is also traced when dbug is set, independent of batch mode.
        If dbug Then
            mod_trace(msg_string, "", "", "", "", "", "", "", "")
        End If
        Return ""
err_rtn:
        Return "Processing error: " & Err.Description
    End Function
    ''' <summary>
    ''' Option 1 is the variable name and option 2 its value. The variable is set at user scope, so
    ''' it persists for the user rather than only the current process.
    ''' </summary>
    Public Function interpret_aqtcomm_setenv(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String) As String
        On Error GoTo err_rtn
        Dim i As Short
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim s As String = ""
        For i = 0 To numentries
            Select Case parmnum(i)
                Case 1
                    s1 = parmvalue(i)
                Case 2
                    s2 = parmvalue(i)
            End Select
        Next i
        ' An empty name skips the call. With .NET's SetEnvironmentVariable, an empty value deletes
        ' the variable instead of setting it.
        If s1 <> "" Then
            System.Environment.SetEnvironmentVariable(s1, s2, EnvironmentVariableTarget.User)
        End If
        Return s
err_rtn:
        Return "Processing error: " & Err.Description
    End Function

    ''' <summary>
    ''' Option 1 is the command line. Option 2 is read by is_yes into reqexit, which defaults to
    ''' True when the option is absent. The result of run_command is returned, and an empty command
    ''' returns "".
    ''' </summary>
    Public Function interpret_aqtcomm_oscmd(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String, ByVal stat As ToolStripStatusLabel) As String
        On Error GoTo err_rtn
        Dim i As Short
        Dim s1 As String = ""
        Dim reqexit As Boolean = True
        Dim s As String = ""
        For i = 0 To numentries
            Select Case parmnum(i)
                Case 1
                    s1 = parmvalue(i)
                Case 2
                    reqexit = is_yes(parmvalue(i))
            End Select
        Next i
        If s1 <> "" Then
            If batchmode Then
                batch_message("Running command " & s1, "")
            End If
            Return run_command(s1, reqexit, stat)
        Else
            Return s
        End If
err_rtn:
        Return "Processing error: " & Err.Description
    End Function

    ''' <summary>
    ''' Reverses the two-letter-per-character encoding written by do_enc_older, undoes its position
    ''' shuffles and cuts the text at the Chr(1) end marker. Input starting with "*" yields "".
    ''' </summary>
    Public Function do_dec_old(s As String) As String
        Dim fstr(6) As String
        Dim newfstr, acode As String
        Dim l2, skipnum, slen, i, j, l3 As Short
        Dim dcode(4), tmpc As Short
        Dim tmpsw As Short
        Dim s2, localhost As String

        Dim c1 As String = ""

        On Error GoTo err_rtn

        do_dec_old = ""
        If Left(s, 1) = "*" Then
            Return ""
        End If
        slen = Len(s)
        fstr(1) = "371854926"
        fstr(2) = "135798642"
        fstr(3) = "214365879"
        fstr(4) = "321689754"
        fstr(5) = "546793218"
        fstr(6) = "482531976"
        newfstr = ""
        ' Each pair of input characters rebuilds one character code: the uppercase letter gives
        ' the units digit (Asc - 65) and the lowercase letter gives the leading two digits (Asc -
        ' 97). For example, the pair "Fg" becomes "06" & "5" = 65, which is "A". This matches
        ' do_enc_older's output format.
        For i = 1 To slen / 2
            s2 = Mid(s, i * 2 - 1, 1)
            localhost = Mid(s, i * 2, 1)
            tmpsw = VB6Format(Asc(localhost) - 97, "00") & VB6Format(Asc(s2) - 65, "0")
            newfstr = newfstr & Chr(Val(CStr(tmpsw)))
        Next i
        s = newfstr
        For i = 1 To 4
            dcode(i) = 0
        Next i
        ' The final decoded character holds the key marker written by the encoder as Chr(65 + l2).
        ' The value 0 or 10 means the shuffle keys came from get_usercode, a value of 1 to 6 is a
        ' single table index, and anything above 10 returns "".
        l2 = Asc(Right(s, 1)) - 65
        If l2 > 10 Then
            Return do_dec_old
        End If
        If (l2 = 0) Or (l2 = 10) Then
            If l2 = 0 Then
                c1 = get_usercode(False)
            End If
            If l2 = 10 Then
                c1 = get_usercode(True)
            End If
            ' Each of the first four usercode digits becomes a table index from 1 to 6: digits 6
            ' to 9 are reduced by 6, then 1 is added. For example, digit 8 gives 8 - 6 + 1 = 3.
            For i = 1 To 4
                tmpc = Val(Mid(c1, i, 1))
                If Not tmpc < 6 Then
                    tmpc = tmpc - 6
                End If
                dcode(i) = tmpc + 1
            Next i
        Else
            dcode(1) = l2
        End If
        ' The shuffles are applied from index 4 down to 1, the reverse of the encoder's order, and
        ' zero entries are skipped. Each pass moves only the first nine characters, using this
        ' function's own tables.
        For i = 4 To 1 Step -1
            If dcode(i) > 0 Then
                acode = fstr(dcode(i))
                newfstr = s
                For j = 1 To 9
                    skipnum = Val(Mid(acode, j, 1))
                    Mid(newfstr, skipnum, 1) = Mid(s, j, 1)
                Next j
                s = newfstr
            End If
        Next i
        newfstr = newfstr & Mid(s, 10)
        ' The encoder appended Chr(1) before padding, so cutting at the first Chr(1) drops the
        ' padding and everything after it.
        l3 = InStr(newfstr, Chr(1))
        If l3 > 0 Then
            newfstr = Left(newfstr, l3 - 1)
        End If
        Return newfstr
err_rtn:
        Return Err.Description
    End Function
    ''' <summary>
    ''' Encodes s, using the ptype argument to choose the key source. The text is padded to at least
    ''' ten characters, its first nine positions are shuffled by up to four tables, a key marker is
    ''' appended, and each character is written as two letters.
    ''' </summary>
    Private Function do_enc_older(s As String, ByRef ptype As Short) As String
        'This function is used for encryption/decrption of passwords,license keys and userpasswords
        Dim fstr(6) As String
        Dim acode As String
        Dim newfstr As String = ""
        Dim l1, l2, skipnum, slen, i, j As Short
        Dim dcode(4) As Short
        Dim hh As String
        On Error GoTo err_rtn

        do_enc_older = ""
        ' Chr(1) marks the end of the real text for the decoder. Text shorter than 10 characters
        ' is then padded from a fixed filler. For example, "abc" plus Chr(1) is length 4, so l1 =
        ' 6 and six filler characters are added. With 10 or more characters l1 stays 0, and
        ' Left(..., 0) adds nothing.
        s = s & Chr(1)
        slen = Len(s)
        If slen < 10 Then
            l1 = (10 - slen)
        End If
        s = s & Left("thequickbrownfoxjumps", l1)
        slen = Len(s)
        fstr(1) = "381659247"
        fstr(2) = "192837465"
        fstr(3) = "214365879"
        fstr(4) = "321984756"
        fstr(5) = "876213495"
        fstr(6) = "635149827"

        For i = 1 To 4
            dcode(i) = 0
        Next i

        ' With ptype 1 the shuffle keys come from get_usercode(True) and the marker is 10. With
        ' any other positive ptype they come from get_usercode(False) and the marker is 0. The
        ' decoder uses the same marker values to rebuild dcode.
        If ptype > 0 Then
            If ptype = 1 Then
                acode = get_usercode(True)
                l2 = 10
            Else
                acode = get_usercode(False)
                l2 = 0
            End If
            For i = 1 To 4
                j = Val(Mid(acode, i, 1))
                If Not j < 6 Then
                    j = j - 6
                End If
                dcode(i) = j + 1
            Next i
        Else
            ' With ptype 0 or below, one table is picked from the last digit of the current
            ' seconds: digit + 1, reduced by 6 if above 6. For example, digit 7 gives 8, then 2.
            ' Only dcode(1) is set, so the loop below runs once.
            l2 = Val(Right(Now.ToString("HHmmss"), 1)) + 1
            If l2 > 6 Then
                l2 = l2 - 6
            End If
            dcode(1) = l2
        End If
        For i = 1 To 4
            newfstr = s
            ' The first zero entry ends the shuffling, so the time-based case applies one table
            ' and the usercode case applies four.
            If dcode(i) = 0 Then
                Exit For
            End If
            acode = fstr(dcode(i))
            For j = 1 To slen
                If j < 10 Then
                    skipnum = Val(Mid(acode, j, 1))
                    Mid(newfstr, skipnum, 1) = Mid(s, j, 1)
                End If
            Next j
            s = newfstr
        Next i
        ' Characters from position 10 onward are kept unshuffled, and Chr(65 + l2) is appended as
        ' the key marker for the decoder.
        s = newfstr & Mid(s, 10) & Chr(65 + l2)
        slen = Len(s)
        For i = 1 To slen
            ' Each character code is formatted as three digits. The last digit becomes an
            ' uppercase letter and the first two become a lowercase letter. For example, "A" (065)
            ' becomes "F" then "g".
            hh = VB6Format(Asc(Mid(s, i, 1)), "000")
            do_enc_older = do_enc_older & Chr(65 + CDbl(Mid(hh, 3, 1))) & Chr(97 + Val(Mid(hh, 1, 2)))
        Next i
        Exit Function
err_rtn:
        do_enc_older = Err.Description
    End Function

    ''' <summary>
    ''' Decodes stored passwords. A leading marker character selects the key source and decryption
    ''' method, and any input without one falls back to the same two-letter decoding as do_dec_old.
    ''' Empty input returns "".
    ''' </summary>
    Public Function do_dec(s As String) As String
        Dim fstr(), newfstr, acode As String
        Dim l2, skipnum, slen, i, j, l3 As Short
        Dim dcode(), tmpc As Short
        Dim tmpsw As Short
        Dim s2, localhost As String

        Dim v As Boolean = False
        Dim newmethod As Boolean = True
        Dim c1 As String
        Dim outstring As String

        On Error GoTo err_rtn

        do_dec = ""
        c1 = ""
        outstring = ""
        v = False

        If s = "" Then
            Return do_dec
        End If
        ' "*", "&", "+" and "^" use Decrypt keyed by a usercode. "#", "@" and "$" select
        ' get_usercode_new with newcode False and switch to the Base64 and encryptRSA path.
        Select Case Left(s, 1)
            Case "*"
                outstring = realuser & get_usercode(True)
            Case "#"
                outstring = get_usercode_new(2, False)
                newmethod = False
            Case "@"
                outstring = get_usercode_new(1, False)
                newmethod = False
            Case "$"
                outstring = get_usercode_new(0, False)
                newmethod = False
            Case "&"
                outstring = get_usercode_new(2, True)
            Case "+"
                outstring = get_usercode_new(1, True)
            Case "^"
                outstring = get_usercode_new(0, True)
            Case Else
                GoTo old_way
        End Select
        ' After the marker is removed, the last two characters are moved to the front. For
        ' example, "ABCDEF" becomes "EFABCD".
        If s.Length < 2 Then
            s = ""
        Else
            s = Mid(s, 2)
            s = Right(s, 2) & Left(s, s.Length - 2)
        End If

        ' A second "#" means the rest is hex text and is converted with HexToStr. Otherwise the
        ' string is used as is, with the culture switched only while a culture name containing
        ' "TR" is active.
        If Left(s, 1) = "#" Then
            s = Mid(s, 2)
            newfstr = HexToStr(s)
        Else
            If CultureGet().Contains("TR") Then
                v = True
                CultureSet()
            End If
            newfstr = s
            If v Then CultureReset()
        End If

        If newmethod Then
            newfstr = Decrypt(newfstr, outstring, c1)
        Else
            newfstr = Base64Decode(s)
            newfstr = encryptRSA(newfstr, outstring, c1, False)
        End If
        ' Decrypt and encryptRSA report failure through c1. A failure is shown outside batch mode
        ' and logged, and do_dec still returns "".
        If c1 <> "" Then
            c1 = "Password decryption failed with " & c1
            If Not batchmode Then MsgBox(c1)
            err_msg_debug("do_dec", c1, "")
            Return do_dec
        Else
            ' On success the text_before result for Chr(0) is returned.
            Return text_before(newfstr, Chr(0))
        End If

' The legacy path restores the two-letter decoding, the marker check and the reverse shuffles of
' do_dec_old on the unprefixed input.
old_way:
        fstr = New String(6) {}
        dcode = New Short(4) {}
        outstring = ""

        On Error GoTo err_rtn

        slen = Len(s)
        fstr(1) = "371854926"
        fstr(2) = "135798642"
        fstr(3) = "214365879"
        fstr(4) = "321689754"
        fstr(5) = "546793218"
        fstr(6) = "482531976"
        newfstr = ""
        For i = 1 To slen / 2
            s2 = Mid(s, i * 2 - 1, 1)
            localhost = Mid(s, i * 2, 1)
            tmpsw = VB6Format(Asc(localhost) - 97, "00") & VB6Format(Asc(s2) - 65, "0")
            newfstr = newfstr & Chr(Val(CStr(tmpsw)))
        Next i
        s = newfstr
        For i = 1 To 4
            dcode(i) = 0
        Next i
        l2 = Asc(Right(s, 1)) - 65
        If l2 > 10 Then
            Return do_dec
        End If
        If (l2 = 0) Or (l2 = 10) Then
            If l2 = 0 Then
                c1 = get_usercode(False)
            End If
            If l2 = 10 Then
                c1 = get_usercode(True)
            End If
            For i = 1 To 4
                tmpc = Val(Mid(c1, i, 1))
                If Not tmpc < 6 Then
                    tmpc = tmpc - 6
                End If
                dcode(i) = tmpc + 1
            Next i
        Else
            dcode(1) = l2
        End If
        For i = 4 To 1 Step -1
            If dcode(i) > 0 Then
                acode = fstr(dcode(i))
                newfstr = s
                For j = 1 To 9
                    skipnum = Val(Mid(acode, j, 1))
                    Mid(newfstr, skipnum, 1) = Mid(s, j, 1)
                Next j
                s = newfstr
            End If
        Next i
        newfstr = newfstr & Mid(s, 10)
        l3 = InStr(newfstr, Chr(1))
        If l3 > 0 Then
            newfstr = Left(newfstr, l3 - 1)
        End If
        Return newfstr
err_rtn:
        ' An error returns its description as the result, and the culture is restored if it was
        ' switched before the failure.
        do_dec = Err.Description
        If v Then CultureReset()
        Return do_dec
    End Function
    ''' <summary>
    ''' Returns the key text used by do_dec for each password type. newcode selects a derived key;
    ''' otherwise a stored or cached key is used. Any exception yields "0000".
    ''' </summary>
    Public Function get_usercode_new(ByRef password_type As Short, ByVal newcode As Boolean) As String
        Dim s, seed As String
        Dim sum As Double = 0
        get_usercode_new = ""
        Try
            Select Case password_type
                ' Type 0 is a fixed key, independent of user or machine.
                Case 0 'Default password
                    get_usercode_new = "8150"
                    Exit Select
                Case 1 'Encrypt system password
                    If newcode Then
                        sum = 0
                        ' The seed is the lower-cased first label of the host name plus a fixed
                        ' suffix, repeated and cut to 20 characters. Each character code is
                        ' multiplied by its 1-based position and summed, and the digits and any
                        ' period of the sum are mapped to letters by Translate.
                        If hostname = "" Then hostname = get_host_name()
                        seed = text_before(hostname, ".").ToLower & "fyrht"
                        seed = Left(seed & seed & seed & seed & seed, 20)
                        For i As Short = 1 To Len(seed)
                            sum += Asc(Mid(seed, i, 1)) * i
                        Next i
                        s = sum.ToString
                        s = Translate(s, "1234567890.", "mpWq6I9rTw2")
                        get_usercode_new = s
                    Else
                        ' The system key is cached in syscode and stored under Register/RegDate.
                        ' If it is missing, the last four digits of the current HHmmss (minutes
                        ' and seconds) are saved. The setting is then read back, so a failed save
                        ' shows a warning and returns "".
                        If syscode = "" Then
                            syscode = Get_Setting("Register", "RegDate", "", True, True)
                            If syscode = "" Then
                                syscode = Right(Now.ToString("HHmmss"), 4)
                                Save_Setting("Register", "RegDate", syscode, True, True, False)
                            End If
                            syscode = Get_Setting("Register", "RegDate", "", True, True)
                            If syscode = "" Then
                                If Not batchmode Then MsgBox("Unable to store encryption key in the registry. You may need admin rights on you machine to run this function")
                                err_msg_debug("get_usercode", "Unable to store encryption key in the registry. You may need admin rights on you machine to run this function", "")
                                Exit Function
                            End If
                        End If
                        get_usercode_new = syscode
                    End If
                Case 2 'User password
                    If newcode Then
                        ' The derived user key is the user's SID-based unique id, passed through
                        ' the same Translate mapping.
                        s = reg_get_user_uniqueid_sid()
                        s = Translate(s, "1234567890.", "mpWq6I9rTw2")
                        get_usercode_new = s
                    Else
                        ' The stored user key is cached in usercode and kept under the
                        ' Options/MaxWidth setting. It is generated from the minutes and seconds
                        ' on first use, but unlike the system key it is not read back after
                        ' saving.
                        If usercode = "" Then
                            usercode = Get_Setting("Options", "MaxWidth", "", False, False)
                            If usercode = "" Then
                                usercode = Right(Now.ToString("HHmmss"), 4)
                                Save_Setting("Options", "MaxWidth", usercode, False, False, False)
                            End If
                        End If
                        get_usercode_new = usercode
                    End If
                    Exit Select
                Case Else
                    Exit Select
            End Select
        Catch ex As Exception
            get_usercode_new = "0000"

        End Try
    End Function

End Module
