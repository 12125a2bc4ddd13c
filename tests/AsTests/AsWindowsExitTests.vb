Imports System.Runtime.InteropServices
Imports AsWindowsExit

''' <summary>The jobs of AsWindowsExit, through its own forms.</summary>
Public Class AsWindowsExitTests
    Inherits FormTests

    ''' <summary>
    ''' Each test gets a new random folder under the temp path, so copies and files from one test
    ''' never meet another's.
    ''' </summary>
    ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Sub New()
        ' An empty run.sh is enough for entries whose run file must be found.
        File.WriteAllText(Path.Combine(Folder, "run.sh"), "")
        ' Settings can name %AS_TEST_FOLDER%, which the program expands to this folder.
        Environment.SetEnvironmentVariable("AS_TEST_FOLDER", Folder)
        ' STUB_LOG names the file that StubsOpened reads.
        Environment.SetEnvironmentVariable("STUB_LOG", Path.Combine(Folder, "stub.log"))
        ' Set after the base constructor's Reset, so the update timer stays off unless a test
        ' turns it back on.
        AsWindowsExit.My.Settings.AutoUpdate = False
    End Sub

    ' A kill or forbidden entry matches every process of its name: the tests start copies of
    ' sleep and tail under names of their own, and leave alone those that others started.
    Const SleepCopy As String = "AsTestsSleep", TailCopy As String = "AsTestsTail"

    ''' <summary>Starts a copy of the program, named Name, from the test's Folder.</summary>
    Function StartCopy(Program As String, Name As String, Arguments As String) As Process
        ' The copy runs under Name, so a kill entry of that name matches only these copies.
        File.Copy("/bin/" & Program, Path.Combine(Folder, Name))
        Return Process.Start(Path.Combine(Folder, Name), Arguments)
    End Function

    ReadOnly Property Main As FormMain
        Get
            Return AsWindowsExit.My.Forms.FormMain
        End Get
    End Property

    ''' <summary>What the stand-ins EXPLORER.EXE and NotePad.EXE were asked to open, once they have written Count lines.</summary>
    Function StubsOpened(Count As Integer) As String
        Dim StubLog As String = Path.Combine(Folder, "stub.log")
        ' Waits up to 5 s for exactly Count lines, then returns whatever the log holds.
        Gui.Pump(5000, Function() File.Exists(StubLog) AndAlso File.ReadAllLines(StubLog).Length = Count)
        Return File.ReadAllText(StubLog)
    End Function

    Function OpenSetting() As FormSetting
        Main.Show()
        Main.ButtonSetting.PerformClick()
        ' The settings form is handed back only once its Export button is enabled, or after 5 s.
        Gui.Pump(5000, Function() AsWindowsExit.My.Forms.FormSetting.ButtonExport.Enabled)
        Return AsWindowsExit.My.Forms.FormSetting
    End Function

    <Fact>
    Sub SwitchesAreReadAtStart()
        Dim Output As String = Gui.RunChild("AsWindowsExit", "/F", "/TestMode", "/LogOut", "/LogDumpOut", "/Bogus")
        ' A message box's caption holds the executable's name and the version, as the child prints
        ' it.
        Assert.Contains("BOX AsTests.exe  Ver 2.39  | ", Output)
        Assert.Contains("'/Bogus'", Output)
        ' Child.Run moved both forms away from 300,300, so /F resets FormSetting's saved position
        ' as well as FormMain's.
        Assert.Contains("POSITION 300,300 SETTING 300,300", Output)
        Assert.Contains("TESTMODE True", Output)
        ' The admin form shows the whole command line, unknown switches included.
        Assert.Contains("ADMIN /F /TestMode /LogOut /LogDumpOut /Bogus ", Output)
        Assert.Contains("FormMain.FormMain_Load", Gui.DesktopFile("LogOut"))
        Assert.Contains("Module  Initialize", Gui.DesktopFile("AsWindowsExit " & Net.Dns.GetHostName()))

        ' /H ends the child before its TITLE line even with /TestMode given.
        Output = Gui.RunChild("AsWindowsExit", "/H", "/TestMode")
        Assert.Contains("/FormPositionReset", Output)
        Assert.DoesNotContain("TITLE", Output)

        ' Typed at a console, the program's name holds no folder.
        Assert.Contains("TITLE AsTests.exe  Ver 2.39 ", Gui.RunChildAs("AsTests.exe", "AsWindowsExit"))
    End Sub

    <Fact>
    Sub ScanMarksEntriesAndForbiddenProcessesUntilTheyAreGone()
        With AsWindowsExit.My.Settings
            ' Entry 0 exists only once %AS_TEST_FOLDER% is expanded, entry 1 lacks its run file,
            ' and entry 2 lacks its check path.
            .RunName0 = "Present" : .RunPath0 = "%AS_TEST_FOLDER%" : .RunFile0 = "run.sh" : .RunFlag0 = True : .CheckPath0 = "%AS_TEST_FOLDER%"
            .RunName1 = "No run file" : .RunPath1 = Folder : .RunFile1 = "missing.sh" : .RunFlag1 = True
            .RunName2 = "No check path" : .RunPath2 = Folder : .RunFile2 = "run.sh" : .RunFlag2 = True : .CheckPath2 = Folder & "\missing"
            ' The label drops the text after the name. AsNoSuchProcess matches nothing, so it
            ' never holds OK back.
            .ProcessKillName0 = SleepCopy & " Invalid" : .ProcessKillFlag0 = True
            .ProcessKillName1 = "AsNoSuchProcess Invalid" : .ProcessKillFlag1 = True
            ' A 200 ms interval lets the scan notice quickly that the sleep copy is gone.
            .AutoUpdate = True : .UpdateInterval = 200
        End With
        Using Sleeper As Process = StartCopy("sleep", SleepCopy, "60")
            Main.Show()
            Assert.Equal(SleepCopy, Main.CheckBoxProcessKill0.Text)
            ' While the named process runs its box is red, OK is disabled and the timer keeps
            ' rescanning.
            Assert.Equal(Color.Red, Main.CheckBoxProcessKill0.BackColor)
            Assert.False(Main.ButtonOK.Enabled)
            Assert.True(Main.TimerUpdate.Enabled)
            Sleeper.Kill()
            ' Waiting for the exit makes sure the next scan finds the process gone.
            Sleeper.WaitForExit()
        End Using
        Gui.Pump(5000, Function() Main.ButtonOK.Enabled)
        Assert.True(Main.ButtonOK.Enabled)
        Assert.False(Main.TimerUpdate.Enabled)
        ' Once nothing forbidden runs, the scan enables OK, turns it violet and stops the timer.
        Assert.Equal(Color.Violet, Main.ButtonOK.BackColor)
        Assert.Equal({"", "Run path not found.", "Check path not found.", ""}, {Main.LabelError0.Text, Main.LabelError1.Text, Main.LabelError2.Text, Main.LabelError3.Text})
        ' Only entry 0 passes its checks. Entry 3 has no settings, so it is disabled with an empty
        ' label.
        Assert.Equal({True, False, False, False}, {Main.CheckBoxName0.Enabled, Main.CheckBoxName1.Enabled, Main.CheckBoxName2.Enabled, Main.CheckBoxName3.Enabled})
        Assert.Equal(" ", Main.TextBoxRemovable.Text)
    End Sub

    <Fact>
    Sub AnActionIsSavedAndShown()
        Main.Show()
        Main.RadioButtonPowerOff.PerformClick()
        Assert.Equal(ModuleInitialize.DialogTitle & "  PowerOff", Main.Text)
        Assert.Equal(Color.Yellow, Main.ButtonOK.BackColor)
        ' Reload shows the chosen action was saved to disk at the click.
        AsWindowsExit.My.Settings.Reload()
        Assert.Equal("PowerOff", AsWindowsExit.My.Settings.LastMode)
    End Sub

    <Fact>
    Sub EntryBoxesKeepTheirFlags()
        With AsWindowsExit.My.Settings
            .RunName0 = "Entry" : .RunPath0 = Folder : .RunFile0 = "run.sh"
            .ProcessKillName0 = SleepCopy & " Invalid"
        End With
        Using Sleeper As Process = StartCopy("sleep", SleepCopy, "60")
            Main.Show()
            ' An unflagged kill entry does not hold OK back while its process runs.
            Assert.True(Main.ButtonOK.Enabled)
            Raise(Main.CheckBoxName0, "OnClick", EventArgs.Empty)
            Assert.True(AsWindowsExit.My.Settings.RunFlag0)
            Raise(Main.CheckBoxProcessKill0, "OnClick", EventArgs.Empty)
            Assert.True(AsWindowsExit.My.Settings.ProcessKillFlag0)
            ' Once flagged, the same running process disables OK.
            Assert.False(Main.ButtonOK.Enabled)
            Sleeper.Kill()
            Sleeper.WaitForExit()
        End Using
    End Sub

    <Fact>
    Sub OkKillsRunsCountsDownAndActs()
        ' In test mode the chosen action is shown in a box, which the asserts below read.
        ModuleInitialize.TestModeFlag = True
        With AsWindowsExit.My.Settings
            .LastMode = "ReBoot"
            ' Without the trailing word the entry is one that the OK run kills.
            .ProcessKillName1 = SleepCopy : .ProcessKillFlag1 = True
            ' The parameter holds a quoted value with a space.
            .RunName0 = "Quoted" : .RunPath0 = Folder : .RunFile0 = "run.sh" : .RunParameter0 = """a b""" : .RunFlag0 = True
        End With
        Using Sleeper As Process = StartCopy("sleep", SleepCopy, "60")
            Main.Show()
            ' With no answers queued, every box is answered OK.
            Gui.Answer()
            Main.ButtonOK.PerformClick()
            ' The OK run killed the sleep copy within 2 s.
            Assert.True(Sleeper.WaitForExit(2000))
        End Using
        Assert.Contains("ExitWindows.EWX_REBOOT", Gui.Boxes.Last())
        ' After the run, the close button reads Close.
        Assert.Equal("Close", Main.ButtonClose.Text)
        Assert.Contains("RunFile = 'run.sh'", Gui.DesktopFile("LogErrorOut"))

        ModuleInitialize.TestModeFlag = False
        Main.RadioButtonShutDown.PerformClick()
        Main.ButtonOK.PerformClick()
        ' The stand-in refuses a shutdown with ERROR_PRIVILEGE_NOT_HELD unless AdjustToken enabled the privilege.
        Assert.Equal(0, Marshal.GetLastWin32Error())

        ' Nothing leaves OK enabled, so the window stays ready for another run.
        Main.RadioButtonNothing.PerformClick()
        Main.ButtonOK.PerformClick()
        Assert.Equal(ModuleInitialize.DialogTitle & "  Nothing", Main.Text)
        Assert.True(Main.ButtonOK.Enabled)
    End Sub

    <Fact>
    Sub ClicksDuringTheRunSkipNoKillAndAbortCancelsTheAction()
        ModuleInitialize.TestModeFlag = True
        With AsWindowsExit.My.Settings
            .LastMode = "ReBoot"
            .ProcessKillName0 = SleepCopy : .ProcessKillFlag0 = True
            .ProcessKillName1 = TailCopy : .ProcessKillFlag1 = True
        End With
        ' Two kill entries give the run two kills, so a click can land between them.
        Using Sleeper As Process = StartCopy("sleep", SleepCopy, "60"), Tail As Process = StartCopy("tail", TailCopy, "-f /dev/null")
            Main.Show()
            Gui.Answer()
            ' Update is clicked while the first kill lets events through, Abort once the countdown runs.
            Dim Clicks As New Timer With {.Interval = 50}
            Dim Ticks As Integer = 0
            AddHandler Clicks.Tick, Sub()
                                        ' The counter makes Update fire only on the first tick.
                                        Ticks += 1
                                        If Ticks = 1 Then Main.ButtonUpdate.PerformClick()
                                        If Main.ButtonOK.Text.EndsWith("Sec") Then
                                            ' The timer stops before the close click, so the close
                                            ' is clicked once only.
                                            Clicks.Stop()
                                            Main.ButtonClose.PerformClick()
                                        End If
                                    End Sub
            Clicks.Start()
            Main.ButtonOK.PerformClick()
            ' PerformClick returns only when the run has ended, so the timer is no longer needed
            ' here.
            Clicks.Dispose()
            ' The second kill still ran, so the Update click skipped nothing.
            Assert.True(Tail.WaitForExit(2000))
        End Using
        ' No ExitWindows box means the close click cancelled the action.
        Assert.DoesNotContain(Gui.Boxes, Function(Box) Box.Contains("ExitWindows"))
        Assert.Equal("Close", Main.ButtonClose.Text)
    End Sub

    <Fact>
    Sub SettingScreenSavesAndReturnsToTheSettingsAsTheyStand()
        AsWindowsExit.My.Settings.RunName0 = "Shown before"
        Dim Setting As FormSetting = OpenSetting()
        ' Opening the setting screen hides the main form.
        Assert.False(Main.Visible)
        Assert.Equal("Shown before", Main.CheckBoxName0.Text)
        ' The grid edits the live settings object, so changes made there change My.Settings at
        ' once.
        Assert.Same(AsWindowsExit.My.Settings, Setting.PropertyGrid.SelectedObject)
        AsWindowsExit.My.Settings.RunName1 = "Saved entry"
        ' The handler accepts Nothing for both values, and raising it enables Save as a grid edit
        ' would.
        Raise(Setting.PropertyGrid, "OnPropertyValueChanged", New PropertyValueChangedEventArgs(Nothing, Nothing))
        Setting.ButtonSave.PerformClick()
        ' After saving, Save is disabled again and the restart button reads ReStart.
        Assert.False(Setting.ButtonSave.Enabled)
        Assert.Equal("ReStart", Setting.ButtonReStart.Text)
        AsWindowsExit.My.Settings.RunName1 = "Not saved"
        Setting.ButtonReturn.PerformClick()
        Assert.True(Main.Visible)
        ' Return shows the saved value and not the unsaved "Not saved", so the main form reloads
        ' the settings as saved.
        Assert.Equal("Saved entry", Main.CheckBoxName1.Text)
    End Sub

    <Fact>
    Sub EndStopsTheProgram()
        Dim Output As String = Gui.RunChild("AsWindowsExit.End")
        ' SETTING True was flushed before the ReStart click, and NOT ENDED is absent, so that
        ' click ended the child.
        Assert.Contains("SETTING True", Output)
        Assert.DoesNotContain("NOT ENDED", Output)
    End Sub

    <Fact>
    Sub ExportOfAHeldImportFileIsReportedAndEnds()
        Dim Output As String = Gui.RunChild("AsWindowsExit.Export")
        Assert.Contains("Source line = 294", Output)
        ' Nothing follows the report but the exit code, so the held file ended the program with
        ' code 0.
        Assert.EndsWith("EXIT 0", Output)
    End Sub

    <Fact>
    Sub ExportWritesEverySettingOfTheConfigFile()
        AsWindowsExit.My.Settings.RunParameter0 = "say ""hi"""
        Dim Setting As FormSetting = OpenSetting()
        ' No answers the box that comes before the export; the box after it gives the count.
        Gui.Answer(DialogResult.No)
        Setting.ButtonExport.PerformClick()
        Assert.Contains("80", Gui.Boxes.Last())
        ' The export is a Shift_JIS CSV with one name,value line per setting.
        Dim Lines As String() = File.ReadAllLines(ModuleInitialize.ExecutePathName & "\" & ModuleInitialize.ExecuteBaseName & ".Setting.Export.csv", Text.Encoding.GetEncoding("Shift_JIS"))
        Assert.Equal(80, Lines.Length)
        Assert.Equal("FormMain_Left,300", Lines(0))
        ' A value is written after a leading apostrophe, with its own double quotes kept as they
        ' are.
        Assert.Contains("RunParameter0,'say ""hi""", Lines)
        ' Export also writes the import file with the same lines.
        Assert.Equal(Lines, File.ReadAllLines(ModuleInitialize.ExecutePathName & "\" & ModuleInitialize.ExecuteBaseName & ".Setting.Inport.csv", Text.Encoding.GetEncoding("Shift_JIS")))
        ' The program's own built config holds the same lines that Export read here.
        Dim Built As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "001_AsWindowsExit", "src", "bin", "Debug", "net48", "AsWindowsExit.exe.config")
        ' The path climbs five folders from the test output to reach the program's own Debug
        ' build.
        Assert.Equal(File.ReadAllText(Built), File.ReadAllText(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile))
    End Sub

    <Fact>
    Sub InportDetectsTypesAndLogsWhatItCannotSet()
        ' The screen is opened first: only the start (Initialize) sets the folder it reads from.
        Dim Setting As FormSetting = OpenSetting()
        File.WriteAllLines(ModuleInitialize.ExecutePathName & "\" & ModuleInitialize.ExecuteBaseName & ".Setting.Inport.csv",
            {"RunName0,Imported, with comma", "RunFlag0,true", "UpdateInterval,1500", "RunPath0,1234", "NoSuchSetting,abc", "FormMain_Left,"}, Text.Encoding.GetEncoding("Shift_JIS"))
        Gui.Answer(DialogResult.Yes, DialogResult.No)
        Setting.ButtonInport.PerformClick()
        Assert.Equal(5, Gui.Boxes.Count)
        Assert.Equal("ReStart", Setting.ButtonReStart.Text)
        AsWindowsExit.My.Settings.Reload()
        With AsWindowsExit.My.Settings
            Assert.Equal("Imported, with comma", .RunName0)
            Assert.True(.RunFlag0)
            ' Each value is converted to its setting's type: "true" to a Boolean, "1500" to an
            ' integer, while "1234" stays text for the string setting RunPath0.
            Assert.Equal(1500, .UpdateInterval)
            Assert.Equal("1234", .RunPath0)
            ' The empty value leaves the default 300 in place. It and the unknown name are the two
            ' lines counted in ErrorCount.
            Assert.Equal(300, .FormMain_Left)
        End With
        Dim ErrorLog As String = Gui.DesktopFile("SettingErrorLog")
        Assert.Contains("NoSuchSetting", ErrorLog)
        Assert.Contains("ErrorCount = 2", ErrorLog)
    End Sub

    <Fact>
    Sub UserConfigButtonsShowAndOpenTheFile()
        Dim Setting As FormSetting = OpenSetting()
        Setting.ButtonUserConfigFilePath.PerformClick()
        Assert.EndsWith("user.config", Gui.Boxes.Last())
        Setting.ButtonFolder.PerformClick()
        Setting.ButtonViewer.PerformClick()
        ' Both buttons open the user config file, one in Explorer with /select and one in NotePad,
        ' so the log waits for two lines.
        Dim Opened As String = StubsOpened(2)
        Assert.Matches("EXPLORER.EXE /select,\S*user.config", Opened)
        Assert.Matches("NotePad.EXE \S*user.config", Opened)
    End Sub

    <Fact>
    Sub AdminAndGuideScreens()
        Dim Setting As FormSetting = OpenSetting()
        Dim Admin As FormAdmin = AsWindowsExit.My.Forms.FormAdmin
        Admin.Show()
        ' The admin title adds the admin screen's own version to DialogTitle.
        Assert.Equal(ModuleInitialize.DialogTitle & "[ Admin 0.14 ]", Admin.Text)
        Assert.Equal("AsWindowsExit", Admin.TextBoxProgramTitle.Text)
        ' The forms run inside the test assembly, so the executable's name is AsTests.exe.
        Assert.Equal("AsTests.exe", Admin.TextBoxExecuteFileName.Text)
        Admin.ButtonWindowsExplorer.PerformClick()
        Setting.Hide()
        ' Return shows the hidden setting screen again and disposes the admin form.
        Admin.ButtonReturn.PerformClick()
        Assert.True(Setting.Visible)
        Assert.True(Admin.IsDisposed)

        Dim Guide As FormGuide = AsWindowsExit.My.Forms.FormGuide
        Guide.Show()
        Assert.False(Guide.ButtonManual.Enabled)
        Assert.True(Guide.ButtonExplorer.Enabled)
        Guide.ButtonExplorer.PerformClick()
        Setting.Hide()
        Guide.ButtonReturn.PerformClick()
        ' The guide's Return only hides the form, unlike the admin form, which it disposes.
        Assert.False(Guide.Visible)
        Assert.True(Setting.Visible)
        ' Both explorer buttons select the running executable, AsTests.exe.
        Assert.Equal(2, Regex.Matches(StubsOpened(2), "EXPLORER.EXE /select,.*AsTests.exe").Count)
    End Sub

    <Fact>
    Sub MovedFormsKeepTheirBounds()
        Dim Setting As FormSetting = OpenSetting()
        Main.Show()
        For Each Moved As Form In {Main, Setting, AsWindowsExit.My.Forms.FormAdmin, AsWindowsExit.My.Forms.FormGuide}
            Moved.Show()
            Moved.Left = 321
            Moved.Top = 123
            ' OnResizeEnd saves each form's bounds, and the Reload below proves all four were
            ' written.
            Raise(Moved, "OnResizeEnd", EventArgs.Empty)
        Next
        AsWindowsExit.My.Settings.Reload()
        With AsWindowsExit.My.Settings
            Assert.Equal({321, 123, 321, 123, 321, 123, 321, 123}, {.FormMain_Left, .FormMain_Top, .FormSetting_Left, .FormSetting_Top, .FormAdmin_Left, .FormAdmin_Top, .FormGuide_Left, .FormGuide_Top})
            ' The setting form saves its width along with its position.
            Assert.Equal(Setting.Width, .FormSetting_Width)
        End With
    End Sub

End Class
