Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form

    Private WithEvents xgex As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow

    ''' <summary>
    ''' Closing hands the form to dbamdi.do_unload, and any exception from it is swallowed, so a
    ''' failure there never stops the form from closing.
    ''' </summary>
    Private Sub dbachart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            dbamdi.do_unload(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dbachart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    End Sub

    Private Sub dbachart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The loading_form flag stays True for the whole load and is reset after the Try
            ' block, so it is cleared even when loading fails and the error is reported.
            loading_form = True
            initialise_form(Me, False)

            Call set_backcolor(Me, db)
            sc.BackColor = Me.BackColor
            sc.SplitterDistance = 300
            SetBoxColors(Color.LightGray)

            showcaption = 0
            Dim button_caption As String = "Chart results"
            ' The sequence counter is incremented before add_button is called, so each chart
            ' window registers its button with a new number.
            dbachart_seq += 1S
            button_id = dbamdi.add_button(Me, "chart", button_caption, "G", dbachart_seq, sbutt, parent_butt_id)

            HaveDoneChartMessage = False
            lblmsg.Text = do_msg()

            init_ts(ts)

            ' This is only the fallback list: show_toolbar passes it to get_toolbar_info, which
            ' returns the list actually used.
            default_toollist = "ChartLock,save,print,,charttype:a,,chart3d,charthor,,ChartRefresh"
            toolbar_id = "chart"

            ' The toolbar is built before the defaults, list boxes and grid are set up, so the
            ' charttype drop-down exists before any chart is drawn.
            show_toolbar()
            set_defaults()
            load_charttype_listboxes()
            setup_grid()

            Dim have_shown_message As Boolean = False
            ' Columns are loaded here only for a new chart with no script; when the xg grid is set
            ' it is used in place of chart.querycols.
            If openexistingchart = False And chartspec = "" Then
                If xg IsNot Nothing Then
                    load_cols(xg)
                Else
                    load_cols(chart.querycols, have_shown_message)
                End If

                HaveLoadedCols = True   'stop the column change event from occurring (for the testing)

                ' The warning appears only when no column reached lstdata and have_shown_message
                ' is still False after load_cols; in the xg branch that flag is never passed, so
                ' it stays False.
                If lstdata.Items.Count = 0 And have_shown_message = False Then
                    MsgBox("Your table does not have any numeric columns; as a result it cannot be charted", vbExclamation)
                End If
            End If

            ' Exactly one source is chosen, in this order: an existing chart opened for viewing,
            ' then a script in chartspec, then a saved chart file that exists, and otherwise a new
            ' chart.
            If openexistingchart Then
                open_chart_for_viewing(SaveFileName)
            ElseIf chartspec <> "" Then
                'a charting script has been sent to the screen
                SetupChartNum(False)
                SaveFileName = chart.FromScript(chartspec, True)
                ' When the name returned from the script has no directory part, it is placed under
                ' the query directory option, so the later load reads a full path.
                If file_dir(SaveFileName) = "" Then SaveFileName = opt.querydir.value & "\" & SaveFileName

                'load the columns to the Listboxes
                load_cols(chart.querycols, have_shown_message)

                'set up chart properties list using the query (this will just populate a chart props variable)
                load_chart_file(SaveFileName, False, True, False, False, True)
                SetListBoxes()
                do_chart(False, False, True, False, False)
                haveloadedlayout = True
            ElseIf fileexists(SaveFileName, True) Then
                SetupChartNum(False)
                load_chart_file(SaveFileName, False, True, True, False, True)
                SetListBoxes()
                do_chart(False, False, True, False, False)
            Else
                SetupChartNum(True)
                do_chart(False, False, True, False, False)
            End If
            Call set_caption()

            ' The orientation is read from the first chart's style after the chart is built, so it
            ' reflects whatever the loaded file or script set.
            Dim Horizontal As Boolean = (xc.Charts(0).PredefinedChartStyle = Xceed.Chart.Core.PredefinedChartStyle.HorizontalLeft)
            ' New charts apply the orientation through ChartHorizontal, while charts opened for
            ' viewing only sync the check box and toolbar button to it.
            If openexistingchart = False Then
                'load listboxes and interface
                'Set default information
                load_lstseries(lstSeries, 0)

                'Load the Series in the List boxes and show the details for the active series
                Load_Series_Info()

                'only carries out the chart change routine
                ChartHorizontal(Horizontal)
            Else
                'show the menu
                chkhoriz.Checked = Horizontal
                butt_setchecked(ts, "charthor", Horizontal)
            End If
            chkScaling.Checked = chart.ScalingSelected
            Chart3d(chart(xc))
            If menToolbar IsNot Nothing Then menToolbar.Checked = xct.Visible

            MyBase.Show()
            ' The resize runs after the form is shown.
            Call do_resize()

        Catch ex As Exception
            err_msg_simple("dbachart > Load: ", ex.Message, "")
        End Try

        loading_form = False
    End Sub

    Public Sub SetupChartNum(ByVal NewChart As Boolean)
        Try


        Catch ex As Exception
        End Try
    End Sub

    Public Sub SetHeader(ByVal caption As String)
        ' The caption is written into header slot 0 of the chart control xc.
        Call chart.SetHeaderFooterText(xc, caption, 0)
    End Sub

    Public Sub New()
        MyBase.New()

        '------------------------------------------------------------------------------------
        ' Initialises the form. Generally leave this section alone!
        '------------------------------------------------------------------------------------
        Try
            InitializeComponent()
            ' The form becomes a child of the dbamdi window, which is shown so the child has a
            ' visible parent.
            Me.MdiParent = dbamdi
            Call dbamdi.Show()

            ' Load reads these fields, so values a caller sets after construction and before the
            ' form loads decide which branch Load takes.
            chartspec = ""
            openexistingchart = False
            Me.HaveLoadedCols = False

        Catch ex As Exception
        End Try
        '------------------------------------------------------------------------------------
    End Sub

    Private Sub show_toolbar()
        Try
            Me.toollist = get_toolbar_info(toolbar_id, default_toollist, showcaption, 1)
            Call setup_toolbar_ts(ts, toolbar_id, toollist, showcaption)

            'load toolbar drop down items
            If ts.Items("charttype") IsNot Nothing Then
                With CType(ts.Items("charttype"), ToolStripDropDownButton)
                    ' The items are cleared first, so calling this again does not add the chart
                    ' types twice.
                    .DropDownItems.Clear()
                    Call add_toolbar_dropdownitem(CType(ts.Items("charttype"), ToolStripDropDownButton), "Bar", "chartbar", "chartbar", False, "", True)
                    Call add_toolbar_dropdownitem(CType(ts.Items("charttype"), ToolStripDropDownButton), "Line", "chartline", "chartline", False, "", True)
                    Call add_toolbar_dropdownitem(CType(ts.Items("charttype"), ToolStripDropDownButton), "Pie", "chartpie", "chartpie", False, "", True)
                    Call add_toolbar_dropdownitem(CType(ts.Items("charttype"), ToolStripDropDownButton), "Area", "chartarea", "chartarea", False, "", True)
                    Call add_toolbar_dropdownitem(CType(ts.Items("charttype"), ToolStripDropDownButton), "Point", "chartpoint", "chartpoint", False, "", True)
                    Call add_toolbar_dropdownitem(CType(ts.Items("charttype"), ToolStripDropDownButton), docase("bubble", 3, False), "chartbubble", "chartbubble", False, "", True)
                    ' Each chart-type entry is wired to MenuItemClicked.
                    For Each chartmnu As ToolStripMenuItem In .DropDownItems
                        AddHandler chartmnu.Click, AddressOf MenuItemClicked
                    Next
                End With
            End If
        Catch ex As Exception
            err_msg_simple("dbachart > show_toolbar: ", ex.Message, "")
        End Try
    End Sub

End Class
