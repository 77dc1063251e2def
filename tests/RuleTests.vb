Imports CCCCLauncher.frmMain

''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Here a.c and b.c are 7 bytes each ("int a;" plus a line feed), the size the Rows assertions
    ''' expect.
    ''' </summary>
    Private ReadOnly strFolder As String = Session.NewFolder()
    Private ReadOnly strA As String = Session.NewFile(strFolder, "a.c", "int a;" & vbLf)
    Private ReadOnly strB As String = Session.NewFile(strFolder, "b.c", "int b;" & vbLf)
    Private ReadOnly strProject As String = IO.Path.Combine(strFolder, "two.4cl")

    <Fact>
    Public Sub SettersFallBackAndSpellTheLanguage()
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' One OK for each fallback message raised by the first two setters.
                        s.Answer("OK", "OK")
                        ' A CCCC path that does not exist falls back to an empty string, with a
                        ' message.
                        frm.setCCCCPath(IO.Path.Combine(strFolder, "none"))
                        ' A work folder that does not exist falls back to the temporary path, with
                        ' a message.
                        frm.setWorkPath(IO.Path.Combine(strFolder, "none"))
                        ' "JAVA" is stored as "Java", whatever its case.
                        frm.setProgramLanguage("JAVA")
                        Dim objSettings As structSettings = frm.getSettings()
                        Assert.Equal({"", IO.Path.GetTempPath(), "Java"}, {objSettings.strCCCCPath, objSettings.strWorkPath, objSettings.strProgramLanguage})
                        Assert.Equal({"cccc.exeが見付かりません。設定画面でCCCCのパスを指定して下さい。",
                                      "設定ファイルが存在しないか、または前回設定された出力先フォルダーが存在しませんので、デフォルトパスの" & IO.Path.GetTempPath() & "に自動設定しました。"}, s.Messages)
                        frm.setCCCCPath(strA)
                        frm.setWorkPath(strFolder)
                        ' An unknown language such as cobol becomes 自動判定.
                        frm.setProgramLanguage("cobol")
                        Assert.Equal(New structSettings With {.strCCCCPath = strA, .strWorkPath = strFolder, .strProgramLanguage = "自動判定"}, frm.getSettings())
                        ' Existing paths and an unknown language raise no further message, so the
                        ' count stays 2.
                        Assert.Equal(2, s.Messages.Count)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SavedProjectOpensWithItsSettingsPathsAndFlags()
        ' Saving in one session and opening in another gives fresh default forms, since each Run
        ' uses a new thread.
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        frm.setCCCCPath("/usr/bin/cccc")
                        frm.setWorkPath(strFolder)
                        frm.setProgramLanguage("ada")
                        frm.setShowResult(enumSettingShowResult.openFolder)
                        Session.DropFiles(frm.ListViewFiles, strA, strB)
                        ' Only a.c is unchecked, so the reopened rows show False then True.
                        frm.ListViewFiles.Items(0).Checked = False
                        ' The flag is False here, while ChecksFilesByRowAndAll saves with True.
                        frm.save4clFile(strProject, False)
                    End Sub)
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        Assert.Equal({"False 1 " & strA & " 7", "True 2 " & strB & " 7"}, Session.Rows(frm))
                        ' Language, work folder and show-result all come back from the file, with
                        ' ada spelled Ada.
                        Assert.Equal(Session.Settings(strFolder, "Ada", enumSettingShowResult.openFolder), frm.getSettings())
                        Assert.Equal(strProject, frm.Text)
                    End Sub)
    End Sub

    ''' <summary>A project made on another machine names a source file, a CCCC program and a work folder that are not here.</summary>
    <Fact>
    Public Sub ProjectLeavesOutWhatIsMissingHere()
        ' strGone is never created, and it stands in the project as the source file, the program
        ' and the work folder at once.
        Dim strGone As String = IO.Path.Combine(strFolder, "gone")
        ' The lowercase "c" must come back spelled "C".
        Session.NewProject(strProject, New structSettings With {.strCCCCPath = strGone, .strWorkPath = strGone, .strProgramLanguage = "c"},
                           Session.Entry(strA, True), Session.Entry(strGone, True))
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' Three OKs: two for the setting fallbacks during loading, one for the
                        ' refused run. The missing source file raises no message and is simply
                        ' left out.
                        s.Answer("OK", "OK", "OK")
                        frm.loadProject(strProject)
                        ' Only a.c survives, renumbered 1.
                        Assert.Equal({"True 1 " & strA & " 7"}, Session.Rows(frm))
                        Assert.Equal(New structSettings With {.strCCCCPath = "", .strWorkPath = IO.Path.GetTempPath(), .strProgramLanguage = "C"}, frm.getSettings())
                        ' The emptied CCCC path makes the run refuse with the missing-program
                        ' message again.
                        frm.ButtonExecuteCCCC.PerformClick()
                        Assert.Equal({"cccc.exeが見付かりません。設定画面でCCCCのパスを指定して下さい。",
                                      "設定ファイルが存在しないか、または前回設定された出力先フォルダーが存在しませんので、デフォルトパスの" & IO.Path.GetTempPath() & "に自動設定しました。",
                                      "cccc.exeが見付かりません。設定画面でCCCCのパスを指定して下さい。"}, s.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub LoadingRefusesMissingAndBrokenFiles()
        ' An opening tag with no close makes deserialization fail.
        IO.File.WriteAllText(strProject, "<struct4clFileContainer>")
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        s.Answer("OK", "OK")
                        frm.loadProject(IO.Path.Combine(strFolder, "none.4cl"))
                        frm.loadProject(strProject)
                        ' A missing path and a broken file each get their own message, in that
                        ' order.
                        Assert.Equal({"ファイルが見付かりませんでした。", "ファイルの内容に問題があり、読み込めませんでした。"}, s.Messages)
                        ' Neither failure opens a project, so the title stays "-".
                        Assert.Equal("-", frm.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AsksToSaveOnlyWhenTheProjectDiffersFromItsFile()
        Session.NewProject(strProject, Session.Settings(strFolder, "C", enumSettingShowResult.doNothing), Session.Entry(strA, True))
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        ' The project was just opened and matches its file, so starting a new one
                        ' asks nothing.
                        frm.新規プロジェクトNToolStripMenuItem.PerformClick()
                        Assert.Empty(s.Messages)
                        frm.loadProject(strProject)
                        ' The title stays the bare path after this change. Yet the next reset
                        ' asks, so the question depends on the difference from the file, not on
                        ' the title mark.
                        frm.setShowResult(enumSettingShowResult.useBrowser)
                        Assert.Equal(strProject, frm.Text)
                        ' Cancel keeps the project and its one row.
                        s.Answer("Cancel")
                        frm.新規プロジェクトNToolStripMenuItem.PerformClick()
                        Assert.Equal({"プロジェクトを保存しますか？"}, s.Messages)
                        Assert.Single(Session.Rows(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub DroppedProjectAsksToSaveTheChangedOneFirst()
        Session.NewProject(strProject, Session.Settings(strFolder, "C", enumSettingShowResult.doNothing), Session.Entry(strB, True))
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        Session.DropFiles(frm.ListViewFiles, strA)
                        ' Cancel answers the first drop and No the second.
                        s.Answer("Cancel", "No")
                        ' A .4cl dropped on the form itself opens as a project. The cancelled
                        ' question keeps the unsaved a.c row.
                        Session.DropFiles(frm, strProject)
                        Assert.Equal({"True 1 " & strA & " 7"}, Session.Rows(frm))
                        ' The second drop answers No, discards a.c and opens the file's b.c.
                        Session.DropFiles(frm, strProject)
                        Assert.Equal({"True 1 " & strB & " 7"}, Session.Rows(frm))
                        Assert.Equal(strProject, frm.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CheckAllBoxFollowsTheRows()
        Session.NewProject(strProject, Session.Settings(strFolder, "C", enumSettingShowResult.doNothing), Session.Entry(strA, True), Session.Entry(strB, False))
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        ' An empty list leaves the box Unchecked.
                        Assert.Equal(CheckState.Unchecked, frm.CheckBoxCheckAll.CheckState)
                        frm.loadProject(strProject)
                        ' One checked row and one unchecked make it Indeterminate.
                        Assert.Equal(CheckState.Indeterminate, frm.CheckBoxCheckAll.CheckState)
                        ' A click from Indeterminate goes to Checked and checks every row.
                        Session.Click(frm.CheckBoxCheckAll)
                        Assert.Equal(CheckState.Checked, frm.CheckBoxCheckAll.CheckState)
                        Assert.Equal({"True 1 " & strA & " 7", "True 2 " & strB & " 7"}, Session.Rows(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub RunRefusesWithoutProgramOrCheckedFile()
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        s.Answer("OK", "OK")
                        frm.setWorkPath(strFolder)
                        ' With no CCCC path set, the run refuses first over the missing program.
                        frm.ButtonExecuteCCCC.PerformClick()
                        frm.setCCCCPath("/usr/bin/cccc")
                        ' With a program set and no file in the list, the run refuses over the
                        ' empty list.
                        frm.ButtonExecuteCCCC.PerformClick()
                        Assert.Equal({"cccc.exeが見付かりません。設定画面でCCCCのパスを指定して下さい。",
                                      "対象ファイルが1つもありません。"}, s.Messages)
                    End Sub)
        ' Neither refusal creates the .cccc report folder.
        Assert.False(IO.Directory.Exists(IO.Path.Combine(strFolder, ".cccc")))
    End Sub

    ''' <summary>
    ''' A program in CCCC's place writes the folder it runs in and its arguments, and makes no report, so
    ''' each run ends with the message that no result came out.
    ''' </summary>
    <Fact>
    Public Sub RunPassesTheLanguageAndTheCheckedFiles()
        ' The script writes $PWD and each argument, each followed by "|", into a file named args
        ' in the folder where it runs.
        Dim strProgram As String = Session.NewFile(strFolder, "cccc", "#!/bin/sh" & vbLf & "printf '%s|' ""$PWD"" ""$@"" > args" & vbLf)
        ' The script needs its execute bit before the run can start it.
        Chmod(strProgram)
        ' No language is set in the file; the loop below sets one before each run.
        Session.NewProject(strProject, New structSettings With {.strCCCCPath = strProgram, .strWorkPath = strFolder},
                           Session.Entry(strA, True), Session.Entry(strB, True))
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain(strProject)
                        ' 自動判定 passes no language, while each other value is passed as given, so
                        ' "c++" gives --lang=c++.
                        For Each strLanguage As String In {"自動判定", "c", "c++", "ada", "java"}
                            frm.setProgramLanguage(strLanguage)
                            ' Clearing before each run lets WaitFor count only this run's two
                            ' boxes.
                            s.Messages.Clear()
                            s.Answer("OK", "OK")
                            frm.ButtonExecuteCCCC.PerformClick()
                            s.WaitFor(Function() s.Messages.Count = 2)
                            Assert.Equal({"CCCCの呼び出し完了", "対象ファイルか設定に問題があり、結果は出力されませんでした。"}, s.Messages)
                            ' For "c" the file reads strFolder|--lang=c|a.c path|b.c path|. The
                            ' first field shows CCCC runs in the work folder, and both checked
                            ' files follow the option in list order.
                            Assert.Equal(strFolder & "|" & If(strLanguage = "自動判定", "", "--lang=" & strLanguage & "|") & strA & "|" & strB & "|",
                                         IO.File.ReadAllText(IO.Path.Combine(strFolder, "args")))
                        Next
                    End Sub)
    End Sub

    Private Shared Sub Chmod(ByVal p_strPath As String)
        ' Waiting for chmod to exit makes sure the bit is set before the first run.
        Process.Start("chmod", "+x " & p_strPath).WaitForExit()
    End Sub

    <Fact>
    Public Sub SettingsCancelDropsTheEdits()
        Session.Run(Sub(s)
                        Dim frm As frmMain = s.ShowMain()
                        frm.setProgramLanguage("C")
                        s.Answer(Sub(f)
                                     Dim frmSet As frmSetting = CType(f, frmSetting)
                                     ' The edit happens only on the settings form's own controls.
                                     frmSet.ComboBoxSelectProgramLanguage.SelectedItem = "Java"
                                     frmSet.ButtonCancel.PerformClick()
                                 End Sub)
                        frm.設定SToolStripMenuItem.PerformClick()
                        ' Cancel drops the edit, so the language stays C.
                        Assert.Equal("C", frm.getSettings().strProgramLanguage)
                        ' No change reached the project, so the title shows no " *".
                        Assert.Equal("-", frm.Text)
                    End Sub)
    End Sub
End Class
