''' <summary>
''' A parameter of a batch run or script ($name in the SQL), as the command line, the parms file
''' and the "--aqt parms" commands set it.
''' </summary>
Friend Class aqt_batch_parms
    Public Name As String = ""
    Public Value As String = ""
    Public Desc As String = ""
    Public pwd As Boolean ' kept encrypted in the parms file
    Public dropdown As String = ""
    Public filedir As String = ""
    Public filetype As String = ""
    Public idparm As String = ""
End Class
