' Carries out the editing commands of the SQL edit control, picked by a lowercase item name in
' edit_item_clicked, which calls the copy, comment, bracket, format, unformat, wrap and clean-up
' routines below. The text to act on comes from GetSQLText_Net or get_sql_text, which use the
' selection when there is one and otherwise the whole text. Results go back through SelectedText
' or Text, and the caret then moves to the beginning. Long actions reset the shared abort flag,
' report progress in the passed status label and call DoEvents between statements or lines. The
' older format paths read the shared words array and words_count straight after edit_splitsql
' fills them. init_ec sets up a control before use: language, fonts, tabs and display flags.
Imports Syncfusion.Windows.Forms.Edit

Module ModEdit

#Region "properties"
	''' <summary>
	''' Names of syntax formats in the control's language config; init_ec looks up Text and adds
	''' Column and Table entries built from it.
	''' </summary>
	Public Const SQL_SYNTAX_TEXT As String = "Text"
	Public Const SQL_SYNTAX_KEYWORD As String = "KeyWord"
	Public Const SQL_SYNTAX_NUMBER As String = "Number"
	Public Const SQL_SYNTAX_COMMENT As String = "Comment"
	Public Const SQL_SYNTAX_STRING As String = "String"
	Public Const SQL_SYNTAX_OPERATOR As String = "Operator"
	Public Const SQL_SYNTAX_COLUMN As String = "Column"
	Public Const SQL_SYNTAX_TABLE As String = "Table"
#End Region

	''' <summary>
	''' Runs the edit action named by itemname, matched after lowercasing and trimming, so "Copy "
	''' and "copy" act the same. The result is set to True before anything runs, so it stays True
	''' when a known action throws and only turns False for an unrecognised name. When a dbasql is
	''' passed, "cancel" also clears its table, its query name and its caption.
	''' </summary>
	Public Function edit_item_clicked(db As AQTDatabase, ec As EditControl, itemname As String, statm As ToolStripStatusLabel, ca As Button, abortbutton As ToolStripButton, Optional ByRef dbasql As dbasql = Nothing) As Boolean

		edit_item_clicked = True

		Try
			Select Case itemname.ToLower.Trim
				Case "print"
					ec.Print()
				Case "brak"
					findBrak_Net(ec, statm)
				Case "braksel"
					HighlightWithinBrackets(ec, statm)
				Case "copy"
					Try
						CopySelection(ec, statm)
					Catch ex As Exception
						err_msg_simple("edit_item_clicked (copy)", ex, "")
					End Try
				Case "copyall"
					Try
						ec.SelectAll()
						CopySelection(ec, statm)
					Catch ex As Exception
						err_msg("Unable to copy text" & ControlChars.CrLf & ex.Message)
					End Try
				Case "copyrtf"
					edit_copy_rtf(ec, statm)
				Case "cancel"
					ec.Text = ""
					If Not dbasql Is Nothing Then
						dbasql.dbasql_tab = Nothing
						dbasql.queryname = ""
						dbasql.set_caption(False)
					End If
					ec.MoveToBeginning()
				Case "cut"
					' Cut copies through CopySelection first and deletes the selected range only
					' after that, so the text reaches the clipboard path before it leaves the
					' editor.
					If Not ec.Selection Is Nothing Then
						CopySelection(ec, statm)
						ec.DeleteText(ec.Selection.Top, ec.Selection.Bottom)
					Else
						MsgBox("Nothing selected")
					End If
				Case "goto"
					ec.ShowGoToDialog()
				Case "paste"
					Dim ptext As String
					Dim start_line As Integer
					Dim start_col As Integer
					Dim end_line As Integer
					Dim end_col As Integer
					' With the paste_fix option on, clipboard text is put in directly instead of
					' through the control's Paste. With no selection it is inserted using the
					' values from ec_get_line_col_pos; otherwise it replaces the selected text.
					If Len(My.Computer.Clipboard.GetText()) > 0 Then
						If opt.paste_fix.value Then
							ptext = My.Computer.Clipboard.GetText()
							If ec.SelectedText = "" Then
								ec_get_line_col_pos(ec, start_line, start_col, end_line, end_col)
								ec.InsertText(start_line, end_line, ptext)
							Else
								ec.SelectedText = ptext
							End If
						Else
							ec.Paste()
						End If
					Else
						MsgBox("Nothing to paste")
					End If
				Case "find"
					' Seeds the find dialog with the current selection, or clears the previous
					' search text so the dialog opens empty.
					If ec.SelectedText <> "" Then
						ec.FindControl.SearchText = ec.SelectedText
					Else
						ec.FindControl.SearchText = ""
					End If
					ec.ShowFindDialog()
				Case "findnext"
					' Find next does nothing until some search text exists.
					If ec.FindControl.SearchText <> "" Then
						ec.FindControl.FindNext()
					End If
				Case "replace"
					If ec.SelectedText <> "" Then
						ec.ReplaceControl.SearchText = ec.SelectedText
					Else
						ec.ReplaceControl.SearchText = ""
					End If
					ec.ShowReplaceDialog()
				Case "gotostart"
					ec.MoveToBeginning()
				Case "gotoend"
					ec.MoveToEnd()
				Case "comment"
					commentText_Net(ec)
				Case "uncomment"
					UncommentText_Net(ec)
				Case "remcomment"
					RemComment(db, ec)
				Case "format"
					' The status text is set and DoEvents runs before the call so that the message
					' and the wait cursor are painted first. edit_format traps its own errors, so
					' the reset lines below still run after a failure.
					statm.Text = "Formatting SQL...."
					SetCursor(True)
					DoEvents()
					edit_format(db, ec)
					statm.Text = ""
					SetCursor(False)
				Case "unformat"
					statm.Text = "Unformatting SQL...."
					SetCursor(True)
					DoEvents()
					edit_unformat(db, ec)
					statm.Text = ""
					SetCursor(False)
				Case "wrap60"
					menwrap60_Click(db, ec, statm, ca, abortbutton)
				Case "undo"
					Try
						If ec.CanUndo Then
							ec.Undo()
						End If
					Catch ex As Exception
						err_msg_debug("Undo", ex.Message, "")
					End Try
				Case "redo"
					Try
						If ec.CanRedo Then
							ec.Redo()
						End If
					Catch ex As Exception
						err_msg_debug("Redo", ex.Message, "")
					End Try
				Case "editfile"
					EditFileUsingEditor_Net(ec, statm, ca, abortbutton)
				Case "rownum"
					ec.ShowLineNumbers = Not ec.ShowLineNumbers
				Case "book"
					ec.BookmarkToggle()
				Case "bookprev"
					' Moving between bookmarks is only tried when at least one bookmark exists.
					If ec.Bookmarks.Count > 0 Then ec.BookmarkPrevious()
				Case "booknext"
					If ec.Bookmarks.Count > 0 Then ec.BookmarkNext()
				Case "commb"
					commentTextB_net(ec)
				Case "uncommb"
					UncommenttextB_Net(ec)
				Case "selall"
					ec.SelectAll()
				Case "ucase"
					' docase is passed index 2 for the ucase item, 1 for lcase and 3 for ccase.
					edit_changecase(ec, 2)
				Case "lcase"
					edit_changecase(ec, 1)
				Case "ccase"
					edit_changecase(ec, 3)
				Case "invchars"
					edit_repl_invalid(ec)
				Case "lr"
					ec.RenderRightToLeft = Not ec.RenderRightToLeft
				Case Else
					edit_item_clicked = False
			End Select
		Catch ex As Exception
			err_msg_simple("edit_item_clicked", ex, itemname)
		End Try

	End Function

	''' <summary>
	''' Copies the selected text through do_copy. Bare LF line ends become CRLF only when the text
	''' holds no CRLF at all, so text already in CRLF form is not turned into CR CR LF. Example: "a"
	''' LF "b" becomes "a" CRLF "b", but "a" CRLF "b" LF "c" is left as it is. A Nothing result
	''' becomes an empty string before do_copy.
	''' </summary>
	Friend Sub CopySelection(ec As EditControl, statm As ToolStripStatusLabel)

		Dim ec_text As String

		ec_text = ec.SelectedText
		If InStr(ec_text, vbCrLf) = 0 Then
			ec_text = Replace(ec_text, vbLf, vbCrLf)
		End If
		If ec_text Is Nothing Then
			ec_text = ""
		End If
		do_copy(ec_text, statm)

	End Sub

	''' <summary>
	''' Replaces the selection with docase's conversion of it. With nothing selected, the empty
	''' string is converted and written back. Errors go to the old-style On Error handler.
	''' </summary>
	Private Sub edit_changecase(ec As EditControl, index As Short)
		On Error GoTo ErrorHandler

		Dim caseresult As String
		caseresult = docase(ec.SelectedText, index, True)
		ec.SelectedText = caseresult
		Exit Sub

