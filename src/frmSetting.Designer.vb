<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Me.GroupBoxFolderSetting = New System.Windows.Forms.GroupBox()
        Me.ButtonSelectWorkPath = New System.Windows.Forms.Button()
        Me.TextBoxWorkPath = New System.Windows.Forms.TextBox()
        Me.LabelWorkPath = New System.Windows.Forms.Label()
        Me.ButtonSelectCCCCPath = New System.Windows.Forms.Button()
        Me.TextBoxCCCCPath = New System.Windows.Forms.TextBox()
        Me.LabelCCCCPath = New System.Windows.Forms.Label()
        Me.GroupBoxOptionSetting = New System.Windows.Forms.GroupBox()
        Me.ComboBoxSelectProgramLanguage = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.OpenFileDialogCCCCPath = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialogWorkPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBoxShowResultSetting = New System.Windows.Forms.GroupBox()
        Me.ComboBoxSettingShowResult = New System.Windows.Forms.ComboBox()
        Me.LabelShowResultSetting = New System.Windows.Forms.Label()
        Me.GroupBoxFolderSetting.SuspendLayout()
        Me.GroupBoxOptionSetting.SuspendLayout()
        Me.GroupBoxShowResultSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxFolderSetting
        '
        Me.GroupBoxFolderSetting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxFolderSetting.Controls.Add(Me.ButtonSelectWorkPath)
        Me.GroupBoxFolderSetting.Controls.Add(Me.TextBoxWorkPath)
        Me.GroupBoxFolderSetting.Controls.Add(Me.LabelWorkPath)
        Me.GroupBoxFolderSetting.Controls.Add(Me.ButtonSelectCCCCPath)
        Me.GroupBoxFolderSetting.Controls.Add(Me.TextBoxCCCCPath)
        Me.GroupBoxFolderSetting.Controls.Add(Me.LabelCCCCPath)
        Me.GroupBoxFolderSetting.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxFolderSetting.Name = "GroupBoxFolderSetting"
        Me.GroupBoxFolderSetting.Size = New System.Drawing.Size(600, 96)
        Me.GroupBoxFolderSetting.TabIndex = 0
        Me.GroupBoxFolderSetting.TabStop = False
        Me.GroupBoxFolderSetting.Text = "フォルダー設定"
        '
        'ButtonSelectWorkPath
        '
        Me.ButtonSelectWorkPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelectWorkPath.Location = New System.Drawing.Point(542, 59)
        Me.ButtonSelectWorkPath.Name = "ButtonSelectWorkPath"
        Me.ButtonSelectWorkPath.Size = New System.Drawing.Size(52, 22)
        Me.ButtonSelectWorkPath.TabIndex = 4
        Me.ButtonSelectWorkPath.Text = "参照"
        Me.ButtonSelectWorkPath.UseVisualStyleBackColor = True
        '
        'TextBoxWorkPath
        '
        Me.TextBoxWorkPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxWorkPath.Location = New System.Drawing.Point(86, 61)
        Me.TextBoxWorkPath.Name = "TextBoxWorkPath"
        Me.TextBoxWorkPath.ReadOnly = True
        Me.TextBoxWorkPath.Size = New System.Drawing.Size(450, 19)
        Me.TextBoxWorkPath.TabIndex = 3
        '
        'LabelWorkPath
        '
        Me.LabelWorkPath.AutoSize = True
        Me.LabelWorkPath.Location = New System.Drawing.Point(16, 64)
        Me.LabelWorkPath.Name = "LabelWorkPath"
        Me.LabelWorkPath.Size = New System.Drawing.Size(65, 12)
        Me.LabelWorkPath.TabIndex = 0
        Me.LabelWorkPath.Text = "結果出力先"
        '
        'ButtonSelectCCCCPath
        '
        Me.ButtonSelectCCCCPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelectCCCCPath.Location = New System.Drawing.Point(542, 19)
        Me.ButtonSelectCCCCPath.Name = "ButtonSelectCCCCPath"
        Me.ButtonSelectCCCCPath.Size = New System.Drawing.Size(52, 22)
        Me.ButtonSelectCCCCPath.TabIndex = 2
        Me.ButtonSelectCCCCPath.Text = "参照"
        Me.ButtonSelectCCCCPath.UseVisualStyleBackColor = True
        '
        'TextBoxCCCCPath
        '
        Me.TextBoxCCCCPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxCCCCPath.Location = New System.Drawing.Point(86, 21)
        Me.TextBoxCCCCPath.Name = "TextBoxCCCCPath"
        Me.TextBoxCCCCPath.ReadOnly = True
        Me.TextBoxCCCCPath.Size = New System.Drawing.Size(450, 19)
        Me.TextBoxCCCCPath.TabIndex = 1
        '
        'LabelCCCCPath
        '
        Me.LabelCCCCPath.AutoSize = True
        Me.LabelCCCCPath.Location = New System.Drawing.Point(16, 24)
        Me.LabelCCCCPath.Name = "LabelCCCCPath"
        Me.LabelCCCCPath.Size = New System.Drawing.Size(64, 12)
        Me.LabelCCCCPath.TabIndex = 0
        Me.LabelCCCCPath.Text = "CCCC Path"
        '
        'GroupBoxOptionSetting
        '
        Me.GroupBoxOptionSetting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxOptionSetting.Controls.Add(Me.ComboBoxSelectProgramLanguage)
        Me.GroupBoxOptionSetting.Controls.Add(Me.Label1)
        Me.GroupBoxOptionSetting.Location = New System.Drawing.Point(12, 114)
        Me.GroupBoxOptionSetting.Name = "GroupBoxOptionSetting"
        Me.GroupBoxOptionSetting.Size = New System.Drawing.Size(600, 64)
        Me.GroupBoxOptionSetting.TabIndex = 1
        Me.GroupBoxOptionSetting.TabStop = False
        Me.GroupBoxOptionSetting.Text = "オプション設定"
        '
        'ComboBoxSelectProgramLanguage
        '
        Me.ComboBoxSelectProgramLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSelectProgramLanguage.FormattingEnabled = True
        Me.ComboBoxSelectProgramLanguage.Items.AddRange(New Object() {"自動判定", "C", "C++", "Ada", "Java"})
        Me.ComboBoxSelectProgramLanguage.Location = New System.Drawing.Point(111, 21)
        Me.ComboBoxSelectProgramLanguage.Name = "ComboBoxSelectProgramLanguage"
        Me.ComboBoxSelectProgramLanguage.Size = New System.Drawing.Size(160, 20)
        Me.ComboBoxSelectProgramLanguage.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "プログラミング言語"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(422, 288)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(536, 288)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'OpenFileDialogCCCCPath
        '
        Me.OpenFileDialogCCCCPath.DefaultExt = "exe"
        Me.OpenFileDialogCCCCPath.FileName = "cccc.exe"
        Me.OpenFileDialogCCCCPath.Filter = "実行ファイル | *.exe"
        '
        'GroupBoxShowResultSetting
        '
        Me.GroupBoxShowResultSetting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxShowResultSetting.Controls.Add(Me.ComboBoxSettingShowResult)
        Me.GroupBoxShowResultSetting.Controls.Add(Me.LabelShowResultSetting)
        Me.GroupBoxShowResultSetting.Location = New System.Drawing.Point(12, 184)
        Me.GroupBoxShowResultSetting.Name = "GroupBoxShowResultSetting"
        Me.GroupBoxShowResultSetting.Size = New System.Drawing.Size(600, 98)
        Me.GroupBoxShowResultSetting.TabIndex = 4
        Me.GroupBoxShowResultSetting.TabStop = False
        Me.GroupBoxShowResultSetting.Text = "結果表示設定"
        '
        'ComboBoxSettingShowResult
        '
        Me.ComboBoxSettingShowResult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSettingShowResult.FormattingEnabled = True
        Me.ComboBoxSettingShowResult.Items.AddRange(New Object() {"何もしない", "結果出力先フォルダーを開く", "既定のブラウザで開く", "ツールのフォームで開く"})
        Me.ComboBoxSettingShowResult.Location = New System.Drawing.Point(111, 21)
        Me.ComboBoxSettingShowResult.Name = "ComboBoxSettingShowResult"
        Me.ComboBoxSettingShowResult.Size = New System.Drawing.Size(160, 20)
        Me.ComboBoxSettingShowResult.TabIndex = 1
        '
        'LabelShowResultSetting
        '
        Me.LabelShowResultSetting.AutoSize = True
        Me.LabelShowResultSetting.Location = New System.Drawing.Point(16, 24)
        Me.LabelShowResultSetting.Name = "LabelShowResultSetting"
        Me.LabelShowResultSetting.Size = New System.Drawing.Size(77, 12)
        Me.LabelShowResultSetting.TabIndex = 0
        Me.LabelShowResultSetting.Text = "結果表示方法"
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 323)
        Me.Controls.Add(Me.GroupBoxShowResultSetting)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBoxOptionSetting)
        Me.Controls.Add(Me.GroupBoxFolderSetting)
        Me.Name = "frmSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.GroupBoxFolderSetting.ResumeLayout(False)
        Me.GroupBoxFolderSetting.PerformLayout()
        Me.GroupBoxOptionSetting.ResumeLayout(False)
        Me.GroupBoxOptionSetting.PerformLayout()
        Me.GroupBoxShowResultSetting.ResumeLayout(False)
        Me.GroupBoxShowResultSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxFolderSetting As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxOptionSetting As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelCCCCPath As System.Windows.Forms.Label
    Friend WithEvents ButtonSelectCCCCPath As System.Windows.Forms.Button
    Friend WithEvents TextBoxCCCCPath As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSelectWorkPath As System.Windows.Forms.Button
    Friend WithEvents TextBoxWorkPath As System.Windows.Forms.TextBox
    Friend WithEvents LabelWorkPath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSelectProgramLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialogCCCCPath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialogWorkPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBoxShowResultSetting As System.Windows.Forms.GroupBox
    Friend WithEvents LabelShowResultSetting As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSettingShowResult As System.Windows.Forms.ComboBox
End Class
