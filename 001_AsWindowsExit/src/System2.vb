Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' ExitWindowsEx shuts down, reboots or powers off only when the calling process holds
''' SeShutdownPrivilege enabled. AdjustToken enables it on this process's own token.
''' </summary>
Module System2
    ''' <summary>
    ''' Token access rights asked of OpenProcessToken, combined by Or into &amp;H28: the adjust
    ''' right is what AdjustTokenPrivileges needs on the handle.
    ''' </summary>
    Private Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
    Private Const TOKEN_QUERY As Integer = &H8
    ''' <summary>
    ''' Attribute value that turns the named privilege on when AdjustTokenPrivileges applies
    ''' NewState.
    ''' </summary>
    Private Const SE_PRIVILEGE_ENABLED As Integer = &H2
    ''' <summary>
    ''' Privilege name that LookupPrivilegeValue turns into the LUID placed in NewState.
    ''' </summary>
    Private Const SE_SHUTDOWN_NAME As String = "SeShutdownPrivilege"

    'TOKEN_PRIVILEGES with one LUID_AND_ATTRIBUTES
    <StructLayout(LayoutKind.Sequential, Pack:=4)>
    Private Structure TOKEN_PRIVILEGES
        ''' <summary>
        ''' With Pack:=4 the Long Luid sits at offset 4 and the structure is 16 bytes: a count, one
        ''' LUID as two 32-bit halves, then its attributes, as the native layout has them. Natural
        ''' 8-byte alignment would move Luid to offset 8.
        ''' </summary>
        Public PrivilegeCount As Integer
        Public Luid As Long
        Public Attributes As Integer
    End Structure

    <DllImport("advapi32.dll", SetLastError:=True)>
    Private Function OpenProcessToken(ProcessHandle As IntPtr, DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean

    End Function

    <DllImport("advapi32.dll", EntryPoint:="LookupPrivilegeValueW", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Function LookupPrivilegeValue(lpSystemName As String, lpName As String, ByRef lpLuid As Long) As Boolean

    End Function

    <DllImport("advapi32.dll", SetLastError:=True)>
    Private Function AdjustTokenPrivileges(TokenHandle As IntPtr, DisableAllPrivileges As Boolean, ByRef NewState As TOKEN_PRIVILEGES, BufferLength As Integer, PreviousState As IntPtr, ReturnLength As IntPtr) As Boolean

    End Function

    ''' <summary>
    ''' The steps run in this order because each feeds the next: AdjustTokenPrivileges needs both
    ''' the token handle from OpenProcessToken and the LUID from LookupPrivilegeValue.
    ''' </summary>
    Public Sub AdjustToken()
        Dim TokenHandle As IntPtr = IntPtr.Zero
        Dim NewState As New TOKEN_PRIVILEGES

        OpenProcessToken(Process.GetCurrentProcess().Handle, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, TokenHandle)
        ' Nothing as the system name looks the privilege up on the local machine, and ByRef writes
        ' the LUID straight into NewState.Luid.
        LookupPrivilegeValue(Nothing, SE_SHUTDOWN_NAME, NewState.Luid)
        ' A count of 1 matches the single LUID and attributes pair that the structure holds.
        NewState.PrivilegeCount = 1
        NewState.Attributes = SE_PRIVILEGE_ENABLED
        ' DisableAllPrivileges False makes the call apply NewState rather than clear every
        ' privilege. Length 0 and the two zero pointers ask for no previous state back.
        AdjustTokenPrivileges(TokenHandle, False, NewState, 0, IntPtr.Zero, IntPtr.Zero)
    End Sub

End Module
