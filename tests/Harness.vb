Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own forms inside the test process: each test body runs on a new UI thread
''' (so the forms' default instances are new), message boxes are answered, and the browser is a
''' script that notes the addresses it is given.
''' </summary>
Public Module Harness

    Public Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly OpenedFile As String = Path.Combine(Folder, "opened.txt")
    Public Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' The message boxes of the running test: each is answered with Boxes.Answer (No unless the
    ''' test sets it), so that none blocks the run.
    ''' </summary>
    Public Boxes As Answers

    Friend ReadOnly Property Forms As My_Startup_Delayer.My.MyProject.MyForms
        Get
            Return My_Startup_Delayer.My.MyProject.Forms
        End Get
    End Property

    Sub New()
        Environment.SetEnvironmentVariable("BROWSER", Script("browser.sh", "echo ""$1"" >> '" & OpenedFile & "'"))
    End Sub

    ''' <summary>
    ''' Writes an executable shell script into the test folder and returns its path.
    ''' </summary>
    Public Function Script(name As String, command As String) As String
        Dim file As String = Path.Combine(Folder, name)
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & command & vbLf)
        Process.Start("chmod", "+x " & file).WaitForExit()
        Return file
    End Function

    Public Sub OnUIThread(body As Action)
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     Boxes = New Answers()
                                     body()
                                 Catch ex As Exception
                                     failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                 Finally
                                     Boxes.Dispose()
                                     ' Mono leaves a NotifyIcon out of its form's container, so it is put away here,
                                     ' as the program's own closing does, before its form.
                                     For Each delayer As Form_Delayer In Application.OpenForms.OfType(Of Form_Delayer).ToList()
                                         delayer.NotifyIcon_MSD.Dispose()
                                     Next
                                     For Each form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Assembly Is GetType(Form_Main).Assembly).ToList()
                                         form.Dispose()
                                     Next
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Starts the program as its Sub Main does, with these command line arguments.
    ''' </summary>
    Public Function Start(ParamArray args As String()) As Form_Main
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Flags) _
            .SetValue(My_Startup_Delayer.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
        Dim main As Form_Main = Forms.Form_Main
        main.Show()
        Return main
    End Function

    ''' <summary>
    ''' Lets the forms work until the condition holds or the seconds are over; returns the condition.
    ''' </summary>
    Public Function Pump(seconds As Double, Optional until As Func(Of Boolean) = Nothing) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        While Now < deadline
            If until IsNot Nothing AndAlso until() Then Return True
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return until IsNot Nothing AndAlso until()
    End Function

    ''' <summary>
    ''' Calls a control's own event method, as a user's click or mouse press does.
    ''' </summary>
    Public Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, Flags, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Public Sub UserClick(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    ''' <summary>
    ''' The addresses handed to the browser so far.
    ''' </summary>
    Public Function Opened(count As Integer) As String()
        Pump(10, Function() File.Exists(OpenedFile) AndAlso File.ReadAllLines(OpenedFile).Length >= count)
        Return If(File.Exists(OpenedFile), File.ReadAllLines(OpenedFile), New String() {})
    End Function

    Public Function RunValues(root As RegistryKey, Optional subKey As String = "") As String()
        Using key As RegistryKey = root.OpenSubKey(RunKey & subKey)
            Return If(key Is Nothing, New String() {}, key.GetValueNames())
        End Using
    End Function

    Public Sub SetRunValue(root As RegistryKey, subKey As String, name As String, command As String)
        Using key As RegistryKey = root.CreateSubKey(RunKey & subKey)
            key.SetValue(name, command)
        End Using
    End Sub

    ''' <summary>
    ''' Each row of a list as "name|status|exe|folder".
    ''' </summary>
    Public Function Rows(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text))).ToArray()
    End Function

    Public Function SelectRow(list As ListView, name As String) As ListViewItem
        Dim row As ListViewItem = list.Items.Cast(Of ListViewItem).First(Function(item) item.Text = name)
        row.Selected = True
        Return row
    End Function

    ''' <summary>
    ''' Every text a control or menu item takes from now on.
    ''' </summary>
    Public Function Record(control As Control) As List(Of String)
        Dim texts As New List(Of String)
        AddHandler control.TextChanged, Sub() texts.Add(control.Text)
        Return texts
    End Function

    Public Function Record(item As ToolStripItem) As List(Of String)
        Dim texts As New List(Of String)
        AddHandler item.TextChanged, Sub() texts.Add(item.Text)
        Return texts
    End Function

