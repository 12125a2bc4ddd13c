Imports AsWindowsExit

''' <summary>The rules under AsWindowsExit's jobs: path expansion and layout, elapsed time.</summary>
Public Class AsWindowsExitRuleTests
    Inherits FormTests

    <Fact>
    Sub VariablesExpandWholeLeadingInsideAndNested()
        ' AS_NESTED's value itself holds a name, so the Nested case shows expansion repeating:
        ' "%AS_NESTED%\y" becomes "%AS_A%\x\y" and then "alpha\x\y".
        Environment.SetEnvironmentVariable("AS_A", "alpha")
        Environment.SetEnvironmentVariable("AS_NESTED", "%AS_A%\x")
        Assert.Equal("alpha", FuncEnvironmentCharacterChangen("Test", "%AS_A%", "Whole"))
        Assert.Equal("alpha\b", FuncEnvironmentCharacterChangen("Test", "%AS_A%\b", "Leading"))
        Assert.Equal("c:\alpha\b", FuncEnvironmentCharacterChangen("Test", "c:\%AS_A%\b", "Inside"))
        Assert.Equal("alpha\x\y", FuncEnvironmentCharacterChangen("Test", "%AS_NESTED%\y", "Nested"))
        ' Text with no % comes back unchanged.
        Assert.Equal("plain\path", FuncEnvironmentCharacterChangen("Test", "plain\path", "Plain"))
    End Sub

    <Fact>
    Sub UnknownNamesAndUnpairedSignsAreAskedLoggedAndLeftAsTheyAre()
        ' One Yes for each of the three cases below, each of which raises a box.
        Gui.Answer(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
        Assert.Equal("%AS_UNKNOWN%", FuncEnvironmentCharacterChangen("Test", "%AS_UNKNOWN%", "Whole"))
        Assert.Equal("a\%AS_UNKNOWN%\b", FuncEnvironmentCharacterChangen("Test", "a\%AS_UNKNOWN%\b", "Inside"))
        ' A lone % with no closing pair is left in place, and the error log gets the message that
        ' the matching % was not found.
        Assert.Equal("a\%b", FuncEnvironmentCharacterChangen("Test", "a\%b", "Unpaired"))
        Assert.Equal(3, Gui.Boxes.Count)
        Assert.False(AsWindowsExit.My.Settings.AutoUpdate)
        Dim ErrorLog As String = Gui.DesktopFile("LogErrorOut")
        Assert.Contains("対になる % が見つかりません。", ErrorLog)
        ' Every logged call carries "CallCount = n". The last count is two more than the count
        ' three entries back, so the counter rises by one for each of the three calls and runs on
        ' across calls, as 7, 8, 9.
        Dim Counts As List(Of Integer) = Regex.Matches(ErrorLog, "CallCount = (\d+)").Cast(Of Match).Select(Function(Found) CInt(Found.Groups(1).Value)).ToList()
        Assert.Equal(Counts(Counts.Count - 3) + 2, Counts.Last())
    End Sub

    <Fact>
    Sub FolderPathsAreLaidOutALevelALine()
        ' The drive and first folder share the first line. Later levels go one to a line, indented
        ' first by 5 + 3 = 8 and then by 3 more per level, so 11.
        Assert.Equal("D:\Works" & vbNewLine & Space(8) & "\aaa" & vbNewLine & Space(11) & "\bbb.log", FuncFolderResolution("Test", "D:\Works\aaa\bbb.log", "", 5, 3))
        ' A UNC root keeps its \\server together. The prefix goes only on the first line and
        ' counts in the indent: 3 + 2 = 5, then 7.
        Assert.Equal("> \\server" & vbNewLine & Space(5) & "\share" & vbNewLine & Space(7) & "\f.txt", FuncFolderResolution("Test", "\\server\share\f.txt", "> ", 3, 2))
        ' A bare server name still ends with a line break and the 5-space indent.
        Assert.Equal("> \\server" & vbNewLine & Space(5), FuncFolderResolution("Test", "\\server", "> ", 3, 2))
        Assert.Equal("> name", FuncFolderResolution("Test", "name", "> ", 3, 2))
        Gui.Answer(DialogResult.Yes)
        ' Empty input returns an empty string after one box, answered Yes.
        Assert.Equal("", FuncFolderResolution("Test", "", "", 3, 2))
        Assert.Single(Gui.Boxes)
    End Sub

    <Fact>
    Sub ElapsedTimeIsWrittenCompactly()
        ' 06:27:00 to 07:28:35 is 1 h 1 min 35 s; with False, True the hour is padded with a
        ' space.
        ElapsedTime2("Test", "2018/04/06 06:27:00", "2018/04/06 07:28:35", False, True)
        Assert.Equal(" 1ﾟ01'35""", ModuleInitialize.LapDateTime)
        ElapsedTime2("Test", "2018/04/06 06:27:00", "2018/04/06 06:28:35", False, False)
        ' With False, False the same 1 min 35 s has its hour padded with zeros instead.
        Assert.Equal("00ﾟ01'35""", ModuleInitialize.LapDateTime)
        ElapsedTime2("Test", "2018/04/06 06:27:00", "2018/04/06 06:28:35", True, True)
        ' With True, True the time is written as minutes and seconds, right-aligned to 8
        ' characters.
        Assert.Equal("    1:35", ModuleInitialize.LapDateTime)
        ElapsedTime2("Test", "2018/04/05 06:00:00", "2018/04/06 07:00:00", False, True)
        ' A span over one day is written as days.hh:mm:ss, here 1 day 1 hour.
        Assert.Equal("1.01:00:00", ModuleInitialize.LapDateTime)
        ' "Now" is read in the fixed layout whatever the culture writes dates in.
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            ElapsedTime2("Test", "Now", "Now", True, True)
        Finally
            ' The culture is restored in Finally so later code on this thread keeps its culture
            ' even if ElapsedTime2 throws.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
        Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d$", ModuleInitialize.StartDateTime)
    End Sub

    <Fact>
    Sub AnErrorLogThatCannotBeWrittenEndsTheProgram()
        ' The output is exactly the exit line, so the child showed no box and ended inside
        ' LogErrorOut before printing NOT ENDED.
        Assert.Equal("EXIT 0", Gui.RunChild("AsWindowsExit.LogErrorOut"))
    End Sub

End Class
