''' <summary>
''' Checks what the menu items do: the exit soft key on the program run as a mono process and
''' clicked through xdotool, and the savings, help-menu and help-page items on a form run in-process
''' by Session, which sets private fields and returns the texts of the message boxes a click opens.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' The program in a process of its own, its soft key clicked on the display with xdotool.
    ''' </summary>
    <Fact>
    Public Sub ExitSoftKey_EndsTheProgram()
        ' Runs under mono with the session's directory as working directory, so files it writes by
        ' relative path land where the session deletes them.
        Using session As New Session(), program As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """") With {.UseShellExecute = False, .WorkingDirectory = session.WorkingDirectory})
            Try
                ' With --sync, xdotool waits for a visible window with this title and prints its
                ' id, and timeout ends the wait after 20 seconds.
                Dim search As Process = Process.Start(New ProcessStartInfo("timeout", "20 xdotool search --sync --onlyvisible --name ""MLC 2007 SP""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim window As String = search.StandardOutput.ReadLine()
                ' A click that comes before the window is ready to take it is lost: click again.
                For attempt As Integer = 1 To 5
                    Process.Start("xdotool", "mousemove --window " & window & " 14 9 mousedown 1 sleep 0.2 mouseup 1").WaitForExit()
                    ' Five tries of up to two seconds each bound the wait at about ten seconds.
                    If program.WaitForExit(2000) Then Exit For
                Next
                Assert.True(program.HasExited, "The program is still running.")
            Finally
                ' Killed in Finally, so a failed assertion leaves no window on the shared display
                ' for the next test.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SavingsBreakdown_ComesFromThePricePerPacketAndTheDailyCount()
        Using session As New Session()
            Dim form As Form1 = session.Start()
            ' The expected lines work out as 4.4 × 25 / 20 = 5.50 a day, × 365 = 2007.50 a year, /
            ' 12 = 167.29 a month and × 25 = 50187.50.
            session.Field("dblPricePerPacket") = 4.4
            session.Field("intSmokedPerDay") = 25L
            Dim text As String = session.Click(form.mnuSavingsBreakdown).Single()
            ' The split is on LF then CR, the order the program's text uses, so its two trailing
            ' separators give the two empty strings.
            Assert.Equal({"Compared to when you were a smoker, you are now saving:", "", "$5.50 per day", "$167.29 per month",
                          "$2007.50 per annum", "$50187.50 over 25 years!", "", ""}, text.Split({vbLf & vbCr}, StringSplitOptions.None))
        End Using
    End Sub

    <Fact>
    Public Sub HelpMenu_AboutCreditsAndOtherTitlesShowTheirMessages()
        Using session As New Session()
            Dim form As Form1 = session.Start()
            Assert.Equal({"My Last Cigarette 2007 SP (C) 2007 Norlarix Mobile Solutions"}, session.Click(form.mnuAbout))
            Assert.Equal({"Norlarix (C) 2007" & vbLf & vbCr}, session.Click(form.mnuCredits))
            Assert.Equal({"SuDoku", "Kakuro", "iTRIS", "Munch", "www.NorlarixMobileSolutions.example", ""},
                         session.Click(form.mnuOtherTitles).Single().Split({vbLf & vbCr}, StringSplitOptions.None))
        End Using
    End Sub

    <Fact>
    Public Sub Help_StartsTheBrowserWithThePathOfTheHelpPage()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Using session As New Session()
            ' A browser of the test's own, first on PATH, that records what it is handed.
            Dim browser As String = IO.Path.Combine(session.WorkingDirectory, "iexplore")
            ' The script writes its first argument to a .tmp file and then renames it, so the poll
            ' for the .txt file never sees it half written.
            File.WriteAllText(browser, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > ""$0.tmp"" && mv ""$0.tmp"" ""$0.txt""" & vbLf)
            Process.Start("chmod", "+x " & browser).WaitForExit()
            ' The session directory goes first, so this script is found before any other iexplore.
            Environment.SetEnvironmentVariable("PATH", session.WorkingDirectory & ":" & path)
            Try
                Dim form As Form1 = session.Start()
                Assert.Empty(session.Click(form.mnuHelp))
                session.PumpUntil(Function() File.Exists(browser & ".txt"))
                ' Mono's code base is a "file:" name, to which the program adds a device path.
                Dim handedOver As String = File.ReadAllText(browser & ".txt")
                Assert.StartsWith("file:", handedOver)
                ' Dropping the five characters of "file:" and turning backslashes into slashes
                ' must leave the help page's path beside the assembly.
                Dim page As String = handedOver.Substring(5).Replace("\", "/")
                Assert.Equal(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location), "SPHelpMLC.htm"), page)
                Assert.Contains("Savings Breakdown", File.ReadAllText(page))
            Finally
                Environment.SetEnvironmentVariable("PATH", path)
            End Try
        End Using
    End Sub

End Class