End Module

''' <summary>
''' Answers every message box the program shows, and the file dialog given to Choose, and keeps
''' the boxes' texts.
''' </summary>
Public Class Answers
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.No
    Private dialog As FileDialog, fileName As String
    Private WithEvents poll As New Windows.Forms.Timer With {.Interval = 100}

    Public Sub New()
        poll.Start()
    End Sub

    ''' <summary>
    ''' Types the file name into the dialog when it opens and presses its Open button.
    ''' </summary>
    Public Sub Choose(dialog As FileDialog, fileName As String)
        Me.dialog = dialog
        Me.fileName = fileName
    End Sub

    Private Shared Function Field(owner As Object, type As Type, name As String) As Object
        Return type.GetField(name, Flags).GetValue(owner)
    End Function

    Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
            Texts.Add(CStr(Field(box, box.GetType(), "msgbox_text")))
            box.DialogResult = Answer
        Next
        If dialog IsNot Nothing AndAlso CType(Field(dialog, GetType(FileDialog), "form"), Form).Visible Then
            CType(Field(dialog, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = fileName
            CType(Field(dialog, GetType(FileDialog), "openSaveButton"), Button).PerformClick()
            dialog = Nothing
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        poll.Dispose()
    End Sub
End Class

''' <summary>
''' The program's site on this machine: Python's http.server serving a folder that publishes a
''' latest version and the MD5 for PRG_Version.
''' </summary>
Public Class Site
    Implements IDisposable
    Private ReadOnly server As Process

    ''' <summary>
    ''' The MD5 of the built program file.
    ''' </summary>
    Public Shared Function BuildMD5() As String
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create(), file As FileStream = IO.File.OpenRead(GetType(Form_Main).Assembly.Location)
            Return BitConverter.ToString(md5.ComputeHash(file)).Replace("-", "").ToLower()
        End Using
    End Function

    Public Sub New(version As String, md5 As String)
        Dim root As String = Path.Combine(Folder, "site")
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "version.txt"), version)
        File.WriteAllText(Path.Combine(root, "md5_" & PRG_Version & ".txt"), md5)
        server = Process.Start(New ProcessStartInfo("python3", "-m http.server 8766 --bind 127.0.0.1 --directory " & root) With {
                               .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        server.BeginErrorReadLine()
        server.BeginOutputReadLine()
        Using web As New Net.WebClient
            For attempt As Integer = 1 To 100
                Try
                    web.DownloadString(WEB_Site_URL & "version.txt")
                    Exit For
                Catch ex As Net.WebException
                    Thread.Sleep(100)
                End Try
            Next
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
    End Sub
End Class

''' <summary>
''' Puts each test on the program's first-start state: no Run values, no data files, empty tables.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New()
        WEB_Site_URL = "http://127.0.0.1:8766/"
        Init_PRG_Data(Application.ExecutablePath & " /startdelayed")
        For Each data As String In Directory.GetFiles(DAT_Path, "MSD_*").Concat({OpenedFile})
            File.Delete(data)
        Next
        Dispose()
        For Each table As FieldInfo In GetType(Module_Main).GetFields().Where(Function(f) f.FieldType Is GetType(Hashtable))
            CType(table.GetValue(Nothing), Hashtable).Clear()
        Next
        PRG_Exit = False
        PRG_Donate = False
        DAT_Command = False
        MSD_SystrayMsgs = False
    End Sub

    ''' <summary>
    ''' Empties the machine's Run keys: each test finds them so and leaves them so.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.LocalMachine.DeleteSubKeyTree(RunKey, False)
        Registry.CurrentUser.DeleteSubKeyTree(RunKey, False)
    End Sub

    ''' <summary>
    ''' The three delays of the settings file, in seconds.
    ''' </summary>
    Protected Sub Delays(startup As Integer, exe As Integer, user As Integer)
        Config_Save("timerDelay", CStr(startup), "", False, True)
        Config_Save("timerDelayHKEY", CStr(exe), "", False, True)
        Config_Save("timerDelayUSER", CStr(user), "", False, True)
    End Sub

    ''' <summary>
    ''' The user file of one status ("Normal", "Delayed" or "Disabled"), as Form_Main names it.
    ''' </summary>
    Protected Function UserFile(status As String) As String
        Return DAT_Path & "MSD_User_" & status & "-" & Environment.UserName & ".dat"
    End Function
End Class
