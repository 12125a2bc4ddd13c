''' <summary>
''' Shows a guide window that lets the user open a manual file, a spreadsheet manual, an Explorer
''' view of the executable, or run the executable, all found under ExecutePathName. On load it
''' restores the window bounds from My.Settings and enables each launch button only if its target
''' file exists. ButtonReturn hides this form and hands control to FormSetting, and ButtonEnd ends
''' the program. Bounds are saved back to the same settings keys after a resize in Normal state, and
''' minimizing can hide the window depending on the MinimumEqHidden setting.
''' </summary>
Public Class FormGuide
    Dim ThisFormName As String = ""
    Private Sub FormGuide_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ThisFormName = Me.Name
        Dim ThisMethodName As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        ' フォームのタイトル
        Me.Text = DialogTitle + Me.Text

        ' フォームの表示位置
        Me.Left = My.Settings.Item(Me.Name + "_Left")
        ' Settings keys are the form's Name plus a suffix, the same keys FormGuide_ResizeEnd
        ' writes, so the window reopens where it was last left in Normal state.
        Me.Top = My.Settings.Item(Me.Name + "_Top")
        Me.Width = My.Settings.Item(Me.Name + "_Width")
        Me.Height = My.Settings.Item(Me.Name + "_Height")

        ButtonManual.Enabled = IO.File.Exists(ExecutePathName + "\" + ManualFileName)
        ' When the setting allows maximizing, MaximumSize is capped at the primary screen's size,
        ' read from a bitmap of those bounds that is disposed right after.
        MaximizeBox = My.Settings.Item(Me.Name + "_MaximizeBox")
        If MaximizeBox Then
            Dim buffer As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
            Me.MaximumSize = buffer.Size
            buffer.Dispose()
        End If

        ' A stored position at or left of WindowLimitX, or at or above the top edge, prompts the
        ' user; Yes moves the form to 300,300, and No, the default button, keeps the stored
        ' values.
        If Me.Left <= WindowLimitX Or Me.Top <= 0 Then
            DialogMessage = "フォームの表示位置は次のとおりです。" + vbCrLf + vbCrLf +
            "    FoemGuide.Left,Top = " + CStr(Me.Left) + "," + CStr(Me.Top) + vbCrLf + vbCrLf +
            "     はい(Y)" + vbTab + " 300,300 にします。" + vbCrLf +
            "  いいえ(N)" + vbTab + " このまま続行します。"
            DialogAnswer = MsgBox(DialogMessage, vbYesNo + vbInformation + vbDefaultButton2, DialogTitle)
            If DialogAnswer = vbYes Then
                Me.Left = 300
                Me.Top = 300
            End If
        End If

        ' File existence is checked only here in Load, so buttons keep this state until the form
        ' loads again.
        ButtonManualXls.Enabled = IO.File.Exists(ExecutePathName + "\" + ManualXlsFileName)
        ButtonExplorer.Enabled = IO.File.Exists(ExecutePathName + "\" + ExecuteFileName)
        ButtonExecution.Enabled = IO.File.Exists(ExecutePathName + "\" + ExecuteFileName)

        ' Focus starts on ButtonReturn, and each launch handler puts it back there afterwards.
        ButtonReturn.Select()
    End Sub

    Private Sub ButtonReturn_Click(sender As Object, e As EventArgs) Handles ButtonReturn.Click
        '------------------------------------------------------------------------------------
        '
        '      名称 :     設定と対象を選択します。
        '
        '      処理説明 : クリックされると、FormSetting 画面に遷移します。
        '
        '------------------------------------------------------------------------------------
        Dim ThisMethodName As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        Me.Hide()                           '表示されているFormを非表示にする
        ' FormSetting receives the caller's qualified name, for example
        ' "FormGuide.ButtonReturn_Click", before it is shown.
        FormSetting.FormSettingLoad(ThisMethodName)
        FormSetting.Show()                  '新しいFormを表示する
    End Sub

    ''' <summary>
    ''' End stops the whole process right after Close, whatever other forms are open.
    ''' </summary>
    Private Sub ButtonEnd_Click(sender As Object, e As EventArgs) Handles ButtonEnd.Click
        '----------------------------------------------------------------------
        ' 名称 :     終了します。
        ' 機能説明 : クリックされると、プログラムを終了します。
        '----------------------------------------------------------------------
        Me.Close()
        End
    End Sub

    Private Sub FormGuide_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim ThisMethodName As String = ThisFormName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Only Normal bounds are stored, so maximized or minimized sizes never overwrite the
        ' restorable ones.
        If Me.WindowState = FormWindowState.Normal Then
            ' 通常サイズで確定した
            My.Settings.Item(Me.Name + "_Left") = Me.Left          '表示位置
            My.Settings.Item(Me.Name + "_Top") = Me.Top            '表示位置
            My.Settings.Item(Me.Name + "_Width") = Me.Width        '幅
            My.Settings.Item(Me.Name + "_Height") = Me.Height      '高さ
            My.Settings.Save()
        End If
    End Sub

    Private Sub ButtonManual_Click(sender As Object, e As EventArgs) Handles ButtonManual.Click
        Process.Start(ExecutePathName + "\" + ManualFileName)
        ButtonReturn.Select()
    End Sub

    Private Sub ButtonManualXls_Click(sender As Object, e As EventArgs) Handles ButtonManualXls.Click
        Process.Start(ExecutePathName + "\" + ManualXlsFileName)
        ButtonReturn.Select()
    End Sub

    Private Sub ButtonExplorer_Click(sender As Object, e As EventArgs) Handles ButtonExplorer.Click
        ' The "/select," argument makes Explorer open the folder with the executable highlighted.
        Process.Start("EXPLORER.EXE", "/select," + ExecutePathName + "\" + ExecuteFileName)
        ButtonReturn.Select()
    End Sub

    Private Sub ButtonExecution_Click(sender As Object, e As EventArgs) Handles ButtonExecution.Click
        Process.Start(ExecutePathName + "\" + ExecuteFileName)
        ButtonReturn.Select()
    End Sub


    '----------------------------------------------------------------------
    ' フォームの最小化で非表示にする
    '----------------------------------------------------------------------
    Private Sub FormGuide_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Setting WindowState to Normal before hiding raises Resize again, which falls into the
        ' empty Normal branch, and leaves the form at normal size when it is made visible again.
        Select Case Me.WindowState
            Case FormWindowState.Minimized
                ' 最小化されている
                If CBool(My.Settings.Item("MinimumEqHidden")) Then
                    ' 最小化で非表示にする
                    Me.WindowState = FormWindowState.Normal
                    Me.Visible = False
                End If
            Case FormWindowState.Normal
                ' 元のサイズに戻されている
            Case FormWindowState.Maximized
                ' 最大化されている
            Case Else
                Stop
        End Select
    End Sub

End Class
