Public Class frmResultBrowser
    ''' <summary>
    ''' Kept for navigation in the Shown handler, so setURI must be called before the form is first
    ''' shown; setting it later does not navigate.
    ''' </summary>
    Private objURI As System.Uri


    '表示後にURIを設定する  
    '（Webブラウザーコントロールが内部でScriptを実行しているようなので)
    Private Sub frmResultBrowser_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        WebBrowserResult.Url = objURI
        ' Button states may lag here; DocumentCompleted refreshes them once the page loads.
        updateButtonsEnable()
    End Sub

    Public Sub setURI(ByVal p_objURI As Uri)
        objURI = p_objURI
    End Sub
    Public Function getURI() As Uri
        Return objURI
    End Function

#Region "Buttons"

    ''' <summary>
    ''' Runs on Shown and after every completed page, mirroring the browser's history in the two
    ''' buttons.
    ''' </summary>
    Private Sub updateButtonsEnable()
        ButtonBack.Enabled = WebBrowserResult.CanGoBack
        ButtonForward.Enabled = WebBrowserResult.CanGoForward
    End Sub

    Private Sub ButtonBack_Click(sender As Object, e As EventArgs) Handles ButtonBack.Click
        ' Re-checks in case the history changed since the button state was last refreshed.
        If WebBrowserResult.CanGoBack Then
            WebBrowserResult.GoBack()
        End If
    End Sub

    Private Sub ButtonForward_Click(sender As Object, e As EventArgs) Handles ButtonForward.Click
        If WebBrowserResult.CanGoForward Then
            WebBrowserResult.GoForward()
        End If
    End Sub

#End Region

    Private Sub WebBrowserResult_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowserResult.DocumentCompleted
        updateButtonsEnable()
    End Sub
End Class
