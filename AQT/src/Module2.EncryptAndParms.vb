Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Module Module2
    ''' <summary>
    ''' Encrypts s with AES under the key from get_usercode_new(ptype, True). The result is a ptype
    ''' marker ("^", "+", "&amp;", or nothing for other ptype) followed by the rotated cipher text.
    ''' Empty input returns empty, an encryption failure returns "", and a runtime error returns the
    ''' error text.
    ''' </summary>
    Friend Function do_enc(ByVal s As String, ByRef ptype As Short) As String
        On Error GoTo errhandler
        Dim r As String = ""
        Dim b As String
        Dim enc As String
        Dim emsg As String = ""
        Dim preamble As String
        preamble = ""

        If s = "" Then
            Return s
        End If
        'CAUTION - if more than one codefamily, then pick up family from ptype 
        b = get_usercode_new(ptype, True)
        Select Case ptype
            Case 0 'regular pwds
                preamble = "^"
            Case 1 'plaintext 
                preamble = "+"
            Case 2 'key exchange
                preamble = "&"

        End Select
        Dim rnd As String

        rnd = DateAndTime.Timer.ToString
        Dim j As Integer = InStr(rnd, ".", CompareMethod.Binary)
        If j = 0 Then
            j = InStr(rnd, ",", CompareMethod.Binary)
        End If

        If j > 0 Then
            rnd = Mid(rnd, j + 1, 4)
        Else
            ' With no separator (a whole second), the first four digits of the integer part are
            ' used.
            rnd = Left(rnd, 4) 'dubious
        End If
        If Not IsNumeric(rnd) Then rnd = "23"
        ' The NUL separates the password from the suffix.
        s = s & Chr(0) & rnd
        'make up s to at least 15 len w junk (if not, when 2 s:s hashed, get same result
        If Len(s) < 15 Then
            ' Example: "ab" + NUL + "4567" is 7 characters, so the first 8 characters of the fixed
            ' padding are appended to reach 15.
            s = s & Left("thesecretkey", 15 - Len(s))
        End If

        enc = Encrypt(s, b, emsg)
        ' On failure an empty string is returned; the message box appears only outside batch mode.
        If emsg <> "" Then
            If Not batchmode Then
                MsgBox("Password encryption failed with " & emsg)
            End If
            Return r
        End If

        ' The rotation below runs after the "#" is added, so the marker ends up near the end:
        ' "#4142" becomes "142#4".
        If opt.UseAlternateEncryption.value Then enc = "#" & StringToHex(enc)

        'following shifts 2 chars invisibly to top of string as fudge to Access battye problem with binary strings
        enc = Mid(enc, 3) & Left(enc, 2)

        ' The preamble is added after the rotation, so the first character still identifies ptype.
        Return preamble & enc

