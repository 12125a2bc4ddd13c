' Lists the running processes in ListView1 with name, ID, executable path, CPU time, working set
' and any read error, and restores the window's saved bounds and options from My.Settings. Load
' restores the settings, then FormMainLoad arms Timer1, whose first tick clicks ButtonUpdate to
' fill the list. The auto-resize checkbox later triggers the same fill. Each fill builds a fresh
' ListViewItemComparer with per-column modes, and header clicks set its Column before sorting.
' Bounds are saved at each resize end and the checkbox state on closing.
Imports System.Reflection.MethodBase

Public Class FormMain

    ''' <summary>
    ''' Set first thing in FormMain_Load and prefixed to method names to build each ModuleName
    ''' string.
    ''' </summary>
    Dim ThisFormName As String = ""
    Private listViewItemSorter As ListViewItemComparer
    ''' <summary>
    ''' Stays False until FormMainLoad ends, so restoring the checkbox from settings does not start
    ''' a refresh.
    ''' </summary>
    Dim FormMainReadyFLag As Boolean = False
    ''' <summary>
    ''' Set once the six columns exist, so later refreshes reuse the headers instead of adding them
    ''' again.
    ''' </summary>
    Dim ListViewHeaderFlag As Boolean = False


    Private Sub ButtonUpdate_Click(sender As Object, e As EventArgs) Handles ButtonUpdate.Click
        Dim ModuleName As String = ThisFormName & "." & GetCurrentMethod().Name
        Cursor.Current = Cursors.WaitCursor
        ButtonUpdate.BackColor = Color.GreenYellow
        ' Disabling the button also stops the checkbox handler's PerformClick from starting a
        ' nested refresh, since PerformClick does nothing on a disabled button.
        ButtonUpdate.Enabled = False
        CheckBoxAutoResizeColumn.Enabled = False


        ListView1.Items.Clear()


        ' 最初にリビューの上部で列の見出しのクリックに対応するイベントハンドラーを登録します。
        ListView1.BeginUpdate()
        ListView1.ListViewItemSorter = Nothing
        ListView1.View = View.Details
        AddHandler ListView1.ColumnClick, AddressOf ListView1_ColumnClick

        ' 詳細表示の列を定義します。
        If ListViewHeaderFlag = False Then
            ListView1.Columns.Add("プロセス名", 100, HorizontalAlignment.Left)
            ListView1.Columns.Add("ＩＤ", 50, HorizontalAlignment.Right)
            ListView1.Columns.Add("ファイル名", 200, HorizontalAlignment.Left)
            ListView1.Columns.Add("合計プロセッサ時間", 100, HorizontalAlignment.Left)
            ListView1.Columns.Add("物理メモリ使用量", 100, HorizontalAlignment.Right)
            ListView1.Columns.Add("備考", 100, HorizontalAlignment.Left)
            ListViewHeaderFlag = True
        End If


        ' このサンプルでは、列クリックのイベントハンドラーが必要です。
        AddHandler ListView1.ColumnClick, AddressOf ListView1_ColumnClick

        ' リスビュー項目を作成する ListViewItemComparer クラスのインスタンスを作成します。
        listViewItemSorter = New ListViewItemComparer()

        ' 列のデータを文字列ではなく整数として比較するように設定されていることを確認します。
        listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() {ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.Integer, ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String}


        ' A new comparer on each refresh starts at column 0, ascending, so an earlier header sort
        ' is not carried over; only column 1 (ID) is parsed as Integer.
        ListView1.ListViewItemSorter = listViewItemSorter

        ' 各行アイテムのフォームデータを定義します。
        Dim aProcessName As String = ""
        Dim aId As String = ""
        Dim aFileName As String = ""
        Dim aTotalProcessorTime As String = ""
        Dim aWorkingSet64 As String = ""
        Dim aInformation As String = ""

        Dim ListViewIndex As Integer = -1


        ' すべてのプロセスインスタンス配列を取得します。
        Dim gAllProcess = System.Diagnostics.Process.GetProcesses()

        ' Counts the rows added, one per process, and bounds the colouring loop below.
        Dim Cnt As Integer = 0
        For Each gOneProcess As System.Diagnostics.Process In gAllProcess

            ' Name and ID are read before MainModule, so when MainModule or a later read throws,
            ' the row keeps them, the unread fields stay empty and the message goes to the last
            ' column.
            Try
                aInformation = ""
                aFileName = ""
                aTotalProcessorTime = ""
                aWorkingSet64 = ""
                aProcessName = gOneProcess.ProcessName
                ' The Integer ID is stored as text; the comparer parses it back for numeric
                ' sorting.
                aId = gOneProcess.Id
                aFileName = gOneProcess.MainModule.FileName
                aTotalProcessorTime = gOneProcess.TotalProcessorTime.ToString
                aWorkingSet64 = gOneProcess.WorkingSet64.ToString("#,0")

                ' Left-pads to 14 characters, e.g. "1,234,567" gets five leading spaces, so the
                ' string comparer orders memory sizes by value while they fit in 14 characters.
                aWorkingSet64 = Microsoft.VisualBasic.Right(Space(14) & aWorkingSet64, 14)
            Catch ex As Exception
                aInformation = ex.Message
            End Try


            ' If building or adding the row throws, a fallback row shows ●Error● for file, time
            ' and memory but keeps name, ID and message.
            Try
                ' リスビューの行フィールドの空を定義
                Dim TempListViewAcollection As String() = {aProcessName, aId, aFileName, aTotalProcessorTime, aWorkingSet64, aInformation}
                ListView1.Items.Add(New ListViewItem(TempListViewAcollection))

            Catch ex As Exception

                Dim TempListViewAcollection As String() = {aProcessName, aId, "●Error●", "●Error●", "●Error●", aInformation}
                ListView1.Items.Add(New ListViewItem(TempListViewAcollection))
            End Try

            Cnt += 1
            ' Each Process object is disposed once its values have been copied into strings.
            gOneProcess.Dispose()
        Next

        If CheckBoxAutoResizeColumn.Checked Then
            For Each col As ColumnHeader In ListView1.Columns
                ' A width of -2 sizes each column to fit both its header and its contents.
                col.Width = -2
            Next
        End If


        ' リスビュー全体フォントを設定
        For ListViewIndex = 0 To Cnt - 1
            ' Indexes 0 to Cnt - 1 match the rows just added, because the list was cleared first.
            ListView1.Items(ListViewIndex).Font = New Font(ListView1.Items(ListViewIndex).Font, FontStyle.Regular)

            ' ListViewSubItem.ToString wraps the text as "ListViewSubItem: {text}", so each case
            ' matches a whole exception message from the sixth column; other rows keep the default
            ' colour.
            Select Case ListView1.Items(ListViewIndex).SubItems(5).ToString
                Case "ListViewSubItem: {アクセスが拒否されました。}"
                    ListView1.Items(ListViewIndex).ForeColor = Color.Red
                Case "ListViewSubItem: {プロセス モジュールを列挙できません。}"
                    ListView1.Items(ListViewIndex).ForeColor = Color.Magenta
                Case "ListViewSubItem: {32 ビット プロセスは、64 ビット プロセスのモジュールにアクセスできません。}"
                    ListView1.Items(ListViewIndex).ForeColor = Color.Blue
                Case Else

            End Select


        Next

        ListView1.ListViewItemSorter = listViewItemSorter

        ' プログラムで項目を追加した後でのリロード表示。
        ListView1.EndUpdate()


        ' Restores the cursor and re-enables the controls disabled at the start.
        Cursor.Current = Cursors.Default
        ButtonUpdate.Enabled = True
        CheckBoxAutoResizeColumn.Enabled = True
        ButtonUpdate.BackColor = Color.Honeydew

    End Sub

    ''' <summary>
    ''' Close FormMain
    ''' </summary>
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub


    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Must be set before any ModuleName is built, since FormMainLoad and the refresh handler
        ' read it.
        ThisFormName = Me.Name
        Dim ModuleName As String = ThisFormName & "." & GetCurrentMethod().Name

        Initialize(ModuleName)
        LogOut(ModuleName, ModuleName)

        Me.Text = DialogTitle
        ' Bounds come from settings keyed by the form name plus "_Left", "_Top" and so on, the
        ' same keys FormMain_ResizeEnd writes.
        Me.Left = My.Settings.Item(Me.Name & "_Left")
        Me.Top = My.Settings.Item(Me.Name & "_Top")
        Me.Width = My.Settings.Item(Me.Name & "_Width")
        Me.Height = My.Settings.Item(Me.Name & "_Height")
        DialogMessage = ""
        For Each ScreenNo As Screen In Screen.AllScreens
            DialogMessage = DialogMessage &
                                    "デバイス名  :  " & ScreenNo.DeviceName &
                                vbCrLf & "        X , Y  :  " & ScreenNo.Bounds.X & " , " & ScreenNo.Bounds.Y &
                                vbCrLf & " 高さ x 幅  :  " & ScreenNo.Bounds.Height & " x " & ScreenNo.Bounds.Width & vbCrLf & vbCrLf
            ' Lowers WindowLimitX to the smallest screen X seen; with a monitor at X = -1920 it
            ' ends at -1920 or lower.
            If ScreenNo.Bounds.X < WindowLimitX Then
                WindowLimitX = ScreenNo.Bounds.X
            End If
        Next
        DialogMessage = DialogMessage & "    x Limit  :  " & WindowLimitX

        ' When the left edge is at or beyond that limit, or the top is at or above 0, the user may
        ' move the form to 300,300; DefaultButton2 makes No the default.
        If Me.Left <= WindowLimitX Or Me.Top <= 0 Then
            DialogMessage = "フォームの表示位置は次のとおりです。" & vbCrLf & vbCrLf &
            "    FoemMain.Left,Top = " & Me.Left & "," & Me.Top & vbCrLf & vbCrLf &
            "     はい(Y)" & vbTab & " 300,300 にします。" & vbCrLf &
             "  いいえ(N)" & vbTab & " このまま続行します。"
            DialogAnswer = MsgBox(DialogMessage, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information, DialogTitle)
            If DialogAnswer = MsgBoxResult.Yes Then
                Me.Left = 300
                Me.Top = 300
            End If

        End If

        ' Only the listed names swap in a resource cursor; any other value keeps the default
        ' cursor.
        Select Case My.Settings.Item("CorsorName")
            Case "Aya"
                Me.Cursor = New Cursor(My.Resources.Aya_60.Handle)
            Case "Riku", "Kiki"
                Me.Cursor = New Cursor(My.Resources.Kiki_60.Handle)
            Case "Mika", "Lala"
                Me.Cursor = New Cursor(My.Resources.Lala_60.Handle)
        End Select


        PictureBoxSizeChange.Enabled = DebugModeFlag


        ' Loading finishes in FormMainLoad, which also arms the first refresh.
        Call FormMainLoad(ModuleName)

    End Sub

    Public Sub FormMainLoad(ByVal CallModule As String)

        Dim ModuleName As String = ThisFormName & "." & GetCurrentMethod().Name


        ' 自動幅調整
        CheckBoxAutoResizeColumn.Checked = My.Settings.Item("AutoResizeColumn")

        ' フォーカス
        ButtonClose.Select()

        ' ロード完了
        FormMainReadyFLag = True


        ' Timer1's first tick turns itself off and clicks ButtonUpdate, so the list is filled
        ' once, after loading completes.
        Timer1.Enabled = True
    End Sub

    Private Sub FormMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing


        ' Restored in FormMainLoad; after saving, End stops the whole application.
        My.Settings.Item("AutoResizeColumn") = CheckBoxAutoResizeColumn.Checked
        ' 終わり処理
        My.Settings.Save()
        End
    End Sub

    '' リスビューの項目をクリックすると、ItemSorter オプションでソート可能です。
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick

        ' 列ヘッダーが既に選択されている場合は、ソート方法を変更します。
        listViewItemSorter.Column = e.Column
        ' ListView コントロールを呼び出し、必要に応じて列を並べ替えます。
        ListView1.Sort()
    End Sub

    ''' <summary>
    ''' After loading, toggling the checkbox refills the list so the column widths follow the new
    ''' setting.
    ''' </summary>
    Private Sub CheckBoxAutoResizeColumn_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAutoResizeColumn.CheckedChanged

        If FormMainReadyFLag = True Then

            ButtonUpdate.PerformClick()

        End If

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling first makes the timer fire only once.
        Timer1.Enabled = False
        ButtonUpdate.PerformClick()
    End Sub

    Private Sub FormMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Only the Normal state is saved, so minimized or maximized bounds never overwrite the
        ' restored size; ResizeEnd also follows a move, which saves the position.
        If Me.WindowState = FormWindowState.Normal Then

            My.Settings.Item(Me.Name & "_Left") = Me.Left
            My.Settings.Item(Me.Name & "_Top") = Me.Top
            My.Settings.Item(Me.Name & "_Width") = Me.Width
            My.Settings.Item(Me.Name & "_Height") = Me.Height

            ' 終わり処理
            My.Settings.Save()

        End If
    End Sub


End Class
