''' <summary>
''' The program that Gui.RunChild starts: the named program's main form, loaded as the program
''' loads it under the switches given, with its message boxes answered and what it shows printed.
''' </summary>
Module Child

    Function Run(Program As String) As Integer
        ' Every box is answered OK and printed as a BOX line, so the parent reads the boxes from
        ' the output.
        Gui.Answer()
        Select Case Program
            Case "AsWindowsExit"
                ' Away from 300, 300, so that /F shows.
                AsWindowsExit.My.Settings.FormMain_Left = 50
                AsWindowsExit.My.Settings.FormSetting_Top = 60
                Dim Main As AsWindowsExit.FormMain = AsWindowsExit.My.Forms.FormMain
                Main.Show()
                Console.WriteLine("TITLE " & Main.Text)
                ' FormSetting is not opened here; its saved position shows whether /F reset it
                ' too.
                Console.WriteLine("POSITION " & Main.Left & "," & Main.Top & " SETTING " & AsWindowsExit.My.Settings.FormSetting_Left & "," & AsWindowsExit.My.Settings.FormSetting_Top)
                Console.WriteLine("TESTMODE " & Main.TextBoxTestMode.Visible)
                AsWindowsExit.My.Forms.FormAdmin.Show()
                ' The admin form shows the command line as the program received it.
                Console.WriteLine("ADMIN " & AsWindowsExit.My.Forms.FormAdmin.TextBoxCommandLineArgument.Text)
            Case "AsWindowsExit.End"
                AsWindowsExit.My.Forms.FormMain.Show()
                AsWindowsExit.My.Forms.FormMain.ButtonSetting.PerformClick()
                Console.WriteLine("SETTING " & AsWindowsExit.My.Forms.FormSetting.Visible)
                ' Output is flushed before ReStart, which may end the process inside the click and
                ' lose buffered text.
                Console.Out.Flush()
                AsWindowsExit.My.Forms.FormSetting.ButtonReStart.PerformClick()
                ' Printed only if the click returned, which the parent takes as the program not
                ' having ended.
                Console.WriteLine("NOT ENDED")
            Case "AsWindowsExit.Export"
                AsWindowsExit.My.Forms.FormMain.Show()
                AsWindowsExit.My.Forms.FormMain.ButtonSetting.PerformClick()
                ' Export is clicked only once the settings form has enabled it.
                Gui.Pump(5000, Function() AsWindowsExit.My.Forms.FormSetting.ButtonExport.Enabled)
                ' The import file is held open, as an editor holds it.
                Using Held As New FileStream(AsWindowsExit.ModuleInitialize.ExecutePathName & "\" & AsWindowsExit.ModuleInitialize.ExecuteBaseName & ".Setting.Inport.csv", FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
                    AsWindowsExit.My.Forms.FormSetting.ButtonExport.PerformClick()
                End Using
                Console.WriteLine("NOT ENDED")
            Case "AsWindowsExit.LogErrorOut"
                ' The error log's folder is gone.
                Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
                AsWindowsExit.ModuleLogErrorOut.LogErrorOut("Test", "Error")
                Console.WriteLine("NOT ENDED")
            Case "AsProcessGet"
                ' The left is moved away from 300 so that /F has a visible effect.
                AsProcessGet.My.Settings.FormMain_Left = 50
                Dim Main As AsProcessGet.FormMain = AsProcessGet.My.Forms.FormMain
                Main.Show()
                Console.WriteLine("TITLE " & Main.Text)
                Console.WriteLine("POSITION " & Main.Left & "," & Main.Top)
                ' True when the form's cursor is no longer the default.
                Console.WriteLine("CURSOR " & AsProcessGet.My.Settings.CorsorName & " " & (Main.Cursor IsNot Cursors.Default))
            Case "AsProcessGet.Close"
                Dim Main As AsProcessGet.FormMain = AsProcessGet.My.Forms.FormMain
                Main.Show()
                ' The box is flipped from its default, so the parent can tell whether Close saved
                ' it.
                Main.CheckBoxAutoResizeColumn.Checked = Not Main.CheckBoxAutoResizeColumn.Checked
                Console.WriteLine("CHECKED " & Main.CheckBoxAutoResizeColumn.Checked)
                Console.Out.Flush()
                Main.ButtonClose.PerformClick()
                Console.WriteLine("NOT ENDED")
        End Select
        ' Reached only when the program did not end itself, and every case then ends with code 0.
        Return 0
    End Function

End Module