errhandler:
        r = Err.Description
        If dbug Then mod_trace("do_enc ", Err.Description, ptype.ToString, b, "", "", "", "", "")
        Return r
    End Function

    ''' <summary>
    ''' Legacy path: encrypts with the CryptoAPI routine under get_usercode_new(ptype, False), using
    ''' markers "$", "@" and "#". The suffix has two digits, and only "." is checked as the
    ''' separator.
    ''' </summary>
    Friend Function do_enc_old(ByVal s As String, ByRef ptype As Short) As String
        On Error GoTo errhandler
        'note - associates version stores different private keys for different users
        ' and then autoencrypts password in special table as select_user_access activated
        ' so we dont rally have need to do same. We store user access pwd (and do all
        ' items from within here so dont need to worry about masterdb pwds)
        ' Keys stored as a) public user key value (is same for everyone but rotated daily
        '                                         by changing timestamps on db (number of days 
        '                                         since 1970 is key
        '                b) secret user key - a varying number suffixed to a dd-mmm-yyyy date
        '                          and used as secret key and also appended to pwds

        Dim r As String = ""
        Dim b As String
        Dim enc As String
        Dim emsg As String = ""
        Dim preamble As String
        preamble = ""

        b = get_usercode_new(ptype, False)
        Select Case ptype
            Case 0 'regular pwds
                preamble = "$"
            Case 1 'plaintext 
                preamble = "@"
            Case 2 'key exchange
                preamble = "#"

        End Select
        Dim rnd As String

        rnd = DateAndTime.Timer.ToString
        Dim j As Integer = InStr(rnd, ".", CompareMethod.Binary)
        If j > 0 Then
            rnd = Mid(rnd, j + 1, 2)
        Else
            rnd = Left(rnd, 2) 'dubious
        End If
        If Not IsNumeric(rnd) Then rnd = "23"
        s = s & Chr(0) & rnd
        'make up s to at least 15 len w junk (if not, when 2 s:s hashed, get same result
        If Len(s) < 15 Then
            s = s & Left("thesecretkey", 15 - Len(s))
        End If

        enc = encryptRSA(s, b, emsg, True)
        If emsg <> "" Then
            If Not batchmode Then
                MsgBox("Password encryption failed with " & emsg)
            End If
            Return r
        End If

        If opt.UseAlternateEncryption.value Then enc = "#" & StringToHex(enc)

        'following shifts 2 chars invisibly to top of string as fudge to Access battye problem with binary strings
        enc = Mid(enc, 3) & Left(enc, 2)


        Return preamble & enc

errhandler:
        r = Err.Description
        If dbug Then mod_trace("do_enc ", Err.Description, ptype.ToString, b, "", "", "", "", "")
        Return r
    End Function

    ''' <summary>
    ''' Saved sign-on passwords starting with "#" are decrypted and re-encrypted with do_enc as
    ''' ptype 2 (marker "&amp;"). Any exception ends the loop silently.
    ''' </summary>
    Friend Sub enc_migrate_saved_pwds()
        Dim t As String
        Dim entry As DB_list_type
        Try
            For Each entry In recentdbs
                If Left(entry.pwd, 1) = "#" Then
                    t = do_dec(entry.pwd)
                    entry.pwd = do_enc(t, 2)
                    ' Each entry is saved as soon as it is converted, so earlier entries stay
                    ' migrated if a later one throws.
                    Save_Setting(recent_signon_entry, entry.registry_key, entry.ToString(), False, False, False)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' CryptoAPI round trip in the default container of a PROV_RSA_FULL provider, creating the key
    ''' set if it is missing. The key is derived from an MD5 hash of startkey. doencrypt picks the
    ''' direction. It returns "" with emsg set on failure, and every path releases handles at
    ''' FreeResources.
    ''' </summary>
    Private Function encryptRSA(instring As String, ByRef startkey As String, ByRef emsg As String, ByRef doencrypt As Boolean) As String
        On Error GoTo ErrEncrypt1
        Dim hKey, hProv, hHash As IntPtr, r As Integer
        Dim cont, provider As String, ptype As Integer
        Dim sourcebuffer As String
        emsg = ""
        encryptRSA = ""
        cont = vbNullChar
        provider = vbNullChar

        ptype = 1 'PROV_RSA_FULL
        provider = "Microsoft Base Cryptographic Provider v1.0" & vbNullChar
        'get a cont
        If CryptAcquireContext(hProv, cont, provider, ptype, 0) = 0 Then
            'probably cont not yet created. Ask it and do again
            If CryptAcquireContext(hProv, cont, provider, ptype, CRYPT_NEWKEYSET) = 0 Then
                emsg = "Error creating key container! " & geterror()
                Return encryptRSA
            End If
        End If
        'oook now we got cont of correct type and name
        'Then hash it to provide a key start
        If CryptCreateHash(hProv, CALG_MD5, 0, 0, hHash) = 0 Then
            MsgBox("Error " & geterror() & " during CryptCreateHash!")
            GoTo FreeResources
        End If

        If CryptHashData(hHash, startkey, Len(startkey), 0) = 0 Then
            emsg = "Error " & geterror() & " during CryptHashData!"
            GoTo FreeResources
        End If
        'derive a key based
        If CryptDeriveKey(hProv, 26625, hHash, 0, hKey) = 0 Then
            emsg = "Error " & geterror() & " during CryptDeriveKey!"
            GoTo FreeResources
        End If
        'then destroy the hash object
        CryptDestroyHash(hHash)
        ' Zeroed so FreeResources does not destroy the hash a second time.
        hHash = 0
        'secondly, lets pass it our original data
        Dim ln As Integer
        ln = Len(instring)

        Dim asciiEncoding As String
        ' The buffer is twice the character count (for example, 15 becomes 30) to leave room for
        ' the transformed data; ln is the data length and bytelen the buffer size.
        Dim bytelen As Integer = ln * 2
        asciiEncoding = New String(Chr(0), bytelen)
        sourcebuffer = LSet(instring, Len(asciiEncoding))

        ' Final = 1, so the whole buffer is handled in one call.
        If doencrypt Then
            'lets encrypt it
            If (CryptEncrypt(hKey, 0, 1, 0, sourcebuffer, ln, (bytelen))) = 0 Then
                emsg = ("Error " & geterror() & " during Encrypt!")
                GoTo FreeResources
            End If
        Else
            If (CryptDecrypt(hKey, 0, 1, 0, sourcebuffer, ln)) = 0 Then
                emsg = ("Error " & geterror() & " during Decrypt!")
                GoTo FreeResources
            End If
        End If
        ' Only the first ln characters are returned, dropping the LSet padding.
        encryptRSA = Mid(sourcebuffer, 1, ln)

FreeResources:

        'ok, release the resources & free the memory.
        If hKey <> IntPtr.Zero Then r = CryptDestroyKey(hKey)
        If hHash <> IntPtr.Zero Then CryptDestroyHash(hHash)
        If hProv <> IntPtr.Zero Then r = CryptReleaseContext(hProv, 0)

        Exit Function
ErrEncrypt1:
        emsg = ("ErrEncrypt " & Err.Description)
        encryptRSA = ""
        Resume FreeResources
    End Function
    Private Function Encrypt(ByVal clearText As String, ByVal UserKey As String, ByRef emsg As String) As String
        Dim b As String = ""
        emsg = ""
        Try
            Dim clearBytes As Byte() = Encoding.Unicode.GetBytes(clearText)
            ' The jumble runs on the clear bytes before AES, and Decrypt undoes it after AES, so
            ' the two orders must stay mirrored.
            Enc_Jumble(clearBytes, True)

            Dim encryptor As AesManaged = EncryptAlgorithm(UserKey)

            Using ms As New MemoryStream()

                Using cs As New CryptoStream(ms, encryptor.CreateEncryptor(), CryptoStreamMode.Write)
                    cs.Write(clearBytes, 0, clearBytes.Length)
                    ' Closing flushes the final padded block into ms; ToArray before this would
                    ' miss the last block.
                    cs.Close()
                End Using

                Dim encryptedBytes = ms.ToArray()

                b = Convert.ToBase64String(encryptedBytes)

            End Using
        Catch ex As Exception
            emsg = ex.Message
            err_msg_debug("enc", emsg, "")
        End Try
        Return b
    End Function
    Private Function Decrypt(ByVal encryptedValue As String, ByVal secretKey As String, ByRef emsg As String) As String

        emsg = ""
        Dim b As String = ""
        Try
            Dim encryptBytes As Byte() = Convert.FromBase64String(encryptedValue)

            Using ms As New MemoryStream(encryptBytes)
                Dim encryptor As AesManaged = EncryptAlgorithm(secretKey)

                Using cs As New CryptoStream(ms, encryptor.CreateDecryptor(), CryptoStreamMode.Read)

                    ' The buffer is the ciphertext length, which is never shorter than the plain
                    ' text under PKCS7. Only byteCount bytes are decoded. Example: 15 characters
                    ' are 30 bytes, which encrypt to 32 bytes, and Read returns 30.
                    Dim buff(ms.Length - 1) As Byte
                    Dim byteCount As Integer = cs.Read(buff, 0, ms.Length)
                    Enc_Jumble(buff, False)
                    b = Encoding.Unicode.GetString(buff, 0, byteCount)
                End Using

            End Using
        Catch ex As Exception
            emsg = ex.Message
            err_msg_debug("dec", emsg, "")
        End Try
        Return b
    End Function

    ''' <summary>
    ''' Builds AES-256 with PKCS7 padding, taking both key and IV from Rfc2898DeriveBytes over
    ''' EncryptionKey and the UTF-16 bytes of encsalt. The same key always yields the same key and
    ''' IV, which is what lets Decrypt reverse Encrypt. Rfc2898DeriveBytes needs at least 8 salt
    ''' bytes (4 characters of encsalt). On failure this returns Nothing, and the caller's use of it
    ''' then throws inside its own Try, which ends up in emsg.
    ''' </summary>
    Private Function EncryptAlgorithm(ByVal EncryptionKey As String) As AesManaged
        Try
            Dim salts As Byte() = Encoding.Unicode.GetBytes(encsalt)

            Dim myPBE As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(EncryptionKey, salts)

            Dim encryptionAlgorithm As AesManaged = New AesManaged()
            ' KeySize is set first so that KeySize / 8 gives 32 key bytes; BlockSize / 8 gives 16
            ' IV bytes.
            encryptionAlgorithm.KeySize = 256

            ' The IV is taken before the key from the same derivation stream, so swapping these
            ' two lines changes both and no longer matches values already stored.
            encryptionAlgorithm.IV = myPBE.GetBytes(encryptionAlgorithm.BlockSize / 8)
            encryptionAlgorithm.Key = myPBE.GetBytes(encryptionAlgorithm.KeySize / 8)
            encryptionAlgorithm.Padding = PaddingMode.PKCS7
            Return encryptionAlgorithm
        Catch ex As Exception
            err_msg_debug("encalg", ex.Message, "")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Adds (enc) or subtracts (dec) fixed offsets at ten fixed byte positions. Arrays of 20 bytes
    ''' or fewer are left unchanged. do_enc pads to at least 15 characters (30 UTF-16 bytes), so its
    ''' values are always jumbled.
    ''' </summary>
    Private Sub Enc_Jumble(ByRef inarr As Byte(), enc As Boolean)
        'if >(20 bytes) then
        'offset: 2 & 5, 3 & 23, 4 & 4, 7 & 12, 9 & 8,
        '12 & 2, 13 & 9, 14 & 11, 17 & 17, 18 & 6
        If inarr.Length <= 20 Then Exit Sub 'needs to be >20

        Enc_delta(inarr(2), 5, enc)
        Enc_delta(inarr(3), 23, enc)
        Enc_delta(inarr(4), 4, enc)
        Enc_delta(inarr(7), 12, enc)
        Enc_delta(inarr(9), 8, enc)
        Enc_delta(inarr(12), 2, enc)
        Enc_delta(inarr(13), 9, enc)
        Enc_delta(inarr(14), 11, enc)
        Enc_delta(inarr(17), 17, enc)
        Enc_delta(inarr(18), 6, enc)
    End Sub

    Private Sub Enc_Swapbytes(ByRef b1 As Byte, ByRef b2 As Byte)
        Dim c As Byte = b1
        b1 = b2
        b2 = c
    End Sub
    ''' <summary>
    ''' Adds or subtracts modulo 256; t is a Short so the sum cannot overflow a Byte. Example: 250 +
    ''' 12 = 262 becomes 6, and 3 - 5 = -2 becomes 254.
    ''' </summary>
    Private Sub Enc_delta(ByRef b1 As Byte, ByRef offset As Short, enc As Boolean)
        Dim t As Short
        'addoffset (enc) or decrement (dec) to byte
        If enc Then
            t = b1 + offset
        Else
            t = b1 - offset
        End If
        If t < 0 Then t = t + 256
        If t > 255 Then t = t - 256
        b1 = t
    End Sub

    ''' <summary>
    ''' Entries 0 to numentries arrive as (code, value) pairs. Code 1 starts a parameter, and codes
    ''' 2 to 8 apply to the most recent one; they are ignored before the first code 1.
    ''' </summary>
    Public Function interpret_aqtcomm_queryparm(ByRef db As AQTDatabase, _
                        ByRef numentries As Short, _
                        ByRef parmnum() As Short, _
                        ByRef parmvalue() As String) As String
'tidy pq to park parms into batchparms collection which we add to at end
        On Error GoTo errhandler
        Dim k As Short
        Dim r As String = ""
        Dim xparms As New Collection
        Dim errmsg As String
        Dim ambiguous As Boolean
        Dim parm As aqt_batch_parms


        If Not opt_enable_parms And Not batchmode Then
            Return "Parameters have not been enabled. Click on Tools > Parameters (in the Run SQL window) to do this"
        End If

        For k = 0 To numentries
            Select Case parmnum(k)
                'this is usual case where strings come in order
                Case 1 'parmname - start of a new parm
                    ' An existing batch parameter of that name (any case) is reused, otherwise one
                    ' is created.
                    parm = GetBatchParm(parmvalue(k), True)
                    parm.dropdown = ""
                    xparms.Add(parm)
                Case 2 'parmdesc
                    If parm IsNot Nothing Then
                        parm.Desc = parmvalue(k)
                    End If
                Case 3 'parm is pwd
                    If parm IsNot Nothing Then
                        parm.pwd = StrComp(Left(parmvalue(k), 1), "y", CompareMethod.Text) = 0
                    End If
                Case 4 'dropdown items - dropdownlist or file
                    If parm IsNot Nothing Then
                        'parm dropdown desc is ignored - extracted dyanmically
                        parm.dropdown = parmvalue(k)
                        If parmvalue(k).ToLower = "file" Then
                            'then build a file dd
                            parm.filedir = opt.querydir.value
                            parm.filetype = "All Files (*.*)|*.*"
                        End If
                    End If
                Case 5 'parmdefault value
                    If parm IsNot Nothing Then
                        errmsg = ""
                        parm.Value = interpret_aqtcomm_parmvalue(db, parmvalue(k), ambiguous, errmsg)
                        ' A bad default aborts before the dialog is shown.
                        If errmsg <> "" Then
                            err_msg(errmsg)
                            Return "Error running query: " & errmsg
                        ElseIf batchmode And ambiguous Then
                            Call batch_message("Parameter " & parm.Name & " set to: " & clean_text(parm.Value, 50), "")
                        End If
                    End If

                Case 6 'filedir
                    If parm IsNot Nothing Then
                        parm.filedir = parmvalue(k)
                    End If
                Case 7 'filetype
                    If parm IsNot Nothing Then
                        parm.filetype = parmvalue(k)
                    End If
                Case 8 'idparm
                    If parm IsNot Nothing Then
                        parm.idparm = parmvalue(k)
                    End If
                Case Else
            End Select
        Next
        'now we merge what we got into the parm arrays
        If parm IsNot Nothing Then
            numparms = xparms.Count
            For k = 1 To xparms.Count
                parm = xparms.Item(k)
                parms_desc(k) = parm.Desc
                parms_value(k) = parm.Value
                parms_dropdown(k) = parm.dropdown
                If parm.pwd Then parms_type(k) = "pwd" Else parms_type(k) = ""
                parms_len(k) = 0
                parms_filedir(k) = parm.filedir
                parms_filetype(k) = parm.filetype
                parms_idparms(k) = parm.idparm
                parms_idparmvalue(k) = ""
            Next
        End If

        'call the parm program to set values
        dbaparms.db = db
        dbaparms.called_from_dosql = False
        dbaparms.ShowDialog()

        'user can send c - cancel for cancel
        If parms_done = "c" Then
            Return "Cancel was selected on parameter query"
        Else
            gotparms = True
            'now we copy the batch parm structure into current parms in memory
            For k = 1 To xparms.Count
                parm = xparms.Item(k)
                parm.Value = parms_value(k)
                parm.Desc = parms_desc(k)
                If parm.idparm <> "" Then
                    ' The id parameter is created if it does not exist yet.
                    Dim idparm_parm As aqt_batch_parms = GetBatchParm(parm.idparm, True)
                    idparm_parm.Value = parms_idparmvalue(k)
                End If
            Next
        End If


        Return r

errhandler:
        Return "Processing error: " & Err.Description

    End Function
    Friend Function GetBatchParm(parmname As String, create_if_doesnt_exist As Boolean) As aqt_batch_parms
        For Each xparm As aqt_batch_parms In batch_parms
            If xparm.Name.ToLower = parmname.ToLower Then
                Return xparm
            End If
        Next
        If create_if_doesnt_exist Then
            Dim parm As New aqt_batch_parms
            parm.Name = parmname
            parm.Desc = parmname 'init desc to same as name
            batch_parms.Add(parm)
            'since adding a new parm and not necessarily setting a value desc or any value we make the proc
            'realize that parms have changed - even if value, desc are null
            batch_parms_changed = True
            Return parm
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' The name match here is case-sensitive, unlike GetBatchParm, so a name differing only in case
    ''' adds a second entry. A value (code 2) before any name leaves parm as Nothing and ends in
    ''' "Processing error".
    ''' </summary>
    Public Function interpret_aqtcomm_setparm(ByRef db As AQTDatabase, _
                        ByRef numentries As Short, _
                        ByRef parmnum() As Short, _
                        ByRef parmvalue() As String) As String
        On Error GoTo errhandler
        Dim k As Short
        Dim r As String = ""
        Dim errmsg As String
        Dim ambiguous As Boolean
        Dim parm As aqt_batch_parms = Nothing

        If Not opt_enable_parms And Not batchmode Then
            Return "Parameters have not been enabled. Click on Tools > Parameters (in the Run SQL window) to do this"
        End If

        For k = 0 To numentries
            Select Case parmnum(k)
                Case 1 'parmname
                    For Each parm1 As aqt_batch_parms In batch_parms
                        If parm1.Name = parmvalue(k) Then
                            parm = parm1
                            GoTo 1
                        End If
                    Next
                    parm = New aqt_batch_parms
                    batch_parms_changed = True
                    batch_parms.Add(parm)
