''' <summary>
''' A table's box on the query builder's joins plane (dbagui.pictgui): its columns, each a check
''' box (the column is in the select list) and a label (QTabCol.txtbox, where join lines end).
''' Dragging from a column's label to a column of another box joins the two tables; closing the
''' box takes the table out of the query.
''' </summary>
Partial Friend Class dbaguitab

    Public db As AQTDatabase
    Public QB As aqtQB
    Public DoNotClearQTab As Boolean   ' closing only takes the box off the screen
    Private f As dbagui
    Private tab As QTab
    Private loading As Boolean
    Private Const ROWH As Integer = 18

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub set_tabname(ByVal formatted_name As String, ByVal tabname_quoted As String, ByVal correl As String, ByVal show_correl_first As Boolean)
        If correl = "" Then
            Text = formatted_name
        ElseIf show_correl_first Then
            Text = correl & " " & formatted_name
        Else
            Text = formatted_name & " " & correl
        End If
    End Sub

    Public Sub set_info(ByVal fgui As dbagui, ByVal qt As QTab)
        f = fgui
        tab = qt
    End Sub

    Public Sub loadform()
        loadtxt(True)
    End Sub

    '--The column rows: made again (rebuild), or only their state brought up to date (in the
    '--select list, key columns in bold).
    Public Sub loadtxt(ByVal rebuild As Boolean)
        If tab Is Nothing Then Exit Sub
        loading = True
        Panel2.SuspendLayout()
        If rebuild Then
            Panel2.Controls.Clear()
            Dim y As Integer = 0
            For Each tc As QTabCol In tab.Cols
                Dim chk As New CheckBox
                chk.Location = New Point(2, y)
                chk.Size = New Size(16, ROWH)
                chk.Tag = tc
                AddHandler chk.CheckedChanged, AddressOf col_CheckedChanged
                Dim lbl As New Label
                lbl.Location = New Point(20, y)
                lbl.Height = ROWH
                lbl.AutoEllipsis = True
                lbl.TextAlign = ContentAlignment.MiddleLeft
                lbl.Tag = tc
                AddHandler lbl.MouseDown, AddressOf col_MouseDown
                AddHandler lbl.MouseUp, AddressOf col_MouseUp
                AddHandler lbl.MouseMove, AddressOf col_MouseMove
                AddHandler lbl.DoubleClick, AddressOf col_DoubleClick
                tc.txtbox = lbl
                Panel2.Controls.Add(chk)
                Panel2.Controls.Add(lbl)
                y += ROWH
            Next
            Panel2.Height = Math.Max(y, 1)
            fit_width()
        End If
        For Each c As Control In Panel2.Controls
            Dim tc As QTabCol = CType(c.Tag, QTabCol)
            If TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = tc.insql
            Else
                c.Text = tc.Colname
                c.Font = New Font(Panel1.Font, IIf(tc.pkcol, FontStyle.Bold, FontStyle.Regular))
            End If
        Next
        Panel2.ResumeLayout()
        loading = False
    End Sub

    '--The column labels as wide as the box.
    Private Sub fit_width()
        For Each c As Control In Panel2.Controls
            If TypeOf c Is Label Then c.Width = Math.Max(Panel1.ClientSize.Width - 20, 40)
        Next
        Panel2.Width = Math.Max(Panel1.ClientSize.Width, 60)
    End Sub

    Private Sub col_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If loading Or f Is Nothing Then Exit Sub
        Dim chk As CheckBox = CType(sender, CheckBox)
        Dim tc As QTabCol = CType(chk.Tag, QTabCol)
        If chk.Checked And Not tc.insql Then
            f.set_col_include(tc)
            f.build_colgrid()
            f.set_tabcols_sel()
        ElseIf Not chk.Checked And tc.insql Then
            f.set_col_exclude(tc)
            f.set_tabcols_sel()
        End If
    End Sub

    Private Sub col_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        For Each c As Control In Panel2.Controls
            If TypeOf c Is CheckBox AndAlso c.Tag Is CType(sender, Label).Tag Then CType(c, CheckBox).Checked = Not CType(c, CheckBox).Checked
        Next
    End Sub

    Private Sub col_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If f Is Nothing Or e.Button <> MouseButtons.None Then Exit Sub
        f.do_showhelper(tab, CType(CType(sender, Label).Tag, QTabCol))
    End Sub

    '--A join starts at a column's label...
    Private Sub col_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        select_tab()
        If f Is Nothing Or e.Button <> MouseButtons.Left Then Exit Sub
        Dim lbl As Label = CType(sender, Label)
        f.sql_startjoin = CType(lbl.Tag, QTabCol)
        f.sql_startjoin_txtbox = lbl
        f.sql_startjoin_form = Me
        lbl.BackColor = SystemColors.Highlight
        lbl.ForeColor = SystemColors.HighlightText
        Cursor = Cursors.Hand
    End Sub

    '--...and ends where the mouse is let go: on a column of another table's box.
    Private Sub col_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        If f Is Nothing OrElse f.sql_startjoin_form IsNot Me Then Exit Sub
        Dim tc1 As QTabCol = f.sql_startjoin
        Dim lbl1 As Label = f.sql_startjoin_txtbox
        f.sql_startjoin = Nothing
        f.sql_startjoin_txtbox = Nothing
        f.sql_startjoin_form = Nothing
        lbl1.ResetBackColor()
        lbl1.ResetForeColor()
        Cursor = Cursors.Default
        Dim tc2 As QTabCol = col_at(Control.MousePosition)
        If tc1 Is Nothing Or tc2 Is Nothing Then Exit Sub
        Dim tj As New QTabJoin
        tj.join_source = "def"
        tj.add_col(tc1.Colname, tc2.Colname)
        f.sql_addjoin(tj, tc1.Tab, tc2.Tab)
        f.gensql(db)
        f.do_repaint()
    End Sub

    '--The column whose label in another table's box is at the screen point.
    Private Function col_at(ByVal pt As Point) As QTabCol
        For Each qt As QTab In QB.QTabs
            If qt Is tab Or qt.guitab Is Nothing Then Continue For
            For Each tc As QTabCol In qt.Cols
                If tc.txtbox Is Nothing OrElse Not tc.txtbox.Visible Then Continue For
                If tc.txtbox.RectangleToScreen(tc.txtbox.ClientRectangle).Contains(pt) Then Return tc
            Next
        Next
        Return Nothing
    End Function

    Private Sub select_tab()
        If f Is Nothing Then Exit Sub
        f.dbagui_seltab = tab
        BringToFront()
    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseDown, Panel2.MouseDown
        select_tab()
    End Sub

    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Panel1.MouseEnter
        If f IsNot Nothing Then f.SetToolTip(Me)
    End Sub

    '--The join lines follow the box and its scrolled columns.
    Private Sub Panel1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles Panel1.Scroll
        If f IsNot Nothing Then f.do_repaint()
    End Sub

    Private Sub dbaguitab_Move(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Move, Me.Resize
        fit_width()
        If f Is Nothing Or gui_setting_up Then Exit Sub
        f.SetCanvasSize()
        f.do_repaint()
    End Sub

    Private Sub menselall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menselall.Click
        f.colselall(db, tab)
        loadtxt(False)
    End Sub

    Private Sub menselnone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menselnone.Click
        f.sql_colselnone(tab)
        loadtxt(False)
    End Sub

    Private Sub menremove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menremove.Click
        Close()
    End Sub

    '--Closed by the user, the box takes its table out of the query; closed by the builder (a
    '--table it already took out, its tables cleared, the window closing) it only goes.
    Private Sub dbaguitab_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If tab Is Nothing Then Exit Sub
        If tab.guitab Is Me Then tab.guitab = Nothing
        For Each tc As QTabCol In tab.Cols
            If tc.txtbox IsNot Nothing AndAlso tc.txtbox.Parent Is Panel2 Then tc.txtbox = Nothing
        Next
        If f Is Nothing Or DoNotClearQTab Or sql_gui_closing Then Exit Sub
        If f.sql_startjoin_form Is Me Then f.sql_startjoin_form = Nothing
        Dim inquery As Boolean = False
        For Each qt As QTab In QB.QTabs
            If qt Is tab Then inquery = True
        Next
        If Not inquery Then Exit Sub
        f.sql_delete_table(tab)
        f.gensql(db)
        f.do_repaint()
    End Sub
End Class
