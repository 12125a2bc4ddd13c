' Declares the user32 ExitWindowsEx call and its flag values; SetLastError lets callers read the
' failure code through Marshal.GetLastWin32Error when it returns False.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

Module System1
    <DllImport("user32.dll", EntryPoint:="ExitWindowsEx", SetLastError:=True)>
    Public Function ExitWindowsEx(uFlags As ExitWindows, dwReason As Integer) As Boolean

    End Function

    'ExitWindowsEx のパラメータ
    Public Enum ExitWindows As Integer
        EWX_LOGOFF = 0
        EWX_SHUTDOWN = 1
        EWX_REBOOT = 2
        EWX_POWEROFF = 8
        EWX_RESTARTAPPS = &H40
        EWX_FORCE = 4
        EWX_FORCEIFHUNG = &H10
    End Enum

End Module
