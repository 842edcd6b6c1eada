' Shows the programs that start with the system in three lists: the machine-wide registry, the
' current user's registry, and programs the user added. Each list is built from three hashtables,
' one per status (Normal, Disabled, Delayed), which map a command to a display name; those tables
' must be filled before the form loads. Menu handlers change an entry's status. For registry
' entries they move the named value between the Run key and its AutorunsDelayed and
' AutorunsDisabled subkeys. For user entries they move it between configuration sections and the
' matching hashtables. The form also saves the three delay values and two loader options, and
' widens the last column while the window is dragged to a new size.
Option Explicit On
Option Infer Off

Imports System.String
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.IO

Public Class Form_Config
    Public FRM_Location As Point
    ''' <summary>
    ''' One image list is shared by all three list views. It is keyed by file path, plus the
    ''' "_no_icon_" fallback, so each file's icon is stored once however many rows point to it.
    ''' </summary>
    Dim PRV_Icons As New System.Windows.Forms.ImageList

    Private Sub Form_Config_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Mono's Application.Exit fires FormClosing again on the form that calls it.
        If PRG_Exit Then Exit Sub
        ' Closing this window ends the whole application only while Form_Delayer is hidden.
        ' PRG_Exit is set before Application.Exit so that the repeated FormClosing returns at the
        ' guard above.
        If Form_Delayer.Visible = False Then
            PRG_Exit = True
            Application.Exit()
        End If
    End Sub
    Private Sub Form_Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = PRG_Title & " - Config"
        ' This key must exist before any RefreshListView call, because rows whose icon cannot be
        ' extracted are pointed at it.
        PRV_Icons.Images.Add("_no_icon_", ICO_EXE)

        TextBox_DelayStartup.Text = CStr(MSD_Timer_Delay)
        TextBox_DelayExe.Text = CStr(MSD_Timer_Delay_HKEY)
        TextBox_DelayUser.Text = CStr(MSD_Timer_Delay_USER)

        ListView_HKLM.Items.Clear()
        ListView_HKCU.Items.Clear()
        ListView_USER.Items.Clear()

        ' Every row in every list goes into Groups(0), so each list view needs at least one group
        ' defined.
        ListView_USER.Groups(0).Header = "User defined (current logged user: " & MSD_LoggedUser & ")"

        ' The form is shown before the lists are filled. Together with the DoEvents call in
        ' RefreshListView, this lets the window paint while icons are being extracted.
        Me.Show()

        ' Each call appends to a list that was cleared above. The call order (Normal, Disabled,
        ' Delayed) is the order of the groups of rows, and TSM_USR_Add_Click rebuilds the user
        ' list in the same order.
        RefreshListView(ListView_HKLM, HT_HKLM_Nor, "Normal")
        RefreshListView(ListView_HKLM, HT_HKLM_Dis, "Disabled")
        RefreshListView(ListView_HKLM, HT_HKLM_Del, "Delayed")

        RefreshListView(ListView_HKCU, HT_HKCU_Nor, "Normal")
        RefreshListView(ListView_HKCU, HT_HKCU_Dis, "Disabled")
        RefreshListView(ListView_HKCU, HT_HKCU_Del, "Delayed")

        RefreshListView(ListView_USER, HT_USER_Nor, "Normal")
        RefreshListView(ListView_USER, HT_USER_Dis, "Disabled")
        RefreshListView(ListView_USER, HT_USER_Del, "Delayed")

        ' The placeholder row is given no Tag. The status and delete handlers test Tag Is Nothing
        ' to ignore it.
        If ListView_USER.Items.Count = 0 Then
            Dim PRV_Item As New ListViewItem
            PRV_Item.Text = "Right click to add a new program!"
            PRV_Item.Group = ListView_USER.Groups(0)
            ListView_USER.Items.Add(PRV_Item)
        End If

        ' Only the exact value "Y" checks the box. A missing or different value leaves it
        ' unchecked.
        If Config_Read("showLoaderWindow", "", True) = "Y" Then
            CK_Startup_W.Checked = True
        Else
            CK_Startup_W.Checked = False
        End If

        If Config_Read("showLoaderSystrayMsgs", "", True) = "Y" Then
            CK_Startup_S.Checked = True
        Else
            CK_Startup_S.Checked = False
        End If

        WEB_CheckUpdate(True, Nothing)

        WEB_Verify_MD5_EXE()

        Donate_Check(PRG_Donate_Days)

    End Sub

    ''' <summary>
    ''' Appends one row per hashtable entry. Column 0 holds the display name, column 1 the status,
    ''' column 2 the file name and column 3 the directory. The Tag holds the key, which is the
    ''' command. Hashtable keys come out in hash order, not sorted, so rows within a status follow
    ''' no set order.
    ''' </summary>
    Private Sub RefreshListView(ByRef my_ListView As ListView, ByRef my_HT As Hashtable, ByVal my_Status As String)

        Dim PRV_AppCommand As Object
        Dim PRV_FileName As String = ""
        Dim PRV_PathFileName As String = ""
        Dim PRV_PathDir As String
        Dim PRV_Item As ListViewItem
        Dim PRV_Icon As Image
        Dim PRV_canExecute As Boolean
        Dim PRV_ICON_Name As String = ""

        ' The same shared image list is attached on every call, so keys added for one list view
        ' also serve the others.
        my_ListView.SmallImageList = PRV_Icons

        For Each PRV_AppCommand In my_HT.Keys

            PRV_Item = New ListViewItem

            ' The icon, file name and directory are all taken from the path that my_Get_Path
            ' returns for the command, not from the raw command text.
            PRV_FileName = my_Get_Path(CStr(PRV_AppCommand))

            PRV_canExecute = True

            ' The display name doubles as the registry value name: the status handler deletes and
            ' recreates values by this text.
            PRV_Item.Text = CStr(my_HT.Item(PRV_AppCommand))
            ' The Tag holds the key, which is the command. The status handler writes it back as
            ' the value's data and uses it as the key for user entries.
            PRV_Item.Tag = PRV_AppCommand
            PRV_Item.SubItems.Add(my_Status)
            Try
                ' ExtractAssociatedIcon throws for a missing file or an invalid path. The catch
                ' then leaves the name empty, and the row falls back to "_no_icon_".
                Using PRV_ExeIcon As Icon = System.Drawing.Icon.ExtractAssociatedIcon(PRV_FileName)
                    PRV_Icon = PRV_ExeIcon.ToBitmap()
                End Using
                ' The full path is used as the image key, so two rows for the same file share one
                ' image.
                PRV_ICON_Name = PRV_FileName

            Catch ex As Exception
                PRV_Icon = Nothing
                PRV_ICON_Name = ""
            End Try

            Try
                ' Splits at the last directory separator ("\" on Windows, "/" under Mono).
                ' "C:\dir\app.exe" (14 chars, last "\" at 7) gives "app.exe" and "C:\dir\". With
                ' no separator, the whole text is the name and the directory is "".
                PRV_PathFileName = Microsoft.VisualBasic.Right(PRV_FileName, PRV_FileName.Length - InStrRev(PRV_FileName, System.IO.Path.DirectorySeparatorChar))
                ' Gluing the directory and the name back together gives the same path. A file
                ' missing at that path gets the "[not found]" prefix and the gray colour below.
                PRV_PathDir = Microsoft.VisualBasic.Left(PRV_FileName, InStrRev(PRV_FileName, System.IO.Path.DirectorySeparatorChar))
                If IO.File.Exists(PRV_PathDir & PRV_PathFileName) = False Then
                    PRV_PathFileName = "[not found] " & PRV_PathFileName
                    PRV_canExecute = False
                End If
            Catch ex As Exception
                ' If the split or the existence check throws, the Path helpers fill both columns.
                ' PRV_canExecute stays True, so the row keeps its status colour.
                PRV_PathFileName = System.IO.Path.GetFileName(PRV_FileName)
                PRV_PathDir = System.IO.Path.GetDirectoryName(PRV_FileName)
            End Try

            PRV_Item.SubItems.Add(PRV_PathFileName)
            PRV_Item.SubItems.Add(PRV_PathDir)
            PRV_Item.Group = my_ListView.Groups(0)

            ' An empty icon name means extraction failed for this row, so it takes the fallback
            ' image.
            If PRV_ICON_Name = "" Then
                PRV_Item.ImageKey = "_no_icon_"
            Else
                ' The ContainsKey test stops a path seen before, in this table or in another, from
                ' adding a second copy of its image.
                If Not PRV_Icons.Images.ContainsKey(PRV_ICON_Name) Then PRV_Icons.Images.Add(PRV_ICON_Name, PRV_Icon)
                PRV_Item.ImageKey = PRV_ICON_Name
            End If

            ' Colours are white for Normal, yellow for Delayed and gainsboro for anything else.
            ' Gray for a missing file overrides the status colour. The status handler uses the
            ' same three status colours.
            If PRV_canExecute Then
                If my_Status = "Normal" Then
                    PRV_Item.BackColor = Color.White
                ElseIf my_Status = "Delayed" Then
                    PRV_Item.BackColor = Color.Yellow
                Else
                    PRV_Item.BackColor = Color.Gainsboro
                End If
            Else
                PRV_Item.BackColor = Color.Gray
            End If

            my_ListView.Items.Add(PRV_Item)
            ' DoEvents after each row keeps the window responsive during slow icon extraction. It
            ' also means other event handlers can run before the fill finishes.
            Application.DoEvents()

        Next
    End Sub
    ''' <summary>
    ''' Each delay is parsed, written back to its text box, stored in its global and saved, in the
    ''' order startup, per-program, user. The steps run inside one Try. A value that is not a number
    ''' or lies outside the Int16 range (for example "40000") jumps to the message, and delays
    ''' earlier in the order stay saved while later ones are skipped.
    ''' </summary>
    Private Sub Button_SaveConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SaveConfig.Click

        Try
            ' Only this box is trimmed before the empty test. A whitespace-only entry here becomes
            ' "60", while in the other two boxes it reaches Convert.ToInt16 and throws.
            If TextBox_DelayStartup.Text.Trim = "" Then TextBox_DelayStartup.Text = "60"
            Dim PRV_Time As Integer = Convert.ToInt16(TextBox_DelayStartup.Text)
            ' Zero and negative values fall back to the default: "0" or "-5" become 60, and the
            ' same happens below with 3 and 5.
            If PRV_Time < 1 Then PRV_Time = 60
            TextBox_DelayStartup.Text = CStr(PRV_Time)
            MSD_Timer_Delay = PRV_Time
            Config_Save("timerDelay", CStr(MSD_Timer_Delay), "", False, True)

            If TextBox_DelayExe.Text = "" Then TextBox_DelayExe.Text = "3"
            PRV_Time = Convert.ToInt16(TextBox_DelayExe.Text)
            If PRV_Time < 1 Then PRV_Time = 3
            TextBox_DelayExe.Text = CStr(PRV_Time)
            MSD_Timer_Delay_HKEY = PRV_Time
            Config_Save("timerDelayHKEY", CStr(MSD_Timer_Delay_HKEY), "", False, True)

            If TextBox_DelayUser.Text = "" Then TextBox_DelayUser.Text = "5"
            PRV_Time = Convert.ToInt16(TextBox_DelayUser.Text)
            If PRV_Time < 1 Then PRV_Time = 5
            TextBox_DelayUser.Text = CStr(PRV_Time)
            MSD_Timer_Delay_USER = PRV_Time
            Config_Save("timerDelayUSER", CStr(MSD_Timer_Delay_USER), "", False, True)

            ' The button text alternates between "Saved!" and "Saved", so every successful save
            ' changes the text visibly.
            If Button_SaveConfig.Text = "Saved!" Then
                Button_SaveConfig.Text = "Saved"
            Else
                Button_SaveConfig.Text = "Saved!"
            End If

        Catch ex As Exception
            MessageBox.Show("Incorrect value!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub
    ''' <summary>
    ''' The sender decides both the list and the action. Each menu item's Tag names the target
    ''' status. The HKLM and HKCU delete items share this handler, while user deletes go to
    ''' TSM_USR_Delete_Click.
    ''' </summary>
    Private Sub TSM_HKEY_Status_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TSM_HKLM_Normal.Click, TSM_HKLM_Delayed.Click, TSM_HKLM_Disabled.Click, _
        TSM_HKCU_Normal.Click, TSM_HKCU_Delayed.Click, TSM_HKCU_Disabled.Click, _
        TSM_USR_Normal.Click, TSM_USR_Delayed.Click, TSM_USR_Disabled.Click, _
        TSM_HKLM_Delete.Click, TSM_HKCU_Delete.Click

        Dim PRV_RootKey As String = ""
        Dim PRV_DeleteKey As Boolean = False
        Dim PRV_Color As Color

        If sender Is TSM_HKLM_Normal Or sender Is TSM_HKLM_Delayed Or sender Is TSM_HKLM_Disabled Or sender Is TSM_HKLM_Delete Then
            If ListView_HKLM.SelectedItems.Count = 0 Then Exit Sub
            PRV_RootKey = "HKLM"
            If sender Is TSM_HKLM_Delete Then
                PRV_DeleteKey = True
            End If
        ElseIf sender Is TSM_HKCU_Normal Or sender Is TSM_HKCU_Delayed Or sender Is TSM_HKCU_Disabled Or sender Is TSM_HKCU_Delete Then
            If ListView_HKCU.SelectedItems.Count = 0 Then Exit Sub
            PRV_RootKey = "HKCU"
            If sender Is TSM_HKCU_Delete Then
                PRV_DeleteKey = True
            End If
        ElseIf sender Is TSM_USR_Normal Or sender Is TSM_USR_Delayed Or sender Is TSM_USR_Disabled Then
            ' The placeholder row has no Tag: it is no entry.
            If ListView_USER.SelectedItems.Count = 0 OrElse ListView_USER.SelectedItems(0).Tag Is Nothing Then Exit Sub
            PRV_RootKey = "USER"
        End If

        Dim PRV_RegKey As RegistryKey = Nothing
        Dim PRV_StatusKey As String = ""

        Dim PRV_Reg_Root As String = ""
        Dim PRV_Reg_Set As String = ""
        Dim PRV_Description As String = ""
        Dim PRV_Path As String = ""
        Dim PRV_UserHT As Hashtable

        ' sender.tag is read late-bound. Any Tag other than "Normal" or "Delayed", including
        ' whatever the delete items carry, takes the Disabled branch. For deletes these values are
        ' never used to create a key.
        If sender.tag = "Normal" Then
            PRV_Reg_Set = ""
            PRV_StatusKey = MSD_INI_Normal
            PRV_UserHT = HT_USER_Nor
            PRV_Color = Color.White
        ElseIf sender.tag = "Delayed" Then
            PRV_Reg_Set = "\AutorunsDelayed"
            PRV_StatusKey = MSD_INI_Delayed
            PRV_UserHT = HT_USER_Del
            PRV_Color = Color.Yellow
        Else
            PRV_Reg_Set = "\AutorunsDisabled"
            PRV_StatusKey = MSD_INI_Disabled
            PRV_UserHT = HT_USER_Dis
            PRV_Color = Color.Gainsboro
        End If

        ' User entries never touch the registry. The row is updated at once, then the
        ' configuration sections and the in-memory hashtables.
        If PRV_RootKey = "USER" Then

            ListView_USER.SelectedItems(0).SubItems(1).Text = CStr(sender.tag)
            ListView_USER.SelectedItems(0).BackColor = PRV_Color

            PRV_Description = ListView_USER.SelectedItems(0).Text
            PRV_Path = CStr(ListView_USER.SelectedItems(0).Tag)
            ' The entry is passed with True under every status section, the same pattern the user
            ' delete handler uses. It is then saved once with False under the chosen section. The
            ' in-memory tables follow, so that a rebuilt list shows the new status.
            Config_Save(PRV_Path, PRV_Description, MSD_INI_Normal, True, True)
            Config_Save(PRV_Path, PRV_Description, MSD_INI_Disabled, True, True)
            Config_Save(PRV_Path, PRV_Description, MSD_INI_Delayed, True, True)
            Config_Save(PRV_Path, PRV_Description, PRV_StatusKey, False, True)
            ' Hashtable.Remove ignores missing keys. Once all three removals are done, the Add
            ' below cannot find the key already in the target table.
            HT_USER_Nor.Remove(PRV_Path)
            HT_USER_Dis.Remove(PRV_Path)
            HT_USER_Del.Remove(PRV_Path)
            PRV_UserHT.Add(PRV_Path, PRV_Description)

        Else

            ' The row's status text, and for deletes a red background, change before the
            ' confirmation. The old status and colour are kept so a refused delete can put them
            ' back.
            Dim PRV_oldColor As Color = Color.Empty
            Dim PRV_oldStatus As String = ""
            Dim PRV_ListView As ListView = Nothing

            If PRV_RootKey = "HKLM" Then
                PRV_ListView = ListView_HKLM
                PRV_oldStatus = ListView_HKLM.SelectedItems(0).SubItems(1).Text
                ListView_HKLM.SelectedItems(0).SubItems(1).Text = CStr(sender.tag)
                If PRV_DeleteKey Then
                    PRV_oldColor = ListView_HKLM.SelectedItems(0).BackColor
                    ListView_HKLM.SelectedItems(0).BackColor = Color.Red
                Else
                    ListView_HKLM.SelectedItems(0).BackColor = PRV_Color
                End If
                ' Two forms of the root are kept: a RegistryKey object for Registry_DeleteKey and
                ' the root's name text for the path passed to Registry_CreateKey.
                PRV_RegKey = My.Computer.Registry.LocalMachine
                PRV_Reg_Root = "HKEY_LOCAL_MACHINE"
                PRV_Description = ListView_HKLM.SelectedItems(0).Text
                PRV_Path = CStr(ListView_HKLM.SelectedItems(0).Tag)

            ElseIf PRV_RootKey = "HKCU" Then
                PRV_ListView = ListView_HKCU
                PRV_oldStatus = ListView_HKCU.SelectedItems(0).SubItems(1).Text
                ListView_HKCU.SelectedItems(0).SubItems(1).Text = CStr(sender.tag)
                If PRV_DeleteKey Then
                    PRV_oldColor = ListView_HKCU.SelectedItems(0).BackColor
                    ListView_HKCU.SelectedItems(0).BackColor = Color.Red
                Else
                    ListView_HKCU.SelectedItems(0).BackColor = PRV_Color
                End If
                PRV_RegKey = My.Computer.Registry.CurrentUser
                PRV_Reg_Root = "HKEY_CURRENT_USER"
                PRV_Description = ListView_HKCU.SelectedItems(0).Text
                PRV_Path = CStr(ListView_HKCU.SelectedItems(0).Tag)

            End If

            ' Only a No answer cancels. Any other result from my_MsgBox goes on to delete.
            If PRV_DeleteKey Then
                If my_MsgBox("Delete key [" & PRV_Description & "]?" & vbNewLine & vbNewLine & _
                             "WARNING: this operation cannot be undone.", _
                             MessageBoxIcon.Exclamation, True) _
                             = Windows.Forms.DialogResult.No Then
                    PRV_ListView.SelectedItems(0).SubItems(1).Text = PRV_oldStatus
                    PRV_ListView.SelectedItems(0).BackColor = PRV_oldColor
                    Exit Sub
                End If
            End If

            ' The value is removed from all three locations before one is recreated, so the entry
            ' ends up under exactly one of them. Only the registry and the row change here: the
            ' HT_HKLM_* and HT_HKCU_* tables are not updated.
            Registry_DeleteKey(PRV_RegKey, "Software\Microsoft\Windows\CurrentVersion\Run\AutorunsDisabled", PRV_Description, False)
            Registry_DeleteKey(PRV_RegKey, "Software\Microsoft\Windows\CurrentVersion\Run\AutorunsDelayed", PRV_Description, False)
            Registry_DeleteKey(PRV_RegKey, "Software\Microsoft\Windows\CurrentVersion\Run", PRV_Description, False)

            If PRV_DeleteKey Then
                PRV_ListView.SelectedItems(0).Remove()
            Else
                ' Example: choosing Delayed on an HKCU row writes the value named by the row text,
                ' with the command as data, under
                ' HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run\AutorunsDelayed.
                ' Normal has an empty suffix and so writes to Run itself.
                Registry_CreateKey(PRV_Reg_Root & "\Software\Microsoft\Windows\CurrentVersion\Run" & PRV_Reg_Set, PRV_Description, PRV_Path, False)
            End If

        End If
    End Sub
    ''' <summary>
    ''' A newly added program always starts as Delayed. Its display name is the file name without
    ''' extension, so "C:\Tools\app.exe" is listed as "app", and the full path is its key.
    ''' </summary>
    Private Sub TSM_USR_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_USR_Add.Click

        Dim PRV_FileName As String = ""
        Dim PRV_AppName As String = ""

        OpenFileDialog_EXE.Multiselect = False
        OpenFileDialog_EXE.Filter = "All files (*.*)|*.*"
        OpenFileDialog_EXE.FileName = ""
        If OpenFileDialog_EXE.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PRV_FileName = OpenFileDialog_EXE.FileName
            If File.Exists(PRV_FileName) = False Then
                MessageBox.Show("The selected file does not exists!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ' Hashtable.Item returns Nothing for a missing key. The file is accepted only when
                ' none of the three user tables holds its path.
                If HT_USER_Nor.Item(PRV_FileName) Is Nothing And _
                   HT_USER_Dis.Item(PRV_FileName) Is Nothing And _
                   HT_USER_Del.Item(PRV_FileName) Is Nothing Then
                    PRV_AppName = System.IO.Path.GetFileNameWithoutExtension(PRV_FileName)
                    Config_Save(PRV_FileName, PRV_AppName, MSD_INI_Delayed, False, True)
                    HT_USER_Del.Add(PRV_FileName, PRV_AppName)
                    ' The list is rebuilt from the tables rather than given one new row. This also
                    ' drops the placeholder row.
                    ListView_USER.Items.Clear()
                    RefreshListView(ListView_USER, HT_USER_Nor, "Normal")
                    RefreshListView(ListView_USER, HT_USER_Dis, "Disabled")
                    RefreshListView(ListView_USER, HT_USER_Del, "Delayed")
                Else
                    MessageBox.Show("The selected file is already in list!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            End If

        End If

    End Sub
    Private Sub TSM_USR_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_USR_Delete.Click

        ' Nothing happens when no row is selected or the selected row is the placeholder, which
        ' has no Tag.
        If ListView_USER.SelectedItems.Count = 0 OrElse ListView_USER.SelectedItems(0).Tag Is Nothing Then Exit Sub

        Dim PRV_BackColor As Color = ListView_USER.SelectedItems(0).BackColor
        ' The row turns red while the question is open, and its earlier colour is restored if the
        ' user answers No.
        ListView_USER.SelectedItems(0).BackColor = Color.Red

        If my_MsgBox("Delete user key [" & ListView_USER.SelectedItems(0).Text & "]?" & vbNewLine & vbNewLine & _
                     "WARNING: this operation cannot be undone.", _
                     MessageBoxIcon.Exclamation, True) _
                     = Windows.Forms.DialogResult.No Then

            ListView_USER.SelectedItems(0).BackColor = PRV_BackColor
            Exit Sub

        End If

        Config_Save(CStr(ListView_USER.SelectedItems(0).Tag), "", MSD_INI_Normal, True, True)
        Config_Save(CStr(ListView_USER.SelectedItems(0).Tag), "", MSD_INI_Delayed, True, True)
        Config_Save(CStr(ListView_USER.SelectedItems(0).Tag), "", MSD_INI_Disabled, True, True)

        ' The entry is removed from every user table, since the code does not track which status
        ' the row had.
        If HT_USER_Nor.Item(ListView_USER.SelectedItems(0).Tag) IsNot Nothing Then HT_USER_Nor.Remove(ListView_USER.SelectedItems(0).Tag)
        If HT_USER_Del.Item(ListView_USER.SelectedItems(0).Tag) IsNot Nothing Then HT_USER_Del.Remove(ListView_USER.SelectedItems(0).Tag)
        If HT_USER_Dis.Item(ListView_USER.SelectedItems(0).Tag) IsNot Nothing Then HT_USER_Dis.Remove(ListView_USER.SelectedItems(0).Tag)

        ListView_USER.SelectedItems(0).Remove()
        ' Deleting the last entry brings back the same placeholder row that the form adds at load.
        If ListView_USER.Items.Count = 0 Then
            Dim PRV_Item As New ListViewItem
            PRV_Item.Text = "Right click to add a new program!"
            PRV_Item.Group = ListView_USER.Groups(0)
            ListView_USER.Items.Add(PRV_Item)
        End If

    End Sub
    Private Sub Button_Donate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
        Form_Donate.Show()
    End Sub
    Private Sub Button_About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_About.Click
        Form_About.Show()
    End Sub
    ''' <summary>
    ''' MouseClick is raised after the click has toggled Checked, so the saved value matches the new
    ''' state. A change made with the keyboard raises no MouseClick and is not saved.
    ''' </summary>
    Private Sub CK_Startup_W_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CK_Startup_W.MouseClick
        If CK_Startup_W.Checked Then
            Config_Save("showLoaderWindow", "Y", "", False, True)
        Else
            Config_Save("showLoaderWindow", "N", "", False, True)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the window option, this one also updates MSD_SystrayMsgs, so the change applies at
    ''' once in memory as well as being saved.
    ''' </summary>
    Private Sub CK_Startup_S_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CK_Startup_S.MouseClick
        If CK_Startup_S.Checked Then
            Config_Save("showLoaderSystrayMsgs", "Y", "", False, True)
            MSD_SystrayMsgs = True
        Else
            Config_Save("showLoaderSystrayMsgs", "N", "", False, True)
            MSD_SystrayMsgs = False
        End If
    End Sub
    Private Sub TSM_HKLM_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_HKLM_Search.Click, TSM_HKCU_Search.Click, TSM_USR_Search.Click

        If sender Is TSM_HKLM_Search Then
            search_ProcessInfoOnline(ListView_HKLM)
        ElseIf sender Is TSM_HKCU_Search Then
            search_ProcessInfoOnline(ListView_HKCU)
        ElseIf sender Is TSM_USR_Search Then
            search_ProcessInfoOnline(ListView_USER)
        End If

    End Sub
    ''' <summary>
    ''' Searches on the text of column 2, the file name. For "app.exe / x", the text before the
    ''' first "/" is trimmed to "app.exe". The text is appended to the URL without encoding, and a
    ''' "[not found]" prefix stays in the query. For the placeholder row, which has no column 2, the
    ''' exception is swallowed and nothing opens.
    ''' </summary>
    Private Sub search_ProcessInfoOnline(ByRef my_ListView As ListView)

        If my_ListView.SelectedItems.Count = 0 Then Exit Sub

        Try
            Dim PRV_ProcessName As String = my_ListView.SelectedItems(0).SubItems(2).Text
            If InStr(PRV_ProcessName, "/") > 0 Then
                PRV_ProcessName = Microsoft.VisualBasic.Trim(Microsoft.VisualBasic.Left(PRV_ProcessName, InStr(PRV_ProcessName, "/") - 1))
            End If
            my_OpenURL("http://www.processlibrary.com/search/?q=" & PRV_ProcessName)
        Catch ex As Exception
        End Try

    End Sub
    Private Sub Form_Config_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' The timer runs only between ResizeBegin and ResizeEnd, which are raised for drag moves
        ' and resizes. Maximizing does not raise them, so columns are refitted only during a drag.
        Timer_Resize.Enabled = True
    End Sub
    Private Sub Form_Config_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Timer_Resize.Enabled = False
    End Sub
    Private Sub Button_CheckUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_CheckUpdates.Click
        WEB_CheckUpdate(False, Nothing)
    End Sub
    ''' <summary>
    ''' The directory column takes the width left over after the first three columns, minus 25.
    ''' Example: a width of 800 and columns of 200, 80 and 150 give 345. A list with fewer than four
    ''' columns throws, and the exception is ignored.
    ''' </summary>
    Private Sub Timer_Resize_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Resize.Tick
        Try
            ListView_HKLM.Columns(3).Width = ListView_HKLM.Width - _
                ListView_HKLM.Columns(0).Width - _
                ListView_HKLM.Columns(1).Width - _
                ListView_HKLM.Columns(2).Width - 25
            ListView_HKCU.Columns(3).Width = ListView_HKCU.Width - _
                ListView_HKCU.Columns(0).Width - _
                ListView_HKCU.Columns(1).Width - _
                ListView_HKCU.Columns(2).Width - 25
            ListView_USER.Columns(3).Width = ListView_USER.Width - _
                ListView_USER.Columns(0).Width - _
                ListView_USER.Columns(1).Width - _
                ListView_USER.Columns(2).Width - 25
        Catch ex As Exception
        End Try
    End Sub
End Class