1:                  parm.Name = parmvalue(k)
                Case 2 'value
                    parm.Value = parmvalue(k)
                    errmsg = ""
                    parm.Value = interpret_aqtcomm_parmvalue(db, parm.Value, ambiguous, errmsg)
                    If errmsg <> "" Then
                        err_msg(errmsg)
                        Return "Error running query: " & errmsg
                    ElseIf batchmode And ambiguous Then
                        Call batch_message("Parameter " & parm.Name & " set to: " & clean_text(parm.Value, 50), "")
                    End If
                Case Else
            End Select
        Next

        Return r

errhandler:
        Return "Processing error: " & Err.Description

    End Function
    Public Function interpret_aqtcomm_delparm(ByRef numentries As Short, _
                        ByRef parmnum() As Short, _
                        ByRef parmvalue() As String) As String
        On Error GoTo errhandler
        Dim k, o As Short
        Dim r As String = ""
        Dim parm As aqt_batch_parms

        For k = 0 To numentries
            Select Case parmnum(k)
                Case 1 'parmname
                    ' Walks backward because Remove shifts later items of the 1-based Collection.
                    ' Names are matched with Like, so wildcard patterns can remove several
                    ' entries.
                    For o = batch_parms.Count To 1 Step -1
                        parm = batch_parms.Item(o)
                        If parm.Name Like parmvalue(k) Then
                            batch_parms_changed = True
                            batch_parms.Remove(o)
                        End If
                    Next
                Case Else
            End Select
        Next

        Return r