ErrorHandler:
		err_msg_simple("changecase", Err.Description, "")

	End Sub

	''' <summary>
	''' A selection spanning several lines is commented with the control's block command. A
	''' selection inside one line, or no selection, comments the whole current line.
	''' </summary>
	Public Sub commentText_Net(ByRef ec As EditControl)
		Dim selection As Utils.ITextRange = ec.Selection
		If Not selection Is Nothing Then
			If selection.Top.VirtualLine < selection.Bottom.VirtualLine Then
				ec.CommentSelection()
			ElseIf selection.Top.VirtualLine = selection.Bottom.VirtualLine Then
				ec.CommentLine(ec.CurrentLine)
			End If
		Else
			ec.CommentLine(ec.CurrentLine)
		End If
	End Sub

	''' <summary>
	''' Mirrors commentText_Net: a multi-line selection is uncommented as a block, otherwise only
	''' the current line.
	''' </summary>
	Public Sub UncommentText_Net(ByRef ec As EditControl)
		Dim selection As Utils.ITextRange = ec.Selection
		If Not selection Is Nothing Then
			If selection.Top.VirtualLine < selection.Bottom.VirtualLine Then
				ec.UncommentSelection()
			ElseIf selection.Top.VirtualLine = selection.Bottom.VirtualLine Then
				ec.UnCommentLine(ec.CurrentLine)
			End If
		Else
			ec.UnCommentLine(ec.CurrentLine)
		End If
	End Sub

	''' <summary>
	''' Rewrites the editor with comments stripped line by line by sql_remove_comment, which reports
	''' through start_comment and end_comment whether a line is inside a block comment. A line is
	''' kept when start_comment is False or end_comment is True, so lines lying wholly inside a
	''' block comment are dropped. Kept lines lose their trailing spaces.
	''' </summary>
	Public Sub RemComment(db As AQTDatabase, ByRef ec As EditControl)
		Dim i As Integer
		Dim o As Integer
		Dim oa() As String
		Dim line_text As String
		Dim start_comment As Boolean
		Dim end_comment As Boolean

		Try

			Dim lines() As String = ec.Lines
			If lines.Length = 0 Then Exit Sub

			' o counts the kept lines and oa is cut to that count after the loop. If no line is
			' kept, the text is cleared instead.
			ReDim oa(lines.Length)

			For i = 0 To lines.Length - 1
				line_text = lines(i)
				line_text = sql_remove_comment(db, line_text, start_comment, end_comment)
				If (Not start_comment) Or end_comment Then
					oa(o) = RTrim(line_text)
					o = o + 1
				End If
			Next i

			If o > 0 Then
				ReDim Preserve oa(o - 1)
				ec.Lines = oa
			Else
				ec.Text = ""
			End If

			ec.MoveToBeginning()

		Catch ex As Exception
			err_msg_simple("RemoveComments", ex, "")
		End Try

	End Sub

	Public Sub commentTextB_net(ByRef ec As EditControl)

		Dim selection As Utils.ITextRange = ec.Selection
		Dim topline As Integer
		Dim topcol As Integer
		Dim lastline As Integer
		Dim lastcol As Integer

		If Not selection Is Nothing Then
			topline = selection.Top.VirtualLine
			topcol = selection.Top.VirtualColumn
			lastline = selection.Bottom.VirtualLine
			lastcol = selection.Bottom.VirtualColumn
			If selection.Top.VirtualLine = selection.Bottom.VirtualLine Then
				lastcol = lastcol + 2
			End If
			ec.InsertText(topline, topcol, "/*")
			ec.InsertText(lastline, lastcol, "*/")
		Else
			ec.InsertText(ec.CurrentLine, ec.CurrentColumn, "/**/")
		End If

	End Sub

	Public Sub UncommenttextB_Net(ByRef ec As EditControl)

		Dim selection As Utils.ITextRange = ec.Selection
		Dim startstr As String
		Dim endstr As String
		Dim replacetext As String

		If Not selection Is Nothing Then
			startstr = ec.SelectedText.Substring(0, 2)
			endstr = ec.SelectedText.Substring(ec.SelectedText.Length - 2, 2)
			If startstr = "/*" And endstr = "*/" Then
				replacetext = ec.SelectedText
				replacetext = replacetext.Remove(0, 2)
				replacetext = replacetext.Remove(replacetext.Length - 2, 2)
				ec.DeleteText(ec.Selection.Top, ec.Selection.Bottom)
				ec.InsertText(ec.CurrentLine, ec.CurrentColumn, replacetext)
			End If
		Else
			Dim eclen As Integer = ec.Text.Length
			Dim eclen2 As Long = ec.ConvertVirtualPositionToOffset(ec.CurrentPosition)
			eclen2 = eclen2 - ec.CurrentLine + 1
			Dim startindex As Integer
			Dim endindex As Integer
			Dim section1 As String = ec.Text.Substring(0, CInt(eclen2))
			Dim section2 As String = ec.Text.Substring(CInt(eclen2), CInt(eclen - eclen2))

			startindex = section1.LastIndexOf("/*", section1.Length)
			endindex = section2.IndexOf("*/", 0, section2.Length)
			' Both markers must be found or the text is left unchanged.
			If Not startindex = -1 And Not endindex = -1 Then
				section1 = section1.Remove(startindex, 2)
				section2 = section2.Remove(endindex, 2)
				ec.Text = section1 & section2
			End If
		End If

	End Sub

	''' <summary>
	''' Returns in beforetext the lines above the selection plus the start of its top line, and in
	''' aftertext the rest of its bottom line plus all later lines, each line ended by CRLF. Both
	''' are empty when nothing is selected. Here lastline holds the selection's top line, lastcol
	''' its bottom line, topcol its top column and topline its bottom column.
	''' </summary>
	Public Sub GetTextBeforeAfter_Net(ByRef ec As EditControl, ByRef beforetext As String, ByRef aftertext As String)

		Dim topline As Integer
		Dim topcol As Integer
		Dim lastline As Integer
		Dim lastcol As Integer
		Dim i As Integer
		Dim sectext As New Text.StringBuilder
		Dim rhstext As New Text.StringBuilder

		aftertext = ""
		beforetext = ""

		If ec.SelectedText <> "" Then
			Dim selection As Utils.ITextRange = ec.Selection
			lastline = selection.Top.VirtualLine
			lastcol = selection.Bottom.VirtualLine
			topcol = selection.Top.VirtualColumn
			topline = selection.Bottom.VirtualColumn
			If lastline > 1 Then
				For i = 1 To lastline - 1
					sectext.Append(ec.GetLineText(i) & vbCrLf)
				Next
			End If
			If topcol > 0 Then
				If i < 1 Then i = 1
				beforetext = beforetext & Left(ec.GetLineText(i), topcol - 1)
				sectext.Append(beforetext)
			End If
			beforetext = sectext.ToString

			' The tail of the bottom line starts at index topline - 1. Example: a bottom column of
			' 4 on a 10-character line takes the 7 characters from index 3. The loop then adds
			' each later line up to ec.Lines.Length.
			If ec.GetLineText(lastcol).Length > topline - 1 Then
				rhstext.Append(ec.GetLineText(lastcol).Substring(topline - 1, ec.GetLineText(lastcol).Length - topline + 1))
				rhstext.Append(vbCrLf)
			End If
			If lastcol < ec.Lines.Length Then
				For i = lastcol + 1 To ec.Lines.Length
					rhstext.Append(ec.GetLineText(i) & vbCrLf)
				Next
			End If

			aftertext = rhstext.ToString

		End If

	End Sub

	Public Function unused_GetSQLText(ByRef sv As String, ByRef get_sql_text_partial As Boolean, Optional ByRef minlen As Short = 5, Optional ByRef maxlines As Integer = 0) As String
		Return ""
	End Function

	''' <summary>
	''' Takes the line count from the control and forwards to the overload below.
	''' </summary>
	Public Function GetSQLText_Net(ec As EditControl, ByRef get_sql_text_partial As Boolean, Optional ByRef minlen As Integer = 5, Optional ByRef maxlines As Integer = 0) As String
		Dim eclen As Integer = ec.Lines.Length
		Return GetSQLText_Net(ec, eclen, get_sql_text_partial, minlen, maxlines)
	End Function

	''' <summary>
	''' Returns the selection when it is at least minlen characters long. Otherwise it returns the
	''' whole text, or only the first maxlines lines when maxlines is above zero.
	''' get_sql_text_partial is True for a selection or a line-limited part and False for the full
	''' text. Example: a 3-character selection with minlen 5 falls back to the full text and reports
	''' False. On error the result is empty.
	''' </summary>
	Public Function GetSQLText_Net(ec As EditControl, ecLinesLength As Integer, ByRef get_sql_text_partial As Boolean, Optional ByRef minlen As Short = 5, Optional ByRef maxlines As Integer = 0) As String
		Dim get_all As Boolean

		Try
			GetSQLText_Net = ""
			If ec.SelectedText <> "" Then
				GetSQLText_Net = ec.SelectedText
				get_sql_text_partial = True
				If Len(GetSQLText_Net) < minlen Then
					get_all = True
				End If
			Else
				get_all = True
			End If
			If get_all Then
				If maxlines = 0 Then
					GetSQLText_Net = ec.Text
					get_sql_text_partial = False
				Else
					GetSQLText_Net = GetECText_Net(ec, ecLinesLength, maxlines)
					get_sql_text_partial = True
				End If
			End If
		Catch ex As Exception
			err_msg_simple("GetSQLText_Net", ex.Message, "")
			GetSQLText_Net = ""
		End Try

	End Function

	''' <summary>
	''' Joins the control's lines into tsql, putting CRLF before every line but the first so there
	''' is no trailing break. It stops after maxlines lines when maxlines is above zero. spos starts
	''' at 1 and is passed to addstring with each piece, and the result is Left(tsql, spos - 1),
	''' which leaves out the unused part of the space-filled buffer.
	''' </summary>
	Public Function GetECText_Net(ByRef ec As EditControl, ecLinesLength As Integer, Optional ByRef maxlines As Integer = 0) As String
		Dim procline_count As Integer
		Dim spos As Integer
		Dim tsql As String = Space(1000)
		Dim ln As String
		Dim start_appended As Boolean

		spos = 1
		Try
			Dim last_line As Integer
			If maxlines = 0 Then
				last_line = ecLinesLength
			Else
				last_line = minL(maxlines, ecLinesLength)
			End If
			Dim lines = ecLinesLength
			If lines > maxlines Then lines = maxlines

			procline_count = 0
			For Each ln In ec.Lines
				procline_count = procline_count + 1
				If maxlines > 0 And procline_count > maxlines Then
					Exit For
				Else
					If start_appended Then
						ln = vbCrLf & ln
					End If
					addstring(tsql, ln, spos)
				End If
				start_appended = True
			Next ln
		Catch ex As Exception
			err_msg_simple("GetECText_Net", ex.Message, "")
		End Try

		Return Left(tsql, spos - 1)

	End Function

	Public Sub findBrak_Net(ByRef ec As EditControl, ByRef stat As ToolStripStatusLabel)
		' Looks for a closing bracket matching the one the cursor is positioned before
		' If no match, positions the cursor where it was before

		If CStr(ec.GetCurrentCharacter) = "(" Or CStr(ec.GetCurrentCharacter) = ")" Then
			If CStr(ec.GetCurrentCharacter) = "(" Then
				ec.JumpToIndentBlockEnd()
				If CStr(ec.GetCurrentCharacter) <> ")" Then stat.Text = "No matching bracket found"
			ElseIf CStr(ec.GetCurrentCharacter) = ")" Then
				ec.JumpToIndentBlockStart()
				If CStr(ec.GetCurrentCharacter) <> "(" Then
					stat.Text = "No matching bracket found"
				Else
				End If
			End If
		Else
			stat.Text = "To use this function, position the cursor before a bracket"
		End If
	End Sub

	Public Sub HighlightBrackText(ByRef ec As EditControl, ByRef stat As ToolStripStatusLabel)
		' Looks for a closing bracket matching the one the cursor is positioned before and highlights the find text

		If CStr(ec.GetCurrentCharacter) = "(" Or CStr(ec.GetCurrentCharacter) = ")" Then
			Dim currline As Integer
			Dim currcol As Integer
			If CStr(ec.GetCurrentCharacter) = "(" Then
				currline = ec.CurrentLine
				currcol = ec.CurrentColumn
				ec.JumpToIndentBlockEnd()
				If CStr(ec.GetCurrentCharacter) <> ")" Then
					stat.Text = "No matching bracket found"
					Exit Sub
				End If
				' The selection runs from the opening bracket to one column past the closing one,
				' so both brackets are included. Example: ( at column 3 and ) at column 9 on the
				' same line selects columns 3 to 10.
				ec.SetSelection(currcol, currline, ec.CurrentColumn + 1, ec.CurrentLine)
			End If
			If CStr(ec.GetCurrentCharacter) = ")" Then
				currline = ec.CurrentLine
				currcol = ec.CurrentColumn
				ec.JumpToIndentBlockStart()
				If CStr(ec.GetCurrentCharacter) <> "(" Then
					stat.Text = "No matching bracket found"
					Exit Sub
				Else
					ec.SetSelection(ec.CurrentColumn, ec.CurrentLine, currcol + 1, currline)
				End If
			End If
		Else
			stat.Text = "To use this function, position the cursor before a bracket"
		End If

	End Sub

	''' <summary>
	''' Jumps to the enclosing block start and then to its end, and selects what lies between. The
	''' start column is moved one to the right so the opening bracket is left out. If both jumps
	''' land on the same place, the caret is taken as not being between brackets. The status shows
	''' the selected length, and exceptions are ignored.
	''' </summary>
	Public Sub HighlightWithinBrackets(ByRef ec As EditControl, ByRef stat As ToolStripStatusLabel)

		Try

			ec.JumpToIndentBlockStart()
			Dim startline As Integer = ec.CurrentLine
			Dim startcol As Integer = ec.CurrentColumn

			ec.JumpToIndentBlockEnd()
			Dim endline As Integer = ec.CurrentLine
			Dim endcol As Integer = ec.CurrentColumn

			If startline = endline And startcol = endcol Then
				stat.Text = "Cursor is not between brackets"
				Exit Sub
			End If

			ec.SetSelection(startcol + 1, startline, endcol, endline)

			stat.Text = Len(ec.SelectedText) & " bytes selected"

		Catch ex As Exception
		End Try

	End Sub

	Public Sub edit_format_old(db As AQTDatabase, ec As EditControl)
		On Error GoTo ErrorHandler
		Dim sv As String = ""
		Dim w As String = ""
		Dim i As Short = 0
		Dim stmts() As String
		Dim stmt_count As Short = 0
		Dim formatted_sql As String = ""
		Dim sql As String = ""
		Dim aftersql As String = ""
		Dim get_all As Boolean = False
		Dim message As String = ""

		abort = False
		sv = GetSQLText_Net(ec, get_all, 5)

		GetTextBeforeAfter_Net(ec, sql, aftersql)

		sv = Replace(sv, Chr(160), " ")

		edit_splitsql(db, sv)
		' edit_splitsql fills the shared words array from index 1, so stmts is also used from
		' index 1.
		If words_count = 0 Then Exit Sub
		stmt_count = words_count
		ReDim stmts(stmt_count)
		init_array(stmts)
		For i = 1 To stmt_count
			stmts(i) = clean_text_start(words(i))
		Next i
		For i = 1 To stmt_count
			formatted_sql = format_sql(db, stmts(i), message, False, False)

			If message = "" Then
				stmts(i) = formatted_sql
			End If
			If stmt_count > 1 Then stmts(i) = stmts(i) & ";"

			w = concat(w, stmts(i), vbCrLf)
			System.Windows.Forms.Application.DoEvents()
		Next i
		' For a single statement, a semicolon that ended the source but was lost in formatting is
		' put back. sv is the tidied text, because edit_splitsql took it by reference.
		If stmt_count = 1 And strRight(Trim(sv), 1) = ";" And
		 strRight(Trim(w), 1) <> ";" Then
			w = w & ";"
		End If

		ec.Text = sql & w & vbCrLf & aftersql.TrimEnd

		ec.MoveToBeginning()

		If message <> "" Then MsgBox(message)

		Exit Sub
