' Main window of a launcher that collects source files into a list, runs a configured external
' executable on the checked files, and saves the list with its settings as an XML project file.
' objSettings is filled at start-up through setters that fall back to default paths. The values
' come from an XML settings file beside the program, or from a project given as the first
' command-line argument, and they are written back on close. objFiles holds one clsFile per list
' row in the same order. Adds, removes and check changes go through objFiles and then rebuild or
' resync ListViewFiles and the tri-state check-all box, with two lock flags keeping those handlers
' from feeding back into each other. Changes set bNeedToSave, shown as an asterisk in the title,
' and before new, open, drop or close the project is compared with its saved file to offer a save.
Imports System.Xml
Imports System.Xml.Serialization

Public Class frmMain

    ''' <summary>
    ''' Fallback locations that setCCCCPath tries in this order when the stored executable path has
    ''' no file.
    ''' </summary>
    Public Const FRM_MAIN_DEFAULT_CCCC_PATH_32bit As String = "C:\Program Files\CCCC\cccc.exe"
    Public Const FRM_MAIN_DEFAULT_CCCC_PATH_64bit As String = "C:\Program Files (x86)\CCCC\cccc.exe"
    ''' <summary>
    ''' Subfolder of the work path that CCCC_Exited checks for after a run, and the result page
    ''' inside it; e.g. work path C:\Work gives C:\Work\.cccc\cccc.html.
    ''' </summary>
    Public Const FRM_MAIN_DEFAULT_CCCC_WORKFOLDERNAME As String = ".cccc"
    Public Const FRM_MAIN_DEFAULT_CCCC_RESULTFILENAME As String = "cccc.html"

    ''' <summary>
    ''' Shared by the path setters and ButtonExecuteCCCC_Click, so the same text appears when a path
    ''' can't be set and when a run is refused.
    ''' </summary>
    Private Const FRM_MAIN_ERROR_CCCC_NOT_EXIST = "cccc.exeが見付かりません。設定画面でCCCCのパスを指定して下さい。"
    Private Const FRM_MAIN_ERROR_WORK_NOT_EXIST = "出力先のフォルダーが設定できませんでした。設定画面で出力先を指定して下さい。"
    Private Const FRM_MAIN_MESSAGE_TOSAVEPROJECT = "プロジェクトを保存しますか？"

    ''' <summary>
    ''' Chooses what CCCC_Exited does after a run; doNothing is the enum's zero value and matches no
    ''' case there, so nothing is shown.
    ''' </summary>
    Public Enum enumSettingShowResult
        doNothing
        openFolder
        useBrowser
        showDialog
    End Enum

    ''' <summary>
    ''' Settings kept both in the XML settings file and inside each project; XmlSerializer writes
    ''' the public fields by name, so renaming a field changes both formats and values saved under
    ''' the old name are not read back.
    ''' </summary>
    Public Structure structSettings
        Public strCCCCPath As String
        Public strWorkPath As String
        Public strProgramLanguage As String
        Public objShowResult As enumSettingShowResult
    End Structure

    ''' <summary>
    ''' Root of a project file: the settings in force when it was saved plus one container per
    ''' listed file, in list order, each taken from clsFile.getContainer.
    ''' </summary>
    Public Structure struct4clFileContainer
        Public objSettings As structSettings
        Public objFileContainers As List(Of clsFile.structContainer)
    End Structure

    ''' <summary>
    ''' Path of the open project, or empty when there is none; set by loadProject and by a
    ''' non-temporary save4clFile, cleared by Destruct, and shown in the title.
    ''' </summary>
    Private str4clFilePath As String
    ''' <summary>
    ''' One clsFile per ListViewFiles row in the same order; handlers find a row's file by the row
    ''' index, so the two must be rebuilt together.
    ''' </summary>
    Private objFiles As List(Of clsFile)
    ''' <summary>
    ''' Settings in force, shared between the settings file and projects: loading a project
    ''' overwrites them, and frmMain_FormClosing then writes them to the settings file.
    ''' </summary>
    Private objSettings As structSettings
    Private bNeedToSave As Boolean 'プロジェクトの未保存フラグ
    ''' <summary>
    ''' Set while code changes the check-all box, so its CheckStateChanged handler doesn't push the
    ''' box state onto every file.
    ''' </summary>
    Private bLockEvent_CheckBoxCheckAll_ChangedCheck As Boolean
    ''' <summary>
    ''' Set by a mouse-driven selection change, so row check changes aren't copied into objFiles
    ''' until the following Click resyncs the rows.
    ''' </summary>
    Private bLockEvent_ListViewFiles_ItemChecked As Boolean

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        str4clFilePath = ""

        ' The list must exist before loadProject appends files to it.
        objFiles = New List(Of clsFile)()

        ' Element 0 is the executable path, so index 1 is the first real argument, treated as a
        ' project file path. In that case the settings file is not read, and settings come only
        ' from the project; a project that does not open leaves them to the settings file.
        Dim astrArgument() As String = System.Environment.GetCommandLineArgs()
        If astrArgument.Count > 1 Then
            loadProject(astrArgument(1))
            If str4clFilePath = "" Then loadSettings()
        Else
            ' Assigning Nothing to the structure resets every settings field to its default before
            ' loading.
            objSettings = Nothing
            loadSettings()
        End If

        ' Runs last so the title shows any project path that loadProject set.
        setTitleBar()

    End Sub

    ''' <summary>
    ''' Reads the settings file named by getSettingFilePath and passes each field through its
    ''' setter, so a missing file, foreign XML or a stale path all end in defaults, with a message
    ''' box from each setter that falls back.
    ''' </summary>
    Private Sub loadSettings()
        Dim bResult As Boolean

        Dim objSettingFileSettings As New structSettings

        ' objSettings is a structure, so GetType gives structSettings even before anything is
        ' loaded.
        Dim objSerializer As New XmlSerializer(objSettings.GetType())
        Dim strSettingFilePath As String = getSettingFilePath()
        Dim objSR As XmlTextReader = Nothing
        Try
            objSR = New XmlTextReader(strSettingFilePath)
            ' CanDeserialize checks that the root element matches structSettings; any other XML
            ' leaves the empty fields, as the error path does.
            If objSerializer.CanDeserialize(objSR) Then
                objSettingFileSettings = CType(objSerializer.Deserialize(objSR), structSettings)
                bResult = True
            Else
                bResult = False
            End If
            objSR.Close()
        Catch ex As Exception
            ' On a missing or unreadable file the structure keeps its empty fields. The setters
            ' below then fall back to default paths, the 自動判定 language, and doNothing, the enum's
            ' zero value. A reader left open by a failed Deserialize is closed, so saveSettings can
            ' write the file.
            If objSR IsNot Nothing Then objSR.Close()
            bResult = False
        End Try
        objSerializer = Nothing

        ' Each setter validates its value; e.g. a stored executable path whose file was removed is
        ' replaced by the first default location that exists.
        setCCCCPath(objSettingFileSettings.strCCCCPath)
        setWorkPath(objSettingFileSettings.strWorkPath)
        setProgramLanguage(objSettingFileSettings.strProgramLanguage)
        setShowResult(objSettingFileSettings.objShowResult)

    End Sub

    ''' <summary>
    ''' Every change of the unsaved flag goes through here so the title's asterisk stays in step.
    ''' </summary>
    Public Sub setNeedToSave(ByVal p_bNeedToSave As Boolean)
        bNeedToSave = p_bNeedToSave
        setTitleBar()
    End Sub

    Public Function getNeedToSave() As Boolean
        Return bNeedToSave
    End Function

    ''' <summary>
    ''' The title is the project path, or "-" with no project, plus " *" when unsaved; e.g.
    ''' C:\p\demo with changes shows "C:\p\demo *", and a new, changed list shows "- *".
    ''' </summary>
    Public Sub setTitleBar()
        If str4clFilePath <> "" Then
            Text = str4clFilePath
        Else
            Text = "-"
        End If
        If bNeedToSave = True Then
            Text = Text & " *"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the given path only if a file exists there. Otherwise it tries the two default
    ''' locations in order and tells the user which one was picked, and as a last resort stores
    ''' empty, which ButtonExecuteCCCC_Click refuses to run with. Empty or Nothing input also takes
    ''' the fallback route.
    ''' </summary>
    Public Sub setCCCCPath(ByVal p_strCCCCPath As String)
        If System.IO.File.Exists(p_strCCCCPath) Then
            objSettings.strCCCCPath = p_strCCCCPath
            Return
        End If
        If System.IO.File.Exists(FRM_MAIN_DEFAULT_CCCC_PATH_32bit) Then
            objSettings.strCCCCPath = FRM_MAIN_DEFAULT_CCCC_PATH_32bit
            MsgBox("設定ファイルが存在しないか、または前回設定されたCCCCのパス" & _
                   "にcccc.exeが存在しませんので、デフォルトパスのC:\Program Files\CCCC\cccc.exe" & _
                   "に自動設定しました。")
            Return
        End If
        If System.IO.File.Exists(FRM_MAIN_DEFAULT_CCCC_PATH_64bit) Then
            objSettings.strCCCCPath = FRM_MAIN_DEFAULT_CCCC_PATH_64bit
            MsgBox("設定ファイルが存在しないか、または前回設定されたCCCCのパス" & _
                   "にcccc.exeが存在しませんので、デフォルトパスのC:\Program Files (x86)\CCCC\cccc.exe" & _
                   "に自動設定しました。")
            Return
        End If
        objSettings.strCCCCPath = ""
        MsgBox(FRM_MAIN_ERROR_CCCC_NOT_EXIST)
    End Sub

    ''' <summary>
    ''' Same pattern for the output folder: an existing folder is kept; otherwise the user's temp
    ''' folder from Path.GetTempPath is used with a notice, and empty is stored only if that folder
    ''' is missing too.
    ''' </summary>
    Public Sub setWorkPath(ByVal p_strWorkPath As String)
        If System.IO.Directory.Exists(p_strWorkPath) Then
            objSettings.strWorkPath = p_strWorkPath
            Return
        End If
        If System.IO.Directory.Exists(System.IO.Path.GetTempPath()) Then
            objSettings.strWorkPath = System.IO.Path.GetTempPath()
            MsgBox("設定ファイルが存在しないか、または前回設定された出力先フォルダーが存在しませんの" & _
                   "で、デフォルトパスの" & System.IO.Path.GetTempPath() & "に自動設定しました。")
            Return
        End If
        objSettings.strWorkPath = ""
        MsgBox(FRM_MAIN_ERROR_WORK_NOT_EXIST)
    End Sub

    ''' <summary>
    ''' Normalises case so the later LCase comparisons match: "JAVA" becomes "Java". Anything
    ''' unrecognised, including empty, becomes 自動判定, which later means no --lang option and the
    ''' all-languages file filter.
    ''' </summary>
    Public Sub setProgramLanguage(ByVal p_strProgramLanguage As String)
        Select Case LCase(p_strProgramLanguage)
            Case "c"
                objSettings.strProgramLanguage = "C"
            Case "c++"
                objSettings.strProgramLanguage = "C++"
            Case "ada"
                objSettings.strProgramLanguage = "Ada"
            Case "java"
                objSettings.strProgramLanguage = "Java"
            Case Else
                objSettings.strProgramLanguage = "自動判定"
        End Select
    End Sub

    ''' <summary>
    ''' Stored without a check; a value that matches no case in CCCC_Exited's Select leads to
    ''' nothing being shown.
    ''' </summary>
    Public Sub setShowResult(ByVal p_objShowResult As enumSettingShowResult)
        objSettings.objShowResult = p_objShowResult
    End Sub

    ''' <summary>
    ''' Returns a copy, since structSettings is a structure; changes must go back through the
    ''' setters.
    ''' </summary>
    Public Function getSettings() As structSettings
        Return objSettings
    End Function

    ''' <summary>
    ''' Only file drops are accepted; showing Copy is what lets DragDrop fire for them.
    ''' </summary>
    Private Sub ListViewFiles_DragEnter(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewFiles.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Appends one row for a file. The row number is the current row count plus one (three rows
    ''' give "4"), followed by the full path, last write time and size with thousands separators
    ''' (1234567 becomes 1,234,567). Callers add the file to objFiles in the same order so row and
    ''' list positions match.
    ''' </summary>
    Private Sub ListViewFiles_AddFile(ByRef p_objFile As CCCCLauncher.clsFile)
        If p_objFile Is Nothing Then
            Return
        End If

        Dim objFileInfo As System.IO.FileInfo
        objFileInfo = p_objFile.getFileInfo()

        Dim objItem As New ListViewItem()
        With objItem
            .Text = 1 + ListViewFiles.Items.Count
            .Checked = p_objFile.getOutputEnable()
            .SubItems.Add(objFileInfo.FullName)
            .SubItems.Add(objFileInfo.LastWriteTime)
            .SubItems.Add(objFileInfo.Length.ToString("#,0"))
        End With
        ListViewFiles.Items.Add(objItem)
    End Sub

    ''' <summary>
    ''' Adds each dropped path as an output-enabled file; a path for which clsFile yields no file
    ''' info is disposed and skipped.
    ''' </summary>
    Private Sub ListViewFiles_DragDrop(ByVal sender As System.Object, _
                      ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewFiles.DragDrop
        Dim strFilePaths() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        Dim objFile As CCCCLauncher.clsFile

        For Each strFilePath As String In strFilePaths
            If strFilePath <> "" Then
                objFile = New CCCCLauncher.clsFile(strFilePath, True)
                If objFile.getFileInfo() IsNot Nothing Then
                    objFiles.Add(objFile)
                    ListViewFiles_AddFile(objFile)
                Else
                    objFile.Dispose()
                End If
            End If
        Next strFilePath
        ' Marked unsaved even if nothing was added, and then the check-all box is recomputed from
        ' the new rows.
        setNeedToSave(True)
        CheckBoxCheckAll_Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds every row from objFiles, renumbering from 1 and skipping Nothing entries, then
    ''' recomputes the check-all box.
    ''' </summary>
    Public Sub ListViewFiles_Refresh()
        ListViewFiles.Items.Clear()
        If objFiles Is Nothing Then
            Return
        End If

        Dim objFile As CCCCLauncher.clsFile
        For Each objFile In objFiles
            If objFile Is Nothing Then
                Continue For
            End If
            ListViewFiles_AddFile(objFile)
        Next objFile
        ListViewFiles.Refresh()
        CheckBoxCheckAll_Refresh()

    End Sub

    ''' <summary>
    ''' Copies a row's new check state into the clsFile at the same index and marks the project
    ''' unsaved, unless a mouse selection change has locked this out.
    ''' </summary>
    Private Sub ListViewFiles_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListViewFiles.ItemChecked
        'チェック状態を取得して反映する
        If bLockEvent_ListViewFiles_ItemChecked = True Then
            Return
        End If
        ' The row index doubles as the objFiles index, relying on the rows having been built from
        ' objFiles in order.
        Dim intTargetIndex As Integer = ListViewFiles.Items.IndexOf(e.Item)
        If objFiles.Item(intTargetIndex) IsNot Nothing Then
            objFiles.Item(intTargetIndex).setOutputEnable(e.Item.Checked)
            setNeedToSave(True)
        End If

        ' Recomputed after each row change under its own lock, so the box shows the mixed state
        ' without writing it back to the files.
        CheckBoxCheckAll_Refresh()
    End Sub

    ''' <summary>
    ''' Pushes each file's stored output flag back onto its row, undoing row check changes that
    ''' ItemChecked was locked out of recording.
    ''' </summary>
    Public Sub ListViewFiles_CheckBoxRefresh()
        If objFiles Is Nothing Then
            Return
        End If
        Dim intFileCount As Integer
        For intFileCount = 0 To objFiles.Count - 1
            If objFiles.Item(intFileCount) Is Nothing Then
                Continue For
            End If
            ListViewFiles.Items(intFileCount).Checked = objFiles.Item(intFileCount).getOutputEnable()
        Next intFileCount
        ListViewFiles.Refresh()
        CheckBoxCheckAll_Refresh()
    End Sub

    ''' <summary>
    ''' A selection change made with a mouse button down sets the lock, so check changes that arrive
    ''' before that click are not written to objFiles. The click then copies objFiles back onto the
    ''' rows and releases the lock. Keyboard and menu selections set no lock, as no click follows.
    ''' </summary>
    Private Sub ListViewFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewFiles.SelectedIndexChanged
        bLockEvent_ListViewFiles_ItemChecked = (Control.MouseButtons <> MouseButtons.None)
    End Sub

    ''' <summary>
    ''' The resync runs while the lock may still be set, so the row updates it makes are not
    ''' recorded; the lock is released only afterwards.
    ''' </summary>
    Private Sub ListViewFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewFiles.Click
        ListViewFiles_CheckBoxRefresh()
        bLockEvent_ListViewFiles_ItemChecked = False
    End Sub

    ''' <summary>
    ''' Handles the run's Exited event on the form's thread. If the work path's subfolder exists, it
    ''' is opened with the shell, its result page is opened with the default handler, or the page is
    ''' shown in frmResultBrowser, as objShowResult selects. Otherwise the user is told no result
    ''' was produced.
    ''' </summary>
    Private Sub CCCC_Exited()
        MsgBox("CCCCの呼び出し完了")

        Dim strWorkPath As String
        strWorkPath = objSettings.strWorkPath & "\" & FRM_MAIN_DEFAULT_CCCC_WORKFOLDERNAME
        If System.IO.Directory.Exists(strWorkPath) Then
            Select Case objSettings.objShowResult
                Case enumSettingShowResult.openFolder
                    System.Diagnostics.Process.Start(strWorkPath)
                Case enumSettingShowResult.useBrowser
                    System.Diagnostics.Process.Start(strWorkPath & "\" & FRM_MAIN_DEFAULT_CCCC_RESULTFILENAME)
                Case enumSettingShowResult.showDialog
                    frmResultBrowser.setURI(New Uri("file://" & objSettings.strWorkPath & "/" & _
                                                    FRM_MAIN_DEFAULT_CCCC_WORKFOLDERNAME & "/" & FRM_MAIN_DEFAULT_CCCC_RESULTFILENAME))
                    frmResultBrowser.Show()
            End Select
        Else
            MsgBox("対象ファイルか設定に問題があり、結果は出力されませんでした。")
        End If
    End Sub

    ''' <summary>
    ''' Quotes each enabled file's full path and follows it with a space, so paths containing spaces
    ''' stay single arguments; two enabled files give "C:\a.c" "C:\b c.c" plus a trailing space, and
    ''' none gives empty, which blocks the run.
    ''' </summary>
    Private Function makeFileList(ByRef p_objFiles As List(Of CCCCLauncher.clsFile)) As String
        Dim strResult As String = ""

        Dim objFile As clsFile
        For Each objFile In p_objFiles
            If objFile.getOutputEnable() = True Then
                strResult = strResult & """" & objFile.getFileInfo().FullName & """ "
            End If
        Next objFile
        makeFileList = strResult
    End Function

    ''' <summary>
    ''' Checks three preconditions in order (executable path, work path, at least one enabled file)
    ''' before building the command line.
    ''' </summary>
    Private Sub ButtonExecuteCCCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecuteCCCC.Click
        Dim objProcess As Process
        Dim strFileList As String
        Dim strExecuteArgument As String

        If objSettings.strCCCCPath = "" Then
            MsgBox(FRM_MAIN_ERROR_CCCC_NOT_EXIST)
            Return
        End If

        If objSettings.strWorkPath = "" Then
            MsgBox(FRM_MAIN_ERROR_WORK_NOT_EXIST)
            Return
        End If

        strFileList = makeFileList(objFiles)
        If strFileList = "" Then
            MsgBox("対象ファイルが1つもありません。")
            Return
        End If

        ' strProgramLanguage was normalised by setProgramLanguage, so LCase maps it back onto
        ' these lower-case cases; 自動判定 and unknown values add no option.
        Select Case LCase(objSettings.strProgramLanguage)
            Case "自動判定"
                strExecuteArgument = ""
            Case "c"
                strExecuteArgument = "--lang=c"
            Case "c++"
                strExecuteArgument = "--lang=c++"
            Case "ada"
                strExecuteArgument = "--lang=ada"
            Case "java"
                strExecuteArgument = "--lang=java"
            Case Else
                strExecuteArgument = ""
        End Select

        objProcess = New Process
        objProcess.StartInfo.FileName = objSettings.strCCCCPath
        ' Option, space, file list: e.g. --lang=c "C:\a.c" plus a space; with no option the
        ' argument line starts with a space.
        objProcess.StartInfo.Arguments = strExecuteArgument & " " & strFileList
        ' The executable runs in the work path, where CCCC_Exited then looks for the output
        ' folder.
        objProcess.StartInfo.WorkingDirectory = objSettings.strWorkPath
        ' With the form as SynchronizingObject, Exited is marshalled onto the UI thread so the
        ' handler can show message boxes and forms. EnableRaisingEvents must be True for Exited to
        ' fire at all. The click returns without waiting for the process.
        objProcess.SynchronizingObject = Me
        AddHandler objProcess.Exited, AddressOf CCCC_Exited
        objProcess.EnableRaisingEvents = True
        objProcess.Start()

    End Sub

    ''' <summary>
    ''' Sets the tri-state box from the rows while the lock keeps CheckStateChanged from rewriting
    ''' every file. With no rows both flags stay True: the box is set Checked and then Unchecked, so
    ''' an empty list shows Unchecked.
    ''' </summary>
    Private Sub CheckBoxCheckAll_Refresh()
        bLockEvent_CheckBoxCheckAll_ChangedCheck = True

        Dim bChecked_Yes As Boolean = True
        Dim bChecked_No As Boolean = True

        For Each objItem As ListViewItem In ListViewFiles.Items()
            If objItem.Checked Then
                bChecked_No = False
            Else
                bChecked_Yes = False
            End If
        Next

        ' Examples: one checked and one unchecked row clear both flags, giving Indeterminate; all
        ' checked leaves only bChecked_Yes True, giving Checked.
        If bChecked_Yes Then
            CheckBoxCheckAll.CheckState = CheckState.Checked
        End If
        If bChecked_No Then
            CheckBoxCheckAll.CheckState = CheckState.Unchecked
        End If
        If Not bChecked_Yes And Not bChecked_No Then
            CheckBoxCheckAll.CheckState = CheckState.Indeterminate
        End If

        bLockEvent_CheckBoxCheckAll_ChangedCheck = False

    End Sub

    ''' <summary>
    ''' Shows the open dialog starting in the work path, with a filter matched to the chosen
    ''' language, and adds each selected file that exists as an output-enabled file.
    ''' </summary>
    Private Sub ButtonAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddFile.Click
        Dim objFile As CCCCLauncher.clsFile
        Dim objResult As DialogResult
        Dim strFilePath As String
        Dim astrSelectedFile() As String


        'デフォルトの準備
        If objSettings.strWorkPath <> "" Then
            OpenFileDialog1.InitialDirectory = objSettings.strWorkPath
        End If
        OpenFileDialog1.FileName = ""
        Select Case LCase(objSettings.strProgramLanguage)
            Case "自動判定"
                OpenFileDialog1.Filter = "Cファイル|*.c|C++ファイル|*.cpp|Adaファイル|*.ada|Javaファイル|*.java|すべてのファイル|*.*"
                ' FilterIndex counts from 1 and the filter holds five pairs, so 5 preselects the
                ' last one, all files.
                OpenFileDialog1.FilterIndex = 5
            Case "c"
                OpenFileDialog1.Filter = "Cファイル|*.c|すべてのファイル|*.*"
                OpenFileDialog1.FilterIndex = 1
            Case "c++"
                OpenFileDialog1.Filter = "C++ファイル|*.cpp|すべてのファイル|*.*"
                OpenFileDialog1.FilterIndex = 1
            Case "ada"
                OpenFileDialog1.Filter = "Adaファイル|*.ada|すべてのファイル|*.*"
                OpenFileDialog1.FilterIndex = 1
            Case "java"
                OpenFileDialog1.Filter = "Javaファイル|*.java|すべてのファイル|*.*"
                OpenFileDialog1.FilterIndex = 1
            Case Else
                OpenFileDialog1.Filter = "すべてのファイル|*.*"
                OpenFileDialog1.FilterIndex = 1
        End Select

        objResult = OpenFileDialog1.ShowDialog()
        If objResult = DialogResult.OK Then
            astrSelectedFile = OpenFileDialog1.FileNames
            For Each strFilePath In astrSelectedFile
                If System.IO.File.Exists(strFilePath) = True Then
                    objFile = New CCCCLauncher.clsFile(strFilePath, True)
                    If objFile Is Nothing = False Then
                        objFiles.Add(objFile)
                        ListViewFiles_AddFile(objFile)
                        setNeedToSave(True)
                    End If
                End If
            Next
            ' Reached only after OK; a cancelled dialog changes nothing.
            CheckBoxCheckAll_Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected rows' files after a Yes/No prompt; objResult starts at No, so an empty
    ''' selection does nothing.
    ''' </summary>
    Private Sub ButtonRemoveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemoveFile.Click
        Dim objResult As DialogResult = DialogResult.No
        Dim objSelectedItem As ListViewItem
        Dim intTargetIndex As Integer
        Dim intSelectionCount As Integer
        Dim intIndex As Integer

        intSelectionCount = ListViewFiles.SelectedItems.Count
        If intSelectionCount >= 1 Then
            objResult = MsgBox("選択中の" & intSelectionCount & "個のファイルを除外しますか？", MsgBoxStyle.YesNo)
        End If

        If objResult = DialogResult.Yes Then
            ' Walks the selection from last to first so each removal is at a higher position than
            ' the ones still to come, keeping their objFiles indices valid; the rows are rebuilt
            ' only once, afterwards.
            For intIndex = intSelectionCount - 1 To 0 Step -1
                objSelectedItem = ListViewFiles.SelectedItems(intIndex)
                intTargetIndex = ListViewFiles.Items.IndexOf(objSelectedItem)
                'NOTE:推奨していないが認識できないのでしかたない。
                If objFiles.Item(intTargetIndex) IsNot Nothing Then
                    objFiles.Remove(objFiles.Item(intTargetIndex))
                    setNeedToSave(True)
                End If
            Next
            ListViewFiles_Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Pushes a user change of the check-all box onto every file. CheckBox.Checked is True for both
    ''' Checked and Indeterminate, so either state enables all files. The rebuild then recomputes
    ''' the box under the lock.
    ''' </summary>
    Private Sub CheckBoxCheckAll_ChangedCheck(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCheckAll.CheckStateChanged
        If bLockEvent_CheckBoxCheckAll_ChangedCheck Then
            Return
        End If
        If objFiles Is Nothing Then
            Return
        End If
        For Each objFile As CCCCLauncher.clsFile In objFiles
            If objFile Is Nothing Then
                Continue For
            End If
            objFile.setOutputEnable(CheckBoxCheckAll.Checked)
        Next objFile
        ListViewFiles_Refresh()
    End Sub

    ''' <summary>
    ''' The settings file sits beside the executable, with the last four characters (the extension)
    ''' replaced by .ini: C:\Tools\App.exe gives C:\Tools\App.ini.
    ''' </summary>
    Private Function getSettingFilePath() As String
        Dim strApplicationFilePath As String = Application.ExecutablePath
        getSettingFilePath = strApplicationFilePath.Substring(0, strApplicationFilePath.Length - 4) & ".ini"
    End Function

    ''' <summary>
    ''' Writes objSettings as XML with the same serializer type that loadSettings reads, overwriting
    ''' the file.
    ''' </summary>
    Private Sub saveSettings()
        Dim objSW As New IO.StreamWriter(getSettingFilePath())

        Dim objSerializer As New XmlSerializer(objSettings.GetType())
        objSerializer.Serialize(objSW, objSettings)
        objSerializer = Nothing

        objSW.Close()
        objSW = Nothing
    End Sub

    ''' <summary>
    ''' Decides whether the project differs from its saved file by writing the current state to a
    ''' temp file and comparing its text with the saved file. With no project path the unsaved flag
    ''' decides, and a path whose file is gone counts as needing a save.
    ''' </summary>
    Private Function checkNeedSave(ByVal p_strFilePath As String) As Boolean
        Dim bResult As Boolean

        'ファイル名が定義されていない場合、保存の必要性を
        If p_strFilePath = "" Then
            bResult = bNeedToSave
            Return bResult
        End If

        If System.IO.File.Exists(p_strFilePath) = True Then

            Dim str4clFilePath_Temp As String
            Dim rdr4clFile_Temp As IO.StreamReader
            Dim str4cl_Temp As String
            Dim rdr4cl As IO.StreamReader
            Dim str4cl As String

            str4clFilePath_Temp = System.IO.Path.GetTempFileName()
            ' GetTempFileName creates an empty file; save4clFile in temp mode fills it without
            ' changing str4clFilePath, so the comparison doesn't repoint the project, and the file
            ' is deleted once read.
            If str4clFilePath_Temp <> "" Then
                '前準備1　テンポラリファイルに保存
                save4clFile(str4clFilePath_Temp, True)
                rdr4clFile_Temp = New IO.StreamReader(str4clFilePath_Temp)
                str4cl_Temp = rdr4clFile_Temp.ReadToEnd()
                rdr4clFile_Temp.Close()
                rdr4clFile_Temp.Dispose()
                System.IO.File.Delete(str4clFilePath_Temp)

                '前準備2　保存してあるファイルを開く
                rdr4cl = New IO.StreamReader(p_strFilePath)
                str4cl = rdr4cl.ReadToEnd()
                rdr4cl.Close()
                rdr4cl.Dispose()

                'テンポラリファイルと保存してあるファイルの内容を比較して、結果を返す
                If str4cl_Temp = str4cl Then
                    ' Equal text means the same settings and file list in the same order; a change
                    ' in any setting, such as the language, makes the texts differ.
                    bResult = False
                Else
                    bResult = True
                End If
            Else
                bResult = True
            End If
        Else
            bResult = True
        End If

        checkNeedSave = bResult
    End Function

    ''' <summary>
    ''' Returns Cancel to stop closing when the user cancels the prompt or the save dialog; No, or a
    ''' finished save, lets the close go on, and OK means no prompt was needed.
    ''' </summary>
    Private Function checkClosing() As DialogResult
        Dim objDialogResult As DialogResult

        ' bNeedToSave is also checked because, with a project path, checkNeedSave compares file
        ' contents only.
        If checkNeedSave(str4clFilePath) Or bNeedToSave Then

            objDialogResult = MsgBox(FRM_MAIN_MESSAGE_TOSAVEPROJECT, MsgBoxStyle.YesNoCancel)
            If objDialogResult = DialogResult.Yes Then
                If saveProject(False) = DialogResult.Cancel Then
                    objDialogResult = DialogResult.Cancel
                End If
            End If

        Else

            objDialogResult = DialogResult.OK

        End If

        checkClosing = objDialogResult
    End Function

    ''' <summary>
    ''' Empties the project: path, files, rows and unsaved flag; settings are kept. Callers run it
    ''' before loadProject, which appends.
    ''' </summary>
    Private Sub Destruct()
        str4clFilePath = ""
        objFiles.Clear()
        ListViewFiles_Refresh()
        setNeedToSave(False)

    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only Cancel at the save prompt stops the reset; answering No discards the changes.
    ''' </summary>
    Private Sub 新規プロジェクトNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規プロジェクトNToolStripMenuItem.Click
        If saveFileIfNeed() <> DialogResult.Cancel Then
            Destruct()
            ListViewFiles_Refresh()
            setNeedToSave(False)
        End If
    End Sub

    ''' <summary>
    ''' Prompts only when checkNeedSave reports a difference. It returns Yes when no prompt was
    ''' needed, otherwise No, Cancel or the save dialog's result, and callers stop only on Cancel.
    ''' </summary>
    Function saveFileIfNeed() As DialogResult
        Dim objDialogResult As DialogResult

        objDialogResult = DialogResult.Yes
        If checkNeedSave(str4clFilePath) Then
            objDialogResult = MsgBox(FRM_MAIN_MESSAGE_TOSAVEPROJECT, MsgBoxStyle.YesNoCancel)

            If objDialogResult = DialogResult.Yes Then
                objDialogResult = saveProject(False)
            End If
        End If

        saveFileIfNeed = objDialogResult
    End Function

    ''' <summary>
    ''' After the save check, the open dialog starts beside the current project or in the program
    ''' folder, and the old project is cleared only once a file is picked; if loading then fails,
    ''' the list stays empty with no project path.
    ''' </summary>
    Private Sub プロジェクトを開くOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プロジェクトを開くOToolStripMenuItem.Click
        Dim objDialogResult As DialogResult

        objDialogResult = saveFileIfNeed()
        If objDialogResult = DialogResult.Cancel Then
            Return
        End If

        If str4clFilePath = "" Then
            OpenFileDialogProject.InitialDirectory = Application.StartupPath
        Else
            OpenFileDialogProject.InitialDirectory = System.IO.Path.GetDirectoryName(str4clFilePath)
        End If

        objDialogResult = OpenFileDialogProject.ShowDialog()
        If objDialogResult = DialogResult.OK Then
            Destruct()
            loadProject(OpenFileDialogProject.FileName)
            setNeedToSave(False)
        End If

    End Sub

    ''' <summary>
    ''' With a known path it writes straight there without a dialog; otherwise it behaves as
    ''' save-as.
    ''' </summary>
    Private Sub プロジェクトを上書き保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プロジェクトを上書き保存SToolStripMenuItem.Click
        If str4clFilePath <> "" Then
            save4clFile(str4clFilePath, False)
            setNeedToSave(False)
        Else
            saveProject(False)
        End If
    End Sub

    Private Sub 名前を付けてプロジェクトを保存AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けてプロジェクトを保存AToolStripMenuItem.Click
        saveProject(False)
    End Sub


    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub すべて選択AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles すべて選択AToolStripMenuItem.Click
        Dim intNumberOfItem As Integer

        For intNumberOfItem = 0 To ListViewFiles.Items.Count - 1
            ListViewFiles.Items(intNumberOfItem).Selected = True
        Next

    End Sub

    ''' <summary>
    ''' Copies the selected rows as text, one line each: the check state, then every subitem's text
    ''' (subitem 0 is the row number), each followed by a comma, e.g. True,1,C:\a.c, then time and
    ''' size, ending with CRLF.
    ''' </summary>
    Private Sub コピーCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーCToolStripMenuItem.Click
        Dim objItem As ListViewItem
        Dim objSubItem As ListViewItem.ListViewSubItem
        Dim strClipBoard As String

        strClipBoard = ""
        For Each objItem In ListViewFiles.SelectedItems
            strClipBoard = strClipBoard & objItem.Checked.ToString & ","
            For Each objSubItem In objItem.SubItems
                strClipBoard = strClipBoard & objSubItem.Text & ","
            Next
            strClipBoard = strClipBoard & vbCrLf
        Next
        If strClipBoard <> "" Then
            Clipboard.SetText(strClipBoard)
        End If
    End Sub

    Private Sub 設定SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定SToolStripMenuItem.Click
        frmSetting.ShowDialog()
    End Sub

    Private Sub バージョン情報AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報AToolStripMenuItem.Click
        frmAboutBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' A cancelled save keeps the form open. Otherwise settings are written to the settings file
    ''' before the project is cleared, so settings taken from a loaded project become the next
    ''' start's settings.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim objResult As DialogResult
        objResult = checkClosing()
        If objResult = DialogResult.Cancel Then
            e.Cancel = True
        Else
            saveSettings()
            Destruct()
        End If
    End Sub

    ''' <summary>
    ''' Returns the deserialized project, or a default structure whose objFileContainers is Nothing
    ''' when the file can't be read or isn't a project, which loadProject treats as failure.
    ''' </summary>
    Function load4clFile(ByVal p_strFilePath As String) As struct4clFileContainer
        Dim struct4clFile As New struct4clFileContainer() 'ファイル定義
        Dim objSerializer As XmlSerializer
        struct4clFile.objFileContainers = New List(Of clsFile.structContainer)

        objSerializer = New XmlSerializer(struct4clFile.GetType)
        Dim objSR As XmlTextReader = Nothing 'ReaderXmlに設定ファイルを読み込む
        Try
            objSR = New XmlTextReader(p_strFilePath)
            If objSerializer.CanDeserialize(objSR) Then
                struct4clFile = CType(objSerializer.Deserialize(objSR), struct4clFileContainer)
            Else
                ' Assigning Nothing to a structure resets all its fields, including the list
                ' created above, to their defaults.
                struct4clFile = Nothing
            End If
            objSR.Close()
        Catch ex As Exception
            If objSR IsNot Nothing Then objSR.Close()
            struct4clFile = Nothing
        End Try
        objSerializer = Nothing

        load4clFile = struct4clFile
    End Function

    Public Sub loadProject(ByVal p_strFilePath As String)
        Dim struct4clFile As struct4clFileContainer

        Activate()
        If p_strFilePath = "" Then
            Return
        End If

        If System.IO.File.Exists(p_strFilePath) = False Then
            MsgBox("ファイルが見付かりませんでした。")
            Return
        End If

        struct4clFile = load4clFile(p_strFilePath)
        If struct4clFile.objFileContainers Is Nothing Then
            MsgBox("ファイルの内容に問題があり、読み込めませんでした。")
            Return
        End If

        str4clFilePath = p_strFilePath
        ' The project's settings replace the current ones through the setters, so paths missing on
        ' this machine fall back as the settings file's do.
        setCCCCPath(struct4clFile.objSettings.strCCCCPath)
        setWorkPath(struct4clFile.objSettings.strWorkPath)
        setProgramLanguage(struct4clFile.objSettings.strProgramLanguage)
        setShowResult(struct4clFile.objSettings.objShowResult)

        Dim objFileContainer As CCCCLauncher.clsFile.structContainer
        Dim objFile As CCCCLauncher.clsFile
        For Each objFileContainer In struct4clFile.objFileContainers
            objFile = New CCCCLauncher.clsFile(objFileContainer.strFilePath, objFileContainer.bOutput)
            ' Files are appended, so callers clear objFiles first through Destruct. A file that no
            ' longer exists has no file info and is left out, as a drop leaves it out.
            If objFile.getFileInfo() IsNot Nothing Then
                objFiles.Add(objFile)
            End If
        Next objFileContainer

        ListViewFiles_Refresh()
        setNeedToSave(False)

    End Sub

    ''' <summary>
    ''' Serializes the current settings and one container per file, in objFiles order, to the given
    ''' path, overwriting it; with p_bTemp False, that path becomes the open project.
    ''' </summary>
    Sub save4clFile(ByVal p_strFilePath As String, ByVal p_bTemp As Boolean)
        Dim struct4clFile_Temp As New struct4clFileContainer() 'ファイル定義
        Dim objFile As clsFile
        Dim struct4clFileContainer_Temp As CCCCLauncher.clsFile.structContainer

        struct4clFile_Temp.objSettings = objSettings
        struct4clFile_Temp.objFileContainers = New List(Of clsFile.structContainer)

        For Each objFile In objFiles
            struct4clFileContainer_Temp = objFile.getContainer()
            struct4clFile_Temp.objFileContainers.Add(struct4clFileContainer_Temp)
        Next

        Dim objSW As System.IO.StreamWriter 'Writer書き込みファイルの設定
        objSW = New System.IO.StreamWriter(p_strFilePath)
        If objSW Is Nothing Then
            Return
        End If

        Dim objSerializer As New XmlSerializer(struct4clFile_Temp.GetType)
        objSerializer.Serialize(objSW, struct4clFile_Temp)
        objSerializer = Nothing
        struct4clFile_Temp = Nothing

        objSW.Close()

        If p_bTemp = False Then
            str4clFilePath = p_strFilePath
        End If

        objSW = Nothing
    End Sub

    ''' <summary>
    ''' Always asks for a file name, starting from the current project's folder and name if there is
    ''' one. On OK it saves, clears the unsaved flag and confirms unless p_bSirent is True. It
    ''' returns the dialog result so callers can stop on Cancel.
    ''' </summary>
    Function saveProject(ByVal p_bSirent As Boolean) As DialogResult
        Dim objDialogResult As DialogResult

        If str4clFilePath = "" Then
            SaveFileDialogProject.InitialDirectory = Application.StartupPath
            SaveFileDialogProject.FileName = ""
        Else
            SaveFileDialogProject.InitialDirectory = System.IO.Path.GetDirectoryName(str4clFilePath)
            SaveFileDialogProject.FileName = System.IO.Path.GetFileName(str4clFilePath)
        End If
        objDialogResult = SaveFileDialogProject.ShowDialog()
        If objDialogResult = DialogResult.OK Then
            save4clFile(SaveFileDialogProject.FileName, False)
            setNeedToSave(False)
            If p_bSirent = False Then
                MsgBox("保存しました。")
            End If
        End If

        saveProject = objDialogResult

    End Function

    Private Sub frmMain_DragEnter(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' A drop on the form outside the list is taken as a project to open: after the save check,
    ''' only the first dropped path is used, and the current project is cleared before loading.
    ''' </summary>
    Private Sub frmMain_DragDrop(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        Dim objDialogResult As DialogResult
        Dim strInputFilePath As String

        Activate()

        objDialogResult = saveFileIfNeed()
        If objDialogResult = DialogResult.Cancel Then
            Return
        End If

        Dim objData As Object = e.Data.GetData(DataFormats.FileDrop)
        strInputFilePath = objData(0)

        Destruct()
        loadProject(strInputFilePath)

    End Sub

End Class
