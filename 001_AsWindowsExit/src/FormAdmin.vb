' Shows an information form about the running application, restoring its position and size from
' My.Settings under keys built from the form name and saving them again after a move or resize in
' the normal state. On load it caps the maximum size to the primary screen, offers to reset a
' suspicious position, and fills read-only text boxes from shared program values. Buttons return
' to FormSetting, end the program, or open Explorer on the executable. A settings flag lets
' minimizing hide the form instead.
Option Explicit On
Public Class FormAdmin
    ''' <summary>
    ''' Empty until Load sets it, so any ThisSub tag built before Load would start with a bare dot.
    ''' </summary>
    Private ThisFormName As String = ""                                 '// このフォームの名称
    Private Sub FormAdmin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ThisFormName = Me.Name                                          '// このフォームの名称
        ' Caller tag such as "FormAdmin.FormAdmin_Load", passed to FuncFolderResolution below.
        Dim ThisSub As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name  '// このサブルーチンの名前

        Me.Text = DialogTitle + Me.Text                         '// ダイアログボックスのタイトルにアプリケーション名とバージョンを付加します。

        '       -----------------------------------------------------------------------
        '       *       フォームの位置と大きさを設定
        '       -----------------------------------------------------------------------
        Me.Left = My.Settings(Me.Name + "_" + "Left")           '// 初回の実行でデフォルト = LoadDefault = 0
        ' Each key is the form name, an underscore and the property, e.g. "FormAdmin_Top", so
        ' these keys must exist in the settings for the lookup to succeed.
        Me.Top = My.Settings(Me.Name + "_" + "Top")
        Me.Width = My.Settings(Me.Name + "_" + "Width")
        Me.Height = My.Settings(Me.Name + "_" + "Height")
        Me.MaximizeBox = My.Settings(Me.Name + "_" + "MaximizeBox")

        '       -----------------------------------------------------------------------
        '       *       フォームの最大化で全画面表示のとき
        '       *       (MaximizeBox設定とWindowStateの開始位置について)
        '       *       ・ WindowState は、Normal          ：初期設定となります。
        '       *       ・ MaximizeBox は、True           ：初期設定となります。
        '       *       ・ Height,Width は、既定サイズとなります。
        '       *       ・ このフォームはフローティング状態です。
        '       *       How To Set the Maximized Screen Size and Location 
        '       *       For a Decoration Form
        '       -----------------------------------------------------------------------
        If Me.MaximizeBox Then                                      '// 最大化操作許可
            '   -------------------------------------------------------------------------
            '   *   仮想デスクトップを含む全画面のサイズを取得
            '   -------------------------------------------------------------------------
            Dim ScreenSize As New System.Drawing.Bitmap(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width,
            System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
            ' The bitmap only carries the primary screen's bounds as a Size, so maximizing never
            ' grows the form past that screen.
            Me.MaximumSize = ScreenSize.Size
            ' Disposed at once because only its Size was needed.
            ScreenSize.Dispose()
        End If

        ' Or means either coordinate alone triggers the prompt; a stored Top of 0 counts as
        ' abnormal too.
        If Me.Left <= WindowLimitX Or Me.Top <= 0 Then          '// 位置が異常なとき
            DialogMessage = "フォームの表示位置は次のとおりです。" + vbCrLf + vbCrLf +
                "    FoemAdmin.Left,Top = " & Me.Left & "," & Me.Top & vbCrLf + vbCrLf +
                "     はい(Y)" + vbTab + " 300,300 にします。" + vbCrLf +
                "  いいえ(N)" + vbTab + " このまま続行します。"
            ' vbDefaultButton2 makes No the default, so pressing Enter keeps the current position.
            DialogAnswer = MsgBox(DialogMessage, vbYesNo + vbInformation + vbDefaultButton2, DialogTitle)

            If DialogAnswer = vbYes Then
                ' With Yes, a form at Left -10 and Top 0 moves to 300,300; the width and height
                ' stay unchanged.
                Me.Left = 300
                Me.Top = 300
            End If
        End If
        '       -----------------------------------------------------------------------
        '       *       自己参照情報を表示用テキストボックスへ出力
        '       -----------------------------------------------------------------------
        TextBoxProgramTitle.Text = ProgramTitle                                 '//    プログラムアプリケーション名
        TextBoxProgramVersion.Text = ProgramVersion                             '//    プログラムバージョン

        TextBoxExecutePathName.Text = ExecutePathName                           '//    このアプリケーションのパス
        TextBoxExecuteFileName.Text = ExecuteFileName                           '//    このアプリケーションのファイル名
        TextBoxExecuteBaseName.Text = ExecuteBaseName                           '//    このアプリケーションのベース名
        TextBoxResolutionPathName.Text = FuncFolderResolution(ThisSub,          '//    Resolution 名称設定ファイル群のパス
            ExecutePathName, "", 2, 2)
        TextBoxDebugBuild.Text = DebugModeFlag                                  '//    デバック用ビルドかを示すフラグ
        TextBoxCommandLineArgument.Text = CommandLineArgumentAll                '// アプリケーション起動コマンドラインのフルスペック
        ' Focus goes to Return, so Enter goes back to the settings form.
        ButtonReturn.Select()
    End Sub
    Private Sub ButtonReturn_Click(sender As Object, e As EventArgs) Handles ButtonReturn.Click
        Dim ThisSub As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name  '// このサブルーチンの名前
        ' Close does not stop this handler, so the lines below still run and open the settings
        ' form.
        Me.Close()
        ' The caller tag is passed so FormSetting's preparation knows it was reached from this
        ' form.
        FormSetting.FormSettingLoad(ThisSub)                              '// Form Setting ロード前処理
        FormSetting.Show()                                                '// Setting のオープン
    End Sub
    Private Sub ButtonEnd_Click(sender As Object, e As EventArgs) Handles ButtonEnd.Click
        ' End stops the whole process at once, not just this form.
        Me.Close()
        End
    End Sub
    Private Sub FormAdmin_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim ThisSub As String = ThisFormName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name  '// このサブルーチンの名前
        ' Only the normal state is stored, so a maximized size never becomes the restored size.
        ' ResizeEnd also fires after a plain move, which saves the new position.
        If Me.WindowState = FormWindowState.Normal Then
            '   -------------------------------------------------------------------------
            '   *   Form1移動。サイズ変更時で通常表示中のとき位置情報を保存する。
            '   -------------------------------------------------------------------------
            My.Settings(Me.Name + "_" + "Left") = Me.Left
            My.Settings(Me.Name + "_" + "Top") = Me.Top
            My.Settings(Me.Name + "_" + "Width") = Me.Width
            My.Settings(Me.Name + "_" + "Height") = Me.Height
            ' Persists the values so the next Load restores them.
            My.Settings.Save()
        End If
    End Sub
    Private Sub ButtonWindowsExplorer_Click(sender As Object, e As EventArgs) Handles ButtonWindowsExplorer.Click
        ' Explorer's /select switch opens the folder with the executable highlighted; the path and
        ' file name are joined with a backslash.
        System.Diagnostics.Process.Start("EXPLORER.EXE", "/select," + ExecutePathName + "\" + ExecuteFileName)
        ' Focus returns to Return after Explorer starts.
        ButtonReturn.Select()
    End Sub
    '       -----------------------------------------------------------------------
    '       *       エクスプローラなどからアイコン化を確認する。
    '       *       フォームの最小サイズ以下の小イコンへの縮小化制御は以下のとおり
    '       *　・ Form_Load() で定義    ：何もしない。                      (My.Settings.MinimumEqShow)
    '       *　・ フォームのリサイズ    ：5(SW_SHOW)と同様に表示する。      (My.Settings.MinimumEqShow)
    '       *　・ プロセスの最小化      ：1(SW_SHOWNORMAL)と同様に表示する。(My.Settings.MinimumEqShow)
    '       *　・ Form_Resize           ：ウインドウ操作による消滅防止      (My.Settings.MinimumEqHidden)
    '       *
    '       *       VB6での解決例。
    '       *       VB6― フォームの最小ウィンドウ状態を制御する
    '       -----------------------------------------------------------------------
    Private Sub FormAdmin_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Select Case Me.WindowState
            Case FormWindowState.Normal                     '//	通常表示では何もしない。
            Case FormWindowState.Minimized                  '//	ウィンドウの最小化処理	
                If My.Settings.Item("MinimumEqHidden") Then    '//	常に非表示の条件が成立のとき
                    ' The state is set back to Normal before hiding, so the form is hidden rather
                    ' than left minimized. The Resize event this raises falls into the Normal
                    ' case, which does nothing, so there is no loop.
                    Me.WindowState = FormWindowState.Normal    '//	WindowStateを変更の前処理
                    Me.Visible = False                       '//	WindowStateの変更
                End If
            ' A maximized form is left as it is; its size is not saved.
            Case FormWindowState.Maximized                  '//	通常表示では何もしない。
        End Select
    End Sub
End Class
