Imports System.Reflection
Imports System.Threading

' The tests share one display, and the start tests one settings file.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's steps on a thread of its own, as the program runs on its one UI thread: the My.Forms
''' default instances belong to that thread, so each test starts with new forms. Each modal dialog that
''' opens meanwhile gets the next queued answer: a button's text for a message box, or a step for any
''' other form. The texts of the message boxes are kept in Messages.
''' </summary>
Public NotInheritable Class Session
    Private Const BINDING_HIDDEN As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly objAnswers As New Queue(Of Object)
    Private ReadOnly objAnswered As New HashSet(Of Form)
    Private WithEvents objTimer As New Windows.Forms.Timer With {.Interval = 50}
    Private objFailure As Exception
    Public ReadOnly Messages As New List(Of String)

    Public Shared Sub Run(ByVal p_objSteps As Action(Of Session))
        Dim objFailure As Exception = Nothing
        Dim objThread As New Thread(
            Sub()
                Dim objSession As New Session()
                objSession.objTimer.Start()
                Try
                    p_objSteps(objSession)
                Catch ex As Exception
                    objFailure = ex
                Finally
                    objSession.objTimer.Dispose()
                    For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        objForm.Dispose()
                    Next
                End Try
                If objFailure Is Nothing Then objFailure = objSession.objFailure
            End Sub)
        objThread.SetApartmentState(ApartmentState.STA)
        objThread.Start()
        Assert.True(objThread.Join(TimeSpan.FromMinutes(1)), "the test hung")
        If objFailure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(objFailure).Throw()
    End Sub

    Public Sub Answer(ByVal ParamArray p_aobjAnswers() As Object)
        For Each objAnswer As Object In p_aobjAnswers
            objAnswers.Enqueue(objAnswer)
        Next
    End Sub

    ''' <summary>
    ''' Shows the program's main form, its My.Forms default instance, as the program does. The test host's
    ''' own arguments stand on its command line, so the form first says that no such project file exists,
    ''' then reads the test host's settings file, which is missing, and tells how each setting fell back.
    ''' Then it opens the project file, if one is given, as the program opens one.
    ''' </summary>
    Public Function ShowMain(Optional ByVal p_strProject As String = "") As frmMain
        Dim objMain As frmMain = CCCCLauncher.My.MyProject.Forms.frmMain
        Answer("OK", "OK", "OK")
        objMain.Show()
        objAnswers.Clear()
        Messages.Clear()
        objMain.loadProject(p_strProject)
        Return objMain
    End Function

    ''' <summary>Lets the form's thread work until p_objDone holds.</summary>
    Public Sub WaitFor(ByVal p_objDone As Func(Of Boolean))
        Dim objUntil As Date = Now.AddSeconds(30)
        Do Until p_objDone()
            Assert.True(Now < objUntil, "timed out; messages: " & String.Join("/", Messages))
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>An answer for a file dialog: types the paths into its file name box and presses its button.</summary>
    Public Shared Function PickFiles(ByVal p_objDialog As FileDialog, ByVal ParamArray p_astrPaths() As String) As Action(Of Form)
        Return Sub(objForm)
                   CType(GetType(FileDialog).GetField("fileNameComboBox", BINDING_HIDDEN).GetValue(p_objDialog), ComboBox).Text =
                       String.Join(" ", p_astrPaths.Select(Function(s) """" & s & """"))
                   CType(GetType(FileDialog).GetField("openSaveButton", BINDING_HIDDEN).GetValue(p_objDialog), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Raises a control's DragDrop event as a drop of these files does.</summary>
    Public Shared Sub DropFiles(ByVal p_objTarget As Control, ByVal ParamArray p_astrPaths() As String)
        Dim objData As New DataObject(DataFormats.FileDrop, p_astrPaths)
        GetType(Control).GetMethod("OnDragDrop", BINDING_HIDDEN).Invoke(p_objTarget,
            {New DragEventArgs(objData, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
    End Sub

    ''' <summary>Clicks a control as the mouse does.</summary>
    Public Shared Sub Click(ByVal p_objTarget As Control)
        GetType(Control).GetMethod("OnClick", BINDING_HIDDEN).Invoke(p_objTarget, {EventArgs.Empty})
    End Sub

    ''' <summary>The list's rows as "checked no path size".</summary>
    Public Shared Function Rows(ByVal p_objMain As frmMain) As String()
        Return p_objMain.ListViewFiles.Items.Cast(Of ListViewItem)().Select(
            Function(r) String.Join(" ", r.Checked, r.Text, r.SubItems(1).Text, r.SubItems(3).Text)).ToArray()
    End Function

    ''' <summary>The source page of the report that CCCC wrote in this work folder.</summary>
    Public Shared Function ReportSource(ByVal p_strFolder As String) As String
        Return IO.File.ReadAllText(IO.Path.Combine(p_strFolder, ".cccc", "cccc_src.html"))
    End Function

    ''' <summary>A new empty folder under the temporary folder.</summary>
    Public Shared Function NewFolder() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "4cl" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    Public Shared Function NewFile(ByVal p_strFolder As String, ByVal p_strName As String, ByVal p_strText As String) As String
        Dim strPath As String = IO.Path.Combine(p_strFolder, p_strName)
        IO.File.WriteAllText(strPath, p_strText)
        Return strPath
    End Function

    ''' <summary>Writes a project file as the program writes it.</summary>
    Public Shared Function NewProject(ByVal p_strPath As String, ByVal p_objSettings As frmMain.structSettings,
                                      ByVal ParamArray p_aobjFiles() As clsFile.structContainer) As String
        Dim objProject As New frmMain.struct4clFileContainer With {.objSettings = p_objSettings, .objFileContainers = p_aobjFiles.ToList()}
        Using objWriter As New IO.StreamWriter(p_strPath)
            Call New Xml.Serialization.XmlSerializer(objProject.GetType()).Serialize(objWriter, objProject)
        End Using
        Return p_strPath
    End Function

    Public Shared Function Entry(ByVal p_strPath As String, ByVal p_bOutput As Boolean) As clsFile.structContainer
        Return New clsFile.structContainer With {.strFilePath = p_strPath, .bOutput = p_bOutput}
    End Function

    Public Shared Function Settings(ByVal p_strWorkPath As String, ByVal p_strLanguage As String,
                                    ByVal p_objShowResult As frmMain.enumSettingShowResult) As frmMain.structSettings
        Return New frmMain.structSettings With {.strCCCCPath = "/usr/bin/cccc", .strWorkPath = p_strWorkPath,
                                                .strProgramLanguage = p_strLanguage, .objShowResult = p_objShowResult}
    End Function

    ''' <summary>
    ''' Answers the newest modal dialog not yet answered. The answer runs from the dialog's message loop, not
    ''' inside this tick, so that the timer goes on ticking for the dialogs that the answer opens.
    ''' </summary>
    Private Sub objTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles objTimer.Tick
        Dim objDialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(
            Function(f) f.Modal AndAlso f.Visible AndAlso Not objAnswered.Contains(f))
        If objDialog Is Nothing Then Return
        objAnswered.Add(objDialog)
        Dim objText As FieldInfo = objDialog.GetType().GetField("msgbox_text", BINDING_HIDDEN)
        If objText IsNot Nothing Then Messages.Add(CStr(objText.GetValue(objDialog)))
        objDialog.BeginInvoke(New MethodInvoker(Sub() AnswerDialog(objDialog)))
    End Sub

    Private Sub AnswerDialog(ByVal p_objDialog As Form)
        Try
            If objAnswers.Count = 0 Then Throw New InvalidOperationException("no answer for " & p_objDialog.Text & ": " & String.Join("/", Messages))
            Dim objAnswer As Object = objAnswers.Dequeue()
            If TypeOf objAnswer Is String Then
                p_objDialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = CStr(objAnswer)).PerformClick()
            Else
                CType(objAnswer, [Delegate]).DynamicInvoke(p_objDialog)
            End If
        Catch ex As Exception
            If objFailure Is Nothing Then objFailure = If(TryCast(ex, TargetInvocationException)?.InnerException, ex)
            p_objDialog.Close()
        End Try
    End Sub
End Class
