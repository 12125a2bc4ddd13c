''' <summary>
''' Expands %NAME% environment references in a path string, one pair at a time from the left,
''' splicing each expanded value back in and rescanning from the start, so a value that itself holds
''' %NAME% is expanded again. When a reference cannot be expanded or a % has no partner, it turns
''' off auto-update (the setting, the shared flag and the main form's update timer) and writes a
''' detailed entry through LogErrorOut, with the path laid out by FuncFolderResolution. It then asks
''' the user whether to go on. CallCount and ErrorCount persist across calls and appear in that
''' entry. Any answer other than Cancel stops the expansion and returns the string as far as it got;
''' Cancel ends the program.
''' </summary>
Module FunctionEnvironmentCharacterChange
    Private CallCount As Integer = 0
    Private ErrorCount As Integer = 0
    Private ExitDoFlag As Boolean = False
    ''' <summary>
    ''' Set only by a No answer and not reset anywhere in this module, so once the user picks
    ''' hide-and-continue, later failures in this and later calls are still logged but skip the
    ''' dialog.
    ''' </summary>
    Private ErrorsContinueFlag As Boolean = False

    ' 
    '              FuncEnvironmentCharacterChangen 
    '            環境文字列 の変換
    '            （分割変換・再統合、繰り返し変換）
    '
    ' 【使用例】
    '    文字列1 = FuncEnvironmentCharacterChangen(CallModule:="", OriginalPathName:="%NyanTransferPath%",
    '                                               OptionMessage:="NyanTransferPath").Trim()
    '
    Function FuncEnvironmentCharacterChangen(ByVal CallModule As String, ByVal OriginalPathName As String, ByVal OptionMessage As String) As String
        Dim tFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name      ' 関数名
        Dim SearchOriginalPathName As String = OriginalPathName                             ' 検索対象の文字列
        Dim StartSubPosition As Integer = 0                  ' 環境文字列 開始記号の位置
        Dim EndSubPosition As Integer = 0                    ' 環境文字列 終了記号の位置
        Dim ChangeEnvironmentString As String = ""           ' 環境文字列 の変換結果
        Dim WorkOriginalPathName As String = ""              ' スタート前段の文字列
        Dim WorkEndChangePathName As String = ""             ' 環境名終了後～文字列終了までの文字列

        CallCount = CallCount + 1

        ' Empty input returns an empty string without touching the error state; input with no % at
        ' all is returned unchanged.
        If OriginalPathName = "" Then
            FuncEnvironmentCharacterChangen = ""
        Else
            If OriginalPathName.IndexOf("%") < 0 Then
                FuncEnvironmentCharacterChangen = OriginalPathName
                Exit Function
            End If

            ' The loop runs while any % remains in the working string; each pass handles only the
            ' first pair, and the rebuilt string is scanned again from position 0.
            Do Until SearchOriginalPathName.IndexOf("%") < 0
                StartSubPosition = SearchOriginalPathName.IndexOf("%")
                EndSubPosition = SearchOriginalPathName.IndexOf("%", StartSubPosition + 1)

                ' Whole-string case: the string opens with % and its second % is the last
                ' character, e.g. "%TEMP%". The whole string is expanded, and on success Continue
                ' Do rescans the result, so if the value held another %NAME% it is expanded on the
                ' next pass.
                If StartSubPosition = 0 And EndSubPosition = Len(SearchOriginalPathName) - 1 Then
                    Dim EndPathName As String = SearchOriginalPathName
                    ChangeEnvironmentString = System.Environment.ExpandEnvironmentVariables(EndPathName)
                    SearchOriginalPathName = ChangeEnvironmentString

                    ' ExpandEnvironmentVariables leaves an undefined name untouched, so an
                    ' unchanged result means the variable does not exist; an empty result is
                    ' treated the same. The working string has already been replaced by the
                    ' result, so that is what gets returned.
                    If EndPathName = ChangeEnvironmentString Or ChangeEnvironmentString = "" Then
                        ErrorCount = ErrorCount + 1                      'デバック用
                        ' These three steps run before the ErrorsContinueFlag check, so
                        ' auto-update is disabled even when the dialog is suppressed.
                        My.Settings("AutoUpdate") = False                '自己診断中に再度発生と中止
                        AutoUpdateFlag = False                           '例外発生
                        FormMain.TimerUpdate.Enabled = False             'Updateタイマーを停止
                        ' The long form goes to the error log. The fixed tag value tells the three
                        ' failure sites apart, and the path is laid out with HeadSpace 7 here and
                        ' 14 in the dialog text.
                        DialogMessage = vbNewLine & "======================================" & vbNewLine _
                             & "    FunctionName = " & tFuncName & vbNewLine _
                             & "      LineNumber = " & "102" & vbNewLine _
                             & "      CallModule = " & CallModule & vbNewLine _
                             & "OriginalPathName = " & OriginalPathName & vbNewLine _
                             & "   OptionMessage = " & OptionMessage & vbNewLine _
                             & "       CallCount = " & CallCount.ToString() & vbNewLine _
                             & "      ErrorCount = " & ErrorCount.ToString() & vbNewLine _
                             & vbNewLine _
                             & "環境変数の展開に失敗しました。" & vbNewLine _
                             & vbNewLine _
                             & "項目名  " & OptionMessage & vbNewLine _
                             & "設定値  " & FunctionFolderResolution.FuncFolderResolution(tFuncName, SearchOriginalPathName, "", 7, 2) & vbNewLine _
                             & vbNewLine _
                             & "パス（フォルダー）が見つかりません。" & vbNewLine _
                             & "======================================" & vbNewLine
                        ModuleLogErrorOut.LogErrorOut(tFuncName, DialogMessage)
                        DialogMessage = "環境変数の展開に失敗しました。" & vbNewLine _
                             & vbNewLine _
                             & "項目名  " & OptionMessage & vbNewLine _
                             & "設定値  " & FunctionFolderResolution.FuncFolderResolution(tFuncName, SearchOriginalPathName, "", 14, 2) & vbNewLine _
                             & vbNewLine _
                             & "パス（フォルダー）が見つかりません。" & vbNewLine _
                             & vbNewLine _
                             & "継続しますか？" & vbNewLine _
                             & vbNewLine _
                             & "    はい : 表示して継続    いいえ : 非表示で継続    キャンセル : 終了"
                        ' With hide-and-continue already chosen, no dialog is shown and expansion
                        ' stops here, after the failure has been logged.
                        If ErrorsContinueFlag = True Then Exit Do
                        DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, DialogTitle)
                        ' Cancel terminates the whole process with End, No also sets
                        ' ErrorsContinueFlag, and Yes falls through; every answer except Cancel
                        ' leaves the loop and returns the partly expanded string.
                        Select Case DialogAnswer
                            Case MsgBoxResult.Cancel
                                End                               ' End 文ですべてを終了 
                            Case MsgBoxResult.No
                                ErrorsContinueFlag = True
                                Exit Do
                        End Select
                        Exit Do
                    End If

                    Continue Do
                End If

                ' An opening % with no closing % after it, e.g. "C:\50%", cannot be expanded; the
                ' same disable, log and ask sequence runs, with a message about the missing
                ' partner.
                If EndSubPosition = -1 Then
                    ErrorCount = ErrorCount + 1                          'デバック用
                    My.Settings("AutoUpdate") = False                    '自己診断中に再度発生と中止
                    AutoUpdateFlag = False                               '例外発生
                    FormMain.TimerUpdate.Enabled = False                 'Updateタイマーを停止
                    DialogMessage = vbNewLine & "======================================" & vbNewLine _
                             & "    FunctionName = " & tFuncName & vbNewLine _
                             & "      LineNumber = " & "175" & vbNewLine _
                             & "      CallModule = " & CallModule & vbNewLine _
                             & "OriginalPathName = " & OriginalPathName & vbNewLine _
                             & "   OptionMessage = " & OptionMessage & vbNewLine _
                             & "       CallCount = " & CallCount.ToString() & vbNewLine _
                             & "      ErrorCount = " & ErrorCount.ToString() & vbNewLine _
                             & vbNewLine _
                             & "環境変数の展開に失敗しました。" & vbNewLine _
                             & vbNewLine _
                             & "項目名  " & OptionMessage & vbNewLine _
                             & vbNewLine _
                             & "設定値  " & FunctionFolderResolution.FuncFolderResolution(tFuncName, SearchOriginalPathName, "", 7, 2) & vbNewLine _
                             & vbNewLine _
                             & "対になる % が見つかりません。" & vbNewLine _
                             & "======================================" & vbNewLine
                    ModuleLogErrorOut.LogErrorOut(tFuncName, DialogMessage)
                    DialogMessage = "環境変数の展開に失敗しました。" & vbNewLine _
                         & vbNewLine _
                         & "項目名  " & OptionMessage & vbNewLine _
                         & vbNewLine _
                         & "設定値  " & FunctionFolderResolution.FuncFolderResolution(tFuncName, SearchOriginalPathName, "", 14, 2) & vbNewLine _
                         & vbNewLine _
                         & "対になる % が見つかりません。" & vbNewLine _
                         & vbNewLine _
                         & " 継続しますか？" & vbNewLine _
                         & vbNewLine _
                         & "    はい : 表示して継続    いいえ : 非表示で継続    キャンセル : 終了"
                    If ErrorsContinueFlag = True Then Exit Do
                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, DialogTitle)
                    Select Case DialogAnswer
                        Case MsgBoxResult.Cancel
                            End                               ' End 文ですべてを終了 
                        Case MsgBoxResult.No
                            ErrorsContinueFlag = True
                            Exit Do
                    End Select
                    Exit Do
                End If

                ' IndexOf is 0-based and Mid is 1-based, hence StartSubPosition + 1; the length
                ' End - Start + 1 keeps both % signs. For "C:\%USERNAME%\x", Start = 3 and End =
                ' 12, so Mid(s, 4, 10) gives "%USERNAME%".
                Dim StartPathName As String = Mid(SearchOriginalPathName, StartSubPosition + 1, EndSubPosition - StartSubPosition + 1)
                ChangeEnvironmentString = System.Environment.ExpandEnvironmentVariables(StartPathName)

                ' Same failure test as the whole-string case, but the working string has not been
                ' replaced yet, so the returned value still holds the unexpanded reference.
                If StartPathName = ChangeEnvironmentString Or ChangeEnvironmentString = "" Then
                    ErrorCount = ErrorCount + 1                          'デバック用
                    My.Settings("AutoUpdate") = False                    '自己診断中に再度発生と中止
                    AutoUpdateFlag = False                               '例外発生
                    FormMain.TimerUpdate.Enabled = False                 'Updateタイマーを停止
                    DialogMessage = vbNewLine & "======================================" & vbNewLine _
                             & "    FunctionName = " & tFuncName & vbNewLine _
                             & "      LineNumber = " & "228" & vbNewLine _
                             & "      CallModule = " & CallModule & vbNewLine _
                             & "OriginalPathName = " & OriginalPathName & vbNewLine _
                             & "   OptionMessage = " & OptionMessage & vbNewLine _
                             & "       CallCount = " & CallCount.ToString() & vbNewLine _
                             & "      ErrorCount = " & ErrorCount.ToString() & vbNewLine _
                             & vbNewLine _
                             & "環境変数の展開に失敗しました。" & vbNewLine _
                             & vbNewLine _
                             & "項目名  " & OptionMessage & vbNewLine _
                             & "設定値  " & FunctionFolderResolution.FuncFolderResolution(tFuncName, SearchOriginalPathName, "", 7, 2) & vbNewLine _
                             & vbNewLine _
                             & "パス（フォルダー）が見つかりません。" & vbNewLine _
                             & "======================================" & vbNewLine
                    ModuleLogErrorOut.LogErrorOut(tFuncName, DialogMessage)
                    DialogMessage = "環境変数の展開に失敗しました。" & vbNewLine _
                             & vbNewLine _
                             & "項目名  " & OptionMessage & vbNewLine _
                             & "設定値  " & FunctionFolderResolution.FuncFolderResolution(tFuncName, SearchOriginalPathName, "", 14, 2) & vbNewLine _
                             & vbNewLine _
                             & "パス（フォルダー）が見つかりません。" & vbNewLine _
                             & vbNewLine _
                             & "継続しますか？" & vbNewLine _
                             & vbNewLine _
                             & "    はい : 表示して継続    いいえ : 非表示で継続    キャンセル : 終了"
                    If ErrorsContinueFlag = True Then Exit Do
                    DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, DialogTitle)
                    Select Case DialogAnswer
                        Case MsgBoxResult.Cancel
                            End                               ' End 文ですべてを終了 
                        Case MsgBoxResult.No
                            ErrorsContinueFlag = True
                            Exit Do
                    End Select
                    Exit Do
                End If

                ' Splices the expanded value back in place of the %...% span. With "%TEMP%\a", End
                ' = 5 and Len = 8, so Right takes 8 - 5 - 1 = 2 characters, "\a", and the result
                ' is the TEMP value followed by "\a".
                If StartSubPosition = 0 Then
                    If EndSubPosition = Len(SearchOriginalPathName) Then                         ' 文字列 がまるまる環境変数だった場合
                        SearchOriginalPathName = ChangeEnvironmentString
                    Else
                        WorkEndChangePathName = Right(SearchOriginalPathName, Len(SearchOriginalPathName) - EndSubPosition - 1) ' EndSubPosition の右側の文字列
                        SearchOriginalPathName = ChangeEnvironmentString + WorkEndChangePathName
                    End If
                Else
                    If EndSubPosition = Len(SearchOriginalPathName) Then
                        SearchOriginalPathName = Left(SearchOriginalPathName, StartSubPosition) + ChangeEnvironmentString + WorkEndChangePathName
                    Else
                        ' Left takes the Start characters before the opening %. For
                        ' "C:\%USERNAME%\x" (Len 15), Left gives "C:\" and Right takes 15 - 12 - 1
                        ' = 2 characters, "\x", and the expanded value goes between them.
                        WorkOriginalPathName = Left(SearchOriginalPathName, StartSubPosition) ' 開始記号より左側の文字列
                        WorkEndChangePathName = Right(SearchOriginalPathName, Len(SearchOriginalPathName) - EndSubPosition - 1) ' EndSubPosition の右側の文字列
                        SearchOriginalPathName = WorkOriginalPathName + ChangeEnvironmentString + WorkEndChangePathName
                    End If
                End If

            Loop

            ' Returns the fully expanded string, or after a handled failure whatever the loop had
            ' built so far.
            FuncEnvironmentCharacterChangen = SearchOriginalPathName
        End If

    End Function


End Module
