<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ListViewFiles = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規プロジェクトNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.プロジェクトを開くOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.プロジェクトを上書き保存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.名前を付けてプロジェクトを保存AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.印刷PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷プレビューVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.元に戻すUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.やり直しRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.切り取りTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コピーCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼り付けPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.すべて選択AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツールTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.カスタマイズCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.内容CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.インデックスIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.バージョン情報AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonExecuteCCCC = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.CheckBoxCheckAll = New System.Windows.Forms.CheckBox()
        Me.ButtonAddFile = New System.Windows.Forms.Button()
        Me.ButtonRemoveFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogProject = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogProject = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListViewFiles
        '
        Me.ListViewFiles.AllowDrop = True
        Me.ListViewFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewFiles.CheckBoxes = True
        Me.ListViewFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewFiles.FullRowSelect = True
        Me.ListViewFiles.GridLines = True
        Me.ListViewFiles.HideSelection = False
        Me.ListViewFiles.Location = New System.Drawing.Point(12, 29)
        Me.ListViewFiles.Name = "ListViewFiles"
        Me.ListViewFiles.Size = New System.Drawing.Size(760, 298)
        Me.ListViewFiles.TabIndex = 2
        Me.ListViewFiles.UseCompatibleStateImageBehavior = False
        Me.ListViewFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "対象"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ファイル名"
        Me.ColumnHeader2.Width = 480
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "更新日時"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "サイズ"
        Me.ColumnHeader4.Width = 100
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.編集EToolStripMenuItem, Me.ツールTToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 26)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規プロジェクトNToolStripMenuItem, Me.プロジェクトを開くOToolStripMenuItem, Me.toolStripSeparator, Me.プロジェクトを上書き保存SToolStripMenuItem, Me.名前を付けてプロジェクトを保存AToolStripMenuItem, Me.toolStripSeparator1, Me.印刷PToolStripMenuItem, Me.印刷プレビューVToolStripMenuItem, Me.toolStripSeparator2, Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '新規プロジェクトNToolStripMenuItem
        '
        Me.新規プロジェクトNToolStripMenuItem.Image = CType(resources.GetObject("新規プロジェクトNToolStripMenuItem.Image"), System.Drawing.Image)
        Me.新規プロジェクトNToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.新規プロジェクトNToolStripMenuItem.Name = "新規プロジェクトNToolStripMenuItem"
        Me.新規プロジェクトNToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.新規プロジェクトNToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.新規プロジェクトNToolStripMenuItem.Text = "新規プロジェクト(&N)"
        '
        'プロジェクトを開くOToolStripMenuItem
        '
        Me.プロジェクトを開くOToolStripMenuItem.Image = CType(resources.GetObject("プロジェクトを開くOToolStripMenuItem.Image"), System.Drawing.Image)
        Me.プロジェクトを開くOToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.プロジェクトを開くOToolStripMenuItem.Name = "プロジェクトを開くOToolStripMenuItem"
        Me.プロジェクトを開くOToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.プロジェクトを開くOToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.プロジェクトを開くOToolStripMenuItem.Text = "プロジェクトを開く(&O)"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(282, 6)
        '
        'プロジェクトを上書き保存SToolStripMenuItem
        '
        Me.プロジェクトを上書き保存SToolStripMenuItem.Image = CType(resources.GetObject("プロジェクトを上書き保存SToolStripMenuItem.Image"), System.Drawing.Image)
        Me.プロジェクトを上書き保存SToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.プロジェクトを上書き保存SToolStripMenuItem.Name = "プロジェクトを上書き保存SToolStripMenuItem"
        Me.プロジェクトを上書き保存SToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.プロジェクトを上書き保存SToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.プロジェクトを上書き保存SToolStripMenuItem.Text = "プロジェクトを上書き保存(&S)"
        '
        '名前を付けてプロジェクトを保存AToolStripMenuItem
        '
        Me.名前を付けてプロジェクトを保存AToolStripMenuItem.Name = "名前を付けてプロジェクトを保存AToolStripMenuItem"
        Me.名前を付けてプロジェクトを保存AToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.名前を付けてプロジェクトを保存AToolStripMenuItem.Text = "名前を付けてプロジェクトを保存(&A)"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(282, 6)
        Me.toolStripSeparator1.Visible = False
        '
        '印刷PToolStripMenuItem
        '
        Me.印刷PToolStripMenuItem.Enabled = False
        Me.印刷PToolStripMenuItem.Image = CType(resources.GetObject("印刷PToolStripMenuItem.Image"), System.Drawing.Image)
        Me.印刷PToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.印刷PToolStripMenuItem.Name = "印刷PToolStripMenuItem"
        Me.印刷PToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.印刷PToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.印刷PToolStripMenuItem.Text = "印刷(&P)"
        Me.印刷PToolStripMenuItem.Visible = False
        '
        '印刷プレビューVToolStripMenuItem
        '
        Me.印刷プレビューVToolStripMenuItem.Enabled = False
        Me.印刷プレビューVToolStripMenuItem.Image = CType(resources.GetObject("印刷プレビューVToolStripMenuItem.Image"), System.Drawing.Image)
        Me.印刷プレビューVToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.印刷プレビューVToolStripMenuItem.Name = "印刷プレビューVToolStripMenuItem"
        Me.印刷プレビューVToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.印刷プレビューVToolStripMenuItem.Text = "印刷プレビュー(&V)"
        Me.印刷プレビューVToolStripMenuItem.Visible = False
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(282, 6)
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        '編集EToolStripMenuItem
        '
        Me.編集EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.元に戻すUToolStripMenuItem, Me.やり直しRToolStripMenuItem, Me.toolStripSeparator3, Me.切り取りTToolStripMenuItem, Me.コピーCToolStripMenuItem, Me.貼り付けPToolStripMenuItem, Me.toolStripSeparator4, Me.すべて選択AToolStripMenuItem})
        Me.編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        Me.編集EToolStripMenuItem.Size = New System.Drawing.Size(61, 22)
        Me.編集EToolStripMenuItem.Text = "編集(&E)"
        '
        '元に戻すUToolStripMenuItem
        '
        Me.元に戻すUToolStripMenuItem.Enabled = False
        Me.元に戻すUToolStripMenuItem.Name = "元に戻すUToolStripMenuItem"
        Me.元に戻すUToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.元に戻すUToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.元に戻すUToolStripMenuItem.Text = "元に戻す(&U)"
        Me.元に戻すUToolStripMenuItem.Visible = False
        '
        'やり直しRToolStripMenuItem
        '
        Me.やり直しRToolStripMenuItem.Enabled = False
        Me.やり直しRToolStripMenuItem.Name = "やり直しRToolStripMenuItem"
        Me.やり直しRToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.やり直しRToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.やり直しRToolStripMenuItem.Text = "やり直し(&R)"
        Me.やり直しRToolStripMenuItem.Visible = False
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(187, 6)
        Me.toolStripSeparator3.Visible = False
        '
        '切り取りTToolStripMenuItem
        '
        Me.切り取りTToolStripMenuItem.Enabled = False
        Me.切り取りTToolStripMenuItem.Image = CType(resources.GetObject("切り取りTToolStripMenuItem.Image"), System.Drawing.Image)
        Me.切り取りTToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.切り取りTToolStripMenuItem.Name = "切り取りTToolStripMenuItem"
        Me.切り取りTToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.切り取りTToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.切り取りTToolStripMenuItem.Text = "切り取り(&T)"
        Me.切り取りTToolStripMenuItem.Visible = False
        '
        'コピーCToolStripMenuItem
        '
        Me.コピーCToolStripMenuItem.Image = CType(resources.GetObject("コピーCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.コピーCToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.コピーCToolStripMenuItem.Name = "コピーCToolStripMenuItem"
        Me.コピーCToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーCToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.コピーCToolStripMenuItem.Text = "コピー(&C)"
        '
        '貼り付けPToolStripMenuItem
        '
        Me.貼り付けPToolStripMenuItem.Enabled = False
        Me.貼り付けPToolStripMenuItem.Image = CType(resources.GetObject("貼り付けPToolStripMenuItem.Image"), System.Drawing.Image)
        Me.貼り付けPToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.貼り付けPToolStripMenuItem.Name = "貼り付けPToolStripMenuItem"
        Me.貼り付けPToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.貼り付けPToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.貼り付けPToolStripMenuItem.Text = "貼り付け(&P)"
        Me.貼り付けPToolStripMenuItem.Visible = False
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(187, 6)
        '
        'すべて選択AToolStripMenuItem
        '
        Me.すべて選択AToolStripMenuItem.Name = "すべて選択AToolStripMenuItem"
        Me.すべて選択AToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.すべて選択AToolStripMenuItem.Text = "すべて選択(&A)"
        '
        'ツールTToolStripMenuItem
        '
        Me.ツールTToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.カスタマイズCToolStripMenuItem, Me.設定SToolStripMenuItem})
        Me.ツールTToolStripMenuItem.Name = "ツールTToolStripMenuItem"
        Me.ツールTToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.ツールTToolStripMenuItem.Text = "ツール(&T)"
        '
        'カスタマイズCToolStripMenuItem
        '
        Me.カスタマイズCToolStripMenuItem.Enabled = False
        Me.カスタマイズCToolStripMenuItem.Name = "カスタマイズCToolStripMenuItem"
        Me.カスタマイズCToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.カスタマイズCToolStripMenuItem.Text = "カスタマイズ(&C)"
        Me.カスタマイズCToolStripMenuItem.Visible = False
        '
        '設定SToolStripMenuItem
        '
        Me.設定SToolStripMenuItem.Name = "設定SToolStripMenuItem"
        Me.設定SToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.設定SToolStripMenuItem.Text = "設定(&S)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.内容CToolStripMenuItem, Me.インデックスIToolStripMenuItem, Me.検索SToolStripMenuItem, Me.toolStripSeparator5, Me.バージョン情報AToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        '内容CToolStripMenuItem
        '
        Me.内容CToolStripMenuItem.Enabled = False
        Me.内容CToolStripMenuItem.Name = "内容CToolStripMenuItem"
        Me.内容CToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.内容CToolStripMenuItem.Text = "内容(&C)"
        Me.内容CToolStripMenuItem.Visible = False
        '
        'インデックスIToolStripMenuItem
        '
        Me.インデックスIToolStripMenuItem.Enabled = False
        Me.インデックスIToolStripMenuItem.Name = "インデックスIToolStripMenuItem"
        Me.インデックスIToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.インデックスIToolStripMenuItem.Text = "インデックス(&I)"
        Me.インデックスIToolStripMenuItem.Visible = False
        '
        '検索SToolStripMenuItem
        '
        Me.検索SToolStripMenuItem.Enabled = False
        Me.検索SToolStripMenuItem.Name = "検索SToolStripMenuItem"
        Me.検索SToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.検索SToolStripMenuItem.Text = "検索(&S)"
        Me.検索SToolStripMenuItem.Visible = False
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(187, 6)
        '
        'バージョン情報AToolStripMenuItem
        '
        Me.バージョン情報AToolStripMenuItem.Name = "バージョン情報AToolStripMenuItem"
        Me.バージョン情報AToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.バージョン情報AToolStripMenuItem.Text = "バージョン情報(&A)..."
        '
        'ButtonExecuteCCCC
        '
        Me.ButtonExecuteCCCC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonExecuteCCCC.Location = New System.Drawing.Point(12, 378)
        Me.ButtonExecuteCCCC.Name = "ButtonExecuteCCCC"
        Me.ButtonExecuteCCCC.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExecuteCCCC.TabIndex = 6
        Me.ButtonExecuteCCCC.Text = "CCCC実行"
        Me.ButtonExecuteCCCC.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExit.Location = New System.Drawing.Point(697, 378)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 7
        Me.ButtonExit.Text = "終了"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'CheckBoxCheckAll
        '
        Me.CheckBoxCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxCheckAll.AutoSize = True
        Me.CheckBoxCheckAll.Location = New System.Drawing.Point(16, 336)
        Me.CheckBoxCheckAll.Name = "CheckBoxCheckAll"
        Me.CheckBoxCheckAll.Size = New System.Drawing.Size(77, 16)
        Me.CheckBoxCheckAll.TabIndex = 3
        Me.CheckBoxCheckAll.Text = "すべて対象"
        Me.CheckBoxCheckAll.UseVisualStyleBackColor = True
        '
        'ButtonAddFile
        '
        Me.ButtonAddFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddFile.Location = New System.Drawing.Point(111, 333)
        Me.ButtonAddFile.Name = "ButtonAddFile"
        Me.ButtonAddFile.Size = New System.Drawing.Size(70, 20)
        Me.ButtonAddFile.TabIndex = 4
        Me.ButtonAddFile.Text = "追加"
        Me.ButtonAddFile.UseVisualStyleBackColor = True
        '
        'ButtonRemoveFile
        '
        Me.ButtonRemoveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveFile.Location = New System.Drawing.Point(208, 333)
        Me.ButtonRemoveFile.Name = "ButtonRemoveFile"
        Me.ButtonRemoveFile.Size = New System.Drawing.Size(70, 20)
        Me.ButtonRemoveFile.TabIndex = 5
        Me.ButtonRemoveFile.Text = "除外"
        Me.ButtonRemoveFile.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        '
        'SaveFileDialogProject
        '
        Me.SaveFileDialogProject.Filter = "CCCCLファイル|*.4cl"
        '
        'OpenFileDialogProject
        '
        Me.OpenFileDialogProject.Filter = "CCCCLファイル|*.4cl"
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 413)
        Me.Controls.Add(Me.ButtonRemoveFile)
        Me.Controls.Add(Me.ButtonAddFile)
        Me.Controls.Add(Me.CheckBoxCheckAll)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonExecuteCCCC)
        Me.Controls.Add(Me.ListViewFiles)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CCCCLauncher"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListViewFiles As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規プロジェクトNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents プロジェクトを開くOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents プロジェクトを上書き保存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けてプロジェクトを保存AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷プレビューVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 元に戻すUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents やり直しRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 切り取りTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コピーCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼り付けPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents すべて選択AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ツールTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カスタマイズCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 内容CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents インデックスIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 検索SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents バージョン情報AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonExecuteCCCC As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents CheckBoxCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonAddFile As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveFile As System.Windows.Forms.Button
    Friend WithEvents 設定SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialogProject As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialogProject As System.Windows.Forms.OpenFileDialog

End Class
