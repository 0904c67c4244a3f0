' Lets the user choose, edit and save an Xceed grid stylesheet while previewing it on a small
' sample grid. Choosing an entry in the style list, or opening a file, loads a StyleSheet into the
' shared field ss, applies it to the preview grid xg, and copies its fonts, colours and gradients
' into swatch text boxes through load_stylesheet_info. Each colour button or checkbox changes a
' swatch and then calls set_stylesheet_info, which rebuilds ss from every swatch and reapplies it.
' The loading_info flag stops the change events raised while swatches are being filled from
' writing partly loaded values back into ss. Save writes ss to the path held in filename, and Save
' As asks for a new path.
Option Strict Off
Option Explicit On
Imports Xceed.Grid
Imports Xceed.UI
Imports System.Drawing
Imports Xceed.Utils
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Convert
Imports Xceed.Grid.Reporting
Imports Xceed.Grid.Collections


Friend Class dbastyle
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Text of the selected list entry. It is used both to load the stylesheet and to work out
    ''' filename.
    ''' </summary>
    Dim stylesheetname As String
    ''' <summary>
    ''' The stylesheet being edited, shared by every handler. A new selection or an opened file
    ''' replaces it, and set_stylesheet_info changes it in place.
    ''' </summary>
    Public ss As StyleSheet
    ''' <summary>
    ''' Path used by comsave. It is set from list entries that start with "&lt;" or from the open
    ''' dialog, and it is cleared for any other entry.
    ''' </summary>
    Dim filename As String
    ''' <summary>
    ''' List text to select when the form opens. When it is empty, the first entry is selected
    ''' instead.
    ''' </summary>
    Public init_style As String
    ''' <summary>
    ''' True while load_stylesheet_info is writing values into controls, so that set_stylesheet_info
    ''' ignores the CheckedChanged events those writes raise.
    ''' </summary>
    Dim loading_info As Boolean

    Private Sub comcan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The sample grid is built before the style list is filled, because selecting an entry below
    ''' can raise cmbstyle_SelectedIndexChanged, which applies the stylesheet to xg.
    ''' </summary>
    Private Sub dbastyle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        set_backcolor(Me, Nothing)
        load_sample_grid()
        load_styles(Me.cmbstyle, Nothing)
        If init_style <> "" Then
            Me.cmbstyle.Text = init_style
        Else
            Me.cmbstyle.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected stylesheet, shows it on the preview grid and in the swatches, then
    ''' decides whether the entry maps to a file that comsave may overwrite.
    ''' </summary>
    Private Sub cmbstyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbstyle.SelectedIndexChanged
        On Error GoTo err
        stylesheetname = Me.cmbstyle.SelectedItem
        ss = New Xceed.Grid.StyleSheet
        ' The instance created on the line above is replaced by this result. A Nothing result is
        ' reported and leaves the preview and the swatches as they were.
        ss = GridStyleSheet(stylesheetname, "simple")
        If ss Is Nothing Then
            MsgBox("This file is not a valid stylesheet.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        xg.ApplyStyleSheet(ss)
        load_stylesheet_info(ss)
        ' Entries beginning with "<" are treated as file entries, so saving is enabled and Label11
        ' is hidden for them.
        Dim inbuilt As Boolean = (strLeft(stylesheetname, 1) = "<")
        Me.Label11.Visible = Not (inbuilt)
        comsave.Enabled = inbuilt
        If inbuilt Then
            filename = Mid(stylesheetname, 7)
            If InStr(filename, "\") = 0 Then
                filename = opt.defdir.value & "\" & filename
            End If
        Else
            filename = ""
        End If
        Exit Sub
err:    err_msg_simple("cmbstyle", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Sets up three read-only columns and adds five identical rows, so that the row colours,
    ''' header and row selector of a stylesheet can all be seen.
    ''' </summary>
    Private Sub load_sample_grid()
        Dim i As Short
        grid_setup_xg(Me.xg, True, True, "simple")
        grid_setcols_xg(Me.xg, "Col1,Col2,Col3", "", False, "", "", "", True, "", False, "")
        xg.ReadOnly = True
        With xg
            .ReadOnly = True
            .RowSelectorPane.Visible = True
        End With
        gbr.Visible = True
        cmr.Visible = True

        ' Add a few rows to the grid.
        For i = 1 To 5
            xgaddrow("Col1", "Col2", "Col3")
        Next i

    End Sub

    ''' <summary>
    ''' Copies a stylesheet into the form's controls. Colours are held as the BackColor or ForeColor
    ''' of text boxes, and these are later read back by set_stylesheet_info.
    ''' </summary>
    Sub load_stylesheet_info(ByVal stylesheet As Xceed.Grid.StyleSheet)
        Dim gmap As GradientMap

        Try
            loading_info = True
            ss = stylesheet
            If (ss.Grid.Font Is Nothing = False) Then
                txtfont.Text = ss.Grid.Font.Name
                txtfonts.Text = ss.Grid.Font.Size.ToString

            Else
                txtfont.Text = ""
                txtfonts.Text = ""
            End If

            If ss.DataRows.Count > 0 Then
                ' Assigning some colours to a TextBox BackColor, such as a transparent one,
                ' throws. The empty Catch keeps the previous swatch colour in that case.
                Try
                    txtcolor1.BackColor = ss.DataRows(0).BackColor
                Catch ex As Exception
                End Try
                Me.txtcolor1.ForeColor = ss.DataRows(0).ForeColor
            End If
            ' Two or more data row styles are shown as the two-colour option. set_stylesheet_info
            ' writes back one or two styles depending on this box.
            Me.chktwo.Checked = (ss.DataRows.Count > 1)

            If ss.DataRows.Count > 1 Then
                Try
                    Me.txtcolor2.BackColor = ss.DataRows(1).BackColor
                Catch ex As Exception
                End Try
                Me.txtcolor2.ForeColor = ss.DataRows(1).ForeColor
            End If

            Me.txtheadb.ForeColor = ss.ColumnManagerRow.ForeColor
            gmap = ss.ColumnManagerRow.GradientMap
            Try
                Me.txtheadb.BackColor = ss.ColumnManagerRow.BackColor
            Catch ex As Exception
            End Try
            ' txthead is a second display of the header background colour and always mirrors
            ' txtheadb.
            Me.txthead.BackColor = txtheadb.BackColor
            Me.chkgradh.Checked = False
            If (ss.ColumnManagerRow.Font Is Nothing = False) Then
                Me.chkhead.Checked = (ss.ColumnManagerRow.Font.Bold)
            Else
                Me.chkhead.Checked = False
            End If
            ' A gradient is recognised only when it has at least two stops. Stops 0 and 1 fill the
            ' two swatches, and any further stops are not shown.
            If gmap IsNot Nothing Then

                If gmap.GradientStops.Count > 1 Then
                    Me.chkgradh.Checked = True
                    Me.txtheadb.BackColor = gmap.GradientStops(0).Color
                    Me.txtheadg.BackColor = gmap.GradientStops(1).Color
                    Me.txthead.BackColor = txtheadb.BackColor
                    Me.chkhv.Checked = (gmap.GradientMode = GradientMode.Vertical)
                End If
            End If
            ' A transparent line colour cannot be shown in a text box, so it is displayed as
            ' white. Saving afterwards therefore writes white grid lines.
            If Me.ss.Grid.GridLineColor.Name = "Transparent" Then
                Me.txtline.BackColor = Color.White
            Else
                Me.txtline.BackColor = ss.Grid.GridLineColor
            End If
            Me.txtback.BackColor = ss.Grid.BackColor
            gmap = ss.Grid.GradientMap
            chkgradb.Checked = False
            Me.txtback.BackColor = ss.Grid.BackColor
            If gmap IsNot Nothing Then

                If gmap.GradientStops.Count > 1 Then
                    Me.chkgradb.Checked = True
                    Me.txtback.BackColor = gmap.GradientStops(0).Color
                    Me.txtback2.BackColor = gmap.GradientStops(1).Color
                    Me.chkbv.Checked = (gmap.GradientMode = GradientMode.Vertical)
                End If
            End If


            Me.txtrowsel.BackColor = Me.ss.RowSelectorPane.BackColor
            gmap = ss.RowSelectorPane.GradientMap
            If gmap IsNot Nothing Then

                If gmap.GradientStops.Count > 1 Then
                    Me.txtrowsel.BackColor = gmap.GradientStops(0).Color
                    Me.txtrowsel2.BackColor = gmap.GradientStops(1).Color
                    ' The row selector gradient box is ticked only when the two stops differ by
                    ' colour name. For example, two White stops leave it unticked.
                    Me.chkgrdr.Checked = (gmap.GradientStops(0).Color.Name <> gmap.GradientStops(1).Color.Name)
                    Me.chkrv.Checked = (gmap.GradientMode = GradientMode.Vertical)
                End If
            End If

            Try
                txtgb.BackColor = Me.ss.GroupManagerRow.BackColor
            Catch ex As Exception
            End Try
            Me.txtgb.ForeColor = ss.GroupManagerRow.ForeColor
            Try
                txtib.BackColor = ss.InsertionRow.BackColor
            Catch ex As Exception
            End Try
            Me.txtib.ForeColor = ss.InsertionRow.ForeColor
            loading_info = False
        Catch ex As Exception
            err_msg_simple("load_stylesheet_info", ex.Message, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds ss from every swatch and checkbox, then reapplies it to the preview. Any error,
    ''' such as a non-numeric font size, is passed to err_msg_simple.
    ''' </summary>
    Private Sub set_stylesheet_info()
        Dim gmap As GradientMap
        Dim gblack, gwhite As GradientStop
        On Error GoTo err
        ' Skips the rebuild while load_stylesheet_info is filling controls, because the swatches
        ' are only partly loaded at that point.
        If loading_info Then Exit Sub
        If (txtfont.Text = "") = False Then
            ' The size text is converted to Single. The header font takes the same face and is
            ' bold when chkhead is ticked.
            ss.Grid.Font = New System.Drawing.Font(txtfont.Text, CType(txtfonts.Text, Single))
            ss.ColumnManagerRow.Font = New Font(ss.Grid.Font, CType(IIf(Me.chkhead.Checked, FontStyle.Bold, FontStyle.Regular), FontStyle))
        End If
        ' The data row styles are rebuilt from scratch, with one style always and a second one
        ' only when chktwo is ticked.
        ss.DataRows.Clear()
        ss.DataRows.Add(New Xceed.Grid.VisualGridElementStyle)
        ss.DataRows(0).BackColor = txtcolor1.BackColor
        ss.DataRows(0).ForeColor = txtcolor1.ForeColor
        If chktwo.Checked Then
            ss.DataRows.Add(New Xceed.Grid.VisualGridElementStyle)
            ss.DataRows(1).BackColor = txtcolor2.BackColor
            ss.DataRows(1).ForeColor = txtcolor2.ForeColor
        End If


        ' Set color and gradient mode for the grid header

        ss.ColumnManagerRow.ForeColor = txtheadb.ForeColor
        ' A header gradient is made of two stops, at offset 0 (txtheadb) and offset 1 (txtheadg),
        ' with the direction set by chkhv.
        If Me.chkgradh.Checked Then
            gmap = New GradientMap()
            gblack = New GradientStop()
            gwhite = New GradientStop()
            gblack.Color = txtheadb.BackColor
            gwhite.Color = txtheadg.BackColor
            gblack.Offset = 0
            gwhite.Offset = 1

            If chkhv.Checked Then
                gmap.GradientMode = GradientMode.Vertical
            Else
                gmap.GradientMode = GradientMode.Horizontal
            End If

            ' Add the color points to the gradient map
            gmap.GradientStops.Add(gblack)
            gmap.GradientStops.Add(gwhite)

            ' Apply the gradient map to the column headers
            ss.ColumnManagerRow.GradientMap = gmap
        Else

            ' When the gradient is turned off, the stops of any existing map are cleared and a
            ' plain background colour is set instead.
            If ss.ColumnManagerRow.GradientMap IsNot Nothing Then
                ss.ColumnManagerRow.GradientMap.GradientStops.Clear()
            End If
            ss.ColumnManagerRow.BackColor = txtheadb.BackColor
        End If
        ss.ColumnManagerRow.OverrideUIStyle = True


        ss.Grid.GridLineColor = txtline.BackColor

        ' The grid background follows the same two-stop gradient pattern, using txtback and
        ' txtback2 with the direction set by chkbv.
        If Me.chkgradb.Checked Then
            gmap = New GradientMap()
            gblack = New GradientStop()
            gwhite = New GradientStop()
            gblack.Color = txtback.BackColor
            gwhite.Color = txtback2.BackColor
            gblack.Offset = 0
            gwhite.Offset = 1

            If Me.chkbv.Checked Then
                gmap.GradientMode = GradientMode.Vertical
            Else
                gmap.GradientMode = GradientMode.Horizontal
            End If

            ' Add the color points to the gradient map
            gmap.GradientStops.Add(gblack)
            gmap.GradientStops.Add(gwhite)

            ss.Grid.GradientMap = gmap
        Else
            If ss.Grid.GradientMap IsNot Nothing Then
                ss.Grid.GradientMap.GradientStops.Clear()
            End If
            ss.Grid.BackColor = txtback.BackColor

        End If

        ss.GroupManagerRow.BackColor = txtgb.BackColor
        ss.GroupManagerRow.ForeColor = txtgb.ForeColor

        ' Set color for the insertion (newrow) row
        ss.InsertionRow.BackColor = txtib.BackColor
        ss.InsertionRow.ForeColor = txtib.ForeColor


        ' The row selector pane follows the same gradient pattern, using txtrowsel and txtrowsel2
        ' with the direction set by chkrv.
        If Me.chkgrdr.Checked Then
            gmap = New GradientMap()
            gblack = New GradientStop()
            gwhite = New GradientStop()
            gblack.Color = txtrowsel.BackColor
            gwhite.Color = txtrowsel2.BackColor
            gblack.Offset = 0
            gwhite.Offset = 1

            gmap.GradientStops.Add(gblack)
            gmap.GradientStops.Add(gwhite)
            If Me.chkrv.Checked Then
                gmap.GradientMode = GradientMode.Vertical
            Else
                gmap.GradientMode = GradientMode.Horizontal
            End If

            ss.RowSelectorPane.GradientMap = gmap
        Else
            ss.RowSelectorPane.BackColor = txtrowsel.BackColor
            If ss.RowSelectorPane.GradientMap IsNot Nothing Then
                ss.RowSelectorPane.GradientMap.GradientStops.Clear()
            End If
        End If
        ss.RowSelectorPane.OverrideUIStyle = True
        xg.ApplyStyleSheet(ss)
        Exit Sub
err:    err_msg_simple("set_stylesheet_info", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Adds one row whose cells 0 to 2 match the three columns made in load_sample_grid. EndEdit
    ''' commits the new row to the grid.
    ''' </summary>
    Private Sub xgaddrow(ByVal col1 As String, ByVal col2 As String, ByVal col3 As String)
        With xg.DataRows.AddNew
            .Cells(0).Value = col1
            .Cells(1).Value = col2
            .Cells(2).Value = col3
            .EndEdit()
        End With

    End Sub


    ''' <summary>
    ''' Opens the font dialog preset to the grid's current font. It then applies the chosen font to
    ''' the grid and footer, and a bold version of it to the header rows.
    ''' </summary>
    Private Sub comfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comfont.Click
        On Error GoTo err
        If ss.Grid Is Nothing = False Then
            If ss.Grid.Font Is Nothing = False Then
                fd.Font = ss.Grid.Font
            End If

        End If
        fd.ShowDialog()
        ss.Grid.Font = fd.Font
        ss.ColumnManagerRow.Font = New Font(fd.Font, FontStyle.Bold)
        ss.FixedFooter.Font = fd.Font
        ss.FixedHeader.Font = New Font(fd.Font, FontStyle.Bold)
        ss.GridHeader.Font = New Font(fd.Font, FontStyle.Bold)
        ' Refreshes the font name and size boxes, and ticks chkhead because the column header font
        ' is now bold.
        load_stylesheet_info(ss)
        xg.ApplyStyleSheet(ss)
        ' Resizes the columns to fit the new font, limited by the maximum width option.
        GridSetColWidth(xg, opt.maxwidth.value, False, -1, False)
        Exit Sub
err:    err_msg_simple("comfont", Err.Description, "")
    End Sub

    Private Sub comcolor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcolor1.Click
        set_colorf(txtcolor1)
        set_stylesheet_info()
    End Sub

    Private Sub comcolor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcolor2.Click
        set_colorf(txtcolor2)
        set_stylesheet_info()
    End Sub

    ''' <summary>
    ''' Opens the colour dialog preset to the swatch's background colour and stores the chosen
    ''' colour back in that swatch.
    ''' </summary>
    Private Sub set_colorb(ByVal txt As TextBox)
        cd.Color = txt.BackColor
        cd.ShowDialog()
        txt.BackColor = cd.Color
    End Sub

    ''' <summary>
    ''' Same as set_colorb, but it edits the swatch's text colour.
    ''' </summary>
    Private Sub set_colorf(ByVal txt As TextBox)
        cd.Color = txt.ForeColor
        cd.ShowDialog()
        txt.ForeColor = cd.Color
    End Sub

    Private Sub chktwo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktwo.CheckedChanged
        set_stylesheet_info()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comrf2.Click
        set_colorb(txtcolor2)
        set_stylesheet_info()
    End Sub

    Private Sub comhf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comhf.Click
        set_colorf(txtheadb)
        set_stylesheet_info()
    End Sub

    ''' <summary>
    ''' txthead is updated here too, so it stays in step with txtheadb.
    ''' </summary>
    Private Sub comhb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comhb.Click
        set_colorb(txtheadb)
        txthead.BackColor = txtheadb.BackColor
        set_stylesheet_info()
    End Sub

    Private Sub comhf_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comhf.ContextMenuChanged

    End Sub

    Private Sub comrf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comrf.Click
        set_colorb(txtcolor1)
        set_stylesheet_info()
    End Sub

    Private Sub comline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comline.Click
        set_colorb(txtline)
        set_stylesheet_info()
    End Sub

    ''' <summary>
    ''' Lets the user open any stylesheet file, then loads it directly without going through the
    ''' style list.
    ''' </summary>
    Private Sub comsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsel.Click
        Dim stylep As String
        Dim p As String = ""
        On Error GoTo err
        stylep = opt.defdir.value & "\style.xml"
        stylep = get_open_file_name(stylep, "Stylesheet Files (style_*.xml)|style_*.xml|All Styles (*.xml)|*.xml", 1, "", Nothing, "")
        If stylep = "" Then
            Exit Sub
        End If
        filename = stylep

        If StrComp(remove_last_char(file_dir(stylep), "\"), opt.defdir.value, CompareMethod.Text) = 0 Then
            p = "<file>" & file_fname(stylep)
            cmbstyle.Text = p
        Else
            cmbstyle.Text = stylep
        End If
        comsave.Enabled = True
        ss = Xceed.Grid.StyleSheet.Load(filename)
        load_stylesheet_info(ss)
        xg.ApplyStyleSheet(ss)
        Exit Sub
err:    err_msg_simple("Save_Stylesheet", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Asks for a path and saves ss there. When the style_ filter is chosen, it adds the "style_"
    ''' name prefix, and it always makes sure the name ends in ".xml".
    ''' </summary>
    Private Sub comsaveas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsaveas.Click
        Dim ft As Short = 1
        Dim p As String
        On Error GoTo err
        p = ""
        p = get_save_file_name(p, "Stylesheet Files (style_*.xml)|style_*.xml|All Styles (*.xml)|*.xml", ft, "", opt.defdir.value, True)
        If p = "" Then
            Exit Sub
        End If

        If ft = 1 Then
            Dim i As Integer = p.LastIndexOf("\")
            ' When the last backslash is before index 13, "style_" is inserted at once. Otherwise
            ' it is inserted only if the name does not already start with it. For example,
            ' "C:\a\blue" has its backslash at index 4 and becomes "C:\a\style_blue".
            If i < 13 Then
                p = p.Insert(i + 1, "style_")
            Else
                If p.Substring(i + 1, 6) <> "style_" Then
                    p = p.Insert(i + 1, "style_")
                End If
            End If

        End If
        ' Adds ".xml" when the last four characters differ from it, and this check is
        ' case-sensitive. For example, "C:\a\style_blue" becomes "C:\a\style_blue.xml".
        If p.TrimEnd.Substring(p.Length - 4, 4) <> ".xml" Then
            p = p.TrimEnd & ".xml"
        End If
        ss.Save(p, True)
        flash_caption(comsave)
        Exit Sub
err:    err_msg_simple("Save_Stylesheet", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Overwrites the file in filename. This button is enabled only after a "&lt;" list entry is
    ''' selected or a file is opened through comsel.
    ''' </summary>
    Private Sub comsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsave.Click
        ss.Save(filename, True)
        flash_caption(comsave)

    End Sub

    Private Sub comback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comback.Click
        set_colorb(txtback)
        set_stylesheet_info()
    End Sub

    Private Sub comback2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comback2.Click
        set_colorb(txtback2)
        set_stylesheet_info()
    End Sub

    ''' <summary>
    ''' Sets the second header gradient colour, which is used only when chkgradh is ticked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        set_colorb(txtheadg)
        set_stylesheet_info()
    End Sub

    Private Sub comrowsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comrowsel.Click
        set_colorb(txtrowsel)
        set_stylesheet_info()
    End Sub

    ''' <summary>
    ''' Like the other checkbox handlers below, this one rebuilds the stylesheet at once. That
    ''' rebuild is skipped while loading_info is True.
    ''' </summary>
    Private Sub chkhv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhv.CheckedChanged
        set_stylesheet_info()
    End Sub

    Private Sub chkgradh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgradh.CheckedChanged
        set_stylesheet_info()

    End Sub

    Private Sub chkbv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbv.CheckedChanged
        set_stylesheet_info()
    End Sub

    Private Sub chkgradb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgradb.CheckedChanged
        set_stylesheet_info()

    End Sub

    Private Sub comgb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comgb.Click
        set_colorb(txtgb)
        set_stylesheet_info()
    End Sub

    Private Sub comgf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comgf.Click
        set_colorf(txtgb)
        set_stylesheet_info()
    End Sub

    Private Sub comib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comib.Click
        set_colorb(txtib)
        set_stylesheet_info()
    End Sub

    Private Sub comif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comif.Click
        set_colorf(txtib)
        set_stylesheet_info()
    End Sub

    Private Sub comrowsel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comrowsel2.Click
        set_colorb(txtrowsel2)
        set_stylesheet_info()
    End Sub

    Private Sub chkgrdr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgrdr.CheckedChanged
        set_stylesheet_info()
    End Sub

    Private Sub chkrv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrv.CheckedChanged
        set_stylesheet_info()
    End Sub

    Private Sub chkhead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhead.CheckedChanged
        set_stylesheet_info()
    End Sub
End Class
