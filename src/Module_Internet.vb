Imports System.Net

''' <summary>
''' The program's site: the update check, the check of the program file against the published
''' MD5, and the statistics address.
''' </summary>
Public Module Module_Internet

    ' The site's address, ending in "/": the WEB_Site_URL setting of the program's .config file.
    Public WEB_Site_URL As String = System.Configuration.ConfigurationManager.AppSettings("WEB_Site_URL")

    ''' <summary>
    ''' Reads the latest version from the site. A newer one than PRG_Version opens Form_VerDwl;
    ''' otherwise, unless my_Silent, a message says this is the latest version or that the site
    ''' could not be reached. my_Owner is the window that owns the message.
    ''' </summary>
    Public Sub WEB_CheckUpdate(ByVal my_Silent As Boolean, ByVal my_Owner As IWin32Window)
        Dim PRV_Latest As Version
        Try
            PRV_Latest = New Version(WEB_Download("version.txt"))
        Catch ex As Exception
            If Not my_Silent Then MessageBox.Show(my_Owner, "The site " & WEB_Site_URL & " could not be reached." & vbNewLine & _
                                                  "Please try again later.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        If PRV_Latest > New Version(PRG_Version) Then
            Form_VerDwl.Label_Version.Text = "Your version: " & PRG_Version & vbNewLine & "New version: " & PRV_Latest.ToString
            Form_VerDwl.Show()
        ElseIf Not my_Silent Then
            MessageBox.Show(my_Owner, "You are using the latest version of " & PRG_Name & " (v" & PRG_Version & ").", _
                            PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Compares the MD5 of the running program file with the one the site publishes for
    ''' PRG_Version and warns on a difference. An unreachable site shows nothing.
    ''' </summary>
    Public Sub WEB_Verify_MD5_EXE()
        Dim PRV_Published As String
        Try
            PRV_Published = WEB_Download("md5_" & PRG_Version & ".txt")
        Catch ex As Exception
            Exit Sub
        End Try
        Dim PRV_MD5 As String
        Using PRV_Hash As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create(), _
              PRV_File As IO.FileStream = IO.File.OpenRead(GetType(Module_Internet).Assembly.Location)
            PRV_MD5 = BitConverter.ToString(PRV_Hash.ComputeHash(PRV_File)).Replace("-", "")
        End Using
        If Not String.Equals(PRV_MD5, PRV_Published, StringComparison.OrdinalIgnoreCase) Then
            my_MsgBox("WARNING: this program file is not the one published for " & PRG_Title & "." & vbNewLine & _
                      "It may have been changed or damaged. Please download it again from " & WEB_Site_URL, MessageBoxIcon.Warning, False)
        End If
    End Sub

    ''' <summary>
    ''' The statistics page, with the version and whether the program was started with an
    ''' argument (at logon) or without (by the user).
    ''' </summary>
    Public Function WEB_Generate_Stats_URL() As String
        Return WEB_Site_URL & "stats.html?version=" & PRG_Version & "&command=" & DAT_Command
    End Function

    Private Function WEB_Download(ByVal my_Page As String) As String
        Using PRV_Web As New WebClient
            Return PRV_Web.DownloadString(WEB_Site_URL & my_Page).Trim
        End Using
    End Function

End Module
