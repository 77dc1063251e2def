''' <summary>
''' A settings dialog that loads the main form's settings when shown, fills its text boxes and combo
''' boxes from them, and lets the user browse for the CCCC executable and a work folder. On OK, each
''' value is passed back through frmMain's setters. The need-to-save flag is raised if any value
''' differs from what frmMain returned at that moment. Cancel just closes the form without calling
''' any setter.
''' </summary>
Public Class frmSetting

    ''' <summary>
    ''' Working settings loaded in the Shown handler; the browse buttons update it and
    ''' ButtonOK_Click reads it back.
    ''' </summary>
    Private objSettings As frmMain.structSettings

    Private Sub frmSetting_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'Get Settings Object
        objSettings = frmMain.getSettings
        'set TextBoxes, ComboBoxes Properties with objSettings
        TextBoxCCCCPath.Text = objSettings.strCCCCPath
        TextBoxWorkPath.Text = objSettings.strWorkPath
        ComboBoxSelectProgramLanguage.SelectedItem = objSettings.strProgramLanguage
        ' Enum values map to combo indexes 0 to 3 in the same order ButtonOK_Click reverses; any
        ' other value shows index 0 (doNothing).
        Select Case objSettings.objShowResult
            Case frmMain.enumSettingShowResult.doNothing
                ComboBoxSettingShowResult.SelectedIndex = 0
            Case frmMain.enumSettingShowResult.openFolder
                ComboBoxSettingShowResult.SelectedIndex = 1
            Case frmMain.enumSettingShowResult.useBrowser
                ComboBoxSettingShowResult.SelectedIndex = 2
            Case frmMain.enumSettingShowResult.showDialog
                ComboBoxSettingShowResult.SelectedIndex = 3
            Case Else
                ComboBoxSettingShowResult.SelectedIndex = 0
        End Select
    End Sub

    'Select CCCC Path
    Private Sub ButtonSelectCCCCPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectCCCCPath.Click
        ' An empty path leaves the dialog's start folder alone; otherwise e.g. "C:\tools\cccc.exe"
        ' starts the dialog in "C:\tools".
        If objSettings.strCCCCPath <> "" Then
            OpenFileDialogCCCCPath.InitialDirectory = IO.Path.GetDirectoryName(objSettings.strCCCCPath)
        End If
        ' Pre-fills the expected executable name regardless of the stored path.
        OpenFileDialogCCCCPath.FileName = "cccc.exe"
        Dim result As DialogResult = OpenFileDialogCCCCPath.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            objSettings.strCCCCPath = OpenFileDialogCCCCPath.FileName
            TextBoxCCCCPath.Text = objSettings.strCCCCPath
        End If
    End Sub

    'Select Work Path
    Private Sub ButtonSelectWorkPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectWorkPath.Click
        If objSettings.strWorkPath <> "" Then
            FolderBrowserDialogWorkPath.SelectedPath = objSettings.strWorkPath
        End If
        Dim result As DialogResult = FolderBrowserDialogWorkPath.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            objSettings.strWorkPath = FolderBrowserDialogWorkPath.SelectedPath
            TextBoxWorkPath.Text = objSettings.strWorkPath
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Save Settings
        Dim objOldSettings = frmMain.getSettings
        Dim NeedToSave = False

        If objSettings.strCCCCPath <> objOldSettings.strCCCCPath Then
            NeedToSave = True
        End If
        ' The setter runs even when the value is unchanged; only the flag depends on the
        ' comparison.
        frmMain.setCCCCPath(objSettings.strCCCCPath)

        If objSettings.strWorkPath <> objOldSettings.strWorkPath Then
            NeedToSave = True
        End If
        frmMain.setWorkPath(objSettings.strWorkPath)

        ' The language is taken from the combo box only here, not as the selection changes.
        objSettings.strProgramLanguage = CStr(ComboBoxSelectProgramLanguage.SelectedItem)
        If objSettings.strProgramLanguage <> objOldSettings.strProgramLanguage Then
            NeedToSave = True
        End If
        frmMain.setProgramLanguage(objSettings.strProgramLanguage)

        Select Case ComboBoxSettingShowResult.SelectedIndex
            Case 0
                objSettings.objShowResult = frmMain.enumSettingShowResult.doNothing
            Case 1
                objSettings.objShowResult = frmMain.enumSettingShowResult.openFolder
            Case 2
                objSettings.objShowResult = frmMain.enumSettingShowResult.useBrowser
            Case 3
                objSettings.objShowResult = frmMain.enumSettingShowResult.showDialog
            ' An index outside 0 to 3, such as -1 with nothing selected, becomes openFolder.
            Case Else
                objSettings.objShowResult = frmMain.enumSettingShowResult.openFolder
        End Select
        If objSettings.objShowResult <> objOldSettings.objShowResult Then
            NeedToSave = True
        End If
        frmMain.setShowResult(objSettings.objShowResult)

        ' ORing with the existing flag keeps an earlier pending save from being cleared when this
        ' dialog changed nothing.
        frmMain.setNeedToSave(NeedToSave Or frmMain.getNeedToSave) ' set need to save
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
