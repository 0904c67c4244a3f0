''' <summary>
''' Lists the license keys stored for the program in an Xceed grid, checks and saves newly entered
''' keys, and lets the user remove, activate or deactivate the selected key. Keys live in three
''' registry sections tagged "k" (main edition), "u" (edition upgrade) and "v" (version upgrade),
''' each a name, key and hash triple, and each grid row's Tag carries that letter so the remove and
''' activation handlers know which triple to act on. comkey_Click folds the entered name into
''' startkey, runs checkit and branches on the remainder it returns, then saves through SaveReg and
''' rebuilds the grid with load_grid_xg, which calls loadone once per section and composes the
''' status message. The handlers share module-level state (regname, regkey, reghash, regtype and
''' their U and V counterparts) and both read and update it, so changes to one handler can alter
''' what the grid and the others see.
''' </summary>
Friend Class dbareg
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Failed key entries counted for the life of this form instance; comkey_Click ends the program
	''' once it exceeds five.
	''' </summary>
	Dim num_attempts As Short
	''' <summary>
	''' Checksum accumulated from the folded registration name and passed to checkit as the divisor
	''' of both modulus steps.
	''' </summary>
	Dim startkey As Double
	''' <summary>
	''' Set True by load_grid_xg when a valid key in any section reports that version; load_grid_xg
	''' resets only licensed_for_v10 before loading, so the v9 and v11 flags stay set once raised.
	''' </summary>
	Dim licensed_for_v9, licensed_for_v10, licensed_for_v11 As Boolean

	''' <summary>
	''' Enables the Add Key button only when the name, with spaces removed, has at least three
	''' characters and the raw key text has at least twenty; dashes count toward the twenty, so a
	''' partly typed key keeps the button disabled.
	''' </summary>
	Private Sub check_enabled()
		Dim regname As String
		regname = Trim(Replace(txtregname.Text, " ", ""))
		
		comkey.Enabled = (Len(regname) > 2 And Len(txtregkey.Text) > 19)
		
	End Sub
	
	''' <summary>
	''' Strips dashes from k, which must then be exactly 20 digits, splits it into two 10-digit
	''' halves and reduces them modulo startkey in two stages; the final remainder is returned and
	''' the two quotients go back through part1 and part2. Any malformed key returns 1, which no
	''' shown caller accepts (they test for 0, 7, 19 or 51).
	''' </summary>
	Private Function checkit(ByRef k As String, ByRef startkey As Double, ByRef part1 As Double, ByRef part2 As Double) As Double
Dim cval As Double
Dim part1s, part2s As String
Dim keys2 As String
Dim kerr, m, xx As Double
Dim i As Integer
		
		cval = 1
		keys2 = Replace(k, "-", "")
		
		xx = 0
		' The loop depends on nothing passed in, so xx is the same fixed multiplier on every call.
		For i = 1 To 10000
			xx = xx + Microsoft.VisualBasic.Right(Str(i), 1) ^ 2
		Next i
		xx = xx / 2.85
		xx = xx * xx
		If Len(keys2) <> 20 Then GoTo bad
		If Not IsNumeric(keys2) Then GoTo bad
		
		' Val drops leading zeros, so a half of all zeros becomes 0 and is rejected on the next
		' line.
		part1s = CStr(Val(Microsoft.VisualBasic.Left(keys2, 10)))
		part2s = CStr(Val(Mid(keys2, 11)))
		If CDbl(part1s) = 0 Or CDbl(part2s) = 0 Then GoTo bad
		
		' Quotient and remainder of the first half by startkey; for example a first half of 1000
		' with startkey 300 gives part1 3 and kerr 100.
		part1 = Int(CDbl(part1s) / startkey)
		kerr = CDbl(part1s) - (startkey * part1)
		
		' The first remainder is scaled by xx, the second half is added, and the sum is reduced
		' modulo startkey again, so cval lies between 0 and startkey minus 1.
		m = kerr * xx + CDbl(part2s)
		part2 = Int(m / startkey)
		cval = m - (startkey * part2)
		
bad: 
		checkit = cval
	End Function

	''' <summary>
	''' When charval is non-empty the result comes straight from get_key_name using its fourth
	''' character, and the name-based checksum below runs only for keys without a character part.
	''' Keys classified here copy their quotients into the module-level part globals for the
	''' matching section.
	''' </summary>
	Private Function get_key_type(ByRef regname As String, ByVal regkey As String, ByRef charval As String, ByRef keytag As String) As String
Dim i As Integer
Dim k, k2 As Double
Dim part1, part2 As Double
Dim thisname As String

		On Error GoTo err_handler
		
Dim kt As String

        kt = "Edition"

        get_key_type = "Unknown key"

        If charval <> "" Then
            keytag = LCase(Mid(charval, 4, 1))
            Return get_key_name(keytag, charval)
        End If

        regkey = Replace(regkey, "-", "")
		
		thisname = Trim(UCase(Replace(regname, " ", "")))
		' A name of fewer than five characters after removing spaces leaves the result at "Unknown
		' key".
		If Len(thisname) < 5 Then
			Exit Function
		End If
		
		thisname = thisname & UCase(charval)
		If Len(thisname) > 20 Then
			thisname = Microsoft.VisualBasic.Right(thisname, 20)
		End If
		' Repeating the name four times guarantees the loop below has 20 characters even for the
		' shortest accepted name: 5 characters times 4 is 20.
		thisname = thisname & thisname & thisname & thisname
		For i = 1 To 20
			' Each character code is weighted by its position, so the same letters in a different
			' order give a different startkey.
			startkey = startkey + (Asc(Mid(thisname, i, 1)) * i)
		Next i
		
		k = checkit(regkey, startkey, part1, part2)

        ' Remainder 0 marks a v7 Standard key and 19 a v8 Extended key; anything else is tried as
        ' an upgrade key.
        If k = 0 Then
            get_key_type = "v7 Standard " & kt
            keytag = "s"
            Module1.part1 = part1 : Module1.part2 = part2
        ElseIf k = 19 Then
            get_key_type = "v8 Extended " & kt
            keytag = "x"
            part1V = part1 : part2V = part2
        Else
            k2 = checkit(regkey, startkey, part1U, part2U)
            If k2 = 0 Then
                get_key_type = kt & " Upgrade"
            End If
        End If

		Exit Function
err_handler: 
        Dim rname As String = "get_key_type"
        err_msg_simple(rname, Err.Description, "")
    End Function
	
    ''' <summary>
    ''' Reads one registry section's name, key and hash, classifies the key into a description,
    ''' expiry and activation state, reports the result through the ByRef flags and appends one row
    ''' to the grid. Errors go to err_msg_simple and leave the flags as set so far.
    ''' </summary>
    Private Sub loadone(ByRef regsection As String, ByRef keyregkey As String, ByRef keyhash As String, ByRef keyisvalid As Boolean, Optional ByRef isnewformatkey As Boolean = False, Optional ByRef isextendedkey As Boolean = False, Optional ByRef isevalkey As Boolean = False, Optional ByRef isv9key As Boolean = False, Optional ByRef NeedsActivation As Boolean = False, Optional ByRef isv10key As Boolean = False, Optional ByRef isv11key As Boolean = False)
        Dim k, kname As String
        Dim keyregname, keyregkeyname, keyreghashname, keyregsection, keyletter As String
        Dim kt As String
        Dim keydet As String
        Dim exp_date As Date
        Dim activ As Boolean
        Dim surr As Boolean
        Dim activation_state As String
        Dim keyisexpired As Boolean
        Dim vstr As String


        On Error GoTo err_handler

        ' Output flags are cleared first so a caller sees False when the section turns out to be
        ' empty and the routine exits early.
        activ = False
        keyregname = ""
        keyregkeyname = ""
        keyreghashname = ""
        isv9key = False
        isv10key = False
        isv11key = False
        isnewformatkey = False
        isextendedkey = False
        keyisvalid = False
        activation_state = ""
        NeedsActivation = False
        keyisexpired = False

        ' Maps the section letter to its three registry value names; a letter other than k, u or v
        ' leaves the names empty.
        Select Case regsection
            Case "k"
                keyregkeyname = "Key4"
                keyregname = "Name4"
                keyreghashname = "Keyh"
            Case "u"
                keyregkeyname = "KeyU"
                keyregname = "NameU"
                keyreghashname = "KeyhU"
            Case "v"
                keyregkeyname = "KeyV"
                keyregname = "NameV"
                keyreghashname = "KeyhV"
        End Select

        ' No stored name means the section has no key, so no row is added and keyisvalid stays
        ' False.
        kname = Get_Registration_Key(keyregname, False)
        If kname = "" Then
            Exit Sub
        End If

        k = Get_Registration_Key(keyregkeyname, False)
        ' The key is stored scrambled and must be descrambled before it can be shown or checked.
        k = descramble(k)

        kt = Get_Registration_Key(keyreghashname, False)

        keyhash = Get_Registration_Key(keyreghashname, False)

        activ = reg_has_activation_code(regsection)

        keyisvalid = True

        keydet = "Unknown"

        ' The fourth character of the hash, lowercased, is the key-type letter that the Select
        ' blocks below classify.
        keyletter = Mid(kt, 4, 1).ToLower
        keyregsection = regsection

        ' Evaluation keys, recognised by name or a "TEMP-" prefix, are handled by the "e" branch
        ' whatever section they were stored in.
        If eval_license(kname, k) Then regsection = "e"

        'Check main license
        surr = surrlic(keyhash)

        If check_v9date(keyhash) Then vstr = "v9 " : isv9key = True
        If check_v10date(keyhash) Then vstr = "v10 " : isv10key = True
        If check_v11date(keyhash) Then vstr = "v11 " : isv11key = True

        vstr = keyver(keyhash)

        Select Case regsection
            Case "k"
                Select Case keyletter
                    Case "s", "b", "h", "m"
                        keydet = vstr & "Standard Edition"
                        isnewformatkey = True
                    Case "x", "i", "n"
                        keydet = vstr & "Extended Edition"
                        isextendedkey = True
                        isnewformatkey = True
                    ' Old keys with no type letter fall back on regcarry, the checkit remainder
                    ' kept when the key was entered: 0 for Standard, 19 for Extended.
                    Case Else
                        If regcarry = 0 Then
                            keydet = "v7 Standard Edition"
                        ElseIf regcarry = 19 Then
                            keydet = "v7 Extended Edition"
                            isextendedkey = True
                        End If
                End Select
            Case "u"
                Select Case keyletter
                    Case "u", "c", "j", "q"
                        keydet = "Edition Upgrade to " & vstr
                        isnewformatkey = True
                    ' An upgrade key with no type letter is an old v7 upgrade.
                    Case ""
                        keydet = "v7 Edition Upgrade"
                End Select
            Case "v"
                Dim sv As String
                ' The version label takes the highest version flag that is set, defaulting to 8.
                If isv9key Then
                    sv = "9"
                Else
                    sv = "8"
                End If

                If isv10key Then sv = "10"
                If isv11key Then sv = "11"

                keydet = "Version " & sv & " Upgrade"

                If keyletter = "v" Or _
                keyletter = "d" Or _
                keyletter = "k" Or _
                keyletter = "p" Then
                    isnewformatkey = True
                End If
            Case "e"
                Dim ddd, expire_str As String
                Dim d As Date
                ' Six digits taken from fixed positions in the key form an OLE Automation date
                ' serial; the evaluation ends 30 days after it. A non-numeric result leaves the
                ' description blank.
                ddd = Mid(k, 12, 2) & Mid(k, 18, 2) & Mid(k, 6, 2)
                If IsNumeric(ddd) Then
                    d = System.DateTime.FromOADate(Val(ddd))
                    d = d.AddDays(30)
                    If d < Now() Then
                        expire_str = "d"
                    Else
                        expire_str = "s"
                    End If
                    keydet = "Evaluation (expire" & expire_str & " on " & d.ToString("yyyy-MM-dd") & ")"
                Else
                    keydet = ""
                End If
                keyregsection = "e"
                isevalkey = True
                ' Clearing key and hash makes the grid row show no key text for an evaluation.
                k = ""
                kt = ""
        End Select


        ' Only single-key licences that are not evaluations get an activation state; an
        ' unactivated one raises NeedsActivation.
        If reg_is_single_key_license(keyhash) And Not eval_license(kname, keyregkey) Then
            If activ Then
                activation_state = "Activated"
            Else
                activation_state = "Not activated"
                NeedsActivation = True
            End If
        End If

        ' A date at or before OLE serial zero means the key has no expiry; only main keys publish
        ' theirs to reg_trial_expiry_date.
        exp_date = check_user_date(keyhash, False)
        If regsection = "k" Then reg_trial_expiry_date = exp_date
        If exp_date > System.DateTime.FromOADate(0) And regsection <> "e" Then
            ' A negative day difference means the expiry date is already past.
            If DateDiff("d", Now, exp_date) < 0 Then
                keydet = keydet & " (expired on " & exp_date.ToString("yyyy-MM-dd") & ")"
                keyisexpired = True
            Else
                keydet = keydet & " (expires " & exp_date.ToString("yyyy-MM-dd") & ")"
            End If
        End If

        ' Surrogate or expired keys still get a row, but they are reported invalid and grant no
        ' edition or version.
        If surr Or keyisexpired Then
            keyisvalid = False
            isextendedkey = False
            isv11key = False
            isv10key = False
            isv9key = False
        End If

        If surr Then
            keydet = keydet & " (invalid)"
        End If

        ' The key is shown masked, mixed with hash characters by putchars; a result that starts
        ' with dots is blanked.
        k = putchars(k, kt)
        If k.StartsWith("...") Then k = ""

        ' Only new-format keys can grant v9, v10 or v11.
        If Not isnewformatkey Then
            isv11key = False
            isv10key = False
            isv9key = False
        End If

        ' Cell order matches the columns set in load_grid_xg: name, key, type, activation, hash.
        Dim rw As Xceed.Grid.DataRow
        rw = xg.DataRows.AddNew()
        rw.Cells(0).Value = kname
        rw.Cells(1).Value = k
        rw.Cells(2).Value = keydet
        rw.Cells(3).Value = activation_state
        rw.Cells(4).Value = reghash
        ' comrem_Click, btninact_Click, btnact_Click and Act_Deact_Key read this letter to choose
        ' the registry section.
        rw.Tag = keyregsection
        rw.EndEdit()
        rw = Nothing

        If activation_state <> "" Then
            xg.Columns(3).Visible = True
        End If

        Exit Sub
