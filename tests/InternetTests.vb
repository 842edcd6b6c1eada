''' <summary>
''' The update check, the check of the program file and the statistics address, against the
''' program's site on this machine.
''' </summary>
Public Class InternetTests
    Inherits ProgramTest

    <Fact>
    Public Sub CheckForUpdates_SaysLatest_OffersNewer_ReportsUnreachableSite()
        ' With no server on the site address, the first check produces a single box saying the
        ' site could not be reached.
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       config.Button_CheckUpdates.PerformClick()
                       Assert.StartsWith("The site " & WEB_Site_URL & " could not be reached.", Assert.Single(Boxes.Texts))
                       ' The site publishes the same version and the build's own MD5. Disposing it
                       ' stops the server after the click.
                       Using New Site(PRG_Version, Site.BuildMD5())
                           config.Button_CheckUpdates.PerformClick()
                       End Using
                       Assert.Equal("You are using the latest version of My Startup Delayer (v1.0).", Boxes.Texts(1))
                       ' A newer version adds no box. Instead it opens Form_VerDwl, showing both
                       ' versions, and its button hands the download page to the browser.
                       Using New Site("9.9", Site.BuildMD5())
                           config.Button_CheckUpdates.PerformClick()
                       End Using
                       Assert.Equal(2, Boxes.Texts.Count)
                       Dim offer As Form_VerDwl = Forms.Form_VerDwl
                       Assert.True(offer.Visible)
                       Assert.Equal("Your version: 1.0" & vbNewLine & "New version: 9.9", offer.Label_Version.Text)
                       offer.Button_Download.PerformClick()
                       Assert.Equal({WEB_Site_URL & "download.html"}, Opened(1))
                   End Sub)
    End Sub

    <Fact>
    Public Sub OpeningConfig_ChecksSilently_WarnsOnlyOfAForeignProgramFile()
        ' When the site matches this build, the check made on opening Config stays silent: after
        ' half a second there is no box and no offer.
        Using New Site(PRG_Version, Site.BuildMD5())
            OnUIThread(Sub()
                           Start()
                           Pump(0.5)
                           Assert.Empty(Boxes.Texts)
                           Assert.False(Forms.Form_VerDwl.Visible)
                       End Sub)
        End Using
        ' Here the published MD5 is not the build's. The offer still appears, along with one
        ' warning box about the program file.
        Using New Site("9.9", "0123456789abcdef0123456789abcdef")
            OnUIThread(Sub()
                           Start()
                           Assert.True(Forms.Form_VerDwl.Visible)
                           Assert.StartsWith("WARNING: this program file is not the one published for My Startup Delayer v1.0.", Assert.Single(Boxes.Texts))
                       End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub StatsAddress_TellsVersionAndHowTheProgramStarted()
        ' The command value in the statistics address is False after a start without arguments and
        ' True after a start with /startdelayed.
        OnUIThread(Sub()
                       Start()
                       Assert.Equal(WEB_Site_URL & "stats.html?version=1.0&command=False", WEB_Generate_Stats_URL())
                   End Sub)
        OnUIThread(Sub()
                       Start("/startdelayed")
                       Assert.Equal(WEB_Site_URL & "stats.html?version=1.0&command=True", WEB_Generate_Stats_URL())
                   End Sub)
    End Sub
End Class
