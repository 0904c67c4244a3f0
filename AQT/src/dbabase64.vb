' Provides a form for converting between two text boxes (base64, EBCDIC/ASCII, hex) and for
' converting whole files from one chosen path to the other. The individual button click handlers
' only pass a fixed index to the shared routines comencode_Click, comfileenc_Click and
' comsel_Click, which choose the operation and direction from it. The txtenc and txtfile helpers
' turn an index into one of the two paired text boxes, so every routine addresses its source and
' destination as box 0 or box 1.
Option Explicit On
Friend Class dbabase64
	Inherits System.Windows.Forms.Form
	Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Each index converts in one direction only: indexes 0, 3 and 4 read box 0 and write box 1,
	''' while 1, 2 and 5 read box 1 and write box 0. Any failure in a conversion routine is reported
	''' through err_msg_simple, and the target box keeps its old text.
	''' </summary>
	Private Sub comencode_Click(ByVal index As Short)
		On Error GoTo err_comencode_Click
		Select Case index
			Case 0 'convert text to base64 encoded
                With txtenc(1)
                    .Text = ModString.Base64Encode(txtenc(0).Text)
                End With
			Case 1 'convert base64 encoded to text
				txtenc(0).Text = ModString.Base64Decode(txtenc(1).Text)
			Case 2 'convert EBCDIC to ascii
				txtenc(0).Text = ModString.Translate_EBCDIC_Ascii(txtenc(1).Text, True)
			Case 3 'convert ascii to EBCDIC
				txtenc(1).Text = ModString.Translate_EBCDIC_Ascii(txtenc(0).Text, False)
            Case 4 'convert text to Hex 
                With txtenc(1)
                    .Text = ModString.StringToHex(txtenc(0).Text)
                End With
            Case 5 'convert Hex to text
                txtenc(0).Text = ModString.HexToStr(txtenc(1).Text)
        End Select
		Exit Sub

err_comencode_Click: 
		err_msg_simple("comencode_Click", Err.Description, "")
	End Sub
	
	''' <summary>
	''' Both paths must be filled in before anything happens. The index decides which path is read:
	''' 0 and 2 read txtfile(0) and write txtfile(1), while 1 and 3 read txtfile(1) and write
	''' txtfile(0). For example, index 3 gives src = 1, so 1 - src = 0 is the destination.
	''' </summary>
	Private Sub comfileenc_Click(ByVal index As Short)
		
		Dim s, outtext, msg As String
		' index 0 encode  - txtfile(0) =_file_ ==> txtfile(1) = *.enc
		' index 1 decode  - txtfile(1) =*.enc   ==> txtfile(0) = *.txt
		
		On Error GoTo err_comfileenc_Click
		msg = ""
		outtext = ""
		If txtfile(0).Text = "" Or txtfile(1).Text = "" Then
			MsgBox("File names are blank")
			Exit Sub
		End If
		
		' src and 1 - src always name the two different boxes, because src is only ever 0 or 1.
		Dim src As Short
		If index = 0 Or index = 2 Then
			src = 0
		Else
			src = 1
		End If
		
		
		'check source file exists
		If fileexists(txtfile(src).Text, True) = False Then
            MsgBox("File " & txtfile(src).Text & " does not exist")
            Exit Sub
		End If
		
        'check destination file doesn't exist
		If fileexists(txtfile(1 - src).Text, True) = True Then
            If MsgBox("File " & txtfile(1 - src).Text & " already exists - do you want to overwrite this?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
		End If
		
        statmsg.Text = "reading file"
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		s = read_file(txtfile(src).Text, 0, False, True, False, True, True, "")
		
		' Only indexes 0 and 1 get a prefix, so the status reads "encoding"/"decoding" for them
		' and plain "coding" for the EBCDIC conversions.
		Select Case index
			Case 0
				msg = "en"
			Case 1
				msg = "de"
		End Select
		
		msg = msg & "coding "
		statmsg.Text = msg & "file"
		Select Case index
            Case 0 'convert file to base64 encoded
                outtext = Base64Encode(s)
            Case 1 'convert base64 encoded to file
                outtext = Base64Decode(s)
            Case 2 'convert EBCDIC to ascii
                outtext = Translate_EBCDIC_Ascii(s, False)
            Case 3 'convert ascii to EBCDIC
                outtext = Translate_EBCDIC_Ascii(s, True)
        End Select
		
		statmsg.Text = "writing file"
        ' OpenMode.Output creates the destination or truncates it, which is why the overwrite
        ' prompt above must come first. PrintLine writes the whole converted text as one line
        ' followed by a line terminator.
        x = FreeFile()
		FileOpen(x, txtfile(1 - src).Text, OpenMode.Output)
		PrintLine(x, outtext)
		FileClose(x)
		statmsg.Text = msg & "complete"
		Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
		
err_comfileenc_Click: 
		err_msg_simple("comfileenc_Click", Err.Description, "")
	End Sub
	
	''' <summary>
	''' Index 0 picks the source file for encoding and index 1 the file for decoding. The chosen
	''' name goes into the matching box. If you cancel the dialog (an empty name), both boxes stay
	''' unchanged.
	''' </summary>
	Private Sub comsel_Click(ByVal index As Integer)
		Dim fname As String
		Dim X As String
		Dim s As String
		
		On Error GoTo error_comsel
		
		X = ""
		Select Case index
			Case 0
				X = "encode"
			Case 1
				X = "decode"
		End Select
        fname = txtfile(index).Text
        fname = get_open_file_name(fname, "All Files (*.*)|*.*", 1, "Select file to " & X, Nothing, "")
		If fname = "" Then
			Exit Sub
		End If
		txtfile(index).Text = fname
		
		'this code seems dodgy - does it replace the selected file name *WITH the selected file name*
		If txtfile(1 - index).Text = "" Then
            s = ModString.file_name(txtfile(index).Text)
			Select Case index
				Case 0
					txtfile(1).Text = s & ".enc"
				Case 1
					txtfile(0).Text = s & ".txt"
			End Select
		End If
		Exit Sub
		
' Errors in file selection are dropped silently, with no message.
error_comsel: 
	End Sub
	
	Private Sub dbabase64_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call initialise_form(Me, False)
	End Sub

    ''' <summary>
    ''' The text of box 0 goes through s to msg_box and is then assigned back, so the box ends up
    ''' holding whatever s contains when the viewer returns.
    ''' </summary>
    Private Sub btnhexviewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhexviewer.Click
        Dim s As String
        With txtenc(0)
            s = .Text
            msg_box(s, Me, "View Value", True, True, False, True)
            .Text = s
        End With
    End Sub

    ''' <summary>
    ''' Reads the file named in txtfile(0) and shows its contents in msg_box. It does nothing when
    ''' no name is entered.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo error_Button1
        Dim s As String
        If txtfile(0).Text = "" Then
            Exit Sub
        End If

        statmsg.Text = "reading file"
        Cursor.Current = Windows.Forms.Cursors.WaitCursor
        With txtfile(0)
            s = ModFile.read_file(.Text, 100000, False, True, False, True, True, "")
        End With
        Cursor.Current = Windows.Forms.Cursors.Default
        msg_box(s, Me, "View File " & txtfile(0).Text, True, True)
        Exit Sub

error_Button1:
        err_msg_simple("Button1_Click", Err.Description, "")
    End Sub

    Private Sub _comview_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comview_0.Click
        edit_file(txtfile(0).Text)
    End Sub

    Private Sub _comview_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comview_1.Click
        edit_file(txtfile(1).Text)
    End Sub

    Private Sub _comsel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comsel_0.Click
        comsel_Click(0)
    End Sub

    Private Sub _comsel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comsel_1.Click
        comsel_Click(1)
    End Sub

    ''' <summary>
    ''' Any index other than 0 maps to the second box, so callers that compute 1 - index always get
    ''' a valid control.
    ''' </summary>
    Private Function txtfile(ByVal Index As Short) As System.Windows.Forms.TextBox
        Select Case Index
            Case 0
                Return _txtfile_0
            Case Else
                Return _txtfile_1
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as txtfile: index 0 is the first conversion box, and every other index is the
    ''' second.
    ''' </summary>
    Private Function txtenc(ByVal Index As Short) As System.Windows.Forms.TextBox
        Select Case Index
            Case 0
                Return _txtenc_0
            Case Else
                Return _txtenc_1
        End Select
    End Function

    ''' <summary>
    ''' The four file buttons pass indexes 0 to 3, the only values comfileenc_Click handles.
    ''' </summary>
    Private Sub _comfileenc_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfileenc_0.Click
        comfileenc_Click(0)
    End Sub


    Private Sub _comfileenc_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfileenc_1.Click
        comfileenc_Click(1)
    End Sub

    Private Sub _comfileenc_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfileenc_2.Click
        comfileenc_Click(2)
    End Sub

    Private Sub _comfileenc_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfileenc_3.Click
        comfileenc_Click(3)
    End Sub

    ''' <summary>
    ''' The six text buttons pass indexes 0 to 5, matching the Select Case branches in
    ''' comencode_Click.
    ''' </summary>
    Private Sub _comencode_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comencode_0.Click
        comencode_Click(0)
    End Sub

    Private Sub _comencode_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comencode_1.Click
        comencode_Click(1)
    End Sub


    Private Sub _comencode_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comencode_2.Click
        comencode_Click(2)
    End Sub

    Private Sub _comencode_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comencode_3.Click
        comencode_Click(3)
    End Sub

    Private Sub _comencode_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comencode_4.Click
        comencode_Click(4)
    End Sub

    Private Sub _comencode_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comencode_5.Click
        comencode_Click(5)
    End Sub

End Class
