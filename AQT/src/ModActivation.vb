Imports System.Management
Imports System.Security.Principal

''' <summary>
''' Ties license keys to this machine and user, checks the ties at startup and talks to an
''' activation web service to make, remove or report them. An activation code is worked out locally
''' by reg_gen_activation_code from the full key and one machine or user identifier, and up to 20
''' such codes per key type sit in "Register" settings slots. reg_show_activation_if_required runs
''' reg_check_activation for the three key types "k", "v" and "u". That check compares the stored
''' codes against codes regenerated for each candidate identifier, and on a miss it calls Activation
''' and then ActivationResponse, which saves a code the service returns. The use report runs on a
''' background thread that reads the module-level service fields set just before it starts.
''' </summary>
Module ModActivation

    ''' <summary>
    ''' Background thread of the use report; DoAQTUseRunThread sets it and these three fields, and
    ''' DoAQTUse reads them.
    ''' </summary>
    Dim objThreadQuery As System.Threading.Thread
    Dim usein As aqtservice.aqtusein
    Dim useout As aqtservice.aqtuseout
    Dim aqtserv As aqtservice.aqtserv

    Private Sub activation_notes()
    End Sub


    ''' <summary>
    ''' Returns True when the key needs no activation or holds a valid stored code; otherwise it
    ''' tries to activate and returns the result of a second check. valid_usercode gets the
    ''' identifier that matched, or "" when none did. showmsg is a Boolean passed as text, as "True"
    ''' or "False", and CBool turns it back.
    ''' </summary>
    Friend Function reg_check_activation(ByVal regname As String, _
                                         ByVal regkey As String, ByVal reghash As String, ByVal keytype As String, _
                                         ByVal username As String, ByVal comments As String, _
                                         ByVal silent_mode As Boolean, _
                                         ByVal showmsg As String, _
                                         ByVal show_act_invalid_msg As Boolean, _
                                         ByRef valid_usercode As String) As Boolean
        Dim regkeyfull, gotusercode As String, has_activation_key As Boolean
        gotusercode = ""
        valid_usercode = ""
        ' Three early exits, before anything is read from the settings: no key at all, a "TEMP-"
        ' key registered as "Evaluation", or a key that is not a single-key license.
        If regkey = "" Then Return True
        If regname = "Evaluation" And regkey.StartsWith("TEMP-") Then Return True
        If reg_is_single_key_license(reghash) = False Then Return True
        regkeyfull = reg_full_key(regkey, reghash)
        ' has_activation_key comes back True when any slot holds a code, even one that matched no
        ' identifier; the warning below depends on that.
        If reg_is_activation_key_ok(regkey, reghash, keytype, has_activation_key, gotusercode) Then
            valid_usercode = gotusercode
            Return True
        End If
        ' The warning shows the candidate identifiers joined by "+", only in interactive use and
        ' only when some stored code failed to match.
        If silent_mode = False And batchmode = False And show_act_invalid_msg = True And has_activation_key = True Then
            'get this message when activating a machine for the first time. Can safely ignore.
            Dim user_uniqueids As String, smsg As String
            user_uniqueids = ModString.collection_tostring(reg_get_user_uniqueids(), "+", False, False, False)
            MsgBox("Warning: your activation code is invalid" + vbCrLf + "Info=" + user_uniqueids, vbCritical)
            If dbug = True Then
                smsg = "Activation code invalid " + user_uniqueids
                mod_trace(smsg)
            End If
        End If
        ' silent_mode is ByVal, so forcing it here in batch mode changes nothing for the caller.
        If batchmode = True Then silent_mode = True
        ' Silent mode talks to the service directly; otherwise the activation dialog is filled in
        ' and shown modally, and it does the service call itself.
        If silent_mode = True Then
            Dim datain As New aqtservice.actin, dataout As aqtservice.actout
            Dim aqtserv As New aqtservice.aqtserv
            Dim msg As String
            If dbug = True Then mod_trace("Activating license " + regname)
            msg = Activation(True, regname, regkeyfull, keytype, username, comments, aqtserv, datain, dataout, "")
            If dbug = True Then mod_trace("Activation", msg)
            msg = ActivationResponse(True, datain, dataout, keytype, False)
            If dbug = True Then mod_trace("Activation", msg)

            If CBool(showmsg) = True And batchmode = False Then
                MsgBox(msg)
            End If
        Else
            dbaact.actregname = regname
            dbaact.actregkey = regkeyfull
            dbaact.actcode = ""
            dbaact.do_activate = True
            dbaact.keytype = keytype
            dbaact.ShowDialog()
        End If
        Dim usercode As String = ""
        ' Whatever path was taken, the answer comes from the stored slots after the attempt, so a
        ' failed or cancelled activation returns False.
        Return reg_is_activation_key_ok(regkey, reghash, keytype, has_activation_key, usercode)
    End Function

    ''' <summary>
    ''' Tries each candidate identifier against each of the 20 slots of keytype, so up to 20 times
    ''' the number of candidates comparisons, and stops at the first match. Example: with
    ''' ActivationMode "sid" there are two candidates, the standard and the SID one, and a code
    ''' stored for either is accepted.
    ''' </summary>
    Public Function reg_is_activation_key_ok(ByVal regkey As String, ByVal reghash As String, ByVal keytype As String, _
                                             ByRef has_activation_key As Boolean, _
                                             Optional ByRef valid_usercode As String = "") As Boolean
        Dim activation_key, test_act_key, user_uniqueid As String
        has_activation_key = False
        valid_usercode = ""
        If regkey = "" Then Return True 'no download hash, no activation
        If reg_is_single_key_license(reghash) = False Then Return True 'system keys cannot be activated
        Dim regkeyfull As String = reg_full_key(regkey, reghash)
        Dim user_uniqueids As Collection = reg_get_user_uniqueids()
        Dim i As Short
        For Each user_uniqueid In user_uniqueids
            test_act_key = reg_gen_activation_code(regkeyfull, user_uniqueid, True)
            For i = 1 To 20
                activation_key = reg_get_activation_code(keytype, i)
                If activation_key <> "" Then
                    has_activation_key = True
                    If activation_key = test_act_key Then
                        valid_usercode = user_uniqueid
                        Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' The identifier used for a new activation follows ActivationMode: "usr", "sid" and "sd2"
    ''' choose their own method, and any other value chooses the standard one.
    ''' </summary>
    Friend Function reg_get_user_uniqueid_current() As String
        Select Case opt.ActivationMode.value.ToLower
            Case "usr" : Return reg_get_user_uniqueid_user()
            Case "sid" : Return reg_get_user_uniqueid_sid()
            Case "sd2" : Return reg_get_user_uniqueid_sid2()
            Case Else : Return reg_get_user_uniqueid_standard()
        End Select
    End Function

    ''' <summary>
    ''' The standard identifier always comes first, plus the one for the current mode; with getall
    ''' True all four methods are added, so codes activated under another mode are still found. In
    ''' standard mode without getall the list has just one entry.
    ''' </summary>
    Friend Function reg_get_user_uniqueids(Optional ByVal getall As Boolean = False) As Collection
        Dim coll As New Collection
        coll.Add(reg_get_user_uniqueid_standard()) 'always add this one (the first-used stndard one)
        If opt.ActivationMode.value.ToLower = "usr" Or getall = True Then
            coll.Add(reg_get_user_uniqueid_user())
        End If
        If opt.ActivationMode.value.ToLower = "sid" Or getall = True Then
            coll.Add(reg_get_user_uniqueid_sid())
        End If
        If opt.ActivationMode.value.ToLower = "sd2" Or getall = True Then
            coll.Add(reg_get_user_uniqueid_sid2())
        End If

        Return coll
    End Function
    ''' <summary>
    ''' Builds the identifier from four parts joined by "A": processor id, a user code from
    ''' get_usercode_new, motherboard serial and the serial of volume C:.
    ''' </summary>
    Friend Function reg_get_user_uniqueid_standard() As String
        Dim uniqueid, ucode As String
        Try
            Dim currentUser As WindowsIdentity
            ucode = ""
            Try
                ' cpuID is kept after the first lookup, and the String.Empty test keeps the first
                ' processor's id when there are several.
                If cpuID Is Nothing Or cpuID = "" Then
                    Dim mc As New ManagementClass("Win32_Processor"), moCollection As ManagementObjectCollection, mo As ManagementObject
                    moCollection = mc.GetInstances()
                    For Each mo In moCollection
                        If cpuID = String.Empty Then cpuID = mo.Properties("ProcessorId").Value.ToString
                    Next
                End If
                currentUser = WindowsIdentity.GetCurrent()
            Catch ex As Exception
                ' A failed processor query puts a fixed value in cpuID, and since cpuID is no
                ' longer empty it is not queried again.
                cpuID = "CCCC"
            End Try
            ucode = get_usercode_new(2, False)
            uniqueid = cpuID.ToUpper + "A" + _
                          ucode.ToUpper + "A" + _
                          GetMotherBoardID() + "A" + _
                          GetVolumeSerial()
        Catch ex As Exception
            ' Any failure while building the identifier gives a fixed identifier in place of it.
            uniqueid = "WWWWAXXXXAYYYYAZZZZ"
        End Try
        Return uniqueid
    End Function

    ''' <summary>
    ''' Turns the first 20 characters of realuser into hexadecimal character codes. A name shorter
    ''' than 5 characters gets a fixed suffix, and the text is repeated four times before it is cut.
    ''' Example: "ann" becomes 8 characters, then 32, cut to 20, and each ASCII character gives two
    ''' hex digits, so 40 digits in all.
    ''' </summary>
    Friend Function reg_get_user_uniqueid_user() As String
        Dim strk, hexres, ll, uniqueid As String
        Dim i As Short
        Try
            strk = realuser
            If Len(strk) < 5 Then strk = strk & "lksdf"
            strk = strk & strk & strk & strk
            strk = Left(strk, 20)
            ll = ""
            For i = 1 To Len(strk)
                ll = ll & Hex(AscW(Mid(strk, i, 1)))
            Next
            hexres = ll
            uniqueid = hexres
        Catch ex As Exception
            uniqueid = "09834ASD123LJKAS292JJJ"
        End Try
        Return uniqueid
    End Function

    ''' <summary>
    ''' Takes the current Windows SID, drops its first two characters (such as "S-"), lowercases it
    ''' and passes it through Translate. A SID of 10 characters or fewer, or any error, falls back
    ''' to the user-name identifier.
    ''' </summary>
    Friend Function reg_get_user_uniqueid_sid() As String
        Try
            Dim currentUser As WindowsIdentity
            currentUser = WindowsIdentity.GetCurrent()
            If Not currentUser Is Nothing Then
                Dim sid As String
                sid = currentUser.User.Value
                If Len(sid) > 10 Then
                    sid = Mid(sid, 3)
                    sid = Translate(sid.ToLower, "-.s468", "ABCDF")
                    Return sid
                End If
            End If
        Catch ex As Exception '- in some cases, the sid retrieval does not work, so pick standard method
        End Try
        Return reg_get_user_uniqueid_user()
    End Function
    ''' <summary>
    ''' Combines the SID with a number derived from the host name. The host name before its first
    ''' dot, lowercased, is repeated six times and cut to 20 characters, and each character code is
    ''' multiplied by its position and added up. Example: host "pc" gives 112 times (1+3+...+19)
    ''' plus 99 times (2+4+...+20), which is 11200 + 10890 = 22090.
    ''' </summary>
    Friend Function reg_get_user_uniqueid_sid2() As String
        Dim sid As String = ""
        Try
            Dim xc, hstname As String, xam As Double, ss As Short
            Dim currentUser As WindowsIdentity
            currentUser = WindowsIdentity.GetCurrent()
            If Not currentUser Is Nothing Then
                sid = currentUser.User.Value
                If Len(sid) > 10 Then
                    sid = Mid(sid, 3)
                End If
            Else : sid = "unknown"
            End If
            xam = 0
            If hostname = "" Then hostname = get_host_name()
            hstname = text_before(hostname, ".").ToLower
            xc = Left(hstname + hstname + hstname + hstname + hstname + hstname, 20)
            For ss = 1 To Len(xc)
                xam = xam + (Asc(Mid(xc, ss, 1)) * ss)
            Next
            ' Swaps the halves around the number: characters 16 to 30 of the SID, then the host
            ' number, then its first 15 characters.
            sid = Mid(sid, 16, 15) + xam.ToString + Left(sid, 15)
            sid = Translate(sid.ToLower, "-.s468", "ABCDF")
            Return sid
        Catch ex As Exception
        End Try
        Return reg_get_user_uniqueid_user()
    End Function
    Public Function reg_get_current_uniqueid_notusedyet(ByVal fullregkey As String) As String
        'no activation
        Return ""
    End Function

    Public Function GetMacAddress() As String
        Return Nothing
    End Function
    Friend Function GetMotherBoardID() As String
        Dim strMotherBoardID As String
        Try
            Dim strID As String = String.Empty

            Dim managementClass As New SelectQuery("Win32_BaseBoard")
            Dim mc As New ManagementObjectSearcher(managementClass)
            Dim moCollection As ManagementObjectCollection = mc.Get()


            ' With several boards the last one's serial is kept; a failed query or a missing
            ' property gives a fixed value instead.
            For Each mo As ManagementObject In moCollection
                strID = mo("SerialNumber").ToString.Trim
            Next

            strMotherBoardID = strID

        Catch ex As Exception
            strMotherBoardID = "XXX"
        End Try

        Return strMotherBoardID
    End Function

    '*
    '* Get Volume Serial
    '*
    Friend Function GetVolumeSerial() As String
        Dim strVolSerial As String
        Try
            Dim strVolID As String = String.Empty
            ' Always reads drive C:, whatever drive the program runs from; a failed read gives a
            ' fixed value.
            Dim driveC As New ManagementObject("win32_logicaldisk.deviceid=""C:""")
            driveC.Get()
            strVolID = driveC("VolumeSerialNumber").ToString.Trim()

            strVolSerial = strVolID

        Catch ex As Exception
            strVolSerial = "YYY"
        End Try

        Return strVolSerial
    End Function
    ''' <summary>
    ''' The activation flag selects the code table, so an activation code never passes as a
    ''' deactivation code for the same key and identifier, nor the reverse.
    ''' </summary>
    Friend Function reg_check_activation_code(ByVal regkeyfull As String, ByVal user_uniqueid As String, _
                                              ByVal activation_key As String, _
                                              ByVal activation As Boolean) As Boolean
        Dim test_act_key As String
        test_act_key = reg_gen_activation_code(regkeyfull, user_uniqueid, activation)
        If test_act_key = activation_key Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Maps each character of key plus identifier to one character of a 62-character table, picked
    ''' by character code times position, mod 62. Input under 20 characters is repeated five times
    ''' and cut to 20. A dash follows every fourth character except the last, so 20 characters give
    ''' 5 groups and 24 characters in all. Example: "A" (65) at position 3 gives 195 mod 62 = 9,
    ''' which is the 10th table character.
    ''' </summary>
    Friend Function reg_gen_activation_code(ByVal regkeyfull As String, ByVal user_uniqueid As String, ByVal activation As Boolean) As String
        'returns the generated key, based on activation/deactivation
        Dim randstr_act, randstr_deact, randstr_use As String, asc1 As Integer, asc2 As Integer, char2 As String
        randstr_act = "bvB2QngFA8w1RJauC7mOcKV9PDhxWLtSoM3ZEkNsj4fTlGp5UryH0iXz6IYedq"
        randstr_deact = "1zF0bmEyrDAiCGRSlg2ZsQTBxqPHaY4k3OItjnNp5Jwu6MKf7vUL8hVXod9Wce" '62 chars
        If activation = True Then randstr_use = randstr_act Else randstr_use = randstr_deact

        reg_gen_activation_code = ""
        Dim temp_key As String, i As Integer
        temp_key = regkeyfull + user_uniqueid
        If Len(temp_key) < 20 Then temp_key = Left(temp_key + temp_key + temp_key + temp_key + temp_key, 20)
        For i = 1 To Len(temp_key)
            asc1 = Asc(Mid(temp_key, i, 1)) * i
            asc2 = asc1 Mod 62
            char2 = Mid(randstr_use, asc2 + 1, 1)
            reg_gen_activation_code = reg_gen_activation_code + char2
            If i Mod 4 = 0 And i <> Len(temp_key) Then reg_gen_activation_code = reg_gen_activation_code + "-" 'add - for readability
        Next

    End Function

    ''' <summary>
    ''' Reads the setting behind slot keyseq of keytype; when reg_get_regkey gives no setting name
    ''' for that slot the result is "", the same as an empty slot.
    ''' </summary>
    Public Function reg_get_activation_code(ByVal keytype As String, ByVal keyseq As Short) As String
        Dim regkey As String
        regkey = reg_get_regkey(keytype, keyseq)
        If regkey <> "" Then
            Return Get_Setting("Register", regkey, "", False, False)
        End If
        Return ""
    End Function

    Public Function reg_find_activation_for_key(ByVal keytype As String, ByVal regkey As String, ByVal reghash As String) As Short
        Return reg_find_activation(keytype, reg_full_key(regkey, reghash))
    End Function

    ''' <summary>
    ''' Regenerates the expected code for each identifier of every method, then scans slots 1 to 20.
    ''' The first slot that holds it is returned together with the identifier that produced it, so
    ''' the caller learns both where the code is and which method made it.
    ''' </summary>
    Public Function reg_find_activation(ByVal keytype As String, ByVal regkeyfull As String, Optional ByRef usercode As String = "") As Short
        'returns 0 if not found, 1-20 if yes
        Dim activation_key, test_act_key, user_uniqueid As String
        For Each user_uniqueid In reg_get_user_uniqueids(True)
            test_act_key = reg_gen_activation_code(regkeyfull, user_uniqueid, True)
            Dim i As Integer
            For i = 1 To 20
                activation_key = reg_get_activation_code(keytype, CShort(i))
                If activation_key <> "" And activation_key = test_act_key Then
                    usercode = user_uniqueid
                    Return CShort(i)
                End If
            Next
        Next
        usercode = ""
        Return 0
    End Function

    ''' <summary>
    ''' Like reg_find_activation, but for one given identifier only.
    ''' </summary>
    Public Function reg_find_activation_with_usercode(ByVal keytype As String, ByVal regkeyfull As String, ByVal usercode As String) As Short
        'returns 0 if not found, 1-20 if yes
        Dim activation_key, test_act_key As String
        test_act_key = reg_gen_activation_code(regkeyfull, usercode, True)
        Dim i As Integer
        For i = 1 To 20
            activation_key = reg_get_activation_code(keytype, CShort(i))
            If activation_key <> "" And activation_key = test_act_key Then
                Return CShort(i)
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Gives the identifier that a stored code was made from, falling back to the standard
    ''' identifier, so deactivation can send the service the same identifier the activation used.
    ''' </summary>
    Public Function reg_find_usercode_for_key(ByVal keytype As String, ByVal regkeyfull As String) As String
        Dim usercode As String = ""
        reg_find_usercode_for_key = ""
        Try
            reg_find_activation(keytype, regkeyfull, usercode)
            If usercode = "" Then usercode = reg_get_user_uniqueid_standard()
            reg_find_usercode_for_key = usercode
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Saves into the first empty slot, or returns the slot that already holds the same code, so
    ''' saving twice never takes two slots. Slots without a setting name are skipped; 0 means all 20
    ''' are taken.
    ''' </summary>
    Friend Function reg_save_activation_code(ByVal actcode As String, ByVal keytype As String) As Short
        'returns 0 if no more space, 1-20, where act code was saved
        Dim i As Short, regkey As String, altact As String
        For i = 1 To 20
            regkey = reg_get_regkey(keytype, i)
            reg_save_activation_code = i
            If regkey <> "" Then
                altact = Get_Setting("Register", regkey, "", False, False)
                If altact = "" Then
                    Save_Setting("Register", regkey, actcode, False, False, False)
                    Exit Function
                ElseIf altact = actcode Then
                    Exit Function
                End If
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Returns the first slot, from 1 to 20, that has a setting name and no code, or 0 when none
    ''' does.
    ''' </summary>
    Friend Function reg_act_get_next_unused_slot(ByVal keytype As String) As Short
        Dim i As Short
        Dim regkey As String

        For i = 1 To 20
            regkey = reg_get_regkey(keytype, i)
            If regkey <> "" Then
                Dim altact As String = Get_Setting("Register", regkey, "", False, False)
                If altact = "" Then
                    Return i 'found space
                End If
            End If
        Next
        Return 0
    End Function

    Friend Sub reg_del_activation_code_all(ByVal keytype As String)
        Dim i As Integer
        For i = 1 To 20
            reg_del_activation_code_one(keytype, CShort(i))
        Next
    End Sub

    Friend Sub reg_del_activation_code_one(ByVal keytype As String, ByVal keyseq As Short)
        Dim regkey As String
        regkey = reg_get_regkey(keytype, keyseq)
        If regkey <> "" Then
            Delete_Setting("Zalvitra", "Register", regkey, False)
        End If
    End Sub

    ''' <summary>
    ''' Checks the main ("k"), version update ("v") and edition upgrade ("u") keys in turn, changing
    ''' regtype, startupdisp and licensed_for_this_release on failure. For each key that checks out
    ''' and passes check_v10date, matched_activations gets its full key and matched identifier. s2
    ''' is reused: it carries the identifier out of each check, then the message text.
    ''' </summary>
    Friend Sub reg_show_activation_if_required(ByVal username As String, ByVal comments As String, ByVal silent_mode As Boolean, _
                                               ByVal showmsg As Boolean, _
                                               Optional ByVal show_act_invalid_msg As Boolean = True, _
                                               Optional ByRef matched_activations As Collection = Nothing)
        Dim s2, dism As String
        s2 = ""
        dism = ". AQT will run in Evaluation mode"
        matched_activations = New Collection()
        If reg_check_activation(regname, regkey, reghash, "k", username, comments, silent_mode, CStr(showmsg), show_act_invalid_msg, s2) = False Then
            regtype = "E"
            If batchmode = False And showmsg = True Then MsgBox("Your license key has not been Activated" + dism)
            startupdisp = "S"
        Else
            If check_v10date(reghash) = True Then matched_activations.Add(New ModString.twovals(reg_full_key(regkey, reghash), s2))
        End If
        ' A failed "v" check still counts as licensed when the main or upgrade key alone covers
        ' this release.
        If reg_check_activation(regnameV, regkeyV, reghashV, "v", username, comments, silent_mode, CStr(showmsg), show_act_invalid_msg, s2) = False Then
            licensed_for_this_release = False
            If Is_Licensed_for_this_release(reghash) Then licensed_for_this_release = True
            If Is_Licensed_for_this_release(reghashU) Then licensed_for_this_release = True
            If licensed_for_this_release = False Then startupdisp = "V"
            s2 = "The Version Update key has not been Activated"
            If licensed_for_this_release = False Then s2 = s2 + dism
            If batchmode = False And showmsg = False Then MsgBox(s2)
        Else
            If check_v10date(reghashV) = True Then matched_activations.Add(New ModString.twovals(reg_full_key(regkeyV, reghashV), s2))
        End If
        If reg_check_activation(regnameU, regkeyU, reghashU, "u", username, comments, silent_mode, CStr(showmsg), show_act_invalid_msg, s2) = False Then
            ' A failed upgrade key demotes regtype "X" to "R", and the message tells whether the
            ' program still runs as Standard Edition.
            If regtype = "X" Then regtype = "R"
            licensed_for_this_release = False
            If Is_Licensed_for_this_release(reghash) Then licensed_for_this_release = True
            If Is_Licensed_for_this_release(reghashV) Then licensed_for_this_release = True
            If licensed_for_this_release = False Then startupdisp = "V"
            s2 = "The Edition Upgrade Key has not been Activated. "
            If licensed_for_this_release = True Then
                s2 = s2 + "AQT will run as Standard Edition "
            Else
                s2 = s2 + "You are not licensed for this release" + dism
            End If
            If batchmode = False And showmsg = False Then MsgBox(s2)
        Else
            If check_v10date(reghashU) = True Then matched_activations.Add(New ModString.twovals(reg_full_key(regkeyU, reghashU), s2))
        End If
    End Sub

    ''' <summary>
    ''' An empty keytype deactivates all three keys; "k", "v" or "u" picks one.
    ''' </summary>
    Friend Sub reg_deactivate_all(ByVal username As String, ByVal comments As String, ByVal showmsg As Boolean, ByVal keytype As String)
        If keytype = "" Or keytype = "k" Then
            reg_deactivate_one(regname, regkey, "k", reghash, username, comments, showmsg)
        End If
        If keytype = "" Or keytype = "v" Then
            reg_deactivate_one(regnameV, regkeyV, "v", reghashV, username, comments, showmsg)
        End If
        If keytype = "" Or keytype = "u" Then
            reg_deactivate_one(regnameU, regkeyU, "u", reghashU, username, comments, showmsg)
        End If
    End Sub


    ''' <summary>
    ''' Sends a deactivation request to the service once for each non-empty slot of regtype, and
    ''' ActivationResponse clears the matching slot. fullkey, when given, replaces the key rebuilt
    ''' from regkey and reghash.
    ''' </summary>
    Friend Sub reg_deactivate_one(ByVal regname As String, ByVal regkey As String, ByVal regtype As String, ByVal reghash As String, _
                                  ByVal username As String, ByVal comments As String, _
                                  ByVal showmsg As Boolean, Optional ByVal fullkey As String = "")
        Dim actcode, regkeyfull As String
        If fullkey <> "" Then regkeyfull = fullkey Else _
            regkeyfull = reg_full_key(regkey, reghash)

        Dim i As Short
        For i = 1 To 20
            actcode = reg_get_activation_code(regtype, i)
            If actcode <> "" Then
                Dim datain As New aqtservice.actin, dataout As aqtservice.actout
                Dim aqtserv As New aqtservice.aqtserv
                Dim msg As String
                If dbug = True Then mod_trace("DeActivating license " + regname)
                msg = Activation(False, regname, regkeyfull, regtype, username, comments, aqtserv, datain, dataout, "")
                If dbug = True Then mod_trace("DeActivation", msg)
                msg = ActivationResponse(False, datain, dataout, regtype, False)
                If dbug = True Then mod_trace("DeActivation", msg)
                If showmsg = True Then MsgBox(msg)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills datain, calls the service's Activate or DeActivate and leaves its answer in dataout.
    ''' Returns "" when the call went through and the exception text when it failed, with dataout
    ''' then Nothing, which ActivationResponse reports as a server that could not be contacted.
    ''' </summary>
    Public Function Activation(ByVal do_activate As Boolean, ByVal regname As String, ByVal regkey As String, ByVal keytype As String, _
                               ByVal username As String, ByVal comments As String, _
                               ByVal aqtserv As aqtservice.aqtserv, _
                               ByRef datain As aqtservice.actin, _
                               ByRef dataout As aqtservice.actout, ByVal userkey As String) As String
        Try
            Dim unused_slot As Short = reg_act_get_next_unused_slot(keytype)
            Activation = ""
            ' Timeout is in milliseconds, so each call waits at most 20 seconds.
            aqtserv.Timeout = 20000
            If hostname = "" Then hostname = get_host_name()
            aqtserv.Url = GetActivationURL(False)
            datain.username = username
            datain.comments = comments
            datain.regname = regname
            datain.regkey = regkey
            datain.machinename = hostname
            datain.activation_mode = opt.ActivationMode.value 'tell server what mode we are running in 
            ' A further activation on the same host marks the machine name with its slot. Example:
            ' slot 3 on host "pc1" sends "(3)pc1".
            If do_activate = True And unused_slot > 1 Then
                datain.machinename = "(" & unused_slot & ")" & hostname
            End If
            ' An explicit userkey wins. Otherwise activation sends the current mode's identifier,
            ' and deactivation sends the identifier that the stored code was made from.
            If userkey = "" Then
                If do_activate = True Then
                    datain.userkey = reg_get_user_uniqueid_current()
                Else
                    datain.userkey = reg_find_usercode_for_key(keytype, regkey)
                End If
            Else
                datain.userkey = userkey
            End If
            datain.windowsusername = Replace(My.User.Name, "\", ".")
            datain.aqtversion = AQT_Version()
            ' The hash sent with the request is the activation code generated from the key alone,
            ' with an empty identifier.
            datain.hashcode = reg_gen_activation_code(regkey, "", True)

            'new proxy stuff
            If opt.activation_proxy.value <> "" Then
                Dim prox As New Net.WebProxy(CStr(opt.activation_proxy.value), False)
                If opt.activation_proxy_credentials.value <> "" Then
                    Dim coll As Collection
                    Dim proxy_username, proxy_password, proxy_domain As String
                    proxy_username = "" : proxy_password = "" : proxy_domain = ""
                    ' The credentials setting reads "user;password;domain". A password starting
                    ' with "*", "@", "$" or "#" goes through do_dec first.
                    coll = splitup_line_coll(opt.activation_proxy_credentials.value, ";", True, False, False, "", False, False, False, False, False)
                    If coll.Count > 0 Then proxy_username = coll(1)
                    If coll.Count > 1 Then
                        proxy_password = coll(2)
                        If Left(proxy_password, 1) = "*" Or Left(proxy_password, 1) = "@" Or Left(proxy_password, 1) = "$" Or Left(proxy_password, 1) = "#" Then
                            proxy_password = do_dec(coll(2))
                        End If
                    End If
                    If coll.Count > 2 Then proxy_domain = coll(3)
                    prox.Credentials = New System.Net.NetworkCredential(proxy_username, proxy_password, proxy_domain)
                End If
                aqtserv.Proxy = prox
            End If

            If do_activate = True Then
                dataout = aqtserv.Activate(datain)
            Else
                dataout = aqtserv.DeActivate(datain)
            End If
        Catch ex As Exception
            Activation = ex.Message
            dataout = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Accepts the service's code only if it equals the code generated here from the key and the
    ''' identifier sent. It then saves the code and reads the slot back, and reports success only
    ''' when the stored value matches. An empty code gives an empty message and activated_ok False.
    ''' </summary>
    Private Function activation_check_code(ByVal activation_key As String, ByVal keytype As String, _
                                           ByVal regkeyfull As String, _
                                           ByVal datain As aqtservice.actin, _
                                           ByVal do_msgbox As Boolean, _
                                           ByRef activated_ok As Boolean) As String
        Dim chkact As String, boxtype As MsgBoxStyle
        activation_check_code = ""
        boxtype = MsgBoxStyle.Exclamation
        activated_ok = False
        Try
            If activation_key <> "" Then
                If reg_check_activation_code(regkeyfull, datain.userkey, activation_key, True) = True Then
                    Dim i As Short
                    i = reg_save_activation_code(activation_key, keytype)
                    chkact = reg_get_activation_code(keytype, i)
                    If chkact = activation_key Then
                        activation_check_code = "License activated successfully"
                        boxtype = MsgBoxStyle.Information
                        activated_ok = True
                    Else
                        activation_check_code = "Unable to load the Activation Code into the registry"
                        boxtype = MsgBoxStyle.Critical
                    End If
                Else
                    activation_check_code = "Activation Code is not valid." + vbCrLf + "Info=" + datain.userkey
                End If
            End If
        Catch ex As Exception
            activation_check_code = "check_activation_code failed with " + ex.Message
        End Try
        If activation_check_code <> "" And do_msgbox = True Then MsgBox(activation_check_code, boxtype)
        Return activation_check_code
    End Function

    ''' <summary>
    ''' Turns the service answer into a message. When the service reports success, the code is
    ''' verified and saved or deleted locally, and dataout.activated_ok is overwritten with that
    ''' local outcome. When it reports failure, the message uses the service's reason text.
    ''' </summary>
    Public Function ActivationResponse(ByVal do_activate As Boolean, ByVal datain As aqtservice.actin, ByVal dataout As aqtservice.actout, ByVal keytype As String, ByVal do_msgbox As Boolean) As String
        Dim msg As String, actstring As String
        ActivationResponse = ""
        msg = ""
        Try
            ' actstring is prepended to "ctivation", which gives "Activation" or "Deactivation".
            If do_activate = True Then actstring = "A" Else actstring = "Dea"
            If dataout Is Nothing Then
                msg = "Activation Server could not be contacted."
                If do_msgbox = True Then MsgBox(msg, MsgBoxStyle.Exclamation)
            Else
                Dim activated_ok As Boolean
                If dataout.activated_ok = True Then
                    If do_activate = True Then
                        msg = activation_check_code(dataout.activation_key, keytype, datain.regkey, datain, do_msgbox, activated_ok)
                        dataout.activated_ok = activated_ok
                    Else
                        msg = Activation_check_deactivation(dataout.activation_key, keytype, datain.regkey, datain, do_msgbox, activated_ok)
                        dataout.activated_ok = activated_ok
                    End If
                Else
                    msg = actstring + "ctivation failed for reason: " + dataout.response_text
                    If dbug = True Then mod_trace("Activation failed", dataout.response_text, dataout.error_text)
                End If
            End If
            ' Response comments are only traced in debug mode; an exception here, as when dataout
            ' is Nothing, is swallowed, and msg keeps the text set above.
            If dataout.response_comments <> "" Then
                Dim atext As String
                atext = replace_adm_strings(dataout.response_comments)
                If dbug = True Then mod_trace("Activation comments", atext)
            End If

        Catch ex As Exception
        End Try
        Return msg
    End Function

    ''' <summary>
    ''' Verifies the service's code with the deactivation table, finds the slot holding this key's
    ''' activation (slot 1 if none is found), clears every "x" slot and that slot, then reads it
    ''' back. Success needs the slot to read as empty afterwards.
    ''' </summary>
    Public Function Activation_check_deactivation(ByVal deactivation_code As String, ByVal keytype As String, _
                               ByVal regkeyfull As String, _
                               ByVal datain As aqtservice.actin, _
                               ByVal do_msgbox As Boolean, _
                               ByRef deactivated_ok As Boolean) As String
        Dim boxtype As MsgBoxStyle, msg As String, act_slot As Short, chkact As String
        Activation_check_deactivation = ""
        msg = ""
        boxtype = MsgBoxStyle.Exclamation
        deactivated_ok = False
        Try
            If reg_check_activation_code(regkeyfull, datain.userkey, deactivation_code, False) = True Then
                Dim found_usercode As String = ""
                act_slot = reg_find_activation(keytype, regkeyfull, found_usercode)
                If act_slot = 0 Then
                    msg = "Note: Activation Code cannot be found in the registry"
                    boxtype = MsgBoxStyle.Critical
                    act_slot = 1
                End If
                reg_del_activation_code_all("x")
                reg_del_activation_code_one(keytype, act_slot)
                chkact = reg_get_activation_code(keytype, act_slot)
                If chkact = "" Then
                    msg = "License deactivated successfully"
                    boxtype = MsgBoxStyle.Information
                    deactivated_ok = True
                Else
                    msg = "Unable to Deactivate the key. You may not have authority on the registry to do this"
                    boxtype = MsgBoxStyle.Critical
                End If
            Else
                msg = "Deactivation Code is not valid"
            End If
        Catch ex As Exception
            msg = "check_deactivation_code failed with " + ex.Message
        End Try
        If do_msgbox = True And msg <> "" Then MsgBox(msg, boxtype)
        Return msg
    End Function
    ''' <summary>
    ''' Reports this use to the service. A reply with useok and no error records the date of contact
    ''' as yyyy-MM-dd under "LastContact"; a reply with useok False erases every activation code of
    ''' the key's type.
    ''' </summary>
    Private Sub reg_register_use(ByVal aqtserv As aqtservice.aqtserv, ByRef usein As aqtservice.aqtusein, ByRef useout As aqtservice.aqtuseout)
        Dim methodname As String = "AQTUse"
        Try
            aqtserv.Timeout = 20000
            usein.hashcode = reg_gen_activation_code(usein.regkey, "", True)
            'new proxy stuff
            If opt.activation_proxy.value <> "" Then
                Dim prox As New Net.WebProxy(CStr(opt.activation_proxy.value), False)
                If opt.activation_proxy_credentials.value <> "" Then
                    Dim coll As Collection
                    Dim username, password, domain As String
                    username = "" : password = "" : domain = ""
                    coll = splitup_line_coll(opt.activation_proxy_credentials.value, ";", True, False, False, "", False, False, False, False, False)
                    If coll.Count > 0 Then username = coll(1)
                    If coll.Count > 1 Then
                        password = coll(2)
                        If Left(password, 1) = "*" Or Left(password, 1) = "@" Or Left(password, 1) = "$" Or Left(password, 1) = "#" Then
                            password = do_dec(coll(2))
                        End If
                    End If
                    If coll.Count > 2 Then domain = coll(3)
                    prox.Credentials = New System.Net.NetworkCredential(username, password, domain)
                End If
                aqtserv.Proxy = prox
            End If

            useout = aqtserv.aqtuse(usein)
            If useout IsNot Nothing Then
                If useout.useok = True And useout.error_text = "" Then
                    Save_Setting("Register", "LastContact", Now.ToString("yyyy-MM-dd"), False, False, False)
                End If
                If useout.error_text <> "" Then 'return is suppressed if server determines duplicate call at same time
                    If dbug = True Then mod_trace(methodname, useout.error_text)
                End If
                If useout.useok = False Then
                    If dbug = True Then mod_trace(methodname, "Returned not OK")
                    ' The key type comes from the ninth character of the key, through Get_Keytype.
                    reg_del_activation_code_all(Get_Keytype(usein.regkey)) 'erase the activation code 
                End If
            End If
        Catch ex As Exception
            useout = Nothing
            err_msg_debug(methodname, "Error registering AQT usage: " + ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Puts the request and the service into the module fields and starts DoAQTUse on a background
    ''' thread, so the caller never waits for the service, and the thread does not keep the process
    ''' alive on exit. Errors that occur while starting are only logged.
    ''' </summary>
    Friend Sub DoAQTUseRunThread(ByVal servin As aqtservice.aqtserv, ByVal regkey As String, ByVal userkey As String)
        Try
            usein = New aqtservice.aqtusein
            usein.regkey = regkey
            usein.userkey = userkey
            usein.aqtver = AQT_Version()
            aqtserv = servin
            aqtserv.Url = GetActivationURL(False)
            objThreadQuery = New System.Threading.Thread(AddressOf DoAQTUse)
            objThreadQuery.IsBackground = True
            objThreadQuery.Start()
        Catch ex As Exception
            err_msg_simple("DoAQTUseRunThread", Err.Description, "")
        End Try
    End Sub

    ''' <summary>
    ''' Any failure, including a reply that never arrived, is swallowed, so the background thread
    ''' never raises.
    ''' </summary>
    Public Sub DoAQTUse()
        Try
            reg_register_use(aqtserv, usein, useout)
            If dbug = True Then mod_trace("AQTUseResponse", useout.useok, useout.error_text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The ninth character of the key picks the class: "u", "c" or "j" give the upgrade class, "v",
    ''' "d" or "k" the version class, and any other character the main class. Example: a key whose
    ''' ninth character is "d" gives "KeyV".
    ''' </summary>
    Private Function Get_Keycode(ByVal regkey As String) As String
        Select Case Mid(regkey, 9, 1)
            Case "u", "c", "j" : Return "KeyU"
            Case "v", "d", "k" : Return "KeyV"
            Case Else : Return "KeyA"
        End Select
    End Function
    ''' <summary>
    ''' Same mapping as Get_Keycode but returns the slot type letter. Example: ninth character "j"
    ''' gives "u"; a key shorter than nine characters gives "k".
    ''' </summary>
    Private Function Get_Keytype(ByVal regkey As String) As String
        Select Case Mid(regkey, 9, 1)
            Case "u", "c", "j" : Return "u"
            Case "v", "d", "k" : Return "v"
            Case Else : Return "k"
        End Select
    End Function
    ''' <summary>
    ''' True as soon as any of the 20 slots of regtype holds a code.
    ''' </summary>
    Friend Function reg_has_activation_code(ByVal regtype As String) As Boolean
        Dim i As Short
        For i = 1 To 20
            If reg_get_activation_code(regtype, i) <> "" Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The ActivationUseSSL option picks https or http. webpage True gives the activation web page,
    ''' False the web service endpoint used by Activation and the use report.
    ''' </summary>
    Friend Function GetActivationURL(ByVal webpage As Boolean)
        Dim protocol As String
        If opt.ActivationUseSSL.value = True Then protocol = "https" Else protocol = "http"
        protocol = protocol & "://www.activation-server.example/"
        If webpage = True Then
            Return protocol + "activation/activate.aspx"
        Else
            Return protocol + "aqtserv/aqtservice.asmx"
        End If
    End Function
End Module