ErrorHandler:
		err_msg_simple("menformat", Err.Description, "")

	End Sub

	''' <summary>
	''' Formats each statement from get_sql_text and writes the result over the selection, or over
	''' the whole text when nothing is selected. Each statement keeps the leading comments found by
	''' get_start_comments, on their own line above the formatted body. When format_sql reports a
	''' message, the original statement is kept unchanged. Statements are joined by a blank line.
	''' rewrite and showallcols go straight to format_sql.
	''' </summary>
	Public Sub edit_format(db As AQTDatabase, ec As EditControl,
					Optional ByVal rewrite As Boolean = False,
					Optional ByVal showallcols As Boolean = False)
		On Error GoTo ErrorHandler
		Dim sql_statements As Collection
		Dim sv As String = ""
		Dim message As String = ""
		Dim aftersql As String = ""
		Dim newline As String
		Dim i As Integer = 0

		abort = False

		sql_statements = get_sql_text(ec, db, True, False)
		If sql_statements.Count = 0 Then Exit Sub

		' Whether the source ended with a semicolon is judged from its last 20 characters after
		' clean_text. Example: a source ending with "FROM t;" and a line break gives True, and one
		' semicolon is appended after the loop.
		If Not ec.SelectedText = "" Then
			sv = Right(ec.SelectedText, 20)
		Else
			sv = Right(ec.Text, 20)
		End If
		Dim last_stmt_has_semi As Boolean = Right(clean_text(sv, 200).Trim, 1) = ";"

		i = 0
		Dim aqtcomm As String
		Dim comm As String
		Dim sql As String = ""
		For Each aqtcomm In sql_statements
			i = i + 1
			comm = get_start_comments(db, aqtcomm)
			sv = remove_comments(aqtcomm, False)
			sv = clean_text(sv, 0)
			sv = format_sql(db, sv, message, rewrite, showallcols)
			If message = "" Then
				If comm = "" Or sv = "" Then
					newline = comm & sv
				Else
					newline = comm & vbCrLf & sv
				End If
			Else
				newline = aqtcomm
			End If
			' Every statement but the last gets a semicolon, unless isaqtcomm is True for it.
			If i < sql_statements.Count Then
				If Not isaqtcomm(newline) Then
					newline = newline & ";"
				End If
			End If
			sql = concat(sql, newline, vbCrLf & vbCrLf)
			System.Windows.Forms.Application.DoEvents()
		Next
		If last_stmt_has_semi Then
			sql = sql & ";"
		End If

		If Not ec.SelectedText = "" Then
			ec.SelectedText = sql
		Else
			ec.Text = sql
		End If

		ec.MoveToBeginning()

		If message <> "" Then MsgBox(message)

		Exit Sub
ErrorHandler:
		err_msg_simple("menformat", Err.Description, "")

	End Sub

	''' <summary>
	''' Same flow as edit_format, but each body goes through clean_text3 instead of format_sql, and
	''' statements are joined by a single CRLF instead of a blank line. No message is collected, so
	''' every statement is rebuilt from its comments and cleaned body.
	''' </summary>
	Public Sub edit_unformat(db As AQTDatabase, ec As EditControl)

		On Error GoTo ErrorHandler
		Dim sql_statements As Collection
		Dim sv As String = ""
		Dim w As String = ""
		Dim newline As String
		Dim i As Integer = 0

		sql_statements = get_sql_text(ec, db, True, False)
		If sql_statements.Count = 0 Then Exit Sub

		If Not ec.SelectedText = "" Then
			sv = Right(ec.SelectedText, 20)
		Else
			sv = Right(ec.Text, 20)
		End If
		Dim last_stmt_has_semi As Boolean = Right(clean_text(sv, 200).Trim, 1) = ";"

		i = 0
		Dim aqtcomm As String
		Dim comm As String
		Dim sql As String = ""
		For Each aqtcomm In sql_statements
			i = i + 1
			comm = get_start_comments(db, aqtcomm)
			sv = remove_comments(aqtcomm, False)
			sv = clean_text3(sv, 0, False)
			If comm = "" Or sv = "" Then
				newline = comm & sv
			Else
				newline = comm & vbCrLf & sv
			End If

			If i < sql_statements.Count Then
				If Not isaqtcomm(newline) Then
					newline = newline & ";"
				End If
			End If
			sql = concat(sql, newline, vbCrLf)
			System.Windows.Forms.Application.DoEvents()
		Next
		If last_stmt_has_semi Then
			sql = sql & ";"
		End If

		If Not ec.SelectedText = "" Then
			ec.SelectedText = sql
		Else
			ec.Text = sql
		End If

		ec.MoveToBeginning()

		Exit Sub

