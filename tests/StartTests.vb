Imports System.Text.RegularExpressions
Imports CCCCLauncher.frmMain

''' <summary>
''' The start jobs run the program as its users start it: a process of its own on the test's display,
''' clicked through its windows with xdotool.
''' </summary>
Public Class StartTests
    Private ReadOnly strFolder As String = Session.NewFolder()
    Private ReadOnly strProgram As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CCCCLauncher.exe")
    Private ReadOnly strSettingFile As String = IO.Path.ChangeExtension(strProgram, ".ini")
    Private ReadOnly objSerializer As New Xml.Serialization.XmlSerializer(GetType(structSettings))

    Private Shared Function Output(ByVal p_strFile As String, ByVal p_strArguments As String) As String
        Using objProcess As Process = Process.Start(New ProcessStartInfo(p_strFile, p_strArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return objProcess.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>Waits for the window or control under this name, as xwininfo lists them, and returns its id.</summary>
    Private Shared Function WaitWindow(ByVal p_strName As String) As String
        Dim objUntil As Date = Now.AddSeconds(30)
        Dim objFound As Match
        Do
            Assert.True(Now < objUntil, "no window " & p_strName)
            Threading.Thread.Sleep(500)
            objFound = Regex.Match(Output("xwininfo", "-root -tree"), "(0x[0-9a-f]+) """ & Regex.Escape(p_strName) & """:")
        Loop Until objFound.Success
        Return objFound.Groups(1).Value
    End Function

    Private Shared Sub Click(ByVal p_strName As String)
        Output("xdotool", "mousemove --window " & WaitWindow(p_strName) & " 5 5 click 1")
    End Sub

    ''' <summary>Starts the program, waits for its main window under this title and takes the steps; stops the program if they fail.</summary>
    Private Sub Run(ByVal p_strArgument As String, ByVal p_strTitle As String, ByVal p_objSteps As Action(Of Process))
        Using objProcess As Process = Process.Start(New ProcessStartInfo("mono", """" & strProgram & """ " & p_strArgument) With {.UseShellExecute = False})
            Try
                WaitWindow(p_strTitle)
                p_objSteps(objProcess)
            Finally
                If Not objProcess.HasExited Then objProcess.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>Exits with the 終了 button and returns the settings that the program wrote on closing.</summary>
    Private Function ExitProgram(ByVal p_objProcess As Process) As structSettings
        Click("終了")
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
        Run("", "-", Sub(p) Assert.Equal(Session.Settings(strFolder, "Java", enumSettingShowResult.showDialog), ExitProgram(p)))
    End Sub

    <Fact>
    Public Sub OpensTheProjectOnTheCommandLine()
        Dim strA As String = Session.NewFile(strFolder, "a.c", "int add(int a, int b) { return a + b; }" & vbLf)
        Dim strB As String = Session.NewFile(strFolder, "b.c", "int sub(int a, int b) { return a - b; }" & vbLf)
        Dim strProject As String = Session.NewProject(IO.Path.Combine(strFolder, "two.4cl"), Session.Settings(strFolder, "C", enumSettingShowResult.doNothing),
                                                      Session.Entry(strA, True), Session.Entry(strB, False))
        Run("""" & strProject & """", strProject,
            Sub(p)
                Click("CCCC実行")
                Click("OK")
                Assert.Equal(Session.Settings(strFolder, "C", enumSettingShowResult.doNothing), ExitProgram(p))
            End Sub)
        Dim strSource As String = Session.ReportSource(strFolder)
        Assert.Contains("add", strSource)
        Assert.DoesNotContain("sub", strSource)
    End Sub
End Class
