' Handles several events of the dbasql form: a create menu that dispatches on each item's tag,
' column-filter text box events, and an explain action with its cost text, plus small types for
' edit history, keyword and context classification, and keyword formatting. Filter typing reloads
' the column list through loadcollist and then recolours the box. Enter and Leave hand the
' "Filter" placeholder to FilterEnter and FilterReset. Most handlers swallow exceptions, so
' failures leave the form unchanged.
#Region "Imports"

Imports aqtadmin
Imports aqtinterface

Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Edit

#End Region
Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    Private Sub mencret_DropDownItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mencret.DropDownItemClicked
        Dim sval As String

        ' The tag is either "c", which runs the DDL handler, or a numeric action code held as
        ' text.
        sval = e.ClickedItem.Tag

        If sval = "c" Then
            menddl_Click(Nothing, Nothing)
        Else
            ' Val reads leading digits, so a tag of "12" becomes 12, and a non-numeric tag gives
            ' 0, which CShort then passes on as action 0.
            Dim l_val = Val(sval)
            adm_do_action(CShort(l_val))
        End If


    End Sub


    Private Sub txtcolfilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim txtbox As ToolStripTextBox
            txtbox = sender
            ' The box's current text is the filter for the columns of collist_tab.
            loadcollist(collist_tab, txtbox.Text) 'add filter
            SetFilterColour(txtbox)
        Catch ex As Exception
            'could error if not yet loaded
        End Try
    End Sub

    Private Sub txtcolfilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim txtbox As ToolStripTextBox
            txtbox = sender
            FilterEnter(txtbox, "Filter")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtcolfilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim txtbox As ToolStripTextBox
            txtbox = sender
            FilterReset(txtbox, "Filter")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub menexplain2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexplain2.Click
        Dim sql As String
        sql = ModEdit.GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
        do_sql(sql, "X", "", "", False, True, "", Nothing, Nothing, True)
    End Sub

    ''' <summary>
    ''' Returns "Query Cost is " plus the cost text, or an empty string if the lookup throws, so
    ''' callers never see the exception.
    ''' </summary>
    Private Function GetExplainCost(explainid As String, stmtno As Integer) As String
        Dim result As String = ""
        Try
            Dim t As String = modvx.get_explain_cost(db, explainid, stmtno, "", statsql)
            result = "Query Cost is " & t
        Catch ex As Exception
        End Try

        Return result
    End Function

#Region "DirectorControl"
    ''' <summary>
    ''' One history entry: the SQL text, its cursor position, query name and change number.
    ''' </summary>
    Private Class Hist
        Public txt As String
        Public cpos As Short
        Public qname As String
        Public change_no As Int32
    End Class

    Enum KeywordType
        NotFound = 0
        Sel = 1
        OrderBY = 2
        GroupBy = 3
        SetStmt = 4
        Where = 5
        From = 6
        Update = 7
        Into = 8
        OnStmt = 9
        Jon = 10
    End Enum

    Enum ShowContextType
        Keyword = 1
        Column = 2
        Schema = 3
        WhereDialog = 4
        AliasCol = 5
        None = 6
        Table = 7
        Vals = 8
        BlankSQL = 9
        From = 10
    End Enum

#End Region

#Region "New Rich Edit"
    ''' <summary>
    ''' Add Keywords Class
    ''' Holds a keyword together with the format it is to take on.
    ''' </summary>
    Public Class AddKeywords
        ''' the word to add
        Public keyword As String
        ''' The format it is to take on
        Public format As String

        ''' <summary>
        ''' Takes the word and format and stores them.
        ''' </summary>
        Public Sub New(ByVal key_word As String, ByVal fmt As String)

            keyword = key_word
            format = fmt
        End Sub

    End Class


#End Region


End Class