ErrorHandler:
		err_msg_simple("menformat", Err.Description, "")
	End Sub

	''' <summary>
	''' Older unformat built on edit_splitsql: each piece is cleaned with clean_text3 and gets a
	''' semicolon when there are several. The editor text becomes the text before the selection, the
	''' result and the text after it. The error path jumps to ErrorHandler_exit, so the caret still
	''' moves to the start after a failure.
	''' </summary>
	Private Sub edit_unformat_old(db As AQTDatabase, ec As EditControl)
		On Error GoTo ErrorHandler
		Dim sv As String = ""
		Dim w As String = ""
		Dim i As Short = 0
		Dim sql As String = ""
		Dim aftersql As String = ""
		Dim get_all As Boolean = False

		sv = GetSQLText_Net(ec, get_all, 5)

		sv = Replace(sv, Chr(160), " ")

		GetTextBeforeAfter_Net(ec, sql, aftersql)
		edit_splitsql(db, sv)

		For i = 1 To words_count
			words(i) = clean_text3(words(i), 0, False)
			If words_count > 1 Then
				words(i) = words(i) & ";"
			End If

			w = concat(w, words(i), vbCrLf)
		Next i

		If words_count = 1 And strRight(Trim(sv), 1) = ";" And
		 strRight(Trim(w), 1) <> ";" Then
			w = w & ";"
		End If

		ec.Text = sql & w & vbCrLf & aftersql.TrimEnd

