''' <summary>
''' One section of an admin object's property window ("section=(name,style,show)" in the cfg); a
''' parameter's SectionNo is its position in the object's sections.
''' </summary>
Friend Class admsection
    Public SectionName As String = ""
    Public style As String = ""
    Public showsection As String = ""
End Class
