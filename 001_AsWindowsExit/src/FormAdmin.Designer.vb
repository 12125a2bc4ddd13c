<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAdmin
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAdmin))
        Me.ButtonReturn = New System.Windows.Forms.Button()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.TextBoxExecutePathName = New System.Windows.Forms.TextBox()
        Me.TextBoxExecuteFileName = New System.Windows.Forms.TextBox()
        Me.TextBoxExecuteBaseName = New System.Windows.Forms.TextBox()
        Me.TextBoxDebugBuild = New System.Windows.Forms.TextBox()
        Me.LabelExecutePathName = New System.Windows.Forms.Label()
        Me.LabelExecuteFileName = New System.Windows.Forms.Label()
        Me.LabelExecuteBaseName = New System.Windows.Forms.Label()
        Me.LabelDebugBuild = New System.Windows.Forms.Label()
        Me.TextBoxResolutionPathName = New System.Windows.Forms.TextBox()
        Me.LabelResolutionPathName = New System.Windows.Forms.Label()
        Me.LabelCommandLineArgument = New System.Windows.Forms.Label()
        Me.TextBoxCommandLineArgument = New System.Windows.Forms.TextBox()
        Me.ButtonWindowsExplorer = New System.Windows.Forms.Button()
        Me.LabelProgramTitle = New System.Windows.Forms.Label()
        Me.TextBoxProgramTitle = New System.Windows.Forms.TextBox()
        Me.LabelProgramVersion = New System.Windows.Forms.Label()
        Me.TextBoxProgramVersion = New System.Windows.Forms.TextBox()
        Me.PictureBoxSizeChange = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonReturn
        '
        Me.ButtonReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReturn.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonReturn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonReturn.Location = New System.Drawing.Point(728, 151)
        Me.ButtonReturn.Name = "ButtonReturn"
        Me.ButtonReturn.Size = New System.Drawing.Size(60, 30)
        Me.ButtonReturn.TabIndex = 3
        Me.ButtonReturn.Text = "Return"
        Me.ButtonReturn.UseVisualStyleBackColor = False
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEnd.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonEnd.Location = New System.Drawing.Point(728, 115)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(60, 30)
        Me.ButtonEnd.TabIndex = 6
        Me.ButtonEnd.Text = "End"
        Me.ButtonEnd.UseVisualStyleBackColor = True
        '
        'TextBoxExecutePathName
        '
        Me.TextBoxExecutePathName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxExecutePathName.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxExecutePathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxExecutePathName.Location = New System.Drawing.Point(144, 12)
        Me.TextBoxExecutePathName.Name = "TextBoxExecutePathName"
        Me.TextBoxExecutePathName.ReadOnly = True
        Me.TextBoxExecutePathName.Size = New System.Drawing.Size(644, 19)
        Me.TextBoxExecutePathName.TabIndex = 7
        Me.TextBoxExecutePathName.Text = "ExecutePathName"
        '
        'TextBoxExecuteFileName
        '
        Me.TextBoxExecuteFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxExecuteFileName.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxExecuteFileName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxExecuteFileName.Location = New System.Drawing.Point(472, 112)
        Me.TextBoxExecuteFileName.Name = "TextBoxExecuteFileName"
        Me.TextBoxExecuteFileName.ReadOnly = True
        Me.TextBoxExecuteFileName.Size = New System.Drawing.Size(180, 19)
        Me.TextBoxExecuteFileName.TabIndex = 8
        Me.TextBoxExecuteFileName.Text = "ExecuteFileName"
        '
        'TextBoxExecuteBaseName
        '
        Me.TextBoxExecuteBaseName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxExecuteBaseName.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxExecuteBaseName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxExecuteBaseName.Location = New System.Drawing.Point(472, 137)
        Me.TextBoxExecuteBaseName.Name = "TextBoxExecuteBaseName"
        Me.TextBoxExecuteBaseName.ReadOnly = True
        Me.TextBoxExecuteBaseName.Size = New System.Drawing.Size(180, 19)
        Me.TextBoxExecuteBaseName.TabIndex = 9
        Me.TextBoxExecuteBaseName.Text = "ExecuteBaseName"
        '
        'TextBoxDebugBuild
        '
        Me.TextBoxDebugBuild.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDebugBuild.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxDebugBuild.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxDebugBuild.Location = New System.Drawing.Point(472, 162)
        Me.TextBoxDebugBuild.Name = "TextBoxDebugBuild"
        Me.TextBoxDebugBuild.ReadOnly = True
        Me.TextBoxDebugBuild.Size = New System.Drawing.Size(90, 19)
        Me.TextBoxDebugBuild.TabIndex = 11
        Me.TextBoxDebugBuild.Text = "DebugBuildFlag"
        '
        'LabelExecutePathName
        '
        Me.LabelExecutePathName.AutoSize = True
        Me.LabelExecutePathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelExecutePathName.Location = New System.Drawing.Point(31, 15)
        Me.LabelExecutePathName.Name = "LabelExecutePathName"
        Me.LabelExecutePathName.Size = New System.Drawing.Size(107, 12)
        Me.LabelExecutePathName.TabIndex = 12
        Me.LabelExecutePathName.Text = "Execute path name"
        Me.LabelExecutePathName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelExecuteFileName
        '
        Me.LabelExecuteFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelExecuteFileName.AutoSize = True
        Me.LabelExecuteFileName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelExecuteFileName.Location = New System.Drawing.Point(359, 115)
        Me.LabelExecuteFileName.Name = "LabelExecuteFileName"
        Me.LabelExecuteFileName.Size = New System.Drawing.Size(107, 12)
        Me.LabelExecuteFileName.TabIndex = 13
        Me.LabelExecuteFileName.Text = "Execute file name"
        Me.LabelExecuteFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelExecuteBaseName
        '
        Me.LabelExecuteBaseName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelExecuteBaseName.AutoSize = True
        Me.LabelExecuteBaseName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelExecuteBaseName.Location = New System.Drawing.Point(359, 140)
        Me.LabelExecuteBaseName.Name = "LabelExecuteBaseName"
        Me.LabelExecuteBaseName.Size = New System.Drawing.Size(107, 12)
        Me.LabelExecuteBaseName.TabIndex = 14
        Me.LabelExecuteBaseName.Text = "Execute base name"
        Me.LabelExecuteBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDebugBuild
        '
        Me.LabelDebugBuild.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDebugBuild.AutoSize = True
        Me.LabelDebugBuild.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDebugBuild.Location = New System.Drawing.Point(395, 165)
        Me.LabelDebugBuild.Name = "LabelDebugBuild"
        Me.LabelDebugBuild.Size = New System.Drawing.Size(71, 12)
        Me.LabelDebugBuild.TabIndex = 16
        Me.LabelDebugBuild.Text = "Debug build"
        Me.LabelDebugBuild.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxResolutionPathName
        '
        Me.TextBoxResolutionPathName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxResolutionPathName.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxResolutionPathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxResolutionPathName.Location = New System.Drawing.Point(144, 37)
        Me.TextBoxResolutionPathName.Multiline = True
        Me.TextBoxResolutionPathName.Name = "TextBoxResolutionPathName"
        Me.TextBoxResolutionPathName.ReadOnly = True
        Me.TextBoxResolutionPathName.Size = New System.Drawing.Size(180, 143)
        Me.TextBoxResolutionPathName.TabIndex = 10
        Me.TextBoxResolutionPathName.Text = "ResolutionPathName"
        '
        'LabelResolutionPathName
        '
        Me.LabelResolutionPathName.AutoSize = True
        Me.LabelResolutionPathName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelResolutionPathName.Location = New System.Drawing.Point(13, 40)
        Me.LabelResolutionPathName.Name = "LabelResolutionPathName"
        Me.LabelResolutionPathName.Size = New System.Drawing.Size(125, 12)
        Me.LabelResolutionPathName.TabIndex = 15
        Me.LabelResolutionPathName.Text = "Resolution path name"
        Me.LabelResolutionPathName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCommandLineArgument
        '
        Me.LabelCommandLineArgument.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCommandLineArgument.AutoSize = True
        Me.LabelCommandLineArgument.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCommandLineArgument.Location = New System.Drawing.Point(335, 90)
        Me.LabelCommandLineArgument.Name = "LabelCommandLineArgument"
        Me.LabelCommandLineArgument.Size = New System.Drawing.Size(131, 12)
        Me.LabelCommandLineArgument.TabIndex = 17
        Me.LabelCommandLineArgument.Text = "Command line argument"
        '
        'TextBoxCommandLineArgument
        '
        Me.TextBoxCommandLineArgument.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxCommandLineArgument.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxCommandLineArgument.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxCommandLineArgument.Location = New System.Drawing.Point(472, 87)
        Me.TextBoxCommandLineArgument.Name = "TextBoxCommandLineArgument"
        Me.TextBoxCommandLineArgument.ReadOnly = True
        Me.TextBoxCommandLineArgument.Size = New System.Drawing.Size(248, 19)
        Me.TextBoxCommandLineArgument.TabIndex = 18
        Me.TextBoxCommandLineArgument.Text = "CommandLineArgument"
        '
        'ButtonWindowsExplorer
        '
        Me.ButtonWindowsExplorer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonWindowsExplorer.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonWindowsExplorer.Location = New System.Drawing.Point(728, 37)
        Me.ButtonWindowsExplorer.Name = "ButtonWindowsExplorer"
        Me.ButtonWindowsExplorer.Size = New System.Drawing.Size(60, 32)
        Me.ButtonWindowsExplorer.TabIndex = 19
        Me.ButtonWindowsExplorer.Text = "Windows Explorer"
        Me.ButtonWindowsExplorer.UseVisualStyleBackColor = True
        '
        'LabelProgramTitle
        '
        Me.LabelProgramTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelProgramTitle.AutoSize = True
        Me.LabelProgramTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelProgramTitle.Location = New System.Drawing.Point(383, 40)
        Me.LabelProgramTitle.Name = "LabelProgramTitle"
        Me.LabelProgramTitle.Size = New System.Drawing.Size(83, 12)
        Me.LabelProgramTitle.TabIndex = 21
        Me.LabelProgramTitle.Text = "Program title"
        Me.LabelProgramTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxProgramTitle
        '
        Me.TextBoxProgramTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxProgramTitle.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxProgramTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxProgramTitle.Location = New System.Drawing.Point(472, 37)
        Me.TextBoxProgramTitle.Name = "TextBoxProgramTitle"
        Me.TextBoxProgramTitle.ReadOnly = True
        Me.TextBoxProgramTitle.Size = New System.Drawing.Size(248, 19)
        Me.TextBoxProgramTitle.TabIndex = 20
        Me.TextBoxProgramTitle.Text = "ProgramTitle"
        '
        'LabelProgramVersion
        '
        Me.LabelProgramVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelProgramVersion.AutoSize = True
        Me.LabelProgramVersion.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelProgramVersion.Location = New System.Drawing.Point(371, 65)
        Me.LabelProgramVersion.Name = "LabelProgramVersion"
        Me.LabelProgramVersion.Size = New System.Drawing.Size(95, 12)
        Me.LabelProgramVersion.TabIndex = 23
        Me.LabelProgramVersion.Text = "Program version"
        Me.LabelProgramVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxProgramVersion
        '
        Me.TextBoxProgramVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxProgramVersion.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxProgramVersion.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxProgramVersion.Location = New System.Drawing.Point(472, 62)
        Me.TextBoxProgramVersion.Name = "TextBoxProgramVersion"
        Me.TextBoxProgramVersion.ReadOnly = True
        Me.TextBoxProgramVersion.Size = New System.Drawing.Size(248, 19)
        Me.TextBoxProgramVersion.TabIndex = 22
        Me.TextBoxProgramVersion.Text = "ProgramVersion"
        '
        'PictureBoxSizeChange
        '
        Me.PictureBoxSizeChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxSizeChange.Image = CType(resources.GetObject("PictureBoxSizeChange.Image"), System.Drawing.Image)
        Me.PictureBoxSizeChange.Location = New System.Drawing.Point(786, 179)
        Me.PictureBoxSizeChange.Name = "PictureBoxSizeChange"
        Me.PictureBoxSizeChange.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxSizeChange.TabIndex = 34
        Me.PictureBoxSizeChange.TabStop = False
        '
        'FormAdmin
        '
        Me.AcceptButton = Me.ButtonReturn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonReturn
        Me.ClientSize = New System.Drawing.Size(800, 193)
        Me.Controls.Add(Me.LabelProgramVersion)
        Me.Controls.Add(Me.TextBoxProgramVersion)
        Me.Controls.Add(Me.LabelProgramTitle)
        Me.Controls.Add(Me.TextBoxProgramTitle)
        Me.Controls.Add(Me.ButtonWindowsExplorer)
        Me.Controls.Add(Me.TextBoxCommandLineArgument)
        Me.Controls.Add(Me.LabelCommandLineArgument)
        Me.Controls.Add(Me.LabelDebugBuild)
        Me.Controls.Add(Me.LabelResolutionPathName)
        Me.Controls.Add(Me.LabelExecuteBaseName)
        Me.Controls.Add(Me.LabelExecuteFileName)
        Me.Controls.Add(Me.LabelExecutePathName)
        Me.Controls.Add(Me.TextBoxDebugBuild)
        Me.Controls.Add(Me.TextBoxResolutionPathName)
        Me.Controls.Add(Me.TextBoxExecuteBaseName)
        Me.Controls.Add(Me.TextBoxExecuteFileName)
        Me.Controls.Add(Me.TextBoxExecutePathName)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.ButtonReturn)
        Me.Controls.Add(Me.PictureBoxSizeChange)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 400)
        Me.MinimumSize = New System.Drawing.Size(816, 232)
        Me.Name = "FormAdmin"
        Me.Text = "[ Admin 0.14 ]"
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonReturn As System.Windows.Forms.Button
    Friend WithEvents ButtonEnd As System.Windows.Forms.Button
    Friend WithEvents TextBoxExecutePathName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxExecuteFileName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxExecuteBaseName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDebugBuild As System.Windows.Forms.TextBox
    Friend WithEvents LabelExecutePathName As System.Windows.Forms.Label
    Friend WithEvents LabelExecuteFileName As System.Windows.Forms.Label
    Friend WithEvents LabelExecuteBaseName As System.Windows.Forms.Label
    Friend WithEvents LabelDebugBuild As System.Windows.Forms.Label
    Friend WithEvents TextBoxResolutionPathName As System.Windows.Forms.TextBox
    Friend WithEvents LabelResolutionPathName As System.Windows.Forms.Label
    Friend WithEvents LabelCommandLineArgument As System.Windows.Forms.Label
    Friend WithEvents TextBoxCommandLineArgument As System.Windows.Forms.TextBox
    Friend WithEvents ButtonWindowsExplorer As System.Windows.Forms.Button
    Friend WithEvents LabelProgramTitle As System.Windows.Forms.Label
    Friend WithEvents TextBoxProgramTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelProgramVersion As System.Windows.Forms.Label
    Friend WithEvents TextBoxProgramVersion As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxSizeChange As System.Windows.Forms.PictureBox
End Class
