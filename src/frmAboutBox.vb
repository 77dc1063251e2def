' On load, fills the about dialog's caption and text boxes from the running assembly's metadata;
' OK closes the form.
Partial Public NotInheritable Class frmAboutBox

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' アプリケーションのタイトル
        If My.Application.Info.Title <> "" Then
            Me.Text = String.Format("バージョン情報 {0}", My.Application.Info.Title)
        Else
            ' With an empty Title, the caption uses the assembly name, and any text after its last
            ' dot is dropped, e.g. Tools.Core shows as Tools.
            Me.Text = String.Format("バージョン情報 {0}", System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName))
        End If
        ' 実行中のアプリケーションのアセンブリ情報に合わせてすべてのテキスト ボックスを設定します。
        Me.TextBoxProductName.Text = My.Application.Info.ProductName
        ' Version.ToString joins the version parts with dots, e.g. 1.2.0.0.
        Me.TextBoxVersion.Text = My.Application.Info.Version.ToString
        Me.TextBoxCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

End Class
