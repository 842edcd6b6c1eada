''' <summary>
''' The start: Form_Main's Load, as Sub Main runs it.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub NoArgument_OpensConfig_KeepsMainHidden_WritesRunValue()
        ' The Run value points to an old place. A start without arguments rewrites it to this
        ' executable followed by /startdelayed.
        SetRunValue(Registry.LocalMachine, "", "My Startup Delayer", "/old/place/MyStartupDelayer.exe /startdelayed")
        OnUIThread(Sub()
                       ' Main stays out of sight while Config shows: it has no taskbar entry, zero
                       ' opacity and a position wholly above and left of the screen.
                       Dim main As Form_Main = Start()
                       Pump(1)
                       Assert.True(Forms.Form_Config.Visible)
                       Assert.False(main.ShowInTaskbar)
                       Assert.Equal(0, main.Opacity)
                       Assert.True(main.Right < 0 AndAlso main.Bottom < 0)
                       Assert.Equal(Application.ExecutablePath & " /startdelayed",
                                    Registry_ReadKey("HKEY_LOCAL_MACHINE\" & RunKey, "My Startup Delayer"))
                       Assert.Empty(Boxes.Texts)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnknownArgument_WarnsAndExits()
        OnUIThread(Sub()
                       ' An unknown option gives exactly one warning box, and the main form is
                       ' then disposed.
                       Dim main As Form_Main = Start("/now")
                       Pump(1)
                       Assert.StartsWith("Invalid command line option.", Assert.Single(Boxes.Texts))
                       Assert.True(main.IsDisposed)
                   End Sub)
    End Sub
End Class