ErrorHandler_exit:
		ec.MoveToBeginning()
		Exit Sub
ErrorHandler:
		err_msg_simple("menunformat", Err.Description, "")
		GoTo ErrorHandler_exit
	End Sub

	''' <summary>
	''' Tidies sqlline in place with tidy_sql; because it is ByRef, the caller's string becomes the
	''' tidied text. It then fills the shared words array: split at semicolons when any remain,
	''' otherwise a single entry. A last piece that is empty after clean_text is dropped from the
	''' count, so if "a;b;" splits into "a", "b" and an empty piece, words_count becomes 2. Returns
	''' the reason code set by tidy_sql.
	''' </summary>
	Private Function edit_splitsql(db As AQTDatabase, ByRef sqlline As String) As Short
		Dim reason As Short

		sqlline = tidy_sql(sqlline, ";", db, reason)

		If InStr(sqlline, ";") > 0 Then
			Dim sv As String
			sv = Trim(sqlline)
			words_count = splitup_line_simple(sv, ";", 1000, words, True, False, True, False, "", False, False, False)
			If words_count > 1 Then
				If Len(Trim(clean_text(words(words_count), 200))) = 0 Then
					words_count = words_count - 1
				End If
			End If
		Else
			words_count = 1
			words(1) = sqlline
		End If


		Return reason

	End Function

	''' <summary>
	''' Wraps each line of the chosen text with wrapline and rewrites the editor. The width comes
	''' from the WrapLimit option and falls back to 60 outside 20 to 1000. The abort controls are
	''' enabled for the run and disabled again at the cancel label, which normal completion, errors
	''' and abort all reach. An abort jumps there straight from the loop, leaving the text
	''' unchanged.
	''' </summary>
	Private Sub menwrap60_Click(db As AQTDatabase, ec As EditControl, stat As ToolStripStatusLabel, comabort As Button, abortbutton As ToolStripButton)
		On Error GoTo ErrorHandler
		Dim outline As String
		Dim outlinelen As Long
		Dim lines() As String
		Dim i As Integer
		Dim w As String = ""
		Dim outpos As Long
		Dim num_sql_lines As Integer
		Dim limit As Integer
		Dim x As String = ""
		Dim bcd As String = ""
		Dim sql As String = ""
		Dim aftersql As String = ""
		Dim get_all As Boolean = False

		If Not stat Is Nothing Then
			stat.Text = "Parsing SQL - please wait"
		End If
		abort = False
		If Not (abortbutton Is Nothing) Then abortbutton.Enabled = True
		If Not comabort Is Nothing Then
			comabort.Enabled = True
		End If

		limit = opt.WrapLimit.value

		If limit < 20 Or limit > 1000 Then
			limit = 60
		End If

		sql = GetSQLText_Net(ec, get_all, 5)

		' get_all comes back True only when the selection alone is wrapped; it then keeps the text around it.
		If get_all Then GetTextBeforeAfter_Net(ec, x, aftersql)

		' The line count is the number of LF characters plus one. Refusing more than 32760 keeps
		' the CShort conversion below within range.
		outlinelen = count_char_int(sql, vbLf) + 1

		If outlinelen > 32760 Then
			MsgBox("SQL text too large for this function")
			Exit Sub
		End If

		ReDim lines(outlinelen)

		num_sql_lines = splitup_line_simple(sql, vbLf, CShort(outlinelen), lines, False, False, False, False, "", False, False, False)

		If num_sql_lines = 0 Then Exit Sub

		If Not stat Is Nothing Then
			stat.Text = "Wrapping SQL - please wait"
		End If
		w = ""
		outpos = 1

		' Each line loses a trailing CR and trailing spaces before wrapping. The wrapped result,
		' whose pieces wrapline joins with LF, gets a CRLF and is appended at outpos.
		For i = 1 To num_sql_lines
			lines(i) = remove_last_char(lines(i), vbCr)
			lines(i) = RTrim(lines(i))
			outline = wrapline(db, lines(i), limit) & vbCrLf
			addstring(w, outline, outpos)
			If abort Then GoTo cancel
			DoEvents()
		Next i

		' outpos - 1 is the number of characters written, so Left cuts w to the filled part.
		If outpos > 1 Then
			w = Left(w, outpos - 1)
		Else
			w = ""
		End If

		' x is only filled when get_all is True, so in a full-text wrap x and aftersql stay empty
		' and the result replaces everything.
		ec.Text = x & w & aftersql

		ec.MoveToBeginning()

