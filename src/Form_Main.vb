''' <summary>
''' Main form that runs the program's startup sequence and then hands off to another form or exits.
''' On load it checks for admin rights and makes sure the HKLM Run key starts this executable with
''' /startdelayed. It then reads the three delay settings, falling back to defaults, and keeps the
''' form hidden. Next it loads startup entries from the HKLM and HKCU Run keys (normal,
''' AutorunsDisabled, AutorunsDelayed) and from per-user .dat files into shared collections. With no
''' arguments it opens Form_Config; with /startdelayed it opens Form_Delayer when any delayed work
''' exists. Timer_Close ends the application.
''' </summary>
Public Class Form_Main

    Private Sub Form_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Init_PRG_Data gets the same command string later kept in MSD_IgnorePath, and it runs
        ' before the rights check.
        Init_PRG_Data(Application.ExecutablePath & " /startdelayed")
        ' A failed admin check exits here, before any registry value is written.
        If Not Admin_Rights_Check() Then
            Application.Exit()
            Exit Sub
        End If
        MSD_IgnorePath = Application.ExecutablePath & " /startdelayed"

        Dim HKEY_Path As String
        Dim HKEY_value As Boolean
        ' HKEY_value starts False and becomes True only when the Run value is missing or differs
        ' from MSD_IgnorePath. So the value is rewritten only when needed, for example after the
        ' executable has moved. Debug builds skip this entirely.
        If Not DEBUG_DEV Then
            HKEY_Path = Registry_ReadKey("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "My Startup Delayer")
            If HKEY_Path Is Nothing Then
                HKEY_value = True
            ElseIf HKEY_Path <> MSD_IgnorePath Then
                HKEY_value = True
            End If
            If HKEY_value Then
                Registry_CreateKey("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", _
                               "My Startup Delayer", Application.ExecutablePath & " /startdelayed", False)
            End If
        End If

        MSD_LoggedUser = Environment.UserName
        ' File names are per Windows user; for user "u1" this gives DAT_Path +
        ' "MSD_User_Normal-u1.dat".
        MSD_INI_Normal = DAT_Path + "MSD_User_Normal" + "-" + MSD_LoggedUser + ".dat"
        MSD_INI_Delayed = DAT_Path + "MSD_User_Delayed" + "-" + MSD_LoggedUser + ".dat"
        MSD_INI_Disabled = DAT_Path + "MSD_User_Disabled" + "-" + MSD_LoggedUser + ".dat"

        Try
            ' Convert.ToInt16 throws on text outside Int16 range or not a whole number. The Catch
            ' then resets all three values, even any that parsed. A parsed value below 1, such as
            ' 0, is replaced only for that one setting.
            MSD_Timer_Delay = Convert.ToInt16(Config_Read("timerDelay", "", True))
            MSD_Timer_Delay_HKEY = Convert.ToInt16(Config_Read("timerDelayHKEY", "", True))
            MSD_Timer_Delay_USER = Convert.ToInt16(Config_Read("timerDelayUSER", "", True))
            If MSD_Timer_Delay < 1 Then MSD_Timer_Delay = 20
            If MSD_Timer_Delay_HKEY < 1 Then MSD_Timer_Delay_HKEY = 2
            If MSD_Timer_Delay_USER < 1 Then MSD_Timer_Delay_USER = 4
        Catch ex As Exception
            MSD_Timer_Delay = 20
            MSD_Timer_Delay_HKEY = 2
            MSD_Timer_Delay_USER = 4
        End Try

        'Form initial verstecken
        Hide_Form(Me)

        MSD_readRegistryKeys(Microsoft.Win32.Registry.LocalMachine, "Software\microsoft\windows\currentversion\run", _
                                                           HT_HKLM_Nor)
        MSD_readRegistryKeys(Microsoft.Win32.Registry.LocalMachine, "Software\microsoft\windows\currentversion\run\AutorunsDisabled", _
                                                           HT_HKLM_Dis)
        MSD_readRegistryKeys(Microsoft.Win32.Registry.LocalMachine, "Software\microsoft\windows\currentversion\run\AutorunsDelayed", _
                                                           HT_HKLM_Del)
        ' The same AutorunsDelayed key is read into a second collection, so HT_HKLM_Del and
        ' HT_EXE_HKLM_Del are filled from one source.
        MSD_readRegistryKeys(Microsoft.Win32.Registry.LocalMachine, "Software\microsoft\windows\currentversion\run\AutorunsDelayed", _
                                                           HT_EXE_HKLM_Del)

        MSD_readRegistryKeys(Microsoft.Win32.Registry.CurrentUser, "Software\microsoft\windows\currentversion\run", _
                                                           HT_HKCU_Nor)
        MSD_readRegistryKeys(Microsoft.Win32.Registry.CurrentUser, "Software\microsoft\windows\currentversion\run\AutorunsDisabled", _
                                                           HT_HKCU_Dis)
        MSD_readRegistryKeys(Microsoft.Win32.Registry.CurrentUser, "Software\microsoft\windows\currentversion\run\AutorunsDelayed", _
                                                           HT_HKCU_Del)
        MSD_readRegistryKeys(Microsoft.Win32.Registry.CurrentUser, "Software\microsoft\windows\currentversion\run\AutorunsDelayed", _
                                                           HT_EXE_HKCU_Del)

        MSD_readRegistryFile(MSD_INI_Normal, HT_USER_Nor)
        MSD_readRegistryFile(MSD_INI_Disabled, HT_USER_Dis)
        MSD_readRegistryFile(MSD_INI_Delayed, HT_USER_Del)
        ' The Normal and Delayed files are also loaded a second time, into the HT_EXE_
        ' collections.
        MSD_readRegistryFile(MSD_INI_Normal, HT_EXE_USER_Nor)
        MSD_readRegistryFile(MSD_INI_Delayed, HT_EXE_USER_Del)

        ICO_EXE = PictureBox_EXE.Image
        ICO_EXE32 = PictureBox_EXE32.Image

        ' PRG_Loading is cleared only after every collection has been filled.
        PRG_Loading = False

        'Check der CommandLineArgs
        Dim COMMAND As ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs()
        If COMMAND.Count > 0 Then DAT_Command = True

        Try
            ' Any error while opening the stats page is swallowed, so startup carries on.
            WebBrowser_Stats.Navigate(WEB_Generate_Stats_URL())
        Catch ex As Exception
        End Try

        'No start via Static Command = starts an normal startup
        If COMMAND.Count = 0 Then

            Form_Config.Show()
        Else
            'Start via Static Command - starts a delayed startup (start via HKEY)
            DAT_Command = True
            ' Only the first argument is checked, and ToUpper makes the match case-insensitive.
            Select Case COMMAND(0).ToUpper
                Case "/STARTDELAYED"
                    ' Entries in the user Normal file also count as pending work. With nothing
                    ' pending in any of these four collections, the program exits instead of
                    ' showing Form_Delayer.
                    If HT_USER_Nor.Count > 0 Or HT_USER_Del.Count > 0 Or HT_HKLM_Del.Count > 0 Or HT_HKCU_Del.Count > 0 Then
                        Form_Delayer.Show()
                    Else
                        Application.Exit()
                    End If
                Case Else
                    MessageBox.Show("Invalid command line option." & _
                                    " Use /startdelayed to execute the software", PRG_Name, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Application.Exit()
            End Select
        End If
    End Sub
    
    Public Sub Donate_Set()

    End Sub

    Private Sub Timer_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        Try
            ' PRG_Exit is set before Application.Exit, and any exception during shutdown is
            ' ignored.
            PRG_Exit = True
            Application.Exit()
        Catch ex As Exception
        End Try
    End Sub
End Class
