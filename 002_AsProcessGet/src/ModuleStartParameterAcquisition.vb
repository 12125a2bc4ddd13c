''' <summary>
''' Reads the command line and turns the first entry into the executable's path, file and base
''' names, then builds the help texts from them. Each later entry is treated as a switch: reset the
''' saved form position, show help and end the program, enable logging, or store a cursor name.
''' Anything else gets a warning and is skipped. It relies on DialogTitle already being set, and it
''' also gathers each later entry into CommandLineArgumentAll.
''' </summary>
Module ModuleStartParameterAcquisition

    Public Sub StartParameterAcquisition(ByVal CallModule As String)
        Dim LoopCount As Integer = 0
        Dim StartArgArray() As String
        ' Entry zero is the program's own path; the rest are the user's arguments.
        StartArgArray = System.Environment.GetCommandLineArgs	'	起動パラメータ取得関数

        For Each StartArguments As String In StartArgArray '	全パラメータ -> StartArguments
            If LoopCount = 0 Then
                '------------------------------------------------------------------------------
                ExecutePathFileName = StartArguments
                ' The path is split at the last backslash: "C:\Tools\App.exe" gives "C:\Tools",
                ' then "App.exe", then "App". A name typed at a console may lack the backslash or
                ' the extension; the program's own path then stands in for it.
                If InStr(ExecutePathFileName, "\") = 0 Or InStrRev(ExecutePathFileName, ".") < InStrRev(ExecutePathFileName, "\") Then
                    ExecutePathFileName = Application.StartupPath & "\" & IO.Path.GetFileName(Application.ExecutablePath)
                End If
                ExecutePathName = Left(ExecutePathFileName, InStrRev(ExecutePathFileName, "\", , CompareMethod.Binary) - 1)
                ExecuteFileName = Right(ExecutePathFileName, Len(ExecutePathFileName) - InStrRev(ExecutePathFileName, "\", , CompareMethod.Binary))
                ' The check above guarantees a dot after the last backslash, so the length passed
                ' to Left is never negative.
                ExecuteBaseName = Left(ExecuteFileName, InStrRev(ExecuteFileName, ".", , CompareMethod.Binary) - 1)
                '------------------------------------------------------------------------------
                HelpMessage = "実行されているプロセスを表示します。" & vbCrLf & vbCrLf &
                    ExecuteFileName & " [ /F ] [ /H ] " & vbCrLf & vbCrLf &
                    "/F    または  /FormPositionReset" & vbCrLf & vbCrLf &
                    "      フォームの表示位置をリセットします。" & vbCrLf & vbCrLf &
                    "/H    または  /Help  /?" & vbCrLf & vbCrLf &
                    "      簡易説明を表示します。（この画面）"

                FormGuideMessage = vbCrLf & " 実行されているプロセスを表示します。" & vbCrLf & vbCrLf &
                                    " ※ 管理者権限で起動してください。" & vbCrLf & vbCrLf & vbCrLf & vbCrLf &
                     " 起動パラメータ" & vbCrLf & vbCrLf &
                     "     " & ExecuteFileName & " [ /F ] [ /S ] [ /H ] " & vbCrLf & vbCrLf &
                     "     /F  または  /FormPositionReset" & vbCrLf & vbCrLf &
                     "         フォームの表示位置をリセットします。" & vbCrLf & vbCrLf &
                     "         フォーム左上が、画面の左から300、上から300の位置に表示されます。" & vbCrLf & vbCrLf &
                     "     /H  または  /Help  /?" & vbCrLf & vbCrLf &
                     "         簡易説明を表示します。"
            Else
                '------------------------------------------------------------------------------
                Select Case UCase(StartArguments)
                    ' UCase makes these switches case-insensitive, so "/f" and
                    ' "/formpositionreset" both match.
                    Case "/F", UCase("/FormPositionReset")
                        My.Settings("FormMain_Left") = 300
                        My.Settings("FormMain_Top") = 300
                    Case "/?", "/H", UCase("/Help")
                        ' Help is shown, then End on the next line stops the whole program, so
                        ' later arguments are never read.
                        MsgBox(HelpMessage, MsgBoxStyle.Information, DialogTitle)
                        End
                    Case Else
                        ' This is compared without UCase, so only the exact spelling "/LogOut"
                        ' enables logging; "/logout" reaches the warning.
                        If "/LogOut" = StartArguments Then
                            LogOutFlag = True
                        ElseIf Left(UCase(StartArguments), 18) = UCase("/Admin_CorsorName=") Then
                            My.Settings("CorsorName") = Right(StartArguments, Len(StartArguments) - 18)
                            My.Settings.Save()
                        Else
                            MsgBox("起動パラメータ " & vbCrLf & vbCrLf &
                                   "    '" & StartArguments & "'" & vbCrLf & vbCrLf &
                                   "        が判別できません。" & vbCrLf & vbCrLf &
                                   "無視して続行します。" & vbCrLf & vbCrLf &
                                   HelpMessage, MsgBoxStyle.Information, DialogTitle)
                        End If
                End Select

                ' Every later entry is added, unknown ones too, each followed by a space: "/F
                ' /LogOut" gives "/F /LogOut ".
                CommandLineArgumentAll = CommandLineArgumentAll & StartArguments & " "
            End If

            LoopCount = LoopCount + 1
        Next

    End Sub

End Module