done_wrap:
		If Not stat Is Nothing Then
			If bcd <> "" Then
				stat.Text = bcd
			Else
				stat.Text = "SQL Wrapped"
			End If
		End If

cancel:
		If Not (abortbutton Is Nothing) Then abortbutton.Enabled = False

		If Not comabort Is Nothing Then
			comabort.Enabled = False
		End If

		Exit Sub

ErrorHandler:
		err_msg_simple("menwrap60", Err, "")
		GoTo done_wrap

	End Sub

	''' <summary>
	''' Breaks a line into pieces no longer than wraplimit, at the last space or comma within the
	''' limit that lies outside single quotes, double quotes and the DBMS bracket characters. The
	''' break character stays at the end of the first piece, and quote state is worked out again for
	''' each remaining piece. If a line starts with --, every later piece lacking -- gets it too.
	''' With no break point in range, the rest is output whole even though it is longer than the
	''' limit.
	''' </summary>
	Public Function wrapline(db As AQTDatabase, ByVal inline As String, ByVal wraplimit As Integer) As String
		On Error GoTo ErrorHandler

		Dim finished As Boolean
		Dim testpos As Long
		Dim tstr As String
		Dim pr As Boolean
		Dim s_quote As Boolean
		Dim left_bracket As Boolean
		Dim c As Integer
		Dim first_two_chars As String
		Dim out_line As String
		Dim iscomm As Boolean

		first_two_chars = "--"
		finished = False
		wrapline = ""

		iscomm = Left(inline, 2) = first_two_chars
		Do While Not finished
			If Len(inline) <= wraplimit Then
				If iscomm Then
					If Left(inline, 2) <> first_two_chars Then
						inline = first_two_chars & inline
					End If
				End If
				wrapline = wrapline & inline & vbLf
				finished = True
			Else
				pr = False
				s_quote = False
				left_bracket = False
				testpos = 0
				' Example: limit 10 and "SELECT a, b FROM t". The spaces at 7 and 10 and the comma
				' at 9 are candidates, so testpos is 10. The result is "SELECT a, " then LF then
				' "b FROM t", which fits in 10 and ends the loop.
				For c = 1 To wraplimit
					tstr = Mid(inline, c, 1)
					Select Case tstr
						Case "'"
							pr = Not pr
						Case """"
							s_quote = Not s_quote
						Case " ", ","
							If Not pr And Not s_quote And Not left_bracket Then
								testpos = c
							End If
						Case db.dbms_char_left
							left_bracket = Not left_bracket Or db.dbms_char_left <> db.dbms_char_right ' a quote that closes itself (`) toggles
						Case db.dbms_char_right
							left_bracket = False
					End Select
				Next c

				If testpos = 0 Then
					out_line = inline
					finished = True
				Else
					out_line = Left(inline, testpos)
					inline = Mid(inline, testpos + 1)
				End If

				If iscomm Then
					If Left(out_line, 2) <> first_two_chars Then
						out_line = first_two_chars & out_line
					End If
				End If

				wrapline = wrapline & out_line & vbLf
			End If
		Loop

		' Pieces are joined with LF, and the trailing LF added after the last piece is removed.
		Return remove_last_char(wrapline, vbLf)

ErrorHandler:
		err_msg_simple("wrapline", Err, "")
		Return wrapline

	End Function

	''' <summary>
	''' Across the whole text, Chr(160) becomes a space, Chr(145) and Chr(146) become apostrophes,
	''' Chr(147) and Chr(148) become double quotes, and the pair "¬_" becomes an underscore. The
	''' whole text is then written back.
	''' </summary>
	Public Sub edit_repl_invalid(ec As EditControl)
		Try
			Dim sv As String = ec.Text
			Dim o As String
			o = Replace(sv, Chr(160), " ")
			o = Replace(o, Chr(145), "'")
			o = Replace(o, Chr(146), "'")
			o = Replace(o, Chr(147), """")
			o = Replace(o, Chr(148), """")
			o = Replace(o, "¬_", "_")
			ec.Text = o
		Catch ex As Exception
			err_msg_simple("edit_repl_invalid", ex.Message, "")
		End Try

	End Sub

	Private Sub edit_copy_rtf(ec As EditControl, ByRef stat As ToolStripStatusLabel)
		' copies selected text to clipboard in RTF format

		Dim ec_text As String

		Try
			If ec.SelectedText <> "" Then
				ec_text = ec.SelectedText
				' GetTextAsRTF is given the lower of Start and End first, whichever way the
				' selection was made. The status reports the plain text length, not the RTF
				' length.
				If ec.Selection.Start < ec.Selection.End Then
					Clipboard.SetText(ec.GetTextAsRTF(ec.Selection.Start, ec.Selection.End), TextDataFormat.Rtf)
				Else
					Clipboard.SetText(ec.GetTextAsRTF(ec.Selection.End, ec.Selection.Start), TextDataFormat.Rtf)
				End If
			Else
				ec_text = ec.Text
				Clipboard.SetText(ec.GetTextAsRTF(), TextDataFormat.Rtf)
			End If
			stat.Text = format_word("byte", Len(ec_text), False) & " copied"
		Catch ex As Exception
			err_msg_simple("edit_copy_rtf", ex.Message, "")
		End Try

	End Sub

	''' <summary>
	''' Gives every format in the control's language config a new font built from the control's own
	''' font name, size and style, so all syntax classes draw in the same face.
	''' </summary>
	Public Sub Edit_Align_Text(ByRef ec As EditControl)

		Try
			Dim cl As Syncfusion.Windows.Forms.Edit.Implementation.Config.ConfigLanguage
			cl = ec.Language
			Dim f As Syncfusion.Windows.Forms.Edit.Implementation.Formatting.Format
			Dim intX As Integer

			For intX = 0 To cl.Count - 1
				f = cl.Item(intX)
				f.Font = New Drawing.Font(ec.Font.Name, ec.Font.Size, ec.Font.Style)
			Next
		Catch ex As Exception
			err_msg_simple("ModEdit > Edit_Align_Text", ex.Message, "")
		End Try

	End Sub

	''' <summary>
	''' Shows the caret line and column, the selected length when there is a selection, and, with
	''' show_hex_value, the character at column col of the current line in decimal and hex. Str puts
	''' a leading space before positive numbers, giving "line  3 col  7". Mid is 1-based, so col is
	''' used as a 1-based index. Any exception leaves the status as already written.
	''' </summary>
	Public Sub CursorPositionChanged(ec As EditControl, ByRef stat As ToolStripStatusLabel, show_hex_value As Boolean)
		Try
			Dim line As Integer = ec.CurrentPosition.Y
			Dim col As Integer = ec.CurrentPosition.X
			Dim linetext As String = ec.CurrentLineText
			stat.Text = "line " & Str(line) & " col " & Str(col)
			If ec.SelectedText.Length > 0 Then
				stat.Text = stat.Text & " (" & format_word("byte", ec.SelectedText.Length, False) & " selected)"
			End If

			If show_hex_value Then
				Dim chv As String = Mid(linetext, col, 1)
				Dim hv As Integer = AscW(chv)
				If Not chv = "" Then
					stat.Text = stat.Text & " ascii=" & hv & " (" & Hex(hv) & ")"
				End If
			End If

		Catch ex As Exception
		End Try

	End Sub

	''' <summary>
	''' Collects statements into a Collection by calling get_next_sql_stmt_Net until it reports done
	''' with no pending line text. The delimiter comes from opt.semidelim for this database, and
	''' empty statements are skipped. Without get_all, the function returns once Count plus runnable
	''' statements minus statements counted while done_starting is True goes above one. Example: if
	''' done_starting is True for every statement, the early return comes when two of them pass
	''' isaqtcomm_runable.
	''' </summary>
	Public Function get_sql_text(ec As EditControl, db As AQTDatabase, ByRef get_all As Boolean, ByRef remove_comments As Boolean) As Collection

		On Error GoTo ErrorHandler

		get_sql_text = New Collection
		Dim sql_stmt_copy_count As Short = 0
		Dim line_text As String = ""
		Dim done_starting As Boolean = False
		Dim from_pos As Integer = 0
		Dim starting_col As Integer = 0
		Dim starting_line As Integer = 0
		Dim ending_line As Integer = 0
		Dim ending_col As Integer = 0
		Dim sql_stmt As String = ""
		Dim done As Boolean = False
		Dim cline As Integer = 1
		Dim hold_lexem_pos As Integer = 0
		Dim get_entire_text As Boolean = False
		Dim num_sql_statements As Short = 0
		Dim semi As String
		Dim ec_lines As Integer = 0

		semi = opt.semidelim(db)

		abort = False

		' if text selected, check if more than 6 bytes selected and on same line 
		' otherwise treat as nothing selected

		If Not ec.SelectedText = "" Then
			ec_get_selected_rowcol(ec, starting_line, ending_line, starting_col, ending_col)
			' Example: a selection from column 3 to column 7 on one line has a difference of 4, so
			' the whole text is scanned instead.
			If starting_line = ending_line And ending_col - starting_col < 6 Then
				get_entire_text = True
			End If
		Else
			get_entire_text = True
		End If

		ec_lines = ec.Lines.Length
		If get_entire_text Then
			starting_line = 1
			ending_line = ec_lines
			starting_col = 1
			ending_col = 0
		End If

		' from_pos starts at the line before starting_line. It is handed to every call together
		' with line_text, hold_lexem_pos, done and the LF-split text in test_array.
		from_pos = starting_line - 1
		Dim test_array As New Collection
		test_array = splitup_line_coll(ec.Text, vbLf, False, False, False, "", False, False, False, False, False)
		Do While Not (done And Len(line_text) = 0)
			sql_stmt = get_next_sql_stmt_Net(db, "", semi, cline, remove_comments, done, ec, ec_lines, line_text, from_pos, hold_lexem_pos, starting_line, starting_col, ending_line, ending_col, done_starting, test_array, Nothing)

			sql_stmt = Trim(sql_stmt)
			If Len(sql_stmt) > 0 Then
				get_sql_text.Add(sql_stmt)
				If done_starting Then
					sql_stmt_copy_count = sql_stmt_copy_count + 1
					If isaqtcomm_runable(sql_stmt) Then
						num_sql_statements = num_sql_statements + 1
					End If
				End If
				If get_sql_text.Count + num_sql_statements - sql_stmt_copy_count > 1 And Not get_all Then
					Exit Function
				End If
			End If
		Loop

		Exit Function

ErrorHandler:
		err_msg_simple("get_sql_text", Err.Description, "")

	End Function

	''' <summary>
	''' Prepares an edit control for SQL or, with xmlmode, for XML. It applies the built-in
	''' language, adds INNER as a keyword and adds Column and Table formats built from the Text
	''' format. It then sets fonts and colours through init_ec_FontColours and editor behaviour from
	''' the options. err_stage records how far setup got, so the error message names the failing
	''' step.
	''' </summary>
	Public Sub init_ec(ByRef ec As EditControl, Optional ByRef simplestyle As Boolean = True, Optional db As AQTDatabase = Nothing, Optional xmlmode As Boolean = False)

		Dim sqlline As Syncfusion.Windows.Forms.Edit.Interfaces.ISnippetFormat
		Dim printsqlline As Syncfusion.Windows.Forms.Edit.Interfaces.ISnippetFormat
		Dim sqltext As Syncfusion.Windows.Forms.Edit.Interfaces.ISnippetFormat
		Dim count As Integer
		Dim tstops As Collection
		Dim s As String
		Dim err_stage As Short

		Try
			err_stage = 0

			If xmlmode Then
				ec.ApplyConfiguration(Syncfusion.Windows.Forms.Edit.Enums.KnownLanguages.XML)
			Else
				ec.ApplyConfiguration(Syncfusion.Windows.Forms.Edit.Enums.KnownLanguages.SQL)
			End If

			err_stage = 1
			ec.Language.Lexems.Add(New Syncfusion.Windows.Forms.Edit.Implementation.Config.ConfigLexem("INNER", "", Syncfusion.Windows.Forms.Edit.Enums.FormatType.Keyword, False))

			sqltext = ec.Language(SQL_SYNTAX_TEXT)
			sqlline = ec.Language(SQL_SYNTAX_COLUMN)
			sqlline = ec.Language.Add(SQL_SYNTAX_COLUMN, sqltext)
			printsqlline = ec.Language(SQL_SYNTAX_TABLE)
			printsqlline = ec.Language.Add(SQL_SYNTAX_TABLE, sqltext)

			err_stage = 2
			init_ec_FontColours(ec, sql_fontname, sql_fontsize, sql_fontbold, db)

			err_stage = 3
			With ec
				.WordWrap = True
				.UseTabs = Not opt.SQL_UseTabs.value
				err_stage = 4
				' A tab size of 0 in the options is raised to 1.
				If opt.SQL_TabSize(db) = 0 Then
					.TabSize = 1
				Else
					.TabSize = opt.SQL_TabSize(db)
				End If
				.AutoIndentMode = opt.SQL_AutoIndent(db)
				err_stage = 5
				If optsql_linenumbers And Not simplestyle Then
					ec.ShowLineNumbers = True
				Else
					ec.ShowLineNumbers = False
				End If

				.ShowVerticalSplitters = False
				.ShowHorizontalSplitters = False
				.SaveOnClose = False
				.MarkLineWrapping = False
				.MarkWrappedLines = False
				.MarkChangedLines = False
				.ContextMenuEnabled = False
				.StatusBarSettings.StatusPanel.Visible = True
				.RenderRightToLeft = False
				.EnableRTL = False
			End With


			modunicode.ec_set_currentlinecolor(ec, Nothing)

			count = 0
			err_stage = 6
			s = opt.SQL_TabStops.value
			' Tab stops come from the comma-separated SQL_TabStops option and are used only when
			' SQL_UseTabs is off. Only the first five entries are looked at. A non-numeric entry
			' leaves its slot unchanged but still takes a position, so "4,x,12" sets slots 0 and
			' 2.
			If s <> "" And Not opt.SQL_UseTabs.value Then
				ec.UseTabStops = True
				tstops = splitup_line_coll(s, ",", True, False, False, "", False, False, False, False, False)
				err_stage = 7
				For Each tstop As String In tstops
					If IsNumeric(tstop) Then
						ec.TabStopsArray(count) = tstop
					End If
					count = count + 1
					If count >= 5 Then
						Exit For
					End If
				Next
			Else
				ec.UseTabStops = False
			End If

		Catch ex As Exception
			err_msg_simple("init_ec: ", ex.Message, err_stage.ToString)
		End Try

	End Sub

End Module
