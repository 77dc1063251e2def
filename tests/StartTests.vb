Imports CCCCLauncher.frmMain

''' <summary>
''' The start jobs run the program as its users start it: a process of its own, on the test's display,
''' driven through its window with xdotool.
''' </summary>
Public Class StartTests
    Private ReadOnly strFolder As String = Session.NewFolder()
    Private ReadOnly strProgram As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CCCCLauncher.exe")
    Private ReadOnly strSettingFile As String = IO.Path.ChangeExtension(strProgram, ".ini")
    Private ReadOnly objSerializer As New Xml.Serialization.XmlSerializer(GetType(structSettings))

    Private Shared Function Command(ByVal p_strFile As String, ByVal p_strArguments As String) As String
        Using objProcess As Process = Process.Start(New ProcessStartInfo(p_strFile, p_strArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim strOutput As String = objProcess.StandardOutput.ReadToEnd()
            objProcess.WaitForExit()
            Assert.True(objProcess.ExitCode = 0, p_strFile & " " & p_strArguments)
            Return strOutput
        End Using
    End Function

    ''' <summary>Starts the program, waits for its window under this title and gives it the keyboard.</summary>
    Private Function Start(ByVal p_strArgument As String, ByVal p_strTitle As String) As Process
        Dim objProcess As Process = Process.Start(New ProcessStartInfo("mono", """" & strProgram & """ " & p_strArgument) With {.UseShellExecute = False})
        Dim strWindow As String = Command("timeout", "30 xdotool search --sync --name ""^" & System.Text.RegularExpressions.Regex.Escape(p_strTitle) & "$""").Trim()
        Command("xdotool", "windowfocus --sync " & strWindow & " sleep 1")
        Return objProcess
    End Function

    ''' <summary>Exits through ファイル > 終了 and returns the settings that the program wrote on closing.</summary>
    Private Function ExitProgram(ByVal p_objProcess As Process) As structSettings
        Command("xdotool", "key alt+f sleep 0.5 key x")
        Assert.True(p_objProcess.WaitForExit(30000), "the program did not exit")
        Using objReader As New IO.StreamReader(strSettingFile)
            Return CType(objSerializer.Deserialize(objReader), structSettings)
        End Using
    End Function

    <Fact>
    Public Sub StartsWithTheSettingsFile()
        Using objWriter As New IO.StreamWriter(strSettingFile)
            objSerializer.Serialize(objWriter, Session.Settings(strFolder, "java", enumSettingShowResult.showDialog))
        End Using
        Assert.Equal(Session.Settings(strFolder, "Java", enumSettingShowResult.showDialog), ExitProgram(Start("", "-")))
    End Sub

    <Fact>
    Public Sub OpensTheProjectOnTheCommandLine()
        Dim strA As String = Session.NewFile(strFolder, "a.c", New String("/"c, 1234))
        Dim strB As String = Session.NewFile(strFolder, "b.c", "int b;")
        Dim strProject As String = Session.NewProject(IO.Path.Combine(strFolder, "two.4cl"), Session.Settings(strFolder, "Ada", enumSettingShowResult.useBrowser),
                                                      Session.Entry(strA, True), Session.Entry(strB, False))
        Dim objProcess As Process = Start("""" & strProject & """", strProject)
        Command("xdotool", "key alt+e sleep 0.5 key a sleep 0.5 key ctrl+c sleep 0.5")
        Assert.Equal(String.Format("True,1,{0},{1},1,234," & vbCrLf & "False,2,{2},{3},6," & vbCrLf,
                                   strA, CStr(IO.File.GetLastWriteTime(strA)), strB, CStr(IO.File.GetLastWriteTime(strB))),
                     Command("xclip", "-o -selection clipboard"))
        Assert.Equal(Session.Settings(strFolder, "Ada", enumSettingShowResult.useBrowser), ExitProgram(objProcess))
    End Sub
End Class
