'-- The query builder's model (dbagui and its dialogs build and read it): held in dbaguits, so that
'-- both QTab and dbaguits.QTab name the same class.
Partial Friend Module dbaguits

    ''' <summary>
    ''' How the query builder lays out the SQL it generates (the Options tab of dbagui).
    ''' Cases: colnames_case and tabnames 0 as is, 1 lower, 2 upper, 3 sentence; keywords_case 0
    ''' lower, 1 upper, 2 sentence. tabid_opt (the table id): 0 first characters, 1 unqualified
    ''' table name, 2 none, 3 sequential letter, 4 last characters.
    ''' </summary>
    Public Class QOptions
        Public colnames_case As Short
        Public tabnames As Short
        Public keywords_case As Short
        Public inner_jtype As Short    ' 0 "Tab1, Tab2" with the join in WHERE, 1 INNER JOIN
        Public outer_jtype As Short    ' 0 LEFT OUTER JOIN, 1 the database's old outer join form
        Public tabb As Short           ' line breaks: before each table name
        Public onb As Short            ' before ON clauses
        Public keyb As Short           ' before keywords
        Public whereb As Short         ' before each where condition
        Public colb As Short           ' columns: 0 on one line, 1 lines of 60 at most, 2 one a line
        Public qual As Boolean         ' always qualify columns with the table id
        Public qualcase As Boolean
        Public ordnames As Short       ' order by: 0 names, 1 numbers, 2 aliases
        Public groupnames As Short     ' group by: 0 names, 1 numbers, 2 aliases
        Public selast As Boolean       ' "select *" when every column of one table is chosen
        Public tabid_opt As Short
        Public tabid_numchars As Integer
        Public tabid_numchars_end As Integer
        Public tabid_numchars_off As Integer
        Public tabid_numchars_end_off As Integer
        Public savepos As Boolean
        Public newcols As Boolean
        Public sortcols As Boolean
        Public useAS As Boolean
        Public QualCol As Boolean
        Public format_case As Boolean
        Public show_correl_first As Boolean
        Public comma_before_colname As Boolean
        Public WithGenCols As Boolean

        Public Sub New()
            LoadOptions(Nothing)
        End Sub

        ''' <summary>The layout the builder starts with.</summary>
        Public Sub LoadOptions(ByVal db As AQTDatabase)
            colnames_case = 0 : tabnames = 0 : keywords_case = 1
            inner_jtype = 1 : outer_jtype = 0
            tabb = 0 : onb = 1 : keyb = 1 : whereb = 1 : colb = 2
            qual = False : qualcase = False
            ordnames = 0 : groupnames = 0
            selast = True
            tabid_opt = 3
            tabid_numchars = 1 : tabid_numchars_end = 1
            tabid_numchars_off = 0 : tabid_numchars_end_off = 0
            savepos = True : newcols = True : sortcols = False
            useAS = False : QualCol = False : format_case = True
            show_correl_first = False : comma_before_colname = False : WithGenCols = False
        End Sub

        ''' <summary>A keyword in the chosen case.</summary>
        Public Function kw(ByVal s As String) As String
            Select Case keywords_case
                Case 0 : Return LCase(s)
                Case 2 : Return docase(s, 3, True)
            End Select
            Return UCase(s)
        End Function
    End Class

End Module
