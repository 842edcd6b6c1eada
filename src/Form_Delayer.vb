''' <summary>
''' Counts down and launches queued programs one group at a time. Undelayed USER programs go first
''' if there are any, then HKLM, HKCU and the delayed USER group, with each command taken out of its
''' Hashtable as it starts. Each Timer_Delay tick lowers PRV_Timer. At zero, executeSoftware starts
''' the next entry of the group chosen by PRV_ExeType and moves to the next group once that table is
''' empty. When all four tables are empty the tick closes the form, and FormClosing ends the
''' application. Pause, Config and Now change the countdown, and the mouse handlers with Timer_POS
''' let the window be dragged.
''' </summary>
Public Class Form_Delayer
    Public FRM_Location As Point
    ''' <summary>
    ''' Offset from the form's top-left corner to the cursor, captured on mouse down, so the grabbed
    ''' point stays under the cursor while dragging.
    ''' </summary>
    Dim PRV_DeltaX, PRV_DeltaY As Integer
    ''' <summary>
    ''' Picture box image captured at load; it is shown again after a group ends or when no program
    ''' was taken.
    ''' </summary>
    Dim PRV_Delay_Icon As Image
    ''' <summary>
    ''' Set when a group runs out, so that the next tick replaces the last launched program's icon
    ''' with the delay icon.
    ''' </summary>
    Dim PRV_Delay_Icon_Restore As Boolean
    ''' <summary>
    ''' True from load until the tables are empty or the user confirms exit; while it is True,
    ''' FormClosing asks before quitting.
    ''' </summary>
    Dim PRV_Countdown As Boolean
    ''' <summary>
    ''' PRV_Timer holds the remaining ticks, and PRV_TimerHKEY and PRV_TimerUSER are the values it
    ''' is reloaded with. PRV_ExeType selects the group: 0 undelayed USER, 1 HKLM, 2 HKCU, 3 delayed
    ''' USER, 4 none left.
    ''' </summary>
    Dim PRV_Timer, PRV_TimerHKEY, PRV_TimerUSER, PRV_ExeType As Integer

    Private Sub Form_Delayer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Mono's Application.Exit fires FormClosing again on the form that calls it: once the
        ' program is exiting, there is nothing more to do here.
        If PRG_Exit Then Exit Sub
        ' PRV_Countdown is cleared before Application.Exit, so a repeated FormClosing takes the
        ' other branch and does not ask again.
        If PRV_Countdown Then
            If MessageBox.Show("There is a countdown in progress." & vbCrLf & vbCrLf & "Closing the software will stop all delayed programs to start." & vbCrLf & vbCrLf & "Are you sure you want to exit?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                PRV_Countdown = False
                Application.Exit()
            Else
                ' Answering No cancels the close and the countdown keeps running.
                e.Cancel = True
            End If
        Else
            ' The form hides, then polls every 50 ms while pumping messages until the donate,
            ' download and bundle forms are closed. Setting PRG_Exit before Application.Exit makes
            ' any repeated FormClosing return at the top.
            Me.Visible = False
            While Not PRG_Exit
                If Form_Donate.Visible Or Form_VerDwl.Visible Or Form_Bundle_Q.Visible Then
                    System.Threading.Thread.Sleep(50)
                    Application.DoEvents()
                Else
                    Exit While
                End If
            End While
            NotifyIcon_MSD.Visible = False
            PRG_Exit = True
            Application.Exit()
        End If
    End Sub

    Private Sub Form_Delayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PRV_Countdown = True
        Me.Text = PRG_Title
        Me.TopMost = True
        NotifyIcon_MSD.Text = PRG_Title
        Label_Title.Text = PRG_Title
        Label_Line.Size = New Size(Label_Line.Width, 1)
        PRV_Delay_Icon = PictureBox_Icon.Image
        ' With no undelayed USER programs, the countdown starts on HKLM with MSD_Timer_Delay.
        ' Otherwise it starts on USER with MSD_Timer_Delay_USER.
        If HT_EXE_USER_Nor.Count = 0 Then
            Label_ExeStart.Text = "Next programs group to launch: HKLM"
            PRV_Timer = MSD_Timer_Delay
            PRV_ExeType = 1
        Else
            Label_ExeStart.Text = "Next programs group to launch: USER (no delay)"
            PRV_Timer = MSD_Timer_Delay_USER
            PRV_ExeType = 0
        End If
        ' The reload values are copied once here and used after every launch.
        PRV_TimerHKEY = MSD_Timer_Delay_HKEY
        PRV_TimerUSER = MSD_Timer_Delay_USER
        updateLabelExeTot()
        Me.Label_Timer.Text = PRV_Timer
        ' The window is shown only when the setting reads "Y"; otherwise only the tray icon
        ' remains.
        If Config_Read("showLoaderWindow", "", True) = "Y" Then
            show_myForm(Me, "BR", False)
        Else
            Hide_Form(Me)
        End If
        If Config_Read("showLoaderSystrayMsgs", "", True) = "Y" Then
            MSD_SystrayMsgs = True
        Else
            MSD_SystrayMsgs = False
        End If
        NotifyIcon_MSD.Visible = True
        Application.DoEvents()
        showNotifyMsg(NotifyIcon_MSD, Label_ExeTot.Text, Label_ExeStart.Text, PRV_Timer, TSM_Status)
        ' The countdown starts only after the tray icon and its first message are in place.
        Timer_Delay.Enabled = True
    End Sub

    Private Sub Button_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Config.Click
        ' Setting the text to "Resume" keeps the countdown stopped, because a tick re-enables
        ' Timer_Delay only while Button_Pause reads "Pause".
        Button_Pause.Text = "Resume"
        Timer_Delay.Enabled = False
        Button_Now.Enabled = False
        Me.Text = PRG_Name & " v" & PRG_Version & " ** PAUSED **"
        Me.BackColor = Color.Gold
        Form_Config.Show()
    End Sub

    Private Sub Button_Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Pause.Click, TSM_Pause.Click
        ' Timer_Delay.Enabled decides which way this toggles, and Button_Pause.Text records the
        ' state that Timer_Delay_Tick reads.
        If Timer_Delay.Enabled Then
            Me.Text = PRG_Name & " v" & PRG_Version & " ** PAUSED **"
            Me.BackColor = Color.Gold
            Button_Pause.Text = "Resume"
            TSM_Pause.Text = "Resume"
            Timer_Delay.Enabled = False
            Button_Now.Enabled = False
        Else
            Me.Text = PRG_Name & " v" & PRG_Version
            Me.BackColor = Color.WhiteSmoke
            Button_Pause.Text = "Pause"
            TSM_Pause.Text = "Pause"
            Timer_Delay.Enabled = True
            Button_Now.Enabled = True
        End If
    End Sub

    Private Sub updateLabelExeTot()
        Dim my_Str As String = ""
        ' The count covers all four tables, and the plural "s" is added only above one: 3 gives "3
        ' programs", 1 gives "1 program".
        If HT_EXE_HKLM_Del.Count + HT_EXE_HKCU_Del.Count + HT_EXE_USER_Del.Count + HT_EXE_USER_Nor.Count > 1 Then my_Str = "s"
        Label_ExeTot.Text = (HT_EXE_HKLM_Del.Count + HT_EXE_HKCU_Del.Count + HT_EXE_USER_Del.Count + HT_EXE_USER_Nor.Count) & " program" & my_Str & " to be executed..."
        TSM_Status.Text = Label_ExeTot.Text
        Application.DoEvents()
    End Sub

    Private Sub Timer_Delay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Delay.Tick
        ' The timer is stopped for the whole tick, so that launching a program and the DoEvents
        ' calls cannot start a second tick inside this one. It is re-enabled at the end only while
        ' programs remain and no pause (Pause or Config) came in meanwhile.
        Timer_Delay.Enabled = False
        ' Once everything has run, clearing PRV_Countdown lets Me.Close pass through FormClosing
        ' without a prompt. In donate mode the form hides, a stats page is requested with errors
        ' ignored, and my_Pause(5) waits before closing.
        If HT_EXE_HKLM_Del.Count + HT_EXE_HKCU_Del.Count + HT_EXE_USER_Del.Count + HT_EXE_USER_Nor.Count = 0 Then
            PRV_Countdown = False
            showNotifyMsg(NotifyIcon_MSD, "All programs executed. Closing software.", "", 0, TSM_Status)
            WEB_CheckUpdate(True, Nothing)
            WEB_Verify_MD5_EXE()
            Donate_Check(PRG_Donate_Days)
            If PRG_Donate Then
                Me.Hide()
                Try
                    WebBrowser_Stats.Navigate(WEB_Generate_Stats_URL())
                Catch ex As Exception
                End Try
                my_Pause(5)
            End If
            Me.Close()
        Else
            PRV_Timer -= 1
            ' The delay icon is restored one tick after a group ended, so the last program's icon
            ' stays visible for that tick.
            If PRV_Delay_Icon_Restore Then
                PictureBox_Icon.Image = PRV_Delay_Icon
                PRV_Delay_Icon_Restore = False
            End If
            Label_Timer.Text = PRV_Timer
            showNotifyMsg(Nothing, Label_ExeTot.Text, Label_ExeStart.Text, PRV_Timer, TSM_Status)
            Try
                ' Values below 100 use size 12; three or more digits use size 10. For example, 100
                ' shows at 10 and 99 at 12.
                If PRV_Timer < 100 Then
                    Label_Timer.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
                Else
                    Label_Timer.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                End If
            Catch ex As Exception
                Update_LOG(ex.Message, False, "", False)
            End Try
            ' The timer is reloaded for the current group before executeSoftware runs, because
            ' that call may switch groups. For example, when the USER table empties, the type
            ' becomes 1 and the timer becomes MSD_Timer_Delay. Types 1 and 2 reload the HKEY
            ' delay, types 0 and 3 the USER delay, and type 4 matches no case.
            If PRV_Timer <= 0 Then
                Select Case PRV_ExeType
                    Case 0
                        PRV_Timer = PRV_TimerUSER
                    Case 1
                        PRV_Timer = PRV_TimerHKEY
                    Case 2
                        PRV_Timer = PRV_TimerHKEY
                    Case 3
                        PRV_Timer = PRV_TimerUSER
                End Select
                executeSoftware()
            End If
            ' Timer_Delay is re-enabled only if no pause happened during the tick.
            If Button_Pause.Text = "Pause" Then Timer_Delay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Takes one entry from the current group's table. If that empties the table, the same call
    ''' moves PRV_ExeType on, sets the next-group text and flags the icon restore. The result is
    ''' always True.
    ''' </summary>
    Private Function executeSoftware() As Boolean
        Dim my_EXE, my_NextGroup As String
        Dim my_Name As String = ""
        my_NextGroup = ""
        Select Case PRV_ExeType
            Case 0
                If HT_EXE_USER_Nor.Count > 0 Then read_HashTable(HT_EXE_USER_Nor, my_EXE, my_Name)
                If HT_EXE_USER_Nor.Count = 0 Then
                    my_NextGroup = "Next programs group to launch: HKLM"
                    PRV_Timer = MSD_Timer_Delay
                    PRV_ExeType = 1
                    PRV_Delay_Icon_Restore = True
                End If
            Case 1
                If HT_EXE_HKLM_Del.Count > 0 Then read_HashTable(HT_EXE_HKLM_Del, my_EXE, my_Name)
                If HT_EXE_HKLM_Del.Count = 0 Then
                    my_NextGroup = "Next programs group to launch: HKCU"
                    PRV_ExeType = 2
                    PRV_Delay_Icon_Restore = True
                End If
            Case 2
                If HT_EXE_HKCU_Del.Count > 0 Then read_HashTable(HT_EXE_HKCU_Del, my_EXE, my_Name)
                If HT_EXE_HKCU_Del.Count = 0 Then
                    my_NextGroup = "Next programs group to launch: USER"
                    PRV_ExeType = 3
                    PRV_Delay_Icon_Restore = True
                End If
            Case 3
                If HT_EXE_USER_Del.Count > 0 Then read_HashTable(HT_EXE_USER_Del, my_EXE, my_Name)
                If HT_EXE_USER_Del.Count = 0 Then
                    my_NextGroup = "All programs executed. Closing software."
                    PRV_ExeType = 4
                    PRV_Delay_Icon_Restore = True
                End If
        End Select
        ' If the table was already empty, my_EXE stays Nothing, which equals "" in a Visual Basic
        ' string comparison, so only the icon is reset.
        If my_EXE = "" Then
            PictureBox_Icon.Image = PRV_Delay_Icon
        Else
            Try
                Label_ExeStart.Text = "Starting: " & my_Name
                Try
                    ' The icon comes from the file path of the command, and ICO_EXE32 is used when
                    ' extraction fails.
                    PictureBox_Icon.Image = Icon.ExtractAssociatedIcon(my_Get_Path(my_EXE)).ToBitmap
                Catch ex As Exception
                    PictureBox_Icon.Image = ICO_EXE32
                End Try
                showNotifyMsg(NotifyIcon_MSD, Label_ExeTot.Text, Label_ExeStart.Text, 0, TSM_Status)
                Application.DoEvents()
                ' Shell does not wait for the program. The entry has already been removed, so a
                ' program that fails to start is logged and reported, not retried.
                Shell(my_EXE, AppWinStyle.MinimizedFocus, False, -1)
                Application.DoEvents()
                Label_ExeStart.Text = "Started: " & my_Name
                showNotifyMsg(NotifyIcon_MSD, Label_ExeTot.Text, Label_ExeStart.Text, 0, TSM_Status)
            Catch ex As Exception
                Update_LOG("[ERROR] executeSoftware(" & my_EXE & ") [" & ex.Message & "]", False, "", False)
                showNotifyMsg(NotifyIcon_MSD, Label_ExeTot.Text, "[" & my_Name & "] not found", 0, TSM_Status)
            End Try
        End If
        ' The next-group text replaces the "Started:" text, and the notification is shown with the
        ' reloaded timer.
        If my_NextGroup <> "" Then
            Label_ExeStart.Text = my_NextGroup
            showNotifyMsg(NotifyIcon_MSD, Label_ExeTot.Text, Label_ExeStart.Text, PRV_Timer, TSM_Status)
            Application.DoEvents()
        End If
        updateLabelExeTot()
        Return True
    End Function

    ''' <summary>
    ''' Takes the first key Hashtable enumeration gives, which need not be insertion order; the key
    ''' is the command and the value is the display name. The loop exits right after Remove, since
    ''' continuing would use an enumerator invalidated by the removal. On an empty table the ByRef
    ''' arguments are left unchanged.
    ''' </summary>
    Private Sub read_HashTable(ByRef my_HT As Hashtable, ByRef my_EXE As String, ByRef my_Name As String)
        Dim my_obj As Object
        For Each my_obj In my_HT.Keys
            my_EXE = my_obj
            my_Name = my_HT.Item(my_obj)
            my_HT.Remove(my_obj)
            Exit For
        Next
    End Sub

    Private Sub Button_Now_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Now.Click, TSM_ExecuteNow.Click
        ' Ticks run 3 to 2, 1 and 0, so the launch follows three ticks later. Button_Now is
        ' disabled while paused.
        PRV_Timer = 3
    End Sub

    Private Sub NotifyIcon_MSD_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon_MSD.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                show_myForm(Me, "BR", False)
                Me.TopMost = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TSM_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Exit.Click
        Me.Close()
    End Sub

    Private Sub TSM_Show_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Show.Click
        show_myForm(Me, "BR", False)
        Me.TopMost = True
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ' Width - 1 and Height - 1 keep the one-pixel frame inside the client area, since
            ' DrawRectangle includes its right and bottom edges.
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer_POS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_POS.Tick
        ' The timer is stopped during the move and restarted afterwards, so the drag continues
        ' until MouseUp. The left and top are clamped to 0 and the bottom to the primary screen's
        ' working area. The right edge is clamped only with a single screen, so the window can
        ' move onto other monitors.
        Timer_POS.Enabled = False
        Dim new_X, new_Y As Integer
        new_X = Windows.Forms.Cursor.Position.X - PRV_DeltaX
        new_Y = Windows.Forms.Cursor.Position.Y - PRV_DeltaY
        If new_X < 0 Then
            new_X = 0
        ElseIf Screen.AllScreens.Length = 1 And new_X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            new_X = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        End If
        If new_Y < 0 Then
            new_Y = 0
        ElseIf new_Y + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            new_Y = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        End If
        Me.Location = New Point(new_X, new_Y)
        Timer_POS.Enabled = True
    End Sub

    Private Sub Form_Delayer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, Label_Timer.MouseDown, Label_ExeStart.MouseDown, Label_ExeTot.MouseDown, Label_Title.MouseDown, PictureBox_Icon.MouseDown
        ' Every label and the icon share this handler, so a drag can start anywhere on the window.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PRV_DeltaX = Windows.Forms.Cursor.Position.X - Me.Location.X
            PRV_DeltaY = Windows.Forms.Cursor.Position.Y - Me.Location.Y
            Timer_POS.Enabled = True
        End If
    End Sub

    Private Sub Form_Delayer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, Label_Timer.MouseUp, Label_ExeStart.MouseUp, Label_ExeTot.MouseUp, Label_Title.MouseUp, PictureBox_Icon.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then Timer_POS.Enabled = False
    End Sub

    Private Sub PictureBox_Min_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.Click
        Hide_Form(Me)
    End Sub

End Class
