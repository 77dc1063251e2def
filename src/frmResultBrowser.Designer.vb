<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResultBrowser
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
        Me.WebBrowserResult = New System.Windows.Forms.WebBrowser()
        Me.ButtonBack = New System.Windows.Forms.Button()
        Me.ButtonForward = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WebBrowserResult
        '
        Me.WebBrowserResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowserResult.Location = New System.Drawing.Point(0, 23)
        Me.WebBrowserResult.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserResult.Name = "WebBrowserResult"
        Me.WebBrowserResult.Size = New System.Drawing.Size(1184, 843)
        Me.WebBrowserResult.TabIndex = 0
        '
        'ButtonBack
        '
        Me.ButtonBack.Enabled = False
        Me.ButtonBack.Location = New System.Drawing.Point(0, 0)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBack.TabIndex = 1
        Me.ButtonBack.Text = "←戻る"
        Me.ButtonBack.UseVisualStyleBackColor = True
        '
        'ButtonForward
        '
        Me.ButtonForward.Enabled = False
        Me.ButtonForward.Location = New System.Drawing.Point(81, 0)
        Me.ButtonForward.Name = "ButtonForward"
        Me.ButtonForward.Size = New System.Drawing.Size(75, 23)
        Me.ButtonForward.TabIndex = 2
        Me.ButtonForward.Text = "進む→"
        Me.ButtonForward.UseVisualStyleBackColor = True
        '
        'frmResultBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 863)
        Me.Controls.Add(Me.ButtonForward)
        Me.Controls.Add(Me.ButtonBack)
        Me.Controls.Add(Me.WebBrowserResult)
        Me.Name = "frmResultBrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CCCC出力結果"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowserResult As System.Windows.Forms.WebBrowser
    Friend WithEvents ButtonBack As System.Windows.Forms.Button
    Friend WithEvents ButtonForward As System.Windows.Forms.Button
End Class
