Partial Class dbaoptions
    Inherits System.Windows.Forms.Form

    'the page shown first, by the Tag of its panel: "gen", "explain", "int", "synt", "sql", "tabinfo", "hist", "edit", "disp"
    Public start_tab As String
    'the database the window was opened for (Nothing when opened without one)
    Public db As AQTDatabase
    'the options read by File > Import options, saved with the others by OK
    Private imported As New List(Of AQTOptionBase)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposes the designer container only when called with disposing True, then the base form.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Each control that shows an option, as control=option (the option's saved name). A control
    ' name ending in "_" is a control array (_name_0, _name_1, ...) of radio buttons: the checked
    ' one's index is the option's value, or 0 for No and 1 for Yes. "!" before the option turns
    ' a Yes/No around.
    Private Const option_controls As String = _
        "chksyscolors=UseSystemColors,chkrememberparms=RememberParms,chkenabledl=DLEnableInterface,txtnumtabsearches=NumberTabSearchCols," & _
        "chkencrypt=UseAlternateEncryption,chkservername=use_server_name,chkdbname=show_user_in_dbname,txtdbtitle=DBTitle," & _
        "chkqual=qualify_unqual_tabname,txteditor=EditorProgram,chkgridsel=grid_sel,chksaveopt=Save_Session_On_Close," & _
        "chkprompt=prompt_to_close,chkclose=close_when_all_windows_closed," & _
        "_chkwin_0=newdatawindow,_chkwin_1=newsqlwindow,_chkwin_2=newguiwindow,chksqlclear=sqlclear,chklink=linkdatawindow," & _
        "chkaltcfg=AltCfgFileSearch,chksavefilters=RememberSchemaFilters,chkcacheO=use_disk_cache_objects,chkcache=use_disk_cache_schemas," & _
        "chkoradba=UseOracleDBATables,chkfilter=DoNotUseFilter,chksysnaming=as400_sys_naming_convention,txtcache=num_hist_entries," & _
        "chkfav=showfav,_optcat_=use_odbc_functions," & _
        "chkunioracle=unicode_oracle,chkunisql=unicode_sqlserver,chkunisybase=unicode_sybase,chksybaseASA=unicode_sybaseASA," & _
        "chkunicode=do_unicode,chkunicols=unicode_cols," & _
        "chkalwayssave=SQLAlwaysPromptForSave,txtsqlrecent=SQLNumRecentEntries,chkshowsaved=showsaved,chkautosave=autosave," & _
        "chkdialog=dialog,chkquery=prompt_query,chksafer=safemode_remembered,chksafe=safemode,_optsafeo_=enforce_safemode," & _
        "txtsafe=safenum,chkdefaultsql=DefaultQueryUseAllCols,chkparsesql=sql_parse_on_open_query,chkcomm2=sql_retain_comments_at_top," & _
        "chksqlerr=MsgOnError,chkdisplaybutt=SQLShowDisplayButton,chkcomm=remove_comments,chktran=prompt_tran," & _
        "_chkmorerows_0=allow_more_rows,chkmultb=mult_blank,_chkmult_0=mult_same_window,_chkmult_1=mult_same_window2,cmbdelim=semidelim," & _
        "txtcolg=SQL_ColumnGuides,txttabstop=SQL_TabStops,chksynttab=SQL_UseTabs,txtsynts=SQL_TabSize,chksynti=SQL_AutoIndent," & _
        "chksyntcol=SQL_HighlightTableCols," & _
        "chkhistexport=exporthist_diffname,txthistexport=export_history_fname,chkhistproc=prochist_diffname,txthistproc=prochist_fname," & _
        "txthistsql=hist_sql_length,_chkhistsql_0=hist_inc_script,_chkhistsql_1=hist_inc_gui,_chkhistsql_2=hist_inc_edit," & _
        "_chkhistsql_3=hist_inc_find,_chkhistsql_5=hist_inc_search,_chkhistsql_6=hist_inc_linked,txthistname=hist_fname,chkhistdiff=hist_diffname," & _
        "_optcan_=asyncmode," & _
        "chkoraclefix=OracleNumberFix,chkuseschemas=UseSchemasInTableNames,chkteradatatop=add_top_clause," & _
        "chkteradatasample=teradata_add_sample_clause,txtcult=ApplicationCulture,cmbrecon=AutoReconnect,txttimeout=QueryTimeOut," & _
        "chkcomquery=CommitAfterEachQuery,chkquote=quotenames,chkparms=useparms,chkoracrlf=oracle_replace_crlf,chkpostlimit=postgres_setlimit," & _
        "chkfetch=add_fetch_rows_for_db2,chkferr=cont_on_fetch_err,chkrowcount=rowcount,chkdefprep=deferred_prepare,txtdisc=discint," & _
        "chkautocommit=autocommit,chklock=uncommitted_read," & _
        "cmbbitoption=BitDisplayOption,chkdouble=DisplayNumericAsDouble,chkgridformatD=grid_format_date,chkzerotime=showzerotime," & _
        "chkoratstamp=oracle_tochar_tstamp,chknames4=as400_show_headers,chkgridformat=grid_format,chklen=showlen,chkshowrowid=showrowid," & _
        "chkrtrim=right_trim,cmbcols=maxcol,cmbrows=maxrows," & _
        "chkhex0=replace_hex00,_chklay_1=apply_layout_to_table,_chklay_0=apply_layout_to_query,chkunprint=replace_nonprintable," & _
        "chkhexblank=HexDisplayAddSpace,chkebcdic=ebcdic,_opt_bin_=binary_display,_opt_num_=numjust,lstnull=null_display," & _
        "_txtdateformat_0=date_format,_txttimeformat_0=time_format,_txtdateformat_1=date_format_informix,_txttimeformat_1=time_format_informix," & _
        "txtloblength=LOBSizeLimit,chkxblobs=exclude_blob,chklobs=blob_showblob,_chkblobs_0=blob_blob,_chkblobs_1=blob_clob,_chkblobs_2=blob_char," & _
        "chkedcheck=edit_check_number,_optenline_=!edit_newline_top,_chkepupd_0=edit_prompt_update,_chkepupd_1=edit_prompt_delete," & _
        "_chkepupd_2=edit_prompt_insert,chkedel=edit_allow_delete," & _
        "chkaudd=audit_date,chkaudq=audit_results,txtaudrow=audit_rows,txtaudcols=audit_Width,chkauds=audit_sels,chkaudon=audit_on," & _
        "txtauddir=audit_dir,txtaduf=audit_file," & _
        "chkdisableexport=DisableExport,chkshowpwd=HideShowPassword,cmbsharedqueries=AllowChangeSharedQueries,chkmon=disable_sysmon," & _
        "chkodbc=disable_odbc_admin,chkallows=readonlymode,chkadmin=adm_hide_adm,chksavepw=disable_save_pwd," & _
        "txtexqno=db2explain_queryno,txtexs=db2explain_schema,txtidmscode=idms_access_code_name,txtidmsplan=idms_access_plan_name," & _
        "txtdefdir=DefDir,txtcfgdir=CfgDir,txtquerydir=QueryDir,txthistdir=histdir,txtlayoutdir=LayoutDirectory," & _
        "txtstyledir=report_styles_directory,txtshareddir=SharedQueryDirectory,txtjobdir=job_directory," & _
        "chkdebug=dbug_mode,txtdbug=DebugFileName," & _
        "chkintkey=Intellisense_ShowKeywordsOnTab,chkintvals=Intellisense_ShowVals,txtintmax=Intellisense_MaxItems," & _
        "chkintcol=Intellisense_ShowColumns,chkinttab=Intellisense_ShowTables," & _
        "txtcaplen=taskbar_cap_width,chksqlcaption=dbasql_use_queryname_in_toolbar,chkwingroup=GroupWindowList," & _
        "cmbstyleXR=stylesheet_name_dbexplorerR,cmbstyleX=stylesheet_name_dbexplorerM,txtheader=dbexplorer_header_backcolor," & _
        "txtdbheight=db_rowheight,txtdbfsize=db_fontsize,txtdbfont=db_fontname,txtdbscript=db_fontscript," & _
        "txtfont=dbadata_fontname,txtfontS=dbadata_fontsize,txtfontscript=dbadata_fontscript,txtcolorh=grid_highlighted_row_color," & _
        "txtcolorf=grid_fixedcols_back,cmbstyle=stylesheet_name,chkfixedsplit=grid_show_splitter,txtmaxcolwidth=maxwidth," & _
        "txtmaxrowheight=maxheight,txtminrowheight=minheight,chkdragsel=enable_drag_select,chkrowid=showrownum,chkgrp=showgby,chkshowv=showrowvar," & _
        "chkmultresult=mult_result_sets,chknoparms=use_brak_for_noparm_proc,chkbindts=bind_to_char_timestamp,chkuint=support_unsigned_integers," & _
        "chkmultenab=EnableMultResults,chkgetall=use_getdata_all,chkexecdirect=execdirect,chknative=bind_as_char," & _
        "txtdlprof=DLProfileName"

    ' The caption of each page of the tree, by the Tag of its panel.
    Private Const page_captions As String = _
        "gen=General,win=Windows,tabinfo=Database Explorer,unicode=Unicode,sql=Run SQL,synt=Syntax Highlighting,hist=History," & _
        "can=Cancel Mode,stmt=Technical,disp=Data Display,lim=Limits,data=Data Format,lob=LOB Options,edit=Editing,aud=Audit," & _
        "user=User Rights,explain=Explain,loc=File Locations,config=Config Files,diag=Diagnostics,prof=Option Profiles," & _
        "profopt=Profile Options,int=Intellisense,winlist=Window List,expdisp=Explorer Display,assoc=File Associations," & _
        "dispa=Grid Appearance,techadv=Advanced,rowupdate=Row Update,dl=Document Locator"

    ''' <summary>
    ''' Each time the window opens, its controls show the options and the page start_tab names is
    ''' selected. The first time, the pages of the hidden tab control become the nodes of the tree.
    ''' </summary>
    Private Sub dbaoptions_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            ' VisibleChanged also fires when the window hides; only showing reloads the controls.
            If Not Me.Visible Then Exit Sub
            ' The tree is empty only on the first show, so the pages move and the lists fill just
            ' once. A second AddRange would duplicate the entries.
            If tvopt.Nodes.Count = 0 Then
                Dim width As Integer = Me.ClientSize.Width
                For Each tp As TabPage In tc.TabPages
                    If tp.Controls.Count > 0 Then
                        ' The page's first control is its panel. The panel's Tag is the key looked
                        ' up in page_captions and compared with start_tab.
                        Dim page As Control = tp.Controls(0)
                        Dim caption As String = find_entry(page_captions, CStr(page.Tag))
                        If caption = "" Then caption = tp.Text
                        page.Visible = False
                        ' All panels sit at tc's position, and tvopt_AfterSelect keeps just one of
                        ' them visible.
                        page.Location = tc.Location
                        ' Adding the panel to the form moves it out of the tab page.
                        Me.Controls.Add(page)
                        tvopt.Nodes.Add(caption).Tag = page
                        ' For example, with tc.Left at 180, a page 520 wide needs a width of 708.
                        width = Math.Max(width, tc.Left + page.Width + 8)
                    End If
                Next
                ' the window is widened to the widest page
                Me.ClientSize = New Size(width, Me.ClientSize.Height)
                ' The lists get their items before show_options runs below, because show_option
                ' picks an entry by position or by value only among existing items.
                lstnull.Items.AddRange(New Object() {AQTNULLB, "", AQTNULL})
                ' DropDownList allows only these three entries, so the selected index is 0 to 2,
                ' or -1 when none is chosen.
                cmbsharedqueries.DropDownStyle = ComboBoxStyle.DropDownList
                cmbsharedqueries.Items.AddRange(New Object() {"No", "Yes, with prompt", "Yes"})
                cmbdelim.Items.AddRange(New Object() {";", "/", AQTGO})
            End If
            ' Every opening reloads the controls from opt, so edits that weren't saved before the
            ' last close are gone.
            show_options("show")
            ' the database the window was opened for: the name its DBMS gives itself, and its option profile
            If db IsNot Nothing Then txtdbscurr.Text = db.dbms_name
            txtprof1.Text = GetProfileName(db)

            ' In the evaluation version the limits and all but the first window option stay as they are.
            Dim evaluation As Boolean = regtype <> "R" And regtype <> "X"
            lblunreg.Visible = evaluation
            lblunreg2.Visible = evaluation
            ' WinForms reports a control inside a disabled group as disabled, so cmbrows and
            ' cmbcols are also skipped when saving.
            fprows.Enabled = Not evaluation
            fpcols.Enabled = Not evaluation
            ' This must come after show_options, which re-enables every control whose option isn't
            ' locked.
            If evaluation Then
                _chkwin_1.Enabled = False
                _chkwin_2.Enabled = False
                chksqlclear.Enabled = False
                chklink.Enabled = False
                _chkmorerows_0.Enabled = False ' Get more rows would pass the row limit
            End If

            For Each n As TreeNode In tvopt.Nodes
                ' The first node is taken when nothing is selected yet, and a node whose panel Tag
                ' equals start_tab replaces it. When no node matches, the page already selected
                ' stays.
                If CStr(CType(n.Tag, Control).Tag) = start_tab Or tvopt.SelectedNode Is Nothing Then tvopt.SelectedNode = n
            Next
        Catch ex As Exception
            err_msg_simple("dbaoptions > VisibleChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>The value after key= in a list of key=value entries separated by commas, or "".</summary>
    Private Function find_entry(ByVal list As String, ByVal key As String) As String
        ' The match ignores case, so "HIST" finds "hist=History". Every entry needs an "="; the
        ' second part of the split is returned.
        For Each entry As String In Split(list, ",")
            If StrComp(Split(entry, "=")(0), key, CompareMethod.Text) = 0 Then Return Split(entry, "=")(1)
        Next
        Return ""
    End Function

    Private Sub tvopt_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvopt.AfterSelect
        For Each n As TreeNode In tvopt.Nodes
            ' Showing only the selected node's panel makes the panels behave as pages.
            CType(n.Tag, Control).Visible = n Is e.Node
        Next
        lblcaption.Text = e.Node.Text
    End Sub

    ''' <summary>
    ''' mode "show" puts each option's value into its control, "default" its default value, and
    ''' "save" sets each option that is not locked from its control, when the control is enabled.
    ''' </summary>
    Private Sub show_options(ByVal mode As String)
        ' Each entry is "control=option", and every name in it must exist. A missing control or
        ' option throws, ending the loop with the later options not yet handled.
        For Each entry As String In Split(option_controls, ",")
            Dim oname As String = Split(entry, "=")(1)
            ' The "!" is removed for the lookup, and its presence is passed on as turn.
            Dim o As AQTOptionBase = opt.get_option_from_name(Replace(oname, "!", ""))
            ' Only save mode changes an option, so only save mode reaches SaveValue.
            Dim before As String = o.valueS
            ' In save mode, locked options are skipped entirely. In show and default modes they
            ' are still shown, and show_option disables their controls.
            If mode <> "save" Or Not o.locked Then show_option(Split(entry, "=")(0), o, oname.StartsWith("!"), mode)
            ' only the options that changed are saved
            If o.valueS <> before Then o.SaveValue(OPTIONS)
        Next
        ' the header's text colour shares its sample box with the header colour
        If mode = "save" Then
            Dim before As String = opt.dbexplorer_header_forecolor.valueS
            ' The header's text colour has no entry in option_controls; it is read from
            ' txtheader.ForeColor, while txtheader.BackColor goes through the list.
            opt.dbexplorer_header_forecolor.value = txtheader.ForeColor
            If opt.dbexplorer_header_forecolor.valueS <> before Then opt.dbexplorer_header_forecolor.SaveValue(OPTIONS)
        Else
            ' In default mode the sample only displays the default; the value is stored when OK is
            ' clicked.
            txtheader.ForeColor = IIf(mode = "default", opt.dbexplorer_header_forecolor.defaultval, opt.dbexplorer_header_forecolor.value)
        End If
        ' the SQL editor's font is kept apart from opt, in the Fonts settings
        If mode = "save" Then
            sql_fontname = txtsynfont.Text
            ' Val gives 0 for a size that isn't a number.
            sql_fontsize = Val(txtsynfs.Text)
            sql_fontbold = chksynmbold.Checked
            Save_Setting(FONTS, "sqlname", sql_fontname)
            Save_Setting(FONTS, "sqlsize", Trim(Str(sql_fontsize)))
            Save_Setting(FONTS, "sqlbold", IIf(sql_fontbold, "1", "0"))
        ElseIf mode = "show" Then
            txtsynfont.Text = sql_fontname
            txtsynfs.Text = Trim(Str(sql_fontsize))
            chksynmbold.Checked = sql_fontbold
        End If
    End Sub

    Private Sub show_option(ByVal cname As String, ByVal o As AQTOptionBase, ByVal turn As Boolean, ByVal mode As String)
        ' v is computed in every mode but only used to display; save mode reads the controls
        ' instead.
        Dim v As Object = IIf(mode = "default", o.defaultval, o.value)
        ' For a Yes/No option marked "!", v is flipped, so True becomes False.
        If o.OptionType = "boolean" Then v = CBool(v) Xor turn

        If cname.EndsWith("_") Then
            ' a control array of radio buttons; a Yes/No option is index 1 for Yes
            Dim i As Integer = 0
            ' Buttons are found by name anywhere under the form: _optcan_0, _optcan_1 and so on,
            ' until a number has no control. _optcan_ finds three.
            Dim found() As Control = Me.Controls.Find(cname & i, True)
            Do While found.Length > 0
                Dim rb As RadioButton = found(0)
                If mode = "save" Then
                    ' Only a checked, enabled button sets the value; when none is checked, the
                    ' option keeps its value. For _optenline_ (marked "!"), index 1 gives True Xor
                    ' True = False and index 0 gives True.
                    If rb.Checked And rb.Enabled Then o.value = IIf(o.OptionType = "boolean", (i = 1) Xor turn, i)
                Else
                    ' A Yes/No option checks index 1 for True; any other option checks the index
                    ' equal to its value.
                    rb.Checked = (i = IIf(o.OptionType = "boolean", IIf(v, 1, 0), v))
                    rb.Enabled = Not o.locked
                End If
                i += 1
                found = Me.Controls.Find(cname & i, True)
            Loop
            Exit Sub
        End If

        ' The first control found with the name is used; when none is found, indexing the empty
        ' result throws.
        Dim ctl As Control = Me.Controls.Find(cname, True)(0)
        If mode <> "save" Then ctl.Enabled = Not o.locked
        ' a control the evaluation version keeps from changing is not saved either
        If mode = "save" And Not ctl.Enabled Then Exit Sub
        If TypeOf ctl Is CheckBox Then
            Dim chk As CheckBox = ctl
            If mode = "save" Then
                ' An option that isn't Yes/No but is shown by a check box is stored as 1 or 0.
                o.value = IIf(o.OptionType = "boolean", chk.Checked Xor turn, IIf(chk.Checked, 1, 0))
            Else
                ' v <> 0 holds for True and for any non-zero number.
                chk.Checked = (v <> 0)
            End If
        ElseIf o.OptionType = "color" Then
            ' A colour is kept in the control's BackColor, which is the sample box beside its
            ' button.
            If mode = "save" Then o.value = ctl.BackColor Else ctl.BackColor = v
        ElseIf TypeOf ctl Is ListControl AndAlso o.OptionType = "number" AndAlso CType(ctl, Object).Items.Count > 0 Then
            ' a list of choices whose position is the value
            Dim lst As Object = ctl
            If mode = "save" Then
                If lst.SelectedIndex >= 0 Then o.value = lst.SelectedIndex
            ElseIf v >= 0 And v < lst.Items.Count Then
                lst.SelectedIndex = v
            End If
        ElseIf TypeOf ctl Is ListBox Then
            Dim lb As ListBox = ctl
            If mode = "save" Then
                ' A ListBox that isn't positional stores the selected item itself. When showing,
                ' IndexOf gives -1 for an absent value, which clears the selection.
                If lb.SelectedIndex >= 0 Then o.value = lb.SelectedItem
            Else
                lb.SelectedIndex = lb.Items.IndexOf(v)
            End If
        ElseIf mode = "save" Then
            ' Text is stored through valueS, which leaves the conversion to the option.
            o.valueS = ctl.Text
        ElseIf o.OptionType = "number" Then
            ' Str adds a leading space to positive numbers, which Trim removes, so 12 shows as
            ' "12". Str also always uses "." as the decimal point.
            ctl.Text = Trim(Str(v))
        Else
            ctl.Text = v
        End If
    End Sub

    ''' <summary>OK: the changed options are saved and take effect.</summary>
    Private Sub comsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comsave.Click
        ' Closes only when the save succeeded, so after an error the edits stay on screen.
        If save_options() Then Me.Close()
    End Sub

    Private Sub mensave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mensave.Click
        ' Saves the same way as OK but leaves the window open.
        save_options()
    End Sub

    Private Function save_options() As Boolean
        Try
            ' The controls are saved first, then the imported options. An imported option that has
            ' a control was already written from that control, which shows the imported value
            ' after menimp_Click.
            show_options("save")
            For Each o As AQTOptionBase In imported
                ' Imported options without a control are saved only here; locked ones are never
                ' saved.
                If Not o.locked Then o.SaveValue(OPTIONS)
            Next
            ' what the program keeps apart from opt is set again from the saved options
            dbug = opt.dbug_mode.value
            set_debug_file()
            get_options_hist()
            ' Writes the window-list settings, taskbar_cap_width among them.
            dbamdi.save_dbamdi_options()
            ' Database options are applied only when the window was opened for a database.
            If db IsNot Nothing Then set_db_options(db)
            Return True
        Catch ex As Exception
            err_msg_simple("dbaoptions > save_options: ", ex.Message, "")
            ' False keeps the window open after OK.
            Return False
        End Try
    End Function

    Private Sub comcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcancel.Click, CloseToolStripMenuItem.Click
        ' Closing saves nothing here; anything already saved with the Save menu item stays saved.
        Me.Close()
    End Sub

    ''' <summary>The controls show the default values; they are saved only with OK.</summary>
    Private Sub mendefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mendefault.Click, Comdef.Click
        show_options("default")
    End Sub

    ''' <summary>Reads a file of name=value lines into the options and shows them.</summary>
    Private Sub menimp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menimp.Click
        Try
            Dim dlg As New OpenFileDialog
            dlg.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' LoadOptionsFromFile adds the options it reads to imported, and its count is shown.
            ' show_options then refreshes the controls from the new values.
            MsgBox(opt.LoadOptionsFromFile(dlg.FileName, imported) & " options imported")
            show_options("show")
        Catch ex As Exception
            err_msg_simple("dbaoptions > menimp_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>The options as name=value lines: all of them, or those that differ from their default.</summary>
    Private Function options_text(ByVal all As Boolean) As String
        Dim s As String = ""
        ' ExportOptions gives name=value lines; the empty piece after the last CRLF is skipped.
        For Each line As String In Split(opt.ExportOptions(), vbCrLf)
            If line = "" Then Continue For
            Dim o As AQTOptionBase = opt.get_option_from_name(Split(line, "=")(0))
            ' The default is passed through a new AQTOptionBase so that it is compared in the same
            ' valueS form as the current value.
            If all Or o.valueS <> New AQTOptionBase(o.name, o.defaultval).valueS Then s &= line & vbCrLf
        Next
        Return s
    End Function

    Private Sub menexp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menexp.Click, menexpall.Click
        Try
            dlgSave.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            dlgSave.FileName = "aqtoptions.txt"
            If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Both menu items share this handler: menexpall writes every option, and menexp writes
            ' only the non-default ones.
            System.IO.File.WriteAllText(dlgSave.FileName, options_text(sender Is menexpall))
        Catch ex As Exception
            err_msg_simple("dbaoptions > menexp_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub menexpoptV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menexpoptV.Click
        MsgBox(options_text(False), MsgBoxStyle.OkOnly, "Non-default options")
    End Sub

    ''' <summary>The folder text box of each Change, Default and Go to button.</summary>
    Private Function folder_box(ByVal button As Control) As TextBox
        ' Each Change, Default or Go to button finds its text box by its own name. Any other name,
        ' as for comaud and comaudview, gives txtauddir.
        Select Case button.Name
            Case "comdirc0", "comdefdir0", "btngodef" : Return txtdefdir
            Case "comdirc1", "comdefdir1" : Return txtcfgdir
            Case "comdirc2", "comdefdir2", "btngosaved" : Return txtquerydir
            Case "comdirc3", "comdefdir3", "btngohist" : Return txthistdir
            Case "comdirc4", "comdefdir4", "btngotolayout" : Return txtlayoutdir
            Case "comdirc5", "comdefdir5", "btngotostyle" : Return txtstyledir
            Case "comdirc6", "comdefdir6" : Return txtcachedir
            Case "comdirc7", "btngoshared" : Return txtshareddir
            Case "comdirc8", "comdefdir8", "btngotojob" : Return txtjobdir
            Case Else : Return txtauddir
        End Select
    End Function

    ''' <summary>Change: picks a folder.</summary>
    Private Sub comdirc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comdirc0.Click, comdirc1.Click, comdirc2.Click, _
        comdirc3.Click, comdirc4.Click, comdirc5.Click, comdirc6.Click, comdirc7.Click, comdirc8.Click, comaud.Click
        Dim txt As TextBox = folder_box(sender)
        Dim dlg As New FolderBrowserDialog
        ' The dialog opens at the folder already in the box; the box changes only on OK.
        dlg.SelectedPath = txt.Text
        If dlg.ShowDialog() = DialogResult.OK Then txt.Text = dlg.SelectedPath
    End Sub

    ''' <summary>Default: the default, config and query folders have their own; for the others a blank value means the default.</summary>
    Private Sub comdefdir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comdefdir0.Click, comdefdir1.Click, _
        comdefdir2.Click, comdefdir3.Click, comdefdir4.Click, comdefdir5.Click, comdefdir6.Click, comdefdir8.Click
        ' Only the default, config and query folders have computed defaults from
        ' get_default_directory. The others are blanked, which stands for the default.
        Select Case CType(sender, Control).Name
            Case "comdefdir0" : txtdefdir.Text = get_default_directory("d")
            Case "comdefdir1" : txtcfgdir.Text = get_default_directory("c")
            Case "comdefdir2" : txtquerydir.Text = get_default_directory("q")
            Case Else : folder_box(sender).Text = ""
        End Select
    End Sub

    ''' <summary>Go to: opens the folder.</summary>
    Private Sub btngo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngodef.Click, btngosaved.Click, btngohist.Click, _
        btngotolayout.Click, btngotostyle.Click, btngoshared.Click, btngotojob.Click, comaudview.Click
        Try
            Dim folder As String = folder_box(sender).Text
            ' An empty box opens txtdefdir's folder instead.
            If folder = "" Then folder = txtdefdir.Text
            System.Diagnostics.Process.Start(folder)
        Catch ex As Exception
            err_msg_simple("dbaoptions > btngo_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>Picks a colour for the sample box beside the button.</summary>
    Private Sub color_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncolorh.Click, btncfback.Click, comheader.Click, comheaderF.Click
        ' btncolorh edits txtcolorh, btncfback edits txtcolorf, and both comheader and comheaderF
        ' edit txtheader.
        Dim txt As TextBox = IIf(sender Is btncolorh, txtcolorh, IIf(sender Is btncfback, txtcolorf, txtheader))
        ' comheaderF works on the text colour, which show_options saves separately; the other
        ' buttons work on the background, which is saved through the colour branch.
        dlgColor.Color = IIf(sender Is comheaderF, txt.ForeColor, txt.BackColor)
        If dlgColor.ShowDialog() <> DialogResult.OK Then Exit Sub
        If sender Is comheaderF Then txt.ForeColor = dlgColor.Color Else txt.BackColor = dlgColor.Color
    End Sub

    Private Sub color_default_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndefh.Click, btncfdef.Click
        ' The defaults are only displayed here; they are stored when OK is clicked.
        If sender Is btndefh Then
            txtcolorh.BackColor = opt.grid_highlighted_row_color.defaultval
        Else
            txtcolorf.BackColor = opt.grid_fixedcols_back.defaultval
        End If
    End Sub

    ''' <summary>Picks a font for the grids (btnfont), the Database Explorer (_comdbfont_2) or the SQL editor (comsyntf).</summary>
    Private Sub font_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnfont.Click, _comdbfont_2.Click, comsyntf.Click
        ' The SQL editor's boxes are the fallback, and they have no script box, so comsyntf leaves
        ' txtscript as Nothing.
        Dim txtname As TextBox = txtsynfont, txtsize As TextBox = txtsynfs, txtscript As TextBox = Nothing
        If sender Is btnfont Then
            txtname = txtfont : txtsize = txtfontS : txtscript = txtfontscript
        ElseIf sender Is _comdbfont_2 Then
            txtname = txtdbfont : txtsize = txtdbfsize : txtscript = txtdbscript
        End If
        ' The dialog starts from the current name and size; Val gives 0 for a size that isn't a
        ' number.
        dlgFont.Font = New Font(txtname.Text, CSng(Val(txtsize.Text)))
        If dlgFont.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtname.Text = dlgFont.Font.Name
        ' SizeInPoints and GdiCharSet are written back as trimmed numbers.
        txtsize.Text = Trim(Str(dlgFont.Font.SizeInPoints))
        If txtscript IsNot Nothing Then txtscript.Text = Trim(Str(dlgFont.Font.GdiCharSet))
    End Sub

    Private Sub btnfontdef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnfontdef.Click
        ' The grid font's defaults go into the boxes only; they are saved when OK is clicked.
        txtfont.Text = opt.dbadata_fontname.defaultval
        txtfontS.Text = Trim(Str(opt.dbadata_fontsize.defaultval))
        txtfontscript.Text = Trim(Str(opt.dbadata_fontscript.defaultval))
    End Sub

    ''' <summary>The Database Explorer's font, row height and header colours go back to their defaults.</summary>
    Private Sub comdbdef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comdbdef.Click
        txtdbfont.Text = opt.db_fontname.defaultval
        txtdbfsize.Text = Trim(Str(opt.db_fontsize.defaultval))
        txtdbscript.Text = Trim(Str(opt.db_fontscript.defaultval))
        txtdbheight.Text = Trim(Str(opt.db_rowheight.defaultval))
        ' Both header colours return to their defaults; the text colour is saved separately in
        ' show_options.
        txtheader.BackColor = opt.dbexplorer_header_backcolor.defaultval
        txtheader.ForeColor = opt.dbexplorer_header_forecolor.defaultval
    End Sub

    ''' <summary>Picks the external editor program or the debug file.</summary>
    Private Sub comeditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comeditor.Click, btndebug.Click
        Dim txt As TextBox = IIf(sender Is comeditor, txteditor, txtdbug)
        Dim dlg As New OpenFileDialog
        dlg.FileName = txt.Text
        ' The editor must be an existing file, but the debug file may be a new name.
        dlg.CheckFileExists = sender Is comeditor
        If dlg.ShowDialog() = DialogResult.OK Then txt.Text = dlg.FileName
    End Sub

    ''' <summary>Views or clears the debug file.</summary>
    Private Sub comtrace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comtrace.Click
        ' Views the program's current dbugfile, not the name typed in txtdbug.
        view_file(dbugfile, Me)
    End Sub

    Private Sub comdbugc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comdbugc.Click
        ' Deletes the current dbugfile.
        DeleteFile(dbugfile)
    End Sub

    ''' <summary>Each control's tooltip names the option it shows.</summary>
    Private Sub mennames_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mennames.Click
        For Each entry As String In Split(option_controls, ",")
            Dim cname As String = Split(entry, "=")(0)
            ' For a radio array the tooltip goes on its first button, for example _optcan_0.
            If cname.EndsWith("_") Then cname &= "0"
            ' The "!" is removed, so the tip shows the option's saved name.
            ToolTip1.SetToolTip(Me.Controls.Find(cname, True)(0), Replace(Split(entry, "=")(1), "!", ""))
        Next
    End Sub

    Private Sub ComEditor2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComEditor2.Click
        ' Only fills the box; the default is saved when OK is clicked.
        txteditor.Text = opt.EditorProgram.defaultval
    End Sub

    ''' <summary>
    ''' Designer container, disposed in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' mennames_Click sets one tooltip on each option control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Closes without reading the controls back, so any edits not yet saved are dropped.
    ''' </summary>
    Friend WithEvents comcancel As System.Windows.Forms.Button
    ''' <summary>
    ''' Saves through save_options and closes only when that returns True.
    ''' </summary>
    Friend WithEvents comsave As System.Windows.Forms.Button
    Friend WithEvents pict36 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Disabled in evaluation mode, so its child cmbcols reads as disabled and is neither changed
    ''' nor saved.
    ''' </summary>
    Friend WithEvents fpcols As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows maxcol.
    ''' </summary>
    Friend WithEvents cmbcols As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Disabled in evaluation mode like fpcols, so cmbrows is not saved then.
    ''' </summary>
    Friend WithEvents fprows As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows maxrows.
    ''' </summary>
    Friend WithEvents cmbrows As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Visible only in evaluation mode, as lblunreg2 is.
    ''' </summary>
    Friend WithEvents lblunreg As System.Windows.Forms.Label
    Friend WithEvents comhelp As System.Windows.Forms.Button
    ''' <summary>
    ''' Export dialog; it suggests aqtoptions.txt.
    ''' </summary>
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Shared by the grid, Database Explorer and SQL editor font buttons.
    ''' </summary>
    Friend WithEvents dlgFont As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' Shared by the colour buttons in color_Click.
    ''' </summary>
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Same as the Defaults menu item: the controls show default values, which are saved only with
    ''' OK.
    ''' </summary>
    Friend WithEvents Comdef As System.Windows.Forms.Button
    ''' <summary>
    ''' One node per page; each node's Tag is the panel it shows.
    ''' </summary>
    Friend WithEvents tvopt As System.Windows.Forms.TreeView
    Friend WithEvents pict42 As System.Windows.Forms.Panel
    Friend WithEvents chksqlblocksel As System.Windows.Forms.CheckBox
    Friend WithEvents btnhighcolor As System.Windows.Forms.Button
    Friend WithEvents txthicolor As System.Windows.Forms.TextBox
    Friend WithEvents chkhighline As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows SQL_HighlightTableCols.
    ''' </summary>
    Friend WithEvents chksyntcol As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    ''' <summary>
    ''' SQL_ColumnGuides, stored as text through valueS.
    ''' </summary>
    Friend WithEvents txtcolg As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' SQL_TabStops, stored as text.
    ''' </summary>
    Friend WithEvents txttabstop As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents btnsqlbc As System.Windows.Forms.Button
    Friend WithEvents txtbcolor As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents FramePlus15 As System.Windows.Forms.GroupBox
    Friend WithEvents comsynreset2 As System.Windows.Forms.Button
    Friend WithEvents comsynap As System.Windows.Forms.Button
    Friend WithEvents comsynreset As System.Windows.Forms.Button
    Friend WithEvents chksyntit As System.Windows.Forms.CheckBox
    Friend WithEvents chksyntb As System.Windows.Forms.CheckBox
    Friend WithEvents _comsyntc_1 As System.Windows.Forms.Button
    Friend WithEvents _comsyntc_0 As System.Windows.Forms.Button
    Friend WithEvents txtsyntfor As System.Windows.Forms.TextBox
    Friend WithEvents lstsyntc As System.Windows.Forms.ListBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows SQL_UseTabs.
    ''' </summary>
    Friend WithEvents chksynttab As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' SQL_TabSize, written with Trim(Str()) when it is a number option.
    ''' </summary>
    Friend WithEvents txtsynts As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows SQL_AutoIndent.
    ''' </summary>
    Friend WithEvents chksynti As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' SQL editor font name, kept in sql_fontname and the Fonts settings rather than in opt.
    ''' </summary>
    Friend WithEvents txtsynfont As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SQL editor font size; Val turns text that isn't a number into 0.
    ''' </summary>
    Friend WithEvents txtsynfs As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Picks the SQL editor font, which has no script box.
    ''' </summary>
    Friend WithEvents comsyntf As System.Windows.Forms.Button
    ''' <summary>
    ''' Saved to the Fonts settings as "1" or "0".
    ''' </summary>
    Friend WithEvents chksynmbold As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pict48 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows db2explain_queryno.
    ''' </summary>
    Friend WithEvents txtexqno As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows db2explain_schema.
    ''' </summary>
    Friend WithEvents txtexs As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FramePlus8 As System.Windows.Forms.GroupBox
    Friend WithEvents comexpcr2 As System.Windows.Forms.Button
    Friend WithEvents comexpcr1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows idms_access_code_name.
    ''' </summary>
    Friend WithEvents txtidmscode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows idms_access_plan_name.
    ''' </summary>
    Friend WithEvents txtidmsplan As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents pict39 As System.Windows.Forms.Panel
    Friend WithEvents txthex00 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A single check box despite the numbered name: apply_layout_to_table.
    ''' </summary>
    Friend WithEvents _chklay_1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A single check box: apply_layout_to_query.
    ''' </summary>
    Friend WithEvents _chklay_0 As System.Windows.Forms.CheckBox
    Friend WithEvents txtunprint As System.Windows.Forms.TextBox
    Friend WithEvents FramePlus20 As System.Windows.Forms.GroupBox
    Friend WithEvents txthexmax As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows HexDisplayAddSpace.
    ''' </summary>
    Friend WithEvents chkhexblank As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows ebcdic.
    ''' </summary>
    Friend WithEvents chkebcdic As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' _opt_bin_0 to _opt_bin_2 make up the radio array for binary_display; the checked index is
    ''' the value.
    ''' </summary>
    Friend WithEvents _opt_bin_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _opt_bin_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _opt_bin_2 As System.Windows.Forms.RadioButton
    Friend WithEvents FramePlus19 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' _opt_num_0 and _opt_num_1 set numjust; if it is Yes/No, _opt_num_1 stands for Yes.
    ''' </summary>
    Friend WithEvents _opt_num_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _opt_num_0 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Shows replace_nonprintable.
    ''' </summary>
    Friend WithEvents chkunprint As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus18 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' date_format_informix; the index-0 box holds date_format.
    ''' </summary>
    Friend WithEvents _txtdateformat_1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' time_format_informix.
    ''' </summary>
    Friend WithEvents _txttimeformat_1 As System.Windows.Forms.TextBox
    Friend WithEvents _Label4_1 As System.Windows.Forms.Label
    Friend WithEvents _Label5_1 As System.Windows.Forms.Label
    Friend WithEvents FramePlus17 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' time_format.
    ''' </summary>
    Friend WithEvents _txttimeformat_0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' date_format.
    ''' </summary>
    Friend WithEvents _txtdateformat_0 As System.Windows.Forms.TextBox
    Friend WithEvents _Label5_0 As System.Windows.Forms.Label
    Friend WithEvents _Label4_0 As System.Windows.Forms.Label
    Friend WithEvents FramePlus16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows null_display. Its three items are added on the first show, before any value is chosen.
    ''' </summary>
    Friend WithEvents lstnull As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Shows replace_hex00.
    ''' </summary>
    Friend WithEvents chkhex0 As System.Windows.Forms.CheckBox
    Friend WithEvents pict46 As System.Windows.Forms.Panel
    Friend WithEvents gbhexp As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows exporthist_diffname.
    ''' </summary>
    Friend WithEvents chkhistexport As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' export_history_fname, stored as text.
    ''' </summary>
    Friend WithEvents txthistexport As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents FramePlus12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows prochist_diffname.
    ''' </summary>
    Friend WithEvents chkhistproc As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' prochist_fname, stored as text.
    ''' </summary>
    Friend WithEvents txthistproc As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents FramePlus10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows hist_sql_length.
    ''' </summary>
    Friend WithEvents txthistsql As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents FramePlus11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows hist_inc_linked.
    ''' </summary>
    Friend WithEvents _chkhistsql_6 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows hist_inc_search.
    ''' </summary>
    Friend WithEvents _chkhistsql_5 As System.Windows.Forms.CheckBox
    Friend WithEvents _chkhistsql_4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows hist_inc_find.
    ''' </summary>
    Friend WithEvents _chkhistsql_3 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows hist_inc_edit.
    ''' </summary>
    Friend WithEvents _chkhistsql_2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows hist_inc_gui.
    ''' </summary>
    Friend WithEvents _chkhistsql_1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows hist_inc_script.
    ''' </summary>
    Friend WithEvents _chkhistsql_0 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows hist_fname.
    ''' </summary>
    Friend WithEvents txthistname As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows hist_diffname.
    ''' </summary>
    Friend WithEvents chkhistdiff As System.Windows.Forms.CheckBox
    Friend WithEvents lblhist As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents pict32 As System.Windows.Forms.Panel
    ''' <summary>
    ''' BitDisplayOption, chosen by position when it is a number option and the list has items.
    ''' </summary>
    Friend WithEvents cmbbitoption As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows DisplayNumericAsDouble.
    ''' </summary>
    Friend WithEvents chkdouble As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows grid_format_date.
    ''' </summary>
    Friend WithEvents chkgridformatD As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows showzerotime.
    ''' </summary>
    Friend WithEvents chkzerotime As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows oracle_tochar_tstamp.
    ''' </summary>
    Friend WithEvents chkoratstamp As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows as400_show_headers.
    ''' </summary>
    Friend WithEvents chknames4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows grid_format.
    ''' </summary>
    Friend WithEvents chkgridformat As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows showlen.
    ''' </summary>
    Friend WithEvents chklen As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows showrowid.
    ''' </summary>
    Friend WithEvents chkshowrowid As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows right_trim.
    ''' </summary>
    Friend WithEvents chkrtrim As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows the text of the selected node.
    ''' </summary>
    Friend WithEvents lblcaption As System.Windows.Forms.Label
    Friend WithEvents pict45 As System.Windows.Forms.Panel
    Friend WithEvents FramePlus13 As System.Windows.Forms.GroupBox
    Friend WithEvents comunitf As System.Windows.Forms.Button
    Friend WithEvents txtunifs As System.Windows.Forms.TextBox
    Friend WithEvents txtunifont As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows unicode_oracle.
    ''' </summary>
    Friend WithEvents chkunioracle As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows unicode_sqlserver.
    ''' </summary>
    Friend WithEvents chkunisql As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows unicode_sybase.
    ''' </summary>
    Friend WithEvents chkunisybase As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows unicode_sybaseASA.
    ''' </summary>
    Friend WithEvents chksybaseASA As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows do_unicode.
    ''' </summary>
    Friend WithEvents chkunicode As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows unicode_cols.
    ''' </summary>
    Friend WithEvents chkunicols As System.Windows.Forms.CheckBox
    Friend WithEvents pict38 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows LOBSizeLimit.
    ''' </summary>
    Friend WithEvents txtloblength As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows exclude_blob.
    ''' </summary>
    Friend WithEvents chkxblobs As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows blob_showblob.
    ''' </summary>
    Friend WithEvents chklobs As System.Windows.Forms.CheckBox
    Friend WithEvents fplobs As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows blob_blob.
    ''' </summary>
    Friend WithEvents _chkblobs_0 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows blob_clob.
    ''' </summary>
    Friend WithEvents _chkblobs_1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows blob_char.
    ''' </summary>
    Friend WithEvents _chkblobs_2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblunilob As System.Windows.Forms.Label
    Friend WithEvents pict37 As System.Windows.Forms.Panel
    ''' <summary>
    ''' newdatawindow, the only window check box that stays enabled in evaluation mode.
    ''' </summary>
    Friend WithEvents _chkwin_0 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' newsqlwindow; disabled in evaluation mode, so it is not saved then.
    ''' </summary>
    Friend WithEvents _chkwin_1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' newguiwindow; disabled in evaluation mode.
    ''' </summary>
    Friend WithEvents _chkwin_2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' sqlclear; disabled in evaluation mode.
    ''' </summary>
    Friend WithEvents chksqlclear As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' linkdatawindow; disabled in evaluation mode.
    ''' </summary>
    Friend WithEvents chklink As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Visible only in evaluation mode.
    ''' </summary>
    Friend WithEvents lblunreg2 As System.Windows.Forms.Label
    Friend WithEvents pict34 As System.Windows.Forms.Panel
    Friend WithEvents btndeleteconfig As System.Windows.Forms.Button
    Friend WithEvents xgconfig As Xceed.Grid.GridControl
    Friend WithEvents drt As Xceed.Grid.DataRow
    Friend WithEvents cmr As Xceed.Grid.ColumnManagerRow
    Friend WithEvents comdown As System.Windows.Forms.Button
    Friend WithEvents comup As System.Windows.Forms.Button
    Friend WithEvents comconfig As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds the dbms_name of db.
    ''' </summary>
    Friend WithEvents txtdbscurr As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pict40 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows AltCfgFileSearch.
    ''' </summary>
    Friend WithEvents chkaltcfg As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows RememberSchemaFilters.
    ''' </summary>
    Friend WithEvents chksavefilters As System.Windows.Forms.CheckBox
    Friend WithEvents gbcache As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows use_disk_cache_objects.
    ''' </summary>
    Friend WithEvents chkcacheO As System.Windows.Forms.CheckBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents txtcachenum As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows use_disk_cache_schemas.
    ''' </summary>
    Friend WithEvents chkcache As System.Windows.Forms.CheckBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows UseOracleDBATables.
    ''' </summary>
    Friend WithEvents chkoradba As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows DoNotUseFilter.
    ''' </summary>
    Friend WithEvents chkfilter As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows as400_sys_naming_convention.
    ''' </summary>
    Friend WithEvents chksysnaming As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows num_hist_entries.
    ''' </summary>
    Friend WithEvents txtcache As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows showfav.
    ''' </summary>
    Friend WithEvents chkfav As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' _optcat_0 and _optcat_1 set use_odbc_functions; if it is Yes/No, _optcat_1 stands for Yes.
    ''' </summary>
    Friend WithEvents _optcat_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _optcat_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents gbstyle As System.Windows.Forms.GroupBox
    Friend WithEvents comstyle2 As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents comstylel3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows stylesheet_name_dbexplorerR.
    ''' </summary>
    Friend WithEvents cmbstyleXR As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents comstylel2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows stylesheet_name_dbexplorerM.
    ''' </summary>
    Friend WithEvents cmbstyleX As System.Windows.Forms.ComboBox
    Friend WithEvents FramePlus7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' db_fontscript, filled from the chosen font's GdiCharSet.
    ''' </summary>
    Friend WithEvents txtdbscript As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Sets txtheader's text colour.
    ''' </summary>
    Friend WithEvents comheaderF As System.Windows.Forms.Button
    Friend WithEvents Label49 As System.Windows.Forms.Label
    ''' <summary>
    ''' Resets the Database Explorer font, row height and header colours in the boxes.
    ''' </summary>
    Friend WithEvents comdbdef As System.Windows.Forms.Button
    ''' <summary>
    ''' Sets txtheader's background colour.
    ''' </summary>
    Friend WithEvents comheader As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows db_rowheight.
    ''' </summary>
    Friend WithEvents txtdbheight As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Picks the Database Explorer font.
    ''' </summary>
    Friend WithEvents _comdbfont_2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Sample box: its BackColor is dbexplorer_header_backcolor and its ForeColor is
    ''' dbexplorer_header_forecolor.
    ''' </summary>
    Friend WithEvents txtheader As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows db_fontsize.
    ''' </summary>
    Friend WithEvents txtdbfsize As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows db_fontname.
    ''' </summary>
    Friend WithEvents txtdbfont As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents pict30 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows UseSystemColors.
    ''' </summary>
    Friend WithEvents chksyscolors As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows RememberParms.
    ''' </summary>
    Friend WithEvents chkrememberparms As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows DLEnableInterface.
    ''' </summary>
    Friend WithEvents chkenabledl As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows NumberTabSearchCols.
    ''' </summary>
    Friend WithEvents txtnumtabsearches As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txteditorargs As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows UseAlternateEncryption.
    ''' </summary>
    Friend WithEvents chkencrypt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows use_server_name.
    ''' </summary>
    Friend WithEvents chkservername As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows show_user_in_dbname.
    ''' </summary>
    Friend WithEvents chkdbname As System.Windows.Forms.CheckBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows DBTitle.
    ''' </summary>
    Friend WithEvents txtdbtitle As System.Windows.Forms.TextBox
    Friend WithEvents chkrel As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows qualify_unqual_tabname.
    ''' </summary>
    Friend WithEvents chkqual As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Puts the default EditorProgram back in the box.
    ''' </summary>
    Friend WithEvents ComEditor2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for the editor, which must be an existing file.
    ''' </summary>
    Friend WithEvents comeditor As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows EditorProgram.
    ''' </summary>
    Friend WithEvents txteditor As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows grid_sel.
    ''' </summary>
    Friend WithEvents chkgridsel As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows Save_Session_On_Close.
    ''' </summary>
    Friend WithEvents chksaveopt As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus14 As System.Windows.Forms.GroupBox
    Friend WithEvents _opt_back_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _opt_back_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _opt_back_0 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Shows prompt_to_close.
    ''' </summary>
    Friend WithEvents chkprompt As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows close_when_all_windows_closed.
    ''' </summary>
    Friend WithEvents chkclose As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus27 As System.Windows.Forms.GroupBox
    Friend WithEvents _optbuttcap_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _optbuttcap_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Label42_2 As System.Windows.Forms.Label
    ''' <summary>
    ''' taskbar_cap_width, which save_dbamdi_options also writes into the Main setting after each
    ''' save.
    ''' </summary>
    Friend WithEvents txtcaplen As System.Windows.Forms.TextBox
    Friend WithEvents _Label42_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' GroupWindowList, which makes add_button put the parent id first in a new button's key.
    ''' </summary>
    Friend WithEvents chkwingroup As System.Windows.Forms.CheckBox
    Friend WithEvents _Label42_3 As System.Windows.Forms.Label
    Friend WithEvents pict44 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows edit_check_number.
    ''' </summary>
    Friend WithEvents chkedcheck As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus24 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Because of the "!", _optenline_0 means edit_newline_top is Yes and _optenline_1 means No.
    ''' </summary>
    Friend WithEvents _optenline_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _optenline_0 As System.Windows.Forms.RadioButton
    Friend WithEvents FramePlus23 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows edit_prompt_insert.
    ''' </summary>
    Friend WithEvents _chkepupd_2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows edit_prompt_delete.
    ''' </summary>
    Friend WithEvents _chkepupd_1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows edit_prompt_update.
    ''' </summary>
    Friend WithEvents _chkepupd_0 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows edit_allow_delete.
    ''' </summary>
    Friend WithEvents chkedel As System.Windows.Forms.CheckBox
    Friend WithEvents pict43 As System.Windows.Forms.Panel
    Friend WithEvents comlockdisx As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows DisableExport.
    ''' </summary>
    Friend WithEvents chkdisableexport As System.Windows.Forms.CheckBox
    Friend WithEvents comlockshowpwd As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows HideShowPassword.
    ''' </summary>
    Friend WithEvents chkshowpwd As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' AllowChangeSharedQueries, limited to its three fixed entries.
    ''' </summary>
    Friend WithEvents cmbsharedqueries As System.Windows.Forms.ComboBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents comlockshared As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows disable_sysmon.
    ''' </summary>
    Friend WithEvents chkmon As System.Windows.Forms.CheckBox
    Friend WithEvents _comallowc_5 As System.Windows.Forms.Button
    Friend WithEvents _comallowc_4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows disable_odbc_admin.
    ''' </summary>
    Friend WithEvents chkodbc As System.Windows.Forms.CheckBox
    Friend WithEvents fpdriver As System.Windows.Forms.GroupBox
    Friend WithEvents lstdriver As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' Shows readonlymode.
    ''' </summary>
    Friend WithEvents chkallows As System.Windows.Forms.CheckBox
    Friend WithEvents _comallowc_0 As System.Windows.Forms.Button
    Friend WithEvents chkdrivers As System.Windows.Forms.CheckBox
    Friend WithEvents _comallowc_1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows adm_hide_adm.
    ''' </summary>
    Friend WithEvents chkadmin As System.Windows.Forms.CheckBox
    Friend WithEvents _comallowc_2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows disable_save_pwd.
    ''' </summary>
    Friend WithEvents chksavepw As System.Windows.Forms.CheckBox
    Friend WithEvents _comallowc_3 As System.Windows.Forms.Button
    Friend WithEvents fpfixed As System.Windows.Forms.GroupBox
    Friend WithEvents txtfixed As System.Windows.Forms.TextBox
    Friend WithEvents pict31 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows OracleNumberFix.
    ''' </summary>
    Friend WithEvents chkoraclefix As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows UseSchemasInTableNames.
    ''' </summary>
    Friend WithEvents chkuseschemas As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows add_top_clause.
    ''' </summary>
    Friend WithEvents chkteradatatop As System.Windows.Forms.CheckBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows teradata_add_sample_clause.
    ''' </summary>
    Friend WithEvents chkteradatasample As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ApplicationCulture, stored as text.
    ''' </summary>
    Friend WithEvents txtcult As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows AutoReconnect.
    ''' </summary>
    Friend WithEvents cmbrecon As System.Windows.Forms.ComboBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows QueryTimeOut.
    ''' </summary>
    Friend WithEvents txttimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows CommitAfterEachQuery.
    ''' </summary>
    Friend WithEvents chkcomquery As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows quotenames.
    ''' </summary>
    Friend WithEvents chkquote As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows useparms.
    ''' </summary>
    Friend WithEvents chkparms As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows oracle_replace_crlf.
    ''' </summary>
    Friend WithEvents chkoracrlf As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows postgres_setlimit.
    ''' </summary>
    Friend WithEvents chkpostlimit As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows add_fetch_rows_for_db2.
    ''' </summary>
    Friend WithEvents chkfetch As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows cont_on_fetch_err.
    ''' </summary>
    Friend WithEvents chkferr As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows rowcount.
    ''' </summary>
    Friend WithEvents chkrowcount As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows deferred_prepare.
    ''' </summary>
    Friend WithEvents chkdefprep As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows discint.
    ''' </summary>
    Friend WithEvents txtdisc As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows autocommit.
    ''' </summary>
    Friend WithEvents chkautocommit As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows uncommitted_read.
    ''' </summary>
    Friend WithEvents chklock As System.Windows.Forms.CheckBox
    Friend WithEvents _Label23_3 As System.Windows.Forms.Label
    Friend WithEvents _Label23_2 As System.Windows.Forms.Label
    Friend WithEvents pict35 As System.Windows.Forms.Panel
    Friend WithEvents FramePlus26 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows SQLAlwaysPromptForSave.
    ''' </summary>
    Friend WithEvents chkalwayssave As System.Windows.Forms.CheckBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows SQLNumRecentEntries.
    ''' </summary>
    Friend WithEvents txtsqlrecent As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows showsaved.
    ''' </summary>
    Friend WithEvents chkshowsaved As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows autosave.
    ''' </summary>
    Friend WithEvents chkautosave As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows dialog.
    ''' </summary>
    Friend WithEvents chkdialog As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows prompt_query.
    ''' </summary>
    Friend WithEvents chkquery As System.Windows.Forms.CheckBox
    Friend WithEvents fpsafe As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows safemode_remembered.
    ''' </summary>
    Friend WithEvents chksafer As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows safemode.
    ''' </summary>
    Friend WithEvents chksafe As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' _optsafeo_0 and _optsafeo_1 set enforce_safemode; if it is Yes/No, _optsafeo_1 stands for
    ''' Yes.
    ''' </summary>
    Friend WithEvents _optsafeo_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _optsafeo_1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Shows safenum.
    ''' </summary>
    Friend WithEvents txtsafe As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents FramePlus3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows DefaultQueryUseAllCols.
    ''' </summary>
    Friend WithEvents chkdefaultsql As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows sql_parse_on_open_query.
    ''' </summary>
    Friend WithEvents chkparsesql As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows sql_retain_comments_at_top.
    ''' </summary>
    Friend WithEvents chkcomm2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows MsgOnError.
    ''' </summary>
    Friend WithEvents chksqlerr As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows SQLShowDisplayButton.
    ''' </summary>
    Friend WithEvents chkdisplaybutt As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows remove_comments.
    ''' </summary>
    Friend WithEvents chkcomm As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows prompt_tran.
    ''' </summary>
    Friend WithEvents chktran As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' allow_more_rows; disabled in evaluation mode, so it is not saved then.
    ''' </summary>
    Friend WithEvents _chkmorerows_0 As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows mult_blank.
    ''' </summary>
    Friend WithEvents chkmultb As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows mult_same_window.
    ''' </summary>
    Friend WithEvents _chkmult_0 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows mult_same_window2.
    ''' </summary>
    Friend WithEvents _chkmult_1 As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' semidelim. Its items ";", "/" and AQTGO are added on the first show, so the choice is by
    ''' position when semidelim is a number option.
    ''' </summary>
    Friend WithEvents cmbdelim As System.Windows.Forms.ComboBox
    Friend WithEvents lbldelim As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pict33 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Opens the job folder, or the default folder when the box is empty.
    ''' </summary>
    Friend WithEvents btngotojob As System.Windows.Forms.Button
    ''' <summary>
    ''' Blanks txtjobdir.
    ''' </summary>
    Friend WithEvents comdefdir8 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtjobdir.
    ''' </summary>
    Friend WithEvents comdirc8 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows job_directory.
    ''' </summary>
    Friend WithEvents txtjobdir As System.Windows.Forms.TextBox
    Friend WithEvents lbljob1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Opens the shared query folder.
    ''' </summary>
    Friend WithEvents btngoshared As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtshareddir.
    ''' </summary>
    Friend WithEvents comdirc7 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows SharedQueryDirectory.
    ''' </summary>
    Friend WithEvents txtshareddir As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    ''' <summary>
    ''' Blanks txtcachedir.
    ''' </summary>
    Friend WithEvents comdefdir6 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtcachedir.
    ''' </summary>
    Friend WithEvents comdirc6 As System.Windows.Forms.Button
    Friend WithEvents txtcachedir As System.Windows.Forms.TextBox
    Friend WithEvents lblcachedir As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    ''' <summary>
    ''' Opens the style folder.
    ''' </summary>
    Friend WithEvents btngotostyle As System.Windows.Forms.Button
    ''' <summary>
    ''' Blanks txtstyledir.
    ''' </summary>
    Friend WithEvents comdefdir5 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtstyledir.
    ''' </summary>
    Friend WithEvents comdirc5 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows report_styles_directory.
    ''' </summary>
    Friend WithEvents txtstyledir As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    ''' <summary>
    ''' Opens the layout folder.
    ''' </summary>
    Friend WithEvents btngotolayout As System.Windows.Forms.Button
    ''' <summary>
    ''' Blanks txtlayoutdir.
    ''' </summary>
    Friend WithEvents comdefdir4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtlayoutdir.
    ''' </summary>
    Friend WithEvents comdirc4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows LayoutDirectory.
    ''' </summary>
    Friend WithEvents txtlayoutdir As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    ''' <summary>
    ''' Opens the history folder.
    ''' </summary>
    Friend WithEvents btngohist As System.Windows.Forms.Button
    ''' <summary>
    ''' Opens the query folder.
    ''' </summary>
    Friend WithEvents btngosaved As System.Windows.Forms.Button
    ''' <summary>
    ''' Opens the default folder.
    ''' </summary>
    Friend WithEvents btngodef As System.Windows.Forms.Button
    ''' <summary>
    ''' Blanks txthistdir.
    ''' </summary>
    Friend WithEvents comdefdir3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txthistdir.
    ''' </summary>
    Friend WithEvents comdirc3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows histdir.
    ''' </summary>
    Friend WithEvents txthistdir As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Fills in get_default_directory("q").
    ''' </summary>
    Friend WithEvents comdefdir2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Fills in get_default_directory("c").
    ''' </summary>
    Friend WithEvents comdefdir1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtquerydir.
    ''' </summary>
    Friend WithEvents comdirc2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtcfgdir.
    ''' </summary>
    Friend WithEvents comdirc1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Fills in get_default_directory("d").
    ''' </summary>
    Friend WithEvents comdefdir0 As System.Windows.Forms.Button
    ''' <summary>
    ''' Browses for txtdefdir.
    ''' </summary>
    Friend WithEvents comdirc0 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows QueryDir.
    ''' </summary>
    Friend WithEvents txtquerydir As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows CfgDir.
    ''' </summary>
    Friend WithEvents txtcfgdir As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows DefDir; every Go to button opens this folder when its own box is empty.
    ''' </summary>
    Friend WithEvents txtdefdir As System.Windows.Forms.TextBox
    Friend WithEvents _Label2_1 As System.Windows.Forms.Label
    Friend WithEvents _Label2_0 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents pict41 As System.Windows.Forms.Panel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows audit_date.
    ''' </summary>
    Friend WithEvents chkaudd As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows audit_results.
    ''' </summary>
    Friend WithEvents chkaudq As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows audit_rows.
    ''' </summary>
    Friend WithEvents txtaudrow As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows audit_Width.
    ''' </summary>
    Friend WithEvents txtaudcols As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows audit_sels.
    ''' </summary>
    Friend WithEvents chkauds As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows audit_on.
    ''' </summary>
    Friend WithEvents chkaudon As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' audit_dir; folder_box returns it for any button name it doesn't list.
    ''' </summary>
    Friend WithEvents txtauddir As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Browses for txtauddir through folder_box's fallback.
    ''' </summary>
    Friend WithEvents comaud As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows audit_file.
    ''' </summary>
    Friend WithEvents txtaduf As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Opens the audit folder through folder_box's fallback.
    ''' </summary>
    Friend WithEvents comaudview As System.Windows.Forms.Button
    Friend WithEvents _Label20_3 As System.Windows.Forms.Label
    Friend WithEvents _Label20_2 As System.Windows.Forms.Label
    Friend WithEvents _Label20_1 As System.Windows.Forms.Label
    Friend WithEvents _Label20_0 As System.Windows.Forms.Label
    Friend WithEvents pict47 As System.Windows.Forms.Panel
    Friend WithEvents FramePlus9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' _optcan_0 to _optcan_2 make up the radio array for asyncmode; the checked index is the
    ''' value.
    ''' </summary>
    Friend WithEvents _optcan_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _optcan_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _optcan_0 As System.Windows.Forms.RadioButton
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Imports options from a file.
    ''' </summary>
    Friend WithEvents menimp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Lists the non-default options in a message box.
    ''' </summary>
    Friend WithEvents menexpoptV As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Exports only the non-default options.
    ''' </summary>
    Friend WithEvents menexp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Exports every option.
    ''' </summary>
    Friend WithEvents menexpall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Shows each control's option name as its tooltip.
    ''' </summary>
    Friend WithEvents mennames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Saves without closing.
    ''' </summary>
    Friend WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shows the default values without saving them.
    ''' </summary>
    Friend WithEvents mendefault As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Closes without saving, like Cancel.
    ''' </summary>
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Holds the pages until the first show, which moves each page's panel onto the form.
    ''' </summary>
    Friend WithEvents tc As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Each tab page that has a control yields one tree node.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
    Friend WithEvents pict1393 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnass As System.Windows.Forms.Button
    Friend WithEvents gp3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents btnerrs As System.Windows.Forms.Button
    Friend WithEvents gpdbug As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Browses for the debug file, which may be a new name.
    ''' </summary>
    Friend WithEvents btndebug As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows DebugFileName.
    ''' </summary>
    Friend WithEvents txtdbug As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' dbug_mode; after a save, dbug is set from it.
    ''' </summary>
    Friend WithEvents chkdebug As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Views the current debug file.
    ''' </summary>
    Friend WithEvents comtrace As System.Windows.Forms.Button
    ''' <summary>
    ''' Deletes the current debug file.
    ''' </summary>
    Friend WithEvents comdbugc As System.Windows.Forms.Button
    Friend WithEvents fptrace As System.Windows.Forms.GroupBox
    Friend WithEvents comtracclr As System.Windows.Forms.Button
    Friend WithEvents chkodbcon As System.Windows.Forms.CheckBox
    Friend WithEvents comov As System.Windows.Forms.Button
    Friend WithEvents txtotrc As System.Windows.Forms.TextBox
    Friend WithEvents comotrcf As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TabPage22 As System.Windows.Forms.TabPage
    Friend WithEvents pict1429 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows GetProfileName(db), which is also called when db is Nothing.
    ''' </summary>
    Friend WithEvents txtprof1 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents lblprof As System.Windows.Forms.Label
    Friend WithEvents pnlprofb As System.Windows.Forms.Panel
    Friend WithEvents comprofsave As System.Windows.Forms.Button
    Friend WithEvents comprofup As System.Windows.Forms.Button
    Friend WithEvents comprofdown As System.Windows.Forms.Button
    Friend WithEvents comprofreset As System.Windows.Forms.Button
    Friend WithEvents comprofdel As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents xgprof As Xceed.Grid.GridControl
    Friend WithEvents drtp As Xceed.Grid.DataRow
    Friend WithEvents cmrP As Xceed.Grid.ColumnManagerRow
    Friend WithEvents TabPage23 As System.Windows.Forms.TabPage
    Friend WithEvents picc1429 As System.Windows.Forms.Panel
    Friend WithEvents lblprofopt As System.Windows.Forms.Label
    Friend WithEvents pnlprofoptb As System.Windows.Forms.Panel
    Friend WithEvents comfont As System.Windows.Forms.Button
    Friend WithEvents comcolor As System.Windows.Forms.Button
    Friend WithEvents comporef As System.Windows.Forms.Button
    Friend WithEvents compodel As System.Windows.Forms.Button
    Friend WithEvents composave As System.Windows.Forms.Button
    Friend WithEvents xgprofopt As Xceed.Grid.GridControl
    Friend WithEvents drtO As Xceed.Grid.DataRow
    Friend WithEvents cmrO As Xceed.Grid.ColumnManagerRow
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cmbprof As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage24 As System.Windows.Forms.TabPage
    Friend WithEvents pict1426 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows Intellisense_ShowKeywordsOnTab.
    ''' </summary>
    Friend WithEvents chkintkey As System.Windows.Forms.CheckBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows Intellisense_ShowVals.
    ''' </summary>
    Friend WithEvents chkintvals As System.Windows.Forms.CheckBox
    Friend WithEvents _comsyned_0 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows Intellisense_MaxItems.
    ''' </summary>
    Friend WithEvents txtintmax As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows Intellisense_ShowColumns.
    ''' </summary>
    Friend WithEvents chkintcol As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows Intellisense_ShowTables.
    ''' </summary>
    Friend WithEvents chkinttab As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage25 As System.Windows.Forms.TabPage
    Friend WithEvents pict1394 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows dbasql_use_queryname_in_toolbar.
    ''' </summary>
    Friend WithEvents chksqlcaption As System.Windows.Forms.CheckBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TabPage26 As System.Windows.Forms.TabPage
    Friend WithEvents pict1392 As System.Windows.Forms.Panel
    Friend WithEvents TabPage27 As System.Windows.Forms.TabPage
    Friend WithEvents pict1427 As System.Windows.Forms.Panel
    Friend WithEvents chkdefqry As System.Windows.Forms.CheckBox
    Friend WithEvents chkassqry As System.Windows.Forms.CheckBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents btnassrem As System.Windows.Forms.Button
    Friend WithEvents chkdefxcf As System.Windows.Forms.CheckBox
    Friend WithEvents chkassxcf As System.Windows.Forms.CheckBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents chkdefxls As System.Windows.Forms.CheckBox
    Friend WithEvents chkdefdbf As System.Windows.Forms.CheckBox
    Friend WithEvents chkdefmdb As System.Windows.Forms.CheckBox
    Friend WithEvents chkdefddl As System.Windows.Forms.CheckBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents chkdefsql As System.Windows.Forms.CheckBox
    Friend WithEvents btnassoc As System.Windows.Forms.Button
    Friend WithEvents chkassxl As System.Windows.Forms.CheckBox
    Friend WithEvents chkassdbf As System.Windows.Forms.CheckBox
    Friend WithEvents chkassddl As System.Windows.Forms.CheckBox
    Friend WithEvents chkasssql As System.Windows.Forms.CheckBox
    Friend WithEvents chkassacc As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage28 As System.Windows.Forms.TabPage
    Friend WithEvents pict1428 As System.Windows.Forms.Panel
    Friend WithEvents txtadjcolwidth As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' dbadata_fontscript, filled from the chosen font's GdiCharSet.
    ''' </summary>
    Friend WithEvents txtfontscript As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows dbadata_fontsize.
    ''' </summary>
    Friend WithEvents txtfontS As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Puts the grid font defaults in the boxes.
    ''' </summary>
    Friend WithEvents btnfontdef As System.Windows.Forms.Button
    ''' <summary>
    ''' Picks the grid font.
    ''' </summary>
    Friend WithEvents btnfont As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows dbadata_fontname.
    ''' </summary>
    Friend WithEvents txtfont As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    ''' <summary>
    ''' Resets the highlighted-row colour sample.
    ''' </summary>
    Friend WithEvents btndefh As System.Windows.Forms.Button
    ''' <summary>
    ''' grid_highlighted_row_color, kept in this box's BackColor.
    ''' </summary>
    Friend WithEvents txtcolorh As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Picks the highlighted-row colour.
    ''' </summary>
    Friend WithEvents btncolorh As System.Windows.Forms.Button
    Friend WithEvents Label79 As System.Windows.Forms.Label
    ''' <summary>
    ''' Resets the fixed-column colour sample.
    ''' </summary>
    Friend WithEvents btncfdef As System.Windows.Forms.Button
    ''' <summary>
    ''' grid_fixedcols_back, kept in this box's BackColor.
    ''' </summary>
    Friend WithEvents txtcolorf As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Picks the fixed-column colour.
    ''' </summary>
    Friend WithEvents btncfback As System.Windows.Forms.Button
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents btnseldef As System.Windows.Forms.Button
    Friend WithEvents txtsel As System.Windows.Forms.TextBox
    Friend WithEvents btnselback As System.Windows.Forms.Button
    Friend WithEvents btnselfore As System.Windows.Forms.Button
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents comstylef As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows stylesheet_name.
    ''' </summary>
    Friend WithEvents cmbstyle As System.Windows.Forms.ComboBox
    Friend WithEvents comstylee As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows grid_show_splitter.
    ''' </summary>
    Friend WithEvents chkfixedsplit As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows maxwidth.
    ''' </summary>
    Friend WithEvents txtmaxcolwidth As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows maxheight.
    ''' </summary>
    Friend WithEvents txtmaxrowheight As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows minheight.
    ''' </summary>
    Friend WithEvents txtminrowheight As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shows enable_drag_select.
    ''' </summary>
    Friend WithEvents chkdragsel As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows showrownum.
    ''' </summary>
    Friend WithEvents chkrowid As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows showgby.
    ''' </summary>
    Friend WithEvents chkgrp As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows showrowvar.
    ''' </summary>
    Friend WithEvents chkshowv As System.Windows.Forms.CheckBox
    Friend WithEvents _Label15_2 As System.Windows.Forms.Label
    Friend WithEvents _Label15_1 As System.Windows.Forms.Label
    Friend WithEvents _Label15_0 As System.Windows.Forms.Label
    Friend WithEvents TabPage29 As System.Windows.Forms.TabPage
    Friend WithEvents pict1517 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows mult_result_sets.
    ''' </summary>
    Friend WithEvents chkmultresult As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows use_brak_for_noparm_proc.
    ''' </summary>
    Friend WithEvents chknoparms As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows bind_to_char_timestamp.
    ''' </summary>
    Friend WithEvents chkbindts As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows support_unsigned_integers.
    ''' </summary>
    Friend WithEvents chkuint As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows EnableMultResults.
    ''' </summary>
    Friend WithEvents chkmultenab As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows use_getdata_all.
    ''' </summary>
    Friend WithEvents chkgetall As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows execdirect.
    ''' </summary>
    Friend WithEvents chkexecdirect As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows bind_as_char.
    ''' </summary>
    Friend WithEvents chknative As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage30 As System.Windows.Forms.TabPage
    Friend WithEvents pict1611 As System.Windows.Forms.Panel
    Friend WithEvents chkfks As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage31 As System.Windows.Forms.TabPage
    Friend WithEvents pict1807 As System.Windows.Forms.Panel
    Friend WithEvents chkdlbox As System.Windows.Forms.CheckBox
    Friend WithEvents chkldlprompt As System.Windows.Forms.CheckBox
    Friend WithEvents comdldef As System.Windows.Forms.Button
    Friend WithEvents txtdlmode As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents btndldir As System.Windows.Forms.Button
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtdldir As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows DLProfileName, the last entry in option_controls.
    ''' </summary>
    Friend WithEvents txtdlprof As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label

End Class
