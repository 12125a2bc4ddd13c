' Holds program-wide state as public module fields that other modules share, and fills it in at
' startup. When the module is first touched, the field initializers take the host name, the user
' name, the process name and an English weekday. Initialize then sets the title and version and
' builds the dialog title. It next hands off to StartParameterAcquisition, which fills the
' executable path fields and the switch flags, and only then makes the log calls.
Imports Microsoft.Win32

Module ModuleInitialize

    '----------------------------------------------------------------------------------------------------
    '変数

    '   ヘルプメッセージ
    Public HelpMessage As String

    '   コンピューター名
    Public ComputerName As String = Net.Dns.GetHostName()

    '   ユーザー名
    Public UserName As String = Environment.GetEnvironmentVariable("UserName")

    '   プログラム名
    Public ProgramName As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName & ".exe"
    ''' <summary>
    ''' Starts as the process name; Initialize later replaces it with a fixed title.
    ''' </summary>
    Public ProgramTitle As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName
    Public ProgramVersion As String = ""


    '   ダイアログタイトル
    Public DialogTitle As String = ""

    '   ダイアログタイトル接頭
    Public DialogTitlePrefix As String = ""

    '   ダイアログメッセージ
    Public DialogMessage As String = ""

    '   ダイアログ戻り値
    Public DialogAnswer As Integer = 0


    '   実行ファイルのフルパス名
    Public ExecutePathFileName As String = ""

    '   実行ファイルのパス名（末尾の"\"は含まない）
    Public ExecutePathName As String = ""

    '   実行ファイルの名前（パスを含まない）
    Public ExecuteFileName As String = ""

    '   実行ファイルの名前（拡張子を含まない）
    Public ExecuteBaseName As String = ""

    '   構成ファイル名（拡張子を含まない）
    Public ConfigBaseName As String = ""

    '   ResolutionパスName
    Public ResolutionPathName As String = ""

    '   デバッグモードフラグ
    Public DebugModeFlag As Boolean = False

    '   曜日(英語3文字）
    Public DayOfWeek As String = Now.ToString("ddd", System.Globalization.CultureInfo.CreateSpecificCulture("en-US"))

    '   マニュアルファイル名
    Public ManualFileName As String = ProgramTitle & "_Manual.pdf"
    ''' <summary>
    ''' Built from ProgramTitle while the fields are initialized, before Initialize changes it, so
    ''' both manual names use the process name; a process Prog gives Prog_Manual.xls.
    ''' </summary>
    Public ManualXlsFileName As String = ProgramTitle & "_Manual.xls"


    '   コマンドライン引数（全て）
    Public CommandLineArgumentAll As String = ""

    Public TestModeFlag As Boolean = False

    ''' <summary>
    ''' Set only by /LogOut in exactly that case, and LogDumpOutFlag only by /LogDumpOut; the other
    ''' switches are matched case-insensitively.
    ''' </summary>
    Public LogOutFlag As Boolean = False

    Public LogDumpOutFlag As Boolean = False

    Public SubKeyName As String = ""

    '   Window表示位置制限X
    Public WindowLimitX As Integer = 0

    '   電子計算表ソフトエクセルインストール済フラグ
    Public ExcelInstallFlag As Boolean = False

    '   自動更新フラグ
    Public AutoUpdateFlag As Boolean = False


    '----------------------------------------------------------------------------------------------------
    '日時　開始　終了　経過
    Public StartDateTime As String

    Public StopDateTime As String

    Public LapDateTime As String

    Public RegistryKey As RegistryKey

    Public Sub Initialize(ByVal CallModule As String)
        Dim ThisMethod As String = Reflection.MethodBase.GetCurrentMethod.Name

        ProgramTitle = "AsWindowsExit"
        ' Each following assignment overwrites the one before, so only the last value is kept.
        ProgramVersion = "Ver 0.00  2015-11-09  Mon  00:49:19"

        ProgramVersion = "Ver 2.32  2024-06-02  Sun  21:15:19"
        ProgramVersion = "Ver 2.33  2024-06-03  Mon  00:23:19"
        ProgramVersion = "Ver 2.34  2024-06-03  Mon  13:20:19"
        ProgramVersion = "Ver 2.35  2024-06-03  Mon  23:24:19"
        ProgramVersion = "Ver 2.36  2024-06-06  Thu  13:19:19"
        ProgramVersion = "Ver 2.37  2024-06-06  Thu  13:56:19"
        ProgramVersion = "Ver 2.37a 2024-06-09  Sun  14:06:19"
        ProgramVersion = "Ver 2.37b 2024-06-09  Sun  14:10:19"
        ProgramVersion = "Ver 2.38  2024-06-09  Sun  22:09:19"
        ProgramVersion = "Ver 2.38a 2024-06-09  Sun  23:21:19"
        ProgramVersion = "Ver 2.38b 2024-06-11  Tue  22:04:19"
        ProgramVersion = "Ver 2.38c 2024-06-24  Mon  18:00:19"
        ProgramVersion = "Ver 2.38d 2024-06-24  Mon  19:53:19"
        ProgramVersion = "Ver 2.38e 2024-06-24  Mon  22:19:19"

        ProgramVersion = "Ver 2.39  2024-06-30  Sun  18:04:19"

        ' Left keeps the first nine characters, e.g. "Ver 2.39 " with its trailing space, so an
        ' empty prefix and process Prog give "Prog.exe  Ver 2.39 ". It is built before parsing
        ' because the help and unknown-switch message boxes show it.
        DialogTitle = DialogTitlePrefix & ProgramName & "  " & Left(ProgramVersion, 9)

        ' Must come before the log calls: it sets LogOutFlag, LogDumpOutFlag and the executable
        ' path fields, and it ends the process on /H.
        StartParameterAcquisition(ThisMethod)

        LogOut(ThisMethod, ThisMethod)

        LogDumpOut(ThisMethod, "Module  " & ThisMethod)

    End Sub
End Module