errhandler:
        Return "Processing error: " & Err.Description

    End Function
    ''' <summary>
    ''' FOR gives seconds; UNTIL gives a time of day, and its date part is ignored. The last FOR or
    ''' UNTIL wins. Sleeping only happens in batch mode.
    ''' </summary>
    Public Function interpret_aqtcomm_sleep(ByRef numentries As Short, _
                        ByRef parmnum() As Short, _
                        ByRef parmvalue() As String) As String
        On Error GoTo errhandler
        Dim k As Short
        Dim sval As Integer
        Dim r As String = ""
        Dim sleepmsg As String
        Dim nowsec As Integer
        Dim daysec As Integer = 86400
        Dim oneday As Date

        For k = 0 To numentries
            Select Case parmnum(k)
                Case 1 'for
                    If IsNumeric(parmvalue(k)) Then
                        'in secs
                        sval = CInt(parmvalue(k))
                    Else
                        Return "Sleep FOR not numeric"
                    End If
                Case 2 'until
                    If IsDate(parmvalue(k)) Then
                        oneday = CDate(parmvalue(k))
                        sval = oneday.Hour * 3600 + oneday.Minute * 60 + oneday.Second
                        oneday = Now
                        nowsec = oneday.Hour * 3600 + oneday.Minute * 60 + oneday.Second
                        sval = sval - nowsec
                        ' A time already passed today means tomorrow. Example: at 23:00 until
                        ' 01:00 gives 3600 - 82800 + 86400 = 7200.
                        If sval < 0 Then sval = sval + daysec
                    Else
                        Return "Sleep FOR not a valid time"
                    End If
                Case Else
            End Select
        Next
        sleepmsg = "Sleeping for " & sval & " secs (until " & DateAdd(DateInterval.Second, sval, Now).ToString("HH:mm:ss") & ")"
        If batchmode Then
            Call batch_message(sleepmsg, "")
            ' Sleep takes milliseconds. More than 2147483 seconds overflows here and ends in
            ' "Processing error".
            sval = sval * 1000
            Sleep(sval)
        Else
            Return "Command not available in online AQT"
        End If

        Return r

