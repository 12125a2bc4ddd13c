''' <summary>
''' Reads the command line once at startup, taking the executable's path, file name and base name
''' from the first argument and treating the rest as switches. Switches are matched
''' case-insensitively, except /LogOut and /LogDumpOut, which need exact case. Help shows a message
''' box and ends the process, /F sets the stored form positions to 300, and unknown switches are
''' reported but ignored. Every argument after the first is appended, space-separated, to
''' CommandLineArgumentAll.
''' </summary>
Module ModuleStartParameterAcquisition

    Public Sub StartParameterAcquisition(ByVal CallModule As String)
        Dim ThisMethod As String = Reflection.MethodBase.GetCurrentMethod.Name

        Dim Parameters As String() = Environment.GetCommandLineArgs()

        Dim Index As Integer = 0

        Dim ParameterOne As String

        For Each ParameterOne In Parameters
            If Index = 0 Then
                ExecutePathFileName = ParameterOne
                ' Expects a "\" in the path and a "." in the file name. For example,
                ' C:\Tools\Prog.exe gives the path C:\Tools, the file Prog.exe and the base name
                ' Prog. A name typed at a console may lack either; the program's own path then
                ' stands in for it.
                If InStr(ExecutePathFileName, "\") = 0 Or InStrRev(ExecutePathFileName, ".") < InStrRev(ExecutePathFileName, "\") Then
                    ExecutePathFileName = Application.StartupPath & "\" & IO.Path.GetFileName(Application.ExecutablePath)
                End If
                ' InStrRev gives the 1-based position of the last backslash; subtracting one drops
                ' it, so the path has no trailing backslash.
                ExecutePathName = Left(ExecutePathFileName, InStrRev(ExecutePathFileName, "\") - 1)
                ExecuteFileName = Right(ExecutePathFileName, Len(ExecutePathFileName) - InStrRev(ExecutePathFileName, "\"))
                ' Cuts at the last dot, so a name like a.b.exe gives the base name a.b.
                ExecuteBaseName = Left(ExecuteFileName, InStrRev(ExecuteFileName, ".") - 1)
                ' Built while reading the first argument, so it is ready before any later /H or
                ' unknown switch displays it.
                HelpMessage = ExecuteFileName & " [ /F ] [ /H ]" & vbCrLf & vbCrLf &
                              "Windows の終了処理を行います。" & vbCrLf & vbCrLf &
                              "/F または /FormPositionReset" & vbCrLf & "     フォームの表示位置をリセットします。" & vbCrLf & vbCrLf &
                              "/H または /Help  /?" & vbCrLf & "     簡易説明を表示します。（この画面）"
            Else
                Select Case UCase(ParameterOne)
                    Case "/?", "/H", UCase("/Help")
                        ' The End statement stops the process at once, so later arguments are not
                        ' read and Initialize does not go on.
                        MsgBox(HelpMessage, MsgBoxStyle.Information, DialogTitle)
                        End
                    Case "/F", UCase("/FormPositionReset")
                        My.Settings.Item("FormMain_Left") = 300
                        My.Settings.Item("FormMain_Top") = 300
                        My.Settings.Item("FormSetting_Left") = 300
                        My.Settings.Item("FormSetting_Top") = 300
                    Case UCase("/TestMode")
                        TestModeFlag = True
                    Case Else
                        ' Compared exactly, so /logout falls through to the unknown-switch
                        ' message.
                        If "/LogOut" = ParameterOne Then
                            LogOutFlag = True
                        ElseIf "/LogDumpOut" = ParameterOne Then
                            LogDumpOutFlag = True
                        Else
                            MsgBox("起動パラメータ " & vbCrLf & vbCrLf &
                               "    '" & ParameterOne & "'" & vbCrLf & vbCrLf &
                               "        が判別できません。" & vbCrLf & vbCrLf &
                               "無視して続行します。" & vbCrLf & vbCrLf &
                               HelpMessage,
                               MsgBoxStyle.Information, DialogTitle)
                        End If
                End Select

                ' Runs after the Select for each argument after the first, so unknown switches are
                ' recorded too; e.g. /TestMode /X gives "/TestMode /X ".
                CommandLineArgumentAll = CommandLineArgumentAll & ParameterOne & " "
            End If

            Index = Index + 1
        Next
    End Sub

End Module
