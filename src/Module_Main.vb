Imports Microsoft.Win32
Imports System.IO

''' <summary>
''' The values and routines that Form_Main, Form_Config and Form_Delayer share.
''' </summary>
Public Module Module_Main

    Public PRG_Name As String = "My Startup Delayer"
    Public PRG_Version As String
    Public PRG_Title As String
    Public PRG_Copyright As String
    Public PRG_Exit As Boolean = False
    Public PRG_Loading As Boolean = True
    Public PRG_Donate As Boolean = False
    Public PRG_Donate_Days As Integer = 30

    ' DAT_Path is the program's own folder and ends in a separator. DAT_Command is True when the
    ' program was started with an argument.
    Public DAT_Path As String
    Public DAT_Command As Boolean = False
    Public DEBUG_DEV As Boolean = False
    Public DAT_Icons As String = "Icons: blank placeholders"
    Public DAT_Icons_URL As String

    Public MSD_Timer_Delay, MSD_Timer_Delay_HKEY, MSD_Timer_Delay_USER As Integer
    Public MSD_IgnorePath As String
    Public MSD_LoggedUser As String
    Public MSD_INI_Normal, MSD_INI_Delayed, MSD_INI_Disabled As String
    Public MSD_SystrayMsgs As Boolean = False
    Public ICO_EXE, ICO_EXE32 As Image

    ' Key = command line or program path, value = name.
    Public HT_HKLM_Nor, HT_HKLM_Dis, HT_HKLM_Del As New Hashtable
    Public HT_HKCU_Nor, HT_HKCU_Dis, HT_HKCU_Del As New Hashtable
    Public HT_USER_Nor, HT_USER_Dis, HT_USER_Del As New Hashtable
    ' The launch queues of Form_Delayer: each started program is taken out of its table.
    Public HT_EXE_HKLM_Del, HT_EXE_HKCU_Del, HT_EXE_USER_Nor, HT_EXE_USER_Del As New Hashtable

    ''' <summary>
    ''' Fills the program's name, version, title and copyright, and takes the data folder from the
    ''' program file of the run command.
    ''' </summary>
    Public Sub Init_PRG_Data(ByVal my_RunCommand As String)
        PRG_Version = GetType(Module_Main).Assembly.GetName().Version.ToString(2)
        PRG_Title = PRG_Name & " v" & PRG_Version
        PRG_Copyright = "(C) The " & PRG_Name & " developers"
        DAT_Path = Path.GetDirectoryName(my_Get_Path(my_RunCommand)) & Path.DirectorySeparatorChar
        DAT_Icons_URL = WEB_Site_URL & "icons.html"
    End Sub

    Public Function Admin_Rights_Check() As Boolean
        Dim PRV_Principal As New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
        If PRV_Principal.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator) Then Return True
        my_MsgBox(PRG_Name & " needs administrator rights to change the programs started at logon.", MessageBoxIcon.Exclamation, False)
        Return False
    End Function

    ''' <summary>
    ''' Returns the value, or Nothing when the key or the value is missing.
    ''' </summary>
    Public Function Registry_ReadKey(ByVal my_Key As String, ByVal my_Name As String) As String
        Return CStr(Registry.GetValue(my_Key, my_Name, Nothing))
    End Function

    ''' <summary>
    ''' Writes one value, creating the key when needed. A failure goes to the log, and also on screen
    ''' with my_ShowError.
    ''' </summary>
    Public Sub Registry_CreateKey(ByVal my_Key As String, ByVal my_Name As String, ByVal my_Data As String, ByVal my_ShowError As Boolean)
        Try
            Registry.SetValue(my_Key, my_Name, my_Data)
        Catch ex As Exception
            Update_LOG("[ERROR] Registry_CreateKey(" & my_Key & ", " & my_Name & ") [" & ex.Message & "]", my_ShowError, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Removes one value. A missing key or value is no error.
    ''' </summary>
    Public Sub Registry_DeleteKey(ByVal my_Root As RegistryKey, ByVal my_Key As String, ByVal my_Name As String, ByVal my_ShowError As Boolean)
        Try
            Using PRV_Key As RegistryKey = my_Root.OpenSubKey(my_Key, True)
                If PRV_Key IsNot Nothing Then PRV_Key.DeleteValue(my_Name, False)
            End Using
        Catch ex As Exception
            Update_LOG("[ERROR] Registry_DeleteKey(" & my_Key & ", " & my_Name & ") [" & ex.Message & "]", my_ShowError, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds each value of the key to the table as data -> name, except the program's own Run
    ''' value. A missing key adds nothing.
    ''' </summary>
    Public Sub MSD_readRegistryKeys(ByVal my_Root As RegistryKey, ByVal my_Key As String, ByVal my_HT As Hashtable)
        Using PRV_Key As RegistryKey = my_Root.OpenSubKey(my_Key)
            If PRV_Key Is Nothing Then Exit Sub
            For Each PRV_Name As String In PRV_Key.GetValueNames()
                Dim PRV_Data As String = CStr(PRV_Key.GetValue(PRV_Name))
                If PRV_Data <> MSD_IgnorePath Then my_HT(PRV_Data) = PRV_Name
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Adds each entry of a user .dat file to the table as path -> name.
    ''' </summary>
    Public Sub MSD_readRegistryFile(ByVal my_File As String, ByVal my_HT As Hashtable)
        For Each PRV_Line As String In Config_Lines(my_File, True)
            Dim PRV_Pos As Integer = PRV_Line.IndexOf("=")
            If PRV_Pos > 0 Then my_HT(PRV_Line.Substring(0, PRV_Pos)) = PRV_Line.Substring(PRV_Pos + 1)
        Next
    End Sub

    ''' <summary>
    ''' The data files hold one "key=value" line per entry. The file "" is the main settings file
    ''' in DAT_Path. With my_UTF8 the file is read and written as UTF-8.
    ''' </summary>
    Private Function Config_Lines(ByVal my_File As String, ByVal my_UTF8 As Boolean) As List(Of String)
        my_File = Config_File(my_File)
        If Not File.Exists(my_File) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(my_File, Config_Encoding(my_UTF8)))
    End Function

    Private Function Config_File(ByVal my_File As String) As String
        If my_File = "" Then Return DAT_Path & "MSD_Config.dat"
        Return my_File
    End Function

    Private Function Config_Encoding(ByVal my_UTF8 As Boolean) As Text.Encoding
        If my_UTF8 Then Return Text.Encoding.UTF8
        Return Text.Encoding.Default
    End Function

    ''' <summary>
    ''' Returns the value of the key, or "" when it is missing.
    ''' </summary>
    Public Function Config_Read(ByVal my_Key As String, ByVal my_File As String, ByVal my_UTF8 As Boolean) As String
        For Each PRV_Line As String In Config_Lines(my_File, my_UTF8)
            If PRV_Line.StartsWith(my_Key & "=", StringComparison.Ordinal) Then Return PRV_Line.Substring(my_Key.Length + 1)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Sets the key to the value, or removes it with my_Delete.
    ''' </summary>
    Public Sub Config_Save(ByVal my_Key As String, ByVal my_Value As String, ByVal my_File As String, ByVal my_Delete As Boolean, ByVal my_UTF8 As Boolean)
        Dim PRV_Lines As List(Of String) = Config_Lines(my_File, my_UTF8)
        PRV_Lines.RemoveAll(Function(PRV_Line) PRV_Line.StartsWith(my_Key & "=", StringComparison.Ordinal))
        If Not my_Delete Then PRV_Lines.Add(my_Key & "=" & my_Value)
        File.WriteAllLines(Config_File(my_File), PRV_Lines.ToArray(), Config_Encoding(my_UTF8))
    End Sub

    ''' <summary>
    ''' The program file of a command line: inside the quotes when it starts with one, else up to
    ''' and with ".exe", else up to the first space. ("C:\A B\a.exe" -x) gives C:\A B\a.exe.
    ''' </summary>
    Public Function my_Get_Path(ByVal my_Command As String) As String
        my_Command = my_Command.Trim
        If my_Command.StartsWith("""") Then
            Dim PRV_End As Integer = my_Command.IndexOf("""", 1)
            If PRV_End > 0 Then Return my_Command.Substring(1, PRV_End - 1)
            Return my_Command.Substring(1)
        End If
        Dim PRV_Exe As Integer = my_Command.IndexOf(".exe", StringComparison.OrdinalIgnoreCase)
        If PRV_Exe >= 0 Then Return my_Command.Substring(0, PRV_Exe + 4)
        If my_Command.Contains(" ") Then Return my_Command.Substring(0, my_Command.IndexOf(" "))
        Return my_Command
    End Function

    ''' <summary>
    ''' Keeps the form off the screen and out of the task bar, also when called inside its Load.
    ''' The form stays Visible, so the program goes on as with a shown form.
    ''' </summary>
    Public Sub Hide_Form(ByVal my_Form As Form)
        my_Form.ShowInTaskbar = False
        my_Form.Opacity = 0
        my_Form.StartPosition = FormStartPosition.Manual
        my_Form.Location = New Point(-32000, -32000)
    End Sub

    ''' <summary>
    ''' Shows the form at a corner of the working area: "BR" is bottom right, the only one used.
    ''' </summary>
    Public Sub show_myForm(ByVal my_Form As Form, ByVal my_Corner As String, ByVal my_ShowInTaskbar As Boolean)
        Dim PRV_Area As Rectangle = Screen.PrimaryScreen.WorkingArea
        my_Form.ShowInTaskbar = my_ShowInTaskbar
        my_Form.StartPosition = FormStartPosition.Manual
        If my_Corner = "BR" Then my_Form.Location = New Point(PRV_Area.Right - my_Form.Width, PRV_Area.Bottom - my_Form.Height)
        my_Form.Opacity = 1
        my_Form.Show()
    End Sub

    ''' <summary>
    ''' Puts the status, with the seconds left when above 0, on the status menu item. With an icon
    ''' and MSD_SystrayMsgs, the same shows as a balloon tip.
    ''' </summary>
    Public Sub showNotifyMsg(ByVal my_Icon As NotifyIcon, ByVal my_Title As String, ByVal my_Text As String, ByVal my_Seconds As Integer, ByVal my_Status As ToolStripMenuItem)
        Dim PRV_Status As String = (my_Title & " " & my_Text).Trim
        If my_Seconds > 0 Then PRV_Status &= " (" & my_Seconds & " s)"
        my_Status.Text = "Status: [" & PRV_Status & "]"
        If my_Icon IsNot Nothing And MSD_SystrayMsgs Then
            If my_Text = "" Then
                my_Icon.ShowBalloonTip(3000, PRG_Title, my_Title, ToolTipIcon.Info)
            Else
                my_Icon.ShowBalloonTip(3000, my_Title, my_Text, ToolTipIcon.Info)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens an address in the browser. Mono's Process.Start of an address fails even where
    ''' xdg-open is at hand, so xdg-open is then called by name.
    ''' </summary>
    Public Sub my_OpenURL(ByVal my_URL As String)
        Try
            Process.Start(my_URL)
        Catch ex As ComponentModel.Win32Exception
            Process.Start("xdg-open", my_URL)
        End Try
    End Sub

    Public Function my_MsgBox(ByVal my_Text As String, ByVal my_Icon As MessageBoxIcon, ByVal my_YesNo As Boolean) As DialogResult
        Return MessageBox.Show(my_Text, PRG_Name, If(my_YesNo, MessageBoxButtons.YesNo, MessageBoxButtons.OK), my_Icon)
    End Function

    ''' <summary>
    ''' Waits while the forms keep working.
    ''' </summary>
    Public Sub my_Pause(ByVal my_Seconds As Integer)
        Dim PRV_End As Date = Now.AddSeconds(my_Seconds)
        While Now < PRV_End
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Adds a dated line to the log file (my_File, or MSD_Log.txt in DAT_Path when ""), which
    ''' my_NewFile starts anew. my_Show also shows the text.
    ''' </summary>
    Public Sub Update_LOG(ByVal my_Text As String, ByVal my_Show As Boolean, ByVal my_File As String, ByVal my_NewFile As Boolean)
        If my_File = "" Then my_File = DAT_Path & "MSD_Log.txt"
        If my_NewFile Then File.Delete(my_File)
        File.AppendAllText(my_File, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & my_Text & Environment.NewLine)
        If my_Show Then my_MsgBox(my_Text, MessageBoxIcon.Exclamation, False)
    End Sub

    ''' <summary>
    ''' Shows Form_Donate when my_Days days have passed since it was last shown; the first run
    ''' counts as shown. The date goes into the main settings file.
    ''' </summary>
    Public Sub Donate_Check(ByVal my_Days As Integer)
        Dim PRV_Last As Date
        Dim PRV_Shown As Boolean = Date.TryParseExact(Config_Read("donateDate", "", True), "yyyy-MM-dd", _
            Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, PRV_Last)
        PRG_Donate = False
        If PRV_Shown AndAlso (Today - PRV_Last).Days < my_Days Then Exit Sub
        Config_Save("donateDate", Today.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture), "", False, True)
        PRG_Donate = PRV_Shown
        If PRG_Donate Then Form_Donate.Show()
    End Sub

End Module
