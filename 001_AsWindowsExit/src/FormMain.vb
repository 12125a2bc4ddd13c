' Kills chosen processes, runs up to eight configured programs one after another, and then logs
' off, shuts down, reboots, powers off or does nothing, after a three-second countdown that Close
' or Abort can stop. FormMainUpdate is the shared refresh. It re-reads the indexed entries from
' My.Settings and disables entries whose paths are missing. It also sets RemovableFlag or
' InvalidFlag when a removable drive is ready or a process marked Invalid is running, and either
' flag disables OK. Load, the radio buttons, the process checkboxes, the Update button and the
' timer all go through it, and ButtonOK_Click calls it again before acting. ButtonOK_Click is one
' long handler on the UI thread, and its Application.DoEvents calls let ButtonClose_Click set the
' flags that the countdown polls.
Imports System.Reflection

Public Class FormMain

    ''' <summary>
    ''' Set to Me.Name in Load, and every handler prefixes its method name with it to build the name
    ''' it logs under.
    ''' </summary>
    Dim ThisFormName As String = ""
    ''' <summary>
    ''' Eight program entries. Index i pairs with LabelErrorArray(i) and with the settings keys
    ''' RunName, RunFlag, RunPath, RunFile, RunParameter and CheckPath suffixed by i.
    ''' </summary>
    Dim CheckBoxNameArray() As CheckBox
    ''' <summary>
    ''' Five process entries. Index i pairs with the settings keys ProcessKillName and
    ''' ProcessKillFlag suffixed by i.
    ''' </summary>
    Dim CheckBoxProcessArray() As CheckBox
    ''' <summary>
    ''' Parallel to CheckBoxNameArray, so the same index must denote the same entry in both arrays.
    ''' </summary>
    Dim LabelErrorArray() As Label
    ''' <summary>
    ''' This is a class field, not a local. Every loop in this class uses it, except those of
    ''' ButtonOK_Click, whose DoEvents lets the other handlers run in the middle of its loops.
    ''' </summary>
    Dim i As Integer = 0
    Dim index As Integer = 0
    ''' <summary>
    ''' The current loop index as text, used as the suffix of settings keys. Str(3) gives " 3" and
    ''' Trim makes it "3". It is a field, so every loop that sets it overwrites the value of the
    ''' previous one.
    ''' </summary>
    Dim Bangou As String = ""
    ''' <summary>
    ''' Set True by every radio handler and by Load's fallback to Nothing. Read in the countdown
    ''' condition of ButtonOK_Click.
    ''' </summary>
    Dim WindowsExitFlag As Boolean = False
    ''' <summary>
    ''' Set by ButtonClose_Click just before Me.Close. The countdown polls it so that closing during
    ''' the wait also stops the exit action.
    ''' </summary>
    Dim FormMainCloseFlag As Boolean = False
    Dim ButtonOkBackColor As Color
    ''' <summary>
    ''' True when the latest FormMainUpdate scan found a ready removable drive. Each scan resets it
    ''' first.
    ''' </summary>
    Dim RemovableFlag As Boolean = False
    ''' <summary>
    ''' One of the five mode strings written by the radio handlers. Until a handler runs it is
    ''' empty, which falls into Case Else in FormMainUpdate's colour choice.
    ''' </summary>
    Dim ActionMode As String = ""
    ''' <summary>
    ''' Per-entry flag inside FormMainUpdate's process loop, reset for each entry.
    ''' </summary>
    Dim ProcessKillInvalid As Boolean = False
    ''' <summary>
    ''' True when a checked process entry marked Invalid has at least one running process. Blocks
    ''' OK.
    ''' </summary>
    Dim InvalidFlag As Boolean = False
    ''' <summary>
    ''' Index of the last process entry whose configured name ended in " Invalid". Starting at -1
    ''' matches no index, and FormMainUpdate does not reset it between scans.
    ''' </summary>
    Dim InvalidNumber As Integer = -1
    Dim InvalidNumberFlag As Boolean = False
    Dim ForcedTermination As Boolean = False
    ''' <summary>
    ''' BlockPass1Flag to BlockPass5Flag each guard one stage of ButtonOK_Click, and a stage runs
    ''' only while its flag is False.
    ''' </summary>
    Dim BlockPass1Flag As Boolean = False
    Dim BlockPass2Flag As Boolean = False
    Dim BlockPass3Flag As Boolean = False
    Dim BlockPass4Flag As Boolean = False
    Dim BlockPass5Flag As Boolean = False
    ''' <summary>
    ''' Polled together with FormMainCloseFlag in the countdown.
    ''' </summary>
    Dim ExitCancelFlag As Boolean = False
    ''' <summary>
    ''' Cleared at the start of every OK click and set by Abort in test mode. The countdown exits
    ''' when it is True.
    ''' </summary>
    Dim ButtonOkCancelFlag As Boolean = False


    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Must be set before ThisMethodName is built, since every handler's log prefix reads it.
        ThisFormName = Me.Name
        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
        Initialize(ThisMethodName)
        LogOut(ThisMethodName, ThisMethodName)
        ElapsedTime2(ThisMethodName, "2020/09/19 11:36:00", "2020/09/19 11:52:24", False, True)

        Me.Text = DialogTitle

        ' Restores the position that FormMain_ResizeEnd saves, under the same keys: the form name
        ' plus _Left and _Top.
        Me.Left = My.Settings(Me.Name & "_Left")
        Me.Top = My.Settings(Me.Name & "_Top")

        ' The arrays must exist before the LastMode restore below. Setting a radio button's
        ' Checked runs its handler, which calls FormMainUpdate, and FormMainUpdate indexes these
        ' arrays.
        CheckBoxNameArray = New CheckBox() {CheckBoxName0, CheckBoxName1, CheckBoxName2, CheckBoxName3, CheckBoxName4, CheckBoxName5, CheckBoxName6, CheckBoxName7}
        For i = 0 To CheckBoxNameArray.Length - 1 Step 1
            ' The shared handler finds which box was clicked by comparing sender with each array
            ' element.
            AddHandler CheckBoxNameArray(i).Click, AddressOf CheckBoxNameUpdate_Click
        Next i
        CheckBoxProcessArray = New CheckBox() {CheckBoxProcessKill0, CheckBoxProcessKill1, CheckBoxProcessKill2, CheckBoxProcessKill3, CheckBoxProcessKill4}
        For i = 0 To CheckBoxProcessArray.Length - 1 Step 1
            AddHandler CheckBoxProcessArray(i).Click, AddressOf CheckBoxProcessUpdate_Click
        Next i

        LabelErrorArray = New Label() {LabelError0, LabelError1, LabelError2, LabelError3, LabelError4, LabelError5, LabelError6, LabelError7}

        DialogMessage = ""
        ' Lowers WindowLimitX to the X of any screen further left. For example, a second monitor
        ' at X = -1920 makes the limit -1920 if the limit was higher.
        For Each s As System.Windows.Forms.Screen In System.Windows.Forms.Screen.AllScreens
            DialogMessage &= "デバイス名  :  " & s.DeviceName & vbCrLf & "        X , Y  :  " & s.Bounds.X & " , " & s.Bounds.Y & vbCrLf & " 高さ x 幅  :  " & s.Bounds.Height & " x " & s.Bounds.Width & vbCrLf & vbCrLf
            If s.Bounds.X() < WindowLimitX Then
                WindowLimitX = s.Bounds.X()
            End If
        Next
        DialogMessage &= "    x Limit  :  " & WindowLimitX
        ' Example: with one monitor at X = 0 and a saved Left of 0, the test 0 <= 0 triggers the
        ' prompt. A Top of 0 or less also triggers it. DefaultButton2 makes No the default, so
        ' pressing Enter keeps the current position.
        If Me.Left <= WindowLimitX Or Me.Top <= 0 Then
            DialogMessage = "フォームの表示位置は次のとおりです。" & vbCrLf & vbCrLf & "    FoemMain.Left,Top = " & Me.Left & "," & Me.Top & vbCrLf & vbCrLf & "     はい(Y)	 300,300 にします。" & vbCrLf & "  いいえ(N)	 このまま続行します。"
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, DialogTitle)
            If DialogAnswer = vbYes Then
                Me.Left = 300
                Me.Top = 300
            End If
        End If

        ' 最後のモードを復元
        Select Case My.Settings("LastMode")
            Case "LogOff"
                RadioButtonLogOff.Checked = True
            Case "ShutDown"
                RadioButtonShutDown.Checked = True
            Case "ReBoot"
                RadioButtonReBoot.Checked = True
            Case "PowerOff"
                RadioButtonPowerOff.Checked = True
            Case Else
                RadioButtonNothing.Checked = True
                WindowsExitFlag = True
        End Select

        ' DebugModeの場合だけサイズ変更が有効になる
        PictureBoxSizeChange.Enabled = DebugModeFlag
        ' Excel.dllのName確認
        ' Mono throws NotImplementedException here where Windows returns Nothing: Excel is not installed.
        Try
            If Not System.Type.GetTypeFromProgID("Excel.Application") Is Nothing Then
                ExcelInstallFlag = True
            End If
        Catch ex As NotImplementedException
        End Try

        ' Interval is in milliseconds. Both branches disable OK; the FormMainUpdate call at the
        ' end re-enables it when no removable drive or invalid process is found.
        AutoUpdateFlag = My.Settings("AutoUpdate")
        TimerUpdate.Interval = My.Settings("UpdateInterval")
        If AutoUpdateFlag Then
            ButtonUpdate.ForeColor = Color.Black
            ButtonUpdate.BackColor = Color.Coral
            ButtonOK.Enabled = False
            TimerUpdate.Enabled = True
        Else
            ButtonUpdate.ForeColor = Color.Black
            ButtonUpdate.BackColor = Color.Yellow
            ButtonOK.Enabled = False
            TimerUpdate.Enabled = False
        End If

        TextBoxTestMode.Visible = TestModeFlag

        ' Paints the form before the scan, because the drive and process queries in FormMainUpdate
        ' can take a moment.
        Me.Refresh()

        ' This last refresh decides whether OK starts enabled.
        FormMainUpdate(ThisMethodName)

    End Sub

    ''' <summary>
    ''' Runs five stages in a fixed order: recheck, kill processes, run programs, countdown, then
    ''' the exit action. Each stage is skipped when its BlockPass flag is True. Everything runs on
    ''' the UI thread, and the DoEvents calls let Close, Abort, timer and checkbox handlers run in
    ''' the middle of it.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
        LogDumpOut(ThisMethodName, ThisMethodName)
        Dim i As Integer = 0

        ' Cleared on each click so that an Abort from an earlier run cannot end this countdown at
        ' once.
        ButtonOkCancelFlag = False

        If Not BlockPass1Flag Then

            ' Rescans just before acting. FormMainUpdate recomputes both flags from scratch, so
            ' the checks below reflect the present state rather than the state the screen showed
            ' earlier.
            FormMainUpdate(ThisMethodName)
            If RemovableFlag Then
                DialogMessage = "最終確認から ＯＫ をクリックするまでに" & vbCrLf & vbCrLf & "    リムーバブルディスクが検出されたので" & vbCrLf & vbCrLf & "        取り消しました。"
                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
                Exit Sub
            End If
            If InvalidFlag Then
                DialogMessage = "最終確認から ＯＫ をクリックするまでに" & vbCrLf & vbCrLf & "    禁止プロセスが検出されましたので" & vbCrLf & vbCrLf & "        取り消しました。"
                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
                Exit Sub
            End If

            ' The wait cursor stays until stage 4 restores the default cursor.
            Cursor.Current = Cursors.WaitCursor
            LogDumpOut(ThisMethodName, "--------------------------------------------------")

        End If

        ' In test mode ButtonClose_Click reads this label and treats a click as aborting the run
        ' rather than closing the form.
        ButtonClose.Text = "Abort"

        If Not BlockPass2Flag Then

            Dim ProcessExistsFlag As Boolean = False

            ' The process name is the checkbox text, from which FormMainUpdate has already
            ' stripped any " Invalid" suffix. GetProcessesByName takes a name without ".exe", and
            ' every matching process is killed. A failed Kill is logged and the loop goes on, and
            ' ProcessExistsFlag is still set.
            For i = 0 To CheckBoxProcessArray.Length - 1 Step 1

                If CheckBoxProcessArray(i).Checked = True Then
                    Bangou = Trim(Str(i))
                    Dim p() As Process = Process.GetProcessesByName(CheckBoxProcessArray(i).Text)
                    For Each Proces As Process In p
                        ' Red for 200 ms, then blue, so the user can see each kill as it happens.
                        CheckBoxProcessArray(i).ForeColor = Color.Red
                        Me.Refresh()
                        Threading.Thread.Sleep(200)
                        Try
                            Proces.Kill()
                        Catch ex As Exception
                            LogErrorOut(ThisMethodName, ex.Message & vbCrLf & vbCrLf & "Kill_" & Bangou & "  " & CheckBoxProcessArray(i).Text)
                        End Try
                        ProcessExistsFlag = True
                        CheckBoxProcessArray(i).ForeColor = Color.Blue
                        CheckBoxProcessArray(i).BackColor = Color.FromKnownColor(KnownColor.Control)
                        LogDumpOut(ThisMethodName, "Kill_" & Bangou & "  " & CheckBoxProcessArray(i).Text)
                        Me.Refresh()
                        ' Thread.Sleepは処理を停止するだけで、スレッドはそのまま残っており一切処理していない
                        ' Application.DoEventsは、イベントを処理するか、OSにスレッドを処理してもらう。
                        Application.DoEvents()
                    Next
                End If

            Next i

            ' The separator is written only when at least one process matched.
            If ProcessExistsFlag Then
                LogDumpOut(ThisMethodName, "--------------------------------------------------")
            End If

        End If

        If Not BlockPass3Flag Then

            For i = 0 To CheckBoxNameArray.Length - 1 Step 1

                ' Checking Enabled skips entries that FormMainUpdate disabled for a blank name or
                ' a missing path, and entries this run has already started.
                If CheckBoxNameArray(i).Checked And CheckBoxNameArray(i).Enabled Then

                    ' The log uses i + 1 while the settings keys use i. For example, CheckBoxName2
                    ' logs "Start_3" and reads RunFile2.
                    LogDumpOut(ThisMethodName, "Start_" & (i + 1).ToString & " " & CheckBoxNameArray(i).Text)
                    StartDateTime = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    ' Disabled to show the entry has run. The next FormMainUpdate enables every
                    ' entry again before rechecking it.
                    CheckBoxNameArray(i).Enabled = False

                    ButtonOK.Text = "Waiting"
                    ButtonOK.BackColor = Color.Yellow

                    ' RunFile = Excel.exeの場合
                    ' Excelの前回終了時に作っていた
                    ' 起動直後Registryファイルを書き出す

                    Bangou = Trim(Str(i))

                    Select Case UCase(My.Settings.Item("RunFile" & Bangou))
                        Case "EXCEL.EXE"
                            Dim ParaStr As String = My.Settings.Item("RunParameter" & Bangou)
                            Dim ExcelVBAname As String = ""
                            Dim DoubleQuotation As Integer = 0
                            ' Removes quotes from both ends: each leading quote becomes a space
                            ' until the first other character, then the same from the end, then
                            ' Trim. The Mid statement keeps the length, so the loop positions stay
                            ' valid. For example, "C:\a\b.xlsm" in quotes becomes C:\a\b.xlsm.
                            For DoubleQuotation = 1 To Len(ParaStr) Step 1
                                If Mid(ParaStr, DoubleQuotation, 1) <> Chr(34) Then
                                    Exit For
                                End If
                                Mid(ParaStr, DoubleQuotation, 1) = " "
                            Next
                            For DoubleQuotation = Len(ParaStr) To 1 Step -1
                                If Mid(ParaStr, DoubleQuotation, 1) <> Chr(34) Then
                                    Exit For
                                End If
                                Mid(ParaStr, DoubleQuotation, 1) = " "
                            Next
                            ParaStr = Trim(ParaStr)
                            ' Example: for C:\a\b.xlsm the length is 11 and the last dot is at 7,
                            ' so Right(11 - 7 + 1) gives ".xlsm". With no dot, InStrRev is 0 and
                            ' the whole string is taken, which never matches.
                            Dim ParaExtention As String = LCase(Strings.Right(ParaStr, Len(ParaStr) - InStrRev(ParaStr, ".") + 1))
                            If ParaExtention = ".xls" OrElse ParaExtention = ".xlsm" Then
                                ' Continuing the example: the last backslash is at 5, so Right(6)
                                ' gives "b.xlsm". Left up to the first dot gives "b", so
                                ' "a.b.xlsm" would give "a".
                                Dim ExcelName As String = Strings.Right(ParaStr, Len(ParaStr) - InStrRev(ParaStr, "\"))
                                ExcelVBAname = Strings.Left(ExcelName, InStr(ExcelName, ".") - 1)
                            End If
                            ' TickCount turns negative after about 24.9 days of uptime. And
                            ' Integer.MaxValue clears the sign bit, so -5 becomes 2147483643.
                            Dim TickCount As Integer = Environment.TickCount And Integer.MaxValue
                            ' The key path ends with the workbook name from above. When the
                            ' parameter is not a .xls or .xlsm file, that name stays empty.
                            SubKeyName = "SOFTWARE\VB And VBA Program Settings\" & UserName & "\" & ExcelVBAname
                            RegistrySet(ThisMethodName, "AutoPilotDate", Format(Now(), "yyyy/MM/dd"))
                            RegistrySet(ThisMethodName, "AutoPilotTick", TickCount.ToString)

                    End Select

                    ' A parameter without quotes is wrapped here. A parameter that contains quotes
                    ' is passed unchanged, after the path and file checks are logged for
                    ' diagnosis.
                    If InStr(My.Settings.Item("RunParameter" & Bangou), Chr(34)) = 0 Then
                        LogOut(ThisMethodName, "Start " & My.Settings.Item("RunFile" & Bangou))
                        Try
                            ' Process.Start returns Nothing when no new process is started, and ?.
                            ' skips WaitForExit in that case. WaitForExit blocks the UI thread
                            ' until the program ends, so the entries run strictly one after
                            ' another. Exceptions such as a missing file are logged and the loop
                            ' goes on.
                            Process.Start(Chr(34) & Chr(34) & FuncEnvironmentCharacterChangen(ThisMethodName, My.Settings.Item("RunPath" & Bangou), "RunFile" & Bangou) & "\" & My.Settings.Item("RunFile" & Bangou) & Chr(34) & Chr(34) & "", Chr(34) & Chr(34) & My.Settings.Item("RunParameter" & Bangou) & Chr(34) & Chr(34))?.WaitForExit()
                        Catch ex As Exception
                            LogErrorOut(ThisMethodName, ex.Message & vbCrLf & vbCrLf & "RunFile = '" & My.Settings.Item("RunFile" & Bangou) & "'")
                        End Try
                        LogOut(ThisMethodName, "End   " & My.Settings.Item("RunFile" & Bangou))
                    Else
                        LogOut(ThisMethodName, "Start " & My.Settings.Item("RunFile" & Bangou))
                        Dim RunPath As String = FuncEnvironmentCharacterChangen(ThisMethodName, My.Settings.Item("RunPath" & Bangou), "RunFile" & Bangou)
                        Dim RunFile As String = My.Settings.Item("RunFile" & Bangou)
                        Dim RunPara As String = My.Settings.Item("RunParameter" & Bangou)
                        LogOut(ThisMethodName, vbCrLf & "RunPath = '" & RunPath & "'" & vbCrLf & "RunFile = '" & RunFile & "'" & vbCrLf & "RunPara = '" & RunPara & "'")
                        ' These existence checks only write to the log; the start is attempted
                        ' either way.
                        If IO.Directory.Exists(RunPath) Then
                            LogOut(ThisMethodName, "RunPath = '" & RunPath & "' True")
                        Else
                            LogOut(ThisMethodName, "RunPath = '" & RunPath & "' False")
                        End If
                        If IO.File.Exists(RunPath & "\" & RunFile) Then
                            LogOut(ThisMethodName, "RunFile = '" & RunFile & "' True")
                        Else
                            LogOut(ThisMethodName, "RunFile = '" & RunFile & "' False")
                        End If
                        Try
                            Process.Start(Chr(34) & Chr(34) & RunPath & "\" & RunFile & Chr(34) & Chr(34) & "", RunPara & "")?.WaitForExit()
                        Catch ex As Exception
                            LogErrorOut(ThisMethodName, ex.Message & vbCrLf & vbCrLf & "RunPath = '" & RunPath & "'" & vbCrLf & "RunFile = '" & RunFile & "'" & vbCrLf & "RunPara = '" & RunPara & "'")
                        End Try
                        LogOut(ThisMethodName, "End   " & My.Settings.Item("RunFile" & Bangou))
                    End If

                    StopDateTime = Format(Now, "yyyy/MM/dd HH:mm:ss")
                    ElapsedTime2(ThisMethodName, StartDateTime, StopDateTime, False, True)
                    LogDumpOut(ThisMethodName, ".           Start " & StartDateTime)
                    LogDumpOut(ThisMethodName, ".           Stop  " & StopDateTime)
                    ' Right(Space(20) & value, 20) right-aligns the value in a 20-character
                    ' column. An 8-character lap gets 12 leading spaces, and a longer value keeps
                    ' only its last 20 characters.
                    LogDumpOut(ThisMethodName, ".           Lap   " & Strings.Right(Space(20) & LapDateTime, 20))
                    LogDumpOut(ThisMethodName, "End_" & (i + 1).ToString & "   " & CheckBoxNameArray(i).Text & "  " & Trim(LapDateTime))
                    ' Lets the form repaint and queued clicks run before the next program starts.
                    Application.DoEvents()

                End If

            Next i

        End If

        If Not BlockPass4Flag Then

            Cursor.Current = Cursors.Default
            LogDumpOut(ThisMethodName, "--------------------------------------------------")

            ButtonOK.Text = "OK"

            ' Inside this block Not BlockPass4Flag already holds, so this condition is True and
            ' the countdown runs whenever stage 4 runs.
            If WindowsExitFlag Or Not BlockPass4Flag Then

                ' Uses the same mode-to-colour mapping as FormMainUpdate.
                Select Case ActionMode

                    Case "ReBoot"
                        ButtonOK.BackColor = Color.OrangeRed
                    Case "LogOff"
                        ButtonOK.BackColor = Color.GreenYellow
                    Case "ShutDown"
                        ButtonOK.BackColor = Color.Yellow
                    Case "PowerOff"
                        ButtonOK.BackColor = Color.Yellow
                    Case "Nothing"
                        ButtonOK.BackColor = Color.Violet
                End Select
                ' Focus moves to Close so that Enter or Space during the countdown presses Close.
                ButtonClose.Select()

                Dim WaitInterval As Integer = 200
                Dim WaitSecond As String
                ' Counts 3000 down to 0 in steps of 200, which is 16 passes of a 200 ms sleep, or
                ' about 3.2 seconds.
                For WaitCount As Integer = 3000 To 0 Step -WaitInterval

                    Threading.Thread.Sleep(WaitInterval)
                    ' 2800 gives Str " 2.8", trimmed to "2.8". 3000 gives "3", which becomes
                    ' "3.0". 400 gives " .4", which becomes "0.4". 0 gives "0.0".
                    WaitSecond = Trim(Str(WaitCount / 1000))
                    Select Case WaitSecond
                        Case "0"
                            WaitSecond = WaitSecond & ".0"
                        Case Else
                            If Len(WaitSecond) = 1 Then
                                WaitSecond = WaitSecond & ".0"
                            Else
                                If Strings.Left(WaitSecond, 1) = "." Then
                                    WaitSecond = "0" & WaitSecond
                                End If
                            End If
                    End Select
                    ButtonOK.Text = WaitSecond & "Sec"

                    ' Checked before DoEvents, so a close handled during the previous pass stops
                    ' the countdown here.
                    If FormMainCloseFlag Or ExitCancelFlag Then
                        ButtonOK.Text = "OK"
                        ButtonClose.BackColor = Color.SkyBlue
                        Exit For
                    End If
                    ' 3000 Mod 400 is 200, which gives SkyBlue; 2800 Mod 400 is 0, which gives
                    ' Control. Close therefore flashes every 200 ms.
                    If WaitCount Mod 400 = 0 Then
                        ButtonClose.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Else
                        ButtonClose.BackColor = Color.SkyBlue
                    End If

                    ' Thread.Sleepは処理を停止するだけで、スレッドはそのまま残っており一切処理していない
                    ' Application.DoEventsは、イベントを処理するか、OSにスレッドを処理してもらう
                    Application.DoEvents()
                    ' Set by a test-mode Abort that ran during the DoEvents just above.
                    If ButtonOkCancelFlag Then
                        Exit For
                    End If

                Next WaitCount

                ' Close or Abort during the countdown cancels the action itself as well.
                If FormMainCloseFlag Or ExitCancelFlag Or ButtonOkCancelFlag Then
                    Exit Sub
                End If

                ButtonClose.BackColor = Color.FromKnownColor(KnownColor.Control)
                ButtonOK.Text = "OK"

            End If

            ButtonClose.BackColor = Color.DeepSkyBlue
            ' Logs the LastMode setting, which the radio handlers keep equal to ActionMode.
            LogDumpOut(ThisMethodName, "Action  " & My.Settings.Item("LastMode") & " Execution")
            LogDumpOut(ThisMethodName, "--------------------------------------------------")

        End If

        If Not BlockPass5Flag Then

            ButtonOK.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            ButtonOK.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Test mode shows the command that would have run instead of calling ExitWindowsEx.
            If TestModeFlag Then
                ' テストモード表示
                ' 実行予定だった命令をダイアログ表示
                DialogMessage = ""

                ' Select Case True runs the first case whose expression is True; the radio group
                ' leaves at most one checked.
                Select Case True

                    Case RadioButtonLogOff.Checked
                        DialogMessage = "ExitWindows.EWX_LOGOFF"
                    Case RadioButtonShutDown.Checked
                        DialogMessage = "ExitWindows.EWX_SHUTDOWN"
                    Case RadioButtonReBoot.Checked
                        DialogMessage = "ExitWindows.EWX_REBOOT"
                    Case RadioButtonPowerOff.Checked
                        DialogMessage = "ExitWindows.EWX_POWEROFF"
                    Case RadioButtonNothing.Checked
                        DialogMessage = "Nothing"
                End Select

                DialogMessage = "次の命令を実行予定でした。" & vbCrLf & vbCrLf & "    " & DialogMessage & vbCrLf & vbCrLf & "テストモードを終了します。"
                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)
                DialogMessage = ""

                ButtonClose.Text = "Close"
                ButtonClose.BackColor = Color.SkyBlue
                ' PerformClick runs ButtonUpdate_Click, which rescans. That handler reads the real
                ' keyboard state, so holding Ctrl at this moment also toggles AutoUpdate.
                ButtonUpdate.PerformClick()
                ButtonOK.Select()

            Else

                Select Case True

                    Case RadioButtonLogOff.Checked
                        ' AdjustToken is called before each ExitWindowsEx call. ExitWindowsEx
                        ' returns once the logoff or shutdown has been started, and its result is
                        ' not checked.
                        System2.AdjustToken()
                        System1.ExitWindowsEx(System1.ExitWindows.EWX_LOGOFF, 0)

                    Case RadioButtonShutDown.Checked
                        System2.AdjustToken()
                        System1.ExitWindowsEx(System1.ExitWindows.EWX_SHUTDOWN, 0)

                    Case RadioButtonReBoot.Checked
                        System2.AdjustToken()
                        System1.ExitWindowsEx(System1.ExitWindows.EWX_REBOOT, 0)

                    Case RadioButtonPowerOff.Checked
                        System2.AdjustToken()
                        System1.ExitWindowsEx(System1.ExitWindows.EWX_POWEROFF, 0)

                    ' Turning Checked off and on again runs RadioButtonNothing_CheckedChanged
                    ' twice. Each run saves LastMode and calls FormMainUpdate, which readies the
                    ' form for another run.
                    Case RadioButtonNothing.Checked
                        DialogMessage = ""
                        ButtonClose.BackColor = Color.SkyBlue
                        RadioButtonNothing.Checked = False
                        RadioButtonNothing.Checked = True
                        ButtonClose.Text = "Close"
                        ButtonOK.Select()

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Stores the clicked entry's checked state in RunFlag with its index. A newly checked entry
    ''' whose CheckPath is set but missing is disabled and shows an error. This handler does not
    ''' call My.Settings.Save.
    ''' </summary>
    Public Sub CheckBoxNameUpdate_Click(sender As Object, e As EventArgs, Optional DataNumber As String = "")

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        For i = 0 To CheckBoxNameArray.Length - 1 Step 1
            If CheckBoxNameArray(i).Equals(sender) Then
                Bangou = Trim(Str(i))
                My.Settings.Item("RunFlag" & Bangou) = CheckBoxNameArray(i).Checked
                LabelErrorArray(i).Text = ""
                ' And, unlike AndAlso, evaluates every operand, so the path conversion and
                ' Directory.Exists run even when the box is unchecked or CheckPath is empty.
                If CheckBoxNameArray(i).Checked And My.Settings.Item("CheckPath" & Bangou) <> "" And Not IO.Directory.Exists(FuncEnvironmentCharacterChangen(ThisMethodName, My.Settings.Item("CheckPath" & Bangou), "CheckPath" & Bangou)) Then
                    CheckBoxNameArray(i).Enabled = False
                    LabelErrorArray(i).Text = "Check path Not found."
                End If
                ' Stops at the first match, because each sender is exactly one array element.
                Exit For
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Saves the flag, then runs a full refresh so that InvalidFlag and the OK button follow the
    ''' new checked state.
    ''' </summary>
    Public Sub CheckBoxProcessUpdate_Click(sender As Object, e As EventArgs, Optional DataNumber As String = "")

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        For i = 0 To CheckBoxProcessArray.Length - 1 Step 1
            If CheckBoxProcessArray(i).Equals(sender) Then
                Bangou = Trim(Str(i))
                My.Settings.Item("ProcessKillFlag" & Bangou) = CheckBoxProcessArray(i).Checked
            End If
        Next i

        FormMainUpdate(ThisMethodName)

    End Sub

    ''' <summary>
    ''' CallModule is the caller's method name. The refresh has three steps: flash ButtonUpdate from
    ''' the previous scan's flags, rebuild the program and process entries from My.Settings, then
    ''' scan drives and set the OK and Update buttons.
    ''' </summary>
    Sub FormMainUpdate(CallModule As String)

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ' RemovableDisk/InvalidProcess
        ' ButtonUpdate
        If InvalidFlag Or RemovableFlag Then
            If AutoUpdateFlag Then
                ButtonUpdate.ForeColor = Color.White
                ButtonUpdate.BackColor = Color.OrangeRed
                Me.Refresh()
                Threading.Thread.Sleep(200)
                ButtonUpdate.ForeColor = Color.Black
                ButtonUpdate.BackColor = Color.Coral
            Else
                ButtonUpdate.ForeColor = Color.Black
                ButtonUpdate.BackColor = Color.Yellow
                Me.Refresh()
            End If
        Else ' Not (InvalidFlag Or RemovableFlag)
            If AutoUpdateFlag Then
                ButtonUpdate.ForeColor = Color.Black
                ButtonUpdate.BackColor = Color.Cyan
                Me.Refresh()
                Threading.Thread.Sleep(200)
                ButtonUpdate.BackColor = Color.LightCyan
            Else
                ButtonUpdate.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                ButtonUpdate.BackColor = Color.FromKnownColor(KnownColor.Control)
                Me.Refresh()
            End If
        End If

        ' Reset before recomputing. Callers such as ButtonOK_Click read these flags after this
        ' returns.
        InvalidFlag = False
        RemovableFlag = False
        LabelRemovable.Enabled = False
        TextBoxRemovable.ForeColor = Color.White
        TextBoxRemovable.BackColor = Color.FromKnownColor(KnownColor.Control)
        ButtonSetting.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        ButtonSetting.BackColor = Color.FromKnownColor(KnownColor.Control)

        For i = 0 To CheckBoxNameArray.Length - 1 Step 1

            Bangou = Trim(Str(i))
            ' Each entry starts enabled and visible; the checks below may then disable it.
            CheckBoxNameArray(i).Enabled = True
            CheckBoxNameArray(i).Visible = True
            LabelErrorArray(i).Text = ""

            ' A blank RunName leaves a blank, disabled slot.
            If My.Settings.Item("RunName" & Bangou) = "" Then
                CheckBoxNameArray(i).Text = ""
                CheckBoxNameArray(i).Enabled = False
            Else
                CheckBoxNameArray(i).Text = My.Settings.Item("RunName" & Bangou)
                ' Setting Checked from code raises CheckedChanged, not Click, so
                ' CheckBoxNameUpdate_Click does not run here.
                CheckBoxNameArray(i).Checked = My.Settings.Item("RunFlag" & Bangou)
                ' チェックパスの存在
                If CheckBoxNameArray(i).Checked And My.Settings.Item("CheckPath" & Bangou) <> "" And Not IO.Directory.Exists(FuncEnvironmentCharacterChangen(ThisMethodName, My.Settings.Item("CheckPath" & Bangou), "CheckPath" & Bangou)) Then
                    CheckBoxNameArray(i).Enabled = False
                    CheckBoxNameArray(i).ForeColor = Color.Red
                    LabelErrorArray(i).Text = "Check path not found."
                    ButtonSetting.ForeColor = Color.White
                    ButtonSetting.BackColor = Color.Red
                End If
                ' 実行ファイルの存在
                If CheckBoxNameArray(i).Checked And Not IO.File.Exists(FuncEnvironmentCharacterChangen(ThisMethodName, My.Settings.Item("RunPath" & Bangou) & "\" & My.Settings.Item("RunFile" & Bangou), "RunPath" & Bangou & " & RunFile" & Bangou)) Then
                    CheckBoxNameArray(i).Enabled = False
                    CheckBoxNameArray(i).ForeColor = Color.Red
                    LabelErrorArray(i).Text = "Run path not found."
                    ButtonSetting.ForeColor = Color.White
                    ButtonSetting.BackColor = Color.Red
                End If
            End If

        Next i

        ' ProcessKill
        For i = 0 To CheckBoxProcessArray.Length - 1 Step 1

            Bangou = Trim(Str(i))
            ProcessKillInvalid = False

            CheckBoxProcessArray(i).ForeColor = Color.Black
            CheckBoxProcessArray(i).BackColor = Color.FromKnownColor(KnownColor.Control)
            CheckBoxProcessArray(i).Text = My.Settings.Item("ProcessKillName" & Bangou)
            ' 禁止プロセス判定
            If Strings.Right(UCase(CheckBoxProcessArray(i).Text), 8) = UCase(" Invalid") Then
                CheckBoxProcessArray(i).Text = Strings.Left(CheckBoxProcessArray(i).Text, Len(CheckBoxProcessArray(i).Text) - 8)
                CheckBoxProcessArray(i).ForeColor = Color.Blue
                ProcessKillInvalid = True
                InvalidNumber = i
            End If
            If CheckBoxProcessArray(i).Text = "" Then
                CheckBoxProcessArray(i).Enabled = False
            Else
                CheckBoxProcessArray(i).Enabled = True
                CheckBoxProcessArray(i).Checked = My.Settings.Item("ProcessKillFlag" & Bangou)
                ' ProcessKill Enable
                If InvalidNumber = i Then
                    Dim p() As Process = Process.GetProcessesByName(CheckBoxProcessArray(i).Text)
                    For Each Proces As Process In p
                        If CheckBoxProcessArray(i).Checked And ProcessKillInvalid Then
                            CheckBoxProcessArray(i).ForeColor = Color.White
                            CheckBoxProcessArray(i).BackColor = Color.Red
                            InvalidFlag = True
                            Exit For
                        Else
                            CheckBoxProcessArray(i).ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                            CheckBoxProcessArray(i).BackColor = Color.FromKnownColor(KnownColor.Control)
                        End If
                    Next
                End If
            End If

        Next i

        ' RemovableDiscDisplay
        Dim d() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives()
        ' Starts with a space; each ready removable drive adds its letter, for example " E:  F:
        ' ". IsReady is False for a drive with no media, so such drives are not listed.
        TextBoxRemovable.Text = " "
        For Each drv As System.IO.DriveInfo In d
            ' Compares against the name of the DriveType enum member Removable.
            If drv.IsReady And "Removable" = drv.DriveType.ToString Then
                TextBoxRemovable.Text &= Strings.Left(drv.Name, 1) & ":  "
                RemovableFlag = True
            End If
        Next
        If RemovableFlag Then
            LabelRemovable.Enabled = True
            LabelRemovable.ForeColor = Color.Red
            TextBoxRemovable.ForeColor = Color.White
            TextBoxRemovable.BackColor = Color.Red
        Else
            LabelRemovable.Enabled = False
            LabelRemovable.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            TextBoxRemovable.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            TextBoxRemovable.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' ButtonOk
        If InvalidFlag Or RemovableFlag Then
            If AutoUpdateFlag Then
                ButtonOK.BackColor = Color.FromKnownColor(KnownColor.Control)
                ButtonOK.Enabled = False
            Else
                ButtonUpdate.ForeColor = Color.Black
                ButtonUpdate.BackColor = Color.Yellow
                ButtonOK.BackColor = Color.FromKnownColor(KnownColor.Control)
                ButtonOK.Enabled = False
            End If
        Else
            ButtonOK.Enabled = True
            TimerUpdate.Enabled = False
            AutoUpdateFlag = False
            ButtonUpdate.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            ButtonUpdate.BackColor = Color.FromKnownColor(KnownColor.ControlLight)

            Select Case ActionMode
                Case "ReBoot"
                    ButtonOK.BackColor = Color.OrangeRed
                Case "LogOff"
                    ButtonOK.BackColor = Color.GreenYellow
                Case "ShutDown"
                    ButtonOK.BackColor = Color.Yellow
                Case "PowerOff"
                    ButtonOK.BackColor = Color.Yellow
                Case "Nothing"
                    ButtonOK.BackColor = Color.Violet
                Case Else
                    ButtonOK.BackColor = Color.FromKnownColor(KnownColor.Control)
            End Select

        End If

        Me.Refresh()

        ' メインフォームの最大化
        MaximizeBox = My.Settings.Item(Me.Name & "_" & "MaximizeBox")
        ' When MaximizeBox is on, the maximum size is capped at the primary screen's width and
        ' height. The Bitmap serves only to produce that Size and is disposed at once.
        If MaximizeBox Then
            Dim bmp As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
            Me.MaximumSize = bmp.Size
            bmp.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Sub without a modifier is Public. It only runs the shared refresh.
    ''' </summary>
    Sub FormMainLoad(CallModule As String)

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        FormMainUpdate(ThisMethodName)

    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
        LogDumpOut(ThisMethodName, ThisMethodName & "  " & ButtonClose.Text & "  TestMode = " & TestModeFlag)
        If TestModeFlag Then
            ' Abort is handled only in test mode: it sets the flag the countdown polls, restores
            ' the labels and rescans through PerformClick.
            If ButtonClose.Text = "Abort" Then
                ButtonOkCancelFlag = True
                ButtonOK.Text = "OK"
                ButtonClose.Text = "Close"
                ButtonClose.BackColor = Color.SkyBlue
                ButtonUpdate.PerformClick()
                ButtonOK.Select()
            Else
                FormMainCloseFlag = True
                ' テストモードの場合"システムを終了しますか？"は表示しない
                Me.Close()
            End If
        Else
            FormMainCloseFlag = True
            ' 通常モードの場合"システムを終了しますか？"は、Me.Close()を実行後に表示する
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Focuses Close on every activation, so Enter presses Close rather than OK.
    ''' </summary>
    Private Sub FormMain_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ButtonClose.Select()
    End Sub

    ''' <summary>
    ''' Saves the mode at once so that the next Load restores it, shows it in the title and
    ''' refreshes. It does not test Checked, so it runs both when this button is checked and when it
    ''' is unchecked.
    ''' </summary>
    Private Sub RadioButtonReBoot_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonReBoot.CheckedChanged

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ActionMode = "ReBoot"
        My.Settings.Item("LastMode") = ActionMode
        My.Settings.Save()
        Me.Text = DialogTitle & "  " & ActionMode
        WindowsExitFlag = True
        FormMainUpdate(ThisMethodName)


    End Sub

    ''' <summary>
    ''' Same pattern as the ReBoot handler, with LogOff.
    ''' </summary>
    Private Sub RadioButtonLogOff_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonLogOff.CheckedChanged

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ActionMode = "LogOff"
        My.Settings.Item("LastMode") = ActionMode
        My.Settings.Save()
        Me.Text = DialogTitle & "  " & ActionMode
        WindowsExitFlag = True
        FormMainUpdate(ThisMethodName)

    End Sub

    ''' <summary>
    ''' Same pattern as the ReBoot handler, with ShutDown.
    ''' </summary>
    Private Sub RadioButtonShutDown_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonShutDown.CheckedChanged

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ActionMode = "ShutDown"
        My.Settings.Item("LastMode") = ActionMode
        My.Settings.Save()
        Me.Text = DialogTitle & "  " & ActionMode
        WindowsExitFlag = True
        FormMainUpdate(ThisMethodName)

    End Sub

    ''' <summary>
    ''' Same pattern as the ReBoot handler, with PowerOff.
    ''' </summary>
    Private Sub RadioButtonPowerOff_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPowerOff.CheckedChanged

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ActionMode = "PowerOff"
        My.Settings.Item("LastMode") = ActionMode
        My.Settings.Save()
        Me.Text = DialogTitle & "  " & ActionMode
        WindowsExitFlag = True
        FormMainUpdate(ThisMethodName)

    End Sub

    ''' <summary>
    ''' Same pattern as the ReBoot handler, with Nothing. ButtonOK_Click's Nothing case relies on
    ''' this handler running twice.
    ''' </summary>
    Private Sub RadioButtonNothing_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonNothing.CheckedChanged

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ActionMode = "Nothing"
        My.Settings.Item("LastMode") = ActionMode
        My.Settings.Save()
        Me.Text = DialogTitle & "  " & ActionMode
        WindowsExitFlag = True
        FormMainUpdate(ThisMethodName)

    End Sub

    Private Sub ButtonSetting_Click(sender As Object, e As EventArgs) Handles ButtonSetting.Click

        ' Stops the timer so that the hidden form is not refreshed while the settings form is
        ' open.
        TimerUpdate.Enabled = False
        ButtonUpdate.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        ButtonUpdate.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Hide keeps this form and its state. Show opens FormSetting without a modal wait, so this
        ' handler returns at once.
        Me.Hide()
        With My.Forms.FormSetting
            .ButtonAdmin.Visible = False
            .ButtonGuide.Visible = False
            .ComboBoxFormName.Visible = False
            ' フォーム表示
            .MinimumSize = New System.Drawing.Size(500, 600)
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' ResizeEnd is also raised when the user finishes moving the form, so every move saves the
    ''' position that Load restores.
    ''' </summary>
    Private Sub FormMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ' OS 標準のウィンドウ位置をバックアップ
        My.Settings.Item(Me.Name & "_" & "Left") = Me.Left
        My.Settings.Item(Me.Name & "_" & "Top") = Me.Top
        My.Settings.Save()

    End Sub

    Private Sub ButtonUpdate_Click(sender As Object, e As EventArgs) Handles ButtonUpdate.Click

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A Ctrl+click flips the saved AutoUpdate setting and reads it back into the flag and the
        ' timer. A plain click only rescans.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            My.Settings.Item("AutoUpdate") = Not AutoUpdateFlag
            AutoUpdateFlag = My.Settings.Item("AutoUpdate")
            TimerUpdate.Enabled = AutoUpdateFlag
        End If
        FormMainUpdate(ThisMethodName)

        ' Returns focus to Close, as Activated does.
        ButtonClose.Select()

    End Sub

    ''' <summary>
    ''' Closed runs after Closing and writes the final log line.
    ''' </summary>
    Private Sub FormMain_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
        LogDumpOut(ThisMethodName, "Module  " & ThisMethodName)
        LogDumpOut(ThisMethodName, "End Of Log")

    End Sub

    Private Sub FormMain_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
        LogDumpOut(ThisMethodName, "Module  " & ThisMethodName)

    End Sub

    ''' <summary>
    ''' Periodic rescan while auto update is on; FormMainUpdate stops the timer once nothing blocks
    ''' OK.
    ''' </summary>
    Private Sub TimerUpdate_Tick(sender As Object, e As EventArgs) Handles TimerUpdate.Tick

        Dim ThisMethodName As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name

        FormMainUpdate(ThisMethodName)

    End Sub

    Private Sub LabelTestMode_Click(sender As Object, e As EventArgs)
    End Sub


End Class
