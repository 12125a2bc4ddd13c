''' <summary>
''' This module holds notes only, and Memorandum has an empty body. Its version list matches the
''' ProgramVersion assignments in Initialize. Only the last of those assignments reaches the dialog
''' title, so a new entry belongs both here and at the end of that list.
''' </summary>
Module 更新履歴

    '----------------------------------------------------------------------------------------------------
    ' ver 1.0
    ' ver 2.11 2011/10/02
    ' ver 2.21 2012/01/25   Cb_logon_data_Secondary  追加
    ' ver 2.23 2012/05/19   CommandButtonImageDiff 追加
    ' ver 2.26 2012/06/20   CommandButtonImageDiff 追加
    'ver 2.30 2023/11/23 23:00:00
    'ver 2.31 2024-05-03  Fri  10:10:19
    'ver 2.32 2024-06-02  Sun  21:15:19
    'ver 2.33 2024-06-03  Mon  00:23:19
    'ver 2.34 2024-06-03  Mon  13:20:19
    'ver 2.35 2024-06-03  Mon  23:24:19
    'ver 2.36 2024-06-06  Thu  13:19:19
    'ver 2.37 2024-06-06  Thu  13:56:19 終了処理だけのプログラムに変更 AsWindowsExit
    'ver 2.37a 2024-06-09  Sun  14:06:19
    'ver 2.37b 2024-06-09  Sun  14:10:19
    'ver 2.38 2024-06-09  Sun  22:09:19
    'ver 2.38a 2024-06-09  Sun  23:21:19
    'ver 2.38b 2024-06-11  Tue  22:04:19
    'ver 2.38c 2024-06-24  Mon  18:00:19
    'ver 2.38d 2024-06-24  Mon  19:53:19
    'ver 2.38e 2024-06-24  Mon  22:19:19
    'ver 2.39 2024-06-30  Sun  18:04:19

    '----------------------------------------------------------------------------------------------------
    Public Sub Memorandum()
        'ver 2.30 2023/11/23 23:00:00
        'ver 2.31 2024-05-03  Fri  10:10:19
        'ver 2.32 2024-06-02  Sun  21:15:19
        'ver 2.33 2024-06-03  Mon  00:23:19
        'ver 2.34 2024-06-03  Mon  13:20:19
        'ver 2.35 2024-06-03  Mon  23:24:19
        'ver 2.36 2024-06-06  Thu  13:19:19
        'ver 2.37 2024-06-06  Thu  13:56:19 終了処理だけのプログラムに変更 AsWindowsExit
        'ver 2.37a 2024-06-09  Sun  14:06:19
        'ver 2.37b 2024-06-09  Sun  14:10:19
        'ver 2.38 2024-06-09  Sun  22:09:19
        'ver 2.38a 2024-06-09  Sun  23:21:19
        'ver 2.38b 2024-06-11  Tue  22:04:19
        'ver 2.38c 2024-06-24  Mon  18:00:19
        'ver 2.38d 2024-06-24  Mon  19:53:19
        'ver 2.38e 2024-06-24  Mon  22:19:19
        'ver 2.39 2024-06-30  Sun  18:04:19

    End Sub
End Module
