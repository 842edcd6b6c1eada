''' <summary>
''' The donate window: from Config's button, and when Donate_Check finds it due.
''' </summary>
Public Class DonateTests
    Inherits ProgramTest

    ''' <summary>
    ''' Writes "donateDate" into the settings file as the date a given number of days before today,
    ''' in yyyy-MM-dd form, so that a test can put the last showing just before or exactly at the
    ''' due day.
    ''' </summary>
    Private Sub LastShown(daysAgo As Integer)
        Config_Save("donateDate", Today.AddDays(-daysAgo).ToString("yyyy-MM-dd"), "", False, True)
    End Sub

    <Fact>
    Public Sub DonateButton_OpensTheWindow_WhoseButtonOpensTheDonationPage()
        ' Each OnUIThread run gets new default form instances, so the Form_Donate seen here is the
        ' one that Config's button opened.
        OnUIThread(Sub()
                       Start()
                       Forms.Form_Config.Button_Donate.PerformClick()
                       Dim donate As Form_Donate = Forms.Form_Donate
                       Assert.True(donate.Visible)
                       donate.Button_Donate.PerformClick()
                       ' The browser is the harness script, which appends each address to
                       ' opened.txt; Opened(1) waits for that first line.
                       Assert.Equal({WEB_Site_URL & "donate.html"}, Opened(1))
                       Assert.True(donate.IsDisposed)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DonateCheck_ShowsTheWindowOnlyOnceTheDaysHavePassed()
        ' On a first start with no "donateDate" saved, the window stays hidden, but today is
        ' recorded so that the count of days starts now.
        OnUIThread(Sub()
                       Start()
                       Assert.False(Forms.Form_Donate.Visible Or PRG_Donate)
                       Assert.Equal(Today.ToString("yyyy-MM-dd"), Config_Read("donateDate", "", True))
                   End Sub)
        ' The settings file outlives each UI run. One day short of PRG_Donate_Days is not yet due:
        ' with 30 days, a showing 29 days ago leaves the window hidden.
        LastShown(PRG_Donate_Days - 1)
        OnUIThread(Sub()
                       Start()
                       Assert.False(Forms.Form_Donate.Visible Or PRG_Donate)
                   End Sub)
        ' Exactly PRG_Donate_Days ago is due: the window shows, PRG_Donate is set, and the saved
        ' date moves to today.
        LastShown(PRG_Donate_Days)
        OnUIThread(Sub()
                       Start()
                       Assert.True(Forms.Form_Donate.Visible And PRG_Donate)
                       Assert.Equal(Today.ToString("yyyy-MM-dd"), Config_Read("donateDate", "", True))
                   End Sub)
    End Sub

    <Fact>
    Public Sub DelayedStart_WithTheWindowDue_WaitsUntilItIsClosed_ThenExits()
        LastShown(PRG_Donate_Days)
        Delays(1, 1, 1)
        ' The delayed key holds one program, /bin/true, so the delayed start has something to run
        ' before it closes.
        SetRunValue(Registry.LocalMachine, "\AutorunsDelayed", "True", "/bin/true")
        OnUIThread(Sub()
                       Dim main As Form_Main = Start("/startdelayed")
                       ' The program waits inside its own closing, so the user is a timer: it
                       ' closes the window once it has been open for 7 seconds.
                       Dim shownFor As Integer, waited As Boolean
                       ' The timer ticks every 500 ms and counts only while the window is visible,
                       ' so 14 ticks are about 7 seconds. waited notes whether the main form was
                       ' still alive at that point.
                       Dim user As New Windows.Forms.Timer With {.Interval = 500}
                       AddHandler user.Tick, Sub()
                                                 If Not Forms.Form_Donate.Visible Then Return
                                                 shownFor += 1
                                                 If shownFor < 14 Then Return
                                                 user.Stop()
                                                 waited = Not main.IsDisposed
                                                 Forms.Form_Donate.Close()
                                             End Sub
                       user.Start()
                       ' Allows up to 40 seconds for the program to dispose its main form after
                       ' the window is closed.
                       Assert.True(Pump(40, Function() main.IsDisposed))
                       Assert.True(waited)
                   End Sub)
    End Sub
End Class
