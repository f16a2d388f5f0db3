''' <summary>
''' Runs chmls on the help file in the main project's Debug build output and expects a Main Window
''' topic among the names it lists.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub TheHelpFileBesideTheProgramHoldsTheMainWindowTopic()
        Dim program = Path.Combine(Application.StartupPath, "..", "..", "..", "..", "src", "bin", "Debug", "net48")
        Dim info As New ProcessStartInfo("chmls", "-n list ""Desktop Support Tool Help.chm""") With {.WorkingDirectory = program, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using chmls = Process.Start(info)
            ' Splitting on LF leaves a trailing CR on each name, which the Trim below removes.
            Dim listing = chmls.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            chmls.WaitForExit()
            Assert.Contains("/Main Window.htm", listing.Select(Function(line) line.Trim()))
        End Using
    End Sub
End Class
