' What ends the program, on the built program started as a child process
Public Class ProgramTests

    <Theory>
    <InlineData("btn_CloseAll", "click 1")>
    <InlineData("GroupBox2", "mousedown 2")>
    Sub CloseAllButton_AndMiddleButtonWithEnableOff_EndTheSuiteAndTheProgram(ByVal target As String, ByVal press As String)
        ' Measured in this process, before the child starts, on a form loading the same settings
        ' (Nothing: no file).
        Dim at As String = ScreenPointOf(Function(f) f.Controls.Find(target, True)(0), Nothing)
        ' The dummy, running under a suite name, gives Close all a program to end; both it and the
        ' child must exit.
        Using dummy As Process = StartSuiteDummy(), p As Process = StartProgram(Nothing, "")
            Run("xdotool", "mousemove " & at & " " & press)
            Dim ended As Boolean = p.WaitForExit(10000)
            ' Releases both buttons whichever was pressed, so no button stays held into later
            ' tests.
            Run("xdotool", "mouseup 1 mouseup 2")
            Assert.True(ended)
            Assert.True(dummy.WaitForExit(2000))
        End Using
        ' Ending this way still writes the settings file beside the program.
        Assert.True(File.Exists(ProgramIniFile))
    End Sub

    <Fact>
    Sub MiddleButtonHeldWithEnableOn_PowersOffAndEnds()
        Dim log As String = Path.Combine(Path.GetTempPath(), "shutdown-test.log")
        File.Delete(log)
        Dim at As String = ScreenPointOf(Function(f) f.GroupBox2, "ShutDownEnable=True")
        ' The stubs folder comes first in PATH, so "shutdown" runs the stub, which writes its
        ' arguments to SHUTDOWN_LOG.
        Using p As Process = StartProgram("ShutDownEnable=True", log)
            Run("xdotool", "mousemove " & at & " mousedown 2")
            Dim ended As Boolean = p.WaitForExit(5000)
            Run("xdotool", "mouseup 2")
            Assert.True(ended)
        End Using
        Assert.Equal("/s /f /t 0", File.ReadAllText(log).Trim())
    End Sub

    <Fact>
    Sub CloseBox_SavesTheSettingsAndEnds()
        ' A window manager is started because wmctrl -c asks it to close the window matching the
        ' title.
        Using p As Process = StartProgram("SlotCursorX=7", ""), wm As Process = Process.Start("openbox")
            Thread.Sleep(1000)
            Run("wmctrl", "-c ""Theremino Helper - V""")
            Dim ended As Boolean = p.WaitForExit(5000)
            wm.Kill()
            Assert.True(ended)
        End Using
        ' The value loaded from the file comes back in the save made on closing.
        Assert.Contains("SlotCursorX=7", File.ReadAllText(ProgramIniFile))
    End Sub
End Class
