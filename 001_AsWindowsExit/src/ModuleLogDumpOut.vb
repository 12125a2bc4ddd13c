''' <summary>
''' Writes a trace log to the desktop when the shared LogDumpOutFlag is on. The first call fixes the
''' file name from the program title, computer, user and start date and time. It also writes a
''' header block with the log and executable folders laid out by FuncFolderResolution. Every call
''' then appends one timestamped line, or an end marker. The first line containing ■ renames the
''' file with a ■ prefix, and PrefixFileName keeps later calls writing to the renamed file.
''' </summary>
Module ModuleLogDumpOut
    '-------------------------------------------------------------------- 
    '                    LogOut 2017/02/24
    '                      LogDumpOut
    '        　    実行処理時のデータをテキストファイルに保存
    '        　  処理の経過を スーパーストリーム形式の日付付で記録
    '            保存されるファイル名は起動時に設定されるので
    '            同じログを消さない限り上書きされると更新日時がなくなります  
    '--------------------------------------------------------------------   
    Private LogDumpOutPathName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    Private LogDumpOutFileName As String = ""
    Private PrefixFileName As String = ""
    Private Const AppendFlag As Boolean = True
    Private Const OverWriteFlag As Boolean = False

    Public Sub LogDumpOut(ByVal CallModule As String, ByVal LogDumpData As String)
        Dim tFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name    ' 関数名

        If LogDumpOutFlag = True Then
            Dim sw As System.IO.StreamWriter '書き込むファイルが既に存在している場合は、追記する

            ' An empty file name marks the first call of the run; the name is kept in the module
            ' field so later calls append to the same file.
            If LogDumpOutPathName = "" Or LogDumpOutFileName = "" Then
                LogDumpOutFileName = ProgramTitle + " " + ComputerName + " " + UserName + " " + Format(Now, "yyyy_MM_dd") + " " _
                                & ModuleInitialize.DayOfWeek + " " + Format(Now, "HH_mm_ss") + ".txt"
                ' 追加書き込みモードでファイルを開く
                Dim sw2 As New System.IO.StreamWriter(LogDumpOutPathName + "\" + LogDumpOutFileName, AppendFlag _
                                                      , System.Text.Encoding.GetEncoding("Shift_JIS"))
                Dim AppPathName As String = System.Windows.Forms.Application.ExecutablePath
                Dim ExePathName As String = ""
                Dim ExeFileName As String = ""
                ' Splits the executable path at its last directory separator into folder and file name.
                ExePathName = Left(AppPathName, InStrRev(AppPathName, IO.Path.DirectorySeparatorChar, , vbBinaryCompare) - 1)
                ' For C:\App\a.exe the last separator is at 7, so the folder is the first 6
                ' characters, C:\App, and the name is the last 12 - 7 = 5, a.exe.
                ExeFileName = Right(AppPathName, Len(AppPathName) - InStrRev(AppPathName, IO.Path.DirectorySeparatorChar, , vbBinaryCompare))

                'LogList()に追加書き込み
                sw2.Write("--------------  ----------------------------------------------------------------" + vbNewLine)
                sw2.Write("   LogPathName  " + FuncFolderResolution(CallModule:=tFuncName, TargetPathName:=LogDumpOutPathName _
                                               , HeadTitle:="", HeadSpace:=18, TabSpace:=2) + vbNewLine)
                sw2.Write("   LogFileName  " + LogDumpOutFileName + vbNewLine)
                sw2.Write("   ExePathName  " + FuncFolderResolution(CallModule:=tFuncName, TargetPathName:=ExePathName _
                                              , HeadTitle:="", HeadSpace:=18, TabSpace:=2) + vbNewLine)
                sw2.Write("   ExeFileName  " + ExeFileName + vbNewLine)
                sw2.Write("ProgramVersion  " + ProgramVersion & vbNewLine)
                sw2.Write("  ComputerName  " + ComputerName + vbNewLine)
                sw2.Write("      UserName  " + UserName + vbNewLine)
                sw2.Write("==============  ============  ================================ Start Of Log ====" + vbNewLine)

                'ファイルを閉じる
                sw2.Close()
            End If
            ' 追加書き込みモードでファイルを開く

            sw = New System.IO.StreamWriter(LogDumpOutPathName + "\" + PrefixFileName + LogDumpOutFileName _
                                            , AppendFlag _
                                            , System.Text.Encoding.GetEncoding("Shift_JIS"))

            'LogList()に追加書き込み
            If LogDumpData = "End Of Log" Then
                ' Only the exact text End Of Log writes the closing marker; any other text becomes
                ' a line with date, day of week and time to the millisecond.
                sw.Write("==============  ============  ================================== End Of Log ====" + vbNewLine)
            Else
                sw.Write(Format(Now, "yyyy/MM/dd") + " " + ModuleInitialize.DayOfWeek + "  " + DateTime.Now.ToString("HH:mm:ss.fff") + "  " + LogDumpData + vbNewLine)
            End If

            'ファイルを閉じる
            sw.Close()

            ' The rename happens once: after it PrefixFileName is ■, so this test fails for later
            ' ■ lines, and the open above targets ■ plus the original name.
            If InStr(LogDumpData, "■") <> 0 And PrefixFileName = "" Then
                PrefixFileName = "■"
                My.Computer.FileSystem.RenameFile(LogDumpOutPathName + "\" + LogDumpOutFileName, PrefixFileName + LogDumpOutFileName)
            End If
        End If

    End Sub

End Module
