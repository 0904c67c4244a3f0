' The options job: options saved through the registry and read back at the next start, with aqtoptions.txt beside
' the program overriding the saved value.
Public Class OptionsTests

    <Fact>
    Public Sub SavedOptionIsReadBackAndTheOptionsFileOverridesIt()
        init_Options()
        Dim maxrows As Object = opt.maxrows.value, timeout As Object = opt.timeout.value ' as saved, to save back
        opt.maxrows.value = 77
        opt.timeout.value = 45
        opt.SaveOptions()

        Dim optfile As String = System.IO.Path.Combine(Global.AQT.My.MyProject.Application.Info.DirectoryPath, "aqtoptions.txt")
        System.IO.File.WriteAllText(optfile, "timeout=12" & vbCrLf)
        Try
            init_Options()
            Assert.Equal(77, CInt(opt.maxrows.value))
            Assert.Equal(12, CInt(opt.timeout.value))
        Finally
            System.IO.File.Delete(optfile)
            opt.maxrows.value = maxrows : opt.maxrows.SaveValue(OPTIONS)
            opt.timeout.value = timeout : opt.timeout.SaveValue(OPTIONS)
        End Try
    End Sub

End Class
