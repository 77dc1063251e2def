Imports CCCCLauncher.frmMain

''' <summary>One test for each job of ../shared/jobs.md that runs inside the main window.</summary>
Public Class JobTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own empty
    ''' folder under the temporary path and its own copies of the files below.
    ''' </summary>
    Private ReadOnly strFolder As String = Session.NewFolder()
    ''' <summary>
    ''' With its trailing line feed a.c is 40 bytes long, and 40 is the size that Rows reads from
    ''' the fourth column in every assertion below.
    ''' </summary>
    Private ReadOnly strA As String = Session.NewFile(strFolder, "a.c", "int add(int a, int b) { return a + b; }" & vbLf)
    ''' <summary>
    ''' b.c is 65 bytes long, and its function named sub is the word RunsCCCCOnTheCheckedFiles must
    ''' not find in the report once b.c is unchecked.
    ''' </summary>
    Private ReadOnly strB As String = Session.NewFile(strFolder, "b.c", "int sub(int a, int b) { if (a > b) return a - b; return b - a; }" & vbLf)
    ''' <summary>
    ''' Only a path: the file is written by NewProject, or by the program's own save in
    ''' SavesTheProject.
    ''' </summary>
    Private ReadOnly strProject As String = IO.Path.Combine(strFolder, "two.4cl")

    ''' <summary>
    ''' Writes two.4cl with a.c checked and b.c unchecked, so each test that opens it sees mixed
    ''' check states. The CCCC path is the /usr/bin/cccc that Session.Settings always sets.
    ''' </summary>
    Private Sub NewProject(ByVal p_objShowResult As enumSettingShowResult)
        Session.NewProject(strProject, Session.Settings(strFolder, "C", p_objShowResult), Session.Entry(strA, True), Session.Entry(strB, False))
    End Sub

    <Fact>
    Public Sub OpensAProjectFromTheMenu()
        NewProject(enumSettingShowResult.useBrowser)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' The answer must be queued before the click, because the open dialog is
                        ' modal and the click does not return until the timer has answered it.
                        s.Answer(Session.PickFiles(frm.OpenFileDialogProject, strProject))
                        frm.プロジェクトを開くOToolStripMenuItem.PerformClick()
                        ' Rows keep the entry order of the file, each with its saved check flag
                        ' and a number counted from 1.
                        Assert.Equal({"True 1 " & strA & " 40", "False 2 " & strB & " 65"}, Session.Rows(frm))
                        Assert.Equal(strProject, frm.Text)
                        ' Opening the project replaces the form's settings with the saved ones,
                        ' including the browser choice for showing results.
                        Assert.Equal(Session.Settings(strFolder, "C", enumSettingShowResult.useBrowser), frm.getSettings())
                    End Sub)
    End Sub

    <Fact>
    Public Sub AddsFilesFromTheDialog()
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' The language must be set first, since the assertion below expects the
                        ' dialog filter to offer C files.
                        frm.setProgramLanguage("C")
                        ' Both paths go into the one file name box, each quoted, so the dialog
                        ' returns two files at once.
                        s.Answer(Session.PickFiles(frm.OpenFileDialog1, strA, strB))
                        frm.ButtonAddFile.PerformClick()
                        Assert.Equal("Cファイル|*.c|すべてのファイル|*.*", frm.OpenFileDialog1.Filter)
                        ' Files added through the dialog come in checked, which is why the
                        ' check-all box ends Checked.
                        Assert.Equal({"True 1 " & strA & " 40", "True 2 " & strB & " 65"}, Session.Rows(frm))
                        Assert.Equal(CheckState.Checked, frm.CheckBoxCheckAll.CheckState)
                        ' With no project file the title is "-", and adding files appends " *".
                        Assert.Equal("- *", frm.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AddsFilesDroppedOnTheList()
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' The drop calls OnDragDrop through reflection with a FileDrop payload, so
                        ' it needs no real drag on the display.
                        Session.DropFiles(frm.ListViewFiles, strA, strB)
                        Assert.Equal({"True 1 " & strA & " 40", "True 2 " & strB & " 65"}, Session.Rows(frm))
                        Assert.Equal(CheckState.Checked, frm.CheckBoxCheckAll.CheckState)
                        Assert.Equal("- *", frm.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub RemovesTheSelectedFiles()
        ' A third file makes the two selected rows, the first and the third, not neighbours, and
        ' leaves b.c in the middle.
        Dim strC As String = Session.NewFile(strFolder, "c.c", "int c;")
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        Session.DropFiles(frm.ListViewFiles, strA, strB, strC)
                        frm.ListViewFiles.Items(0).Selected = True
                        frm.ListViewFiles.Items(2).Selected = True
                        ' "Yes" answers the confirmation that removal raises. With no answer
                        ' queued, AnswerDialog would record a failure and close the box.
                        s.Answer("Yes")
                        frm.ButtonRemoveFile.PerformClick()
                        ' The confirmation names the count of selected rows, here 2.
                        Assert.Equal({"選択中の2個のファイルを除外しますか？"}, s.Messages)
                        ' The kept b.c is renumbered from 2 to 1.
                        Assert.Equal({"True 1 " & strB & " 65"}, Session.Rows(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ChecksFilesByRowAndAll()
        ' doNothing only fixes the saved settings here. The test never runs CCCC.
        NewProject(enumSettingShowResult.doNothing)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        ' Selecting row 1 leaves its check alone. b.c comes unchecked from the
                        ' file, so unchecking row 0 leaves no row checked.
                        frm.ListViewFiles.Items(1).Selected = True
                        frm.ListViewFiles.Items(0).Checked = False
                        Dim strCopy As String = IO.Path.Combine(strFolder, "copy.4cl")
                        ' Saving to a copy leaves two.4cl as it was.
                        frm.save4clFile(strCopy, True)
                        ' Reading the copy back shows that the unchecks reached the saved file,
                        ' not just the list: both flags are False.
                        Assert.Equal({False, False}, frm.load4clFile(strCopy).objFileContainers.Select(Function(f) f.bOutput))
                        ' With no row checked the check-all box is Unchecked.
                        Assert.Equal(CheckState.Unchecked, frm.CheckBoxCheckAll.CheckState)
                        ' A CheckBox has no PerformClick, so Session.Click raises OnClick through
                        ' reflection, as a mouse click would.
                        Session.Click(frm.CheckBoxCheckAll)
                        Assert.Equal({"True 1 " & strA & " 40", "True 2 " & strB & " 65"}, Session.Rows(frm))
                        Assert.Equal(CheckState.Checked, frm.CheckBoxCheckAll.CheckState)
                        ' The check-all click made after the copy was saved leaves the opened
                        ' project marked with " *".
                        Assert.Equal(strProject & " *", frm.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub RunsCCCCOnTheCheckedFiles()
        NewProject(enumSettingShowResult.doNothing)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        ' "OK" is queued for the box that ends the run; it waits in the queue
                        ' until that box appears.
                        s.Answer("OK")
                        frm.ButtonExecuteCCCC.PerformClick()
                        ' WaitFor keeps this thread's messages flowing until the box has been
                        ' recorded, so the timer can answer it however long CCCC takes.
                        s.WaitFor(Function() s.Messages.Count = 1)
                        Assert.Equal({"CCCCの呼び出し完了"}, s.Messages)
                    End Sub)
        ' Checked after Run returns and every form is disposed. The report lands in a .cccc folder
        ' under the work folder, here strFolder.
        Assert.True(IO.File.Exists(IO.Path.Combine(strFolder, ".cccc", "cccc.html")))
        Dim strSource As String = Session.ReportSource(strFolder)
        Assert.Contains("add", strSource)
        ' Only the checked a.c was passed on, so b.c's function sub must be absent from the source
        ' page.
        Assert.DoesNotContain("sub", strSource)
    End Sub

    <Fact>
    Public Sub ShowsTheReportInTheResultForm()
        ' With showDialog the test expects the result form to open once the run ends.
        NewProject(enumSettingShowResult.showDialog)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        s.Answer("OK")
                        frm.ButtonExecuteCCCC.PerformClick()
                        ' The My.Forms default instance belongs to this test's thread, so it is
                        ' the very form the program shows.
                        Dim frmResult As frmResultBrowser = CCCCLauncher.My.MyProject.Forms.frmResultBrowser
                        s.WaitFor(Function() frmResult.Visible)
                        ' The result form must point at cccc.html in the .cccc folder of the work
                        ' folder, given as a file URI.
                        Assert.Equal(New Uri("file://" & strFolder & "/.cccc/cccc.html"), frmResult.getURI())
                        ' A browser that has just opened its first page has no history, so both
                        ' navigation buttons start disabled.
                        Assert.False(frmResult.ButtonBack.Enabled Or frmResult.ButtonForward.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ChangesTheSettings()
        ' strWork is picked through the folder dialog and differs from strFolder, which is set
        ' first, so the change can be seen.
        Dim strWork As String = Session.NewFolder()
        ' An empty file named cccc.exe serves as the program picked in the dialog; the test never
        ' runs it.
        Dim strProgram As String = Session.NewFile(strFolder, "cccc.exe", "")
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        frm.setCCCCPath("/usr/bin/cccc")
                        frm.setWorkPath(strFolder)
                        frm.setProgramLanguage("C")
                        ' The settings form gets a step rather than a button text. That step runs
                        ' from the form's own message loop and queues the answers for the two
                        ' dialogs its buttons open.
                        s.Answer(Sub(f)
                                     Dim frmSet As frmSetting = CType(f, frmSetting)
                                     ' The form must open with the main form's current values. The
                                     ' show-result choice, never set here, reads 何もしない.
                                     Assert.Equal({"/usr/bin/cccc", strFolder, "C", "何もしない"},
                                                  {frmSet.TextBoxCCCCPath.Text, frmSet.TextBoxWorkPath.Text, frmSet.ComboBoxSelectProgramLanguage.Text, frmSet.ComboBoxSettingShowResult.Text})
                                     ' Two answers in order: the file pick for the first button,
                                     ' then a step for the folder dialog opened by the second.
                                     s.Answer(Session.PickFiles(frmSet.OpenFileDialogCCCCPath, strProgram),
                                              Sub(d)
                                                  ' A folder dialog has no file name box, so the step
                                                  ' sets SelectedPath and presses the dialog's accept
                                                  ' button.
                                                  frmSet.FolderBrowserDialogWorkPath.SelectedPath = strWork
                                                  d.AcceptButton.PerformClick()
                                              End Sub)
                                     frmSet.ButtonSelectCCCCPath.PerformClick()
                                     frmSet.ButtonSelectWorkPath.PerformClick()
                                     frmSet.ComboBoxSelectProgramLanguage.SelectedItem = "Java"
                                     ' The assertion below expects index 3 to stand for
                                     ' showDialog, compared by its enum name.
                                     frmSet.ComboBoxSettingShowResult.SelectedIndex = 3
                                     frmSet.ButtonOK.PerformClick()
                                 End Sub)
                        frm.設定SToolStripMenuItem.PerformClick()
                        Dim objSettings As structSettings = frm.getSettings()
                        Assert.Equal({strProgram, strWork, "Java", "showDialog"},
                                     {objSettings.strCCCCPath, objSettings.strWorkPath, objSettings.strProgramLanguage, objSettings.objShowResult.ToString()})
                        ' A change of settings alone marks the project changed, even with no file
                        ' in the list.
                        Assert.Equal("- *", frm.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SavesTheProject()
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        Session.DropFiles(frm.ListViewFiles, strA)
                        ' The save dialog's answer comes first, then "OK" for the box that
                        ' confirms the save.
                        s.Answer(Session.PickFiles(frm.SaveFileDialogProject, strProject), "OK")
                        frm.名前を付けてプロジェクトを保存AToolStripMenuItem.PerformClick()
                        Assert.Equal({"保存しました。"}, s.Messages)
                        Assert.Equal(strProject, frm.Text)
                        ' No answer is queued before the overwrite. A dialog there would go
                        ' unanswered and fail the test, so the overwrite must reuse the saved
                        ' path.
                        Session.DropFiles(frm.ListViewFiles, strB)
                        frm.プロジェクトを上書き保存SToolStripMenuItem.PerformClick()
                        ' Overwriting clears the " *" that the drop added.
                        Assert.Equal(strProject, frm.Text)
                    End Sub)
        ' A fresh frmMain reads the file after the session has ended, which confirms the overwrite
        ' added b.c after a.c.
        Assert.Equal({strA, strB}, New frmMain().load4clFile(strProject).objFileContainers.Select(Function(f) f.strFilePath))
    End Sub

    <Fact>
    Public Sub StartsANewProject()
        NewProject(enumSettingShowResult.doNothing)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        ' Dropping a.c makes the opened project differ from its file, so starting
                        ' a new project asks first.
                        Session.DropFiles(frm.ListViewFiles, strA)
                        ' "No" drops the change without any save dialog.
                        s.Answer("No")
                        frm.新規プロジェクトNToolStripMenuItem.PerformClick()
                        Assert.Equal({"プロジェクトを保存しますか？"}, s.Messages)
                        Assert.Empty(Session.Rows(frm))
                        Assert.Equal("-", frm.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExitsAfterAskingToSave()
        ' The settings file sits next to the test host's executable with an .ini extension. It is
        ' deleted at the end, so the other tests again find it missing.
        Dim strSettingFile As String = IO.Path.ChangeExtension(Application.ExecutablePath, ".ini")
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' The lowercase "ada" must come out spelled Ada in the settings file
                        ' written below.
                        frm.setProgramLanguage("ada")
                        Session.DropFiles(frm.ListViewFiles, strA)
                        ' The first exit is cancelled at the save question and the form stays
                        ' open. The second answers No and the form closes.
                        s.Answer("Cancel", "No")
                        frm.ButtonExit.PerformClick()
                        Assert.True(frm.Visible)
                        frm.ButtonExit.PerformClick()
                        Assert.False(frm.Visible)
                        Assert.Equal({"プロジェクトを保存しますか？", "プロジェクトを保存しますか？"}, s.Messages)
                    End Sub)
        ' Closing the main form writes the settings as XML, with the language in its normalized
        ' spelling.
        Assert.Contains("<strProgramLanguage>Ada</strProgramLanguage>", IO.File.ReadAllText(strSettingFile))
        IO.File.Delete(strSettingFile)
    End Sub

    <Fact>
    Public Sub CopiesTheSelectedRows()
        NewProject(enumSettingShowResult.doNothing)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        ' Select-all picks both rows whatever their check states, so the unchecked
                        ' b.c is copied too.
                        frm.すべて選択AToolStripMenuItem.PerformClick()
                        frm.コピーCToolStripMenuItem.PerformClick()
                        ' Each row becomes its cells, each followed by a comma: check, number,
                        ' path, last write time as CStr formats it, size. The row then ends with
                        ' CRLF.
                        Assert.Equal(String.Format("True,1,{0},{1},40," & vbCrLf & "False,2,{2},{3},65," & vbCrLf,
                                                   strA, CStr(IO.File.GetLastWriteTime(strA)), strB, CStr(IO.File.GetLastWriteTime(strB))),
                                     Clipboard.GetText())
                    End Sub)
    End Sub

    <Fact>
    Public Sub ShowsTheAboutBox()
        Dim objInfo As New ApplicationServices.AssemblyInfo(GetType(frmMain).Assembly)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' The about box is modal, so its checks run inside the answer step. OK
                        ' closes it so that the menu click returns.
                        s.Answer(Sub(f)
                                     Dim frmAbout As frmAboutBox = CType(f, frmAboutBox)
                                     Assert.Equal({"バージョン情報 " & objInfo.Title, objInfo.ProductName, objInfo.Version.ToString(), objInfo.Copyright, objInfo.CompanyName, objInfo.Description},
                                                  {frmAbout.Text, frmAbout.TextBoxProductName.Text, frmAbout.TextBoxVersion.Text, frmAbout.TextBoxCopyright.Text, frmAbout.TextBoxCompanyName.Text, frmAbout.TextBoxDescription.Text})
                                     frmAbout.ButtonOK.PerformClick()
                                 End Sub)
                        frm.バージョン情報AToolStripMenuItem.PerformClick()
                    End Sub)
    End Sub
End Class
