''' <summary>Each program's main form, started as the program starts it.</summary>
Public Class StartTests
    Inherits FormTests

    <Fact>
    Sub AsWindowsExitShowsItsTitleAndTheLastAction()
        ' The asserts below expect the title and the checked button to follow this setting, so it
        ' is set before the form is first shown.
        AsWindowsExit.My.Settings.LastMode = "ShutDown"
        Dim Main As AsWindowsExit.FormMain = AsWindowsExit.My.Forms.FormMain
        Main.Show()
        Assert.Equal(AsWindowsExit.ModuleInitialize.DialogTitle & "  ShutDown", Main.Text)
        ' The title begins with the running executable's name, which is the test host here,
        ' followed by the version.
        Assert.StartsWith("AsTests.exe  Ver 2.39 ", Main.Text)
        Assert.True(Main.RadioButtonShutDown.Checked)
        Assert.False(Main.RadioButtonNothing.Checked)
    End Sub

    <Fact>
    Sub AsProcessGetListsTheRunningProcesses()
        Dim Main As AsProcessGet.FormMain = AsProcessGet.My.Forms.FormMain
        Main.Show()
        Gui.Pump(5000, Function() Main.ListView1.Items.Count > 0)
        Assert.Equal(AsProcessGet.ModuleInitialize.DialogTitle, Main.Text)
        ' Column 1 of each row holds a process id, so this test's own process must be listed.
        Dim Ids As List(Of String) = Main.ListView1.Items.Cast(Of ListViewItem).Select(Function(Row) Row.SubItems(1).Text).ToList()
        Assert.Contains(Process.GetCurrentProcess().Id.ToString(), Ids)
        Assert.True(Ids.Count > 3)
    End Sub

End Class
