' Appends timestamped lines to a text file on the desktop named after the program, but only when
' LogOutFlag is set. The first write of a run deletes any old file, and later writes append to it.
Imports System.IO
Imports System.Text

Module ModuleLogOut
    ''' <summary>
    ''' Stays False until the first enabled write, so the old file is deleted only once per run.
    ''' </summary>
    Dim LogFileDeleteFlag As Boolean = False

    Public Sub LogOut(ByVal CallModule As String, ByVal LogData As String)
        If Not LogOutFlag Then Exit Sub

        Dim LogOutPathName As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim WriteFileName As String = ProgramTitle & "_LogOut.txt"
        If LogFileDeleteFlag = False And System.IO.File.Exists($"{LogOutPathName}\{WriteFileName}") Then
            System.IO.File.Delete($"{LogOutPathName}\{WriteFileName}")
        End If
        LogFileDeleteFlag = True
        Dim LogFileStreamWriter As StreamWriter =
            New StreamWriter($"{LogOutPathName}\{WriteFileName}", True, System.Text.Encoding.GetEncoding("Shift_JIS"))
        LogFileStreamWriter.Write(Format(Now, "yyyy/MM/dd") & "  " _
            & System.DateTime.Now.ToString("HH:mm:ss.fff") & "  " & LogData & vbCrLf)
        LogFileStreamWriter.Close()
    End Sub

End Module
