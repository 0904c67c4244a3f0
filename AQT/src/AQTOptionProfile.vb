''' <summary>
''' An option profile: options that apply to the connections it matches (GetProfileForDbs).
''' Each profile is one value under the Profiles key; its data is
''' "ProfileName;DSN;DBType;Database;UserId;OraclePriv", and a blank field matches any connection.
''' Its options are the values of the key Profiles\ProfileName beside it, one per option name.
''' </summary>
Public Class AQTOptionProfile
    Public ProfileName As String = ""
    Public DSN As String = ""
    Public DBType As String = ""
    Public Database As String = ""
    Public UserId As String = ""
    Public OraclePriv As String = ""
    Public locked As Boolean
    Private profile_options As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal profile_string As Object, ByVal is_locked As Boolean)
        Dim a() As String = Split(CStr(profile_string) & ";;;;;", ";")
        ProfileName = a(0)
        DSN = a(1)
        DBType = a(2)
        Database = a(3)
        UserId = a(4)
        OraclePriv = a(5)
        locked = is_locked
    End Sub

    Public Sub LoadProfileOptions()
        Dim key As Microsoft.Win32.RegistryKey
        profile_options.Clear()
        If locked Then
            key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(LocalMachineRegName & "Profiles\" & ProfileName)
        Else
            key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(CurrentUserRegName & "Profiles\" & ProfileName)
        End If
        If key Is Nothing Then Exit Sub
        For Each optname As String In key.GetValueNames()
            If optname <> "" Then profile_options(optname) = CStr(key.GetValue(optname))
        Next
        key.Close()
    End Sub

    ''' <summary>The profile's value of an option as saved, or Nothing when the profile leaves it alone.</summary>
    Public Function GetOptionValue(ByVal optname As String) As String
        Dim s As String = Nothing
        If profile_options.TryGetValue(optname, s) Then Return s
        Return Nothing
    End Function
End Class
