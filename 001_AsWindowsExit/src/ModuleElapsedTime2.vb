''' <summary>
''' Computes the elapsed time between two timestamp strings of the form yyyy/MM/dd HH:mm:ss and
''' leaves the formatted result in the shared LapDateTime, with the resolved start and stop strings
''' left in the shared StartDateTime and StopDateTime. Either argument may be "Now" in any letter
''' case, in which case the current time is used.
''' </summary>
Module ModuleElapsedTime2
    '----------------------------------------------------------------------------------------------- 
    '                           ElapsedTime2
    '                  ２つの時間の経過時間を算出
    '
    'Call ElapsedTime2("*your function name*", "*Start Date Time*", "*Stop Date Time*", True, True)
    '
    ' (ex.)  Start Date Time = "2018/04/06 06:27:00.000"
    '        Stop Date Time  = "2018/04/06 07:28:35.377"
    '----------------------------------------------------------------------------------------------- 
    Public Sub ElapsedTime2(ByVal CallModule As String, ByVal DateTimeStart As String _
    , ByVal DateTimeStop As String, ByVal Colon As Boolean, ByVal LeadingZeroSuppress As Boolean)
        '-----------------------------------------------------------------------------------------------
        Dim tFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name    ' 関数名

        LogOut(CallModule:=tFuncName, LogData:=tFuncName)

        If UCase(DateTimeStart) = UCase("Now") Then
            StartDateTime = Format(Now, "yyyy/MM/dd HH:mm:ss")
        Else
            StartDateTime = DateTimeStart
        End If

        If UCase(DateTimeStop) = UCase("Now") Then
            StopDateTime = Format(Now, "yyyy/MM/dd HH:mm:ss")
        Else
            StopDateTime = DateTimeStop
        End If

        ' Fields are read at fixed character positions, so the input must follow that layout
        ' exactly, and fractional seconds after position 19 are ignored. Text that does not fit
        ' gives zero fields through Val, and the DateTime constructor then throws.
        Dim SY As Integer
        Dim SM As Integer
        Dim SD As Integer
        Dim SH As Integer
        Dim SN As Integer
        Dim SS As Integer
        Dim EY As Integer
        Dim EM As Integer
        Dim ED As Integer
        Dim EH As Integer
        Dim EN As Integer
        Dim ES As Integer

        '2000/01/02 15:03:04.400"
        SY = Val(Mid(StartDateTime, 1, 4))
        SM = Val(Mid(StartDateTime, 6, 2))
        SD = Val(Mid(StartDateTime, 9, 2))
        SH = Val(Mid(StartDateTime, 12, 2))
        SN = Val(Mid(StartDateTime, 15, 2))
        SS = Val(Mid(StartDateTime, 18, 2))

        EY = Val(Mid(StopDateTime, 1, 4))
        EM = Val(Mid(StopDateTime, 6, 2))
        ED = Val(Mid(StopDateTime, 9, 2))
        EH = Val(Mid(StopDateTime, 12, 2))
        EN = Val(Mid(StopDateTime, 15, 2))
        ES = Val(Mid(StopDateTime, 18, 2))

        '★ 日付を代入 ★
        Dim OldDate As New DateTime(SY, SM, SD, SH, SN, SS)
        Dim NewDate As New DateTime(EY, EM, ED, EH, EN, ES)

        '↓差を算出
        Dim Diff As System.TimeSpan = NewDate - OldDate
        ' For a span under one day TimeSpan.ToString gives hh:mm:ss, 8 characters; longer or
        ' negative spans add a day part or a sign and skip the unit-mark conversion below.
        Dim OutString As String = Diff.ToString()
        '-------------------------------------------------------------------------------------------------

        If Colon = False And Len(OutString) = 8 Then
            ' Replaces the colons at positions 3 and 6 with the marks ﾟ and ' and appends a double
            ' quote, so 01:01:35 becomes 01ﾟ01'35".
            Mid(OutString, 3, 1) = "ﾟ"                 '半角文字
            Mid(OutString, 6, 1) = "'"
            OutString += """"                     '末尾に修飾文とした"を追加
        End If

        If LeadingZeroSuppress = True Then
            Dim LeadingZeroSuppressCnt As Integer = 0
            Dim ZeroChar As String
            ' Blanks leading zeros and separators up to the first other character, stopping before
            ' the last character so one character always remains: 01:01:35 becomes " 1:01:35", and
            ' 00:00:05 becomes seven spaces then 5.
            For LeadingZeroSuppressCnt = 1 To Len(OutString) - 1
                ZeroChar = Mid(OutString, LeadingZeroSuppressCnt, 1)
                Select Case ZeroChar
                    Case "0", ":", "ﾟ", "'"
                        Mid(OutString, LeadingZeroSuppressCnt, 1) = " "
                    Case Else
                        Exit For
                End Select
            Next
        End If

        LapDateTime = OutString

    End Sub

End Module
