''' <summary>
''' The rules of the shared routines that every window rests on.
''' </summary>
Public Class ModuleTests
    Inherits ProgramTest

    ''' <summary>
    ''' A quoted path returns the text inside the quotes. An unquoted Windows path ends after ".exe"
    ''' in any case, even with spaces before it. A Unix path ends at the first space, or is the
    ''' whole text if there is none.
    ''' </summary>
    <Theory>
    <InlineData("""C:\A B\a.exe"" -x", "C:\A B\a.exe")>
    <InlineData("C:\Program Files\app.EXE /min", "C:\Program Files\app.EXE")>
    <InlineData("/usr/bin/xclock -digital", "/usr/bin/xclock")>
    <InlineData("/usr/bin/xclock", "/usr/bin/xclock")>
    Public Sub GetPath_FindsTheProgramFileOfACommandLine(command As String, file As String)
        Assert.Equal(file, my_Get_Path(command))
    End Sub

    <Fact>
    Public Sub ConfigSave_ReplacesAndDeletesOneKey_KeepsTheOthers()
        ' Keys may hold spaces and slashes. A second save replaces the value, and the fourth
        ' argument set to True removes the line, leaving only "key=value" lines for the other
        ' keys.
        Dim file As String = UserFile("Normal")
        Config_Save("/opt/a b/run", "First", file, False, True)
        Config_Save("/opt/other", "Other", file, False, True)
        Config_Save("/opt/a b/run", "Second", file, False, True)
        Assert.Equal("Second", Config_Read("/opt/a b/run", file, True))
        Config_Save("/opt/a b/run", "", file, True, True)
        Assert.Equal("", Config_Read("/opt/a b/run", file, True))
        Assert.Equal({"/opt/other=Other"}, IO.File.ReadAllLines(file))
        ' The default settings file, passed as "", is left untouched by saves to the user file.
        Assert.Equal("", Config_Read("timerDelay", "", True))
    End Sub
End Class
