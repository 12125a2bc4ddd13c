<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonUpdate = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.CheckBoxAutoResizeColumn = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxSizeChange = New System.Windows.Forms.PictureBox()
        Me.LabelAgencyFentevan = New System.Windows.Forms.Label()
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonUpdate.BackColor = System.Drawing.Color.Honeydew
        Me.ButtonUpdate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonUpdate.Location = New System.Drawing.Point(12, 219)
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.Size = New System.Drawing.Size(60, 30)
        Me.ButtonUpdate.TabIndex = 1
        Me.ButtonUpdate.Text = "Update"
        Me.ButtonUpdate.UseVisualStyleBackColor = False
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(632, 219)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(60, 30)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 12)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(680, 193)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'CheckBoxAutoResizeColumn
        '
        Me.CheckBoxAutoResizeColumn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxAutoResizeColumn.AutoSize = True
        Me.CheckBoxAutoResizeColumn.Location = New System.Drawing.Point(79, 233)
        Me.CheckBoxAutoResizeColumn.Name = "CheckBoxAutoResizeColumn"
        Me.CheckBoxAutoResizeColumn.Size = New System.Drawing.Size(132, 16)
        Me.CheckBoxAutoResizeColumn.TabIndex = 4
        Me.CheckBoxAutoResizeColumn.Text = "Auto resize column"
        Me.CheckBoxAutoResizeColumn.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'PictureBoxSizeChange
        '
        Me.PictureBoxSizeChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxSizeChange.Enabled = False
        Me.PictureBoxSizeChange.Image = CType(resources.GetObject("PictureBoxSizeChange.Image"), System.Drawing.Image)
        Me.PictureBoxSizeChange.Location = New System.Drawing.Point(690, 247)
        Me.PictureBoxSizeChange.Name = "PictureBoxSizeChange"
        Me.PictureBoxSizeChange.Size = New System.Drawing.Size(12, 12)
        Me.PictureBoxSizeChange.TabIndex = 5
        Me.PictureBoxSizeChange.TabStop = False
        '
        'LabelAgencyFentevan
        '
        Me.LabelAgencyFentevan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAgencyFentevan.AutoSize = True
        Me.LabelAgencyFentevan.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAgencyFentevan.Location = New System.Drawing.Point(535, 232)
        Me.LabelAgencyFentevan.Name = "LabelAgencyFentevan"
        Me.LabelAgencyFentevan.Size = New System.Drawing.Size(91, 15)
        Me.LabelAgencyFentevan.TabIndex = 6
        Me.LabelAgencyFentevan.Text = "agency FENTEVAN"
        '
        'FormMain
        '
        Me.AcceptButton = Me.ButtonClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(704, 261)
        Me.Controls.Add(Me.LabelAgencyFentevan)
        Me.Controls.Add(Me.CheckBoxAutoResizeColumn)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonUpdate)
        Me.Controls.Add(Me.PictureBoxSizeChange)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1920, 600)
        Me.MinimumSize = New System.Drawing.Size(720, 300)
        Me.Name = "FormMain"
        Me.Text = "AsProcessGet  Ver x.xx"
        CType(Me.PictureBoxSizeChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonUpdate As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents CheckBoxAutoResizeColumn As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxSizeChange As System.Windows.Forms.PictureBox
    Friend WithEvents LabelAgencyFentevan As System.Windows.Forms.Label

End Class
