''' <summary>
''' Appends error reports to a desktop text file on every call, with no on/off flag. The file name,
''' built once from the dialog title prefix, program title, computer, user and start date and time,
''' is kept for the run. The dialog title is written as a header before the first entry. Lines
''' starting with ------ are written as they are; others get a date and millisecond time prefix.
''' </summary>
Module ModuleLogErrorOut
    '-------------------------------------------------------------------- 
    '                     LogErrorOut 2017/05/27
    '               実行処理時のエラー処理の記録を保存
    '      　　スーパーストリーム形式の日付付で記録
    '       保存されるファイル名は起動時に設定されるので
    '          同じログを消さない限り上書きされると更新日時がなくなります  
    '--------------------------------------------------------------------   
    Private DayOfWeek As String = Now.ToString("ddd", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))
    Private LogErrorOutPathName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    Private LogErrorOutFileName As String = ""
    ''' <summary>
    ''' Set when the header is written, so the header goes out once per run.
    ''' </summary>
    Private HeaderOutFlag As Boolean = False

    Public Sub LogErrorOut(ByVal CallModule As String, ByVal LogErrorOutData As String)
        Dim tFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name    ' 関数名

        ' The name is fixed on the first call; its day of week comes from the module field, set
        ' once in en-US abbreviated form when the module is first used.
        If LogErrorOutFileName = "" Then
            LogErrorOutFileName = DialogTitlePrefix + ProgramTitle + " " + tFuncName + " " + ComputerName + " " + UserName + " " _
                                  + Format(Now, "yyyy_MM_dd") + " " + DayOfWeek + " " _
                                  + Format(Now, "HH_mm_ss") + ".txt"
        End If

        Try
            ' 追加書き込みモードでファイルを開く
            Using sw As New System.IO.StreamWriter(LogErrorOutPathName + "\" + LogErrorOutFileName _
                                                      , True _
                                                      , System.Text.Encoding.GetEncoding("Shift_JIS"))

                If HeaderOutFlag = False Then
                    HeaderOutFlag = True
                    sw.Write(DialogTitle + vbNewLine)
                    sw.Write(vbNewLine)
                End If

                'LogList()に追加書き込み
                If Left(LogErrorOutData, 6) = "------" Then
                    sw.Write(LogErrorOutData + vbNewLine)
                Else
                    sw.Write(Format(Now, "yyyy/MM/dd") + "  " + DateTime.Now.ToString("HH:mm:ss.fff") + "  " + LogErrorOutData + vbNewLine)
                End If

                'ファイルを閉じる
                sw.Close()
            End Using
        Catch ex As Exception
            ' A write failure is reported through this same routine once, and then the program
            ' ends; a failure of that report ends it at once.
            DialogMessage = " ■ ModuleName = " & tFuncName & " LineNumber = " & "59" & vbNewLine _
                   & ex.Message
            ' The nested call passes this routine's own name as CallModule, which is what keeps it
            ' from going a second level deeper.
            If CallModule <> tFuncName Then LogErrorOut(CallModule:=tFuncName, LogErrorOutData:=DialogMessage)
            End
        End Try

    End Sub

End Module
