Imports aqtdbinterface

Partial Class dbarunproc

    ''' <summary>
    ''' Reads the parameters of the chosen procedure (proc_creator, proc_name) into parminfo, one
    ''' aqtparminfo each in their order, and sets the names and counts that the call is built from.
    ''' </summary>
    Private Sub get_proc_info()
        Try
            Dim cr As String = IIf(proc_creator_id <> "", proc_creator_id, proc_creator)
            Dim pn As String = IIf(proc_id <> "", proc_id, proc_name)
            procname = proc_name
            procnamefull = get_tabname(db, proc_creator, proc_name, True, "", False, False, "")
            procretval = False
            getODBCProcCols(db, cr, pn, "")
            parminfo = New Collection
            For i As Integer = 1 To procparmnum
                Dim p As New aqtparminfo
                p.parmname = query_results(i, 1)
                p.parmptype = CShort(Val(query_results(i, 2)))
                p.parmtype = CShort(Val(query_results(i, 3)))
                p.parmprec = CInt(Val(query_results(i, 4)))
                p.parmdtype = query_results(i, 5)
                p.parmscale = CShort(Val(query_results(i, 6)))
                p.parmnulls = IIf(query_results(i, 7) = "Y", 1, 0)
                parminfo.Add(p)
            Next
        Catch ex As Exception
            err_msg_simple("dbarunproc > get_proc_info: ", ex.Message, "")
        End Try
    End Sub

End Class
