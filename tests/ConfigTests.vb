''' <summary>
''' Form_Config as a user works it: right-click menus, buttons and check boxes.
''' </summary>
Public Class ConfigTests
    Inherits ProgramTest

    ''' <summary>
    ''' Values under Run, under its AutorunsDelayed and AutorunsDisabled subkeys, and in the user
    ''' .dat files all reach the lists, each row read as name|status|file name|folder.
    ''' </summary>
    <Fact>
    Public Sub Lists_ShowEveryPlace_MarkMissingFiles_LeaveOutOwnRunValue()
        ' No quotes and no .exe, so my_Get_Path cuts at the first space: "/bin/sh -c true" gives
        ' /bin/sh, shown as sh in /bin/.
        SetRunValue(Registry.LocalMachine, "", "Shell", "/bin/sh -c true")
        ' A quoted command keeps only what lies inside the quotes, so /usr/bin/env.
        SetRunValue(Registry.LocalMachine, "\AutorunsDelayed", "Later", """/usr/bin/env"" -i")
        ' The .exe rule cuts just after ".exe", giving gone.exe; no such file exists, so the row
        ' gets the "[not found]" prefix.
        SetRunValue(Registry.LocalMachine, "\AutorunsDisabled", "Gone", "/nonexistent/gone.exe -q")
        SetRunValue(Registry.CurrentUser, "\AutorunsDisabled", "Mine", "/bin/true")
        ' User files hold one path=name line per entry, read as path -> name.
        IO.File.WriteAllLines(UserFile("Normal"), {"/bin/echo=Echo"})
        IO.File.WriteAllLines(UserFile("Delayed"), {"/no/such/tool=Tool"})
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       ' Rows are grouped Normal, Disabled, Delayed, whatever order the values
                       ' were written in.
                       Assert.Equal({"Shell|Normal|sh|/bin/", "Gone|Disabled|[not found] gone.exe|/nonexistent/", "Later|Delayed|env|/usr/bin/"},
                                    Rows(config.ListView_HKLM))
                       Assert.Equal({"Mine|Disabled|true|/bin/"}, Rows(config.ListView_HKCU))
                       Assert.Equal({"Echo|Normal|echo|/bin/", "Tool|Delayed|[not found] tool|/no/such/"}, Rows(config.ListView_USER))
                       ' Row 1 is the Disabled entry and row 2 the Delayed one: Disabled rows are
                       ' gray, Delayed rows yellow.
                       Assert.Equal(Color.Gray, config.ListView_HKLM.Items(1).BackColor)
                       Assert.Equal(Color.Yellow, config.ListView_HKLM.Items(2).BackColor)
                   End Sub)
    End Sub

    ''' <summary>
    ''' A status chosen on a selected row moves the value between Run and a subkey of the same root,
    ''' keeping its data, and relabels that same row.
    ''' </summary>
    <Fact>
    Public Sub Status_MovesTheRegistryValueToThatPlaceOnly()
        SetRunValue(Registry.LocalMachine, "", "Shell", "/bin/sh -c true")
        SetRunValue(Registry.CurrentUser, "", "Mine", "/bin/true")
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       Dim row As ListViewItem = SelectRow(config.ListView_HKLM, "Shell")
                       config.TSM_HKLM_Delayed.PerformClick()
                       Assert.Equal({"Shell"}, RunValues(Registry.LocalMachine, "\AutorunsDelayed"))
                       Assert.DoesNotContain("Shell", RunValues(Registry.LocalMachine))
                       Assert.Equal("Delayed", row.SubItems(1).Text)
                       ' Back to Normal empties AutorunsDelayed, and the Run value holds the
                       ' original command line unchanged.
                       config.TSM_HKLM_Normal.PerformClick()
                       Assert.Contains("Shell", RunValues(Registry.LocalMachine))
                       Assert.Empty(RunValues(Registry.LocalMachine, "\AutorunsDelayed"))
                       Assert.Equal("/bin/sh -c true", Registry_ReadKey("HKEY_LOCAL_MACHINE\" & RunKey, "Shell"))

                       ' HKCU has its own menu, and the move stays inside HKCU.
                       SelectRow(config.ListView_HKCU, "Mine")
                       config.TSM_HKCU_Disabled.PerformClick()
                       Assert.Equal({"Mine"}, RunValues(Registry.CurrentUser, "\AutorunsDisabled"))
                       Assert.Empty(RunValues(Registry.CurrentUser))
                   End Sub)
    End Sub

    ''' <summary>
    ''' One name under both Run and AutorunsDisabled, with different data, is one row; the first
    ''' answer is not Yes, so the row and the value stay as they were.
    ''' </summary>
    <Fact>
    Public Sub DeleteRegistryKey_AsksFirst_YesRemovesEveryPlace()
        SetRunValue(Registry.LocalMachine, "", "Twice", "/bin/true")
        SetRunValue(Registry.LocalMachine, "\AutorunsDisabled", "Twice", "/bin/true --disabled")
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       Dim row As ListViewItem = SelectRow(config.ListView_HKLM, "Twice")
                       config.TSM_HKLM_Delete.PerformClick()
                       Assert.StartsWith("Delete key [Twice]?", Assert.Single(Boxes.Texts))
                       Assert.Equal({"Normal", "White"}, {row.SubItems(1).Text, row.BackColor.Name})
                       Assert.Contains("Twice", RunValues(Registry.LocalMachine))

                       ' With Yes, the value goes from both places, and the list is left with a
                       ' single row.
                       Boxes.Answer = DialogResult.Yes
                       config.TSM_HKLM_Delete.PerformClick()
                       Assert.DoesNotContain("Twice", RunValues(Registry.LocalMachine))
                       Assert.Empty(RunValues(Registry.LocalMachine, "\AutorunsDisabled"))
                       Assert.Equal(1, config.ListView_HKLM.Items.Count)
                   End Sub)
    End Sub

    ''' <summary>
    ''' The file chosen in the dialog goes into the Delayed user file, with its file name as the
    ''' entry name.
    ''' </summary>
    <Fact>
    Public Sub AddProgram_LandsInDelayedFile_RefusesOneAlreadyListed()
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       Boxes.Choose(config.OpenFileDialog_EXE, "/bin/echo")
                       config.TSM_USR_Add.PerformClick()
                       Assert.Equal({"echo|Delayed|echo|/bin/"}, Rows(config.ListView_USER))
                       Assert.Equal({"/bin/echo=echo"}, IO.File.ReadAllLines(UserFile("Delayed")))

                       ' The same path a second time is refused with one message and adds no row.
                       Boxes.Choose(config.OpenFileDialog_EXE, "/bin/echo")
                       config.TSM_USR_Add.PerformClick()
                       Assert.Equal("The selected file is already in list!", Assert.Single(Boxes.Texts))
                       Assert.Single(config.ListView_USER.Items)

                       ' A status set before the next add keeps its place in the rebuilt list.
                       SelectRow(config.ListView_USER, "echo")
                       ' Moving echo to Normal before cat is added puts echo first, since Normal
                       ' rows come before Delayed ones.
                       config.TSM_USR_Normal.PerformClick()
                       Boxes.Choose(config.OpenFileDialog_EXE, "/bin/cat")
                       config.TSM_USR_Add.PerformClick()
                       Assert.Equal({"echo|Normal|echo|/bin/", "cat|Delayed|cat|/bin/"}, Rows(config.ListView_USER))
                   End Sub)
    End Sub

    ''' <summary>
    ''' A user entry's status is the file that holds its line: Disabled moves "/bin/echo=Echo"
    ''' unchanged from the Delayed file to the Disabled one.
    ''' </summary>
    <Fact>
    Public Sub UserStatus_MovesBetweenFiles_DeleteAsksAndClears()
        IO.File.WriteAllLines(UserFile("Delayed"), {"/bin/echo=Echo"})
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       SelectRow(config.ListView_USER, "Echo")
                       config.TSM_USR_Disabled.PerformClick()
                       Assert.Equal({"/bin/echo=Echo"}, IO.File.ReadAllLines(UserFile("Disabled")))
                       Assert.Empty(IO.File.ReadAllLines(UserFile("Delayed")))
                       Assert.Equal("Echo|Disabled|echo|/bin/", Assert.Single(Rows(config.ListView_USER)))

                       ' Delete asks first; without Yes, the Disabled file keeps its line.
                       config.TSM_USR_Delete.PerformClick()
                       Assert.StartsWith("Delete user key [Echo]?", Assert.Single(Boxes.Texts))
                       Assert.Equal({"/bin/echo=Echo"}, IO.File.ReadAllLines(UserFile("Disabled")))

                       ' With Yes, the line leaves the file, HT_USER_Del is empty, and the list
                       ' falls back to its placeholder row.
                       Boxes.Answer = DialogResult.Yes
                       config.TSM_USR_Delete.PerformClick()
                       Assert.Empty(IO.File.ReadAllLines(UserFile("Disabled")))
                       Assert.Equal(0, HT_USER_Del.Count)
                       Assert.Equal("Right click to add a new program!", Assert.Single(Rows(config.ListView_USER)))

                       ' The placeholder row is no entry: it takes no status and no delete.
                       SelectRow(config.ListView_USER, "Right click to add a new program!")
                       ' Status and delete on the placeholder write nothing to the Normal file,
                       ' and the placeholder stays the only row.
                       config.TSM_USR_Normal.PerformClick()
                       config.TSM_USR_Delete.PerformClick()
                       Assert.Equal(2, Boxes.Texts.Count)
                       Assert.Empty(IO.File.ReadAllLines(UserFile("Normal")))
                       Assert.Equal("Right click to add a new program!", Assert.Single(Rows(config.ListView_USER)))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Save stores the three delays in the main settings file: an empty startup delay is stored as
    ''' 60 and a registry delay of 0 as 3, while 7 is kept as given.
    ''' </summary>
    <Fact>
    Public Sub Options_AreStored_AndReadAtTheNextStart()
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       config.TextBox_DelayStartup.Text = ""
                       config.TextBox_DelayExe.Text = "0"
                       config.TextBox_DelayUser.Text = "7"
                       config.Button_SaveConfig.PerformClick()
                       Assert.Equal({"60", "3", "7"}, {Config_Read("timerDelay", "", True), Config_Read("timerDelayHKEY", "", True), Config_Read("timerDelayUSER", "", True)})
                       ' Text that is not a number is refused with one "Incorrect value!" message.
                       config.TextBox_DelayStartup.Text = "soon"
                       config.Button_SaveConfig.PerformClick()
                       Assert.Equal("Incorrect value!", Assert.Single(Boxes.Texts))

                       ' Checking the loader window box and then the tray messages box sets
                       ' MSD_SystrayMsgs at once, without a Save.
                       UserClick(config.CK_Startup_W)
                       UserClick(config.CK_Startup_S)
                       Assert.True(MSD_SystrayMsgs)
                   End Sub)
        ' A new start reads the stored values back into the boxes; unchecking tray messages stores
        ' N under showLoaderSystrayMsgs straight away.
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       Assert.Equal({"60", "3", "7"}, {config.TextBox_DelayStartup.Text, config.TextBox_DelayExe.Text, config.TextBox_DelayUser.Text})
                       Assert.True(config.CK_Startup_W.Checked And config.CK_Startup_S.Checked)
                       UserClick(config.CK_Startup_S)
                       Assert.Equal("N", Config_Read("showLoaderSystrayMsgs", "", True))
                   End Sub)
    End Sub

    ''' <summary>
    ''' The search term is the program's file name without folder or arguments: "/bin/sh -c true"
    ''' gives sh.
    ''' </summary>
    <Fact>
    Public Sub SearchOnline_OpensTheBrowserWithTheExeName()
        SetRunValue(Registry.LocalMachine, "", "Shell", "/bin/sh -c true")
        OnUIThread(Sub()
                       Start()
                       SelectRow(Forms.Form_Config.ListView_HKLM, "Shell")
                       Forms.Form_Config.TSM_HKLM_Search.PerformClick()
                       Assert.Equal({"http://www.processlibrary.com/search/?q=sh"}, Opened(1))
                   End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheProgram_ItsLabelsOpenTheirAddresses()
        OnUIThread(Sub()
                       Dim main As Form_Main = Start()
                       Forms.Form_Config.Button_About.PerformClick()
                       Dim about As Form_About = Forms.Form_About
                       Assert.True(about.Visible)
                       Assert.Equal("My Startup Delayer v1.0", about.Label_Title.Text)
                       Assert.Equal(PRG_Copyright & " - " & WEB_Site_URL, about.Label_C.Text)
                       UserClick(about.Label_C)
                       Opened(1)
                       UserClick(about.Label_Icons)
                       Assert.Equal({WEB_Site_URL, DAT_Icons_URL}, Opened(2))
                       about.Close()
                       ' Closing About, unlike closing Form_Config, leaves the main form alive.
                       Pump(1)
                       Assert.False(main.IsDisposed)
                       ' Donate opens Form_Donate, polled for up to 5 seconds.
                       Forms.Form_Config.Button_Donate.PerformClick()
                       Assert.True(Pump(5, Function() Forms.Form_Donate.Visible))
                   End Sub)
    End Sub

    ''' <summary>
    ''' The path column takes the list width left after the other columns (208, 60, 184) and 25
    ''' more: a 700-wide list gives 700 - 477 = 223.
    ''' </summary>
    <Fact>
    Public Sub Resize_StretchesThePathColumns()
        OnUIThread(Sub()
                       Start()
                       Dim config As Form_Config = Forms.Form_Config
                       ' The width changes between OnResizeBegin and OnResizeEnd, and the columns
                       ' are checked after the end event.
                       Raise(config, "OnResizeBegin", EventArgs.Empty)
                       config.Width += 200
                       Pump(0.5)
                       Raise(config, "OnResizeEnd", EventArgs.Empty)
                       For Each list As ListView In {config.ListView_HKLM, config.ListView_HKCU, config.ListView_USER}
                           Assert.Equal(list.Width - 208 - 60 - 184 - 25, list.Columns(3).Width)
                       Next
                   End Sub)
    End Sub

    ''' <summary>
    ''' Closing Form_Config disposes the main form within 2 seconds, ending the program.
    ''' </summary>
    <Fact>
    Public Sub ClosingConfig_EndsTheProgram()
        OnUIThread(Sub()
                       Dim main As Form_Main = Start()
                       Pump(0.5)
                       Forms.Form_Config.Close()
                       Assert.True(Pump(2, Function() main.IsDisposed))
                   End Sub)
    End Sub
End Class
