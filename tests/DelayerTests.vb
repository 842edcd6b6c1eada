''' <summary>
''' The delayed start, as the Run value starts the program at logon: Form_Delayer.
''' </summary>
Public Class DelayerTests
    Inherits ProgramTest

    ''' <summary>
    ''' Each started program appends its name here, so the file's lines give the launch order.
    ''' </summary>
    Private ReadOnly launched As String = IO.Path.Combine(Folder, "launched.txt")

    ''' <summary>
    ''' A program that notes its name in launched.txt when it starts.
    ''' </summary>
    Private Function Program(name As String) As String
        ' The script appends its own name as one line; the log path is quoted for the shell.
        Return Script(name & ".sh", "echo " & name & " >> '" & launched & "'")
    End Function

    Private Function Delayer() As Form_Delayer
        Return Forms.Form_Delayer
    End Function

    ''' <summary>
    ''' Four programs are counted, the HKLM Normal value not among them; USER Normal goes first with
    ''' no delay, then HKLM, HKCU and USER Delayed.
    ''' </summary>
    <Fact>
    Public Sub DelayedStart_LaunchesTheGroupsInTurn_ThenEnds()
        IO.File.Delete(launched)
        Delays(2, 1, 1)
        SetRunValue(Registry.LocalMachine, "", "normal", Program("normal"))
        SetRunValue(Registry.LocalMachine, "\AutorunsDelayed", "hklm", Program("hklm"))
        ' The HKCU command starts with /bin/sh, with the script and a trailing flag as arguments.
        SetRunValue(Registry.CurrentUser, "\AutorunsDelayed", "hkcu", "/bin/sh " & Program("hkcu") & " --now")
        IO.File.WriteAllLines(UserFile("Normal"), {Program("userNormal") & "=userNormal"})
        IO.File.WriteAllLines(UserFile("Delayed"), {Program("userDelayed") & "=userDelayed"})
        OnUIThread(Sub()
                       Dim main As Form_Main = Start("/startdelayed")
                       Assert.Equal("4 programs to be executed...", Delayer.Label_ExeTot.Text)
                       Assert.Equal("Next programs group to launch: USER (no delay)", Delayer.Label_ExeStart.Text)
                       Dim labels As List(Of String) = Record(Delayer.Label_ExeStart), status As List(Of String) = Record(Delayer.TSM_Status)
                       ' The program ends by itself after the last group; the launch file can lag,
                       ' so it is polled up to 10 s for four lines.
                       Assert.True(Pump(30, Function() main.IsDisposed))
                       Pump(10, Function() IO.File.Exists(launched) AndAlso IO.File.ReadAllLines(launched).Length = 4)
                       Assert.Equal({"userNormal", "hklm", "hkcu", "userDelayed"}, IO.File.ReadAllLines(launched))
                       ' With the "Starting" lines filtered out, each group is announced before
                       ' its program starts, and the last line announces the close.
                       Assert.Equal({"Started: userNormal", "Next programs group to launch: HKLM", "Started: hklm", "Next programs group to launch: HKCU",
                                     "Started: hkcu", "Next programs group to launch: USER", "Started: userDelayed", "All programs executed. Closing software."},
                                    labels.Where(Function(text) Not text.StartsWith("Starting")))
                       ' After the first start three remain, and showNotifyMsg adds the seconds
                       ' left, here "(1 s)", after the next group.
                       Assert.Contains("Status: [3 programs to be executed... Next programs group to launch: HKLM (1 s)]", status)
                   End Sub)
    End Sub

    ''' <summary>
    ''' With only Normal and Disabled entries, nothing is queued: Start returns a main form already
    ''' disposed, and no Form_Delayer is left open.
    ''' </summary>
    <Fact>
    Public Sub DelayedStart_WithNothingDelayed_ExitsWithoutAWindow()
        SetRunValue(Registry.LocalMachine, "", "normal", "/bin/true")
        SetRunValue(Registry.CurrentUser, "", "normal", "/bin/true")
        IO.File.WriteAllLines(UserFile("Disabled"), {"/bin/true=true"})
        OnUIThread(Sub()
                       Assert.True(Start("/startdelayed").IsDisposed)
                       Assert.Empty(Application.OpenForms.OfType(Of Form_Delayer))
                   End Sub)
    End Sub

    ''' <summary>
    ''' A missing program is logged with [ERROR] and its command line, and shown as not found in the
    ''' status, and the countdown goes on to start the HKCU group.
    ''' </summary>
    <Fact>
    Public Sub MissingProgram_IsLoggedAndShownNotFound_TheCountdownGoesOn()
        IO.File.Delete(launched)
        Delays(1, 1, 1)
        SetRunValue(Registry.LocalMachine, "\AutorunsDelayed", "Missing", "/nonexistent/prog.exe -x")
        SetRunValue(Registry.CurrentUser, "\AutorunsDelayed", "hkcu", Program("hkcu"))
        OnUIThread(Sub()
                       Dim main As Form_Main = Start("/startdelayed")
                       Dim status As List(Of String) = Record(Delayer.TSM_Status)
                       Assert.True(Pump(20, Function() main.IsDisposed))
                       ' The count of 2 includes the missing entry.
                       Assert.Contains("Status: [2 programs to be executed... [Missing] not found]", status)
                       Assert.Contains("[ERROR] executeSoftware(/nonexistent/prog.exe -x)", IO.File.ReadAllText(DAT_Path & "MSD_Log.txt"))
                       Assert.True(Pump(5, Function() IO.File.Exists(launched)))
                   End Sub)
    End Sub

    ''' <summary>
    ''' With delays of 100, only the controls move the countdown: it shows 99 within 3 s, and while
    ''' paused it holds at 99 with Execute Now disabled.
    ''' </summary>
    <Fact>
    Public Sub PauseResume_ExecuteNow_Config_ControlTheCountdown()
        Delays(100, 100, 100)
        SetRunValue(Registry.LocalMachine, "\AutorunsDelayed", "true", "/bin/true")
        OnUIThread(Sub()
                       Start("/startdelayed")
                       Dim form As Form_Delayer = Delayer()
                       Assert.True(Pump(3, Function() form.Label_Timer.Text = "99"))
                       form.Button_Pause.PerformClick()
                       Assert.Equal({"My Startup Delayer v1.0 ** PAUSED **", "Resume", "Resume"}, {form.Text, form.Button_Pause.Text, form.TSM_Pause.Text})
                       Assert.False(form.Button_Now.Enabled)
                       Assert.False(Pump(1.5, Function() form.Label_Timer.Text <> "99"))

                       ' Pause and Resume share one state: the tray item resumes what the button
                       ' paused, and both labels return to Pause.
                       form.TSM_Pause.PerformClick()
                       Assert.Equal({"My Startup Delayer v1.0", "Pause", "Pause"}, {form.Text, form.Button_Pause.Text, form.TSM_Pause.Text})
                       ' Execute Now cuts the wait so the label reaches 2 within 2.5 s.
                       form.Button_Now.PerformClick()
                       Assert.True(Pump(2.5, Function() form.Label_Timer.Text = "2"))

                       ' Opening the configuration holds the countdown at 2.
                       form.Button_Config.PerformClick()
                       Assert.True(Forms.Form_Config.Visible)
                       Assert.False(Pump(1.5, Function() form.Label_Timer.Text <> "2"))
                   End Sub)
    End Sub

    Private Function Balloons() As IEnumerable(Of Form)
        ' Balloon tips are found among the open forms by their type name.
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "BalloonWindow").ToList()
    End Function

    <Fact>
    Public Sub Window_FollowsTheLoaderOption_HidesShowsAndDrags()
        ' By default the window is hidden as Hide_Form does it (opacity 0, off screen to the left)
        ' and no balloon shows, though the tray icon is visible.
        SetRunValue(Registry.LocalMachine, "\AutorunsDelayed", "true", "/bin/true")
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        OnUIThread(Sub()
                       Start("/startdelayed")
                       Dim form As Form_Delayer = Delayer()
                       Pump(0.5)
                       Assert.True(form.NotifyIcon_MSD.Visible)
                       Assert.Empty(Balloons())
                       Assert.True(form.Opacity = 0 And form.Right < 0)
                       ' Show puts the window at the bottom right of the working area with full
                       ' opacity; PictureBox_Min hides it again.
                       form.TSM_Show.PerformClick()
                       Assert.Equal(New Point(area.Right, area.Bottom), New Point(form.Right, form.Bottom))
                       Assert.Equal(1, form.Opacity)
                       UserClick(form.PictureBox_Min)
                       Assert.True(form.Opacity = 0 And form.Right < 0)
                   End Sub)
        ' With both loader options at Y, the next start shows the window at once and one balloon
        ' with the program count and the next group.
        Config_Save("showLoaderWindow", "Y", "", False, True)
        Config_Save("showLoaderSystrayMsgs", "Y", "", False, True)
        OnUIThread(Sub()
                       Start("/startdelayed")
                       Dim form As Form_Delayer = Delayer()
                       Pump(0.5)
                       Assert.Equal(New Point(area.Right, area.Bottom), New Point(form.Right, form.Bottom))
                       Dim balloon As Form = Balloons().Single()
                       Assert.Equal({"1 program to be executed...", "Next programs group to launch: HKLM"},
                                    {"title", "text"}.Select(Function(field) balloon.GetType().GetField(field, Flags).GetValue(balloon)))

                       ' A press at offset (10, 5) inside the title, then a cursor at (300, 200),
                       ' drags the form to (290, 195); after the release, moving the cursor no
                       ' longer moves it.
                       Cursor.Position = form.Location + New Size(10, 5)
                       Raise(form.Label_Title, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                       Cursor.Position = New Point(300, 200)
                       Assert.True(Pump(2, Function() form.Location = New Point(290, 195)))
                       Raise(form.Label_Title, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                       Cursor.Position = New Point(500, 400)
                       Assert.False(Pump(0.5, Function() form.Location <> New Point(290, 195)))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Exit from the tray during a countdown asks first; only a Yes ends the program.
    ''' </summary>
    <Fact>
    Public Sub TrayExit_AsksWhileTheCountdownRuns()
        SetRunValue(Registry.LocalMachine, "\AutorunsDelayed", "true", "/bin/true")
        OnUIThread(Sub()
                       Dim main As Form_Main = Start("/startdelayed")
                       Pump(0.5)
                       Delayer.TSM_Exit.PerformClick()
                       Assert.StartsWith("There is a countdown in progress.", Assert.Single(Boxes.Texts))
                       Assert.False(main.IsDisposed Or Delayer.IsDisposed)
                       Boxes.Answer = DialogResult.Yes
                       Delayer.TSM_Exit.PerformClick()
                       Assert.True(Pump(2, Function() main.IsDisposed))
                   End Sub)
    End Sub
End Class
