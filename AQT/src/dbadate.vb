' Lets the user build a date, time or timestamp value for a database column, then returns it as
' text. Load splits the incoming text in indate into a calendar date, a clock time and a
' fractional-seconds string, and sets the check boxes from datatype. Every later change to those
' controls reruns format_datetime, which rebuilds txtdate in the format db expects. OK copies
' txtdate into dbadate_result and Exit clears it; both then close the form.
Option Strict Off
Option Explicit On

Friend Class dbadate
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Compared in lower case; format_datetime formats only "s", "t" and "d", while Load also
	''' accepts "timestamp", "time", "date" and similar long names.
	''' </summary>
	Public datatype As String
	Public db As AQTDatabase
    ''' <summary>
    ''' Passed to format_timestamp, and used in Load to decide whether fractions start checked.
    ''' </summary>
    Public colprecision As Integer
	''' <summary>
	''' Initial value; Load rewrites it in place before parsing.
	''' </summary>
	Public indate As String

    Sub format_datetime()
        On Error GoTo L3
        'Purpose:   Validates date,time & timestamp text fields
        Dim userdate As Database.date_type
        Dim usertime As Database.time_type
        Dim usertimestamp As Database.timestamp_type
        Dim fraclen As Short
        Dim inputOK As Boolean
        'Get values for time, date and timestamp
        userdate.yy = mc.SelectionStart.Year
        userdate.mm = mc.SelectionStart.Month
        userdate.dd = mc.SelectionStart.Day
        usertime.hh = dtp.Value.Hour
        usertime.nn = dtp.Value.Minute
        usertime.ss = dtp.Value.Second
        usertimestamp.yy = mc.SelectionStart.Year
        usertimestamp.mm = mc.SelectionStart.Month
        usertimestamp.dd = mc.SelectionStart.Day
        ' With the time box unchecked, the timestamp's hour, minute and second stay at their
        ' initial values.
        If chktime.CheckState = System.Windows.Forms.CheckState.Checked Then
            usertimestamp.hh = usertime.hh
            usertimestamp.nn = usertime.nn
            usertimestamp.ss = usertime.ss
        End If
        'Test fractional seconds
        If chkfrac.CheckState = System.Windows.Forms.CheckState.Checked And txtfrac.Text <> "" Then
            usertimestamp.fraction = CInt(Strings.Left(txtfrac.Text, 10))
            fraclen = Len(txtfrac.Text)
        Else
            fraclen = 0
        End If
        fraclen = 0
        ' The fraction is appended only when its box is checked and the text is non-empty, so an
        ' unchecked box drops any typed digits.
        inputOK = chkfrac.CheckState = System.Windows.Forms.CheckState.Checked And txtfrac.Text <> ""
        'Format the string based on the datatype
        Select Case LCase(datatype)
            Case "s"
                txtdate.Text = format_timestamp(usertimestamp, True, colprecision, fraclen, 0, db, inputOK)
            Case "t"
                txtdate.Text = format_time(usertime, True, db)
            Case "d"
                txtdate.Text = format_date(userdate, True, db)
        End Select
        'Add any fractional seconds to the end
        If inputOK Then txtdate.Text = txtdate.Text & "." & txtfrac.Text
        Exit Sub
L3:
        err_msg_simple("format_datetime", Err.Description, "")
    End Sub

    Private Sub chkdate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkdate.CheckStateChanged
        ' Each control handler re-derives the whole string, so txtdate always matches the current
        ' control state.
        format_datetime()
    End Sub

    Private Sub chkfrac_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkfrac.CheckStateChanged
        format_datetime()
    End Sub

    Private Sub chktime_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chktime.CheckStateChanged
        ' Fractions need a time part, so clearing the time box also clears fractions, which fires
        ' this rebuild a second time.
        If chktime.CheckState = System.Windows.Forms.CheckState.Unchecked Then chkfrac.CheckState = System.Windows.Forms.CheckState.Unchecked
        format_datetime()
    End Sub

    Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
        ' This is the cancel path, so the edited text is discarded.
        dbadate_result = ""
        Me.Close()
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        dbadate_result = txtdate.Text
        Me.Close()
    End Sub

    Private Sub dbadate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo L13
        'Purpose:   Takes the initial contents of the text field and breaks it down
        '           into indate and fraction.  Then checks the box appropriate to the
        '           input datatype.
        Dim onlytime As Boolean
        Dim timeformat As Date
        Call initialise_form(Me, False)
        txtfrac.Text = "000000"

        Dim i As Short

        Select Case LCase(datatype)
            Case "s"
                'Extract the fractional portion of indate
                If Len(indate) > Len("yyyy-mm-dd hh:mm:ss") Then
                    i = InStrRev(indate, ".")
                    If i > 0 Then
                        txtfrac.Text = Mid(indate, i + 1)
                        indate = strLeft(indate, i - 1)
                    End If
                Else
                    txtfrac.Text = ""
                End If

                'Access timestamp default storage is yyyy-mm-dd, yet with formatted result expecting 
                'yyyy-mm-dd hh am/pm which won't convert back in
                'To allow user to input an unformatted timestamp value
                If db.tsdelim = "-" And Len(indate) > 11 Then
                    Mid(indate, 11, 1) = " "
                End If
        End Select

        If LCase(datatype) = "s" Or LCase(datatype) = "t" Then
            indate = Replace(indate, ".", ":")
        End If
        ' Text that can't be parsed falls back to the current date and time instead of raising an
        ' error.
        If IsDate(indate) Then
            timeformat = CDate(indate)
        Else
            timeformat = Now
        End If

        mc.SetDate(timeformat)
        If LCase(datatype) = "t" Then
            On Error Resume Next
            ' A bare time is given today's date so that CDate can parse it. If that fails, Resume
            ' Next keeps the earlier timeformat, and only its time of day reaches dtp.
            timeformat = CDate(Format(Now, "yyyy-MM-dd ") & indate)
            dtp.Value = DateTime.Parse(timeformat.ToLongTimeString)
            On Error GoTo L13
        Else
            dtp.Value = timeformat
        End If

        ' Sets whether fractions start checked. For "O", a precision of 26 gives True and 19 gives
        ' False.
        Select Case db.aqt_type
            Case "A"
                onlytime = False
            Case "O"
                onlytime = colprecision > 19
            Case Else
                onlytime = True
        End Select

        ' Setting these boxes fires their CheckStateChanged handlers, which is what fills txtdate
        ' during Load.
        Select Case LCase(datatype)
            Case "s", "timestamp", "datetime"
                chkdate.Checked = True
                chktime.Checked = True
                chkfrac.Checked = onlytime
            Case "t", "time"
                chkdate.Checked = False
                chktime.Checked = True
                chkfrac.CheckState = System.Windows.Forms.CheckState.Unchecked
            Case "d", "date"
                chkdate.Checked = True
                chktime.Checked = False
                chkfrac.CheckState = System.Windows.Forms.CheckState.Unchecked
        End Select
        ' The group boxes are enabled only here, from the initial check states.
        fpdate.Enabled = chkdate.Checked
        fptime.Enabled = chktime.Checked
        fpfrac.Enabled = chkfrac.Checked

        Exit Sub
L13:
        err_msg_simple("dbadate_Load", Err.Description, "")
    End Sub


    Private Sub txtfrac_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfrac.TextChanged
        format_datetime()
    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp.ValueChanged
        format_datetime()
    End Sub


    Private Sub mc_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateChanged
        format_datetime()
    End Sub
End Class
