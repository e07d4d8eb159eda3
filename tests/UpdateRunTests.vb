' The update as a user runs it: the built program in its own process (its End ends the process) on the X display,
' with a stand-in Cockpit drive and the stand-in server; xdotool presses the button and confirms the closing message.
<Collection("X display")>
Public Class UpdateRunTests

    '---- xdotool tries again where Xvfb dropped its connection (see XDisplay)
    Private Shared Function Xdotool(arguments As String) As String
        For attempt = 1 To 20
            Dim info As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using xdotoolProcess = Process.Start(info)
                Dim output = xdotoolProcess.StandardOutput.ReadToEnd()
                xdotoolProcess.WaitForExit()
                If xdotoolProcess.ExitCode = 0 Then Return output.Trim()
            End Using
            Threading.Thread.Sleep(500)
        Next
        Return ""
    End Function

    <Theory>
    <InlineData(Nothing, "image.bin", True)>
    <InlineData("2.11", "FW_NEW.UPD", False)>
    <InlineData("2.9", "image.bin", False)>
    Public Sub Update_WritesFirmwareAndPacksOntoTheDrive(versionVi As String, firmware As String, packsReplaced As Boolean)
        Dim drives = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim cockpit = Path.Combine(drives, "ZALDELIN")
        Directory.CreateDirectory(Path.Combine(cockpit, "AUDIO", "EN"))
        File.WriteAllText(Path.Combine(cockpit, "AUDIO", "EN", "OLD.WAV"), "old")
        If versionVi IsNot Nothing Then File.WriteAllText(Path.Combine(cockpit, "version.vi"), versionVi)

        Dim info As New ProcessStartInfo("mono", """" + New Uri(GetType(Form1).Assembly.CodeBase).LocalPath + """") With {.UseShellExecute = False}
        info.EnvironmentVariables("COCKPIT_DRIVES") = drives
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim temp = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "tmp12skljdfgkjf94n")
        If Directory.Exists(temp) Then Directory.Delete(temp, True)
        Dim program As Process = Nothing
        For attempt = 1 To 3
            program = Process.Start(info)
            For wait = 1 To 60
                If File.Exists(Path.Combine(temp, "version.txt")) OrElse program.WaitForExit(500) Then Exit For
            Next
            '---- ended before it fetched version.txt: Xvfb dropped its display connection (see XDisplay), start it again
            If Not program.HasExited Then Exit For
        Next
        Using program
            Dim window = Xdotool("search --name ""Cockpit V2 Updater V""")
            Threading.Thread.Sleep(3000)
            '---- the button's centre, scaled from the designer's client size (706x328) to the window's
            Dim geometry = Xdotool("getwindowgeometry --shell " + window).Split({ControlChars.Lf}, StringSplitOptions.None).Select(Function(line) line.Split("="c)).ToDictionary(Function(pair) pair(0), Function(pair) CInt(pair(1)))
            Xdotool(String.Format("mousemove --window {0} {1} {2} click 1", window, 633 * geometry("WIDTH") \ 706, 295 * geometry("HEIGHT") \ 328))
            For attempt = 1 To 30
                If program.WaitForExit(2000) Then Exit For
                Xdotool("key Return")
            Next
            Dim ended = program.HasExited
            If Not ended Then program.Kill()
            Assert.True(ended)
        End Using

        Assert.True(File.Exists(Path.Combine(cockpit, firmware)))
        Assert.True(File.Exists(Path.Combine(cockpit, "FW", "FW.BIN")))
        Assert.Equal(packsReplaced, File.Exists(Path.Combine(cockpit, "AUDIO", "EN", "EN.WAV")))
        Assert.Equal(Not packsReplaced, File.Exists(Path.Combine(cockpit, "AUDIO", "EN", "OLD.WAV")))
        For Each pack In {"DE", "FR", "SND"}
            Assert.Equal(packsReplaced, File.Exists(Path.Combine(cockpit, "AUDIO", pack, pack + ".WAV")))
        Next
        Assert.False(Directory.Exists(temp))
        Directory.Delete(drives, True)
    End Sub
End Class
