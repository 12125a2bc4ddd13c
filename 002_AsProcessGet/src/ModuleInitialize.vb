''' <summary>
''' Holds program-wide state that the other modules share: host and user names, program names,
''' paths, help texts, dialog fields and the logging switch. Initialize must run before anything
''' reads these values. It fixes the version text and builds the dialog title, then calls
''' StartParameterAcquisition, which fills the path fields and help texts and may set LogOutFlag.
''' </summary>
Module ModuleInitialize

    Public ComputerName As String = System.Net.Dns.GetHostName()
    Public UserName As String = System.Environment.GetEnvironmentVariable("UserName")

    ''' <summary>
    ''' The process name plus ".exe" is used in dialog titles, while ProgramTitle keeps the bare
    ''' name for file names.
    ''' </summary>
    Public ProgramName As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName & ".exe"
    Public ProgramTitle As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName
    Public ProgramVersion As String = ""
    Public FormGuideMessage As String = ""

    Public ExecutePathFileName As String = ""
    Public ExecutePathName As String = ""
    Public ExecuteFileName As String = ""
    Public ExecuteBaseName As String = ""
    Public ConfigBaseName As String = ""

    Public ResolutionPathName As String = ""

    Public HelpMessage As String
    Public ManualFileName As String
    Public DebugModeFlag As Boolean = False

    Public CommandLineArgumentAll As String = ""

    Public DialogTitle As String = ""
    Public DialogTitlePrefix As String = ""
    Public DialogMessage As String = ""
    Public DialogAnswer As Integer = 0

    Public LogOutFlag As Boolean = False

    Public WindowLimitX As Integer = 0

    Public Sub Initialize(ByVal CallModule As String)
        Dim SubName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ProgramVersion = "Ver 0.00  2016-01-15  Fri  15:08:19" '------------------------------------------------------------------------------------创建
        ' Each assignment replaces the one before it, so only the last string reaches the title
        ' below.
        ProgramVersion = "Ver 0.73  2024-02-08  Thu  08:35:19"
        ProgramVersion = "Ver 0.74  2024-02-08  Thu  09:37:19"
        ProgramVersion = "Ver 0.75  2024-02-08  Thu  15:26:19"
        ProgramVersion = "Ver 0.76  2024-02-08  Thu  16:51:19"
        ProgramVersion = "Ver 0.77  2024-02-08  Thu  19:11:19"
        ProgramVersion = "Ver 0.78  2024-02-24  Sat  13:49:19"
        ProgramVersion = "Ver 0.79  2024-02-24  Sat  23:37:19"
        ' This is built before argument parsing because that routine's message boxes use
        ' DialogTitle; Left keeps the first nine characters of the version.
        DialogTitle = DialogTitlePrefix & ProgramName & "  " & Left(ProgramVersion, 9)

        Call ModuleStartParameterAcquisition.StartParameterAcquisition(SubName)

        ManualFileName = ProgramTitle & "_Manual.pdf"

    End Sub

End Module
