''' <summary>
''' Appends timestamped trace lines to a desktop text file when the shared LogOutFlag is on; the
''' file name is fixed from the program title and the date and time of the first call, and reused
''' for the rest of the run.
''' </summary>
Module ModuleLogOut
    '-------------------------------------------------------------------- 
    '                     LogOut 2017/02/09
    '               処理時のデータをテキストファイルに保存
    ' 共通変数の「ProgramTitle」 + 処理日付＋時間経過が記録される
    '      　　スーパーストリーム形式の日付付で記録
    '       保存されるファイル名は起動時に設定されるので
    '          同じログを消さない限り上書きされると更新日時がなくなります  
    '-------------------------------------------------------------------- 
    Private LogOutPathName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    Private LogOutFileName As String = ""
    Private DayOfWeek As String = Now.ToString("ddd", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
    Public Sub LogOut(ByVal CallModule As String, ByVal LogData As String)
        '----------------------------------------------------------------------
        Dim tFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name    ' 関数名
        If LogOutFlag = True Then
            If LogOutFileName = "" Then
                LogOutFileName = ProgramTitle + " " _
                                 + Format(Now, "yyyy_MM_dd") + "  " + DayOfWeek + "  " + DateTime.Now.ToString("HH_mm_ss") + " LogOut.txt"
            End If

            ' The file is opened in append mode with Shift_JIS encoding for each line and closed
            ' by Using even if Write throws; exceptions are not caught here and reach the caller.
            Using sw As New System.IO.StreamWriter(LogOutPathName + "\" + LogOutFileName, True _
                                                                  , System.Text.Encoding.GetEncoding("Shift_JIS"))
                'LogList()に追加書き込み
                sw.Write(Format(Now, "yyyy/MM/dd") + "  " + DayOfWeek + "  " + DateTime.Now.ToString("HH:mm:ss.fff") + "  " + LogData + vbNewLine)

                'ファイルを閉じる
                sw.Close()
            End Using
        End If

    End Sub

End Module
