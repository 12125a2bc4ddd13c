' Shows the application's settings, or a chosen form's properties, in a PropertyGrid and moves
' settings through CSV files. Load restores the saved bounds, reads the per-user config path,
' starts Timer1 and binds the grid via FormSettingLoad; a grid edit arms Save, and Save puts
' ReStart in restart mode. Export writes the settings named in the exe config, with their
' in-memory values, to two identical CSV files; Import reads one back, guesses each value's type
' and saves once. Timer1 keeps the Export, Edit and Import buttons matched to the files present;
' SettingErrorLog appends failures to a desktop log.
Imports System.Configuration
Imports System.Reflection
Public Class FormSetting
    ''' <summary>
    ''' Read once when the instance is built; each handler joins it with its own method name into
    ''' ThisMethod, the caller tag handed to SettingErrorLog.
    ''' </summary>
    Dim ThisFormName As String = Me.Name
    ''' <summary>
    ''' Set by SettingErrorLog and never cleared, so once any entry has been logged in this
    ''' instance, every later Import run closes the log with an end marker.
    ''' </summary>
    Dim SettingErrorFlag As Boolean = False                 '20180716
    ''' <summary>
    ''' Numbers the log entries of this instance; the value 1 tells SettingErrorLog to write the
    ''' header before the first entry.
    ''' </summary>
    Dim ErrorLogCount As Integer = 0                        '20180704
    ''' <summary>
    ''' Export parses setting names out of this config file, and Timer1 enables Export only while it
    ''' exists.
    ''' </summary>
    Dim SettingPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".exe.config"           '20180712
    ''' <summary>
    ''' Written by Export next to the import file with the same lines; with ExcelInstallFlag set,
    ''' Load enables Edit from this file's existence.
    ''' </summary>
    Dim ExportPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Export.csv"    '20180710
    ''' <summary>
    ''' Opened by Edit when ExcelInstallFlag is set; nothing in this class writes it.
    ''' </summary>
    Dim ExcelPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Excel.xls"      '20180728
    ''' <summary>
    ''' Written by Export and read by Import; Edit opens it when ExcelInstallFlag is not set, and
    ''' Timer1 enables Edit and Import from its existence.
    ''' </summary>
    Dim InportPathFileName As String = ExecutePathName & "\" & ExecuteBaseName & ".Setting.Inport.csv"    '20180722
    ''' <summary>
    ''' Stays empty until Load fills it; the path-display, folder and viewer buttons all read it.
    ''' </summary>
    Dim UserConfigFilePath As String = ""                   '20180807
    ''' <summary>
    ''' Desktop folder that receives the error log; SettingErrorLog joins it with ErrorLogFileName.
    ''' </summary>
    Dim ErrorLogPathName As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) '20180704
    ''' <summary>
    ''' Left empty until the first logged error, which fixes the name so all later entries of this
    ''' instance append to the same file.
    ''' </summary>
    Dim ErrorLogFileName As String = ""                     '20180704
    Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Binds the grid to My.Settings when no form is chosen, otherwise to the form object My.Forms
    ''' exposes under the chosen name; Load and the combo's selection change both call it so opening
    ''' and switching behave alike.
    ''' </summary>
    Public Sub FormSettingLoad(ByVal CallModule As String)  '20180708  性能テスト対応
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' An empty combo text, the state at Load, selects the application settings themselves.
        If ComboBoxFormName.Text = "" Then
            PropertyGrid.SelectedObject = My.Settings
        Else
            ' CallByName reads the My.Forms property named by the text, so choosing "FormMain"
            ' puts that form's default instance in the grid, and property edits change the live
            ' form; a name with no such property raises a late-binding error.
            PropertyGrid.SelectedObject = CallByName(My.Forms, ComboBoxFormName.Text, CallType.Get)
        End If

        ' Focus ends on Return after each rebind, as the other handlers also do.
        ButtonReturn.Select()                                       '20190527  Event OverKey
    End Sub
    ''' <summary>
    ''' Order matters: title and bounds are applied, the config paths and buttons set, Timer1
    ''' started, and only then is the grid bound.
    ''' </summary>
    Private Sub FormSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Prefixing DialogTitle to the designer title gives the text that SettingErrorLog writes
        ' as the log header.
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        '---------------------------------------------------------------- フォームタイトル
        Me.Text = DialogTitle & Me.Text

        '---------------------------------------------------------------- フォーム表示位置
        Me.Left = My.Settings.Item(Me.Name & "_Left")
        ' Left, Top, Width and Height come from settings named after the form, such as
        ' FormSetting_Top, the same keys ResizeEnd writes; a key with no defined setting makes the
        ' settings indexer throw here.
        Me.Top = My.Settings.Item(Me.Name & "_Top")
        Me.Width = My.Settings.Item(Me.Name & "_Width")
        Me.Height = My.Settings.Item(Me.Name & "_Height")

        ' A setting decides whether the window may be maximized; when it may, the maximum size is
        ' capped at the primary screen.
        Me.MaximizeBox = My.Settings.Item(Me.Name & "_MaximizeBox")
        If Me.MaximizeBox Then
            Dim ScreenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim ScreenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
            ' The bitmap serves only to carry the screen size, so a 1920 by 1080 screen gives
            ' MaximumSize 1920 by 1080; it is disposed at once.
            Dim ScreenSize As New System.Drawing.Bitmap(ScreenWidth, ScreenHeight)
            Me.MaximumSize = ScreenSize.Size
            ScreenSize.Dispose()
        End If

        ' A Left at or below WindowLimitX, or a Top at or below 0, counts as a suspect position;
        ' for example Top = -8 triggers the prompt, Top = 0 does too, Top = 1 does not.
        If Me.Left <= WindowLimitX Or Me.Top <= 0 Then
            ' Stop breaks only into an attached debugger; without one the dialog below is shown.
            If Debugger.IsAttached Then
                Stop
                Stop
            End If
            DialogMessage = "フォームの表示位置は次のとおりです。" & vbNewLine _
                             & vbNewLine _
                             & "    FoemSetting.Left,Top = " & Me.Left & "," & Me.Top & vbNewLine _
                             & vbNewLine _
                             & "     はい(Y)" & vbTab & " 300,300 にします。" & vbNewLine _
                             & "  いいえ(N)" & vbTab & " このまま続行します。"
            ' DefaultButton2 makes No the default answer, so pressing Enter keeps the stored
            ' position.
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNo Or _
                                                 MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, DialogTitle)
            ' Only Yes moves the window to 300,300; the corrected values reach the settings only
            ' when ResizeEnd later saves them.
            If DialogAnswer = MsgBoxResult.Yes Then
                Me.Left = 300
                Me.Top = 300
            End If
        End If

        '---------------------------------------------------------------- インポート・UserConfigFilePath 設定
        Dim UserConfig As System.Configuration.Configuration
        ' PerUserRoamingAndLocal yields the user.config path that My.Settings.Save writes to; the
        ' path is computed even before that file exists.
        UserConfig = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
        UserConfigFilePath = UserConfig.FilePath                    '20180806   ここが確認終了後に設定される

        If Not IO.File.Exists(SettingPathFileName) Then             '20180806
            If IO.File.Exists(ExecutePathName & "\" & ExecuteBaseName & ".exe.config") Then
                SettingPathFileName = ExecutePathName & "\" & ExecuteBaseName & ".exe.config"
            End If
        End If

        '---------------------------------------------------------------- インポート・エクスポート
        If ExcelInstallFlag Then
            ' Edit's first state depends on ExcelInstallFlag, but the next Timer1 tick replaces it
            ' with the import file's existence.
            ButtonEdit.Enabled = IO.File.Exists(ExportPathFileName)
        Else
            ButtonEdit.Enabled = IO.File.Exists(InportPathFileName)         '20180807
        End If
        ' From here Timer1 polls the files; Export, Edit and Import switch it off while they run
        ' and back on when done.
        Timer1.Enabled = True                                       '20180715

        '---------------------------------------------------------------- Initial Logic
        FormSettingLoad(ThisMethod)                                  '性能テスト対応
    End Sub
    '-------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------- Save
    '-------------------------------------------------------------------------------------
    Private Sub PropertyGrid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PropertyGrid.PropertyValueChanged
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        If ButtonSave.Enabled = False Then                  '20180810  ループ回避
            ButtonSave.Enabled = True
            ButtonSave.BackColor = Color.Aquamarine
            ButtonSave.Select()
            Me.AcceptButton = ButtonSave
        End If
    End Sub
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' The wait cursor covers the save, reload and repaint below.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()

        ButtonReturn.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)   '20180714
        ' Save persists every in-memory user setting, including bounds ResizeEnd held back while
        ' Save was armed; Reload then re-reads them so the grid shows what was stored.
        My.Settings.Save()
        My.Settings.Reload()                                '20190404  
        Me.Refresh()                                        '20190402  追加

        System.Windows.Forms.Cursor.Current = Cursors.Default()

        ButtonSave.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        ' Disabling Save lets ResizeEnd save bounds on its own again and lets the next grid edit
        ' re-arm Save.
        ButtonSave.Enabled = False                          '20190405

        ' The text "ReStart" is what ButtonReStart_Click tests to restart instead of quitting.
        ButtonReStart.Text = "ReStart"
        ButtonReStart.BackColor = Color.Yellow
        ButtonReStart.Select()                              '20190527  Event OverKey
    End Sub
    ''' <summary>
    ''' Leaves without saving: Reload drops unsaved grid edits and held-back bounds, then control
    ''' returns to FormMain.
    ''' </summary>
    Private Sub ButtonReturn_Click(sender As Object, e As EventArgs) Handles ButtonReturn.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()

        ButtonReturn.BackColor = Color.DeepSkyBlue          '20180714
        ' Reload before Close so the main form is shown with the stored settings, not the
        ' discarded edits.
        My.Settings.Reload()
        Me.Refresh()

        Me.Close()                                          '20190525
        FormMain.Show()

        System.Windows.Forms.Cursor.Current = Cursors.Default()

        ' FormMainLoad runs after Show, so the main form's own load logic re-runs each time this
        ' form hands back.
        FormMain.FormMainLoad(ThisMethod)                    '性能テスト対応
    End Sub
    '-------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------- ReStart
    '-------------------------------------------------------------------------------------
    Private Sub ButtonReStart_Click(sender As Object, e As EventArgs) Handles ButtonReStart.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Save and Import set the text to "ReStart" so the restarted process loads the new
        ' settings; with any other text the click quits instead.
        If ButtonReStart.Text = "ReStart" Then
            '---------------------------------------------------------------- 通常終了のメッセージ表示
            '=================================================================================
            '１．保存する必要のある設定やデータが残っているので、保存の必要性をメッセージで説
            '    明し終了する。
            '２．保存の必要がないという答えで来ているのなら、終了のためのルーチンに行く。
            '3.  他所はイベントでループしている。
            '=================================================================================
            Application.Restart()
        Else
            ' Quit branch: the form closes and End stops the process at once, so no other form's
            ' closing logic runs.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()

            ButtonReStart.BackColor = Color.OrangeRed       '20180714

            Me.Refresh()
            Me.Close()

            System.Windows.Forms.Cursor.Current = Cursors.Default()

            End
        End If
    End Sub
    Private Sub FormSetting_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        Select Case Me.WindowState()
            Case = FormWindowState.Normal
                ' Only a normal window's bounds are stored, so a minimized or maximized window
                ' never overwrites the saved position. ResizeEnd also fires after a move. Save
                ' persists every user setting held in memory, so it waits while grid edits are
                ' not yet saved: Save then keeps the bounds with them, and Return drops both.
                My.Settings.Item(Me.Name & "_Left") = Me.Left
                My.Settings.Item(Me.Name & "_Top") = Me.Top
                My.Settings.Item(Me.Name & "_Width") = Me.Width
                My.Settings.Item(Me.Name & "_Height") = Me.Height
                If Not ButtonSave.Enabled Then My.Settings.Save()
        End Select
    End Sub
    Private Sub ButtonAdmin_Click(sender As Object, e As EventArgs) Handles ButtonAdmin.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Hiding instead of closing keeps this instance and its state for when the admin form
        ' brings it back.
        Me.Hide()                                           '20190525
        FormAdmin.Show()
    End Sub
    Private Sub ButtonGuide_Click(sender As Object, e As EventArgs) Handles ButtonGuide.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Hidden for the same reason as with the admin form, so the guide can return to this
        ' instance.
        Me.Hide()                                           '20190526
        FormGuide.Show()
    End Sub
    Private Sub PictureBoxSizeChange_Click(sender As Object, e As EventArgs) Handles PictureBoxSizeChange.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Only enables the combo; picking an entry then rebinds the grid through the
        ' SelectedIndexChanged handler.
        ComboBoxFormName.Enabled = True
    End Sub
    Private Sub ComboBoxFormName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFormName.SelectedIndexChanged
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        '+++++++++++++ ***** オープン時と同じロジック　性能テスト対応
        FormSettingLoad(ThisMethod)                           '性能テスト対応
    End Sub
    '-------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------- Export
    '-------------------------------------------------------------------------------------
    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Polling is paused so Timer1 does not toggle buttons while the CSV files are open for
        ' writing.
        Timer1.Enabled = False                                  '20180715

        ' The setting header must match exactly, including 12 leading spaces, so LineHeader1Len is
        ' 12 + 15 = 27; a setting line indented otherwise is not exported.
        Dim LineHeader1 As String = "            <setting name="""   '20180714
        Dim LineHeader1Len As Integer = Len(LineHeader1)
        Dim SettingName As String = ""
        Dim LineHeader3 As String = "                <value>"
        Dim LineHeader3Len As Integer = Len(LineHeader3)
        Dim SettingValue As String = ""
        ' The self-closing form of a value element, compared against the whole line.
        Dim NullString As String = "                <value />"
        Dim lineCurrent As String = ""
        Dim RecordCount As Integer = 0                          '20180714
        Dim ExportCount As Integer = 0                          '20180714

        Try
            '-------------------------------------------------------- ファイル定義    
            Dim fileReader As New IO.StreamReader(SettingPathFileName, System.Text.Encoding.GetEncoding("UTF-8"))
            ' Both writers overwrite their files, using Shift_JIS, the encoding Import uses when
            ' it reads the import file back.
            Dim fileWriterE As New IO.StreamWriter(ExportPathFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS")) '20180714
            Dim fileWriterI As New IO.StreamWriter(InportPathFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS")) '20180714

            ' One pass over the config: a header line stores a pending name, and the next line,
            ' which holds its value element, makes the pair be written.
            Do While fileReader.Peek() > -1
                lineCurrent = fileReader.ReadLine()
                RecordCount = RecordCount + 1
                ' This test runs before the header test so the header line that sets the name is
                ' not itself taken as the value line.
                If Not SettingName = "" Then
                    If lineCurrent = NullString Then
                        SettingValue = ""
                    Else
                        SettingValue = Mid(lineCurrent, LineHeader3Len + 1, InStr(LineHeader3Len + 2, lineCurrent, "<") - LineHeader3Len - 1)
                    End If
                    ' The value written comes from My.Settings, not from the config text, so
                    ' values changed in memory but not yet saved are exported as they stand.
                    SettingValue = My.Settings.Item(SettingName)
                    ' The apostrophe is written into both files. Import strips it again from a
                    ' value that starts with it and holds a double quote.
                    If (InStr(SettingValue, """") <> 0) Then
                        SettingValue = "'" & SettingValue
                    End If
                    ' Lines are written as name,value with no quoting; a comma inside a value
                    ' survives because Import splits only at the first comma.
                    fileWriterE.WriteLine(SettingName & "," & SettingValue) '20180710
                    fileWriterI.WriteLine(SettingName & "," & SettingValue) '20180722
                    ' Clearing the pending name means only the line right after a header is used
                    ' for a value.
                    SettingName = ""
                    SettingValue = ""
                    ExportCount = ExportCount + 1
                End If
                If Strings.Left(lineCurrent, LineHeader1Len) = LineHeader1 Then
                    ' For the line with the name FormMain_Left in quotes, the name starts at 28,
                    ' the closing quote is found from 29 at 41, and the length is 41 - 27 - 1 =
                    ' 13, giving "FormMain_Left".
                    SettingName = Mid(lineCurrent, LineHeader1Len + 1, InStr(LineHeader1Len + 2, lineCurrent, """") - LineHeader1Len - 1)
                End If
            Loop
            fileWriterI.Close()                                     '20180722
            fileWriterE.Close()
            fileReader.Close()
        Catch ex As Exception
            ' Any read or write failure logs the record count and current line, shows them, and
            ' then ends the whole program.
            DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                            "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                            "   Source line = 294" & vbNewLine & vbNewLine & _
                            "Export でエラーが発生しました。" & vbNewLine & vbNewLine & _
                            "    強制終了します。" & vbNewLine & vbNewLine & ex.Message      '20180920
            SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle)  '20180710
            End
        End Try

        '---------------------------------------------------------------- Confirmation
        DialogMessage = "エクスポート が完了しました。" & vbNewLine _
                      & vbNewLine _
                      & "    レコード数     " & Format(RecordCount, "##,##0") & vbNewLine _
                      & "       設定数     " & Format(ExportCount, "##,##0") & vbNewLine _
                      & vbNewLine

        ButtonEdit.Enabled = False                                  '20180727  DataGridView クリア
        If ExcelInstallFlag Then                                    '20180727
            DialogMessage = DialogMessage & "編集をしますか？"
            ' With Excel, either CSV file enables Edit; without it only the import file, the one
            ' Edit then opens.
            ButtonEdit.Enabled = IO.File.Exists(ExportPathFileName) Or IO.File.Exists(InportPathFileName) '20180726  Export のエラーを解消するために、条件を修正する
        Else
            DialogMessage = DialogMessage & "編集をしますか？"
            ButtonEdit.Enabled = IO.File.Exists(InportPathFileName) '20180807
        End If
        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information Or _
                                             MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, DialogTitle)  '20180714
        ' Yes opens the exported file straight away through the Edit handler.
        If DialogAnswer = MsgBoxResult.Yes Then
            ButtonEdit.PerformClick()
        End If

        ' Restarting Timer1 means its next tick again sets Edit from the import file alone.
        Timer1.Enabled = True                                   '20180715
        ButtonReturn.Select()                                   '20190527  Event OverKey
    End Sub
    '-------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------- Edit
    '-------------------------------------------------------------------------------------
    Private Sub ButtonEdit_Click(sender As Object, e As EventArgs) Handles ButtonEdit.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Process.Start returns right after launching the file's associated program, so polling
        ' resumes without waiting for the edit to finish.
        Timer1.Enabled = False                                  '20180715

        If ExcelInstallFlag Then
            ' With Excel the workbook is opened, otherwise the import CSV; both are opened through
            ' their file associations.
            Process.Start(ExcelPathFileName)
        Else
            Process.Start(InportPathFileName)
        End If

        Timer1.Enabled = True                                   '20180715
        ButtonReturn.Select()                                   '20190527  Event OverKey
    End Sub
    '-------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------- Inport
    '-------------------------------------------------------------------------------------
    Private Sub ButtonInport_Click(sender As Object, e As EventArgs) Handles ButtonInport.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()
        Timer1.Enabled = False                                  '20180715

        ' The label shows progress while the loop runs on the UI thread and is hidden again when
        ' the loop ends.
        LabelInportData.Visible = True                          '20190620
        LabelInportData.Text = "InportData"

        Dim lineCurrent As String
        Dim SettingName As String = ""
        Dim SettingValue As String
        Dim RecordCount As Integer = 0
        Dim SettingCount As Integer = 0
        ' The file is read as Shift-JIS, matching how Export writes it.
        Dim fileReader As New IO.StreamReader(InportPathFileName, System.Text.Encoding.GetEncoding("Shift-JIS")) '20180726
        ' While True, each record that reaches the type-guessing branch is shown for review;
        ' answering No clears it for the rest of the run.
        Dim DialogAnswerYesNoFlag As Boolean = True              '20190516
        Dim SettingValueTryFlag As Boolean = False              '20190613
        Dim SettingValueTypeInt As Integer                      '20190613
        Dim SettingValueTypeSng As Single                       '20190613
        Dim SettingType As String = ""                          '20190613

        '-------------------------------------------------------- ボタンカラーリセット
        ButtonInport.BackColor = Color.Pink                     '20190622

        '-------------------------------------------------------- 表示の更新
        Me.Refresh()                                            '20190527

        '-------------------------------------------------------- データの処理
        Do While fileReader.Peek() > -1
            lineCurrent = fileReader.ReadLine()
            RecordCount = RecordCount + 1

            LabelInportData.Text = "InportCount = " & RecordCount.ToString()         '20190619

            ' A line with no comma is fatal: it is logged, shown, and the program ends without
            ' saving anything imported so far.
            If InStr(lineCurrent, ",") = 0 Then
                SettingName = lineCurrent
                SettingValue = ""
                DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                "   Source line = 402" & vbNewLine & vbNewLine & _
                                "エラーが発生しました。" & vbNewLine & vbNewLine & _
                                "    データに , (カンマ) がありません。 " & vbNewLine & vbNewLine & _
                                "         強制終了します。"
                SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation, DialogTitle) '20190406  システムエラー
                End
            Else
                ' For "FormMain_Left,300" the comma is at 14, so SettingName is Left(13) =
                ' "FormMain_Left" and SettingValue is Right(17 - 14) = "300". Only the first comma
                ' splits, so a value may contain commas but a name may not.
                SettingName = Strings.Left(lineCurrent, InStr(lineCurrent, ",") - 1)
                SettingValue = Strings.Right(lineCurrent, Len(lineCurrent) - InStr(lineCurrent, ","))
                ' Example: the value 'say "hi" starts with an apostrophe and holds a quote, so it
                ' becomes say "hi"; 'abc has no quote and keeps its apostrophe.
                If Strings.Left(SettingValue, 1) = "'" And InStr(SettingValue, """") <> 0 Then
                    SettingValue = Mid(SettingValue, 2)
                End If
            End If

            LabelInportData.Text = "InportData " & RecordCount.ToString & " '" & lineCurrent & "'"  '20190619

            ' UCase makes true, True and TRUE all match the Boolean cases; the empty and Boolean
            ' cases skip the review dialog, which only the last branch shows.
            Select Case UCase(SettingValue)
                Case ""
                    SettingType = "Unspecified"
                    Try
                        ' Assigning an empty string fails for a setting that is not text or is
                        ' undefined; OK skips the record, Cancel ends the program.
                        My.Settings.Item(SettingName) = ""
                    Catch ex As Exception                   '20190405
                        DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                "   Source line = 442" & vbNewLine & vbNewLine & _
                                "設定名 = '" & SettingName & "'" & vbNewLine & _
                                "変数型 = '" & SettingType & "'" & vbNewLine & _
                                "設定値 = '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                "エラーが発生しました。" & vbNewLine & vbNewLine & _
                                "    設定値が 空文字列 です。" & vbNewLine & vbNewLine & _
                                "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                        SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                             MsgBoxStyle.OkCancel, DialogTitle) '20190516
                        If DialogAnswer = MsgBoxResult.Cancel Then End
                    End Try
                Case "TRUE"
                    SettingType = "Boolean"
                    Try
                        ' A Boolean is assigned, so a text setting whose value reads true rejects
                        ' it and goes through the error dialog.
                        My.Settings.Item(SettingName) = True
                    Catch ex As Exception               '20190405
                        DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                "   Source line = 475" & vbNewLine & vbNewLine & _
                                "設定名 = '" & SettingName & "'" & vbNewLine & _
                                "変数型 = '" & SettingType & "'" & vbNewLine & _
                                "設定値 = '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                "エラーが発生しました。" & vbNewLine & vbNewLine & _
                                "    設定値を True に変更するのに失敗しました。" & vbNewLine & vbNewLine & _
                                "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                        SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                             MsgBoxStyle.OkCancel, DialogTitle) '20190516
                        If DialogAnswer = MsgBoxResult.Cancel Then End
                    End Try
                Case "FALSE"
                    SettingType = "Boolean"
                    Try
                        My.Settings.Item(SettingName) = False
                    Catch ex As Exception                   '20190405
                        DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                "   Source line = 507" & vbNewLine & vbNewLine & _
                                "設定名 = '" & SettingName & "'" & vbNewLine & _
                                "変数型 = '" & SettingType & "'" & vbNewLine & _
                                "設定値 = '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                "エラーが発生しました。" & vbNewLine & vbNewLine & _
                                "    設定値を False に変更するのに失敗しました。" & vbNewLine & vbNewLine & _
                                "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                        SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                             MsgBoxStyle.OkCancel, DialogTitle) '20190516
                        If DialogAnswer = MsgBoxResult.Cancel Then End
                    End Try
                Case Else
                    ' Any character other than a sign, digit or dot marks the value String and
                    ' stops the scan; a value of only signs, digits and dots is tagged Integer or
                    ' Single, so "300" and "-5" give Integer and "12a" gives String.
                    Dim CountI = 0
                    For CountI = 1 To Len(SettingValue)
                        Select Case Mid(SettingValue, CountI, 1)
                            Case "+", "-"                           '20190613
                            Case "0" To "9"
                                SettingType = "Integer"
                            Case "."
                                SettingType = "Single"
                            Case Else
                                SettingType = "String"
                                Exit For
                        End Select
                    Next CountI
                    Select Case SettingType
                        Case "String"                           '20190613
                            Try
                                My.Settings.Item(SettingName) = SettingValue
                            Catch ex As Exception
                                DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                        "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                        "   Source line = 562" & vbNewLine & vbNewLine & _
                                        "設定名 = '" & SettingName & "'" & vbNewLine & _
                                        "変数型 = '" & SettingType & "'" & vbNewLine & _
                                        "設定値 = '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                        "エラーが発生しました。" & vbNewLine & vbNewLine & _
                                        "    設定名 " & SettingName & " が未定義です。" & vbNewLine & vbNewLine & _
                                        "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                                SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                             MsgBoxStyle.OkCancel, DialogTitle) '20190516
                                If DialogAnswer = MsgBoxResult.Cancel Then End
                            End Try
                        Case "Integer"                      '20190613
                            SettingValueTryFlag = False
                            Try
                                ' The parsed number is stored boxed as Integer; if the setting has
                                ' another type, or parsing overflows as with 99999999999, the flag
                                ' sends the raw text through the String retry below.
                                SettingValueTypeInt = Integer.Parse(SettingValue)
                                My.Settings.Item(SettingName) = SettingValueTypeInt
                            Catch ex As Exception
                                SettingValueTryFlag = True
                            End Try
                            If SettingValueTryFlag Then
                                Try
                                    My.Settings.Item(SettingName) = SettingValue
                                Catch ex As Exception
                                    DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                            "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                            "   Source line = 608" & vbNewLine & vbNewLine & _
                                            "設定名 = '" & SettingName & "'" & vbNewLine & _
                                            "変数型 = '" & SettingType & "'" & vbNewLine & _
                                            "設定値 = '" & SettingValueTypeInt.ToString & "' , '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                            "Integer としての設定に失敗しました。" & vbNewLine & vbNewLine & _
                                            "String  としての設定も失敗しました。" & vbNewLine & vbNewLine & _
                                            "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                                    SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                             MsgBoxStyle.OkCancel, DialogTitle) '20190516
                                    ' Reached only when both the Integer and the text assignment
                                    ' failed; Cancel ends the program.
                                    If DialogAnswer = MsgBoxResult.Cancel Then End
                                End Try
                            End If
                        Case "Single"                       '20190613
                            SettingValueTryFlag = False
                            Try
                                ' Same two-step attempt as the Integer case, first as Single, then
                                ' as the raw text.
                                SettingValueTypeSng = Single.Parse(SettingValue)
                                My.Settings.Item(SettingName) = SettingValueTypeSng
                            Catch ex As Exception
                                SettingValueTryFlag = True
                            End Try
                            If SettingValueTryFlag Then
                                Try
                                    My.Settings.Item(SettingName) = SettingValue
                                Catch ex As Exception
                                    DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                            "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                            "   Source line = 654" & vbNewLine & vbNewLine & _
                                            "設定名 = '" & SettingName & "'" & vbNewLine & _
                                            "変数型 = '" & SettingType & "'" & vbNewLine & _
                                            "設定値 = '" & SettingValueTypeSng.ToString & "' , '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                            "Single としての設定に失敗しました。" & vbNewLine & vbNewLine & _
                                            "String  としての設定も失敗しました。" & vbNewLine & vbNewLine & _
                                            "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                                    SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                             MsgBoxStyle.OkCancel, DialogTitle) '20190516
                                    If DialogAnswer = MsgBoxResult.Cancel Then End
                                End Try
                            End If
                        Case Else                           '20190613
                            Try
                                ' Any other tag is assigned as plain text; this branch shows its
                                ' dialog before logging, unlike the others.
                                My.Settings.Item(SettingName) = SettingValue
                            Catch ex As Exception
                                DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                        "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                        "   Source line = 687" & vbNewLine & vbNewLine & _
                                        "設定名 = '" & SettingName & "'" & vbNewLine & _
                                        "変数型 = '" & SettingType & "'" & vbNewLine & _
                                        "設定値 = '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                        "エラーが発生しました。" & vbNewLine & vbNewLine & _
                                        "    原因は不明です。" & vbNewLine & vbNewLine & _
                                        "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                                DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                             MsgBoxStyle.OkCancel, DialogTitle) '20190516
                                SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                                If DialogAnswer = MsgBoxResult.Cancel Then End
                            End Try

                    End Select

                    ' The review reads the value back from My.Settings, so it shows what was
                    ' stored; Yes keeps reviewing, No stops the reviews, Cancel ends the program.
                    If DialogAnswerYesNoFlag Then                                       '20190516
                        Try
                            DialogMessage = RecordCount.ToString & " '" & lineCurrent & "'" & vbNewLine & _
                                                       vbNewLine & _
                                            "設定名  " & SettingName & vbNewLine & _
                                            "変数型  " & SettingType & vbNewLine & _
                                            "設定値  " & My.Settings.Item(SettingName) & vbNewLine & _
                                            vbNewLine & _
                                            "はい            見ながら続ける" & vbNewLine & _
                                            "いいえ         見ないで続ける" & vbNewLine & _
                                            "キャンセル    終了"
                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNoCancel Or _
                                                                 MsgBoxStyle.Question, DialogTitle) '20190406  システムエラー
                        Catch ex As Exception
                            ' Reading back a name that has no setting lands here; it is logged and
                            ' the import continues unless Cancel is chosen.
                            DialogMessage = "  Record count = " & RecordCount.ToString & vbNewLine & _
                                        "     Read data = '" & lineCurrent & "'" & vbNewLine & _
                                        "   Source line = 730" & vbNewLine & vbNewLine & _
                                        "設定名 = '" & SettingName & "'" & vbNewLine & _
                                        "変数型 = '" & SettingType & "'" & vbNewLine & _
                                        "設定値 = '" & SettingValue & "'" & vbNewLine & vbNewLine & _
                                        "エラーが発生しました。" & vbNewLine & vbNewLine & _
                                        "    原因は不明です。" & vbNewLine & vbNewLine & _
                                        "        無視して処理を継続します。" & vbNewLine & vbNewLine & ex.Message
                            SettingErrorLog(ThisMethod, DialogMessage)  '性能テスト対応
                            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Exclamation Or _
                                                     MsgBoxStyle.OkCancel, DialogTitle) '20190516
                            If DialogAnswer = MsgBoxResult.Cancel Then End
                        End Try
                    End If
                    Select Case DialogAnswer
                        Case MsgBoxResult.Cancel
                            End
                        Case MsgBoxResult.No
                            DialogAnswerYesNoFlag = False
                        Case MsgBoxResult.Yes
                    End Select
            End Select

            '-------------------------------------------------------- 表示の更新  
            '-------------------------------------------------------- ボタンカラーをクリア
            SettingCount = SettingCount + 1                             'インポート用COUNT
            ' The button colour alternates every 100 records: Pink at 100, Control at 200, Pink at
            ' 300, and so on, with a repaint at each change.
            If SettingCount Mod 200 = 0 Then                ' 200 ごとに表示クリアーその間は表示
                ButtonInport.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Me.Refresh()
            ElseIf SettingCount Mod 100 = 0 Then            ' 100 ごとに表示クリアーその間は表示
                ButtonInport.BackColor = Color.Pink
                Me.Refresh()
            End If
        Loop
        ' The end marker appears only when some entry was logged in this instance.
        If SettingErrorFlag Then                        '20190530  'アーカイブログ 0.22 に対応
            SettingErrorLog(ThisMethod, "****** End Of ErrorLogt ********************************")  '性能テスト対応
        End If

        '-------------------------------------------------------- ボタンカラーセットして表示
        LabelInportData.Visible = False                         '20190527
        ButtonInport.BackColor = Color.HotPink
        Me.Refresh()

        '-------------------------------------------------------- 設定の反映
        My.Settings.Save()
        fileReader.Close()
        ' The grid is refreshed so it shows the imported values.
        PropertyGrid.Refresh()                                  '20180710

        '-------------------------------------------------------- コンファームメッセージ
        DialogMessage = "インポート が完了しました。" & vbNewLine _
                      & vbNewLine _
                      & "    設定項目数  " & Format(SettingCount, "##,##0")
        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.Information, DialogTitle)  '20190406  システムエラー

        '-------------------------------------------------------- 表示の更新
        '-------------------------------------------------------- ボタンカラーリセット
        ButtonInport.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)   '20190622
        ButtonReturn.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)   '20190622
        ' Imported settings take full effect after a restart, so ReStart is put in restart mode as
        ' after Save.
        ButtonReStart.Text = "ReStart"                          '20190622
        ButtonReStart.BackColor = Color.Yellow                  '20180714

        Me.Refresh()                                            '20190527
        '-------------------------------------------------------- 表示の更新
        System.Windows.Forms.Cursor.Current = Cursors.Default() '20190528

        Timer1.Enabled = True                                   '20180715
        ButtonReStart.Select()                                  '20190527  Event OverKey
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Each tick recomputes all three buttons from the files present, overriding what Load or
        ' Export set.
        ButtonExport.Enabled = IO.File.Exists(SettingPathFileName)  '20190602
        ButtonEdit.Enabled = IO.File.Exists(InportPathFileName)     '20190602
        ButtonInport.Enabled = IO.File.Exists(InportPathFileName)   '20190602
    End Sub
    Private Sub ButtonUserConfigFilePath_Click(sender As Object, e As EventArgs) Handles ButtonUserConfigFilePath.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' The stored user config path is passed with the numbers 3 and 2 to FuncFolderResolution,
        ' and its result is shown in the message box.
        MsgBox(FuncFolderResolution(ThisMethod, UserConfigFilePath, "", 3, 2), MsgBoxStyle.OkOnly, "  User.Config.FilePath")  '20180727
        ButtonReturn.Select()                                    '20190527  Event OverKey
    End Sub
    Private Sub ButtonFolder_Click(sender As Object, e As EventArgs) Handles ButtonFolder.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Explorer's /select, argument opens the containing folder with the user config file
        ' highlighted.
        System.Diagnostics.Process.Start("EXPLORER.EXE", "/select," & UserConfigFilePath)   '20180727
        ButtonReturn.Select()                                   '20190527  Event OverKey
    End Sub
    Private Sub ButtonViewer_Click(sender As Object, e As EventArgs) Handles ButtonViewer.Click
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name

        ' Opens the user config file in Notepad for reading its stored values.
        System.Diagnostics.Process.Start("NotePad.EXE", UserConfigFilePath) '20180727   
        ButtonReturn.Select()                                   '20190527  Event OverKey
    End Sub
    Private Sub SettingErrorLog(ByVal CallModule As String, ByVal ErrorMessage As String) '20180704 ★ガイド作成10
        Dim ThisMethod As String = ThisFormName & "." & Reflection.MethodBase.GetCurrentMethod().Name
        ' The flag and counter are set before any writing, so Import's end marker and the header
        ' check see this entry.
        SettingErrorFlag = True                                         '20180716
        ErrorLogCount = ErrorLogCount + 1                               '20180704

        If ErrorLogFileName = "" Then                                   '20180905
            ' The en-US culture makes the weekday an English abbreviation such as Mon whatever the
            ' system culture is.
            Dim ThisDayStrEn As String = Now.ToString("ddd", System.Globalization.CultureInfo.CreateSpecificCulture("en-US")) '20180905
            ' Underscores stand in for slashes and colons, which Windows file names cannot
            ' contain; the time comes from the first error, so one file holds all entries of this
            ' instance.
            ErrorLogFileName = ProgramTitle & " " & Format(Now, "yyyy_MM_dd") & "  " & ThisDayStrEn & "  " & DateTime.Now.ToString("HH_mm_ss") & " SettingErrorLog.txt"  '20180608
        End If
        ' The writer opens in append mode and is closed after each entry, so an entry is on disk
        ' before callers that end the program right after logging.
        Dim fileWriter As New IO.StreamWriter(ErrorLogPathName & "\" & ErrorLogFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS")) '20180704

        ' The header with the form title, including its DialogTitle prefix, is written only above
        ' the first entry.
        If ErrorLogCount = 1 Then                                       '20180704
            fileWriter.Write(Me.Text & vbNewLine)
            fileWriter.Write(vbNewLine)
        End If
        ' Each entry carries a millisecond timestamp, its number and the message between separator
        ' lines, followed by a blank line.
        fileWriter.Write(Format(Now, "yyyy/MM/dd") & "  " & Format(Now, "HH:mm:ss.fff") & vbNewLine)      '20180710
        fileWriter.Write("----------------------------------------------------------------" & vbNewLine)
        fileWriter.Write("    ErrorCount = " & ErrorLogCount.ToString & vbNewLine)
        fileWriter.Write(ErrorMessage & vbNewLine)
        fileWriter.Write("----------------------------------------------------------------" & vbNewLine)
        fileWriter.Write(vbNewLine)     '20180712
        fileWriter.Close()
    End Sub
End Class