errhandler:
        Return "Processing error: " & Err.Description

    End Function
    Public Function interpret_aqtcomm_tran(ByRef numentries As Short, _
                        ByRef parmnum() As Short, _
                        ByRef parmvalue() As String, ByRef db As AQTDatabase) As String
        On Error GoTo errhandler
        Dim k As Short
        Dim r As String = ""
        Dim t As String
        Dim mode As Short
        Dim errstring As String = ""

        For k = 0 To numentries
            Select Case parmnum(k)
                Case 1 'parmname
                    t = "ON,OFF"
                    mode = find_parm(t, parmvalue(k))
                    ' An invalid mode is recorded in r but does not stop the loop; later entries
                    ' still run.
                    If mode = 0 Then
                        r = "Tran mode " & UCase(parmvalue(k)) & " invalid. Specify one of: " & t
                    End If
                    Select Case mode
                        Case 1 'on
                            errstring = Database.db_trans(db, True, True)
                        Case 2
                            errstring = Database.db_trans(db, False, True)
                    End Select
                    If errstring <> "" Then
                        Return "Error setting tran mode: " & errstring
                    End If

                Case Else
            End Select
        Next

        Return r

errhandler:
        Return "Processing error: " & Err.Description

    End Function
    ''' <summary>
    ''' Code 1 (the parameter number) must come before codes 2 to 6, since those are ignored while p
    ''' is 0.
    ''' </summary>
    Public Function interpret_aqtcomm_parms(ByRef db As AQTDatabase, _
                        ByRef numentries As Short, _
                        ByRef parmnum() As Short, _
                        ByRef parmvalue() As String) As String
        On Error GoTo errhandler
        Dim k As Short
        Dim r As String = ""
        Dim p As Short
        Dim j As Short
        Dim ambiguous As Boolean

        For k = 0 To numentries
            Select Case parmnum(k)
                Case 1 'parmnum - must come first
                    p = Val(parmvalue(k))
                    ' Example: p = 25 resizes to 35; p = 0 also triggers a resize, to 10.
                    If p < 1 Or p > odbc_parms_count Then
                        'ok a big section pasted in >20 parms without allowance. Resize odbc_parms
                        resize_parms(p + 10)
                    End If
                    ' Reset only on the first call in a batch; sql_gotsomeparms keeps later calls
                    ' from clearing earlier ones.
                    If Not sql_gotsomeparms Then
                        'initialise first time in batch
                        For j = 1 To odbc_parms_count
                            sql_gotparms(j) = 0 'prob not + but set plag to flag input value
                            sql_parms_ptype(j) = 1 'inputs = .value defaults to field value
                            sql_parms_dtype(j) = ""
                            sql_parms_outfile(j) = ""
                        Next
                    End If
                    sql_gotsomeparms = True
                Case 2 'value
                    'naming off by 1 cos start from 0 - but ODBC parms override allows me to have
                    'a parm indexed 0 - but not used in raw sql
                    If p > 0 Then
                        parms_value(p) = parmvalue(k)
                        sql_parms_value(p) = parmvalue(k)
                        'if it is a hex string surrounded in speech then convert to a string
                        Dim hs As String = parms_value(p).Trim
                        ' Example: "x'4142'" has length 7, so Mid from 3 for 4 characters gives
                        ' "4142".
                        If hs.ToLower.StartsWith("x'") And hs.EndsWith("'") Then
                            sql_parms_value(p) = HexToStr(Mid(hs, 3, Len(hs) - 3))
                        End If
                        Dim errmsg As String = ""
                        sql_parms_value(p) = interpret_aqtcomm_parmvalue(db, sql_parms_value(p), ambiguous, errmsg)
                        If errmsg <> "" Then
                            Call err_msg(errmsg)
                        End If
                        If batchmode And ambiguous Then
                            Call batch_message("Parameter " & p & " set to: " & clean_text(sql_parms_value(p), 50), "")
                        End If
                        sql_gotparms(p) = -1 'plag to flag input value
                    End If
                Case 3 'dtype
                    'naming off by 1 cos start from 0 - but ODBC parms override allows me to have
                    'a parm indexed 0 - but not used in raw sql
                    If p > 0 Then
                        sql_parms_dtype(p) = parmvalue(k)
                    End If
                Case 4 'direction
                    If p > 0 Then
                        Select Case LCase(parmvalue(k))
                            Case "out"
                                sql_parms_ptype(p) = 4
                                ' An out parameter counts as supplied, so the check below does not
                                ' demand a VALUE for it.
                                sql_gotparms(p) = -1 'plag to flag input value
                            Case "inout"
                                sql_parms_ptype(p) = 2
                            Case "in"
                                sql_parms_ptype(p) = 1
                            Case Else
                                r = "PTYPE " & parmvalue(k) & " is not valid. Must be one of in,inout,out"
                        End Select
                    End If
                Case 5 'filename
                    'ignore - problem with current parser
                Case 6 'outfile
                    'naming off by 1 cos start from 0 - but ODBC parms override allows me to have
                    'a parm indexed 0 - but not used in raw sql
                    If p > 0 Then
                        sql_parms_outfile(p) = parmvalue(k)
                    End If
                Case Else
            End Select
        Next
        'check they have specified a parm for any non out parms
        If Not sql_gotparms(p) Then
            If sql_parms_ptype(p) = 1 Or sql_parms_ptype(p) = 2 Then
                Return "VALUE must be specified for parameter " & CStr(p)
            End If
        End If

        Return r

errhandler:
        Return "Processing error: " & Err.Description

    End Function


End Module
