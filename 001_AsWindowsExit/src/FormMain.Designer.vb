<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.RadioButtonLogOff = New System.Windows.Forms.RadioButton()
        Me.RadioButtonShutDown = New System.Windows.Forms.RadioButton()
        Me.RadioButtonReBoot = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPowerOff = New System.Windows.Forms.RadioButton()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonSetting = New System.Windows.Forms.Button()
        Me.CheckBoxName0 = New System.Windows.Forms.CheckBox()
        Me.RadioButtonNothing = New System.Windows.Forms.RadioButton()
        Me.CheckBoxName1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxName2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxName3 = New System.Windows.Forms.CheckBox()
        Me.PictureBoxSizeChange = New System.Windows.Forms.PictureBox()
        Me.LabelError0 = New System.Windows.Forms.Label()
        Me.LabelError1 = New System.Windows.Forms.Label()
        Me.LabelError2 = New System.Windows.Forms.Label()
        Me.LabelError3 = New System.Windows.Forms.Label()
        Me.LabelProcessKill = New System.Windows.Forms.Label()
        Me.LabelAction = New System.Windows.Forms.Label()
        Me.LabelBefore = New System.Windows.Forms.Label()
        Me.CheckBoxProcessKill0 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxProcessKill1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxProcessKill2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxProcessKill3 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxProcessKill4 = New System.Windows.Forms.CheckBox()
        Me.LabelRemovable = New System.Windows.Forms.Label()
        Me.TextBoxRemovable = New System.Windows.Forms.TextBox()
        Me.ButtonUpdate = New System.Windows.Forms.Button()
        Me.LabelError4 = New System.Windows.Forms.Label()
        Me.CheckBoxName4 = New System.Windows.Forms.CheckBox()
        Me.LabelError5 = New System.Windows.Forms.Label()
        Me.CheckBoxName5 = New System.Windows.Forms.CheckBox()
        Me.LabelError6 = New System.Windows.Forms.Label()
        Me.CheckBoxName6 = New System.Windows.Forms.CheckBox()
        Me.LabelError7 = New System.Windows.Forms.Label()
        Me.CheckBoxName7 = New System.Windows.Forms.CheckBox()
        Me.LabelH1 = New System.Windows.Forms.Label()
        Me.LabelH2 = New System.Windows.Forms.Label()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.TextBoxTestMode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadioButtonLogOff
        '
        Me.RadioButtonLogOff.AutoSize = True
        Me.RadioButtonLogOff.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonLogOff.Location = New System.Drawing.Point(468, 39)
        Me.RadioButtonLogOff.Name = "RadioButtonLogOff"
        Me.RadioButtonLogOff.Size = New System.Drawing.Size(59, 16)
        Me.RadioButtonLogOff.TabIndex = 1
        Me.RadioButtonLogOff.TabStop = True
        Me.RadioButtonLogOff.Text = "LogOff"
        Me.RadioButtonLogOff.UseVisualStyleBackColor = True
        '
        'RadioButtonShutDown
        '
        Me.RadioButtonShutDown.AutoSize = True
        Me.RadioButtonShutDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonShutDown.Location = New System.Drawing.Point(468, 69)
        Me.RadioButtonShutDown.Name = "RadioButtonShutDown"
        Me.RadioButtonShutDown.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonShutDown.TabIndex = 2
        Me.RadioButtonShutDown.TabStop = True
        Me.RadioButtonShutDown.Text = "ShutDown"
        Me.RadioButtonShutDown.UseVisualStyleBackColor = True
        '
        'RadioButtonReBoot
        '
        Me.RadioButtonReBoot.AutoSize = True
        Me.RadioButtonReBoot.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonReBoot.ForeColor = System.Drawing.Color.Red
        Me.RadioButtonReBoot.Location = New System.Drawing.Point(468, 99)
        Me.RadioButtonReBoot.Name = "RadioButtonReBoot"
        Me.RadioButtonReBoot.Size = New System.Drawing.Size(59, 16)
        Me.RadioButtonReBoot.TabIndex = 3
        Me.RadioButtonReBoot.TabStop = True
        Me.RadioButtonReBoot.Text = "ReBoot"
        Me.RadioButtonReBoot.UseVisualStyleBackColor = True
        '
        'RadioButtonPowerOff
        '
        Me.RadioButtonPowerOff.AutoSize = True
        Me.RadioButtonPowerOff.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonPowerOff.Location = New System.Drawing.Point(468, 129)
        Me.RadioButtonPowerOff.Name = "RadioButtonPowerOff"
        Me.RadioButtonPowerOff.Size = New System.Drawing.Size(71, 16)
        Me.RadioButtonPowerOff.TabIndex = 4
        Me.RadioButtonPowerOff.TabStop = True
        Me.RadioButtonPowerOff.Text = "PowerOff"
        Me.RadioButtonPowerOff.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(572, 90)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(60, 30)
        Me.ButtonOK.TabIndex = 5
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(572, 160)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(60, 30)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonSetting
        '
        Me.ButtonSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSetting.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonSetting.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSetting.Location = New System.Drawing.Point(572, 125)
        Me.ButtonSetting.Name = "ButtonSetting"
        Me.ButtonSetting.Size = New System.Drawing.Size(60, 30)
        Me.ButtonSetting.TabIndex = 6
        Me.ButtonSetting.Text = "Setting"
        Me.ButtonSetting.UseVisualStyleBackColor = True
        '
        'CheckBoxName0
        '
        Me.CheckBoxName0.AutoSize = True
        Me.CheckBoxName0.Location = New System.Drawing.Point(148, 40)
        Me.CheckBoxName0.Name = "CheckBoxName0"
        Me.CheckBoxName0.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName0.TabIndex = 7
        Me.CheckBoxName0.Text = "CheckBoxName0"
        Me.CheckBoxName0.UseVisualStyleBackColor = True
        '
        'RadioButtonNothing
        '
        Me.RadioButtonNothing.AutoSize = True
        Me.RadioButtonNothing.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButtonNothing.Location = New System.Drawing.Point(468, 159)
        Me.RadioButtonNothing.Name = "RadioButtonNothing"
        Me.RadioButtonNothing.Size = New System.Drawing.Size(65, 16)
        Me.RadioButtonNothing.TabIndex = 8
        Me.RadioButtonNothing.TabStop = True
        Me.RadioButtonNothing.Text = "Nothing"
        Me.RadioButtonNothing.UseVisualStyleBackColor = True
        '
        'CheckBoxName1
        '
        Me.CheckBoxName1.AutoSize = True
        Me.CheckBoxName1.Location = New System.Drawing.Point(308, 40)
        Me.CheckBoxName1.Name = "CheckBoxName1"
        Me.CheckBoxName1.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName1.TabIndex = 9
        Me.CheckBoxName1.Text = "CheckBoxName1"
        Me.CheckBoxName1.UseVisualStyleBackColor = True
        '
        'CheckBoxName2
        '
        Me.CheckBoxName2.AutoSize = True
        Me.CheckBoxName2.Location = New System.Drawing.Point(148, 78)
        Me.CheckBoxName2.Name = "CheckBoxName2"
        Me.CheckBoxName2.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName2.TabIndex = 10
        Me.CheckBoxName2.Text = "CheckBoxName2"
        Me.CheckBoxName2.UseVisualStyleBackColor = True
        '
        'CheckBoxName3
        '
        Me.CheckBoxName3.AutoSize = True
        Me.CheckBoxName3.Location = New System.Drawing.Point(308, 78)
        Me.CheckBoxName3.Name = "CheckBoxName3"
        Me.CheckBoxName3.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName3.TabIndex = 11
        Me.CheckBoxName3.Text = "CheckBoxName3"
        Me.CheckBoxName3.UseVisualStyleBackColor = True
        '
        'PictureBoxSizeChange
        '
        Me.PictureBoxSizeChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxSizeChange.Enabled = False
        Me.PictureBoxSizeChange.Image = CType(resources.GetObject("PictureBoxSizeChange.Image"), System.Drawing.Image)
        Me.PictureBoxSizeChange.Location = New System.Drawing.Point(630, 187)
        Me.PictureBoxSizeChange.Name = "PictureBoxSizeChange"
        Me.PictureBoxSizeChange.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxSizeChange.TabIndex = 12
        Me.PictureBoxSizeChange.TabStop = False
        '
        'LabelError0
        '
        Me.LabelError0.AutoSize = True
        Me.LabelError0.ForeColor = System.Drawing.Color.Red
        Me.LabelError0.Location = New System.Drawing.Point(165, 56)
        Me.LabelError0.Name = "LabelError0"
        Me.LabelError0.Size = New System.Drawing.Size(131, 12)
        Me.LabelError0.TabIndex = 13
        Me.LabelError0.Text = "Check path not found."
        '
        'LabelError1
        '
        Me.LabelError1.AutoSize = True
        Me.LabelError1.ForeColor = System.Drawing.Color.Red
        Me.LabelError1.Location = New System.Drawing.Point(325, 56)
        Me.LabelError1.Name = "LabelError1"
        Me.LabelError1.Size = New System.Drawing.Size(119, 12)
        Me.LabelError1.TabIndex = 14
        Me.LabelError1.Text = "Run path not found."
        '
        'LabelError2
        '
        Me.LabelError2.AutoSize = True
        Me.LabelError2.ForeColor = System.Drawing.Color.Red
        Me.LabelError2.Location = New System.Drawing.Point(165, 94)
        Me.LabelError2.Name = "LabelError2"
        Me.LabelError2.Size = New System.Drawing.Size(71, 12)
        Me.LabelError2.TabIndex = 15
        Me.LabelError2.Text = "LabelError2"
        '
        'LabelError3
        '
        Me.LabelError3.AutoSize = True
        Me.LabelError3.ForeColor = System.Drawing.Color.Red
        Me.LabelError3.Location = New System.Drawing.Point(325, 94)
        Me.LabelError3.Name = "LabelError3"
        Me.LabelError3.Size = New System.Drawing.Size(71, 12)
        Me.LabelError3.TabIndex = 16
        Me.LabelError3.Text = "LabelError3"
        '
        'LabelProcessKill
        '
        Me.LabelProcessKill.AutoSize = True
        Me.LabelProcessKill.Location = New System.Drawing.Point(12, 17)
        Me.LabelProcessKill.Name = "LabelProcessKill"
        Me.LabelProcessKill.Size = New System.Drawing.Size(71, 12)
        Me.LabelProcessKill.TabIndex = 17
        Me.LabelProcessKill.Text = "ProcessKill"
        '
        'LabelAction
        '
        Me.LabelAction.AutoSize = True
        Me.LabelAction.Location = New System.Drawing.Point(457, 17)
        Me.LabelAction.Name = "LabelAction"
        Me.LabelAction.Size = New System.Drawing.Size(41, 12)
        Me.LabelAction.TabIndex = 18
        Me.LabelAction.Text = "Action"
        '
        'LabelBefore
        '
        Me.LabelBefore.AutoSize = True
        Me.LabelBefore.Location = New System.Drawing.Point(148, 17)
        Me.LabelBefore.Name = "LabelBefore"
        Me.LabelBefore.Size = New System.Drawing.Size(275, 12)
        Me.LabelBefore.TabIndex = 19
        Me.LabelBefore.Text = "__________________ Before ___________________"
        '
        'CheckBoxProcessKill0
        '
        Me.CheckBoxProcessKill0.AutoSize = True
        Me.CheckBoxProcessKill0.Location = New System.Drawing.Point(23, 40)
        Me.CheckBoxProcessKill0.Name = "CheckBoxProcessKill0"
        Me.CheckBoxProcessKill0.Size = New System.Drawing.Size(108, 16)
        Me.CheckBoxProcessKill0.TabIndex = 20
        Me.CheckBoxProcessKill0.Text = "CbProcessKill0"
        Me.CheckBoxProcessKill0.UseVisualStyleBackColor = True
        '
        'CheckBoxProcessKill1
        '
        Me.CheckBoxProcessKill1.AutoSize = True
        Me.CheckBoxProcessKill1.Location = New System.Drawing.Point(23, 70)
        Me.CheckBoxProcessKill1.Name = "CheckBoxProcessKill1"
        Me.CheckBoxProcessKill1.Size = New System.Drawing.Size(108, 16)
        Me.CheckBoxProcessKill1.TabIndex = 21
        Me.CheckBoxProcessKill1.Text = "CbProcessKill1"
        Me.CheckBoxProcessKill1.UseVisualStyleBackColor = True
        '
        'CheckBoxProcessKill2
        '
        Me.CheckBoxProcessKill2.AutoSize = True
        Me.CheckBoxProcessKill2.Location = New System.Drawing.Point(23, 101)
        Me.CheckBoxProcessKill2.Name = "CheckBoxProcessKill2"
        Me.CheckBoxProcessKill2.Size = New System.Drawing.Size(108, 16)
        Me.CheckBoxProcessKill2.TabIndex = 22
        Me.CheckBoxProcessKill2.Text = "CbProcessKill2"
        Me.CheckBoxProcessKill2.UseVisualStyleBackColor = True
        '
        'CheckBoxProcessKill3
        '
        Me.CheckBoxProcessKill3.AutoSize = True
        Me.CheckBoxProcessKill3.Location = New System.Drawing.Point(23, 131)
        Me.CheckBoxProcessKill3.Name = "CheckBoxProcessKill3"
        Me.CheckBoxProcessKill3.Size = New System.Drawing.Size(108, 16)
        Me.CheckBoxProcessKill3.TabIndex = 23
        Me.CheckBoxProcessKill3.Text = "CbProcessKill3"
        Me.CheckBoxProcessKill3.UseVisualStyleBackColor = True
        '
        'CheckBoxProcessKill4
        '
        Me.CheckBoxProcessKill4.AutoSize = True
        Me.CheckBoxProcessKill4.Location = New System.Drawing.Point(23, 161)
        Me.CheckBoxProcessKill4.Name = "CheckBoxProcessKill4"
        Me.CheckBoxProcessKill4.Size = New System.Drawing.Size(108, 16)
        Me.CheckBoxProcessKill4.TabIndex = 24
        Me.CheckBoxProcessKill4.Text = "CbProcessKill4"
        Me.CheckBoxProcessKill4.UseVisualStyleBackColor = True
        '
        'LabelRemovable
        '
        Me.LabelRemovable.AutoSize = True
        Me.LabelRemovable.Location = New System.Drawing.Point(570, 15)
        Me.LabelRemovable.Name = "LabelRemovable"
        Me.LabelRemovable.Size = New System.Drawing.Size(59, 12)
        Me.LabelRemovable.TabIndex = 25
        Me.LabelRemovable.Text = "Removable"
        '
        'TextBoxRemovable
        '
        Me.TextBoxRemovable.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxRemovable.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxRemovable.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxRemovable.Location = New System.Drawing.Point(572, 30)
        Me.TextBoxRemovable.Name = "TextBoxRemovable"
        Me.TextBoxRemovable.Size = New System.Drawing.Size(60, 19)
        Me.TextBoxRemovable.TabIndex = 26
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUpdate.Location = New System.Drawing.Point(572, 55)
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.Size = New System.Drawing.Size(60, 30)
        Me.ButtonUpdate.TabIndex = 27
        Me.ButtonUpdate.Text = "Update"
        Me.ButtonUpdate.UseVisualStyleBackColor = False
        '
        'LabelError4
        '
        Me.LabelError4.AutoSize = True
        Me.LabelError4.ForeColor = System.Drawing.Color.Red
        Me.LabelError4.Location = New System.Drawing.Point(165, 134)
        Me.LabelError4.Name = "LabelError4"
        Me.LabelError4.Size = New System.Drawing.Size(71, 12)
        Me.LabelError4.TabIndex = 34
        Me.LabelError4.Text = "LabelError4"
        '
        'CheckBoxName4
        '
        Me.CheckBoxName4.AutoSize = True
        Me.CheckBoxName4.Location = New System.Drawing.Point(148, 118)
        Me.CheckBoxName4.Name = "CheckBoxName4"
        Me.CheckBoxName4.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName4.TabIndex = 33
        Me.CheckBoxName4.Text = "CheckBoxName4"
        Me.CheckBoxName4.UseVisualStyleBackColor = True
        '
        'LabelError5
        '
        Me.LabelError5.AutoSize = True
        Me.LabelError5.ForeColor = System.Drawing.Color.Red
        Me.LabelError5.Location = New System.Drawing.Point(325, 134)
        Me.LabelError5.Name = "LabelError5"
        Me.LabelError5.Size = New System.Drawing.Size(71, 12)
        Me.LabelError5.TabIndex = 36
        Me.LabelError5.Text = "LabelError5"
        '
        'CheckBoxName5
        '
        Me.CheckBoxName5.AutoSize = True
        Me.CheckBoxName5.Location = New System.Drawing.Point(308, 118)
        Me.CheckBoxName5.Name = "CheckBoxName5"
        Me.CheckBoxName5.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName5.TabIndex = 35
        Me.CheckBoxName5.Text = "CheckBoxName5"
        Me.CheckBoxName5.UseVisualStyleBackColor = True
        '
        'LabelError6
        '
        Me.LabelError6.AutoSize = True
        Me.LabelError6.ForeColor = System.Drawing.Color.Red
        Me.LabelError6.Location = New System.Drawing.Point(165, 177)
        Me.LabelError6.Name = "LabelError6"
        Me.LabelError6.Size = New System.Drawing.Size(71, 12)
        Me.LabelError6.TabIndex = 38
        Me.LabelError6.Text = "LabelError6"
        '
        'CheckBoxName6
        '
        Me.CheckBoxName6.AutoSize = True
        Me.CheckBoxName6.Location = New System.Drawing.Point(148, 161)
        Me.CheckBoxName6.Name = "CheckBoxName6"
        Me.CheckBoxName6.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName6.TabIndex = 37
        Me.CheckBoxName6.Text = "CheckBoxName6"
        Me.CheckBoxName6.UseVisualStyleBackColor = True
        '
        'LabelError7
        '
        Me.LabelError7.AutoSize = True
        Me.LabelError7.ForeColor = System.Drawing.Color.Red
        Me.LabelError7.Location = New System.Drawing.Point(325, 177)
        Me.LabelError7.Name = "LabelError7"
        Me.LabelError7.Size = New System.Drawing.Size(71, 12)
        Me.LabelError7.TabIndex = 40
        Me.LabelError7.Text = "LabelError7"
        '
        'CheckBoxName7
        '
        Me.CheckBoxName7.AutoSize = True
        Me.CheckBoxName7.Location = New System.Drawing.Point(308, 161)
        Me.CheckBoxName7.Name = "CheckBoxName7"
        Me.CheckBoxName7.Size = New System.Drawing.Size(102, 16)
        Me.CheckBoxName7.TabIndex = 39
        Me.CheckBoxName7.Text = "CheckBoxName7"
        Me.CheckBoxName7.UseVisualStyleBackColor = True
        '
        'LabelH1
        '
        Me.LabelH1.AutoSize = True
        Me.LabelH1.Enabled = False
        Me.LabelH1.Location = New System.Drawing.Point(150, 66)
        Me.LabelH1.Name = "LabelH1"
        Me.LabelH1.Size = New System.Drawing.Size(275, 12)
        Me.LabelH1.TabIndex = 41
        Me.LabelH1.Text = "---------------------------------------------"
        '
        'LabelH2
        '
        Me.LabelH2.AutoSize = True
        Me.LabelH2.Enabled = False
        Me.LabelH2.Location = New System.Drawing.Point(150, 149)
        Me.LabelH2.Name = "LabelH2"
        Me.LabelH2.Size = New System.Drawing.Size(275, 12)
        Me.LabelH2.TabIndex = 42
        Me.LabelH2.Text = "---------------------------------------------"
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 2000
        '
        'TextBoxTestMode
        '
        Me.TextBoxTestMode.BackColor = System.Drawing.Color.Red
        Me.TextBoxTestMode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxTestMode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTestMode.ForeColor = System.Drawing.Color.White
        Me.TextBoxTestMode.Location = New System.Drawing.Point(499, 6)
        Me.TextBoxTestMode.Multiline = True
        Me.TextBoxTestMode.Name = "TextBoxTestMode"
        Me.TextBoxTestMode.Size = New System.Drawing.Size(68, 15)
        Me.TextBoxTestMode.TabIndex = 43
        Me.TextBoxTestMode.Text = "TestMode"
        Me.TextBoxTestMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxTestMode.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(475, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 14)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "agency FENTEVAN"
        '
        'FormMain
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(644, 201)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxTestMode)
        Me.Controls.Add(Me.LabelError7)
        Me.Controls.Add(Me.CheckBoxName7)
        Me.Controls.Add(Me.LabelError6)
        Me.Controls.Add(Me.CheckBoxName6)
        Me.Controls.Add(Me.LabelError5)
        Me.Controls.Add(Me.CheckBoxName5)
        Me.Controls.Add(Me.LabelError4)
        Me.Controls.Add(Me.CheckBoxName4)
        Me.Controls.Add(Me.ButtonUpdate)
        Me.Controls.Add(Me.TextBoxRemovable)
        Me.Controls.Add(Me.LabelRemovable)
        Me.Controls.Add(Me.CheckBoxProcessKill4)
        Me.Controls.Add(Me.CheckBoxProcessKill3)
        Me.Controls.Add(Me.CheckBoxProcessKill2)
        Me.Controls.Add(Me.CheckBoxProcessKill1)
        Me.Controls.Add(Me.CheckBoxProcessKill0)
        Me.Controls.Add(Me.LabelBefore)
        Me.Controls.Add(Me.LabelAction)
        Me.Controls.Add(Me.LabelProcessKill)
        Me.Controls.Add(Me.LabelError3)
        Me.Controls.Add(Me.LabelError2)
        Me.Controls.Add(Me.LabelError1)
        Me.Controls.Add(Me.LabelError0)
        Me.Controls.Add(Me.CheckBoxName3)
        Me.Controls.Add(Me.CheckBoxName2)
        Me.Controls.Add(Me.CheckBoxName1)
        Me.Controls.Add(Me.RadioButtonNothing)
        Me.Controls.Add(Me.CheckBoxName0)
        Me.Controls.Add(Me.ButtonSetting)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.RadioButtonPowerOff)
        Me.Controls.Add(Me.RadioButtonReBoot)
        Me.Controls.Add(Me.RadioButtonShutDown)
        Me.Controls.Add(Me.RadioButtonLogOff)
        Me.Controls.Add(Me.PictureBoxSizeChange)
        Me.Controls.Add(Me.LabelH1)
        Me.Controls.Add(Me.LabelH2)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(660, 240)
        Me.MinimumSize = New System.Drawing.Size(660, 240)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AsWindowsExit  Ver x.xx"
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButtonLogOff As RadioButton
    Friend WithEvents RadioButtonShutDown As RadioButton
    Friend WithEvents RadioButtonReBoot As RadioButton
    Friend WithEvents RadioButtonPowerOff As RadioButton
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonClose As Button
    Friend WithEvents ButtonSetting As Button
    Friend WithEvents CheckBoxName0 As CheckBox
    Friend WithEvents RadioButtonNothing As RadioButton
    Friend WithEvents CheckBoxName1 As CheckBox
    Friend WithEvents CheckBoxName2 As CheckBox
    Friend WithEvents CheckBoxName3 As CheckBox
    Friend WithEvents PictureBoxSizeChange As PictureBox
    Friend WithEvents LabelError0 As Label
    Friend WithEvents LabelError1 As Label
    Friend WithEvents LabelError2 As Label
    Friend WithEvents LabelError3 As Label
    Friend WithEvents LabelProcessKill As Label
    Friend WithEvents LabelAction As Label
    Friend WithEvents LabelBefore As Label
    Friend WithEvents CheckBoxProcessKill0 As CheckBox
    Friend WithEvents CheckBoxProcessKill1 As CheckBox
    Friend WithEvents CheckBoxProcessKill2 As CheckBox
    Friend WithEvents CheckBoxProcessKill3 As CheckBox
    Friend WithEvents CheckBoxProcessKill4 As CheckBox
    Friend WithEvents LabelRemovable As Label
    Friend WithEvents TextBoxRemovable As TextBox
    Friend WithEvents ButtonUpdate As Button
    Friend WithEvents LabelError4 As Label
    Friend WithEvents CheckBoxName4 As CheckBox
    Friend WithEvents LabelError5 As Label
    Friend WithEvents CheckBoxName5 As CheckBox
    Friend WithEvents LabelError6 As Label
    Friend WithEvents CheckBoxName6 As CheckBox
    Friend WithEvents LabelError7 As Label
    Friend WithEvents CheckBoxName7 As CheckBox
    Friend WithEvents LabelH1 As Label
    Friend WithEvents LabelH2 As Label
    Friend WithEvents TimerUpdate As Timer
    Friend WithEvents TextBoxTestMode As TextBox
    Friend WithEvents Label1 As Label
End Class