err_handler: 
        Dim pname As String
        pname = "loadone"
        err_msg_simple(pname, Err.Description, "")
    End Sub

    Public Sub unused_load_grid()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, loading the main, edition upgrade and version upgrade
    ''' sections in that order, merges their version flags into the form fields, and sets the status
    ''' label text and colour.
    ''' </summary>
    Private Sub load_grid_xg()
        Dim keyisvalid As Boolean
        Dim isevalkey, isnewformatkey, isextendedkey, muvalid, yetanother As Boolean
        Dim msg, kt As String
        Dim user_has_correct_version, user_has_valid_key As Boolean
        Dim keyisv9, keyisv10, keyisv11, show_activation, activationkey_locked As Boolean
        Dim NeedsActivation As Boolean
        Dim edited_version As String

        On Error GoTo err_handler

        user_has_valid_key = False
        isextendedkey = False
        isnewformatkey = False
        isevalkey = False
        user_has_valid_key = False
        licensed_for_v10 = False 'Set assuming the user is not licensed for this release
        activationkey_locked = False
        edited_version = ""

        comrem.Enabled = False
        btnact.Visible = False
        btninact.Visible = False

        ' Column widths, visibility and editability are given as parallel comma lists, one entry
        ' per column; the Hash column is hidden by the "f".
        grid_setup_xg(xg, True, True, "simple")
        grid_setcols_xg(xg, "Name, Key (only first part shown), Key Type, Activation,Hash", "50,150,50,100,10", False, "", "t,t,t,t,f", "t,t,t,t,t", True, "", False, "")

        xg.RowSelectorPane.Visible = True
        xg.RowSelectorPane.Width = 20

        ' The main section is loaded when a name is held or the registration type is "F".
        If regname <> "" Or regtype = "F" Then
            loadone("k", regkey, reghash, keyisvalid, isnewformatkey, isextendedkey, isevalkey, keyisv9, NeedsActivation, keyisv10, keyisv11)

            If NeedsActivation Then activationkey_locked = True

            ' An evaluation key never locks the form on activation.
            If regname = "Evaluation" Then activationkey_locked = False
            If keyisvalid Then
                If keyisv9 Then
                    licensed_for_v9 = True
                End If
                If keyisv10 Then
                    licensed_for_v10 = True
                End If
                If keyisv11 Then
                    licensed_for_v11 = True
                End If
            End If
        End If

        If regnameU <> "" Then
            ' Literal False arguments discard those outputs, so isnewformatkey, isextendedkey and
            ' isevalkey reflect only the main key; the keyisv flags are overwritten by each
            ' loadone call.
            loadone("u", regkeyU, reghashU, muvalid, False, False, False, keyisv9, NeedsActivation, keyisv10, keyisv11)

            If NeedsActivation Then activationkey_locked = True

            If muvalid Then
                If keyisv9 Then
                    licensed_for_v9 = True
                End If
                If keyisv10 Then
                    licensed_for_v10 = True
                End If
                If keyisv11 Then
                    licensed_for_v11 = True
                End If
            End If
        End If

        If regnameV <> "" Then
            loadone("v", regkeyV, reghashV, yetanother, False, False, False, keyisv9, NeedsActivation, keyisv10, keyisv11)

            If NeedsActivation Then activationkey_locked = True

            ' Default label for a version upgrade that does not report a newer version; later
            ' flags overwrite it, so the highest wins.
            edited_version = "8"
            If yetanother Then
                If keyisv9 Then
                    licensed_for_v9 = True : edited_version = "9"
                End If
                If keyisv10 Then
                    licensed_for_v10 = True : edited_version = "10"
                End If
                If keyisv11 Then
                    licensed_for_v11 = True : edited_version = "11"
                End If
            End If
        End If

        'In case we got here from a licensing error, show the activation column if required
        'This should hopefully occur only if there are no keys currently loaded, none of which need activation...
        show_activation = False
        ' Column visibility is recomputed from every row, overriding what loadone set while rows
        ' were added.
        For Each rw As Xceed.Grid.DataRow In xg.DataRows
            If rw.Cells(3).Value <> "" Then
                show_activation = True
            End If
        Next
        xg.Columns(3).Visible = show_activation

        ' Licensing for the running release follows the v10 flag alone.
        licensed_for_this_release = licensed_for_v10

        user_has_correct_version = True

        ' Evaluation mode takes precedence over any valid key when choosing the message; an
        ' edition or version upgrade held on its own is called out.
        If isevalkey Then
            msg = "You are in Evaluation mode of AQT"
            If muvalid Then
                msg = msg & ". You have an Edition Upgrade license only - you need to enter a Standard Edition license"
            ElseIf yetanother Then
                msg = msg & ". You have a Version Upgrade license only - you need to enter a Standard or Extended Edition license"
            End If
        Else
            If keyisvalid Then
                msg = "You are licensed for the "
                If isextendedkey Or muvalid Then
                    msg = msg & "Extended"
                Else
                    msg = msg & "Standard"
                End If
                msg = msg & " Edition of AQT "
                If licensed_for_v11 Then
                    msg = msg & "v10 and AQT v11"
                    user_has_correct_version = False
                Else
                    If licensed_for_v10 Then
                        msg = msg & "v10"
                        user_has_correct_version = False
                    Else
                        If isnewformatkey Or yetanother Or muvalid Then
                            If licensed_for_v9 Then
                                kt = "v9"
                            Else
                                kt = "v8"
                            End If
                        Else
                            kt = "v7 (or earlier)"
                        End If
                        msg = msg & kt & ". In order to run AQT v10 you need to purchase a Version 10 Upgrade license"
                    End If
                End If
            Else
                msg = "You are not licensed to run AQT"
                If muvalid Then
                    msg = msg & ". You have an Edition Upgrade license only - you need to purchase a Standard Edition license"
                ElseIf yetanother Then
                    msg = msg & ". You have a Version " & edited_version & " Upgrade license only - you need to purchase a Standard Edition or Extended Edition license"
                End If
            End If
        End If

        If xg.DataRows.Count > 0 Then
            resize_grid_xg(xg, 1.4)
        End If

        ' A pending activation replaces whatever message was built above.
        If activationkey_locked Then
            msg = "Your License Key needs to be Activated"
        End If

        lblreg.Text = msg
        ' The label is highlighted in yellow unless a valid key grants v10 or v11 and no
        ' activation is pending.
        If activationkey_locked Or user_has_correct_version Then
            lblreg.BackColor = System.Drawing.Color.Yellow
        Else
            lblreg.BackColor = fpcurr.BackColor
        End If

        Exit Sub


err_handler: 
        Dim pname As String
        pname = "load_grid"
        err_msg_simple(pname, Err.Description, "")
    End Sub

	''' <summary>
	''' Masks a key for display by interleaving two-character slices of chars with the first three
	''' 4-digit groups of s. For example s "12345678901234567890" and chars "ABCDEFGHIJ" give
	''' "AB1234-CD5678-EF9012-GH....IJ....". An empty s is returned unchanged.
	''' </summary>
	Private Function putchars(ByRef s As String, ByRef chars As String) As String
        putchars = s
		If s = "" Then
			putchars = s
		Else
			putchars = Mid(chars, 1, 2) & Mid(s, 1, 4) & "-" & Mid(chars, 3, 2) & Mid(s, 5, 4) & "-" & Mid(chars, 5, 2) & Mid(s, 9, 4) & "-" & Mid(chars, 7, 2) & "...." & Mid(chars, 9, 2) & "...."
		End If
	End Function

	''' <summary>
	''' Raises the row limit from 50 to 1000 and saves it, only when it is still at 50, so a
	''' user-chosen limit is kept; removing the main key sets it back to 50.
	''' </summary>
	Private Sub set_options()
		If opt.maxrows.value = 50 Then
			opt.maxrows.value = 1000
			opt.maxrows.SaveValue("Options")
		End If
	End Sub

    Private Sub comcontact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcontact.Click
        go_home("E")
    End Sub


    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
        show_help(99)
    End Sub

    ''' <summary>
    ''' Validates the name and key typed into the form, routes by the hash's type letter to the
    ''' main, edition-upgrade or version-upgrade check, saves an accepted key to its registry
    ''' section and reloads the grid. A rejected key counts as a failed attempt; replacing a section
    ''' that holds an activation is refused.
    ''' </summary>
    Private Sub comkey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comkey.Click
        Dim kname, kt As String
        Dim kerrraw As Double
        Dim cmp1, cmp2, newk, kerrkey, kerr, k As Double
        Dim i As Integer
        Dim activ As Short
        Dim regok As Boolean
        Dim regkeykey, regkeyhash As String
        Dim keychars, xx As String
        Dim kerrstr As Double
        Dim part1, part2 As Double

        On Error GoTo err_handler

        keychars = ""
        kerrraw = 0
        kerrstr = 0
        xx = ""

        startkey = 8293

        cmp1 = Int(kerrraw / startkey)
        kerrkey = kerrraw - (startkey * cmp1)

        newk = (kerrkey * 10000000000.0#) + Val(kerrstr)
        cmp2 = Int(newk / startkey)
        startkey = 0
        kerr = newk - (startkey * cmp2)

        k = kerr

        regok = True

        ' An empty key, or a name under three characters once spaces are removed, returns quietly
        ' without counting an attempt.
        If txtregkey.Text = "" Then
            Exit Sub
        End If

        kname = Trim(UCase(Replace(txtregname.Text, " ", "")))
        If Len(kname) < 3 Then
            Exit Sub
        End If

        regkeykey = Trim(txtregkey.Text)
        regkeykey = Replace(regkeykey, " ", "")
        ' After this call xx is the numeric key that checkit tests and keychars is what is saved
        ' as the hash.
        getchars(regkeykey, xx, keychars)
        ' Same name folding as get_key_type, with startkey starting from zero, so the checksum
        ' depends only on the name plus key characters. For example "Jo Ann" with "ab12" gives
        ' "JOANNAB12", nine characters, repeated to 36, of which the first 20 are summed.
        kname = kname & UCase(keychars)
        If Len(kname) > 20 Then
            kname = Microsoft.VisualBasic.Right(kname, 20)
        End If
        kname = kname & kname & kname & kname
        For i = 1 To 20
            startkey = startkey + (Asc(Mid(kname, i, 1)) * i)
        Next i

        activ = 0

        'Check for non-normal key
        If check_user_hash((txtregname.Text), keychars) Then
            ' Type letters route the key: s, x, a, b, h and i fall through to the edition check,
            ' u, c and j go to the edition-upgrade check, and v, d and k go to the version-upgrade
            ' check.
            kt = LCase(Mid(keychars, 4, 1))
            If surrlic(keychars) Then Exit Sub
            Select Case kt
                Case "s", "x", "a", "b", "h", "i"
                    'Standard or Extended Edition key
                Case "u", "c", "j"
                    GoTo v8
                Case "v", "d", "k"
                    GoTo notnewkey
            End Select

            ' A section that already holds an activation code cannot be overwritten; the user must
            ' deactivate first.
            Select Case reg_has_activation_code("k")
                Case True
                    GoTo got_lock
                Case False
                    'Do nothing
            End Select

            kerr = checkit(xx, startkey, part1, part2)
            ' Remainder 0 with a standard letter makes the user Standard ("R"); remainder 19 with
            ' an extended letter makes them Extended ("X"), which also resets
            ' load_options.numrows.
            If kerr = 0 And (kt = "s" Or kt = "" Or kt = "a" Or kt = "h") Then
                regtype = "R"
                activ = 1
            End If
            If kerr = 19 And (kt = "x" Or kt = "" Or kt = "b" Or kt = "i") Then
                regtype = "X"
                activ = 2
                load_options.numrows = 0
            End If

            If activ > 0 Then
                'We have a standard or extended edition key
                If Not check_user_type(txtregname.Text, "k", keychars, #1/1/2007#, True, True) Then GoTo badkey
                regcarry = kerr
                regname = txtregname.Text
                regkey = xx
                reghash = keychars
                Module1.part1 = part1
                Module1.part2 = part2
                ' The key is saved in translated form and read back by SaveReg to confirm the
                ' write.
                xx = Translate(regkey, regkey2, regkey1)
                regok = SaveReg("Name4", "Key4", "Keyh", regname, xx, reghash)
                ' This release counts as licensed only when the saved hash carries one of the main
                ' edition letters.
                licensed_for_this_release = False
                If Not regok Then GoTo break
                If reghash <> "" Then
                    regkeyhash = LCase(Mid(reghash, 4, 1))
                    If regkeyhash = "s" Or regkeyhash = "x" Or regkeyhash = "a" Or regkeyhash = "b" Or regkeyhash = "h" Or regkeyhash = "i" Then
                        licensed_for_this_release = True
                    End If
                End If
                set_options()
            Else
                ' A failed key with no character part gets a second chance as an edition upgrade.
                If keychars = "" Then GoTo v8
            End If

            GoTo break

v8: 
            'Not a version 7 key
            'Check for not-normal edition upgrade key which has a special hash (and is purchasable)
            'First check if there is already a registration code loaded
            Select Case reg_has_activation_code("u")
                Case True
                    GoTo got_lock
                Case False
                    'Do nothing
            End Select

            'If older code, check v8 edition hash
            k = checkit(xx, startkey, part1, part2)
            ' Remainder 7 marks an edition upgrade, which turns a Standard user into Extended.
            If k = 7 Then
                If Not check_user_type((txtregname.Text), "u", keychars, #1/1/2007#, True, True) Then GoTo badkey
                activ = 2
                regcarryU = k
                regnameU = txtregname.Text
                regkeyU = xx
                reghashU = keychars
                part1U = part1
                part2U = part2
                If regtype = "R" Then
                    regtype = "X"
                    load_options.numrows = 0
                End If
                If regtype <> "X" Then
                    MsgBox("Warning: you have entered an Edition Upgrade key, yet you do not have a Standard Edition key", MsgBoxStyle.Exclamation)
                End If

                xx = Translate(regkeyU, regkey2, regkey1)
                regok = SaveReg("NameU", "KeyU", "KeyhU", regnameU, xx, reghashU)
                If Not regok Then GoTo break

                If reghashU <> "" Then
                    licensed_for_this_release = True
                End If
            Else
                'Maybe well check something else, but for now we will go on to the next test
            End If

            GoTo break
notnewkey: 
            'Check for a v8 or v9 or v10 key
            Select Case reg_has_activation_code("v")
                Case True
                    GoTo got_lock
                Case False
                    'Do nothing
            End Select

            kerr = checkit(xx, startkey, part1, part2)
            ' Remainder 51 marks a version upgrade key.
            If kerr = 51 Then
                If Not check_user_type((txtregname.Text), "v", keychars, #1/1/2007#, True, True) Then GoTo badkey
                regnameV = txtregname.Text
                regkeyV = xx : reghashV = keychars
                licensed_for_this_release = True
                part1V = part1 : part2V = part2

                ' The warning is skipped when the user has a main key or their version trial has
                ' expired.
                If regtype <> "R" And regtype <> "X" And Not version_trial_expired Then
                    MsgBox("Warning: you have entered a Version Upgrade key, yet you do not have a Standard or Extended Edition key", MsgBoxStyle.Exclamation)
                End If

                activ = 3
                xx = Translate(regkeyV, regkey2, regkey1)
                regok = SaveReg("NameV", "KeyV", "KeyhV", regnameV, xx, reghashV)
            End If

            GoTo break
badkey: 
            activ = 0
        End If

break: 
        ' Each failure counts; the sixth closes this form and the main window and ends the
        ' program, and earlier failures are slowed by a one-second pause.
        If activ = 0 Then
            num_attempts = num_attempts + 1
            MsgBox("Registration key incorrect" & vbCrLf & "Click Help for information on how to enter your key", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp)
            If num_attempts > 5 Then
                On Error Resume Next
                Me.Close()
                System.Windows.Forms.Application.DoEvents()
                dbamdi.Close()
                End
            End If
            Sleep(1000)
            Exit Sub
        End If

        ' regok is False only when SaveReg could not read back what it wrote.
        If regok Then
            MsgBox("License Key loaded OK", MsgBoxStyle.Information)
        Else
            MsgBox("Unable to load the License Key into the Registry. " & vbCrLf & "This can happen if a key has been already been loaded into AQT and you do not have the authority to override this. To resolve this, the key needs to be loaded by a user with admin rights.", MsgBoxStyle.Exclamation)
        End If

        reg_show_activation_if_required("", "", False, True, False, Nothing)

        load_grid_xg()

        Exit Sub
got_lock: 
        MsgBox("You cannot replace your key while your existing key has been Activated. You will need to DeActivate the key first.", MsgBoxStyle.Exclamation)
        Exit Sub
err_handler: 
        Dim rname As String = "comkey_Click"
        err_msg_simple(rname, Err.Description, "")
    End Sub
	
	''' <summary>
	''' Writes the three values, then reads each back; any difference means the registry did not
	''' accept the write, for example for lack of rights, and the function returns False.
	''' </summary>
	Private Function SaveReg(ByVal NameKey As String, ByVal KeyKey As String, ByVal HashKey As String, ByVal NameVal As String, ByVal KeyVal As String, ByVal HashVal As String) As Boolean

		Save_Registration_Key(NameKey, NameVal)
		Save_Registration_Key(KeyKey, KeyVal)
        Save_Registration_Key(HashKey, HashVal)
		
		If Get_Registration_Key(NameKey, False) <> NameVal Then Return False
		If Get_Registration_Key(KeyKey, False) <> KeyVal Then Return False
        If Get_Registration_Key(HashKey, False) <> HashVal Then Return False
		
		Return True
		
    End Function
	
    Private Sub comlic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comlic.Click
        dbalic.ShowDialog()
    End Sub


    Private Sub compayonline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles compayonline.Click
        go_home("P")
    End Sub


    Private Sub comreg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comreg.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the selected key's three registry values and its activation codes after
    ''' confirmation. Evaluation rows and activated keys are refused, and success is judged by
    ''' reading the name back as empty.
    ''' </summary>
    Private Sub comrem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrem.Click
        Dim okrem As Boolean
        Dim rl As String
        Dim pname As String

        On Error GoTo err_handler

        If xg.DataRows.Count <= 0 Then Exit Sub

        If xg.CurrentRow Is Nothing Then Exit Sub
        If Not TypeOf xg.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub

        Dim cr As Xceed.Grid.DataRow
        cr = xg.CurrentRow

        If cr.Cells(0).Value = "Evaluation" Then Exit Sub

        If cr.Cells(3).Value = "Activated" Then
            MsgBox("You must DeActivate this key before you can delete it")
            Exit Sub
        End If

        rl = CStr(cr.Cells(2).Value)
        ' The expiry suffix added by loadone is cut off so the prompt names only the key type.
        rl = text_before(rl, "(expire")

        If MsgBox("Do you really want to remove your " & rl & " key?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            Select Case cr.Tag
                Case "k"
                    Call Save_Registration_Key("Key4", "")
                    Call Save_Registration_Key("Name4", "")
                    Call Save_Registration_Key("Keyh", "")

                    Call reg_del_activation_code_all("k")
                    If Get_Registration_Key("Name4", False) = "" Then
                        regname = ""
                        reghash = ""
                        regkey = ""
                        regtype = "F"
                        ' With the main key gone the user reverts to the "F" type and the 50-row
                        ' limit.
                        opt.maxrows.value = 50
                        okrem = True
                    End If
                Case "u"
                    Call Save_Registration_Key("NameU", "")
                    Call Save_Registration_Key("KeyU", "")
                    Call Save_Registration_Key("KeyhU", "")

                    Call reg_del_activation_code_all("u")
                    If Get_Registration_Key("NameU", False) = "" Then
                        regnameU = ""
                        reghashU = ""
                        regkeyU = ""
                        ' Losing the edition upgrade drops an Extended user back to Standard.
                        If regtype = "X" Then regtype = "R"
                        okrem = True
                    End If
                Case "v"
                    Call Save_Registration_Key("NameV", "")
                    Call Save_Registration_Key("KeyV", "")
                    Call Save_Registration_Key("KeyhV", "")

                    Call reg_del_activation_code_all("v")
                    If Get_Registration_Key("NameV", False) = "" Then
                        regnameV = ""
                        reghashV = ""
                        regkeyV = ""
                        licensed_for_this_release = False
                        okrem = True
                    End If
            End Select

            If Not okrem Then
                MsgBox("You do not have authority to remove this key", MsgBoxStyle.Exclamation)
            Else
                MsgBox("Registration key removed", MsgBoxStyle.Information)
            End If
        End If

        ' The grid is rebuilt even if the user answered No.
        load_grid_xg()

        Exit Sub


err_handler: 
        pname = "comrem_Click"
        err_msg_simple(pname, Err.Description, "")
    End Sub

    Private Sub comvisit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comvisit.Click
        go_home("H")
    End Sub

    ''' <summary>
    ''' Sets the explanatory text for OEM, licensed-company or normal mode, clears the input boxes,
    ''' fills the grid and sets the initial button state.
    ''' </summary>
    Private Sub dbareg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)

        If oem_mode Then
            Label4.Text = "You are licensed for a limited-feature OEM version of AQT." & vbCrLf & _
            "To upgrade to a Full Version of AQT will cost $180 USD." & vbCrLf & _
            "Please contact Zalvitra Associates at reg@vendor.example if you wish to do this."
            compayonline.Enabled = False
        Else
            If IsIBMLic() Then
                Label4.Text = "This edition of AQT is licensed to Example Corporation."
                Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                compayonline.Enabled = False
            Else
                Label4.Text = "To fully activate all the features of AQT you must purchase a license. " & vbCrLf & _
           "Do this by clicking on ""Purchase a License"". This will take you to our web page that describes the purchase procedure, and has a link to our online retailer." & vbCrLf & vbCrLf & _
            "Once your payment has been processed you will be emailed a registration key." & vbCrLf & _
            "Enter the registration Name and Key into the Enter New Key box."
            End If
        End If

        txtregname.Text = ""
        txtregkey.Text = ""

        load_grid_xg()

        set_backcolor(Me, Nothing)

        fp2.BackColor = Me.BackColor

        check_enabled()

        Me.Text = "Product Registration - " & AQT_Version()

        licensed_for_v10 = False

    End Sub

    Private Sub txtregkey_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtregkey.TextChanged
        check_enabled()
    End Sub
	
    Private Sub txtregname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtregname.TextChanged
        check_enabled()
    End Sub

    ''' <summary>
    ''' Later checks override earlier ones, so a hash passing several date checks reports the
    ''' highest version; for example passing both v9 and v10 gives "v10 ". The result keeps a
    ''' trailing space and defaults to "v8 ".
    ''' </summary>
    Public Function keyver(ByRef reghash As String) As String
        If check_v9date(reghash) Then
            keyver = "v9 "
        Else
            keyver = "v8 "
        End If
        If check_v10date(reghash) Then
            keyver = "v10 "
        End If
        If check_v11date(reghash) Then
            keyver = "v11 "
        End If

    End Function
    ''' <summary>
    ''' Button state follows the selected row's activation text: Deactivate shows for "Activated",
    ''' Activate for "Not activated", and Remove is enabled when the text is empty or "Not
    ''' activated". Errors are ignored.
    ''' </summary>
    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged
        Dim st As String
        Try
            If xg.CurrentRow Is Nothing Then Exit Sub
            If Not TypeOf xg.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub

            Dim cr As Xceed.Grid.DataRow
            cr = xg.CurrentRow
            st = CStr(cr.Cells(3).Value)
            btninact.Visible = (st = "Activated")
            comrem.Enabled = (st = "" Or st = "Not activated")
            btnact.Visible = (st = "Not activated")
        Catch ex As Exception

        End Try
    End Sub
    Function eval_license(ByVal rname As String, ByVal kval As String) As Boolean
        ' The "TEMP-" prefix test is case-sensitive and the name test ignores surrounding spaces.
        eval_license = (Trim(rname) = "Evaluation" Or Microsoft.VisualBasic.Left(kval, 5) = "TEMP-")
    End Function

    ''' <summary>
    ''' Runs the deactivation dialog for the selected row and, if the section no longer holds an
    ''' activation code, lowers the licence state the key had granted before reloading the grid.
    ''' </summary>
    Private Sub btninact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btninact.Click
        Dim tg As String
        Dim rv As String = ""

        If xg.CurrentRow Is Nothing Then Exit Sub
        tg = CStr(xg.CurrentRow.Tag)
        Act_Deact_Key(False, tg, rv)
        If Not reg_has_activation_code(tg) Then
            Select Case tg
                Case "k"
                    MsgBox("AQT is now in evaluation mode", MsgBoxStyle.Information)
                    regtype = "E"
                Case "u"
                    If regtype = "X" Then
                        'Extended user still has a standard key
                        Select Case Mid(reghash, 4, 1)
                            Case "s", "a", "h"
                                regtype = "R"
                                MsgBox("You will now only have access to Standard Edition features", MsgBoxStyle.Information)
                        End Select
                    End If
                Case "v"
                    'Check if prior version key needs this deactivated
                    If licensed_for_this_release Then
                        If Not keyver(reghash) = "v10" Then
                            licensed_for_this_release = False
                        End If
                        If Not keyver(reghashU) = "v10" Then
                            licensed_for_this_release = False
                        End If

                        If Not licensed_for_this_release Then
                            MsgBox("You cannot run AQT v10 until your license has been activated", MsgBoxStyle.Information)
                        End If
                    End If

                    ' Deactivating a version upgrade always leaves this release unlicensed.
                    licensed_for_this_release = False
            End Select
        End If

        load_grid_xg()

    End Sub

    ''' <summary>
    ''' Rebuilds the full key for the selected row's section from its stored key and hash, hands it
    ''' with the row's name, activation text, mode and type to the dbaact dialog, then reloads the
    ''' grid. regfullkey returns the key to the caller and errors are ignored.
    ''' </summary>
    Private Sub Act_Deact_Key(ByVal ActKey As Boolean, ByVal keytype As String, ByRef regfullkey As String)
        Try
            If xg.CurrentRow Is Nothing Then Exit Sub
            If Not TypeOf xg.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub

            Dim cr As Xceed.Grid.DataRow
            cr = xg.CurrentRow
            regfullkey = ""
            Select Case cr.Tag
                Case "k"
                    regfullkey = reg_full_key(regkey, reghash)
                Case "u"
                    regfullkey = reg_full_key(regkeyU, reghashU)
                Case "v"
                    regfullkey = reg_full_key(regkeyV, reghashV)
            End Select

            dbaact.actregname = cr.Cells(0).Value
            dbaact.actregkey = regfullkey
            dbaact.actcode = cr.Cells(3).Value
            dbaact.do_activate = ActKey
            dbaact.keytype = keytype
            dbaact.ShowDialog()

            load_grid_xg()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs the activation dialog, then confirms the result with reg_is_activation_key_ok: a main
    ''' key sets Standard or Extended by its hash letter and raises the row limit, an edition
    ''' upgrade promotes Standard to Extended, and a version upgrade licenses this release.
    ''' </summary>
    Private Sub btnact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnact.Click
        Dim regkk As Boolean
        Dim tg, rv As String
        rv = ""
        Try
            If xg.CurrentRow Is Nothing Then Exit Sub
            tg = CStr(xg.CurrentRow.Tag)
            Act_Deact_Key(True, tg, rv)
            Select Case tg
                Case "k"
                    If reg_is_activation_key_ok(regkey, reghash, tg, regkk, "") Then
                        Select Case Mid(reghash, 4, 1)
                            Case "s", "a", "h"
                                regtype = "R"
                                set_options()
                            Case "x", "b", "i"
                                regtype = "X"
                                set_options()
                        End Select
                    End If
                Case "u"
                    If reg_is_activation_key_ok(regkeyU, reghashU, tg, regkk, "") Then
                        If regtype = "R" Then regtype = "X"
                    End If
                Case "v"
                    If reg_is_activation_key_ok(regkeyV, reghashV, tg, regkk, "") Then
                        licensed_for_this_release = True
                    End If
            End Select

        Catch ex As Exception

        End Try
    End Sub
End Class
