Module FunctionFolderResolution
    ' =====================================================================================================
    '            FuncFolderResolution  階層表示
    '     " __ TargetPathName ___ HeadTitle ___ HeadSpace ___ TabSpace "
    ' -----------------------------------------------------------------------------------------------------
    ' TargetPathName   対象パス        As String          ' [i/ ] (ex.) "C:\\abc\\def.txt"
    ' HeadTitle        前方文字列      As String          ' [i/ ] 先頭に付ける文字列
    ' HeadSpace        左スペース      As Integer         ' [i/ ] 水平方向タイトルを入れる最左列までのスペース
    ' TabSpace         階層数          As Integer         ' [i/ ] 階層ごとに字下げするスペース数
    ' -----------------------------------------------------------------------------------------------------
    '
    ' 【使用例】
    ' StringFolderName = FuncFolderResolution(CallModule:="", HeadTitle:="",TargetPathName := "D:\Works\aaa\bbb.log" _
    '                    , HeadSpace := 5 , TabSpace := 3 )
    ' StringFolderName= D:\
    '                       Works
    '                          aaa
    '                             bbb.log
    ' FilePathName = Replace(StringFolderName ,  " " , "")　空白を削除した文字列
    '
    ' -----------------------------------------------------------------------------------------------------
    '
    Function FuncFolderResolution(ByVal CallModule As String, ByVal TargetPathName As String, ByVal HeadTitle As String _
                                 , ByVal HeadSpace As Integer, ByVal TabSpace As Integer) As String
        ' The first line holds the drive or \\server part with HeadTitle and no indent. Each later
        ' segment gets CounterChange * TabSpace + HeadSpace spaces. Every segment after the first
        ' keeps its leading backslash.
        Dim TargetPathShardName As String
        Dim tFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name   ' 関数名
        Dim CounterChange As Integer = 0

        ' Every call is logged, including the empty-path case.
        LogOut(CallModule:=tFuncName, LogData:=tFuncName & "  " & TargetPathName)

        ' Yes returns "", and No ends the program.
        If TargetPathName = "" Then                                                      ' 引数が無い場合のチェック
            DialogMessage = "FuncFolderResolution が引数無しで呼び出されました。" & vbNewLine _
                   & vbNewLine _
                   & "呼び出し元モジュール名" & vbNewLine _
                   & CallModule & vbNewLine _
                   & vbNewLine _
                   & "無視して継続します。"
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, DialogTitle)
            If DialogAnswer = MsgBoxResult.Yes Then
                FuncFolderResolution = ""
            Else
                End
            End If
            Exit Function
        End If

        ' A bare name with no backslash is returned on one line with no trailing line break.
        If InStr(TargetPathName, "\") = 0 Then                                            ' フォルダー記号がない場合のチェック
            FuncFolderResolution = HeadTitle + TargetPathName
            Exit Function
        End If

        TargetPathShardName = TargetPathName
        ' For a network path, searching from 3 skips the leading "\\", so the head line is
        ' "\\server". A bare "\\server" is laid out as a drive root is, by the next test.
        If Left(TargetPathShardName, 2) = "\\" And InStr(3, TargetPathShardName, "\") <> 0 Then ' ネットワークパスチェック
            FuncFolderResolution = HeadTitle + Left(TargetPathShardName, InStr(3, TargetPathShardName, "\") - 1) _
                               + vbNewLine
            TargetPathShardName = Right(TargetPathShardName, Len(TargetPathShardName) -
                                    InStr(3, TargetPathShardName, "\") + 1)
        ElseIf InStr(4, TargetPathShardName, "\") = 0 Then                               ' 次に \ があるか文字列の最後かをチェック
            ' A drive root or one folder below it becomes the single head line, followed by a line
            ' of spaces only.
            FuncFolderResolution = HeadTitle + TargetPathShardName + vbNewLine
            TargetPathShardName = ""
        Else
            ' Searching from 4 skips "C:\", so the head line is the drive plus the first folder,
            ' e.g. "D:\Works".
            FuncFolderResolution = HeadTitle + Left(TargetPathShardName, InStr(4, TargetPathShardName, "\") - 1) _
                               + vbNewLine
            TargetPathShardName = Right(TargetPathShardName, Len(TargetPathShardName) -
                                  InStr(4, TargetPathShardName, "\") + 1)
        End If

        ' Starting at 2 skips the segment's own leading backslash.
        Do While InStr(2, TargetPathShardName, "\") <> 0                                 ' 文字列内の \ がなくなるまで繰り返す
            CounterChange = CounterChange + 1
            ' 指定されたスペース数の空白のあと階層を表す文字列を加える
            FuncFolderResolution = FuncFolderResolution + Space(CounterChange * TabSpace + HeadSpace) _
                                   + Left(TargetPathShardName, InStr(2, TargetPathShardName, "\") - 1) _
                                   + vbNewLine
            TargetPathShardName = Right(TargetPathShardName, Len(TargetPathShardName) -
                    InStr(2, TargetPathShardName, "\") + 1)
        Loop
        ' Example: "D:\Works\aaa\bbb.log" with HeadSpace 5, TabSpace 3 gives "D:\Works", then
        ' "\aaa" after 8 spaces, then "\bbb.log" after 11. The last line has no line break.
        FuncFolderResolution = FuncFolderResolution + Space((CounterChange + 1) * TabSpace + HeadSpace) _
                           + TargetPathShardName

    End Function

End Module
